' Stand-in for the SQL CE library (System.Data.SqlServerCe): hands the work to SQLite through
' Mono.Data.Sqlite. Only the members the program calls. The program's SQL runs as written, except
' for the few statements SQLite spells differently (SqlCeCommand.Translate and NumericParameters).
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Enum ResultSetOptions
        None = 0
        Scrollable = 2
    End Enum

    ''' <summary>Every error SQLite reports reaches the program as this exception.</summary>
    Public Class SqlCeException
        Inherits DbException

        Friend Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        ''' <summary>The open SQLite connection, Nothing while closed.</summary>
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        ''' <summary>
        ''' Opens the file named by Data Source, whose folders may be separated by "\" as on Windows.
        ''' Only an existing file opens: a missing one is an error, never a new empty database.
        ''' </summary>
        Public Sub Open()
            Dim keys As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim path As String = CStr(keys("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim link As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = path, .FailIfMissing = True}.ToString())
            Try
                link.Open()
            Catch ex As SqliteException
                link.Dispose()
                Throw New SqlCeException("The database file cannot be opened. [ Data Source = " & path & " ] " & ex.Message, ex)
            End Try
            Sqlite = link
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand With {.Connection = Me}
        End Function
    End Class

    Public Class SqlCeParameter
        Public Property ParameterName As String
        Public Property DbType As DbType = Data.DbType.Object
        Public Property Value As Object
        Public Property IsNullable As Boolean
        Friend SourceColumn As String
        Friend SourceVersion As DataRowVersion = DataRowVersion.Current

        Public Sub New()
        End Sub

        ''' <summary>The typed data set's form. Size, direction, precision and scale mean nothing to SQLite.</summary>
        Public Sub New(parameterName As String, dbType As SqlDbType, size As Integer, direction As ParameterDirection,
                       isNullable As Boolean, precision As Byte, scale As Byte, sourceColumn As String,
                       sourceVersion As DataRowVersion, value As Object)
            Me.ParameterName = parameterName
            Me.DbType = (New SqlClient.SqlParameter With {.SqlDbType = dbType}).DbType
            Me.IsNullable = isNullable
            Me.SourceColumn = sourceColumn
            Me.SourceVersion = sourceVersion
            Me.Value = value
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Friend ReadOnly List As New List(Of SqlCeParameter)

        Public Function Add(value As SqlCeParameter) As SqlCeParameter
            List.Add(value)
            Return value
        End Function

        Public Sub Clear()
            List.Clear()
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As SqlCeParameter
            Get
                Return List(index)
            End Get
        End Property
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Private ReadOnly readers As New List(Of SqlCeDataReader)

        Public Property CommandText As String
        Public Property CommandTimeout As Integer
        Public Property CommandType As CommandType = Data.CommandType.Text
        Public Property Connection As SqlCeConnection
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Build()
                Try
                    Return cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New SqlCeException(ex.Message, ex)
                End Try
            End Using
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Dim reader As New SqlCeDataReader(Build())
            readers.Add(reader)
            Return reader
        End Function

        ''' <summary>The options change nothing: the program only reads result sets forward.</summary>
        Public Function ExecuteResultSet(options As ResultSetOptions) As SqlCeResultSet
            Dim reader As New SqlCeResultSet(Build())
            readers.Add(reader)
            Return reader
        End Function

        ''' <summary>Closes the readers this command opened.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            For Each reader As SqlCeDataReader In readers
                reader.Close()
            Next
            readers.Clear()
        End Sub

        ''' <summary>A SQLite command for this text and these parameters, on the open connection.</summary>
        Friend Function Build() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then
                Throw New InvalidOperationException("The command needs an open connection.")
            End If
            Dim numeric As List(Of String) = NumericParameters(CommandText)
            Dim cmd As SqliteCommand = Connection.Sqlite.CreateCommand()
            cmd.CommandText = Translate(CommandText)
            For Each p As SqlCeParameter In Parameters.List
                Dim bound As New SqliteParameter(p.ParameterName, p.DbType) With {
                    .Value = p.Value, .SourceColumn = p.SourceColumn, .SourceVersion = p.SourceVersion}
                If numeric.Contains(p.ParameterName, StringComparer.OrdinalIgnoreCase) AndAlso
                   p.Value IsNot Nothing AndAlso Not IsDBNull(p.Value) Then
                    bound.DbType = Data.DbType.Double
                    bound.Value = ToNumber(p.Value)
                End If
                cmd.Parameters.Add(bound)
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' SQL CE statements that SQLite writes differently: SQLite has no clustered indexes, names
        ''' an index to drop without its table, and lists its indexes in sqlite_master (those with SQL
        ''' text, that is, not the automatic ones).
        ''' </summary>
        Private Shared Function Translate(sql As String) As String
            sql = Regex.Replace(sql, "^(\s*CREATE\s+)NONCLUSTERED\s+(INDEX\b)", "$1$2", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "^(\s*DROP\s+INDEX\s+)(\w+|\[[^\]]*\])\s*\.", "$1", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bINFORMATION_SCHEMA\.INDEXES\b",
                                "(SELECT name AS INDEX_NAME, tbl_name AS TABLE_NAME FROM sqlite_master WHERE type = 'index' AND sql IS NOT NULL)",
                                RegexOptions.IgnoreCase)
            Return sql
        End Function

        ''' <summary>
        ''' Parameters compared with FLOOR(column): SQL CE converts their text to a number before
        ''' comparing, where SQLite would compare a number with text and never find them equal.
        ''' </summary>
        Private Shared Function NumericParameters(sql As String) As List(Of String)
            Dim names As New List(Of String)
            For Each m As Match In Regex.Matches(sql, "\bFLOOR\s*\([^)]*\)\s*=\s*(@\w+)", RegexOptions.IgnoreCase)
                names.Add(m.Groups(1).Value)
            Next
            Return names
        End Function

        Private Shared Function ToNumber(value As Object) As Double
            If TypeOf value IsNot String Then Return Convert.ToDouble(value, CultureInfo.InvariantCulture)
            Dim number As Double
            If Not Double.TryParse(CStr(value), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
                Throw New SqlCeException("Data conversion failed: '" & CStr(value) & "' is not a number.")
            End If
            Return number
        End Function
    End Class

    ''' <summary>
    ''' A forward-only reader. SQLite keeps fewer types than SQL CE (a bit is an integer, every
    ''' integer 64-bit, a date text), so the typed reads convert what SQLite hands back; a NULL
    ''' fails them, as in SQL CE.
    ''' </summary>
    Public Class SqlCeDataReader
        Implements IDisposable

        Private ReadOnly cmd As SqliteCommand
        Private reader As SqliteDataReader

        Friend Sub New(cmd As SqliteCommand)
            Me.cmd = cmd
            Try
                reader = cmd.ExecuteReader()
            Catch ex As SqliteException
                cmd.Dispose()
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Sub

        Public Function Read() As Boolean
            Try
                Return reader.Read()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return reader.GetValue(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return reader.GetValue(reader.GetOrdinal(name))
            End Get
        End Property

        Public Function IsDBNull(ordinal As Integer) As Boolean
            Return reader.IsDBNull(ordinal)
        End Function

        Public Function GetString(ordinal As Integer) As String
            Return DirectCast(Item(ordinal), String)
        End Function

        Public Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(Item(ordinal))
        End Function

        Public Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(Item(ordinal))
        End Function

        Public Function GetBoolean(ordinal As Integer) As Boolean
            Return Convert.ToBoolean(Item(ordinal))
        End Function

        Public Function GetDateTime(ordinal As Integer) As Date
            Return Convert.ToDateTime(Item(ordinal))
        End Function

        Public Sub Close()
            If reader Is Nothing Then Return
            reader.Dispose()
            cmd.Dispose()
            reader = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    ''' <summary>The SQL CE library's result set is a reader that can also scroll and update; the program only reads.</summary>
    Public Class SqlCeResultSet
        Inherits SqlCeDataReader

        Friend Sub New(cmd As SqliteCommand)
            MyBase.New(cmd)
        End Sub
    End Class

    ''' <summary>
    ''' The typed data set's adapter: does its work with a SQLite adapter built from these commands,
    ''' opening a closed connection for the call and closing it again, as data adapters do.
    ''' </summary>
    Public Class SqlCeDataAdapter
        Public Property SelectCommand As SqlCeCommand
        Public Property InsertCommand As SqlCeCommand
        Public Property UpdateCommand As SqlCeCommand
        Public Property DeleteCommand As SqlCeCommand
        Public ReadOnly Property TableMappings As New DataTableMappingCollection

        Public Function Fill(dataTable As DataTable) As Integer
            Return Run(Function(adapter) adapter.Fill(dataTable))
        End Function

        Public Function Update(dataTable As DataTable) As Integer
            Return Run(Function(adapter) adapter.Update(dataTable))
        End Function

        Public Function Update(dataSet As DataSet, srcTable As String) As Integer
            Return Run(Function(adapter) adapter.Update(dataSet, srcTable))
        End Function

        Public Function Update(dataRows As DataRow()) As Integer
            Return Run(Function(adapter) adapter.Update(dataRows))
        End Function

        Private Function Run(work As Func(Of SqliteDataAdapter, Integer)) As Integer
            Dim commands As SqlCeCommand() = {SelectCommand, InsertCommand, UpdateCommand, DeleteCommand}
            Dim connection As SqlCeConnection = commands.First(Function(c) c IsNot Nothing).Connection
            Dim opened As Boolean = connection.State = ConnectionState.Closed
            If opened Then connection.Open()
            Using adapter As New SqliteDataAdapter()
                Try
                    For Each mapping As ICloneable In TableMappings
                        adapter.TableMappings.Add(mapping.Clone())
                    Next
                    If SelectCommand IsNot Nothing Then adapter.SelectCommand = SelectCommand.Build()
                    If InsertCommand IsNot Nothing Then adapter.InsertCommand = InsertCommand.Build()
                    If UpdateCommand IsNot Nothing Then adapter.UpdateCommand = UpdateCommand.Build()
                    If DeleteCommand IsNot Nothing Then adapter.DeleteCommand = DeleteCommand.Build()
                    Return work(adapter)
                Catch ex As SqliteException
                    Throw New SqlCeException(ex.Message, ex)
                Finally
                    For Each built As SqliteCommand In {adapter.SelectCommand, adapter.InsertCommand, adapter.UpdateCommand, adapter.DeleteCommand}
                        If built IsNot Nothing Then built.Dispose()
                    Next
                    If opened Then connection.Close()
                End Try
            End Using
        End Function
    End Class

End Namespace
