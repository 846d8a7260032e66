''' <summary>The program's start: frmMain_Load over a fresh database.</summary>
Public Class StartTests

    ''' <summary>
    ''' The seed gives Ash St three tickets, with house 8 completed, and Birch Rd one. So the
    ''' open-ticket grid for the first street, Ash St, should hold houses 4 and 12 only.
    ''' </summary>
    Private Const Seed As String =
        "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, Suffix, ServiceType, CartSize, CartType) VALUES " &
        "('Ash St','12','OPEN','1','','DEL','96','Refuse'),('Ash St','4','OPEN','2','','DEL','96','Refuse')," &
        "('Ash St','8','COMPLETED','3','','DEL','96','Refuse'),('Birch Rd','1','OPEN','4','','DEL','64','Recycle');" &
        "INSERT INTO Streets VALUES ('Ash St','A',1,0),('Birch Rd','B',1,0);"

    <Fact>
    Public Sub MainWindowLoadsWithSettingsStreetsAndOpenTickets()
        Using app As New RunningProgram(Seed)
            Assert.Null(RunningProgram.Dialog())
            Assert.Equal("Cart Logic", app.OnUi(Function() app.Main.Text))
            Assert.Equal("1", RunningProgram.Query("SELECT COUNT(*) FROM Settings"))
            Assert.Equal({"96 Gallon", "64 Gallon", "35 Gallon", "32 Gallon"}, app.OnUi(Function() app.Main.cboCartSize.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToArray()))
            ' lstCartSizes holds the bare sizes that cboCartSize shows with " Gallon" added, in
            ' the same order.
            Assert.Equal({"96", "64", "35", "32"}, app.OnUi(Function() app.Main.lstCartSizes.ToArray()))
            Assert.Equal(5, app.OnUi(Function() app.Main.cboType.Items.Count))
            Assert.Equal({"Ash St", "Birch Rd"}, app.OnUi(Function() app.Main.cboStreet.Items.Cast(Of Object).Select(Function(i) app.Main.cboStreet.GetItemText(i)).ToArray()))
            Assert.Equal("Ash St", app.OnUi(Function() app.Main.cboStreet.Text))
            Dim grid As DataTable = app.OnUi(Function() CType(app.Main.dgRouteData.DataSource, DataTable))
            ' The expected order, 4 then 12, is neither the seed's insert order nor a text sort of
            ' the house numbers.
            Assert.Equal({"4", "12"}, grid.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("House"))).ToArray())
            For Each folder As String In {"New Tickets", "Completed Tickets", "Completed Inventory"}
                Assert.True(Directory.Exists(Path.Combine(app.Folder, folder)), folder)
            Next
            ' FreshDatabase deletes the log before the program starts, so an empty result means
            ' this start wrote nothing to it.
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub
End Class
