Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace ViewModel

    ''' <summary>
    ''' Formatting and checking of what is typed into the forms: amounts, e-mail addresses and
    ''' phone numbers.
    ''' </summary>
    Public NotInheritable Class ValidationList

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Shows an amount with thousands separators and two decimals ("1234.5" gives
        ''' "1,234.50"). An empty value stays empty, and so does zero unless keepZero is True; text
        ''' that is not an amount is returned as it is, for the validators to report.
        ''' </summary>
        Public Shared Function FormatNumber(value As String, keepZero As Boolean) As String
            Dim amount As Decimal
            If String.IsNullOrWhiteSpace(value) Then Return String.Empty
            If Not Decimal.TryParse(TrimCommaSeparator(value).Trim(), NumberStyles.AllowDecimalPoint Or NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, amount) Then Return value
            If amount = 0D AndAlso Not keepZero Then Return String.Empty
            Return amount.ToString("#,##0.00", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Removes the thousands separators: "1,234.50" gives "1234.50".</summary>
        Public Shared Function TrimCommaSeparator(value As String) As String
            Return If(value, String.Empty).Replace(",", String.Empty)
        End Function

        ''' <summary>
        ''' True for a non-negative amount with at most two decimals, commas allowed ("1,234.5").
        ''' </summary>
        Public Shared Function IsAmount(value As String) As Boolean
            Return Regex.IsMatch(TrimCommaSeparator(value).Trim(), "\A(\d+(\.\d{0,2})?|\.\d{1,2})\z")
        End Function

        Public Shared Function IsEmail(value As String) As Boolean
            Return Regex.IsMatch(If(value, String.Empty).Trim(), "\A[^@\s]+@[^@\s]+\.[A-Za-z]{2,}\z")
        End Function

        ''' <summary>True when the text holds exactly 10 digits, whatever punctuation surrounds them.</summary>
        Public Shared Function IsPhoneNumber(value As String) As Boolean
            Return Regex.Replace(If(value, String.Empty), "\D", String.Empty).Length = 10
        End Function

    End Class

End Namespace
