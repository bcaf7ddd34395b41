Imports System.Data.SQLite

Namespace Common
    ''' <summary>
    ''' One outgoing SMS in the queue (table SmsQueue of the program's database). The HTTP API,
    ''' the bulk send dialog, the tasks and the rules all queue through it; the send loop takes
    ''' the due messages from it.
    ''' </summary>
    Public Class SmsMessage
        Public Enum States
            Pending = 0
            Sent = 1
            Failed = 2
            Canceled = 3
        End Enum

        Public Property MessageId As Integer
        Public Property ModuleKey As String
        Public Property ModuleName As String
        Public Property ReceiverNumber As String
        Public Property ReserveTime As String
        Public Property Content As String
        Public Property DeliveryType As Integer
        Public Property RetryCount As Integer
        Public Property DeleteAfterTransfer As Boolean
        Public Property IsBulkTransfer As Boolean
        Public Property HeaderRegistrant As String
        Public Property Status As States = States.Pending
        Public Property TaskId As Integer
        Public Property Flash As Boolean
        Public Property DeliveryReport As Boolean

        Private Const Columns As String = "ModuleKey, ModuleName, Receiver, ReserveTime, Content, DeliveryType, RetryCount, DeleteAfter, Bulk, Registrant, Status, TaskId, Flash, DeliveryReport"
        Private Const Values As String = "@module, @name, @receiver, @time, @content, @type, @retry, @delete, @bulk, @registrant, @status, @task, @flash, @report"

        Public Shared Sub CreateTable()
            DBManager.DbConfig.Execute("CREATE TABLE IF NOT EXISTS SmsQueue (Id INTEGER PRIMARY KEY AUTOINCREMENT, ModuleKey TEXT, ModuleName TEXT, Receiver TEXT, " &
                    "ReserveTime TEXT, Content TEXT, DeliveryType INTEGER, RetryCount INTEGER, DeleteAfter INTEGER, Bulk INTEGER, Registrant TEXT, " &
                    "Status INTEGER DEFAULT 0, TaskId INTEGER DEFAULT 0, Flash INTEGER DEFAULT 0, DeliveryReport INTEGER DEFAULT 0, SentTime TEXT, Result TEXT)")
        End Sub

        ''' <summary>Stores the message in the queue and gives it its id.</summary>
        Public Function InitSend() As Boolean
            Try
                Using connection = Open(), command As New SQLiteCommand("INSERT INTO SmsQueue (" & Columns & ") VALUES (" & Values & "); SELECT last_insert_rowid();", connection)
                    AddValues(command)
                    MessageId = CInt(command.ExecuteScalar())
                End Using
                Return True
            Catch ex As Exception
                WriteLog("Queue: " & ex.Message)
                Return False
            End Try
        End Function

        Private Sub AddValues(command As SQLiteCommand)
            With command.Parameters
                .AddWithValue("@module", ModuleKey) : .AddWithValue("@name", ModuleName) : .AddWithValue("@receiver", ReceiverNumber)
                .AddWithValue("@time", ReserveTime) : .AddWithValue("@content", Content) : .AddWithValue("@type", DeliveryType)
                .AddWithValue("@retry", RetryCount) : .AddWithValue("@delete", DeleteAfterTransfer) : .AddWithValue("@bulk", IsBulkTransfer)
                .AddWithValue("@registrant", HeaderRegistrant) : .AddWithValue("@status", CInt(Status)) : .AddWithValue("@task", TaskId)
                .AddWithValue("@flash", Flash) : .AddWithValue("@report", DeliveryReport)
            End With
        End Sub

        ''' <summary>Reads one queued message.</summary>
        Public Sub Load(id As Integer)
            Dim command As New SQLiteCommand("SELECT * FROM SmsQueue WHERE Id = @id")
            command.Parameters.AddWithValue("@id", id)
            For Each row As DataRow In Fill(command).Rows
                MessageId = id : ModuleKey = Text(row("ModuleKey")) : ModuleName = Text(row("ModuleName")) : ReceiverNumber = Text(row("Receiver"))
                ReserveTime = Text(row("ReserveTime")) : Content = Text(row("Content")) : DeliveryType = CInt(Val(row("DeliveryType"))) : RetryCount = CInt(Val(row("RetryCount")))
                DeleteAfterTransfer = Val(row("DeleteAfter")) <> 0 : IsBulkTransfer = Val(row("Bulk")) <> 0 : HeaderRegistrant = Text(row("Registrant"))
                Status = CType(CInt(Val(row("Status"))), States) : TaskId = CInt(Val(row("TaskId"))) : Flash = Val(row("Flash")) <> 0 : DeliveryReport = Val(row("DeliveryReport")) <> 0
            Next
        End Sub

        ''' <summary>Writes the message back under its id.</summary>
        Public Function Save(id As Integer) As Boolean
            Try
                Using connection = Open(), command As New SQLiteCommand("UPDATE SmsQueue SET (" & Columns & ") = (" & Values & ") WHERE Id = @id", connection)
                    AddValues(command)
                    command.Parameters.AddWithValue("@id", id)
                    Return command.ExecuteNonQuery() = 1
                End Using
            Catch ex As Exception
                WriteLog("Queue: " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>The waiting messages whose time has come and whose task (if any) is ready.</summary>
        Public Shared Function Due() As List(Of SmsMessage)
            Dim waiting As New List(Of SmsMessage)
            Dim command As New SQLiteCommand("SELECT q.Id, q.ReserveTime FROM SmsQueue q LEFT JOIN Tasks t ON t.Id = q.TaskId WHERE q.Status = 0 AND (q.TaskId = 0 OR t.Status = 0) ORDER BY q.Id")
            For Each row As DataRow In Fill(command).Rows
                Dim reserved As Date
                If Not Date.TryParse(Text(row("ReserveTime")), reserved) OrElse reserved <= Now Then
                    Dim message As New SmsMessage
                    message.Load(CInt(row("Id")))
                    waiting.Add(message)
                End If
            Next
            Return waiting
        End Function

        ''' <summary>Records the outcome of a send attempt and the retries left.</summary>
        Public Sub Record(outcome As States, result As String)
            Status = outcome
            Using connection = Open(), command As New SQLiteCommand("UPDATE SmsQueue SET Status = @status, RetryCount = @retry, SentTime = @now, Result = @result WHERE Id = @id", connection)
                command.Parameters.AddWithValue("@status", CInt(outcome))
                command.Parameters.AddWithValue("@retry", RetryCount)
                command.Parameters.AddWithValue("@now", Now.ToString("o"))
                command.Parameters.AddWithValue("@result", result)
                command.Parameters.AddWithValue("@id", MessageId)
                command.ExecuteNonQuery()
            End Using
        End Sub

        Private Shared Function Text(value As Object) As String
            Return If(IsDBNull(value), Nothing, CStr(value))
        End Function

        ''' <summary>
        ''' The queue as the API lists it, filtered by ids (comma list), sender, module, class
        ''' (delivery type), receiver and status (flag; -1 for any), one page of the given length
        ''' (0 for all). Columns: row, id, page, time, module, class, receiver, content, length, status.
        ''' </summary>
        Public Shared Function Query(noteIds As String, sender As String, moduleKey As String, deliveryClass As String, receiver As String, page As Integer, length As Integer, flag As Integer) As DataTable
            Dim command As New SQLiteCommand()
            Dim where As New List(Of String) From {"(@flag < 0 OR Status = @flag)"}
            command.Parameters.AddWithValue("@flag", flag)
            If Not String.IsNullOrEmpty(noteIds) Then
                Dim ids = noteIds.Split(","c).Select(Function(id, i) New With {.Name = "@id" & i, .Value = id.Trim}).ToList()
                where.Add("Id IN (" & String.Join(",", ids.Select(Function(id) id.Name)) & ")")
                ids.ForEach(Sub(id) command.Parameters.AddWithValue(id.Name, id.Value))
            End If
            If Not String.IsNullOrEmpty(sender) Then where.Add("Registrant LIKE '%' || @sender || '%'") : command.Parameters.AddWithValue("@sender", sender)
            If Not String.IsNullOrEmpty(moduleKey) Then where.Add("ModuleKey = @module") : command.Parameters.AddWithValue("@module", moduleKey)
            If Not String.IsNullOrEmpty(deliveryClass) Then where.Add("DeliveryType = @class") : command.Parameters.AddWithValue("@class", deliveryClass)
            If Not String.IsNullOrEmpty(receiver) Then where.Add("Receiver = @receiver") : command.Parameters.AddWithValue("@receiver", NormalizeNumber(receiver))
            command.Parameters.AddWithValue("@page", page)
            command.Parameters.AddWithValue("@length", If(length > 0, length, -1))
            command.Parameters.AddWithValue("@offset", Math.Max(page - 1, 0) * Math.Max(length, 0))
            command.CommandText = "SELECT ROW_NUMBER() OVER (ORDER BY Id) AS row, Id AS id, @page AS page, ReserveTime AS time, ModuleKey AS module, DeliveryType AS class, " &
                "Receiver AS receiver, Content AS " & App.ResourceStrings.ContentColumn & ", length(Content) AS length, Status AS status FROM SmsQueue WHERE " &
                String.Join(" AND ", where) & " ORDER BY Id LIMIT @length OFFSET @offset"
            Return Fill(command)
        End Function

        ''' <summary>A module's messages, newest first when asked, at most limit rows (0 for all).</summary>
        Public Shared Function Query(moduleKey As String, newestFirst As Boolean, limit As Integer) As DataTable
            Dim command As New SQLiteCommand("SELECT Id AS id, ReserveTime AS time, Receiver AS receiver, Content AS " & App.ResourceStrings.ContentParam &
                ", Status AS status, SentTime AS sent FROM SmsQueue WHERE ModuleKey = @module ORDER BY Id " & If(newestFirst, "DESC", "ASC") & " LIMIT @limit")
            command.Parameters.AddWithValue("@module", moduleKey)
            command.Parameters.AddWithValue("@limit", If(limit > 0, limit, -1))
            Return Fill(command)
        End Function

        Private Shared Function Open() As SQLiteConnection
            Return DBManager.DbConfig.Open()
        End Function

        Private Shared Function Fill(command As SQLiteCommand) As DataTable
            Return DBManager.DbConfig.Fill(command)
        End Function
    End Class
End Namespace
