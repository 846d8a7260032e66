Imports Intermec
Imports Intermec.DataCollection
Imports Intermec.DataCollection.RFID
Imports System.Data.SqlServerCe
Imports System.Deployment.Application
Imports System.Collections.Generic
Imports Newtonsoft.Json



Partial Public Class frmMain
    Inherits Form
    'Main form for handheld
#Region "switch and buttons"

    Private Sub picBoxInquiry_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picBoxInquiry.Click
        'event when customer service inquiry button is pressed
        Dim RouteData As New RouteDataInformation
        Dim Transaction As New TransactionsInformation
        If cboStreet.Text = "" Then
            'if the street is not selected will give error message
            MsgBox("Please select a street")
            Exit Sub
        ElseIf strSelectedHouse = "" Then
            'if the house number is not selected will give error message
            MsgBox("Please select a house number")
            Exit Sub
        End If
        ' The button is disabled during the lookup. The outer Catch does not rethrow, so it is
        ' always re-enabled below.
        picBoxInquiry.Enabled = False
        Try
            RouteData = clsDatabase.QueryAddressRouteData(cboStreet.Text, strSelectedHouse, strSelectedUnit)
            If RouteData.Length = 0 Then
                'if there is no data will not find
                MsgBox("Not found!")
            ElseIf RouteData.Length > 1 Then
                'if more than one address matched
                MsgBox("Error, multiple addresses found!")
            Else
                ' Transactions are looked up only for completed addresses. Any other status,
                ' including unsuccessful, is reported as not delivered.
                If RouteData.DeliveryStatus(0) <> DELIVERY_COMPLETED Then
                    'if the ticket has not been completed
                    MsgBox("Delivery Status: Not Delivered!")
                Else
                    Try
                        Transaction = clsDatabase.QueryByAddressTransactions(cboStreet.Text, strSelectedHouse)
                        ' The tag and time are shown only when exactly one transaction matches.
                        ' Zero or several matches show the RFID as unavailable.
                        If Transaction.Length = 1 Then
                            'if the transaction was completed it will give the delivery status and the RFID tag it was scanned by
                            MsgBox("Delivery Status: Completed!" & vbCrLf & "RFID: " & Transaction.RFID(0) & vbCrLf & "Date/Time: " & Transaction.DateTimeValue(0))
                        Else
                            'if there is no RFID tag attributed to the request
                            MsgBox("Delivery Status: Completed!" & vbCrLf & "RFID: Unavailable")
                        End If
                    Catch ex As Exception
                        ' The outer Catch logs and reports the failed lookup.
                        Throw
                    End Try
                End If
            End If
        Catch ex As Exception
            'when the inquiry failed
            Dim EL As New ErrorLogger
            EL.save_error("Inquiry Error, unable to retrieve data")
            StatusBar.Text = "Inquiry Failed!"
        End Try
        picBoxInquiry.Enabled = True
    End Sub

    Private Sub picBoxUnsuccessful_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picBoxUnsuccessful.Click
        'event when unsuccessful transaction button is pressed
        'if the cart size is not selected will not do anything
        If cboCartSize.Text = "" And Not bAuditModeEnabled Then
            MsgBox("Please select a cart size.")
            Exit Sub
        End If
        If cboType.Text = "" And Not bAuditModeEnabled Then
            'if the cart type is not selected will not do anything
            MsgBox("Please select a cart type")
            Exit Sub
        End If
        ' Uploaded and already completed tickets are refused before the address checks run.
        If strSelectedDeliveryStatus = DELIVERY_UPLOADED Then
            'if the delivery status is set to the uploaded status
            MsgBox("Error, cannot service uploaded tickets!")
            StatusBar.Text = "Address Already Uploaded!"
            Exit Sub
        ElseIf strSelectedDeliveryStatus = DELIVERY_COMPLETED Then
            'if the delivery status is set to the completed status
            MsgBox("Address already serviced.")
            StatusBar.Text = "Address Already Serviced!"
            Exit Sub
        End If
        If cboStreet.Text = "" Then
            'if the street name was not selected
            MsgBox("Please select a street")
            Exit Sub
        ElseIf strSelectedHouse = "" Then
            'if the house number is not selected
            MsgBox("Please select a an address")
            Exit Sub
        End If

        ' When AddressChangeFlag is set, this button undoes the address instead of recording an
        ' unsuccessful attempt. Both branches of the undo path clear bCompleteWNoRFID before
        ' leaving.
        If AddressChangeFlag = False Then
            'if the ticket has not been serviced previously
            frmUnsuccessful.ShowDialog()
            ' An empty reason after the dialog closes is treated as a cancel.
            If frmUnsuccessful.strUnsuccessfulReason = "" Then
                'if there wasn't a reason on why the unsuccessful has not been completed
                StatusBar.Text = "Unsuccessful Canceled"
                Exit Sub
            End If
        Else
            Dim EL As New ErrorLogger
            EL.save_error("Undo: YES. Start")

            Dim Result = MsgBox("Are you sure you want to undo " & strSelectedHouse & strSelectedUnit & " " & cboStreet.Text & "?", vbYesNo)
            If Result = DialogResult.Yes Then
                EL.save_error("Undo: YES. Initiating...")

                ' The undo first resets the route row to not completed with an empty RFID. It then
                ' deletes every transaction for this system ID and route ID, so the address can be
                ' serviced again.
                clsDatabase.UpdateDeliveryStatusAndRFIDRouteData(DELIVERY_NOT_COMPLETED, cboStreet.Text, strSelectedHouse, strSelectedSystemID, iSelectedRouteID, "")
                clsDatabase.DeleteBySystemIDandRouteIDTransactions(strSelectedSystemID, iSelectedRouteID)

                EL.save_error("Undo: YES. Complete!")
            Else
                EL.save_error("Undo: NO")

                bCompleteWNoRFID = False
                Exit Sub
            End If
            RefreshDisplay()
            bCompleteWNoRFID = False
            Exit Sub
        End If

        ' The button stays disabled while the database work runs, so a second tap cannot insert a
        ' duplicate transaction.
        picBoxUnsuccessful.Enabled = False
        StatusBar.Text = "Updating database..."
        ' DoEvents lets the status text repaint before the database calls block the UI thread.
        Application.DoEvents()

        Try

            ' When bCompleteWNoRFID is set, the ticket is recorded as completed using
            ' strUnsuccessfulSerialNumber in place of a scanned tag, not as unsuccessful.
            If Not bCompleteWNoRFID Then
                'if the transaction has not been committed
                clsDatabase.UpdateDeliveryStatusRouteData("UNSUCCESSFUL-" & frmUnsuccessful.strUnsuccessfulReason, cboStreet.Text, strSelectedHouse, strSelectedSystemID, iSelectedRouteID)

            Else
                ' For repair tickets the broken cart dialog runs before the transaction is built,
                ' so strComments and strBrokenPart hold its input when they are copied below.
                If strSelectedServiceType = SERVICE_TYPE_REPAIR Then
                    frmBrokenCart.ShowDialog()
                End If
                clsDatabase.UpdateDeliveryStatusAndRFIDRouteData(DELIVERY_COMPLETED, cboStreet.Text, strSelectedHouse, strSelectedSystemID, iSelectedRouteID, strUnsuccessfulSerialNumber)

            End If

            If bGPSEnabled Then
                UpdateGPSPosition(False)
                ' On devices that are neither Intermec nor Motorola, there is no fix flag to
                ' check. A GPS time equal to the last saved one is taken to mean no new position,
                ' so the position is marked "No Fix".
                If Not bIntermecDevice And Not bMotorolaDevice Then
                    'if the device is not any of those devices
                    If strLastSavedGPSDateTime = strGPSDateTime Then
                        'if the gps time has not changed since the last saved position
                        strLatitude = "No Fix"
                        strLongitude = "No Fix"
                        GPSStatus.Text = "No Fix"
                        frmRFIDGPSOptions.txtGPSStatus.Text = "No GPS Fix"
                    Else
                        GPSStatus.Text = "GPS On"
                        frmRFIDGPSOptions.txtGPSStatus.Text = "GPS On"
                    End If
                ElseIf Not GPSReceiver.Fix Then
                    strLatitude = "No Fix"
                    strLongitude = "No Fix"
                    GPSStatus.Text = "No Fix"
                    frmRFIDGPSOptions.txtGPSStatus.Text = "No GPS Fix"
                Else
                    GPSStatus.Text = "GPS On"
                    frmRFIDGPSOptions.txtGPSStatus.Text = "GPS On"
                End If
            Else
                strLatitude = ""
                strLongitude = ""
            End If
            Dim Transaction As New TransactionsInformation
            If bCompleteWNoRFID Then
                Transaction.Status(0) = DELIVERY_COMPLETED
                ' The marker is appended to the comments so these tickets can be told apart from
                ' ones completed with a scanned tag.
                strComments = strComments & "-Completed with serial number."
            Else
                Transaction.Status(0) = "UNSUCCESSFUL-" & frmUnsuccessful.strUnsuccessfulReason
            End If
            Transaction.Address(0) = strSelectedHouse
            ' Worked example: "Recycling Waste" loses " Waste" first and becomes "Recycling", then
            ' "Recycle".
            Transaction.AddressType(0) = cboType.Text.Replace(" Waste", "").Replace("Recycling", "Recycle")
            Transaction.BrokenComments(0) = strComments
            Transaction.BrokenComponent(0) = strBrokenPart
            ' Worked examples: "96 Gallon" is stored as "96" and "2 Yard" as "2".
            Transaction.ContainerSize(0) = cboCartSize.Text.Replace(" Gallon", "").Replace(" Yard", "")
            Transaction.DateTimeValue(0) = Date.Now
            Transaction.Latitude(0) = strLatitude
            Transaction.Longitude(0) = strLongitude
            Transaction.RFID(0) = strUnsuccessfulSerialNumber
            Transaction.RouteID(0) = iSelectedRouteID
            Transaction.ServiceType(0) = strSelectedServiceType
            Transaction.Street(0) = cboStreet.Text
            Transaction.Suffix(0) = strSelectedUnit
            Transaction.SystemID(0) = strSelectedSystemID
            Transaction.UserName(0) = strComputerName
            Transaction.CustomerTixID(0) = strCustomerTixID

            clsDatabase.InsertRecordTransactions(Transaction)
            ' The GPS time is saved only after the insert succeeds, so a failed insert does not
            ' make the next attempt look like a stale fix.
            strLastSavedGPSDateTime = strGPSDateTime
            ' The comment, broken part and serial flags are cleared only on success. After an
            ' exception they carry over to the next attempt.
            strComments = ""
            strBrokenPart = ""
            bCompleteWNoRFID = False
            RefreshDataGrid(True)
            StatusBar.Text = "Ready for next scan."
        Catch ex As Exception
            Dim EL As New ErrorLogger
            EL.save_error("Failed to put cart data into the database!" & vbCrLf & ex.ToString)
            StatusBar.Text = "Transaction Failed!"
        End Try
        picBoxUnsuccessful.Enabled = True
    End Sub

    Private Sub picBoxComments_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picBoxComments.Click
        ' should be working as the add comments button
        Dim Transactions As New TransactionsInformation
        picBoxComments.Enabled = False
        If cboStreet.Text = "" Or strSelectedHouse = "" Then
            MsgBox("Please select an address before adding comments")
        Else
            ' InStr returns the match position, and any nonzero value counts as True, so any
            ' status containing DELIVERY_UNSUCCESSFUL qualifies.
            If strSelectedDeliveryStatus = DELIVERY_COMPLETED Or InStr(strSelectedDeliveryStatus, DELIVERY_UNSUCCESSFUL) Then
                'if the delivery status is completed or unsuccessful
                Transactions = clsDatabase.QueryByAddressTransactions(cboStreet.Text, strSelectedHouse)
                ' Existing comments from the first matching transaction are preloaded so the
                ' dialog can show them.
                strComments = Transactions.BrokenComments(0)
            End If
            frmAddComments.ShowDialog()
            ' Whatever the dialog returns replaces strComments, including any preloaded text.
            strComments = frmAddComments.strAddedComments
        End If
        picBoxComments.Enabled = True
    End Sub

