''' <summary>
''' Lets the user pick a saved declaration from the archive folder and copy its fields into the
''' editing form Fmodifica1. On load, costruiscielenco2 scans PercoArch for .xml files, keeps those
''' whose database table has a matching "fonte" value, and lists code, full name and declaration
''' text. Selecting a row builds FileXml2, and leggiDataXml2 fills every control from that file. The
''' export button copies whichever group is visible into Fmodifica1, saves, refreshes the status
''' text of Favvio1 and calls AggiornaModello, then rebuilds the list and clears the controls. With
''' no row selected the export button is disabled.
''' </summary>
Public Class Fimporta1

    ''' <summary>
    ''' Index of the last filled slot in suc2, or -1 when the archive folder holds no .xml file.
    ''' </summary>
    Dim it2 As Integer
    ''' <summary>
    ''' Full paths of the archive's .xml files, indices 0 to 1000, so it has room for 1001 paths.
    ''' </summary>
    Dim suc2(1000) As String
    ''' <summary>
    ''' Path of the file chosen in the list, read by leggiDataXml2.
    ''' </summary>
    Dim FileXml2 As String

    ''' <summary>
    ''' Reset before each read, so it holds only the tables of the most recent file.
    ''' </summary>
    Dim DataXml2 As New DataSet   ' dataset dati xml
    Dim DbSelezione2 As String
    Dim DbVersione2 As String
    Dim DbFonte2 As String     'AuTaliNetAutocertifica
    ''''''''''''''font
    Dim nomeFont2 As String = "Arial" '' courier arial ...
    ''' <summary>
    ''' These start with the same defaults that azzeraCasellediTesto2 restores, and leggiDataXml2
    ''' overwrites them from the file's font table.
    ''' </summary>
    Dim altezzaFont2 As Double = 16.5
    Dim stileFont2 As FontStyle = FontStyle.Regular '' italic bold regular

#Region "--------------------------------ld  dichiarazione--------------- Load----------------------------------"
    Private Sub Fimporta1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "ValviNex (Taccuino elettronico per le autocertificazioni) - AuTali.Net - by Marco Verdi"
        ' Equal minimum and maximum sizes fix the window at 633 by 600.
        Me.MaximumSize = New System.Drawing.Size(633, 600)
        Me.MinimumSize = New System.Drawing.Size(633, 600)
        Me.Size = New System.Drawing.Size(633, 600)
        ' Reopens at the position saved by FormClosing.
        Me.Location = New System.Drawing.Point(XlocFormImporta, YlocFormImporta)

        Panel2.Dock = DockStyle.Fill
        FlowLayoutPanel1.Dock = DockStyle.Fill
        GRdichiarante.Visible = True
        GRdichiarazione.Visible = False

        ' Building the list leaves the last scanned file's name and text in the text boxes, so the
        ' clearing must come after it.
        costruiscielenco2()
        azzeraCasellediTesto2()
        ' Nothing is selected yet, so there is nothing to export.
        Besporta.Enabled = False

    End Sub
#End Region
#Region "---------------------- fine premuto chiude form-------------- chiusura ----------------------------------"
    Private Sub Fimporta1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stored so the next Load places the form at the same spot.
        XlocFormImporta = Me.Location.X
        YlocFormImporta = Me.Location.Y
    End Sub
#End Region
#Region "------------------------------ixlista archivio-------------- -- cambio selezione------------------------"
    Private Sub ListaArchivio2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaArchivio2.SelectedIndexChanged
        ' The -1 survives only when the selection is empty, as after a deselection, and triggers
        ' the clearing below. If several rows are selected, the last one read wins.
        it = -1
        For Each indice As Windows.Forms.ListViewItem In ListaArchivio2.SelectedItems
            it = indice.Index '' riga selezionata
            ListaArchivio2.Items.Item(it).EnsureVisible()

            ' SubItems(0) is the row's own text, the file code set by costruiscielenco2.
            DbSelezione2 = ListaArchivio2.Items(it).SubItems(0).Text
            ' The path is rebuilt from the list code, the file name without ".xml".
            FileXml2 = PercoArch & DbSelezione2 & ".xml"
            leggiDataXml2()
            Me.Besporta.Enabled = True

        Next
        If it = -1 Then
            azzeraCasellediTesto2()

            Me.Besporta.Enabled = False

        End If
    End Sub
#End Region
#Region "-------------------------- sono qui dichiarante dati ---------------------------------------------------"
    Private Sub Bdichiarante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bdichiarante.Click
        GRdichiarante.Visible = True
        GRdichiarazione.Visible = False

    End Sub
#End Region
#Region "-------------------------- sono qui dichiarazione ------------------------------------------------------"
    Private Sub Bdichiarazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bdichiarazione.Click

        GRdichiarante.Visible = False
        GRdichiarazione.Visible = True

    End Sub
#End Region
#Region "----------------------------------------click esporta--------------------------------------------------"
    Private Sub Besporta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Besporta.Click
        ' The visible group decides what is exported: the declarant's personal data here, the
        ' declaration text and date in the second block. This branch does not change visibility,
        ' so only one block runs per click.
        If GRdichiarante.Visible = True Then
            Dim X As DialogResult
            X = MessageBox.Show("ATTENZIONE! i dati saranno sovrascritti definitivamente, confermi???", _
               System.IO.Path.GetFileName(Application.ExecutablePath), _
               MessageBoxButtons.YesNo, _
               MessageBoxIcon.Warning)

            ' Answering No leaves Fmodifica1 untouched and skips the save.
            If X = DialogResult.No Then Exit Sub


            'dati salva
            Fmodifica1.Tcognome.Text = Tcognome.Text
            Fmodifica1.Tnome.Text = Tnome.Text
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

            salvaDataXml()

            ' Uses FileXml rather than FileXml2. Mid takes up to 15 characters right after the
            ' archive path; with a 20-character PercoArch it takes characters 21 to 35.
            Favvio1.STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & _
                Tcognome.Text & " " & _
                Tnome.Text & " ; " & _
            Tdichiarazione.Text

            AggiornaModello()

            ' After the save the list is rebuilt and the controls it used as scratch are cleared.
            ' Export is disabled because no row is selected any more.
            costruiscielenco2()
            azzeraCasellediTesto2()
            Me.Besporta.Enabled = False
        End If

        If GRdichiarazione.Visible = True Then
            Dim X As DialogResult
            X = MessageBox.Show("ATTENZIONE! i dati saranno sovrascritti definitivamente, confermi???", _
               System.IO.Path.GetFileName(Application.ExecutablePath), _
               MessageBoxButtons.YesNo, _
                MessageBoxIcon.Warning)

            If X = DialogResult.No Then Exit Sub


            'dati salva
            Fmodifica1.Tdichiarazione.Text = Tdichiarazione.Text
            ' The date is copied only when its check box is ticked. leggiDataXml2 unticks it, so
            ' Fmodifica1 keeps its date unless the user ticks the box.
            If Tdatadichiarazione.Checked = True Then
                Fmodifica1.Tdatadichiarazione.Text = Tdatadichiarazione.Value

            End If

            salvaDataXml()

            Favvio1.STselezione.Text = Mid(FileXml, Len(PercoArch) + 1, 15) & " ; " & _
                Tcognome.Text & " " & _
                Tnome.Text & " ; " & _
                 Tdichiarazione.Text

            AggiornaModello()

            costruiscielenco2()
            azzeraCasellediTesto2()
            Me.Besporta.Enabled = False

        End If

    End Sub
#End Region
#Region "-------------------------- costruisci elenco --------- ----- costruiscielenco----------------------------"
    Public Sub costruiscielenco2()
        '' costruisco il nuovo elenco
        ListaArchivio2.Items.Clear()
        ' visualizzo le entrate dell'archivio in una listview

        ' le ricerco nella directory dell'archivio poi le inserisco in una array se sono .xml
        it2 = -1
        ' EndsWith is case-sensitive, so a file ending in ".XML" is not listed.
        For Each sfile As String In My.Computer.FileSystem.GetFiles(PercoArch)
            If sfile.EndsWith(".xml") Then
                it2 += 1
                suc2(it2) = sfile

            End If
        Next
        ' With no .xml file the list stays empty.
        If it2 = -1 Then Exit Sub

        For ind2 As Integer = 0 To it2 Step 1

            ' Reset drops the previous file's tables, so a file without a database table is not
            ' judged by leftover data.
            DataXml2.Reset()
            DataXml2.ReadXml(suc2(ind2))

            ' Files lacking the database table or its fonte column are skipped without error.
            ' Files that pass need at least one row in database, dichiarante and dichiarazione.
            If DataXml2.Tables.Contains("database") AndAlso DataXml2.Tables("database").Columns.Contains("fonte") Then
                DbFonte2 = DataXml2.Tables("database").Rows(0)("fonte")

                If DbFonte2 = "AuTaliNetAutocertifica" Then

                    ' The text boxes serve as scratch space for building the row.
                    Tcognome.Text = DataXml2.Tables("dichiarante").Rows(0)("cognome")
                    Tnome.Text = DataXml2.Tables("dichiarante").Rows(0)("nome")
                    Tdichiarazione.Text = DataXml2.Tables("dichiarazione").Rows(0)("testo1")

                    Dim LViete2 As Windows.Forms.ListViewItem

                    ' The code is the file name without ".xml", whatever its length.
                    LViete2 = New Windows.Forms.ListViewItem(System.IO.Path.GetFileNameWithoutExtension(suc2(ind2)))
                    LViete2.SubItems.Add(Tcognome.Text & " " & Tnome.Text)
                    LViete2.SubItems.Add(Tdichiarazione.Text)

                    ListaArchivio2.Items.Add(LViete2)

                End If
            End If

        Next
    End Sub
#End Region
#Region "--------------------------------leggidataxml-----------------------------------------------------------"
    ''' <summary>
    ''' Every table and column read here must exist with at least one row. A missing table, column
    ''' or row raises an exception rather than leaving a control empty.
    ''' </summary>
    Private Sub leggiDataXml2()
        DataXml2.Reset()
        DataXml2.ReadXml(FileXml2)
        ' assegno i dati dal dataset alle varibili temporanee del form
        DbVersione2 = DataXml2.Tables("database").Rows(0)("versione")
        DbFonte2 = DataXml2.Tables("database").Rows(0)("fonte")

        Tcognome.Text = DataXml2.Tables("dichiarante").Rows(0)("cognome")
        Tnome.Text = DataXml2.Tables("dichiarante").Rows(0)("nome")
        Tluogonascita.Text = DataXml2.Tables("dichiarante").Rows(0)("luogonascita")
        Tprovnascita.Text = DataXml2.Tables("dichiarante").Rows(0)("provnascita")
        Tdatanascita.Value = DataXml2.Tables("dichiarante").Rows(0)("datanascita")
        ' Any value other than "M" selects the female option.
        If DataXml2.Tables("dichiarante").Rows(0)("sesso") = "M" Then

            Rmaschile.Checked = True
            Rfemminile.Checked = False
        Else
            Rmaschile.Checked = False
            Rfemminile.Checked = True
        End If
        Tcodicefiscale.Text = DataXml2.Tables("dichiarante").Rows(0)("codicefiscale")
        Tresidenza.Text = DataXml2.Tables("dichiarante").Rows(0)("residenza")
        Tprovresidenza.Text = DataXml2.Tables("dichiarante").Rows(0)("provresidenza")
        Tindirizzo.Text = DataXml2.Tables("dichiarante").Rows(0)("indirizzo")
        Tcivico.Text = DataXml2.Tables("dichiarante").Rows(0)("civico")
        Tqualita.Text = DataXml2.Tables("dichiarante").Rows(0)("qualifica")
        '' corpo vero e proprio dichiarazione
        Tdichiarazione.Text = DataXml2.Tables("dichiarazione").Rows(0)("testo1")
        Tdatadichiarazione.Value = DataXml2.Tables("dichiarazione").Rows(0)("data")
        ' Unticked so that exporting the declaration group keeps Fmodifica1's date by default.
        Tdatadichiarazione.Checked = False

        nomeFont2 = DataXml2.Tables("font").Rows(0)("nome")
        altezzaFont2 = DataXml2.Tables("font").Rows(0)("altezza")
        ' The stored number is cast to FontStyle, whose flags combine: 3 means Bold plus Italic.
        stileFont2 = CInt(DataXml2.Tables("font").Rows(0)("stile"))


    End Sub
#End Region
#Region "--------------------------------deseleziona------------------------------------------------------------"
    ''' <summary>
    ''' Restores the look of "no row selected": empty texts, male checked, birth date 1 January
    ''' 2000, declaration date today and unticked, default font.
    ''' </summary>
    Private Sub azzeraCasellediTesto2()
        ' accerto cb miei dati principali
        DbSelezione2 = ""
        DbVersione2 = ""
        DbFonte2 = ""

        Tcognome.Text = ""
        Tnome.Text = ""

        Tluogonascita.Text = ""
        Tprovnascita.Text = ""
        ' The string is converted to a Date by the current culture. Day and month are equal here,
        ' so their order does not matter.
        Tdatanascita.Value = "01/01/2000"

        Rmaschile.Checked = True
        Rfemminile.Checked = False

        Tcodicefiscale.Text = ""
        Tresidenza.Text = ""
        Tprovresidenza.Text = ""
        Tindirizzo.Text = ""
        Tcivico.Text = ""
        Tqualita.Text = ""

        '' dati specifici di stampa
        Tdichiarazione.Text = ""

        Tdatadichiarazione.Value = Today
        Tdatadichiarazione.Checked = False

        nomeFont2 = "Arial"
        altezzaFont2 = 16.5
        stileFont2 = FontStyle.Regular

    End Sub

#End Region
End Class
