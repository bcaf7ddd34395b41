Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json.Linq

Public Class RestTests
    Implements IDisposable

    Private ReadOnly api As New Common.Rest
    Private ReadOnly client As New HttpClient
    Private root As String

    Public Sub New()
        UseTestDataFolder()
        PriteTo.DeviceManager.Devices.Clear()
        PriteTo.DeviceManager.Devices.Add("m1", New Dictionary(Of String, String) From {
            {App.ResourceStrings.PortKey, "COM3"}, {App.ResourceStrings.DescriptionKey, "first"}, {App.ResourceStrings.ModelKey, "M35"}, {App.ResourceStrings.StatusKey, "1"}})
        헢.gc_Setup(헢.m_설정.API_KEY) = "key1"
        헢.gc_Setup(헢.m_설정.APISERVER_IP) = "127.0.0.1"
        헢.gc_Setup(헢.m_설정.API_PERMIT_IP) = ""
        Start(api)
    End Sub

    ''' <summary>Starts an API instance on a new port; a start failure (a message box) fails the test.</summary>
    Private Sub Start(instance As Common.Rest)
        Dim port = FreePort()
        헢.gc_Setup(헢.m_설정.APISERVER_PORT) = port
        Assert.Empty(AnswerMessages(AddressOf instance.Initialize))
        root = "http://127.0.0.1:" & port & "/"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        api.Dispose()
    End Sub

    Private Function GetText(path As String, Optional ByRef code As HttpStatusCode = Nothing, Optional auth As String = Nothing) As String
        Using request As New HttpRequestMessage(HttpMethod.Get, root & path)
            If auth IsNot Nothing Then request.Headers.TryAddWithoutValidation("Authorization", auth)
            Using answer = client.SendAsync(request).Result
                code = answer.StatusCode
                Return answer.Content.ReadAsStringAsync().Result
            End Using
        End Using
    End Function

    Private Function PostJson(path As String, body As Object, Optional ByRef code As HttpStatusCode = Nothing) As String
        Using answer = client.PostAsync(root & path, New StringContent(Newtonsoft.Json.JsonConvert.SerializeObject(body), Encoding.UTF8, "application/json")).Result
            code = answer.StatusCode
            Return answer.Content.ReadAsStringAsync().Result
        End Using
    End Function

    <Fact>
    Public Sub SendRouteQueuesListsAndGuards()
        Dim code As HttpStatusCode
        Dim sent = GetText("send/?method=send&password=key1&module=m1&content=Hello%20there&receiver=%2B48600100200", code)
        Assert.Equal(HttpStatusCode.OK, code)
        Dim id = sent.Replace(App.ResourceStrings.MsgSendEnrolled, "")
        Assert.True(IsNumeric(id))
        Dim list = GetText("send/?method=list&password=key1&ids=" & id & "&page=1&length=10", code)
        Assert.Equal(HttpStatusCode.OK, code)
        Assert.StartsWith(id & ",1,", list)
        Assert.Contains(",m1,2,+48600100200,""Hello there"",11,0", list)
        Assert.Contains("""Hello there""", GetText("send/?method=history&password=key1&module=m1", code))
        Assert.Equal("""m1"",first,COM3,COM3,M35,m1,1,ready" & vbLf, GetText("send/?method=status&password=key1", code))

        GetText("send/?method=list&password=wrong", code)
        Assert.Equal(HttpStatusCode.Unauthorized, code)
        GetText("send/?method=send&password=key1&module=m1&content=x", code)
        Assert.Equal(HttpStatusCode.BadRequest, code)
        GetText("send/?method=send&password=key1&module=nomodule&content=x&receiver=600100200", code)
        Assert.Equal(HttpStatusCode.NotFound, code)
        GetText("send/?method=list&password=key1&page=x&length=1", code)
        Assert.Equal(HttpStatusCode.NotFound, code)
    End Sub

    <Fact>
    Public Sub ClientOutsideTheWhiteListIsRefused()
        api.Dispose()
        헢.gc_Setup(헢.m_설정.API_PERMIT_IP) = "10.1.2.0/24, 192.168.0.1"
        Using guarded As New Common.Rest
            Start(guarded)
            Dim code As HttpStatusCode
            GetText("send/?method=status&password=key1", code)
            Assert.Equal(HttpStatusCode.Forbidden, code)
        End Using
        헢.gc_Setup(헢.m_설정.API_PERMIT_IP) = "127.0.0.0/8"
        Using allowed As New Common.Rest
            Start(allowed)
            Dim code As HttpStatusCode
            GetText("send/?method=status&password=key1", code)
            Assert.Equal(HttpStatusCode.OK, code)
        End Using
    End Sub

    <Fact>
    Public Sub JsonRouteAnswersEachCommand()
        Dim code As HttpStatusCode
        Dim sent = JObject.Parse(PostJson("json/send", New Dictionary(Of String, String) From {{"password", "key1"}, {"module", "m1"}, {"content", "json text"}, {"receiver", "600100201"}}, code))
        Assert.Equal(HttpStatusCode.OK, code)
        Dim id = CInt(sent("data")("message_id"))
        Dim list = JObject.Parse(PostJson("json/list", New Dictionary(Of String, String) From {{"password", "key1"}, {"ids", CStr(id)}, {"page", "1"}, {"length", "5"}}))
        Assert.Equal("json text", CStr(list("data")(0)("content")))
        Assert.Equal(id, CInt(list("data")(0)("id")))
        Dim history = JObject.Parse(PostJson("json/history", New Dictionary(Of String, String) From {{"password", "key1"}, {"module", "m1"}}))
        Assert.Contains(history("data").Children(), Function(row) CStr(row("content")) = "json text")
        Dim status = JObject.Parse(PostJson("json/status", New Dictionary(Of String, String) From {{"password", "key1"}}))
        Assert.Equal("m1", CStr(status("data")(0)("module")))
        PostJson("json/history", New Dictionary(Of String, String) From {{"password", "key1"}}, code)
        Assert.Equal(HttpStatusCode.BadRequest, code)
        PostJson("json/list", New Dictionary(Of String, String) From {{"password", "bad"}}, code)
        Assert.Equal(HttpStatusCode.NotFound, code)
    End Sub

    <Fact>
    Public Sub StatusRouteAuthorisesEachWay()
        Dim code As HttpStatusCode
        Dim basic = "Basic " & Convert.ToBase64String(Encoding.Default.GetBytes(App.ResourceStrings.BasicAuthPrefix & "key1"))
        Assert.Equal("result:m1 ALIVE", GetText("api/alive", code, basic))
        Assert.Equal(HttpStatusCode.OK, code)
        Assert.Equal("result:m1 ALIVE", GetText("api/alive", code, "Bearer key1"))
        Assert.Equal("result:m1 ALIVE", GetText("api/alive?auth_code=key1", code))
        GetText("api/alive?auth_code=nope", code)
        Assert.Equal(HttpStatusCode.Unauthorized, code)
        Assert.Equal(1000, CInt(JObject.Parse(GetText("api/config?method=get&password=key1", code))("priority")))

        Dim queued = GetText("api/send?auth_code=key1&module=m1&content=bulk&receivers=600100300,600100301", code)
        Assert.Equal(2, queued.Split(CChar(vbLf)).Length)
        Dim json = JObject.Parse(GetText("api/send?auth_code=key1&module=m1&content=bulk&receivers=600100302&format=json", code))
        Assert.Equal(1, CInt(json("Count")))
        ' One invalid receiver stops the whole request.
        Dim ack = JObject.Parse(GetText("api/send?auth_code=key1&module=m1&content=bulk&receivers=600100303,12&format=json", code))
        Assert.Equal("13", CStr(ack("Code")))
        Assert.Equal("12", CStr(ack("Items")(0)("receiver_original")))
        GetText("api/send?auth_code=key1&module=m1&content=bulk&receivers=12", code)
        Assert.Equal(HttpStatusCode.Unauthorized, code)
    End Sub

    <Fact>
    Public Sub SettingsSaveRestartsOnTheNewPortAndWhiteList()
        Dim oldRoot = root
        Dim code As HttpStatusCode
        헢.gc_Setup(헢.m_설정.API_PERMIT_IP) = "10.1.2.0/24"
        api.Dispose()
        Start(api)
        GetText("send/?method=status&password=key1", code)
        Assert.Equal(HttpStatusCode.Forbidden, code)
        Dim newRoot = root
        root = oldRoot
        Assert.ThrowsAny(Of Exception)(Function() GetText("send/?method=status&password=key1"))
        root = newRoot
        헢.gc_Setup(헢.m_설정.API_PERMIT_IP) = ""
        api.Dispose()
        Start(api)
        GetText("send/?method=status&password=key1", code)
        Assert.Equal(HttpStatusCode.OK, code)
    End Sub

    <Fact>
    Public Sub ApiSendWithoutAValidTimeIsDueNowInLocalTime()
        Dim zone = Environment.GetEnvironmentVariable("TZ")
        Environment.SetEnvironmentVariable("TZ", "America/New_York")
        TimeZoneInfo.ClearCachedData()
        Try
            For Each time In {"", "&time=not-a-time"}
                Dim item = JObject.Parse(GetText("api/send?auth_code=key1&module=m1&content=now&receivers=600100304&format=json" & time))("Items")(0)
                Assert.InRange(CLng(item("timestamp")), CLng((Now - #1/1/1970#).TotalSeconds) - 10, CLng((Now - #1/1/1970#).TotalSeconds))
                Assert.Contains(Common.SmsMessage.Due(), Function(m) m.MessageId = CInt(item("id")))
            Next
        Finally
            Environment.SetEnvironmentVariable("TZ", zone)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub
End Class
