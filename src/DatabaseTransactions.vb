' Reads and writes the Transactions table and reads the Settings row of a SQL Server Compact
' database through the shared connection sqlCon. Each method makes its own command from sqlCon,
' binds any values as typed parameters, runs it, and copies the result into a
' TransactionsInformation, a DataTable, an Integer or a SettingsInformation. Every exception is
' caught and written through ErrorLogger, and the method still returns whatever it had built by
' then. Callers therefore cannot tell a failed query from an empty one, except for the insert,
' which returns False. Commands can only run while sqlCon is open, so the connection must be
' opened before any of these methods is called.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Partial Public Class Database

#Region "Transactions Query"

#Region "QueryByAddressTransaction"

    ''' <summary>
    ''' This function returns a record-set of a single Transactions record based on Street and Address pattern.
    ''' </summary>
    ''' <param name="street">String value of Street to search for.</param>
    ''' <param name="address">String value of Address to search for.</param>
    ''' <returns>Returns a TransactionsInformation object</returns>
    Public Function QueryByAddressTransactions(ByVal street As String, _
                                               ByVal address As String) As TransactionsInformation

        ' Created up front so the Finally block always has a command object to dispose, even if
        ' CreateCommand throws.
        Dim sqlcmd As New SqlCeCommand
        ' Stays Nothing until the query has executed, which is how Finally knows whether there is
        ' a result set to dispose.
        Dim rs As SqlCeResultSet = Nothing
        Dim transactions As New TransactionsInformation
        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' Both Street and Address must match exactly. The order of this column list fixes
            ' ordinals 0 to 16 read below, so a column added or moved here needs the reads moved
            ' with it.
            sqlcmd.CommandText = "SELECT Address, AddressType, BrokenComments, BrokenComponent, ContainerSize, DateTime, Latitude, Longitude, RFID, RouteID, ServiceType, Status, Street, Suffix, SystemID, UserName, CustomerTixID FROM Transactions WHERE (Street = @Street) AND (Address = @Address)"
            sqlcmd.CommandType = CommandType.Text
            ' Values go in as parameters rather than being joined into the SQL text, so a quote
            ' inside a street name cannot change the statement.
            Dim streetParam As New SqlCeParameter
            streetParam.ParameterName = "@Street"
            streetParam.DbType = DbType.String
            streetParam.Value = street
            sqlcmd.Parameters.Add(streetParam)
            Dim addressParam As New SqlCeParameter
            addressParam.ParameterName = "@Address"
            addressParam.DbType = DbType.String
            addressParam.Value = address
            sqlcmd.Parameters.Add(addressParam)
            ' ResultSetOptions.None gives a plain forward-only, read-only cursor, which is all the
            ' loop below needs.
            rs = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            Dim i As Integer = 0
            ' Every row is written at the same index i across all seventeen arrays, so index i
            ' holds one whole record. For example, two matching rows fill slots 0 and 1, and
            ' Length ends at 2.
            While rs.Read()
                ' The typed getters throw on a NULL column. That exception leaves the loop for the
                ' Catch, with earlier rows kept and Length not updated.
                transactions.Address(i) = rs.GetString(0)
                transactions.AddressType(i) = rs.GetString(1)
                transactions.BrokenComments(i) = rs.GetString(2)
                transactions.BrokenComponent(i) = rs.GetString(3)
                transactions.ContainerSize(i) = rs.GetString(4)
                transactions.DateTimeValue(i) = rs.GetDateTime(5)
                transactions.Latitude(i) = rs.GetString(6)
                transactions.Longitude(i) = rs.GetString(7)
                transactions.RFID(i) = rs.GetString(8)
                ' RouteID is read as Int64, which matches the Int64 parameter used on insert.
                transactions.RouteID(i) = rs.GetInt64(9)
                transactions.ServiceType(i) = rs.GetString(10)
                transactions.Status(i) = rs.GetString(11)
                transactions.Street(i) = rs.GetString(12)
                transactions.Suffix(i) = rs.GetString(13)
                transactions.SystemID(i) = rs.GetString(14)
                transactions.UserName(i) = rs.GetString(15)
                transactions.CustomerTixID(i) = rs.GetString(16)
                i += 1
            End While

            ' Length is assigned only after all rows have been read. It therefore reflects a
            ' complete read, and it is skipped when an exception interrupts the loop.
            transactions.Length = i
            ' Finally disposes rs again, which covers the path where an exception skips these
            ' lines.
            rs.Close()
            rs.Dispose()

        Catch ex As SqlCeException
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryByAddressTransactions SQLCE Exception: " & vbCrLf & ex.Message)
        Catch ex As Exception
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryByAddressTransactions Exception: " & vbCrLf & ex.Message)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        ' Returned whether or not the query succeeded.
        Return transactions

    End Function

