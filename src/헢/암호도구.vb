Imports System.Security.Cryptography
Imports System.Text

Namespace 헢
    ''' <summary>
    ''' Encrypts the program's small side files (the database's time stamp file and the licence
    ''' clock files) the way the licence file is encrypted: AES-ECB, key from the MD5 of a password.
    ''' </summary>
    Public Class 암호도구
        Private ReadOnly cipher As New RijndaelManaged With {.Mode = CipherMode.ECB}

        Public Sub New(password As String)
            Dim key(31) As Byte
            Dim hash = MD5.Create().ComputeHash(Encoding.ASCII.GetBytes(password))
            Array.Copy(hash, 0, key, 0, 16)
            Array.Copy(hash, 0, key, 15, 16)
            cipher.Key = key
        End Sub

        ''' <summary>Encrypts text to Base64.</summary>
        Public Function Encrypt(plain As String) As String
            Dim data = Encoding.UTF8.GetBytes(plain)
            Return Convert.ToBase64String(cipher.CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
        End Function

        ''' <summary>Decrypts Base64 text.</summary>
        Public Function Decrypt(encrypted As String) As String
            Dim data = Convert.FromBase64String(encrypted.Trim())
            Return Encoding.UTF8.GetString(cipher.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
        End Function

        Public Function 평문문자열(encrypted As String) As String
            Return Decrypt(encrypted)
        End Function
    End Class
End Namespace
