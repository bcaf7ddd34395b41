Imports System.IO

Public Class MessageTests
    Public Sub New()
        UseTestDataFolder()
    End Sub

    <Fact>
    Public Sub DeleteDialogAnswersYesNoAndTheRemoveChoice()
        Using ask As New hens.DeleteMessagesDlg
            ask.Show()
            Assert.True(ask.RemoveMessages)
            ask.chkRemoveMessages.Checked = False
            Assert.False(ask.RemoveMessages)
            ask.btnYes.PerformClick()
            Assert.Equal(DialogResult.Yes, ask.DialogResult)
        End Using
        Using ask As New hens.DeleteMessagesDlg
            ask.Show()
            ask.btnNo.PerformClick()
            Assert.Equal(DialogResult.No, ask.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub DetailsViewShowsTheSelectedMessage()
        Using main As New 헢.GridForm
            main.Show()
            main.gridSMS.DataSource = Nothing
            main.gridSMS.Rows.Add("out", "7", "SMS", "2026-12-01 10:00", "gsm", "600100900", "600100901", "hello details", "1", "sent")
            main.gridSMS.CurrentCell = main.gridSMS.Rows(0).Cells(1)
            Dim seen As String = Nothing
            InspectDialog(Of 헢.스케쥴러고급설정)(Sub() Click(main, "menuProperties"), Sub(d) seen = d.txtSender.Text & "|" & d.txtRecipient.Text & "|" & d.txtContent.Text & "|" & d.txtStatus.Text)
            Assert.Equal("600100900|600100901|hello details|sent", seen)
        End Using
    End Sub

    <Fact>
    Public Sub SendLoopTriesTheDeviceAndRecordsTheFailure()
        PriteTo.DeviceManager.Devices("loopdev") = New Dictionary(Of String, String) From {
            {App.ResourceStrings.PortKey, "COM97"}, {App.ResourceStrings.BaudRateKey, ""}, {App.ResourceStrings.OptionKey, ""},
            {App.ResourceStrings.Key_Pin, ""}, {App.ResourceStrings.Key_SmsCenter, ""}, {App.ResourceStrings.StatusKey, "1"}}
        Dim message As New Common.SmsMessage With {.ModuleKey = "loopdev", .ReceiverNumber = "600100950", .Content = "loop", .ReserveTime = CStr(Now.AddMinutes(-1))}
        message.InitSend()
        Dim later As New Common.SmsMessage With {.ModuleKey = "loopdev", .ReceiverNumber = "600100951", .Content = "later", .ReserveTime = CStr(Now.AddDays(1))}
        later.InitSend()
        Using main As New 헢.GridForm
            main.Show()
            RunSendLoop(main)
        End Using
        message.Load(message.MessageId)
        Assert.Equal(Common.SmsMessage.States.Failed, message.Status)
        later.Load(later.MessageId)
        Assert.Equal(Common.SmsMessage.States.Pending, later.Status)
        Assert.Contains("Message " & message.MessageId & " to 600100950 via loopdev was not sent", File.ReadAllText(Common.LogFile))
    End Sub

    <Fact>
    Public Sub MessageStoreSearchEndsInItsErrorPath()
        ' The store's connection text is hidden, so the search logs and answers an empty table.
        Dim found = 헢.DataController.Search()
        Assert.Equal(0, found.Rows.Count)
        Assert.Contains(App.ResourceStrings.헟헎, File.ReadAllText(Common.LogFile))
    End Sub

    <Fact>
    Public Sub PduHelpers()
        Assert.Equal(#2024-03-15 13:45:30#, Classes.Auxiliares.ReadTimestamp("42305131540300"))
        Assert.Equal("21", Classes.Auxiliares.SwapPair("12"))
        Assert.Equal("C3B2A1", Classes.Auxiliares.ReverseHexPairs("A1B2C3"))
        Assert.Equal(72, Classes.Auxiliares.BinaryToInteger("1001000"))
        Assert.Equal(New Byte() {&HA1, &HFF, 0}, Classes.Auxiliares.HexToBytes("A1FF00"))
    End Sub
End Class
