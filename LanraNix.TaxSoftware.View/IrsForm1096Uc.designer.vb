Partial Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFormYear = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.IrsFormData5498TA = New System.Windows.Forms.CheckBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.IrsFormData1099LPS = New System.Windows.Forms.CheckBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.IrsFormData1098vli = New System.Windows.Forms.CheckBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.IrsFormData5498QA = New System.Windows.Forms.CheckBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.IrsFormData5498Esa = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.IrsFormData1099K = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Misc = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Nec = New System.Windows.Forms.CheckBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Oid = New System.Windows.Forms.CheckBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Patr = New System.Windows.Forms.CheckBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Q = New System.Windows.Forms.CheckBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.IrsFormData1099QA = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.IrsFormData1099R = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.IrsFormData1099S = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Sa = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.IrsFormData1099SB = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.IrsFormData3921 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.IrsFormData3922 = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Int = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.IrsFormData5498 = New System.Windows.Forms.CheckBox()
        Me.Panel41 = New System.Windows.Forms.Panel()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.IrsFormData1099G = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Div = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel63 = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.IrsFormData1099DA = New System.Windows.Forms.CheckBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Panel50 = New System.Windows.Forms.Panel()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.IrsFormData1099Cap = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.IrsFormData1099c = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.IrsFormData1099b = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.IrsFormData1099A = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.Panel44 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.IrsFormData1098t = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel64 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.IrsFormData1098Q = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.IrsFormData1098F = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.IrsFormData1098E = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.IrsFormData1098C = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel59 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.IrsFormData5498Sa = New System.Windows.Forms.CheckBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.IrsFormData1098 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.IrsFormData1097BTC = New System.Windows.Forms.CheckBox()
        Me.IrsFormData1099Ltc = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Panel60 = New System.Windows.Forms.Panel()
        Me.IrsFormData1099LS = New System.Windows.Forms.CheckBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.IrsFormDataW2g = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel62 = New System.Windows.Forms.Panel()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtFederal = New System.Windows.Forms.TextBox()
        Me.lbFedTax = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTotalAmout = New System.Windows.Forms.TextBox()
        Me.lbTotalAmount = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTotalForm = New System.Windows.Forms.TextBox()
        Me.lbTotalForms = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSSN = New System.Windows.Forms.TextBox()
        Me.lbSSN = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTaxpayerNo = New System.Windows.Forms.TextBox()
        Me.lbEIN = New System.Windows.Forms.Label()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lbPhone = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.txtPersonName = New System.Windows.Forms.TextBox()
        Me.lbContactName = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtFilerEntityName2 = New System.Windows.Forms.TextBox()
        Me.txtFilerAddressCityStateZip = New System.Windows.Forms.TextBox()
        Me.lbCityStateZip = New System.Windows.Forms.Label()
        Me.txtFilerAddressLine2 = New System.Windows.Forms.TextBox()
        Me.txtFilerAddressLine1 = New System.Windows.Forms.TextBox()
        Me.lbAddress = New System.Windows.Forms.Label()
        Me.txtFilerEntityName1 = New System.Windows.Forms.TextBox()
        Me.lbFilerName = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.txtFaxNum = New System.Windows.Forms.TextBox()
        Me.lbFax = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.txtEmailAddress = New System.Windows.Forms.TextBox()
        Me.lbEmail = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblInstruction = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFormYear
        '
        Me.lblFormYear.BackColor = System.Drawing.Color.Transparent
        Me.lblFormYear.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lblFormYear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFormYear.Location = New System.Drawing.Point(783, 23)
        Me.lblFormYear.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFormYear.Name = "lblFormYear"
        Me.lblFormYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormYear.Size = New System.Drawing.Size(150, 41)
        Me.lblFormYear.TabIndex = 200
        Me.lblFormYear.Text = "2017"
        Me.lblFormYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(31, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 29)
        Me.Label2.TabIndex = 153
        Me.Label2.Text = "1096"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(20, 6)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(586, 52)
        Me.Label8.TabIndex = 197
        Me.Label8.Text = "Annual Summary and Transmittal of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "U.S. Information R" &
    "eturns"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.lblFormYear)
        Me.Panel2.Location = New System.Drawing.Point(-1, -1)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(937, 69)
        Me.Panel2.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(780, -1)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(156, 22)
        Me.Label19.TabIndex = 389
        Me.Label19.Text = "OMB No. 1545--0108"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Location = New System.Drawing.Point(150, -1)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(631, 69)
        Me.Panel4.TabIndex = 201
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.Label91)
        Me.Panel1.Controls.Add(Me.IrsFormData5498TA)
        Me.Panel1.Controls.Add(Me.Label92)
        Me.Panel1.Controls.Add(Me.Label89)
        Me.Panel1.Controls.Add(Me.IrsFormData1099LPS)
        Me.Panel1.Controls.Add(Me.Label90)
        Me.Panel1.Controls.Add(Me.Label87)
        Me.Panel1.Controls.Add(Me.IrsFormData1098vli)
        Me.Panel1.Controls.Add(Me.Label88)
        Me.Panel1.Controls.Add(Me.Label83)
        Me.Panel1.Controls.Add(Me.IrsFormData5498QA)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Label82)
        Me.Panel1.Controls.Add(Me.IrsFormData5498Esa)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.IrsFormData1099K)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label69)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Misc)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.Label70)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Nec)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Controls.Add(Me.Label71)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Oid)
        Me.Panel1.Controls.Add(Me.Label72)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Patr)
        Me.Panel1.Controls.Add(Me.Label73)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Q)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.Label74)
        Me.Panel1.Controls.Add(Me.IrsFormData1099QA)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.Label75)
        Me.Panel1.Controls.Add(Me.IrsFormData1099R)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label76)
        Me.Panel1.Controls.Add(Me.IrsFormData1099S)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label77)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Sa)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label78)
        Me.Panel1.Controls.Add(Me.IrsFormData1099SB)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label79)
        Me.Panel1.Controls.Add(Me.IrsFormData3921)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label80)
        Me.Panel1.Controls.Add(Me.IrsFormData3922)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Int)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label81)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.IrsFormData5498)
        Me.Panel1.Controls.Add(Me.Panel41)
        Me.Panel1.Controls.Add(Me.Label64)
        Me.Panel1.Controls.Add(Me.IrsFormData1099G)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Panel40)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Div)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Panel63)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.IrsFormData1099DA)
        Me.Panel1.Controls.Add(Me.Label84)
        Me.Panel1.Controls.Add(Me.Panel50)
        Me.Panel1.Controls.Add(Me.Label62)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Cap)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Panel49)
        Me.Panel1.Controls.Add(Me.Label61)
        Me.Panel1.Controls.Add(Me.IrsFormData1099c)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Panel48)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.IrsFormData1099b)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Panel35)
        Me.Panel1.Controls.Add(Me.Label59)
        Me.Panel1.Controls.Add(Me.IrsFormData1099A)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Panel51)
        Me.Panel1.Controls.Add(Me.Panel44)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.IrsFormData1098t)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Panel64)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.IrsFormData1098Q)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.IrsFormData1098F)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.Panel45)
        Me.Panel1.Controls.Add(Me.Panel34)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.IrsFormData1098E)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.IrsFormData1098C)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Panel59)
        Me.Panel1.Controls.Add(Me.Panel20)
        Me.Panel1.Controls.Add(Me.Label85)
        Me.Panel1.Controls.Add(Me.IrsFormData5498Sa)
        Me.Panel1.Controls.Add(Me.Label86)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.IrsFormData1098)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Panel33)
        Me.Panel1.Controls.Add(Me.Panel32)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label68)
        Me.Panel1.Controls.Add(Me.IrsFormData1097BTC)
        Me.Panel1.Controls.Add(Me.IrsFormData1099Ltc)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label52)
        Me.Panel1.Controls.Add(Me.Panel31)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.Panel60)
        Me.Panel1.Controls.Add(Me.IrsFormData1099LS)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.IrsFormDataW2g)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Panel62)
        Me.Panel1.Controls.Add(Me.Panel27)
        Me.Panel1.Controls.Add(Me.Panel30)
        Me.Panel1.Controls.Add(Me.Panel28)
        Me.Panel1.Controls.Add(Me.Panel26)
        Me.Panel1.Controls.Add(Me.Panel25)
        Me.Panel1.Controls.Add(Me.Panel24)
        Me.Panel1.Controls.Add(Me.Panel29)
        Me.Panel1.Controls.Add(Me.Panel23)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel21)
        Me.Panel1.Controls.Add(Me.Panel19)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Panel17)
        Me.Panel1.Controls.Add(Me.Panel15)
        Me.Panel1.Controls.Add(Me.Panel13)
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel22)
        Me.Panel1.Controls.Add(Me.Panel18)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Panel1.Location = New System.Drawing.Point(4, 9)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(937, 543)
        Me.Panel1.TabIndex = 276
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(332, 430)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(52, 13)
        Me.Label50.TabIndex = 564
        Me.Label50.Text = "1099-OID"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(167, 500)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label91.Size = New System.Drawing.Size(51, 13)
        Me.Label91.TabIndex = 590
        Me.Label91.Text = "3B"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData5498TA
        '
        Me.IrsFormData5498TA.AutoSize = True
        Me.IrsFormData5498TA.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData5498TA.Location = New System.Drawing.Point(186, 521)
        Me.IrsFormData5498TA.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData5498TA.Name = "IrsFormData5498TA"
        Me.IrsFormData5498TA.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData5498TA.TabIndex = 589
        Me.IrsFormData5498TA.TabStop = False
        Me.IrsFormData5498TA.UseVisualStyleBackColor = True
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label92.Location = New System.Drawing.Point(167, 487)
        Me.Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label92.Size = New System.Drawing.Size(51, 13)
        Me.Label92.TabIndex = 588
        Me.Label92.Text = "5498-TA"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label89.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label89.Location = New System.Drawing.Point(58, 443)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label89.Size = New System.Drawing.Size(50, 13)
        Me.Label89.TabIndex = 587
        Me.Label89.Text = "2B"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099LPS
        '
        Me.IrsFormData1099LPS.AutoSize = True
        Me.IrsFormData1099LPS.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099LPS.Location = New System.Drawing.Point(76, 464)
        Me.IrsFormData1099LPS.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099LPS.Name = "IrsFormData1099LPS"
        Me.IrsFormData1099LPS.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099LPS.TabIndex = 586
        Me.IrsFormData1099LPS.TabStop = False
        Me.IrsFormData1099LPS.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label90.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label90.Location = New System.Drawing.Point(58, 430)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label90.Size = New System.Drawing.Size(50, 13)
        Me.Label90.TabIndex = 585
        Me.Label90.Text = "1099-LPS"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label87.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label87.Location = New System.Drawing.Point(443, 386)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(50, 13)
        Me.Label87.TabIndex = 584
        Me.Label87.Text = "1B"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1098vli
        '
        Me.IrsFormData1098vli.AutoSize = True
        Me.IrsFormData1098vli.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1098vli.Location = New System.Drawing.Point(461, 407)
        Me.IrsFormData1098vli.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1098vli.Name = "IrsFormData1098vli"
        Me.IrsFormData1098vli.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1098vli.TabIndex = 583
        Me.IrsFormData1098vli.TabStop = False
        Me.IrsFormData1098vli.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label88.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label88.Location = New System.Drawing.Point(443, 373)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label88.Size = New System.Drawing.Size(50, 13)
        Me.Label88.TabIndex = 582
        Me.Label88.Text = "1098-VLI"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label83.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label83.Location = New System.Drawing.Point(58, 500)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(50, 13)
        Me.Label83.TabIndex = 581
        Me.Label83.Text = "2A"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData5498QA
        '
        Me.IrsFormData5498QA.AutoSize = True
        Me.IrsFormData5498QA.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData5498QA.Location = New System.Drawing.Point(76, 521)
        Me.IrsFormData5498QA.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData5498QA.Name = "IrsFormData5498QA"
        Me.IrsFormData5498QA.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData5498QA.TabIndex = 580
        Me.IrsFormData5498QA.TabStop = False
        Me.IrsFormData5498QA.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(58, 487)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(50, 13)
        Me.Label45.TabIndex = 579
        Me.Label45.Text = "5498-QA"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label82.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label82.Location = New System.Drawing.Point(3, 500)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label82.Size = New System.Drawing.Size(50, 13)
        Me.Label82.TabIndex = 578
        Me.Label82.Text = "72"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData5498Esa
        '
        Me.IrsFormData5498Esa.AutoSize = True
        Me.IrsFormData5498Esa.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData5498Esa.Location = New System.Drawing.Point(21, 521)
        Me.IrsFormData5498Esa.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData5498Esa.Name = "IrsFormData5498Esa"
        Me.IrsFormData5498Esa.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData5498Esa.TabIndex = 577
        Me.IrsFormData5498Esa.TabStop = False
        Me.IrsFormData5498Esa.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(3, 487)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(50, 13)
        Me.Label44.TabIndex = 576
        Me.Label44.Text = "5498-ESA"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(3, 443)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(50, 13)
        Me.Label66.TabIndex = 575
        Me.Label66.Text = "10"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099K
        '
        Me.IrsFormData1099K.AutoSize = True
        Me.IrsFormData1099K.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099K.Location = New System.Drawing.Point(21, 464)
        Me.IrsFormData1099K.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099K.Name = "IrsFormData1099K"
        Me.IrsFormData1099K.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099K.TabIndex = 574
        Me.IrsFormData1099K.TabStop = False
        Me.IrsFormData1099K.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(3, 430)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(50, 13)
        Me.Label35.TabIndex = 573
        Me.Label35.Text = "1099-K"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(223, 443)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(50, 13)
        Me.Label69.TabIndex = 572
        Me.Label69.Text = "95"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Misc
        '
        Me.IrsFormData1099Misc.AutoSize = True
        Me.IrsFormData1099Misc.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Misc.Location = New System.Drawing.Point(241, 464)
        Me.IrsFormData1099Misc.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Misc.Name = "IrsFormData1099Misc"
        Me.IrsFormData1099Misc.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Misc.TabIndex = 571
        Me.IrsFormData1099Misc.TabStop = False
        Me.IrsFormData1099Misc.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(221, 430)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(54, 13)
        Me.Label51.TabIndex = 570
        Me.Label51.Text = "1099-MISC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label70.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label70.Location = New System.Drawing.Point(278, 443)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(50, 13)
        Me.Label70.TabIndex = 569
        Me.Label70.Text = "71"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Nec
        '
        Me.IrsFormData1099Nec.AutoSize = True
        Me.IrsFormData1099Nec.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Nec.Location = New System.Drawing.Point(296, 464)
        Me.IrsFormData1099Nec.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Nec.Name = "IrsFormData1099Nec"
        Me.IrsFormData1099Nec.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Nec.TabIndex = 568
        Me.IrsFormData1099Nec.TabStop = False
        Me.IrsFormData1099Nec.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Location = New System.Drawing.Point(278, 430)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(50, 13)
        Me.Label55.TabIndex = 567
        Me.Label55.Text = "1099-NEC"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label71.Location = New System.Drawing.Point(333, 443)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(50, 13)
        Me.Label71.TabIndex = 566
        Me.Label71.Text = "96"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Oid
        '
        Me.IrsFormData1099Oid.AutoSize = True
        Me.IrsFormData1099Oid.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Oid.Location = New System.Drawing.Point(351, 464)
        Me.IrsFormData1099Oid.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Oid.Name = "IrsFormData1099Oid"
        Me.IrsFormData1099Oid.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Oid.TabIndex = 565
        Me.IrsFormData1099Oid.TabStop = False
        Me.IrsFormData1099Oid.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label72.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label72.Location = New System.Drawing.Point(388, 443)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(50, 13)
        Me.Label72.TabIndex = 563
        Me.Label72.Text = "97"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Patr
        '
        Me.IrsFormData1099Patr.AutoSize = True
        Me.IrsFormData1099Patr.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Patr.Location = New System.Drawing.Point(406, 464)
        Me.IrsFormData1099Patr.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Patr.Name = "IrsFormData1099Patr"
        Me.IrsFormData1099Patr.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Patr.TabIndex = 562
        Me.IrsFormData1099Patr.TabStop = False
        Me.IrsFormData1099Patr.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(443, 443)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(50, 13)
        Me.Label73.TabIndex = 560
        Me.Label73.Text = "31"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Q
        '
        Me.IrsFormData1099Q.AutoSize = True
        Me.IrsFormData1099Q.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Q.Location = New System.Drawing.Point(461, 464)
        Me.IrsFormData1099Q.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Q.Name = "IrsFormData1099Q"
        Me.IrsFormData1099Q.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Q.TabIndex = 559
        Me.IrsFormData1099Q.TabStop = False
        Me.IrsFormData1099Q.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(443, 430)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(50, 13)
        Me.Label48.TabIndex = 558
        Me.Label48.Text = "1099-Q"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(498, 443)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(50, 13)
        Me.Label74.TabIndex = 557
        Me.Label74.Text = "1A"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099QA
        '
        Me.IrsFormData1099QA.AutoSize = True
        Me.IrsFormData1099QA.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099QA.Location = New System.Drawing.Point(516, 464)
        Me.IrsFormData1099QA.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099QA.Name = "IrsFormData1099QA"
        Me.IrsFormData1099QA.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099QA.TabIndex = 556
        Me.IrsFormData1099QA.TabStop = False
        Me.IrsFormData1099QA.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(498, 430)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(50, 13)
        Me.Label47.TabIndex = 555
        Me.Label47.Text = "1099-QA"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(553, 443)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(50, 13)
        Me.Label75.TabIndex = 554
        Me.Label75.Text = "98"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099R
        '
        Me.IrsFormData1099R.AutoSize = True
        Me.IrsFormData1099R.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099R.Location = New System.Drawing.Point(571, 464)
        Me.IrsFormData1099R.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099R.Name = "IrsFormData1099R"
        Me.IrsFormData1099R.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099R.TabIndex = 553
        Me.IrsFormData1099R.TabStop = False
        Me.IrsFormData1099R.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(553, 430)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(50, 13)
        Me.Label31.TabIndex = 552
        Me.Label31.Text = "1099-R"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label76.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label76.Location = New System.Drawing.Point(608, 443)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(50, 13)
        Me.Label76.TabIndex = 551
        Me.Label76.Text = "75"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099S
        '
        Me.IrsFormData1099S.AutoSize = True
        Me.IrsFormData1099S.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099S.Location = New System.Drawing.Point(626, 464)
        Me.IrsFormData1099S.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099S.Name = "IrsFormData1099S"
        Me.IrsFormData1099S.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099S.TabIndex = 550
        Me.IrsFormData1099S.TabStop = False
        Me.IrsFormData1099S.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(608, 430)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(50, 13)
        Me.Label28.TabIndex = 549
        Me.Label28.Text = "1099-S"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label77.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label77.Location = New System.Drawing.Point(663, 443)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label77.Size = New System.Drawing.Size(50, 13)
        Me.Label77.TabIndex = 548
        Me.Label77.Text = "94"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Sa
        '
        Me.IrsFormData1099Sa.AutoSize = True
        Me.IrsFormData1099Sa.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Sa.Location = New System.Drawing.Point(680, 464)
        Me.IrsFormData1099Sa.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Sa.Name = "IrsFormData1099Sa"
        Me.IrsFormData1099Sa.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Sa.TabIndex = 547
        Me.IrsFormData1099Sa.TabStop = False
        Me.IrsFormData1099Sa.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(663, 430)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 546
        Me.Label29.Text = "1099-SA"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label78.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label78.Location = New System.Drawing.Point(718, 443)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label78.Size = New System.Drawing.Size(50, 13)
        Me.Label78.TabIndex = 545
        Me.Label78.Text = "43"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099SB
        '
        Me.IrsFormData1099SB.AutoSize = True
        Me.IrsFormData1099SB.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099SB.Location = New System.Drawing.Point(737, 464)
        Me.IrsFormData1099SB.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099SB.Name = "IrsFormData1099SB"
        Me.IrsFormData1099SB.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099SB.TabIndex = 544
        Me.IrsFormData1099SB.TabStop = False
        Me.IrsFormData1099SB.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(718, 430)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 543
        Me.Label7.Text = "1099-SB"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label79.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label79.Location = New System.Drawing.Point(773, 443)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label79.Size = New System.Drawing.Size(50, 13)
        Me.Label79.TabIndex = 542
        Me.Label79.Text = "25"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData3921
        '
        Me.IrsFormData3921.AutoSize = True
        Me.IrsFormData3921.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData3921.Location = New System.Drawing.Point(791, 464)
        Me.IrsFormData3921.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData3921.Name = "IrsFormData3921"
        Me.IrsFormData3921.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData3921.TabIndex = 541
        Me.IrsFormData3921.TabStop = False
        Me.IrsFormData3921.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(773, 430)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(50, 13)
        Me.Label38.TabIndex = 540
        Me.Label38.Text = "3921"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label80.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label80.Location = New System.Drawing.Point(828, 443)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label80.Size = New System.Drawing.Size(50, 13)
        Me.Label80.TabIndex = 539
        Me.Label80.Text = "26"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData3922
        '
        Me.IrsFormData3922.AutoSize = True
        Me.IrsFormData3922.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData3922.Location = New System.Drawing.Point(846, 464)
        Me.IrsFormData3922.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData3922.Name = "IrsFormData3922"
        Me.IrsFormData3922.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData3922.TabIndex = 538
        Me.IrsFormData3922.TabStop = False
        Me.IrsFormData3922.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(828, 430)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(50, 13)
        Me.Label39.TabIndex = 537
        Me.Label39.Text = "3922"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(883, 386)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(50, 13)
        Me.Label65.TabIndex = 536
        Me.Label65.Text = "92"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Int
        '
        Me.IrsFormData1099Int.AutoSize = True
        Me.IrsFormData1099Int.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Int.Location = New System.Drawing.Point(901, 407)
        Me.IrsFormData1099Int.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Int.Name = "IrsFormData1099Int"
        Me.IrsFormData1099Int.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Int.TabIndex = 535
        Me.IrsFormData1099Int.TabStop = False
        Me.IrsFormData1099Int.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(883, 373)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(51, 13)
        Me.Label34.TabIndex = 534
        Me.Label34.Text = "1099-INT"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label81.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label81.Location = New System.Drawing.Point(883, 443)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label81.Size = New System.Drawing.Size(50, 13)
        Me.Label81.TabIndex = 533
        Me.Label81.Text = "28"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(882, 430)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(50, 13)
        Me.Label30.TabIndex = 532
        Me.Label30.Text = "5498"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData5498
        '
        Me.IrsFormData5498.AutoSize = True
        Me.IrsFormData5498.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData5498.Location = New System.Drawing.Point(901, 464)
        Me.IrsFormData5498.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData5498.Name = "IrsFormData5498"
        Me.IrsFormData5498.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData5498.TabIndex = 531
        Me.IrsFormData5498.TabStop = False
        Me.IrsFormData5498.UseVisualStyleBackColor = True
        '
        'Panel41
        '
        Me.Panel41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel41.Location = New System.Drawing.Point(935, 370)
        Me.Panel41.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(1, 115)
        Me.Panel41.TabIndex = 530
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(828, 386)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(50, 13)
        Me.Label64.TabIndex = 529
        Me.Label64.Text = "86"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099G
        '
        Me.IrsFormData1099G.AutoSize = True
        Me.IrsFormData1099G.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099G.Location = New System.Drawing.Point(846, 407)
        Me.IrsFormData1099G.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099G.Name = "IrsFormData1099G"
        Me.IrsFormData1099G.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099G.TabIndex = 528
        Me.IrsFormData1099G.TabStop = False
        Me.IrsFormData1099G.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(828, 373)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(50, 13)
        Me.Label33.TabIndex = 527
        Me.Label33.Text = "1099-G"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel40
        '
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel40.Location = New System.Drawing.Point(880, 370)
        Me.Panel40.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(1, 115)
        Me.Panel40.TabIndex = 526
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(773, 386)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(50, 13)
        Me.Label63.TabIndex = 525
        Me.Label63.Text = "91"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Div
        '
        Me.IrsFormData1099Div.AutoSize = True
        Me.IrsFormData1099Div.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Div.Location = New System.Drawing.Point(791, 407)
        Me.IrsFormData1099Div.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Div.Name = "IrsFormData1099Div"
        Me.IrsFormData1099Div.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Div.TabIndex = 524
        Me.IrsFormData1099Div.TabStop = False
        Me.IrsFormData1099Div.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(773, 373)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(51, 13)
        Me.Label32.TabIndex = 523
        Me.Label32.Text = "1099-DIV"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel63
        '
        Me.Panel63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel63.Location = New System.Drawing.Point(825, 370)
        Me.Panel63.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(1, 115)
        Me.Panel63.TabIndex = 522
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(719, 386)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(50, 13)
        Me.Label46.TabIndex = 521
        Me.Label46.Text = "7A"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099DA
        '
        Me.IrsFormData1099DA.AutoSize = True
        Me.IrsFormData1099DA.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099DA.Location = New System.Drawing.Point(737, 407)
        Me.IrsFormData1099DA.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099DA.Name = "IrsFormData1099DA"
        Me.IrsFormData1099DA.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099DA.TabIndex = 520
        Me.IrsFormData1099DA.TabStop = False
        Me.IrsFormData1099DA.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label84.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label84.Location = New System.Drawing.Point(719, 373)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label84.Size = New System.Drawing.Size(50, 13)
        Me.Label84.TabIndex = 519
        Me.Label84.Text = "1099-DA" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel50
        '
        Me.Panel50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel50.Location = New System.Drawing.Point(770, 370)
        Me.Panel50.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(1, 115)
        Me.Panel50.TabIndex = 518
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(663, 386)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(50, 13)
        Me.Label62.TabIndex = 517
        Me.Label62.Text = "73"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099Cap
        '
        Me.IrsFormData1099Cap.AutoSize = True
        Me.IrsFormData1099Cap.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Cap.Location = New System.Drawing.Point(680, 407)
        Me.IrsFormData1099Cap.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Cap.Name = "IrsFormData1099Cap"
        Me.IrsFormData1099Cap.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Cap.TabIndex = 516
        Me.IrsFormData1099Cap.TabStop = False
        Me.IrsFormData1099Cap.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(662, 373)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(52, 13)
        Me.Label42.TabIndex = 515
        Me.Label42.Text = "1099-CAP"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel49
        '
        Me.Panel49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel49.Location = New System.Drawing.Point(715, 370)
        Me.Panel49.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(1, 115)
        Me.Panel49.TabIndex = 514
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(608, 386)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(50, 13)
        Me.Label61.TabIndex = 513
        Me.Label61.Text = "85"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099c
        '
        Me.IrsFormData1099c.AutoSize = True
        Me.IrsFormData1099c.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099c.Location = New System.Drawing.Point(626, 407)
        Me.IrsFormData1099c.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099c.Name = "IrsFormData1099c"
        Me.IrsFormData1099c.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099c.TabIndex = 512
        Me.IrsFormData1099c.TabStop = False
        Me.IrsFormData1099c.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(608, 373)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(50, 13)
        Me.Label41.TabIndex = 511
        Me.Label41.Text = "1099-C"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel48
        '
        Me.Panel48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel48.Location = New System.Drawing.Point(660, 370)
        Me.Panel48.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(1, 115)
        Me.Panel48.TabIndex = 510
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(553, 386)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(50, 13)
        Me.Label60.TabIndex = 509
        Me.Label60.Text = "79"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099b
        '
        Me.IrsFormData1099b.AutoSize = True
        Me.IrsFormData1099b.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099b.Location = New System.Drawing.Point(571, 407)
        Me.IrsFormData1099b.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099b.Name = "IrsFormData1099b"
        Me.IrsFormData1099b.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099b.TabIndex = 508
        Me.IrsFormData1099b.TabStop = False
        Me.IrsFormData1099b.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(553, 373)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(50, 13)
        Me.Label40.TabIndex = 507
        Me.Label40.Text = "1099-B"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel35
        '
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Location = New System.Drawing.Point(605, 370)
        Me.Panel35.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(1, 115)
        Me.Panel35.TabIndex = 506
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(498, 386)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(50, 13)
        Me.Label59.TabIndex = 505
        Me.Label59.Text = "80"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1099A
        '
        Me.IrsFormData1099A.AutoSize = True
        Me.IrsFormData1099A.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099A.Location = New System.Drawing.Point(516, 407)
        Me.IrsFormData1099A.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099A.Name = "IrsFormData1099A"
        Me.IrsFormData1099A.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099A.TabIndex = 504
        Me.IrsFormData1099A.TabStop = False
        Me.IrsFormData1099A.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(498, 373)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(50, 13)
        Me.Label27.TabIndex = 503
        Me.Label27.Text = "1099-A"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel51
        '
        Me.Panel51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel51.Location = New System.Drawing.Point(550, 370)
        Me.Panel51.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(1, 115)
        Me.Panel51.TabIndex = 502
        '
        'Panel44
        '
        Me.Panel44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel44.Location = New System.Drawing.Point(495, 370)
        Me.Panel44.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(1, 115)
        Me.Panel44.TabIndex = 501
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(388, 386)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(50, 13)
        Me.Label58.TabIndex = 500
        Me.Label58.Text = "83"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1098t
        '
        Me.IrsFormData1098t.AutoSize = True
        Me.IrsFormData1098t.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1098t.Location = New System.Drawing.Point(406, 407)
        Me.IrsFormData1098t.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1098t.Name = "IrsFormData1098t"
        Me.IrsFormData1098t.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1098t.TabIndex = 499
        Me.IrsFormData1098t.TabStop = False
        Me.IrsFormData1098t.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(388, 373)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(50, 13)
        Me.Label43.TabIndex = 498
        Me.Label43.Text = "1098-T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel64
        '
        Me.Panel64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel64.Location = New System.Drawing.Point(440, 370)
        Me.Panel64.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(1, 115)
        Me.Panel64.TabIndex = 497
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(333, 386)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(50, 13)
        Me.Label26.TabIndex = 496
        Me.Label26.Text = "74"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1098Q
        '
        Me.IrsFormData1098Q.AutoSize = True
        Me.IrsFormData1098Q.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1098Q.Location = New System.Drawing.Point(351, 407)
        Me.IrsFormData1098Q.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1098Q.Name = "IrsFormData1098Q"
        Me.IrsFormData1098Q.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1098Q.TabIndex = 495
        Me.IrsFormData1098Q.TabStop = False
        Me.IrsFormData1098Q.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(333, 373)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(50, 13)
        Me.Label36.TabIndex = 494
        Me.Label36.Text = "1098-Q" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(278, 386)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 493
        Me.Label21.Text = "03"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1098F
        '
        Me.IrsFormData1098F.AutoSize = True
        Me.IrsFormData1098F.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1098F.Location = New System.Drawing.Point(296, 407)
        Me.IrsFormData1098F.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1098F.Name = "IrsFormData1098F"
        Me.IrsFormData1098F.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1098F.TabIndex = 492
        Me.IrsFormData1098F.TabStop = False
        Me.IrsFormData1098F.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(278, 373)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(50, 13)
        Me.Label56.TabIndex = 491
        Me.Label56.Text = "1098-F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel45
        '
        Me.Panel45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel45.Location = New System.Drawing.Point(385, 370)
        Me.Panel45.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(1, 115)
        Me.Panel45.TabIndex = 490
        '
        'Panel34
        '
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel34.Location = New System.Drawing.Point(330, 370)
        Me.Panel34.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(1, 115)
        Me.Panel34.TabIndex = 489
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(223, 386)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 488
        Me.Label17.Text = "84"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1098E
        '
        Me.IrsFormData1098E.AutoSize = True
        Me.IrsFormData1098E.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1098E.Location = New System.Drawing.Point(241, 407)
        Me.IrsFormData1098E.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1098E.Name = "IrsFormData1098E"
        Me.IrsFormData1098E.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1098E.TabIndex = 487
        Me.IrsFormData1098E.TabStop = False
        Me.IrsFormData1098E.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(223, 373)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(50, 13)
        Me.Label37.TabIndex = 486
        Me.Label37.Text = "1098-E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(168, 386)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 485
        Me.Label16.Text = "78"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1098C
        '
        Me.IrsFormData1098C.AutoSize = True
        Me.IrsFormData1098C.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1098C.Location = New System.Drawing.Point(186, 407)
        Me.IrsFormData1098C.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1098C.Name = "IrsFormData1098C"
        Me.IrsFormData1098C.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1098C.TabIndex = 484
        Me.IrsFormData1098C.TabStop = False
        Me.IrsFormData1098C.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(168, 373)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(50, 13)
        Me.Label25.TabIndex = 483
        Me.Label25.Text = "1098-C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel59
        '
        Me.Panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel59.Location = New System.Drawing.Point(275, 370)
        Me.Panel59.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(1, 115)
        Me.Panel59.TabIndex = 482
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Location = New System.Drawing.Point(220, 370)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(1, 171)
        Me.Panel20.TabIndex = 481
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label85.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label85.Location = New System.Drawing.Point(113, 500)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(50, 13)
        Me.Label85.TabIndex = 477
        Me.Label85.Text = "27"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData5498Sa
        '
        Me.IrsFormData5498Sa.AutoSize = True
        Me.IrsFormData5498Sa.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData5498Sa.Location = New System.Drawing.Point(131, 521)
        Me.IrsFormData5498Sa.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData5498Sa.Name = "IrsFormData5498Sa"
        Me.IrsFormData5498Sa.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData5498Sa.TabIndex = 476
        Me.IrsFormData5498Sa.TabStop = False
        Me.IrsFormData5498Sa.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label86.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label86.Location = New System.Drawing.Point(113, 487)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label86.Size = New System.Drawing.Size(50, 13)
        Me.Label86.TabIndex = 475
        Me.Label86.Text = "5498-SA"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(113, 386)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 474
        Me.Label15.Text = "81"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1098
        '
        Me.IrsFormData1098.AutoSize = True
        Me.IrsFormData1098.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1098.Location = New System.Drawing.Point(131, 407)
        Me.IrsFormData1098.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1098.Name = "IrsFormData1098"
        Me.IrsFormData1098.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1098.TabIndex = 473
        Me.IrsFormData1098.TabStop = False
        Me.IrsFormData1098.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(113, 373)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(50, 13)
        Me.Label24.TabIndex = 472
        Me.Label24.Text = "1098" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel33
        '
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Location = New System.Drawing.Point(165, 370)
        Me.Panel33.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(1, 171)
        Me.Panel33.TabIndex = 303
        '
        'Panel32
        '
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Location = New System.Drawing.Point(110, 370)
        Me.Panel32.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(1, 171)
        Me.Panel32.TabIndex = 302
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(58, 386)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 228
        Me.Label14.Text = "50"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(168, 443)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(50, 13)
        Me.Label68.TabIndex = 301
        Me.Label68.Text = "93"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormData1097BTC
        '
        Me.IrsFormData1097BTC.AutoCheck = False
        Me.IrsFormData1097BTC.AutoSize = True
        Me.IrsFormData1097BTC.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1097BTC.Location = New System.Drawing.Point(76, 407)
        Me.IrsFormData1097BTC.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1097BTC.Name = "IrsFormData1097BTC"
        Me.IrsFormData1097BTC.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1097BTC.TabIndex = 227
        Me.IrsFormData1097BTC.TabStop = False
        Me.IrsFormData1097BTC.UseVisualStyleBackColor = True
        '
        'IrsFormData1099Ltc
        '
        Me.IrsFormData1099Ltc.AutoSize = True
        Me.IrsFormData1099Ltc.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099Ltc.Location = New System.Drawing.Point(186, 464)
        Me.IrsFormData1099Ltc.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099Ltc.Name = "IrsFormData1099Ltc"
        Me.IrsFormData1099Ltc.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099Ltc.TabIndex = 300
        Me.IrsFormData1099Ltc.TabStop = False
        Me.IrsFormData1099Ltc.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(58, 373)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(50, 13)
        Me.Label23.TabIndex = 226
        Me.Label23.Text = "1097-BTC"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(168, 430)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(50, 13)
        Me.Label52.TabIndex = 299
        Me.Label52.Text = "1099-LTC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel31
        '
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Location = New System.Drawing.Point(0, 484)
        Me.Panel31.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(935, 1)
        Me.Panel31.TabIndex = 298
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(113, 443)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(50, 13)
        Me.Label67.TabIndex = 297
        Me.Label67.Text = "16"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel60
        '
        Me.Panel60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel60.Location = New System.Drawing.Point(55, 370)
        Me.Panel60.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Size = New System.Drawing.Size(1, 171)
        Me.Panel60.TabIndex = 275
        '
        'IrsFormData1099LS
        '
        Me.IrsFormData1099LS.AutoSize = True
        Me.IrsFormData1099LS.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormData1099LS.Location = New System.Drawing.Point(131, 464)
        Me.IrsFormData1099LS.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormData1099LS.Name = "IrsFormData1099LS"
        Me.IrsFormData1099LS.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormData1099LS.TabIndex = 296
        Me.IrsFormData1099LS.TabStop = False
        Me.IrsFormData1099LS.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(113, 430)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(50, 13)
        Me.Label54.TabIndex = 295
        Me.Label54.Text = "1099-LS"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(0, 386)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 294
        Me.Label13.Text = "32"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IrsFormDataW2g
        '
        Me.IrsFormDataW2g.AutoSize = True
        Me.IrsFormDataW2g.Font = New System.Drawing.Font("Courier New", 10.8!)
        Me.IrsFormDataW2g.Location = New System.Drawing.Point(18, 407)
        Me.IrsFormDataW2g.Margin = New System.Windows.Forms.Padding(4)
        Me.IrsFormDataW2g.Name = "IrsFormDataW2g"
        Me.IrsFormDataW2g.Size = New System.Drawing.Size(15, 14)
        Me.IrsFormDataW2g.TabIndex = 293
        Me.IrsFormDataW2g.TabStop = False
        Me.IrsFormDataW2g.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(0, 373)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(54, 13)
        Me.Label22.TabIndex = 292
        Me.Label22.Text = "W-2G"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel62
        '
        Me.Panel62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel62.Location = New System.Drawing.Point(0, 427)
        Me.Panel62.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(935, 1)
        Me.Panel62.TabIndex = 290
        '
        'Panel27
        '
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.Label10)
        Me.Panel27.Controls.Add(Me.Label18)
        Me.Panel27.Controls.Add(Me.txtFederal)
        Me.Panel27.Controls.Add(Me.lbFedTax)
        Me.Panel27.Location = New System.Drawing.Point(481, 308)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(187, 41)
        Me.Panel27.TabIndex = 257
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(0, 1)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(17, 16)
        Me.Label10.TabIndex = 556
        Me.Label10.Text = "4"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(3, 22)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(17, 16)
        Me.Label18.TabIndex = 475
        Me.Label18.Text = "$"
        '
        'txtFederal
        '
        Me.txtFederal.AcceptsReturn = True
        Me.txtFederal.BackColor = System.Drawing.Color.White
        Me.txtFederal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFederal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFederal.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtFederal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFederal.Location = New System.Drawing.Point(20, 20)
        Me.txtFederal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFederal.MaxLength = 13
        Me.txtFederal.Name = "txtFederal"
        Me.txtFederal.ReadOnly = True
        Me.txtFederal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFederal.Size = New System.Drawing.Size(146, 15)
        Me.txtFederal.TabIndex = 471
        Me.txtFederal.TabStop = False
        Me.txtFederal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbFedTax
        '
        Me.lbFedTax.AutoSize = True
        Me.lbFedTax.BackColor = System.Drawing.Color.Transparent
        Me.lbFedTax.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbFedTax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbFedTax.Location = New System.Drawing.Point(17, 1)
        Me.lbFedTax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbFedTax.Name = "lbFedTax"
        Me.lbFedTax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbFedTax.Size = New System.Drawing.Size(142, 14)
        Me.lbFedTax.TabIndex = 470
        Me.lbFedTax.Text = "Federal income tax withheld"
        '
        'Panel30
        '
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.Label57)
        Me.Panel30.Location = New System.Drawing.Point(481, 348)
        Me.Panel30.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(455, 23)
        Me.Panel30.TabIndex = 260
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Red
        Me.Label57.Font = New System.Drawing.Font("Arial Narrow", 6.75!)
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(0, 0)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(453, 22)
        Me.Label57.TabIndex = 229
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel28
        '
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.Label11)
        Me.Panel28.Controls.Add(Me.txtTotalAmout)
        Me.Panel28.Controls.Add(Me.lbTotalAmount)
        Me.Panel28.Controls.Add(Me.Label53)
        Me.Panel28.Location = New System.Drawing.Point(667, 308)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(269, 41)
        Me.Panel28.TabIndex = 258
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(0, 1)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(17, 16)
        Me.Label11.TabIndex = 556
        Me.Label11.Text = "5"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotalAmout
        '
        Me.txtTotalAmout.AcceptsReturn = True
        Me.txtTotalAmout.BackColor = System.Drawing.Color.White
        Me.txtTotalAmout.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalAmout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalAmout.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtTotalAmout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalAmout.Location = New System.Drawing.Point(20, 20)
        Me.txtTotalAmout.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalAmout.MaxLength = 13
        Me.txtTotalAmout.Name = "txtTotalAmout"
        Me.txtTotalAmout.ReadOnly = True
        Me.txtTotalAmout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalAmout.Size = New System.Drawing.Size(175, 15)
        Me.txtTotalAmout.TabIndex = 473
        Me.txtTotalAmout.TabStop = False
        Me.txtTotalAmout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbTotalAmount
        '
        Me.lbTotalAmount.AutoSize = True
        Me.lbTotalAmount.BackColor = System.Drawing.Color.Transparent
        Me.lbTotalAmount.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbTotalAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbTotalAmount.Location = New System.Drawing.Point(16, 1)
        Me.lbTotalAmount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbTotalAmount.Name = "lbTotalAmount"
        Me.lbTotalAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbTotalAmount.Size = New System.Drawing.Size(209, 14)
        Me.lbTotalAmount.TabIndex = 472
        Me.lbTotalAmount.Text = "Total amount reported with this Form 1096"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(3, 22)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(17, 16)
        Me.Label53.TabIndex = 474
        Me.Label53.Text = "$"
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.Label5)
        Me.Panel26.Controls.Add(Me.txtTotalForm)
        Me.Panel26.Controls.Add(Me.lbTotalForms)
        Me.Panel26.Location = New System.Drawing.Point(345, 308)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(138, 41)
        Me.Panel26.TabIndex = 256
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(0, 1)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(17, 16)
        Me.Label5.TabIndex = 556
        Me.Label5.Text = "3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotalForm
        '
        Me.txtTotalForm.AcceptsReturn = True
        Me.txtTotalForm.BackColor = System.Drawing.Color.White
        Me.txtTotalForm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalForm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalForm.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtTotalForm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalForm.Location = New System.Drawing.Point(11, 20)
        Me.txtTotalForm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalForm.MaxLength = 13
        Me.txtTotalForm.Name = "txtTotalForm"
        Me.txtTotalForm.ReadOnly = True
        Me.txtTotalForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalForm.Size = New System.Drawing.Size(114, 15)
        Me.txtTotalForm.TabIndex = 469
        Me.txtTotalForm.TabStop = False
        Me.txtTotalForm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbTotalForms
        '
        Me.lbTotalForms.AutoSize = True
        Me.lbTotalForms.BackColor = System.Drawing.Color.Transparent
        Me.lbTotalForms.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbTotalForms.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbTotalForms.Location = New System.Drawing.Point(17, 1)
        Me.lbTotalForms.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbTotalForms.Name = "lbTotalForms"
        Me.lbTotalForms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbTotalForms.Size = New System.Drawing.Size(112, 14)
        Me.lbTotalForms.TabIndex = 468
        Me.lbTotalForms.Text = "Total number of forms"
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.Label4)
        Me.Panel25.Controls.Add(Me.txtSSN)
        Me.Panel25.Controls.Add(Me.lbSSN)
        Me.Panel25.Location = New System.Drawing.Point(171, 308)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(175, 41)
        Me.Panel25.TabIndex = 255
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 1)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(17, 16)
        Me.Label4.TabIndex = 556
        Me.Label4.Text = "2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSSN
        '
        Me.txtSSN.AcceptsReturn = True
        Me.txtSSN.BackColor = System.Drawing.Color.White
        Me.txtSSN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSSN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSN.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtSSN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSN.Location = New System.Drawing.Point(15, 20)
        Me.txtSSN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSSN.MaxLength = 13
        Me.txtSSN.Name = "txtSSN"
        Me.txtSSN.ReadOnly = True
        Me.txtSSN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSN.Size = New System.Drawing.Size(144, 15)
        Me.txtSSN.TabIndex = 467
        Me.txtSSN.TabStop = False
        Me.txtSSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbSSN
        '
        Me.lbSSN.AutoSize = True
        Me.lbSSN.BackColor = System.Drawing.Color.Transparent
        Me.lbSSN.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbSSN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbSSN.Location = New System.Drawing.Point(17, 1)
        Me.lbSSN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbSSN.Name = "lbSSN"
        Me.lbSSN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSSN.Size = New System.Drawing.Size(117, 14)
        Me.lbSSN.TabIndex = 466
        Me.lbSSN.Text = "Social security number"
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label1)
        Me.Panel24.Controls.Add(Me.txtTaxpayerNo)
        Me.Panel24.Controls.Add(Me.lbEIN)
        Me.Panel24.Location = New System.Drawing.Point(-2, 308)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(175, 41)
        Me.Panel24.TabIndex = 254
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 1)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(17, 16)
        Me.Label1.TabIndex = 556
        Me.Label1.Text = "1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTaxpayerNo
        '
        Me.txtTaxpayerNo.AcceptsReturn = True
        Me.txtTaxpayerNo.BackColor = System.Drawing.Color.White
        Me.txtTaxpayerNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaxpayerNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxpayerNo.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtTaxpayerNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxpayerNo.Location = New System.Drawing.Point(15, 20)
        Me.txtTaxpayerNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxpayerNo.MaxLength = 13
        Me.txtTaxpayerNo.Name = "txtTaxpayerNo"
        Me.txtTaxpayerNo.ReadOnly = True
        Me.txtTaxpayerNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxpayerNo.Size = New System.Drawing.Size(144, 15)
        Me.txtTaxpayerNo.TabIndex = 465
        Me.txtTaxpayerNo.TabStop = False
        Me.txtTaxpayerNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbEIN
        '
        Me.lbEIN.AutoSize = True
        Me.lbEIN.BackColor = System.Drawing.Color.Transparent
        Me.lbEIN.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbEIN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbEIN.Location = New System.Drawing.Point(17, 1)
        Me.lbEIN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbEIN.Name = "lbEIN"
        Me.lbEIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbEIN.Size = New System.Drawing.Size(153, 14)
        Me.lbEIN.TabIndex = 464
        Me.lbEIN.Text = "Employer identification number"
        '
        'Panel29
        '
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.Label12)
        Me.Panel29.Controls.Add(Me.Label20)
        Me.Panel29.Location = New System.Drawing.Point(-2, 348)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(484, 23)
        Me.Panel29.TabIndex = 259
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(0, 4)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(17, 16)
        Me.Label12.TabIndex = 556
        Me.Label12.Text = "6"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(17, 3)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(399, 15)
        Me.Label20.TabIndex = 465
        Me.Label20.Text = "Enter an ""X"" in only one box below to indicate the type of form being filed."
        '
        'Panel23
        '
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Location = New System.Drawing.Point(-1, 563)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(879, 330)
        Me.Panel23.TabIndex = 166
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Panel7.Location = New System.Drawing.Point(651, 284)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(46, 1)
        Me.Panel7.TabIndex = 171
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.txtPhone)
        Me.Panel21.Controls.Add(Me.lbPhone)
        Me.Panel21.Location = New System.Drawing.Point(345, 226)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(236, 43)
        Me.Panel21.TabIndex = 169
        '
        'txtPhone
        '
        Me.txtPhone.AcceptsReturn = True
        Me.txtPhone.BackColor = System.Drawing.Color.White
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhone.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhone.Location = New System.Drawing.Point(8, 20)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone.MaxLength = 14
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.ReadOnly = True
        Me.txtPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhone.Size = New System.Drawing.Size(186, 15)
        Me.txtPhone.TabIndex = 226
        Me.txtPhone.TabStop = False
        '
        'lbPhone
        '
        Me.lbPhone.AutoSize = True
        Me.lbPhone.BackColor = System.Drawing.Color.Transparent
        Me.lbPhone.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbPhone.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbPhone.Location = New System.Drawing.Point(4, 2)
        Me.lbPhone.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbPhone.Name = "lbPhone"
        Me.lbPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPhone.Size = New System.Drawing.Size(95, 14)
        Me.lbPhone.TabIndex = 225
        Me.lbPhone.Text = "Telephone number"
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.txtPersonName)
        Me.Panel19.Controls.Add(Me.lbContactName)
        Me.Panel19.Location = New System.Drawing.Point(-1, 226)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(348, 43)
        Me.Panel19.TabIndex = 167
        '
        'txtPersonName
        '
        Me.txtPersonName.AcceptsReturn = True
        Me.txtPersonName.BackColor = System.Drawing.Color.White
        Me.txtPersonName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPersonName.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPersonName.Location = New System.Drawing.Point(8, 20)
        Me.txtPersonName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPersonName.MaxLength = 0
        Me.txtPersonName.Name = "txtPersonName"
        Me.txtPersonName.ReadOnly = True
        Me.txtPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPersonName.Size = New System.Drawing.Size(306, 15)
        Me.txtPersonName.TabIndex = 226
        Me.txtPersonName.TabStop = False
        '
        'lbContactName
        '
        Me.lbContactName.AutoSize = True
        Me.lbContactName.BackColor = System.Drawing.Color.Transparent
        Me.lbContactName.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbContactName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbContactName.Location = New System.Drawing.Point(4, 2)
        Me.lbContactName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbContactName.Name = "lbContactName"
        Me.lbContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbContactName.Size = New System.Drawing.Size(135, 14)
        Me.lbContactName.TabIndex = 225
        Me.lbContactName.Text = "Name of person to contact"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(661, 224)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(199, 22)
        Me.Label9.TabIndex = 165
        Me.Label9.Text = "For Official Use Only"
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Panel17.Location = New System.Drawing.Point(842, 254)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(27, 31)
        Me.Panel17.TabIndex = 164
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Panel15.Location = New System.Drawing.Point(803, 254)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(26, 31)
        Me.Panel15.TabIndex = 162
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Panel13.Location = New System.Drawing.Point(751, 254)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(27, 31)
        Me.Panel13.TabIndex = 160
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Panel10.Location = New System.Drawing.Point(676, 254)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(26, 31)
        Me.Panel10.TabIndex = 157
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Panel9.Location = New System.Drawing.Point(639, 254)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(26, 31)
        Me.Panel9.TabIndex = 156
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Panel16)
        Me.Panel8.Controls.Add(Me.Panel14)
        Me.Panel8.Controls.Add(Me.Panel12)
        Me.Panel8.Controls.Add(Me.Panel11)
        Me.Panel8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Panel8.Location = New System.Drawing.Point(639, 254)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(255, 31)
        Me.Panel8.TabIndex = 155
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(228, 0)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(26, 31)
        Me.Panel16.TabIndex = 163
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(138, 0)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(27, 31)
        Me.Panel14.TabIndex = 161
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Location = New System.Drawing.Point(87, 0)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(27, 31)
        Me.Panel12.TabIndex = 159
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(62, 0)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(26, 31)
        Me.Panel11.TabIndex = 158
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.txtFilerEntityName2)
        Me.Panel5.Controls.Add(Me.txtFilerAddressCityStateZip)
        Me.Panel5.Controls.Add(Me.lbCityStateZip)
        Me.Panel5.Controls.Add(Me.txtFilerAddressLine2)
        Me.Panel5.Controls.Add(Me.txtFilerAddressLine1)
        Me.Panel5.Controls.Add(Me.lbAddress)
        Me.Panel5.Controls.Add(Me.txtFilerEntityName1)
        Me.Panel5.Controls.Add(Me.lbFilerName)
        Me.Panel5.Location = New System.Drawing.Point(-1, 67)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(525, 161)
        Me.Panel5.TabIndex = 1
        '
        'txtFilerEntityName2
        '
        Me.txtFilerEntityName2.AcceptsReturn = True
        Me.txtFilerEntityName2.BackColor = System.Drawing.Color.White
        Me.txtFilerEntityName2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerEntityName2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerEntityName2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtFilerEntityName2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerEntityName2.Location = New System.Drawing.Point(20, 40)
        Me.txtFilerEntityName2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerEntityName2.MaxLength = 0
        Me.txtFilerEntityName2.Name = "txtFilerEntityName2"
        Me.txtFilerEntityName2.ReadOnly = True
        Me.txtFilerEntityName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerEntityName2.Size = New System.Drawing.Size(481, 15)
        Me.txtFilerEntityName2.TabIndex = 230
        Me.txtFilerEntityName2.TabStop = False
        '
        'txtFilerAddressCityStateZip
        '
        Me.txtFilerAddressCityStateZip.AcceptsReturn = True
        Me.txtFilerAddressCityStateZip.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressCityStateZip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressCityStateZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerAddressCityStateZip.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtFilerAddressCityStateZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressCityStateZip.Location = New System.Drawing.Point(20, 138)
        Me.txtFilerAddressCityStateZip.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerAddressCityStateZip.MaxLength = 0
        Me.txtFilerAddressCityStateZip.Name = "txtFilerAddressCityStateZip"
        Me.txtFilerAddressCityStateZip.ReadOnly = True
        Me.txtFilerAddressCityStateZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressCityStateZip.Size = New System.Drawing.Size(481, 15)
        Me.txtFilerAddressCityStateZip.TabIndex = 229
        Me.txtFilerAddressCityStateZip.TabStop = False
        '
        'lbCityStateZip
        '
        Me.lbCityStateZip.AutoSize = True
        Me.lbCityStateZip.BackColor = System.Drawing.Color.Transparent
        Me.lbCityStateZip.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbCityStateZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbCityStateZip.Location = New System.Drawing.Point(17, 120)
        Me.lbCityStateZip.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbCityStateZip.Name = "lbCityStateZip"
        Me.lbCityStateZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbCityStateZip.Size = New System.Drawing.Size(347, 14)
        Me.lbCityStateZip.TabIndex = 228
        Me.lbCityStateZip.Text = "City or town, state or province, country, and ZIP or foreign postal code"
        '
        'txtFilerAddressLine2
        '
        Me.txtFilerAddressLine2.AcceptsReturn = True
        Me.txtFilerAddressLine2.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressLine2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerAddressLine2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtFilerAddressLine2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressLine2.Location = New System.Drawing.Point(20, 98)
        Me.txtFilerAddressLine2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerAddressLine2.MaxLength = 0
        Me.txtFilerAddressLine2.Name = "txtFilerAddressLine2"
        Me.txtFilerAddressLine2.ReadOnly = True
        Me.txtFilerAddressLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressLine2.Size = New System.Drawing.Size(481, 15)
        Me.txtFilerAddressLine2.TabIndex = 227
        Me.txtFilerAddressLine2.TabStop = False
        '
        'txtFilerAddressLine1
        '
        Me.txtFilerAddressLine1.AcceptsReturn = True
        Me.txtFilerAddressLine1.BackColor = System.Drawing.Color.White
        Me.txtFilerAddressLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerAddressLine1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerAddressLine1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtFilerAddressLine1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerAddressLine1.Location = New System.Drawing.Point(20, 80)
        Me.txtFilerAddressLine1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerAddressLine1.MaxLength = 0
        Me.txtFilerAddressLine1.Name = "txtFilerAddressLine1"
        Me.txtFilerAddressLine1.ReadOnly = True
        Me.txtFilerAddressLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerAddressLine1.Size = New System.Drawing.Size(481, 15)
        Me.txtFilerAddressLine1.TabIndex = 226
        Me.txtFilerAddressLine1.TabStop = False
        '
        'lbAddress
        '
        Me.lbAddress.AutoSize = True
        Me.lbAddress.BackColor = System.Drawing.Color.Transparent
        Me.lbAddress.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbAddress.Location = New System.Drawing.Point(17, 62)
        Me.lbAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbAddress.Name = "lbAddress"
        Me.lbAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbAddress.Size = New System.Drawing.Size(237, 14)
        Me.lbAddress.TabIndex = 225
        Me.lbAddress.Text = "Street address (including room or suite number)"
        '
        'txtFilerEntityName1
        '
        Me.txtFilerEntityName1.AcceptsReturn = True
        Me.txtFilerEntityName1.BackColor = System.Drawing.Color.White
        Me.txtFilerEntityName1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilerEntityName1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFilerEntityName1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtFilerEntityName1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilerEntityName1.Location = New System.Drawing.Point(20, 22)
        Me.txtFilerEntityName1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilerEntityName1.MaxLength = 0
        Me.txtFilerEntityName1.Name = "txtFilerEntityName1"
        Me.txtFilerEntityName1.ReadOnly = True
        Me.txtFilerEntityName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilerEntityName1.Size = New System.Drawing.Size(481, 15)
        Me.txtFilerEntityName1.TabIndex = 224
        Me.txtFilerEntityName1.TabStop = False
        '
        'lbFilerName
        '
        Me.lbFilerName.AutoSize = True
        Me.lbFilerName.BackColor = System.Drawing.Color.Transparent
        Me.lbFilerName.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbFilerName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbFilerName.Location = New System.Drawing.Point(17, 4)
        Me.lbFilerName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbFilerName.Name = "lbFilerName"
        Me.lbFilerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbFilerName.Size = New System.Drawing.Size(72, 14)
        Me.lbFilerName.TabIndex = 223
        Me.lbFilerName.Text = "FILER'S name"
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.txtFaxNum)
        Me.Panel22.Controls.Add(Me.lbFax)
        Me.Panel22.Location = New System.Drawing.Point(345, 268)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(236, 41)
        Me.Panel22.TabIndex = 170
        '
        'txtFaxNum
        '
        Me.txtFaxNum.AcceptsReturn = True
        Me.txtFaxNum.BackColor = System.Drawing.Color.White
        Me.txtFaxNum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFaxNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFaxNum.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtFaxNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFaxNum.Location = New System.Drawing.Point(8, 20)
        Me.txtFaxNum.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFaxNum.MaxLength = 14
        Me.txtFaxNum.Name = "txtFaxNum"
        Me.txtFaxNum.ReadOnly = True
        Me.txtFaxNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFaxNum.Size = New System.Drawing.Size(186, 15)
        Me.txtFaxNum.TabIndex = 226
        Me.txtFaxNum.TabStop = False
        '
        'lbFax
        '
        Me.lbFax.AutoSize = True
        Me.lbFax.BackColor = System.Drawing.Color.Transparent
        Me.lbFax.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbFax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbFax.Location = New System.Drawing.Point(4, 2)
        Me.lbFax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbFax.Name = "lbFax"
        Me.lbFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbFax.Size = New System.Drawing.Size(64, 14)
        Me.lbFax.TabIndex = 225
        Me.lbFax.Text = "Fax number"
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.txtEmailAddress)
        Me.Panel18.Controls.Add(Me.lbEmail)
        Me.Panel18.Location = New System.Drawing.Point(-1, 268)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(348, 41)
        Me.Panel18.TabIndex = 168
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.AcceptsReturn = True
        Me.txtEmailAddress.BackColor = System.Drawing.Color.White
        Me.txtEmailAddress.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmailAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmailAddress.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtEmailAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmailAddress.Location = New System.Drawing.Point(8, 20)
        Me.txtEmailAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmailAddress.MaxLength = 0
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.ReadOnly = True
        Me.txtEmailAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmailAddress.Size = New System.Drawing.Size(306, 15)
        Me.txtEmailAddress.TabIndex = 228
        Me.txtEmailAddress.TabStop = False
        '
        'lbEmail
        '
        Me.lbEmail.AutoSize = True
        Me.lbEmail.BackColor = System.Drawing.Color.Transparent
        Me.lbEmail.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.lbEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbEmail.Location = New System.Drawing.Point(4, 2)
        Me.lbEmail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbEmail.Size = New System.Drawing.Size(74, 14)
        Me.lbEmail.TabIndex = 227
        Me.lbEmail.Text = "Email address"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(385, 430)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(56, 13)
        Me.Label49.TabIndex = 561
        Me.Label49.Text = "1099-PATR"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(4, 9)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(152, 69)
        Me.Panel3.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(3, 38)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(147, 26)
        Me.Label6.TabIndex = 386
        Me.Label6.Text = "Department of the Treasury Internal Revenue Service"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(3, 14)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(38, 16)
        Me.Label3.TabIndex = 361
        Me.Label3.Text = "Form"
        '
        'lblInstruction
        '
        Me.lblInstruction.AutoSize = True
        Me.lblInstruction.BackColor = System.Drawing.Color.Transparent
        Me.lblInstruction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblInstruction.Font = New System.Drawing.Font("Arial", 10.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblInstruction.ForeColor = System.Drawing.Color.Blue
        Me.lblInstruction.Location = New System.Drawing.Point(4, 557)
        Me.lblInstruction.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstruction.Size = New System.Drawing.Size(215, 18)
        Me.lblInstruction.TabIndex = 467
        Me.lblInstruction.Text = "Official 1096  IRS Instructions"
        '
        'IrsForm1096Uc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.lblInstruction)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "IrsForm1096Uc"
        Me.Size = New System.Drawing.Size(945, 575)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
