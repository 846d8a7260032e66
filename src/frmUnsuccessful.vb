Public Class frmUnsuccessful
    Public strUnsuccessfulReason As String = "" 'string used for reason 
    Private Sub frmUnsuccessful_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSerialNumber.Text = ""
        frmMain.strUnsuccessfulReasons = frmMain.clsDatabase.QuerySettings().UnsuccessfulReasons ' the unsuccessful reasons are stored as a comma seperated string
        ' Trailing commas are trimmed first, so "A,B," gives only A and B; an empty setting still
        ' gives one empty item, so index 0 below always exists.
        Dim strUnsuccessfulReasons() As String = (frmMain.strUnsuccessfulReasons.TrimEnd(","c)).Split(","c) 'we split it at the commas and add them to the string array
        Dim i As String 'temporary string used in the loop below 
        cboUnsuccessfulReasons.Items.Clear() 'clear the list items to prevent any duplicates 
        For Each i In strUnsuccessfulReasons 'iterate through each element in the unsuccessful reasons string array 
            cboUnsuccessfulReasons.Items.Add(i) 'add each element to the combo box 
        Next
        ' This raises SelectedIndexChanged, which fills strUnsuccessfulReason and sets up the
        ' serial controls.
        cboUnsuccessfulReasons.SelectedIndex = 0 'select the first reason when the form loads
    End Sub
    Private Sub cboUnsuccessfulReasons_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUnsuccessfulReasons.SelectedIndexChanged
        strUnsuccessfulReason = cboUnsuccessfulReasons.Text ' load the string with value of the combo box 
        ' The text must match the configured reason exactly. Save stays disabled until the serial
        ' length is valid; a serial typed before keeps counting.
        If cboUnsuccessfulReasons.Text = "No RFID Tag" Then
            lblSerialNumber.Visible = True
            txtSerialNumber.Visible = True
            btnSave.Enabled = (txtSerialNumber.TextLength > 5 And txtSerialNumber.TextLength < 13)
        Else
            lblSerialNumber.Visible = False
            txtSerialNumber.Visible = False
            btnSave.Enabled = True
        End If
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If strUnsuccessfulReason = "" Then
            MsgBox("Please select an unsuccessful reason")
        Else
            If cboUnsuccessfulReasons.Text = "Undo" Then
                frmMain.AddressChangeFlag = True ' this allows the system to know to go back to the home screen if the reason code is undo
            End If
            ' bCompleteWNoRFID is only set for this reason and is left unchanged for the others.
            If cboUnsuccessfulReasons.Text = "No RFID Tag" Then
                Dim result As MsgBoxResult = MsgBox("Complete the ticket for " & frmMain.strSelectedHouse & " " & frmMain.cboStreet.Text & " with the serial number?", MsgBoxStyle.YesNo, "Complete Ticket?")
                If result = MsgBoxResult.Yes Then
                    frmMain.bCompleteWNoRFID = True 'if the user wants to complete the work with the serial number, we send this flag set to true 
                Else
                    frmMain.bCompleteWNoRFID = False
                End If
            End If
            Me.Close()
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' An empty reason tells the caller this was cancelled.
        strUnsuccessfulReason = "" ' set the string value to empty so the program will recognize that this was cancelled and will go back to the initial state
        frmMain.strUnsuccessfulSerialNumber = ""
        Me.Close()
    End Sub

    Private Sub txtSerialNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNumber.TextChanged
        ' Save is enabled only for 6 to 12 characters, so "AB1234" enables it and a 13th character
        ' disables it again.
        If (txtSerialNumber.TextLength > 5 And txtSerialNumber.TextLength < 13) Then 'set limitations on the text box 
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
        ' This copies every keystroke to frmMain, even a serial outside the allowed length, and
        ' Cancel clears it again.
        frmMain.strUnsuccessfulSerialNumber = txtSerialNumber.Text 'update the string variable that is read in main on change of text 
    End Sub

    ''' <summary>
    ''' The soft keyboard is shown only while the serial box has focus.
    ''' </summary>
    Private Sub txtSerialNumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNumber.GotFocus
        InputPanel.Enabled = True
    End Sub
    Private Sub txtSerialNumber_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNumber.LostFocus
        InputPanel.Enabled = False
    End Sub
End Class
