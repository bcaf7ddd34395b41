Imports System.IO

Namespace 헢
    ''' <summary>The program-wide names the forms share: files, settings and the HTTP API.</summary>
    Public Module Globals
        ''' <summary>The live data folder (Common.DataFolder), ending in a separator.</summary>
        Public ReadOnly Property ApplicationData As String
            Get
                Return Common.DataFolder
            End Get
        End Property
        ''' <summary>Staging sub-folder for a backup.</summary>
        Public ReadOnly BackupFolder As String = "Backup"
        ''' <summary>Sub-folder where a restore waits for the next start.</summary>
        Public ReadOnly RestoreFolder As String = "Restore"
        Public ReadOnly DBFileName As String = "Data.sqlite"
        Public ReadOnly DeviceFileName As String = App.ResourceStrings.DeviceFileName
        Public ReadOnly ProgramSettings As String = "Settings.xml"
        Public RestoreFile As String

        ''' <summary>A marker object; the settings store never returns it.</summary>
        Public ReadOnly ONLINE As New Object
        Public line_updated As Boolean = False
        ''' <summary>The HTTP API; started at start when the settings turn it on.</summary>
        Public HttpApi As New Common.Rest

        Public Property gc_Setup(key As String) As Object
            Get
                Return Common.Setting(key)
            End Get
            Set(value As Object)
                Common.Setting(key) = value
            End Set
        End Property

        ''' <summary>
        ''' Moves the files that a restore left in the restore folder into the data folder. Runs at
        ''' start, before anything opens them.
        ''' </summary>
        Public Sub ApplyPendingRestore()
            Dim folder = ApplicationData & RestoreFolder
            If Not Directory.Exists(folder) Then Return
            For Each restored In Directory.GetFiles(folder)
                Dim target = ApplicationData & Path.GetFileName(restored)
                If File.Exists(target) Then File.Delete(target)
                File.Move(restored, target)
                Common.WriteLog("Restored " & Path.GetFileName(restored))
            Next
            Directory.Delete(folder, True)
        End Sub

        ''' <summary>Runs the action on the control's thread.</summary>
        Public Sub InvokeControl(control As Control, action As MethodInvoker)
            If control.InvokeRequired Then control.Invoke(action) Else action()
        End Sub

        Public Const TEXT_NOT_VALUE As String = "메일 주소, 아이디, 비밀번호, 포트, 서버를 모두 입력하세요."
        Public Const TEXT_TEST_MESSAGE As String = "<p>설정 확인용 테스트 메일입니다.</p><p>보낸 사람: "
        Public Const TEXT_TEST_MESSAGE2 As String = "</p>"
        Public Const TEXT_MAIL_TEST_OK As String = "테스트 메일을 보냈습니다."
        Public Const TEXT_TEST_SENDOK As String = "테스트 메일 전송 성공: "
        Public Const TEXT_TEST_SENDOKLOG As String = " (설정 화면)"
        Public Const TEXT_MAIL_TEST_NOTAUTH As String = "메일 서버 인증에 실패했습니다. 아이디와 비밀번호를 확인하세요."
        Public Const TEXT_TEST_SENDNOTAUTH As String = "테스트 메일 인증 실패: "
        Public Const TEXT_MAIL_TEST_SSLHANDSHAKE As String = "메일 서버와 보안 연결을 맺지 못했습니다. 암호화 방식을 확인하세요."
        Public Const TEXT_TEST_SSLHANDSHAKE As String = "테스트 메일 보안 연결 실패: "
        Public Const TEXT_MAIL_TEST_ERROR As String = "테스트 메일을 보내지 못했습니다: "
        Public Const TEXT_TEST_FAIL As String = "테스트 메일 전송 실패: "
    End Module

    ''' <summary>The settings keys and texts of the settings screen.</summary>
    Public NotInheritable Class m_설정
        Public Const SET_RUN_ATUO As String = "SET_RUN_ATUO"
        Public Const SET_AUTOMODE As String = "SET_AUTOMODE"
        Public Const LIMIT_AUTOTIME As String = "LIMIT_AUTOTIME"
        Public Const NOTI_ENDQUEUE As String = "NOTI_ENDQUEUE"
        Public Const NOTI_PULL_NEWMSG As String = "NOTI_PULL_NEWMSG"
        Public Const NOTI_MINSTATE As String = "NOTI_MINSTATE"
        Public Const SET_MIN_TODOCK As String = "SET_MIN_TODOCK"
        Public Const LIMIT_SESSION As String = "LIMIT_SESSION"
        Public Const LIMIT_COUNT As String = "LIMIT_COUNT"
        Public Const MAX_FROM As String = "MAX_FROM"
        Public Const SVR_ID As String = "SVR_ID"
        Public Const MAX_PW As String = "MAX_PW"
        Public Const SVR_PORT As String = "SVR_PORT"
        Public Const SVR_ADDRESS As String = "SVR_ADDRESS"
        Public Const MAX_ADDRESS As String = "MAX_ADDRESS"
        Public Const MAX_CC As String = "MAX_CC"
        Public Const SVR_ENCRYPT As String = "SVR_ENCRYPT"
        ' The HTTP API's settings: the same keys that Common.Rest reads.
        Public Shared ReadOnly APISERVER_IP As String = App.ResourceStrings.HttpIpKey
        Public Shared ReadOnly API_KEY As String = App.ResourceStrings.HttpAuthCodeKey
        Public Shared ReadOnly APISERVER_PORT As String = App.ResourceStrings.HttpPortKey
        Public Shared ReadOnly API_PERMIT_IP As String = App.ResourceStrings.WhiteListKey
        Public Const API_USE As String = "API_USE"

        Public Const ENCRYPT_SSL_TLS As String = "SSL/TLS"
        Public Const ENCRYPT_NONE As String = "없음"
        Public Const ENCRYPT_STARTTLS As String = "STARTTLS"
        ' Member names of the KeyValuePair items bound to the encryption combo.
        Public Const VALUE As String = "Key"
        Public Const NAME As String = "Value"

        Public Shared ReadOnly gc_Board As New m_설정

        ''' <summary>Stores the settings; with True, writes them to the settings file.</summary>
        Public Sub SaveSettings(save As Boolean)
            If save Then Common.SaveSettings()
        End Sub

        Public Shared Sub sys_Write(text As String)
            Common.WriteLog(text)
        End Sub
    End Class
End Namespace
