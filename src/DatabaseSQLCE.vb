' Gives the partial Database class its SQL Server Compact reads of the RouteData table and its
' deletes on the Transactions table, all issued through the shared sqlCon connection. Five street
' queries fill a table from CreateRouteDataDataTable with one street's rows whose DeliveryStatus
' matches a LIKE pattern. Some of them keep only even or only odd house numbers, and each sorts
' numerically by House, ascending or descending. QueryDistinctUploadedStreetRouteData lists the
' streets behind a status pattern, and four delete methods clear Transactions either wholly or by
' RFID, SystemID and RouteID. Every method logs failures through ErrorLogger rather than
' rethrowing them, so a failed call returns an empty or partial result or False.
Imports System.Data.SqlServerCe

Partial Public Class Database

    ''' <summary>
    ''' Returns every row on the given street, across both sides, with the highest house number
    ''' first. deliverystatus is used as a LIKE pattern, so it may carry % or _ wildcards, while an
    ''' exact status string matches only that status. On any failure the table comes back with
    ''' whatever rows were copied before the error, often none.
    ''' </summary>
    Public Function QueryByStreetHighToLowRouteData(ByVal street As String, ByVal deliverystatus As String) As DataTable
        ' The New instance is replaced by sqlCon.CreateCommand below. It still means sqlCom is
        ' never Nothing when Finally calls Dispose, even if CreateCommand itself throws.
        Dim sqlCom As New SqlCeCommand
        Dim sqlRs As SqlCeResultSet = Nothing
        ' Built before Try so the function always has a table to return, with the column layout
        ' that the row mapping below expects.
        Dim dtHighToLowRouteData As DataTable = CreateRouteDataDataTable()
        Try
            sqlCom = sqlCon.CreateCommand
            sqlCom.CommandTimeout = 0
            ' The SELECT order fixes the ordinals read below: CartSize 0, CartType 1, TicketStatus
            ' 2, House 3, RFID 4, RouteID 5, ServiceType 6, Street 7, Unit 8, SystemID 9,
            ' CustomerTixID 10. Street is selected but never copied. Casting House to numeric
            ' makes the sort numeric, so houses 98, 100 and 102 come out as 102, 100, 98, where a
            ' text sort would put 98 first. Reordering or inserting columns here shifts every
            ' sqlRs.Item index.
            sqlCom.CommandText = "SELECT CartSize, CartType, DeliveryStatus As TicketStatus, House, RFID, RouteID, ServiceType, Street, Suffix As Unit, SystemID,CustomerTixID " & _
                                 "FROM RouteData " & _
                                 "WHERE (Street = @Street) AND (DeliveryStatus LIKE @DeliveryStatus) " & _
                                 "ORDER BY CAST(House AS numeric) DESC"
            sqlCom.CommandType = CommandType.Text
            Dim drHighToLowRouteData As DataRow
            ' Values travel as parameters, so quotes or wildcard characters in street are compared
            ' literally against Street instead of changing the SQL.
            Dim sqlPam_street As New SqlCeParameter
            sqlPam_street.ParameterName = "@Street"
            sqlPam_street.DbType = DbType.String
            sqlPam_street.Value = street
            sqlCom.Parameters.Add(sqlPam_street)
            Dim sqlPam_deliverystatus As New SqlCeParameter
            sqlPam_deliverystatus.ParameterName = "@DeliveryStatus"
            sqlPam_deliverystatus.DbType = DbType.String
            sqlPam_deliverystatus.Value = deliverystatus
            sqlCom.Parameters.Add(sqlPam_deliverystatus)
            ' None asks for a plain forward-only, read-only result set, which is all the single
            ' pass below needs.
            sqlRs = sqlCom.ExecuteResultSet(ResultSetOptions.None)
            While sqlRs.Read
                ' Each result row is copied by position into a new DataRow whose column order
                ' differs from the SELECT. For example, result ordinal 3 (House) lands in column 0
                ' and ordinal 8 (Unit) in column 1. These indexes must stay in step with both the
                ' SELECT list and the columns CreateRouteDataDataTable defines.
                drHighToLowRouteData = dtHighToLowRouteData.NewRow
                drHighToLowRouteData.Item(0) = sqlRs.Item(3) 'House
                drHighToLowRouteData.Item(1) = sqlRs.Item(8) 'Unit
                drHighToLowRouteData.Item(2) = sqlRs.Item(6) 'ServiceType
                drHighToLowRouteData.Item(3) = sqlRs.Item(2) 'DeliveryStatus
                drHighToLowRouteData.Item(4) = sqlRs.Item(0) 'CartSize
                drHighToLowRouteData.Item(5) = sqlRs.Item(1) 'CartType
                drHighToLowRouteData.Item(6) = sqlRs.Item(9) 'SystemID
                drHighToLowRouteData.Item(7) = sqlRs.Item(4) 'RFID
                drHighToLowRouteData.Item(8) = sqlRs.Item(5) 'RouteID
                drHighToLowRouteData.Item(9) = sqlRs.Item(10) 'CustomerTixID
                ' Rows are added one at a time, so a failure mid-loop leaves the earlier rows in
                ' the returned table.
                dtHighToLowRouteData.Rows.Add(drHighToLowRouteData)
            End While
            ' Closing here releases the result set on the success path; the Finally block covers
            ' the path where Read or a copy throws first.
            sqlRs.Close()
            sqlRs.Dispose()
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetHighToLowRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetHighToLowRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            ' Runs on every path. sqlRs stays Nothing if the command failed before
            ' ExecuteResultSet returned, hence the check, while sqlCom always holds an object.
            If sqlRs IsNot Nothing Then sqlRs.Dispose()
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return dtHighToLowRouteData
    End Function

    ''' <summary>
    ''' Uses the same mapping and error handling as QueryByStreetHighToLowRouteData, but keeps only
    ''' even house numbers and lists them lowest first.
    ''' </summary>
    Public Function QueryByStreetEvenRouteData(ByVal street As String, ByVal deliverystatus As String) As DataTable
        Dim sqlCom As New SqlCeCommand
        Dim sqlRs As SqlCeResultSet = Nothing
        Dim dtEvenRouteData As DataTable = CreateRouteDataDataTable()
        Try
            sqlCom = sqlCon.CreateCommand
            sqlCom.CommandTimeout = 0
            ' The parity test floors House to its whole part before taking the remainder. So a
            ' House of 12.5 counts as 12 and is kept as even, while 13 gives 13 % 2 = 1 and is
            ' dropped. Sorting is ascending and numeric, giving 2, 10, 12 rather than the text
            ' order 10, 12, 2.
            sqlCom.CommandText = "SELECT CartSize, CartType, DeliveryStatus As TicketStatus, House, RFID, RouteID, ServiceType, Street, Suffix As Unit, SystemID, CustomerTixID " & _
                                 "FROM RouteData " & _
                                 "WHERE (Street = @Street) AND (DeliveryStatus LIKE @DeliveryStatus) AND (CAST(FLOOR(House) AS integer) % 2 = 0) " & _
                                 "ORDER BY CAST(House AS numeric)"
            sqlCom.CommandType = CommandType.Text
            Dim drEvenRouteData As DataRow
            Dim sqlPam_street As New SqlCeParameter
            sqlPam_street.ParameterName = "@Street"
            sqlPam_street.DbType = DbType.String
            sqlPam_street.Value = street
            sqlCom.Parameters.Add(sqlPam_street)
            Dim sqlPam_deliverystatus As New SqlCeParameter
            sqlPam_deliverystatus.ParameterName = "@DeliveryStatus"
            sqlPam_deliverystatus.DbType = DbType.String
            sqlPam_deliverystatus.Value = deliverystatus
            sqlCom.Parameters.Add(sqlPam_deliverystatus)
            sqlRs = sqlCom.ExecuteResultSet(ResultSetOptions.None)
            While sqlRs.Read
                drEvenRouteData = dtEvenRouteData.NewRow
                drEvenRouteData.Item(0) = sqlRs.Item(3) 'House
                drEvenRouteData.Item(1) = sqlRs.Item(8) 'Unit
                drEvenRouteData.Item(2) = sqlRs.Item(6) 'ServiceType
                drEvenRouteData.Item(3) = sqlRs.Item(2) 'DeliveryStatus
                drEvenRouteData.Item(4) = sqlRs.Item(0) 'CartSize
                drEvenRouteData.Item(5) = sqlRs.Item(1) 'CartType
                drEvenRouteData.Item(6) = sqlRs.Item(9) 'SystemID
                drEvenRouteData.Item(7) = sqlRs.Item(4) 'RFID
                drEvenRouteData.Item(8) = sqlRs.Item(5) 'RouteID
                drEvenRouteData.Item(9) = sqlRs.Item(10) 'CustomerTixID
                dtEvenRouteData.Rows.Add(drEvenRouteData)
            End While
            sqlRs.Close()
            sqlRs.Dispose()
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetEvenRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetEvenRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            If sqlRs IsNot Nothing Then sqlRs.Dispose()
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return dtEvenRouteData
    End Function

    ''' <summary>
    ''' Returns even house numbers on the street from highest to lowest, with the same column
    ''' mapping and error handling as the other street queries.
    ''' </summary>
    Public Function QueryByStreetEvenHighToLowRouteData(ByVal street As String, ByVal deliverystatus As String) As DataTable
        Dim sqlCom As New SqlCeCommand
        Dim sqlRs As SqlCeResultSet = Nothing
        Dim dtHighToLowEvenRouteData As DataTable = CreateRouteDataDataTable()
        Try
            sqlCom = sqlCon.CreateCommand
            sqlCom.CommandTimeout = 0
            ' Only the DESC on the ORDER BY differs from QueryByStreetEvenRouteData, so the
            ' example there comes out as 12, 10, 2.
            sqlCom.CommandText = "SELECT CartSize, CartType, DeliveryStatus As TicketStatus, House, RFID, RouteID, ServiceType, Street, Suffix As Unit, SystemID, CustomerTixID " & _
                                 "FROM RouteData " & _
                                 "WHERE (Street = @Street) AND (DeliveryStatus LIKE @DeliveryStatus) AND (CAST(FLOOR(House) AS integer) % 2 = 0) " & _
                                 "ORDER BY CAST(House AS numeric) DESC"
            sqlCom.CommandType = CommandType.Text
            Dim drHighToLowEvenRouteData As DataRow
            Dim sqlPam_street As New SqlCeParameter
            sqlPam_street.ParameterName = "@Street"
            sqlPam_street.DbType = DbType.String
            sqlPam_street.Value = street
            sqlCom.Parameters.Add(sqlPam_street)
            Dim sqlPam_deliverystatus As New SqlCeParameter
            sqlPam_deliverystatus.ParameterName = "@DeliveryStatus"
            sqlPam_deliverystatus.DbType = DbType.String
            sqlPam_deliverystatus.Value = deliverystatus
            sqlCom.Parameters.Add(sqlPam_deliverystatus)
            sqlRs = sqlCom.ExecuteResultSet(ResultSetOptions.None)
            While sqlRs.Read
                drHighToLowEvenRouteData = dtHighToLowEvenRouteData.NewRow
                drHighToLowEvenRouteData.Item(0) = sqlRs.Item(3) 'House
                drHighToLowEvenRouteData.Item(1) = sqlRs.Item(8) 'Unit
                drHighToLowEvenRouteData.Item(2) = sqlRs.Item(6) 'ServiceType
                drHighToLowEvenRouteData.Item(3) = sqlRs.Item(2) 'DeliveryStatus
                drHighToLowEvenRouteData.Item(4) = sqlRs.Item(0) 'CartSize
                drHighToLowEvenRouteData.Item(5) = sqlRs.Item(1) 'CartType
                drHighToLowEvenRouteData.Item(6) = sqlRs.Item(9) 'SystemID
                drHighToLowEvenRouteData.Item(7) = sqlRs.Item(4) 'RFID
                drHighToLowEvenRouteData.Item(8) = sqlRs.Item(5) 'RouteID
                drHighToLowEvenRouteData.Item(9) = sqlRs.Item(10) 'CustomerTixID
                dtHighToLowEvenRouteData.Rows.Add(drHighToLowEvenRouteData)
            End While
            sqlRs.Close()
            sqlRs.Dispose()
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetEvenHighToLowRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetEvenHighToLowRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            If sqlRs IsNot Nothing Then sqlRs.Dispose()
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return dtHighToLowEvenRouteData
    End Function

    ''' <summary>
    ''' Returns odd house numbers on the street, lowest first, with the same column mapping and
    ''' error handling as the other street queries.
    ''' </summary>
    Public Function QueryByStreetOddRouteData(ByVal street As String, ByVal deliverystatus As String) As DataTable
        Dim sqlCom As New SqlCeCommand
        Dim sqlRs As SqlCeResultSet = Nothing
        Dim dtOddRouteData As DataTable = CreateRouteDataDataTable()
        Try
            sqlCom = sqlCon.CreateCommand
            sqlCom.CommandTimeout = 0
            ' Keeps rows whose floored House leaves remainder 1, so 7 (7 % 2 = 1) and 7.5 (floored
            ' to 7) are kept while 8 is not.
            sqlCom.CommandText = "SELECT CartSize, CartType, DeliveryStatus As TicketStatus, House, RFID, RouteID, ServiceType, Street, Suffix As Unit, SystemID, CustomerTixID " & _
                                 "FROM RouteData " & _
                                 "WHERE (Street = @Street) AND (DeliveryStatus LIKE @DeliveryStatus) AND (CAST(FLOOR(House) AS integer) % 2 = 1) " & _
                                 "ORDER BY CAST(House AS numeric)"
            sqlCom.CommandType = CommandType.Text
            Dim drOddRouteData As DataRow
            Dim sqlPam_street As New SqlCeParameter
            sqlPam_street.ParameterName = "@Street"
            sqlPam_street.DbType = DbType.String
            sqlPam_street.Value = street
            sqlCom.Parameters.Add(sqlPam_street)
            Dim sqlPam_deliverystatus As New SqlCeParameter
            sqlPam_deliverystatus.ParameterName = "@DeliveryStatus"
            sqlPam_deliverystatus.DbType = DbType.String
            sqlPam_deliverystatus.Value = deliverystatus
            sqlCom.Parameters.Add(sqlPam_deliverystatus)
            sqlRs = sqlCom.ExecuteResultSet(ResultSetOptions.None)
            While sqlRs.Read
                drOddRouteData = dtOddRouteData.NewRow
                drOddRouteData.Item(0) = sqlRs.Item(3) 'House
                drOddRouteData.Item(1) = sqlRs.Item(8) 'Unit
                drOddRouteData.Item(2) = sqlRs.Item(6) 'ServiceType
                drOddRouteData.Item(3) = sqlRs.Item(2) 'DeliveryStatus
                drOddRouteData.Item(4) = sqlRs.Item(0) 'CartSize
                drOddRouteData.Item(5) = sqlRs.Item(1) 'CartType
                drOddRouteData.Item(6) = sqlRs.Item(9) 'SystemID
                drOddRouteData.Item(7) = sqlRs.Item(4) 'RFID
                drOddRouteData.Item(8) = sqlRs.Item(5) 'RouteID
                drOddRouteData.Item(9) = sqlRs.Item(10) 'CustomerTixID
                dtOddRouteData.Rows.Add(drOddRouteData)
            End While
            sqlRs.Close()
            sqlRs.Dispose()
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetOddRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetOddRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            If sqlRs IsNot Nothing Then sqlRs.Dispose()
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return dtOddRouteData
    End Function

    ''' <summary>
    ''' Returns odd house numbers on the street from highest to lowest; only the DESC sort separates
    ''' it from QueryByStreetOddRouteData.
    ''' </summary>
    Public Function QueryByStreetOddHighToLowRouteData(ByVal street As String, ByVal deliverystatus As String) As DataTable
        Dim sqlCom As New SqlCeCommand
        Dim sqlRs As SqlCeResultSet = Nothing
        Dim dtHighToLowOddRouteData As DataTable = CreateRouteDataDataTable()
        Try
            sqlCom = sqlCon.CreateCommand
            sqlCom.CommandTimeout = 0
            sqlCom.CommandText = "SELECT CartSize, CartType, DeliveryStatus As TicketStatus, House, RFID, RouteID, ServiceType, Street, Suffix As Unit, SystemID, CustomerTixID " & _
                                 "FROM RouteData " & _
                                 "WHERE (Street = @Street) AND (DeliveryStatus LIKE @DeliveryStatus) AND (CAST(FLOOR(House) AS integer) % 2 = 1) " & _
                                 "ORDER BY CAST(House AS numeric) DESC"
            sqlCom.CommandType = CommandType.Text
            Dim drHighToLowOddRouteData As DataRow
            Dim sqlPam_street As New SqlCeParameter
            sqlPam_street.ParameterName = "@Street"
            sqlPam_street.DbType = DbType.String
            sqlPam_street.Value = street
            sqlCom.Parameters.Add(sqlPam_street)
            Dim sqlPam_deliverystatus As New SqlCeParameter
            sqlPam_deliverystatus.ParameterName = "@DeliveryStatus"
            sqlPam_deliverystatus.DbType = DbType.String
            sqlPam_deliverystatus.Value = deliverystatus
            sqlCom.Parameters.Add(sqlPam_deliverystatus)
            sqlRs = sqlCom.ExecuteResultSet(ResultSetOptions.None)
            While sqlRs.Read
                drHighToLowOddRouteData = dtHighToLowOddRouteData.NewRow
                drHighToLowOddRouteData.Item(0) = sqlRs.Item(3) 'House
                drHighToLowOddRouteData.Item(1) = sqlRs.Item(8) 'Unit
                drHighToLowOddRouteData.Item(2) = sqlRs.Item(6) 'ServiceType
                drHighToLowOddRouteData.Item(3) = sqlRs.Item(2) 'DeliveryStatus
                drHighToLowOddRouteData.Item(4) = sqlRs.Item(0) 'CartSize
                drHighToLowOddRouteData.Item(5) = sqlRs.Item(1) 'CartType
                drHighToLowOddRouteData.Item(6) = sqlRs.Item(9) 'SystemID
                drHighToLowOddRouteData.Item(7) = sqlRs.Item(4) 'RFID
                drHighToLowOddRouteData.Item(8) = sqlRs.Item(5) 'RouteID
                drHighToLowOddRouteData.Item(9) = sqlRs.Item(10) 'CustomerTixID
                dtHighToLowOddRouteData.Rows.Add(drHighToLowOddRouteData)
            End While
            sqlRs.Close()
            sqlRs.Dispose()
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetOddHighToLowRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("QueryByStreetOddHighToLowRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            If sqlRs IsNot Nothing Then sqlRs.Dispose()
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return dtHighToLowOddRouteData
    End Function

    ''' <summary>
    ''' Returns each Street value once among the rows whose DeliveryStatus matches the LIKE pattern.
    ''' No ORDER BY is given, so the list order is whatever the engine produces and should not be
    ''' relied on. Returns an empty list when nothing matches or the query fails before the first
    ''' read.
    ''' </summary>
    Public Function QueryDistinctUploadedStreetRouteData(ByVal deliverystatus As String) As List(Of String)
        Dim sqlCom As New SqlCeCommand
        Dim sqlRs As SqlCeResultSet = Nothing
        Dim lstDistinctStreetList As New List(Of String)
        Try
            sqlCom = sqlCon.CreateCommand
            sqlCom.CommandTimeout = 0
            sqlCom.CommandText = "SELECT DISTINCT Street " & _
                                 "FROM RouteData " & _
                                 "WHERE (DeliveryStatus LIKE @DeliveryStatus)"
            sqlCom.CommandType = CommandType.Text
            Dim sqlPam_deliverystatus As New SqlCeParameter
            sqlPam_deliverystatus.ParameterName = "@DeliveryStatus"
            sqlPam_deliverystatus.DbType = DbType.String
            sqlPam_deliverystatus.Value = deliverystatus
            sqlCom.Parameters.Add(sqlPam_deliverystatus)
            sqlRs = sqlCom.ExecuteResultSet(ResultSetOptions.None)
            While sqlRs.Read
                ' Reads ordinal 0 as a string. A NULL Street makes GetString throw, which lands in
                ' the general Catch and returns only the streets gathered before it.
                lstDistinctStreetList.Add(sqlRs.GetString(0))
            End While
            sqlRs.Close()
            sqlRs.Dispose()
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("QueryDistinctUploadedStreetRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("QueryDistinctUploadedStreetRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            If sqlRs IsNot Nothing Then sqlRs.Dispose()
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return lstDistinctStreetList
    End Function

    ''' <summary>
    ''' Removes every row from Transactions. The result is True whenever the statement ran,
    ''' including when the table was already empty, and False only when an exception was caught and
    ''' logged.
    ''' </summary>
    Public Function DeleteAllTransactions() As Boolean
        Dim sqlCom As New SqlCeCommand
        Dim result As Boolean = False
        Try
            sqlCom = sqlCon.CreateCommand()
            sqlCom.CommandTimeout = 0
            sqlCom.CommandText = "DELETE FROM Transactions"
            sqlCom.CommandType = CommandType.Text
            ' The affected-row count is discarded, so the Boolean reports that the command
            ' executed, not how many rows went.
            sqlCom.ExecuteNonQuery()
            result = True
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("DeleteAllTransactions SQLCE Exception: " & vbNewLine & ex.Message)
            result = False
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("DeleteAllTransactions Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            ' No result set is opened here, so only the command needs disposing, on every path.
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes every Transactions row with the given RFID, whatever its SystemID or RouteID.
    ''' Returns True even when no row matched.
    ''' </summary>
    Public Function DeleteByRFIDTransactions(ByVal rfid As String) As Boolean
        Dim sqlCom As New SqlCeCommand
        Dim result As Boolean = False
        Try
            sqlCom = sqlCon.CreateCommand()
            sqlCom.CommandTimeout = 0
            sqlCom.CommandText = "DELETE FROM Transactions " & _
                                 "WHERE (RFID = @RFID)"
            sqlCom.CommandType = CommandType.Text
            Dim sqlPam_rfid As New SqlCeParameter
            sqlPam_rfid.ParameterName = "@RFID"
            sqlPam_rfid.DbType = DbType.String
            sqlPam_rfid.Value = rfid
            sqlCom.Parameters.Add(sqlPam_rfid)
            sqlCom.ExecuteNonQuery()
            result = True
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("DeleteByRFIDTransactions SQLCE Exception: " & vbNewLine & ex.Message)
            result = False
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("DeleteByRFIDTransactions Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' All three values must match for a row to go, so this is narrower than
    ''' DeleteByRFIDTransactions. A row with the right RFID and SystemID but another RouteID is
    ''' kept. Returns True when the statement ran, even if it removed nothing.
    ''' </summary>
    Public Function DeleteByRFIDAndSystemIDTransactions(ByVal rfid As String, ByVal systemid As String, ByVal routeid As Long) As Boolean
        Dim sqlCom As New SqlCeCommand
        Dim result As Boolean = False
        Try
            sqlCom = sqlCon.CreateCommand()
            sqlCom.CommandTimeout = 0
            sqlCom.CommandText = "DELETE FROM Transactions " & _
                                 "WHERE (RFID = @RFID) AND (SystemID = @SystemID) AND (RouteID = @RouteID)"
            sqlCom.CommandType = CommandType.Text
            Dim sqlPam_rfid As New SqlCeParameter
            sqlPam_rfid.ParameterName = "@RFID"
            sqlPam_rfid.DbType = DbType.String
            sqlPam_rfid.Value = rfid
            sqlCom.Parameters.Add(sqlPam_rfid)
            Dim sqlPam_SystemID As New SqlCeParameter
            sqlPam_SystemID.ParameterName = "@SystemID"
            sqlPam_SystemID.DbType = DbType.String
            sqlPam_SystemID.Value = systemid
            sqlCom.Parameters.Add(sqlPam_SystemID)
            Dim sqlPam_RouteID As New SqlCeParameter
            sqlPam_RouteID.ParameterName = "@RouteID"
            ' Int64 matches the Long argument, so the route id is passed without narrowing.
            sqlPam_RouteID.DbType = DbType.Int64
            sqlPam_RouteID.Value = routeid
            sqlCom.Parameters.Add(sqlPam_RouteID)
            sqlCom.ExecuteNonQuery()
            result = True
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("DeleteByRFIDAndSystemIDTransactions SQLCE Exception: " & vbNewLine & ex.Message)
            result = False
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("DeleteByRFIDAndSystemIDTransactions Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes every Transactions row for one SystemID and RouteID pair regardless of RFID, so all
    ''' RFIDs recorded under that pair go together. Returns True when the statement ran, even if
    ''' nothing matched, and False after a logged exception.
    ''' </summary>
    Public Function DeleteBySystemIDandRouteIDTransactions(ByVal systemid As String, ByVal routeid As Long) As Boolean
        Dim sqlCom As New SqlCeCommand
        Dim result As Boolean = False
        Try
            sqlCom = sqlCon.CreateCommand()
            sqlCom.CommandTimeout = 0
            sqlCom.CommandText = "DELETE FROM Transactions " & _
                                 "WHERE (SystemID = @SystemID) AND (RouteID = @RouteID)"
            sqlCom.CommandType = CommandType.Text
            Dim sqlPam_SystemID As New SqlCeParameter
            sqlPam_SystemID.ParameterName = "@SystemID"
            sqlPam_SystemID.DbType = DbType.String
            sqlPam_SystemID.Value = systemid
            sqlCom.Parameters.Add(sqlPam_SystemID)
            Dim sqlPam_RouteID As New SqlCeParameter
            sqlPam_RouteID.ParameterName = "@RouteID"
            sqlPam_RouteID.DbType = DbType.Int64
            sqlPam_RouteID.Value = routeid
            sqlCom.Parameters.Add(sqlPam_RouteID)
            sqlCom.ExecuteNonQuery()
            result = True
        Catch ex As SqlCeException
            Dim err As New ErrorLogger
            err.save_error("DeleteBySystemIDandRouteIDTransactions SQLCE Exception: " & vbNewLine & ex.Message)
            result = False
        Catch ex As Exception
            Dim err As New ErrorLogger
            err.save_error("DeleteBySystemIDandRouteIDTransactions Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlCom.Dispose()
            sqlCom = Nothing
        End Try
        Return result
    End Function

End Class
