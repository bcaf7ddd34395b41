Namespace PriteTo
Public Class PIN
    Public Sub New()
        InitializeComponent()
    End Sub
#Region " Form Load "
    Private Sub PIN_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        cmbDevice.Items.Clear()
        ' The listed names are later used as keys into DeviceManager.Devices.
        For Each Device As KeyValuePair(Of String, Dictionary(Of String, String)) In DeviceManager.Devices
            cmbDevice.Items.Add(Device.Key)
        Next
    End Sub
#End Region
#Region " Button Click "
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click
        If cmbDevice.SelectedIndex < 0 Then
            MsgBox("기기를 선택하세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The masks return digits only, so a partly filled box yields fewer than 4 characters.
        Dim OldPIN As String = txtCurrentPIN.Text.Trim.Replace(" ", "")
        Dim NewPIN As String = txtNewPIN.Text.Trim.Replace(" ", "")
        ' A new PIN needs 4 digits unless removing; the current PIN may be empty, but if given
        ' must be 4 digits.
        If chkRemovePIN.Checked = False And NewPIN.Length < 4 Then
            MsgBox("비지번 길이 4.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If OldPIN.Length > 0 And OldPIN.Length <> 4 Then
            MsgBox("비밀번 길이 4.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim modem As GsmModem = CType(ModemPool.GetModem(cmbDevice.Text), GsmModem)
        Dim Result As String = String.Empty
        Dim reply As String = String.Empty

        ' The modem must not be in use by sending while its port is driven directly here.
        If DeviceManager.IsLocked(DeviceManager.Devices(cmbDevice.Text)(App.ResourceStrings.PortKey())) Or DeviceManager.IsPermanentlyLocked(DeviceManager.Devices(cmbDevice.Text)(App.ResourceStrings.PortKey())) Then
            MsgBox(App.ResourceStrings.DeviceBusyPrefix() & cmbDevice.Text & " 먼저 중지하세요.", MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        DeviceManager.AddLock(DeviceManager.Devices(cmbDevice.Text)(App.ResourceStrings.PortKey()), False, 0)
        ' The port is locked before talking to the modem; every path below releases it with
        ' RemoveLock again.
        Result = modem.SendCommand(App.ResourceStrings.PinStatusCommand() & modem.LineEnd, 5)
        ' An error reply to the status query takes a separate path: an 8-character code is asked
        ' for and sent with PukCommandFormat, then the dialog stops without changing the PIN.
        If Result.Contains(App.ResourceStrings.ErrorResponse()) Then
            Dim EnteredPIN As String = InputBox("이전 비밀번호 입력하세요.", "")
            ' Input of any other length sends nothing.
            If EnteredPIN IsNot Nothing And EnteredPIN.Trim.Length = 8 Then
                reply = modem.SendCommand(String.Format(App.ResourceStrings.PukCommandFormat(), EnteredPIN.Trim) & modem.LineEnd, 5)
                If reply.Contains(App.ResourceStrings.OkResponse()) Then
                    MsgBox("비밀번호 확인 완료.", MsgBoxStyle.Information)
                    modem.SendCommand(App.ResourceStrings.FinishCommand() & modem.LineEnd, 5)
                Else
                    MsgBox("비밀번호 틀렸습니다.", MsgBoxStyle.Critical)
                    Common.WriteLog(App.ResourceStrings.ErrorLogPrefix() & reply)
                End If
            End If
            DeviceManager.RemoveLock(DeviceManager.Devices(cmbDevice.Text)(App.ResourceStrings.PortKey()), False)
            Exit Sub
        End If
        ' If the SIM awaits its PIN, it is unlocked with the current PIN first; a failed unlock
        ' only warns and processing continues.
        If Result.Contains(App.ResourceStrings.PinRequiredResponse()) Then
            reply = modem.SendCommand(String.Format(App.ResourceStrings.EnterPinCommandFormat(), txtCurrentPIN.Text.Trim) & modem.LineEnd, 5)
            If Not reply.Contains(App.ResourceStrings.OkResponse()) Then
                MsgBox("이전 비밀번 틀렸습니다.", MsgBoxStyle.Exclamation)
            End If
        End If

        ' Removing with an empty current PIN sends no command.
        If chkRemovePIN.Checked Then
            If OldPIN.Length > 0 Then
                reply = modem.SendCommand(String.Format(App.ResourceStrings.RemovePinCommandFormat(), OldPIN) & modem.LineEnd, 5)
                If reply.Contains(App.ResourceStrings.OkResponse()) Then
                    MsgBox("비밀번호 제거 완료.", MsgBoxStyle.Information)
                    modem.SendCommand(App.ResourceStrings.FinishCommand() & modem.LineEnd, 5)
                    DeviceManager.RemoveLock(DeviceManager.Devices(cmbDevice.Text)(App.ResourceStrings.PortKey()), False)
                    Me.Close()
                Else
                    MsgBox("비밀번호 제거 실패!", MsgBoxStyle.Critical)
                    Common.WriteLog(App.ResourceStrings.ErrorLogPrefix() & reply)
                End If
            End If
        Else
            ' With a current PIN the PIN is changed; without one, SetPinCommandFormat sends only
            ' the new PIN.
            If OldPIN.Length > 0 Then
                reply = modem.SendCommand(String.Format(App.ResourceStrings.ChangePinCommandFormat(), OldPIN, NewPIN) & modem.LineEnd, 5)
                If reply.Contains(App.ResourceStrings.OkResponse()) Then
                    MsgBox("새로운 비밀번호 " & NewPIN & App.ResourceStrings.NewPinSuffix(), MsgBoxStyle.Information)
                    modem.SendCommand(App.ResourceStrings.FinishCommand() & modem.LineEnd, 5)
                    DeviceManager.RemoveLock(DeviceManager.Devices(cmbDevice.Text)(App.ResourceStrings.PortKey()), False)
                    Me.Close()
                Else
                    MsgBox("새로운 비밀번호 실패.", MsgBoxStyle.Critical)
                    Common.WriteLog(App.ResourceStrings.ErrorLogPrefix() & reply)
                End If
            Else
                reply = modem.SendCommand(String.Format(App.ResourceStrings.SetPinCommandFormat(), NewPIN) & modem.LineEnd, 5)
                If reply.Contains(App.ResourceStrings.OkResponse()) Then
                    MsgBox("새로운 비밀번호 " & NewPIN & App.ResourceStrings.NewPinSuffix(), MsgBoxStyle.Information)
                    modem.SendCommand(App.ResourceStrings.FinishCommand() & modem.LineEnd, 5)
                    DeviceManager.RemoveLock(DeviceManager.Devices(cmbDevice.Text)(App.ResourceStrings.PortKey()), False)
                    Me.Close()
                Else
                    MsgBox("새로운 비밀번호 실패.", MsgBoxStyle.Critical)
                    Common.WriteLog(App.ResourceStrings.ErrorLogPrefix() & reply)
                End If
            End If
        End If
        ' This release covers failed commands and removal without a current PIN.
        DeviceManager.RemoveLock(DeviceManager.Devices(cmbDevice.Text)(App.ResourceStrings.PortKey()), False)
    End Sub
#End Region
End Class
End Namespace
