Namespace DBManager
    ''' <summary>The program's own SQLite database: one file in the data folder.</summary>
    Public NotInheritable Class DbConfig
        Public Shared ReadOnly Property ConnectionString As String
            Get
                Return "Data Source=" & 헢.ApplicationData & 헢.DBFileName
            End Get
        End Property
    End Class
End Namespace
