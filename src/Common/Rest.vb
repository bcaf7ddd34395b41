' Runs an HTTP API over HttpListener that lets remote clients queue SMS messages and read message
' and module listings. Initialize starts the listener only when an auth code is configured, then
' loads the client IP whitelist. Each accepted request re-arms the listener before
' HandleClientConnected routes it by its first path segment to one of three handlers. ProcessSend
' reads the query string and replies in text. ProcessInfo reads a JSON body and replies in JSON.
' ProcessStatus reads a form body or query string plus an Authorization header. Every handler
' checks CheckHttpIp and a password against the configured auth code, then answers once through
' Response, which closes the reply.
Imports Newtonsoft.Json
Imports System.Net
Imports App

Namespace Common
    ' Http 통신 서버 클래스
    Public Class Rest
        Implements IDisposable
        Const REST_BUFFER_SIZE As Integer = 1024 * 512 ' 수신용 버퍼 512KB

        ''' <summary>
        ''' Each entry is either an exact address string or an "address/bits" range. An empty array
        ''' means CheckHttpIp lets every client through. Initialize replaces the array, and request
        ''' callbacks read it.
        ''' </summary>
        Dim WHITE_LIST As String() = New String() {} ' 클라이언트 제한 IP 목록

        ''' <summary>
        ''' Initialize starts this single instance and Dispose stops it. Being ReadOnly, it is never
        ''' swapped for a fresh listener.
        ''' </summary>
        Private ReadOnly HTTP_LISTENER As New HttpListener ' REST Server
        ''' <summary>
        ''' Becomes True on the first start failure, so later calls to Initialize that fail again
        ''' only write a log entry. They show no message box and send no mail.
        ''' </summary>
        Private SEND_MAIL_WITH_ERROR As Boolean = False ' 에러 정보 메일 발송 여부

        ''' <summary>
        ''' Builds the listener prefix from the configured IP and port and starts serving. When the
        ''' auth code setting equals EmptyText, nothing is started at all.
        ''' </summary>
        Public Sub Initialize()
            Dim HTTP_PORT As String = Util.ServerConfig(ResourceStrings.HttpPortKey())
            Dim HTTP_IP As String = Util.ServerConfig(ResourceStrings.HttpIpKey())
            ' The prefix joins the scheme string, the configured IP, the port separator, the port
            ' and a trailing Slash string, in that order.
            Dim HTTP_PREFIX As String = ResourceStrings.HttpScheme() & HTTP_IP & ResourceStrings.PortSeparator() & HTTP_PORT & ResourceStrings.Slash()
            If Util.ServerConfig(ResourceStrings.HttpAuthCodeKey()) = ResourceStrings.EmptyText() Then
                ' The API stays off in this branch, so HTTP_LISTENER is never started and Dispose
                ' finds IsListening False.
                Util.RecordLog(ResourceStrings.MsgHttpApiNotUsed())
            Else
                ' http open api 사용시
                Try
                    ' HTTP_LISTENER 바인드: only the prefix of these settings, none from before
                    HTTP_LISTENER.Prefixes.Clear()
                    ' Clearing the prefixes first keeps a repeated Initialize from binding an
                    ' earlier address as well.
                    HTTP_LISTENER.Prefixes.Add(HTTP_PREFIX)
                    ' Start throws when the prefix cannot be registered, for example when the port
                    ' is taken. Control then jumps to the Catch below, skipping the accept call
                    ' and the whitelist load.
                    HTTP_LISTENER.Start()
                    ' Exactly one accept is pending at a time. HandleClientConnected queues the
                    ' next one as soon as it takes a request.
                    HTTP_LISTENER.BeginGetContext(AddressOf HandleClientConnected, Nothing)

                    ' The list is parsed only when the trimmed setting is non-empty and not
                    ' SpaceText. Otherwise WHITE_LIST is empty and CheckHttpIp admits every
                    ' client.
                    WHITE_LIST = New String() {}
                    If Util.ServerConfig(ResourceStrings.WhiteListKey()).Trim.Length > 0 And Util.ServerConfig(ResourceStrings.WhiteListKey()).Trim <> ResourceStrings.SpaceText() Then
                        WHITE_LIST = Util.ServerConfig(ResourceStrings.WhiteListKey()).Replace(ResourceStrings.HalfSpaceText(), ResourceStrings.EmptyText()).Replace(ResourceStrings.SpaceText(), ResourceStrings.EmptyText()).Split(","c)
                    End If

                    Util.RecordLog(ResourceStrings.MsgListenerStarted() & HTTP_PREFIX)
                Catch ex As Exception
                    ' When Start fails, WHITE_LIST keeps whatever an earlier call loaded, because
                    ' the reset below it never runs.
                    Util.RecordLog(ResourceStrings.MsgException() & ex.Message)
                    ' The flag limits the dialog and the error mail to the first failure of this
                    ' instance.
                    If SEND_MAIL_WITH_ERROR = False Then
                        SEND_MAIL_WITH_ERROR = True
                        MsgBox(ResourceStrings.MsgListenerStartError(), MsgBoxStyle.Exclamation)
                        Util.SendEmailErrorLog(HTTP_PREFIX)
                    End If
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Only a running listener is logged as terminated, but Stop runs either way. Stopping
        ''' makes any pending accept callback fire, and HandleClientConnected ignores it through its
        ''' IsListening check.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If HTTP_LISTENER.IsListening Then
                Util.RecordLog(ResourceStrings.MsgListenerTerminated())
            End If
            HTTP_LISTENER.Stop()
        End Sub

        ''' <summary>
        ''' Runs on a thread-pool thread for each accepted connection. Because the next accept is
        ''' queued before this request is processed, several requests can be handled at the same
        ''' time.
        ''' </summary>
        Private Sub HandleClientConnected(ByVal AR As IAsyncResult)
            ' After Dispose stops the listener, the pending callback still fires. This check skips
            ' EndGetContext, which would throw on a stopped listener.
            If HTTP_LISTENER.IsListening Then
                ' Takes the context for this connection. Every path below must write exactly one
                ' reply to it.
                Dim context As HttpListenerContext = HTTP_LISTENER.EndGetContext(AR)
                ' Queues the next accept before any processing, so a slow handler does not block
                ' new clients.
                HTTP_LISTENER.BeginGetContext(AddressOf HandleClientConnected, Nothing)
                Try
                    ' 주소에서 제일 앞부분
                    If context.Request.Url.Segments.Count < 2 Then
                        ' Uri.Segments for "/" is just {"/"}, which gives a count of 1, so a bare
                        ' root gets 404 here.
                        Response(context, ResourceStrings.MsgInvalidRequest(), 404, ResourceStrings.TextContentType())
                        Return
                    End If
                    ' For "/abc/def" the segments are "/", "abc/" and "def". Stripping the slash
                    ' turns "abc/" into "abc" so it can be compared with the route strings.
                    Dim PREFIX As String = context.Request.Url.Segments(1).Replace(ResourceStrings.Slash(), ResourceStrings.EmptyText())
                    ' Each matched handler writes its own reply and returns. Any other first
                    ' segment falls through to the 404 after the Try.
                    If PREFIX = ResourceStrings.RouteSend() Then
                        ProcessSend(context)
                        Return
                    ElseIf PREFIX = ResourceStrings.RouteInfo() Then
                        ProcessInfo(context)
                        Return
                    ElseIf PREFIX = ResourceStrings.RouteStatus() Then
                        ProcessStatus(context)
                        Return
                    End If
                Catch ex As Exception
                    ' An exception escaping a handler is logged here, and the client then gets the
                    ' 404 below. One example is CInt on a page value "x", which throws
                    ' InvalidCastException.
                    Util.RecordLog(ResourceStrings.MsgRequestException() & ex.Message)
                End Try
                Response(context, ResourceStrings.MsgInvalidRequest(), 404, ResourceStrings.TextContentType())
            End If
        End Sub

        ''' <summary>
        ''' Writes the entire reply in one step and closes it, so the context cannot be used
        ''' afterwards. The optional defaults are used only when a caller leaves arguments out;
        ''' every caller shown passes all of them.
        ''' </summary>
        Private Sub Response(ByVal CONTEXT As HttpListenerContext, Optional ByVal BODY As String = "INVALID REQUEST", Optional ByVal CODE As Integer = 200, Optional ByVal CONTENT_TYPE As String = "text/plain")
            ' text, json, xml, javascript
            ' application/json, application/xml, application/javascript
            ' text/html
            CONTEXT.Response.StatusCode = CODE
            ' CharsetSuffix is appended to whatever content type the caller passes.
            CONTEXT.Response.ContentType = CONTENT_TYPE & ResourceStrings.CharsetSuffix()
            ' The length header must count bytes, not characters. For example, "é" is one
            ' character but two UTF-8 bytes.
            Dim BUFFER As Byte() = Text.Encoding.UTF8.GetBytes(BODY)
            CONTEXT.Response.Headers.Add(ResourceStrings.AccessControlHeader(), ResourceStrings.EmptyText())
            ' HttpListener requires ContentLength64 to be set before the first write to
            ' OutputStream, because writing sends the headers.
            CONTEXT.Response.ContentLength64 = BUFFER.Length
            Dim STREAM As IO.Stream = CONTEXT.Response.OutputStream
            STREAM.Write(BUFFER, 0, BUFFER.Length)
            ' Closing the stream and then the response ends the exchange. A second Response call
            ' on the same context would throw.
            STREAM.Close()
            CONTEXT.Response.Close()
        End Sub

        ''' <summary>
        ''' Has no As clause, so it returns an Object that holds a Boolean, and callers compare it
        ''' with False. The order is: an empty list admits all, then an exact text match, then each
        ''' range entry.
        ''' </summary>
        Private Function CheckHttpIp(ByVal CONTEXT As HttpListenerContext) ' 클라이언트 IP 체크
            If WHITE_LIST.Count = 0 Then
                Return True
            End If

            ' This is a plain string match of the client address text against each entry, so range
            ' entries never match here.
            If WHITE_LIST.Contains(CONTEXT.Request.RemoteEndPoint.Address.ToString) = True Then
                Return True
            End If

            Try
                ' Entries without a slash were already covered by the exact match above, so only
                ' range entries are examined in this loop.
                For Each IPNETWORKADDR_CIDR In WHITE_LIST
                    If IPNETWORKADDR_CIDR.Contains(ResourceStrings.Slash()) = True Then
                        Dim NET_PARTS As String() = IPNETWORKADDR_CIDR.Split("/"c)
                        ' Prefix lengths below 2 or above 32 are skipped. If the length is not
                        ' numeric, CInt throws, which ends the whole check as False without trying
                        ' the later entries.
                        If Not (CInt(NET_PARTS(1)) < 2 Or CInt(NET_PARTS(1)) > 32) Then
                            ' GetAddressBytes returns the address in network byte order, and
                            ' ToInt32 reads those four bytes in machine byte order. For an IPv6
                            ' address, only its first four bytes are read.
                            Dim IP As Integer = BitConverter.ToInt32(IPAddress.Parse(NET_PARTS(0)).GetAddressBytes(), 0)
                            Dim IP_ADDR As Integer = BitConverter.ToInt32(IPAddress.Parse(CONTEXT.Request.RemoteEndPoint.Address.ToString).GetAddressBytes(), 0)
                            Dim CIDR As Integer = IPAddress.HostToNetworkOrder(-1 << (32 - Integer.Parse(NET_PARTS(1))))
                            ' IP 대역이 White Listed 에 속해있는지 체크
                            If (IP And CIDR) = (IP_ADDR And CIDR) Then
                                Return True
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception
                ' A parse failure on any entry or on the client address rejects the client
                ' immediately.
                Util.RecordLog(ResourceStrings.MsgErrorCheckingIp() & CONTEXT.Request.RemoteEndPoint.ToString & ResourceStrings.MsgDifferentNetwork())
                Return False
            End Try

            ' Reached only when no exact or range entry matched the client.
            Util.RecordLog(ResourceStrings.MsgNotAllowedServer() & CONTEXT.Request.RemoteEndPoint.ToString & ResourceStrings.MsgNotAllowedPermission())
            Return False
        End Function

        ''' <summary>
        ''' Serves the query-string API. The order is: whitelist check (403), password check (401),
        ''' then the method parameter chooses list, send, history or status. Any other method value
        ''' gets 400.
        ''' </summary>
        Private Sub ProcessSend(ByVal CONTEXT As HttpListenerContext)
            Dim FILE_NAME As String = ResourceStrings.RouteSend()
            ' ParseQueryString decodes percent-escapes. A missing key reads as Nothing.
            Dim PARAMS As Specialized.NameValueCollection = System.Web.HttpUtility.ParseQueryString(CONTEXT.Request.Url.Query)

            ' black white list check
            If CheckHttpIp(CONTEXT) = False Then
                Response(CONTEXT, ResourceStrings.MsgNotAllowedRemoteAddress(), 403, ResourceStrings.TextContentType())
                Return
            End If

            ' The password travels in the query string and must equal the configured auth code as
            ' a string.
            If Util.ServerConfig(ResourceStrings.HttpAuthCodeKey()) <> PARAMS(ResourceStrings.PasswordParam()) Then
                Response(CONTEXT, ResourceStrings.MsgPasswordMismatch(), 401, ResourceStrings.TextContentType())
                Return
            End If

            Dim HTTP_METHOD As String = PARAMS(ResourceStrings.MethodParam())
            If HTTP_METHOD = ResourceStrings.MethodList() Then
                ' Page and length go through CInt. A missing value is Nothing, which converts to
                ' 0, while non-numeric text throws and reaches the 404 in HandleClientConnected.
                Dim dt_view As DataTable = SmsMessage.Query(PARAMS(ResourceStrings.NoteIdsParam()), PARAMS(ResourceStrings.SenderParam()), PARAMS(ResourceStrings.ModuleParam()), PARAMS(ResourceStrings.ClassParam()), PARAMS(ResourceStrings.ReceiverParam()), CInt(PARAMS(ResourceStrings.PageParam())), CInt(PARAMS(ResourceStrings.LengthParam())), -1)
                ' A table without columns skips this branch and ends in the 400 at the bottom of
                ' the method.
                If dt_view.Columns.Count > 0 Then
                    ' The first column is dropped from the text output.
                    dt_view.Columns.RemoveAt(0)
                    ' The content column is made writable so the loop can replace each row's
                    ' content in place.
                    dt_view.Columns(ResourceStrings.ContentColumn()).ReadOnly = False
                    Dim RESPONSE_STRING As String = ResourceStrings.EmptyText()
                    For Each R As DataRow In dt_view.Rows
                        ' The content passes through three late-bound calls of the member named by
                        ' CleanMethodName, each given a search string and ReplacementText. The
                        ' first search string is LineSeparator, the same text that ends every
                        ' output row below. The result is then wrapped in DoubleQuote.
                        R(ResourceStrings.ContentColumn()) = ResourceStrings.DoubleQuote() & CallByName(CallByName(CallByName(R(ResourceStrings.ContentColumn()), ResourceStrings.CleanMethodName(), CallType.Get, ResourceStrings.LineSeparator(), ResourceStrings.ReplacementText()), ResourceStrings.CleanMethodName(), CallType.Get, ResourceStrings.RemovedText(), ResourceStrings.ReplacementText()), ResourceStrings.CleanMethodName(), CallType.Get, ResourceStrings.RemovedText2(), ResourceStrings.ReplacementText()) & ResourceStrings.DoubleQuote()
                        ' Each row becomes its values joined by FieldSeparator and ends with
                        ' LineSeparator. For example, values a, b and c produce "a", b, c with the
                        ' separators between them and the row separator at the end.
                        RESPONSE_STRING &= String.Join(ResourceStrings.FieldSeparator(), R.ItemArray) & ResourceStrings.LineSeparator()
                    Next
                    Response(CONTEXT, RESPONSE_STRING, 200, ResourceStrings.TextContentType())
                    Return
                End If
            ElseIf HTTP_METHOD = ResourceStrings.MethodSend() Then
                ' Module, content and receiver are required, and the receiver must pass
                ' IsValidNumber. VB's Or evaluates every operand, so IsValidNumber runs even when
                ' the receiver is missing.
                If PARAMS(ResourceStrings.ModuleParam()) Is Nothing Or PARAMS(ResourceStrings.ModuleParam()) = ResourceStrings.EmptyText() Or PARAMS(ResourceStrings.ContentParam()) Is Nothing Or PARAMS(ResourceStrings.ContentParam()) = ResourceStrings.EmptyText() Or PARAMS(ResourceStrings.ReceiverParam()) Is Nothing Or PARAMS(ResourceStrings.ReceiverParam()) = ResourceStrings.EmptyText() Or Util.IsValidNumber(PARAMS(ResourceStrings.ReceiverParam())) = False Then
                    Response(CONTEXT, ResourceStrings.MsgInvalidRequest(), 400, ResourceStrings.TextContentType())
                    Return
                End If
                Dim M As New SmsMessage
                M.ModuleKey = PARAMS(ResourceStrings.ModuleParam())
                ' The display name is read from ModuleList.Modules using the module key from the
                ' request.
                M.ModuleName = ModuleList.Modules(PARAMS(ResourceStrings.ModuleParam()))(ResourceStrings.ModuleNameKey()).ToString
                M.ReceiverNumber = CStr(Util.NormalizeNumber(PARAMS(ResourceStrings.ReceiverParam())))
                ' A reserve time that was supplied is passed through unchanged. Otherwise the
                ' current local time is turned into text by CStr.
                M.ReserveTime = CStr(If(PARAMS(ResourceStrings.ReserveTimeParam()) IsNot Nothing, PARAMS(ResourceStrings.ReserveTimeParam()), DateTime.Now))
                M.Content = PARAMS(ResourceStrings.ContentParam())
                M.DeliveryType = 2
                M.RetryCount = 2
                ' CBool accepts "True", "False" and numeric text, where "0" gives False. Other
                ' text throws and ends in the 404 from HandleClientConnected. When the parameter
                ' is absent, the value is False.
                M.DeleteAfterTransfer = CBool(If(PARAMS(ResourceStrings.DeleteAfterParam()) IsNot Nothing, PARAMS(ResourceStrings.DeleteAfterParam()), False))
                ' Records the registration time and the client address on the message.
                M.HeaderRegistrant = ResourceStrings.RegistrantPrefix() & DateTime.Now.ToString & ResourceStrings.RegistrantSuffix() & CONTEXT.Request.RemoteEndPoint.Address.ToString
                ' Bulk transfer defaults to True when the parameter is absent.
                M.IsBulkTransfer = CBool(If(PARAMS(ResourceStrings.BulkParam()) IsNot Nothing, PARAMS(ResourceStrings.BulkParam()), True))
                ' On success the reply carries the new message id. When InitSend returns False,
                ' control falls to the 400 at the end.
                If M.InitSend() = True Then ' 메세지 발송 시도
                    Response(CONTEXT, ResourceStrings.MsgSendEnrolled() & M.MessageId, 200, ResourceStrings.TextContentType())
                    Util.RecordLog(ResourceStrings.MsgHttpSentFrom() & CONTEXT.Request.RemoteEndPoint.ToString & ResourceStrings.MsgSentTo() & M.ReceiverNumber & ResourceStrings.MsgAtFile() & FILE_NAME)
                    Return
                End If
            ElseIf HTTP_METHOD = ResourceStrings.MethodHistory() Then
                If PARAMS(ResourceStrings.ModuleParam()) Is Nothing Or PARAMS(ResourceStrings.ModuleParam()) = ResourceStrings.EmptyText() Then
                    Response(CONTEXT, ResourceStrings.MsgInvalidRequest(), 400, ResourceStrings.TextContentType())
                    Return
                End If
                ' Uses the three-argument Query to list messages for one module.
                Dim dt_view As DataTable = SmsMessage.Query(PARAMS(ResourceStrings.ModuleParam()), True, 0)
                If dt_view.Columns.Count > 0 Then
                    Dim RESPONSE_STRING As String = ResourceStrings.EmptyText()
                    For Each R As DataRow In dt_view.Rows
                        ' Here the content is only quoted, without the cleaning calls used in the
                        ' list branch.
                        R(ResourceStrings.ContentParam()) = ResourceStrings.DoubleQuote() & R(ResourceStrings.ContentParam()) & ResourceStrings.DoubleQuote()
                        RESPONSE_STRING &= String.Join(ResourceStrings.FieldSeparator(), R.ItemArray) & ResourceStrings.LineSeparator()
                    Next
                    Response(CONTEXT, RESPONSE_STRING, 200, ResourceStrings.TextContentType())
                    Return
                End If
            ElseIf HTTP_METHOD = ResourceStrings.MethodStatus() Then
                ' Builds one row per module with eight text columns. The ModuleId value is wrapped
                ' in DoubleQuote.
                Dim dt_result As New DataTable
                dt_result.Columns.Add(ResourceStrings.ModuleIdColumn())
                dt_result.Columns.Add(ResourceStrings.TitleKey())
                dt_result.Columns.Add(ResourceStrings.SendPortKey())
                dt_result.Columns.Add(ResourceStrings.ReceivePortColumn())
                dt_result.Columns.Add(ResourceStrings.TypeKey())
                dt_result.Columns.Add(ResourceStrings.ModuleNameColumn())
                dt_result.Columns.Add(ResourceStrings.EnableKey())
                dt_result.Columns.Add(ResourceStrings.EnableTextColumn())
                For Each ii In ModuleList.Modules
                    Dim dr As DataRow = dt_result.NewRow
                    dr(ResourceStrings.ModuleIdColumn()) = ResourceStrings.DoubleQuote() & ii.Key & ResourceStrings.DoubleQuote()
                    dr(ResourceStrings.TitleKey()) = ii.Value(ResourceStrings.TitleKey())
                    dr(ResourceStrings.SendPortKey()) = ii.Value(ResourceStrings.SendPortKey())
                    dr(ResourceStrings.ReceivePortColumn()) = ii.Value(ResourceStrings.ReceivePortKey())
                    dr(ResourceStrings.TypeKey()) = ii.Value(ResourceStrings.TypeKey())
                    dr(ResourceStrings.ModuleNameColumn()) = ii.Value(ResourceStrings.ModuleNameKey())
                    dr(ResourceStrings.EnableKey()) = ii.Value(ResourceStrings.EnableKey())
                    dr(ResourceStrings.EnableTextColumn()) = ii.Value(ResourceStrings.EnableTextKey())
                    dt_result.Rows.Add(dr)
                Next
                ' Eight columns are always added just above, so this branch always replies 200.
                ' With no modules, the body is empty.
                If dt_result.Columns.Count > 0 Then
                    Dim RESPONSE_STRING As String = ResourceStrings.EmptyText()
                    For Each R As DataRow In dt_result.Rows
                        RESPONSE_STRING &= String.Join(ResourceStrings.FieldSeparator(), R.ItemArray) & ResourceStrings.LineSeparator()
                    Next
                    Response(CONTEXT, RESPONSE_STRING, 200, ResourceStrings.TextContentType())
                    Return
                End If
            Else
                Response(CONTEXT, ResourceStrings.MsgInvalidRequest(), 400, ResourceStrings.TextContentType())
                Return
            End If
            ' Reached when a list or history table has no columns, or when InitSend returns False.
            Response(CONTEXT, ResourceStrings.MsgInvalidRequest(), 400, ResourceStrings.TextContentType())
        End Sub

        ''' <summary>
        ''' Serves the JSON API. The whitelist check comes first, then the body is parsed into a
        ''' flat string map and the password is checked against it. The second path segment then
        ''' selects list, history, status or send, and each result is wrapped in an HttpPackage.
        ''' </summary>
        Private Sub ProcessInfo(ByVal CONTEXT As HttpListenerContext)
            Dim FILE_NAME As String = ResourceStrings.RouteInfo()
            If CheckHttpIp(CONTEXT) = False Then
                Response(CONTEXT, ResourceStrings.MsgNotAllowedRemoteAddressJson(), 403, ResourceStrings.JsonContentType())
                Return
            End If

            ' Reads the whole request body, decoding it with the encoding the request declares.
            Dim post_parameters As String = New IO.StreamReader(CONTEXT.Request.InputStream, CONTEXT.Request.ContentEncoding).ReadToEnd
            Dim POST_PARAMS As New Specialized.NameValueCollection()
            Dim postDict As New Dictionary(Of String, String)
            Try
                ' An empty body or the literal null yields Nothing. A body that is not a flat
                ' object of strings throws, is logged, and leaves POST_PARAMS empty, so the
                ' password check below then compares against Nothing.
                postDict = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(post_parameters)

                If Not postDict Is Nothing Then
                    For Each element In postDict
                        ' Keys come from a dictionary, so each key is added once.
                        POST_PARAMS.Add(element.Key, element.Value)
                    Next
                End If
            Catch ex As Exception
                Util.RecordLog(ResourceStrings.MsgJsonParseException() & ex.Message)
            End Try

            If Util.ServerConfig(ResourceStrings.HttpAuthCodeKey()) <> POST_PARAMS(ResourceStrings.PasswordParam()) Then
                ' A password mismatch on this route replies 404 with a JSON body.
                Response(CONTEXT, ResourceStrings.MsgPasswordMismatchJson(), 404, ResourceStrings.JsonContentType())
                Return
            End If

            ' Needs a second segment. For example, "/abc/def" yields the command "def"; "/abc/"
            ' alone falls to the final 400.
            If CONTEXT.Request.Url.Segments.Count >= 3 Then
                Dim COMMAND As String = CONTEXT.Request.Url.Segments(2).Replace(ResourceStrings.Slash(), ResourceStrings.EmptyText())
                If COMMAND = ResourceStrings.MethodList() Then
                    Dim dt_status As New DataTable
                    ' Runs the same paged query as the list method in ProcessSend, with the same
                    ' CInt handling of page and length.
                    dt_status = SmsMessage.Query(POST_PARAMS(ResourceStrings.NoteIdsParam()), POST_PARAMS(ResourceStrings.SenderParam()), POST_PARAMS(ResourceStrings.ModuleParam()), POST_PARAMS(ResourceStrings.ClassParam()), POST_PARAMS(ResourceStrings.ReceiverParam()), CInt(POST_PARAMS(ResourceStrings.PageParam())), CInt(POST_PARAMS(ResourceStrings.LengthParam())), -1)
                    If dt_status.Columns.Count > 0 Then
                        ' After the first column is removed, index 8 refers to what was originally
                        ' column 9. The table therefore needs at least ten columns, or RemoveAt
                        ' throws.
                        dt_status.Columns.RemoveAt(0)
                        dt_status.Columns.RemoveAt(8)
                        ' The eight remaining leading columns are renamed, so the original columns
                        ' 1 to 8 reach the JSON under these names.
                        dt_status.Columns(0).ColumnName = ResourceStrings.IdKey()
                        dt_status.Columns(1).ColumnName = ResourceStrings.PageParam()
                        dt_status.Columns(2).ColumnName = ResourceStrings.TimeKey()
                        dt_status.Columns(3).ColumnName = ResourceStrings.ModuleParam()
                        dt_status.Columns(4).ColumnName = ResourceStrings.ClassParam()
                        dt_status.Columns(5).ColumnName = ResourceStrings.ReceiverParam()
                        dt_status.Columns(6).ColumnName = ResourceStrings.ContentParam()
                        dt_status.Columns(7).ColumnName = ResourceStrings.LengthParam()

                        ' The package holds a result entry, the parsed request echoed under the
                        ' command name, and the table. Json.NET serializes the whole package.
                        Dim bundle_package As New HttpPackage(ResourceStrings.PackageName())
                        bundle_package.Put(ResourceStrings.ResultKey(), ResourceStrings.EmptyText())
                        bundle_package.Put(ResourceStrings.MethodList(), postDict)
                        bundle_package.Put(dt_status)

                        Dim RESPONSE_STRING As String = JsonConvert.SerializeObject(bundle_package)
                        Response(CONTEXT, RESPONSE_STRING, 200, ResourceStrings.JsonContentType())
                        Return
                    End If
                ElseIf COMMAND = ResourceStrings.MethodHistory() Then
                    ' History requires the module parameter and otherwise replies 400 with a JSON
                    ' body.
                    If POST_PARAMS(ResourceStrings.ModuleParam()) Is Nothing Or POST_PARAMS(ResourceStrings.ModuleParam()) = ResourceStrings.EmptyText() Then
                        Response(CONTEXT, ResourceStrings.MsgInvalidParameter(), 400, ResourceStrings.JsonContentType())
                        Return
                    End If
                    Dim dt_view As DataTable = SmsMessage.Query(POST_PARAMS(ResourceStrings.ModuleParam()), True, 0)
                    If dt_view.Columns.Count > 0 Then
                        Dim bundle_package As New HttpPackage(ResourceStrings.PackageName())
                        bundle_package.Put(ResourceStrings.ResultKey(), ResourceStrings.EmptyText())
                        bundle_package.Put(ResourceStrings.MethodHistory(), postDict)
                        bundle_package.Put(dt_view)
                        Dim RESPONSE_STRING As String = JsonConvert.SerializeObject(bundle_package)
                        Response(CONTEXT, RESPONSE_STRING, 200, ResourceStrings.JsonContentType())
                        Return
                    End If
                ElseIf COMMAND = ResourceStrings.MethodStatus() Then
                    ' Rows are filled through the Field names, while columns are added here
                    ' through the Column and Key names. A DataRow indexer throws for a name that
                    ' is not a column, so each Field name must equal the matching added column
                    ' name.
                    Dim dt_result As New DataTable
                    dt_result.Columns.Add(ResourceStrings.ModuleIdColumn())
                    dt_result.Columns.Add(ResourceStrings.TitleKey())
                    dt_result.Columns.Add(ResourceStrings.SendPortKey())
                    dt_result.Columns.Add(ResourceStrings.ReceivePortColumn())
                    dt_result.Columns.Add(ResourceStrings.TypeKey())
                    dt_result.Columns.Add(ResourceStrings.ModuleNameColumn())
                    dt_result.Columns.Add(ResourceStrings.EnableKey())
                    dt_result.Columns.Add(ResourceStrings.EnableTextColumn())
                    For Each ii In ModuleList.Modules
                        Dim dr As DataRow = dt_result.NewRow
                        dr(ResourceStrings.ModuleIdField()) = ii.Key
                        dr(ResourceStrings.TitleField()) = ii.Value(ResourceStrings.TitleKey())
                        dr(ResourceStrings.SendPortField()) = ii.Value(ResourceStrings.SendPortKey())
                        dr(ResourceStrings.ReceivePortField()) = ii.Value(ResourceStrings.ReceivePortKey())
                        dr(ResourceStrings.TypeField()) = ii.Value(ResourceStrings.TypeKey())
                        dr(ResourceStrings.ModuleNameField()) = ii.Value(ResourceStrings.ModuleNameKey())
                        dr(ResourceStrings.EnableField()) = ii.Value(ResourceStrings.EnableKey())
                        dr(ResourceStrings.EnableTextField()) = ii.Value(ResourceStrings.EnableTextKey())
                        dt_result.Rows.Add(dr)
                    Next
                    If dt_result.Columns.Count > 0 Then
                        Dim bundle_package As New HttpPackage(ResourceStrings.PackageName())
                        bundle_package.Put(ResourceStrings.ResultKey(), ResourceStrings.EmptyText())
                        ' CObj(Nothing) makes the call pick the Put overload that takes an Object,
                        ' with a null value.
                        bundle_package.Put(ResourceStrings.MethodStatus(), CObj(Nothing))
                        bundle_package.Put(dt_result)
                        Dim RESPONSE_STRING As String = JsonConvert.SerializeObject(bundle_package)
                        Response(CONTEXT, RESPONSE_STRING, 200, ResourceStrings.JsonContentType())
                        Return
                    End If
                ElseIf COMMAND = ResourceStrings.MethodSend() Then

                    ' Applies the same required fields and number check as the send method in
                    ' ProcessSend.
                    If POST_PARAMS(ResourceStrings.ModuleParam()) Is Nothing Or POST_PARAMS(ResourceStrings.ModuleParam()) = ResourceStrings.EmptyText() Or POST_PARAMS(ResourceStrings.ContentParam()) Is Nothing Or POST_PARAMS(ResourceStrings.ContentParam()) = ResourceStrings.EmptyText() Or POST_PARAMS(ResourceStrings.ReceiverParam()) Is Nothing Or POST_PARAMS(ResourceStrings.ReceiverParam()) = ResourceStrings.EmptyText() Or Util.IsValidNumber(POST_PARAMS(ResourceStrings.ReceiverParam())) = False Then
                        Response(CONTEXT, ResourceStrings.MsgInvalidParameter(), 400, ResourceStrings.JsonContentType())
                        Return
                    End If

                    Dim M As New SmsMessage
                    M.ModuleKey = POST_PARAMS(ResourceStrings.ModuleParam())
                    M.ModuleName = ModuleList.Modules(POST_PARAMS(ResourceStrings.ModuleParam()))(ResourceStrings.ModuleNameKey()).ToString
                    M.ReceiverNumber = CStr(Util.NormalizeNumber(POST_PARAMS(ResourceStrings.ReceiverParam())))
                    M.ReserveTime = CStr(If(POST_PARAMS(ResourceStrings.ReserveTimeParam()) IsNot Nothing, POST_PARAMS(ResourceStrings.ReserveTimeParam()), DateTime.Now))
                    M.Content = POST_PARAMS(ResourceStrings.ContentParam())
                    M.DeliveryType = 2
                    M.RetryCount = 2
                    M.DeleteAfterTransfer = CBool(If(POST_PARAMS(ResourceStrings.DeleteAfterParam()) IsNot Nothing, POST_PARAMS(ResourceStrings.DeleteAfterParam()), False))
                    M.HeaderRegistrant = ResourceStrings.RegistrantPrefix() & DateTime.Now.ToString & ResourceStrings.RegistrantSuffixJson() & CONTEXT.Request.RemoteEndPoint.Address.ToString
                    M.IsBulkTransfer = CBool(If(POST_PARAMS(ResourceStrings.BulkParam()) IsNot Nothing, POST_PARAMS(ResourceStrings.BulkParam()), True))
                    If M.InitSend() = True Then ' 메세지 발송 시도
                        Dim bundle_package As New HttpPackage(ResourceStrings.PackageName())
                        bundle_package.Put(ResourceStrings.ResultKey(), ResourceStrings.EmptyText())
                        bundle_package.Put(ResourceStrings.MethodSend(), postDict)
                        ' The message id is wrapped in a one-entry dictionary so it serializes as
                        ' a JSON object with a single field.
                        Dim dic As New Dictionary(Of String, Integer)
                        dic.Add(ResourceStrings.MessageIdKey(), M.MessageId)
                        bundle_package.Put(dic)
                        Dim RESPONSE_STRING As String = JsonConvert.SerializeObject(bundle_package)
                        Response(CONTEXT, RESPONSE_STRING, 200, ResourceStrings.JsonContentType())
                        Util.RecordLog(ResourceStrings.MsgHttpSentFrom() & CONTEXT.Request.RemoteEndPoint.ToString & ResourceStrings.MsgSentTo() & M.ReceiverNumber & ResourceStrings.MsgAtFile() & FILE_NAME)
                        Return
                    End If
                End If

            End If
            ' Reached for a missing command segment, an unknown command, a table without columns,
            ' or a failed InitSend.
            Response(CONTEXT, ResourceStrings.MsgInvalidParameter(), 400, ResourceStrings.JsonContentType())
        End Sub

        ''' <summary>
        ''' Serves a third API in which the auth code can come from an Authorization header or from
        ''' parameters. After the whitelist check and a two-segment path check, the second segment
        ''' chooses between send, alive and config.
        ''' </summary>
        Public Sub ProcessStatus(ByVal CONTEXT As HttpListenerContext)
            Dim FILE_NAME As String = ResourceStrings.RouteStatus()
            ' black white list check
            If CheckHttpIp(CONTEXT) = False Then
                Response(CONTEXT, ResourceStrings.MsgNotAllowedRemoteAddressApi(), 403, ResourceStrings.TextContentType())
                Return
            End If

            ' A path with only a first segment is refused with 403 before any parameters are read.
            If CONTEXT.Request.Url.Segments.Count < 3 Then
                Response(CONTEXT, ResourceStrings.MsgInvalidPath(), 403, ResourceStrings.TextContentType())
                Return
            End If

            Dim token_auth As String = ResourceStrings.EmptyText()
            Dim auth_code As String = ResourceStrings.EmptyText()
            Dim PARAMS As New Specialized.NameValueCollection
            Dim RECEIVERS As New List(Of String)
            Dim RESULTS As New List(Of String)
            Dim NOTE_PATH As String = CONTEXT.Request.Url.Segments(2).Replace(ResourceStrings.Slash(), ResourceStrings.EmptyText())

            If CONTEXT.Request.Headers.AllKeys.Contains(ResourceStrings.AuthorizationHeader()) Then
                ' Only the first value of the Authorization header is used.
                token_auth = CONTEXT.Request.Headers.GetValues(ResourceStrings.AuthorizationHeader())(0)
            End If

            ' 요청 방식에 다른 인자 파싱 방식
            If CONTEXT.Request.HttpMethod = ResourceStrings.PostMethod() Then
                ' A POST body is parsed as form-encoded text. Every other method reads the query
                ' string.
                PARAMS = System.Web.HttpUtility.ParseQueryString(New IO.StreamReader(CONTEXT.Request.InputStream, CONTEXT.Request.ContentEncoding).ReadToEnd)
            Else
                PARAMS = System.Web.HttpUtility.ParseQueryString(CONTEXT.Request.Url.Query)
            End If

            ' 파라메터 HTTP_AUTH_CODE 가 null or empty , header 인증 필드에 내용 존재, password 가 다른경우
            If PARAMS(ResourceStrings.MethodKey()) = ResourceStrings.MethodGetValue() And PARAMS(ResourceStrings.PasswordKey()) <> Util.ServerConfig(ResourceStrings.HttpAuthCodeKey()) Then
                Response(CONTEXT, ResourceStrings.MsgApiPasswordMismatch(), 401, ResourceStrings.TextContentType())
                Return
            End If

            ' VB string comparison treats Nothing like an empty string, so a missing method
            ' parameter makes this first test true. A Basic header therefore takes this branch.
            ' The Bearer and parameter branches apply only when the first test fails with the
            ' method parameter missing.
            If PARAMS(ResourceStrings.MethodKey()) <> ResourceStrings.MethodGetValue() And token_auth.Contains(ResourceStrings.BasicTokenPrefix()) Then
                auth_code = token_auth.Replace(ResourceStrings.BasicTokenPrefix(), ResourceStrings.EmptyText()).Trim
            ElseIf PARAMS(ResourceStrings.MethodKey()) Is Nothing And token_auth.Contains(ResourceStrings.BearerTokenPrefix()) Then
                auth_code = token_auth.Replace(ResourceStrings.BearerTokenPrefix(), ResourceStrings.EmptyText()).Trim
            ElseIf PARAMS(ResourceStrings.MethodKey()) Is Nothing And Not token_auth.Contains(ResourceStrings.BasicTokenPrefix()) Then
                ' With no method parameter and no Basic header, the code comes from the
                ' AuthCodeParam parameter, which may be Nothing.
                auth_code = PARAMS(ResourceStrings.AuthCodeParam())
            End If
            ' parameter auth key and password 다르고 and header 인증 필드의 내용이 none | 비밀번호 다르면 401 접근 차단 - 서버 인증 설정에 따라 분기처리
            If PARAMS(ResourceStrings.MethodKey()) <> ResourceStrings.MethodGetValue() And Util.ServerConfig(ResourceStrings.HttpAuthCodeKey()) <> auth_code And Convert.ToBase64String(Text.Encoding.Default.GetBytes(ResourceStrings.BasicAuthPrefix() & Util.ServerConfig(ResourceStrings.HttpAuthCodeKey()))) <> auth_code Then
                Response(CONTEXT, ResourceStrings.MsgInvalidAuthKey() & auth_code, 401, ResourceStrings.TextContentType())
                Return
            End If

            ' The second path segment selects the operation. Strings that match no case fall to
            ' 404.
            Select Case NOTE_PATH
                Case ResourceStrings.PathSend()
                    If PARAMS(ResourceStrings.ModuleKeyParam()) Is Nothing Or PARAMS(ResourceStrings.ModuleKeyParam()) = ResourceStrings.EmptyText() Or PARAMS(ResourceStrings.ContentKey()) Is Nothing Or PARAMS(ResourceStrings.ContentKey()) = ResourceStrings.EmptyText() Or PARAMS(ResourceStrings.ReceiversParam()) Is Nothing Or PARAMS(ResourceStrings.ReceiversParam()) = ResourceStrings.EmptyText() Then
                        Response(CONTEXT, ResourceStrings.MsgInvalidSendRequest(), 401, ResourceStrings.TextContentType())
                        Return
                    End If
                    ' Receivers are split on commas whenever the value contains FieldSeparator.
                    ' Otherwise the whole value counts as a single receiver.
                    If PARAMS(ResourceStrings.ReceiversParam()).Contains(ResourceStrings.FieldSeparator()) Then
                        RECEIVERS = PARAMS(ResourceStrings.ReceiversParam()).Split(","c).ToList
                    Else
                        RECEIVERS.Add(PARAMS(ResourceStrings.ReceiversParam()))
                    End If
                    ' Collects the receivers that fail validation. Its Items collection is reached
                    ' only through late-bound calls.
                    Dim bundle_package As New AckPackage()
                    bundle_package.Code = CStr(13)
                    bundle_package.Message = ResourceStrings.MsgReceivedAck()
                    For Each nid In RECEIVERS
                        ' Each receiver is normalized first and then validated, so formatting that
                        ' normalization removes does not make a number invalid.
                        If Util.IsValidNumber(CStr(Util.NormalizeNumber(nid))) = False Then
                            Dim json_add As New Dictionary(Of String, Object)
                            ' Each entry stores both the normalized number and the original text,
                            ' so a caller can tell which input failed.
                            json_add.Add(ResourceStrings.ReceiverKey(), CallByName(Util.NormalizeNumber(nid), ResourceStrings.CleanMethodName(), CallType.Get, ResourceStrings.NumberSeparator(), ResourceStrings.EmptyText()))
                            json_add.Add(ResourceStrings.ReceiverOriginalKey(), nid)
                            json_add.Add(ResourceStrings.ContentKey(), ResourceStrings.MsgInvalidReceiver())
                            CallByName(bundle_package.Items, ResourceStrings.AddMethodName(), CallType.Method, json_add)
                        End If
                    Next
                    ' Any invalid receiver rejects the whole request before a single message is
                    ' created. The JSON format gets 200 with the list of failures, and any other
                    ' format gets 401.
                    If CallByName(bundle_package.Items, ResourceStrings.CountMemberName(), CallType.Get) > 0 Then
                        ' A format parameter equal to the RouteInfo string switches the replies to
                        ' JSON.
                        If PARAMS(ResourceStrings.FormatParam()) = ResourceStrings.RouteInfo() Then
                            Response(CONTEXT, JsonConvert.SerializeObject(bundle_package), 200, ResourceStrings.JsonContentType())
                            Return
                        Else
                            Response(CONTEXT, ResourceStrings.MsgAckNotAllowed(), 401, ResourceStrings.TextContentType())
                            Return
                        End If
                    End If

                    ' The default is local time, as in the other send paths.
                    Dim send_time As DateTime = DateTime.Now

                    ' Accumulates one JSON entry per queued message. Its Count is maintained by
                    ' hand next to Items.
                    Dim SEND_PACKAGE As New SendPackage()
                    ' A time that was supplied is tried with DateTime.TryParse.
                    If PARAMS(ResourceStrings.TimeKey()) IsNot Nothing And PARAMS(ResourceStrings.TimeKey()) <> ResourceStrings.EmptyText() Then
                        ' A time that does not parse leaves the default in place.
                        If Not DateTime.TryParse(PARAMS(ResourceStrings.TimeKey()), send_time) Then send_time = DateTime.Now
                    End If

                    ' One SmsMessage is created per receiver, all sharing the module, content and
                    ' send time. A receiver whose InitSend returns False is left out of the reply.
                    For Each char_note_ids In RECEIVERS
                        Dim M As New SmsMessage
                        M.ModuleKey = PARAMS(ResourceStrings.ModuleKeyParam())
                        ' The module name is looked up again by key on every iteration.
                        M.ModuleName = ModuleList.Modules(PARAMS(ResourceStrings.ModuleKeyParam()))(ResourceStrings.ModuleNameKey()).ToString
                        M.ReceiverNumber = CStr(Util.NormalizeNumber(char_note_ids))
                        M.ReserveTime = CStr(send_time)
                        M.Content = PARAMS(ResourceStrings.ContentKey())
                        M.DeliveryType = 2
                        M.RetryCount = 2
                        M.DeleteAfterTransfer = CBool(If(PARAMS(ResourceStrings.DeleteAfterParam()) IsNot Nothing, PARAMS(ResourceStrings.DeleteAfterParam()), False))
                        M.HeaderRegistrant = ResourceStrings.RegistrantPrefix() & DateTime.Now.ToString & ResourceStrings.RegistrantSuffixApi() & CONTEXT.Request.RemoteEndPoint.Address.ToString
                        M.IsBulkTransfer = True
                        If M.InitSend() = True Then ' 메세지 발송 시도
                            If PARAMS(ResourceStrings.FormatParam()) = ResourceStrings.RouteInfo() Then
                                Dim json_add As New Dictionary(Of String, Object)
                                json_add.Add(ResourceStrings.IdKey(), M.MessageId.ToString)
                                json_add.Add(ResourceStrings.PriorityKey(), 0.0)
                                json_add.Add(ResourceStrings.ReceiverKey(), M.ReceiverNumber.Replace(ResourceStrings.NumberSeparator(), ResourceStrings.EmptyText()))
                                ' The Unix-style timestamp subtracts the epoch literal from
                                ' send_time as it stands. Since send_time is local time, one day
                                ' after the epoch in local time gives 86400.
                                json_add.Add(ResourceStrings.TimestampKey(), CLng((send_time - #1/1/1970#).TotalSeconds))
                                json_add.Add(ResourceStrings.ReceiverOriginalKey(), char_note_ids)
                                json_add.Add(ResourceStrings.LengthParam(), ResourceStrings.ForwardType())
                                json_add.Add(ResourceStrings.ContentsKey(), Nothing)
                                json_add.Add(ResourceStrings.FileKey(), Nothing)
                                json_add.Add(ResourceStrings.RetryKey(), 1)
                                CallByName(SEND_PACKAGE.Items, ResourceStrings.AddMethodName(), CallType.Method, json_add)
                                ' Keeps Count equal to the number of entries added to Items.
                                SEND_PACKAGE.Count += 1
                                Util.RecordLog(ResourceStrings.MsgHttpSentFrom() & CONTEXT.Request.RemoteEndPoint.ToString & ResourceStrings.MsgSentTo() & M.ReceiverNumber & ResourceStrings.MsgAtFile() & FILE_NAME)
                            Else
                                RESULTS.Add(ResourceStrings.MsgGroupIdPrefix() & M.MessageId & ResourceStrings.MsgEnrolledSuffix())
                                Util.RecordLog(ResourceStrings.MsgHttpSentFrom() & CONTEXT.Request.RemoteEndPoint.ToString & ResourceStrings.MsgSentTo() & M.ReceiverNumber & ResourceStrings.MsgAtFile() & FILE_NAME)
                            End If
                        End If
                    Next
                    ' The reply is the JSON SendPackage or the text results joined by
                    ' ResultSeparator. If every InitSend failed, the text reply is an empty 200.
                    If PARAMS(ResourceStrings.FormatParam()) = ResourceStrings.RouteInfo() Then
                        Response(CONTEXT, JsonConvert.SerializeObject(SEND_PACKAGE), 200, ResourceStrings.JsonContentType())
                        Return
                    Else
                        Response(CONTEXT, String.Join(ResourceStrings.ResultSeparator(), RESULTS), 200, ResourceStrings.TextContentType())
                        Return
                    End If
                Case ResourceStrings.PathAlive()
                    ' Starts with ResultKey and appends the port separator, the module key and
                    ' MsgAliveSuffix for each module in turn.
                    Dim RESPONSE_STRING As String = ResourceStrings.ResultKey()
                    For Each ii In ModuleList.Modules
                        RESPONSE_STRING &= ResourceStrings.PortSeparator() & ii.Key & ResourceStrings.MsgAliveSuffix()
                    Next
                    Response(CONTEXT, RESPONSE_STRING, 200, ResourceStrings.TextContentType())
                    Return
                Case ResourceStrings.PathConfig()
                    ' Serializes a flat dictionary of config settings and fixed values. This reply
                    ' does not depend on any request parameter.
                    Dim config_package As New Dictionary(Of String, Object)
                    config_package.Add(ResourceStrings.PriorityKey(), 1000)
                    config_package.Add(ResourceStrings.ModuleIdField(), Util.ServerConfig(ResourceStrings.NormalMaxConfigKey()))
                    config_package.Add(ResourceStrings.ChangeBindKey(), Util.ServerConfig(ResourceStrings.ChangeBindConfigKey()))
                    config_package.Add(ResourceStrings.MethodKey(), ResourceStrings.MethodGetValue())
                    config_package.Add(ResourceStrings.AuthCodeKey(), ResourceStrings.EmptyText())
                    config_package.Add(ResourceStrings.ArticleRowKey(), ResourceStrings.ArticleRowValue())
                    config_package.Add(ResourceStrings.ArticleLengthKey(), ResourceStrings.ArticleLengthValue())
                    Response(CONTEXT, JsonConvert.SerializeObject(config_package), 200, ResourceStrings.JsonContentType())
                Case Else
                    ' Any other second segment, after authentication has passed, gets 404.
                    Response(CONTEXT, ResourceStrings.MsgInvalidRequest(), 404, ResourceStrings.TextContentType())
            End Select
        End Sub
    End Class
End Namespace
