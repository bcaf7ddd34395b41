Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>Test helpers: a private data folder, form controls by name, clicks and message boxes.</summary>
Public Module Helpers
    Private ReadOnly Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Points the program's data folder at a new empty folder, once per test run.</summary>
    Public Sub UseTestDataFolder()
        If Common.DataFolder.Contains("gateway-tests") Then Return
        Dim folder = Path.Combine(Path.GetTempPath(), "gateway-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Common.DataFolder = folder & Path.DirectorySeparatorChar
        헢.Program.CreateTables()
    End Sub

    ''' <summary>A control or component of a form, by its field name.</summary>
    Public Function Ctl(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, Flags).GetValue(owner), T)
    End Function

    ''' <summary>Raises the Click event of a button or menu item, as a user's click does.</summary>
    Public Sub Click(owner As Object, name As String)
        Dim target = Ctl(Of Object)(owner, name)
        target.GetType().GetMethod("OnClick", Flags, Nothing, {GetType(EventArgs)}, Nothing).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs one round of the main window's send loop and waits for its end.</summary>
    Public Sub RunSendLoop(main As 헢.GridForm)
        main.TimerSMS.Stop()
        ' The worker reports to the thread pool here: the test thread runs no message loop.
        SynchronizationContext.SetSynchronizationContext(New SynchronizationContext())
        main.WorkerSMS.RunWorkerAsync()
        Dim deadline = Date.Now.AddSeconds(60)
        While main.WorkerSMS.IsBusy AndAlso Date.Now < deadline
            Thread.Sleep(50)
        End While
        Assert.False(main.WorkerSMS.IsBusy)
    End Sub

    ''' <summary>
    ''' Clicks the control with a left button down and up sent through the window's message handling
    ''' (Mono's XplatUI), the way a user's click reaches it, so that an error goes where WinForms sends it.
    ''' </summary>
    Public Sub ClickThroughMessages(target As Control)
        Dim forms = GetType(Control).Assembly
        Dim msg = forms.GetType("System.Windows.Forms.Msg")
        Dim send = forms.GetType("System.Windows.Forms.XplatUI").GetMethod("SendMessage", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Dim point As New IntPtr((5 << 16) Or 5)
        send.Invoke(Nothing, {target.Handle, [Enum].ToObject(msg, &H201), New IntPtr(1), point})
        send.Invoke(Nothing, {target.Handle, [Enum].ToObject(msg, &H202), IntPtr.Zero, point})
    End Sub

    ''' <summary>The visible open forms (empty while another thread changes the list).</summary>
    Private Function VisibleForms() As List(Of Form)
        Try
            Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        Catch ex As InvalidOperationException
            Return New List(Of Form)
        End Try
    End Function

    ''' <summary>Runs the action while another thread calls watch every 20 ms, until watch answers True.</summary>
    Public Sub WhileWatching(action As Action, watch As Func(Of Boolean))
        Dim done = False
        Dim watcher As New Thread(
            Sub()
                While Not done AndAlso Not watch()
                    Thread.Sleep(20)
                End While
            End Sub) With {.IsBackground = True}
        watcher.Start()
        Try
            action()
        Finally
            done = True
            watcher.Join()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the action and answers every message box, file dialog and input box it shows; returns the message boxes' texts.
    ''' </summary>
    Public Function AnswerMessages(action As Action, Optional answer As DialogResult = DialogResult.OK, Optional fileName As String = Nothing, Optional input As String = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New HashSet(Of Form)
        WhileWatching(action,
            Function()
                Dim forms = VisibleForms().Where(Function(f) Not answered.Contains(f)).ToList()
                For Each box In forms.Where(Function(f) f.GetType().Name = "MessageBoxForm")
                    answered.Add(box)
                    SyncLock texts
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", Flags).GetValue(box)))
                    End SyncLock
                    box.BeginInvoke(New Action(Sub() box.DialogResult = answer))
                Next
                ' A file dialog is answered with the given file, as a user types it and presses Open.
                For Each box In forms.Where(Function(f) f.GetType().Name = "DialogForm")
                    answered.Add(box)
                    Dim dialog = box.GetType().GetField("owner", Flags).GetValue(box)
                    box.BeginInvoke(New Action(
                        Sub()
                            CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dialog), ComboBox).Text = fileName
                            CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(dialog), Button).PerformClick()
                        End Sub))
                Next
                ' An input box (a plain form) is answered with the given text and OK.
                For Each box In forms.Where(Function(f) f.GetType() Is GetType(Form))
                    answered.Add(box)
                    box.BeginInvoke(New Action(
                        Sub()
                            box.Controls.OfType(Of TextBox)().First().Text = input
                            CType(box.AcceptButton, Button).PerformClick()
                        End Sub))
                Next
                Return False
            End Function)
        Return texts
    End Function

    ''' <summary>Runs the action; when it shows a form of type T, inspects it and closes it.</summary>
    Public Sub InspectDialog(Of T As Form)(action As Action, inspect As Action(Of T))
        WhileWatching(action,
            Function()
                Dim found = VisibleForms().OfType(Of T)().FirstOrDefault()
                If found Is Nothing Then Return False
                found.Invoke(New Action(Sub()
                                            inspect(found)
                                            found.Close()
                                        End Sub))
                Return True
            End Function)
    End Sub
End Module

Public Module Servers
    ''' <summary>A free TCP port on loopback.</summary>
    Public Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Return port
    End Function
End Module
