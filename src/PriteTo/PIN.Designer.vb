Namespace PriteTo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PIN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PIN))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbDevice = New System.Windows.Forms.ComboBox()
        Me.chkRemovePIN = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtCurrentPIN = New System.Windows.Forms.MaskedTextBox()
        Me.txtNewPIN = New System.Windows.Forms.MaskedTextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "기기 이름 :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "이전 비밀번 :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "새 비밀번 :"
        '
        'cmbDevice
        '
        Me.cmbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDevice.FormattingEnabled = True
        Me.cmbDevice.Location = New System.Drawing.Point(103, 23)
        Me.cmbDevice.Name = "cmbDevice"
        Me.cmbDevice.Size = New System.Drawing.Size(159, 21)
        Me.cmbDevice.TabIndex = 1
        '
        'chkRemovePIN
        '
        Me.chkRemovePIN.AutoSize = True
        Me.chkRemovePIN.Location = New System.Drawing.Point(182, 88)
        Me.chkRemovePIN.Name = "chkRemovePIN"
        Me.chkRemovePIN.Size = New System.Drawing.Size(72, 17)
        Me.chkRemovePIN.TabIndex = 4
        Me.chkRemovePIN.Text = "비밀번 제거"
        Me.chkRemovePIN.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(63, 136)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(154, 136)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "취소"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtCurrentPIN
        '
        Me.txtCurrentPIN.Location = New System.Drawing.Point(103, 56)
        Me.txtCurrentPIN.Mask = "0000"
        Me.txtCurrentPIN.Name = "txtCurrentPIN"
        Me.txtCurrentPIN.PromptChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtCurrentPIN.Size = New System.Drawing.Size(69, 20)
        Me.txtCurrentPIN.TabIndex = 2
        Me.txtCurrentPIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCurrentPIN.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtNewPIN
        '
        Me.txtNewPIN.Location = New System.Drawing.Point(103, 86)
        Me.txtNewPIN.Mask = "0000"
        Me.txtNewPIN.Name = "txtNewPIN"
        Me.txtNewPIN.PromptChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtNewPIN.Size = New System.Drawing.Size(69, 20)
        Me.txtNewPIN.TabIndex = 3
        Me.txtNewPIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNewPIN.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'PIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(296, 187)
        Me.Controls.Add(Me.txtNewPIN)
        Me.Controls.Add(Me.txtCurrentPIN)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.chkRemovePIN)
        Me.Controls.Add(Me.cmbDevice)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PIN"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "비밀번 변경"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbDevice As System.Windows.Forms.ComboBox
    Friend WithEvents chkRemovePIN As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtCurrentPIN As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtNewPIN As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
