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
    End Class
End Namespace
