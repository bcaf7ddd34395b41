Namespace 헢
    ''' <summary>
    ''' The start: shows the splash, builds the main window and runs the message loop.
    ''' </summary>
    Public Module Program
        <STAThread>
        Public Sub Main()
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            ApplyPendingRestore()
            Common.LoadSettings()
            SplashScreen.Show()
            Dim mainForm As New GridForm
            AddHandler mainForm.Shown, Sub() SplashScreen.Close()
            Application.Run(mainForm)
        End Sub
    End Module
End Namespace
