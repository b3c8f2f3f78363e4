Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace ViewModel

    ''' <summary>
    ''' Checks a 1099-S before it is saved. Valid returns the errors keyed by the view-model
    ''' property at fault; an empty dictionary means the form may be saved.
    ''' </summary>
    Public Class Validator1099S

        ''' <summary>
        ''' Checks a 1099-S. The closing date is required, and it and the digital asset date must
        ''' match IrsForm1099Svm.DateFormat exactly. The four amounts may be blank or plain amounts,
        ''' and a form that is not a correction needs some proceeds above zero.
        ''' </summary>
        Public Function Valid(vm As IrsForm1099Svm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)

            If String.IsNullOrWhiteSpace(vm.ClosingDate) Then
                errors("ClosingDate") = "Box 1: enter the date of closing (MM/DD/YYYY)."
            ElseIf Not IsTypedDate(vm.ClosingDate) Then
                errors("ClosingDate") = "Box 1: """ & vm.ClosingDate & """ is not a date (MM/DD/YYYY)."
            End If
            If Not String.IsNullOrWhiteSpace(vm.DigitalAssetDate) AndAlso Not IsTypedDate(vm.DigitalAssetDate) Then
                errors("DigitalAssetDate") = "Digital asset date: """ & vm.DigitalAssetDate & """ is not a date (MM/DD/YYYY)."
            End If

            ' The keys match the property names, so each message lands on the field at fault.
            Dim amounts As New Dictionary(Of String, String) From {
                {"AmtGrossProceeds", vm.AmtGrossProceeds}, {"AmtCashProceeds", vm.AmtCashProceeds},
                {"AmtDigitalProceeds", vm.AmtDigitalProceeds}, {"AmtRealEstateTax", vm.AmtRealEstateTax}}
            For Each amount As KeyValuePair(Of String, String) In amounts
                If Not Validator1099Misc.IsAmount(amount.Value) Then
                    errors(amount.Key) = amount.Key & ": enter an amount such as 1234.56 (digits and one decimal point only)."
                End If
            Next
            ' Only a correction may report no proceeds (it can correct a form down to zero).
            If vm.IsCorrected = 0 AndAlso Not errors.Keys.Any(Function(k) k.EndsWith("Proceeds")) AndAlso
                Validator1099Misc.AmountValue(vm.AmtGrossProceeds) + Validator1099Misc.AmountValue(vm.AmtCashProceeds) +
                Validator1099Misc.AmountValue(vm.AmtDigitalProceeds) = 0D Then
                ' This check is skipped when any proceeds amount already failed, so one bad entry
                ' gives one message. The message goes on gross proceeds even when only cash or
                ' digital proceeds were expected: 0 + 0 + 0 gives it, 0 + 12.50 + 0 does not.
                errors("AmtGrossProceeds") = "Box 2: enter the gross proceeds."
            End If

            ' This allows up to 24 whole digits and 10 decimals. ".5" passes, while "5." and
            ' commas fail. Spaces alone trim to empty text, which the pattern accepts.
            If Not String.IsNullOrEmpty(vm.DigitalAssetNumber) AndAlso Not Regex.IsMatch(vm.DigitalAssetNumber.Trim(), "\A\d{0,24}(\.\d{1,10})?\z") Then
                errors("DigitalAssetNumber") = "Number of digital asset units: enter a number such as 0.5."
            End If
            Return errors
        End Function

        ''' <summary>
        ''' Both callers rule out blank text first, so typed is never null here.
        ''' </summary>
        Private Shared Function IsTypedDate(typed As String) As Boolean
            Dim parsed As Date
            Return Date.TryParseExact(typed.Trim(), IrsForm1099Svm.DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed)
        End Function

    End Class

End Namespace
