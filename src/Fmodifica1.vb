''' <summary>
''' Form for editing a declarant and a declaration, whose data is read from and written to XML
''' through leggiDataXml and salvaDataXml. The Dichiarante and Dichiarazione buttons toggle which of
''' two group boxes is visible. Each toggle refreshes the status strip from the file name and three
''' text boxes, and Bapplica also refreshes it. Closing asks for confirmation when data is unsaved.
''' The window position is kept in XlocFormModifica and YlocFormModifica, so the next opening
''' restores it.
''' </summary>
Public Class Fmodifica1

    Private Sub Fmodifica1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Impostazione dell'applicazione
        Me.Text = "ValviNex (Taccuino elettronico per le autocertificazioni) - DraveRix.Net - by Mario Bianchi"
        ' Setting the maximum, minimum and current size to the same value stops the user from
        ' resizing the window.
        Me.MaximumSize = New Size(633, 400)
        Me.MinimumSize = New Size(633, 400)
        Me.Size = New Size(633, 400)
        ' Restores the coordinates stored by FormClosing the last time this form actually closed.
        Me.Location = New Point(XlocFormModifica, YlocFormModifica)

        ' Disegna controlli in pagina
        Panel2.Dock = DockStyle.Fill

        FlowLayoutPanel1.Dock = DockStyle.Fill
        GRdichiarante.Visible = True
        GRdichiarazione.Visible = False
        ' The status text below is built after this call, so it shows whatever the text boxes hold
        ' once the XML has been read.
        leggiDataXml()

        ' Mid takes up to 15 characters of FileXml, starting just past the PercoArch prefix. For
        ' example, with a 10-character PercoArch it takes characters 11 to 25. Mid returns fewer
        ' characters, or an empty string, when FileXml is shorter.
        STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & Tcognome.Text & " " & Tnome.Text & " ; " & Tdichiarazione.Text
    End Sub

    Private Sub Fmodifica1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'controllo se uscita senza dati salvati
        verificaDatiSalvati()
        If DatiSalvati = False Then
            If MessageBox.Show("ATTENZIONE! Dati non salvati - Vuoi uscire senza salvarli?", System.IO.Path.GetFileName(Application.ExecutablePath), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                ' Cancelling keeps the form open and leaves the stored position unchanged.
                e.Cancel = True
            Else
                e.Cancel = False
                ' The position is saved only on paths where the form really closes.
                XlocFormModifica = Me.Location.X
                YlocFormModifica = Me.Location.Y
            End If
        Else
            XlocFormModifica = Me.Location.X
            YlocFormModifica = Me.Location.Y
        End If
    End Sub

    Private Sub Bdichiarante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bdichiarante.Click
        ' tasto principale Dichiarante
        ' procedura richiamata al click sul pulsante principale Dichiarante
        GRdichiarante.Visible = True
        GRdichiarazione.Visible = False
        STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & Tcognome.Text & " " & Tnome.Text & " ; " & Tdichiarazione.Text
    End Sub

    Private Sub Bdichiarazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bdichiarazione.Click
        ' tasto principale Dichiarazione
        ' procedura richiamata al click sul pulsante principale Dichiarazione
        GRdichiarante.Visible = False
        GRdichiarazione.Visible = True
        STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & Tcognome.Text & " " & Tnome.Text & " ; " & Tdichiarazione.Text
    End Sub

    Private Sub Bapplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bapplica.Click
        'Scrivo XML
        salvaDataXml()
        'Pongo il testo nella StatusStrip
        Favvio1.STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & Tcognome.Text & " " & Tnome.Text & " ; " & Tdichiarazione.Text
        ' Favvio1 gets the same text, so both status strips match after saving.
        STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & Tcognome.Text & " " & Tnome.Text & " ; " & Tdichiarazione.Text
        'Aggiorno il modello XSLT
        AggiornaModello()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rows(0) requires the dichiarante table to hold at least one row.
        MsgBox(DataXml.Tables("dichiarante").Rows(0).Item("cognome"))
    End Sub
End Class
