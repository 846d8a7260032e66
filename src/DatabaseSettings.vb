' Reads and writes application settings kept in a Settings table of a SQL Server Compact database,
' using the sqlCon connection of the partial Database class. QuerySyncSettings copies four text
' columns of the first row into a SettingsInformation object, InsertRecordSettings creates a row
' with the other columns, and each update method rewrites one group of columns with an UPDATE that
' has no WHERE clause, so it acts on every row. Every method builds its own command, binds values
' as named parameters, and logs any exception through ErrorLogger instead of rethrowing it. The
' writers report success as a Boolean.
Imports System.Data.SqlServerCe

Partial Public Class Database

#Region "Settings Functions"

    ' Query Settings
    Public Function QuerySyncSettings() As SettingsInformation
        ' Created with New rather than left as Nothing so the Finally block can call Dispose even
        ' when CreateCommand itself throws. On the normal path this instance is replaced by the
        ' command from sqlCon. Every method below uses the same pattern.
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        ' Starts as Nothing so the Finally block can tell whether ExecuteResultSet ever produced a
        ' result set before disposing it.
        Dim rs As SqlCeResultSet = Nothing
        ' Built before the Try so the method always has an object to return, never Nothing. On an
        ' empty table or a failure, the caller gets whatever the SettingsInformation constructor
        ' and any completed assignments left in it.
        Dim settings As New SettingsInformation()

        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            ' In ADO.NET a CommandTimeout of 0 means no time limit. Every command in this file
            ' uses the same setting.
            sqlCom2.CommandTimeout = 0
            ' The column order here fixes the ordinals 0 to 3 used below. Reordering or adding
            ' columns means changing those indexes too, or GetString will read the wrong field
            ' into the wrong property.
            sqlCom2.CommandText = "SELECT FieldSite, UserName, Password, Token FROM Settings"
            sqlCom2.CommandType = CommandType.Text

            'Request List objects
            rs = sqlCom2.ExecuteResultSet(ResultSetOptions.None)

            ' Only the first row is read. If the table is empty, Read returns False and no
            ' property is assigned. With several rows the rest are ignored, and which row comes
            ' first is not fixed because the query has no ORDER BY.
            If (rs.Read()) Then ' Handheld Settings are in Settings table
                ' A NULL column becomes an empty string, so when a row exists none of the four
                ' properties is left as a NULL read. For example, a row whose Token holds NULL
                ' yields Token = "" in the returned object.
                If (rs.IsDBNull(0).Equals(True)) Then
                    settings.FieldSite = ""
                Else
                    ' GetString needs the column to hold text. A non-string value would throw and
                    ' be caught below, leaving this property and every later one unassigned.
                    settings.FieldSite = rs.GetString(0) 'FieldSite setting
                End If
                If (rs.IsDBNull(1).Equals(True)) Then
                    settings.UserName = ""
                Else
                    settings.UserName = rs.GetString(1) 'UserName setting
                End If
                If (rs.IsDBNull(2).Equals(True)) Then
                    settings.Password = ""
                Else
                    settings.Password = rs.GetString(2) 'Password setting
                End If
                If (rs.IsDBNull(3).Equals(True)) Then
                    settings.Token = ""
                Else
                    settings.Token = rs.GetString(3) 'Token setting
                End If
            End If

            ' Closed here on the normal path. The Finally block disposes again to cover the path
            ' where an exception skipped these two lines.
            rs.Close()
            rs.Dispose()
        Catch sqlexc As SqlCeException
            ' SqlCeException is caught ahead of the general Exception handler so engine errors get
            ' their own log prefix. In both cases the error is logged and not rethrown, so a
            ' caller cannot tell a failed read from an empty table except through the log.
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("QuerySyncSettings SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("QuerySyncSettings Exception: " & vbNewLine & exc.Message)
        Finally
            ' rs is still Nothing if the failure came before ExecuteResultSet returned, hence the
            ' check before Dispose.
            If rs IsNot Nothing Then rs.Dispose()
            ' Only the command is disposed. sqlCon is not closed here, so it stays in whatever
            ' state it was in for the next call.
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return settings
    End Function

    ' Insert settings record
    Public Function InsertRecordSettings(ByVal rfidpower As Integer, ByVal gpsenable As Boolean, ByVal cartsizes As String, ByVal servicetypes As String, ByVal unsuccessfulreasons As String, ByVal housecolwidth As Integer, ByVal unitcolwidth As Integer, ByVal cartsizecolwidth As Integer,
                                         ByVal carttypecolwidth As Integer, ByVal servicetypecolwidth As Integer, ByVal deliverystatuscolwidth As Integer, ByVal rfidcolwidth As Integer, ByVal systemidcolwidth As Integer,
                                         ByVal routeidcolwidth As Integer, ByVal CartSizeTypeDisable As Boolean, ByVal AddServiceDisable As Boolean, ByVal ServiceCenterEnable As Boolean, ByVal MotorollaCOMPort As String, ByVal InventoryStatus As String,
                                         ByVal InventoryLocations As String) As Boolean
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        ' inserts record into Settings table
        InsertRecordSettings = False
        ' The function-name variable starts as False and becomes True only after ExecuteNonQuery
        ' returns without throwing. Any exception leaves it False, and that value is what the
        ' method returns.
        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            sqlCom2.CommandTimeout = 0
            ' Adds a new row rather than changing one, so calling this when a row already exists
            ' leaves two rows, and every update method would then rewrite both. FieldSite,
            ' UserName, Password and Token are not in the column list. They get the table's
            ' defaults and are set in this file only by the single-column update methods. Each
            ' @name placeholder here must match the ParameterName of one parameter added below.
            sqlCom2.CommandText = "INSERT INTO Settings (RFIDPower, GPSEnable, CartSizes, ServiceTypes, ReasonCodes, HouseColWidth, UnitColWidth, CartSizeColWidth, CartTypeColWidth, ServiceTypeColWidth, DeliveryStatusColWidth, RFIDColWidth, " _
                                  & "SystemIDColWidth, RouteIDColWidth, DisableCartSizeType, DisableAddService, EnableServiceCenter, MotorollaCOMPort, InventoryStatus, InventoryLocations) VALUES " _
                                  & "(" & "@RFIDPower, @GPSEnable, @CartSizes, @ServiceTypes, @ReasonCodes, @HouseColWidth, @UnitColWidth, @CartSizeColWidth, @CartTypeColWidth, @ServiceTypeColWidth, @DeliveryStatusColWidth, @RFIDColWidth, @SystemIDColWidth, @RouteIDColWidth, " _
                                  & "@DisableCartSizeType, @DisableAddService, @EnableServiceCenter, @MotorollaCOMPort, @InventoryStatus, @InventoryLocations" & ")"
            sqlCom2.CommandType = CommandType.Text

            ' Values are bound as typed parameters rather than joined into the SQL text, so
            ' strings containing quotes are stored as given.
            Dim param1 As New SqlCeParameter 'RFIDPower
            param1.ParameterName = "@RFIDPower"
            ' DbType.Int32 matches the Integer argument. The power value is stored as passed, with
            ' no range check here.
            param1.DbType = DbType.Int32
            param1.Value = rfidpower
            sqlCom2.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter 'GPSEnable
            param2.ParameterName = "@GPSEnable"
            param2.DbType = DbType.Boolean
            param2.Value = gpsenable
            sqlCom2.Parameters.Add(param2)

            ' The list-like settings (cart sizes, service types, reason codes, inventory status
            ' and locations) each travel as one String. They are written exactly as passed, with
            ' no splitting or validation in this method.
            Dim param3 As New SqlCeParameter 'Cart Sizes
            param3.ParameterName = "@CartSizes"
            param3.DbType = DbType.String
            param3.Value = cartsizes
            sqlCom2.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter 'Service Types
            param4.ParameterName = "@ServiceTypes"
            param4.DbType = DbType.String
            param4.Value = servicetypes
            sqlCom2.Parameters.Add(param4)

            ' The argument is named unsuccessfulreasons but is stored in the ReasonCodes column.
            Dim param5 As New SqlCeParameter 'Unsuccessful Delivery Reason Codes
            param5.ParameterName = "@ReasonCodes"
            param5.DbType = DbType.String
            param5.Value = unsuccessfulreasons
            sqlCom2.Parameters.Add(param5)

            ' Nine column widths follow, each bound as Int32. Nothing here checks their range, so
            ' a zero or negative width is stored as passed.
            Dim param7 As New SqlCeParameter 'House Number Column Width
            param7.ParameterName = "@HouseColWidth"
            param7.DbType = DbType.Int32
            param7.Value = housecolwidth
            sqlCom2.Parameters.Add(param7)

            Dim param8 As New SqlCeParameter 'Unit Number Column Width
            param8.ParameterName = "@UnitColWidth"
            param8.DbType = DbType.Int32
            param8.Value = unitcolwidth
            sqlCom2.Parameters.Add(param8)

            Dim param9 As New SqlCeParameter 'Cart Size Column Width
            param9.ParameterName = "@CartSizeColWidth"
            param9.DbType = DbType.Int32
            param9.Value = cartsizecolwidth
            sqlCom2.Parameters.Add(param9)

            Dim param10 As New SqlCeParameter 'Cart Type Column Width
            param10.ParameterName = "@CartTypeColWidth"
            param10.DbType = DbType.Int32
            param10.Value = carttypecolwidth
            sqlCom2.Parameters.Add(param10)

            Dim param11 As New SqlCeParameter 'Service Type Column Width
            param11.ParameterName = "@ServiceTypeColWidth"
            param11.DbType = DbType.Int32
            param11.Value = servicetypecolwidth
            sqlCom2.Parameters.Add(param11)

            Dim param12 As New SqlCeParameter 'Delivery Status Column Width
            param12.ParameterName = "@DeliveryStatusColWidth"
            param12.DbType = DbType.Int32
            param12.Value = deliverystatuscolwidth
            sqlCom2.Parameters.Add(param12)

            Dim param13 As New SqlCeParameter 'RFID Column Width
            param13.ParameterName = "@RFIDColWidth"
            param13.DbType = DbType.Int32
            param13.Value = rfidcolwidth
            sqlCom2.Parameters.Add(param13)

            Dim param14 As New SqlCeParameter 'System ID Column Width
            param14.ParameterName = "@SystemIDColWidth"
            param14.DbType = DbType.Int32
            param14.Value = systemidcolwidth
            sqlCom2.Parameters.Add(param14)

            Dim param15 As New SqlCeParameter 'Route ID Column Width
            param15.ParameterName = "@RouteIDColWidth"
            param15.DbType = DbType.Int32
            param15.Value = routeidcolwidth
            sqlCom2.Parameters.Add(param15)

            ' The signature takes CartSizeTypeDisable, AddServiceDisable and ServiceCenterEnable
            ' in that order. Because all three are Boolean, swapping two of them at a call site
            ' would still compile but would store the wrong flags.
            Dim param16 As New SqlCeParameter 'Cart Size and Cart Type Disable Setting
            param16.ParameterName = "@DisableCartSizeType"
            param16.DbType = DbType.Boolean
            param16.Value = CartSizeTypeDisable
            sqlCom2.Parameters.Add(param16)

            Dim param17 As New SqlCeParameter 'Add Service Disable Setting
            param17.ParameterName = "@DisableAddService"
            param17.DbType = DbType.Boolean
            param17.Value = AddServiceDisable
            sqlCom2.Parameters.Add(param17)

            Dim param18 As New SqlCeParameter 'Service Center Enable Setting
            param18.ParameterName = "@EnableServiceCenter"
            param18.DbType = DbType.Boolean
            param18.Value = ServiceCenterEnable
            sqlCom2.Parameters.Add(param18)

            ' The COM port is stored as free text. No format is enforced here.
            Dim param19 As New SqlCeParameter 'Motorolla Com Port
            param19.ParameterName = "@MotorollaCOMPort"
            param19.DbType = DbType.String
            param19.Value = MotorollaCOMPort
            sqlCom2.Parameters.Add(param19)

            Dim param20 As New SqlCeParameter 'Inventory Status 
            param20.ParameterName = "@InventoryStatus"
            param20.DbType = DbType.String
            param20.Value = InventoryStatus
            sqlCom2.Parameters.Add(param20)

            Dim param21 As New SqlCeParameter 'Inventory Location
            param21.ParameterName = "@InventoryLocations"
            param21.DbType = DbType.String
            param21.Value = InventoryLocations
            sqlCom2.Parameters.Add(param21)


            ' The row count returned by ExecuteNonQuery is not inspected. Reaching the next line
            ' is what counts as success.
            sqlCom2.ExecuteNonQuery()
            InsertRecordSettings = True
        Catch sqlexc As SqlCeException
            InsertRecordSettings = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            ' The failure is logged with the method name as a prefix and then swallowed, so the
            ' caller only sees False.
            errorHandler.save_error("InsertRecordSettings SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            InsertRecordSettings = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("InsertRecordSettings Exception: " & vbNewLine & exc.Message)
        Finally
            ' Disposes the command on every path. sqlCon is not closed here.
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return InsertRecordSettings
    End Function

    ' Updates the settings
    Public Function UpdateSettings(ByVal rfidpower As Integer, ByVal gpsenable As Boolean, ByVal cartsizes As String, ByVal servicetypes As String, ByVal unsuccessfulreasons As String, ByVal inventoryStatus As String, ByVal inventoryLocations As String) As Boolean
        ' Writes the general settings group: RFID power, the GPS flag and the five text lists.
        ' Column widths, menu flags, FieldSite and the credentials are left untouched.
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        UpdateSettings = False
        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            sqlCom2.CommandTimeout = 0
            ' There is no WHERE clause, so every row in Settings is changed. If the table is
            ' empty, zero rows are affected, yet the method still returns True because the
            ' affected count is not checked. A row must already exist, for example one made by
            ' InsertRecordSettings, for these values to persist.
            sqlCom2.CommandText = "UPDATE Settings SET RFIDPower = @RFIDPower, GPSEnable = @GPSEnable, " _
                                  & "CartSizes = @CartSizes, ServiceTypes = @ServiceTypes, ReasonCodes = @ReasonCodes, InventoryStatus = @inventoryStatus, InventoryLocations = @inventoryLocations"
            sqlCom2.CommandType = CommandType.Text

            Dim param1 As New SqlCeParameter 'RFIDPower
            param1.ParameterName = "@RFIDPower"
            param1.DbType = DbType.Int32
            param1.Value = rfidpower
            sqlCom2.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter 'GPSEnable
            param2.ParameterName = "@GPSEnable"
            param2.DbType = DbType.Boolean
            param2.Value = gpsenable
            sqlCom2.Parameters.Add(param2)

            Dim param3 As New SqlCeParameter 'Cart Sizes
            param3.ParameterName = "@CartSizes"
            param3.DbType = DbType.String
            param3.Value = cartsizes
            sqlCom2.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter 'Service Types
            param4.ParameterName = "@ServiceTypes"
            param4.DbType = DbType.String
            param4.Value = servicetypes
            sqlCom2.Parameters.Add(param4)

            Dim param5 As New SqlCeParameter 'Unsuccessful Delivery Reason Codes
            param5.ParameterName = "@ReasonCodes"
            param5.DbType = DbType.String
            param5.Value = unsuccessfulreasons
            sqlCom2.Parameters.Add(param5)

            Dim param6 As New SqlCeParameter 'Inventory Status
            ' Placeholders are matched to parameters by name. Here both the SQL text and
            ' ParameterName use @inventoryStatus and @inventoryLocations, unlike the capitalised
            ' names in InsertRecordSettings, so the text and the name must be changed together.
            param6.ParameterName = "@inventoryStatus"
            param6.DbType = DbType.String
            param6.Value = inventoryStatus
            sqlCom2.Parameters.Add(param6)

            Dim param7 As New SqlCeParameter 'Inventory Locations
            param7.ParameterName = "@inventoryLocations"
            param7.DbType = DbType.String
            param7.Value = inventoryLocations
            sqlCom2.Parameters.Add(param7)

            ' As in the other writers, True means the statement ran, not that a row changed.
            sqlCom2.ExecuteNonQuery()
            UpdateSettings = True
        Catch sqlexc As SqlCeException
            UpdateSettings = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateSettings SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            UpdateSettings = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateSettings Exception: " & vbNewLine & exc.Message)
        Finally
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return UpdateSettings
    End Function

    ' Updates the menu settings
    Public Function UpdateMenuSettings(ByVal DisCartSize As Boolean, ByVal DisAddServ As Boolean, ByVal EnServcCent As Boolean, ByVal MotorollaCOMPort As String) As Boolean
        ' Rewrites only the three menu flags and the COM port. These are the same four columns
        ' that InsertRecordSettings fills from CartSizeTypeDisable, AddServiceDisable,
        ' ServiceCenterEnable and MotorollaCOMPort.
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        UpdateMenuSettings = False
        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            sqlCom2.CommandTimeout = 0
            ' With no WHERE clause, every row receives the same flags and port.
            sqlCom2.CommandText = "UPDATE Settings SET DisableCartSizeType = @DisableCartSizeType, DisableAddService = @DisableAddService, " _
                                  & "EnableServiceCenter = @EnableServiceCenter, MotorollaCOMPort = @MotorollaCOMPort"
            sqlCom2.CommandType = CommandType.Text

            Dim param1 As New SqlCeParameter 'Cart Size and Cart Type Disable Setting
            param1.ParameterName = "@DisableCartSizeType"
            param1.DbType = DbType.Boolean
            param1.Value = DisCartSize
            sqlCom2.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter 'Add Service Disable Setting
            param2.ParameterName = "@DisableAddService"
            param2.DbType = DbType.Boolean
            param2.Value = DisAddServ
            sqlCom2.Parameters.Add(param2)

            Dim param3 As New SqlCeParameter 'Service Center Enable Setting
            param3.ParameterName = "@EnableServiceCenter"
            param3.DbType = DbType.Boolean
            param3.Value = EnServcCent
            sqlCom2.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter 'Motorolla COM Port Setting
            param4.ParameterName = "@MotorollaCOMPort"
            param4.DbType = DbType.String
            param4.Value = MotorollaCOMPort
            sqlCom2.Parameters.Add(param4)

            sqlCom2.ExecuteNonQuery()
            UpdateMenuSettings = True
        Catch sqlexc As SqlCeException
            UpdateMenuSettings = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            ' The log prefix reads UpdateMenuSetting, without the final s, so searches of the
            ' error log have to use that spelling.
            errorHandler.save_error("UpdateMenuSetting SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            UpdateMenuSettings = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateMenuSetting Exception: " & vbNewLine & exc.Message)
        Finally
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return UpdateMenuSettings
    End Function

    ' Updates the Column Width Settings
    Public Function UpdateColWidthSettings(ByVal housecolwidth As Integer, ByVal unitcolwidth As Integer, ByVal cartsizecolwidth As Integer,
                                                     ByVal carttypecolwidth As Integer, ByVal servicetypecolwidth As Integer, ByVal deliverystatuscolwidth As Integer, ByVal rfidcolwidth As Integer, ByVal systemidcolwidth As Integer,
                                                     ByVal routeidcolwidth As Integer) As Boolean
        ' Rewrites all nine grid column widths in one statement. A caller that wants to change one
        ' width must still pass the current values of the other eight, or those are overwritten.
        ' QuerySyncSettings does not read these columns, so those values cannot come from it.
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        UpdateColWidthSettings = False
        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            sqlCom2.CommandTimeout = 0
            ' The DeliveryStatusColWidth assignment is split across two string pieces. Joined,
            ' they read "DeliveryStatusColWidth = @DeliveryStatusColWidth", so edits must keep the
            ' spaces at the joins.
            sqlCom2.CommandText = "UPDATE Settings SET HouseColWidth = @HouseColWidth, UnitColWidth = @UnitColWidth, " _
                                  & "CartSizeColWidth = @CartSizeColWidth, CartTypeColWidth = @CartTypeColWidth, ServiceTypeColWidth = @ServiceTypeColWidth, DeliveryStatusColWidth " _
                                  & "= @DeliveryStatusColWidth, RFIDColWidth = @RFIDColWidth, SystemIDColWidth = @SystemIDColWidth, RouteIDColWidth = @RouteIDColWidth"
            sqlCom2.CommandType = CommandType.Text

            Dim param1 As New SqlCeParameter 'House Number Column Width
            param1.ParameterName = "@HouseColWidth"
            param1.DbType = DbType.Int32
            param1.Value = housecolwidth
            sqlCom2.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter 'Unit Number Column Width
            param2.ParameterName = "@UnitColWidth"
            param2.DbType = DbType.Int32
            param2.Value = unitcolwidth
            sqlCom2.Parameters.Add(param2)

            Dim param3 As New SqlCeParameter 'Cart Size Column Width
            param3.ParameterName = "@CartSizeColWidth"
            param3.DbType = DbType.Int32
            param3.Value = cartsizecolwidth
            sqlCom2.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter 'Cart Type Column Width
            param4.ParameterName = "@CartTypeColWidth"
            param4.DbType = DbType.Int32
            param4.Value = carttypecolwidth
            sqlCom2.Parameters.Add(param4)

            Dim param5 As New SqlCeParameter 'Service Type Column Width
            param5.ParameterName = "@ServiceTypeColWidth"
            param5.DbType = DbType.Int32
            param5.Value = servicetypecolwidth
            sqlCom2.Parameters.Add(param5)

            Dim param6 As New SqlCeParameter 'Delivery Status Column Width
            param6.ParameterName = "@DeliveryStatusColWidth"
            param6.DbType = DbType.Int32
            param6.Value = deliverystatuscolwidth
            sqlCom2.Parameters.Add(param6)

            Dim param7 As New SqlCeParameter 'RFID Column Width
            param7.ParameterName = "@RFIDColWidth"
            param7.DbType = DbType.Int32
            param7.Value = rfidcolwidth
            sqlCom2.Parameters.Add(param7)

            Dim param8 As New SqlCeParameter 'System ID Column Width
            param8.ParameterName = "@SystemIDColWidth"
            param8.DbType = DbType.Int32
            param8.Value = systemidcolwidth
            sqlCom2.Parameters.Add(param8)

            Dim param9 As New SqlCeParameter 'Route ID Column Width
            param9.ParameterName = "@RouteIDColWidth"
            param9.DbType = DbType.Int32
            param9.Value = routeidcolwidth
            sqlCom2.Parameters.Add(param9)

            ' Success again depends only on the statement running. An empty table gives zero
            ' affected rows and still returns True.
            sqlCom2.ExecuteNonQuery()
            UpdateColWidthSettings = True
        Catch sqlexc As SqlCeException
            UpdateColWidthSettings = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateColWidthSettings SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            UpdateColWidthSettings = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateColWidthSettings Exception: " & vbNewLine & exc.Message)
        Finally
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return UpdateColWidthSettings
    End Function

    ' Update FieldSite
    Public Function UpdateFieldSiteSetting(ByVal fieldsite As String) As Boolean
        ' The four single-column writers that follow are the only code in this file that sets the
        ' columns QuerySyncSettings reads: FieldSite, UserName, Password and Token.
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        UpdateFieldSiteSetting = False
        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            sqlCom2.CommandTimeout = 0
            ' Sets FieldSite on every row. An empty string is stored as an empty string rather
            ' than NULL, and QuerySyncSettings returns it as "" in either case.
            sqlCom2.CommandText = "UPDATE Settings SET FieldSite = @FieldSite"
            sqlCom2.CommandType = CommandType.Text

            Dim param1 As New SqlCeParameter 'FieldSite @parameter
            param1.ParameterName = "@FieldSite"
            param1.DbType = DbType.String
            param1.Value = fieldsite
            sqlCom2.Parameters.Add(param1)

            sqlCom2.ExecuteNonQuery()
            UpdateFieldSiteSetting = True
        Catch sqlexc As SqlCeException
            UpdateFieldSiteSetting = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateFieldSiteSetting SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            UpdateFieldSiteSetting = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateFieldSiteSetting Exception: " & vbNewLine & exc.Message)
        Finally
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return UpdateFieldSiteSetting
    End Function

    ' Updates the Settings.username value with username
    Public Function UpdateUserNameSetting(ByVal username As String) As Boolean
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        UpdateUserNameSetting = False
        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            sqlCom2.CommandTimeout = 0
            ' Same pattern as UpdateFieldSiteSetting, for the UserName column that
            ' QuerySyncSettings reads at ordinal 1.
            sqlCom2.CommandText = "UPDATE Settings SET UserName = @UserName"
            sqlCom2.CommandType = CommandType.Text

            Dim param1 As New SqlCeParameter 'UserName @parameter
            param1.ParameterName = "@UserName"
            param1.DbType = DbType.String
            param1.Value = username
            sqlCom2.Parameters.Add(param1)

            sqlCom2.ExecuteNonQuery()
            UpdateUserNameSetting = True
        Catch sqlexc As SqlCeException
            UpdateUserNameSetting = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateUserNameSetting SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            UpdateUserNameSetting = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateUserNameSetting Exception: " & vbNewLine & exc.Message)
        Finally
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return UpdateUserNameSetting
    End Function

    ' Updates the Settings.Password value
    Public Function UpdatePasswordSetting(ByVal password As String) As Boolean
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        UpdatePasswordSetting = False
        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            sqlCom2.CommandTimeout = 0
            ' Stores the password text exactly as passed, with no transformation in this method.
            ' QuerySyncSettings returns it at ordinal 2 the same way.
            sqlCom2.CommandText = "UPDATE Settings SET Password = @Password"
            sqlCom2.CommandType = CommandType.Text

            Dim param1 As New SqlCeParameter 'Password @parameter
            param1.ParameterName = "@Password"
            param1.DbType = DbType.String
            param1.Value = password
            sqlCom2.Parameters.Add(param1)

            sqlCom2.ExecuteNonQuery()
            UpdatePasswordSetting = True
        Catch sqlexc As SqlCeException
            UpdatePasswordSetting = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdatePasswordSetting SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            UpdatePasswordSetting = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdatePasswordSetting Exception: " & vbNewLine & exc.Message)
        Finally
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return UpdatePasswordSetting
    End Function

    ' Updates the Settings.token value with token value
    Public Function UpdateTokenSetting(ByVal token As String) As Boolean
        Dim sqlCom2 As New SqlCeCommand() 'We will be getting results from SQL DB
        UpdateTokenSetting = False
        Try
            sqlCom2 = sqlCon.CreateCommand() 'Get database connection
            sqlCom2.CommandTimeout = 0
            ' Token is read back at ordinal 3 by QuerySyncSettings, where a NULL comes back as an
            ' empty string.
            sqlCom2.CommandText = "UPDATE Settings SET Token = @Token"
            sqlCom2.CommandType = CommandType.Text

            Dim param1 As New SqlCeParameter ' Token @parameter
            param1.ParameterName = "@Token"
            param1.DbType = DbType.String
            param1.Value = token
            sqlCom2.Parameters.Add(param1)

            ' True only means the UPDATE ran. With no row present, it changes nothing.
            sqlCom2.ExecuteNonQuery()
            UpdateTokenSetting = True
        Catch sqlexc As SqlCeException
            UpdateTokenSetting = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            ' Logged and swallowed like every other failure in this file, so the caller only
            ' receives False.
            errorHandler.save_error("UpdateTokenSetting SQLCE Exception: " & vbNewLine & sqlexc.Message)
        Catch exc As Exception
            UpdateTokenSetting = False
            Dim errorHandler As ErrorLogger = New ErrorLogger()
            errorHandler.save_error("UpdateTokenSetting Exception: " & vbNewLine & exc.Message)
        Finally
            sqlCom2.Dispose()
            sqlCom2 = Nothing
        End Try

        Return UpdateTokenSetting
    End Function

#End Region


End Class
