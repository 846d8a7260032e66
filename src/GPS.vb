' Reads comma-separated position lines from a GPS receiver on a serial port and converts their
' latitude and longitude into decimal degrees. Open selects the external UART and powers the
' receiver through native calls, then opens the port. Each DataReceived event parses one line and
' stores the position, the time and a found flag. Close raises a flag that makes the handler drop
' input, then closes the port and cuts power.
Imports System
Imports System.IO.Ports
Imports System.Threading

Public Class GPS

#Region "Variables"

    'Power Routine
    Private Declare Sub AT570_SELExtUART Lib "AT570Lib.dll" (ByVal Code As Byte)
    Private Declare Sub AT570_GPS_Power Lib "AT570Lib.dll" (ByVal uCode As Boolean)

    'Convert fields
    Private WithEvents serialPort As New SerialPort
    Private m_Latitude As String
    Private m_Longitude As String
    Private m_LiveUpdate As Boolean = False
    Private m_Time As String
    Private m_ValuesFound As Boolean

    'Determines if value updates should occur
    Private IsClosing As Boolean = False

#End Region

#Region "Methods"

    Public Sub Open()

        'Initialize GPS values
        Me.ValuesFound = False
        ' Reset here so that an instance reopened after Close parses lines again instead of
        ' discarding them.
        Me.IsClosing = False

        'Enable the GPS
        AT570_SELExtUART(1)
        AT570_GPS_Power(True)

        'Configure the communication port
        serialPort.PortName = "COM6:"
        serialPort.BaudRate = 9600
        serialPort.WriteBufferSize = 8
        serialPort.Parity = IO.Ports.Parity.None
        serialPort.StopBits = IO.Ports.StopBits.One

        'Open the serial port
        serialPort.Open()

    End Sub

    Private Sub serialPort_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles serialPort.DataReceived

        'Dont update when about to close
        If IsClosing = True Then
            ' Incoming bytes are thrown away so that nothing further is parsed while Close is
            ' shutting the port down.
            serialPort.DiscardInBuffer()
            Exit Sub
        End If

        'Read the information
        Dim strLine As String = serialPort.ReadTo(vbCrLf)
        Dim Data() As String = strLine.Split(New Char() {","c})

        'Add values for lat and long if they are available
        If Data.Length > 4 Then

            'Get the proper values from the page
            If Data(2).Contains(".") AndAlso Data(4).Contains(".") Then

                Latitude = Convert.ToDouble(Data(2)) / 100
                ' Converts degrees-and-minutes to decimal degrees, for example 4530.00 / 100 =
                ' 45.30, then 45 + 0.30 / 0.6 = 45.5, rounded to 6 places.
                Latitude = Math.Round(Math.Floor(Latitude) + (Latitude - Math.Floor(Latitude)) / 0.6, 6)

                Longitude = Convert.ToDouble(Data(4)) / 100
                ' The result is always negated, so it always comes out as a western (negative)
                ' value and any hemisphere field is not read.
                Longitude = Math.Round(-(Math.Floor(Longitude) + (Longitude - Math.Floor(Longitude)) / 0.6), 6)

                Me.Time = Data(1)
                Me.ValuesFound = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' The 400 ms sleep after IsClosing is set gives a handler that is already running time to
    ''' finish before the port is closed and power is cut.
    ''' </summary>
    Public Sub Close()

        'Begin closing
        IsClosing = True

        'Pause for 400ms
        Thread.Sleep(400)

        'Close the triggering events
        If serialPort.IsOpen = True Then

            'Flush remaining values
            serialPort.DiscardInBuffer()

            'Shutdown the reader
            serialPort.Close()

        End If

        AT570_GPS_Power(False)

    End Sub

    Public Function IsOpen() As Boolean

        Return serialPort.IsOpen

    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' The value is kept as a string, so each set and get round-trips through CStr and CDbl under
    ''' the current culture.
    ''' </summary>
    Public Property Latitude() As Double
        Get
            Return CDbl(m_Latitude)
        End Get
        Set(ByVal value As Double)
            m_Latitude = CStr(value)
        End Set
    End Property

    Public Property Longitude() As Double
        Get
            Return CDbl(m_Longitude)
        End Get
        Set(ByVal value As Double)
            m_Longitude = CStr(value)
        End Set
    End Property

    Public Property ValuesFound() As Boolean
        Get
            Return m_ValuesFound
        End Get
        Set(ByVal value As Boolean)
            m_ValuesFound = value
        End Set
    End Property

    Public Property LiveAcquisition() As Boolean
        Get
            Return m_LiveUpdate
        End Get
        Set(ByVal value As Boolean)
            m_LiveUpdate = value
        End Set
    End Property

    Public Property Time() As String
        Get
            Return m_Time
        End Get
        Set(ByVal value As String)
            m_Time = value
        End Set
    End Property

#End Region

End Class
