' Reads and writes the RouteData and Streets tables, and one column of Transactions, in a SQL
' Server Compact database through the shared connection sqlCon. Every method follows the same
' pattern: it creates a command from sqlCon, binds typed string or Int64 parameters, runs the
' command, and copies the results into a count, flag, list, RouteDataInformation or DataTable. Any
' exception is caught, written through ErrorLogger, and turned into a default result such as 0,
' False or a partly filled object, so callers never see an exception.
' QueryCompletedStreetsRouteData is the one method that also writes class state: it sets the
' exStreet field as it walks the streets.
Imports System.Data.SqlServerCe
Imports ErikEJ.SqlCe
Imports System.Text

Partial Public Class Database

    ''' <summary>
    ''' Counts the RouteData rows on the given street whose House value, rounded down by FLOOR,
    ''' equals house. For example, house "12" matches stored values 12 and 12.5, giving 2. The
    ''' result is 0 both when nothing matches and when the query fails, so callers cannot tell those
    ''' cases apart.
    ''' </summary>
    Public Function QueryAddressFloorRouteData(ByVal street As String, ByVal house As String) As Integer
        Dim _Records As Integer = 0
        ' The command is created here so that Finally always has an object to dispose, even if
        ' sqlCon.CreateCommand throws before _Command is reassigned.
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim dr As SqlCeResultSet = Nothing
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            ' @House is bound as a string but is compared with the numeric result of FLOOR(House),
            ' so the database converts the value when it compares them.
            _Command.CommandText = "SELECT COUNT(SystemID) FROM RouteData WHERE (Street = @Street) AND (FLOOR(House) = @House)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@Street"
            Param1.DbType = DbType.String
            Param1.Value = street
            _Command.Parameters.Add(Param1)

            Dim Param2 As New SqlCeParameter
            Param2.ParameterName = "@House"
            Param2.DbType = DbType.String
            Param2.Value = house
            _Command.Parameters.Add(Param2)

            dr = _Command.ExecuteResultSet(ResultSetOptions.None)

            ' COUNT returns a single row, so this loop runs once and takes that value.
            While dr.Read
                _Records = dr.GetInt32(0)
            End While
            dr.Close()
            dr.Dispose()
        Catch ex As SqlCeException
            _Records = 0
            Dim log As New ErrorLogger
            log.save_error("QueryAddressFloorRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            _Records = 0
            Dim log As New ErrorLogger
            log.save_error("QueryAddressFloorRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            ' Closing the reader in Finally as well as above means it is also released when Read
            ' or GetInt32 throws.
            If dr IsNot Nothing Then dr.Dispose()
            _Command.Dispose()
            _Command = Nothing
        End Try
        Return _Records
    End Function

    ''' <summary>
    ''' Returns every RouteData row whose RFID equals rfid, placed into the parallel arrays of one
    ''' RouteDataInformation, with Length set to the number of rows. When nothing matches, Length is
    ''' 0.
    ''' </summary>
    Public Function QueryRFIDRouteData(ByVal rfid As String) As RouteDataInformation
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim dr As SqlCeResultSet = Nothing
        Dim rdata As New RouteDataInformation
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            _Command.CommandText = "SELECT CartSize, CartType, DeliveryStatus, House, RFID, " & _
                "RouteID, ServiceType, Street, Suffix, SystemID, CustomerTixID " & _
                "FROM RouteData WHERE (RFID = @RFID)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@RFID"
            Param1.DbType = DbType.String
            Param1.Value = rfid
            _Command.Parameters.Add(Param1)

            dr = _Command.ExecuteResultSet(ResultSetOptions.None)

            ' _count is both the array index for the current row and, after the loop, the row
            ' total. Three matching rows fill indexes 0, 1 and 2 and leave _count at 3.
            Dim _count As Integer = 0
            While dr.Read
                ' GetString and GetInt64 throw on a NULL column or on an index the arrays cannot
                ' hold. The catch then logs the error, and rdata keeps the rows filled before the
                ' failure.
                rdata.CartSize(_count) = dr.GetString(0)
                rdata.CartType(_count) = dr.GetString(1)
                rdata.DeliveryStatus(_count) = dr.GetString(2)
                rdata.House(_count) = dr.GetString(3)
                rdata.RFID(_count) = dr.GetString(4)
                ' RouteID is the only column read as a 64-bit integer, which matches the Int64
                ' that the update methods bind for @RouteID.
                rdata.RouteID(_count) = dr.GetInt64(5)
                rdata.ServiceType(_count) = dr.GetString(6)
                rdata.Street(_count) = dr.GetString(7)
                rdata.Suffix(_count) = dr.GetString(8)
                rdata.SystemID(_count) = dr.GetString(9)
                rdata.CustomerTixID(_count) = dr.GetString(10)
                _count += 1
            End While
            ' Length is assigned only after the loop finishes, so on any failure it keeps whatever
            ' value RouteDataInformation started with, even though some array slots may already be
            ' filled.
            rdata.Length = _count
            dr.Close()
            dr.Dispose()
        Catch ex As SqlCeException
            Dim log As New ErrorLogger
            log.save_error("QueryRFIDRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            Dim log As New ErrorLogger
            log.save_error("QueryRFIDRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            _Command.Dispose()
            _Command = Nothing
        End Try
        Return rdata
    End Function


    ''' <summary>
    ''' Returns True when no Streets row has this exact StreetName, meaning the name would be new.
    ''' It returns False when a row exists or when the query fails, so an error looks the same as a
    ''' duplicate.
    ''' </summary>
    Public Function QueryDuplicateStreetNameStreets(ByVal street As String) As Boolean
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim dr As SqlCeResultSet = Nothing
        Dim _unique As Boolean = False
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            _Command.CommandText = "SELECT StreetName FROM Streets WHERE (StreetName = @StreetName)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@StreetName"
            Param1.DbType = DbType.String
            Param1.Value = street
            _Command.Parameters.Add(Param1)

            dr = _Command.ExecuteResultSet(ResultSetOptions.None)

            ' Only the first Read matters here: any single matching row is enough to mark the name
            ' as already present.
            If dr.Read Then
                _unique = False
            Else
                _unique = True
            End If
            dr.Close()
            dr.Dispose()
        Catch ex As SqlCeException
            Dim log As New ErrorLogger
            log.save_error("QueryDuplicateStreetNameStreets SQLCE Exception: " & vbNewLine & ex.Message)
            ' On an error the result stays False, which makes callers treat the name as taken
            ' rather than as free.
            _unique = False
        Catch ex As Exception
            Dim log As New ErrorLogger
            log.save_error("QueryDuplicateStreetNameStreets Exception: " & vbNewLine & ex.Message)
            _unique = False
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            _Command.Dispose()
            _Command = Nothing
        End Try
        Return _unique
    End Function

    ''' <summary>
    ''' Returns the streets that have some row not matching deliverystatus but no OPEN rows. On an error
    ''' the list holds whichever streets were added before it, and it is never Nothing.
    ''' </summary>
    Public Function QueryCompletedStreetsRouteData(ByVal deliverystatus As String) As List(Of String)
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim rsStreets As SqlCeResultSet = Nothing
        Dim newdr As SqlCeResultSet = Nothing
        ' cmd is replaced by a fresh command on every pass of the loop below. This initial object
        ' only ensures that Finally has something to dispose when the list of streets is empty or
        ' an error happens early.
        Dim cmd As SqlCeCommand = New SqlCeCommand
        Dim _list As New List(Of String)
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            ' Because of standard SQL NULL handling, a row with a NULL DeliveryStatus never
            ' satisfies "!=", so such a row does not bring its street into the candidate list.
            _Command.CommandText = "SELECT DISTINCT Street FROM RouteData WHERE (DeliveryStatus != @DeliveryStatus)"
            _Command.CommandType = CommandType.Text
            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@DeliveryStatus"
            Param1.DbType = DbType.String
            Param1.Value = deliverystatus
            _Command.Parameters.Add(Param1)
            rsStreets = _Command.ExecuteResultSet(ResultSetOptions.None)
            ' Every street is read into this list and the first result set is closed before the
            ' per-street counts run, so only one result set is open on sqlCon at a time.
            Dim lstStreets As List(Of String) = New List(Of String)
            While rsStreets.Read
                lstStreets.Add(rsStreets.GetString(0))
            End While
            rsStreets.Close()
            rsStreets.Dispose()
            ' Example with deliverystatus "COMPLETE": Elm has rows OPEN and COMPLETE, so it is a
            ' candidate, but its OPEN count is 1 and it is left out. Oak has rows SKIPPED and
            ' COMPLETE, so it is a candidate with an OPEN count of 0 and is returned. Pine has
            ' only COMPLETE rows, so it never becomes a candidate.
            If lstStreets.Count > 0 Then
                Dim _count As Integer = 0
                For Each item As String In lstStreets
                    cmd = sqlCon.CreateCommand()
                    cmd.CommandTimeout = 0
                    ' The literal 'OPEN' is fixed in the SQL text regardless of the deliverystatus
                    ' argument, so the rule "no open rows" always refers to that exact value.
                    cmd.CommandText = "SELECT COUNT(RouteID) FROM RouteData WHERE ((DeliveryStatus = 'OPEN') AND (Street = @Street))"
                    cmd.CommandType = CommandType.Text
                    Dim cmdparam As New SqlCeParameter
                    cmdparam.ParameterName = "@Street"
                    cmdparam.DbType = DbType.String
                    cmdparam.Value = item
                    cmd.Parameters.Add(cmdparam)
                    newdr = cmd.ExecuteResultSet(ResultSetOptions.None)
                    ' If Read returns no row, neither the list nor exStreet changes for this
                    ' street.
                    If newdr.Read Then
                        _count = newdr.GetInt32(0)
                        If _count = 0 Then
                            ' exStreet ends up holding the last street checked. After an error it
                            ' names the street being processed when the failure happened.
                            exStreet = item
                            _list.Add(item)
                        Else
                            ' For a street that still has open rows, the count is appended after a
                            ' space. Maple with 3 open rows gives "Maple 3".
                            exStreet = item & " " & _count
                        End If
                    End If
                    newdr.Close()
                    newdr.Dispose()
                    cmd.Dispose()
                    cmdparam = Nothing
                Next
            End If
        Catch ex As SqlCeException
            Dim log As New ErrorLogger
            log.save_error("QueryCompletedStreetsRouteData SQLCE Exception: " & ex.Message)
        Catch ex As Exception
            Dim log As New ErrorLogger
            log.save_error("QueryCompletedStreetsRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            ' Each reader and command is disposed here a second time so that a failure partway
            ' through the loop still releases the objects in use at that moment.
            If rsStreets IsNot Nothing Then rsStreets.Dispose()
            If newdr IsNot Nothing Then newdr.Dispose()
            _Command.Dispose()
            _Command = Nothing
            cmd.Dispose()
            cmd = Nothing
        End Try
        Return _list
    End Function

    ''' <summary>
    ''' Inserts one RouteData row from ten string values. It returns True once ExecuteNonQuery
    ''' completes and False after any logged exception.
    ''' </summary>
    Public Function InsertRecordRouteData(ByVal street As String, ByVal house As String, ByVal deliverystatus As String, _
    ByVal systemid As String, ByVal rfid As String, ByVal suffix As String, ByVal servicetype As String, ByVal cartsize As String, _
    ByVal carttype As String, ByVal CustomerTixID As String) As Boolean
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim rtnValue As Boolean = False
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            ' RouteID is not part of the column list, so its value for the new row is left to the
            ' table itself.
            _Command.CommandText = "INSERT INTO RouteData (Street, House, DeliveryStatus, SystemID, RFID, Suffix, ServiceType, CartSize, CartType, CustomerTixID) " & _
                "VALUES (@Street, @House, @DeliveryStatus, @SystemID, @RFID, @Suffix, @ServiceType, @CartSize, @CartType, @CustomerTixID)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@Street"
            Param1.DbType = DbType.String
            Param1.Value = street
            _Command.Parameters.Add(Param1)

            Dim Param2 As New SqlCeParameter
            Param2.ParameterName = "@House"
            Param2.DbType = DbType.String
            Param2.Value = house
            _Command.Parameters.Add(Param2)

            Dim param3 As New SqlCeParameter
            param3.ParameterName = "@DeliveryStatus"
            param3.DbType = DbType.String
            param3.Value = deliverystatus
            _Command.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter
            param4.ParameterName = "@SystemID"
            param4.DbType = DbType.String
            param4.Value = systemid
            _Command.Parameters.Add(param4)

            Dim param5 As New SqlCeParameter
            param5.ParameterName = "@RFID"
            param5.DbType = DbType.String
            param5.Value = rfid
            _Command.Parameters.Add(param5)

            Dim param6 As New SqlCeParameter
            param6.ParameterName = "@Suffix"
            param6.DbType = DbType.String
            param6.Value = suffix
            _Command.Parameters.Add(param6)

            Dim param7 As New SqlCeParameter
            param7.ParameterName = "@ServiceType"
            param7.DbType = DbType.String
            param7.Value = servicetype
            _Command.Parameters.Add(param7)

            Dim param8 As New SqlCeParameter
            param8.ParameterName = "@CartSize"
            param8.DbType = DbType.String
            param8.Value = cartsize
            _Command.Parameters.Add(param8)

            Dim param9 As New SqlCeParameter
            param9.ParameterName = "@CartType"
            param9.DbType = DbType.String
            param9.Value = carttype
            _Command.Parameters.Add(param9)

            Dim param10 As New SqlCeParameter
            param10.ParameterName = "@CustomerTixID"
            param10.DbType = DbType.String
            param10.Value = CustomerTixID
            _Command.Parameters.Add(param10)

            _Command.ExecuteNonQuery()
            ' The number of rows affected is not checked; reaching this line is the only condition
            ' for success.
            rtnValue = True

        Catch ex As SqlCeException
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("InsertRecordRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("InsertRecordRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            _Command.Dispose()
            _Command = Nothing
        End Try
        Return rtnValue
    End Function

    ''' <summary>
    ''' Sets DeliveryStatus and RFID on the rows that match all four keys: street, house, systemid
    ''' and routeid. It returns True whenever the statement runs, even if no row matched.
    ''' </summary>
    Public Function UpdateDeliveryStatusAndRFIDRouteData(ByVal deliverystatus As String, ByVal street As String, _
    ByVal house As String, ByVal systemid As String, ByVal routeid As Long, ByVal rfid As String) As Boolean
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim rtnValue As Boolean = False
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            ' House is compared here as exact text, unlike the FLOOR comparison in
            ' QueryAddressFloorRouteData, so "12" does not match a stored "12.5".
            _Command.CommandText = "UPDATE RouteData SET DeliveryStatus = @DeliveryStatus, RFID = @RFID " & _
                "WHERE (Street = @Street) AND (House = @House) AND (SystemID = @SystemID) AND (RouteID = @RouteID)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@DeliveryStatus"
            Param1.DbType = DbType.String
            Param1.Value = deliverystatus
            _Command.Parameters.Add(Param1)

            Dim Param2 As New SqlCeParameter
            Param2.ParameterName = "@Street"
            Param2.DbType = DbType.String
            Param2.Value = street
            _Command.Parameters.Add(Param2)

            Dim Param3 As New SqlCeParameter
            Param3.ParameterName = "@House"
            Param3.DbType = DbType.String
            Param3.Value = house
            _Command.Parameters.Add(Param3)

            Dim param5 As New SqlCeParameter
            param5.ParameterName = "@SystemID"
            param5.DbType = DbType.String
            param5.Value = systemid
            _Command.Parameters.Add(param5)

            ' Parameters are bound by name, so adding them in a different order from their place
            ' in the SQL text has no effect.
            Dim param4 As New SqlCeParameter
            param4.ParameterName = "@RouteID"
            param4.DbType = DbType.Int64
            param4.Value = routeid
            _Command.Parameters.Add(param4)

            Dim param6 As New SqlCeParameter
            param6.ParameterName = "@RFID"
            param6.DbType = DbType.String
            param6.Value = rfid
            _Command.Parameters.Add(param6)

            ' ExecuteNonQuery returns the number of affected rows, but the value is discarded. A
            ' key that matches nothing still yields True.
            _Command.ExecuteNonQuery()
            rtnValue = True
        Catch ex As SqlCeException
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("UpdateDeliveryStatusAndRFIDRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("UpdateDeliveryStatusAndRFIDRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            _Command.Dispose()
            _Command = Nothing
        End Try
        Return rtnValue
    End Function

    ''' <summary>
    ''' Same four-key match as UpdateDeliveryStatusAndRFIDRouteData, but only DeliveryStatus changes
    ''' and RFID keeps its current value.
    ''' </summary>
    Public Function UpdateDeliveryStatusRouteData(ByVal deliverystatus As String, ByVal street As String, _
    ByVal house As String, ByVal systemid As String, ByVal routeid As Long) As Boolean
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim rtnValue As Boolean = False
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            _Command.CommandText = "UPDATE RouteData " & _
                "SET DeliveryStatus = @DeliveryStatus " & _
                "WHERE (Street = @Street) AND (House = @House) AND (SystemID = @SystemID) AND (RouteID = @RouteID)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@DeliveryStatus"
            Param1.DbType = DbType.String
            Param1.Value = deliverystatus
            _Command.Parameters.Add(Param1)

            Dim Param2 As New SqlCeParameter
            Param2.ParameterName = "@Street"
            Param2.DbType = DbType.String
            Param2.Value = street
            _Command.Parameters.Add(Param2)

            Dim Param3 As New SqlCeParameter
            Param3.ParameterName = "@House"
            Param3.DbType = DbType.String
            Param3.Value = house
            _Command.Parameters.Add(Param3)

            Dim param5 As New SqlCeParameter
            param5.ParameterName = "@SystemID"
            param5.DbType = DbType.String
            param5.Value = systemid
            _Command.Parameters.Add(param5)

            Dim param4 As New SqlCeParameter
            param4.ParameterName = "@RouteID"
            param4.DbType = DbType.Int64
            param4.Value = routeid
            _Command.Parameters.Add(param4)

            ' As in the other updates, zero matched rows still counts as success.
            _Command.ExecuteNonQuery()
            rtnValue = True
        Catch ex As SqlCeException
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("UpdateDeliveryStatusRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("UpdateDeliveryStatusRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            _Command.Dispose()
            _Command = Nothing
        End Try
        Return rtnValue
    End Function

    ''' <summary>
    ''' Changes DeliveryStatus on every RouteData row that shares this SystemID, whatever its
    ''' street, house or route. If several rows share the ID, all of them change together.
    ''' </summary>
    Public Function UpdateDeliveryStatusBySystemIDRouteData(ByVal deliverystatus As String, ByVal systemid As String) As Boolean
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim rtnValue As Boolean = False
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            ' With SystemID as the only filter, this update can touch more rows than the
            ' street-and-house updates above.
            _Command.CommandText = "UPDATE RouteData " & _
                "SET DeliveryStatus = @DeliveryStatus " & _
                "WHERE (SystemID = @SystemID)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@DeliveryStatus"
            Param1.DbType = DbType.String
            Param1.Value = deliverystatus
            _Command.Parameters.Add(Param1)

            Dim param2 As New SqlCeParameter
            param2.ParameterName = "@SystemID"
            param2.DbType = DbType.String
            param2.Value = systemid
            _Command.Parameters.Add(param2)

            _Command.ExecuteNonQuery()
            rtnValue = True
        Catch ex As SqlCeException
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("UpdateDeliveryStatusBySystemIDRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("UpdateDeliveryStatusBySystemIDRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            _Command.Dispose()
            _Command = Nothing
        End Try
        Return rtnValue
    End Function

    ''' <summary>
    ''' Writes comments into the BrokenComments column of the Transactions rows that match systemid,
    ''' street and house. It returns True whenever the statement runs, whether or not any row
    ''' matched.
    ''' </summary>
    Public Function UpdateCommentsBySystemIDTransactions(ByVal comments As String, ByVal street As String, ByVal house As String, ByVal systemid As String) As Boolean
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim rtnValue As Boolean = False
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            ' In Transactions the house number is held in the Address column, so the @House
            ' parameter is compared against Address.
            _Command.CommandText = "UPDATE Transactions " & _
                "SET BrokenComments = @BrokenComments " & _
                "WHERE (SystemID = @SystemID) AND (Street = @Street) AND (Address = @House)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@BrokenComments"
            Param1.DbType = DbType.String
            Param1.Value = comments
            _Command.Parameters.Add(Param1)

            Dim param2 As New SqlCeParameter
            param2.ParameterName = "@Street"
            param2.DbType = DbType.String
            param2.Value = street
            _Command.Parameters.Add(param2)

            Dim param3 As New SqlCeParameter
            param3.ParameterName = "@House"
            param3.DbType = DbType.String
            param3.Value = house
            _Command.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter
            param4.ParameterName = "@SystemID"
            param4.DbType = DbType.String
            param4.Value = systemid
            _Command.Parameters.Add(param4)

            _Command.ExecuteNonQuery()
            rtnValue = True
        Catch ex As SqlCeException
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("UpdateCommentsBySystemIDTransactions SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            rtnValue = False
            Dim log As New ErrorLogger
            log.save_error("UpdateCommentsBySystemIDTransactions Exception: " & vbNewLine & ex.Message)
        Finally
            _Command.Dispose()
            _Command = Nothing
        End Try
        Return rtnValue
    End Function

    ''' <summary>
    ''' Returns the RouteData rows for one street whose DeliveryStatus matches a LIKE pattern,
    ''' ordered by house number. On an error the returned table holds whatever rows were added
    ''' before the failure.
    ''' </summary>
    Public Function QueryByStreetRouteData(ByVal street As String, ByVal deliverystatus As String) As DataTable
        Dim _Command As SqlCeCommand = New SqlCeCommand
        Dim dr As SqlCeResultSet = Nothing
        ' The table is created before Try, so the caller always receives a DataTable with its
        ' columns in place, never Nothing.
        Dim dt As DataTable = CreateRouteDataDataTable()
        Dim drow As DataRow
        Try
            _Command = sqlCon.CreateCommand()
            _Command.CommandTimeout = 0
            ' LIKE lets the caller pass a pattern: "%" returns every status, and a plain word
            ' matches only that exact status. Casting House to numeric sorts 2 before 10, where a
            ' text sort would put "10" first. A House value that is not numeric makes the cast
            ' fail, and that error is caught below.
            _Command.CommandText = "SELECT CartSize, CartType, DeliveryStatus As TicketStatus, House, RFID, " & _
                "RouteID, ServiceType, Street, Suffix As Unit, SystemID, CustomerTixID FROM RouteData " & _
                "WHERE (Street = @Street) AND (DeliveryStatus LIKE @DeliveryStatus) ORDER BY CAST(House AS numeric)"
            _Command.CommandType = CommandType.Text

            Dim Param1 As New SqlCeParameter
            Param1.ParameterName = "@Street"
            Param1.DbType = DbType.String
            Param1.Value = street
            _Command.Parameters.Add(Param1)

            Dim Param2 As New SqlCeParameter
            Param2.ParameterName = "@DeliveryStatus"
            Param2.DbType = DbType.String
            Param2.Value = deliverystatus
            _Command.Parameters.Add(Param2)
            dr = _Command.ExecuteResultSet(ResultSetOptions.None)

            ' Items are set by position, so this mapping depends on the column order that
            ' CreateRouteDataDataTable builds. That order differs from the SELECT order, which the
            ' index numbers on each line translate.
            While dr.Read
                drow = dt.NewRow()
                drow.Item(0) = dr(3)    'House
                drow.Item(1) = dr(8)    'Suffix (Unit)
                drow.Item(2) = dr(6)    'ServiceType
                drow.Item(3) = dr(2)    'TicketStatus / DeliveryStatus
                drow.Item(4) = dr(0)    'CartSize
                drow.Item(5) = dr(1)    'CartType
                drow.Item(6) = dr(9)    'SystemID
                drow.Item(7) = dr(4)    'RFID
                drow.Item(8) = dr(5)    'RouteID
                drow.Item(9) = dr(10)    'CustomerTixID
                dt.Rows.Add(drow)
            End While
            dr.Close()
            dr.Dispose()
        Catch ex As SqlCeException
            Dim log As New ErrorLogger
            log.save_error("QueryByStreetRouteData SQLCE Exception: " & vbNewLine & ex.Message)
        Catch ex As Exception
            Dim log As New ErrorLogger
            log.save_error("QueryByStreetRouteData Exception: " & vbNewLine & ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            _Command.Dispose()
            _Command = Nothing
        End Try
        ' The table is returned even after a caught error, so an empty table can mean either that
        ' no rows matched or that the query failed.
        Return dt
    End Function

End Class
