Option Explicit On

Imports Newtonsoft

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub ReadConfigurationSettings()
        '------------------------------------------------------------------
        ' Reads device settings from the DB and sets local variables
        ' and form fields to correspond with the values in the DB

        Dim Settings As SettingsInformation

        ' The only exit is the CartSizes check. When it fails, defaults for this device type are
        ' inserted and the settings are queried again.
        Do Until True = False

            ' get the settings from the DB
            Settings = clsDatabase.QuerySettings()
            ' An empty CartSizes is taken to mean no settings row exists. Every default set below
            ' has a non-empty cart size list, so the re-query can pass this check.
            If Settings.CartSizes <> "" Then Exit Do ' database returned valid values, exit the loop
            ' if here, DB settings were not found, therefore Add default settings
            If bIntermecDevice Then
                ' Intermec and Motorola defaults use power 100, other devices use 0. All lists end
                ' in a comma, which the parsing below trims.
                clsDatabase.InsertRecordSettings(100, False, "96 Gallon,64 Gallon,35 Gallon,32 Gallon,", _
                    "Recycle,Trash,Yard,Organics,Bear,", _
                    "Customer Change,Owner Refused,Vacant Lot,Unoccupied,Commercial,Cannot Find Address,No RFID Tag,Cart Not Out,", 45, 25, 55, 55, 75, 85, 160, 60, 60, False, False, False, "COM7", "Inventory,Delivered,", "NA,")
            ElseIf Not bMotorolaDevice Then
                clsDatabase.InsertRecordSettings(0, False, "96 Gallon,64 Gallon,35 Gallon,32 Gallon,", _
                    "Recycle,Trash,Yard,Organics,Bear,", _
                    "Customer Change,Owner Refused,Vacant Lot,Unoccupied,Commercial,Cannot Find Address,No RFID Tag,Cart Not Out,", 45, 25, 55, 55, 75, 85, 160, 60, 60, False, False, False, "COM7", "Inventory,Delivered,", "NA,")
            Else
                ' else, this is a Motorola device
                clsDatabase.InsertRecordSettings(100, False, "96 Gallon,64 Gallon,35 Gallon,32 Gallon,", _
                    "Recycle,Trash,Yard,Organics,Bear,", _
                    "Customer Change,Owner Refused,Vacant Lot,Unoccupied,Commercial,Cannot Find Address,No RFID Tag,Cart Not Out,", 45, 25, 55, 55, 75, 85, 160, 60, 60, False, False, False, "COM7", "Inventory,Delivered,", "NA,")
            End If
        Loop

        ' if here, configuration settings were found in the database

        ' set the RFID reader power level
        iRFIDPowerLevel = Settings.RFIDPower

        ' set the GPS Enabled state
        bGPSEnabled = Settings.GPSEnable


        ' set and format the cart size combo box and the datagrid tables with the values from the DB
        strCartSizes = Settings.CartSizes
        ' Cart types come from the ServiceTypes setting.
        strCartTypes = Settings.ServiceTypes
        strUnsuccessfulReasons = Settings.UnsuccessfulReasons
        strInventoryStatus = Settings.InventoryStatus
        strInventoryLocations = Settings.InventoryLocations

        ' Update the power level of the antenna
        If bIntermecDevice Then
            If Not (RFIDReader Is Nothing) Then
                If RFIDReader.IsConnected Then
                    ' Power is applied only when a reader object exists and is connected.
                    ' Otherwise the level stays in iRFIDPowerLevel without reaching the reader
                    ' here.
                    RFIDReader.Attributes.SetAttribute("FIELDSTRENGTH", iRFIDPowerLevel)
                End If
            End If
        Else
            If Not bMotorolaDevice Then
                If ATIDReader.AT570UHF_IsOpen Then
                    ' The ATID reader takes the stored level negated, so a stored 25 is sent as
                    ' -25.
                    ATIDReader.AT570UHF_SET_PowerControl(-iRFIDPowerLevel)
                End If
            End If
        End If
        'Update GPS status
        If bGPSEnabled Then
            ' ATID GPS must be enabled before Open. Intermec and Motorola devices open the
            ' receiver directly.
            If (bIntermecDevice = False And bMotorolaDevice = False) Then
                GPSReceiver.EnableATIDGPS()
            End If
            ' Checked so an already open receiver is not opened again when settings are reread.
            If (GPSReceiver.IsOpen = False) Then
                GPSReceiver.Open()
            End If
            GPSStatus.Text = "GPS On"
            frmRFIDGPSOptions.chkGPSEnable.Checked = True
        End If
        ' set the service menu button enabled property
        If (Settings.AddServiceDisable) Then
            DatabaseAddAddress.Enabled = False
        Else
            DatabaseAddAddress.Enabled = True
        End If
        'set the service center menu button enabled propery
        If (Settings.ServiceCenterEnable) Then
            ServiceCentersMenu.Enabled = True
        Else
            ServiceCentersMenu.Enabled = False
        End If
        'set the enabled property on the cboType and cboCartSize
        If (Settings.CartSizeTypeDisable = True) Then
            ' One setting locks both combos together.
            cboType.Enabled = False
            cboCartSize.Enabled = False
        Else
            cboType.Enabled = True
            cboCartSize.Enabled = True
        End If
        ' set the Motorola COM port from database
        strMotorollaCOMPort = Settings.MotorollaCOMPort

        ' fill the cart size and cart type combo boxes and lists
        Dim strSizes() As String, strTypes() As String
        Dim strSize As String, strType As String
        ' Trimming the trailing comma keeps Split from adding an empty last entry, so "96
        ' Gallon,64 Gallon," gives two items. An empty ServiceTypes still yields one blank type.
        strSizes = strCartSizes.TrimEnd(","c).Split(","c)
        strTypes = strCartTypes.TrimEnd(","c).Split(","c)
        ' Lists and combos are cleared first so rereading the settings replaces entries instead of
        ' duplicating them.
        lstCartSizes.Clear()
        lstCartTypes.Clear()
        cboCartSize.Items.Clear()
        cboType.Items.Clear()
        For Each strSize In strSizes
            cboCartSize.Items.Add(strSize)
            ' The list keeps only the number, so "96 Gallon" becomes "96" and "3 Yard" becomes
            ' "3". Each sits at the same index as its full text in the combo box.
            lstCartSizes.Add(strSize.Replace(" Gallon", "").Replace(" Yard", ""))
        Next
        For Each strType In strTypes
            cboType.Items.Add(strType)
            lstCartTypes.Add(strType)
        Next

        ' size the datagrid columns
        FormatDataGridWidths()

    End Sub

    ''' <summary>
    ''' Shifts each listed control up 20 pixels from where it is now. A second call moves them
    ''' another 20, so this must run once per layout.
    ''' </summary>
    Private Sub MoveControlsUp()
        ' move the Buttons up to allow for a grayed out option on a Mobile device
        Dim ptControlLocation As New Point()
        Dim iMoveAmount As Integer = 20
        ' move all of the text labels up as well
        ptControlLocation = lblCamera.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        lblCamera.Location = ptControlLocation

        ptControlLocation = lblCartSize.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        lblCartSize.Location = ptControlLocation

        ptControlLocation = lblCartType.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        lblCartType.Location = ptControlLocation

        ptControlLocation = lblStreet.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        lblStreet.Location = ptControlLocation

        ptControlLocation = lblStreetFilter.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        lblStreetFilter.Location = ptControlLocation

        ' move the combo boxes and the checkbox up
        ptControlLocation = cboCartSize.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        cboCartSize.Location = ptControlLocation

        ptControlLocation = cboRoute.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        cboRoute.Location = ptControlLocation

        ptControlLocation = cboStreet.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        cboStreet.Location = ptControlLocation

        ptControlLocation = cboType.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        cboType.Location = ptControlLocation

        ' move the datagrid here
        ptControlLocation = dgRouteData.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        dgRouteData.Location = ptControlLocation

        ' move the pictureboxes and the upper status bar here
        ptControlLocation = PictureBox.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        PictureBox.Location = ptControlLocation

        ptControlLocation = picBoxInquiry.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        picBoxInquiry.Location = ptControlLocation

        ptControlLocation = picBoxSubmit.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        picBoxSubmit.Location = ptControlLocation

        ptControlLocation = picBoxUnsuccessful.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        picBoxUnsuccessful.Location = ptControlLocation

        ptControlLocation = ProgressBar.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        ProgressBar.Location = ptControlLocation

        ptControlLocation = picBoxComments.Location
        ptControlLocation.Y = ptControlLocation.Y - iMoveAmount
        picBoxComments.Location = ptControlLocation

    End Sub

    Private Function CheckDeviceType()
        '------------------------------------------------------------
        ' returns True on a Windows Mobile device

        If (IsWindowsMobileClassic Or IsWindowsMobileProfessional) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub UpdateStreetComboBox(ByVal streets As DataTable)
        ' Update the street combo box with the street information
        cboStreet.DataSource = streets
    End Sub

    ''' <summary>
    ''' One field of a comma-separated export line. A value holding a comma, a quote or a line
    ''' break is put in quotes, with its quotes doubled, so it stays one field.
    ''' </summary>
    Friend Function CsvField(ByVal value As Object) As String
        Dim str As String = value.ToString
        If str.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & str.Replace("""", """""") & """"
        End If
        Return str
    End Function

    ''' <summary>
    ''' Every output file is opened with AppendText and named with the current time to the second
    ''' plus the device name. Two exports of one kind in the same second append to one file.
    ''' </summary>
    Private Sub ExportData(ByVal ExportFormat As Integer)
        'Exports the data from the handheld into various formats
        'Formats:  0 = tab delim text file, 1 = CSV
        '          2 = MRO 6 formatted .txt file
        '          3 = KML format
        '          4 = MRO 4 formatted .txt file
        '          5 = inventory data in csv format
        '          6 = CSV with customer ticket ID
        Dim AllTransactions As New DataTable
        Dim Records As Integer
        Dim iLastRecord As Integer
        Dim str As String = ""
        Dim objWriter As System.IO.StreamWriter = Nothing
        ' Submit is hidden during the export and shown again after it only if it was shown before.
        Dim bSubmitVisible As Boolean = picBoxSubmit.Visible

        ' make sure and set the status bar to exporting data status
        StatusBar.Text = "Exporting..."

        Try
            ' Get the number of rows here
            If Not ExportFormat = 5 Then
                AllTransactions = clsDatabase.QueryAllTransactions()
                ' Records is the last row index: 3 rows give 2, no rows give -1.
                Records = AllTransactions.Rows.Count - 1
                ' Kept so each loop can leave the newline off the final row. The files end without
                ' a trailing line break.
                iLastRecord = Records
                If (Records < 0) Then
                    ' if there are no records to be exported, inform the user
                    MsgBox("No data to export!")
                    StatusBar.Text = "No data to Export!"
                    Exit Sub
                End If
            End If

            ' disable all of the buttons till the export is complete
            picBoxSubmit.Visible = False
            picBoxUnsuccessful.Visible = False
            picBoxInquiry.Visible = False

            ' show the hidden progress bar
            ProgressBar.Visible = True

            ' force the app to process events before updating the progress bar
            Application.DoEvents()


            Select Case ExportFormat
                Case 1
                    ' Export this data to a CSV file
                    objWriter = System.IO.File.AppendText(EXPORT_FILE & System.DateTime.Now.ToString("MMddyyHHmmss") & "_" & strComputerName & ".csv")

                    ' Include the header row
                    objWriter.WriteLine("SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,ContainerSize,ContainerType,TicketStatus,DateTime,UserName,Latitude,Longitude,BrokenComponent,Comments")

                    ' Initialize the progress bar
                    ProgressBar.Maximum = Records + 1

                    ' Maximum equals the row count while Value runs from 0 to count-1. The status
                    ' text after the loop reuses Maximum as the exported count.
                    Dim iCounter As Integer = 0

                    For Each dr As DataRow In AllTransactions.Rows()
                        Dim dtDateTime As DateTime
                        ' A column 12 value that CDate cannot convert throws. The export then ends
                        ' in the Catch, with the rows so far already in the file.
                        dtDateTime = CDate(dr.Item(12))
                        ' File column order differs from DataTable order, and this chain must stay
                        ' in step with the header above. Item 11 goes first, then 0, 1, 14, 10, 4,
                        ' 2, 3, 9, 12, 13, 5, 6, 7, 8.
                        str = dr.Item(11).ToString & ","
                        str = str & CsvField(dr.Item(0)) & ","
                        str = str & dr.Item(1).ToString & ","
                        str = str & dr.Item(14).ToString & ","
                        str = str & dr.Item(10).ToString & ","
                        ' The RFID is written as ="value" so spreadsheet programs keep it as text.
                        ' Otherwise a long digit string could be converted to a number and lose
                        ' leading zeros or precision.
                        str = str & "=""" & dr.Item(4).ToString & ""","
                        str = str & dr.Item(2).ToString & ","
                        str = str & dr.Item(3).ToString & ","
                        str = str & dr.Item(9).ToString & ","
                        str = str & dtDateTime.ToString("MM/dd/yyyy HH:mm:ss") & ","
                        str = str & dr.Item(13).ToString & ","
                        str = str & dr.Item(5).ToString & ","
                        str = str & dr.Item(6).ToString & ","
                        str = str & dr.Item(7).ToString & ","
                        str = str & CsvField(dr.Item(8))

                        ' only write the line with a carriage return (if not the last line)
                        If iCounter <> iLastRecord Then
                            objWriter.WriteLine(str)
                        Else
                            objWriter.Write(str)
                        End If

                        ' decrement the remaining record count
                        Records = Records - 1

                        ' update the progress bar
                        ProgressBar.Value = iCounter

                        ' increment the counter
                        iCounter += 1

                    Next

                    objWriter.Close()
                    objWriter.Dispose()
                    StatusBar.Text = "Export CSV Complete! -> " & ProgressBar.Maximum & " records"
                Case 6

                    ' Export this data to a CSV file
                    objWriter = System.IO.File.AppendText(EXPORT_FILE_CID & System.DateTime.Now.ToString("MMddyyHHmmss") & "_" & strComputerName & ".csv")

                    ' Include the header row
                    objWriter.WriteLine("SystemID,CustomerTicketID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,ContainerSize,ContainerType,TicketStatus,DateTime,UserName,Latitude,Longitude,BrokenComponent,Comments")

                    ' Initialize the progress bar
                    ProgressBar.Maximum = Records + 1

                    Dim iCounter As Integer = 0

                    For Each dr As DataRow In AllTransactions.Rows()
                        Dim dtDateTime As DateTime
                        dtDateTime = CDate(dr.Item(12))
                        str = dr.Item(11).ToString & ","
                        ' Column 16, the customer ticket ID, is the only addition to the plain CSV
                        ' layout and sits second.
                        str = str & dr.Item(16).ToString & ","
                        str = str & CsvField(dr.Item(0)) & ","
                        str = str & dr.Item(1).ToString & ","
                        str = str & dr.Item(14).ToString & ","
                        str = str & dr.Item(10).ToString & ","
                        str = str & "=""" & dr.Item(4).ToString & ""","
                        str = str & dr.Item(2).ToString & ","
                        str = str & dr.Item(3).ToString & ","
                        str = str & dr.Item(9).ToString & ","
                        str = str & dtDateTime.ToString("MM/dd/yyyy HH:mm:ss") & ","
                        str = str & dr.Item(13).ToString & ","
                        str = str & dr.Item(5).ToString & ","
                        str = str & dr.Item(6).ToString & ","
                        str = str & dr.Item(7).ToString & ","
                        str = str & CsvField(dr.Item(8))

                        ' only write the line with a carriage return (if not the last line)
                        If iCounter <> iLastRecord Then
                            objWriter.WriteLine(str)
                        Else
                            objWriter.Write(str)
                        End If

                        ' decrement the remaining record count
                        Records = Records - 1

                        ' update the progress bar
                        ProgressBar.Value = iCounter

                        ' increment the counter
                        iCounter += 1

                    Next

                    objWriter.Close()
                    objWriter.Dispose()
                    StatusBar.Text = "Export Customer Ticket CSV Complete! -> " & ProgressBar.Maximum & " records"

                Case 0
                    ' Export this data to a text file
                    objWriter = System.IO.File.AppendText(EXPORT_FILE & System.DateTime.Now.ToString("MMddyyHHmmss") & "_" & strComputerName & ".txt")

                    ' Include the header row
                    objWriter.WriteLine("SystemID,StreetName,HouseNumber,UnitNumber,ServiceType,RFID,ContainerSize,ContainerType,TicketStatus,DateTime,UserName,Latitude,Longitude,BrokenComponent,Comments")

                    ' Initialize the progress bar
                    ProgressBar.Maximum = Records + 1

                    Dim iCounter As Integer = 0

                    For Each dr As DataRow In AllTransactions.Rows()
                        Dim dtDateTime As DateTime
                        dtDateTime = CDate(dr.Item(12))
                        str = dr.Item(11).ToString & ","
                        str = str & CsvField(dr.Item(0)) & ","
                        str = str & dr.Item(1).ToString & ","
                        str = str & dr.Item(14).ToString & ","
                        str = str & dr.Item(10).ToString & ","
                        ' Same columns and separators as the CSV branch, but the RFID is not
                        ' wrapped and the file gets a .txt extension.
                        str = str & dr.Item(4).ToString & ","
                        str = str & dr.Item(2).ToString & ","
                        str = str & dr.Item(3).ToString & ","
                        str = str & dr.Item(9).ToString & ","
                        str = str & dtDateTime.ToString("MM/dd/yyyy HH:mm:ss") & ","
                        str = str & dr.Item(13).ToString & ","
                        str = str & dr.Item(5).ToString & ","
                        str = str & dr.Item(6).ToString & ","
                        str = str & dr.Item(7).ToString & ","
                        str = str & CsvField(dr.Item(8))
                        If iCounter <> iLastRecord Then
                            objWriter.WriteLine(str)
                        Else
                            objWriter.Write(str)
                        End If

                        Records = Records - 1

                        ProgressBar.Value = iCounter
                        iCounter += 1
                    Next

                    objWriter.Close()
                    objWriter.Dispose()
                    StatusBar.Text = "Export TXT Complete! -> " & ProgressBar.Maximum & " records"
                Case 2 ' Export data in the MRO 6 formatted .txt file

                    ' Export this data to a text file
                    ' MRO 6 and MRO 4 exports share this file prefix and extension.
                    objWriter = System.IO.File.AppendText(EXPORT_FILE_MRO & System.DateTime.Now.ToString("MMddyyHHmmss") & "_" & strComputerName & ".txt")

                    ' Initialize the progress bar
                    ProgressBar.Maximum = Records + 1

                    Dim iCounter As Integer = 0
                    Dim strCartNumber As String = ""
                    Dim strCartSuffix As String = ""

                    ' Process each row of the datatable
                    For Each dr As DataRow In AllTransactions.Rows()

                        ' Retrieve the Cart Number and Suffix from the datatable
                        strCartNumber = dr.Item(2).ToString
                        strCartSuffix = dr.Item(3).ToString

                        Dim dtDateTime As DateTime
                        dtDateTime = CDate(dr.Item(12))

                        ' Generate the next line from the data retrieved
                        str = dr.Item(11).ToString & vbTab          ' Route Number
                        str = str & dr.Item(4).ToString & vbTab    ' Cart type
                        ' Number and suffix are joined with no separator, so 1234 and "A" give
                        ' "1234A".
                        str = str & strCartNumber & strCartSuffix & vbTab   ' cart number and cart suffix
                        str = str & dr.Item(13).ToString & vbTab ' Event Code (muni code)
                        str = str & dtDateTime.ToString("yyyyMMdd") & vbTab ' Event date
                        ' In this format the time runs straight into the latitude with no tab
                        ' between them. That is the only difference from the MRO 4 branch. "No
                        ' Fix" is replaced with an empty string, so rows without GPS still carry
                        ' both coordinate fields, just empty.
                        str = str & dtDateTime.ToString("HHmmss") ' Event time

                        ' Latitude and Longitude
                        str = str & dr.Item(5).ToString.Replace("No Fix", "") & vbTab & dr.Item(6).ToString.Replace("No Fix", "")

                        ' only write the line with a carriage return (if not the last line)
                        If iCounter <> iLastRecord Then
                            objWriter.WriteLine(str)
                        Else
                            objWriter.Write(str)
                        End If

                        ' decrement the remaining record count
                        Records = Records - 1

                        ' update the progress bar
                        ProgressBar.Value = iCounter

                        ' increment the counter
                        iCounter += 1

                    Next

                    objWriter.Close()
                    objWriter.Dispose()
                    StatusBar.Text = "Export MRO 6.X Complete! -> " & ProgressBar.Maximum & " recs"

                Case 4 ' Export data in the MRO 4 formatted .txt file

                    ' Export this data to a text file
                    objWriter = System.IO.File.AppendText(EXPORT_FILE_MRO & System.DateTime.Now.ToString("MMddyyHHmmss") & "_" & strComputerName & ".txt")

                    ' Initialize the progress bar
                    ProgressBar.Maximum = Records + 1

                    Dim iCounter As Integer = 0
                    Dim strCartNumber As String = ""
                    Dim strCartSuffix As String = ""

                    ' Process each row of the datatable
                    For Each dr As DataRow In AllTransactions.Rows()

                        ' Retrieve the Cart Number and Suffix from the datatable
                        strCartNumber = dr.Item(2).ToString
                        strCartSuffix = dr.Item(3).ToString

                        Dim dtDateTime As DateTime
                        dtDateTime = CDate(dr.Item(12))

                        ' Generate the next line from the data retrieved
                        str = dr.Item(11).ToString & vbTab          ' Route Number
                        str = str & dr.Item(4).ToString & vbTab    ' Cart type
                        str = str & strCartNumber & strCartSuffix & vbTab   ' cart number and cart suffix
                        str = str & dr.Item(13).ToString & vbTab ' Event Code (muni code)
                        str = str & dtDateTime.ToString("yyyyMMdd") & vbTab ' Event date
                        str = str & dtDateTime.ToString("HHmmss") & vbTab ' Event time

                        ' Latitude and Longitude
                        str = str & dr.Item(5).ToString.Replace("No Fix", "") & vbTab & dr.Item(6).ToString.Replace("No Fix", "")

                        ' only write the line with a carriage return (if not the last line)
                        If iCounter <> iLastRecord Then
                            objWriter.WriteLine(str)
                        Else
                            objWriter.Write(str)
                        End If

                        ' decrement the remaining record count
                        Records = Records - 1

                        ' update the progress bar
                        ProgressBar.Value = iCounter

                        ' increment the counter
                        iCounter += 1

                    Next

                    objWriter.Close()
                    objWriter.Dispose()
                    StatusBar.Text = "Export MRO 4 Complete! -> " & ProgressBar.Maximum & " recs"


                Case 3
                    ' Export this data to a KML files
                    objWriter = System.IO.File.AppendText(EXPORT_FILE & System.DateTime.Now.ToString("MMddyyHHmmss") & "_" & strComputerName & ".kml")

                    ' write the header of the .kml file
                    objWriter.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
                    objWriter.WriteLine("<kml xmlns=""http://www.opengis.net/kml/2.2"">")
                    objWriter.WriteLine(vbTab & "<Document>")
                    objWriter.WriteLine(vbTab & vbTab & "<name>" & System.DateTime.Now.ToString("MM/dd/yyyy") & " Export" & "</name>")
                    ' Initialize the progress bar
                    ProgressBar.Maximum = Records + 1

                    Dim iCounter As Integer = 0
                    Dim iSkipped As Integer = 0
                    For Each dr As DataRow In AllTransactions.Rows()
                        Dim dtDateTime As DateTime
                        dtDateTime = CDate(dr.Item(12))
                        ' only put the data to file if there is latitude data
                        If dr.Item(5).ToString <> "" And dr.Item(5).ToString <> "No Fix" Then
                            ' An empty latitude or the "No Fix" marker skips a row. Skipped rows
                            ' still advance the counter and progress bar.
                            objWriter.WriteLine(vbTab & vbTab & "<Placemark>")
                            ' The placemark name is house number, unit and street, so 12, B and
                            ' Main give "12B Main".
                            objWriter.WriteLine(vbTab & vbTab & vbTab & "<name>" & System.Security.SecurityElement.Escape(dr.Item(1).ToString & dr.Item(14).ToString & " " & dr.Item(0).ToString) & "</name>")
                            ' The stored time is written as is with a Z suffix. No time-zone
                            ' conversion is done here.
                            objWriter.WriteLine(vbTab & vbTab & vbTab & "<TimeStamp>" & _
                                vbCrLf & vbTab & vbTab & vbTab & vbTab & "<when>" & dtDateTime.ToString("yyyy-MM-dd") & "T" & _
                                    dtDateTime.ToString("HH:mm:ss") & "Z" & "</when>" & vbCrLf & vbTab & vbTab & vbTab & "</TimeStamp>")
                            objWriter.WriteLine(vbTab & vbTab & vbTab & "<styleUrl>#pushpin</styleUrl>")
                            ' KML puts longitude first, so column 6 is written before column 5,
                            ' with altitude fixed at 0.
                            objWriter.WriteLine(vbTab & vbTab & vbTab & "<Point>" & _
                                vbCrLf & vbTab & vbTab & vbTab & vbTab & "<coordinates>" & dr.Item(6).ToString & "," & dr.Item(5).ToString & _
                                    ",0</coordinates>" & vbCrLf & vbTab & vbTab & vbTab & "</Point>")
                            objWriter.WriteLine(vbTab & vbTab & "</Placemark>")
                        Else
                            ' keep track of the transactions which were skipped (no latitude data)
                            iSkipped = iSkipped + 1
                        End If

                        Records = Records - 1

                        ProgressBar.Value = iCounter
                        iCounter += 1
                    Next

                    objWriter.WriteLine(vbCrLf & "</Document>" & vbCrLf & "</kml>")
                    objWriter.Close()
                    objWriter.Dispose()
                    If iSkipped > 0 Then
                        ' if we needed to skip any records, let the user know about it here
                        If iSkipped = 1 Then
                            MsgBox("There was " & iSkipped & " address without GPS information." & vbCrLf & _
                                   "This address was not exported to Google Earth")
                        Else
                            MsgBox("There were " & iSkipped & " addresses without GPS information." & vbCrLf & _
                                   "These addresses were not exported to Google Earth")
                        End If
                    End If
                    ' Reports rows written: total rows minus those skipped for no latitude.
                    StatusBar.Text = "Export KML Complete! -> " & ProgressBar.Maximum - iSkipped & " records"
                Case 5
                    ' Export the inventory data to a CSV file
                    ' make sure to delete all entries in the inventory table if the user requests
                    Dim allTransInventory As New DataTable
                    Dim strLocationParts As String()
                    allTransInventory = clsDatabase.QueryAllTagsInventory()
                    ' Same last-index rule as above. An empty inventory gives -1 and a progress
                    ' maximum of 0.
                    Records = allTransInventory.Rows.Count - 1
                    Dim iLastInvRecord As Integer = Records
                    objWriter = System.IO.File.AppendText(EXPORT_FILE_INVENTORY & System.DateTime.Now.ToString("MMddyyHHmmss") & "_" & strComputerName & ".csv")
                    ' Include the header row
                    objWriter.WriteLine("rfid, serial, size, cart_type,born_date, status, house, street, unit, date_delivered")

                    ' Initialize the progress bar
                    ProgressBar.Maximum = Records + 1

                    Dim iInvRecCnt As Integer = 0

                    Dim house As String = "", street As String = "", unit As String = ""

                    ' born_date is the export day, the same for every row, not a stored value.
                    Dim strBornDate As String = DateTime.Now().ToString("MM/dd/yyyy")
                    Dim strSerial As String
                    Dim eventDate As String
                    For Each dr As DataRow In allTransInventory.Rows()

                        ' Drops the first 14 characters of the tag to form the serial, so a
                        ' 24-character tag yields a 10-character serial. A tag shorter than 14
                        ' characters throws and ends the export in the Catch below.
                        strSerial = dr.Item(0).ToString.Remove(0, 14)
                        ' Column 5 goes out unchanged as date_delivered.
                        eventDate = dr.Item(5)

                        ' "NA" is the location meaning no address, matching the default location
                        ' list. It must be caught before the split below, which needs three parts.
                        If dr.Item(4) = "NA" Then 'this handles inventory handheld unit bug
                            house = ""
                            street = ""
                            unit = ""
                        Else
                            ' The location text is split on hyphens into house, street and unit,
                            ' so "12-Main St-B" gives 12, Main St and B. Fewer than three parts
                            ' throws on the missing index. Parts past the third are dropped, so a
                            ' hyphen inside a street name shifts the fields.
                            strLocationParts = dr.Item(4).ToString.Split("-")
                            house = strLocationParts(0)
                            street = strLocationParts(1)
                            unit = strLocationParts(2)
                            If house = Nothing Then
                                house = ""
                            End If
                            If street = Nothing Then
                                street = ""
                            End If
                            If unit = Nothing Then
                                unit = ""
                            End If
                        End If

                        'generate the next line from the data retrieved
                        str = dr.Item(0).ToString & ","
                        str = str & strSerial & ","
                        str = str & dr.Item(2).ToString & ","
                        str = str & dr.Item(3).ToString & ","
                        str = str & strBornDate & ","
                        str = str & dr.Item(1).ToString & ","
                        str = str & house & ","
                        str = str & street & ","
                        str = str & unit & ","
                        str = str & eventDate

                        'only write the line with a carriage return (if not the last line)
                        If iInvRecCnt <> iLastInvRecord Then
                            objWriter.WriteLine(str)
                        Else
                            objWriter.Write(str)
                        End If

                        ' decrement the remaining record count
                        Records = Records - 1

                        ' update the progress bar
                        ProgressBar.Value = iInvRecCnt

                        ' increment the counter
                        iInvRecCnt += 1

                    Next

                    objWriter.Close()
                    objWriter.Dispose()

                    ' Counts rows actually looped, which equals the inventory row count.
                    StatusBar.Text = "Export Inv Complete! -> " & iInvRecCnt & " recs"
            End Select

            ' enable the buttons after the export is complete
            picBoxSubmit.Visible = bSubmitVisible
            picBoxUnsuccessful.Visible = True
            picBoxInquiry.Visible = True


            ' hide the progress bar
            ProgressBar.Visible = False

            ' after an inventory export, offer to remove the inventory data
            If ExportFormat = 3 Or ExportFormat = 5 Then

                ' The outer test also admits format 3, but only the inventory export offers to
                ' delete.
                If (ExportFormat = 5) Then
                    Dim DeleteInvConfirm As MsgBoxResult
                    DeleteInvConfirm = MsgBox("Export Complete!" & vbCrLf & "Would you like to remove the inventory data from the handheld database?", MsgBoxStyle.YesNo)
                    If DeleteInvConfirm = MsgBoxResult.Yes Then
                        clsDatabase.DeleteInventory()
                        ' The scan form list is cleared so it matches the emptied table.
                        frmScanInventory.lstRFIDTags.Items.Clear()
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception during export lands here. The open file is closed with the rows written
            ' so far, the error is logged, the status bar shows the failure, and the buttons and
            ' progress bar are put back as after an export.
            If objWriter IsNot Nothing Then objWriter.Close()
            Dim obj As New ErrorLogger
            obj.save_error("Error, unable to Export Data" + vbCrLf + ex.ToString)
            StatusBar.Text = "Export Failed!"
            picBoxSubmit.Visible = bSubmitVisible
            picBoxUnsuccessful.Visible = True
            picBoxInquiry.Visible = True
            ProgressBar.Visible = False
        End Try


    End Sub
End Class
