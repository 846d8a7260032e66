' Starts the application as a single instance and runs the main form's startup, shutdown and
' service actions for a cart route handheld. On load it asks for the date and time if the clock
' year is below a fixed year. It then fills the street list and route grid and decides whether the
' device is Intermec, Motorola or driven through the ATID libraries. After that it connects RFID
' and GPS, reads settings, creates working folders and prunes old exports. The device flags set on
' load choose which reader and camera objects the camera button and the closing handler touch. The
' submit button checks the scanned RFID tag against the transactions database, then records a
' transaction for the selected address under rules that differ by service type.
Imports System.Text.RegularExpressions
Imports Intermec.DataCollection
Imports System.Collections.Generic
Imports System.Net.Sockets
Imports System.Drawing
Imports ErikEJ.SqlCe
Imports System.Threading.ThreadPool
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents OptionsDisplayUploadedTickets As System.Windows.Forms.MenuItem
    Friend WithEvents FileExporttoCSV_Customer_ID As System.Windows.Forms.MenuItem
    Friend WithEvents FileImportCustomerTickets As System.Windows.Forms.MenuItem
    Friend WithEvents ServiceCentersMenu As System.Windows.Forms.MenuItem
    Friend WithEvents menuRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProgramSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRFIDGPSOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSyncTickets As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpCartsInv As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Which of these reader objects is used depends on the flags set in frmMain_Load. The Intermec
    ''' reader and imager are used when bIntermecDevice is set. The ATID reader, camera and key
    ''' events are used when neither Intermec nor Motorola was detected.
    ''' </summary>
    Public WithEvents RFIDReader As Intermec.DataCollection.RFID.BRIReader
    Private WithEvents Imager As Intermec.DataCollection.Imager
    Public WithEvents ATIDReader As AT570UHF_NET.AT570UHF_NET
    Private WithEvents ATIDCamera As AT570CamLib_NET.AT570CamLib
    Private WithEvents ATIDEvents As ATLib.net.CAT570Scan

#Region "ImageCaptured"
    ''' <summary>
    ''' Stores and returns the image through m_ImageCaptured with no conversion.
    ''' </summary>
    Public Property ImageCaptured() As System.Drawing.Image
        Get
            Return m_ImageCaptured
        End Get
        Set(ByVal Value As System.Drawing.Image)
            m_ImageCaptured = Value
        End Set
    End Property 'ImageCaptured
#End Region

