' Builds SQL statement text for filer, recipient and form data; each shared function only returns
' a string and runs nothing. Most queries join Filer, Recipient and BusinessEntity, and some add a
' per-form IrsFormData table chosen by a form-type string. Results are filtered on two flags that
' the Update functions here write: BusinessEntity.CompIsSelfComp through
' UpdateBusinessEntityExport, and a form row's IsEfile through UpdateFormToEfile. The Collect
' queries use the aliases PId, PName, RFIN, RName1 and RName2, which are the columns the
' TempExportPayer queries read. Integer and string arguments are placed straight into the text,
' and the caller runs the result.
Option Strict On

Partial Public Class QueryBuilder
		''' <summary>
		''' Returns a script that replaces the viewForm1094CPerRecipientPerFiler view with one row
		''' per IrsFormData1094C row, joined to its filer, the filer's business entity and the
		''' entity's state name.
		''' </summary>
		Public Shared Function CreateView1094C() As String
			' DROP and CREATE run inside one transaction, so the old view is gone only if the new
			' one is created. Inner joins drop any filer whose AddressStateOrProvince has no
			' lkupStateOrProvince match, or that has no 1094C row. FilerZip is built as country
			' code, a comma, two spaces, then postal code, so 'US' and '12345' give 'US,  12345'.
			Return "BEGIN TRANSACTION;
				DROP VIEW IF EXISTS viewForm1094CPerRecipientPerFiler;
				CREATE VIEW viewForm1094CPerRecipientPerFiler AS
                SELECT Filer.Id AS COMPFEDID,
                       FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2, FilerEntity.TaxId AS FEDERALID,
                       FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
                       FilerEntity.AddressCity AS FilerCity, FilerState.Name AS FilerState,
                       FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, FilerEntity.Phone,
                       t94c.FilerContactFirstName, t94c.FilerContactMI, t94c.FilerContactLastName, t94c.FilerContactSuffix,
                       t94c.ProviderName, t94c.ProviderEin, t94c.ProviderStreet, t94c.ProviderCity, t94c.ProviderState, t94c.ProviderPostal,
                       t94c.ProviderContactFirstName, t94c.ProviderContactMI, t94c.ProviderContactLastName, t94c.ProviderContactSuffix,
                       t94c.ProviderPhone, t94c.TotalFormCount, t94c.IsAuthoritative, t94c.TotalFormForALE,
                       t94c.IsMemberALEgroup, t94c.IsQualifyingOffer, t94c.Is98percent, t94c.ContactTitle,
                       t94c.P3AllMonthsEssentialOffer, t94c.P3AllMonthsSection4980hCount, t94c.P3AllMonthsALEmemberCount,
                       t94c.P3AllMonthsAggregatedGroup, t94c.P3AllMonthsSection4980hRelief,
                       t94c.P3JanEssentialOffer, t94c.P3JanSection4980hCount, t94c.P3JanALEmemberCount,
                       t94c.P3JanAggregatedGroup, t94c.P3JanSection4980hRelief,
                       t94c.P3FebEssentialOffer, t94c.P3FebSection4980hCount, t94c.P3FebALEmemberCount,
                       t94c.P3FebAggregatedGroup, t94c.P3FebSection4980hRelief,
                       t94c.P3MarEssentialOffer, t94c.P3MarSection4980hCount, t94c.P3MarALEmemberCount,
                       t94c.P3MarAggregatedGroup, t94c.P3MarSection4980hRelief,
                       t94c.P3AprilEssentialOffer, t94c.P3AprilSection4980hCount, t94c.P3AprilALEmemberCount,
                       t94c.P3AprilAggregatedGroup, t94c.P3AprilSection4980hRelief,
                       t94c.P3MayEssentialOffer, t94c.P3MaySection4980hCount, t94c.P3MayALEmemberCount,
                       t94c.P3MayAggregatedGroup, t94c.P3MaySection4980hRelief,
                       t94c.P3JuneEssentialOffer, t94c.P3JuneSection4980hCount, t94c.P3JuneALEmemberCount,
                       t94c.P3JuneAggregatedGroup, t94c.P3JuneSection4980hRelief,
                       t94c.P3JulyEssentialOffer, t94c.P3JulySection4980hCount, t94c.P3JulyALEmemberCount,
                       t94c.P3JulyAggregatedGroup, t94c.P3JulySection4980hRelief,
                       t94c.P3AugEssentialOffer, t94c.P3AugSection4980hCount, t94c.P3AugALEmemberCount,
                       t94c.P3AugAggregatedGroup, t94c.P3AugSection4980hRelief,
                       t94c.P3SepEssentialOffer, t94c.P3SepSection4980hCount, t94c.P3SepALEmemberCount,
                       t94c.P3SepAggregatedGroup, t94c.P3SepSection4980hRelief,
                       t94c.P3OctEssentialOffer, t94c.P3Octsection4980hCount, t94c.P3OctALEmemberCount,
                       t94c.P3OctAggregatedGroup, t94c.P3OctSection4980hRelief,
                       t94c.P3NovEssentialOffer, t94c.P3NovSection4980hCount, t94c.P3NovALEmemberCount,
                       t94c.P3NovAggregatedGroup, t94c.P3NovSection4980hRelief,
                       t94c.P3DecEssentialOffer, t94c.P3DecSection4980hCount, t94c.P3DecALEmemberCount,
                       t94c.P3DecAggregatedGroup, t94c.P3DecSection4980hRelief,
                       t94c.P4L36Name, t94c.P4L36EIN, t94c.P4L37Name, t94c.P4L37EIN, t94c.P4L38Name, t94c.P4L38EIN,
                       t94c.P4L39Name, t94c.P4L39EIN, t94c.P4L40Name, t94c.P4L40EIN, t94c.P4L41Name, t94c.P4L41EIN,
                       t94c.P4L42Name, t94c.P4L42EIN, t94c.P4L43Name, t94c.P4L43EIN, t94c.P4L44Name, t94c.P4L44EIN,
                       t94c.P4L45Name, t94c.P4L45EIN, t94c.P4L46Name, t94c.P4L46EIN, t94c.P4L47Name, t94c.P4L47EIN,
                       t94c.P4L48Name, t94c.P4L48EIN, t94c.P4L49Name, t94c.P4L49EIN, t94c.P4L50Name, t94c.P4L50EIN,
                       t94c.P4L51Name, t94c.P4L51EIN, t94c.P4L52Name, t94c.P4L52EIN, t94c.P4L53Name, t94c.P4L53EIN, 
                       t94c.P4L54Name, t94c.P4L54EIN, t94c.P4L55Name, t94c.P4L55EIN, t94c.P4L56Name, t94c.P4L56EIN,
                       t94c.P4L57Name, t94c.P4L57EIN, t94c.P4L58Name, t94c.P4L58EIN, t94c.P4L59Name, t94c.P4L59EIN,
                       t94c.P4L60Name, t94c.P4L60EIN, t94c.P4L61Name, t94c.P4L61EIN, t94c.P4L62Name, t94c.P4L62EIN,
                       t94c.P4L63Name, t94c.P4L63EIN, t94c.P4L64Name, t94c.P4L64EIN, t94c.P4L65Name, t94c.P4L65EIN,
                       t94c.IsCorrected, t94c.FILING
                  FROM BusinessEntity AS FilerEntity
                       INNER JOIN
                       Filer ON FilerEntity.Id = Filer.FilerEntityId
                       INNER JOIN
                       lkupStateOrProvince AS FilerState ON FilerEntity.AddressStateOrProvince = FilerState.StateOrProvinceCode
                       INNER JOIN
                       IrsFormData1094C AS t94c ON Filer.Id = t94c.FilerId
                 ORDER BY P_NAME;
				 COMMIT;"
		End Function

    ''' <summary>
    ''' Each of these three functions points one SoftwareProductKey row, matched by CodeNumber, at
    ''' the test PartnerSite. If no row has that CodeNumber, nothing changes.
    ''' </summary>
    Public Shared Function UpdateAcaTestSites() As String
        Return "UPDATE SoftwareProductKey SET PartnerSite = 'testsite.partner.example' WHERE CodeNumber = '8496 3241 TEST';"
    End Function
    Public Shared Function UpdateLaserLinkTestSites() As String
        Return "UPDATE SoftwareProductKey SET PartnerSite = 'testsite.partner.example' WHERE CodeNumber = '1762 1395 TEST';"
    End Function
    Public Shared Function UpdateTrTestSites() As String
        Return "UPDATE SoftwareProductKey SET PartnerSite = 'testsite.partner.example' WHERE CodeNumber = '6184 5972 TEST';"
    End Function
    ''' <summary>
    ''' Unlike the three functions above, this one adds a row instead of updating one, and it gives
    ''' that row the fixed Id 14.
    ''' </summary>
    Public Shared Function UpdateLaserLinkXlTestSites() As String
        ' The WHERE NOT EXISTS guard compares all four values. Running the statement again adds no
        ' second row while an identical row exists, but a row that differs in any one of these
        ' columns does not stop the insert.
        Return "INSERT INTO SoftwareProductKey(Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle) 
            SELECT 14, '3581 7246 TEST', 'Testsite LLXL', 'testsite.partner.example', 'LSL' 
            WHERE NOT EXISTS(SELECT 1 FROM SoftwareProductKey 
            WHERE CodeNumber = '3581 7246 TEST' AND PartnerName = 'Testsite LLXL' 
            AND PartnerSite = 'testsite.partner.example' AND SoftwareTitle = 'LSL');"
    End Function
    ''' <summary>
    ''' GROUP BY PId gives one row per payer. If the table was filled from the Collect queries
    ''' below, PName depends only on the payer, so every row in a group carries the same PName.
    ''' </summary>
    Public Shared Function GetExportedPayerList() As String
        Return "SELECT PId, PName from TempExportPayer GROUP BY PId;"
    End Function

    ''' <summary>
    ''' Lists the TempExportPayer rows for one payer. filterId is compared with PId, and GROUP BY Id
    ''' folds rows that share an Id into one.
    ''' </summary>
    Public Shared Function GetExportedRecipientList(ByVal filterId As Integer) As String
        Return "SELECT RFIN AS TIN, RName1 AS 'Full Name', RName2 AS 'Alternate Name' from TempExportPayer WHERE PId = " & filterId & " GROUP BY Id;"
    End Function

	''' <summary>
	''' Lists filers by id and name. isExport picks filers whose own entity has CompIsSelfComp 0 or
	''' 1, and any other value adds no WHERE, so every filer is listed.
	''' </summary>
	Public Shared Function GetPayersToExport(ByVal isExport As Integer) As String
        Dim retVal As String = "Select f.Id, bus.EntityName1 from Filer f "
        retVal = retVal & "INNER JOIN BusinessEntity bus On bus.Id = f.FilerEntityId "
        ' The two Ifs cannot both match, so at most one WHERE clause is added.
        If isExport = 0 Then
            retVal = retVal & "WHERE bus.CompIsSelfComp = 0 "
        End If
        If isExport = 1 Then
            retVal = retVal & "WHERE bus.CompIsSelfComp = 1 "
        End If
        ' GROUP BY turns the result into one row per filer and name pair.
        retVal = retVal & " GROUP BY f.Id, bus.EntityName1;"
        Return retVal
    End Function

    ''' <summary>
    ''' Lists the recipients of one filer whose own entity has CompIsSelfComp equal to isExport.
    ''' Unlike GetPayersToExport, the value is compared as given, so 2 matches only entities flagged
    ''' 2 and does not widen the result.
    ''' </summary>
    Public Shared Function GetRecipientsOfPayersToExport(ByVal filerId As Integer, ByVal isExport As Integer) As String
        Return "Select Filer.Id As COMPFEDID, FilerEntity.EntityName1 As P_NAME,  
                RecipientEntity.Id as Id, RecipientEntity.CompIsSelfComp 
                FROM BusinessEntity AS RecipientEntity INNER JOIN 
                Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId INNER JOIN 
                Filer ON Recipient.FilerId = Filer.Id INNER JOIN 
                BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id 
                WHERE Filer.Id = " & filerId & " AND RecipientEntity.CompIsSelfComp = " & isExport
    End Function

    ''' <summary>
    ''' Returns at most one row per matching filer. It gives both the Filer Id and the filer's
    ''' BusinessEntity Id, and the BusinessEntity Id is the kind of id that
    ''' UpdateBusinessEntityExport's WHERE compares. No row comes back unless that entity's
    ''' CompIsSelfComp equals isExport.
    ''' </summary>
    Public Shared Function GetSinglePayerToExport(ByVal filerId As Integer, ByVal isExport As Integer) As String
        Return "SELECT Filer.Id AS COMPFEDID, FilerEntity.Id as Id 
                FROM BusinessEntity AS FilerEntity 
                INNER JOIN Filer ON Filer.FilerEntityId = FilerEntity.Id 
                WHERE Filer.Id = " & filerId & " AND FilerEntity.CompIsSelfComp = " & isExport
    End Function

    ''' <summary>
    ''' Lists the filers that have at least one matching form of the given type. formType is passed
    ''' ByRef but only read. For example, "1099-NEC" with isEfile 1 joins IrsFormData1099Nec as frm
    ''' and keeps only uncorrected forms marked IsEfile = 1.
    ''' </summary>
    Public Shared Function GetPayerByFormType(ByRef formType As String, ByVal isEfile As Integer) As String
        ' Each form-type If below adds an inner join on the same alias frm, placed between this
        ' Recipient join and the BusinessEntity join added after the If blocks. The later
        ' conditions refer to frm.
        Dim retVal As String = "SELECT f.Id, bus.EntityName1 from Filer f INNER JOIN Recipient r ON f.id = r.FilerId "
        If formType = "W-2" Then
            retVal = retVal & "INNER JOIN IrsFormDataW2 frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-MISC" Then
            retVal = retVal & "INNER JOIN IrsFormData1099Misc frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-NEC" Then
            retVal = retVal & "INNER JOIN IrsFormData1099Nec frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-DIV" Then
            retVal = retVal & "INNER JOIN IrsFormData1099Div frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-INT" Then
            retVal = retVal & "INNER JOIN IrsFormData1099Int frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-B" Then
            retVal = retVal & "INNER JOIN IrsFormData1099B frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-C" Then
            retVal = retVal & "INNER JOIN IrsFormData1099C frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-R" Then
            retVal = retVal & "INNER JOIN IrsFormData1099R frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-S" Then
            retVal = retVal & "INNER JOIN IrsFormData1099S frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1098" Then
            retVal = retVal & "INNER JOIN IrsFormData1098 frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1098-T" Then
            retVal = retVal & "INNER JOIN IrsFormData1098t frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1099-G" Then
            retVal = retVal & "INNER JOIN IrsFormData1099G frm ON r.Id = frm.RecipientId "
        End If
        If formType = "5498" Then
            retVal = retVal & "INNER JOIN IrsFormData5498 frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1095-B" Then
            retVal = retVal & "INNER JOIN IrsFormData1095B frm ON r.Id = frm.RecipientId "
        End If
        If formType = "1095-C" Then
            retVal = retVal & "INNER JOIN IrsFormData1095C frm ON r.Id = frm.RecipientId "
        End If
		' The filer's business entity is joined here to supply EntityName1. IsVoid = 0 is always
		' part of the condition.
		retVal = retVal & " INNER JOIN BusinessEntity bus ON bus.Id=f.FilerEntityId WHERE IsVoid = 0 "
		' W-2 rows are not filtered on IsCorrected. Instead they must have an AmtWages value that
		' is neither NULL nor an empty string. Every other type keeps only rows with IsCorrected =
		' 0.
		If formType <> "W-2" Then
            retVal = retVal & " and frm.IsCorrected = 0 "
        Else 'For W-2 form validate AmtWages from record
            retVal = retVal & " and (frm.AmtWages NOT NULL AND frm.AmtWages <> '') "
        End If
        ' isEfile works like isExport in GetPayersToExport: 0 or 1 filters on IsEfile, and any
        ' other value leaves it out.
        If isEfile = 0 Then
            retVal = retVal & " And IsEfile = 0 "
        End If

        If isEfile = 1 Then
            retVal = retVal & " And IsEfile = 1 "
        End If

		' Grouping on filer id and name collapses the many form rows of one filer into a single
		' row.
		retVal = retVal & " GROUP BY f.Id,bus.EntityName1"

        Return retVal
    End Function

    ''' <summary>
    ''' Returns one row per e-file form row of the chosen type for filer filterId, so a recipient
    ''' with two such forms appears twice. An unmatched formType still takes the second branch,
    ''' because the two branch conditions are exact opposites.
    ''' </summary>
    Public Shared Function GetEmployeeEfileByFilter(ByRef formType As String, ByVal filterId As Integer) As String
        Dim retval As String = String.Empty
        ' The W-2 branch requires only frm.IsEfile = 1. Unlike the other types, it does not also
        ' require IsCorrected = 0.
        If formType = "W-2" Then
            ' formType is echoed back as a FormType column, with each quote doubled so it stays
            ' one SQL literal. For example, O'X becomes 'O''X'.
            retval = "select  bus.TaxId As TIN, bus.PersNameFirst As FirstName, bus.PersNameLast As LastName, 
            bus.EntityName2 As CompanyName, bus2.EntityName1, bus2.EntityName2, '" & Replace(formType, "'", "''") & "' as FormType 
            from Recipient r INNER JOIN Filer f on r.FilerId = f.id 
            INNER JOIN IrsFormDataW2 frm ON r.Id = frm.RecipientId 
            INNER JOIN BusinessEntity bus ON bus.Id = r.RecipientEntityId 
            INNER JOIN BusinessEntity bus2 ON  bus2.Id = f.FilerEntityId 
            WHERE f.id = " & filterId & " And frm.IsEfile = 1;"
        End If

        ' Builds the same select list as the W-2 branch. The form table is joined by the If blocks
        ' below, and the shared joins and filters are added at the end.
        If formType <> "W-2" Then
            retval = "select  bus.TaxId As TIN, bus.PersNameFirst As FirstName, bus.PersNameLast As LastName, 
            bus.EntityName2 As CompanyName, bus2.EntityName1, bus2.EntityName2, '" & Replace(formType, "'", "''") & "' as FormType 
            from Recipient r INNER JOIN Filer f on r.FilerId = f.id "
            If formType = "1099-MISC" Then
                retval = retval & "INNER JOIN IrsFormData1099Misc frm On r.Id = frm.RecipientId "
            End If
            If formType = "1099-NEC" Then
                retval = retval & "INNER JOIN IrsFormData1099Nec frm On r.Id = frm.RecipientId "
            End If
            If formType = "1099-DIV" Then
                retval = retval & "INNER JOIN IrsFormData1099Div frm On r.Id = frm.RecipientId "
            End If
            If formType = "1099-INT" Then
                retval = retval & "INNER JOIN IrsFormData1099Int frm On r.Id = frm.RecipientId "
            End If
            If formType = "1099-B" Then
                retval = retval & "INNER JOIN IrsFormData1099B frm On r.Id = frm.RecipientId "
            End If
            If formType = "1099-C" Then
                retval = retval & "INNER JOIN IrsFormData1099C frm On r.Id = frm.RecipientId "
            End If
            If formType = "1099-R" Then
                retval = retval & "INNER JOIN IrsFormData1099R frm On r.Id = frm.RecipientId "
            End If
            If formType = "1099-S" Then
                retval = retval & "INNER JOIN IrsFormData1099S frm On r.Id = frm.RecipientId "
            End If
            If formType = "1098" Then
                retval = retval & "INNER JOIN IrsFormData1098 frm On r.Id = frm.RecipientId "
            End If
            If formType = "1098-T" Then
                retval = retval & "INNER JOIN IrsFormData1098t frm On r.Id = frm.RecipientId "
            End If
			If formType = "1099-G" Then
				retval = retval & "INNER JOIN IrsFormData1099G frm On r.Id = frm.RecipientId "
			End If
			If formType = "5498" Then
                retval = retval & "INNER JOIN IrsFormData5498 frm On r.Id = frm.RecipientId "
            End If
			If formType = "1095-B" Then
				retval = retval & "INNER JOIN IrsFormData1095B frm On r.Id = frm.RecipientId "
			End If
			If formType = "1095-C" Then
                retval = retval & "INNER JOIN IrsFormData1095C frm On r.Id = frm.RecipientId "
            End If

            ' bus is the recipient's entity and supplies TIN and person names, while bus2 is the
            ' filer's entity. Both aliases are joined after frm is in place.
            retval = retval & " INNER JOIN BusinessEntity bus ON bus.Id = r.RecipientEntityId 
                    INNER JOIN BusinessEntity bus2 ON  bus2.Id = f.FilerEntityId 
                    WHERE f.id = " & filterId & " And frm.IsCorrected = 0 and frm.IsEfile = 1;"
        End If
        ' When formType is "W-2", the value set by the first branch is returned, because the
        ' second branch is skipped.
        Return retval
    End Function

    ''' <summary>
    ''' Returns one row per recipient of filerId, giving the recipient Id and a display label,
    ''' optionally filtered by the recipient entity's CompIsSelfComp flag. The result is sorted by
    ''' the column that sort names.
    ''' </summary>
    Public Shared Function GetEmployeeToExport(ByRef filerId As Integer, ByRef isExport As Integer, ByRef sort As String) As String
        ' When PersNameLast is NULL or empty, the label is TaxId-EntityName2, such as '123-Acme'.
        ' Otherwise it is TaxId-First Middle Last. A NULL middle name becomes empty, so 'Ann',
        ' NULL and 'Lee' give '123-Ann  Lee' with two spaces.
        Dim retVal As String = "Select r.Id As fid, 
                case when (bus.PersNameLast is Null or bus.PersNameLast = '') 
                then bus.TaxId || '-' || bus.EntityName2 
                else bus.TaxId || '-' || bus.PersNameFirst || ' ' || IFNULL(bus.PersNameMiddle, '') || ' ' || bus.PersNameLast end 
                as TaxIdAndEntityName from Recipient r INNER JOIN Filer f on r.FilerId = f.id "

        ' Concatenating with NULL yields NULL in SQL. So if PersNameFirst is NULL on the name
        ' path, or EntityName2 is NULL on the company path, the whole label is NULL.
        retVal = retVal & " INNER JOIN BusinessEntity bus ON bus.Id = r.RecipientEntityId WHERE f.id = " & filerId

        ' As in GetPayersToExport, values other than 0 and 1 add no filter, and every recipient of
        ' the filer is returned.
        If isExport = 0 Then
            retVal = retVal & " And bus.CompIsSelfComp = 0 "
        End If
        If isExport = 1 Then
            retVal = retVal & " AND bus.CompIsSelfComp = 1 "
        End If

        ' Only the four listed labels change the order. Any other value, including an empty
        ' string, falls through to the TaxId ordering that "TIN" also gives.
        If sort = "TIN" Then
            retVal = retVal & " ORDER BY bus.TaxId"
        ElseIf sort = "First Name" Then
            retVal = retVal & " ORDER BY bus.PersNameFirst"
        ElseIf sort = "Last Name" Then
            retVal = retVal & " ORDER BY bus.PersNameLast"
        ElseIf sort = "Company Name" Then
            retVal = retVal & " ORDER BY bus.EntityName2"
        Else
            retVal = retVal & " ORDER BY bus.TaxId"
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' filerId is compared with Filer.Id, so it yields one row per recipient of
    ''' that filer. PName joins EntityName1 and EntityName2 with a space, so 'Acme' and 'Inc' give
    ''' 'Acme Inc'. A NULL in either part makes PName NULL. The aliases PId, PName, RFIN, RName1 and
    ''' RName2 are the names the TempExportPayer queries above read.
    ''' </summary>
    Public Shared Function CollectRecipientsOfPayerToExport(filerId As Integer) As String
        ' FormType is the fixed label 'Payers_Recipients', and both phone extensions are always
        ' empty strings. The first column, rbus.Id, is the recipient's BusinessEntity Id, not the
        ' Recipient row Id.
        Return "SELECT rbus.Id, pbus.Id as PId, 'Payers_Recipients' as FormType, pbus.TaxId as PFIN, 
                pbus.EntityName1 || ' ' || pbus.EntityName2 as PName, 
	            pbus.AddressStreetLine1 as PAddress1, pbus.AddressStreetLine2 as PAddress2, 
	            pbus.AddressCity as PCity, pbus.AddressStateOrProvince as PState, 
	            pbus.AddressPostalCode as PZip, pbus.Phone as PPhone, '' as PPhoneExt, rbus.TaxId as RFIN, 
       	        rbus.PersNameFirst as RName1, rbus.PersNameLast as RName2, rbus.EMail as REmail, 
	            rbus.AddressStreetLine1 as RAddress1, rbus.AddressStreetLine2 as RAddress2, 
	            rbus.AddressCity as RCity, rbus.addressStateOrProvince as RState, 
	            rbus.AddressCountryCode as RCountry, rbus.AddressPostalCode as RZip, rbus.Phone as RPhone, 
       	        '' as RPhoneExt, rbus.ControlId as RAccountNo, rbus.EntityName2 as RcompName  
                FROM BusinessEntity rbus INNER JOIN
                         Recipient r ON r.RecipientEntityId = rbus.id INNER JOIN
                         Filer f ON r.FilerId = f.Id INNER JOIN
                         BusinessEntity pbus ON f.FilerEntityId = pbus.Id    
                         WHERE f.id = " & filerId
    End Function

    ''' <summary>
    ''' Same columns as CollectRecipientsOfPayerToExport, but recipientId is compared with Recipient.Id,
    ''' so it selects by recipient rather than by filer.
    ''' </summary>
    Public Shared Function CollectRecipientsToExport(recipientId As Integer) As String
        ' The joins and select list are copied from CollectRecipientsOfPayerToExport, so a column
        ' added to one must also be added to the other for their rows to keep the same shape. One
        ' recipient id gives at most one row.
        Return "SELECT rbus.Id, pbus.Id as PId, 'Payers_Recipients' as FormType, pbus.TaxId as PFIN, 
                pbus.EntityName1 || ' ' || pbus.EntityName2 as PName, 
	            pbus.AddressStreetLine1 as PAddress1, pbus.AddressStreetLine2 as PAddress2, 
	            pbus.AddressCity as PCity, pbus.AddressStateOrProvince as PState, 
	            pbus.AddressPostalCode as PZip, pbus.Phone as PPhone, '' as PPhoneExt, rbus.TaxId as RFIN, 
       	        rbus.PersNameFirst as RName1, rbus.PersNameLast as RName2, rbus.EMail as REmail, 
	            rbus.AddressStreetLine1 as RAddress1, rbus.AddressStreetLine2 as RAddress2, 
	            rbus.AddressCity as RCity, rbus.addressStateOrProvince as RState, 
	            rbus.AddressCountryCode as RCountry, rbus.AddressPostalCode as RZip, rbus.Phone as RPhone, 
       	        '' as RPhoneExt, rbus.ControlId as RAccountNo, rbus.EntityName2 as RcompName  
                FROM BusinessEntity rbus INNER JOIN
                         Recipient r ON r.RecipientEntityId = rbus.id INNER JOIN
                         Filer f ON r.FilerId = f.Id INNER JOIN
                         BusinessEntity pbus ON f.FilerEntityId = pbus.Id    
                         WHERE r.id = " & recipientId
    End Function

    ''' <summary>
    ''' id is the Id of the form row in the chosen table, not a recipient or filer id. An unlisted
    ''' formType leaves tableName empty, and the statement then names no table.
    ''' </summary>
    Public Shared Function UpdateFormToEfile(ByRef formType As String, ByRef id As Integer, ByRef isEfile As Integer, ByRef filerId As Integer) As String
        ' tableName keeps a trailing space so that " SET" still follows it correctly. The value of
        ' isEfile is written as given, so the flag that GetPayerByFormType and
        ' GetEmployeeEfileByFilter test is set to exactly that number.
        Dim tableName As String = String.Empty
        Select Case formType
            Case "W-2"
                tableName = "IrsFormDataW2 "
            Case "1099-MISC"
                tableName = "IrsFormData1099Misc "
            Case "1099-NEC"
                tableName = "IrsFormData1099Nec "
            Case "1099-DIV"
                tableName = "IrsFormData1099Div "
            Case "1099-INT"
                tableName = "IrsFormData1099Int "
            Case "1099-B"
                tableName = "IrsFormData1099B "
            Case "1099-C"
                tableName = "IrsFormData1099C "
            Case "1099-R"
                tableName = "IrsFormData1099R "
            Case "1099-S"
                tableName = "IrsFormData1099S "
            Case "1098"
                tableName = "IrsFormData1098 "
            ' 1098-E has a table here but no join in GetPayerByFormType or
            ' GetEmployeeEfileByFilter. So rows this marks are not listed by those two queries.
            Case "1098-E"
                tableName = "IrsFormData1098E "
            Case "1098-T"
                tableName = "IrsFormData1098T "
			Case "1099-G"
				tableName = "IrsFormData1099G "
			Case "5498"
                tableName = "IrsFormData5498 "
			Case "1095-B"
				tableName = "IrsFormData1095B "
			Case "1095-C"
                tableName = "IrsFormData1095C "

		End Select
        ' No semicolon is appended, so the caller runs the statement alone.
        Return "Update " & tableName & " SET IsEfile = " & isEfile & " WHERE Id = " & id
    End Function

    ''' <summary>
    ''' Writes the CompIsSelfComp flag that GetPayersToExport, GetRecipientsOfPayersToExport,
    ''' GetSinglePayerToExport and GetEmployeeToExport filter on. id is a BusinessEntity Id, such as
    ''' the one GetSinglePayerToExport returns, not a Filer or Recipient Id.
    ''' </summary>
    Public Shared Function UpdateBusinessEntityExport(ByRef id As Integer, ByRef isExport As Integer) As String
        Return "Update BusinessEntity SET CompIsSelfComp = " & isExport & " WHERE Id = " & id
    End Function

    ''' <summary>
    ''' Removes every TempExportPayer row with this Id. GetExportedRecipientList groups on the same
    ''' Id, so one call clears what that list shows as a single row.
    ''' </summary>
    Public Shared Function DeleteTempExportData(ByRef id As Integer) As String
        Return "DELETE FROM TempExportPayer WHERE Id = " & id
    End Function

    ''' <summary>
    ''' Creates the FilingDeadlines table only if it is absent. Calling this again keeps the
    ''' existing table and its rows, and it does not change the columns of an older table.
    ''' </summary>
    Public Shared Function CreateFilingDeadlineTable() As String
        ' The deadline columns are declared as short VARCHARs, so dates are stored as text.
        ' AUTOINCREMENT stops the Id of a deleted row from being handed out again.
        Return "CREATE TABLE IF NOT EXISTS FilingDeadlines (
                Id               INTEGER      PRIMARY KEY AUTOINCREMENT NOT NULL,
                FormType         VARCHAR (20),
                RecipientCopy    VARCHAR (25),
                PaperFiling      VARCHAR (25),
                ElectronicFiling VARCHAR (25),
                SoftwareVersion  VARCHAR (25));"
    End Function

End Class