#End Region

#Region "QueryAll"

    ''' <summary>
    ''' This function returns a DataTable with all Transactions records.
    ''' </summary>
    ''' <returns>Returns System.Data.DataTable</returns>

    Public Function QueryAllTransactions() As DataTable

        Dim sqlcmd As New SqlCeCommand
        Dim rs As SqlCeResultSet = Nothing
        ' Rows are copied by position, so this table's columns must follow the SELECT list below
        ' in the same order.
        Dim dt As DataTable = CreateTransactionsDataTable()

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' Sorted by DateTime ascending, so the oldest transaction comes first.
            sqlcmd.CommandText = "SELECT Street, Address, ContainerSize, AddressType, RFID, Latitude, Longitude, BrokenComponent, BrokenComments, Status, ServiceType, SystemID, DateTime, UserName, Suffix, RouteID, CustomerTixID FROM Transactions ORDER BY DateTime"
            sqlcmd.CommandType = CommandType.Text
            rs = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            While rs.Read()
                ' The indexer returns the raw value, so a NULL arrives as DBNull in the row
                ' instead of throwing as the typed getters do.
                Dim dr As DataRow = dt.NewRow
                dr(0) = rs(0)
                dr(1) = rs(1)
                dr(2) = rs(2)
                dr(3) = rs(3)
                dr(4) = rs(4)
                dr(5) = rs(5)
                dr(6) = rs(6)
                dr(7) = rs(7)
                dr(8) = rs(8)
                dr(9) = rs(9)
                dr(10) = rs(10)
                dr(11) = rs(11)
                dr(12) = rs(12)
                dr(13) = rs(13)
                dr(14) = rs(14)
                dr(15) = rs(15)
                dr(16) = rs(16)
                ' If a later row fails, rows already added stay in the table that is returned.
                dt.Rows.Add(dr)
            End While

            rs.Close()
            rs.Dispose()

        Catch ex As SqlCeException
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryAllTransactions SQLCE Exception: " & vbCrLf & ex.Message)
        Catch ex As Exception
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryAllTransactions Exception: " & vbCrLf & ex.Message)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        ' An empty table is returned when nothing matched or the query failed.
        Return dt

    End Function

#End Region

