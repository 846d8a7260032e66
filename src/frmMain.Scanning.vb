' Handles the main form's scanning workflow: trigger reads, tag events, the camera and record
' keeping, across two reader stacks. A BRIReader is used when bIntermecDevice is set, the AT570
' libraries are used otherwise, and the bMotorolaDevice branches do nothing. A trigger press
' starts a read and enables tmrReadTags; reader events gather tags into lstRFIDTagsRead, and the
' tick stops the reader, lets ReadRFID keep a single tag in strReturnedRFIDTag and, in audit mode,
' hands it to AuditMode. InsertTransactionRecord and AuditMode turn that tag, the selected address
' fields and the GPS text into a transaction row, update the ticket's delivery status and redraw
' the grid. Inventory scans use the same readers under tmrReadInventory, with BeginRFIDInventory,
' ProcessRFIDInventory and StopRFIDInventory run on the form's thread through Invoke.
Imports System.Media
Imports Intermec.DataCollection.RFID
Imports System.Runtime.InteropServices
Imports Intermec.DataCollection
Imports System.Text.RegularExpressions
Imports Intermec.DataCollection.ImageConditioning
Imports System.Threading
Imports ATLib.net
Imports AT570UHF_NET
Imports AT570CamLib_NET
Imports System.Reflection
Imports System.Media.SystemSounds

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Globals start here "

    ''' <summary>
    ''' Status text written into transaction rows and passed to UpdateDeliveryStatusRouteData when a
    ''' cart is recorded.
    ''' </summary>
    Public Const DELIVERY_COMPLETED As String = "COMPLETED"
    Public Const DELIVERY_UNSUCCESSFUL As String = "UNSUCCESSFUL"
    Public Const SERVICE_TYPE_DELIVERY As String = "DEL"
    Public Const SERVICE_TYPE_REPAIR As String = "REPAIR"

    Public clsDatabase As New Database
    Public GPSReceiver As GPSReceiver

    ''' <summary>
    ''' Relative path; the camera handler resolves it against the current directory with
    ''' Path.GetFullPath before saving snapshots.
    ''' </summary>
    Private Const PICTURES_FOLDER As String = ".\Completed Tickets\Pictures\"

    Public AddressChangeFlag As Boolean

    Public bIntermecDevice, bMotorolaDevice As Boolean

    ''' <summary>
    ''' bRFIDWriteMode sends GetMemoryData data down the write path; bRFIDWriteSuccess is set by
    ''' GetReply on a success reply.
    ''' </summary>
    Public bRFIDWriteMode, bRFIDWriteSuccess As Boolean

    Public bGPSEnabled As Boolean

    ''' <summary>
    ''' Set by GetReply when the reader answers "Multi Read Stop".
    ''' </summary>
    Public bMultiReadStop As Boolean

    ''' <summary>
    ''' Written into each transaction; InsertTransactionRecord replaces both with "No Fix" when
    ''' there is no fix and with empty text when GPS is off.
    ''' </summary>
    Public strLatitude As String = "", strLongitude As String = "", strGPSDateTime As String

    Public strComments, strComputerName As String

    Public strBrokenPart As String = ""

    ''' <summary>
    ''' Shared buffer: the AT570 data event adds each distinct tag, and the non-bMotorolaDevice path
    ''' of ReadRFID reads it and clears it on every outcome.
    ''' </summary>
    Public lstRFIDTagsRead As New List(Of String)

    ''' <summary>
    ''' Chooses between the ascending and the HighToLow route grid queries in RefreshDisplay.
    ''' </summary>
    Private bLowToHigh As Boolean = True

    Private bAuditModeEnabled As Boolean

    Private bCameraConnected As Boolean

    ''' <summary>
    ''' When this is False and the inventory form is hidden, the AT570 key handler ignores hardware
    ''' keys.
    ''' </summary>
    Private bMainFormOnTop As Boolean = True

    ''' <summary>
    ''' Delivery filter passed to every route grid query in RefreshDisplay.
    ''' </summary>
    Private strDeliveryFilter As String = DELIVERY_NOT_COMPLETED

    ''' <summary>
    ''' Tag of the last trigger read. It is cleared when a read starts, set by ReadRFID only when
    ''' exactly one tag was seen, and stored by InsertTransactionRecord and AuditMode.
    ''' </summary>
    Private strReturnedRFIDTag As String

    ''' <summary>
    ''' GPS timestamp text used by the last saved transaction; on AT570 devices, an unchanged
    ''' timestamp at the next save is treated as no fix.
    ''' </summary>
    Private strLastSavedGPSDateTime As String

    Public strSelectedHouse As String

    Public strSelectedUnit As String

    Public strSelectedSystemID As String

    Public strSelectedDeliveryStatus, strSelectedStreet As String, strUnsuccessfulSerialNumber As String = ""

    Public bRepairFormCompleted, bPasswordAccepted, bCompleteWNoRFID As Boolean

    Public CurrentDateTime As Date

    Private strSelectedRFID, strSelectedServiceType, strCustomerTixID As String

    Private iSelectedRouteID As Long

    Private iSelectedListViewIndex, iListViewPreviousIndex As Integer

    ''' <summary>
    ''' Count of new tags shown during the current inventory trigger; BeginRFIDInventory resets it
    ''' to zero.
    ''' </summary>
    Public iTriggerTagsRead As Integer

    Private m_ImageCaptured As Image

#End Region

#Region " Controls "

#End Region

#Region " Intermec RFID Reader"

    'Intermec Camera

    Private Sub RFIDReader_EventHandlerRFIDButton(ByVal sender As Object, ByVal EvtArgs As EVTADV_RFIDButton_EventArgs) Handles RFIDReader.EventHandlerRFIDButton
        'Using the RFID Trigger to Read Tickets and Initiate RFID Inventory scan
        If EvtArgs.ButtonState = EVTADV_RFIDButton_EventArgs.RFIDButtonStates.RFIDButtonDown Then
            ' The write-tag form comes first: while it is visible the trigger validates its input
            ' instead of reading, then the inventory form is checked, then ticket scanning.
            If frmWriteRFIDTags.Visible Then
                frmWriteRFIDTags.ValidateUserInput()
            ElseIf frmScanInventory.Visible Then
                ' Invoke runs BeginRFIDInventory on the thread that owns the form, so its UI
                ' updates stay on that thread whichever thread raised the event.
                Dim beginInventory As New DelSubBeginRFIDInventory(AddressOf BeginRFIDInventory)
                Invoke(beginInventory)
            Else
                'Begin Scan
                If cboCartSize.Text = "" And Not bAuditModeEnabled Then
                    MsgBox("Please select a cart size.")
                ElseIf cboType.Text = "" And Not bAuditModeEnabled Then
                    MsgBox("Please select a cart type")
                Else
                    ' A read already under way is not restarted; only the timer tick ends it.
                    If Not tmrReadTags.Enabled Then
                        picBoxSubmit.Visible = False
                        strReturnedRFIDTag = ""
                        'Blank the status bar before read begins
                        StatusBar.Text = "Reading Tag..."
                        RFIDReader.StartReadingTags("", "", BRIReader.TagReportOptions.First)
                        tmrReadTags.Enabled = True
                    End If
                End If
            End If
        ElseIf EvtArgs.ButtonState = EVTADV_RFIDButton_EventArgs.RFIDButtonStates.RFIDButtonUp Then
            ' Releasing the trigger does not stop the reader; the read keeps running until
            ' tmrReadTags ticks.
            If (Not cboCartSize.Text = "" Or bAuditModeEnabled) And (Not cboType.Text = "" Or bAuditModeEnabled) Then
                'Stop Scan
            Else
                Return
            End If
        End If
    End Sub
#End Region

#Region " AT-570 RFID Reader"
    Private Sub ATIDReader_GetReply(ByVal Reply As String) Handles ATIDReader.GetReply
        ' Any reply of 24 characters or more, long enough to hold a full tag, counts as a
        ' successful write, as do the two literal success replies.
        If Reply = "Success" Or Reply = "OK" Or Reply.Length >= 24 Then
            bRFIDWriteSuccess = True
        ElseIf Reply = "Multi Read Stop" Then
            bMultiReadStop = True
        ElseIf Reply = "Insufficient PDA Power" Then
            ' Low power and overheating only update the status bar; the read is not stopped here.
            StatusBar.Text = "Low Battery, Unable to Read Tags!"
        ElseIf Reply = "Try after cooled" Then
            StatusBar.Text = "RFID Reader overheated!"
        End If
    End Sub

#End Region

#Region " AT-570 ATID Triggers and Camera Button"

    Private Sub ATIDEvents_AT570KeyMsgHandler(ByVal MSGStatus As Long, ByVal KeyStatus As Long, ByVal StatusUpDown As Long) Handles ATIDEvents.AT570KeyMsgHandler
        ' Hardware keys are ignored while another form covers the main form, unless the inventory
        ' form is showing.
        If bMainFormOnTop = False And frmScanInventory.Visible = False Then
            Return
        End If
        'Using the RFID Trigger to Read Tickets and Initiate RFID Inventory scan
        If StatusUpDown = 0 Then
            ' Only key codes 130, 134 and 135 start anything, and only when StatusUpDown is 0;
            ' other keys fall through.
            If KeyStatus = 134 Or KeyStatus = 135 Or KeyStatus = 130 Then
                If frmScanInventory.Visible Then
                    'Begin Scan
                    Dim beginInventory As New DelSubBeginRFIDInventory(AddressOf BeginRFIDInventory)
                    Invoke(beginInventory)
                ElseIf cboCartSize.Text = "" And Not bAuditModeEnabled Then
                    MsgBox("Please select a cart size.")
                ElseIf cboType.Text = "" And Not bAuditModeEnabled Then
                    MsgBox("Please select a cart type")
                Else
                    If Not tmrReadTags.Enabled Then
                        picBoxSubmit.Visible = False
                        strReturnedRFIDTag = ""
                        'Blank the status bar before read begins
                        StatusBar.Text = "Reading Tag..."
                        ' Continuous read: tags arrive through GetMemoryData until the tmrReadTags
                        ' tick calls AT570UHF_Stop.
                        ATIDReader.AT570UHF_ReadEPC_Continuous()
                        tmrReadTags.Enabled = True
                    End If
                End If
            End If
        ElseIf StatusUpDown = 1 Then
            If cboCartSize.Text = "" And cboType.Text = "" Then
                'Stop Scan
            Else
                Return
            End If
        End If
    End Sub

    'AT-570 has no external button for the camera, however we can use a physical button on the PDA
    Private Sub ATIDReader_GetMemoryData(ByVal MemoryData As String) Handles ATIDReader.GetMemoryData
        ' Outside write mode, data is either an inventory read or a trigger read; in write mode it
        ' only accumulates in lstRFIDTagsRead.
        If Not bRFIDWriteMode Then
            'Used to make sure we have at least one full RFID tag, avoids a read exception
            If MemoryData.Length < 24 Then
                Return
            End If
            ' Keeps the last 24 characters as the tag: a 28-character string yields its characters
            ' 5 to 28, and a 24-character string is kept whole.
            Dim rfidTag As String = Microsoft.VisualBasic.Right(MemoryData, 24)

            If frmScanInventory.Visible Then
                'Use delegate for multi-threading the RFID Inventory UI display update
                Dim processInventory As New DelSubProcessRFIDInventory(AddressOf ProcessRFIDInventory)
                ' Inventory reads go to ProcessRFIDInventory on the form's thread and never enter
                ' lstRFIDTagsRead.
                Invoke(processInventory, New Object() {rfidTag})
                Return
            Else
                ' Each distinct tag is added and sounded once, so repeats during a continuous read
                ' do not raise the count that ReadRFID checks.
                If Not lstRFIDTagsRead.Contains(rfidTag) Then
                    lstRFIDTagsRead.Add(rfidTag)
                    System.Media.SystemSounds.Hand.Play()
                End If
            End If
        Else
            'RFID Write data lands here
            Dim rfidTag As String = Microsoft.VisualBasic.Right(MemoryData.ToString, 24)
            If Not lstRFIDTagsRead.Contains(rfidTag) Then
                lstRFIDTagsRead.Add(rfidTag)
            End If
        End If
    End Sub

#End Region

#Region " ATIDCamera Button Event "

    ''' <summary>
    ''' On a snapshot, the captured file is loaded and saved as JPEG under PICTURES_FOLDER, named
    ''' from house, unit and street plus a MMddyyyyHHmmss timestamp. For example, house 12 with no
    ''' unit on Oak St gives 12Oak St_ followed by the timestamp and .jpg. The preview then stops
    ''' until tmrShowCapturedImage restarts it.
    ''' </summary>
    Private Sub ATIDCamera_OnCameraStatus(ByVal EventCode As Integer) Handles ATIDCamera.OnCameraStatus
        'If Event Code = 1 (Take Snapshot Runtime)
        If EventCode = 1 Then
            'Capture Image
            ImageCaptured = New Bitmap(ATIDCamera.GetCaptureName)

            'Save the snapshot to the pictures folder
            m_ImageCaptured.Save(IO.Path.GetFullPath(PICTURES_FOLDER & strSelectedHouse & strSelectedUnit & cboStreet.Text & "_" & DateTime.Now.ToString("MMddyyyyHHmmss") & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)

            'Stop Capture Preview
            Me.ATIDCamera.PreviewStop()

            'Show the Snapshot until the display timer ticks
            Me.tmrShowCapturedImage.Enabled = True
        End If
    End Sub

#End Region

#Region " Show Captured Image Timer Event "
    'When a snapshot is taken, the Snapshot is displayed until the timer ticks

    Private Sub tmrShowCapturedImage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrShowCapturedImage.Tick
        ' Disabled first so the preview is restarted once per snapshot.
        Me.tmrShowCapturedImage.Enabled = False

        ' The preview restarts only if the camera is still connected; TurnOffCamera clears
        ' bCameraConnected, so a late tick does nothing.
        If bCameraConnected Then
            If bIntermecDevice Then
                Me.Imager.VideoRunning = True
                Me.Imager.Enabled = True
            ElseIf bMotorolaDevice Then
                'do nothing
            Else
                Me.ATIDCamera.PreviewStart()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The timer's interval sets how long a trigger read lasts. The reader is stopped before the
    ''' tags are counted, and the timer is disabled first so each press is handled once, even while
    ''' a message box of this tick is up.
    ''' </summary>
    Private Sub tmrReadTags_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrReadTags.Tick
        'Disable the timer
        Me.tmrReadTags.Enabled = False
        If bIntermecDevice Then
            'Stop Reading Tag
            Me.RFIDReader.StopReadingTags()
        ElseIf bMotorolaDevice Then
            'do nothing
        Else
            Me.ATIDReader.AT570UHF_Stop()
        End If

        ReadRFID()
        ' DoEvents lets the status text set by ReadRFID paint before AuditMode can open message
        ' boxes.
        Application.DoEvents()
        ' AuditMode runs only when ReadRFID kept exactly one tag; an empty tag means none or
        ' several were read.
        If bAuditModeEnabled And strReturnedRFIDTag <> "" Then
            AuditMode()
        End If
    End Sub

    ''' <summary>
    ''' The interval sets how long an inventory scan runs; the timer fires once, because
    ''' StopRFIDInventory disables it.
    ''' </summary>
    Private Sub tmrReadInventory_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrReadInventory.Tick
        'Use delegate for multi-threading the RFID Inventory UI display update
        Dim stopInventory As New DelSubStopRFIDInventory(AddressOf StopRFIDInventory)
        Invoke(stopInventory)
    End Sub

