' The archive window.
Public Class ArchivioTest

    <Fact>
    Public Sub ElencaSelezionaApreEdElimina()
        ' Each test starts from its own empty folder, so the archive holds only the files this
        ' test writes.
        NuovaCartella()
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 ApriNuova(f)
                 ValviNex.My.MyProject.Forms.Fmodifica1.Tcognome.Text = "Bianchi"
                 salvaDataXml()
                 ' FileXml is kept here because the next ApriNuova replaces it with the second
                 ' declaration's path.
                 Dim primo As String = FileXml
                 ' Codes are built from the time down to milliseconds, so a 5 ms pause gives the
                 ' second declaration a different code and file.
                 Threading.Thread.Sleep(5)
                 ApriNuova(f)
                 ' One non-declaration XML plus a copy of the first file give three archive
                 ' entries, and two of them share the same contents.
                 File.WriteAllText(PercoArch & "altro.xml", "<?xml version=""1.0""?><x><y>1</y></x>")
                 File.Copy(primo, PercoArch & "corto.xml")
                 f.Bchiudi.PerformClick()
                 ' Once the declaration is closed the preview is blank, and this copy is the blank
                 ' page that later pixel counts are measured against.
                 Dim bianca As New Bitmap(f.PictureBox1.Image)
                 Dim codice As String = Path.GetFileNameWithoutExtension(primo)
                 Rispondi(Sub(m)
                              Dim a As Farchivio1 = m
                              Assert.Equal(3, a.ListaArchivio1.Items.Count)
                              Dim voce As ListViewItem = a.ListaArchivio1.Items.Cast(Of ListViewItem)().First(Function(v) v.Text = codice)
                              ' With only the surname set, the name column still ends in a space.
                              Assert.Equal("Bianchi ", voce.SubItems(1).Text)
                              voce.Selected = True
                              Assert.True(PixelDiversi(bianca, f.PictureBox1.Image, New Rectangle(150, 150, 940, 250)) > 0)
                              voce.Selected = False
                              ' Deselecting must clear the whole 1240 by 1754 page again, and with
                              ' nothing selected Bapri is disabled.
                              Assert.Equal(0, PixelDiversi(bianca, f.PictureBox1.Image, New Rectangle(0, 0, 1240, 1754)))
                              Assert.False(a.Bapri.Enabled)
                              voce.Selected = True
                              a.Bapri.PerformClick()
                          End Sub)
                 f.Mapri.PerformClick()
                 Assert.StartsWith(codice & " ; Bianchi", f.STselezione.Text)
                 Assert.False(f.ToolFile1.Enabled)
                 Assert.True(f.ToolModifica1.Enabled)
                 f.Bchiudi.PerformClick()
                 Rispondi(Sub(m)
                              Dim a As Farchivio1 = m
                              ' Closing the window with an entry only selected must not open it,
                              ' so the preview stays blank.
                              a.ListaArchivio1.Items(0).Selected = True
                              a.Close()
                          End Sub)
                 f.Mapri.PerformClick()
                 Assert.Equal(0, PixelDiversi(bianca, f.PictureBox1.Image, New Rectangle(0, 0, 1240, 1754)))
                 Rispondi(Sub(m)
                              Dim a As Farchivio1 = m
                              For Each nome As String In {codice, "corto"}
                                  a.ListaArchivio1.Items.Cast(Of ListViewItem)().First(Function(v) v.Text = nome).Selected = True
                                  ' The Yes answer is queued before each Belimina click, because
                                  ' every deletion asks for confirmation.
                                  Rispondi(Premi(DialogResult.Yes))
                                  a.Belimina.PerformClick()
                              Next
                              Assert.Equal(1, a.ListaArchivio1.Items.Count)
                              a.Close()
                          End Sub)
                 f.Mapri.PerformClick()
                 ' Deleting removes the files from disk as well as from the list, and the file
                 ' that was not selected stays.
                 Assert.False(File.Exists(primo))
                 Assert.False(File.Exists(PercoArch & "corto.xml"))
                 Assert.True(File.Exists(PercoArch & "altro.xml"))
             End Sub)
    End Sub

End Class
