Public Class SettingsTests
    Public Sub New()
        UseTestDataFolder()
    End Sub

    <Fact>
    Public Sub SettingsScreenSavesEveryFieldAndShowsThemAgain()
        Using form As New 헢.SettingsForm
            form.Show()
            form.chkAutoMode.Checked = True
            form.numAutoTime.Value = 77
            form.chkMinimizeToTray.Checked = True
            form.txtMailServer.Text = "smtp.example"
            form.txtMailPort.Text = "2525"
            form.txtMailCC.Text = "cc@example.com"
            form.cmbMailEncryption.SelectedValue = 2
            form.chkAPI.Checked = False
            form.txtAPIKey.Text = "k-777"
            form.txtAPIPort.Text = "8123"
            Click(form, "btnSaveSettings")
        End Using
        ' A restart reads the settings file again.
        Common.LoadSettings()
        Using form As New 헢.SettingsForm
            form.Show()
            Assert.True(form.chkAutoMode.Checked)
            Assert.Equal(77D, form.numAutoTime.Value)
            Assert.True(form.chkMinimizeToTray.Checked)
            Assert.Equal("smtp.example", form.txtMailServer.Text)
            Assert.Equal("cc@example.com", form.txtMailCC.Text)
            Assert.Equal(2, CInt(form.cmbMailEncryption.SelectedValue))
            Assert.Equal("k-777", form.txtAPIKey.Text)
        End Using
        Assert.Equal("8123", Common.ServerConfig(App.ResourceStrings.HttpPortKey))
    End Sub

    Private Shared Function SendTestMail(port As Integer, password As String, encryption As Integer) As List(Of String)
        Using form As New 헢.SettingsForm
            form.Show()
            form.txtMailServer.Text = "127.0.0.1"
            form.txtMailPort.Text = CStr(port)
            form.txtMailLogin.Text = "user"
            form.txtMailPassword.Text = password
            form.txtMailAddress.Text = "admin@example.com"
            form.txtMailFrom.Text = "Gateway"
            form.cmbMailEncryption.SelectedValue = encryption
            Return AnswerMessages(Sub() Click(form, "btnSendTestMsg"))
        End Using
    End Function

    <Fact>
    Public Sub TestMailReachesTheServerAndEachEncryptionConnectsAsLabelled()
        Using smtp As New Stubs.SmtpStub("user", "secret")
            Assert.Equal({헢.TEXT_MAIL_TEST_OK}, SendTestMail(smtp.Port, "secret", 1))
            Assert.Single(smtp.Messages)
            Assert.Contains("admin@example.com", smtp.Messages(0))
            Assert.Equal({헢.TEXT_MAIL_TEST_NOTAUTH}, SendTestMail(smtp.Port, "wrong", 1))
            ' SSL/TLS starts with a handshake, which a plain server cannot answer.
            Assert.Equal({헢.TEXT_MAIL_TEST_SSLHANDSHAKE}, SendTestMail(smtp.Port, "secret", 0))
            ' STARTTLS needs the server to offer it; this one does not.
            Dim startTls = SendTestMail(smtp.Port, "secret", 2)
            Assert.StartsWith(헢.TEXT_MAIL_TEST_ERROR, startTls.Single())
            Assert.Contains("STARTTLS", startTls.Single())
            Assert.Single(smtp.Messages)
        End Using
    End Sub
End Class
