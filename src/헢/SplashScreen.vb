Imports System.Threading

Namespace 헢
Public NotInheritable Class SplashScreen
    Private Shared splash As SplashForm
    Private Shared readyEvent As ManualResetEvent

    ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' MAIN ENTRY POINT FOR SPLASH SCREEN
    ' Calling Show() creates the thread and the window of this class.
    ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub New()
        ' No one can create a SplashScreen object from outside.
    End Sub
    Public Shared Sub Show()
        ' Make sure it's only launched once.
        If readyEvent IsNot Nothing Then
            Return
        End If
        readyEvent = New ManualResetEvent(False)
        ' Next statement launches the splash form in
        ' another worker thread. It will run in parallel with current
        ' thread (to the end of current procedure) - provided current thread
        ' has exited to the Message Loop, otherwise it runs up to
        ' the first WaitOne() call. 
        Task.Factory.StartNew(New Action(AddressOf ShowThread))
        ' Wait for the SplashScreen thread to set the event
        ' That inform us that its window handle is created.
        ' We need a handle to be able to use Invoke() method.
        readyEvent.WaitOne()
    End Sub

    ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' CLOSE SPLASH SCREEN
    ' Note: to avoid CrossThreadException, call it by:
    '       SplashScreen.Close()
    ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Shared Sub Close()
        If splash IsNot Nothing Then
            splash.Invoke(New Action(AddressOf CloseThread))
        End If
    End Sub

    ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' MAIN ENTRY WHEN IT RUN IN WORKER THREAD
    ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Shared Sub ShowThread()
        splash = New SplashForm
        ' The window handle is made here, before the event is set, so that Close can Invoke at once.
        Dim handle = splash.Handle
        '*** This is important to set ***
        ' This event makes the main thread know that this thread is running.
        ' Especially known that its window handle is created.
        readyEvent.Set()
        splash.ShowDialog()
        If splash IsNot Nothing Then splash.BringToFront()
    End Sub

    ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' MAIN CLOSING ENTRY  FOR SPLASH WHEN IT RUNS IN WORKER THREAD
    ' Note: that creator thread is allowed to access SplashScreen
    '       control (close()), because handle is created from that thread.
    ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Shared Sub CloseThread()
        Thread.Sleep(1000)
        splash.Close()
        splash = Nothing
        readyEvent.Dispose()
        readyEvent = Nothing
    End Sub
End Class
End Namespace
