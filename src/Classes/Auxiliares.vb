' Helpers that read a hex-digit string from the front and turn pieces of it into bytes,
' timestamps, text and bit strings. ReadHexByte, TakeChars and ReadTimestamp take the string ByRef
' and cut off what they read, so repeated calls walk through it in order. Decode7Bit chains
' ReverseHexPairs, ToBinary and BinaryToInteger to unpack packed 7-bit characters.
Namespace Classes
Public Class Auxiliares

  Public Shared Function ReadHexByte(ByRef pdu As String) As Byte
    'Extrai a parte inicial do Codigo, ou seja o Tipo
    ReadHexByte = Val(App.ResourceStrings.햴헌() & Mid(pdu, 1, 2))
    ' Drops the two digits just read, so the next call starts at the following pair.
    pdu = Mid(pdu, 3)
    Return ReadHexByte
  End Function

  Public Shared Function TakeChars(ByRef pdu As String, count As Integer) As String
    TakeChars = Mid(pdu, 1, count)
    ' Mid with a start past the end yields nothing, so asking for more characters than remain
    ' leaves pdu empty.
    pdu = Mid(pdu, count + 1)
  End Function

  Public Shared Function ReadTimestamp(ByRef pdu As String) As DateTime
    Dim year As Integer
    Dim month As Integer
    Dim day As Integer
    Dim hour As Integer
    Dim minute As Integer
    Dim second As Integer
    Dim timeZone As Integer
    Dim pair As String

    ' Each field is two digits stored swapped, so "52" reads as 25 and, for the year, gives 2025.
    pair = TakeChars(pdu, 2)
    year = Val(SwapPair(pair)) + 2000

    pair = TakeChars(pdu, 2)
    month = Val(SwapPair(pair))

    pair = TakeChars(pdu, 2)
    day = Val(SwapPair(pair))

    pair = TakeChars(pdu, 2)
    hour = Val(SwapPair(pair))

    pair = TakeChars(pdu, 2)
    minute = Val(SwapPair(pair))

    pair = TakeChars(pdu, 2)
    second = Val(SwapPair(pair))

    pair = TakeChars(pdu, 2)
    ' The seventh pair is still consumed, so pdu moves past the whole 14-digit timestamp.
    timeZone = Val(SwapPair(pair))
    Return New DateTime(year, month, day, hour, minute, second)
  End Function

  ''' <summary>
  ''' Needs at least two characters; any beyond the second are dropped.
  ''' </summary>
  Public Shared Function SwapPair(ByRef pair As String) As String
    Dim chars() As Char = pair.ToCharArray
    Dim temp As Char
    temp = chars(0)
    chars(0) = chars(1)
    chars(1) = temp
    Return (chars(0) & chars(1)).ToString()
  End Function

  Public Shared Function SwapNibbles(ByRef hex As String) As String
    'Converts Nibble-Swapped HexString into String.
    Dim chars() As Char = hex.ToCharArray
    Dim i As Integer
    Dim result As String

    result = App.ResourceStrings.혜()

    ' Steps through pairs, so the input must have an even length or chars(i + 1) falls out of
    ' range.
    For i = 0 To chars.GetUpperBound(0) Step 2
      result &= SwapPair((chars(i) & chars(i + 1)))
    Next i

    ' If the text from the resource string occurs anywhere in the result, the last character is
    ' cut off.
    If InStr(result, App.ResourceStrings.햴혧()) <> 0 Then
      result = Mid(result, 1, result.Length - 1)
    End If

    Return result
  End Function

  Public Shared Function DecodeUcs2(ByVal peca As String) As String
    Dim AUX As String = App.ResourceStrings.혜()
    Dim contador As Integer
    Dim array_aux() As String = New String(peca.Length / 4) {}
    ' Each four digits are one UTF-16 code unit, parsed by Val with the resource-string prefix and
    ' turned into a character by ChrW.
    For contador = 0 To peca.Length \ 4 - 1 'separando em grupos de 4 digitos
      Dim array_de_char() As Char
      array_de_char = peca.ToCharArray(contador * 4, 4)
      array_aux(contador) = App.ResourceStrings.햴헌() & New String(array_de_char)
      array_aux(contador) = ChrW(Val(array_aux(contador)))
      AUX &= array_aux(contador)
    Next
    Return AUX
  End Function

  Public Shared Function ReverseHexPairs(ByVal peca As String) As String
    Dim builder As New System.Text.StringBuilder
    ' Takes pairs from the end, so "A1B2C3" becomes "C3B2A1"; with an odd length the first digit
    ' is skipped.
    For i As Integer = peca.Length - 2 To 0 Step -2
      builder.Append(peca.Substring(i, 2))
    Next
    Return builder.ToString
  End Function

  Public Shared Function ToBinary(ByVal value As Byte) As String
    Dim temp As String
    Dim resulto As Byte

    temp = App.ResourceStrings.혜()
    resulto = value

    Do
      temp = resulto Mod 2 & temp
      ' Stops once the quotient is a single bit; 5 gives 1, 0, 1, so "101" is padded to
      ' "00000101".
      If resulto = 1 Or resulto = 0 Then
        Exit Do
      End If
      resulto = resulto \ 2
    Loop

    temp = temp.PadLeft(8, "0"c)
    Return temp
  End Function

  Public Shared Function BinaryToInteger(ByVal binary As String) As Integer
    Dim total_decimal As Integer
    For i As Integer = 0 To binary.Length - 1
      ' The rightmost digit has weight 2^0, so "101" gives 4 + 0 + 1 = 5.
      total_decimal += Val(binary.Substring(binary.Length - i - 1, 1)) * 2 ^ i
    Next
    Return total_decimal
  End Function

  Public Shared Function HexToBytes(ByVal hex As String)
    Dim aux As New List(Of Byte)
    For i As Integer = 0 To hex.Length() / 2 - 1
      aux.Add(Convert.ToByte(hex.Substring(i * 2, 2), 16))
    Next
    Return aux.ToArray()
  End Function

  Public Shared Function Decode7Bit(ByVal term As String, ByVal tipo As Integer) As String
    Dim aux As String = ReverseHexPairs(term) 'convertendo o tamanho para a ordernar
    Dim bin As String = App.ResourceStrings.혜() 'recebera a ordem em binario
    Dim final As String = App.ResourceStrings.혜() 'recebera o tamanho reduzido
    Dim contador As Integer
    Dim valor As Integer
    ' With the bytes reversed, the first packed byte's bits end up at the right end of bin.
    For contador = 0 To aux.Length - 1 Step 2
      bin &= ToBinary(CByte(Val(App.ResourceStrings.햴헌() & aux.Substring(contador, 2))))
    Next
    For contador = 1 To tipo
      ' Character k is the 7 bits ending k*7 from the right; tipo gives the count, and a zero
      ' value is turned into 64.
      valor = BinaryToInteger(bin.Substring(bin.Length - contador * 7, 7))
      If valor = 0 Then
        valor = 64
      End If
      final &= ChrW(valor) 'voltando para letra
    Next
    Return final
  End Function

End Class


End Namespace
