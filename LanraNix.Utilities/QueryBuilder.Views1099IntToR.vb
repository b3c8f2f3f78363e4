' Builds SQLite scripts, returned as strings, that drop and recreate reporting views over stored
' 1099-INT, MISC, NEC, PATR and R form data. Detail views give one row per finished form. Each
' detail row joins the recipient's entity, the recipient, the filer, the filer's entity, a country
' lookup and the form table. Totals views give one row per filer, summing each amount over the
' filer's finished forms and formatting the sum with Printf, using the shared DecimalString as the
' format. Nothing here runs SQL: the caller executes each script, and the ones that open their own
' transaction need a connection with none open.
Option Strict On
Option Explicit On

Partial Public Class QueryBuilder


#Region "1099Int"
    ''' <summary>
    ''' The grouping rules here hold for every totals view in this class. Because the form table is
    ''' LEFT OUTER JOINed, a recipient with no form row still joins, with NULL form columns, and
    ''' lands in a group whose IsFinished is NULL. HAVING IsFinished = 1 drops that group and every
    ''' unfinished group, so only finished forms reach the sums. The filer name, location and
    ''' FEDERALID columns are not grouped. SQLite takes them from one row of the group, so they stay
    ''' consistent only while each Filer.Id joins a single FilerEntity row.
    ''' </summary>
    Public Shared Function ModifyViewTotals1099Int() As String
        ' Every amount column is Printf output and therefore text, so sorting or comparing it
        ' as a number needs a cast. COUNT(*) counts the joined form rows in the group. The
        ' script opens its own BEGIN, and SQLite does not nest
        ' transactions, so it must run on a connection with no transaction already open. DROP
        ' VIEW has no IF EXISTS, so the view must already exist.
        Return "BEGIN TRANSACTION;
                DROP VIEW IrsForm1099IntTotals;
                CREATE VIEW IrsForm1099IntTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,                           
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.TaxId AS FEDERALID, int99.IsFinished AS FINISHED,
                           Printf(" + DecimalString + ", SUM(int99.InterestIncome) ) AS Interest,
                           Printf(" + DecimalString + ", SUM(int99.EarlyWithdrawal) ) AS Penalty,
                           Printf(" + DecimalString + ", SUM(int99.USSavingsAndTreas) ) AS SavingBonds,
                           Printf(" + DecimalString + ", SUM(int99.FederalIncome) ) AS FederalTax,
                           Printf(" + DecimalString + ", SUM(int99.Investment) ) AS Investment,
                           Printf(" + DecimalString + ", SUM(int99.ForeignTax) ) AS ForeignTax,
                           Printf(" + DecimalString + ", SUM(int99.TaxExempt) ) AS TaxExempt,
                           Printf(" + DecimalString + ", SUM(int99.SpecifiedPrivate) ) AS Private,
                           Printf(" + DecimalString + ", SUM(int99.MarketDiscount) ) AS Market,
                           Printf(" + DecimalString + ", SUM(int99.BondPremium) ) AS BondPremium,
                           Printf(" + DecimalString + ", SUM(int99.BondPremiumOnTreasury) ) AS Treasury,
                           Printf(" + DecimalString + ", SUM(int99.BondPremiumOnTaxExempt) ) AS TaxExemptBond,
                           Printf(" + DecimalString + ", SUM(int99.StateTaxWithheld1) ) AS StateTax1,
                           Printf(" + DecimalString + ", SUM(int99.StateTaxWithheld2) ) AS StateTax2,
                           COUNT(*) AS CountOfCOMPFEDID
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData1099Int AS int99 ON Recipient.Id = int99.RecipientId
                    GROUP BY FilerEntity.TaxId, int99.IsFinished, Filer.Id
                    HAVING int99.IsFinished = 1;
                COMMIT;"
    End Function

