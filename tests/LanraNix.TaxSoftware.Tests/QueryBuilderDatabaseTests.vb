Imports LanraNix.Utilities
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' QueryBuilder's statements run on a database the program makes (TaxDatabase) from its base
''' schema, holding one payer, its recipient and the forms each test stores.
''' </summary>
Public Class QueryBuilderDatabaseTests
    Implements IDisposable

    ' Opened the way the program opens a new database: base schema, upgrades, view scripts.
    Private ReadOnly Db As SqliteConnection = TaxDatabase.Open("Data Source=:memory:")
    ''' <summary>
    ''' Set once by the constructor. xUnit builds a new instance for each test, so every test starts
    ''' from this one payer, filer and recipient in its own in-memory database.
    ''' </summary>
    Private ReadOnly PayerEntityId As Integer
    Private ReadOnly FilerId As Integer
    Private ReadOnly RecipientEntityId As Integer
    Private ReadOnly RecipientId As Integer

    ''' <summary>
    ''' The payer's entity row goes in first, then the Filer row that points at it, then a recipient
    ''' under that filer. Insert puts 0 in every other NOT NULL column that has no default.
    ''' </summary>
    Public Sub New()
        PayerEntityId = Insert(Db, "BusinessEntity", "TaxId", "12-3456789", "EntityName1", "Harbor Supply", "EntityName2", "Inc",
                               "PersNameFirst", "Ann", "PersNameLast", "Lee", "AddressStateOrProvince", "CA",
                               "AddressCountryCode", "US", "Phone", "5551234567")
        FilerId = Insert(Db, "Filer", "FilerEntityId", PayerEntityId)
        RecipientId = AddRecipient("123-45-6789", "Bob", "Ray")
        ' AddRecipient returns only the Recipient rowid, so the recipient's entity id is read back
        ' from that row. SQLite hands it over as a 64-bit value, hence CInt.
        RecipientEntityId = CInt(Scalar(Db, "SELECT RecipientEntityId FROM Recipient WHERE Id = @Id;", "@Id", RecipientId))
    End Sub

    ''' <summary>
    ''' Closing the connection ends the in-memory database, so nothing outlives the test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    ''' <summary>
    ''' Each probe query must throw on a database built from the base schema alone, must run once
    ''' its upgrade is applied, and must also run on Db, which TaxDatabase.Open has already
    ''' upgraded.
    ''' </summary>
    <Theory>
    <InlineData("IsExistedVersion", "CreateTitleVersionInSetting")>
    <InlineData("IsExistedOptionToEfile", "CreateOptionToEfilePreparer")>
    <InlineData("CheckDeadlineTable", "CreateFilingDeadlineTable")>
    <InlineData("ChecktopDomainTable", "CreateTopDomainListTable")>
    <InlineData("Check1099Gtable", "AduG3RpaTzoqj0855T")>
    <InlineData("Check1099PatrTable", "ModifiedTable1099Patr")>
    <InlineData("CheckExportTable", "CreateExportPayer")>
    Public Sub ProbeFailsOnTheBaseSchemaAndPassesOnceUpgraded(probe As String, upgrade As String)
        ' BaseSchema returns a second, separate in-memory database with no upgrades applied.
        Using old = BaseSchema()
            ' Rows runs the query through a reader, so a missing table or column shows up as the
            ' SqliteException here.
            Assert.Throws(Of SqliteException)(Sub() Rows(old, Sql(probe)))
            Execute(old, Sql(upgrade))
            ' There is no assertion: the test passes as long as the probe no longer throws.
            Rows(old, Sql(probe))
        End Using
        ' This shows that the upgrades run by TaxDatabase.Open cover the same probe.
        Rows(Db, Sql(probe))
    End Sub

    ''' <summary>
    ''' Each upgrade runs on a base-schema table that already holds a row. That row must survive,
    ''' and the new column must read the given value. An expected "" matches NULL because
    ''' Convert.ToString turns DBNull into an empty string.
    ''' </summary>
    <Theory>
    <InlineData("CreateTitleVersionInSetting", "Setting", "TitleVersion", "24.1.0.0")>
    <InlineData("CreateOptionToEfilePreparer", "Preparer", "OptionToEfile", "NotNow")>
    <InlineData("AddQaColumn", "SoftwareProductKey", "IsAvailableQA", "No")>
    <InlineData("AduG3RpaTzoqj0855T", "IrsFormData1099G", "IsStateFiling2", "False")>
    <InlineData("AddNewFieldToTable1099G", "IrsFormData1099G", "AmtFamilyLeave", "")>
    <InlineData("ModifyTable1099Int", "IrsFormData1099Int", "Email", "")>
    <InlineData("AddNewFieldsToTable1099Misc", "IrsFormData1099Misc", "AmtOverTime", "")>
    <InlineData("AddNewFieldsToTable1099Nec", "IrsFormData1099Nec", "AmtOverTime", "")>
    <InlineData("ModifiedTable1099Patr", "IrsFormData1099Patr", "IsCoop", "False")>
    <InlineData("AddNewFieldToTable1099R", "IrsFormData1099R", "IsTrumpAccount", "False")>
    <InlineData("CreateTable1099R", "IrsFormData1099R", "ClientId", "0")>
    <InlineData("AddNewFieldToTable1099S", "IrsFormData1099S", "DigitalAssetDate", "")>
    <InlineData("AddNewFieldsToTableW2", "IrsFormDataW2", "TTOC2", "")>
    <InlineData("CreateTableW3", "IrsFormDataW3", "IsEfile", "")>
    <InlineData("AddNewFieldsToTableW2C", "IrsFormDataW2c", "TTOC2Correct", "")>
    Public Sub UpgradeKeepsTheRowsAndAddsItsColumn(upgrade As String, table As String, column As String, expected As String)
        Using old = BaseSchema()
            ' Only Id is given. Insert fills the other required columns with 0.
            Insert(old, table, "Id", 7)
            Execute(old, Sql(upgrade))
            ' Single throws unless exactly one row comes back, so an upgrade that dropped or
            ' doubled the row fails here.
            Dim kept = Rows(old, "SELECT Id, " & column & " FROM " & table & ";").Single()
            Assert.Equal(7L, CLng(kept("Id")))
            ' Values are compared as text, so defaults such as False or 0 are checked in the form
            ' the column returns them.
            Assert.Equal(expected, Convert.ToString(kept(column)))
        End Using
    End Sub

    ''' <summary>
    ''' Several data upgrades run in turn on the same database, each checked right after it runs.
    ''' </summary>
    <Fact>
    Public Sub DataUpgradesChangeOnlyTheRowsTheyAreFor()
        ' Four 1099-PATR rows share RecipientIrsFormDataId 5. Ids 1 to 3 carry ClientId 01 and Id
        ' 4 carries 02.
        For Each clientId In {"01", "01", "01", "02"}
            AddForm("IrsFormData1099Patr", "RecipientIrsFormDataId", 5, "ClientId", clientId)
        Next
        Execute(Db, QueryBuilder.DeleteDupTransaction1099Patr())
        ' Only 3 and 4 are left. Among the rows that repeat these values, the highest Id is kept,
        ' and the lone 02 row is untouched.
        Assert.Equal({3L, 4L}, Rows(Db, "SELECT Id FROM IrsFormData1099Patr ORDER BY Id;").Select(Function(r) CLng(r("Id"))))

        ' The count taken before two prefixes are added must come back after UpdateFedIdList runs.
        Dim prefixes = CLng(Scalar(Db, "SELECT COUNT(1) FROM lkupEinValidPrefix;"))
        Insert(Db, "lkupEinValidPrefix", "EinPrefix", "69")
        Insert(Db, "lkupEinValidPrefix", "EinPrefix", "70")
        Execute(Db, QueryBuilder.UpdateFedIdList())
        Assert.Equal(prefixes, Scalar(Db, "SELECT COUNT(1) FROM lkupEinValidPrefix;"))

        ' Only the payer entity is flagged. After the reset the payer's CompIsSelfComp still reads
        ' 1 and the recipient's reads 0, so the update touched only the entity it was given.
        Execute(Db, QueryBuilder.UpdateBusinessEntityExport(PayerEntityId, 1))
        Execute(Db, QueryBuilder.ResetBusinessEntityExport())
        Assert.Equal({1L, 0L}, Rows(Db, "SELECT CompIsSelfComp FROM BusinessEntity ORDER BY Id;").Select(Function(r) Convert.ToInt64(r("CompIsSelfComp"))))

        ' The upgraded schema already holds 23 deadlines. FillUpDeadLines writes the
        ' recipient-copy text, checked here on the 5498 row.
        Assert.Equal(23L, Scalar(Db, "SELECT COUNT(1) FROM FilingDeadlines;"))
        Execute(Db, QueryBuilder.FillUpDeadLines())
        Assert.Equal("May 31**", Scalar(Db, "SELECT RecipientCopy FROM FilingDeadlines WHERE FormType = @Form;", "@Form", "5498"))
        ' After the alignment list is built, the row with Id 34 is deleted. Create1099NecAlignment
        ' must then leave the table at 34 rows.
        Execute(Db, QueryBuilder.CreateAlignmentList())
        Execute(Db, "DELETE FROM FormAlignment WHERE Id = @Id;", "@Id", 34)
        Execute(Db, QueryBuilder.Create1099NecAlignment())
        Assert.Equal(34L, Scalar(Db, "SELECT COUNT(1) FROM FormAlignment;"))
    End Sub

    ''' <summary>
    ''' Form tables get two finished forms and one unfinished form for the recipient. The
    ''' per-recipient views must list only the finished two, and the totals views must return one
    ''' row that counts them. Tables without RecipientId get two rows of the filer.
    ''' </summary>
    <Theory>
    <InlineData("vwFilers", "", 1)>
    <InlineData("vwRecipients", "", 1)>
    <InlineData("viewTempFilers", "TempFiler", 1)>
    <InlineData("vwExcelErrors", "ErrorExcel", 1)>
    <InlineData("viewForm1094CPerRecipientPerFiler", "IrsFormData1094C", 2)>
    <InlineData("viewForm1098PerRecipientPerFiler", "IrsFormData1098", 2)>
    <InlineData("viewForm1098ePerRecipientPerFiler", "IrsFormData1098E", 2)>
    <InlineData("viewForm1098tPerRecipientPerFiler", "IrsFormData1098T", 2)>
    <InlineData("viewForm1099aPerRecipientPerFiler", "IrsFormData1099A", 2)>
    <InlineData("viewForm1099bPerRecipientPerFiler", "IrsFormData1099B", 2)>
    <InlineData("viewForm1099cPerRecipientPerFiler", "IrsFormData1099C", 2)>
    <InlineData("viewForm1099divPerRecipientPerFiler", "IrsFormData1099Div", 2)>
    <InlineData("viewForm1099gPerRecipientPerFiler", "IrsFormData1099G", 2)>
    <InlineData("viewForm1099intPerRecipientPerFiler", "IrsFormData1099Int", 2)>
    <InlineData("viewForm1099miscPerRecipientPerFiler", "IrsFormData1099Misc", 2)>
    <InlineData("viewForm1099NecPerRecipientPerFiler", "IrsFormData1099Nec", 2)>
    <InlineData("viewForm1099PatrPerRecipientPerFiler", "IrsFormData1099Patr", 2)>
    <InlineData("viewForm1099rPerRecipientPerFiler", "IrsFormData1099R", 2)>
    <InlineData("viewForm1099sPerRecipientPerFiler", "IrsFormData1099S", 2)>
    <InlineData("viewForm5498PerRecipientPerFiler", "IrsFormData5498", 2)>
    <InlineData("viewFormW2gPerRecipientPerFiler", "IrsFormDataW2G", 2)>
    <InlineData("viewFormW2PerRecipientPerFiler", "IrsFormDataW2", 2)>
    <InlineData("viewFormW2CPerRecipientPerFiler", "IrsFormDataW2c", 2)>
    <InlineData("IrsForm1098Totals", "IrsFormData1098", 1)>
    <InlineData("IrsForm1098eTotals", "IrsFormData1098E", 1)>
    <InlineData("IrsForm1098tTotals", "IrsFormData1098T", 1)>
    <InlineData("IrsForm1099aTotals", "IrsFormData1099A", 1)>
    <InlineData("IrsForm1099bTotals", "IrsFormData1099B", 1)>
    <InlineData("IrsForm1099cTotals", "IrsFormData1099C", 1)>
    <InlineData("IrsForm1099DivTotals", "IrsFormData1099Div", 1)>
    <InlineData("IrsForm1099GTotals", "IrsFormData1099G", 1)>
    <InlineData("IrsForm1099IntTotals", "IrsFormData1099Int", 1)>
    <InlineData("IrsForm1099miscTotals", "IrsFormData1099Misc", 1)>
    <InlineData("IrsForm1099NecTotals", "IrsFormData1099Nec", 1)>
    <InlineData("IrsForm1099PatrTotals", "IrsFormData1099Patr", 1)>
    <InlineData("IrsForm1099rTotals", "IrsFormData1099R", 1)>
    <InlineData("IrsForm1099sTotals", "IrsFormData1099S", 1)>
    <InlineData("IrsForm5498Totals", "IrsFormData5498", 1)>
    <InlineData("IrsFormW2gTotals", "IrsFormDataW2G", 1)>
    Public Sub ViewScriptsCreateViewsOfTheStoredFinishedForms(view As String, table As String, expectedRows As Integer)
        ' Two finished forms and an unfinished one; tables without forms get rows of the payer,
        ' here one without a phone on file.
        Execute(Db, "UPDATE BusinessEntity SET Phone = NULL;")
        ' The TempFiler row reuses FilerId as its own Id and points at a new TempBusinessEntity,
        ' whose rowid comes from the inner Insert.
        If table = "TempFiler" Then
            Insert(Db, "TempFiler", "Id", FilerId, "FilerEntityId", Insert(Db, "TempBusinessEntity", "TaxId", "98-7654321"))
        ElseIf table <> "" AndAlso HasColumn(table, "RecipientId") Then
            AddForm(table, "IsFinished", 1)
            AddForm(table, "IsFinished", 1)
            AddForm(table, "IsFinished", 0)
        ElseIf table <> "" Then
            Insert(Db, table, "FilerId", FilerId)
            Insert(Db, table, "FilerId", FilerId)
        End If
        ' SELECT * keeps the view's own column order, which the next check relies on.
        Dim found = Rows(Db, "SELECT * FROM " & view & ";")
        Assert.Equal(expectedRows, found.Count)
        ' The first column of every row must be the filer's Id.
        Assert.All(found, Sub(r) Assert.Equal(CLng(FilerId), CLng(r.Values.First())))
        ' Totals views report their count under one of two column names. It must be 2 because the
        ' unfinished form is left out.
        If view.EndsWith("Totals") Then Assert.Equal(2L, CLng(found.Single().First(Function(c) c.Key = "CountOfCOMPFEDID" OrElse c.Key = "FormCount").Value))
    End Sub

    ''' <summary>
    ''' The unfinished 1000 is left out, so rents total 100.1 + 200.25 = 300.35. Proceeds of 2500
    ''' come back with two decimals, and the digital asset number 0.5 with ten.
    ''' </summary>
    <Fact>
    Public Sub TotalsViewsSumFinishedFormsAsFormattedText()
        AddForm("IrsFormData1099Misc", "IsFinished", 1, "AmtRent", 100.1)
        AddForm("IrsFormData1099Misc", "IsFinished", 1, "AmtRent", 200.25)
        AddForm("IrsFormData1099Misc", "IsFinished", 0, "AmtRent", 1000)
        AddForm("IrsFormData1099S", "IsFinished", 1, "AmtGrossProceeds", 2500, "DigitalAssetNumber", "0.5")
        ' A String compared with the Object from Scalar is equal only when the view returns text,
        ' not a number.
        Assert.Equal("300.35", Scalar(Db, "SELECT RENTS FROM IrsForm1099miscTotals WHERE Id = @Id;", "@Id", FilerId))
        Dim totals = Rows(Db, "SELECT Proceeds, DigitalAssetNumber FROM IrsForm1099sTotals WHERE Id = @Id;", "@Id", FilerId).Single()
        Assert.Equal("2500.00", totals("Proceeds"))
        Assert.Equal("0.5000000000", totals("DigitalAssetNumber"))
    End Sub

    <Fact>
    Public Sub ProductKeyListIsReplacedAndPreparerRecordAdded()
        ' Row 30 starts with an old partner site, and UpdateTrTestSites must overwrite that site.
        Insert(Db, "SoftwareProductKey", "Id", 30, "CodeNumber", "6184 5972 TEST", "PartnerSite", "old.example")
        Execute(Db, QueryBuilder.UpdateTrTestSites())
        Assert.Equal("testsite.partner.example", Scalar(Db, "SELECT PartnerSite FROM SoftwareProductKey WHERE Id = @Id;", "@Id", 30))
        ' The statement runs twice, yet the table ends with 2 rows: row 30 plus a single added
        ' row, so a rerun adds no copy.
        Execute(Db, QueryBuilder.UpdateLaserLinkXlTestSites())
        Execute(Db, QueryBuilder.UpdateLaserLinkXlTestSites())
        Assert.Equal(2L, Scalar(Db, "SELECT COUNT(1) FROM SoftwareProductKey;"))

        ' InsertNewProductKeys replaces the whole list. Only Ids 1 to 16 remain, split 6 LSL, 7 TR
        ' and 3 ACA, and each row is marked available for QA.
        Execute(Db, QueryBuilder.InsertNewProductKeys())
        Dim keys = Rows(Db, "SELECT Id, CodeNumber, SoftwareTitle, IsAvailableQA FROM SoftwareProductKey ORDER BY Id;")
        Assert.Equal(Enumerable.Range(1, 16).Select(Function(i) CLng(i)), keys.Select(Function(r) CLng(r("Id"))))
        Assert.Equal({6, 7, 3}, {"LSL", "TR", "ACA"}.Select(Function(t) keys.Where(Function(r) CStr(r("SoftwareTitle")) = t).Count()))
        Assert.All(keys, Sub(r) Assert.Equal("Yes", r("IsAvailableQA")))
        Assert.Equal("CCCC CCCC TEST", keys.Last()("CodeNumber"))

        ' The title goes into the SQL text itself and no parameters are passed, so the apostrophe
        ' checks that the statement quotes it correctly. The product key is stored as an empty
        ' string.
        Execute(Db, QueryBuilder.CreatePeparerRecord("O'Neil Payroll"))
        Dim preparer = Rows(Db, "SELECT SoftwareTitle, ProductKey, IsRegistered FROM Preparer;").Single()
        Assert.Equal("O'Neil Payroll", preparer("SoftwareTitle"))
        Assert.Equal("", preparer("ProductKey"))
    End Sub

    ''' <summary>
    ''' Each statement is fetched through Sql with a filing-method argument: "0" totals e-filed
    ''' forms, "1" paper forms and "" both. An empty amount or tax column name means the form has
    ''' none, and that total must read 0.
    ''' </summary>
    <Theory>
    <InlineData("Get1099CDataForAll", "IrsFormData1099C", "AmtDebt", "")>
    <InlineData("Get1099DivDataForAll", "IrsFormData1099Div", "AmtTotalDividends", "AmtFederalTax")>
    <InlineData("Get1099GDataForAll", "IrsFormData1099G", "", "AmtFederalTax")>
    <InlineData("Get1099IntDataForAll", "IrsFormData1099Int", "InterestIncome", "FederalIncome")>
    <InlineData("Get1099MiscDataForAll", "IrsFormData1099Misc", "AmtRent", "AmtFederalIncomeTaxWithheld")>
    <InlineData("Get1099NecDataForAll", "IrsFormData1099Nec", "AmtNonECompensation", "AmtFederalIncomeTaxWithheld")>
    <InlineData("Get1099PatrDataForAll", "IrsFormData1099Patr", "AmtNonqualified", "AmtFederalTax")>
    <InlineData("Get1099RDataForAll", "IrsFormData1099R", "AmtGrossDistribution", "AmtFederalTax")>
    <InlineData("Get1099SDataForAll", "IrsFormData1099S", "AmtGrossProceeds", "")>
    <InlineData("Get5498DataForAll", "IrsFormData5498", "AmtRollover", "")>
    <InlineData("GetW2GDataForAll", "IrsFormDataW2G", "AmtReportWinnings", "AmtFederalTax")>
    Public Sub DataForAllTotalsThePayersFormsByFilingMethod(statement As String, table As String, amount As String, tax As String)
        ' An e-filed form of 100 with 10 withheld and a paper form of 50 with 5 withheld.
        For Each eFiled In {1, 0}
            ' The e-filed form (1) is added first, then the paper form (0).
            Dim values As New List(Of Object) From {"IsEFile", eFiled}
            ' 50 + 50 × 1 gives 100 for the e-filed form and 50 for the paper one. The tax works
            ' out the same way, to 10 and 5.
            If amount <> "" Then values.AddRange({amount, 50 + 50 * eFiled})
            If tax <> "" Then values.AddRange({tax, 5 + 5 * eFiled})
            AddForm(table, values.ToArray())
        Next
        ' The expected totals are 100 for method "0", 50 for "1" and 150 for "". The withheld tax
        ' is a tenth of each: 10, 5 and 15.
        For Each expected In {(Method:="0", Forms:=1, Amount:=100D), (Method:="1", Forms:=1, Amount:=50D), (Method:="", Forms:=2, Amount:=150D)}
            ' Sql passes the method as the statement's only argument. The filer is bound
            ' afterwards through @FilerId.
            Dim totals = Rows(Db, Sql(statement, expected.Method), "@FilerId", FilerId).Single()
            Assert.Equal(CLng(FilerId), CLng(totals("Id")))
            Assert.Equal(CLng(expected.Forms), CLng(totals("totalForms")))
            Assert.Equal(If(amount = "", 0D, expected.Amount), CDec(totals("TotalAmount")))
            Assert.Equal(If(tax = "", 0D, expected.Amount / 10), CDec(totals("FederalIncomeTaxWithheld")))
            ' WithNEC is 1 only when the totalled table is the 1099-NEC one.
            Assert.Equal(If(table = "IrsFormData1099Nec", 1L, 0L), CLng(totals("WithNEC")))
        Next
    End Sub

    ''' <summary>
    ''' The void form is left out, so one form of 100 with 10 withheld remains. FormType repeats the
    ''' table name exactly as passed, casing included.
    ''' </summary>
    <Theory>
    <InlineData("IrsFormData1098", "AmtMortgageInterest", "")>
    <InlineData("IrsFormData1098E", "AmtLoanInterest", "")>
    <InlineData("IrsFormData1098t", "", "")>
    <InlineData("IrsFormData1099A", "", "")>
    <InlineData("IrsFormData1099b", "AmtBartering", "AmtFederalTax")>
    <InlineData("IrsFormData1099c", "AmtDebt", "")>
    <InlineData("IrsFormData1099Cap", "AmtAggregate", "")>
    <InlineData("IrsFormData1099Div", "AmtExemptInterest", "AmtFederalTax")>
    <InlineData("IrsFormData1099G", "", "AmtFederalTax")>
    <InlineData("IrsFormData1099Int", "BondPremiumOnTaxExempt", "FederalIncome")>
    <InlineData("IrsFormData1099Ltc", "AmtDeathBenefits", "")>
    <InlineData("IrsFormData1099Misc", "AmtExcessGoldParachutePmt", "AmtFederalIncomeTaxWithheld")>
    <InlineData("IrsFormData1099Nec", "AmtNonECompensation", "AmtFederalIncomeTaxWithheld")>
    <InlineData("IrsFormData1099Oid", "AmtUsTreasury", "AmtFederalTax")>
    <InlineData("IrsFormData1099Patr", "AmtDomestic", "AmtFederalTax")>
    <InlineData("IrsFormData1099Q", "AmtGrossDistribution", "")>
    <InlineData("IrsFormData1099R", "AmtGrossDistribution", "AmtFederalTax")>
    <InlineData("IrsFormData1099S", "AmtGrossProceeds", "")>
    <InlineData("IrsFormData1099Sa", "AmtGrossDistribution", "")>
    <InlineData("IrsFormData3921", "AmtFairMarket", "")>
    <InlineData("IrsFormData3922", "AmtFMVExercise", "")>
    <InlineData("IrsFormData5498", "AmtRepayments", "")>
    <InlineData("IrsFormData5498Esa", "AmtRollover", "")>
    <InlineData("IrsFormData5498Sa", "AmtTotalContributions", "")>
    <InlineData("IrsFormDataW2g", "AmtReportWinnings", "AmtFederalTax")>
    Public Sub Get1096DataForPrintTotalsThePayersFormsOfEachType(taxForm As String, amount As String, tax As String)
        ' A form of 100 with 10 withheld, and a void one that is left out.
        For Each isVoid In {0, 1}
            Dim values As New List(Of Object) From {"IsVoid", isVoid}
            If amount <> "" Then values.AddRange({amount, 100})
            If tax <> "" Then values.AddRange({tax, 10})
            AddForm(taxForm, values.ToArray())
        Next
        ' With isCorrected 0 and filing method 2, both paper and e-filed forms count.
        Dim print = Rows(Db, QueryBuilder.Get1096DataForPrint(FilerId, taxForm, 0, 2)).Single()
        Assert.Equal(1L, CLng(print("TotalFormCount")))
        Assert.Equal(If(amount = "", 0D, 100D), CDec(print("TotalReportedAmount")))
        Assert.Equal(If(tax = "", 0D, 10D), CDec(print("FederalTaxWithheld")))
        Assert.Equal(If(taxForm = "IrsFormData1099Nec", 1L, 0L), CLng(print("WithNEC")))
        Assert.Equal("Harbor Supply", print("EntityName1"))
        Assert.Equal(taxForm, print("FormType"))
    End Sub

    <Fact>
    Public Sub Transmittal1096IsFilteredStoredUpdatedAndDeleted()
        AddForm("IrsFormData1099Misc", "AmtRent", 100)
        AddForm("IrsFormData1099Misc", "AmtRoyalties", 50, "IsEFile", 1, "IsCorrected", 1)
        ' The two forms store different amount columns, and both add into TotalReportedAmount.
        ' Filing method 0 selects paper and 1 selects e-filed, the reverse of the DataForAll
        ' statements. Method 2 selects both. isCorrected 1 keeps only corrected forms, while 0
        ' keeps all.
        Dim reported = Function(isCorrected As Integer, isEfiled As Integer) CDec(Rows(Db, QueryBuilder.Get1096DataForPrint(FilerId, "IrsFormData1099Misc", isCorrected, isEfiled)).Single()("TotalReportedAmount"))
        Assert.Equal(150D, reported(0, 2))
        Assert.Equal(50D, reported(1, 2))
        Assert.Equal(100D, reported(0, 0))
        Assert.Equal(50D, reported(0, 1))

        ' Temp1096 holds the totals that Create1096 copies into IrsFormData1096. Two calls store
        ' two rows from the same temp row: one for 1099-MISC, then one for 1099-NEC.
        Insert(Db, "Temp1096", "FilerId", FilerId, "totalForms", 2, "FederalIncomeTaxWithheld", 10, "TotalAmount", 150)
        Execute(Db, QueryBuilder.Create1096("IrsFormData1099Misc"))
        Execute(Db, QueryBuilder.Create1096("IrsFormData1099Nec"))
        ' The temp totals change to 3 forms and 175. Update1096 must rewrite only the 1099-MISC
        ' row, so the NEC row keeps 150.
        Execute(Db, "UPDATE Temp1096 SET totalForms = @Forms, TotalAmount = @Total;", "@Forms", 3, "@Total", 175)
        Execute(Db, QueryBuilder.Update1096("IrsFormData1099Misc"))
        Dim stored = Rows(Db, "SELECT FILING, TotalFormCount, TotalReportedAmount FROM IrsFormData1096 WHERE FilerId = @Id ORDER BY Id;", "@Id", FilerId)
        Assert.Equal({"P", "P"}, stored.Select(Function(r) CStr(r("FILING"))))
        Assert.Equal({175D, 150D}, stored.Select(Function(r) CDec(r("TotalReportedAmount"))))
        Assert.Equal(3L, CLng(stored(0)("TotalFormCount")))

        ' Only the filer's 1099-MISC transmittal is removed. The NEC row stays, leaving one row.
        Execute(Db, QueryBuilder.DeleteTax1096(FilerId, "IrsFormData1099Misc"))
        Assert.Equal(0L, CLng(Scalar(Db, "SELECT COUNT(1) FROM IrsFormData1096 WHERE IrsFormData1099Misc = 1;")))
        Assert.Equal(1L, CLng(Scalar(Db, "SELECT COUNT(1) FROM IrsFormData1096;")))
    End Sub

    <Fact>
    Public Sub W3TotalsTheFinishedW2sOfAllOrOneState()
        ' The finished W-2 has wages of 1000 and 100 withheld. Its state wages are 500 in CA and
        ' 300 in NY, 800 in all. Its two code D entries are 100 and 50, 150 in all. The unfinished
        ' W-2 of 9000 must add nothing.
        AddForm("IrsFormDataW2", "IsFinished", 1, "AmtWages", 1000, "AmtFedIncomeTWH", 100, "StateCode1", "CA", "StateId1", "123",
                "AmtStateWages1", 500, "StateCode2", "NY", "AmtStateWages2", 300, "CodeA", "D", "AmtA", 100, "CodeC", "D", "AmtC", 50)
        AddForm("IrsFormDataW2", "IsFinished", 0, "AmtWages", 9000, "StateCode1", "CA", "AmtStateWages1", 9000)
        ' The ControlNo stored in the TempW3 row must come back with the totals.
        Execute(Db, QueryBuilder.CreateTempW3())
        Insert(Db, "TempW3", "FilerId", FilerId, "ControlNo", "C-1")

        ' An empty state and CA give the same totals, including 800 state wages. The state code
        ' decides which W-2s count, not which state slots are summed.
        For Each stateCode In {"", "CA"}
            Dim w3 = Rows(Db, QueryBuilder.GetW3DataForPrint(FilerId, stateCode, "123")).Single()
            Assert.Equal(1000D, CDec(w3("SumWages")))
            Assert.Equal(100D, CDec(w3("SumFedIncomeTWH")))
            Assert.Equal(800D, CDec(w3("SumStateWages")))
            Assert.Equal(150D, CDec(w3("SumCodeAmt")))
            Assert.Equal(2L, CLng(w3("HasCode")))
            Assert.Equal("C-1", w3("ControlNo"))
        Next
        ' No finished W-2 lists TX, so no row comes back at all.
        Assert.Empty(Rows(Db, QueryBuilder.GetW3DataForPrint(FilerId, "TX", "")))

        ' Each code sums the matching state slot: 500 for CA and 300 for NY. A code that matches
        ' neither returns both together, 800.
        Dim stateWages = Function(code As String) CDec(Rows(Db, QueryBuilder.GetW3TaxStatesForPrinting(FilerId, code, "")).Single()("StateWagesTotal"))
        Assert.Equal(500D, stateWages("CA"))
        Assert.Equal(300D, stateWages("NY"))
        Assert.Equal(800D, stateWages("X"))
    End Sub

    <Fact>
    Public Sub Form1099STotalsCollectTheFinishedForms()
        AddForm("IrsFormData1099S", "IsFinished", 1, "AmtGrossProceeds", 200, "AmtRealEstateTax", 20)
        AddForm("IrsFormData1099S", "IsFinished", 0, "AmtGrossProceeds", 999)
        ' This form belongs to a second recipient and goes in directly. It is listed first
        ' although it was added later. The unfinished 999 form is left out.
        Insert(Db, "IrsFormData1099S", "RecipientId", AddRecipient("111-22-3333", "Cy", "Poe"), "IsFinished", 1, "AmtGrossProceeds", 300)
        Dim collected = Rows(Db, QueryBuilder.Collect1099SData())
        Assert.Equal({"111-22-3333", "123-45-6789"}, collected.Select(Function(r) CStr(r("R_SSN"))))
        Assert.Equal({300D, 200D}, collected.Select(Function(r) CDec(r("AmtGrossProceeds"))))
        Assert.Equal("Harbor Supply", collected(0)("PayerName1"))

        ' The row is added before CreateTemp1099StotalsTable runs and is still there afterwards,
        ' so the statement keeps an existing table and its rows.
        Insert(Db, "Temp1099Stotals", "PayerName1", "Harbor Supply", "Proceeds", 500)
        Execute(Db, QueryBuilder.CreateTemp1099StotalsTable())
        Assert.Equal(500D, CDec(Scalar(Db, "SELECT Proceeds FROM Temp1099Stotals;")))
    End Sub

    <Fact>
    Public Sub ExportListsFollowTheExportFlag()
        ' The second recipient's last name sorts before the first recipient's.
        Dim second = AddRecipient("111-22-3333", "Cy", "Adams")
        ' No entity is flagged yet, so no payer is listed.
        Assert.Empty(Rows(Db, QueryBuilder.GetPayersToExport(1)))
        ' The payer and the first recipient are flagged, and the flags still hold after
        ' ResetBusinessEntityExport.
        Execute(Db, QueryBuilder.UpdateBusinessEntityExport(PayerEntityId, 1))
        Execute(Db, QueryBuilder.UpdateBusinessEntityExport(RecipientEntityId, 1))
        Execute(Db, QueryBuilder.ResetBusinessEntityExport())
        Assert.Equal(CLng(FilerId), CLng(Rows(Db, QueryBuilder.GetPayersToExport(1)).Single()("Id")))
        Assert.Equal(CLng(PayerEntityId), CLng(Rows(Db, QueryBuilder.GetSinglePayerToExport(FilerId, 1)).Single()("Id")))
        Assert.Equal(CLng(RecipientEntityId), CLng(Rows(Db, QueryBuilder.GetRecipientsOfPayersToExport(FilerId, 1)).Single()("Id")))
        ' Flag 1 returns only the flagged recipient. Its TIN, first name and last name are joined
        ' into one text.
        Assert.Equal("123-45-6789-Bob  Ray", Rows(Db, QueryBuilder.GetEmployeeToExport(FilerId, 1, "TIN")).Single()("TaxIdAndEntityName"))
        ' Flag 2 returns both recipients, ordered by last name.
        Assert.Equal({CLng(second), CLng(RecipientId)}, Rows(Db, QueryBuilder.GetEmployeeToExport(FilerId, 2, "Last Name")).Select(Function(r) CLng(r("fid"))))

        ' Dropping and recreating TempExportPayer starts the copy from an empty table. The
        ' collected rows are then copied in by hand.
        Execute(Db, QueryBuilder.DeleteExportPayer())
        Execute(Db, QueryBuilder.CreateExportPayer())
        For Each r In Rows(Db, QueryBuilder.CollectRecipientsOfPayerToExport(FilerId))
            Insert(Db, "TempExportPayer", "PId", r("PId"), "Id", r("Id"), "PFIN", r("PFIN"), "PName", r("PName"),
                   "RFIN", r("RFIN"), "RName1", r("RName1"), "RName2", r("RName2"))
        Next
        Dim payer = Rows(Db, QueryBuilder.GetExportedPayerList()).Single()
        ' PName joins EntityName1 and EntityName2 with a space.
        Assert.Equal("Harbor Supply Inc", payer("PName"))
        Assert.Equal(2, Rows(Db, QueryBuilder.GetExportedRecipientList(PayerEntityId)).Count)
        ' Removing the first recipient's entity from the temp data leaves only the second
        ' recipient.
        Execute(Db, QueryBuilder.DeleteTempExportData(RecipientEntityId))
        Assert.Equal("111-22-3333", Rows(Db, QueryBuilder.GetExportedRecipientList(PayerEntityId)).Single()("TIN"))
        ' Looked up by Recipient Id, the first recipient's tax id comes back as RFIN.
        Assert.Equal("123-45-6789", Rows(Db, QueryBuilder.CollectRecipientsToExport(RecipientId)).Single()("RFIN"))
    End Sub

    <Fact>
    Public Sub EfileListsFollowTheFormsEfileFlag()
        ' The first form's rowid is kept so that UpdateFormToEfile can change it later.
        Dim form = AddForm("IrsFormData1099Misc", "IsEFile", 1)
        AddForm("IrsFormData1099Misc", "IsEFile", 1, "IsCorrected", 1)
        AddForm("IrsFormDataW2", "IsEFile", 1, "AmtWages", 10)
        Assert.Equal(CLng(FilerId), CLng(Rows(Db, QueryBuilder.GetPayerByFormType("1099-MISC", 1)).Single()("Id")))
        ' Two 1099-MISC forms are e-filed, but only one row comes back. The second of them is
        ' marked corrected.
        Dim listed = Rows(Db, QueryBuilder.GetEmployeeEfileByFilter("1099-MISC", FilerId)).Single()
        Assert.Equal("123-45-6789", listed("TIN"))
        Assert.Equal("1099-MISC", listed("FormType"))
        Assert.Equal("W-2", Rows(Db, QueryBuilder.GetEmployeeEfileByFilter("W-2", FilerId)).Single()("FormType"))

        ' Clearing the flag on the first form alone moves the payer from the e-filed list to the
        ' paper list. The corrected form does not keep the payer on the e-filed list.
        Execute(Db, QueryBuilder.UpdateFormToEfile("1099-MISC", form, 0, FilerId))
        Assert.Empty(Rows(Db, QueryBuilder.GetPayerByFormType("1099-MISC", 1)))
        Assert.Single(Rows(Db, QueryBuilder.GetPayerByFormType("1099-MISC", 0)))

        ' As with the 1099-S totals table, a row added before CreateTempEfileList runs must
        ' survive it.
        Insert(Db, "TempEfileList", "TIN", listed("TIN"), "FormType", listed("FormType"))
        Execute(Db, QueryBuilder.CreateTempEfileList())
        Assert.Equal("1099-MISC", Scalar(Db, "SELECT FormType FROM TempEfileList;"))
    End Sub

    ' --- helpers ---

    Private Shared Function BaseSchema() As SqliteConnection
        ' Each call opens a new, empty in-memory database that holds only the base schema: no
        ' upgrades and no views. The caller disposes it.
        Dim connection As New SqliteConnection("Data Source=:memory:")
        connection.Open()
        TaxDatabase.CreateBaseSchema(connection)
        Return connection
    End Function

    Private Shared Function Sql(name As String, ParamArray args As Object()) As String
        ' The statement is looked up by its public name and invoked with Nothing as the target, so
        ' it must be Shared and take exactly the arguments given.
        Return CStr(GetType(QueryBuilder).GetMethod(name).Invoke(Nothing, args))
    End Function

    Private Function AddRecipient(taxId As String, firstName As String, lastName As String) As Integer
        ' The recipient gets its own entity row, then a Recipient row under this test's filer. The
        ' Recipient rowid is returned.
        Dim entity = Insert(Db, "BusinessEntity", "TaxId", taxId, "PersNameFirst", firstName, "PersNameLast", lastName, "AddressCountryCode", "US")
        Return Insert(Db, "Recipient", "FilerId", FilerId, "RecipientEntityId", entity)
    End Function

    Private Function AddForm(table As String, ParamArray namesAndValues As Object()) As Integer
        ' RecipientId is put before the caller's pairs, so a later pair that names it wins in
        ' Insert.
        Return Insert(Db, table, {"RecipientId", CObj(RecipientId)}.Concat(namesAndValues).ToArray())
    End Function

    Private Function HasColumn(table As String, column As String) As Boolean
        Return Rows(Db, "PRAGMA table_info(" & table & ");").Any(Function(c) String.Equals(CStr(c("name")), column, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Inserts one row from name/value pairs, with 0 in the other NOT NULL columns that have no
    ''' default, and returns its rowid.
    ''' </summary>
    Private Shared Function Insert(connection As SqliteConnection, table As String, ParamArray namesAndValues As Object()) As Integer
        ' Keys ignore case, so a caller's column name replaces the default 0 for that column
        ' whatever its casing.
        Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each column In Rows(connection, "PRAGMA table_info(" & table & ");")
            ' Primary key columns are skipped, so an integer key gets its rowid from SQLite unless
            ' a value is given.
            If CLng(column("notnull")) = 1 AndAlso column("dflt_value") Is DBNull.Value AndAlso CLng(column("pk")) = 0 Then values(CStr(column("name"))) = 0
        Next
        ' The array holds name and value pairs. An odd length throws on the missing value.
        For i = 0 To namesAndValues.Length - 1 Step 2
            values(CStr(namesAndValues(i))) = namesAndValues(i + 1)
        Next
        Dim names = values.Keys.ToArray()
        ' Values are bound as @p0, @p1 and so on, in key order. Only the column names go into the
        ' SQL text.
        Dim parameters = names.SelectMany(Function(n, i) {"@p" & i, values(n)}).ToArray()
        Execute(connection, "INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" &
                String.Join(", ", names.Select(Function(n, i) "@p" & i)) & ");", parameters)
        ' last_insert_rowid is tracked per connection, so it returns the rowid of the INSERT just
        ' run.
        Return CInt(Scalar(connection, "SELECT last_insert_rowid();"))
    End Function

    Private Shared Function Command(connection As SqliteConnection, sql As String, parameters As Object()) As SqliteCommand
        Dim result As New SqliteCommand(sql, connection)
        ' Parameters also arrive as name and value pairs, so a name may be bound more than once in
        ' the SQL text.
        For i = 0 To parameters.Length - 1 Step 2
            result.Parameters.AddWithValue(CStr(parameters(i)), parameters(i + 1))
        Next
        Return result
    End Function

    Private Shared Sub Execute(connection As SqliteConnection, sql As String, ParamArray parameters As Object())
        Using c = Command(connection, sql, parameters)
            c.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Scalar(connection As SqliteConnection, sql As String, ParamArray parameters As Object()) As Object
        Using c = Command(connection, sql, parameters)
            Return c.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The rows of a query, each column by name (the first of equal names).</summary>
    Private Shared Function Rows(connection As SqliteConnection, sql As String, ParamArray parameters As Object()) As List(Of Dictionary(Of String, Object))
        Dim result As New List(Of Dictionary(Of String, Object))
        ' The reader is disposed before the command because Using releases its resources in
        ' reverse order.
        Using c = Command(connection, sql, parameters), reader = c.ExecuteReader()
            While reader.Read()
                Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For i = 0 To reader.FieldCount - 1
                    ' Keys ignore case too, so columns named Id and id count as the same name.
                    If Not row.ContainsKey(reader.GetName(i)) Then row(reader.GetName(i)) = reader.GetValue(i)
                Next
                result.Add(row)
            End While
        End Using
        Return result
    End Function

End Class
