''' <summary>
''' Small dialog whose two buttons store a lock or unlock choice in frmWriteRFIDTags.bLock, then
''' close the form without setting a dialog result.
''' </summary>
Public Class frmLockUnlock

    Private Sub btnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click
        ' The flag is written before Close, so it is already set when the dialog goes away.
        frmWriteRFIDTags.bLock = True
        Me.Close()
    End Sub

    Private Sub btnUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnlock.Click
        frmWriteRFIDTags.bLock = False
        Me.Close()
    End Sub

    Private Sub frmLockUnlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