#End Region
#Region "triggers"

    Private Sub dgRouteData_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgRouteData.CurrentCellChanged
        Try

            ' The grid columns are read by position: 0 house, 1 unit, 2 service type, 3 status, 4
            ' cart size, 5 cart type, 6 system ID, 7 RFID, 8 route ID, 9 customer ticket ID.
            ' Reordering the query columns breaks every field here.
            dgRouteData.Select(dgRouteData.CurrentRowIndex)
            Dim CurrentRowIndex As Integer
            CurrentRowIndex = dgRouteData.CurrentRowIndex
            strSelectedDeliveryStatus = dgRouteData.Item(CurrentRowIndex, 3)
            strSelectedServiceType = dgRouteData.Item(CurrentRowIndex, 2)
            strSelectedHouse = dgRouteData.Item(CurrentRowIndex, 0)
            strSelectedRFID = dgRouteData.Item(CurrentRowIndex, 7)
            strSelectedSystemID = dgRouteData.Item(CurrentRowIndex, 6)
            strSelectedUnit = dgRouteData.Item(CurrentRowIndex, 1)
            strSelectedCartSize = dgRouteData.Item(CurrentRowIndex, 4)
            strSelectedCartType = dgRouteData.Item(CurrentRowIndex, 5)
            ' If this conversion throws, the fields set above keep the new row's values while the
            ' ones below keep the previous row's. The exception is only logged.
            iSelectedRouteID = Convert.ToInt64(dgRouteData.Item(CurrentRowIndex, 8))
            strCustomerTixID = dgRouteData.Item(CurrentRowIndex, 9)
            strSelectedStreet = cboStreet.Text
            UpdateCartSizeTypeComboBoxes()
            ' Comments are cleared on every row change so text typed for one address is not saved
            ' with another.
            strComments = ""
        Catch ex As Exception
            Dim EL As New ErrorLogger
            EL.save_error("dgRouteData_CurrentCellChanged Exception: " & vbCrLf & ex.ToString)
        End Try

    End Sub
