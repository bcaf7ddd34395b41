' Starts the stand-ins on loopback for trying the program by hand (see README.md).
Namespace Stubs
    Module Program
        Sub Main(args As String())
            Dim smtpPort = If(args.Length > 0, CInt(args(0)), 2525)
            Using smtp As New SmtpStub("user", "secret", smtpPort)
                Console.WriteLine("SMTP stand-in on 127.0.0.1:" & smtp.Port & " (user 'user', password 'secret', no encryption). Enter ends.")
                Console.ReadLine()
                Console.WriteLine(smtp.Messages.Count & " message(s) received")
            End Using
        End Sub
    End Module
End Namespace
