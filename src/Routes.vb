''' <summary>
''' One route entry as found in RootObject.results: an integer id plus three text fields for the
''' route, its day and its type. The lowercase property names are kept as they stand, and each
''' property only stores and returns its private field.
''' </summary>
Public Class Routes
    Private m_id As Integer
    Public Property id() As Integer
        Get
            Return m_id
        End Get
        Set(value As Integer)
            m_id = value
        End Set
    End Property
    Private m_route As String
    Public Property route() As String
        Get
            Return m_route
        End Get
        Set(value As String)
            m_route = value
        End Set
    End Property
    Private m_route_day As String
    Public Property route_day() As String
        Get
            Return m_route_day
        End Get
        Set(value As String)
            m_route_day = value
        End Set
    End Property
    Private m_route_type As String
    Public Property route_type() As String
        Get
            Return m_route_type
        End Get
        Set(value As String)
            m_route_type = value
        End Set
    End Property

End Class
