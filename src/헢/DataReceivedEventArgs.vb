' Event arguments that hand a received byte array to event handlers.
Namespace 헢

#Region "TCP"


Public Class DataReceivedEventArgs
    Inherits EventArgs

    Public Data() As Byte
    Sub New(ByVal bytes() As Byte)
        ' Keeps the caller's array reference rather than a copy.
        Data = bytes
    End Sub
End Class


#End Region
End Namespace
