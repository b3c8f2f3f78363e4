Imports System.Text.RegularExpressions

Namespace ViewModel

    ''' <summary>
    ''' Checks a 1099-MISC before it is saved. Valid returns the errors keyed by the view-model
    ''' property at fault; an empty dictionary means the form may be saved.
    ''' </summary>
    Public Class Validator1099Misc

        Public Function Valid(vm As IrsForm1099MiscVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            Dim anyAmount As Boolean = False

            For Each amount As KeyValuePair(Of String, String) In vm.Amounts()
                If Not Validator1099Misc.IsAmount(amount.Value) Then
                    errors(amount.Key) = amount.Key & ": enter an amount such as 1234.56 (digits and one decimal point only)."
                ElseIf Validator1099Misc.AmountValue(amount.Value) > 0D Then
                    anyAmount = True
                End If
            Next

            ' Only a correction may report nothing (it can correct a form down to zero).
            If errors.Count = 0 AndAlso Not anyAmount AndAlso vm.HasPayerMadeDirectSalesGt5000 = 0 AndAlso vm.IsCorrected = 0 Then
                errors("Amounts") = "Enter at least one amount, or check the direct sales box."
            End If

            If If(vm.AccountNumber, String.Empty).Length > 20 Then
                errors("AccountNumber") = "The account number can have at most 20 characters."
            End If

            CheckTipCode(errors, "TTOC1", vm.TTOC1)
            CheckTipCode(errors, "TTOC2", vm.TTOC2)
            CheckState(errors, "1", vm.StateCode1, vm.StateId1, vm.StateIncome1, vm.StateTaxWithheld1)
            CheckState(errors, "2", vm.StateCode2, vm.StateId2, vm.StateIncome2, vm.StateTaxWithheld2)
            Return errors
        End Function

        Private Shared Sub CheckTipCode(errors As Dictionary(Of String, String), key As String, code As String)
            If Not String.IsNullOrEmpty(code) AndAlso Not Regex.IsMatch(code, "\A\d{3}\z") Then
                errors(key) = key & ": the tipped occupation code has three digits."
            End If
        End Sub

        ''' <summary>
        ''' A state row needs a known state code and its state ID once anything is entered on it.
        ''' </summary>
        Private Shared Sub CheckState(errors As Dictionary(Of String, String), row As String, stateCode As String, stateId As String, income As String, taxWithheld As String)
            Dim code As String = If(stateCode, String.Empty).Trim()
            If code = String.Empty Then
                If Not String.IsNullOrWhiteSpace(stateId) OrElse AmountValue(income) > 0D OrElse AmountValue(taxWithheld) > 0D Then
                    errors("StateCode" & row) = "State " & row & ": enter the state code."
                End If
                Return
            End If
            If Not FilerAndRecipientValidator.IsStateCode(code) Then
                errors("StateCode" & row) = "State " & row & ": """ & code & """ is not a state code."
            ElseIf String.IsNullOrWhiteSpace(stateId) Then
                errors("StateId" & row) = "State " & row & ": enter the payer's state ID number."
            End If
        End Sub

        ''' <summary>
        ''' Empty, or an amount ValidationList accepts (digits, one decimal point, two decimals, commas).
        ''' </summary>
        Friend Shared Function IsAmount(amount As String) As Boolean
            Return String.IsNullOrWhiteSpace(amount) OrElse ValidationList.IsAmount(amount)
        End Function

        Friend Shared Function AmountValue(amount As String) As Decimal
            If Not IsAmount(amount) OrElse String.IsNullOrWhiteSpace(amount) Then Return 0D
            Return Decimal.Parse(ValidationList.TrimCommaSeparator(amount).Trim(), Globalization.CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
