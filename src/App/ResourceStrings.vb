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
        Public Shared ReadOnly Property XtraMessageBoxForm_buttonOK_Text_48 As String = "OK"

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
    End Class
End Namespace