#Region "API Calls"
    Private Const SPI_GETPLATFORMTYPE As UInt32 = 257
    Private Const SPI_GETOEMINFO As UInt32 = 258

    <Runtime.InteropServices.DllImport("coredll.dll", CharSet:=Runtime.InteropServices.CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function SystemParametersInfo(ByVal uiAction As UInt32, ByVal uiParam As UInt32, ByVal pvParam As System.Text.StringBuilder, ByVal fWinIni As UInt32) As Integer
    End Function

    <Runtime.InteropServices.DllImport("coredll.dll", SetLastError:=True)> _
    Private Shared Function SetSystemTime(ByRef lpSystemTime As SYSTEMTIME) As Boolean
    End Function

    ''' <summary>
    ''' Passes a 128-character buffer and its capacity to SystemParametersInfo and returns what the
    ''' API wrote. A zero return becomes an ApplicationException, so the platform and emulator
    ''' properties below throw on failure.
    ''' </summary>
    Private Shared Function GetSystemParameter(ByVal uiParam As UInt32) As String
        Dim sb As _
            System.Text.StringBuilder = New System.Text.StringBuilder(128)
        If SystemParametersInfo(uiParam, _
            CUInt(sb.Capacity), _
            sb, 0) = 0 Then
            Throw New ApplicationException( _
                "Failed to get system parameter")
        End If
        Return sb.ToString
    End Function

    Public Shared Function GetPlatformType() As String
        Return GetSystemParameter(SPI_GETPLATFORMTYPE)
    End Function

    Public Shared Function GetOEMInfo() As String
        Return GetSystemParameter(SPI_GETOEMINFO)
    End Function

    ''' <summary>
    ''' The presence of Phone.dll in the Windows folder is taken as the sign of a radio. This check
    ''' alone separates the Classic and Professional properties below.
    ''' </summary>
    Public Shared Function GetHasRadio() As Boolean
        Return IO.File.Exists("\Windows\Phone.dll")
    End Function


    Public Shared ReadOnly Property IsDesktopWindows() As Boolean
        Get
            Return Not (Environment.OSVersion.Platform = PlatformID.WinCE)
        End Get
    End Property

    Public Shared ReadOnly Property IsWindowsCE() As Boolean
        Get
            Return Environment.OSVersion.Platform = PlatformID.WinCE
        End Get
    End Property

    ''' <summary>
    ''' These properties query the OS again on every read, since no result is cached. Each compares
    ''' the returned text for exact equality.
    ''' </summary>
    Public Shared ReadOnly Property IsWindowsMobileStandard() _
        As Boolean
        Get
            Return IsWindowsCE AndAlso _
                GetPlatformType() = "SmartPhone"
        End Get
    End Property

    Public Shared ReadOnly Property IsWindowsMobileClassic() _
        As Boolean
        Get
            Return IsWindowsCE AndAlso Not GetHasRadio() _
                AndAlso GetPlatformType() = "PocketPC"
        End Get
    End Property

    Public Shared ReadOnly Property IsWindowsMobileProfessional() _
        As Boolean
        Get
            Return IsWindowsCE AndAlso GetHasRadio() _
                AndAlso GetPlatformType() = "PocketPC"
        End Get
    End Property

    Public Shared ReadOnly Property IsEmulator() As Boolean
        Get
            Return IsWindowsCE AndAlso GetOEMInfo() = _
                "Microsoft DeviceEmulator"
        End Get
    End Property

#End Region

#Region "Form Loading and Events"

    ''' <summary>
    ''' Application.Run blocks until the form closes, so the SingleInstance object stays alive for
    ''' the whole run and is disposed afterwards. When another instance is reported, only a message
    ''' is shown and no form is started.
    ''' </summary>
    Shared Sub Main()
        Using s As SingleInstance = New SingleInstance
            If s.IsSingleInstance Then
                Application.Run(frmMain)
            Else
                MsgBox("Error, multiple instances of Cart Logic are not allowed!")
            End If
        End Using
    End Sub

    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim intResult As Integer = 0
        ' Cancel sets e.Cancel below, which keeps the form open and skips all device and database
        ' shutdown.
        intResult = MsgBox("Are you sure you want to exit the program?", MsgBoxStyle.OkCancel)
        If intResult = MsgBoxResult.Ok Then
            Application.DoEvents()
            If bGPSEnabled = True Then
                GPSReceiver.Close()
                GPSReceiver = Nothing
            End If

            ' On Intermec the reader reference is dropped and the imager is disposed only if a
            ' camera was connected and the imager exists.
            If bIntermecDevice = True Then
                RFIDReader = Nothing
                If bCameraConnected = True Then
                    If Imager Is Nothing Then
                    Else
                        Imager.Dispose()
                    End If
                End If
            ElseIf bMotorolaDevice = False Then
                ' The ATID reader is closed and powered off only when it reports open. Otherwise
                ' the field keeps its reference.
                If ATIDReader.AT570UHF_IsOpen() = True Then
                    ATIDReader.AT570UHF_Close()
                    ATIDReader.AT570UHF_PowerOFF()
                    ATIDReader = Nothing
                End If
                ATIDEvents.AT_OSKey1_HWND_Net_Close()
                If bCameraConnected Then
                    ATIDCamera.PreviewStop()
                    ATIDCamera.Close()
                    ATIDCamera = Nothing
                End If
                ATIDEvents = Nothing
            End If
            ' The widths of nine RouteData grid columns are saved through clsDatabase before the
            ' connection is closed and disposed on the next step.
            clsDatabase.UpdateColWidthSettings(dgRouteData.TableStyles("RouteData").GridColumnStyles("House").Width, _
                                   dgRouteData.TableStyles("RouteData").GridColumnStyles("Unit").Width, _
                                   dgRouteData.TableStyles("RouteData").GridColumnStyles("CartSize").Width, _
                                   dgRouteData.TableStyles("RouteData").GridColumnStyles("CartType").Width, _
                                   dgRouteData.TableStyles("RouteData").GridColumnStyles("ServiceType").Width, _
                                   dgRouteData.TableStyles("RouteData").GridColumnStyles("TicketStatus").Width, _
                                   dgRouteData.TableStyles("RouteData").GridColumnStyles("RFID").Width, _
                                   dgRouteData.TableStyles("RouteData").GridColumnStyles("SystemID").Width, _
                                   dgRouteData.TableStyles("RouteData").GridColumnStyles("RouteID").Width)
            clsDatabase.CloseAndDisposeConnection()
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errorhandler
        ' wYear stays 0 unless the clock is corrected below.
        Dim systime As SYSTEMTIME = New SYSTEMTIME
        systime.wYear = 0
        CurrentDateTime = DateTime.Now
        ' A clock year below the fixed year is treated as unset. bMainFormOnTop is cleared while
        ' the date and time dialog is shown and restored afterwards.
        If CurrentDateTime.Year < 2012 Then
            bMainFormOnTop = False
            frmSetDateTime.ShowDialog()
            bMainFormOnTop = True
            ' The SYSTEMTIME is filled from CurrentDateTime down to the minute, with seconds and
            ' milliseconds zeroed. For example, 14:37:52 is written as 14:37:00.
            systime.wYear = Convert.ToInt16(CurrentDateTime.Year)
            systime.wMonth = Convert.ToInt16(CurrentDateTime.Month)
            systime.wDay = Convert.ToInt16(CurrentDateTime.Day)
            systime.wHour = Convert.ToInt16(CurrentDateTime.Hour)
            systime.wMinute = Convert.ToInt16(CurrentDateTime.Minute)
            systime.wSecond = 0
            systime.wMilliseconds = 0
            ' SetSystemTime is imported from coredll.dll, so it is called only on Windows CE.
            If IsWindowsCE Then SetSystemTime(systime)
        End If

        ' The street combo box is filled first, because the grid query on the next lines filters
        ' by cboStreet.Text.
        UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets)
        strComputerName = Net.Dns.GetHostName()
        dgRouteData.DataSource = clsDatabase.QueryByStreetRouteData(cboStreet.Text, strDeliveryFilter)
        ' CheckDeviceType's true result is split further by OEM info. Text containing "rola" gives
        ' a nonzero InStr position, which sets the Motorola flag and clears the Intermec flag.
        bIntermecDevice = CheckDeviceType()
        If bIntermecDevice Then
            If InStr(GetOEMInfo(), "rola") Then ' Motorola CS3070/MC65s etc
                bMotorolaDevice = True
                bIntermecDevice = False
            End If
        End If

        ' Both Intermec and Motorola devices get the compact layout and the caption-colored grid
        ' selection. The ATID path keeps the defaults.
        If (bIntermecDevice Or bMotorolaDevice) Then
            MoveControlsUp()
            dgRouteData.SelectionBackColor = SystemColors.ActiveCaption
            dgRouteData.SelectionForeColor = SystemColors.ActiveCaptionText
        End If
        ' The GPS receiver object is created before RFID_Connect and ReadConfigurationSettings
        ' run, and it is closed on exit only when bGPSEnabled is set.
        GPSReceiver = New GPSReceiver
        RFID_Connect(False)
        ReadConfigurationSettings()
        RefreshDataGrid(False)

        ' Each working folder is created only when missing, so repeated starts leave existing
        ' files in place.
        If Directory.Exists(IMPORT_FOLDER) = False Then Directory.CreateDirectory(IMPORT_FOLDER)
        If Directory.Exists(EXPORT_INVENTORY_FOLDER) = False Then Directory.CreateDirectory(EXPORT_INVENTORY_FOLDER)
        If Directory.Exists(EXPORT_FOLDER) = False Then Directory.CreateDirectory(EXPORT_FOLDER)
        If Directory.Exists(PICTURES_FOLDER) = False Then Directory.CreateDirectory(PICTURES_FOLDER)
        ' Delete files older than 30 days
        Dim diTriggers As New DirectoryInfo(EXPORT_FOLDER)
        Dim aryFiTriggers As FileInfo() = diTriggers.GetFiles()
        Dim fi As FileInfo
        For Each fi In aryFiTriggers
            Dim objtimespan As TimeSpan = Now() - fi.CreationTime
            ' TimeSpan.Days counts whole days only. A file created 30 days and 23 hours ago gives
            ' 30 and is kept, so deletion starts at 31 whole days. Only the top level of
            ' EXPORT_FOLDER is scanned.
            If objtimespan.Days > 30 Then fi.Delete()
        Next
        Exit Sub