#End Region

#Region "menu history"

    ''' <summary>
    ''' The reader is disposed only when it exists and is connected. Closing the form follows in
    ''' every case.
    ''' </summary>
    Private Sub FileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileExit.Click
        'when the exit button is clicked
        If RFIDReader Is Nothing Then
            'if there is no rfid reader
            Me.Close()
            Exit Sub

        ElseIf RFIDReader.IsConnected Then
            'if there is a connection to the rfid reader
            RFIDReader.Dispose()
        End If
        Me.Close()
    End Sub

    Private Sub OptionsDisplayAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsDisplayAll.Click
        'when the display odd even button is clicked at the top
        OptionsDisplayAll.Checked = True
        OptionsDisplayEven.Checked = False
        OptionsDisplayOdd.Checked = False
        RefreshDataGrid(False)
        RefreshDisplay()
    End Sub

    Private Sub OptionsDisplayEven_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsDisplayEven.Click
        'when the display even button at the top
        OptionsDisplayAll.Checked = False
        OptionsDisplayEven.Checked = True
        OptionsDisplayOdd.Checked = False
        RefreshDataGrid(False)
        RefreshDisplay()
    End Sub

    Private Sub OptionsDisplayOdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsDisplayOdd.Click
        'when the display odd button
        OptionsDisplayAll.Checked = False
        OptionsDisplayEven.Checked = False
        OptionsDisplayOdd.Checked = True
        RefreshDataGrid(False)
        RefreshDisplay()
    End Sub

    Private Sub AddAddress_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseAddAddress.Click
        'when the add address button is clicked
        bMainFormOnTop = False ' form will be behind when added
        frmAddAddress.ShowDialog()
        bMainFormOnTop = True
        If AddressChangeFlag Then
            'if an address has been changed
            RefreshDisplay()
        End If
    End Sub

    Private Sub DatabaseCartSizesServiceTypes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseCartSizesServiceTypes.Click
        'when the configure sizes and types button is clicked
        frmConfigureSizesTypes.ShowDialog()
        ' The settings edited in the dialog are written first, then read back, so the form uses
        ' the stored values.
        clsDatabase.UpdateSettings(iRFIDPowerLevel, bGPSEnabled, strCartSizes, strCartTypes, strUnsuccessfulReasons, strInventoryStatus, strInventoryLocations)
        ReadConfigurationSettings()
        RefreshDataGrid(False)
    End Sub

    Private Sub FileAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileAbout.Click
        Dim strAbout As String
        strAbout = "Cart Logic " & VersionNumber() & vbCrLf & vbCrLf
        strAbout = strAbout & "Cart Logic is a mobile application used for the collection of cart and address information." & vbCrLf & vbCrLf
        strAbout = strAbout & "Completed Tickets: " & clsDatabase.QueryCountCompletedTransactions & vbCrLf
        strAbout = strAbout & "Unsuccessful Tickets: " & clsDatabase.QueryCountUnsuccessfulTransactions
        MsgBox(strAbout, , "About")
    End Sub

    Private Sub OptionsWriteRFIDTags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsWriteRFIDTags.Click
        frmWriteRFIDTags.ShowDialog()
    End Sub

    Private Sub OptionsRFIDReaderPower_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim strPowerLevel As String, iPowerLevel As Integer
        Dim Val(3) As Int32
        strPowerLevel = ""
        strPowerLevel = InputBox("Please enter the RFID Power (30-100 where 100 is maximum power):  ", "RFID Reader Power", "")
        ' The prompt repeats until a number from 30 to 100 is entered. The repeated prompts
        ' default to 100.
        Do While Not IsNumeric(strPowerLevel) OrElse (CDbl(strPowerLevel) < 30 Or CDbl(strPowerLevel) > 100)
            strPowerLevel = InputBox("Please enter the RFID Power (30-100 where 100 is maximum power):  ", "RFID Reader Power", 100)
        Loop
        ' CInt rounds half to even, so 55.5 becomes 56.
        iPowerLevel = CInt(strPowerLevel)
        ' Only the first field strength value comes from the user. The other three are fixed at
        ' 100.
        Val(0) = iPowerLevel
        Val(1) = 100
        Val(2) = 100
        Val(3) = 100
        RFIDReader.Attributes.FieldStrength = Val
        MsgBox(RFIDReader.Attributes.FieldStrength.ToString)
    End Sub

    Private Sub FileConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileConnectRFIDReader.Click
        'Initializes the RFID Attributes

        RFID_Connect(False)
    End Sub

    ''' <summary>
    ''' The menu check state is flipped by hand here. Including delivered addresses also unchecks
    ''' the uploaded-tickets option, so only one of the two filters is active at a time.
    ''' </summary>
    Private Sub OptionsIncludeDeliveredAddresses_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsIncludeDeliveredAddresses.Click
        Dim strActiveStreet As String
        'when the delivered address button is clicked. This is on the top in the options tab
        If OptionsIncludeDeliveredAddresses.Checked Then
            'if the delivered address button was checked, will display only undelivered addresses
            OptionsIncludeDeliveredAddresses.Checked = False
            strDeliveryFilter = DELIVERY_NOT_COMPLETED
        Else
            'if the delivered address button was not checked, will display all addresses
            OptionsIncludeDeliveredAddresses.Checked = True
            OptionsDisplayUploadedTickets.Checked = False
            ' "%" is passed as the status filter when all statuses are wanted.
            strDeliveryFilter = "%"
        End If
        ' Refilling the street list can change the selected text, so the current street is saved
        ' and restored afterwards.
        strActiveStreet = cboStreet.Text
        If cboRoute.Text = "ALL" Or cboRoute.Text = "" Then
            'if there is no route or it will be ALL will get all the street names from addresses
            If OptionsIncludeDeliveredAddresses.Checked Then
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets)
            Else
                ' otherwise only the streets with undelivered addresses
                UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets)
            End If
        Else
            ' if a route is chosen
            If OptionsIncludeDeliveredAddresses.Checked Then
                'gets all the streets of the route
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteStreets(cboRoute.Text))
            Else
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteOpenTicketsStreets(cboRoute.Text))
            End If
        End If
        cboStreet.Text = strActiveStreet
        RefreshDataGrid(False)
    End Sub

    ''' <summary>
    ''' Showing uploaded tickets unchecks the delivered-addresses option. Turning it off falls back
    ''' to whichever delivered filter is still checked.
    ''' </summary>
    Private Sub OptionsDisplayUploadedTickets_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsDisplayUploadedTickets.Click
        Dim strActiveStreet As String
        'checking if the display ticket buttons is pressed
        If Not OptionsDisplayUploadedTickets.Checked Then
            'if it was not checked, will show only the uploaded tickets
            OptionsDisplayUploadedTickets.Checked = True

            OptionsIncludeDeliveredAddresses.Checked = False
            strDeliveryFilter = DELIVERY_UPLOADED
        Else
            'if it was checked, goes back to the delivered address filter
            OptionsDisplayUploadedTickets.Checked = False
            If OptionsIncludeDeliveredAddresses.Checked Then
                strDeliveryFilter = "%"
            Else
                strDeliveryFilter = DELIVERY_NOT_COMPLETED
            End If
        End If
        ' The current street is kept across the combo refill, the same as in the
        ' delivered-addresses handler.
        strActiveStreet = cboStreet.Text
        If cboRoute.Text = "ALL" Or cboRoute.Text = "" Then
            If OptionsDisplayUploadedTickets.Checked Then
                'if the uploaded tickets are shown will get the streets with uploaded tickets
                UpdateStreetComboBox(clsDatabase.QueryDistinctUploadedStreetsStreets)
            ElseIf OptionsIncludeDeliveredAddresses.Checked Then
                'if the delivered addresses are included will get all the streets
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets)
            Else
                'if the undelivered tickets are just shown
                UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets)
            End If
        Else
            If OptionsDisplayUploadedTickets.Checked Then
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteUploadedStreets(cboRoute.Text))
            ElseIf OptionsIncludeDeliveredAddresses.Checked Then
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteStreets(cboRoute.Text))
            Else
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteOpenTicketsStreets(cboRoute.Text))
            End If
        End If
        cboStreet.Text = strActiveStreet
        RefreshDataGrid(False)
    End Sub

    Private Sub FileExporttoCSV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileExporttoCSV.Click
        ' The export codes used by these handlers are 0 text, 1 CSV, 2 RMO, 3 Google Earth, 4
        ' RMO4, 5 scanned inventory and 6 CSV with customer ID.
        ExportData(1) 'this will change the export type to the CSV format
    End Sub

    Private Sub FileExporttoText_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileExporttoText.Click
        ExportData(0) ' this will export the data to a text format
    End Sub

    Private Sub FileExporttoRMO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileExporttoRMO.Click
        ExportData(2)
    End Sub

    Private Sub FileExporttoRMO4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileExporttoRMO4.Click
        ExportData(4)
    End Sub

    Private Sub FileExportToGoogleEarth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileExportToGoogleEarth.Click
        ExportData(3)
    End Sub

    Private Sub FileExportScannedInventory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileExportScannedInventory.Click
        ExportData(5)
    End Sub

    Private Sub FileImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileImport.Click
        'when the files need to be imported
        ImportData()
    End Sub

    Private Sub FileExporttoCSV_Customer_ID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileExporttoCSV_Customer_ID.Click
        ExportData(6)
    End Sub

    Private Sub FileImportCustomerTickets_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileImportCustomerTickets.Click
        ImportCustomerTicketData()
    End Sub

    Private Sub FileSynchronizeData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FileSynchronizeData.Click

    End Sub