#Region "QueryHistoryTransactions"

    ''' <summary>
    ''' This function returns a DataTable with all Transactions records that match the filter based on the beginning of the Street.
    ''' </summary>
    ''' <param name="filter">String value to filter-search on.</param>
    ''' <returns>Returns System.Data.DataTable</returns>

    Public Function QueryHistoryTransactions(ByVal filter As String) As DataTable

        Dim sqlcmd As New SqlCeCommand
        Dim rs As SqlCeResultSet = Nothing
        ' The history table gets fourteen columns, filled in an order that differs from the SELECT
        ' list.
        Dim dt As DataTable = CreateTransactionsHistoryDataTable()

        'If filter is "ALL" or " blank, then get all values.
        If filter = "ALL" Or filter = "" Then
            filter = "%"
        Else
            ' Makes a prefix match. For example, "MA" becomes "MA%", which matches "MAIN" and
            ' "MAPLE". Any % or _ the caller passes in also acts as a LIKE wildcard.
            filter = filter & "%" 'add the wildcard character
        End If

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' The SELECT order is the same as in QueryAllTransactions, which the index mapping
            ' below relies on.
            sqlcmd.CommandText = "SELECT Street, Address, ContainerSize, AddressType, RFID, Latitude, Longitude, BrokenComponent, BrokenComments, Status, ServiceType, SystemID, DateTime, UserName, Suffix, RouteID, CustomerTixID FROM Transactions WHERE Street LIKE @Filter ORDER BY DateTime"
            sqlcmd.CommandType = CommandType.Text
            Dim filterParam As New SqlCeParameter
            filterParam.ParameterName = "@Filter"
            filterParam.DbType = DbType.String
            filterParam.Value = filter
            sqlcmd.Parameters.Add(filterParam)
            rs = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            While rs.Read()
                Dim dr As DataRow = dt.NewRow
                ' The copies are Address, Suffix, Street, ServiceType, Status, SystemID, RFID,
                ' DateTime, ContainerSize, AddressType, Latitude, Longitude, RouteID and
                ' CustomerTixID into columns 0 to 13. BrokenComponent, BrokenComments and UserName
                ' are selected but not copied.
                dr(0) = rs(1)
                dr(1) = rs(14)
                dr(2) = rs(0)
                dr(3) = rs(10)
                dr(4) = rs(9)
                dr(5) = rs(11)
                dr(6) = rs(4)
                dr(7) = rs(12)
                dr(8) = rs(2)
                dr(9) = rs(3)
                dr(10) = rs(5)
                dr(11) = rs(6)
                dr(12) = rs(15)
                dr(13) = rs(16)
                dt.Rows.Add(dr)
            End While

            rs.Close()
            rs.Dispose()

        Catch ex As SqlCeException
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryHistoryTransactions SQLCE Exception: " & vbCrLf & ex.Message)
        Catch ex As Exception
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryHistoryTransactions Exception: " & vbCrLf & ex.Message)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        ' Returned even on error, holding whatever rows were added before it.
        Return dt

    End Function

#End Region

#Region "Query counts"

#Region "CountCompleted"

    ''' <summary>
    ''' This function returns a count of completed orders
    ''' </summary>
    ''' <returns>Returns integer</returns>

    Public Function QueryCountCompletedTransactions() As Integer

        Dim sqlcmd As New SqlCeCommand
        Dim rs As SqlCeResultSet = Nothing
        ' Stays 0 if the query fails or returns no row.
        Dim count As Integer = 0

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' COUNT(SystemID) counts only rows whose SystemID is not NULL.
            sqlcmd.CommandText = "SELECT COUNT(SystemID) FROM Transactions WHERE Status = 'COMPLETED'"
            sqlcmd.CommandType = CommandType.Text
            rs = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            ' An aggregate with no GROUP BY yields exactly one row, so this loop runs once.
            While rs.Read()
                count = rs.GetInt32(0)
            End While

            rs.Close()
            rs.Dispose()

        Catch ex As SqlCeException
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryCountCompletedTransactions SQLCE Exception: " & vbCrLf & ex.Message)
            ' Forces 0 on failure, so an error reads the same as no completed transactions.
            count = 0
        Catch ex As Exception
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryCountCompletedTransactions Exception: " & vbCrLf & ex.Message)
            count = 0
        Finally
            If rs IsNot Nothing Then rs.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        ' Either the count from the table or 0.
        Return count

    End Function

#End Region

#Region "CountUnsuccessful"

    ''' <summary>
    ''' This function returns a count of unsuccessful deliveries.
    ''' </summary>
    ''' <returns>Integer</returns>
    Public Function QueryCountUnsuccessfulTransactions() As Integer

        Dim sqlcmd As New SqlCeCommand
        Dim rs As SqlCeResultSet = Nothing
        Dim count As Integer = 0

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' A row with a NULL Status fails both = and !=, so it appears in neither count.
            ' Completed plus unsuccessful can therefore be less than the table's row count.
            sqlcmd.CommandText = "SELECT COUNT(SystemID) FROM Transactions WHERE Status != 'COMPLETED'"
            sqlcmd.CommandType = CommandType.Text
            rs = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            While rs.Read()
                count = rs.GetInt32(0)
            End While

            rs.Close()
            rs.Dispose()

        Catch ex As SqlCeException
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryCountUnsuccessfulTransactions SQLCE Exception: " & vbCrLf & ex.Message)
            ' Same as the completed count: an error is reported as 0.
            count = 0
        Catch ex As Exception
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryCountUnsuccessfulTransactions Exception: " & vbCrLf & ex.Message)
            count = 0
        Finally
            If rs IsNot Nothing Then rs.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        ' Either the count from the table or 0.
        Return count

    End Function

#End Region

#End Region

#Region "QueryByRFIDTransaction"

    ''' <summary>
    ''' This function returns a record-set Transactions records that match the specified RFID sorted by Date-Time descending order.
    ''' </summary>
    ''' <param name="rfid">String value of RFID to search for.</param>
    ''' <returns>Returns a TransactionsInformation object</returns>
    Public Function QueryByRFIDTransactions(ByVal rfid As String) As TransactionsInformation

        Dim sqlcmd As New SqlCeCommand
        Dim rs As SqlCeResultSet = Nothing
        ' Returned even on error. Its Length is set only after a full read.
        Dim transactions As New TransactionsInformation
        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' DESC puts the newest transaction for this RFID at index 0 of each array.
            sqlcmd.CommandText = "SELECT Address, AddressType, BrokenComments, BrokenComponent, ContainerSize, DateTime, Latitude, Longitude, RFID, RouteID, ServiceType, Status, Street, Suffix, SystemID, UserName, CustomerTixID FROM Transactions WHERE (RFID = @RFID) ORDER BY DateTime DESC"
            sqlcmd.CommandType = CommandType.Text
            Dim rfidParam As New SqlCeParameter
            rfidParam.ParameterName = "@RFID"
            rfidParam.DbType = DbType.String
            rfidParam.Value = rfid
            sqlcmd.Parameters.Add(rfidParam)
            rs = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            Dim i As Integer = 0
            ' Same parallel-array fill as the address query. For example, three scans of one tag
            ' give slots 0 to 2, newest first, and Length 3.
            While rs.Read()
                transactions.Address(i) = rs.GetString(0)
                transactions.AddressType(i) = rs.GetString(1)
                transactions.BrokenComments(i) = rs.GetString(2)
                transactions.BrokenComponent(i) = rs.GetString(3)
                transactions.ContainerSize(i) = rs.GetString(4)
                transactions.DateTimeValue(i) = rs.GetDateTime(5)
                transactions.Latitude(i) = rs.GetString(6)
                transactions.Longitude(i) = rs.GetString(7)
                transactions.RFID(i) = rs.GetString(8)
                transactions.RouteID(i) = rs.GetInt64(9)
                transactions.ServiceType(i) = rs.GetString(10)
                transactions.Status(i) = rs.GetString(11)
                transactions.Street(i) = rs.GetString(12)
                transactions.Suffix(i) = rs.GetString(13)
                transactions.SystemID(i) = rs.GetString(14)
                transactions.UserName(i) = rs.GetString(15)
                transactions.CustomerTixID(i) = rs.GetString(16)
                i += 1
            End While

            ' Skipped if any row throws, as in the address query.
            transactions.Length = i
            rs.Close()
            rs.Dispose()

        Catch ex As SqlCeException
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryByRFIDTransactions SQLCE Exception: " & vbCrLf & ex.Message)
        Catch ex As Exception
            Dim error_log As New ErrorLogger
            error_log.save_error("QueryByRFIDTransactions Exception: " & vbCrLf & ex.Message)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        ' Returned whether or not the query succeeded.
        Return transactions

    End Function

