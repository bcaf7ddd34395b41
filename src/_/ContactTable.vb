Imports System.Data.SQLite

Namespace 헢
    ''' <summary>The phonebook's groups (table Groups of the program's database).</summary>
    Public NotInheritable Class GroupTable
        Public Shared Sub CreateTable()
            Using connection = DBManager.DbConfig.Open(), command As New SQLiteCommand(
                "CREATE TABLE IF NOT EXISTS Groups (Id INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT UNIQUE); " &
                "CREATE TABLE IF NOT EXISTS Contacts (Id INTEGER PRIMARY KEY AUTOINCREMENT, ContactName TEXT, Number TEXT, GroupID INTEGER, Comment TEXT); " &
                "INSERT OR IGNORE INTO Groups (Id, Name) VALUES (1, 'General');", connection)
                command.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>Every group: its name and its id, under the column names the group combo binds.</summary>
        Public Shared Function Read() As DataTable
            Dim table As New DataTable
            Using connection = DBManager.DbConfig.Open(), adapter As New SQLiteDataAdapter("SELECT Name AS [" & App.ResourceStrings.헽헍 & "], Id AS [" & App.ResourceStrings.헓 & "] FROM Groups ORDER BY Name", connection)
                adapter.Fill(table)
            End Using
            Return table
        End Function
    End Class

    ''' <summary>One phonebook contact (table Contacts).</summary>
    Public Class ContactTable
        Public Property ContactName As String
        Public Property Number As String
        Public Property GroupID As Object
        Public Property Comment As String = ""

        Public Function Add() As Boolean
            Try
                Using connection = DBManager.DbConfig.Open(), command As New SQLiteCommand("INSERT INTO Contacts (ContactName, Number, GroupID, Comment) VALUES (@name, @number, @group, @comment)", connection)
                    command.Parameters.AddWithValue("@name", ContactName)
                    command.Parameters.AddWithValue("@number", Number)
                    command.Parameters.AddWithValue("@group", GroupID)
                    command.Parameters.AddWithValue("@comment", Comment)
                    Return command.ExecuteNonQuery() = 1
                End Using
            Catch ex As Exception
                Common.WriteLog("Contacts: " & ex.Message)
                Return False
            End Try
        End Function
    End Class

    ''' <summary>The phonebook under its hidden name.</summary>
    Public Module 헸
        ''' <summary>The name of the contact with this number, or Nothing.</summary>
        Public Function 햹(address As String) As Object
            Using connection = DBManager.DbConfig.Open(), command As New SQLiteCommand("SELECT ContactName FROM Contacts WHERE Number = @number LIMIT 1", connection)
                command.Parameters.AddWithValue("@number", address)
                Return command.ExecuteScalar()
            End Using
        End Function
    End Module
End Namespace
