Imports System.Data.SQLite

Namespace 헢
    ''' <summary>The phonebook's groups (table Groups of the program's database).</summary>
    Public NotInheritable Class GroupTable
        Public Shared Sub CreateTable()
            DBManager.DbConfig.Execute(
                "CREATE TABLE IF NOT EXISTS Groups (Id INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT UNIQUE); " &
                "CREATE TABLE IF NOT EXISTS Contacts (Id INTEGER PRIMARY KEY AUTOINCREMENT, ContactName TEXT, Number TEXT, GroupID INTEGER, Comment TEXT, Field1 TEXT, Field2 TEXT, Field3 TEXT); " &
                "INSERT OR IGNORE INTO Groups (Id, Name) VALUES (1, 'General');")
        End Sub

        ''' <summary>Every group: its name and its id, under the column names the group combo binds.</summary>
        Public Shared Function Read() As DataTable
            Return DBManager.DbConfig.Fill("SELECT Name AS [" & App.ResourceStrings.헽헍 & "], Id AS [" & App.ResourceStrings.헓 & "] FROM Groups ORDER BY Name")
        End Function

        ''' <summary>Adds a group; False when a group of that name exists.</summary>
        Public Shared Function Add(name As String) As Boolean
            Return DBManager.DbConfig.Execute("INSERT OR IGNORE INTO Groups (Name) VALUES (@name)", "@name", name) = 1
        End Function

        ''' <summary>Removes the group with its contacts.</summary>
        Public Shared Sub Delete(id As Integer)
            DBManager.DbConfig.Execute("DELETE FROM Contacts WHERE GroupID = @id; DELETE FROM Groups WHERE Id = @id", "@id", id)
        End Sub
    End Class

    ''' <summary>One phonebook entry (table Contacts): a contact or a registered user.</summary>
    Public Class 사용자
        Public Property 사용자이름 As String
        Public Property 연락처 As String
        Public Property 이메일주소 As String = ""
        Public Property 직급 As String = ""
        Public Property 부서 As String = ""
        Public Property 비고 As String = ""
        Public Property 분류 As Integer = 1

        Private Const Values As String = "(@name, @number, @group, @mail, @field1, @field2, @field3)"

        Private Function Run(sql As String, Optional id As Integer = 0) As Boolean
            Try
                Return DBManager.DbConfig.Execute(sql, "@name", 사용자이름, "@number", 연락처, "@group", 분류, "@mail", 이메일주소,
                                                  "@field1", 직급, "@field2", 부서, "@field3", 비고, "@id", id) = 1
            Catch ex As Exception
                Common.WriteLog("Contacts: " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Adds the entry.</summary>
        Public Function 추가() As Boolean
            Return Run("INSERT INTO Contacts (ContactName, Number, GroupID, Comment, Field1, Field2, Field3) VALUES " & Values)
        End Function

        ''' <summary>Overwrites the entry sid.</summary>
        Public Function 수정(sid As Integer) As Boolean
            Return Run("UPDATE Contacts SET (ContactName, Number, GroupID, Comment, Field1, Field2, Field3) = " & Values & " WHERE Id = @id", sid)
        End Function

        ''' <summary>Removes the entry sid.</summary>
        Public Shared Sub 삭제(sid As Integer)
            DBManager.DbConfig.Execute("DELETE FROM Contacts WHERE Id = @id", "@id", sid)
        End Sub

        ''' <summary>Reads the entry sid.</summary>
        Public Sub 가져오기(sid As Integer)
            For Each row As DataRow In 목록(-1, sid).Rows
                사용자이름 = CStr(row(1)) : 연락처 = CStr(row(2)) : 이메일주소 = CStr(row(3))
                직급 = CStr(row(4)) : 부서 = CStr(row(5)) : 비고 = CStr(row(6)) : 분류 = CInt(row(7))
            Next
        End Sub

        ''' <summary>The entries of a group (-1 for all), or the one entry sid: id, name, number, comment, three fields, group.</summary>
        Public Shared Function 목록(group As Integer, Optional sid As Integer = 0) As DataTable
            Return DBManager.DbConfig.Fill("SELECT Id, ContactName, Number, Comment, Field1, Field2, Field3, GroupID FROM Contacts " &
                "WHERE (@group < 0 OR GroupID = @group) AND (@id = 0 OR Id = @id) ORDER BY ContactName", "@group", group, "@id", sid)
        End Function
    End Class

    ''' <summary>Looks up the phonebook.</summary>
    Public Module Phonebook
        ''' <summary>The name of the contact with this number, or Nothing.</summary>
        Public Function FindName(address As String) As Object
            Using connection = DBManager.DbConfig.Open(), command As New SQLiteCommand("SELECT ContactName FROM Contacts WHERE Number = @number LIMIT 1", connection)
                command.Parameters.AddWithValue("@number", address)
                Return command.ExecuteScalar()
            End Using
        End Function
    End Module
End Namespace
