' Builds SQLite statement text for the 1099 form tables and runs nothing itself; the caller
' executes each string and binds @FilerId where it appears. There are three kinds of method. The
' per-filer summary queries return a form count, a withheld-tax total and an amount total,
' optionally narrowed by a filing-method code. The view builders drop and recreate totals views
' that are grouped by filer. The schema changes add columns, rebuild the 1099-INT table or delete
' duplicate PATR rows, and two probe SELECTs sit alongside them. The only shared state is
' DecimalString, and some readers need columns that a schema method adds: the 1099-G view reads
' AmtFamilyLeave and the PATR summary reads AmtNonqualified.
Partial Public Class QueryBuilder

    ''' <summary>
    ''' The single quotes are part of the value, so splicing it into a statement yields the SQL
    ''' literal '%.2f' as printf's format argument; a summed 1234.5 therefore comes back as the text
    ''' 1234.50, always with two decimals.
    ''' </summary>
    Private Shared ReadOnly DecimalString As String = "'%.2f'"


    ''' <summary>
    ''' Each row of the rebuilt view sums one filer's finished IrsFormData1099b rows; for example,
    ''' finished forms with proceeds 100 and 250.25 give Proceeds as the text 350.25 and
    ''' CountOfCOMPFEDID as 2.
    ''' </summary>
    Public Shared Function ModifyView1099BTotals() As String
        ' DROP VIEW has no IF EXISTS, so the view must already exist or the batch stops there.
        ' IsFinished is a GROUP BY column, so a filer's finished and unfinished forms fall into
        ' separate groups, and HAVING keeps only the finished one. Recipients with no 1099-B row
        ' join to a NULL IsFinished and are dropped too, so the LEFT OUTER JOIN acts like an inner
        ' join here. printf returns text, so every amount column comes back as a string formatted
        ' by DecimalString, not as a number. CountOfCOMPFEDID counts the joined form rows; it does
        ' not count distinct tax IDs.
        Return "BEGIN TRANSACTION;
			DROP VIEW IrsForm1099bTotals;
            CREATE VIEW IrsForm1099bTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, b99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                         FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                         Printf(" & DecimalString & ", SUM(b99.AmtProceeds)) AS Proceeds, Printf(" & DecimalString & ", SUM(b99.AmtCost)) AS Cost, 
                         Printf(" & DecimalString & ", SUM(b99.AmtMarketDiscount)) AS MarketDiscount, Printf(" & DecimalString & ", SUM(b99.AmtWashSales)) AS WashSales, 
                         Printf(" & DecimalString & ", SUM(b99.AmtFederalTax)) AS FederalTax, 
                         Printf(" & DecimalString & ", SUM(b99.AmtCurrentClosedContract)) AS CurrentClosedContract, 
                         Printf(" & DecimalString & ", SUM(b99.AmtPriorOpenContract)) AS PriorOpenContract, 
                         Printf(" & DecimalString & ", SUM(b99.AmtCurrentOpenContract)) AS CurrentOpenContract, 
                         Printf(" & DecimalString & ", SUM(b99.AmtAggregateProfit)) AS AggregateProfit, 
                         Printf(" & DecimalString & ", SUM(b99.AmtBartering)) AS Bartering, 
                         Printf(" & DecimalString & ", SUM(b99.StateTaxWithheld1)) AS StateTax1, Printf(" & DecimalString & ", SUM(b99.StateTaxWithheld2)) AS StateTax2, 
                         COUNT(*) AS CountOfCOMPFEDID
            FROM            Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099b AS b99 ON Recipient.Id = b99.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, b99.IsFinished, Filer.Id
            HAVING b99.IsFinished = 1;
            COMMIT;"
    End Function

    ''' <summary>
    ''' filingMethod is only read here, never assigned, so passing it ByRef has no effect on the
    ''' caller's variable.
    ''' </summary>
    Public Shared Function Get1099CDataForAll(ByRef filingMethod As String) As String
        ' Staying empty means no filing-method filter is added, so every 1099-C row for the filer
        ' is counted.
        Dim filingMethodWhere As String = String.Empty
        ' There is no GROUP BY, so the query always returns exactly one row. f.Id is a bare
        ' column, which SQLite allows, and the WHERE clause fixes it to @FilerId. If no form
        ' matches, that single row has count 0 and NULL sums and Id, because IfNull acts on each
        ' row and an empty SUM is still NULL.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(0, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtDebt, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099C frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' The code "0" keeps only rows with IsEFile = 1 and "1" keeps only rows with IsEFile = 0.
        ' Any other value, including Nothing (which VB string equality treats as empty), adds no
        ' filter.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        ' The appended fragment starts with a space and the base text ends with one after
        ' @FilerId, so the words never run together.
        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' The structure matches the 1099-B view: one row per filer and finished flag, with only
    ''' finished groups kept. Debt, Interest and FairMarket come back as two-decimal text, so
    ''' finished debts of 100.5 and 20 show Debt as 120.50.
    ''' </summary>
    Public Shared Function ModifyView1099CTotals() As String
        ' Filer.Id is one of the GROUP BY columns, so two filers that share a name, office code
        ' and tax ID still get separate rows.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm1099cTotals;
                CREATE VIEW IrsForm1099cTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, c99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                    FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                    Printf(" & DecimalString & ", SUM(c99.AmtDebt)) AS Debt, Printf(" & DecimalString & ", SUM(c99.AmtInterest)) AS Interest, 
                    Printf(" & DecimalString & ", SUM(c99.AmtFairMarket)) AS FairMarket, 
                    COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099c AS c99 ON Recipient.Id = c99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, c99.IsFinished, Filer.Id
                HAVING c99.IsFinished = 1;
                COMMIT;"
    End Function

    ''' <summary>
    ''' This uses the same filing-method mapping and single-row shape as the 1099-C summary; WithNEC
    ''' is the constant 0 here and is 1 only in the 1099-NEC summary.
    ''' </summary>
    Public Shared Function Get1099DivDataForAll(ByRef filingMethod As String) As String
        Dim filingMethodWhere As String = String.Empty
        ' TotalAmount adds six separate column sums. For instance, forms with dividends of 100 and
        ' capital gains of 50, all else NULL, give 150. If any one SUM is NULL because no rows
        ' matched, the whole addition is NULL.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtTotalDividends, 0)) +
                                            SUM(IfNull(frm.AmtTotalCapital, 0)) +
                                            SUM(IfNull(frm.AmtNonDividend, 0)) +
                                            SUM(IfNull(frm.AmtCashLiquidation, 0)) +
                                            SUM(IfNull(frm.AmtNonCashLiquidation, 0)) +
                                            SUM(IfNull(frm.AmtExemptInterest, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099Div frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' "0" narrows to e-filed rows (IsEFile = 1) and "1" to rows with IsEFile = 0; other values
        ' keep every row.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        ' The result has no trailing semicolon, and the only run-time parameter is @FilerId; the
        ' filter fragments are fixed literals.
        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' The SELECT succeeds only when IrsFormData1099G has an IsStateFiling1 column; when the column
    ''' is absent SQLite reports no such column. The statement returns every row, not a count.
    ''' </summary>
    Public Shared Function Check1099Gtable() As String
        Return "Select IsStateFiling1 from IrsFormData1099G;"
    End Function

    ''' <summary>
    ''' ADD COLUMN fails if the column already exists, so this batch can run only once per database.
    ''' SQLite fills existing rows with the DEFAULT, so older forms read 0 for both new flags.
    ''' </summary>
    Public Shared Function AddD2StoTable1099G() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099G ADD COLUMN IsStateFiling1 BIT DEFAULT 0;
                ALTER TABLE IrsFormData1099G ADD COLUMN IsStateFiling2 BIT DEFAULT 0;
                COMMIT;"
    End Function
    ''' <summary>
    ''' AmtFamilyLeave is summed by ModifyView1099GTotals, so this column must exist before that
    ''' view is queried. Existing rows get NULL, because no default is given.
    ''' </summary>
    Public Shared Function AddNewFieldToTable1099G() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099G ADD COLUMN AmtFamilyLeave DECIMAL (13, 2);
               COMMIT;"
    End Function
    ''' <summary>
    ''' This follows the shared summary pattern over IrsFormData1099G: the withheld-tax total comes
    ''' from AmtFederalTax, and WithNEC is 0.
    ''' </summary>
    Public Shared Function Get1099GDataForAll(ByRef filingMethod As String) As String
        Dim filingMethodWhere As String = String.Empty
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(0, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099G frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' The mapping is the same as in the other summaries: "0" means IsEFile = 1 and "1" means
        ' IsEFile = 0; anything else leaves every form in.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' The view sums ten 1099-G amount columns per filer, including AmtFamilyLeave, so the column
    ''' added by AddNewFieldToTable1099G has to be present. Only groups whose IsFinished is 1
    ''' survive the HAVING clause.
    ''' </summary>
    Public Shared Function ModifyView1099GTotals() As String
        ' DROP VIEW here also lacks IF EXISTS, so IrsForm1099GTotals must already exist for the
        ' CREATE to be reached.
        Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm1099GTotals;
                CREATE VIEW IrsForm1099GTotals AS
                SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, g99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                        FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                        Printf(" & DecimalString & ", SUM(g99.AmtUnemployment)) AS Unemployment, Printf(" & DecimalString & ", SUM(g99.AmtStateRefunds)) AS StateRefunds, 
                        Printf(" & DecimalString & ", SUM(g99.AmtFederalTax)) AS FederalTax, Printf(" & DecimalString & ", SUM(g99.AmtRTAA)) AS RTAA, 
                        Printf(" & DecimalString & ", SUM(g99.AmtGrants)) AS Grants, Printf(" & DecimalString & ", SUM(g99.AmtAgriculture)) AS Agriculture, 
                        Printf(" & DecimalString & ", SUM(g99.AmtMarketGain)) AS MarketGain, Printf(" & DecimalString & ", SUM(g99.AmtFamilyLeave)) AS FamilyLeave, 
                        Printf(" & DecimalString & ", SUM(g99.StateTaxWithheld1)) AS StateTaxWithheld1, 
                        Printf(" & DecimalString & ", SUM(g99.StateTaxWithheld2)) AS StateTaxWithheld2, 
                        COUNT(*) AS CountOfCOMPFEDID
                FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099G AS g99 ON Recipient.Id = g99.RecipientId
                GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, g99.IsFinished, Filer.Id
                HAVING g99.IsFinished = 1;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Rebuilds IrsFormData1099Int in place, because SQLite ALTER TABLE cannot change existing
    ''' column constraints. The rows are copied to a scratch table, the table is dropped and
    ''' recreated with the new definition, and the rows are copied back by column name. The scratch
    ''' table is then dropped and the RecipientId index recreated.
    ''' </summary>
    Public Shared Function ModifyTable1099Int() As String
        ' The opening DROP TABLE IF EXISTS clears a scratch table left by an interrupted run,
        ' which would otherwise make CREATE TABLE AS fail. Dropping IrsFormData1099Int also drops
        ' its index, which is why CREATE INDEX comes near the end. The INSERT lists Id explicitly,
        ' so every row keeps its key. It also needs every listed column, such as Email and
        ' IsStateFiling1, to exist in the old table, or the SELECT from the scratch table fails.
        ' An explicit NULL copied into a NOT NULL column is not replaced by its DEFAULT, so any
        ' such row stops the batch.
        Return "BEGIN TRANSACTION;
    		DROP TABLE IF EXISTS sqlitestudio_temp_table;
    		PRAGMA foreign_keys = 0;
    		CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM IrsFormData1099Int;
    		DROP TABLE IrsFormData1099Int;
    		CREATE TABLE IrsFormData1099Int (
                    Id                     INTEGER         PRIMARY KEY AUTOINCREMENT
                                                           NOT NULL,
                    RecipientId            INTEGER         NOT NULL,
                    IrsForm1096Id          INT,
                    RecipientIrsFormDataId INT,
                    AccountNumber          NCHAR (20)      COLLATE NOCASE,
                    IsFATCA                BOOLEAN         NOT NULL,
                    IsSecondTaxIdNoted     BOOLEAN         NOT NULL,
                    PayerRTN               NCHAR (30)      COLLATE NOCASE,
                    InterestIncome         DECIMAL (13, 2),
                    EarlyWithdrawal        DECIMAL (13, 2),
                    USSavingsAndTreas      DECIMAL (13, 2),
                    FederalIncome          DECIMAL (13, 2),
                    Investment             DECIMAL (13, 2),
                    ForeignTax             DECIMAL (13, 2),
                    ForeignOrUSpossession  NCHAR (16)      COLLATE NOCASE,
                    TaxExempt              DECIMAL (13, 2),
                    SpecifiedPrivate       DECIMAL (13, 2),
                    MarketDiscount         DECIMAL (13, 2),
                    BondPremium            DECIMAL (13, 2),
                    BondPremiumOnTreasury  DECIMAL (13, 2),
                    BondPremiumOnTaxExempt DECIMAL (13, 2),
                    TaxExemptAndCUSIPNo    NCHAR (20)      COLLATE NOCASE,
                    State1                 NCHAR (10)      COLLATE NOCASE,
                    State2                 NCHAR (10)      COLLATE NOCASE,
                    StateIDNo1             NCHAR (20)      COLLATE NOCASE,
                    StateIDNo2             NCHAR (20)      COLLATE NOCASE,
                    IsStateFiling1         BOOLEAN         NOT NULL
                                                           DEFAULT (FALSE),
                    IsStateFiling2         BOOLEAN         NOT NULL
                                                           DEFAULT (FALSE),
                    StateTaxWithheld1      DECIMAL (13, 2),
                    StateTaxWithheld2      DECIMAL (13, 2),
                    IsVoid                 BOOLEAN         NOT NULL,
                    IsCorrected            BOOLEAN         NOT NULL,
                    TaxYear                INT             NOT NULL,
                    IsPrinted              BOOLEAN         NOT NULL,
                    ClientId               NCHAR (2)       NOT NULL
                                                           COLLATE NOCASE,
                    IsEFile                BOOLEAN         NOT NULL,
                    IsFinished             BOOLEAN         NOT NULL,
                    Email                  TEXT (250),
    			CONSTRAINT FK_IrsFormData1099INTRecipient FOREIGN KEY (RecipientId)
    			REFERENCES Recipient (Id) ON DELETE NO ACTION
    									  ON UPDATE NO ACTION);
    		INSERT INTO IrsFormData1099Int (
                                   Id, RecipientId, IrsForm1096Id, RecipientIrsFormDataId, AccountNumber,
                                   IsFATCA, IsSecondTaxIdNoted, PayerRTN, InterestIncome, EarlyWithdrawal,
                                   USSavingsAndTreas, FederalIncome, Investment, ForeignTax, ForeignOrUSpossession,
                                   TaxExempt, SpecifiedPrivate, MarketDiscount, BondPremium,
                                   BondPremiumOnTreasury, BondPremiumOnTaxExempt, TaxExemptAndCUSIPNo,
                                   State1, State2, StateIDNo1, StateIDNo2, IsStateFiling1, IsStateFiling2,
                                   StateTaxWithheld1, StateTaxWithheld2,
                                   IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished, Email
                               )
                               SELECT Id, RecipientId, IrsForm1096Id, RecipientIrsFormDataId, AccountNumber,
                                      IsFATCA, IsSecondTaxIdNoted, PayerRTN, InterestIncome, EarlyWithdrawal,
                                      USSavingsAndTreas, FederalIncome, Investment, ForeignTax, ForeignOrUSpossession,
                                      TaxExempt, SpecifiedPrivate, MarketDiscount, BondPremium,
                                      BondPremiumOnTreasury, BondPremiumOnTaxExempt, TaxExemptAndCUSIPNo,
                                      State1, State2, StateIDNo1, StateIDNo2, IsStateFiling1, IsStateFiling2,
                                      StateTaxWithheld1, StateTaxWithheld2,
                                      IsVoid, IsCorrected, TaxYear, IsPrinted, ClientId, IsEFile, IsFinished, Email
                                 FROM sqlitestudio_temp_table;
    		DROP TABLE sqlitestudio_temp_table;
    		CREATE INDEX IX_FK_IrsFormData1099INTRecipient ON IrsFormData1099Int (RecipientId);
    		PRAGMA foreign_keys = 1;
    		COMMIT;"
    End Function

    ''' <summary>
    ''' The shared summary pattern runs over IrsFormData1099Int. Here the withheld-tax total comes
    ''' from the FederalIncome column, and six interest-related columns make up TotalAmount.
    ''' </summary>
    Public Shared Function Get1099IntDataForAll(ByRef filingMethod As String) As String
        Dim filingMethodWhere As String = String.Empty
        ' TotalAmount adds per-column sums. For example, interest of 80 and tax-exempt interest of
        ' 20 across the filer's forms give 100. Any NULL sum, as happens when no forms match,
        ' makes the total NULL.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.FederalIncome, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.InterestIncome, 0)) +
                                            SUM(IfNull(frm.USSavingsAndTreas, 0)) +
                                            SUM(IfNull(frm.TaxExempt, 0)) +
                                            SUM(IfNull(frm.MarketDiscount, 0)) +
                                            SUM(IfNull(frm.BondPremium, 0)) +
                                            SUM(IfNull(frm.BondPremiumOnTaxExempt, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099Int frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' The filing-method codes map as in the other summaries; an unrecognized code leaves all
        ' the filer's 1099-INT forms in the count.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        ' The only run-time parameter is @FilerId; the appended fragment is one of two fixed
        ' strings or empty.
        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' Several columns are renamed in this view: EarlyWithdrawal becomes Penalty, FederalIncome
    ''' becomes FederalTax and SpecifiedPrivate becomes Private. Anything reading the view must use
    ''' those aliases.
    ''' </summary>
    Public Shared Function ModifyView1099IntTotals() As String
        ' The view selects int99 columns by name from the table that ModifyTable1099Int rebuilds,
        ' so those column names must match the table's definition there.
        Return "BEGIN TRANSACTION;
			DROP VIEW IrsForm1099IntTotals;
            CREATE VIEW IrsForm1099IntTotals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, int99.IsFinished AS FINISHED, FilerEntity.EntityName2 AS P_NAME2, 
                 FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                 Printf(" & DecimalString & ", SUM(int99.InterestIncome)) AS Interest, Printf(" & DecimalString & ", SUM(int99.EarlyWithdrawal)) AS Penalty, 
                 Printf(" & DecimalString & ", SUM(int99.USSavingsAndTreas)) AS SavingBonds, Printf(" & DecimalString & ", SUM(int99.FederalIncome)) AS FederalTax, 
                 Printf(" & DecimalString & ", SUM(int99.Investment)) AS Investment, Printf(" & DecimalString & ", SUM(int99.ForeignTax)) AS ForeignTax, 
                 Printf(" & DecimalString & ", SUM(int99.TaxExempt)) AS TaxExempt, Printf(" & DecimalString & ", SUM(int99.SpecifiedPrivate)) AS Private, 
                 Printf(" & DecimalString & ", SUM(int99.MarketDiscount)) AS Market, Printf(" & DecimalString & ", SUM(int99.BondPremium)) AS BondPremium, 
                 Printf(" & DecimalString & ", SUM(int99.BondPremiumOnTreasury)) AS Treasury, Printf(" & DecimalString & ", SUM(int99.BondPremiumOnTaxExempt)) AS TaxExemptBond, 
                 Printf(" & DecimalString & ", SUM(int99.StateTaxWithheld1)) AS StateTax1, Printf(" & DecimalString & ", SUM(int99.StateTaxWithheld2)) AS StateTax2, 
                 COUNT(*) AS CountOfCOMPFEDID
            FROM Filer INNER JOIN
                         Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                         BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                         IrsFormData1099Int AS int99 ON Recipient.Id = int99.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode, FilerEntity.TaxId, int99.IsFinished, Filer.Id
            HAVING int99.IsFinished = 1;
            COMMIT;"
    End Function

    ''' <summary>
    ''' Adds four columns to 1099-MISC, and each one fails if it already exists, so the batch runs
    ''' once per database. SQLite does not enforce the VARCHAR (3) length, and existing rows get
    ''' NULL in all four.
    ''' </summary>
    Public Shared Function AddNewFieldsToTable1099Misc() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099Misc ADD COLUMN AmtCashTips DECIMAL (13, 2);
                ALTER TABLE IrsFormData1099Misc ADD COLUMN TTOC1 VARCHAR (3);
                ALTER TABLE IrsFormData1099Misc ADD COLUMN TTOC2 VARCHAR (3);
                ALTER TABLE IrsFormData1099Misc ADD COLUMN AmtOverTime DECIMAL (13, 2);
               COMMIT;"
    End Function

    ''' <summary>
    ''' The withheld-tax total comes from AmtFederalIncomeTaxWithheld, and TotalAmount is the sum of
    ''' nine separate MISC amount sums.
    ''' </summary>
    Public Shared Function Get1099MiscDataForAll(ByRef filingMethod As String) As String
        Dim filingMethodWhere As String = String.Empty
        ' None of the four columns added by AddNewFieldsToTable1099Misc are part of TotalAmount.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                                SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) AS FederalIncomeTaxWithheld,
                                                SUM(IfNull(frm.AmtRent, 0)) + 
                                                SUM(IfNull(frm.AmtRoyalties, 0)) + 
                                                SUM(IfNull(frm.AmtOtherIncome, 0)) + 
                                                SUM(IfNull(frm.AmtFishingBoatProceeds, 0)) + 
                                                SUM(IfNull(frm.AmtMedicalPayments, 0)) + 
                                                SUM(IfNull(frm.AmtSubstitutePayInLieuDivOrInt, 0)) + 
                                                SUM(IfNull(frm.AmtCropInsuranceProceeds, 0)) + 
                                                SUM(IfNull(frm.AmtGrossProceedsPaidAttorney, 0)) + 
                                                SUM(IfNull(frm.AmtFishPurchased, 0)) AS TotalAmount,
                                                0 AS WithNEC 
                                                FROM Filer f 
                                                INNER JOIN Recipient r ON f.Id = r.FilerId 
                                                INNER JOIN IrsFormData1099Misc frm ON r.Id = frm.RecipientId
                                                WHERE f.Id = @FilerId "

        ' "0" selects e-filed rows and "1" selects rows with IsEFile = 0; any other code counts
        ' every MISC form for the filer.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' Adds the same four columns as the MISC batch, this time to IrsFormData1099Nec, with the same
    ''' run-once rule and NULL for existing rows.
    ''' </summary>
    Public Shared Function AddNewFieldsToTable1099Nec() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099Nec ADD COLUMN AmtCashTips DECIMAL (13, 2);
                ALTER TABLE IrsFormData1099Nec ADD COLUMN TTOC1 VARCHAR (3);
                ALTER TABLE IrsFormData1099Nec ADD COLUMN TTOC2 VARCHAR (3);
                ALTER TABLE IrsFormData1099Nec ADD COLUMN AmtOverTime DECIMAL (13, 2);
               COMMIT;"
    End Function

    ''' <summary>
    ''' This is the only summary that returns WithNEC as 1, which sets NEC totals apart from those
    ''' of the other form types.
    ''' </summary>
    Public Shared Function Get1099NecDataForAll(ByRef filingMethod As String) As String
        Dim filingMethodWhere As String = String.Empty
        ' TotalAmount adds the nonemployee compensation sum to the excess golden parachute sum.
        ' For example, 500 and 0 give 500.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                                SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) AS FederalIncomeTaxWithheld,
                                                SUM(IfNull(frm.AmtNonECompensation, 0)) + 
                                                SUM(IfNull(frm.AmtExcessGoldParachutePmt, 0)) AS TotalAmount,
                                                1 AS WithNEC 
                                                FROM Filer f 
                                                INNER JOIN Recipient r ON f.Id = r.FilerId 
                                                INNER JOIN IrsFormData1099Nec frm ON r.Id = frm.RecipientId
                                                WHERE f.Id = @FilerId "

        ' The codes map the same way: "0" keeps IsEFile = 1 rows, "1" keeps IsEFile = 0 rows, and
        ' other values keep all rows.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' The SELECT succeeds only once IsCoop exists on IrsFormData1099Patr, the column that
    ''' ModifiedTable1099Patr adds.
    ''' </summary>
    Public Shared Function Check1099PatrTable() As String
        Return "Select IsCoop from IrsFormData1099Patr;"
    End Function

    ''' <summary>
    ''' The NOT NULL column gets DEFAULT 0, which SQLite requires when adding a NOT NULL column to a
    ''' table that has rows. AmtNonqualified stays NULL on existing rows, and Get1099PatrDataForAll
    ''' sums it, so this batch must run before that query.
    ''' </summary>
    Public Shared Function ModifiedTable1099Patr() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormData1099Patr ADD COLUMN AmtNonqualified DECIMAL(13,2) NULL;
                ALTER TABLE IrsFormData1099Patr ADD COLUMN IsCoop BOOLEAN NOT NULL DEFAULT 0;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Keeps only the row with the highest Id for each RecipientId, RecipientIrsFormDataId and
    ''' ClientId combination. For example, rows 4, 7 and 9 sharing those values leave only row 9.
    ''' GROUP BY treats NULLs as equal, so rows that share a NULL RecipientIrsFormDataId also
    ''' collapse to one.
    ''' </summary>
    Public Shared Function DeleteDupTransaction1099Patr() As String
        ' This is a single statement, so SQLite applies it atomically without an explicit
        ' transaction. Running it again changes nothing, because every remaining row is already
        ' its group's maximum.
        Return "DELETE from IrsFormData1099Patr 
                WHERE ID NOT IN 
                (SELECT max(Id) as MaxRecordId 
                FROM IrsFormData1099Patr 
                GROUP BY RecipientId, RecipientIrsFormDataId, ClientId)"
    End Function

    ''' <summary>
    ''' The PATR summary takes its withheld tax from AmtFederalTax, and AmtNonqualified, added by
    ''' ModifiedTable1099Patr, is one of the four parts of TotalAmount.
    ''' </summary>
    Public Shared Function Get1099PatrDataForAll(ByRef filingMethod As String) As String
        Dim filingMethodWhere As String = String.Empty
        ' SQLite matches table names without regard to case, so IrsFormData1099PATR names the same
        ' table as IrsFormData1099Patr elsewhere in this class.
        Dim sql As String = "SELECT f.Id As Id, COUNT(1) AS totalForms,
                                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalIncomeTaxWithheld,
                                            SUM(IfNull(frm.AmtPatronage, 0)) +
                                            SUM(IfNull(frm.AmtNonPatronage, 0)) +
                                            SUM(IfNull(frm.AmtPerUnit, 0)) +
                                            SUM(IfNull(frm.AmtNonqualified, 0)) AS TotalAmount,
                                            0 AS WithNEC
                                            FROM Filer f 
                                            INNER JOIN Recipient r ON f.Id = r.FilerId 
                                            INNER JOIN IrsFormData1099PATR frm ON r.Id = frm.RecipientId
                                            WHERE f.Id = @FilerId "

        ' "0" narrows to IsEFile = 1, "1" to IsEFile = 0, and any other code applies no
        ' filing-method filter.
        If filingMethod = "0" Then
            filingMethodWhere = " and frm.IsEFile = 1 "
        ElseIf filingMethod = "1" Then
            filingMethodWhere = " and frm.IsEFile = 0 "
        End If

        Return sql & filingMethodWhere
    End Function

    ''' <summary>
    ''' Adds two columns to IrsFormData1099R, and each one fails if it already exists. Existing rows
    ''' read 0 for IsTrumpAccount through its DEFAULT and NULL for AmtEarningsExcess.
    ''' </summary>
    Public Shared Function AddNewFieldToTable1099R() As String
        Return "BEGIN TRANSACTION;
                    ALTER TABLE IrsFormData1099R ADD COLUMN IsTrumpAccount BIT DEFAULT 0;
                    ALTER TABLE IrsFormData1099R ADD COLUMN AmtEarningsExcess DECIMAL (13, 2);
               COMMIT;"
    End Function
End Class
