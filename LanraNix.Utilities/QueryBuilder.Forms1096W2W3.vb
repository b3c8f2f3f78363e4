' Builds SQLite statement text for 1096 summary totals, for maintaining IrsFormData1096 from a
' Temp1096 staging table, and for changing the IrsFormDataW2 and IrsFormDataW3 schemas. Every
' method only returns a string, and none of them opens a connection or runs a command. Each method
' that puts a form name into the SQL first checks it against a word-character pattern, because
' that name becomes a table name, a column name or a quoted literal rather than a parameter.
' Create1096 and Update1096 both read Temp1096, so the caller must fill that table before running
' either statement.
Imports System.Data.SQLite
Imports System.Text.RegularExpressions


Partial Public Class QueryBuilder

    ''' <summary>
    ''' Returns one SELECT whose single row, if any, pairs a filer's totals for one form table with
    ''' that filer's business name, address and contact fields. The inner query, chosen in the
    ''' Select Case, aggregates the filer's non-void forms, and the outer query joins that aggregate
    ''' back to Filer and BusinessEntity. A filer with no matching forms yields no row, because
    ''' GROUP BY over an empty set returns nothing.
    ''' </summary>
    Public Shared Function Get1096DataForPrint(ByRef filerId As Integer, ByRef taxForm As String, ByRef isCorrected As Integer, ByRef isEfiled As Integer) As String
        ' taxForm becomes both a quoted literal in FormType and a table name in the join, so only
        ' letters, digits and underscores pass, and no quote or space can reach the SQL text.
        If Not Regex.IsMatch(If(taxForm, ""), "\A\w*\z") Then
            Throw New ArgumentException("Invalid form table name.", NameOf(taxForm))
        End If
        ' The string stops open at "FROM (": the Case branch supplies the inner SELECT list, the
        ' block after End Select adds its FROM and WHERE, and the GROUP BY text closes the
        ' parenthesis as t1.
        Dim query As String = "SELECT t1.TotalFormCount, t1.FederalTaxWithheld, t1.TotalReportedAmount, t1.WithNEC,
            t1.Id, b.EntityName1, b.PersNameLast, b.PersNameFirst, b.AddressStreetLine1 as AddressLine1, b.AddressStreetLine2 as AddressLine2,
            b.AddressCity, b.AddressStateOrProvince, b.AddressCountryCode, b.AddressPostalCode,
            b.TaxId, b.Phone, b.Fax, b.CompContactName, b.CompContactEmail, '" & taxForm & "' AS FormType FROM ("
        ' Case labels match exactly and case-sensitively under VB's default Option Compare Binary,
        ' so taxForm must be spelled as in these labels, e.g. IrsFormData1098t with a lowercase t.
        Select Case (taxForm)

            ' IfNull sits inside each SUM rather than around the total because SQLite's SUM over
            ' all-NULL values is NULL, and NULL plus anything is NULL. With two 1098 rows of
            ' interest 100 and 50 and both points NULL, SUM(IfNull(points, 0)) is 0 and
            ' TotalReportedAmount is 150, while SUM(points) would turn the whole sum NULL.
            Case "IrsFormData1098"
                ' Every branch returns the same five columns (Id, TotalFormCount,
                ' FederalTaxWithheld, TotalReportedAmount, WithNEC), so the outer SELECT works for
                ' any form. Forms with no withholding or no reported amount use SUM(IfNull(0, 0)),
                ' which is 0 for each counted row.
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtMortgageInterest, 0)) +
                            SUM(IfNull(frm.AmtPointPaid, 0)) As TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1098E"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtLoanInterest, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Like 1099A below, both totals are fixed at zero, so only TotalFormCount carries
            ' information for this form.
            Case "IrsFormData1098t"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099A"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Withholding and the reported amount come from columns that differ per form. For
            ' 1099b the total adds proceeds and bartering, e.g. 1000 + 200 gives 1200.
            Case "IrsFormData1099b"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtProceeds, 0)) + 
                            SUM(IfNull(frm.AmtBartering, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099c"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtDebt, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Cap"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtAggregate, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Div"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtTotalDividends, 0)) +
                            SUM(IfNull(frm.AmtTotalCapital, 0)) +
                            SUM(IfNull(frm.AmtNonDividend, 0)) +
                            SUM(IfNull(frm.AmtCashLiquidation, 0)) +
                            SUM(IfNull(frm.AmtNonCashLiquidation, 0)) +
                            SUM(IfNull(frm.AmtExemptInterest, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099G"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(0, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Int"
                ' This branch reads withholding from FederalIncome rather than AmtFederalTax,
                ' which several other branches use, so the column names must match the
                ' IrsFormData1099Int schema.
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.FederalIncome, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.InterestIncome, 0)) +
                            SUM(IfNull(frm.USSavingsAndTreas, 0)) +
                            SUM(IfNull(frm.TaxExempt, 0)) +
                            SUM(IfNull(frm.MarketDiscount, 0)) +
                            SUM(IfNull(frm.BondPremium, 0)) +
                            SUM(IfNull(frm.BondPremiumOnTaxExempt, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Ltc"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossBenefits, 0)) +
                            SUM(IfNull(frm.AmtDeathBenefits, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' 1099Misc adds ten payment columns into one total. Its withholding column,
            ' AmtFederalIncomeTaxWithheld, is shared with 1099Nec.
            Case "IrsFormData1099Misc"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtRent, 0)) + 
                            SUM(IfNull(frm.AmtRoyalties, 0)) + 
                            SUM(IfNull(frm.AmtOtherIncome, 0)) + 
                            SUM(IfNull(frm.AmtFishingBoatProceeds, 0)) + 
                            SUM(IfNull(frm.AmtMedicalPayments, 0)) + 
                            SUM(IfNull(frm.AmtFishPurchased, 0)) + 
                            SUM(IfNull(frm.AmtSubstitutePayInLieuDivOrInt, 0)) + 
                            SUM(IfNull(frm.AmtCropInsuranceProceeds, 0)) + 
                            SUM(IfNull(frm.AmtExcessGoldParachutePmt, 0)) + 
                            SUM(IfNull(frm.AmtGrossProceedsPaidAttorney, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' Only this branch emits WithNEC as 1 and every other form emits 0, so a caller can
            ' pick out the 1099Nec summary by this column alone.
            Case "IrsFormData1099Nec"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalIncomeTaxWithheld, 0)) As FederalTaxWithheld,
                            SUM(IfNull(frm.AmtNonECompensatiON, 0)) AS TotalReportedAmount,
                            1 AS WithNEC "

            Case "IrsFormData1099Oid"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtOriginalIssue, 0)) +
                            SUM(IfNull(frm.AmtPeriodicInterest, 0)) +
                            SUM(IfNull(frm.AmtMaketDiscount, 0)) +
                            SUM(IfNull(frm.AmtAcquisition, 0)) +
                            SUM(IfNull(frm.AmtUsTreasury, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Patr"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtPatronage, 0)) +
                            SUM(IfNull(frm.AmtNonPatronage, 0)) +
                            SUM(IfNull(frm.AmtPerUnit, 0)) +
                            SUM(IfNull(frm.AmtDomestic, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Q"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099R"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099S"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossProceeds, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData1099Sa"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtGrossDistribution, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData3921"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtExercisePrice, 0)) +
                            SUM(IfNull(frm.AmtFairMarket, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData3922"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtFMVGrant, 0)) +
                            SUM(IfNull(frm.AmtFMVExercise, 0)) +
                            SUM(IfNull(frm.AmtExercisePrice, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            ' 5498 adds eleven contribution and value columns. None of them is a withholding
            ' amount, so FederalTaxWithheld stays zero.
            Case "IrsFormData5498"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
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
                            SUM(IfNull(frm.AmtRepayments, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData5498Esa"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtESA, 0)) +
                            SUM(IfNull(frm.AmtRollover, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormData5498Sa"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(0, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtTotalContributions, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

            Case "IrsFormDataW2g"
                query = query & "SELECT f.Id As Id, COUNT(1) AS TotalFormCount, 
                            SUM(IfNull(frm.AmtFederalTax, 0)) AS FederalTaxWithheld,
                            SUM(IfNull(frm.AmtReportWinnings, 0)) AS TotalReportedAmount,
                            0 AS WithNEC "

        End Select

        ' Each form row reaches its filer through Recipient, so COUNT(1) counts form rows, not
        ' recipients: a recipient with three non-void forms adds 3. filerId is an Integer, so it
        ' is concatenated as a plain number.
        query = query & "FROM Filer f 
                    INNER JOIN Recipient r ON f.Id = r.FilerId 
                    INNER JOIN " & taxForm & " frm ON r.Id = frm.RecipientId
                    WHERE f.Id = " & filerId & " and frm.IsVoid = 0 "

        ' Any isCorrected value other than 1 adds no condition, so corrected and uncorrected forms
        ' are both counted. A value of 1 keeps only rows with IsCorrected = 1.
        If isCorrected = 1 Then '0 is overall,1 is only correct
            query = query & " And frm.IsCorrected = " & isCorrected
        End If
        ' With isEfiled = 2 no condition is added. Any other value is compared directly, so 1
        ' keeps rows with IsEFile = 1 and 0 keeps rows with IsEFile = 0.
        If isEfiled <> 2 Then ' 2 is overall, 1 is e-filed, 0 is not e-filed
            query = query & " And frm.IsEFile = " & isEfiled
        End If
        ' WHERE already limits the rows to one filer, so GROUP BY f.Id gives at most one t1 row.
        ' The joins then attach the BusinessEntity named by Filer.FilerEntityId, and a filer whose
        ' entity row is missing drops out of the result.
        query = query & " GROUP BY f.Id) AS t1 
                    INNER JOIN Filer f2 ON t1.Id = f2.Id
                    INNER JOIN BusinessEntity b ON b.id = f2.FilerEntityId;"

        Return query
    End Function

    ''' <summary>
    ''' Builds an INSERT that copies every TEMP1096 row into IrsFormData1096 as a FILING 'P' row,
    ''' setting the flag column named by taxForm to 1 and IsNonEeCompensationOn1099Misc to 0.
    ''' TEMP1096 must already exist with totalForms, FederalIncomeTaxWithheld, TotalAmount and
    ''' FilerId columns.
    ''' </summary>
    Public Shared Function Create1096(ByRef taxForm As String) As String
        ' Here taxForm names a column of IrsFormData1096, not a table, and it is placed into the
        ' column list without quoting, so only word characters are let through.
        If Not Regex.IsMatch(If(taxForm, ""), "\A\w*\z") Then
            Throw New ArgumentException("Invalid form column name.", NameOf(taxForm))
        End If
        Return "INSERT INTO IrsFormData1096 (TotalFormCount, FederalTaxWithheld, TotalReportedAmount, IsNonEeCompensationOn1099Misc, 
                FilerId, " & taxForm & ", FILING) 
                SELECT totalForms, FederalIncomeTaxWithheld, TotalAmount, 0, FilerId, 1, 'P' FROM TEMP1096;"
    End Function
    ''' <summary>
    ''' Builds an UPDATE that overwrites the three totals of existing 'P' rows whose taxForm flag is
    ''' 1, using the Temp1096 row for the same filer. SQLite matches table names regardless of case,
    ''' so Temp1096 here and TEMP1096 in Create1096 are the same table.
    ''' </summary>
    Public Shared Function Update1096(ByRef taxForm As String) As String
        If Not Regex.IsMatch(If(taxForm, ""), "\A\w*\z") Then
            Throw New ArgumentException("Invalid form column name.", NameOf(taxForm))
        End If
        ' Each total is its own correlated subquery keyed on FilerId. The outer WHERE is
        ' correlated as well, so a row is changed only when Temp1096 has its filer and the row's
        ' flag column is 1 with FILING = 'P'. If Temp1096 held two rows for one filer, each
        ' subquery would take whichever row SQLite returns first.
        Return "UPDATE IrsFormData1096 SET TotalFormCount = (SELECT t2.totalForms FROM Temp1096 t2 
                WHERE t2.filerid = IrsFormData1096.FilerId),
                TotalReportedAmount = (SELECT t2.TotalAmount FROM Temp1096 t2 
                WHERE t2.filerid = IrsFormData1096.FilerId),
                FederalTaxWithheld = (SELECT t2.FederalIncomeTaxWithheld FROM Temp1096 t2 
                WHERE t2.filerid = IrsFormData1096.FilerId)    
                WHERE FilerId IN (SELECT filerId FROM Temp1096 t2 
                WHERE t2.filerid= IrsFormData1096.FilerId 
                AND IrsFormData1096." & taxForm & " = 1 and IrsFormData1096.FILING='P');"
    End Function

    ''' <summary>
    ''' Builds a DELETE that removes a filer's 'P' rows carrying the flag column named by taxForm.
    ''' Rows for the same filer's other forms, or with another FILING value, are left alone.
    ''' </summary>
    Public Shared Function DeleteTax1096(ByRef filerId As Integer, ByRef taxForm As String) As String
        If Not Regex.IsMatch(If(taxForm, ""), "\A\w*\z") Then
            Throw New ArgumentException("Invalid form column name.", NameOf(taxForm))
        End If
        Return "DELETE From IrsFormData1096 WHERE FilerId = " & filerId & " AND FILING = 'P' AND " & taxForm & " = 1;"
    End Function

    ''' <summary>
    ''' Returns a script that adds TTOC1 and TTOC2 to IrsFormDataW2 inside one transaction, and
    ''' existing rows get NULL in both. SQLite rejects ADD COLUMN for a column that already exists,
    ''' so the script succeeds only on a table that lacks both columns.
    ''' </summary>
    Public Shared Function AddNewFieldsToTableW2() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormDataW2 ADD COLUMN TTOC1 VARCHAR (3);
                ALTER TABLE IrsFormDataW2 ADD COLUMN TTOC2 VARCHAR (3);
               COMMIT;"
    End Function
    ''' <summary>
    ''' Returns a script that rebuilds IrsFormDataW3 to the schema below. It copies the table to
    ''' sqlitestudio_temp_table, drops and recreates it, then inserts the rows back. The copy uses
    ''' SELECT *, but the reinsert names each column, so the existing table must already have every
    ''' listed column, and any other column it has is not carried over.
    ''' </summary>
    Public Shared Function CreateTableW3() As String
        ' The first DROP IF EXISTS clears any table of that name so CREATE TABLE AS does not fail.
        ' Id is copied explicitly, so existing rows keep their keys and later AUTOINCREMENT values
        ' continue above the highest one.
        Return "BEGIN TRANSACTION;
				DROP TABLE IF EXISTS sqlitestudio_temp_table;
				PRAGMA foreign_keys = 0;
				CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM IrsFormDataW3;
				DROP TABLE IrsFormDataW3;
				CREATE TABLE IrsFormDataW3 (
					Id                       INTEGER         PRIMARY KEY AUTOINCREMENT NOT NULL,
					FilerId                  INTEGER,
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
					IsEfile                  BOOLEAN,
				CONSTRAINT FK_IrsFormW3_Filer FOREIGN KEY (FilerId)
				REFERENCES Filer (Id) ON DELETE NO ACTION
									  ON UPDATE NO ACTION);
				INSERT INTO IrsFormDataW3 (Id, FilerId, ControlNo, is941, isMilitary, is943, is944, isCT1, isHousehold, isMedicare,
                    isNoneApply, is501c, isNon501c, isStateLocal, isFederal, IsSickPay, W2Num, Establishment, OtherEIN, OfficeOnly,
                    EmployerFaxNum, SumWages, SumFedIncomeTWH, SumSSWages, SumSSTWH, SumMedicareWagesTips, SumMedicareTWH, SumSSTips,
                    SumAllocatedTips, SumDependentCareBenefits, SumNonqualifiedPlans, SumDeferred, ThirdPartySickPay,
                    AmtThirdPartyIncomeTax, StateCode, StateId, SumStateWages, SumStateTax, SumLocalWages, SumLocalTax, IsEfile)
				SELECT Id, FilerId, ControlNo, is941, isMilitary, is943, is944, isCT1, isHousehold, isMedicare,
					isNoneApply, is501c, isNon501c, isStateLocal, isFederal, IsSickPay, W2Num, Establishment, OtherEIN, OfficeOnly,
					EmployerFaxNum, SumWages, SumFedIncomeTWH, SumSSWages, SumSSTWH, SumMedicareWagesTips, SumMedicareTWH, SumSSTips,
					SumAllocatedTips, SumDependentCareBenefits, SumNonqualifiedPlans, SumDeferred, ThirdPartySickPay, AmtThirdPartyIncomeTax,
					StateCode, StateId, SumStateWages, SumStateTax, SumLocalWages, SumLocalTax, IsEfile FROM sqlitestudio_temp_table;
				DROP TABLE sqlitestudio_temp_table;
				PRAGMA foreign_keys = 1;
				COMMIT;"
    End Function

End Class
