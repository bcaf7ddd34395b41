Namespace hens
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeleteMessagesDlg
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkRemoveMessages = New System.Windows.Forms.CheckBox()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.IconBox = New System.Windows.Forms.PictureBox()
        Me.Panel = New System.Windows.Forms.Panel()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(73, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(238, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Are you SURE?  Do you really want to delete the message?"
        '
        'chkRemoveMessages
        '
        Me.chkRemoveMessages.AutoSize = True
        Me.chkRemoveMessages.Checked = True
        Me.chkRemoveMessages.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemoveMessages.Location = New System.Drawing.Point(76, 57)
        Me.chkRemoveMessages.Name = "chkRemoveMessages"
        Me.chkRemoveMessages.Size = New System.Drawing.Size(256, 17)
        Me.chkRemoveMessages.TabIndex = 1
        Me.chkRemoveMessages.Text = "Yes, I want to delete this message forever (check this)"
        Me.chkRemoveMessages.UseVisualStyleBackColor = True
        '
        'btnYes
        '
        Me.btnYes.Location = New System.Drawing.Point(181, 93)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(75, 23)
        Me.btnYes.TabIndex = 2
        Me.btnYes.Text = "Yes"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnNo.Location = New System.Drawing.Point(262, 93)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNo.TabIndex = 3
        Me.btnNo.Text = "No"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'IconBox
        '
        Me.IconBox.Location = New System.Drawing.Point(29, 34)
        Me.IconBox.Name = "IconBox"
        Me.IconBox.Size = New System.Drawing.Size(36, 36)
        Me.IconBox.TabIndex = 4
        Me.IconBox.TabStop = False
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel.Controls.Add(Me.IconBox)
        Me.Panel.Controls.Add(Me.Label1)
        Me.Panel.Controls.Add(Me.chkRemoveMessages)
        Me.Panel.Location = New System.Drawing.Point(-2, -12)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(409, 93)
        Me.Panel.TabIndex = 5
        '
        'DeleteMessagesDlg
        '
        Me.AcceptButton = Me.btnYes
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnNo
        Me.ClientSize = New System.Drawing.Size(349, 129)
        Me.Controls.Add(Me.Panel)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnYes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeleteMessagesDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Delete Messages Forever"
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents chkRemoveMessages As CheckBox
    Friend WithEvents btnYes As Button
    Friend WithEvents btnNo As Button
    Friend WithEvents IconBox As PictureBox
    Friend WithEvents Panel As Panel
End Class
End Namespace
