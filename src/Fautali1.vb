''' <summary>
''' Picks a person from a saved file and copies their personal data into the Fmodifica1 form. On
''' load, each subfolder of ProgAuTali\Successioni\ becomes an entry in ListaAuTali1. Selecting one
''' sets AuTaliXML to that folder's autali3.xml, and costruiscielenco4 reads its people into the
''' ana1 array and ListaAuTali2. Selecting a person fills the text boxes from ana1 and enables
''' Besporta. Besporta copies the fields into Fmodifica1, saves, and reloads the list from the same
''' AuTaliXML.
''' </summary>
Public Class Fautali1
    Dim AuTaliXML As String
    Dim it3 As Integer
    ''' <summary>
    ''' Holds the full paths of the subfolders, indexed 0 to it3. The array has 1001 slots, numbered
    ''' 0 to 1000.
    ''' </summary>
    Dim suc3(1000) As String
    Dim it4 As Integer
    Dim suc4(1000) As String
    Dim aut As New DataSet
    ''' <summary>
    ''' Each row holds one person, in the same order as the items of ListaAuTali2. Columns 1 to 14
    ''' hold the XML fields read by costruiscielenco4.
    ''' </summary>
    Dim ana1(100, 14) As String
    Dim max1 As Integer
    Private Sub Fautali1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "ValviNex (Taccuino elettronico per le autocertificazioni) - AuTali.Net - by Dortevex Ixmetro"
        Me.MaximumSize = New System.Drawing.Size(633, 600)
        Me.MinimumSize = New System.Drawing.Size(633, 600)
        Me.Size = New System.Drawing.Size(633, 600)
        ' The position comes from shared variables that Fautali1_FormClosing updates. The form
        ' therefore reopens where it was last closed.
        Me.Location = New Point(XlocFormAutali, YlocFormAutali)

        Panel2.Dock = DockStyle.Fill
        FlowLayoutPanel1.Dock = DockStyle.Fill

        Besporta.Enabled = False

        Call costruiscielenco3()
    End Sub

    Private Sub Fautali1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        XlocFormAutali = Me.Location.X
        YlocFormAutali = Me.Location.Y
    End Sub

    Private Sub Bconfigura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bconfigura.Click
        ' The old selection and list are cleared first. Otherwise they could point to a file from
        ' the previous folder.
        Call azzeraCasellediTesto3()
        Me.ListaAuTali2.Items.Clear()
        Besporta.Enabled = False

        FolderBrowserDialog1.SelectedPath = ProgAuTali
        FolderBrowserDialog1.ShowDialog()
        ProgAuTali = FolderBrowserDialog1.SelectedPath

        Call costruiscielenco3()
    End Sub

    Private Sub Besporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Besporta.Click
        ' Answering No leaves both Fmodifica1 and the data untouched.
        If MessageBox.Show("ATTENZIONE! i dati saranno sovrascritti definitivamente, confermi???", System.IO.Path.GetFileName(Application.ExecutablePath), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub

        ' These copies happen before salvaDataXml, so that call runs with Fmodifica1 already
        ' holding the selected person's data.
        Fmodifica1.Tcognome.Text = Me.Tcognome.Text
        Fmodifica1.Tnome.Text = Me.Tnome.Text

        Fmodifica1.Tluogonascita.Text = Tluogonascita.Text
        Fmodifica1.Tprovnascita.Text = Tprovnascita.Text
        Fmodifica1.Tdatanascita.Value = Tdatanascita.Value
        Fmodifica1.Rmaschile.Checked = Rmaschile.Checked
        Fmodifica1.Rfemminile.Checked = Rfemminile.Checked
        Fmodifica1.Tcodicefiscale.Text = Tcodicefiscale.Text

        Fmodifica1.Tresidenza.Text = Tresidenza.Text
        Fmodifica1.Tprovresidenza.Text = Tprovresidenza.Text
        Fmodifica1.Tindirizzo.Text = Tindirizzo.Text
        Fmodifica1.Tcivico.Text = Tcivico.Text
        Fmodifica1.Tqualita.Text = Tqualita.Text

        Call salvaDataXml()

        ' Mid keeps up to 15 characters after the PercoArch prefix. For example, if PercoArch is
        ' "C:\A\" and FileXml is "C:\A\pratica.xml", the result is "pratica.xml".
        Favvio1.STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & Tcognome.Text & " " & Tnome.Text & " ; " & Fmodifica1.Tdichiarazione.Text

        Call AggiornaModello()
        ' This reloads from the same AuTaliXML, so ListaAuTali2 reflects the file after the save.
        Call costruiscielenco4()
        Call azzeraCasellediTesto3()
        Besporta.Enabled = False
    End Sub

    Private Sub ListaAuTali1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListaAuTali1.SelectedIndexChanged
        ' If the loop finds no selected item, it3 stays -1, which marks a deselection.
        it3 = -1
        For Each elemento As ListViewItem In ListaAuTali1.SelectedItems
            it3 = elemento.Index
            ListaAuTali1.Items(it3).EnsureVisible()
            AuTaliXML = ProgAuTali & "\Successioni\" & ListaAuTali1.Items(it3).SubItems(0).Text & "\autali3.xml"
            ' The file is loaded only if it exists.
            If System.IO.File.Exists(AuTaliXML) Then Call costruiscielenco4()
        Next

        If it3 = -1 Then                                    'se deseleziona
            Call azzeraCasellediTesto3()
            Me.ListaAuTali2.Items.Clear()
            Besporta.Enabled = False
        End If
    End Sub

    Private Sub ListaAuTali2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListaAuTali2.SelectedIndexChanged
        it4 = -1
        For Each elemento As ListViewItem In ListaAuTali2.SelectedItems
            it4 = elemento.Index
            Tcognome.Text = ana1(it4, 1)
            Tnome.Text = ana1(it4, 2)
            Tluogonascita.Text = ana1(it4, 3)
            Tprovnascita.Text = ana1(it4, 4)
            ' The stored string is converted to a date implicitly, so it must be in a format the
            ' current culture can parse.
            Tdatanascita.Value = ana1(it4, 5)
            ' Only "M" or "F" change the radio buttons. Any other value leaves them as they were.
            If ana1(it4, 6) = "M" Then
                Rmaschile.Checked = True
                Rfemminile.Checked = False
            End If
            If ana1(it4, 6) = "F" Then
                Rmaschile.Checked = False
                Rfemminile.Checked = True
            End If
            Tcodicefiscale.Text = ana1(it4, 7)

            Tresidenza.Text = ana1(it4, 8)
            Tprovresidenza.Text = ana1(it4, 9)
            Tindirizzo.Text = ana1(it4, 10)
            Tcivico.Text = ana1(it4, 11)
            Tqualita.Text = ana1(it4, 12)
            ' Export is possible only while a person is selected. Every path that clears the
            ' fields disables the button again.
            Besporta.Enabled = True
        Next

        If it4 = -1 Then                                    'se deseleziona
            Call azzeraCasellediTesto3()
            Besporta.Enabled = False
        End If
    End Sub

    Sub costruiscielenco3()
        Me.ListaAuTali1.Items.Clear()
        it3 = -1
        ' Here it3 counts the found folders, with -1 meaning none. The selection handler reuses
        ' it3 as an index.
        If System.IO.Directory.Exists(ProgAuTali & "\Successioni\") Then
            For Each foundEntry3 As String In My.Computer.FileSystem.GetDirectories(ProgAuTali & "\Successioni\")
                it3 += 1
                suc3(it3) = foundEntry3
            Next
            If it3 <> -1 Then
                For i As Integer = 0 To it3
                    Dim elemento As ListViewItem
                    ' The prefix is cut off so that only the folder name is shown. With ProgAuTali
                    ' "C:\X", the prefix "C:\X\Successioni\" has 17 characters, so
                    ' "C:\X\Successioni\Rossi" becomes "Rossi".
                    elemento = New ListViewItem(Mid(suc3(i), Len(ProgAuTali & "\Successioni\") + 1))
                    Me.ListaAuTali1.Items.Add(elemento)
                Next
            End If
        End If
    End Sub
    Sub costruiscielenco4()
        ' Reset removes the tables left by a previous file before ReadXml loads the new one.
        aut.Reset()
        aut.ReadXml(AuTaliXML)
        ' The row count comes from the first row of "riepilogo", not from the size of the
        ' "anagrafica" table. This value sets how many people are read.
        max1 = aut.Tables("riepilogo").Rows(0).Item("num_anagrafica")
        For j As Integer = 0 To max1 - 1
            ana1(j, 1) = aut.Tables("anagrafica").Rows(j).Item("cognome")
            ana1(j, 2) = aut.Tables("anagrafica").Rows(j).Item("nome")
            ana1(j, 3) = aut.Tables("anagrafica").Rows(j).Item("comunenascita")
            ana1(j, 4) = aut.Tables("anagrafica").Rows(j).Item("provincianascita")
            ana1(j, 5) = aut.Tables("anagrafica").Rows(j).Item("datanascita")
            ana1(j, 6) = aut.Tables("anagrafica").Rows(j).Item("sesso")
            ana1(j, 7) = aut.Tables("anagrafica").Rows(j).Item("codicefiscale")
            ana1(j, 8) = aut.Tables("anagrafica").Rows(j).Item("comuneresidenza")
            ana1(j, 9) = aut.Tables("anagrafica").Rows(j).Item("provinciaresidenza")
            ana1(j, 10) = aut.Tables("anagrafica").Rows(j).Item("indirizzo")
            ana1(j, 11) = aut.Tables("anagrafica").Rows(j).Item("civico")
            ana1(j, 12) = aut.Tables("anagrafica").Rows(j).Item("parentela")
            ana1(j, 13) = aut.Tables("anagrafica").Rows(j).Item("premorto")
            ana1(j, 14) = aut.Tables("anagrafica").Rows(j).Item("datadecesso")
        Next
        Me.ListaAuTali2.Items.Clear()
        ' When the count is zero, ListaAuTali2 stays empty after being cleared.
        If max1 = 0 Then Exit Sub
        For w As Integer = 0 To max1 - 1
            Dim elemento As ListViewItem
            ' Each item shows the surname and first name, with the column 7 value as a subitem. An
            ' item's index equals its row in ana1.
            elemento = New ListViewItem(ana1(w, 1) & " " & ana1(w, 2))
            elemento.SubItems.Add(ana1(w, 7))
            Me.ListaAuTali2.Items.Add(elemento)
        Next
    End Sub

    Private Sub azzeraCasellediTesto3()
        Tcognome.Text = ""
        Tnome.Text = ""

        Tluogonascita.Text = ""
        Tprovnascita.Text = ""
        ' The date picker is reset to a fixed date, and the male option is selected as the
        ' default.
        Tdatanascita.Value = "01/01/2000"
        Rmaschile.Checked = True
        Rfemminile.Checked = False
        Tcodicefiscale.Text = ""

        Tresidenza.Text = ""
        Tprovresidenza.Text = ""
        Tindirizzo.Text = ""
        Tcivico.Text = ""
        Tqualita.Text = ""
    End Sub

End Class