#End Region

#Region " Camera "

    'Turn On the camera, start to preview the streaming video to Picturebox
    Private Sub TurnOnCamera()
        ' The menu text toggles with TurnOffCamera, which sets it back.
        OptionsCamera.Text = "Disable Camera"
        If bIntermecDevice Then
            With Me
                .PictureBox.Visible = True
                .lblCamera.Visible = True
                .dgRouteData.Visible = False
            End With

            ' The imager renders live video into PictureBox at VGA resolution.
            Me.Imager = New Imager(Me.PictureBox, Intermec.DataCollection.Imager.PictureResolutionSize.VGA)
            ' configure the Imager object as you see fit

            If (Me.Imager.ImageConditioningAvailable) Then

                ' Live preview uses subsampling 2 to reduce the video stream, while snapshots keep
                ' full resolution with JPEG_75 output compression.
                Me.Imager.ImageConditioning.Subsampling = ImageConditioning.SubsamplingValue.Subsampling_2

                Me.Imager.SnapShotConditioning.Subsampling = ImageConditioning.SubsamplingValue.None
                Me.Imager.SnapShotConditioning.OutputCompression = ImageConditioning.OutputCompressionValue.JPEG_75

            End If

            Me.Imager.VideoRunning = True
            ' Connection state follows the imager's Enabled property, which TurnOffCamera and the
            ' display timer check.
            Me.bCameraConnected = Me.Imager.Enabled
        ElseIf bMotorolaDevice Then
            'do nothing
        Else
            Me.ATIDCamera = New AT570CamLib_NET.AT570CamLib
            ' OpenEx binds the camera to the PictureBox window handle; on failure the picture box
            ' stays hidden and the grid stays visible.
            Me.bCameraConnected = Me.ATIDCamera.OpenEx(Me.PictureBox.Handle)
            If Not Me.bCameraConnected Then
                MsgBox("Error connecting to the camera!")
            Else
                With Me
                    .PictureBox.Visible = True
                    .lblCamera.Visible = True
                    .dgRouteData.Visible = False
                End With

                'Start Capture Preview
                Me.ATIDCamera.PreviewStart()
            End If
        End If
    End Sub

    'Dispose the Imager object, close preview and camera
    Private Sub TurnOffCamera()
        ' Tears down only a connected camera; with bCameraConnected False, only the menu text
        ' changes.
        OptionsCamera.Text = "Enable Camera"
        If bIntermecDevice Then
            If Me.bCameraConnected Then
                ' Disposes an existing imager; the Imager field itself is not cleared here.
                If Me.Imager Is Nothing Then
                Else
                    Me.Imager.Dispose()
                End If
                Me.PictureBox.Invalidate()
                With Me
                    .PictureBox.Visible = False
                    .lblCamera.Visible = False
                    .dgRouteData.Visible = True
                End With
                Me.bCameraConnected = False
            End If
        ElseIf bMotorolaDevice Then
            'do nothing
        Else
            If Me.bCameraConnected Then
                'Stop Capture Preview
                Me.tmrShowCapturedImage.Enabled = False
                Me.ATIDCamera.PreviewStop()
                Me.ATIDCamera.Close()

                'Do not leave old picture lying on form
                Me.PictureBox.Invalidate()

                'Make the PictureBox Hidden
                With Me
                    .PictureBox.Visible = False
                    .lblCamera.Visible = False
                    .dgRouteData.Visible = True
                End With

                'Destroy Object Camera Instance
                Me.ATIDCamera = Nothing

                ' Cleared last so the display timer and later calls treat the camera as closed.
                Me.bCameraConnected = False
            End If
        End If
    End Sub

