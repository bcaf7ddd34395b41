' Edits a single event rule in a dialog. The caller sets IsEdit, EditId and the three Selected
' fields before the form loads, because Load reads them once. Load fills both device lists from
' DeviceManager.Devices and the flag list from 플래그목록, then applies those presets. Save checks the
' inputs, copies every control into a new 이벤트액션정보, and either inserts it or updates the rule with
' key EditId. Save then closes the form, except when an insert reports failure.
Namespace 헢
    Public Class RuleEditForm

        ''' <summary>
        ''' When True, Load locks the name box, Save skips the name check, and Save calls Update
        ''' with EditId instead of Insert.
        ''' </summary>
        Public IsEdit As Boolean = False
        ''' <summary>
        ''' Read only in edit mode, as the key passed to Update.
        ''' </summary>
        Public EditId As Integer = 0
        ''' <summary>
        ''' Preset text for the condition device box, applied in Load after the device list is
        ''' filled.
        ''' </summary>
        Public SelectedConditionDevice As String = ""
        Public SelectedFlags As String = ""
        Public SelectedSmsDevice As String = ""

        Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub

        Private Sub RuleEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' Any failing line here is skipped and loading carries on. With no devices in DeviceManager.Devices,
            ' setting SelectedIndex to 0 fails and is skipped.
            On Error Resume Next
            If IsEdit Then
                ' Locking the name stops the user from changing it, while Save still writes the
                ' trimmed text into EventName.
                Me.txtName.Enabled = False
            End If
            Dim dev As KeyValuePair(Of String, Dictionary(Of String, String))
            Me.cmbSmsDevice.Items.Clear()
            Me.cmbConditionDevice.Items.Clear()
            For Each dev In DeviceManager.Devices
                Me.cmbSmsDevice.Items.Add(dev.Key)
                Me.cmbConditionDevice.Items.Add(dev.Key)
            Next
            ' Picks the first device as a default before the preset text is applied below.
            Me.cmbSmsDevice.SelectedIndex = 0
            Me.cmbFlags.DataSource = New BindingSource(이벤트액션정보.플래그목록(), Nothing)
            Me.cmbFlags.DisplayMember = "Text"
            Me.cmbFlags.ValueMember = "Value"
            Me.cmbConditionDevice.Text = SelectedConditionDevice
            ' This is set only after DataSource and ValueMember, so it is matched against each
            ' item's Value rather than its Text.
            Me.cmbFlags.SelectedValue = SelectedFlags
            Me.cmbSmsDevice.Text = SelectedSmsDevice
        End Sub

        Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
            ' Only a new rule needs a name, and a blank or whitespace-only name is rejected.
            If IsEdit = False And (Me.txtName.Text.Length = 0 Or Me.txtName.Text.Trim = "") Then
                MsgBox("이벤트명을 입력하시기 바랍니다", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The boxes are compared by what they show: the hour and minute, and the date.
            If Me.dtaConditionTimeTo.Value.ToString("HHmm") < Me.dtaConditionTimeFrom.Value.ToString("HHmm") Then
                MsgBox("시간오류를 확인하시기 바랍니다", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Only the calendar dates count, so a range within a single day passes whatever the
            ' time parts hold.
            If Me.dtaConditionDateTo.Value.Date < Me.dtaCondidionDateFrom.Value.Date Then
                MsgBox("날자오류를 확인하시기 바랍니다", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The priority box is editable: its text must be a whole number.
            If Not Integer.TryParse(Me.cmbPriority.Text, Nothing) Then
                MsgBox("우선순위를 확인하시기 바랍니다", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim rule As 이벤트액션정보 = New 이벤트액션정보
            rule.EventName = Me.txtName.Text.Trim
            ' The check above has already accepted this text as a whole number.
            rule.Priority = CInt(Me.cmbPriority.Text)
            ' Stores the chosen flag's Value as text.
            rule.Flags = CStr(Me.cmbFlags.SelectedValue)
            rule.Active = Me.chkActive.Checked
            rule.UseConditionContent = Me.chkConditionContent.Checked
            rule.UseConditionDate = Me.chkConditionDate.Checked
            rule.UseConditionDevice = Me.chkConditionDevice.Checked
            rule.UseConditionHours = Me.chkConditionHours.Checked
            rule.UseConditionSender = Me.chkConditionSender.Checked
            rule.UseActionCmd = Me.chkActionCMD.Checked
            rule.UseActionEmail = Me.chkActionEmail.Checked
            rule.UseActionResponse = Me.chkActionResponse.Checked
            rule.UseActionSms = Me.chkActionSMS.Checked
            rule.UseActionUrl = Me.chkActionURL.Checked
            rule.ConditionDateFrom = Me.dtaCondidionDateFrom.Value
            rule.ConditionDateTo = Me.dtaConditionDateTo.Value
            rule.ConditionTimeFrom = Me.dtaConditionTimeFrom.Value
            rule.ConditionTimeTo = Me.dtaConditionTimeTo.Value
            rule.ConditionSender = Me.txtConditionSender.Text
            rule.ConditionDevice = Me.cmbConditionDevice.Text
            rule.ConditionContent = Me.txtConditionContent.Text
            rule.ResponseContent = Me.txtResponseContent.Text
            rule.SmsContent = Me.txtSmsContent.Text
            rule.SmsDevice = Me.cmbSmsDevice.Text
            rule.SmsRecipient = Me.txtSmsRecipient.Text
            rule.EmailContent = Me.txtEmailContent.Text
            rule.EmailRecipient = Me.txtEmailRecipient.Text
            rule.EmailSubject = Me.txtEmailSubject.Text
            rule.Url = Me.txtURL.Text
            rule.Command = Me.txtCMD.Text
            If IsEdit = False Then
                ' A failed insert leaves the form open with its inputs, so the user can correct
                ' them and save again.
                If rule.Insert() = False Then
                    MsgBox("이벤트 추가에 실패하였습니다", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                rule.Update(EditId)
            End If
            Me.Close()
        End Sub

        Private Sub chkActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged

        End Sub
    End Class
End Namespace