#End Region

#Region "database"

    Private Sub DatabaseClearRouteData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseClearRouteData.Click
        Dim Result As MsgBoxResult
        Result = MsgBox("Are you sure you want to clear all of the route data from the handheld?", vbYesNo)
        If Result = DialogResult.Yes Then
            ' The flag is reset before the password dialog so an earlier acceptance cannot
            ' authorize this delete.
            bPasswordAccepted = False
            frmPasswordEntry.ShowDialog()
            If bPasswordAccepted Then
                ' Route data and streets are both deleted. The street list and grid are then
                ' requeried so nothing deleted stays on screen.
                clsDatabase.DeleteAllRouteData() ' delete all the route information
                clsDatabase.DeleteAllStreets() ' delete all the street information
                If OptionsIncludeDeliveredAddresses.Checked Then
                    'will refresh the street list with the delivered addresses included
                    UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets)
                Else
                    UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets)
                End If
                dgRouteData.DataSource = clsDatabase.QueryByStreetRouteData(cboStreet.Text, strDeliveryFilter)
            End If
        End If
    End Sub

    Private Sub DatabaseClearScannedInventory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseClearScannedInventory.Click
        Dim Result As MsgBoxResult
        Result = MsgBox("Are you sure you want to clear all of the inventory data from the handheld?", vbYesNo)
        If Result = DialogResult.Yes Then
            clsDatabase.DeleteInventory() ' will delete all of the cart inventory information
            frmScanInventory.lstRFIDTags.Items.Clear()
        End If
    End Sub

    Private Sub DatabaseClearCompletedTransactions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseClearCompletedTransactions.Click
        Dim Result As MsgBoxResult
        Result = MsgBox("Are you sure you want to clear all of the completed transactions from the handheld?", vbYesNo)
        If Result = DialogResult.Yes Then
            ' The flag is reset so only a password accepted in this dialog allows the delete.
            bPasswordAccepted = False
            frmPasswordEntry.ShowDialog()
            If bPasswordAccepted Then
                ' Archive must run before the delete, or the completed transactions are lost.
                clsDatabase.Archive() ' archives the transactions before they are deleted
                clsDatabase.DeleteAllTransactions()
            End If
        End If
    End Sub

