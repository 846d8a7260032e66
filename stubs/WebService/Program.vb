' The stand-in for the program's web service: a small HTTP server on 127.0.0.1 that does the
' service's work from the data files in its data folder (ServiceData.vb).
'
' The program reaches it through its ServerAddress setting: a request for https://<host>/<path>
' arrives here as /<host>/<path>, so the first path segment is the host the program asked for:
'   <site>.routeportal.example  POST /api/token/          log in (form body) -> {"token": "<40 hex>"}
'                               POST /api/upload/files/   multipart upload, stored by site and file_type
'   <site>.fieldsync.example    GET  /api/profile/        the user's profile and field sites (JSON)
'   <site>.tickets.example      GET  /api/route/search/   the site's routes (JSON)
'                               GET  /api/ticket/list/    the site's tickets (CSV), filtered by the query
'   www.google.com              any                       200 (the program's connection check)
' Every call but the log-in and the connection check needs "Authorization: Token <token>" (401
' without it or with a token the service did not issue), and <site> must be one of that user's.
'
' Command line: WebService.exe [--port 8765] [--data DIR] [--uploads DIR] [--token-seconds N]

Imports System.Globalization
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module Program
    Private Data As ServiceData
    Private UploadFolder As String
    ''' <summary>How long a token stays good; 0 means until the service stops.</summary>
    Private TokenSeconds As Integer = 0
    ''' <summary>The tokens issued since the service started: token -> user name and time issued.</summary>
    Private ReadOnly Tokens As New Dictionary(Of String, KeyValuePair(Of String, DateTime))

    ''' <summary>ISO-8859-1 maps each byte to one character and back, so a multipart body can be searched as text.</summary>
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Private Const TICKET_COLUMNS As String = "SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,CartSize,CartType,TicketStatus"

    Function Main(ByVal args As String()) As Integer
        Dim out As New StreamWriter(Console.OpenStandardOutput())
        out.AutoFlush = True
        Console.SetOut(out)

        Dim port As Integer = 8765
        Dim dataFolder As String = Nothing
        Dim i As Integer = 0
        While i < args.Length
            Dim value As String = If(i + 1 < args.Length, args(i + 1), "")
            Select Case args(i)
                Case "--port" : port = CInt(value) : i += 1
                Case "--data" : dataFolder = Path.GetFullPath(value) : i += 1
                Case "--uploads" : UploadFolder = Path.GetFullPath(value) : i += 1
                Case "--token-seconds" : TokenSeconds = CInt(value) : i += 1
                Case Else
                    Console.Error.WriteLine("usage: WebService.exe [--port 8765] [--data DIR] [--uploads DIR] [--token-seconds N]")
                    Return 2
            End Select
            i += 1
        End While

        If dataFolder Is Nothing Then dataFolder = FindDataFolder()
        If dataFolder Is Nothing OrElse Not File.Exists(Path.Combine(dataFolder, "users.csv")) Then
            Console.Error.WriteLine("No data folder with users.csv found; give one with --data DIR.")
            Return 2
        End If
        Data = New ServiceData(dataFolder)
        If UploadFolder Is Nothing Then UploadFolder = Path.Combine(Path.GetDirectoryName(dataFolder), "uploads")

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        Try
            listener.Start()
        Catch ex As Exception
            Console.Error.WriteLine("Cannot listen on 127.0.0.1:" & port & ": " & ex.Message)
            Return 1
        End Try
        Console.WriteLine("The web service stand-in listens on http://127.0.0.1:" & port & "/")
        Console.WriteLine("  data:    " & dataFolder)
        Console.WriteLine("  uploads: " & UploadFolder)

        ' One request at a time: the program makes its calls one after another.
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                HandleRequest(context)
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.ToString())
                Try
                    Answer(context, 500, "application/json", "{""detail"": ""Server error.""}")
                Catch
                End Try
            End Try
        Loop
    End Function

    ''' <summary>The data folder of this project: the first folder upward from the exe holding data/users.csv.</summary>
    Private Function FindDataFolder() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        While Not String.IsNullOrEmpty(folder)
            Dim candidate As String = Path.Combine(folder, "data")
            If File.Exists(Path.Combine(candidate, "users.csv")) Then Return Path.GetFullPath(candidate)
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return Nothing
    End Function

    Private Sub HandleRequest(ByVal context As HttpListenerContext)
        ' The raw target keeps the query's escapes, e.g. status=%5B%22OPEN%22%5D.
        Dim target As String = context.Request.RawUrl
        Dim query As String = ""
        Dim mark As Integer = target.IndexOf("?"c)
        If mark >= 0 Then
            query = target.Substring(mark + 1)
            target = target.Substring(0, mark)
        End If
        target = target.TrimStart("/"c)
        Dim slash As Integer = target.IndexOf("/"c)
        Dim host As String = If(slash < 0, target, target.Substring(0, slash)).ToLowerInvariant()
        Dim apiPath As String = If(slash < 0, "/", target.Substring(slash))
        If Not apiPath.EndsWith("/") Then apiPath &= "/"

        ' The connection check: any answer with status 200 will do. The connection is closed
        ' after it, as the program never closes this response.
        If host = "www.google.com" Then
            Answer(context, 200, "text/html", "", False)
            Return
        End If

        Dim dot As Integer = host.IndexOf("."c)
        Dim site As String = If(dot > 0, host.Substring(0, dot), "")
        Dim domain As String = If(dot > 0, host.Substring(dot + 1), host)
        If site = "" OrElse Data.FindSite(site) Is Nothing Then
            Answer(context, 404, "application/json", "{""detail"": ""Unknown host.""}")
            Return
        End If

        Select Case domain & apiPath
            Case "routeportal.example/api/token/"
                Login(context, site)
            Case "routeportal.example/api/upload/files/"
                Upload(context, site)
            Case "fieldsync.example/api/profile/"
                Profile(context, site)
            Case "tickets.example/api/route/search/"
                RouteSearch(context, site)
            Case "tickets.example/api/ticket/list/"
                TicketList(context, site, ParseQuery(query))
            Case Else
                Answer(context, 404, "application/json", "{""detail"": ""Not found.""}")
        End Select
    End Sub

    ' ---- the calls ----

    ''' <summary>
    ''' Log in: the body is username=...&amp;password=... (form encoded). The user must exist, the password
    ''' match and the field site be one of the user's; then the answer is exactly {"token": "&lt;40 hex&gt;"}
    ''' (the program cuts the token at fixed offsets). Otherwise 400.
    ''' </summary>
    Private Sub Login(ByVal context As HttpListenerContext, ByVal site As String)
        Dim form As Dictionary(Of String, String)
        Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
            form = ParseQuery(reader.ReadToEnd())
        End Using
        Dim username As String = If(form.ContainsKey("username"), form("username"), "")
        Dim password As String = If(form.ContainsKey("password"), form("password"), "")
        Dim user As Dictionary(Of String, String) = Data.FindUser(username)

        If username = "" OrElse password = "" OrElse user Is Nothing OrElse user("password") <> password _
                OrElse Not ServiceData.UserHasSite(user, site) Then
            Answer(context, 400, "application/json", "{""non_field_errors"": [""Unable to log in with provided credentials.""]}")
            Return
        End If
        Answer(context, 200, "application/json", "{""token"": """ & IssueToken(username) & """}")
    End Sub

    ''' <summary>The user's profile: user name, company and field sites as {domain: "&lt;site&gt;.fieldsync.example", site: name}.</summary>
    Private Sub Profile(ByVal context As HttpListenerContext, ByVal site As String)
        Dim user As Dictionary(Of String, String) = Authenticate(context, site)
        If user Is Nothing Then Return

        Dim sites As New JArray()
        For Each code As String In ServiceData.SitesOf(user)
            Dim row As Dictionary(Of String, String) = Data.FindSite(code)
            If row Is Nothing Then Continue For
            sites.Add(New JObject(New JProperty("domain", code & ".fieldsync.example"), New JProperty("site", row("name"))))
        Next
        Dim profileJson As New JObject(
            New JProperty("username", user("username")),
            New JProperty("company", user("company")),
            New JProperty("mugshot", JValue.CreateNull()),
            New JProperty("sites", sites))
        Answer(context, 200, "application/json", profileJson.ToString(Formatting.None))
    End Sub

    ''' <summary>The site's routes as one page: {count, next: null, previous: null, results: [{id, route, route_day, route_type}]}.</summary>
    Private Sub RouteSearch(ByVal context As HttpListenerContext, ByVal site As String)
        Dim user As Dictionary(Of String, String) = Authenticate(context, site)
        If user Is Nothing Then Return

        Dim results As New JArray()
        For Each r As Dictionary(Of String, String) In Data.RoutesOf(site)
            results.Add(New JObject(
                New JProperty("id", CInt(r("id"))),
                New JProperty("route", r("route")),
                New JProperty("route_day", r("route_day")),
                New JProperty("route_type", r("route_type"))))
        Next
        Dim page As New JObject(
            New JProperty("count", results.Count),
            New JProperty("next", JValue.CreateNull()),
            New JProperty("previous", JValue.CreateNull()),
            New JProperty("results", results))
        Answer(context, 200, "application/json", page.ToString(Formatting.None))
    End Sub

    ''' <summary>
    ''' The site's tickets as CSV: a header line, then one line a ticket, CRLF between lines and none
    ''' after the last (the program counts the lines by their CRs, header included, less one).
    ''' Filters, each skipped when missing, empty or "ALL": cart_size, cart_type, status (a JSON array
    ''' of OPEN, UNSUCCESSFUL, COMPLETED; a REQUESTED or empty status counts as OPEN), route_type,
    ''' route_day, route, search_from_date and search_to_date (the ticket's date, both ends included).
    ''' </summary>
    Private Sub TicketList(ByVal context As HttpListenerContext, ByVal site As String, ByVal query As Dictionary(Of String, String))
        Dim user As Dictionary(Of String, String) = Authenticate(context, site)
        If user Is Nothing Then Return

        Dim cartSize As String = FilterValue(query, "cart_size")
        Dim cartType As String = FilterValue(query, "cart_type")
        Dim routeType As String = FilterValue(query, "route_type")
        Dim routeDay As String = FilterValue(query, "route_day")
        Dim routeName As String = FilterValue(query, "route")

        Dim statuses As List(Of String) = Nothing
        Dim statusText As String = FilterValue(query, "status")
        If statusText IsNot Nothing Then
            Try
                statuses = JArray.Parse(statusText).Select(Function(s) CStr(s).ToUpperInvariant()).ToList()
            Catch ex As Exception
                Answer(context, 400, "application/json", "{""detail"": ""status must be a JSON array of statuses.""}")
                Return
            End Try
        End If

        Dim fromDate, toDate As Date
        Dim fromText As String = FilterValue(query, "search_from_date")
        Dim toText As String = FilterValue(query, "search_to_date")
        If (fromText IsNot Nothing AndAlso Not ParseDate(fromText, fromDate)) OrElse (toText IsNot Nothing AndAlso Not ParseDate(toText, toDate)) Then
            Answer(context, 400, "application/json", "{""detail"": ""Unreadable search date.""}")
            Return
        End If

        Dim routes As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        For Each r As Dictionary(Of String, String) In Data.RoutesOf(site)
            routes(r("route")) = r
        Next
        Dim noRoute As New Dictionary(Of String, String) From {{"route_type", ""}, {"route_day", ""}}

        Dim lines As New List(Of String) From {TICKET_COLUMNS}
        For Each t As Dictionary(Of String, String) In Data.TicketsOf(site)
            Dim route As Dictionary(Of String, String) = If(routes.ContainsKey(t("Route")), routes(t("Route")), noRoute)
            Dim status As String = t("TicketStatus").ToUpperInvariant()
            If status = "" OrElse status = "REQUESTED" Then status = "OPEN"
            Dim ticketDate As Date
            Dim hasDate As Boolean = Date.TryParseExact(t("Date"), "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, ticketDate)

            If Not Matches(t("CartSize"), cartSize) Then Continue For
            If Not Matches(t("CartType"), cartType) Then Continue For
            If Not Matches(t("Route"), routeName) Then Continue For
            If Not Matches(route("route_type"), routeType) Then Continue For
            If Not Matches(route("route_day"), routeDay) Then Continue For
            If statuses IsNot Nothing AndAlso Not statuses.Contains(status) Then Continue For
            If fromText IsNot Nothing AndAlso Not (hasDate AndAlso ticketDate >= fromDate.Date) Then Continue For
            If toText IsNot Nothing AndAlso Not (hasDate AndAlso ticketDate <= toDate.Date) Then Continue For

            lines.Add(String.Join(",", TICKET_COLUMNS.Split(","c).Select(Function(c) t(c))))
        Next
        Answer(context, 200, "text/csv; charset=utf-8", String.Join(vbCrLf, lines))
    End Sub

    ''' <summary>
    ''' An upload, read as the program writes it: the body starts with CRLF and the delimiter, each
    ''' field is a part "Content-Disposition: params; name=..." (file_type: Tickets or Carts), and the
    ''' file is the last part "Content-Disposition: form-data; name="upload_file"; filename="&lt;local
    ''' path&gt;"" with a "Content-Type: ..." line. The file is stored as &lt;uploads&gt;/&lt;site&gt;/&lt;file_type&gt;/&lt;file
    ''' name&gt; (a number added when that name is taken). Answers 201 with what was stored.
    ''' </summary>
    Private Sub Upload(ByVal context As HttpListenerContext, ByVal site As String)
        Dim user As Dictionary(Of String, String) = Authenticate(context, site)
        If user Is Nothing Then Return

        Dim boundary As Match = Regex.Match(If(context.Request.ContentType, ""), "^multipart/form-data;\s*boundary=""?([^"";]+)""?", RegexOptions.IgnoreCase)
        If Not boundary.Success Then
            Answer(context, 400, "application/json", "{""detail"": ""Expected a multipart/form-data body.""}")
            Return
        End If
        Dim body As New MemoryStream()
        context.Request.InputStream.CopyTo(body)
        Dim parts As List(Of MultipartPart) = ParseMultipart(Latin1.GetString(body.ToArray()), boundary.Groups(1).Value)
        If parts Is Nothing Then
            Answer(context, 400, "application/json", "{""detail"": ""Malformed multipart body.""}")
            Return
        End If

        Dim filePart As MultipartPart = parts.FirstOrDefault(Function(p) p.Name = "upload_file" AndAlso p.FileName IsNot Nothing)
        Dim typePart As MultipartPart = parts.FirstOrDefault(Function(p) p.Name = "file_type")
        If filePart Is Nothing OrElse typePart Is Nothing Then
            Answer(context, 400, "application/json", "{""detail"": ""Both file_type and upload_file are required.""}")
            Return
        End If
        Dim fileType As String = typePart.Content.Trim()

        ' The program sends its local path (.\Completed Tickets\Export_...csv): keep its last name.
        Dim fileName As String = filePart.FileName.Substring(filePart.FileName.LastIndexOf("\"c) + 1)
        Dim folder As String = Path.Combine(UploadFolder, site, fileType)
        Directory.CreateDirectory(folder)
        Dim stored As String = Path.Combine(folder, fileName)
        Dim n As Integer = 2
        While File.Exists(stored)
            stored = Path.Combine(folder, Path.GetFileNameWithoutExtension(fileName) & "_" & n & Path.GetExtension(fileName))
            n += 1
        End While
        Dim content As Byte() = Latin1.GetBytes(filePart.Content)
        File.WriteAllBytes(stored, content)

        Dim receipt As New JObject(
            New JProperty("site", site),
            New JProperty("file_type", fileType),
            New JProperty("file", Path.GetFileName(stored)),
            New JProperty("size", content.Length),
            New JProperty("user", user("username")))
        Answer(context, 201, "application/json", receipt.ToString(Formatting.None))
    End Sub

    ' ---- tokens ----

    ''' <summary>The user's token still good, or a new one: 40 lowercase hex characters.</summary>
    Private Function IssueToken(ByVal username As String) As String
        For Each entry As KeyValuePair(Of String, KeyValuePair(Of String, DateTime)) In Tokens.ToList()
            If IsExpired(entry.Value) Then
                Tokens.Remove(entry.Key)
            ElseIf entry.Value.Key = username Then
                Return entry.Key
            End If
        Next
        Dim bytes(19) As Byte
        Using random As New RNGCryptoServiceProvider()
            random.GetBytes(bytes)
        End Using
        Dim token As String = String.Concat(bytes.Select(Function(b) b.ToString("x2")))
        Tokens(token) = New KeyValuePair(Of String, DateTime)(username, DateTime.UtcNow)
        Return token
    End Function

    Private Function IsExpired(ByVal issued As KeyValuePair(Of String, DateTime)) As Boolean
        Return TokenSeconds > 0 AndAlso DateTime.UtcNow > issued.Value.AddSeconds(TokenSeconds)
    End Function

    ''' <summary>
    ''' The user of the request's "Authorization: Token &lt;token&gt;" header, who must have the field site;
    ''' or Nothing after answering 401 (no header, a token not issued or expired) or 403 (not the user's site).
    ''' </summary>
    Private Function Authenticate(ByVal context As HttpListenerContext, ByVal site As String) As Dictionary(Of String, String)
        Dim header As String = If(context.Request.Headers("Authorization"), "").Trim()
        Dim words As String() = header.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length <> 2 OrElse Not words(0).Equals("Token", StringComparison.OrdinalIgnoreCase) Then
            context.Response.AddHeader("WWW-Authenticate", "Token")
            Answer(context, 401, "application/json", "{""detail"": ""Authentication credentials were not provided.""}")
            Return Nothing
        End If
        Dim issued As KeyValuePair(Of String, DateTime) = Nothing
        Dim user As Dictionary(Of String, String) = Nothing
        If Tokens.TryGetValue(words(1), issued) Then
            If IsExpired(issued) Then
                Tokens.Remove(words(1))
            Else
                user = Data.FindUser(issued.Key)
            End If
        End If
        If user Is Nothing Then
            context.Response.AddHeader("WWW-Authenticate", "Token")
            Answer(context, 401, "application/json", "{""detail"": ""Invalid token.""}")
            Return Nothing
        End If
        If Not ServiceData.UserHasSite(user, site) Then
            Answer(context, 403, "application/json", "{""detail"": ""You do not have permission to perform this action.""}")
            Return Nothing
        End If
        Return user
    End Function

    ' ---- helpers ----

    ''' <summary>Writes the answer (UTF-8, no byte order mark) and logs the request line with its status.</summary>
    Private Sub Answer(ByVal context As HttpListenerContext, ByVal status As Integer, ByVal contentType As String, ByVal text As String, Optional ByVal keepAlive As Boolean = True)
        Dim bytes As Byte() = New UTF8Encoding(False).GetBytes(text)
        Dim response As HttpListenerResponse = context.Response
        response.StatusCode = status
        response.ContentType = contentType
        response.KeepAlive = keepAlive
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
        response.Close()
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") & " " & context.Request.HttpMethod & " " & context.Request.RawUrl & " -> " & status)
    End Sub

    ''' <summary>Name/value pairs of a query string or form body, "+" and %XX decoded; the last of a repeated name wins.</summary>
    Private Function ParseQuery(ByVal text As String) As Dictionary(Of String, String)
        Dim pairs As New Dictionary(Of String, String)
        For Each item As String In text.Split("&"c)
            If item = "" Then Continue For
            Dim eq As Integer = item.IndexOf("="c)
            Dim name As String = If(eq < 0, item, item.Substring(0, eq))
            Dim value As String = If(eq < 0, "", item.Substring(eq + 1))
            pairs(Decode(name)) = Decode(value)
        Next
        Return pairs
    End Function

    Private Function Decode(ByVal text As String) As String
        Return Uri.UnescapeDataString(text.Replace("+", " "))
    End Function

    ''' <summary>The filter's value, or Nothing when it is missing, empty or "ALL" (no filter).</summary>
    Private Function FilterValue(ByVal query As Dictionary(Of String, String), ByVal name As String) As String
        If Not query.ContainsKey(name) Then Return Nothing
        Dim value As String = query(name).Trim()
        If value = "" OrElse value.Equals("ALL", StringComparison.OrdinalIgnoreCase) Then Return Nothing
        Return value
    End Function

    Private Function Matches(ByVal value As String, ByVal filter As String) As Boolean
        Return filter Is Nothing OrElse String.Equals(value, filter, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>A search date as the program's date pickers write it (short date, e.g. 3/5/2024 or 03/05/2024), or yyyy-MM-dd.</summary>
    Private Function ParseDate(ByVal text As String, ByRef value As Date) As Boolean
        Dim formats As String() = {"M/d/yyyy", "MM/dd/yyyy", "M/d/yy", "yyyy-MM-dd", "yyyy/MM/dd"}
        Return Date.TryParseExact(text.Trim(), formats, CultureInfo.InvariantCulture, DateTimeStyles.None, value) _
            OrElse Date.TryParse(text.Trim(), CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

    Private Class MultipartPart
        Public Name As String
        Public FileName As String
        Public Content As String
    End Class

    ''' <summary>
    ''' The parts between "--boundary" delimiters (each after the first preceded by CRLF, the last
    ''' followed by "--"); Nothing when the body is not so made. Content is Latin-1 text, byte for byte.
    ''' </summary>
    Private Function ParseMultipart(ByVal body As String, ByVal boundary As String) As List(Of MultipartPart)
        Dim delimiter As String = "--" & boundary
        Dim parts As New List(Of MultipartPart)
        Dim pos As Integer = body.IndexOf(delimiter, StringComparison.Ordinal)
        If pos < 0 Then Return Nothing
        Do
            pos += delimiter.Length
            If At(body, pos, "--") Then Return parts
            If Not At(body, pos, vbCrLf) Then Return Nothing
            pos += 2
            Dim nextPos As Integer = body.IndexOf(vbCrLf & delimiter, pos, StringComparison.Ordinal)
            If nextPos < 0 Then Return Nothing
            Dim raw As String = body.Substring(pos, nextPos - pos)
            Dim headEnd As Integer = raw.IndexOf(vbCrLf & vbCrLf, StringComparison.Ordinal)
            If headEnd < 0 Then Return Nothing
            Dim part As New MultipartPart With {.Content = raw.Substring(headEnd + 4)}
            For Each headerLine As String In raw.Substring(0, headEnd).Split(New String() {vbCrLf}, StringSplitOptions.None)
                If headerLine.StartsWith("Content-Disposition:", StringComparison.OrdinalIgnoreCase) Then
                    Dim name As Match = Regex.Match(headerLine, "[;\s]name=""([^""]*)""")
                    Dim file As Match = Regex.Match(headerLine, "[;\s]filename=""([^""]*)""")
                    If name.Success Then part.Name = name.Groups(1).Value
                    If file.Success Then part.FileName = file.Groups(1).Value
                End If
            Next
            parts.Add(part)
            pos = nextPos + 2
        Loop
    End Function

    Private Function At(ByVal text As String, ByVal index As Integer, ByVal expected As String) As Boolean
        Return index + expected.Length <= text.Length AndAlso String.CompareOrdinal(text, index, expected, 0, expected.Length) = 0
    End Function
End Module
