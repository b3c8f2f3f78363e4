Partial Class IrsForm1099Suc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.chkIsVoid = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.chkIsCorrected = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbPayerInfo = New System.Windows.Forms.Label()
        Me.txtFilerName = New System.Windows.Forms.TextBox()
        Me.txtFilerAddressLine1 = New System.Windows.Forms.TextBox()
        Me.txtFilerAddressLine2 = New System.Windows.Forms.TextBox()
        Me.txtFilerAddressCityStateZip = New System.Windows.Forms.TextBox()
        Me.txtFilerPhone = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTaxpayerNo = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFederalNum = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtRecipientNameFirst = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtRecipientNameMiddleInitial = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtRecipientNameLast = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtRecipientNameSuffix = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRecipientAddressLine1 = New System.Windows.Forms.TextBox()
        Me.txtRecipientAddressLine2 = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRecipientAddressCityStateZip = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpClosingDate = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAmtGrossProceeds = New System.Windows.Forms.TextBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDescription1 = New System.Windows.Forms.TextBox()
        Me.txtDescription2 = New System.Windows.Forms.TextBox()
        Me.txtDescription3 = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label24_3 = New System.Windows.Forms.Label()
        Me.chkIsServices = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label24_4 = New System.Windows.Forms.Label()
        Me.chkIsForeigner = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAmtRealEstateTax = New System.Windows.Forms.TextBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtAmtCashProceeds = New System.Windows.Forms.TextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtAmtDigitalProceeds = New System.Windows.Forms.TextBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDigitalCode = New System.Windows.Forms.TextBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtDigitalName = New System.Windows.Forms.TextBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtDigitalAssetNumber = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dtpDigitalAssetDate = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.lblInstruction = New System.Windows.Forms.Label()
        Me.lbNotice = New System.Windows.Forms.Label()
        Me.lblEfileMsg = New System.Windows.Forms.Label()
        Me.Panel21.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.chkIsVoid)
        Me.Panel21.Controls.Add(Me.Label28)
        Me.Panel21.Controls.Add(Me.chkIsCorrected)
        Me.Panel21.Controls.Add(Me.Label29)
        Me.Panel21.Controls.Add(Me.Label60)
        Me.Panel21.Location = New System.Drawing.Point(4, 4)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(860, 28)
        Me.Panel21.TabIndex = 100
        '
        'chkIsVoid
        '
        Me.chkIsVoid.Enabled = False
        Me.chkIsVoid.Location = New System.Drawing.Point(8, 6)
        Me.chkIsVoid.Name = "chkIsVoid"
        Me.chkIsVoid.Size = New System.Drawing.Size(15, 14)
        Me.chkIsVoid.TabIndex = 101
        Me.chkIsVoid.TabStop = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(26, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 16)
        Me.Label28.TabIndex = 102
        Me.Label28.Text = "VOID"
        '
        'chkIsCorrected
        '
        Me.chkIsCorrected.Location = New System.Drawing.Point(90, 6)
        Me.chkIsCorrected.Name = "chkIsCorrected"
        Me.chkIsCorrected.Size = New System.Drawing.Size(15, 14)
        Me.chkIsCorrected.TabIndex = 103
        Me.chkIsCorrected.TabStop = False
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(108, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(160, 16)
        Me.Label29.TabIndex = 104
        Me.Label29.Text = "CORRECTED (if checked)"
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(300, 6)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(320, 16)
        Me.Label60.TabIndex = 105
        Me.Label60.Text = "Do Not Cut or Separate Forms on This Page"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbPayerInfo)
        Me.Panel1.Controls.Add(Me.txtFilerName)
        Me.Panel1.Controls.Add(Me.txtFilerAddressLine1)
        Me.Panel1.Controls.Add(Me.txtFilerAddressLine2)
        Me.Panel1.Controls.Add(Me.txtFilerAddressCityStateZip)
        Me.Panel1.Controls.Add(Me.txtFilerPhone)
        Me.Panel1.Location = New System.Drawing.Point(4, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 130)
        Me.Panel1.TabIndex = 106
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(324, 48)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "FILER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no."
        '
        'lbPayerInfo
        '
        Me.lbPayerInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbPayerInfo.Location = New System.Drawing.Point(2, 50)
        Me.lbPayerInfo.Name = "lbPayerInfo"
        Me.lbPayerInfo.Size = New System.Drawing.Size(324, 76)
        Me.lbPayerInfo.TabIndex = 108
        Me.lbPayerInfo.Text = "Payer Info"
        '
        'txtFilerName
        '
        Me.txtFilerName.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerName.Location = New System.Drawing.Point(2, 34)
        Me.txtFilerName.Name = "txtFilerName"
        Me.txtFilerName.ReadOnly = True
        Me.txtFilerName.Size = New System.Drawing.Size(324, 16)
        Me.txtFilerName.TabIndex = 109
        Me.txtFilerName.TabStop = False
        Me.txtFilerName.Visible = False
        '
        'txtFilerAddressLine1
        '
        Me.txtFilerAddressLine1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressLine1.Location = New System.Drawing.Point(2, 52)
        Me.txtFilerAddressLine1.Name = "txtFilerAddressLine1"
        Me.txtFilerAddressLine1.ReadOnly = True
        Me.txtFilerAddressLine1.Size = New System.Drawing.Size(324, 16)
        Me.txtFilerAddressLine1.TabIndex = 110
        Me.txtFilerAddressLine1.TabStop = False
        Me.txtFilerAddressLine1.Visible = False
        '
        'txtFilerAddressLine2
        '
        Me.txtFilerAddressLine2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressLine2.Location = New System.Drawing.Point(2, 70)
        Me.txtFilerAddressLine2.Name = "txtFilerAddressLine2"
        Me.txtFilerAddressLine2.ReadOnly = True
        Me.txtFilerAddressLine2.Size = New System.Drawing.Size(324, 16)
        Me.txtFilerAddressLine2.TabIndex = 111
        Me.txtFilerAddressLine2.TabStop = False
        Me.txtFilerAddressLine2.Visible = False
        '
        'txtFilerAddressCityStateZip
        '
        Me.txtFilerAddressCityStateZip.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressCityStateZip.Location = New System.Drawing.Point(2, 88)
        Me.txtFilerAddressCityStateZip.Name = "txtFilerAddressCityStateZip"
        Me.txtFilerAddressCityStateZip.ReadOnly = True
        Me.txtFilerAddressCityStateZip.Size = New System.Drawing.Size(324, 16)
        Me.txtFilerAddressCityStateZip.TabIndex = 112
        Me.txtFilerAddressCityStateZip.TabStop = False
        Me.txtFilerAddressCityStateZip.Visible = False
        '
        'txtFilerPhone
        '
        Me.txtFilerPhone.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerPhone.Location = New System.Drawing.Point(2, 106)
        Me.txtFilerPhone.Name = "txtFilerPhone"
        Me.txtFilerPhone.ReadOnly = True
        Me.txtFilerPhone.Size = New System.Drawing.Size(324, 16)
        Me.txtFilerPhone.TabIndex = 113
        Me.txtFilerPhone.TabStop = False
        Me.txtFilerPhone.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtTaxpayerNo)
        Me.Panel2.Location = New System.Drawing.Point(4, 166)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(165, 42)
        Me.Panel2.TabIndex = 114
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(2, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "FILER'S TIN"
        '
        'txtTaxpayerNo
        '
        Me.txtTaxpayerNo.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtTaxpayerNo.Location = New System.Drawing.Point(2, 20)
        Me.txtTaxpayerNo.MaxLength = 11
        Me.txtTaxpayerNo.Name = "txtTaxpayerNo"
        Me.txtTaxpayerNo.ReadOnly = True
        Me.txtTaxpayerNo.Size = New System.Drawing.Size(158, 16)
        Me.txtTaxpayerNo.TabIndex = 116
        Me.txtTaxpayerNo.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.txtFederalNum)
        Me.Panel3.Location = New System.Drawing.Point(169, 166)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(165, 42)
        Me.Panel3.TabIndex = 117
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(2, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 16)
        Me.Label3.TabIndex = 118
        Me.Label3.Text = "TRANSFEROR'S TIN"
        '
        'txtFederalNum
        '
        Me.txtFederalNum.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFederalNum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtFederalNum.Location = New System.Drawing.Point(2, 20)
        Me.txtFederalNum.MaxLength = 11
        Me.txtFederalNum.Name = "txtFederalNum"
        Me.txtFederalNum.ReadOnly = True
        Me.txtFederalNum.Size = New System.Drawing.Size(158, 16)
        Me.txtFederalNum.TabIndex = 119
        Me.txtFederalNum.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Label41)
        Me.Panel4.Controls.Add(Me.txtRecipientNameFirst)
        Me.Panel4.Controls.Add(Me.Label43)
        Me.Panel4.Controls.Add(Me.txtRecipientNameMiddleInitial)
        Me.Panel4.Controls.Add(Me.Label47)
        Me.Panel4.Controls.Add(Me.txtRecipientNameLast)
        Me.Panel4.Controls.Add(Me.Label51)
        Me.Panel4.Controls.Add(Me.txtRecipientNameSuffix)
        Me.Panel4.Controls.Add(Me.Label52)
        Me.Panel4.Controls.Add(Me.txtCompanyName)
        Me.Panel4.Location = New System.Drawing.Point(4, 208)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(330, 84)
        Me.Panel4.TabIndex = 120
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(2, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(324, 16)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "TRANSFEROR'S name"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(2, 18)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120, 14)
        Me.Label41.TabIndex = 122
        Me.Label41.Text = "First"
        '
        'txtRecipientNameFirst
        '
        Me.txtRecipientNameFirst.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameFirst.Location = New System.Drawing.Point(2, 32)
        Me.txtRecipientNameFirst.MaxLength = 40
        Me.txtRecipientNameFirst.Name = "txtRecipientNameFirst"
        Me.txtRecipientNameFirst.ReadOnly = True
        Me.txtRecipientNameFirst.Size = New System.Drawing.Size(120, 16)
        Me.txtRecipientNameFirst.TabIndex = 123
        Me.txtRecipientNameFirst.TabStop = False
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(126, 18)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 14)
        Me.Label43.TabIndex = 124
        Me.Label43.Text = "M.I."
        '
        'txtRecipientNameMiddleInitial
        '
        Me.txtRecipientNameMiddleInitial.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameMiddleInitial.Location = New System.Drawing.Point(126, 32)
        Me.txtRecipientNameMiddleInitial.MaxLength = 1
        Me.txtRecipientNameMiddleInitial.Name = "txtRecipientNameMiddleInitial"
        Me.txtRecipientNameMiddleInitial.ReadOnly = True
        Me.txtRecipientNameMiddleInitial.Size = New System.Drawing.Size(26, 16)
        Me.txtRecipientNameMiddleInitial.TabIndex = 125
        Me.txtRecipientNameMiddleInitial.TabStop = False
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(156, 18)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(126, 14)
        Me.Label47.TabIndex = 126
        Me.Label47.Text = "Last"
        '
        'txtRecipientNameLast
        '
        Me.txtRecipientNameLast.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameLast.Location = New System.Drawing.Point(156, 32)
        Me.txtRecipientNameLast.MaxLength = 40
        Me.txtRecipientNameLast.Name = "txtRecipientNameLast"
        Me.txtRecipientNameLast.ReadOnly = True
        Me.txtRecipientNameLast.Size = New System.Drawing.Size(126, 16)
        Me.txtRecipientNameLast.TabIndex = 127
        Me.txtRecipientNameLast.TabStop = False
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(286, 18)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(40, 14)
        Me.Label51.TabIndex = 128
        Me.Label51.Text = "Suffix"
        '
        'txtRecipientNameSuffix
        '
        Me.txtRecipientNameSuffix.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameSuffix.Location = New System.Drawing.Point(286, 32)
        Me.txtRecipientNameSuffix.MaxLength = 3
        Me.txtRecipientNameSuffix.Name = "txtRecipientNameSuffix"
        Me.txtRecipientNameSuffix.ReadOnly = True
        Me.txtRecipientNameSuffix.Size = New System.Drawing.Size(38, 16)
        Me.txtRecipientNameSuffix.TabIndex = 129
        Me.txtRecipientNameSuffix.TabStop = False
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(2, 58)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(60, 16)
        Me.Label52.TabIndex = 130
        Me.Label52.Text = "Company"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtCompanyName.Location = New System.Drawing.Point(64, 56)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.ReadOnly = True
        Me.txtCompanyName.Size = New System.Drawing.Size(260, 16)
        Me.txtCompanyName.TabIndex = 131
        Me.txtCompanyName.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.txtRecipientAddressLine1)
        Me.Panel5.Controls.Add(Me.txtRecipientAddressLine2)
        Me.Panel5.Location = New System.Drawing.Point(4, 292)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(330, 58)
        Me.Panel5.TabIndex = 132
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(2, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(324, 16)
        Me.Label5.TabIndex = 133
        Me.Label5.Text = "Street address (including apt. no.)"
        '
        'txtRecipientAddressLine1
        '
        Me.txtRecipientAddressLine1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressLine1.Location = New System.Drawing.Point(2, 18)
        Me.txtRecipientAddressLine1.MaxLength = 40
        Me.txtRecipientAddressLine1.Name = "txtRecipientAddressLine1"
        Me.txtRecipientAddressLine1.ReadOnly = True
        Me.txtRecipientAddressLine1.Size = New System.Drawing.Size(324, 16)
        Me.txtRecipientAddressLine1.TabIndex = 134
        Me.txtRecipientAddressLine1.TabStop = False
        '
        'txtRecipientAddressLine2
        '
        Me.txtRecipientAddressLine2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressLine2.Location = New System.Drawing.Point(2, 36)
        Me.txtRecipientAddressLine2.MaxLength = 40
        Me.txtRecipientAddressLine2.Name = "txtRecipientAddressLine2"
        Me.txtRecipientAddressLine2.ReadOnly = True
        Me.txtRecipientAddressLine2.Size = New System.Drawing.Size(324, 16)
        Me.txtRecipientAddressLine2.TabIndex = 135
        Me.txtRecipientAddressLine2.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.txtRecipientAddressCityStateZip)
        Me.Panel6.Location = New System.Drawing.Point(4, 350)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(330, 54)
        Me.Panel6.TabIndex = 136
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(2, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(324, 30)
        Me.Label6.TabIndex = 137
        Me.Label6.Text = "City or town, state or province, country, and ZIP or foreign postal code"
        '
        'txtRecipientAddressCityStateZip
        '
        Me.txtRecipientAddressCityStateZip.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressCityStateZip.Location = New System.Drawing.Point(2, 32)
        Me.txtRecipientAddressCityStateZip.MaxLength = 54
        Me.txtRecipientAddressCityStateZip.Name = "txtRecipientAddressCityStateZip"
        Me.txtRecipientAddressCityStateZip.ReadOnly = True
        Me.txtRecipientAddressCityStateZip.Size = New System.Drawing.Size(324, 16)
        Me.txtRecipientAddressCityStateZip.TabIndex = 138
        Me.txtRecipientAddressCityStateZip.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.txtAccountNumber)
        Me.Panel7.Location = New System.Drawing.Point(4, 404)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(330, 52)
        Me.Panel7.TabIndex = 139
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(2, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(324, 16)
        Me.Label7.TabIndex = 140
        Me.Label7.Text = "Account or escrow number (see instructions)"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAccountNumber.Location = New System.Drawing.Point(2, 22)
        Me.txtAccountNumber.MaxLength = 20
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(324, 16)
        Me.txtAccountNumber.TabIndex = 15
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.dtpClosingDate)
        Me.Panel8.Controls.Add(Me.Label37)
        Me.Panel8.Location = New System.Drawing.Point(334, 36)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(200, 46)
        Me.Panel8.TabIndex = 141
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(2, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(194, 16)
        Me.Label8.TabIndex = 142
        Me.Label8.Text = "1 Date of closing"
        '
        'dtpClosingDate
        '
        Me.dtpClosingDate.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.dtpClosingDate.Location = New System.Drawing.Point(2, 22)
        Me.dtpClosingDate.MaxLength = 10
        Me.dtpClosingDate.Name = "dtpClosingDate"
        Me.dtpClosingDate.Size = New System.Drawing.Size(90, 16)
        Me.dtpClosingDate.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(96, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 14)
        Me.Label37.TabIndex = 143
        Me.Label37.Text = "(MM/DD/YYYY)"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Controls.Add(Me.txtAmtGrossProceeds)
        Me.Panel9.Location = New System.Drawing.Point(334, 82)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(200, 46)
        Me.Panel9.TabIndex = 144
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(2, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(194, 16)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "2 Gross proceeds"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(2, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 14)
        Me.Label10.TabIndex = 146
        Me.Label10.Text = "$"
        '
        'txtAmtGrossProceeds
        '
        Me.txtAmtGrossProceeds.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtGrossProceeds.Location = New System.Drawing.Point(16, 22)
        Me.txtAmtGrossProceeds.MaxLength = 16
        Me.txtAmtGrossProceeds.Name = "txtAmtGrossProceeds"
        Me.txtAmtGrossProceeds.Size = New System.Drawing.Size(178, 16)
        Me.txtAmtGrossProceeds.TabIndex = 2
        Me.txtAmtGrossProceeds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label16)
        Me.Panel13.Controls.Add(Me.Label17)
        Me.Panel13.Controls.Add(Me.Label18)
        Me.Panel13.Controls.Add(Me.txtYear)
        Me.Panel13.Controls.Add(Me.Label19)
        Me.Panel13.Location = New System.Drawing.Point(534, 36)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(330, 92)
        Me.Panel13.TabIndex = 147
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(2, 2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 16)
        Me.Label16.TabIndex = 148
        Me.Label16.Text = "OMB No. 1545-0997"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(2, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 20)
        Me.Label17.TabIndex = 149
        Me.Label17.Text = "Form 1099-S"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(2, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 16)
        Me.Label18.TabIndex = 150
        Me.Label18.Text = "For calendar year"
        '
        'txtYear
        '
        Me.txtYear.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtYear.Location = New System.Drawing.Point(114, 44)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.ReadOnly = True
        Me.txtYear.Size = New System.Drawing.Size(50, 16)
        Me.txtYear.TabIndex = 151
        Me.txtYear.TabStop = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(176, 2)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(150, 84)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "Proceeds From Real Estate Transactions"
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Controls.Add(Me.txtDescription1)
        Me.Panel10.Controls.Add(Me.txtDescription2)
        Me.Panel10.Controls.Add(Me.txtDescription3)
        Me.Panel10.Location = New System.Drawing.Point(334, 128)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(530, 82)
        Me.Panel10.TabIndex = 153
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(2, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(524, 16)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "3 Address or legal description (including city, state, and ZIP code)"
        '
        'txtDescription1
        '
        Me.txtDescription1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtDescription1.Location = New System.Drawing.Point(2, 20)
        Me.txtDescription1.MaxLength = 39
        Me.txtDescription1.Name = "txtDescription1"
        Me.txtDescription1.Size = New System.Drawing.Size(524, 16)
        Me.txtDescription1.TabIndex = 5
        '
        'txtDescription2
        '
        Me.txtDescription2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtDescription2.Location = New System.Drawing.Point(2, 40)
        Me.txtDescription2.MaxLength = 39
        Me.txtDescription2.Name = "txtDescription2"
        Me.txtDescription2.Size = New System.Drawing.Size(524, 16)
        Me.txtDescription2.TabIndex = 6
        '
        'txtDescription3
        '
        Me.txtDescription3.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtDescription3.Location = New System.Drawing.Point(2, 60)
        Me.txtDescription3.MaxLength = 39
        Me.txtDescription3.Name = "txtDescription3"
        Me.txtDescription3.Size = New System.Drawing.Size(524, 16)
        Me.txtDescription3.TabIndex = 7
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label24_3)
        Me.Panel11.Controls.Add(Me.chkIsServices)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Location = New System.Drawing.Point(334, 210)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(265, 62)
        Me.Panel11.TabIndex = 155
        '
        'Label24_3
        '
        Me.Label24_3.Location = New System.Drawing.Point(2, 2)
        Me.Label24_3.Name = "Label24_3"
        Me.Label24_3.Size = New System.Drawing.Size(14, 16)
        Me.Label24_3.TabIndex = 156
        Me.Label24_3.Text = "4"
        '
        'chkIsServices
        '
        Me.chkIsServices.Location = New System.Drawing.Point(18, 4)
        Me.chkIsServices.Name = "chkIsServices"
        Me.chkIsServices.Size = New System.Drawing.Size(15, 14)
        Me.chkIsServices.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(36, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(225, 56)
        Me.Label12.TabIndex = 157
        Me.Label12.Text = "Check here if the transferor received or will receive property or services as part of the consideration"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label24_4)
        Me.Panel12.Controls.Add(Me.chkIsForeigner)
        Me.Panel12.Controls.Add(Me.Label13)
        Me.Panel12.Location = New System.Drawing.Point(599, 210)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(265, 62)
        Me.Panel12.TabIndex = 158
        '
        'Label24_4
        '
        Me.Label24_4.Location = New System.Drawing.Point(2, 2)
        Me.Label24_4.Name = "Label24_4"
        Me.Label24_4.Size = New System.Drawing.Size(14, 16)
        Me.Label24_4.TabIndex = 159
        Me.Label24_4.Text = "5"
        '
        'chkIsForeigner
        '
        Me.chkIsForeigner.Location = New System.Drawing.Point(18, 4)
        Me.chkIsForeigner.Name = "chkIsForeigner"
        Me.chkIsForeigner.Size = New System.Drawing.Size(15, 14)
        Me.chkIsForeigner.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(36, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(225, 56)
        Me.Label13.TabIndex = 160
        Me.Label13.Text = "Check here if the transferor is a foreign person (nonresident alien, foreign partnership, estate, or trust)"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label14)
        Me.Panel14.Controls.Add(Me.Label15)
        Me.Panel14.Controls.Add(Me.txtAmtRealEstateTax)
        Me.Panel14.Location = New System.Drawing.Point(334, 272)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(265, 46)
        Me.Panel14.TabIndex = 161
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(2, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(259, 16)
        Me.Label14.TabIndex = 162
        Me.Label14.Text = "6 Buyer's part of real estate tax"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(2, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(12, 14)
        Me.Label15.TabIndex = 163
        Me.Label15.Text = "$"
        '
        'txtAmtRealEstateTax
        '
        Me.txtAmtRealEstateTax.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtRealEstateTax.Location = New System.Drawing.Point(16, 22)
        Me.txtAmtRealEstateTax.MaxLength = 16
        Me.txtAmtRealEstateTax.Name = "txtAmtRealEstateTax"
        Me.txtAmtRealEstateTax.Size = New System.Drawing.Size(178, 16)
        Me.txtAmtRealEstateTax.TabIndex = 10
        Me.txtAmtRealEstateTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label20)
        Me.Panel15.Controls.Add(Me.Label21)
        Me.Panel15.Controls.Add(Me.txtAmtCashProceeds)
        Me.Panel15.Location = New System.Drawing.Point(599, 272)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(265, 46)
        Me.Panel15.TabIndex = 164
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(2, 2)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(259, 16)
        Me.Label20.TabIndex = 165
        Me.Label20.Text = "Cash proceeds"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(2, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(12, 14)
        Me.Label21.TabIndex = 166
        Me.Label21.Text = "$"
        '
        'txtAmtCashProceeds
        '
        Me.txtAmtCashProceeds.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtCashProceeds.Location = New System.Drawing.Point(16, 22)
        Me.txtAmtCashProceeds.MaxLength = 16
        Me.txtAmtCashProceeds.Name = "txtAmtCashProceeds"
        Me.txtAmtCashProceeds.Size = New System.Drawing.Size(178, 16)
        Me.txtAmtCashProceeds.TabIndex = 3
        Me.txtAmtCashProceeds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label22)
        Me.Panel16.Controls.Add(Me.Label23)
        Me.Panel16.Controls.Add(Me.txtAmtDigitalProceeds)
        Me.Panel16.Location = New System.Drawing.Point(334, 318)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(265, 46)
        Me.Panel16.TabIndex = 167
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(2, 2)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(259, 16)
        Me.Label22.TabIndex = 168
        Me.Label22.Text = "Digital asset proceeds"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(2, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(12, 14)
        Me.Label23.TabIndex = 169
        Me.Label23.Text = "$"
        '
        'txtAmtDigitalProceeds
        '
        Me.txtAmtDigitalProceeds.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtDigitalProceeds.Location = New System.Drawing.Point(16, 22)
        Me.txtAmtDigitalProceeds.MaxLength = 16
        Me.txtAmtDigitalProceeds.Name = "txtAmtDigitalProceeds"
        Me.txtAmtDigitalProceeds.Size = New System.Drawing.Size(178, 16)
        Me.txtAmtDigitalProceeds.TabIndex = 4
        Me.txtAmtDigitalProceeds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label24)
        Me.Panel17.Controls.Add(Me.txtDigitalCode)
        Me.Panel17.Location = New System.Drawing.Point(599, 318)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(265, 46)
        Me.Panel17.TabIndex = 170
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(2, 2)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(259, 16)
        Me.Label24.TabIndex = 171
        Me.Label24.Text = "Digital asset code"
        '
        'txtDigitalCode
        '
        Me.txtDigitalCode.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtDigitalCode.Location = New System.Drawing.Point(2, 22)
        Me.txtDigitalCode.MaxLength = 9
        Me.txtDigitalCode.Name = "txtDigitalCode"
        Me.txtDigitalCode.Size = New System.Drawing.Size(120, 16)
        Me.txtDigitalCode.TabIndex = 11
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Label25)
        Me.Panel18.Controls.Add(Me.txtDigitalName)
        Me.Panel18.Location = New System.Drawing.Point(334, 364)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(265, 46)
        Me.Panel18.TabIndex = 172
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(2, 2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(259, 16)
        Me.Label25.TabIndex = 173
        Me.Label25.Text = "Digital asset name"
        '
        'txtDigitalName
        '
        Me.txtDigitalName.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtDigitalName.Location = New System.Drawing.Point(2, 22)
        Me.txtDigitalName.MaxLength = 35
        Me.txtDigitalName.Name = "txtDigitalName"
        Me.txtDigitalName.Size = New System.Drawing.Size(259, 16)
        Me.txtDigitalName.TabIndex = 12
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Label26)
        Me.Panel20.Controls.Add(Me.txtDigitalAssetNumber)
        Me.Panel20.Location = New System.Drawing.Point(599, 364)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(265, 46)
        Me.Panel20.TabIndex = 174
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(2, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(259, 16)
        Me.Label26.TabIndex = 175
        Me.Label26.Text = "Number of digital asset units"
        '
        'txtDigitalAssetNumber
        '
        Me.txtDigitalAssetNumber.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtDigitalAssetNumber.Location = New System.Drawing.Point(2, 22)
        Me.txtDigitalAssetNumber.MaxLength = 35
        Me.txtDigitalAssetNumber.Name = "txtDigitalAssetNumber"
        Me.txtDigitalAssetNumber.Size = New System.Drawing.Size(178, 16)
        Me.txtDigitalAssetNumber.TabIndex = 13
        Me.txtDigitalAssetNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label27)
        Me.Panel24.Controls.Add(Me.dtpDigitalAssetDate)
        Me.Panel24.Controls.Add(Me.Label38)
        Me.Panel24.Location = New System.Drawing.Point(334, 410)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(265, 46)
        Me.Panel24.TabIndex = 176
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(2, 2)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(259, 16)
        Me.Label27.TabIndex = 177
        Me.Label27.Text = "Digital asset date"
        '
        'dtpDigitalAssetDate
        '
        Me.dtpDigitalAssetDate.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.dtpDigitalAssetDate.Location = New System.Drawing.Point(2, 22)
        Me.dtpDigitalAssetDate.MaxLength = 10
        Me.dtpDigitalAssetDate.Name = "dtpDigitalAssetDate"
        Me.dtpDigitalAssetDate.Size = New System.Drawing.Size(90, 16)
        Me.dtpDigitalAssetDate.TabIndex = 14
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(96, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(100, 14)
        Me.Label38.TabIndex = 178
        Me.Label38.Text = "(MM/DD/YYYY)"
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.Label30)
        Me.Panel25.Controls.Add(Me.Label31)
        Me.Panel25.Location = New System.Drawing.Point(599, 410)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(265, 46)
        Me.Panel25.TabIndex = 179
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label30.Location = New System.Drawing.Point(2, 2)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(259, 18)
        Me.Label30.TabIndex = 180
        Me.Label30.Text = "Copy A"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(2, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(259, 16)
        Me.Label31.TabIndex = 181
        Me.Label31.Text = "For Internal Revenue Service Center"
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.Label34)
        Me.Panel26.Controls.Add(Me.Label33)
        Me.Panel26.Controls.Add(Me.Label36)
        Me.Panel26.Location = New System.Drawing.Point(4, 460)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(860, 22)
        Me.Panel26.TabIndex = 182
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(2, 3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(120, 16)
        Me.Label34.TabIndex = 183
        Me.Label34.Text = "Form 1099-S"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(200, 3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(200, 16)
        Me.Label33.TabIndex = 184
        Me.Label33.Text = "www.irs.gov/Form1099S"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(480, 3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(376, 16)
        Me.Label36.TabIndex = 185
        Me.Label36.Text = "Department of the Treasury - Internal Revenue Service"
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(4, 486)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(420, 16)
        Me.Label56.TabIndex = 186
        Me.Label56.Text = "Click the filer's box to change the filer."
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(4, 504)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(420, 16)
        Me.Label58.TabIndex = 187
        Me.Label58.Text = "Click the transferor's TIN to add or change the transferor."
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(4, 522)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(420, 16)
        Me.Label59.TabIndex = 188
        Me.Label59.Text = "Enter dates as MM/DD/YYYY; the slashes are added as you type."
        '
        'lblInstruction
        '
        Me.lblInstruction.Font = New System.Drawing.Font("Arial", 10.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblInstruction.ForeColor = System.Drawing.Color.Blue
        Me.lblInstruction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblInstruction.Location = New System.Drawing.Point(4, 544)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.Size = New System.Drawing.Size(300, 18)
        Me.lblInstruction.TabIndex = 189
        Me.lblInstruction.Text = "Official 1099-S  IRS Instructions"
        '
        'lbNotice
        '
        Me.lbNotice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbNotice.Location = New System.Drawing.Point(434, 486)
        Me.lbNotice.Name = "lbNotice"
        Me.lbNotice.Size = New System.Drawing.Size(430, 54)
        Me.lbNotice.TabIndex = 190
        Me.lbNotice.Text = ""
        '
        'lblEfileMsg
        '
        Me.lblEfileMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblEfileMsg.Location = New System.Drawing.Point(4, 566)
        Me.lblEfileMsg.Name = "lblEfileMsg"
        Me.lblEfileMsg.Size = New System.Drawing.Size(860, 22)
        Me.lblEfileMsg.TabIndex = 191
        Me.lblEfileMsg.Text = "This form can be e-filed through the software by selecting E-File in the menu bar."
        '
        'IrsForm1099Suc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel24)
        Me.Controls.Add(Me.Panel25)
        Me.Controls.Add(Me.Panel26)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.lblInstruction)
        Me.Controls.Add(Me.lbNotice)
        Me.Controls.Add(Me.lblEfileMsg)
        Me.Name = "IrsForm1099Suc"
        Me.Size = New System.Drawing.Size(868, 592)
        AddHandler Me.chkIsVoid.CheckedChanged, AddressOf Me.chkIsVoid_CheckedChanged
        AddHandler Me.chkIsCorrected.Click, AddressOf Me.chkIsCorrected_Click
        AddHandler Me.txtAccountNumber.Leave, AddressOf Me.txtAccountNumber_Leave
        AddHandler Me.lblInstruction.Click, AddressOf Me.lbInstruction_Click
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
