' Creates a new 사용자 record or edits an existing one. The caller sets Sid and Category before
' showing the form. A Sid of 0 means a new record; any other value loads that record into the text
' boxes on Load and is updated on save. Saving checks the email, copies the boxes into a fresh 사용자
' and returns OK only when the add or update succeeds.
Namespace 헢
Public Class 사용자직접등록_대화상자
    Inherits System.Windows.Forms.Form
    Private _sid As Integer = 0
    Public Property Sid() As Integer
        Get
            Return _sid
        End Get
        Set(ByVal value As Integer)
            _sid = value
        End Set
    End Property
    Private _category As Integer = 0
    Public Property Category() As Integer
        Get
            Return _category
        End Get
        Set(ByVal value As Integer)
            _category = value
        End Set
    End Property
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The check runs on the normalized txtComment text, while the email address below is
        ' stored from the raw box text.
        If New EmailValidator().IsValidEmail(Common.NormalizeText(Me.txtComment.Text)) = False Then
            MsgBox("유효하지 않은 이메일 주소입니다.", MsgBoxStyle.Exclamation)
            Return
        End If

        Dim Ok As Boolean = False

        Dim newUser As New 사용자
        newUser.사용자이름 = Me.txtName.Text
        newUser.연락처 = Me.txtNumber.Text
        newUser.이메일주소 = Me.txtComment.Text
        newUser.직급 = Me.txtField1.Text
        newUser.부서 = Me.txtField2.Text
        newUser.비고 = Me.txtField3.Text
        ' No box on the form sets Category, so the value comes from the caller and defaults to 0.
        newUser.분류 = Me.Category

        If Me.Sid = 0 Then
            Ok = CBool(newUser.추가())
        Else
            Ok = CBool(newUser.수정(Me.Sid))
        End If

        ' On failure the dialog stays open with the entered values, so the user can correct them
        ' and save again.
        If Ok = False Then
            MsgBox("마지막 입력 상태를 점검하기 바랍니다.", MsgBoxStyle.Exclamation)
            Return
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub 사용자직접등록_대화상자_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.Sid <> 0 Then
            Dim user As New 사용자
            user.가져오기(Me.Sid)

            Me.txtName.Text = user.사용자이름
            Me.txtNumber.Text = user.연락처
            Me.txtComment.Text = user.이메일주소

            Me.txtField1.Text = user.직급
            Me.txtField2.Text = user.부서
            Me.txtField3.Text = user.비고
        End If
    End Sub

End Class
End Namespace
