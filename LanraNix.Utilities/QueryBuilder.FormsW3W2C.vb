' Builds SQLite statement text for printing one filer's W-3 totals, plus a script that adds
' columns to the W-2c table; the functions build strings and run nothing. GetW3DataForPrint
' returns one statement that joins the filer's summed W-2 money fields, the summed lettered-code
' amounts and flags, and any TempW3 row into a single result row. GetW3TaxStatesForPrinting
' returns state and local totals for the same filer, either for one state or for all states. Filer
' ids are concatenated as integers, and every string argument has its single quotes doubled before
' it is spliced into the SQL.
Imports System.Data.SQLite
Imports System.Text.RegularExpressions

Partial Public Class QueryBuilder
    Shared Function GetW3DataForPrint(ByRef filerId As Integer, ByRef statecode As String, ByRef stateid As String) As String
        ' The outer select joins three parts by filer Id: sw2 (money totals), sw2codes (code
        ' totals and W-2 count) and TempW3. The ByRef arguments are only read, never reassigned.
        ' statecode must not be Nothing, because its Length is read before any other check.
        Dim sqlQuery As String = "select sw2.*, w3.*, sw2codes.SumCodeAmt, sw2codes.W2Num AS W2number, sw2codes.HasCode 
            from (select f.Id, f.TaxId, f.name1, f.name2, f.address1, f.address2, 
            f.city, f.state, f.CountryCode, f.zip, f.Type, f.Kind, f.Phone, f.contactname, f.CompContactEmail, f.EmployerFaxNum, "

        ' Only a two-character code adds the constant StateCode and StateId columns. Any other
        ' length, such as "X", leaves those columns out of the result, so callers must not expect
        ' them then.
        If statecode.Length = 2 Then
            ' Doubling quotes keeps a value like O'X as one SQL literal, 'O''X', instead of ending
            ' the string early.
            sqlQuery += "'" & Replace(statecode, "'", "''") & "' as StateCode, '" & Replace(stateid, "'", "''") & "' as StateId, "
        End If

        ' State and local columns add slot 1 and slot 2 of each W-2. For example, AmtStateWages1 =
        ' 500 and AmtStateWages2 = 300 give SumStateWages = 800. SQLite's SUM ignores NULLs, but
        ' adding two sums yields NULL if either whole column is NULL for the group.
        sqlQuery += "SUM(w2.Wages) as SumWages, 
                SUM(w2.FEDTX_WH) as SumFedIncomeTWH, 
                SUM(w2.SS_WAGES) as SumSSWages, 
                SUM(w2.SSTX_WH) as SumSSTWH, 
                SUM(w2.MED_WAGES) as SumMedicareWagesTips, 
                SUM(w2.MEDTX_WH) as SumMedicareTWH, 
                SUM(w2.SS_TIPS) as SumSSTips, 
                SUM(w2.ALLOC_TIPS) as SumAllocatedTips, 
                SUM(w2.DEP_BENF) as SumDependentCareBenefits, 
                SUM(w2.NON_PLAN) as SumNonqualifiedPlans, 
                SUM(w2.AmtStateIncome1) + SUM(w2.AmtStateIncome2) as SumStateIncome, 
                SUM(w2.AmtStateWages1) + SUM(w2.AmtStateWages2) as SumStateWages, 
                SUM(w2.AmtLocalWages1) + SUM(w2.AmtLocalWages2) as SumLocalWages, 
                SUM(w2.AmtLocalIncome1) + SUM(w2.AmtLocalIncome2) as SumLocalincome     
                from vwFilers f inner join Recipient r on f.Id = r.FilerId 
                inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID where f.Id = " & filerId

        ' This filter keeps W-2s whose first or second state slot matches. It is repeated at the
        ' code subquery below so both totals are computed over the same set of W-2s.
        If statecode.Length = 2 Then
            sqlQuery += " And (w2.StateCode1 = '" & Replace(statecode, "'", "''") & "' or w2.StateCode2 = '" & Replace(statecode, "'", "''") & "') "
        End If

        ' Grouping by the filer columns collapses every matching W-2 into one sw2 row per filer.
        sqlQuery += " group by f.Id, f.TaxId, f.name1, f.name2, f.address1, f.address2, f.city, f.state, f.zip, f.Type, f.Kind, 
                f.Phone, f.contactname, f.CompContactEmail, f.EmployerFaxNum) sw2 
                inner join (select f.Id, SUM(c.D) + SUM(c.E) + SUM(c.F) + SUM(c.G) + SUM(c.H) + SUM(c.S) + SUM(c.Y) + SUM(c.AA) + SUM(c.BB) + SUM(c.EE) as SumCodeAmt, 
                SUM(c.HasD) + SUM(c.HasE) + SUM(c.HasF) + SUM(c.HasG) + SUM(c.HasH) + SUM(c.HasS) + SUM(c.HasY) + SUM(c.HasAA) + SUM(c.HasBB) + SUM(c.HasEE) as HasCode, 
                Count(*) as W2Num from Filer f inner join (select f.Id as fId, w2.PersId, 
                MAX(case w2.CodeA when 'D' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'D' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'D' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'D' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'D',
                MAX(case w2.CodeA when 'E' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'E' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'E' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'E' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'E',
                MAX(case w2.CodeA when 'F' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'F' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'F' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'F' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'F',
                MAX(case w2.CodeA when 'G' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'G' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'G' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'G' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'G',
                MAX(case w2.CodeA when 'H' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'H' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'H' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'H' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'H',
                MAX(case w2.CodeA when 'S' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'S' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'S' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'S' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'S',
                MAX(case w2.CodeA when 'Y' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'Y' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'Y' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'Y' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'Y',
                MAX(case w2.CodeA when 'AA' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'AA' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'AA' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'AA' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'AA',
                MAX(case w2.CodeA when 'BB' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'BB' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'BB' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'BB' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'BB',
                MAX(case w2.CodeA when 'EE' then Printf(" & DecimalString & ", W2.AmtA) else 0 end) + 
                MAX(case w2.CodeB when 'EE' then Printf(" & DecimalString & ", W2.AmtB) else 0 end) +
                MAX(case w2.CodeC when 'EE' then Printf(" & DecimalString & ", W2.AmtC) else 0 end) +
                MAX(case w2.CodeD when 'EE' then Printf(" & DecimalString & ", W2.AmtD) else 0 end) as 'EE',
                MAX(case w2.CodeA when 'D' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'D' then 1 else 0 end) +
                MAX(case w2.CodeC when 'D' then 1 else 0 end) +
                MAX(case w2.CodeD when 'D' then 1 else 0 end) as 'HasD',
                MAX(case w2.CodeA when 'E' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'E' then 1 else 0 end) +
                MAX(case w2.CodeC when 'E' then 1 else 0 end) +
                MAX(case w2.CodeD when 'E' then 1 else 0 end) as 'HasE',
                MAX(case w2.CodeA when 'F' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'F' then 1 else 0 end) +
                MAX(case w2.CodeC when 'F' then 1 else 0 end) +
                MAX(case w2.CodeD when 'F' then 1 else 0 end) as 'HasF',
                MAX(case w2.CodeA when 'G' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'G' then 1 else 0 end) +
                MAX(case w2.CodeC when 'G' then 1 else 0 end) +
                MAX(case w2.CodeD when 'G' then 1 else 0 end) as 'HasG',
                MAX(case w2.CodeA when 'H' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'H' then 1 else 0 end) +
                MAX(case w2.CodeC when 'H' then 1 else 0 end) +
                MAX(case w2.CodeD when 'H' then 1 else 0 end) as 'HasH',
                MAX(case w2.CodeA when 'S' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'S' then 1 else 0 end) +
                MAX(case w2.CodeC when 'S' then 1 else 0 end) +
                MAX(case w2.CodeD when 'S' then 1 else 0 end) as 'HasS',
                MAX(case w2.CodeA when 'Y' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'Y' then 1 else 0 end) +
                MAX(case w2.CodeC when 'Y' then 1 else 0 end) +
                MAX(case w2.CodeD when 'Y' then 1 else 0 end) as 'HasY',
                MAX(case w2.CodeA when 'AA' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'AA' then 1 else 0 end) +
                MAX(case w2.CodeC when 'AA' then 1 else 0 end) +
                MAX(case w2.CodeD when 'AA' then 1 else 0 end) as 'HasAA',
                MAX(case w2.CodeA when 'BB' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'BB' then 1 else 0 end) +
                MAX(case w2.CodeC when 'BB' then 1 else 0 end) +
                MAX(case w2.CodeD when 'BB' then 1 else 0 end) as 'HasBB',
                MAX(case w2.CodeA when 'EE' then 1 else 0 end) + 
                MAX(case w2.CodeB when 'EE' then 1 else 0 end) +
                MAX(case w2.CodeC when 'EE' then 1 else 0 end) +
                MAX(case w2.CodeD when 'EE' then 1 else 0 end) as 'HasEE'
                from vwFilers f inner join Recipient r on f.Id = r.FilerId 
                inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID where f.Id = " & filerId

        ' Same state filter as the money subquery. If it were dropped here, the code totals and
        ' W2Num would count W-2s from other states while the wage totals did not.
        If statecode.Length = 2 Then
            sqlQuery += " And (w2.StateCode1 = '" & Replace(statecode, "'", "''") & "' or w2.StateCode2 = '" & Replace(statecode, "'", "''") & "') "
        End If

        ' The inner group has one row per filer, PERSID and ID_CLIENT. Within it, each code column
        ' adds the four slots, each taken through MAX of a CASE. For example, CodeA = 'D' with
        ' AmtA = 100 and CodeC = 'D' with AmtC = 50 give D = 150 and HasD = 2. Grouping again by
        ' filer sums these into SumCodeAmt and HasCode, and Count(*) becomes W2Num. The left join
        ' keeps the row when TempW3 has no entry, leaving the w3 columns NULL.
        sqlQuery += " group by f.Id, w2.PERSID, w2.ID_CLIENT) c on f.Id = c.fId group by f.Id) sw2codes on sw2.Id = sw2codes.Id 
                    left join TempW3 w3 on sw2.Id = w3.FilerId;"

        Return sqlQuery
    End Function

    Shared Function GetW3TaxStatesForPrinting(ByRef filerId As Integer, ByRef statecode As String, ByRef stateid As String) As String
        Dim sqlQuery As String

        ' The value "X" selects the all-states branch. Any other value, including an empty string,
        ' is treated as one specific state code.
        If statecode <> "X" Then
            ' The CTE stacks slot 1 and slot 2 with UNION ALL, so a W-2 whose two slots both match
            ' the state adds both amounts. The slot-2 half reads IrsFormDataW2 directly and keeps
            ' only rows with IsFinished = 1.
            sqlQuery = "with w2states as (select w2.StateCode1 as StateCode, w2.StateId1 as StateId, w2.AmtStateWages1 as StateWages, 
            w2.AmtStateIncome1 as StateIncome, w2.AmtLocalWages1 as LocalWages, w2.AmtLocalIncome1 as LocalIncome 
            from vwFilers f inner join Recipient r on r.FilerId = f.Id inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID 
            where f.Id = " & filerId & " and w2.StateCode1 = '" & Replace(statecode, "'", "''") & "' 
            union all
            select w2.StateCode2 as StateCode, w2.StateId2 as StateId, w2.AmtStateWages2 as StateWages, 
            w2.AmtStateIncome2 as StateIncome, w2.AmtLocalWages2 as LocalWages, w2.AmtLocalIncome2 as LocalIncome 
            from Filer f inner join Recipient r on r.FilerId = f.Id inner join IrsFormDataW2 w2 on r.Id = w2.RecipientId 
            where f.Id = " & filerId & " and w2.StateCode2 = '" & Replace(statecode, "'", "''") & "' and w2.IsFinished = 1) 
            select " & filerId & " as Id, '" & Replace(statecode, "'", "''") & "' as StateCode, '" & Replace(stateid, "'", "''") & "' as StateId, SUM(StateWages) as StateWagesTotal, 
            SUM(StateIncome) as StateIncomeTotal, SUM(LocalWages) as LocalWagesTotal, SUM(LocalIncome) as LocalIncomeTotal from w2states
            where StateCode = '" & Replace(statecode, "'", "''") & "';"

        Else
            ' In the all-states branch, both halves read the W-2 view with no state filter. Every
            ' slot of every W-2 for the filer is therefore added, and StateCode is returned as the
            ' literal 'X'. Because the select aggregates with no GROUP BY, SQLite returns one row
            ' even when there are no W-2s, with NULL totals.
            sqlQuery = "with w2states as (select w2.StateCode1 as StateCode, w2.StateId1 as StateId, w2.AmtStateWages1 as StateWages, 
            w2.AmtStateIncome1 as StateIncome, w2.AmtLocalWages1 as LocalWages, w2.AmtLocalIncome1 as LocalIncome 
            from vwFilers f inner join Recipient r on r.FilerId = f.Id inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID 
            where f.Id = " & filerId & "  
            union all
            select w2.StateCode2 as StateCode, w2.StateId2 as StateId, w2.AmtStateWages2 as StateWages, 
            w2.AmtStateIncome2 as StateIncome, w2.AmtLocalWages2 as LocalWages, w2.AmtLocalIncome2 as LocalIncome 
            from Filer f inner join Recipient r on r.FilerId = f.Id inner join viewFormW2PerRecipientPerFiler w2 on r.Id = w2.PERSID 
            where f.Id = " & filerId & ") 
            select " & filerId & " as Id, 'X' as StateCode, '" & "" & "' as StateId, SUM(StateWages) as StateWagesTotal, 
            SUM(StateIncome) as StateIncomeTotal, SUM(LocalWages) as LocalWagesTotal, SUM(LocalIncome) as LocalIncomeTotal from w2states;"

        End If

        ' Only the SQL text is returned; the Id, StateCode and StateId columns in the result come
        ' from the arguments, not from stored rows.
        Return sqlQuery
    End Function

    ''' <summary>
    ''' Returns a migration script that adds four VARCHAR(3) columns inside one transaction, so they
    ''' are committed together. SQLite rejects adding a column that already exists, so the script
    ''' should run only against a table that lacks these columns.
    ''' </summary>
    Shared Function AddNewFieldsToTableW2C() As String
        Return "BEGIN TRANSACTION;
                ALTER TABLE IrsFormDataW2c ADD COLUMN TTOC1Reported VARCHAR (3);
                ALTER TABLE IrsFormDataW2c ADD COLUMN TTOC1Correct VARCHAR (3);
                ALTER TABLE IrsFormDataW2c ADD COLUMN TTOC2Reported VARCHAR (3);
                ALTER TABLE IrsFormDataW2c ADD COLUMN TTOC2Correct VARCHAR (3);
               COMMIT;"
    End Function

End Class
