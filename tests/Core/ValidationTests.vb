Imports Valvadex.Netstore.Core

Public Class DocumentAndCardValidationTests

    <Fact>
    Public Sub CpfAndCnpjCheckDigitsAreVerified()
        ' Under the standard CPF rule, the first nine digits 111444777 with weights 10 down to 2
        ' sum to 162; 162 mod 11 is 8, and 11 - 8 gives 3. The same step over ten digits with
        ' weights 11 to 2 gives 5, hence 35.
        Assert.True(Utilities.ValidateCpf("11144477735"))
        Assert.True(Utilities.ValidateCpf("98765432100"))
        ' Changing either check digit is caught.
        Assert.False(Utilities.ValidateCpf("11144477725"))
        Assert.False(Utilities.ValidateCpf("11144477734"))
        ' Eleven equal digits pass the check-digit arithmetic, since both digits come out 1, yet
        ' they are refused. Formatted input and Nothing are refused too, so only bare digits are
        ' accepted.
        For Each refused In {"11111111111", "111.444.777-35", Nothing}
            Assert.False(Utilities.ValidateCpf(refused))
        Next

        ' For 112223330001 the weights 5,4,3,2,9,8,7,6,5,4,3,2 sum to 102. 102 mod 11 is 3, so the
        ' first check digit is 11 - 3 = 8, and the second, over 13 digits, comes out 1.
        Assert.True(Utilities.ValidateCnpj("11222333000181"))
        Assert.True(Utilities.ValidateCnpj("00000000019100"))
        Assert.False(Utilities.ValidateCnpj("11222333000191"))
        Assert.False(Utilities.ValidateCnpj("11222333000182"))
        ' All zeros are refused even though their check digits would both be 0.
        For Each refused In {"00000000000000", "11.222.333/0001-81", Nothing}
            Assert.False(Utilities.ValidateCnpj(refused))
        Next
    End Sub

    <Fact>
    Public Sub EachCardTypeAcceptsItsNumbers()
        ' Every number here must give 0. Spaces inside a number are accepted, and some types take
        ' more than one prefix or length.
        Dim valid As New Dictionary(Of String, String()) From {
            {"VI", {"4111 1111 1111 1111"}}, {"MA", {"5555555555554444"}}, {"AM", {"378282246310005"}},
            {"DC", {"30569309025904", "30400000000006"}}, {"DI", {"36000000000008"}}, {"DS", {"6011111111111117"}},
            {"EN", {"201400000000009"}}, {"JC", {"3530111333300000", "213100000000001"}}, {"HY", {"6062821228123"}}}
        For Each card In valid
            For Each number In card.Value
                Assert.True(0 = Utilities.ValidateCreditCard(number, card.Key), card.Key & " " & number)
            Next
        Next
    End Sub

    <Fact>
    Public Sub EachCardFailureHasItsCode()
        ' A lower-case type code gives 4 even with a valid number.
        Assert.Equal(4, Utilities.ValidateCreditCard("4111111111111111", "vi"))
        ' Fifteen digits is a wrong length for VI and gives 2.
        Assert.Equal(2, Utilities.ValidateCreditCard("411111111111111", "VI"))
        ' A prefix not belonging to the type gives 1.
        Assert.Equal(1, Utilities.ValidateCreditCard("5611111111111117", "MA"))
        ' A failed check digit gives 3, whether the last digit or an inner one is changed.
        Assert.Equal(3, Utilities.ValidateCreditCard("4111111111111112", "VI"))
        Assert.Equal(3, Utilities.ValidateCreditCard("6062821218123", "HY"))
    End Sub

    <Fact>
    Public Sub CardDateIsValidUntilTheEndOfItsMonth()
        Dim nextMonth = Today.AddMonths(1)
        ' The current month still counts as valid, and months are accepted with or without a
        ' leading zero.
        Assert.True(Utilities.ValidateCreditCardDate(Today.Month.ToString(), Today.Year.ToString()))
        Dim lastMonth = Today.AddMonths(-1)
        Assert.True(Utilities.ValidateCreditCardDate(nextMonth.Month.ToString(), nextMonth.Year.ToString()))
        Assert.False(Utilities.ValidateCreditCardDate(lastMonth.Month.ToString("00"), lastMonth.Year.ToString()))
        ' Month 13 throws rather than returning False.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() Utilities.ValidateCreditCardDate("13", "2030"))
    End Sub

End Class

