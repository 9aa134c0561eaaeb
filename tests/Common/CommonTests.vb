Imports Valvadex.Netstore.Common
Imports Valvadex.Netstore.Common.Extensions

Public Class CoreExtensionsTests

    <Fact>
    Public Sub StringJobs()
        ' Each tag becomes a single space, so the letters around it stay apart.
        Assert.Equal("a b c", "a<b>b</b>c".RemoveHtmlTags())
        ' The text is stripped of tags, accents and punctuation, lowercased, and its spaces are
        ' joined with hyphens.
        Assert.Equal("cafe-com-acucar-2", "Café <b>com</b> açúcar 2!".ConvertToSearchEngineFriendly())
        Assert.Equal("Sao Joao acao", "São João ação".RemoveAccents())
        Assert.Equal("1123456789", "(11) 2345-6789".ExtractNumbers())
        Assert.Equal("cba", "abc".InverseOrder())
        Assert.Equal("Maria", "Maria da Silva".FirstName())
        ' A Nothing string gives an empty string.
        Assert.Equal(String.Empty, CStr(Nothing).RemoveHtmlTags())
        Assert.Equal("a &lt; b", "a &lt; b".EncodeForXml().UnencodeForXml())
        ' Visual Basic strings have no escapes, so the expected text holds a doubled backslash and
        ' a literal backslash-n for the line feed.
        Assert.Equal("C:\\pasta\n", ("C:\pasta" & vbLf).EncodeForJS())
        ' The date string is one day short of thirty years ago, so the birthday has not come yet
        ' and the age is 29.
        Assert.Equal(29, Today.AddYears(-30).AddDays(1).ToString("dd/MM/yyyy").Personage())
    End Sub

    <Fact>
    Public Sub ValidationJobs()
        Assert.True("cliente@loja.com.br".IsValidEmail())
        ' An address without a dotted domain is rejected.
        Assert.False("cliente@loja".IsValidEmail())
        Assert.True("111.444.777-35".IsValidCpf())
        ' The last check digit alone decides the CPF result.
        Assert.False("111.444.777-36".IsValidCpf())
        Assert.True("(011) 1234-5678".IsValidBrazilianPhoneNumber())
        ' Only the form with the area code in parentheses passes.
        Assert.False("11 1234-5678".IsValidBrazilianPhoneNumber())
        Assert.True("4111 1111 1111 1111".IsValidCreditCard())
        ' Spaces between groups pass, but a hyphen mixed in fails.
        Assert.False("4111 1111-1111 1111".IsValidCreditCard())
        Assert.True("union select x".IsSqlInjection())
        Assert.True("12345".IsDigitsOnly())
        Assert.False("12a45".IsDigitsOnly())
    End Sub

End Class

Public Class EncryptionAndHashTests

    <Fact>
    Public Sub EncryptThenDecryptReturnsTheText()
        Dim secret As String = EncryptDecrypt.Encrypt(Config.Key, "cartão 4111")
        Assert.NotEqual("cartão 4111", secret)
        Assert.Equal("cartão 4111", EncryptDecrypt.Decrypt(Config.Key, secret))
        ' Decrypting with a different password throws and does not return garbage.
        Assert.ThrowsAny(Of Security.Cryptography.CryptographicException)(Function() EncryptDecrypt.Decrypt("outra senha", secret))
    End Sub

    <Fact>
    Public Sub KnownInputsGiveTheirDigests()
        Assert.Equal("qZk+NkcGgWq6PiVxeFDCbJzQ2J0=", Hash.SHA1("abc", False))
        Assert.Equal("ungWv48Bz+pBQUDeXa4iI7ADYaOWF3qctBD/YfIAFa0=", Hash.SHA256("abc", False))
        Assert.Equal("kAFQmDzST7DWlj99KOF/cg==", Hash.MD5("abc", False))
        ' EncryptDecrypt.MD5 gives the same Base64 text as Hash.MD5 with hex off.
        Assert.Equal("kAFQmDzST7DWlj99KOF/cg==", EncryptDecrypt.MD5("abc"))
        ' True gives lowercase hex, false gives Base64.
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", Hash.MD5("abc", True))
        ' An empty input gives an empty string and not a digest.
        Assert.Equal(String.Empty, Hash.SHA512(String.Empty, False))
    End Sub

    <Fact>
    Public Sub EachDigestComesInBase64OrInHex()
        Assert.Equal("ywB1P0WjXou1oD1pmsZQBycsMqsO3tFjGotgWkP/W+2AhgcroefMI1i67KE0yCWn", Hash.SHA384("abc", False))
        Assert.Equal("3a81oZNherrMQXNJriBBMRLm+k6JqX6iCp7u5ktV05ohkpkqJ0/BqDa6PCOj/uu9RU1EI2Q86A4qmslPpUyknw==", Hash.SHA512("abc", False))
        Assert.Equal("a9993e364706816aba3e25717850c26c9cd0d89d", Hash.SHA1("abc", True))
        Assert.Equal("ba7816bf8f01cfea414140de5dae2223b00361a396177a9cb410ff61f20015ad", Hash.SHA256("abc", True))
    End Sub

    <Fact>
    Public Sub ShortFormsFollowConfigHexaAndEncoding()
        ' Config is shared by every test, so its values are saved here and restored in Finally.
        Dim hexa = Config.Hexa, encoding = Config.Encoding
        Try
            Config.Hexa = True
            Assert.Equal(Hash.SHA1("abc", True), Hash.SHA1("abc"))
            Assert.Equal(Hash.SHA256("abc", True), Hash.SHA256("abc"))
            Assert.Equal(Hash.SHA384("abc", True), Hash.SHA384("abc"))
            Assert.Equal(Hash.SHA512("abc", True), Hash.SHA512("abc"))
            ' The one-argument forms follow Config.Hexa.
            Assert.Equal("900150983cd24fb0d6963f7d28e17f72", Hash.MD5("abc"))
            Config.Hexa = False
            Assert.Equal("qZk+NkcGgWq6PiVxeFDCbJzQ2J0=", Hash.SHA1("abc"))
            Config.Encoding = Text.Encoding.Unicode
            ' The digest changes because Config.Encoding decides which bytes get hashed.
            Assert.Equal("nwT0GoSFFBYgUOPWjBp6u0QdwrU=", Hash.SHA1("abc"))
        Finally
            Config.Hexa = hexa
            Config.Encoding = encoding
        End Try
    End Sub

    <Fact>
    Public Sub CipherTextDependsOnlyOnPasswordAndText()
        ' The same password and text always give the same ciphertext.
        Assert.Equal(EncryptDecrypt.Encrypt("senha", "pedido 12"), EncryptDecrypt.Encrypt("senha", "pedido 12"))
        Assert.NotEqual(EncryptDecrypt.Encrypt("senha", "pedido 12"), EncryptDecrypt.Encrypt("senha2", "pedido 12"))
        Assert.Equal(String.Empty, EncryptDecrypt.Decrypt("senha", EncryptDecrypt.Encrypt("senha", String.Empty)))
        ' Input that is not Base64 fails with FormatException before any decryption.
        Assert.Throws(Of FormatException)(Function() EncryptDecrypt.Decrypt("senha", "não é base64"))
    End Sub

End Class
