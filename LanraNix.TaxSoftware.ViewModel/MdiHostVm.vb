Imports LanraNix.Utilities
Imports Mono.Data.Sqlite

Namespace ViewModel

    ''' <summary>
    ''' The main window's view model: it owns the open database, which every view model then uses,
    ''' and lists the filers to choose from.
    ''' </summary>
    Public Class MdiHostVm
        Inherits BaseVm

        Public Sub New(databaseConnection As SqliteConnection)
            Connection = databaseConnection
            ConnectionString = databaseConnection.ConnectionString
        End Sub

        ''' <summary>Runs a query of the view and returns its rows.</summary>
        Public Function GetDetails(sql As String) As DataTable
            Return GetTable(sql)
        End Function

        ''' <summary>
        ''' One row per filer: Id and Name (tax id and name as the list shows them), ordered by name.
        ''' </summary>
        Public Function GetFilers() As DataTable
            Dim filers = GetTable("SELECT f.Id, b.TaxId, b.IsTaxIdSSN, b.EntityName1, b.PersNameFirst, b.PersNameLast
                                   FROM Filer f INNER JOIN BusinessEntity b ON b.Id = f.FilerEntityId
                                   ORDER BY b.EntityName1, b.PersNameLast, f.Id;")
            filers.Columns.Add("Name", GetType(String))
            For Each row As DataRow In filers.Rows
                Dim name As String = row("EntityName1").ToString()
                If Not String.IsNullOrEmpty(row("PersNameLast").ToString()) Then
                    name = (row("PersNameFirst").ToString() & " " & row("PersNameLast").ToString()).Trim() & If(name = String.Empty, String.Empty, " - " & name)
                End If
                row("Name") = DataEncryption.Decrypt(row("TaxId").ToString()) & "   " & name
            Next
            Return filers
        End Function

        ''' <summary>The countries of lkupCountry (Code, Name), ordered by name.</summary>
        Public Function GetCountries() As DataTable
            Return GetTable("SELECT Code, Name FROM lkupCountry ORDER BY Name;")
        End Function

        ''' <summary>
        ''' The finished, not voided forms in formTable (a name of IrsForm1096Vm.FormTypes) of the
        ''' filer's recipients, one row per form: RecipientId, RecipientTIN, FirstName, LastName,
        ''' CompanyName and ClientId. findAll 0 keeps e-filed forms, 1 paper forms, others all.
        ''' </summary>
        Public Function GetReadyForms(filerId As Integer, formTable As String, findAll As Integer) As DataTable
            CheckFormTable(formTable)
            Return WithPlainTaxIds(GetTable("SELECT r.Id AS RecipientId, b.TaxId AS RecipientTIN, b.PersNameFirst AS FirstName, b.PersNameLast AS LastName,
                                                 IFNULL(b.EntityName2, '') AS CompanyName, frm.ClientId
                                             FROM Recipient r INNER JOIN BusinessEntity b ON b.Id = r.RecipientEntityId
                                                 INNER JOIN " & formTable & " frm ON frm.RecipientId = r.Id
                                             WHERE r.FilerId = @FilerId AND frm.IsVoid = 0 AND frm.IsFinished = 1 AND frm.IsEFile <> @NotFilingMethod
                                             ORDER BY b.PersNameLast, b.EntityName2, r.Id, frm.ClientId;",
                                            "@FilerId", filerId, "@NotFilingMethod", findAll))
        End Function

        ''' <summary>
        ''' The filer's recipients that have no finished, not voided form in formTable: RecipientId,
        ''' RecipientTIN, FirstName, LastName and CompanyName.
        ''' </summary>
        Public Function GetRecipientsWithoutForm(filerId As Integer, formTable As String) As DataTable
            CheckFormTable(formTable)
            Return WithPlainTaxIds(GetTable("SELECT r.Id AS RecipientId, b.TaxId AS RecipientTIN, b.PersNameFirst AS FirstName, b.PersNameLast AS LastName,
                                                 IFNULL(b.EntityName2, '') AS CompanyName
                                             FROM Recipient r INNER JOIN BusinessEntity b ON b.Id = r.RecipientEntityId
                                             WHERE r.FilerId = @FilerId AND NOT EXISTS (SELECT 1 FROM " & formTable & " frm
                                                 WHERE frm.RecipientId = r.Id AND frm.IsVoid = 0 AND frm.IsFinished = 1)
                                             ORDER BY b.PersNameLast, b.EntityName2, r.Id;", "@FilerId", filerId))
        End Function

        Private Shared Sub CheckFormTable(formTable As String)
            If Array.IndexOf(IrsForm1096Vm.FormTypes, formTable) < 0 Then Throw New ArgumentException("There is no form table " & formTable & ".", NameOf(formTable))
        End Sub

        Private Shared Function WithPlainTaxIds(table As DataTable) As DataTable
            For Each row As DataRow In table.Rows
                row("RecipientTIN") = DataEncryption.Decrypt(row("RecipientTIN").ToString())
            Next
            Return table
        End Function

    End Class

End Namespace
