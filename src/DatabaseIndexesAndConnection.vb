' The Database partial class uses the SQL Server Compact connection held in sqlCon. It reads
' street names that have open tickets, creates, drops and lists nonclustered indexes on RouteData,
' builds empty DataTable schemas for route, history, transaction and street rows, and opens and
' closes the connection. The query methods use sqlCon as it stands, so OpenConnection has to
' succeed before they run. Each method catches its exceptions, logs them through ErrorLogger
' (which also shows a message box) and returns a fallback value in place of a thrown error.
Imports System.Data.SqlServerCe
Imports Intermec.DataCollection


Partial Public Class Database


    ''' <summary>
    ''' Returns a one-column Street table of StreetName values for the given letter whose
    ''' OpenTickets flag is true, sorted by name. On a failure it still returns the table, holding
    ''' whatever rows were read before the error, which may be none.
    ''' </summary>
    Public Function QueryDistinctStreetByRouteOpenTicketsStreets(ByVal streetletter As String) As DataTable
        Dim sqlCmd As New SqlCeCommand
        Dim oRS As SqlCeResultSet = Nothing
        Dim oDT As DataTable = CreateStreetDataTable()
        Try

            sqlCmd = sqlCon.CreateCommand
            sqlCmd.CommandTimeout = 0


            ' Both values are bound as named parameters, so the street letter never becomes part
            ' of the SQL text. @OpenTickets is fixed to Boolean True.
            sqlCmd.CommandText = "SELECT StreetName FROM Streets WHERE (StreetLetter = @StreetLetter) AND (OpenTickets = @OpenTickets) ORDER BY StreetName"
            sqlCmd.CommandType = CommandType.Text

            Dim oRow As DataRow
            Dim oParameter As New SqlCeParameter
            oParameter.ParameterName = "@StreetLetter"
            oParameter.DbType = DbType.String
            oParameter.Value = streetletter
            sqlCmd.Parameters.Add(oParameter)

            Dim oParameterTix As New SqlCeParameter
            oParameterTix.ParameterName = "@OpenTickets"
            oParameterTix.DbType = DbType.Boolean
            oParameterTix.Value = True
            sqlCmd.Parameters.Add(oParameterTix)

            ' ResultSetOptions.None gives a plain forward-only read. Column 0 of each result row
            ' (StreetName) is copied into column 0 of the new row, which is the table's only
            ' column, Street.
            oRS = sqlCmd.ExecuteResultSet(ResultSetOptions.None)
            While oRS.Read
                oRow = oDT.NewRow
                oRow(0) = oRS(0)
                oDT.Rows.Add(oRow)
            End While
            oRS.Close()
            oRS.Dispose()

        Catch sqlexc As SqlCeException
            Dim editlog As New ErrorLogger()
            editlog.save_error("QueryDistinctStreetByRouteOpenTicketsStreets SQLCE Exception: " & vbCrLf & sqlexc.Message)
        Catch exc As Exception
            Dim editlog As New ErrorLogger()
            editlog.save_error("QueryDistinctStreetByRouteOpenTicketsStreets Exception: " & vbCrLf & exc.Message)
        Finally
            ' This disposes the result set again for the case where an exception skipped the Close
            ' and Dispose inside the Try.
            If oRS IsNot Nothing Then oRS.Dispose()
            sqlCmd.Dispose()
            sqlCmd = Nothing
        End Try
        Return oDT
    End Function

    ''' <summary>
    ''' Wraps a name in square brackets and doubles any closing bracket, so the name cannot end the
    ''' identifier early. For example, "ix]a" becomes "[ix]]a]", and Nothing becomes "[]".
    ''' </summary>
    Private Function QuoteIdentifier(ByVal name As String) As String
        If name Is Nothing Then
            name = ""
        End If
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Builds the statement with both names bracket-quoted. For example, ("IX_RFID", "RFID") gives
    ''' CREATE NONCLUSTERED INDEX [IX_RFID] On RouteData([RFID] ASC). It returns True only when
    ''' ExecuteNonQuery completes; any failure, such as a name already in use, is logged and gives
    ''' False.
    ''' </summary>
    Public Function CreateIndexRouteData(ByVal indexname As String, ByVal column As String) As Boolean
        Dim sqlCmd As New SqlCeCommand
        Dim retval As Boolean = False
        Try
            sqlCmd = sqlCon.CreateCommand
            sqlCmd.CommandTimeout = 0
            sqlCmd.CommandText = "CREATE NONCLUSTERED INDEX " & QuoteIdentifier(indexname) & " On RouteData(" & QuoteIdentifier(column) & " ASC)"
            sqlCmd.CommandType = CommandType.Text
            sqlCmd.ExecuteNonQuery()
            retval = True
        Catch sqlexc As SqlCeException
            retval = False
            Dim editlog As New ErrorLogger()
            editlog.save_error("CreateIndexRouteData SQLCE Exception: " & vbCrLf & sqlexc.Message)
        Catch exc As Exception
            retval = False
            Dim editlog As New ErrorLogger()
            editlog.save_error("CreateIndexRouteData Exception: " & vbCrLf & exc.Message)
        Finally
            sqlCmd.Dispose()
            sqlCmd = Nothing
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Uses the table.index form of DROP INDEX. For example, "IX_RFID" gives DROP INDEX
    ''' RouteData.[IX_RFID]. It returns True only if the statement runs without an exception.
    ''' </summary>
    Public Function DropIndexRouteData(ByVal indexname As String) As Boolean
        Dim sqlCmd As New SqlCeCommand
        Dim retval As Boolean = False
        Try
            sqlCmd = sqlCon.CreateCommand
            sqlCmd.CommandTimeout = 0
            sqlCmd.CommandText = "DROP INDEX RouteData." & QuoteIdentifier(indexname)
            sqlCmd.CommandType = CommandType.Text
            sqlCmd.ExecuteNonQuery()
            retval = True
        Catch sqlexc As SqlCeException
            retval = False
            Dim editlog As New ErrorLogger()
            editlog.save_error("DropRouteDataIndex SQLCE Exception: " & vbCrLf & sqlexc.Message)
        Catch exc As Exception
            retval = False
            Dim editlog As New ErrorLogger()
            editlog.save_error("DropRouteDataIndex Exception: " & vbCrLf & exc.Message)
        Finally
            sqlCmd.Dispose()
            sqlCmd = Nothing
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Lists the RouteData index names, leaving out names that begin with UQ. The results go into
    ''' the class-level lstRouteDataTableIndexes, and that same list object is returned, so every
    ''' caller holds one shared instance that the next call refills.
    ''' </summary>
    Public Function QueryAllIndexesRouteData() As List(Of String)
        Dim sqlCmd As New SqlCeCommand
        Dim oRS As SqlCeResultSet = Nothing
        Try


            sqlCmd = sqlCon.CreateCommand
            sqlCmd.CommandTimeout = 0
            sqlCmd.CommandText = "SELECT INDEX_NAME FROM INFORMATION_SCHEMA.INDEXES WHERE (TABLE_NAME = 'RouteData') AND (INDEX_NAME NOT LIKE 'UQ%')"
            sqlCmd.CommandType = CommandType.Text
            oRS = sqlCmd.ExecuteResultSet(ResultSetOptions.None)
            ' The list is cleared before refilling so names do not pile up across calls. If the
            ' query fails before this point, the previous contents come back unchanged; if it
            ' fails during the read, the list is partly filled.
            lstRouteDataTableIndexes.Clear()
            While oRS.Read
                lstRouteDataTableIndexes.Add(oRS(0).ToString)
            End While
            oRS.Close()
            oRS.Dispose()

        Catch sqlexc As SqlCeException
            Dim editlog As New ErrorLogger()
            editlog.save_error("QueryAllIndexesRouteData SQLCE Exception: " & vbCrLf & sqlexc.Message)
        Catch exc As Exception
            Dim editlog As New ErrorLogger()
            editlog.save_error("QueryAllIndexesRouteData Exception: " & vbCrLf & exc.Message)
        Finally
            If oRS IsNot Nothing Then oRS.Dispose()
            sqlCmd.Dispose()
            sqlCmd = Nothing
        End Try
        Return lstRouteDataTableIndexes
    End Function

    ''' <summary>
    ''' Creates an empty schema named RouteData in which RouteID is Int64 and every other column is
    ''' a string.
    ''' </summary>
    Public Function CreateRouteDataDataTable() As DataTable
        Dim oDT As New DataTable("RouteData")
        oDT.Columns.Add("House", GetType(System.String))
        oDT.Columns.Add("Unit", GetType(System.String))
        oDT.Columns.Add("ServiceType", GetType(System.String))
        oDT.Columns.Add("TicketStatus", GetType(System.String))
        oDT.Columns.Add("CartSize", GetType(System.String))
        oDT.Columns.Add("CartType", GetType(System.String))
        oDT.Columns.Add("SystemID", GetType(System.String))
        oDT.Columns.Add("RFID", GetType(System.String))
        oDT.Columns.Add("RouteID", GetType(System.Int64))
        oDT.Columns.Add("CustomerTixID", GetType(System.String))
        Return oDT
    End Function

    ''' <summary>
    ''' Builds the History schema. DateTime is typed as DateTime and RouteID as Int64; all other
    ''' columns are strings.
    ''' </summary>
    Private Function CreateTransactionsHistoryDataTable() As DataTable
        Dim oDTTrans As New DataTable("History")
        oDTTrans.Columns.Add("House", GetType(System.String))
        oDTTrans.Columns.Add("Unit", GetType(System.String))
        oDTTrans.Columns.Add("Street", GetType(System.String))
        oDTTrans.Columns.Add("ServiceType", GetType(System.String))
        oDTTrans.Columns.Add("DeliveryStatus", GetType(System.String))
        oDTTrans.Columns.Add("SystemID", GetType(System.String))
        oDTTrans.Columns.Add("RFID", GetType(System.String))
        oDTTrans.Columns.Add("DateTime", GetType(System.DateTime))
        oDTTrans.Columns.Add("CartSize", GetType(System.String))
        oDTTrans.Columns.Add("CartType", GetType(System.String))
        oDTTrans.Columns.Add("Latitude", GetType(System.String))
        oDTTrans.Columns.Add("Longitude", GetType(System.String))
        oDTTrans.Columns.Add("RouteID", GetType(System.Int64))
        oDTTrans.Columns.Add("CustomerTixID", GetType(System.String))
        Return oDTTrans
    End Function

    ''' <summary>
    ''' Builds an unnamed transaction schema with the same typing rule: DateTime is DateTime,
    ''' RouteID is Int64, and everything else is a string.
    ''' </summary>
    Private Function CreateTransactionsDataTable() As DataTable
        Dim oDTTrans As New DataTable
        oDTTrans.Columns.Add("Street", GetType(System.String))
        oDTTrans.Columns.Add("Address", GetType(System.String))
        oDTTrans.Columns.Add("ContainerSize", GetType(System.String))
        oDTTrans.Columns.Add("AddressType", GetType(System.String))
        oDTTrans.Columns.Add("RFID", GetType(System.String))
        oDTTrans.Columns.Add("Latitude", GetType(System.String))
        oDTTrans.Columns.Add("Longitude", GetType(System.String))
        oDTTrans.Columns.Add("BrokenComponent", GetType(System.String))
        oDTTrans.Columns.Add("BrokenComments", GetType(System.String))
        oDTTrans.Columns.Add("Status", GetType(System.String))
        oDTTrans.Columns.Add("ServiceType", GetType(System.String))
        oDTTrans.Columns.Add("SystemID", GetType(System.String))
        oDTTrans.Columns.Add("DateTime", GetType(System.DateTime))
        oDTTrans.Columns.Add("UserName", GetType(System.String))
        oDTTrans.Columns.Add("Suffix", GetType(System.String))
        oDTTrans.Columns.Add("RouteID", GetType(System.Int64))
        oDTTrans.Columns.Add("CustomerTixID", GetType(System.String))
        Return oDTTrans
    End Function

    ''' <summary>
    ''' This single Street column is the one QueryDistinctStreetByRouteOpenTicketsStreets fills by
    ''' position 0.
    ''' </summary>
    Private Function CreateStreetDataTable() As DataTable
        Dim oDT As New DataTable
        oDT.Columns.Add("Street", GetType(System.String))
        Return oDT
    End Function

    Private Function CreateStreetFilterDataTable() As DataTable
        Dim oDT As New DataTable
        oDT.Columns.Add("StreetFilter", GetType(System.String))
        Return oDT
    End Function


    ''' <summary>
    ''' A failed Open is only logged and never rethrown. The connection may therefore stay closed,
    ''' and later queries would then log errors of their own.
    ''' </summary>
    Public Sub OpenConnection()
        Try

            sqlCon.Open()
        Catch exc As Exception
            Dim editlog As New ErrorLogger()
            editlog.save_error("Error opening the SQL Connection" & vbCrLf & exc.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Disposes sqlCon after closing it. CloseConnection, by contrast, keeps the object so that
    ''' OpenConnection can be called on it again.
    ''' </summary>
    Public Sub CloseAndDisposeConnection()
        Try
            sqlCon.Close()
            sqlCon.Dispose()
        Catch exc As Exception
            Dim editlog As New ErrorLogger()
            editlog.save_error("Error closing the SQL Connection" & vbCrLf & exc.ToString)
        End Try
    End Sub

    Public Sub CloseConnection()
        Try
            sqlCon.Close()

        Catch exc As Exception
            Dim editlog As New ErrorLogger()
            editlog.save_error("Error closing the SQL Connection" & vbCrLf & exc.ToString)
        End Try
    End Sub


End Class