Public Class FormattingTests

    <Fact>
    Public Sub InstalmentsKeepTheMinimumAndRoundDown()
        ' The currency symbol and decimal separator depend on the culture, so pt-BR is set here
        ' and restored in Finally.
        Dim previous = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-BR")
        Try
            ' With a minimum instalment of 60, 250 / 60 is 4.16, so at most 4 instalments of 62,50
            ' are offered, fewer than the 10 allowed.
            Assert.Equal("<div><b>ou 4X de R$ 62,50</b></div>", Utilities.FormatParcelsWithoutTax(250D, 10, 60D))
            ' With no minimum, 100 / 3 = 33.333... is shown as 33,33, rounded down.
            Assert.Equal("<div><b>ou 3X de R$ 33,33</b></div>", Utilities.FormatParcelsWithoutTax(100D, 3, 0D))
            ' A total below the minimum instalment, or a zero total, gives no text.
            Assert.Equal("", Utilities.FormatParcelsWithoutTax(50D, 10, 30D))
            Assert.Equal("", Utilities.FormatParcelsWithoutTax(0D, 10, 60D))
        Finally
            Thread.CurrentThread.CurrentCulture = previous
        End Try
    End Sub

    <Fact>
    Public Sub SoundexAndCharacterFilters()
        Assert.Equal("R163", Utilities.SoundexCode("Robert"))
        ' In Tymczak, c and z share code 2 and merge, and k adds another 2, giving T522. In O'Hara
        ' the apostrophe is skipped and zeros pad the code to four characters.
        Assert.Equal("T522", Utilities.SoundexCode("Tymczak"))
        Assert.Equal("O600", Utilities.SoundexCode("O'Hara"))
        ' Input with no letters, or Nothing, gives an empty code.
        Assert.Equal("", Utilities.SoundexCode("123"))
        Assert.Equal("", Utilities.SoundexCode(Nothing))

        ' Accented letters, digits, the space and the hyphen are dropped, leaving A, a and b.
        Assert.Equal("Aab", Utilities.AlphaOnly("Açaí 12-b"))
        ' "0-9" keeps digits only, a leading ! keeps everything else, and an empty pattern keeps
        ' nothing.
        Assert.Equal("1123456789", Utilities.FilterInclude("(11) 2345-6789", "0-9"))
        Assert.Equal("() -", Utilities.FilterInclude("(11) 2345-6789", "!0-9"))
        Assert.Equal("", Utilities.FilterInclude("abc", ""))
    End Sub

    <Fact>
    Public Sub FreeShippingIconShowsOnlyInsideItsRule()
        Web.Context()
        ' Only the dates, icon file and price vary; the threshold 100 and the "<br />" prefix stay
        ' fixed.
        Dim check = Function(ini As Date, fim As Date, icone As String, preco As Decimal) Utilities.FreteGratisCheck(ini, fim, icone, 100D, preco, "<br />", "")
        ' Within the dates, a price equal to the threshold qualifies, and the prefix is followed
        ' by an image under /images/geral/.
        Assert.Equal("<br /><img src=""/images/geral/frete.gif"" alt="""" class=""pvFrete"" />", check(Now.AddDays(-1), Now.AddDays(1), "frete.gif", 100D))
        ' A price one cent below the threshold, a period already over, or a blank icon name each
        ' give nothing.
        Assert.Equal("", check(Now.AddDays(-1), Now.AddDays(1), "frete.gif", 99.99D))
        Assert.Equal("", check(Now.AddDays(-2), Now.AddDays(-1), "frete.gif", 100D))
        Assert.Equal("", check(Now.AddDays(-1), Now.AddDays(1), " ", 100D))
    End Sub

    <Fact>
    Public Sub SignatureIsCutIntoRowsOfEightCells()
        ' The 72 characters make nine 8-character cells; after the eighth cell the row is closed
        ' and a new one opened.
        Dim sixtyFour = New String("A"c, 56) & "BBBBBBBB"
        Dim cells = Utilities.FormataAssinatura(sixtyFour & "CCCCCCCC")
        Assert.Equal(String.Concat(Enumerable.Repeat("<td class=""sps"">AAAAAAAA</td>", 7)) & "<td class=""sps"">BBBBBBBB</td></tr><tr><td class=""sps"">CCCCCCCC</td>", cells)
        ' A length that isn't a multiple of 8 throws.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() Utilities.FormataAssinatura("123456789012"))
    End Sub

    <Fact>
    Public Sub KomerciCodeIsBuiltFromAffiliationTotalAndAddress()
        ' The code is two parts joined by a dash. The second part starts with the digit count of
        ' the first number, followed by the factor as two digits.
        Dim code = Utilities.KomerciGeraCodigo("1000", "123,45", "192.168.0.1").Split("-"c)
        ' Skips the length digit; this works only while the first number has fewer than 10 digits.
        Dim fato = Integer.Parse(code(1).Substring(1))
        Assert.InRange(fato, 2, 63)
        Dim modu = (fato * 1000).ToString()
        ' For example, with factor 2, modu is 2000, 123 + 2 = 125 and 2 + 11 = 13. The first part
        ' is then 200012513 and the second is 402.
        Assert.Equal(modu & (123 + fato) & (fato + 11), code(0))
        Assert.Equal(modu.Length & fato.ToString("00"), code(1))
    End Sub

End Class
