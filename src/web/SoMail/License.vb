' Handlers for the license dialog, all working through the shared xVariables.License object.
' Loading fills the fields from that object and, when 트라이얼여부확인 returns true, locks the holder and
' key fields and enables only deactivation. Activation stores the typed key and checks it with
' 서버에서인증받았거나. On success it saves the license and restarts the program. Deactivation asks for
' confirmation, then calls 라이선스반환 and restarts the same way.
Namespace web.SoMail
Public Class License

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click

        ' An empty key stops here, so it is never written to the shared license object.
        If Me.txtLicenseKey.Text.Length = 0 Then
            MsgBox(xLang.getErrString("License"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The key is set on the shared object before the check runs, so the check and the later
        ' save both see the typed value.
        xVariables.License.라이선스키 = Me.txtLicenseKey.Text
        If xVariables.License.서버에서인증받았거나() Then
            xVariables.License.XML저장()
            xVariables.License.exitMsg()
            MsgBox(xLang.getString("License", 5), MsgBoxStyle.Information, xLang.getString("License", 4))
            ' Application.Exit only asks the forms to close, so the next line still runs and
            ' starts a fresh instance of the same executable.
            System.Windows.Forms.Application.Exit()
            Process.Start(System.Windows.Forms.Application.ExecutablePath)
        Else
            MsgBox(xLang.getErrString("License", 1), MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub License_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = xLang.getString("License", 14) & xVariables.ThisVersion
        If xVariables.License.트라이얼여부확인() Then
            Me.txtLicenseStatus.Font = New Drawing.Font(Me.txtLicenseStatus.Font.FontFamily, 8, Drawing.FontStyle.Bold)
            Me.txtLicenseStatus.ForeColor = System.Drawing.Color.Green
            Me.txtLicenseHolder.ReadOnly = True
            Me.txtLicenseKey.ReadOnly = True
            Me.btnActivate.Enabled = False
            Me.btnDeactivate.Enabled = True
        End If
        Me.txtLicenseStatus.Text = xVariables.License.지원장비이름확인()
        Me.txtLicenseHolder.Text = xVariables.License.라이선스명
        Me.txtLicenseKey.Text = xVariables.License.라이선스키
        ' The license text is loaded from the Library folder beside the program.
        Dim gspath As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location)
        Me.richLicenseText.LoadFile(gspath & "\Library\license.rtf")
    End Sub

    Private Sub btnDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeactivate.Click

        Dim dr As DialogResult = MessageBox.Show(xLang.getErrString("License", 2), "Deactivate", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Only a No answer cancels, so any other result goes on to deactivation.
        If dr <> DialogResult.No Then
            xVariables.License.라이선스반환()
            MsgBox(xLang.getErrString("License", 3), MsgBoxStyle.Information)
            System.Windows.Forms.Application.Exit()
            Process.Start(System.Windows.Forms.Application.ExecutablePath)
        End If

    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.priteto.de")
    End Sub

    Private Sub License_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' A form-level KeyDown sees keys from a focused child control only when KeyPreview is on.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub lblKontakt3_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblKontakt3.LinkClicked
        ' The link target comes from the language strings, so it can differ by language.
        System.Diagnostics.Process.Start(xLang.getString("License", 11))
    End Sub

End Class
End Namespace
