' Decides whether this copy of the program is the only one running by creating a named kernel
' event and holding its handle. IsSingleInstance is True while a handle is held, and Dispose
' releases it.
Imports System.Runtime.InteropServices

Public Class SingleInstance
    Implements IDisposable
    <DllImport("Coredll.dll", SetLastError:=True)> _
    Private Shared Function CreateEvent( _
        ByVal ptrAlwaysZero As IntPtr, _
        ByVal bManualReset As Boolean, _
        ByVal bInitialState As Boolean, _
        ByVal lpName As String _
    ) As IntPtr
    End Function

    <DllImport("Coredll.dll", SetLastError:=True)> _
    Private Shared Function CloseHandle( _
        ByVal handle As IntPtr _
    ) As Integer
    End Function

    Private Handle As IntPtr = IntPtr.Zero

    Public ReadOnly Property IsSingleInstance() As Boolean
        Get
            Return Handle <> IntPtr.Zero
        End Get
    End Property

    Public Sub New()
        ' The event name is the full path of the executing assembly's first module, so copies run
        ' from the same file use the same name.
        Me.New( _
          System.Reflection.Assembly.GetExecutingAssembly() _
          .GetModules()(0).FullyQualifiedName)
    End Sub

    Public Sub New(ByVal sEventName As String)
        ' The kernel event exists only on Windows CE; elsewhere every copy counts as the single one.
        If Not frmMain.IsWindowsCE Then Handle = New IntPtr(-1) : Return
        Handle = CreateEvent(IntPtr.Zero, True, False, sEventName)
        ' An existing named event still yields a handle but sets a nonzero last error; Dispose
        ' then zeroes Handle, so IsSingleInstance reads False.
        If Marshal.GetLastWin32Error() <> 0 Then
            Me.Dispose()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Handle <> IntPtr.Zero And frmMain.IsWindowsCE Then CloseHandle(Handle)
        Handle = IntPtr.Zero
    End Sub
End Class
