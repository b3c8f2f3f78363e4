Namespace ViewModel

    ''' <summary>
    ''' What the form view models share: the payer row (DtFiler) and the form or recipient rows
    ''' (DtTax) the controls read, the texts they show, and the recipient being worked on.
    ''' </summary>
    Public Class BaseIrsFormVm
        Inherits BaseVm

        Public Shared DtTax As DataTable = New DataTable()
        Public Shared DtFiler As DataTable = New DataTable()

        Public Property CurrRecipientVm As RecipientVm

        Public Shared ReadOnly Property NoticeGeneral As String
            Get
                Return "For Privacy Act and Paperwork Reduction Act Notice, see the " & SoftwareTaxYear & " General Instructions for Certain Information Returns."
            End Get
        End Property

        ''' <summary>The states FilerAndRecipientValidator.StateFilingDirectMISC accepts, for the user.</summary>
        Public Shared ReadOnly Property StateFilingList_MISC As String
            Get
                Return "Direct state filing is available for: " & String.Join(", ", FilerAndRecipientValidator.DirectFilingStatesMisc) & "."
            End Get
        End Property

        Public Shared ReadOnly Property VoidCorrectedForm As String
            Get
                Return "A corrected form cannot be voided or deleted."
            End Get
        End Property

        Public Shared ReadOnly Property VoidPrintedForm As String
            Get
                Return "This form has already been printed. Instead of deleting it you can file a corrected form." & Environment.NewLine &
                       "Do you want to correct the form or delete it?"
            End Get
        End Property

        Public Shared ReadOnly Property VoidEfiledForm As String
            Get
                Return "This form has been e-filed and cannot be voided or deleted. File a corrected form instead."
            End Get
        End Property

        Public Shared ReadOnly Property VoidRegularForm As String
            Get
                Return "Do you want to delete this form?"
            End Get
        End Property

        ''' <summary>The country's name from lkupCountry, or the code itself when it is not listed.</summary>
        Public Shared Function GetCountryName(countryCode As String) As String
            Dim name As Object = ExecuteScalar("SELECT Name FROM lkupCountry WHERE Code = @Code;", "@Code", If(countryCode, String.Empty).Trim())
            Return If(name Is Nothing, countryCode, name.ToString())
        End Function

        ''' <summary>A stored amount as a form shows it: empty for none or zero, else "1,234.50".</summary>
        Public Shared Function GetNumEmpty(amount As String) As String
            Return ValidationList.FormatNumber(amount, False)
        End Function

    End Class

End Namespace
