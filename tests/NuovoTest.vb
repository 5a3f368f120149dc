' A new declaration.
Public Class NuovoTest

    <Fact>
    Public Sub NuovoCreaIlFileDallaTraccia_ApreLaModifica()
        NuovaCartella()
        SuUI(Sub()
                 Dim f As Favvio1 = Avvia()
                 Dim messaggio As String = Nothing, modifica As Boolean = False
                 ' The two handlers take the windows in order: first the creation message, which
                 ' OK dismisses, then the edit window, which is closed.
                 Rispondi(Sub(m)
                              messaggio = TestoDi(m)
                              Premi(DialogResult.OK)(m)
                          End Sub,
                          Sub(m)
                              modifica = TypeOf m Is Fmodifica1
                              m.Close()
                          End Sub)
                 f.Mnuovo.PerformClick()
                 Dim files() As String = Directory.GetFiles(PercoArch)
                 Assert.Single(files)
                 Dim codice As String = Path.GetFileNameWithoutExtension(files(0))
                 ' The file name is the 15-digit time code.
                 Assert.Matches("^\d{15}$", codice)
                 Assert.Contains("La cartella : " & codice & " è stata creata regolarmente", messaggio)
                 Assert.True(modifica)
                 ' The new file is built from the template, which carries this source tag.
                 Assert.Contains("<fonte>AuTaliNetAutocertifica</fonte>", File.ReadAllText(files(0)))
                 Assert.False(f.ToolFile1.Enabled)
                 Assert.True(f.ToolModifica1.Enabled)
                 Assert.StartsWith(codice & " ; ", f.STselezione.Text)
             End Sub)
    End Sub

End Class
