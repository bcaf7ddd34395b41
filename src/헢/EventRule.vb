Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Text.RegularExpressions

Namespace 헢
Public Class 혟
    Public 햻헠 As String   'UUID
    Public 햻혌 As Integer 'ID
    Public 햻헐 As Integer 'Type 0 CONS/GEN 1BIN 2바이너리/엑셀 3테이블 4Text 5True/False 6에러
    Public 햻혳 As String '이름
    Public 햻혃 As Boolean '실패로그만 보냄
    Public 햻험 As Boolean '감시대상 포함
    Public 햻혭 As Boolean '감시대상 제외
    Public 햻헮 As Boolean '타입 체킹
    Public 햻헴 As Boolean '날짜변환
    Public 햻햷 As Date '시작날짜
    Public 햻헔 As Date '종료날짜
    Public 햻헇 As DateTime '수행할 시작시간
    Public 햻혤 As DateTime '수행할 종료시간
    Public 햻혟 As String '엑셀 파일패턴
    Public 햻헆 As String '엑셀 시작셀주소
    Public 햻햽 As String '데이터가 있는 시트명
    Public 햻헡 As Boolean '제목줄 포함
    Public 햻협 As Boolean '비어있는 줄 무시
    Public 햻헎 As Boolean '삭제
    Public 햻헓 As Boolean '비움
    Public 햻혲 As Boolean '변환 업데이트
    Public 햻헦 As String '텍스트 제목줄
    Public 햻헤 As String '구분자
    Public 햻헃 As String '변환 전
    Public 햻혛 As String '변환 후
    Public 햻혎 As String 'CheckType
    Public 햻혙 As String 'CheckLike
    Public 햻혱 As String 'Message
    Public 햻헼 As String 'UseType
    Public 햻헖 As String 'FromEmail
    Public 햻헷 As Boolean '파일명 변경후 보관
    Private templateValues As New Dictionary(Of String, String)
    Public Shared Function 헢() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {App.ResourceStrings.혜(), App.ResourceStrings.혜()},
            {App.ResourceStrings.헟햴(), App.ResourceStrings.헟헵()}
        }
    End Function

    Public Shared Function 헢(uuid As String)
        Using msta = New SQLiteConnection(헡.햻혣)
        msta.Open()
        Dim mllc As SQLiteDataReader = New SQLiteCommand(msta) With {.CommandText = App.ResourceStrings.헟혮() & uuid & App.ResourceStrings.헽헔()}.ExecuteReader()
        Using mllc
            While mllc.Read()
                Return True
            End While
        End Using
        End Using
        Return False
    End Function

    Public Function 헽()
        If 헢(햻헠) Then : Return False : End If
        Dim mls As String = 햻햷.ToString(App.ResourceStrings.헟햶())
        Dim mle As String = 햻헔.ToString(App.ResourceStrings.헟햶())
        Dim mcs As String = 햻헇.ToString(App.ResourceStrings.헟형())
        Dim mce As String = 햻혤.ToString(App.ResourceStrings.헟형())
        Dim msta = New SQLiteConnection(헡.햻혣)
        msta.Open()
        Dim cmd = New SQLiteCommand(msta)
        Dim s = String.Format(App.ResourceStrings.헟헧(), 햻헠, 햻헐, 햻혳, 햻혃, 햻험, 햻혭, 햻헮, 햻헴, mls, mle, mcs, mce, 햻혟, 햻헆, 햻햽, 햻헡, 햻헎, 햻협, 햻헓, 햻혲, 햻헦, 햻헤, 햻헃, 햻혛, 햻혎, 햻혙, 햻혱, 햻헼, 햻헖, 햻헷)
        cmd.CommandText = App.ResourceStrings.헟혝() & s & App.ResourceStrings.헟혡()
        cmd.ExecuteNonQuery()
        msta.Close()
        Return True
    End Function

    Public Shared Function 헢(id As Integer)
        If id = 0 Then : Return False : End If
        Dim msta = New SQLiteConnection(헡.햻혣)
        msta.Open()
        Dim cmd = New SQLiteCommand(msta) With {.CommandText = App.ResourceStrings.헟혖() & id}
        cmd.ExecuteNonQuery()
        msta.Close()
        Return True
    End Function

    Public Function 헽(id As Integer)
        On Error Resume Next
        If id = 0 Then : Return False : End If
        Dim msta = New SQLiteConnection(헡.햻혣)
        msta.Open()
        Dim cmd = New SQLiteCommand(msta)
        cmd.CommandText = App.ResourceStrings.헟혚() & id
        Using mllc As SQLiteDataReader = cmd.ExecuteReader()
            While mllc.Read()
                햻혌 = mllc.GetInt64(0)
                햻헠 = mllc.GetString(1)
                햻헐 = mllc.GetInt64(2)
                햻혳 = mllc.GetString(3)
                햻혃 = mllc.GetInt64(4)
                햻험 = mllc.GetInt64(5)
                햻혭 = mllc.GetInt64(6)
                햻헮 = mllc.GetInt64(7)
                햻헴 = mllc.GetInt64(8)

                햻햷 = Date.ParseExact(mllc.GetString(9), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture)
                햻헔 = Date.ParseExact(mllc.GetString(10), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture)
                햻헇 = DateTime.ParseExact(mllc.GetString(11), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture)
                햻혤 = DateTime.ParseExact(mllc.GetString(12), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture)
                햻혟 = mllc.GetString(13)
                햻헆 = mllc.GetString(14)
                햻햽 = mllc.GetString(15)
                햻헡 = mllc.GetInt64(16)
                햻헎 = mllc.GetInt64(17)
                햻협 = mllc.GetInt64(18)
                햻헓 = mllc.GetInt64(19)
                햻혲 = mllc.GetInt64(20)
                햻헦 = mllc.GetString(21)
                햻헤 = mllc.GetString(22)
                햻헃 = mllc.GetString(23)
                햻혛 = mllc.GetString(24)
                햻혎 = mllc.GetString(25)
                햻혙 = mllc.GetString(26)
                햻혱 = mllc.GetString(27)
                햻헼 = mllc.GetString(28)
                햻헖 = mllc.GetString(29)
                햻헷 = mllc.GetInt64(30)
            End While
        End Using
        msta.Close()
        Return True
    End Function

    Public Shared Function 헊()
        Dim dt As New DataTable
        '가져옴
        Dim msta = New SQLiteConnection(헡.햻혣)
        msta.Open()
        Try
            Using da As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.헟혫(), msta)
                da.Fill(dt)
            End Using
            msta.Close()
            dt.Columns.Add(App.ResourceStrings.헟헸())
            dt.Columns.Add(App.ResourceStrings.헟혜())
            For Each row As DataRow In dt.Rows
                Dim uset As String = App.ResourceStrings.혜()
                Dim cset As String = App.ResourceStrings.혜()
                If row(App.ResourceStrings.헟혠()) = True Then
                    uset &= App.ResourceStrings.헟헺() &
                    Date.ParseExact(CStr(row(App.ResourceStrings.허혀())), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture) & App.ResourceStrings.헟헾() &
                    Date.ParseExact(CStr(row(App.ResourceStrings.허헋())), App.ResourceStrings.헟햶(), Globalization.CultureInfo.InvariantCulture) & App.ResourceStrings.헟헹()
                End If
                If row(App.ResourceStrings.헟헿()) = True Then
                    uset &= App.ResourceStrings.헟헍() &
                    DateTime.ParseExact(CStr(row(App.ResourceStrings.헟헶())), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture).ToShortTimeString() & App.ResourceStrings.헟헾() &
                    DateTime.ParseExact(CStr(row(App.ResourceStrings.헟혘())), App.ResourceStrings.헟형(), Globalization.CultureInfo.InvariantCulture).ToShortTimeString() & App.ResourceStrings.헟햸()
                End If
                If row(App.ResourceStrings.헟헗()) = True Then
                    uset &= App.ResourceStrings.헟헠() & row(App.ResourceStrings.헟혌()) & App.ResourceStrings.햷()
                End If
                If row(App.ResourceStrings.헟헐()) = True Then
                    uset &= App.ResourceStrings.헟혳() & row(App.ResourceStrings.헟혃()) & App.ResourceStrings.햷() & App.ResourceStrings.허혨()
                End If
                If row(App.ResourceStrings.헟험()) = True Then
                    uset &= App.ResourceStrings.헟혭() & row(App.ResourceStrings.헟헮()) & App.ResourceStrings.햷()
                End If
                If row(App.ResourceStrings.헟헴()) = True Then
                    cset &= App.ResourceStrings.헟햷()
                End If
                If row(App.ResourceStrings.헟헔()) = True Then
                    cset &= App.ResourceStrings.헟헇()
                End If
                If row(App.ResourceStrings.헟혤()) = True Then
                    cset &= App.ResourceStrings.헟혟()
                End If
                If row(App.ResourceStrings.헟헆()) = True Then
                    cset &= App.ResourceStrings.헟햽()
                End If
                If row(App.ResourceStrings.헟헡()) = True Then
                    cset &= App.ResourceStrings.헟협()
                End If
                dt.Rows(dt.Rows.IndexOf(row))(App.ResourceStrings.헟헸()) = uset
                dt.Rows(dt.Rows.IndexOf(row))(App.ResourceStrings.헟혜()) = cset
            Next
            Return dt
        Catch ex As Exception
            혛.헽(App.ResourceStrings.헟헎() & ex.ToString)
        End Try
        Return dt
    End Function

    Public Function 헊(id As Integer)
        Dim mls As String = 햻햷.ToString(App.ResourceStrings.헟햶())
        Dim mle As String = 햻헔.ToString(App.ResourceStrings.헟햶())
        Dim mcs As String = 햻헇.ToString(App.ResourceStrings.헟형())
        Dim mce As String = 햻혤.ToString(App.ResourceStrings.헟형())
        Dim msta = New SQLiteConnection(헡.햻혣)
        msta.Open()
        Dim cmd = New SQLiteCommand(msta)
        cmd.CommandText = String.Format(App.ResourceStrings.헟헓(), 햻헐, 햻혳, 햻혃, 햻험, 햻혭, 햻헮, 햻헴, mls, mle, mcs, mce, 햻혟, 햻헆, 햻햽, 햻헡, 햻헎, 햻협, 햻헓, 햻혲, 햻헦, 햻헤, 햻헃, 햻혛, 햻혎, 햻혙, 햻혱, 햻헼, 햻헖, 햻헷, id)
        cmd.ExecuteNonQuery()
        msta.Close()
        Return True
    End Function

    Public Function 헢(직원 As String, mail As String, calltime As Date, cusinfo As String)
        Dim ea도 = 0
        Dim dt As New DataTable
        '가져옴
        Dim msta = New SQLiteConnection(헡.햻혣)
        msta.Open()
        Try
            Using da As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.헟혲(), msta)
                da.Fill(dt)
            End Using
            msta.Close()
        Catch ex As Exception
            혛.헽(App.ResourceStrings.헟헦() & ex.Message)
            msta.Close()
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
            혛.헽(App.ResourceStrings.헟혎() & 직원 & App.ResourceStrings.헟혙() & calltime & App.ResourceStrings.헟혱() & row(App.ResourceStrings.헽헍()) & App.ResourceStrings.헟헼())
            ea도 += 1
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
        Dim nas = text
        For Each kvp As KeyValuePair(Of String, String) In templateValues
            nas = nas.Replace(App.ResourceStrings.헟헙() & kvp.Key & App.ResourceStrings.헟헬(), kvp.Value)
        Next
        Return nas
    End Function

    Private Function SendMail(address As String, subject As String, body As String) '메일전송
        혛.헽(App.ResourceStrings.헟헲() & address & App.ResourceStrings.헟헛())
        Dim msg = New 헗
        If msg.헢(address) = False Then
            혛.헽(App.ResourceStrings.헟헻())
            Return False
        End If
        If 혛.햹햹(App.ResourceStrings.헝혅()) = App.ResourceStrings.혜() Or 혛.햹햹(App.ResourceStrings.헝헜()) = App.ResourceStrings.혜() Or 혛.햹햹(App.ResourceStrings.헝헄()) = App.ResourceStrings.혜() Or 혛.햹햹(App.ResourceStrings.헝혒()) = App.ResourceStrings.혜() Or 혛.햹햹(App.ResourceStrings.헝혐()) = App.ResourceStrings.혜() Then
            혛.헽(App.ResourceStrings.헟혐())
            Return False
        End If

        Try
            Dim message = New MimeMessage()
            message.From.Add(New MailboxAddress(혛.햹햹(App.ResourceStrings.헝혐()), If(msg.헢(혛.햹햹(App.ResourceStrings.헝헨())), 혛.햹햹(App.ResourceStrings.헝헨()), 혛.햹햹(App.ResourceStrings.헝혅()))))
            message.To.Add(New MailboxAddress(ReplaceVariables(address).ToString, ReplaceVariables(address).ToString))
            If 혛.햹햹(App.ResourceStrings.헝혰()).Length > 0 Then
                If msg.헢(혛.햹햹(App.ResourceStrings.헝혰())) Then
                    message.Cc.Add(New MailboxAddress(혛.햹햹(App.ResourceStrings.헝혰()), 혛.햹햹(App.ResourceStrings.헝혰())))
                End If
            End If
            message.Subject = ReplaceVariables(subject)
            Dim bb = New BodyBuilder
            bb.HtmlBody = ReplaceVariables(body)
            message.Body = bb.ToMessageBody()
            Using client As New SmtpClient()
            client.Connect(혛.햹햹(App.ResourceStrings.헝헄()), 혛.햹햹(App.ResourceStrings.헝혒()), If(혛.햹햹(App.ResourceStrings.헝혦()) > 0, If(혛.햹햹(App.ResourceStrings.헝혦()) = 1, SecureSocketOptions.StartTls, SecureSocketOptions.SslOnConnect), SecureSocketOptions.None))
            client.Authenticate(혛.햹햹(App.ResourceStrings.헝혅()), 혛.햹햹(App.ResourceStrings.헝헜()))
            client.Send(message)
            client.Disconnect(True)
            End Using
        Catch ex As Exception
            혛.헽(App.ResourceStrings.헟혅() & ex.ToString)
            Return False
        End Try

        Return True
    End Function

    Private Function RunProgram(commandLine As String) '프로그램 실행
        혛.헽(App.ResourceStrings.헟헜() & ReplaceVariables(commandLine) & App.ResourceStrings.헟헛())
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
            혛.헽(App.ResourceStrings.헟헄() & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function RequestUrl(url As String) 'url요청
        Dim output As String = App.ResourceStrings.혜()
        Try
            혛.헽(App.ResourceStrings.헟헨() & ReplaceVariables(url) & App.ResourceStrings.헟헛())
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
            혛.헽(App.ResourceStrings.헟헄() & ex.Message)
            Return False
        End Try
        Return True
    End Function

    Private Function UpdateRecord(content As String) 'DB 업데이트
        혛.헽(App.ResourceStrings.헟혦())
        If 혛.허(templateValues(App.ResourceStrings.허햵())) = False Then
            혛.헽(App.ResourceStrings.헟혪() & templateValues(App.ResourceStrings.허햵()) & App.ResourceStrings.헟헰())
            Return False
        End If
        If 혎.햹혠.ContainsKey(templateValues(App.ResourceStrings.허헑())) = False Then
            혛.헽(App.ResourceStrings.헟혁())
            Return False
        End If
        If content.Length = 0 Then
            혛.헽(App.ResourceStrings.헟헥())
            Return False
        End If
        Dim nas As New 헡 With {.햻헨 = templateValues(App.ResourceStrings.허헑()), .햻혰 = 혎.햹혠(templateValues(App.ResourceStrings.허헑()))(App.ResourceStrings.헿()).ToString, .햻혦 = 혛.햻(templateValues(App.ResourceStrings.허햵()))}
        nas.햻헄 = Date.Now.ToLongDateString() & App.ResourceStrings.헊혧() & Date.Now.ToLongTimeString()
        nas.햻혪 = ReplaceVariables(content)
        nas.햻햾 = 3
        nas.햻헭 = 2
        nas.햻혊 = False
        nas.햻혢 = True
        nas.햻헰 = App.ResourceStrings.헟혆() & templateValues(App.ResourceStrings.헟헖())
        nas.헽()
        Return True
    End Function

    Private Function AddFailurePost(customer As String, employee As String, content As String) '업무실패 게시판 추가
        혛.헽(App.ResourceStrings.헟헀() & employee & App.ResourceStrings.헟헛())
        If 혛.허(employee) = False Then
            혛.헽(App.ResourceStrings.헟혪() & employee & App.ResourceStrings.헟헰())
            Return False
        End If
        If 혎.햹혠.ContainsKey(customer) = False Then
            혛.헽(App.ResourceStrings.헟혁())
            Return False
        End If
        If content.Length = 0 Then
            혛.헽(App.ResourceStrings.헟헥())
            Return False
        End If
        Dim nas As New 헡 With {.햻헨 = customer, .햻혰 = 혎.햹혠(customer)(App.ResourceStrings.헿()).ToString, .햻혦 = 혛.햻(employee)}
        nas.햻헄 = Date.Now.ToLongDateString() & App.ResourceStrings.헊혧() & Date.Now.ToLongTimeString()
        nas.햻혪 = ReplaceVariables(content)
        nas.햻햾 = 3
        nas.햻헭 = 2
        nas.햻혊 = False
        nas.햻혢 = True
        nas.햻헰 = App.ResourceStrings.헟햿() & templateValues(App.ResourceStrings.헟헖())
        nas.헽()
        Return True
    End Function

End Class
End Namespace
