Imports System.Text

Public Class StringCipher
    ''' <summary>
    ''' XORs the text with the repeated key. Encoding gives the result as Base64 text so that it
    ''' can be stored; decoding takes that text back to the original.
    ''' </summary>
    Public Shared Function XorString(ByVal Text As String, ByVal Key As String, ByVal Decode As Boolean) As String
        If String.IsNullOrEmpty(Text) OrElse String.IsNullOrEmpty(Key) Then Return Text
        Dim Bytes As Byte() = If(Decode, Convert.FromBase64String(Text), Encoding.UTF8.GetBytes(Text))
        Dim KeyBytes As Byte() = Encoding.UTF8.GetBytes(Key)
        For i As Integer = 0 To Bytes.Length - 1
            Bytes(i) = Bytes(i) Xor KeyBytes(i Mod KeyBytes.Length)
        Next
        Return If(Decode, Encoding.UTF8.GetString(Bytes), Convert.ToBase64String(Bytes))
    End Function
End Class