#End Region

#End Region

#Region "Transactions Insert"

#Region "Insert Record"

    ''' <summary>
    ''' This function inserts a record into the Transactions table in the database.
    ''' </summary>
    ''' <returns>Returns true if successful, otherwise returns false</returns>

    Public Function InsertRecordTransactions(ByVal transactionsinfo As TransactionsInformation) As Boolean

        Dim sqlcmd As New SqlCeCommand
        ' Becomes True only after ExecuteNonQuery returns without throwing.
        Dim ret As Boolean = False
        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' Parameters are matched by name, so the order of the Add calls below need not follow
            ' the VALUES list.
            sqlcmd.CommandText = "INSERT INTO Transactions (RouteID, CustomerTixID, Street, Address, ContainerSize, AddressType, RFID, Latitude, Longitude, BrokenComponent, BrokenComments, Status, ServiceType, SystemID, UserName, DateTime, Suffix) VALUES (@RouteID, @CustomerTixID, @Street, @Address, @ContainerSize, @AddressType, @RFID, @Latitude, @Longitude, @BrokenComponent, @BrokenComments, @Status, @ServiceType, @SystemID, @UserName, @DateTime, @Suffix)"
            sqlcmd.CommandType = CommandType.Text
            Dim routeidParam As New SqlCeParameter
            routeidParam.ParameterName = "@RouteID"
            routeidParam.DbType = DbType.Int64
            ' Only index 0 of each array is written, so a TransactionsInformation holding several
            ' records inserts just its first.
            routeidParam.Value = transactionsinfo.RouteID(0)
            sqlcmd.Parameters.Add(routeidParam)
            Dim streetParam As New SqlCeParameter
            streetParam.ParameterName = "@Street"
            streetParam.DbType = DbType.String
            streetParam.Value = transactionsinfo.Street(0)
            sqlcmd.Parameters.Add(streetParam)
            Dim addressParam As New SqlCeParameter
            addressParam.ParameterName = "@Address"
            addressParam.DbType = DbType.String
            addressParam.Value = transactionsinfo.Address(0)
            sqlcmd.Parameters.Add(addressParam)
            Dim containersizeParam As New SqlCeParameter
            containersizeParam.ParameterName = "@ContainerSize"
            containersizeParam.DbType = DbType.String
            containersizeParam.Value = transactionsinfo.ContainerSize(0)
            sqlcmd.Parameters.Add(containersizeParam)
            Dim addresstypeParam As New SqlCeParameter
            addresstypeParam.ParameterName = "@AddressType"
            addresstypeParam.DbType = DbType.String
            addresstypeParam.Value = transactionsinfo.AddressType(0)
            sqlcmd.Parameters.Add(addresstypeParam)
            Dim rfidParam As New SqlCeParameter
            rfidParam.ParameterName = "@RFID"
            rfidParam.DbType = DbType.String
            rfidParam.Value = transactionsinfo.RFID(0)
            sqlcmd.Parameters.Add(rfidParam)
            Dim latitudeParam As New SqlCeParameter
            latitudeParam.ParameterName = "@Latitude"
            latitudeParam.DbType = DbType.String
            latitudeParam.Value = transactionsinfo.Latitude(0)
            sqlcmd.Parameters.Add(latitudeParam)
            Dim longitudeParam As New SqlCeParameter
            longitudeParam.ParameterName = "@Longitude"
            longitudeParam.DbType = DbType.String
            longitudeParam.Value = transactionsinfo.Longitude(0)
            sqlcmd.Parameters.Add(longitudeParam)
            Dim brokenComponentParam As New SqlCeParameter
            brokenComponentParam.ParameterName = "@BrokenComponent"
            brokenComponentParam.DbType = DbType.String
            brokenComponentParam.Value = transactionsinfo.BrokenComponent(0)
            sqlcmd.Parameters.Add(brokenComponentParam)
            Dim brokenCommentsParam As New SqlCeParameter
            brokenCommentsParam.ParameterName = "@BrokenComments"
            brokenCommentsParam.DbType = DbType.String
            brokenCommentsParam.Value = transactionsinfo.BrokenComments(0)
            sqlcmd.Parameters.Add(brokenCommentsParam)
            Dim statusParam As New SqlCeParameter
            statusParam.ParameterName = "@Status"
            statusParam.DbType = DbType.String
            statusParam.Value = transactionsinfo.Status(0)
            sqlcmd.Parameters.Add(statusParam)
            Dim servicetypeParam As New SqlCeParameter
            servicetypeParam.ParameterName = "@ServiceType"
            servicetypeParam.DbType = DbType.String
            servicetypeParam.Value = transactionsinfo.ServiceType(0)
            sqlcmd.Parameters.Add(servicetypeParam)
            Dim idParam As New SqlCeParameter
            idParam.ParameterName = "@SystemID"
            idParam.DbType = DbType.String
            idParam.Value = transactionsinfo.SystemID(0)
            sqlcmd.Parameters.Add(idParam)
            Dim userParam As New SqlCeParameter
            userParam.ParameterName = "@UserName"
            userParam.DbType = DbType.String
            userParam.Value = transactionsinfo.UserName(0)
            sqlcmd.Parameters.Add(userParam)
            Dim dateParam As New SqlCeParameter
            dateParam.ParameterName = "@DateTime"
            ' Typed as DateTime so the value is stored as a date, which the ORDER BY DateTime
            ' queries sort on.
            dateParam.DbType = DbType.DateTime
            dateParam.Value = transactionsinfo.DateTimeValue(0)
            sqlcmd.Parameters.Add(dateParam)
            Dim suffixParam As New SqlCeParameter
            suffixParam.ParameterName = "@Suffix"
            suffixParam.DbType = DbType.String
            suffixParam.Value = transactionsinfo.Suffix(0)
            sqlcmd.Parameters.Add(suffixParam)
            Dim customerTixIDParam As New SqlCeParameter
            customerTixIDParam.ParameterName = "@CustomerTixID"
            customerTixIDParam.DbType = DbType.String
            customerTixIDParam.Value = transactionsinfo.CustomerTixID(0)
            sqlcmd.Parameters.Add(customerTixIDParam)

            ' The affected-row count is not checked; success means only that no exception was
            ' raised.
            sqlcmd.ExecuteNonQuery()
            ret = True

        Catch ex As SqlCeException
            ' Any exception, from a database error or from reading the arrays, makes the insert
            ' report False.
            ret = False
            Dim error_log As New ErrorLogger
            error_log.save_error("InsertRecordTransactions SQLCE Exception: " & vbCrLf & ex.Message)
        Catch ex As Exception
            ret = False
            Dim error_log As New ErrorLogger
            error_log.save_error("InsertRecordTransactions Exception: " & vbCrLf & ex.Message)
        Finally
            ' No result set is opened here, so only the command needs disposing.
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        ' True only if ExecuteNonQuery returned without throwing.
        Return ret

    End Function

