' Stand-in for the SQL CE bulk copy library (ErikEJ.SqlCe.SqlCeBulkCopy): writes a DataTable's
' rows into a table of the SQLite database behind a SqlCeConnection, in one transaction, through
' Mono.Data.Sqlite.
Imports System.Data.SqlServerCe
Imports Mono.Data.Sqlite

Namespace ErikEJ.SqlCe

    Public Class SqlCeBulkCopy
        Implements IDisposable

        Private ReadOnly connection As SqlCeConnection

        Public Sub New(connection As SqlCeConnection)
            Me.connection = connection
        End Sub

        Public Property DestinationTableName As String

        ''' <summary>
        ''' Each destination column takes the source column of the same name, case ignored. The
        ''' identity column (INTEGER PRIMARY KEY) is left to the database, and so is a DBNull value,
        ''' so the column gets its default.
        ''' </summary>
        Public Sub WriteToServer(table As DataTable)
            Dim link As SqliteConnection = connection.Sqlite
            Dim target As String = "[" & DestinationTableName & "]"
            Try
                Dim columns As New List(Of String)
                Using info As SqliteCommand = link.CreateCommand()
                    info.CommandText = "SELECT name, type, pk FROM pragma_table_info(@table)"
                    info.Parameters.Add(New SqliteParameter("@table", DestinationTableName))
                    Using reader As SqliteDataReader = info.ExecuteReader()
                        While reader.Read()
                            Dim name As String = CStr(reader("name"))
                            Dim identity As Boolean = CLng(reader("pk")) = 1 AndAlso
                                String.Equals(CStr(reader("type")), "INTEGER", StringComparison.OrdinalIgnoreCase)
                            If Not identity AndAlso table.Columns.Contains(name) Then columns.Add(name)
                        End While
                    End Using
                End Using

                Using transaction As SqliteTransaction = link.BeginTransaction()
                    For Each row As DataRow In table.Rows
                        Dim given As List(Of String) = columns.FindAll(Function(c) Not IsDBNull(row(c)))
                        Using insert As SqliteCommand = link.CreateCommand()
                            insert.Transaction = transaction
                            If given.Count = 0 Then
                                insert.CommandText = "INSERT INTO " & target & " DEFAULT VALUES"
                            Else
                                Dim names As New List(Of String)
                                For i As Integer = 0 To given.Count - 1
                                    names.Add("@p" & i)
                                    insert.Parameters.Add(New SqliteParameter("@p" & i, row(given(i))))
                                Next
                                insert.CommandText = "INSERT INTO " & target & " ([" & String.Join("], [", given) & "]) VALUES (" & String.Join(", ", names) & ")"
                            End If
                            insert.ExecuteNonQuery()
                        End Using
                    Next
                    transaction.Commit()
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
