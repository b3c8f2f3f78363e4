' Builds SQL scripts as plain strings for a caller to execute. One script redefines a view that
' flattens finished W-2c correction records together with their filer and recipient details. Two
' scripts seed the FormAlignment table with starting rows. Each script is one text wrapped in
' BEGIN TRANSACTION and COMMIT, so its statements are sent as a single batch. No method takes
' parameters or touches shared state; the returned text is fixed, so callers only choose which
' script to run and when.
Partial Public Class QueryBuilder

#Region " Modifiers DetailsW2c "

    ''' <summary>
    ''' Returns a script that drops and recreates viewFormW2CPerRecipientPerFiler. The DROP VIEW has
    ''' no IF EXISTS guard, so the script expects the view to be present already; on a database
    ''' without it, the DROP fails before the CREATE runs. Readers of the view depend on the column
    ''' aliases defined here (P_NAME, R_SSN, RecZip and the rest), so renaming an alias changes what
    ''' they must select.
    ''' </summary>
    Public Shared Function ModifyViewDetailsW2C() As String
        ' Each recipient name, SSN and address column uses CASE WHEN ... IS NULL to prefer the W2c
        ' value and fall back to the recipient's BusinessEntity value. Only NULL falls back, so an
        ' empty string stored in W2c still overrides. RecZip takes both country code and postal
        ' code from one source, chosen only by whether W2c.AddressCountryCode is NULL, and joins
        ' them as code, comma, two spaces: US and 12345 give 'US,  12345'. Inner joins drop
        ' records missing any linked row, including a recipient country code absent from
        ' lkupCountry, and only IsFinished = 1 rows appear.
        Return "BEGIN TRANSACTION;
                    DROP VIEW viewFormW2CPerRecipientPerFiler;
                    CREATE VIEW viewFormW2CPerRecipientPerFiler AS
                        SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, 
                        FilerEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2, 
                        FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState, 
                        FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, FilerEntity.Phone, 
                        CASE WHEN W2c.Corr_SSN IS NULL THEN RecipientEntity.TaxId ELSE W2c.Corr_SSN END AS R_SSN, 
                        CASE WHEN W2c.Corr_FirstName IS NULL THEN RecipientEntity.PersNameFirst ELSE W2c.Corr_FirstName END AS R_FNAME, 
                        CASE WHEN W2c.Corr_LastName IS NULL THEN RecipientEntity.PersNameLast ELSE w2c.Corr_LastName END AS R_LNAME, 
                        CASE WHEN W2c.Corr_MI IS NULL THEN RecipientEntity.PersNameMiddle ELSE W2c.Corr_MI END AS R_MNAME, 
                        CASE WHEN W2c.Corr_Suffix IS NULL THEN RecipientEntity.PersNameSuffix ELSE W2c.Corr_Suffix END AS R_SUFFIX, 
                        W2c.RecipientId AS PERSID, 
                        CASE WHEN W2c.Address1 IS NULL THEN RecipientEntity.AddressStreetLine1 ELSE W2c.Address1 END AS RecAddress1, 
                        CASE WHEN w2c.Address2 IS NULL THEN RecipientEntity.AddressStreetLine2 ELSE W2c.Address2 END AS RecAddress2, 
                        CASE WHEN W2c.AddressCity IS NULL THEN RecipientEntity.AddressCity ELSE W2c.AddressCity END AS RecCity, 
                        CASE WHEN W2c.AddressStateOrProvince IS NULL THEN RecipientEntity.AddressStateOrProvince ELSE W2c.AddressStateOrProvince END AS RecState, 
                        CASE WHEN W2c.AddressCountryCode IS NULL THEN RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode ELSE W2c.AddressCountryCode || ',  ' || W2c.AddressPostalCode END AS RecZip, 
                        W2c.YearCorrected, W2c.IsCorrectedNameOrSSN, W2c.ReportedSSN, W2c.ReportedName, W2c.WagesReported, W2c.WagesCorrect, 
                        W2c.FederalTaxReported, W2c.FederalTaxCorrect,W2c.SSwagesReported, W2c.SSwagesCorrect, W2c.SStaxReported, W2c.SStaxCorrect, 
                        W2c.MedicareWagesReported, W2c.MedicareWagesCorrect, W2c.MedicareTaxReported, W2c.MedicareTaxCorrect, 
                        W2c.SStipsReported, W2c.SStipsCorrect, W2c.AllocatedTipsReported, W2c.AllocatedTipsCorrect, 
                        W2c.DependentCareReported, W2c.DependentCareCorrect, W2c.NonqualifiedPlansReported, W2c.NonqualifiedPlansCorrect, 
                        W2c.ReportedCodeA, W2c.CorrectCodeA, W2c.ReportedCodeB, W2c.CorrectCodeB, W2c.ReportedCodeC, W2c.CorrectCodeC, 
                        W2c.ReportedCodeD, W2c.CorrectCodeD, W2c.ReportedAmtA, W2c.CorrectAmtA, 
                        W2c.ReportedAmtB, W2c.CorrectAmtB, W2c.ReportedAmtC, W2c.CorrectAmtC, W2c.ReportedAmtD, W2c.CorrectAmtD, 
                        W2c.ReportedCodeAyear, W2c.CorrectCodeAyear, W2c.ReportedCodeBYear, W2c.CorrectCodeBYear, 
                        W2c.ReportedCodeCYear, W2c.CorrectCodeCYear, W2c.ReportedCodeDYear, W2c.CorrectCodeDYear, 
                        W2c.IsStatutoryEmployeeReported, W2c.IsStatutoryEmployeeCorrect,W2c.IsRetirementPlanReported, W2c.IsRetirementPlanCorrect, 
                        W2c.IsThirdPartySickPayReported, W2c.IsThirdPartySickPayCorrect, W2c.OtherLine1Reported, W2c.OtherAmt1Reported, 
                        W2c.OtherLine1Correct, W2c.OtherAmt1Correct, W2c.OtherLine2Reported, W2c.OtherAmt2Reported, W2c.OtherLine2Correct, w2c.OtherAmt2Correct, 
                        W2c.OtherLine3Reported, w2c.OtherAmt3Reported, W2c.OtherLine3Correct, W2c.OtherAmt3Correct, 
                        W2c.StateCode1Reported, W2c.StateCode1Correct, 
                        W2c.StateId1Reported, W2c.StateId1Correct, W2c.AmtStateWages1Reported, W2c.AmtStateWages1Correct, W2c.AmtStateTax1Reported, W2c.AmtStateTax1Correct, 
                        W2c.AmtLocalWages1Reported, W2c.AmtLocalWages1Correct, W2c.AmtLocalTax1Reported, W2c.AmtLocalTax1Correct, 
                        W2c.LocalityName1Reported, W2c.LocalityName1Correct, 
                        W2c.StateCode2Reported, W2c.StateCode2Correct, W2c.StateId2Reported, W2c.StateId2Correct, W2c.AmtStateWages2Reported, W2c.AmtStateWages2Correct, 
                        W2c.AmtStateTax2Reported, W2c.AmtStateTax2Correct, W2c.AmtLocalWages2Reported, W2c.AmtLocalWages2Correct, W2c.AmtLocalTax2Reported, W2c.AmtLocalTax2Correct, 
                        W2c.LocalityName2Reported, W2c.LocalityName2Correct, W2c.ClientId, W2c.IsFinished, W2c.IsPrinted, 
                        W2c.TTOC1Reported, W2c.TTOC1Correct, W2c.TTOC2Reported, W2c.TTOC2Correct 
                        FROM BusinessEntity AS RecipientEntity 
                        INNER JOIN Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId 
                        INNER JOIN Filer ON Recipient.FilerId = Filer.Id 
                        INNER JOIN BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id 
                        INNER JOIN lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code 
                        INNER JOIN IrsFormDataW2c AS W2c ON Recipient.Id = W2c.RecipientId 
                        WHERE W2c.IsFinished = 1 
                        ORDER BY P_NAME, R_SSN, R_FNAME;
                COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that seeds FormAlignment with one row per form, with Ids 1 through 34 given
    ''' explicitly rather than generated. Each AlignmentMeasure is one semicolon-separated text: the
    ''' form name first, then three measures, each written as a number with a Line or Column unit
    ''' and all starting at 0.00.
    ''' </summary>
    Public Shared Function CreateAlignmentList() As String
        ' Id 34 (1099-NEC) comes after the 1094 and 1095 forms rather than among the other 1099
        ' forms, so Id order does not follow form-name order. The tab indenting that row is only
        ' whitespace inside the SQL text and does not change the statement.
        Return "BEGIN TRANSACTION;
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (1,'1096;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (2,'1098;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (3,'1098-E;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (4,'1098-T;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (5,'1099-A;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (6,'1099-B;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (7,'1099-C;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (8,'1099-CAP;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (9,'1099-DIV;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (10,'1099-G;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (11,'1099-INT;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (12,'1099-LTC;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (13,'1099-MISC;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (14,'1099-OID;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (15,'1099-PATR;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (16,'1099-Q;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (17,'1099-R;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (18,'1099-S;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (19,'1099-SA;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (20,'3921;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (21,'3922;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (22,'5498;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (23,'5498-ESA;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (24,'5498-SA;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (25,'W-2;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (26,'W-2C;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (27,'W-2G;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (28,'W-3;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (29,'W-3C;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (30,'1095-B;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (31,'1095-C;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (32,'1094-B;0.00 Line;0.00 Column;0.00 Line');
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (33,'1094-C;0.00 Line;0.00 Column;0.00 Line');
			        INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (34,'1099-NEC;0.00 Line;0.00 Column;0.00 Line');
                    COMMIT;"
    End Function

    ''' <summary>
    ''' Returns a script that inserts only the 1099-NEC row, with the same Id 34 and the same
    ''' AlignmentMeasure text as the last row of CreateAlignmentList.
    ''' </summary>
    Public Shared Function Create1099NecAlignment() As String
        ' Because the Id is fixed, running this after CreateAlignmentList on the same table tries
        ' to add a second row with Id 34. Whether that is rejected depends on the table's key, so
        ' a given table is seeded by one script or the other.
        Return "BEGIN TRANSACTION;
                    INSERT INTO FormAlignment (Id, AlignmentMeasure) VALUES (34,'1099-NEC;0.00 Line;0.00 Column;0.00 Line');
                    COMMIT;"
    End Function

#End Region

End Class
