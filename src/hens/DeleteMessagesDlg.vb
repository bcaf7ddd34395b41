' A confirmation dialog for deleting messages: it shows the system warning icon on load, closes
' with Yes or No as its DialogResult, and keeps RemoveMessages in step with the checkbox.
Namespace hens
Public Class DeleteMessagesDlg

    Dim _removeMessages As Boolean

    Public Sub New()
        MyBase.New()
        ' This default holds until the checkbox raises CheckedChanged; the property is never read
        ' back from the checkbox directly.
        RemoveMessages = True
        InitializeComponent()
    End Sub

    Public Property RemoveMessages As Boolean
        Get
            Return _removeMessages
        End Get
        Set(value As Boolean)
            _removeMessages = value
        End Set
    End Property

    Private Sub DeleteMessagesDlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim icoHandle As IntPtr = NativeMethods.LoadIcon(SystemIconId.Warning)
        If icoHandle <> IntPtr.Zero Then
            IconBox.Image = System.Drawing.Icon.FromHandle(icoHandle).ToBitmap
            ' ToBitmap makes its own copy of the image, so the native icon handle can be released
            ' at once.
            NativeMethods.DestroyIcon(icoHandle)
        End If

    End Sub

    Private Sub Button_No(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub Button_Yes(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub
    Private Sub Checked_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles chkRemoveMessages.CheckedChanged
        RemoveMessages = chkRemoveMessages.Checked
    End Sub

End Class
End Namespace
