' Rebinds the route-data grid to the addresses of the selected street, choosing one of six
' clsDatabase queries by the even/odd/all display option and the low-to-high flag, then puts the
' user back on a sensible row. With afterscan True, an empty result first flips the even/odd
' filter and queries again. If the street still has no rows, it is reported through
' clsDatabase.UpdateOpenTicketsStreet and the street list is rebuilt. The menu handlers open modal
' dialogs and then act on shared public fields: they push a changed power level to the reader,
' reload configuration, or set the mode flag that the synchronize dialog runs under.
Imports Microsoft.WindowsCE.Forms
Imports AT570UHF_NET
Imports Intermec.DataCollection.RFID
Imports System.Data.SqlServerCE
Imports ATLib.net
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports System.Threading.Thread
Imports System.Data.SqlClient
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Lanlarel Code"

    ''' <summary>
    ''' Set to False for the ticket sync and True for the cart inventory upload just before
    ''' frmSynchronize is shown, so it holds the mode for that dialog's run.
    ''' </summary>
    Public bInventoryExport As Boolean

    ''' <summary>
    ''' Read before and after the options dialog to detect a change; it is saved with the other
    ''' settings whether or not it changed.
    ''' </summary>
    Public iRFIDPowerLevel As Integer


    ''' <summary>
    ''' These list strings, except the COM port, are passed unchanged to clsDatabase.UpdateSettings
    ''' after the options dialog closes.
    ''' </summary>
    Public strCartSizes As String
    Public strCartTypes As String
    Public strInventoryStatus As String
    Public strInventoryLocations As String
    Public strUnsuccessfulReasons As String
    Public strMotorollaCOMPort As String

    ''' <summary>
    ''' With afterscan False it only rebinds and restores the row; with True it also handles a
    ''' street that has run out of rows.
    ''' </summary>
    Public Sub RefreshDataGrid(ByVal afterscan As Boolean)
        'This resets the sort order in the datagrid
        Dim GridCell As DataGridCell
        Dim bookmark As Integer
        Dim maximum As Integer
        Dim selectedindex As Integer = cboStreet.SelectedIndex
        Try
            ' Taken before rebinding so the user's row position can be restored on the new data.
            bookmark = dgRouteData.CurrentRowIndex
            GridCell.ColumnNumber = 1


            ' bLowToHigh picks the ascending or descending query family, and the checked display
            ' option picks all, even or odd; if no option is checked, the grid keeps its old data
            ' source.
            If bLowToHigh = True Then
                If OptionsDisplayAll.Checked = True Then
                    dgRouteData.DataSource = clsDatabase.QueryByStreetRouteData(cboStreet.Text, strDeliveryFilter)
                ElseIf OptionsDisplayEven.Checked = True Then
                    dgRouteData.DataSource = clsDatabase.QueryByStreetEvenRouteData(cboStreet.Text, strDeliveryFilter)
                ElseIf OptionsDisplayOdd.Checked = True Then
                    dgRouteData.DataSource = clsDatabase.QueryByStreetOddRouteData(cboStreet.Text, strDeliveryFilter)
                End If
            Else
                If OptionsDisplayAll.Checked = True Then
                    dgRouteData.DataSource = clsDatabase.QueryByStreetHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                ElseIf OptionsDisplayEven.Checked = True Then
                    dgRouteData.DataSource = clsDatabase.QueryByStreetEvenHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                ElseIf OptionsDisplayOdd.Checked = True Then
                    dgRouteData.DataSource = clsDatabase.QueryByStreetOddHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                End If
            End If

            ' -1 means there was no current row, so it is treated as row 0.
            If bookmark <= -1 Then
                bookmark = 0
            End If

            If afterscan = True Then
                ' The binding count is the number of rows the new query returned.
                maximum = dgRouteData.BindingContext(dgRouteData.DataSource).Count


                If maximum = 0 Then
                    ' An empty even list switches to odd, and an empty odd list switches to even,
                    ' so the other side of the street is tried before the street is given up.
                    If OptionsDisplayEven.Checked = True Then
                        OptionsDisplayEven.Checked = False
                        OptionsDisplayOdd.Checked = True
                        bookmark = dgRouteData.CurrentRowIndex
                        GridCell.ColumnNumber = 1

                        If bLowToHigh = True Then
                            If OptionsDisplayAll.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetRouteData(cboStreet.Text, strDeliveryFilter)
                            ElseIf OptionsDisplayEven.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetEvenRouteData(cboStreet.Text, strDeliveryFilter)
                            ElseIf OptionsDisplayOdd.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetOddRouteData(cboStreet.Text, strDeliveryFilter)
                            End If
                        Else
                            If OptionsDisplayAll.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                            ElseIf OptionsDisplayEven.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetEvenHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                            ElseIf OptionsDisplayOdd.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetOddHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                            End If
                        End If
                        maximum = dgRouteData.BindingContext(dgRouteData.DataSource).Count


                        ' Both sides are empty, so the street is reported with False and its combo
                        ' index is remembered for reselecting after the list is rebuilt.
                        If maximum = 0 Then
                            selectedindex = cboStreet.SelectedIndex
                            clsDatabase.UpdateOpenTicketsStreet(cboStreet.Text, False)
                        End If

                    ElseIf OptionsDisplayOdd.Checked = True Then
                        OptionsDisplayOdd.Checked = False
                        OptionsDisplayEven.Checked = True
                        bookmark = dgRouteData.CurrentRowIndex
                        GridCell.ColumnNumber = 1

                        If bLowToHigh = True Then
                            If OptionsDisplayAll.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetRouteData(cboStreet.Text, strDeliveryFilter)
                            ElseIf OptionsDisplayEven.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetEvenRouteData(cboStreet.Text, strDeliveryFilter)
                            ElseIf OptionsDisplayOdd.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetOddRouteData(cboStreet.Text, strDeliveryFilter)
                            End If

                        Else
                            If OptionsDisplayAll.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                            ElseIf OptionsDisplayEven.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetEvenHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                            ElseIf OptionsDisplayOdd.Checked = True Then
                                dgRouteData.DataSource = clsDatabase.QueryByStreetOddHighToLowRouteData(cboStreet.Text, strDeliveryFilter)
                            End If
                        End If

                        maximum = dgRouteData.BindingContext(dgRouteData.DataSource).Count


                        If maximum = 0 Then
                            selectedindex = cboStreet.SelectedIndex
                            clsDatabase.UpdateOpenTicketsStreet(cboStreet.Text, False)
                        End If

                    ElseIf OptionsDisplayAll.Checked = True Then
                        ' With all addresses shown there is no other parity to try, so an empty
                        ' result reports the street at once.
                        selectedindex = cboStreet.SelectedIndex
                        clsDatabase.UpdateOpenTicketsStreet(cboStreet.Text, False)
                    End If

                    ' The street list is rebuilt even when the flipped filter found rows. A route
                    ' of "ALL" or blank means streets from every route, and the
                    ' delivered-addresses option decides whether delivered streets are listed.
                    If (cboRoute.Text = "ALL") Or (cboRoute.Text = "") Then
                        If OptionsIncludeDeliveredAddresses.Checked = True Then
                            UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets)
                        Else
                            UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets)
                        End If
                    Else
                        If OptionsIncludeDeliveredAddresses.Checked = True Then
                            UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteStreets(cboRoute.Text))
                        Else
                            UpdateStreetComboBox(clsDatabase.QueryDistinctStreetByRouteOpenTicketsStreets(cboRoute.Text))
                        End If
                    End If
                    ' Keeps the old index if it still exists, otherwise moves to the last street;
                    ' with 5 streets and old index 5, index 4 is selected. An empty list gives -1.
                    If cboStreet.BindingContext(cboStreet.DataSource).Count <= selectedindex Then
                        cboStreet.SelectedIndex = cboStreet.BindingContext(cboStreet.DataSource).Count - 1
                    Else
                        cboStreet.SelectedIndex = selectedindex
                    End If

                ElseIf maximum = 1 Then
                    GridCell.RowNumber = 0
                Else
                    ' Clamps to the last row; with bookmark 7 and 5 rows, row 4 becomes current.
                    If (maximum - 1) >= bookmark Then
                        GridCell.RowNumber = bookmark
                    ElseIf (maximum - 1) < bookmark Then
                        GridCell.RowNumber = maximum - 1
                    End If
                End If
                ' A grid left with no rows has no cell to make current.
                If dgRouteData.BindingContext(dgRouteData.DataSource).Count > 0 Then dgRouteData.CurrentCell = GridCell
            Else
                maximum = dgRouteData.BindingContext(dgRouteData.DataSource).Count
                If maximum = 0 Then
                    Exit Sub
                End If
                ' Unlike the after-scan path, an out-of-range row goes back to the top; with
                ' bookmark 7 and 5 rows, row 0 becomes current.
                If bookmark > (maximum - 1) Then
                    GridCell.RowNumber = 0
                Else
                    GridCell.RowNumber = bookmark
                End If

                dgRouteData.CurrentCell = GridCell

            End If

        Catch ex As Exception
            Dim objLog As New ErrorLogger
            ' Errors are logged, not shown, so a failed refresh leaves whatever binding was
            ' already set.
            objLog.save_error("RefreshDataGrid Exception: Current Row: " & dgRouteData.CurrentRowIndex & " " & ex.Message)
        End Try
    End Sub
