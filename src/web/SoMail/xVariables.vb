Namespace web.SoMail
    ''' <summary>The program-wide licence state: the one licence manager, and the version.</summary>
    Public Module xVariables
        Private manager As 헢.라이선스관리

        Public ReadOnly Property License As 헢.라이선스관리
            Get
                If manager Is Nothing Then manager = New 헢.라이선스관리()
                Return manager
            End Get
        End Property

        Public ReadOnly Property ThisVersion As String
            Get
                Return 헢.VersionInfo.GetVersion()
            End Get
        End Property
    End Module

    ''' <summary>The licence screen's texts, by section and number.</summary>
    Public Module xLang
        Private ReadOnly texts As New Dictionary(Of String, String) From {
            {"License:4", "Licence"},
            {"License:5", "The licence is activated. The program restarts now."},
            {"License:11", "mailto:support@example.com"},
            {"License:14", "Version "}}
        Private ReadOnly errors As New Dictionary(Of String, String) From {
            {"License:0", "Enter the licence key."},
            {"License:1", "The licence server did not accept the key."},
            {"License:2", "Deactivate the licence on this computer?"},
            {"License:3", "The licence was deactivated. The program restarts now."}}

        Public Function getString(section As String, Optional index As Integer = 0) As String
            Return If(texts.ContainsKey(section & ":" & index), texts(section & ":" & index), "")
        End Function

        Public Function getErrString(section As String, Optional index As Integer = 0) As String
            Return If(errors.ContainsKey(section & ":" & index), errors(section & ":" & index), "")
        End Function
    End Module
End Namespace