' Any failure in this method is logged, then the steps after the failed one still run, so the
' settings, folders and cleanup are not skipped.
errorhandler:
        Dim errLog As New ErrorLogger
        errLog.save_error("frmMain_Load Error: " & Err.Number & Err.Description & Err.Erl)
        Resume Next

    End Sub

    Private Sub cboStreet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStreet.SelectedIndexChanged
        Try
            RefreshDataGrid(False)
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("cboStreet_SelectedIndexChanged Error: " & ex.Message)
        End Try
    End Sub

    Private Sub cboRoute_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoute.SelectedIndexChanged
        On Error GoTo errorhandler
        ' "ALL" or an empty route lists streets across every route. The include-delivered option
        ' then decides whether streets that have only completed addresses appear.
        If cboRoute.Text = "ALL" Or cboRoute.Text = "" Then
            If OptionsIncludeDeliveredAddresses.Checked = True Then
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets)
            Else
                UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets)
            End If
        Else
            If OptionsIncludeDeliveredAddresses.Checked = True Then
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteStreets(cboRoute.Text))
            Else
                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteOpenTicketsStreets(cboRoute.Text))
            End If
        End If
        Exit Sub

' Errors are logged with number and description, and the method ends without resuming.
errorhandler:
        Dim errLog As New ErrorLogger
        errLog.save_error("cboRoute_SelectedIndexChanged Error: " & Err.Number & Err.Description)


    End Sub

