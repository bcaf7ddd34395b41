Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Text.RegularExpressions

Namespace 헢
Public Class EventRule
    Public Uuid As String   'UUID
    Public Id As Integer 'ID
    Public RuleType As Integer 'Type 0 CONS/GEN 1BIN 2바이너리/엑셀 3테이블 4Text 5True/False 6에러
    Public Name As String '이름
    Public FailureLogOnly As Boolean '실패로그만 보냄
    Public IncludeWatched As Boolean '감시대상 포함
    Public ExcludeWatched As Boolean '감시대상 제외
    Public TypeChecking As Boolean '타입 체킹
    Public DateConversion As Boolean '날짜변환
    Public DateFrom As Date '시작날짜
    Public DateTo As Date '종료날짜
    Public TimeFrom As DateTime '수행할 시작시간
    Public TimeTo As DateTime '수행할 종료시간
    Public ExcelFilePattern As String '엑셀 파일패턴
    Public ExcelStartCell As String '엑셀 시작셀주소
    Public SheetName As String '데이터가 있는 시트명
    Public HasTitleRow As Boolean '제목줄 포함
    Public SkipEmptyRows As Boolean '비어있는 줄 무시
    Public DeleteFile As Boolean '삭제
    Public EmptyFile As Boolean '비움
    Public UpdateConverted As Boolean '변환 업데이트
    Public TextTitleRow As String '텍스트 제목줄
    Public Separator As String '구분자
    Public ReplaceFrom As String '변환 전
    Public ReplaceTo As String '변환 후
    Public CheckType As String 'CheckType
    Public CheckLike As String 'CheckLike
    Public MessageText As String 'Message
    Public UseType As String 'UseType
    Public FromEmail As String 'FromEmail
    Public KeepRenamedFile As Boolean '파일명 변경후 보관
    Private templateValues As New Dictionary(Of String, String)
    Public Shared Function Flags() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {App.ResourceStrings.혜(), App.ResourceStrings.혜()},
            {App.ResourceStrings.헟햴(), App.ResourceStrings.헟헵()}
        }
    End Function

    Public Shared Function Exists(uuid As String)
        Using connection = New SQLiteConnection(DataController.ConnectionString)
        connection.Open()
        Dim reader As SQLiteDataReader = New SQLiteCommand(connection) With {.CommandText = App.ResourceStrings.헟혮() & uuid & App.ResourceStrings.헽헔()}.ExecuteReader()
        Using reader
            While reader.Read()
                Return True
            End While
        End Using
        End Using
        Return False
    End Function

    Public Function Insert()
        If Exists(Uuid) Then : Return False : End If
        Dim dateFromText As String = DateFrom.ToString(App.ResourceStrings.헟햶())
        Dim dateToText As String = DateTo.ToString(App.ResourceStrings.헟햶())
        Dim timeFromText As String = TimeFrom.ToString(App.ResourceStrings.헟형())
        Dim timeToText As String = TimeTo.ToString(App.ResourceStrings.헟형())
        Dim connection = New SQLiteConnection(DataController.ConnectionString)
        connection.Open()
        Dim cmd = New SQLiteCommand(connection)
        Dim s = String.Format(App.ResourceStrings.헟헧(), Uuid, RuleType, Name, FailureLogOnly, IncludeWatched, ExcludeWatched, TypeChecking, DateConversion, dateFromText, dateToText, timeFromText, timeToText, ExcelFilePattern, ExcelStartCell, SheetName, HasTitleRow, DeleteFile, SkipEmptyRows, EmptyFile, UpdateConverted, TextTitleRow, Separator, ReplaceFrom, ReplaceTo, CheckType, CheckLike, MessageText, UseType, FromEmail, KeepRenamedFile)
        cmd.CommandText = App.ResourceStrings.헟혝() & s & App.ResourceStrings.헟혡()
        cmd.ExecuteNonQuery()
        connection.Close()
        Return True
    End Function

    Public Shared Function Delete(id As Integer)
        If id = 0 Then : Return False : End If
        Dim connection = New SQLiteConnection(DataController.ConnectionString)
        connection.Open()
        Dim cmd = New SQLiteCommand(connection) With {.CommandText = App.ResourceStrings.헟혖() & id}
        cmd.ExecuteNonQuery()
        connection.Close()
        Return True
    End Function

    Public Function Load(id As Integer)
        On Error Resume Next
        If id = 0 Then : Return False : End If
        Dim connection = New SQLiteConnection(DataController.ConnectionString)
        connection.Open()
        Dim cmd = New SQLiteCommand(connection)
        cmd.CommandText = App.ResourceStrings.헟혚() & id
        Using reader As SQLiteDataReader = cmd.ExecuteReader()
            While reader.Read()
                Id = reader.GetInt64(0)
                Uuid = reader.GetString(1)
                RuleType = reader.GetInt64(2)
                Name = reader.GetString(3)
                FailureLogOnly = reader.GetInt64(4)
                IncludeWatched = reader.GetInt64(5)
                ExcludeWatched = reader.GetInt64(6)
                TypeChecking = reader.GetInt64(7)
                DateConversion = reader.GetInt64(8)

                DateFrom = Date.ParseExact(reader.GetString(9), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture)
                DateTo = Date.ParseExact(reader.GetString(10), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture)
                TimeFrom = DateTime.ParseExact(reader.GetString(11), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture)
                TimeTo = DateTime.ParseExact(reader.GetString(12), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture)
                ExcelFilePattern = reader.GetString(13)
                ExcelStartCell = reader.GetString(14)
                SheetName = reader.GetString(15)
                HasTitleRow = reader.GetInt64(16)
                DeleteFile = reader.GetInt64(17)
                SkipEmptyRows = reader.GetInt64(18)
                EmptyFile = reader.GetInt64(19)
                UpdateConverted = reader.GetInt64(20)
                TextTitleRow = reader.GetString(21)
                Separator = reader.GetString(22)
                ReplaceFrom = reader.GetString(23)
                ReplaceTo = reader.GetString(24)
                CheckType = reader.GetString(25)
                CheckLike = reader.GetString(26)
                MessageText = reader.GetString(27)
                UseType = reader.GetString(28)
                FromEmail = reader.GetString(29)
                KeepRenamedFile = reader.GetInt64(30)
            End While
        End Using
        connection.Close()
        Return True
    End Function

    Public Shared Function List()
        Dim dt As New DataTable
        '가져옴
        Dim connection = New SQLiteConnection(DataController.ConnectionString)
        connection.Open()
        Try
            Using da As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.헟혫(), connection)
                da.Fill(dt)
            End Using
            connection.Close()
            dt.Columns.Add(App.ResourceStrings.헟헸())
            dt.Columns.Add(App.ResourceStrings.헟혜())
            For Each row As DataRow In dt.Rows
                Dim conditions As String = App.ResourceStrings.혜()
                Dim actions As String = App.ResourceStrings.혜()
                If row(App.ResourceStrings.헟혠()) = True Then
                    conditions &= App.ResourceStrings.헟헺() &
                    Date.ParseExact(CStr(row(App.ResourceStrings.허혀())), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture) & App.ResourceStrings.헟헾() &
                    Date.ParseExact(CStr(row(App.ResourceStrings.허헋())), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture) & App.ResourceStrings.헟헹()
                End If
                If row(App.ResourceStrings.헟헿()) = True Then
                    conditions &= App.ResourceStrings.헟헍() &
                    DateTime.ParseExact(CStr(row(App.ResourceStrings.헟헶())), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture).ToShortTimeString() & App.ResourceStrings.헟헾() &
                    DateTime.ParseExact(CStr(row(App.ResourceStrings.헟혘())), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture).ToShortTimeString() & App.ResourceStrings.헟햸()
                End If
                If row(App.ResourceStrings.헟헗()) = True Then
                    conditions &= App.ResourceStrings.헟헠() & row(App.ResourceStrings.헟혌()) & App.ResourceStrings.햷()
                End If
                If row(App.ResourceStrings.헟헐()) = True Then
                    conditions &= App.ResourceStrings.헟혳() & row(App.ResourceStrings.헟혃()) & App.ResourceStrings.햷() & App.ResourceStrings.허혨()
                End If
                If row(App.ResourceStrings.헟험()) = True Then
                    conditions &= App.ResourceStrings.헟혭() & row(App.ResourceStrings.헟헮()) & App.ResourceStrings.햷()
                End If
                If row(App.ResourceStrings.헟헴()) = True Then
                    actions &= App.ResourceStrings.헟햷()
                End If
                If row(App.ResourceStrings.헟헔()) = True Then
                    actions &= App.ResourceStrings.헟헇()
                End If
                If row(App.ResourceStrings.헟혤()) = True Then
                    actions &= App.ResourceStrings.헟혟()
                End If
                If row(App.ResourceStrings.헟헆()) = True Then
                    actions &= App.ResourceStrings.헟햽()
                End If
                If row(App.ResourceStrings.헟헡()) = True Then
                    actions &= App.ResourceStrings.헟협()
                End If
                dt.Rows(dt.Rows.IndexOf(row))(App.ResourceStrings.헟헸()) = conditions
                dt.Rows(dt.Rows.IndexOf(row))(App.ResourceStrings.헟혜()) = actions
            Next
            Return dt
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
        End Try
        Return dt
    End Function

    Public Function Update(id As Integer)
        Dim dateFromText As String = DateFrom.ToString(App.ResourceStrings.헟햶())
        Dim dateToText As String = DateTo.ToString(App.ResourceStrings.헟햶())
        Dim timeFromText As String = TimeFrom.ToString(App.ResourceStrings.헟형())
        Dim timeToText As String = TimeTo.ToString(App.ResourceStrings.헟형())
        Dim connection = New SQLiteConnection(DataController.ConnectionString)
        connection.Open()
        Dim cmd = New SQLiteCommand(connection)
        cmd.CommandText = String.Format(App.ResourceStrings.헟헓(), RuleType, Name, FailureLogOnly, IncludeWatched, ExcludeWatched, TypeChecking, DateConversion, dateFromText, dateToText, timeFromText, timeToText, ExcelFilePattern, ExcelStartCell, SheetName, HasTitleRow, DeleteFile, SkipEmptyRows, EmptyFile, UpdateConverted, TextTitleRow, Separator, ReplaceFrom, ReplaceTo, CheckType, CheckLike, MessageText, UseType, FromEmail, KeepRenamedFile, id)
        cmd.ExecuteNonQuery()
        connection.Close()
        Return True
    End Function

    Public Function Run(직원 As String, mail As String, calltime As Date, cusinfo As String)
        Dim dt As New DataTable
        '가져옴
        Dim connection = New SQLiteConnection(DataController.ConnectionString)
        connection.Open()
        Try
            Using da As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.헟혲(), connection)
                da.Fill(dt)
            End Using
            connection.Close()
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헦() & ex.Message)
            connection.Close()
            Return False
        End Try

        For Each row As DataRow In dt.Rows
            templateValues.Clear()
            If row(App.ResourceStrings.헟혠()) = True Then
                Dim startDate As Date = Date.ParseExact(CStr(row(App.ResourceStrings.허혀())), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture)
                Dim endDate As Date = Date.ParseExact(CStr(row(App.ResourceStrings.허헋())), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture)
                If Date.Now <= startDate Or Date.Now >= endDate Then
                    Continue For
                End If
            End If
            If row(App.ResourceStrings.헟헿()) = True Then
                Dim startTime As DateTime = DateTime.ParseExact(CStr(row(App.ResourceStrings.헟헶())), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture)
                Dim endTime As DateTime = DateTime.ParseExact(CStr(row(App.ResourceStrings.헟혘())), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture)
                If DateTime.Now <= startTime Or DateTime.Now >= endTime Then
                    Continue For
                End If
            End If
            If row(App.ResourceStrings.헟헗()) = True Then
                If row(App.ResourceStrings.헟혌()) <> cusinfo Then
                    Continue For
                End If
            End If
            If row(App.ResourceStrings.헟헐()) = True Then
                If CallByName(row(App.ResourceStrings.헟혃()), App.ResourceStrings.헟헤(), CallType.Method, App.ResourceStrings.헟헃()) Then
                    Dim employeePattern As New Regex(CStr(CallByName(CallByName(row(App.ResourceStrings.헟혃()), App.ResourceStrings.허햺(), CallType.Method, App.ResourceStrings.헟헃(), App.ResourceStrings.혜()), App.ResourceStrings.헟혛(), CallType.Method)), RegexOptions.None)
                    If Not employeePattern.IsMatch(직원) Then
                        Continue For
                    End If
                ElseIf row(App.ResourceStrings.헟혃()) <> 직원 Then
                    Continue For
                End If
            End If
            If row(App.ResourceStrings.헟험()) = True Then
                If CallByName(row(App.ResourceStrings.헟헮()), App.ResourceStrings.헟헤(), CallType.Method, App.ResourceStrings.헟헃()) Then
                    Dim mailPattern As New Regex(CStr(CallByName(CallByName(row(App.ResourceStrings.헟헮()), App.ResourceStrings.허햺(), CallType.Method, App.ResourceStrings.헟헃(), App.ResourceStrings.혜()), App.ResourceStrings.헟혛(), CallType.Method)), RegexOptions.None)
                    If Not mailPattern.IsMatch(mail) Then
                        Continue For
                    End If
                ElseIf Not mail.Contains(CStr(row(App.ResourceStrings.헟헮()))) Then
                    Continue For
                End If
            End If
            Common.WriteLog(App.ResourceStrings.헟혎() & 직원 & App.ResourceStrings.헟혙() & calltime & App.ResourceStrings.헟혱() & row(App.ResourceStrings.헽헍()) & App.ResourceStrings.헟헼())
            templateValues.Add(App.ResourceStrings.헟헖(), CStr(row(App.ResourceStrings.헽헍())))
            templateValues.Add(App.ResourceStrings.허햵(), 직원)
            templateValues.Add(App.ResourceStrings.허헂(), calltime.ToString(App.ResourceStrings.헟헷()))
            templateValues.Add(App.ResourceStrings.허헑(), cusinfo)
            templateValues.Add(App.ResourceStrings.허혔(), mail)
            templateValues.Add(App.ResourceStrings.헟헁(), App.ResourceStrings.혜())
            templateValues.Add(App.ResourceStrings.헟헒(), App.ResourceStrings.혜())
            If row(App.ResourceStrings.헟헆()) = True Then
                RunProgram(CStr(row(App.ResourceStrings.헟헱())))
            End If
            If row(App.ResourceStrings.헟헡()) = True Then
                RequestUrl(CStr(row(App.ResourceStrings.헟헚())))
            End If
            If row(App.ResourceStrings.헟혤()) = True Then
                SendMail(CStr(row(App.ResourceStrings.헟혏())), CStr(row(App.ResourceStrings.헟헯())), CStr(row(App.ResourceStrings.헟헌())))
            End If
            If row(App.ResourceStrings.헟헴()) = True Then
                UpdateRecord(CStr(row(App.ResourceStrings.헟혧())))
            End If
            If row(App.ResourceStrings.헟헔()) = True Then
                AddFailurePost(CStr(row(App.ResourceStrings.헟현())), CStr(row(App.ResourceStrings.헟혣())), CStr(row(App.ResourceStrings.헟헩())))
            End If
            If row(App.ResourceStrings.헟혩()) = App.ResourceStrings.헟햴() Then
                Exit For
            End If
        Next
        Return True
    End Function

    Private Function ReplaceVariables(text As String)
        Dim result = text
        For Each kvp As KeyValuePair(Of String, String) In templateValues
            result = result.Replace(App.ResourceStrings.헟헙() & kvp.Key & App.ResourceStrings.헟헬(), kvp.Value)
        Next
        Return result
    End Function

    Private Function SendMail(address As String, subject As String, body As String) '메일전송
        Common.WriteLog(App.ResourceStrings.헟헲() & address & App.ResourceStrings.헟헛())
        Dim validator = New EmailValidator
        If validator.IsValidEmail(address) = False Then
            Common.WriteLog(App.ResourceStrings.헟헻())
            Return False
        End If
        If Common.ServerConfig(App.ResourceStrings.헝혅()) = App.ResourceStrings.혜() Or Common.ServerConfig(App.ResourceStrings.헝헜()) = App.ResourceStrings.혜() Or Common.ServerConfig(App.ResourceStrings.헝헄()) = App.ResourceStrings.혜() Or Common.ServerConfig(App.ResourceStrings.헝혒()) = App.ResourceStrings.혜() Or Common.ServerConfig(App.ResourceStrings.헝혐()) = App.ResourceStrings.혜() Then
            Common.WriteLog(App.ResourceStrings.헟혐())
            Return False
        End If

        Try
            Dim message = New MimeMessage()
            message.From.Add(New MailboxAddress(Common.ServerConfig(App.ResourceStrings.헝혐()), If(validator.IsValidEmail(Common.ServerConfig(App.ResourceStrings.헝헨())), Common.ServerConfig(App.ResourceStrings.헝헨()), Common.ServerConfig(App.ResourceStrings.헝혅()))))
            message.To.Add(New MailboxAddress(ReplaceVariables(address).ToString, ReplaceVariables(address).ToString))
            If Common.ServerConfig(App.ResourceStrings.헝혰()).Length > 0 Then
                If validator.IsValidEmail(Common.ServerConfig(App.ResourceStrings.헝혰())) Then
                    message.Cc.Add(New MailboxAddress(Common.ServerConfig(App.ResourceStrings.헝혰()), Common.ServerConfig(App.ResourceStrings.헝혰())))
                End If
            End If
            message.Subject = ReplaceVariables(subject)
            Dim bb = New BodyBuilder
            bb.HtmlBody = ReplaceVariables(body)
            message.Body = bb.ToMessageBody()
            Using client As New SmtpClient()
            client.Connect(Common.ServerConfig(App.ResourceStrings.헝헄()), CInt(Common.ServerConfig(App.ResourceStrings.헝혒())), If(Common.ServerConfig(App.ResourceStrings.헝혦()) > 0, If(Common.ServerConfig(App.ResourceStrings.헝혦()) = 1, SecureSocketOptions.StartTls, SecureSocketOptions.SslOnConnect), SecureSocketOptions.None))
            client.Authenticate(Common.ServerConfig(App.ResourceStrings.헝혅()), Common.ServerConfig(App.ResourceStrings.헝헜()))
            client.Send(message)
            client.Disconnect(True)
            End Using
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟혅() & ex.ToString)
            Return False
        End Try

        Return True
    End Function

    Private Function RunProgram(commandLine As String) '프로그램 실행
        Common.WriteLog(App.ResourceStrings.헟헜() & ReplaceVariables(commandLine) & App.ResourceStrings.헟헛())
        Dim output As String = App.ResourceStrings.혜()
        Try
            Dim args = Regex.Matches(CStr(ReplaceVariables(commandLine)), App.ResourceStrings.헟혒()).Cast(Of Object).Select(Function(m) DirectCast(m, Match)).Where(Function(m) Not String.IsNullOrWhiteSpace(m.Value)).Select(Function(m) m.Value).ToArray()
            Dim filePath = args(0)
            Dim cmdArgs = String.Join(App.ResourceStrings.헊혧(), args.Skip(1).ToArray())

            Dim prc As New Process
            Dim startInfo As New ProcessStartInfo(filePath, cmdArgs)
            startInfo.UseShellExecute = False
            startInfo.RedirectStandardOutput = True
            prc.StartInfo = startInfo
            prc.Start()
            Using reader As System.IO.StreamReader = prc.StandardOutput
                output = reader.ReadToEnd()
            End Using
            prc.Close()
            If output.Trim.Length > 400 Then
                templateValues(App.ResourceStrings.헟헒()) = output.Trim.Substring(0, 400)
            Else
                templateValues(App.ResourceStrings.헟헒()) = output.Trim
            End If
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헄() & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function RequestUrl(url As String) 'url요청
        Dim output As String = App.ResourceStrings.혜()
        Try
            Common.WriteLog(App.ResourceStrings.헟헨() & ReplaceVariables(url) & App.ResourceStrings.헟헛())
            Dim req As Net.HttpWebRequest = System.Net.WebRequest.Create(ReplaceVariables(url))
            Dim webRes As Net.HttpWebResponse = req.GetResponse
            output = New System.IO.StreamReader(webRes.GetResponseStream()).ReadToEnd()
            webRes.Close()
            If output.Trim.Length > 400 Then
                templateValues(App.ResourceStrings.헟헁()) = output.Trim.Substring(0, 400)
            Else
                templateValues(App.ResourceStrings.헟헁()) = output.Trim
            End If
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헄() & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function UpdateRecord(content As String) 'DB 업데이트
        Common.WriteLog(App.ResourceStrings.헟혦())
        If Common.IsValidNumber(templateValues(App.ResourceStrings.허햵())) = False Then
            Common.WriteLog(App.ResourceStrings.헟혪() & templateValues(App.ResourceStrings.허햵()) & App.ResourceStrings.헟헰())
            Return False
        End If
        If DeviceManager.Devices.ContainsKey(templateValues(App.ResourceStrings.허헑())) = False Then
            Common.WriteLog(App.ResourceStrings.헟혁())
            Return False
        End If
        If content.Length = 0 Then
            Common.WriteLog(App.ResourceStrings.헟헥())
            Return False
        End If
        Dim message As New Common.SmsMessage With {.ModuleKey = templateValues(App.ResourceStrings.허헑()), .ModuleName = DeviceManager.Devices(templateValues(App.ResourceStrings.허헑()))(App.ResourceStrings.헿()).ToString, .ReceiverNumber = Common.NormalizeNumber(templateValues(App.ResourceStrings.허햵()))}
        message.ReserveTime = Date.Now.ToLongDateString() & App.ResourceStrings.헊혧() & Date.Now.ToLongTimeString()
        message.Content = ReplaceVariables(content)
        message.DeliveryType = 3
        message.RetryCount = 2
        message.DeleteAfterTransfer = False
        message.IsBulkTransfer = True
        message.HeaderRegistrant = App.ResourceStrings.헟혆() & templateValues(App.ResourceStrings.헟헖())
        message.InitSend()
        Return True
    End Function

    Private Function AddFailurePost(customer As String, employee As String, content As String) '업무실패 게시판 추가
        Common.WriteLog(App.ResourceStrings.헟헀() & employee & App.ResourceStrings.헟헛())
        If Common.IsValidNumber(employee) = False Then
            Common.WriteLog(App.ResourceStrings.헟혪() & employee & App.ResourceStrings.헟헰())
            Return False
        End If
        If DeviceManager.Devices.ContainsKey(customer) = False Then
            Common.WriteLog(App.ResourceStrings.헟혁())
            Return False
        End If
        If content.Length = 0 Then
            Common.WriteLog(App.ResourceStrings.헟헥())
            Return False
        End If
        Dim message As New Common.SmsMessage With {.ModuleKey = customer, .ModuleName = DeviceManager.Devices(customer)(App.ResourceStrings.헿()).ToString, .ReceiverNumber = Common.NormalizeNumber(employee)}
        message.ReserveTime = Date.Now.ToLongDateString() & App.ResourceStrings.헊혧() & Date.Now.ToLongTimeString()
        message.Content = ReplaceVariables(content)
        message.DeliveryType = 3
        message.RetryCount = 2
        message.DeleteAfterTransfer = False
        message.IsBulkTransfer = True
        message.HeaderRegistrant = App.ResourceStrings.헟햿() & templateValues(App.ResourceStrings.헟헖())
        message.InitSend()
        Return True
    End Function

End Class
End Namespace
