' Builds SQLite statement text for the 1099-R, 1099-S, 5498 and W-2G form tables: scripts that
' rebuild or extend a table, scripts that replace the per-filer totals views, and summary queries.
' Each Shared function only returns a string. Running it, and binding @FilerId for the DataForAll
' queries, is left to the caller. The four DataForAll queries return the same columns (Id,
' totalForms, FederalIncomeTaxWithheld, TotalAmount, WithNEC) and share one filingMethod switch,
' so a caller can read any of them the same way. The view scripts splice DecimalString into every
' printf call, so that member must hold text that is valid there as a SQL format argument.
Partial Public Class QueryBuilder

    ''' <summary>
    ''' Create a table for 1099R
    ''' </summary>
    ''' <returns>SQL string</returns>
    Public Shared Function CreateTable1099R() As String
        ' Rebuilds IrsFormData1099R by copying its rows into sqlitestudio_temp_table, dropping and
        ' recreating the table from the definition below, then copying the rows back. CREATE TABLE
        ' AS SELECT keeps only data, so the key, NOT NULL rules and foreign key all come from the
        ' new definition. Copying Id explicitly keeps existing ids unchanged. Every column named
        ' in the SELECT must already exist in the old table, and an old row with NULL in a column
        ' that is now NOT NULL makes the INSERT fail. The index is created again because dropping
        ' the table removed it.
        Return "BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
				PRAGMA foreign_keys = 0;
				CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM IrsFormData1099R;
				DROP TABLE IrsFormData1099R;
				CREATE TABLE IrsFormData1099R (
					Id                     INTEGER         PRIMARY KEY AUTOINCREMENT NOT NULL,
					RecipientId            INTEGER         NOT NULL,
					IrsForm1096Id          INT,
					RecipientIrsFormDataId INT,
					AccountNumber          NCHAR (20)      COLLATE NOCASE,
					IsFATCA                BIT             NOT NULL,
					PaymentDate            DATE            COLLATE NOCASE,
					AmtGrossDistribution   DECIMAL (13, 2),
					AmtTaxable             DECIMAL (13, 2),
					IsNotDetermined        BIT             NOT NULL,
					IsTotalDistribution    BIT             NOT NULL,
					AmtCapitalGain         DECIMAL (13, 2),
					AmtFederalTax          DECIMAL (13, 2),
					AmtInsurance           DECIMAL (13, 2),
					AmtSecurities          DECIMAL (13, 2),
					DistributionCode       NCHAR (2)       COLLATE NOCASE,
					IsIRASEPSIMPLE         BIT             NOT NULL,
					AmtOther               DECIMAL (13, 2),
					PercentOther           INT,
					YourPercentage         INT,
					AmtTotalContribution   DECIMAL (13, 2),
					AmtToIRR               DECIMAL (13, 2),
					FirstYearOfRoth        INT,
					StateTaxWithheld1      DECIMAL (13, 2),
					StateTaxWithheld2      DECIMAL (13, 2),
					State1                 NCHAR (2)       COLLATE NOCASE,
					State2                 NCHAR (2)       COLLATE NOCASE,
					StateIdNo1             NCHAR (20)      COLLATE NOCASE,
					StateIdNo2             NCHAR (20)      COLLATE NOCASE,
					StateDistribution1     DECIMAL (13, 2),
					StateDistribution2     DECIMAL (13, 2),
					LocalTaxWithheld1      DECIMAL (13, 2),
					LocalTaxWithheld2      DECIMAL (13, 2),
					Local1                 NCHAR (15)      COLLATE NOCASE,
					Local2                 NCHAR (15)      COLLATE NOCASE,
					LocalDistribution1     DECIMAL (13, 2),
					LocalDistribution2     DECIMAL (13, 2),
					IsVoid                 BIT             NOT NULL,
					IsCorrected            BIT             NOT NULL,
					TaxYear                INT             NOT NULL,
					IsPrinted              BIT             NOT NULL,
					ClientId               NCHAR (2)       NOT NULL COLLATE NOCASE,
					IsEFile                BIT             NOT NULL,
					IsFinished             BIT             NOT NULL,
					CONSTRAINT FK_IrsFormData1099rRecipient FOREIGN KEY (RecipientId)
					REFERENCES Recipient (Id) ON DELETE NO ACTION
											  ON UPDATE NO ACTION);
				INSERT INTO IrsFormData1099R (Id, RecipientId, IrsForm1096Id, RecipientIrsFormDataId, AccountNumber, IsFATCA,
                    PaymentDate, AmtGrossDistribution, AmtTaxable, IsNotDetermined, IsTotalDistribution, AmtCapitalGain,
                    AmtFederalTax, AmtInsurance, AmtSecurities, DistributionCode, IsIRASEPSIMPLE, AmtOther, PercentOther,
                    YourPercentage, AmtTotalContribution, AmtToIRR, FirstYearOfRoth, StateTaxWithheld1, StateTaxWithheld2,
                    State1, State2, StateIdNo1, StateIdNo2, StateDistribution1, StateDistribution2, LocalTaxWithheld1,
                    LocalTaxWithheld2, Local1, Local2, LocalDistribution1, LocalDistribution2,
                    IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished)
                SELECT Id, RecipientId, IrsForm1096Id, RecipientIrsFormDataId, AccountNumber, IsFATCA, PaymentDate, AmtGrossDistribution,
                    AmtTaxable, IsNotDetermined, IsTotalDistribution, AmtCapitalGain, AmtFederalTax, AmtInsurance, AmtSecurities,
                    DistributionCode, IsIRASEPSIMPLE, AmtOther, PercentOther, YourPercentage, AmtTotalContribution, AmtToIRR,
                    FirstYearOfRoth, StateTaxWithheld1, StateTaxWithheld2, State1, State2, StateIdNo1, StateIdNo2,
                    StateDistribution1, StateDistribution2, LocalTaxWithheld1, LocalTaxWithheld2, Local1, Local2,
                    LocalDistribution1, LocalDistribution2, IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished
                FROM sqlitestudio_temp_table;
				DROP TABLE sqlitestudio_temp_table;
				CREATE INDEX IX_FK_IrsFormData1099RRecipient ON IrsFormData1099R (RecipientId);
				PRAGMA foreign_keys = 1;
				COMMIT;"
    End Function

    ''' <summary>
    ''' This function returns the query that brings the total count
    ''' and amounts of all the forms 1099R for a given filer Id.
    ''' It also includes the information about the amounts that
    ''' correspond to EFile filing method
    ''' </summary>
    ''' <returns>string</returns>
    Public Shared Function Get1099RDataForAll(ByRef filingMethod As String) As String
        ' Stays empty unless filingMethod is "0" or "1", so any other value, including Nothing,
        ' returns the query with forms of both filing methods.
        Dim filingMethodWhere As String = String.Empty

        ' Aggregates every 1099-R row of the filer's recipients into one row, with no GROUP BY.
        ' IfNull turns a NULL amount into 0 before summing, so two forms with gross 250.00 and
        ' NULL give TotalAmount 250.00 and totalForms 2. When no form matches, f.Id and both sums
        ' come back NULL while totalForms is 0. WithNEC is the constant 0, so the result has the
        ' same columns as the other DataForAll queries. The text ends inside the WHERE clause so
        ' that a filter can be appended to it.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099R frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' Filing method "0" keeps only e-filed forms and "1" keeps only forms that are not
        ' e-filed.
        If filingMethod = "0" Then
            ' The leading space and "and" let this clause join the WHERE condition directly, so it
            ' must stay the last text of the query.
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        ' filingMethod is passed ByRef but never assigned here, so the caller's variable comes
        ' back unchanged.
        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' Modify table 1099R Totals
    ''' </summary>
    ''' <returns>SQL string</returns>
    Public Shared Function ModifyView1099RTotals() As String
        ' Replaces IrsForm1099rTotals with one row per filer and finished state, summing each
        ' amount and formatting it through printf with DecimalString as the format. The LEFT OUTER
        ' JOIN keeps recipients with no form, but their IsFinished is NULL, so HAVING
        ' r99.IsFinished = 1 drops them together with unfinished forms. FormCount therefore counts
        ' only finished 1099-R rows. DROP VIEW has no IF EXISTS, so the script needs the view to
        ' exist already.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm1099rTotals;
                CREATE VIEW IrsForm1099rTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, r99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(r99.AmtGrossDistribution)) AS GrossDistribution, 
                        Printf(" & DecimalString & ", SUM(r99.AmtTaxable)) AS TaxableNotDetermined, 
                        Printf(" & DecimalString & ", SUM(r99.AmtCapitalGain)) AS CapitalGain, Printf(" & DecimalString & ", SUM(r99.AmtFederalTax)) AS FederalTax, 
                        Printf(" & DecimalString & ", SUM(r99.AmtInsurance)) AS Insurance, Printf(" & DecimalString & ", SUM(r99.AmtSecurities)) AS Securities, 
                        Printf(" & DecimalString & ", SUM(r99.AmtOther)) AS AmtOther, Printf(" & DecimalString & ", SUM(r99.AmtTotalContribution)) AS TotalContribution, 
                        Printf(" & DecimalString & ", SUM(r99.AmtToIRR)) AS AmtToIRR, Printf(" & DecimalString & ", SUM(r99.StateTaxWithheld1)) AS StateTax1, 
                        Printf(" & DecimalString & ", SUM(r99.StateTaxWithheld2)) AS StateTax2, 
                        Printf(" & DecimalString & ", SUM(r99.StateDistribution1)) AS StateDistrib1, 
                        Printf(" & DecimalString & ", SUM(r99.StateDistribution2)) AS StateDistrib2, 
                        Printf(" & DecimalString & ", SUM(r99.LocalTaxWithheld1)) AS LocalTax1, 
                        Printf(" & DecimalString & ", SUM(r99.LocalTaxWithheld2)) AS LocalTax2, 
                        Printf(" & DecimalString & ", SUM(r99.LocalDistribution1)) AS LocalDistrib1, 
                        Printf(" & DecimalString & ", SUM(r99.LocalDistribution2)) AS LocalDistrib2, 
                        COUNT(*) AS FormCount
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099R AS r99 ON Recipient.Id = r99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, r99.IsFinished, Filer.Id
                HAVING r99.IsFinished = 1;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Create a table for 1099Stotals
    ''' </summary>
    ''' <returns>SQL string</returns>
    Public Shared Function CreateTemp1099StotalsTable() As String
        ' Shares the column names PayerName1, PayerName2, Location and FEDERALID with the output
        ' of Collect1099SData. Because of "if not exists", this does nothing when the table is
        ' already there, even if it has an older column set. Id INTEGER PRIMARY KEY becomes the
        ' rowid alias, and SQLite does not enforce the VARCHAR lengths or the INTEGER (5) size.
        Return "CREATE table if not exists Temp1099Stotals (
                        Id                 INTEGER         PRIMARY KEY,
                        PayerName1         VARCHAR (40),
                        PayerName2         VARCHAR (40),
                        Location           VARCHAR (5),
                        FEDERALID          VARCHAR (11),
                        Proceeds           DECIMAL (18, 2),
                        CashProceeds       DECIMAL (18, 2),
                        DigitalProceeds    DECIMAL (18, 2),
                        RealEstate         DECIMAL (18, 2),
                        DigitalAssetNumber VARCHAR (35),
                        FormCount          INTEGER (5) 
                    );"
    End Function

    ''' <summary>
    ''' Add fields AmtCashProceeds, AmtDigitalProceeds and
    ''' DigitalAssetNumber to table IrsFormData1099S
    ''' </summary>
    ''' <returns>SQL string</returns>
    Public Shared Function AddNewFieldToTable1099S() As String
        ' Adds six nullable columns to IrsFormData1099S, and existing rows read NULL in them.
        ' ALTER TABLE ADD COLUMN fails when the column is already present, so this script succeeds
        ' only on a table that lacks all six columns.
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099S ADD COLUMN AmtCashProceeds DECIMAL (13, 2);
                ALTER TABLE IrsFormData1099S ADD COLUMN AmtDigitalProceeds DECIMAL (13, 2);
                ALTER TABLE IrsFormData1099S ADD COLUMN DigitalAssetCode NCHAR(9);
                ALTER TABLE IrsFormData1099S ADD COLUMN DigitalAssetName NCHAR(35);
                ALTER TABLE IrsFormData1099S ADD COLUMN DigitalAssetNumber NCHAR(35);
                ALTER TABLE IrsFormData1099S ADD COLUMN DigitalAssetDate TEXT(10);
               COMMIT;"
    End Function

    ''' <summary>
    ''' This function returns the query that brings the total count
    ''' and amounts of all the forms 1099S for a given filer Id.
    ''' It also includes the information about the amounts that
    ''' correspond to EFile filing method
    ''' </summary>
    ''' <returns>string</returns>
    Public Shared Function Get1099SDataForAll(ByRef filingMethod As String) As String
        ' Uses the same filingMethod switch as the 1099-R query: "0" keeps e-filed forms, "1"
        ' keeps the others, and any other value adds no filter.
        Dim filingMethodWhere As String = String.Empty

        ' Uses AmtGrossProceeds as TotalAmount. FederalIncomeTaxWithheld sums the constant 0, so
        ' it is 0 whenever a form matches and NULL when none does, which keeps the column set
        ' shared with the other DataForAll queries.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtGrossProceeds, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099S frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        ' As in the 1099-R query, the filter is appended after the WHERE text, and filingMethod is
        ' read but never written.
        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' Return the SQL query string.
    ''' </summary>
    ''' <returns>SQL string</returns>
    Public Shared Function Collect1099SData() As String
        ' Lists every finished 1099-S across all filers, not just one filer, ordered by payer name
        ' and then by recipient tax id. The lkupCountry join adds no column, but it drops forms
        ' whose recipient AddressCountryCode has no match in lkupCountry, including a NULL code.
        ' The result has two columns named Id, Filer.Id first and s99.Id last, so a reader that
        ' looks columns up by name may get the filer id.
        Return "SELECT Filer.Id,
                        FilerEntity.TaxId AS FEDERALID,
                        FilerEntity.EntityName1 AS PayerName1, FilerEntity.EntityName2 AS PayerName2,
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.Phone,
                        RecipientEntity.TaxId AS R_SSN, Recipient.Id AS PERSID,
                        s99.IsFinished AS FINISHED, s99.ClientId AS ID_CLIENT, 
                        s99.AmtGrossProceeds, s99.AmtCashProceeds, s99.AmtDigitalProceeds,
                        s99.AmtRealEstateTax, s99.DigitalAssetNumber, 
                        s99.IsCorrected, s99.Id
                    FROM BusinessEntity AS RecipientEntity
                        INNER JOIN Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                        INNER JOIN Filer ON Recipient.FilerId = Filer.Id
                        INNER JOIN BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                        INNER JOIN lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
                        INNER JOIN IrsFormData1099S AS s99 ON Recipient.Id = s99.RecipientId
                    WHERE s99.IsFinished = 1
                    ORDER BY PayerName1, R_SSN "
    End Function

    ''' <summary>
    ''' This function returns the query that brings the total count
    ''' and amounts of all the forms 5498 for a given filer Id.
    ''' It also includes the information about the amounts that
    ''' correspond to EFile filing method
    ''' </summary>
    ''' <returns>string</returns>
    Public Shared Function Get5498DataForAll(ByRef filingMethod As String) As String
        ' Stays empty unless filingMethod is "0" or "1", which leaves 5498 forms of both filing
        ' methods in the result.
        Dim filingMethodWhere As String = String.Empty

        ' TotalAmount adds eleven per-column sums and leaves out AmtLifeInsurance and
        ' AmtAssetFairMarket, which the 5498 totals view does sum. For example, forms with
        ' AmtIraContributions 500 and AmtRollover 200, with every other amount NULL, give 700.
        ' With no matching form each SUM is NULL, so the whole total is NULL.
        ' FederalIncomeTaxWithheld is a constant-0 sum, as in the 1099-S query.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtIraContributions, 0)) +
                                            SUM(IfNull(frm.AmtRollover, 0)) +
                                            SUM(IfNull(frm.AmtRothIraConversion, 0)) +
                                            SUM(IfNull(frm.AmtRecharacterized, 0)) +
                                            SUM(IfNull(frm.AmtFairMarket, 0)) +
                                            SUM(IfNull(frm.AmtSEP, 0)) +
                                            SUM(IfNull(frm.AmtSIMPLE, 0)) +
                                            SUM(IfNull(frm.AmtRothIRA, 0)) +
                                            SUM(IfNull(frm.AmtRMD, 0)) +
                                            SUM(IfNull(frm.AmtPostponed, 0)) +
                                            SUM(IfNull(frm.AmtRepayments, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData5498 frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' "0" selects e-filed 5498 forms and "1" selects forms that are not e-filed.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        ' The appended clause begins with "and", so it extends the f.Id = @FilerId condition
        ' rather than replacing it.
        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' Modify table 5498 Totals
    ''' </summary>
    ''' <returns>SQL string</returns>
    Public Shared Function ModifyView5498Totals() As String
        ' This follows the same rule as the 1099R view. Only finished forms survive the HAVING
        ' filter, and recipients without a 5498 are dropped. CountOfCOMPFEDID counts the form rows.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm5498Totals;
                CREATE VIEW IrsForm5498Totals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, f5498.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtIraContributions)) AS IraContributions, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtRollover)) AS Rollover, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtRothIraConversion)) AS RothIraConversion, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtRecharacterized)) AS Recharacterized, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtFairMarket)) AS FairMarket, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtLifeInsurance)) AS LifeInsurance, Printf(" & DecimalString & ", SUM(f5498.AmtSEP)) AS SEP, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtSIMPLE)) AS AmtSIMPLE, Printf(" & DecimalString & ", SUM(f5498.AmtRothIRA)) AS RothIRA, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtRMD)) AS AmtRMD, Printf(" & DecimalString & ", SUM(f5498.AmtPostponed)) AS Postponed, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtRepayments)) AS Repayments, 
                        Printf(" & DecimalString & ", SUM(f5498.AmtAssetFairMarket)) AS AssetFairMarket, COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData5498 AS f5498 ON Recipient.Id = f5498.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, f5498.IsFinished, Filer.Id
                HAVING f5498.IsFinished = 1;
                COMMIT;"
    End Function

    ''' <summary>
    ''' This function returns the query that brings the total count
    ''' and amounts of all the forms W2G for a given filer Id.
    ''' It also includes the information about the amounts that
    ''' correspond to EFile filing method
    ''' </summary>
    ''' <returns>string</returns>
    Public Shared Function GetW2GDataForAll(ByRef filingMethod As String) As String
        ' Stays empty for any filingMethod other than "0" or "1", which leaves W-2G forms of both
        ' filing methods in the result.
        Dim filingMethodWhere As String = String.Empty

        ' Uses AmtReportWinnings as TotalAmount and AmtFederalTax as the withheld sum, counting
        ' NULL amounts as 0. For example, winnings of 1200.00 and 800.00 give 2000.00. With no
        ' matching form both sums are NULL and totalForms is 0.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtReportWinnings, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormDataW2G frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' "0" keeps e-filed W-2G forms and "1" keeps forms that are not e-filed.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        ' filingMethod is read but never assigned, so passing it ByRef leaves the caller's value
        ' as it was.
        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' Modify table W2G Totals
    ''' </summary>
    ''' <returns>SQL string</returns>
    Public Shared Function ModifyViewW2GTotals() As String
        ' Only finished W-2G forms are kept. SQLite table names are case-insensitive, so
        ' IrsFormDataW2g here is the same table as IrsFormDataW2G. CountOfCOMPFEDID counts the form
        ' rows.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsFormW2gTotals;
                CREATE VIEW IrsFormW2gTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, w2g.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(w2g.AmtReportWinnings)) AS ReportWinnings, 
                        Printf(" & DecimalString & ", SUM(w2g.AmtFederalTax)) AS FederalTax, 
                        Printf(" & DecimalString & ", SUM(w2g.AmtWagerWinnings)) AS WagerWinnings, 
                        Printf(" & DecimalString & ", SUM(w2g.StateWinnings)) AS StateWinnings, 
                        Printf(" & DecimalString & ", SUM(w2g.StateTaxWithheld)) AS StateTaxWithheld, 
                        Printf(" & DecimalString & ", SUM(w2g.LocalWinnings)) AS LocalWinnings, 
                        Printf(" & DecimalString & ", SUM(w2g.LocalTaxWithheld)) AS LocalTaxWithheld, 
                        COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormDataW2g AS w2g ON Recipient.Id = w2g.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, w2g.IsFinished, Filer.Id
                HAVING w2g.IsFinished = 1;
                COMMIT;"
    End Function

End Class
