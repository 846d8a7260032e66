''' <summary>
''' Configuration screen for the five lists kept on frmMain. Each list is text in which every entry
''' is followed by a comma, e.g. "Small,Large,". Grid row N always shows entry N of that text, and
''' the remove and move handlers depend on that match.
''' </summary>
Public Class frmConfigureSizesTypes
    ''' <summary>
    ''' Read after the add dialog closes. btnAdd_Click clears it first, so if it is still empty
    ''' afterwards nothing is added.
    ''' </summary>
    Public strSizeTypeInput As String = ""
    Public strInvLocationInput As String = ""
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'close this form
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch for the list named in cboSelect. All five lists are split
    ''' every time, but only the selected one becomes a column and rows.
    ''' </summary>
    Private Sub PopulateDataGrid()
        'create a datatable
        Dim dtConfigure As New DataTable("Data")

        'create the data columns
        Dim dcType As New DataColumn("Types")
        Dim dcSize As New DataColumn("Sizes")
        Dim dcUnsuccessfulReason As New DataColumn("Unsuccessful Reasons")
        Dim dcInventoryStatus As New DataColumn("Inventory Statuses")
        Dim dcInventoryLocations As New DataColumn("Inventory Locations")

        'get a list of the cart sizes
        ' Trailing commas are trimmed before splitting so the final comma does not produce a blank
        ' row: "Small,Large," gives {"Small","Large"}. An empty list still splits into one empty
        ' string, so the grid shows a single blank row. An entry that contains a comma would show
        ' up as two rows.
        Dim strSizes() As String = (frmMain.strCartSizes.TrimEnd(",")).Split(",")
        'get a list of the cart types
        Dim strTypes() As String = (frmMain.strCartTypes.TrimEnd(",")).Split(",")

        'get a list of the unsuccessful reasons
        Dim strUnsuccessful() As String = (frmMain.strUnsuccessfulReasons.TrimEnd(",")).Split(",")

        'get a list of the inventory statuses
        Dim strStatuses() As String = (frmMain.strInventoryStatus.TrimEnd(",")).Split(",")

        'get a list of the inventory locations
        Dim strLocations() As String = (frmMain.strInventoryLocations.TrimEnd(",")).Split(",")

        'add the appropriate datatable column
        If cboSelect.Text = "Cart Sizes" Then
            ' These column names are also used for the row values and the width lookups below.
            ' "Sizes" and "Types" differ from the combo text, so all three places must change
            ' together.
            dtConfigure.Columns.Add(dcSize)
        ElseIf cboSelect.Text = "Cart Types" Then
            dtConfigure.Columns.Add(dcType)
        ElseIf cboSelect.Text = "Unsuccessful Reasons" Then
            dtConfigure.Columns.Add(dcUnsuccessfulReason)
        ElseIf cboSelect.Text = "Inventory Statuses" Then
            dtConfigure.Columns.Add(dcInventoryStatus)
        ElseIf cboSelect.Text = "Inventory Locations" Then
            dtConfigure.Columns.Add(dcInventoryLocations)
        End If

        Dim drSizes, drTypes, drUnsuccessful, drStatus, drLocations As DataRow

        'add the appropriate list to the datatable
        If cboSelect.Text = "Cart Sizes" Then
            For Each strSize As String In strSizes
                drSizes = dtConfigure.NewRow()
                drSizes("Sizes") = strSize
                dtConfigure.Rows.Add(drSizes)
            Next
        ElseIf cboSelect.Text = "Cart Types" Then
            For Each strType As String In strTypes
                drTypes = dtConfigure.NewRow()
                drTypes("Types") = strType
                dtConfigure.Rows.Add(drTypes)
            Next
        ElseIf cboSelect.Text = "Unsuccessful Reasons" Then
            For Each strReason As String In strUnsuccessful
                drUnsuccessful = dtConfigure.NewRow()
                drUnsuccessful("Unsuccessful Reasons") = strReason
                dtConfigure.Rows.Add(drUnsuccessful)
            Next
        ElseIf cboSelect.Text = "Inventory Statuses" Then
            For Each strStatus As String In strStatuses
                drStatus = dtConfigure.NewRow()
                drStatus("Inventory Statuses") = strStatus
                dtConfigure.Rows.Add(drStatus)
            Next
        ElseIf cboSelect.Text = "Inventory Locations" Then
            For Each strLocation As String In strLocations
                drLocations = dtConfigure.NewRow()
                drLocations("Inventory Locations") = strLocation
                dtConfigure.Rows.Add(drLocations)
            Next
        End If

        'set the data grid's source
        dgConfigure.DataSource = dtConfigure

        Dim dgts As New DataGridTableStyle()
        ' Must match the DataTable name "Data" for the style to apply to the bound table.
        dgts.MappingName = "Data"

        ' Each repopulate adds a new style with the same mapping name, so the old one is cleared
        ' first.
        dgConfigure.TableStyles.Clear()
        ' No column styles are added by hand. The named lookups below rely on the grid creating
        ' them from the bound table's columns.
        dgConfigure.TableStyles.Add(dgts)

        'set the column width
        If cboSelect.Text = "Cart Sizes" Then
            ' 110 fits inside the 152-pixel-wide grid. The 210 used for the longer lists is wider
            ' than the grid, so those columns scroll sideways.
            dgConfigure.TableStyles.Item("Data").GridColumnStyles.Item("Sizes").Width = 110
        ElseIf cboSelect.Text = "Cart Types" Then
            dgConfigure.TableStyles.Item("Data").GridColumnStyles.Item("Types").Width = 110
        ElseIf cboSelect.Text = "Unsuccessful Reasons" Then
            dgConfigure.TableStyles.Item("Data").GridColumnStyles.Item("Unsuccessful Reasons").Width = 210
        ElseIf cboSelect.Text = "Inventory Statuses" Then
            dgConfigure.TableStyles.Item("Data").GridColumnStyles.Item("Inventory Statuses").Width = 210
        ElseIf cboSelect.Text = "Inventory Locations" Then
            dgConfigure.TableStyles.Item("Data").GridColumnStyles.Item("Inventory Locations").Width = 210
        End If

    End Sub
    ''' <summary>
    ''' Text that is not one of the five list names, for example while typing into the box, leaves
    ''' the grid as it is.
    ''' </summary>
    Private Sub cboSelect_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelect.TextChanged
        'populate the datagrid based on user choice
        If cboSelect.Text = "Cart Sizes" Or cboSelect.Text = "Cart Types" Or cboSelect.Text = "Unsuccessful Reasons" Or cboSelect.Text = "Inventory Statuses" Or cboSelect.Text = "Inventory Locations" Then
            PopulateDataGrid()
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        'disable this button to prevent double clicks
        btnAdd.Enabled = False
        'reset the string that holds the new size or type
        strSizeTypeInput = ""
        'show the form to add this new type or size
        If cboSelect.Text = "Inventory Locations" Then
            ' Locations use their own dialog, but its result is read from strSizeTypeInput like
            ' the others.
            frmAddInventoryLocationInput.ShowDialog()
        Else
            frmAddSizeTypeInput.ShowDialog()
        End If

        'if they entered a size or a type, then add it to the current list and then display it
        If cboSelect.Text = "Cart Sizes" Then
            If strSizeTypeInput <> "" Then
                ' The trailing comma keeps the list in the "entry," format that the splitting and
                ' removal code expects.
                frmMain.strCartSizes &= strSizeTypeInput & ","
                PopulateDataGrid()
            End If
        ElseIf cboSelect.Text = "Cart Types" Then
            If strSizeTypeInput <> "" Then
                frmMain.strCartTypes &= strSizeTypeInput & ","
                PopulateDataGrid()
            End If
        ElseIf cboSelect.Text = "Unsuccessful Reasons" Then
            If strSizeTypeInput <> "" Then
                frmMain.strUnsuccessfulReasons &= strSizeTypeInput & ","
                PopulateDataGrid()
            End If
        ElseIf cboSelect.Text = "Inventory Statuses" Then
            If strSizeTypeInput <> "" Then
                frmMain.strInventoryStatus &= strSizeTypeInput & ","
                PopulateDataGrid()
            End If
        ElseIf cboSelect.Text = "Inventory Locations" Then
            If strSizeTypeInput <> "" Then
                frmMain.strInventoryLocations &= strSizeTypeInput & ","
                PopulateDataGrid()
            End If
        End If
        'reenable the button
        btnAdd.Enabled = True
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        'disable this button to prevent double clicking
        btnRemove.Enabled = False
        'get the current row index
        Dim intCurrentRowIndex As Integer = dgConfigure.CurrentRowIndex
        'based on the cart row index, get the size or type
        Dim strCurrentValue As String = dgConfigure.Item(intCurrentRowIndex, 0)
        'prompt the user are they sure?
        Dim result As MsgBoxResult = MsgBox("Are you sure you want to remove " & strCurrentValue & "?", MsgBoxStyle.YesNo)
        'delete it from the configuration list?
        If result = MsgBoxResult.Yes Then
            If cboSelect.Text = "Cart Sizes" Then
                ' Removal takes out the entry at the row's position, so an entry that ends
                ' another entry, or a second copy of it, stays.
                frmMain.strCartSizes = RemoveEntry(frmMain.strCartSizes, intCurrentRowIndex)
            ElseIf cboSelect.Text = "Cart Types" Then
                frmMain.strCartTypes = RemoveEntry(frmMain.strCartTypes, intCurrentRowIndex)
            ElseIf cboSelect.Text = "Unsuccessful Reasons" Then
                frmMain.strUnsuccessfulReasons = RemoveEntry(frmMain.strUnsuccessfulReasons, intCurrentRowIndex)
            ElseIf cboSelect.Text = "Inventory Statuses" Then
                frmMain.strInventoryStatus = RemoveEntry(frmMain.strInventoryStatus, intCurrentRowIndex)
            ElseIf cboSelect.Text = "Inventory Locations" Then
                frmMain.strInventoryLocations = RemoveEntry(frmMain.strInventoryLocations, intCurrentRowIndex)
            End If
            'repopulate the data grid
            PopulateDataGrid()
        End If
        'reenable this button
        btnRemove.Enabled = True
    End Sub

    ''' <summary>
    ''' The list split as the grid rows were built, without the entry at the index, each entry
    ''' again followed by a comma.
    ''' </summary>
    Private Function RemoveEntry(ByVal strList As String, ByVal intIndex As Integer) As String
        Dim lstEntries As New List(Of String)((strList.TrimEnd(",")).Split(","))
        lstEntries.RemoveAt(intIndex)
        If lstEntries.Count = 0 Then Return ""
        Return String.Join(",", lstEntries.ToArray()) & ","
    End Function

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        btnMoveUp.Enabled = False
        Dim intCurrentRowIndex As Integer = dgConfigure.CurrentRowIndex 'the current row index
        Dim strCurrentValue As String = dgConfigure.Item(intCurrentRowIndex, 0) 'the current row's entry
        ' The top row has nothing above it to swap with.
        If intCurrentRowIndex = 0 Then 'if they're trying to move the top entry up then tell them no
            MsgBox("Can not move item " & strCurrentValue & " higher")
        Else
            Dim strPreviousValue As String = dgConfigure.Item(intCurrentRowIndex - 1, 0) 'get the value for the one above
            Dim strSizes() As String
            Dim strTypes() As String
            Dim strUnsuccessfulReasons() As String
            Dim strInventoryStatus() As String
            Dim strInventoryLocations() As String
            If cboSelect.Text = "Cart Sizes" Then 'get the list of sizes
                ' The list is re-split from frmMain rather than read from the grid. Because the
                ' grid was built from the same split, intCurrentRowIndex points at the same entry
                ' in this array.
                strSizes = (frmMain.strCartSizes.TrimEnd(",")).Split(",") 'store the list of sizes in an array
                strSizes(intCurrentRowIndex) = strPreviousValue 'swap the first with the second
                strSizes(intCurrentRowIndex - 1) = strCurrentValue
                ' Rebuilt with a comma after every entry, including the last, so the format
                ' matches what btnAdd_Click writes.
                frmMain.strCartSizes = "" 'reset the main form's string
                For Each strSize As String In strSizes
                    frmMain.strCartSizes &= strSize & ","
                Next
            ElseIf cboSelect.Text = "Cart Types" Then
                strTypes = (frmMain.strCartTypes.TrimEnd(",")).Split(",") 'store the list in an array
                strTypes(intCurrentRowIndex) = strPreviousValue 'swap the first with the second
                strTypes(intCurrentRowIndex - 1) = strCurrentValue
                frmMain.strCartTypes = "" 'reset the main form's string
                For Each strType As String In strTypes
                    frmMain.strCartTypes &= strType & ","
                Next
            ElseIf cboSelect.Text = "Unsuccessful Reasons" Then
                strUnsuccessfulReasons = (frmMain.strUnsuccessfulReasons.TrimEnd(",")).Split(",") 'store the list in an array
                strUnsuccessfulReasons(intCurrentRowIndex) = strPreviousValue 'swap the first with the second
                strUnsuccessfulReasons(intCurrentRowIndex - 1) = strCurrentValue
                frmMain.strUnsuccessfulReasons = "" 'reset the main form's string
                For Each strUnsuccessfulReason As String In strUnsuccessfulReasons
                    frmMain.strUnsuccessfulReasons &= strUnsuccessfulReason & ","
                Next
            ElseIf cboSelect.Text = "Inventory Statuses" Then
                strInventoryStatus = (frmMain.strInventoryStatus.TrimEnd(",")).Split(",") 'store the list in an array
                strInventoryStatus(intCurrentRowIndex) = strPreviousValue 'swap the first with the second
                strInventoryStatus(intCurrentRowIndex - 1) = strCurrentValue
                frmMain.strInventoryStatus = "" 'reset the main form's string
                For Each strStatus As String In strInventoryStatus
                    frmMain.strInventoryStatus &= strStatus & ","
                Next
            ElseIf cboSelect.Text = "Inventory Locations" Then
                strInventoryLocations = (frmMain.strInventoryLocations.TrimEnd(",")).Split(",") 'store the list in an array
                strInventoryLocations(intCurrentRowIndex) = strPreviousValue 'swap the first with the second
                strInventoryLocations(intCurrentRowIndex - 1) = strCurrentValue
                frmMain.strInventoryLocations = "" 'reset the main form's string
                For Each strLocation As String In strInventoryLocations
                    frmMain.strInventoryLocations &= strLocation & ","
                Next
            End If
            PopulateDataGrid() 'update the info
            ' A new data source puts the cursor back on the first row. This restores the same
            ' position, which now holds the entry that was swapped into it.
            dgConfigure.CurrentRowIndex = intCurrentRowIndex
        End If
        btnMoveUp.Enabled = True
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        btnMoveDown.Enabled = False
        Dim intCurrentRowIndex As Integer = dgConfigure.CurrentRowIndex 'the current row index
        Dim strCurrentValue As String = dgConfigure.Item(intCurrentRowIndex, 0) 'the current row's entry
        Dim intLastItemIndex As Integer
        If cboSelect.Text = "Cart Sizes" Then
            ' The last index comes from the same split the grid rows were built from. If cboSelect
            ' holds none of the five names, it stays 0.
            intLastItemIndex = (frmMain.strCartSizes.TrimEnd(",")).Split(",").Length - 1
        ElseIf cboSelect.Text = "Cart Types" Then
            intLastItemIndex = (frmMain.strCartTypes.TrimEnd(",")).Split(",").Length - 1
        ElseIf cboSelect.Text = "Unsuccessful Reasons" Then
            intLastItemIndex = (frmMain.strUnsuccessfulReasons.TrimEnd(",")).Split(",").Length - 1
        ElseIf cboSelect.Text = "Inventory Statuses" Then
            intLastItemIndex = (frmMain.strInventoryStatus.TrimEnd(",")).Split(",").Length - 1
        ElseIf cboSelect.Text = "Inventory Locations" Then
            intLastItemIndex = (frmMain.strInventoryLocations.TrimEnd(",")).Split(",").Length - 1
        End If
        ' With one entry the last index is 0, so a single-row list is never moved.
        If intCurrentRowIndex = intLastItemIndex Then 'if they're trying to move the bottom entry down then tell them no
            MsgBox("Can not move item " & strCurrentValue & " lower")
        Else
            Dim strNextValue As String = dgConfigure.Item(intCurrentRowIndex + 1, 0) 'get the value for the next one down
            Dim strSizes() As String
            Dim strTypes() As String
            Dim strUnsuccessfulReasons() As String
            Dim strInventoryStatus() As String
            Dim strInventoryLocations() As String
            If cboSelect.Text = "Cart Sizes" Then 'get the list of sizes
                strSizes = (frmMain.strCartSizes.TrimEnd(",")).Split(",") 'store the list of sizes in an array
                ' Mirror of the move-up swap, using the entry below instead of the one above.
                strSizes(intCurrentRowIndex) = strNextValue 'swap the first with the second
                strSizes(intCurrentRowIndex + 1) = strCurrentValue
                frmMain.strCartSizes = "" 'reset the main form's string
                For Each strSize As String In strSizes
                    frmMain.strCartSizes &= strSize & ","
                Next
            ElseIf cboSelect.Text = "Cart Types" Then
                strTypes = (frmMain.strCartTypes.TrimEnd(",")).Split(",") 'store the list in an array
                strTypes(intCurrentRowIndex) = strNextValue 'swap the first with the second
                strTypes(intCurrentRowIndex + 1) = strCurrentValue
                frmMain.strCartTypes = "" 'reset the main form's string
                For Each strType As String In strTypes
                    frmMain.strCartTypes &= strType & ","
                Next
            ElseIf cboSelect.Text = "Unsuccessful Reasons" Then
                strUnsuccessfulReasons = (frmMain.strUnsuccessfulReasons.TrimEnd(",")).Split(",") 'store the list in an array
                strUnsuccessfulReasons(intCurrentRowIndex) = strNextValue 'swap the first with the second
                strUnsuccessfulReasons(intCurrentRowIndex + 1) = strCurrentValue
                frmMain.strUnsuccessfulReasons = "" 'reset the main form's string
                For Each strUnsuccessfulReason As String In strUnsuccessfulReasons
                    frmMain.strUnsuccessfulReasons &= strUnsuccessfulReason & ","
                Next
            ElseIf cboSelect.Text = "Inventory Statuses" Then
                strInventoryStatus = (frmMain.strInventoryStatus.TrimEnd(",")).Split(",") 'store the list in an array
                strInventoryStatus(intCurrentRowIndex) = strNextValue 'swap the first with the second
                strInventoryStatus(intCurrentRowIndex + 1) = strCurrentValue
                frmMain.strInventoryStatus = "" 'reset the main form's string
                For Each strStatus As String In strInventoryStatus
                    frmMain.strInventoryStatus &= strStatus & ","
                Next
            ElseIf cboSelect.Text = "Inventory Locations" Then
                strInventoryLocations = (frmMain.strInventoryLocations.TrimEnd(",")).Split(",") 'store the list in an array
                strInventoryLocations(intCurrentRowIndex) = strNextValue 'swap the first with the second
                strInventoryLocations(intCurrentRowIndex + 1) = strCurrentValue
                frmMain.strInventoryLocations = "" 'reset the main form's string
                For Each strLocation As String In strInventoryLocations
                    frmMain.strInventoryLocations &= strLocation & ","
                Next
            End If
            PopulateDataGrid() 'update the info
            dgConfigure.CurrentRowIndex = intCurrentRowIndex
        End If
        btnMoveDown.Enabled = True
    End Sub

    Private Sub frmConfigureSizesTypes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
