' Importing a person from an AuTali case (stubs/AuTali stands in for AuTali's folder).
Public Class AutaliTest

    <Fact>
    Public Sub ConfiguraElencaPraticheEPersone_EsportaScriveLaPersona()
        NuovaCartella()
        ' The stub folder stands in for the program's folder, and ProgAuTali points the window at
        ' it.
        Dim cartella As String = Path.Combine(Radice(), "stubs", "AuTali")
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 ApriNuova(f)
                 ProgAuTali = cartella
                 Rispondi(Sub(m)
                              Dim a As Fautali1 = m
                              ' Bconfigura shows a message that OK dismisses before the list of
                              ' cases fills.
                              Rispondi(PremiTesto("OK"))
                              a.Bconfigura.PerformClick()
                              Assert.Equal(2, a.ListaAuTali1.Items.Count)
                              a.ListaAuTali1.Items.Cast(Of ListViewItem)().First(Function(v) v.Text.EndsWith("Rossi Mario 2024")).Selected = True
                              Assert.Equal(New String() {"Rossi Mario", "Verdi Lucia", "Rossi Paolo"}, a.ListaAuTali2.Items.Cast(Of ListViewItem)().Select(Function(v) v.Text).ToArray())
                              ' Picking the second person fills the birth date and the sex from
                              ' that person's data, as the next two asserts check.
                              a.ListaAuTali2.Items(1).Selected = True
                              Assert.Equal(New Date(1945, 11, 28), a.Tdatanascita.Value.Date)
                              Assert.True(a.Rfemminile.Checked, "femmina")
                              ' Besporta asks for confirmation, and Yes writes the person into the
                              ' open declaration.
                              Rispondi(Premi(DialogResult.Yes))
                              a.Besporta.PerformClick()
                              a.Close()
                          End Sub)
                 f.Bautali.PerformClick()
                 f.Close()
             End Sub)
        ' The file is read after the UI run ends, once export and close have both finished.
        Dim xml As String = File.ReadAllText(FileXml)
        Assert.Contains("<cognome>Verdi</cognome>", xml)
        Assert.Contains("<luogonascita>Asti</luogonascita>", xml)
        Assert.Contains("<datanascita>28/11/1945", xml)
        Assert.Contains("<sesso>F</sesso>", xml)
        Assert.Contains("<qualifica>coniuge</qualifica>", xml)
        ' The settings file's last line, at index 23, keeps the chosen folder, and the trailing
        ' separator is trimmed before comparing.
        Assert.Equal(cartella, File.ReadAllLines(FileIni)(23).TrimEnd(Path.DirectorySeparatorChar))
    End Sub

End Class
