''' <summary>
''' Plain data classes for a user profile: userProfile holds a username, company, mugshot string and
''' a list of Site entries, and each Site pairs a domain string with a site string.
''' </summary>
Public Class Site
    Private m_domain As String
    Public Property domain As String
        Get
            ' Calling ToString on the field means that reading domain or site before it has been
            ' set throws NullReferenceException instead of returning Nothing.
            Return m_domain.ToString
        End Get
        Set(value As String)
            m_domain = value
        End Set
    End Property
    Private m_site As String
    Public Property site As String
        Get
            Return m_site.ToString
        End Get
        Set(value As String)
            m_site = value
        End Set
    End Property

End Class

Public Class userProfile
    Private m_username As String
    Public Property username As String
        Get
            Return m_username
        End Get
        Set(value As String)
            m_username = value
        End Set
    End Property

    ''' <summary>
    ''' The list starts as Nothing and is never created here, so callers must assign one before
    ''' adding sites.
    ''' </summary>
    Private m_sites As List(Of Site)
    Public Property sites As List(Of Site)
        Get
            Return m_sites
        End Get
        Set(value As List(Of Site))
            m_sites = value
        End Set
    End Property

    Private m_company As String
    Public Property company As String
        Get
            Return m_company
        End Get
        Set(value As String)
            m_company = value
        End Set
    End Property
    Private m_mugshot As String
    Public Property mugshot As String
        Get
            Return m_mugshot
        End Get
        Set(value As String)
            m_mugshot = value
        End Set
    End Property
End Class
