' The program's string table. Descriptive members hold their plain value; members with
' meaningless names stand for strings the code hides and return their own name.
Namespace App
    Public NotInheritable Class ResourceStrings
        ' Splash window
        Public Shared ReadOnly Property CaptionFontName As String = "Leelawadee"
        Public Shared ReadOnly Property CaptionText As String = "SMS Gateway"
        Public Shared ReadOnly Property VersionText As String = "Version {0}.{1}.{2}"
        Public Shared ReadOnly Property Label1Text As String = "Loading, please wait..."
        Public Shared ReadOnly Property SplashFormName As String = "SplashForm"

        ' About window
        Public Shared ReadOnly Property AppInfo_AppInfo_1 As String = "AppInfo"
        Public Shared ReadOnly Property _AppInfo_Text As String = "About"
        Public Shared ReadOnly Property AppInfo_Caption As String = "SMS Gateway"
        Public Shared ReadOnly Property AppInfo_LabelCaption1 As String = "LabelCaption1"
        Public Shared ReadOnly Property AppInfo_Font_Leelawadee_Bold_Italic As String = "Leelawadee"
        Public Shared ReadOnly Property AppInfo_PictureBox1 As String = "PictureBox1"
        Public Shared ReadOnly Property AppInfo_Copyright As String = "Label1"
        Public Shared ReadOnly Property AppInfo_Supported_by As String = "SMS gateway for GSM modems"
        Public Shared ReadOnly Property AppInfo_USER_ACCOUNT_CONTROL_bez As String = "Label19"
        Public Shared ReadOnly Property AppInfo_User_Account_Control As String = "Run as administrator to use the HTTP API."
        Public Shared ReadOnly Property AppInfo_Version_BEZ_22 As String = "lblVersion"
        Public Shared ReadOnly Property AppInfo_Version As String = "Version"
        Public Shared ReadOnly Property AppInfo_Version_Label As String = "Version "
        Public Shared ReadOnly Property AppInfo_OK As String = "Button1"
        Public Shared ReadOnly Property AppInfo_Icon_1 As String = "$this.Icon"
        Public Shared ReadOnly Property OkText As String = "OK"

        ' Files and settings keys
        Public Shared ReadOnly Property DeviceFileName As String = "Devices.xml"
        Public Shared ReadOnly Property HttpIpKey As String = "APISERVER_IP"
        Public Shared ReadOnly Property HttpPortKey As String = "APISERVER_PORT"
        Public Shared ReadOnly Property HttpAuthCodeKey As String = "API_KEY"
        Public Shared ReadOnly Property WhiteListKey As String = "API_PERMIT_IP"

        ' E-mail check (PriteTo.EmailValidator): the domain part after @, and the whole address
        Public Shared ReadOnly Property DomainPattern As String = "(@)(.+)$"
        Public Shared ReadOnly Property EmailPattern As String = "^[^@\s]+@[^@\s]+\.[^@\s]+$"

        ' Device list (PriteTo.DeviceManager): the device file's elements and each device's keys
        Public Shared ReadOnly Property DevicesElement As String = "Devices"
        Public Shared ReadOnly Property DeviceElement As String = "Device"
        Public Shared ReadOnly Property IdAttribute As String = "id"
        Public Shared ReadOnly Property PortKey As String = "Port"
        Public Shared ReadOnly Property BaudRateKey As String = "BaudRate"
        Public Shared ReadOnly Property OptionKey As String = "Option"
        Public Shared ReadOnly Property DescriptionKey As String = "Description"
        Public Shared ReadOnly Property ManufacturerKey As String = "Manufacturer"
        Public Shared ReadOnly Property ModelKey As String = "Model"
        Public Shared ReadOnly Property RevisionKey As String = "Revision"
        Public Shared ReadOnly Property SerialKey As String = "Serial"
        Public Shared ReadOnly Property OperatorKey As String = "Operator"
        Public Shared ReadOnly Property StatusKey As String = "Status"
        Public Shared ReadOnly Property Blank As String = ""
        Public Shared ReadOnly Property PermanentLock As String = "permanent"
        Public Shared ReadOnly Property UnknownOperator As String = "Unknown"
        Public Shared ReadOnly Property UnregisteredState As String = "0"
        Public Shared ReadOnly Property WaitTimeoutPrefix As String = "Port "
        Public Shared ReadOnly Property WaitTimeoutSuffix As String = " is still locked after 20 s"
        Public Shared ReadOnly Property OperatorFileName As String = IO.Path.DirectorySeparatorChar & "Operators.xml"
        Public Shared ReadOnly Property CodeAttribute As String = "code"
        Public Shared ReadOnly Property NameAttribute As String = "name"
        ' The same keys as seen by ModemProperties and ModemSettingsForm
        Public Shared ReadOnly Property Key_Port As String = PortKey
        Public Shared ReadOnly Property Key_Pin As String = "Pin"
        Public Shared ReadOnly Property Key_SmsCenter As String = "SmsCenter"
        Public Shared ReadOnly Property Key_SmsStorage As String = OptionKey
        Public Shared ReadOnly Property Key_Number As String = "Number"
        Public Shared ReadOnly Property Key_Manufacturer As String = ManufacturerKey
        Public Shared ReadOnly Property Key_Model As String = ModelKey
        Public Shared ReadOnly Property Key_Firmware As String = RevisionKey
        Public Shared ReadOnly Property Key_Imei As String = SerialKey
        Public Shared ReadOnly Property ComPortPrefix As String = "COM"
        Public Shared ReadOnly Property NoDevice As String = "(brak urządzenia)"
        Public Shared ReadOnly Property Unknown As String = "Nieznany"
        Public Shared ReadOnly Property PinStatusOk As String = "OK"
        Public Shared ReadOnly Property PinStatusNotOk As String = "Wymagany PIN"
        Public Shared ReadOnly Property Signal_None As String = "Brak sygnału"
        Public Shared ReadOnly Property Signal_Marginal As String = "Słaby"
        Public Shared ReadOnly Property Signal_Good As String = "Dobry"
        Public Shared ReadOnly Property Signal_Excellent As String = "Bardzo dobry"
        Public Shared ReadOnly Property Signal_Maximum As String = "Maksymalny"
        Public Shared ReadOnly Property Signal_Unknown As String = "Nieznany"
        Public Shared ReadOnly Property Signal_Prefix As String = "Poziom "
        Public Shared ReadOnly Property Signal_Suffix As String = " (spoza skali)"

        ' SIM PIN (PriteTo.PIN): AT commands and replies
        Public Shared ReadOnly Property PinStatusCommand As String = "AT+CPIN?"
        Public Shared ReadOnly Property EnterPinCommandFormat As String = "AT+CPIN=""{0}"""
        Public Shared ReadOnly Property PukCommandFormat As String = "AT+CPIN=""{0}"""
        Public Shared ReadOnly Property ChangePinCommandFormat As String = "AT+CPWD=""SC"",""{0}"",""{1}"""
        Public Shared ReadOnly Property RemovePinCommandFormat As String = "AT+CLCK=""SC"",0,""{0}"""
        Public Shared ReadOnly Property SetPinCommandFormat As String = "AT+CLCK=""SC"",1,""{0}"""
        Public Shared ReadOnly Property FinishCommand As String = "AT&W"
        Public Shared ReadOnly Property OkResponse As String = "OK"
        Public Shared ReadOnly Property ErrorResponse As String = "ERROR"
        Public Shared ReadOnly Property PinRequiredResponse As String = "SIM PIN"
        Public Shared ReadOnly Property DeviceBusyPrefix As String = "장치 사용 중: "
        Public Shared ReadOnly Property NewPinSuffix As String = " 설정 완료."
        Public Shared ReadOnly Property ErrorLogPrefix As String = "PIN: "

        ' HTTP API (Common.Rest): routes, parameters, answers
        Public Shared ReadOnly Property HttpScheme As String = "http://"
        Public Shared ReadOnly Property PortSeparator As String = ":"
        Public Shared ReadOnly Property Slash As String = "/"
        Public Shared ReadOnly Property EmptyText As String = ""
        Public Shared ReadOnly Property SpaceText As String = ChrW(&H3000)
        Public Shared ReadOnly Property HalfSpaceText As String = " "
        Public Shared ReadOnly Property DoubleQuote As String = """"
        Public Shared ReadOnly Property FieldSeparator As String = ","
        Public Shared ReadOnly Property LineSeparator As String = vbLf
        Public Shared ReadOnly Property ResultSeparator As String = vbLf
        Public Shared ReadOnly Property NumberSeparator As String = "-"
        Public Shared ReadOnly Property RemovedText As String = vbCr
        Public Shared ReadOnly Property RemovedText2 As String = """"
        Public Shared ReadOnly Property ReplacementText As String = " "
        Public Shared ReadOnly Property CleanMethodName As String = "Replace"
        Public Shared ReadOnly Property AddMethodName As String = "Add"
        Public Shared ReadOnly Property CountMemberName As String = "Count"
        Public Shared ReadOnly Property CharsetSuffix As String = "; charset=utf-8"
        Public Shared ReadOnly Property TextContentType As String = "text/plain"
        Public Shared ReadOnly Property JsonContentType As String = "application/json"
        Public Shared ReadOnly Property AccessControlHeader As String = "Access-Control-Allow-Origin"
        Public Shared ReadOnly Property AuthorizationHeader As String = "Authorization"
        Public Shared ReadOnly Property BasicTokenPrefix As String = "Basic "
        Public Shared ReadOnly Property BearerTokenPrefix As String = "Bearer "
        Public Shared ReadOnly Property BasicAuthPrefix As String = "api:"
        Public Shared ReadOnly Property PostMethod As String = "POST"
        Public Shared ReadOnly Property RouteSend As String = "send"
        Public Shared ReadOnly Property RouteInfo As String = "json"
        Public Shared ReadOnly Property RouteStatus As String = "api"
        Public Shared ReadOnly Property PathSend As String = "send"
        Public Shared ReadOnly Property PathAlive As String = "alive"
        Public Shared ReadOnly Property PathConfig As String = "config"
        Public Shared ReadOnly Property MethodParam As String = "method"
        Public Shared ReadOnly Property MethodList As String = "list"
        Public Shared ReadOnly Property MethodSend As String = "send"
        Public Shared ReadOnly Property MethodHistory As String = "history"
        Public Shared ReadOnly Property MethodStatus As String = "status"
        Public Shared ReadOnly Property MethodKey As String = "method"
        Public Shared ReadOnly Property MethodGetValue As String = "get"
        Public Shared ReadOnly Property PasswordParam As String = "password"
        Public Shared ReadOnly Property PasswordKey As String = "password"
        Public Shared ReadOnly Property AuthCodeParam As String = "auth_code"
        Public Shared ReadOnly Property AuthCodeKey As String = "auth_code"
        Public Shared ReadOnly Property NoteIdsParam As String = "ids"
        Public Shared ReadOnly Property SenderParam As String = "sender"
        Public Shared ReadOnly Property ModuleParam As String = "module"
        Public Shared ReadOnly Property ModuleKeyParam As String = "module"
        Public Shared ReadOnly Property ClassParam As String = "class"
        Public Shared ReadOnly Property ReceiverParam As String = "receiver"
        Public Shared ReadOnly Property ReceiversParam As String = "receivers"
        Public Shared ReadOnly Property PageParam As String = "page"
        Public Shared ReadOnly Property LengthParam As String = "length"
        Public Shared ReadOnly Property ContentParam As String = "content"
        Public Shared ReadOnly Property ContentColumn As String = "content"
        Public Shared ReadOnly Property ContentKey As String = "content"
        Public Shared ReadOnly Property ContentsKey As String = "contents"
        Public Shared ReadOnly Property ReserveTimeParam As String = "reserve_time"
        Public Shared ReadOnly Property DeleteAfterParam As String = "delete_after"
        Public Shared ReadOnly Property BulkParam As String = "bulk"
        Public Shared ReadOnly Property FormatParam As String = "format"
        Public Shared ReadOnly Property TimeKey As String = "time"
        Public Shared ReadOnly Property IdKey As String = "id"
        Public Shared ReadOnly Property MessageIdKey As String = "message_id"
        Public Shared ReadOnly Property ResultKey As String = "result"
        Public Shared ReadOnly Property PackageName As String = "data"
        Public Shared ReadOnly Property PriorityKey As String = "priority"
        Public Shared ReadOnly Property ReceiverKey As String = "receiver"
        Public Shared ReadOnly Property ReceiverOriginalKey As String = "receiver_original"
        Public Shared ReadOnly Property TimestampKey As String = "timestamp"
        Public Shared ReadOnly Property FileKey As String = "file"
        Public Shared ReadOnly Property RetryKey As String = "retry"
        Public Shared ReadOnly Property ForwardType As String = "sms"
        Public Shared ReadOnly Property ChangeBindKey As String = "change_bind"
        Public Shared ReadOnly Property ChangeBindConfigKey As String = "API_CHANGE_BIND"
        Public Shared ReadOnly Property NormalMaxConfigKey As String = "API_NORMAL_MAX"
        Public Shared ReadOnly Property ArticleRowKey As String = "article_rows"
        Public Shared ReadOnly Property ArticleRowValue As String = "1"
        Public Shared ReadOnly Property ArticleLengthKey As String = "article_length"
        Public Shared ReadOnly Property ArticleLengthValue As String = "2000"
        Public Shared ReadOnly Property RegistrantPrefix As String = "HTTP "
        Public Shared ReadOnly Property RegistrantSuffix As String = " /send from "
        Public Shared ReadOnly Property RegistrantSuffixJson As String = " /json from "
        Public Shared ReadOnly Property RegistrantSuffixApi As String = " /api from "
        ' The modules (devices) as the API lists them: the status table's columns and each module's keys
        Public Shared ReadOnly Property ModuleIdColumn As String = "module"
        Public Shared ReadOnly Property ModuleIdField As String = ModuleIdColumn
        Public Shared ReadOnly Property TitleKey As String = "title"
        Public Shared ReadOnly Property TitleField As String = TitleKey
        Public Shared ReadOnly Property SendPortKey As String = "send_port"
        Public Shared ReadOnly Property SendPortField As String = SendPortKey
        Public Shared ReadOnly Property ReceivePortKey As String = "receive_port"
        Public Shared ReadOnly Property ReceivePortColumn As String = ReceivePortKey
        Public Shared ReadOnly Property ReceivePortField As String = ReceivePortKey
        Public Shared ReadOnly Property TypeKey As String = "type"
        Public Shared ReadOnly Property TypeField As String = TypeKey
        Public Shared ReadOnly Property ModuleNameKey As String = "name"
        Public Shared ReadOnly Property ModuleNameColumn As String = ModuleNameKey
        Public Shared ReadOnly Property ModuleNameField As String = ModuleNameKey
        Public Shared ReadOnly Property EnableKey As String = "enable"
        Public Shared ReadOnly Property EnableField As String = EnableKey
        Public Shared ReadOnly Property EnableTextKey As String = "enable_text"
        Public Shared ReadOnly Property EnableTextColumn As String = EnableTextKey
        Public Shared ReadOnly Property EnableTextField As String = EnableTextKey
        Public Shared ReadOnly Property MsgInvalidRequest As String = "INVALID REQUEST"
        Public Shared ReadOnly Property MsgInvalidParameter As String = "{""result"":""INVALID PARAMETER""}"
        Public Shared ReadOnly Property MsgInvalidPath As String = "INVALID PATH"
        Public Shared ReadOnly Property MsgInvalidSendRequest As String = "INVALID SEND REQUEST"
        Public Shared ReadOnly Property MsgInvalidAuthKey As String = "INVALID AUTH KEY: "
        Public Shared ReadOnly Property MsgInvalidReceiver As String = "invalid receiver"
        Public Shared ReadOnly Property MsgPasswordMismatch As String = "PASSWORD MISMATCH"
        Public Shared ReadOnly Property MsgPasswordMismatchJson As String = "{""result"":""PASSWORD MISMATCH""}"
        Public Shared ReadOnly Property MsgApiPasswordMismatch As String = "API PASSWORD MISMATCH"
        Public Shared ReadOnly Property MsgNotAllowedRemoteAddress As String = "NOT ALLOWED REMOTE ADDRESS"
        Public Shared ReadOnly Property MsgNotAllowedRemoteAddressJson As String = "{""result"":""NOT ALLOWED REMOTE ADDRESS""}"
        Public Shared ReadOnly Property MsgNotAllowedRemoteAddressApi As String = "NOT ALLOWED REMOTE ADDRESS"
        Public Shared ReadOnly Property MsgAckNotAllowed As String = "NOT ALLOWED: INVALID RECEIVER"
        Public Shared ReadOnly Property MsgReceivedAck As String = "invalid receivers, nothing was queued"
        Public Shared ReadOnly Property MsgSendEnrolled As String = "ENROLLED "
        Public Shared ReadOnly Property MsgGroupIdPrefix As String = "ID "
        Public Shared ReadOnly Property MsgEnrolledSuffix As String = " ENROLLED"
        Public Shared ReadOnly Property MsgAliveSuffix As String = " ALIVE"
        Public Shared ReadOnly Property MsgHttpApiNotUsed As String = "HTTP API is off: no API key is set"
        Public Shared ReadOnly Property MsgListenerStarted As String = "HTTP API listening on "
        Public Shared ReadOnly Property MsgListenerTerminated As String = "HTTP API stopped"
        Public Shared ReadOnly Property MsgListenerStartError As String = "The HTTP API could not start. See the log."
        Public Shared ReadOnly Property MsgException As String = "HTTP API error: "
        Public Shared ReadOnly Property MsgRequestException As String = "HTTP request error: "
        Public Shared ReadOnly Property MsgJsonParseException As String = "HTTP JSON body error: "
        Public Shared ReadOnly Property MsgErrorCheckingIp As String = "HTTP white list error for "
        Public Shared ReadOnly Property MsgDifferentNetwork As String = " (not in the allowed networks)"
        Public Shared ReadOnly Property MsgNotAllowedServer As String = "HTTP client "
        Public Shared ReadOnly Property MsgNotAllowedPermission As String = " is not in the white list"
        Public Shared ReadOnly Property MsgHttpSentFrom As String = "HTTP message from "
        Public Shared ReadOnly Property MsgSentTo As String = " queued for "
        Public Shared ReadOnly Property MsgAtFile As String = " by /"

        ' Mail-server registry (DBManager.ACTIVE): tables MailGroups and MailServers
        Public Shared ReadOnly Property SqlCreateGroupTable As String = "CREATE TABLE IF NOT EXISTS MailGroups (Id INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL UNIQUE)"
        Public Shared ReadOnly Property SqlCreateServerTable As String = "CREATE TABLE IF NOT EXISTS MailServers (Id INTEGER PRIMARY KEY AUTOINCREMENT, GroupId INTEGER, Host TEXT, Port INTEGER, UserName TEXT, Password TEXT, Security TEXT, Status INTEGER DEFAULT 0, Note TEXT)"
        Public Shared ReadOnly Property SqlInsertGroup As String = "INSERT INTO MailGroups (Name) VALUES (@groupName)"
        Public Shared ReadOnly Property SqlRenameGroup As String = "UPDATE MailGroups SET Name = @newGroupName WHERE Name = @groupName"
        Public Shared ReadOnly Property SqlDeleteServersByGroupId As String = "DELETE FROM MailServers WHERE GroupId = "
        Public Shared ReadOnly Property SqlDeleteSettingsByGroupId As String = "DELETE FROM MailGroups WHERE Id = "
        Public Shared ReadOnly Property SqlSelectAllGroups As String = "SELECT Id, Name FROM MailGroups ORDER BY Id"
        Public Shared ReadOnly Property SqlCountGroupPrefix As String = "SELECT COUNT(*) FROM MailGroups WHERE Name = '"
        Public Shared ReadOnly Property SqlSelectGroupIdPrefix As String = "SELECT Id FROM MailGroups WHERE Name = '"
        Public Shared ReadOnly Property SqlQuoteSuffix As String = "'"
        Public Shared ReadOnly Property SqlSelectGroupNameById As String = "SELECT Name FROM MailGroups WHERE Id = "
        Public Shared ReadOnly Property SqlSearchServers As String = "SELECT s.Id, g.Name AS GroupName, s.Host, s.Port, s.UserName, s.Security, s.Status, s.Note FROM MailServers s LEFT JOIN MailGroups g ON g.Id = s.GroupId " &
            "WHERE s.Host LIKE @keyword OR s.UserName LIKE @keyword OR s.Note LIKE @keyword OR g.Name LIKE @keyword ORDER BY s.Id"
        Public Shared ReadOnly Property SqlSelectServersByGroupPrefix As String = "SELECT Id, Host, Port, UserName, Security, Status, Note FROM MailServers WHERE GroupId = "
        Public Shared ReadOnly Property SqlOrderSuffix As String = " ORDER BY Id"
        Public Shared ReadOnly Property SqlCountDuplicate As String = "SELECT COUNT(*) FROM MailServers WHERE Host = @host AND Port = @port"
        Public Shared ReadOnly Property SqlCountDuplicateExcludingIndex As String = SqlCountDuplicate & " AND Id <> @index"
        Public Shared ReadOnly Property SqlInsertServer As String = "INSERT INTO MailServers (GroupId, Host, Port, UserName, Password, Security, Note) VALUES ((SELECT Id FROM MailGroups WHERE Name = @groupName), @host, @port, @user, @password, @security, @note)"
        Public Shared ReadOnly Property SqlUpdateServer As String = "UPDATE MailServers SET GroupId = (SELECT Id FROM MailGroups WHERE Name = @groupName), Host = @host, Port = @port, UserName = @user, Password = @password, Security = @security, Note = @note WHERE Id = @index"
        Public Shared ReadOnly Property SqlSelectServerByIndex As String = "SELECT g.Name, s.Host, s.Port, s.UserName, s.Password, s.Security, s.Note FROM MailServers s LEFT JOIN MailGroups g ON g.Id = s.GroupId WHERE s.Id = "
        Public Shared ReadOnly Property SqlDeleteServerByIndex As String = "DELETE FROM MailServers WHERE Id = "
        Public Shared ReadOnly Property SqlSelectServerByHost As String = "SELECT g.Name FROM MailServers s LEFT JOIN MailGroups g ON g.Id = s.GroupId WHERE s.Host = @host"
        Public Shared ReadOnly Property ParamGroupName As String = "@groupName"
        Public Shared ReadOnly Property ParamNewGroupName As String = "@newGroupName"
        Public Shared ReadOnly Property ParamHost As String = "@host"
        Public Shared ReadOnly Property ParamPort As String = "@port"
        Public Shared ReadOnly Property ParamUser As String = "@user"
        Public Shared ReadOnly Property ParamPassword As String = "@password"
        Public Shared ReadOnly Property ParamSecurity As String = "@security"
        Public Shared ReadOnly Property ParamNote As String = "@note"
        Public Shared ReadOnly Property ParamIndex As String = "@index"
        Public Shared ReadOnly Property ParamKeyword As String = "@keyword"
        Public Shared ReadOnly Property ColumnId As String = "Id"
        Public Shared ReadOnly Property ColumnGroupName As String = "GroupName"
        Public Shared ReadOnly Property ColumnHost As String = "Host"
        Public Shared ReadOnly Property ColumnPort As String = "Port"
        Public Shared ReadOnly Property ColumnUser As String = "UserName"
        Public Shared ReadOnly Property ColumnSecurity As String = "Security"
        Public Shared ReadOnly Property ColumnStatus As String = "Status"
        Public Shared ReadOnly Property ColumnNote As String = "Note"
        Public Shared ReadOnly Property CaptionId As String = "No."
        Public Shared ReadOnly Property CaptionGroupName As String = "Group"
        Public Shared ReadOnly Property CaptionHost As String = "Server"
        Public Shared ReadOnly Property CaptionPort As String = "Port"
        Public Shared ReadOnly Property CaptionUser As String = "User"
        Public Shared ReadOnly Property DefaultGroupName As String = "Default"
        Public Shared ReadOnly Property LikeWildcard As String = "%"
        Public Shared ReadOnly Property LabelSeparator As String = " ("
        Public Shared ReadOnly Property LabelSuffix As String = ")"
        Public Shared ReadOnly Property LogErrorPrefix As String = "Mail servers: "
        Public Shared ReadOnly Property LogQueryErrorPrefix As String = "Mail servers query: "

        ' Licence (헢.라이선스관리) and the side files
        Public Shared ReadOnly Property 인증키_암호 As String = "sms-gateway-licence-file"
        Public Shared ReadOnly Property 빈문자열 As String = ""
        Public Shared ReadOnly Property 라이선스변경_재시작 As String = "라이선스가 바뀌어 프로그램을 다시 시작합니다."
        ''' <summary>No key is built in: a licence key comes only from the user.</summary>
        Public Shared ReadOnly Property 라이선스키 As String = ""
        Public Shared ReadOnly Property 인증키_파일명 As String = "license.dat"
        Public Shared ReadOnly Property 기존_인증키_파일명 As String = "license.xml"
        ' The licence clock check reads the message store's side files (hidden names).
        Public Shared ReadOnly Property 시간파일_이름 As String
            Get
                Return 헙
            End Get
        End Property
        Public Shared ReadOnly Property 날짜파일_이름 As String
            Get
                Return 헬
            End Get
        End Property
        Public Shared ReadOnly Property 사용자수_쿼리 As String = "SELECT COUNT(*) FROM Contacts"
        ''' <summary>The licence server's address: the LICENSE_SERVER setting, by default this machine.</summary>
        Public Shared ReadOnly Property 라이선스서버 As String
            Get
                Dim address = Common.ServerConfig("LICENSE_SERVER")
                Return If(address = "", "http://127.0.0.1:8765/", address.TrimEnd("/"c) & "/")
            End Get
        End Property
        Public Shared ReadOnly Property 인증서버 As String
            Get
                Return 라이선스서버 & "activate"
            End Get
        End Property
        Public Shared ReadOnly Property 반환서버 As String
            Get
                Return 라이선스서버 & "return"
            End Get
        End Property
        Public Shared ReadOnly Property 라이선스정보서버 As String
            Get
                Return 라이선스서버 & "info"
            End Get
        End Property
        Public Shared ReadOnly Property 체크서버 As String
            Get
                Return 라이선스서버 & "check"
            End Get
        End Property
        Public Shared ReadOnly Property 무료사용확인서버 As String
            Get
                Return 라이선스서버 & "free"
            End Get
        End Property
        Public Shared ReadOnly Property 사용자에이전트 As String = "SMS Gateway licence client"
        Public Shared ReadOnly Property 메소드 As String = "POST"
        Public Shared ReadOnly Property 콘텐츠타입 As String = "application/x-www-form-urlencoded"
        Public Shared ReadOnly Property 키_라이선스키 As String = "key"
        Public Shared ReadOnly Property 키_이름 As String = "name"
        Public Shared ReadOnly Property 키_머신명 As String = "machine"
        Public Shared ReadOnly Property 키_머신번호 As String = "machine_id"
        Public Shared ReadOnly Property 키_바이오스 As String = "bios"
        Public Shared ReadOnly Property 키_장치정보1 As String = "device1"
        Public Shared ReadOnly Property 키_장치정보2 As String = "device2"
        Public Shared ReadOnly Property 키_장치정보3 As String = "device3"
        Public Shared ReadOnly Property 키_시리얼 As String = "serial"
        Public Shared ReadOnly Property 키_고유번호 As String = "install_id"
        Public Shared ReadOnly Property 항목_라이선스키 As String = "LicenseKey"
        Public Shared ReadOnly Property 항목_고유번호 As String = "InstallId"
        Public Shared ReadOnly Property 항목_메일 As String = "Mail"
        Public Shared ReadOnly Property 태그_라이센스서버 As String = "OK"
        Public Shared ReadOnly Property 태그_오류 As String = "ERROR"
        Public Shared ReadOnly Property 태그_인증만료 As String = "EXPIRED"
        Public Shared ReadOnly Property 태그_라이센스사용중지 As String = "SUSPENDED"
        Public Shared ReadOnly Property 태그_라이선스삭제 As String = "DELETED"
        Public Shared ReadOnly Property 태그_라이선스_소유_불가 As String = "NOT_ALLOWED"
        Public Shared ReadOnly Property 태그_라이선스_사용_만료 As String = "USE_EXPIRED"
        Public Shared ReadOnly Property 추가기기 As String = "추가 기기"
        Public Shared ReadOnly Property 추가사용자 As String = "추가 사용자"
        Public Shared ReadOnly Property PC As String = "PC"
        Public Shared ReadOnly Property 모바일 As String = "모바일"
        Public Shared ReadOnly Property 알수없음 As String = "알 수 없음"
        Public Shared ReadOnly Property 기존_인증키_확인 As String = "이전 인증 파일을 찾았습니다."
        Public Shared ReadOnly Property 기존_인증키_오류 As String = "이전 인증 파일을 옮기지 못했습니다: "
        Public Shared ReadOnly Property 파일삭제 As String = "이전 인증 파일을 지웠습니다."
        Public Shared ReadOnly Property 라이선스트라이얼 As String = "체험판으로 실행 중입니다."
        Public Shared ReadOnly Property 서버와의_통신_오류 As String = "라이선스 서버와 통신하지 못했습니다: "
        Public Shared ReadOnly Property 시간오류_메시지 As String = "시스템 시간이 올바르지 않습니다."
        Public Shared ReadOnly Property 머신넘버_키값 As String = "SOFTWARE\Microsoft\Cryptography"
        Public Shared ReadOnly Property 머신넘버_값1 As String = "MachineGuidBytes"
        Public Shared ReadOnly Property 머신넘버_값2 As String = "MachineIdBytes"
        Public Shared ReadOnly Property 머신넘버_값3 As String = "MachineGuid"
        Public Shared ReadOnly Property 바이오스_키값 As String = "HARDWARE\DESCRIPTION\System\BIOS"
        Public Shared ReadOnly Property 바이오스_값1 As String = "BIOSVersion"
        Public Shared ReadOnly Property 바이오스_값2 As String = "SystemBiosVersion"
        Public Shared ReadOnly Property 바이오스_값3 As String = "BiosSerial"
        Public Shared ReadOnly Property WMI_쿼리형식 As String = "SELECT {0} FROM {1}"
        Public Shared ReadOnly Property WMI_클래스1 As String = "Win32_BaseBoard"
        Public Shared ReadOnly Property WMI_클래스2 As String = "Win32_DiskDrive"
        Public Shared ReadOnly Property WMI_클래스3 As String = "Win32_Processor"
        Public Shared ReadOnly Property WMI_속성1 As String = "SerialNumber"
        Public Shared ReadOnly Property WMI_속성3 As String = "ProcessorId"

        ' Hidden strings: each returns its own name.
        Public Shared ReadOnly Property 햴헀 As String = NameOf(햴헀)
        Public Shared ReadOnly Property 햴헆 As String = NameOf(햴헆)
        Public Shared ReadOnly Property 햴혆 As String = NameOf(햴혆)
        Public Shared ReadOnly Property 햴혋 As String = NameOf(햴혋)
        Public Shared ReadOnly Property 햴혎 As String = NameOf(햴혎)
        Public Shared ReadOnly Property 햴혛 As String = NameOf(햴혛)
        Public Shared ReadOnly Property 햴혧 As String = NameOf(햴혧)
        Public Shared ReadOnly Property 햶 As String = NameOf(햶)
        Public Shared ReadOnly Property 햷 As String = NameOf(햷)
        Public Shared ReadOnly Property 햹험 As String = NameOf(햹험)
        Public Shared ReadOnly Property 햻햴 As String = NameOf(햻햴)
        Public Shared ReadOnly Property 햻햹 As String = NameOf(햻햹)
        Public Shared ReadOnly Property 햻헊 As String = NameOf(햻헊)
        Public Shared ReadOnly Property 햻헽 As String = NameOf(햻헽)
        Public Shared ReadOnly Property 허혨 As String = NameOf(허혨)
        Public Shared ReadOnly Property 허혯 As String = NameOf(허혯)
        Public Shared ReadOnly Property 헊혧 As String = NameOf(헊혧)
        Public Shared ReadOnly Property 헟헾 As String = NameOf(헟헾)
        Public Shared ReadOnly Property 헩 As String = NameOf(헩)
        Public Shared ReadOnly Property 헵햵 As String = NameOf(헵햵)
        Public Shared ReadOnly Property 헵햷 As String = NameOf(헵햷)
        Public Shared ReadOnly Property 헵햺 As String = NameOf(헵햺)
        Public Shared ReadOnly Property 헵햼 As String = NameOf(헵햼)
        Public Shared ReadOnly Property 헵햽 As String = NameOf(헵햽)
        Public Shared ReadOnly Property 헵햾 As String = NameOf(헵햾)
        Public Shared ReadOnly Property 헵햿 As String = NameOf(헵햿)
        Public Shared ReadOnly Property 헵헀 As String = NameOf(헵헀)
        Public Shared ReadOnly Property 헵헁 As String = NameOf(헵헁)
        Public Shared ReadOnly Property 헵헂 As String = NameOf(헵헂)
        Public Shared ReadOnly Property 헵헃 As String = NameOf(헵헃)
        Public Shared ReadOnly Property 헵헄 As String = NameOf(헵헄)
        Public Shared ReadOnly Property 헵헅 As String = NameOf(헵헅)
        Public Shared ReadOnly Property 헵헆 As String = NameOf(헵헆)
        Public Shared ReadOnly Property 헵헇 As String = NameOf(헵헇)
        Public Shared ReadOnly Property 헵헉 As String = NameOf(헵헉)
        Public Shared ReadOnly Property 헵헋 As String = NameOf(헵헋)
        Public Shared ReadOnly Property 헵헌 As String = NameOf(헵헌)
        Public Shared ReadOnly Property 헵헎 As String = NameOf(헵헎)
        Public Shared ReadOnly Property 헵헏 As String = NameOf(헵헏)
        Public Shared ReadOnly Property 헵헑 As String = NameOf(헵헑)
        Public Shared ReadOnly Property 헵헒 As String = NameOf(헵헒)
        Public Shared ReadOnly Property 헵헓 As String = NameOf(헵헓)
        Public Shared ReadOnly Property 헵헔 As String = NameOf(헵헔)
        Public Shared ReadOnly Property 헵헕 As String = NameOf(헵헕)
        Public Shared ReadOnly Property 헵헖 As String = NameOf(헵헖)
        Public Shared ReadOnly Property 헵험 As String = NameOf(헵험)
        Public Shared ReadOnly Property 헵헙 As String = NameOf(헵헙)
        Public Shared ReadOnly Property 헵헚 As String = NameOf(헵헚)
        Public Shared ReadOnly Property 헵헛 As String = NameOf(헵헛)
        Public Shared ReadOnly Property 헵헜 As String = NameOf(헵헜)
        Public Shared ReadOnly Property 헵헞 As String = NameOf(헵헞)
        Public Shared ReadOnly Property 헵헡 As String = NameOf(헵헡)
        Public Shared ReadOnly Property 헵헢 As String = NameOf(헵헢)
        Public Shared ReadOnly Property 헵헣 As String = NameOf(헵헣)
        Public Shared ReadOnly Property 헵헤 As String = NameOf(헵헤)
        Public Shared ReadOnly Property 헵헥 As String = NameOf(헵헥)
        Public Shared ReadOnly Property 헵헦 As String = NameOf(헵헦)
        Public Shared ReadOnly Property 헵헨 As String = NameOf(헵헨)
        Public Shared ReadOnly Property 헵헩 As String = NameOf(헵헩)
        Public Shared ReadOnly Property 헵헪 As String = NameOf(헵헪)
        Public Shared ReadOnly Property 헵헫 As String = NameOf(헵헫)
        Public Shared ReadOnly Property 헵헬 As String = NameOf(헵헬)
        Public Shared ReadOnly Property 헵헭 As String = NameOf(헵헭)
        Public Shared ReadOnly Property 헵헯 As String = NameOf(헵헯)
        Public Shared ReadOnly Property 헵헰 As String = NameOf(헵헰)
        Public Shared ReadOnly Property 헵헱 As String = NameOf(헵헱)
        Public Shared ReadOnly Property 헵헲 As String = NameOf(헵헲)
        Public Shared ReadOnly Property 헵헳 As String = NameOf(헵헳)
        Public Shared ReadOnly Property 헵헴 As String = NameOf(헵헴)
        Public Shared ReadOnly Property 헵헷 As String = NameOf(헵헷)
        Public Shared ReadOnly Property 헵헻 As String = NameOf(헵헻)
        Public Shared ReadOnly Property 헵헼 As String = NameOf(헵헼)
        Public Shared ReadOnly Property 헵혀 As String = NameOf(헵혀)
        Public Shared ReadOnly Property 헵혁 As String = NameOf(헵혁)
        Public Shared ReadOnly Property 헵혂 As String = NameOf(헵혂)
        Public Shared ReadOnly Property 헵현 As String = NameOf(헵현)
        Public Shared ReadOnly Property 헵혅 As String = NameOf(헵혅)
        Public Shared ReadOnly Property 헵혆 As String = NameOf(헵혆)
        Public Shared ReadOnly Property 헵혇 As String = NameOf(헵혇)
        Public Shared ReadOnly Property 헵혈 As String = NameOf(헵혈)
        Public Shared ReadOnly Property 헵혉 As String = NameOf(헵혉)
        Public Shared ReadOnly Property 헵혊 As String = NameOf(헵혊)
        Public Shared ReadOnly Property 헵혋 As String = NameOf(헵혋)
        Public Shared ReadOnly Property 헵혍 As String = NameOf(헵혍)
        Public Shared ReadOnly Property 헵혎 As String = NameOf(헵혎)
        Public Shared ReadOnly Property 헵혏 As String = NameOf(헵혏)
        Public Shared ReadOnly Property 헵혐 As String = NameOf(헵혐)
        Public Shared ReadOnly Property 헵협 As String = NameOf(헵협)
        Public Shared ReadOnly Property 헵혒 As String = NameOf(헵혒)
        Public Shared ReadOnly Property 헵혓 As String = NameOf(헵혓)
        Public Shared ReadOnly Property 헵혔 As String = NameOf(헵혔)
        Public Shared ReadOnly Property 헵혗 As String = NameOf(헵혗)
        Public Shared ReadOnly Property 헵혙 As String = NameOf(헵혙)
        Public Shared ReadOnly Property 헵혛 As String = NameOf(헵혛)
        Public Shared ReadOnly Property 헵혞 As String = NameOf(헵혞)
        Public Shared ReadOnly Property 헵혟 As String = NameOf(헵혟)
        Public Shared ReadOnly Property 헵혢 As String = NameOf(헵혢)
        Public Shared ReadOnly Property 헵혣 As String = NameOf(헵혣)
        Public Shared ReadOnly Property 헵혤 As String = NameOf(헵혤)
        Public Shared ReadOnly Property 헵혥 As String = NameOf(헵혥)
        Public Shared ReadOnly Property 헵혦 As String = NameOf(헵혦)
        Public Shared ReadOnly Property 헵혧 As String = NameOf(헵혧)
        Public Shared ReadOnly Property 헵혨 As String = NameOf(헵혨)
        Public Shared ReadOnly Property 헵혩 As String = NameOf(헵혩)
        Public Shared ReadOnly Property 헵혪 As String = NameOf(헵혪)
        Public Shared ReadOnly Property 헵혯 As String = NameOf(헵혯)
        Public Shared ReadOnly Property 헵혰 As String = NameOf(헵혰)
        Public Shared ReadOnly Property 헵혱 As String = NameOf(헵혱)
        Public Shared ReadOnly Property 헵혲 As String = NameOf(헵혲)
        Public Shared ReadOnly Property 헽헩 As String = NameOf(헽헩)
        Public Shared ReadOnly Property 헽현 As String = NameOf(헽현)
        Public Shared ReadOnly Property 헽혣 As String = NameOf(헽혣)
        Public Shared ReadOnly Property 헽혧 As String = NameOf(헽혧)
        Public Shared ReadOnly Property 헽혩 As String = NameOf(헽혩)
        Public Shared ReadOnly Property 헽혱 As String = NameOf(헽혱)
        Public Shared ReadOnly Property 형헁 As String = NameOf(형헁)
        Public Shared ReadOnly Property 형헒 As String = NameOf(형헒)
        Public Shared ReadOnly Property 형헚 As String = NameOf(형헚)
        Public Shared ReadOnly Property 형헯 As String = NameOf(형헯)
        Public Shared ReadOnly Property 형헱 As String = NameOf(형헱)
        Public Shared ReadOnly Property 형혏 As String = NameOf(형혏)
        Public Shared ReadOnly Property 혜 As String = NameOf(혜)
        Public Shared ReadOnly Property 혬혫 As String = NameOf(혬혫)
        Public Shared ReadOnly Property 혮햴 As String = NameOf(혮햴)
        Public Shared ReadOnly Property 혮햹 As String = NameOf(혮햹)
        Public Shared ReadOnly Property 혮햻 As String = NameOf(혮햻)
        Public Shared ReadOnly Property 혮허 As String = NameOf(혮허)
        Public Shared ReadOnly Property 혮헊 As String = NameOf(혮헊)
        Public Shared ReadOnly Property 혮헝 As String = NameOf(혮헝)
        Public Shared ReadOnly Property 혮헟 As String = NameOf(혮헟)
        Public Shared ReadOnly Property 혮헢 As String = NameOf(혮헢)
        Public Shared ReadOnly Property 혮헵 As String = NameOf(혮헵)
        Public Shared ReadOnly Property 혮헽 As String = NameOf(혮헽)
        Public Shared ReadOnly Property 혮혬 As String = NameOf(혮혬)
        Public Shared ReadOnly Property 혮혮 As String = NameOf(혮혮)
        Public Shared ReadOnly Property 햴헌 As String = NameOf(햴헌)
        Public Shared ReadOnly Property 햴헐 As String = NameOf(햴헐)
        Public Shared ReadOnly Property 햹헥 As String = NameOf(햹헥)
        Public Shared ReadOnly Property 햹헦 As String = NameOf(햹헦)
        Public Shared ReadOnly Property 햹헩 As String = NameOf(햹헩)
        Public Shared ReadOnly Property 햹혞 As String = NameOf(햹혞)
        Public Shared ReadOnly Property 허햵 As String = NameOf(허햵)
        Public Shared ReadOnly Property 허헂 As String = NameOf(허헂)
        Public Shared ReadOnly Property 허헑 As String = NameOf(허헑)
        Public Shared ReadOnly Property 허헕 As String = NameOf(허헕)
        Public Shared ReadOnly Property 허혈 As String = NameOf(허혈)
        Public Shared ReadOnly Property 허혍 As String = NameOf(허혍)
        Public Shared ReadOnly Property 허혔 As String = NameOf(허혔)
        Public Shared ReadOnly Property 허혞 As String = NameOf(허혞)
        Public Shared ReadOnly Property 헊헗 As String = NameOf(헊헗)
        Public Shared ReadOnly Property 헊혮 As String = NameOf(헊혮)
        Public Shared ReadOnly Property 헓 As String = NameOf(헓)
        Public Shared ReadOnly Property 헙 As String = NameOf(헙)
        Public Shared ReadOnly Property 헝혭 As String = NameOf(헝혭)
        Public Shared ReadOnly Property 헝혯 As String = NameOf(헝혯)
        Public Shared ReadOnly Property 헟햺 As String = NameOf(헟햺)
        Public Shared ReadOnly Property 헟햼 As String = NameOf(헟햼)
        Public Shared ReadOnly Property 헟헂 As String = NameOf(헟헂)
        Public Shared ReadOnly Property 헟헅 As String = NameOf(헟헅)
        Public Shared ReadOnly Property 헟헎 As String = NameOf(헟헎)
        Public Shared ReadOnly Property 헟헏 As String = NameOf(헟헏)
        Public Shared ReadOnly Property 헟헳 As String = NameOf(헟헳)
        Public Shared ReadOnly Property 헟혂 As String = NameOf(헟혂)
        Public Shared ReadOnly Property 헟혇 As String = NameOf(헟혇)
        Public Shared ReadOnly Property 헟혉 As String = NameOf(헟혉)
        Public Shared ReadOnly Property 헟혋 As String = NameOf(헟혋)
        Public Shared ReadOnly Property 헟혓 As String = NameOf(헟혓)
        Public Shared ReadOnly Property 헟혔 As String = NameOf(헟혔)
        Public Shared ReadOnly Property 헟혥 As String = NameOf(헟혥)
        Public Shared ReadOnly Property 헟혨 As String = NameOf(헟혨)
        Public Shared ReadOnly Property 헬 As String = NameOf(헬)
        Public Shared ReadOnly Property 헳 As String = NameOf(헳)
        Public Shared ReadOnly Property 헽헍 As String = NameOf(헽헍)
        Public Shared ReadOnly Property 헽헔 As String = NameOf(헽헔)
        Public Shared ReadOnly Property 헽헹 As String = NameOf(헽헹)
        Public Shared ReadOnly Property 헽혌 As String = NameOf(헽혌)
        Public Shared ReadOnly Property 혀 As String = NameOf(혀)
        Public Shared ReadOnly Property 혞 As String = NameOf(혞)
        Public Shared ReadOnly Property 혩 As String = NameOf(혩)
        Public Shared ReadOnly Property 혬햴 As String = NameOf(혬햴)
        Public Shared ReadOnly Property 혬햶 As String = NameOf(혬햶)
        Public Shared ReadOnly Property 혬햷 As String = NameOf(혬햷)
        Public Shared ReadOnly Property 혬햸 As String = NameOf(혬햸)
        Public Shared ReadOnly Property 혬햹 As String = NameOf(혬햹)
        Public Shared ReadOnly Property 혬햻 As String = NameOf(혬햻)
        Public Shared ReadOnly Property 혬햽 As String = NameOf(혬햽)
        Public Shared ReadOnly Property 혬헁 As String = NameOf(혬헁)
        Public Shared ReadOnly Property 혬헃 As String = NameOf(혬헃)
        Public Shared ReadOnly Property 혬헆 As String = NameOf(혬헆)
        Public Shared ReadOnly Property 혬헇 As String = NameOf(혬헇)
        Public Shared ReadOnly Property 혬허 As String = NameOf(혬허)
        Public Shared ReadOnly Property 혬헊 As String = NameOf(혬헊)
        Public Shared ReadOnly Property 혬헌 As String = NameOf(혬헌)
        Public Shared ReadOnly Property 혬헍 As String = NameOf(혬헍)
        Public Shared ReadOnly Property 혬헎 As String = NameOf(혬헎)
        Public Shared ReadOnly Property 혬헐 As String = NameOf(혬헐)
        Public Shared ReadOnly Property 혬헒 As String = NameOf(혬헒)
        Public Shared ReadOnly Property 혬헓 As String = NameOf(혬헓)
        Public Shared ReadOnly Property 혬헔 As String = NameOf(혬헔)
        Public Shared ReadOnly Property 혬헖 As String = NameOf(혬헖)
        Public Shared ReadOnly Property 혬헗 As String = NameOf(혬헗)
        Public Shared ReadOnly Property 혬험 As String = NameOf(혬험)
        Public Shared ReadOnly Property 혬헙 As String = NameOf(혬헙)
        Public Shared ReadOnly Property 혬헚 As String = NameOf(혬헚)
        Public Shared ReadOnly Property 혬헛 As String = NameOf(혬헛)
        Public Shared ReadOnly Property 혬헜 As String = NameOf(혬헜)
        Public Shared ReadOnly Property 혬헝 As String = NameOf(혬헝)
        Public Shared ReadOnly Property 혬헟 As String = NameOf(혬헟)
        Public Shared ReadOnly Property 혬헠 As String = NameOf(혬헠)
        Public Shared ReadOnly Property 혬헡 As String = NameOf(혬헡)
        Public Shared ReadOnly Property 혬헢 As String = NameOf(혬헢)
        Public Shared ReadOnly Property 혬헤 As String = NameOf(혬헤)
        Public Shared ReadOnly Property 혬헦 As String = NameOf(혬헦)
        Public Shared ReadOnly Property 혬헧 As String = NameOf(혬헧)
        Public Shared ReadOnly Property 혬헩 As String = NameOf(혬헩)
        Public Shared ReadOnly Property 혬헬 As String = NameOf(혬헬)
        Public Shared ReadOnly Property 혬헮 As String = NameOf(혬헮)
        Public Shared ReadOnly Property 혬헯 As String = NameOf(혬헯)
        Public Shared ReadOnly Property 혬헱 As String = NameOf(혬헱)
        Public Shared ReadOnly Property 혬헲 As String = NameOf(혬헲)
        Public Shared ReadOnly Property 혬헴 As String = NameOf(혬헴)
        Public Shared ReadOnly Property 혬헵 As String = NameOf(혬헵)
        Public Shared ReadOnly Property 혬헶 As String = NameOf(혬헶)
        Public Shared ReadOnly Property 혬헷 As String = NameOf(혬헷)
        Public Shared ReadOnly Property 혬헸 As String = NameOf(혬헸)
        Public Shared ReadOnly Property 혬헹 As String = NameOf(혬헹)
        Public Shared ReadOnly Property 혬헺 As String = NameOf(혬헺)
        Public Shared ReadOnly Property 혬헻 As String = NameOf(혬헻)
        Public Shared ReadOnly Property 혬헼 As String = NameOf(혬헼)
        Public Shared ReadOnly Property 혬헽 As String = NameOf(혬헽)
        Public Shared ReadOnly Property 혬헾 As String = NameOf(혬헾)
        Public Shared ReadOnly Property 혬헿 As String = NameOf(혬헿)
        Public Shared ReadOnly Property 혬혃 As String = NameOf(혬혃)
        Public Shared ReadOnly Property 혬현 As String = NameOf(혬현)
        Public Shared ReadOnly Property 혬혅 As String = NameOf(혬혅)
        Public Shared ReadOnly Property 혬혌 As String = NameOf(혬혌)
        Public Shared ReadOnly Property 혬혎 As String = NameOf(혬혎)
        Public Shared ReadOnly Property 혬혏 As String = NameOf(혬혏)
        Public Shared ReadOnly Property 혬혐 As String = NameOf(혬혐)
        Public Shared ReadOnly Property 혬협 As String = NameOf(혬협)
        Public Shared ReadOnly Property 혬혒 As String = NameOf(혬혒)
        Public Shared ReadOnly Property 혬형 As String = NameOf(혬형)
        Public Shared ReadOnly Property 혬혖 As String = NameOf(혬혖)
        Public Shared ReadOnly Property 혬혘 As String = NameOf(혬혘)
        Public Shared ReadOnly Property 혬혙 As String = NameOf(혬혙)
        Public Shared ReadOnly Property 혬혚 As String = NameOf(혬혚)
        Public Shared ReadOnly Property 혬혛 As String = NameOf(혬혛)
        Public Shared ReadOnly Property 혬혜 As String = NameOf(혬혜)
        Public Shared ReadOnly Property 혬혝 As String = NameOf(혬혝)
        Public Shared ReadOnly Property 혬혟 As String = NameOf(혬혟)
        Public Shared ReadOnly Property 혬혠 As String = NameOf(혬혠)
        Public Shared ReadOnly Property 혬혡 As String = NameOf(혬혡)
        Public Shared ReadOnly Property 혬혣 As String = NameOf(혬혣)
        Public Shared ReadOnly Property 혬혤 As String = NameOf(혬혤)
        Public Shared ReadOnly Property 혬혧 As String = NameOf(혬혧)
        Public Shared ReadOnly Property 혬혩 As String = NameOf(혬혩)
        Public Shared ReadOnly Property 혬혬 As String = NameOf(혬혬)
        Public Shared ReadOnly Property 혬혭 As String = NameOf(혬혭)
        Public Shared ReadOnly Property 혬혮 As String = NameOf(혬혮)
        Public Shared ReadOnly Property 혬혱 As String = NameOf(혬혱)
        Public Shared ReadOnly Property 혬혲 As String = NameOf(혬혲)
        Public Shared ReadOnly Property 혬혳 As String = NameOf(혬혳)
        Public Shared ReadOnly Property 허햺 As String = NameOf(허햺)
        Public Shared ReadOnly Property 허헋 As String = NameOf(허헋)
        Public Shared ReadOnly Property 허혀 As String = NameOf(허혀)
        Public Shared ReadOnly Property 헝헄 As String = NameOf(헝헄)
        Public Shared ReadOnly Property 헝헜 As String = NameOf(헝헜)
        Public Shared ReadOnly Property 헝헨 As String = NameOf(헝헨)
        Public Shared ReadOnly Property 헝혅 As String = NameOf(헝혅)
        Public Shared ReadOnly Property 헝혐 As String = NameOf(헝혐)
        Public Shared ReadOnly Property 헝혒 As String = NameOf(헝혒)
        Public Shared ReadOnly Property 헝혦 As String = NameOf(헝혦)
        Public Shared ReadOnly Property 헝혰 As String = NameOf(헝혰)
        Public Shared ReadOnly Property 헟햴 As String = NameOf(헟햴)
        Public Shared ReadOnly Property 헟햶 As String = NameOf(헟햶)
        Public Shared ReadOnly Property 헟햷 As String = NameOf(헟햷)
        Public Shared ReadOnly Property 헟햸 As String = NameOf(헟햸)
        Public Shared ReadOnly Property 헟햽 As String = NameOf(헟햽)
        Public Shared ReadOnly Property 헟햿 As String = NameOf(헟햿)
        Public Shared ReadOnly Property 헟헀 As String = NameOf(헟헀)
        Public Shared ReadOnly Property 헟헁 As String = NameOf(헟헁)
        Public Shared ReadOnly Property 헟헃 As String = NameOf(헟헃)
        Public Shared ReadOnly Property 헟헄 As String = NameOf(헟헄)
        Public Shared ReadOnly Property 헟헆 As String = NameOf(헟헆)
        Public Shared ReadOnly Property 헟헇 As String = NameOf(헟헇)
        Public Shared ReadOnly Property 헟헌 As String = NameOf(헟헌)
        Public Shared ReadOnly Property 헟헍 As String = NameOf(헟헍)
        Public Shared ReadOnly Property 헟헐 As String = NameOf(헟헐)
        Public Shared ReadOnly Property 헟헒 As String = NameOf(헟헒)
        Public Shared ReadOnly Property 헟헓 As String = NameOf(헟헓)
        Public Shared ReadOnly Property 헟헔 As String = NameOf(헟헔)
        Public Shared ReadOnly Property 헟헖 As String = NameOf(헟헖)
        Public Shared ReadOnly Property 헟헗 As String = NameOf(헟헗)
        Public Shared ReadOnly Property 헟험 As String = NameOf(헟험)
        Public Shared ReadOnly Property 헟헙 As String = NameOf(헟헙)
        Public Shared ReadOnly Property 헟헚 As String = NameOf(헟헚)
        Public Shared ReadOnly Property 헟헛 As String = NameOf(헟헛)
        Public Shared ReadOnly Property 헟헜 As String = NameOf(헟헜)
        Public Shared ReadOnly Property 헟헠 As String = NameOf(헟헠)
        Public Shared ReadOnly Property 헟헡 As String = NameOf(헟헡)
        Public Shared ReadOnly Property 헟헤 As String = NameOf(헟헤)
        Public Shared ReadOnly Property 헟헥 As String = NameOf(헟헥)
        Public Shared ReadOnly Property 헟헦 As String = NameOf(헟헦)
        Public Shared ReadOnly Property 헟헧 As String = NameOf(헟헧)
        Public Shared ReadOnly Property 헟헨 As String = NameOf(헟헨)
        Public Shared ReadOnly Property 헟헩 As String = NameOf(헟헩)
        Public Shared ReadOnly Property 헟헬 As String = NameOf(헟헬)
        Public Shared ReadOnly Property 헟헮 As String = NameOf(헟헮)
        Public Shared ReadOnly Property 헟헯 As String = NameOf(헟헯)
        Public Shared ReadOnly Property 헟헰 As String = NameOf(헟헰)
        Public Shared ReadOnly Property 헟헱 As String = NameOf(헟헱)
        Public Shared ReadOnly Property 헟헲 As String = NameOf(헟헲)
        Public Shared ReadOnly Property 헟헴 As String = NameOf(헟헴)
        Public Shared ReadOnly Property 헟헵 As String = NameOf(헟헵)
        Public Shared ReadOnly Property 헟헶 As String = NameOf(헟헶)
        Public Shared ReadOnly Property 헟헷 As String = NameOf(헟헷)
        Public Shared ReadOnly Property 헟헸 As String = NameOf(헟헸)
        Public Shared ReadOnly Property 헟헹 As String = NameOf(헟헹)
        Public Shared ReadOnly Property 헟헺 As String = NameOf(헟헺)
        Public Shared ReadOnly Property 헟헻 As String = NameOf(헟헻)
        Public Shared ReadOnly Property 헟헼 As String = NameOf(헟헼)
        Public Shared ReadOnly Property 헟헿 As String = NameOf(헟헿)
        Public Shared ReadOnly Property 헟혁 As String = NameOf(헟혁)
        Public Shared ReadOnly Property 헟혃 As String = NameOf(헟혃)
        Public Shared ReadOnly Property 헟현 As String = NameOf(헟현)
        Public Shared ReadOnly Property 헟혅 As String = NameOf(헟혅)
        Public Shared ReadOnly Property 헟혆 As String = NameOf(헟혆)
        Public Shared ReadOnly Property 헟혌 As String = NameOf(헟혌)
        Public Shared ReadOnly Property 헟혎 As String = NameOf(헟혎)
        Public Shared ReadOnly Property 헟혏 As String = NameOf(헟혏)
        Public Shared ReadOnly Property 헟혐 As String = NameOf(헟혐)
        Public Shared ReadOnly Property 헟협 As String = NameOf(헟협)
        Public Shared ReadOnly Property 헟혒 As String = NameOf(헟혒)
        Public Shared ReadOnly Property 헟형 As String = NameOf(헟형)
        Public Shared ReadOnly Property 헟혖 As String = NameOf(헟혖)
        Public Shared ReadOnly Property 헟혘 As String = NameOf(헟혘)
        Public Shared ReadOnly Property 헟혙 As String = NameOf(헟혙)
        Public Shared ReadOnly Property 헟혚 As String = NameOf(헟혚)
        Public Shared ReadOnly Property 헟혛 As String = NameOf(헟혛)
        Public Shared ReadOnly Property 헟혜 As String = NameOf(헟혜)
        Public Shared ReadOnly Property 헟혝 As String = NameOf(헟혝)
        Public Shared ReadOnly Property 헟혟 As String = NameOf(헟혟)
        Public Shared ReadOnly Property 헟혠 As String = NameOf(헟혠)
        Public Shared ReadOnly Property 헟혡 As String = NameOf(헟혡)
        Public Shared ReadOnly Property 헟혣 As String = NameOf(헟혣)
        Public Shared ReadOnly Property 헟혤 As String = NameOf(헟혤)
        Public Shared ReadOnly Property 헟혦 As String = NameOf(헟혦)
        Public Shared ReadOnly Property 헟혧 As String = NameOf(헟혧)
        Public Shared ReadOnly Property 헟혩 As String = NameOf(헟혩)
        Public Shared ReadOnly Property 헟혪 As String = NameOf(헟혪)
        Public Shared ReadOnly Property 헟혫 As String = NameOf(헟혫)
        Public Shared ReadOnly Property 헟혭 As String = NameOf(헟혭)
        Public Shared ReadOnly Property 헟혮 As String = NameOf(헟혮)
        Public Shared ReadOnly Property 헟혱 As String = NameOf(헟혱)
        Public Shared ReadOnly Property 헟혲 As String = NameOf(헟혲)
        Public Shared ReadOnly Property 헟혳 As String = NameOf(헟혳)
        Public Shared ReadOnly Property 헿 As String = NameOf(헿)
    End Class
End Namespace