#End Region

#Region "Options"

    Private Sub OptionsCartService_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsCartService.Click
        'gets the broken cart information
        bMainFormOnTop = False
        frmBrokenCart.ShowDialog()
        bMainFormOnTop = True
    End Sub

    Private Sub OptionsScanInventory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsScanInventory.Click
        frmScanInventory.ShowDialog() 'scans the rfid chips and for the rfid
    End Sub

    Private Sub OptionsDisplayLowtoHigh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsDisplayLowtoHigh.Click
        OptionsDisplayLowtoHigh.Checked = True
        OptionsDisplayHightoLow.Checked = False
        bLowToHigh = True
        RefreshDataGrid(False) 'reorders the low to high
    End Sub

    Private Sub OptionsDisplayHightoLow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsDisplayHightoLow.Click
        OptionsDisplayHightoLow.Checked = True
        OptionsDisplayLowtoHigh.Checked = False
        bLowToHigh = False
        RefreshDataGrid(False) 'reorders the high to low
    End Sub

    ''' <summary>
    ''' Audit mode hides the unsuccessful button and shows submit. It also relaxes the cart size and
    ''' type checks in the unsuccessful handler.
    ''' </summary>
    Private Sub OptionsAuditMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsAuditMode.Click
        'If the option will be in the audit model
        If OptionsAuditMode.Checked Then
            bAuditModeEnabled = False ' disables the audit mode
            OptionsAuditMode.Checked = False
            Me.BackColor = SystemColors.ControlLight
            picBoxSubmit.Visible = False
            picBoxUnsuccessful.Enabled = True
        Else
            'if the audit is enabled
            bAuditModeEnabled = True
            OptionsAuditMode.Checked = True
            Me.BackColor = Color.Orange
            picBoxSubmit.Visible = True
            picBoxUnsuccessful.Enabled = False
        End If
    End Sub

