Imports System.Threading

' Test helpers: a fresh program folder for each test, the program's windows on one UI thread,
' and the answers a user gives to the modal windows that a job opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ambiente

    Public ReadOnly LogApertura As String = If(Environment.GetEnvironmentVariable("XDG_OPEN_LOG"), "/tmp/xdg-open.log")

    ''' <summary>Points the program at an empty folder of its own, as on a first start.</summary>
    Public Function NuovaCartella() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "valvinex-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        PercoProg = dir
        PercoArch = dir & Path.DirectorySeparatorChar & "Archivio" & Path.DirectorySeparatorChar
        FileIni = dir & Path.DirectorySeparatorChar & "AutoCertIni.txt"
        XdimFormAvvio = 0 : YdimFormAvvio = 0
        Return dir
    End Function

    ''' <summary>Runs a test on its own STA thread, where the program's default forms live.</summary>
    Public Sub SuUI(ByVal corpo As Action)
        Dim errore As Exception = Nothing
        Dim t As New Thread(Sub()
                                ErroreUI = Nothing
                                Try
                                    corpo()
                                Catch ex As Exception
                                    errore = ex
                                Finally
                                    If ErroreUI IsNot Nothing Then errore = ErroreUI
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        f.Dispose()
                                    Next
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(60000) Then Throw New TimeoutException("the UI thread did not finish")
        If errore IsNot Nothing Then Throw New Exception(errore.Message, errore)
    End Sub

    ''' <summary>The first failure inside an answer; the modal windows are then thrown away.</summary>
    Public ErroreUI As Exception

    ''' <summary>The main window as the program starts it.</summary>
    Public Function Avvia() As Favvio1
        Dim f As Favvio1 = ValviNex.My.MyProject.Forms.Favvio1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Answers the next modal windows in turn, as they open: each action gets the window.
    ''' </summary>
    Public Sub Rispondi(ByVal ParamArray azioni() As Action(Of Form))
        Dim coda As New Queue(Of Action(Of Form))(azioni)
        Dim viste As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(v) v.Modal AndAlso v.Visible))
        Dim t As New System.Windows.Forms.Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               viste.RemoveWhere(Function(v) Not v.Visible)
                               If coda.Count = 0 And ErroreUI Is Nothing Then t.Stop() : Return
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible AndAlso ErroreUI IsNot Nothing Then
                                       f.Dispose()
                                   ElseIf f.Modal AndAlso f.Visible AndAlso Not viste.Contains(f) Then
                                       viste.Add(f)
                                       Try
                                           coda.Dequeue()(f)
                                       Catch ex As Exception
                                           If ErroreUI Is Nothing Then ErroreUI = ex
                                       End Try
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Presses the button of the window that gives this result.</summary>
    Public Function Premi(ByVal risultato As DialogResult) As Action(Of Form)
        Return Sub(f As Form)
                   Dim b As Button = Controlli(f).OfType(Of Button)().FirstOrDefault(Function(x) x.DialogResult = risultato)
                   If b Is Nothing AndAlso risultato = DialogResult.OK AndAlso TypeOf f.AcceptButton Is Button Then b = f.AcceptButton
                   If b IsNot Nothing Then b.PerformClick() Else f.DialogResult = risultato
               End Sub
    End Function

    ''' <summary>Presses the button with this text.</summary>
    Public Function PremiTesto(ByVal testo As String) As Action(Of Form)
        Return Sub(f As Form) Controlli(f).OfType(Of Button)().First(Function(x) x.Text = testo).PerformClick()
    End Function

    ''' <summary>Nuovo, the message answered and the edit window closed: a declaration is open.</summary>
    Public Sub ApriNuova(ByVal f As Favvio1)
        Rispondi(Premi(DialogResult.OK), Chiudi())
        f.Mnuovo.PerformClick()
    End Sub

    ''' <summary>The folder of the checkout, where stubs/ is.</summary>
    Public Function Radice() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(d.FullName, "stubs"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    ''' <summary>Closes the window with its own close box, as a user would.</summary>
    Public Function Chiudi() As Action(Of Form)
        Return Sub(f As Form) f.Close()
    End Function

    ''' <summary>The text a message box shows (Mono paints it from a field of its own).</summary>
    Public Function TestoDi(ByVal f As Form) As String
        Dim campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If campo IsNot Nothing Then Return CStr(campo.GetValue(f))
        Return String.Join(" ", Controlli(f).Select(Function(c) c.Text))
    End Function

    Public Function Controlli(ByVal c As Control) As IEnumerable(Of Control)
        Dim tutti As New List(Of Control)
        For Each figlio As Control In c.Controls
            tutti.Add(figlio)
            tutti.AddRange(Controlli(figlio))
        Next
        Return tutti
    End Function

    ''' <summary>The lines the desktop's opener was handed since the call that returned n.</summary>
    Public Function Aperture(Optional ByVal da As Integer = 0) As String()
        If Not File.Exists(LogApertura) Then Return New String() {}
        Return File.ReadAllLines(LogApertura).Skip(da).ToArray()
    End Function

    ''' <summary>Waits for the opener, which runs apart from the program.</summary>
    Public Function AttendiApertura(ByVal da As Integer) As String
        For i As Integer = 1 To 50
            If Aperture(da).Length > 0 Then Return Aperture(da)(0)
            Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    ''' <summary>Counts the pixels that differ from the blank page inside a rectangle.</summary>
    Public Function PixelDiversi(ByVal a As Bitmap, ByVal b As Bitmap, ByVal r As Rectangle) As Integer
        Dim n As Integer = 0
        For y As Integer = r.Top To r.Bottom - 1 Step 2
            For x As Integer = r.Left To r.Right - 1 Step 2
                If a.GetPixel(x, y).ToArgb() <> b.GetPixel(x, y).ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

End Module
