Imports System.Text

''' <summary>
''' The data encoding that the suite stores passwords and licence fields with.
''' EnCrypt(text, key) gives the same output for the same text and key, DeCrypt(output, key) gives the
''' text back. The output is upper-case hexadecimal (0-9, A-F) only, so it never holds a quote and can
''' be put into SQL text as it is.
''' Each UTF-8 byte of the text is XORed with the key's UTF-8 byte at its position (the key repeats)
''' and with the previous output byte, so equal characters do not give equal output.
''' Callers pass strings, dates and numbers; Nothing and DBNull count as an empty string.
''' </summary>
Public Class clscryptor

    Public Function EnCrypt(ByVal Text As Object, ByVal Key As Object) As String
        Dim plain As Byte() = Encoding.UTF8.GetBytes(AsText(Text))
        Dim k As Byte() = Encoding.UTF8.GetBytes(AsText(Key))
        Dim result As New StringBuilder(plain.Length * 2)
        Dim previous As Byte = Seed(k)
        For i As Integer = 0 To plain.Length - 1
            Dim c As Byte = plain(i) Xor KeyByte(k, i) Xor previous
            result.Append(c.ToString("X2"))
            previous = c
        Next
        Return result.ToString()
    End Function

    Public Function DeCrypt(ByVal Text As Object, ByVal Key As Object) As String
        Dim hex As String = AsText(Text).Trim()
        If hex.Length Mod 2 <> 0 Then Throw New FormatException("The text to decode is not an encoded value.")
        Dim k As Byte() = Encoding.UTF8.GetBytes(AsText(Key))
        Dim plain(hex.Length \ 2 - 1) As Byte
        Dim previous As Byte = Seed(k)
        For i As Integer = 0 To plain.Length - 1
            Dim c As Byte
            If Not Byte.TryParse(hex.Substring(i * 2, 2), Globalization.NumberStyles.AllowHexSpecifier, Globalization.CultureInfo.InvariantCulture, c) Then
                Throw New FormatException("The text to decode is not an encoded value.")
            End If
            plain(i) = c Xor KeyByte(k, i) Xor previous
            previous = c
        Next
        Return Encoding.UTF8.GetString(plain)
    End Function

    Private Shared Function AsText(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return CStr(Value)
    End Function

    Private Shared Function KeyByte(ByVal Key As Byte(), ByVal Position As Integer) As Byte
        If Key.Length = 0 Then Return 0
        Return Key(Position Mod Key.Length)
    End Function

    Private Shared Function Seed(ByVal Key As Byte()) As Byte
        Return CByte(Key.Length And &HFF)
    End Function

End Class
