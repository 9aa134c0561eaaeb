Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Valvadex.Netstore.Common.Extensions

Namespace Extensions

Public Module CoreExtensions

#Region " general purpose methods "

#Region " IsNull "

    ''' <summary>
    ''' Checks if "Me" is a null reference or not.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function IsNull(ByVal source As Object) As Boolean
        Return (source Is Nothing)
    End Function

#End Region  'IsNull

#Region " FormatString "

    ''' <summary>
    ''' Formats the source string at the same way as the VS 2005 String.Format method.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function FormatString(ByVal source As String, ByVal ParamArray args() As Object) As String
        ' Uses the invariant culture, so the output does not depend on the current thread culture.
        Return String.Format(CultureInfo.InvariantCulture, source, args)
    End Function

#End Region ' FormatString

#End Region ' general purpose methods

#Region " string validation methods "

#Region " Match "
    ''' <summary>
    ''' Indicates if a specific value match with a informed pattern.
    ''' </summary>
    ''' <param name="value">The value to be evaluated.</param>
    ''' <param name="pattern">The pattern to be search.</param>
    ''' <returns>
    ''' Returns True if the value match with the pattern. Otherwise False.
    ''' </returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function Match(ByVal value As String, ByVal pattern As String) As Boolean

        ' The pattern is compiled on every call. Nothing as value or pattern throws
        ' ArgumentNullException.
        Dim rx As New Regex(pattern)
        Return rx.IsMatch(value)

    End Function
#End Region ' Match

#Region " IsValidBrazilianPhoneNumber "
    ''' <summary>
    ''' Check if a informed string is a valid Brazilian phone number
    ''' </summary>
    ''' <returns>Returns True if it is valid. Otherwise returns False</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function IsValidBrazilianPhoneNumber(ByVal value As String) As Boolean
        ' Accepts only the exact form (011) 1234-5678: a three-digit area code in parentheses, one
        ' space, four digits, a dash and four digits.
        Dim rx As New Regex( _
    "^([\(]{1}[0-9]{3}[\)]{1}[ ]{1}[0-9]{4}[\-]{1}[0-9]{4})$")
        Return rx.IsMatch(value)
    End Function
#End Region ' IsValidBrazilianPhoneNumber

