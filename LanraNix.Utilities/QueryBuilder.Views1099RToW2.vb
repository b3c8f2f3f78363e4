' Builds SQL scripts that replace reporting views over the filer, recipient and per-form tables,
' one function per view, each returning a single text batch that opens a transaction, drops the
' named view, recreates it and commits. Nothing runs here; the caller executes the returned text
' against a database where that view already exists. Details views give one row per finished form
' joined to recipient and filer entity data. Totals views collapse finished forms into one row per
' filer with summed amounts formatted as text. The functions share only the format strings spliced
' into the totals SQL, so they can be called in any order.
Partial Public Class QueryBuilder

#Region "Modify Views"

	''' <summary>
	''' Quoted printf format, including its SQL single quotes, so placing it between "Printf(" and
	''' ", SUM(...)" yields a valid literal argument in the generated SQL. It prints ten digits
	''' after the decimal point; sums of 0.5 and 0.125, for example, come out as the text
	''' 0.6250000000. Only the 1099-S DigitalAssetNumber total uses it, while every other summed
	''' amount uses DecimalString. Being Shared ReadOnly, the value is fixed once for the type and
	''' is common to all calls.
	''' </summary>
	Private Shared ReadOnly Decimal10String As String = "'%.10f'"
	''' <summary>
	''' ModifyViewTotals1099R
	''' </summary>
	''' <returns>string</returns>
	Public Shared Function ModifyViewTotals1099R() As String
		' Builds one row per filer that has at least one finished 1099-R. Grouping on IsFinished
		' splits each filer's forms into finished and unfinished groups, and HAVING keeps only the
		' finished group, so unfinished amounts never enter the sums. Recipients with no form row
		' get a NULL IsFinished and are also dropped by HAVING, so the LEFT JOIN adds no rows. The
		' filer name and location columns are not grouped, but they come from the single
		' FilerEntity behind each Filer.Id, so they are constant within a group. FormCount counts
		' the joined form rows, so a filer with three finished forms gets 3. Printf returns text,
		' so the amount columns sort and compare as strings. DROP VIEW has no IF EXISTS, so the
		' view must already exist or that statement errors.
		' This only returns the script; the caller runs it. The drop and the re-create take effect
		' together only when the whole batch reaches COMMIT.
		Return "BEGIN TRANSACTION;
			    DROP VIEW IrsForm1099rTotals;
                CREATE VIEW IrsForm1099rTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           r99.IsFinished AS FINISHED,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.TaxId AS FEDERALID,
                           Printf(" & DecimalString & ", SUM(r99.AmtGrossDistribution)) AS GrossDistribution,
                           Printf(" & DecimalString & ", SUM(r99.AmtTaxable)) AS TaxableNotDetermined,
                           Printf(" & DecimalString & ", SUM(r99.AmtCapitalGain)) AS CapitalGain,
                           Printf(" & DecimalString & ", SUM(r99.AmtFederalTax)) AS FederalTax,
                           Printf(" & DecimalString & ", SUM(r99.AmtInsurance)) AS Insurance,
                           Printf(" & DecimalString & ", SUM(r99.AmtSecurities)) AS Securities,
                           Printf(" & DecimalString & ", SUM(r99.AmtEarningsExcess)) AS EarningsExcess,
                           Printf(" & DecimalString & ", SUM(r99.AmtOther)) AS AmtOther,
                           Printf(" & DecimalString & ", SUM(r99.AmtTotalContribution)) AS TotalContribution,
                           Printf(" & DecimalString & ", SUM(r99.AmtToIRR)) AS AmtToIRR,
                           Printf(" & DecimalString & ", SUM(r99.StateTaxWithheld1)) AS StateTax1,
                           Printf(" & DecimalString & ", SUM(r99.StateTaxWithheld2)) AS StateTax2,
                           Printf(" & DecimalString & ", SUM(r99.StateDistribution1)) AS StateDistrib1,
                           Printf(" & DecimalString & ", SUM(r99.StateDistribution2)) AS StateDistrib2,
                           Printf(" & DecimalString & ", SUM(r99.LocalTaxWithheld1)) AS LocalTax1,
                           Printf(" & DecimalString & ", SUM(r99.LocalTaxWithheld2)) AS LocalTax2,
                           Printf(" & DecimalString & ", SUM(r99.LocalDistribution1)) AS LocalDistrib1,
                           Printf(" & DecimalString & ", SUM(r99.LocalDistribution2)) AS LocalDistrib2,
                           COUNT(*) AS FormCount
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData1099R AS r99 ON Recipient.Id = r99.RecipientId
                    GROUP BY FilerEntity.TaxId, r99.IsFinished, Filer.Id
                    HAVING r99.IsFinished = 1;
                COMMIT;"
	End Function

	''' <summary>
	''' ModifyViewDetails1099S
	''' </summary>
	''' <returns>string</returns>
	Public Shared Function ModifyViewDetails1099S() As String
		' Builds one row per finished 1099-S form, placing filer and recipient name and address
		' columns beside the form's own fields. Every join is INNER, so a form is left out when
		' its recipient, filer, either entity, or a lkupCountry row matching the recipient's
		' AddressCountryCode is absent. The country join adds no columns and acts only as that
		' filter. ifnull turns a NULL ClosingDate or DigitalAssetDate into empty text. FilerZip
		' and RecZip join the country code, a comma and two spaces, then the postal code; US and
		' 12345 give 'US,  12345'.
		Return "BEGIN TRANSACTION;
				DROP VIEW viewForm1099sPerRecipientPerFiler;
                CREATE VIEW viewForm1099sPerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID,
                           FilerEntity.TaxId AS FEDERALID,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, 
                           FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                           RecipientEntity.TaxId AS R_SSN,
                           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
                           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
                           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                           RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                           s99.IsFinished AS FINISHED, s99.ClientId AS ID_CLIENT, s99.AccountNumber AS ACCT_NO,
                           ifnull(s99.ClosingDate, '') AS ClosingDate,
                           s99.AmtGrossProceeds, s99.AmtCashProceeds, s99.AmtDigitalProceeds,
                           s99.Description1, s99.Description2, s99.Description3,
                           s99.AmtRealEstateTax, s99.IsServices, s99.IsForeigner,
                           s99.DigitalAssetCode, s99.DigitalAssetName, s99.DigitalAssetNumber, ifnull(s99.DigitalAssetDate, '') AS DigitalAssetDate,
                           s99.IsVoid, s99.IsCorrected, s99.IsEFile, s99.Id, s99.Email
                      FROM BusinessEntity AS RecipientEntity
                           INNER JOIN Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                           INNER JOIN Filer ON Recipient.FilerId = Filer.Id
                           INNER JOIN BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           INNER JOIN lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
                           INNER JOIN IrsFormData1099S AS s99 ON Recipient.Id = s99.RecipientId
                     WHERE s99.IsFinished = 1
                     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
                COMMIT;"
	End Function

	''' <summary>
	''' ModifyViewTotals1099S
	''' </summary>
	''' <returns>string</returns>
	Public Shared Function ModifyViewTotals1099S() As String
		' Totals for 1099-S use the same filer grouping and HAVING rule as the 1099-R totals, so
		' only finished forms are summed, and each qualifying filer yields one row whose FormCount
		' is its number of finished forms. DigitalAssetNumber is summed with Decimal10String
		' instead of DecimalString, which keeps ten decimal places; per-form values 0.1234567891
		' and 1 produce 1.1234567891. Printf returns text, so a consumer that needs arithmetic
		' must convert these columns back to numbers. Running the script requires
		' IrsForm1099sTotals to exist before the drop.
		Return "BEGIN TRANSACTION;
                DROP VIEW IrsForm1099sTotals;
                CREATE VIEW IrsForm1099sTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.TaxId AS FEDERALID,
                           s99.IsFinished AS FINISHED,
                           Printf(" & DecimalString & ", SUM(s99.AmtGrossProceeds) ) AS Proceeds,
                           Printf(" & DecimalString & ", SUM(s99.AmtCashProceeds) ) AS CashProceeds,
                           Printf(" & DecimalString & ", SUM(s99.AmtDigitalProceeds) ) AS DigitalProceeds,
                           Printf(" & DecimalString & ", SUM(s99.AmtRealEstateTax) ) AS RealEstate,
                           Printf(" & Decimal10String & ", SUM(s99.DigitalAssetNumber) ) AS DigitalAssetNumber,
                           COUNT(*) AS FormCount
                      FROM Filer
                           INNER JOIN Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN IrsFormData1099S AS s99 ON Recipient.Id = s99.RecipientId
                    GROUP BY FilerEntity.TaxId, s99.IsFinished, Filer.Id
                    HAVING s99.IsFinished = 1;		           
                COMMIT;"
	End Function

	''' <summary>
	''' ModifyViewDetails5498
	''' </summary>
	''' <returns>string</returns>
	Public Shared Function ModifyViewDetails5498() As String
		' Builds one row per finished 5498 form. It uses the same filer and recipient columns and
		' the same INNER-join filtering as the 1099-S details, including the lkupCountry match on
		' the recipient's country code. Several amount columns lose their Amt prefix through
		' aliases such as IraContributions, Rollover and FairMarket, while AmtSEP, AmtSIMPLE,
		' AmtRothIRA and AmtRMD keep theirs. Code that reads these columns by name must use these
		' exact spellings. DateRMD goes through ifnull, giving empty text when no date is stored.
		' Unlike the 1099-S details, this view exposes no form Email column.
		Return "BEGIN TRANSACTION;
				DROP VIEW viewForm5498PerRecipientPerFiler;
                CREATE VIEW viewForm5498PerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                           FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                           RecipientEntity.TaxId AS R_SSN,
                           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
                           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                           RecipientEntity.EntityName2 AS R_NAME2,
                           f98.IsFinished AS FINISHED, Recipient.Id AS PERSID,
                           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                           RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                           f98.ClientId AS ID_CLIENT, f98.AccountNumber AS ACCT_NO,
                           f98.AmtIraContributions AS IraContributions, f98.AmtRollover AS Rollover,
                           f98.AmtRothIraConversion AS RothIraConversion, f98.AmtRecharacterized AS Recharacterized,
                           f98.AmtFairMarket AS FairMarket, f98.AmtLifeInsurance AS LifeInsurance,
                           f98.IsIRA, f98.IsSEP, f98.IsSIMPLE, f98.IsRothIRA,
                           f98.AmtSEP, f98.AmtSIMPLE, f98.AmtRothIRA, f98.IsRMD,
                           ifnull(f98.DateRMD, '') AS DateRMD, f98.AmtRMD,
                           f98.AmtPostponed AS Postponed, f98.YearPostponed, f98.CodePostponed,
                           f98.AmtRepayments AS Repayments, f98.CodeRepayments,
                           f98.AmtAssetFairMarket AS AssetFairMarket, f98.CodeAsset,
                           f98.IsVoid, f98.IsCorrected, f98.IsEFile, f98.Id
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
                           IrsFormData5498 AS f98 ON Recipient.Id = f98.RecipientId
                     WHERE f98.IsFinished = 1 
                     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
                COMMIT;"
	End Function

	''' <summary>
	''' ModifyViewTotals5498
	''' </summary>
	''' <returns>string</returns>
	Public Shared Function ModifyViewTotals5498() As String
		' Builds one row per filer with finished 5498 forms, using the same grouping and HAVING
		' rules as the 1099-R totals. Here the count column is named CountOfCOMPFEDID, not
		' FormCount, and anything reading it by name depends on that. It still counts the form
		' rows.
		Return "BEGIN TRANSACTION;
				DROP VIEW IrsForm5498Totals;;
                CREATE VIEW IrsForm5498Totals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2, f5498.IsFinished AS FINISHED,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                           Printf(" & DecimalString & ", SUM(f5498.AmtIraContributions) ) AS IraContributions,
                           Printf(" & DecimalString & ", SUM(f5498.AmtRollover) ) AS Rollover,
                           Printf(" & DecimalString & ", SUM(f5498.AmtRothIraConversion) ) AS RothIraConversion,
                           Printf(" & DecimalString & ", SUM(f5498.AmtRecharacterized) ) AS Recharacterized,
                           Printf(" & DecimalString & ", SUM(f5498.AmtFairMarket) ) AS FairMarket,
                           Printf(" & DecimalString & ", SUM(f5498.AmtLifeInsurance) ) AS LifeInsurance,
                           Printf(" & DecimalString & ", SUM(f5498.AmtSEP) ) AS SEP,
                           Printf(" & DecimalString & ", SUM(f5498.AmtSIMPLE) ) AS AmtSIMPLE,
                           Printf(" & DecimalString & ", SUM(f5498.AmtRothIRA) ) AS RothIRA,
                           Printf(" & DecimalString & ", SUM(f5498.AmtRMD) ) AS AmtRMD,
                           Printf(" & DecimalString & ", SUM(f5498.AmtPostponed) ) AS Postponed,
                           Printf(" & DecimalString & ", SUM(f5498.AmtRepayments) ) AS Repayments,
                           Printf(" & DecimalString & ", SUM(f5498.AmtAssetFairMarket) ) AS AssetFairMarket,
                           COUNT(*) AS CountOfCOMPFEDID
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData5498 AS f5498 ON Recipient.Id = f5498.RecipientId
                    GROUP BY FilerEntity.TaxId, f5498.IsFinished, Filer.Id
                    HAVING f5498.IsFinished = 1;
               COMMIT;"
	End Function

	''' <summary>
	''' ModifyViewDetailsW2G
	''' </summary>
	''' <returns>string</returns>
	Public Shared Function ModifyViewDetailsW2G() As String
		' Builds one row per finished W-2G form, with filer and recipient identity and address
		' columns plus the wager, cashier, window, state and local fields. The filer block has no
		' P_firstname or P_lastname, and the form block has no ACCT_NO, so readers shared with the
		' 1099 details views cannot count on those columns. DateWon is wrapped in ifnull, so an
		' unrecorded date reads as empty text. The INNER joins, including the recipient country
		' lookup, drop forms whose recipient, filer, entities or country code have no match. Rows
		' sort by P_NAME, then R_SSN, R_NAME2 and R_FNAME.
		Return "BEGIN TRANSACTION;
                    DROP VIEW viewFormW2gPerRecipientPerFiler;
                    CREATE VIEW viewFormW2gPerRecipientPerFiler AS
                        SELECT Filer.Id AS COMPFEDID, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                        FilerEntity.EntityName1 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
                        FilerEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1,
                        FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity,
                        FilerEntity.AddressStateOrProvince AS FilerState, 
                        FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                        FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                        RecipientEntity.TaxId AS R_SSN, Recipient.Id AS PERSID,
                        RecipientEntity.EntityName2 AS R_NAME2,
                        RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
                        RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
                        RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                        RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                        RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                        RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                        w2g.ClientId AS ID_CLIENT, w2g.IsFinished AS FINISHED,
                        w2g.AmtReportWinnings AS ReportWinnings,
                        ifnull(w2g.DateWon, '') AS DateWon,
                        w2g.WagerType, w2g.AmtFederalTax AS FederalTax,
                        w2g.TransactionName, w2g.RaceName, w2g.AmtWagerWinnings AS WagerWinnings,
                        w2g.CashierNumber, w2g.WindowNumber, w2g.FirstId, w2g.SecondId,
                        w2g.StateName, w2g.StateId, w2g.StateWinnings, w2g.StateTaxWithheld,
                        w2g.LocalWinnings, w2g.LocalTaxWithheld, w2g.LocalName,
                        w2g.IsVoid, w2g.IsCorrected, w2g.IsEFile, w2g.Id 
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
                        IrsFormDataW2g AS w2g ON Recipient.Id = w2g.RecipientId
                    WHERE w2g.IsFinished = 1 
                    ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
               COMMIT;"
	End Function

	''' <summary>
	''' ModifyViewTotalsW2G
	''' </summary>
	''' <returns>string</returns>
	Public Shared Function ModifyViewTotalsW2G() As String
		' Builds one row per filer with finished W-2G forms, using the same grouping, HAVING and
		' text-formatted sums as the other totals views. The count column is CountOfCOMPFEDID,
		' counted over the form rows.
		Return "BEGIN TRANSACTION;
				DROP VIEW IrsFormW2gTotals;;
                CREATE VIEW IrsFormW2gTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           w2g.IsFinished AS FINISHED,
                           FilerEntity.TaxId AS FEDERALID,
                           Printf(" & DecimalString & ", SUM(w2g.AmtReportWinnings) ) AS ReportWinnings,
                           Printf(" & DecimalString & ", SUM(w2g.AmtFederalTax) ) AS FederalTax,
                           Printf(" & DecimalString & ", SUM(w2g.AmtWagerWinnings) ) AS WagerWinnings,
                           Printf(" & DecimalString & ", SUM(w2g.StateWinnings) ) AS StateWinnings,
                           Printf(" & DecimalString & ", SUM(w2g.StateTaxWithheld) ) AS StateTaxWithheld,
                           Printf(" & DecimalString & ", SUM(w2g.LocalWinnings) ) AS LocalWinnings,
                           Printf(" & DecimalString & ", SUM(w2g.LocalTaxWithheld) ) AS LocalTaxWithheld,
                           COUNT(*) AS CountOfCOMPFEDID
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormDataW2g AS w2g ON Recipient.Id = w2g.RecipientId
                    GROUP BY FilerEntity.TaxId, w2g.IsFinished, Filer.Id
                    HAVING w2g.IsFinished = 1;
               COMMIT;"
	End Function

	''' <summary>
	''' ModifyViewDetailsW2
	''' </summary>
	''' <returns>string</returns>
	Public Shared Function ModifyViewDetailsW2() As String
		' Builds one row per finished W-2 form. Here P_NAME is the filer's EntityName1, not the
		' first and last name joined as in the other details views, and there is no P_NAME2.
		' ACCT_NO is taken from ControlNo. The view also exposes the filer's CompKindOfPayer and
		' CompKindOfEmployer, four coded entries with their amounts and years, three other lines,
		' and two sets of state and locality fields. The ORDER BY leaves out R_NAME2, which this
		' view does not select, and sorts by filer name, recipient tax id, then first name. Join
		' filtering and the drop-then-create order match the other details scripts.
		Return "BEGIN TRANSACTION;
                    Drop View viewFormW2PerRecipientPerFiler;
                    CREATE VIEW viewFormW2PerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME,
                       FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                       FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                       FilerEntity.CompKindOfPayer, FilerEntity.CompKindOfEmployer,
                       RecipientEntity.TaxId AS R_SSN,
                       RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
                       RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                       Recipient.Id AS PERSID,
                       RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                       RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                       RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                       RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                       W2.IsFinished AS FINISHED, W2.ClientId AS ID_CLIENT, W2.ControlNo AS ACCT_NO,
                       W2.AmtWages AS Wages, W2.AmtFedIncomeTWH AS FEDTX_WH, W2.AmtSSWages AS SS_WAGES, W2.AmtSSTWH AS SSTX_WH,
                       W2.AmtMedicareWagesTips AS MED_WAGES, W2.AmtMedicareTWH AS MEDTX_WH, W2.AmtSSTips AS SS_TIPS, W2.AmtAllocatedTips AS ALLOC_TIPS,
                       W2.AmtDependentCareBenefits AS DEP_BENF, W2.AmtNonqualifiedPlans AS NON_PLAN,
                       W2.CodeA, W2.CodeB, W2.CodeC, W2.CodeD,
                       W2.AmtA, W2.AmtB, W2.AmtC, W2.AmtD,
                       W2.CodeAyear, W2.CodeBYear, W2.CodeCYear, W2.CodeDYear,
                       W2.IsStatutoryEmployee, W2.IsRetirementPlan, W2.IsThirdPartySickPay,
                       W2.OtherLine1, W2.OtherAmtLine1,
                       W2.OtherLine2, W2.OtherAmtLine2,
                       W2.OtherLine3, W2.OtherAmtLine3,
                       W2.TTOC1, W2.TTOC2,
                       W2.StateCode1, W2.StateCode2, W2.StateId1, W2.StateId2,
                       W2.AmtStateWages1, W2.AmtStateWages2, W2.AmtStateIncome1, W2.AmtStateIncome2,
                       W2.AmtLocalWages1, W2.AmtLocalWages2, W2.AmtLocalIncome1, W2.AmtLocalIncome2, W2.LocalityName1, W2.LocalityName2,
                       W2.IsVoid, W2.IsEFile, W2.Id, W2.IsStateFiling1, W2.IsStateFiling2, W2.Email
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
                       IrsFormDataW2 AS W2 ON Recipient.Id = W2.RecipientId
                 WHERE W2.IsFinished = 1
                 ORDER BY P_NAME,
                          R_SSN,
                          R_FNAME;
            COMMIT;"
	End Function

#End Region

End Class