#End Region

#Region "Buttons"

#Region "Camera Button"
    Private Sub PictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox.Click
        ' The four selections are checked in order: size, type, street, then house. The first
        ' missing one shows its message, turns the camera off and stops the capture.
        If cboCartSize.Text = "" Then
            MsgBox("Please select a cart size.")
            TurnOffCamera()
            Exit Sub
        End If
        If cboType.Text = "" Then
            MsgBox("Please select a cart type")
            TurnOffCamera()
            Exit Sub
        End If
        If cboStreet.Text = "" Then
            MsgBox("Please select a street")
            TurnOffCamera()
            Exit Sub
        End If
        If strSelectedHouse = "" Then
            MsgBox("Please select a house number")
            TurnOffCamera()
            Exit Sub
        End If

        If bIntermecDevice = True Then
            If Imager.Enabled = True Then
                ' The picture file name is the house, unit and street joined, then an underscore
                ' and a month-day-year-hour-minute-second stamp. For house 12, unit A on Main, the
                ' name looks like 12AMain_<stamp>.jpg. It is saved at 320x240 in EXIF format.
                Imager.SnapShot(PICTURES_FOLDER & strSelectedHouse & strSelectedUnit & cboStreet.Text & "_" & Date.Now.ToString("MMddyyyyHHmmss") & ".jpg", Intermec.DataCollection.Imager.PictureResolutionSize.Size_320x240, Intermec.DataCollection.Imager.FileModeType.EXIF_20)
                Imager.VideoRunning = False
                Imager.Enabled = False
                ' Video is stopped and the imager disabled before the timer is started to show the
                ' captured image.
                tmrShowCapturedImage.Enabled = True
            End If
        Else
            ' Motorola devices take no camera action, and the ATID path requests a capture from
            ' its camera.
            If bMotorolaDevice = True Then
            Else
                'using ATID Camera
                ATIDCamera.Capture()
            End If
        End If
    End Sub


#End Region

