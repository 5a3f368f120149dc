Imports System.Text.RegularExpressions

' The preview page exported to PDF through vbPDF.
Public Class PdfTest

    <Fact>
    Public Sub EsportaPdfScriveUnaPaginaA4ConLImmagineDellAnteprimaELaApre()
        Dim dir As String = NuovaCartella()
        Dim pdf As String = dir & Path.DirectorySeparatorChar & "AutoCertifica.pdf"
        ' The count of openings so far lets AttendiApertura wait for the next one only.
        Dim da As Integer = Aperture().Length
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 ' OK dismisses the creation message, and Chiudi closes the edit window that
                 ' follows it.
                 Rispondi(Premi(DialogResult.OK), Chiudi())
                 f.Mnuovo.PerformClick()
                 ValviNex.My.MyProject.Forms.Fmodifica1.Tcognome.Text = "Rossi"
                 AggiornaModello()
                 f.BcreaPDF.PerformClick()
             End Sub)
        ' Code page 28591 maps each byte to one character, so string positions equal the file's
        ' byte offsets used by the cross-reference table.
        Dim testo As String = File.ReadAllText(pdf, Text.Encoding.GetEncoding(28591))
        Assert.StartsWith("%PDF-1.", testo)
        ' The \b keeps "/Type /Pages" from counting, so exactly one page object is required.
        Assert.Equal(1, Regex.Matches(testo, "/Type /Page\b").Count)
        Assert.Contains("/MediaBox [0 0 596 842]", testo)
        Assert.Contains("/Width 1240 /Height 1754", testo)
        Assert.Contains("/Filter /DCTDecode", testo)
        ' every offset of the cross-reference table points at its object
        Dim xref As Integer = CInt(Regex.Match(testo, "startxref\n(\d+)").Groups(1).Value)
        Dim righe() As String = testo.Substring(xref).Split(ChrW(10))
        Dim n As Integer = CInt(righe(1).Split(" "c)(1))
        For i As Integer = 1 To n - 1
            Dim offset As Integer = CInt(righe(2 + i).Substring(0, 10))
            Assert.StartsWith(i & " 0 obj", testo.Substring(offset))
        Next
        Assert.Equal(pdf, AttendiApertura(da))
    End Sub

End Class
