' Collects a batch of SMS messages in a grid, then checks them and queues them for sending. Rows
' come from an Excel or CSV file, from pasted clipboard text, or are typed by hand. Each grid row
' holds a recipient number, message text, a flash flag, a delivery report flag and an optional
' reserve time, in columns 0 to 4. Sending checks every row first and queues nothing if any check
' fails. Only after that is an optional task created or looked up, and each valid row becomes a
' Common.SmsMessage tied to that task id.
Imports System.IO
Imports ExcelDataReader

Namespace 헢
Public Class Dialog_SendMessage

    ''' <summary>
    ''' Closes with a Cancel result, so the caller can tell that nothing was queued.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the device dropdown with the DeviceManager.Devices keys after a placeholder entry. It
    ''' binds the task combo to the table from CampaignSender.LoadTasksFromDatabase, with a no-task
    ''' row inserted first. Naam serves as both display text and value, so the combo's Text is the
    ''' task name that sending later uses.
    ''' </summary>
    Private Sub Dialog_SendMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Devices to dropdown
        Me.cmbDevice.Items.Clear()
        ' Index 0 is a placeholder that stands for the default device, which is resolved by
        ' DeviceManager.NextDevice when sending.
        Me.cmbDevice.Items.Add(My.Resources.Dialog_SendMessage_SelectDevice)


        For Each dev In DeviceManager.Devices
            Me.cmbDevice.Items.Add(dev.Key)
        Next

        If Me.cmbDevice.Items.Count > 0 Then
            Me.cmbDevice.SelectedIndex = 0
        Else
            Me.btnSend.Enabled = False
        End If

        'Add tasks to list
        Dim tasks As DataTable = CampaignSender.LoadTasksFromDatabase(100)
        Dim row As DataRow = tasks.NewRow
        row("Naam") = My.Resources.Misc_NoTask
        tasks.Rows.InsertAt(row, 0)
        Me.cbTasks.DataSource = tasks
        Me.cbTasks.DisplayMember = "Naam"
        Me.cbTasks.ValueMember = "Naam"

    End Sub

    ''' <summary>
    ''' Reads the first table of the file and appends one grid row per data row. Missing columns get
    ''' defaults: the no-task text for the message, 0 for each flag, and Nothing for the time.
    ''' </summary>
    Private Sub btnLoadFile_Click(sender As Object, e As EventArgs) Handles btnLoadFile.Click
        Dim fd As New OpenFileDialog
        fd.Title = My.Resources.Dialog_SendMessage_TextLoadFromFile
        fd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        fd.Filter = My.Resources.Misc_TextExcelfiles
        fd.RestoreDirectory = True
        fd.CheckFileExists = True
        If (fd.ShowDialog() = DialogResult.OK) Then
            If Not System.IO.File.Exists(fd.FileName) Then
                MsgBox(My.Resources.Dialog_SendMessage_TextFileLoadingFail, MsgBoxStyle.Critical)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Dim fi = New IO.FileInfo(fd.FileName)
            Try
                Using stream = File.Open(fd.FileName, FileMode.Open, FileAccess.Read)
                    ' Only an extension equal to the CSV resource uses the CSV reader; every other
                    ' extension goes to the general Excel reader.
                    Using reader As IExcelDataReader = If(fi.Extension = My.Resources.Misc_FileExtensionCsv, ExcelReaderFactory.CreateCsvReader(stream), ExcelReaderFactory.CreateReader(stream))
                        Dim result As DataSet = reader.AsDataSet()
                        Dim columnCount As Integer = result.Tables(0).Columns.Count
                        For Each row As DataRow In result.Tables(0).Rows
                            Dim flagText As String
                            Dim flagValue As Integer = 0
                            If columnCount >= 3 Then
                                flagText = row(2).ToString()
                                ' Flag cells that parse as integers keep their value. Any other
                                ' text becomes 1 when it equals the true text and 0 otherwise, so
                                ' "5" stays 5 while "abc" becomes 0 before CInt runs below.
                                If Not Integer.TryParse(flagText, flagValue) Then
                                    If flagText = My.Resources.Misc_TextTrue Then
                                        row(2) = 1
                                    Else
                                        row(2) = 0
                                    End If
                                End If
                            End If
                            If columnCount >= 4 Then
                                flagText = row(3).ToString()
                                flagValue = 0
                                If Not Integer.TryParse(flagText, flagValue) Then
                                    If flagText = My.Resources.Misc_TextTrue Then
                                        row(3) = 1
                                    Else
                                        row(3) = 0
                                    End If
                                End If
                            End If
                            Me.gridMessages.Rows.Add(row(0).ToString(), If(columnCount >= 2, row(1).ToString(), My.Resources.Misc_NoTask), If(columnCount >= 3, CInt(row(2)), 0), If(columnCount >= 4, CInt(row(3)), 0), If(columnCount >= 5, row(4).ToString(), Nothing))
                        Next
                    End Using
                End Using


            Catch ex As Exception
                ' Rows added before the failure stay in the grid.
                MsgBox(My.Resources.Dialog_SendMessage_TextFileLoadingFailDetailed & ex.Message)

            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Me.gridMessages.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Works in two passes over the grid. The first pass only checks and colours rows, and the
    ''' second queues messages, so a batch with any bad row sends nothing.
    ''' </summary>
    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click

        Try
            If Me.gridMessages.Rows.Count <= 1 Then
                MsgBox(My.Resources.Dialog_SendMessage_NoItemsWarning, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Me.cmbDevice.Items.Count = 1 Then
                MsgBox(My.Resources.Dialog_SendMessage_NoDevices, MsgBoxStyle.Exclamation)
                Exit Sub
            End If


            Dim failedRecipients As Integer = 0, failedDates As Integer = 0, failedTexts As Integer = 0

            For Each gridRow As DataGridViewRow In Me.gridMessages.Rows
                ' Blank numbers are skipped in both passes, so empty rows never count as failures.
                Dim number As String = Common.NormalizeNumber(CStr(gridRow.Cells(0).Value))
                'If is empty. Just leave it be.
                If number.Length = 0 Then
                    GoTo nextrow
                End If

                If Common.IsValidNumber(number) Then
                    ' A valid number resets the row colours to Color.Empty, which clears red left
                    ' by an earlier failed attempt. The date check below may still colour the row
                    ' red again.
                    gridRow.DefaultCellStyle.BackColor = New Color
                    gridRow.DefaultCellStyle.ForeColor = New Color
                Else
                    gridRow.DefaultCellStyle.BackColor = Color.FromArgb(242, 222, 222)
                    gridRow.DefaultCellStyle.ForeColor = Color.FromArgb(169, 68, 66)
                    failedRecipients += 1
                End If

                ' The per-row time is not checked when chkDontSendUntil is ticked, because that
                ' setting always replaces it when queuing.
                If gridRow.Cells(4).Value IsNot Nothing And Not Me.chkDontSendUntil.Checked Then
                    If Not IsDate(gridRow.Cells(4).Value) Then
                        gridRow.DefaultCellStyle.BackColor = Color.FromArgb(242, 222, 222)
                        gridRow.DefaultCellStyle.ForeColor = Color.FromArgb(169, 68, 66)
                        failedDates += 1
                    End If
                End If

                ' Empty message text is counted but the row is not coloured.
                If gridRow.Cells(1).Value Is Nothing OrElse gridRow.Cells(1).Value.ToString.Length = 0 Then
                    failedTexts += 1
                End If
nextrow:
            Next

            ' Only one warning is shown, chosen in the order numbers, dates, texts. For example,
            ' two bad numbers and one empty text give only the number warning.
            If failedRecipients > 0 Then
                MsgBox(My.Resources.Dialog_SendMessage_FailTasksOnError, MsgBoxStyle.Exclamation)
                Exit Sub

            ElseIf failedDates > 0 Then
                MsgBox(My.Resources.Dialog_SendMessage_FailTasksOnInvalidDate, MsgBoxStyle.Exclamation)
                Exit Sub

            ElseIf failedTexts > 0 Then
                MsgBox(My.Resources.Dialog_SendMessage_FailTaskOnEmptyText, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(My.Resources.Dialog_SendMessage_ErrorWhenSendingCheckingNumbers & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        'When a task must be created (or updated), get the id.
        Dim taskid As Integer = 0
        ' With chkCreateTask unticked, taskid stays 0, and that is the id each message and
        ' SetLastTasked receive.
        If Me.chkCreateTask.Checked Then
            If Not CampaignSender.HasTask(Me.cbTasks.Text, 0) Then
                'Create non-existent task
                Dim task As New CampaignSender
                task.Name = Me.cbTasks.Text
                task.CreateInDatabase()
                taskid = task.Id

            Else
                'Get or update task
                taskid = CampaignSender.GetTaskID(Me.cbTasks.Text)
                Dim task As New CampaignSender
                task.Load(taskid)
                ' A loaded task with status 3 stops the send before anything is queued.
                If task.Status = 3 Then
                    MsgBox(My.Resources.Dialog_SendMessage_SelectedTaskIsRemoved, MsgBoxStyle.Exclamation)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        End If


        Me.Cursor = Cursors.WaitCursor
        Dim queuedCount = 0
        Dim timestamp As Date
        If Me.chkDontSendUntil.Checked Then
            ' Joins the picked date and time as long-format text and parses the result back with
            ' CDate under the current culture.
            timestamp = CDate(Me.dateUntil.Value.ToLongDateString & My.Resources.Misc_SpatieUur & Me.timeUntil.Value.ToLongTimeString)
        Else
            timestamp = Date.Now
        End If

        For Each gridRow As DataGridViewRow In Me.gridMessages.Rows

            Dim number As String = Common.NormalizeNumber(CStr(gridRow.Cells(0).Value))
            If number.Length = 0 Then
                GoTo nextmessage
            End If

            Dim message As String = gridRow.Cells(1).Value.ToString

            ' MOBILE DEVIES
            If Common.IsValidNumber(number) Then
                Dim queued As New Common.SmsMessage

                Dim device As String = Nothing

                ' With the placeholder selected, DeviceManager.NextDevice is asked again for every
                ' message rather than once per batch.
                If Me.cmbDevice.SelectedIndex = 0 Then
                    device = DeviceManager.NextDevice
                Else
                    device = Me.cmbDevice.Text
                End If

                queued.ModuleKey = device
                ' The device's type is read from its DeviceManager.Devices entry under the
                ' Misc_Type key.
                queued.ModuleName = DeviceManager.Devices(device)(My.Resources.Misc_Type).ToString
                queued.ReceiverNumber = number
                ' The (shifted) timestamp reaches rows when chkDontSendUntil or chkDelay is checked.
                ' Otherwise daytime comes from column 4.
                queued.ReserveTime = If(Me.chkDontSendUntil.Checked Or Me.chkDelay.Checked, timestamp, gridRow.Cells(4).Value)
                queued.Content = message
                queued.RetryCount = 2
                ' chkTaskSuspended picks delivery type 4 instead of 2. The same box also suspends
                ' the task once all rows are queued.
                queued.DeliveryType = If(Me.chkTaskSuspended.Checked, 4, 2)
                ' A ticked box forces flash, or delivery report, on for every message. When
                ' unticked, each row's own column 2 or column 3 value is used.
                queued.Flash = If(Me.chkFlash.Checked = True, True, gridRow.Cells(2).Value)
                queued.DeliveryReport = If(Me.chkDeliveryReport.Checked = True, True, gridRow.Cells(3).Value)
                queued.TaskId = taskid
                queued.InitSend()
                gridRow.DefaultCellStyle.BackColor = Color.FromArgb(223, 240, 216)
                gridRow.DefaultCellStyle.ForeColor = Color.FromArgb(60, 118, 61)
                If Me.chkDelay.Checked Then
                    ' After each queued message, the shared timestamp moves forward by
                    ' txtDelayTime seconds whenever queuedCount is a multiple of txtDelayAmount.
                    ' With amount 10, time 30 and start T, the first message gets T, counts 1 to
                    ' 10 get T+30, counts 11 to 20 get T+60, and so on.
                    If queuedCount Mod Me.txtDelayAmount.Value = 0 Then
                        timestamp = timestamp.AddSeconds(CDbl(Me.txtDelayTime.Value))
                    End If
                End If

            End If
            ' Counts every row with a non-empty number. After the check pass, these are the rows
            ' that passed IsValidNumber.
            queuedCount += 1
nextmessage:
        Next

        ' Records the count against taskid even when taskid is 0.
        CampaignSender.SetLastTasked(taskid, queuedCount)

        If Me.chkTaskSuspended.Checked Then
            CampaignSender.SuspendTask(taskid, 2)
        End If
        Me.Cursor = Cursors.Default

        MsgBox(My.Resources.Dialog_SendMessage_ProcessComplete, MsgBoxStyle.Information)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ctrl+V adds one grid row per clipboard line, splitting the text on carriage returns. Fields
    ''' are separated by the first character of Model_Task_ParseString. Any exception ends the paste
    ''' silently and keeps the rows added so far.
    ''' </summary>
    Private Sub gridMessages_KeyDown(sender As Object, e As KeyEventArgs) Handles gridMessages.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.V Then
            Try
                Dim clipboardText As String = Clipboard.GetText()
                Dim allrows As String() = clipboardText.Split(vbCr)
                For Each row As String In allrows

                    If row.Trim.ToString = My.Resources.Misc_NoTask Then GoTo nextrow

                    Dim cols As String() = row.Split(My.Resources.Model_Task_ParseString(0))
                    ' A line with fewer than the four fields is left out; the lines after it are still read.
                    If cols.Length < 4 Then GoTo nextrow

                    ' Columns 2 and 3 are normalised here. The Yes text is first replaced by True,
                    ' then any value equal to neither the true text nor the one text is set to
                    ' False.
                    If cols(2).ToString = My.Resources.Misc_TextYes Then
                        cols(2) = True
                    End If
                    If cols(3).ToString = My.Resources.Misc_TextYes Then
                        cols(3) = True
                    End If

                    If cols(2).ToString <> My.Resources.Misc_TextTrue And cols(2).ToString <> My.Resources.Misc_TextOne Then
                        cols(2) = False
                    End If
                    If cols(3).ToString <> My.Resources.Misc_TextTrue And cols(3).ToString <> My.Resources.Misc_TextOne Then
                        cols(3) = False
                    End If


                    Me.gridMessages.Rows.Add(cols)
nextrow:
                Next
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keeps the first row for each exact column 0 value and removes the later ones. Values are
    ''' compared as stored, not normalised, so "0612" and "06 12" both stay.
    ''' </summary>
    Private Sub btnRemoveDoubles_Click(sender As Object, e As EventArgs) Handles btnRemoveDoubles.Click
        If Me.gridMessages.Rows.Count = 1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim seenNumbers As New Hashtable
        Dim deleteRows As New ArrayList

        Try

            'Verzamel alle dubbele nummers
            For Each row As DataGridViewRow In Me.gridMessages.Rows
                If row.Cells(0).Value IsNot Nothing Then
                    If seenNumbers.Contains(row.Cells(0).Value) Then
                        deleteRows.Add(row)
                    Else
                        seenNumbers.Add(row.Cells(0).Value, String.Empty)
                    End If
                End If
            Next

            ' Rows are removed in a second loop because removing them inside the first For Each
            ' would change the collection being enumerated.
            For Each row As DataGridViewRow In deleteRows
                Me.gridMessages.Rows.Remove(row)
            Next

        Catch

        End Try

        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' The task name and the suspend option only matter when a task is created, so they are enabled
    ''' together with chkCreateTask.
    ''' </summary>
    Private Sub chkCreateTask_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreateTask.CheckedChanged
        Me.cbTasks.Enabled = Me.chkCreateTask.Checked
        Me.chkTaskSuspended.Enabled = Me.chkCreateTask.Checked
    End Sub

    ''' <summary>
    ''' The date and time pickers are only read for the timestamp when chkDontSendUntil is ticked.
    ''' </summary>
    Private Sub chkDontSendUntil_CheckedChanged(sender As Object, e As EventArgs) Handles chkDontSendUntil.CheckedChanged
        Me.dateUntil.Enabled = Me.chkDontSendUntil.Checked
        Me.timeUntil.Enabled = Me.chkDontSendUntil.Checked
    End Sub

    ''' <summary>
    ''' The delay amount and delay time are only used during queuing when chkDelay is ticked.
    ''' </summary>
    Private Sub chkDelay_CheckedChanged(sender As Object, e As EventArgs) Handles chkDelay.CheckedChanged
        Me.txtDelayAmount.Enabled = Me.chkDelay.Checked
        Me.txtDelayTime.Enabled = Me.chkDelay.Checked
    End Sub
End Class
End Namespace