#End Region
#Region "1099 Misc"

    ''' <summary>
    ''' Builds the 1099-MISC detail view, one row per finished form. The chain of INNER JOINs sets
    ''' which forms appear. A recipient whose AddressCountryCode matches no lkupCountry.Code, or is
    ''' NULL, has all of its forms left out, even though no lookup column is selected. If a Code
    ''' value occurs twice in lkupCountry, each matching form appears twice. The 1099-NEC and 1099-R
    ''' detail views share this join chain and the same exclusion.
    ''' </summary>
    Public Shared Function ModifyViewDetails1099Misc() As String
        ' SQLite's || gives NULL when either side is NULL. A filer with only EntityName1 set and
        ' no personal names therefore has a NULL P_NAME, and P_NAME2 carries its name. FilerZip
        ' and RecZip put the country code, a comma and two spaces before the postal code, and they
        ' become NULL if either part is missing. MaskedTin holds the same unaltered TaxId as
        ' R_SSN. Filer.Id is renamed COMPFEDID, so the plain Id column in this view is the form
        ' row's own key.
        Return "BEGIN TRANSACTION;
                Drop View viewForm1099miscPerRecipientPerFiler;
                CREATE VIEW viewForm1099miscPerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, 
                           FilerEntity.EntityName1 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                           FilerEntity.TaxId AS FEDERALID,
                           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                           FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                           RecipientEntity.TaxId AS R_SSN, RecipientEntity.TaxId AS MaskedTin,
                           RecipientEntity.EntityName2 AS R_NAME2, RecipientEntity.PersNameFirst AS R_FNAME,
                           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                           RecipientEntity.PersNameLast AS R_LNAME, Recipient.Id AS PERSID,
                           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                           RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                           Misc.IsFinished AS FINISHED, Misc.Id, Misc.ClientId AS ID_CLIENT,
                           Misc.AccountNumber AS ACCT_NO, Misc.IsFATCA AS FATCA, Misc.IsSecondTaxIdNoted AS TIN_2,
                           Misc.AmtRent AS RENTS, Misc.AmtRoyalties AS ROYALTY, Misc.AmtOtherIncome AS OTHER_INC,
                           Misc.AmtFederalIncomeTaxWithheld AS FEDTX_WH, Misc.AmtFishingBoatProceeds AS FISH_BOAT,
                           Misc.AmtMedicalPayments AS MED_PMTS, Misc.AmtSubstitutePayInLieuDivOrInt AS SUB_PMTS,
                           Misc.IsSoldResaleProducts5000Plus AS DIR_SALES, Misc.AmtCropInsuranceProceeds AS CROP_INS,
                           Misc.AmtFishPurchased AS FishPurchased, Misc.AmtGrossProceedsPaidAttorney AS ATTORNEYPAID,
                           Misc.AmtSection409ADeferrals AS Deferral409A, Misc.AmtSection409AIncome AS Income409A,
                           Misc.AmtCashTips AS CashTips, Misc.TTOC1, Misc.TTOC2, Misc.AmtOverTime AS OverTime,
                           Misc.AmtTaxWithheldState01 AS STATETX1, Misc.AmtTaxWithheldState02 AS STATETX2,
                           Misc.StateCode01 AS P_STATE1, Misc.StateCode02 AS P_STATE2,
                           Misc.PayerStateCode01 AS P_STATEID1, Misc.PayerStateCode02 AS P_STATEID2,
                           Misc.AmtIncomeState01 AS STATEINC1, Misc.AmtIncomeState02 AS STATEINC2,
                           Misc.IsVoid, Misc.IsCorrected, Misc.IsEFile, Misc.IsStateFiling1, Misc.IsStateFiling2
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
                           IrsFormData1099Misc AS Misc ON Recipient.Id = Misc.RecipientId
                     WHERE Misc.IsFinished = 1
                     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Builds the 1099-MISC totals view, grouped and filtered as in the INT totals. Only the money
    ''' columns are summed. Flags such as IsSoldResaleProducts5000Plus, the TTOC fields and the
    ''' state codes do not appear at all. As an example, a filer whose three recipients have
    ''' finished forms, with one recipient holding two of them, gets a CountOfCOMPFEDID of 4. The
    ''' count is of form rows, not recipients. A recipient whose only form is unfinished adds
    ''' nothing.
    ''' </summary>
    Public Shared Function ModifyViewTotals1099Misc() As String
        ' The DROP and CREATE share one transaction, so the old view is gone only once COMMIT
        ' runs. If CREATE VIEW fails, the drop is still uncommitted, and rolling back keeps the
        ' previous view. The COMMIT at the end only runs if both statements succeed.
        Return "BEGIN TRANSACTION;
                DROP VIEW IrsForm1099miscTotals;
                CREATE VIEW IrsForm1099miscTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, 
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                           Misc.IsFinished AS FINISHED,
                           Printf(" + DecimalString + ", SUM(Misc.AmtRent)) AS RENTS,
                           Printf(" + DecimalString + ", SUM(Misc.AmtRoyalties)) AS ROYALTY,
                           Printf(" + DecimalString + ", SUM(Misc.AmtOtherIncome)) AS OTHER_INC,
                           Printf(" + DecimalString + ", SUM(Misc.AmtFederalIncomeTaxWithheld)) AS FEDTX_WH,
                           Printf(" + DecimalString + ", SUM(Misc.AmtFishingBoatProceeds)) AS FISH_BOAT,
                           Printf(" + DecimalString + ", SUM(Misc.AmtMedicalPayments)) AS MED_PMTS,
                           Printf(" + DecimalString + ", SUM(Misc.AmtSubstitutePayInLieuDivOrInt)) AS SUB_PMTS,
                           Printf(" + DecimalString + ", SUM(Misc.AmtCropInsuranceProceeds)) AS CROP_INS,
                           Printf(" + DecimalString + ", SUM(Misc.AmtGrossProceedsPaidAttorney)) AS ATTORNEYPAID,
                           Printf(" + DecimalString + ", SUM(Misc.AmtFishPurchased)) AS FishPurchased,
                           Printf(" + DecimalString + ", SUM(Misc.AmtSection409ADeferrals)) AS Deferral409A,
                           Printf(" + DecimalString + ", SUM(Misc.AmtCashTips)) AS CashTips,
                           Printf(" + DecimalString + ", SUM(Misc.AmtOverTime)) AS OverTime,
                           Printf(" + DecimalString + ", SUM(Misc.AmtSection409AIncome)) AS Income409A,
                           Printf(" + DecimalString + ", SUM(Misc.AmtTaxWithheldState01)) AS STATETX1,
                           Printf(" + DecimalString + ", SUM(Misc.AmtTaxWithheldState02)) AS STATETX2,
                           Printf(" + DecimalString + ", SUM(Misc.AmtIncomeState01)) AS STATEINC1,
                           Printf(" + DecimalString + ", SUM(Misc.AmtIncomeState02)) AS STATEINC2,
                           COUNT(*) AS CountOfCOMPFEDID
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData1099Misc AS Misc ON Recipient.Id = Misc.RecipientId
                    GROUP BY FilerEntity.TaxId, Misc.IsFinished, Filer.Id
                    HAVING Misc.IsFinished = 1;
                COMMIT;"
    End Function
#End Region

#Region "1099 Nec"
    ''' <summary>
    ''' Builds the 1099-NEC detail view from the same join chain, WHERE filter and ordering as the
    ''' MISC detail view. Only the form-specific columns differ, for example Non_Emp and PARACHUTE
    ''' instead of the rent, royalty and 409A amounts. The shared column aliases, such as COMPFEDID,
    ''' PERSID, R_SSN, MaskedTin, FINISHED and the STATE fields, keep the same names here. Code
    ''' reading either detail view by those names works on both.
    ''' </summary>
    Public Shared Function ModifyViewDetails1099Nec() As String
        ' ORDER BY uses the output aliases P_NAME, R_SSN, R_NAME2 and R_FNAME, so renaming one of
        ' those aliases in the SELECT list means changing it here too. Filers with a NULL P_NAME
        ' sort ahead of named ones, because SQLite orders NULL first in ascending order. A query
        ' over the view that depends on row order should give its own ORDER BY, since SQLite does
        ' not promise to keep a view's order once the view is queried further.
        Return "BEGIN TRANSACTION;
                Drop View viewForm1099NecPerRecipientPerFiler;
                CREATE VIEW viewForm1099NecPerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                           FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                           FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,    
                           Recipient.Id AS PERSID, Nec.ClientId AS ID_CLIENT, 
                           RecipientEntity.TaxId AS R_SSN, RecipientEntity.TaxId AS MaskedTin,
                           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
                           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                           RecipientEntity.EntityName2 AS R_NAME2,
                           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                           RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                           Nec.AccountNumber AS ACCT_NO, Nec.IsFATCA AS FATCA,
                           Nec.IsSecondTaxIdNoted AS TIN_2,
                           Nec.AmtFederalIncomeTaxWithheld AS FEDTX_WH, Nec.AmtNonECompensation AS Non_Emp,
                           Nec.AmtCashTips AS CashTips, Nec.TTOC1, Nec.TTOC2, Nec.AmtOverTime AS OverTime,  
                           Nec.IsSoldResaleProducts5000Plus AS DIR_SALES,                         
                           Nec.AmtExcessGoldParachutePmt AS PARACHUTE, 
                           Nec.AmtTaxWithheldState01 AS STATETX1, Nec.AmtTaxWithheldState02 AS STATETX2,
                           Nec.StateCode01 AS P_STATE1, Nec.StateCode02 AS P_STATE2,
                           Nec.PayerStateCode01 AS P_STATEID1, Nec.PayerStateCode02 AS P_STATEID2,
                           Nec.AmtIncomeState01 AS STATEINC1, Nec.AmtIncomeState02 AS STATEINC2,
                           Nec.IsFinished AS FINISHED, Nec.Id, Nec.IsVoid,
                           Nec.IsCorrected, Nec.IsEFile, Nec.IsStateFiling1, Nec.IsStateFiling2                           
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
                           IrsFormData1099Nec AS Nec ON Recipient.Id = Nec.RecipientId
                     WHERE Nec.IsFinished = 1
                     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Builds the script that replaces the 1099-NEC totals view, one row per filer with
    ''' finished forms. Amounts are text from Printf. CountOfCOMPFEDID counts the grouped
    ''' form rows, as in the INT totals view.
    ''' </summary>
    Public Shared Function ModifyViewTotals1099Nec() As String
        ' As an example, take a filer with finished forms of AmtNonECompensation 100 and 250 and
        ' an unfinished form of 40. The finished pair forms one group, giving NonECompensation as
        ' Printf applied to 350 and CountOfCOMPFEDID 2. The unfinished form forms its own group
        ' with IsFinished 0, which HAVING discards. The Printf wrapping on the NonECompensation,
        ' GoldenParachute, FEDTX_WH and state columns differs only in spacing.
        Return "BEGIN TRANSACTION;
                DROP VIEW IrsForm1099NecTotals;
                CREATE VIEW IrsForm1099NecTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,                           
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.TaxId AS FEDERALID, Nec.IsFinished AS FINISHED,
                           Printf(" + DecimalString + ", SUM(Nec.AmtNonECompensation) ) AS NonECompensation,
                           Printf(" + DecimalString + ", SUM(Nec.AmtCashTips)) AS CashTips,
                           Printf(" + DecimalString + ", SUM(Nec.AmtOverTime)) AS OverTime,
                           Printf(" + DecimalString + ", SUM(Nec.AmtExcessGoldParachutePmt) ) AS GoldenParachute,
                           Printf(" + DecimalString + ", SUM(Nec.AmtFederalIncomeTaxWithheld) ) AS FEDTX_WH,
                           Printf(" + DecimalString + ", SUM(Nec.AmtTaxWithheldState01) ) AS STATETX1,
                           Printf(" + DecimalString + ", SUM(Nec.AmtTaxWithheldState02) ) AS STATETX2,
                           Printf(" + DecimalString + ", SUM(Nec.AmtIncomeState01) ) AS STATEINC1,
                           Printf(" + DecimalString + ", SUM(Nec.AmtIncomeState02) ) AS STATEINC2,
                           COUNT(*) AS CountOfCOMPFEDID
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData1099Nec AS Nec ON Recipient.Id = Nec.RecipientId
                    GROUP BY FilerEntity.TaxId, Nec.IsFinished, Filer.Id
                    HAVING Nec.IsFinished = 1;
                COMMIT;"
    End Function
#End Region
#Region "1099Patr"

    ''' <summary>
    ''' Builds the script that replaces the 1099-PATR detail view. Like ModifyViewDetails1099G, it
    ''' has no BEGIN/COMMIT. It can run inside a transaction the caller already
    ''' holds, and outside one the drop and the create commit separately.
    ''' </summary>
    Public Shared Function ModifyViewDetails1099Patr() As String
        ' Unlike the MISC, NEC and R detail views, this one has no MaskedTin, P_firstname or
        ' P_lastname columns. Readers shared with those views cannot expect them here. The form's
        ' OtherCredits field is exposed as OtherDesc, while the amount AmtOtherCredits is exposed
        ' as OtherCredits. The recipient entity and the form table are aliased inside the view, so
        ' callers see only the output names. The join chain, including the lkupCountry filter,
        ' matches the other detail views.
        Return "Drop View viewForm1099PatrPerRecipientPerFiler;
                CREATE VIEW viewForm1099PatrPerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, 
                       FilerEntity.EntityName1 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, 
                       FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                       RecipientEntity.TaxId AS R_SSN,
                       RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameFirst AS R_FNAME, 
                       RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
                       RecipientEntity.EntityName2 AS R_NAME2, 
                       RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2, 
                       RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState, 
                       RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                       RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                       p99.ClientId AS ID_CLIENT, Recipient.Id AS PERSID, 
                       p99.AccountNumber AS ACCT_NO, p99.IsSecondTaxIdNoticed AS IsSecondNoticed, p99.AmtPatronage AS Patronage,
                       p99.AmtNonPatronage AS NonPatronage, p99.AmtPerUnit AS PerUnit, p99.AmtFederalTax AS FederalTax, p99.AmtRedemption AS Redemption,
                       p99.AmtDomestic AS Domestic, p99.AmtQualifiedPayment AS QualifiedPayment, p99.AmtInvestment AS Investment, p99.AmtNonqualified AS AmtNonqualified,
                       p99.AmtWorkCredit AS WorkCredit, p99.AmtAdjustment AS Adjustment, p99.AmtOtherCredits AS OtherCredits, p99.OtherCredits AS OtherDesc,
                       p99.IsFinished AS FINISHED, p99.IsVoid, p99.IsCorrected, p99.IsCoop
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
                       IrsFormData1099Patr AS p99 ON Recipient.Id = p99.RecipientId
                 WHERE p99.IsFinished = 1 
                 ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;"
    End Function

    ''' <summary>
    ''' Builds the 1099-PATR totals view, grouped and filtered as in the INT totals. The summed
    ''' qualified-payment column is named QualifiedPayements here, while the PATR detail view calls
    ''' the same field QualifiedPayment. Each reader has to use the spelling of the view it queries.
    ''' This view does not sum the form's flag columns or the text field OtherCredits.
    ''' </summary>
    Public Shared Function ModifyViewTotals1099Patr() As String
        ' DecimalString is spliced into the SQL text unquoted, as Printf's first argument. Its
        ' contents must therefore already be a complete SQL expression, such as a quoted format
        ' literal, or every Printf line in this script fails to parse. The same splice appears in
        ' each totals builder, so one change to DecimalString reformats all of their amount
        ' columns at once.
        Return "BEGIN TRANSACTION;
			    DROP VIEW IrsForm1099PatrTotals;
                CREATE VIEW IrsForm1099PatrTotals AS
                    SELECT Filer.Id, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2, 
                            FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, Patr.IsFinished AS FINISHED, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtPatronage)) AS Patronage, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtNonPatronage)) AS NonPatronage, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtPerUnit)) AS PerUnit, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtFederalTax)) AS FederalTax, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtRedemption)) AS Redemption, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtDomestic)) AS Domestic, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtQualifiedPayment)) AS QualifiedPayements, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtInvestment)) AS Investment, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtWorkCredit)) AS WorkCredit, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtAdjustment)) AS Adjustment, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtOtherCredits)) AS OtherCredits, 
                            Printf(" + DecimalString + ", SUM(Patr.AmtNonqualified)) AS AmtNonqualified, 
                            COUNT(*) AS CountOfCOMPFEDID
                    FROM Filer INNER JOIN
                             Recipient ON Filer.Id = Recipient.FilerId INNER JOIN
                             BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id LEFT OUTER JOIN
                             IrsFormData1099Patr AS Patr ON Recipient.Id = Patr.RecipientId
                    GROUP BY FilerEntity.TaxId, Patr.IsFinished, Filer.Id
                    HAVING Patr.IsFinished = 1;
                COMMIT;"
    End Function
