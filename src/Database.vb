' Keeps one SQL Server Compact connection to SQLMobileDB.sdf, a file in the program's own folder,
' and runs every query for the Inventory, RouteData and Streets tables over it. The constructor
' builds that connection and opens it, so an instance must be created before any query method is
' called. Each query method borrows the shared connection through CreateCommand or SqlCeBulkCopy,
' passes values as named parameters, and disposes its command and reader in Finally. The query
' methods catch exceptions, send them to ErrorLogger and return a default value (False, 0, "" or
' an empty result) instead of throwing. Archive works beside all this: it copies the database file
' to a backup named with a timestamp.
Imports System.Data.SqlServerCe
Imports ErikEJ.SqlCe
Imports System.IO
Partial Public Class Database


    ''' <summary>
    ''' Returned by RouteDataTableIndexes as this same instance, so callers can add to or clear it
    ''' but cannot replace it.
    ''' </summary>
    Private lstRouteDataTableIndexes As New List(Of String)

#Region "VARIABLE DECLARATIONS"
    ''' <summary>
    ''' Location is the path of the running assembly, and GetDirectoryName strips the file name, so
    ''' the database is expected to sit beside the program.
    ''' </summary>
    Private startuppath As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) 'Path to current running application
    ''' <summary>
    ''' Field initializers run in declaration order, so startuppath is already set here; with
    ''' startuppath "\Program Files\Cart Manager" this yields "Data Source=\Program Files\Cart
    ''' Manager\SQLMobileDB.sdf".
    ''' </summary>
    Dim ConnectionString As String = "Data Source=" & (startuppath & "\SQLMobileDB.sdf")
    Dim exStreet As String = ""
    ''' <summary>
    ''' Created once in New and shared by every command and bulk copy in the class, so all queries
    ''' on one instance use the same open connection.
    ''' </summary>
    Private sqlCon As SqlCeConnection

#End Region


#Region "FUNCTIONS/SUBROUTINES"
    ''' <summary>
    ''' Copies the database file to an archive folder picked by where the program runs; if the
    ''' database file does not exist, nothing happens. Archive has no Try, so any IO error, such as
    ''' a backup of the same name already existing, goes straight to the caller.
    ''' </summary>
    Public Sub Archive()

        Dim CurrentDateTime As String = frmMain.CurrentDateTime
        ' These three replacements turn the timestamp into text that is valid in a file name, so a
        ' value shaped like "a/b/c d:e:f" becomes "a-b-c_d_e_f".
        CurrentDateTime = Replace(CurrentDateTime, "/", "-")
        CurrentDateTime = Replace(CurrentDateTime, " ", "_")
        CurrentDateTime = Replace(CurrentDateTime, ":", "_")

        Dim DBPath As String
        DBPath = (startuppath & "\SQLMobileDB.sdf")
        Dim BackupPath As String
        ' The copy and the folder setup only run when the live database file is present.
        If System.IO.File.Exists(DBPath) = True Then

            ' The comparison is an exact, case-sensitive string match on the folder, so a path
            ' that differs in case or has a trailing backslash falls to the Else branch.
            If startuppath = "\Program Files\handheld_rfid" Then
                If Not System.IO.Directory.Exists("\CLDBArchive") Then
                    System.IO.Directory.CreateDirectory("\CLDBArchive")
                End If
                BackupPath = "\CLDBArchive" & "\SQLMobileDB" + CurrentDateTime + ".sdf"

            ElseIf startuppath = "\Program Files\Cart Manager" Then
                If Not System.IO.Directory.Exists("\CLDBArchive") Then
                    System.IO.Directory.CreateDirectory("\CLDBArchive")
                End If
                BackupPath = "\CLDBArchive" & "\SQLMobileDB" + CurrentDateTime + ".sdf"

            ElseIf startuppath = "\SD Card\RalvoTec\RalvoTec Program Files" Then
                If Not System.IO.Directory.Exists("\SD Card\CLDBArchive") Then
                    System.IO.Directory.CreateDirectory("\SD Card\CLDBArchive")
                End If
                BackupPath = "\SD Card\CLDBArchive" & "\SQLMobileDB" + CurrentDateTime + ".sdf"

            ElseIf startuppath = "\Flash Disk\Start\HardReset\RalvoTec\RalvoTec Program Files" Then
                If Not System.IO.Directory.Exists("\Flash Disk\Start\HardReset\CLDBArchive") Then
                    System.IO.Directory.CreateDirectory("\Flash Disk\Start\HardReset\CLDBArchive")
                End If
                BackupPath = "\Flash Disk\Start\HardReset\CLDBArchive" & "\SQLMobileDB" + CurrentDateTime + ".sdf"
            Else
                ' CreateDirectory does nothing when the folder already exists, so this branch can
                ' skip the Exists check that the other branches make.
                System.IO.Directory.CreateDirectory("\CLDBArchive")
                BackupPath = "\CLDBArchive" & "\SQLMobileDB" + CurrentDateTime + ".sdf"
            End If

            ' The two-argument File.Copy does not overwrite, so two archives made with the same
            ' timestamp text make the second copy throw.
            File.Copy(DBPath, BackupPath)
        End If

    End Sub

    Public ReadOnly Property RouteDataTableIndexes As List(Of String)
        Get
            Return Me.lstRouteDataTableIndexes
        End Get
    End Property

