''' <summary>
''' Form that lists archived records and lets the user open or delete one. Selecting an item builds
''' its XML path from PercoArch and the item's first column, loads it through FileDati1 and
''' refreshes the print model. Opening does the same, writes a summary to Favvio1's status text,
''' sets FileAperto and closes. FileAperto is cleared on load and checked on closing, so closing
''' without opening resets the print model. The form's position is kept in XlocFormArchivio and
''' YlocFormArchivio between openings.
''' </summary>
Public Class Farchivio1
    Private Sub Farchivio1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "ValviNex (Taccuino elettronico per le autocertificazioni) - DraveRix.Net - by DorveVik"
        ' Equal minimum and maximum sizes stop the user from resizing the form.
        Me.MaximumSize = New Size(633, 400)
        Me.MinimumSize = New Size(633, 400)
        Me.Size = New Size(633, 400)
        Me.Location = New Point(XlocFormArchivio, YlocFormArchivio)
        FileDati1.costruiscielenco()
        Me.Lselezione.Text = ""
        Me.Bapri.Enabled = False
        Me.Belimina.Enabled = False
        FileAperto = False
    End Sub

    Private Sub Farchivio1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        XlocFormArchivio = Me.Location.X
        YlocFormArchivio = Me.Location.Y
        If Not FileAperto Then GestioneStampa1.AzzeraModello()
    End Sub

    Private Sub ListaArchivio1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaArchivio1.SelectedIndexChanged
        it = -1
        Dim item As ListViewItem
        For Each item In ListaArchivio1.SelectedItems
            it = item.Index
            ListaArchivio1.Items(it).EnsureVisible()
            Me.Lselezione.Text = ListaArchivio1.Items(it).SubItems(0).Text
            Me.Bapri.Enabled = True
            Me.Belimina.Enabled = True
            ' For example, PercoArch "C:\Arch\" and the label "ROSSI" give "C:\Arch\ROSSI.xml".
            FileXml = PercoArch & Lselezione.Text & ".xml"
            FileDati1.leggiDataXml()
            GestioneStampa1.AggiornaModello()

        Next
        ' An empty selection clears the label, disables both buttons and resets the print model.
        If it = -1 Then
            Lselezione.Text = ""
            Bapri.Enabled = False
            Belimina.Enabled = False
            GestioneStampa1.AzzeraModello()
        End If
    End Sub

    Private Sub Bapri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bapri.Click
        'Apertura del file selezionato
        FileXml = PercoArch & Lselezione.Text & ".xml"
        FileDati1.leggiDataXml()
        ' Mid starts just past the PercoArch prefix and takes at most 15 characters of the file
        ' name.
        Favvio1.STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & Fmodifica1.Tcognome.Text & " " & Fmodifica1.Tnome.Text & " ; " & Fmodifica1.Tdichiarazione.Text
        GestioneStampa1.AggiornaModello()
        FileAperto = True

        ' Once a file is open, the file tool is disabled and the edit tool enabled.
        Favvio1.ToolFile1.Enabled = False
        Favvio1.ToolModifica1.Enabled = True

        Me.Close()
    End Sub

    Private Sub Belimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Belimina.Click
        FileXml = PercoArch & Lselezione.Text & ".xml"
        ' FileXml is already set to the selected path, even if the user answers No.
        Dim risposta As DialogResult = MessageBox.Show("ATTENZIONE! Vuoi eliminare definitivamente la cartella:" & Environment.NewLine & Lselezione.Text & " ???", System.IO.Path.GetFileName(Application.ExecutablePath), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If risposta = DialogResult.No Then Exit Sub
        My.Computer.FileSystem.DeleteFile(FileXml)
        ' Rebuilding the list drops the deleted entry.
        FileDati1.costruiscielenco()
        Lselezione.Text = ""
        Bapri.Enabled = False
        Belimina.Enabled = False
        GestioneStampa1.AzzeraModello()
    End Sub


    Private Sub Bchiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bchiudi.Click
        Me.Close()
    End Sub

End Class
