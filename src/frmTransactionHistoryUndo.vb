' Lists past delivery transactions from the main form's database object in a grid and lets the
' user undo the selected one. PopulateDataGrid runs on load, on every filter text change and after
' each confirmed undo, so the grid, its column widths and the undo button's enabled state are
' rebuilt from a fresh query each time. The undo handler reads the selected row by fixed column
' positions and asks for confirmation. It then reopens the route entry, deletes the transaction,
' updates the street's open tickets and raises frmMain.AddressChangeFlag.
Imports System.Data.SqlServerCe
Imports Intermec.DataCollection
Public Class frmTransactionHistoryUndo

    Private Sub frmTransactionHistoryUndo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        PopulateDataGrid()

    End Sub

    Private Sub btnRemoveTransactions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTransactions.Click

        ' Disabled while the undo runs so a second tap cannot start another undo of the same row;
        ' after a confirmed undo PopulateDataGrid enables it only if rows are left, otherwise it
        ' is enabled again at the end.
        btnRemoveTransactions.Enabled = False

        Dim result As MsgBoxResult
        Dim intRowIndex As Integer
        Dim strHouse As String
        Dim strUnit As String
        Dim strStreet As String
        Dim strDateTime As String
        Dim strCartSize As String
        Dim strCartType As String
        Dim strServiceType As String
        Dim strDeliveryStatus As String
        Dim lngRouteID As Long

        ' Fields are read by column position, so these indexes must follow the column order of the
        ' table QueryHistoryTransactions returns. The button is disabled whenever that query
        ' returns no rows, so a current row exists when this runs.
        intRowIndex = dgTransactions.CurrentRowIndex
        strDeliveryStatus = dgTransactions.Item(intRowIndex, 0)
        strHouse = dgTransactions.Item(intRowIndex, 1)
        strStreet = dgTransactions.Item(intRowIndex, 2)
        strUnit = dgTransactions.Item(intRowIndex, 3)
        strServiceType = dgTransactions.Item(intRowIndex, 5)
        strDateTime = dgTransactions.Item(intRowIndex, 6)
        strCartType = dgTransactions.Item(intRowIndex, 8)
        strCartSize = dgTransactions.Item(intRowIndex, 9)
        ' RouteID comes back as a grid cell value and is converted to Long for the database calls;
        ' a cell that is not numeric makes Convert.ToInt64 throw.
        lngRouteID = Convert.ToInt64(dgTransactions.Item(intRowIndex, 12))

        result = MsgBox("Are you sure you want to undo " & strDeliveryStatus & strHouse & " " & strStreet & "?", MsgBoxStyle.YesNo)
        If result = MsgBoxResult.Yes Then

            ' The three calls run in this order, each with values from the selected row: the route
            ' entry is set back to "OPEN" by street, status, service type and route, then the
            ' transaction matching its date-time, service type and route is deleted, then the
            ' street's open tickets are updated.
            frmMain.clsDatabase.UpdateDeliveryStatusAndRFIDRouteData("OPEN", strStreet, strDeliveryStatus, strServiceType, lngRouteID, "")
            frmMain.clsDatabase.DeleteByRFIDAndSystemIDTransactions(strDateTime, strServiceType, lngRouteID)
            frmMain.clsDatabase.UpdateOpenTicketsStreet(strStreet, True)

            ' Requerying here also decides the button state: it is enabled if rows remain and
            ' disabled if the list is now empty.
            PopulateDataGrid()

            ' Set only on a confirmed undo; choosing No leaves the flag as it was.
            frmMain.AddressChangeFlag = True

        Else

            ' On No nothing was changed, so the button is simply made usable again.
            btnRemoveTransactions.Enabled = True

        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from QueryHistoryTransactions, using the combo box text as the filter, and
    ''' enables the undo button only when at least one row came back.
    ''' </summary>
    Private Sub PopulateDataGrid()

        Dim dtbHistoryTransactionData As DataTable

        dtbHistoryTransactionData = New DataTable

        dtbHistoryTransactionData = frmMain.clsDatabase.QueryHistoryTransactions(cboFilter.Text)

        If dtbHistoryTransactionData.Rows.Count = 0 Then

            btnRemoveTransactions.Enabled = False

        Else

            btnRemoveTransactions.Enabled = True

        End If

        dgTransactions.DataSource = dtbHistoryTransactionData

        Dim intHouseColumnSizeHistory As Integer
        Dim intUnitColumnSizeHistory As Integer
        Dim intStreetColumnSizeHistory As Integer
        Dim intDateTimeColumnSizeHistory As Integer
        Dim intCartSizeColumnSizeHistory As Integer
        Dim intCartTypeColumnSizeHistory As Integer
        Dim intServiceTypeColumnSizeHistory As Integer
        Dim intDeliveryStatusColumnSizeHistory As Integer
        Dim intRFIDColumnSizeHistory As Integer
        Dim intSystemIDColumnSizeHistory As Integer
        Dim intLatitudeColumnSizeHistory As Integer
        Dim intLongitudeColumnSizeHistory As Integer
        Dim intRouteIDColumnSizeHistory As Integer

        Dim TableStyleHistory As DataGridTableStyle

        'Set column size.
        intHouseColumnSizeHistory = 45
        intUnitColumnSizeHistory = 25
        intStreetColumnSizeHistory = 75
        intDateTimeColumnSizeHistory = 90
        intCartSizeColumnSizeHistory = 55
        intCartTypeColumnSizeHistory = 55
        intServiceTypeColumnSizeHistory = 75
        intDeliveryStatusColumnSizeHistory = 85
        intRFIDColumnSizeHistory = 160
        intSystemIDColumnSizeHistory = 60
        intLatitudeColumnSizeHistory = 75
        intLongitudeColumnSizeHistory = 75
        intRouteIDColumnSizeHistory = 60


        ' The style's MappingName must equal the bound table's name, "History", for its column
        ' styles to be generated from that table; the width lookups by column name below depend on
        ' that match.
        TableStyleHistory = New DataGridTableStyle
        TableStyleHistory.MappingName = "History"
        ' Clearing first matters because this method runs many times, and the grid's style
        ' collection cannot hold two styles with the same mapping name.
        dgTransactions.TableStyles.Clear()
        dgTransactions.TableStyles.Add(TableStyleHistory)

        dgTransactions.TableStyles("History").GridColumnStyles("House").Width = intHouseColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("Unit").Width = intUnitColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("Street").Width = intStreetColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("DateTime").Width = intDateTimeColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("CartSize").Width = intCartSizeColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("CartType").Width = intCartTypeColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("ServiceType").Width = intServiceTypeColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("DeliveryStatus").Width = intDeliveryStatusColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("RFID").Width = intRFIDColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("SystemID").Width = intSystemIDColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("Latitude").Width = intLatitudeColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("Longitude").Width = intLongitudeColumnSizeHistory
        dgTransactions.TableStyles("History").GridColumnStyles("RouteID").Width = intRouteIDColumnSizeHistory

        dgTransactions.Refresh()

        dtbHistoryTransactionData.Dispose()
        TableStyleHistory.Dispose()
        dtbHistoryTransactionData = Nothing
        TableStyleHistory = Nothing

    End Sub

    ''' <summary>
    ''' Highlights the whole row that holds the current cell, so the row the user sees selected is
    ''' the one the undo handler reads through CurrentRowIndex.
    ''' </summary>
    Private Sub dgTransactions_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTransactions.CurrentCellChanged

        dgTransactions.Select(dgTransactions.CurrentRowIndex)

    End Sub

    ''' <summary>
    ''' Each change of the filter text runs a new query, so typing several characters requeries once
    ''' per change.
    ''' </summary>
    Private Sub cboFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFilter.TextChanged

        PopulateDataGrid()

    End Sub
End Class
