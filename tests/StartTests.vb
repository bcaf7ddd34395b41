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

    ''' <summary>Runs the start on a thread of its own, as the program's main thread.</summary>
    Private Shared Function StartProgram() As Thread
        Dim ui As New Thread(AddressOf 헢.Program.Main) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Return ui
    End Function

    <Fact>
    Public Sub StartShowsSplashThenMainWindowWithVersion()
        Dim version = 헢.VersionInfo.GetVersion()
        Dim ui = StartProgram()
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
    Public Sub AnErrorInAClickIsShownAndLoggedAndTheMainWindowStays()
        Dim task As New 헢.CampaignSender With {.Name = "error task"}
        task.CreateInDatabase()
        Dim message As New Common.SmsMessage With {.ModuleKey = "gsm", .ReceiverNumber = "600100995", .Content = "x", .ReserveTime = CStr(Now.AddDays(1)), .TaskId = task.Id}
        message.InitSend()
        Dim ui = StartProgram()
        Dim main As Form = Nothing
        Dim deadline = Date.Now.AddSeconds(60)
        While Date.Now < deadline AndAlso (main Is Nothing OrElse Not main.Visible)
            main = FindForm("GridForm")
            Thread.Sleep(20)
        End While
        ' Save runs while the program's database has none of its tables (its data folder points at an empty one).
        Dim saved = Common.DataFolder
        Dim log As String = Nothing
        Dim shown = AnswerMessages(Sub() main.Invoke(New Action(
            Sub()
                Using form As New 헢.SmsTaskForm With {.Id = task.Id}
                    form.Show(main)
                    form.chkChangeMessagesSettings.Checked = True
                    Common.DataFolder = IO.Path.Combine(IO.Path.GetTempPath(), "gateway-empty-" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
                    IO.Directory.CreateDirectory(Common.DataFolder)
                    Try
                        ClickThroughMessages(form.btnSave)
                        log = IO.File.ReadAllText(Common.LogFile)
                    Finally
                        Common.DataFolder = saved
                    End Try
                    Assert.True(form.Visible)
                End Using
            End Sub)))
        Assert.Single(shown)
        Assert.Contains("no such table", shown(0))
        Assert.Contains("Error: ", log)
        Assert.Contains("SQLiteException", log)
        Assert.True(CBool(main.Invoke(New Func(Of Boolean)(Function() main.Visible AndAlso Not main.IsDisposed))))
        main.Invoke(New Action(AddressOf main.Close))
        Assert.True(ui.Join(20000))
    End Sub

    <Fact>
    Public Sub SplashClosesRightAfterItIsShown()
        헢.SplashScreen.Show()
        헢.SplashScreen.Close()
        Dim deadline = Date.Now.AddSeconds(20)
        While Date.Now < deadline AndAlso FindForm("SplashForm") IsNot Nothing
            Thread.Sleep(50)
        End While
        Assert.Null(FindForm("SplashForm"))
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

Public Class StartedProgramTests
    ''' <summary>Runs an action with the program's data folder pointed at another folder.</summary>
    Private Shared Sub InFolder(folder As String, action As Action)
        Dim saved = Common.DataFolder
        Common.DataFolder = folder
        Try
            action()
        Finally
            Common.DataFolder = saved
        End Try
    End Sub

    <Fact>
    Public Sub SendLoopKeepsRunningInTheStartedProgram()
        UseTestDataFolder()
        ' The program runs in a process of its own, with its data folder under a new config folder.
        Dim config = IO.Path.Combine(IO.Path.GetTempPath(), "gateway-start-" & Guid.NewGuid().ToString("N"))
        Dim folder = IO.Path.Combine(config, "SMS Gateway") & IO.Path.DirectorySeparatorChar
        Dim queued As New List(Of Common.SmsMessage)
        InFolder(folder,
            Sub()
                IO.Directory.CreateDirectory(folder)
                헢.Program.CreateTables()
                For Each delay In {0, 8}
                    Dim message As New Common.SmsMessage With {.ModuleKey = "absent", .ReceiverNumber = "60010011" & delay, .Content = "x", .ReserveTime = CStr(Now.AddSeconds(delay))}
                    message.InitSend()
                    queued.Add(message)
                Next
            End Sub)
        Dim start As New ProcessStartInfo("mono", """" & GetType(헢.Program).Assembly.Location & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("XDG_CONFIG_HOME") = config
        Using program = Process.Start(start)
            Try
                Dim deadline = Date.Now.AddSeconds(60)
                Do
                    Threading.Thread.Sleep(500)
                    InFolder(folder, Sub() queued.ForEach(Sub(m) m.Load(m.MessageId)))
                Loop While queued.Any(Function(m) m.Status = Common.SmsMessage.States.Pending) AndAlso Date.Now < deadline AndAlso Not program.HasExited
                ' The second message is due only after the loop's first round: both were tried.
                Assert.All(queued, Sub(m) Assert.Equal(Common.SmsMessage.States.Failed, m.Status))
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
