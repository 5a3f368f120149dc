' The rules the jobs rest on: the declaration's code, the settings file, the unsaved-data check,
' and vbPDF's font metrics.
Public Class RegoleTest

    <Fact>
    Public Sub IlCodiceHaQuindiciCifreConZeriIniziali()
        NuovaCartella()
        ' The code uses the same yyMMddHHmmssfff format, so the timestamps taken before and after
        ' bracket it.
        Dim prima As String = Now.ToString("yyMMddHHmmssfff")
        AssegnaCodiceFileXML()
        Dim dopo As String = Now.ToString("yyMMddHHmmssfff")
        ' Mid drops the folder prefix, leaving just the code with no extension.
        Dim codice As String = Mid(FileXml, Len(PercoArch) + 1)
        Assert.Equal(15, codice.Length)
        ' All three strings have 15 zero-padded digits, so string order matches time order; for
        ' example a code taken at 09:05 keeps its leading zero and still sorts between the bounds.
        Assert.InRange(codice, prima, dopo)
    End Sub

    <Fact>
    Public Sub IlFileDelleImpostazioniRestituisceCioCheSalva()
        NuovaCartella()
        ' Each value is distinct, so a field read back into the wrong slot shows up in the array
        ' compare.
        ZoomFormAvvio = "ingrandita" : XdimFormAvvio = 800 : YdimFormAvvio = 600 : XlocFormAvvio = 1 : YlocFormAvvio = 2
        XlocFormArchivio = 3 : YlocFormArchivio = 4 : XlocFormModifica = 5 : YlocFormModifica = 6
        XlocFormImporta = 7 : YlocFormImporta = 8 : XlocFormAutali = 9 : YlocFormAutali = 10 : ProgAuTali = "/opt/AuTali"
        salvaFileIni()
        ' Everything is cleared before reading, so the asserts can only pass with values taken
        ' from the file.
        ZoomFormAvvio = "" : XdimFormAvvio = 0 : YdimFormAvvio = 0 : XlocFormAvvio = 0 : YlocFormAvvio = 0
        XlocFormArchivio = 0 : YlocFormArchivio = 0 : XlocFormModifica = 0 : YlocFormModifica = 0
        XlocFormImporta = 0 : YlocFormImporta = 0 : XlocFormAutali = 0 : YlocFormAutali = 0 : ProgAuTali = ""
        leggiFileIni()
        Assert.Equal("ingrandita", ZoomFormAvvio)
        Assert.Equal(New Integer() {800, 600, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10}, New Integer() {XdimFormAvvio, YdimFormAvvio, XlocFormAvvio, YlocFormAvvio, XlocFormArchivio, YlocFormArchivio, XlocFormModifica, YlocFormModifica, XlocFormImporta, YlocFormImporta, XlocFormAutali, YlocFormAutali})
        Assert.Equal("/opt/AuTali", ProgAuTali)
    End Sub

    <Fact>
    Public Sub IDatiNonSalvatiSiRiconoscono()
        NuovaCartella()
        SuUI(Sub()
                 Dim modifica As Fmodifica1 = ValviNex.My.MyProject.Forms.Fmodifica1
                 Directory.CreateDirectory(PercoArch)
                 AssegnaCodiceFileXML()
                 ' The code comes without an extension, so ".xml" is added before the file is
                 ' created.
                 FileXml &= ".xml"
                 CreaNuovoFile()
                 ' A file just created from the empty form counts as saved.
                 verificaDatiSalvati()
                 Assert.True(DatiSalvati, "appena salvati")
                 modifica.Tcivico.Text = "7"
                 verificaDatiSalvati()
                 Assert.False(DatiSalvati, "civico")
                 ' Each field is put back before the next one changes, so each check catches one
                 ' field alone.
                 modifica.Tcivico.Text = ""
                 modifica.Rfemminile.Checked = True
                 verificaDatiSalvati()
                 Assert.False(DatiSalvati, "sesso")
                 modifica.Rmaschile.Checked = True
                 ' The date check uses yesterday, a value that differs from what the new file
                 ' stores.
                 modifica.Tdatadichiarazione.Value = Today.AddDays(-1)
                 verificaDatiSalvati()
                 Assert.False(DatiSalvati, "data")
             End Sub)
    End Sub

    <Fact>
    Public Sub LaLarghezzaDelTestoViene_DallaTabellaDelloStile()
        Dim pdf As New vbPDF
        pdf.SetScale(vbPDF.pdfScaleMode.pdf72PxInch)
        pdf.BeginDoc(Path.Combine(NuovaCartella(), "t.pdf"))
        pdf.BeginPage(0)
        pdf.SetFont("Arial", 10, vbPDF.pdfFontStyle.pdfFontBold, vbPDF.pdfEncoding.pdfEncEastEurope)
        ' Widths are in thousandths of the point size: 722 + 610 + 277 = 1609, times 10 / 1000
        ' gives 16.09, compared to 3 decimals; the East European encoding is what lets "Ł" be
        ' measured.
        Assert.Equal((722 + 610 + 277) * 10 / 1000, pdf.GetTextWidth("AŁ "), 3)
        pdf.SetFont("Arial", 10)
        Assert.Equal((666 + 556) * 10 / 1000, pdf.GetTextWidth("AL"), 3)
    End Sub

End Class
