' The stand-in for the program's web service: its data, read from the plain CSV files in its data
' folder (sites.csv, users.csv, routes.csv, tickets.csv) on every request, so an edited file counts
' at once. A line starting with # is a comment; the first other line names the columns; values hold
' no commas (the program splits the ticket list on commas too).

Public Class ServiceData
    Private ReadOnly m_folder As String

    Public Sub New(ByVal folder As String)
        m_folder = folder
    End Sub

    ''' <summary>The rows of one data file, each a column name -> value dictionary (names ignore case).</summary>
    Public Function ReadTable(ByVal fileName As String) As List(Of Dictionary(Of String, String))
        Dim rows As New List(Of Dictionary(Of String, String))
        Dim header As String() = Nothing
        For Each line As String In File.ReadAllLines(Path.Combine(m_folder, fileName))
            If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
            Dim values As String() = line.Split(","c)
            If header Is Nothing Then
                header = values.Select(Function(v) v.Trim()).ToArray()
                Continue For
            End If
            Dim row As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To header.Length - 1
                row(header(i)) = If(i < values.Length, values(i).Trim(), "")
            Next
            rows.Add(row)
        Next
        Return rows
    End Function

    ''' <summary>The site's row in sites.csv, or Nothing when the service has no such field site.</summary>
    Public Function FindSite(ByVal site As String) As Dictionary(Of String, String)
        Return ReadTable("sites.csv").FirstOrDefault(Function(r) String.Equals(r("site"), site, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>The user's row in users.csv (user names match exactly), or Nothing.</summary>
    Public Function FindUser(ByVal username As String) As Dictionary(Of String, String)
        Return ReadTable("users.csv").FirstOrDefault(Function(r) r("username") = username)
    End Function

    ''' <summary>The field sites of a user row (its sites column, separated by ;).</summary>
    Public Shared Function SitesOf(ByVal user As Dictionary(Of String, String)) As List(Of String)
        Return user("sites").Split(";"c).Select(Function(s) s.Trim().ToLowerInvariant()).Where(Function(s) s <> "").ToList()
    End Function

    Public Shared Function UserHasSite(ByVal user As Dictionary(Of String, String), ByVal site As String) As Boolean
        Return SitesOf(user).Contains(site.ToLowerInvariant())
    End Function

    ''' <summary>The routes of one field site, in file order.</summary>
    Public Function RoutesOf(ByVal site As String) As List(Of Dictionary(Of String, String))
        Return ReadTable("routes.csv").Where(Function(r) String.Equals(r("site"), site, StringComparison.OrdinalIgnoreCase)).ToList()
    End Function

    ''' <summary>The tickets of one field site, in file order.</summary>
    Public Function TicketsOf(ByVal site As String) As List(Of Dictionary(Of String, String))
        Return ReadTable("tickets.csv").Where(Function(r) String.Equals(r("site"), site, StringComparison.OrdinalIgnoreCase)).ToList()
    End Function
End Class