#Region "Submit Button"
    Private Sub picBoxSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBoxSubmit.Click
        ' Tickets already uploaded are refused before the submit button is hidden or the database
        ' is touched.
        If strSelectedDeliveryStatus = DELIVERY_UPLOADED Then
            MsgBox("Error, cannot service uploaded tickets!")
            StatusBar.Text = "Address Already Uploaded!"
            Exit Sub
        End If
        ' The submit button is hidden and DoEvents lets the status text paint before the database
        ' work starts.
        picBoxSubmit.Visible = False
        StatusBar.Text = "Updating database..."
        Application.DoEvents()

        Dim records As New TransactionsInformation         'Assign query results to the temporary records object you just created
        Dim objResult As MsgBoxResult
        Dim objResult2 As MsgBoxResult
        Try
            ' Every transaction already recorded for the scanned tag is loaded. The delivery and
            ' other branches below decide what to do from how many there are.
            records = clsDatabase.QueryByRFIDTransactions(strReturnedRFIDTag)

            If strSelectedServiceType.ToUpper = SERVICE_TYPE_DELIVERY Then
                ' An address already serviced is refused before a cart delivered elsewhere is moved.
                If strSelectedDeliveryStatus = DELIVERY_COMPLETED Then
                    MsgBox("Address already serviced.")
                    StatusBar.Text = "Address Already Serviced!"
                    Exit Sub
                End If
                ' A cart with existing transactions can be moved only after the user confirms. Its
                ' previous address is returned to not-completed route data and the tag's
                ' transactions are deleted, then the new delivery is inserted.
                If records.Length >= 1 Then
                    objResult = MsgBox("Cart already delivered to: " & records.Address(0) & " " & records.Suffix(0) & " at " & records.DateTimeValue(0) & vbCrLf & "Do you want to remove this container from " & records.Address(0) & " " & records.Suffix(0) & " and assign it to " & strSelectedHouse & " " & cboStreet.Text & "?", vbYesNo, "Warning")
                    If objResult = vbYes Then
                        clsDatabase.InsertRecordRouteData(records.Street(0), records.Address(0), DELIVERY_NOT_COMPLETED, records.SystemID(0), "", records.Suffix(0), strSelectedServiceType, records.ContainerSize(0), records.AddressType(0), strCustomerTixID)
                        clsDatabase.DeleteByRFIDTransactions(strReturnedRFIDTag)
                        StatusBar.Text = "Cart removed from previous address"
                    Else
                        StatusBar.Text = "Cart Already Delivered!"
                        Exit Sub
                    End If

                End If

                InsertTransactionRecord()

                StatusBar.Text = "Ready for next scan."
                dgRouteData.Focus()
            ElseIf strSelectedServiceType.ToUpper = SERVICE_TYPE_REPAIR Then
                ' The repair dialog sets bRepairFormCompleted. The transaction is recorded only
                ' when it is true, and then the flag, comments and broken part are reset for the
                ' next repair.
                frmBrokenCart.ShowDialog()
                If bRepairFormCompleted Then
                    InsertTransactionRecord()
                    StatusBar.Text = "Ready for next scan."
                    dgRouteData.Focus()
                    bRepairFormCompleted = False
                    strComments = ""
                    strBrokenPart = ""
                Else
                    If bRepairFormCompleted = False Then
                        Exit Sub
                    End If
                End If
            Else
                ' For other service types, a tag that matches the selected row's RFID is recorded
                ' without any prompt.
                If strReturnedRFIDTag = strSelectedRFID Then
                    InsertTransactionRecord()

                Else

                    If records.Length < 1 Then
                        objResult = MsgBox("Warning: Cart not found on the transactions database, are you sure you want to remove this cart from: " & strSelectedHouse & " " & cboStreet.Text & "?", vbYesNo, "Warning")
                        If objResult = vbYes Then
                            InsertTransactionRecord()
                        Else
                            Exit Sub
                        End If
                    Else

                        ' The streets and house numbers of all the tag's transactions are
                        ' collected. The test below checks the street and the house against these
                        ' lists independently.
                        Dim arr_Address As New List(Of String)
                        Dim arr_Street As New List(Of String)
                        For i As Integer = 0 To records.Length - 1
                            arr_Street.Add(records.Street(i))
                            arr_Address.Add(records.Address(i))
                        Next

                        If arr_Street.Contains(cboStreet.Text) And arr_Address.Contains(strSelectedHouse) Then
                            InsertTransactionRecord()
                        Else
                            ' Only the first transaction's address appears in the warning, even
                            ' when the tag has several.
                            objResult2 = MsgBox("Warning: Cart found at: " & records.Address(0) & " " & records.Street(0) & " do you want to remove it from: " & strSelectedHouse & " " & cboStreet.Text & " anyway?", vbYesNo, "Warning")
                            If objResult2 = vbYes Then
                                InsertTransactionRecord()
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                'can be done here as it has to be used with TransactionInformation object so it is not possible to do it in InsertTransactionRecord()
                StatusBar.Text = "Ready for next scan."
                strComments = ""
                dgRouteData.Focus()
            End If
        Catch ex As System.Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("Failed to put cart data into the database!" & vbCrLf & ex.ToString)
            StatusBar.Text = "Transaction Failed!"
        End Try
    End Sub

#End Region

#End Region

End Class
