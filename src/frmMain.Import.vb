' Imports new ticket files into the local database and keeps the street list, cart selectors, GPS
' readout and route grid in step with it. Both import routines merge every .txt and .csv file in
' the import folder into one OutputFile.txt, deleting each source once it is copied. They then
' parse the merged lines into a RouteData DataTable, which is bulk inserted in batches of
' MAX_IMPORT_LINES. After the last batch they drop the RouteData indexes, insert the remaining
' rows, rebuild four indexes and rebuild the Streets table with its open and uploaded flags. The
' status constants here are the values written to and compared against DeliveryStatus.
Imports Intermec.DataCollection.RFID
Imports System.IO
Imports Microsoft.WindowsMobile.Samples.Location
Imports System.Math
Imports Newtonsoft.Json
Imports System.Collections.Generic

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    'Menu Items Import Folder and Status Constants
    Public Const DELIVERY_NOT_COMPLETED As String = "OPEN"
    ''' <summary>
    ''' Status of a ticket already sent back; during import, every street returned for this status
    ''' gets its UploadedTickets flag set.
    ''' </summary>
    Public Const DELIVERY_UPLOADED As String = "UPLOADED"
    ''' <summary>
    ''' Incoming status that the import turns into OPEN; it is compared after ToUpper, so any letter
    ''' case matches.
    ''' </summary>
    Public Const DELIVERY_REQUESTED As String = "REQUESTED"
    ''' <summary>
    ''' Relative to the working directory.
    ''' </summary>
    Public Const IMPORT_FOLDER As String = ".\New Tickets\"
    Public Const EXPORT_FOLDER As String = ".\Completed Tickets"
    Public Const EXPORT_FILE As String = ".\Completed Tickets\Export_"
    Public Const EXPORT_FILE_CID As String = ".\Completed Tickets\Export_CID_"
    Public Const EXPORT_FILE_MRO As String = ".\Completed Tickets\Export_MRO_"
    Public Const EXPORT_INVENTORY_FOLDER As String = ".\Completed Inventory"
    Public Const EXPORT_FILE_INVENTORY As String = ".\Completed Inventory\Export_Inventory_"
    ''' <summary>
    ''' Batch size for bulk inserts: whenever the line counter reaches a multiple of this, the rows
    ''' gathered so far go to the database and the table is emptied.
    ''' </summary>
    Public Const MAX_IMPORT_LINES As Integer = 20000

    ''' <summary>
    ''' Read by UpdateCartSizeTypeComboBoxes, where an empty or Nothing value means no cart type is
    ''' selected.
    ''' </summary>
    Private strSelectedCartType As String 'last read Cart Type
    Private strSelectedCartSize As String 'last read Cart Size

    'RFID Options
    Public lstCartSizes As New List(Of String)
    ''' <summary>
    ''' Like lstCartSizes, this list is searched by position, so its order must match the items of
    ''' the matching combo box.
    ''' </summary>
    Public lstCartTypes As New List(Of String)

    ''' <summary>
    ''' Builds the empty RouteData table that both imports fill. Rows are added with positional
    ''' values, so the column order here decides which parsed field lands in which column. RouteID
    ''' comes after the ten values passed and gets nothing from an import line.
    ''' </summary>
    Private Function CreateRouteDataTable() As DataTable

        Dim dt As DataTable = New DataTable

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

    End Function 'CreateRouteDataTable

    ''' <summary>
    ''' Builds the empty Streets table. The import fills it by index (name, first letter, open flag,
    ''' uploaded flag), so this column order must stay as it is.
    ''' </summary>
    Private Function CreateStreetsDataTable() As DataTable

        Dim dt As DataTable = New DataTable

        dt.Columns.Add("StreetName", GetType(String))
        dt.Columns.Add("StreetLetter", GetType(String))
        dt.Columns.Add("OpenTickets", GetType(Boolean))
        dt.Columns.Add("UploadedTickets", GetType(Boolean))

        Return dt
    End Function 'CreateStreetsDataTable

    ''' <summary>
    ''' Imports ticket files that carry a CustomerTixID column. Every well-formed line becomes a new
    ''' RouteData row. A blank SystemID becomes ADHOC, and a missing or REQUESTED status becomes
    ''' OPEN.
    ''' </summary>
    Private Sub ImportCustomerTicketData()
        Dim strExistingStatus As String = ""
        Dim lstCompletedStreets, lstStreets As List(Of String)
        Dim dr As DataRow
        Dim str() As String
        ' Kept outside the Try so every way out of it can close the merge files and restore the
        ' buttons.
        Dim OutputFileStream As StreamWriter = Nothing
        Dim inputAllFileStream As StreamReader = Nothing
        Dim bSubmitVisible As Boolean = picBoxSubmit.Visible

        Try

            StatusBar.Text = "Preparing Database..."
            System.Windows.Forms.Application.DoEvents()
            StatusBar.Text = "Reading in File..."
            System.Windows.Forms.Application.DoEvents()

            ' Both lists are taken before OutputFile.txt is created, so only a merge file left
            ' over from an earlier run can appear in them, which is what the name check below
            ' catches.
            Dim TxtFiles As String() = Directory.GetFiles(IMPORT_FOLDER, "*.txt")
            Dim CsvFiles As String() = Directory.GetFiles(IMPORT_FOLDER, "*.csv")
            Dim sOutputFilePath As String = IMPORT_FOLDER & "OutputFile.txt"
            ' Overwrites any existing OutputFile.txt. The header written next is the line the
            ' parse loop reads and discards at i = 0.
            OutputFileStream = New StreamWriter(sOutputFilePath)
            OutputFileStream.WriteLine("SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,CartSize,CartType,TicketStatus,CustomerTixID")

            Dim iTotalLines As Integer = 0

            For Each fileText As String In TxtFiles

                ' Compared by file name only, as GetFiles joins the folder its own way off
                ' Windows. ImportFormat.txt is left in place.
                ' OutputFile.txt is skipped because it is the merge target, already open for
                ' writing.
                If (Path.GetFileName(fileText) = "OutputFile.txt" _
                   Or Path.GetFileName(fileText) = "ImportFormat.txt") Then

                    Continue For

                End If

                Dim inputFileStream As New StreamReader(fileText)
                inputFileStream.ReadLine() 'Advance past the first line which is headers

                While Not inputFileStream.EndOfStream

                    ' Each copied line adds to iTotalLines, which later sets the progress range
                    ' and the reported record count. Blank lines are copied and counted too, and a
                    ' blank line later fails the field-count check.
                    OutputFileStream.WriteLine(inputFileStream.ReadLine())
                    iTotalLines += 1

                End While

                inputFileStream.Close()
                inputFileStream.Dispose()

                ' The source is deleted as soon as it is copied, so from here on the merged file
                ' holds the only copy of its lines.
                System.IO.File.Delete(fileText)

            Next

            ' The .csv files get the same header skip, copy and delete. No name check is needed,
            ' since the merge file ends in .txt.
            For Each fileCSV As String In CsvFiles

                Dim inputFileStream As New StreamReader(fileCSV)
                inputFileStream.ReadLine() 'Advance past the first line which is headers

                While Not inputFileStream.EndOfStream

                    OutputFileStream.WriteLine(inputFileStream.ReadLine())
                    iTotalLines += 1

                End While

                inputFileStream.Close()
                inputFileStream.Dispose()

                System.IO.File.Delete(fileCSV)

            Next

            ' Closed before parsing so the same file can be reopened for reading below. It is set
            ' to Nothing so the cleanup after the label does not close it a second time.
            OutputFileStream.Close()
            OutputFileStream.Dispose()
            OutputFileStream = Nothing

            ' Reached when only header lines were found, e.g. every file held just its header. The
            ' empty merge file is removed and the database is left untouched.
            If iTotalLines < 1 Then

                StatusBar.Text = "No Data to Import!"
                MsgBox("No data found to import!")
                System.IO.File.Delete(IMPORT_FOLDER & "OutputFile.txt")
                Exit Try

            End If

            picBoxSubmit.Visible = False
            picBoxUnsuccessful.Visible = False
            picBoxInquiry.Visible = False
            picBoxComments.Visible = False
            ProgressBar.Visible = True

            StatusBar.Text = "Reading Import Data..."
            System.Windows.Forms.Application.DoEvents()

            ' i runs from 0 (the header) to iTotalLines (the last data line), so the largest value
            ' given to ProgressBar.Value equals this maximum.
            ProgressBar.Maximum = iTotalLines
            Dim dt As DataTable = CreateRouteDataTable()

            inputAllFileStream = New StreamReader(IMPORT_FOLDER & "OutputFile.txt")
            str = New String(8) {}
            Dim i As Integer = 0

            While (inputAllFileStream.Peek >= 0)

                ' The first merged line is the header written above; it is split but never stored.
                If i = 0 Then

                    str = inputAllFileStream.ReadLine.Split(","c)

                Else

                    str = inputAllFileStream.ReadLine.Split(","c)
                    If i Mod MAX_IMPORT_LINES = 0 Then
                        If Not clsDatabase.BulkInsertRouteData(dt) Then

                            Dim newLogger As New ErrorLogger
                            newLogger.save_error("Error inserting data into the database")
                            ' Leaves without rebuilding indexes or streets; batches inserted
                            ' before this one stay in the database.
                            GoTo ExitImplementation

                        End If
                        dt.Rows.Clear()
                    End If

                    ' A line with fewer than five comma-separated fields stops the whole import,
                    ' e.g. "A1,Main St,12" gives three. The fields are rejoined with commas for
                    ' the log.
                    If str.Length < 5 Then

                        Dim strBadLine As String = ""
                        For j As Integer = 0 To str.Length - 1

                            strBadLine = strBadLine & str(j) & ","

                        Next
                        Dim newLogger As New ErrorLogger
                        newLogger.save_error("File Import Error - Import Failed!" & vbCrLf & vbCrLf & _
                                             "Please check the import file and make sure that it contains data in the " & _
                                             "following format: SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID" & _
                                             vbCrLf & vbCrLf & "Current file has " & str.Length & " field(s) of data" & vbCrLf & vbCrLf & _
                                             "Import line: " & strBadLine)
                        StatusBar.Text = "Import Failed!"
                        inputAllFileStream.Close()
                        ' Batches flushed earlier stay in the database, while rows still waiting
                        ' in dt are dropped together with the merged file.
                        System.IO.File.Delete(IMPORT_FOLDER & "OutputFile.txt")

                        Exit Try
                    End If

                    ' Pads or trims to ten fields, indexes 0 to 9. A five-field line therefore
                    ' reads Nothing for RFID, cart size, cart type, status and CustomerTixID, and
                    ' fields past the tenth are dropped.
                    ReDim Preserve str(9)

                    ' A padded Nothing compares equal to an empty string in Visual Basic, so a
                    ' missing status becomes OPEN just like a blank one.
                    If str(8) = "" Then
                        str(8) = DELIVERY_NOT_COMPLETED
                    ElseIf str(8).ToUpper = DELIVERY_REQUESTED Then
                        'OLD "REQUESTED" status is now set to OPEN to display on PDA
                        str(8) = DELIVERY_NOT_COMPLETED
                    End If

                    ' Every line without a SystemID is stored under ADHOC, so such lines share one
                    ' SystemID.
                    If str(0) = "" Then
                        str(0) = "ADHOC"
                    End If

                    strExistingStatus = clsDatabase.QuerySystemIDExistsRouteData(str(0))

                    ' Values go in RouteData column order, not file order. For example, StreetName
                    ' (field 1) goes to Street, UnitNumber (3) to Suffix and RFID (5) to RFID, and
                    ' the status is stored upper case.
                    dt.Rows.Add(str(1), str(2), str(8).ToUpper(), str(0), str(5), str(3), str(4), str(6), str(7), str(9))

                    System.Array.Clear(str, 0, str.Length)

                End If

                ProgressBar.Value = i
                i = i + 1

            End While


            inputAllFileStream.Close()
            inputAllFileStream.Dispose()
            clsDatabase.CloseConnection()
            clsDatabase.OpenConnection()
            Dim lstIndexes As List(Of String)
            ' Every existing RouteData index is dropped before the remaining rows go in. Only the
            ' four created below are built again, so any other index is gone after an import.
            lstIndexes = clsDatabase.QueryAllIndexesRouteData()

            For Each strIndexName In lstIndexes

                clsDatabase.DropIndexRouteData(strIndexName)

            Next

            StatusBar.Text = "Inserting Import Data..."

            ' A failed insert is reported but the method goes on, so the indexes are rebuilt and
            ' the streets refreshed either way. The merged file, by now the only copy of the lines,
            ' is deleted only after they are in.
            If Not clsDatabase.BulkInsertRouteData(dt) Then

                MsgBox("Error inserting data into the database")

            Else

                System.IO.File.Delete(IMPORT_FOLDER & "OutputFile.txt")

            End If

            StatusBar.Text = "Creating Indexes..."
            ProgressBar.Value = 0
            ' The progress bar is reused as four steps, one per index.
            ProgressBar.Maximum = 4
            System.Windows.Forms.Application.DoEvents()

            clsDatabase.CreateIndexRouteData("NCI_Street", "Street")
            ProgressBar.Value = 1
            clsDatabase.CreateIndexRouteData("NCI_House", "House")
            ProgressBar.Value = 2
            clsDatabase.CreateIndexRouteData("NCI_DeliveryStatus", "DeliveryStatus")
            ProgressBar.Value = 3
            clsDatabase.CreateIndexRouteData("NCI_SystemID", "SystemID")
            ProgressBar.Value = 4

            StatusBar.Text = "Populating Streets Table..."
            System.Windows.Forms.Application.DoEvents()

            ' The street list is read before DeleteAllNotCompletedStreets runs, and it is what the
            ' table is rebuilt from.
            lstStreets = clsDatabase.QueryDistinctStreetsFromRouteDataAndStreets()
            clsDatabase.DeleteAllNotCompletedStreets()

            Dim dtStreets As DataTable = CreateStreetsDataTable()

            ' Each street starts as open and not uploaded, filed under its first letter in upper
            ' case, e.g. "oak ave" under "O". An empty name gets an empty letter. The flags are
            ' corrected against RouteData after the insert.
            For Each strNewStreetName As String In lstStreets

                dr = dtStreets.NewRow

                dr(0) = strNewStreetName
                dr(1) = Strings.Left(strNewStreetName, 1).ToUpper
                dr(2) = True 'OPEN tickets, true
                dr(3) = False 'UPLOADED tickets, false

                dtStreets.Rows.Add(dr)

            Next

            clsDatabase.BulkInsertStreets(dtStreets)

            Dim lstDuplicates As List(Of String)

            ' Duplicates are looked up only after the insert, since the rebuilt rows can repeat
            ' names that survived the delete.
            lstDuplicates = clsDatabase.QueryDuplicateStreetNames()

            If lstDuplicates.Count > 0 Then

                clsDatabase.DeleteListOfStreets(lstDuplicates)

            End If

            ' Streets that this query returns for the OPEN status have their OpenTickets flag
            ' cleared.
            lstCompletedStreets = clsDatabase.QueryCompletedStreetsRouteData(DELIVERY_NOT_COMPLETED)

            For Each strCompletedStreet As String In lstCompletedStreets

                clsDatabase.UpdateOpenTicketsStreet(strCompletedStreet, False)

            Next

            Dim lstUploadedStreets As List(Of String) = clsDatabase.QueryDistinctUploadedStreetRouteData(DELIVERY_UPLOADED)

            For Each strUploadedStreet As String In lstUploadedStreets

                clsDatabase.UpdateUploadedTicketsStreet(strUploadedStreet, True)

            Next

            ' The street combo box lists every street, or only undelivered ones, according to the
            ' delivered-addresses option.
            If OptionsIncludeDeliveredAddresses.Checked Then

                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets())

            Else

                UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets())

            End If

            ' Reports the merged line count, not the number of rows the database accepted.
            StatusBar.Text = "Import Complete! " & iTotalLines & " records"


        Catch ex As System.Exception

            Dim newLogger As New ErrorLogger
            newLogger.save_error("Error, unable to Import Data" & vbCrLf & ex.ToString)
            StatusBar.Text = "Import Failed!"

            Exit Try


        End Try

' Reached on success, on Exit Try, on a failed batch insert and after a caught exception.
' picBoxSubmit, hidden before parsing, is shown again only if it was shown before.
ExitImplementation:

        If OutputFileStream IsNot Nothing Then OutputFileStream.Close()
        If inputAllFileStream IsNot Nothing Then inputAllFileStream.Close()
        picBoxSubmit.Visible = bSubmitVisible
        picBoxUnsuccessful.Visible = True
        picBoxInquiry.Visible = True
        picBoxComments.Visible = True

        ProgressBar.Visible = False

    End Sub

    ''' <summary>
    ''' Same merge, parse and rebuild flow as ImportCustomerTicketData, but keyed on SystemID. A
    ''' line whose SystemID is not yet in RouteData is queued as a new row. One stored with a
    ''' different status has that status updated at once, and one with the same status is skipped. A
    ''' blank SystemID is looked up as it stands rather than replaced.
    ''' </summary>
    Private Sub ImportData()

        Dim strExistingStatus As String = ""
        Dim lstCompletedStreets, lstStreets As List(Of String)
        Dim dr As DataRow
        Dim str() As String
        ' Kept outside the Try so every way out of it can close the merge files and restore the
        ' buttons.
        Dim OutputFileStream As StreamWriter = Nothing
        Dim inputAllFileStream As StreamReader = Nothing
        Dim bSubmitVisible As Boolean = picBoxSubmit.Visible

        Try

            StatusBar.Text = "Preparing Database..."
            System.Windows.Forms.Application.DoEvents()
            StatusBar.Text = "Reading in File..."
            System.Windows.Forms.Application.DoEvents()

            Dim TxtFiles As String() = Directory.GetFiles(IMPORT_FOLDER, "*.txt")
            Dim CsvFiles As String() = Directory.GetFiles(IMPORT_FOLDER, "*.csv")
            Dim sOutputFilePath As String = IMPORT_FOLDER & "OutputFile.txt"
            OutputFileStream = New StreamWriter(sOutputFilePath)
            OutputFileStream.WriteLine("SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,CartSize,CartType,TicketStatus,CustomerTixID")

            Dim iTotalLines As Integer = 0

            For Each fileText As String In TxtFiles

                If (Path.GetFileName(fileText) = "OutputFile.txt" _
                   Or Path.GetFileName(fileText) = "ImportFormat.txt") Then

                    Continue For

                End If

                Dim inputFileStream As New StreamReader(fileText)
                inputFileStream.ReadLine() 'Advance past the first line which is headers

                While Not inputFileStream.EndOfStream

                    OutputFileStream.WriteLine(inputFileStream.ReadLine())
                    iTotalLines += 1

                End While

                inputFileStream.Close()
                inputFileStream.Dispose()

                System.IO.File.Delete(fileText)

            Next

            For Each fileCSV As String In CsvFiles

                Dim inputFileStream As New StreamReader(fileCSV)
                inputFileStream.ReadLine() 'Advance past the first line which is headers

                While Not inputFileStream.EndOfStream

                    OutputFileStream.WriteLine(inputFileStream.ReadLine())
                    iTotalLines += 1

                End While

                inputFileStream.Close()
                inputFileStream.Dispose()

                System.IO.File.Delete(fileCSV)

            Next

            OutputFileStream.Close()
            OutputFileStream.Dispose()
            ' Cleared so the cleanup after the label does not close this writer a second time.
            OutputFileStream = Nothing

            If iTotalLines < 1 Then

                StatusBar.Text = "No Data to Import!"
                MsgBox("No data found to import!")
                System.IO.File.Delete(IMPORT_FOLDER & "OutputFile.txt")
                Exit Try

            End If

            picBoxSubmit.Visible = False
            picBoxUnsuccessful.Visible = False
            picBoxInquiry.Visible = False
            picBoxComments.Visible = False
            ProgressBar.Visible = True

            StatusBar.Text = "Reading Import Data..."
            System.Windows.Forms.Application.DoEvents()

            ProgressBar.Maximum = iTotalLines
            ' Rows queue here until a batch flush or the final insert, while status updates go
            ' straight to the database.
            Dim dt As DataTable = CreateRouteDataTable()

            inputAllFileStream = New StreamReader(IMPORT_FOLDER & "OutputFile.txt")
            str = New String(8) {}
            Dim i As Integer = 0

            While (inputAllFileStream.Peek >= 0)

                If i = 0 Then

                    str = inputAllFileStream.ReadLine.Split(","c)

                Else

                    str = inputAllFileStream.ReadLine.Split(","c)
                    ' A failed batch here is shown in a message box rather than logged, and it
                    ' leaves through ExitImplementation without rebuilding indexes.
                    If i Mod MAX_IMPORT_LINES = 0 Then
                        If Not clsDatabase.BulkInsertRouteData(dt) Then

                            MsgBox("Error inserting data into the database")
                            GoTo ExitImplementation

                        End If
                        dt.Rows.Clear()
                    End If

                    If str.Length < 5 Then

                        Dim strBadLine As String = ""
                        For j As Integer = 0 To str.Length - 1

                            strBadLine = strBadLine & str(j) & ","

                        Next
                        Dim newLogger As New ErrorLogger
                        newLogger.save_error("File Import Error - Import Failed!" & vbCrLf & vbCrLf & _
                                             "Please check the import file and make sure that it contains data in the " & _
                                             "following format: SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID" & _
                                             vbCrLf & vbCrLf & "Current file has " & str.Length & " field(s) of data" & vbCrLf & vbCrLf & _
                                             "Import line: " & strBadLine)
                        StatusBar.Text = "Import Failed!"
                        inputAllFileStream.Close()
                        System.IO.File.Delete(IMPORT_FOLDER & "OutputFile.txt")

                        Exit Try
                    End If

                    ' Nine fields, indexes 0 to 8: anything from the tenth field on is dropped,
                    ' and short lines get Nothing for the missing fields.
                    ReDim Preserve str(8)

                    If str(8) = "" Then
                        str(8) = DELIVERY_NOT_COMPLETED
                    ElseIf str(8).ToUpper = DELIVERY_REQUESTED Then
                        'OLD "REQUESTED" status is now set to OPEN to display on PDA
                        str(8) = DELIVERY_NOT_COMPLETED
                    End If

                    ' The lookup runs per line against the database, so a SystemID repeated before
                    ' its first row is flushed is not found yet and is queued again.
                    strExistingStatus = clsDatabase.QuerySystemIDExistsRouteData(str(0))

                    ' Not found means the line is queued for the bulk insert. Found with a
                    ' different status means it is updated in place, e.g. stored OPEN and the line
                    ' says uploaded gives UPLOADED.
                    If strExistingStatus = "" Then

                        dt.Rows.Add(str(1), str(2), str(8).ToUpper(), str(0), str(5), str(3), str(4), str(6), str(7), strCustomerTixID)

                    ElseIf strExistingStatus <> str(8).ToUpper Then

                        clsDatabase.UpdateDeliveryStatusBySystemIDRouteData(str(8).ToUpper, str(0))

                    End If
                    System.Array.Clear(str, 0, str.Length)

                End If

                ProgressBar.Value = i
                i = i + 1

            End While


            inputAllFileStream.Close()
            inputAllFileStream.Dispose()
            clsDatabase.CloseConnection()
            clsDatabase.OpenConnection()
            Dim lstIndexes As List(Of String)
            ' As in the other import, all RouteData indexes are dropped here and only the four
            ' below are recreated.
            lstIndexes = clsDatabase.QueryAllIndexesRouteData()

            For Each strIndexName In lstIndexes

                clsDatabase.DropIndexRouteData(strIndexName)

            Next

            StatusBar.Text = "Inserting Import Data..."

            If Not clsDatabase.BulkInsertRouteData(dt) Then

                MsgBox("Error inserting data into the database")

            Else

                System.IO.File.Delete(IMPORT_FOLDER & "OutputFile.txt")

            End If

            StatusBar.Text = "Creating Indexes..."
            ProgressBar.Value = 0
            ProgressBar.Maximum = 4
            System.Windows.Forms.Application.DoEvents()

            clsDatabase.CreateIndexRouteData("NCI_Street", "Street")
            ProgressBar.Value = 1
            clsDatabase.CreateIndexRouteData("NCI_House", "House")
            ProgressBar.Value = 2
            clsDatabase.CreateIndexRouteData("NCI_DeliveryStatus", "DeliveryStatus")
            ProgressBar.Value = 3
            clsDatabase.CreateIndexRouteData("NCI_SystemID", "SystemID")
            ProgressBar.Value = 4


            StatusBar.Text = "Populating Streets Table..."
            System.Windows.Forms.Application.DoEvents()


            lstStreets = clsDatabase.QueryDistinctStreetsFromRouteDataAndStreets()

            ' Runs after the distinct list is read, so the rebuilt rows come from that list.
            clsDatabase.DeleteAllNotCompletedStreets()

            Dim dtStreets As DataTable = CreateStreetsDataTable()

            For Each strNewStreetName As String In lstStreets

                dr = dtStreets.NewRow

                dr(0) = strNewStreetName
                dr(1) = Strings.Left(strNewStreetName, 1).ToUpper
                dr(2) = True 'OPEN tickets, true
                dr(3) = False 'UPLOADED tickets, false

                dtStreets.Rows.Add(dr)

            Next

            clsDatabase.BulkInsertStreets(dtStreets)

            Dim lstDuplicates As List(Of String)

            lstDuplicates = clsDatabase.QueryDuplicateStreetNames()

            If lstDuplicates.Count > 0 Then

                clsDatabase.DeleteListOfStreets(lstDuplicates)

            End If

            lstCompletedStreets = clsDatabase.QueryCompletedStreetsRouteData(DELIVERY_NOT_COMPLETED)

            For Each strCompletedStreet As String In lstCompletedStreets

                clsDatabase.UpdateOpenTicketsStreet(strCompletedStreet, False)

            Next

            Dim lstUploadedStreets As List(Of String) = clsDatabase.QueryDistinctUploadedStreetRouteData(DELIVERY_UPLOADED)

            For Each strUploadedStreet As String In lstUploadedStreets

                clsDatabase.UpdateUploadedTicketsStreet(strUploadedStreet, True)

            Next

            If OptionsIncludeDeliveredAddresses.Checked Then

                UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets())

            Else

                UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets())

            End If

            ' The count is of merged lines read, including ones that updated existing rows or were
            ' skipped.
            StatusBar.Text = "Import Complete! " & iTotalLines & " records"


        Catch ex As System.Exception

            Dim newLogger As New ErrorLogger
            newLogger.save_error("Error, unable to Import Data" & vbCrLf & ex.ToString)
            StatusBar.Text = "Import Failed!"

            Exit Try


        End Try

ExitImplementation:

        If OutputFileStream IsNot Nothing Then OutputFileStream.Close()
        If inputAllFileStream IsNot Nothing Then inputAllFileStream.Close()
        picBoxSubmit.Visible = bSubmitVisible
        picBoxUnsuccessful.Visible = True
        picBoxInquiry.Visible = True
        picBoxComments.Visible = True

        ProgressBar.Visible = False

    End Sub

    ''' <summary>
    ''' Copies the receiver's position into the shared latitude, longitude and time fields, and onto
    ''' frmRFIDGPSOptions, when it has a fix. Without a fix only the status box changes, so the last
    ''' stored position stays in place. An error is logged only when debugInfo is True; it blanks
    ''' latitude and longitude but leaves the time.
    ''' </summary>
    Public Sub UpdateGPSPosition(ByVal debugInfo As Boolean)
        Try
            If GPSReceiver.Fix = True Then

                strLatitude = Convert.ToString(GPSReceiver.Latitude)
                strLongitude = Convert.ToString(GPSReceiver.Longitude)
                strGPSDateTime = GPSReceiver.GPSTime

                frmRFIDGPSOptions.txtLatitude.Text = strLatitude
                frmRFIDGPSOptions.txtLongitude.Text = strLongitude
                frmRFIDGPSOptions.txtGPSDateTime.Text = strGPSDateTime
            Else
                frmRFIDGPSOptions.txtGPSStatus.Text = "No GPS Fix"
            End If

        Catch ex As System.Exception

            If debugInfo Then
                Dim log As New ErrorLogger

                log.save_error("GPS Error!" & vbCrLf & ex.ToString)
            End If

            strLatitude = ""
            strLongitude = ""

        End Try

    End Sub

    ''' <summary>
    ''' Selects the combo item at the position the saved value holds in its list, e.g. a size at
    ''' index 2 of lstCartSizes selects item 2 of cboCartSize. An empty, Nothing or unlisted value
    ''' clears the selection with -1.
    ''' </summary>
    Private Sub UpdateCartSizeTypeComboBoxes()

        'Update Cart Size
        If strSelectedCartSize = "" Then

            cboCartSize.SelectedIndex = -1

        ElseIf lstCartSizes.Contains(strSelectedCartSize) Then

            cboCartSize.SelectedIndex = lstCartSizes.IndexOf(strSelectedCartSize)

        Else

            cboCartSize.SelectedIndex = -1

        End If

        'Update Cart Type
        If strSelectedCartType = "" Then

            cboType.SelectedIndex = -1

        ElseIf lstCartTypes.Contains(strSelectedCartType) Then

            cboType.SelectedIndex = lstCartTypes.IndexOf(strSelectedCartType)

        Else

            cboType.SelectedIndex = -1

        End If

    End Sub

    ''' <summary>
    ''' Binds dgRouteData to a fresh RouteData table and sets the column widths from saved settings.
    ''' The style's MappingName must equal the bound table's name for the grid to use it. Each width
    ''' line looks up its column by name, so a name missing from the style throws; that width and
    ''' every later one are skipped, and the message is logged.
    ''' </summary>
    Private Sub FormatDataGridWidths()

        Dim tableStyle As DataGridTableStyle = New DataGridTableStyle

        Try

            dgRouteData.DataSource = clsDatabase.CreateRouteDataDataTable

            Dim settings As SettingsInformation = New SettingsInformation
            ' The new instance is replaced by the object QuerySettings returns.
            settings = clsDatabase.QuerySettings()

            tableStyle.MappingName = "RouteData"
            ' Cleared first so repeated calls leave a single style mapped to RouteData.
            dgRouteData.TableStyles.Clear()
            dgRouteData.TableStyles.Add(tableStyle)

            dgRouteData.TableStyles("RouteData").GridColumnStyles("House").Width = settings.HouseColWidth
            dgRouteData.TableStyles("RouteData").GridColumnStyles("Unit").Width = settings.UnitColWidth
            dgRouteData.TableStyles("RouteData").GridColumnStyles("ServiceType").Width = settings.ServiceTypeColWidth
            dgRouteData.TableStyles("RouteData").GridColumnStyles("TicketStatus").Width = settings.DeliveryStatusColWidth
            dgRouteData.TableStyles("RouteData").GridColumnStyles("CartSize").Width = settings.CartSizeColWidth
            dgRouteData.TableStyles("RouteData").GridColumnStyles("CartType").Width = settings.CartTypeColWidth
            dgRouteData.TableStyles("RouteData").GridColumnStyles("SystemID").Width = settings.SystemIDColWidth
            dgRouteData.TableStyles("RouteData").GridColumnStyles("RFID").Width = settings.RFIDColWidth
            dgRouteData.TableStyles("RouteData").GridColumnStyles("RouteID").Width = settings.RouteIDColWidth

            ' Redraws the grid so the new widths show at once.
            dgRouteData.Refresh()

        Catch ex As System.Exception

            Dim newLogger As New ErrorLogger
            newLogger.save_error("FromatDataGridWidths Exception: " & ex.Message)


        Finally

            ' The style stays with the grid; only one left out of it is disposed.
            If Not dgRouteData.TableStyles.Contains(tableStyle) Then tableStyle.Dispose()
            tableStyle = Nothing

        End Try



    End Sub

End Class 'frmMain
