Namespace 헢
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsTaskForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTaskName = New System.Windows.Forms.TextBox()
        Me.btnToggle = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblFinishedDate = New System.Windows.Forms.Label()
        Me.lblLastupdateDate = New System.Windows.Forms.Label()
        Me.lblCreationDate = New System.Windows.Forms.Label()
        Me.lblErrors = New System.Windows.Forms.Label()
        Me.lblMessagesSent = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblMessagesCount = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkEventErrors = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtNotificationEmail = New System.Windows.Forms.TextBox()
        Me.chkEventFinished = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDelayTime = New System.Windows.Forms.NumericUpDown()
        Me.txtDelayAmount = New System.Windows.Forms.NumericUpDown()
        Me.chkDelay = New System.Windows.Forms.CheckBox()
        Me.timeUntil = New System.Windows.Forms.DateTimePicker()
        Me.dateUntil = New System.Windows.Forms.DateTimePicker()
        Me.chkDontSendUntil = New System.Windows.Forms.CheckBox()
        Me.chkFlash = New System.Windows.Forms.CheckBox()
        Me.chkDeliveryReport = New System.Windows.Forms.CheckBox()
        Me.chkChangeMessagesSettings = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkSentByDevice = New System.Windows.Forms.CheckBox()
        Me.cbDevice = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtDelayTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDelayAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTaskName)
        Me.GroupBox1.Controls.Add(Me.btnToggle)
        Me.GroupBox1.Controls.Add(Me.lblStatus)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lblFinishedDate)
        Me.GroupBox1.Controls.Add(Me.lblLastupdateDate)
        Me.GroupBox1.Controls.Add(Me.lblCreationDate)
        Me.GroupBox1.Controls.Add(Me.lblErrors)
        Me.GroupBox1.Controls.Add(Me.lblMessagesSent)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblMessagesCount)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(309, 329)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "캠페인 정보"
        '
        'txtTaskName
        '
        Me.txtTaskName.Location = New System.Drawing.Point(130, 27)
        Me.txtTaskName.Name = "txtTaskName"
        Me.txtTaskName.Size = New System.Drawing.Size(154, 20)
        Me.txtTaskName.TabIndex = 1
        '
        'btnToggle
        '
        Me.btnToggle.Location = New System.Drawing.Point(130, 277)
        Me.btnToggle.Name = "btnToggle"
        Me.btnToggle.Size = New System.Drawing.Size(75, 23)
        Me.btnToggle.TabIndex = 2
        Me.btnToggle.Text = Language.STATUS_START
        Me.btnToggle.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(127, 250)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(19, 13)
        Me.lblStatus.TabIndex = 15
        Me.lblStatus.Text = "--"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 250)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(37, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "상태:"
        '
        'lblFinishedDate
        '
        Me.lblFinishedDate.AutoSize = True
        Me.lblFinishedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFinishedDate.Location = New System.Drawing.Point(127, 215)
        Me.lblFinishedDate.Name = "lblFinishedDate"
        Me.lblFinishedDate.Size = New System.Drawing.Size(19, 13)
        Me.lblFinishedDate.TabIndex = 13
        Me.lblFinishedDate.Text = "--"
        '
        'lblLastupdateDate
        '
        Me.lblLastupdateDate.AutoSize = True
        Me.lblLastupdateDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLastupdateDate.Location = New System.Drawing.Point(127, 183)
        Me.lblLastupdateDate.Name = "lblLastupdateDate"
        Me.lblLastupdateDate.Size = New System.Drawing.Size(19, 13)
        Me.lblLastupdateDate.TabIndex = 12
        Me.lblLastupdateDate.Text = "--"
        '
        'lblCreationDate
        '
        Me.lblCreationDate.AutoSize = True
        Me.lblCreationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCreationDate.Location = New System.Drawing.Point(127, 152)
        Me.lblCreationDate.Name = "lblCreationDate"
        Me.lblCreationDate.Size = New System.Drawing.Size(19, 13)
        Me.lblCreationDate.TabIndex = 11
        Me.lblCreationDate.Text = "--"
        '
        'lblErrors
        '
        Me.lblErrors.AutoSize = True
        Me.lblErrors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblErrors.Location = New System.Drawing.Point(127, 120)
        Me.lblErrors.Name = "lblErrors"
        Me.lblErrors.Size = New System.Drawing.Size(19, 13)
        Me.lblErrors.TabIndex = 10
        Me.lblErrors.Text = "--"
        '
        'lblMessagesSent
        '
        Me.lblMessagesSent.AutoSize = True
        Me.lblMessagesSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMessagesSent.Location = New System.Drawing.Point(127, 92)
        Me.lblMessagesSent.Name = "lblMessagesSent"
        Me.lblMessagesSent.Size = New System.Drawing.Size(19, 13)
        Me.lblMessagesSent.TabIndex = 9
        Me.lblMessagesSent.Text = "--"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 215)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "완료 날짜:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 183)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "마지막 업데이트:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "생성된 날짜:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "사용자 에러:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "발송된 메세지:"
        '
        'lblMessagesCount
        '
        Me.lblMessagesCount.AutoSize = True
        Me.lblMessagesCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMessagesCount.Location = New System.Drawing.Point(127, 62)
        Me.lblMessagesCount.Name = "lblMessagesCount"
        Me.lblMessagesCount.Size = New System.Drawing.Size(19, 13)
        Me.lblMessagesCount.TabIndex = 3
        Me.lblMessagesCount.Text = "--"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "메세지 개수:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "캠페인 이름:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkEventErrors)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtNotificationEmail)
        Me.GroupBox2.Controls.Add(Me.chkEventFinished)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Location = New System.Drawing.Point(338, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 113)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "알림"
        '
        'chkEventErrors
        '
        Me.chkEventErrors.AutoSize = True
        Me.chkEventErrors.Location = New System.Drawing.Point(87, 84)
        Me.chkEventErrors.Name = "chkEventErrors"
        Me.chkEventErrors.Size = New System.Drawing.Size(49, 17)
        Me.chkEventErrors.TabIndex = 5
        Me.chkEventErrors.Text = "에러"
        Me.chkEventErrors.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 62)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "이메일:"
        '
        'txtNotificationEmail
        '
        Me.txtNotificationEmail.Location = New System.Drawing.Point(87, 27)
        Me.txtNotificationEmail.Name = "txtNotificationEmail"
        Me.txtNotificationEmail.Size = New System.Drawing.Size(197, 20)
        Me.txtNotificationEmail.TabIndex = 3
        '
        'chkEventFinished
        '
        Me.chkEventFinished.AutoSize = True
        Me.chkEventFinished.Location = New System.Drawing.Point(87, 61)
        Me.chkEventFinished.Name = "chkEventFinished"
        Me.chkEventFinished.Size = New System.Drawing.Size(128, 17)
        Me.chkEventFinished.TabIndex = 4
        Me.chkEventFinished.Text = "캠페인 결과 보고서"
        Me.chkEventFinished.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "수신처 목록"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbDevice)
        Me.GroupBox3.Controls.Add(Me.chkSentByDevice)
        Me.GroupBox3.Controls.Add(Me.txtDelayTime)
        Me.GroupBox3.Controls.Add(Me.txtDelayAmount)
        Me.GroupBox3.Controls.Add(Me.chkDelay)
        Me.GroupBox3.Controls.Add(Me.timeUntil)
        Me.GroupBox3.Controls.Add(Me.dateUntil)
        Me.GroupBox3.Controls.Add(Me.chkDontSendUntil)
        Me.GroupBox3.Controls.Add(Me.chkFlash)
        Me.GroupBox3.Controls.Add(Me.chkDeliveryReport)
        Me.GroupBox3.Controls.Add(Me.chkChangeMessagesSettings)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Location = New System.Drawing.Point(338, 132)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(315, 209)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'txtDelayTime
        '
        Me.txtDelayTime.Enabled = False
        Me.txtDelayTime.Location = New System.Drawing.Point(218, 171)
        Me.txtDelayTime.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.txtDelayTime.Name = "txtDelayTime"
        Me.txtDelayTime.Size = New System.Drawing.Size(39, 20)
        Me.txtDelayTime.TabIndex = 14
        Me.txtDelayTime.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'txtDelayAmount
        '
        Me.txtDelayAmount.Enabled = False
        Me.txtDelayAmount.Location = New System.Drawing.Point(90, 171)
        Me.txtDelayAmount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtDelayAmount.Name = "txtDelayAmount"
        Me.txtDelayAmount.Size = New System.Drawing.Size(39, 20)
        Me.txtDelayAmount.TabIndex = 13
        Me.txtDelayAmount.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkDelay
        '
        Me.chkDelay.AutoSize = True
        Me.chkDelay.Enabled = False
        Me.chkDelay.Location = New System.Drawing.Point(11, 172)
        Me.chkDelay.Name = "chkDelay"
        Me.chkDelay.Size = New System.Drawing.Size(295, 17)
        Me.chkDelay.TabIndex = 12
        Me.chkDelay.Text = "이후 매 X 번째 메시지 다음에 에 대한 지연"
        Me.chkDelay.UseVisualStyleBackColor = True
        '
        'timeUntil
        '
        Me.timeUntil.Enabled = False
        Me.timeUntil.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.timeUntil.Location = New System.Drawing.Point(228, 144)
        Me.timeUntil.Name = "timeUntil"
        Me.timeUntil.ShowUpDown = True
        Me.timeUntil.Size = New System.Drawing.Size(68, 20)
        Me.timeUntil.TabIndex = 11
        '
        'dateUntil
        '
        Me.dateUntil.Enabled = False
        Me.dateUntil.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateUntil.Location = New System.Drawing.Point(144, 144)
        Me.dateUntil.Name = "dateUntil"
        Me.dateUntil.Size = New System.Drawing.Size(80, 20)
        Me.dateUntil.TabIndex = 10
        '
        'chkDontSendUntil
        '
        Me.chkDontSendUntil.AutoSize = True
        Me.chkDontSendUntil.Enabled = False
        Me.chkDontSendUntil.Location = New System.Drawing.Point(11, 147)
        Me.chkDontSendUntil.Name = "chkDontSendUntil"
        Me.chkDontSendUntil.Size = New System.Drawing.Size(131, 17)
        Me.chkDontSendUntil.TabIndex = 9
        Me.chkDontSendUntil.Text = "후 까지 보내지 마십시오:"
        Me.chkDontSendUntil.UseVisualStyleBackColor = True
        '
        'chkFlash
        '
        Me.chkFlash.AutoSize = True
        Me.chkFlash.Enabled = False
        Me.chkFlash.Location = New System.Drawing.Point(11, 120)
        Me.chkFlash.Name = "chkFlash"
        Me.chkFlash.Size = New System.Drawing.Size(222, 17)
        Me.chkFlash.TabIndex = 8
        Me.chkFlash.Text = "플래시 형태로 보내기 (휴대폰에만 보냅니다)"
        Me.chkFlash.UseVisualStyleBackColor = True
        '
        'chkDeliveryReport
        '
        Me.chkDeliveryReport.AutoSize = True
        Me.chkDeliveryReport.Checked = True
        Me.chkDeliveryReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeliveryReport.Enabled = False
        Me.chkDeliveryReport.Location = New System.Drawing.Point(11, 95)
        Me.chkDeliveryReport.Name = "chkDeliveryReport"
        Me.chkDeliveryReport.Size = New System.Drawing.Size(144, 17)
        Me.chkDeliveryReport.TabIndex = 7
        Me.chkDeliveryReport.Text = "수신 확인 보고서 요청"
        Me.chkDeliveryReport.UseVisualStyleBackColor = True
        '
        'chkChangeMessagesSettings
        '
        Me.chkChangeMessagesSettings.AutoSize = True
        Me.chkChangeMessagesSettings.Location = New System.Drawing.Point(9, 0)
        Me.chkChangeMessagesSettings.Name = "chkChangeMessagesSettings"
        Me.chkChangeMessagesSettings.Size = New System.Drawing.Size(142, 17)
        Me.chkChangeMessagesSettings.TabIndex = 6
        Me.chkChangeMessagesSettings.Text = ""
        Me.chkChangeMessagesSettings.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Enabled = False
        Me.Label17.Location = New System.Drawing.Point(7, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(302, 31)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(246, 358)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 15
        Me.btnSave.Text = "확인"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(338, 358)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "취소"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkSentByDevice
        '
        Me.chkSentByDevice.Enabled = False
        Me.chkSentByDevice.Location = New System.Drawing.Point(11, 69)
        Me.chkSentByDevice.Name = "chkSentByDevice"
        Me.chkSentByDevice.Size = New System.Drawing.Size(144, 17)
        Me.chkSentByDevice.TabIndex = 15
        Me.chkSentByDevice.Text = "기기로부터 보낸 문자"
        Me.chkSentByDevice.UseVisualStyleBackColor = True
        '
        'cbDevice
        '
        Me.cbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDevice.Enabled = False
        Me.cbDevice.FormattingEnabled = True
        Me.cbDevice.Location = New System.Drawing.Point(132, 66)
        Me.cbDevice.Name = "cbDevice"
        Me.cbDevice.Size = New System.Drawing.Size(164, 21)
        Me.cbDevice.TabIndex = 16
        '
        'SmsTaskForm
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(669, 400)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmsTaskForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Campaign Sender"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtDelayTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDelayAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnToggle As Button
    Friend WithEvents lblStatus As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents lblFinishedDate As Label
    Friend WithEvents lblLastupdateDate As Label
    Friend WithEvents lblCreationDate As Label
    Friend WithEvents lblErrors As Label
    Friend WithEvents lblMessagesSent As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblMessagesCount As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents chkEventErrors As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtNotificationEmail As TextBox
    Friend WithEvents chkEventFinished As CheckBox
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents chkChangeMessagesSettings As CheckBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtDelayTime As NumericUpDown
    Friend WithEvents txtDelayAmount As NumericUpDown
    Friend WithEvents chkDelay As CheckBox
    Friend WithEvents timeUntil As DateTimePicker
    Friend WithEvents dateUntil As DateTimePicker
    Friend WithEvents chkDontSendUntil As CheckBox
    Friend WithEvents chkFlash As CheckBox
    Friend WithEvents chkDeliveryReport As CheckBox
    Friend WithEvents btnSave As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents txtTaskName As TextBox
    Friend WithEvents cbDevice As ComboBox
    Friend WithEvents chkSentByDevice As CheckBox
End Class
End Namespace
