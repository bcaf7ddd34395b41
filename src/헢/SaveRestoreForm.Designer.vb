Namespace 헢
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveRestoreForm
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkCopyLogs = New System.Windows.Forms.CheckBox()
        Me.chkCopyDevices = New System.Windows.Forms.CheckBox()
        Me.chkCopySettings = New System.Windows.Forms.CheckBox()
        Me.chkCopyDB = New System.Windows.Forms.CheckBox()
        Me.btnCopyBrowse = New System.Windows.Forms.Button()
        Me.txtSaveFile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.chkRestoreLogs = New System.Windows.Forms.CheckBox()
        Me.chkRestoreDevices = New System.Windows.Forms.CheckBox()
        Me.chkRestoreSettings = New System.Windows.Forms.CheckBox()
        Me.chkRestoreDB = New System.Windows.Forms.CheckBox()
        Me.btnRestoreBrowse = New System.Windows.Forms.Button()
        Me.txtRestoreFile = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(386, 237)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnSave)
        Me.TabPage1.Controls.Add(Me.chkCopyLogs)
        Me.TabPage1.Controls.Add(Me.chkCopyDevices)
        Me.TabPage1.Controls.Add(Me.chkCopySettings)
        Me.TabPage1.Controls.Add(Me.chkCopyDB)
        Me.TabPage1.Controls.Add(Me.btnCopyBrowse)
        Me.TabPage1.Controls.Add(Me.txtSaveFile)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(378, 211)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Save"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(144, 166)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 23)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkCopyLogs
        '
        Me.chkCopyLogs.AutoSize = True
        Me.chkCopyLogs.Location = New System.Drawing.Point(56, 130)
        Me.chkCopyLogs.Name = "chkCopyLogs"
        Me.chkCopyLogs.Size = New System.Drawing.Size(46, 17)
        Me.chkCopyLogs.TabIndex = 6
        Me.chkCopyLogs.Text = "Logs"
        Me.chkCopyLogs.UseVisualStyleBackColor = True
        '
        'chkCopyDevices
        '
        Me.chkCopyDevices.AutoSize = True
        Me.chkCopyDevices.Location = New System.Drawing.Point(56, 107)
        Me.chkCopyDevices.Name = "chkCopyDevices"
        Me.chkCopyDevices.Size = New System.Drawing.Size(131, 17)
        Me.chkCopyDevices.TabIndex = 5
        Me.chkCopyDevices.Text = "List of Monitor devices"
        Me.chkCopyDevices.UseVisualStyleBackColor = True
        '
        'chkCopySettings
        '
        Me.chkCopySettings.AutoSize = True
        Me.chkCopySettings.Location = New System.Drawing.Point(56, 84)
        Me.chkCopySettings.Name = "chkCopySettings"
        Me.chkCopySettings.Size = New System.Drawing.Size(119, 17)
        Me.chkCopySettings.TabIndex = 4
        Me.chkCopySettings.Text = "Program Settings file"
        Me.chkCopySettings.UseVisualStyleBackColor = True
        '
        'chkCopyDB
        '
        Me.chkCopyDB.AutoSize = True
        Me.chkCopyDB.Checked = True
        Me.chkCopyDB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCopyDB.Location = New System.Drawing.Point(56, 61)
        Me.chkCopyDB.Name = "chkCopyDB"
        Me.chkCopyDB.Size = New System.Drawing.Size(290, 17)
        Me.chkCopyDB.TabIndex = 3
        Me.chkCopyDB.Text = "Monitors Database containing latest status and current activities"
        Me.chkCopyDB.UseVisualStyleBackColor = True
        '
        'btnCopyBrowse
        '
        Me.btnCopyBrowse.Location = New System.Drawing.Point(288, 21)
        Me.btnCopyBrowse.Name = "btnCopyBrowse"
        Me.btnCopyBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnCopyBrowse.TabIndex = 2
        Me.btnCopyBrowse.Text = "Browse"
        Me.btnCopyBrowse.UseVisualStyleBackColor = True
        '
        'txtSaveFile
        '
        Me.txtSaveFile.Location = New System.Drawing.Point(56, 23)
        Me.txtSaveFile.Name = "txtSaveFile"
        Me.txtSaveFile.Size = New System.Drawing.Size(226, 20)
        Me.txtSaveFile.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "File"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnRestore)
        Me.TabPage2.Controls.Add(Me.chkRestoreLogs)
        Me.TabPage2.Controls.Add(Me.chkRestoreDevices)
        Me.TabPage2.Controls.Add(Me.chkRestoreSettings)
        Me.TabPage2.Controls.Add(Me.chkRestoreDB)
        Me.TabPage2.Controls.Add(Me.btnRestoreBrowse)
        Me.TabPage2.Controls.Add(Me.txtRestoreFile)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(378, 211)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Restore"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(144, 166)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(96, 23)
        Me.btnRestore.TabIndex = 7
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'chkRestoreLogs
        '
        Me.chkRestoreLogs.AutoSize = True
        Me.chkRestoreLogs.Location = New System.Drawing.Point(56, 130)
        Me.chkRestoreLogs.Name = "chkRestoreLogs"
        Me.chkRestoreLogs.Size = New System.Drawing.Size(46, 17)
        Me.chkRestoreLogs.TabIndex = 6
        Me.chkRestoreLogs.Text = "Logs"
        Me.chkRestoreLogs.UseVisualStyleBackColor = True
        '
        'chkRestoreDevices
        '
        Me.chkRestoreDevices.AutoSize = True
        Me.chkRestoreDevices.Location = New System.Drawing.Point(56, 107)
        Me.chkRestoreDevices.Name = "chkRestoreDevices"
        Me.chkRestoreDevices.Size = New System.Drawing.Size(131, 17)
        Me.chkRestoreDevices.TabIndex = 5
        Me.chkRestoreDevices.Text = "List of Monitor devices"
        Me.chkRestoreDevices.UseVisualStyleBackColor = True
        '
        'chkRestoreSettings
        '
        Me.chkRestoreSettings.AutoSize = True
        Me.chkRestoreSettings.Location = New System.Drawing.Point(56, 84)
        Me.chkRestoreSettings.Name = "chkRestoreSettings"
        Me.chkRestoreSettings.Size = New System.Drawing.Size(119, 17)
        Me.chkRestoreSettings.TabIndex = 4
        Me.chkRestoreSettings.Text = "Program Settings file"
        Me.chkRestoreSettings.UseVisualStyleBackColor = True
        '
        'chkRestoreDB
        '
        Me.chkRestoreDB.AutoSize = True
        Me.chkRestoreDB.Location = New System.Drawing.Point(56, 61)
        Me.chkRestoreDB.Name = "chkRestoreDB"
        Me.chkRestoreDB.Size = New System.Drawing.Size(190, 17)
        Me.chkRestoreDB.TabIndex = 3
        Me.chkRestoreDB.Text = "Monitors Status and Activity File"
        Me.chkRestoreDB.UseVisualStyleBackColor = True
        '
        'btnRestoreBrowse
        '
        Me.btnRestoreBrowse.Location = New System.Drawing.Point(288, 21)
        Me.btnRestoreBrowse.Name = "btnRestoreBrowse"
        Me.btnRestoreBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnRestoreBrowse.TabIndex = 2
        Me.btnRestoreBrowse.Text = "Browse"
        Me.btnRestoreBrowse.UseVisualStyleBackColor = True
        '
        'txtRestoreFile
        '
        Me.txtRestoreFile.Location = New System.Drawing.Point(56, 23)
        Me.txtRestoreFile.Name = "txtRestoreFile"
        Me.txtRestoreFile.Size = New System.Drawing.Size(226, 20)
        Me.txtRestoreFile.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "File"
        '
        'SaveRestoreForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(411, 266)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "혳"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save Restore"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkCopyLogs As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyDevices As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopySettings As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyDB As System.Windows.Forms.CheckBox
    Friend WithEvents btnCopyBrowse As System.Windows.Forms.Button
    Friend WithEvents txtSaveFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents chkRestoreLogs As System.Windows.Forms.CheckBox
    Friend WithEvents chkRestoreDevices As System.Windows.Forms.CheckBox
    Friend WithEvents chkRestoreSettings As System.Windows.Forms.CheckBox
    Friend WithEvents chkRestoreDB As System.Windows.Forms.CheckBox
    Friend WithEvents btnRestoreBrowse As System.Windows.Forms.Button
    Friend WithEvents txtRestoreFile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
