Imports System.Data

Namespace DBManager
    ''' <summary>The program's own SQLite database: one file in the data folder.</summary>
    Public NotInheritable Class DbConfig
        Public Shared ReadOnly Property ConnectionString As String
            Get
                Return "Data Source=" & 헢.ApplicationData & 헢.DBFileName
            End Get
        End Property

        ''' <summary>An open connection to the program's database.</summary>
        Public Shared Function Open() As SQLite.SQLiteConnection
            Dim connection As New SQLite.SQLiteConnection(ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>Runs a query (an unopened command) and answers its rows.</summary>
        Public Shared Function Fill(command As SQLite.SQLiteCommand) As DataTable
            Dim table As New DataTable
            Using connection = Open(), adapter As New SQLite.SQLiteDataAdapter(command)
                command.Connection = connection
                adapter.Fill(table)
            End Using
            command.Dispose()
            Return table
        End Function

        ''' <summary>Runs a query with its parameters, given as name, value, name, value ...</summary>
        Public Shared Function Fill(sql As String, ParamArray values As Object()) As DataTable
            Return Fill(Command(sql, values))
        End Function

        ''' <summary>Runs a statement with its parameters (name, value, ...); answers the rows it changed.</summary>
        Public Shared Function Execute(sql As String, ParamArray values As Object()) As Integer
            Using connection = Open(), statement = Command(sql, values)
                statement.Connection = connection
                Return statement.ExecuteNonQuery()
            End Using
        End Function

        Private Shared Function Command(sql As String, values As Object()) As SQLite.SQLiteCommand
            Dim result As New SQLite.SQLiteCommand(sql)
            For i = 0 To values.Length - 2 Step 2
                result.Parameters.AddWithValue(CStr(values(i)), values(i + 1))
            Next
            Return result
        End Function
    End Class
End Namespace
