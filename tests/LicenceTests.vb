Imports System.IO

Public Class LicenceTests
    Implements IDisposable

    Private ReadOnly server As New Stubs.LicenseServerStub(FreePort())

    Public Sub New()
        UseTestDataFolder()
        Common.Setting("LICENSE_SERVER") = server.Address
        File.Delete(Common.DataFolder & App.ResourceStrings.인증키_파일명)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Dispose()
    End Sub

    <Fact>
    Public Sub LicenseScreenShowsStatusKeyAndTextAndRefusesActivation()
        Using form As New web.SoMail.License
            form.Show()
            Assert.Equal("Version " & 헢.VersionInfo.GetVersion(), form.lblVersion.Text)
            Assert.Equal(App.ResourceStrings.PC, form.txtLicenseStatus.Text)
            Assert.Equal("", form.txtLicenseKey.Text)
            Assert.Contains("SMS Gateway licence", form.richLicenseText.Text)
            Assert.True(form.btnActivate.Enabled)
            Assert.Equal({web.SoMail.xLang.getErrString("License")}, AnswerMessages(Sub() form.btnActivate.PerformClick()))
            form.txtLicenseKey.Text = "AAAA-BBBB-CCCC"
            Assert.Equal({web.SoMail.xLang.getErrString("License", 1)}, AnswerMessages(Sub() form.btnActivate.PerformClick()))
            Assert.Contains("/activate", server.Requests)
            Assert.Equal("The licence server refuses this request", web.SoMail.xVariables.License.메시지)
            ' Deactivation asks first; No leaves everything as it is.
            Assert.Equal({web.SoMail.xLang.getErrString("License", 2)}, AnswerMessages(Sub() Click(form, "btnDeactivate"), DialogResult.No))
        End Using
        Assert.False(헢.혛.햹헸)
    End Sub

    <Fact>
    Public Sub EachServerCallReachesTheServerAndHandlesItsRefusal()
        Dim licence As New 헢.라이선스관리
        Assert.Equal(Environment.MachineName, licence.머신명)
        Assert.False(CBool(licence.라이선스반환()))
        Assert.Equal("The licence server refuses this request", licence.메시지)
        Assert.True(CBool(licence.ApplyLicenseData()))
        Assert.True(CBool(licence.GetLicenseCycleCheck()))
        Assert.Equal(헢.라이선스관리.상태_미인증, licence.상태)
        Assert.True(CBool(licence.Get무료사용신청확인()))
        Assert.Equal(Date.Today, licence.서버확인일)
        Assert.Equal({"/return", "/info", "/check", "/free"}, server.Requests)
        ' The user cap: fewer than 100 phonebook entries pass.
        Assert.True(CBool(licence.Get라이센스와환경변수가충분한가()))
        ' The clock check finds no clock files and says so.
        Dim clockError As Boolean
        Assert.Equal({App.ResourceStrings.시간오류_메시지}, AnswerMessages(Sub() clockError = CBool(licence.시간파일확인하기())))
        Assert.True(clockError)
    End Sub

    <Fact>
    Public Sub LicenceFileIsWrittenAndItsTrialAndHardwareBranchesRead()
        Dim trial As New 헢.라이선스관리 With {.체험상태 = 1, .서버확인일 = Date.Today.AddDays(3)}
        trial.XML저장()
        Dim reader As New 헢.라이선스관리
        reader.XML읽기()
        Assert.Equal(헢.라이선스관리.상태_체험, reader.상태)

        trial.서버확인일 = Date.Today.AddDays(-1)
        trial.XML저장()
        reader.XML읽기()
        Assert.Equal(헢.라이선스관리.상태_만료, reader.상태)
        Assert.Equal(2, reader.체험상태)

        ' Read on other hardware (fewer than three of the six items match), the file counts as expired.
        trial.서버확인일 = Date.Today.AddDays(3)
        trial.XML저장()
        Dim elsewhere As New 헢.라이선스관리 With {.머신명 = "other", .머신번호 = "x1", .바이오스 = "x2", .장치정보1 = "x3"}
        elsewhere.XML읽기()
        Assert.Equal(헢.라이선스관리.상태_만료, elsewhere.상태)
    End Sub
End Class
