Namespace 헢
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModemSettingsForm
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

    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCSQText = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblSMSCenterText = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblPINText = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblNumberText = New System.Windows.Forms.Label()
        Me.lblIMEIText = New System.Windows.Forms.Label()
        Me.lblSNtext = New System.Windows.Forms.Label()
        Me.lblModelText = New System.Windows.Forms.Label()
        Me.lblManufacturerText = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDiscover = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbSMSCenter = New System.Windows.Forms.ComboBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbStorage = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "장비이름"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(118, 25)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(207, 20)
        Me.txtName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "포트"
        '
        'cmbPort
        '
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(118, 60)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(84, 21)
        Me.cmbPort.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCSQText)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblSMSCenterText)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblPINText)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblNumberText)
        Me.GroupBox1.Controls.Add(Me.lblIMEIText)
        Me.GroupBox1.Controls.Add(Me.lblSNtext)
        Me.GroupBox1.Controls.Add(Me.lblModelText)
        Me.GroupBox1.Controls.Add(Me.lblManufacturerText)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(351, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(299, 247)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device Info"
        '
        'lblCSQText
        '
        Me.lblCSQText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCSQText.Location = New System.Drawing.Point(116, 216)
        Me.lblCSQText.Name = "lblCSQText"
        Me.lblCSQText.Size = New System.Drawing.Size(166, 13)
        Me.lblCSQText.TabIndex = 27
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 216)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Card Status"
        '
        'lblSMSCenterText
        '
        Me.lblSMSCenterText.AutoEllipsis = True
        Me.lblSMSCenterText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSMSCenterText.Location = New System.Drawing.Point(116, 189)
        Me.lblSMSCenterText.Name = "lblSMSCenterText"
        Me.lblSMSCenterText.Size = New System.Drawing.Size(166, 13)
        Me.lblSMSCenterText.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 189)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "SMS Center"
        '
        'lblPINText
        '
        Me.lblPINText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPINText.Location = New System.Drawing.Point(116, 163)
        Me.lblPINText.Name = "lblPINText"
        Me.lblPINText.Size = New System.Drawing.Size(166, 13)
        Me.lblPINText.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 163)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = ""
        '
        'lblNumberText
        '
        Me.lblNumberText.AutoEllipsis = True
        Me.lblNumberText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNumberText.Location = New System.Drawing.Point(116, 136)
        Me.lblNumberText.Name = "lblNumberText"
        Me.lblNumberText.Size = New System.Drawing.Size(166, 13)
        Me.lblNumberText.TabIndex = 21
        '
        'lblIMEIText
        '
        Me.lblIMEIText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblIMEIText.Location = New System.Drawing.Point(116, 110)
        Me.lblIMEIText.Name = "lblIMEIText"
        Me.lblIMEIText.Size = New System.Drawing.Size(166, 13)
        Me.lblIMEIText.TabIndex = 19
        '
        'lblSNtext
        '
        Me.lblSNtext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSNtext.Location = New System.Drawing.Point(116, 84)
        Me.lblSNtext.Name = "lblSNtext"
        Me.lblSNtext.Size = New System.Drawing.Size(166, 13)
        Me.lblSNtext.TabIndex = 18
        '
        'lblModelText
        '
        Me.lblModelText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblModelText.Location = New System.Drawing.Point(116, 58)
        Me.lblModelText.Name = "lblModelText"
        Me.lblModelText.Size = New System.Drawing.Size(166, 13)
        Me.lblModelText.TabIndex = 17
        '
        'lblManufacturerText
        '
        Me.lblManufacturerText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblManufacturerText.Location = New System.Drawing.Point(116, 31)
        Me.lblManufacturerText.Name = "lblManufacturerText"
        Me.lblManufacturerText.Size = New System.Drawing.Size(166, 13)
        Me.lblManufacturerText.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "CSQText"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "SN :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "ModelNumber :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "IMEIText"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(378, 272)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(558, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDiscover
        '
        Me.btnDiscover.Location = New System.Drawing.Point(208, 58)
        Me.btnDiscover.Name = "btnDiscover"
        Me.btnDiscover.Size = New System.Drawing.Size(117, 23)
        Me.btnDiscover.TabIndex = 3
        Me.btnDiscover.Text = "Device Detect"
        Me.btnDiscover.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "PIN"
        '
        'txtPIN
        '
        Me.txtPIN.Location = New System.Drawing.Point(118, 96)
        Me.txtPIN.MaxLength = 4
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPIN.Size = New System.Drawing.Size(84, 20)
        Me.txtPIN.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "SMS Center"
        '
        'cmbSMSCenter
        '
        Me.cmbSMSCenter.FormattingEnabled = True
        Me.cmbSMSCenter.Location = New System.Drawing.Point(118, 132)
        Me.cmbSMSCenter.Name = "cmbSMSCenter"
        Me.cmbSMSCenter.Size = New System.Drawing.Size(207, 21)
        Me.cmbSMSCenter.TabIndex = 5
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(468, 272)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 23)
        Me.btnTest.TabIndex = 8
        Me.btnTest.Text = "Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label7.Location = New System.Drawing.Point(115, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(227, 54)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "==============================================================" &
    "=======================================================0"
        '
        'cmbStorage
        '
        Me.cmbStorage.FormattingEnabled = True
        Me.cmbStorage.Items.AddRange(New Object() {"", "", "", "", ""})
        Me.cmbStorage.Location = New System.Drawing.Point(118, 218)
        Me.cmbStorage.Name = "cmbStorage"
        Me.cmbStorage.Size = New System.Drawing.Size(207, 21)
        Me.cmbStorage.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 222)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Save Location"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label15.Location = New System.Drawing.Point(115, 246)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(227, 54)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "==============================================================" &
    "=======================================================0"
        '
        'ModemSettingsForm
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(671, 322)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbStorage)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.cmbSMSCenter)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPIN)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnDiscover)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbPort)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ModemSettingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sensor Connector Setup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbPort As ComboBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents lblNumberText As Label
    Friend WithEvents lblIMEIText As Label
    Friend WithEvents lblSNtext As Label
    Friend WithEvents lblModelText As Label
    Friend WithEvents lblManufacturerText As Label
    Friend WithEvents btnDiscover As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents txtPIN As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents cmbSMSCenter As ComboBox
    Friend WithEvents btnTest As Button
    Friend WithEvents lblSMSCenterText As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lblPINText As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents lblCSQText As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbStorage As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
End Class
End Namespace
