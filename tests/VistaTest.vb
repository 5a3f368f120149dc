' Zoom, Info and Help.
Public Class VistaTest

    <Fact>
    Public Sub IngrandisciERiduci()
        NuovaCartella()
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 ApriNuova(f)
                 ' The first click enlarges the window to the page at full size, up to 1475 pixels
                 ' or the screen width, whichever is smaller.
                 f.Bzoom.PerformClick()
                 Assert.Equal("Riduci", f.Bzoom.Text)
                 Assert.Equal(PictureBoxSizeMode.AutoSize, f.PictureBox1.SizeMode)
                 Assert.Equal(Math.Min(1475, Screen.PrimaryScreen.WorkingArea.Width), f.Width)
                 ' The second click goes back to the fitted view, with the same width-from-height
                 ' rule as at start.
                 f.Bzoom.PerformClick()
                 Assert.Equal("Ingrandisci", f.Bzoom.Text)
                 Assert.Equal(PictureBoxSizeMode.Zoom, f.PictureBox1.SizeMode)
                 Assert.Equal(CInt(Screen.PrimaryScreen.WorkingArea.Height * 0.71 + 150), f.Width)
             End Sub)
    End Sub

    <Fact>
    Public Sub InfoMostraLAvvisoEIlCollegamentoApreLaPagina()
        NuovaCartella()
        Dim da As Integer = Aperture().Length
        Dim avviso As String = Nothing
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 Rispondi(Sub(m)
                              Dim i As Finfo1 = m
                              avviso = i.Label1.Text
                              ' OnLinkClicked is protected, so it is called through reflection to
                              ' simulate a click on the first link.
                              GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(i.LinkLabel1, New Object() {New LinkLabelLinkClickedEventArgs(i.LinkLabel1.Links(0))})
                              i.Close()
                          End Sub)
                 f.Binfo.PerformClick()
             End Sub)
        Assert.Contains("distribuito in forma gratuita", avviso)
        ' Clicking the link must open the program's page.
        Assert.Equal("http://www.softworks.example", AttendiApertura(da))
    End Sub

    <Fact>
    Public Sub HelpApreLaPaginaDiAiuto()
        NuovaCartella()
        Dim da As Integer = Aperture().Length
        ' Help opens its page straight away, with no window to answer.
        SuUI(Sub() Avvia().Bhelp.PerformClick())
        Assert.Equal("http://www.autocertificazioni.example/valvinex", AttendiApertura(da))
    End Sub

End Class
