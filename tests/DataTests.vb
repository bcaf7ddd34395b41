Imports System.IO
Imports System.IO.Compression

Public Class DataTests
    Public Sub New()
        UseTestDataFolder()
    End Sub

    <Fact>
    Public Sub LogTabShowsTheLog()
        Common.WriteLog("log line for the log tab")
        Using main As New 헢.GridForm
            Click(main, "btnGetLog")
            Assert.Contains("log line for the log tab", Ctl(Of TextBox)(main, "txtLog").Text)
        End Using
    End Sub

    <Fact>
    Public Sub BackupZipsOnlyTheCheckedFiles()
        File.WriteAllText(헢.ApplicationData & 헢.DeviceFileName, "devices")
        Common.WriteLog("backed up")
        Dim zip = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".zip")
        Using backup As New 헢.SaveRestoreForm
            Ctl(Of TextBox)(backup, "txtSaveFile").Text = zip
            Ctl(Of CheckBox)(backup, "chkCopyDB").Checked = True
            Ctl(Of CheckBox)(backup, "chkCopyDevices").Checked = False
            Ctl(Of CheckBox)(backup, "chkCopySettings").Checked = False
            Ctl(Of CheckBox)(backup, "chkCopyLogs").Checked = True
            Dim messages = AnswerMessages(Sub() Click(backup, "btnSave"))
            Assert.Equal({"Operation completed successfully"}, messages)
        End Using
        Using archive = ZipFile.OpenRead(zip)
            Assert.Equal({헢.DBFileName, "Logs.txt"}, archive.Entries.Select(Function(e) e.FullName).OrderBy(Function(n) n, StringComparer.Ordinal))
        End Using
        Assert.False(Directory.Exists(헢.ApplicationData & 헢.BackupFolder))
        ' Choosing that zip for a restore offers only the items it holds.
        Using restore As New 헢.SaveRestoreForm
            restore.Show()
            AnswerMessages(Sub() Click(restore, "btnRestoreBrowse"), fileName:=zip)
            Assert.Equal({True, False, False, True}, {"chkRestoreDB", "chkRestoreDevices", "chkRestoreSettings", "chkRestoreLogs"}.Select(Function(name) Ctl(Of CheckBox)(restore, name).Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub StartAppliesAPendingRestore()
        Dim folder = 헢.ApplicationData & 헢.RestoreFolder
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, 헢.ProgramSettings), "<Settings><Setting Key=""restored"">yes</Setting></Settings>")
        헢.ApplyPendingRestore()
        Common.LoadSettings()
        Assert.Equal("yes", Common.ServerConfig("restored"))
        Assert.False(Directory.Exists(folder))
    End Sub

    <Fact>
    Public Sub SettingsSurviveASaveAndReload()
        헢.gc_Setup(헢.m_설정.SET_AUTOMODE) = True
        헢.gc_Setup(헢.m_설정.API_KEY) = "secret"
        헢.m_설정.gc_Board.SaveSettings(True)
        헢.gc_Setup(헢.m_설정.SET_AUTOMODE) = False
        Common.LoadSettings()
        Assert.True(CBool(헢.gc_Setup(헢.m_설정.SET_AUTOMODE)))
        ' The settings screen's API key is the key the HTTP API reads; an unset key reads empty.
        Assert.Equal("secret", Common.ServerConfig(App.ResourceStrings.HttpAuthCodeKey))
        Assert.Equal("", Common.ServerConfig("never set"))
    End Sub

    <Fact>
    Public Sub PhoneNumberRules()
        Assert.Equal("+48600-100200", Common.NormalizeNumber(" +48 (600)-100.200"))
        Assert.True(Common.IsValidNumber("+48 600-100-200"))
        Assert.False(Common.IsValidNumber(Nothing))
        Assert.False(Common.IsValidNumber("12"))
        Assert.False(Common.IsValidNumber("600a100"))
    End Sub
End Class
