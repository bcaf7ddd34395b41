Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace PriteTo
Public Class EmailValidator
    Private invalid As Boolean = False
    Public Function IsValidEmail(address As String) As Boolean
        ' DomainMapper sets this flag during Replace, so it must be cleared on every call.
        Me.invalid = False
        If String.IsNullOrEmpty(address) Then
            Return False
        End If
        Try
            ' The domain part is converted to its IDN ASCII form before the pattern check; a
            ' timeout counts as invalid.
            address = Regex.Replace(address, App.ResourceStrings.DomainPattern(), AddressOf DomainMapper, RegexOptions.None, TimeSpan.FromMilliseconds(200))
        Catch ex As RegexMatchTimeoutException
            Return False
        End Try
        If Me.invalid Then
            Return False
        End If
        Try
            Return Regex.IsMatch(address, App.ResourceStrings.EmailPattern(), RegexOptions.IgnoreCase, TimeSpan.FromMilliseconds(250))
        Catch ex As RegexMatchTimeoutException
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Group 1 is kept unchanged and group 2 goes through IdnMapping; a failed conversion flags the
    ''' whole address invalid.
    ''' </summary>
    Private Function DomainMapper(match As Match) As String
        Dim mapping As New IdnMapping()
        Dim ascii As String = match.Groups(2).Value
        Try
            ascii = mapping.GetAscii(ascii)
        Catch ex As ArgumentException
            Me.invalid = True
        End Try
        Return (match.Groups(1).Value + ascii)
    End Function
End Class
End Namespace
