Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its Sub Main does, on a UI thread of its own, in a fresh working folder
''' over a fresh database made from the shipped schema, and answers its dialogs from the test side.
''' </summary>
Public Class RunningProgram
    Implements IDisposable

    ''' <summary>Forms left by the programs of earlier tests (their threads may be gone), passed over here.</summary>
    Private Shared ReadOnly earlier As New HashSet(Of Form)
    Public Shared ReadOnly ExeFolder As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)

    Shared Sub New()
        ' The read beep goes to the sound stand-in (stubs/asound.conf) unless the command line set one.
        If Environment.GetEnvironmentVariable("ALSA_CONFIG_PATH") Is Nothing Then
            Environment.SetEnvironmentVariable("ALSA_CONFIG_PATH", Path.GetFullPath(Path.Combine(ExeFolder, "../../../../stubs/asound.conf")))
        End If
    End Sub
    Public ReadOnly Folder As String
    Public Main As frmMain
    Private ReadOnly ui As Thread
    ''' <summary>Actions begun on the UI thread that wait on a dialog, each with the dialog it waits on.</summary>
    Private ReadOnly waiting As New List(Of KeyValuePair(Of IAsyncResult, Form))
    ''' <summary>Set when the UI thread's message loop has run dry.</summary>
    Private idle As Boolean

    ''' <summary>A fresh database and working folder; seed runs on the database before the program starts.</summary>
    Public Shared Function FreshDatabase(Optional seed As String = "") As String
        Dim db As String = Path.Combine(ExeFolder, "SQLMobileDB.sdf")
        If IO.File.Exists(db) Then IO.File.Delete(db)
        Dim p As New ProcessStartInfo("sqlite3", """" & db & """") With {.RedirectStandardInput = True, .UseShellExecute = False}
        Using proc As Process = Process.Start(p)
            proc.StandardInput.Write(IO.File.ReadAllText(Path.Combine(ExeFolder, "SQLMobileDB.sql")) & seed)
            proc.StandardInput.Close()
            proc.WaitForExit()
        End Using
        Dim log As String = Path.Combine(ExeFolder, "errorlog.txt")
        If IO.File.Exists(log) Then IO.File.Delete(log)
        Dim work As String = Path.Combine(Path.GetTempPath(), "cartlogic-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        Environment.CurrentDirectory = work
        Return work
    End Function

    Public Shared Function Query(sql As String) As String
        Dim p As New ProcessStartInfo("sqlite3", """" & Path.Combine(ExeFolder, "SQLMobileDB.sdf") & """ """ & sql & """") With {.RedirectStandardOutput = True, .UseShellExecute = False}
        Using proc As Process = Process.Start(p)
            Dim text As String = proc.StandardOutput.ReadToEnd()
            proc.WaitForExit()
            Return text.Trim()
        End Using
    End Function

    Public Sub New(Optional seed As String = "", Optional tags As String = "")
        Folder = FreshDatabase(seed)
        IO.File.WriteAllText(Path.Combine(Folder, "tags.txt"), tags)
        If BeforeStart IsNot Nothing Then BeforeStart(Folder) : BeforeStart = Nothing
        earlier.UnionWith(Application.OpenForms.OfType(Of Form)())
        Dim onIdle As EventHandler = Sub() If Thread.CurrentThread Is ui Then idle = True
        ui = New Thread(Sub()
                            AddHandler Application.Idle, onIdle
                            frmMain.Main()
                            RemoveHandler Application.Idle, onIdle
                        End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        WaitUntil(Function() idle AndAlso (Dialog() IsNot Nothing OrElse Application.OpenForms.OfType(Of frmMain).Any(Function(f) Not earlier.Contains(f))))
        Main = Application.OpenForms.OfType(Of frmMain).FirstOrDefault(Function(f) Not earlier.Contains(f))
    End Sub

    Public Shared Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim stopAt As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > stopAt Then Throw New TimeoutException("The program did not get there in time; on top: " & If(Dialog()?.Text, "nothing"))
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>The modal window on top (a message box or a form shown with ShowDialog), or Nothing.</summary>
    Public Shared Function Dialog() As Form
        Return Application.OpenForms.OfType(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not earlier.Contains(f))
    End Function

    ''' <summary>Runs a user's action on the UI thread; returns when it has ended or waits on a dialog.</summary>
    Public Sub Act(action As Action)
        Ended(Main.BeginInvoke(action), Main, Dialog())
    End Sub

    ''' <summary>
    ''' Waits until the action has ended or waits on a dialog it opened (one on top that is not before and
    ''' that no other action waits on), notes that dialog, then settles.
    ''' </summary>
    Private Sub Ended(started As IAsyncResult, target As Control, before As Form)
        Dim opened As Form = Nothing
        WaitUntil(Function()
                      If started.IsCompleted Then Return True
                      opened = Dialog()
                      If opened Is before OrElse waiting.Any(Function(w) w.Value Is opened) Then opened = Nothing
                      Return opened IsNot Nothing
                  End Function)
        If started.IsCompleted Then
            target.EndInvoke(started)
        Else
            ' A dialog may show before its Load has run: wait until its loop has nothing left to do.
            waiting.Add(New KeyValuePair(Of IAsyncResult, Form)(started, opened))
            idle = False
            opened.BeginInvoke(New Action(Sub() idle = False))
            WaitUntil(Function() idle)
        End If
        Settle()
    End Sub

    ''' <summary>
    ''' Waits until each action that waited on a dialog has ended, still waits on that open dialog,
    ''' or waits on the dialog its code opened next: the code after a closed dialog has run. A closing
    ''' dialog stops being modal before it hides.
    ''' </summary>
    Private Sub Settle()
        WaitUntil(Function()
                      Dim top As Form = Dialog()
                      For i As Integer = waiting.Count - 1 To 0 Step -1
                          If waiting(i).Key.IsCompleted Then
                              waiting.RemoveAt(i)
                          ElseIf Not (waiting(i).Value.Visible AndAlso waiting(i).Value.Modal) Then
                              If top Is Nothing OrElse waiting.Any(Function(w) w.Value Is top) Then Return False
                              waiting(i) = New KeyValuePair(Of IAsyncResult, Form)(waiting(i).Key, top)
                          End If
                      Next
                      Return True
                  End Function)
    End Sub

    ''' <summary>Waits until the UI thread's loop has run dry, e.g. after the code that a timer's tick runs past a closed message box.</summary>
    Public Sub WaitIdle()
        idle = False
        Main.BeginInvoke(New Action(Sub() idle = False))
        WaitUntil(Function() idle)
    End Sub

    Public Sub Click(item As MenuItem)
        Act(Sub() item.PerformClick())
    End Sub

    ''' <summary>A tap on a control that has no PerformClick, such as the main screen's picture buttons.</summary>
    Public Sub Tap(target As Control)
        Act(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty}))
    End Sub

    ''' <summary>Runs code on the UI thread and returns its value.</summary>
    Public Function OnUi(Of T)(f As Func(Of T)) As T
        Return DirectCast(Main.Invoke(f), T)
    End Function

    ''' <summary>The text of the message box on top.</summary>
    Public Function Message() As String
        WaitUntil(Function() Dialog() IsNot Nothing AndAlso Dialog().GetType().Name = "MessageBoxForm")
        Dim box As Form = Dialog()
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
    End Function

    ''' <summary>Clicks a button of the dialog on top, then waits for the next dialog or the end of the action.</summary>
    Public Sub Answer(button As String)
        Dim box As Form = Dialog()
        Assert.NotNull(box)
        Dim target As Button = FindControls(Of Button)(box).First(Function(b) b.Text.Replace("&", "") = button)
        box.BeginInvoke(New Action(Sub() target.PerformClick()))
        WaitUntil(Function() Not box.Visible OrElse box.IsDisposed)
        Settle()
    End Sub

    ''' <summary>Checks the message box's text, then clicks the button.</summary>
    Public Sub Reply(expected As String, button As String)
        Assert.Contains(expected, Message())
        Answer(button)
    End Sub

    Public Shared Function FindControls(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(DirectCast(c, T))
            found.AddRange(FindControls(Of T)(c))
        Next
        Return found
    End Function

    ''' <summary>The lines of the error log the program writes beside its exe.</summary>
    Public Shared Function ErrorLog() As String
        Dim log As String = Path.Combine(ExeFolder, "errorlog.txt")
        Return If(IO.File.Exists(log), IO.File.ReadAllText(log), "")
    End Function

    ''' <summary>Ends the program through File > Exit and its prompt.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Do While Dialog() IsNot Nothing AndAlso Dialog() IsNot Main
            Dim box As Form = Dialog()
            box.Invoke(New Action(Sub() box.Close()))
            WaitUntil(Function() Not box.Visible OrElse box.IsDisposed)
            Settle()
        Loop
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then
            Click(Main.FileExit)
            If Dialog() IsNot Nothing Then Answer("OK")
        End If
        ' A program that did not end would go on reading tags and writing into the next test's database.
        If Not ui.Join(10000) Then ui.Abort()
    End Sub

    ''' <summary>Runs once on the next program's working folder before it starts (e.g. to put files there).</summary>
    Public Shared BeforeStart As Action(Of String)

    ''' <summary>Clicks a button of one of the program's forms; returns when the click and what follows it have ended or wait on a dialog.</summary>
    Public Sub Press(button As Button)
        Dim form As Form = button.FindForm()
        Ended(form.BeginInvoke(New Action(Sub() button.PerformClick())), form, form)
    End Sub
End Class
