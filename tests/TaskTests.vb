Imports System.IO

Public Class TaskTests
    Public Sub New()
        UseTestDataFolder()
        PriteTo.DeviceManager.Devices.Clear()
        PriteTo.DeviceManager.Devices.Add("gsm", New Dictionary(Of String, String) From {
            {App.ResourceStrings.PortKey, "COM3"}, {App.ResourceStrings.ModelKey, "M35"}, {App.ResourceStrings.StatusKey, "1"}})
    End Sub

    Private Shared Function Rows(dialog As 헢.Dialog_SendMessage) As List(Of String)
        Return dialog.gridMessages.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))).ToList()
    End Function

    <Fact>
    Public Sub SheetsLoadIntoTheDialog()
        Dim csv = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        File.WriteAllText(csv, "600100500,From csv,True,0" & vbLf & "600100501,Other,0,1" & vbLf)
        Using dialog As New 헢.Dialog_SendMessage
            dialog.Show()
            AnswerMessages(Sub() dialog.btnLoadFile.PerformClick(), fileName:=csv)
            AnswerMessages(Sub() dialog.btnLoadFile.PerformClick(), fileName:=Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "recipients.xlsx"))
            Assert.Equal({"600100500|From csv|1|0|", "600100501|Other|0|1|", "600100400|Hello from a sheet|1|0|", "600100401|Second row|0|1|", "600100402|Empty flags|0|0|"}, Rows(dialog))
        End Using
    End Sub

    <Fact>
    Public Sub DuplicatesAreRemovedAndPastedRowsAdded()
        Using dialog As New 헢.Dialog_SendMessage
            dialog.Show()
            dialog.gridMessages.Rows.Add("600100600", "a")
            dialog.gridMessages.Rows.Add("600100600", "b")
            dialog.gridMessages.Rows.Add("600100601", "c")
            dialog.btnRemoveDoubles.PerformClick()
            Assert.Equal({"600100600|a|||", "600100601|c|||"}, Rows(dialog))
            Clipboard.SetText("600100602" & vbTab & "pasted" & vbTab & "yes" & vbTab & "0" & vbTab & "")
            dialog.GetType().GetMethod("gridMessages_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dialog, {dialog.gridMessages, New KeyEventArgs(Keys.Control Or Keys.V)})
            Assert.Equal("600100602|pasted|True|False|", Rows(dialog)(2))
        End Using
    End Sub

    <Fact>
    Public Sub BulkSendQueuesValidRowsIntoANewTask()
        Using dialog As New 헢.Dialog_SendMessage
            dialog.Show()
            dialog.gridMessages.Rows.Add("600100700", "first")
            dialog.gridMessages.Rows.Add("12", "bad number")
            Assert.Equal({My.Resources.Dialog_SendMessage_FailTasksOnError}, AnswerMessages(Sub() dialog.btnSend.PerformClick()))
            dialog.gridMessages.Rows.RemoveAt(1)
            dialog.gridMessages.Rows.Add("600100701", "")
            Assert.Equal({My.Resources.Dialog_SendMessage_FailTaskOnEmptyText}, AnswerMessages(Sub() dialog.btnSend.PerformClick()))
            dialog.gridMessages.Rows(1).Cells(1).Value = "second"
            dialog.chkCreateTask.Checked = True
            dialog.cbTasks.Text = "spring campaign"
            dialog.chkDontSendUntil.Checked = True
            dialog.dateUntil.Value = #2030-01-02#
            dialog.timeUntil.Value = #2030-01-02 10:00:00#
            dialog.chkDelay.Checked = True
            dialog.txtDelayAmount.Value = 1
            dialog.txtDelayTime.Value = 30
            Assert.Equal({My.Resources.Dialog_SendMessage_ProcessComplete}, AnswerMessages(Sub() dialog.btnSend.PerformClick()))
        End Using
        Dim taskId = 헢.CampaignSender.GetTaskID("spring campaign")
        Dim queued = 헢.CampaignSender.LoadRecipients(taskId).Select(
            Function(id)
                Dim message As New Common.SmsMessage
                message.Load(id)
                Return message
            End Function).ToList()
        Assert.Equal({"600100700", "600100701"}, queued.Select(Function(m) m.ReceiverNumber))
        Assert.Equal({"gsm", "gsm"}, queued.Select(Function(m) m.ModuleKey))
        Assert.Equal(30, (CDate(queued(1).ReserveTime) - CDate(queued(0).ReserveTime)).TotalSeconds)
        Assert.Equal(#2030-01-02 10:00:00#, CDate(queued(0).ReserveTime))
        ' With no device configured the dialog warns and writes nothing.
        PriteTo.DeviceManager.Devices.Clear()
        Using dialog As New 헢.Dialog_SendMessage
            dialog.Show()
            dialog.gridMessages.Rows.Add("600100702", "no device")
            dialog.chkCreateTask.Checked = True
            dialog.cbTasks.Text = "no device task"
            Assert.Equal({My.Resources.Dialog_SendMessage_NoDevices}, AnswerMessages(Sub() dialog.btnSend.PerformClick()))
        End Using
        Assert.False(헢.CampaignSender.HasTask("no device task", 0))
    End Sub

    <Fact>
    Public Sub TaskScreenAndTasksTabActOnTheTask()
        Dim task As New 헢.CampaignSender With {.Name = "autumn"}
        task.CreateInDatabase()
        Dim message As New Common.SmsMessage With {.ModuleKey = "gsm", .ReceiverNumber = "600100800", .Content = "x", .ReserveTime = CStr(Now), .TaskId = task.Id}
        message.InitSend()
        Using form As New 헢.SmsTaskForm With {.Id = task.Id}
            form.Show()
            Assert.Equal("autumn", form.txtTaskName.Text)
            Assert.Equal("1", form.lblMessagesCount.Text)
            Assert.Equal(헢.Language.STATUS_READY, form.lblStatus.Text)
            form.txtTaskName.Text = "autumn 2"
            form.chkChangeMessagesSettings.Checked = True
            form.chkFlash.Checked = True
            ' "Send by device" with "(no device change)" keeps each message's device.
            form.chkSentByDevice.Checked = True
            form.cbDevice.SelectedIndex = 0
            form.btnSave.PerformClick()
        End Using
        message.Load(message.MessageId)
        Assert.True(message.Flash)
        Assert.Equal("gsm", message.ModuleKey)
        Using form As New 헢.SmsTaskForm With {.Id = task.Id}
            form.Show()
            Assert.Equal("autumn 2", form.txtTaskName.Text)
            form.btnToggle.PerformClick()
            Assert.Equal(헢.Language.STATUS_CANCELED, form.lblStatus.Text)
        End Using
        Using main As New 헢.GridForm
            main.Show()
            Dim row = main.dgTasks.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = task.Id)
            Assert.Equal("autumn 2", row.Cells(1).Value)
            Assert.Equal(1, row.Cells(2).Value)
            main.dgTasks.CurrentCell = row.Cells(1)
            Click(main, "menuTasksHold")
            task.Load(task.Id)
            Assert.Equal(헢.CampaignSender.States.Paused, task.Status)
            main.dgTasks.CurrentCell = main.dgTasks.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = task.Id).Cells(1)
            Click(main, "btnDeleteTask")
            Assert.DoesNotContain(main.dgTasks.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(0).Value) = task.Id)
        End Using
        message.Load(message.MessageId)
        Assert.Equal(Common.SmsMessage.States.Canceled, message.Status)
    End Sub

    <Fact>
    Public Sub SendLoopRetriesThenFinishesTheTaskAndMailsItsAlerts()
        Using smtp As New Stubs.SmtpStub("user", "secret")
            For Each setting In New Dictionary(Of String, String) From {{헢.m_설정.SVR_ADDRESS, "127.0.0.1"}, {헢.m_설정.SVR_PORT, CStr(smtp.Port)}, {헢.m_설정.SVR_ID, "user"}, {헢.m_설정.MAX_PW, "secret"}, {헢.m_설정.SVR_ENCRYPT, "1"}, {헢.m_설정.MAX_ADDRESS, "admin@example.com"}}
                헢.gc_Setup(setting.Key) = setting.Value
            Next
            Dim task As New 헢.CampaignSender With {.Name = "winter", .Alerts_Email = "alerts@example.com", .Alerts_Finished = True, .Alerts_Errors = True}
            task.CreateInDatabase()
            task.Save(task.Id)
            Dim ids = {"600100810", "600100811"}.Select(
                Function(number)
                    Dim message As New Common.SmsMessage With {.ModuleKey = "gsm", .ReceiverNumber = number, .Content = "x", .ReserveTime = CStr(Now), .TaskId = task.Id, .RetryCount = 2}
                    message.InitSend()
                    Return message.MessageId
                End Function).ToList()
            Using main As New 헢.GridForm
                main.Show()
                For round = 1 To 3
                    task.Load(task.Id)
                    Assert.Equal(헢.CampaignSender.States.Ready, task.Status)
                    RunSendLoop(main)
                Next
            End Using
            헢.gc_Setup(헢.m_설정.SVR_ADDRESS) = ""
            task.Load(task.Id)
            Assert.Equal(헢.CampaignSender.States.Finished, task.Status)
            Assert.NotEqual(헢.CampaignSender.DEFAULT_DATE, task.FinishedDate)
            Assert.Equal(2, task.Errors)
            Dim log = File.ReadAllText(Common.LogFile)
            Assert.All(ids, Sub(id) Assert.Equal(3, Split(log, "Message " & id & " to ").Length - 1))
            Assert.Equal(2, smtp.Messages.Count)
            Assert.Contains("Task winter finished: 2 message(s), 0 sent, 2 failed.", smtp.Messages(0))
            Assert.Contains("Task winter: 2 of 2 message(s) failed.", smtp.Messages(1))
            Assert.All(smtp.Messages, Sub(m) Assert.Contains("alerts@example.com", m))
        End Using
    End Sub
End Class
