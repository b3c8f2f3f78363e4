Partial Class rpt_info1099misc
    Inherits DevExpress.XtraReports.UI.XtraReport

    ' NOTE: The following procedure is required by the Report Designer
    ' It can be modified using the Report Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim ShapeLine5 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim SelectQuery1 As DevExpress.DataAccess.Sql.SelectQuery = New DevExpress.DataAccess.Sql.SelectQuery()
        Dim Column1 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression1 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Table1 As DevExpress.DataAccess.Sql.Table = New DevExpress.DataAccess.Sql.Table()
        Dim Column2 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression2 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column3 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression3 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column4 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression4 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column5 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression5 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column6 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression6 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column7 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression7 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column8 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression8 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column9 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression9 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column10 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression10 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column11 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression11 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column12 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression12 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column13 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression13 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column14 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression14 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column15 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression15 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column16 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression16 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column17 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression17 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column18 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression18 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column19 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression19 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column20 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression20 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column21 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression21 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column22 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression22 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column23 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression23 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column24 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression24 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column25 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression25 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column26 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression26 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column27 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression27 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column28 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression28 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column29 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression29 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column30 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression30 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column31 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression31 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column32 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression32 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column33 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression33 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column34 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression34 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column35 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression35 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column36 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression36 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column37 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression37 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column38 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression38 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column39 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression39 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column40 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression40 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column41 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression41 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column42 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression42 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column43 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression43 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column44 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression44 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column45 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression45 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column46 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression46 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column47 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression47 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column48 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression48 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column49 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression49 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column50 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression50 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column51 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression51 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column52 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression52 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column53 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression53 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column54 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression54 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column55 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression55 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column56 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression56 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column57 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression57 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim Column58 As DevExpress.DataAccess.Sql.Column = New DevExpress.DataAccess.Sql.Column()
        Dim ColumnExpression58 As DevExpress.DataAccess.Sql.ColumnExpression = New DevExpress.DataAccess.Sql.ColumnExpression()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpt_info1099misc))
        Dim ShapeLine3 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim ShapeLine4 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.Textbox14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.RENTS = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ROYALTY = New DevExpress.XtraReports.UI.XRLabel()
        Me.R_SSN = New DevExpress.XtraReports.UI.XRLabel()
        Me.ACCT_NO = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.OTHER_INC = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FEDTX_WH = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox151 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FISH_BOAT = New DevExpress.XtraReports.UI.XRLabel()
        Me.R_NAME2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.MED_PMTS = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox166 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox153 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.SUB_PMTS = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox154 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.CROP_INS = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ATTORNEYPAID = New DevExpress.XtraReports.UI.XRLabel()
        Me.FishPurchased = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PERSID = New DevExpress.XtraReports.UI.XRLabel()
        Me.ID_CLIENT = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Deferral409A = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Income409A = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.STATETX1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.STATETX2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox156 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox157 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox178 = New DevExpress.XtraReports.UI.XRLabel()
        Me.IsStateFiling1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox179 = New DevExpress.XtraReports.UI.XRLabel()
        Me.IsStateFiling2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox155 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Textbox36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.STATEINC1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.STATEINC2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line3 = New DevExpress.XtraReports.UI.XRShape()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.SqlDataSource1 = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.GroupHeaderBand1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.Rectangle1 = New DevExpress.XtraReports.UI.XRPanel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Line1 = New DevExpress.XtraReports.UI.XRShape()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.TxtTitle2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.P_NAME = New DevExpress.XtraReports.UI.XRLabel()
        Me.FEDERALID = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupFooterBand1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.Line2 = New DevExpress.XtraReports.UI.XRShape()
        Me.txtDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.TxtTitle = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.CashTips = New DevExpress.XtraReports.UI.XRLabel()
        Me.TTOC1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.TTOC2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.OverTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel6, Me.XrLabel7, Me.XrLabel8, Me.XrLabel5, Me.XrLabel4, Me.XrLabel3, Me.OverTime, Me.TTOC2, Me.TTOC1, Me.CashTips, Me.Textbox14, Me.Textbox16, Me.Textbox20, Me.RENTS, Me.Textbox21, Me.ROYALTY, Me.R_SSN, Me.ACCT_NO, Me.Textbox22, Me.OTHER_INC, Me.Textbox13, Me.Textbox23, Me.FEDTX_WH, Me.Textbox151, Me.Textbox24, Me.FISH_BOAT, Me.R_NAME2, Me.Textbox25, Me.MED_PMTS, Me.Textbox28, Me.Textbox166, Me.Textbox15, Me.Textbox153, Me.Textbox27, Me.SUB_PMTS, Me.Textbox154, Me.Textbox30, Me.CROP_INS, Me.Textbox31, Me.ATTORNEYPAID, Me.FishPurchased, Me.Textbox37, Me.PERSID, Me.ID_CLIENT, Me.Textbox32, Me.Deferral409A, Me.Textbox33, Me.Income409A, Me.Textbox34, Me.STATETX1, Me.STATETX2, Me.Textbox17, Me.Textbox156, Me.Textbox19, Me.Textbox157, Me.Textbox178, Me.IsStateFiling1, Me.Textbox35, Me.Textbox179, Me.IsStateFiling2, Me.Textbox18, Me.Textbox155, Me.Textbox36, Me.STATEINC1, Me.STATEINC2, Me.Line3})
        Me.Detail.HeightF = 435.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Textbox14
        '
        Me.Textbox14.BorderColor = System.Drawing.Color.Black
        Me.Textbox14.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox14.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox14.BorderWidth = 1.0!
        Me.Textbox14.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox14.KeepTogether = True
        Me.Textbox14.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 10.0!)
        Me.Textbox14.Multiline = True
        Me.Textbox14.Name = "Textbox14"
        Me.Textbox14.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox14.SizeF = New System.Drawing.SizeF(110.0!, 17.0!)
        Me.Textbox14.StylePriority.UseTextAlignment = False
        Me.Textbox14.Text = "Recipient's TIN"
        Me.Textbox14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Textbox16
        '
        Me.Textbox16.BorderColor = System.Drawing.Color.Black
        Me.Textbox16.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox16.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox16.BorderWidth = 1.0!
        Me.Textbox16.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox16.KeepTogether = True
        Me.Textbox16.LocationFloat = New DevExpress.Utils.PointFloat(145.0!, 10.0!)
        Me.Textbox16.Multiline = True
        Me.Textbox16.Name = "Textbox16"
        Me.Textbox16.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox16.SizeF = New System.Drawing.SizeF(130.0!, 17.0!)
        Me.Textbox16.StylePriority.UseTextAlignment = False
        Me.Textbox16.Text = "Account number"
        Me.Textbox16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Textbox20
        '
        Me.Textbox20.BorderColor = System.Drawing.Color.Black
        Me.Textbox20.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox20.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox20.BorderWidth = 1.0!
        Me.Textbox20.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox20.KeepTogether = True
        Me.Textbox20.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 10.17001!)
        Me.Textbox20.Multiline = True
        Me.Textbox20.Name = "Textbox20"
        Me.Textbox20.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox20.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox20.StylePriority.UseTextAlignment = False
        Me.Textbox20.Text = "Box 1: Rents"
        Me.Textbox20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'RENTS
        '
        Me.RENTS.BorderColor = System.Drawing.Color.Black
        Me.RENTS.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.RENTS.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.RENTS.BorderWidth = 1.0!
        Me.RENTS.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[RENTS]")})
        Me.RENTS.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.RENTS.KeepTogether = True
        Me.RENTS.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 10.17001!)
        Me.RENTS.Multiline = True
        Me.RENTS.Name = "RENTS"
        Me.RENTS.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.RENTS.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.RENTS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.RENTS.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox21
        '
        Me.Textbox21.BorderColor = System.Drawing.Color.Black
        Me.Textbox21.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox21.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox21.BorderWidth = 1.0!
        Me.Textbox21.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox21.KeepTogether = True
        Me.Textbox21.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 28.5!)
        Me.Textbox21.Multiline = True
        Me.Textbox21.Name = "Textbox21"
        Me.Textbox21.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox21.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox21.StylePriority.UseTextAlignment = False
        Me.Textbox21.Text = "Box 2: Royalties  "
        Me.Textbox21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'ROYALTY
        '
        Me.ROYALTY.BorderColor = System.Drawing.Color.Black
        Me.ROYALTY.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.ROYALTY.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.ROYALTY.BorderWidth = 1.0!
        Me.ROYALTY.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ROYALTY]")})
        Me.ROYALTY.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ROYALTY.KeepTogether = True
        Me.ROYALTY.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 28.5!)
        Me.ROYALTY.Multiline = True
        Me.ROYALTY.Name = "ROYALTY"
        Me.ROYALTY.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.ROYALTY.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.ROYALTY.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.ROYALTY.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'R_SSN
        '
        Me.R_SSN.BorderColor = System.Drawing.Color.Black
        Me.R_SSN.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.R_SSN.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.R_SSN.BorderWidth = 1.0!
        Me.R_SSN.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[R_SSN]")})
        Me.R_SSN.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.R_SSN.KeepTogether = True
        Me.R_SSN.LocationFloat = New DevExpress.Utils.PointFloat(31.67!, 28.0!)
        Me.R_SSN.Multiline = True
        Me.R_SSN.Name = "R_SSN"
        Me.R_SSN.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.R_SSN.SizeF = New System.Drawing.SizeF(110.0!, 21.0!)
        Me.R_SSN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ACCT_NO
        '
        Me.ACCT_NO.BorderColor = System.Drawing.Color.Black
        Me.ACCT_NO.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.ACCT_NO.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.ACCT_NO.BorderWidth = 1.0!
        Me.ACCT_NO.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ACCT_NO]")})
        Me.ACCT_NO.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ACCT_NO.KeepTogether = True
        Me.ACCT_NO.LocationFloat = New DevExpress.Utils.PointFloat(145.0!, 28.0!)
        Me.ACCT_NO.Multiline = True
        Me.ACCT_NO.Name = "ACCT_NO"
        Me.ACCT_NO.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.ACCT_NO.SizeF = New System.Drawing.SizeF(150.0!, 21.0!)
        Me.ACCT_NO.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Textbox22
        '
        Me.Textbox22.BorderColor = System.Drawing.Color.Black
        Me.Textbox22.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox22.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox22.BorderWidth = 1.0!
        Me.Textbox22.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox22.KeepTogether = True
        Me.Textbox22.LocationFloat = New DevExpress.Utils.PointFloat(305.0701!, 46.5!)
        Me.Textbox22.Multiline = True
        Me.Textbox22.Name = "Textbox22"
        Me.Textbox22.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox22.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox22.StylePriority.UseTextAlignment = False
        Me.Textbox22.Text = "Box 3: Other income "
        Me.Textbox22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'OTHER_INC
        '
        Me.OTHER_INC.BorderColor = System.Drawing.Color.Black
        Me.OTHER_INC.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.OTHER_INC.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.OTHER_INC.BorderWidth = 1.0!
        Me.OTHER_INC.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[OTHER_INC]")})
        Me.OTHER_INC.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.OTHER_INC.KeepTogether = True
        Me.OTHER_INC.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 46.5!)
        Me.OTHER_INC.Multiline = True
        Me.OTHER_INC.Name = "OTHER_INC"
        Me.OTHER_INC.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.OTHER_INC.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.OTHER_INC.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.OTHER_INC.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox13
        '
        Me.Textbox13.BorderColor = System.Drawing.Color.Black
        Me.Textbox13.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox13.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox13.BorderWidth = 1.0!
        Me.Textbox13.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox13.KeepTogether = True
        Me.Textbox13.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 62.82001!)
        Me.Textbox13.Multiline = True
        Me.Textbox13.Name = "Textbox13"
        Me.Textbox13.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox13.SizeF = New System.Drawing.SizeF(45.0!, 17.0!)
        Me.Textbox13.StylePriority.UseTextAlignment = False
        Me.Textbox13.Text = "Name:"
        Me.Textbox13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Textbox23
        '
        Me.Textbox23.BorderColor = System.Drawing.Color.Black
        Me.Textbox23.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox23.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox23.BorderWidth = 1.0!
        Me.Textbox23.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox23.KeepTogether = True
        Me.Textbox23.LocationFloat = New DevExpress.Utils.PointFloat(305.0701!, 65.0!)
        Me.Textbox23.Multiline = True
        Me.Textbox23.Name = "Textbox23"
        Me.Textbox23.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox23.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox23.StylePriority.UseTextAlignment = False
        Me.Textbox23.Text = "Box 4: Federal income tax withheld  "
        Me.Textbox23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'FEDTX_WH
        '
        Me.FEDTX_WH.BorderColor = System.Drawing.Color.Black
        Me.FEDTX_WH.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.FEDTX_WH.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.FEDTX_WH.BorderWidth = 1.0!
        Me.FEDTX_WH.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FEDTX_WH]")})
        Me.FEDTX_WH.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FEDTX_WH.KeepTogether = True
        Me.FEDTX_WH.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 65.0!)
        Me.FEDTX_WH.Multiline = True
        Me.FEDTX_WH.Name = "FEDTX_WH"
        Me.FEDTX_WH.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.FEDTX_WH.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.FEDTX_WH.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.FEDTX_WH.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox151
        '
        Me.Textbox151.BorderColor = System.Drawing.Color.Black
        Me.Textbox151.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox151.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox151.BorderWidth = 1.0!
        Me.Textbox151.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Trim([R_FNAME] + ' ' + [R_MNAME] + ' ' + [R_LNAME] + ' ' + [R_SUFFIX])")})
        Me.Textbox151.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Textbox151.KeepTogether = True
        Me.Textbox151.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 80.82001!)
        Me.Textbox151.Multiline = True
        Me.Textbox151.Name = "Textbox151"
        Me.Textbox151.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox151.SizeF = New System.Drawing.SizeF(260.0!, 17.0!)
        Me.Textbox151.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Textbox24
        '
        Me.Textbox24.BorderColor = System.Drawing.Color.Black
        Me.Textbox24.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox24.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox24.BorderWidth = 1.0!
        Me.Textbox24.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox24.KeepTogether = True
        Me.Textbox24.LocationFloat = New DevExpress.Utils.PointFloat(305.0701!, 83.0!)
        Me.Textbox24.Multiline = True
        Me.Textbox24.Name = "Textbox24"
        Me.Textbox24.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox24.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox24.StylePriority.UseTextAlignment = False
        Me.Textbox24.Text = "Box 5: Fishing boat proceeds "
        Me.Textbox24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'FISH_BOAT
        '
        Me.FISH_BOAT.BorderColor = System.Drawing.Color.Black
        Me.FISH_BOAT.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.FISH_BOAT.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.FISH_BOAT.BorderWidth = 1.0!
        Me.FISH_BOAT.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FISH_BOAT]")})
        Me.FISH_BOAT.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FISH_BOAT.KeepTogether = True
        Me.FISH_BOAT.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 83.0!)
        Me.FISH_BOAT.Multiline = True
        Me.FISH_BOAT.Name = "FISH_BOAT"
        Me.FISH_BOAT.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.FISH_BOAT.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.FISH_BOAT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.FISH_BOAT.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'R_NAME2
        '
        Me.R_NAME2.BorderColor = System.Drawing.Color.Black
        Me.R_NAME2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.R_NAME2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.R_NAME2.BorderWidth = 1.0!
        Me.R_NAME2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[R_NAME2]")})
        Me.R_NAME2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.R_NAME2.KeepTogether = True
        Me.R_NAME2.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 98.82001!)
        Me.R_NAME2.Multiline = True
        Me.R_NAME2.Name = "R_NAME2"
        Me.R_NAME2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.R_NAME2.SizeF = New System.Drawing.SizeF(260.0!, 17.0!)
        Me.R_NAME2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Textbox25
        '
        Me.Textbox25.BorderColor = System.Drawing.Color.Black
        Me.Textbox25.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox25.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox25.BorderWidth = 1.0!
        Me.Textbox25.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox25.KeepTogether = True
        Me.Textbox25.LocationFloat = New DevExpress.Utils.PointFloat(305.0701!, 101.5!)
        Me.Textbox25.Multiline = True
        Me.Textbox25.Name = "Textbox25"
        Me.Textbox25.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox25.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox25.StylePriority.UseTextAlignment = False
        Me.Textbox25.Text = "Box 6: Medical and health care payments "
        Me.Textbox25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'MED_PMTS
        '
        Me.MED_PMTS.BorderColor = System.Drawing.Color.Black
        Me.MED_PMTS.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.MED_PMTS.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.MED_PMTS.BorderWidth = 1.0!
        Me.MED_PMTS.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MED_PMTS]")})
        Me.MED_PMTS.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.MED_PMTS.KeepTogether = True
        Me.MED_PMTS.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 101.5!)
        Me.MED_PMTS.Multiline = True
        Me.MED_PMTS.Name = "MED_PMTS"
        Me.MED_PMTS.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.MED_PMTS.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.MED_PMTS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.MED_PMTS.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox28
        '
        Me.Textbox28.BorderColor = System.Drawing.Color.Black
        Me.Textbox28.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox28.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox28.BorderWidth = 1.0!
        Me.Textbox28.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox28.KeepTogether = True
        Me.Textbox28.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 119.5!)
        Me.Textbox28.Multiline = True
        Me.Textbox28.Name = "Textbox28"
        Me.Textbox28.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox28.SizeF = New System.Drawing.SizeF(269.0!, 28.5!)
        Me.Textbox28.StylePriority.UseTextAlignment = False
        Me.Textbox28.Text = "Box 7: Payer made direct sales totaling $5,000 or more of consumer products to re" &
    "cipient for resale"
        Me.Textbox28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Textbox166
        '
        Me.Textbox166.BorderColor = System.Drawing.Color.Black
        Me.Textbox166.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox166.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox166.BorderWidth = 1.0!
        Me.Textbox166.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([DIR_SALES], 'True', 'False')")})
        Me.Textbox166.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Textbox166.KeepTogether = True
        Me.Textbox166.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 124.0!)
        Me.Textbox166.Multiline = True
        Me.Textbox166.Name = "Textbox166"
        Me.Textbox166.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox166.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.Textbox166.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Textbox15
        '
        Me.Textbox15.BorderColor = System.Drawing.Color.Black
        Me.Textbox15.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox15.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox15.BorderWidth = 1.0!
        Me.Textbox15.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox15.KeepTogether = True
        Me.Textbox15.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 125.82!)
        Me.Textbox15.Multiline = True
        Me.Textbox15.Name = "Textbox15"
        Me.Textbox15.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox15.SizeF = New System.Drawing.SizeF(63.54!, 17.0!)
        Me.Textbox15.StylePriority.UseTextAlignment = False
        Me.Textbox15.Text = "Address:"
        Me.Textbox15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Textbox153
        '
        Me.Textbox153.BorderColor = System.Drawing.Color.Black
        Me.Textbox153.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox153.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox153.BorderWidth = 1.0!
        Me.Textbox153.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[RecAddress1] + ' ' + [RecAddress2]")})
        Me.Textbox153.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Textbox153.KeepTogether = True
        Me.Textbox153.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 143.82!)
        Me.Textbox153.Multiline = True
        Me.Textbox153.Name = "Textbox153"
        Me.Textbox153.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox153.SizeF = New System.Drawing.SizeF(260.0!, 17.0!)
        Me.Textbox153.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Textbox27
        '
        Me.Textbox27.BorderColor = System.Drawing.Color.Black
        Me.Textbox27.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox27.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox27.BorderWidth = 1.0!
        Me.Textbox27.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox27.KeepTogether = True
        Me.Textbox27.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 148.5!)
        Me.Textbox27.Multiline = True
        Me.Textbox27.Name = "Textbox27"
        Me.Textbox27.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox27.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox27.StylePriority.UseTextAlignment = False
        Me.Textbox27.Text = "Box 8: Substitute payment in lieu of dividends or interest "
        Me.Textbox27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'SUB_PMTS
        '
        Me.SUB_PMTS.BorderColor = System.Drawing.Color.Black
        Me.SUB_PMTS.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.SUB_PMTS.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.SUB_PMTS.BorderWidth = 1.0!
        Me.SUB_PMTS.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SUB_PMTS]")})
        Me.SUB_PMTS.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.SUB_PMTS.KeepTogether = True
        Me.SUB_PMTS.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 148.5!)
        Me.SUB_PMTS.Multiline = True
        Me.SUB_PMTS.Name = "SUB_PMTS"
        Me.SUB_PMTS.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.SUB_PMTS.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.SUB_PMTS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.SUB_PMTS.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox154
        '
        Me.Textbox154.BorderColor = System.Drawing.Color.Black
        Me.Textbox154.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox154.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox154.BorderWidth = 1.0!
        Me.Textbox154.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[RecCity] + ', ' + [RecState] + ' ' + replace([RecZip], 'US,  ', '')")})
        Me.Textbox154.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Textbox154.KeepTogether = True
        Me.Textbox154.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 161.82!)
        Me.Textbox154.Multiline = True
        Me.Textbox154.Name = "Textbox154"
        Me.Textbox154.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox154.SizeF = New System.Drawing.SizeF(260.0!, 17.0!)
        Me.Textbox154.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Textbox30
        '
        Me.Textbox30.BorderColor = System.Drawing.Color.Black
        Me.Textbox30.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox30.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox30.BorderWidth = 1.0!
        Me.Textbox30.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox30.KeepTogether = True
        Me.Textbox30.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 167.0!)
        Me.Textbox30.Multiline = True
        Me.Textbox30.Name = "Textbox30"
        Me.Textbox30.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox30.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox30.StylePriority.UseTextAlignment = False
        Me.Textbox30.Text = "Box 9: Crop insurance proceeds  "
        Me.Textbox30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'CROP_INS
        '
        Me.CROP_INS.BorderColor = System.Drawing.Color.Black
        Me.CROP_INS.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.CROP_INS.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.CROP_INS.BorderWidth = 1.0!
        Me.CROP_INS.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[CROP_INS]")})
        Me.CROP_INS.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.CROP_INS.KeepTogether = True
        Me.CROP_INS.LocationFloat = New DevExpress.Utils.PointFloat(594.9999!, 167.0!)
        Me.CROP_INS.Multiline = True
        Me.CROP_INS.Name = "CROP_INS"
        Me.CROP_INS.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.CROP_INS.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.CROP_INS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.CROP_INS.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox31
        '
        Me.Textbox31.BorderColor = System.Drawing.Color.Black
        Me.Textbox31.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox31.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox31.BorderWidth = 1.0!
        Me.Textbox31.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox31.KeepTogether = True
        Me.Textbox31.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 185.0!)
        Me.Textbox31.Multiline = True
        Me.Textbox31.Name = "Textbox31"
        Me.Textbox31.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox31.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox31.StylePriority.UseTextAlignment = False
        Me.Textbox31.Text = "Box 10: Gross proceeds paid to an attorney "
        Me.Textbox31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'ATTORNEYPAID
        '
        Me.ATTORNEYPAID.BorderColor = System.Drawing.Color.Black
        Me.ATTORNEYPAID.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.ATTORNEYPAID.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.ATTORNEYPAID.BorderWidth = 1.0!
        Me.ATTORNEYPAID.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ATTORNEYPAID]")})
        Me.ATTORNEYPAID.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ATTORNEYPAID.KeepTogether = True
        Me.ATTORNEYPAID.LocationFloat = New DevExpress.Utils.PointFloat(594.9999!, 185.0!)
        Me.ATTORNEYPAID.Multiline = True
        Me.ATTORNEYPAID.Name = "ATTORNEYPAID"
        Me.ATTORNEYPAID.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.ATTORNEYPAID.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.ATTORNEYPAID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.ATTORNEYPAID.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'FishPurchased
        '
        Me.FishPurchased.BorderColor = System.Drawing.Color.Black
        Me.FishPurchased.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.FishPurchased.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.FishPurchased.BorderWidth = 1.0!
        Me.FishPurchased.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FishPurchased]")})
        Me.FishPurchased.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FishPurchased.KeepTogether = True
        Me.FishPurchased.LocationFloat = New DevExpress.Utils.PointFloat(594.9999!, 203.0!)
        Me.FishPurchased.Multiline = True
        Me.FishPurchased.Name = "FishPurchased"
        Me.FishPurchased.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.FishPurchased.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.FishPurchased.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.FishPurchased.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox37
        '
        Me.Textbox37.BorderColor = System.Drawing.Color.Black
        Me.Textbox37.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox37.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox37.BorderWidth = 1.0!
        Me.Textbox37.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox37.KeepTogether = True
        Me.Textbox37.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 203.0!)
        Me.Textbox37.Multiline = True
        Me.Textbox37.Name = "Textbox37"
        Me.Textbox37.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox37.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox37.StylePriority.UseTextAlignment = False
        Me.Textbox37.Text = "Box 11: Fish purchased for resale "
        Me.Textbox37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'PERSID
        '
        Me.PERSID.BorderColor = System.Drawing.Color.Black
        Me.PERSID.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.PERSID.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.PERSID.BorderWidth = 1.0!
        Me.PERSID.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[PERSID]")})
        Me.PERSID.KeepTogether = True
        Me.PERSID.LocationFloat = New DevExpress.Utils.PointFloat(41.04001!, 204.06!)
        Me.PERSID.Multiline = True
        Me.PERSID.Name = "PERSID"
        Me.PERSID.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.PERSID.SizeF = New System.Drawing.SizeF(100.0!, 20.0!)
        Me.PERSID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.PERSID.Visible = False
        '
        'ID_CLIENT
        '
        Me.ID_CLIENT.BorderColor = System.Drawing.Color.Black
        Me.ID_CLIENT.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.ID_CLIENT.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.ID_CLIENT.BorderWidth = 1.0!
        Me.ID_CLIENT.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ID_CLIENT]")})
        Me.ID_CLIENT.KeepTogether = True
        Me.ID_CLIENT.LocationFloat = New DevExpress.Utils.PointFloat(156.66!, 204.06!)
        Me.ID_CLIENT.Multiline = True
        Me.ID_CLIENT.Name = "ID_CLIENT"
        Me.ID_CLIENT.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.ID_CLIENT.SizeF = New System.Drawing.SizeF(100.0!, 20.0!)
        Me.ID_CLIENT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.ID_CLIENT.Visible = False
        '
        'Textbox32
        '
        Me.Textbox32.BorderColor = System.Drawing.Color.Black
        Me.Textbox32.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox32.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox32.BorderWidth = 1.0!
        Me.Textbox32.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox32.KeepTogether = True
        Me.Textbox32.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 221.5!)
        Me.Textbox32.Multiline = True
        Me.Textbox32.Name = "Textbox32"
        Me.Textbox32.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox32.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox32.StylePriority.UseTextAlignment = False
        Me.Textbox32.Text = "Box 12: Section 409A deferrals"
        Me.Textbox32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Deferral409A
        '
        Me.Deferral409A.BorderColor = System.Drawing.Color.Black
        Me.Deferral409A.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Deferral409A.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Deferral409A.BorderWidth = 1.0!
        Me.Deferral409A.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[Deferral409A]")})
        Me.Deferral409A.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Deferral409A.KeepTogether = True
        Me.Deferral409A.LocationFloat = New DevExpress.Utils.PointFloat(594.9999!, 221.5!)
        Me.Deferral409A.Multiline = True
        Me.Deferral409A.Name = "Deferral409A"
        Me.Deferral409A.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Deferral409A.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.Deferral409A.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.Deferral409A.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox33
        '
        Me.Textbox33.BorderColor = System.Drawing.Color.Black
        Me.Textbox33.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox33.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox33.BorderWidth = 1.0!
        Me.Textbox33.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox33.KeepTogether = True
        Me.Textbox33.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 292.5!)
        Me.Textbox33.Multiline = True
        Me.Textbox33.Name = "Textbox33"
        Me.Textbox33.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox33.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.Textbox33.StylePriority.UseTextAlignment = False
        Me.Textbox33.Text = "Box 15: Nonqualified deferred compensation "
        Me.Textbox33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Income409A
        '
        Me.Income409A.BorderColor = System.Drawing.Color.Black
        Me.Income409A.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Income409A.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Income409A.BorderWidth = 1.0!
        Me.Income409A.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[Income409A]")})
        Me.Income409A.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Income409A.KeepTogether = True
        Me.Income409A.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 292.5!)
        Me.Income409A.Multiline = True
        Me.Income409A.Name = "Income409A"
        Me.Income409A.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Income409A.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.Income409A.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.Income409A.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox34
        '
        Me.Textbox34.BorderColor = System.Drawing.Color.Black
        Me.Textbox34.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox34.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox34.BorderWidth = 1.0!
        Me.Textbox34.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox34.KeepTogether = True
        Me.Textbox34.LocationFloat = New DevExpress.Utils.PointFloat(260.0!, 310.5!)
        Me.Textbox34.Multiline = True
        Me.Textbox34.Name = "Textbox34"
        Me.Textbox34.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox34.SizeF = New System.Drawing.SizeF(130.0!, 17.0!)
        Me.Textbox34.StylePriority.UseTextAlignment = False
        Me.Textbox34.Text = "Box 16: State tax withheld "
        Me.Textbox34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'STATETX1
        '
        Me.STATETX1.BorderColor = System.Drawing.Color.Black
        Me.STATETX1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.STATETX1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.STATETX1.BorderWidth = 1.0!
        Me.STATETX1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STATETX1]")})
        Me.STATETX1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.STATETX1.KeepTogether = True
        Me.STATETX1.LocationFloat = New DevExpress.Utils.PointFloat(594.93!, 310.5!)
        Me.STATETX1.Multiline = True
        Me.STATETX1.Name = "STATETX1"
        Me.STATETX1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.STATETX1.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.STATETX1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.STATETX1.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'STATETX2
        '
        Me.STATETX2.BorderColor = System.Drawing.Color.Black
        Me.STATETX2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.STATETX2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.STATETX2.BorderWidth = 1.0!
        Me.STATETX2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STATETX2]")})
        Me.STATETX2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.STATETX2.KeepTogether = True
        Me.STATETX2.LocationFloat = New DevExpress.Utils.PointFloat(594.93!, 364.0!)
        Me.STATETX2.Multiline = True
        Me.STATETX2.Name = "STATETX2"
        Me.STATETX2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.STATETX2.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.STATETX2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.STATETX2.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Textbox17
        '
        Me.Textbox17.BorderColor = System.Drawing.Color.Black
        Me.Textbox17.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox17.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox17.BorderWidth = 1.0!
        Me.Textbox17.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox17.KeepTogether = True
        Me.Textbox17.LocationFloat = New DevExpress.Utils.PointFloat(31.67002!, 310.5!)
        Me.Textbox17.Multiline = True
        Me.Textbox17.Name = "Textbox17"
        Me.Textbox17.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox17.SizeF = New System.Drawing.SizeF(130.0!, 17.0!)
        Me.Textbox17.StylePriority.UseTextAlignment = False
        Me.Textbox17.Text = "FATCA filing requirement "
        Me.Textbox17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Textbox156
        '
        Me.Textbox156.BorderColor = System.Drawing.Color.Black
        Me.Textbox156.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox156.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox156.BorderWidth = 1.0!
        Me.Textbox156.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([FATCA], 'True', 'False')")})
        Me.Textbox156.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Textbox156.KeepTogether = True
        Me.Textbox156.LocationFloat = New DevExpress.Utils.PointFloat(161.67!, 310.5!)
        Me.Textbox156.Multiline = True
        Me.Textbox156.Name = "Textbox156"
        Me.Textbox156.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox156.SizeF = New System.Drawing.SizeF(50.0!, 17.0!)
        Me.Textbox156.StylePriority.UseTextAlignment = False
        Me.Textbox156.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Textbox19
        '
        Me.Textbox19.BorderColor = System.Drawing.Color.Black
        Me.Textbox19.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox19.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox19.BorderWidth = 1.0!
        Me.Textbox19.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox19.KeepTogether = True
        Me.Textbox19.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 328.86!)
        Me.Textbox19.Multiline = True
        Me.Textbox19.Name = "Textbox19"
        Me.Textbox19.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox19.SizeF = New System.Drawing.SizeF(130.0!, 17.0!)
        Me.Textbox19.StylePriority.UseTextAlignment = False
        Me.Textbox19.Text = "2nd. TIN notice "
        Me.Textbox19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Textbox157
        '
        Me.Textbox157.BorderColor = System.Drawing.Color.Black
        Me.Textbox157.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox157.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox157.BorderWidth = 1.0!
        Me.Textbox157.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([TIN_2], 'True', 'False')")})
        Me.Textbox157.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Textbox157.KeepTogether = True
        Me.Textbox157.LocationFloat = New DevExpress.Utils.PointFloat(161.67!, 328.86!)
        Me.Textbox157.Multiline = True
        Me.Textbox157.Name = "Textbox157"
        Me.Textbox157.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox157.SizeF = New System.Drawing.SizeF(50.0!, 17.0!)
        Me.Textbox157.StylePriority.UseTextAlignment = False
        Me.Textbox157.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Textbox178
        '
        Me.Textbox178.BorderColor = System.Drawing.Color.Black
        Me.Textbox178.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox178.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox178.BorderWidth = 1.0!
        Me.Textbox178.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[P_STATE1] + '   ' + [P_STATEID1]")})
        Me.Textbox178.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Textbox178.KeepTogether = True
        Me.Textbox178.LocationFloat = New DevExpress.Utils.PointFloat(531.93!, 328.0!)
        Me.Textbox178.Multiline = True
        Me.Textbox178.Name = "Textbox178"
        Me.Textbox178.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox178.SizeF = New System.Drawing.SizeF(183.0!, 17.0!)
        Me.Textbox178.StylePriority.UseTextAlignment = False
        Me.Textbox178.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'IsStateFiling1
        '
        Me.IsStateFiling1.BorderColor = System.Drawing.Color.Black
        Me.IsStateFiling1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.IsStateFiling1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.IsStateFiling1.BorderWidth = 1.0!
        Me.IsStateFiling1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif(IsNullOrEmpty([P_STATE1]), '', Iif([IsStateFiling1], 'Yes', 'No'))")})
        Me.IsStateFiling1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.IsStateFiling1.KeepTogether = True
        Me.IsStateFiling1.LocationFloat = New DevExpress.Utils.PointFloat(481.9299!, 328.0!)
        Me.IsStateFiling1.Multiline = True
        Me.IsStateFiling1.Name = "IsStateFiling1"
        Me.IsStateFiling1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.IsStateFiling1.SizeF = New System.Drawing.SizeF(50.0!, 17.0!)
        Me.IsStateFiling1.StylePriority.UseTextAlignment = False
        Me.IsStateFiling1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Textbox35
        '
        Me.Textbox35.BorderColor = System.Drawing.Color.Black
        Me.Textbox35.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox35.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox35.BorderWidth = 1.0!
        Me.Textbox35.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox35.KeepTogether = True
        Me.Textbox35.LocationFloat = New DevExpress.Utils.PointFloat(260.0!, 328.0!)
        Me.Textbox35.Multiline = True
        Me.Textbox35.Name = "Textbox35"
        Me.Textbox35.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox35.SizeF = New System.Drawing.SizeF(220.0!, 17.0!)
        Me.Textbox35.StylePriority.UseTextAlignment = False
        Me.Textbox35.Text = "Box 17: File Direct / State & Payer's state no."
        Me.Textbox35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Textbox179
        '
        Me.Textbox179.BorderColor = System.Drawing.Color.Black
        Me.Textbox179.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox179.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox179.BorderWidth = 1.0!
        Me.Textbox179.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[P_STATE2] + '   ' + [P_STATEID2]")})
        Me.Textbox179.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Textbox179.KeepTogether = True
        Me.Textbox179.LocationFloat = New DevExpress.Utils.PointFloat(531.93!, 382.0!)
        Me.Textbox179.Multiline = True
        Me.Textbox179.Name = "Textbox179"
        Me.Textbox179.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox179.SizeF = New System.Drawing.SizeF(183.0!, 17.0!)
        Me.Textbox179.StylePriority.UseTextAlignment = False
        Me.Textbox179.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'IsStateFiling2
        '
        Me.IsStateFiling2.BorderColor = System.Drawing.Color.Black
        Me.IsStateFiling2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.IsStateFiling2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.IsStateFiling2.BorderWidth = 1.0!
        Me.IsStateFiling2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif(IsNullOrEmpty([P_STATE2]), '', Iif([IsStateFiling2], 'Yes', 'No'))")})
        Me.IsStateFiling2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.IsStateFiling2.KeepTogether = True
        Me.IsStateFiling2.LocationFloat = New DevExpress.Utils.PointFloat(481.9299!, 382.0!)
        Me.IsStateFiling2.Multiline = True
        Me.IsStateFiling2.Name = "IsStateFiling2"
        Me.IsStateFiling2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.IsStateFiling2.SizeF = New System.Drawing.SizeF(50.0!, 17.0!)
        Me.IsStateFiling2.StylePriority.UseTextAlignment = False
        Me.IsStateFiling2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Textbox18
        '
        Me.Textbox18.BorderColor = System.Drawing.Color.Black
        Me.Textbox18.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox18.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox18.BorderWidth = 1.0!
        Me.Textbox18.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox18.KeepTogether = True
        Me.Textbox18.LocationFloat = New DevExpress.Utils.PointFloat(31.67001!, 347.0!)
        Me.Textbox18.Multiline = True
        Me.Textbox18.Name = "Textbox18"
        Me.Textbox18.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox18.SizeF = New System.Drawing.SizeF(130.0!, 16.0!)
        Me.Textbox18.StylePriority.UseTextAlignment = False
        Me.Textbox18.Text = "Corrected"
        Me.Textbox18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'Textbox155
        '
        Me.Textbox155.BorderColor = System.Drawing.Color.Black
        Me.Textbox155.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox155.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox155.BorderWidth = 1.0!
        Me.Textbox155.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif([IsCorrected], 'True', 'False')")})
        Me.Textbox155.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textbox155.KeepTogether = True
        Me.Textbox155.LocationFloat = New DevExpress.Utils.PointFloat(161.67!, 347.0!)
        Me.Textbox155.Multiline = True
        Me.Textbox155.Name = "Textbox155"
        Me.Textbox155.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox155.SizeF = New System.Drawing.SizeF(50.0!, 16.0!)
        Me.Textbox155.StylePriority.UseFont = False
        Me.Textbox155.StylePriority.UseTextAlignment = False
        Me.Textbox155.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Textbox36
        '
        Me.Textbox36.BorderColor = System.Drawing.Color.Black
        Me.Textbox36.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Textbox36.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Textbox36.BorderWidth = 1.0!
        Me.Textbox36.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Textbox36.KeepTogether = True
        Me.Textbox36.LocationFloat = New DevExpress.Utils.PointFloat(260.0!, 346.0!)
        Me.Textbox36.Multiline = True
        Me.Textbox36.Name = "Textbox36"
        Me.Textbox36.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.Textbox36.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.Textbox36.StylePriority.UseTextAlignment = False
        Me.Textbox36.Text = "Box 18: State income "
        Me.Textbox36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'STATEINC1
        '
        Me.STATEINC1.BorderColor = System.Drawing.Color.Black
        Me.STATEINC1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.STATEINC1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.STATEINC1.BorderWidth = 1.0!
        Me.STATEINC1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STATEINC1]")})
        Me.STATEINC1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.STATEINC1.KeepTogether = True
        Me.STATEINC1.LocationFloat = New DevExpress.Utils.PointFloat(594.93!, 346.0!)
        Me.STATEINC1.Multiline = True
        Me.STATEINC1.Name = "STATEINC1"
        Me.STATEINC1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.STATEINC1.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.STATEINC1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.STATEINC1.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'STATEINC2
        '
        Me.STATEINC2.BorderColor = System.Drawing.Color.Black
        Me.STATEINC2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.STATEINC2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.STATEINC2.BorderWidth = 1.0!
        Me.STATEINC2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STATEINC2]")})
        Me.STATEINC2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.STATEINC2.KeepTogether = True
        Me.STATEINC2.LocationFloat = New DevExpress.Utils.PointFloat(594.93!, 399.5!)
        Me.STATEINC2.Multiline = True
        Me.STATEINC2.Name = "STATEINC2"
        Me.STATEINC2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.STATEINC2.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.STATEINC2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.STATEINC2.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'Line3
        '
        Me.Line3.Angle = 90
        Me.Line3.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dash
        Me.Line3.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Line3.ForeColor = System.Drawing.Color.Black
        Me.Line3.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 425.0!)
        Me.Line3.Name = "Line3"
        Me.Line3.Shape = ShapeLine5
        Me.Line3.SizeF = New System.Drawing.SizeF(700.0!, 2.0!)
        Me.Line3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 37.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 37.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'SqlDataSource1
        '
        Me.SqlDataSource1.ConnectionName = "TaxSoftware_2025"
        Me.SqlDataSource1.Name = "SqlDataSource1"
        ColumnExpression1.ColumnName = "COMPFEDID"
        Table1.Name = "viewForm1099miscPerRecipientPerFiler"
        ColumnExpression1.Table = Table1
        Column1.Expression = ColumnExpression1
        ColumnExpression2.ColumnName = "P_NAME"
        ColumnExpression2.Table = Table1
        Column2.Expression = ColumnExpression2
        ColumnExpression3.ColumnName = "P_NAME2"
        ColumnExpression3.Table = Table1
        Column3.Expression = ColumnExpression3
        ColumnExpression4.ColumnName = "Location"
        ColumnExpression4.Table = Table1
        Column4.Expression = ColumnExpression4
        ColumnExpression5.ColumnName = "FEDERALID"
        ColumnExpression5.Table = Table1
        Column5.Expression = ColumnExpression5
        ColumnExpression6.ColumnName = "P_ADDRLN1"
        ColumnExpression6.Table = Table1
        Column6.Expression = ColumnExpression6
        ColumnExpression7.ColumnName = "P_ADDRLN2"
        ColumnExpression7.Table = Table1
        Column7.Expression = ColumnExpression7
        ColumnExpression8.ColumnName = "FilerCity"
        ColumnExpression8.Table = Table1
        Column8.Expression = ColumnExpression8
        ColumnExpression9.ColumnName = "FilerState"
        ColumnExpression9.Table = Table1
        Column9.Expression = ColumnExpression9
        ColumnExpression10.ColumnName = "FilerZip"
        ColumnExpression10.Table = Table1
        Column10.Expression = ColumnExpression10
        ColumnExpression11.ColumnName = "Phone"
        ColumnExpression11.Table = Table1
        Column11.Expression = ColumnExpression11
        ColumnExpression12.ColumnName = "R_SSN"
        ColumnExpression12.Table = Table1
        Column12.Expression = ColumnExpression12
        ColumnExpression13.ColumnName = "MaskedTin"
        ColumnExpression13.Table = Table1
        Column13.Expression = ColumnExpression13
        ColumnExpression14.ColumnName = "R_NAME2"
        ColumnExpression14.Table = Table1
        Column14.Expression = ColumnExpression14
        ColumnExpression15.ColumnName = "R_FNAME"
        ColumnExpression15.Table = Table1
        Column15.Expression = ColumnExpression15
        ColumnExpression16.ColumnName = "R_LNAME"
        ColumnExpression16.Table = Table1
        Column16.Expression = ColumnExpression16
        ColumnExpression17.ColumnName = "PERSID"
        ColumnExpression17.Table = Table1
        Column17.Expression = ColumnExpression17
        ColumnExpression18.ColumnName = "RecAddress1"
        ColumnExpression18.Table = Table1
        Column18.Expression = ColumnExpression18
        ColumnExpression19.ColumnName = "RecAddress2"
        ColumnExpression19.Table = Table1
        Column19.Expression = ColumnExpression19
        ColumnExpression20.ColumnName = "RecCity"
        ColumnExpression20.Table = Table1
        Column20.Expression = ColumnExpression20
        ColumnExpression21.ColumnName = "RecState"
        ColumnExpression21.Table = Table1
        Column21.Expression = ColumnExpression21
        ColumnExpression22.ColumnName = "RecZip"
        ColumnExpression22.Table = Table1
        Column22.Expression = ColumnExpression22
        ColumnExpression23.ColumnName = "R_MNAME"
        ColumnExpression23.Table = Table1
        Column23.Expression = ColumnExpression23
        ColumnExpression24.ColumnName = "R_SUFFIX"
        ColumnExpression24.Table = Table1
        Column24.Expression = ColumnExpression24
        ColumnExpression25.ColumnName = "FINISHED"
        ColumnExpression25.Table = Table1
        Column25.Expression = ColumnExpression25
        ColumnExpression26.ColumnName = "Id"
        ColumnExpression26.Table = Table1
        Column26.Expression = ColumnExpression26
        ColumnExpression27.ColumnName = "ID_CLIENT"
        ColumnExpression27.Table = Table1
        Column27.Expression = ColumnExpression27
        ColumnExpression28.ColumnName = "ACCT_NO"
        ColumnExpression28.Table = Table1
        Column28.Expression = ColumnExpression28
        ColumnExpression29.ColumnName = "FATCA"
        ColumnExpression29.Table = Table1
        Column29.Expression = ColumnExpression29
        ColumnExpression30.ColumnName = "TIN_2"
        ColumnExpression30.Table = Table1
        Column30.Expression = ColumnExpression30
        ColumnExpression31.ColumnName = "RENTS"
        ColumnExpression31.Table = Table1
        Column31.Expression = ColumnExpression31
        ColumnExpression32.ColumnName = "ROYALTY"
        ColumnExpression32.Table = Table1
        Column32.Expression = ColumnExpression32
        ColumnExpression33.ColumnName = "OTHER_INC"
        ColumnExpression33.Table = Table1
        Column33.Expression = ColumnExpression33
        ColumnExpression34.ColumnName = "FEDTX_WH"
        ColumnExpression34.Table = Table1
        Column34.Expression = ColumnExpression34
        ColumnExpression35.ColumnName = "FISH_BOAT"
        ColumnExpression35.Table = Table1
        Column35.Expression = ColumnExpression35
        ColumnExpression36.ColumnName = "MED_PMTS"
        ColumnExpression36.Table = Table1
        Column36.Expression = ColumnExpression36
        ColumnExpression37.ColumnName = "SUB_PMTS"
        ColumnExpression37.Table = Table1
        Column37.Expression = ColumnExpression37
        ColumnExpression38.ColumnName = "DIR_SALES"
        ColumnExpression38.Table = Table1
        Column38.Expression = ColumnExpression38
        ColumnExpression39.ColumnName = "CROP_INS"
        ColumnExpression39.Table = Table1
        Column39.Expression = ColumnExpression39
        ColumnExpression40.ColumnName = "PARACHUTE"
        ColumnExpression40.Table = Table1
        Column40.Expression = ColumnExpression40
        ColumnExpression41.ColumnName = "ATTORNEYPAID"
        ColumnExpression41.Table = Table1
        Column41.Expression = ColumnExpression41
        ColumnExpression42.ColumnName = "FishPurchased"
        ColumnExpression42.Table = Table1
        Column42.Expression = ColumnExpression42
        ColumnExpression43.ColumnName = "Deferral409A"
        ColumnExpression43.Table = Table1
        Column43.Expression = ColumnExpression43
        ColumnExpression44.ColumnName = "Income409A"
        ColumnExpression44.Table = Table1
        Column44.Expression = ColumnExpression44
        ColumnExpression45.ColumnName = "STATETX1"
        ColumnExpression45.Table = Table1
        Column45.Expression = ColumnExpression45
        ColumnExpression46.ColumnName = "STATETX2"
        ColumnExpression46.Table = Table1
        Column46.Expression = ColumnExpression46
        ColumnExpression47.ColumnName = "P_STATE1"
        ColumnExpression47.Table = Table1
        Column47.Expression = ColumnExpression47
        ColumnExpression48.ColumnName = "P_STATE2"
        ColumnExpression48.Table = Table1
        Column48.Expression = ColumnExpression48
        ColumnExpression49.ColumnName = "P_STATEID1"
        ColumnExpression49.Table = Table1
        Column49.Expression = ColumnExpression49
        ColumnExpression50.ColumnName = "P_STATEID2"
        ColumnExpression50.Table = Table1
        Column50.Expression = ColumnExpression50
        ColumnExpression51.ColumnName = "STATEINC1"
        ColumnExpression51.Table = Table1
        Column51.Expression = ColumnExpression51
        ColumnExpression52.ColumnName = "STATEINC2"
        ColumnExpression52.Table = Table1
        Column52.Expression = ColumnExpression52
        ColumnExpression53.ColumnName = "IsVoid"
        ColumnExpression53.Table = Table1
        Column53.Expression = ColumnExpression53
        ColumnExpression54.ColumnName = "IsCorrected"
        ColumnExpression54.Table = Table1
        Column54.Expression = ColumnExpression54
        ColumnExpression55.ColumnName = "IsEFile"
        ColumnExpression55.Table = Table1
        Column55.Expression = ColumnExpression55
        ColumnExpression56.ColumnName = "IsStateFiling1"
        ColumnExpression56.Table = Table1
        Column56.Expression = ColumnExpression56
        ColumnExpression57.ColumnName = "IsStateFiling2"
        ColumnExpression57.Table = Table1
        Column57.Expression = ColumnExpression57
        ColumnExpression58.ColumnName = "Email"
        ColumnExpression58.Table = Table1
        Column58.Expression = ColumnExpression58
        SelectQuery1.Columns.Add(Column1)
        SelectQuery1.Columns.Add(Column2)
        SelectQuery1.Columns.Add(Column3)
        SelectQuery1.Columns.Add(Column4)
        SelectQuery1.Columns.Add(Column5)
        SelectQuery1.Columns.Add(Column6)
        SelectQuery1.Columns.Add(Column7)
        SelectQuery1.Columns.Add(Column8)
        SelectQuery1.Columns.Add(Column9)
        SelectQuery1.Columns.Add(Column10)
        SelectQuery1.Columns.Add(Column11)
        SelectQuery1.Columns.Add(Column12)
        SelectQuery1.Columns.Add(Column13)
        SelectQuery1.Columns.Add(Column14)
        SelectQuery1.Columns.Add(Column15)
        SelectQuery1.Columns.Add(Column16)
        SelectQuery1.Columns.Add(Column17)
        SelectQuery1.Columns.Add(Column18)
        SelectQuery1.Columns.Add(Column19)
        SelectQuery1.Columns.Add(Column20)
        SelectQuery1.Columns.Add(Column21)
        SelectQuery1.Columns.Add(Column22)
        SelectQuery1.Columns.Add(Column23)
        SelectQuery1.Columns.Add(Column24)
        SelectQuery1.Columns.Add(Column25)
        SelectQuery1.Columns.Add(Column26)
        SelectQuery1.Columns.Add(Column27)
        SelectQuery1.Columns.Add(Column28)
        SelectQuery1.Columns.Add(Column29)
        SelectQuery1.Columns.Add(Column30)
        SelectQuery1.Columns.Add(Column31)
        SelectQuery1.Columns.Add(Column32)
        SelectQuery1.Columns.Add(Column33)
        SelectQuery1.Columns.Add(Column34)
        SelectQuery1.Columns.Add(Column35)
        SelectQuery1.Columns.Add(Column36)
        SelectQuery1.Columns.Add(Column37)
        SelectQuery1.Columns.Add(Column38)
        SelectQuery1.Columns.Add(Column39)
        SelectQuery1.Columns.Add(Column40)
        SelectQuery1.Columns.Add(Column41)
        SelectQuery1.Columns.Add(Column42)
        SelectQuery1.Columns.Add(Column43)
        SelectQuery1.Columns.Add(Column44)
        SelectQuery1.Columns.Add(Column45)
        SelectQuery1.Columns.Add(Column46)
        SelectQuery1.Columns.Add(Column47)
        SelectQuery1.Columns.Add(Column48)
        SelectQuery1.Columns.Add(Column49)
        SelectQuery1.Columns.Add(Column50)
        SelectQuery1.Columns.Add(Column51)
        SelectQuery1.Columns.Add(Column52)
        SelectQuery1.Columns.Add(Column53)
        SelectQuery1.Columns.Add(Column54)
        SelectQuery1.Columns.Add(Column55)
        SelectQuery1.Columns.Add(Column56)
        SelectQuery1.Columns.Add(Column57)
        SelectQuery1.Columns.Add(Column58)
        SelectQuery1.Name = "viewForm1099miscPerRecipientPerFiler"
        SelectQuery1.Tables.Add(Table1)
        Me.SqlDataSource1.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {SelectQuery1})
        Me.SqlDataSource1.ResultSchemaSerializable = resources.GetString("SqlDataSource1.ResultSchemaSerializable")
        '
        'GroupHeaderBand1
        '
        Me.GroupHeaderBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Rectangle1})
        Me.GroupHeaderBand1.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("P_NAME", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending), New DevExpress.XtraReports.UI.GroupField("Location", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.GroupHeaderBand1.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.GroupHeaderBand1.HeightF = 65.0!
        Me.GroupHeaderBand1.KeepTogether = True
        Me.GroupHeaderBand1.Name = "GroupHeaderBand1"
        Me.GroupHeaderBand1.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        Me.GroupHeaderBand1.RepeatEveryPage = True
        '
        'Rectangle1
        '
        Me.Rectangle1.BorderColor = System.Drawing.Color.Black
        Me.Rectangle1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Rectangle1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Rectangle1.BorderWidth = 1.0!
        Me.Rectangle1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.Line1, Me.XrLabel2, Me.TxtTitle2, Me.P_NAME, Me.FEDERALID})
        Me.Rectangle1.LocationFloat = New DevExpress.Utils.PointFloat(14.99999!, 4.999998!)
        Me.Rectangle1.Name = "Rectangle1"
        Me.Rectangle1.SizeF = New System.Drawing.SizeF(723.12!, 56.0!)
        '
        'XrLabel1
        '
        Me.XrLabel1.BorderColor = System.Drawing.Color.Black
        Me.XrLabel1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel1.BorderWidth = 1.0!
        Me.XrLabel1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[Location]")})
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.KeepTogether = True
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(592.0001!, 4.999987!)
        Me.XrLabel1.Multiline = True
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(107.9999!, 22.0!)
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrLabel1.Visible = False
        '
        'Line1
        '
        Me.Line1.Angle = 90
        Me.Line1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.Line1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.Line1.ForeColor = System.Drawing.Color.Black
        Me.Line1.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 53.0!)
        Me.Line1.Name = "Line1"
        Me.Line1.Shape = ShapeLine3
        Me.Line1.SizeF = New System.Drawing.SizeF(700.0!, 2.0!)
        Me.Line1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel2
        '
        Me.XrLabel2.BorderColor = System.Drawing.Color.Black
        Me.XrLabel2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel2.BorderWidth = 1.0!
        Me.XrLabel2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Iif(sumCount([R_SSN][].Count()) > 1, 'Record Counts:  ' + sumCount([R_SSN][].Count" &
            "()), 'Record Count:  ' + sumCount([R_SSN][].Count()))")})
        Me.XrLabel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel2.KeepTogether = True
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(557.0!, 30.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(143.0!, 16.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel2.Summary = XrSummary1
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'TxtTitle2
        '
        Me.TxtTitle2.BorderColor = System.Drawing.Color.Black
        Me.TxtTitle2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.TxtTitle2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.TxtTitle2.BorderWidth = 1.0!
        Me.TxtTitle2.CanShrink = True
        Me.TxtTitle2.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.TxtTitle2.KeepTogether = True
        Me.TxtTitle2.LocationFloat = New DevExpress.Utils.PointFloat(15.0!, 5.0!)
        Me.TxtTitle2.Multiline = True
        Me.TxtTitle2.Name = "TxtTitle2"
        Me.TxtTitle2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.TxtTitle2.SizeF = New System.Drawing.SizeF(90.0!, 44.0!)
        Me.TxtTitle2.Text = "1099-MISC 2026"
        Me.TxtTitle2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'P_NAME
        '
        Me.P_NAME.BorderColor = System.Drawing.Color.Black
        Me.P_NAME.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.P_NAME.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.P_NAME.BorderWidth = 1.0!
        Me.P_NAME.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Trim([P_NAME] + ' ' + [P_NAME2])")})
        Me.P_NAME.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.P_NAME.KeepTogether = True
        Me.P_NAME.LocationFloat = New DevExpress.Utils.PointFloat(115.0!, 5.0!)
        Me.P_NAME.Multiline = True
        Me.P_NAME.Name = "P_NAME"
        Me.P_NAME.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.P_NAME.SizeF = New System.Drawing.SizeF(440.0!, 24.0!)
        Me.P_NAME.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'FEDERALID
        '
        Me.FEDERALID.BorderColor = System.Drawing.Color.Black
        Me.FEDERALID.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.FEDERALID.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.FEDERALID.BorderWidth = 1.0!
        Me.FEDERALID.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FEDERALID]")})
        Me.FEDERALID.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FEDERALID.KeepTogether = True
        Me.FEDERALID.LocationFloat = New DevExpress.Utils.PointFloat(115.0!, 30.0!)
        Me.FEDERALID.Multiline = True
        Me.FEDERALID.Name = "FEDERALID"
        Me.FEDERALID.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.FEDERALID.SizeF = New System.Drawing.SizeF(440.0!, 22.0!)
        Me.FEDERALID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'GroupFooterBand1
        '
        Me.GroupFooterBand1.Expanded = False
        Me.GroupFooterBand1.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.GroupFooterBand1.HeightF = 0.0!
        Me.GroupFooterBand1.KeepTogether = True
        Me.GroupFooterBand1.Name = "GroupFooterBand1"
        Me.GroupFooterBand1.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBandExceptFirstEntry
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Line2, Me.txtDate, Me.TxtTitle})
        Me.PageHeader.HeightF = 45.0!
        Me.PageHeader.Name = "PageHeader"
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
        Me.Line2.Shape = ShapeLine4
        Me.Line2.SizeF = New System.Drawing.SizeF(723.12!, 3.999989!)
        Me.Line2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'txtDate
        '
        Me.txtDate.BorderColor = System.Drawing.Color.Black
        Me.txtDate.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.txtDate.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.txtDate.BorderWidth = 1.0!
        Me.txtDate.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "Today()")})
        Me.txtDate.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtDate.KeepTogether = True
        Me.txtDate.LocationFloat = New DevExpress.Utils.PointFloat(616.87!, 10.0!)
        Me.txtDate.Multiline = True
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.txtDate.SizeF = New System.Drawing.SizeF(106.25!, 22.0!)
        Me.txtDate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.txtDate.TextFormatString = "{0:MM/dd/yyyy}"
        '
        'TxtTitle
        '
        Me.TxtTitle.BorderColor = System.Drawing.Color.Black
        Me.TxtTitle.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.TxtTitle.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.TxtTitle.BorderWidth = 1.0!
        Me.TxtTitle.CanShrink = True
        Me.TxtTitle.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold)
        Me.TxtTitle.KeepTogether = True
        Me.TxtTitle.LocationFloat = New DevExpress.Utils.PointFloat(25.0!, 7.0!)
        Me.TxtTitle.Multiline = True
        Me.TxtTitle.Name = "TxtTitle"
        Me.TxtTitle.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.TxtTitle.SizeF = New System.Drawing.SizeF(266.67!, 31.0!)
        Me.TxtTitle.Text = "Summary Report"
        Me.TxtTitle.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1})
        Me.PageFooter.HeightF = 40.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(630.0!, 10.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrPageInfo1.TextFormatString = "Page {0} of {1}"
        '
        'CashTips
        '
        Me.CashTips.BorderColor = System.Drawing.Color.Black
        Me.CashTips.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.CashTips.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.CashTips.BorderWidth = 1.0!
        Me.CashTips.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[CashTips]")})
        Me.CashTips.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.CashTips.KeepTogether = True
        Me.CashTips.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 239.5!)
        Me.CashTips.Multiline = True
        Me.CashTips.Name = "CashTips"
        Me.CashTips.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.CashTips.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.CashTips.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.CashTips.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'TTOC1
        '
        Me.TTOC1.BorderColor = System.Drawing.Color.Black
        Me.TTOC1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.TTOC1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.TTOC1.BorderWidth = 1.0!
        Me.TTOC1.CanGrow = False
        Me.TTOC1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TTOC1]")})
        Me.TTOC1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TTOC1.KeepTogether = True
        Me.TTOC1.LocationFloat = New DevExpress.Utils.PointFloat(590.0!, 257.0!)
        Me.TTOC1.Name = "TTOC1"
        Me.TTOC1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.TTOC1.SizeF = New System.Drawing.SizeF(60.0!, 17.0!)
        Me.TTOC1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.TTOC1.TextFormatString = "{0:#}"
        '
        'TTOC2
        '
        Me.TTOC2.BorderColor = System.Drawing.Color.Black
        Me.TTOC2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.TTOC2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.TTOC2.BorderWidth = 1.0!
        Me.TTOC2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TTOC2]")})
        Me.TTOC2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TTOC2.KeepTogether = True
        Me.TTOC2.LocationFloat = New DevExpress.Utils.PointFloat(654.9299!, 257.0!)
        Me.TTOC2.Multiline = True
        Me.TTOC2.Name = "TTOC2"
        Me.TTOC2.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.TTOC2.SizeF = New System.Drawing.SizeF(60.0!, 17.0!)
        Me.TTOC2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.TTOC2.TextFormatString = "{0:#}"
        '
        'OverTime
        '
        Me.OverTime.BorderColor = System.Drawing.Color.Black
        Me.OverTime.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.OverTime.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.OverTime.BorderWidth = 1.0!
        Me.OverTime.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[OverTime]")})
        Me.OverTime.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.OverTime.KeepTogether = True
        Me.OverTime.LocationFloat = New DevExpress.Utils.PointFloat(595.0!, 274.5!)
        Me.OverTime.Multiline = True
        Me.OverTime.Name = "OverTime"
        Me.OverTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.OverTime.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.OverTime.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.OverTime.TextFormatString = "{0:#,0.00;(#,0.00)}"
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderColor = System.Drawing.Color.Black
        Me.XrLabel3.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel3.BorderWidth = 1.0!
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.XrLabel3.KeepTogether = True
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 239.5!)
        Me.XrLabel3.Multiline = True
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "Box 13a: Cash tips"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.BorderColor = System.Drawing.Color.Black
        Me.XrLabel4.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel4.BorderWidth = 1.0!
        Me.XrLabel4.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.XrLabel4.KeepTogether = True
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 257.0!)
        Me.XrLabel4.Multiline = True
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "Box 13b: TTOC"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrLabel5
        '
        Me.XrLabel5.BorderColor = System.Drawing.Color.Black
        Me.XrLabel5.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel5.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel5.BorderWidth = 1.0!
        Me.XrLabel5.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.XrLabel5.KeepTogether = True
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(305.07!, 274.5!)
        Me.XrLabel5.Multiline = True
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(264.93!, 17.0!)
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "Box 14: Overtime compensation"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.BorderColor = System.Drawing.Color.Black
        Me.XrLabel6.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel6.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel6.BorderWidth = 1.0!
        Me.XrLabel6.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.XrLabel6.KeepTogether = True
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(260.0!, 399.5!)
        Me.XrLabel6.Multiline = True
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(120.0!, 17.0!)
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "Box 18: State income "
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrLabel7
        '
        Me.XrLabel7.BorderColor = System.Drawing.Color.Black
        Me.XrLabel7.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel7.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel7.BorderWidth = 1.0!
        Me.XrLabel7.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.XrLabel7.KeepTogether = True
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(260.0!, 382.0!)
        Me.XrLabel7.Multiline = True
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(220.0!, 17.0!)
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "Box 17: File Direct / State & Payer's state no."
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrLabel8
        '
        Me.XrLabel8.BorderColor = System.Drawing.Color.Black
        Me.XrLabel8.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrLabel8.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel8.BorderWidth = 1.0!
        Me.XrLabel8.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.XrLabel8.KeepTogether = True
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(260.0!, 364.0!)
        Me.XrLabel8.Multiline = True
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 3, 3, 3, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(130.0!, 17.0!)
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "Box 16: State tax withheld "
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'rpt_info1099misc
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeaderBand1, Me.GroupFooterBand1, Me.PageHeader, Me.PageFooter})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.SqlDataSource1})
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 37, 37)
        Me.Version = "21.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
