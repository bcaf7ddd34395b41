Namespace 헢
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_SendMessage
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.   
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_SendMessage))
        Me.timeUntil = New System.Windows.Forms.DateTimePicker()
        Me.dateUntil = New System.Windows.Forms.DateTimePicker()
        Me.chkDontSendUntil = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.chkFlash = New System.Windows.Forms.CheckBox()
        Me.chkDeliveryReport = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbDevice = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gridMessages = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnRemoveDoubles = New System.Windows.Forms.Button()
        Me.chkDelay = New System.Windows.Forms.CheckBox()
        Me.txtDelayAmount = New System.Windows.Forms.NumericUpDown()
        Me.txtDelayTime = New System.Windows.Forms.NumericUpDown()
        Me.chkTaskSuspended = New System.Windows.Forms.CheckBox()
        Me.cbTasks = New System.Windows.Forms.ComboBox()
        Me.chkCreateTask = New System.Windows.Forms.CheckBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gridMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDelayAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDelayTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'timeUntil
        '
        Me.timeUntil.Enabled = False
        Me.timeUntil.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.timeUntil.Location = New System.Drawing.Point(820, 395)
        Me.timeUntil.Name = "timeUntil"
        Me.timeUntil.ShowUpDown = True
        Me.timeUntil.Size = New System.Drawing.Size(68, 20)
        Me.timeUntil.TabIndex = 13
        '
        'dateUntil
        '
        Me.dateUntil.Enabled = False
        Me.dateUntil.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateUntil.Location = New System.Drawing.Point(736, 395)
        Me.dateUntil.Name = "dateUntil"
        Me.dateUntil.Size = New System.Drawing.Size(80, 20)
        Me.dateUntil.TabIndex = 12
        '
        'chkDontSendUntil
        '
        Me.chkDontSendUntil.AutoSize = True
        Me.chkDontSendUntil.Location = New System.Drawing.Point(603, 398)
        Me.chkDontSendUntil.Name = "chkDontSendUntil"
        Me.chkDontSendUntil.Size = New System.Drawing.Size(128, 17)
        Me.chkDontSendUntil.TabIndex = 11
        Me.chkDontSendUntil.Text = "작업 대기 시작 시간:"
        Me.chkDontSendUntil.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(736, 459)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "취소"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(655, 459)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 17
        Me.btnSend.Text = "전송"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'chkFlash
        '
        Me.chkFlash.AutoSize = True
        Me.chkFlash.Location = New System.Drawing.Point(603, 311)
        Me.chkFlash.Name = "chkFlash"
        Me.chkFlash.Size = New System.Drawing.Size(222, 17)
        Me.chkFlash.TabIndex = 7
        Me.chkFlash.Text = "메시지 강제 표시 (Flash 메시지)"
        Me.chkFlash.UseVisualStyleBackColor = True
        '
        'chkDeliveryReport
        '
        Me.chkDeliveryReport.AutoSize = True
        Me.chkDeliveryReport.Checked = True
        Me.chkDeliveryReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeliveryReport.Location = New System.Drawing.Point(603, 286)
        Me.chkDeliveryReport.Name = "chkDeliveryReport"
        Me.chkDeliveryReport.Size = New System.Drawing.Size(144, 17)
        Me.chkDeliveryReport.TabIndex = 6
        Me.chkDeliveryReport.Text = "딜리버리 리포트 요청"
        Me.chkDeliveryReport.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(520, 286)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "옵션:"
        '
        'cmbDevice
        '
        Me.cmbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDevice.FormattingEnabled = True
        Me.cmbDevice.Location = New System.Drawing.Point(592, 243)
        Me.cmbDevice.Name = "cmbDevice"
        Me.cmbDevice.Size = New System.Drawing.Size(296, 21)
        Me.cmbDevice.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(520, 246)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "디바이스:"
        '
        'gridMessages
        '
        Me.gridMessages.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridMessages.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridMessages.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column5, Me.Column4, Me.Column6})
        Me.gridMessages.Location = New System.Drawing.Point(12, 12)
        Me.gridMessages.Name = "gridMessages"
        Me.gridMessages.Size = New System.Drawing.Size(900, 211)
        Me.gridMessages.StandardTab = True
        Me.gridMessages.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "수신자"
        Me.Column1.Name = "Column1"
        '
        'Column3
        '
        Me.Column3.FillWeight = 300.0!
        Me.Column3.HeaderText = "메시지 내용"
        Me.Column3.Name = "Column3"
        '
        'Column5
        '
        Me.Column5.HeaderText = "강제표시"
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column4
        '
        Me.Column4.HeaderText = "딜리버리 리포트"
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column6
        '
        Me.Column6.HeaderText = "보낼 일시"
        Me.Column6.Name = "Column6"
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Location = New System.Drawing.Point(12, 229)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(99, 23)
        Me.btnLoadFile.TabIndex = 2
        Me.btnLoadFile.Text = "파일에서 로드..."
        Me.btnLoadFile.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(12, 265)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(484, 21)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "소스 파일 형식: XLSX, XLS, CSV."
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(12, 287)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(484, 63)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label5.Location = New System.Drawing.Point(12, 347)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(484, 44)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(222, 229)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 23)
        Me.btnClear.TabIndex = 4
        Me.btnClear.Text = "모두 제거"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnRemoveDoubles
        '
        Me.btnRemoveDoubles.Location = New System.Drawing.Point(117, 229)
        Me.btnRemoveDoubles.Name = "btnRemoveDoubles"
        Me.btnRemoveDoubles.Size = New System.Drawing.Size(99, 23)
        Me.btnRemoveDoubles.TabIndex = 3
        Me.btnRemoveDoubles.Text = "중복수신자 제거"
        Me.btnRemoveDoubles.UseVisualStyleBackColor = True
        '
        'chkDelay
        '
        Me.chkDelay.AutoSize = True
        Me.chkDelay.Location = New System.Drawing.Point(603, 423)
        Me.chkDelay.Name = "chkDelay"
        Me.chkDelay.Size = New System.Drawing.Size(295, 17)
        Me.chkDelay.TabIndex = 14
        Me.chkDelay.Text = "메시지 사이 일시정지 (탈옥폰 크래시 방지의 경우):"
        Me.chkDelay.UseVisualStyleBackColor = True
        '
        'txtDelayAmount
        '
        Me.txtDelayAmount.Enabled = False
        Me.txtDelayAmount.Location = New System.Drawing.Point(682, 422)
        Me.txtDelayAmount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtDelayAmount.Name = "txtDelayAmount"
        Me.txtDelayAmount.Size = New System.Drawing.Size(39, 20)
        Me.txtDelayAmount.TabIndex = 15
        Me.txtDelayAmount.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'txtDelayTime
        '
        Me.txtDelayTime.Enabled = False
        Me.txtDelayTime.Location = New System.Drawing.Point(810, 422)
        Me.txtDelayTime.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.txtDelayTime.Name = "txtDelayTime"
        Me.txtDelayTime.Size = New System.Drawing.Size(39, 20)
        Me.txtDelayTime.TabIndex = 16
        Me.txtDelayTime.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'chkTaskSuspended
        '
        Me.chkTaskSuspended.AutoSize = True
        Me.chkTaskSuspended.Enabled = False
        Me.chkTaskSuspended.Location = New System.Drawing.Point(603, 367)
        Me.chkTaskSuspended.Name = "chkTaskSuspended"
        Me.chkTaskSuspended.Size = New System.Drawing.Size(122, 17)
        Me.chkTaskSuspended.TabIndex = 10
        Me.chkTaskSuspended.Text = "작업을 일시중지"
        Me.chkTaskSuspended.UseVisualStyleBackColor = True
        '
        'cbTasks
        '
        Me.cbTasks.Enabled = False
        Me.cbTasks.FormattingEnabled = True
        Me.cbTasks.Location = New System.Drawing.Point(753, 340)
        Me.cbTasks.Name = "cbTasks"
        Me.cbTasks.Size = New System.Drawing.Size(135, 21)
        Me.cbTasks.TabIndex = 9
        '
        'chkCreateTask
        '
        Me.chkCreateTask.AutoSize = True
        Me.chkCreateTask.Location = New System.Drawing.Point(603, 342)
        Me.chkCreateTask.Name = "chkCreateTask"
        Me.chkCreateTask.Size = New System.Drawing.Size(151, 17)
        Me.chkCreateTask.TabIndex = 8
        Me.chkCreateTask.Text = "다음 작업에 메시지 추가"
        Me.chkCreateTask.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "수신자"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 122
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.FillWeight = 300.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "메시지 내용"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 368
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "보낼 일시"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 122
        '
        'Dialog_SendMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(924, 499)
        Me.Controls.Add(Me.chkTaskSuspended)
        Me.Controls.Add(Me.cbTasks)
        Me.Controls.Add(Me.chkCreateTask)
        Me.Controls.Add(Me.txtDelayTime)
        Me.Controls.Add(Me.txtDelayAmount)
        Me.Controls.Add(Me.chkDelay)
        Me.Controls.Add(Me.btnRemoveDoubles)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnLoadFile)
        Me.Controls.Add(Me.gridMessages)
        Me.Controls.Add(Me.timeUntil)
        Me.Controls.Add(Me.dateUntil)
        Me.Controls.Add(Me.chkDontSendUntil)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.chkFlash)
        Me.Controls.Add(Me.chkDeliveryReport)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDevice)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_SendMessage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "메시지 보내기"
        CType(Me.gridMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDelayAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDelayTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents timeUntil As System.Windows.Forms.DateTimePicker
    Friend WithEvents dateUntil As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDontSendUntil As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents chkFlash As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeliveryReport As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbDevice As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gridMessages As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewCheckBoxColumn
    Friend WithEvents Column4 As DataGridViewCheckBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents btnLoadFile As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnClear As Button
    Friend WithEvents btnRemoveDoubles As Button
    Friend WithEvents chkDelay As CheckBox
    Friend WithEvents txtDelayAmount As NumericUpDown
    Friend WithEvents txtDelayTime As NumericUpDown
    Friend WithEvents chkTaskSuspended As CheckBox
    Friend WithEvents cbTasks As ComboBox
    Friend WithEvents chkCreateTask As CheckBox
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
End Class
End Namespace
