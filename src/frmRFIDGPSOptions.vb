''' <summary>
''' Lets the user pick the RFID reader power level and turn the GPS receiver on or off, then shows
''' its position, satellite counts, fix status and time. All of this state lives on frmMain
''' (iRFIDPowerLevel, bGPSEnabled, GPSReceiver, GPSStatus), so changes made here take effect there,
''' and the main form's status label follows this form's status box. Load builds the power list for
''' the device type and enables the GPS controls only when GPS is already on. Once the receiver is
''' open, values are read either on demand by the update button or on each tick of the
''' live-acquisition timer. Closing the form stops live acquisition but leaves the receiver open.
''' </summary>
Public Class frmRFIDGPSOptions
    Dim receiverTime As DateTime
    ''' <summary>
    ''' Set to frmMain.strGPSDateTime at the end of each manual update and public so other code can
    ''' read it; nothing in this class reads it.
    ''' </summary>
    Public strLastGPSDateTime As String = ""
    Private Sub cboPowerLevel_TextChanged(sender As Object, e As EventArgs) Handles cboPowerLevel.TextChanged
        ' Uses the selected list item rather than the typed text; if no item is selected,
        ' Convert.ToInt32 of Nothing stores 0.
        frmMain.iRFIDPowerLevel = Convert.ToInt32(cboPowerLevel.SelectedItem)
    End Sub
    Private Sub frmRFIDGPSOptions_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Only the timer and live acquisition are stopped here; the receiver stays open and
        ' bGPSEnabled is unchanged.
        If frmMain.bGPSEnabled Then
            frmMain.GPSReceiver.LiveAcquisition = False
            tmrLiveGPSData.Enabled = False
        End If
    End Sub
    Private Sub frmRFIDGPSOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Intermec readers have power settings as a percentage, other readers are in dB
        cboPowerLevel.Items.Clear()
        ' Intermec lists 18 levels (100, 95 … 15); other readers list 32 levels (0, -1 … -31).
        If frmMain.bIntermecDevice Then
            lblRFIDPower.Text = "RFID Power (%)"
            For i = 100 To 15 Step -5
                cboPowerLevel.Items.Add(i)
            Next
        Else
            lblRFIDPower.Text = "RFID Power (dB)"
            For i = 0 To -31 Step -1
                cboPowerLevel.Items.Add(i)
            Next
        End If

        ' Setting Text shows the stored level and raises TextChanged, which writes the selected
        ' item back to frmMain.
        cboPowerLevel.Text = frmMain.iRFIDPowerLevel

        If frmMain.bGPSEnabled Then
            btnUpdateGPS.Enabled = True
            chkLiveAcquisition.Enabled = True
        Else
            btnUpdateGPS.Enabled = False
            chkLiveAcquisition.Enabled = False
        End If

        ' If the box starts checked, live acquisition and the timer are started at once.
        If chkLiveAcquisition.Checked Then
            frmMain.GPSReceiver.LiveAcquisition = True
            tmrLiveGPSData.Enabled = True
        End If

    End Sub
    Private Sub chkGPSEnable_Click(sender As Object, e As EventArgs) Handles chkGPSEnable.Click
        If chkGPSEnable.Checked = True Then
            'Turn on GPS
            If frmMain.bIntermecDevice = False And frmMain.bMotorolaDevice = False Then
                ' Devices that are neither Intermec nor Motorola need this extra enable call
                ' before Open.
                frmMain.GPSReceiver.EnableATIDGPS()
            End If

            frmMain.GPSReceiver.Open()
            frmMain.bGPSEnabled = True
            frmMain.GPSStatus.Text = "GPS On"

            txtGPSStatus.Text = "GPS On"

            btnUpdateGPS.Enabled = True
            chkLiveAcquisition.Enabled = True

        Else
            'Turn off GPS, ending live acquisition first
            chkLiveAcquisition.Checked = False
            ' Setting Checked in code does not raise Click, so the receiver flag and timer must be
            ' stopped explicitly here.
            frmMain.GPSReceiver.LiveAcquisition = False
            tmrLiveGPSData.Enabled = False
            frmMain.GPSReceiver.Close()
            frmMain.bGPSEnabled = False
            frmMain.GPSStatus.Text = "GPS Off"

            txtGPSStatus.Text = "GPS Off"

            btnUpdateGPS.Enabled = False
            chkLiveAcquisition.Enabled = False
        End If

    End Sub
    Private Sub btnUpdateGPS_Click(sender As Object, e As EventArgs) Handles btnUpdateGPS.Click
        'Update the GPS Location and Time
        Try
            frmMain.UpdateGPSPosition(True)
            ' Lets pending UI messages run before Fix is read.
            Application.DoEvents()

            If frmMain.GPSReceiver.Fix = True Then
                frmMain.GPSStatus.Text = "GPS On"
                txtGPSStatus.Text = "GPS On"
            Else
                frmMain.GPSStatus.Text = "No Fix"
                txtGPSStatus.Text = "No GPS Fix"
            End If
        Catch ex As Exception
            ' An exception whose text contains "212" is logged as no fix; any other is logged as a
            ' general GPS error and leaves frmMain's status label unchanged.
            If InStr(ex.ToString, "212") Then
                'No satellite fix or no GPS available
                Dim objError As New ErrorLogger
                objError.save_error("No satellite fix or no GPS available" & vbNewLine & ex.ToString)
                frmMain.GPSStatus.Text = "No Fix"
                txtGPSStatus.Text = "No GPS Fix"
            Else
                'Some other error - Log it
                Dim objError As New ErrorLogger
                objError.save_error("GPS Error!" & vbNewLine & ex.ToString)
                txtGPSStatus.Text = "GPS Error"
            End If

        End Try

        ' These reads run even after an exception, so the boxes show whatever the receiver last
        ' held.
        txtLatitude.Text = frmMain.GPSReceiver.Latitude
        txtLongitude.Text = frmMain.GPSReceiver.Longitude
        txtSatelliteCount.Text = frmMain.GPSReceiver.SatelliteCount
        txtSatellitesInView.Text = frmMain.GPSReceiver.SatellitesInView

        If frmMain.strGPSDateTime <> "" Then

            Dim gpsTime As DateTime

            ' A time that already contains colons is parsed as is; otherwise it is read as six
            ' digits, so "134502" becomes "13:45:02".
            If InStr(frmMain.GPSReceiver.GPSTime, ":") <> 0 Then
                gpsTime = CDate(frmMain.GPSReceiver.GPSTime)
            Else
                gpsTime = CDate(frmMain.GPSReceiver.GPSTime.Substring(0, 2) & ":" & frmMain.GPSReceiver.GPSTime.Substring(2, 2) & ":" & frmMain.GPSReceiver.GPSTime.Substring(4, 2))
            End If

            ' CDate returns an unspecified-kind value, which ToLocalTime treats as UTC.
            txtGPSDateTime.Text = gpsTime.ToLocalTime()

        Else
            ' Only reached when strGPSDateTime is empty, so this clears the box.
            txtGPSDateTime.Text = frmMain.strGPSDateTime
        End If

        strLastGPSDateTime = frmMain.strGPSDateTime
    End Sub
    Private Sub chkLiveAcquisition_Click(sender As Object, e As EventArgs) Handles chkLiveAcquisition.Click
        frmMain.GPSReceiver.LiveAcquisition = chkLiveAcquisition.Checked
        ' The timer follows the receiver's flag after it is set, not the checkbox directly.
        tmrLiveGPSData.Enabled = frmMain.GPSReceiver.LiveAcquisition
        Application.DoEvents()
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Unlike the update button, the timer does not call UpdateGPSPosition; it only reads the
    ''' receiver's current properties.
    ''' </summary>
    Private Sub tmrLiveGPSData_Tick(sender As Object, e As EventArgs) Handles tmrLiveGPSData.Tick
        txtLatitude.Text = frmMain.GPSReceiver.Latitude
        txtLongitude.Text = frmMain.GPSReceiver.Longitude
        txtSatelliteCount.Text = frmMain.GPSReceiver.SatelliteCount
        txtSatellitesInView.Text = frmMain.GPSReceiver.SatellitesInView

        If frmMain.GPSReceiver.Fix = True Then
            frmMain.GPSStatus.Text = "GPS On"
            txtGPSStatus.Text = "GPS On"
        Else
            frmMain.GPSStatus.Text = "No Fix"
            txtGPSStatus.Text = "No GPS Fix"
        End If

        ' Devices other than Intermec and Motorola give only an hhmmss time, which is converted to
        ' local time; the others show GPSDate and the time as text with no conversion.
        If frmMain.bIntermecDevice = False And frmMain.bMotorolaDevice = False Then
            ' An empty time is skipped because Substring(0, 2) on an empty string would throw.
            If frmMain.GPSReceiver.GPSTime <> "" Then
                receiverTime = CDate(frmMain.GPSReceiver.GPSTime.Substring(0, 2) & ":" & frmMain.GPSReceiver.GPSTime.Substring(2, 2) & ":" & frmMain.GPSReceiver.GPSTime.Substring(4, 2))
                txtGPSDateTime.Text = receiverTime.ToLocalTime()
            End If
        Else
            If InStr(frmMain.GPSReceiver.GPSTime, ":") <> 0 Then
                txtGPSDateTime.Text = frmMain.GPSReceiver.GPSDate + " " + frmMain.GPSReceiver.GPSTime
            Else
                txtGPSDateTime.Text = frmMain.GPSReceiver.GPSDate + " " + frmMain.GPSReceiver.GPSTime.Substring(0, 2) + ":" + frmMain.GPSReceiver.GPSTime.Substring(2, 2) + ":" + frmMain.GPSReceiver.GPSTime.Substring(4, 2)
            End If
        End If
    End Sub

    Private Sub chkGPSEnable_CheckStateChanged(sender As Object, e As EventArgs) Handles chkGPSEnable.CheckStateChanged

    End Sub
End Class
