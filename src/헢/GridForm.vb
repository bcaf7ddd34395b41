' Runs the main window of an SMS sending tool: a borderless form with its own title bar dragging,
' edge resizing and tray minimising, plus tabs for stored messages, send tasks, auto-reply rules,
' phonebook groups and contacts, and the log file. A timer starts a background worker each tick
' when it is idle; the worker sends every due message through its device's modem from the pool,
' records the outcome and reports progress, which the UI thread turns into status text and tray
' balloons. The lastRefresh stamp links FillMessages to the timer's optional auto-refresh, and
' isMaximized is shared by the maximise button, tray restore, title dragging and WndProc. On load
' the device, task, rule and phonebook lists are filled before the filters are reset and the
' messages listed, and only then does the timer start. Most edit dialogs are modal, and the
' matching list is reloaded after each one closes.
Imports ExcelDataReader
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Drawing.Text

Namespace 헢
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class GridForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' True from a left press on the title bar until the button is released; while set, each
        ''' mouse move repositions the window.
        ''' </summary>
        Private isDragging As Boolean
        ''' <summary>
        ''' Set by WndProc to whether the cursor lies in the 6-pixel resize band along the right or
        ''' bottom edge.
        ''' </summary>
        Private isResizing As Boolean
        Private customFonts As PrivateFontCollection
        Private installedFonts As InstalledFontCollection
        ''' <summary>
        ''' Cursor position relative to the window's top-left corner at the moment of the press,
        ''' kept fixed during the drag so the window follows the cursor without jumping.
        ''' </summary>
        Private dragOffset As Point
        ''' <summary>
        ''' Tracks the maximise toggle separately from WindowState, which reads Minimized while the
        ''' window is in the tray; restoring from the tray uses it, and it blocks dragging and edge
        ''' resizing while maximised.
        ''' </summary>
        Private isMaximized As Boolean
        ''' <summary>
        ''' Win32 hit-test message and answers: returning one of the HT values from WM_NCHITTEST
        ''' makes Windows treat that point as the bottom-right corner, bottom edge or right edge and
        ''' carry out the resize itself.
        ''' </summary>
        Private Const WM_NCHITTEST As Int32 = 132
        Private Const HTBOTTOMRIGHT As Int32 = 17
        Private Const HTBOTTOM As Int32 = 15
        Private Const HTRIGHT As Int32 = 11
        ''' <summary>
        ''' Win32 non-client left-button-down message and the caption hit-test code.
        ''' </summary>
        Public Const WM_NCLBUTTONDOWN As Int32 = 161
        Public Const HT_CAPTION As Int32 = 2

        Private components As System.ComponentModel.IContainer
        ''' <summary>
        ''' The handlers below bind to these controls through Handles clauses, so renaming a control
        ''' means changing every Handles clause that names it.
        ''' </summary>
        Friend WithEvents TabControl As TabControl
        Friend WithEvents tabMessages As TabPage
        Friend WithEvents gridSMS As DataGridView
        Friend WithEvents tabAutoReplies As TabPage
        Friend WithEvents datFrom As DateTimePicker
        Friend WithEvents Label1 As Label
        Friend WithEvents timeFrom As DateTimePicker
        Friend WithEvents btnFilter As Button
        Friend WithEvents cmbRecipient As ComboBox
        Friend WithEvents Label4 As Label
        Friend WithEvents cmbDevice As ComboBox
        Friend WithEvents Label3 As Label
        Friend WithEvents Label2 As Label
        Friend WithEvents timeTo As DateTimePicker
        Friend WithEvents datTo As DateTimePicker
        Friend WithEvents numRefresh As NumericUpDown
        Friend WithEvents chkRefresh As CheckBox
        Friend WithEvents btnRefresh As Button
        Friend WithEvents btnSendSheet As Button
        Friend WithEvents btnSendAddressbook As Button
        Friend WithEvents Label5 As Label
        Friend WithEvents btnSendSingle As Button
        Friend WithEvents cmbStatus As ComboBox
        Friend WithEvents Label6 As Label
        Friend WithEvents gridRules As DataGridView
        Friend WithEvents cmbType As ComboBox
        Friend WithEvents Label7 As Label
        Friend WithEvents tabLog As TabPage
        Friend WithEvents btnExport As Button
        Friend WithEvents statusLabel As ToolStripStatusLabel
        Friend WithEvents statusProgress As ToolStripProgressBar
        Friend WithEvents btnRuleProperties As Button
        Friend WithEvents btnDeleteRule As Button
        Friend WithEvents btnNewRule As Button
        Friend WithEvents MenuBar As MenuStrip
        Friend WithEvents HelpMenu As ToolStripMenuItem
        Friend WithEvents TopicsMenu As ToolStripMenuItem
        Friend WithEvents HelpdeskMenu As ToolStripMenuItem
        Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
        Friend WithEvents LicenseMenu As ToolStripMenuItem
        Friend WithEvents AboutMenu As ToolStripMenuItem
        Friend WithEvents NotifyIcon As NotifyIcon
        Friend WithEvents cmbSender As ComboBox
        Friend WithEvents Label8 As Label
        Friend WithEvents menuGridSMS As ContextMenuStrip
        Friend WithEvents menuDelete As ToolStripMenuItem
        Friend WithEvents menuSendAgain As ToolStripMenuItem
        Friend WithEvents menuProperties As ToolStripMenuItem
        Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
        Friend WithEvents btnReset As Button
        Friend WithEvents WorkerSMS As System.ComponentModel.BackgroundWorker
        Friend WithEvents TimerSMS As System.Windows.Forms.Timer
        Friend WithEvents txtLog As TextBox
        Friend WithEvents btnGetLog As Button
        Friend WithEvents menuReply As ToolStripMenuItem
        Friend WithEvents Column1 As DataGridViewTextBoxColumn
        Friend WithEvents colRuleName As DataGridViewTextBoxColumn
        Friend WithEvents colPriority As DataGridViewTextBoxColumn
        Friend WithEvents colFlag As DataGridViewTextBoxColumn
        Friend WithEvents colConditions As DataGridViewTextBoxColumn
        Friend WithEvents colResponse As DataGridViewTextBoxColumn
        Friend WithEvents colActive As DataGridViewTextBoxColumn
        Friend WithEvents Panel1 As Panel
        Friend WithEvents PictureBox1 As PictureBox
        Friend WithEvents LabelCaption2 As Label
        Friend WithEvents LabelCaption1 As Label
        Friend WithEvents NarzędziaToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ZmianaPINuToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents KonfiguracjaNumeruKartySIMToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents KopiaZapasowaToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents SprawdźAktualizacjeToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents UpdateCheck As System.Windows.Forms.Timer
        Friend WithEvents UpdateCheckWorker As System.ComponentModel.BackgroundWorker
        ''' <summary>
        ''' Columns of the messages grid; FillMessages binds grid columns to the search result by
        ''' position, and SelectedMessage and menuDelete read cells through these columns' indexes.
        ''' </summary>
        Friend WithEvents Kierunek As DataGridViewTextBoxColumn
        Friend WithEvents Id As DataGridViewTextBoxColumn
        Friend WithEvents Typ As DataGridViewTextBoxColumn
        Friend WithEvents Data As DataGridViewTextBoxColumn
        Friend WithEvents Urządzenie As DataGridViewTextBoxColumn
        Friend WithEvents Nadawca As DataGridViewTextBoxColumn
        Friend WithEvents Adresat As DataGridViewTextBoxColumn
        Friend WithEvents Treść As DataGridViewTextBoxColumn
        Friend WithEvents KodStatusu As DataGridViewTextBoxColumn
        Friend WithEvents Status As DataGridViewTextBoxColumn
        Friend WithEvents cmbTask As ComboBox
        Friend WithEvents Label20 As Label
        Friend WithEvents tabTasks As TabPage
        Friend WithEvents tabPhonebook As TabPage
        Friend WithEvents dgTasks As DataGridView
        Friend WithEvents dgvPhonebookEntries As DataGridView
        Friend WithEvents StatusBar As TransparentStatusStrip
        Friend WithEvents ButtonMaximize As Button
        Friend WithEvents ButtonMinimize As Button
        Friend WithEvents ButtonClose As Button
        Friend WithEvents PictureBox2 As PictureBox
        Friend WithEvents imgTabs As ImageList
        Friend WithEvents Panel3 As Panel
        Friend WithEvents Panel2 As Panel
        Friend WithEvents btnPhonebookSaveFile As Button
        Friend WithEvents btnPhonebookLoadFile As Button
        Friend WithEvents btnPhonebookRemoveContact As Button
        Friend WithEvents btnPhonebookNewContact As Button
        Friend WithEvents btnPhonegroupRemove As Button
        Friend WithEvents btnPhonegroupNew As Button
        Friend WithEvents lvPhonebookGroups As TreeView
        ''' <summary>
        ''' ShowContacts fills these seven columns from the first seven fields of each contact row,
        ''' in order, so colPhonebookId receives field 0 and colPhonebookNumber field 2.
        ''' </summary>
        Friend WithEvents colPhonebookId As DataGridViewTextBoxColumn
        Friend WithEvents colPhonebookName As DataGridViewTextBoxColumn
        Friend WithEvents colPhonebookNumber As DataGridViewTextBoxColumn
        Friend WithEvents colPhonebookComment As DataGridViewTextBoxColumn
        Friend WithEvents colP1 As DataGridViewTextBoxColumn
        Friend WithEvents colP2 As DataGridViewTextBoxColumn
        Friend WithEvents colP3 As DataGridViewTextBoxColumn
        Friend WithEvents imgButtons As ImageList
        Friend WithEvents ToolTip As ToolTip
        Friend WithEvents btnPhonebookSearch As Button
        Friend WithEvents btnPhonegroupSend As Button
        Friend WithEvents btnPhonebookSend As Button
        Friend WithEvents btnRecipientPhonebook As Button
        Friend WithEvents btnSenderPhonebook As Button
        Friend WithEvents menuAddToPhonebook As ToolStripMenuItem
        Friend WithEvents Panel4 As Panel
        Friend WithEvents btnPropertiesTask As Button
        Friend WithEvents btnDeleteTask As Button
        Friend WithEvents btnRefreshTasks As Button
        Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewProgressBarColumn1 As DataGridViewProgressBarColumn
        Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn29 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn30 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn31 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn32 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn33 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn34 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn35 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn36 As DataGridViewTextBoxColumn
        Friend WithEvents menuGridTasks As ContextMenuStrip
        Friend WithEvents menuTasksProperties As ToolStripMenuItem
        Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
        Friend WithEvents menuTasksRemove As ToolStripMenuItem
        Friend WithEvents menuTasksHold As ToolStripMenuItem
        Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
        Friend WithEvents menuTasksRefresh As ToolStripMenuItem
        Friend WithEvents menuTasksRun As ToolStripMenuItem
        Friend WithEvents menuTasksMessages As ToolStripMenuItem
        ''' <summary>
        ''' RefreshTasks adds ten values per row in this column order; colTaskProgress receives the
        ''' integer percentage and colPercentage the same number with a percent sign.
        ''' </summary>
        Friend WithEvents colTaskId As DataGridViewTextBoxColumn
        Friend WithEvents colTaskName As DataGridViewTextBoxColumn
        Friend WithEvents colTaskCountAll As DataGridViewTextBoxColumn
        Friend WithEvents colTaskCountStat As DataGridViewTextBoxColumn
        Friend WithEvents colTaskProgress As DataGridViewProgressBarColumn
        Friend WithEvents colPercentage As DataGridViewTextBoxColumn
        Friend WithEvents colTaskCreated As DataGridViewTextBoxColumn
        Friend WithEvents colTaskFinished As DataGridViewTextBoxColumn
        Friend WithEvents colTaskStatus As DataGridViewTextBoxColumn
        Friend WithEvents colStatusDescription As DataGridViewTextBoxColumn
        Friend WithEvents SettingsMenu As ToolStripMenuItem
        Friend WithEvents menuSettingsGeneral As ToolStripMenuItem
        Friend WithEvents menuSettingsDevices As ToolStripMenuItem

        Private Declare Function BringWindowToTop Lib "user32" Alias "BringWindowToTop" (ByVal hWnd As IntPtr) As IntPtr

        <DllImport("User32", EntryPoint:="SendMessage")>
        Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal hMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        End Function

        <DllImport("User32", EntryPoint:="ReleaseCapture")>
        Private Shared Function ReleaseCapture() As Boolean
        End Function

        Private Declare Auto Function SetWindowText Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal text As String) As Boolean

        ''' <summary>
        ''' Order matters: the phonebook refresh fills the sender and recipient filter lists, and
        ''' btnReset_Click then clears every filter and calls FillMessages, which stamps lastRefresh
        ''' before the timer starts sending.
        ''' </summary>
        Private Sub GridForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            LabelCaption2.Text = App.ResourceStrings.AppInfo_Version_Label & VersionInfo.GetVersion()
            FillDevices()
            RefreshTasks()
            RefreshRules()
            RefreshPhonebook()
            ' The blank first entry takes index 0, the same value Math.Max gives FillMessages when
            ' nothing is chosen, so Received is passed to the search as 1, Sent as 2 and Temporary
            ' as 3; the status list follows the same pattern.
            cmbType.Items.AddRange({"", "Received", "Sent", "Temporary"})
            cmbStatus.Items.AddRange({"", "Read", "Replied", "Deleted", "Failed"})
            btnReset_Click(Nothing, Nothing)
            TimerSMS.Start()
            ' If(..., False) turns a missing setting into False. Minimising here raises Resize,
            ' which may send the window straight to the tray.
            If CBool(If(gc_Setup(m_설정.SET_RUN_ATUO), False)) Then WindowState = FormWindowState.Minimized
        End Sub

        Private Sub GridForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
            ' Hides the tray icon so it does not linger after exit, then releases every modem held
            ' by the pool.
            NotifyIcon.Visible = False
            ModemPool.ReleaseAll()
        End Sub

        ''' <summary>The device filter lists every device of the device store.</summary>
        Private Sub FillDevices()
            cmbDevice.Items.Clear()
            ' The blank first entry lets the device filter be left empty; the other items are the
            ' keys of the device store.
            cmbDevice.Items.Add("")
            cmbDevice.Items.AddRange(DeviceManager.Devices.Keys.ToArray())
        End Sub

        ''' <summary>Adds a device, or edits the one chosen in the device filter.</summary>
        Private Sub menuSettingsDevices_Click(sender As Object, e As EventArgs) Handles menuSettingsDevices.Click
            Using form As New ModemSettingsForm
                ' When the device filter's text names a known device, the form opens in edit mode
                ' with that device's stored values; otherwise it opens empty to add a device.
                Dim name = cmbDevice.Text
                If DeviceManager.Devices.ContainsKey(name) Then
                    Dim info = DeviceManager.Devices(name)
                    form.수정모드 = True
                    form.txtName.Text = name
                    form.txtPIN.Text = info(App.ResourceStrings.Key_Pin)
                    form.cmbStorage.Text = info(App.ResourceStrings.Key_SmsStorage)
                    form.cmbSMSCenter.Text = info(App.ResourceStrings.Key_SmsCenter)
                    ' The port is set from the form's Shown event, which fires after the form's
                    ' own Load, rather than before ShowDialog like the other boxes.
                    AddHandler form.Shown, Sub() form.cmbPort.Text = info(App.ResourceStrings.Key_Port)
                End If
                ' The device list is reloaded only when the dialog closes with OK.
                If form.ShowDialog(Me) = DialogResult.OK Then FillDevices()
            End Using
        End Sub

        Private Sub ZmianaPINuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZmianaPINuToolStripMenuItem.Click
            Using form As New PIN
                form.ShowDialog(Me)
            End Using
        End Sub

        ''' <summary>Shows the chosen device's properties in a property grid.</summary>
        Private Sub KonfiguracjaNumeruKartySIMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KonfiguracjaNumeruKartySIMToolStripMenuItem.Click
            Using form As New Form With {.Text = "SIM", .Size = New Size(420, 480), .StartPosition = FormStartPosition.CenterParent}
                ' The property grid edits a ModemProperties built from the device filter's current
                ' text, which can be empty.
                form.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = New ModemProperties(cmbDevice.Text)})
                form.ShowDialog(Me)
                ' The device store is saved after the dialog closes, whichever way it was closed.
                DeviceManager.Save()
            End Using
        End Sub

        ''' <summary>The bottom and right edges resize the borderless window.</summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            ' The base handler runs first so every message keeps its default result; only hit
            ' tests in the resize band are changed, and none while maximised.
            MyBase.WndProc(m)
            If m.Msg <> WM_NCHITTEST OrElse isMaximized Then Return
            Dim point = PointToClient(MousePosition)
            ' A 6-pixel band along each edge counts as border: with a client width of 800, X = 795
            ' gives right = True because 795 >= 794, and with Y mid-window the answer is HTRIGHT.
            Dim right = point.X >= ClientSize.Width - 6, bottom = point.Y >= ClientSize.Height - 6
            isResizing = right Or bottom
            If right And bottom Then
                m.Result = New IntPtr(HTBOTTOMRIGHT)
            ElseIf right Then
                m.Result = New IntPtr(HTRIGHT)
            ElseIf bottom Then
                m.Result = New IntPtr(HTBOTTOM)
            End If
        End Sub

        ''' <summary>Minimised, the window goes to the tray when the settings ask for it.</summary>
        Private Sub GridForm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
            ' Goes to the tray only when minimised and the setting is on; otherwise the window
            ' stays minimised on the taskbar.
            If WindowState = FormWindowState.Minimized AndAlso CBool(If(gc_Setup(m_설정.SET_MIN_TODOCK), False)) Then
                Hide()
                NotifyIcon.Visible = True
            End If
        End Sub

        Private Sub NotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon.DoubleClick
            Show()
            ' Restores the state the maximise toggle last chose, not simply Normal.
            WindowState = If(isMaximized, FormWindowState.Maximized, FormWindowState.Normal)
            NotifyIcon.Visible = False
        End Sub

        Private Sub ButtonMinimize_Click(sender As Object, e As EventArgs) Handles ButtonMinimize.Click
            WindowState = FormWindowState.Minimized
        End Sub

        Private Sub ButtonMaximize_Click(sender As Object, e As EventArgs) Handles ButtonMaximize.Click
            ' Flips the flag first so WindowState, WndProc and dragging all follow the new state.
            isMaximized = Not isMaximized
            WindowState = If(isMaximized, FormWindowState.Maximized, FormWindowState.Normal)
        End Sub

        Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
            Close()
        End Sub

        Private Sub TitleBar_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown, LabelCaption1.MouseDown, LabelCaption2.MouseDown
            ' Only the left button starts a drag, and never while maximised. With the cursor at
            ' screen (500, 300) and the window at (400, 250), the offset is (100, 50).
            If e.Button <> MouseButtons.Left OrElse isMaximized Then Return
            isDragging = True
            dragOffset = New Point(MousePosition.X - Left, MousePosition.Y - Top)
        End Sub

        Private Sub TitleBar_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel1.MouseMove, LabelCaption1.MouseMove, LabelCaption2.MouseMove
            ' Continuing that example, a cursor at (600, 320) moves the window to (500, 270).
            If isDragging Then Location = New Point(MousePosition.X - dragOffset.X, MousePosition.Y - dragOffset.Y)
        End Sub

        Private Sub TitleBar_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel1.MouseUp, LabelCaption1.MouseUp, LabelCaption2.MouseUp
            isDragging = False
        End Sub

        Private Sub menuSettingsGeneral_Click(sender As Object, e As EventArgs) Handles menuSettingsGeneral.Click
            Using form As New SettingsForm
                form.ShowDialog(Me)
            End Using
        End Sub

        Private Sub KopiaZapasowaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KopiaZapasowaToolStripMenuItem.Click
            Using backup As New SaveRestoreForm
                backup.ShowDialog(Me)
            End Using
        End Sub

        Private Sub btnGetLog_Click(sender As Object, e As EventArgs) Handles btnGetLog.Click
            ' Reads the whole log file, or shows nothing if it does not exist, then moves the
            ' caret to the end so the newest lines are in view.
            txtLog.Text = If(IO.File.Exists(Common.LogFile), IO.File.ReadAllText(Common.LogFile), "")
            txtLog.SelectionStart = txtLog.TextLength
            txtLog.ScrollToCaret()
        End Sub

        ''' <summary>Opens the bulk send dialog, optionally with recipients or with the sheet loader.</summary>
        Private Sub OpenSendDialog(Optional recipients As IEnumerable(Of String) = Nothing, Optional loadSheet As Boolean = False)
            ' Each recipient becomes a row with an empty second cell for the text; with loadSheet
            ' the dialog presses its own load-file button once shown, and the task list is
            ' reloaded only after OK.
            Using dialog As New Dialog_SendMessage
                If recipients IsNot Nothing Then
                    For Each recipient In recipients
                        dialog.gridMessages.Rows.Add(recipient, "")
                    Next
                End If
                If loadSheet Then AddHandler dialog.Shown, Sub() dialog.btnLoadFile.PerformClick()
                If dialog.ShowDialog(Me) = DialogResult.OK Then RefreshTasks()
            End Using
        End Sub

        Private Sub btnSendSingle_Click(sender As Object, e As EventArgs) Handles btnSendSingle.Click
            OpenSendDialog()
        End Sub

        Private Sub btnSendSheet_Click(sender As Object, e As EventArgs) Handles btnSendSheet.Click
            OpenSendDialog(loadSheet:=True)
        End Sub

        Private Sub btnSendAddressbook_Click(sender As Object, e As EventArgs) Handles btnSendAddressbook.Click, btnPhonebookSend.Click
            ' Sends to the numbers of the contact rows selected on the Phonebook tab; with no
            ' selection the list is empty rather than Nothing, so the dialog opens with no rows.
            OpenSendDialog(dgvPhonebookEntries.SelectedRows.Cast(Of DataGridViewRow).Select(Function(row) CStr(row.Cells(colPhonebookNumber.Index).Value)).ToList())
        End Sub

        ''' <summary>Lists the tasks with their counts and progress.</summary>
        Private Sub RefreshTasks() Handles btnRefreshTasks.Click, menuTasksRefresh.Click
            dgTasks.Rows.Clear()
            ' Each task row is rebuilt from the loaded table.
            For Each task As DataRow In CampaignSender.LoadTasksFromDatabase(100).Rows
                ' Done counts sent plus failed messages. With Total 40, Sent 25 and Failed 5, done
                ' is 30 and percent is CInt(100 * 30 / 40) = 75. VB's / divides in floating point
                ' and CInt rounds, so 2 of 3 gives 67. A total of 0 shows 0 instead of dividing by
                ' zero.
                Dim total = CInt(task("Total")), done = CInt(task("Sent")) + CInt(task("Failed"))
                Dim percent = If(total = 0, 0, CInt(100 * done / total))
                ' Stored dates are parsed with the current culture; a finish date equal to
                ' CampaignSender.DEFAULT_DATE is shown blank, meaning the task has not finished.
                Dim finished = Date.Parse(CStr(task("FinishedDate")))
                Dim status = CType(CInt(task("Status")), CampaignSender.States)
                dgTasks.Rows.Add(task("Id"), task("Naam"), total, done, percent, percent & "%", Date.Parse(CStr(task("CreationDate"))).ToString("g"),
                                 If(finished = CampaignSender.DEFAULT_DATE, "", finished.ToString("g")), status.ToString(), CInt(task("Failed")) & " failed")
            Next
        End Sub

        Private Function SelectedTaskId() As Integer
            ' 0 stands for no selected task, and each task handler returns early on it.
            If dgTasks.CurrentRow Is Nothing Then Return 0
            Return CInt(dgTasks.CurrentRow.Cells(colTaskId.Index).Value)
        End Function

        Private Sub btnPropertiesTask_Click(sender As Object, e As EventArgs) Handles btnPropertiesTask.Click, menuTasksProperties.Click, dgTasks.DoubleClick
            If SelectedTaskId() = 0 Then Return
            ' The task list is reloaded after the dialog closes, however it was closed.
            Using form As New SmsTaskForm With {.Id = SelectedTaskId()}
                form.ShowDialog(Me)
            End Using
            RefreshTasks()
        End Sub

        Private Sub btnDeleteTask_Click(sender As Object, e As EventArgs) Handles btnDeleteTask.Click, menuTasksRemove.Click
            If SelectedTaskId() = 0 Then Return
            CampaignSender.Delete(SelectedTaskId())
            RefreshTasks()
        End Sub

        Private Sub menuTasksHold_Click(sender As Object, e As EventArgs) Handles menuTasksHold.Click
            If SelectedTaskId() = 0 Then Return
            ' Hold sets the task to Paused; Run sets it back to Ready.
            CampaignSender.ChangeStatus(SelectedTaskId(), CampaignSender.States.Paused)
            RefreshTasks()
        End Sub

        Private Sub menuTasksRun_Click(sender As Object, e As EventArgs) Handles menuTasksRun.Click
            If SelectedTaskId() = 0 Then Return
            CampaignSender.ChangeStatus(SelectedTaskId(), CampaignSender.States.Ready)
            RefreshTasks()
        End Sub

        ''' <summary>Fills the messages grid from the message store, with the filters.</summary>
        Private Sub FillMessages() Handles btnFilter.Click, btnRefresh.Click
            ' Each bound is the chosen date plus the time-of-day of its time picker, passed as
            ' text in the current culture. The sender and recipient filters pass their typed text,
            ' and SelectedIndex -1 for type or status is clamped to 0.
            Dim messages As DataTable = DataController.Search(datFrom.Value.Date.Add(timeFrom.Value.TimeOfDay).ToString(), datTo.Value.Date.Add(timeTo.Value.TimeOfDay).ToString(),
                                                              cmbRecipient.Text, cmbSender.Text, "", Math.Max(cmbType.SelectedIndex, 0), Math.Max(cmbStatus.SelectedIndex, 0))
            ' Without this, setting DataSource would append a generated column for every store
            ' column.
            gridSMS.AutoGenerateColumns = False
            ' Binds grid column i to store column i for as many columns as both have: with 12
            ' store columns and 10 grid columns, grid columns 0 to 9 take the names of store
            ' columns 0 to 9.
            For i = 0 To Math.Min(messages.Columns.Count, gridSMS.Columns.Count) - 1
                gridSMS.Columns(i).DataPropertyName = messages.Columns(i).ColumnName
            Next
            gridSMS.DataSource = messages
            ' The timer's auto-refresh measures its interval from this stamp.
            lastRefresh = Now
        End Sub
        ''' <summary>
        ''' Starts at construction time, and FillMessages overwrites it on every fill.
        ''' </summary>
        Private lastRefresh As Date = Now

        Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
            ' Resets the range to the last seven days plus today: from midnight seven days ago
            ' through 23:59:59 today.
            datFrom.Value = Today.AddDays(-7) : timeFrom.Value = Today
            datTo.Value = Today : timeTo.Value = Today.AddDays(1).AddSeconds(-1)
            ' Both the index and the text are cleared because FillMessages reads the text of the
            ' sender and recipient boxes.
            For Each box In {cmbDevice, cmbSender, cmbRecipient, cmbStatus, cmbType, cmbTask}
                box.SelectedIndex = -1
                box.Text = ""
            Next
            FillMessages()
        End Sub

        Private Function SelectedMessage(column As DataGridViewColumn) As String
            ' Returns an empty string when no row is current or the cell value is Nothing.
            If gridSMS.CurrentRow Is Nothing Then Return ""
            Return CStr(If(gridSMS.CurrentRow.Cells(column.Index).Value, ""))
        End Function

        Private Sub menuDelete_Click(sender As Object, e As EventArgs) Handles menuDelete.Click
            If gridSMS.SelectedRows.Count = 0 Then Return
            ' Nothing changes unless the confirm dialog returns Yes; its RemoveMessages choice
            ' decides between removing each message from the store and only setting its status to
            ' deleted.
            Using ask As New hens.DeleteMessagesDlg
                If ask.ShowDialog(Me) <> DialogResult.Yes Then Return
                For Each row As DataGridViewRow In gridSMS.SelectedRows
                    ' Val reads the leading number of the Id cell, so a non-numeric cell gives 0.
                    Dim id = CInt(Val(row.Cells(Me.Id.Index).Value))
                    ' A failure on one message is logged and the loop goes on with the rest.
                    Try
                        If ask.RemoveMessages Then
                            DataController.DeleteMail(id)
                        Else
                            Dim message As New DataController
                            message.Load(id)
                            message.StatusCode = DataController.StateDeleted
                            message.Update(id)
                        End If
                    Catch ex As Exception
                        Common.WriteLog("Delete message " & id & ": " & ex.Message)
                    End Try
                Next
            End Using
            FillMessages()
        End Sub

        Private Sub menuProperties_Click(sender As Object, e As EventArgs) Handles menuProperties.Click, gridSMS.DoubleClick
            If gridSMS.CurrentRow Is Nothing Then Return
            ' Copies the current row's cells into the details dialog.
            Using details As New 스케쥴러고급설정
                details.txtSender.Text = SelectedMessage(Nadawca)
                details.txtRecipient.Text = SelectedMessage(Adresat)
                details.txtDateTime.Text = SelectedMessage(Data)
                details.txtType.Text = SelectedMessage(Typ)
                details.txtDevice.Text = SelectedMessage(Urządzenie)
                details.txtStatus.Text = SelectedMessage(Status)
                details.txtContent.Text = SelectedMessage(Treść)
                details.ShowDialog(Me)
            End Using
        End Sub

        Private Sub menuReply_Click(sender As Object, e As EventArgs) Handles menuReply.Click
            ' Opens the send dialog with the message's sender as its only recipient.
            If gridSMS.CurrentRow IsNot Nothing Then OpenSendDialog({SelectedMessage(Nadawca)})
        End Sub

        Private Sub menuSendAgain_Click(sender As Object, e As EventArgs) Handles menuSendAgain.Click
            If gridSMS.CurrentRow Is Nothing Then Return
            Using dialog As New Dialog_SendMessage
                ' Prefills one row with the original recipient and text; the task list is not
                ' reloaded afterwards.
                dialog.gridMessages.Rows.Add(SelectedMessage(Adresat), SelectedMessage(Treść))
                dialog.ShowDialog(Me)
            End Using
        End Sub

        Private Sub menuAddToPhonebook_Click(sender As Object, e As EventArgs) Handles menuAddToPhonebook.Click
            If gridSMS.CurrentRow Is Nothing Then Return
            ' The new contact starts with the message's sender number; the lists are refreshed
            ' afterwards so the filter number lists include it.
            Using contact As New AddEditContact With {.Number = SelectedMessage(Nadawca)}
                contact.ShowDialog(Me)
            End Using
            RefreshContacts()
        End Sub

        ''' <summary>Every few seconds: send what is due, and refresh the messages when asked.</summary>
        Private Sub TimerSMS_Tick(sender As Object, e As EventArgs) Handles TimerSMS.Tick
            ' The worker starts only when idle, so one send round runs at a time and ticks during
            ' a round do nothing.
            If Not WorkerSMS.IsBusy Then WorkerSMS.RunWorkerAsync()
            ' With the interval set to 30 and the last refresh 31 seconds ago, the messages grid
            ' is refilled.
            If chkRefresh.Checked AndAlso (Now - lastRefresh).TotalSeconds >= numRefresh.Value Then FillMessages()
        End Sub

        ''' <summary>The send loop: each due message goes out through its device's modem.</summary>
        Private Sub WorkerSMS_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles WorkerSMS.DoWork
            ' Runs off the UI thread: it touches no controls and passes everything back through
            ' ReportProgress, which requires the worker to have WorkerReportsProgress set.
            Dim due = Common.SmsMessage.Due()
            ' The due count becomes the completion result, so the completed handler knows whether
            ' anything was processed.
            e.Result = due.Count
            ' This first report carries the count as its progress value and no UserState, which
            ' the progress handler takes as the waiting notice.
            If due.Count > 0 Then WorkerSMS.ReportProgress(due.Count)
            For Each message In due
                Dim sent As Boolean = False
                Try
                    ' A device key missing from the store leaves sent False, so the message counts
                    ' as a failed try.
                    If DeviceManager.Devices.ContainsKey(message.ModuleKey) Then
                        Dim modem = CType(ModemPool.GetModem(message.ModuleKey), GsmModem)
                        sent = CBool(modem.SendMessage(message.ReceiverNumber, message.Content, False, message.DeliveryReport))
                    End If
                Catch ex As Exception
                    Common.WriteLog("Send " & message.MessageId & ": " & ex.Message)
                End Try
                ' A failed try uses up one retry and leaves the message waiting for the next round.
                Dim retry = Not sent AndAlso message.RetryCount > 0
                If retry Then message.RetryCount -= 1
                ' With RetryCount 2 a failed send leaves 1 and status Pending; at RetryCount 0 a
                ' failure records Failed; success always records Sent.
                message.Record(If(sent, Common.SmsMessage.States.Sent, If(retry, Common.SmsMessage.States.Pending, Common.SmsMessage.States.Failed)), If(sent, "sent", "not sent"))
                ' Each message belonging to a task lets CampaignSender check whether that task is
                ' finished.
                If message.TaskId <> 0 Then CampaignSender.FinishWhenDone(message.TaskId)
                If Not sent Then Common.WriteLog("Message " & message.MessageId & " to " & message.ReceiverNumber & " via " & message.ModuleKey & " was not sent")
                Try
                    ' Every attempt is also written to the message store as a sent-box record,
                    ' marked read or failed, with the device key as Tag; a store error is logged
                    ' and does not stop the loop.
                    Dim record As New DataController With {.Address = message.ReceiverNumber, .Body = message.Content, .DateText = Now.ToString(),
                        .BoardType = DataController.BoardSent, .StatusCode = If(sent, DataController.StateRead, DataController.StateFailed), .Tag = message.ModuleKey}
                    record.Insert()
                Catch ex As Exception
                    Common.WriteLog("Message store: " & ex.Message)
                End Try
                ' The message itself is the UserState, which marks this report as per-message.
                WorkerSMS.ReportProgress(0, message)
            Next
        End Sub

        Private Sub WorkerSMS_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles WorkerSMS.ProgressChanged
            ' Runs on the UI thread; no UserState means the first report, whose progress value is
            ' the due count.
            If e.UserState Is Nothing Then
                Notify(m_설정.NOTI_PULL_NEWMSG, e.ProgressPercentage & " message(s) waiting to be sent")
                Return
            End If
            Dim message = CType(e.UserState, Common.SmsMessage)
            statusLabel.Text = message.ReceiverNumber & ": " & message.Status.ToString()
        End Sub

        Private Sub WorkerSMS_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles WorkerSMS.RunWorkerCompleted
            ' AndAlso keeps e.Result unread when the worker threw, since reading Result then
            ' raises the worker's error.
            If e.Error Is Nothing AndAlso CInt(e.Result) > 0 Then Notify(m_설정.NOTI_ENDQUEUE, "All waiting messages were processed")
        End Sub

        ''' <summary>A tray notification, when its setting is on (and, if so set, only while minimised).</summary>
        Private Sub Notify(setting As String, message As String)
            ' A missing or off setting shows nothing.
            If Not CBool(If(gc_Setup(setting), False)) Then Return
            ' With NOTI_MINSTATE on, balloons appear only while the window is hidden or minimised.
            If CBool(If(gc_Setup(m_설정.NOTI_MINSTATE), False)) AndAlso Visible AndAlso WindowState <> FormWindowState.Minimized Then Return
            ' The icon stays visible after the balloon, until the window is restored from the tray
            ' or closed.
            NotifyIcon.Visible = True
            ' 5000 is the balloon timeout in milliseconds, and the window's Text is the balloon
            ' title.
            NotifyIcon.ShowBalloonTip(5000, Text, message, ToolTipIcon.Info)
        End Sub

        ''' <summary>Lists the rules with their conditions and response.</summary>
        Private Sub RefreshRules()
            gridRules.Rows.Clear()
            For Each rule As DataRow In 이벤트액션정보.List().Rows
                ' Names the conditions whose UseCondition column is non-zero: with
                ' UseConditionSender 1 and UseConditionHours 1 the cell reads "Sender, Hours".
                Dim conditions = {"Sender", "Content", "Device", "Date", "Hours"}.Where(Function(c) CInt(rule("UseCondition" & c)) <> 0)
                gridRules.Rows.Add(rule("Id"), rule("EventName"), rule("Priority"), rule("Flags"), String.Join(", ", conditions), rule("ResponseContent"), CInt(rule("Active")) <> 0)
            Next
        End Sub

        Private Function SelectedRuleId() As Integer
            If gridRules.CurrentRow Is Nothing Then Return 0
            ' Column1 holds the rule Id; 0 stands for no selection.
            Return CInt(gridRules.CurrentRow.Cells(Column1.Index).Value)
        End Function

        Private Sub btnNewRule_Click(sender As Object, e As EventArgs) Handles btnNewRule.Click
            Using form As New RuleEditForm
                form.ShowDialog(Me)
            End Using
            RefreshRules()
        End Sub

        ''' <summary>Opens the selected rule in the rule screen, its boxes filled from the rule.</summary>
        Private Sub btnRuleProperties_Click(sender As Object, e As EventArgs) Handles btnRuleProperties.Click, gridRules.DoubleClick
            If SelectedRuleId() = 0 Then Return
            Dim rule As New 이벤트액션정보
            rule.Load(SelectedRuleId())
            ' The rule is loaded first; its device and flag choices are set as form properties
            ' before the dialog shows, and the boxes are filled from the loaded rule after that.
            Using form As New RuleEditForm With {.IsEdit = True, .EditId = SelectedRuleId(), .SelectedConditionDevice = rule.ConditionDevice, .SelectedFlags = rule.Flags, .SelectedSmsDevice = rule.SmsDevice}
                form.txtName.Text = rule.EventName : form.cmbPriority.Text = CStr(rule.Priority) : form.chkActive.Checked = rule.Active
                form.chkConditionContent.Checked = rule.UseConditionContent : form.chkConditionDate.Checked = rule.UseConditionDate
                form.chkConditionDevice.Checked = rule.UseConditionDevice : form.chkConditionHours.Checked = rule.UseConditionHours
                form.chkConditionSender.Checked = rule.UseConditionSender : form.chkActionCMD.Checked = rule.UseActionCmd
                form.chkActionEmail.Checked = rule.UseActionEmail : form.chkActionResponse.Checked = rule.UseActionResponse
                form.chkActionSMS.Checked = rule.UseActionSms : form.chkActionURL.Checked = rule.UseActionUrl
                form.dtaCondidionDateFrom.Value = rule.ConditionDateFrom : form.dtaConditionDateTo.Value = rule.ConditionDateTo
                form.dtaConditionTimeFrom.Value = rule.ConditionTimeFrom : form.dtaConditionTimeTo.Value = rule.ConditionTimeTo
                form.txtConditionSender.Text = rule.ConditionSender : form.txtConditionContent.Text = rule.ConditionContent
                form.txtResponseContent.Text = rule.ResponseContent : form.txtSmsContent.Text = rule.SmsContent : form.txtSmsRecipient.Text = rule.SmsRecipient
                form.txtEmailContent.Text = rule.EmailContent : form.txtEmailRecipient.Text = rule.EmailRecipient : form.txtEmailSubject.Text = rule.EmailSubject
                form.txtURL.Text = rule.Url : form.txtCMD.Text = rule.Command
                form.ShowDialog(Me)
            End Using
            RefreshRules()
        End Sub

        Private Sub btnDeleteRule_Click(sender As Object, e As EventArgs) Handles btnDeleteRule.Click
            If SelectedRuleId() = 0 Then Return
            이벤트액션정보.Delete(SelectedRuleId())
            ' The rule list is reloaded after the delete.
            RefreshRules()
        End Sub

        ''' <summary>Lists the phonebook's groups, and the contacts of the selected one.</summary>
        Private Sub RefreshPhonebook()
            lvPhonebookGroups.Nodes.Clear()
            For Each group As DataRow In GroupTable.Read().Rows
                ' Field 0 of each group row is the shown name and field 1 the group id, kept in
                ' the node's Tag for SelectedGroupId.
                lvPhonebookGroups.Nodes.Add(New TreeNode(CStr(group(0))) With {.Tag = CInt(group(1))})
            Next
            ' The first group is selected whenever groups exist, so the contacts grid never starts
            ' without a group.
            If lvPhonebookGroups.Nodes.Count > 0 Then lvPhonebookGroups.SelectedNode = lvPhonebookGroups.Nodes(0)
            RefreshContacts()
        End Sub

        ''' <summary>After a change of the phonebook: the selected group's contacts, and the filters' numbers.</summary>
        Private Sub RefreshContacts()
            ' Calls the selection handler directly to redraw the selected group's contacts, then
            ' rebuilds both filter number lists from field 2 of all contacts, each number once.
            lvPhonebookGroups_AfterSelect(Nothing, Nothing)
            Dim numbers = 사용자.목록(-1).Rows.Cast(Of DataRow).Select(Function(row) row(2).ToString()).Distinct().ToArray()
            For Each box In {cmbSender, cmbRecipient}
                box.Items.Clear()
                box.Items.Add("")
                box.Items.AddRange(numbers)
            Next
        End Sub

        Private Function SelectedGroupId() As Integer
            ' With no node selected the result is 1, the group that btnPhonegroupRemove refuses to
            ' delete.
            Return If(lvPhonebookGroups.SelectedNode Is Nothing, 1, CInt(lvPhonebookGroups.SelectedNode.Tag))
        End Function

        Private Sub lvPhonebookGroups_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles lvPhonebookGroups.AfterSelect
            ShowContacts(사용자.목록(SelectedGroupId()).Rows.Cast(Of DataRow))
        End Sub

        Private Sub ShowContacts(entries As IEnumerable(Of DataRow))
            dgvPhonebookEntries.Rows.Clear()
            For Each entry In entries
                ' Takes only the first seven fields of each row, matching the grid's seven
                ' columns.
                dgvPhonebookEntries.Rows.Add(entry.ItemArray.Take(7).ToArray())
            Next
        End Sub

        ''' <summary>Lists the contacts of every group whose name or number contains the text asked for.</summary>
        Private Sub btnPhonebookSearch_Click(sender As Object, e As EventArgs) Handles btnPhonebookSearch.Click
            ' InputBox returns an empty string on Cancel, so Cancel and an empty answer both do
            ' nothing.
            Dim text = InputBox("Name or number contains:", "Search")
            If text = "" Then Return
            ' Contains compares case-sensitively, so "ann" does not find "Ann"; field 1 is matched
            ' along with field 2, the number.
            ShowContacts(사용자.목록(-1).Rows.Cast(Of DataRow).Where(Function(row) row(1).ToString().Contains(text) OrElse row(2).ToString().Contains(text)))
        End Sub

        Private Sub btnPhonegroupNew_Click(sender As Object, e As EventArgs) Handles btnPhonegroupNew.Click
            Dim name = InputBox("Name of the new group:", "New group").Trim()
            ' A blank or all-space name is ignored, and the tree is reloaded only when Add returns
            ' True.
            If name <> "" AndAlso GroupTable.Add(name) Then RefreshPhonebook()
        End Sub

        ''' <summary>Removes the selected group with its contacts; the first group stays.</summary>
        Private Sub btnPhonegroupRemove_Click(sender As Object, e As EventArgs) Handles btnPhonegroupRemove.Click
            ' Group 1 is never removed, including when no node is selected.
            If SelectedGroupId() = 1 Then Return
            GroupTable.Delete(SelectedGroupId())
            RefreshPhonebook()
        End Sub

        Private Sub btnPhonebookRemoveContact_Click(sender As Object, e As EventArgs) Handles btnPhonebookRemoveContact.Click
            ' Each selected contact is deleted by the value in its Id column, without a prompt.
            For Each row As DataGridViewRow In dgvPhonebookEntries.SelectedRows
                사용자.삭제(CInt(row.Cells(colPhonebookId.Index).Value))
            Next
            RefreshContacts()
        End Sub

        ''' <summary>The selected group's contacts, as the contacts grid shows them, to a CSV file.</summary>
        Private Sub btnPhonebookSaveFile_Click(sender As Object, e As EventArgs) Handles btnPhonebookSaveFile.Click
            ' Skip(1).Take(6) drops field 0, the id, and writes the next six fields, the same
            ' count the load handler maps back onto a contact.
            SaveCsv(사용자.목록(SelectedGroupId()).Rows.Cast(Of DataRow).Select(Function(row) row.ItemArray.Skip(1).Take(6)))
        End Sub

        ''' <summary>Adds the contacts of such a CSV file to the selected group.</summary>
        Private Sub btnPhonebookLoadFile_Click(sender As Object, e As EventArgs) Handles btnPhonebookLoadFile.Click
            Using dialog As New OpenFileDialog With {.Filter = CsvFilter}
                If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
                Using stream = IO.File.OpenRead(dialog.FileName), reader = ExcelReaderFactory.CreateCsvReader(stream)
                    For Each row As DataRow In reader.AsDataSet().Tables(0).Rows
                        ' Pads each row with six empty strings so a short row still has fields 0
                        ' to 5; a row with only a name and a number gets four empty fields, and
                        ' fields past the sixth are ignored.
                        Dim fields = row.ItemArray.Select(Function(field) field.ToString()).Concat(Enumerable.Repeat("", 6)).ToArray()
                        ' Each row becomes a new contact in the selected group.
                        Dim contact As New 사용자 With {.사용자이름 = fields(0), .연락처 = fields(1), .이메일주소 = fields(2), .직급 = fields(3), .부서 = fields(4), .비고 = fields(5), .분류 = SelectedGroupId()}
                        contact.추가()
                    Next
                End Using
            End Using
            RefreshContacts()
        End Sub

        ''' <summary>Puts the number of the contact selected on the Phonebook tab into the sender or recipient filter.</summary>
        Private Sub btnPhonebookPicker_Click(sender As Object, e As EventArgs) Handles btnSenderPhonebook.Click, btnRecipientPhonebook.Click
            If dgvPhonebookEntries.SelectedRows.Count = 0 Then Return
            ' The same handler serves both buttons, and sender picks which filter box gets the
            ' number.
            Dim box = If(sender Is btnSenderPhonebook, cmbSender, cmbRecipient)
            ' Uses the first selected contact; its number is among the items RefreshContacts put
            ' in both boxes.
            box.SelectedItem = dgvPhonebookEntries.SelectedRows(0).Cells(colPhonebookNumber.Index).Value.ToString()
        End Sub

        ''' <summary>The messages grid as it stands: a row of the column captions, then a line a row.</summary>
        Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
            ' Captions are cast to Object so the caption row has the same element type as the cell
            ' rows it is joined to.
            Dim captions = gridSMS.Columns.Cast(Of DataGridViewColumn).Select(Function(column) CObj(column.HeaderText))
            ' Uses each cell's FormattedValue, so the file holds the text the grid shows rather
            ' than the raw store values.
            SaveCsv({captions}.Concat(gridSMS.Rows.Cast(Of DataGridViewRow).Select(Function(row) row.Cells.Cast(Of DataGridViewCell).Select(Function(cell) cell.FormattedValue))))
        End Sub

        Private Const CsvFilter As String = "CSV (*.csv)|*.csv"

        ''' <summary>Writes the rows, each field quoted, to a CSV file chosen in a save dialog.</summary>
        Private Sub SaveCsv(rows As IEnumerable(Of IEnumerable(Of Object)))
            Using dialog As New SaveFileDialog With {.Filter = CsvFilter}
                If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
                ' Each field is wrapped in quotes with inner quotes doubled, so He said "hi"
                ' becomes "He said ""hi"""; a Nothing field becomes "". Encoding.UTF8 writes a
                ' byte-order mark at the start of the file.
                IO.File.WriteAllLines(dialog.FileName, rows.Select(Function(fields) String.Join(",", fields.Select(Function(field) """" & Convert.ToString(field).Replace("""", """""") & """"))), System.Text.Encoding.UTF8)
            End Using
        End Sub

        Private Sub btnPhonebookNewContact_Click(sender As Object, e As EventArgs) Handles btnPhonebookNewContact.Click
            ' The new contact goes into the selected group.
            Using form As New 사용자직접등록_대화상자 With {.Category = SelectedGroupId()}
                form.ShowDialog(Me)
            End Using
            RefreshContacts()
        End Sub

        Private Sub dgvPhonebookEntries_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPhonebookEntries.CellDoubleClick
            ' A double-click on the header row has RowIndex -1 and is ignored.
            If e.RowIndex < 0 Then Return
            ' Opens the clicked contact by its Id for editing, then refreshes the lists.
            Using form As New 사용자직접등록_대화상자 With {.Sid = CInt(dgvPhonebookEntries.Rows(e.RowIndex).Cells(colPhonebookId.Index).Value), .Category = SelectedGroupId()}
                form.ShowDialog(Me)
            End Using
            RefreshContacts()
        End Sub

        Private Sub btnPhonegroupSend_Click(sender As Object, e As EventArgs) Handles btnPhonegroupSend.Click
            ' Uses every row currently in the contacts grid, which after a search holds the search
            ' results rather than the selected group.
            OpenSendDialog(dgvPhonebookEntries.Rows.Cast(Of DataGridViewRow).Select(Function(row) CStr(row.Cells(colPhonebookNumber.Index).Value)).ToList())
        End Sub

        Private Sub LicenseMenu_Click(sender As Object, e As EventArgs) Handles LicenseMenu.Click
            Using form As New web.SoMail.License
                form.ShowDialog(Me)
            End Using
        End Sub

        Private Sub AboutMenu_Click(sender As Object, e As EventArgs) Handles AboutMenu.Click
            Using about As New AppInfo
                about.ShowDialog(Me)
            End Using
        End Sub

    End Class
End Namespace
