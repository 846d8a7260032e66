''' <summary>
''' Collects a house number, street name and unit and joins them into one inventory location string.
''' Pressing Done stores that string in frmConfigureSizesTypes.strSizeTypeInput and closes the form.
''' Closing any other way leaves that field untouched. The on-screen input panel is shown only while
''' one of the three text boxes has focus.
''' </summary>
Public Class frmAddInventoryLocationInput

    ''' <summary>
    ''' Only assigned in btnDone_Click.
    ''' </summary>
    Dim strInvLocations As String = ""

    Private Sub frmAddInventoryLocationInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All three boxes start empty each time the form loads.
        txtStreetName.Text = ""
        txtHouseNo.Text = ""
        txtUnit.Text = ""

    End Sub

    Private Sub txtHouseNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHouseNo.TextChanged

    End Sub

    Private Sub txtHouseNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHouseNo.GotFocus
        ' The panel is shown on focus and hidden again on LostFocus. The same pair of handlers is
        ' repeated for each box.
        InputPanel.Enabled = True
    End Sub

    Private Sub txtHouseNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHouseNo.LostFocus
        InputPanel.Enabled = False
    End Sub

    Private Sub txtStreetName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStreetName.TextChanged

    End Sub

    Private Sub txtStreetName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStreetName.GotFocus
        InputPanel.Enabled = True
    End Sub

    Private Sub txtStreetName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStreetName.LostFocus
        InputPanel.Enabled = False
    End Sub

    Private Sub txtUnit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnit.TextChanged

    End Sub

    Private Sub txtUnit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnit.GotFocus
        InputPanel.Enabled = True
    End Sub

    Private Sub txtUnit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnit.LostFocus
        InputPanel.Enabled = False
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click

        ' Only trailing spaces are trimmed, and empty parts keep their dashes. For example, "12 ",
        ' "Main St  " and "" give "12-Main St-".
        strInvLocations = txtHouseNo.Text.TrimEnd(" "c) & "-" & txtStreetName.Text.TrimEnd(" "c) & "-" & txtUnit.Text.TrimEnd(" "c)

        ' The location is handed to frmConfigureSizesTypes through its shared field.
        frmConfigureSizesTypes.strSizeTypeInput = strInvLocations


        Me.Close()
    End Sub
End Class
