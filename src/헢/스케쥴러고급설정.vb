' Window whose only behavior is closing itself when its close button is clicked.
Namespace 헢
Public Class 스케쥴러고급설정

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub 스케쥴러고급설정_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
