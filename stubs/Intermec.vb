' Stand-in for the Intermec handheld libraries: the imager (camera) and the BRI RFID reader with
' its event arguments. The program takes these branches only on an Intermec handheld, so these
' members do nothing: the imager shows and saves nothing, and the reader never connects.
Imports System.Windows.Forms

Namespace Intermec.DataCollection

    Public Class Imager
        Implements IDisposable

        Public Enum PictureResolutionSize
            VGA
            Size_320x240
        End Enum

        Public Enum FileModeType
            EXIF_20
        End Enum

        Public Sub New(ByVal Display As PictureBox, ByVal Resolution As PictureResolutionSize)
        End Sub

        Public ReadOnly Property ImageConditioningAvailable As Boolean = False
        Public ReadOnly Property ImageConditioning As New ImageConditioning
        Public ReadOnly Property SnapShotConditioning As New ImageConditioning
        Public Property VideoRunning As Boolean
        Public Property Enabled As Boolean

        ''' <summary>
        ''' Writes no file here, unlike the real imager, which saves a picture to FileName.
        ''' </summary>
        Public Sub SnapShot(ByVal FileName As String, ByVal Resolution As PictureResolutionSize, ByVal FileMode As FileModeType)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            VideoRunning = False
            Enabled = False
        End Sub
    End Class

    Public Class ImageConditioning
        Public Enum SubsamplingValue
            None
            Subsampling_2
        End Enum

        Public Enum OutputCompressionValue
            JPEG_75
        End Enum

        Public Property Subsampling As SubsamplingValue
        Public Property OutputCompression As OutputCompressionValue
    End Class

End Namespace

Namespace Intermec.DataCollection.RFID

    Public Class BRIReader
        Implements IDisposable

        Public Enum TagReportOptions
            First
        End Enum

        Public Event EventHandlerTag(ByVal sender As Object, ByVal EvtArgs As EVTADV_Tag_EventArgs)
        Public Event EventHandlerRFIDButton(ByVal sender As Object, ByVal EvtArgs As EVTADV_RFIDButton_EventArgs)
        Public Event EventHandlerBattery(ByVal sender As Object, ByVal EvtArgs As Battery_EventArgs)
        Public Event EventHandlerDeviceConnectState(ByVal sender As Object, ByVal EvtArgs As EVTADV_DeviceConnectStateEventArgs)

        Public Sub New(ByVal Owner As Form, ByVal Connection As String)
        End Sub

        Public ReadOnly Property IsConnected As Boolean = False
        Public ReadOnly Property Attributes As New BRIReaderAttributes

        Public Sub StartReadingTags(ByVal Filter As String, ByVal Fields As String, ByVal ReportOption As TagReportOptions)
        End Sub

        Public Sub StopReadingTags()
        End Sub

        ''' <summary>
        ''' Always returns an empty string and sends nothing, whereas the real reader passes the BRI
        ''' command to the reader and returns its reply.
        ''' </summary>
        Public Function Execute(ByVal Command As String) As String
            Return ""
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class BRIReaderAttributes
        Public Property FieldStrength As Integer()

        Public Sub SetAttribute(ByVal Name As String, ByVal Value As Object)
        End Sub
    End Class

    Public Class EVTADV_Tag_EventArgs
        Inherits EventArgs
        Public ReadOnly Property Tag As String = ""
    End Class

    Public Class EVTADV_RFIDButton_EventArgs
        Inherits EventArgs

        Public Enum RFIDButtonStates
            RFIDButtonDown
            RFIDButtonUp
        End Enum

        Public ReadOnly Property ButtonState As RFIDButtonStates
    End Class

    Public Class Battery_EventArgs
        Inherits EventArgs

        Public Enum BatteryState
            Unknown
            Low
            Ok
            Full
        End Enum

        Public ReadOnly Property State As BatteryState
    End Class

    Public Class EVTADV_DeviceConnectStateEventArgs
        Inherits EventArgs

        Public Enum States
            Connected
            Disconnected
            Reconnect
        End Enum

        Public ReadOnly Property DeviceConnectState As States
    End Class

End Namespace
