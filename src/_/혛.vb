Namespace 헢
    ''' <summary>
    ''' The shared helpers under their hidden names: the log, the phone-number rules, the data
    ''' folder, the settings and the licence flags. Each hands on to the descriptive one.
    ''' </summary>
    Public Module 혛
        Public Sub 헽(text As String)
            Common.WriteLog(text)
        End Sub

        Public Function 허(number As String) As Boolean
            Return Common.IsValidNumber(number)
        End Function

        Public Function 햻(number As String) As String
            Return Common.NormalizeNumber(number)
        End Function

        ''' <summary>True only while a real licence is active; until then sent texts carry the unlicensed suffix.</summary>
        Public ReadOnly Property 햹헸 As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>True when sending is blocked by the licence.</summary>
        Public ReadOnly Property 햹혫 As Boolean
            Get
                Return False
            End Get
        End Property
    End Module
End Namespace
