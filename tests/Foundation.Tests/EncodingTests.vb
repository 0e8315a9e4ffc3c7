Imports DotnetEncoding
Imports Xunit

Public Class EncodingTests

    ''' <summary>
    ''' A single instance serves every test; none of them relies on state carried between calls.
    ''' </summary>
    Private ReadOnly crypt As New clscryptor

    ''' <summary>
    ''' The round trips cover apostrophes, a date-like string, non-ASCII letters, empty text and an
    ''' empty key.
    ''' </summary>
    <Theory>
    <InlineData("admin", "KEY-ONEADMIN")>
    <InlineData("O'Brien's pass", "KEY-TWO")>
    <InlineData("15/01/2030 00:00:00", "CALDANIX/VB/PROJ/002ACME")>
    <InlineData("", "KEY")>
    <InlineData("café ünïcode", "")>
    Public Sub DeCrypt_gives_back_the_text_EnCrypt_encoded(ByVal text As String, ByVal key As String)
        Dim encoded As String = crypt.EnCrypt(text, key)
        Assert.Equal(text, crypt.DeCrypt(encoded, key))
    End Sub

    <Fact>
    Public Sub Dates_and_numbers_come_back_as_their_text()
        Dim d As Date = New Date(2030, 1, 15)
        ' A Date argument is turned into its string form before encoding, so CStr of the same date
        ' is what comes back.
        Assert.Equal(CStr(d), crypt.DeCrypt(crypt.EnCrypt(d, "K"), "K"))
        ' Format keeps the leading zero, and as text "00" survives the round trip unchanged.
        Assert.Equal("00", crypt.DeCrypt(crypt.EnCrypt(Format(0, "00"), "K"), "K"))
        Assert.Equal("123456", crypt.DeCrypt(crypt.EnCrypt(123456, "K"), "K"))
    End Sub

    <Fact>
    Public Sub EnCrypt_is_deterministic_and_depends_on_the_key()
        Assert.Equal(crypt.EnCrypt("secret", "KEY1"), crypt.EnCrypt("secret", "KEY1"))
        Assert.NotEqual(crypt.EnCrypt("secret", "KEY1"), crypt.EnCrypt("secret", "KEY2"))
        ' Decoding with a different key must not give back the original text.
        Assert.NotEqual("secret", crypt.DeCrypt(crypt.EnCrypt("secret", "KEY1"), "KEY2"))
    End Sub

    <Fact>
    Public Sub Output_holds_no_quote_even_for_quoted_text()
        For Each text As String In {"'", "''''", "a'b", "x' OR '1'='1", "' "}
            Dim encoded As String = crypt.EnCrypt(text, "'quoted key'")
            Assert.DoesNotContain("'", encoded)
            ' The output is made only of upper-case hex digits, so a quote in the text or the key
            ' can never appear in it.
            Assert.Matches("^[0-9A-F]*$", encoded)
        Next
    End Sub

    <Fact>
    Public Sub Encoding_twice_decodes_twice()
        ' Main encodes its challenge number twice and decodes it twice.
        Dim once As String = crypt.EnCrypt("004711", "KEYACME")
        Dim twice As String = crypt.EnCrypt(once, "KEYACME")
        Assert.Equal("004711", crypt.DeCrypt(crypt.DeCrypt(twice, "KEYACME"), "KEYACME"))
    End Sub

    <Fact>
    Public Sub DeCrypt_refuses_text_that_is_not_an_encoding()
        ' "not hex" contains characters outside hex, and "ABC" has an odd number of digits; both
        ' raise FormatException.
        Assert.Throws(Of FormatException)(Function() crypt.DeCrypt("not hex", "K"))
        Assert.Throws(Of FormatException)(Function() crypt.DeCrypt("ABC", "K"))
    End Sub

End Class
