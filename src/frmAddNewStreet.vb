''' <summary>
''' Shows a dialog that collects a new street name and hands it back through the public strNewStreet
''' field, which the caller reads after the form closes. Save accepts only non-empty text and stores
''' it with trailing spaces trimmed and in upper case; Cancel leaves the field empty. The on-screen
''' input panel is on only while the text box has focus.
''' </summary>
Public Class frmAddNewStreet

    Public strNewStreet As String = ""

    Private Sub frmAddNewStreet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Turns the input panel off here so it is not left enabled after the dialog goes away.
        InputPanel1.Enabled = False
    End Sub
    Private Sub frmAddNewStreet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtStreetName.Text = ""
        txtStreetName.Focus()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        strNewStreet = ""
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        If txtStreetName.Text = "" Then
            MsgBox("Please enter in a new street name")
        Else
            ' For example, "main st  " is stored as "MAIN ST"; leading spaces are kept.
            strNewStreet = txtStreetName.Text.TrimEnd(" ").ToUpper
            Me.Close()
        End If
        ' Runs even after Close, so the button is usable again if the form is shown once more.
        btnSave.Enabled = True

    End Sub


    Private Sub txtStreetName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStreetName.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtStreetName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStreetName.LostFocus
        InputPanel1.Enabled = False
    End Sub
End Class