#End Region

#Region " Insert Transaction "

#Region " Update GPS "
#End Region

    ''' <summary>
    ''' Records the current trigger read as a completed transaction for the selected address. It
    ''' refreshes GPS first when enabled, clears the broken-cart dialog, marks the ticket completed
    ''' outside audit mode, and redraws the grid.
    ''' </summary>
    Private Sub InsertTransactionRecord()
        Dim transaction As New TransactionsInformation

        'Only get new GPS coordinates if GPS is enabled
        If bGPSEnabled Then
            UpdateGPSPosition(False)
            ' On AT570 devices, a fix is judged by whether the GPS timestamp moved since the last
            ' saved transaction; if strGPSDateTime equals strLastSavedGPSDateTime, the coordinates
            ' are replaced by No Fix.
            If Not bIntermecDevice And Not bMotorolaDevice Then
                If strLastSavedGPSDateTime = strGPSDateTime Then
                    strLatitude = "No Fix"
                    strLongitude = "No Fix"
                    GPSStatus.Text = "No Fix"
                    frmRFIDGPSOptions.txtGPSStatus.Text = "No GPS Fix"
                Else
                    GPSStatus.Text = "GPS On"
                    frmRFIDGPSOptions.txtGPSStatus.Text = "GPS On"
                End If
            Else
                ' Devices flagged bIntermecDevice or bMotorolaDevice ask GPSReceiver.Fix directly.
                If Not GPSReceiver.Fix Then
                    strLatitude = "No Fix"
                    strLongitude = "No Fix"
                    GPSStatus.Text = "No Fix"
                    frmRFIDGPSOptions.txtGPSStatus.Text = "No GPS Fix"
                Else
                    GPSStatus.Text = "GPS On"
                    frmRFIDGPSOptions.txtGPSStatus.Text = "GPS On"
                End If
            End If
        Else
            ' With GPS off, coordinates are stored as empty text rather than No Fix.
            strLatitude = ""
            strLongitude = ""
        End If

        ' Each field array is filled at index 0 only, so InsertRecordTransactions receives one
        ' row.
        transaction.Address(0) = strSelectedHouse
        ' Combo text is shortened for storage: " Waste" is removed wherever it appears and
        ' Recycling becomes Recycle.
        transaction.AddressType(0) = cboType.Text.Replace(" Waste", "").Replace("Recycling", "Recycle")
        transaction.BrokenComments(0) = strComments
        transaction.BrokenComponent(0) = strBrokenPart
        ' Units are stripped, so 96 Gallon is stored as 96 and 2 Yard as 2.
        transaction.ContainerSize(0) = cboCartSize.Text.Replace(" Gallon", "").Replace(" Yard", "")
        transaction.DateTimeValue(0) = System.DateTime.Now
        transaction.Latitude(0) = strLatitude
        transaction.Longitude(0) = strLongitude
        transaction.RFID(0) = strReturnedRFIDTag
        transaction.RouteID(0) = iSelectedRouteID
        transaction.ServiceType(0) = strSelectedServiceType
        transaction.Status(0) = DELIVERY_COMPLETED
        transaction.Street(0) = cboStreet.Text
        transaction.Suffix(0) = strSelectedUnit
        transaction.SystemID(0) = strSelectedSystemID
        transaction.UserName(0) = strComputerName
        transaction.CustomerTixID(0) = strCustomerTixID

        'Insert a New Transaction
        clsDatabase.InsertRecordTransactions(transaction)

        ' Saved only after the insert, so the next call can tell whether the GPS timestamp has
        ' advanced.
        strLastSavedGPSDateTime = strGPSDateTime

        'Reset the custom dialog box to it's default values
        frmBrokenCart.txtComments.Text = ""
        frmBrokenCart.lstDamage.SelectedIndex = 0
        strComments = ""
        strBrokenPart = ""
        Application.DoEvents()

        'Update ticket as delivered in database, skip if in audit mode
        If bAuditModeEnabled Then
        Else
            ' In audit mode, AuditMode performs this status update itself after this method
            ' returns.
            clsDatabase.UpdateDeliveryStatusRouteData(DELIVERY_COMPLETED, cboStreet.Text, strSelectedHouse, strSelectedSystemID, iSelectedRouteID)
        End If

        RefreshDataGrid(True)
    End Sub

    ''' <summary>
    ''' Compares the tag just read with the tag on file for the selected address and records the
    ''' outcome, asking the operator when the tag belongs elsewhere or is unknown. It then marks the
    ''' ticket completed and refreshes the grid; any exception is shown in a message box rather than
    ''' propagated.
    ''' </summary>
    Private Sub AuditMode()
        Dim routeData As New RouteDataInformation
        Dim transaction As New TransactionsInformation
        Dim iMsgBoxResult As MsgBoxResult

        'Db query data instances
        Try
            'Query DB for the rfid tag
            routeData = clsDatabase.QueryRFIDRouteData(strReturnedRFIDTag)

            ' The lookup has already run, but with no tag on file for the address there is nothing
            ' to compare, so nothing is recorded or updated.
            If strSelectedRFID = "" Then
                MsgBox("Error, no RFID tag currently associated with this address!")
                Return
            End If

            ' A match records the transaction directly, without refreshing GPS, so the last stored
            ' coordinates are reused.
            If strReturnedRFIDTag = strSelectedRFID Then
                MsgBox("Cart found at correct address")

                transaction.Address(0) = strSelectedHouse
                transaction.AddressType(0) = cboType.Text.Replace(" Waste", "").Replace("Recycling", "Recycle")
                transaction.BrokenComments(0) = strComments
                transaction.BrokenComponent(0) = strBrokenPart
                transaction.ContainerSize(0) = cboCartSize.Text.Replace(" Gallon", "").Replace(" Yard", "")
                transaction.DateTimeValue(0) = System.DateTime.Now
                transaction.Latitude(0) = strLatitude
                transaction.Longitude(0) = strLongitude
                transaction.RFID(0) = strReturnedRFIDTag
                transaction.RouteID(0) = iSelectedRouteID
                transaction.ServiceType(0) = strSelectedServiceType
                transaction.Status(0) = DELIVERY_COMPLETED
                transaction.Street(0) = cboStreet.Text
                transaction.Suffix(0) = strSelectedUnit
                transaction.SystemID(0) = strSelectedSystemID
                transaction.UserName(0) = strComputerName
                transaction.CustomerTixID(0) = strCustomerTixID

                clsDatabase.InsertRecordTransactions(transaction)
            Else
                ' routeData.Length counts the addresses holding this tag: one means it belongs
                ' elsewhere, zero means it is unknown, and more stops without changes.
                If routeData.Length = 1 Then
                    iMsgBoxResult = MsgBox("Cart should be at " & routeData.House(0) & " " & routeData.Street(0) & vbNewLine & "Do you want to assign this cart to " & strSelectedHouse & " " & cboStreet.Text & "?", MsgBoxStyle.YesNo, Nothing)
                    If iMsgBoxResult = MsgBoxResult.Yes Then
                        ' Yes goes through InsertTransactionRecord, which refreshes GPS and
                        ' redraws the grid; No inserts a row built from the current fields
                        ' directly.
                        InsertTransactionRecord()
                    Else
                        'Insert Transaction record with the new RFID tag read instead
                        transaction.Address(0) = strSelectedHouse
                        transaction.AddressType(0) = cboType.Text.Replace(" Waste", "").Replace("Recycling", "Recycle")
                        transaction.BrokenComments(0) = strComments
                        transaction.BrokenComponent(0) = strBrokenPart
                        transaction.ContainerSize(0) = cboCartSize.Text.Replace(" Gallon", "").Replace(" Yard", "")
                        transaction.DateTimeValue(0) = System.DateTime.Now
                        transaction.Latitude(0) = strLatitude
                        transaction.Longitude(0) = strLongitude
                        transaction.RFID(0) = strReturnedRFIDTag
                        transaction.RouteID(0) = iSelectedRouteID
                        transaction.ServiceType(0) = strSelectedServiceType
                        transaction.Status(0) = DELIVERY_COMPLETED
                        transaction.Street(0) = cboStreet.Text
                        transaction.Suffix(0) = strSelectedUnit
                        transaction.SystemID(0) = strSelectedSystemID
                        transaction.UserName(0) = strComputerName
                        transaction.CustomerTixID(0) = strCustomerTixID

                        clsDatabase.InsertRecordTransactions(transaction)
                    End If
                ElseIf routeData.Length = 0 Then
                    ' Answering No records no transaction, but the ticket is still marked
                    ' completed below.
                    iMsgBoxResult = MsgBox("RFID Tag not found in the database!" & vbNewLine & "Do you want to assign this cart to " & strSelectedHouse & " " & cboStreet.Text & "?", MsgBoxStyle.YesNo, Nothing)
                    If iMsgBoxResult = MsgBoxResult.Yes Then
                        InsertTransactionRecord()
                    End If
                Else
                    'Length = 2, or more than one address contains the same RFID tag
                    MsgBox("Error, tag assigned to multiple addresses, please fix import data!")
                    ' Returns before the status update and the grid refresh.
                    Return
                End If
            End If

            'Update ticket as delivered in database
            clsDatabase.UpdateDeliveryStatusRouteData(DELIVERY_COMPLETED, cboStreet.Text, strSelectedHouse, strSelectedSystemID, iSelectedRouteID)

            'Retain last selected list view index
            iListViewPreviousIndex = iSelectedListViewIndex
            'Data grid Refresh so that it updates the status of the latest delivery
            RefreshDataGrid(True)

        Catch excThis As Exception
            ' ToString includes the exception type and stack trace in the message.
            MsgBox("Audit Mode Error: " & vbNewLine & excThis.ToString)
        End Try
    End Sub

#End Region

#Region " StatusBar "

    ''' <summary>
    ''' Settles a trigger read from lstRFIDTagsRead. More than one tag, or none, only sets a status
    ''' message; exactly one becomes strReturnedRFIDTag, is shown in the status bar, and, outside
    ''' audit mode, shows the submit picture.
    ''' </summary>
    Private Sub ReadRFID()
        If bMotorolaDevice Then
            'do nothing
        Else
            ' Several tags from one trigger cannot be told apart, so all are dropped and the
            ' operator must read again.
            If lstRFIDTagsRead.Count > 1 Then
                StatusBar.Text = "Multiple tags read, please retry"
                lstRFIDTagsRead.Clear()
                Return
            ElseIf lstRFIDTagsRead.Count = 1 Then
                If bAuditModeEnabled Then
                Else
                    picBoxSubmit.Visible = True
                End If
            Else
                StatusBar.Text = "No Tags Found!"
                lstRFIDTagsRead.Clear()
                Return
            End If
            ' Reached only with exactly one tag, so index 0 is that tag.
            strReturnedRFIDTag = lstRFIDTagsRead.Item(0)
            StatusBar.Text = strReturnedRFIDTag
            lstRFIDTagsRead.Clear()
        End If
    End Sub

