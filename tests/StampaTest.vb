Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

' The RTF file from the template, and the printed page.
Public Class StampaTest

    <Fact>
    Public Sub RtfRiempieOgniSegnaposto_ConAccentiEACapo_ELoApre()
        Dim dir As String = NuovaCartella()
        Dim rtf As String = Path.Combine(dir, "dichiarazione.rtf")
        Dim da As Integer = Aperture().Length
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 ApriNuova(f)
                 Dim modifica As Fmodifica1 = ValviNex.My.MyProject.Forms.Fmodifica1
                 modifica.Rfemminile.Checked = True
                 modifica.Tcognome.Text = "Verdi"
                 modifica.Tdichiarazione.Text = "di essere qui e là" & vbCrLf & "più avanti"
                 Rispondi(Sub(m)
                              ' The save dialog's file name box is its only DropDown-style
                              ' ComboBox, and it takes the target path before Save is pressed.
                              Controlli(m).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = rtf
                              PremiTesto("Save")(m)
                          End Sub)
                 f.BcreaRTF.PerformClick()
             End Sub)
        Dim testo As String = File.ReadAllText(rtf)
        Assert.StartsWith("{\rtf1", testo)
        ' Placeholders have the form *number*, so none may be left after filling.
        Assert.False(Regex.IsMatch(testo, "\*\d+\*"), "segnaposto rimasti")
        Assert.DoesNotContain("\sa200", testo)
        ' With the female option set, the template's female wording is used.
        Assert.Contains("La sottoscritta Verdi", testo)
        Assert.Contains("nata a", testo)
        Assert.Contains("LA DICHIARANTE", testo)
        ' Accented letters become RTF hex escapes (\'e0, \'f9), and the line break becomes \par.
        Assert.Contains("di essere qui e l\'e0\par pi\'f9 avanti", testo)
        Assert.Equal(rtf, AttendiApertura(da))
    End Sub

    <Fact>
    Public Sub StampaUnaPaginaConLaDichiarazione()
        NuovaCartella()
        Dim pagine() As PreviewPageInfo = Nothing
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 ApriNuova(f)
                 AggiornaModello()
                 ' PreviewPrintController keeps the printed pages in memory as images, so the page
                 ' can be checked without a printer.
                 Dim anteprima As New PreviewPrintController
                 documento.PrintController = anteprima
                 ' OK dismisses the print dialog that Bstampa shows.
                 Rispondi(PremiTesto("OK"))
                 f.Bstampa.PerformClick()
                 pagine = anteprima.GetPreviewPageInfo()
             End Sub)
        Assert.Single(pagine)
        Dim pagina As New Bitmap(pagine(0).Image)
        Dim scure As Integer = 0
        ' Sampling every second pixel is enough here; a pixel is dark below 0.5 brightness, and
        ' more than 100 dark samples mean the page has content.
        For y As Integer = 0 To pagina.Height - 1 Step 2
            For x As Integer = 0 To pagina.Width - 1 Step 2
                If pagina.GetPixel(x, y).GetBrightness() < 0.5 Then scure += 1
            Next
        Next
        Assert.True(scure > 100, "la pagina è bianca")
    End Sub

End Class
