' The start, and the window's size and place kept across starts.
Public Class AvvioTest

    <Fact>
    Public Sub AvvioSenzaImpostazioniCreaArchivioEFileEDisponeLaFinestraRidotta()
        ' No settings file exists in the new folder, so the start must create it along with the
        ' archive folder.
        Dim dir As String = NuovaCartella()
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 Assert.True(Directory.Exists(PercoArch))
                 Dim righe() As String = File.ReadAllLines(FileIni)
                 ' The created file has 24 lines, with the zoom mode at index 3 and the default
                 ' program folder at index 23.
                 Assert.Equal(24, righe.Length)
                 Assert.Equal("ridotta", righe(3))
                 Assert.Equal("c:\ProgSuccessioni\AuTali", righe(23))
                 Assert.Equal("ridotta", ZoomFormAvvio)
                 Assert.Equal(Screen.PrimaryScreen.WorkingArea.Height, f.Height)
                 ' Width follows height: a 1000-pixel-tall window gives CInt(1000 * 0.71 + 150) =
                 ' 860.
                 Assert.Equal(CInt(f.Height * 0.71 + 150), f.Width)
                 Assert.Equal(PictureBoxSizeMode.Zoom, f.PictureBox1.SizeMode)
                 Assert.True(f.ToolFile1.Enabled)
                 Assert.False(f.ToolModifica1.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ChiusuraSalvaMisureELAvvioSeguenteLeRiprende()
        NuovaCartella()
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 f.Size = New Size(700, 600)
                 f.Location = New Point(30, 40)
                 f.Besci.PerformClick()
             End Sub)
        Dim righe() As String = File.ReadAllLines(FileIni)
        Assert.Equal(New String() {"700", "600", "Posizione Finestra di avvio", "30", "40"}, righe.Skip(5).Take(5).Select(Function(r) r.Trim()).ToArray())
        ' Clearing the size in memory forces the second start to take it from the file rather than
        ' from the values left by the first run.
        XdimFormAvvio = 0 : YdimFormAvvio = 0
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 Assert.Equal(New Size(700, 600), f.Size)
                 Assert.Equal(New Point(30, 40), f.Location)
             End Sub)
    End Sub

End Class
