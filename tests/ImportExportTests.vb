''' <summary>The File menu's import and export jobs, from their menu items.</summary>
Public Class ImportExportTests

    ''' <summary>
    ''' Every dropped import file starts with these nine columns. The text export expects them with
    ''' CartSize and CartType renamed to Container and six more columns appended.
    ''' </summary>
    Private Const Header As String = "SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,CartSize,CartType,TicketStatus"
    Private Const Tag1 As String = "E2801160600002086E1A0E3B"
    Private Const Tag2 As String = "E2801160600002086E1A0E3C"
    ''' <summary>
    ''' Two transactions are inserted by position. S1 has GPS, suffix B and customer ticket C77. S2
    ''' has NULL latitude and longitude, a broken component with a comment, and an unsuccessful
    ''' status. Their RouteIDs are 1 and 2.
    ''' </summary>
    Private Const Transactions As String =
        "INSERT INTO Transactions VALUES ('Ash St','12','96','Refuse','" & Tag1 & "','40.1','-75.2','','','COMPLETED','DEL','S1','2026-03-04 09:15:00','driver1','B',1,'C77')," &
        "('Elm St','5','64','Recycle','" & Tag2 & "',NULL,NULL,'Lid','cracked','UNSUCCESSFUL-Vacant Lot','REPAIR','S2','2026-03-04 10:30:05','driver1','',2,'');"
    ''' <summary>
    ''' The expected export rows are split around the RFID so the CSV tests can wrap the tag in
    ''' their ="..." form while sharing the rest.
    ''' </summary>
    Private Const Line1 As String = "S1,Ash St,12,B,DEL,"
    Private Const Line1End As String = ",96,Refuse,COMPLETED,03/04/2026 09:15:00,driver1,40.1,-75.2,,"
    ''' <summary>
    ''' S2's NULL latitude and longitude become two empty fields, followed by its broken component
    ''' and comment.
    ''' </summary>
    Private Const Line2End As String = ",64,Recycle,UNSUCCESSFUL-Vacant Lot,03/04/2026 10:30:05,driver1,,,Lid,cracked"
    ''' <summary>
    ''' This settings row has EnableServiceCenter set to 1. Tests that start with it expect the
    ''' service-centers menu enabled and the customer-ticket import and export to run.
    ''' </summary>
    Private Const ServiceCenters As String =
        "INSERT INTO Settings (RFIDPower, GPSEnable, CartSizes, ServiceTypes, ReasonCodes, HouseColWidth, UnitColWidth, CartSizeColWidth, CartTypeColWidth, ServiceTypeColWidth, DeliveryStatusColWidth, RFIDColWidth, SystemIDColWidth, RouteIDColWidth, FieldSite, DisableCartSizeType, DisableAddService, EnableServiceCenter, MotorollaCOMPort, InventoryStatus, InventoryLocations, UserName, Password, Token) " &
        "VALUES (0,0,'96 Gallon,','Refuse,','Vacant Lot,',45,25,55,55,75,85,160,60,60,'',0,0,1,'COM7','Inventory,','NA,','','','');"

    ' The database refuses new tickets, as a full storage card would.
    Private Const Refuses As String = "CREATE TRIGGER Full BEFORE INSERT ON RouteData BEGIN SELECT RAISE(ABORT, 'database or disk is full'); END;"

    ''' <summary>
    ''' Writes the header plus the given lines into the New Tickets folder, replacing a file of the
    ''' same name. Import tests call this before clicking an import item.
    ''' </summary>
    Private Shared Sub Drop(app As RunningProgram, name As String, ParamArray lines As String())
        IO.File.WriteAllLines(Path.Combine(app.Folder, "New Tickets", name), {Header}.Concat(lines))
    End Sub

    ''' <summary>The lines of the one file an export wrote.</summary>
    Private Shared Function Written(app As RunningProgram, pattern As String, Optional folder As String = "Completed Tickets") As String()
        ' Single throws unless exactly one file matches, so each export test also checks that just
        ' one file was written.
        Return IO.File.ReadAllLines(Directory.GetFiles(Path.Combine(app.Folder, folder), pattern).Single())
    End Function

    ''' <summary>The files the test process, and so the program, holds open.</summary>
    Private Shared Function OpenFiles() As String
        ' Lists this process's file descriptors under /proc with ls -l, whose output shows each
        ' link's target path. A plain substring check on the result then tells whether a file is
        ' still open. This works only where /proc exists.
        Dim p As New ProcessStartInfo("ls", "-l /proc/" & Process.GetCurrentProcess().Id & "/fd") With {.RedirectStandardOutput = True, .UseShellExecute = False}
        Using proc As Process = Process.Start(p)
            Return proc.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' Clicks the export item, then reads the single file matching the pattern in Completed
    ''' Tickets.
    ''' </summary>
    Private Shared Function Export(app As RunningProgram, item As MenuItem, pattern As String) As String()
        app.Click(item)
        Return Written(app, pattern)
    End Function

    <Fact>
    Public Sub ImportDataMergesTheNewTicketFiles()
        ' The existing OPEN row for SystemID 1 lets the import show how a file line merges with a
        ' ticket already in RouteData.
        Using app As New RunningProgram("INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, Suffix, ServiceType) VALUES ('Ash St','12','OPEN','1','','DEL');")
            ' The first line repeats SystemID 1 with status COMPLETED. The second carries a tag
            ' and the status "requested", which the query below expects stored as OPEN.
            Drop(app, "a.txt", "1,Ash St,12,,DEL,,96,Refuse,COMPLETED", "2,Elm St,5,B,REM," & Tag1 & ",64,Recycle,requested")
            Drop(app, "b.csv", "3,Oak Rd,7,,DEL,,96,Refuse,")
            ' ImportFormat.txt is expected to stay in the folder unread. OutputFile.txt is
            ' expected to be removed without its SystemID 8 line reaching RouteData.
            Drop(app, "ImportFormat.txt", "9,Format St,1,,DEL,,96,Refuse,OPEN")
            Drop(app, "OutputFile.txt", "8,Stale St,1,,DEL,,96,Refuse,OPEN")
            app.Click(app.Main.FileImport)
            Assert.Equal("Import Complete! 3 records", app.OnUi(Function() app.Main.StatusBar.Text))
            ' Row 1 takes COMPLETED from the file. The empty and "requested" statuses both end as
            ' OPEN, and only row 2 gets an RFID.
            Assert.Equal("1|Ash St|12||COMPLETED|" & vbLf & "2|Elm St|5|B|OPEN|" & Tag1 & vbLf & "3|Oak Rd|7||OPEN|",
                         RunningProgram.Query("SELECT SystemID, Street, House, Suffix, DeliveryStatus, RFID FROM RouteData ORDER BY SystemID"))
            ' After the import the database holds exactly these four indexes, listed in name
            ' order.
            Assert.Equal("NCI_DeliveryStatus,NCI_House,NCI_Street,NCI_SystemID", RunningProgram.Query("SELECT group_concat(name) FROM (SELECT name FROM sqlite_master WHERE type='index' ORDER BY name)"))
            ' Every imported file is gone, and only ImportFormat.txt is left.
            Assert.Equal({"ImportFormat.txt"}, Directory.GetFiles(Path.Combine(app.Folder, "New Tickets")).Select(Function(f) Path.GetFileName(f)).ToArray())
            ' Each street gets its first letter. Its third column is 0 for Ash St, whose only
            ' ticket is now COMPLETED, and 1 for the two streets with open tickets.
            Assert.Equal("Ash St|A|0|0" & vbLf & "Elm St|E|1|0" & vbLf & "Oak Rd|O|1|0", RunningProgram.Query("SELECT * FROM Streets ORDER BY StreetName"))
            ' The street list offers only the two streets that still have open tickets.
            Assert.Equal({"Elm St", "Oak Rd"}, app.OnUi(Function() app.Main.cboStreet.Items.Cast(Of Object).Select(Function(i) app.Main.cboStreet.GetItemText(i)).ToArray()))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub ImportStopsOnAShortLineOrWithoutFiles()
        Using app As New RunningProgram()
            ' With an empty New Tickets folder, the import stops at a message instead of running.
            app.Click(app.Main.FileImport)
            app.Reply("No data found to import!", "OK")
            ' The second line has only four fields, and the message quotes that count.
            Drop(app, "a.csv", "1,Ash St,12,,DEL,,96,Refuse,OPEN", "2,Elm St,5,B")
            app.Click(app.Main.FileImport)
            app.Reply("Current file has 4 field(s) of data", "OK")
            Assert.Equal("Import Failed!", app.OnUi(Function() app.Main.StatusBar.Text))
            ' The valid first line is not kept either, so the file fails as a whole.
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM RouteData"))
            ' The error log records the rejected line, with a trailing comma.
            Assert.Contains("Import line: 2,Elm St,5,B,", RunningProgram.ErrorLog())
            ' The dropped file is removed even though its import failed.
            Assert.Empty(Directory.GetFiles(Path.Combine(app.Folder, "New Tickets")))
            ' After the failure, OutputFile.txt must not be left held open.
            Assert.DoesNotContain(Path.Combine(app.Folder, "New Tickets", "OutputFile.txt"), OpenFiles())
        End Using
    End Sub

    <Fact>
    Public Sub ImportsKeepTheMergedLinesWhenTheDatabaseRefusesThem()
        ' The trigger aborts every insert into RouteData, so both imports reach the database error
        ' path.
        Using app As New RunningProgram(ServiceCenters & Refuses)
            For Each item As MenuItem In {app.Main.FileImport, app.Main.FileImportCustomerTickets}
                ' Each line ends with the menu item's text, so the last line of OutputFile.txt
                ' shows which import wrote it.
                Drop(app, "a.csv", "1,Ash St,12,,DEL,,96,Refuse,OPEN," & item.Text)
                app.Click(item)
                ' The exception message comes first, then the general insert error. Both must be
                ' answered in this order.
                app.Reply("BulkInsertRoutedata SQLCE Exception", "OK")
                app.Reply("Error inserting data into the database", "OK")
                ' The refused line survives as the last line of OutputFile.txt, so the merged data
                ' is not lost when the insert fails.
                Assert.Equal("1,Ash St,12,,DEL,,96,Refuse,OPEN," & item.Text, IO.File.ReadAllLines(Path.Combine(app.Folder, "New Tickets", "OutputFile.txt")).Last())
            Next
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM RouteData"))
        End Using
    End Sub

    <Fact>
    Public Sub ExportToText()
        Using app As New RunningProgram(Transactions)
            ' Each exported row lists SystemID, street, house, suffix, service type and RFID, then
            ' size, type, status, time, user, GPS and damage. The stored time shown as 09:15:00 is
            ' written as MM/dd/yyyy HH:mm:ss.
            Assert.Equal({Header.Replace("CartSize,CartType", "ContainerSize,ContainerType") & ",DateTime,UserName,Latitude,Longitude,BrokenComponent,Comments",
                          Line1 & Tag1 & Line1End, "S2,Elm St,5,,REPAIR," & Tag2 & Line2End}, Export(app, app.Main.FileExporttoText, "Export_*.txt"))
            ' The status line counts the rows written, here the two transactions.
            Assert.Equal("Export TXT Complete! -> 2 records", app.OnUi(Function() app.Main.StatusBar.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ExportKeepsAReadTagReadyToSubmit()
        Using app As New RunningProgram(Transactions)
            ' A cart size and type must be chosen before a tag read can make the submit button
            ' appear.
            app.Act(Sub()
                        app.Main.cboCartSize.SelectedIndex = 0
                        app.Main.cboType.SelectedIndex = 0
                    End Sub)
            DeviceTests.Read(app, Tag1)
            Assert.True(app.OnUi(Function() app.Main.picBoxSubmit.Visible))
            Export(app, app.Main.FileExporttoText, "Export_*.txt")
            ' Running an export must leave the pending read ready to submit.
            Assert.True(app.OnUi(Function() app.Main.picBoxSubmit.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub ExportToExcel()
        ' The comment is given a comma so the CSV export has to quote that field.
        Using app As New RunningProgram(Transactions.Replace("'cracked'", "'cracked, left side'"))
            Dim lines As String() = Export(app, app.Main.FileExporttoCSV, "Export_*.csv")
            ' One header line and one line for each of the two transactions.
            Assert.Equal(3, lines.Length)
            ' The RFID is written as ="tag" so a spreadsheet keeps it as text.
            Assert.Equal(Line1 & "=""" & Tag1 & """" & Line1End, lines(1))
            ' A field holding a comma is wrapped in double quotes.
            Assert.EndsWith(",Lid,""cracked, left side""", lines(2))
        End Using
    End Sub

    <Fact>
    Public Sub ExportToMro4()
        Using app As New RunningProgram(Transactions)
            ' Fields are tab-separated, and size and type are joined with no separator, as in
            ' 96Refuse. The time is split into yyyyMMdd and HHmmss fields, 09:15:00 giving 091500.
            ' Missing GPS leaves two empty trailing fields.
            Assert.Equal({"S1" & vbTab & Tag1 & vbTab & "96Refuse" & vbTab & "driver1" & vbTab & "20260304" & vbTab & "091500" & vbTab & "40.1" & vbTab & "-75.2",
                          "S2" & vbTab & Tag2 & vbTab & "64Recycle" & vbTab & "driver1" & vbTab & "20260304" & vbTab & "103005" & vbTab & vbTab},
                         Export(app, app.Main.FileExporttoRMO4, "Export_MRO_*.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub ExportToMro6()
        Using app As New RunningProgram(Transactions)
            ' This format matches the other MRO export except that no tab separates the time from
            ' the latitude, giving 09150040.1. Only the first row is checked.
            Assert.Equal("S1" & vbTab & Tag1 & vbTab & "96Refuse" & vbTab & "driver1" & vbTab & "20260304" & vbTab & "091500" & "40.1" & vbTab & "-75.2",
                         Export(app, app.Main.FileExporttoRMO, "Export_MRO_*.txt")(0))
        End Using
    End Sub

    <Fact>
    Public Sub ExportToGoogleEarthSkipsRowsWithoutLatitude()
        ' A third transaction stores the text "No Fix" in place of coordinates.
        Dim noFix As String = "INSERT INTO Transactions VALUES ('Oak Rd','7','96','Refuse','" & Tag1 & "','No Fix','No Fix','','','COMPLETED','DEL','S3','2026-03-04 11:00:00','driver1','',3,'');"
        Using app As New RunningProgram(Transactions & noFix)
            app.Click(app.Main.FileExportToGoogleEarth)
            ' Two rows lack GPS: Elm St with NULL and Oak Rd with "No Fix". Both are counted in
            ' the message.
            app.Reply("There were 2 addresses without GPS information.", "OK")
            Dim kml As String = String.Join(vbLf, Written(app, "Export_*.kml"))
            ' The placemark name is the house and suffix, a space, then the street: 12 with B on
            ' Ash St gives "12B Ash St".
            Assert.Contains("<name>12B Ash St</name>", kml)
            ' Coordinates are written longitude first, then latitude, then 0 for altitude.
            Assert.Contains("<coordinates>-75.2,40.1,0</coordinates>", kml)
            Assert.DoesNotContain("Elm St", kml)
            Assert.DoesNotContain("Oak Rd", kml)
            ' Only the one row with coordinates is counted.
            Assert.Equal("Export KML Complete! -> 1 records", app.OnUi(Function() app.Main.StatusBar.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ExportScannedInventoryThenDeleteIt()
        ' One location splits into house, street and unit by its hyphens. The other is "NA".
        Using app As New RunningProgram("INSERT INTO Inventory VALUES ('" & Tag1 & "','Inventory','96','Refuse','12-Main St-B','03/04/2026 09:15:00'),('" & Tag2 & "','Delivered','64','Recycle','NA','03/05/2026 08:00:00');")
            app.Click(app.Main.FileExportScannedInventory)
            ' Answering Yes removes the inventory rows once the file is written.
            app.Reply("Would you like to remove the inventory data", "Yes")
            Dim today As String = Date.Now.ToString("MM/dd/yyyy")
            ' The serial is the tag's last ten characters, and born_date is the current day as
            ' MM/dd/yyyy. "12-Main St-B" splits into 12, Main St and B, while "NA" leaves those
            ' three fields empty.
            Assert.Equal({"rfid, serial, size, cart_type,born_date, status, house, street, unit, date_delivered",
                          Tag1 & ",086E1A0E3B,96,Refuse," & today & ",Inventory,12,Main St,B,03/04/2026 09:15:00",
                          Tag2 & ",086E1A0E3C,64,Recycle," & today & ",Delivered,,,,03/05/2026 08:00:00"},
                         Written(app, "Export_Inventory_*.csv", "Completed Inventory"))
            ' Yes emptied the Inventory table.
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM Inventory"))
        End Using
    End Sub

    <Fact>
    Public Sub ExportStopsWithoutTransactionsOrOnALocationWithoutHyphens()
        ' No transactions are seeded, and the single inventory location "Depot" has no hyphen to
        ' split on.
        Using app As New RunningProgram("INSERT INTO Inventory VALUES ('" & Tag1 & "','Inventory','96','Refuse','Depot','03/04/2026 09:15:00');")
            app.Click(app.Main.FileExporttoCSV)
            ' With no transactions, the CSV export shows a message and writes no file.
            app.Reply("No data to export!", "OK")
            Assert.Empty(Directory.GetFiles(Path.Combine(app.Folder, "Completed Tickets")))
            app.Click(app.Main.FileExportScannedInventory)
            ' Splitting "Depot" yields one part, so reading the house, street and unit fails with
            ' an index error that is shown to the user.
            app.Reply("Index was outside the bounds of the array.", "OK")
            Assert.Equal("Export Failed!", app.OnUi(Function() app.Main.StatusBar.Text))
            ' After the failed export, the unsuccessful and inquiry buttons are shown again and
            ' the progress bar is hidden.
            Assert.Equal({True, True, False}, app.OnUi(Function() {app.Main.picBoxUnsuccessful.Visible, app.Main.picBoxInquiry.Visible, app.Main.ProgressBar.Visible}))
            ' The inventory row is kept because the export did not finish.
            Assert.Equal("1", RunningProgram.Query("SELECT COUNT(*) FROM Inventory"))
        End Using
    End Sub

    <Fact>
    Public Sub ServiceCentersImportCustomerTickets()
        Using app As New RunningProgram(ServiceCenters)
            Assert.True(app.OnUi(Function() app.Main.ServiceCentersMenu.Enabled))
            ' The tenth field is the customer ticket ID. The first line has neither a SystemID nor
            ' a status.
            Drop(app, "c.csv", ",Ash St,12,,DEL,,96,Refuse,,C100", "5,Elm St,3,,DEL,,96,Refuse,REQUESTED,C101")
            app.Click(app.Main.FileImportCustomerTickets)
            ' An empty SystemID becomes ADHOC, and both the empty and REQUESTED statuses become
            ' OPEN. Rows are ordered by street, so Ash St comes first.
            Assert.Equal("ADHOC|Ash St|OPEN|C100" & vbLf & "5|Elm St|OPEN|C101", RunningProgram.Query("SELECT SystemID, Street, DeliveryStatus, CustomerTixID FROM RouteData ORDER BY Street"))
        End Using
    End Sub

    <Fact>
    Public Sub ServiceCentersImportStopsOnAShortLine()
        Using app As New RunningProgram(ServiceCenters)
            ' A three-field line is too short, so this import stops too.
            Drop(app, "c.csv", "5,Elm St,3")
            app.Click(app.Main.FileImportCustomerTickets)
            app.Reply("Current file has 3 field(s) of data", "OK")
            Assert.Equal("Import Failed!", app.OnUi(Function() app.Main.StatusBar.Text))
            ' As with the main import, OutputFile.txt must not stay open after the failure.
            Assert.DoesNotContain(Path.Combine(app.Folder, "New Tickets", "OutputFile.txt"), OpenFiles())
        End Using
    End Sub

    <Fact>
    Public Sub ServiceCentersExportWithCustomerTicketId()
        Using app As New RunningProgram(ServiceCenters & Transactions)
            ' This export puts the customer ticket ID right after the SystemID. Index 1 is the
            ' first data row after the header.
            Assert.Equal("S1,C77,Ash St,12,B,DEL,=""" & Tag1 & """" & Line1End, Export(app, app.Main.FileExporttoCSV_Customer_ID, "Export_CID_*.csv")(1))
        End Using
    End Sub

    <Fact>
    Public Sub StartUpDeletesExportsOlderThan30Days()
        ' This shared hook gets the program's folder. The export files must exist before start-up,
        ' because the removal is expected to happen then.
        RunningProgram.BeforeStart = Sub(folder)
                                         Directory.CreateDirectory(Path.Combine(folder, "Completed Tickets"))
                                         ' Ages of 0, 29 and 31 days, set through the last write
                                         ' time, fall on both sides of the 30-day limit.
                                         For Each days As Integer In {0, 29, 31}
                                             Dim name As String = Path.Combine(folder, "Completed Tickets", "Export_" & days & ".txt")
                                             IO.File.WriteAllText(name, "")
                                             IO.File.SetLastWriteTime(name, Date.Now.AddDays(-days))
                                         Next
                                     End Sub
        Using app As New RunningProgram()
            ' Only the 31-day file is removed. Names are sorted so the comparison does not depend
            ' on directory order.
            Assert.Equal({"Export_0.txt", "Export_29.txt"}, Directory.GetFiles(Path.Combine(app.Folder, "Completed Tickets")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        End Using
    End Sub
End Class
