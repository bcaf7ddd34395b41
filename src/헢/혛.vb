Namespace 헢
    ''' <summary>
    ''' The names that the licence checks and the licence's side files use: the log they write to,
    ''' the side files' encryption and the licence flags.
    ''' </summary>
    Public Module 혛
        Public Sub 헽(text As String)
            Common.WriteLog(text)
        End Sub

        ''' <summary>The side files' encryption.</summary>
        Public ReadOnly 햹혬 As New 암호도구(App.ResourceStrings.인증키_암호)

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
