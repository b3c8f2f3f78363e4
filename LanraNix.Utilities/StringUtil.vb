' Collects stateless text helpers used around tax forms: formatting tax ids, SSNs, phone numbers,
' amounts and product keys, stripping characters before output, and a few conversions. Most
' functions work only on their argument. GetFormattedTaxId calls GetLeft, which calls GetLeft2.
' IncString calls IncChr once per character from the right while a carry remains. The Trim
' functions share one loop shape and differ only in which characters their achStrip list removes.
Imports System.Text
Imports System.Text.RegularExpressions


Public Module StringUtil
    'Synopsis
    'StringUtil.vb (Standard Module)
    '#####################################################################
    'Stores all utility functions for our application.

    ''' ---------------------------------------------------
    ''' Declarations
    ''' ---------------------------------------------------

    Public Const SingleQuotes As String = "'"
    ''' <summary>
    ''' Holds one double-quote character, since a doubled quote inside a VB literal stands for one.
    ''' </summary>
    Public Const DoubleQuotes As String = """"
    Public RetVar As MsgBoxResult
    ''' <summary>
    ''' Has the same one-apostrophe value as SingleQuotes; DoubleQuote and SingleQuote use this
    ''' name.
    ''' </summary>
    Public Const Q As String = "'"
    ''' ---------------------------------------------------
    ''' GetFormattedTaxId
    ''' ---------------------------------------------------
    Public Function GetFormattedTaxId(taxId As String, isTaxIdSsn As Boolean) As String
        Dim formattedTaxId As String = String.Empty
        ' Strips dashes and keeps at most nine characters, so already dashed input is reformatted
        ' from its digits. A Nothing taxId becomes empty here and ends up returning empty.
        Dim unFormattedTaxId As String = GetLeft(If(taxId, String.Empty).Replace("-", ""), 9)
        Dim num As Integer
        ' Any nine digits fit in Integer, so nine-digit text always parses. With isTaxIdSsn True,
        ' '123456789' becomes '123-456789' after the first Insert, then '123-45-6789', because
        ' index 6 counts the dash already added; with False, it becomes '12-3456789'. Fewer
        ' digits, such as '12345', come back undashed.
        If Integer.TryParse(unFormattedTaxId, num) Then
            If unFormattedTaxId.Length < 9 Then
                formattedTaxId = unFormattedTaxId
            Else
                If isTaxIdSsn Then
                    formattedTaxId = unFormattedTaxId.Insert(3, "-").Insert(6, "-")
                Else
                    formattedTaxId = unFormattedTaxId.Insert(2, "-")
                End If
            End If
        Else
            ' Text that fails the Integer parse but passes IsNumeric, such as '12.5', returns
            ' empty; other text, such as letters, is returned exactly as passed, dashes included.
            If Not String.IsNullOrEmpty(taxId) AndAlso Not IsNumeric(unFormattedTaxId) Then
                formattedTaxId = taxId
            End If
        End If
        Return formattedTaxId
    End Function

    ''' ---------------------------------------------------
    ''' Numberic String format
    ''' ---------------------------------------------------
    Public Function FormatStringToFormattedNumberString(numberToFormat As String, stringFormat As String) As String
        Dim formattedNumber As String
        Dim number As Decimal
        ' Parses with the current culture; unparsable text is returned unchanged instead of
        ' raising, so stringFormat applies only to valid numbers.
        If Decimal.TryParse(numberToFormat, number) Then
            formattedNumber = number.ToString(stringFormat)
        Else
            formattedNumber = numberToFormat
        End If
        Return formattedNumber
    End Function
    ''' ---------------------------------------------------
    ''' GetRight
    ''' ---------------------------------------------------

    Public Function GetRight(value As String, length As Integer) As String

        Dim strWork As String = ""

        If length < 1 Then Return strWork

        ' Starts at value.Length - length, so length must not exceed the string's length or
        ' Substring throws. A length below 1 has already returned empty without touching value.
        strWork = value.Substring(value.Length - length)

        Return strWork

    End Function

    ''' ---------------------------------------------------
    ''' GetLeft
    ''' ---------------------------------------------------
    Public Function GetLeft2(value As String, length As Integer) As String
        ' Clamps length so asking for too many characters returns the whole string; a negative
        ' length still reaches Substring, which throws.
        If length > value.Length Then
            length = value.Length
        End If
        Return value.Substring(0, length)
    End Function
    Public Function GetLeft(value As Object, length As Integer) As String
        Dim strWork As String
        ' Only Double and String are read. Any other type, such as an Integer, fails TryCast, so
        ' GetLeft(12345, 2) returns empty rather than '12'.
        If TypeOf value Is Double Then
            strWork = value.ToString()
        Else
            strWork = TryCast(value, String)
        End If

        If IsNothing(strWork) Then Return String.Empty

        Return GetLeft2(strWork, length)

    End Function
    Public Function ConvertPhoneFormat(ByVal strIn As String) As String
        Dim strOut As String = String.Empty
        ' Only dashes and parentheses are removed; spaces and other characters stay and count
        ' toward the length checks below.
        Dim achStrip() As Char = "-()".ToCharArray()
        ' remove the dashes, parens
        Dim strWork As New StringBuilder
        For Each ch As Char In strIn
            If Array.IndexOf(achStrip, ch) = -1 Then
                strWork.Append(ch)
            End If
        Next
        strIn = strWork.ToString
        ' Ten characters give '123-456-7890'. More than ten put the rest after ' x ', so
        ' '1234567890123' gives '123-456-7890 x 123'. Fewer than ten return empty.
        If strIn.Length = 10 Then
            strOut = strIn.Substring(0, 3) & "-" & strIn.Substring(3, 3) & "-" & strIn.Substring(6, 4)
        ElseIf strIn.Length > 10 Then
            strOut = strIn.Substring(0, 3) & "-" & strIn.Substring(3, 3) & "-" & strIn.Substring(6, 4) & " x " & strIn.Substring(10)
        End If
        Return strOut
    End Function
    ''' <summary>
    ''' Returns a string in the (123) 456-7890 format given a string of digits.
    ''' If the input value is null or empty, an empty string is returned; if it
    ''' does not end up being 10 digits, the stripped digits are returned.
    ''' </summary>
    ''' <param name="value">The phone number, as a string with no formatting.</param>
    ''' <returns></returns>
    Public Function NorthAmericaPhoneNumber(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return String.Empty
        ' first, strip anything but digits
        value = New Regex("\D").Replace(value, String.Empty)
        ' strip leading 1 (country code)
        value = value.TrimStart("1"c)
        ' if we have 10 digits, format the string... else, return the digits
        If value.Length = 10 Then value = String.Format("({0}) {1}-{2}", value.Substring(0, 3), value.Substring(3, 3), value.Substring(6))
        ' For example, '1 (234) 567-8901' strips to '12345678901'; TrimStart removes every leading
        ' 1, giving '2345678901', which is then formatted as '(234) 567-8901'.
        Return value
    End Function
    ''' ---------------------------------------------------
    ''' FormatZipCode
    ''' ---------------------------------------------------
    Public Function FormatZipCode(ByVal strIn As String) As String
        ' Only exactly five characters gain a trailing dash ('12345' becomes '12345-'); other
        ' lengths pass through unchanged.
        If strIn.Length = 5 Then
            strIn = strIn & "-"
        End If
        Return strIn
    End Function
    ''' ---------------------------------------------------
    ''' FormatDate
    ''' ---------------------------------------------------
    Public Function FormatDate(ByVal strIn As String) As String
        ' Adds at most one slash per call, after exactly two or five characters: '12' becomes
        ' '12/' and '12/34' becomes '12/34/'.
        If strIn.Length = 2 Then
            strIn = strIn & "/"
        ElseIf strIn.Length = 5 Then
            strIn = strIn & "/"
        End If
        Return strIn
    End Function
    ''' ---------------------------------------------------
    ''' FormatSsn
    ''' ---------------------------------------------------
    Public Function FormatSsn(ByVal strIn As String) As String
        ' Works the same way with dashes at lengths 3 and 6: '123' becomes '123-' and '123-45'
        ' becomes '123-45-'.
        If strIn.Length = 3 Then
            strIn = strIn & "-"
        ElseIf strIn.Length = 6 Then
            strIn = strIn & "-"
        End If
        Return strIn
    End Function
    ''' ---------------------------------------------------
    ''' CorrectFormatSsn
    ''' ---------------------------------------------------
    Public Function CorrectFormatSsn(ByVal strIn As String) As String
        ' To fix problem with ssn changing to day of month after upgrade from SQLite vs Access
        Dim retSsn As String = strIn
        Dim newDel As String = "-"
        ' Slash is checked first, so '123/45.6789' becomes '123-45.6789'; text with neither
        ' separator is returned as given.
        Dim oldDel As String = If(InStr(strIn, "/") > 0, "/", If(InStr(strIn, ".") > 0, ".", ""))

        CorrectFormatSsn = strIn

        ' Len of Nothing is 0, so Nothing or empty input exits here and returns the value just
        ' assigned to the function name.
        If Len(strIn) = 0 Then Exit Function

        If oldDel = "/" Then
            retSsn = Replace(strIn, oldDel, newDel)
        ElseIf oldDel = "." Then
            retSsn = Replace(strIn, oldDel, newDel)
        End If
        Return retSsn
    End Function


    ''' ---------------------------------------------------
    ''' FormatFedId
    ''' ---------------------------------------------------
    Public Function FormatFedId(ByVal strIn As String) As String
        If strIn.Length = 2 Then
            strIn = strIn & "-"
        End If
        Return strIn
    End Function
    ''' ---------------------------------------------------
    ' FUNCTION:    FormatIrsAmount
    ' PURPOSE:     This function formats a value for IRS Transmittal.
    ''' ---------------------------------------------------
    Public Function FormatIrsAmount(ByVal strIn As String) As String

        ' IsNumeric accepts grouping commas and the format has none, so '1,234.5' becomes
        ' '1234.50' and '.5' becomes '0.50'; non-numeric text is returned unchanged.
        If IsNumeric(strIn) Then strIn = Format(CDec(strIn), "#########0.00")
        Return strIn

    End Function
    ''' ---------------------------------------------------
    ''' Remove Non Alphanumeric Characters
    ''' ---------------------------------------------------
    Public Function AlphaNumericOnly(ByVal strIn As String) As String
        ' Only ASCII letters and digits survive; accented letters, spaces and punctuation are
        ' removed.
        Return Regex.Replace(strIn, "[^0-9a-zA-Z]", "")
    End Function

    ''' ---------------------------------------------------
    ''' Remove all characters except numbers
    ''' ---------------------------------------------------
    Public Function NumericOnly(ByVal strIn As String) As String
        Return Regex.Replace(strIn, "[^0-9]", "")
    End Function

    ''' <summary>
    ''' Splits the product key into groups of four characters separated by spaces
    ''' </summary>
    ''' <param name="strIn"></param>
    ''' <returns>formatted product key</returns>
    Public Function FormatProductKey(ByRef strIn As String) As String
        Dim formattedString As String = String.Empty
        ' Only the first two four-character groups are split off; everything from index 8 stays
        ' together, so a sixteen-character key gives 'ABCD EFGH IJKLMNOP'. Five to eight
        ' characters split once ('ABCDEF' becomes 'ABCD EF'), shorter keys come back as is, and
        ' blank input gives empty.
        If Not String.IsNullOrWhiteSpace(strIn) Then
            If strIn.Length >= 9 Then
                formattedString = strIn.Substring(0, 4) & " " & strIn.Substring(4, 4) & " " & strIn.Substring(8, strIn.Length - 8)
            ElseIf strIn.Length >= 5 Then
                formattedString = strIn.Substring(0, 4) & " " & strIn.Substring(4, strIn.Length - 4)
            Else
                formattedString = strIn.Substring(0, strIn.Length)
            End If
        End If
        Return formattedString
    End Function

    ''' ---------------------------------------------------
    ''' Format TaxId to SS-SSSSSSS
    ''' ---------------------------------------------------
    Public Function ShowFedId(ByVal strIn As String) As String
        ' Takes the first two and the last seven characters, so both '123456789' and '12-3456789'
        ' give '12-3456789'.
        Return strIn.Substring(0, 2) & "-" & strIn.Substring(strIn.Length - 7, 7)
    End Function
    ''' ---------------------------------------------------
    ''' Format TaxId to SSS-SS-SSSS
    ''' ---------------------------------------------------
    Public Function ShowSsn(ByVal strIn As String) As String
        ' Reads fixed positions, so input must be nine undashed characters: '123456789' gives
        ' '123-45-6789'.
        Return strIn.Substring(0, 3) & "-" & strIn.Substring(3, 2) & "-" & strIn.Substring(strIn.Length - 4, 4)
    End Function
    ''' ---------------------------------------------------
    ''' Remove non alphanumeric for IRS
    ''' ---------------------------------------------------
    Public Function TrimCharIrs(ByVal text As String) As String
        ' Unlike TrimCharSsa, this list lacks '&', so ampersands survive; both keep periods,
        ' commas, hyphens, apostrophes, '#' and spaces.
        Dim achStrip() As Char = "\/:*?""<>|@!$%^=+~`[]{};()_".ToCharArray()
        Dim strWork As New StringBuilder
        ' remove all chars inside our achStrip array

        For Each ch As Char In text
            If Array.IndexOf(achStrip, ch) = -1 Then
                strWork.Append(ch)
            End If
        Next
        text = strWork.ToString
        TrimCharIrs = text
    End Function
    ''' ---------------------------------------------------
    ''' Remove non alphanumeric for SSA
    ''' ---------------------------------------------------
    Public Function TrimCharSsa(ByVal text As String) As String
        Dim achStrip() As Char = "\/:*?""<>|@!$%^=+~`[]{};&()_".ToCharArray()
        Dim strWork As New StringBuilder
        ' remove all chars inside our achStrip array

        For Each ch As Char In text
            If Array.IndexOf(achStrip, ch) = -1 Then
                strWork.Append(ch)
            End If
        Next
        text = strWork.ToString
        TrimCharSsa = text
    End Function
    ''' ---------------------------------------------------
    ''' TrimChar
    ''' ---------------------------------------------------
    Public Function TrimChar(ByVal text As String) As String
        ' Keeps slashes, quotes, apostrophes, commas, periods, hyphens and '&'.
        Dim achStrip() As Char = "$<>?|*:~`!@%^({[)}]+=;#_".ToCharArray()
        Dim strWork As New StringBuilder
        ' remove all chars inside our achStrip array

        For Each ch As Char In text
            If Array.IndexOf(achStrip, ch) = -1 Then
                strWork.Append(ch)
            End If
        Next
        text = strWork.ToString
        TrimChar = text
    End Function
    ''' ---------------------------------------------------
    ''' TrimEFile: trim symbols and spaces
    ''' ---------------------------------------------------
    Public Function TrimEFile(ByVal text As String) As String
        ' This list contains a space, so all spaces go, along with apostrophes, commas and
        ' hyphens; '#', '&', '_', periods and slashes are kept.
        Dim achStrip() As Char = "$< >?|'*:,~`!@%^({[)}]-+=;".ToCharArray()
        Dim strWork As New StringBuilder
        ' remove all chars inside our achStrip array

        For Each ch As Char In text
            If Array.IndexOf(achStrip, ch) = -1 Then
                strWork.Append(ch)
            End If
        Next
        text = strWork.ToString
        TrimEFile = text
    End Function
    ''' ---------------------------------------------------
    ''' TrimComma
    ''' ---------------------------------------------------
    Public Function TrimComma(ByVal text As String) As String
        TrimComma = Replace(text, ",", "")

    End Function
    ''' ---------------------------------------------------
    ''' TrimSymbol
    ''' ---------------------------------------------------
    Public Function TrimSymbol(ByVal text As String) As String
        ' Removes apostrophes, commas, hyphens, '#', '&', underscores, slashes and periods, but
        ' keeps spaces and double quotes.
        Dim achStrip() As Char = "$<>?|'*:,~`!@%^({[)}]-+=;#&_\/.".ToCharArray()
        Dim strWork As New StringBuilder
        ' remove all chars inside our achStrip array

        For Each ch As Char In text
            If Array.IndexOf(achStrip, ch) = -1 Then
                strWork.Append(ch)
            End If
        Next
        text = strWork.ToString
        TrimSymbol = text
    End Function
    ''' ---------------------------------------------------
    ''' TrimSymbolKeepAmpersand
    ''' ---------------------------------------------------
    Public Function TrimSymbolKeepAmpersand(ByVal text As String) As String
        ' Uses TrimSymbol's list without '&' and the apostrophe, so both survive.
        Dim achStrip() As Char = "$<>?|*:,~`!@%^({[)}]-+=;#_\/.".ToCharArray()
        Dim strWork As New StringBuilder
        ' remove all chars inside our achStrip array

        For Each ch As Char In text
            If Array.IndexOf(achStrip, ch) = -1 Then
                strWork.Append(ch)
            End If
        Next
        text = strWork.ToString
        TrimSymbolKeepAmpersand = text
    End Function
    ''' ---------------------------------------------------
    ''' TrimSymbolKeepHyphen
    ''' ---------------------------------------------------
    Public Function TrimSymbolKeepHyphen(ByVal text As String) As String
        ' Uses TrimSymbol's list without the hyphen.
        Dim achStrip() As Char = "$<>?|'*:,~`!@%^({[)}]+=;#&_\/.".ToCharArray()
        Dim strWork As New StringBuilder
        ' remove all chars inside our achStrip array

        For Each ch As Char In text
            If Array.IndexOf(achStrip, ch) = -1 Then
                strWork.Append(ch)
            End If
        Next
        text = strWork.ToString
        TrimSymbolKeepHyphen = text
    End Function
    ''' ---------------------------------------------------
    ''' DoubleQuote
    ''' ---------------------------------------------------
    Public Function DoubleQuote(ByVal text As String) As String
        DoubleQuote = text
        If Len(text) = 0 Then Exit Function
        ' Each apostrophe becomes one double-quote character rather than being doubled.
        ' SingleQuote reverses this, turning every double quote into an apostrophe, including any
        ' that were in the text originally.
        DoubleQuote = Replace(text, Q, DoubleQuotes)
    End Function
    ''' ---------------------------------------------------
    ''' SingleQuote
    ''' ---------------------------------------------------
    Public Function SingleQuote(ByVal text As String) As String
        SingleQuote = text
        If Len(text) = 0 Then Exit Function
        SingleQuote = Replace(text, DoubleQuotes, Q)
    End Function
    ''' ---------------------------------------------------
    ''' ResetSsn  
    ''' ---------------------------------------------------

    Public Function ResetSsn(ByVal text As String) As String
        ResetSsn = text
        If Len(text) = 0 Then Exit Function
        ResetSsn = Replace(text, "-", "")
    End Function
    ''' ---------------------------------------------------
    ''' IncString
    ''' ---------------------------------------------------
    Public Function IncString(ByRef inString As String) As String
        Dim bRollOver As Boolean
        Dim strChar As String
        Dim result As String

        result = ""
        bRollOver = True
        ' Consumes characters from the right while a carry remains. Because inString is ByRef, the
        ' caller's variable ends up holding only the unprocessed prefix. For example, 'Az9' gives
        ' 'Ba0', and 'ab' gives 'ac' while leaving the caller's variable as 'a'.
        While bRollOver And Len(inString) > 0
            strChar = Right(inString, 1)
            inString = Left(inString, Len(inString) - 1)
            result = IncChr(strChar, bRollOver) & result
        End While

        ' A carry out of the leftmost character prepends '1' whatever its class: '9' gives '10'
        ' and 'zz' gives '1aa'.
        If bRollOver Then
            result = "1" & result
        Else
            result = inString & result
        End If

        IncString = result
    End Function

    ''' /----------------------------------------------------
    Private Function IncChr(ByRef inChr As String, ByRef bRollOver As Boolean) As String
        Dim strChr As String

        ' Digits and lower- and uppercase letters each wrap within their own range, with a carry.
        ' Any other character returns empty and clears the carry, so 'a-' gives 'a'.
        bRollOver = False

        If inChr >= "0" And inChr <= "9" Then
            If inChr < "9" Then
                strChr = Chr(Asc(inChr) + 1)
            Else
                strChr = "0"
                bRollOver = True
            End If
        ElseIf inChr >= "a" And inChr <= "z" Then
            If inChr < "z" Then
                strChr = Chr(Asc(inChr) + 1)
            Else
                strChr = "a"
                bRollOver = True
            End If
        ElseIf inChr >= "A" And inChr <= "Z" Then
            If inChr < "Z" Then
                strChr = Chr(Asc(inChr) + 1)
            Else
                strChr = "A"
                bRollOver = True
            End If
        Else
            strChr = ""
        End If

        IncChr = strChr
    End Function
    Function Parse(param1 As String, param2 As String) As String
        Return String.Empty
    End Function
    Function ParseDecimal(s As String) As Decimal?
        Dim number As Decimal
        ' Returning Nothing from a Decimal? function yields null, not zero, so callers can tell
        ' unparsable text from 0.
        If Decimal.TryParse(s, number) Then
            Return number
        End If
        Return Nothing
    End Function
    '-----------------------------------------------------------------
    Public Function ValueOrNull(ByVal strIn As String) As String
        'INFO: Converts value to string or Null
        Dim strOut As String

        ' A Nothing string equals the empty string in VB, so it also returns the text Null. Only
        ' these three exact spellings map to Null; '0.0' stays as is, and '1,234.50' becomes
        ' '1234.50'.
        If strIn = "" Then
            strOut = "Null"
        ElseIf strIn = "0" Then
            strOut = "Null"
        ElseIf strIn = "0.00" Then
            strOut = "Null"
        Else
            strOut = Replace(strIn, ",", "")
        End If

        Return strOut

    End Function
    Function RemoveDupSpaces(ByVal text As String) As String
        ' Because \s also matches tabs and line breaks, any run of two or more whitespace
        ' characters becomes one space, while a single tab stays.
        RemoveDupSpaces = Regex.Replace(text, "\s{2,}", " ")
    End Function

End Module
