Imports Xunit

Public Class QueryBuilderTests

    ''' <summary>
    ''' Text containing a semicolon and a SQL comment must make every 1096 builder throw
    ''' ArgumentException.
    ''' </summary>
    <Theory>
    <InlineData("Is1099Misc = 1; DROP TABLE Filer; --")>
    Public Sub FormNameThatIsNotAWordIsRejected(taxForm As String)
        Assert.Throws(Of ArgumentException)(Function() QueryBuilder.Create1096(taxForm))
        Assert.Throws(Of ArgumentException)(Function() QueryBuilder.Update1096(taxForm))
        Assert.Throws(Of ArgumentException)(Function() QueryBuilder.DeleteTax1096(1, taxForm))
        Assert.Throws(Of ArgumentException)(Function() QueryBuilder.Get1096DataForPrint(1, taxForm, 0, 2))
        ' A plain word is still accepted and ends up verbatim in the generated SQL.
        Assert.Contains("Is1099Misc = 1", QueryBuilder.DeleteTax1096(1, "Is1099Misc"))
    End Sub

    <Fact>
    Public Sub TotalsViewsCarryThePrintfFormat()
        ' Reflection collects every public method named ModifyView…Totals.
        Dim totals = GetType(QueryBuilder).GetMethods().Where(Function(m) m.Name.StartsWith("ModifyView") AndAlso m.Name.EndsWith("Totals")).ToList()
        ' This guard makes sure the loop below actually checks at least one method.
        Assert.NotEmpty(totals)
        For Each m In totals
            Dim sql = CStr(m.Invoke(Nothing, Nothing))
            ' Spaces are removed so that a Printf with an empty first argument is caught whatever
            ' the spacing.
            Assert.DoesNotContain("Printf(,", sql.Replace(" ", ""))
            Assert.Contains("Printf('%.2f', SUM(", sql)
        Next
        ' The 1099-S digital asset total uses ten decimals instead of two.
        Assert.Contains("Printf('%.10f', SUM(s99.DigitalAssetNumber)", QueryBuilder.ModifyViewTotals1099S())
    End Sub

End Class
