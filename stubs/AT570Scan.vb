' Stand-in for the AT-570 key library's scan trigger. After AT_OSKey1_HWND_Net, the F8 key of the
' PC keyboard is the trigger: pressing it raises AT570KeyMsgHandler(0, 134, 0) and releasing it
' raises AT570KeyMsgHandler(0, 134, 1), whichever window of the program has the focus.
Imports System.Windows.Forms

Namespace ATLib.net

    Public Class CAT570Scan

        Public Event AT570KeyMsgHandler(ByVal MSGStatus As Long, ByVal KeyStatus As Long, ByVal StatusUpDown As Long)

        Private Const TRIGGER_KEY As Keys = Keys.F8
        Private Const TRIGGER_CODE As Long = 134

        ' One keyboard watcher serves every object that has asked for the trigger.
        Private Shared ReadOnly listeners As New List(Of CAT570Scan)
        Private Shared watcher As TriggerWatcher

        Public Sub AT_OSKey1_HWND_Net()
            If Not listeners.Contains(Me) Then listeners.Add(Me)
            If watcher Is Nothing Then
                watcher = New TriggerWatcher
                Application.AddMessageFilter(watcher)
            End If
        End Sub

        Public Sub AT_OSKey1_HWND_Net_Close()
            listeners.Remove(Me)
            If listeners.Count = 0 AndAlso watcher IsNot Nothing Then
                Application.RemoveMessageFilter(watcher)
                watcher = Nothing
            End If
        End Sub

        Private Class TriggerWatcher
            Implements IMessageFilter

            Private Const WM_KEYDOWN As Integer = &H100
            Private Const WM_KEYUP As Integer = &H101
            Private bDown As Boolean

            ' The trigger key is kept from the focused control. Key repeats while it is held
            ' raise nothing more.
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                If m.Msg <> WM_KEYDOWN And m.Msg <> WM_KEYUP Then Return False
                If (m.WParam.ToInt64() And &HFFFF) <> TRIGGER_KEY Then Return False
                Dim down As Boolean = (m.Msg = WM_KEYDOWN)
                If down = bDown Then Return True
                bDown = down
                For Each scan As CAT570Scan In listeners.ToArray()
                    scan.Raise(If(down, 0, 1))
                Next
                Return True
            End Function
        End Class

        Private Sub Raise(ByVal upDown As Long)
            RaiseEvent AT570KeyMsgHandler(0, TRIGGER_CODE, upDown)
        End Sub

    End Class

End Namespace
