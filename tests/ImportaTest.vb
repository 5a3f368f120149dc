' Importing a group of fields from another declaration of the archive.
Public Class ImportaTest

    <Fact>
    Public Sub EsportaCopiaIlGruppoMostrato_LaDataSoloSeSpuntata()
        NuovaCartella()
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 Dim modifica As Fmodifica1 = ValviNex.My.MyProject.Forms.Fmodifica1
                 ApriNuova(f)
                 modifica.Tcognome.Text = "Neri"
                 modifica.Tdichiarazione.Text = "testo importato"
                 modifica.Tdatadichiarazione.Value = New Date(2020, 2, 1)
                 salvaDataXml()
                 ' The source is copied under a short name so it is easy to pick out in the list.
                 Dim fonte As String = "corto"
                 File.Copy(FileXml, PercoArch & fonte & ".xml")
                 ' The pause gives the second declaration a different code, as in the archive
                 ' test.
                 Threading.Thread.Sleep(5)
                 ApriNuova(f)
                 Dim aperta As String = FileXml
                 ' Each export selects the source, sets the date checkbox, queues the Yes answer
                 ' to the confirmation and clicks Besporta.
                 Dim esporta = Sub(m As Fimporta1, spunta As Boolean)
                                   m.ListaArchivio2.Items.Cast(Of ListViewItem)().First(Function(v) v.Text = fonte).Selected = True
                                   m.Tdatadichiarazione.Checked = spunta
                                   Rispondi(Premi(DialogResult.Yes))
                                   m.Besporta.PerformClick()
                               End Sub
                 Rispondi(Sub(m)
                              Dim i As Fimporta1 = m
                              ' Before any group button is pressed, export copies the surname
                              ' group but not the declaration text.
                              esporta(i, False)
                              Assert.Contains("<cognome>Neri</cognome>", File.ReadAllText(aperta))
                              Assert.DoesNotContain("testo importato", File.ReadAllText(aperta))
                              ' Bdichiarazione switches the shown group, and export then copies
                              ' the text, but leaves the date out while its box is unchecked.
                              i.Bdichiarazione.PerformClick()
                              esporta(i, False)
                              Assert.Contains("<testo1>testo importato</testo1>", File.ReadAllText(aperta))
                              Assert.DoesNotContain("01/02/2020", File.ReadAllText(aperta))
                              ' Only with the box checked is the source's date written.
                              esporta(i, True)
                              Assert.Contains("<data>01/02/2020", File.ReadAllText(aperta))
                              i.Close()
                          End Sub)
                 f.Bimporta.PerformClick()
                 ' Importing must not change which declaration is open.
                 Assert.Equal(aperta, FileXml)
             End Sub)
    End Sub

End Class
