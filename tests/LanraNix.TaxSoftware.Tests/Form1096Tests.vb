Imports System.IO
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' Form 1096 through its control on the DataList host, on a database holding one payer with
''' 1099-MISC forms (one paper, one e-filed, one voided), and Validator1096's rules.
''' </summary>
Public Class Form1096Tests
    Implements IDisposable

    Private ReadOnly DatabasePath As String = Path.Combine(Path.GetTempPath(), "taxsoftware-" & Guid.NewGuid().ToString("N") & ".db")
    Private ReadOnly Db As SqliteConnection
    Private ReadOnly Host As MdiHostVm
    Private ReadOnly Payer As FilerVm
    Private ReadOnly List As DataList

    Public Sub New()
        Db = TaxDatabase.Open("Data Source=" & DatabasePath & ";Version=3")
        Host = New MdiHostVm(Db)
        Payer = New FilerVm With {.TaxId = "12-3456789", .EntityName1 = "Harbor Supply", .AddressLine1 = "1 Main St",
                                  .City = "Austin", .StateOrProvince = "TX", .PostalCode = "78701", .ContactPerson = "Old Contact"}
        Assert.Empty(Payer.Save())
        AddMiscForm("Ann", 1000.5D, 100D, isEFile:=False, isVoid:=False)
        AddMiscForm("Bob", 499.5D, 50D, isEFile:=True, isVoid:=False)
        AddMiscForm("Cy", 9999D, 999D, isEFile:=False, isVoid:=True)
        List = New DataList(Host, New FilerVm(Host, Payer.Id, String.Empty), IrsFormEnum.Form1096)
        List.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        List.IrsForm1096Uc1.BChange = False
        List.Close()
        List.Dispose()
        Db.Dispose()
        File.Delete(DatabasePath)
    End Sub

    <Fact>
    Public Sub TickingAFormTypeShowsItsFormsAndTotalsAndTheContactIsSavedOnceValid()
        Assert.Equal("Harbor Supply", Box(Of TextBox)("txtFilerEntityName1").Text)
        Assert.Equal("12-3456789", Box(Of TextBox)("txtTaxpayerNo").Text)

        Box(Of CheckBox)("IrsFormData1099Misc").Checked = True
        Assert.Equal(2, List.dgvRecipFormsReadyForFiling.Rows.Count)
        Assert.Equal("2", Box(Of TextBox)("txtTotalForm").Text)
        Assert.Equal("150.00", Box(Of TextBox)("txtFederal").Text)
        Assert.Equal("1,500.00", Box(Of TextBox)("txtTotalAmout").Text)
        Assert.True(List.btnSave.Enabled)

        Assert.All({"txtPersonName", "txtPhone", "txtFaxNum", "txtEmailAddress"}, Sub(name) Assert.False(Box(Of TextBox)(name).ReadOnly))
        Box(Of TextBox)("txtPersonName").Text = "Ann Lee"
        Box(Of TextBox)("txtPhone").Text = "(555) 123-4567"
        Box(Of TextBox)("txtEmailAddress").Text = "ann.example.com"
        Assert.Equal({"ContactEmail"}, List.SaveForm().Keys)
        Assert.Equal(0L, Scalar("SELECT COUNT(1) FROM IrsFormData1096;"))
        Assert.Equal("Old Contact", Scalar("SELECT CompContactName FROM BusinessEntity WHERE EntityType = 'F';"))

        Box(Of TextBox)("txtEmailAddress").Text = "ann@example.com"
        Assert.Empty(List.SaveForm())
        Assert.Empty(List.SaveForm())
        Using stored = New SqliteCommand("SELECT TotalFormCount, FederalTaxWithheld, TotalReportedAmount, b.CompContactName, b.CompContactEmail, b.Phone
                                          FROM IrsFormData1096 t INNER JOIN Filer f ON f.Id = t.FilerId INNER JOIN BusinessEntity b ON b.Id = f.FilerEntityId
                                          WHERE t.FILING = 'P' AND t.IrsFormData1099Misc = 1;", Db).ExecuteReader()
            Assert.True(stored.Read())
            Assert.Equal({"2", "150", "1500", "Ann Lee", "ann@example.com", "(555) 123-4567"},
                         Enumerable.Range(0, 6).Select(Function(i) Convert.ToString(stored(i), Globalization.CultureInfo.InvariantCulture)))
            Assert.False(stored.Read())
        End Using
    End Sub

    <Fact>
    Public Sub TheFilingMethodLimitsTheFormsAndTotals()
        Box(Of CheckBox)("IrsFormData1099Misc").Checked = True
        List.cbGetEfile.Text = "Paper"
        Assert.Equal(1, List.dgvRecipFormsReadyForFiling.Rows.Count)
        Assert.Equal("1", Box(Of TextBox)("txtTotalForm").Text)
        Assert.Equal("1,000.50", Box(Of TextBox)("txtTotalAmout").Text)
        List.cbGetEfile.Text = "E-File"
        Assert.Equal("499.50", Box(Of TextBox)("txtTotalAmout").Text)
    End Sub

    <Fact>
    Public Sub TotalsOfPaperAndEFiledFormsKeepTheirCents()
        AddMiscForm("Dee", 0.25D, 0.1D, isEFile:=True, isVoid:=False)
        Box(Of CheckBox)("IrsFormData1099Misc").Checked = True
        Assert.Equal("150.10", Box(Of TextBox)("txtFederal").Text)
        Assert.Equal("1,500.25", Box(Of TextBox)("txtTotalAmout").Text)
    End Sub

    <Theory>
    <InlineData("IrsFormData1099K")>
    Public Sub AnUnsupportedFormTypeUnticksItself(formType As String)
        Box(Of CheckBox)(formType).Checked = True
        Assert.False(Box(Of CheckBox)(formType).Checked)
    End Sub

    <Theory>
    <InlineData("ContactName", "", "ContactName")>
    <InlineData("ContactName", "A name much longer than forty characters in all", "ContactName")>
    <InlineData("ContactNum", "555-1234", "ContactNum")>
    <InlineData("ContactFaxNum", "(555) 123-456", "ContactFaxNum")>
    <InlineData("ContactEmail", "ann@example", "ContactEmail")>
    <InlineData("TotalAmout", "1,2O0.00", "TotalAmout")>
    <InlineData("Federal", "-5.00", "Federal")>
    <InlineData("ContactFaxNum", "", Nothing)>
    Public Sub Validator1096ReportsTheFieldAtFault(field As String, value As String, expected As String)
        Dim vm As New IrsForm1096Vm(Nothing) With {.ContactName = "Ann Lee", .ContactNum = "(555) 123-4567", .ContactFaxNum = "5551234568",
                                                    .ContactEmail = "ann@example.com", .TotalAmout = "1,500.00", .Federal = "150.00"}
        GetType(IrsForm1096Vm).GetProperty(field).SetValue(vm, value)
        Dim errors = New Validator1096().ValidForm(vm)
        Assert.Equal(If(expected Is Nothing, New String() {}, {expected}), errors.Keys)
    End Sub

    Private Function Box(Of T As Control)(name As String) As T
        Return CType(List.IrsForm1096Uc1.Controls.Find(name, True).Single(), T)
    End Function

    Private Function Scalar(sql As String) As Object
        Using command As New SqliteCommand(sql, Db)
            Return command.ExecuteScalar()
        End Using
    End Function

    Private Sub AddMiscForm(firstName As String, rent As Decimal, federalTax As Decimal, isEFile As Boolean, isVoid As Boolean)
        Dim recipient As New RecipientVm(Host, Payer, 0) With {.TaxId = "123-45-678" & firstName.Length, .IsTaxIdSsn = True, .PersonNameFirst = firstName,
                                                                .PersonNameLast = "Ray", .AddressLine1 = "2 Oak St", .City = "Austin",
                                                                .StateOrProvince = "TX", .PostalCode = "78702"}
        Assert.Empty(recipient.Save())
        BaseVm.ExecuteNonQuery("INSERT INTO IrsFormData1099Misc (RecipientId, ClientId, AmtRent, AmtFederalIncomeTaxWithheld, IsEFile, IsVoid, IsFinished)
                                VALUES (@RecipientId, '1', @Rent, @Federal, @IsEFile, @IsVoid, 1);",
                               "@RecipientId", recipient.Id, "@Rent", rent, "@Federal", federalTax, "@IsEFile", isEFile, "@IsVoid", isVoid)
    End Sub

End Class