#End Region

#Region " RFID Inventory "

    ''' <summary>
    ''' Called through Invoke from GetMemoryData; reads that arrive after the inventory timer stops,
    ''' or while the form is hidden, are dropped.
    ''' </summary>
    Public Sub ProcessRFIDInventory(ByVal rfidtag As String)
        'Only accept a full 24 character RFID tag
        If frmScanInventory.Visible And tmrReadInventory.Enabled Then
            If rfidtag.Length <> 24 Then
                Return
            End If

            'Don't display a duplicate tag read in the UI
            If Not clsDatabase.QueryDuplicateRFIDInventory(rfidtag) Then
                'Display unique tag to UI
                frmScanInventory.lstRFIDTags.Items.Add(rfidtag)
                ' iScannedInventoryCount keeps growing across triggers, while iTriggerTagsRead
                ' counts only this trigger's new tags.
                frmScanInventory.iScannedInventoryCount += 1
                frmScanInventory.txtRFIDTagsScanned.Text = CStr(frmScanInventory.iScannedInventoryCount)
                iTriggerTagsRead += 1
                frmScanInventory.txtTriggerRFIDTagsRead.Text = CStr(iTriggerTagsRead)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a timed inventory scan: resets the per-trigger count, starts the reader, enables
    ''' tmrReadInventory, whose tick stops it, and clears the displayed list.
    ''' </summary>
    Private Sub BeginRFIDInventory()
        If tmrReadInventory.Enabled Then
            'If the timer is already running, disable the trigger
            Return
        End If

        iTriggerTagsRead = 0
        frmScanInventory.txtTriggerRFIDTagsRead.Text = "0"

        If bIntermecDevice Then
            RFIDReader.StartReadingTags("", "", BRIReader.TagReportOptions.First)
        ElseIf bMotorolaDevice Then
            'do nothing
        Else
            ' Clearing write mode makes GetMemoryData send reads to ProcessRFIDInventory rather
            ' than down the write path.
            bRFIDWriteMode = False
            ATIDReader.AT570UHF_ReadEPC_Continuous()
        End If

        ' Enabling the timer also opens ProcessRFIDInventory's gate, which accepts tags only while
        ' the timer runs.
        tmrReadInventory.Enabled = True
        frmScanInventory.lblStatus.Text = "Status: Reading..."
        ' Clears the previous trigger's tags from the list; the form's running scanned count is
        ' kept.
        frmScanInventory.lstRFIDTags.Items.Clear()
        Application.DoEvents()
    End Sub

    Private Sub StopRFIDInventory()
        ' Disabled first, which also closes ProcessRFIDInventory's gate so late reads are ignored.
        tmrReadInventory.Enabled = False

        If bIntermecDevice Then
            'Stop Reading Tag
            RFIDReader.StopReadingTags()
        ElseIf bMotorolaDevice Then
            'do nothing
        Else
            ATIDReader.AT570UHF_Stop()
        End If

        frmScanInventory.lblStatus.Text = "Status: Reading Complete"
        Application.DoEvents()
    End Sub
