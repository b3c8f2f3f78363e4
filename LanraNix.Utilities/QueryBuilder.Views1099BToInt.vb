' Builds SQL scripts, as strings, that drop and recreate reporting views over finished 1099 form
' data in the B, C, Div, G and Int form tables. Each details function joins the recipient's
' BusinessEntity, Recipient, Filer, the filer's BusinessEntity and lkupCountry to one form table.
' It keeps only rows with IsFinished = 1 and sorts by filer name, then recipient tax id and names.
' Each totals function instead starts from Filer, left-joins the form table, groups per filer and
' turns each summed amount into text with Printf, using the DecimalString value spliced in as the
' format argument. Nothing here runs the SQL: every function only returns text for a caller to
' execute, and all but the 1099G details script wrap the drop and create in BEGIN TRANSACTION and
' COMMIT.
Partial Public Class QueryBuilder

	''' <summary>
	''' Returns a script that replaces viewForm1099bPerRecipientPerFiler with one row per finished
	''' brokerage form, carrying filer name, address and contact columns, recipient name, tax id and
	''' address, and the form's amounts and flags. Many form columns are renamed, for example
	''' AmtProceeds to Proceeds, AmtCost to Costs and AmtMarketDiscount to Market, so readers must
	''' use the aliases rather than the table's names. DateAcquired and DateSold pass through
	''' ifnull, so a missing date comes back as text rather than NULL.
	''' </summary>
	Public Shared Function ModifyViewDetails1099B() As String
		' The INNER JOIN to lkupCountry selects no columns and acts only as a filter: a recipient
		' whose AddressCountryCode is NULL or absent from lkupCountry drops out entirely. Because
		' || yields NULL when either side is NULL, P_NAME is NULL if either filer name part is
		' missing. For first name 'Ann' and last name 'Lee' it is 'Ann Lee', and RecZip for 'US'
		' and '12345' is 'US,  12345' with two spaces. DROP VIEW has no IF EXISTS, so the script
		' expects the view to exist already.
		Return "BEGIN TRANSACTION;
                Drop View viewForm1099bPerRecipientPerFiler;
                CREATE VIEW viewForm1099bPerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                           FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                           FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                           RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameFirst AS R_FNAME, 
                           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
                           RecipientEntity.TaxId AS R_SSN, b99.IsFinished AS FINISHED,
                           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                           RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                           b99.ClientId AS ID_CLIENT, b99.AccountNumber AS ACCT_NO,
                           b99.IsFATCA AS FATCA, b99.IsSecondTaxIdNoted AS TIN_2,
                           b99.CUSIP, b99.FORM8949Code, b99.FORM8949CodeDescription, b99.PropertyDescription,
                           ifnull(b99.DateAcquired, '') AS DateAcquired, ifnull(b99.DateSold, '') AS DateSold,
                           b99.AmtProceeds AS Proceeds, b99.AmtCost AS Costs,
                           b99.AmtMarketDiscount AS Market, b99.AmtWashSales AS WashSales,
                           b99.IsShortTerm AS ShortTerm, b99.IsLongTerm AS LongTerm,
                           b99.IsOrdinary AS Ordinary, b99.IsIrsReported AS IrsReported,
                           b99.AmtFederalTax AS FedTax, b99.IsNoncovered AS Noncovered,
                           b99.IsGrossProceeds AS GrossProceeds, b99.IsNetProceeds AS NetProceeds,
                           b99.IsLossNotAllowed AS LossNotAllowed, b99.AmtCurrentClosedContract AS CurrentClosedContract,
                           b99.AmtPriorOpenContract AS PriorOpenContract, b99.AmtCurrentOpenContract AS CurrentOpenContract,
                           b99.AmtAggregateProfit AS AggregateProfit, b99.IsCollectibles AS Collectibles, b99.IsQOF AS QOF, 
                           b99.AmtBartering AS Bartering,
                           b99.State1, b99.State2, b99.StateIdNo1, b99.StateIdNo2,
                           b99.StateTaxWithheld1 AS StateTax1, b99.StateTaxWithheld2 AS StateTax2,
                           b99.IsVoid, b99.IsCorrected, b99.Id, b99.IsEFile, b99.Email
                      FROM BusinessEntity AS RecipientEntity
                           INNER JOIN
                           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                           INNER JOIN
                           Filer ON Recipient.FilerId = Filer.Id
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           INNER JOIN
                           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
                           INNER JOIN
                           IrsFormData1099b AS b99 ON Recipient.Id = b99.RecipientId
                     WHERE b99.IsFinished = 1 
                     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
               COMMIT;"
	End Function
	''' <summary>
	''' Returns a script that replaces IrsForm1099bTotals with one row per filer, summing each
	''' amount column over that filer's finished brokerage forms. Filer.Id is in the GROUP BY, so
	''' two filers whose entities share a TaxId still get separate rows. The bare filer name columns
	''' come from the single FilerEntity joined to that Filer.Id. SUM skips NULL amounts, so forms
	''' with AmtProceeds 100.5, NULL and 200 give 300.5 before Printf turns it into text.
	''' </summary>
	Public Shared Function ModifyViewTotals1099B() As String
		' The LEFT JOIN keeps recipients with no form. HAVING IsFinished = 1 then discards those
		' groups, because NULL never equals 1, so only filers with at least one finished form
		' appear. Grouping on IsFinished gives the bare FINISHED column a single value per group.
		' Printf returns text, so every amount column is a string and needs a CAST before
		' arithmetic or numeric sorting. CountOfCOMPFEDID counts finished forms, not recipients,
		' whether or not the filer has a phone on file. For example, three forms give 3.
		' This view has no lkupCountry join, so its totals can include
		' forms that the details view leaves out.
		Return "BEGIN TRANSACTION;
			    DROP VIEW IrsForm1099bTotals;
                CREATE VIEW IrsForm1099bTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.TaxId AS FEDERALID,
                           Printf(" & DecimalString & ", SUM(b99.AmtProceeds) ) AS Proceeds,
                           Printf(" & DecimalString & ", SUM(b99.AmtCost) ) AS Cost,
                           Printf(" & DecimalString & ", SUM(b99.AmtMarketDiscount) ) AS MarketDiscount,
                           Printf(" & DecimalString & ", SUM(b99.AmtWashSales) ) AS WashSales,
                           Printf(" & DecimalString & ", SUM(b99.AmtFederalTax) ) AS FederalTax,
                           Printf(" & DecimalString & ", SUM(b99.AmtCurrentClosedContract) ) AS CurrentClosedContract,
                           Printf(" & DecimalString & ", SUM(b99.AmtPriorOpenContract) ) AS PriorOpenContract,
                           Printf(" & DecimalString & ", SUM(b99.AmtCurrentOpenContract) ) AS CurrentOpenContract,
                           Printf(" & DecimalString & ", SUM(b99.AmtAggregateProfit) ) AS AggregateProfit,
                           Printf(" & DecimalString & ", SUM(b99.AmtBartering) ) AS Bartering,
                           Printf(" & DecimalString & ", SUM(b99.StateTaxWithheld1) ) AS StateTax1,
                           Printf(" & DecimalString & ", SUM(b99.StateTaxWithheld2) ) AS StateTax2,
                           COUNT(b99.Id) AS CountOfCOMPFEDID,
                           b99.IsFinished AS FINISHED
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData1099b AS b99 ON Recipient.Id = b99.RecipientId
                    GROUP BY FilerEntity.TaxId, b99.IsFinished, Filer.Id
                    HAVING b99.IsFinished = 1;
               COMMIT;"
	End Function
	''' <summary>
	''' This Drop and Create View is a bit simpler than some of the more complex ones, so just mirror the fields you need
	''' </summary>
	''' <returns>view Form1099CPerRecipientPerFiler</returns>
	Public Shared Function ModifyViewDetails1099C() As String
		' Uses the same joins, IsFinished = 1 filter and ordering as the brokerage details, run
		' against IrsFormData1099c. AmtDebt keeps its table name, while AmtInterest and
		' AmtFairMarket are exposed as Interest and Market. EventDate passes through ifnull, so a
		' missing date reads as text. The lkupCountry join again only filters out recipients
		' without a matching country code, and the DROP expects the view to exist beforehand.
		Return "BEGIN TRANSACTION;
                Drop View viewForm1099cPerRecipientPerFiler;
                CREATE VIEW viewForm1099cPerRecipientPerFiler AS
                SELECT Filer.Id AS COMPFEDID,
                       FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                       FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                       FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                       RecipientEntity.TaxId AS R_SSN, c99.IsFinished AS FINISHED,
                       RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
                       RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                       RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
                       RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                       RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                       RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                       RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                       c99.ClientId AS ID_CLIENT, c99.AccountNumber AS ACCT_NO,
                       ifnull(c99.EventDate, '') AS EventDate, c99.AmtDebt,
                       c99.AmtInterest AS Interest, c99.Description1, c99.Description2, c99.IsLiable, c99.EventCode,
                       c99.AmtFairMarket AS Market, c99.IsVoid, c99.IsCorrected, c99.Id, c99.IsEFile
                  FROM BusinessEntity AS RecipientEntity
                       INNER JOIN
                       Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                       INNER JOIN
                       Filer ON Recipient.FilerId = Filer.Id
                       INNER JOIN
                       BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                       INNER JOIN
                       lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
                       INNER JOIN
                       IrsFormData1099c AS c99 ON Recipient.Id = c99.RecipientId
                 WHERE c99.IsFinished = 1 
                 ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
            COMMIT;"
	End Function
	''' <summary>
	''' Returns a script that replaces IrsForm1099cTotals with summed cancelled-debt amounts per
	''' filer. The grouping, HAVING filter, text output and form count follow the
	''' brokerage totals.
	''' </summary>
	Public Shared Function ModifyViewTotals1099C() As String
		' FINISHED sits before the amount columns here, whereas the brokerage totals put it last,
		' so any reader that takes columns by position must follow each view's own order. Like the
		' brokerage totals, this view has no lkupCountry join. A finished form whose recipient's
		' country code is missing from lkupCountry therefore counts here but does not appear in
		' viewForm1099cPerRecipientPerFiler.
		Return "BEGIN TRANSACTION;
			    DROP VIEW IrsForm1099cTotals;

                CREATE VIEW IrsForm1099cTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.TaxId AS FEDERALID,
                           c99.IsFinished AS FINISHED,
                           Printf(" & DecimalString & ", SUM(c99.AmtDebt) ) AS Debt,
                           Printf(" & DecimalString & ", SUM(c99.AmtInterest) ) AS Interest,
                           Printf(" & DecimalString & ", SUM(c99.AmtFairMarket) ) AS FairMarket,
                           COUNT(c99.Id) AS CountOfCOMPFEDID
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData1099c AS c99 ON Recipient.Id = c99.RecipientId
                    GROUP BY FilerEntity.TaxId, c99.IsFinished, Filer.Id
                    HAVING c99.IsFinished = 1;
                COMMIT;"
	End Function
	''' <summary>
	''' Returns a script that replaces viewForm1099divPerRecipientPerFiler with one row per finished
	''' 1099Div form, along with its filer and recipient details. Unlike the brokerage details, the
	''' amount columns keep their table names, such as AmtTotalDividends and AmtQualifiedDividends.
	''' Identity columns use the aliases shared across the details views: COMPFEDID, R_SSN, PERSID,
	''' ID_CLIENT and ACCT_NO.
	''' </summary>
	Public Shared Function ModifyViewDetails1099Div() As String
		' The join chain runs from the recipient's BusinessEntity through Recipient and Filer to
		' the filer's BusinessEntity, and the lkupCountry join drops recipients with an unmatched
		' country code. A recipient with three finished forms yields three rows. Those rows share
		' all four sort keys (P_NAME, R_SSN, R_NAME2, R_FNAME), so they sort together, in no set
		' order among themselves.
		Return "BEGIN TRANSACTION;
                Drop View viewForm1099divPerRecipientPerFiler;
                CREATE VIEW viewForm1099divPerRecipientPerFiler AS
                       SELECT Filer.Id AS COMPFEDID,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                           FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                           FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                           RecipientEntity.TaxId AS R_SSN,
                           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
                           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                           RecipientEntity.EntityName2 AS R_NAME2, d99.IsFinished AS FINISHED, Recipient.Id AS PERSID,
                           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                           RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                           d99.ClientId AS ID_CLIENT, d99.AccountNumber AS ACCT_NO,
                           d99.IsFATCA AS FATCA, d99.IsSecondTaxIdNoted AS TIN_2,
                           d99.AmtTotalDividends, d99.AmtQualifiedDividends,
                           d99.AmtTotalCapital, d99.AmtSec1250Gain, d99.AmtSec1202Gain, d99.AmtCollectibles,
                           d99.AmtSec897Ordinary, d99.AmtSec897Capital,
                           d99.AmtNonDividend, d99.AmtFederalTax, d99.AmtSection199A, d99.AmtExpenses,
                           d99.AmtForeignTax, d99.CountryPossession,
                           d99.AmtCashLiquidation, d99.AmtNonCashLiquidation,
                           d99.AmtExemptInterest, d99.AmtBondInterest,
                           d99.State1, d99.State2, d99.StateIDNo1, d99.StateIDNo2,
                           d99.StateTaxWithheld1, d99.StateTaxWithheld2, d99.IsVoid, d99.IsCorrected, d99.Id, d99.IsEFile
                      FROM BusinessEntity AS RecipientEntity
                           INNER JOIN
                           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                           INNER JOIN
                           Filer ON Recipient.FilerId = Filer.Id
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           INNER JOIN
                           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
                           INNER JOIN
                           IrsFormData1099Div AS d99 ON Recipient.Id = d99.RecipientId
                     WHERE d99.IsFinished = 1 
                     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
            COMMIT;"
	End Function
	''' <summary>
	''' Returns a script that replaces IrsForm1099DivTotals with per-filer sums of the 1099Div
	''' amounts, nineteen Printf columns in all, ending with the two state tax columns. The form
	''' table is aliased div throughout, so renaming that alias means changing every column
	''' reference and the HAVING clause. The Printf format text comes from DecimalString at the
	''' moment the function runs, so the returned script reflects that value.
	''' </summary>
	Public Shared Function ModifyViewTotals1099Div() As String
		' The rules match the brokerage totals. The LEFT JOIN rows without a form are removed by
		' HAVING, every sum is Printf text, and CountOfCOMPFEDID counts the filer's finished
		' forms. The output column names are shortened, so AmtCashLiquidation becomes Cash and
		' AmtNonCashLiquidation becomes NonCash.
		Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm1099DivTotals;
                CREATE VIEW IrsForm1099DivTotals AS
                    SELECT Filer.Id, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2, 
                    FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, div.IsFinished AS FINISHED, 
                    Printf(" & DecimalString & ", SUM(div.AmtTotalDividends)) AS TotalDividend, Printf(" & DecimalString & ", SUM(div.AmtQualifiedDividends)) AS QualifiedDividend, 
                    Printf(" & DecimalString & ", SUM(div.AmtTotalCapital)) AS TotalCapital, Printf(" & DecimalString & ", SUM(div.AmtSec1250Gain)) AS Sec1250Gain, 
                    Printf(" & DecimalString & ", SUM(div.AmtSec1202Gain)) AS Sec1202Gain, Printf(" & DecimalString & ", SUM(div.AmtCollectibles)) AS Collectibles, 
                    Printf(" & DecimalString & ", SUM(div.AmtSec897Ordinary)) AS Sec897Ordinary, Printf(" & DecimalString & ", SUM(div.AmtSec897Capital)) AS Sec897Capital, 
                    Printf(" & DecimalString & ", SUM(div.AmtNonDividend)) AS NonDividend, Printf(" & DecimalString & ", SUM(div.AmtFederalTax)) AS FederalTax, 
                    Printf(" & DecimalString & ", SUM(div.AmtSection199A)) AS Section199A, Printf(" & DecimalString & ", SUM(div.AmtExpenses)) AS Expenses, 
                    Printf(" & DecimalString & ", SUM(div.AmtForeignTax)) AS ForeignTax, Printf(" & DecimalString & ", SUM(div.AmtCashLiquidation)) AS Cash, 
                    Printf(" & DecimalString & ", SUM(div.AmtNonCashLiquidation)) AS NonCash, Printf(" & DecimalString & ", SUM(div.AmtExemptInterest)) AS ExemptInterest, 
                    Printf(" & DecimalString & ", SUM(div.AmtBondInterest)) AS BondInterest, Printf(" & DecimalString & ", SUM(div.StateTaxWithheld1)) AS StateTax1, 
                    Printf(" & DecimalString & ", SUM(div.StateTaxWithheld2)) AS StateTax2, 
                    COUNT(div.Id) AS CountOfCOMPFEDID 
                    FROM Filer INNER JOIN Recipient ON Filer.Id = Recipient.FilerId 
                    INNER JOIN BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id 
                    LEFT OUTER JOIN IrsFormData1099Div AS div ON Recipient.Id = div.RecipientId 
                    GROUP BY FilerEntity.TaxId, div.IsFinished, Filer.Id
                    HAVING div.IsFinished = 1;
               COMMIT;"
	End Function
	''' <summary>
	''' Returns a script that replaces viewForm1099gPerRecipientPerFiler with one row per finished
	''' 1099G form. It leaves out the P_firstname and P_lastname columns that the other details
	''' views carry. It exposes g99.Id under its own name next to ID_CLIENT, and passes Box2TaxYear
	''' and the IsStateFiling flags through unchanged.
	''' </summary>
	Public Shared Function ModifyViewDetails1099G() As String
		' Unlike the other scripts here, this one has no BEGIN TRANSACTION or COMMIT around the
		' drop and create, so the script itself does not group the two statements. The joins, the
		' IsFinished = 1 filter and the ORDER BY match the other details views. That includes the
		' lkupCountry join, which only removes recipients whose country code has no match.
		Return "Drop View viewForm1099gPerRecipientPerFiler;
                CREATE VIEW viewForm1099gPerRecipientPerFiler AS
                SELECT Filer.Id AS COMPFEDID, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,  
                 FilerEntity.EntityName1 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
                 FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity, 
                 FilerEntity.AddressStateOrProvince AS FilerState, FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, 
                 FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                 RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,  
                 RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                 RecipientEntity.EntityName2 AS R_NAME2,
                 Recipient.Id AS PERSID, g99.Id, g99.ClientId AS ID_CLIENT, RecipientEntity.TaxId AS R_SSN, 
                 RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2, RecipientEntity.AddressCity AS RecCity, 
                 RecipientEntity.AddressStateOrProvince AS RecState, RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip, 
                 RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                 g99.AccountNumber AS ACCT_NO, g99.AmtUnemployment AS Unemployment, 
                 g99.AmtStateRefunds AS StateRefunds, g99.Box2TaxYear, g99.AmtFederalTax AS FederalTax, g99.AmtRTAA AS RTAA, g99.AmtGrants AS Grants, 
                 g99.AmtAgriculture AS Agriculture, g99.IsTradeIncome, g99.IsSecondTaxIdNoted AS TIN_2, g99.AmtMarketGain AS MarketGain, g99.AmtFamilyLeave AS FamilyLeave, 
                 g99.IsStateFiling1, g99.IsStateFiling2, g99.State1, g99.State2, 
                 g99.StateIDNo1, g99.StateIDNo2, g99.StateTaxWithheld1, g99.StateTaxWithheld2, g99.IsVoid, g99.IsEFile, g99.IsCorrected, g99.IsFinished AS FINISHED
                FROM BusinessEntity AS RecipientEntity INNER JOIN
                 Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId INNER JOIN
                 Filer ON Recipient.FilerId = Filer.Id INNER JOIN
                 BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id INNER JOIN
                 lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code INNER JOIN
                 IrsFormData1099G AS g99 ON Recipient.Id = g99.RecipientId
                WHERE g99.IsFinished = 1
                ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;"
	End Function
	''' <summary>
	''' Returns a script that replaces IrsForm1099GTotals with per-filer sums of ten 1099G amount
	''' columns, each formatted as text through Printf and DecimalString. Box2TaxYear and the flag
	''' columns shown in the details view are not carried into the totals. A filer whose recipients
	''' have only unfinished forms, or no forms, gets no row at all, because every one of its groups
	''' fails the HAVING test.
	''' </summary>
	Public Shared Function ModifyViewTotals1099G() As String
		' The grouping, HAVING filter and form count follow the brokerage totals. The
		' state columns keep the names StateTaxWithheld1 and StateTaxWithheld2, not the StateTax1
		' and StateTax2 used by the brokerage and dividend totals.
		Return "BEGIN TRANSACTION;
                DROP VIEW IrsForm1099GTotals;
                CREATE VIEW IrsForm1099GTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.TaxId AS FEDERALID,
                           g99.IsFinished AS FINISHED,
                           Printf(" & DecimalString & ", SUM(g99.AmtUnemployment)) AS Unemployment,
                           Printf(" & DecimalString & ", SUM(g99.AmtStateRefunds)) AS StateRefunds,
                           Printf(" & DecimalString & ", SUM(g99.AmtFederalTax)) AS FederalTax,
                           Printf(" & DecimalString & ", SUM(g99.AmtRTAA)) AS RTAA,
                           Printf(" & DecimalString & ", SUM(g99.AmtGrants)) AS Grants,
                           Printf(" & DecimalString & ", SUM(g99.AmtAgriculture)) AS Agriculture,
                           Printf(" & DecimalString & ", SUM(g99.AmtMarketGain)) AS MarketGain,
                           Printf(" & DecimalString & ", SUM(g99.AmtFamilyLeave)) AS FamilyLeave,
                           Printf(" & DecimalString & ", SUM(g99.StateTaxWithheld1)) AS StateTaxWithheld1,
                           Printf(" & DecimalString & ", SUM(g99.StateTaxWithheld2)) AS StateTaxWithheld2,
                           COUNT(g99.Id) AS CountOfCOMPFEDID
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData1099G AS g99 ON Recipient.Id = g99.RecipientId
                    GROUP BY FilerEntity.TaxId, g99.IsFinished, Filer.Id
                    HAVING g99.IsFinished = 1;
                COMMIT;"
	End Function
	''' <summary>
	''' Returns a script that replaces viewForm1099intPerRecipientPerFiler with one row per finished
	''' 1099Int form. Its amount columns carry no Amt prefix and no alias, for example
	''' InterestIncome, EarlyWithdrawal and ForeignTax, so readers use the table's own names.
	''' PayerRTN and TaxExemptAndCUSIPNo also pass through unchanged.
	''' </summary>
	Public Shared Function ModifyViewDetails1099Int() As String
		' Uses the same join chain, lkupCountry filter, IsFinished = 1 filter and sort order as
		' the other details views, wrapped in one transaction. R_MNAME is selected between R_FNAME
		' and R_LNAME here, so the column order differs from the other details views. Readers that
		' match columns by name are unaffected, but positional readers must follow this order.
		Return "BEGIN TRANSACTION;
                Drop View viewForm1099intPerRecipientPerFiler;
                CREATE VIEW viewForm1099intPerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID,
                       FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                       FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                       FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                       RecipientEntity.TaxId AS R_SSN,
                       RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameMiddle AS R_MNAME,
                       RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                       RecipientEntity.EntityName2 AS R_NAME2,
                       RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                       RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                       RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                       RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                       Recipient.Id AS PERSID, i99.ClientId AS ID_CLIENT,
                       i99.AccountNumber AS ACCT_NO, i99.IsFATCA AS FATCA,
                       i99.IsSecondTaxIdNoted AS TIN_2, i99.PayerRTN,
                       i99.InterestIncome, i99.EarlyWithdrawal, i99.USSavingsAndTreas,
                       i99.FederalIncome, i99.Investment, i99.ForeignTax, i99.ForeignOrUSpossession,
                       i99.TaxExempt, i99.SpecifiedPrivate, i99.MarketDiscount, i99.BondPremium,
                       i99.BondPremiumOnTreasury, i99.BondPremiumOnTaxExempt, i99.TaxExemptAndCUSIPNo,
                       i99.IsStateFiling1, i99.IsStateFiling2, i99.State1, i99.State2, 
                       i99.StateIDNo1, i99.StateIDNo2, i99.StateTaxWithheld1, i99.StateTaxWithheld2,
                       i99.IsVoid, i99.IsCorrected, i99.IsFinished AS FINISHED, i99.Id, i99.IsEFile
                  FROM BusinessEntity AS RecipientEntity
                       INNER JOIN
                       Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                       INNER JOIN
                       Filer ON Recipient.FilerId = Filer.Id
                       INNER JOIN
                       BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                       INNER JOIN
                       lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
                       INNER JOIN
                       IrsFormData1099Int AS i99 ON Recipient.Id = i99.RecipientId
                 WHERE i99.IsFinished = 1 
                 ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
            COMMIT;"
	End Function

End Class
