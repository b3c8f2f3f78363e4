Imports Mono.Data.Sqlite

Namespace ViewModel

    ''' <summary>
    ''' One Form 1099-MISC of a recipient (table IrsFormData1099Misc). The Retrieve methods fill the
    ''' shared DtFiler and DtTax the control reads; the properties hold what the control copies in
    ''' before Valid and UpdateTaxData.
    ''' </summary>
    Public Class IrsForm1099MiscVm
        Inherits BaseIrsFormVm

        ''' <summary>
        ''' Every read, save, delete and flag lookup of this view model goes to this table, and
        ''' IrsForm1099Data concatenates it into the SQL text, so it must remain a plain table name.
        ''' </summary>
        Private Const FormTable As String = "IrsFormData1099Misc"

        ''' <summary>
        ''' RecipientFormTable reads these under alias frm and already adds frm.ClientId and the
        ''' recipient columns. IsVoid, IsPrinted and IsEFile are read here, but UpdateTaxData never
        ''' writes them.
        ''' </summary>
        Private Const FormColumns As String =
            "frm.AccountNumber, frm.IsVoid, frm.IsCorrected, frm.IsFATCA, frm.IsSecondTaxIdNoted, frm.AmtRent, frm.AmtRoyalties,
             frm.AmtOtherIncome, frm.AmtFederalIncomeTaxWithheld, frm.AmtFishingBoatProceeds, frm.AmtMedicalPayments,
             frm.AmtFishPurchased, frm.AmtSubstitutePayInLieuDivOrInt, frm.IsSoldResaleProducts5000Plus,
             frm.AmtCropInsuranceProceeds, frm.AmtGrossProceedsPaidAttorney, frm.AmtCashTips, frm.TTOC1, frm.TTOC2,
             frm.AmtOverTime, frm.AmtSection409ADeferrals, frm.AmtSection409AIncome, frm.AmtTaxWithheldState01,
             frm.AmtTaxWithheldState02, frm.StateCode01, frm.StateCode02, frm.PayerStateCode01, frm.PayerStateCode02,
             frm.AmtIncomeState01, frm.AmtIncomeState02, frm.IsStateFiling1, frm.IsStateFiling2, frm.IsPrinted, frm.IsEFile"

        Public Sub New(currentRecipientVm As RecipientVm)
            ' The view model keeps the recipient view model on the base class, but its own methods
            ' work from RecipientId and TransId.
            CurrRecipientVm = currentRecipientVm
        End Sub

        ''' <summary>
        ''' The Retrieve methods take the filer as an argument, so setting this property does not
        ''' change what they load.
        ''' </summary>
        Public Property CurrFilerId As Integer
        ''' <summary>
        ''' This is the key of every save, delete and flag lookup, so it must be set before
        ''' UpdateTaxData, Delete, IsPrinted1099Misc or IsEfiled1099Misc.
        ''' </summary>
        Public Property RecipientId As Integer
        ''' <summary>The ClientId of the form row; empty for a form not saved yet.</summary>
        Public Property TransId As String = String.Empty
        Public Property StrFolder As String = "Instructions"
        Public Property F1099MiscInstruction As String = "i1099misc.pdf"

        ' The check boxes arrive as their CheckState value (0 unchecked, 1 checked).
        Public Property HasPayerMadeDirectSalesGt5000 As Integer
        ''' <summary>
        ''' UpdateTaxData stores each check box as value &lt;&gt; 0, so any nonzero value saves True
        ''' and only 0 saves False.
        ''' </summary>
        Public Property IsCorrected As Integer
        Public Property IsFatcaFilingRequirement As Integer
        Public Property IsSecondTaxIdNotice As Integer
        Public Property IsStateFiling1 As Integer
        Public Property IsStateFiling2 As Integer

        ''' <summary>
        ''' UpdateTaxData trims the text fields and stores blank or whitespace-only ones as NULL.
        ''' </summary>
        Public Property AccountNumber As String
        ''' <summary>
        ''' Amounts are kept as typed. AmountOrNull removes comma separators and parses with the
        ''' invariant culture, so "1,234.50" saves as 1234.50, while text such as "abc" makes
        ''' UpdateTaxData report the FormatException under "Database".
        ''' </summary>
        Public Property Rents As String
        Public Property Royalties As String
        Public Property OtherIncome As String
        Public Property FederalTaxWithheld As String
        Public Property FishingBoatProceeds As String
        Public Property PmtMedicalAndHealthCare As String
        Public Property PmtSubstituteInLieuOfDivOrInt As String
        Public Property CropInsuranceProceeds As String
        Public Property PmtGrossProceedsToAttorney As String
        Public Property FishPurchased As String
        Public Property Section409ADeferrals As String
        Public Property Section409AIncome As String
        Public Property CashTips As String
        Public Property TTOC1 As String
        Public Property TTOC2 As String
        Public Property Overtime As String
        ''' <summary>
        ''' UpdateTaxData upper-cases the state codes before storing them, so "ny" saves as "NY". A
        ''' Nothing state code is treated as empty and stored as NULL.
        ''' </summary>
        Public Property StateCode1 As String
        Public Property StateCode2 As String
        ''' <summary>
        ''' StateId1 and StateId2 are stored in PayerStateCode01 and PayerStateCode02.
        ''' </summary>
        Public Property StateId1 As String
        Public Property StateId2 As String
        ''' <summary>
        ''' StateIncome1 and StateIncome2 go to AmtIncomeState01 and AmtIncomeState02, and
        ''' StateTaxWithheld1 and StateTaxWithheld2 go to AmtTaxWithheldState01 and
        ''' AmtTaxWithheldState02.
        ''' </summary>
        Public Property StateIncome1 As String
        Public Property StateIncome2 As String
        Public Property StateTaxWithheld1 As String
        Public Property StateTaxWithheld2 As String

        ''' <summary>
        ''' The amounts in the order the validator checks them, with the names its messages use.
        ''' </summary>
        Friend Function Amounts() As KeyValuePair(Of String, String)()
            ' There are 18 pairs, each keyed by its property name rather than its column name,
            ' e.g. Rents and not AmtRent. AccountNumber, TTOC1, TTOC2 and the state codes and ids
            ' are not among them.
            Return {
                New KeyValuePair(Of String, String)("Rents", Rents),
                New KeyValuePair(Of String, String)("Royalties", Royalties),
                New KeyValuePair(Of String, String)("OtherIncome", OtherIncome),
                New KeyValuePair(Of String, String)("FederalTaxWithheld", FederalTaxWithheld),
                New KeyValuePair(Of String, String)("FishingBoatProceeds", FishingBoatProceeds),
                New KeyValuePair(Of String, String)("PmtMedicalAndHealthCare", PmtMedicalAndHealthCare),
                New KeyValuePair(Of String, String)("PmtSubstituteInLieuOfDivOrInt", PmtSubstituteInLieuOfDivOrInt),
                New KeyValuePair(Of String, String)("CropInsuranceProceeds", CropInsuranceProceeds),
                New KeyValuePair(Of String, String)("PmtGrossProceedsToAttorney", PmtGrossProceedsToAttorney),
                New KeyValuePair(Of String, String)("FishPurchased", FishPurchased),
                New KeyValuePair(Of String, String)("Section409ADeferrals", Section409ADeferrals),
                New KeyValuePair(Of String, String)("Section409AIncome", Section409AIncome),
                New KeyValuePair(Of String, String)("CashTips", CashTips),
                New KeyValuePair(Of String, String)("Overtime", Overtime),
                New KeyValuePair(Of String, String)("StateIncome1", StateIncome1),
                New KeyValuePair(Of String, String)("StateIncome2", StateIncome2),
                New KeyValuePair(Of String, String)("StateTaxWithheld1", StateTaxWithheld1),
                New KeyValuePair(Of String, String)("StateTaxWithheld2", StateTaxWithheld2)}
        End Function

        Public Sub RetrievePayerData(filerId As Integer)
            ' DtFiler receives every BusinessEntity column of the payer plus filerId. An unknown
            ' filerId gives no row.
            DtFiler = IrsForm1099Data.PayerTable(filerId)
        End Sub

        ''' <summary>
        ''' Loads the recipient alone into DtTax, for a new form.
        ''' </summary>
        Public Sub RetrieveRecipientData(recipientId As Integer, filerId As Integer)
            ' A row is returned only when the recipient belongs to filerId.
            DtTax = IrsForm1099Data.RecipientTable(recipientId, filerId)
        End Sub

        ''' <summary>
        ''' Loads the recipient with its saved form (ClientId transId) into DtTax.
        ''' </summary>
        Public Sub RetrieveTaxData(recipientId As Integer, filerId As Integer, transId As String)
            ' A row is returned only when the recipient belongs to filerId and has a 1099-MISC
            ' with this ClientId. TransId is not set here, so the caller keeps it in step.
            DtTax = IrsForm1099Data.RecipientFormTable(FormTable, FormColumns, recipientId, filerId, transId)
        End Sub

        ''' <summary>
        ''' Inserts the form (empty TransId, which then takes the new ClientId) or updates the
        ''' saved one. Returns an empty dictionary, or the database error under "Database".
        ''' </summary>
        Public Function UpdateTaxData() As Dictionary(Of String, String)
            ' An empty dictionary is the success signal the caller checks.
            Dim errors As New Dictionary(Of String, String)
            Try
                ' The list holds pairs of column name then value, and SaveForm makes each name
                ' both the column and its @parameter, so every even item must be a column of
                ' IrsFormData1099Misc. On insert, SaveForm appends RecipientId, ClientId, TaxYear
                ' and IsFinished = True; on update it appends only RecipientId and ClientId, as
                ' the WHERE keys.
                Dim values As New List(Of Object) From {
                    "AccountNumber", IrsForm1099Data.TextOrNull(AccountNumber),
                    "IsCorrected", IsCorrected <> 0,
                    "IsFATCA", IsFatcaFilingRequirement <> 0,
                    "IsSecondTaxIdNoted", IsSecondTaxIdNotice <> 0,
                    "AmtRent", IrsForm1099Data.AmountOrNull(Rents),
                    "AmtRoyalties", IrsForm1099Data.AmountOrNull(Royalties),
                    "AmtOtherIncome", IrsForm1099Data.AmountOrNull(OtherIncome),
                    "AmtFederalIncomeTaxWithheld", IrsForm1099Data.AmountOrNull(FederalTaxWithheld),
                    "AmtFishingBoatProceeds", IrsForm1099Data.AmountOrNull(FishingBoatProceeds),
                    "AmtMedicalPayments", IrsForm1099Data.AmountOrNull(PmtMedicalAndHealthCare),
                    "AmtFishPurchased", IrsForm1099Data.AmountOrNull(FishPurchased),
                    "AmtSubstitutePayInLieuDivOrInt", IrsForm1099Data.AmountOrNull(PmtSubstituteInLieuOfDivOrInt),
                    "IsSoldResaleProducts5000Plus", HasPayerMadeDirectSalesGt5000 <> 0,
                    "AmtCropInsuranceProceeds", IrsForm1099Data.AmountOrNull(CropInsuranceProceeds),
                    "AmtGrossProceedsPaidAttorney", IrsForm1099Data.AmountOrNull(PmtGrossProceedsToAttorney),
                    "AmtCashTips", IrsForm1099Data.AmountOrNull(CashTips),
                    "TTOC1", IrsForm1099Data.TextOrNull(TTOC1),
                    "TTOC2", IrsForm1099Data.TextOrNull(TTOC2),
                    "AmtOverTime", IrsForm1099Data.AmountOrNull(Overtime),
                    "AmtSection409ADeferrals", IrsForm1099Data.AmountOrNull(Section409ADeferrals),
                    "AmtSection409AIncome", IrsForm1099Data.AmountOrNull(Section409AIncome),
                    "AmtTaxWithheldState01", IrsForm1099Data.AmountOrNull(StateTaxWithheld1),
                    "AmtTaxWithheldState02", IrsForm1099Data.AmountOrNull(StateTaxWithheld2),
                    "StateCode01", IrsForm1099Data.TextOrNull(If(StateCode1, String.Empty).ToUpper()),
                    "StateCode02", IrsForm1099Data.TextOrNull(If(StateCode2, String.Empty).ToUpper()),
                    "PayerStateCode01", IrsForm1099Data.TextOrNull(StateId1),
                    "PayerStateCode02", IrsForm1099Data.TextOrNull(StateId2),
                    "AmtIncomeState01", IrsForm1099Data.AmountOrNull(StateIncome1),
                    "AmtIncomeState02", IrsForm1099Data.AmountOrNull(StateIncome2),
                    "IsStateFiling1", IsStateFiling1 <> 0,
                    "IsStateFiling2", IsStateFiling2 <> 0}
                ' With an empty TransId this inserts the row, and TransId takes the new ClientId,
                ' e.g. "1" for the recipient's first 1099-MISC. A second call then updates that
                ' row instead of inserting another.
                TransId = IrsForm1099Data.SaveForm(FormTable, RecipientId, TransId, values)
            Catch ex As Exception When TypeOf ex Is SqliteException OrElse TypeOf ex Is FormatException
                ' FormatException comes from AmountOrNull while the list is built, before anything
                ' is written. SqliteException comes from the insert or update. In either case the
                ' assignment to TransId is not reached, so it keeps its earlier value.
                errors.Add("Database", ex.Message)
            End Try
            Return errors
        End Function

        ''' <summary>
        ''' Deletes the saved form (RecipientId, TransId); does nothing for an unsaved one.
        ''' </summary>
        Public Sub Delete()
            ' This removes only the row that matches both RecipientId and TransId. TransId itself
            ' is left unchanged.
            IrsForm1099Data.DeleteForm(FormTable, RecipientId, TransId)
        End Sub

        ''' <summary>
        ''' "True" when the saved form has been printed. formDescription names the form for the caller's titles.
        ''' </summary>
        Public Function IsPrinted1099Misc(formDescription As String) As String
            ' formDescription is not used here; the answer depends only on RecipientId and
            ' TransId. FormFlag reads a missing row, as for an unsaved form, as "False".
            Return IrsForm1099Data.FormFlag(FormTable, "IsPrinted", RecipientId, TransId)
        End Function

        ''' <summary>
        ''' "True" when the saved form has been e-filed.
        ''' </summary>
        Public Function IsEfiled1099Misc(formDescription As String) As String
            ' This is the same lookup as IsPrinted1099Misc, on the IsEFile column instead of
            ' IsPrinted.
            Return IrsForm1099Data.FormFlag(FormTable, "IsEFile", RecipientId, TransId)
        End Function

    End Class

End Namespace
