''' <summary>The main screen's jobs: street filter and list, grid, options, buttons and their dialogs.</summary>
Public Class MainScreenTests

    ''' <summary>
    ''' RFID of the seeded completed ticket for house 8. The inquiry test expects to see it.
    ''' </summary>
    Private Const Tag8 As String = "E2000000000000000000008A"

    ' Ash St has open houses 4, 7, 12, completed 8 (with its transaction) and uploaded 10.
    Private Const Seed As String =
        "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, RFID, Suffix, ServiceType, CartSize, CartType, CustomerTixID) VALUES " &
        "('Ash St','4','OPEN','S4','','','DEL','96','Trash','C4'),('Ash St','7','OPEN','S7','','','DEL','64','Recycle','C7')," &
        "('Ash St','12','OPEN','S12','','','DEL','96','Trash','C12'),('Ash St','8','COMPLETED','S8','" & Tag8 & "','','DEL','96','Trash','')," &
        "('Ash St','10','UPLOADED','S10','','','DEL','96','Trash',''),('Birch Rd','1','OPEN','B1','','','DEL','64','Recycle','')," &
        "('5th Ave','3','OPEN','F3','','','DEL','96','Trash',''),('Cedar Ln','2','COMPLETED','C2','','','DEL','96','Trash','');" &
        "INSERT INTO Streets VALUES ('Ash St','A',1,1),('Birch Rd','B',1,0),('5th Ave','5',1,0),('Cedar Ln','C',0,0);" &
        "INSERT INTO Transactions (Street, Address, ContainerSize, AddressType, RFID, Latitude, Longitude, BrokenComponent, BrokenComments, Status, ServiceType, SystemID, DateTime, UserName, Suffix, RouteID, CustomerTixID) VALUES " &
        "('Ash St','8','96','Trash','" & Tag8 & "','','','','','COMPLETED','DEL','S8','2026-01-05 09:30:00','hh1','',4,'');"

    Private Shared Function Streets(app As RunningProgram) As String()
        ' Reads the display text of each street-combo item on the UI thread.
        Return app.OnUi(Function() app.Main.cboStreet.Items.Cast(Of Object).Select(Function(i) app.Main.cboStreet.GetItemText(i)).ToArray())
    End Function

    Private Shared Function Houses(app As RunningProgram) As String
        ' Joins the grid's House column in row order, so tests can check both filtering and sort
        ' order.
        Return app.OnUi(Function() String.Join(",", CType(app.Main.dgRouteData.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("House")))))
    End Function

    ''' <summary>Clicks the menu item, then checks the houses the grid lists.</summary>
    Private Shared Sub Lists(app As RunningProgram, item As MenuItem, expected As String)
        app.Click(item)
        Assert.Equal(expected, Houses(app))
    End Sub

    Private Shared Sub Filter(app As RunningProgram, letter As String)
        ' Choosing a letter in the route combo filters the street list.
        app.Act(Sub() app.Main.cboRoute.SelectedItem = letter)
    End Sub

    Private Shared Sub Street(app As RunningProgram, name As String)
        ' Sets the street by its text, which is enough to load that street's tickets into the
        ' grid.
        app.Act(Sub() app.Main.cboStreet.Text = name)
    End Sub

    Private Shared Sub Row(app As RunningProgram, index As Integer)
        ' Moving the grid's current row is what loads the selected address, status and SystemID
        ' into the main form.
        app.Act(Sub() app.Main.dgRouteData.CurrentRowIndex = index)
    End Sub

    ''' <summary>Runs code on the modal form on top, on its thread.</summary>
    Private Shared Sub OnDialog(action As Action)
        ' Invoke runs the action on the thread that owns the top modal form. Dialog() returns
        ' Nothing when no modal form is open.
        RunningProgram.Dialog().Invoke(action)
    End Sub

    Private Shared Function Control(Of T As Control)(name As String) As T
        ' First throws when no control of that name is on the dialog.
        Return RunningProgram.FindControls(Of T)(RunningProgram.Dialog()).First(Function(c) c.Name = name)
    End Function

    ''' <summary>Marks the selected address unsuccessful with the reason, through frmUnsuccessful.</summary>
    Friend Shared Sub Unsuccessful(app As RunningProgram, reason As String)
        app.Tap(app.Main.picBoxUnsuccessful)
        ' The reason is chosen through the combo, so it must be one of its items.
        OnDialog(Sub() Control(Of ComboBox)("cboUnsuccessfulReasons").SelectedItem = reason)
        app.Press(Control(Of Button)("btnSave"))
    End Sub

    <Fact>
    Public Sub FilterComboListsTheStreetsOfOneLetter()
        Using app As New RunningProgram(Seed)
            ' Ash St is the only street whose letter is A.
            Filter(app, "A")
            Assert.Equal({"Ash St"}, Streets(app))
            ' The digit 5 works as a filter letter, matching 5th Ave.
            Filter(app, "5")
            Assert.Equal({"5th Ave"}, Streets(app))
            Filter(app, "C")
            ' Cedar Ln matches C but has no open tickets, so the list is empty.
            Assert.Empty(Streets(app))
            app.Click(app.Main.OptionsIncludeDeliveredAddresses)
            ' Including delivered addresses brings back Cedar Ln under the same C filter.
            Assert.Equal({"Cedar Ln"}, Streets(app))
            Filter(app, "ALL")
            ' ALL lists every street in text order, so "5th Ave" sorts before the lettered names.
            Assert.Equal({"5th Ave", "Ash St", "Birch Rd", "Cedar Ln"}, Streets(app))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAStreetListsItsOpenTickets()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            Dim grid As DataTable = app.OnUi(Function() CType(app.Main.dgRouteData.DataSource, DataTable))
            ' The grid's ten columns are in this order. TicketStatus and Unit come from
            ' DeliveryStatus and Suffix.
            Assert.Equal({"House", "Unit", "ServiceType", "TicketStatus", "CartSize", "CartType", "SystemID", "RFID", "RouteID", "CustomerTixID"}, grid.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
            ' Only the OPEN houses are listed, and in numeric order: 4, 7, 12 rather than the text
            ' order 12, 4, 7.
            Assert.Equal("4,7,12", Houses(app))
            ' RouteID comes back as a 64-bit integer, 1 for house 4, so the expected value is 1L.
            Assert.Equal({"4", "", "DEL", "OPEN", "96", "Trash", "S4", "", 1L, "C4"}, grid.Rows(0).ItemArray)
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub SelectingARowTakesItsAddressAndPresetsSizeAndType()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            ' Row 1 is house 7. Its size 64 presets the size combo to "64 Gallon", and its type
            ' presets Recycle.
            Row(app, 1)
            Assert.Equal({"7", "OPEN", "S7", "Ash St"}, app.OnUi(Function() {app.Main.strSelectedHouse, app.Main.strSelectedDeliveryStatus, app.Main.strSelectedSystemID, app.Main.strSelectedStreet}))
            Assert.Equal({"64 Gallon", "Recycle"}, app.OnUi(Function() {app.Main.cboCartSize.Text, app.Main.cboType.Text}))
            ' Ash St lists three rows, 0 to 2, so index 3 is past the end. Moving there must not
            ' log an error.
            Row(app, 3)
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub DisplayOptionsPickTheSideAndOrder()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            ' Even keeps 4 and 12. High to Low reverses them and clears the Low to High check.
            Lists(app, app.Main.OptionsDisplayEven, "4,12")
            Lists(app, app.Main.OptionsDisplayHightoLow, "12,4")
            Assert.False(app.OnUi(Function() app.Main.OptionsDisplayLowtoHigh.Checked))
            ' Odd leaves only 7, still in high-to-low order. All then lists 12, 7, 4.
            Lists(app, app.Main.OptionsDisplayOdd, "7")
            Lists(app, app.Main.OptionsDisplayAll, "12,7,4")
            Lists(app, app.Main.OptionsDisplayLowtoHigh, "4,7,12")
        End Using
    End Sub

    <Fact>
    Public Sub CompletedAndUploadedOptionsChangeTicketsAndStreets()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            ' Including delivered addresses adds completed house 8 and uploaded house 10 to the
            ' grid, and Cedar Ln to the streets.
            Lists(app, app.Main.OptionsIncludeDeliveredAddresses, "4,7,8,10,12")
            Assert.Contains("Cedar Ln", Streets(app))
            ' Uploaded tickets alone leave house 10, and Ash St is the only street with one.
            Lists(app, app.Main.OptionsDisplayUploadedTickets, "10")
            Assert.Equal({"Ash St"}, Streets(app))
        End Using
    End Sub

    <Fact>
    Public Sub RefreshFlipsAnEmptiedSideThenClosesTheStreet()
        Using app As New RunningProgram(Seed)
            Street(app, "Birch Rd")
            ' Birch Rd's only house, 1, is odd, so the even side is empty.
            Lists(app, app.Main.OptionsDisplayEven, "")
            ' Refresh on an empty side switches to Odd, which lists house 1.
            app.Click(app.Main.menuRefresh)
            Assert.True(app.OnUi(Function() app.Main.OptionsDisplayOdd.Checked))
            Assert.Equal("1", Houses(app))
            RunningProgram.Query("UPDATE RouteData SET DeliveryStatus = 'COMPLETED' WHERE Street = 'Birch Rd'")
            ' Once Birch Rd's only ticket is completed, refresh clears its open-tickets flag,
            ' drops it from the list and moves the street combo to Ash St.
            app.Click(app.Main.menuRefresh)
            Assert.Equal("0", RunningProgram.Query("SELECT OpenTickets FROM Streets WHERE StreetName = 'Birch Rd'"))
            Assert.Equal({"5th Ave", "Ash St"}, Streets(app))
            Assert.Equal("Ash St", app.OnUi(Function() app.Main.cboStreet.Text))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub InquiryTellsTheDeliveryStatus()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            app.Click(app.Main.OptionsIncludeDeliveredAddresses)
            ' With delivered addresses included, the rows are 4, 7, 8, 10, 12, so row 2 is
            ' completed house 8.
            Row(app, 2)
            app.Tap(app.Main.picBoxInquiry)
            ' A completed ticket reports its status, its RFID and a date/time line. Only the start
            ' of that message is matched.
            app.Reply("Delivery Status: Completed!" & vbCrLf & "RFID: " & Tag8 & vbCrLf & "Date/Time: ", "OK")
            Row(app, 0)
            app.Tap(app.Main.picBoxInquiry)
            app.Reply("Delivery Status: Not Delivered!", "OK")
            ' The grid still shows house 4 after its row is deleted from the database, so the
            ' inquiry reads the database and finds nothing.
            RunningProgram.Query("DELETE FROM RouteData WHERE House = '4'")
            app.Tap(app.Main.picBoxInquiry)
            app.Reply("Not found!", "OK")
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub UnsuccessfulReasonMarksTheTicketAndRecordsIt()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            ' No row is chosen, so the first open house, 4 (S4), is the one marked.
            Unsuccessful(app, "Vacant Lot")
            Assert.Equal("UNSUCCESSFUL-Vacant Lot", RunningProgram.Query("SELECT DeliveryStatus FROM RouteData WHERE SystemID = 'S4'"))
            ' The transaction copies the ticket's street, house as Address, size, type, service,
            ' RouteID 1 and customer ticket ID.
            Assert.Equal("Ash St|4|96|Trash|UNSUCCESSFUL-Vacant Lot|DEL|1|C4", RunningProgram.Query("SELECT Street, Address, ContainerSize, AddressType, Status, ServiceType, RouteID, CustomerTixID FROM Transactions WHERE SystemID = 'S4'"))
            ' House 4 drops out of the grid because it is no longer OPEN.
            Assert.Equal("7,12", Houses(app))
            Assert.Equal("Ready for next scan.", app.OnUi(Function() app.Main.StatusBar.Text))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub CommentsGoWithTheNextTransactionOrToACompletedOne()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            app.Tap(app.Main.picBoxComments)
            ' The comment is typed before any transaction exists for house 4.
            OnDialog(Sub() Control(Of TextBox)("txtComments").Text = "Gate locked")
            app.Press(Control(Of Button)("btnClose"))
            Unsuccessful(app, "Owner Refused")
            ' The held comment is stored with the next transaction, the unsuccessful one for S4.
            Assert.Equal("Gate locked", RunningProgram.Query("SELECT BrokenComments FROM Transactions WHERE SystemID = 'S4'"))
            app.Click(app.Main.OptionsIncludeDeliveredAddresses)
            ' Row 2 is completed house 8. Its comment goes into the transaction it already has.
            Row(app, 2)
            app.Tap(app.Main.picBoxComments)
            OnDialog(Sub() Control(Of TextBox)("txtComments").Text = "By the garage")
            app.Press(Control(Of Button)("btnClose"))
            Assert.Equal("By the garage", RunningProgram.Query("SELECT BrokenComments FROM Transactions WHERE SystemID = 'S8'"))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub CartServiceDamageGoesWithTheNextTransactionOnly()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            app.Click(app.Main.OptionsCartService)
            OnDialog(Sub()
                         ' The list item "Broken Wheel" is stored as "Wheel(s)", and "Broken Lock
                         ' Bar" as "Lock Bar".
                         Control(Of ListBox)("lstDamage").SelectedItem = "Broken Wheel"
                         Control(Of TextBox)("txtComments").Text = "Wheel off"
                     End Sub)
            app.Press(Control(Of Button)("btnSubmit"))
            DeviceTests.Read(app, "E20000000000000000000004")
            app.Tap(app.Main.picBoxSubmit)
            ' House 7 is submitted with no damage chosen since house 4's submit.
            DeviceTests.SelectHouse(app, "7")
            DeviceTests.Read(app, "E20000000000000000000007")
            app.Tap(app.Main.picBoxSubmit)
            app.Click(app.Main.OptionsCartService)
            OnDialog(Sub() Control(Of ListBox)("lstDamage").SelectedItem = "Broken Lock Bar")
            app.Press(Control(Of Button)("btnSubmit"))
            DeviceTests.SelectHouse(app, "12")
            DeviceTests.Read(app, "E20000000000000000000012")
            app.Tap(app.Main.picBoxSubmit)
            ' Address is text, so 12 sorts before 4 and 7. House 7's empty fields show that each
            ' damage choice is used by one submit only.
            Assert.Equal("12|Lock Bar|" & vbLf & "4|Wheel(s)|Wheel off" & vbLf & "7||", RunningProgram.Query("SELECT Address, BrokenComponent, BrokenComments FROM Transactions WHERE Address IN ('4', '7', '12') ORDER BY Address"))
        End Using
    End Sub

    <Fact>
    Public Sub CompletingTheLastOpenTicketsLeavesTheGridSelectable()
        Dim route As String =
            "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, RFID, Suffix, ServiceType, CartSize, CartType, CustomerTixID) VALUES " &
            "('Ash St','4','OPEN','S4','','','DEL','96','Trash',''),('Oak St','2','OPEN','O2','','','DEL','96','Trash',''),('Oak St','6','OPEN','O6','','','DEL','96','Trash','');" &
            "INSERT INTO Streets VALUES ('Ash St','A',1,1),('Oak St','O',1,0);"
        Using app As New RunningProgram(route)
            For Each house As String In {"4", "2", "6"}
                ' The first open house is preselected at start. After each unsuccessful one the
                ' next open house is selected, crossing from Ash St to Oak St. strSelectedHouse is
                ' read directly, not on the UI thread.
                Assert.Equal(house, app.Main.strSelectedHouse)
                Unsuccessful(app, "Vacant Lot")
            Next
            ' Marking the last open ticket must leave no modal form open.
            Assert.Null(RunningProgram.Dialog())
            Assert.Equal("", RunningProgram.ErrorLog())
            app.Click(app.Main.OptionsIncludeDeliveredAddresses)
            Street(app, "Oak St")
            ' Even with no open tickets left, choosing Oak St and row 1 must still select house 6.
            Row(app, 1)
            Assert.Equal("6", app.Main.strSelectedHouse)
        End Using
    End Sub

    <Fact>
    Public Sub AuditModeTurnsOnAndOff()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.OptionsAuditMode)
            ' Audit mode shows submit, disables unsuccessful, checks the menu item and turns the
            ' form orange.
            Assert.Equal({True, True, False}, app.OnUi(Function() {app.Main.OptionsAuditMode.Checked, app.Main.picBoxSubmit.Visible, app.Main.picBoxUnsuccessful.Enabled}))
            Assert.Equal(System.Drawing.Color.Orange, app.OnUi(Function() app.Main.BackColor))
            app.Click(app.Main.OptionsAuditMode)
            ' Turning it off reverses each of these and restores the ControlLight background.
            Assert.Equal({False, False, True}, app.OnUi(Function() {app.Main.OptionsAuditMode.Checked, app.Main.picBoxSubmit.Visible, app.Main.picBoxUnsuccessful.Enabled}))
            Assert.Equal(System.Drawing.SystemColors.ControlLight, app.OnUi(Function() app.Main.BackColor))
        End Using
    End Sub

    <Fact>
    Public Sub AboutCountsCompletedAndUnsuccessfulTickets()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            Unsuccessful(app, "Vacant Lot")
            app.Click(app.Main.FileAbout)
            ' Message() reads the text of the open message box. Answer then closes it.
            Dim text As String = app.Message()
            Assert.StartsWith("Cart Logic " & app.OnUi(Function() app.Main.VersionNumber()), text)
            ' RouteData holds two COMPLETED rows, but the expected completed count of 1 equals the
            ' seeded COMPLETED transactions. The unsuccessful count is the one just made.
            Assert.EndsWith("Completed Tickets: 1" & vbCrLf & "Unsuccessful Tickets: 1", text)
            app.Answer("OK")
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksFirstThenSavesColumnWidths()
        Using app As New RunningProgram(Seed)
            ' The House column's width is changed on the grid's RouteData table style, which is
            ' what exit is expected to save.
            app.Act(Sub() app.Main.dgRouteData.TableStyles("RouteData").GridColumnStyles("House").Width = 70)
            app.Click(app.Main.FileExit)
            ' Cancel leaves the main form open.
            app.Reply("Are you sure you want to exit the program?", "Cancel")
            Assert.True(app.OnUi(Function() app.Main.Visible))
            app.Click(app.Main.FileExit)
            app.Reply("Are you sure you want to exit the program?", "OK")
            ' Closing is waited for before Settings is read, since the width is saved during exit.
            RunningProgram.WaitUntil(Function() app.Main.IsDisposed)
            Assert.Equal("70", RunningProgram.Query("SELECT HouseColWidth FROM Settings"))
        End Using
    End Sub

    <Fact>
    Public Sub ClockDialogGivesTheMainScreenItsTime()
        Using app As New RunningProgram(Seed)
            app.Act(Sub() Call New frmSetDateTime().ShowDialog())
            ' Close starts disabled. The test expects it to work once all five combos are set.
            Assert.False(Control(Of Button)("btnClose").Enabled)
            OnDialog(Sub()
                         Control(Of ComboBox)("cboYear").SelectedItem = "2014"
                         Control(Of ComboBox)("cboMonth").SelectedItem = "3"
                         Control(Of ComboBox)("cboDay").SelectedItem = "7"
                         Control(Of ComboBox)("cboHour").SelectedItem = "01:00 PM"
                         Control(Of ComboBox)("cboMinute").SelectedItem = "05"
                     End Sub)
            app.Press(Control(Of Button)("btnClose"))
            ' 01:00 PM with minute 05 is 13:05 local time, and CurrentDateTime holds it as UTC.
            Assert.Equal(New Date(2014, 3, 7, 13, 5, 0, DateTimeKind.Local).ToUniversalTime(), app.OnUi(Function() app.Main.CurrentDateTime))
        End Using
    End Sub

    <Fact>
    Public Sub ClockDialogRefusesADayTheMonthLacksAndReadsNoCulture()
        ' The test thread's culture goes with each action it runs on the program's thread.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' A day-first culture checks that the chosen day and month are not read through the
        ' culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Using app As New RunningProgram(Seed)
                app.Act(Sub() Call New frmSetDateTime().ShowDialog())
                OnDialog(Sub()
                             Control(Of ComboBox)("cboYear").SelectedItem = "2014"
                             Control(Of ComboBox)("cboMonth").SelectedItem = "4"
                             ' Month 4 has 30 days, so day 31 must be refused with a message.
                             Control(Of ComboBox)("cboDay").SelectedItem = "31"
                             Control(Of ComboBox)("cboHour").SelectedItem = "01:00 PM"
                             Control(Of ComboBox)("cboMinute").SelectedItem = "05"
                         End Sub)
                app.Press(Control(Of Button)("btnClose"))
                app.Reply("the month selected has only 30 days", "OK")
                OnDialog(Sub() Control(Of ComboBox)("cboDay").SelectedItem = "7")
                app.Press(Control(Of Button)("btnClose"))
                ' Day 7 of month 4 must come through as such, not with day and month swapped.
                Assert.Equal(New Date(2014, 4, 7, 13, 5, 0, DateTimeKind.Local).ToUniversalTime(), app.OnUi(Function() app.Main.CurrentDateTime))
            End Using
        Finally
            ' Restores the test thread's culture, because later actions carry it to the program's
            ' thread.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ' Rules the jobs rest on.

    <Fact>
    Public Sub StatusFilterFollowsTheTwoOptions()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            ' Checking uploaded and then included delivered addresses leaves uploaded unchecked,
            ' so the two options are exclusive.
            app.Click(app.Main.OptionsDisplayUploadedTickets)
            app.Click(app.Main.OptionsIncludeDeliveredAddresses)
            Assert.False(app.OnUi(Function() app.Main.OptionsDisplayUploadedTickets.Checked))
            ' Included delivered addresses list all five Ash St houses.
            Assert.Equal("4,7,8,10,12", Houses(app))
            app.Click(app.Main.OptionsDisplayUploadedTickets)
            ' Uploaded is checked and then unchecked, which leaves only the OPEN houses. The
            ' street list drops Cedar Ln again.
            Lists(app, app.Main.OptionsDisplayUploadedTickets, "4,7,12")
            Assert.Equal({"5th Ave", "Ash St", "Birch Rd"}, Streets(app))
        End Using
    End Sub

    <Fact>
    Public Sub EvenAndOddSidesKeepTheStatusFilter()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            app.Click(app.Main.OptionsIncludeDeliveredAddresses)
            ' The even side keeps the status filter: delivered adds 8 and 10 to 4 and 12.
            Lists(app, app.Main.OptionsDisplayEven, "4,8,10,12")
            Lists(app, app.Main.OptionsDisplayUploadedTickets, "10")
            ' No odd house on Ash St is uploaded, so the grid is empty.
            Lists(app, app.Main.OptionsDisplayOdd, "")
        End Using
    End Sub

    <Fact>
    Public Sub UnsuccessfulRefusesUploadedAndCompletedTickets()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            app.Click(app.Main.OptionsIncludeDeliveredAddresses)
            ' With delivered addresses included, row 3 is uploaded house 10 and row 2 is completed
            ' house 8.
            Row(app, 3)
            app.Tap(app.Main.picBoxUnsuccessful)
            app.Reply("Error, cannot service uploaded tickets!", "OK")
            Assert.Equal("Address Already Uploaded!", app.OnUi(Function() app.Main.StatusBar.Text))
            Row(app, 2)
            app.Tap(app.Main.picBoxUnsuccessful)
            app.Reply("Address already serviced.", "OK")
            Assert.Equal("Address Already Serviced!", app.OnUi(Function() app.Main.StatusBar.Text))
            ' Neither refusal adds a transaction, so only the seeded one remains.
            Assert.Equal("1", RunningProgram.Query("SELECT COUNT(*) FROM Transactions"))
        End Using
    End Sub

    <Fact>
    Public Sub UnsuccessfulWithASerialCompletesAndWithoutAReasonCancels()
        Using app As New RunningProgram(Seed)
            Street(app, "Ash St")
            app.Tap(app.Main.picBoxUnsuccessful)
            OnDialog(Sub()
                         ' The No RFID Tag reason with a serial number completes the ticket
                         ' instead of marking it unsuccessful.
                         Control(Of ComboBox)("cboUnsuccessfulReasons").SelectedItem = "No RFID Tag"
                         Control(Of TextBox)("txtSerialNumber").Text = "SN4455"
                     End Sub)
            app.Press(Control(Of Button)("btnSave"))
            app.Reply("Complete the ticket for 4 Ash St with the serial number?", "Yes")
            ' The test waits for S4's transaction to appear before checking the rows the
            ' completion writes.
            RunningProgram.WaitUntil(Function() RunningProgram.Query("SELECT COUNT(*) FROM Transactions WHERE SystemID = 'S4'") = "1")
            ' The serial number is stored as the ticket's RFID.
            Assert.Equal("COMPLETED|SN4455", RunningProgram.Query("SELECT DeliveryStatus, RFID FROM RouteData WHERE SystemID = 'S4'"))
            Assert.Equal("COMPLETED|SN4455|-Completed with serial number.", RunningProgram.Query("SELECT Status, RFID, BrokenComments FROM Transactions WHERE SystemID = 'S4'"))
            app.Tap(app.Main.picBoxUnsuccessful)
            ' The next selected house is 7. Cancelling its dialog sets the status line and leaves
            ' it OPEN.
            app.Press(Control(Of Button)("btnCancel"))
            Assert.Equal("Unsuccessful Canceled", app.OnUi(Function() app.Main.StatusBar.Text))
            Assert.Equal("OPEN", RunningProgram.Query("SELECT DeliveryStatus FROM RouteData WHERE SystemID = 'S7'"))
        End Using
    End Sub
End Class
