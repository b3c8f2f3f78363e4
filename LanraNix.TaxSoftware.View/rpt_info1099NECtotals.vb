Imports DevExpress.XtraReports.UI

''' <summary>
''' A report laid out entirely in InitializeComponent; each value label reads a data column by name
''' inside a BeforePrint expression string, so a renamed column must also be renamed in that string.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rpt_info1099NECtotals
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are Nothing until InitializeComponent has run, so nothing may touch them before
    ''' this call.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the designer.
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' DataSetReports is created into components, so disposing components here also releases
        ' the data source.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ShapeLine1 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim ShapeLine2 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpt_info1099NECtotals))
        Me.TopMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.Tablix1 = New DevExpress.XtraReports.UI.DetailBand()
        Me.Details_table = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Rectangle1 = New DevExpress.XtraReports.UI.XRPanel()
        Me.Textbox29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PARACHUTE = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FEDERALID = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.NonECompensation = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.CountOfCOMPFEDID = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FEDTX_WH = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.STATETX1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.STATETX2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.STATEINC1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.STATEINC2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line4 = New DevExpress.XtraReports.UI.XRShape()
        Me.PageHeaderBand1 = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.TxtTitle = New DevExpress.XtraReports.UI.XRLabel()
        Me.txtDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line2 = New DevExpress.XtraReports.UI.XRShape()
        Me.PageFooterBand1 = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.DataSetReports = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.OverTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.CashTips = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.Details_table, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TopMarginBand1
        '
        Me.TopMarginBand1.HeightF = 50.0!
        Me.TopMarginBand1.Name = "TopMarginBand1"
        '
        'BottomMarginBand1
        '
        Me.BottomMarginBand1.HeightF = 50.0!
        Me.BottomMarginBand1.Name = "BottomMarginBand1"
        '
        'Tablix1
        '
        Me.Tablix1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Details_table})
        Me.Tablix1.HeightF = 317.3075!
        Me.Tablix1.KeepTogether = True
        Me.Tablix1.MultiColumn.ColumnSpacing = 50.0!
        Me.Tablix1.Name = "Tablix1"
        Me.Tablix1.PageBreak = DevExpress.XtraReports.UI.PageBreak.AfterBand
        '
        'Details_table
        '
        Me.Details_table.LocationFloat = New DevExpress.Utils.PointFloat(15.00001!, 0!)
        Me.Details_table.Name = "Details_table"
        Me.Details_table.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.Details_table.SizeF = New System.Drawing.SizeF(724.9999!, 307.3075!)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Rectangle1})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Weight = 1.0R
        '
        'Rectangle1
        '
        Me.Rectangle1.BorderColor = System.Drawing.Color.Black
        Me.Rectangle1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Rectangle1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Rectangle1.BorderWidth = 1.0!
        Me.Rectangle1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel3, Me.XrLabel2, Me.OverTime, Me.CashTips, Me.Textbox29, Me.PARACHUTE, Me.Textbox5, Me.FEDERALID, Me.Textbox4, Me.Textbox20, Me.NonECompensation, Me.Textbox8, Me.CountOfCOMPFEDID, Me.Textbox21, Me.FEDTX_WH, Me.Textbox22, Me.STATETX1, Me.STATETX2, Me.Textbox24, Me.STATEINC1, Me.STATEINC2, Me.Line4})
        Me.Rectangle1.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.Rectangle1.Name = "Rectangle1"
        Me.Rectangle1.SizeF = New System.Drawing.SizeF(714.9999!, 297.3074!)
        '
        'Textbox29
        '
        Me.Textbox29.BorderColor = System.Drawing.Color.Black
        Me.Textbox29.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox29.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Textbox29.BorderWidth = 1.0!
        Me.Textbox29.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox29.KeepTogether = True
        Me.Textbox29.LocationFloat = New DevExpress.Utils.PointFloat(278.53!, 153.0!)
        Me.Textbox29.Multiline = True
        Me.Textbox29.Name = "Textbox29"
        Me.Textbox29.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox29.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox29.StylePriority.UseTextAlignment = False
        Me.Textbox29.Text = "Box 3: Excess golden parachute payments  "
        Me.Textbox29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'PARACHUTE
        '
        Me.PARACHUTE.BorderColor = System.Drawing.Color.Black
        Me.PARACHUTE.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.PARACHUTE.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.PARACHUTE.BorderWidth = 1.0!
        Me.PARACHUTE.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([GoldenParachute] > 0, [GoldenParachute], ''))")})
        Me.PARACHUTE.KeepTogether = True
        Me.PARACHUTE.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 153.0!)
        Me.PARACHUTE.Multiline = True
        Me.PARACHUTE.Name = "PARACHUTE"
        Me.PARACHUTE.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.PARACHUTE.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.PARACHUTE.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.PARACHUTE.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox5
        '
        Me.Textbox5.BorderColor = System.Drawing.Color.Black
        Me.Textbox5.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox5.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Textbox5.BorderWidth = 1.0!
        Me.Textbox5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Trim([P_NAME] + ' ' + [P_NAME2])")})
        Me.Textbox5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Textbox5.KeepTogether = True
        Me.Textbox5.LocationFloat = New DevExpress.Utils.PointFloat(155.0!, 5.0!)
        Me.Textbox5.Multiline = True
        Me.Textbox5.Name = "Textbox5"
        Me.Textbox5.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox5.SizeF = New System.Drawing.SizeF(400.0!, 25.0!)
        Me.Textbox5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'FEDERALID
        '
        Me.FEDERALID.BorderColor = System.Drawing.Color.Black
        Me.FEDERALID.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.FEDERALID.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.FEDERALID.BorderWidth = 1.0!
        Me.FEDERALID.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FEDERALID]")})
        Me.FEDERALID.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FEDERALID.KeepTogether = True
        Me.FEDERALID.LocationFloat = New DevExpress.Utils.PointFloat(155.0!, 33.0!)
        Me.FEDERALID.Multiline = True
        Me.FEDERALID.Name = "FEDERALID"
        Me.FEDERALID.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.FEDERALID.SizeF = New System.Drawing.SizeF(400.0!, 25.0!)
        Me.FEDERALID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'Textbox4
        '
        Me.Textbox4.BorderColor = System.Drawing.Color.Black
        Me.Textbox4.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox4.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Textbox4.BorderWidth = 1.0!
        Me.Textbox4.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Textbox4.KeepTogether = True
        Me.Textbox4.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 77.16!)
        Me.Textbox4.Multiline = True
        Me.Textbox4.Name = "Textbox4"
        Me.Textbox4.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox4.SizeF = New System.Drawing.SizeF(178.12!, 25.0!)
        Me.Textbox4.Text = "1099-NEC  (2026) "
        Me.Textbox4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Textbox20
        '
        Me.Textbox20.BorderColor = System.Drawing.Color.Black
        Me.Textbox20.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox20.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Textbox20.BorderWidth = 1.0!
        Me.Textbox20.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox20.KeepTogether = True
        Me.Textbox20.LocationFloat = New DevExpress.Utils.PointFloat(278.53!, 98.28!)
        Me.Textbox20.Multiline = True
        Me.Textbox20.Name = "Textbox20"
        Me.Textbox20.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox20.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox20.Text = "Box 1a: Nonemployee compensation"
        Me.Textbox20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'NonECompensation
        '
        Me.NonECompensation.BorderColor = System.Drawing.Color.Black
        Me.NonECompensation.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.NonECompensation.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.NonECompensation.BorderWidth = 1.0!
        Me.NonECompensation.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([NonECompensation] <> 0, [NonECompensation], ''))")})
        Me.NonECompensation.KeepTogether = True
        Me.NonECompensation.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 98.28!)
        Me.NonECompensation.Name = "NonECompensation"
        Me.NonECompensation.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.NonECompensation.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.NonECompensation.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.NonECompensation.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox8
        '
        Me.Textbox8.BorderColor = System.Drawing.Color.Black
        Me.Textbox8.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox8.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Textbox8.BorderWidth = 1.0!
        Me.Textbox8.Font = New System.Drawing.Font("Arial", 11.0!)
        Me.Textbox8.KeepTogether = True
        Me.Textbox8.LocationFloat = New DevExpress.Utils.PointFloat(40.0!, 104.25!)
        Me.Textbox8.Multiline = True
        Me.Textbox8.Name = "Textbox8"
        Me.Textbox8.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox8.SizeF = New System.Drawing.SizeF(110.42!, 25.0!)
        Me.Textbox8.Text = "Form(s) Filed:"
        Me.Textbox8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'CountOfCOMPFEDID
        '
        Me.CountOfCOMPFEDID.BorderColor = System.Drawing.Color.Black
        Me.CountOfCOMPFEDID.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.CountOfCOMPFEDID.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.CountOfCOMPFEDID.BorderWidth = 1.0!
        Me.CountOfCOMPFEDID.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[CountOfCOMPFEDID]")})
        Me.CountOfCOMPFEDID.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.CountOfCOMPFEDID.KeepTogether = True
        Me.CountOfCOMPFEDID.LocationFloat = New DevExpress.Utils.PointFloat(151.0!, 104.25!)
        Me.CountOfCOMPFEDID.Multiline = True
        Me.CountOfCOMPFEDID.Name = "CountOfCOMPFEDID"
        Me.CountOfCOMPFEDID.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.CountOfCOMPFEDID.SizeF = New System.Drawing.SizeF(100.0!, 25.0!)
        Me.CountOfCOMPFEDID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.CountOfCOMPFEDID.TextFormatString = "{0:#,0;(#,0)}"
        '
        'Textbox21
        '
        Me.Textbox21.BorderColor = System.Drawing.Color.Black
        Me.Textbox21.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox21.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Textbox21.BorderWidth = 1.0!
        Me.Textbox21.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox21.KeepTogether = True
        Me.Textbox21.LocationFloat = New DevExpress.Utils.PointFloat(278.53!, 171.5!)
        Me.Textbox21.Multiline = True
        Me.Textbox21.Name = "Textbox21"
        Me.Textbox21.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox21.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox21.Text = "Box 4: Federal income tax withheld"
        Me.Textbox21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'FEDTX_WH
        '
        Me.FEDTX_WH.BorderColor = System.Drawing.Color.Black
        Me.FEDTX_WH.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.FEDTX_WH.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.FEDTX_WH.BorderWidth = 1.0!
        Me.FEDTX_WH.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([FEDTX_WH] <> 0, [FEDTX_WH], ''))")})
        Me.FEDTX_WH.KeepTogether = True
        Me.FEDTX_WH.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 171.5!)
        Me.FEDTX_WH.Multiline = True
        Me.FEDTX_WH.Name = "FEDTX_WH"
        Me.FEDTX_WH.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.FEDTX_WH.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.FEDTX_WH.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.FEDTX_WH.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox22
        '
        Me.Textbox22.BorderColor = System.Drawing.Color.Black
        Me.Textbox22.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox22.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Textbox22.BorderWidth = 1.0!
        Me.Textbox22.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox22.KeepTogether = True
        Me.Textbox22.LocationFloat = New DevExpress.Utils.PointFloat(278.53!, 189.5!)
        Me.Textbox22.Multiline = True
        Me.Textbox22.Name = "Textbox22"
        Me.Textbox22.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox22.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox22.Text = "Box 5: State tax withheld"
        Me.Textbox22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'STATETX1
        '
        Me.STATETX1.BorderColor = System.Drawing.Color.Black
        Me.STATETX1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.STATETX1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.STATETX1.BorderWidth = 1.0!
        Me.STATETX1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([STATETX1] <> 0, [STATETX1], ''))")})
        Me.STATETX1.KeepTogether = True
        Me.STATETX1.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 189.5!)
        Me.STATETX1.Multiline = True
        Me.STATETX1.Name = "STATETX1"
        Me.STATETX1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.STATETX1.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.STATETX1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.STATETX1.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'STATETX2
        '
        Me.STATETX2.BorderColor = System.Drawing.Color.Black
        Me.STATETX2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.STATETX2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.STATETX2.BorderWidth = 1.0!
        Me.STATETX2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([STATETX2] <> 0, [STATETX2], ''))")})
        Me.STATETX2.KeepTogether = True
        Me.STATETX2.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 206.5!)
        Me.STATETX2.Multiline = True
        Me.STATETX2.Name = "STATETX2"
        Me.STATETX2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.STATETX2.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.STATETX2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.STATETX2.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox24
        '
        Me.Textbox24.BorderColor = System.Drawing.Color.Black
        Me.Textbox24.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox24.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Textbox24.BorderWidth = 1.0!
        Me.Textbox24.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox24.KeepTogether = True
        Me.Textbox24.LocationFloat = New DevExpress.Utils.PointFloat(278.53!, 224.0!)
        Me.Textbox24.Multiline = True
        Me.Textbox24.Name = "Textbox24"
        Me.Textbox24.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox24.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox24.Text = "Box 7: State income "
        Me.Textbox24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'STATEINC1
        '
        Me.STATEINC1.BorderColor = System.Drawing.Color.Black
        Me.STATEINC1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.STATEINC1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.STATEINC1.BorderWidth = 1.0!
        Me.STATEINC1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([STATEINC1] <> 0, [STATEINC1], ''))")})
        Me.STATEINC1.KeepTogether = True
        Me.STATEINC1.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 224.0!)
        Me.STATEINC1.Multiline = True
        Me.STATEINC1.Name = "STATEINC1"
        Me.STATEINC1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.STATEINC1.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.STATEINC1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.STATEINC1.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'STATEINC2
        '
        Me.STATEINC2.BorderColor = System.Drawing.Color.Black
        Me.STATEINC2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.STATEINC2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.STATEINC2.BorderWidth = 1.0!
        Me.STATEINC2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([STATEINC2] <> 0, [STATEINC2], ''))")})
        Me.STATEINC2.KeepTogether = True
        Me.STATEINC2.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 242.0!)
        Me.STATEINC2.Multiline = True
        Me.STATEINC2.Name = "STATEINC2"
        Me.STATEINC2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.STATEINC2.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.STATEINC2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.STATEINC2.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Line4
        '
        Me.Line4.Angle = 90
        Me.Line4.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Line4.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Line4.ForeColor = System.Drawing.Color.Black
        Me.Line4.LocationFloat = New DevExpress.Utils.PointFloat(30.0!, 265.0!)
        Me.Line4.Name = "Line4"
        Me.Line4.Shape = ShapeLine1
        Me.Line4.SizeF = New System.Drawing.SizeF(646.91!, 2.0!)
        Me.Line4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageHeaderBand1
        '
        Me.PageHeaderBand1.BorderColor = System.Drawing.Color.Black
        Me.PageHeaderBand1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.PageHeaderBand1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.PageHeaderBand1.BorderWidth = 1.0!
        Me.PageHeaderBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.TxtTitle, Me.txtDate, Me.Line2})
        Me.PageHeaderBand1.HeightF = 45.0!
        Me.PageHeaderBand1.Name = "PageHeaderBand1"
        Me.PageHeaderBand1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'TxtTitle
        '
        Me.TxtTitle.BorderColor = System.Drawing.Color.Black
        Me.TxtTitle.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.TxtTitle.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.TxtTitle.BorderWidth = 1.0!
        Me.TxtTitle.CanShrink = True
        Me.TxtTitle.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold)
        Me.TxtTitle.KeepTogether = True
        Me.TxtTitle.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 7.0!)
        Me.TxtTitle.Multiline = True
        Me.TxtTitle.Name = "TxtTitle"
        Me.TxtTitle.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.TxtTitle.SizeF = New System.Drawing.SizeF(266.67!, 30.0!)
        Me.TxtTitle.Text = "Totals Report"
        Me.TxtTitle.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'txtDate
        '
        Me.txtDate.BorderColor = System.Drawing.Color.Black
        Me.txtDate.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.txtDate.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.txtDate.BorderWidth = 1.0!
        Me.txtDate.CanShrink = True
        Me.txtDate.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Today()")})
        Me.txtDate.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtDate.KeepTogether = True
        Me.txtDate.LocationFloat = New DevExpress.Utils.PointFloat(600.0!, 10.0!)
        Me.txtDate.Multiline = True
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.txtDate.SizeF = New System.Drawing.SizeF(106.25!, 22.0!)
        Me.txtDate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.txtDate.TextFormatString = "{0:MM/dd/yyyy}"
        '
        'Line2
        '
        Me.Line2.Angle = 90
        Me.Line2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Line2.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Line2.ForeColor = System.Drawing.Color.Black
        Me.Line2.LineWidth = 2
        Me.Line2.LocationFloat = New DevExpress.Utils.PointFloat(15.0!, 40.0!)
        Me.Line2.Name = "Line2"
        Me.Line2.Shape = ShapeLine2
        Me.Line2.SizeF = New System.Drawing.SizeF(705.0!, 2.0!)
        Me.Line2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageFooterBand1
        '
        Me.PageFooterBand1.BorderColor = System.Drawing.Color.Black
        Me.PageFooterBand1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.PageFooterBand1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.PageFooterBand1.BorderWidth = 1.0!
        Me.PageFooterBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1})
        Me.PageFooterBand1.HeightF = 50.0!
        Me.PageFooterBand1.Name = "PageFooterBand1"
        Me.PageFooterBand1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 14.5!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrPageInfo1.TextFormatString = "Page {0} of {1}"
        '
        'DataSetReports
        '
        Me.DataSetReports.ConnectionName = "TaxSoftware_2025"
        Me.DataSetReports.Name = "DataSetReports"
        Me.DataSetReports.ResultSchemaSerializable = resources.GetString("DataSetReports.ResultSchemaSerializable")
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderColor = System.Drawing.Color.Black
        Me.XrLabel3.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel3.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel3.BorderWidth = 1.0!
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.XrLabel3.KeepTogether = True
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(278.53!, 135.0!)
        Me.XrLabel3.Multiline = True
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "Box 1d: Overtime compensation"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel2
        '
        Me.XrLabel2.BorderColor = System.Drawing.Color.Black
        Me.XrLabel2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel2.BorderWidth = 1.0!
        Me.XrLabel2.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.XrLabel2.KeepTogether = True
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(278.53!, 116.5!)
        Me.XrLabel2.Multiline = True
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "Box 1b: Cash tips"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'OverTime
        '
        Me.OverTime.BorderColor = System.Drawing.Color.Black
        Me.OverTime.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.OverTime.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.OverTime.BorderWidth = 1.0!
        Me.OverTime.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([OverTime] > 0, [OverTime], ''))")})
        Me.OverTime.KeepTogether = True
        Me.OverTime.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 135.0!)
        Me.OverTime.Multiline = True
        Me.OverTime.Name = "OverTime"
        Me.OverTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.OverTime.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.OverTime.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.OverTime.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'CashTips
        '
        Me.CashTips.BorderColor = System.Drawing.Color.Black
        Me.CashTips.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.CashTips.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.CashTips.BorderWidth = 1.0!
        Me.CashTips.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "ToDouble(Iif([CashTips] > 0, [CashTips], ''))")})
        Me.CashTips.KeepTogether = True
        Me.CashTips.LocationFloat = New DevExpress.Utils.PointFloat(545.24!, 116.5!)
        Me.CashTips.Multiline = True
        Me.CashTips.Name = "CashTips"
        Me.CashTips.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.CashTips.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.CashTips.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.CashTips.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'rpt_info1099NECtotals
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMarginBand1, Me.BottomMarginBand1, Me.Tablix1, Me.PageHeaderBand1, Me.PageFooterBand1})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.DataSetReports})
        Me.DisplayName = "info99nectotals"
        Me.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
        Me.Version = "21.2"
        CType(Me.Details_table, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private WithEvents TopMarginBand1 As TopMarginBand
    Private WithEvents BottomMarginBand1 As BottomMarginBand
    ''' <summary>
    ''' Each detail row is one payer; the band keeps together and breaks the page after itself, so
    ''' every payer prints on its own page.
    ''' </summary>
    Private WithEvents Tablix1 As DetailBand
    Private WithEvents Details_table As XRTable
    Private WithEvents XrTableRow1 As XRTableRow
    Private WithEvents XrTableCell1 As XRTableCell
    Private WithEvents Rectangle1 As XRPanel
    ''' <summary>
    ''' Trim drops the joining space when P_NAME2 is empty, so such a name prints without a trailing
    ''' blank.
    ''' </summary>
    Private WithEvents Textbox5 As XRLabel
    Private WithEvents FEDERALID As XRLabel
    Private WithEvents Textbox4 As XRLabel
    Private WithEvents Textbox20 As XRLabel
    ''' <summary>
    ''' Zero amounts print blank. CashTips, OverTime and PARACHUTE test &gt; 0, so their negatives
    ''' print blank too; the other amount fields test &lt;&gt; 0, so -5 shows as (5.00).
    ''' </summary>
    Private WithEvents NonECompensation As XRLabel
    Private WithEvents Textbox8 As XRLabel
    ''' <summary>
    ''' Bound without the blank-on-zero test and formatted with no decimals: 1234 prints 1,234, -3
    ''' prints (3), and 0 prints 0.
    ''' </summary>
    Private WithEvents CountOfCOMPFEDID As XRLabel
    Private WithEvents Textbox21 As XRLabel
    Private WithEvents FEDTX_WH As XRLabel
    Private WithEvents Textbox22 As XRLabel
    ''' <summary>
    ''' STATETX1 and STATETX2 sit 17 units apart under the single Box 5 caption; STATEINC1 and
    ''' STATEINC2 do the same under the Box 7 caption.
    ''' </summary>
    Private WithEvents STATETX1 As XRLabel
    Private WithEvents STATETX2 As XRLabel
    Private WithEvents Textbox24 As XRLabel
    Private WithEvents STATEINC1 As XRLabel
    Private WithEvents STATEINC2 As XRLabel
    Private WithEvents Line4 As XRShape
    Private WithEvents PageHeaderBand1 As PageHeaderBand
    Private WithEvents TxtTitle As XRLabel
    ''' <summary>
    ''' Today() is evaluated when the report prints, not when it is built, and shows as MM/dd/yyyy.
    ''' </summary>
    Private WithEvents txtDate As XRLabel
    Private WithEvents Line2 As XRShape
    Private WithEvents PageFooterBand1 As PageFooterBand
    Private WithEvents DataSetReports As DevExpress.DataAccess.Sql.SqlDataSource
    ''' <summary>
    ''' Sits in the page footer, so with one payer per page it repeats on every payer's page.
    ''' </summary>
    Private WithEvents XrPageInfo1 As XRPageInfo
    Private WithEvents Textbox29 As XRLabel
    Private WithEvents PARACHUTE As XRLabel
    Private WithEvents XrLabel3 As XRLabel
    Private WithEvents XrLabel2 As XRLabel
    Private WithEvents OverTime As XRLabel
    Private WithEvents CashTips As XRLabel
End Class
