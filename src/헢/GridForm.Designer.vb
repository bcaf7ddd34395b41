Namespace 헢
    Partial Public Class GridForm

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.PictureBox1 = New System.Windows.Forms.PictureBox()
            Me.PictureBox2 = New System.Windows.Forms.PictureBox()
            Me.LabelCaption1 = New System.Windows.Forms.Label()
            Me.LabelCaption2 = New System.Windows.Forms.Label()
            Me.ButtonMinimize = New System.Windows.Forms.Button()
            Me.ButtonMaximize = New System.Windows.Forms.Button()
            Me.ButtonClose = New System.Windows.Forms.Button()
            Me.MenuBar = New System.Windows.Forms.MenuStrip()
            Me.SettingsMenu = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuSettingsGeneral = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuSettingsDevices = New System.Windows.Forms.ToolStripMenuItem()
            Me.NarzędziaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ZmianaPINuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.KonfiguracjaNumeruKartySIMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.KopiaZapasowaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.SprawdźAktualizacjeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
            Me.TopicsMenu = New System.Windows.Forms.ToolStripMenuItem()
            Me.HelpdeskMenu = New System.Windows.Forms.ToolStripMenuItem()
            Me.LicenseMenu = New System.Windows.Forms.ToolStripMenuItem()
            Me.AboutMenu = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuReply = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuSendAgain = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuAddToPhonebook = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuProperties = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuTasksProperties = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuTasksRemove = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuTasksHold = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuTasksRefresh = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuTasksRun = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuTasksMessages = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
            Me.menuGridSMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.menuGridTasks = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.TabControl = New System.Windows.Forms.TabControl()
            Me.tabMessages = New System.Windows.Forms.TabPage()
            Me.tabAutoReplies = New System.Windows.Forms.TabPage()
            Me.tabLog = New System.Windows.Forms.TabPage()
            Me.tabTasks = New System.Windows.Forms.TabPage()
            Me.tabPhonebook = New System.Windows.Forms.TabPage()
            Me.Panel2 = New System.Windows.Forms.Panel()
            Me.Panel3 = New System.Windows.Forms.Panel()
            Me.Panel4 = New System.Windows.Forms.Panel()
            Me.gridSMS = New System.Windows.Forms.DataGridView()
            Me.gridRules = New System.Windows.Forms.DataGridView()
            Me.dgTasks = New System.Windows.Forms.DataGridView()
            Me.dgvPhonebookEntries = New System.Windows.Forms.DataGridView()
            Me.datFrom = New System.Windows.Forms.DateTimePicker()
            Me.timeFrom = New System.Windows.Forms.DateTimePicker()
            Me.datTo = New System.Windows.Forms.DateTimePicker()
            Me.timeTo = New System.Windows.Forms.DateTimePicker()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label20 = New System.Windows.Forms.Label()
            Me.cmbDevice = New System.Windows.Forms.ComboBox()
            Me.cmbSender = New System.Windows.Forms.ComboBox()
            Me.cmbRecipient = New System.Windows.Forms.ComboBox()
            Me.cmbStatus = New System.Windows.Forms.ComboBox()
            Me.cmbType = New System.Windows.Forms.ComboBox()
            Me.cmbTask = New System.Windows.Forms.ComboBox()
            Me.btnFilter = New System.Windows.Forms.Button()
            Me.btnReset = New System.Windows.Forms.Button()
            Me.btnRefresh = New System.Windows.Forms.Button()
            Me.btnExport = New System.Windows.Forms.Button()
            Me.btnSendSingle = New System.Windows.Forms.Button()
            Me.btnSendSheet = New System.Windows.Forms.Button()
            Me.btnSendAddressbook = New System.Windows.Forms.Button()
            Me.btnSenderPhonebook = New System.Windows.Forms.Button()
            Me.btnRecipientPhonebook = New System.Windows.Forms.Button()
            Me.btnNewRule = New System.Windows.Forms.Button()
            Me.btnRuleProperties = New System.Windows.Forms.Button()
            Me.btnDeleteRule = New System.Windows.Forms.Button()
            Me.btnGetLog = New System.Windows.Forms.Button()
            Me.btnRefreshTasks = New System.Windows.Forms.Button()
            Me.btnDeleteTask = New System.Windows.Forms.Button()
            Me.btnPropertiesTask = New System.Windows.Forms.Button()
            Me.btnPhonegroupNew = New System.Windows.Forms.Button()
            Me.btnPhonegroupRemove = New System.Windows.Forms.Button()
            Me.btnPhonegroupSend = New System.Windows.Forms.Button()
            Me.btnPhonebookNewContact = New System.Windows.Forms.Button()
            Me.btnPhonebookRemoveContact = New System.Windows.Forms.Button()
            Me.btnPhonebookLoadFile = New System.Windows.Forms.Button()
            Me.btnPhonebookSaveFile = New System.Windows.Forms.Button()
            Me.btnPhonebookSearch = New System.Windows.Forms.Button()
            Me.btnPhonebookSend = New System.Windows.Forms.Button()
            Me.chkRefresh = New System.Windows.Forms.CheckBox()
            Me.numRefresh = New System.Windows.Forms.NumericUpDown()
            Me.txtLog = New System.Windows.Forms.TextBox()
            Me.lvPhonebookGroups = New System.Windows.Forms.TreeView()
            Me.Kierunek = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Typ = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Urządzenie = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Nadawca = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Adresat = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Treść = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.KodStatusu = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colRuleName = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colPriority = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colFlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colConditions = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colResponse = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colActive = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colTaskId = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colTaskName = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colTaskCountAll = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colTaskCountStat = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colTaskProgress = New DataGridViewProgressBarColumn()
            Me.colPercentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colTaskCreated = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colTaskFinished = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colTaskStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colStatusDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colPhonebookId = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colPhonebookName = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colPhonebookNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colPhonebookComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colP1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colP2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.colP3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.DataGridViewProgressBarColumn1 = New DataGridViewProgressBarColumn()
            Me.StatusBar = New TransparentStatusStrip()
            Me.statusLabel = New System.Windows.Forms.ToolStripStatusLabel()
            Me.statusProgress = New System.Windows.Forms.ToolStripProgressBar()
            Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
            Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
            Me.imgTabs = New System.Windows.Forms.ImageList(Me.components)
            Me.imgButtons = New System.Windows.Forms.ImageList(Me.components)
            Me.TimerSMS = New System.Windows.Forms.Timer(Me.components)
            Me.UpdateCheck = New System.Windows.Forms.Timer(Me.components)
            Me.WorkerSMS = New System.ComponentModel.BackgroundWorker()
            Me.UpdateCheckWorker = New System.ComponentModel.BackgroundWorker()
            CType(Me.gridSMS, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.gridRules, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.dgTasks, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.dgvPhonebookEntries, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.numRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel1.SuspendLayout()
            Me.MenuBar.SuspendLayout()
            Me.menuGridSMS.SuspendLayout()
            Me.menuGridTasks.SuspendLayout()
            Me.TabControl.SuspendLayout()
            Me.tabMessages.SuspendLayout()
            Me.tabAutoReplies.SuspendLayout()
            Me.tabLog.SuspendLayout()
            Me.tabTasks.SuspendLayout()
            Me.tabPhonebook.SuspendLayout()
            Me.Panel2.SuspendLayout()
            Me.Panel3.SuspendLayout()
            Me.Panel4.SuspendLayout()
            Me.StatusBar.SuspendLayout()
            Me.SuspendLayout()
            '
            'Panel1
            '
            Me.Panel1.Name = "Panel1"
            Me.Panel1.BackColor = System.Drawing.Color.Indigo
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Size = New System.Drawing.Size(1000, 40)
            Me.Panel1.Controls.Add(Me.PictureBox1)
            Me.Panel1.Controls.Add(Me.LabelCaption1)
            Me.Panel1.Controls.Add(Me.LabelCaption2)
            Me.Panel1.Controls.Add(Me.PictureBox2)
            Me.Panel1.Controls.Add(Me.ButtonMinimize)
            Me.Panel1.Controls.Add(Me.ButtonMaximize)
            Me.Panel1.Controls.Add(Me.ButtonClose)
            '
            'PictureBox1
            '
            Me.PictureBox1.Name = "PictureBox1"
            Me.PictureBox1.Location = New System.Drawing.Point(6, 4)
            Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
            Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
            Me.PictureBox1.TabStop = False
            '
            'LabelCaption1
            '
            Me.LabelCaption1.Name = "LabelCaption1"
            Me.LabelCaption1.AutoSize = True
            Me.LabelCaption1.ForeColor = System.Drawing.Color.White
            Me.LabelCaption1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
            Me.LabelCaption1.Location = New System.Drawing.Point(44, 8)
            Me.LabelCaption1.Text = App.ResourceStrings.CaptionText
            '
            'LabelCaption2
            '
            Me.LabelCaption2.Name = "LabelCaption2"
            Me.LabelCaption2.AutoSize = True
            Me.LabelCaption2.ForeColor = System.Drawing.Color.White
            Me.LabelCaption2.Location = New System.Drawing.Point(220, 15)
            Me.LabelCaption2.Text = ""
            '
            'PictureBox2
            '
            Me.PictureBox2.Name = "PictureBox2"
            Me.PictureBox2.Location = New System.Drawing.Point(400, 4)
            Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
            Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
            Me.PictureBox2.TabStop = False
            '
            'ButtonMinimize
            '
            Me.ButtonMinimize.Name = "ButtonMinimize"
            Me.ButtonMinimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ButtonMinimize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.ButtonMinimize.ForeColor = System.Drawing.Color.White
            Me.ButtonMinimize.Location = New System.Drawing.Point(880, 6)
            Me.ButtonMinimize.Size = New System.Drawing.Size(34, 28)
            Me.ButtonMinimize.TabStop = False
            Me.ButtonMinimize.Text = "_"
            '
            'ButtonMaximize
            '
            Me.ButtonMaximize.Name = "ButtonMaximize"
            Me.ButtonMaximize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ButtonMaximize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.ButtonMaximize.ForeColor = System.Drawing.Color.White
            Me.ButtonMaximize.Location = New System.Drawing.Point(918, 6)
            Me.ButtonMaximize.Size = New System.Drawing.Size(34, 28)
            Me.ButtonMaximize.TabStop = False
            Me.ButtonMaximize.Text = "□"
            '
            'ButtonClose
            '
            Me.ButtonClose.Name = "ButtonClose"
            Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.ButtonClose.ForeColor = System.Drawing.Color.White
            Me.ButtonClose.Location = New System.Drawing.Point(956, 6)
            Me.ButtonClose.Size = New System.Drawing.Size(34, 28)
            Me.ButtonClose.TabStop = False
            Me.ButtonClose.Text = "X"
            '
            'MenuBar
            '
            Me.MenuBar.Name = "MenuBar"
            Me.MenuBar.Dock = System.Windows.Forms.DockStyle.Top
            Me.MenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsMenu, Me.NarzędziaToolStripMenuItem, Me.HelpMenu})
            '
            'SettingsMenu
            '
            Me.SettingsMenu.Name = "SettingsMenu"
            Me.SettingsMenu.Text = "&Settings"
            '
            'menuSettingsGeneral
            '
            Me.menuSettingsGeneral.Name = "menuSettingsGeneral"
            Me.menuSettingsGeneral.Text = "&General..."
            '
            'menuSettingsDevices
            '
            Me.menuSettingsDevices.Name = "menuSettingsDevices"
            Me.menuSettingsDevices.Text = "&Devices..."
            '
            'NarzędziaToolStripMenuItem
            '
            Me.NarzędziaToolStripMenuItem.Name = "NarzędziaToolStripMenuItem"
            Me.NarzędziaToolStripMenuItem.Text = "&Tools"
            '
            'ZmianaPINuToolStripMenuItem
            '
            Me.ZmianaPINuToolStripMenuItem.Name = "ZmianaPINuToolStripMenuItem"
            Me.ZmianaPINuToolStripMenuItem.Text = "Change &PIN..."
            '
            'KonfiguracjaNumeruKartySIMToolStripMenuItem
            '
            Me.KonfiguracjaNumeruKartySIMToolStripMenuItem.Name = "KonfiguracjaNumeruKartySIMToolStripMenuItem"
            Me.KonfiguracjaNumeruKartySIMToolStripMenuItem.Text = "SIM card &number..."
            '
            'KopiaZapasowaToolStripMenuItem
            '
            Me.KopiaZapasowaToolStripMenuItem.Name = "KopiaZapasowaToolStripMenuItem"
            Me.KopiaZapasowaToolStripMenuItem.Text = "&Backup and restore..."
            '
            'SprawdźAktualizacjeToolStripMenuItem
            '
            Me.SprawdźAktualizacjeToolStripMenuItem.Name = "SprawdźAktualizacjeToolStripMenuItem"
            Me.SprawdźAktualizacjeToolStripMenuItem.Text = "Check for &updates"
            '
            'HelpMenu
            '
            Me.HelpMenu.Name = "HelpMenu"
            Me.HelpMenu.Text = "&Help"
            '
            'TopicsMenu
            '
            Me.TopicsMenu.Name = "TopicsMenu"
            Me.TopicsMenu.Text = "&Topics"
            '
            'HelpdeskMenu
            '
            Me.HelpdeskMenu.Name = "HelpdeskMenu"
            Me.HelpdeskMenu.Text = "Help&desk"
            '
            'LicenseMenu
            '
            Me.LicenseMenu.Name = "LicenseMenu"
            Me.LicenseMenu.Text = "&License..."
            '
            'AboutMenu
            '
            Me.AboutMenu.Name = "AboutMenu"
            Me.AboutMenu.Text = "&About..."
            '
            'menuReply
            '
            Me.menuReply.Name = "menuReply"
            Me.menuReply.Text = "&Reply"
            '
            'menuSendAgain
            '
            Me.menuSendAgain.Name = "menuSendAgain"
            Me.menuSendAgain.Text = "&Send again"
            '
            'menuAddToPhonebook
            '
            Me.menuAddToPhonebook.Name = "menuAddToPhonebook"
            Me.menuAddToPhonebook.Text = "&Add to phonebook"
            '
            'menuDelete
            '
            Me.menuDelete.Name = "menuDelete"
            Me.menuDelete.Text = "&Delete"
            '
            'menuProperties
            '
            Me.menuProperties.Name = "menuProperties"
            Me.menuProperties.Text = "&Properties"
            '
            'menuTasksProperties
            '
            Me.menuTasksProperties.Name = "menuTasksProperties"
            Me.menuTasksProperties.Text = "&Properties"
            '
            'menuTasksRemove
            '
            Me.menuTasksRemove.Name = "menuTasksRemove"
            Me.menuTasksRemove.Text = "&Remove"
            '
            'menuTasksHold
            '
            Me.menuTasksHold.Name = "menuTasksHold"
            Me.menuTasksHold.Text = "&Hold"
            '
            'menuTasksRefresh
            '
            Me.menuTasksRefresh.Name = "menuTasksRefresh"
            Me.menuTasksRefresh.Text = "Re&fresh"
            '
            'menuTasksRun
            '
            Me.menuTasksRun.Name = "menuTasksRun"
            Me.menuTasksRun.Text = "R&un"
            '
            'menuTasksMessages
            '
            Me.menuTasksMessages.Name = "menuTasksMessages"
            Me.menuTasksMessages.Text = "&Messages"
            Me.SettingsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSettingsGeneral, Me.menuSettingsDevices})
            Me.NarzędziaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZmianaPINuToolStripMenuItem, Me.KonfiguracjaNumeruKartySIMToolStripMenuItem, Me.KopiaZapasowaToolStripMenuItem, Me.SprawdźAktualizacjeToolStripMenuItem})
            Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TopicsMenu, Me.HelpdeskMenu, Me.ToolStripSeparator1, Me.LicenseMenu, Me.AboutMenu})
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            '
            'ToolStripSeparator2
            '
            Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
            '
            'ToolStripSeparator3
            '
            Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
            '
            'ToolStripSeparator4
            '
            Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
            '
            'menuGridSMS
            '
            Me.menuGridSMS.Name = "menuGridSMS"
            Me.menuGridSMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuReply, Me.menuSendAgain, Me.menuAddToPhonebook, Me.ToolStripSeparator2, Me.menuDelete, Me.menuProperties})
            '
            'menuGridTasks
            '
            Me.menuGridTasks.Name = "menuGridTasks"
            Me.menuGridTasks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuTasksProperties, Me.ToolStripSeparator3, Me.menuTasksRemove, Me.menuTasksHold, Me.ToolStripSeparator4, Me.menuTasksRefresh, Me.menuTasksRun, Me.menuTasksMessages})
            '
            'TabControl
            '
            Me.TabControl.Name = "TabControl"
            Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TabControl.ImageList = Me.imgTabs
            Me.TabControl.Controls.Add(Me.tabMessages)
            Me.TabControl.Controls.Add(Me.tabAutoReplies)
            Me.TabControl.Controls.Add(Me.tabLog)
            Me.TabControl.Controls.Add(Me.tabTasks)
            Me.TabControl.Controls.Add(Me.tabPhonebook)
            '
            'tabMessages
            '
            Me.tabMessages.Name = "tabMessages"
            Me.tabMessages.Text = "Messages"
            Me.tabMessages.UseVisualStyleBackColor = True
            '
            'tabAutoReplies
            '
            Me.tabAutoReplies.Name = "tabAutoReplies"
            Me.tabAutoReplies.Text = "Auto-replies"
            Me.tabAutoReplies.UseVisualStyleBackColor = True
            '
            'tabLog
            '
            Me.tabLog.Name = "tabLog"
            Me.tabLog.Text = "Log"
            Me.tabLog.UseVisualStyleBackColor = True
            '
            'tabTasks
            '
            Me.tabTasks.Name = "tabTasks"
            Me.tabTasks.Text = "Tasks"
            Me.tabTasks.UseVisualStyleBackColor = True
            '
            'tabPhonebook
            '
            Me.tabPhonebook.Name = "tabPhonebook"
            Me.tabPhonebook.Text = "Phonebook"
            Me.tabPhonebook.UseVisualStyleBackColor = True
            Me.tabMessages.Controls.Add(Me.gridSMS)
            Me.tabMessages.Controls.Add(Me.Panel2)
            '
            'Panel2
            '
            Me.Panel2.Name = "Panel2"
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel2.Size = New System.Drawing.Size(980, 92)
            Me.Panel2.Controls.Add(Me.Label1)
            Me.Panel2.Controls.Add(Me.datFrom)
            Me.Panel2.Controls.Add(Me.timeFrom)
            Me.Panel2.Controls.Add(Me.Label2)
            Me.Panel2.Controls.Add(Me.datTo)
            Me.Panel2.Controls.Add(Me.timeTo)
            Me.Panel2.Controls.Add(Me.Label3)
            Me.Panel2.Controls.Add(Me.cmbDevice)
            Me.Panel2.Controls.Add(Me.Label8)
            Me.Panel2.Controls.Add(Me.cmbSender)
            Me.Panel2.Controls.Add(Me.btnSenderPhonebook)
            Me.Panel2.Controls.Add(Me.Label4)
            Me.Panel2.Controls.Add(Me.cmbRecipient)
            Me.Panel2.Controls.Add(Me.btnRecipientPhonebook)
            Me.Panel2.Controls.Add(Me.Label6)
            Me.Panel2.Controls.Add(Me.cmbStatus)
            Me.Panel2.Controls.Add(Me.Label7)
            Me.Panel2.Controls.Add(Me.cmbType)
            Me.Panel2.Controls.Add(Me.Label20)
            Me.Panel2.Controls.Add(Me.cmbTask)
            Me.Panel2.Controls.Add(Me.btnFilter)
            Me.Panel2.Controls.Add(Me.btnReset)
            Me.Panel2.Controls.Add(Me.btnRefresh)
            Me.Panel2.Controls.Add(Me.chkRefresh)
            Me.Panel2.Controls.Add(Me.numRefresh)
            Me.Panel2.Controls.Add(Me.btnExport)
            Me.Panel2.Controls.Add(Me.Label5)
            Me.Panel2.Controls.Add(Me.btnSendSingle)
            Me.Panel2.Controls.Add(Me.btnSendSheet)
            Me.Panel2.Controls.Add(Me.btnSendAddressbook)
            '
            'Label1
            '
            Me.Label1.Name = "Label1"
            Me.Label1.Location = New System.Drawing.Point(6, 8)
            Me.Label1.AutoSize = True
            Me.Label1.Text = "From:"
            '
            'datFrom
            '
            Me.datFrom.Name = "datFrom"
            Me.datFrom.Location = New System.Drawing.Point(60, 4)
            Me.datFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
            Me.datFrom.Size = New System.Drawing.Size(110, 20)
            '
            'timeFrom
            '
            Me.timeFrom.Name = "timeFrom"
            Me.timeFrom.Location = New System.Drawing.Point(176, 4)
            Me.timeFrom.Format = System.Windows.Forms.DateTimePickerFormat.Time
            Me.timeFrom.ShowUpDown = True
            Me.timeFrom.Size = New System.Drawing.Size(86, 20)
            '
            'Label2
            '
            Me.Label2.Name = "Label2"
            Me.Label2.Location = New System.Drawing.Point(6, 36)
            Me.Label2.AutoSize = True
            Me.Label2.Text = "To:"
            '
            'datTo
            '
            Me.datTo.Name = "datTo"
            Me.datTo.Location = New System.Drawing.Point(60, 32)
            Me.datTo.Format = System.Windows.Forms.DateTimePickerFormat.Short
            Me.datTo.Size = New System.Drawing.Size(110, 20)
            '
            'timeTo
            '
            Me.timeTo.Name = "timeTo"
            Me.timeTo.Location = New System.Drawing.Point(176, 32)
            Me.timeTo.Format = System.Windows.Forms.DateTimePickerFormat.Time
            Me.timeTo.ShowUpDown = True
            Me.timeTo.Size = New System.Drawing.Size(86, 20)
            '
            'Label3
            '
            Me.Label3.Name = "Label3"
            Me.Label3.Location = New System.Drawing.Point(270, 8)
            Me.Label3.AutoSize = True
            Me.Label3.Text = "Device:"
            '
            'cmbDevice
            '
            Me.cmbDevice.Name = "cmbDevice"
            Me.cmbDevice.Location = New System.Drawing.Point(330, 4)
            Me.cmbDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbDevice.Size = New System.Drawing.Size(140, 21)
            '
            'Label8
            '
            Me.Label8.Name = "Label8"
            Me.Label8.Location = New System.Drawing.Point(270, 36)
            Me.Label8.AutoSize = True
            Me.Label8.Text = "Sender:"
            '
            'cmbSender
            '
            Me.cmbSender.Name = "cmbSender"
            Me.cmbSender.Location = New System.Drawing.Point(330, 32)
            Me.cmbSender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbSender.Size = New System.Drawing.Size(140, 21)
            '
            'btnSenderPhonebook
            '
            Me.btnSenderPhonebook.Name = "btnSenderPhonebook"
            Me.btnSenderPhonebook.Location = New System.Drawing.Point(476, 31)
            Me.btnSenderPhonebook.Size = New System.Drawing.Size(26, 23)
            Me.btnSenderPhonebook.Text = "..."
            '
            'Label4
            '
            Me.Label4.Name = "Label4"
            Me.Label4.Location = New System.Drawing.Point(506, 8)
            Me.Label4.AutoSize = True
            Me.Label4.Text = "Recipient:"
            '
            'cmbRecipient
            '
            Me.cmbRecipient.Name = "cmbRecipient"
            Me.cmbRecipient.Location = New System.Drawing.Point(570, 4)
            Me.cmbRecipient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbRecipient.Size = New System.Drawing.Size(140, 21)
            '
            'btnRecipientPhonebook
            '
            Me.btnRecipientPhonebook.Name = "btnRecipientPhonebook"
            Me.btnRecipientPhonebook.Location = New System.Drawing.Point(716, 3)
            Me.btnRecipientPhonebook.Size = New System.Drawing.Size(26, 23)
            Me.btnRecipientPhonebook.Text = "..."
            '
            'Label6
            '
            Me.Label6.Name = "Label6"
            Me.Label6.Location = New System.Drawing.Point(506, 36)
            Me.Label6.AutoSize = True
            Me.Label6.Text = "Status:"
            '
            'cmbStatus
            '
            Me.cmbStatus.Name = "cmbStatus"
            Me.cmbStatus.Location = New System.Drawing.Point(570, 32)
            Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbStatus.Size = New System.Drawing.Size(140, 21)
            '
            'Label7
            '
            Me.Label7.Name = "Label7"
            Me.Label7.Location = New System.Drawing.Point(746, 8)
            Me.Label7.AutoSize = True
            Me.Label7.Text = "Type:"
            '
            'cmbType
            '
            Me.cmbType.Name = "cmbType"
            Me.cmbType.Location = New System.Drawing.Point(790, 4)
            Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbType.Size = New System.Drawing.Size(140, 21)
            '
            'Label20
            '
            Me.Label20.Name = "Label20"
            Me.Label20.Location = New System.Drawing.Point(746, 36)
            Me.Label20.AutoSize = True
            Me.Label20.Text = "Task:"
            '
            'cmbTask
            '
            Me.cmbTask.Name = "cmbTask"
            Me.cmbTask.Location = New System.Drawing.Point(790, 32)
            Me.cmbTask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbTask.Size = New System.Drawing.Size(140, 21)
            '
            'btnFilter
            '
            Me.btnFilter.Name = "btnFilter"
            Me.btnFilter.Location = New System.Drawing.Point(6, 62)
            Me.btnFilter.Size = New System.Drawing.Size(76, 24)
            Me.btnFilter.Text = "Filter"
            '
            'btnReset
            '
            Me.btnReset.Name = "btnReset"
            Me.btnReset.Location = New System.Drawing.Point(86, 62)
            Me.btnReset.Size = New System.Drawing.Size(76, 24)
            Me.btnReset.Text = "Reset"
            '
            'btnRefresh
            '
            Me.btnRefresh.Name = "btnRefresh"
            Me.btnRefresh.Location = New System.Drawing.Point(166, 62)
            Me.btnRefresh.Size = New System.Drawing.Size(76, 24)
            Me.btnRefresh.Text = "Refresh"
            '
            'chkRefresh
            '
            Me.chkRefresh.Name = "chkRefresh"
            Me.chkRefresh.Location = New System.Drawing.Point(250, 64)
            Me.chkRefresh.AutoSize = True
            Me.chkRefresh.Text = "Auto refresh (s):"
            '
            'numRefresh
            '
            Me.numRefresh.Name = "numRefresh"
            Me.numRefresh.Location = New System.Drawing.Point(370, 63)
            Me.numRefresh.Size = New System.Drawing.Size(50, 20)
            Me.numRefresh.Minimum = 5
            Me.numRefresh.Maximum = 3600
            Me.numRefresh.Value = 30
            '
            'btnExport
            '
            Me.btnExport.Name = "btnExport"
            Me.btnExport.Location = New System.Drawing.Point(430, 62)
            Me.btnExport.Size = New System.Drawing.Size(76, 24)
            Me.btnExport.Text = "Export"
            '
            'Label5
            '
            Me.Label5.Name = "Label5"
            Me.Label5.Location = New System.Drawing.Point(520, 67)
            Me.Label5.AutoSize = True
            Me.Label5.Text = "Send:"
            '
            'btnSendSingle
            '
            Me.btnSendSingle.Name = "btnSendSingle"
            Me.btnSendSingle.Location = New System.Drawing.Point(560, 62)
            Me.btnSendSingle.Size = New System.Drawing.Size(76, 24)
            Me.btnSendSingle.Text = "Single..."
            '
            'btnSendSheet
            '
            Me.btnSendSheet.Name = "btnSendSheet"
            Me.btnSendSheet.Location = New System.Drawing.Point(650, 62)
            Me.btnSendSheet.Size = New System.Drawing.Size(100, 24)
            Me.btnSendSheet.Text = "From sheet..."
            '
            'btnSendAddressbook
            '
            Me.btnSendAddressbook.Name = "btnSendAddressbook"
            Me.btnSendAddressbook.Location = New System.Drawing.Point(760, 62)
            Me.btnSendAddressbook.Size = New System.Drawing.Size(100, 24)
            Me.btnSendAddressbook.Text = "From phonebook..."
            '
            'gridSMS
            '
            Me.gridSMS.Name = "gridSMS"
            Me.gridSMS.AllowUserToAddRows = False
            Me.gridSMS.AllowUserToDeleteRows = False
            Me.gridSMS.ReadOnly = True
            Me.gridSMS.RowHeadersVisible = False
            Me.gridSMS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.gridSMS.Dock = System.Windows.Forms.DockStyle.Fill
            Me.gridSMS.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.gridSMS.ContextMenuStrip = Me.menuGridSMS
            Me.gridSMS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Kierunek, Me.Id, Me.Typ, Me.Data, Me.Urządzenie, Me.Nadawca, Me.Adresat, Me.Treść, Me.KodStatusu, Me.Status})
            '
            'Kierunek
            '
            Me.Kierunek.Name = "Kierunek"
            Me.Kierunek.HeaderText = "Direction"
            '
            'Id
            '
            Me.Id.Name = "Id"
            Me.Id.HeaderText = "Id"
            '
            'Typ
            '
            Me.Typ.Name = "Typ"
            Me.Typ.HeaderText = "Type"
            '
            'Data
            '
            Me.Data.Name = "Data"
            Me.Data.HeaderText = "Date"
            '
            'Urządzenie
            '
            Me.Urządzenie.Name = "Urządzenie"
            Me.Urządzenie.HeaderText = "Device"
            '
            'Nadawca
            '
            Me.Nadawca.Name = "Nadawca"
            Me.Nadawca.HeaderText = "Sender"
            '
            'Adresat
            '
            Me.Adresat.Name = "Adresat"
            Me.Adresat.HeaderText = "Recipient"
            '
            'Treść
            '
            Me.Treść.Name = "Treść"
            Me.Treść.HeaderText = "Content"
            '
            'KodStatusu
            '
            Me.KodStatusu.Name = "KodStatusu"
            Me.KodStatusu.HeaderText = "Status code"
            '
            'Status
            '
            Me.Status.Name = "Status"
            Me.Status.HeaderText = "Status"
            Me.tabAutoReplies.Controls.Add(Me.gridRules)
            Me.tabAutoReplies.Controls.Add(Me.btnNewRule)
            Me.tabAutoReplies.Controls.Add(Me.btnRuleProperties)
            Me.tabAutoReplies.Controls.Add(Me.btnDeleteRule)
            '
            'gridRules
            '
            Me.gridRules.Name = "gridRules"
            Me.gridRules.AllowUserToAddRows = False
            Me.gridRules.AllowUserToDeleteRows = False
            Me.gridRules.ReadOnly = True
            Me.gridRules.RowHeadersVisible = False
            Me.gridRules.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.gridRules.Dock = System.Windows.Forms.DockStyle.None
            Me.gridRules.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.gridRules.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.gridRules.Location = New System.Drawing.Point(6, 36)
            Me.gridRules.Size = New System.Drawing.Size(960, 500)
            Me.gridRules.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.colRuleName, Me.colPriority, Me.colFlag, Me.colConditions, Me.colResponse, Me.colActive})
            '
            'Column1
            '
            Me.Column1.Name = "Column1"
            Me.Column1.HeaderText = "Id"
            '
            'colRuleName
            '
            Me.colRuleName.Name = "colRuleName"
            Me.colRuleName.HeaderText = "Name"
            '
            'colPriority
            '
            Me.colPriority.Name = "colPriority"
            Me.colPriority.HeaderText = "Priority"
            '
            'colFlag
            '
            Me.colFlag.Name = "colFlag"
            Me.colFlag.HeaderText = "Flag"
            '
            'colConditions
            '
            Me.colConditions.Name = "colConditions"
            Me.colConditions.HeaderText = "Conditions"
            '
            'colResponse
            '
            Me.colResponse.Name = "colResponse"
            Me.colResponse.HeaderText = "Response"
            '
            'colActive
            '
            Me.colActive.Name = "colActive"
            Me.colActive.HeaderText = "Active"
            Me.Column1.Visible = False
            '
            'btnNewRule
            '
            Me.btnNewRule.Name = "btnNewRule"
            Me.btnNewRule.Location = New System.Drawing.Point(6, 6)
            Me.btnNewRule.Size = New System.Drawing.Size(90, 24)
            Me.btnNewRule.Text = "New..."
            '
            'btnRuleProperties
            '
            Me.btnRuleProperties.Name = "btnRuleProperties"
            Me.btnRuleProperties.Location = New System.Drawing.Point(102, 6)
            Me.btnRuleProperties.Size = New System.Drawing.Size(90, 24)
            Me.btnRuleProperties.Text = "Properties..."
            '
            'btnDeleteRule
            '
            Me.btnDeleteRule.Name = "btnDeleteRule"
            Me.btnDeleteRule.Location = New System.Drawing.Point(198, 6)
            Me.btnDeleteRule.Size = New System.Drawing.Size(90, 24)
            Me.btnDeleteRule.Text = "Delete"
            Me.tabLog.Controls.Add(Me.txtLog)
            Me.tabLog.Controls.Add(Me.btnGetLog)
            '
            'txtLog
            '
            Me.txtLog.Name = "txtLog"
            Me.txtLog.Multiline = True
            Me.txtLog.ReadOnly = True
            Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Me.txtLog.WordWrap = False
            Me.txtLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtLog.Location = New System.Drawing.Point(6, 36)
            Me.txtLog.Size = New System.Drawing.Size(960, 500)
            '
            'btnGetLog
            '
            Me.btnGetLog.Name = "btnGetLog"
            Me.btnGetLog.Location = New System.Drawing.Point(6, 6)
            Me.btnGetLog.Size = New System.Drawing.Size(90, 24)
            Me.btnGetLog.Text = "Show log"
            Me.tabTasks.Controls.Add(Me.dgTasks)
            Me.tabTasks.Controls.Add(Me.Panel4)
            '
            'Panel4
            '
            Me.Panel4.Name = "Panel4"
            Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel4.Size = New System.Drawing.Size(980, 34)
            Me.Panel4.Controls.Add(Me.btnRefreshTasks)
            Me.Panel4.Controls.Add(Me.btnPropertiesTask)
            Me.Panel4.Controls.Add(Me.btnDeleteTask)
            '
            'btnRefreshTasks
            '
            Me.btnRefreshTasks.Name = "btnRefreshTasks"
            Me.btnRefreshTasks.Location = New System.Drawing.Point(6, 5)
            Me.btnRefreshTasks.Size = New System.Drawing.Size(90, 24)
            Me.btnRefreshTasks.Text = "Refresh"
            '
            'btnPropertiesTask
            '
            Me.btnPropertiesTask.Name = "btnPropertiesTask"
            Me.btnPropertiesTask.Location = New System.Drawing.Point(102, 5)
            Me.btnPropertiesTask.Size = New System.Drawing.Size(90, 24)
            Me.btnPropertiesTask.Text = "Properties..."
            '
            'btnDeleteTask
            '
            Me.btnDeleteTask.Name = "btnDeleteTask"
            Me.btnDeleteTask.Location = New System.Drawing.Point(198, 5)
            Me.btnDeleteTask.Size = New System.Drawing.Size(90, 24)
            Me.btnDeleteTask.Text = "Delete"
            '
            'dgTasks
            '
            Me.dgTasks.Name = "dgTasks"
            Me.dgTasks.AllowUserToAddRows = False
            Me.dgTasks.AllowUserToDeleteRows = False
            Me.dgTasks.ReadOnly = True
            Me.dgTasks.RowHeadersVisible = False
            Me.dgTasks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.dgTasks.Dock = System.Windows.Forms.DockStyle.Fill
            Me.dgTasks.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.dgTasks.ContextMenuStrip = Me.menuGridTasks
            Me.dgTasks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTaskId, Me.colTaskName, Me.colTaskCountAll, Me.colTaskCountStat, Me.colTaskProgress, Me.colPercentage, Me.colTaskCreated, Me.colTaskFinished, Me.colTaskStatus, Me.colStatusDescription})
            '
            'colTaskId
            '
            Me.colTaskId.Name = "colTaskId"
            Me.colTaskId.HeaderText = "Id"
            '
            'colTaskName
            '
            Me.colTaskName.Name = "colTaskName"
            Me.colTaskName.HeaderText = "Name"
            '
            'colTaskCountAll
            '
            Me.colTaskCountAll.Name = "colTaskCountAll"
            Me.colTaskCountAll.HeaderText = "Messages"
            '
            'colTaskCountStat
            '
            Me.colTaskCountStat.Name = "colTaskCountStat"
            Me.colTaskCountStat.HeaderText = "Processed"
            '
            'colTaskProgress
            '
            Me.colTaskProgress.Name = "colTaskProgress"
            Me.colTaskProgress.HeaderText = "Progress"
            '
            'colPercentage
            '
            Me.colPercentage.Name = "colPercentage"
            Me.colPercentage.HeaderText = "%"
            '
            'colTaskCreated
            '
            Me.colTaskCreated.Name = "colTaskCreated"
            Me.colTaskCreated.HeaderText = "Created"
            '
            'colTaskFinished
            '
            Me.colTaskFinished.Name = "colTaskFinished"
            Me.colTaskFinished.HeaderText = "Finished"
            '
            'colTaskStatus
            '
            Me.colTaskStatus.Name = "colTaskStatus"
            Me.colTaskStatus.HeaderText = "Status"
            '
            'colStatusDescription
            '
            Me.colStatusDescription.Name = "colStatusDescription"
            Me.colStatusDescription.HeaderText = "Description"
            Me.tabPhonebook.Controls.Add(Me.dgvPhonebookEntries)
            Me.tabPhonebook.Controls.Add(Me.Panel3)
            '
            'Panel3
            '
            Me.Panel3.Name = "Panel3"
            Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
            Me.Panel3.Size = New System.Drawing.Size(220, 500)
            Me.Panel3.Controls.Add(Me.lvPhonebookGroups)
            Me.Panel3.Controls.Add(Me.btnPhonegroupNew)
            Me.Panel3.Controls.Add(Me.btnPhonegroupRemove)
            Me.Panel3.Controls.Add(Me.btnPhonegroupSend)
            Me.Panel3.Controls.Add(Me.btnPhonebookNewContact)
            Me.Panel3.Controls.Add(Me.btnPhonebookRemoveContact)
            Me.Panel3.Controls.Add(Me.btnPhonebookSend)
            Me.Panel3.Controls.Add(Me.btnPhonebookSearch)
            Me.Panel3.Controls.Add(Me.btnPhonebookLoadFile)
            Me.Panel3.Controls.Add(Me.btnPhonebookSaveFile)
            '
            'btnPhonegroupNew
            '
            Me.btnPhonegroupNew.Name = "btnPhonegroupNew"
            Me.btnPhonegroupNew.Location = New System.Drawing.Point(6, 6)
            Me.btnPhonegroupNew.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonegroupNew.Text = "New group"
            '
            'btnPhonegroupRemove
            '
            Me.btnPhonegroupRemove.Name = "btnPhonegroupRemove"
            Me.btnPhonegroupRemove.Location = New System.Drawing.Point(6, 34)
            Me.btnPhonegroupRemove.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonegroupRemove.Text = "Remove group"
            '
            'btnPhonegroupSend
            '
            Me.btnPhonegroupSend.Name = "btnPhonegroupSend"
            Me.btnPhonegroupSend.Location = New System.Drawing.Point(6, 62)
            Me.btnPhonegroupSend.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonegroupSend.Text = "Send to group"
            '
            'btnPhonebookNewContact
            '
            Me.btnPhonebookNewContact.Name = "btnPhonebookNewContact"
            Me.btnPhonebookNewContact.Location = New System.Drawing.Point(6, 96)
            Me.btnPhonebookNewContact.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonebookNewContact.Text = "New contact"
            '
            'btnPhonebookRemoveContact
            '
            Me.btnPhonebookRemoveContact.Name = "btnPhonebookRemoveContact"
            Me.btnPhonebookRemoveContact.Location = New System.Drawing.Point(6, 124)
            Me.btnPhonebookRemoveContact.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonebookRemoveContact.Text = "Remove contact"
            '
            'btnPhonebookSend
            '
            Me.btnPhonebookSend.Name = "btnPhonebookSend"
            Me.btnPhonebookSend.Location = New System.Drawing.Point(6, 152)
            Me.btnPhonebookSend.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonebookSend.Text = "Send to contacts"
            '
            'btnPhonebookSearch
            '
            Me.btnPhonebookSearch.Name = "btnPhonebookSearch"
            Me.btnPhonebookSearch.Location = New System.Drawing.Point(6, 180)
            Me.btnPhonebookSearch.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonebookSearch.Text = "Search"
            '
            'btnPhonebookLoadFile
            '
            Me.btnPhonebookLoadFile.Name = "btnPhonebookLoadFile"
            Me.btnPhonebookLoadFile.Location = New System.Drawing.Point(6, 214)
            Me.btnPhonebookLoadFile.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonebookLoadFile.Text = "Load file..."
            '
            'btnPhonebookSaveFile
            '
            Me.btnPhonebookSaveFile.Name = "btnPhonebookSaveFile"
            Me.btnPhonebookSaveFile.Location = New System.Drawing.Point(6, 242)
            Me.btnPhonebookSaveFile.Size = New System.Drawing.Size(208, 24)
            Me.btnPhonebookSaveFile.Text = "Save file..."
            '
            'lvPhonebookGroups
            '
            Me.lvPhonebookGroups.Name = "lvPhonebookGroups"
            Me.lvPhonebookGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lvPhonebookGroups.Location = New System.Drawing.Point(6, 272)
            Me.lvPhonebookGroups.Size = New System.Drawing.Size(208, 220)
            '
            'dgvPhonebookEntries
            '
            Me.dgvPhonebookEntries.Name = "dgvPhonebookEntries"
            Me.dgvPhonebookEntries.AllowUserToAddRows = False
            Me.dgvPhonebookEntries.AllowUserToDeleteRows = False
            Me.dgvPhonebookEntries.ReadOnly = True
            Me.dgvPhonebookEntries.RowHeadersVisible = False
            Me.dgvPhonebookEntries.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.dgvPhonebookEntries.Dock = System.Windows.Forms.DockStyle.Fill
            Me.dgvPhonebookEntries.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.dgvPhonebookEntries.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPhonebookId, Me.colPhonebookName, Me.colPhonebookNumber, Me.colPhonebookComment, Me.colP1, Me.colP2, Me.colP3})
            '
            'colPhonebookId
            '
            Me.colPhonebookId.Name = "colPhonebookId"
            Me.colPhonebookId.HeaderText = "Id"
            '
            'colPhonebookName
            '
            Me.colPhonebookName.Name = "colPhonebookName"
            Me.colPhonebookName.HeaderText = "Name"
            '
            'colPhonebookNumber
            '
            Me.colPhonebookNumber.Name = "colPhonebookNumber"
            Me.colPhonebookNumber.HeaderText = "Number"
            '
            'colPhonebookComment
            '
            Me.colPhonebookComment.Name = "colPhonebookComment"
            Me.colPhonebookComment.HeaderText = "E-mail"
            '
            'colP1
            '
            Me.colP1.Name = "colP1"
            Me.colP1.HeaderText = "Position"
            '
            'colP2
            '
            Me.colP2.Name = "colP2"
            Me.colP2.HeaderText = "Department"
            '
            'colP3
            '
            Me.colP3.Name = "colP3"
            Me.colP3.HeaderText = "Note"
            '
            'StatusBar
            '
            Me.StatusBar.Name = "StatusBar"
            Me.StatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusLabel, Me.statusProgress})
            '
            'statusLabel
            '
            Me.statusLabel.Name = "statusLabel"
            Me.statusLabel.Spring = True
            Me.statusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.statusLabel.Text = ""
            '
            'statusProgress
            '
            Me.statusProgress.Name = "statusProgress"
            Me.statusProgress.Size = New System.Drawing.Size(150, 16)
            '
            'NotifyIcon
            '
            Me.NotifyIcon.Text = App.ResourceStrings.CaptionText
            Me.NotifyIcon.Icon = Me.Icon
            '
            'imgTabs
            '
            Me.imgTabs.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
            Me.imgTabs.ImageSize = New System.Drawing.Size(16, 16)
            '
            'imgButtons
            '
            Me.imgButtons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
            Me.imgButtons.ImageSize = New System.Drawing.Size(16, 16)
            '
            'TimerSMS
            '
            Me.TimerSMS.Interval = 5000
            '
            'UpdateCheck
            '
            Me.UpdateCheck.Interval = 3600000
            '
            'WorkerSMS
            '
            Me.WorkerSMS.WorkerReportsProgress = True
            '
            'UpdateCheckWorker
            '
            '
            'GridForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(1000, 680)
            Me.Controls.Add(Me.TabControl)
            Me.Controls.Add(Me.MenuBar)
            Me.Controls.Add(Me.Panel1)
            Me.Controls.Add(Me.StatusBar)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.MainMenuStrip = Me.MenuBar
            Me.Name = "GridForm"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = App.ResourceStrings.CaptionText
            CType(Me.gridSMS, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.gridRules, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.dgTasks, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.dgvPhonebookEntries, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.numRefresh, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.MenuBar.ResumeLayout(False)
            Me.MenuBar.PerformLayout()
            Me.menuGridSMS.ResumeLayout(False)
            Me.menuGridSMS.PerformLayout()
            Me.menuGridTasks.ResumeLayout(False)
            Me.menuGridTasks.PerformLayout()
            Me.TabControl.ResumeLayout(False)
            Me.TabControl.PerformLayout()
            Me.tabMessages.ResumeLayout(False)
            Me.tabMessages.PerformLayout()
            Me.tabAutoReplies.ResumeLayout(False)
            Me.tabAutoReplies.PerformLayout()
            Me.tabLog.ResumeLayout(False)
            Me.tabLog.PerformLayout()
            Me.tabTasks.ResumeLayout(False)
            Me.tabTasks.PerformLayout()
            Me.tabPhonebook.ResumeLayout(False)
            Me.tabPhonebook.PerformLayout()
            Me.Panel2.ResumeLayout(False)
            Me.Panel2.PerformLayout()
            Me.Panel3.ResumeLayout(False)
            Me.Panel3.PerformLayout()
            Me.Panel4.ResumeLayout(False)
            Me.Panel4.PerformLayout()
            Me.StatusBar.ResumeLayout(False)
            Me.StatusBar.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
    End Class
End Namespace
