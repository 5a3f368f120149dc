Option Explicit On


Imports System.IO
''' <summary>
''' Keeps the settings text file, the per-declarant XML files in PercoArch, and the filled RTF print
''' file. All state is shared through module variables and the forms Fmodifica1, Farchivio1 and
''' Favvio1.
''' </summary>
Module FileDati1

#Region "file ini"

    '     ------- genera file ini-------------------------------
    '
    Public Sub creaFileIni()
        '#####################################################################
        '########## apre un file di testo per scriverci le opzioni iniziali ##
        '#####################################################################
        '
        FileOpen(1, FileIni, OpenMode.Output)
        ' Label and value lines alternate. leggiFileIni skips each label by position, so this
        ' order must match it exactly.
        PrintLine(1, "Versione ConfigIni")                  ' codifica per segnalare successive variazioni
        PrintLine(1, "1000")
        PrintLine(1, "Finestra di avvio/ridotta/ingrandita")       'Stato iniziale della finestra di avvio
        PrintLine(1, "ridotta")
        PrintLine(1, "Dimensione Finestra di avvio")       ' Dimensione iniziale della finestra di avvio
        PrintLine(1, 0)
        PrintLine(1, 0)
        PrintLine(1, "Posizione Finestra di avvio")        ' Posizione iniziale su schermo della finestra di avvio
        PrintLine(1, 0)
        PrintLine(1, 0)
        PrintLine(1, "Posizione Finestra di archivio")        ' Posizione iniziale su schermo della finestra di archivio
        PrintLine(1, 0)
        PrintLine(1, 0)
        PrintLine(1, "Posizione Finestra modifiche")        ' Posizione iniziale su schermo della finestra modifiche
        PrintLine(1, 0)
        PrintLine(1, 0)
        PrintLine(1, "Posizione Finestra importa archivio")        ' Posizione iniziale su schermo della finestra importa archivio
        PrintLine(1, 0)
        PrintLine(1, 0)
        PrintLine(1, "Posizione Finestra importa autali")        ' Posizione iniziale su schermo della finestra importa autali
        PrintLine(1, 0)
        PrintLine(1, 0)

        ' Default install path, written only when the settings file is first created.
        PrintLine(1, "Percorso di installazione autali")    'Dati salvataggio di autali
        PrintLine(1, "c:\ProgSuccessioni\AuTali")     ' File di Salvataggio Impostate
        '
        '
        '################# chiude il file
        '
        FileClose(1)
        '
    End Sub

    ''' <summary>
    ''' Reads strictly by position: each label line is discarded into nome and the next line is
    ''' taken as the value. Any line added, removed or reordered in creaFileIni or salvaFileIni must
    ''' be matched here. A short file raises an end-of-file error. A non-numeric line in an Integer
    ''' slot raises a conversion error.
    ''' </summary>
    Public Sub leggiFileIni()

        '########################################################################
        '########## apre un file di testo per leggerci le opzioni iniziali ######
        '########################################################################
        '
        Dim nome As String = ""
        ' definisce "nome" come carattere

        '################# apre il file solo per lettura
        '
        FileOpen(1, FileIni, OpenMode.Input)
        '
        '########## l'istruzione  shared sub FileOpen(Integer, String, Microsoft.visualBasic.OpenMode)
        '########## apre il file con riferimento 1 per lettura
        '##########   "FileIni"

        '################## l'istruzione
        '##########      shared sub LineInput(Integer)
        '########## legge una linea per volta del file con riferimento 1
        '##########+immagazinando i dati nelle variabili
        '
        nome = LineInput(1) ' legge la linea 1
        VersioneIni = LineInput(1)
        '
        nome = LineInput(1) ' legge la linea 3
        ZoomFormAvvio = LineInput(1)
        '
        nome = LineInput(1) ' legge la linea 5
        XdimFormAvvio = LineInput(1)
        '
        YdimFormAvvio = LineInput(1)
        '
        nome = LineInput(1) ' legge la linea 8
        XlocFormAvvio = LineInput(1)
        '
        YlocFormAvvio = LineInput(1)
        '
        nome = LineInput(1) ' legge la linea 11
        XlocFormArchivio = LineInput(1)
        '
        YlocFormArchivio = LineInput(1)
        '
        nome = LineInput(1) ' legge la linea 14
        XlocFormModifica = LineInput(1)
        '
        YlocFormModifica = LineInput(1)
        '
        nome = LineInput(1) ' legge la linea 17
        XlocFormImporta = LineInput(1)
        '
        YlocFormImporta = LineInput(1)
        '
        nome = LineInput(1) ' legge la linea 20
        XlocFormAutali = LineInput(1)
        '
        YlocFormAutali = LineInput(1)
        '
        nome = LineInput(1) ' legge la linea 23
        ProgAuTali = LineInput(1)
        '
        '########### chiude il file aperto

        '########## l'istruzione Shared Sub FileClose(ParamArray[Integer])
        ' chiude tutti i files aperti se non si specifica niente altro
        ' oppure
        ' chiude il file con riferimento 1

        '###########
        FileClose(1)
        '
    End Sub

    ''' <summary>
    ''' Rewrites the whole file with the current values in the same positional layout that
    ''' leggiFileIni expects. Label text is never checked on reading, only line position.
    ''' </summary>
    Public Sub salvaFileIni()
        '
        '########################################################################
        '########## apre un file di testo per scriverci le opzioni attuali ######
        '########################################################################
        '
        '################# apre il file solo per scrittura
        '
        FileOpen(1, FileIni, OpenMode.Output)
        '
        '########## l'istruzione  shared sub FileOpen(Integer, String, Microsoft.visualBasic.OpenMode)
        '########## apre il file con riferimento 1 per scrittura
        '##########   "FileIni"

        '################## l'istruzione
        '##########      shared sub PrintLine(Integer, Object)
        '########## scrive una linea per volta nel file con riferimento 1

        PrintLine(1, "Versione ConfigIni")                  ' codifica per segnalare successive variazioni
        PrintLine(1, "1000")
        PrintLine(1, "Finestra di avvio/ridotta/ingrandita")       'Stato iniziale della finestra di avvio
        PrintLine(1, ZoomFormAvvio)
        PrintLine(1, "Dimensione Finestra di avvio")       ' Dimensione iniziale della finestra di avvio
        PrintLine(1, XdimFormAvvio)
        PrintLine(1, YdimFormAvvio)
        PrintLine(1, "Posizione Finestra di avvio")        ' Posizione iniziale su schermo della finestra di avvio
        PrintLine(1, XlocFormAvvio)
        PrintLine(1, YlocFormAvvio)
        PrintLine(1, "Posizione Finestra di archivio")        ' Posizione iniziale su schermo della finestra di archivio
        PrintLine(1, XlocFormArchivio)
        PrintLine(1, YlocFormArchivio)
        PrintLine(1, "Posizione Finestra modifiche")        ' Posizione iniziale su schermo della finestra modifiche
        PrintLine(1, XlocFormModifica)
        PrintLine(1, YlocFormModifica)
        PrintLine(1, "Posizione Finestra importa")        ' Posizione iniziale su schermo della finestra importa
        PrintLine(1, XlocFormImporta)
        PrintLine(1, YlocFormImporta)
        PrintLine(1, "Posizione Finestra importa autali")        ' Posizione iniziale su schermo della finestra importa autali
        PrintLine(1, XlocFormAutali)
        PrintLine(1, YlocFormAutali)

        PrintLine(1, "Percorso di installazione autali")    'Dati salvataggio di autali
        PrintLine(1, ProgAuTali)     ' File di Salvataggio Impostate
        '
        '################# chiude il file
        '
        FileClose(1)
        '
    End Sub

#End Region

#Region "gestione file XML"
    '
    '#############################
    '######## assegna il codice al file xml
    '######## definisce la variabile FileXml
    '#############################
    Public Sub AssegnaCodiceFileXML()
        '
        Dim ora As DateTime = DateTime.Now

        ' Builds a fixed-width 15-digit code after the folder: two-digit year, then month, day,
        ' hour, minute and second padded to two digits, then milliseconds padded to three. For
        ' example, month 3 becomes 03 and millisecond 45 becomes 045. This assumes PercoArch ends
        ' with a path separator. Two calls within the same millisecond give the same name.
        FileXml = PercoArch & Mid(ora.Year.ToString(), 3)
        '
        '##################
        If Len(ora.Month.ToString) = 2 Then
            FileXml = FileXml & ora.Month
        End If
        If Len(ora.Month.ToString) = 1 Then
            FileXml = FileXml & "0" & ora.Month
        End If
        '##################
        If Len(ora.Day.ToString) = 2 Then ' append to the FileXml a day
            FileXml = FileXml & ora.Day
        End If
        If Len(ora.Day.ToString) = 1 Then ' append to the FileXml a day
            FileXml = FileXml & "0" & ora.Day
        End If
        '##################
        If Len(ora.Hour.ToString) = 2 Then ' append to the FileXml a hour
            FileXml = FileXml & ora.Hour
        End If
        If Len(ora.Hour.ToString) = 1 Then ' append to the FileXml a hour
            FileXml = FileXml & "0" & ora.Hour
        End If
        '##################
        If Len(ora.Minute.ToString) = 2 Then ' append to the FileXml a minute
            FileXml = FileXml & ora.Minute
        End If
        If Len(ora.Minute.ToString) = 1 Then ' append to the FileXml a minute
            FileXml = FileXml & "0" & ora.Minute
        End If
        '##################
        If Len(ora.Second.ToString) = 2 Then ' append to the FileXml seconds
            FileXml = FileXml & ora.Second
        End If
        If Len(ora.Second.ToString) = 1 Then ' append to the FileXml seconds
            FileXml = FileXml & "0" & ora.Second
        End If
        '##################
        If Len(ora.Millisecond.ToString) = 3 Then ' append to the FileXml milliseconds
            FileXml = FileXml & ora.Millisecond
        End If
        If Len(ora.Millisecond.ToString) = 2 Then ' append to the FileXml milliseconds
            FileXml = FileXml & "0" & ora.Millisecond
        End If
        If Len(ora.Millisecond.ToString) = 1 Then ' append to the FileXml milliseconds
            FileXml = FileXml & "00" & ora.Millisecond
        End If
        '
        '
    End Sub
    '
    '############################
    '########## FilesDir chiama un elemento della collezione di files
    '########## e lo mette in un array di stringhe
    '########## vengono tenuti solo i files xml
    '########## che poi sono letti con il successivo ciclo "for"
    '############################
    Public Sub costruiscielenco()
        '
        Farchivio1.ListaArchivio1.Items.Clear()
        Dim FilesDir As String
        ' -1 means no file was collected. suc has 1000 slots, so a 1001st .xml file raises an
        ' index error.
        it = -1
        For Each FilesDir In My.Computer.FileSystem.GetFiles(PercoArch)

            ' The comparison is case-sensitive, so files ending in .XML are skipped.
            If (FilesDir.EndsWith(".xml")) Then
                it = it + 1
                suc(it) = FilesDir
            End If
        Next

        If it = -1 Then Exit Sub

        For I As Integer = 0 To it

            ' Reset drops the tables of the previous file, so each file's structure is inferred
            ' from scratch.
            DataXml.Reset()
            DataXml.ReadXml(suc(I))

            ' Only files with a database table, a fonte column and the fonte value below are
            ' listed. Other XML files are ignored. A database table with no rows raises an error
            ' at Rows(0).
            If DataXml.Tables.Contains("database") Then
                If DataXml.Tables("database").Columns.Contains("fonte") Then
                    DbFonte = DataXml.Tables("database").Rows(0).Item("fonte")

                    If DbFonte = "AuTaliNetAutocertifica" Then
                        ' The edit form's text boxes are used as scratch space. After the loop
                        ' they hold the values of the last listed file, not of FileXml.
                        Fmodifica1.Tcognome.Text = DataXml.Tables("dichiarante").Rows(0).Item("cognome")
                        Fmodifica1.Tnome.Text = DataXml.Tables("dichiarante").Rows(0).Item("nome")
                        Fmodifica1.Tdichiarazione.Text = DataXml.Tables("dichiarazione").Rows(0).Item("testo1")

                        Dim lvt As ListViewItem
                        ' The code is the file name without ".xml": for the program's own files,
                        ' the timestamp code built by AssegnaCodiceFileXML.
                        lvt = New ListViewItem(Path.GetFileNameWithoutExtension(suc(I)))
                        lvt.SubItems.Add(Fmodifica1.Tcognome.Text & " " & Fmodifica1.Tnome.Text)
                        lvt.SubItems.Add(Fmodifica1.Tdichiarazione.Text)
                        Farchivio1.ListaArchivio1.Items.Add(lvt)
                    End If
                End If
            End If
        Next I
    End Sub
    '
    '
    '#########################
    '########## crea un nuovo database con i valori iniziali
    '########## lo legge e lo salva
    '##########################
    Public Sub CreaNuovoFile()
        ' Writes the empty template by hand. leggiDataXml can only run after this, because the
        ' DataSet gets its tables and columns by inference from this file.
        FileOpen(1, FileXml, OpenMode.Output)
        PrintLine(1, "<?xml version=""1.0"" standalone=""yes""?>")
        PrintLine(1, "<Autocertifica>")
        PrintLine(1, "  <database>")
        PrintLine(1, "    <versione>1000</versione>")
        PrintLine(1, "    <tipo>1</tipo>")
        PrintLine(1, "    <fonte>AuTaliNetAutocertifica</fonte>")
        PrintLine(1, "  </database>")
        PrintLine(1, "  <dichiarante>")
        PrintLine(1, "    <cognome></cognome>")
        PrintLine(1, "    <nome></nome>")
        PrintLine(1, "    <luogonascita></luogonascita>")
        PrintLine(1, "    <provnascita></provnascita>")
        PrintLine(1, "    <datanascita>01/01/2000</datanascita>")
        PrintLine(1, "    <sesso>M</sesso>")
        PrintLine(1, "    <codicefiscale></codicefiscale>")
        PrintLine(1, "    <residenza></residenza>")
        PrintLine(1, "    <provresidenza></provresidenza>")
        PrintLine(1, "    <indirizzo></indirizzo>")
        PrintLine(1, "    <civico></civico>")
        PrintLine(1, "    <qualifica></qualifica>")
        PrintLine(1, "  </dichiarante>")
        PrintLine(1, "  <dichiarazione>")
        PrintLine(1, "    <testo1></testo1>")
        ' Today is written in the current culture's short date format, and leggiDataXml converts
        ' it back into a DateTimePicker. Reading and writing therefore rely on the same culture
        ' settings.
        PrintLine(1, "    <data>" & Today & "</data>")
        PrintLine(1, "  </dichiarazione>")
        PrintLine(1, "  <font>")
        PrintLine(1, "    <nome>Arial</nome>")
        PrintLine(1, "    <altezza>16,5</altezza>")
        PrintLine(1, "    <stile>1</stile>")
        PrintLine(1, "  </font>")
        PrintLine(1, "</Autocertifica>")
        FileClose(1)
        ' legge il data set
        leggiDataXml()
        'registra la versione
        DbVersione = "1000"
        ' Saves the values just loaded into the form, so the file is rewritten by WriteXml in the
        ' DataSet's own layout.
        Call salvaDataXml()

    End Sub
    '
    Public Sub leggiDataXml()
        '###########################################
        '##### legge le voci contenute in un dataset letto da un file xml
        '#########################################
        '
        DataXml.Reset()
        ' legge il file database
        DataXml.ReadXml(FileXml)
        '
        'versione e fonte del file
        DbVersione = DataXml.Tables("database").Rows(0).Item("versione")
        DbFonte = DataXml.Tables("database").Rows(0).Item("fonte")
        '
        '
        ' carica la forma modifica
        Fmodifica1.Tcognome.Text = DataXml.Tables("dichiarante").Rows(0).Item("cognome")
        Fmodifica1.Tnome.Text = DataXml.Tables("dichiarante").Rows(0).Item("nome")
        Fmodifica1.Tluogonascita.Text = DataXml.Tables("dichiarante").Rows(0).Item("luogonascita")
        Fmodifica1.Tprovnascita.Text = DataXml.Tables("dichiarante").Rows(0).Item("provnascita")
        Fmodifica1.Tdatanascita.Value = DataXml.Tables("dichiarante").Rows(0).Item("datanascita")
        ' Any value other than "M", including an empty one, selects the female option.
        If DataXml.Tables("dichiarante").Rows(0).Item("sesso") = "M" Then
            Fmodifica1.Rmaschile.Checked = True
            Fmodifica1.Rfemminile.Checked = False
        Else
            Fmodifica1.Rmaschile.Checked = False
            Fmodifica1.Rfemminile.Checked = True
        End If
        Fmodifica1.Tcodicefiscale.Text = DataXml.Tables("dichiarante").Rows(0).Item("codicefiscale")
        Fmodifica1.Tresidenza.Text = DataXml.Tables("dichiarante").Rows(0).Item("residenza")
        Fmodifica1.Tprovresidenza.Text = DataXml.Tables("dichiarante").Rows(0).Item("provresidenza")
        Fmodifica1.Tindirizzo.Text = DataXml.Tables("dichiarante").Rows(0).Item("indirizzo")
        Fmodifica1.Tcivico.Text = DataXml.Tables("dichiarante").Rows(0).Item("civico")
        Fmodifica1.Tqualita.Text = DataXml.Tables("dichiarante").Rows(0).Item("qualifica")
        Fmodifica1.Tdichiarazione.Text = DataXml.Tables("dichiarazione").Rows(0).Item("testo1")
        Fmodifica1.Tdatadichiarazione.Value = DataXml.Tables("dichiarazione").Rows(0).Item("data")
        ' carica il font
        nomeFont1 = DataXml.Tables("font").Rows(0).Item("nome")
        altezzaFont1 = DataXml.Tables("font").Rows(0).Item("altezza")
        stileFont1 = DataXml.Tables("font").Rows(0).Item("stile")
    End Sub
    '
    Public Sub salvaDataXml()
        '###########################################
        '##### salva le voci modificate nel data set ###
        '#########################################'

        DataXml.Tables("database").Rows(0).Item("versione") = DbVersione
        DataXml.Tables("database").Rows(0).Item("fonte") = DbFonte
        '
        DataXml.Tables("dichiarante").Rows(0).Item("cognome") = Fmodifica1.Tcognome.Text
        DataXml.Tables("dichiarante").Rows(0).Item("nome") = Fmodifica1.Tnome.Text
        DataXml.Tables("dichiarante").Rows(0).Item("luogonascita") = Fmodifica1.Tluogonascita.Text
        DataXml.Tables("dichiarante").Rows(0).Item("provnascita") = Fmodifica1.Tprovnascita.Text
        DataXml.Tables("dichiarante").Rows(0).Item("datanascita") = Fmodifica1.Tdatanascita.Value
        ' If neither option is checked, sesso keeps its previous value.
        If Fmodifica1.Rmaschile.Checked Then DataXml.Tables("dichiarante").Rows(0).Item("sesso") = "M"
        If Fmodifica1.Rfemminile.Checked Then DataXml.Tables("dichiarante").Rows(0).Item("sesso") = "F"
        DataXml.Tables("dichiarante").Rows(0).Item("codicefiscale") = Fmodifica1.Tcodicefiscale.Text
        DataXml.Tables("dichiarante").Rows(0).Item("residenza") = Fmodifica1.Tresidenza.Text
        DataXml.Tables("dichiarante").Rows(0).Item("provresidenza") = Fmodifica1.Tprovresidenza.Text
        DataXml.Tables("dichiarante").Rows(0).Item("indirizzo") = Fmodifica1.Tindirizzo.Text
        DataXml.Tables("dichiarante").Rows(0).Item("civico") = Fmodifica1.Tcivico.Text
        DataXml.Tables("dichiarante").Rows(0).Item("qualifica") = Fmodifica1.Tqualita.Text
        '
        DataXml.Tables("dichiarazione").Rows(0).Item("testo1") = Fmodifica1.Tdichiarazione.Text
        DataXml.Tables("dichiarazione").Rows(0).Item("data") = Fmodifica1.Tdatadichiarazione.Value
        '
        ' salva il font
        DataXml.Tables("font").Rows(0).Item("nome") = nomeFont1
        DataXml.Tables("font").Rows(0).Item("altezza") = altezzaFont1
        DataXml.Tables("font").Rows(0).Item("stile") = stileFont1.GetHashCode
        '
        DataXml.WriteXml(FileXml)
    End Sub
    '
    ' procedura da riutilizzare per il blocco con l'uscita dai dati senza salvataggio 
    '
    Public Sub verificaDatiSalvati()
        '
        DatiSalvati = True
        If DataXml.Tables("dichiarante").Rows(0).Item("cognome") <> Fmodifica1.Tcognome.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("nome") <> Fmodifica1.Tnome.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("luogonascita") <> Fmodifica1.Tluogonascita.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("provnascita") <> Fmodifica1.Tprovnascita.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("datanascita") <> Fmodifica1.Tdatanascita.Value Then DatiSalvati = False
        ' If neither option is checked, the sex field never marks the data as unsaved.
        If (Fmodifica1.Rmaschile.Checked And DataXml.Tables("dichiarante").Rows(0).Item("sesso") <> "M") Then DatiSalvati = False
        If (Fmodifica1.Rfemminile.Checked And DataXml.Tables("dichiarante").Rows(0).Item("sesso") <> "F") Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("codicefiscale") <> Fmodifica1.Tcodicefiscale.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("residenza") <> Fmodifica1.Tresidenza.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("provresidenza") <> Fmodifica1.Tprovresidenza.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("indirizzo") <> Fmodifica1.Tindirizzo.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("civico") <> Fmodifica1.Tcivico.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarante").Rows(0).Item("qualifica") <> Fmodifica1.Tqualita.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarazione").Rows(0).Item("testo1") <> Fmodifica1.Tdichiarazione.Text Then DatiSalvati = False
        If DataXml.Tables("dichiarazione").Rows(0).Item("data") <> Fmodifica1.Tdatadichiarazione.Value Then DatiSalvati = False
        '
    End Sub
#End Region

#Region "generazione stampa"
    '
    '######## generazione file stampa
    Public Sub GeneraFileRTF()
        '
        Dim progXml As String
        ' Only indices 1 to 13 are used, one per template marker *1* to *13*.
        Dim paramXml(100) As String
        Dim FileStampa As String
        '
        ' prepara i parametri
        '

        If Fmodifica1.Rmaschile.Checked Then
            ' Slots 1, 2, 4 and 13 hold the article and gendered endings for the template. Slot 13
            ' is the upper-case article. If neither option is checked, these slots stay unset.
            paramXml(1) = "Il"
            paramXml(2) = "o"
            paramXml(4) = "o"
            paramXml(13) = "IL"
        End If
        If Fmodifica1.Rfemminile.Checked Then
            paramXml(1) = "La"
            paramXml(2) = "a"
            paramXml(4) = "a"
            paramXml(13) = "LA"
        End If
        paramXml(3) = Fmodifica1.Tcognome.Text & " " & Fmodifica1.Tnome.Text
        paramXml(5) = Fmodifica1.Tluogonascita.Text & " (" & Fmodifica1.Tprovnascita.Text & ")"
        paramXml(6) = Fmodifica1.Tdatanascita.Value
        paramXml(7) = Fmodifica1.Tresidenza.Text & " (" & Fmodifica1.Tprovresidenza.Text & ")"
        paramXml(8) = Fmodifica1.Tindirizzo.Text & ", " & Fmodifica1.Tcivico.Text
        paramXml(9) = Fmodifica1.Tcodicefiscale.Text
        paramXml(10) = Fmodifica1.Tqualita.Text
        paramXml(11) = Fmodifica1.Tdichiarazione.Text
        paramXml(12) = Fmodifica1.Tdatadichiarazione.Value

        For i As Integer = 1 To 13
            ' cerca di sostituire i caratteri in codice Only ASCII
            ' Backslashes and braces are escaped first, before the control words below add their own.
            paramXml(i) = Replace(paramXml(i), "\", "\\")
            paramXml(i) = Replace(paramXml(i), "{", "\{")
            paramXml(i) = Replace(paramXml(i), "}", "\}")
            paramXml(i) = Replace(paramXml(i), "à", "\'e0")
            paramXml(i) = Replace(paramXml(i), "è", "\'e8")
            paramXml(i) = Replace(paramXml(i), "é", "\'e9")
            paramXml(i) = Replace(paramXml(i), "ì", "\'ec")
            paramXml(i) = Replace(paramXml(i), "ò", "\'f2")
            paramXml(i) = Replace(paramXml(i), "ù", "\'f9")
            ' Only CRLF pairs become RTF paragraph breaks. A lone line feed is left as is.
            paramXml(i) = Replace(paramXml(i), vbCrLf, "\par ")
        Next
        
        '
        ' legge in una variabile il file rtf
        '
        progXml = My.Resources.autocert1
        '
        ' elabora la variabile
        '
        progXml = Replace(progXml, "*1*", paramXml(1))
        ' Markers are closed by an asterisk on both sides, so *1* does not match inside *10*. A
        ' value already inserted that contains a later marker, such as *5*, is replaced again.
        progXml = Replace(progXml, "*2*", paramXml(2))
        progXml = Replace(progXml, "*3*", paramXml(3))
        progXml = Replace(progXml, "*4*", paramXml(4))
        progXml = Replace(progXml, "*5*", paramXml(5))
        progXml = Replace(progXml, "*6*", paramXml(6))
        progXml = Replace(progXml, "*7*", paramXml(7))
        progXml = Replace(progXml, "*8*", paramXml(8))
        progXml = Replace(progXml, "*9*", paramXml(9))
        progXml = Replace(progXml, "*10*", paramXml(10))
        progXml = Replace(progXml, "*11*", paramXml(11))
        progXml = Replace(progXml, "*12*", paramXml(12))
        progXml = Replace(progXml, "*13*", paramXml(13))
        ' Removes the spacing-after control word from the template. The trailing backslash is kept
        ' so the next control word stays intact.
        progXml = Replace(progXml, "\sa200\", "\")
        '
        '
        Favvio1.SaveFileDialog1.Filter = "rtf files (*.rtf)|*.rtf"
        Favvio1.SaveFileDialog1.FilterIndex = 2
        Favvio1.SaveFileDialog1.RestoreDirectory = True
        '
        If Favvio1.SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FileStampa = Favvio1.SaveFileDialog1.FileName
            ' PrintLine appends a line break after the RTF text. The saved file is then opened
            ' with the program associated with .rtf.
            FileOpen(1, FileStampa, OpenMode.Output)
            PrintLine(1, progXml)    ' Write string to file.
            FileClose(1)
            '
            ApriConIlDesktop(FileStampa)
        End If
        '
    End Sub

    ' Hands a file or a web address to the desktop. Mono's shell execute does not reach the
    ' desktop's opener, so on Linux xdg-open is called by name.
    Public Sub ApriConIlDesktop(ByVal percorso As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", Chr(34) & percorso & Chr(34))
        Else
            System.Diagnostics.Process.Start(percorso)
        End If
    End Sub
#End Region


End Module
