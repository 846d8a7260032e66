' Stand-in for the Windows Mobile GPS sample library (Gps and the position it reports). The
' program uses it only on Intermec and Motorola handhelds, so this one never reports a position.
Namespace Microsoft.WindowsMobile.Samples.Location

    Public Delegate Sub LocationChangedEventHandler(ByVal sender As Object, ByVal args As LocationChangedEventArgs)

    Public Class Gps
        Public Event LocationChanged As LocationChangedEventHandler

        Private bOpened As Boolean

        Public ReadOnly Property Opened As Boolean
            Get
                Return bOpened
            End Get
        End Property

        Public Sub Open()
            bOpened = True
        End Sub

        Public Sub Close()
            bOpened = False
        End Sub
    End Class

    Public Class LocationChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Position As New GpsPosition
    End Class

    Public Enum FixQuality
        Invalid
    End Enum

    Public Class GpsPosition
        Public ReadOnly Property Latitude As Double
        Public ReadOnly Property Longitude As Double
        Public ReadOnly Property Time As DateTime
        Public ReadOnly Property SatelliteCount As Integer
        Public ReadOnly Property SatellitesInViewCount As Integer
        Public ReadOnly Property eFixQuality As FixQuality = FixQuality.Invalid
    End Class

End Namespace
