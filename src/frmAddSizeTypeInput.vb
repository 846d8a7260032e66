''' <summary>
''' Edits a size or type entry and copies every change of the text, with trailing spaces removed,
''' into frmConfigureSizesTypes.strSizeTypeInput. Done only closes the form, because the value has
''' already been passed on. The input panel follows the text box's focus.
''' </summary>
Public Class frmAddSizeTypeInput

    Private Sub frmAddSizeTypeInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSizeType.Text = ""
    End Sub

    Private Sub txtSizeType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSizeType.GotFocus
        Me.InputPanel.Enabled = True
    End Sub

    Private Sub txtSizeType_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSizeType.LostFocus
        Me.InputPanel.Enabled = False
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

    Private Sub txtSizeType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSizeType.TextChanged
        ' Updating on each keystroke keeps the shared field current with no save step; "LARGE  "
        ' becomes "LARGE", and case is left unchanged.
        frmConfigureSizesTypes.strSizeTypeInput = txtSizeType.Text.TrimEnd(" ")
    End Sub

    Private Sub lblAddSizeType_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAddSizeType.ParentChanged

    End Sub
End Class
