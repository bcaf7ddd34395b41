' Collects a modem's name, port, PIN, storage and SMS centre, checks them, and stores them as a
' string dictionary in DeviceManager.Devices under the name. It then calls 모뎀설정.설정파일_쓰기 and marks
' the port in 모뎀설정.DeviceList. Discover reads device details through a temporary GsmModem on the
' chosen port, or opens the Discovery dialog when no port is given. Test uses the pooled modem in
' 수정모드, and otherwise a ProbeWorker on its own thread. Callers set 수정모드 before the form loads,
' because Load, save and test all read it.
Namespace 헢
Public Class ModemSettingsForm

    ''' <summary>
    ''' When True, Load changes the save caption, save accepts and replaces an existing name, and
    ''' test uses the modem already in ModemPool.
    ''' </summary>
    Public 수정모드 As Boolean = False

    Private Sub ModemSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failing statement in Load is skipped and the next one runs, so a failed port query
        ' or binding still leaves the form open with partial contents.
        On Error Resume Next
        Me.cmbPort.Items.Clear()

        Dim portNames() As String = System.IO.Ports.SerialPort.GetPortNames()

        ' Port names are sorted by the number after "COM", so COM10 follows COM9, not COM1. A
        ' name without a number (/dev/ttyS0) counts as 0 and is listed first.
        Me.cmbPort.DataSource = portNames.OrderBy(Function(portName) Val((portName.Replace("COM", String.Empty)))).ToList()

        ' The text is kept before clearing and rebinding so the centre shown before binding can be
        ' put back afterwards.
        Dim shownCentre As String = Me.cmbSMSCenter.Text

        Me.cmbSMSCenter.Items.Clear()

        ' Each SMSCenterList entry must expose Key and Value: Key is shown, and SelectedValue
        ' returns Value.
        Me.cmbSMSCenter.DataSource = New BindingSource(모뎀설정.SMSCenterList, Nothing)
        Me.cmbSMSCenter.DisplayMember = "Key"
        Me.cmbSMSCenter.ValueMember = "Value"

        If shownCentre IsNot Nothing Then
            Me.cmbSMSCenter.Text = shownCentre
        End If


        If (수정모드 = True) Then
            Me.btnSave.Text = "수정"
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        If (Me.txtName.Text Is "") Then
            MsgBox("장비 이름을 입력해주세요", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A duplicate name is rejected only outside 수정모드; in 수정모드 an existing name passes and its
        ' entry is replaced below.
        If (DeviceManager.Devices.ContainsKey(Me.txtName.Text) And 수정모드 = False) Then
            MsgBox("이미 동일한 장비 이름이 등록 되어있습니다.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (Me.cmbPort.Text Is "") Then
            MsgBox("포트를 배정해주세요", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        '------------------------------------- 
        Dim settings As New Dictionary(Of String, String)
        settings.Add(App.ResourceStrings.Key_Port, Me.cmbPort.Text)
        settings.Add(App.ResourceStrings.Key_Pin, Me.txtPIN.Text)
        settings.Add(App.ResourceStrings.Key_SmsStorage, Me.cmbStorage.Text)
        ' An index of 0 or less (nothing selected or the first entry) stores the typed text; index
        ' 2 stores the third entry's Value. Discover and test use the same expression.
        settings.Add(App.ResourceStrings.Key_SmsCenter, CStr(If(Me.cmbSMSCenter.SelectedIndex <= 0, Me.cmbSMSCenter.Text, Me.cmbSMSCenter.SelectedValue)))

        ' In 수정모드 with a new name, the entry is added rather than replaced; Add cannot hit a
        ' duplicate because the earlier check blocks it outside 수정모드.
        If (수정모드 = True AndAlso DeviceManager.Devices.ContainsKey(Me.txtName.Text)) Then
            DeviceManager.Devices(Me.txtName.Text) = settings
        Else
            DeviceManager.Devices.Add(Me.txtName.Text, settings)
        End If

        모뎀설정.설정파일_쓰기()
        모뎀설정.DeviceList(Me.cmbPort.Text) = True

        ' Lets the code that showed the form with ShowDialog tell a save (OK) from cancel.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Public Sub btnDiscover_Click(sender As Object, e As EventArgs) Handles btnDiscover.Click

        If (Me.cmbPort.Text.Trim <> "") Then

            Me.lblManufacturerText.Text = ""
            Me.lblCSQText.Text = ""
            Me.lblIMEIText.Text = ""
            Me.lblModelText.Text = ""
            Me.lblNumberText.Text = ""
            Me.lblPINText.Text = ""
            Me.lblSMSCenterText.Text = ""
            Me.lblSNtext.Text = ""
            Me.lblCSQText.Text = ""

            Try

                Me.Cursor = Cursors.WaitCursor

                ' Using disposes the modem even when Open or ReadDeviceInfo throws; the port is
                ' opened explicitly because the constructor is not relied on to open it.
                Using testing_modem As New GsmModem(Me.cmbPort.Text, Me.txtPIN.Text, CStr(If(Me.cmbSMSCenter.SelectedIndex <= 0, Me.cmbSMSCenter.Text, Me.cmbSMSCenter.SelectedValue)), 0, Nothing)
                testing_modem.GSMPort.Open()

                If (testing_modem.ReadDeviceInfo()) Then

                    Me.lblManufacturerText.Text = testing_modem.Model
                    Me.lblIMEIText.Text = testing_modem.Serial
                    Me.lblModelText.Text = testing_modem.Extra
                    Me.lblNumberText.Text = If(testing_modem.Quality IsNot "", testing_modem.Quality, "확인 불가")

                    Me.lblPINText.Text = If(Not testing_modem.PinRequired, "연결", "연결 끊어짐")
                    Me.lblSMSCenterText.Text = If(testing_modem.SmsCenter IsNot "", testing_modem.SmsCenter, "확인 불가")
                    Me.lblSNtext.Text = testing_modem.Extra

                    ' If Quality is not a number, TryParse leaves 0, giving the "cannot measure"
                    ' text. A value of 1, or 31 to 98, matches no band and leaves the label empty.
                    ' Example: "17" falls in 15–19.
                    Dim 시그널레벨 As Int32
                    Int32.TryParse(testing_modem.Quality, 시그널레벨)
                    If (시그널레벨 = 99 Or 시그널레벨 = 0) Then
                        Me.lblCSQText.Text = "시그널 측정 할 수 없습니다"
                    End If

                    If (시그널레벨 >= 2 And 시그널레벨 <= 9) Then
                        Me.lblCSQText.Text = "시그널 설립 수준이 불량입니다"
                    End If

                    If (시그널레벨 >= 10 And 시그널레벨 <= 14) Then
                        Me.lblCSQText.Text = "시그널 설립 수준이 보통입니다"
                    End If

                    If (시그널레벨 >= 15 And 시그널레벨 <= 19) Then
                        Me.lblCSQText.Text = "시그널 설립 수준이 양호합니다"
                    End If

                    If (시그널레벨 >= 20 And 시그널레벨 <= 30) Then
                        Me.lblCSQText.Text = "시그널 설립 수준이 우수합니다"
                    End If

                Else

                    MsgBox("모뎀 상태를 확인 하세요.", MsgBoxStyle.Critical)

                End If

                ' Reached only without an exception; otherwise Dispose from Using is all that
                ' runs. The cursor is reset after the Try, so both paths restore it.
                testing_modem.GSMPort.Close()
                End Using

            Catch ex As Exception
                MsgBox("모뎀 상태를 확인 하세요.", MsgBoxStyle.Critical)
            End Try

            Me.Cursor = Cursors.Default

        Else
            ' No port given: scan every serial port.
            Using scan As New Discovery
                ' Shown modally and owned by this form; it is disposed once closed.
                scan.ShowDialog(Me)
            End Using
        End If


    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click


        If (Me.cmbPort.Text Is "") Then
            MsgBox("포트를 배정해주세요", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Try

            If (수정모드 = True) Then

                ' If the pooled object is not a GsmModem, the cast throws and the Catch below
                ' reports failure.
                CType(ModemPool.GetModem(Me.txtName.Text), GsmModem).TestConnection()

            Else

                Dim probe As New ProbeWorker()
                probe.comport = Me.cmbPort.Text
                probe.pin = Me.txtPIN.Text
                probe.SMS_CENTER = CStr(If(Me.cmbSMSCenter.SelectedIndex <= 0, Me.cmbSMSCenter.Text, Me.cmbSMSCenter.SelectedValue))
                ' The fields are filled before Start, so RunProbe sees them on the new thread.
                Dim probeThread As New Threading.Thread(AddressOf probe.RunProbe)

                probeThread.Start()
                ' The probe thread gets 4 seconds while the UI thread blocks. If it is still alive
                ' after that (running or waiting on the port), or could not open the port, it is
                ' aborted and reported as a failure. Any other ended probe shows no message here.
                System.Threading.Thread.Sleep(4000)

                If (probeThread.IsAlive Or probe.failed) Then
                    '스레드 루틴 체크 
                    probeThread.Abort()
                    MsgBox("모뎀 접근에 실패 하였습니다.", MsgBoxStyle.Critical)
                End If

            End If

        Catch ex As Exception
            MsgBox("모뎀 접근에 실패 하였습니다.", MsgBoxStyle.Critical)
        End Try

        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Holds the probe inputs as public fields set by btnTest_Click, and the failed flag that the
    ''' UI thread reads after its wait.
    ''' </summary>
    Friend NotInheritable Class ProbeWorker

        Public comport As String
        Public pin As String
        Public SMS_CENTER As String
        ' Set when the port cannot be opened; btnTest_Click reports it.
        Public failed As Boolean

        Friend Sub RunProbe()

            Dim testing_modem As New GsmModem(Me.comport, Me.pin, Me.SMS_CENTER, 0, Nothing)

            ' Limits each read or write on the port to half a second, well inside the 4-second
            ' wait.
            testing_modem.GSMPort.ReadTimeout = 500
            testing_modem.GSMPort.WriteTimeout = 500

            Try
                testing_modem.GSMPort.Open()
                testing_modem.TestConnection()
                testing_modem.GSMPort.Close()
            Catch ex As Exception
                ' An exception from Open, TestConnection or Close all set this flag.
                failed = True
            End Try
            ' Runs after both the success and the failure path, releasing the modem either way.
            testing_modem.Dispose()

        End Sub
    End Class

End Class
End Namespace
