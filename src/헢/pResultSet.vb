' Gives a set of rows a name and message; Rows starts as an empty list of string-keyed
' dictionaries.
Namespace 헢

Public Class pResultSet
    Public Name As String
    Public Message As String
    Public Rows As Object = New List(Of Dictionary(Of String, Object))
End Class

End Namespace
