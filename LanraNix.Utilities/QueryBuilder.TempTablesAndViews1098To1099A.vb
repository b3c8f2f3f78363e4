' Builds SQL scripts as strings for a SQLite database; each function only returns text, and the
' caller runs it on its own connection. Three tables are created: TempW3, which holds per-filer
' flags and summed wage and tax amounts, TempEfileList, and TempExportPayer, which can be probed,
' dropped and recreated. Two scripts patch existing data, and the rest redefine reporting views.
' The views join Filer to BusinessEntity for the filer, and most also join Recipient and a second
' BusinessEntity for the recipient. The per-form detail views list one row per finished form,
' while the matching totals views group those rows per filer and format the sums as text through
' the shared DecimalString format.
Imports System.Data.SQLite

Partial Public Class QueryBuilder

    ' Create Table TempW3
    Public Shared Function CreateTempW3() As String
        ' Drops any existing TempW3 before creating it, so every call leaves an empty table and
        ' earlier rows are lost. SQLite does not enforce the VARCHAR lengths or the DECIMAL
        ' precision given here. BOOLEAN, BIT and DECIMAL columns get numeric affinity. The COLLATE
        ' NOCASE columns compare ASCII letters without case, so 'ab' equals 'AB' in lookups on
        ' ControlNo or OtherEIN. Id is assigned on insert. Flag columns default to 0 when an
        ' insert omits them, while IsEfile has no default and stays NULL.
        Return "DROP TABLE IF EXISTS TempW3;
				CREATE TABLE TempW3 (
                Id                       INTEGER         PRIMARY KEY AUTOINCREMENT NOT NULL,
                FilerId                  INT,
                ControlNo                VARCHAR (11)    COLLATE NOCASE,
                is941                    BOOLEAN         DEFAULT (0),
                isMilitary               BOOLEAN         DEFAULT (0),
                is943                    BOOLEAN         DEFAULT (0),
                is944                    BOOLEAN         DEFAULT (0),
                isCT1                    BOOLEAN         DEFAULT (0),
                isHousehold              BOOLEAN         DEFAULT (0),
                isMedicare               BOOLEAN         DEFAULT (0),
                isNoneApply              BOOLEAN         DEFAULT (0),
                is501c                   BOOLEAN         DEFAULT (0),
                isNon501c                BOOLEAN         DEFAULT (0),
                isStateLocal             BOOLEAN         DEFAULT (0),
                isFederal                BOOLEAN         DEFAULT (0),
                IsSickPay                BIT             DEFAULT (0),
                W2Num                    INTEGER,
                Establishment            VARCHAR (30)    COLLATE NOCASE,
                OtherEIN                 VARCHAR (11)    COLLATE NOCASE,
                OfficeOnly               VARCHAR (30)    COLLATE NOCASE,
                EmployerFaxNum           VARCHAR (30)    COLLATE NOCASE,
                SumWages                 DECIMAL (16, 2),
                SumFedIncomeTWH          DECIMAL (16, 2),
                SumSSWages               DECIMAL (16, 2),
                SumSSTWH                 DECIMAL (16, 2),
                SumMedicareWagesTips     DECIMAL (16, 2),
                SumMedicareTWH           DECIMAL (16, 2),
                SumSSTips                DECIMAL (16, 2),
                SumAllocatedTips         DECIMAL (16, 2),
                SumDependentCareBenefits DECIMAL (16, 2),
                SumNonqualifiedPlans     DECIMAL (16, 2),
                SumDeferred              DECIMAL (16, 2),
                ThirdPartySickPay        VARCHAR (30)    COLLATE NOCASE,
                AmtThirdPartyIncomeTax   DECIMAL (16, 2),
                StateCode                VARCHAR (2),
                StateId                  VARCHAR (20),
                SumStateWages            DECIMAL (16, 2),
                SumStateTax              DECIMAL (16, 2),
                SumLocalWages            DECIMAL (16, 2),
                SumLocalTax              DECIMAL (16, 2),
                IsEfile                  BOOLEAN);"
    End Function

    ''' <summary>
    ''' Unlike CreateTempW3, this never drops the table, so calling it again keeps any rows already
    ''' present. The script does nothing when a table of that name exists, even if its columns
    ''' differ from these.
    ''' </summary>
    Public Shared Function CreateTempEfileList() As String
        ' TIN is the only required column, so an insert without it fails on the NOT NULL
        ' constraint. SQLite does not enforce CHAR lengths, so longer names are stored whole.
        Return "CREATE TABLE IF NOT EXISTS TempEfileList (
                TIN         CHAR (11) NOT NULL,
                FirstName   CHAR (20),
                LastName    CHAR (20),
                CompanyName CHAR (40),
                EntityName1 CHAR (40),
                EntityName2 CHAR (40),
                FormType    CHAR (20));"
    End Function


    ''' <summary>
    ''' Returns a probe query on TempExportPayer. Where the table is absent, SQLite raises a "no
    ''' such table" error; where it is empty, the query returns no rows. These two outcomes tell a
    ''' missing table apart from an empty one.
    ''' </summary>
    Public Shared Function CheckExportTable() As String
        Return "Select Id from TempExportPayer;"
    End Function

    ''' <summary>
    ''' Drops the export payer table outright. IF EXISTS makes this harmless when the table is
    ''' already gone, so it can run before CreateExportPayer on any database.
    ''' </summary>
    Public Shared Function DeleteExportPayer() As String
        Return "DROP TABLE IF EXISTS TempExportPayer;"
    End Function
    ''' <summary>
    ''' Because creation uses IF NOT EXISTS, getting a fresh empty table requires DeleteExportPayer
    ''' first; called alone, this keeps existing rows. PId, Id and PFIN are NOT NULL, so every
    ''' insert must supply them. No key or uniqueness is declared, so duplicate rows are accepted.
    ''' </summary>
    Public Shared Function CreateExportPayer() As String
        Return "CREATE TABLE IF NOT EXISTS TempExportPayer (
                PId    INTEGER   NOT NULL,
                Id     INTEGER   NOT NULL,
                PFIN   CHAR (11) NOT NULL,
                PName  CHAR (40),
                RFIN   CHAR (11),
                RName1 CHAR (40),
                RName2 CHAR (40)
            );"
    End Function
    ''' <summary>
    ''' Only rows whose CompIsSelfComp is NULL are changed, to 0; rows already holding a value keep
    ''' it. A second run finds no NULL left and changes nothing.
    ''' </summary>
    Public Shared Function ResetBusinessEntityExport() As String
        Return "UPDATE BusinessEntity SET CompIsSelfComp = 0 WHERE CompIsSelfComp IS NULL;"
    End Function

    ''' <summary>
    ''' Removes the lookup rows whose EinPrefix equals either listed value, as two statements in one
    ''' script. Nothing is inserted, and a second run deletes nothing because the rows are already
    ''' gone.
    ''' </summary>
    Public Shared Function UpdateFedIdList() As String
        Return "DELETE FROM lkupEinValidPrefix WHERE EinPrefix = '69';
                DELETE FROM lkupEinValidPrefix WHERE EinPrefix = '70';"
    End Function
    ''' <summary>
    ''' Replaces vwFilers inside one transaction, so the drop and the new definition are committed
    ''' together. DROP VIEW has no IF EXISTS clause, so vwFilers must already exist when this runs.
    ''' BEGIN TRANSACTION also fails if the connection already has a transaction open. Both
    ''' preconditions hold for every Modify script below.
    ''' </summary>
    Public Shared Function ModifyViewFilers() As String
        ' The inner join leaves out any filer whose FilerEntityId matches no BusinessEntity row.
        ' name1 joins first and last names with one space. SQLite's || yields NULL when either
        ' side is NULL, so an entity with no first name gets a NULL name1 rather than the last
        ' name alone.
        Return "BEGIN TRANSACTION;
                    DROP VIEW vwFilers;
                    CREATE VIEW vwFilers AS
                        SELECT Filer.Id,
                           BusinessEntity.TaxId,
                           BusinessEntity.PersNameFirst || ' ' || BusinessEntity.PersNameLast AS name1,
                           BusinessEntity.EntityName1 AS name2,
                           BusinessEntity.AddressStreetLine1 AS address1,
                           BusinessEntity.AddressStreetLine2 AS address2,
                           BusinessEntity.AddressCity AS city,
                           BusinessEntity.AddressStateOrProvince AS state,
                           businessEntity.AddressCountryCode AS CountryCode,
                           BusinessEntity.AddressPostalCode AS zip,
                           BusinessEntity.CompOfficeCode AS location,
                           BusinessEntity.CompKindOfPayer AS Type,
                           BusinessEntity.CompKindOfEmployer AS Kind,
                           BusinessEntity.CompContactName AS contactname,
                           BusinessEntity.Phone,
                           BusinessEntity.CompContactEmail,
                           BusinessEntity.Fax AS EmployerFaxNum
                      FROM Filer
                           INNER JOIN
                           BusinessEntity ON Filer.FilerEntityId = BusinessEntity.Id;
            COMMIT;"
    End Function
    ''' <summary>
    ''' Produces one row per recipient through the Recipient, Filer and filer BusinessEntity chain.
    ''' A recipient is left out if its own entity, its filer or the filer's entity is missing.
    ''' COMPFEDID is the filer's Id and PERSID is the recipient's Id.
    ''' </summary>
    Public Shared Function ModifyViewRecipients() As String
        ' The ORDER BY inside the view uses the P_NAME, R_SSN, R_NAME2 and R_LNAME aliases. P_NAME
        ' is NULL when the filer's first or last name is NULL, and SQLite sorts NULLs first in
        ' ascending order, so such filers come first together.
        Return "BEGIN TRANSACTION;
                    DROP VIEW vwRecipients;
                    CREATE VIEW vwRecipients AS
                        SELECT Filer.Id AS COMPFEDID,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                           FilerEntity.AddressPostalCode AS FilerZip,
                           FilerEntity.Phone,
                           Recipient.Id AS PERSID,
                           RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2,
                           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME,
                           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                           RecipientEntity.AddressPostalCode AS RecZip,
                           FilerEntity.CompContactName, FilerEntity.CompKindOfPayer,
                           FilerEntity.CompKindOfEmployer, FilerEntity.EMail
                      FROM BusinessEntity AS RecipientEntity
                           INNER JOIN
                           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
                           INNER JOIN
                           Filer ON Recipient.FilerId = Filer.Id
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                     ORDER BY P_NAME, R_SSN, R_NAME2, R_LNAME;
            COMMIT;"
    End Function
    ''' <summary>
    ''' Lists the ErrorExcel rows for each filer, tagged with the filer's name and tax id.
    ''' ErrorExcel is left-joined, but the WHERE clause requires Filer.Id = Err.FilerId. That test
    ''' is false for the NULLs an unmatched join produces, so filers without any error row are
    ''' absent, and the join acts as an inner join.
    ''' </summary>
    Public Shared Function ModifyViewExcelErrors() As String
        ' The GROUP BY covers the filer and every error column, so exact duplicate error rows for
        ' one filer collapse into one; two identical rows appear once. P_NAME, P_NAME2 and
        ' Location come from the single FilerEntity tied to Filer.Id, so they are constant within
        ' each group.
        Return "BEGIN TRANSACTION;
                    DROP VIEW vwExcelErrors;
                    CREATE VIEW vwExcelErrors AS
                        SELECT Filer.Id,
                               FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                               FilerEntity.EntityName1 AS P_NAME2,
                               FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                               Err.TaxId, Err.FirstName, Err.LastName, Err.CompanyName,
                               Err.Address1, Err.Address2, Err.City, Err.State, Err.Zip, Err.FileType,
                               Err.ValidationError
                          FROM Filer
                               INNER JOIN
                               BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                               LEFT OUTER JOIN
                               ErrorExcel AS Err ON Filer.Id = Err.FilerId
                         WHERE Filer.Id = Err.FilerId 
                         GROUP BY FilerEntity.TaxId, Filer.Id,
                                  Err.TaxId, Err.FirstName, Err.LastName, Err.CompanyName,
                                  Err.Address1, Err.Address2, Err.City, Err.State, Err.Zip, Err.FileType,
                                  Err.ValidationError;
            COMMIT;"
    End Function
    ' Deletes existing and recreates the view
    Public Shared Function ModifyViewDetails1098() As String
        ' Builds one row per finished 1098 form, so a recipient with two finished forms appears
        ' twice. The join to lkupCountry adds no columns, but it excludes any recipient whose
        ' AddressCountryCode has no matching Code, including a NULL code. FilerZip and RecZip join
        ' the country code, a comma, two spaces and the postal code: 'US' and '12345' become 'US,
        ' 12345', and a NULL in either part makes the whole value NULL. Both dates come back as ''
        ' instead of NULL. The view's Id column is the form's Id, while COMPFEDID and PERSID hold
        ' the filer and recipient Ids.
        Return "BEGIN TRANSACTION;
            Drop View viewForm1098PerRecipientPerFiler;
            CREATE VIEW viewForm1098PerRecipientPerFiler AS
                SELECT Filer.Id AS COMPFEDID, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                   FilerEntity.EntityName1 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
                   FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                   FilerEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1,
                   FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity,
                   FilerEntity.AddressStateOrProvince AS FilerState,
                   FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                   FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                   RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2,
                   RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
                   RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                   t1098.IsFinished AS FINISHED, Recipient.Id AS PERSID,
                   RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                   RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                   RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                   RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                   t1098.ClientId AS ID_CLIENT, t1098.AccountNumber AS ACCT_NO,
                   t1098.AmtMortgageInterest AS INTEREST, t1098.AmtOutstanding AS OutstandingMortgage,
                   ifnull(t1098.OriginationDate, '') AS OriginationDate,
                   t1098.AmtOverPaid AS OVERPAID, t1098.AmtInsurance AS INSURANCE,
                   t1098.AmtPointPaid AS POINTPAID, t1098.IsSameAddress AS SameAddress,
                   t1098.PropertyAddress1, t1098.PropertyAddress2, t1098.PropertyAddress3,
                   t1098.PropertyDesc1 AS DESC1, t1098.PropertyDesc2 AS DESC2,
                   t1098.PropertyDesc3 AS DESC3, t1098.PropertyDesc4 AS DESC4,
                   t1098.NumberOfMortgage AS NUMBERMORTGAGE,
                   t1098.Other1, t1098.Other2, ifnull(t1098.AcquisitionDate, '') AS AcquisitionDate, 
                   t1098.IsVoid, t1098.IsCorrected, t1098.Id, t1098.IsEFile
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
               IrsFormData1098 AS t1098 ON Recipient.Id = t1098.RecipientId
             WHERE t1098.IsFinished = 1 
             ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
            COMMIT;"
    End Function
    ''' <summary>
    ''' Produces one row per filer from its finished 1098 forms. Every non-aggregated column comes
    ''' from the FilerEntity chosen by Filer.Id, so it is constant inside a group. Grouping by
    ''' FilerEntity.TaxId does not merge two filers that share a tax id, because Filer.Id is also
    ''' grouped. SUM skips NULL amounts, so a form without an insurance amount adds nothing to
    ''' INSURANCE. DecimalString is inserted verbatim as the first Printf argument, so its text must
    ''' read as an SQL format literal.
    ''' </summary>
    Public Shared Function ModifyViewTotals1098() As String
        ' Because IsFinished is part of the GROUP BY, finished and unfinished forms form separate
        ' groups. HAVING keeps only the finished ones, so recipients without a form, whose left
        ' join gives NULL, drop out. The money columns are Printf text, not numbers, so they sort
        ' and compare as strings. A NULL NumberOfMortgage counts as 1; for example, forms with 2,
        ' NULL and 1 add up to 4. CountOfCOMPFEDID counts the joined form rows.
        Return "BEGIN TRANSACTION;
			    DROP VIEW IrsForm1098Totals;
                CREATE VIEW IrsForm1098Totals AS
                    SELECT Filer.Id, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, 
                       FilerEntity.EntityName1 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, t1098.IsFinished AS FINISHED, FilerEntity.TaxId AS FEDERALID,
                       Printf(" & DecimalString & ", SUM(t1098.AmtMortgageInterest)) AS INTEREST,
                       Printf(" & DecimalString & ",  SUM(t1098.AmtOutstanding)) AS OutstandingMortgage,
                       Printf(" & DecimalString & ", SUM(t1098.AmtOverPaid)) AS OVERPAID,
                       Printf(" & DecimalString & ", SUM(t1098.AmtInsurance)) AS INSURANCE,
                       Printf(" & DecimalString & ", SUM(t1098.AmtPointPaid)) AS POINTPAID,
                       SUM(IfNull(t1098.NumberOfMortgage, 1)) AS NumberMortgage,
                       COUNT(*) AS CountOfCOMPFEDID
                    FROM Filer
                       INNER JOIN
                       Recipient ON Filer.Id = Recipient.FilerId
                       INNER JOIN
                       BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                       LEFT OUTER JOIN
                       IrsFormData1098 AS t1098 ON Recipient.Id = t1098.RecipientId
                    GROUP BY FilerEntity.TaxId, t1098.IsFinished, Filer.Id
                    HAVING t1098.IsFinished = 1;
               COMMIT;"
    End Function
    ' Deletes existing and recreates the view
    Public Shared Function ModifyViewDetails1098E() As String
        ' Follows the 1098 detail layout, with the same country-code filter, zip formatting and
        ' one row per finished form, but reads IrsFormData1098E. It has no property, mortgage or
        ' date columns. FeeIncluded passes IsFeeIncluded through unchanged, and the Id column is
        ' again the form's Id.
        Return "BEGIN TRANSACTION;
                Drop View viewForm1098ePerRecipientPerFiler;
                CREATE VIEW viewForm1098ePerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                       FilerEntity.EntityName1 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
                       FilerEntity.PersNameFirst AS P_firstname, FilerEntity.PersNameLast AS P_lastname,
                       FilerEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1,
                       FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity,
                       FilerEntity.AddressStateOrProvince AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                       FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                       RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2,
                       RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
                       RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
                       t1098e.IsFinished AS FINISHED, Recipient.Id AS PERSID,
                       RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                       RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                       RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                       RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                       t1098e.ClientId AS ID_CLIENT, t1098e.AccountNumber AS ACCT_NO,
                       t1098e.AmtLoanInterest AS INTEREST, t1098e.IsFeeIncluded AS FeeIncluded,
                       t1098e.IsVoid, t1098e.IsCorrected, t1098e.IsEFile, t1098e.Id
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
                   IrsFormData1098E AS t1098e ON Recipient.Id = t1098e.RecipientId
                 WHERE t1098e.IsFinished = 1 
                 ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
            COMMIT;"
    End Function
    ''' <summary>
    ''' Builds one row per filer from IrsFormData1098E; the alias t1098 names that table here, not
    ''' the 1098 table. Because Filer.Id is grouped, a filer whose finished forms belong to several
    ''' recipients still yields one row. For example, two finished forms with 100.00 and 50.50 give
    ''' INTEREST formatted from 150.5 and a CountOfCOMPFEDID of 2.
    ''' </summary>
    Public Shared Function ModifyViewTotals1098E() As String
        ' Same grouping as the 1098 totals. Only filers with finished 1098-E forms remain,
        ' INTEREST is formatted text, and CountOfCOMPFEDID counts the forms.
        Return "BEGIN TRANSACTION;
			    DROP VIEW IrsForm1098eTotals;
                CREATE VIEW IrsForm1098eTotals AS
                    SELECT Filer.Id, FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, 
                       FilerEntity.EntityName1 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, t1098.IsFinished AS FINISHED, FilerEntity.TaxId AS FEDERALID,
                       Printf(" & DecimalString & ", SUM(t1098.AmtLoanInterest)) AS INTEREST,
                       COUNT(*) AS CountOfCOMPFEDID
                    FROM Filer
                       INNER JOIN
                       Recipient ON Filer.Id = Recipient.FilerId
                       INNER JOIN
                       BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                       LEFT OUTER JOIN
                       IrsFormData1098E AS t1098 ON Recipient.Id = t1098.RecipientId
                    GROUP BY FilerEntity.TaxId, t1098.IsFinished, Filer.Id
                    HAVING t1098.IsFinished = 1;
             COMMIT;"
    End Function
    ' Deletes existing and recreates the view
    Public Shared Function ModifyViewDetails1098T() As String
        ' Uses the same joins, filter and ordering as the 1098 detail view but reads
        ' IrsFormData1098t. IsSolicitedTIN is exposed as IsValidSsn and AmtAdjustments as
        ' Adjusted. The flags IsReportMethod, IsAcademicPeriod, IsHalfTime and IsGraduate keep
        ' their stored values. Unlike the 1098 and 1098-E views, this one has no P_firstname or
        ' P_lastname columns.
        Return "BEGIN TRANSACTION;
                Drop View viewForm1098tPerRecipientPerFiler;
                CREATE VIEW viewForm1098tPerRecipientPerFiler AS
                       SELECT Filer.Id AS COMPFEDID,
                       FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                       FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
                       FilerEntity.Phone, FilerEntity.CompContactName, FilerEntity.CompContactEmail,
                       RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
                       RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
                       RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
                       RecipientEntity.TaxId AS R_SSN, t1098t.IsFinished AS FINISHED,
                       RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
                       RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
                       RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
                       RecipientEntity.Phone AS RecPhone, RecipientEntity.Email AS RecEmail, 
                       t1098t.ClientId AS ID_CLIENT, t1098t.AccountNumber AS ACCT_NO,
                       t1098t.IsSolicitedTIN AS IsValidSsn, t1098t.ServiceProvider,
                       t1098t.AmtTuition AS Tuition, t1098t.AmtRelatedExpenses AS RelatedExpenses,
                       t1098t.IsReportMethod, t1098t.AmtAdjustments AS Adjusted,
                       t1098t.AmtGrants AS Grants, t1098t.AmtAdjustPriorYear,
                       t1098t.IsAcademicPeriod, t1098t.IsHalfTime, t1098t.IsGraduate,
                       t1098t.AmtRefund, t1098t.IsVoid, t1098t.IsCorrected, t1098t.Id, t1098t.IsEFile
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
                       IrsFormData1098t AS t1098t ON Recipient.Id = t1098t.RecipientId
                 WHERE t1098t.IsFinished = 1 
                 ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
            COMMIT;"
    End Function
    ''' <summary>
    ''' The adjustments total is named Adjustments here, while the detail view names the same source
    ''' column Adjusted, so code that reads both views must use both names. FINISHED is 1 on every
    ''' result row, because IsFinished is grouped and the HAVING clause keeps only 1.
    ''' </summary>
    Public Shared Function ModifyViewTotals1098T() As String
        ' Each total is the Printf text of a SUM over finished 1098-T forms only. Grouping by
        ' IsFinished together with the HAVING clause removes unfinished and missing forms.
        ' CountOfCOMPFEDID counts the form rows.
        Return "BEGIN TRANSACTION;
			    DROP VIEW IrsForm1098tTotals;
                CREATE VIEW IrsForm1098tTotals AS
                SELECT Filer.Id,
                   FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                   FilerEntity.EntityName1 AS P_NAME2,
                   t1098t.IsFinished AS FINISHED,
                   FilerEntity.CompOfficeCode AS Location,
                   FilerEntity.TaxId AS FEDERALID,
                   Printf(" & DecimalString & ", SUM(t1098t.AmtTuition) ) AS Tuition,
                   Printf(" & DecimalString & ", SUM(t1098t.AmtRelatedExpenses) ) AS RelatedExpenses,
                   Printf(" & DecimalString & ", SUM(t1098t.AmtAdjustments) ) AS Adjustments,
                   Printf(" & DecimalString & ", SUM(t1098t.AmtGrants) ) AS Grants,
                   Printf(" & DecimalString & ", SUM(t1098t.AmtAdjustPriorYear) ) AS AdjustPriorYear,
                   Printf(" & DecimalString & ", SUM(t1098t.AmtRefund) ) AS Refunds,
                   COUNT(*) AS CountOfCOMPFEDID
                  FROM Filer
                       INNER JOIN
                       Recipient ON Filer.Id = Recipient.FilerId
                       INNER JOIN
                       BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                       LEFT OUTER JOIN
                       IrsFormData1098t AS t1098t ON Recipient.Id = t1098t.RecipientId
                    GROUP BY FilerEntity.TaxId, t1098t.IsFinished, Filer.Id
                    HAVING t1098t.IsFinished = 1;
               COMMIT;"
    End Function

    ''' <summary>
    ''' Lists finished 1099-A forms in the same shape as the other detail views, with the
    ''' lkupCountry filter and the comma-and-two-spaces zip format. AcquisitionDate comes back as ''
    ''' when NULL, so readers get text rather than NULL.
    ''' </summary>
    Public Shared Function ModifyViewDetails1099A() As String
        ' Unlike the 1098 views, this view exposes neither the form's Id nor IsEFile. PERSID
        ' identifies the recipient, not the form, so a recipient with two finished forms yields
        ' two rows sharing one PERSID.
        Return "BEGIN TRANSACTION;
                DROP VIEW viewForm1099aPerRecipientPerFiler;
                CREATE VIEW viewForm1099aPerRecipientPerFiler AS
                    SELECT Filer.Id AS COMPFEDID,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME, FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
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
                           a99.ClientId AS ID_CLIENT, a99.AccountNumber AS ACCT_NO,
                           ifnull(a99.AcquisitionDate, '') AS AcquisitionDate, a99.AmtBalance AS Balance,
                           a99.AmtFairMarket AS FairMarket, a99.IsLiabilities AS Liabilities,
                           a99.Desc1, a99.Desc2, a99.Desc3, a99.IsVoid, a99.IsCorrected, a99.IsFinished AS FINISHED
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
                           IrsFormData1099A AS a99 ON Recipient.Id = a99.RecipientId
                     WHERE a99.IsFinished = 1 
                     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
                COMMIT;"
    End Function
    ''' <summary>
    ''' Yields one row per filer with finished 1099-A forms; a filer whose forms are all unfinished
    ''' has no row at all. For example, finished forms with balances of 1000 and 250 under one filer
    ''' give a Balance formatted from 1250 and a CountOfCOMPFEDID of 2.
    ''' </summary>
    Public Shared Function ModifyViewTotals1099A() As String
        ' Balance and FairMarket are Printf text of sums over finished 1099-A forms. The HAVING
        ' clause removes unfinished forms and recipients without a form. CountOfCOMPFEDID counts
        ' the forms.
        Return "BEGIN TRANSACTION;
			    DROP VIEW IrsForm1099aTotals;
                CREATE VIEW IrsForm1099aTotals AS
                    SELECT Filer.Id,
                           FilerEntity.PersNameFirst || ' ' || FilerEntity.PersNameLast AS P_NAME,
                           FilerEntity.EntityName1 AS P_NAME2,
                           FilerEntity.CompOfficeCode AS Location,
                           FilerEntity.TaxId AS FEDERALID,
                           a99.IsFinished AS FINISHED,
                           Printf(" & DecimalString & ", SUM(a99.AmtBalance)) AS Balance,
                           Printf(" & DecimalString & ", SUM(a99.AmtFairMarket)) AS FairMarket,
                           COUNT(*) AS CountOfCOMPFEDID
                      FROM Filer
                           INNER JOIN
                           Recipient ON Filer.Id = Recipient.FilerId
                           INNER JOIN
                           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
                           LEFT OUTER JOIN
                           IrsFormData1099A AS a99 ON Recipient.Id = a99.RecipientId
                    GROUP BY FilerEntity.TaxId, a99.IsFinished, Filer.Id
                    HAVING a99.IsFinished = 1;
               COMMIT;"
    End Function

End Class
