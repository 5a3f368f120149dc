Imports System.IO
Module Variabili1

    ''' <summary>
    ''' BaseDirectory ends with a separator, so the file name can be appended directly.
    ''' </summary>
    Public FileIni As String = AppDomain.CurrentDomain.BaseDirectory & "AutoCertIni.txt"

    ' definisce le variabili per il file INI
    ' indirizzi della finestra di avvio
    Public VersioneIni As String        ' versione del file ini
    Public ZoomFormAvvio As String      'ridotta/ingrandita
    ''' <summary>
    ''' Filled from text lines of the settings file by implicit conversion to Integer.
    ''' </summary>
    Public XdimFormAvvio As Integer     ' misure iniziali della finestra di avvio
    Public YdimFormAvvio As Integer
    Public XlocFormAvvio As Integer     'indirizzi della finestra di avvio
    Public YlocFormAvvio As Integer
    Public XlocFormArchivio As Integer     'indirizzi della finestra di archivio
    Public YlocFormArchivio As Integer
    Public XlocFormModifica As Integer     'indirizzi della finestra di modifica
    Public YlocFormModifica As Integer
    Public XlocFormImporta As Integer     'indirizzi della finestra di importa
    Public YlocFormImporta As Integer
    Public XlocFormAutali As Integer    'indirizzi della finestra di importazione da autali
    Public YlocFormAutali As Integer
    Public ProgAuTali As String         ' variabili per la localizzazione di autali

    ' variabili per scrivere
    Public DbVersione As String     ' versione del database
    Public DbFonte As String        ' Fonte del Database 
    Public DatiSalvati As Boolean           ' variabile booleana per controllare se ci sono dati non salvati e per stampare
    Public TipoDataBase As String          ' Il valore della variabile definisce il tipo di database da utilizzare
    Public NumeroRecord As Integer          ' conta il numero di records nel database
    Public ContatoreRecord As Integer       ' conta il record che si sta elaborando
    Public PercoProg As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)   ' cartella del programma
    Public PercoArch As String = PercoProg & Path.DirectorySeparatorChar & "Archivio" & Path.DirectorySeparatorChar   ' definisce la cartella dove si mantengono i files xml
    Public FileAperto As Boolean            ' vero quando l'archivio ha aperto un file
    ''' <summary>
    ''' Filled by costruiscielenco with full paths of .xml files. Indices 0 to 999 give 1000 slots.
    ''' </summary>
    Public suc(999) As String          ' Variabile di appoggio per contenere gli elementi della collezione di Files
    Public FileXml As String            ' nome temporaneo del file xml
    ''' <summary>
    ''' Last used index in suc, or -1 when no file was found.
    ''' </summary>
    Public it As Integer                ' indice del ciclo che raccoglie i files
    ''' <summary>
    ''' A single shared DataSet. costruiscielenco and leggiDataXml both Reset it, so listing the
    ''' archive replaces whatever record was loaded.
    ''' </summary>
    Public DataXml As New DataSet       ' variabile appoggio per scrivere il file xml
    Public NomeProg As String           ' variabile usata per contenere il nome del programma che deve eseguire
    Public NomeFile As String


End Module
