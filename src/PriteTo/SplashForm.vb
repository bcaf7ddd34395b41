Namespace PriteTo
Public NotInheritable Class SplashForm
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub SplashForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Version.Text = String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
    End Sub
    ''' <summary>
    ''' Every close request is cancelled and starts the fade; the form only goes away through
    ''' Dispose in the tick handler.
    ''' </summary>
    Private Sub SplashForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        FadeoutTimer.Enabled = True
        e.Cancel = True
    End Sub
    Private Sub FadeoutTimer_Tick(sender As Object, e As System.EventArgs) Handles FadeoutTimer.Tick
        ' At 0.06 per 30 ms tick, full opacity fades out in roughly half a second.
        Me.Opacity -= 0.06
        If Me.Opacity = 0 Then Me.Dispose()
    End Sub
End Class
End Namespace