#End Region

#Region "INITIALIZE DATABASE FUNCTIONS"
    ''' <summary>
    ''' Create a new database connection.
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        ' The connection string comes from the field initializers above, so the path is fixed when
        ' the object is built.
        sqlCon = New SqlCeConnection(ConnectionString)
        ' Opening here means the instance holds a live connection for its whole lifetime instead
        ' of opening one per query.
        OpenConnection()
    End Sub

#End Region

#Region "INVENTORY FUNCTIONS"

    ''' <summary>
    ''' Returns how many Inventory rows have a non-null RFID; 0 means either an empty table or a
    ''' failed query, and the two cannot be told apart from the result.
    ''' </summary>
    Public Function QueryRFIDCountInventory() As Long
        Dim sqlcmd As New SqlCeCommand
        Dim dr As SqlCeDataReader = Nothing
        Dim count As Long = 0
        Try
            ' Creating the command from sqlCon binds it to the shared, already opened connection.
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            sqlcmd.CommandText = "SELECT COUNT(RFID) From Inventory"
            sqlcmd.CommandType = CommandType.Text

            dr = sqlcmd.ExecuteReader()
            If dr.Read Then

                ' COUNT returns a single row with a single integer column, which CLng widens to
                ' the Long return type.
                count = CLng(dr(0))

            End If
            dr.Close()
            ' Setting dr to Nothing after a normal close stops Finally from disposing it again; if
            ' an exception left the reader open, Finally disposes it.
            dr = Nothing

        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("QueryInventoryRFIDCount SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("QueryInventoryRFIDCount Exception: " & vbNewLine & ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return count
    End Function

    ''' <summary>
    ''' Removes every Inventory row; True only means the statement ran without an exception, even
    ''' when no rows were there to delete.
    ''' </summary>
    Public Function DeleteInventory() As Boolean
        Dim sqlcmd As New SqlCeCommand
        Dim result As Boolean = False

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            sqlcmd.CommandText = "DELETE FROM Inventory"
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.ExecuteNonQuery()
            result = True

        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("DeleteInventory Error: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Adds one Inventory row in which every column, including Date, is sent as a string parameter;
    ''' False means the insert threw and was logged.
    ''' </summary>
    Public Function InsertInventory(rfid As String, cartSize As String, CartType As String, InventoryStatus As String, InventoryLocation As String, timeDate As String) As Boolean
        'This function inserts a new record into the database.
        Dim sqlcmd As New SqlCeCommand
        Dim result As Boolean = False
        Dim RFIDParam As New SqlCeParameter
        Dim InventoryStatusParam As New SqlCeParameter
        Dim cartSizeParam As New SqlCeParameter
        Dim CartTypeParam As New SqlCeParameter
        Dim InventoryLocationParam As New SqlCeParameter
        Dim DateParam As New SqlCeParameter

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' The parameters are matched by name, so the order in which they are added below does
            ' not have to follow the column list.
            sqlcmd.CommandText = "Insert INTO Inventory (RFID, InventoryStatus, CartSize, CartType, InventoryLocation, Date) VALUES (@RFID,@invStatus,@size,@type,@invLocation,@date)"
            sqlcmd.CommandType = CommandType.Text

            RFIDParam.ParameterName = "@RFID"
            RFIDParam.DbType = DbType.String
            RFIDParam.Value = rfid
            sqlcmd.Parameters.Add(RFIDParam)

            InventoryStatusParam.ParameterName = "@invStatus"
            InventoryStatusParam.DbType = DbType.String
            InventoryStatusParam.Value = InventoryStatus
            sqlcmd.Parameters.Add(InventoryStatusParam)

            cartSizeParam.ParameterName = "@size"
            cartSizeParam.DbType = DbType.String
            cartSizeParam.Value = cartSize
            sqlcmd.Parameters.Add(cartSizeParam)

            CartTypeParam.ParameterName = "@type"
            CartTypeParam.DbType = DbType.String
            CartTypeParam.Value = CartType
            sqlcmd.Parameters.Add(CartTypeParam)

            InventoryLocationParam.ParameterName = "@invLocation"
            InventoryLocationParam.DbType = DbType.String
            InventoryLocationParam.Value = InventoryLocation
            sqlcmd.Parameters.Add(InventoryLocationParam)

            DateParam.ParameterName = "@date"
            DateParam.DbType = DbType.String
            DateParam.Value = timeDate
            sqlcmd.Parameters.Add(DateParam)

            ' No duplicate check is made here; callers that need unique tags call
            ' QueryDuplicateRFIDInventory first.
            sqlcmd.ExecuteNonQuery()
            result = True

        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("InsertInventory SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
            result = False
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("InsertInventory Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Checks if RFID is already tagged for inventory.
    ''' </summary>
    ''' <param name="rfid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function QueryDuplicateRFIDInventory(rfid As String) As Boolean
        Dim sqlcmd As New SqlCeCommand
        Dim dr As SqlCeDataReader = Nothing
        Dim verdict As Boolean = False

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' Only whether a first row exists matters; the value read is just checked for blank.
            sqlcmd.CommandText = "SELECT RFID FROM Inventory WHERE RFID = @RFID"
            sqlcmd.CommandType = CommandType.Text
            Dim idParam As New SqlCeParameter
            idParam.ParameterName = "@RFID"
            idParam.DbType = System.Data.DbType.String
            idParam.Value = rfid
            sqlcmd.Parameters.Add(idParam)
            dr = sqlcmd.ExecuteReader()
            If dr.Read Then
                ' A matching row whose RFID reads as empty text (DBNull.ToString is also empty)
                ' counts as not a duplicate.
                If dr(0).ToString <> "" Then
                    'rfid is in the database, duplicate exists.
                    verdict = True
                Else
                    'rfid is not in the database, first occurence.
                    verdict = False
                End If
            End If
            dr.Close()
            dr = Nothing
        Catch sqlCeEx As SqlCeException
            ' On a failure the verdict is False, so a caller would treat the tag as a first
            ' occurrence.
            verdict = False
            Dim errLog As New ErrorLogger
            errLog.save_error("QueryDuplicateRFID SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
        Catch ex As Exception
            verdict = False
            Dim errLog As New ErrorLogger
            errLog.save_error("QueryDuplicateRFID Exception: " & vbNewLine & ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return verdict
    End Function

    ''' <summary>
    ''' Get all the Inventory Scans in the database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function QueryAllTagsInventory() As DataTable
        ' Returns every Inventory row copied into a detached DataTable, so the reader is closed
        ' before the caller sees the data.
        Dim sqlcmd As New SqlCeCommand
        Dim dr As SqlCeResultSet = Nothing
        Dim results As New DataTable

        ' The schema is built before the query runs, so after a failure the caller still gets a
        ' table with these six columns and no rows.
        results.Columns.Add("RFID")
        results.Columns.Add("InventoryStatus")
        results.Columns.Add("CartSize")
        results.Columns.Add("CartType")
        results.Columns.Add("InventoryLocation")
        results.Columns.Add("Date")

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            sqlcmd.CommandText = "SELECT * FROM Inventory"
            sqlcmd.CommandType = CommandType.Text
            ' ResultSetOptions.None gives a forward-only, read-only result set, which is enough
            ' for a single pass.
            dr = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            Dim r As DataRow
            Dim cntr As Integer = 0

            While dr.Read
                r = results.NewRow()
                ' Values are copied column by column by name, so a column added to Inventory does
                ' not appear here until a line is added.
                r("RFID") = dr("RFID")
                r("InventoryStatus") = dr("InventoryStatus")
                r("CartSize") = dr("CartSize")
                r("CartType") = dr("CartType")
                r("InventoryLocation") = dr("InventoryLocation")
                r("Date") = dr("Date")

                results.Rows.Add(r)
            End While
            dr.Close()
            dr = Nothing
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("QueryAllTags SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("QueryAllTags Exception: " & vbNewLine & ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try

        Return results
    End Function

#End Region

#Region "ROUTE DATA FUNCTIONS"

    ''' <summary>
    ''' Returns the DeliveryStatus of the first RouteData row with this SystemID in upper case, for
    ''' example "completed" comes back as "COMPLETED"; "" means there is no such row or the lookup
    ''' failed.
    ''' </summary>
    Public Function QuerySystemIDExistsRouteData(systemid As String) As String
        Dim sqlcmd As New SqlCeCommand
        Dim dr As SqlCeResultSet = Nothing
        Dim result As String = ""
        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            sqlcmd.CommandText = "SELECT DeliveryStatus FROM RouteData WHERE SystemID = @SystemID"
            sqlcmd.CommandType = CommandType.Text

            Dim systemidParam As New SqlCeParameter
            systemidParam.ParameterName = "@SystemID"
            systemidParam.DbType = System.Data.DbType.String
            systemidParam.Value = systemid
            sqlcmd.Parameters.Add(systemidParam)

            dr = sqlcmd.ExecuteResultSet(ResultSetOptions.None)
            If dr.Read Then
                ' GetString throws on a NULL DeliveryStatus; the general Catch logs that, and the
                ' method returns "".
                result = dr.GetString(0).ToUpper
            End If
            dr.Close()
            dr.Dispose()
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("QuerySystemIDExistsRouteData SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("QuerySystemIDExistsRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return result
    End Function


    ''' <summary>
    ''' Bulk deposit of routedata in the database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BulkInsertRouteData(data As DataTable) As Boolean
        ' The bulk copy uses the shared open connection and is disposed in Finally whatever the
        ' outcome.
        Dim sqlBulkCopy As New SqlCeBulkCopy(sqlCon)
        Dim result As Boolean = False

        Try

            sqlBulkCopy.DestinationTableName = "RouteData"

            ' Writes the rows of the passed table into RouteData; False means an exception was
            ' logged.
            sqlBulkCopy.WriteToServer(data)
            result = True
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("BulkInsertRoutedata SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
            result = False
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("BulkInsertRoutedata Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlBulkCopy.Dispose()
            sqlBulkCopy = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Bulk deposit of streets in the database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BulkInsertStreets(data As DataTable) As Boolean
        ' Works like BulkInsertRouteData, but the target table is Streets.
        Dim sqlbulk As New SqlCeBulkCopy(sqlCon)
        Dim result As Boolean = False

        Try

            sqlbulk.DestinationTableName = "Streets"

            sqlbulk.WriteToServer(data)
            result = True
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("BulkInsertStreets SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
            result = False
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("BulkInsertStreets Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlbulk.Dispose()
            sqlbulk = Nothing

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes all records in Route Database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteAllRouteData() As Boolean
        ' Clears RouteData completely; this is often run before a fresh bulk insert so rows are
        ' not loaded twice.
        Dim sqlcmd As New SqlCeCommand
        Dim result As Boolean = False

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            sqlcmd.CommandText = "DELETE FROM RouteData"
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.ExecuteNonQuery()
            result = True
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("DeleteAllRouteData SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
            result = False
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("DeleteAllRouteData Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes all blank records in Route Database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteBlankRouteData() As Boolean
        Dim sqlcmd As New SqlCeCommand
        Dim result As Boolean = False

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' COALESCE turns a NULL House into '', so rows whose House is NULL and rows whose
            ' House is empty are both deleted.
            sqlcmd.CommandText = "DELETE FROM RouteData WHERE (COALESCE (House, '') = '')"
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.ExecuteNonQuery()
            result = True
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("DeleteBlankRouteData SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
            result = False
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("DeleteBlankRouteData Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes blank records in Route Database by its Street Name and Service Type.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteBlankByStreetAndServiceType(ByVal street As String, ByVal servicetype As String) As Boolean
        ' A narrower form of DeleteBlankRouteData: it removes only the blank-House rows that match
        ' both the given street and the given service type.
        Dim sqlcmd As New SqlCeCommand
        Dim result As Boolean = False

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' Both Street and ServiceType are compared with =, so rows where either column is NULL
            ' are never deleted by this statement.
            sqlcmd.CommandText = "DELETE FROM RouteData WHERE (COALESCE (House, '') = '') AND (Street = @Street) AND (ServiceType = @ServiceType)"
            sqlcmd.CommandType = CommandType.Text

            Dim streetParam As New SqlCeParameter
            streetParam.ParameterName = "@Street"
            streetParam.DbType = DbType.String
            streetParam.Value = street
            sqlcmd.Parameters.Add(streetParam)

            Dim servicetypeParam As New SqlCeParameter
            servicetypeParam.ParameterName = "@ServiceType"
            servicetypeParam.DbType = DbType.String
            servicetypeParam.Value = servicetype
            sqlcmd.Parameters.Add(servicetypeParam)

            sqlcmd.ExecuteNonQuery()
            result = True
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            ' Errors here are logged with the DeleteBlankRouteData label, the same text the method
            ' above uses.
            errLog.save_error("DeleteBlankRouteData SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
            result = False
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("DeleteBlankRouteData Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes record in Route Database whose DeliveryStatus is COMPLETED or UNSUCCESSFUL.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteDeliveredTicketsRouteData() As Boolean
        Dim sqlcmd As New SqlCeCommand
        Dim result As Boolean = False

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0
            ' Removes finished tickets, so only rows whose status is neither of these two values
            ' stay in RouteData.
            sqlcmd.CommandText = "DELETE FROM RouteData WHERE (DeliveryStatus = @Completed) OR (DeliveryStatus = @Unsuccessful)"
            sqlcmd.CommandType = CommandType.Text

            Dim completedParam As New SqlCeParameter
            Dim unsuccessfulParam As New SqlCeParameter

            completedParam.ParameterName = "@Completed"
            completedParam.DbType = DbType.String
            ' These literals are the same upper-case forms that QuerySystemIDExistsRouteData
            ' returns after calling ToUpper.
            completedParam.Value = "COMPLETED"
            sqlcmd.Parameters.Add(completedParam)

            unsuccessfulParam.ParameterName = "@Unsuccessful"
            unsuccessfulParam.DbType = DbType.String
            unsuccessfulParam.Value = "UNSUCCESSFUL"
            sqlcmd.Parameters.Add(unsuccessfulParam)

            sqlcmd.ExecuteNonQuery()
            result = True
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("DeleteDeliveredTicketsRouteData SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
            result = False
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("DeleteDeliveredTicketsRouteData Exception: " & vbNewLine & ex.Message)
            result = False
        Finally
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return result
    End Function

    ''' <summary>
    ''' This function returns table values specific to the passed street, house #,
    ''' and suffix parameters.
    ''' </summary>
    ''' <param name="street">String</param>
    ''' <param name="house">String</param>
    ''' <param name="suffix">String</param>
    ''' <returns>RouteDataInformation</returns>
    ''' <remarks></remarks>
    Public Function QueryAddressRouteData(street As String, house As String, suffix As String) As RouteDataInformation
        ' Gathers every RouteData row at one exact street, house and suffix into the slots of a
        ' single RouteDataInformation, with the number of rows in Length.
        Dim sqlcmd As New SqlCeCommand
        Dim dr As SqlCeResultSet = Nothing
        Dim rdi As New RouteDataInformation

        Try
            sqlcmd = sqlCon.CreateCommand
            sqlcmd.CommandTimeout = 0

            ' The SELECT column order sets the ordinals read below (0 is CartSize through 10 is
            ' CustomerTixID), so a change here must be matched in the Get calls.
            sqlcmd.CommandText = "SELECT CartSize, CartType, DeliveryStatus, House, RFID, RouteID, ServiceType, " _
                  & "Street, Suffix, SystemID, CustomerTixID " _
                  & "FROM RouteData WHERE (Street = @Street) AND (House = @House) AND (Suffix = @Suffix)"

            sqlcmd.CommandType = CommandType.Text

            Dim streetParam As New SqlCeParameter
            streetParam.ParameterName = "@Street"
            streetParam.DbType = DbType.String
            streetParam.Value = street
            sqlcmd.Parameters.Add(streetParam)

            Dim houseParam As New SqlCeParameter
            houseParam.ParameterName = "@House"
            houseParam.DbType = DbType.String
            houseParam.Value = house
            sqlcmd.Parameters.Add(houseParam)

            Dim suffixParam As New SqlCeParameter
            suffixParam.ParameterName = "@Suffix"
            suffixParam.DbType = DbType.String
            suffixParam.Value = suffix
            sqlcmd.Parameters.Add(suffixParam)

            dr = sqlcmd.ExecuteResultSet(ResultSetOptions.None)

            ' count is both the slot index and the row tally: after three matching rows, slots 0
            ' to 2 are filled and Length becomes 3.
            Dim count As Integer = 0
            While dr.Read
                rdi.CartSize(count) = dr.GetString(0)
                rdi.CartType(count) = dr.GetString(1)
                rdi.DeliveryStatus(count) = dr.GetString(2)
                rdi.House(count) = dr.GetString(3)
                rdi.RFID(count) = dr.GetString(4)
                ' RouteID is the one column read as Int64; every other column is read as a string,
                ' and a NULL in any of them makes the Get call throw.
                rdi.RouteID(count) = dr.GetInt64(5)
                rdi.ServiceType(count) = dr.GetString(6)
                rdi.Street(count) = dr.GetString(7)
                rdi.Suffix(count) = dr.GetString(8)
                rdi.SystemID(count) = dr.GetString(9)
                rdi.CustomerTixID(count) = dr.GetString(10)
                count += 1
            End While
            ' Length is set only after the loop ends, so if a read throws partway through, Length
            ' keeps its starting value even though some slots are already filled.
            rdi.Length = count
            dr.Close()
            dr.Dispose()
        Catch sqlCeEx As SqlCeException
            Dim errLog As New ErrorLogger
            errLog.save_error("QueryAddressRouteData SQLCE Exception: " & vbNewLine & sqlCeEx.Message)
        Catch ex As Exception
            Dim errLog As New ErrorLogger
            errLog.save_error("QueryAddressRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            ' On the success path dr was already disposed above, so this second Dispose only
            ' matters when an exception skipped those lines.
            If dr IsNot Nothing Then dr.Dispose()
            sqlcmd.Dispose()
            sqlcmd = Nothing
        End Try
        Return rdi
    End Function
#End Region

End Class
