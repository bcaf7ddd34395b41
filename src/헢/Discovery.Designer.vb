Namespace 헢
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Discovery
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
        Me.listDisovery = New System.Windows.Forms.ListView()
        Me.Port = New System.Windows.Forms.ColumnHeader()
        Me.Manufacturer = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.DiscoveryWorker = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'listDisovery
        '
        Me.listDisovery.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Port, Me.Manufacturer})
        Me.listDisovery.FullRowSelect = True
        Me.listDisovery.GridLines = True
        Me.listDisovery.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.listDisovery.Location = New System.Drawing.Point(12, 12)
        Me.listDisovery.MultiSelect = False
        Me.listDisovery.Name = "listDisovery"
        Me.listDisovery.Size = New System.Drawing.Size(560, 208)
        Me.listDisovery.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.listDisovery.TabIndex = 0
        Me.listDisovery.UseCompatibleStateImageBehavior = False
        Me.listDisovery.View = System.Windows.Forms.View.Details
        '
        'Manufacturer
        '
        Me.Manufacturer.Width = 430
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 233)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Discovery Progress:"
        '
        'txtStatus
        '
        Me.txtStatus.Enabled = False
        Me.txtStatus.Location = New System.Drawing.Point(123, 230)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(449, 20)
        Me.txtStatus.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(253, 268)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'DiscoveryWorker
        '
        Me.DiscoveryWorker.WorkerReportsProgress = True
        Me.DiscoveryWorker.WorkerSupportsCancellation = True
        '
        'Discovery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(584, 310)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.listDisovery)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Discovery"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Quectel Modem Discovery"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents listDisovery As ListView
    Friend WithEvents Port As ColumnHeader
    Friend WithEvents Manufacturer As ColumnHeader
    Friend WithEvents Label1 As Label
    Friend WithEvents txtStatus As TextBox
    Friend WithEvents btnClose As Button
    Friend WithEvents DiscoveryWorker As System.ComponentModel.BackgroundWorker

End Class
End Namespace
