Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace ViewModel

    ''' <summary>
    ''' One Form 1099-S of a recipient (table IrsFormData1099S). The Retrieve methods fill the
    ''' shared DtFiler and DtTax the control reads; the properties hold what the control copies in
    ''' before Valid and UpdateTaxData.
    ''' </summary>
    Public Class IrsForm1099Svm
        Inherits BaseIrsFormVm

        Private Const FormTable As String = "IrsFormData1099S"

        Private Const FormColumns As String =
            "frm.AccountNumber, frm.IsVoid, frm.IsCorrected, frm.ClosingDate, frm.AmtGrossProceeds, frm.Description1,
             frm.Description2, frm.Description3, frm.AmtRealEstateTax, frm.IsServices, frm.IsForeigner, frm.AmtCashProceeds,
             frm.AmtDigitalProceeds, frm.DigitalAssetCode, frm.DigitalAssetName, frm.DigitalAssetNumber, frm.DigitalAssetDate,
             frm.IsPrinted, frm.IsEFile"

        ''' <summary>The date format of the date boxes.</summary>
        Friend Const DateFormat As String = "MM/dd/yyyy"

        Public Sub New(currentRecipientVm As RecipientVm)
            CurrRecipientVm = currentRecipientVm
        End Sub

        Public Property CurrFilerId As Integer
        Public Property RecipientId As Integer
        ''' <summary>The ClientId of the form row; empty for a form not saved yet.</summary>
        Public Property TransId As String = String.Empty
        Public Property StrFolder As String = "Instructions"
        Public Property F1099SInstruction As String = "i1099s.pdf"

        ' The check boxes arrive as their CheckState value (0 unchecked, 1 checked).
        Public Property IsVoid As Integer
        Public Property IsCorrected As Integer

        ''' <summary>MM/DD/YYYY as typed, or empty.</summary>
        Public Property ClosingDate As String
        Public Property AccountNumber As String
        Public Property AmtGrossProceeds As String
        Public Property Description1 As String
        Public Property Description2 As String
        Public Property Description3 As String
        Public Property AmtRealEstateTax As String
        ''' <summary>"True" or "False".</summary>
        Public Property IsServices As String
        ''' <summary>"True" or "False".</summary>
        Public Property IsForeigner As String
        Public Property AmtCashProceeds As String
        Public Property AmtDigitalProceeds As String
        Public Property DigitalAssetCode As String
        Public Property DigitalAssetName As String
        Public Property DigitalAssetNumber As String
        ''' <summary>MM/DD/YYYY as typed, or empty.</summary>
        Public Property DigitalAssetDate As String

        Public Function GetFormTitle() As String
            Return "1099-S"
        End Function

        Public Sub RetrievePayerData(filerId As Integer)
            DtFiler = IrsForm1099Data.PayerTable(filerId)
        End Sub

        ''' <summary>
        ''' Loads the recipient alone into DtTax, for a new form.
        ''' </summary>
        Public Sub RetrieveRecipientData(recipientId As Integer, filerId As Integer)
            DtTax = IrsForm1099Data.RecipientTable(recipientId, filerId)
        End Sub

        ''' <summary>
        ''' Loads the recipient with its saved form (ClientId transId) into DtTax.
        ''' </summary>
        Public Sub RetrieveTaxData(recipientId As Integer, filerId As Integer, transId As String)
            DtTax = IrsForm1099Data.RecipientFormTable(FormTable, FormColumns, recipientId, filerId, transId)
        End Sub

        ''' <summary>
        ''' Inserts the form (empty TransId, which then takes the new ClientId) or updates the
        ''' saved one. Dates are stored as yyyy-MM-dd. Returns an empty dictionary, or the database
        ''' error under "Database".
        ''' </summary>
        Public Function UpdateTaxData() As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            Try
                Dim values As New List(Of Object) From {
                    "AccountNumber", IrsForm1099Data.TextOrNull(AccountNumber),
                    "IsCorrected", IsCorrected <> 0,
                    "ClosingDate", StoredDate(ClosingDate),
                    "AmtGrossProceeds", IrsForm1099Data.AmountOrNull(AmtGrossProceeds),
                    "Description1", IrsForm1099Data.TextOrNull(Description1),
                    "Description2", IrsForm1099Data.TextOrNull(Description2),
                    "Description3", IrsForm1099Data.TextOrNull(Description3),
                    "AmtRealEstateTax", IrsForm1099Data.AmountOrNull(AmtRealEstateTax),
                    "IsServices", IsServices = "True",
                    "IsForeigner", IsForeigner = "True",
                    "AmtCashProceeds", IrsForm1099Data.AmountOrNull(AmtCashProceeds),
                    "AmtDigitalProceeds", IrsForm1099Data.AmountOrNull(AmtDigitalProceeds),
                    "DigitalAssetCode", IrsForm1099Data.TextOrNull(DigitalAssetCode),
                    "DigitalAssetName", IrsForm1099Data.TextOrNull(DigitalAssetName),
                    "DigitalAssetNumber", IrsForm1099Data.TextOrNull(DigitalAssetNumber),
                    "DigitalAssetDate", StoredDate(DigitalAssetDate)}
                TransId = IrsForm1099Data.SaveForm(FormTable, RecipientId, TransId, values)
            Catch ex As Exception When TypeOf ex Is SqliteException OrElse TypeOf ex Is FormatException
                errors.Add("Database", ex.Message)
            End Try
            Return errors
        End Function

        ''' <summary>
        ''' Deletes the saved form (RecipientId, TransId); does nothing for an unsaved one.
        ''' </summary>
        Public Sub Delete()
            IrsForm1099Data.DeleteForm(FormTable, RecipientId, TransId)
        End Sub

        ''' <summary>
        ''' "True" when the saved form has been printed. formDescription names the form for the caller's titles.
        ''' </summary>
        Public Function IsPrinted1099S(formDescription As String) As String
            Return IrsForm1099Data.FormFlag(FormTable, "IsPrinted", RecipientId, TransId)
        End Function

        ''' <summary>
        ''' "True" when the saved form has been e-filed.
        ''' </summary>
        Public Function IsEfiled1099S(formDescription As String) As String
            Return IrsForm1099Data.FormFlag(FormTable, "IsEFile", RecipientId, TransId)
        End Function

        ''' <summary>
        ''' An MM/DD/YYYY date as the yyyy-MM-dd text the table keeps; empty becomes NULL.
        ''' </summary>
        Private Shared Function StoredDate(typed As String) As Object
            If String.IsNullOrWhiteSpace(typed) Then Return Nothing
            Return Date.ParseExact(typed.Trim(), DateFormat, CultureInfo.InvariantCulture).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
