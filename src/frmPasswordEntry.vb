''' <summary>
''' Gates an action behind a fixed password. A match sets frmMain.bPasswordAccepted and closes the
''' form, a miss shows a message and empties the box, and Cancel closes without setting the flag.
''' The soft keyboard is enabled only while the password box has focus.
''' </summary>
Public Class frmPasswordEntry
    Private Const PASSWORD As String = "clear1#"
    Private Sub frmPasswordEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPassword.Text = ""
        txtPassword.Focus()
    End Sub
    Private Sub txtPassword_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        InputPanel.Enabled = True
    End Sub

    Private Sub txtPassword_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        InputPanel.Enabled = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnClearData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearData.Click
        ' Input is lowercased before the comparison, so the letter case typed is ignored.
        If txtPassword.Text.ToLower = PASSWORD Then
            frmMain.bPasswordAccepted = True
            Me.Close()
        Else
            MsgBox("Invalid password entered, try again or click cancel to close this form")
            txtPassword.Text = ""
        End If
    End Sub
End Class
