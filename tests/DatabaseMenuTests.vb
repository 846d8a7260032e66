''' <summary>The Database menu's jobs and Options > Settings, run from the main window's menu.</summary>
Public Class DatabaseMenuTests

    ''' <summary>
    ''' RFID value shared by the seeded house-12 route row, its transaction and the inventory row,
    ''' so all three refer to one tag.
    ''' </summary>
    Private Const Tag As String = "E20000000000000000000012"
    ''' <summary>
    ''' Seeds two Ash St route rows (house 12 completed, house 4 open), one street, one completed
    ''' transaction for house 12 and one inventory row; later checks count on these totals, e.g.
    ''' "2|1|1" for route rows, streets and transactions.
    ''' </summary>
    Private Const Seed As String =
        "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, RFID, Suffix, ServiceType, CartSize, CartType) VALUES " &
        "('Ash St','12','COMPLETED','S12','" & Tag & "','','DEL','96','Recycle'),('Ash St','4','OPEN','S4','','','DEL','96','Recycle');" &
        "INSERT INTO Streets VALUES ('Ash St','A',1,0);" &
        "INSERT INTO Transactions (Street, Address, ContainerSize, AddressType, RFID, Status, ServiceType, SystemID, DateTime, Suffix, RouteID) VALUES " &
        "('Ash St','12','96','Recycle','" & Tag & "','COMPLETED','DEL','S12','2026-12-01 10:00:00','',1);" &
        "INSERT INTO Inventory (RFID, InventoryStatus) VALUES ('" & Tag & "','Inventory');"

    ''' <summary>
    ''' Control properties are set through Invoke so they change on the thread that owns the form;
    ''' the call returns only after the action has run.
    ''' </summary>
    Private Shared Sub Fill(form As Form, action As Action)
        form.Invoke(action)
    End Sub

    ''' <summary>
    ''' Joins the display text of every item with commas; a combo with no items gives "", which the
    ''' clearing checks expect.
    ''' </summary>
    Private Shared Function Items(combo As ComboBox) As String
        Return String.Join(",", combo.Items.Cast(Of Object).Select(Function(i) combo.GetItemText(i)))
    End Function

    ''' <summary>
    ''' Reads the main grid's bound table on the UI thread and lists its House column in row order;
    ''' after start-up only house 4, the open row, is listed.
    ''' </summary>
    Private Shared Function Houses(app As RunningProgram) As String
        Dim grid As DataTable = app.OnUi(Function() CType(app.Main.dgRouteData.DataSource, DataTable))
        Return String.Join(",", grid.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("House"))))
    End Function

    ''' <summary>Opens Add Service and asks its Add New button for a street.</summary>
    Private Shared Function AddNewStreet(app As RunningProgram, name As String) As frmAddAddress
        app.Click(app.Main.DatabaseAddAddress)
        ' Dialog hands back the form now on top, which must be the one the menu click opened.
        Dim add As frmAddAddress = RunningProgram.Dialog()
        app.Press(add.btnAddNewStreet)
        Dim street As frmAddNewStreet = RunningProgram.Dialog()
        ' The name is typed in lower case; the program stores it upper-cased, as the next test's
        ' "ELM ST" shows.
        Fill(street, Sub() street.txtStreetName.Text = name)
        app.Press(street.btnSave)
        Return add
    End Function

    ''' <summary>
    ''' Every service added here has cart type Trash and, unless a size is passed, 64 Gallon.
    ''' </summary>
    Private Shared Sub AddService(app As RunningProgram, add As frmAddAddress, house As String, service As String, Optional size As String = "64 Gallon")
        Fill(add, Sub()
                      add.txtHouseNumber.Text = house
                      add.cboServiceType.SelectedItem = service
                      add.cboCartSize.SelectedItem = size
                      add.cboCartType.SelectedItem = "Trash"
                  End Sub)
        app.Press(add.btnAddService)
    End Sub

    <Fact>
    Public Sub AddServiceAddsANewStreetAndAnExchange()
        Using app As New RunningProgram(Seed)
            Dim add As frmAddAddress = AddNewStreet(app, "elm st")
            Assert.Equal("ELM ST", app.OnUi(Function() add.cboStreet.Text))
            AddService(app, add, "5", "EXCHANGE")
            app.Press(add.btnClose)
            ' An exchange becomes two rows: a REM with empty size and type, then a DEL with the
            ' chosen cart; the ADHOC-1 suffix follows the first row at the same address.
            Assert.Equal("ADHOC|REM||,ADHOC-1|DEL|64|Trash", RunningProgram.Query("SELECT group_concat(SystemID||'|'||ServiceType||'|'||CartSize||'|'||CartType) FROM RouteData WHERE Street='ELM ST' AND House='5'"))
            ' The new street joins the main window's list right away, after the seeded one.
            Assert.Equal("Ash St,ELM ST", app.OnUi(Function() Items(app.Main.cboStreet)))
            ' An empty error log means no failure was logged during the whole flow.
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub AddServiceRefusesAnExistingStreetAndAWordHouseAndNumbersAdhocTickets()
        Using app As New RunningProgram(Seed)
            ' "ash st" matches the seeded "Ash St" despite case, so the street is refused and
            ' Streets keeps one row.
            Dim add As frmAddAddress = AddNewStreet(app, "ash st")
            app.Reply("Street already exists", "OK")
            ' A house with letters is rejected before any duplicate check.
            AddService(app, add, "12a", "DEL")
            app.Reply("is not numeric", "OK")
            ' House 12 already exists; answering No adds nothing, so the following Yes produces
            ' the first extra row.
            AddService(app, add, "12", "REPAIR")
            app.Reply("Address already exists", "No")
            AddService(app, add, "12", "REPAIR")
            app.Reply("Address already exists", "Yes")
            ' No prompt is answered for this exchange; it adds a REM and a DEL after the REPAIR.
            AddService(app, add, "12", "EXCHANGE")
            AddService(app, add, "7", "REM")
            app.Press(add.btnClose)
            Assert.Equal("1", RunningProgram.Query("SELECT COUNT(*) FROM Streets"))
            ' The suffixes fit the number of rows already at the address: S12 makes REPAIR
            ' ADHOC-1, then the exchange gets ADHOC-2 and ADHOC-3.
            Assert.Equal("S12|DEL,ADHOC-1|REPAIR,ADHOC-2|REM,ADHOC-3|DEL", RunningProgram.Query("SELECT group_concat(SystemID||'|'||ServiceType) FROM RouteData WHERE House='12'"))
            ' House 7 had no rows, so its ticket is plain ADHOC with no number, as house 5's REM
            ' was.
            Assert.Equal("ADHOC|REM", RunningProgram.Query("SELECT SystemID||'|'||ServiceType FROM RouteData WHERE House='7'"))
            ' The completed S12 row is left out, and 7 comes before 12, so the grid orders houses
            ' by number, not as text.
            Assert.Equal("4,7,12,12,12", Houses(app))
        End Using
    End Sub

    <Fact>
    Public Sub AddServiceStoresAYardSizeAsItsNumber()
        ' Replaces the settings row so the size list holds "2 Yard"; list values end with a
        ' trailing comma, the same form Settings is checked in later.
        Dim yard As String = "INSERT INTO Settings VALUES (0,0,'96 Gallon,2 Yard,','Trash,','Vacant Lot,',45,25,55,55,75,85,160,60,60,'',0,0,0,'COM7','Inventory,','NA,','','','');"
        Using app As New RunningProgram(Seed & yard)
            app.Click(app.Main.DatabaseAddAddress)
            Dim add As frmAddAddress = RunningProgram.Dialog()
            ' Picking "2 Yard" must store just the number, 2, in CartSize.
            AddService(app, add, "9", "DEL", "2 Yard")
            app.Press(add.btnClose)
            Assert.Equal("DEL|2|Trash", RunningProgram.Query("SELECT ServiceType||'|'||CartSize||'|'||CartType FROM RouteData WHERE House='9'"))
        End Using
    End Sub

    ''' <summary>Types into the password form on top and clicks Clear Data.</summary>
    Private Shared Function EnterPassword(app As RunningProgram, text As String) As frmPasswordEntry
        Dim password As frmPasswordEntry = RunningProgram.Dialog()
        Fill(password, Sub() password.txtPassword.Text = text)
        ' The form is returned so callers can inspect or cancel it after a refusal.
        app.Press(password.btnClearData)
        Return password
    End Function

    <Fact>
    Public Sub ClearRouteDataEmptiesRoutesStreetsAndScreen()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.DatabaseClearRouteData)
            app.Reply("clear all of the route data", "Yes")
            EnterPassword(app, "Clear1#")
            ' Both route rows and the street are deleted.
            Assert.Equal("0|0", RunningProgram.Query("SELECT (SELECT COUNT(*) FROM RouteData)||'|'||(SELECT COUNT(*) FROM Streets)"))
            ' The main window's street list and grid are emptied without a restart.
            Assert.Equal("", app.OnUi(Function() Items(app.Main.cboStreet)))
            Assert.Equal("", Houses(app))
        End Using
    End Sub

    <Fact>
    Public Sub ClearingRefusedOrWithAWrongPasswordDeletesNothing()
        Using app As New RunningProgram(Seed)
            ' Both password-guarded jobs go through the same steps: a No to the question, then a
            ' Yes followed by a password the program refuses.
            For Each item As MenuItem In {app.Main.DatabaseClearRouteData, app.Main.DatabaseClearCompletedTransactions}
                app.Click(item)
                app.Answer("No")
                app.Click(item)
                app.Answer("Yes")
                Dim password As frmPasswordEntry = EnterPassword(app, "clear1")
                app.Reply("Invalid password", "OK")
                ' A refused password clears the box before Cancel closes the form.
                Assert.Equal("", app.OnUi(Function() password.txtPassword.Text))
                app.Press(password.btnCancel)
            Next
            ' The counts equal the seeded ones, so neither job deleted anything.
            Assert.Equal("2|1|1", RunningProgram.Query("SELECT (SELECT COUNT(*) FROM RouteData)||'|'||(SELECT COUNT(*) FROM Streets)||'|'||(SELECT COUNT(*) FROM Transactions)"))
        End Using
    End Sub

    <Fact>
    Public Sub ClearCompletedTransactionsArchivesTheDatabaseFirst()
        Using app As New RunningProgram(Seed)
            ' The archive name is built from CurrentDateTime's text, with slashes turned to dashes
            ' and spaces and colons to underscores, matching the program's own naming.
            Dim stamp As String = app.Main.CurrentDateTime.ToString().Replace("/", "-").Replace(" ", "_").Replace(":", "_")
            Dim archive As String = "/CLDBArchive/SQLMobileDB" & stamp & ".sdf"
            app.Click(app.Main.DatabaseClearCompletedTransactions)
            app.Reply("clear all of the completed transactions", "Yes")
            EnterPassword(app, "clear1#")
            ' The path is the failure message, so a mismatch in the stamp shows the expected name.
            Assert.True(IO.File.Exists(archive), archive)
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM Transactions"))
            Dim copy As String = IO.File.ReadAllText(archive)
            ' The archive is deleted before the content check, so it is removed even when that
            ' check fails.
            IO.File.Delete(archive)
            ' The archive still holds the seeded transaction's timestamp, so it was copied before
            ' the table was emptied.
            Assert.Contains("2026-12-01 10:00:00", copy)
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub ClearScannedInventoryEmptiesInventory()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.DatabaseClearScannedInventory)
            ' A No leaves the single inventory row; this job asks for no password.
            app.Reply("clear all of the inventory data", "No")
            Assert.Equal("1", RunningProgram.Query("SELECT COUNT(*) FROM Inventory"))
            app.Click(app.Main.DatabaseClearScannedInventory)
            app.Reply("clear all of the inventory data", "Yes")
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM Inventory"))
        End Using
    End Sub

    <Fact>
    Public Sub UndoReopensTheAddressAndDeletesItsTransaction()
        Using app As New RunningProgram(Seed)
            ' Marking house 4 unsuccessful adds a second transaction and sets its status with the
            ' reason appended.
            MainScreenTests.Unsuccessful(app, "Owner Refused")
            Assert.Equal("UNSUCCESSFUL-Owner Refused", RunningProgram.Query("SELECT DeliveryStatus FROM RouteData WHERE House='4'"))
            app.Click(app.Main.DatabaseTransactionHistoryUndo)
            Dim history As frmTransactionHistoryUndo = RunningProgram.Dialog()
            Dim count As Func(Of Integer) = Function() app.OnUi(Function() CType(history.dgTransactions.DataSource, DataTable).Rows.Count)
            Fill(history, Sub() history.cboFilter.SelectedItem = "B")
            ' Filter B lists nothing, so removal is disabled.
            Assert.False(app.OnUi(Function() history.btnRemoveTransactions.Enabled))
            Fill(history, Sub() history.cboFilter.SelectedItem = "A")
            ' Filter A shows both transactions: the seeded one at row 0 and house 4's at row 1.
            Assert.Equal(2, count())
            Fill(history, Sub() history.dgTransactions.CurrentRowIndex = 1)
            app.Press(history.btnRemoveTransactions)
            ' The question names the selected row's address; No keeps both rows.
            app.Reply("undo 4 Ash St", "No")
            Assert.Equal(2, count())
            app.Press(history.btnRemoveTransactions)
            app.Reply("undo 4 Ash St", "Yes")
            Assert.Equal(1, count())
            app.Press(history.btnClose)
            ' Undo reopens house 4 and deletes only its transaction, leaving house 12's.
            Assert.Equal("OPEN", RunningProgram.Query("SELECT DeliveryStatus FROM RouteData WHERE House='4'"))
            Assert.Equal("12", RunningProgram.Query("SELECT Address FROM Transactions"))
            Assert.Equal("4", Houses(app))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub UndoOfTheLastTransactionLeavesNothingToUndo()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.DatabaseTransactionHistoryUndo)
            Dim history As frmTransactionHistoryUndo = RunningProgram.Dialog()
            Fill(history, Sub() history.cboFilter.SelectedItem = "A")
            ' With no row chosen the first, house 12's only transaction, is the one removed.
            app.Press(history.btnRemoveTransactions)
            app.Reply("undo 12 Ash St", "Yes")
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM Transactions"))
            ' Once the list is empty, removal is disabled.
            Assert.False(app.OnUi(Function() history.btnRemoveTransactions.Enabled))
            app.Press(history.btnClose)
        End Using
    End Sub

    ''' <summary>
    ''' Lists the first column of the configuration grid in row order.
    ''' </summary>
    Private Shared Function Rows(config As frmConfigureSizesTypes) As String
        Return String.Join(",", CType(config.dgConfigure.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Function

    <Fact>
    Public Sub ConfigureAddsACartSizeThatTheMainWindowThenOffers()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.DatabaseCartSizesServiceTypes)
            Dim config As frmConfigureSizesTypes = RunningProgram.Dialog()
            Fill(config, Sub() config.cboSelect.SelectedItem = "Cart Sizes")
            app.Press(config.btnAdd)
            Dim input As frmAddSizeTypeInput = RunningProgram.Dialog()
            ' The trailing space is trimmed before the value is added.
            Fill(input, Sub() input.txtSizeType.Text = "48 Gallon ")
            app.Press(input.btnDone)
            Assert.Equal("96 Gallon,64 Gallon,35 Gallon,32 Gallon,48 Gallon", app.OnUi(Function() Rows(config)))
            app.Press(config.btnClose)
            ' Settings stores the list with a trailing comma, yet the main combo shows no empty
            ' item for it.
            Assert.Equal("96 Gallon,64 Gallon,35 Gallon,32 Gallon,48 Gallon,", RunningProgram.Query("SELECT CartSizes FROM Settings"))
            Assert.Equal("96 Gallon,64 Gallon,35 Gallon,32 Gallon,48 Gallon", app.OnUi(Function() Items(app.Main.cboCartSize)))
        End Using
    End Sub

    <Fact>
    Public Sub RemoveTakesOutOnlyTheSelectedRow()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.DatabaseCartSizesServiceTypes)
            Dim config As frmConfigureSizesTypes = RunningProgram.Dialog()
            Fill(config, Sub() config.cboSelect.SelectedItem = "Cart Sizes")
            ' "32 Gallon" already exists; the grid accepts the duplicate as a sixth row at index
            ' 5.
            For Each size As String In {"4 Gallon", "32 Gallon"}
                app.Press(config.btnAdd)
                Dim input As frmAddSizeTypeInput = RunningProgram.Dialog()
                Fill(input, Sub() input.txtSizeType.Text = size)
                app.Press(input.btnDone)
            Next
            ' Removing index 5 must leave the original "32 Gallon" at index 3 in place.
            Fill(config, Sub() config.dgConfigure.CurrentRowIndex = 5)
            app.Press(config.btnRemove)
            app.Answer("Yes")
            Assert.Equal("96 Gallon,64 Gallon,35 Gallon,32 Gallon,4 Gallon", app.OnUi(Function() Rows(config)))
            Fill(config, Sub() config.dgConfigure.CurrentRowIndex = 4)
            app.Press(config.btnRemove)
            app.Answer("Yes")
            app.Press(config.btnClose)
            ' After both removals the saved list is back to the four defaults.
            Assert.Equal("96 Gallon,64 Gallon,35 Gallon,32 Gallon,", RunningProgram.Query("SELECT CartSizes FROM Settings"))
        End Using
    End Sub

    <Fact>
    Public Sub EachOfTheFiveListsTakesAddRemoveAndMoves()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.DatabaseCartSizesServiceTypes)
            Dim config As frmConfigureSizesTypes = RunningProgram.Dialog()
            For Each list As String In {"Cart Sizes", "Cart Types", "Unsuccessful Reasons", "Inventory Statuses", "Inventory Locations"}
                Fill(config, Sub() config.cboSelect.SelectedItem = list)
                Dim before As String = app.OnUi(Function() Rows(config))
                app.Press(config.btnAdd)
                Dim added As String = "New"
                ' Locations use their own input form; house and trimmed street come back as "9-Oak
                ' St-".
                If list = "Inventory Locations" Then
                    Dim location As frmAddInventoryLocationInput = RunningProgram.Dialog()
                    Fill(location, Sub()
                                       location.txtHouseNo.Text = "9"
                                       location.txtStreetName.Text = "Oak St "
                                   End Sub)
                    app.Press(location.btnDone)
                    added = "9-Oak St-"
                Else
                    Dim input As frmAddSizeTypeInput = RunningProgram.Dialog()
                    Fill(input, Sub() input.txtSizeType.Text = "New")
                    app.Press(input.btnDone)
                End If
                Assert.Equal(before & "," & added, app.OnUi(Function() Rows(config)))
                ' The item count before adding is the new row's index, e.g. four items put it at
                ' index 4; each list must start non-empty, since splitting "" would give a count
                ' of 1.
                Dim last As Integer = before.Split(","c).Length
                Fill(config, Sub() config.dgConfigure.CurrentRowIndex = last)
                app.Press(config.btnMoveDown)
                ' The last row cannot move lower; the message names the item.
                app.Reply("Can not move item " & added & " lower", "OK")
                app.Press(config.btnMoveUp)
                Dim names As List(Of String) = before.Split(","c).ToList()
                ' Moving up once swaps the new item with the one before it.
                names.Insert(last - 1, added)
                Assert.Equal(String.Join(",", names), app.OnUi(Function() Rows(config)))
                Fill(config, Sub() config.dgConfigure.CurrentRowIndex = last - 1)
                app.Press(config.btnMoveDown)
                Assert.Equal(before & "," & added, app.OnUi(Function() Rows(config)))
                Fill(config, Sub() config.dgConfigure.CurrentRowIndex = last)
                app.Press(config.btnRemove)
                app.Reply("remove " & added & "?", "Yes")
                Fill(config, Sub() config.dgConfigure.CurrentRowIndex = 0)
                ' The first row cannot move up either; the message is dismissed and the list must
                ' equal its starting state.
                app.Press(config.btnMoveUp)
                app.Answer("OK")
                Assert.Equal(before, app.OnUi(Function() Rows(config)))
            Next
            app.Press(config.btnClose)
        End Using
    End Sub

    Private Shared Function Locked(app As RunningProgram) As String
        ' Enabled flags, in order, of the Service Centers menu, Add Service item, cart size combo
        ' and type combo.
        Return app.OnUi(Function() String.Join(",", app.Main.ServiceCentersMenu.Enabled, app.Main.DatabaseAddAddress.Enabled, app.Main.cboCartSize.Enabled, app.Main.cboType.Enabled))
    End Function

    <Fact>
    Public Sub ProgramSettingsTakeEffectAtOnceAndAfterARestart()
        Dim saved As String = Path.Combine(Path.GetTempPath(), "cartlogic-settings.sdf")
        Using app As New RunningProgram(Seed)
            ' Defaults: service centres off, adding services and cart fields on.
            Assert.Equal("False,True,True,True", Locked(app))
            app.Click(app.Main.mnuProgramSettings)
            Dim settings As frmSettings = RunningProgram.Dialog()
            Fill(settings, Sub()
                               settings.chkEnableServiceCenter.Checked = True
                               settings.chkDisableAddService.Checked = True
                               settings.chkDisableCartSizeType.Checked = True
                               settings.txtMotorollaCOMPort.Text = "COM4"
                           End Sub)
            app.Press(settings.btnSave)
            ' Saving takes effect at once: service centres enabled, the other three locked.
            Assert.Equal("True,False,False,False", Locked(app))
            Assert.Equal("4", Houses(app))
            ' The database is copied while the program is still open, since its files may be
            ' removed when it is disposed.
            IO.File.Copy(Path.Combine(RunningProgram.ExeFolder, "SQLMobileDB.sdf"), saved, True)
        End Using
        ' A fresh program gets only the saved Settings rows, attached from the copy, which stands
        ' in for a restart.
        Using app As New RunningProgram("ATTACH '" & saved & "' AS saved; INSERT INTO Settings SELECT * FROM saved.Settings;")
            Assert.Equal("True,False,False,False", Locked(app))
            Assert.Equal("COM4", app.Main.strMotorollaCOMPort)
        End Using
    End Sub

    <Fact>
    Public Sub RFIDPowerGoesToTheReaderAndIntoSettings()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.mnuRFIDGPSOptions)
            Dim options As frmRFIDGPSOptions = RunningProgram.Dialog()
            Assert.Equal("0", app.OnUi(Function() options.cboPowerLevel.Text))
            ' The items are integers, so the selection is an integer.
            Fill(options, Sub() options.cboPowerLevel.SelectedItem = -20)
            app.Press(options.btnClose)
            Assert.Equal("-20", RunningProgram.Query("SELECT RFIDPower FROM Settings"))
            Dim reader As Object = app.Main.ATIDReader
            ' The reader keeps the level as a positive number: -20 in Settings becomes 20 in its
            ' private iPower field.
            Assert.Equal(20, reader.GetType().GetField("iPower", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(reader))
        End Using
    End Sub
End Class
