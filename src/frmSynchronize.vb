''' <summary>
''' Lets the handheld log in to a field site, pick one of the user's sites, upload completed tickets
''' or cart inventory as CSV, and import route data into the local database. The field site, user
''' name, password and token are read from frmMain.clsDatabase on Load and mirrored in the public
''' string fields as the text boxes change. They are written back only where they differ from the
''' stored values, on login, logout, session expiry and close. Login gets a token through clsServer,
''' then GetSiteList fills the site list, and choosing a site rewrites strFieldSite and shows the
''' upload and download buttons. Upload runs ExportData to build a timestamped CSV, sends it, and on
''' success clears tickets or, if confirmed, inventory. ImportData streams a route CSV into
''' RouteData in batches, rebuilds its indexes and then rebuilds the Streets table.
''' </summary>
Public Class frmSynchronize
    ''' <summary>
    ''' Path prefix for ticket exports, relative to the current directory; ExportData appends a
    ''' twelve-digit month-day-year-hour-minute-second stamp, an underscore, the computer name and
    ''' ".csv". File.AppendText throws if the folder does not exist.
    ''' </summary>
    Private Const EXPORT_FILE As String = ".\Completed Tickets\Export_"
    Private Const EXPORT_FOLDER As String = ".\Completed Tickets"
    Const EXPORT_FOLDER_INVENTORY As String = ".\Completed Inventory"
    Const EXPORT_FILE_INVENTORY = ".\Completed Inventory\Export_Inventory_"

    ''' <summary>
    ''' Server wrapper used for the token, the site list JSON and the CSV upload.
    ''' </summary>
    Private clsServer As New Server
    ''' <summary>
    ''' Snapshot of the stored settings; comparing against it decides which settings get written, so
    ''' a value already equal to the snapshot is never rewritten.
    ''' </summary>
    Private clsSettings As New SettingsInformation()
    ''' <summary>
    ''' One-shot connectivity check: Load enables it, and the Tick handler disables it before doing
    ''' any work.
    ''' </summary>
    Private WithEvents tmrCheckInternetConnection As New Timer

    ''' <summary>
    ''' These four fields mirror the text boxes with trailing spaces trimmed; an empty strToken
    ''' means logged out and drives which panel Load shows.
    ''' </summary>
    Public strFieldSite As String = ""
    Public strUserName As String = ""
    Public strPassword As String = ""
    Public strToken As String = ""
    ''' <summary>
    ''' Filled by GetSiteList in the same order as lstboxSiteList, so a list box index can be used
    ''' directly as an index into this list.
    ''' </summary>
    Public strSiteList As List(Of Handheld_RFID.Site)

    ''' <summary>
    ''' Result of the most recent connectivity check, from either the timer or an upload.
    ''' </summary>
    Public bInternetConnection As Boolean = False
    ''' <summary>
    ''' Chooses the branch in btnUpload_Click and ExportData; copied from frmMain.bInventoryExport
    ''' on every Load.
    ''' </summary>
    Public bInventoryExport As Boolean = False


    Public Sub New()
        InitializeComponent()	' Required by the Windows Form Designer.

        ' 500 ms so the first connectivity check runs just after the form appears instead of
        ' delaying Load.
        tmrCheckInternetConnection.Interval = 500
    End Sub
    Private Sub frmSynchronize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each field is assigned before its text box, so the TextChanged handler sees equal values
        ' and does not reassign the field while loading.
        clsSettings = frmMain.clsDatabase.QuerySyncSettings()

        strFieldSite = clsSettings.FieldSite
        txtFieldSite.Text = strFieldSite
        strUserName = clsSettings.UserName
        txtUserName.Text = strUserName
        strPassword = clsSettings.Password
        txtPassword.Text = strPassword
        strToken = clsSettings.Token

        ' The status box takes focus so none of the credential boxes starts focused, which would
        ' enable the soft keyboard.
        tmrCheckInternetConnection.Enabled = True
        txtStatus.Focus()

        ' With a saved token the login panel is skipped and the site list is fetched straight
        ' away; if the server rejects the token, GetSiteList returns the form to the login state.
        If strToken = "" Then
            pnlLogin.Visible = True
            btnLogout.Visible = False
        Else
            pnlLogin.Visible = False
            btnLogout.Visible = True
            GetSiteList()
        End If
        'If loading sync while on inventory screen
        If frmMain.bInventoryExport Then
            bInventoryExport = True
            ' The button caption tells the user which of the two export branches will run.
            btnUpload.Text = "Upload Cart Inventory"
        Else
            bInventoryExport = False
            btnUpload.Text = "Upload Completed Tickets"
        End If
    End Sub
    Private Sub frmSynchronize_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Settings are queried again rather than using the Load snapshot, so values already saved
        ' during login or logout are not written a second time.
        clsSettings = frmMain.clsDatabase.QuerySyncSettings()

        If strFieldSite <> clsSettings.FieldSite Then
            frmMain.clsDatabase.UpdateFieldSiteSetting(strFieldSite)
        End If

        If strUserName <> clsSettings.UserName Then
            frmMain.clsDatabase.UpdateUserNameSetting(strUserName)
        End If

        If strPassword <> clsSettings.Password Then
            frmMain.clsDatabase.UpdatePasswordSetting(strPassword)
        End If

        If strToken <> clsSettings.Token Then
            frmMain.clsDatabase.UpdateTokenSetting(strToken)
        End If

        ' The upload and download buttons stay hidden until GetSiteList auto-selects a site or the
        ' user picks one.
        btnDownload.Visible = False
        btnUpload.Visible = False
    End Sub
    Private Sub txtFieldSite_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldSite.GotFocus
        ' The soft input panel is on only while a credential box has focus; each of the three
        ' boxes follows the same GotFocus/LostFocus pattern.
        InputPanel.Enabled = True
    End Sub
    Private Sub txtFieldSite_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldSite.LostFocus
        InputPanel.Enabled = False
    End Sub
    Private Sub txtFieldSite_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldSite.TextChanged
        ' The raw text is compared with the trimmed field, so typing "abc " keeps strFieldSite as
        ' "abc"; the guard only stops the field being reassigned when the two already match.
        If txtFieldSite.Text <> strFieldSite Then
            strFieldSite = txtFieldSite.Text.TrimEnd(" "c)
        End If
    End Sub
    Private Sub txtUserName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.GotFocus
        InputPanel.Enabled = True
    End Sub
    Private Sub txtUserName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.LostFocus
        InputPanel.Enabled = False
    End Sub
    Private Sub txtUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged
        If txtUserName.Text <> strUserName Then
            strUserName = txtUserName.Text.TrimEnd(" "c)
        End If
    End Sub
    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        InputPanel.Enabled = True
    End Sub
    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        InputPanel.Enabled = False
    End Sub
    Private Sub txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        If txtPassword.Text <> strPassword Then
            strPassword = txtPassword.Text.TrimEnd(" "c)
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownload.Click

        ' Show returns at once, so the filter form opens alongside this one and this handler does
        ' not wait for it.
        Dim frmTemp As New frmSyncFilter()
        frmTemp.Show()
    End Sub
    Private Sub btnUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        ' Moving focus to the status box fires LostFocus on any credential box, turning the soft
        ' keyboard off before the long export runs.
        txtStatus.Focus()
        ' A fresh check is made here instead of trusting the timer's result from when the form
        ' opened.
        bInternetConnection = GetInternetConnectionStatus()

        If bInternetConnection = False Then
            MsgBox("No internet connection available, unable to upload data!")
            txtStatus.Text = "Internet Connection Failed!"
            txtStatus.ForeColor = Color.Red
        Else
            ' Buttons are locked for the whole export and upload and are unlocked below whatever
            ' the outcome.
            btnUpload.Enabled = False
            btnDownload.Enabled = False
            btnClose.Enabled = False

            Dim strUploadFile As String = ""
            txtStatus.Text = "Creating Export File..."
            txtStatus.ForeColor = Color.Black
            If bInventoryExport Then
                strUploadFile = ExportData(True)
                ' ExportData returns an empty string when there are no rows or the ticket export
                ' failed; it has already set the status text, so nothing is uploaded.
                If strUploadFile <> "" Then

                    Dim strExtraUploadFields As New System.Collections.Specialized.NameValueCollection()
                    ' The file_type form field tells the server whether the CSV holds carts or
                    ' tickets.
                    strExtraUploadFields.Add("file_type", "Carts")

                    txtStatus.Text = "Uploading Data..."
                    If clsServer.Upload(strUploadFile, strExtraUploadFields, "text/csv", strFieldSite, strUserName, strPassword) Then
                        txtStatus.Text = "Upload Complete!"
                        ' Clearing inventory is optional and is asked only after a successful
                        ' upload; a "No" keeps the scanned carts for a later upload.
                        Dim msgResult As MsgBoxResult = MsgBox("Do you want to clear the Scanned cart Inventory from the database?", MsgBoxStyle.YesNo)
                        If msgResult = MsgBoxResult.Yes Then
                            frmMain.clsDatabase.DeleteInventory()
                        End If
                    Else
                        txtStatus.Text = "Upload Failed!"
                        Dim clsLogError As New ErrorLogger()
                        ' The failure goes to the error log rather than a message box; the status
                        ' box shows only "Upload Failed!".
                        clsLogError.save_error("Upload failed!" & Chr(13) & Chr(10) & "Please verify the field site, user name, and password and password are correct")
                    End If
                End If

            Else
                strUploadFile = ExportData(False)
                If strUploadFile <> "" Then
                    Dim strExtraUploadFields As New System.Collections.Specialized.NameValueCollection()
                    strExtraUploadFields.Add("file_type", "Tickets")

                    txtStatus.Text = "Uploading Data..."
                    If clsServer.Upload(strUploadFile, strExtraUploadFields, "text/csv", strFieldSite, strUserName, strPassword) Then
                        txtStatus.Text = "Upload Complete!"

                        ' Transactions are deleted only after the server accepted the file, so a
                        ' failed upload leaves them in place for another attempt.
                        frmMain.clsDatabase.DeleteAllTransactions()
                    Else
                        txtStatus.Text = "Upload Failed!"
                        Dim clsLogError As New ErrorLogger()
                        clsLogError.save_error("Upload failed!" & Chr(13) & Chr(10) & "Please verify the field site, user name, and password and password are correct")
                    End If

                End If
            End If

            btnUpload.Enabled = True
            btnDownload.Enabled = True
            btnClose.Enabled = True
        End If
    End Sub

    Private Sub tmrCheckInternetConnection_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCheckInternetConnection.Tick
        ' Disabled first so the check runs once per enable and a slow request cannot be followed
        ' by overlapping ticks.
        tmrCheckInternetConnection.Enabled = False

        txtStatus.Text = "Checking Internet Connection..."
        ' The call blocks the UI thread until the request completes or throws.
        bInternetConnection = GetInternetConnectionStatus()
        If bInternetConnection = True Then
            txtStatus.Text = "Internet Connection OK"
            txtStatus.ForeColor = Color.Green
        Else
            txtStatus.Text = "Internet Connection Failed!"
            txtStatus.ForeColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Builds the CSV for the chosen kind and returns its path, or an empty string when there is
    ''' nothing to export; only the ticket branch catches exceptions itself.
    ''' </summary>
    Private Function ExportData(ByVal binventory As Boolean) As String
        If binventory = False Then
            Dim strExportFile As String = ""
            Dim strExportLine As String = ""
            Dim nCount As Integer = 0
            Dim dt As New DataTable
            Dim fsOutput As System.IO.StreamWriter = Nothing

            Try

                dt = frmMain.clsDatabase.QueryAllTransactions()
                ' nCount is the index of the last row, so an empty table gives -1 and returns
                ' before any file is created.
                nCount = dt.Rows.Count() - 1

                If nCount < 0 Then
                    txtStatus.Text = "No data to Export!"
                    txtStatus.ForeColor = Color.Black
                    Return strExportFile
                End If


                ' The stamp has one-second resolution; two exports in the same second reuse the
                ' name, and AppendText adds to that file.
                Dim strFileName As String = EXPORT_FILE & Date.Now.ToString("MMddyyHHmmss") & "_" & frmMain.strComputerName & ".csv"
                fsOutput = System.IO.File.AppendText(strFileName)

                ' write the header line
                fsOutput.WriteLine("SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,ContainerSize,ContainerType,TicketStatus,DateTime,UserName,Latitude,Longitude,BrokenComponent,Comments")

                ' write all the transactions
                Dim i As Integer = 0

                ' Columns are reordered to match the header: SystemID from 11, StreetName 0,
                ' HouseNumber 1, UnitNumber 14, ServiceType 10, RFID 4, ContainerSize 2,
                ' ContainerType 3, TicketStatus 9, DateTime 12, UserName 13, Latitude 5, Longitude
                ' 6, BrokenComponent 7, Comments 8.
                For Each dr As DataRow In dt.Rows
                    ' CDate throws on a null date, which lands in the Catch and fails the whole
                    ' export.
                    Dim dt_DateTime As DateTime = CDate(dr(12))

                    strExportLine = frmMain.CsvField(dr(11)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(0)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(1)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(14)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(10)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(4)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(2)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(3)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(9)) & ","
                    ' The date is formatted directly, not through CsvField, as
                    ' month/day/four-digit year and 24-hour time.
                    strExportLine = strExportLine & dt_DateTime.ToString("MM/dd/yyyy HH:mm:ss") & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(13)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(5)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(6)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(7)) & ","
                    strExportLine = strExportLine & frmMain.CsvField(dr(8))

                    ' The last row gets no line break, so the file does not end in an empty line;
                    ' with 3 rows nCount is 2, rows 0 and 1 use WriteLine and row 2 uses Write.
                    If i = nCount Then
                        fsOutput.Write(strExportLine)
                    Else
                        fsOutput.WriteLine(strExportLine)
                    End If

                    i = i + 1
                Next

                fsOutput.Close()
                fsOutput.Dispose()
                ' The path is set only after the writer is closed, so the caller receives it only
                ' for a complete file.
                strExportFile = strFileName

            Catch ex As Exception
                Dim clsLogError As New ErrorLogger()
                ' After a failure any partly written file stays on disk and the returned path is
                ' empty.
                If fsOutput IsNot Nothing Then fsOutput.Close()
                clsLogError.save_error("Error, unable to Export Data" & Chr(13) & Chr(10) & ex.ToString())
                txtStatus.Text = "Export Failed!"
            End Try

            Return strExportFile
        ElseIf binventory Then 'export inventory

            Dim strExportFile As String = ""
            Dim nCount As Integer = 0
            Dim strExportLine As String = ""
            Dim dtInventory As New DataTable
            Dim strInvDate As String

            ' Unlike the ticket branch, this branch has no Try, so database, file or conversion
            ' errors propagate to the caller.
            dtInventory = frmMain.clsDatabase.QueryAllTagsInventory()
            nCount = dtInventory.Rows.Count() - 1

            If nCount < 0 Then
                txtStatus.Text = "No data to Export!"
                txtStatus.ForeColor = Color.Black
                Return strExportFile
            End If

            ' x keeps the last row index, because nCount is decremented inside the loop and cannot
            ' be used for the last-row test.
            Dim x As Integer = nCount
            Dim tickettemp() As String
            Dim strhouse As String = ""
            Dim strstreet As String = ""
            Dim strunit As String = ""
            Dim strSerial As String = ""

            Dim strFileName As String = EXPORT_FILE_INVENTORY & Date.Now.ToString("MMddyyHHmmss") & "_" & frmMain.strComputerName & ".csv"
            Dim fsOutput As System.IO.StreamWriter = System.IO.File.AppendText(strFileName)

            ' write the header line
            fsOutput.WriteLine("rfid, serial, size, cart_type,born_date, status, house, street, unit, date_delivered")
            ' The maximum equals the row count, and Value is set to i before it increments, so
            ' with 5 rows the bar ends at 4 of 5.
            pBarDownload.Maximum = nCount + 1

            Dim i As Integer = 0
            Dim strStatus As String = ""
            ' One inventory date, captured once, is written on every row even if the loop crosses
            ' midnight.
            strInvDate = Date.Now.ToString("MM/dd/yyyy")
            For Each dr As DataRow In dtInventory.Rows

                ' The serial is the tag value with its first 14 characters removed; String.Remove
                ' throws if the tag is shorter than 14.
                strSerial = dr(0).ToString().Remove(0, 14)
                strStatus = dr(5)
                ' "NA" marks a cart with no location, giving three empty address fields.
                If dr(4) = "NA" Then
                    strhouse = ""
                    strstreet = ""
                    strunit = ""
                Else

                    ' "123-Main-4" splits into house 123, street Main, unit 4; ReDim Preserve also
                    ' cuts longer values, so "12-Oak-B-2" keeps "12", "Oak", "B" and drops "2".
                    tickettemp = dr(4).ToString().Split("-")
                    ' A location that is not house-street-unit (e.g. "Depot") leaves the missing parts empty
                    ReDim Preserve tickettemp(2)

                    strhouse = tickettemp(0)
                    strstreet = tickettemp(1)
                    strunit = tickettemp(2)
                    ' Slots added by ReDim Preserve hold Nothing; these checks turn them into
                    ' empty strings before concatenation.
                    If strhouse = Nothing Then
                        strhouse = ""
                    End If
                    If strstreet = Nothing Then
                        strstreet = ""
                    End If
                    If strunit = Nothing Then
                        strunit = ""
                    End If
                End If
                ' Row order is full tag, serial, columns 2 and 3, the inventory date, column 1,
                ' house, street, unit, then the status from column 5; values are written without
                ' CsvField.
                strExportLine = dr(0).ToString() & ","
                strExportLine = strExportLine & strSerial & ","
                strExportLine = strExportLine & dr(2).ToString() & ","
                strExportLine = strExportLine & dr(3).ToString() & ","
                strExportLine = strExportLine & strInvDate & ","
                strExportLine = strExportLine & dr(1).ToString() & ","
                strExportLine = strExportLine & strhouse & ","
                strExportLine = strExportLine & strstreet & ","
                strExportLine = strExportLine & strunit & ","
                strExportLine = strExportLine & strStatus

                ' Same rule as the ticket export: only the last row, index x, is written without a
                ' trailing line break.
                If i = x Then
                    fsOutput.Write(strExportLine)
                Else
                    fsOutput.WriteLine(strExportLine)
                End If
                nCount = nCount - 1
                pBarDownload.Value = i
                i = i + 1

            Next

            fsOutput.Close()
            fsOutput.Dispose()
            ' i now equals the number of rows written.
            txtStatus.Text = "Export Inv Complete! -> " & i & " recs"
            strExportFile = strFileName
            Return strExportFile
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Reads the file twice: first whole, to count lines and reject an empty file, then line by
    ''' line to stage rows into dtImportData for bulk inserts. Afterwards it rebuilds the RouteData
    ''' indexes and the Streets table. It is public, so another form can pass in a downloaded file
    ''' path.
    ''' </summary>
    Public Sub ImportData(ByVal importfilepath As String)
        Dim strqueryreturn As String = ""
        Dim strLines As String()
        Dim street As String

        'Read in the number of records
        Try
            txtStatus.Text = "Reading in File..."
            ' DoEvents lets the status text repaint, because all of this runs on the UI thread.
            System.Windows.Forms.Application.DoEvents()
            Dim sinCount As New System.IO.StreamReader(importfilepath)
            Dim nline As Integer = 0
            Dim strFileText As String = ""


            strFileText = sinCount.ReadToEnd()
            strLines = strFileText.Split(Chr(13))
            ' Splitting on CR gives one more piece than line breaks; a header plus one row ending
            ' in CRLF gives 3 pieces and nline 2, while a lone header without a break gives 0 and
            ' the file is deleted.
            nline = strLines.Length - 1   'This is the count I want to insture that last row is complete and therefore subtract one row
            If nline < 1 Then
                txtStatus.Text = "No Data to Import!"
                sinCount.Close()
                System.IO.File.Delete(importfilepath)
                MsgBox("No data found to import!")
                Return

            Else
                txtStatus.Text = "Reading Import Data..."
                System.Windows.Forms.Application.DoEvents()
            End If

            pBarDownload.Maximum = nline

            sinCount.Close()
            sinCount.Dispose()
            'Read in information
            Dim dtImportData As DataTable = CreateRouteDataTable()
            ' The initial size does not matter, because Split replaces the array on every line.
            Dim strSplitStringArray(8) As String
            Dim objStreamReader As New System.IO.StreamReader(importfilepath)
            Dim i As Integer = 0

            While objStreamReader.Peek() >= 0

                If i = 0 Then 'Dispose of the header line with column names
                    strSplitStringArray = objStreamReader.ReadLine().Split(",")
                Else
                    strSplitStringArray = objStreamReader.ReadLine().Split(",")

                    'Bulk insert every 20,000 acccounting for the ~100,000+ rows that can be sent
                    If i Mod 20000 = 0 Then
                        If (frmMain.clsDatabase.BulkInsertRouteData(dtImportData) = False) Then
                            Dim clsLogError As New ErrorLogger()
                            clsLogError.save_error("Error inserting data into the database")
                            objStreamReader.Close()
                            Exit Sub
                        Else
                            'Clear out the table for the next Bulk insert
                            dtImportData.Rows.Clear()
                        End If
                    End If

                    'Check for 'bad' imports s.t. international char encodings or characters don't end up in db
                    If strSplitStringArray.Length < 5 Then 'Route data is expected to contain at least 5 fields
                        ' Fewer than 5 fields aborts the whole import: the line is logged
                        ' comma-joined and the file is deleted, while batches already inserted
                        ' stay in the database.
                        Dim str As String
                        str = ""
                        For j As Integer = 0 To strSplitStringArray.Length - 1
                            str = str & strSplitStringArray(j) & ","
                        Next
                        Dim clsLogError As New ErrorLogger()
                        clsLogError.save_error("File Import Error - Import Failed!" & Chr(13) & Chr(10) & _
                        Chr(13) & Chr(10) & _
                        "Please check the import file and make sure that it contains data in the following format: SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID" & Chr(13) & Chr(10) & _
                        Chr(13) & Chr(10) & _
                        "Current file has " & strSplitStringArray.Length & " field(s) of data" & Chr(13) & Chr(10) & _
                        Chr(13) & Chr(10) & _
                        "Import line:" & " " & str)
                        txtStatus.Text = "Import Failed!"
                        objStreamReader.Close()
                        System.IO.File.Delete(importfilepath)
                        Exit Sub

                    Else
                        ' This makes sure the string array is no larger than 9 strings
                        '(There may be an 8 after street, house, delivery status, id, rfid, but there is an empty string, necessitating another field to store data)
                        ReDim Preserve strSplitStringArray(8)

                        ' Default deliverystatus to open if not filled out
                        If strSplitStringArray(8) = "" Then
                            ' Empty or REQUESTED statuses become OPEN; any other status is
                            ' uppercased when it is stored or compared below.
                            strSplitStringArray(8) = "OPEN"
                        ElseIf strSplitStringArray(8).ToUpper() = "REQUESTED" Then 'sometimes "REQUESTED" is sent instead of OPEN
                            strSplitStringArray(8) = "OPEN"
                        End If

                        ' let's try to insert all datafiles
                        'Need to check if exist already, if so check delivery status, using system Id

                        strqueryreturn = (frmMain.clsDatabase.QuerySystemIDExistsRouteData(strSplitStringArray(0)))


                        ' An empty result means the SystemID is not in RouteData; otherwise the
                        ' result is its stored status, and only a different status triggers an
                        ' update.
                        If strqueryreturn = "" Then ' nonexist so add data into sql table
                            ' Positional mapping into CreateRouteDataTable's columns: field 1
                            ' Street, 2 House, 8 DeliveryStatus, 0 SystemID, 5 RFID, 3 Suffix, 4
                            ' ServiceType, 6 CartSize, 7 CartType, an empty CustomerTixID; RouteID
                            ' is not supplied.
                            dtImportData.Rows.Add(strSplitStringArray(1), strSplitStringArray(2), strSplitStringArray(8).ToUpper(), strSplitStringArray(0), strSplitStringArray(5), strSplitStringArray(3), strSplitStringArray(4), strSplitStringArray(6), strSplitStringArray(7), "")
                        ElseIf strqueryreturn <> strSplitStringArray(8).ToUpper() Then ' only update if delivery status has changed
                            frmMain.clsDatabase.UpdateDeliveryStatusBySystemIDRouteData(strSplitStringArray(8).ToUpper(), strSplitStringArray(0))
                        End If

                        ' Clears the padded array; the next Split replaces it anyway.
                        Array.Clear(strSplitStringArray, 0, strSplitStringArray.Length)
                    End If

                End If

                System.Windows.Forms.Application.DoEvents()
                pBarDownload.Value = i
                i = i + 1
            End While

            objStreamReader.Close()
            objStreamReader.Dispose()
            'Lastly we should close/open connection
            frmMain.clsDatabase.CloseConnection()
            frmMain.clsDatabase.OpenConnection()
            ' All RouteData indexes are dropped before the final insert, and the four below are
            ' created afterwards; earlier 20,000-row batches were inserted with the indexes still
            ' in place.
            For Each indexname As String In frmMain.clsDatabase.QueryAllIndexesRouteData()
                frmMain.clsDatabase.DropIndexRouteData(indexname)
            Next

            txtStatus.Text = "Inserting Import Data..."

            'Insert remainder of data after the 20,000 block of imports data
            If (frmMain.clsDatabase.BulkInsertRouteData(dtImportData) = False) Then
                ' Returning here skips deleting the import file and the index and street rebuild
                ' below.
                Dim clsLogError As New ErrorLogger()
                clsLogError.save_error("Error inserting data into the database")
                txtStatus.Text = "Import Failed!"
                Exit Sub
            End If

            'This file is no longer needed, remove from directory
            System.IO.File.Delete(importfilepath)

            'Create new indexes
            txtStatus.Text = "Creating Indexes..."
            pBarDownload.Value = 0
            ' Four indexes are created, and the bar advances one step after each.
            Dim numofIndexes As Integer = 4
            pBarDownload.Maximum = numofIndexes
            System.Windows.Forms.Application.DoEvents()

            frmMain.clsDatabase.CreateIndexRouteData("NCI_Street", "Street")
            pBarDownload.Value = 1

            frmMain.clsDatabase.CreateIndexRouteData("NCI_House", "House")
            pBarDownload.Value = 2
            frmMain.clsDatabase.CreateIndexRouteData("NCI_DeliveryStatus", "DeliveryStatus")
            pBarDownload.Value = 3
            frmMain.clsDatabase.CreateIndexRouteData("NCI_SystemID", "SystemID")
            pBarDownload.Value = 4
            'find the distinct streets
            txtStatus.Text = "Populating Streets Table..."
            System.Windows.Forms.Application.DoEvents()
            ' Streets are gathered before the not-completed ones are deleted, so the rebuilt table
            ' can include streets that are about to be removed.
            Dim listStreets As List(Of String) = (frmMain.clsDatabase.QueryDistinctStreetsFromRouteDataAndStreets())


            ' delete all the not completed ones makes sure only completed streets are in the table
            frmMain.clsDatabase.DeleteAllNotCompletedStreets()

            'next build a data table and insert it back in
            Dim dtStreets As DataTable = CreateStreetsDataTable()
            Dim drStreets As DataRow
            ' Every street starts with OpenTickets True and UploadedTickets False; the two loops
            ' below then adjust these flags.
            For Each street In listStreets
                ' Create the data row for bulk insert
                drStreets = dtStreets.NewRow()
                drStreets(0) = street
                'street letter
                drStreets(1) = Strings.Left(street, 1).ToUpper
                'OpenTickets
                drStreets(2) = 1
                'UploadedTickets
                drStreets(3) = 0
                dtStreets.Rows.Add(drStreets)

            Next
            frmMain.clsDatabase.BulkInsertStreets(dtStreets)
            ' Make sure the streets are unique
            Dim listDuplicateStreets As List(Of String) = frmMain.clsDatabase.QueryDuplicateStreetNames()
            If listDuplicateStreets.Count > 0 Then
                frmMain.clsDatabase.DeleteListOfStreets(listDuplicateStreets)
            End If


            Dim listCompletedStreets As List(Of String) = frmMain.clsDatabase.QueryCompletedStreetsRouteData("OPEN")
            For Each sCompletedStreet In listCompletedStreets
                ' set the streets to be OPEN tickets only if cart is at that street
                frmMain.clsDatabase.UpdateOpenTicketsStreet(sCompletedStreet, False)
            Next
            ' Streets with UPLOADED tickets get UploadedTickets set to True after the open-ticket
            ' flags are cleared.
            Dim listUploadedStreets As List(Of String) = frmMain.clsDatabase.QueryDistinctUploadedStreetRouteData("UPLOADED")
            For Each sStreet In listUploadedStreets
                ' mark the streets that have uploaded tickets
                frmMain.clsDatabase.UpdateUploadedTicketsStreet(sStreet, True)
            Next

            ' The count is nline from the first pass, not the number of rows actually inserted or
            ' updated.
            txtStatus.Text = ("Import Complete! " & nline & " Tickets")
        Catch ex As Exception
            ' Any exception ends the import with a log entry; the import file is not deleted on
            ' this path.
            Dim clsLogError As New ErrorLogger()
            clsLogError.save_error("Error, unable to Import Data" & Chr(13) & Chr(10) & ex.ToString())
            txtStatus.Text = "Import Failed!"
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the user's profile JSON from the site named by strFieldSite using the token. A reply
    ''' of "ERROR" logs the user out and persists a blank token and password; otherwise the sites
    ''' are listed in order.
    ''' </summary>
    Public Sub GetSiteList()
        Dim userAPI As userProfile
        Dim userJSON As Object

        Try
            ' strFieldSite is used as the leading host label, so it must hold only the site
            ' prefix, which lstboxSiteList_SelectedIndexChanged keeps it to.
            Dim url As New Uri("https://" & strFieldSite & ".fieldsync.example/api/profile/?format=json")
            userJSON = clsServer.getsites(url, strToken)
            'This error will be for when the token expires during a site's session. Due possibly to errors of the server or other timeout issues regards to a vpn.
            If (userJSON = "ERROR") Then
                lstboxSiteList.Items.Add("Something happened...Logging out.")
                lstboxSiteList.Items.Add("Please log in again.")
                System.Threading.Thread.Sleep(750) 'This is to display error messages on screen for 0.75 seconds before logging you out automatically
                pnlLogin.Visible = True
                btnLogout.Visible = False
                btnDownload.Visible = False
                btnUpload.Visible = False
                lstboxSiteList.Items.Clear()
                strToken = ""
                strPassword = ""
                txtPassword.Text = ""

                ' The comparison is against the snapshot from Load, so the blank values are
                ' written whenever the stored ones were not already blank.
                If strPassword <> clsSettings.Password Then
                    frmMain.clsDatabase.UpdatePasswordSetting(strPassword)
                End If

                If strToken <> clsSettings.Token Then
                    frmMain.clsDatabase.UpdateTokenSetting(strToken)
                End If
            Else
                'if everything is good then kickoff into loading sites
                userAPI = Newtonsoft.Json.JsonConvert.DeserializeObject(Of userProfile)(userJSON)
                ' Items are added by index in list order, so list box index n always refers to
                ' strSiteList item n.
                strSiteList = userAPI.sites
                Dim i As Integer = 0
                lstboxSiteList.Items.Clear()

                For Each site As Object In strSiteList
                    lstboxSiteList.Items.Add(strSiteList.Item(i).site)
                    i = i + 1
                Next
            End If

        Catch ex As Exception
            Dim clsLogError As New ErrorLogger()
            clsLogError.save_error("GetSitesList Error: " & ex.Message)
        End Try

        'if there is only one site option then select it!
        If lstboxSiteList.Items.Count = 1 Then
            lstboxSiteList.SelectedItem = lstboxSiteList.Items(0)
            btnDownload.Visible = True
            btnUpload.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True only for an HTTP 200 reply; HttpWebRequest throws WebException for error
    ''' statuses and failures to connect, and every exception gives False.
    ''' </summary>
    Public Function GetInternetConnectionStatus() As Boolean
        Dim bInternet As Boolean = False
        Try

            Dim myRequest As Net.HttpWebRequest = System.Net.WebRequest.Create(Server.ServerUrl("http://www.google.com"))
            Dim myWebResponse As Net.HttpWebResponse = myRequest.GetResponse()

            myRequest.Abort()

            If myWebResponse.StatusCode = Net.HttpStatusCode.OK Then
                bInternet = True
            End If
        Catch err As Net.WebException
            bInternet = False
        Catch ex As Exception
            bInternet = False
        End Try

        Return bInternet

    End Function
    ''' <summary>
    ''' Column order must match the positional Rows.Add in ImportData; RouteID is Int64 and left
    ''' unset for staged rows.
    ''' </summary>
    Private Function CreateRouteDataTable() As DataTable
        ' Create the RouteData staging table
        Dim dt As New DataTable
        dt.Columns.Add("Street", GetType(String))
        dt.Columns.Add("House", GetType(String))
        dt.Columns.Add("DeliveryStatus", GetType(String))
        dt.Columns.Add("SystemID", GetType(String))
        dt.Columns.Add("RFID", GetType(String))
        dt.Columns.Add("Suffix", GetType(String))
        dt.Columns.Add("ServiceType", GetType(String))
        dt.Columns.Add("CartSize", GetType(String))
        dt.Columns.Add("CartType", GetType(String))
        dt.Columns.Add("CustomerTixID", GetType(String))
        dt.Columns.Add("RouteID", GetType(Int64))


        Return dt
    End Function
    ''' <summary>
    ''' Positions 0 to 3 are filled by index in ImportData's street loop.
    ''' </summary>
    Private Function CreateStreetsDataTable() As DataTable
        ' Create the Streets staging table
        Dim dt As New DataTable
        dt.Columns.Add("StreetName", GetType(String))
        dt.Columns.Add("StreetLetter", GetType(String))
        dt.Columns.Add("OpenTickets", GetType(Boolean))
        dt.Columns.Add("UploadedTickets", GetType(Boolean))
        Return dt
    End Function

    ''' <summary>
    ''' Checks run in order, so only the first empty value is reported. Settings are saved after
    ''' GetSiteList, which can replace strFieldSite when it auto-selects a single site, so the
    ''' selected site prefix is what gets stored.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If strFieldSite = "" Then
            MsgBox("Please enter in a field site.")
        ElseIf strUserName = "" Then
            MsgBox("Please enter in a user name.")
        ElseIf strPassword = "" Then
            MsgBox("Please enter in a password.")
        Else
            pnlLogin.Visible = False
            btnLogout.Visible = True
            ' The token comes back from GetToken before GetSiteList uses it; the login panel is
            ' already hidden at this point.
            strToken = clsServer.GetToken(strFieldSite, strUserName, strPassword)
            GetSiteList()


            If strFieldSite <> clsSettings.FieldSite Then
                frmMain.clsDatabase.UpdateFieldSiteSetting(strFieldSite)
            End If

            If strUserName <> clsSettings.UserName Then
                frmMain.clsDatabase.UpdateUserNameSetting(strUserName)
            End If

            If strPassword <> clsSettings.Password Then
                frmMain.clsDatabase.UpdatePasswordSetting(strPassword)
            End If

            If strToken <> clsSettings.Token Then
                frmMain.clsDatabase.UpdateTokenSetting(strToken)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Clears only the token and password; the field site and user name stay for the next login.
    ''' </summary>
    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogout.Click
        pnlLogin.Visible = True
        btnLogout.Visible = False
        btnDownload.Visible = False
        btnUpload.Visible = False
        lstboxSiteList.Items.Clear()
        strToken = ""
        strPassword = ""
        txtPassword.Text = ""

        If strPassword <> clsSettings.Password Then
            frmMain.clsDatabase.UpdatePasswordSetting(strPassword)
        End If

        If strToken <> clsSettings.Token Then
            frmMain.clsDatabase.UpdateTokenSetting(strToken)
        End If
    End Sub

    ''' <summary>
    ''' This will allow the user to choose a field site from the selection list for future calls to the server
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstboxSiteList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstboxSiteList.SelectedIndexChanged
        ' A cleared selection gives -1, including when the list is cleared on logout, and is
        ' ignored.
        Dim site As Integer = lstboxSiteList.SelectedIndex
        If site < 0 Then Return
        ' Removing the fixed domain suffix leaves only the site prefix, which GetSiteList and the
        ' upload use to address the server.
        strFieldSite = Replace(strSiteList.Item(site).domain, ".fieldsync.example", "")
        txtStatus.Text = strFieldSite & " " & "is selected."
        btnDownload.Visible = True
        btnUpload.Visible = True
    End Sub
End Class
