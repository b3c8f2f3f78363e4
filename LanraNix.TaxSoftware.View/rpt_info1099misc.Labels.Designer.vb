Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraReports.UI

Partial Class rpt_info1099misc
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents CashTips As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents OverTime As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents TTOC2 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents TTOC1 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
End Class
