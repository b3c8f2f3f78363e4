Imports Mono.Data.Sqlite

Namespace ViewModel

    ''' <summary>
    ''' What every view model shares: the tax year the software files for and the program's
    ''' database, which MdiHostVm opens. Values are handed to SQL as parameters given in
    ''' name/value pairs, for example GetTable(sql, "@FilerId", filerId); Nothing is stored as NULL.
    ''' </summary>
    Public Class BaseVm

        Public Shared Property SoftwareTaxYear As Integer = 2026

        Public Shared Property Connection As SqliteConnection

        ''' <summary>The connection string of the open database, for code that opens its own connection.</summary>
        Public Shared Property ConnectionString As String

        Public Shared Function GetTable(sql As String, ParamArray parameters As Object()) As DataTable
            Using command = CreateCommand(sql, parameters)
                Dim table As New DataTable()
                Using adapter As New SqliteDataAdapter(command)
                    adapter.Fill(table)
                End Using
                Return table
            End Using
        End Function

        Public Shared Function ExecuteNonQuery(sql As String, ParamArray parameters As Object()) As Integer
            Using command = CreateCommand(sql, parameters)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Returns the first column of the first row, or Nothing when there is no row or it is NULL.</summary>
        Public Shared Function ExecuteScalar(sql As String, ParamArray parameters As Object()) As Object
            Using command = CreateCommand(sql, parameters)
                Dim value As Object = command.ExecuteScalar()
                Return If(value Is DBNull.Value, Nothing, value)
            End Using
        End Function

        ''' <summary>The Id SQLite gave the last row inserted on the program's connection.</summary>
        Public Shared Function LastInsertId() As Integer
            Return CInt(ExecuteScalar("SELECT last_insert_rowid();"))
        End Function

        Private Shared Function CreateCommand(sql As String, parameters As Object()) As SqliteCommand
            If Connection Is Nothing Then Throw New InvalidOperationException("The database is not open.")
            If parameters.Length Mod 2 <> 0 Then Throw New ArgumentException("Parameters come in name/value pairs.", NameOf(parameters))
            Dim command = Connection.CreateCommand()
            command.CommandText = sql
            For index As Integer = 0 To parameters.Length - 1 Step 2
                command.Parameters.AddWithValue(CStr(parameters(index)), If(parameters(index + 1), DBNull.Value))
            Next
            Return command
        End Function

    End Class

End Namespace
