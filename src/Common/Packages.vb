Namespace Common
    ''' <summary>A JSON answer of the HTTP API: named values, and the payload under the package's name.</summary>
    Public Class HttpPackage
        Inherits Dictionary(Of String, Object)
        Private ReadOnly payloadName As String

        Public Sub New(name As String)
            payloadName = name
        End Sub

        Public Sub Put(key As String, value As Object)
            Me(key) = value
        End Sub

        Public Sub Put(table As DataTable)
            Me(payloadName) = table
        End Sub

        Public Sub Put(values As Dictionary(Of String, Integer))
            Me(payloadName) = values
        End Sub
    End Class

    ''' <summary>The answer that lists the receivers a send request was refused for.</summary>
    Public Class AckPackage
        Public Property Code As String
        Public Property Message As String
        Public Property Items As New List(Of Object)
    End Class

    ''' <summary>The answer that lists the messages a send request queued.</summary>
    Public Class SendPackage
        Public Property Items As New List(Of Object)
        Public Property Count As Integer
    End Class
End Namespace
