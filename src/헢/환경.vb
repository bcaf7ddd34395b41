Namespace 헢
    ''' <summary>The licence manager's view of the program: data folder, log, side-file encryption, install id.</summary>
    Public Module 환경
        ''' <summary>Where the licence files are kept: the data folder, ending in a separator.</summary>
        Public ReadOnly Property 프로그램_실행경로 As String
            Get
                Return Common.DataFolder
            End Get
        End Property

        Public ReadOnly Property 암호도구 As 헢.암호도구
            Get
                Return 혛.햹혬
            End Get
        End Property

        Public Sub 로그기록(text As String)
            Common.WriteLog(text)
        End Sub

        ''' <summary>This installation's id, made once and kept in the settings.</summary>
        Public Function 고유번호() As String
            If Common.ServerConfig("INSTALL_ID") = "" Then
                Common.Setting("INSTALL_ID") = Guid.NewGuid().ToString("N")
                Common.SaveSettings()
            End If
            Return Common.ServerConfig("INSTALL_ID")
        End Function
    End Module

    ''' <summary>The program's database as the licence manager sees it (DBManager.DbConfig).</summary>
    Public Module SQLite데이터베이스_컨텍스트
        Public ReadOnly Property 현재_ConnectionString As String
            Get
                Return DBManager.DbConfig.ConnectionString
            End Get
        End Property

        ''' <summary>Makes sure the tables the licence check counts exist.</summary>
        Public Sub 반드시코드가실행되도록한다()
            GroupTable.CreateTable()
        End Sub

        ''' <summary>The clock now, in minutes since 1970.</summary>
        Public Function 현재시각값() As Object
            Return CInt((Date.UtcNow - #1/1/1970#).TotalMinutes)
        End Function
    End Module
End Namespace
