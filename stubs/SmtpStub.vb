' Stand-in for an SMTP server (the settings' test mail, error-log and rule mails): listens on
' loopback, accepts AUTH PLAIN and AUTH LOGIN for one user and password, refuses others, and keeps
' every message it receives. No TLS: it offers neither STARTTLS nor SSL.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace Stubs
    Public Class SmtpStub
        Implements IDisposable

        Private ReadOnly listener As TcpListener
        Private ReadOnly user As String
        Private ReadOnly password As String
        Public ReadOnly Property Port As Integer
        ''' <summary>The raw DATA of every message received.</summary>
        Public ReadOnly Property Messages As New List(Of String)

        Public Sub New(user As String, password As String, Optional port As Integer = 0)
            Me.user = user
            Me.password = password
            listener = New TcpListener(IPAddress.Loopback, port)
            listener.Start()
            Me.Port = CType(listener.LocalEndpoint, IPEndPoint).Port
            Dim acceptor As New Thread(AddressOf Accept) With {.IsBackground = True}
            acceptor.Start()
        End Sub

        Private Sub Accept()
            Try
                Do
                    Dim client = listener.AcceptTcpClient()
                    Dim session As New Thread(Sub() Serve(client)) With {.IsBackground = True}
                    session.Start()
                Loop
            Catch ex As SocketException
                ' stopped
            End Try
        End Sub

        Private Sub Serve(client As TcpClient)
            Using stream = client.GetStream(), reader As New StreamReader(stream, Encoding.ASCII), writer As New StreamWriter(stream, Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                Try
                    writer.WriteLine("220 localhost SMTP stand-in")
                    Dim authenticated = False
                    Do
                        Dim line = reader.ReadLine()
                        If line Is Nothing Then Return
                        Dim verb = line.Split(" "c)(0).ToUpperInvariant()
                        Select Case verb
                            Case "EHLO", "HELO"
                                writer.WriteLine("250-localhost")
                                writer.WriteLine("250 AUTH PLAIN LOGIN")
                            Case "AUTH"
                                Dim parts = line.Split(" "c)
                                Dim given As String()
                                If parts(1).ToUpperInvariant() = "PLAIN" Then
                                    Dim encoded = If(parts.Length > 2, parts(2), Ask(writer, reader, ""))
                                    given = Decode(encoded).Split(ChrW(0)).Skip(1).ToArray()
                                Else
                                    Dim name = Decode(If(parts.Length > 2, parts(2), Ask(writer, reader, "VXNlcm5hbWU6")))
                                    given = {name, Decode(Ask(writer, reader, "UGFzc3dvcmQ6"))}
                                End If
                                authenticated = given.Length = 2 AndAlso given(0) = user AndAlso given(1) = password
                                writer.WriteLine(If(authenticated, "235 2.7.0 Authentication successful", "535 5.7.8 Authentication credentials invalid"))
                            Case "MAIL", "RCPT"
                                writer.WriteLine(If(authenticated, "250 OK", "530 5.7.0 Authentication required"))
                            Case "DATA"
                                writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                                Dim data As New StringBuilder
                                Do
                                    Dim dataLine = reader.ReadLine()
                                    If dataLine Is Nothing OrElse dataLine = "." Then Exit Do
                                    data.AppendLine(If(dataLine.StartsWith(".."), dataLine.Substring(1), dataLine))
                                Loop
                                SyncLock Messages
                                    Messages.Add(data.ToString())
                                End SyncLock
                                writer.WriteLine("250 OK queued")
                            Case "QUIT"
                                writer.WriteLine("221 Bye")
                                Return
                            Case Else
                                writer.WriteLine("250 OK")
                        End Select
                    Loop
                Catch ex As IOException
                    ' the client went away
                End Try
            End Using
        End Sub

        Private Shared Function Ask(writer As StreamWriter, reader As StreamReader, challenge As String) As String
            writer.WriteLine("334 " & challenge)
            Return reader.ReadLine()
        End Function

        Private Shared Function Decode(text As String) As String
            Return Encoding.UTF8.GetString(Convert.FromBase64String(text))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Stop()
        End Sub
    End Class
End Namespace
