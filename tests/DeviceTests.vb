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
        Dim offered = New 헢.MyStringConverter().GetStandardValues(Nothing).Cast(Of String).ToList()
        Assert.Equal(ports.OrderBy(Function(name) name), offered.OrderBy(Function(name) name))
        properties.Port = offered(0)
        DeviceManager.Save()
        Assert.Contains("<Port>" & offered(0) & "</Port>", File.ReadAllText(DeviceManager.DeviceFilePath))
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
