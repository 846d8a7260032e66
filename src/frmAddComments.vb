''' <summary>
''' Lets the user edit the comment for the delivery selected on frmMain. The text is loaded from
''' frmMain.strComments on load and mirrored into strAddedComments on every edit. On close, a
''' COMPLETED delivery's comment goes straight to the database by street, house and system ID. Any
''' other delivery's comment is handed back through frmMain.strComments.
''' </summary>
Public Class frmAddComments

    ''' <summary>
    ''' Tracks the box text on each change.
    ''' </summary>
    Public strAddedComments As String = ""

    Private Sub txtComments_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComments.GotFocus
        Me.InputPanel.Enabled = True

    End Sub

    Private Sub txtComments_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComments.LostFocus
        Me.InputPanel.Enabled = False
    End Sub

    Private Sub txtComments_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComments.TextChanged
        strAddedComments = txtComments.Text
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' A completed delivery's comment is saved at once, and the shared field is emptied so it
        ' isn't reused.
        If frmMain.strSelectedDeliveryStatus = "COMPLETED" Then
            Dim DB As New Database
            DB.UpdateCommentsBySystemIDTransactions(txtComments.Text, frmMain.strSelectedStreet, frmMain.strSelectedHouse, frmMain.strSelectedSystemID)
            frmMain.strComments = ""
        Else
            frmMain.strComments = txtComments.Text
        End If


        Me.Close()
    End Sub


    Private Sub frmAddComments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtComments.Focus()
        ' Assigning Text raises TextChanged, so strAddedComments also receives the loaded comment.
        txtComments.Text = frmMain.strComments
    End Sub
End Class
