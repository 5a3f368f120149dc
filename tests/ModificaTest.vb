' The edit window and Chiudi, with the preview: Applica writes the declaration and draws it, Chiudi clears it.
Public Class ModificaTest

    <Fact>
    Public Sub ApplicaScriveEDisegna_ChiusuraSenzaSalvareChiede_ChiudiAzzera()
        NuovaCartella()
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 Dim bianca As New Bitmap(f.PictureBox1.Image)
                 ApriNuova(f)
                 Dim rimasta As Boolean
                 Rispondi(Sub(m)
                              Dim d As Fmodifica1 = m
                              d.Tcognome.Text = "Verdi"
                              d.Rfemminile.Checked = True
                              d.Bdichiarazione.PerformClick()
                              Assert.True(d.GRdichiarazione.Visible)
                              Assert.False(d.GRdichiarante.Visible)
                              d.Tdichiarazione.Text = "di essere nata in Italia"
                              ' Bapplica writes to the file before the first name is typed, so
                              ' that name reaches the file only if it is saved later.
                              d.Bapplica.PerformClick()
                              d.Tnome.Text = "Anna"
                              ' No to the unsaved-data question cancels the close, so the window
                              ' stays visible.
                              Rispondi(Premi(DialogResult.No))
                              d.Close()
                              rimasta = d.Visible
                              ' Yes lets the window close without saving, so the first name never
                              ' reaches the file.
                              Rispondi(Premi(DialogResult.Yes))
                              d.Close()
                          End Sub)
                 f.Bmodifica.PerformClick()
                 Assert.True(rimasta)
                 Dim xml As String = File.ReadAllText(FileXml)
                 Assert.Contains("<cognome>Verdi</cognome>", xml)
                 Assert.Contains("<sesso>F</sesso>", xml)
                 Assert.Contains("<testo1>di essere nata in Italia</testo1>", xml)
                 Assert.DoesNotContain("Anna", xml)
                 Assert.Contains("Verdi", f.STselezione.Text)
                 ' The text area must change after Applica, while the strip from x 0 to 140 stays
                 ' as blank as before.
                 Dim testo As New Rectangle(150, 150, 940, 250)
                 Assert.True(PixelDiversi(bianca, f.PictureBox1.Image, testo) > 100)
                 Assert.Equal(0, PixelDiversi(bianca, f.PictureBox1.Image, New Rectangle(0, 0, 140, 1754)))
                 ' Chiudi returns to the start state: blank page, empty status text, File tools
                 ' on, edit tools off.
                 f.Bchiudi.PerformClick()
                 Assert.Equal(0, PixelDiversi(bianca, f.PictureBox1.Image, New Rectangle(0, 0, 1240, 1754)))
                 Assert.Equal("", f.STselezione.Text)
                 Assert.True(f.ToolFile1.Enabled)
                 Assert.False(f.ToolModifica1.Enabled)
             End Sub)
    End Sub

End Class
