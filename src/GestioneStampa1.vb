Imports System.Drawing.Printing

''' <summary>
''' The page of the open declaration: drawn on the blank form for the preview in Favvio1, in the
''' declaration's font, and printed from there by documento.
''' </summary>
Module GestioneStampa1

    ' font della dichiarazione aperta; altezzaFont1 è il doppio della misura in punti
    Public nomeFont1 As String = "Arial"
    Public altezzaFont1 As Single = 16.5
    Public stileFont1 As FontStyle = FontStyle.Regular
    Public printFont1 As Font

    ' documento da stampare: la pagina mostrata nell'anteprima
    Public WithEvents documento As New PrintDocument

    ''' <summary>
    ''' Draws the fields of Fmodifica1 on a copy of the blank page, with the wording of the RTF
    ''' template autocert1, and shows it in the preview.
    ''' </summary>
    Public Sub AggiornaModello()
        Dim pagina As New Bitmap(My.Resources.facsimile1)
        pagina.SetResolution(150, 150)
        Dim articolo As String = "", finale As String = "", dichiarante As String = ""
        If Fmodifica1.Rmaschile.Checked Then
            articolo = "Il" : finale = "o" : dichiarante = "IL"
        End If
        If Fmodifica1.Rfemminile.Checked Then
            articolo = "La" : finale = "a" : dichiarante = "LA"
        End If
        Dim datanascita As String = Fmodifica1.Tdatanascita.Value
        Dim datadichiarazione As String = Fmodifica1.Tdatadichiarazione.Value
        Dim corpo As String = articolo & " sottoscritt" & finale & " " & Fmodifica1.Tcognome.Text & " " & Fmodifica1.Tnome.Text & _
            ", nat" & finale & " a " & Fmodifica1.Tluogonascita.Text & " (" & Fmodifica1.Tprovnascita.Text & ") il " & datanascita & _
            ", residente a " & Fmodifica1.Tresidenza.Text & " (" & Fmodifica1.Tprovresidenza.Text & ") in " & Fmodifica1.Tindirizzo.Text & ", " & Fmodifica1.Tcivico.Text & _
            ", codice fiscale " & Fmodifica1.Tcodicefiscale.Text & ", in qualità di " & Fmodifica1.Tqualita.Text & _
            ", consapevole delle sanzioni penali previste dall'art. 76 del D.P.R. 445/2000 per le falsità in atti e le dichiarazioni mendaci,"

        Dim largo As Integer = pagina.Width - 300
        Using g As Graphics = Graphics.FromImage(pagina), _
              testo As New Font(nomeFont1, altezzaFont1 / 2, stileFont1, GraphicsUnit.Point), _
              titolo As New Font(nomeFont1, altezzaFont1 / 2 + 2, stileFont1 Or FontStyle.Bold, GraphicsUnit.Point), _
              centro As New StringFormat, destra As New StringFormat
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            centro.Alignment = StringAlignment.Center
            destra.Alignment = StringAlignment.Far
            Dim y As Single = 150
            g.DrawString("DICHIARAZIONE SOSTITUTIVA DI CERTIFICAZIONE", titolo, Brushes.Black, New RectangleF(150, y, largo, 200), centro)
            y += titolo.GetHeight(g) * 1.5F
            g.DrawString("(art. 46 D.P.R. 28 dicembre 2000, n. 445)", testo, Brushes.Black, New RectangleF(150, y, largo, 200), centro)
            y += testo.GetHeight(g) * 3
            g.DrawString(corpo, testo, Brushes.Black, New RectangleF(150, y, largo, 2000))
            y += g.MeasureString(corpo, testo, largo).Height
            y += testo.GetHeight(g) * 1.5F
            g.DrawString("DICHIARA", titolo, Brushes.Black, New RectangleF(150, y, largo, 200), centro)
            y += titolo.GetHeight(g) * 2
            g.DrawString(Fmodifica1.Tdichiarazione.Text, testo, Brushes.Black, New RectangleF(150, y, largo, pagina.Height - y - 500))
            y = pagina.Height - 450
            g.DrawString("Data: " & datadichiarazione, testo, Brushes.Black, 150, y)
            y += testo.GetHeight(g) * 3
            g.DrawString(dichiarante & " DICHIARANTE", testo, Brushes.Black, New RectangleF(150, y, largo, 200), destra)
            y += testo.GetHeight(g) * 3
            g.DrawString("______________________________", testo, Brushes.Black, New RectangleF(150, y, largo, 200), destra)
        End Using
        Favvio1.PictureBox1.Image = pagina
    End Sub

    ''' <summary>
    ''' Puts the blank page back in the preview.
    ''' </summary>
    Public Sub AzzeraModello()
        Favvio1.PictureBox1.Image = My.Resources.facsimile1
    End Sub

    ' stampa la pagina dell'anteprima su un foglio
    Private Sub documento_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles documento.PrintPage
        Dim pagina As Image = Favvio1.PictureBox1.Image
        Dim scala As Single = Math.Min(e.MarginBounds.Width / pagina.Width, e.MarginBounds.Height / pagina.Height)
        e.Graphics.DrawImage(pagina, e.MarginBounds.Left, e.MarginBounds.Top, pagina.Width * scala, pagina.Height * scala)
        e.HasMorePages = False
    End Sub

End Module
