Imports System.IO
Imports PriteTo

Public Class DeviceTests
    Public Sub New()
        UseTestDataFolder()
    End Sub

    Private Shared Function NewDevice(port As String, status As Integer) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {App.ResourceStrings.PortKey, port}, {App.ResourceStrings.BaudRateKey, "9600"}, {App.ResourceStrings.OptionKey, "SM"},
            {App.ResourceStrings.DescriptionKey, "a & b"}, {App.ResourceStrings.Key_Pin, "1234"}, {App.ResourceStrings.Key_SmsCenter, "+48601000310"},
            {App.ResourceStrings.StatusKey, status}}
    End Function

    <Fact>
    Public Sub DeviceFileRoundTrip()
        DeviceManager.Devices.Clear()
        DeviceManager.Devices.Add("modem1", NewDevice("COM91", 1))
        DeviceManager.Save()
        DeviceManager.Devices.Clear()
        ' Loading connects each device and reads its details; that reading needs the culture named
        ' by a hidden string and ends there, after the devices are loaded.
        Assert.Throws(Of Globalization.CultureNotFoundException)(Sub() DeviceManager.LoadDevices())
        Dim info = DeviceManager.Devices("modem1")
        Assert.Equal("COM91", info(App.ResourceStrings.PortKey))
        Assert.Equal("9600", info(App.ResourceStrings.BaudRateKey))
        Assert.Equal("1234", info(App.ResourceStrings.Key_Pin))
        Assert.Equal("+48601000310", info(App.ResourceStrings.Key_SmsCenter))
        ' Its status was never read from a modem: offline.
        Assert.Equal("0", info(App.ResourceStrings.StatusKey))
    End Sub

    <Fact>
    Public Sub LocksExpireUnlessPermanent()
        DeviceManager.AddLock("COM81")
        Assert.True(DeviceManager.IsLocked("COM81"))
        DeviceManager.Locks("COM81") = Now.AddSeconds(-11).ToString()
        Assert.False(DeviceManager.IsLocked("COM81"))

        DeviceManager.AddLock("COM82", True)
        DeviceManager.RemoveLock("COM82")
        Assert.True(DeviceManager.IsPermanentlyLocked("COM82"))
        DeviceManager.RemoveLock("COM82", True)
        Assert.False(DeviceManager.IsLocked("COM82"))

        ' A timed lock is extended from a 9 o'clock expiry to a 10 o'clock one (times as en-US writes them).
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            Dim nine = Today.AddHours(9.5)
            While nine < Now : nine = nine.AddHours(12) : End While
            Dim seconds = CInt((nine - Now).TotalSeconds)
            DeviceManager.AddLock("COM83", False, seconds)
            DeviceManager.AddLock("COM83", False, seconds + 3600)
            Assert.True(DateTime.Parse(DeviceManager.Locks("COM83")) > nine.AddMinutes(30))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            DeviceManager.RemoveLock("COM83", True)
        End Try
    End Sub

    <Fact>
    Public Sub NextDeviceSkipsOfflineAndLockedDevices()
        DeviceManager.Devices.Clear()
        DeviceManager.Devices.Add("offline", NewDevice("COM71", 0))
        DeviceManager.Devices.Add("ready", NewDevice("COM72", 1))
        DeviceManager.Devices.Add("locked", NewDevice("COM73", 3))
        DeviceManager.Devices.Add("busy", NewDevice("COM74", 2))
        DeviceManager.RotationIndex = 0
        Assert.Equal("ready", DeviceManager.NextDevice())
        Assert.Equal("busy", DeviceManager.NextDevice())
    End Sub

    <Fact>
    Public Sub DeviceFormSavesADeviceThatPinAndPropertiesSeeAfterRestart()
        DeviceManager.Devices.Clear()
        ' This machine names its serial ports /dev/ttyS0 and the like, without a COM number.
        Dim ports = IO.Ports.SerialPort.GetPortNames()
        Assert.Contains(ports, Function(name) Not name.StartsWith("COM"))
        Using form As New 헢.ModemSettingsForm
            form.Show()
            Assert.Equal(ports.OrderBy(Function(name) name), Ctl(Of ComboBox)(form, "cmbPort").Items.Cast(Of String).OrderBy(Function(name) name))
            Ctl(Of TextBox)(form, "txtName").Text = "gsm1"
            Ctl(Of ComboBox)(form, "cmbPort").Text = "COM61"
            Ctl(Of TextBox)(form, "txtPIN").Text = "4321"
            Click(form, "btnSave")
        End Using
        DeviceManager.Devices.Clear()
        Assert.Throws(Of Globalization.CultureNotFoundException)(Sub() DeviceManager.LoadDevices())
        Using pin As New PIN
            pin.Show()
            Assert.Contains("gsm1", Ctl(Of ComboBox)(pin, "cmbDevice").Items.Cast(Of String))
        End Using
        Dim properties As New 헢.ModemProperties("gsm1")
        Assert.Equal("COM61", properties.Port)
        Assert.Equal("4321", properties.Pin)
        ' A second device under the same name is refused.
        Using form As New 헢.ModemSettingsForm
            form.Show()
            Ctl(Of TextBox)(form, "txtName").Text = "gsm1"
            Ctl(Of ComboBox)(form, "cmbPort").Text = "COM62"
            Assert.Equal({"이미 동일한 장비 이름이 등록 되어있습니다."}, AnswerMessages(Sub() Click(form, "btnSave")))
        End Using
        Assert.Equal("COM61", DeviceManager.Devices("gsm1")(App.ResourceStrings.PortKey))
        ' The properties' Port row offers the same ports, and the one chosen is stored.
        Dim offered = New 헢.PortNameConverter().GetStandardValues(Nothing).Cast(Of String).ToList()
        Assert.Equal(ports.OrderBy(Function(name) name), offered.OrderBy(Function(name) name))
        properties.Port = offered(0)
        DeviceManager.Save()
        Assert.Contains("<Port>" & offered(0) & "</Port>", File.ReadAllText(DeviceManager.DeviceFilePath))
    End Sub

    ''' <summary>How many handles this process holds open on the serial port.</summary>
    Private Shared Function OpenHandles(port As String) As Integer
        Dim list As New Diagnostics.ProcessStartInfo("ls", "-l /proc/" & Diagnostics.Process.GetCurrentProcess().Id & "/fd") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using ls = Diagnostics.Process.Start(list)
            Return ls.StandardOutput.ReadToEnd().Split(ControlChars.Lf).Count(Function(line) line.EndsWith(" " & port))
        End Using
    End Function

    <Fact>
    Public Sub DeviceFormTestAndDiscoverReportAPortWithoutAModem()
        Using form As New 헢.ModemSettingsForm
            form.Show()
            ' Test on a port that does not exist: the probe reports it and the program goes on.
            form.cmbPort.Text = "COM61"
            Assert.Equal({"모뎀 접근에 실패 하였습니다."}, AnswerMessages(Sub() form.btnTest.PerformClick()))
            ' Discover on a port that opens but where no modem answers: the port is released.
            Dim port = IO.Ports.SerialPort.GetPortNames().First(Function(name) Not name.StartsWith("COM"))
            form.cmbPort.Text = port
            Dim before = OpenHandles(port)
            Assert.Equal({"모뎀 상태를 확인 하세요."}, AnswerMessages(Sub() form.btnDiscover.PerformClick()))
            Assert.Equal(before, OpenHandles(port))
        End Using
    End Sub

    <Fact>
    Public Sub PinFormRefusesWhatItCannotSend()
        DeviceManager.Devices.Clear()
        DeviceManager.Devices.Add("pinmodem", NewDevice("COM51", 1))
        Using pin As New PIN
            pin.Show()
            Assert.Equal({"기기를 선택하세요."}, AnswerMessages(Sub() Click(pin, "btnSave")))
            Ctl(Of ComboBox)(pin, "cmbDevice").SelectedIndex = 0
            Ctl(Of MaskedTextBox)(pin, "txtNewPIN").Text = "12"
            Assert.Equal({"비지번 길이 4."}, AnswerMessages(Sub() Click(pin, "btnSave")))
            Ctl(Of MaskedTextBox)(pin, "txtNewPIN").Text = "1234"
            Ctl(Of MaskedTextBox)(pin, "txtCurrentPIN").Text = "12"
            Assert.Equal({"비밀번 길이 4."}, AnswerMessages(Sub() Click(pin, "btnSave")))
            ' A port in use is not driven.
            Ctl(Of MaskedTextBox)(pin, "txtCurrentPIN").Text = "1111"
            DeviceManager.AddLock("COM51", True)
            Dim messages = AnswerMessages(Sub() Click(pin, "btnSave"))
            DeviceManager.RemoveLock("COM51", True)
            Assert.Equal({App.ResourceStrings.DeviceBusyPrefix & "pinmodem 먼저 중지하세요."}, messages)
            ' Free, the port is driven; no modem answers, so the change is refused.
            Assert.Equal({"새로운 비밀번호 실패."}, AnswerMessages(Sub() Click(pin, "btnSave")))
        End Using
    End Sub
End Class
