' Stand-in for the Windows CE process list library (ProcessCE, ProcessInfo). It is used only to end
' the handheld's GPS program, which does not run here, so the list it gives is empty.
Namespace Terranova.API

    Public Class ProcessCE
        Public Shared Function GetProcesses() As ProcessInfo()
            Return New ProcessInfo() {}
        End Function
    End Class

    Public Class ProcessInfo
        Public ReadOnly Property FullPath As String = ""

        Public Sub Kill()
        End Sub
    End Class

End Namespace
