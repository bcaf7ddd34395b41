' Stand-in for the licence server: listens on loopback and refuses every request (activation,
' return, licence data, periodic check, trial check). Its answer has the shape the licence manager
' reads: a first line "tag:tag:message", then a date, the date again, "False" and two more lines.
' It never issues a licence.
Imports System.Net
Imports System.Text

Namespace Stubs
    Public Class LicenseServerStub
        Implements IDisposable

        Private ReadOnly listener As New HttpListener
        Public ReadOnly Property Address As String
        ''' <summary>The paths of the requests received, in order.</summary>
        Public ReadOnly Property Requests As New List(Of String)

        Public Sub New(port As Integer)
            Address = "http://127.0.0.1:" & port & "/"
            listener.Prefixes.Add(Address)
            listener.Start()
            listener.BeginGetContext(AddressOf Answer, Nothing)
        End Sub

        Private Sub Answer(result As IAsyncResult)
            If Not listener.IsListening Then Return
            Dim context = listener.EndGetContext(result)
            listener.BeginGetContext(AddressOf Answer, Nothing)
            SyncLock Requests
                Requests.Add(context.Request.Url.AbsolutePath)
            End SyncLock
            Dim today = Date.Today.ToString("yyyy-MM-dd")
            Dim body = Encoding.UTF8.GetBytes("ERROR:ERROR:The licence server refuses this request" & vbLf & today & vbLf & today & vbLf & "False" & vbLf & "refused" & vbLf & "0")
            context.Response.ContentType = "text/plain; charset=utf-8"
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Stop()
        End Sub
    End Class
End Namespace
