Imports System.Globalization
Imports System.Threading
Imports Xunit

Public Class StringUtilTests

    ''' <summary>
    ''' xUnit runs this constructor before each test. That fixes the thread culture, so separators
    ''' such as "," and "." are predictable.
    ''' </summary>
    Public Sub New()
        ' The amount formatters follow the current culture; the program's amounts use en-US.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Nine digits are hyphenated 3-2-4 for an SSN or 2-7 otherwise, and existing hyphens are
    ''' ignored. Other lengths and non-digits pass through unchanged, and Nothing gives "".
    ''' </summary>
    <Theory>
    <InlineData("123456789", True, "123-45-6789")>
    <InlineData("123-45-6789", False, "12-3456789")>
    <InlineData("12345", True, "12345")>
    <InlineData("AB-CD", True, "AB-CD")>
    <InlineData(Nothing, True, "")>
    Public Sub GetFormattedTaxIdHyphenatesNineDigits(taxId As String, isSsn As Boolean, expected As String)
        Assert.Equal(expected, StringUtil.GetFormattedTaxId(taxId, isSsn))
    End Sub

    ''' <summary>
    ''' The Format methods add a hyphen as soon as the typed text reaches a group boundary. "123"
    ''' becomes "123-", while "1234" is past the boundary and is left alone. ResetSsn strips the
    ''' hyphens again.
    ''' </summary>
    <Theory>
    <InlineData("ShowSsn", "123456789", "123-45-6789")>
    <InlineData("ShowFedId", "123456789", "12-3456789")>
    <InlineData("FormatSsn", "123", "123-")>
    <InlineData("FormatSsn", "123-45", "123-45-")>
    <InlineData("FormatSsn", "1234", "1234")>
    <InlineData("FormatFedId", "12", "12-")>
    <InlineData("ResetSsn", "123-45-6789", "123456789")>
    Public Sub TaxIdDisplayAndTyping(name As String, text As String, expected As String)
        Assert.Equal(expected, Invoke(name, text))
    End Sub

    ''' <summary>
    ''' Punctuation is dropped and ten digits are hyphenated. In "5551234567123", the three digits
    ''' after the first ten become " x 123". Seven digits give "".
    ''' </summary>
    <Theory>
    <InlineData("(555)123-4567", "555-123-4567")>
    <InlineData("5551234567123", "555-123-4567 x 123")>
    <InlineData("555-1234", "")>
    Public Sub ConvertPhoneFormatHyphenatesTenCharactersAndKeepsExtension(phone As String, expected As String)
        Assert.Equal(expected, StringUtil.ConvertPhoneFormat(phone))
    End Sub

    ''' <summary>
    ''' A leading country code 1 is dropped before formatting. A seven-digit number only loses its
    ''' hyphen.
    ''' </summary>
    <Theory>
    <InlineData("1-555-123-4567", "(555) 123-4567")>
    <InlineData("555-1234", "5551234")>
    <InlineData("", "")>
    Public Sub NorthAmericaPhoneNumberFormatsTenDigits(phone As String, expected As String)
        Assert.Equal(expected, StringUtil.NorthAmericaPhoneNumber(phone))
    End Sub

    <Theory>
    <InlineData("12345", "12345-")>
    <InlineData("1234", "1234")>
    Public Sub FormatZipCodeAddsHyphenAfterFiveDigits(zip As String, expected As String)
        Assert.Equal(expected, StringUtil.FormatZipCode(zip))
    End Sub

    ''' <summary>
    ''' A slash is added only when the text is exactly two characters ("12") or five characters
    ''' ("12/31"); "12/3" is left unchanged.
    ''' </summary>
    <Theory>
    <InlineData("12", "12/")>
    <InlineData("12/31", "12/31/")>
    <InlineData("12/3", "12/3")>
    Public Sub FormatDateAddsSlashes(text As String, expected As String)
        Assert.Equal(expected, StringUtil.FormatDate(text))
    End Sub

    ''' <summary>
    ''' Text that cannot be parsed as a number is returned as it is.
    ''' </summary>
    <Theory>
    <InlineData("1234.5", "N2", "1,234.50")>
    <InlineData("abc", "N2", "abc")>
    Public Sub FormatStringToFormattedNumberStringFormatsParsableText(number As String, format As String, expected As String)
        Assert.Equal(expected, StringUtil.FormatStringToFormattedNumberString(number, format))
    End Sub

    ''' <summary>
    ''' IRS amounts have two decimals and no thousands separator.
    ''' </summary>
    <Theory>
    <InlineData("1234.5", "1234.50")>
    <InlineData("", "")>
    Public Sub FormatIrsAmountGivesTwoDecimalsWithoutSeparators(amount As String, expected As String)
        Assert.Equal(expected, StringUtil.FormatIrsAmount(amount))
    End Sub

    ''' <summary>
    ''' Spaces are inserted after the 4th and 8th characters only, so the rest stays joined.
    ''' Whitespace-only input gives "".
    ''' </summary>
    <Theory>
    <InlineData("ABCD1234EFGH5678", "ABCD 1234 EFGH5678")>
    <InlineData("ABCD12", "ABCD 12")>
    <InlineData("ABC", "ABC")>
    <InlineData(" ", "")>
    Public Sub FormatProductKeySplitsFirstTwoGroups(key As String, expected As String)
        Assert.Equal(expected, StringUtil.FormatProductKey(key))
    End Sub

    ''' <summary>
    ''' The same input goes through each method. For example, TrimSymbol keeps only letters, digits
    ''' and spaces, giving "AB Co1 xy", while AlphaNumericOnly also drops the spaces.
    ''' </summary>
    <Theory>
    <InlineData("TrimCharIrs", "A&B, Co.-'#1 xy")>
    <InlineData("TrimCharSsa", "AB, Co.-'#1 xy")>
    <InlineData("TrimChar", "A&B, Co.-'1 x/y")>
    <InlineData("TrimEFile", "A&BCo.#1x_/y")>
    <InlineData("TrimComma", "A&B Co.-'#1 @x_/y")>
    <InlineData("TrimSymbol", "AB Co1 xy")>
    <InlineData("TrimSymbolKeepAmpersand", "A&B Co'1 xy")>
    <InlineData("TrimSymbolKeepHyphen", "AB Co-1 xy")>
    <InlineData("AlphaNumericOnly", "ABCo1xy")>
    <InlineData("NumericOnly", "1")>
    Public Sub TrimFamiliesStripTheirSymbolSets(name As String, expected As String)
        Assert.Equal(expected, Invoke(name, "A&B, Co.-'#1 @x_/y"))
    End Sub

    ''' <summary>
    ''' The last character is incremented, and 9 or z wrap around with a carry. "z9" carries twice:
    ''' 9 becomes 0, z becomes a, and a new leading "1" is added. Empty text gives "1".
    ''' </summary>
    <Theory>
    <InlineData("Az", "Ba")>
    <InlineData("z9", "1a0")>
    <InlineData("ab9", "ac0")>
    <InlineData("", "1")>
    Public Sub IncStringCountsLikeAnOdometer(text As String, expected As String)
        Assert.Equal(expected, StringUtil.IncString(text))
    End Sub

    ''' <summary>
    ''' Empty or zero amounts become the literal SQL text Null. Other amounts lose their thousands
    ''' separator.
    ''' </summary>
    <Theory>
    <InlineData("", "Null")>
    <InlineData("0", "Null")>
    <InlineData("0.00", "Null")>
    <InlineData("1,234.50", "1234.50")>
    Public Sub ValueOrNullGivesSqlNullForEmptyAndZero(text As String, expected As String)
        Assert.Equal(expected, StringUtil.ValueOrNull(text))
    End Sub

    ''' <summary>
    ''' The method is looked up by name and called as a shared method with one string argument.
    ''' </summary>
    Private Shared Function Invoke(name As String, text As String) As String
        Return CStr(GetType(StringUtil).GetMethod(name).Invoke(Nothing, {text}))
    End Function

End Class
