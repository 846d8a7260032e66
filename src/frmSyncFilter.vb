''' <summary>
''' Lets the user pick ticket filters (route, route day, route type, cart size, cart type, ticket
''' status and an optional date range), then downloads the matching tickets as CSV and hands the
''' file to frmSynchronize for import. On load it builds the status lookup table, fills the route
''' combos from the route search API and fills the cart combos from lists held by frmMain. Both
''' download buttons lock the same set of buttons on this form and frmSynchronize while they run,
''' and unlock them afterwards. They also write progress to frmSynchronize's status box and report
''' failure there. The panel button requests the ticket list with no filters, while the main button
''' appends every filter to the query string.
''' </summary>
Public Class frmSyncFilter
    Private processor As String
    ''' <summary>
    ''' Maps a three-digit status token to its query fragment. The digits stand for Open,
    ''' Unsuccessful and Completed, in that order, and each value is a URL-encoded list of the
    ''' selected status names. It is filled in Load, so a second Load on the same instance would
    ''' throw on the duplicate keys.
    ''' </summary>
    Private dic As New Dictionary(Of String, String)
    Private clsServer As New Server
    Private clsSettings As New SettingsInformation
    Private routeList As List(Of Routes)
    ''' <summary>
    ''' Both cart lists are taken from frmMain when this form is constructed, so items added to
    ''' frmMain's lists later are not shown until a new instance is created.
    ''' </summary>
    Private cartSizes As List(Of String) = frmMain.lstCartSizes
    Private cartTypes As List(Of String) = frmMain.lstCartTypes
    Private WithEvents tmrCheckInternetConnection As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Defaults are set before the combos are filled. The fill methods then set each combo's text
    ''' to "ALL" again once their items exist.
    ''' </summary>
    Private Sub frmSyncFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        resetDefaults()
        Panel1.Visible = True
        With dic
            ' No key exists for "000". If all three status boxes are cleared, the lookup in
            ' btnMainDownload_Click throws, and that handler's Catch reports the download as
            ' failed.
            .Add("100", "&status=%5B%22OPEN%22%5D")
            .Add("110", "&status=%5B%22OPEN%22%2C%22UNSUCCESSFUL%22%5D")
            .Add("111", "&status=%5B%22OPEN%22%2C%22UNSUCCESSFUL%22%2C%22COMPLETED%22%5D")
            .Add("101", "&status=%5B%22OPEN%22%2C%22COMPLETED%22%5D")
            .Add("010", "&status=%5B%22UNSUCCESSFUL%22%5D")
            .Add("011", "&status=%5B%22UNSUCCESSFUL%22%2C%22COMPLETED%22%5D")
            .Add("001", "&status=%5B%22COMPLETED%22%5D")
        End With
        Call GetRoutesList()
        Call GetCartTypes()
    End Sub

    ''' <summary>
    ''' Restores the "no filtering" state: every combo reads "ALL", all three statuses are checked
    ''' (token "111") and the date filter is off.
    ''' </summary>
    Private Sub resetDefaults()
        cboRoute.Text = "ALL"
        cboRouteDay.Text = "ALL"
        cboRouteType.Text = "ALL"
        cboCartSize.Text = "ALL"
        cboCartType.Text = "ALL"
        chkBoxCompleted.CheckState = CheckState.Checked
        chkBoxOpen.CheckState = CheckState.Checked
        chkBoxUnsuccessful.CheckState = CheckState.Checked
        chkBoxDateFilter.CheckState = CheckState.Unchecked
    End Sub

    Private Sub btnFilerShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilerShow.Click
        Panel1.Visible = False
    End Sub

    Private Sub btnRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreDefaults.Click
        resetDefaults()
    End Sub


    ''' <summary>
    ''' Downloads the full ticket list without any of the filters on this form. Only the base URL
    ''' with format=csv is sent.
    ''' </summary>
    Private Sub btnPnlDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPnlDownload.Click
        frmSynchronize.txtStatus.Focus()
        frmSynchronize.bInternetConnection = frmSynchronize.GetInternetConnectionStatus
        If frmSynchronize.bInternetConnection = False Then
            MsgBox("No internet connection available, unable to download data!")
            frmSynchronize.txtStatus.Text = "Internet Connection Failed!"
            frmSynchronize.txtStatus.ForeColor = Color.Red
            Exit Sub
        End If
        btnPnlDownload.Enabled = False
        btnMainDownload.Enabled = False
        btnRestoreDefaults.Enabled = False
        frmSynchronize.btnClose.Enabled = False
        frmSynchronize.btnDownload.Enabled = False
        frmSynchronize.btnUpload.Enabled = False
        Me.Visible = False
        Application.DoEvents()

        ' Any earlier Import.csv is removed first, so a failed download cannot leave an old file
        ' behind for a later import.
        Dim strDownloadFile As String = ".\New Tickets\Import.csv"
        If System.IO.File.Exists(".\New Tickets\Import.csv") = True Then
            System.IO.File.Delete(".\New Tickets\Import.csv")
        End If

        frmSynchronize.txtStatus.Text = "Downloading..."
        frmSynchronize.txtStatus.ForeColor = Color.Black
        Application.DoEvents()
        Dim strUrl As String = "https://" & frmSynchronize.strFieldSite & ".tickets.example/api/ticket/list/?format=csv"
        ' The download counts as successful only when FileDownload returns the same path it was
        ' given. Any other return value takes the failure branch, and nothing is imported.
        If clsServer.FileDownload(strUrl, strDownloadFile, frmSynchronize.strFieldSite, frmSynchronize.strUserName, frmSynchronize.strPassword) = strDownloadFile Then
            frmSynchronize.txtStatus.Text = "Download complete!"
            frmSynchronize.txtStatus.ForeColor = Color.Green

            frmSynchronize.txtStatus.Text = "Importing Data..."
            frmSynchronize.pBarDownload.Value = 0
            frmSynchronize.pBarDownload.Visible = True
            frmSynchronize.txtStatus.ForeColor = Color.Black
            frmSynchronize.ImportData(strDownloadFile)
        Else
            frmSynchronize.txtStatus.Text = "Download failed!"
            frmSynchronize.txtStatus.ForeColor = Color.Red
        End If

        ' The buttons are re-enabled whether the download succeeded or failed. Unlike the main
        ' download, this path hides the form but does not dispose it.
        frmSynchronize.pBarDownload.Visible = False
        frmSynchronize.btnDownload.Enabled = True
        frmSynchronize.btnUpload.Enabled = True
        frmSynchronize.btnClose.Enabled = True
        btnPnlDownload.Enabled = True
        btnMainDownload.Enabled = True
        btnRestoreDefaults.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the filtered query, checks connectivity, then downloads and imports the result. Any
    ''' exception thrown while building the URL or downloading is logged, and the status box shows
    ''' "Download failed!".
    ''' </summary>
    Private Sub btnMainDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainDownload.Click
        frmSynchronize.txtStatus.Focus()
        Try
            Dim strDateFilter As String = ""
            If chkBoxDateFilter.Checked = True Then
                ' The picker Text values are inserted as displayed, without escaping, so the
                ' server must accept the pickers' display format.
                strDateFilter = "&search_to_date=" & DateTimePicker2.Text & "&search_from_date=" & DateTimePicker1.Text
            ElseIf chkBoxDateFilter.Checked = False Then
                strDateFilter = ""
            End If
            Dim strCartType As String = "&cart_type=" & Uri.EscapeDataString(cboCartType.Text)
            Dim strCartSize As String = "&cart_size=" & Uri.EscapeDataString(cboCartSize.Text)

            Dim strRoute As String = "&route=" & Uri.EscapeDataString(cboRoute.Text)
            Dim strRouteDay As String = "&route_day=" & Uri.EscapeDataString(cboRouteDay.Text)
            Dim strRouteType As String
            ' A raw "&" would split the query string, so this value has its "&" encoded as %26 and
            ' its spaces as "+". Other combo text is escaped the same way (spaces as %20).
            If cboRouteType.Text = "Yard & Organic" Then
                strRouteType = "&route_type=" & "Yard+%26+Organic"
            Else
                strRouteType = "&route_type=" & Uri.EscapeDataString(cboRouteType.Text)
            End If
            Dim count As Integer = 0
            If chkBoxOpen.Checked = True Then
                count += 1
            End If
            If chkBoxCompleted.Checked = True Then
                count += 1
            End If
            If chkBoxUnsuccessful.Checked = True Then
                count += 1
            End If
            Dim strStatusToken As String
            ' The token is built from the Open, Unsuccessful and Completed boxes, in the same
            ' order as the dictionary keys. For example, Open checked, Unsuccessful cleared and
            ' Completed checked gives "101", which selects the OPEN and COMPLETED fragment.
            strStatusToken = IIf(chkBoxOpen.Checked = True, "1", "0") & IIf(chkBoxUnsuccessful.Checked = True, "1", "0") & IIf(chkBoxCompleted.Checked = True, "1", "0")
            Dim strStatus As String = dic(strStatusToken)

            frmSynchronize.bInternetConnection = frmSynchronize.GetInternetConnectionStatus

            If frmSynchronize.bInternetConnection = False Then
                MsgBox("No internet connection available, unable to download data!")
                frmSynchronize.txtStatus.Text = "Internet Connection Failed!"
                frmSynchronize.txtStatus.ForeColor = Color.Red
                Exit Sub
            End If
            btnPnlDownload.Enabled = False
            btnMainDownload.Enabled = False
            btnRestoreDefaults.Enabled = False
            frmSynchronize.btnClose.Enabled = False
            frmSynchronize.btnDownload.Enabled = False
            frmSynchronize.btnUpload.Enabled = False
            Me.Visible = False

            ' The connectivity check above happens before any button is disabled, so an early Exit
            ' Sub leaves the form's state unchanged.
            Dim strDownloadFile As String = ".\New Tickets\Import.csv"
            If System.IO.File.Exists(".\New Tickets\Import.csv") = True Then
                System.IO.File.Delete(".\New Tickets\Import.csv")
            End If

            frmSynchronize.txtStatus.Text = "Downloading..."
            frmSynchronize.txtStatus.ForeColor = Color.Black
            Application.DoEvents()
            ' Each filter is always appended, including "ALL" values, so the server receives, for
            ' example, cart_size=ALL rather than no cart_size parameter.
            Dim strUrl As String = "https://" & frmSynchronize.strFieldSite & ".tickets.example/api/ticket/list/?format=csv" & strCartSize & strCartType & strStatus & strRouteType & strRouteDay & strRoute & strDateFilter
            If clsServer.FileDownload(strUrl, strDownloadFile, frmSynchronize.strFieldSite, frmSynchronize.strUserName, frmSynchronize.strPassword) = strDownloadFile Then
                frmSynchronize.txtStatus.Text = "Download complete!"
                frmSynchronize.txtStatus.ForeColor = Color.Green

                frmSynchronize.txtStatus.Text = "Importing Data..."
                frmSynchronize.pBarDownload.Value = 0
                frmSynchronize.pBarDownload.Visible = True
                frmSynchronize.txtStatus.ForeColor = Color.Black
                frmSynchronize.ImportData(strDownloadFile)
            Else
                frmSynchronize.txtStatus.Text = "Download failed!"
                frmSynchronize.txtStatus.ForeColor = Color.Red
            End If
        Catch ex As Exception
            ' This Catch also handles the missing dictionary key and any failure inside
            ' FileDownload or ImportData.
            Dim logger As New ErrorLogger
            logger.save_error("Ticket Filter URL setup error: " & ex.Message)
            frmSynchronize.txtStatus.Text = "Download failed!"
            frmSynchronize.txtStatus.ForeColor = Color.Red
        End Try

        frmSynchronize.pBarDownload.Visible = False
        frmSynchronize.btnDownload.Enabled = True
        frmSynchronize.btnUpload.Enabled = True
        frmSynchronize.btnClose.Enabled = True
        btnPnlDownload.Enabled = True
        btnMainDownload.Enabled = True
        btnRestoreDefaults.Enabled = True
        ' The form is disposed after every main download attempt, successful or not, so it must be
        ' created again before it can be reopened.
        Me.Dispose()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Fetches all routes as JSON, stores them in routeList and fills the three route combos. Each
    ''' combo ends with "ALL" selected. A fetch error and a parse error are logged separately, and
    ''' the status label is cleared in either case.
    ''' </summary>
    Public Sub GetRoutesList()
        cboRoute.Items.Clear()
        cboRouteDay.Items.Clear()
        cboRouteType.Items.Clear()

        frmSynchronize.lblStatus.Text = "Transfer Status:Getting route data."
        Application.DoEvents()

        Dim responseData
        Try
            Dim routeUrl As New Uri("https://" & frmSynchronize.strFieldSite & ".tickets.example/api/route/search/?format=json")
            ' If this call throws, responseData is left unassigned, and the second Try below
            ' parses that value instead.
            responseData = clsServer.getsites(routeUrl, frmSynchronize.strToken)
        Catch ex As Exception
            Dim logger As New ErrorLogger
            logger.save_error("Error getting Route Data: " & ex.Message)
        End Try
        Try
            Dim result As List(Of Routes) = Newtonsoft.Json.JsonConvert.DeserializeObject(Of RootObject)(CStr(responseData)).results
            routeList = result
            Dim countRoute As Integer = 0
            Dim countRouteDay As Integer = 0
            Dim countRouteType As Integer = 0
            ' One entry per route is added to each combo without removing duplicates. Two routes
            ' that share a day therefore list that day twice in cboRouteDay.
            For Each route In result
                cboRoute.Items.Add(result(countRoute).route())
                countRoute += 1
                cboRouteType.Items.Add(result(countRouteType).route_type())
                countRouteType += 1
                cboRouteDay.Items.Add(result(countRouteDay).route_day())
                countRouteDay += 1
            Next
            cboRoute.Items.Add("ALL")
            cboRouteDay.Items.Add("ALL")
            cboRouteType.Items.Add("ALL")
            ' After the loop, each counter equals the number of routes, which is the index of the
            ' "ALL" item appended last. With 3 routes, items 0 to 2 are routes and Items(3) is
            ' "ALL".
            cboRoute.Text = cboRoute.Items(countRoute)
            cboRouteDay.Text = cboRouteDay.Items(countRouteDay)
            cboRouteType.Text = cboRouteType.Items(countRouteType)
        Catch ex As Exception
            Dim logger As New ErrorLogger
            logger.save_error("Error getting routes list: " & vbNewLine & ex.Message)
        End Try

        frmSynchronize.lblStatus.Text = "Transfer Status:"
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Copies frmMain's cart size and cart type lists into their combos and appends "ALL" to each.
    ''' Both combos end with "ALL" selected.
    ''' </summary>
    Private Sub GetCartTypes()
        cboCartSize.Items.Clear()
        cboCartType.Items.Clear()
        Dim count = 0
        For Each size As String In cartSizes
            cboCartSize.Items.Add(cartSizes(count))
            count += 1
        Next
        Dim count2 = 0
        For Each Type In cartTypes
            cboCartType.Items.Add(cartTypes(count2))
            count2 += 1
        Next
        cboCartSize.Items.Add("ALL")
        cboCartType.Items.Add("ALL")
        ' Each counter ends equal to its list's length, which is the index of the appended "ALL".
        ' With an empty list, the counter stays 0 and Items(0) is "ALL".
        cboCartSize.Text = cboCartSize.Items(count)
        cboCartType.Text = cboCartType.Items(count2)
    End Sub
End Class
