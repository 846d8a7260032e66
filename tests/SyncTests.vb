''' <summary>
''' The web service's stand-in (stubs/WebService), started for the sync tests with a temporary uploads
''' folder at the ServerAddress of tests/App.config: under the test host ConfigurationManager reads
''' this test assembly's config, so the program under test sends its requests there.
''' </summary>
Public Class WebServiceFixture
    Implements IDisposable

    ''' <summary>
    ''' One folder per fixture instance, shared by every test of SyncTests. The upload tests call
    ''' Single on its Tickets and Carts subfolders, so each expects to be the only accepted upload
    ''' of its kind in the class.
    ''' </summary>
    Public ReadOnly Uploads As String = Path.Combine(Path.GetTempPath(), "cartlogic-uploads", Guid.NewGuid().ToString("N"))
    Private service As Process

    Public Sub New()
        Start()
    End Sub

    ''' <summary>Starts the stand-in over its own data folder, or over data when given.</summary>
    Public Sub Start(Optional data As String = Nothing)
        Dim exe As String = Path.GetFullPath(Path.Combine(RunningProgram.ExeFolder, "../../../../stubs/WebService/bin/Debug/net48/WebService.exe"))
        Dim port As String = New Uri(Configuration.ConfigurationManager.AppSettings("ServerAddress")).Port
        Dim dataArgument As String = If(data Is Nothing, "", $" --data ""{data}""")
        service = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" --port {port} --uploads ""{Uploads}""{dataArgument}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.Contains("listens", service.StandardOutput.ReadLine())
        service.StandardOutput.BaseStream.CopyToAsync(Stream.Null) ' its request log
    End Sub

    ''' <summary>
    ''' As Dispose, xUnit calls this after the class's last test; WithData and the connection test
    ''' also call it mid-test, then call Start again.
    ''' </summary>
    Public Sub [Stop]() Implements IDisposable.Dispose
        service.Kill()
        ' Waiting for the exit makes sure the old process is gone before a following Start binds
        ' the same port.
        service.WaitForExit()
    End Sub
End Class

''' <summary>File > Synchronize Data: frmSynchronize and frmSyncFilter against the web service's stand-in.</summary>
Public Class SyncTests
    Implements IClassFixture(Of WebServiceFixture)

    ''' <summary>
    ''' IClassFixture hands every test of this class the same instance, so a stop or a data swap in
    ''' one test is seen by later tests unless it is undone in a Finally.
    ''' </summary>
    Private ReadOnly service As WebServiceFixture

    Public Sub New(fixture As WebServiceFixture)
        service = fixture
    End Sub

    ''' <summary>Opens the sync screen from its menu item and waits for the connection check.</summary>
    Private Shared Function OpenSync(app As RunningProgram, item As MenuItem) As frmSynchronize
        ' Clearing first makes the wait below see only the status written by this opening, not an
        ' "Internet Connection OK" left from before.
        app.Act(Sub() Global.Handheld_RFID.My.MyProject.Forms.frmSynchronize.txtStatus.Text = "") ' a screen opened before keeps its text
        app.Click(item)
        ' Click returns once the action waits on a dialog, so the top dialog here is the sync
        ' screen shown modally.
        Dim sync As frmSynchronize = CType(RunningProgram.Dialog(), frmSynchronize)
        ' The prefix matches both outcomes of the check, "Internet Connection OK" and "Internet
        ' Connection Failed!".
        RunningProgram.WaitUntil(Function() app.OnUi(Function() sync.txtStatus.Text).StartsWith("Internet Connection"))
        Return sync
    End Function

    Private Shared Sub LogIn(app As RunningProgram, sync As frmSynchronize, Optional password As String = "Cart2024")
        ' Filling the fields and clicking in one Act runs the login on the UI thread with every
        ' field set. Act returns when the login ends or waits on a message box, such as a refused
        ' password.
        app.Act(Sub()
                    sync.txtFieldSite.Text = "northfield"
                    sync.txtUserName.Text = "driver1"
                    sync.txtPassword.Text = password
                    sync.btnLogin.PerformClick()
                End Sub)
    End Sub

    ''' <summary>The sync screen opened from its menu item (Up/Download Ticket Data unless given), driver1 logged in.</summary>
    Private Shared Function LoggedIn(app As RunningProgram, Optional item As MenuItem = Nothing) As frmSynchronize
        ' Assigning the function name sets the return value, so the next line can hand the same
        ' form to LogIn.
        LoggedIn = OpenSync(app, If(item, app.Main.mnuSyncTickets))
        LogIn(app, LoggedIn)
    End Function

    Private Shared Function Settings() As String
        ' In SQLite, || with a NULL yields NULL and prints an empty line. The expected
        ' "northfield|driver1||" therefore shows Password and Token stored as empty strings.
        Return RunningProgram.Query("SELECT FieldSite||'|'||UserName||'|'||Password||'|'||Token FROM Settings")
    End Function

    Private Shared Function OpenFilter(app As RunningProgram, sync As frmSynchronize) As frmSyncFilter
        app.Act(Sub() sync.btnDownload.PerformClick())
        ' The filter screen opens modally from the download click, so Act returns while it waits.
        ' Last takes the newest, since forms of earlier programs may remain in OpenForms.
        Return app.OnUi(Function() Application.OpenForms.OfType(Of frmSyncFilter).Last())
    End Function

    ''' <summary>Runs body with the stand-in restarted over a copy of its data that edit has changed, then restarts it over its own.</summary>
    Private Sub WithData(edit As Action(Of String), body As Action)
        ' The copy sits beside Uploads, so it is unique to this fixture; later calls overwrite the
        ' same files.
        Dim data As String = service.Uploads & "-data"
        Directory.CreateDirectory(data)
        For Each file As String In Directory.GetFiles(Path.Combine(RunningProgram.ExeFolder, "../../../../stubs/WebService/data"))
            IO.File.Copy(file, Path.Combine(data, Path.GetFileName(file)), True)
        Next
        edit(data)
        service.Stop()
        ' The changed copy takes effect only through this restart, since Start passes it as
        ' --data.
        service.Start(data)
        Try
            body()
        Finally
            service.Stop()
            service.Start()
        End Try
    End Sub

    <Fact>
    Public Sub OpeningTheSyncScreenChecksTheConnection()
        Using app As New RunningProgram()
            ' Stopped after the program is up, so only the sync screen's check meets a closed
            ' port; the Finally restarts it even if an assertion fails.
            service.Stop()
            Try
                Dim down As frmSynchronize = OpenSync(app, app.Main.mnuSyncTickets)
                Assert.Equal("Internet Connection Failed!", app.OnUi(Function() down.txtStatus.Text))
                app.Act(Sub() down.btnClose.PerformClick())
            Finally
                service.Start()
            End Try
            Dim sync As frmSynchronize = OpenSync(app, app.Main.mnuSyncTickets)
            Assert.Equal("Internet Connection OK", app.OnUi(Function() sync.txtStatus.Text))
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub LogInFillsTheSiteListAndSelectsTheOnlySite()
        Using app As New RunningProgram()
            Dim sync As frmSynchronize = OpenSync(app, app.Main.mnuSyncTickets)
            ' A wrong password brings two boxes in turn: the refused login, then the site-list
            ' request failing with 401. Reply's Settle waits until the code after the first box
            ' has opened the second.
            LogIn(app, sync, "wrong")
            app.Reply("Username or password was not accepted.", "OK")
            app.Reply("Error getting sites list. Error: The remote server returned an error: (401) Unauthorized.", "OK")
            ' Polled because the login panel is shown by code that runs after the last box closed.
            RunningProgram.WaitUntil(Function() app.OnUi(Function() sync.pnlLogin.Visible))
            Assert.Equal("", RunningProgram.Query("SELECT Token FROM Settings"))
            LogIn(app, sync)
            ' With a single site returned, it is selected at index 0 and both the download and
            ' upload buttons are shown.
            Assert.Equal({"Northfield"}, app.OnUi(Function() sync.lstboxSiteList.Items.Cast(Of String).ToArray()))
            Assert.Equal(0, app.OnUi(Function() sync.lstboxSiteList.SelectedIndex))
            Assert.True(app.OnUi(Function() sync.btnDownload.Visible AndAlso sync.btnUpload.Visible))
            ' The token is saved as 40 lowercase hex characters, together with site, user and
            ' password.
            Assert.Matches("^northfield\|driver1\|Cart2024\|[0-9a-f]{40}$", Settings())
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub APasswordWithSignsLogsIn()
        WithData(Sub(data) IO.File.WriteAllText(Path.Combine(data, "users.csv"), IO.File.ReadAllText(Path.Combine(data, "users.csv")).Replace("driver1,Cart2024,", "driver1,Cart&Go+5%,")),
                 Sub()
                     Using app As New RunningProgram()
                         Dim sync As frmSynchronize = OpenSync(app, app.Main.mnuSyncTickets)
                         LogIn(app, sync, "Cart&Go+5%")
                         Assert.Equal({"Northfield"}, app.OnUi(Function() sync.lstboxSiteList.Items.Cast(Of String).ToArray()))
                         app.Act(Sub() sync.btnClose.PerformClick())
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub LogOutAndARefusedTokenAskToLogInAgain()
        Using app As New RunningProgram()
            Dim sync As frmSynchronize = LoggedIn(app)
            ' Logout empties the site list and shows the login panel; after closing, Settings
            ' keeps site and user but blanks password and token.
            app.Act(Sub() sync.btnLogout.PerformClick())
            Assert.True(app.OnUi(Function() sync.pnlLogin.Visible AndAlso sync.lstboxSiteList.Items.Count = 0))
            app.Act(Sub() sync.btnClose.PerformClick())
            Assert.Equal("northfield|driver1||", Settings())
            ' a token the service no longer accepts, kept from an earlier session
            RunningProgram.Query("UPDATE Settings SET Password = 'Cart2024', Token = '" & New String("0"c, 40) & "'")
            app.Click(app.Main.mnuSyncTickets)
            ' The 401 box appears while the screen is opening, so Click returns waiting on it;
            ' after Reply the sync screen is the dialog on top.
            app.Reply("(401) Unauthorized", "OK")
            sync = CType(RunningProgram.Dialog(), frmSynchronize)
            RunningProgram.WaitUntil(Function() sync.lstboxSiteList.Items.Contains("Please log in again.")) ' read while the UI thread shows it
            Assert.True(app.OnUi(Function() sync.pnlLogin.Visible AndAlso sync.txtPassword.Text = "" AndAlso sync.lstboxSiteList.Items.Count = 0))
            app.Act(Sub() sync.btnClose.PerformClick())
            Assert.Equal("northfield|driver1||", Settings())
        End Using
    End Sub

    <Fact>
    Public Sub DownloadAllTicketsImportsThemAndTheMainScreenListsTheirStreets()
        Using app As New RunningProgram()
            Dim sync As frmSynchronize = LoggedIn(app)
            Dim filter As frmSyncFilter = OpenFilter(app, sync)
            app.Act(Sub() filter.btnPnlDownload.PerformClick())
            Assert.Equal("Import Complete! 14 Tickets", app.OnUi(Function() sync.txtStatus.Text))
            ' SQLite evaluates the comparison to 1 or 0, so SUM counts the completed rows.
            Assert.Equal("14|4", RunningProgram.Query("SELECT COUNT(*)||'|'||SUM(DeliveryStatus = 'COMPLETED') FROM RouteData"))
            Assert.Equal("Oak St|16|2B|DEL|32|Organics|OPEN", RunningProgram.Query("SELECT Street||'|'||House||'|'||Suffix||'|'||ServiceType||'|'||CartSize||'|'||CartType||'|'||DeliveryStatus FROM RouteData WHERE SystemID = '100007'"))
            Dim streets As String() = {"Cedar Ln", "Maple Ave", "Oak St", "Pine Rd"}
            ' sqlite3 prints one row per line, and Query trims the final newline, so four names
            ' join with LF.
            Assert.Equal(String.Join(vbLf, streets), RunningProgram.Query("SELECT StreetName FROM Streets ORDER BY StreetName"))
            app.Act(Sub() sync.btnClose.PerformClick())
            ' After the sync screen closes, the main screen's street list holds the imported
            ' streets.
            Assert.Equal(streets, app.OnUi(Function() app.Main.cboStreet.Items.Cast(Of Object).Select(Function(i) app.Main.cboStreet.GetItemText(i)).ToArray()))
            ' A delivery and a removal of the downloaded tickets, read and submitted on the main screen.
            app.Act(Sub() app.Main.cboStreet.Text = "Oak St")
            DeviceTests.SelectHouse(app, "12")
            DeviceTests.Read(app, "E28011602000000000000A12")
            app.Tap(app.Main.picBoxSubmit)
            DeviceTests.SelectHouse(app, "18")
            DeviceTests.Read(app, "E28011602000000000000A18")
            app.Tap(app.Main.picBoxSubmit)
            ' House 18 is not found among the transactions; answering Yes still stores it, as a
            ' removal (REM), per the next line.
            app.Reply("Cart not found on the transactions database", "Yes")
            ' sqlite3's default list mode separates columns with |, the same form the
            ' concatenating queries build.
            Assert.Equal("12|DEL|COMPLETED" & vbLf & "18|REM|COMPLETED", RunningProgram.Query("SELECT Address, ServiceType, Status FROM Transactions ORDER BY Address"))
        End Using
    End Sub

    <Fact>
    Public Sub ADownloadOfMoreThanTwoMegabytesIsWrittenWhole()
        ' Appends 32,000 rows. For example, i = 32000 gives SystemID 332000, street Birch 160 Rd
        ' (32000 \ 200), house 1 (32000 Mod 200 + 1) and an RFID ending 0032000 from {i:D7}.
        WithData(Sub(data) IO.File.AppendAllLines(Path.Combine(data, "tickets.csv"),
                     Enumerable.Range(1, 32000).Select(Function(i) $"northfield,{300000 + i},Birch {i \ 200} Rd,{i Mod 200 + 1},,DEL,E2801160200000000{i:D7},96,Trash,OPEN,N101,2024-03-04")),
                 Sub()
                     Using app As New RunningProgram()
                         ' the download's own call, as the filter screen makes it: importing 32,014 tickets takes minutes here
                         Dim file As String = Path.Combine(app.Folder, "Import.csv")
                         Dim url As String = "https://northfield.tickets.example/api/ticket/list/?format=csv"
                         ' FileDownload is expected to return the path it wrote, here the
                         ' Import.csv in the program's working folder.
                         Assert.Equal(file, app.OnUi(Function() New Server().FileDownload(url, file, "northfield", "driver1", "Cart2024")))
                         Dim lines As String() = IO.File.ReadAllLines(file)
                         Assert.Equal(32015, lines.Length)
                         ' The written line lacks the row's first and last columns: the appended
                         ' row ending OPEN,N101,2024-03-04 is expected to end at OPEN, without the
                         ' leading northfield.
                         Assert.Equal("332000,Birch 160 Rd,1,,DEL,E28011602000000000032000,96,Trash,OPEN", lines.Last())
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub AFailedDownloadImportsNothing()
        Using app As New RunningProgram()
            Dim sync As frmSynchronize = LoggedIn(app)
            app.Act(Sub() sync.btnClose.PerformClick())
            ' The stored token is left as it was; only the password the download sends no longer
            ' matches.
            RunningProgram.Query("UPDATE Settings SET Password = 'Old2023'") ' the password changed since the log-in
            sync = OpenSync(app, app.Main.mnuSyncTickets)
            Dim filter As frmSyncFilter = OpenFilter(app, sync)
            app.Act(Sub() filter.btnPnlDownload.PerformClick())
            app.Reply("Username or password was not accepted.", "OK")
            Assert.Equal("Download failed!", app.OnUi(Function() sync.txtStatus.Text))
            filter = OpenFilter(app, sync)
            app.Act(Sub() filter.btnMainDownload.PerformClick())
            app.Reply("Username or password was not accepted.", "OK")
            Assert.Equal("Download failed!", app.OnUi(Function() sync.txtStatus.Text))
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub AdvancedFilterDownloadsOnlyTheMatchingTickets()
        Using app As New RunningProgram()
            Dim sync As frmSynchronize = LoggedIn(app)
            Dim filter As frmSyncFilter = OpenFilter(app, sync)
            ' Each of these lists ends with ALL after the route entries.
            Assert.Equal({"N101", "N102", "N103", "ALL"}, app.OnUi(Function() filter.cboRoute.Items.Cast(Of String).ToArray()))
            Assert.Equal({"Trash", "Recycle", "Yard & Organic", "ALL"}, app.OnUi(Function() filter.cboRouteType.Items.Cast(Of String).ToArray()))
            app.Act(Sub()
                        ' All filter fields are set in one Act, then the download runs with them.
                        filter.btnFilerShow.PerformClick()
                        filter.cboCartSize.Text = "96"
                        filter.cboCartType.Text = "Yard"
                        filter.chkBoxUnsuccessful.Checked = False
                        filter.cboRouteType.Text = "Yard & Organic"
                        filter.cboRouteDay.Text = "Wednesday"
                        filter.cboRoute.Text = "N103"
                        filter.chkBoxDateFilter.Checked = True
                        filter.DateTimePicker1.Value = #3/1/2024#
                        filter.DateTimePicker2.Value = #3/10/2024#
                        filter.btnMainDownload.PerformClick()
                    End Sub)
            Assert.Equal("Import Complete! 1 Tickets", app.OnUi(Function() sync.txtStatus.Text))
            Assert.Equal("100008|Oak St|18", RunningProgram.Query("SELECT SystemID||'|'||Street||'|'||House FROM RouteData"))
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
    End Sub

    ''' <summary>
    ''' Two completed transactions; the first comment contains a comma, which the stored upload puts
    ''' in double quotes.
    ''' </summary>
    Private Const Transactions As String =
        "INSERT INTO Transactions (Street, Address, ContainerSize, AddressType, RFID, Latitude, Longitude, BrokenComponent, BrokenComments, Status, ServiceType, SystemID, DateTime, UserName, Suffix, RouteID, CustomerTixID) VALUES " &
        "('Maple Ave','101','96','Trash','E28011602000000000000A01','','','','Lid cracked, left at curb','COMPLETED','DEL','100001','2026-12-01 09:30:00','driver1','',1,'')," &
        "('Oak St','12','96','Recycle','E28011602000000000000A05','','','','','COMPLETED','DEL','100005','2026-12-01 09:45:00','driver1','',5,'');"

    <Fact>
    Public Sub UploadCompletedTicketsStoresThemAndDeletesTheTransactions()
        Using app As New RunningProgram(Transactions)
            Dim sync As frmSynchronize = LoggedIn(app)
            app.Act(Sub() sync.btnUpload.PerformClick())
            Assert.Equal("Upload Complete!", app.OnUi(Function() sync.txtStatus.Text))
            Dim stored As String() = IO.File.ReadAllLines(Directory.GetFiles(Path.Combine(service.Uploads, "northfield", "Tickets")).Single())
            ' Index 1 skips the header line; the DateTime 2026-12-01 09:30:00 is stored as
            ' 12/01/2026 09:30:00.
            Assert.Equal("100001,Maple Ave,101,,DEL,E28011602000000000000A01,96,Trash,COMPLETED,12/01/2026 09:30:00,driver1,,,,""Lid cracked, left at curb""", stored(1))
            Assert.Equal("100005,Oak St,12,,DEL,E28011602000000000000A05,96,Recycle,COMPLETED,12/01/2026 09:45:00,driver1,,,,", stored.Last())
            ' A header plus the two transactions.
            Assert.Equal(3, stored.Length)
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM Transactions"))
            ' a refused upload (the password changed since the log-in) keeps them
            app.Act(Sub() sync.btnClose.PerformClick())
            ' The same two transactions go back in, and the password changes, in one sqlite3 run.
            RunningProgram.Query(Transactions & "UPDATE Settings SET Password = 'Old2023'")
            sync = OpenSync(app, app.Main.mnuSyncTickets)
            app.Act(Sub() sync.btnUpload.PerformClick())
            app.Reply("Username or password was not accepted.", "OK")
            app.Reply("Upload failed!", "OK")
            Assert.Equal("Upload Failed!", app.OnUi(Function() sync.txtStatus.Text))
            ' Both re-inserted transactions are still there after the refusal.
            Assert.Equal("2", RunningProgram.Query("SELECT COUNT(*) FROM Transactions"))
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub UploadCartInventoryStoresItThenOffersToClearIt()
        ' Three carts; the Delivered one has the location 12-Oak St-.
        Dim inventory As String = "INSERT INTO Inventory VALUES ('E2801160200000000000C001','Inventory','96','Trash','NA','12/01/2026'),('E2801160200000000000C003','Inventory','96','Trash','Depot','12/01/2026'),('E2801160200000000000C002','Delivered','64','Recycle','12-Oak St-','12/01/2026');"
        Using app As New RunningProgram(inventory)
            ' mnuUpCartsInv opens the same sync screen, with its upload button labelled for
            ' inventory.
            Dim sync As frmSynchronize = LoggedIn(app, app.Main.mnuUpCartsInv)
            Assert.Equal("Upload Cart Inventory", app.OnUi(Function() sync.btnUpload.Text))
            app.Act(Sub() sync.btnUpload.PerformClick())
            app.Reply("Do you want to clear the Scanned cart Inventory from the database?", "Yes")
            Assert.Equal("Upload Complete!", app.OnUi(Function() sync.txtStatus.Text))
            Dim stored As String() = IO.File.ReadAllLines(Directory.GetFiles(Path.Combine(service.Uploads, "northfield", "Carts")).Single())
            ' Index 2 is the second data row. The second field is the RFID's last ten characters,
            ' for example E2801160200000000000C003 gives 000000C003; today's date is added and the
            ' inventory date comes last.
            Assert.Equal("E2801160200000000000C003,000000C003,96,Trash," & Date.Now.ToString("MM/dd/yyyy") & ",Inventory,Depot,,,12/01/2026", stored(2))
            ' The location 12-Oak St- is split at its dashes into house 12 and street Oak St.
            Assert.Equal("E2801160200000000000C002,000000C002,64,Recycle," & Date.Now.ToString("MM/dd/yyyy") & ",Delivered,12,Oak St,,12/01/2026", stored.Last())
            ' Polled, because the clear after Yes may finish after Act and Reply have returned.
            RunningProgram.WaitUntil(Function() RunningProgram.Query("SELECT COUNT(*) FROM Inventory") = "0")
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub FieldSiteUserPasswordAndTokenAreKeptAcrossRestarts()
        ' The copy lives outside ExeFolder because the next RunningProgram deletes the database
        ' beside the exe.
        Dim saved As String = Path.Combine(Path.GetTempPath(), "cartlogic-settings-" & Guid.NewGuid().ToString("N") & ".sdf")
        Using app As New RunningProgram()
            Dim sync As frmSynchronize = LoggedIn(app)
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
        IO.File.Copy(Path.Combine(RunningProgram.ExeFolder, "SQLMobileDB.sdf"), saved)
        ' The seed attaches the copy and moves its Settings row into the fresh database, as if the
        ' program had restarted.
        Using app As New RunningProgram($"ATTACH '{saved}' AS before; INSERT INTO Settings SELECT * FROM before.Settings;")
            Dim sync As frmSynchronize = OpenSync(app, app.Main.mnuSyncTickets)
            Assert.Equal({"northfield", "driver1", "Cart2024"}, app.OnUi(Function() {sync.txtFieldSite.Text, sync.txtUserName.Text, sync.txtPassword.Text}))
            ' With the saved settings the screen opens past the login panel, with the site list
            ' filled.
            Assert.False(app.OnUi(Function() sync.pnlLogin.Visible))
            Assert.Equal({"Northfield"}, app.OnUi(Function() sync.lstboxSiteList.Items.Cast(Of String).ToArray()))
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub TokenStatusFilterLineCountAndUploadRules()
        Using app As New RunningProgram()
            ' the token is cut from the answer {"token": "<40 hex>"}; without one nothing is uploaded
            Dim server As New Server()
            Assert.Matches("^[0-9a-f]{40}$", app.OnUi(Function() server.GetToken("northfield", "driver1", "Cart2024")))
            Dim file As String = Path.Combine(app.Folder, "rules.csv")
            IO.File.WriteAllText(file, "SystemID" & vbCrLf & "1")
            ' It stays Nothing until Upload returns, since Act returns while Upload waits on the
            ' refusal box.
            Dim uploaded As Object = Nothing
            app.Act(Sub() uploaded = server.Upload(file, New Specialized.NameValueCollection From {{"file_type", "Rules"}}, "text/csv", "northfield", "driver1", "wrong"))
            app.Reply("Username or password was not accepted.", "OK")
            RunningProgram.WaitUntil(Function() uploaded IsNot Nothing)
            Assert.False(CBool(uploaded))
            Assert.False(Directory.Exists(Path.Combine(service.Uploads, "northfield", "Rules")))

            Dim sync As frmSynchronize = LoggedIn(app)
            ' no status box ticked has no status filter: nothing is downloaded
            Dim filter As frmSyncFilter = OpenFilter(app, sync)
            app.Act(Sub()
                        filter.chkBoxOpen.Checked = False
                        filter.chkBoxUnsuccessful.Checked = False
                        filter.chkBoxCompleted.Checked = False
                        filter.btnMainDownload.PerformClick()
                    End Sub)
            ' With no status box ticked, the program shows this error; the filter screen then
            ' closes and the status reads "Download failed!".
            app.Reply("Ticket Filter URL setup error", "OK")
            RunningProgram.WaitUntil(Function() filter.IsDisposed)
            Assert.Equal("Download failed!", app.OnUi(Function() sync.txtStatus.Text))
            ' a list of the header line only counts no tickets
            filter = OpenFilter(app, sync)
            ' No ticket matches route N101 on Tuesday, so the answer holds only the header line
            ' and the program reports nothing to import.
            app.Act(Sub()
                        filter.cboRoute.Text = "N101"
                        filter.cboRouteDay.Text = "Tuesday"
                        filter.btnMainDownload.PerformClick()
                    End Sub)
            app.Reply("No data found to import!", "OK")
            ' RouteData stays empty after an answer with no tickets.
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM RouteData"))
            app.Act(Sub() sync.btnClose.PerformClick())
        End Using
    End Sub
End Class
