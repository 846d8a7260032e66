Namespace SQLMobileDBDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.DataObjectAttribute(True)> _
    Public Class TransactionsTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private WithEvents _adapter As Global.System.Data.SqlServerCe.SqlCeDataAdapter

        Private _connection As Global.System.Data.SqlServerCe.SqlCeConnection

        Private _commandCollection As Global.System.Data.SqlServerCe.SqlCeCommand()

        Private _clearBeforeFill As Boolean

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.ClearBeforeFill = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlServerCe.SqlCeDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter()
                End If
                Return Me._adapter
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Property Connection() As Global.System.Data.SqlServerCe.SqlCeConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection()
                End If
                Return Me._connection
            End Get
            Set(ByVal value As Global.System.Data.SqlServerCe.SqlCeConnection)
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i), Global.System.Data.SqlServerCe.SqlCeCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlServerCe.SqlCeCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection()
                End If
                Return Me._commandCollection
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlServerCe.SqlCeDataAdapter
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "Transactions"
            tableMapping.ColumnMappings.Add("Street", "Street")
            tableMapping.ColumnMappings.Add("Address", "Address")
            tableMapping.ColumnMappings.Add("ContainerSize", "ContainerSize")
            tableMapping.ColumnMappings.Add("AddressType", "AddressType")
            tableMapping.ColumnMappings.Add("RFID", "RFID")
            tableMapping.ColumnMappings.Add("Latitude", "Latitude")
            tableMapping.ColumnMappings.Add("Longitude", "Longitude")
            tableMapping.ColumnMappings.Add("BrokenComponent", "BrokenComponent")
            tableMapping.ColumnMappings.Add("BrokenComments", "BrokenComments")
            tableMapping.ColumnMappings.Add("Status", "Status")
            tableMapping.ColumnMappings.Add("ServiceType", "ServiceType")
            tableMapping.ColumnMappings.Add("SystemID", "SystemID")
            tableMapping.ColumnMappings.Add("DateTime", "DateTime")
            tableMapping.ColumnMappings.Add("UserName", "UserName")
            tableMapping.ColumnMappings.Add("Suffix", "Suffix")
            tableMapping.ColumnMappings.Add("RouteID", "RouteID")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlServerCe.SqlCeConnection
            Me._connection.ConnectionString = "Data Source =" & System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase) & "\SQLMobileDB.sdf;"
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlServerCe.SqlCeCommand(9) {}
            Me._commandCollection(0) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        Transactions.*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM            Transactions"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "DELETE FROM Transactions"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "DELETE FROM Transactions" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (RFID = @RFID)"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@RFID", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "RFID", Global.System.Data.DataRowVersion.Original, Nothing))
            Me._commandCollection(3) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(3).Connection = Me.Connection
            Me._commandCollection(3).CommandText = "DELETE FROM Transactions" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (RFID = @RFID) AND (SystemID = @SystemID) AND (RouteID = @RouteID)"
            Me._commandCollection(3).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@RFID", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "RFID", Global.System.Data.DataRowVersion.Original, Nothing))
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@SystemID", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "SystemID", Global.System.Data.DataRowVersion.Original, Nothing))
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@RouteID", Global.System.Data.SqlDbType.BigInt, 8, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "RouteID", Global.System.Data.DataRowVersion.Original, Nothing))
            Me._commandCollection(4) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(4).Connection = Me.Connection
            Me._commandCollection(4).CommandText = "SELECT Address, AddressType, BrokenComments, BrokenComponent, ContainerSize, Dat" & _
                "eTime, Latitude, Longitude, RFID, RouteID, ServiceType, Status, Street, Suffix, " & _
                "SystemID, UserName FROM Transactions WHERE (Street = @Street) AND (Address = @Ad" & _
                "dress)"
            Me._commandCollection(4).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@Street", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "Street", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@Address", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "Address", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(5) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(5).Connection = Me.Connection
            Me._commandCollection(5).CommandText = "SELECT DISTINCT ServiceType" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM            Transactions"
            Me._commandCollection(5).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(6) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(6).Connection = Me.Connection
            Me._commandCollection(6).CommandText = "SELECT Address, AddressType, BrokenComments, BrokenComponent, ContainerSize, Dat" & _
                "eTime, Latitude, Longitude, RFID, RouteID, ServiceType, Status, Street, Suffix, " & _
                "SystemID, UserName FROM Transactions ORDER BY DateTime DESC"
            Me._commandCollection(6).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(7) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(7).Connection = Me.Connection
            Me._commandCollection(7).CommandText = "SELECT Address, AddressType, BrokenComments, BrokenComponent, ContainerSize, Dat" & _
                "eTime, Latitude, Longitude, RFID, RouteID, ServiceType, Status, Street, Suffix, " & _
                "SystemID, UserName FROM Transactions WHERE (RFID = @RFID)"
            Me._commandCollection(7).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(7).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@RFID", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "RFID", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(8) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(8).Connection = Me.Connection
            Me._commandCollection(8).CommandText = "SELECT Address, AddressType, BrokenComments, BrokenComponent, ContainerSize, Dat" & _
                "eTime, Latitude, Longitude, RFID, RouteID, ServiceType, Status, Street, Suffix, " & _
                "SystemID, UserName FROM Transactions WHERE (ServiceType = @ServiceType)"
            Me._commandCollection(8).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@ServiceType", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "ServiceType", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9) = New Global.System.Data.SqlServerCe.SqlCeCommand
            Me._commandCollection(9).Connection = Me.Connection
            Me._commandCollection(9).CommandText = "INSERT INTO Transactions" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                         (RouteID,Street, Address, Container" & _
                "Size, AddressType, RFID, Latitude, Longitude, BrokenComponent, BrokenComments, S" & _
                "tatus, ServiceType, SystemID, UserName, DateTime, Suffix)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES        (@RouteID,@Street,@Address,@ContainerSi" & _
                "ze,@AddressType,@RFID,@Latitude,@Longitude,@BrokenComponents,@BrokenComments,@St" & _
                "atus,@ServiceType,@SystemID, @UserName, @DateTime, @Suffix)"
            Me._commandCollection(9).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@RouteID", Global.System.Data.SqlDbType.BigInt, 8, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "RouteID", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@Street", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "Street", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@Address", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "Address", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@ContainerSize", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "ContainerSize", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@AddressType", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "AddressType", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@RFID", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "RFID", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@Latitude", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "Latitude", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@Longitude", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "Longitude", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@BrokenComponents", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "BrokenComponent", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@BrokenComments", Global.System.Data.SqlDbType.NVarChar, 4000, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "BrokenComments", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@Status", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "Status", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@ServiceType", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "ServiceType", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@SystemID", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "SystemID", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@UserName", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "UserName", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@DateTime", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "DateTime", Global.System.Data.DataRowVersion.Proposed, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.SqlServerCe.SqlCeParameter("@Suffix", Global.System.Data.SqlDbType.NVarChar, 100, Global.System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "Suffix", Global.System.Data.DataRowVersion.Proposed, Nothing))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, True)> _
        Public Overloads Overridable Function Fill(ByVal dataTable As SQLMobileDBDataSet.TransactionsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], True)> _
        Public Overloads Overridable Function GetData() As SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As SQLMobileDBDataSet.TransactionsDataTable = New SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, False)> _
        Public Overloads Overridable Function FillByAddress(ByVal dataTable As SQLMobileDBDataSet.TransactionsDataTable, ByVal Street As String, ByVal Address As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(4)
            If (Street Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(Street, String)
            End If
            If (Address Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(Address, String)
            End If
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], False)> _
        Public Overloads Overridable Function GetDataByAddress(ByVal Street As String, ByVal Address As String) As SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(4)
            If (Street Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(Street, String)
            End If
            If (Address Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(Address, String)
            End If
            Dim dataTable As SQLMobileDBDataSet.TransactionsDataTable = New SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, False)> _
        Public Overloads Overridable Function FillByDistinctServiceType(ByVal dataTable As SQLMobileDBDataSet.TransactionsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(5)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], False)> _
        Public Overloads Overridable Function GetDataByDistinctServiceType() As SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(5)
            Dim dataTable As SQLMobileDBDataSet.TransactionsDataTable = New SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, False)> _
        Public Overloads Overridable Function FillByHistory(ByVal dataTable As SQLMobileDBDataSet.TransactionsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(6)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], False)> _
        Public Overloads Overridable Function GetDataByHistory() As SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(6)
            Dim dataTable As SQLMobileDBDataSet.TransactionsDataTable = New SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, False)> _
        Public Overloads Overridable Function FillByRFID(ByVal dataTable As SQLMobileDBDataSet.TransactionsDataTable, ByVal RFID As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(7)
            If (RFID Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(RFID, String)
            End If
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], False)> _
        Public Overloads Overridable Function GetDataByRFID(ByVal RFID As String) As SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(7)
            If (RFID Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(RFID, String)
            End If
            Dim dataTable As SQLMobileDBDataSet.TransactionsDataTable = New SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, False)> _
        Public Overloads Overridable Function FillByServiceType(ByVal dataTable As SQLMobileDBDataSet.TransactionsDataTable, ByVal ServiceType As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(8)
            If (ServiceType Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(ServiceType, String)
            End If
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], False)> _
        Public Overloads Overridable Function GetDataByServiceType(ByVal ServiceType As String) As SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(8)
            If (ServiceType Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(0).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(ServiceType, String)
            End If
            Dim dataTable As SQLMobileDBDataSet.TransactionsDataTable = New SQLMobileDBDataSet.TransactionsDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, False)> _
        Public Overloads Overridable Function DeleteAllQuery() As Integer
            Dim command As Global.System.Data.SqlServerCe.SqlCeCommand = Me.CommandCollection(1)
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open()
            End If
            Dim returnValue As Integer
            Try
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close()
                End If
            End Try
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, False)> _
        Public Overloads Overridable Function DeleteByRFID(ByVal RFID As String) As Integer
            Dim command As Global.System.Data.SqlServerCe.SqlCeCommand = Me.CommandCollection(2)
            If (RFID Is Nothing) Then
                command.Parameters(0).Value = Global.System.DBNull.Value
            Else
                command.Parameters(0).Value = CType(RFID, String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open()
            End If
            Dim returnValue As Integer
            Try
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close()
                End If
            End Try
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, False)> _
        Public Overloads Overridable Function DeleteByRFIDandSystemID(ByVal RFID As String, ByVal SystemID As String, ByVal RouteID As Global.System.Nullable(Of Long)) As Integer
            Dim command As Global.System.Data.SqlServerCe.SqlCeCommand = Me.CommandCollection(3)
            If (RFID Is Nothing) Then
                command.Parameters(0).Value = Global.System.DBNull.Value
            Else
                command.Parameters(0).Value = CType(RFID, String)
            End If
            If (SystemID Is Nothing) Then
                command.Parameters(1).Value = Global.System.DBNull.Value
            Else
                command.Parameters(1).Value = CType(SystemID, String)
            End If
            If (RouteID.HasValue = True) Then
                command.Parameters(2).Value = CType(RouteID.Value, Long)
            Else
                command.Parameters(2).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open()
            End If
            Dim returnValue As Integer
            Try
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close()
                End If
            End Try
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, False)> _
        Public Overloads Overridable Function InsertQuery(ByVal RouteID As Global.System.Nullable(Of Long), ByVal Street As String, ByVal Address As String, ByVal ContainerSize As String, ByVal AddressType As String, ByVal RFID As String, ByVal Latitude As String, ByVal Longitude As String, ByVal BrokenComponents As String, ByVal BrokenComments As String, ByVal Status As String, ByVal ServiceType As String, ByVal SystemID As String, ByVal UserName As String, ByVal DateTime As Global.System.Nullable(Of Date), ByVal Suffix As String) As Integer
            Dim command As Global.System.Data.SqlServerCe.SqlCeCommand = Me.CommandCollection(9)
            If (RouteID.HasValue = True) Then
                command.Parameters(0).Value = CType(RouteID.Value, Long)
            Else
                command.Parameters(0).Value = Global.System.DBNull.Value
            End If
            If (Street Is Nothing) Then
                command.Parameters(1).Value = Global.System.DBNull.Value
            Else
                command.Parameters(1).Value = CType(Street, String)
            End If
            If (Address Is Nothing) Then
                command.Parameters(2).Value = Global.System.DBNull.Value
            Else
                command.Parameters(2).Value = CType(Address, String)
            End If
            If (ContainerSize Is Nothing) Then
                command.Parameters(3).Value = Global.System.DBNull.Value
            Else
                command.Parameters(3).Value = CType(ContainerSize, String)
            End If
            If (AddressType Is Nothing) Then
                command.Parameters(4).Value = Global.System.DBNull.Value
            Else
                command.Parameters(4).Value = CType(AddressType, String)
            End If
            If (RFID Is Nothing) Then
                command.Parameters(5).Value = Global.System.DBNull.Value
            Else
                command.Parameters(5).Value = CType(RFID, String)
            End If
            If (Latitude Is Nothing) Then
                command.Parameters(6).Value = Global.System.DBNull.Value
            Else
                command.Parameters(6).Value = CType(Latitude, String)
            End If
            If (Longitude Is Nothing) Then
                command.Parameters(7).Value = Global.System.DBNull.Value
            Else
                command.Parameters(7).Value = CType(Longitude, String)
            End If
            If (BrokenComponents Is Nothing) Then
                command.Parameters(8).Value = Global.System.DBNull.Value
            Else
                command.Parameters(8).Value = CType(BrokenComponents, String)
            End If
            If (BrokenComments Is Nothing) Then
                command.Parameters(9).Value = Global.System.DBNull.Value
            Else
                command.Parameters(9).Value = CType(BrokenComments, String)
            End If
            If (Status Is Nothing) Then
                command.Parameters(10).Value = Global.System.DBNull.Value
            Else
                command.Parameters(10).Value = CType(Status, String)
            End If
            If (ServiceType Is Nothing) Then
                command.Parameters(11).Value = Global.System.DBNull.Value
            Else
                command.Parameters(11).Value = CType(ServiceType, String)
            End If
            If (SystemID Is Nothing) Then
                command.Parameters(12).Value = Global.System.DBNull.Value
            Else
                command.Parameters(12).Value = CType(SystemID, String)
            End If
            If (UserName Is Nothing) Then
                command.Parameters(13).Value = Global.System.DBNull.Value
            Else
                command.Parameters(13).Value = CType(UserName, String)
            End If
            If (DateTime.HasValue = True) Then
                command.Parameters(14).Value = CType(DateTime.Value, Date)
            Else
                command.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (Suffix Is Nothing) Then
                command.Parameters(15).Value = Global.System.DBNull.Value
            Else
                command.Parameters(15).Value = CType(Suffix, String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open()
            End If
            Dim returnValue As Integer
            Try
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close()
                End If
            End Try
            Return returnValue
        End Function
    End Class

End Namespace