#End Region

#End Region

#Region "Query Settings"

    ''' <summary>
    ''' This Function retrieves the settings info from the Settings table in the database and returns a SettingsInformation object
    ''' </summary>
    ''' <returns>Returns SettingsInformation(RFIDPower, GPSEnable, CartSizes, ServiceTypes, UnsuccessfulReasons)</returns>
    Public Function QuerySettings() As SettingsInformation

        Dim sqlcmd As New SqlCeCommand
        Dim rs As SqlCeResultSet = Nothing
        ' Returned as constructed if the table is empty or the read fails.
        Dim settings As New SettingsInformation
        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' The order of this column list fixes ordinals 0 to 20 below. ReasonCodes is read into
            ' UnsuccessfulReasons.
            sqlcmd.CommandText = "SELECT RFIDPower, GPSEnable, CartSizes, ServiceTypes, ReasonCodes, HouseColWidth, UnitColWidth, CartSizeColWidth, CartTypeColWidth, ServiceTypeColWidth, DeliveryStatusColWidth, RFIDColWidth, SystemIDColWidth, RouteIDColWidth, FieldSite, DisableCartSizeType, DisableAddService, EnableServiceCenter, MotorollaCOMPort, InventoryStatus,InventoryLocations FROM Settings"
            sqlcmd.CommandType = CommandType.Text
            rs = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            ' If rather than While: only the first row is read, and any extra rows are ignored.
            If rs.Read Then
                ' Each getter must match its column's type. For example, GetInt32 on column 0
                ' requires RFIDPower to be an int column.
                settings.RFIDPower = rs.GetInt32(0)
                settings.GPSEnable = rs.GetBoolean(1)
                settings.CartSizes = rs.GetString(2)
                settings.ServiceTypes = rs.GetString(3)
                settings.UnsuccessfulReasons = rs.GetString(4)
                settings.HouseColWidth = rs.GetInt32(5)
                settings.UnitColWidth = rs.GetInt32(6)
                settings.CartSizeColWidth = rs.GetInt32(7)
                settings.CartTypeColWidth = rs.GetInt32(8)
                settings.ServiceTypeColWidth = rs.GetInt32(9)
                settings.DeliveryStatusColWidth = rs.GetInt32(10)
                settings.RFIDColWidth = rs.GetInt32(11)
                settings.SystemIDColWidth = rs.GetInt32(12)
                settings.RouteIDColWidth = rs.GetInt32(13)
                ' FieldSite is NULL until a sync stores one; it reads as empty, as in QuerySyncSettings.
                settings.FieldSite = If(rs.IsDBNull(14), "", rs.GetString(14))
                ' Apart from FieldSite, no column is checked for NULL. A NULL in any of them
                ' throws, and every field after it keeps its constructed value.
                settings.CartSizeTypeDisable = rs.GetBoolean(15)
                settings.AddServiceDisable = rs.GetBoolean(16)
                settings.ServiceCenterEnable = rs.GetBoolean(17)
                settings.MotorollaCOMPort = rs.GetString(18)
                settings.InventoryStatus = rs.GetString(19)
                settings.InventoryLocations = rs.GetString(20)
            End If
            rs.Close()
            rs.Dispose()

        Catch ex As SqlCeException
            Dim error_log As New ErrorLogger
            error_log.save_error("QuerySettings SQLCE Exception: " & vbCrLf & ex.Message)
        Catch ex As Exception
            Dim error_log As New ErrorLogger
            error_log.save_error("QuerySettings Exception: " & vbCrLf & ex.Message)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        ' Returned even if only part of the row was copied before an error.
        Return settings

    End Function

#End Region

End Class