#End Region

#Region "Databse"

    Private Sub DatabaseTransactionHistoryUndo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DatabaseTransactionHistoryUndo.Click
        'when the transaction history should be changed
        bMainFormOnTop = False ' form will be behind
        frmTransactionHistoryUndo.ShowDialog()
        bMainFormOnTop = True
        ' The display is refreshed only if the undo dialog changed an address.
        If AddressChangeFlag Then
            'change the transaction history
            RefreshDisplay()
        End If
    End Sub

    Private Sub OptionsCamera_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsCamera.Click
        If OptionsCamera.Text = "Enable Camera" Then
            'if the camera is off will turn it on
            TurnOnCamera()
        Else
            TurnOffCamera()
        End If
    End Sub

    Private Sub RFIDReader_EventHandlerBattery(ByVal sender As Object, ByVal EvtArgs As Battery_EventArgs) Handles RFIDReader.EventHandlerBattery
        'if the battery of the RFID reader is low
        Select Case EvtArgs.State
            Case Battery_EventArgs.BatteryState.Low
                MsgBox("RFID battery low, please replace soon.")
                StatusBar.Text = "RFID Battery Low"
            Case Battery_EventArgs.BatteryState.Unknown
            Case Battery_EventArgs.BatteryState.Ok
            Case Battery_EventArgs.BatteryState.Full
        End Select
    End Sub
    Private Sub RFIDReader_EventHandlerDeviceConnectState(ByVal sender As Object, ByVal EvtArgs As EVTADV_DeviceConnectStateEventArgs) Handles RFIDReader.EventHandlerDeviceConnectState
        'when the device is connecting or disconnecting
        Select Case EvtArgs.DeviceConnectState
            Case EVTADV_DeviceConnectStateEventArgs.States.Connected
                StatusBar.Text = "RFID Reader Connected"
            Case EVTADV_DeviceConnectStateEventArgs.States.Disconnected
                StatusBar.Text = "RFID Reader Disconnected!"
            Case EVTADV_DeviceConnectStateEventArgs.States.Reconnect
                StatusBar.Text = "RFID Reader Reconnecting..."
        End Select
    End Sub

    ''' <summary>
    ''' The tag event can arrive off the UI thread. While the inventory form is showing, the tag is
    ''' handed to ProcessRFIDInventory through Me.Invoke. Otherwise it only goes into
    ''' lstRFIDTagsRead.
    ''' </summary>
    Private Sub RFIDReader_EventHandlerTag(ByVal sender As Object, ByVal EvtArgs As EVTADV_Tag_EventArgs) Handles RFIDReader.EventHandlerTag
        Dim ReadTag As String = EvtArgs.Tag.ToString
        If frmScanInventory.Visible Then
            Dim d As DelSubProcessRFIDInventory = New DelSubProcessRFIDInventory(AddressOf Me.ProcessRFIDInventory)
            Me.Invoke(d, New Object() {ReadTag})
        Else
            ' A tag already in lstRFIDTagsRead is ignored, so the sound plays only the first time
            ' each tag is read.
            If Not lstRFIDTagsRead.Contains(ReadTag) Then
                lstRFIDTagsRead.Add(ReadTag)
                System.Media.SystemSounds.Hand.Play()
            End If
        End If
    End Sub


#End Region

End Class
