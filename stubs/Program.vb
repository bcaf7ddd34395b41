' Starts the stand-ins on loopback for trying the program by hand (see README.md).
Namespace Stubs
    Module Program
        Sub Main(args As String())
            Dim smtpPort = If(args.Length > 0, CInt(args(0)), 2525)
            Dim licencePort = If(args.Length > 1, CInt(args(1)), 8765)
            Using smtp As New SmtpStub("user", "secret", smtpPort), licence As New LicenseServerStub(licencePort)
                Console.WriteLine("SMTP stand-in on 127.0.0.1:" & smtp.Port & " (user 'user', password 'secret', no encryption).")
                Console.WriteLine("Licence server stand-in on " & licence.Address & " (refuses everything). Enter ends.")
                Console.ReadLine()
                Console.WriteLine(smtp.Messages.Count & " message(s) received, " & licence.Requests.Count & " licence request(s) refused")
            End Using
        End Sub
    End Module
End Namespace
