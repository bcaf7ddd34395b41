' A dialog that collects a name and a group for the phone number held in Number, saves them as a
' 사용자 through 추가 and reports the outcome to the caller through DialogResult. Form_Load binds the
' group list from GroupTable.Read and shows Number, so the caller must set Number before showing
' the form.
Namespace 헢
Public Class AddEditContact

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()

    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim dataTable As DataTable = GroupTable.Read

        'data bind combo box
        cbGroup.DataSource = dataTable
        cbGroup.DisplayMember = ResourceStrings.헽헍()
        cbGroup.ValueMember = ResourceStrings.헓()
        ' The first group is preselected so SelectedValue has a value even if the user never opens
        ' the list.
        cbGroup.SelectedIndex = 0

        ' set number to add/edit
        lblNumber.Text = Number

        ' set focus on name textbox 
        txtName.Focus()

    End Sub

    Public Property Number() As String = ResourceStrings.혜()

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        ' A name made only of spaces is rejected, but the untrimmed text is what gets stored.
        If txtName.Text.Trim().Length = 0 Then

            MsgBox("Name is required!", MsgBoxStyle.Exclamation)

            txtName.Focus()

            Exit Sub

        End If

        Dim contact = New 사용자() With {
                .사용자이름 = txtName.Text,
                .연락처 = Number,
                .분류 = cbGroup.SelectedValue
        }

        ' On a failed save the dialog stays open, so the user can retry without retyping.
        If contact.추가() = False Then

            MsgBox("Error Saving Contact", MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        ' The caller receives OK only after 추가 has succeeded.
        Me.DialogResult = DialogResult.OK
        Me.Close()


    End Sub

End Class
End Namespace
