Imports System.Data.SQLite
Imports DBManager

Namespace 헢
    ''' <summary>
    ''' A task (campaign): a named group of queued messages (table Tasks of the program's
    ''' database; its messages are the SmsQueue rows with its TaskId).
    ''' </summary>
    Public Class CampaignSender
        Public Enum States
            Ready = 0
            Canceled = 1
            Paused = 2
            [Error] = 3
            Finished = 4
        End Enum

        ''' <summary>The finished date of a task that has not finished.</summary>
        Public Shared ReadOnly DEFAULT_DATE As Date = Date.MinValue

        Public Property Id As Integer
        Public Property Name As String
        Public Property Status As States = States.Ready
        Public Property MessagesCount As Integer
        Public Property SentMessagesCount As Integer
        Public Property Errors As Integer
        Public Property CreationDate As Date = Now
        Public Property UpdateDate As Date = Now
        Public Property FinishedDate As Date = DEFAULT_DATE
        Public Property Alerts_Email As String = ""
        Public Property Alerts_Finished As Boolean
        Public Property Alerts_Errors As Boolean

        Private Const Counts As String = "(SELECT COUNT(*) FROM SmsQueue q WHERE q.TaskId = t.Id) AS Total, " &
            "(SELECT COUNT(*) FROM SmsQueue q WHERE q.TaskId = t.Id AND q.Status = 1) AS Sent, " &
            "(SELECT COUNT(*) FROM SmsQueue q WHERE q.TaskId = t.Id AND q.Status = 2) AS Failed"

        Public Shared Sub CreateTable()
            DbConfig.Execute("CREATE TABLE IF NOT EXISTS Tasks (Id INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT, Status INTEGER DEFAULT 0, MessagesCount INTEGER DEFAULT 0, " &
                    "CreationDate TEXT, UpdateDate TEXT, FinishedDate TEXT, AlertsEmail TEXT, AlertsFinished INTEGER DEFAULT 0, AlertsErrors INTEGER DEFAULT 0)")
        End Sub

        ''' <summary>The newest tasks with their counts; the name column is Naam.</summary>
        Public Shared Function LoadTasksFromDatabase(count As Integer) As DataTable
            Return DbConfig.Fill("SELECT t.Id, t.Name AS Naam, t.Status, t.CreationDate, t.FinishedDate, " & Counts & " FROM Tasks t ORDER BY t.Id DESC LIMIT @count", {"@count", count})
        End Function

        ''' <summary>True when a task of this name exists, other than the task exceptId.</summary>
        Public Shared Function HasTask(name As String, exceptId As Integer) As Boolean
            Return DbConfig.Fill("SELECT Id FROM Tasks WHERE Name = @name AND Id <> @id", {"@name", name, "@id", exceptId}).Rows.Count > 0
        End Function

        Public Shared Function GetTaskID(name As String) As Integer
            Dim found = DbConfig.Fill("SELECT Id FROM Tasks WHERE Name = @name ORDER BY Id LIMIT 1", {"@name", name})
            Return If(found.Rows.Count = 0, 0, CInt(found.Rows(0)(0)))
        End Function

        Public Sub CreateInDatabase()
            Using connection = DbConfig.Open(), command As New SQLiteCommand("INSERT INTO Tasks (Name, Status, CreationDate, UpdateDate, FinishedDate, AlertsEmail) VALUES (@name, @status, @created, @created, @finished, @email); SELECT last_insert_rowid();", connection)
                command.Parameters.AddWithValue("@name", Name)
                command.Parameters.AddWithValue("@status", CInt(Status))
                command.Parameters.AddWithValue("@created", CreationDate.ToString("o"))
                command.Parameters.AddWithValue("@finished", FinishedDate.ToString("o"))
                command.Parameters.AddWithValue("@email", Alerts_Email)
                Id = CInt(command.ExecuteScalar())
            End Using
        End Sub

        Public Sub Load(id As Integer)
            Dim found = DbConfig.Fill("SELECT t.*, " & Counts & " FROM Tasks t WHERE t.Id = @id", {"@id", id})
            If found.Rows.Count = 0 Then Return
            Dim row = found.Rows(0)
            Me.Id = id
            Name = CStr(row("Name"))
            Status = CType(CInt(row("Status")), States)
            MessagesCount = Math.Max(CInt(row("MessagesCount")), CInt(row("Total")))
            SentMessagesCount = CInt(row("Sent"))
            Errors = CInt(row("Failed"))
            CreationDate = Date.Parse(CStr(row("CreationDate")))
            UpdateDate = Date.Parse(CStr(row("UpdateDate")))
            FinishedDate = Date.Parse(CStr(row("FinishedDate")))
            Alerts_Email = If(IsDBNull(row("AlertsEmail")), "", CStr(row("AlertsEmail")))
            Alerts_Finished = CInt(row("AlertsFinished")) <> 0
            Alerts_Errors = CInt(row("AlertsErrors")) <> 0
        End Sub

        Public Function Save(id As Integer) As Boolean
            Try
                Using connection = DbConfig.Open(), command As New SQLiteCommand("UPDATE Tasks SET Name = @name, AlertsEmail = @email, AlertsFinished = @finished, AlertsErrors = @errors, UpdateDate = @now WHERE Id = @id", connection)
                    command.Parameters.AddWithValue("@name", Name)
                    command.Parameters.AddWithValue("@email", Alerts_Email)
                    command.Parameters.AddWithValue("@finished", Alerts_Finished)
                    command.Parameters.AddWithValue("@errors", Alerts_Errors)
                    command.Parameters.AddWithValue("@now", Now.ToString("o"))
                    command.Parameters.AddWithValue("@id", id)
                    Return command.ExecuteNonQuery() = 1
                End Using
            Catch ex As Exception
                Common.WriteLog("Tasks: " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>The ids of the task's messages.</summary>
        Public Shared Function LoadRecipients(id As Integer) As List(Of Integer)
            Return DbConfig.Fill("SELECT Id FROM SmsQueue WHERE TaskId = @id ORDER BY Id", {"@id", id}).Rows.Cast(Of DataRow).Select(Function(row) CInt(row(0))).ToList()
        End Function

        Public Shared Sub ChangeStatus(id As Integer, status As States)
            DbConfig.Execute("UPDATE Tasks SET Status = @status, UpdateDate = @now, FinishedDate = CASE WHEN @status = 4 THEN @now ELSE FinishedDate END WHERE Id = @id", {"@status", CInt(status), "@now", Now.ToString("o"), "@id", id})
        End Sub

        ''' <summary>
        ''' Finishes the task when none of its messages waits any more, and sends the alert mails
        ''' that the task asks for.
        ''' </summary>
        Public Shared Sub FinishWhenDone(id As Integer)
            If DbConfig.Fill("SELECT Id FROM SmsQueue WHERE TaskId = @id AND Status = 0", {"@id", id}).Rows.Count > 0 Then Return
            ChangeStatus(id, States.Finished)
            Dim task As New CampaignSender
            task.Load(id)
            If task.Alerts_Finished Then Common.SendMail(task.Alerts_Email, "Task finished: " & task.Name,
                "Task " & task.Name & " finished: " & task.MessagesCount & " message(s), " & task.SentMessagesCount & " sent, " & task.Errors & " failed.")
            If task.Alerts_Errors AndAlso task.Errors > 0 Then Common.SendMail(task.Alerts_Email, "Task errors: " & task.Name,
                "Task " & task.Name & ": " & task.Errors & " of " & task.MessagesCount & " message(s) failed.")
        End Sub

        ''' <summary>Records that count more messages were queued for the task now.</summary>
        Public Shared Sub SetLastTasked(id As Integer, count As Integer)
            DbConfig.Execute("UPDATE Tasks SET MessagesCount = MessagesCount + @count, UpdateDate = @now WHERE Id = @id", {"@count", count, "@now", Now.ToString("o"), "@id", id})
        End Sub

        Public Shared Sub SuspendTask(id As Integer, status As Integer)
            ChangeStatus(id, CType(status, States))
        End Sub

        ''' <summary>Removes the task; its messages that are still waiting are canceled.</summary>
        Public Shared Sub Delete(id As Integer)
            DbConfig.Execute("UPDATE SmsQueue SET Status = 3 WHERE TaskId = @id AND Status = 0", {"@id", id})
            DbConfig.Execute("DELETE FROM Tasks WHERE Id = @id", {"@id", id})
        End Sub
    End Class
End Namespace
