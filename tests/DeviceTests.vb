Imports System.Reflection

''' <summary>The reader, trigger and camera jobs, through the AT-570 stand-ins: a tag file in, rows and screen text out.</summary>
Public Class DeviceTests

    ''' <summary>
    ''' TagA and TagB are the RFID values seeded on houses 12 and 14. TagC is on no seeded row, so
    ''' tests use it as a tag the route does not know unless they add rows or transactions for it.
    ''' </summary>
    Private Const TagA As String = "E2003412B802011712340012"
    Private Const TagB As String = "E2003412B802011712340014"
    Private Const TagC As String = "E2003412B802011712340099"

    ' Ash St 12 (DEL, TagA), 14 (REM, TagB), 16 (REPAIR, no tag) are open; 18 is uploaded.
    Private Const Seed As String =
        "INSERT INTO Streets VALUES ('Ash St','A',1,1);" &
        "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, RFID, Suffix, ServiceType, CartSize, CartType, CustomerTixID) VALUES " &
        "('Ash St','12','OPEN','S12','" & TagA & "','','DEL','96','Trash','T12'),('Ash St','14','OPEN','S14','" & TagB & "','','REM','96','Trash','T14')," &
        "('Ash St','16','OPEN','S16','','','REPAIR','96','Trash','T16'),('Ash St','18','UPLOADED','S18','','','DEL','96','Trash','T18');"

    ''' <summary>Presses and releases F8 as the keyboard does: the key messages go through the message filters of the program's loop (Mono keeps them in Application.message_filters).</summary>
    Private Shared Sub PressTrigger(app As RunningProgram)
        ' The filter list is read once by reflection, outside the UI call, from the private shared
        ' field named in the summary.
        Dim filters As ArrayList = GetType(Application).GetField("message_filters", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        app.Act(Sub()
                    ' &H100 and &H101 are the Windows WM_KEYDOWN and WM_KEYUP codes. They are sent
                    ' in that order, so the program sees a full press followed by a release, as it
                    ' would from the keyboard.
                    For Each msg As Integer In {&H100, &H101}
                        ' The F8 key code goes in WParam, where key messages carry it, and the
                        ' message is addressed to the main form's handle.
                        Dim m As Message = Message.Create(app.Main.Handle, msg, New IntPtr(Keys.F8), IntPtr.Zero)
                        ' ToArray copies the list, so a filter that adds or removes filters while
                        ' it handles a message cannot break the loop.
                        For Each f As IMessageFilter In filters.ToArray()
                            ' The return value is ignored, so every filter sees both messages even
                            ' if one of them reports the message as handled.
                            f.PreFilterMessage(m)
                        Next
                    Next
                End Sub)
    End Sub

    ''' <summary>Trigger on the main screen; returns when the read timer's tick has run or a message of it is up.</summary>
    Friend Shared Sub Read(app As RunningProgram, ParamArray tags As String())
        ' Writes one tag per line. With no tags given, the file is empty and the read finds no
        ' tags.
        IO.File.WriteAllLines(Path.Combine(app.Folder, "tags.txt"), tags)
        PressTrigger(app)
        ' Waiting ends as soon as a dialog is up, because the tick is then blocked on it, or once
        ' the read timer has switched itself off. Waiting only for the timer would hang whenever
        ' the tick shows a message box.
        RunningProgram.WaitUntil(Function() RunningProgram.Dialog() IsNot Nothing OrElse Not app.OnUi(Function() app.Main.tmrReadTags.Enabled))
        ' Lets queued UI work finish, so the status text read right after this call is the final
        ' one.
        app.WaitIdle()
    End Sub

    ''' <summary>Answers the message that the read timer's tick put up, then waits for the rest of the tick to run.</summary>
    Private Shared Sub ReplyToTick(app As RunningProgram, expected As String, button As String)
        app.Reply(expected, button)
        ' Reply answers the dialog whose text matches. WaitIdle then lets the tick code after the
        ' message box finish before the test checks the database.
        app.WaitIdle()
    End Sub

    Friend Shared Sub SelectHouse(app As RunningProgram, house As String)
        app.Act(Sub()
                    Dim rows As DataTable = app.Main.dgRouteData.DataSource
                    ' Finds the first row whose House equals the given string and makes its index
                    ' in the bound table the grid's current row. If no row matches, indexing the
                    ' empty Select result throws.
                    app.Main.dgRouteData.CurrentRowIndex = rows.Rows.IndexOf(rows.Select("House = '" & house & "'")(0))
                End Sub)
    End Sub

    Private Shared Function Status(app As RunningProgram) As String
        ' The status bar is read on the UI thread through OnUi, like every other control the tests
        ' inspect.
        Return app.OnUi(Function() app.Main.StatusBar.Text)
    End Function

    Private Shared Function ReaderPower(app As RunningProgram) As Integer
        ' Reads the reader object's private iPower field by reflection. The tests expect the
        ' magnitude of the configured level, so -20 gives 20 and -12 gives 12.
        Return app.OnUi(Function() app.Main.ATIDReader.GetType().GetField("iPower", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app.Main.ATIDReader))
    End Function

    <Fact>
    Public Sub ConnectOpensTheReaderThatGotThePowerFromSettings()
        ' The settings row starts with an RFID power of -20. The remaining columns only fill the
        ' row.
        Dim settings As String = "INSERT INTO Settings VALUES (-20,0,'96 Gallon,','Trash,','Vacant Lot,',45,25,55,55,75,85,160,60,60,'',0,0,0,'COM7','Inventory,','NA,','','','');"
        ' The second constructor argument is the starting content of the tag file.
        Using app As New RunningProgram(Seed & settings, TagA)
            ' The stored power is already in the reader before any connect, which shows it is
            ' taken from settings at startup.
            Assert.Equal(20, ReaderPower(app))
            Dim before As Object = app.OnUi(Function() app.Main.ATIDReader)
            app.Click(app.Main.FileConnectRFIDReader)
            Assert.Equal("Connecting to RFID Reader...", Status(app))
            ' Connecting builds a new reader object instead of reopening the old one, so the
            ' reference taken before differs from the one taken after.
            Assert.NotSame(before, app.OnUi(Function() app.Main.ATIDReader))
            Assert.True(app.OnUi(Function() app.Main.ATIDReader.AT570UHF_IsOpen()))
            ' A read after connecting reports the tag, which shows the trigger uses the
            ' reconnected reader.
            Read(app, TagA)
            Assert.Equal(TagA, Status(app))
        End Using
    End Sub

    <Fact>
    Public Sub TriggerReadsTheOneTagInTheField()
        Using app As New RunningProgram(Seed)
            ' With exactly one tag in the field, the status shows that tag and the submit picture
            ' becomes available.
            Read(app, TagB)
            Assert.Equal(TagB, Status(app))
            Assert.True(app.OnUi(Function() app.Main.picBoxSubmit.Visible))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub ReadNeedsSizeTypeAndExactlyOneTag()
        Using app As New RunningProgram(Seed)
            ' Two different tags fail the read and leave submit hidden.
            Read(app, TagA, TagB)
            Assert.Equal("Multiple tags read, please retry", Status(app))
            Assert.False(app.OnUi(Function() app.Main.picBoxSubmit.Visible))
            ' No arguments means an empty tag file.
            Read(app)
            Assert.Equal("No Tags Found!", Status(app))
            ' The same tag read twice counts as one tag, so the read succeeds.
            Read(app, TagA, TagA)
            Assert.Equal(TagA, Status(app))
            ' With no cart type selected, the read shows a message instead of taking the tag.
            app.Act(Sub() app.Main.cboType.SelectedIndex = -1)
            Read(app, TagA)
            app.Reply("Please select a cart type", "OK")
            ' The type box is still empty here, yet the message asks for the size, so the size
            ' check comes before the type check.
            app.Act(Sub() app.Main.cboCartSize.SelectedIndex = -1)
            Read(app, TagA)
            app.Reply("Please select a cart size.", "OK")
            ' The status still shows TagA from the last good read, so refused reads leave the
            ' status bar unchanged.
            Assert.Equal(TagA, Status(app))
        End Using
    End Sub

    <Fact>
    Public Sub SubmitRecordsTheDelivery()
        Using app As New RunningProgram(Seed)
            SelectHouse(app, "12")
            Read(app, TagA)
            app.Tap(app.Main.picBoxSubmit)
            Assert.Equal("Ready for next scan.", Status(app))
            ' Query joins columns with "|". The row holds the house number, the tag, COMPLETED,
            ' the ticket's service type, empty coordinates and the ticket's CustomerTixID.
            Assert.Equal("12|" & TagA & "|COMPLETED|DEL|||T12", RunningProgram.Query("SELECT Address, RFID, Status, ServiceType, Latitude, Longitude, CustomerTixID FROM Transactions"))
            Assert.Equal("COMPLETED", RunningProgram.Query("SELECT DeliveryStatus FROM RouteData WHERE House = '12'"))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub DeliveryOfACartDeliveredElsewhereAsksToMoveIt()
        Dim other As String = "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, RFID, Suffix, ServiceType, CartSize, CartType, CustomerTixID) VALUES ('Ash St','20','OPEN','S20','','','DEL','96','Trash','T20');"
        Using app As New RunningProgram(Seed & other)
            ' The first pass delivers TagC to house 20, so the later reads at house 12 meet a cart
            ' that is already delivered.
            SelectHouse(app, "20")
            Read(app, TagC)
            app.Tap(app.Main.picBoxSubmit)
            SelectHouse(app, "12")
            Read(app, TagC)
            app.Tap(app.Main.picBoxSubmit)
            ' Answering No leaves the cart at 20 and records nothing new.
            app.Reply("Cart already delivered to: 20", "No")
            Assert.Equal("Cart Already Delivered!", Status(app))
            ' The same read and submit again, this time agreeing to the move.
            Read(app, TagC)
            app.Tap(app.Main.picBoxSubmit)
            app.Reply("assign it to 12 Ash St?", "Yes")
            Assert.Equal("Ready for next scan.", Status(app))
            ' A single row naming 12 remains, so the move replaces house 20's transaction instead
            ' of adding a second one.
            Assert.Equal("12", RunningProgram.Query("SELECT Address FROM Transactions"))
            ' House 20 now has two route rows. Ordered by RouteID, the first is the original,
            ' still COMPLETED, and the second is a new OPEN row, which reopens the address the
            ' cart left.
            Assert.Equal("COMPLETED" & vbLf & "OPEN", RunningProgram.Query("SELECT DeliveryStatus FROM RouteData WHERE House = '20' ORDER BY RouteID"))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub DeliveryToAServicedAddressLeavesTheCartWhereItIs()
        ' Houses 20 and 22 are both completed, but only 20 has a transaction, and it carries TagC.
        Dim done As String =
            "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, RFID, Suffix, ServiceType, CartSize, CartType, CustomerTixID) VALUES " &
            "('Ash St','20','COMPLETED','S20','','','DEL','96','Trash','T20'),('Ash St','22','COMPLETED','S22','','','DEL','96','Trash','T22');" &
            "INSERT INTO Transactions VALUES ('Ash St','20','96','Trash','" & TagC & "','','','','','COMPLETED','DEL','S20','2026-01-05 09:30:00','hh1','',5,'T20');"
        Using app As New RunningProgram(Seed & done)
            ' The COMPLETED house 22 has to be in the grid for SelectHouse to find it.
            app.Click(app.Main.OptionsIncludeDeliveredAddresses)
            SelectHouse(app, "22")
            Read(app, TagC)
            app.Tap(app.Main.picBoxSubmit)
            app.Reply("Address already serviced.", "OK")
            ' The cart stays recorded at 20 and no transaction is added for 22.
            Assert.Equal("20", RunningProgram.Query("SELECT Address FROM Transactions"))
            ' group_concat returns a single COMPLETED, so house 20 still has one route row and
            ' nothing was reopened.
            Assert.Equal("COMPLETED", RunningProgram.Query("SELECT group_concat(DeliveryStatus) FROM RouteData WHERE House = '20'"))
        End Using
    End Sub

    <Fact>
    Public Sub RepairRemovalAndUploadedTicketsOnSubmit()
        Using app As New RunningProgram(Seed)
            ' REPAIR: recorded only when frmBrokenCart is submitted.
            SelectHouse(app, "16")
            Read(app, TagC)
            app.Tap(app.Main.picBoxSubmit)
            ' The test keeps this reference for the second submit below, so the program shows this
            ' same form instance again.
            Dim broken As frmBrokenCart = RunningProgram.Dialog()
            app.Act(Sub() broken.btnCancel.PerformClick())
            ' Cancelling the dialog records no transaction.
            Assert.Equal("0", RunningProgram.Query("SELECT COUNT(*) FROM Transactions"))
            Read(app, TagC)
            app.Tap(app.Main.picBoxSubmit)
            app.Act(Sub()
                        ' The list entry "Broken Wheel" is stored as "Wheel(s)", as the query
                        ' below shows, so the saved component text differs from the list text.
                        broken.lstDamage.SelectedItem = "Broken Wheel"
                        broken.btnSubmit.PerformClick()
                    End Sub)
            ' Submitting from the dialog has no read tick to wait on, so the test waits for the
            ' status that follows the save.
            RunningProgram.WaitUntil(Function() Status(app) = "Ready for next scan.")
            Assert.Equal("16|REPAIR|Wheel(s)", RunningProgram.Query("SELECT Address, ServiceType, BrokenComponent FROM Transactions"))
            ' REM: an unknown tag and a tag delivered elsewhere are recorded only after their warnings.
            SelectHouse(app, "14")
            ' TagA has no transaction row, which brings the "not found on the transactions
            ' database" warning. Answering No records nothing.
            Read(app, TagA)
            app.Tap(app.Main.picBoxSubmit)
            app.Reply("Cart not found on the transactions database", "No")
            Read(app, TagC)
            app.Tap(app.Main.picBoxSubmit)
            ' TagC was just recorded at 16 by the repair, so the removal at 14 warns with that
            ' address. Yes records it at 14.
            app.Reply("Warning: Cart found at: 16 Ash St", "Yes")
            Assert.Equal("14|REM|" & TagC, RunningProgram.Query("SELECT Address, ServiceType, RFID FROM Transactions WHERE Address = '14'"))
            ' Uploaded tickets are refused.
            app.Click(app.Main.OptionsDisplayUploadedTickets)
            ' House 18 is UPLOADED and can only be selected while uploaded tickets are displayed.
            SelectHouse(app, "18")
            Read(app, TagA)
            app.Tap(app.Main.picBoxSubmit)
            app.Reply("Error, cannot service uploaded tickets!", "OK")
            Assert.Equal("Address Already Uploaded!", Status(app))
            ' Only the repair at 16 and the removal at 14 were recorded.
            Assert.Equal("2", RunningProgram.Query("SELECT COUNT(*) FROM Transactions"))
        End Using
    End Sub

    <Fact>
    Public Sub AuditFindsTheCartAtItsAddress()
        Using app As New RunningProgram(Seed)
            ' In audit mode the outcome of a read comes as a message from the read tick, so
            ' ReplyToTick answers it and waits for the rest of the tick.
            app.Click(app.Main.OptionsAuditMode)
            SelectHouse(app, "12")
            Read(app, TagA)
            ReplyToTick(app, "Cart found at correct address", "OK")
            ' In SQLite, || with a NULL operand gives NULL, so the WHERE clause keeps only rows
            ' where Latitude, BrokenComponent and CustomerTixID are all non-null. The expected
            ' empty Latitude and BrokenComponent are therefore empty strings, not NULL.
            Assert.Equal("12|" & TagA & "|T12||", RunningProgram.Query("SELECT Address, RFID, CustomerTixID, Latitude, BrokenComponent FROM Transactions WHERE Latitude || BrokenComponent || CustomerTixID IS NOT NULL"))
            ' The audit also marks the route row COMPLETED.
            Assert.Equal("COMPLETED", RunningProgram.Query("SELECT DeliveryStatus FROM RouteData WHERE House = '12'"))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub AuditOfAnotherAddressesOrUnknownTag()
        ' TagC is put on two Elm St rows so that reading it brings the duplicate-tag error.
        Dim twice As String = "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, RFID, Suffix, ServiceType) VALUES ('Elm St','1','COMPLETED','E1','" & TagC & "','','DEL'),('Elm St','3','COMPLETED','E3','" & TagC & "','','DEL');"
        Using app As New RunningProgram(Seed & twice)
            app.Click(app.Main.OptionsAuditMode)
            SelectHouse(app, "16")
            ' House 16 has no tag, so the audit fails on the address whatever tag is read.
            Read(app, TagA)
            ReplyToTick(app, "Error, no RFID tag currently associated with this address!", "OK")
            SelectHouse(app, "12")
            Read(app, TagC)
            ReplyToTick(app, "Error, tag assigned to multiple addresses, please fix import data!", "OK")
            ' The duplicate-tag error leaves house 12 untouched.
            Assert.Equal("OPEN", RunningProgram.Query("SELECT DeliveryStatus FROM RouteData WHERE House = '12'"))
            Read(app, TagB)
            ' TagB belongs to 14. Answering No declines the reassignment, but the next check shows
            ' a transaction at 12 with TagB is still recorded.
            ReplyToTick(app, "Cart should be at 14 Ash St" & vbNewLine & "Do you want to assign this cart to 12 Ash St?", "No")
            Assert.Equal("12|" & TagB & "|T12", RunningProgram.Query("SELECT Address, RFID, CustomerTixID FROM Transactions"))
            SelectHouse(app, "14")
            Read(app, "E2003412B802011712349999")
            ' An unknown tag gives this question, and Yes records it at 14.
            ReplyToTick(app, "RFID Tag not found in the database!", "Yes")
            Assert.Equal("14|E2003412B802011712349999", RunningProgram.Query("SELECT Address, RFID FROM Transactions WHERE Address = '14'"))
            ' House < '18' compares text and selects 12, 14 and 16. The audits completed 12 and
            ' 14, while 16 stays OPEN after its error.
            Assert.Equal("COMPLETED|COMPLETED|OPEN", RunningProgram.Query("SELECT group_concat(DeliveryStatus, '|') FROM RouteData WHERE Street = 'Ash St' AND House < '18'"))
        End Using
    End Sub

    <Fact>
    Public Sub ScanInventoryReadsAndSavesTheNewTags()
        ' TagC is already in Inventory, so the scan should count it without listing it as new.
        Dim known As String = "INSERT INTO Inventory VALUES ('" & TagC & "','Inventory','96','Trash','NA','01/05/2026 10:00:00');"
        Using app As New RunningProgram(Seed & known, TagA & vbLf & TagB & vbLf & TagC)
            app.Click(app.Main.OptionsScanInventory)
            Dim scan As frmScanInventory = RunningProgram.Dialog()
            app.Tap(scan.PicBoxSettings)
            ' A read duration of "1" sets the main form's inventory timer to 1000 ms, one second
            ' per unit chosen.
            app.Act(Sub() scan.cboReadDuration.SelectedItem = "1")
            Assert.Equal(1000, app.OnUi(Function() app.Main.tmrReadInventory.Interval))
            PressTrigger(app)
            RunningProgram.WaitUntil(Function() app.OnUi(Function() scan.lblStatus.Text) = "Status: Reading Complete")
            ' Only the tags not yet in Inventory are listed, and TagC is left out.
            Assert.Equal({TagA, TagB}, app.OnUi(Function() scan.lstRFIDTags.Items.Cast(Of String).ToArray()))
            Assert.Equal("2", app.OnUi(Function() scan.txtTriggerRFIDTagsRead.Text))
            ' Three tags were scanned but only two were new, so the two counters differ.
            Assert.Equal("3", app.OnUi(Function() scan.txtRFIDTagsScanned.Text))
            app.Act(Sub()
                        scan.cboCartSize.SelectedItem = "64"
                        scan.cboCartType.SelectedItem = "Yard"
                        scan.cboStatus.SelectedItem = "Delivered"
                        scan.cboLocation.SelectedItem = "NA"
                        scan.btnSave.PerformClick()
                    End Sub)
            ' Saving writes each listed tag with the chosen size, type, status and location. TagC
            ' is excluded so that its older row does not enter the comparison.
            Assert.Equal(TagA & "|Delivered|64|Yard|NA" & vbLf & TagB & "|Delivered|64|Yard|NA",
                         RunningProgram.Query("SELECT RFID, InventoryStatus, CartSize, CartType, InventoryLocation FROM Inventory WHERE RFID <> '" & TagC & "' ORDER BY RFID"))
            ' The list is cleared after saving, so the same tags are not saved twice.
            Assert.Equal(0, app.OnUi(Function() scan.lstRFIDTags.Items.Count))
            app.Act(Sub() scan.btnClose.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub InventoryTakesOnlyFullTagsWhileItsReadRuns()
        Using app As New RunningProgram(Seed)
            app.Click(app.Main.OptionsScanInventory)
            Dim scan As frmScanInventory = RunningProgram.Dialog()
            PressTrigger(app)
            app.Act(Sub()
                        ' One input is one character short, one is one character too long, and one
                        ' is the full TagB. Only TagB is kept while the read runs.
                        For Each tag As String In {TagA.Substring(1), TagA & "0", TagB}
                            app.Main.ProcessRFIDInventory(tag)
                        Next
                    End Sub)
            RunningProgram.WaitUntil(Function() Not app.OnUi(Function() app.Main.tmrReadInventory.Enabled))
            ' TagA arrives at full length after the timer has stopped, and the check below shows
            ' it is ignored.
            app.Act(Sub() app.Main.ProcessRFIDInventory(TagA))
            Assert.Equal({TagB}, app.OnUi(Function() scan.lstRFIDTags.Items.Cast(Of String).ToArray()))
            app.Act(Sub() scan.btnClose.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub WriteTagGivesTheTagInTheFieldANewEpc()
        Using app As New RunningProgram(Seed, TagA)
            app.Click(app.Main.OptionsWriteRFIDTags)
            Dim writer As frmWriteRFIDTags = RunningProgram.Dialog()
            app.Act(Sub()
                        writer.txtCartNumber.Text = "a1b2c"
                        writer.btnWrite.PerformClick()
                    End Sub)
            Dim written As String = IO.File.ReadAllText(Path.Combine(app.Folder, "tags.txt")).Trim()
            ' The written EPC is twelve digits, then zeros, then the serial in upper case, so
            ' "a1b2c" is uppercased and padded with zeros in front.
            Assert.Matches("^\d{12}0000000A1B2C$", written)
            ' The status shows the written EPC after the success text.
            Assert.Equal("RFID Write Successfull! Tag Locked!" & vbNewLine & written, app.OnUi(Function() writer.txtStatus.Text))
            Assert.Equal("Tags Written: 1", app.OnUi(Function() writer.lblTagsWritten.Text))
            app.Act(Sub() writer.btnInquiry.PerformClick())
            ' Inquiry reads back the EPC that the write put into the tag file.
            Assert.Equal(written, app.OnUi(Function() writer.txtInquiry.Text))
            app.Act(Sub()
                        ' Selecting -12 and updating sets the reader to 12, the same sign rule as
                        ' the settings power.
                        writer.cboPowerLevel.SelectedItem = -12
                        writer.btnUpdatePowerLevel.PerformClick()
                    End Sub)
            Assert.Equal(12, ReaderPower(app))
            For Each choice As String In {"Lock", "Unlock"}
                ' Each tap on the lock picture asks a question, which is answered Lock and then
                ' Unlock. The loop waits for the matching status each time.
                app.Tap(writer.picLock)
                app.Answer(choice)
                RunningProgram.WaitUntil(Function() app.OnUi(Function() writer.txtStatus.Text) = "Manual " & choice & vbNewLine & "Successful.")
            Next
            app.Act(Sub() writer.btnExit.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub WriteRefusesBadSerialsAndAFieldWithoutOneTag()
        Using app As New RunningProgram(Seed, TagA & vbLf & TagB)
            app.Click(app.Main.OptionsWriteRFIDTags)
            Dim writer As frmWriteRFIDTags = RunningProgram.Dialog()
            Dim write As Func(Of String, String) = Function(serial)
                                                       app.Act(Sub()
                                                                   writer.txtCartNumber.Text = serial
                                                                   writer.btnWrite.PerformClick()
                                                               End Sub)
                                                       Return app.OnUi(Function() writer.txtStatus.Text)
                                                   End Function
            ' Serials must be 5 to 12 characters long, so 4 and 13 characters are refused before
            ' any read.
            Assert.Equal("Error: Cart serial number must be between 5 and 12 characters", write("1234"))
            Assert.Equal("Error: Cart serial number must be between 5 and 12 characters", write("1234567890ABC"))
            ' Only hex characters 0-9 and A-F pass, so "G" is refused.
            Assert.Equal("Error: Cart serial number must contain numbers 0-9 or letters A-F", write("12G45"))
            ' A valid 12-character serial still fails when two tags are in the field.
            Assert.Equal("Multiple tags read, isolate cart or turn down the power level and try again.", write("123456789ABC"))
            ' The refused write left the tag file unchanged, so neither tag was rewritten.
            Assert.Equal({TagA, TagB}, IO.File.ReadAllLines(Path.Combine(app.Folder, "tags.txt")))
            IO.File.WriteAllText(Path.Combine(app.Folder, "tags.txt"), "")
            ' An empty tag file means no tag in the field.
            Assert.Equal("No tags found, please try again or adjust the power level.", write("12345"))
            app.Act(Sub() writer.btnExit.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub CameraSavesThePictureUnderTheAddress()
        Using app As New RunningProgram(Seed)
            SelectHouse(app, "12")
            app.Click(app.Main.OptionsCamera)
            Assert.True(app.OnUi(Function() app.Main.PictureBox.Visible))
            app.Tap(app.Main.PictureBox)
            Dim pictures As String = Path.Combine(app.Folder, "Completed Tickets", "Pictures")
            RunningProgram.WaitUntil(Function() Directory.Exists(pictures) AndAlso Directory.GetFiles(pictures).Length = 1)
            ' The picture is named with the house number and street run together, then an
            ' underscore, fourteen digits and .jpg.
            Assert.Matches("^12Ash St_\d{14}\.jpg$", Path.GetFileName(Directory.GetFiles(pictures)(0)))
            ' The test waits for the captured-image timer to stop before turning the camera off,
            ' so the toggle is not mixed with the preview.
            RunningProgram.WaitUntil(Function() Not app.OnUi(Function() app.Main.tmrShowCapturedImage.Enabled))
            app.Click(app.Main.OptionsCamera)
            Assert.False(app.OnUi(Function() app.Main.PictureBox.Visible))
            ' The menu text returns to "Enable Camera", so the same item toggles the camera on and
            ' off.
            Assert.Equal("Enable Camera", app.OnUi(Function() app.Main.OptionsCamera.Text))
            Assert.Equal("", RunningProgram.ErrorLog())
        End Using
    End Sub

    <Fact>
    Public Sub CameraWithoutSizeOrTypeTurnsOff()
        Using app As New RunningProgram(Seed)
            ' The type box is emptied first, then the size box. In the second pass the type box is
            ' still empty, yet the size message appears, the same size-before-type order as the
            ' read.
            For Each missing As ComboBox In {app.Main.cboType, app.Main.cboCartSize}
                ' Each pass turns the camera on again, because the refusal turns it off.
                app.Click(app.Main.OptionsCamera)
                app.Act(Sub() missing.SelectedIndex = -1)
                app.Tap(app.Main.PictureBox)
                app.Reply(If(missing Is app.Main.cboType, "Please select a cart type", "Please select a cart size."), "OK")
                Assert.False(app.OnUi(Function() app.Main.PictureBox.Visible))
            Next
        End Using
    End Sub
End Class
