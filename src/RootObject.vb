' Holds a paged list reply for Newtonsoft.Json: a count, next and previous kept as untyped Object,
' and a results list of Routes. Each property only stores and returns its private field.
Imports Newtonsoft.Json
Public Class RootObject
    Private m_count As Integer
    Public Property count() As Integer
        Get
            Return m_count
        End Get
        Set(value As Integer)
            m_count = value
        End Set
    End Property
    Private m_next As [Object]
    ''' <summary>
    ''' The brackets escape the Next keyword so that the property can keep the lowercase name next.
    ''' </summary>
    Public Property [next]() As [Object]
        Get
            Return m_next
        End Get
        Set(value As [Object])
            m_next = value
        End Set
    End Property
    Private m_previous As [Object]
    Public Property previous() As [Object]
        Get
            Return m_previous
        End Get
        Set(value As [Object])
            m_previous = value
        End Set
    End Property
    Private m_results As List(Of Routes)
    Public Property results() As List(Of Routes)
        Get
            Return m_results
        End Get
        Set(value As List(Of Routes))
            m_results = value
        End Set
    End Property
End Class