#End Region

#Region " RFID Connect "
    ''' <summary>
    ''' Creates or reopens the reader connection; failures only set the status bar text. With
    ''' reconnect True on AT570, it reuses the existing object and acts only when the reader reports
    ''' itself open.
    ''' </summary>
    Private Sub RFID_Connect(Optional ByVal reconnect As Boolean = False)
        If bIntermecDevice Then
            Try
                StatusBar.Text = "Connecting to RFID Reader..."
                Me.RFIDReader = New BRIReader(Me, "TCP://127.0.0.1")
                Application.DoEvents()
            Catch excThis As Exception
                StatusBar.Text = "RFID reader connection failed!"
            End Try
        ElseIf bMotorolaDevice Then
            'do nothing
        Else
            If reconnect = False Then
                'Create new ATID objects
                Try
                    StatusBar.Text = "Connecting to RFID Reader..."
                    ' The AT570 calls run in order: power on, pass the window handle, open, then
                    ' set scan time 0; after them ATIDEvents is created, which raises
                    ' AT570KeyMsgHandler.
                    ATIDReader = New AT570UHF_NET.AT570UHF_NET
                    ATIDReader.AT570UHF_PowerON()

                    ATIDReader.AT570UHF_HWND()

                    ATIDReader.AT570UHF_Open()
                    ATIDReader.AT570UHF_SET_ScanTime(0)

                    ATIDEvents = New ATLib.net.CAT570Scan
                    ATIDEvents.AT_OSKey1_HWND_Net()

                Catch excThis As Exception
                    StatusBar.Text = "RFID reader connection failed!"
                End Try
            Else
                'Try to use old ATID IDs to reconnect to the RFID reader
                Try
                    ' If the reader is not open, nothing is attempted; if ATIDReader was never
                    ' created, the member access throws and the catch reports the failure.
                    If ATIDReader.AT570UHF_IsOpen Then
                        StatusBar.Text = "Attempting RFID Reconnect..."

                        ' Stopped and closed before reopening, so any continuous read ends first.
                        ATIDReader.AT570UHF_Stop()
                        ATIDReader.AT570UHF_Close()

                        'Try to re-open communications with RFID reader using the AT570 SDK
                        ATIDReader.AT570UHF_HWND()

                        ATIDReader.AT570UHF_Open()
                        ATIDReader.AT570UHF_SET_ScanTime(0)
                    End If
                Catch excThis As Exception
                    StatusBar.Text = "RFID reader connection failed!"
                End Try
            End If
        End If
    End Sub
#End Region

#Region " Version Number "
    Public Function VersionNumber() As String
        Dim ver As Version = Assembly.GetExecutingAssembly().GetName().Version
        Return ver.Major.ToString() + "." + ver.Minor.ToString() + "." + ver.Build.ToString()
    End Function
#End Region

#Region " Refresh Display "

    ''' <summary>
    ''' Rebuilds the street list for the chosen route and delivered-address option. It then binds
    ''' the grid to the query that matches the sort order and the all, even or odd option, and
    ''' restores the street the user had selected.
    ''' </summary>
    Private Sub RefreshDisplay()
        ' This local hides the form field of the same name; it holds the street text from before
        ' UpdateStreetComboBox refills the list.
        Dim strSelectedStreet As String = cboStreet.Text

        'Fill cboStreet with distinct route and filter info
        If cboRoute.Text = "" Or cboRoute.Text = "ALL" Then
            ' With no route or ALL chosen, the route-independent street queries are used; the
            ' checked option decides whether delivered addresses are included.
            If OptionsIncludeDeliveredAddresses.Checked = True Then
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets())
            Else
                UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets())
            End If

        Else
            If OptionsIncludeDeliveredAddresses.Checked = True Then
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteStreets(cboRoute.Text))
            Else
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteOpenTicketsStreets(cboRoute.Text))
            End If
        End If

        'Data grid Refresh so that it updates the status of the latest delivery
        If bLowToHigh Then
            ' If none of the three display options is checked, the grid keeps its previous data
            ' source.
            If OptionsDisplayAll.Checked = True Then
                dgRouteData.DataSource = clsDatabase.QueryByStreetRouteData(cboStreet.Text, strDeliveryFilter)
            ElseIf OptionsDisplayEven.Checked = True Then
                dgRouteData.DataSource = clsDatabase.QueryByStreetEvenRouteData(cboStreet.Text, strDeliveryFilter)
            ElseIf OptionsDisplayOdd.Checked = True Then
                dgRouteData.DataSource = clsDatabase.QueryByStreetOddRouteData(cboStreet.Text, strDeliveryFilter)
            End If
        Else
            If OptionsDisplayAll.Checked = True Then
                dgRouteData.DataSource = clsDatabase.QueryByStreetHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
            ElseIf OptionsDisplayEven.Checked = True Then
                dgRouteData.DataSource = clsDatabase.QueryByStreetEvenHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
            ElseIf OptionsDisplayOdd.Checked = True Then
                dgRouteData.DataSource = clsDatabase.QueryByStreetOddHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
            End If
        End If

        ' An empty saved street is not written back.
        If strSelectedStreet <> "" Then
            cboStreet.Text = strSelectedStreet
        End If

        ' Cleared once the display matches the current selection.
        AddressChangeFlag = False
    End Sub

#End Region

End Class
