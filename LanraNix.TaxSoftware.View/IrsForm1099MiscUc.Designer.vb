Partial Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkIsCorrected = New System.Windows.Forms.CheckBox()
        Me.chkIsVoid = New System.Windows.Forms.CheckBox()
        Me.chkHasPayerMadeDirectSalesGt5000 = New System.Windows.Forms.CheckBox()
        Me.txtRecipientNameMiddleInitial = New System.Windows.Forms.TextBox()
        Me.txtRecipientNameLast = New System.Windows.Forms.TextBox()
        Me.txtRecipientNameFirst = New System.Windows.Forms.TextBox()
        Me.txtRecipientNameSuffix = New System.Windows.Forms.TextBox()
        Me.txtStateIncome2 = New System.Windows.Forms.TextBox()
        Me.txtStateIncome1 = New System.Windows.Forms.TextBox()
        Me.txtStateId2 = New System.Windows.Forms.TextBox()
        Me.txtStateCode2 = New System.Windows.Forms.TextBox()
        Me.txtStateTaxWithheld1 = New System.Windows.Forms.TextBox()
        Me.txtStateId1 = New System.Windows.Forms.TextBox()
        Me.txtFilerAddressLine1 = New System.Windows.Forms.TextBox()
        Me.txtFilerAddressLine2 = New System.Windows.Forms.TextBox()
        Me.txtFilerAddressCityStateZip = New System.Windows.Forms.TextBox()
        Me.txtFilerPhone = New System.Windows.Forms.TextBox()
        Me.txtFilerFederalTaxId = New System.Windows.Forms.TextBox()
        Me.txtRecipientTaxId = New System.Windows.Forms.TextBox()
        Me.txtRecipientAddressLine1 = New System.Windows.Forms.TextBox()
        Me.txtRecipientAddressLine2 = New System.Windows.Forms.TextBox()
        Me.txtRecipientAddressCityStateCountryPostalCode = New System.Windows.Forms.TextBox()
        Me.txtRoyalties = New System.Windows.Forms.TextBox()
        Me.txtPmtMedicalAndHealthCare = New System.Windows.Forms.TextBox()
        Me.txtFederalTaxWithheld = New System.Windows.Forms.TextBox()
        Me.txtStateTaxWithheld2 = New System.Windows.Forms.TextBox()
        Me.txtFishingBoatProceeds = New System.Windows.Forms.TextBox()
        Me.txtPmtSubstituteInLieuOfDivOrInt = New System.Windows.Forms.TextBox()
        Me.txtStateCode1 = New System.Windows.Forms.TextBox()
        Me.lblEfileMsg = New System.Windows.Forms.Label()
        Me.lblInstruction = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.plRents = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label24_0 = New System.Windows.Forms.Label()
        Me.lblClientId = New System.Windows.Forms.Label()
        Me.lbId = New System.Windows.Forms.Label()
        Me.plPayer = New System.Windows.Forms.Panel()
        Me.lbPayerInfo = New System.Windows.Forms.Label()
        Me.txtFilerEntityName1 = New System.Windows.Forms.TextBox()
        Me.txtFilerEntityName2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.plTIN = New System.Windows.Forms.Panel()
        Me.PnlVertical3 = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.plRecipient = New System.Windows.Forms.Panel()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.plFATCA = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.plBlank = New System.Windows.Forms.Panel()
        Me.plAccount = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label24_15 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label24_16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.plStateTax = New System.Windows.Forms.Panel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label24_9 = New System.Windows.Forms.Label()
        Me.Label24_11 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.plOtherIncome = New System.Windows.Forms.Panel()
        Me.Label24_12 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.plFishingBoat = New System.Windows.Forms.Panel()
        Me.Label24_3 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.plDirectSales = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.plCrop = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label24_8 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.plFishPurchased = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.plOverTime = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.plRoyalties = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24_2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.plFedtax = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label24_6 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.plMedical = New System.Windows.Forms.Panel()
        Me.Label24_4 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.plSubstitute = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label24_1 = New System.Windows.Forms.Label()
        Me.plAttorney = New System.Windows.Forms.Panel()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label24_10 = New System.Windows.Forms.Label()
        Me.plSection409a = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.plNonqualified = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.plStateName = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.plStateIncome = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label24_14 = New System.Windows.Forms.Label()
        Me.Label24_13 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.plForm = New System.Windows.Forms.Panel()
        Me.plCalendar = New System.Windows.Forms.Panel()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbNotice = New System.Windows.Forms.Label()
        Me.txtOtherIncome = New System.Windows.Forms.TextBox()
        Me.plFileDirect = New System.Windows.Forms.Panel()
        Me.chkStateFiling2 = New System.Windows.Forms.CheckBox()
        Me.chkStateFiling1 = New System.Windows.Forms.CheckBox()
        Me.pnlFilingDirect = New System.Windows.Forms.Panel()
        Me.lbDirectStates = New System.Windows.Forms.Label()
        Me.txtRents = New System.Windows.Forms.TextBox()
        Me.txtCropInsuranceProceeds = New System.Windows.Forms.TextBox()
        Me.txtPmtGrossProceedsToAttorney = New System.Windows.Forms.TextBox()
        Me.txtSection409ADeferrals = New System.Windows.Forms.TextBox()
        Me.txtSection409AIncome = New System.Windows.Forms.TextBox()
        Me.txtFishPurchased = New System.Windows.Forms.TextBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.chkIsSecondTaxIdNotice = New System.Windows.Forms.CheckBox()
        Me.chkIsFatcaFilingRequirement = New System.Windows.Forms.CheckBox()
        Me.txtOvertime = New System.Windows.Forms.TextBox()
        Me.plCashTips = New System.Windows.Forms.Panel()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.plTTOC = New System.Windows.Forms.Panel()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtCashTips = New System.Windows.Forms.TextBox()
        Me.txtTTOC1 = New System.Windows.Forms.TextBox()
        Me.txtTTOC2 = New System.Windows.Forms.TextBox()
        Me.plRents.SuspendLayout()
        Me.plPayer.SuspendLayout()
        Me.plTIN.SuspendLayout()
        Me.plRecipient.SuspendLayout()
        Me.plFATCA.SuspendLayout()
        Me.plAccount.SuspendLayout()
        Me.plStateTax.SuspendLayout()
        Me.plOtherIncome.SuspendLayout()
        Me.plFishingBoat.SuspendLayout()
        Me.plDirectSales.SuspendLayout()
        Me.plCrop.SuspendLayout()
        Me.plFishPurchased.SuspendLayout()
        Me.plOverTime.SuspendLayout()
        Me.plRoyalties.SuspendLayout()
        Me.plFedtax.SuspendLayout()
        Me.plMedical.SuspendLayout()
        Me.plSubstitute.SuspendLayout()
        Me.plAttorney.SuspendLayout()
        Me.plSection409a.SuspendLayout()
        Me.plNonqualified.SuspendLayout()
        Me.plStateName.SuspendLayout()
        Me.plStateIncome.SuspendLayout()
        Me.plForm.SuspendLayout()
        Me.plCalendar.SuspendLayout()
        Me.plFileDirect.SuspendLayout()
        Me.pnlFilingDirect.SuspendLayout()
        Me.plCashTips.SuspendLayout()
        Me.plTTOC.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkIsCorrected
        '
        Me.chkIsCorrected.AutoSize = True
        Me.chkIsCorrected.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.chkIsCorrected.Location = New System.Drawing.Point(360, 14)
        Me.chkIsCorrected.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIsCorrected.Name = "chkIsCorrected"
        Me.chkIsCorrected.Size = New System.Drawing.Size(15, 14)
        Me.chkIsCorrected.TabIndex = 285
        Me.chkIsCorrected.TabStop = False
        Me.chkIsCorrected.UseVisualStyleBackColor = True
        '
        'chkIsVoid
        '
        Me.chkIsVoid.AutoSize = True
        Me.chkIsVoid.Enabled = False
        Me.chkIsVoid.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.chkIsVoid.Location = New System.Drawing.Point(232, 14)
        Me.chkIsVoid.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIsVoid.Name = "chkIsVoid"
        Me.chkIsVoid.Size = New System.Drawing.Size(15, 14)
        Me.chkIsVoid.TabIndex = 284
        Me.chkIsVoid.TabStop = False
        Me.chkIsVoid.UseVisualStyleBackColor = True
        '
        'chkHasPayerMadeDirectSalesGt5000
        '
        Me.chkHasPayerMadeDirectSalesGt5000.AutoSize = True
        Me.chkHasPayerMadeDirectSalesGt5000.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.chkHasPayerMadeDirectSalesGt5000.Location = New System.Drawing.Point(136, 40)
        Me.chkHasPayerMadeDirectSalesGt5000.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHasPayerMadeDirectSalesGt5000.Name = "chkHasPayerMadeDirectSalesGt5000"
        Me.chkHasPayerMadeDirectSalesGt5000.Size = New System.Drawing.Size(15, 14)
        Me.chkHasPayerMadeDirectSalesGt5000.TabIndex = 9
        Me.chkHasPayerMadeDirectSalesGt5000.UseVisualStyleBackColor = True
        '
        'txtRecipientNameMiddleInitial
        '
        Me.txtRecipientNameMiddleInitial.AcceptsReturn = True
        Me.txtRecipientNameMiddleInitial.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameMiddleInitial.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameMiddleInitial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameMiddleInitial.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameMiddleInitial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameMiddleInitial.Location = New System.Drawing.Point(127, 21)
        Me.txtRecipientNameMiddleInitial.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecipientNameMiddleInitial.MaxLength = 1
        Me.txtRecipientNameMiddleInitial.Name = "txtRecipientNameMiddleInitial"
        Me.txtRecipientNameMiddleInitial.ReadOnly = True
        Me.txtRecipientNameMiddleInitial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameMiddleInitial.Size = New System.Drawing.Size(20, 14)
        Me.txtRecipientNameMiddleInitial.TabIndex = 163
        Me.txtRecipientNameMiddleInitial.TabStop = False
        Me.txtRecipientNameMiddleInitial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecipientNameLast
        '
        Me.txtRecipientNameLast.AcceptsReturn = True
        Me.txtRecipientNameLast.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameLast.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameLast.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameLast.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameLast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameLast.Location = New System.Drawing.Point(150, 21)
        Me.txtRecipientNameLast.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecipientNameLast.MaxLength = 40
        Me.txtRecipientNameLast.Name = "txtRecipientNameLast"
        Me.txtRecipientNameLast.ReadOnly = True
        Me.txtRecipientNameLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameLast.Size = New System.Drawing.Size(139, 14)
        Me.txtRecipientNameLast.TabIndex = 164
        Me.txtRecipientNameLast.TabStop = False
        '
        'txtRecipientNameFirst
        '
        Me.txtRecipientNameFirst.AcceptsReturn = True
        Me.txtRecipientNameFirst.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameFirst.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameFirst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameFirst.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameFirst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameFirst.Location = New System.Drawing.Point(4, 21)
        Me.txtRecipientNameFirst.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecipientNameFirst.MaxLength = 40
        Me.txtRecipientNameFirst.Name = "txtRecipientNameFirst"
        Me.txtRecipientNameFirst.ReadOnly = True
        Me.txtRecipientNameFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameFirst.Size = New System.Drawing.Size(120, 14)
        Me.txtRecipientNameFirst.TabIndex = 162
        Me.txtRecipientNameFirst.TabStop = False
        '
        'txtRecipientNameSuffix
        '
        Me.txtRecipientNameSuffix.AcceptsReturn = True
        Me.txtRecipientNameSuffix.BackColor = System.Drawing.Color.White
        Me.txtRecipientNameSuffix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientNameSuffix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientNameSuffix.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientNameSuffix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientNameSuffix.Location = New System.Drawing.Point(290, 21)
        Me.txtRecipientNameSuffix.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecipientNameSuffix.MaxLength = 3
        Me.txtRecipientNameSuffix.Name = "txtRecipientNameSuffix"
        Me.txtRecipientNameSuffix.ReadOnly = True
        Me.txtRecipientNameSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientNameSuffix.Size = New System.Drawing.Size(24, 14)
        Me.txtRecipientNameSuffix.TabIndex = 165
        Me.txtRecipientNameSuffix.TabStop = False
        Me.txtRecipientNameSuffix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStateIncome2
        '
        Me.txtStateIncome2.AcceptsReturn = True
        Me.txtStateIncome2.BackColor = System.Drawing.Color.White
        Me.txtStateIncome2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateIncome2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateIncome2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateIncome2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateIncome2.Location = New System.Drawing.Point(727, 493)
        Me.txtStateIncome2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateIncome2.MaxLength = 13
        Me.txtStateIncome2.Name = "txtStateIncome2"
        Me.txtStateIncome2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateIncome2.Size = New System.Drawing.Size(129, 14)
        Me.txtStateIncome2.TabIndex = 27
        Me.txtStateIncome2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStateIncome1
        '
        Me.txtStateIncome1.AcceptsReturn = True
        Me.txtStateIncome1.BackColor = System.Drawing.Color.White
        Me.txtStateIncome1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateIncome1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateIncome1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateIncome1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateIncome1.Location = New System.Drawing.Point(727, 476)
        Me.txtStateIncome1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateIncome1.MaxLength = 13
        Me.txtStateIncome1.Name = "txtStateIncome1"
        Me.txtStateIncome1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateIncome1.Size = New System.Drawing.Size(129, 14)
        Me.txtStateIncome1.TabIndex = 23
        Me.txtStateIncome1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStateId2
        '
        Me.txtStateId2.AcceptsReturn = True
        Me.txtStateId2.BackColor = System.Drawing.Color.White
        Me.txtStateId2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateId2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateId2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateId2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateId2.Location = New System.Drawing.Point(526, 493)
        Me.txtStateId2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateId2.MaxLength = 20
        Me.txtStateId2.Name = "txtStateId2"
        Me.txtStateId2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateId2.Size = New System.Drawing.Size(122, 14)
        Me.txtStateId2.TabIndex = 26
        '
        'txtStateCode2
        '
        Me.txtStateCode2.AcceptsReturn = True
        Me.txtStateCode2.BackColor = System.Drawing.Color.White
        Me.txtStateCode2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateCode2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateCode2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateCode2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateCode2.Location = New System.Drawing.Point(494, 493)
        Me.txtStateCode2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateCode2.MaxLength = 2
        Me.txtStateCode2.Name = "txtStateCode2"
        Me.txtStateCode2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateCode2.Size = New System.Drawing.Size(28, 14)
        Me.txtStateCode2.TabIndex = 25
        Me.txtStateCode2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStateTaxWithheld1
        '
        Me.txtStateTaxWithheld1.AcceptsReturn = True
        Me.txtStateTaxWithheld1.BackColor = System.Drawing.Color.White
        Me.txtStateTaxWithheld1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateTaxWithheld1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateTaxWithheld1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateTaxWithheld1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateTaxWithheld1.Location = New System.Drawing.Point(349, 476)
        Me.txtStateTaxWithheld1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateTaxWithheld1.MaxLength = 13
        Me.txtStateTaxWithheld1.Name = "txtStateTaxWithheld1"
        Me.txtStateTaxWithheld1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateTaxWithheld1.Size = New System.Drawing.Size(129, 14)
        Me.txtStateTaxWithheld1.TabIndex = 20
        Me.txtStateTaxWithheld1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStateId1
        '
        Me.txtStateId1.AcceptsReturn = True
        Me.txtStateId1.BackColor = System.Drawing.Color.White
        Me.txtStateId1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateId1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateId1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateId1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateId1.Location = New System.Drawing.Point(526, 476)
        Me.txtStateId1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateId1.MaxLength = 20
        Me.txtStateId1.Name = "txtStateId1"
        Me.txtStateId1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateId1.Size = New System.Drawing.Size(122, 14)
        Me.txtStateId1.TabIndex = 22
        '
        'txtFilerAddressLine1
        '
        Me.txtFilerAddressLine1.AcceptsReturn = True
        Me.txtFilerAddressLine1.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressLine1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerAddressLine1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressLine1.Location = New System.Drawing.Point(4, 72)
        Me.txtFilerAddressLine1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerAddressLine1.MaxLength = 0
        Me.txtFilerAddressLine1.Name = "txtFilerAddressLine1"
        Me.txtFilerAddressLine1.ReadOnly = True
        Me.txtFilerAddressLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressLine1.Size = New System.Drawing.Size(309, 14)
        Me.txtFilerAddressLine1.TabIndex = 302
        Me.txtFilerAddressLine1.TabStop = False
        '
        'txtFilerAddressLine2
        '
        Me.txtFilerAddressLine2.AcceptsReturn = True
        Me.txtFilerAddressLine2.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressLine2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerAddressLine2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressLine2.Location = New System.Drawing.Point(4, 89)
        Me.txtFilerAddressLine2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerAddressLine2.MaxLength = 0
        Me.txtFilerAddressLine2.Name = "txtFilerAddressLine2"
        Me.txtFilerAddressLine2.ReadOnly = True
        Me.txtFilerAddressLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressLine2.Size = New System.Drawing.Size(309, 14)
        Me.txtFilerAddressLine2.TabIndex = 303
        Me.txtFilerAddressLine2.TabStop = False
        '
        'txtFilerAddressCityStateZip
        '
        Me.txtFilerAddressCityStateZip.AcceptsReturn = True
        Me.txtFilerAddressCityStateZip.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressCityStateZip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressCityStateZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerAddressCityStateZip.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerAddressCityStateZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressCityStateZip.Location = New System.Drawing.Point(4, 106)
        Me.txtFilerAddressCityStateZip.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerAddressCityStateZip.MaxLength = 0
        Me.txtFilerAddressCityStateZip.Name = "txtFilerAddressCityStateZip"
        Me.txtFilerAddressCityStateZip.ReadOnly = True
        Me.txtFilerAddressCityStateZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressCityStateZip.Size = New System.Drawing.Size(309, 14)
        Me.txtFilerAddressCityStateZip.TabIndex = 304
        Me.txtFilerAddressCityStateZip.TabStop = False
        '
        'txtFilerPhone
        '
        Me.txtFilerPhone.AcceptsReturn = True
        Me.txtFilerPhone.BackColor = System.Drawing.Color.White
        Me.txtFilerPhone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerPhone.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerPhone.Location = New System.Drawing.Point(4, 124)
        Me.txtFilerPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerPhone.MaxLength = 0
        Me.txtFilerPhone.Name = "txtFilerPhone"
        Me.txtFilerPhone.ReadOnly = True
        Me.txtFilerPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerPhone.Size = New System.Drawing.Size(309, 14)
        Me.txtFilerPhone.TabIndex = 305
        Me.txtFilerPhone.TabStop = False
        '
        'txtFilerFederalTaxId
        '
        Me.txtFilerFederalTaxId.AcceptsReturn = True
        Me.txtFilerFederalTaxId.BackColor = System.Drawing.Color.White
        Me.txtFilerFederalTaxId.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerFederalTaxId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerFederalTaxId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFilerFederalTaxId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerFederalTaxId.Location = New System.Drawing.Point(18, 197)
        Me.txtFilerFederalTaxId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerFederalTaxId.MaxLength = 11
        Me.txtFilerFederalTaxId.Name = "txtFilerFederalTaxId"
        Me.txtFilerFederalTaxId.ReadOnly = True
        Me.txtFilerFederalTaxId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerFederalTaxId.Size = New System.Drawing.Size(129, 14)
        Me.txtFilerFederalTaxId.TabIndex = 160
        Me.txtFilerFederalTaxId.TabStop = False
        Me.txtFilerFederalTaxId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecipientTaxId
        '
        Me.txtRecipientTaxId.AcceptsReturn = True
        Me.txtRecipientTaxId.BackColor = System.Drawing.Color.White
        Me.txtRecipientTaxId.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientTaxId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientTaxId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRecipientTaxId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientTaxId.Location = New System.Drawing.Point(182, 197)
        Me.txtRecipientTaxId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecipientTaxId.MaxLength = 11
        Me.txtRecipientTaxId.Name = "txtRecipientTaxId"
        Me.txtRecipientTaxId.ReadOnly = True
        Me.txtRecipientTaxId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientTaxId.Size = New System.Drawing.Size(129, 14)
        Me.txtRecipientTaxId.TabIndex = 161
        Me.txtRecipientTaxId.TabStop = False
        Me.txtRecipientTaxId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecipientAddressLine1
        '
        Me.txtRecipientAddressLine1.AcceptsReturn = True
        Me.txtRecipientAddressLine1.BackColor = System.Drawing.Color.White
        Me.txtRecipientAddressLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientAddressLine1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientAddressLine1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientAddressLine1.Location = New System.Drawing.Point(4, 76)
        Me.txtRecipientAddressLine1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecipientAddressLine1.MaxLength = 40
        Me.txtRecipientAddressLine1.Name = "txtRecipientAddressLine1"
        Me.txtRecipientAddressLine1.ReadOnly = True
        Me.txtRecipientAddressLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientAddressLine1.Size = New System.Drawing.Size(309, 14)
        Me.txtRecipientAddressLine1.TabIndex = 166
        Me.txtRecipientAddressLine1.TabStop = False
        '
        'txtRecipientAddressLine2
        '
        Me.txtRecipientAddressLine2.AcceptsReturn = True
        Me.txtRecipientAddressLine2.BackColor = System.Drawing.Color.White
        Me.txtRecipientAddressLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientAddressLine2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientAddressLine2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientAddressLine2.Location = New System.Drawing.Point(4, 94)
        Me.txtRecipientAddressLine2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecipientAddressLine2.MaxLength = 40
        Me.txtRecipientAddressLine2.Name = "txtRecipientAddressLine2"
        Me.txtRecipientAddressLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientAddressLine2.Size = New System.Drawing.Size(309, 14)
        Me.txtRecipientAddressLine2.TabIndex = 167
        Me.txtRecipientAddressLine2.TabStop = False
        '
        'txtRecipientAddressCityStateCountryPostalCode
        '
        Me.txtRecipientAddressCityStateCountryPostalCode.AcceptsReturn = True
        Me.txtRecipientAddressCityStateCountryPostalCode.BackColor = System.Drawing.Color.White
        Me.txtRecipientAddressCityStateCountryPostalCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecipientAddressCityStateCountryPostalCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecipientAddressCityStateCountryPostalCode.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRecipientAddressCityStateCountryPostalCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecipientAddressCityStateCountryPostalCode.Location = New System.Drawing.Point(4, 146)
        Me.txtRecipientAddressCityStateCountryPostalCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRecipientAddressCityStateCountryPostalCode.MaxLength = 54
        Me.txtRecipientAddressCityStateCountryPostalCode.Name = "txtRecipientAddressCityStateCountryPostalCode"
        Me.txtRecipientAddressCityStateCountryPostalCode.ReadOnly = True
        Me.txtRecipientAddressCityStateCountryPostalCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecipientAddressCityStateCountryPostalCode.Size = New System.Drawing.Size(309, 14)
        Me.txtRecipientAddressCityStateCountryPostalCode.TabIndex = 168
        Me.txtRecipientAddressCityStateCountryPostalCode.TabStop = False
        '
        'txtRoyalties
        '
        Me.txtRoyalties.AcceptsReturn = True
        Me.txtRoyalties.BackColor = System.Drawing.Color.White
        Me.txtRoyalties.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRoyalties.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRoyalties.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRoyalties.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRoyalties.Location = New System.Drawing.Point(349, 119)
        Me.txtRoyalties.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRoyalties.MaxLength = 13
        Me.txtRoyalties.Name = "txtRoyalties"
        Me.txtRoyalties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRoyalties.Size = New System.Drawing.Size(129, 14)
        Me.txtRoyalties.TabIndex = 4
        Me.txtRoyalties.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPmtMedicalAndHealthCare
        '
        Me.txtPmtMedicalAndHealthCare.AcceptsReturn = True
        Me.txtPmtMedicalAndHealthCare.BackColor = System.Drawing.Color.White
        Me.txtPmtMedicalAndHealthCare.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPmtMedicalAndHealthCare.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPmtMedicalAndHealthCare.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtPmtMedicalAndHealthCare.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPmtMedicalAndHealthCare.Location = New System.Drawing.Point(511, 199)
        Me.txtPmtMedicalAndHealthCare.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPmtMedicalAndHealthCare.MaxLength = 13
        Me.txtPmtMedicalAndHealthCare.Name = "txtPmtMedicalAndHealthCare"
        Me.txtPmtMedicalAndHealthCare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPmtMedicalAndHealthCare.Size = New System.Drawing.Size(129, 14)
        Me.txtPmtMedicalAndHealthCare.TabIndex = 8
        Me.txtPmtMedicalAndHealthCare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFederalTaxWithheld
        '
        Me.txtFederalTaxWithheld.AcceptsReturn = True
        Me.txtFederalTaxWithheld.BackColor = System.Drawing.Color.White
        Me.txtFederalTaxWithheld.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFederalTaxWithheld.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFederalTaxWithheld.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFederalTaxWithheld.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFederalTaxWithheld.Location = New System.Drawing.Point(511, 159)
        Me.txtFederalTaxWithheld.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFederalTaxWithheld.MaxLength = 13
        Me.txtFederalTaxWithheld.Name = "txtFederalTaxWithheld"
        Me.txtFederalTaxWithheld.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFederalTaxWithheld.Size = New System.Drawing.Size(129, 14)
        Me.txtFederalTaxWithheld.TabIndex = 6
        Me.txtFederalTaxWithheld.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStateTaxWithheld2
        '
        Me.txtStateTaxWithheld2.AcceptsReturn = True
        Me.txtStateTaxWithheld2.BackColor = System.Drawing.Color.White
        Me.txtStateTaxWithheld2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateTaxWithheld2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateTaxWithheld2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateTaxWithheld2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateTaxWithheld2.Location = New System.Drawing.Point(349, 493)
        Me.txtStateTaxWithheld2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateTaxWithheld2.MaxLength = 13
        Me.txtStateTaxWithheld2.Name = "txtStateTaxWithheld2"
        Me.txtStateTaxWithheld2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateTaxWithheld2.Size = New System.Drawing.Size(129, 14)
        Me.txtStateTaxWithheld2.TabIndex = 24
        Me.txtStateTaxWithheld2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFishingBoatProceeds
        '
        Me.txtFishingBoatProceeds.AcceptsReturn = True
        Me.txtFishingBoatProceeds.BackColor = System.Drawing.Color.White
        Me.txtFishingBoatProceeds.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFishingBoatProceeds.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFishingBoatProceeds.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFishingBoatProceeds.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFishingBoatProceeds.Location = New System.Drawing.Point(349, 199)
        Me.txtFishingBoatProceeds.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFishingBoatProceeds.MaxLength = 13
        Me.txtFishingBoatProceeds.Name = "txtFishingBoatProceeds"
        Me.txtFishingBoatProceeds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFishingBoatProceeds.Size = New System.Drawing.Size(129, 14)
        Me.txtFishingBoatProceeds.TabIndex = 7
        Me.txtFishingBoatProceeds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPmtSubstituteInLieuOfDivOrInt
        '
        Me.txtPmtSubstituteInLieuOfDivOrInt.AcceptsReturn = True
        Me.txtPmtSubstituteInLieuOfDivOrInt.BackColor = System.Drawing.Color.White
        Me.txtPmtSubstituteInLieuOfDivOrInt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPmtSubstituteInLieuOfDivOrInt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPmtSubstituteInLieuOfDivOrInt.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtPmtSubstituteInLieuOfDivOrInt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPmtSubstituteInLieuOfDivOrInt.Location = New System.Drawing.Point(511, 255)
        Me.txtPmtSubstituteInLieuOfDivOrInt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPmtSubstituteInLieuOfDivOrInt.MaxLength = 13
        Me.txtPmtSubstituteInLieuOfDivOrInt.Name = "txtPmtSubstituteInLieuOfDivOrInt"
        Me.txtPmtSubstituteInLieuOfDivOrInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPmtSubstituteInLieuOfDivOrInt.Size = New System.Drawing.Size(129, 14)
        Me.txtPmtSubstituteInLieuOfDivOrInt.TabIndex = 10
        Me.txtPmtSubstituteInLieuOfDivOrInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStateCode1
        '
        Me.txtStateCode1.AcceptsReturn = True
        Me.txtStateCode1.BackColor = System.Drawing.Color.White
        Me.txtStateCode1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateCode1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateCode1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateCode1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateCode1.Location = New System.Drawing.Point(494, 476)
        Me.txtStateCode1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateCode1.MaxLength = 2
        Me.txtStateCode1.Name = "txtStateCode1"
        Me.txtStateCode1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateCode1.Size = New System.Drawing.Size(28, 14)
        Me.txtStateCode1.TabIndex = 21
        Me.txtStateCode1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEfileMsg
        '
        Me.lblEfileMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblEfileMsg.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold)
        Me.lblEfileMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEfileMsg.Location = New System.Drawing.Point(4, 610)
        Me.lblEfileMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEfileMsg.Name = "lblEfileMsg"
        Me.lblEfileMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEfileMsg.Size = New System.Drawing.Size(858, 30)
        Me.lblEfileMsg.TabIndex = 276
        Me.lblEfileMsg.Text = " This form can be e-filed through the software by selecting E-File in the menu bar " &
    " "
        Me.lblEfileMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInstruction
        '
        Me.lblInstruction.AutoSize = True
        Me.lblInstruction.BackColor = System.Drawing.Color.Transparent
        Me.lblInstruction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblInstruction.Font = New System.Drawing.Font("Arial", 10.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblInstruction.ForeColor = System.Drawing.Color.Blue
        Me.lblInstruction.Location = New System.Drawing.Point(4, 561)
        Me.lblInstruction.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstruction.Size = New System.Drawing.Size(258, 18)
        Me.lblInstruction.TabIndex = 274
        Me.lblInstruction.Text = "Official 1099-MISC  IRS Instructions"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(3, 118)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(315, 25)
        Me.Label42.TabIndex = 234
        Me.Label42.Text = "City or town, state or province, country, and ZIP or foreign postal code"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(3, 61)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(174, 14)
        Me.Label41.TabIndex = 233
        Me.Label41.Text = "Street address  (including apt. no.)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(3, 4)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(97, 14)
        Me.Label40.TabIndex = 232
        Me.Label40.Text = "RECIPIENT'S  name"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(581, 560)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(283, 16)
        Me.Label6.TabIndex = 227
        Me.Label6.Text = "Department of Treasury -- Internal Revenue Service "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'plRents
        '
        Me.plRents.BackColor = System.Drawing.Color.Transparent
        Me.plRents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plRents.Controls.Add(Me.Label25)
        Me.plRents.Controls.Add(Me.Label9)
        Me.plRents.Controls.Add(Me.Label24_0)
        Me.plRents.Location = New System.Drawing.Point(328, 34)
        Me.plRents.Margin = New System.Windows.Forms.Padding(4)
        Me.plRents.Name = "plRents"
        Me.plRents.Size = New System.Drawing.Size(163, 54)
        Me.plRents.TabIndex = 100
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(17, 2)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(35, 14)
        Me.Label25.TabIndex = 228
        Me.Label25.Text = "Rents"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(1, 1)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(15, 16)
        Me.Label9.TabIndex = 227
        Me.Label9.Text = "1"
        '
        'Label24_0
        '
        Me.Label24_0.BackColor = System.Drawing.Color.Transparent
        Me.Label24_0.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_0.Location = New System.Drawing.Point(1, 34)
        Me.Label24_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_0.Name = "Label24_0"
        Me.Label24_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_0.Size = New System.Drawing.Size(17, 16)
        Me.Label24_0.TabIndex = 229
        Me.Label24_0.Text = "$"
        Me.Label24_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblClientId
        '
        Me.lblClientId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClientId.Location = New System.Drawing.Point(759, 157)
        Me.lblClientId.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblClientId.Name = "lblClientId"
        Me.lblClientId.Size = New System.Drawing.Size(29, 28)
        Me.lblClientId.TabIndex = 286
        Me.lblClientId.Visible = False
        '
        'lbId
        '
        Me.lbId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbId.Location = New System.Drawing.Point(717, 157)
        Me.lbId.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbId.Name = "lbId"
        Me.lbId.Size = New System.Drawing.Size(34, 28)
        Me.lbId.TabIndex = 287
        Me.lbId.Visible = False
        '
        'plPayer
        '
        Me.plPayer.BackColor = System.Drawing.Color.Transparent
        Me.plPayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plPayer.Controls.Add(Me.lbPayerInfo)
        Me.plPayer.Controls.Add(Me.txtFilerEntityName1)
        Me.plPayer.Controls.Add(Me.txtFilerEntityName2)
        Me.plPayer.Controls.Add(Me.Label24)
        Me.plPayer.Controls.Add(Me.txtFilerAddressLine1)
        Me.plPayer.Controls.Add(Me.txtFilerAddressLine2)
        Me.plPayer.Controls.Add(Me.txtFilerAddressCityStateZip)
        Me.plPayer.Controls.Add(Me.txtFilerPhone)
        Me.plPayer.Location = New System.Drawing.Point(4, 34)
        Me.plPayer.Margin = New System.Windows.Forms.Padding(4)
        Me.plPayer.Name = "plPayer"
        Me.plPayer.Size = New System.Drawing.Size(325, 145)
        Me.plPayer.TabIndex = 1
        '
        'lbPayerInfo
        '
        Me.lbPayerInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbPayerInfo.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.lbPayerInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbPayerInfo.Location = New System.Drawing.Point(4, 38)
        Me.lbPayerInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbPayerInfo.Name = "lbPayerInfo"
        Me.lbPayerInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPayerInfo.Size = New System.Drawing.Size(318, 104)
        Me.lbPayerInfo.TabIndex = 1109
        Me.lbPayerInfo.Text = "Payer Info"
        Me.lbPayerInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFilerEntityName1
        '
        Me.txtFilerEntityName1.AcceptsReturn = True
        Me.txtFilerEntityName1.BackColor = System.Drawing.Color.White
        Me.txtFilerEntityName1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerEntityName1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerEntityName1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerEntityName1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerEntityName1.Location = New System.Drawing.Point(4, 38)
        Me.txtFilerEntityName1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerEntityName1.MaxLength = 0
        Me.txtFilerEntityName1.Name = "txtFilerEntityName1"
        Me.txtFilerEntityName1.ReadOnly = True
        Me.txtFilerEntityName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerEntityName1.Size = New System.Drawing.Size(309, 14)
        Me.txtFilerEntityName1.TabIndex = 300
        Me.txtFilerEntityName1.TabStop = False
        Me.txtFilerEntityName1.Visible = False
        '
        'txtFilerEntityName2
        '
        Me.txtFilerEntityName2.AcceptsReturn = True
        Me.txtFilerEntityName2.BackColor = System.Drawing.Color.White
        Me.txtFilerEntityName2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerEntityName2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerEntityName2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFilerEntityName2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerEntityName2.Location = New System.Drawing.Point(4, 55)
        Me.txtFilerEntityName2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerEntityName2.MaxLength = 0
        Me.txtFilerEntityName2.Name = "txtFilerEntityName2"
        Me.txtFilerEntityName2.ReadOnly = True
        Me.txtFilerEntityName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerEntityName2.Size = New System.Drawing.Size(309, 14)
        Me.txtFilerEntityName2.TabIndex = 301
        Me.txtFilerEntityName2.TabStop = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(3, 2)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(315, 34)
        Me.Label24.TabIndex = 310
        Me.Label24.Text = "PAYER'S name, street address, city or town, state or province, country, ZIP or fo" &
    "reign postal code, and telephone no."
        '
        'plTIN
        '
        Me.plTIN.BackColor = System.Drawing.Color.Transparent
        Me.plTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plTIN.Controls.Add(Me.PnlVertical3)
        Me.plTIN.Controls.Add(Me.Label39)
        Me.plTIN.Controls.Add(Me.Label38)
        Me.plTIN.Location = New System.Drawing.Point(4, 178)
        Me.plTIN.Margin = New System.Windows.Forms.Padding(4)
        Me.plTIN.Name = "plTIN"
        Me.plTIN.Size = New System.Drawing.Size(325, 40)
        Me.plTIN.TabIndex = 2
        '
        'PnlVertical3
        '
        Me.PnlVertical3.BackColor = System.Drawing.Color.Transparent
        Me.PnlVertical3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlVertical3.Location = New System.Drawing.Point(160, -1)
        Me.PnlVertical3.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlVertical3.Name = "PnlVertical3"
        Me.PnlVertical3.Size = New System.Drawing.Size(1, 39)
        Me.PnlVertical3.TabIndex = 485
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(164, 2)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(86, 14)
        Me.Label39.TabIndex = 232
        Me.Label39.Text = "RECIPIENT'S  TIN"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(3, 2)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(73, 14)
        Me.Label38.TabIndex = 231
        Me.Label38.Text = "PAYER'S  TIN "
        '
        'plRecipient
        '
        Me.plRecipient.BackColor = System.Drawing.Color.Transparent
        Me.plRecipient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plRecipient.Controls.Add(Me.txtRecipientAddressCityStateCountryPostalCode)
        Me.plRecipient.Controls.Add(Me.txtCompanyName)
        Me.plRecipient.Controls.Add(Me.txtRecipientAddressLine1)
        Me.plRecipient.Controls.Add(Me.Label41)
        Me.plRecipient.Controls.Add(Me.Label42)
        Me.plRecipient.Controls.Add(Me.txtRecipientAddressLine2)
        Me.plRecipient.Controls.Add(Me.Label40)
        Me.plRecipient.Controls.Add(Me.txtRecipientNameFirst)
        Me.plRecipient.Controls.Add(Me.txtRecipientNameMiddleInitial)
        Me.plRecipient.Controls.Add(Me.txtRecipientNameLast)
        Me.plRecipient.Controls.Add(Me.txtRecipientNameSuffix)
        Me.plRecipient.Location = New System.Drawing.Point(4, 217)
        Me.plRecipient.Margin = New System.Windows.Forms.Padding(4)
        Me.plRecipient.Name = "plRecipient"
        Me.plRecipient.Size = New System.Drawing.Size(325, 165)
        Me.plRecipient.TabIndex = 3
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AcceptsReturn = True
        Me.txtCompanyName.BackColor = System.Drawing.Color.White
        Me.txtCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCompanyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyName.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyName.Location = New System.Drawing.Point(4, 39)
        Me.txtCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompanyName.MaxLength = 0
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.ReadOnly = True
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyName.Size = New System.Drawing.Size(309, 14)
        Me.txtCompanyName.TabIndex = 487
        Me.txtCompanyName.TabStop = False
        '
        'plFATCA
        '
        Me.plFATCA.BackColor = System.Drawing.Color.Transparent
        Me.plFATCA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plFATCA.Controls.Add(Me.Label58)
        Me.plFATCA.Controls.Add(Me.plBlank)
        Me.plFATCA.Location = New System.Drawing.Point(4, 381)
        Me.plFATCA.Margin = New System.Windows.Forms.Padding(4)
        Me.plFATCA.Name = "plFATCA"
        Me.plFATCA.Size = New System.Drawing.Size(325, 77)
        Me.plFATCA.TabIndex = 4
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(248, 4)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(66, 29)
        Me.Label58.TabIndex = 1506
        Me.Label58.Text = "FATCA filing requirement"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'plBlank
        '
        Me.plBlank.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.plBlank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.plBlank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plBlank.Location = New System.Drawing.Point(0, -1)
        Me.plBlank.Margin = New System.Windows.Forms.Padding(4)
        Me.plBlank.Name = "plBlank"
        Me.plBlank.Size = New System.Drawing.Size(239, 76)
        Me.plBlank.TabIndex = 1502
        Me.plBlank.TabStop = True
        '
        'plAccount
        '
        Me.plAccount.BackColor = System.Drawing.Color.Transparent
        Me.plAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plAccount.Controls.Add(Me.Label43)
        Me.plAccount.Location = New System.Drawing.Point(4, 457)
        Me.plAccount.Margin = New System.Windows.Forms.Padding(4)
        Me.plAccount.Name = "plAccount"
        Me.plAccount.Size = New System.Drawing.Size(240, 56)
        Me.plAccount.TabIndex = 1900
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(3, 2)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(175, 14)
        Me.Label43.TabIndex = 308
        Me.Label43.Text = "Account number (see instructions)"
        '
        'Label24_15
        '
        Me.Label24_15.BackColor = System.Drawing.Color.Transparent
        Me.Label24_15.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_15.Location = New System.Drawing.Point(1, 21)
        Me.Label24_15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_15.Name = "Label24_15"
        Me.Label24_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_15.Size = New System.Drawing.Size(17, 16)
        Me.Label24_15.TabIndex = 271
        Me.Label24_15.Text = "$"
        Me.Label24_15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(18, 2)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(118, 14)
        Me.Label54.TabIndex = 269
        Me.Label54.Text = "Section 409A deferrals"
        '
        'Label24_16
        '
        Me.Label24_16.BackColor = System.Drawing.Color.Transparent
        Me.Label24_16.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_16.Location = New System.Drawing.Point(1, 34)
        Me.Label24_16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_16.Name = "Label24_16"
        Me.Label24_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_16.Size = New System.Drawing.Size(17, 16)
        Me.Label24_16.TabIndex = 267
        Me.Label24_16.Text = "$"
        Me.Label24_16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(18, 2)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(140, 26)
        Me.Label15.TabIndex = 265
        Me.Label15.Text = "Nonqualified deferred compensation"
        '
        'plStateTax
        '
        Me.plStateTax.BackColor = System.Drawing.Color.Transparent
        Me.plStateTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plStateTax.Controls.Add(Me.Label52)
        Me.plStateTax.Controls.Add(Me.Label24_9)
        Me.plStateTax.Controls.Add(Me.Label24_11)
        Me.plStateTax.Controls.Add(Me.Label48)
        Me.plStateTax.Location = New System.Drawing.Point(328, 457)
        Me.plStateTax.Margin = New System.Windows.Forms.Padding(4)
        Me.plStateTax.Name = "plStateTax"
        Me.plStateTax.Size = New System.Drawing.Size(163, 56)
        Me.plStateTax.TabIndex = 1600
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(18, 2)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(94, 14)
        Me.Label52.TabIndex = 256
        Me.Label52.Text = "State tax withheld"
        '
        'Label24_9
        '
        Me.Label24_9.BackColor = System.Drawing.Color.Transparent
        Me.Label24_9.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_9.Location = New System.Drawing.Point(1, 37)
        Me.Label24_9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_9.Name = "Label24_9"
        Me.Label24_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_9.Size = New System.Drawing.Size(17, 16)
        Me.Label24_9.TabIndex = 253
        Me.Label24_9.Text = "$"
        Me.Label24_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24_11
        '
        Me.Label24_11.BackColor = System.Drawing.Color.Transparent
        Me.Label24_11.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_11.Location = New System.Drawing.Point(1, 16)
        Me.Label24_11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_11.Name = "Label24_11"
        Me.Label24_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_11.Size = New System.Drawing.Size(17, 16)
        Me.Label24_11.TabIndex = 254
        Me.Label24_11.Text = "$"
        Me.Label24_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(1, 1)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(19, 14)
        Me.Label48.TabIndex = 255
        Me.Label48.Text = "16"
        '
        'plOtherIncome
        '
        Me.plOtherIncome.BackColor = System.Drawing.Color.Transparent
        Me.plOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plOtherIncome.Controls.Add(Me.Label24_12)
        Me.plOtherIncome.Controls.Add(Me.Label45)
        Me.plOtherIncome.Controls.Add(Me.Label46)
        Me.plOtherIncome.Location = New System.Drawing.Point(328, 139)
        Me.plOtherIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.plOtherIncome.Name = "plOtherIncome"
        Me.plOtherIncome.Size = New System.Drawing.Size(163, 41)
        Me.plOtherIncome.TabIndex = 300
        '
        'Label24_12
        '
        Me.Label24_12.BackColor = System.Drawing.Color.Transparent
        Me.Label24_12.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_12.Location = New System.Drawing.Point(1, 21)
        Me.Label24_12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_12.Name = "Label24_12"
        Me.Label24_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_12.Size = New System.Drawing.Size(17, 16)
        Me.Label24_12.TabIndex = 485
        Me.Label24_12.Text = "$"
        Me.Label24_12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(17, 2)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(71, 14)
        Me.Label45.TabIndex = 484
        Me.Label45.Text = "Other income"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(1, 1)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(17, 16)
        Me.Label46.TabIndex = 241
        Me.Label46.Text = "3"
        '
        'plFishingBoat
        '
        Me.plFishingBoat.BackColor = System.Drawing.Color.Transparent
        Me.plFishingBoat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plFishingBoat.Controls.Add(Me.Label24_3)
        Me.plFishingBoat.Controls.Add(Me.Label28)
        Me.plFishingBoat.Controls.Add(Me.Label12)
        Me.plFishingBoat.Location = New System.Drawing.Point(328, 178)
        Me.plFishingBoat.Margin = New System.Windows.Forms.Padding(4)
        Me.plFishingBoat.Name = "plFishingBoat"
        Me.plFishingBoat.Size = New System.Drawing.Size(163, 40)
        Me.plFishingBoat.TabIndex = 500
        '
        'Label24_3
        '
        Me.Label24_3.BackColor = System.Drawing.Color.Transparent
        Me.Label24_3.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_3.Location = New System.Drawing.Point(1, 21)
        Me.Label24_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_3.Name = "Label24_3"
        Me.Label24_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_3.Size = New System.Drawing.Size(17, 16)
        Me.Label24_3.TabIndex = 218
        Me.Label24_3.Text = "$"
        Me.Label24_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(17, 2)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(114, 14)
        Me.Label28.TabIndex = 217
        Me.Label28.Text = "Fishing boat proceeds"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(1, 1)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(15, 16)
        Me.Label12.TabIndex = 205
        Me.Label12.Text = "5"
        '
        'plDirectSales
        '
        Me.plDirectSales.BackColor = System.Drawing.Color.Transparent
        Me.plDirectSales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plDirectSales.Controls.Add(Me.Label14)
        Me.plDirectSales.Controls.Add(Me.chkHasPayerMadeDirectSalesGt5000)
        Me.plDirectSales.Controls.Add(Me.Label32)
        Me.plDirectSales.Location = New System.Drawing.Point(328, 217)
        Me.plDirectSales.Margin = New System.Windows.Forms.Padding(4)
        Me.plDirectSales.Name = "plDirectSales"
        Me.plDirectSales.Size = New System.Drawing.Size(163, 59)
        Me.plDirectSales.TabIndex = 700
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(1, 1)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(15, 16)
        Me.Label14.TabIndex = 221
        Me.Label14.Text = "7"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(17, 2)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(129, 54)
        Me.Label32.TabIndex = 220
        Me.Label32.Text = "Payer made direct sales totaling $5,000 or more of consumer products to recipient" &
    " for resale"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(0, 2)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(61, 14)
        Me.Label30.TabIndex = 219
        Me.Label30.Text = "File Direct *"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'plCrop
        '
        Me.plCrop.BackColor = System.Drawing.Color.Transparent
        Me.plCrop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plCrop.Controls.Add(Me.Label33)
        Me.plCrop.Controls.Add(Me.Label24_8)
        Me.plCrop.Controls.Add(Me.Label17)
        Me.plCrop.Location = New System.Drawing.Point(328, 274)
        Me.plCrop.Margin = New System.Windows.Forms.Padding(4)
        Me.plCrop.Name = "plCrop"
        Me.plCrop.Size = New System.Drawing.Size(163, 51)
        Me.plCrop.TabIndex = 900
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(17, 2)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(130, 14)
        Me.Label33.TabIndex = 228
        Me.Label33.Text = "Crop insurance proceeds"
        '
        'Label24_8
        '
        Me.Label24_8.BackColor = System.Drawing.Color.Transparent
        Me.Label24_8.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_8.Location = New System.Drawing.Point(1, 31)
        Me.Label24_8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_8.Name = "Label24_8"
        Me.Label24_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_8.Size = New System.Drawing.Size(17, 16)
        Me.Label24_8.TabIndex = 229
        Me.Label24_8.Text = "$"
        Me.Label24_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(1, 1)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(15, 16)
        Me.Label17.TabIndex = 221
        Me.Label17.Text = "9"
        '
        'plFishPurchased
        '
        Me.plFishPurchased.BackColor = System.Drawing.Color.Transparent
        Me.plFishPurchased.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plFishPurchased.Controls.Add(Me.Label56)
        Me.plFishPurchased.Controls.Add(Me.Label57)
        Me.plFishPurchased.Controls.Add(Me.Label20)
        Me.plFishPurchased.Location = New System.Drawing.Point(328, 324)
        Me.plFishPurchased.Margin = New System.Windows.Forms.Padding(4)
        Me.plFishPurchased.Name = "plFishPurchased"
        Me.plFishPurchased.Size = New System.Drawing.Size(163, 41)
        Me.plFishPurchased.TabIndex = 1100
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(1, 21)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(17, 16)
        Me.Label56.TabIndex = 274
        Me.Label56.Text = "$"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(18, 2)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(132, 14)
        Me.Label57.TabIndex = 273
        Me.Label57.Text = "Fish purchased for resale"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(1, 1)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(21, 16)
        Me.Label20.TabIndex = 271
        Me.Label20.Text = "11"
        '
        'plOverTime
        '
        Me.plOverTime.BackColor = System.Drawing.Color.Transparent
        Me.plOverTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plOverTime.Controls.Add(Me.Label34)
        Me.plOverTime.Controls.Add(Me.Label19)
        Me.plOverTime.Controls.Add(Me.Label23)
        Me.plOverTime.Location = New System.Drawing.Point(328, 405)
        Me.plOverTime.Margin = New System.Windows.Forms.Padding(4)
        Me.plOverTime.Name = "plOverTime"
        Me.plOverTime.Size = New System.Drawing.Size(163, 53)
        Me.plOverTime.TabIndex = 1400
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(1, 34)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(17, 16)
        Me.Label34.TabIndex = 1707
        Me.Label34.Text = "$"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(18, 2)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(120, 14)
        Me.Label19.TabIndex = 1706
        Me.Label19.Text = "Overtime compensation"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(1, 1)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(19, 14)
        Me.Label23.TabIndex = 1705
        Me.Label23.Text = "14"
        '
        'plRoyalties
        '
        Me.plRoyalties.BackColor = System.Drawing.Color.Transparent
        Me.plRoyalties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plRoyalties.Controls.Add(Me.Label26)
        Me.plRoyalties.Controls.Add(Me.Label24_2)
        Me.plRoyalties.Controls.Add(Me.Label10)
        Me.plRoyalties.Location = New System.Drawing.Point(328, 86)
        Me.plRoyalties.Margin = New System.Windows.Forms.Padding(4)
        Me.plRoyalties.Name = "plRoyalties"
        Me.plRoyalties.Size = New System.Drawing.Size(163, 54)
        Me.plRoyalties.TabIndex = 200
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(17, 2)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(51, 14)
        Me.Label26.TabIndex = 230
        Me.Label26.Text = "Royalties"
        '
        'Label24_2
        '
        Me.Label24_2.BackColor = System.Drawing.Color.Transparent
        Me.Label24_2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_2.Location = New System.Drawing.Point(1, 34)
        Me.Label24_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_2.Name = "Label24_2"
        Me.Label24_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_2.Size = New System.Drawing.Size(17, 16)
        Me.Label24_2.TabIndex = 229
        Me.Label24_2.Text = "$"
        Me.Label24_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(1, 2)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(15, 16)
        Me.Label10.TabIndex = 228
        Me.Label10.Text = "2"
        '
        'plFedtax
        '
        Me.plFedtax.BackColor = System.Drawing.Color.Transparent
        Me.plFedtax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plFedtax.Controls.Add(Me.Label16)
        Me.plFedtax.Controls.Add(Me.Label24_6)
        Me.plFedtax.Controls.Add(Me.Label31)
        Me.plFedtax.Location = New System.Drawing.Point(490, 139)
        Me.plFedtax.Margin = New System.Windows.Forms.Padding(4)
        Me.plFedtax.Name = "plFedtax"
        Me.plFedtax.Size = New System.Drawing.Size(166, 40)
        Me.plFedtax.TabIndex = 400
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(1, 1)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(14, 16)
        Me.Label16.TabIndex = 240
        Me.Label16.Text = "4"
        '
        'Label24_6
        '
        Me.Label24_6.BackColor = System.Drawing.Color.Transparent
        Me.Label24_6.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_6.Location = New System.Drawing.Point(1, 21)
        Me.Label24_6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_6.Name = "Label24_6"
        Me.Label24_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_6.Size = New System.Drawing.Size(17, 16)
        Me.Label24_6.TabIndex = 239
        Me.Label24_6.Text = "$"
        Me.Label24_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(17, 2)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(142, 14)
        Me.Label31.TabIndex = 238
        Me.Label31.Text = "Federal income tax withheld"
        '
        'plMedical
        '
        Me.plMedical.BackColor = System.Drawing.Color.Transparent
        Me.plMedical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plMedical.Controls.Add(Me.Label24_4)
        Me.plMedical.Controls.Add(Me.Label29)
        Me.plMedical.Controls.Add(Me.Label13)
        Me.plMedical.Location = New System.Drawing.Point(490, 178)
        Me.plMedical.Margin = New System.Windows.Forms.Padding(4)
        Me.plMedical.Name = "plMedical"
        Me.plMedical.Size = New System.Drawing.Size(166, 40)
        Me.plMedical.TabIndex = 600
        '
        'Label24_4
        '
        Me.Label24_4.BackColor = System.Drawing.Color.Transparent
        Me.Label24_4.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_4.Location = New System.Drawing.Point(1, 21)
        Me.Label24_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_4.Name = "Label24_4"
        Me.Label24_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_4.Size = New System.Drawing.Size(17, 16)
        Me.Label24_4.TabIndex = 219
        Me.Label24_4.Text = "$"
        Me.Label24_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(14, 1)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(152, 15)
        Me.Label29.TabIndex = 218
        Me.Label29.Text = "Medical and health care payments "
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(1, 1)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(17, 16)
        Me.Label13.TabIndex = 206
        Me.Label13.Text = "6"
        '
        'plSubstitute
        '
        Me.plSubstitute.BackColor = System.Drawing.Color.Transparent
        Me.plSubstitute.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plSubstitute.Controls.Add(Me.Label27)
        Me.plSubstitute.Controls.Add(Me.Label11)
        Me.plSubstitute.Controls.Add(Me.Label24_1)
        Me.plSubstitute.Location = New System.Drawing.Point(490, 217)
        Me.plSubstitute.Margin = New System.Windows.Forms.Padding(4)
        Me.plSubstitute.Name = "plSubstitute"
        Me.plSubstitute.Size = New System.Drawing.Size(166, 59)
        Me.plSubstitute.TabIndex = 800
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(17, 2)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(140, 29)
        Me.Label27.TabIndex = 243
        Me.Label27.Text = "Substitute payments in lieu of dividends or interest"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(1, 1)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(15, 16)
        Me.Label11.TabIndex = 245
        Me.Label11.Text = "8"
        '
        'Label24_1
        '
        Me.Label24_1.BackColor = System.Drawing.Color.Transparent
        Me.Label24_1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_1.Location = New System.Drawing.Point(1, 39)
        Me.Label24_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_1.Name = "Label24_1"
        Me.Label24_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_1.Size = New System.Drawing.Size(17, 16)
        Me.Label24_1.TabIndex = 244
        Me.Label24_1.Text = "$"
        Me.Label24_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'plAttorney
        '
        Me.plAttorney.BackColor = System.Drawing.Color.Transparent
        Me.plAttorney.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plAttorney.Controls.Add(Me.Label51)
        Me.plAttorney.Controls.Add(Me.Label18)
        Me.plAttorney.Controls.Add(Me.Label24_10)
        Me.plAttorney.Location = New System.Drawing.Point(490, 274)
        Me.plAttorney.Margin = New System.Windows.Forms.Padding(4)
        Me.plAttorney.Name = "plAttorney"
        Me.plAttorney.Size = New System.Drawing.Size(166, 51)
        Me.plAttorney.TabIndex = 1000
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(18, 2)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(134, 25)
        Me.Label51.TabIndex = 257
        Me.Label51.Text = "Gross proceeds paid to an attorney"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(1, 1)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(24, 16)
        Me.Label18.TabIndex = 227
        Me.Label18.Text = "10"
        '
        'Label24_10
        '
        Me.Label24_10.BackColor = System.Drawing.Color.Transparent
        Me.Label24_10.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_10.Location = New System.Drawing.Point(1, 31)
        Me.Label24_10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_10.Name = "Label24_10"
        Me.Label24_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_10.Size = New System.Drawing.Size(17, 16)
        Me.Label24_10.TabIndex = 258
        Me.Label24_10.Text = "$"
        Me.Label24_10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'plSection409a
        '
        Me.plSection409a.BackColor = System.Drawing.Color.Transparent
        Me.plSection409a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plSection409a.Controls.Add(Me.Label24_15)
        Me.plSection409a.Controls.Add(Me.Label54)
        Me.plSection409a.Controls.Add(Me.Label21)
        Me.plSection409a.Location = New System.Drawing.Point(490, 324)
        Me.plSection409a.Margin = New System.Windows.Forms.Padding(4)
        Me.plSection409a.Name = "plSection409a"
        Me.plSection409a.Size = New System.Drawing.Size(166, 41)
        Me.plSection409a.TabIndex = 1200
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(1, 1)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(22, 16)
        Me.Label21.TabIndex = 270
        Me.Label21.Text = "12"
        '
        'plNonqualified
        '
        Me.plNonqualified.BackColor = System.Drawing.Color.Transparent
        Me.plNonqualified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plNonqualified.Controls.Add(Me.Label15)
        Me.plNonqualified.Controls.Add(Me.Label5)
        Me.plNonqualified.Controls.Add(Me.Label24_16)
        Me.plNonqualified.Location = New System.Drawing.Point(490, 405)
        Me.plNonqualified.Margin = New System.Windows.Forms.Padding(4)
        Me.plNonqualified.Name = "plNonqualified"
        Me.plNonqualified.Size = New System.Drawing.Size(166, 53)
        Me.plNonqualified.TabIndex = 1500
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(1, 1)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(24, 15)
        Me.Label5.TabIndex = 256
        Me.Label5.Text = "15"
        '
        'plStateName
        '
        Me.plStateName.BackColor = System.Drawing.Color.Transparent
        Me.plStateName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plStateName.Controls.Add(Me.Label35)
        Me.plStateName.Controls.Add(Me.Label49)
        Me.plStateName.Location = New System.Drawing.Point(490, 457)
        Me.plStateName.Margin = New System.Windows.Forms.Padding(4)
        Me.plStateName.Name = "plStateName"
        Me.plStateName.Size = New System.Drawing.Size(166, 56)
        Me.plStateName.TabIndex = 1700
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(18, 2)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(116, 14)
        Me.Label35.TabIndex = 250
        Me.Label35.Text = "State/Payer's state no."
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(1, 1)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(24, 16)
        Me.Label49.TabIndex = 251
        Me.Label49.Text = "17"
        '
        'plStateIncome
        '
        Me.plStateIncome.BackColor = System.Drawing.Color.Transparent
        Me.plStateIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plStateIncome.Controls.Add(Me.Label53)
        Me.plStateIncome.Controls.Add(Me.Label24_14)
        Me.plStateIncome.Controls.Add(Me.Label24_13)
        Me.plStateIncome.Controls.Add(Me.Label50)
        Me.plStateIncome.Location = New System.Drawing.Point(713, 457)
        Me.plStateIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.plStateIncome.Name = "plStateIncome"
        Me.plStateIncome.Size = New System.Drawing.Size(152, 56)
        Me.plStateIncome.TabIndex = 1800
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(18, 2)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(69, 14)
        Me.Label53.TabIndex = 259
        Me.Label53.Text = "State income"
        '
        'Label24_14
        '
        Me.Label24_14.BackColor = System.Drawing.Color.Transparent
        Me.Label24_14.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_14.Location = New System.Drawing.Point(1, 37)
        Me.Label24_14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_14.Name = "Label24_14"
        Me.Label24_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_14.Size = New System.Drawing.Size(17, 16)
        Me.Label24_14.TabIndex = 261
        Me.Label24_14.Text = "$"
        '
        'Label24_13
        '
        Me.Label24_13.BackColor = System.Drawing.Color.Transparent
        Me.Label24_13.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24_13.Location = New System.Drawing.Point(1, 16)
        Me.Label24_13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24_13.Name = "Label24_13"
        Me.Label24_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24_13.Size = New System.Drawing.Size(17, 16)
        Me.Label24_13.TabIndex = 260
        Me.Label24_13.Text = "$"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(1, 1)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(24, 16)
        Me.Label50.TabIndex = 258
        Me.Label50.Text = "18"
        '
        'plForm
        '
        Me.plForm.BackColor = System.Drawing.Color.Transparent
        Me.plForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plForm.Controls.Add(Me.plCalendar)
        Me.plForm.Controls.Add(Me.Label22)
        Me.plForm.Controls.Add(Me.Label3)
        Me.plForm.Controls.Add(Me.Label4)
        Me.plForm.Controls.Add(Me.Label2)
        Me.plForm.Location = New System.Drawing.Point(490, 34)
        Me.plForm.Margin = New System.Windows.Forms.Padding(4)
        Me.plForm.Name = "plForm"
        Me.plForm.Size = New System.Drawing.Size(131, 106)
        Me.plForm.TabIndex = 5
        '
        'plCalendar
        '
        Me.plCalendar.BackColor = System.Drawing.Color.Transparent
        Me.plCalendar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plCalendar.Controls.Add(Me.txtYear)
        Me.plCalendar.Controls.Add(Me.Label47)
        Me.plCalendar.Location = New System.Drawing.Point(-1, 64)
        Me.plCalendar.Margin = New System.Windows.Forms.Padding(4)
        Me.plCalendar.Name = "plCalendar"
        Me.plCalendar.Size = New System.Drawing.Size(131, 41)
        Me.plCalendar.TabIndex = 1838
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.Color.White
        Me.txtYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtYear.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYear.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Bold)
        Me.txtYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYear.Location = New System.Drawing.Point(35, 18)
        Me.txtYear.Margin = New System.Windows.Forms.Padding(4)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.ReadOnly = True
        Me.txtYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYear.Size = New System.Drawing.Size(60, 17)
        Me.txtYear.TabIndex = 476
        Me.txtYear.TabStop = False
        Me.txtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(1, 1)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(125, 16)
        Me.Label47.TabIndex = 475
        Me.Label47.Text = "For calendar year"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(1, 49)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(127, 15)
        Me.Label22.TabIndex = 483
        Me.Label22.Text = "(Rev. December 2026)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(9, 27)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(31, 14)
        Me.Label3.TabIndex = 481
        Me.Label3.Text = "Form"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(39, 26)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(83, 18)
        Me.Label4.TabIndex = 482
        Me.Label4.Text = "1099-MISC"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(1, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(127, 16)
        Me.Label2.TabIndex = 481
        Me.Label2.Text = "OMB No. 1545--0115"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(252, 11)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(38, 16)
        Me.Label37.TabIndex = 480
        Me.Label37.Text = "VOID"
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(59, 7)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(127, 26)
        Me.Label59.TabIndex = 478
        Me.Label59.Text = "1099-MISC"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(10, 10)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(45, 18)
        Me.Label60.TabIndex = 477
        Me.Label60.Text = "Form"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(379, 11)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(87, 16)
        Me.Label61.TabIndex = 479
        Me.Label61.Text = "CORRECTED"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(690, 58)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(171, 58)
        Me.Label1.TabIndex = 481
        Me.Label1.Text = "Miscellaneous Information"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbNotice
        '
        Me.lbNotice.BackColor = System.Drawing.Color.Transparent
        Me.lbNotice.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lbNotice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbNotice.Location = New System.Drawing.Point(730, 210)
        Me.lbNotice.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbNotice.Name = "lbNotice"
        Me.lbNotice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbNotice.Size = New System.Drawing.Size(125, 150)
        Me.lbNotice.TabIndex = 482
        Me.lbNotice.Text = "For Privacy Act and Paperwork Reduction Act Notice, see the 2020 General Instruct" &
    "ions for Certain Information Returns."
        Me.lbNotice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtOtherIncome
        '
        Me.txtOtherIncome.AcceptsReturn = True
        Me.txtOtherIncome.BackColor = System.Drawing.Color.White
        Me.txtOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOtherIncome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherIncome.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtOtherIncome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherIncome.Location = New System.Drawing.Point(349, 159)
        Me.txtOtherIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherIncome.MaxLength = 13
        Me.txtOtherIncome.Name = "txtOtherIncome"
        Me.txtOtherIncome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherIncome.Size = New System.Drawing.Size(129, 14)
        Me.txtOtherIncome.TabIndex = 5
        Me.txtOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'plFileDirect
        '
        Me.plFileDirect.BackColor = System.Drawing.Color.Transparent
        Me.plFileDirect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plFileDirect.Controls.Add(Me.chkStateFiling2)
        Me.plFileDirect.Controls.Add(Me.chkStateFiling1)
        Me.plFileDirect.Controls.Add(Me.Label30)
        Me.plFileDirect.Location = New System.Drawing.Point(655, 457)
        Me.plFileDirect.Margin = New System.Windows.Forms.Padding(4)
        Me.plFileDirect.Name = "plFileDirect"
        Me.plFileDirect.Size = New System.Drawing.Size(59, 56)
        Me.plFileDirect.TabIndex = 1750
        '
        'chkStateFiling2
        '
        Me.chkStateFiling2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkStateFiling2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.chkStateFiling2.Location = New System.Drawing.Point(21, 35)
        Me.chkStateFiling2.Margin = New System.Windows.Forms.Padding(4)
        Me.chkStateFiling2.Name = "chkStateFiling2"
        Me.chkStateFiling2.Size = New System.Drawing.Size(24, 16)
        Me.chkStateFiling2.TabIndex = 221
        Me.chkStateFiling2.TabStop = False
        Me.chkStateFiling2.UseVisualStyleBackColor = True
        '
        'chkStateFiling1
        '
        Me.chkStateFiling1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkStateFiling1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.chkStateFiling1.Location = New System.Drawing.Point(21, 17)
        Me.chkStateFiling1.Margin = New System.Windows.Forms.Padding(4)
        Me.chkStateFiling1.Name = "chkStateFiling1"
        Me.chkStateFiling1.Size = New System.Drawing.Size(24, 16)
        Me.chkStateFiling1.TabIndex = 220
        Me.chkStateFiling1.TabStop = False
        Me.chkStateFiling1.UseVisualStyleBackColor = True
        '
        'pnlFilingDirect
        '
        Me.pnlFilingDirect.BackColor = System.Drawing.Color.Beige
        Me.pnlFilingDirect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFilingDirect.Controls.Add(Me.lbDirectStates)
        Me.pnlFilingDirect.Location = New System.Drawing.Point(4, 512)
        Me.pnlFilingDirect.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlFilingDirect.Name = "pnlFilingDirect"
        Me.pnlFilingDirect.Size = New System.Drawing.Size(861, 43)
        Me.pnlFilingDirect.TabIndex = 1504
        '
        'lbDirectStates
        '
        Me.lbDirectStates.BackColor = System.Drawing.Color.Transparent
        Me.lbDirectStates.Font = New System.Drawing.Font("Calibri", 10.2!)
        Me.lbDirectStates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbDirectStates.Location = New System.Drawing.Point(1, 1)
        Me.lbDirectStates.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbDirectStates.Name = "lbDirectStates"
        Me.lbDirectStates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbDirectStates.Size = New System.Drawing.Size(850, 37)
        Me.lbDirectStates.TabIndex = 219
        Me.lbDirectStates.Text = "You may check File Direct* if you want to electronically file your State Tax info" &
    "rmation directly to your State.  "
        Me.lbDirectStates.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRents
        '
        Me.txtRents.AcceptsReturn = True
        Me.txtRents.BackColor = System.Drawing.Color.White
        Me.txtRents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRents.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRents.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtRents.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRents.Location = New System.Drawing.Point(349, 68)
        Me.txtRents.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRents.MaxLength = 13
        Me.txtRents.Name = "txtRents"
        Me.txtRents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRents.Size = New System.Drawing.Size(129, 14)
        Me.txtRents.TabIndex = 3
        Me.txtRents.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCropInsuranceProceeds
        '
        Me.txtCropInsuranceProceeds.AcceptsReturn = True
        Me.txtCropInsuranceProceeds.BackColor = System.Drawing.Color.White
        Me.txtCropInsuranceProceeds.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCropInsuranceProceeds.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCropInsuranceProceeds.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtCropInsuranceProceeds.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCropInsuranceProceeds.Location = New System.Drawing.Point(349, 306)
        Me.txtCropInsuranceProceeds.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCropInsuranceProceeds.MaxLength = 13
        Me.txtCropInsuranceProceeds.Name = "txtCropInsuranceProceeds"
        Me.txtCropInsuranceProceeds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCropInsuranceProceeds.Size = New System.Drawing.Size(129, 14)
        Me.txtCropInsuranceProceeds.TabIndex = 11
        Me.txtCropInsuranceProceeds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPmtGrossProceedsToAttorney
        '
        Me.txtPmtGrossProceedsToAttorney.AcceptsReturn = True
        Me.txtPmtGrossProceedsToAttorney.BackColor = System.Drawing.Color.White
        Me.txtPmtGrossProceedsToAttorney.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPmtGrossProceedsToAttorney.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPmtGrossProceedsToAttorney.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtPmtGrossProceedsToAttorney.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPmtGrossProceedsToAttorney.Location = New System.Drawing.Point(511, 306)
        Me.txtPmtGrossProceedsToAttorney.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPmtGrossProceedsToAttorney.MaxLength = 13
        Me.txtPmtGrossProceedsToAttorney.Name = "txtPmtGrossProceedsToAttorney"
        Me.txtPmtGrossProceedsToAttorney.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPmtGrossProceedsToAttorney.Size = New System.Drawing.Size(129, 14)
        Me.txtPmtGrossProceedsToAttorney.TabIndex = 12
        Me.txtPmtGrossProceedsToAttorney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSection409ADeferrals
        '
        Me.txtSection409ADeferrals.AcceptsReturn = True
        Me.txtSection409ADeferrals.BackColor = System.Drawing.Color.White
        Me.txtSection409ADeferrals.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSection409ADeferrals.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSection409ADeferrals.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSection409ADeferrals.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSection409ADeferrals.Location = New System.Drawing.Point(511, 345)
        Me.txtSection409ADeferrals.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSection409ADeferrals.MaxLength = 13
        Me.txtSection409ADeferrals.Name = "txtSection409ADeferrals"
        Me.txtSection409ADeferrals.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSection409ADeferrals.Size = New System.Drawing.Size(129, 14)
        Me.txtSection409ADeferrals.TabIndex = 14
        Me.txtSection409ADeferrals.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSection409AIncome
        '
        Me.txtSection409AIncome.AcceptsReturn = True
        Me.txtSection409AIncome.BackColor = System.Drawing.Color.White
        Me.txtSection409AIncome.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSection409AIncome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSection409AIncome.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSection409AIncome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSection409AIncome.Location = New System.Drawing.Point(511, 439)
        Me.txtSection409AIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSection409AIncome.MaxLength = 13
        Me.txtSection409AIncome.Name = "txtSection409AIncome"
        Me.txtSection409AIncome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSection409AIncome.Size = New System.Drawing.Size(129, 14)
        Me.txtSection409AIncome.TabIndex = 19
        Me.txtSection409AIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFishPurchased
        '
        Me.txtFishPurchased.AcceptsReturn = True
        Me.txtFishPurchased.BackColor = System.Drawing.Color.White
        Me.txtFishPurchased.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFishPurchased.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFishPurchased.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFishPurchased.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFishPurchased.Location = New System.Drawing.Point(349, 345)
        Me.txtFishPurchased.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFishPurchased.MaxLength = 13
        Me.txtFishPurchased.Name = "txtFishPurchased"
        Me.txtFishPurchased.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFishPurchased.Size = New System.Drawing.Size(129, 14)
        Me.txtFishPurchased.TabIndex = 13
        Me.txtFishPurchased.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.AcceptsReturn = True
        Me.txtAccountNumber.BackColor = System.Drawing.Color.White
        Me.txtAccountNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAccountNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccountNumber.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAccountNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccountNumber.Location = New System.Drawing.Point(10, 492)
        Me.txtAccountNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAccountNumber.MaxLength = 20
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccountNumber.Size = New System.Drawing.Size(179, 14)
        Me.txtAccountNumber.TabIndex = 0
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(247, 462)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(79, 16)
        Me.Label44.TabIndex = 1701
        Me.Label44.Text = "2nd TIN not."
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkIsSecondTaxIdNotice
        '
        Me.chkIsSecondTaxIdNotice.AutoSize = True
        Me.chkIsSecondTaxIdNotice.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.chkIsSecondTaxIdNotice.Location = New System.Drawing.Point(280, 485)
        Me.chkIsSecondTaxIdNotice.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIsSecondTaxIdNotice.Name = "chkIsSecondTaxIdNotice"
        Me.chkIsSecondTaxIdNotice.Size = New System.Drawing.Size(15, 14)
        Me.chkIsSecondTaxIdNotice.TabIndex = 2
        Me.chkIsSecondTaxIdNotice.UseVisualStyleBackColor = True
        '
        'chkIsFatcaFilingRequirement
        '
        Me.chkIsFatcaFilingRequirement.AutoSize = True
        Me.chkIsFatcaFilingRequirement.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.chkIsFatcaFilingRequirement.Location = New System.Drawing.Point(280, 424)
        Me.chkIsFatcaFilingRequirement.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIsFatcaFilingRequirement.Name = "chkIsFatcaFilingRequirement"
        Me.chkIsFatcaFilingRequirement.Size = New System.Drawing.Size(15, 14)
        Me.chkIsFatcaFilingRequirement.TabIndex = 1
        Me.chkIsFatcaFilingRequirement.UseVisualStyleBackColor = True
        '
        'txtOvertime
        '
        Me.txtOvertime.AcceptsReturn = True
        Me.txtOvertime.BackColor = System.Drawing.Color.White
        Me.txtOvertime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOvertime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOvertime.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtOvertime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOvertime.Location = New System.Drawing.Point(349, 439)
        Me.txtOvertime.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOvertime.MaxLength = 13
        Me.txtOvertime.Name = "txtOvertime"
        Me.txtOvertime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOvertime.Size = New System.Drawing.Size(129, 14)
        Me.txtOvertime.TabIndex = 18
        Me.txtOvertime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'plCashTips
        '
        Me.plCashTips.BackColor = System.Drawing.Color.Transparent
        Me.plCashTips.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plCashTips.Controls.Add(Me.Label64)
        Me.plCashTips.Controls.Add(Me.Label36)
        Me.plCashTips.Controls.Add(Me.Label55)
        Me.plCashTips.Location = New System.Drawing.Point(328, 364)
        Me.plCashTips.Margin = New System.Windows.Forms.Padding(4)
        Me.plCashTips.Name = "plCashTips"
        Me.plCashTips.Size = New System.Drawing.Size(163, 42)
        Me.plCashTips.TabIndex = 1300
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(1, 22)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(17, 16)
        Me.Label64.TabIndex = 275
        Me.Label64.Text = "$"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(24, 2)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(52, 14)
        Me.Label36.TabIndex = 273
        Me.Label36.Text = "Cash tips"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Location = New System.Drawing.Point(1, 1)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(25, 14)
        Me.Label55.TabIndex = 271
        Me.Label55.Text = "13a"
        '
        'plTTOC
        '
        Me.plTTOC.BackColor = System.Drawing.Color.Transparent
        Me.plTTOC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plTTOC.Controls.Add(Me.Label62)
        Me.plTTOC.Controls.Add(Me.Label63)
        Me.plTTOC.Location = New System.Drawing.Point(490, 364)
        Me.plTTOC.Margin = New System.Windows.Forms.Padding(4)
        Me.plTTOC.Name = "plTTOC"
        Me.plTTOC.Size = New System.Drawing.Size(166, 42)
        Me.plTTOC.TabIndex = 1350
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(24, 2)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(34, 14)
        Me.Label62.TabIndex = 269
        Me.Label62.Text = "TTOC"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(1, 1)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(26, 14)
        Me.Label63.TabIndex = 270
        Me.Label63.Text = "13b"
        '
        'txtCashTips
        '
        Me.txtCashTips.AcceptsReturn = True
        Me.txtCashTips.BackColor = System.Drawing.Color.White
        Me.txtCashTips.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCashTips.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCashTips.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtCashTips.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCashTips.Location = New System.Drawing.Point(349, 387)
        Me.txtCashTips.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCashTips.MaxLength = 13
        Me.txtCashTips.Name = "txtCashTips"
        Me.txtCashTips.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCashTips.Size = New System.Drawing.Size(129, 14)
        Me.txtCashTips.TabIndex = 15
        Me.txtCashTips.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTTOC1
        '
        Me.txtTTOC1.AcceptsReturn = True
        Me.txtTTOC1.BackColor = System.Drawing.Color.White
        Me.txtTTOC1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTTOC1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTTOC1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtTTOC1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTTOC1.Location = New System.Drawing.Point(500, 387)
        Me.txtTTOC1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTTOC1.MaxLength = 3
        Me.txtTTOC1.Name = "txtTTOC1"
        Me.txtTTOC1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTTOC1.Size = New System.Drawing.Size(65, 14)
        Me.txtTTOC1.TabIndex = 16
        Me.txtTTOC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTTOC2
        '
        Me.txtTTOC2.AcceptsReturn = True
        Me.txtTTOC2.BackColor = System.Drawing.Color.White
        Me.txtTTOC2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTTOC2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTTOC2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtTTOC2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTTOC2.Location = New System.Drawing.Point(579, 387)
        Me.txtTTOC2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTTOC2.MaxLength = 3
        Me.txtTTOC2.Name = "txtTTOC2"
        Me.txtTTOC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTTOC2.Size = New System.Drawing.Size(65, 14)
        Me.txtTTOC2.TabIndex = 17
        Me.txtTTOC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IrsForm1099MiscUc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.txtTTOC2)
        Me.Controls.Add(Me.txtTTOC1)
        Me.Controls.Add(Me.txtCashTips)
        Me.Controls.Add(Me.plCashTips)
        Me.Controls.Add(Me.plTTOC)
        Me.Controls.Add(Me.txtOvertime)
        Me.Controls.Add(Me.plOverTime)
        Me.Controls.Add(Me.chkIsFatcaFilingRequirement)
        Me.Controls.Add(Me.chkIsSecondTaxIdNotice)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.txtFishPurchased)
        Me.Controls.Add(Me.txtSection409AIncome)
        Me.Controls.Add(Me.txtSection409ADeferrals)
        Me.Controls.Add(Me.txtPmtGrossProceedsToAttorney)
        Me.Controls.Add(Me.txtCropInsuranceProceeds)
        Me.Controls.Add(Me.txtRents)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.plFileDirect)
        Me.Controls.Add(Me.txtStateIncome1)
        Me.Controls.Add(Me.txtStateTaxWithheld1)
        Me.Controls.Add(Me.lbNotice)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.lbId)
        Me.Controls.Add(Me.lblClientId)
        Me.Controls.Add(Me.plRents)
        Me.Controls.Add(Me.chkIsCorrected)
        Me.Controls.Add(Me.chkIsVoid)
        Me.Controls.Add(Me.txtStateIncome2)
        Me.Controls.Add(Me.txtStateId2)
        Me.Controls.Add(Me.txtStateCode2)
        Me.Controls.Add(Me.txtStateId1)
        Me.Controls.Add(Me.txtOtherIncome)
        Me.Controls.Add(Me.txtFilerFederalTaxId)
        Me.Controls.Add(Me.txtRecipientTaxId)
        Me.Controls.Add(Me.txtAccountNumber)
        Me.Controls.Add(Me.txtRoyalties)
        Me.Controls.Add(Me.txtPmtMedicalAndHealthCare)
        Me.Controls.Add(Me.txtFederalTaxWithheld)
        Me.Controls.Add(Me.txtStateTaxWithheld2)
        Me.Controls.Add(Me.txtFishingBoatProceeds)
        Me.Controls.Add(Me.txtPmtSubstituteInLieuOfDivOrInt)
        Me.Controls.Add(Me.txtStateCode1)
        Me.Controls.Add(Me.lblEfileMsg)
        Me.Controls.Add(Me.lblInstruction)
        Me.Controls.Add(Me.plPayer)
        Me.Controls.Add(Me.plTIN)
        Me.Controls.Add(Me.plRecipient)
        Me.Controls.Add(Me.plStateTax)
        Me.Controls.Add(Me.plFishingBoat)
        Me.Controls.Add(Me.plDirectSales)
        Me.Controls.Add(Me.plCrop)
        Me.Controls.Add(Me.plFishPurchased)
        Me.Controls.Add(Me.plOtherIncome)
        Me.Controls.Add(Me.plRoyalties)
        Me.Controls.Add(Me.plFedtax)
        Me.Controls.Add(Me.plMedical)
        Me.Controls.Add(Me.plSubstitute)
        Me.Controls.Add(Me.plAttorney)
        Me.Controls.Add(Me.plSection409a)
        Me.Controls.Add(Me.plNonqualified)
        Me.Controls.Add(Me.plFATCA)
        Me.Controls.Add(Me.plStateIncome)
        Me.Controls.Add(Me.plForm)
        Me.Controls.Add(Me.plAccount)
        Me.Controls.Add(Me.pnlFilingDirect)
        Me.Controls.Add(Me.plStateName)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "IrsForm1099MiscUc"
        Me.Size = New System.Drawing.Size(869, 640)
        Me.plRents.ResumeLayout(False)
        Me.plRents.PerformLayout()
        Me.plPayer.ResumeLayout(False)
        Me.plPayer.PerformLayout()
        Me.plTIN.ResumeLayout(False)
        Me.plTIN.PerformLayout()
        Me.plRecipient.ResumeLayout(False)
        Me.plRecipient.PerformLayout()
        Me.plFATCA.ResumeLayout(False)
        Me.plAccount.ResumeLayout(False)
        Me.plAccount.PerformLayout()
        Me.plStateTax.ResumeLayout(False)
        Me.plStateTax.PerformLayout()
        Me.plOtherIncome.ResumeLayout(False)
        Me.plOtherIncome.PerformLayout()
        Me.plFishingBoat.ResumeLayout(False)
        Me.plFishingBoat.PerformLayout()
        Me.plDirectSales.ResumeLayout(False)
        Me.plDirectSales.PerformLayout()
        Me.plCrop.ResumeLayout(False)
        Me.plCrop.PerformLayout()
        Me.plFishPurchased.ResumeLayout(False)
        Me.plFishPurchased.PerformLayout()
        Me.plOverTime.ResumeLayout(False)
        Me.plOverTime.PerformLayout()
        Me.plRoyalties.ResumeLayout(False)
        Me.plRoyalties.PerformLayout()
        Me.plFedtax.ResumeLayout(False)
        Me.plFedtax.PerformLayout()
        Me.plMedical.ResumeLayout(False)
        Me.plMedical.PerformLayout()
        Me.plSubstitute.ResumeLayout(False)
        Me.plAttorney.ResumeLayout(False)
        Me.plSection409a.ResumeLayout(False)
        Me.plSection409a.PerformLayout()
        Me.plNonqualified.ResumeLayout(False)
        Me.plStateName.ResumeLayout(False)
        Me.plStateName.PerformLayout()
        Me.plStateIncome.ResumeLayout(False)
        Me.plStateIncome.PerformLayout()
        Me.plForm.ResumeLayout(False)
        Me.plForm.PerformLayout()
        Me.plCalendar.ResumeLayout(False)
        Me.plCalendar.PerformLayout()
        Me.plFileDirect.ResumeLayout(False)
        Me.plFileDirect.PerformLayout()
        Me.pnlFilingDirect.ResumeLayout(False)
        Me.plCashTips.ResumeLayout(False)
        Me.plCashTips.PerformLayout()
        Me.plTTOC.ResumeLayout(False)
        Me.plTTOC.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
