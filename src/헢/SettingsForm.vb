' Lets the user view and edit the application settings held in gc_Setup, keyed by m_설정 constants.
' Loading fills each control from gc_Setup, and saving writes every control back, persists the
' settings through gc_Board.SaveSettings, and then disposes or restarts HttpApi. The encryption
' combo's integer keys are the values stored under SVR_ENCRYPT, so load, save and the mail test
' all share that 0–2 mapping. The test button sends a mail with MailKit using the values currently
' typed in the form, saved or not.
Imports System.Net.Security
Imports MailKit
Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit
Imports System.Threading

Namespace 헢
Public Class SettingsForm

    ''' <summary>
    ''' Nothing is written to gc_Setup here, so any edits made in the form are discarded.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' 취소 버튼 클릭 시 창 닫기
        Me.Close()
    End Sub

    Private Sub SettingsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any failing assignment below is skipped and loading continues, so one bad stored value
        ' does not leave the other controls empty.
        On Error Resume Next

        ' 임시 딕셔너리 생성
        Dim encryptions As New Dictionary(Of Integer, String)
        ' The keys 0, 1 and 2 are the integers stored under SVR_ENCRYPT and passed to
        ' Common.MailSecurity, so their order must stay in step with that mapping.
        encryptions.Add(0, m_설정.ENCRYPT_SSL_TLS)
        encryptions.Add(1, m_설정.ENCRYPT_NONE)
        encryptions.Add(2, m_설정.ENCRYPT_STARTTLS)

        '파라메타 바인딩
        Me.cmbMailEncryption.DataSource = New BindingSource(encryptions, Nothing)
        ' A Dictionary bound through a BindingSource exposes key/value pairs, so these member
        ' names must match a property of those pairs.
        Me.cmbMailEncryption.ValueMember = m_설정.VALUE
        Me.cmbMailEncryption.DisplayMember = m_설정.NAME

        Me.chkStartMinimized.Checked = gc_Setup(m_설정.SET_RUN_ATUO)
        Me.chkAutoMode.Checked = gc_Setup(m_설정.SET_AUTOMODE)
        Me.numAutoTime.Value = gc_Setup(m_설정.LIMIT_AUTOTIME)
        Me.chkNotificationEndQueue.Checked = gc_Setup(m_설정.NOTI_ENDQUEUE)
        Me.chkNotificationNewMsg.Checked = gc_Setup(m_설정.NOTI_PULL_NEWMSG)
        Me.chkNotificationOnlyMinimized.Checked = gc_Setup(m_설정.NOTI_MINSTATE)
        Me.chkMinimizeToTray.Checked = gc_Setup(m_설정.SET_MIN_TODOCK)
        Me.chkSessionLimit.Checked = gc_Setup(m_설정.LIMIT_SESSION)
        Me.numSessionLimit.Value = gc_Setup(m_설정.LIMIT_COUNT)

        Me.txtMailFrom.Text = gc_Setup(m_설정.MAX_FROM)
        Me.txtMailLogin.Text = gc_Setup(m_설정.SVR_ID)
        Me.txtMailPassword.Text = gc_Setup(m_설정.MAX_PW)
        Me.txtMailPort.Text = gc_Setup(m_설정.SVR_PORT)
        Me.txtMailServer.Text = gc_Setup(m_설정.SVR_ADDRESS)
        Me.txtMailAddress.Text = gc_Setup(m_설정.MAX_ADDRESS)
        Me.txtMailCC.Text = gc_Setup(m_설정.MAX_CC)
        ' This must follow the DataSource binding above, because SelectedValue can only pick among
        ' items already bound.
        Me.cmbMailEncryption.SelectedValue = CInt(gc_Setup(m_설정.SVR_ENCRYPT))

        Me.txtApiIP.Text = gc_Setup(m_설정.APISERVER_IP)
        Me.txtAPIKey.Text = gc_Setup(m_설정.API_KEY)
        Me.txtAPIPort.Text = gc_Setup(m_설정.APISERVER_PORT)
        Me.txtAPITrustedIPs.Text = gc_Setup(m_설정.API_PERMIT_IP)
        ' When the stored value is the same object as ONLINE, the box is left unchecked; otherwise
        ' the stored value is converted with CBool.
        Me.chkAPI.Checked = CBool(If(gc_Setup(m_설정.API_USE) IsNot ONLINE, gc_Setup(m_설정.API_USE), False))

    End Sub

    Private Sub btnSaveSettings_Click(sender As Object, e As EventArgs) Handles btnSaveSettings.Click
        gc_Setup(m_설정.SET_RUN_ATUO) = Me.chkStartMinimized.Checked
        gc_Setup(m_설정.SET_AUTOMODE) = Me.chkAutoMode.Checked
        gc_Setup(m_설정.SET_MIN_TODOCK) = Me.chkMinimizeToTray.Checked
        gc_Setup(m_설정.NOTI_ENDQUEUE) = Me.chkNotificationEndQueue.Checked
        gc_Setup(m_설정.NOTI_PULL_NEWMSG) = Me.chkNotificationNewMsg.Checked
        gc_Setup(m_설정.NOTI_MINSTATE) = Me.chkNotificationOnlyMinimized.Checked
        ' NumericUpDown.Value is a Decimal, so numeric limits are stored as Decimals.
        gc_Setup(m_설정.LIMIT_AUTOTIME) = Me.numAutoTime.Value
        gc_Setup(m_설정.LIMIT_SESSION) = Me.chkSessionLimit.Checked
        gc_Setup(m_설정.LIMIT_COUNT) = Me.numSessionLimit.Value

        gc_Setup(m_설정.SVR_ADDRESS) = Me.txtMailServer.Text
        gc_Setup(m_설정.SVR_ID) = Me.txtMailLogin.Text
        gc_Setup(m_설정.MAX_PW) = Me.txtMailPassword.Text
        gc_Setup(m_설정.MAX_FROM) = Me.txtMailFrom.Text
        ' If nothing is selected, SelectedValue is Nothing and CInt gives 0, which is the first
        ' entry of the combo.
        gc_Setup(m_설정.SVR_ENCRYPT) = CInt(Me.cmbMailEncryption.SelectedValue)
        gc_Setup(m_설정.SVR_PORT) = Me.txtMailPort.Text
        gc_Setup(m_설정.MAX_ADDRESS) = Me.txtMailAddress.Text
        gc_Setup(m_설정.MAX_CC) = Me.txtMailCC.Text


        gc_Setup(m_설정.API_USE) = Me.chkAPI.Checked
        gc_Setup(m_설정.APISERVER_IP) = Me.txtApiIP.Text
        gc_Setup(m_설정.API_KEY) = Me.txtAPIKey.Text
        gc_Setup(m_설정.API_PERMIT_IP) = Me.txtAPITrustedIPs.Text
        gc_Setup(m_설정.APISERVER_PORT) = Me.txtAPIPort.Text

        ' Settings are persisted before HttpApi is touched, so the API restart below reads the
        ' values just written.
        m_설정.gc_Board.SaveSettings(True)
        ' Dispose always runs. Initialize runs only when the API box is checked and line_updated is
        ' False.
        If CBool(gc_Setup(m_설정.API_USE)) And Not line_updated Then
            HttpApi.Dispose()
            HttpApi.Initialize()
        Else
            HttpApi.Dispose()
        End If


        '바뀐 설정 적용후 창 닫기
        Me.Close()
    End Sub

    Private Sub btnSendTestMsg_Click(sender As Object, e As EventArgs) Handles btnSendTestMsg.Click
        Dim validator As EmailValidator = New EmailValidator

        ' Sender name and CC are optional. Any of these five empty fields stops the test before
        ' the cursor changes or a connection is made.
        If Me.txtMailAddress.Text.Length = 0 Or Me.txtMailLogin.Text.Length = 0 Or Me.txtMailPassword.Text.Length = 0 Or Me.txtMailPort.Text.Length = 0 Or Me.txtMailServer.Text.Length = 0 Then
            MsgBox(TEXT_NOT_VALUE, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try

            Dim message As New MimeMessage()
            message.From.Add(New MailboxAddress(Me.txtMailFrom.Text, If(validator.IsValidEmail(Me.txtMailAddress.Text), Me.txtMailAddress.Text, Me.txtMailLogin.Text)))
            message.To.Add(New MailboxAddress(Me.txtMailAddress.Text, Me.txtMailAddress.Text))
            ' A CC that fails validation is silently left off rather than reported.
            If (Me.txtMailCC.Text.Length > 0 AndAlso validator.IsValidEmail(Me.txtMailCC.Text)) Then
                message.Cc.Add(New MailboxAddress(Me.txtMailCC.Text, Me.txtMailCC.Text))
            End If
            message.Subject = "PriteTo 설정 메일"

            Dim body As New BodyBuilder
            body.HtmlBody = TEXT_TEST_MESSAGE + Me.txtMailFrom.Text + TEXT_TEST_MESSAGE2
            message.Body = body.ToMessageBody

            Using client As New SmtpClient()
            ' The server certificate is accepted only when there are no policy errors; a rejected
            ' certificate surfaces as the SslHandshakeException caught below.
            client.ServerCertificateValidationCallback = Function(certSender, certificate, chain, policyErrors) policyErrors = SslPolicyErrors.None
            ' MailKit's Timeout is in milliseconds, so each blocking step here gives up after 5
            ' seconds.
            client.Timeout = 5000
            ' Non-numeric port text makes CInt throw, and that is reported through the general
            ' Exception handler.
            client.Connect(Me.txtMailServer.Text, CInt(Me.txtMailPort.Text),
                              Common.MailSecurity(Me.cmbMailEncryption.SelectedValue))
            client.Authenticate(Me.txtMailLogin.Text, Me.txtMailPassword.Text)

            client.Send(message)
            client.Disconnect(True)
            End Using

            MsgBox(TEXT_MAIL_TEST_OK, MsgBoxStyle.Information)
            m_설정.sys_Write(TEXT_TEST_SENDOK + Me.txtMailAddress.Text + TEXT_TEST_SENDOKLOG)

        Catch ex As AuthenticationException
            MsgBox(TEXT_MAIL_TEST_NOTAUTH, MsgBoxStyle.Critical)
            m_설정.sys_Write(TEXT_TEST_SENDNOTAUTH + ex.ToString)
        Catch ex As SslHandshakeException
            MsgBox(TEXT_MAIL_TEST_SSLHANDSHAKE, MsgBoxStyle.Critical)
            m_설정.sys_Write(TEXT_TEST_SSLHANDSHAKE + ex.ToString)
        Catch ex As Exception
            MsgBox(TEXT_MAIL_TEST_ERROR + ex.Message, MsgBoxStyle.Critical)
            m_설정.sys_Write(TEXT_TEST_FAIL + ex.ToString)
        End Try
        ' Reached after success and after each handled failure, so the wait cursor is always
        ' restored here.
        Me.Cursor = Cursors.Default

    End Sub

End Class
End Namespace
