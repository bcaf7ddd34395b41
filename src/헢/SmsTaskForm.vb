' Edits one SMS campaign chosen by Id. On load the form fills the device list and shows the
' campaign's counters, dates and alert settings, plus a label, color and toggle caption that
' depend on the campaign's state. On save it writes the name and alert fields back and, when
' message settings are being changed, rewrites every recipient's message first. The toggle button
' picks its action from its own caption and then reruns the load handler to refresh the form. Load
' and save each create a fresh CampaignSender from Id, so Id must be set before the form is shown.
Namespace 헢
Public Class SmsTaskForm
    Private Sub SmsTaskForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        cbDevice.Items.Clear()
        ' The entries after this placeholder are the keys of DeviceManager.Devices; on save, the
        ' selected text is looked up among those keys.
        cbDevice.Items.Add(Language.INACTIVE_DEVICE)
        For Each device In DeviceManager.Devices
            cbDevice.Items.Add(device.Key)
        Next

        Dim task As New CampaignSender()
        task.Load(Me.Id)

        txtTaskName.Text = task.Name
        lblMessagesCount.Text = task.MessagesCount
        lblMessagesSent.Text = task.SentMessagesCount
        lblErrors.Text = task.Errors
        lblCreationDate.Text = task.CreationDate
        lblLastupdateDate.Text = task.UpdateDate
        ' A finished date equal to CampaignSender.DEFAULT_DATE is shown as not available instead
        ' of as a date.
        lblFinishedDate.Text = If(task.FinishedDate = CampaignSender.DEFAULT_DATE, Language.NOT_AVAILABLE, task.FinishedDate)
        txtNotificationEmail.Text = task.Alerts_Email

        chkEventFinished.Checked = task.Alerts_Finished
        chkEventErrors.Checked = task.Alerts_Errors

        Dim statusLabel As String = Language.NO_EVENT_DEFINED
        Dim statusLabelColor As Color
        ' btnToggle_Click decides what to do from the caption set here. Ready and Paused offer
        ' stop, while Canceled and Error offer start. Finished disables the toggle and the
        ' message-settings controls.
        Select Case task.Status
            Case CampaignSender.States.Ready
                statusLabelColor = Color.Gray
                statusLabel = Language.STATUS_READY
                btnToggle.Text = Language.STATUS_STOP
            Case CampaignSender.States.Canceled
                statusLabelColor = Color.Gray
                statusLabel = Language.STATUS_CANCELED
                btnToggle.Text = Language.STATUS_START
            Case CampaignSender.States.Paused
                statusLabelColor = Color.FromArgb(&H8A, &H6D, &H3B)
                statusLabel = Language.STATUS_BUSY
                btnToggle.Text = Language.STATUS_STOP
            Case CampaignSender.States.Error
                statusLabelColor = Color.FromArgb(&HA9, &H44, &H42)
                statusLabel = Language.STATUS_ERROR
                btnToggle.Text = Language.STATUS_START
            Case CampaignSender.States.Finished
                statusLabelColor = Color.FromArgb(&H3C, &H76, &H3D)
                statusLabel = Language.STATUS_FINISHED
                btnToggle.Enabled = False
                chkChangeMessagesSettings.Enabled = False
                GroupBox2.Enabled = False
            ' Any other state keeps the NO_EVENT_DEFINED text and disables the toggle.
            Case Else
                statusLabelColor = Color.Gray
                btnToggle.Enabled = False
        End Select

        lblStatus.Text = statusLabel
        lblStatus.ForeColor = statusLabelColor
    End Sub

    Public Property Id As Integer = 0

    ''' <summary>
    ''' The delay option is only reachable with a start time set, because each delay moves that
    ''' start time forward.
    ''' </summary>
    Private Sub chkDontSendUntil_CheckedChanged(sender As Object, e As EventArgs) Handles chkDontSendUntil.CheckedChanged
        dateUntil.Enabled = chkDontSendUntil.Checked
        timeUntil.Enabled = chkDontSendUntil.Checked
        chkDelay.Enabled = chkDontSendUntil.Checked
    End Sub

    Private Sub chkDelay_CheckedChanged(sender As Object, e As EventArgs) Handles chkDelay.CheckedChanged
        txtDelayAmount.Enabled = chkDelay.Checked
        txtDelayTime.Enabled = chkDelay.Checked
    End Sub

    Private Sub chkChangeMessagesSettings_CheckedChanged(sender As Object, e As EventArgs) Handles chkChangeMessagesSettings.CheckedChanged
        Label17.Enabled = chkChangeMessagesSettings.Checked
        chkDeliveryReport.Enabled = chkChangeMessagesSettings.Checked
        chkDontSendUntil.Enabled = chkChangeMessagesSettings.Checked
        chkFlash.Enabled = chkChangeMessagesSettings.Checked
        chkSentByDevice.Enabled = chkChangeMessagesSettings.Checked
    End Sub

    Private Sub SaveChanges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click

        Dim task As New CampaignSender()
        task.Load(Me.Id)

        task.Name = txtTaskName.Text
        task.Alerts_Email = txtNotificationEmail.Text
        task.Alerts_Errors = chkEventErrors.Checked
        task.Alerts_Finished = chkEventFinished.Checked

        Me.Cursor = Cursors.WaitCursor

        Dim recipients_id As List(Of Integer)
        Dim nextSentDate As DateTime
        If chkChangeMessagesSettings.Checked Then
            ' Messages are rewritten by recipient id, so each recipient's stored message is
            ' loaded, changed and saved under the same id.
            recipients_id = CampaignSender.LoadRecipients(Me.Id)

            Dim messagesSent = 0
            If chkDontSendUntil.Checked Then
                ' The date part comes from dateUntil and the time part from timeUntil; the joined
                ' string is converted to a DateTime.
                nextSentDate = dateUntil.Value.ToLongDateString & " " & timeUntil.Value.ToLongTimeString
            End If

            For Each recipient_id In recipients_id
                Dim message = New Common.SmsMessage
                message.Load(recipient_id)
                ' An empty box or the "(no device change)" entry keeps each message's device.
                If chkSentByDevice.Checked AndAlso DeviceManager.Devices.ContainsKey(cbDevice.Text) Then
                    message.ModuleKey = cbDevice.Text
                    ' The device entry is looked up by the text shown in cbDevice.
                    message.ModuleName = DeviceManager.Devices(cbDevice.Text)(App.ResourceStrings.ModelKey).ToString
                End If

                message.Flash = chkFlash.Checked
                message.DeliveryReport = chkDeliveryReport.Checked
                If chkDontSendUntil.Checked Then
                    message.ReserveTime = nextSentDate
                End If
                ' Each rewritten message is set to Pending, unless the campaign is canceled, in
                ' which case it is marked canceled too.
                message.Status = If(task.Status = CampaignSender.States.Canceled, Common.SmsMessage.States.Canceled, Common.SmsMessage.States.Pending)
                message.Save(recipient_id)
                messagesSent += 1
                ' The reserve time moves forward after every txtDelayAmount messages. With amount
                ' 50 and time 30, messages 1 to 50 get the start time, 51 to 100 get start plus 30
                ' seconds, and so on.
                If chkDelay.Checked Then
                    If messagesSent Mod txtDelayAmount.Value = 0 Then
                        nextSentDate = nextSentDate.AddSeconds(Convert.ToDouble(txtDelayTime.Value))
                    End If
                End If
            Next
        End If

        Me.Cursor = Cursors.Default

        ' The campaign record is saved only after the message loop has finished. If the save
        ' fails, the form stays open, but the messages saved in the loop remain changed.
        If task.Save(Me.Id) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox(Language.CANNOT_UPDATED_DATABASE, vbExclamation)
        End If
    End Sub

    Private Sub btnToggle_Click(sender As Object, e As EventArgs) Handles btnToggle.Click
        ' The comparison is against the caption text, so it works only while the captions match
        ' the Language strings set in the load handler.
        If btnToggle.Text = Language.STATUS_START Then
            CampaignSender.ChangeStatus(Me.Id, CampaignSender.States.Ready)
        End If
        If btnToggle.Text = Language.STATUS_STOP Then
            CampaignSender.ChangeStatus(Me.Id, CampaignSender.States.Canceled)
        End If
        ' Reloading updates the status label and the toggle caption to match the new state.
        SmsTaskForm_Load(Nothing, Nothing)
    End Sub

    Private Sub chkSentByDevice_CheckedChanged(sender As Object, e As EventArgs) Handles chkSentByDevice.CheckedChanged
        cbDevice.Enabled = chkSentByDevice.Checked
    End Sub
End Class
End Namespace
