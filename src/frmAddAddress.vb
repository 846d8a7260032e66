' Lets the user add an ad hoc service ticket for a street address to the route data reached
' through frmMain.clsDatabase. On load, the street list comes from the database, the house and
' unit are copied from frmMain, and the cart sizes and types are split from comma-separated
' strings taken from frmMain. Text and selection handlers keep four Boolean flags that decide
' whether the add button is enabled. The add handler checks the house number, counts existing rows
' for the address to build ADHOC system IDs, and writes one row, or a REM and DEL pair for an
' EXCHANGE. Closing the form runs the blank route data cleanup and hides the input panel.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class frmAddAddress

    ''' <summary>
    ''' Both strings are read from frmMain when this form object is constructed, not on each load.
    ''' </summary>
    Public strCartSizes As String = frmMain.strCartSizes
    Public strCartTypes As String = frmMain.strCartTypes

    ''' <summary>
    ''' Refilled on every load: lstCartSizes holds the sizes with the unit word stripped, and
    ''' lstCartTypes holds the types exactly as shown.
    ''' </summary>
    Dim lstCartSizes As New List(Of String)
    Dim lstCartTypes As New List(Of String)

    ''' <summary>
    ''' Each flag records whether one required input is non-empty. The handlers recompute them and
    ''' enable the add button only when the flags they check are all True.
    ''' </summary>
    Dim bServiceTypeSelected As Boolean = False
    Dim bHouseNumberEntered As Boolean = False
    Dim bCartSizeSelected As Boolean = False
    Dim bCartTypeSelected As Boolean = False

    ''' <summary>
    ''' The service type and stripped cart size written by the add handler; cart type is instead
    ''' read straight from its combo box at insert time.
    ''' </summary>
    Dim strSelectedServiceType As String = ""
    Dim strSelectedCartSize As String = ""

    Private Sub frmAddAddress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            UpdateStreetComboBox(frmMain.clsDatabase.QueryDistinctStreetsStreets())

            ' The street is chosen by position, not by name, so both street lists must hold the
            ' streets in the same order for the same street to be selected.
            cboStreet.SelectedIndex = frmMain.cboStreet.SelectedIndex
            txtHouseNumber.Text = frmMain.strSelectedHouse
            txtUnit.Text = frmMain.strSelectedUnit

            'Load the cart sizes and types into the combo boxes...
            Dim arrCartSizes() As String
            ' TrimEnd drops trailing commas before the split, so "64 Gallon,96 Gallon," gives two
            ' entries and not a third empty one; an empty source string still gives one empty
            ' entry.
            Dim arrCartTypes() As String

            'Split the cart sizes and types into arrays
            arrCartSizes = strCartSizes.TrimEnd(",").Split(",")
            arrCartTypes = strCartTypes.TrimEnd(",").Split(",")

            'Empty the cart type and sizes generic lists/combo boxes
            lstCartSizes.Clear()
            lstCartTypes.Clear()
            cboCartSize.Items.Clear()
            cboCartType.Items.Clear()


            Dim strCartSize As String
            Dim strCartType As String

            'Loop through the cart sizes and add them to the list/combo box
            For Each strCartSize In arrCartSizes
                cboCartSize.Items.Add(strCartSize)
                lstCartSizes.Add(strCartSize.Replace(" Gallon", "").Replace(" Yard", ""))
            Next

            'Loop through the cart types and add them to the list/combo box
            For Each strCartType In arrCartTypes
                cboCartType.Items.Add(strCartType)
                lstCartTypes.Add(strCartType)
            Next

            cboStreet.Focus()

        Catch ex As Exception
            ' Load errors are logged and swallowed, so the form still opens with whatever was
            ' filled before the failure.
            Dim e_log As New ErrorLogger
            e_log.save_error("frmAddAddress_Load Error: " & ex.Message)
        End Try
    End Sub

    Private Sub frmAddAddress_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs on every close, whether from btnClose or otherwise, so the blank-data cleanup
        ' happens even when nothing was added.
        frmMain.clsDatabase.DeleteBlankRouteData()
        txtHouseNumber.Text = ""
        txtUnit.Text = ""
        InputPanel.Enabled = False
    End Sub

    Private Sub txtStreet_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InputPanel.Enabled = True
    End Sub

    Private Sub txtStreet_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InputPanel.Enabled = False
    End Sub

    ''' <summary>
    ''' Each text box shows the input panel while it has focus and hides it when focus leaves.
    ''' </summary>
    Private Sub txtHouseNumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHouseNumber.GotFocus
        InputPanel.Enabled = True
    End Sub

    Private Sub txtHouseNumber_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHouseNumber.LostFocus
        InputPanel.Enabled = False
    End Sub

    Private Sub txtUnit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnit.GotFocus
        InputPanel.Enabled = True
    End Sub

    Private Sub txtUnit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnit.LostFocus
        InputPanel.Enabled = False
    End Sub

    ''' <summary>
    ''' Rechecks the size and type combos as well, since a service type change alone must not enable
    ''' the button while either is empty. An empty service text keeps the last stored type, but its
    ''' flag then blocks the button.
    ''' </summary>
    Private Sub cboServiceType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboServiceType.TextChanged
        If cboServiceType.Text <> "" Then
            bServiceTypeSelected = True
            strSelectedServiceType = cboServiceType.Text
        Else
            bServiceTypeSelected = False
        End If

        If cboCartSize.Text <> "" Then
            bCartSizeSelected = True
        Else
            bCartSizeSelected = False
        End If

        If cboCartType.Text <> "" Then
            bCartTypeSelected = True
        Else
            bCartTypeSelected = False
        End If

        If bHouseNumberEntered And bServiceTypeSelected And bCartSizeSelected And bCartTypeSelected Then
            btnAddService.Enabled = True
        Else
            btnAddService.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only the house and service-type flags are consulted here, so the button can enable before a
    ''' cart is chosen; the add handler then stops with a message for a missing size or type.
    ''' </summary>
    Private Sub txtHouseNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHouseNumber.TextChanged
        If txtHouseNumber.Text <> "" Then
            bHouseNumberEntered = True
        Else
            bHouseNumberEntered = False
        End If

        If bHouseNumberEntered And bServiceTypeSelected Then
            btnAddService.Enabled = True
        Else
            btnAddService.Enabled = False
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAddNewStreet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewStreet.Click
        ' Disabled while the dialog and insert run so the street dialog cannot be started twice.
        btnAddNewStreet.Enabled = False
        frmAddNewStreet.ShowDialog()

        Dim strAddStreet As String = frmAddNewStreet.strNewStreet

        If strAddStreet <> "" Then

            ' A False result from the duplicate query is treated as the street already existing;
            ' only True leads to the insert.
            If frmMain.clsDatabase.QueryDuplicateStreetNameStreets(strAddStreet) = False Then
                MsgBox("Street already exists, unable to add it to the database!")
            Else
                frmMain.clsDatabase.InsertStreets(strAddStreet)
                frmMain.AddressChangeFlag = True
                UpdateStreetComboBox(frmMain.clsDatabase.QueryDistinctStreetsStreets())
                ' Set after rebinding so the new street becomes the selected entry in the
                ' refreshed list.
                cboStreet.Text = strAddStreet
            End If

        End If
        btnAddNewStreet.Enabled = True
    End Sub

    Private Sub btnAddService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddService.Click
        ' The button is disabled at once so a second tap cannot insert the same ticket twice. It
        ' stays disabled until one of the input handlers re-evaluates the fields, or an error
        ' below lets the user try again.
        btnAddService.Enabled = False
        Try

            If cboCartSize.Text = "" Then
                MsgBox("Please select a cart size.")
                Exit Sub
            End If

            If cboCartType.Text = "" Then
                MsgBox("Please select a cart type")
                Exit Sub
            End If

            Dim intFloorRouteCount As Integer

            ' With no house number or no street, nothing is written and no message is shown.
            If txtHouseNumber.Text <> "" And cboStreet.Text <> "" Then

                ' Only trailing spaces are removed, so "12 " passes as "12" but " 12" keeps its
                ' leading space.
                Dim strHouse As String = txtHouseNumber.Text.TrimEnd(" ")

                If Not IsNumeric(strHouse) Then
                    MsgBox("Error, the house number entered: '" & strHouse & "' is not numeric." & vbCrLf & vbCrLf & _
                           "Unable to process this house number, please try again with a numeric value.")
                    txtHouseNumber.Focus()
                    Exit Sub
                Else

                    ' The count of existing rows for this street and house picks the ADHOC suffix
                    ' numbers below.
                    intFloorRouteCount = frmMain.clsDatabase.QueryAddressFloorRouteData(cboStreet.Text, strHouse)

                    If strSelectedServiceType = "EXCHANGE" Then

                        If intFloorRouteCount > 0 Then
                            'Address exists, add a new REM/DEL pair after the existing tickets.
                            frmMain.clsDatabase.InsertRecordRouteData(cboStreet.Text, strHouse, "OPEN", "ADHOC-" & intFloorRouteCount, "", txtUnit.Text, "REM", "", "", "")
                            ' Because & binds looser than +, the sum is computed first: with 2
                            ' existing rows the REM gets "ADHOC-2" and the DEL gets "ADHOC-3".
                            frmMain.clsDatabase.InsertRecordRouteData(cboStreet.Text, strHouse, "OPEN", "ADHOC-" & intFloorRouteCount + 1, "", txtUnit.Text, "DEL", strSelectedCartSize, cboCartType.Text, "")
                        Else
                            ' A new address gives the REM a plain "ADHOC" and the DEL "ADHOC-1";
                            ' only the DEL carries cart size and type.
                            frmMain.clsDatabase.InsertRecordRouteData(cboStreet.Text, strHouse, "OPEN", "ADHOC", "", txtUnit.Text, "REM", "", "", "")
                            frmMain.clsDatabase.InsertRecordRouteData(cboStreet.Text, strHouse, "OPEN", "ADHOC-1", "", txtUnit.Text, "DEL", strSelectedCartSize, cboCartType.Text, "")
                        End If

                        ' Updates the street's open tickets and sets AddressChangeFlag so frmMain
                        ' can tell the route data changed.
                        frmMain.clsDatabase.UpdateOpenTicketsStreet(cboStreet.Text, True)
                        frmMain.AddressChangeFlag = True

                    Else
                        ' Runs before the existence check and the prompt, so it happens even if
                        ' the user later answers No.
                        frmMain.clsDatabase.DeleteBlankByStreetAndServiceType(cboStreet.Text, "ADHOC")

                        If intFloorRouteCount > 0 Then
                            ' The prompt shows the raw house text, while the rows use the trimmed
                            ' strHouse.
                            Dim MsgResult As MsgBoxResult = MsgBox("Address already exists. Do you want to add service to " & txtHouseNumber.Text & " " & cboStreet.Text & "?", _
                                                                   MsgBoxStyle.YesNo, _
                                                                   "Confirm Address Add")
                            If MsgResult = MsgBoxResult.Yes Then
                                ' A service added at an existing address uses "ADHOC-" plus the
                                ' existing count, so 3 rows give "ADHOC-3". Answering No writes
                                ' nothing, but the inputs are still cleared below.
                                frmMain.clsDatabase.InsertRecordRouteData(cboStreet.Text, strHouse, "OPEN", "ADHOC-" & intFloorRouteCount, "", txtUnit.Text, strSelectedServiceType, strSelectedCartSize, cboCartType.Text, "")
                                frmMain.clsDatabase.UpdateOpenTicketsStreet(cboStreet.Text, True)
                                frmMain.AddressChangeFlag = True
                            End If

                        Else
                            frmMain.clsDatabase.InsertRecordRouteData(cboStreet.Text, strHouse, "OPEN", "ADHOC", "", txtUnit.Text, strSelectedServiceType, strSelectedCartSize, cboCartType.Text, "")
                            frmMain.clsDatabase.UpdateOpenTicketsStreet(cboStreet.Text, True)
                            frmMain.AddressChangeFlag = True
                        End If

                    End If

                    'Clear the inputs.
                    txtHouseNumber.Text = ""
                    ' Clearing the house number just above fires its TextChanged handler, which
                    ' clears bHouseNumberEntered and keeps the add button disabled until a number
                    ' is typed again.
                    txtUnit.Text = ""

                End If

            End If

        Catch ex As Exception
            Dim e_log As New ErrorLogger
            e_log.save_error("frmAddAddress_btnAddAddress_Click Error: " & ex.Message)
            ' Only an exception re-enables the button here, letting the user retry the same
            ' inputs.
            btnAddService.Enabled = True
        End Try
    End Sub

    Private Sub UpdateStreetComboBox(ByVal streets As DataTable)
        ' Binding replaces the whole item list, so a refresh after an insert shows the new street
        ' without clearing items by hand.
        Me.cboStreet.DataSource = streets
    End Sub

    ''' <summary>
    ''' Builds an empty table with nine string columns and a Long RouteID, in the same field order
    ''' that InsertRecordRouteData takes its arguments.
    ''' </summary>
    Private Function CreateRouteDataTable() As DataTable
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
        dt.Columns.Add("RouteID", GetType(Long))
        Return dt
    End Function

    Private Sub cboCartSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCartSize.SelectedIndexChanged
        ' The DEL row stores the size without the unit word. For example, "96 Gallon" is stored as
        ' "96" and "2 Yard" as "2".
        strSelectedCartSize = cboCartSize.Text.Replace(" Gallon", "").Replace(" Yard", "")

        If cboCartSize.Text <> "" Then
            bCartSizeSelected = True
        Else
            bCartSizeSelected = False
        End If

        If bHouseNumberEntered And bServiceTypeSelected And bCartSizeSelected And bCartTypeSelected Then
            btnAddService.Enabled = True
        Else
            btnAddService.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the size handler, but stores nothing, because the type is read
    ''' from cboCartType.Text when the rows are inserted.
    ''' </summary>
    Private Sub cboCartType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCartType.SelectedIndexChanged
        If cboCartType.Text <> "" Then
            bCartTypeSelected = True
        Else
            bCartTypeSelected = False
        End If

        If bHouseNumberEntered And bServiceTypeSelected And bCartSizeSelected And bCartTypeSelected Then
            btnAddService.Enabled = True
        Else
            btnAddService.Enabled = False
        End If
    End Sub

End Class
