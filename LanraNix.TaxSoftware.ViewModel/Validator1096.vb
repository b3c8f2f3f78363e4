Namespace ViewModel

    ''' <summary>
    ''' Checks a Form 1096 before it is saved. ValidForm returns the faults keyed by the
    ''' view-model property at fault; an empty dictionary means it may be saved.
    ''' </summary>
    Public Class Validator1096

        ''' <summary>
        ''' Checks the contact fields and the two totals of a Form 1096, setting at most one message
        ''' per property. Only the contact name is required; every other field is checked only when
        ''' it holds non-blank text.
        ''' </summary>
        Public Function ValidForm(vm As IrsForm1096Vm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            If String.IsNullOrWhiteSpace(vm.ContactName) Then
                errors("ContactName") = "Enter the name of the person to contact."
            ElseIf vm.ContactName.Trim().Length > 40 Then
                errors("ContactName") = "The name of the person to contact can have at most 40 characters."
            End If
            ' IsPhoneNumber counts digits only, so "555.123.4567" passes, while 11 digits with a
            ' leading 1 fail.
            If Not String.IsNullOrWhiteSpace(vm.ContactNum) AndAlso Not ValidationList.IsPhoneNumber(vm.ContactNum) Then
                errors("ContactNum") = "The telephone number must have 10 digits, such as (555) 123-4567."
            End If
            If Not String.IsNullOrWhiteSpace(vm.ContactFaxNum) AndAlso Not ValidationList.IsPhoneNumber(vm.ContactFaxNum) Then
                errors("ContactFaxNum") = "The fax number must have 10 digits, such as (555) 123-4567."
            End If
            If Not String.IsNullOrWhiteSpace(vm.ContactEmail) AndAlso Not ValidationList.IsEmail(vm.ContactEmail) Then
                errors("ContactEmail") = "The e-mail address is not valid."
            End If
            ' IsAmount rejects a minus sign and a third decimal: "1,234.5" passes, "-5" and
            ' "1.234" fail.
            If Not String.IsNullOrWhiteSpace(vm.TotalAmout) AndAlso Not ValidationList.IsAmount(vm.TotalAmout) Then
                errors("TotalAmout") = "The total amount reported is not an amount."
            End If
            If Not String.IsNullOrWhiteSpace(vm.Federal) AndAlso Not ValidationList.IsAmount(vm.Federal) Then
                errors("Federal") = "The federal income tax withheld is not an amount."
            End If
            Return errors
        End Function

    End Class

End Namespace