#End Region

    Private Sub menuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRefresh.Click
        ' A manual refresh uses the after-scan handling, so an emptied street is moved past as
        ' well.
        RefreshDataGrid(True)
    End Sub

    Private Sub mnuRFIDGPSOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRFIDGPSOptions.Click
        Dim iOldPowerLevel As Integer
        iOldPowerLevel = iRFIDPowerLevel
        ' Cleared only while the modal dialog is open and set back after it closes.
        bMainFormOnTop = False
        frmRFIDGPSOptions.ShowDialog()
        bMainFormOnTop = True
        ' The reader is touched only when the level changed. Intermec readers take it as the
        ' FIELDSTRENGTH attribute string, other non-Motorola readers take it negated through the
        ' AT570 power call, and Motorola readers get no call here.
        If Not iOldPowerLevel = iRFIDPowerLevel Then
            If bIntermecDevice = True Then
                RFIDReader.Attributes.SetAttribute("FIELDSTRENGTH", CStr(iRFIDPowerLevel))

            Else
                If Not bMotorolaDevice = True Then
                    ATIDReader.AT570UHF_SET_PowerControl(CUInt(-iRFIDPowerLevel))
                End If
            End If

        End If
        ' Runs after every close of the dialog, saving the power level, the GPS flag and the list
        ' strings together.
        clsDatabase.UpdateSettings(iRFIDPowerLevel, bGPSEnabled, strCartSizes, strCartTypes, strUnsuccessfulReasons, strInventoryStatus, strInventoryLocations)
    End Sub

    Private Sub mnuProgramSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProgramSettings.Click
        frmSettings.ShowDialog()
        ' Configuration is reloaded before the refresh so the grid is rebuilt under the new
        ' settings, and the non-scan refresh leaves an empty grid untouched.
        ReadConfigurationSettings()
        RefreshDataGrid(False)
    End Sub

    Private Sub mnuSyncTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSyncTickets.Click
        bInventoryExport = False
        frmSynchronize.ShowDialog()
        If OptionsIncludeDeliveredAddresses.Checked = True Then
            ' Once syncing ends, the street list is rebuilt from all streets or undelivered
            ' streets only, without the route filter that RefreshDataGrid applies.
            UpdateStreetComboBox(clsDatabase.QueryDistinctStreetsStreets)
        Else
            UpdateStreetComboBox(clsDatabase.QueryDistinctUndeliveredStreetsStreets)
        End If

    End Sub

    Private Sub mnuUpCartsInv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpCartsInv.Click
        bInventoryExport = True
        ' Same dialog as the ticket sync; only the flag differs.
        frmSynchronize.ShowDialog()
    End Sub

    Private Delegate Sub DelSubProcessRFIDInventory(ByVal rfidtag As String)
    Private Delegate Sub DelSubBeginRFIDInventory()
    Private Delegate Sub DelSubStopRFIDInventory()

    ''' <summary>
    ''' Mirrors the Win32 SYSTEMTIME layout field for field, so field order and the Short widths
    ''' must stay as they are for the structure to match that layout.
    ''' </summary>
    Public Structure SYSTEMTIME
        Public wYear As Short
        Public wMonth As Short
        Public wDayOfWeek As Short
        Public wDay As Short
        Public wHour As Short
        Public wMinute As Short
        Public wSecond As Short
        Public wMilliseconds As Short
    End Structure

End Class
