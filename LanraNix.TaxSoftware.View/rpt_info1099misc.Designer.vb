<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpt_info1099misc
    Inherits DevExpress.XtraReports.UI.XtraReport

    Public Sub New()
        InitializeComponent()
    End Sub

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents SqlDataSource1 As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents GroupHeaderBand1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupFooterBand1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents Textbox14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RENTS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ROYALTY As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents R_SSN As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ACCT_NO As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents OTHER_INC As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FEDTX_WH As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox151 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FISH_BOAT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents R_NAME2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents MED_PMTS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox166 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox153 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents SUB_PMTS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox154 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents CROP_INS As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ATTORNEYPAID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FishPurchased As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox37 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PERSID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ID_CLIENT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox32 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Deferral409A As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Income409A As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents STATETX1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents STATETX2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox156 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox157 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox178 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents IsStateFiling1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox179 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents IsStateFiling2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox155 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Textbox36 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents STATEINC1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents STATEINC2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Line3 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents Rectangle1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents Line1 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TxtTitle2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents P_NAME As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FEDERALID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents Line2 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents txtDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TxtTitle As DevExpress.XtraReports.UI.XRLabel
End Class
