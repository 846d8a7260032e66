''' <summary>
''' Records which cart part is damaged and any comments, then returns them to frmMain through its
''' shared fields. Picking an item in the damage list sets the part name. Submit copies the part and
''' comments to frmMain and sets bRepairFormCompleted True, while cancel resets the inputs and sets
''' it False.
''' </summary>
Public Class frmBrokenCart

    ''' <summary>
    ''' Stays empty until a recognised list item is chosen, so submitting with no selection passes
    ''' an empty part.
    ''' </summary>
    Dim strDamagedPart As String = ""

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' If the index changes, SelectedIndexChanged fires and recomputes strDamagedPart.
        lstDamage.SelectedIndex = 0
        txtComments.Text = ""

        frmMain.bRepairFormCompleted = False

        Me.Close()

    End Sub
    Private Sub txtComments_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComments.GotFocus

        ' The on-screen keyboard is enabled only while the comments box has focus.
        InputPanel1.Enabled = True

    End Sub
    Private Sub txtComments_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComments.LostFocus

        InputPanel1.Enabled = False

    End Sub
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        frmMain.bRepairFormCompleted = True
        frmMain.strComments = txtComments.Text
        frmMain.strBrokenPart = strDamagedPart

        Me.Close()

    End Sub

    Private Sub lstDamage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDamage.SelectedIndexChanged

        Select Case lstDamage.SelectedItem

            Case "Broken Axle"

                strDamagedPart = "Axle"

            Case "Broken Body"

                strDamagedPart = "Body"

            Case "Broken Lid Pin"

                strDamagedPart = "Lid Pin"

            Case "Broken Lid"

                strDamagedPart = "Lid"

            Case "Broken Lift Bar"

                strDamagedPart = "Lift Bar"

            ' A lift pocket is counted as part of the body, so this gives "Body" just as "Broken
            ' Body" does.
            Case "Broken Lift Pocket"

                strDamagedPart = "Body"

            Case "Broken Lock Bar"

                strDamagedPart = "Lock Bar"

            Case "Broken Wheel"

                strDamagedPart = "Wheel(s)"

            ' Any other item, or no selection, clears the part name.
            Case Else

                strDamagedPart = ""

        End Select

    End Sub
End Class
