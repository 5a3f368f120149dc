' The declaration's font, chosen in the font dialog.
Public Class FontTest

    <Fact>
    Public Sub UnCarattereGrandeSiSalvaRaddoppiatoERidisegnaLAnteprima()
        NuovaCartella()
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 ApriNuova(f)
                 AggiornaModello()
                 Dim prima As New Bitmap(f.PictureBox1.Image)
                 Dim applicata As String = Nothing
                 Rispondi(Sub(m)
                              ' The size list is the ListBox that offers "14", which is how the
                              ' dialog's size list is found among its controls.
                              Dim misure As ListBox = Controlli(m).OfType(Of ListBox)().First(Function(l) l.Items.Cast(Of Object)().Any(Function(o) o.ToString() = "14"))
                              Dim misura = Sub(punti As String) misure.SelectedIndex = misure.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToList().IndexOf(punti)
                              misura("12")
                              ' Apply writes to the file while the dialog is still open, so the
                              ' file is captured right after it.
                              PremiTesto("Apply")(m)
                              applicata = File.ReadAllText(FileXml)
                              misura("14")
                              PremiTesto("OK")(m)
                          End Sub)
                 f.Bfont.PerformClick()
                 ' The saved height is twice the chosen size: 12 points are stored as 24, and the
                 ' final 14 as 28.
                 Assert.Contains("<altezza>24</altezza>", applicata)
                 Assert.Equal(28, altezzaFont1)
                 Assert.Contains("<altezza>28</altezza>", File.ReadAllText(FileXml))
                 ' Bfont must also redraw the preview, so more than 100 pixels in the text area
                 ' differ from before.
                 Assert.True(PixelDiversi(prima, f.PictureBox1.Image, New Rectangle(150, 150, 940, 250)) > 100, "anteprima")
             End Sub)
    End Sub

End Class
