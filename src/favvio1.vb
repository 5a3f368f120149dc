' Main window for editing and exporting self-certification records. On load it makes sure the
' archive folder and the settings file exist, reads the settings, and restores the zoom mode, size
' and position. There are two zoom modes. "ridotta" stretches the picture to fit the window.
' "ingrandita" shows it at full size in a scrolling panel. Opening or creating a record disables
' the file toolbar and enables the edit toolbar, and closing the record reverses this. The print,
' PDF, RTF and font actions all work on the model held by GestioneStampa1 and the picture in
' PictureBox1.
Imports System.IO
Imports System.Drawing.Printing

Public Class Favvio1

    Private Sub Favvio1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not Directory.Exists(PercoArch) Then
            Directory.CreateDirectory(PercoArch)
        End If

        Me.Text = "ValviNex (Taccuino elettronico per le autocertificazioni) - AuTali.Net - by Dortevex Ixmetro"
        ToolFile1.Enabled = True
        ToolModifica1.Enabled = False

        ' leggiFileIni runs after this step, so on a first run it reads the freshly created
        ' defaults rather than failing on a missing file.
        If File.Exists(FileIni) = False Then
            FileDati1.creaFileIni()
        End If

        FileDati1.leggiFileIni()

        ' Both saved dimensions equal their default value only when no size has been stored yet.
        ' In that case the window is placed at the top-left corner and sized from the screen.
        ' Otherwise the stored bounds are reused as they are.
        If XdimFormAvvio = Nothing And YdimFormAvvio = Nothing Then

            ' In the enlarged mode only the 1475 branch below applies, and that width is capped at
            ' the working-area width. For example, on a screen whose working area is 1366 wide,
            ' the window becomes 1366 wide and as tall as the working area.
            If ZoomFormAvvio = "ingrandita" Then
                Bzoom.Image = My.Resources.riduci1
                Bzoom.Text = "Riduci"
                Panel1.AutoScroll = True
                PictureBox1.Dock = DockStyle.None
                PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
                Left = 0
                Top = 0
                YdimFormAvvio = My.Computer.Screen.WorkingArea.Height
                If ZoomFormAvvio = "ridotta" Then
                    XdimFormAvvio = CInt(YdimFormAvvio * 0.71 + 150)
                End If
                If ZoomFormAvvio = "ingrandita" Then
                    XdimFormAvvio = 1475
                End If
                If XdimFormAvvio > My.Computer.Screen.WorkingArea.Width Then
                    XdimFormAvvio = My.Computer.Screen.WorkingArea.Width
                End If
                Height = YdimFormAvvio
                Width = XdimFormAvvio
            End If

            ' In the reduced mode the width follows the height. With a working-area height of
            ' 1040, the width is CInt(1040 * 0.71 + 150) = CInt(888.4) = 888. This is capped at
            ' the screen width if needed.
            If ZoomFormAvvio = "ridotta" Then
                Bzoom.Image = My.Resources.ingrandisci1
                Bzoom.Text = "Ingrandisci"
                Panel1.AutoScroll = False
                PictureBox1.Dock = DockStyle.Fill
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                Left = 0
                Top = 0
                YdimFormAvvio = My.Computer.Screen.WorkingArea.Height
                If ZoomFormAvvio = "ridotta" Then
                    XdimFormAvvio = CInt(YdimFormAvvio * 0.71 + 150)
                End If
                If ZoomFormAvvio = "ingrandita" Then
                    XdimFormAvvio = 1475
                End If
                If XdimFormAvvio > My.Computer.Screen.WorkingArea.Width Then
                    XdimFormAvvio = My.Computer.Screen.WorkingArea.Width
                End If
                Height = YdimFormAvvio
                Width = XdimFormAvvio
            End If

        Else
            If ZoomFormAvvio = "ingrandita" Then
                Bzoom.Image = My.Resources.riduci1
                Bzoom.Text = "Riduci"
                Panel1.AutoScroll = True
                PictureBox1.Dock = DockStyle.None
                PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
                Size = New Size(XdimFormAvvio, YdimFormAvvio)
                Location = New Point(XlocFormAvvio, YlocFormAvvio)
            End If

            If ZoomFormAvvio = "ridotta" Then
                Bzoom.Image = My.Resources.ingrandisci1
                Bzoom.Text = "Ingrandisci"
                Panel1.AutoScroll = False
                PictureBox1.Dock = DockStyle.Fill
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                Size = New Size(XdimFormAvvio, YdimFormAvvio)
                Location = New Point(XlocFormAvvio, YlocFormAvvio)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Size and location are stored on every close, whichever zoom is active, so the next start
    ''' takes the saved-size branch. A minimized window stores its normal bounds, not the
    ''' minimized ones.
    ''' </summary>
    Private Sub Favvio1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim finestra As Rectangle = Bounds
        If WindowState = FormWindowState.Minimized Then finestra = RestoreBounds
        XdimFormAvvio = finestra.Width
        YdimFormAvvio = finestra.Height
        XlocFormAvvio = finestra.X
        YlocFormAvvio = finestra.Y
        FileDati1.salvaFileIni()
    End Sub


    Private Sub Besci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Besci.Click
        Close()
    End Sub


    Private Sub Mnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnuovo.Click
        ' The next line expects FileXml to hold the new file path without its extension at this
        ' point.
        FileDati1.AssegnaCodiceFileXML()
        FileXml = FileXml + ".xml"
        ' Mid extracts the 15 characters that follow the archive folder path. This relies on
        ' FileXml starting with PercoArch. With a 10-character folder path, characters 11 to 25
        ' are shown.
        MsgBox("La cartella : " & Mid(FileXml, Len(PercoArch) + 1, 15) & " è stata creata regolarmente", MsgBoxStyle.Information)
        FileDati1.CreaNuovoFile()
        ToolFile1.Enabled = False
        ToolModifica1.Enabled = True
        ' The status text is built before the edit dialog opens, so it shows the name and
        ' declaration fields as they stand right after CreaNuovoFile.
        STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & Fmodifica1.Tcognome.Text & " " & Fmodifica1.Tnome.Text & " ; " & Fmodifica1.Tdichiarazione.Text
        Fmodifica1.ShowDialog()
    End Sub


    Private Sub Mapri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mapri.Click
        Farchivio1.ShowDialog()
    End Sub


    Private Sub Bmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bmodifica.Click
        Fmodifica1.ShowDialog()
    End Sub


    Private Sub Bimporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bimporta.Click
        Fimporta1.ShowDialog()
    End Sub


    Private Sub Bautali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bautali.Click
        Fautali1.ShowDialog()
    End Sub


    ''' <summary>
    ''' Toggles between the two zoom modes and resizes the window to match. The new mode is stored
    ''' in ZoomFormAvvio, which the closing handler saves to the settings file. Any value other than
    ''' the two known ones leaves the form unchanged.
    ''' </summary>
    Private Sub Bzoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bzoom.Click
        If ZoomFormAvvio = "ridotta" Then

            ZoomFormAvvio = "ingrandita"
            Bzoom.Image = My.Resources.riduci1
            Bzoom.Text = "Riduci"
            Panel1.AutoScroll = True
            PictureBox1.Dock = DockStyle.None
            PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
            ' Like the load path, each toggle moves the window to the top-left corner and
            ' recomputes its size from the working area, discarding any size the user set by hand.
            Left = 0
            Top = 0
            YdimFormAvvio = My.Computer.Screen.WorkingArea.Height

            If ZoomFormAvvio = "ridotta" Then
                XdimFormAvvio = CInt(YdimFormAvvio * 0.71 + 150)
            End If
            If ZoomFormAvvio = "ingrandita" Then
                XdimFormAvvio = 1475
            End If
            If XdimFormAvvio > My.Computer.Screen.WorkingArea.Width Then
                XdimFormAvvio = My.Computer.Screen.WorkingArea.Width
            End If

            Height = YdimFormAvvio
            Width = XdimFormAvvio

        Else
            If ZoomFormAvvio = "ingrandita" Then

                ZoomFormAvvio = "ridotta"
                Bzoom.Image = My.Resources.ingrandisci1
                Bzoom.Text = "Ingrandisci"
                Panel1.AutoScroll = False
                PictureBox1.Dock = DockStyle.Fill
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                Left = 0
                Top = 0
                YdimFormAvvio = My.Computer.Screen.WorkingArea.Height

                If ZoomFormAvvio = "ridotta" Then
                    XdimFormAvvio = CInt(YdimFormAvvio * 0.71 + 150)
                End If
                If ZoomFormAvvio = "ingrandita" Then
                    XdimFormAvvio = 1475
                End If
                If XdimFormAvvio > My.Computer.Screen.WorkingArea.Width Then
                    XdimFormAvvio = My.Computer.Screen.WorkingArea.Width
                End If

                Height = YdimFormAvvio
                Width = XdimFormAvvio

            End If
        End If
    End Sub


    Private Sub BcreaPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BcreaPDF.Click
        ' PictureBox1 must hold an image here. The JPEG is written to the program folder only so
        ' that vbPDF can read it from disk.
        PictureBox1.Image.Save(PercoProg + "\temp.jpg", Imaging.ImageFormat.Jpeg)
        Dim vbpdf1 As New vbPDF
        Dim strfilepdf As String
        strfilepdf = PercoProg + "\AutoCertifica.pdf"
        With vbpdf1
            ' Units are centimetres with zero margins. The image is therefore drawn at the
            ' top-left corner at a width of 21, which is the A4 paper width.
            .SetScale(vbPDF.pdfScaleMode.pdfCentimeter, 1)
            .SetPaperSize(vbPDF.pdfPaperSize.pdfA4, 0, 0)
            .SetMargins(0, 0, 0, 0, True)
            .SetPageView(vbPDF.pdfPageView.pdfNormalView)
            .BeginDoc(strfilepdf)
            .BeginPage(0)
            .DrawImage(PercoProg + "\temp.jpg", 0, 0, 21, 0, 1, "")
            .EndPage()
            .EndDoc(False, False, True, 0, 0)
        End With
        ' The temporary image is deleted only after EndDoc has finished writing the PDF. The PDF
        ' is then opened with OpenDoc.
        File.Delete(PercoProg + "\temp.jpg")
        vbpdf1.OpenDoc()
    End Sub


    Private Sub BcreaRTF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BcreaRTF.Click
        FileDati1.GeneraFileRTF()
    End Sub


    Private Sub Bstampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bstampa.Click
        ' The print dialog is bound to the document prepared by GestioneStampa1. Printing starts
        ' only when the user confirms with OK.
        PrintDialog1.Document = GestioneStampa1.documento
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PrintDialog1.Document.Print()
        End If
    End Sub


    Private Sub Bchiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bchiudi.Click
        ToolModifica1.Visible = False
        ToolModifica1.Visible = True
        ' Restores the toolbar state used when no record is open and clears both selection labels.
        ' The print model is then reset through AzzeraModello.
        ToolFile1.Enabled = True
        ToolModifica1.Enabled = False
        Farchivio1.Lselezione.Text = ""
        STselezione.Text = ""
        GestioneStampa1.AzzeraModello()
    End Sub


    Private Sub Bfont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bfont.Click

        ' altezzaFont1 is stored at twice the point size shown in the dialog. It is halved before
        ' being handed to the dialog and doubled again when read back. For example, a stored 24
        ' appears as 12 and returns as 24.
        GestioneStampa1.altezzaFont1 = GestioneStampa1.altezzaFont1 / 2
        GestioneStampa1.printFont1 = New Font(GestioneStampa1.nomeFont1, GestioneStampa1.altezzaFont1, GestioneStampa1.stileFont1)
        FontDialog1.Font = GestioneStampa1.printFont1
        ' The dialog result is not checked. The font the dialog holds after closing is written
        ' back, then the model is refreshed and the data XML saved.
        FontDialog1.ShowDialog()
        GestioneStampa1.nomeFont1 = FontDialog1.Font.Name
        GestioneStampa1.altezzaFont1 = FontDialog1.Font.Size * 2
        GestioneStampa1.stileFont1 = FontDialog1.Font.Style

        GestioneStampa1.AggiornaModello()
        FileDati1.salvaDataXml()
    End Sub


    ''' <summary>
    ''' The Apply button applies the same doubling and saving as Bfont_Click. This lets the model
    ''' update while the dialog is still open.
    ''' </summary>
    Private Sub FontDialog1_Apply(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontDialog1.Apply
        GestioneStampa1.nomeFont1 = FontDialog1.Font.Name
        GestioneStampa1.altezzaFont1 = FontDialog1.Font.Size * 2
        GestioneStampa1.stileFont1 = FontDialog1.Font.Style
        Call GestioneStampa1.AggiornaModello()
        FileDati1.salvaDataXml()
    End Sub


    Private Sub Binfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Binfo.Click
        Finfo1.ShowDialog()
    End Sub


    Private Sub Bhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bhelp.Click
        ApriConIlDesktop("http://www.autocertificazioni.example/valvinex")
    End Sub
End Class
