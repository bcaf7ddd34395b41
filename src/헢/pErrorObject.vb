' Carries a call's outcome as error code, message, source, detail and result, with a version tag;
' the constructor fills the text fields first, then each Assign overload sets one pair or the
' result.
Namespace 헢

Public Class pErrorObject
    Public ErrorCode As String
    Public ErrorMessage As String
    Public Version As String
    Public ErrorSource As String
    Public ErrorDetail As Object
    Public Result As Object

    Public Sub New(Optional ByVal versionText As String = "v1")
        ErrorCode = App.ResourceStrings.혜()
        ErrorMessage = App.ResourceStrings.혜()
        Version = App.ResourceStrings.혜()
        ErrorSource = App.ResourceStrings.혜()
        ' Version always ends as versionText, so it is "v1" unless the caller passes another
        ' value.
        Version = versionText
    End Sub
    Public Overloads Sub Assign(ByVal code As String, Optional ByVal message As String = "")
        ErrorCode = code
        ErrorMessage = message
    End Sub

    Public Overloads Sub Assign(ByVal source As Object, Optional ByVal detail As Object = Nothing)
        ErrorSource = CStr(source)
        ErrorDetail = detail
    End Sub

    Public Overloads Sub Assign(ByVal value As Object)
        Result = value
    End Sub
End Class

End Namespace
