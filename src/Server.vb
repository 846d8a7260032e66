Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Talks to the field-site web service at a host built from the fieldsite name, signing every
''' request with a token from GetToken.
''' </summary>
Public Class Server
    Dim clsSettings As New SettingsInformation

    ''' <summary>
    ''' Every request's address goes through here. When App.config's ServerAddress is set,
    ''' https://<host>/<path> (or http://) becomes <ServerAddress><host>/<path>; empty keeps the url.
    ''' </summary>
    Public Shared Function ServerUrl(ByVal url As String) As String
        Dim strServerAddress As String = System.Configuration.ConfigurationManager.AppSettings("ServerAddress")
        If String.IsNullOrEmpty(strServerAddress) Then Return url
        Return strServerAddress & url.Substring(url.IndexOf("://") + 3)
    End Function

    ''' <summary>
    ''' Posts a multipart request with each nvc entry as a part and the file as the last part.
    ''' Returns True only when the server answers without error; any failure gives False.
    ''' </summary>
    Public Function Upload(ByVal localfilepath As String, _
                      ByVal nvc As System.Collections.Specialized.NameValueCollection, _
                      ByVal filetype As String, ByVal fieldsite As String, _
                      ByVal username As String, ByVal password As String) As Boolean

        Dim bResult As Boolean = False
        Dim strUri As String = "https://" & fieldsite & ".routeportal.example/api/upload/files/"
        Dim httpreq As HttpWebRequest = CType(System.Net.HttpWebRequest.Create(ServerUrl(strUri)), System.Net.HttpWebRequest)
        Dim localfile As FileStream = Nothing

        Try

            'Add these, as we're doing a POST
            Dim strXAuthorization As String
            Dim postdata As String

            ' Boundary comes from the current tick count in hex, so successive uploads use
            ' different boundaries.
            Dim boundary As String = "---------------------------" & DateTime.Now.Ticks.ToString("x")
            ' Each delimiter starts with CRLF, so it also ends the previous part's content.
            Dim boundarybytes As Byte() = System.Text.Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & vbCrLf)

            Dim authdata As String
            ' An empty token means sign-in failed and nothing is sent; the Return inside Try still
            ' runs the Finally.
            authdata = GetToken(fieldsite, username, password)
            If authdata = "" Then
                Return False
            End If

            authdata = "Token " & authdata

            strXAuthorization = Convert.ToBase64String(System.Text.Encoding.[Default].GetBytes(authdata))

            httpreq.Method = "POST"
            httpreq.AllowWriteStreamBuffering = True
            ' The header carries "Token " plus the token as plain text.
            httpreq.Headers.Add("Authorization", authdata)
            httpreq.KeepAlive = True
            httpreq.ContentType = "multipart/form-data; boundary=" & boundary

            Dim requestStream As Stream = httpreq.GetRequestStream()

            Dim strParameterHeaderTemplate As String = "Content-Disposition: params; name=""{0}""" & vbCrLf & vbCrLf & "{1}"

            For Each key As String In nvc.Keys
                requestStream.Write(boundarybytes, 0, boundarybytes.Length)
                postdata = String.Format(strParameterHeaderTemplate, key, nvc(key))
                Dim formitembytes As Byte() = System.Text.Encoding.ASCII.GetBytes(postdata)
                requestStream.Write(formitembytes, 0, formitembytes.Length)
            Next key

            'Write the file into the httprequest stream.
            requestStream.Write(boundarybytes, 0, boundarybytes.Length)
            'The placeholders are replaced by the file parameters. 3 total.
            Dim strFileHeaderTemplate As String = "Content-Disposition: form-data; name=""{0}""; filename=""{1}""" & vbCrLf & "Content-Type: {2}" & vbCrLf & vbCrLf

            ' The filename sent is the full local path.
            Dim filedata As String = String.Format(strFileHeaderTemplate, "upload_file", localfilepath, filetype)
            Dim filebytes As Byte() = System.Text.Encoding.ASCII.GetBytes(filedata)
            requestStream.Write(filebytes, 0, filebytes.Length)

            'Read the file chunk by chunk from the hard disk, and send to the upload stream.
            localfile = New FileStream(localfilepath, FileMode.Open, FileAccess.Read)
            ' Buffer is twice the file length plus one byte, e.g. 2,001 bytes for a 1,000-byte
            ' file, so the loop ends on a zero-byte read, not on a full buffer.
            Dim sendBuffer As Byte() = New Byte(CInt((localfile.Length * 2))) {}
            Dim bytesToGo As Integer = sendBuffer.Length
            Dim bytessent As Integer = 0

            While bytesToGo > 0
                Dim bytesread As Integer = localfile.Read(sendBuffer, 0, bytesToGo)
                If bytesread = 0 Then
                    Exit While
                End If
                bytessent += bytesread
                bytesToGo -= bytesread
                requestStream.Write(sendBuffer, 0, bytesread)
            End While

            localfile.Close()

            ' The closing delimiter ends with "--" and must follow the file bytes.
            Dim trailer As Byte() = System.Text.Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & "--" & vbCrLf)
            requestStream.Write(trailer, 0, trailer.Length)
            'We're done with the stream now. 
            requestStream.Close()

            'Get the response from the webserver.
            Dim response As WebResponse = Nothing

            ' Any failure getting the response, including an error status, leaves bResult False;
            ' the body is read and discarded.
            Try
                response = httpreq.GetResponse()
                Dim stream2 As Stream = response.GetResponseStream()
                Dim reader2 As New StreamReader(stream2)

                'This is the payload from the webserver that we get in response to the http POST.
                reader2.ReadToEnd()
                response.Close() ' frees the connection: with ServerAddress every request shares one
                bResult = True
            Catch wex As System.Exception
                If response IsNot Nothing Then
                    response.Close()
                    response = Nothing
                End If
            Finally
                response = Nothing
            End Try

        Catch ex As System.Exception

            Dim logz As New ErrorLogger
            logz.save_error("Upload Error: " & ex.ToString)

        Finally
            ' A write that fails partway through leaves the file open until here.
            If localfile IsNot Nothing Then localfile.Close()
            httpreq = Nothing
        End Try

        Return bResult

    End Function

    ''' <summary>
    ''' Returns the cached token without a request when one is set. Otherwise signs in with a
    ''' form-encoded post and returns the trimmed token, or an empty string when sign-in fails.
    ''' </summary>
    Function GetToken(ByVal fieldsite As String, ByVal username As String, ByVal password As String) As String

        GetToken = clsSettings.Token 'whether we already have a token or not

        If clsSettings.Token <> "" Then
            Exit Function
        End If

        Try
            Dim uri As New Uri("https://" & fieldsite & ".routeportal.example/api/token/")
            Dim DataBytes As Byte() = System.Text.UTF8Encoding.UTF8.GetBytes("username=" & WebUtility.UrlEncode(username) & "&password=" & WebUtility.UrlEncode(password))
            ' SendRequest returns the exception message on a WebException, so an error status
            ' appears in that text, which is what the 400/401 check looks for.
            Dim response As String = SendRequest(uri, DataBytes, "application/x-www-form-urlencoded", "POST")

            If response.Contains("token") Then
                ' Drops the first 11 characters, then the 2 that follow the next 40; the response
                ' needs at least 53 characters or Remove throws into the catch below.
                GetToken = response.Remove(0, 11)
                GetToken = GetToken.Remove(40, 2)
            Else
                If response.Contains("400") Or response.Contains("401") Then
                    MessageBox.Show("Username or password was not accepted.")
                End If
            End If

        Catch ex As System.Exception
            Dim logz As New ErrorLogger
            logz.save_error("GetToken Exception: " & ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Returns the response body as text, or "ERROR" on a WebException; other exceptions reach the
    ''' caller.
    ''' </summary>
    Public Function getsites(ByVal uri As Uri, ByVal token As String)

        Try
            'Create a GET WebRequest to the appropriate url
            Dim request As HttpWebRequest
            Dim strXAuthorization As String
            Dim AuthToken As String
            Dim response As String

            request = CType(System.Net.HttpWebRequest.Create(ServerUrl(uri.OriginalString)), System.Net.HttpWebRequest)

            AuthToken = "Token " & token
            strXAuthorization = Convert.ToBase64String(System.Text.Encoding.[Default].GetBytes(AuthToken))
            request.Headers.Add("Authorization", AuthToken)

            request.Method = "GET"
            Dim stream As Stream = request.GetResponse().GetResponseStream()
            Dim reader As StreamReader = New StreamReader(stream)
            response = reader.ReadToEnd()

            reader.Close()
            reader.Dispose()

            stream.Close()
            stream.Dispose()

            Return response

        Catch ex As WebException
            Dim logz As New ErrorLogger
            logz.save_error("Error getting sites list. Error: " & ex.Message)
            Return "ERROR"
        End Try

    End Function

    ''' <summary>
    ''' ContentLength is set before the request stream is opened and must equal the bytes written.
    ''' Returns the body, or the exception message on failure, so callers get text either way.
    ''' </summary>
    Public Function SendRequest(ByVal uri As Uri, ByVal DataBytes As Byte(), ByVal contentType As String, ByVal method As String) As String
        Dim responsePayload As String = ""
        Try
            'Create the request
            Dim request As System.Net.HttpWebRequest = CType(System.Net.HttpWebRequest.Create(ServerUrl(uri.OriginalString)), System.Net.HttpWebRequest)
            'Set the content type and the method of the request.
            request.ContentType = contentType
            request.Method = method
            'Set the ContentLength property of the WebRequest.
            request.ContentLength = DataBytes.Length
            'Get the request stream and write to it
            Dim OutStream As Stream = request.GetRequestStream()
            OutStream.Write(DataBytes, 0, DataBytes.Length)
            OutStream.Close()

            'Get the response and read it into a String value
            Dim InStream As Stream = request.GetResponse.GetResponseStream()
            Dim sReader As New StreamReader(InStream)
            responsePayload = sReader.ReadToEnd()
            'Cleanup
            sReader.Close()
            sReader.Dispose()
            InStream.Close()
            InStream.Dispose()
        Catch exp As System.Net.WebException
            Return exp.Message
        Catch ex As System.Exception
            Dim logz As New ErrorLogger
            logz.save_error("SendRequest Exception: " & ex.ToString)
            Return ex.Message
        End Try
        Return responsePayload
    End Function

    ''' <summary>
    ''' Returns DLlocation after the file is written, or an empty string when the request or
    ''' response fails with a WebException; other exceptions reach the caller.
    ''' </summary>
    Public Function FileDownload(ByVal url As String, ByVal DLlocation As String, ByVal fieldsite As String, ByVal username As String, ByVal password As String) As String

        Dim strDL As String = ""

        Try

            Dim request As HttpWebRequest
            Dim strXAuthorization As String
            Dim AuthToken As String
            Dim response As HttpWebResponse
            Dim file As FileStream = Nothing
            Dim nBytesRead As Integer
            Dim aBytes As Byte()

            AuthToken = GetToken(fieldsite, username, password)
            If AuthToken = "" Then
                Return ""
            End If

            'Add authentications to the file download request.
            AuthToken = "Token " & AuthToken
            strXAuthorization = Convert.ToBase64String(System.Text.Encoding.[Default].GetBytes(AuthToken))
            ' Updates status on frmSynchronize from the calling thread.
            frmSynchronize.txtStatus.Text = "Authorization Success..."

            request = CType(System.Net.HttpWebRequest.Create(ServerUrl(url)), System.Net.HttpWebRequest)
            request.Method = "GET"
            request.Headers.Add("Authorization", AuthToken)
            request.KeepAlive = True

            response = CType(request.GetResponse(), System.Net.HttpWebResponse)

            Try

                '-- Create a stream that we can read bytes from on the remote web server
                Dim stream As Stream = response.GetResponseStream()

                '-- Create a receive buffer (2 MB in size)
                aBytes = New [Byte](2097152) {}
                ' Upper bound 2097152 gives 2,097,153 bytes; reads fill it at rising offsets until
                ' the stream ends, a full buffer doubling in size, and only the bytes read are written.
                Dim nBytesToRead As Integer = aBytes.Length

                '-- Keep looping around while there is still more data to read back from the server;
                '-- the receive buffer grows when it is full (a remote file larger than 2MB in size)
                nBytesRead = 0
                frmSynchronize.txtStatus.Text = "Downloading..."
                While nBytesToRead > 0
                    Dim n As Integer = stream.Read(aBytes, nBytesRead, nBytesToRead)


                    '-- If 'n' equals zero then we have now read in all avaialbe data
                    If n = 0 Then
                        Exit While
                    End If

                    nBytesRead += n
                    nBytesToRead -= n
                    If nBytesToRead = 0 Then
                        ReDim Preserve aBytes(aBytes.Length * 2 - 1)
                        nBytesToRead = aBytes.Length - nBytesRead
                    End If
                End While

                '-- Write the receive buffer out to our file stream
                file = New FileStream(DLlocation, FileMode.Create, FileAccess.Write)
                file.Write(aBytes, 0, nBytesRead)

                stream.Close()
                stream.Dispose()

                file.Close()
                file.Dispose()
                response.Close()
                aBytes = New Byte() {0}
                aBytes = Nothing

                strDL = DLlocation
            Catch ex As WebException
                Dim logz As New ErrorLogger
                logz.save_error("FileDownload Exception - The Server returned an error: " & ex.ToString)

            Finally
                ' Closing the response also closes its stream.
                If file IsNot Nothing Then file.Close()
                response.Close()
            End Try

        Catch ex As WebException
            Dim logz As New ErrorLogger
            logz.save_error("FileDownload WebException: " & ex.ToString)

        End Try

        Return strDL

    End Function

End Class
