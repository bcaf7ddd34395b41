Namespace 헢
Public Class AppInfo
    Private Sub AppInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The label text is the resource prefix followed directly by the version text, so any
        ' separator must be part of the prefix string.
        lblVersion.Text = App.ResourceStrings.AppInfo_Version_Label & VersionInfo.GetVersion()
    End Sub
    Private Sub AppInfo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the dialog.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        MyBase.Dispose()
    End Sub
End Class
End Namespace
