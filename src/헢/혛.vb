Namespace 헢
    ''' <summary>
    ''' The shared helpers under their hidden names: the log, the phone-number rules, the data
    ''' folder, the settings and the licence flags. Each hands on to the descriptive one.
    ''' </summary>
    Public Module 혛
        Public Sub 헽(text As String)
            Common.WriteLog(text)
        End Sub

        ''' <summary>The data folder, ending in a separator.</summary>
        Public ReadOnly Property 햹헵 As String
            Get
                Return Common.DataFolder
            End Get
        End Property

        ''' <summary>The folder that holds the data folder.</summary>
        Public ReadOnly Property 햹햴 As Object
            Get
                Return IO.Path.GetDirectoryName(Common.DataFolder.TrimEnd(IO.Path.DirectorySeparatorChar))
            End Get
        End Property

        ''' <summary>The side files' encryption.</summary>
        Public ReadOnly 햹혬 As New 암호도구(App.ResourceStrings.인증키_암호)

        Public Function 햹햹(key As String) As Object
            Return Common.ServerConfig(key)
        End Function

        Public Function 허(number As String) As Boolean
            Return Common.IsValidNumber(number)
        End Function

        Public Function 햻(number As String) As String
            Return Common.NormalizeNumber(number)
        End Function

        ''' <summary>True only while the licence manager holds an activated licence; until then sent texts carry the unlicensed suffix.</summary>
        Public ReadOnly Property 햹헸 As Boolean
            Get
                Return web.SoMail.xVariables.License.상태 = 라이선스관리.상태_인증
            End Get
        End Property

        ''' <summary>True when the licence has expired: sending is blocked.</summary>
        Public ReadOnly Property 햹혫 As Boolean
            Get
                Return web.SoMail.xVariables.License.상태 = 라이선스관리.상태_만료
            End Get
        End Property
    End Module
End Namespace
