' Reads position, time, fix state and satellite counts from the device GPS in one of two ways,
' chosen by two device flags on frmMain. When both flags are False, the receiver is configured and
' powered through ATUTIL.dll and read as raw NMEA lines from COM6, which serialPort_DataReceived
' parses. Otherwise the Gps component is opened, and gps_LocationChanged copies each position it
' reports. Both handlers write the same backing fields that the public properties expose. Open,
' IsOpen and Close must therefore see the same flag values so that they act on the same source.
Imports System
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports Microsoft.WindowsMobile.Samples.Location
Imports System.Threading.Thread
Imports System.Diagnostics

Public Class GPSReceiver
    Const MINIMUM_SATELLITES As Integer = 4
    Private Const GPS_MODE_EXTERNAL As Integer = 0
    Private Const GPS_MODE_INTERNAL As Integer = 1
    ''' <summary>
    ''' On the serial path, each DataReceived event parses one line.
    ''' </summary>
    Private WithEvents serialPort As New SerialPort
    ' Instantiate an instance of the Gps component.
    Private WithEvents gps As New Microsoft.WindowsMobile.Samples.Location.Gps
    ''' <summary>
    ''' Latitude and longitude are held as text, so the Double properties convert with CDbl and CStr
    ''' under the current culture on every get and set.
    ''' </summary>
    Dim strLatitude As String
    Dim strLongitude As String
    Dim strTime As String
    Dim strDate As String
    Dim iSatelliteCount As Integer
    Dim iSatellitesInView As Integer
    Dim bLiveUpdate As Boolean = False
    Dim bFix As Boolean = False
    Dim bValuesFound As Boolean
    ''' <summary>
    ''' Close sets this flag before the port shuts so that DataReceived discards input instead of
    ''' parsing it; Open and TestOpenSerial clear it again.
    ''' </summary>
    Private bIsClosing As Boolean = False

#Region " API Imports "

    <DllImport("ATUTIL.dll", SetLastError:=True)> _
    Private Shared Sub AT_GPS_Mode(ByVal Code As Char)

    End Sub

    <DllImport("ATUTIL.dll", SetLastError:=True)> _
    Private Shared Sub AT_GPS_Power(ByVal uCode As Boolean)

    End Sub

    <DllImport("coredll.dll", SetLastError:=True)> _
    Private Shared Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    End Sub
#End Region

#Region " Public Properties "

    Public Property Latitude() As Double
        Get
            Return CDbl(strLatitude)
        End Get
        Set(ByVal value As Double)
            strLatitude = CStr(value)
        End Set
    End Property

    Public Property Longitude() As Double
        Get
            Return CDbl(strLongitude)
        End Get
        Set(ByVal value As Double)
            strLongitude = CStr(value)
        End Set
    End Property
    Public Property LiveAcquisition() As Boolean
        Get
            Return bLiveUpdate
        End Get
        Set(ByVal value As Boolean)
            bLiveUpdate = value
        End Set
    End Property

    Public Property GPSTime() As String
        Get
            Return strTime
        End Get
        Set(ByVal value As String)
            strTime = value
        End Set
    End Property

    Public Property GPSDate() As String
        Get
            Return strDate
        End Get
        Set(ByVal value As String)
            strDate = value
        End Set
    End Property
    Public Property SatelliteCount() As Integer
        Get
            Return iSatelliteCount
        End Get
        Set(ByVal value As Integer)
            iSatelliteCount = value
        End Set
    End Property
    Public Property SatellitesInView() As Integer
        Get
            Return iSatellitesInView
        End Get
        Set(ByVal value As Integer)
            iSatellitesInView = value
        End Set
    End Property
    Public Property Fix() As Boolean
        Get
            Return bFix
        End Get
        Set(ByVal value As Boolean)
            bFix = value
        End Set
    End Property
    Public ReadOnly Property IsOpen() As Boolean
        Get
            ' Reports the Gps component's state when either flag is set, otherwise the serial
            ' port's, which matches the choice Open makes.
            If frmMain.bIntermecDevice = True Or frmMain.bMotorolaDevice = True Then
                Return gps.Opened
            Else
                Return serialPort.IsOpen
            End If
        End Get
    End Property
#End Region


    ''' <summary>
    ''' Mode is set to GPS_MODE_INTERNAL and power turned on before the port is opened.
    ''' </summary>
    Public Sub Open()

        If frmMain.bIntermecDevice = False And frmMain.bMotorolaDevice = False Then
            bIsClosing = False
            ' Convert.ToChar(GPS_MODE_INTERNAL) passes the character with code 1, not the digit
            ' '1'.
            AT_GPS_Mode(Convert.ToChar(GPS_MODE_INTERNAL))
            AT_GPS_Power(True)

            ' Open the serial port on Com 6.
            serialPort.PortName = "COM6:"
            serialPort.BaudRate = 9600
            serialPort.WriteBufferSize = 8
            serialPort.Parity = Parity.None
            serialPort.StopBits = StopBits.One
            serialPort.Open()
        Else
            gps.Open()
        End If



    End Sub

    ''' <summary>
    ''' TestPower, TestMode, TestOpenSerial and TestCloseSerial each run a single step of Open or
    ''' Close on its own, without checking the device flags.
    ''' </summary>
    Public Sub TestPower()
        AT_GPS_Power(True)
    End Sub

    Public Sub TestMode()
        AT_GPS_Mode(Convert.ToChar(GPS_MODE_INTERNAL))
    End Sub

    Public Sub TestOpenSerial()
        bIsClosing = False

        serialPort.PortName = "COM6:"
        serialPort.BaudRate = 9600
        serialPort.WriteBufferSize = 8
        serialPort.Parity = Parity.None
        serialPort.StopBits = StopBits.One
        serialPort.Open()
    End Sub

    Public Sub TestCloseSerial()
        serialPort.Close()
    End Sub
    Private Sub serialPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serialPort.DataReceived

        ' Input that arrives while Close is pausing is thrown away here rather than read from a
        ' port that is about to close.
        If bIsClosing Then
            serialPort.DiscardInBuffer()
            Return
        End If

        ' Get the line of data off of the serial port.
        Dim strLine As String
        Dim strValues() As String
        Dim iToken As Integer

        ' Blocks until a CR LF arrives and returns the text before it, so the last comma field
        ' still carries the *checksum suffix.
        strLine = serialPort.ReadTo(vbCrLf)
        strValues = strLine.Split(CChar(","))

        ' In $GPGGA, field 6 is fix quality (0 means no fix) and field 7 the satellites used; the
        ' length check guarantees field 7 exists. Val reads the empty fields sent before a fix as 0.
        If strValues(0) = "$GPGGA" Then

            If strValues.Length >= 8 Then
                iToken = CInt(Val(strValues(6)))

                If iToken = 0 Then
                    Fix = False
                Else
                    Fix = True
                End If

                SatelliteCount = CInt(Val(strValues(7)))
            End If

        End If

        If strValues(0) = "$GPGSV" Then

            If strValues.Length >= 4 Then
                If IsNumeric(strValues(3)) Then
                    SatellitesInView = Convert.ToInt32(strValues(3))
                End If
            End If

        End If

        ' Runs for any sentence type whenever fields 2 and 4 contain a decimal point; in $GPGGA
        ' these fields are latitude ddmm.mmmm and longitude dddmm.mmmm, and field 1 is the UTC
        ' time.
        If strValues.Length > 4 Then

            If strValues(2).Contains(".") AndAlso strValues(4).Contains(".") Then
                Latitude = Convert.ToDouble(strValues(2)) / 100
                ' Turns degrees-and-minutes into decimal degrees, for example 4807.038 / 100 =
                ' 48.07038, whose fraction 0.07038 / 0.6 = 0.1173, giving 48.1173.
                Latitude = Math.Round(Math.Floor(Latitude) + (Latitude - Math.Floor(Latitude)) / 0.6, 6)

                Longitude = Convert.ToDouble(strValues(4)) / 100
                ' Uses the same conversion but always negates the result, and fields 3 and 5 are
                ' not consulted, so 01131.000 gives -11.516667.
                Longitude = Math.Round(-(Math.Floor(Longitude) + (Longitude - Math.Floor(Longitude)) / 0.6), 6)
                ' Stores the raw hhmmss field, which differs from the hh:mm:ss text the Gps path
                ' writes; this path never sets GPSDate.
                GPSTime = strValues(1)
            End If

        End If


    End Sub

    Public Sub Close()
        If frmMain.bIntermecDevice = False And frmMain.bMotorolaDevice = False Then

            ' Close the serial port if it is open.
            bIsClosing = True
            ' With bIsClosing already set, DataReceived discards input during this 400 ms pause;
            ' the buffer is then cleared, the port closed and the receiver powered off.
            Sleep(400)
            If serialPort.IsOpen Then
                serialPort.DiscardInBuffer()
                serialPort.Close()
            End If
            AT_GPS_Power(False)
        Else
            gps.Close()
        End If

    End Sub

    Private Sub gps_LocationChanged(ByVal sender As Object, ByVal args As LocationChangedEventArgs) Handles gps.LocationChanged

        SatelliteCount = args.Position.SatelliteCount
        SatellitesInView = args.Position.SatellitesInViewCount
        strLatitude = CStr(args.Position.Latitude)
        strLongitude = CStr(args.Position.Longitude)
        GPSDate = CStr(args.Position.Time.Date)
        ' Pads each part to two digits, so 9:05:03 becomes 09:05:03.
        strTime = args.Position.Time.Hour.ToString("D2") & ":" & args.Position.Time.Minute.ToString("D2") & ":" & args.Position.Time.Second.ToString("D2")

        ' Any fix quality other than Invalid counts as a fix.
        If args.Position.eFixQuality = FixQuality.Invalid Then
            bFix = False
        Else
            bFix = True
        End If

    End Sub

    Public Sub EnableATIDGPS()

        ' Starts the GPS_Top.exe program and waits a second. It then sends an Enter key press
        ' (virtual key 13) and its release (flag 2) to the focused window and waits another 500
        ' ms. Finally it kills every process whose full path ends in GPS.exe, a case-sensitive
        ' match that the launched program's own name does not meet.
        Dim psi As New ProcessStartInfo
        Dim p As Process

        psi.FileName = ".\Windows\GPS_Top.exe"
        p = Process.Start(psi)
        Sleep(1000)
        Dim bEnterKey As Byte = 13
        Call keybd_event(bEnterKey, 0, 0, 0)
        Call keybd_event(bEnterKey, 0, 2, 0)
        Sleep(500)


        Dim processes() As Terranova.API.ProcessInfo
        processes = Terranova.API.ProcessCE.GetProcesses

        For Each proc As Terranova.API.ProcessInfo In processes

            If proc.FullPath.EndsWith("GPS.exe") Then
                proc.Kill()
            End If

        Next

    End Sub


End Class
