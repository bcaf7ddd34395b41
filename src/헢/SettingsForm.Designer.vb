Namespace 헢
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnSendTestMsg = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMailCC = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMailAddress = New System.Windows.Forms.TextBox()
        Me.cmbMailEncryption = New System.Windows.Forms.ComboBox()
        Me.txtMailFrom = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMailPassword = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMailLogin = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMailPort = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMailServer = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtApiIP = New System.Windows.Forms.TextBox()
        Me.txtAPIKey = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtAPITrustedIPs = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAPIPort = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkAPI = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.numSessionLimit = New System.Windows.Forms.NumericUpDown()
        Me.chkSessionLimit = New System.Windows.Forms.CheckBox()
        Me.chkRunAtStartup = New System.Windows.Forms.CheckBox()
        Me.chkStartMinimized = New System.Windows.Forms.CheckBox()
        Me.chkNotificationOnlyMinimized = New System.Windows.Forms.CheckBox()
        Me.chkNotificationEndQueue = New System.Windows.Forms.CheckBox()
        Me.chkNotificationNewMsg = New System.Windows.Forms.CheckBox()
        Me.numAutoTime = New System.Windows.Forms.NumericUpDown()
        Me.chkAutoMode = New System.Windows.Forms.CheckBox()
        Me.chkMinimizeToTray = New System.Windows.Forms.CheckBox()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numSessionLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAutoTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnSendTestMsg)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.txtMailCC)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.txtMailAddress)
        Me.GroupBox4.Controls.Add(Me.cmbMailEncryption)
        Me.GroupBox4.Controls.Add(Me.txtMailFrom)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txtMailPassword)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtMailLogin)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtMailPort)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtMailServer)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Location = New System.Drawing.Point(398, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(380, 290)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "메일 설정"
        '
        'btnSendTestMsg
        '
        Me.btnSendTestMsg.Location = New System.Drawing.Point(88, 250)
        Me.btnSendTestMsg.Name = "btnSendTestMsg"
        Me.btnSendTestMsg.Size = New System.Drawing.Size(145, 23)
        Me.btnSendTestMsg.TabIndex = 16
        Me.btnSendTestMsg.Text = "테스트 메시지 발송"
        Me.btnSendTestMsg.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "전송자 이름"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "signer"
        '
        'txtMailCC
        '
        Me.txtMailCC.Location = New System.Drawing.Point(88, 216)
        Me.txtMailCC.Name = "txtMailCC"
        Me.txtMailCC.Size = New System.Drawing.Size(275, 20)
        Me.txtMailCC.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Label2"
        '
        'txtMailAddress
        '
        Me.txtMailAddress.Location = New System.Drawing.Point(88, 153)
        Me.txtMailAddress.Name = "txtMailAddress"
        Me.txtMailAddress.Size = New System.Drawing.Size(275, 20)
        Me.txtMailAddress.TabIndex = 13
        '
        'cmbMailEncryption
        '
        Me.cmbMailEncryption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMailEncryption.FormattingEnabled = True
        Me.cmbMailEncryption.Items.AddRange(New Object() {"SSL/TLS", "STARTTLS", "없음"})
        Me.cmbMailEncryption.Location = New System.Drawing.Point(88, 57)
        Me.cmbMailEncryption.Name = "cmbMailEncryption"
        Me.cmbMailEncryption.Size = New System.Drawing.Size(275, 21)
        Me.cmbMailEncryption.TabIndex = 10
        '
        'txtMailFrom
        '
        Me.txtMailFrom.Location = New System.Drawing.Point(88, 185)
        Me.txtMailFrom.Name = "txtMailFrom"
        Me.txtMailFrom.Size = New System.Drawing.Size(275, 20)
        Me.txtMailFrom.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 188)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "수신자 주소"
        '
        'txtMailPassword
        '
        Me.txtMailPassword.Location = New System.Drawing.Point(88, 121)
        Me.txtMailPassword.Name = "txtMailPassword"
        Me.txtMailPassword.Size = New System.Drawing.Size(275, 20)
        Me.txtMailPassword.TabIndex = 12
        Me.txtMailPassword.UseSystemPasswordChar = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 124)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "비밀번호"
        '
        'txtMailLogin
        '
        Me.txtMailLogin.Location = New System.Drawing.Point(88, 91)
        Me.txtMailLogin.Name = "txtMailLogin"
        Me.txtMailLogin.Size = New System.Drawing.Size(275, 20)
        Me.txtMailLogin.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "아이디"
        '
        'txtMailPort
        '
        Me.txtMailPort.Location = New System.Drawing.Point(326, 27)
        Me.txtMailPort.Name = "txtMailPort"
        Me.txtMailPort.Size = New System.Drawing.Size(37, 20)
        Me.txtMailPort.TabIndex = 9
        Me.txtMailPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(294, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "포트"
        '
        'txtMailServer
        '
        Me.txtMailServer.Location = New System.Drawing.Point(88, 27)
        Me.txtMailServer.Name = "txtMailServer"
        Me.txtMailServer.Size = New System.Drawing.Size(200, 20)
        Me.txtMailServer.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "서버(SMTP)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtApiIP)
        Me.GroupBox3.Controls.Add(Me.txtAPIKey)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtAPITrustedIPs)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtAPIPort)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.chkAPI)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(380, 158)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "API 설정"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(276, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "사용"
        '
        'txtApiIP
        '
        Me.txtApiIP.Location = New System.Drawing.Point(114, 56)
        Me.txtApiIP.Name = "txtApiIP"
        Me.txtApiIP.Size = New System.Drawing.Size(148, 20)
        Me.txtApiIP.TabIndex = 20
        '
        'txtAPIKey
        '
        Me.txtAPIKey.Location = New System.Drawing.Point(114, 115)
        Me.txtAPIKey.Name = "txtAPIKey"
        Me.txtAPIKey.Size = New System.Drawing.Size(245, 20)
        Me.txtAPIKey.TabIndex = 23
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 118)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "API 키값"
        '
        'txtAPITrustedIPs
        '
        Me.txtAPITrustedIPs.Location = New System.Drawing.Point(114, 86)
        Me.txtAPITrustedIPs.Name = "txtAPITrustedIPs"
        Me.txtAPITrustedIPs.Size = New System.Drawing.Size(245, 20)
        Me.txtAPITrustedIPs.TabIndex = 22
        Me.txtAPITrustedIPs.Text = "127.0.0.1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 89)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "API 허용 IP 리스트"
        '
        'txtAPIPort
        '
        Me.txtAPIPort.Location = New System.Drawing.Point(306, 56)
        Me.txtAPIPort.Name = "txtAPIPort"
        Me.txtAPIPort.Size = New System.Drawing.Size(53, 20)
        Me.txtAPIPort.TabIndex = 21
        Me.txtAPIPort.Text = "32243"
        Me.txtAPIPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "API IP"
        '
        'chkAPI
        '
        Me.chkAPI.AutoSize = True
        Me.chkAPI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAPI.Location = New System.Drawing.Point(6, 27)
        Me.chkAPI.Name = "chkAPI"
        Me.chkAPI.Size = New System.Drawing.Size(122, 17)
        Me.chkAPI.TabIndex = 19
        Me.chkAPI.Text = "API 서버 가동여부"
        Me.chkAPI.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.numSessionLimit)
        Me.GroupBox2.Controls.Add(Me.chkSessionLimit)
        Me.GroupBox2.Controls.Add(Me.chkRunAtStartup)
        Me.GroupBox2.Controls.Add(Me.chkStartMinimized)
        Me.GroupBox2.Controls.Add(Me.chkNotificationOnlyMinimized)
        Me.GroupBox2.Controls.Add(Me.chkNotificationEndQueue)
        Me.GroupBox2.Controls.Add(Me.chkNotificationNewMsg)
        Me.GroupBox2.Controls.Add(Me.numAutoTime)
        Me.GroupBox2.Controls.Add(Me.chkAutoMode)
        Me.GroupBox2.Controls.Add(Me.chkMinimizeToTray)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(380, 254)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "프로그램 동작 설정"
        '
        'numSessionLimit
        '
        Me.numSessionLimit.Location = New System.Drawing.Point(214, 127)
        Me.numSessionLimit.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numSessionLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSessionLimit.Name = "numSessionLimit"
        Me.numSessionLimit.Size = New System.Drawing.Size(48, 20)
        Me.numSessionLimit.TabIndex = 10
        Me.numSessionLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSessionLimit.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkSessionLimit
        '
        Me.chkSessionLimit.AutoSize = True
        Me.chkSessionLimit.Location = New System.Drawing.Point(17, 128)
        Me.chkSessionLimit.Name = "chkSessionLimit"
        Me.chkSessionLimit.Size = New System.Drawing.Size(316, 17)
        Me.chkSessionLimit.TabIndex = 9
        Me.chkSessionLimit.Text = "실행 시 완료 이력 다시 로딩 (월 권장 연동 건수 초과 시 체크 해제)"
        Me.chkSessionLimit.UseVisualStyleBackColor = True
        '
        'chkRunAtStartup
        '
        Me.chkRunAtStartup.AutoSize = True
        Me.chkRunAtStartup.Location = New System.Drawing.Point(17, 25)
        Me.chkRunAtStartup.Name = "chkRunAtStartup"
        Me.chkRunAtStartup.Size = New System.Drawing.Size(204, 17)
        Me.chkRunAtStartup.TabIndex = 1
        Me.chkRunAtStartup.Text = "윈도우 시작 시 프로그램 자동 실행"
        Me.chkRunAtStartup.UseVisualStyleBackColor = True
        '
        'chkStartMinimized
        '
        Me.chkStartMinimized.AutoSize = True
        Me.chkStartMinimized.Location = New System.Drawing.Point(17, 50)
        Me.chkStartMinimized.Name = "chkStartMinimized"
        Me.chkStartMinimized.Size = New System.Drawing.Size(149, 17)
        Me.chkStartMinimized.TabIndex = 2
        Me.chkStartMinimized.Text = "실행 시 창 최소화 상태로"
        Me.chkStartMinimized.UseVisualStyleBackColor = True
        '
        'chkNotificationOnlyMinimized
        '
        Me.chkNotificationOnlyMinimized.AutoSize = True
        Me.chkNotificationOnlyMinimized.Location = New System.Drawing.Point(17, 220)
        Me.chkNotificationOnlyMinimized.Name = "chkNotificationOnlyMinimized"
        Me.chkNotificationOnlyMinimized.Size = New System.Drawing.Size(274, 17)
        Me.chkNotificationOnlyMinimized.TabIndex = 8
        Me.chkNotificationOnlyMinimized.Text = "창 최소화 상태에서만 알림 (최소화 된 상태에서 창 활성화 시 알림 사라짐)"
        Me.chkNotificationOnlyMinimized.UseVisualStyleBackColor = True
        '
        'chkNotificationEndQueue
        '
        Me.chkNotificationEndQueue.AutoSize = True
        Me.chkNotificationEndQueue.Location = New System.Drawing.Point(17, 195)
        Me.chkNotificationEndQueue.Name = "chkNotificationEndQueue"
        Me.chkNotificationEndQueue.Size = New System.Drawing.Size(330, 17)
        Me.chkNotificationEndQueue.TabIndex = 7
        Me.chkNotificationEndQueue.Text = "모든 대기 중인 메시지 처리 완료 시 알림"
        Me.chkNotificationEndQueue.UseVisualStyleBackColor = True
        '
        'chkNotificationNewMsg
        '
        Me.chkNotificationNewMsg.AutoSize = True
        Me.chkNotificationNewMsg.Location = New System.Drawing.Point(17, 170)
        Me.chkNotificationNewMsg.Name = "chkNotificationNewMsg"
        Me.chkNotificationNewMsg.Size = New System.Drawing.Size(274, 17)
        Me.chkNotificationNewMsg.TabIndex = 6
        Me.chkNotificationNewMsg.Text = "전송대기 중인 메시지 발생 시 작업표시줄 알림"
        Me.chkNotificationNewMsg.UseVisualStyleBackColor = True
        '
        'numAutoTime
        '
        Me.numAutoTime.Location = New System.Drawing.Point(301, 99)
        Me.numAutoTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numAutoTime.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numAutoTime.Name = "numAutoTime"
        Me.numAutoTime.Size = New System.Drawing.Size(45, 20)
        Me.numAutoTime.TabIndex = 5
        Me.numAutoTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numAutoTime.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chkAutoMode
        '
        Me.chkAutoMode.AutoSize = True
        Me.chkAutoMode.Location = New System.Drawing.Point(17, 100)
        Me.chkAutoMode.Name = "chkAutoMode"
        Me.chkAutoMode.Size = New System.Drawing.Size(348, 17)
        Me.chkAutoMode.TabIndex = 4
        Me.chkAutoMode.Text = "자동 전송 (완료 후 자동 재전송)"
        Me.chkAutoMode.UseVisualStyleBackColor = True
        '
        'chkMinimizeToTray
        '
        Me.chkMinimizeToTray.AutoSize = True
        Me.chkMinimizeToTray.Location = New System.Drawing.Point(17, 75)
        Me.chkMinimizeToTray.Name = "chkMinimizeToTray"
        Me.chkMinimizeToTray.Size = New System.Drawing.Size(209, 17)
        Me.chkMinimizeToTray.TabIndex = 3
        Me.chkMinimizeToTray.Text = "창 최소 또는 닫기 버튼 클릭 시 작업표시줄 알림설정으로 최소화"
        Me.chkMinimizeToTray.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(504, 334)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(113, 23)
        Me.btnSaveSettings.TabIndex = 25
        Me.btnSaveSettings.Text = "설정 저장"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(623, 334)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 26
        Me.btnCancel.Text = "취소"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'SettingsForm
        '
        Me.AcceptButton = Me.btnSaveSettings
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(798, 447)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "설정"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "설정"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numSessionLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAutoTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents txtMailFrom As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtMailPassword As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtMailLogin As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtMailPort As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtMailServer As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtApiIP As TextBox
    Friend WithEvents txtAPIKey As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtAPITrustedIPs As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtAPIPort As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents chkAPI As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents chkRunAtStartup As CheckBox
    Friend WithEvents chkStartMinimized As CheckBox
    Friend WithEvents chkNotificationOnlyMinimized As CheckBox
    Friend WithEvents chkNotificationEndQueue As CheckBox
    Friend WithEvents chkNotificationNewMsg As CheckBox
    Friend WithEvents numAutoTime As NumericUpDown
    Friend WithEvents chkAutoMode As CheckBox
    Friend WithEvents chkMinimizeToTray As CheckBox
    Friend WithEvents btnSaveSettings As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtMailCC As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtMailAddress As TextBox
    Friend WithEvents cmbMailEncryption As ComboBox
    Friend WithEvents btnSendTestMsg As Button
    Friend WithEvents numSessionLimit As NumericUpDown
    Friend WithEvents chkSessionLimit As CheckBox
End Class
End Namespace
