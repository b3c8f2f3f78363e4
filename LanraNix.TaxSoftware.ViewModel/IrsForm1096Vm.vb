Imports LanraNix.Utilities
Imports Mono.Data.Sqlite

Namespace ViewModel

    ''' <summary>
    ''' Form 1096, the transmittal of one form type of a payer: the totals of its finished forms
    ''' (QueryBuilder's Get…DataForAll statements) and the contact fields, stored on the payer. Its
    ''' 'P' row in IrsFormData1096 carries the totals, flagged in the column of the form type.
    ''' </summary>
    Public Class IrsForm1096Vm
        Inherits BaseIrsFormVm

        ''' <summary>The form types a 1096 transmits: each is a form table and a flag column of IrsFormData1096.</summary>
        Public Shared ReadOnly FormTypes As String() = {
            "IrsFormData1098", "IrsFormData1098E", "IrsFormData1098t", "IrsFormData1099A", "IrsFormData1099b",
            "IrsFormData1099c", "IrsFormData1099Div", "IrsFormData1099G", "IrsFormData1099Int", "IrsFormData1099Misc",
            "IrsFormData1099Nec", "IrsFormData1099Patr", "IrsFormData1099R", "IrsFormData1099S", "IrsFormData5498",
            "IrsFormDataW2g"}

        Public Sub New(currentRecipientVm As RecipientVm)
            CurrRecipientVm = currentRecipientVm
        End Sub

        Public Property ContactName As String = String.Empty
        Public Property ContactNum As String = String.Empty
        Public Property ContactEmail As String = String.Empty
        Public Property ContactFaxNum As String = String.Empty
        Public Property TotalAmout As String = String.Empty
        Public Property Federal As String = String.Empty
        Public Property StrFolder As String = "Instructions"
        Public Property F1096Instruction As String = "i1096.pdf"

        ''' <summary>Loads the payer (its BusinessEntity columns, with the filer's Id as filerId) into DtFiler.</summary>
        Public Sub RetrievePayerData(filerId As Integer)
            DtFiler = GetTable("SELECT b.*, f.Id AS filerId FROM Filer f INNER JOIN BusinessEntity b ON b.Id = f.FilerEntityId WHERE f.Id = @FilerId;",
                               "@FilerId", filerId)
        End Sub

        ''' <summary>
        ''' Loads into DtTax the totals of the payer's finished, not voided forms of formType (a
        ''' name of FormTypes): one row for e-filed forms (findAll 0) or paper forms (findAll 1),
        ''' or one row for each of the two (any other findAll). A filing method without forms gives
        ''' no row. Columns: Id, totalForms, FederalIncomeTaxWithheld, TotalAmount, WithNEC.
        ''' </summary>
        Public Function RetrieveTaxData(formType As String, filerId As String, findAll As Integer) As DataTable
            Dim totals As New DataTable()
            totals.Columns.Add("Id", GetType(Integer))
            totals.Columns.Add("totalForms", GetType(Integer))
            totals.Columns.Add("FederalIncomeTaxWithheld", GetType(Decimal))
            totals.Columns.Add("TotalAmount", GetType(Decimal))
            totals.Columns.Add("WithNEC", GetType(Integer))
            Dim methods As String() = If(findAll = 0 OrElse findAll = 1, {findAll.ToString()}, {"0", "1"})
            For Each filingMethod As String In methods
                Dim sql As String = DataForAllQuery(formType, filingMethod) & " AND frm.IsVoid = 0 AND frm.IsFinished = 1;"
                Dim result = GetTable(sql, "@FilerId", CInt(filerId))
                For Each row As DataRow In result.Rows
                    If CInt(row("totalForms")) = 0 Then Continue For
                    totals.Rows.Add(CInt(row("Id")), CInt(row("totalForms")), AmountOf(row("FederalIncomeTaxWithheld")),
                                    AmountOf(row("TotalAmount")), CInt(row("WithNEC")))
                Next
            Next
            DtTax = totals
            Return totals
        End Function

        ''' <summary>
        ''' Stores the contact fields on the payer and the totals in DtTax as the payer's 'P' 1096 row
        ''' of formType (through Temp1096, QueryBuilder.Create1096 or Update1096). Returns an empty
        ''' dictionary, or the fault under "FormType" or "Database"; on a fault nothing is stored.
        ''' </summary>
        Public Function UpdateTaxData(formType As String) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            If Array.IndexOf(FormTypes, formType) < 0 Then
                errors("FormType") = "Choose the form type this 1096 transmits."
                Return errors
            End If
            Dim filerId As Integer = CurrRecipientVm.ParentFilerVm.Id
            Dim formCount As Integer = 0
            Dim federalTax As Decimal = 0D
            Dim totalAmount As Decimal = 0D
            For Each row As DataRow In DtTax.Rows
                formCount += CInt(row("totalForms"))
                federalTax += AmountOf(row("FederalIncomeTaxWithheld"))
                totalAmount += AmountOf(row("TotalAmount"))
            Next

            Using transaction = Connection.BeginTransaction()
                Try
                    ExecuteNonQuery("UPDATE BusinessEntity SET CompContactName = @ContactName, Phone = @Phone, CompContactEmail = @ContactEmail, Fax = @Fax
                                     WHERE Id = (SELECT FilerEntityId FROM Filer WHERE Id = @FilerId);",
                                    "@ContactName", ContactName, "@Phone", StringUtil.NorthAmericaPhoneNumber(ContactNum),
                                    "@ContactEmail", ContactEmail, "@Fax", StringUtil.NorthAmericaPhoneNumber(ContactFaxNum), "@FilerId", filerId)
                    ExecuteNonQuery("DELETE FROM Temp1096;")
                    ExecuteNonQuery("INSERT INTO Temp1096 (FilerId, totalForms, FederalIncomeTaxWithheld, TotalAmount) VALUES (@FilerId, @Count, @Federal, @Total);",
                                    "@FilerId", filerId, "@Count", formCount, "@Federal", federalTax, "@Total", totalAmount)
                    Dim stored As Object = ExecuteScalar("SELECT COUNT(1) FROM IrsFormData1096 WHERE FilerId = @FilerId AND FILING = 'P' AND " & formType & " = 1;",
                                                         "@FilerId", filerId)
                    ExecuteNonQuery(If(CInt(stored) > 0, QueryBuilder.Update1096(formType), QueryBuilder.Create1096(formType)))
                    ExecuteNonQuery("DELETE FROM Temp1096;")
                    transaction.Commit()
                Catch ex As SqliteException
                    transaction.Rollback()
                    errors("Database") = ex.Message
                End Try
            End Using
            Return errors
        End Function

        ''' <summary>
        ''' The totals statement of a form type for one filing method ("0" e-filed, "1" paper), ending
        ''' in its WHERE clause. QueryBuilder has it for most types; the rest take the same shape
        ''' here, with the amounts Get1096DataForPrint adds up for them.
        ''' </summary>
        Private Shared Function DataForAllQuery(formType As String, filingMethod As String) As String
            Select Case formType
                Case "IrsFormData1098"
                    Return TotalsQuery(formType, "0", "IfNull(frm.AmtMortgageInterest, 0) + IfNull(frm.AmtPointPaid, 0)", filingMethod)
                Case "IrsFormData1098E"
                    Return TotalsQuery(formType, "0", "IfNull(frm.AmtLoanInterest, 0)", filingMethod)
                Case "IrsFormData1098t", "IrsFormData1099A"
                    Return TotalsQuery(formType, "0", "0", filingMethod)
                Case "IrsFormData1099b"
                    Return TotalsQuery(formType, "IfNull(frm.AmtFederalTax, 0)", "IfNull(frm.AmtProceeds, 0) + IfNull(frm.AmtBartering, 0)", filingMethod)
                Case "IrsFormData1099c"
                    Return QueryBuilder.Get1099CDataForAll(filingMethod)
                Case "IrsFormData1099Div"
                    Return QueryBuilder.Get1099DivDataForAll(filingMethod)
                Case "IrsFormData1099G"
                    Return QueryBuilder.Get1099GDataForAll(filingMethod)
                Case "IrsFormData1099Int"
                    Return QueryBuilder.Get1099IntDataForAll(filingMethod)
                Case "IrsFormData1099Misc"
                    Return QueryBuilder.Get1099MiscDataForAll(filingMethod)
                Case "IrsFormData1099Nec"
                    Return QueryBuilder.Get1099NecDataForAll(filingMethod)
                Case "IrsFormData1099Patr"
                    Return QueryBuilder.Get1099PatrDataForAll(filingMethod)
                Case "IrsFormData1099R"
                    Return QueryBuilder.Get1099RDataForAll(filingMethod)
                Case "IrsFormData1099S"
                    Return QueryBuilder.Get1099SDataForAll(filingMethod)
                Case "IrsFormData5498"
                    Return QueryBuilder.Get5498DataForAll(filingMethod)
                Case "IrsFormDataW2g"
                    Return QueryBuilder.GetW2GDataForAll(filingMethod)
                Case Else
                    Throw New ArgumentException("Form 1096 does not transmit " & formType & ".", NameOf(formType))
            End Select
        End Function

        Private Shared Function TotalsQuery(formTable As String, federalTax As String, amount As String, filingMethod As String) As String
            Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms, SUM(" & federalTax & ") AS FederalIncomeTaxWithheld,
                                     SUM(" & amount & ") AS TotalAmount, 0 AS WithNEC
                                 FROM Filer f INNER JOIN Recipient r ON f.Id = r.FilerId INNER JOIN " & formTable & " frm ON r.Id = frm.RecipientId
                                 WHERE f.Id = @FilerId "
            If filingMethod = "0" Then sql &= " and frm.IsEFile = 1 "
            If filingMethod = "1" Then sql &= " and frm.IsEFile = 0 "
            Return sql
        End Function

        Private Shared Function AmountOf(value As Object) As Decimal
            Return If(value Is DBNull.Value, 0D, Convert.ToDecimal(value))
        End Function

    End Class

End Namespace
