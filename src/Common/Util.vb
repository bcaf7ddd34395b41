Imports System.IO
Imports System.Text.RegularExpressions

Namespace Common
    ''' <summary>
    ''' The program's data folder, its one log (Logs.txt) and its one settings file, and the phone
    ''' number rules. Common.WriteLog, Util.RecordLog and the other log names all write here.
    ''' </summary>
    Public Module Util
        ''' <summary>The live data folder, ending in a separator.</summary>
        Public DataFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SMS Gateway") & Path.DirectorySeparatorChar

        ''' <summary>The folder that holds the data folder.</summary>
        Public ReadOnly Property DataFolderParent As String
            Get
                Return Path.GetDirectoryName(DataFolder.TrimEnd(Path.DirectorySeparatorChar))
            End Get
        End Property

        Private ReadOnly logLock As New Object
        Private ReadOnly settings As New Dictionary(Of String, String)

        Public ReadOnly Property LogFile As String
            Get
                Return DataFolder & "Logs.txt"
            End Get
        End Property

        Public Sub WriteLog(text As String)
            SyncLock logLock
                Directory.CreateDirectory(DataFolder)
                File.AppendAllText(LogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & text & Environment.NewLine)
            End SyncLock
        End Sub

        Public Sub RecordLog(text As String)
            WriteLog(text)
        End Sub

        ''' <summary>Reads the settings file; a missing file leaves every setting unset.</summary>
        Public Sub LoadSettings()
            SyncLock settings
                settings.Clear()
                If Not File.Exists(DataFolder & ProgramSettings) Then Return
                For Each item In XDocument.Load(DataFolder & ProgramSettings).Root.Elements("Setting")
                    settings(item.@Key) = item.Value
                Next
            End SyncLock
        End Sub

        Public Sub SaveSettings()
            SyncLock settings
                Directory.CreateDirectory(DataFolder)
                Dim root As New XElement("Settings")
                For Each item In settings
                    root.Add(<Setting Key=<%= item.Key %>><%= item.Value %></Setting>)
                Next
                root.Save(DataFolder & ProgramSettings)
            End SyncLock
        End Sub

        ''' <summary>A stored setting, or Nothing when it was never set.</summary>
        Public Property Setting(key As String) As Object
            Get
                SyncLock settings
                    Return If(settings.ContainsKey(key), settings(key), Nothing)
                End SyncLock
            End Get
            Set(value As Object)
                SyncLock settings
                    settings(key) = CStr(value)
                End SyncLock
            End Set
        End Property

        ''' <summary>A stored setting as text; an unset one is empty, never Nothing.</summary>
        Public Function ServerConfig(key As String) As String
            Return If(CStr(Setting(key)), "")
        End Function

        ''' <summary>The MailKit connection for a stored encryption choice: 0 SSL/TLS, 1 none, 2 STARTTLS.</summary>
        Public Function MailSecurity(choice As Object) As MailKit.Security.SecureSocketOptions
            Select Case CInt(Val(choice))
                Case 0 : Return MailKit.Security.SecureSocketOptions.SslOnConnect
                Case 2 : Return MailKit.Security.SecureSocketOptions.StartTls
                Case Else : Return MailKit.Security.SecureSocketOptions.None
            End Select
        End Function

        ''' <summary>Mails the log to the settings' mail address through the settings' SMTP server.</summary>
        Public Sub SendEmailErrorLog(prefix As String)
            SendMail(ServerConfig(헢.m_설정.MAX_ADDRESS), "Error log: " & prefix, If(File.Exists(LogFile), File.ReadAllText(LogFile), ""))
        End Sub

        ''' <summary>A plain-text mail to the address through the settings' SMTP server; a failure is logged.</summary>
        Public Sub SendMail(address As String, subject As String, text As String)
            If address = "" OrElse ServerConfig(헢.m_설정.SVR_ADDRESS) = "" Then Return
            Try
                Dim message As New MimeKit.MimeMessage()
                message.From.Add(New MimeKit.MailboxAddress(ServerConfig(헢.m_설정.MAX_FROM), ServerConfig(헢.m_설정.MAX_ADDRESS)))
                message.To.Add(New MimeKit.MailboxAddress(address, address))
                message.Subject = subject
                message.Body = New MimeKit.TextPart("plain") With {.Text = text}
                Using client As New MailKit.Net.Smtp.SmtpClient()
                    client.Connect(ServerConfig(헢.m_설정.SVR_ADDRESS), CInt(Val(ServerConfig(헢.m_설정.SVR_PORT))), MailSecurity(ServerConfig(헢.m_설정.SVR_ENCRYPT)))
                    client.Authenticate(ServerConfig(헢.m_설정.SVR_ID), ServerConfig(헢.m_설정.MAX_PW))
                    client.Send(message)
                    client.Disconnect(True)
                End Using
            Catch ex As Exception
                WriteLog("Mail to " & address & ": " & ex.Message)
            End Try
        End Sub

        ''' <summary>Text as entered, without surrounding blanks ("" for Nothing).</summary>
        Public Function NormalizeText(text As String) As String
            Return If(text, "").Trim()
        End Function

        ''' <summary>True for a well-formed host name or IP address.</summary>
        Public Function IsValidHost(host As String) As Boolean
            Return Uri.CheckHostName(NormalizeText(host)) <> UriHostNameType.Unknown
        End Function

        ''' <summary>The number without blanks, brackets and dots; dashes stay.</summary>
        Public Function NormalizeNumber(number As String) As String
            If number Is Nothing Then Return ""
            Return Regex.Replace(number, "[\s().]", "")
        End Function

        ''' <summary>True for 3 to 15 digits, with an optional leading plus.</summary>
        Public Function IsValidNumber(number As String) As Boolean
            If number Is Nothing Then Return False
            Return Regex.IsMatch(NormalizeNumber(number).Replace("-", ""), "^\+?\d{3,15}$")
        End Function
    End Module
End Namespace