#Region " IsValidEmail "

    ''' <summary>
    ''' Indicates if a informed e-mail address is valid.
    ''' </summary>
    ''' <param name="value">The e-mail address to be validated.</param>
    ''' <returns>
    ''' Returns True if the e-mail address is valid. Otherwise, returns False.
    ''' </returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function IsValidEmail(ByVal value As String) As Boolean

        ' The domain part must end in a label of 2 to 10 letters, or be a bracketed numeric
        ' address ending in 1 to 3 digits.
        Dim rx As New Regex( _
            "^((\w+)|(\w+[!#$%&'*+-/=?^_`{|}~\w]*\w+))@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,10}|[0-9]{1,3})(\]?)$")

        Return rx.IsMatch(value)

    End Function
#End Region ' IsValidEmail

#End Region ' string validation methods

#Region " type conversion "

#Region " ToInt16 "

    ''' <summary>
    ''' Converts the "Me" string into a integer 16bits (short) number.
    ''' </summary>
    ''' <returns>Returns the converted number on success. Otherwise, returns 0.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function ToInt16(ByVal value As String) As Short

        Dim result As Short = 0

        If Not String.IsNullOrEmpty(value) Then
            ' On a parse failure or overflow TryParse leaves 0 in result. Parsing follows the
            ' current culture.
            Short.TryParse(value, result)
        End If

        Return result

    End Function

#End Region ' ToInt16

#Region " ToInt32 "

    ''' <summary>
    ''' Converts the "Me" string into a integer 32bits number.
    ''' </summary>
    ''' <returns>Returns the converted number on success. Otherwise, returns 0.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function ToInt32(ByVal value As String) As Int32

        Dim result As Int32 = 0

        If Not String.IsNullOrEmpty(value) Then
            ' Out-of-range text such as "3000000000" gives 0, not a clamped value.
            Int32.TryParse(value, result)
        End If

        Return result

    End Function

#End Region  'ToInt32

#Region " ToInt64 "
    ''' <summary>
    ''' Converts the "Me" string into a integer 64bits number.
    ''' </summary>
    ''' <returns>Returns the converted number on success. Otherwise, returns 0.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function ToInt64(ByVal value As String) As Int64

        'initializes the result value
        Dim result As Int64 = 0

        'check if the value is not null or empty
        If Not String.IsNullOrEmpty(value) Then

            'try to convert the value
            Int64.TryParse(value, result)

        End If

        Return result

    End Function

#End Region  'ToInt64

#Region " ToDecimal "
    ''' <summary>
    ''' Converts the "Me" string into a decimal number.
    ''' </summary>
    ''' <returns>Returns the converted number on success. Otherwise, returns 0.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function ToDecimal(ByVal value As String) As Decimal

        'initializes the result value
        Dim result As Decimal = 0

        'check if the value is not null or empty
        If Not String.IsNullOrEmpty(value) Then

            'try to convert the value
            [Decimal].TryParse(value, result)

        End If

        ' The decimal separator follows the current culture, so "1,5" and "1.5" can parse
        ' differently under different cultures.
        Return result

    End Function

#End Region  'ToDecimal

#End Region  'type conversion

#Region " strings manipulation "

#Region " RemoveAccents "

    ''' <summary>
    ''' Removes every diacritical (or accent) character of the "Me" string and leaves only 
    ''' english alphabet, numbers and/or special characters. This method does an "english" approach 
    ''' for the string, so any non-english letter will be removed.
    ''' </summary>
    ''' <returns>Returns the converted string.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function RemoveAccents(ByVal source As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(source) Then
            ' Empty or Nothing gives String.Empty. Otherwise the text is encoded with the
            ' "Cyrillic" code page and read back as ASCII. ASCII decoding turns every byte above
            ' 127 into "?".
            Return String.Empty
        Else

            'convert the string to native Byte array
            ' Mono's "Cyrillic" encoder has no best-fit mapping: marks are split off and dropped first.
            Dim bytes() As Byte = Encoding.GetEncoding("Cyrillic").GetBytes(Regex.Replace(source.Normalize(NormalizationForm.FormD), "\p{Mn}", String.Empty))

            'convert returns the string
            Return Encoding.ASCII.GetString(bytes)

        End If

    End Function

#End Region ' RemoveAccents

#Region " RemoveHtmlTags "

    ''' <summary>
    ''' Removes every html tag of the "Me" string.
    ''' </summary>
    ''' <returns>Returns the converted string.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function RemoveHtmlTags(ByVal source As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(source) Then
            ' Each tag is replaced by a space rather than removed, so the words on either side of
            ' a tag stay apart.
            Return String.Empty
        Else

            'removes the html tags with a Regular Expression and returns
            Return Regex.Replace(source, "<[^>]*>", " ")

        End If

    End Function

#End Region ' RemoveHtmlTags

#Region " ConvertToSearchEngineFriendly "

    ''' <summary>
    ''' Converts and returns the "Me" string in a Search Engine Friendly style.
    ''' </summary>
    ''' <returns>Returns the converted string.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function ConvertToSearchEngineFriendly(ByVal source As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(source) Then
            ' Empty or Nothing gives an empty string. Example: "Blue <b>Shoes</b> 2" becomes
            ' "blue-shoes-2". "@" survives the character filter and is deleted afterwards. Each
            ' "--" pass roughly halves a run of dashes, so runs of up to 16 collapse to one.
            Return String.Empty
        End If

        'first, convert the string to lowercase
        source = CoreExtensions.RemoveAccents(CoreExtensions.RemoveHtmlTags(source.ToLower()))

        'substitute special characters by space character. This allows words that has been concatenated due to some special character
        'in the middle of the text to be separated by a space char.
        source = Regex.Replace(source, "[^\w\@-]", " ").ToLower(CultureInfo.CurrentCulture)

        'replaces the spaces with dashes
        source = Regex.Replace(source.Trim(), "\s{1,}", "-")

        'removes some remaining characters that aren't so friendly
        source = source.Replace("@", "") 'remove the "@" char

        'replace double dashes with simple dashes
        source = source.Replace("--", "-").Replace("--", "-").Replace("--", "-").Replace("--", "-")

        'returns the modified string
        Return source

    End Function

#End Region ' ConvertToSearchEngineFriendly
#Region "InverseOrder"
    ''' <summary>
    '''  Inverses the order of the string given. e.g: abc -> cba
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function InverseOrder(ByVal source As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(source) Then
            Return String.Empty
        Else

            Dim inverseString As String = String.Empty

            ' Mid is 1-based, so the loop runs from the last character down to the first.
            For intCount As Integer = source.Length To 1 Step -1

                inverseString = String.Format(CultureInfo.InvariantCulture, _
                                              "{0}{1}", _
                                              inverseString, _
                                              Mid(source, intCount, 1))

            Next

            Return inverseString

        End If

    End Function
#End Region

#Region "FirstName"
    ''' <summary>
    ''' Gets the first name of the personName string.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function FirstName(ByVal personName As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(personName) Then
            ' Splits on the first space only, so a leading space yields an empty first name.
            Return String.Empty
        Else

            'verify the existance of the space character in the value
            If personName.IndexOf(" ", StringComparison.Ordinal) < 0 Then

                'it's not found, then return the own valur
                Return personName

            Else

                'it's found, then split the value by the space and returns the first name
                Return personName.Split(New Char() {CType(" ", Char)})(0)

            End If

        End If

    End Function
#End Region 'FirstName

#End Region  'strings manipulation

#Region " SecurityClear "

#Region " SecurityClearUserInput "
    ''' <summary>
    ''' Removes dangerous tags and character of a string.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function SecurityClearUserInput(ByVal source As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(source) Then
            ' Tags are stripped before < and > are encoded, so only stray angle brackets outside a
            ' tag end up as &lt; and &gt;.
            Return String.Empty
        Else

            'say that the html are removed
            Return RemoveHtmlTags(source) _
                   .Replace("'", "&apos;") _
                   .Replace("""", "&#x22;") _
                   .Replace("(", "&#x28;") _
                   .Replace(")", "&#x29;") _
                   .Replace("<", "&lt;") _
                   .Replace(">", "&gt;") _
                   .Trim()

        End If

    End Function

    ''' <summary>
    ''' This has no Extension attribute, so it is called as a plain method. It strips tags, then
    ''' deletes the listed characters instead of encoding them.
    ''' </summary>
    Public Function SecurityClearUserInputWithoutEncoding(ByVal source As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(source) Then
            Return String.Empty
        Else

            'say that the html are removed
            Return RemoveHtmlTags(source) _
                   .Replace("--", String.Empty) _
                   .Replace(";", String.Empty) _
                   .Replace("=", String.Empty) _
                   .Replace("(", String.Empty) _
                   .Replace(")", String.Empty) _
                   .Replace("%", String.Empty) _
                   .Replace("|", String.Empty) _
                   .Trim()

        End If

    End Function

#End Region ' SecurityClearUserInput
#Region " SecurityClearSql "
    ''' <summary>
    ''' Removes dangerous characteres to sql.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function SecurityClearSql(ByVal source As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(source) Then
            Return String.Empty
        Else

            ' Single quotes are doubled rather than removed, so it's becomes it''s.
            Return source.Replace("'", "''") _
                   .Replace("""", String.Empty) _
                   .Replace("(", String.Empty) _
                   .Replace(")", String.Empty) _
                   .Replace(";", String.Empty) _
                   .Replace("|", String.Empty) _
                   .Replace("--", String.Empty) _
                   .Replace("%", String.Empty) _
                   .Trim()

        End If

    End Function

#End Region ' SecurityClearSql

#Region " ExtractNumbers "
    ''' <summary>
    ''' Extract only the numbers contained in a string.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function ExtractNumbers(ByVal source As String) As String

        'if the string it's empty, then returns empty
        If String.IsNullOrEmpty(source) Then
            Return String.Empty
        Else

            ' Splits on every non-digit and joins the pieces, so "(11) 2345-6789" gives
            ' "1123456789". \d also matches non-ASCII Unicode digits.
            Dim parts As String() = Regex.Split(source, "[^\d]")
            Return String.Join(Nothing, parts)

        End If

    End Function

#End Region ' ExtractNumbers

#Region " IsSqlInjection "
    ''' <summary>
    ''' Verify if a string is a sql injection
    ''' </summary>
    ''' <returns>Returns True if it is a SQL injection. Otherwise, returns False.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function IsSqlInjection(ByVal value As String) As Boolean

        Dim rx As New Regex( _
            "^(script)|(&lt;)|(&gt;)|(%3c)|(%3e)|(SELECT)\s|(select)\s|(UPDATE)\s|(update)\s|(INSERT)\s|(insert)\s|(DELETE)\s|(delete)\s|(GRANT)\s|(grant)\s|(REVOKE)\s|(revoke)\s|(UNION)\s|(union)\s|(&amp;lt;)|(&amp;gt;)$", RegexOptions.IgnoreCase)

        Return rx.IsMatch(value)

    End Function
#End Region
#Region " IsValidCreditCard "
    ''' <summary>
    ''' Check the pattern of the number informed.
    ''' </summary>
    ''' <returns>Returns True if the card number matches a known card pattern. Otherwise, returns False.</returns>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function IsValidCreditCard(ByVal value As String) As Boolean

        ' One optional space or dash may follow the first four digits, and \1 forces that same
        ' separator into every later gap. Lengths are 14 digits for Diners, 15 for Amex and 16 for
        ' Visa, Mastercard and Discover. No checksum is computed.
        Dim rx As New Regex( _
            "^(?:(?<Visa>4\d{3})|(?<Mastercard>5[1-5]\d{2})|(?<Discover>6011)|(?<DinersClub>(?:3[68]\d{2})|(?:30[0-5]\d))|(?<AmericanExpress>3[47]\d{2}))([ -]?)(?(DinersClub)(?:\d{6}\1\d{4})|(?(AmericanExpress)(?:\d{6}\1\d{5})|(?:\d{4}\1\d{4}\1\d{4})))$")

        Return rx.IsMatch(value)

    End Function
#End Region
#End Region ' SecurityClear

    <System.Runtime.CompilerServices.Extension()> _
    Public Function IPAddressToDecimal(ByVal dottedIPAddress As String) As Double

        'returns 0 if the value is empty
        If String.IsNullOrEmpty(dottedIPAddress) Then
            Return 0.0R
        End If

        'breaks the value in its parts
        Dim ipPart As String() = dottedIPAddress.Split(CChar("."))

        'initializes the decSum value with 0
        Dim decSum As Double = 0.0R

        'copute the new decimal value
        For dotCount As Integer = ipPart.Length - 1 To 0 Step -1
            ' Each part is reduced Mod 256 before it is weighted, so a part of 300 counts as 44.
            decSum = CLng(decSum + (Int32.Parse(ipPart(dotCount), CultureInfo.InvariantCulture) Mod 256) * Math.Pow(256, 3 - dotCount))
        Next

        'returns the ip address as decimal
        Return decSum

    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function DecimalToIPAddress(ByVal decNumber As Double) As String

        Dim ipPart As Object() = {Int(decNumber / 16777216) Mod 256, _
                                  Int(decNumber / 65536) Mod 256, _
                                  Int(decNumber / 256) Mod 256, _
                                  Int(decNumber Mod 256)}

        Return FormatString("{0}.{1}.{2}.{3}", ipPart)

    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function Personage(ByVal personBirthday As String) As Integer

        Dim dtfi As Globalization.DateTimeFormatInfo = New Globalization.DateTimeFormatInfo()
        dtfi.ShortDatePattern = "dd/MM/yyyy"
        ' The year parts are subtracted, and one year is taken off if the birthday has not yet
        ' come this year. Text is read day-first with the dd/MM/yyyy short date pattern, and text
        ' that cannot be parsed throws FormatException.
        Dim birthday As DateTime = DateTime.Parse(personBirthday, dtfi)
        Dim age As Integer = DateTime.Now.Year - birthday.Year
        If DateTime.Now.Date < birthday.Date.AddYears(age) Then age -= 1
        Return age

    End Function

    ''' <summary>
    ''' Checks a Brazilian CPF. Only dots and dashes are stripped, so any other non-digit makes CInt
    ''' throw, and Nothing throws at once. Example: for 111.444.777-35 the first nine digits yield
    ''' check digits 35, so the result is True.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function IsValidCpf(ByVal value As String) As Boolean

        Dim cpfNumber As String = value.Replace(".", String.Empty).Replace("-", String.Empty)

        Dim cpfTemp As String = Mid(cpfNumber, 1, 9)
        Dim cpfLastDigits As String = String.Empty
        Dim cpfSum As String = String.Empty
        Dim cpfMultiplier As Integer = 10
        Dim cpfFinalSum As Integer
        Dim cpfIndex As Integer
        Dim cpfVerification As Integer

        ' First check digit: weights 10 down to 2 over the nine base digits. For 111444777 the sum
        ' is 162, 162 Mod 11 = 8, so the digit is 11 - 8 = 3.
        For cpfIndex = 0 To _
            cpfTemp.ToString.Length - 1 Step 1
            cpfFinalSum += (CInt(cpfTemp.ToString.Chars(cpfIndex).ToString) * cpfMultiplier)
            cpfMultiplier -= 1
        Next cpfIndex

        ' A remainder of 0 or 1 gives check digit 0 instead of 11 or 10, so the digit stays a
        ' single character.
        If (cpfFinalSum Mod 11) < 2 Then
            cpfVerification = 0
        Else
            cpfVerification = 11 - (cpfFinalSum Mod 11)
        End If

        cpfLastDigits = cpfVerification.ToString(CultureInfo.InvariantCulture)
        cpfSum = String.Empty
        ' Resets the sum to 0 before the second pass.
        cpfFinalSum = Nothing
        cpfSum = cpfTemp & cpfLastDigits
        cpfMultiplier = 11

        ' Second check digit: weights 11 down to 2 over the base digits plus the first check
        ' digit. For 1114447773 the sum is 204, 204 Mod 11 = 6, so the digit is 5.
        For cpfIndex = 0 To _
            cpfSum.Length - 1 Step 1
            cpfFinalSum += CInt(cpfSum.Chars(cpfIndex).ToString) * cpfMultiplier
            cpfMultiplier -= 1
        Next cpfIndex

        If cpfFinalSum Mod 11 < 2 Then
            cpfVerification = 0
        Else
            cpfVerification = 11 - (cpfFinalSum Mod 11)
        End If

        cpfLastDigits &= cpfVerification
        ' Everything from the tenth character on must equal the two computed digits, so any extra
        ' trailing characters make the result False.
        Return cpfLastDigits = Mid(cpfNumber, 10, cpfNumber.Length)

    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function EncodeForXml(ByVal value As String) As String
        If Not String.IsNullOrEmpty(value) Then
            ' & is replaced first so the & inside the entities added next is not encoded a second
            ' time.
            value = value.Replace("&", "&amp;")
            value = value _
                            .Replace("'", "&#39;") _
                            .Replace("<", "&lt;") _
                            .Replace(">", "&gt;") _
                            .Replace("""", "&quot;")
        End If
        Return value
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function UnencodeForXml(ByVal value As String) As String

        If Not String.IsNullOrEmpty(value) Then

            ' Reverses the five replacements of EncodeForXml. Nothing or an empty string is
            ' returned unchanged.
            value = value.Replace("&#39;", "'") _
                         .Replace("&lt;", "<") _
                         .Replace("&gt;", ">") _
                         .Replace("&quot;", """")
            value = value.Replace("&amp;", "&")

        End If

        Return value

    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function IsDigitsOnly(ByVal value As String) As Boolean
        ' Nothing throws ArgumentNullException and an empty string returns False. \d also accepts
        ' non-ASCII Unicode digits, not only 0-9.
        Return Regex.IsMatch(value, "^\d+$")
    End Function

    <System.Runtime.CompilerServices.Extension()> _
    Public Function EncodeForJS(ByVal value As String) As String

        ' Quotes are written as the JavaScript hex escapes \x27 and \x22. Nothing throws
        ' NullReferenceException.
        value = value.Replace("\", "\\")
        value = value.Replace("'", "\x27")
        value = value.Replace("""", "\x22")
        value = value.Replace(vbCr, "\r").Replace(vbLf, "\n")

        Return value

    End Function

End Module

End Namespace
