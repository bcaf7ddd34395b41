Namespace 헢
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class RuleEditForm
        Inherits System.Windows.Forms.Form

        'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso 만능 IsNot Nothing Then
                    만능.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows Form 디자이너에 필요합니다.
        Private 만능 As System.ComponentModel.IContainer

        '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
        '수정하려면 Windows Form 디자이너를 사용하십시오.  
        '코드 편집기를 사용하여 수정하지 마십시오.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RuleEditForm))
            Me.txtName = New System.Windows.Forms.TextBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.cmbPriority = New System.Windows.Forms.ComboBox()
            Me.chkActive = New System.Windows.Forms.CheckBox()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.txtConditionContent = New System.Windows.Forms.TextBox()
            Me.txtConditionSender = New System.Windows.Forms.TextBox()
            Me.cmbConditionDevice = New System.Windows.Forms.ComboBox()
            Me.dtaConditionTimeTo = New System.Windows.Forms.DateTimePicker()
            Me.dtaConditionTimeFrom = New System.Windows.Forms.DateTimePicker()
            Me.dtaConditionDateTo = New System.Windows.Forms.DateTimePicker()
            Me.dtaCondidionDateFrom = New System.Windows.Forms.DateTimePicker()
            Me.chkConditionContent = New System.Windows.Forms.CheckBox()
            Me.chkConditionSender = New System.Windows.Forms.CheckBox()
            Me.chkConditionDevice = New System.Windows.Forms.CheckBox()
            Me.chkConditionHours = New System.Windows.Forms.CheckBox()
            Me.chkConditionDate = New System.Windows.Forms.CheckBox()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.chkActionCMD = New System.Windows.Forms.CheckBox()
            Me.chkActionURL = New System.Windows.Forms.CheckBox()
            Me.chkActionEmail = New System.Windows.Forms.CheckBox()
            Me.chkActionSMS = New System.Windows.Forms.CheckBox()
            Me.chkActionResponse = New System.Windows.Forms.CheckBox()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.Label18 = New System.Windows.Forms.Label()
            Me.txtResponseContent = New System.Windows.Forms.TextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.TabPage2 = New System.Windows.Forms.TabPage()
            Me.Label17 = New System.Windows.Forms.Label()
            Me.txtSmsRecipient = New System.Windows.Forms.TextBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.cmbSmsDevice = New System.Windows.Forms.ComboBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.txtSmsContent = New System.Windows.Forms.TextBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.TabPage3 = New System.Windows.Forms.TabPage()
            Me.Label16 = New System.Windows.Forms.Label()
            Me.txtEmailContent = New System.Windows.Forms.TextBox()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.txtEmailSubject = New System.Windows.Forms.TextBox()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.txtEmailRecipient = New System.Windows.Forms.TextBox()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.TabPage4 = New System.Windows.Forms.TabPage()
            Me.Label20 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.txtURL = New System.Windows.Forms.TextBox()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.TabPage5 = New System.Windows.Forms.TabPage()
            Me.Label21 = New System.Windows.Forms.Label()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.txtCMD = New System.Windows.Forms.TextBox()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.btnCancel = New System.Windows.Forms.Button()
            Me.btnSave = New System.Windows.Forms.Button()
            Me.Label19 = New System.Windows.Forms.Label()
            Me.cmbFlags = New System.Windows.Forms.ComboBox()
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.TabControl1.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            Me.TabPage2.SuspendLayout()
            Me.TabPage3.SuspendLayout()
            Me.TabPage4.SuspendLayout()
            Me.TabPage5.SuspendLayout()
            Me.SuspendLayout()
            '
            'txtName
            '
            Me.txtName.Location = New System.Drawing.Point(65, 24)
            Me.txtName.Name = "txtName"
            Me.txtName.Size = New System.Drawing.Size(153, 20)
            Me.txtName.TabIndex = 0
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(17, 27)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(40, 13)
            Me.Label1.TabIndex = 1
            Me.Label1.Text = "Label1"
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(227, 27)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(45, 13)
            Me.Label2.TabIndex = 2
            Me.Label2.Text = "Label2"
            '
            'cmbPriority
            '
            Me.cmbPriority.FormattingEnabled = True
            Me.cmbPriority.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "11", "22"})
            Me.cmbPriority.Location = New System.Drawing.Point(275, 23)
            Me.cmbPriority.Name = "cmbPriority"
            Me.cmbPriority.Size = New System.Drawing.Size(50, 21)
            Me.cmbPriority.TabIndex = 3
            Me.cmbPriority.Text = "1"
            '
            'chkActive
            '
            Me.chkActive.AutoSize = True
            Me.chkActive.Checked = True
            Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
            Me.chkActive.Location = New System.Drawing.Point(500, 26)
            Me.chkActive.Name = "chkActive"
            Me.chkActive.Size = New System.Drawing.Size(67, 17)
            Me.chkActive.TabIndex = 4
            Me.chkActive.Text = "chkActive"
            Me.chkActive.UseVisualStyleBackColor = True
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.Label4)
            Me.GroupBox1.Controls.Add(Me.Label3)
            Me.GroupBox1.Controls.Add(Me.txtConditionContent)
            Me.GroupBox1.Controls.Add(Me.txtConditionSender)
            Me.GroupBox1.Controls.Add(Me.cmbConditionDevice)
            Me.GroupBox1.Controls.Add(Me.dtaConditionTimeTo)
            Me.GroupBox1.Controls.Add(Me.dtaConditionTimeFrom)
            Me.GroupBox1.Controls.Add(Me.dtaConditionDateTo)
            Me.GroupBox1.Controls.Add(Me.dtaCondidionDateFrom)
            Me.GroupBox1.Controls.Add(Me.chkConditionContent)
            Me.GroupBox1.Controls.Add(Me.chkConditionSender)
            Me.GroupBox1.Controls.Add(Me.chkConditionDevice)
            Me.GroupBox1.Controls.Add(Me.chkConditionHours)
            Me.GroupBox1.Controls.Add(Me.chkConditionDate)
            Me.GroupBox1.Location = New System.Drawing.Point(12, 61)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(363, 185)
            Me.GroupBox1.TabIndex = 5
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = "GroupBox1"
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(187, 58)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(19, 13)
            Me.Label4.TabIndex = 13
            Me.Label4.Text = "~"
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(210, 28)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(19, 13)
            Me.Label3.TabIndex = 12
            Me.Label3.Text = "~"
            '
            'txtConditionContent
            '
            Me.txtConditionContent.Location = New System.Drawing.Point(113, 149)
            Me.txtConditionContent.Name = "txtConditionContent"
            Me.txtConditionContent.Size = New System.Drawing.Size(201, 20)
            Me.txtConditionContent.TabIndex = 11
            '
            'txtConditionSender
            '
            Me.txtConditionSender.Location = New System.Drawing.Point(113, 118)
            Me.txtConditionSender.Name = "txtConditionSender"
            Me.txtConditionSender.Size = New System.Drawing.Size(201, 20)
            Me.txtConditionSender.TabIndex = 10
            '
            'cmbConditionDevice
            '
            Me.cmbConditionDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbConditionDevice.FormattingEnabled = True
            Me.cmbConditionDevice.Location = New System.Drawing.Point(113, 86)
            Me.cmbConditionDevice.Name = "cmbConditionDevice"
            Me.cmbConditionDevice.Size = New System.Drawing.Size(201, 21)
            Me.cmbConditionDevice.TabIndex = 9
            '
            'dtaConditionTimeTo
            '
            Me.dtaConditionTimeTo.CustomFormat = "HH:mm"
            Me.dtaConditionTimeTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtaConditionTimeTo.Location = New System.Drawing.Point(208, 54)
            Me.dtaConditionTimeTo.Name = "dtaConditionTimeTo"
            Me.dtaConditionTimeTo.ShowUpDown = True
            Me.dtaConditionTimeTo.Size = New System.Drawing.Size(71, 20)
            Me.dtaConditionTimeTo.TabIndex = 8
            '
            'dtaConditionTimeFrom
            '
            Me.dtaConditionTimeFrom.CustomFormat = "HH:mm"
            Me.dtaConditionTimeFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtaConditionTimeFrom.Location = New System.Drawing.Point(113, 54)
            Me.dtaConditionTimeFrom.Name = "dtaConditionTimeFrom"
            Me.dtaConditionTimeFrom.ShowUpDown = True
            Me.dtaConditionTimeFrom.Size = New System.Drawing.Size(71, 20)
            Me.dtaConditionTimeFrom.TabIndex = 7
            '
            'dtaConditionDateTo
            '
            Me.dtaConditionDateTo.CustomFormat = "yyyyMMdd"
            Me.dtaConditionDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtaConditionDateTo.Location = New System.Drawing.Point(232, 24)
            Me.dtaConditionDateTo.Name = "dtaConditionDateTo"
            Me.dtaConditionDateTo.Size = New System.Drawing.Size(95, 20)
            Me.dtaConditionDateTo.TabIndex = 6
            '
            'dtaCondidionDateFrom
            '
            Me.dtaCondidionDateFrom.CustomFormat = "yyyyMMdd"
            Me.dtaCondidionDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtaCondidionDateFrom.Location = New System.Drawing.Point(113, 24)
            Me.dtaCondidionDateFrom.Name = "dtaCondidionDateFrom"
            Me.dtaCondidionDateFrom.Size = New System.Drawing.Size(95, 20)
            Me.dtaCondidionDateFrom.TabIndex = 5
            '
            'chkConditionContent
            '
            Me.chkConditionContent.AutoSize = True
            Me.chkConditionContent.Location = New System.Drawing.Point(15, 152)
            Me.chkConditionContent.Name = "chkConditionContent"
            Me.chkConditionContent.Size = New System.Drawing.Size(92, 17)
            Me.chkConditionContent.TabIndex = 4
            Me.chkConditionContent.Text = "Conditionfrom"
            Me.chkConditionContent.UseVisualStyleBackColor = True
            '
            'chkConditionSender
            '
            Me.chkConditionSender.AutoSize = True
            Me.chkConditionSender.Location = New System.Drawing.Point(15, 120)
            Me.chkConditionSender.Name = "chkConditionSender"
            Me.chkConditionSender.Size = New System.Drawing.Size(72, 17)
            Me.chkConditionSender.TabIndex = 3
            Me.chkConditionSender.Text = "chkSender"
            Me.chkConditionSender.UseVisualStyleBackColor = True
            '
            'chkConditionDevice
            '
            Me.chkConditionDevice.AutoSize = True
            Me.chkConditionDevice.Location = New System.Drawing.Point(15, 88)
            Me.chkConditionDevice.Name = "chkConditionDevice"
            Me.chkConditionDevice.Size = New System.Drawing.Size(79, 17)
            Me.chkConditionDevice.TabIndex = 2
            Me.chkConditionDevice.Text = "chkDevice"
            Me.chkConditionDevice.UseVisualStyleBackColor = True
            '
            'chkConditionHours
            '
            Me.chkConditionHours.AutoSize = True
            Me.chkConditionHours.Location = New System.Drawing.Point(15, 57)
            Me.chkConditionHours.Name = "chkConditionHours"
            Me.chkConditionHours.Size = New System.Drawing.Size(64, 17)
            Me.chkConditionHours.TabIndex = 1
            Me.chkConditionHours.Text = "chkTime"
            Me.chkConditionHours.UseVisualStyleBackColor = True
            '
            'chkConditionDate
            '
            Me.chkConditionDate.AutoSize = True
            Me.chkConditionDate.Location = New System.Drawing.Point(15, 27)
            Me.chkConditionDate.Name = "chkConditionDate"
            Me.chkConditionDate.Size = New System.Drawing.Size(52, 17)
            Me.chkConditionDate.TabIndex = 0
            Me.chkConditionDate.Text = "chkDate"
            Me.chkConditionDate.UseVisualStyleBackColor = True
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.chkActionCMD)
            Me.GroupBox2.Controls.Add(Me.chkActionURL)
            Me.GroupBox2.Controls.Add(Me.chkActionEmail)
            Me.GroupBox2.Controls.Add(Me.chkActionSMS)
            Me.GroupBox2.Controls.Add(Me.chkActionResponse)
            Me.GroupBox2.Location = New System.Drawing.Point(393, 61)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(174, 185)
            Me.GroupBox2.TabIndex = 6
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = "GroupBox2"
            '
            'chkActionCMD
            '
            Me.chkActionCMD.AutoSize = True
            Me.chkActionCMD.Location = New System.Drawing.Point(15, 152)
            Me.chkActionCMD.Name = "chkActionCMD"
            Me.chkActionCMD.Size = New System.Drawing.Size(118, 17)
            Me.chkActionCMD.TabIndex = 4
            Me.chkActionCMD.Text = "CMD"
            Me.chkActionCMD.UseVisualStyleBackColor = True
            '
            'chkActionURL
            '
            Me.chkActionURL.AutoSize = True
            Me.chkActionURL.Location = New System.Drawing.Point(15, 120)
            Me.chkActionURL.Name = "chkActionURL"
            Me.chkActionURL.Size = New System.Drawing.Size(84, 17)
            Me.chkActionURL.TabIndex = 3
            Me.chkActionURL.Text = "URL"
            Me.chkActionURL.UseVisualStyleBackColor = True
            '
            'chkActionEmail
            '
            Me.chkActionEmail.AutoSize = True
            Me.chkActionEmail.Location = New System.Drawing.Point(15, 88)
            Me.chkActionEmail.Name = "chkActionEmail"
            Me.chkActionEmail.Size = New System.Drawing.Size(83, 17)
            Me.chkActionEmail.TabIndex = 2
            Me.chkActionEmail.Text = "Email"
            Me.chkActionEmail.UseVisualStyleBackColor = True
            '
            'chkActionSMS
            '
            Me.chkActionSMS.AutoSize = True
            Me.chkActionSMS.Location = New System.Drawing.Point(15, 57)
            Me.chkActionSMS.Name = "chkActionSMS"
            Me.chkActionSMS.Size = New System.Drawing.Size(79, 17)
            Me.chkActionSMS.TabIndex = 1
            Me.chkActionSMS.Text = "Action"
            Me.chkActionSMS.UseVisualStyleBackColor = True
            '
            'chkActionResponse
            '
            Me.chkActionResponse.AutoSize = True
            Me.chkActionResponse.Location = New System.Drawing.Point(15, 27)
            Me.chkActionResponse.Name = "chkActionResponse"
            Me.chkActionResponse.Size = New System.Drawing.Size(79, 17)
            Me.chkActionResponse.TabIndex = 0
            Me.chkActionResponse.Text = "Response"
            Me.chkActionResponse.UseVisualStyleBackColor = True
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.TabControl1.Controls.Add(Me.TabPage2)
            Me.TabControl1.Controls.Add(Me.TabPage3)
            Me.TabControl1.Controls.Add(Me.TabPage4)
            Me.TabControl1.Controls.Add(Me.TabPage5)
            Me.TabControl1.Location = New System.Drawing.Point(12, 252)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(555, 204)
            Me.TabControl1.TabIndex = 7
            '
            'TabPage1
            '
            Me.TabPage1.Controls.Add(Me.Label18)
            Me.TabPage1.Controls.Add(Me.txtResponseContent)
            Me.TabPage1.Controls.Add(Me.Label5)
            Me.TabPage1.Location = New System.Drawing.Point(4, 22)
            Me.TabPage1.Name = "TabPage1"
            Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
            Me.TabPage1.Size = New System.Drawing.Size(547, 178)
            Me.TabPage1.TabIndex = 0
            Me.TabPage1.Text = "Response"
            Me.TabPage1.UseVisualStyleBackColor = True
            '
            'Label18
            '
            Me.Label18.ForeColor = System.Drawing.SystemColors.ControlDarkDark
            Me.Label18.Location = New System.Drawing.Point(291, 23)
            Me.Label18.Name = "Label18"
            Me.Label18.Size = New System.Drawing.Size(246, 139)
            Me.Label18.TabIndex = 14
            Me.Label18.Text = resources.GetString("Label18.Text")
            '
            'txtResponseContent
            '
            Me.txtResponseContent.Location = New System.Drawing.Point(58, 16)
            Me.txtResponseContent.Multiline = True
            Me.txtResponseContent.Name = "txtResponseContent"
            Me.txtResponseContent.Size = New System.Drawing.Size(220, 140)
            Me.txtResponseContent.TabIndex = 1
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.Location = New System.Drawing.Point(18, 19)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(34, 13)
            Me.Label5.TabIndex = 0
            Me.Label5.Text = "Label5"
            '
            'TabPage2
            '
            Me.TabPage2.Controls.Add(Me.Label17)
            Me.TabPage2.Controls.Add(Me.txtSmsRecipient)
            Me.TabPage2.Controls.Add(Me.Label8)
            Me.TabPage2.Controls.Add(Me.cmbSmsDevice)
            Me.TabPage2.Controls.Add(Me.Label7)
            Me.TabPage2.Controls.Add(Me.txtSmsContent)
            Me.TabPage2.Controls.Add(Me.Label6)
            Me.TabPage2.Location = New System.Drawing.Point(4, 22)
            Me.TabPage2.Name = "TabPage2"
            Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
            Me.TabPage2.Size = New System.Drawing.Size(547, 178)
            Me.TabPage2.TabIndex = 1
            Me.TabPage2.Text = "Action"
            Me.TabPage2.UseVisualStyleBackColor = True
            '
            'Label17
            '
            Me.Label17.ForeColor = System.Drawing.SystemColors.ControlDarkDark
            Me.Label17.Location = New System.Drawing.Point(291, 23)
            Me.Label17.Name = "Label17"
            Me.Label17.Size = New System.Drawing.Size(246, 139)
            Me.Label17.TabIndex = 14
            Me.Label17.Text = resources.GetString("Label17.Text")
            '
            'txtSmsRecipient
            '
            Me.txtSmsRecipient.Location = New System.Drawing.Point(87, 20)
            Me.txtSmsRecipient.Name = "txtSmsRecipient"
            Me.txtSmsRecipient.Size = New System.Drawing.Size(194, 20)
            Me.txtSmsRecipient.TabIndex = 7
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Location = New System.Drawing.Point(18, 23)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(43, 13)
            Me.Label8.TabIndex = 6
            Me.Label8.Text = "Label8"
            '
            'cmbSmsDevice
            '
            Me.cmbSmsDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbSmsDevice.FormattingEnabled = True
            Me.cmbSmsDevice.Location = New System.Drawing.Point(87, 52)
            Me.cmbSmsDevice.Name = "cmbSmsDevice"
            Me.cmbSmsDevice.Size = New System.Drawing.Size(194, 21)
            Me.cmbSmsDevice.TabIndex = 5
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(18, 55)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(60, 13)
            Me.Label7.TabIndex = 4
            Me.Label7.Text = "chkDevice"
            '
            'txtSmsContent
            '
            Me.txtSmsContent.Location = New System.Drawing.Point(87, 84)
            Me.txtSmsContent.Multiline = True
            Me.txtSmsContent.Name = "txtSmsContent"
            Me.txtSmsContent.Size = New System.Drawing.Size(194, 79)
            Me.txtSmsContent.TabIndex = 3
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Location = New System.Drawing.Point(18, 87)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(34, 13)
            Me.Label6.TabIndex = 2
            Me.Label6.Text = "Label5"
            '
            'TabPage3
            '
            Me.TabPage3.Controls.Add(Me.Label16)
            Me.TabPage3.Controls.Add(Me.txtEmailContent)
            Me.TabPage3.Controls.Add(Me.Label11)
            Me.TabPage3.Controls.Add(Me.txtEmailSubject)
            Me.TabPage3.Controls.Add(Me.Label10)
            Me.TabPage3.Controls.Add(Me.txtEmailRecipient)
            Me.TabPage3.Controls.Add(Me.Label9)
            Me.TabPage3.Location = New System.Drawing.Point(4, 22)
            Me.TabPage3.Name = "TabPage3"
            Me.TabPage3.Size = New System.Drawing.Size(547, 178)
            Me.TabPage3.TabIndex = 2
            Me.TabPage3.Text = "Email"
            Me.TabPage3.UseVisualStyleBackColor = True
            '
            'Label16
            '
            Me.Label16.ForeColor = System.Drawing.SystemColors.ControlDarkDark
            Me.Label16.Location = New System.Drawing.Point(291, 23)
            Me.Label16.Name = "Label16"
            Me.Label16.Size = New System.Drawing.Size(246, 139)
            Me.Label16.TabIndex = 13
            Me.Label16.Text = resources.GetString("Label16.Text")
            '
            'txtEmailContent
            '
            Me.txtEmailContent.Location = New System.Drawing.Point(87, 84)
            Me.txtEmailContent.Multiline = True
            Me.txtEmailContent.Name = "txtEmailContent"
            Me.txtEmailContent.Size = New System.Drawing.Size(194, 78)
            Me.txtEmailContent.TabIndex = 12
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.Location = New System.Drawing.Point(18, 87)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(34, 13)
            Me.Label11.TabIndex = 11
            Me.Label11.Text = "Label5"
            '
            'txtEmailSubject
            '
            Me.txtEmailSubject.Location = New System.Drawing.Point(87, 53)
            Me.txtEmailSubject.Name = "txtEmailSubject"
            Me.txtEmailSubject.Size = New System.Drawing.Size(194, 20)
            Me.txtEmailSubject.TabIndex = 10
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.Location = New System.Drawing.Point(18, 56)
            Me.Label10.Name = "Label10"
            Me.Label10.Size = New System.Drawing.Size(37, 13)
            Me.Label10.TabIndex = 9
            Me.Label10.Text = "subject"
            '
            'txtEmailRecipient
            '
            Me.txtEmailRecipient.Location = New System.Drawing.Point(87, 20)
            Me.txtEmailRecipient.Name = "txtEmailRecipient"
            Me.txtEmailRecipient.Size = New System.Drawing.Size(194, 20)
            Me.txtEmailRecipient.TabIndex = 8
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(18, 23)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(43, 13)
            Me.Label9.TabIndex = 0
            Me.Label9.Text = "Label8"
            '
            'TabPage4
            '
            Me.TabPage4.Controls.Add(Me.Label20)
            Me.TabPage4.Controls.Add(Me.Label15)
            Me.TabPage4.Controls.Add(Me.txtURL)
            Me.TabPage4.Controls.Add(Me.Label12)
            Me.TabPage4.Location = New System.Drawing.Point(4, 22)
            Me.TabPage4.Name = "TabPage4"
            Me.TabPage4.Size = New System.Drawing.Size(547, 178)
            Me.TabPage4.TabIndex = 3
            Me.TabPage4.Text = "URL"
            Me.TabPage4.UseVisualStyleBackColor = True
            '
            'Label20
            '
            Me.Label20.ForeColor = System.Drawing.SystemColors.ControlDarkDark
            Me.Label20.Location = New System.Drawing.Point(318, 82)
            Me.Label20.Name = "Label20"
            Me.Label20.Size = New System.Drawing.Size(212, 85)
            Me.Label20.TabIndex = 6
            Me.Label20.Text = "GroupBox6"
            '
            'Label15
            '
            Me.Label15.ForeColor = System.Drawing.SystemColors.ControlDarkDark
            Me.Label15.Location = New System.Drawing.Point(16, 82)
            Me.Label15.Name = "Label15"
            Me.Label15.Size = New System.Drawing.Size(212, 85)
            Me.Label15.TabIndex = 5
            Me.Label15.Text = "Label5"
            '
            'txtURL
            '
            Me.txtURL.Location = New System.Drawing.Point(92, 17)
            Me.txtURL.Name = "txtURL"
            Me.txtURL.Size = New System.Drawing.Size(431, 20)
            Me.txtURL.TabIndex = 1
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Location = New System.Drawing.Point(16, 20)
            Me.Label12.Name = "Label12"
            Me.Label12.Size = New System.Drawing.Size(59, 13)
            Me.Label12.TabIndex = 0
            Me.Label12.Text = "Label12"
            '
            'TabPage5
            '
            Me.TabPage5.Controls.Add(Me.Label21)
            Me.TabPage5.Controls.Add(Me.Label14)
            Me.TabPage5.Controls.Add(Me.txtCMD)
            Me.TabPage5.Controls.Add(Me.Label13)
            Me.TabPage5.Location = New System.Drawing.Point(4, 22)
            Me.TabPage5.Name = "TabPage5"
            Me.TabPage5.Size = New System.Drawing.Size(547, 178)
            Me.TabPage5.TabIndex = 4
            Me.TabPage5.Text = "CMD"
            Me.TabPage5.UseVisualStyleBackColor = True
            '
            'Label21
            '
            Me.Label21.ForeColor = System.Drawing.SystemColors.ControlDarkDark
            Me.Label21.Location = New System.Drawing.Point(318, 82)
            Me.Label21.Name = "Label21"
            Me.Label21.Size = New System.Drawing.Size(212, 85)
            Me.Label21.TabIndex = 7
            Me.Label21.Text = "GroupBox5"
            '
            'Label14
            '
            Me.Label14.ForeColor = System.Drawing.SystemColors.ControlDarkDark
            Me.Label14.Location = New System.Drawing.Point(16, 82)
            Me.Label14.Name = "Label14"
            Me.Label14.Size = New System.Drawing.Size(212, 85)
            Me.Label14.TabIndex = 4
            Me.Label14.Text = "Label5"
            '
            'txtCMD
            '
            Me.txtCMD.Location = New System.Drawing.Point(92, 17)
            Me.txtCMD.Name = "txtCMD"
            Me.txtCMD.Size = New System.Drawing.Size(431, 20)
            Me.txtCMD.TabIndex = 3
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.Location = New System.Drawing.Point(16, 20)
            Me.Label13.Name = "Label13"
            Me.Label13.Size = New System.Drawing.Size(54, 13)
            Me.Label13.TabIndex = 2
            Me.Label13.Text = "Label14"
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(300, 474)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(75, 23)
            Me.btnCancel.TabIndex = 12
            Me.btnCancel.Text = "Cancel"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'btnSave
            '
            Me.btnSave.Location = New System.Drawing.Point(219, 474)
            Me.btnSave.Name = "btnSave"
            Me.btnSave.Size = New System.Drawing.Size(75, 23)
            Me.btnSave.TabIndex = 11
            Me.btnSave.Text = "Save"
            Me.btnSave.UseVisualStyleBackColor = True
            '
            'Label19
            '
            Me.Label19.AutoSize = True
            Me.Label19.Location = New System.Drawing.Point(334, 27)
            Me.Label19.Name = "Label19"
            Me.Label19.Size = New System.Drawing.Size(29, 13)
            Me.Label19.TabIndex = 13
            Me.Label19.Text = "Label19"
            '
            'cmbFlags
            '
            Me.cmbFlags.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbFlags.FormattingEnabled = True
            Me.cmbFlags.Location = New System.Drawing.Point(367, 22)
            Me.cmbFlags.Name = "cmbFlags"
            Me.cmbFlags.Size = New System.Drawing.Size(65, 21)
            Me.cmbFlags.TabIndex = 14
            '
            'RuleEditForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(588, 516)
            Me.Controls.Add(Me.cmbFlags)
            Me.Controls.Add(Me.Label19)
            Me.Controls.Add(Me.btnCancel)
            Me.Controls.Add(Me.btnSave)
            Me.Controls.Add(Me.TabControl1)
            Me.Controls.Add(Me.GroupBox2)
            Me.Controls.Add(Me.GroupBox1)
            Me.Controls.Add(Me.chkActive)
            Me.Controls.Add(Me.cmbPriority)
            Me.Controls.Add(Me.Label2)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.txtName)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "RuleEditForm"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "이벤트액션"
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.TabControl1.ResumeLayout(False)
            Me.TabPage1.ResumeLayout(False)
            Me.TabPage1.PerformLayout()
            Me.TabPage2.ResumeLayout(False)
            Me.TabPage2.PerformLayout()
            Me.TabPage3.ResumeLayout(False)
            Me.TabPage3.PerformLayout()
            Me.TabPage4.ResumeLayout(False)
            Me.TabPage4.PerformLayout()
            Me.TabPage5.ResumeLayout(False)
            Me.TabPage5.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents txtName As System.Windows.Forms.TextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
        Friend WithEvents chkActive As System.Windows.Forms.CheckBox
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents txtConditionContent As System.Windows.Forms.TextBox
        Friend WithEvents txtConditionSender As System.Windows.Forms.TextBox
        Friend WithEvents cmbConditionDevice As System.Windows.Forms.ComboBox
        Friend WithEvents dtaConditionTimeTo As System.Windows.Forms.DateTimePicker
        Friend WithEvents dtaConditionTimeFrom As System.Windows.Forms.DateTimePicker
        Friend WithEvents dtaConditionDateTo As System.Windows.Forms.DateTimePicker
        Friend WithEvents dtaCondidionDateFrom As System.Windows.Forms.DateTimePicker
        Friend WithEvents chkConditionContent As System.Windows.Forms.CheckBox
        Friend WithEvents chkConditionSender As System.Windows.Forms.CheckBox
        Friend WithEvents chkConditionDevice As System.Windows.Forms.CheckBox
        Friend WithEvents chkConditionHours As System.Windows.Forms.CheckBox
        Friend WithEvents chkConditionDate As System.Windows.Forms.CheckBox
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents chkActionCMD As System.Windows.Forms.CheckBox
        Friend WithEvents chkActionURL As System.Windows.Forms.CheckBox
        Friend WithEvents chkActionEmail As System.Windows.Forms.CheckBox
        Friend WithEvents chkActionSMS As System.Windows.Forms.CheckBox
        Friend WithEvents chkActionResponse As System.Windows.Forms.CheckBox
        Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
        Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
        Friend WithEvents btnCancel As System.Windows.Forms.Button
        Friend WithEvents btnSave As System.Windows.Forms.Button
        Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
        Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
        Friend WithEvents txtResponseContent As System.Windows.Forms.TextBox
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents txtSmsRecipient As System.Windows.Forms.TextBox
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents cmbSmsDevice As System.Windows.Forms.ComboBox
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents txtSmsContent As System.Windows.Forms.TextBox
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents txtEmailContent As System.Windows.Forms.TextBox
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents txtEmailSubject As System.Windows.Forms.TextBox
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents txtEmailRecipient As System.Windows.Forms.TextBox
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents txtURL As System.Windows.Forms.TextBox
        Friend WithEvents Label12 As System.Windows.Forms.Label
        Friend WithEvents Label14 As System.Windows.Forms.Label
        Friend WithEvents txtCMD As System.Windows.Forms.TextBox
        Friend WithEvents Label13 As System.Windows.Forms.Label
        Friend WithEvents Label18 As System.Windows.Forms.Label
        Friend WithEvents Label17 As System.Windows.Forms.Label
        Friend WithEvents Label16 As System.Windows.Forms.Label
        Friend WithEvents Label15 As System.Windows.Forms.Label
        Friend WithEvents Label19 As System.Windows.Forms.Label
        Friend WithEvents cmbFlags As System.Windows.Forms.ComboBox
        Friend WithEvents Label20 As System.Windows.Forms.Label
        Friend WithEvents Label21 As System.Windows.Forms.Label
    End Class
End Namespace
