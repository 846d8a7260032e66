''' <summary>The Database class on the shipped schema, through the SQL CE replacement.</summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Joins the House value of each row in the order the query returned them, so one string
    ''' equality checks both which rows came back and their order.
    ''' </summary>
    Private Shared Function Houses(table As DataTable) As String
        Return String.Join(",", table.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("House"))))
    End Function

    <Fact>
    Public Sub AddressesAreListedByStreetInHouseOrderAndBySide()
        RunningProgram.FreshDatabase()
        Dim db As New Database
        ' The houses are inserted out of order, and as text "10" would sort before "9", so the
        ' expected "3,9,10,12" shows the query orders by numeric house value, not by insertion or
        ' string order.
        For Each house As String In {"10", "9", "3", "12"}
            Assert.True(db.InsertRecordRouteData("Oak St", house, "OPEN", "S" & house, "", "", "DEL", "96", "Refuse", ""))
        Next
        ' These two rows should be filtered out: Elm St by the street filter, and the COMPLETED
        ' Oak St 7 by the status filter unless the status is "%".
        db.InsertRecordRouteData("Elm St", "5", "OPEN", "E5", "", "", "DEL", "96", "Refuse", "")
        db.InsertRecordRouteData("Oak St", "7", "COMPLETED", "S7", "", "", "DEL", "96", "Refuse", "")
        Assert.Equal("3,9,10,12", Houses(db.QueryByStreetRouteData("Oak St", "OPEN")))
        ' The lowercase street still matches and house 7 now appears, so the street comparison
        ' ignores case and "%" lets every status through.
        Assert.Equal("3,7,9,10,12", Houses(db.QueryByStreetRouteData("oak st", "%")))
        ' Only 10 and 12 come back: the odd houses 3 and 9 fail the even filter, and 7 fails both
        ' filters.
        Assert.Equal("10,12", Houses(db.QueryByStreetEvenRouteData("Oak St", "OPEN")))
        db.CloseAndDisposeConnection()
        ' An empty log shows that none of the calls above reported an error, including the inserts
        ' whose Boolean result is not asserted.
        Assert.Equal("", RunningProgram.ErrorLog())
    End Sub

    <Fact>
    Public Sub SettingsWrittenOnceReadBack()
        RunningProgram.FreshDatabase()
        Dim db As New Database
        ' The twenty positional arguments fill one settings row. The checks below take values from
        ' the start, the middle and the end of the list, so an argument stored in the wrong column
        ' would show up.
        Assert.True(db.InsertRecordSettings(25, True, "96 Gallon,", "Refuse,", "Vacant Lot,", 45, 25, 55, 55, 75, 85, 160, 60, 60, True, False, True, "COM7", "Inventory,", "NA,"))
        Dim settings As SettingsInformation = db.QuerySettings()
        Assert.Equal(25, settings.RFIDPower)
        Assert.True(settings.GPSEnable)
        Assert.Equal("96 Gallon,", settings.CartSizes)
        Assert.Equal("Refuse,", settings.ServiceTypes)
        Assert.Equal(160, settings.RFIDColWidth)
        Assert.True(settings.CartSizeTypeDisable)
        Assert.False(settings.AddServiceDisable)
        Assert.True(settings.ServiceCenterEnable)
        Assert.Equal("COM7", settings.MotorollaCOMPort)
        Assert.Equal("NA,", settings.InventoryLocations)
        ' FieldSite has no parameter in InsertRecordSettings, so a new row reads it back as an
        ' empty string until UpdateFieldSiteSetting sets it.
        Assert.Equal("", settings.FieldSite)
        Assert.True(db.UpdateFieldSiteSetting("northfield"))
        ' Settings are queried again instead of reusing the object above, so the check reads what
        ' the update stored.
        Assert.Equal("northfield", db.QuerySettings().FieldSite)
        db.CloseAndDisposeConnection()
    End Sub

    <Fact>
    Public Sub ImportOfSeveralDoneStreetsLeavesTheDatabaseFreeForOthers()
        Using app As New RunningProgram()
            ' Writes a header and two COMPLETED tickets on two different streets into the New
            ' Tickets folder, which the File Import menu reads.
            IO.File.WriteAllLines(Path.Combine(app.Folder, "New Tickets", "a.csv"), {"SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,CartSize,CartType,TicketStatus",
                                  "1,Ash St,12,,DEL,,96,Refuse,COMPLETED", "2,Elm St,5,,DEL,,96,Refuse,COMPLETED"})
            app.Click(app.Main.FileImport)
            ' The status text reports the number of records imported, here the two CSV rows.
            Assert.Equal("Import Complete! 2 records", app.OnUi(Function() app.Main.StatusBar.Text))
            ' Another connection to the file, as the comments dialog and the inventory scan open, can still write.
            Assert.Equal("1", RunningProgram.Query("UPDATE Streets SET OpenTickets = 1 WHERE StreetName = 'Ash St'; SELECT changes();"))
        End Using
    End Sub

    <Fact>
    Public Sub ImportDropsAndRebuildsTheRouteDataIndexes()
        RunningProgram.FreshDatabase()
        Dim db As New Database
        ' The names are copied into a list before any index is dropped, so the loop does not run
        ' over a result the drops could change.
        Dim names As List(Of String) = New List(Of String)(db.QueryAllIndexesRouteData())
        Assert.Contains("NCI_Street", names)
        For Each name As String In names
            Assert.True(db.DropIndexRouteData(name))
        Next
        ' With every index gone, the listing is an empty sequence rather than an error.
        Assert.Empty(db.QueryAllIndexesRouteData())
        ' The index is rebuilt by name and column, and the listing then holds only that name, so
        ' nothing else was recreated.
        Assert.True(db.CreateIndexRouteData("NCI_Street", "Street"))
        Assert.Equal({"NCI_Street"}, db.QueryAllIndexesRouteData().ToArray())
        db.CloseAndDisposeConnection()
        Assert.Equal("", RunningProgram.ErrorLog())
    End Sub
End Class
