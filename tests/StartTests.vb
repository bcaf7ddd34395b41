Imports System.Threading

Public Class StartTests
    Public Sub New()
        UseTestDataFolder()
    End Sub

    Private Shared Function FindForm(name As String) As Form
        Try
            Return Application.OpenForms.Cast(Of Form)().ToList().FirstOrDefault(Function(f) f.Name = name)
        Catch ex As InvalidOperationException
            Return Nothing ' the collection changed while it was read; the caller polls again
        End Try
    End Function

    <Fact>
    Public Sub StartShowsSplashThenMainWindowWithVersion()
        Dim version = 헢.VersionInfo.GetVersion()
        Dim ui As New Thread(AddressOf 헢.Program.Main) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Dim splashText As String = Nothing, main As Form = Nothing
        Dim deadline = Date.Now.AddSeconds(60)
        While Date.Now < deadline AndAlso (main Is Nothing OrElse splashText Is Nothing)
            Dim splash = FindForm("SplashForm")
            If splash IsNot Nothing AndAlso Not splash.Controls("Version").Text.Contains("{0}") Then splashText = splash.Controls("Version").Text
            Dim grid = FindForm("GridForm")
            If grid IsNot Nothing AndAlso grid.Visible Then main = grid
            Thread.Sleep(20)
        End While
        Assert.NotNull(splashText)
        Assert.Contains(version, splashText)
        Assert.NotNull(main)
        Assert.Contains(version, main.Controls.Find("LabelCaption2", True)(0).Text)
        ' The send loop keeps running: two messages queued one after the other are both tried.
        For Each number In {"600100111", "600100112"}
            Dim message As New Common.SmsMessage With {.ModuleKey = "absent", .ReceiverNumber = number, .Content = "x", .ReserveTime = CStr(Now)}
            message.InitSend()
            Dim waitUntil = Date.Now.AddSeconds(30)
            Do
                Thread.Sleep(200)
                message.Load(message.MessageId)
            Loop While message.Status = Common.SmsMessage.States.Pending AndAlso Date.Now < waitUntil
            Assert.Equal(Common.SmsMessage.States.Failed, message.Status)
        Next
        ' The splash goes away once the main window is shown.
        deadline = Date.Now.AddSeconds(20)
        While Date.Now < deadline AndAlso FindForm("SplashForm") IsNot Nothing
            Thread.Sleep(50)
        End While
        Assert.Null(FindForm("SplashForm"))
        main.Invoke(New Action(AddressOf main.Close))
        Assert.True(ui.Join(20000))
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndIcon()
        Using about As New 헢.AppInfo
            about.Show()
            Assert.Equal("Version " & 헢.VersionInfo.GetVersion(), about.Controls.Find("lblVersion", True)(0).Text)
            Assert.NotNull(about.Icon)
        End Using
    End Sub
End Class
