' Keeps the local SQL Server Compact Streets table, where each row holds a street name, its
' upper-cased first letter and two flags: OpenTickets (street still needs work) and
' UploadedTickets (street sent to the remote server). The insert methods add rows with OpenTickets
' set. The update methods flip one flag for a given street name, and the delete methods clear
' either every row or only rows in a given open state. The query methods return names filtered by
' letter or flag, either as a List or as a DataTable from CreateStreetDataTable. Every method
' builds its command from the shared sqlCon connection and logs any exception through ErrorLogger
' instead of rethrowing, so failure shows only as a False result or an empty or partial
' collection.
Imports System.Data.SqlServerCe
Imports ErikEJ.SqlCe
Imports Newtonsoft.Json
Partial Public Class Database

#Region "Streets"
    ''' <summary>
    ''' Insert single street
    ''' </summary>
    ''' <param name="streetname">Name of the street</param>
    ''' <returns>Boolean, True of insert success, False if insert/sql error</returns>
    Public Function InsertStreets(ByVal streetname As String) As Boolean
        ' The placeholder command gives the Finally block an object to dispose even if
        ' sqlCon.CreateCommand throws before the real command is assigned; the other methods here
        ' use the same pattern.
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        ' Becomes True only when ExecuteNonQuery returns without throwing; the affected-row count
        ' is not looked at.
        Dim insertSuccess As Boolean = False

        Try
            dbCommand = sqlCon.CreateCommand
            ' A timeout of zero means the command waits with no time limit; every method in this
            ' region sets the same value.
            dbCommand.CommandTimeout = 0
            ' All four columns are named, so a new row gets both flags set explicitly rather than
            ' relying on anything the table supplies.
            dbCommand.CommandText = "INSERT INTO Streets " & _
                                    "(StreetName, StreetLetter, OpenTickets, UploadedTickets) " & _
                                    "VALUES (@StreetName, @StreetLetter, @OpenTickets, @UploadedTickets)"
            dbCommand.CommandType = Data.CommandType.Text

            Dim strStreetName As New SqlCeParameter
            strStreetName.ParameterName = "@StreetName"
            strStreetName.DbType = DbType.String
            strStreetName.Value = streetname
            dbCommand.Parameters.Add(strStreetName)

            Dim strStreetLetter As New SqlCeParameter
            strStreetLetter.ParameterName = "@StreetLetter"
            strStreetLetter.DbType = DbType.String
            ' StreetLetter is the first character upper-cased, so "elm street" is stored with
            ' letter "E" and an empty name gives an empty letter; the letter queries below match
            ' on this column.
            strStreetLetter.Value = Left(streetname, 1).ToUpper
            dbCommand.Parameters.Add(strStreetLetter)

            Dim boolOpenTickets As New SqlCeParameter
            boolOpenTickets.ParameterName = "@OpenTickets"
            boolOpenTickets.DbType = DbType.Boolean
            ' New streets start open and not uploaded, so they appear in
            ' QueryDistinctUndeliveredStreetsStreets until UpdateOpenTicketsStreet clears the
            ' flag.
            boolOpenTickets.Value = True
            dbCommand.Parameters.Add(boolOpenTickets)

            Dim boolUploadedTickets As New SqlCeParameter
            boolUploadedTickets.ParameterName = "@UploadedTickets"
            boolUploadedTickets.DbType = DbType.Boolean
            boolUploadedTickets.Value = False
            dbCommand.Parameters.Add(boolUploadedTickets)

            ' A duplicate key or any other SQL error throws here and jumps to the SqlCeException
            ' handler, so the success assignment below is skipped.
            dbCommand.ExecuteNonQuery()
            insertSuccess = True
        Catch sqlEx As SqlCeException
            insertSuccess = False
            ' The error is logged and swallowed; the caller only sees False and must check the
            ' return value.
            Dim errlogger As New ErrorLogger
            errlogger.save_error("InsertStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            ' Any non-SQL exception, for example from creating the command, is handled the same
            ' way but logged with a different prefix.
            insertSuccess = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("InsertStreets Exception: " & vbNewLine & ex.Message)
        Finally
            ' Disposing in Finally releases the command on both the success and the error path.
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return insertSuccess
    End Function

    ''' <summary>
    ''' Insert list of streets
    ''' </summary>
    ''' <param name="streets">List of Strings of street names to insert</param>
    ''' <returns>Boolean, True of insert success, false if sql/insert error</returns>
    ''' <remarks>Does not allow duplicates, will check against the Streets table primary key</remarks>
    Public Function InsertBulkStreets(ByVal streets As List(Of String)) As Boolean
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim insertSuccess As Boolean = False

        Try
            ' One command object is reused for the whole list; each pass reassigns the text and
            ' rebinds the parameters.
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' Inserts run one at a time with no transaction. If the third of five names fails, for
            ' example on a duplicate key, the first two stay inserted, the last two are never
            ' tried and the method returns False. An empty list runs nothing and returns True.
            For Each strStreet As String In streets
                dbCommand.CommandText = "INSERT INTO Streets " & _
                                        "(StreetName, StreetLetter, OpenTickets) " & _
                                        "VALUES (@StreetName, @StreetLetter, '1')"
                dbCommand.CommandType = Data.CommandType.Text
                ' Without this clear, every pass would add another @StreetName and @StreetLetter
                ' pair to the reused command.
                dbCommand.Parameters.Clear()

                Dim strStreetName As New SqlCeParameter
                strStreetName.ParameterName = "@StreetName"
                strStreetName.DbType = DbType.String
                strStreetName.Value = strStreet
                dbCommand.Parameters.Add(strStreetName)

                Dim strStreetLetter As New SqlCeParameter
                strStreetLetter.ParameterName = "@StreetLetter"
                strStreetLetter.DbType = DbType.String
                ' Same first-letter rule as InsertStreets, so rows from either insert path are
                ' found by the letter queries.
                strStreetLetter.Value = Left(strStreet, 1).ToUpper
                dbCommand.Parameters.Add(strStreetLetter)

                dbCommand.ExecuteNonQuery()
            Next
            insertSuccess = True
        Catch sqlEx As SqlCeException
            insertSuccess = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("InsertBulkStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            insertSuccess = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("InsertBulkStreets Exception: " & vbNewLine & ex.Message)
        Finally
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return insertSuccess
    End Function

    ''' <summary>
    ''' Query for a distinct list of streets. Will check the RouteData table
    ''' and Streets table. Union will compile both without duplicates. Sorted by
    ''' Street ascending.
    ''' </summary>
    ''' <returns>List(Of string) of street names</returns>
    ''' <remarks>Does not associate with the Zone, thus will be disgarded from active zone/street dropdown when switching zones</remarks>
    Public Function QueryDistinctStreetsFromRouteDataAndStreets() As List(Of String)
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim resultSet As SqlCeResultSet = Nothing
        ' Filled row by row and returned even when an error occurs, so it may hold only the rows
        ' read before the failure.
        Dim searchList As New List(Of String)


        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' UNION drops duplicates across both SELECTs, and ORDER BY uses the first SELECT's
            ' column name Street. Example: RouteData streets Elm and Oak plus open Streets rows
            ' Oak and Pine give Elm, Oak, Pine. RouteData rows are taken whatever their state;
            ' Streets rows only when OpenTickets is '1'.
            dbCommand.CommandText = "SELECT DISTINCT Street " & _
                                    "FROM RouteData " & _
                                    "UNION " & _
                                    "SELECT DISTINCT StreetName " & _
                                    "FROM Streets WHERE OpenTickets = '1' " & _
                                    "ORDER BY Street"
            dbCommand.CommandType = Data.CommandType.Text
            resultSet = dbCommand.ExecuteResultSet(ResultSetOptions.Scrollable)

            While resultSet.Read
                ' Each first-column value is turned to text with ToString, so a NULL street
                ' becomes an empty string in the list.
                searchList.Add(resultSet(0).ToString)
            End While
            ' The explicit Close and Dispose here, together with the IsNot Nothing check in
            ' Finally, release the result set on both the normal and the error path.
            resultSet.Close()
            resultSet.Dispose()

        Catch sqlEx As SqlCeException
            ' After an error the partly filled list is still returned, so an empty list can mean
            ' either no streets or a failed query.
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctStreetsFromRouteDataAndStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctStreetsFromRouteDataAndStreets Exception: " & vbNewLine & ex.Message)
        Finally
            If resultSet IsNot Nothing Then resultSet.Dispose()
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return searchList
    End Function

    ''' <summary>
    ''' Query for duplicates in the steet table
    ''' </summary>
    ''' <returns>List(Of String), list of street names that are duplicates</returns>
    ''' <remarks>Designed to prevent duplicates, however should not occur due to the primary key on the db table. Used in clean up/testing causes.</remarks>
    Public Function QueryDuplicateStreetNames() As List(Of String)
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim resultSet As SqlCeResultSet = Nothing
        Dim duplicates As New List(Of String)

        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' Groups rows by name and keeps only groups with more than one row, so each repeated
            ' name appears once however many copies exist: three "Oak" rows yield a single "Oak".
            dbCommand.CommandText = "SELECT StreetName FROM Streets GROUP " & _
                                    "By StreetName HAVING COUNT(*) > 1"
            dbCommand.CommandType = Data.CommandType.Text
            resultSet = dbCommand.ExecuteResultSet(ResultSetOptions.None)

            While resultSet.Read
                duplicates.Add(CStr(resultSet.Item(0)))
            End While
            resultSet.Close()
            resultSet.Dispose()


        Catch sqlEx As SqlCeException
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDuplicateStreetNames SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDuplicateStreetNames Exception: " & vbNewLine & ex.Message)
        Finally
            If resultSet IsNot Nothing Then resultSet.Dispose()
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        ' Empty when no name repeats or when the query failed and was logged.
        Return duplicates
    End Function

    ''' <summary>
    ''' Update OpenTickets
    ''' </summary>
    ''' <param name="streetname">String, street name to update</param>
    ''' <param name="openticket">Boolean, true = street is open (needs completion); False = street is complete</param>
    ''' <returns>Boolean, True if update statement completed successfully, false is update/sql error</returns>
    Public Function UpdateOpenTicketsStreet(ByVal streetname As String, ByVal openticket As Boolean) As Boolean
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim updateSuccess As Boolean = False

        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' Every row whose StreetName equals the argument is updated. A name with no matching
            ' row changes nothing, and the method still returns True because the row count is
            ' ignored.
            dbCommand.CommandText = "UPDATE Streets " & _
                                    "SET OpenTickets = @OpenTickets " & _
                                    "WHERE (StreetName = @StreetName)"
            dbCommand.CommandType = Data.CommandType.Text

            Dim boolOpenTickets As New SqlCeParameter
            boolOpenTickets.ParameterName = "@OpenTickets"
            boolOpenTickets.DbType = DbType.Boolean
            ' True marks the street open again and False marks it done; DeleteListOfStreets only
            ' removes rows whose flag is off.
            boolOpenTickets.Value = openticket
            dbCommand.Parameters.Add(boolOpenTickets)

            Dim strStreetName As New SqlCeParameter
            strStreetName.ParameterName = "@StreetName"
            strStreetName.DbType = DbType.String
            strStreetName.Value = streetname
            dbCommand.Parameters.Add(strStreetName)

            dbCommand.ExecuteNonQuery()
            updateSuccess = True
        Catch sqlEx As SqlCeException
            updateSuccess = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("UpdateOpenTicketsStreet SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            updateSuccess = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("UpdateOpenTicketsStreet Exception: " & vbNewLine & ex.Message)
        Finally
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return updateSuccess
    End Function

    ''' <summary>
    ''' Update UploadedTickets
    ''' </summary>
    ''' <param name="streetname">Name of the street that has been uploaded to remote server</param>
    ''' <param name="uploadedticket">Boolean, True if street was fully uploaded to remote server</param>
    ''' <returns>Boolean, True if update statement completed successfully, false is update/sql error</returns>
    Public Function UpdateUploadedTicketsStreet(ByVal streetname As String, ByVal uploadedticket As Boolean) As Boolean
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim updateSuccess As Boolean = False

        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' Only UploadedTickets changes and OpenTickets keeps its value, so a street can be
            ' uploaded while still open.
            dbCommand.CommandText = "UPDATE Streets " & _
                                    "SET UploadedTickets = @UploadedTickets " & _
                                    "WHERE (StreetName = @StreetName)"
            dbCommand.CommandType = Data.CommandType.Text

            Dim boolUploadedTickets As New SqlCeParameter
            boolUploadedTickets.ParameterName = "@UploadedTickets"
            boolUploadedTickets.DbType = DbType.Boolean
            ' There is no check that the street exists or is complete; the flag is written exactly
            ' as passed.
            boolUploadedTickets.Value = uploadedticket
            dbCommand.Parameters.Add(boolUploadedTickets)

            Dim strStreetName As New SqlCeParameter
            strStreetName.ParameterName = "@StreetName"
            strStreetName.DbType = DbType.String
            strStreetName.Value = streetname
            dbCommand.Parameters.Add(strStreetName)

            dbCommand.ExecuteNonQuery()
            updateSuccess = True
        Catch sqlEx As SqlCeException
            updateSuccess = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("UpdateUploadedTicketsStreet SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            updateSuccess = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("UpdateUploadedTicketsStreet Exception: " & vbNewLine & ex.Message)
        Finally
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return updateSuccess
    End Function

    ''' <summary>
    ''' Delete all street records
    ''' </summary>
    ''' <returns>Boolean, True if delete successful, False if delete/sql error</returns>
    ''' <remarks>Clears entire Streets table</remarks>
    Public Function DeleteAllStreets() As Boolean
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim success As Boolean = False

        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' With no WHERE clause every Streets row is removed whatever its flags, unlike
            ' DeleteListOfStreets and DeleteAllNotCompletedStreets, which filter on OpenTickets.
            dbCommand.CommandText = "DELETE FROM Streets"
            dbCommand.CommandType = Data.CommandType.Text
            dbCommand.ExecuteNonQuery()
            success = True
        Catch sqlEx As SqlCeException
            success = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("DeleteAllStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            success = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("DeleteAllStreets Exception: " & vbNewLine & ex.Message)
        Finally
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return success
    End Function

    ''' <summary>
    ''' Deletes the list of streets, ignoring streets that contain open records.
    ''' </summary>
    ''' <param name="streets">List(Of String), list of street names that are to be deleted</param>
    ''' <returns>Boolean, True of delete finished, False if sql/delete error</returns>
    ''' <remarks>Skips open/incomplete street names</remarks>
    Public Function DeleteListOfStreets(ByVal streets As List(Of String)) As Boolean
        ' When the list is empty, this initial command is the one Finally disposes; otherwise
        ' Finally disposes the last command created in the loop.
        Dim dbCommand As New SqlCeCommand
        Dim boolSuccess As Boolean = False

        Try
            ' Each name gets its own command, which is executed and disposed inside the loop. A
            ' failure stops the loop, leaves earlier deletions in place and returns False. An
            ' empty list returns True without touching the table.
            For Each street As String In streets
                dbCommand = sqlCon.CreateCommand
                dbCommand.CommandTimeout = 0
                ' The OpenTickets = '0' condition lets open streets survive. Given Elm (closed)
                ' and Oak (open), only Elm is removed, and Oak raises no error.
                dbCommand.CommandText = "DELETE FROM Streets WHERE (StreetName = @StreetName) AND (OpenTickets = '0')"
                dbCommand.CommandType = CommandType.Text

                Dim sqlStreet As New SqlCeParameter
                sqlStreet.ParameterName = "@StreetName"
                sqlStreet.DbType = DbType.String
                sqlStreet.Value = street
                dbCommand.Parameters.Add(sqlStreet)

                dbCommand.ExecuteNonQuery()

                sqlStreet = Nothing
                ' Disposing at the end of each pass releases that command before the next
                ' CreateCommand replaces the reference.
                dbCommand.Dispose()
            Next
            ' Reached only when every DELETE ran without throwing, even if some names matched no
            ' row or were kept because they are still open.
            boolSuccess = True
        Catch sqlEx As SqlCeException
            boolSuccess = False
            Dim errLogger As New ErrorLogger
            errLogger.save_error("DeleteListOfStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            boolSuccess = False
            Dim errLogger As New ErrorLogger
            errLogger.save_error("DeleteListOfStreets Exception: " & vbNewLine & ex.Message)
        Finally
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return boolSuccess
    End Function

    ''' <summary>
    ''' Deletes all not completed streets
    ''' </summary>
    ''' <returns>Boolean, true if statment completed; False if sql/delete error</returns>
    ''' <remarks>Use to prevent deleting streets that have activity</remarks>
    Public Function DeleteAllNotCompletedStreets() As Boolean
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim success As Boolean = False

        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' Removes only rows still flagged open ('1'); streets already marked complete with
            ' OpenTickets '0' stay in the table.
            dbCommand.CommandText = "DELETE FROM Streets WHERE OpenTickets = '1'"
            dbCommand.CommandType = Data.CommandType.Text
            dbCommand.ExecuteNonQuery()
            success = True
        Catch sqlEx As SqlCeException
            success = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("DeleteAllStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            success = False
            Dim errlogger As New ErrorLogger
            errlogger.save_error("DeleteAllStreets Exception: " & vbNewLine & ex.Message)
        Finally
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return success
    End Function

    ''' <summary>
    ''' Query for distinct street names in the Streets table
    ''' </summary>
    ''' <returns>Datatable. 1 column "Street", ordered by Street</returns>
    ''' <remarks>Does not interfact with Zone table</remarks>
    Public Function QueryDistinctStreetsStreets() As DataTable
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim resultSet As SqlCeResultSet = Nothing
        ' Only the first column of the CreateStreetDataTable table is filled. The table is
        ' returned even after an error, either empty or partly filled.
        Dim dtLocal As DataTable = CreateStreetDataTable()
        Dim dtrowLocal As DataRow


        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' There is no DISTINCT and no filter, so each Streets row, open or closed, uploaded or
            ' not, adds one DataTable row in name order.
            dbCommand.CommandText = "SELECT StreetName FROM Streets ORDER BY StreetName"
            dbCommand.CommandType = Data.CommandType.Text
            resultSet = dbCommand.ExecuteResultSet(ResultSetOptions.None)

            While resultSet.Read
                dtrowLocal = dtLocal.NewRow
                dtrowLocal.Item(0) = resultSet.Item(0)
                dtLocal.Rows.Add(dtrowLocal)
            End While
            resultSet.Close()
            resultSet.Dispose()
        Catch sqlEx As SqlCeException
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctStreetsStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctStreetsStreets Exception: " & vbNewLine & ex.Message)
        Finally
            If resultSet IsNot Nothing Then resultSet.Dispose()
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return dtLocal
    End Function

    ''' <summary>
    ''' Query for distinct street names in the Streets table based on street letter
    ''' </summary>
    ''' <param name="streetletter">String, Letter (Either AvenueLetter or StreetLetter) to search for</param>
    ''' <returns>Datatable. 1 column "Streets", ordered by Street, only includes streets that begin with the letter provided</returns>
    Public Function QueryDistinctStreetByRouteStreets(ByVal streetletter As String) As DataTable
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim resultSet As SqlCeResultSet = Nothing
        Dim dtLocal As DataTable = CreateStreetDataTable()
        Dim dtrowLocal As DataRow

        

        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' The match is an equality test on the stored StreetLetter, which the inserts set to
            ' the upper-cased first character. Passing "M" finds "maple" as stored by
            ' InsertStreets, so the argument should be given in that upper-case form.
            dbCommand.CommandText = "SELECT StreetName FROM Streets " & _
                                    "WHERE (StreetLetter = @StreetLetter) " & _
                                    "ORDER BY StreetName"
            dbCommand.CommandType = Data.CommandType.Text

            Dim strLetter As New SqlCeParameter
            strLetter.ParameterName = "@StreetLetter"
            strLetter.DbType = DbType.String
            strLetter.Value = streetletter
            dbCommand.Parameters.Add(strLetter)

            resultSet = dbCommand.ExecuteResultSet(ResultSetOptions.None)

            While resultSet.Read
                dtrowLocal = dtLocal.NewRow
                ' Copies the raw column value into the first column of the new row; no trimming or
                ' conversion is done.
                dtrowLocal.Item(0) = resultSet.Item(0)
                dtLocal.Rows.Add(dtrowLocal)
            End While
            resultSet.Close()
            resultSet.Dispose()
        Catch sqlEx As SqlCeException
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctStreetByRouteStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctStreetByRouteStreets Exception: " & vbNewLine & ex.Message)
        Finally
            If resultSet IsNot Nothing Then resultSet.Dispose()
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return dtLocal

    End Function

    ''' <summary>
    ''' Query for distinct street names in the Streets table, when UploadedTicket = True
    ''' </summary>
    ''' <param name="streetletter">String, letter to query (StreetLetter or AvenueLetter)</param>
    ''' <returns>Datatable. One column with streetname</returns>
    Public Function QueryDistinctStreetByRouteUploadedStreets(ByVal streetletter As String) As DataTable
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim resultSet As SqlCeResultSet = Nothing
        Dim dtLocal As DataTable = CreateStreetDataTable()
        Dim dtrowLocal As DataRow



        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' Uses the same letter filter as QueryDistinctStreetByRouteStreets, narrowed to rows
            ' whose UploadedTickets flag was set by UpdateUploadedTicketsStreet. OpenTickets is
            ' not considered.
            dbCommand.CommandText = "SELECT StreetName FROM Streets " & _
                                    "WHERE (StreetLetter = @StreetLetter) " & _
                                    "AND (UploadedTickets = @UploadedTicket) " & _
                                    "ORDER BY StreetName"
            dbCommand.CommandType = Data.CommandType.Text


            Dim strLetter As New SqlCeParameter
            strLetter.ParameterName = "@StreetLetter"
            strLetter.DbType = DbType.String
            strLetter.Value = streetletter
            dbCommand.Parameters.Add(strLetter)

            Dim boolUploaded As New SqlCeParameter
            boolUploaded.ParameterName = "@UploadedTicket"
            boolUploaded.DbType = DbType.Boolean
            ' Fixed to True, so this method cannot list streets that are not yet uploaded.
            boolUploaded.Value = True
            dbCommand.Parameters.Add(boolUploaded)

            resultSet = dbCommand.ExecuteResultSet(ResultSetOptions.None)

            While resultSet.Read
                dtrowLocal = dtLocal.NewRow
                dtrowLocal.Item(0) = resultSet.Item(0)
                dtLocal.Rows.Add(dtrowLocal)
            End While
            resultSet.Close()
            resultSet.Dispose()
        Catch sqlEx As SqlCeException
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctStreetByRouteUploadedStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctStreetByRouteUploadedStreets Exception: " & vbNewLine & ex.Message)
        Finally
            If resultSet IsNot Nothing Then resultSet.Dispose()
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        Return dtLocal
    End Function

    ''' <summary>
    ''' Querys all streets that are open, incomplete
    ''' </summary>
    ''' <returns>Datatable. One column. StreetName</returns>
    ''' <remarks>Does not associate with ActiveZone</remarks>
    Public Function QueryDistinctUndeliveredStreetsStreets() As DataTable
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim resultSet As SqlCeResultSet = Nothing
        Dim dtLocal As DataTable = CreateStreetDataTable()
        Dim dtrowLocal As DataRow

        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' Selects every open street with no letter filter. Rows from either insert method
            ' start open and leave this list once UpdateOpenTicketsStreet sets the flag to False.
            dbCommand.CommandText = "SELECT StreetName FROM Streets " & _
                                    "WHERE (OpenTickets = @OpenTickets) " & _
                                    "ORDER BY StreetName"
            dbCommand.CommandType = Data.CommandType.Text

            Dim boolOpen As New SqlCeParameter
            boolOpen.ParameterName = "@OpenTickets"
            boolOpen.DbType = DbType.Boolean
            boolOpen.Value = True
            dbCommand.Parameters.Add(boolOpen)

            resultSet = dbCommand.ExecuteResultSet(ResultSetOptions.None)

            While resultSet.Read
                dtrowLocal = dtLocal.NewRow
                dtrowLocal.Item(0) = resultSet.Item(0)
                dtLocal.Rows.Add(dtrowLocal)
            End While
            resultSet.Close()
            resultSet.Dispose()
        Catch sqlEx As SqlCeException
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctUndeliveredStreetsStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctUndeliveredStreetsStreets Exception: " & vbNewLine & ex.Message)
        Finally
            If resultSet IsNot Nothing Then resultSet.Dispose()
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        ' An empty table means either that every street is complete or that the query failed and
        ' was logged.
        Return dtLocal
    End Function

    ''' <summary>
    ''' Query streets that have online tickets (Are uploaded to SQL server) but has not been cmpleted
    ''' </summary>
    ''' <returns>Datatable. One column. StreetName</returns>
    ''' <remarks>Does not associate with ActiveZone</remarks>
    Public Function QueryDistinctUploadedStreetsStreets() As DataTable
        Dim dbCommand As SqlCeCommand = New SqlCeCommand()
        Dim resultSet As SqlCeResultSet = Nothing
        Dim dtLocal As DataTable = CreateStreetDataTable()
        Dim dtrowLocal As DataRow

        Try
            dbCommand = sqlCon.CreateCommand
            dbCommand.CommandTimeout = 0
            ' Filters only on UploadedTickets, so an uploaded street is listed whether its
            ' OpenTickets flag is still set or already cleared.
            dbCommand.CommandText = "SELECT StreetName FROM Streets " & _
                                    "WHERE (UploadedTickets = @UploadedTickets) " & _
                                    "ORDER BY StreetName"
            dbCommand.CommandType = Data.CommandType.Text

            Dim boolUploadedTickets As New SqlCeParameter
            boolUploadedTickets.ParameterName = "@UploadedTickets"
            boolUploadedTickets.DbType = DbType.Boolean
            boolUploadedTickets.Value = True
            dbCommand.Parameters.Add(boolUploadedTickets)

            resultSet = dbCommand.ExecuteResultSet(ResultSetOptions.None)

            While resultSet.Read
                dtrowLocal = dtLocal.NewRow
                dtrowLocal.Item(0) = resultSet.Item(0)
                dtLocal.Rows.Add(dtrowLocal)
            End While
            resultSet.Close()
            resultSet.Dispose()
        Catch sqlEx As SqlCeException
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctUploadedStreetsStreets SQLCE Exception: " & vbNewLine & sqlEx.Message)
        Catch ex As Exception
            Dim errlogger As New ErrorLogger
            errlogger.save_error("QueryDistinctUploadedStreetsStreets Exception: " & vbNewLine & ex.Message)
        Finally
            If resultSet IsNot Nothing Then resultSet.Dispose()
            dbCommand.Dispose()
            dbCommand = Nothing
        End Try

        ' As with the other DataTable queries, the table is returned after a logged failure too,
        ' possibly with fewer rows than the Streets table holds.
        Return dtLocal
    End Function
#End Region

End Class
