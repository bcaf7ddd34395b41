Namespace PriteTo
Public Class TransparentStatusStrip
    Inherits StatusStrip
    Private Const WM_NCHITTEST As Int32 = &H84
    Private Const HTTRANSPARENT As Int32 = -1
    ''' <summary>
    ''' The base handles the message first, then HTTRANSPARENT overrides its result so clicks fall
    ''' through to the window underneath.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If (m.Msg = WM_NCHITTEST) Then
            m.Result = CType(HTTRANSPARENT, IntPtr)
        End If
    End Sub
End Class
End Namespace
