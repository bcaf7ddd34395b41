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
    End Class
End Namespace
