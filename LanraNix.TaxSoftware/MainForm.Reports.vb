Imports DevExpress.XtraReports.UI
Imports LanraNix.TaxSoftware.View

''' <summary>
''' The Reports group of the main window: one button per report, each showing the report with the
''' rows of the filer chosen (the lists of its finished forms, or its totals).
''' </summary>
Partial Public Class MainForm

    ''' <summary>Each report's button text, the report, and the column of its rows holding the filer's Id.</summary>
    Private Shared ReadOnly ReportChoices As (Text As String, Create As Func(Of XtraReport), FilerColumn As String)() = {
        ("1099-MISC forms", Function() New rpt_info1099misc(), "COMPFEDID"),
        ("1099-S forms", Function() New rpt_info1099s(), "COMPFEDID"),
        ("1099-S totals", Function() New rpt_info1099Stotals(), "Id"),
        ("1099-NEC totals", Function() New rpt_info1099NECtotals(), "Id")}

    Private Sub AddReportButtons()
        For Each choice In ReportChoices
            Dim reportButton As New Button With {.Text = choice.Text, .AutoSize = True}
            AddHandler reportButton.Click, Sub() ShowReport(choice.Create(), choice.FilerColumn)
            pnlReports.Controls.Add(reportButton)
        Next
    End Sub

    Private Sub ShowReport(report As XtraReport, filerColumn As String)
        report.FilterString = "[" & filerColumn & "] = " & SelectedFilerId
        report.ShowPreview()
    End Sub

End Class
