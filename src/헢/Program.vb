Namespace 헢
    ''' <summary>
    ''' The start: shows the splash, builds the main window and runs the message loop.
    ''' </summary>
    Public Module Program
        <STAThread>
        Public Sub Main()
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            ' The main thread makes the first control: the splash is made on another thread, and Mono
            ' hands every BackgroundWorker event to the thread that made the first control.
            Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
            IO.Directory.CreateDirectory(ApplicationData)
            ApplyPendingRestore()
            Common.LoadSettings()
            SplashScreen.Show()
            DeviceManager.LoadOperators()
            Try
                DeviceManager.LoadDevices()
            Catch ex As Exception
                ' Reading a modem's details can fail; the devices stay loaded with their stored values.
                Common.WriteLog("Devices: " & ex.Message)
            End Try
            CreateTables()
            web.SoMail.xVariables.License.트라이얼여부확인()
            If CBool(If(gc_Setup(m_설정.API_USE), False)) Then HttpApi.Initialize()
            Dim mainForm As New GridForm
            AddHandler mainForm.Shown, Sub() SplashScreen.Close()
            ' As on Windows, also under Mono: the main loop ends once the main window is gone, also
            ' when Application.Exit or Restart closed it from a modal dialog (which ends only the
            ' dialog's loop there); and an error that escapes an event handler is shown and logged.
            Dim context As New ApplicationContext(mainForm)
            Dim endWithMainWindow As EventHandler = Sub()
                                                        If Not mainForm.IsDisposed Then Return
                                                        context.MainForm = Nothing
                                                        Application.ExitThread()
                                                    End Sub
            AddHandler Application.Idle, endWithMainWindow
            AddHandler Application.ThreadException, AddressOf ShowError
            Application.Run(context)
            RemoveHandler Application.ThreadException, AddressOf ShowError
            RemoveHandler Application.Idle, endWithMainWindow
            HttpApi.Dispose()
        End Sub

        ''' <summary>Shows and logs an error that escaped an event handler; the program goes on.</summary>
        Private Sub ShowError(sender As Object, e As Threading.ThreadExceptionEventArgs)
            Common.WriteLog("Error: " & e.Exception.ToString())
            MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
        End Sub

        ''' <summary>Creates the program's own tables where they are missing.</summary>
        Public Sub CreateTables()
            Common.SmsMessage.CreateTable()
            CampaignSender.CreateTable()
            GroupTable.CreateTable()
            이벤트액션정보.CreateTable()
            DBManager.ACTIVE.CreateTables()
        End Sub
    End Module
End Namespace
