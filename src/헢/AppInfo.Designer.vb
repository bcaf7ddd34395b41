Namespace 헢
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppInfo))
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelCaption1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(41, 263)
        Me.Label19.Name = Global.App.ResourceStrings.AppInfo_USER_ACCOUNT_CONTROL_bez
        Me.Label19.Size = New System.Drawing.Size(243, 13)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = Global.App.ResourceStrings.AppInfo_User_Account_Control
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(41, 242)
        Me.lblVersion.Name = Global.App.ResourceStrings.AppInfo_Version_BEZ_22
        Me.lblVersion.Size = New System.Drawing.Size(58, 13)
        Me.lblVersion.TabIndex = 17
        Me.lblVersion.Text = Global.App.ResourceStrings.AppInfo_Version
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(41, 294)
        Me.Label1.Name = Global.App.ResourceStrings.AppInfo_Copyright
        Me.Label1.Size = New System.Drawing.Size(227, 36)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = Global.App.ResourceStrings.AppInfo_Supported_by
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(44, 333)
        Me.Button1.Name = Global.App.ResourceStrings.AppInfo_OK
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = Global.App.ResourceStrings.OkText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(Global.헢.ImageResources.AppInfoPicture, System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(98, 24)
        Me.PictureBox1.Name = Global.App.ResourceStrings.AppInfo_PictureBox1
        Me.PictureBox1.Size = New System.Drawing.Size(137, 141)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LabelCaption1
        '
        Me.LabelCaption1.AutoSize = True
        Me.LabelCaption1.Font = New System.Drawing.Font(Global.App.ResourceStrings.AppInfo_Font_Leelawadee_Bold_Italic, 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelCaption1.ForeColor = System.Drawing.Color.White
        Me.LabelCaption1.Location = New System.Drawing.Point(28, 175)
        Me.LabelCaption1.Name = Global.App.ResourceStrings.AppInfo_LabelCaption1
        Me.LabelCaption1.Size = New System.Drawing.Size(175, 65)
        Me.LabelCaption1.TabIndex = 21
        Me.LabelCaption1.Text = Global.App.ResourceStrings.AppInfo_Caption
        '
        'AppInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Indigo
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(343, 392)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelCaption1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(Global.App.ResourceStrings.AppInfo_Icon_1), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Global.App.ResourceStrings.AppInfo_AppInfo_1
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.App.ResourceStrings._AppInfo_Text
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LabelCaption1 As System.Windows.Forms.Label
End Class
End Namespace
