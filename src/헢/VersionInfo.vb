Namespace 헢
    Public NotInheritable Class VersionInfo
        ''' <summary>The assembly's version, as the splash shows it: major.minor.build.</summary>
        Public Shared Function GetVersion() As String
            Return My.Application.Info.Version.ToString(3)
        End Function
    End Class
End Namespace
