' Writes a new EPC to a single cart's RFID tag and then protects it. It works with either an
' Intermec reader driven by text commands or an ATID reader driven by library calls. frmMain holds
' the reader objects, the list of tags read and the flags that report each step's completion. A
' write runs ValidateUserInput, WriteRFIDTag, MultipleTagCheck and ReadTags, then
' RFIDWriteSuccess: on success it sets a password and calls lock, and on failure it calls unlock
' and starts WriteRFIDTag again. Each ATID step clears frmMain.bRFIDWriteSuccess, makes its call,
' then pumps messages until that flag turns True or tmrWriteTag ticks, so these steps must run one
' at a time.
Imports Intermec.DataCollection.RFID

Public Class frmWriteRFIDTags
    ''' <summary>
    ''' Password that SetPassword writes and that unlock tries first on Intermec tags; the PROTECT
    ''' commands in lock and unlock spell the same value out instead of using this constant, so they
    ''' must be changed together.
    ''' </summary>
    Private Const INTERMEC_PASSWORD As String = "HCE1234CE"
    ''' <summary>
    ''' Password passed to the ATID library calls for setting, locking and unlocking; it has no H
    ''' prefix, unlike the string used in the Intermec commands.
    ''' </summary>
    Private Const ATID_PASSWORD As String = "CE1234CE"
    ''' <summary>
    ''' Enabled next to the ATID stop call in ReadTags, whose wait loop runs only while this timer
    ''' stays enabled; New sets its interval to 1500 ms.
    ''' </summary>
    Private WithEvents tmrReadStopTimeout As New Timer
    ''' <summary>
    ''' Value sent by UpdatePowerLevel; it is seeded from frmMain and then replaced by the combo box
    ''' selection.
    ''' </summary>
    Private selectedPowerLevel As Integer = frmMain.iRFIDPowerLevel
    ''' <summary>
    ''' Counts successful writes for the life of this form and is shown in lblTagsWritten.
    ''' </summary>
    Private tagsWritten As Integer = 0
    ''' <summary>
    ''' Used only on the ATID failure path of RFIDWriteSuccess to decide whether a failed write
    ''' triggers another unlock or just reports an error.
    ''' </summary>
    Private unlockCount As Integer = 0

    ''' <summary>
    ''' Chooses between lock and unlock in picLock_Click. It is read right after frmLockUnlock
    ''' closes and is public so code outside this class can set it.
    ''' </summary>
    Public bLock As Boolean

    Private Sub frmWriteRFIDTags_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Assigning Text raises cboPowerLevel_TextChanged, which takes selectedPowerLevel from the
        ' selected item rather than from this text.
        cboPowerLevel.Text = frmMain.iRFIDPowerLevel
        txtStatus.Text = "Please enter in the cart's serial number in order to write its RFID tag."
    End Sub

    ''' <summary>
    ''' Moves every listed control up by the same 20 pixels so their relative layout is kept; New
    ''' calls it only for Intermec devices. A control added to the form must also be added here, or
    ''' it will stay where the designer placed it.
    ''' </summary>
    Private Sub MoveControlsUp()

        Dim interval As Integer
        Dim oPoint As New Point()

        interval = 20

        oPoint = lblStatus.Location
        oPoint.Y = oPoint.Y - interval
        lblStatus.Location = oPoint

        oPoint = txtStatus.Location
        oPoint.Y = oPoint.Y - interval
        txtStatus.Location = oPoint

        oPoint = lblCartNumber.Location
        oPoint.Y = oPoint.Y - interval
        lblCartNumber.Location = oPoint

        oPoint = txtCartNumber.Location
        oPoint.Y = oPoint.Y - interval
        txtCartNumber.Location = oPoint

        oPoint = lblRFIDPower.Location
        oPoint.Y = oPoint.Y - interval
        lblRFIDPower.Location = oPoint

        oPoint = cboPowerLevel.Location
        oPoint.Y = oPoint.Y - interval
        cboPowerLevel.Location = oPoint

        oPoint = lblInquiry.Location
        oPoint.Y = oPoint.Y - interval
        lblInquiry.Location = oPoint

        oPoint = txtInquiry.Location
        oPoint.Y = oPoint.Y - interval
        txtInquiry.Location = oPoint

        oPoint = lblTagsWritten.Location
        oPoint.Y = oPoint.Y - interval
        lblTagsWritten.Location = oPoint

        oPoint = btnExit.Location
        oPoint.Y = oPoint.Y - interval
        btnExit.Location = oPoint

        oPoint = btnInquiry.Location
        oPoint.Y = oPoint.Y - interval
        btnInquiry.Location = oPoint

        oPoint = btnUpdatePowerLevel.Location
        oPoint.Y = oPoint.Y - interval
        btnUpdatePowerLevel.Location = oPoint

        oPoint = btnWrite.Location
        oPoint.Y = oPoint.Y - interval
        btnWrite.Location = oPoint

        oPoint = btnConnect.Location
        oPoint.Y = oPoint.Y - interval
        btnConnect.Location = oPoint

        oPoint = btnHWND.Location
        oPoint.Y = oPoint.Y - interval
        btnHWND.Location = oPoint

        oPoint = btnPowerOff.Location
        oPoint.Y = oPoint.Y - interval
        btnPowerOff.Location = oPoint

        oPoint = btnPowerOn.Location
        oPoint.Y = oPoint.Y - interval
        btnPowerOn.Location = oPoint

        oPoint = btnStop.Location
        oPoint.Y = oPoint.Y - interval
        btnStop.Location = oPoint

        oPoint = btnClear.Location
        oPoint.Y = oPoint.Y - interval
        btnClear.Location = oPoint

        oPoint = btnClose.Location
        oPoint.Y = oPoint.Y - interval
        btnClose.Location = oPoint

        oPoint = picLock.Location
        oPoint.Y = oPoint.Y - interval
        picLock.Location = oPoint

    End Sub

    ''' <summary>
    ''' When no item is selected, SelectedItem is Nothing and Convert.ToInt32 returns 0, so the
    ''' power level becomes 0.
    ''' </summary>
    Private Sub cboPowerLevel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPowerLevel.TextChanged
        selectedPowerLevel = Convert.ToInt32(cboPowerLevel.SelectedItem)
    End Sub

    Private Sub btnUpdatePowerLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdatePowerLevel.Click

        ' Only an empty box is rejected; UpdatePowerLevel sends selectedPowerLevel, not this text.
        If cboPowerLevel.Text = "" Then
            MsgBox("Please select a power level from the drop down list")
            Return
        End If

        btnUpdatePowerLevel.Enabled = False
        UpdatePowerLevel()
        btnUpdatePowerLevel.Enabled = True

    End Sub

    ''' <summary>
    ''' Intermec receives the value as the FIELDSTRENGTH attribute string, taken from the percentage
    ''' list New builds. ATID receives the negated dB value, so selecting -10 sends 10. Motorola
    ''' devices get no call here. WriteRFIDTag and picLock_Click call this after reopening the ATID
    ''' reader so the chosen power is applied again.
    ''' </summary>
    Private Sub UpdatePowerLevel()
        ' Update the RFID power level
        If frmMain.bIntermecDevice Then
            ' Intermec code
            frmMain.RFIDReader.Attributes.SetAttribute("FIELDSTRENGTH", CStr(Me.selectedPowerLevel))
        ElseIf (frmMain.bMotorolaDevice = False) Then
            'ATID code
            frmMain.ATIDReader.AT570UHF_SET_PowerControl(-selectedPowerLevel)
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        ' The three action buttons are disabled for the whole write and re-enabled afterwards,
        ' whatever ValidateUserInput did to them.
        btnWrite.Enabled = False
        btnInquiry.Enabled = False
        btnUpdatePowerLevel.Enabled = False

        Me.ValidateUserInput()

        btnWrite.Enabled = True
        btnInquiry.Enabled = True
        btnUpdatePowerLevel.Enabled = True

    End Sub

    Public Sub ValidateUserInput()

        ' Upper-casing lets lowercase a to f pass the hex check and keeps the written EPC in one
        ' case.
        Dim sUserCartNumber As String = txtCartNumber.Text.ToUpper

        ' Length is checked before the characters, so an empty box fails here.
        If sUserCartNumber.Length < 5 Or sUserCartNumber.Length > 12 Then
            txtStatus.Text = "Error: Cart serial number must be between 5 and 12 characters"

        ElseIf IsRFIDWriteable(sUserCartNumber) = False Then
            txtStatus.Text = "Error: Cart serial number must contain numbers 0-9 or letters A-F"
            btnWrite.Enabled = False
        ElseIf IsRFIDWriteable(sUserCartNumber) = True Then

            txtStatus.Text = "Reading..."
            ' The new EPC is 24 hex characters: a 12-digit yyMMddHHmmss timestamp, then the serial
            ' left-padded with zeros to 12. For example, ABC12 becomes 0000000ABC12 after the
            ' timestamp.
            WriteRFIDTag(DateTime.Now.ToString("yyMMddHHmmss") & sUserCartNumber.PadLeft(12, "0"))
        End If

    End Sub

    ''' <summary>
    ''' Reads to find the single tag in range, then writes RFIDtoWrite as its EPC, selecting the tag
    ''' by its current EPC. RFIDWriteSuccess judges the result and may call this method again after
    ''' an unlock.
    ''' </summary>
    Private Sub WriteRFIDTag(ByVal RFIDtoWrite As String)

        'New WriteRFID code
        If MultipleTagCheck() Then

            ' MultipleTagCheck has just confirmed there is exactly one entry, so item 0 is the EPC
            ' currently on the tag.
            Dim currentRFID As String = frmMain.lstRFIDTagsRead.Item(0)

            'Check for intermec device
            If frmMain.bIntermecDevice Then

                'If intermec - unlock
                If unlock(True) Then
                End If

                txtStatus.Text = "Writing..."

                'Write scanned code to new sCartNumber
                Dim strRetVal As String = ""
                ' BRI write that picks the tag by its current EPC and supplies the same password
                ' string that unlock writes through SetPassword.
                Dim strCMD As String = "WRITE EPCID=H" & RFIDtoWrite & " PASSWORD=H00000000 WHERE EPCID=H" & currentRFID

                strRetVal = frmMain.RFIDReader.Execute(strCMD)
                ' True selects the Intermec branch, which searches strRetVal for WROK or PVERR.
                RFIDWriteSuccess(True, RFIDtoWrite, strRetVal)
            ElseIf frmMain.bMotorolaDevice = False Then
                'If motorola - unlock
                If unlock(False) Then
                End If

                ' Cleared before the call so that only a completion reported for this write can
                ' end the wait below.
                frmMain.bRFIDWriteSuccess = False
                frmMain.ATIDReader.AT570UHF_BankSelectWrite_TagSelect(CType(49, AT570UHF_NET.AT570UHF_NET.MEMBANK_CODE), 2, RFIDtoWrite, currentRFID)

                ' Pumps messages every 50 ms until frmMain reports success or tmrWriteTag ticks;
                ' the tick handler only disables the timer, and that ends the loop. lock,
                ' SetPassword and unlock use the same loop.
                tmrWriteTag.Enabled = True
                While tmrWriteTag.Enabled

                    Application.DoEvents()

                    If frmMain.bRFIDWriteSuccess = True Then
                        Exit While
                    End If

                    Threading.Thread.Sleep(50)
                End While

                ' The reader is stopped whether the write completed or timed out; RFIDWriteSuccess
                ' then reads the flag to decide.
                frmMain.ATIDReader.AT570UHF_Stop()

                ' False routes to the ATID branch, where IntermecResponse is not used and RFID
                ' only feeds the status text.
                RFIDWriteSuccess(False, RFIDtoWrite, Nothing)

                ' After every ATID write, Close, HWND, Open, scan time 0 and UpdatePowerLevel run
                ' in this order, with 100 ms pauses. When RFIDWriteSuccess has retried, the inner
                ' call does this reset first and this outer one runs after it.
                frmMain.ATIDReader.AT570UHF_Close()
                Threading.Thread.Sleep(100)
                frmMain.ATIDReader.AT570UHF_HWND()
                frmMain.ATIDReader.AT570UHF_Open()
                frmMain.ATIDReader.AT570UHF_SET_ScanTime(0)
                Threading.Thread.Sleep(100)
                UpdatePowerLevel()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when a read finds exactly one tag; otherwise it writes the reason to
    ''' txtStatus. ReadTags runs on every call because VB's And does not short-circuit. Its False
    ''' result only counts on ATID, and on Intermec it is always True anyway.
    ''' </summary>
    Function MultipleTagCheck() As Boolean

        If ReadTags() <> True And frmMain.bIntermecDevice <> True Then
            txtStatus.Text = "Reader failed stop command!"
            Return False
        ElseIf frmMain.lstRFIDTagsRead.Count > 1 Then
            txtStatus.Text = "Multiple tags read, isolate cart or turn down the power level and try again."
            Return False
        ElseIf frmMain.lstRFIDTagsRead.Count = 0 Then
            txtStatus.Text = "No tags found, please try again or adjust the power level."
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Judges a finished write and runs the follow-up steps. On success it clears the serial box,
    ''' counts the tag, sets the password and locks. On failure it unlocks and calls WriteRFIDTag
    ''' again, with a fresh timestamp and the serial still in txtCartNumber, which is cleared only
    ''' on success. IntermecBool picks where success is read from: IntermecResponse for Intermec,
    ''' frmMain.bRFIDWriteSuccess for ATID.
    ''' </summary>
    Public Sub RFIDWriteSuccess(ByVal IntermecBool As Boolean, ByVal RFID As String, ByVal IntermecResponse As String)

        ' InStr returns 0 when the token is absent, and Nothing compares as 0 for an Integer, so
        ' each <> Nothing test in this class means the reply contains that token.
        If IntermecBool = True Then
            'Intermec Success Function

            If InStr(IntermecResponse, "WROK") <> Nothing Then

                txtStatus.Text = "RFID Write Completed Successfully!" & ControlChars.NewLine & RFID

                'Intermec Succesfulll write now lock
                txtCartNumber.Text = ""

                'incremenet tag counter
                tagsWritten = tagsWritten + 1
                lblTagsWritten.Text = "Tags Written: " & CStr(tagsWritten)

                'Change password
                If SetPassword(True, INTERMEC_PASSWORD) Then
                End If

                'Lock Intermec
                If lock(True) Then
                    ' The lock result overwrites txtStatus, including any password error
                    ' SetPassword wrote there just before.
                    txtStatus.Text = "RFID Write Successfull! Tag locked!" & ControlChars.NewLine & RFID
                Else
                    txtStatus.Text = "RFID Write Successfull! Lock failed!" & ControlChars.NewLine & RFID
                End If

            ElseIf (InStr(IntermecResponse, "PVERR") <> Nothing) Then
                ' PVERR is treated as a locked tag. This path keeps no retry count: each PVERR
                ' followed by a successful unlock runs another full read and write.
                Me.txtStatus.Text = "Write failed! Tag is locked. Unlocking..."
                ' Write failed because the tag is locked. Manually unlock it.
                If (unlock(True)) Then
                    ' Try the write again.
                    WriteRFIDTag(DateTime.Now.ToString("yyMMddHHmmss") & txtCartNumber.Text.ToUpper.PadLeft(12, "0"))
                Else
                    ' Failed to unlock tag
                    Me.txtStatus.Text = "Failed to unlock tag, please try again"
                End If
            Else
                ' Any reply with neither WROK nor PVERR ends here, including Nothing, because
                ' InStr on Nothing returns 0.
                Me.txtStatus.Text = "Write failed! Please try again."
            End If

        ElseIf IntermecBool = False Then
            'Motorola Success Function

            If frmMain.bRFIDWriteSuccess Then

                'incremenet tag counter
                txtCartNumber.Text = ""
                tagsWritten = tagsWritten + 1
                lblTagsWritten.Text = "Tags Written: " & CStr(tagsWritten)

                'Change password
                If SetPassword(False, ATID_PASSWORD) Then
                Else
                    ' The lock result just below overwrites this message once lock returns.
                    txtStatus.Text = "Set New Password Error. Please try again."
                End If

                'lock 
                If lock(False) Then
                    txtStatus.Text = "RFID Write Successfull! Tag Locked!" & ControlChars.NewLine & RFID
                Else
                    txtStatus.Text = "RFID Write Successfull! Lock failed!" & ControlChars.NewLine & RFID
                End If

            Else

                ' Write failed; try unlocking and then writing again
                txtStatus.Text = "Write failed! Unlocking for a 2nd try."
                ' With unlockCount at 0, a failure triggers an unlock. If the unlock succeeds, the
                ' write is retried and the count stays 0. If it fails, the count becomes 1, and
                ' the next failure resets it to 0 and only reports, without unlocking.
                If unlockCount = 0 Then
                    ' Try unlocking
                    If unlock(False) Then
                        ' Try the write again
                        WriteRFIDTag(DateTime.Now.ToString("yyMMddHHmmss") & txtCartNumber.Text.ToUpper.PadLeft(12, "0"))
                    Else
                        ' Failed to unlock the tag
                        txtStatus.Text = "Write failed! Failed to unlock." & ControlChars.CrLf + "Please try again."
                        unlockCount = unlockCount + 1
                    End If
                ElseIf unlockCount > 0 Then
                    unlockCount = 0
                    txtStatus.Text = "Write failed! Failed to unlock." + ControlChars.CrLf + "Please try again."
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' On Intermec, sends PROTECT ON for HEX(1:4,2) and then HEX(0:4,4), stops at the first reply
    ''' without LCKOK and returns True only if both succeed. On ATID, makes one library lock call
    ''' and waits on frmMain.bRFIDWriteSuccess with the shared timer loop.
    ''' </summary>
    Public Function lock(ByVal IntermecBool As Boolean) As Boolean

        If IntermecBool = True Then
            'intermec lock function
            Dim strRetVal As String = ""
            ' The password is written into the command text instead of being built from
            ' INTERMEC_PASSWORD.
            Dim strCMD As String = "PROTECT ON HEX(1:4,2) PASSWORD=HCE1234CE"

            strRetVal = frmMain.RFIDReader.Execute(strCMD)
            If InStr(strRetVal, "LCKOK") <> Nothing Then
            Else
                txtStatus.Text = "RFID Lock error. Pleases try again."
                Return False
            End If

            'Lock TID
            Dim strCMD2 As String = ""
            ' HEX(0:4,4) is the region SetPassword writes the password into, so it must be
            ' written before it is locked.
            strCMD2 = "PROTECT ON HEX(0:4,4) PASSWORD=HCE1234CE"

            strRetVal = frmMain.RFIDReader.Execute(strCMD2)
            If InStr(strRetVal, "LCKOK") <> Nothing Then
                Return True
            Else
                txtStatus.Text = "Password Lock error. Pleases try again."
                Return False
            End If
        Else
            'Motorola lock function
            frmMain.bRFIDWriteSuccess = False
            ' Takes the same flag arguments and ATID_PASSWORD as the AT570UHF_UnLock call in
            ' unlock.
            frmMain.ATIDReader.AT570UHF_Lock(False, True, True, False, False, ATID_PASSWORD)
            tmrWriteTag.Enabled = True
            While tmrWriteTag.Enabled

                Application.DoEvents()

                If frmMain.bRFIDWriteSuccess = True Then
                    Exit While
                End If

                Threading.Thread.Sleep(50)
            End While

            ' The reader is stopped whether the lock completed or the timer ran out.
            frmMain.ATIDReader.AT570UHF_Stop()

            If frmMain.bRFIDWriteSuccess = True Then
                Return True
            Else
                Return False
            End If

        End If

    End Function
    ''' <summary>
    ''' Writes Password into HEX(0:4,4) on Intermec, or into a bank at offset 2 on ATID, and returns
    ''' whether the reader confirmed it. An exception is caught and ignored; the function then ends
    ''' without a Return and yields False, the Boolean default.
    ''' </summary>
    Private Function SetPassword(ByVal Intermecbool As Boolean, ByVal Password As String) As Boolean

        Try
            If Intermecbool = True Then
                'Intermec set password
                Dim strRetVal As String = ""
                ' Password is appended as given, so each caller passes it already carrying the H
                ' prefix that the other Intermec commands use.
                Dim strCMD As String = "WRITE HEX(0:4,4)=" & Password

                strRetVal = frmMain.RFIDReader.Execute(strCMD)

                If InStr(strRetVal, "WROK") <> Nothing Then
                    Return True
                Else
                    txtStatus.Text = "Write LOCK Password error. Please try again."
                    Return False
                End If

            Else
                'Motorola set password
                frmMain.bRFIDWriteSuccess = False
                ' Unlike the EPC write, this call takes no EPC to select the tag.
                frmMain.ATIDReader.AT570UHF_BankSelectWrite(CType(48, AT570UHF_NET.AT570UHF_NET.MEMBANK_CODE), 2, Password)
                tmrWriteTag.Enabled = True
                While tmrWriteTag.Enabled

                    Application.DoEvents()

                    If frmMain.bRFIDWriteSuccess = True Then
                        Exit While
                    End If

                    Threading.Thread.Sleep(50)
                End While

                frmMain.ATIDReader.AT570UHF_Stop()

                If frmMain.bRFIDWriteSuccess = True Then
                    Return True
                Else
                    Return False
                End If

            End If

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Removes protection and returns True only if every step succeeds. On Intermec, after both
    ''' regions are unprotected, the password is reset to the same string that the WRITE command in
    ''' WriteRFIDTag supplies. On ATID it is one library call plus the shared wait loop.
    ''' </summary>
    Public Function unlock(ByVal Intermedbool As Boolean) As Boolean

        If Intermedbool = True Then
            ''''''''''''''''''''''''
            'INTERMEC UNLOCK SEQUENCE  
            ''''''''''''''''''''''''
            Dim strRetVal As String = ""
            Dim strPassword As String = INTERMEC_PASSWORD
            Dim strCMD As String = "PROTECT OFF HEX(1:4,2) PASSWORD=HCE1234CE"

            strRetVal = frmMain.RFIDReader.Execute(strCMD)
            If InStr(strRetVal, "LCKOK") <> Nothing Then
            Else
                ' The fallback for tags whose password is still all zeros; the TID below then
                ' takes the same password.
                Dim strCMD2 As String = "PROTECT OFF HEX(1:4,2) PASSWORD=H00000000"

                strRetVal = frmMain.RFIDReader.Execute(strCMD2)
                If InStr(strRetVal, "LCKOK") <> Nothing Then
                    strPassword = "H00000000"
                Else
                    ' Neither password opened the first region, so the remaining steps are
                    ' skipped.
                    Return False
                End If
            End If

            'Start unlocking the TID
            strRetVal = ""
            ' Any failure from here on returns False even though the first region is already
            ' unprotected.
            strCMD = "PROTECT OFF HEX(0:4,4) PASSWORD=" & strPassword

            strRetVal = frmMain.RFIDReader.Execute(strCMD)
            If InStr(strRetVal, "LCKOK") <> Nothing Then
            Else
                Return False
            End If

            ''''''''''''''''''''''''''
            'INTERMEC SET PASSWORD
            ''''''''''''''''''''''''''
            'try to set up password zeros
            If SetPassword(True, "H00000000") Then
                Return True
            Else
                Return False
            End If

        Else
            'Motorola unlock  
            frmMain.bRFIDWriteSuccess = False
            ' Mirrors the call in lock, with AT570UHF_UnLock in place of AT570UHF_Lock.
            frmMain.ATIDReader.AT570UHF_UnLock(False, True, True, False, False, ATID_PASSWORD)
            tmrWriteTag.Enabled = True
            While tmrWriteTag.Enabled

                Application.DoEvents()

                If frmMain.bRFIDWriteSuccess = True Then
                    Exit While
                End If

                Threading.Thread.Sleep(50)
            End While

            frmMain.ATIDReader.AT570UHF_Stop()

            If frmMain.bRFIDWriteSuccess = True Then
                Return True
            Else
                Return False
            End If

        End If
    End Function

    ''' <summary>
    ''' Checks every character, even after a failure. Letters pass only if A to F; punctuation,
    ''' symbols and whitespace fail; anything else, digits included, passes. Input arrives
    ''' upper-cased, so a to f are accepted, and a string of digits alone returns True.
    ''' </summary>
    Private Function IsRFIDWriteable(ByVal teststring As String) As Boolean

        Dim bAllGood As Boolean = True

        For Each c As Char In teststring
            If Char.IsLetter(c) Then
                Select Case c
                    Case Is = "A"
                    Case Is = "B"
                    Case Is = "C"
                    Case Is = "D"
                    Case Is = "E"
                    Case Is = "F"
                    Case Else
                        bAllGood = False
                End Select
            ElseIf Char.IsPunctuation(c) Then
                bAllGood = False
            ElseIf Char.IsSymbol(c) Then
                bAllGood = False
            ElseIf Char.IsWhiteSpace(c) Then
                bAllGood = False
            End If
        Next c
        Return bAllGood
    End Function

    ''' <summary>
    ''' Disabling the timer is what ends the read window in ReadTags, which both the write path and
    ''' btnInquiry use.
    ''' </summary>
    Private Sub tmrReadTags_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReadTags.Tick
        tmrReadTags.Enabled = False
    End Sub

    ''' <summary>
    ''' Ends the ATID wait loops in WriteRFIDTag, lock, SetPassword and unlock when no success has
    ''' been reported in time.
    ''' </summary>
    Private Sub tmrWriteTag_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWriteTag.Tick
        tmrWriteTag.Enabled = False
    End Sub

    Private Sub txtCartNumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCartNumber.GotFocus
        ' Shows the soft input panel only while the serial box has focus.
        InputPanel.Enabled = True
    End Sub

    Private Sub txtCartNumber_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCartNumber.LostFocus
        InputPanel.Enabled = False
    End Sub

    Private Sub txtCartNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCartNumber.TextChanged
        ' Enables Write when text appears; clearing the box does not disable it.
        If txtCartNumber.Text <> "" Then
            btnWrite.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads once and shows the single EPC found, or why there is none. Unlike MultipleTagCheck, it
    ''' ignores ReadTags' result, so after an ATID stop failure it still shows whatever the list
    ''' holds.
    ''' </summary>
    Private Sub btnInquiry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInquiry.Click

        btnInquiry.Enabled = False

        txtInquiry.Text = "Reading..."

        ReadTags()

        If frmMain.lstRFIDTagsRead.Count > 1 Then
            txtInquiry.Text = "Multiple tags read"
        ElseIf frmMain.lstRFIDTagsRead.Count = 0 Then
            txtInquiry.Text = "No tags found"
        Else
            txtInquiry.Text = frmMain.lstRFIDTagsRead.Item(0)
        End If

        btnInquiry.Enabled = True

    End Sub

    ''' <summary>
    ''' Clears frmMain.lstRFIDTagsRead, fills it with the tags seen during one tmrReadTags window
    ''' and returns whether the read ended cleanly. Intermec always returns True after stopping.
    ''' ATID sets bRFIDWriteMode for the read and returns True only if frmMain.bMultiReadStop turned
    ''' True after the stop call.
    ''' </summary>
    Private Function ReadTags() As Boolean

        Dim success As Boolean = False

        If frmMain.bIntermecDevice Then
            'Intermec code
            frmMain.lstRFIDTagsRead.Clear()
            frmMain.RFIDReader.StartReadingTags("", "", CType(1, BRIReader.TagReportOptions))
            tmrReadTags.Enabled = True
            While tmrReadTags.Enabled
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            frmMain.RFIDReader.StopReadingTags()
            success = True

        ElseIf (frmMain.bMotorolaDevice = False) Then
            'ATID Motorola code
            frmMain.bRFIDWriteMode = True
            frmMain.bRFIDWriteSuccess = False
            frmMain.lstRFIDTagsRead.Clear()
            frmMain.ATIDReader.AT570UHF_ReadEPC_Continuous()
            tmrReadTags.Enabled = True

            While tmrReadTags.Enabled
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While

            ' Cleared before the stop call so that only a stop confirmed after it counts.
            frmMain.bMultiReadStop = False
            tmrReadStopTimeout.Enabled = True
            frmMain.ATIDReader.AT570UHF_Stop()
            While frmMain.bMultiReadStop = False And tmrReadStopTimeout.Enabled = True
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While

            If frmMain.bMultiReadStop Then
                success = True
            End If

            ' Write mode is turned off whatever the stop outcome.
            frmMain.bRFIDWriteMode = False

        End If

        Return success

    End Function

    ''' <summary>
    ''' Fills the power list for the detected reader. Intermec gets 100 down to 15 in steps of 5, 18
    ''' entries, since the next step would pass 11. ATID gets 0 down to -31, 32 entries. A Motorola
    ''' device gets an empty list.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cboPowerLevel.Items.Clear()

        If frmMain.bIntermecDevice Then
            ' Intermec code
            lblRFIDPower.Text = "RFID Power (%)"
            ' Fill the power level combobox with percentages (%)
            For level As Integer = 100 To 11 Step -5
                cboPowerLevel.Items.Add(level)
            Next

            MoveControlsUp()

        ElseIf (frmMain.bMotorolaDevice = False) Then
            'ATID code
            lblRFIDPower.Text = "RFID Power (dB)"
            ' Fill the power level combobox with db levels (dB)
            For level As Integer = 0 To -31 Step -1
                cboPowerLevel.Items.Add(level)
            Next

        End If

        tmrReadStopTimeout.Interval = 1500

    End Sub

    ''' <summary>
    ''' This and the following button handlers pass straight to the ATID library without updating
    ''' the status; Clear only empties frmMain's shared tag list.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        frmMain.ATIDReader.AT570UHF_Open()
    End Sub

    Private Sub btnHWND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHWND.Click
        frmMain.ATIDReader.AT570UHF_HWND()
    End Sub

    Private Sub btnPowerOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPowerOff.Click
        frmMain.ATIDReader.AT570UHF_PowerOFF()
    End Sub

    Private Sub btnPowerOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPowerOn.Click
        frmMain.ATIDReader.AT570UHF_PowerON()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        frmMain.ATIDReader.AT570UHF_Stop()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        frmMain.lstRFIDTagsRead.Clear()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        frmMain.ATIDReader.AT570UHF_Close()
    End Sub

    ''' <summary>
    ''' No ReadTags or MultipleTagCheck runs first, so commands go out without confirming that a
    ''' single tag is in range. A lock sets the password before locking, the same order
    ''' RFIDWriteSuccess uses. On ATID, both branches then close and reopen the reader as
    ''' WriteRFIDTag does.
    ''' </summary>
    Private Sub picLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLock.Click

        'Show Dialog
        frmLockUnlock.ShowDialog()

        If bLock Then
            If frmMain.bIntermecDevice Then 'Intermec Device
                'Set password
                If SetPassword(True, INTERMEC_PASSWORD) Then
                End If

                If lock(True) Then
                    txtStatus.Text = "Manual Lock" & ControlChars.NewLine & "Successful."
                Else
                    txtStatus.Text = "Manual Lock" & ControlChars.NewLine & "Failed."
                End If
            Else 'Motorola Device
                If SetPassword(False, ATID_PASSWORD) Then
                End If
                If lock(False) Then
                    txtStatus.Text = "Manual Lock" & ControlChars.NewLine & "Successful."
                Else
                    txtStatus.Text = "Manual Lock" & ControlChars.NewLine & "Failed."
                End If
                frmMain.ATIDReader.AT570UHF_Close()
                Threading.Thread.Sleep(100)
                frmMain.ATIDReader.AT570UHF_HWND()
                frmMain.ATIDReader.AT570UHF_Open()
                frmMain.ATIDReader.AT570UHF_SET_ScanTime(0)
                Threading.Thread.Sleep(100)
                UpdatePowerLevel()
            End If
        ElseIf bLock = False Then
            'Unlock the cart
            If frmMain.bIntermecDevice Then 'Intermec Device
                If unlock(True) Then
                    txtStatus.Text = "Manual Unlock" & ControlChars.NewLine & "Successful."
                Else
                    txtStatus.Text = "Manual Unlock" & ControlChars.NewLine & "Failed."
                End If
            Else 'Motorola Device
                If unlock(False) Then
                    txtStatus.Text = "Manual Unlock" & ControlChars.NewLine & "Successful."
                Else
                    txtStatus.Text = "Manual Unlock" & ControlChars.NewLine & "Failed."
                End If
                frmMain.ATIDReader.AT570UHF_Close()
                Threading.Thread.Sleep(100)
                frmMain.ATIDReader.AT570UHF_HWND()
                frmMain.ATIDReader.AT570UHF_Open()
                frmMain.ATIDReader.AT570UHF_SET_ScanTime(0)
                Threading.Thread.Sleep(100)
                UpdatePowerLevel()
            End If
        End If
    End Sub

End Class