#End Region

#Region "1099R"
    ''' <summary>
    ''' Builds the 1099-R detail view, one row per finished form, over the same join chain and
    ''' ordering as the other detail views. Unlike the MISC and NEC detail views, the money columns
    ''' keep their stored column names rather than short report aliases. They are passed through as
    ''' stored, without Printf. Like the PATR detail view, it has no MaskedTin column. The form's Id
    ''' is the last column and is not aliased.
    ''' </summary>
    Public Shared Function ModifyViewDetails1099R() As String
        ' PaymentDate is the only column here wrapped in ifnull. A form with no payment date
        ' yields an empty string rather than NULL, while every other nullable column, such as
        ' FirstYearOfRoth or Local1, can still be NULL. As in the other scripts, the DROP and
        ' CREATE commit together, so a failed CREATE leaves the drop uncommitted.
        Return "BEGIN TRANSACTION;
                Drop View viewForm1099rPerRecipientPerFiler;
                CREATE VIEW viewForm1099rPerRecipientPerFiler AS
                  SELECT Filer.Id AS COMPFEDID,
                       FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                       FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                       FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                       RecipientEntity.TaxId AS R_SSN, Recipient.Id AS PERSID,
                       r99.ClientId AS ID_CLIENT, r99.IsFinished AS FINISHED,
                       RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
                       RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                       RecipientEntity.EntityName2 AS R_NAME2,
                       RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                       RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                       RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                       RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                       r99.AccountNumber AS ACCT_NO, r99.IsFATCA AS FATCA, ifnull(r99.PaymentDate, '') AS PaymentDate, 
                       r99.AmtGrossDistribution, r99.AmtTaxable, r99.IsNotDetermined, r99.IsTotalDistribution,
                       r99.AmtCapitalGain, r99.AmtFederalTax, r99.AmtInsurance, r99.AmtSecurities,
                       r99.DistributionCode, r99.IsIRASEPSIMPLE, r99.IsTrumpAccount, r99.AmtEarningsExcess, r99.AmtOther, 
                       r99.PercentOther, r99.YourPercentage, r99.AmtTotalContribution, r99.AmtToIRR, r99.FirstYearOfRoth,
                       r99.StateTaxWithheld1, r99.StateTaxWithheld2, r99.State1, r99.State2, r99.StateIdNo1, r99.StateIdNo2,
                       r99.StateDistribution1, r99.StateDistribution2, r99.LocalTaxWithheld1, r99.LocalTaxWithheld2,
                       r99.Local1, r99.Local2, r99.LocalDistribution1, r99.LocalDistribution2,
                       r99.IsStateFiling1, r99.IsStateFiling2, 
                       r99.IsVoid, r99.IsCorrected, r99.IsEFile, r99.Id 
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
                       IrsFormData1099R AS r99 ON Recipient.Id = r99.RecipientId
                 WHERE r99.IsFinished = 1 
                 ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
            COMMIT;"
    End Function

#End Region

End Class
