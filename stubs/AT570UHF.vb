' Stand-in for the AT-570 reader library (the handheld's UHF RFID reader). The tags in the
' reader's field are the lines of a text file, one 24-hex-digit EPC a line: the file named by the
' HANDHELD_TAGS environment variable, or else tags.txt in the current folder. Events come on the
' thread that made the call (the UI thread), after the call has returned.
Imports System.IO
Imports System.Windows.Forms

Namespace AT570UHF_NET

    Public Class AT570UHF_NET

        Public Enum MEMBANK_CODE
            RESERVED = 48
            EPC = 49
        End Enum

        ' GetMemoryData carries the tag's PC word before its EPC; the last 24 characters are the EPC.
        Private Const PC_WORD As String = "3000"

        Public Event GetReply(ByVal Reply As String)
        Public Event GetMemoryData(ByVal MemoryData As String)

        Private bPowered, bOpen, bHwnd, bReading As Boolean
        Private iScanTime, iPower As Integer
        ' Each read gets a number; a tag report still queued when its read has stopped is dropped.
        Private iRead As Integer

        Public Sub AT570UHF_PowerON()
            bPowered = True
        End Sub

        Public Sub AT570UHF_PowerOFF()
            bPowered = False
            bReading = False
        End Sub

        Public Sub AT570UHF_HWND()
            bHwnd = True
        End Sub

        Public Sub AT570UHF_Open()
            bOpen = True
        End Sub

        Public Sub AT570UHF_Close()
            bOpen = False
            bReading = False
        End Sub

        Public Function AT570UHF_IsOpen() As Boolean
            Return bOpen
        End Function

        Public Sub AT570UHF_SET_ScanTime(ByVal ScanTime As Integer)
            iScanTime = ScanTime
        End Sub

        Public Sub AT570UHF_SET_PowerControl(ByVal Power As UInteger)
            iPower = CInt(Power)
        End Sub

        ''' <summary>Reports each tag in the field once through GetMemoryData.</summary>
        Public Sub AT570UHF_ReadEPC_Continuous()
            If Not Ready() Then Return
            bReading = True
            iRead += 1
            Dim thisRead As Integer = iRead
            For Each epc As String In TagsInField()
                Dim data As String = PC_WORD & epc
                DeviceEvents.Post(Sub()
                         If bReading And iRead = thisRead Then RaiseEvent GetMemoryData(data)
                     End Sub)
            Next
        End Sub

        Public Sub AT570UHF_Stop()
            If Not bReading Then Return
            bReading = False
            Reply("Multi Read Stop")
        End Sub

        ''' <summary>Writes Data at word WordPointer of Bank in the tag whose EPC is SelectEPC.
        ''' In the EPC bank from word 2 this gives the tag a new EPC, rewriting its line.</summary>
        Public Sub AT570UHF_BankSelectWrite_TagSelect(ByVal Bank As MEMBANK_CODE, ByVal WordPointer As Integer, ByVal Data As String, ByVal SelectEPC As String)
            If Not Ready() Then Return
            Dim path As String = TagFilePath()
            If Not File.Exists(path) Then Return
            Dim lines As String() = File.ReadAllLines(path)
            Dim found As Boolean = False
            For i As Integer = 0 To lines.Length - 1
                If String.Equals(lines(i).Trim(), SelectEPC, StringComparison.OrdinalIgnoreCase) Then
                    found = True
                    If Bank = MEMBANK_CODE.EPC And WordPointer = 2 Then lines(i) = Data
                End If
            Next
            If Not found Then Return
            If Bank = MEMBANK_CODE.EPC And WordPointer = 2 Then File.WriteAllLines(path, lines)
            Reply("Success")
        End Sub

        ''' <summary>Writes Data at word WordPointer of Bank in the tag in the field (the access
        ''' password, for the reserved bank); the tag's EPC is unchanged.</summary>
        Public Sub AT570UHF_BankSelectWrite(ByVal Bank As MEMBANK_CODE, ByVal WordPointer As Integer, ByVal Data As String)
            If Ready() AndAlso TagsInField().Count > 0 Then Reply("Success")
        End Sub

        ' The five flags choose the memory areas to lock or unlock; every area of the stand-in's
        ' tags stays writable, so they are not kept.
        Public Sub AT570UHF_Lock(ByVal Area1 As Boolean, ByVal Area2 As Boolean, ByVal Area3 As Boolean, ByVal Area4 As Boolean, ByVal Area5 As Boolean, ByVal Password As String)
            If Ready() AndAlso TagsInField().Count > 0 Then Reply("Success")
        End Sub

        Public Sub AT570UHF_UnLock(ByVal Area1 As Boolean, ByVal Area2 As Boolean, ByVal Area3 As Boolean, ByVal Area4 As Boolean, ByVal Area5 As Boolean, ByVal Password As String)
            If Ready() AndAlso TagsInField().Count > 0 Then Reply("Success")
        End Sub

        Private Function Ready() As Boolean
            Return bPowered And bOpen
        End Function

        Private Sub Reply(ByVal text As String)
            DeviceEvents.Post(Sub() RaiseEvent GetReply(text))
        End Sub

        Private Shared Function TagFilePath() As String
            Dim path As String = Environment.GetEnvironmentVariable("HANDHELD_TAGS")
            If String.IsNullOrEmpty(path) Then path = System.IO.Path.Combine(Environment.CurrentDirectory, "tags.txt")
            Return path
        End Function

        Private Shared Function TagsInField() As List(Of String)
            Dim tags As New List(Of String)
            Dim path As String = TagFilePath()
            If File.Exists(path) Then
                For Each line As String In File.ReadAllLines(path)
                    If line.Trim() <> "" Then tags.Add(line.Trim())
                Next
            End If
            Return tags
        End Function

    End Class

    ''' <summary>Queues a device event for the message loop of the thread that made the call, so it
    ''' runs there after the call has returned. (Mono's WindowsFormsSynchronizationContext posts to
    ''' the first thread that used it, whatever thread asks.)</summary>
    Friend Module DeviceEvents
        <ThreadStatic> Private poster As Control

        Friend Sub Post(ByVal raise As Action)
            If poster Is Nothing Then
                poster = New Control
                poster.CreateControl()
            End If
            poster.BeginInvoke(raise)
        End Sub
    End Module

End Namespace
