Partial Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        lblFormYear = New Label()
        Label2 = New Label()
        Label8 = New Label()
        Panel2 = New Panel()
        Panel4 = New Panel()
        Panel6 = New Panel()
        Label19 = New Label()
        Panel1 = New Panel()
        Panel7 = New Panel()
        Panel21 = New Panel()
        txtPhone = New TextBox()
        lbPhone = New Label()
        Panel19 = New Panel()
        txtPersonName = New TextBox()
        lbContactName = New Label()
        Label9 = New Label()
        Panel17 = New Panel()
        Panel15 = New Panel()
        Panel13 = New Panel()
        Panel10 = New Panel()
        Panel9 = New Panel()
        Panel8 = New Panel()
        Panel16 = New Panel()
        Panel14 = New Panel()
        Panel12 = New Panel()
        Panel11 = New Panel()
        Panel5 = New Panel()
        txtFilerEntityName2 = New TextBox()
        txtFilerAddressCityStateZip = New TextBox()
        lbCityStateZip = New Label()
        txtFilerAddressLine2 = New TextBox()
        txtFilerAddressLine1 = New TextBox()
        lbAddress = New Label()
        txtFilerEntityName1 = New TextBox()
        lbFilerName = New Label()
        Panel23 = New Panel()
        Panel27 = New Panel()
        Label10 = New Label()
        Label18 = New Label()
        txtFederal = New TextBox()
        lbFedTax = New Label()
        Panel37 = New Panel()
        Label76 = New Label()
        IrsFormData1099S = New CheckBox()
        Label28 = New Label()
        Panel46 = New Panel()
        Label78 = New Label()
        IrsFormData1099SB = New CheckBox()
        Label7 = New Label()
        Panel55 = New Panel()
        Label73 = New Label()
        IrsFormData1099Q = New CheckBox()
        Label48 = New Label()
        Panel64 = New Panel()
        Label21 = New Label()
        IrsFormData1098F = New CheckBox()
        Label56 = New Label()
        Panel61 = New Panel()
        Label77 = New Label()
        IrsFormData1099Sa = New CheckBox()
        Label29 = New Label()
        Panel36 = New Panel()
        Label75 = New Label()
        IrsFormData1099R = New CheckBox()
        Label31 = New Label()
        Panel38 = New Panel()
        Label80 = New Label()
        IrsFormData3922 = New CheckBox()
        Label39 = New Label()
        Panel39 = New Panel()
        Label74 = New Label()
        IrsFormData1099QA = New CheckBox()
        Label47 = New Label()
        Panel47 = New Panel()
        Label79 = New Label()
        IrsFormData3921 = New CheckBox()
        Label38 = New Label()
        Panel52 = New Panel()
        Label81 = New Label()
        Label30 = New Label()
        IrsFormData5498 = New CheckBox()
        Panel53 = New Panel()
        Label82 = New Label()
        IrsFormData5498Esa = New CheckBox()
        Label44 = New Label()
        Panel54 = New Panel()
        Label83 = New Label()
        IrsFormData5498QA = New CheckBox()
        Label45 = New Label()
        Panel56 = New Panel()
        Label72 = New Label()
        IrsFormData1099Patr = New CheckBox()
        Label49 = New Label()
        Panel57 = New Panel()
        Label71 = New Label()
        IrsFormData1099Oid = New CheckBox()
        Label50 = New Label()
        Panel58 = New Panel()
        Label70 = New Label()
        IrsFormData1099Nec = New CheckBox()
        Label55 = New Label()
        Panel59 = New Panel()
        Label69 = New Label()
        IrsFormData1099Misc = New CheckBox()
        Label51 = New Label()
        Panel60 = New Panel()
        Label68 = New Label()
        IrsFormData1099Ltc = New CheckBox()
        Label52 = New Label()
        Panel35 = New Panel()
        Label59 = New Label()
        IrsFormData1099A = New CheckBox()
        Label27 = New Label()
        Panel48 = New Panel()
        Label60 = New Label()
        IrsFormData1099b = New CheckBox()
        Label40 = New Label()
        Panel40 = New Panel()
        Label63 = New Label()
        IrsFormData1099Div = New CheckBox()
        Label32 = New Label()
        Panel51 = New Panel()
        Label58 = New Label()
        IrsFormData1098t = New CheckBox()
        Label43 = New Label()
        Panel49 = New Panel()
        Label61 = New Label()
        IrsFormData1099c = New CheckBox()
        Label41 = New Label()
        Panel50 = New Panel()
        Label62 = New Label()
        IrsFormData1099Cap = New CheckBox()
        Label42 = New Label()
        Panel41 = New Panel()
        Label64 = New Label()
        IrsFormData1099G = New CheckBox()
        Label33 = New Label()
        Panel42 = New Panel()
        Label65 = New Label()
        IrsFormData1099Int = New CheckBox()
        Label34 = New Label()
        Panel43 = New Panel()
        Label66 = New Label()
        IrsFormData1099K = New CheckBox()
        Label35 = New Label()
        Panel44 = New Panel()
        Label26 = New Label()
        IrsFormData1098Q = New CheckBox()
        Label36 = New Label()
        Panel45 = New Panel()
        Label17 = New Label()
        IrsFormData1098E = New CheckBox()
        Label37 = New Label()
        Panel34 = New Panel()
        Label16 = New Label()
        IrsFormData1098C = New CheckBox()
        Label25 = New Label()
        Panel33 = New Panel()
        Label15 = New Label()
        IrsFormData1098 = New CheckBox()
        Label24 = New Label()
        Panel32 = New Panel()
        Label14 = New Label()
        IrsFormData1097BTC = New CheckBox()
        Label23 = New Label()
        Panel31 = New Panel()
        Label13 = New Label()
        IrsFormDataW2g = New CheckBox()
        Label22 = New Label()
        Panel30 = New Panel()
        Label57 = New Label()
        Panel29 = New Panel()
        Label12 = New Label()
        Label20 = New Label()
        Panel28 = New Panel()
        Label11 = New Label()
        txtTotalAmout = New TextBox()
        lbTotalAmount = New Label()
        Label53 = New Label()
        Panel26 = New Panel()
        Label5 = New Label()
        txtTotalForm = New TextBox()
        lbTotalForms = New Label()
        Panel25 = New Panel()
        Label4 = New Label()
        txtSSN = New TextBox()
        lbSSN = New Label()
        Panel24 = New Panel()
        Label1 = New Label()
        txtTaxpayerNo = New TextBox()
        lbEIN = New Label()
        Panel22 = New Panel()
        txtFaxNum = New TextBox()
        lbFax = New Label()
        Panel18 = New Panel()
        txtEmailAddress = New TextBox()
        lbEmail = New Label()
        Panel3 = New Panel()
        Label6 = New Label()
        Label3 = New Label()
        lblInstruction = New Label()
        Panel20 = New Panel()
        Label85 = New Label()
        IrsFormData5498Sa = New CheckBox()
        Label86 = New Label()
        PanelAll = New Panel()
        Panel62 = New Panel()
        Label67 = New Label()
        IrsFormData1099LS = New CheckBox()
        Label54 = New Label()
        Panel63 = New Panel()
        Panel2.SuspendLayout()
        Panel4.SuspendLayout()
        Panel6.SuspendLayout()
        Panel1.SuspendLayout()
        Panel21.SuspendLayout()
        Panel19.SuspendLayout()
        Panel8.SuspendLayout()
        Panel5.SuspendLayout()
        Panel23.SuspendLayout()
        Panel27.SuspendLayout()
        Panel37.SuspendLayout()
        Panel46.SuspendLayout()
        Panel55.SuspendLayout()
        Panel64.SuspendLayout()
        Panel61.SuspendLayout()
        Panel36.SuspendLayout()
        Panel38.SuspendLayout()
        Panel39.SuspendLayout()
        Panel47.SuspendLayout()
        Panel52.SuspendLayout()
        Panel53.SuspendLayout()
        Panel54.SuspendLayout()
        Panel56.SuspendLayout()
        Panel57.SuspendLayout()
        Panel58.SuspendLayout()
        Panel59.SuspendLayout()
        Panel60.SuspendLayout()
        Panel35.SuspendLayout()
        Panel48.SuspendLayout()
        Panel40.SuspendLayout()
        Panel51.SuspendLayout()
        Panel49.SuspendLayout()
        Panel50.SuspendLayout()
        Panel41.SuspendLayout()
        Panel42.SuspendLayout()
        Panel43.SuspendLayout()
        Panel44.SuspendLayout()
        Panel45.SuspendLayout()
        Panel34.SuspendLayout()
        Panel33.SuspendLayout()
        Panel32.SuspendLayout()
        Panel31.SuspendLayout()
        Panel30.SuspendLayout()
        Panel29.SuspendLayout()
        Panel28.SuspendLayout()
        Panel26.SuspendLayout()
        Panel25.SuspendLayout()
        Panel24.SuspendLayout()
        Panel22.SuspendLayout()
        Panel18.SuspendLayout()
        Panel3.SuspendLayout()
        Panel20.SuspendLayout()
        Panel62.SuspendLayout()
        SuspendLayout()
        ' 
        ' lblFormYear
        ' 
        lblFormYear.BackColor = Color.Transparent
        lblFormYear.Cursor = Cursors.Default
        lblFormYear.Font = New Font("Arial", 24F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        lblFormYear.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lblFormYear.Location = New Point(846, 25)
        lblFormYear.Margin = New Padding(4, 0, 4, 0)
        lblFormYear.Name = "lblFormYear"
        lblFormYear.RightToLeft = RightToLeft.No
        lblFormYear.Size = New Size(156, 44)
        lblFormYear.TabIndex = 200
        lblFormYear.Text = "2017"
        lblFormYear.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = Color.Transparent
        Label2.Cursor = Cursors.Default
        Label2.Font = New Font("Arial", 18F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label2.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label2.Location = New Point(33, 2)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.RightToLeft = RightToLeft.No
        Label2.Size = New Size(83, 35)
        Label2.TabIndex = 153
        Label2.Text = "1096"
        ' 
        ' Label8
        ' 
        Label8.BackColor = Color.Transparent
        Label8.Cursor = Cursors.Default
        Label8.Font = New Font("Arial", 14.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label8.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label8.Location = New Point(2, 6)
        Label8.Margin = New Padding(4, 0, 4, 0)
        Label8.Name = "Label8"
        Label8.RightToLeft = RightToLeft.No
        Label8.Size = New Size(672, 55)
        Label8.TabIndex = 197
        Label8.Text = "Annual Summary and Transmittal of " & vbCrLf & "U.S. Information Returns"
        Label8.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Panel2
        ' 
        Panel2.BorderStyle = BorderStyle.FixedSingle
        Panel2.Controls.Add(Panel4)
        Panel2.Controls.Add(lblFormYear)
        Panel2.Controls.Add(Panel6)
        Panel2.Location = New Point(-1, -1)
        Panel2.Margin = New Padding(4)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(1020, 73)
        Panel2.TabIndex = 0
        ' 
        ' Panel4
        ' 
        Panel4.BorderStyle = BorderStyle.FixedSingle
        Panel4.Controls.Add(Label8)
        Panel4.Location = New Point(171, -1)
        Panel4.Margin = New Padding(4)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(675, 73)
        Panel4.TabIndex = 201
        ' 
        ' Panel6
        ' 
        Panel6.BorderStyle = BorderStyle.FixedSingle
        Panel6.Controls.Add(Label19)
        Panel6.Location = New Point(844, -1)
        Panel6.Margin = New Padding(4)
        Panel6.Name = "Panel6"
        Panel6.Size = New Size(160, 24)
        Panel6.TabIndex = 202
        ' 
        ' Label19
        ' 
        Label19.BackColor = Color.Transparent
        Label19.Cursor = Cursors.Default
        Label19.Font = New Font("Arial", 7.75F)
        Label19.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label19.Location = New Point(0, 2)
        Label19.Margin = New Padding(4, 0, 4, 0)
        Label19.Name = "Label19"
        Label19.RightToLeft = RightToLeft.No
        Label19.Size = New Size(155, 17)
        Label19.TabIndex = 388
        Label19.Text = "OMB No. 1545--0108"
        Label19.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Panel1
        ' 
        Panel1.BackgroundImageLayout = ImageLayout.None
        Panel1.BorderStyle = BorderStyle.FixedSingle
        Panel1.Controls.Add(Panel7)
        Panel1.Controls.Add(Panel21)
        Panel1.Controls.Add(Panel19)
        Panel1.Controls.Add(Label9)
        Panel1.Controls.Add(Panel17)
        Panel1.Controls.Add(Panel15)
        Panel1.Controls.Add(Panel13)
        Panel1.Controls.Add(Panel10)
        Panel1.Controls.Add(Panel9)
        Panel1.Controls.Add(Panel8)
        Panel1.Controls.Add(Panel5)
        Panel1.Controls.Add(Panel2)
        Panel1.Controls.Add(Panel23)
        Panel1.Controls.Add(Panel22)
        Panel1.Controls.Add(Panel18)
        Panel1.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Panel1.Location = New Point(5, 10)
        Panel1.Margin = New Padding(4)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(1005, 516)
        Panel1.TabIndex = 276
        ' 
        ' Panel7
        ' 
        Panel7.BorderStyle = BorderStyle.FixedSingle
        Panel7.Location = New Point(697, 303)
        Panel7.Margin = New Padding(4)
        Panel7.Name = "Panel7"
        Panel7.Size = New Size(52, 1)
        Panel7.TabIndex = 171
        ' 
        ' Panel21
        ' 
        Panel21.BorderStyle = BorderStyle.FixedSingle
        Panel21.Controls.Add(txtPhone)
        Panel21.Controls.Add(lbPhone)
        Panel21.Location = New Point(396, 242)
        Panel21.Margin = New Padding(4)
        Panel21.Name = "Panel21"
        Panel21.Size = New Size(258, 45)
        Panel21.TabIndex = 169
        ' 
        ' txtPhone
        ' 
        txtPhone.AcceptsReturn = True
        txtPhone.BackColor = Color.White
        txtPhone.BorderStyle = BorderStyle.None
        txtPhone.Cursor = Cursors.IBeam
        txtPhone.Font = New Font("Courier New", 9.75F)
        txtPhone.ForeColor = SystemColors.WindowText
        txtPhone.Location = New Point(9, 21)
        txtPhone.Margin = New Padding(4)
        txtPhone.MaxLength = 14
        txtPhone.Name = "txtPhone"
        txtPhone.ReadOnly = True
        txtPhone.RightToLeft = RightToLeft.No
        txtPhone.Size = New Size(213, 19)
        txtPhone.TabIndex = 226
        txtPhone.TabStop = False
        ' 
        ' lbPhone
        ' 
        lbPhone.AutoSize = True
        lbPhone.BackColor = Color.Transparent
        lbPhone.Cursor = Cursors.Default
        lbPhone.Font = New Font("Arial", 7.75F)
        lbPhone.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbPhone.Location = New Point(5, 2)
        lbPhone.Margin = New Padding(4, 0, 4, 0)
        lbPhone.Name = "lbPhone"
        lbPhone.RightToLeft = RightToLeft.No
        lbPhone.Size = New Size(112, 16)
        lbPhone.TabIndex = 225
        lbPhone.Text = "Telephone number"
        ' 
        ' Panel19
        ' 
        Panel19.BorderStyle = BorderStyle.FixedSingle
        Panel19.Controls.Add(txtPersonName)
        Panel19.Controls.Add(lbContactName)
        Panel19.Location = New Point(-1, 242)
        Panel19.Margin = New Padding(4)
        Panel19.Name = "Panel19"
        Panel19.Size = New Size(398, 45)
        Panel19.TabIndex = 167
        ' 
        ' txtPersonName
        ' 
        txtPersonName.AcceptsReturn = True
        txtPersonName.BackColor = Color.White
        txtPersonName.BorderStyle = BorderStyle.None
        txtPersonName.Cursor = Cursors.IBeam
        txtPersonName.Font = New Font("Courier New", 9.75F)
        txtPersonName.ForeColor = SystemColors.WindowText
        txtPersonName.Location = New Point(9, 21)
        txtPersonName.Margin = New Padding(4)
        txtPersonName.MaxLength = 0
        txtPersonName.Name = "txtPersonName"
        txtPersonName.ReadOnly = True
        txtPersonName.RightToLeft = RightToLeft.No
        txtPersonName.Size = New Size(350, 19)
        txtPersonName.TabIndex = 226
        txtPersonName.TabStop = False
        ' 
        ' lbContactName
        ' 
        lbContactName.AutoSize = True
        lbContactName.BackColor = Color.Transparent
        lbContactName.Cursor = Cursors.Default
        lbContactName.Font = New Font("Arial", 7.75F)
        lbContactName.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbContactName.Location = New Point(5, 2)
        lbContactName.Margin = New Padding(4, 0, 4, 0)
        lbContactName.Name = "lbContactName"
        lbContactName.RightToLeft = RightToLeft.No
        lbContactName.Size = New Size(160, 16)
        lbContactName.TabIndex = 225
        lbContactName.Text = "Name of person to contact"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.BackColor = Color.Transparent
        Label9.Cursor = Cursors.Default
        Label9.Font = New Font("Arial", 14.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label9.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label9.Location = New Point(708, 239)
        Label9.Margin = New Padding(4, 0, 4, 0)
        Label9.Name = "Label9"
        Label9.RightToLeft = RightToLeft.No
        Label9.Size = New Size(250, 29)
        Label9.TabIndex = 165
        Label9.Text = "For Official Use Only"
        ' 
        ' Panel17
        ' 
        Panel17.BorderStyle = BorderStyle.FixedSingle
        Panel17.Location = New Point(915, 271)
        Panel17.Margin = New Padding(4)
        Panel17.Name = "Panel17"
        Panel17.Size = New Size(31, 33)
        Panel17.TabIndex = 164
        ' 
        ' Panel15
        ' 
        Panel15.BorderStyle = BorderStyle.FixedSingle
        Panel15.Location = New Point(871, 271)
        Panel15.Margin = New Padding(4)
        Panel15.Name = "Panel15"
        Panel15.Size = New Size(30, 33)
        Panel15.TabIndex = 162
        ' 
        ' Panel13
        ' 
        Panel13.BorderStyle = BorderStyle.FixedSingle
        Panel13.Location = New Point(812, 271)
        Panel13.Margin = New Padding(4)
        Panel13.Name = "Panel13"
        Panel13.Size = New Size(31, 33)
        Panel13.TabIndex = 160
        ' 
        ' Panel10
        ' 
        Panel10.BorderStyle = BorderStyle.FixedSingle
        Panel10.Location = New Point(726, 271)
        Panel10.Margin = New Padding(4)
        Panel10.Name = "Panel10"
        Panel10.Size = New Size(30, 33)
        Panel10.TabIndex = 157
        ' 
        ' Panel9
        ' 
        Panel9.BorderStyle = BorderStyle.FixedSingle
        Panel9.Location = New Point(684, 271)
        Panel9.Margin = New Padding(4)
        Panel9.Name = "Panel9"
        Panel9.Size = New Size(30, 33)
        Panel9.TabIndex = 156
        ' 
        ' Panel8
        ' 
        Panel8.Controls.Add(Panel16)
        Panel8.Controls.Add(Panel14)
        Panel8.Controls.Add(Panel12)
        Panel8.Controls.Add(Panel11)
        Panel8.Location = New Point(684, 271)
        Panel8.Margin = New Padding(4)
        Panel8.Name = "Panel8"
        Panel8.Size = New Size(291, 33)
        Panel8.TabIndex = 155
        ' 
        ' Panel16
        ' 
        Panel16.BorderStyle = BorderStyle.FixedSingle
        Panel16.Location = New Point(260, 0)
        Panel16.Margin = New Padding(4)
        Panel16.Name = "Panel16"
        Panel16.Size = New Size(30, 33)
        Panel16.TabIndex = 163
        ' 
        ' Panel14
        ' 
        Panel14.BorderStyle = BorderStyle.FixedSingle
        Panel14.Location = New Point(157, 0)
        Panel14.Margin = New Padding(4)
        Panel14.Name = "Panel14"
        Panel14.Size = New Size(31, 33)
        Panel14.TabIndex = 161
        ' 
        ' Panel12
        ' 
        Panel12.BorderStyle = BorderStyle.FixedSingle
        Panel12.Location = New Point(99, 0)
        Panel12.Margin = New Padding(4)
        Panel12.Name = "Panel12"
        Panel12.Size = New Size(31, 33)
        Panel12.TabIndex = 159
        ' 
        ' Panel11
        ' 
        Panel11.BorderStyle = BorderStyle.FixedSingle
        Panel11.Location = New Point(69, 0)
        Panel11.Margin = New Padding(4)
        Panel11.Name = "Panel11"
        Panel11.Size = New Size(30, 33)
        Panel11.TabIndex = 158
        ' 
        ' Panel5
        ' 
        Panel5.BorderStyle = BorderStyle.FixedSingle
        Panel5.Controls.Add(txtFilerEntityName2)
        Panel5.Controls.Add(txtFilerAddressCityStateZip)
        Panel5.Controls.Add(lbCityStateZip)
        Panel5.Controls.Add(txtFilerAddressLine2)
        Panel5.Controls.Add(txtFilerAddressLine1)
        Panel5.Controls.Add(lbAddress)
        Panel5.Controls.Add(txtFilerEntityName1)
        Panel5.Controls.Add(lbFilerName)
        Panel5.Location = New Point(-1, 71)
        Panel5.Margin = New Padding(4)
        Panel5.Name = "Panel5"
        Panel5.Size = New Size(600, 172)
        Panel5.TabIndex = 1
        ' 
        ' txtFilerEntityName2
        ' 
        txtFilerEntityName2.AcceptsReturn = True
        txtFilerEntityName2.BackColor = Color.White
        txtFilerEntityName2.BorderStyle = BorderStyle.None
        txtFilerEntityName2.Cursor = Cursors.IBeam
        txtFilerEntityName2.Font = New Font("Courier New", 9.75F)
        txtFilerEntityName2.ForeColor = SystemColors.WindowText
        txtFilerEntityName2.Location = New Point(23, 43)
        txtFilerEntityName2.Margin = New Padding(4)
        txtFilerEntityName2.MaxLength = 0
        txtFilerEntityName2.Name = "txtFilerEntityName2"
        txtFilerEntityName2.ReadOnly = True
        txtFilerEntityName2.RightToLeft = RightToLeft.No
        txtFilerEntityName2.Size = New Size(550, 19)
        txtFilerEntityName2.TabIndex = 230
        txtFilerEntityName2.TabStop = False
        ' 
        ' txtFilerAddressCityStateZip
        ' 
        txtFilerAddressCityStateZip.AcceptsReturn = True
        txtFilerAddressCityStateZip.BackColor = Color.White
        txtFilerAddressCityStateZip.BorderStyle = BorderStyle.None
        txtFilerAddressCityStateZip.Cursor = Cursors.IBeam
        txtFilerAddressCityStateZip.Font = New Font("Courier New", 9.75F)
        txtFilerAddressCityStateZip.ForeColor = SystemColors.WindowText
        txtFilerAddressCityStateZip.Location = New Point(23, 147)
        txtFilerAddressCityStateZip.Margin = New Padding(4)
        txtFilerAddressCityStateZip.MaxLength = 0
        txtFilerAddressCityStateZip.Name = "txtFilerAddressCityStateZip"
        txtFilerAddressCityStateZip.ReadOnly = True
        txtFilerAddressCityStateZip.RightToLeft = RightToLeft.No
        txtFilerAddressCityStateZip.Size = New Size(550, 19)
        txtFilerAddressCityStateZip.TabIndex = 229
        txtFilerAddressCityStateZip.TabStop = False
        ' 
        ' lbCityStateZip
        ' 
        lbCityStateZip.AutoSize = True
        lbCityStateZip.BackColor = Color.Transparent
        lbCityStateZip.Cursor = Cursors.Default
        lbCityStateZip.Font = New Font("Arial", 7.75F)
        lbCityStateZip.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbCityStateZip.Location = New Point(19, 128)
        lbCityStateZip.Margin = New Padding(4, 0, 4, 0)
        lbCityStateZip.Name = "lbCityStateZip"
        lbCityStateZip.RightToLeft = RightToLeft.No
        lbCityStateZip.Size = New Size(409, 16)
        lbCityStateZip.TabIndex = 228
        lbCityStateZip.Text = "City or town, state or province, country, and ZIP or foreign postal code"
        ' 
        ' txtFilerAddressLine2
        ' 
        txtFilerAddressLine2.AcceptsReturn = True
        txtFilerAddressLine2.BackColor = Color.White
        txtFilerAddressLine2.BorderStyle = BorderStyle.None
        txtFilerAddressLine2.Cursor = Cursors.IBeam
        txtFilerAddressLine2.Font = New Font("Courier New", 9.75F)
        txtFilerAddressLine2.ForeColor = SystemColors.WindowText
        txtFilerAddressLine2.Location = New Point(23, 105)
        txtFilerAddressLine2.Margin = New Padding(4)
        txtFilerAddressLine2.MaxLength = 0
        txtFilerAddressLine2.Name = "txtFilerAddressLine2"
        txtFilerAddressLine2.ReadOnly = True
        txtFilerAddressLine2.RightToLeft = RightToLeft.No
        txtFilerAddressLine2.Size = New Size(550, 19)
        txtFilerAddressLine2.TabIndex = 227
        txtFilerAddressLine2.TabStop = False
        ' 
        ' txtFilerAddressLine1
        ' 
        txtFilerAddressLine1.AcceptsReturn = True
        txtFilerAddressLine1.BackColor = Color.White
        txtFilerAddressLine1.BorderStyle = BorderStyle.None
        txtFilerAddressLine1.Cursor = Cursors.IBeam
        txtFilerAddressLine1.Font = New Font("Courier New", 9.75F)
        txtFilerAddressLine1.ForeColor = SystemColors.WindowText
        txtFilerAddressLine1.Location = New Point(23, 85)
        txtFilerAddressLine1.Margin = New Padding(4)
        txtFilerAddressLine1.MaxLength = 0
        txtFilerAddressLine1.Name = "txtFilerAddressLine1"
        txtFilerAddressLine1.ReadOnly = True
        txtFilerAddressLine1.RightToLeft = RightToLeft.No
        txtFilerAddressLine1.Size = New Size(550, 19)
        txtFilerAddressLine1.TabIndex = 226
        txtFilerAddressLine1.TabStop = False
        ' 
        ' lbAddress
        ' 
        lbAddress.AutoSize = True
        lbAddress.BackColor = Color.Transparent
        lbAddress.Cursor = Cursors.Default
        lbAddress.Font = New Font("Arial", 7.75F)
        lbAddress.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbAddress.Location = New Point(19, 66)
        lbAddress.Margin = New Padding(4, 0, 4, 0)
        lbAddress.Name = "lbAddress"
        lbAddress.RightToLeft = RightToLeft.No
        lbAddress.Size = New Size(282, 16)
        lbAddress.TabIndex = 225
        lbAddress.Text = "Street address (including room or suite number)"
        ' 
        ' txtFilerEntityName1
        ' 
        txtFilerEntityName1.AcceptsReturn = True
        txtFilerEntityName1.BackColor = Color.White
        txtFilerEntityName1.BorderStyle = BorderStyle.None
        txtFilerEntityName1.Cursor = Cursors.IBeam
        txtFilerEntityName1.Font = New Font("Courier New", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        txtFilerEntityName1.ForeColor = SystemColors.WindowText
        txtFilerEntityName1.Location = New Point(23, 23)
        txtFilerEntityName1.Margin = New Padding(4)
        txtFilerEntityName1.MaxLength = 0
        txtFilerEntityName1.Name = "txtFilerEntityName1"
        txtFilerEntityName1.ReadOnly = True
        txtFilerEntityName1.RightToLeft = RightToLeft.No
        txtFilerEntityName1.Size = New Size(550, 19)
        txtFilerEntityName1.TabIndex = 224
        txtFilerEntityName1.TabStop = False
        ' 
        ' lbFilerName
        ' 
        lbFilerName.AutoSize = True
        lbFilerName.BackColor = Color.Transparent
        lbFilerName.Cursor = Cursors.Default
        lbFilerName.Font = New Font("Arial", 7.75F)
        lbFilerName.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbFilerName.Location = New Point(19, 4)
        lbFilerName.Margin = New Padding(4, 0, 4, 0)
        lbFilerName.Name = "lbFilerName"
        lbFilerName.RightToLeft = RightToLeft.No
        lbFilerName.Size = New Size(90, 16)
        lbFilerName.TabIndex = 223
        lbFilerName.Text = "FILER'S name"
        ' 
        ' Panel23
        ' 
        Panel23.BorderStyle = BorderStyle.FixedSingle
        Panel23.Controls.Add(Panel63)
        Panel23.Controls.Add(Panel62)
        Panel23.Controls.Add(Panel27)
        Panel23.Controls.Add(Panel37)
        Panel23.Controls.Add(Panel46)
        Panel23.Controls.Add(Panel55)
        Panel23.Controls.Add(Panel64)
        Panel23.Controls.Add(Panel61)
        Panel23.Controls.Add(Panel36)
        Panel23.Controls.Add(Panel38)
        Panel23.Controls.Add(Panel39)
        Panel23.Controls.Add(Panel47)
        Panel23.Controls.Add(Panel52)
        Panel23.Controls.Add(Panel53)
        Panel23.Controls.Add(Panel54)
        Panel23.Controls.Add(Panel56)
        Panel23.Controls.Add(Panel57)
        Panel23.Controls.Add(Panel58)
        Panel23.Controls.Add(Panel59)
        Panel23.Controls.Add(Panel60)
        Panel23.Controls.Add(Panel35)
        Panel23.Controls.Add(Panel48)
        Panel23.Controls.Add(Panel40)
        Panel23.Controls.Add(Panel51)
        Panel23.Controls.Add(Panel49)
        Panel23.Controls.Add(Panel50)
        Panel23.Controls.Add(Panel41)
        Panel23.Controls.Add(Panel42)
        Panel23.Controls.Add(Panel43)
        Panel23.Controls.Add(Panel44)
        Panel23.Controls.Add(Panel45)
        Panel23.Controls.Add(Panel34)
        Panel23.Controls.Add(Panel33)
        Panel23.Controls.Add(Panel32)
        Panel23.Controls.Add(Panel31)
        Panel23.Controls.Add(Panel30)
        Panel23.Controls.Add(Panel29)
        Panel23.Controls.Add(Panel28)
        Panel23.Controls.Add(Panel26)
        Panel23.Controls.Add(Panel25)
        Panel23.Controls.Add(Panel24)
        Panel23.Location = New Point(-1, 327)
        Panel23.Margin = New Padding(4)
        Panel23.Name = "Panel23"
        Panel23.Size = New Size(1004, 248)
        Panel23.TabIndex = 166
        ' 
        ' Panel27
        ' 
        Panel27.BorderStyle = BorderStyle.FixedSingle
        Panel27.Controls.Add(Label10)
        Panel27.Controls.Add(Label18)
        Panel27.Controls.Add(txtFederal)
        Panel27.Controls.Add(lbFedTax)
        Panel27.Location = New Point(555, -1)
        Panel27.Margin = New Padding(4)
        Panel27.Name = "Panel27"
        Panel27.Size = New Size(203, 44)
        Panel27.TabIndex = 3
        ' 
        ' Label10
        ' 
        Label10.BackColor = Color.Transparent
        Label10.Cursor = Cursors.Default
        Label10.Font = New Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label10.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label10.Location = New Point(0, 1)
        Label10.Margin = New Padding(4, 0, 4, 0)
        Label10.Name = "Label10"
        Label10.RightToLeft = RightToLeft.No
        Label10.Size = New Size(19, 17)
        Label10.TabIndex = 556
        Label10.Text = "4"
        Label10.TextAlign = ContentAlignment.TopRight
        ' 
        ' Label18
        ' 
        Label18.BackColor = Color.Transparent
        Label18.Cursor = Cursors.Default
        Label18.Font = New Font("Arial", 8F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label18.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label18.Location = New Point(3, 23)
        Label18.Margin = New Padding(4, 0, 4, 0)
        Label18.Name = "Label18"
        Label18.RightToLeft = RightToLeft.No
        Label18.Size = New Size(19, 17)
        Label18.TabIndex = 475
        Label18.Text = "$"
        ' 
        ' txtFederal
        ' 
        txtFederal.AcceptsReturn = True
        txtFederal.BackColor = Color.White
        txtFederal.BorderStyle = BorderStyle.None
        txtFederal.Cursor = Cursors.IBeam
        txtFederal.Font = New Font("Courier New", 9.75F, FontStyle.Bold)
        txtFederal.ForeColor = SystemColors.WindowText
        txtFederal.Location = New Point(23, 21)
        txtFederal.Margin = New Padding(4)
        txtFederal.MaxLength = 13
        txtFederal.Name = "txtFederal"
        txtFederal.ReadOnly = True
        txtFederal.RightToLeft = RightToLeft.No
        txtFederal.Size = New Size(167, 19)
        txtFederal.TabIndex = 471
        txtFederal.TabStop = False
        txtFederal.TextAlign = HorizontalAlignment.Right
        ' 
        ' lbFedTax
        ' 
        lbFedTax.AutoSize = True
        lbFedTax.BackColor = Color.Transparent
        lbFedTax.Cursor = Cursors.Default
        lbFedTax.Font = New Font("Arial", 7.75F)
        lbFedTax.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbFedTax.Location = New Point(19, 1)
        lbFedTax.Margin = New Padding(4, 0, 4, 0)
        lbFedTax.Name = "lbFedTax"
        lbFedTax.RightToLeft = RightToLeft.No
        lbFedTax.Size = New Size(169, 16)
        lbFedTax.TabIndex = 470
        lbFedTax.Text = "Federal income tax withheld"
        ' 
        ' Panel37
        ' 
        Panel37.BorderStyle = BorderStyle.FixedSingle
        Panel37.Controls.Add(Label76)
        Panel37.Controls.Add(IrsFormData1099S)
        Panel37.Controls.Add(Label28)
        Panel37.Location = New Point(530, 126)
        Panel37.Margin = New Padding(4)
        Panel37.Name = "Panel37"
        Panel37.Size = New Size(60, 61)
        Panel37.TabIndex = 235
        ' 
        ' Label76
        ' 
        Label76.BackColor = Color.Transparent
        Label76.Cursor = Cursors.Default
        Label76.Font = New Font("Arial Narrow", 7.25F)
        Label76.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label76.Location = New Point(0, 15)
        Label76.Margin = New Padding(4, 0, 4, 0)
        Label76.Name = "Label76"
        Label76.RightToLeft = RightToLeft.No
        Label76.Size = New Size(57, 15)
        Label76.TabIndex = 229
        Label76.Text = "75"
        Label76.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099S
        ' 
        IrsFormData1099S.AutoSize = True
        IrsFormData1099S.Font = New Font("Courier New", 9F)
        IrsFormData1099S.Location = New Point(21, 38)
        IrsFormData1099S.Margin = New Padding(4)
        IrsFormData1099S.Name = "IrsFormData1099S"
        IrsFormData1099S.Size = New Size(18, 17)
        IrsFormData1099S.TabIndex = 228
        IrsFormData1099S.TabStop = False
        IrsFormData1099S.UseVisualStyleBackColor = True
        ' 
        ' Label28
        ' 
        Label28.BackColor = Color.Transparent
        Label28.Cursor = Cursors.Default
        Label28.Font = New Font("Arial Narrow", 7.25F)
        Label28.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label28.Location = New Point(0, 0)
        Label28.Margin = New Padding(4, 0, 4, 0)
        Label28.Name = "Label28"
        Label28.RightToLeft = RightToLeft.No
        Label28.Size = New Size(57, 15)
        Label28.TabIndex = 227
        Label28.Text = "1099-S"
        Label28.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel46
        ' 
        Panel46.BorderStyle = BorderStyle.FixedSingle
        Panel46.Controls.Add(Label78)
        Panel46.Controls.Add(IrsFormData1099SB)
        Panel46.Controls.Add(Label7)
        Panel46.Location = New Point(648, 126)
        Panel46.Margin = New Padding(4)
        Panel46.Name = "Panel46"
        Panel46.Size = New Size(60, 61)
        Panel46.TabIndex = 237
        ' 
        ' Label78
        ' 
        Label78.BackColor = Color.Transparent
        Label78.Cursor = Cursors.Default
        Label78.Font = New Font("Arial Narrow", 7.25F)
        Label78.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label78.Location = New Point(0, 15)
        Label78.Margin = New Padding(4, 0, 4, 0)
        Label78.Name = "Label78"
        Label78.RightToLeft = RightToLeft.No
        Label78.Size = New Size(57, 15)
        Label78.TabIndex = 229
        Label78.Text = "43"
        Label78.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099SB
        ' 
        IrsFormData1099SB.AutoSize = True
        IrsFormData1099SB.Font = New Font("Courier New", 9F)
        IrsFormData1099SB.Location = New Point(21, 38)
        IrsFormData1099SB.Margin = New Padding(4)
        IrsFormData1099SB.Name = "IrsFormData1099SB"
        IrsFormData1099SB.Size = New Size(18, 17)
        IrsFormData1099SB.TabIndex = 228
        IrsFormData1099SB.TabStop = False
        IrsFormData1099SB.UseVisualStyleBackColor = True
        ' 
        ' Label7
        ' 
        Label7.BackColor = Color.Transparent
        Label7.Cursor = Cursors.Default
        Label7.Font = New Font("Arial Narrow", 7.25F)
        Label7.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label7.Location = New Point(0, 0)
        Label7.Margin = New Padding(4, 0, 4, 0)
        Label7.Name = "Label7"
        Label7.RightToLeft = RightToLeft.No
        Label7.Size = New Size(57, 15)
        Label7.TabIndex = 227
        Label7.Text = "1099-SB"
        Label7.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel55
        ' 
        Panel55.BorderStyle = BorderStyle.FixedSingle
        Panel55.Controls.Add(Label73)
        Panel55.Controls.Add(IrsFormData1099Q)
        Panel55.Controls.Add(Label48)
        Panel55.Location = New Point(353, 126)
        Panel55.Margin = New Padding(4)
        Panel55.Name = "Panel55"
        Panel55.Size = New Size(60, 61)
        Panel55.TabIndex = 242
        ' 
        ' Label73
        ' 
        Label73.BackColor = Color.Transparent
        Label73.Cursor = Cursors.Default
        Label73.Font = New Font("Arial Narrow", 7.25F)
        Label73.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label73.Location = New Point(0, 15)
        Label73.Margin = New Padding(4, 0, 4, 0)
        Label73.Name = "Label73"
        Label73.RightToLeft = RightToLeft.No
        Label73.Size = New Size(57, 15)
        Label73.TabIndex = 229
        Label73.Text = "31"
        Label73.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Q
        ' 
        IrsFormData1099Q.AutoSize = True
        IrsFormData1099Q.Font = New Font("Courier New", 9F)
        IrsFormData1099Q.Location = New Point(21, 38)
        IrsFormData1099Q.Margin = New Padding(4)
        IrsFormData1099Q.Name = "IrsFormData1099Q"
        IrsFormData1099Q.Size = New Size(18, 17)
        IrsFormData1099Q.TabIndex = 228
        IrsFormData1099Q.TabStop = False
        IrsFormData1099Q.UseVisualStyleBackColor = True
        ' 
        ' Label48
        ' 
        Label48.BackColor = Color.Transparent
        Label48.Cursor = Cursors.Default
        Label48.Font = New Font("Arial Narrow", 7.25F)
        Label48.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label48.Location = New Point(0, 0)
        Label48.Margin = New Padding(4, 0, 4, 0)
        Label48.Name = "Label48"
        Label48.RightToLeft = RightToLeft.No
        Label48.Size = New Size(57, 15)
        Label48.TabIndex = 227
        Label48.Text = "1099-Q"
        Label48.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel64
        ' 
        Panel64.BorderStyle = BorderStyle.FixedSingle
        Panel64.Controls.Add(Label21)
        Panel64.Controls.Add(IrsFormData1098F)
        Panel64.Controls.Add(Label56)
        Panel64.Location = New Point(294, 65)
        Panel64.Margin = New Padding(4)
        Panel64.Name = "Panel64"
        Panel64.Size = New Size(60, 62)
        Panel64.TabIndex = 248
        ' 
        ' Label21
        ' 
        Label21.BackColor = Color.Transparent
        Label21.Cursor = Cursors.Default
        Label21.Font = New Font("Arial Narrow", 7.25F)
        Label21.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label21.Location = New Point(0, 15)
        Label21.Margin = New Padding(4, 0, 4, 0)
        Label21.Name = "Label21"
        Label21.RightToLeft = RightToLeft.No
        Label21.Size = New Size(57, 15)
        Label21.TabIndex = 228
        Label21.Text = "03"
        Label21.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1098F
        ' 
        IrsFormData1098F.AutoSize = True
        IrsFormData1098F.Font = New Font("Courier New", 9F)
        IrsFormData1098F.Location = New Point(21, 38)
        IrsFormData1098F.Margin = New Padding(4)
        IrsFormData1098F.Name = "IrsFormData1098F"
        IrsFormData1098F.Size = New Size(18, 17)
        IrsFormData1098F.TabIndex = 227
        IrsFormData1098F.TabStop = False
        IrsFormData1098F.UseVisualStyleBackColor = True
        ' 
        ' Label56
        ' 
        Label56.BackColor = Color.Transparent
        Label56.Cursor = Cursors.Default
        Label56.Font = New Font("Arial Narrow", 7.25F)
        Label56.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label56.Location = New Point(0, 0)
        Label56.Margin = New Padding(4, 0, 4, 0)
        Label56.Name = "Label56"
        Label56.RightToLeft = RightToLeft.No
        Label56.Size = New Size(57, 15)
        Label56.TabIndex = 226
        Label56.Text = "1098-F" & vbCrLf
        Label56.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel61
        ' 
        Panel61.BorderStyle = BorderStyle.FixedSingle
        Panel61.Controls.Add(Label77)
        Panel61.Controls.Add(IrsFormData1099Sa)
        Panel61.Controls.Add(Label29)
        Panel61.Location = New Point(589, 126)
        Panel61.Margin = New Padding(4)
        Panel61.Name = "Panel61"
        Panel61.Size = New Size(60, 61)
        Panel61.TabIndex = 247
        ' 
        ' Label77
        ' 
        Label77.BackColor = Color.Transparent
        Label77.Cursor = Cursors.Default
        Label77.Font = New Font("Arial Narrow", 7.25F)
        Label77.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label77.Location = New Point(0, 15)
        Label77.Margin = New Padding(4, 0, 4, 0)
        Label77.Name = "Label77"
        Label77.RightToLeft = RightToLeft.No
        Label77.Size = New Size(57, 15)
        Label77.TabIndex = 229
        Label77.Text = "94"
        Label77.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Sa
        ' 
        IrsFormData1099Sa.AutoSize = True
        IrsFormData1099Sa.Font = New Font("Courier New", 9F)
        IrsFormData1099Sa.Location = New Point(21, 38)
        IrsFormData1099Sa.Margin = New Padding(4)
        IrsFormData1099Sa.Name = "IrsFormData1099Sa"
        IrsFormData1099Sa.Size = New Size(18, 17)
        IrsFormData1099Sa.TabIndex = 228
        IrsFormData1099Sa.TabStop = False
        IrsFormData1099Sa.UseVisualStyleBackColor = True
        ' 
        ' Label29
        ' 
        Label29.BackColor = Color.Transparent
        Label29.Cursor = Cursors.Default
        Label29.Font = New Font("Arial Narrow", 7.25F)
        Label29.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label29.Location = New Point(0, 0)
        Label29.Margin = New Padding(4, 0, 4, 0)
        Label29.Name = "Label29"
        Label29.RightToLeft = RightToLeft.No
        Label29.Size = New Size(57, 15)
        Label29.TabIndex = 227
        Label29.Text = "1099-SA"
        Label29.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel36
        ' 
        Panel36.BorderStyle = BorderStyle.FixedSingle
        Panel36.Controls.Add(Label75)
        Panel36.Controls.Add(IrsFormData1099R)
        Panel36.Controls.Add(Label31)
        Panel36.Location = New Point(471, 126)
        Panel36.Margin = New Padding(4)
        Panel36.Name = "Panel36"
        Panel36.Size = New Size(60, 61)
        Panel36.TabIndex = 245
        ' 
        ' Label75
        ' 
        Label75.BackColor = Color.Transparent
        Label75.Cursor = Cursors.Default
        Label75.Font = New Font("Arial Narrow", 7.25F)
        Label75.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label75.Location = New Point(0, 15)
        Label75.Margin = New Padding(4, 0, 4, 0)
        Label75.Name = "Label75"
        Label75.RightToLeft = RightToLeft.No
        Label75.Size = New Size(57, 15)
        Label75.TabIndex = 229
        Label75.Text = "98"
        Label75.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099R
        ' 
        IrsFormData1099R.AutoSize = True
        IrsFormData1099R.Font = New Font("Courier New", 9F)
        IrsFormData1099R.Location = New Point(21, 38)
        IrsFormData1099R.Margin = New Padding(4)
        IrsFormData1099R.Name = "IrsFormData1099R"
        IrsFormData1099R.Size = New Size(18, 17)
        IrsFormData1099R.TabIndex = 228
        IrsFormData1099R.TabStop = False
        IrsFormData1099R.UseVisualStyleBackColor = True
        ' 
        ' Label31
        ' 
        Label31.BackColor = Color.Transparent
        Label31.Cursor = Cursors.Default
        Label31.Font = New Font("Arial Narrow", 7.25F)
        Label31.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label31.Location = New Point(0, 0)
        Label31.Margin = New Padding(4, 0, 4, 0)
        Label31.Name = "Label31"
        Label31.RightToLeft = RightToLeft.No
        Label31.Size = New Size(57, 15)
        Label31.TabIndex = 227
        Label31.Text = "1099-R"
        Label31.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel38
        ' 
        Panel38.BorderStyle = BorderStyle.FixedSingle
        Panel38.Controls.Add(Label80)
        Panel38.Controls.Add(IrsFormData3922)
        Panel38.Controls.Add(Label39)
        Panel38.Location = New Point(766, 126)
        Panel38.Margin = New Padding(4)
        Panel38.Name = "Panel38"
        Panel38.Size = New Size(60, 61)
        Panel38.TabIndex = 236
        ' 
        ' Label80
        ' 
        Label80.BackColor = Color.Transparent
        Label80.Cursor = Cursors.Default
        Label80.Font = New Font("Arial Narrow", 7.25F)
        Label80.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label80.Location = New Point(0, 15)
        Label80.Margin = New Padding(4, 0, 4, 0)
        Label80.Name = "Label80"
        Label80.RightToLeft = RightToLeft.No
        Label80.Size = New Size(57, 15)
        Label80.TabIndex = 229
        Label80.Text = "26"
        Label80.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData3922
        ' 
        IrsFormData3922.AutoSize = True
        IrsFormData3922.Font = New Font("Courier New", 9F)
        IrsFormData3922.Location = New Point(21, 38)
        IrsFormData3922.Margin = New Padding(4)
        IrsFormData3922.Name = "IrsFormData3922"
        IrsFormData3922.Size = New Size(18, 17)
        IrsFormData3922.TabIndex = 228
        IrsFormData3922.TabStop = False
        IrsFormData3922.UseVisualStyleBackColor = True
        ' 
        ' Label39
        ' 
        Label39.BackColor = Color.Transparent
        Label39.Cursor = Cursors.Default
        Label39.Font = New Font("Arial Narrow", 7.25F)
        Label39.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label39.Location = New Point(0, 0)
        Label39.Margin = New Padding(4, 0, 4, 0)
        Label39.Name = "Label39"
        Label39.RightToLeft = RightToLeft.No
        Label39.Size = New Size(57, 15)
        Label39.TabIndex = 227
        Label39.Text = "3922"
        Label39.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel39
        ' 
        Panel39.BorderStyle = BorderStyle.FixedSingle
        Panel39.Controls.Add(Label74)
        Panel39.Controls.Add(IrsFormData1099QA)
        Panel39.Controls.Add(Label47)
        Panel39.Location = New Point(412, 126)
        Panel39.Margin = New Padding(4)
        Panel39.Name = "Panel39"
        Panel39.Size = New Size(60, 61)
        Panel39.TabIndex = 244
        ' 
        ' Label74
        ' 
        Label74.BackColor = Color.Transparent
        Label74.Cursor = Cursors.Default
        Label74.Font = New Font("Arial Narrow", 7.25F)
        Label74.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label74.Location = New Point(0, 15)
        Label74.Margin = New Padding(4, 0, 4, 0)
        Label74.Name = "Label74"
        Label74.RightToLeft = RightToLeft.No
        Label74.Size = New Size(57, 15)
        Label74.TabIndex = 229
        Label74.Text = "1A"
        Label74.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099QA
        ' 
        IrsFormData1099QA.AutoSize = True
        IrsFormData1099QA.Font = New Font("Courier New", 9F)
        IrsFormData1099QA.Location = New Point(21, 38)
        IrsFormData1099QA.Margin = New Padding(4)
        IrsFormData1099QA.Name = "IrsFormData1099QA"
        IrsFormData1099QA.Size = New Size(18, 17)
        IrsFormData1099QA.TabIndex = 228
        IrsFormData1099QA.TabStop = False
        IrsFormData1099QA.UseVisualStyleBackColor = True
        ' 
        ' Label47
        ' 
        Label47.BackColor = Color.Transparent
        Label47.Cursor = Cursors.Default
        Label47.Font = New Font("Arial Narrow", 7.25F)
        Label47.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label47.Location = New Point(0, 0)
        Label47.Margin = New Padding(4, 0, 4, 0)
        Label47.Name = "Label47"
        Label47.RightToLeft = RightToLeft.No
        Label47.Size = New Size(57, 15)
        Label47.TabIndex = 227
        Label47.Text = "1099-QA"
        Label47.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel47
        ' 
        Panel47.BorderStyle = BorderStyle.FixedSingle
        Panel47.Controls.Add(Label79)
        Panel47.Controls.Add(IrsFormData3921)
        Panel47.Controls.Add(Label38)
        Panel47.Location = New Point(707, 126)
        Panel47.Margin = New Padding(4)
        Panel47.Name = "Panel47"
        Panel47.Size = New Size(60, 61)
        Panel47.TabIndex = 238
        ' 
        ' Label79
        ' 
        Label79.BackColor = Color.Transparent
        Label79.Cursor = Cursors.Default
        Label79.Font = New Font("Arial Narrow", 7.25F)
        Label79.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label79.Location = New Point(0, 15)
        Label79.Margin = New Padding(4, 0, 4, 0)
        Label79.Name = "Label79"
        Label79.RightToLeft = RightToLeft.No
        Label79.Size = New Size(57, 15)
        Label79.TabIndex = 229
        Label79.Text = "25"
        Label79.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData3921
        ' 
        IrsFormData3921.AutoSize = True
        IrsFormData3921.Font = New Font("Courier New", 9F)
        IrsFormData3921.Location = New Point(21, 38)
        IrsFormData3921.Margin = New Padding(4)
        IrsFormData3921.Name = "IrsFormData3921"
        IrsFormData3921.Size = New Size(18, 17)
        IrsFormData3921.TabIndex = 228
        IrsFormData3921.TabStop = False
        IrsFormData3921.UseVisualStyleBackColor = True
        ' 
        ' Label38
        ' 
        Label38.BackColor = Color.Transparent
        Label38.Cursor = Cursors.Default
        Label38.Font = New Font("Arial Narrow", 7.25F)
        Label38.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label38.Location = New Point(0, 0)
        Label38.Margin = New Padding(4, 0, 4, 0)
        Label38.Name = "Label38"
        Label38.RightToLeft = RightToLeft.No
        Label38.Size = New Size(57, 15)
        Label38.TabIndex = 227
        Label38.Text = "3921"
        Label38.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel52
        ' 
        Panel52.BorderStyle = BorderStyle.FixedSingle
        Panel52.Controls.Add(Label81)
        Panel52.Controls.Add(Label30)
        Panel52.Controls.Add(IrsFormData5498)
        Panel52.Location = New Point(825, 126)
        Panel52.Margin = New Padding(4)
        Panel52.Name = "Panel52"
        Panel52.Size = New Size(60, 61)
        Panel52.TabIndex = 239
        ' 
        ' Label81
        ' 
        Label81.BackColor = Color.Transparent
        Label81.Cursor = Cursors.Default
        Label81.Font = New Font("Arial Narrow", 7.25F)
        Label81.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label81.Location = New Point(0, 15)
        Label81.Margin = New Padding(4, 0, 4, 0)
        Label81.Name = "Label81"
        Label81.RightToLeft = RightToLeft.No
        Label81.Size = New Size(57, 15)
        Label81.TabIndex = 230
        Label81.Text = "28"
        Label81.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Label30
        ' 
        Label30.BackColor = Color.Transparent
        Label30.Cursor = Cursors.Default
        Label30.Font = New Font("Arial Narrow", 7.25F)
        Label30.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label30.Location = New Point(0, 0)
        Label30.Margin = New Padding(4, 0, 4, 0)
        Label30.Name = "Label30"
        Label30.RightToLeft = RightToLeft.No
        Label30.Size = New Size(57, 15)
        Label30.TabIndex = 229
        Label30.Text = "5498"
        Label30.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData5498
        ' 
        IrsFormData5498.AutoSize = True
        IrsFormData5498.Font = New Font("Courier New", 9F)
        IrsFormData5498.Location = New Point(21, 38)
        IrsFormData5498.Margin = New Padding(4)
        IrsFormData5498.Name = "IrsFormData5498"
        IrsFormData5498.Size = New Size(18, 17)
        IrsFormData5498.TabIndex = 228
        IrsFormData5498.TabStop = False
        IrsFormData5498.UseVisualStyleBackColor = True
        ' 
        ' Panel53
        ' 
        Panel53.BorderStyle = BorderStyle.FixedSingle
        Panel53.Controls.Add(Label82)
        Panel53.Controls.Add(IrsFormData5498Esa)
        Panel53.Controls.Add(Label44)
        Panel53.Location = New Point(884, 126)
        Panel53.Margin = New Padding(4)
        Panel53.Name = "Panel53"
        Panel53.Size = New Size(60, 61)
        Panel53.TabIndex = 240
        ' 
        ' Label82
        ' 
        Label82.BackColor = Color.Transparent
        Label82.Cursor = Cursors.Default
        Label82.Font = New Font("Arial Narrow", 7.25F)
        Label82.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label82.Location = New Point(0, 15)
        Label82.Margin = New Padding(4, 0, 4, 0)
        Label82.Name = "Label82"
        Label82.RightToLeft = RightToLeft.No
        Label82.Size = New Size(57, 15)
        Label82.TabIndex = 229
        Label82.Text = "72"
        Label82.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData5498Esa
        ' 
        IrsFormData5498Esa.AutoSize = True
        IrsFormData5498Esa.Font = New Font("Courier New", 9F)
        IrsFormData5498Esa.Location = New Point(21, 38)
        IrsFormData5498Esa.Margin = New Padding(4)
        IrsFormData5498Esa.Name = "IrsFormData5498Esa"
        IrsFormData5498Esa.Size = New Size(18, 17)
        IrsFormData5498Esa.TabIndex = 228
        IrsFormData5498Esa.TabStop = False
        IrsFormData5498Esa.UseVisualStyleBackColor = True
        ' 
        ' Label44
        ' 
        Label44.BackColor = Color.Transparent
        Label44.Cursor = Cursors.Default
        Label44.Font = New Font("Arial Narrow", 7.25F)
        Label44.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label44.Location = New Point(0, 0)
        Label44.Margin = New Padding(4, 0, 4, 0)
        Label44.Name = "Label44"
        Label44.RightToLeft = RightToLeft.No
        Label44.Size = New Size(57, 15)
        Label44.TabIndex = 227
        Label44.Text = "5498-ESA"
        Label44.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel54
        ' 
        Panel54.BorderStyle = BorderStyle.FixedSingle
        Panel54.Controls.Add(Label83)
        Panel54.Controls.Add(IrsFormData5498QA)
        Panel54.Controls.Add(Label45)
        Panel54.Location = New Point(943, 126)
        Panel54.Margin = New Padding(4)
        Panel54.Name = "Panel54"
        Panel54.Size = New Size(60, 61)
        Panel54.TabIndex = 241
        ' 
        ' Label83
        ' 
        Label83.BackColor = Color.Transparent
        Label83.Cursor = Cursors.Default
        Label83.Font = New Font("Arial Narrow", 7.25F)
        Label83.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label83.Location = New Point(0, 15)
        Label83.Margin = New Padding(4, 0, 4, 0)
        Label83.Name = "Label83"
        Label83.RightToLeft = RightToLeft.No
        Label83.Size = New Size(57, 15)
        Label83.TabIndex = 229
        Label83.Text = "2A"
        Label83.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData5498QA
        ' 
        IrsFormData5498QA.AutoSize = True
        IrsFormData5498QA.Font = New Font("Courier New", 9F)
        IrsFormData5498QA.Location = New Point(21, 38)
        IrsFormData5498QA.Margin = New Padding(4)
        IrsFormData5498QA.Name = "IrsFormData5498QA"
        IrsFormData5498QA.Size = New Size(18, 17)
        IrsFormData5498QA.TabIndex = 228
        IrsFormData5498QA.TabStop = False
        IrsFormData5498QA.UseVisualStyleBackColor = True
        ' 
        ' Label45
        ' 
        Label45.BackColor = Color.Transparent
        Label45.Cursor = Cursors.Default
        Label45.Font = New Font("Arial Narrow", 7.25F)
        Label45.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label45.Location = New Point(0, 0)
        Label45.Margin = New Padding(4, 0, 4, 0)
        Label45.Name = "Label45"
        Label45.RightToLeft = RightToLeft.No
        Label45.Size = New Size(57, 15)
        Label45.TabIndex = 227
        Label45.Text = "5498-QA"
        Label45.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel56
        ' 
        Panel56.BorderStyle = BorderStyle.FixedSingle
        Panel56.Controls.Add(Label72)
        Panel56.Controls.Add(IrsFormData1099Patr)
        Panel56.Controls.Add(Label49)
        Panel56.Location = New Point(294, 126)
        Panel56.Margin = New Padding(4)
        Panel56.Name = "Panel56"
        Panel56.Size = New Size(60, 61)
        Panel56.TabIndex = 243
        ' 
        ' Label72
        ' 
        Label72.BackColor = Color.Transparent
        Label72.Cursor = Cursors.Default
        Label72.Font = New Font("Arial Narrow", 7.25F)
        Label72.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label72.Location = New Point(0, 15)
        Label72.Margin = New Padding(4, 0, 4, 0)
        Label72.Name = "Label72"
        Label72.RightToLeft = RightToLeft.No
        Label72.Size = New Size(57, 15)
        Label72.TabIndex = 229
        Label72.Text = "97"
        Label72.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Patr
        ' 
        IrsFormData1099Patr.AutoSize = True
        IrsFormData1099Patr.Font = New Font("Courier New", 9F)
        IrsFormData1099Patr.Location = New Point(21, 38)
        IrsFormData1099Patr.Margin = New Padding(4)
        IrsFormData1099Patr.Name = "IrsFormData1099Patr"
        IrsFormData1099Patr.Size = New Size(18, 17)
        IrsFormData1099Patr.TabIndex = 228
        IrsFormData1099Patr.TabStop = False
        IrsFormData1099Patr.UseVisualStyleBackColor = True
        ' 
        ' Label49
        ' 
        Label49.BackColor = Color.Transparent
        Label49.Cursor = Cursors.Default
        Label49.Font = New Font("Arial Narrow", 7.25F)
        Label49.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label49.Location = New Point(-4, 0)
        Label49.Margin = New Padding(4, 0, 4, 0)
        Label49.Name = "Label49"
        Label49.RightToLeft = RightToLeft.No
        Label49.Size = New Size(64, 15)
        Label49.TabIndex = 227
        Label49.Text = "1099-PATR"
        Label49.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel57
        ' 
        Panel57.BorderStyle = BorderStyle.FixedSingle
        Panel57.Controls.Add(Label71)
        Panel57.Controls.Add(IrsFormData1099Oid)
        Panel57.Controls.Add(Label50)
        Panel57.Location = New Point(235, 126)
        Panel57.Margin = New Padding(4)
        Panel57.Name = "Panel57"
        Panel57.Size = New Size(60, 61)
        Panel57.TabIndex = 234
        ' 
        ' Label71
        ' 
        Label71.BackColor = Color.Transparent
        Label71.Cursor = Cursors.Default
        Label71.Font = New Font("Arial Narrow", 7.25F)
        Label71.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label71.Location = New Point(0, 15)
        Label71.Margin = New Padding(4, 0, 4, 0)
        Label71.Name = "Label71"
        Label71.RightToLeft = RightToLeft.No
        Label71.Size = New Size(57, 15)
        Label71.TabIndex = 229
        Label71.Text = "96"
        Label71.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Oid
        ' 
        IrsFormData1099Oid.AutoSize = True
        IrsFormData1099Oid.Font = New Font("Courier New", 9F)
        IrsFormData1099Oid.Location = New Point(21, 38)
        IrsFormData1099Oid.Margin = New Padding(4)
        IrsFormData1099Oid.Name = "IrsFormData1099Oid"
        IrsFormData1099Oid.Size = New Size(18, 17)
        IrsFormData1099Oid.TabIndex = 228
        IrsFormData1099Oid.TabStop = False
        IrsFormData1099Oid.UseVisualStyleBackColor = True
        ' 
        ' Label50
        ' 
        Label50.BackColor = Color.Transparent
        Label50.Cursor = Cursors.Default
        Label50.Font = New Font("Arial Narrow", 7.25F)
        Label50.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label50.Location = New Point(0, 0)
        Label50.Margin = New Padding(4, 0, 4, 0)
        Label50.Name = "Label50"
        Label50.RightToLeft = RightToLeft.No
        Label50.Size = New Size(57, 15)
        Label50.TabIndex = 227
        Label50.Text = "1099-OID"
        Label50.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel58
        ' 
        Panel58.BorderStyle = BorderStyle.FixedSingle
        Panel58.Controls.Add(Label70)
        Panel58.Controls.Add(IrsFormData1099Nec)
        Panel58.Controls.Add(Label55)
        Panel58.Location = New Point(176, 126)
        Panel58.Margin = New Padding(4)
        Panel58.Name = "Panel58"
        Panel58.Size = New Size(60, 61)
        Panel58.TabIndex = 233
        ' 
        ' Label70
        ' 
        Label70.BackColor = Color.Transparent
        Label70.Cursor = Cursors.Default
        Label70.Font = New Font("Arial Narrow", 7.25F)
        Label70.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label70.Location = New Point(0, 15)
        Label70.Margin = New Padding(4, 0, 4, 0)
        Label70.Name = "Label70"
        Label70.RightToLeft = RightToLeft.No
        Label70.Size = New Size(57, 15)
        Label70.TabIndex = 230
        Label70.Text = "71"
        Label70.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Nec
        ' 
        IrsFormData1099Nec.AutoSize = True
        IrsFormData1099Nec.Font = New Font("Courier New", 9F)
        IrsFormData1099Nec.Location = New Point(21, 38)
        IrsFormData1099Nec.Margin = New Padding(4)
        IrsFormData1099Nec.Name = "IrsFormData1099Nec"
        IrsFormData1099Nec.Size = New Size(18, 17)
        IrsFormData1099Nec.TabIndex = 229
        IrsFormData1099Nec.TabStop = False
        IrsFormData1099Nec.UseVisualStyleBackColor = True
        ' 
        ' Label55
        ' 
        Label55.BackColor = Color.Transparent
        Label55.Cursor = Cursors.Default
        Label55.Font = New Font("Arial Narrow", 7.25F)
        Label55.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label55.Location = New Point(-1, 0)
        Label55.Margin = New Padding(4, 0, 4, 0)
        Label55.Name = "Label55"
        Label55.RightToLeft = RightToLeft.No
        Label55.Size = New Size(59, 15)
        Label55.TabIndex = 228
        Label55.Text = "1099-NEC"
        Label55.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel59
        ' 
        Panel59.BorderStyle = BorderStyle.FixedSingle
        Panel59.Controls.Add(Label69)
        Panel59.Controls.Add(IrsFormData1099Misc)
        Panel59.Controls.Add(Label51)
        Panel59.Location = New Point(117, 126)
        Panel59.Margin = New Padding(4)
        Panel59.Name = "Panel59"
        Panel59.Size = New Size(60, 61)
        Panel59.TabIndex = 232
        ' 
        ' Label69
        ' 
        Label69.BackColor = Color.Transparent
        Label69.Cursor = Cursors.Default
        Label69.Font = New Font("Arial Narrow", 7.25F)
        Label69.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label69.Location = New Point(0, 15)
        Label69.Margin = New Padding(4, 0, 4, 0)
        Label69.Name = "Label69"
        Label69.RightToLeft = RightToLeft.No
        Label69.Size = New Size(57, 15)
        Label69.TabIndex = 228
        Label69.Text = "95"
        Label69.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Misc
        ' 
        IrsFormData1099Misc.AutoSize = True
        IrsFormData1099Misc.Font = New Font("Courier New", 9F)
        IrsFormData1099Misc.Location = New Point(21, 38)
        IrsFormData1099Misc.Margin = New Padding(4)
        IrsFormData1099Misc.Name = "IrsFormData1099Misc"
        IrsFormData1099Misc.Size = New Size(18, 17)
        IrsFormData1099Misc.TabIndex = 227
        IrsFormData1099Misc.TabStop = False
        IrsFormData1099Misc.UseVisualStyleBackColor = True
        ' 
        ' Label51
        ' 
        Label51.BackColor = Color.Transparent
        Label51.Cursor = Cursors.Default
        Label51.Font = New Font("Arial Narrow", 7.25F)
        Label51.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label51.Location = New Point(-2, 0)
        Label51.Margin = New Padding(4, 0, 4, 0)
        Label51.Name = "Label51"
        Label51.RightToLeft = RightToLeft.No
        Label51.Size = New Size(62, 15)
        Label51.TabIndex = 226
        Label51.Text = "1099-MISC" & vbCrLf
        Label51.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel60
        ' 
        Panel60.BorderStyle = BorderStyle.FixedSingle
        Panel60.Controls.Add(Label68)
        Panel60.Controls.Add(IrsFormData1099Ltc)
        Panel60.Controls.Add(Label52)
        Panel60.Location = New Point(58, 126)
        Panel60.Margin = New Padding(4)
        Panel60.Name = "Panel60"
        Panel60.Size = New Size(60, 61)
        Panel60.TabIndex = 231
        ' 
        ' Label68
        ' 
        Label68.BackColor = Color.Transparent
        Label68.Cursor = Cursors.Default
        Label68.Font = New Font("Arial Narrow", 7.25F)
        Label68.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label68.Location = New Point(0, 15)
        Label68.Margin = New Padding(4, 0, 4, 0)
        Label68.Name = "Label68"
        Label68.RightToLeft = RightToLeft.No
        Label68.Size = New Size(57, 15)
        Label68.TabIndex = 228
        Label68.Text = "93"
        Label68.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Ltc
        ' 
        IrsFormData1099Ltc.AutoSize = True
        IrsFormData1099Ltc.Font = New Font("Courier New", 9F)
        IrsFormData1099Ltc.Location = New Point(21, 38)
        IrsFormData1099Ltc.Margin = New Padding(4)
        IrsFormData1099Ltc.Name = "IrsFormData1099Ltc"
        IrsFormData1099Ltc.Size = New Size(18, 17)
        IrsFormData1099Ltc.TabIndex = 227
        IrsFormData1099Ltc.TabStop = False
        IrsFormData1099Ltc.UseVisualStyleBackColor = True
        ' 
        ' Label52
        ' 
        Label52.BackColor = Color.Transparent
        Label52.Cursor = Cursors.Default
        Label52.Font = New Font("Arial Narrow", 7.25F)
        Label52.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label52.Location = New Point(0, 0)
        Label52.Margin = New Padding(4, 0, 4, 0)
        Label52.Name = "Label52"
        Label52.RightToLeft = RightToLeft.No
        Label52.Size = New Size(57, 15)
        Label52.TabIndex = 226
        Label52.Text = "1099-LTC" & vbCrLf
        Label52.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel35
        ' 
        Panel35.BorderStyle = BorderStyle.FixedSingle
        Panel35.Controls.Add(Label59)
        Panel35.Controls.Add(IrsFormData1099A)
        Panel35.Controls.Add(Label27)
        Panel35.Location = New Point(471, 65)
        Panel35.Margin = New Padding(4)
        Panel35.Name = "Panel35"
        Panel35.Size = New Size(60, 62)
        Panel35.TabIndex = 230
        ' 
        ' Label59
        ' 
        Label59.BackColor = Color.Transparent
        Label59.Cursor = Cursors.Default
        Label59.Font = New Font("Arial Narrow", 7.25F)
        Label59.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label59.Location = New Point(0, 15)
        Label59.Margin = New Padding(4, 0, 4, 0)
        Label59.Name = "Label59"
        Label59.RightToLeft = RightToLeft.No
        Label59.Size = New Size(57, 15)
        Label59.TabIndex = 228
        Label59.Text = "80"
        Label59.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099A
        ' 
        IrsFormData1099A.AutoSize = True
        IrsFormData1099A.Font = New Font("Courier New", 9F)
        IrsFormData1099A.Location = New Point(21, 38)
        IrsFormData1099A.Margin = New Padding(4)
        IrsFormData1099A.Name = "IrsFormData1099A"
        IrsFormData1099A.Size = New Size(18, 17)
        IrsFormData1099A.TabIndex = 227
        IrsFormData1099A.TabStop = False
        IrsFormData1099A.UseVisualStyleBackColor = True
        ' 
        ' Label27
        ' 
        Label27.BackColor = Color.Transparent
        Label27.Cursor = Cursors.Default
        Label27.Font = New Font("Arial Narrow", 7.25F)
        Label27.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label27.Location = New Point(0, 0)
        Label27.Margin = New Padding(4, 0, 4, 0)
        Label27.Name = "Label27"
        Label27.RightToLeft = RightToLeft.No
        Label27.Size = New Size(57, 15)
        Label27.TabIndex = 226
        Label27.Text = "1099-A"
        Label27.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel48
        ' 
        Panel48.BorderStyle = BorderStyle.FixedSingle
        Panel48.Controls.Add(Label60)
        Panel48.Controls.Add(IrsFormData1099b)
        Panel48.Controls.Add(Label40)
        Panel48.Location = New Point(530, 65)
        Panel48.Margin = New Padding(4)
        Panel48.Name = "Panel48"
        Panel48.Size = New Size(60, 62)
        Panel48.TabIndex = 228
        ' 
        ' Label60
        ' 
        Label60.BackColor = Color.Transparent
        Label60.Cursor = Cursors.Default
        Label60.Font = New Font("Arial Narrow", 7.25F)
        Label60.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label60.Location = New Point(0, 15)
        Label60.Margin = New Padding(4, 0, 4, 0)
        Label60.Name = "Label60"
        Label60.RightToLeft = RightToLeft.No
        Label60.Size = New Size(57, 15)
        Label60.TabIndex = 228
        Label60.Text = "79"
        Label60.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099b
        ' 
        IrsFormData1099b.AutoSize = True
        IrsFormData1099b.Font = New Font("Courier New", 9F)
        IrsFormData1099b.Location = New Point(21, 38)
        IrsFormData1099b.Margin = New Padding(4)
        IrsFormData1099b.Name = "IrsFormData1099b"
        IrsFormData1099b.Size = New Size(18, 17)
        IrsFormData1099b.TabIndex = 227
        IrsFormData1099b.TabStop = False
        IrsFormData1099b.UseVisualStyleBackColor = True
        ' 
        ' Label40
        ' 
        Label40.BackColor = Color.Transparent
        Label40.Cursor = Cursors.Default
        Label40.Font = New Font("Arial Narrow", 7.25F)
        Label40.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label40.Location = New Point(0, 0)
        Label40.Margin = New Padding(4, 0, 4, 0)
        Label40.Name = "Label40"
        Label40.RightToLeft = RightToLeft.No
        Label40.Size = New Size(57, 15)
        Label40.TabIndex = 226
        Label40.Text = "1099-B"
        Label40.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel40
        ' 
        Panel40.BorderStyle = BorderStyle.FixedSingle
        Panel40.Controls.Add(Label63)
        Panel40.Controls.Add(IrsFormData1099Div)
        Panel40.Controls.Add(Label32)
        Panel40.Location = New Point(766, 65)
        Panel40.Margin = New Padding(4)
        Panel40.Name = "Panel40"
        Panel40.Size = New Size(60, 62)
        Panel40.TabIndex = 228
        ' 
        ' Label63
        ' 
        Label63.BackColor = Color.Transparent
        Label63.Cursor = Cursors.Default
        Label63.Font = New Font("Arial Narrow", 7.25F)
        Label63.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label63.Location = New Point(0, 15)
        Label63.Margin = New Padding(4, 0, 4, 0)
        Label63.Name = "Label63"
        Label63.RightToLeft = RightToLeft.No
        Label63.Size = New Size(57, 15)
        Label63.TabIndex = 228
        Label63.Text = "91"
        Label63.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Div
        ' 
        IrsFormData1099Div.AutoSize = True
        IrsFormData1099Div.Font = New Font("Courier New", 9F)
        IrsFormData1099Div.Location = New Point(21, 38)
        IrsFormData1099Div.Margin = New Padding(4)
        IrsFormData1099Div.Name = "IrsFormData1099Div"
        IrsFormData1099Div.Size = New Size(18, 17)
        IrsFormData1099Div.TabIndex = 227
        IrsFormData1099Div.TabStop = False
        IrsFormData1099Div.UseVisualStyleBackColor = True
        ' 
        ' Label32
        ' 
        Label32.BackColor = Color.Transparent
        Label32.Cursor = Cursors.Default
        Label32.Font = New Font("Arial Narrow", 7.25F)
        Label32.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label32.Location = New Point(0, 0)
        Label32.Margin = New Padding(4, 0, 4, 0)
        Label32.Name = "Label32"
        Label32.RightToLeft = RightToLeft.No
        Label32.Size = New Size(57, 15)
        Label32.TabIndex = 226
        Label32.Text = "1099-DIV"
        Label32.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel51
        ' 
        Panel51.BorderStyle = BorderStyle.FixedSingle
        Panel51.Controls.Add(Label58)
        Panel51.Controls.Add(IrsFormData1098t)
        Panel51.Controls.Add(Label43)
        Panel51.Location = New Point(412, 65)
        Panel51.Margin = New Padding(4)
        Panel51.Name = "Panel51"
        Panel51.Size = New Size(60, 62)
        Panel51.TabIndex = 229
        ' 
        ' Label58
        ' 
        Label58.BackColor = Color.Transparent
        Label58.Cursor = Cursors.Default
        Label58.Font = New Font("Arial Narrow", 7.25F)
        Label58.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label58.Location = New Point(0, 15)
        Label58.Margin = New Padding(4, 0, 4, 0)
        Label58.Name = "Label58"
        Label58.RightToLeft = RightToLeft.No
        Label58.Size = New Size(57, 15)
        Label58.TabIndex = 228
        Label58.Text = "83"
        Label58.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1098t
        ' 
        IrsFormData1098t.AutoSize = True
        IrsFormData1098t.Font = New Font("Courier New", 9F)
        IrsFormData1098t.Location = New Point(21, 38)
        IrsFormData1098t.Margin = New Padding(4)
        IrsFormData1098t.Name = "IrsFormData1098t"
        IrsFormData1098t.Size = New Size(18, 17)
        IrsFormData1098t.TabIndex = 227
        IrsFormData1098t.TabStop = False
        IrsFormData1098t.UseVisualStyleBackColor = True
        ' 
        ' Label43
        ' 
        Label43.BackColor = Color.Transparent
        Label43.Cursor = Cursors.Default
        Label43.Font = New Font("Arial Narrow", 7.25F)
        Label43.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label43.Location = New Point(0, 0)
        Label43.Margin = New Padding(4, 0, 4, 0)
        Label43.Name = "Label43"
        Label43.RightToLeft = RightToLeft.No
        Label43.Size = New Size(57, 15)
        Label43.TabIndex = 226
        Label43.Text = "1098-T" & vbCrLf
        Label43.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel49
        ' 
        Panel49.BorderStyle = BorderStyle.FixedSingle
        Panel49.Controls.Add(Label61)
        Panel49.Controls.Add(IrsFormData1099c)
        Panel49.Controls.Add(Label41)
        Panel49.Location = New Point(589, 65)
        Panel49.Margin = New Padding(4)
        Panel49.Name = "Panel49"
        Panel49.Size = New Size(60, 62)
        Panel49.TabIndex = 228
        ' 
        ' Label61
        ' 
        Label61.BackColor = Color.Transparent
        Label61.Cursor = Cursors.Default
        Label61.Font = New Font("Arial Narrow", 7.25F)
        Label61.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label61.Location = New Point(0, 15)
        Label61.Margin = New Padding(4, 0, 4, 0)
        Label61.Name = "Label61"
        Label61.RightToLeft = RightToLeft.No
        Label61.Size = New Size(57, 15)
        Label61.TabIndex = 228
        Label61.Text = "85"
        Label61.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099c
        ' 
        IrsFormData1099c.AutoSize = True
        IrsFormData1099c.Font = New Font("Courier New", 9F)
        IrsFormData1099c.Location = New Point(21, 38)
        IrsFormData1099c.Margin = New Padding(4)
        IrsFormData1099c.Name = "IrsFormData1099c"
        IrsFormData1099c.Size = New Size(18, 17)
        IrsFormData1099c.TabIndex = 227
        IrsFormData1099c.TabStop = False
        IrsFormData1099c.UseVisualStyleBackColor = True
        ' 
        ' Label41
        ' 
        Label41.BackColor = Color.Transparent
        Label41.Cursor = Cursors.Default
        Label41.Font = New Font("Arial Narrow", 7.25F)
        Label41.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label41.Location = New Point(0, 0)
        Label41.Margin = New Padding(4, 0, 4, 0)
        Label41.Name = "Label41"
        Label41.RightToLeft = RightToLeft.No
        Label41.Size = New Size(57, 15)
        Label41.TabIndex = 226
        Label41.Text = "1099-C"
        Label41.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel50
        ' 
        Panel50.BorderStyle = BorderStyle.FixedSingle
        Panel50.Controls.Add(Label62)
        Panel50.Controls.Add(IrsFormData1099Cap)
        Panel50.Controls.Add(Label42)
        Panel50.Location = New Point(648, 65)
        Panel50.Margin = New Padding(4)
        Panel50.Name = "Panel50"
        Panel50.Size = New Size(60, 62)
        Panel50.TabIndex = 228
        ' 
        ' Label62
        ' 
        Label62.BackColor = Color.Transparent
        Label62.Cursor = Cursors.Default
        Label62.Font = New Font("Arial Narrow", 7.25F)
        Label62.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label62.Location = New Point(0, 15)
        Label62.Margin = New Padding(4, 0, 4, 0)
        Label62.Name = "Label62"
        Label62.RightToLeft = RightToLeft.No
        Label62.Size = New Size(57, 15)
        Label62.TabIndex = 228
        Label62.Text = "73"
        Label62.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Cap
        ' 
        IrsFormData1099Cap.AutoSize = True
        IrsFormData1099Cap.Font = New Font("Courier New", 9F)
        IrsFormData1099Cap.Location = New Point(21, 38)
        IrsFormData1099Cap.Margin = New Padding(4)
        IrsFormData1099Cap.Name = "IrsFormData1099Cap"
        IrsFormData1099Cap.Size = New Size(18, 17)
        IrsFormData1099Cap.TabIndex = 227
        IrsFormData1099Cap.TabStop = False
        IrsFormData1099Cap.UseVisualStyleBackColor = True
        ' 
        ' Label42
        ' 
        Label42.BackColor = Color.Transparent
        Label42.Cursor = Cursors.Default
        Label42.Font = New Font("Arial Narrow", 7.25F)
        Label42.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label42.Location = New Point(0, 0)
        Label42.Margin = New Padding(4, 0, 4, 0)
        Label42.Name = "Label42"
        Label42.RightToLeft = RightToLeft.No
        Label42.Size = New Size(57, 15)
        Label42.TabIndex = 226
        Label42.Text = "1099-CAP"
        Label42.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel41
        ' 
        Panel41.BorderStyle = BorderStyle.FixedSingle
        Panel41.Controls.Add(Label64)
        Panel41.Controls.Add(IrsFormData1099G)
        Panel41.Controls.Add(Label33)
        Panel41.Location = New Point(825, 65)
        Panel41.Margin = New Padding(4)
        Panel41.Name = "Panel41"
        Panel41.Size = New Size(60, 62)
        Panel41.TabIndex = 228
        ' 
        ' Label64
        ' 
        Label64.BackColor = Color.Transparent
        Label64.Cursor = Cursors.Default
        Label64.Font = New Font("Arial Narrow", 7.25F)
        Label64.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label64.Location = New Point(0, 15)
        Label64.Margin = New Padding(4, 0, 4, 0)
        Label64.Name = "Label64"
        Label64.RightToLeft = RightToLeft.No
        Label64.Size = New Size(57, 15)
        Label64.TabIndex = 228
        Label64.Text = "86"
        Label64.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099G
        ' 
        IrsFormData1099G.AutoSize = True
        IrsFormData1099G.Font = New Font("Courier New", 9F)
        IrsFormData1099G.Location = New Point(21, 38)
        IrsFormData1099G.Margin = New Padding(4)
        IrsFormData1099G.Name = "IrsFormData1099G"
        IrsFormData1099G.Size = New Size(18, 17)
        IrsFormData1099G.TabIndex = 227
        IrsFormData1099G.TabStop = False
        IrsFormData1099G.UseVisualStyleBackColor = True
        ' 
        ' Label33
        ' 
        Label33.BackColor = Color.Transparent
        Label33.Cursor = Cursors.Default
        Label33.Font = New Font("Arial Narrow", 7.25F)
        Label33.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label33.Location = New Point(0, 0)
        Label33.Margin = New Padding(4, 0, 4, 0)
        Label33.Name = "Label33"
        Label33.RightToLeft = RightToLeft.No
        Label33.Size = New Size(57, 15)
        Label33.TabIndex = 226
        Label33.Text = "1099-G"
        Label33.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel42
        ' 
        Panel42.BorderStyle = BorderStyle.FixedSingle
        Panel42.Controls.Add(Label65)
        Panel42.Controls.Add(IrsFormData1099Int)
        Panel42.Controls.Add(Label34)
        Panel42.Location = New Point(884, 65)
        Panel42.Margin = New Padding(4)
        Panel42.Name = "Panel42"
        Panel42.Size = New Size(60, 62)
        Panel42.TabIndex = 228
        ' 
        ' Label65
        ' 
        Label65.BackColor = Color.Transparent
        Label65.Cursor = Cursors.Default
        Label65.Font = New Font("Arial Narrow", 7.25F)
        Label65.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label65.Location = New Point(0, 15)
        Label65.Margin = New Padding(4, 0, 4, 0)
        Label65.Name = "Label65"
        Label65.RightToLeft = RightToLeft.No
        Label65.Size = New Size(57, 15)
        Label65.TabIndex = 228
        Label65.Text = "92"
        Label65.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099Int
        ' 
        IrsFormData1099Int.AutoSize = True
        IrsFormData1099Int.Font = New Font("Courier New", 9F)
        IrsFormData1099Int.Location = New Point(21, 38)
        IrsFormData1099Int.Margin = New Padding(4)
        IrsFormData1099Int.Name = "IrsFormData1099Int"
        IrsFormData1099Int.Size = New Size(18, 17)
        IrsFormData1099Int.TabIndex = 227
        IrsFormData1099Int.TabStop = False
        IrsFormData1099Int.UseVisualStyleBackColor = True
        ' 
        ' Label34
        ' 
        Label34.BackColor = Color.Transparent
        Label34.Cursor = Cursors.Default
        Label34.Font = New Font("Arial Narrow", 7.25F)
        Label34.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label34.Location = New Point(0, 0)
        Label34.Margin = New Padding(4, 0, 4, 0)
        Label34.Name = "Label34"
        Label34.RightToLeft = RightToLeft.No
        Label34.Size = New Size(57, 15)
        Label34.TabIndex = 226
        Label34.Text = "1099-INT"
        Label34.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel43
        ' 
        Panel43.BorderStyle = BorderStyle.FixedSingle
        Panel43.Controls.Add(Label66)
        Panel43.Controls.Add(IrsFormData1099K)
        Panel43.Controls.Add(Label35)
        Panel43.Location = New Point(943, 65)
        Panel43.Margin = New Padding(4)
        Panel43.Name = "Panel43"
        Panel43.Size = New Size(60, 62)
        Panel43.TabIndex = 228
        ' 
        ' Label66
        ' 
        Label66.BackColor = Color.Transparent
        Label66.Cursor = Cursors.Default
        Label66.Font = New Font("Arial Narrow", 7.25F)
        Label66.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label66.Location = New Point(0, 15)
        Label66.Margin = New Padding(4, 0, 4, 0)
        Label66.Name = "Label66"
        Label66.RightToLeft = RightToLeft.No
        Label66.Size = New Size(57, 15)
        Label66.TabIndex = 228
        Label66.Text = "10"
        Label66.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099K
        ' 
        IrsFormData1099K.AutoSize = True
        IrsFormData1099K.Font = New Font("Courier New", 9F)
        IrsFormData1099K.Location = New Point(21, 38)
        IrsFormData1099K.Margin = New Padding(4)
        IrsFormData1099K.Name = "IrsFormData1099K"
        IrsFormData1099K.Size = New Size(18, 17)
        IrsFormData1099K.TabIndex = 227
        IrsFormData1099K.TabStop = False
        IrsFormData1099K.UseVisualStyleBackColor = True
        ' 
        ' Label35
        ' 
        Label35.BackColor = Color.Transparent
        Label35.Cursor = Cursors.Default
        Label35.Font = New Font("Arial Narrow", 7.25F)
        Label35.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label35.Location = New Point(0, 0)
        Label35.Margin = New Padding(4, 0, 4, 0)
        Label35.Name = "Label35"
        Label35.RightToLeft = RightToLeft.No
        Label35.Size = New Size(57, 15)
        Label35.TabIndex = 226
        Label35.Text = "1099-K"
        Label35.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel44
        ' 
        Panel44.BorderStyle = BorderStyle.FixedSingle
        Panel44.Controls.Add(Label26)
        Panel44.Controls.Add(IrsFormData1098Q)
        Panel44.Controls.Add(Label36)
        Panel44.Location = New Point(353, 65)
        Panel44.Margin = New Padding(4)
        Panel44.Name = "Panel44"
        Panel44.Size = New Size(60, 62)
        Panel44.TabIndex = 228
        ' 
        ' Label26
        ' 
        Label26.BackColor = Color.Transparent
        Label26.Cursor = Cursors.Default
        Label26.Font = New Font("Arial Narrow", 7.25F)
        Label26.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label26.Location = New Point(0, 15)
        Label26.Margin = New Padding(4, 0, 4, 0)
        Label26.Name = "Label26"
        Label26.RightToLeft = RightToLeft.No
        Label26.Size = New Size(57, 15)
        Label26.TabIndex = 228
        Label26.Text = "74"
        Label26.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1098Q
        ' 
        IrsFormData1098Q.AutoSize = True
        IrsFormData1098Q.Font = New Font("Courier New", 9F)
        IrsFormData1098Q.Location = New Point(21, 38)
        IrsFormData1098Q.Margin = New Padding(4)
        IrsFormData1098Q.Name = "IrsFormData1098Q"
        IrsFormData1098Q.Size = New Size(18, 17)
        IrsFormData1098Q.TabIndex = 227
        IrsFormData1098Q.TabStop = False
        IrsFormData1098Q.UseVisualStyleBackColor = True
        ' 
        ' Label36
        ' 
        Label36.BackColor = Color.Transparent
        Label36.Cursor = Cursors.Default
        Label36.Font = New Font("Arial Narrow", 7.25F)
        Label36.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label36.Location = New Point(0, 0)
        Label36.Margin = New Padding(4, 0, 4, 0)
        Label36.Name = "Label36"
        Label36.RightToLeft = RightToLeft.No
        Label36.Size = New Size(57, 15)
        Label36.TabIndex = 226
        Label36.Text = "1098-Q" & vbCrLf
        Label36.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel45
        ' 
        Panel45.BorderStyle = BorderStyle.FixedSingle
        Panel45.Controls.Add(Label17)
        Panel45.Controls.Add(IrsFormData1098E)
        Panel45.Controls.Add(Label37)
        Panel45.Location = New Point(235, 65)
        Panel45.Margin = New Padding(4)
        Panel45.Name = "Panel45"
        Panel45.Size = New Size(60, 62)
        Panel45.TabIndex = 228
        ' 
        ' Label17
        ' 
        Label17.BackColor = Color.Transparent
        Label17.Cursor = Cursors.Default
        Label17.Font = New Font("Arial Narrow", 7.25F)
        Label17.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label17.Location = New Point(0, 15)
        Label17.Margin = New Padding(4, 0, 4, 0)
        Label17.Name = "Label17"
        Label17.RightToLeft = RightToLeft.No
        Label17.Size = New Size(57, 15)
        Label17.TabIndex = 228
        Label17.Text = "84"
        Label17.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1098E
        ' 
        IrsFormData1098E.AutoSize = True
        IrsFormData1098E.Font = New Font("Courier New", 9F)
        IrsFormData1098E.Location = New Point(21, 38)
        IrsFormData1098E.Margin = New Padding(4)
        IrsFormData1098E.Name = "IrsFormData1098E"
        IrsFormData1098E.Size = New Size(18, 17)
        IrsFormData1098E.TabIndex = 227
        IrsFormData1098E.TabStop = False
        IrsFormData1098E.UseVisualStyleBackColor = True
        ' 
        ' Label37
        ' 
        Label37.BackColor = Color.Transparent
        Label37.Cursor = Cursors.Default
        Label37.Font = New Font("Arial Narrow", 7.25F)
        Label37.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label37.Location = New Point(0, 0)
        Label37.Margin = New Padding(4, 0, 4, 0)
        Label37.Name = "Label37"
        Label37.RightToLeft = RightToLeft.No
        Label37.Size = New Size(57, 15)
        Label37.TabIndex = 226
        Label37.Text = "1098-E" & vbCrLf
        Label37.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel34
        ' 
        Panel34.BorderStyle = BorderStyle.FixedSingle
        Panel34.Controls.Add(Label16)
        Panel34.Controls.Add(IrsFormData1098C)
        Panel34.Controls.Add(Label25)
        Panel34.Location = New Point(176, 65)
        Panel34.Margin = New Padding(4)
        Panel34.Name = "Panel34"
        Panel34.Size = New Size(60, 62)
        Panel34.TabIndex = 10
        ' 
        ' Label16
        ' 
        Label16.BackColor = Color.Transparent
        Label16.Cursor = Cursors.Default
        Label16.Font = New Font("Arial Narrow", 7.25F)
        Label16.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label16.Location = New Point(0, 15)
        Label16.Margin = New Padding(4, 0, 4, 0)
        Label16.Name = "Label16"
        Label16.RightToLeft = RightToLeft.No
        Label16.Size = New Size(57, 15)
        Label16.TabIndex = 228
        Label16.Text = "78"
        Label16.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1098C
        ' 
        IrsFormData1098C.AutoSize = True
        IrsFormData1098C.Font = New Font("Courier New", 9F)
        IrsFormData1098C.Location = New Point(21, 38)
        IrsFormData1098C.Margin = New Padding(4)
        IrsFormData1098C.Name = "IrsFormData1098C"
        IrsFormData1098C.Size = New Size(18, 17)
        IrsFormData1098C.TabIndex = 227
        IrsFormData1098C.TabStop = False
        IrsFormData1098C.UseVisualStyleBackColor = True
        ' 
        ' Label25
        ' 
        Label25.BackColor = Color.Transparent
        Label25.Cursor = Cursors.Default
        Label25.Font = New Font("Arial Narrow", 7.25F)
        Label25.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label25.Location = New Point(0, 0)
        Label25.Margin = New Padding(4, 0, 4, 0)
        Label25.Name = "Label25"
        Label25.RightToLeft = RightToLeft.No
        Label25.Size = New Size(57, 15)
        Label25.TabIndex = 226
        Label25.Text = "1098-C" & vbCrLf & vbCrLf
        Label25.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel33
        ' 
        Panel33.BorderStyle = BorderStyle.FixedSingle
        Panel33.Controls.Add(Label15)
        Panel33.Controls.Add(IrsFormData1098)
        Panel33.Controls.Add(Label24)
        Panel33.Location = New Point(117, 65)
        Panel33.Margin = New Padding(4)
        Panel33.Name = "Panel33"
        Panel33.Size = New Size(60, 62)
        Panel33.TabIndex = 9
        ' 
        ' Label15
        ' 
        Label15.BackColor = Color.Transparent
        Label15.Cursor = Cursors.Default
        Label15.Font = New Font("Arial Narrow", 7.25F)
        Label15.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label15.Location = New Point(0, 15)
        Label15.Margin = New Padding(4, 0, 4, 0)
        Label15.Name = "Label15"
        Label15.RightToLeft = RightToLeft.No
        Label15.Size = New Size(57, 15)
        Label15.TabIndex = 228
        Label15.Text = "81"
        Label15.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1098
        ' 
        IrsFormData1098.AutoSize = True
        IrsFormData1098.Font = New Font("Courier New", 9F)
        IrsFormData1098.Location = New Point(21, 38)
        IrsFormData1098.Margin = New Padding(4)
        IrsFormData1098.Name = "IrsFormData1098"
        IrsFormData1098.Size = New Size(18, 17)
        IrsFormData1098.TabIndex = 227
        IrsFormData1098.TabStop = False
        IrsFormData1098.UseVisualStyleBackColor = True
        ' 
        ' Label24
        ' 
        Label24.BackColor = Color.Transparent
        Label24.Cursor = Cursors.Default
        Label24.Font = New Font("Arial Narrow", 7.25F)
        Label24.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label24.Location = New Point(0, 0)
        Label24.Margin = New Padding(4, 0, 4, 0)
        Label24.Name = "Label24"
        Label24.RightToLeft = RightToLeft.No
        Label24.Size = New Size(57, 15)
        Label24.TabIndex = 226
        Label24.Text = "1098" & vbCrLf
        Label24.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel32
        ' 
        Panel32.BorderStyle = BorderStyle.FixedSingle
        Panel32.Controls.Add(Label14)
        Panel32.Controls.Add(IrsFormData1097BTC)
        Panel32.Controls.Add(Label23)
        Panel32.Location = New Point(58, 65)
        Panel32.Margin = New Padding(4)
        Panel32.Name = "Panel32"
        Panel32.Size = New Size(60, 62)
        Panel32.TabIndex = 8
        ' 
        ' Label14
        ' 
        Label14.BackColor = Color.Transparent
        Label14.Cursor = Cursors.Default
        Label14.Font = New Font("Arial Narrow", 7.25F)
        Label14.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label14.Location = New Point(0, 15)
        Label14.Margin = New Padding(4, 0, 4, 0)
        Label14.Name = "Label14"
        Label14.RightToLeft = RightToLeft.No
        Label14.Size = New Size(57, 15)
        Label14.TabIndex = 228
        Label14.Text = "50"
        Label14.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1097BTC
        ' 
        IrsFormData1097BTC.AutoCheck = False
        IrsFormData1097BTC.AutoSize = True
        IrsFormData1097BTC.Font = New Font("Courier New", 9F)
        IrsFormData1097BTC.Location = New Point(21, 38)
        IrsFormData1097BTC.Margin = New Padding(4)
        IrsFormData1097BTC.Name = "IrsFormData1097BTC"
        IrsFormData1097BTC.Size = New Size(18, 17)
        IrsFormData1097BTC.TabIndex = 227
        IrsFormData1097BTC.TabStop = False
        IrsFormData1097BTC.UseVisualStyleBackColor = True
        ' 
        ' Label23
        ' 
        Label23.BackColor = Color.Transparent
        Label23.Cursor = Cursors.Default
        Label23.Font = New Font("Arial Narrow", 7.25F)
        Label23.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label23.Location = New Point(0, 0)
        Label23.Margin = New Padding(4, 0, 4, 0)
        Label23.Name = "Label23"
        Label23.RightToLeft = RightToLeft.No
        Label23.Size = New Size(57, 15)
        Label23.TabIndex = 226
        Label23.Text = "1097-BTC"
        Label23.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel31
        ' 
        Panel31.BorderStyle = BorderStyle.FixedSingle
        Panel31.Controls.Add(Label13)
        Panel31.Controls.Add(IrsFormDataW2g)
        Panel31.Controls.Add(Label22)
        Panel31.Location = New Point(-1, 65)
        Panel31.Margin = New Padding(4)
        Panel31.Name = "Panel31"
        Panel31.Size = New Size(60, 62)
        Panel31.TabIndex = 7
        ' 
        ' Label13
        ' 
        Label13.BackColor = Color.Transparent
        Label13.Cursor = Cursors.Default
        Label13.Font = New Font("Arial Narrow", 7.25F)
        Label13.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label13.Location = New Point(0, 15)
        Label13.Margin = New Padding(4, 0, 4, 0)
        Label13.Name = "Label13"
        Label13.RightToLeft = RightToLeft.No
        Label13.Size = New Size(57, 15)
        Label13.TabIndex = 228
        Label13.Text = "32"
        Label13.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormDataW2g
        ' 
        IrsFormDataW2g.AutoSize = True
        IrsFormDataW2g.Font = New Font("Courier New", 9F)
        IrsFormDataW2g.Location = New Point(21, 38)
        IrsFormDataW2g.Margin = New Padding(4)
        IrsFormDataW2g.Name = "IrsFormDataW2g"
        IrsFormDataW2g.Size = New Size(18, 17)
        IrsFormDataW2g.TabIndex = 227
        IrsFormDataW2g.TabStop = False
        IrsFormDataW2g.UseVisualStyleBackColor = True
        ' 
        ' Label22
        ' 
        Label22.BackColor = Color.Transparent
        Label22.Cursor = Cursors.Default
        Label22.Font = New Font("Arial Narrow", 7.25F)
        Label22.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label22.Location = New Point(0, 0)
        Label22.Margin = New Padding(4, 0, 4, 0)
        Label22.Name = "Label22"
        Label22.RightToLeft = RightToLeft.No
        Label22.Size = New Size(57, 15)
        Label22.TabIndex = 226
        Label22.Text = "W-2G"
        Label22.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel30
        ' 
        Panel30.BorderStyle = BorderStyle.FixedSingle
        Panel30.Controls.Add(Label57)
        Panel30.Location = New Point(555, 42)
        Panel30.Margin = New Padding(4)
        Panel30.Name = "Panel30"
        Panel30.Size = New Size(448, 24)
        Panel30.TabIndex = 6
        ' 
        ' Label57
        ' 
        Label57.BackColor = Color.Red
        Label57.Cursor = Cursors.Default
        Label57.Font = New Font("Arial Narrow", 6.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label57.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label57.Location = New Point(0, 0)
        Label57.Margin = New Padding(4, 0, 4, 0)
        Label57.Name = "Label57"
        Label57.RightToLeft = RightToLeft.No
        Label57.Size = New Size(447, 23)
        Label57.TabIndex = 229
        Label57.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel29
        ' 
        Panel29.BorderStyle = BorderStyle.FixedSingle
        Panel29.Controls.Add(Label12)
        Panel29.Controls.Add(Label20)
        Panel29.Location = New Point(-1, 42)
        Panel29.Margin = New Padding(4)
        Panel29.Name = "Panel29"
        Panel29.Size = New Size(557, 24)
        Panel29.TabIndex = 5
        ' 
        ' Label12
        ' 
        Label12.BackColor = Color.Transparent
        Label12.Cursor = Cursors.Default
        Label12.Font = New Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label12.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label12.Location = New Point(0, 4)
        Label12.Margin = New Padding(4, 0, 4, 0)
        Label12.Name = "Label12"
        Label12.RightToLeft = RightToLeft.No
        Label12.Size = New Size(19, 17)
        Label12.TabIndex = 556
        Label12.Text = "6"
        Label12.TextAlign = ContentAlignment.TopRight
        ' 
        ' Label20
        ' 
        Label20.AutoSize = True
        Label20.BackColor = Color.Transparent
        Label20.Cursor = Cursors.Default
        Label20.Font = New Font("Arial", 7.75F)
        Label20.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label20.Location = New Point(19, 4)
        Label20.Margin = New Padding(4, 0, 4, 0)
        Label20.Name = "Label20"
        Label20.RightToLeft = RightToLeft.No
        Label20.Size = New Size(430, 16)
        Label20.TabIndex = 465
        Label20.Text = "Enter an ""X"" in only one box below to indicate the type of form being filed."
        Label20.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Panel28
        ' 
        Panel28.BorderStyle = BorderStyle.FixedSingle
        Panel28.Controls.Add(Label11)
        Panel28.Controls.Add(txtTotalAmout)
        Panel28.Controls.Add(lbTotalAmount)
        Panel28.Controls.Add(Label53)
        Panel28.Location = New Point(756, -1)
        Panel28.Margin = New Padding(4)
        Panel28.Name = "Panel28"
        Panel28.Size = New Size(247, 44)
        Panel28.TabIndex = 4
        ' 
        ' Label11
        ' 
        Label11.BackColor = Color.Transparent
        Label11.Cursor = Cursors.Default
        Label11.Font = New Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label11.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label11.Location = New Point(1, 1)
        Label11.Margin = New Padding(4, 0, 4, 0)
        Label11.Name = "Label11"
        Label11.RightToLeft = RightToLeft.No
        Label11.Size = New Size(19, 17)
        Label11.TabIndex = 556
        Label11.Text = "5"
        Label11.TextAlign = ContentAlignment.TopRight
        ' 
        ' txtTotalAmout
        ' 
        txtTotalAmout.AcceptsReturn = True
        txtTotalAmout.BackColor = Color.White
        txtTotalAmout.BorderStyle = BorderStyle.None
        txtTotalAmout.Cursor = Cursors.IBeam
        txtTotalAmout.Font = New Font("Courier New", 9.75F, FontStyle.Bold)
        txtTotalAmout.ForeColor = SystemColors.WindowText
        txtTotalAmout.Location = New Point(24, 21)
        txtTotalAmout.Margin = New Padding(4)
        txtTotalAmout.MaxLength = 13
        txtTotalAmout.Name = "txtTotalAmout"
        txtTotalAmout.ReadOnly = True
        txtTotalAmout.RightToLeft = RightToLeft.No
        txtTotalAmout.Size = New Size(200, 19)
        txtTotalAmout.TabIndex = 473
        txtTotalAmout.TabStop = False
        txtTotalAmout.TextAlign = HorizontalAlignment.Right
        ' 
        ' lbTotalAmount
        ' 
        lbTotalAmount.AutoSize = True
        lbTotalAmount.BackColor = Color.Transparent
        lbTotalAmount.Cursor = Cursors.Default
        lbTotalAmount.Font = New Font("Arial Narrow", 7.75F)
        lbTotalAmount.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbTotalAmount.Location = New Point(20, 0)
        lbTotalAmount.Margin = New Padding(4, 0, 4, 0)
        lbTotalAmount.Name = "lbTotalAmount"
        lbTotalAmount.RightToLeft = RightToLeft.No
        lbTotalAmount.Size = New Size(204, 16)
        lbTotalAmount.TabIndex = 472
        lbTotalAmount.Text = "Total amount reported with this Form 1096"
        ' 
        ' Label53
        ' 
        Label53.BackColor = Color.Transparent
        Label53.Cursor = Cursors.Default
        Label53.Font = New Font("Arial", 8F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label53.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label53.Location = New Point(4, 23)
        Label53.Margin = New Padding(4, 0, 4, 0)
        Label53.Name = "Label53"
        Label53.RightToLeft = RightToLeft.No
        Label53.Size = New Size(19, 17)
        Label53.TabIndex = 474
        Label53.Text = "$"
        ' 
        ' Panel26
        ' 
        Panel26.BorderStyle = BorderStyle.FixedSingle
        Panel26.Controls.Add(Label5)
        Panel26.Controls.Add(txtTotalForm)
        Panel26.Controls.Add(lbTotalForms)
        Panel26.Location = New Point(396, -1)
        Panel26.Margin = New Padding(4)
        Panel26.Name = "Panel26"
        Panel26.Size = New Size(160, 44)
        Panel26.TabIndex = 2
        ' 
        ' Label5
        ' 
        Label5.BackColor = Color.Transparent
        Label5.Cursor = Cursors.Default
        Label5.Font = New Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label5.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label5.Location = New Point(0, 1)
        Label5.Margin = New Padding(4, 0, 4, 0)
        Label5.Name = "Label5"
        Label5.RightToLeft = RightToLeft.No
        Label5.Size = New Size(19, 17)
        Label5.TabIndex = 556
        Label5.Text = "3"
        Label5.TextAlign = ContentAlignment.TopRight
        ' 
        ' txtTotalForm
        ' 
        txtTotalForm.AcceptsReturn = True
        txtTotalForm.BackColor = Color.White
        txtTotalForm.BorderStyle = BorderStyle.None
        txtTotalForm.Cursor = Cursors.IBeam
        txtTotalForm.Font = New Font("Courier New", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        txtTotalForm.ForeColor = SystemColors.WindowText
        txtTotalForm.Location = New Point(13, 21)
        txtTotalForm.Margin = New Padding(4)
        txtTotalForm.MaxLength = 13
        txtTotalForm.Name = "txtTotalForm"
        txtTotalForm.ReadOnly = True
        txtTotalForm.RightToLeft = RightToLeft.No
        txtTotalForm.Size = New Size(130, 19)
        txtTotalForm.TabIndex = 469
        txtTotalForm.TabStop = False
        txtTotalForm.TextAlign = HorizontalAlignment.Center
        ' 
        ' lbTotalForms
        ' 
        lbTotalForms.AutoSize = True
        lbTotalForms.BackColor = Color.Transparent
        lbTotalForms.Cursor = Cursors.Default
        lbTotalForms.Font = New Font("Arial", 7.75F)
        lbTotalForms.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbTotalForms.Location = New Point(19, 1)
        lbTotalForms.Margin = New Padding(4, 0, 4, 0)
        lbTotalForms.Name = "lbTotalForms"
        lbTotalForms.RightToLeft = RightToLeft.No
        lbTotalForms.Size = New Size(131, 16)
        lbTotalForms.TabIndex = 468
        lbTotalForms.Text = "Total number of forms"
        ' 
        ' Panel25
        ' 
        Panel25.BorderStyle = BorderStyle.FixedSingle
        Panel25.Controls.Add(Label4)
        Panel25.Controls.Add(txtSSN)
        Panel25.Controls.Add(lbSSN)
        Panel25.Location = New Point(197, -1)
        Panel25.Margin = New Padding(4)
        Panel25.Name = "Panel25"
        Panel25.Size = New Size(200, 44)
        Panel25.TabIndex = 1
        ' 
        ' Label4
        ' 
        Label4.BackColor = Color.Transparent
        Label4.Cursor = Cursors.Default
        Label4.Font = New Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label4.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label4.Location = New Point(0, 1)
        Label4.Margin = New Padding(4, 0, 4, 0)
        Label4.Name = "Label4"
        Label4.RightToLeft = RightToLeft.No
        Label4.Size = New Size(19, 17)
        Label4.TabIndex = 556
        Label4.Text = "2"
        Label4.TextAlign = ContentAlignment.TopRight
        ' 
        ' txtSSN
        ' 
        txtSSN.AcceptsReturn = True
        txtSSN.BackColor = Color.White
        txtSSN.BorderStyle = BorderStyle.None
        txtSSN.Cursor = Cursors.IBeam
        txtSSN.Font = New Font("Courier New", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        txtSSN.ForeColor = SystemColors.WindowText
        txtSSN.Location = New Point(12, 21)
        txtSSN.Margin = New Padding(4)
        txtSSN.MaxLength = 13
        txtSSN.Name = "txtSSN"
        txtSSN.ReadOnly = True
        txtSSN.RightToLeft = RightToLeft.No
        txtSSN.Size = New Size(165, 19)
        txtSSN.TabIndex = 467
        txtSSN.TabStop = False
        txtSSN.TextAlign = HorizontalAlignment.Center
        ' 
        ' lbSSN
        ' 
        lbSSN.AutoSize = True
        lbSSN.BackColor = Color.Transparent
        lbSSN.Cursor = Cursors.Default
        lbSSN.Font = New Font("Arial", 7.75F)
        lbSSN.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbSSN.Location = New Point(19, 1)
        lbSSN.Margin = New Padding(4, 0, 4, 0)
        lbSSN.Name = "lbSSN"
        lbSSN.RightToLeft = RightToLeft.No
        lbSSN.Size = New Size(140, 16)
        lbSSN.TabIndex = 466
        lbSSN.Text = "Social security number"
        ' 
        ' Panel24
        ' 
        Panel24.BorderStyle = BorderStyle.FixedSingle
        Panel24.Controls.Add(Label1)
        Panel24.Controls.Add(txtTaxpayerNo)
        Panel24.Controls.Add(lbEIN)
        Panel24.Location = New Point(-1, -1)
        Panel24.Margin = New Padding(4)
        Panel24.Name = "Panel24"
        Panel24.Size = New Size(200, 44)
        Panel24.TabIndex = 0
        ' 
        ' Label1
        ' 
        Label1.BackColor = Color.Transparent
        Label1.Cursor = Cursors.Default
        Label1.Font = New Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label1.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label1.Location = New Point(0, 1)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.RightToLeft = RightToLeft.No
        Label1.Size = New Size(19, 17)
        Label1.TabIndex = 556
        Label1.Text = "1"
        Label1.TextAlign = ContentAlignment.TopRight
        ' 
        ' txtTaxpayerNo
        ' 
        txtTaxpayerNo.AcceptsReturn = True
        txtTaxpayerNo.BackColor = Color.White
        txtTaxpayerNo.BorderStyle = BorderStyle.None
        txtTaxpayerNo.Cursor = Cursors.IBeam
        txtTaxpayerNo.Font = New Font("Courier New", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        txtTaxpayerNo.ForeColor = SystemColors.WindowText
        txtTaxpayerNo.Location = New Point(12, 21)
        txtTaxpayerNo.Margin = New Padding(4)
        txtTaxpayerNo.MaxLength = 13
        txtTaxpayerNo.Name = "txtTaxpayerNo"
        txtTaxpayerNo.ReadOnly = True
        txtTaxpayerNo.RightToLeft = RightToLeft.No
        txtTaxpayerNo.Size = New Size(165, 19)
        txtTaxpayerNo.TabIndex = 465
        txtTaxpayerNo.TabStop = False
        txtTaxpayerNo.TextAlign = HorizontalAlignment.Center
        ' 
        ' lbEIN
        ' 
        lbEIN.BackColor = Color.Transparent
        lbEIN.Cursor = Cursors.Default
        lbEIN.Font = New Font("Arial Narrow", 7.75F)
        lbEIN.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbEIN.Location = New Point(19, 0)
        lbEIN.Margin = New Padding(4, 0, 4, 0)
        lbEIN.Name = "lbEIN"
        lbEIN.RightToLeft = RightToLeft.No
        lbEIN.Size = New Size(180, 16)
        lbEIN.TabIndex = 464
        lbEIN.Text = "Employer identification number"
        ' 
        ' Panel22
        ' 
        Panel22.BorderStyle = BorderStyle.FixedSingle
        Panel22.Controls.Add(txtFaxNum)
        Panel22.Controls.Add(lbFax)
        Panel22.Location = New Point(396, 286)
        Panel22.Margin = New Padding(4)
        Panel22.Name = "Panel22"
        Panel22.Size = New Size(258, 44)
        Panel22.TabIndex = 170
        ' 
        ' txtFaxNum
        ' 
        txtFaxNum.AcceptsReturn = True
        txtFaxNum.BackColor = Color.White
        txtFaxNum.BorderStyle = BorderStyle.None
        txtFaxNum.Cursor = Cursors.IBeam
        txtFaxNum.Font = New Font("Courier New", 9.75F)
        txtFaxNum.ForeColor = SystemColors.WindowText
        txtFaxNum.Location = New Point(9, 21)
        txtFaxNum.Margin = New Padding(4)
        txtFaxNum.MaxLength = 14
        txtFaxNum.Name = "txtFaxNum"
        txtFaxNum.ReadOnly = True
        txtFaxNum.RightToLeft = RightToLeft.No
        txtFaxNum.Size = New Size(213, 19)
        txtFaxNum.TabIndex = 226
        txtFaxNum.TabStop = False
        ' 
        ' lbFax
        ' 
        lbFax.AutoSize = True
        lbFax.BackColor = Color.Transparent
        lbFax.Cursor = Cursors.Default
        lbFax.Font = New Font("Arial", 7.75F)
        lbFax.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbFax.Location = New Point(5, 2)
        lbFax.Margin = New Padding(4, 0, 4, 0)
        lbFax.Name = "lbFax"
        lbFax.RightToLeft = RightToLeft.No
        lbFax.Size = New Size(76, 16)
        lbFax.TabIndex = 225
        lbFax.Text = "Fax number"
        ' 
        ' Panel18
        ' 
        Panel18.BorderStyle = BorderStyle.FixedSingle
        Panel18.Controls.Add(txtEmailAddress)
        Panel18.Controls.Add(lbEmail)
        Panel18.Location = New Point(-1, 286)
        Panel18.Margin = New Padding(4)
        Panel18.Name = "Panel18"
        Panel18.Size = New Size(398, 44)
        Panel18.TabIndex = 168
        ' 
        ' txtEmailAddress
        ' 
        txtEmailAddress.AcceptsReturn = True
        txtEmailAddress.BackColor = Color.White
        txtEmailAddress.BorderStyle = BorderStyle.None
        txtEmailAddress.Cursor = Cursors.IBeam
        txtEmailAddress.Font = New Font("Courier New", 9.75F)
        txtEmailAddress.ForeColor = SystemColors.WindowText
        txtEmailAddress.Location = New Point(9, 21)
        txtEmailAddress.Margin = New Padding(4)
        txtEmailAddress.MaxLength = 0
        txtEmailAddress.Name = "txtEmailAddress"
        txtEmailAddress.ReadOnly = True
        txtEmailAddress.RightToLeft = RightToLeft.No
        txtEmailAddress.Size = New Size(350, 19)
        txtEmailAddress.TabIndex = 228
        txtEmailAddress.TabStop = False
        ' 
        ' lbEmail
        ' 
        lbEmail.AutoSize = True
        lbEmail.BackColor = Color.Transparent
        lbEmail.Cursor = Cursors.Default
        lbEmail.Font = New Font("Arial", 7.75F)
        lbEmail.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        lbEmail.Location = New Point(5, 2)
        lbEmail.Margin = New Padding(4, 0, 4, 0)
        lbEmail.Name = "lbEmail"
        lbEmail.RightToLeft = RightToLeft.No
        lbEmail.Size = New Size(90, 16)
        lbEmail.TabIndex = 227
        lbEmail.Text = "Email address"
        ' 
        ' Panel3
        ' 
        Panel3.BorderStyle = BorderStyle.FixedSingle
        Panel3.Controls.Add(Label6)
        Panel3.Controls.Add(Label3)
        Panel3.Controls.Add(Label2)
        Panel3.Location = New Point(5, 10)
        Panel3.Margin = New Padding(4)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(173, 73)
        Panel3.TabIndex = 0
        ' 
        ' Label6
        ' 
        Label6.BackColor = Color.Transparent
        Label6.Cursor = Cursors.Default
        Label6.Font = New Font("Arial", 6.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label6.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label6.Location = New Point(3, 34)
        Label6.Margin = New Padding(4, 0, 4, 0)
        Label6.Name = "Label6"
        Label6.RightToLeft = RightToLeft.No
        Label6.Size = New Size(168, 34)
        Label6.TabIndex = 386
        Label6.Text = "Department of the Treasury Internal Revenue Service"
        Label6.TextAlign = ContentAlignment.BottomLeft
        ' 
        ' Label3
        ' 
        Label3.BackColor = Color.Transparent
        Label3.Cursor = Cursors.Default
        Label3.Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label3.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label3.Location = New Point(3, 16)
        Label3.Margin = New Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.RightToLeft = RightToLeft.No
        Label3.Size = New Size(44, 17)
        Label3.TabIndex = 361
        Label3.Text = "Form"
        ' 
        ' lblInstruction
        ' 
        lblInstruction.BackColor = Color.Transparent
        lblInstruction.Cursor = Cursors.Hand
        lblInstruction.Font = New Font("Arial", 9.75F, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point, CByte(0))
        lblInstruction.ForeColor = Color.Blue
        lblInstruction.Location = New Point(3, 595)
        lblInstruction.Margin = New Padding(4, 0, 4, 0)
        lblInstruction.Name = "lblInstruction"
        lblInstruction.RightToLeft = RightToLeft.No
        lblInstruction.Size = New Size(255, 25)
        lblInstruction.TabIndex = 467
        lblInstruction.Text = "Official 1096  IRS Instructions"
        ' 
        ' Panel20
        ' 
        Panel20.BorderStyle = BorderStyle.FixedSingle
        Panel20.Controls.Add(Label85)
        Panel20.Controls.Add(IrsFormData5498Sa)
        Panel20.Controls.Add(Label86)
        Panel20.Location = New Point(5, 524)
        Panel20.Margin = New Padding(4)
        Panel20.Name = "Panel20"
        Panel20.Size = New Size(60, 61)
        Panel20.TabIndex = 468
        ' 
        ' Label85
        ' 
        Label85.BackColor = Color.Transparent
        Label85.Cursor = Cursors.Default
        Label85.Font = New Font("Arial Narrow", 7.25F)
        Label85.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label85.Location = New Point(0, 15)
        Label85.Margin = New Padding(4, 0, 4, 0)
        Label85.Name = "Label85"
        Label85.RightToLeft = RightToLeft.No
        Label85.Size = New Size(57, 15)
        Label85.TabIndex = 229
        Label85.Text = "27"
        Label85.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData5498Sa
        ' 
        IrsFormData5498Sa.AutoSize = True
        IrsFormData5498Sa.Font = New Font("Courier New", 9F)
        IrsFormData5498Sa.Location = New Point(21, 38)
        IrsFormData5498Sa.Margin = New Padding(4)
        IrsFormData5498Sa.Name = "IrsFormData5498Sa"
        IrsFormData5498Sa.Size = New Size(18, 17)
        IrsFormData5498Sa.TabIndex = 228
        IrsFormData5498Sa.TabStop = False
        IrsFormData5498Sa.UseVisualStyleBackColor = True
        ' 
        ' Label86
        ' 
        Label86.BackColor = Color.Transparent
        Label86.Cursor = Cursors.Default
        Label86.Font = New Font("Arial Narrow", 7.25F)
        Label86.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label86.Location = New Point(0, 0)
        Label86.Margin = New Padding(4, 0, 4, 0)
        Label86.Name = "Label86"
        Label86.RightToLeft = RightToLeft.No
        Label86.Size = New Size(57, 15)
        Label86.TabIndex = 227
        Label86.Text = "5498-SA"
        Label86.TextAlign = ContentAlignment.TopCenter
        ' 
        ' PanelAll
        ' 
        PanelAll.BorderStyle = BorderStyle.FixedSingle
        PanelAll.Location = New Point(6, 405)
        PanelAll.Margin = New Padding(4)
        PanelAll.Name = "PanelAll"
        PanelAll.Size = New Size(1004, 181)
        PanelAll.TabIndex = 249
        ' 
        ' Panel62
        ' 
        Panel62.BorderStyle = BorderStyle.FixedSingle
        Panel62.Controls.Add(Label67)
        Panel62.Controls.Add(IrsFormData1099LS)
        Panel62.Controls.Add(Label54)
        Panel62.Location = New Point(-1, 126)
        Panel62.Margin = New Padding(4)
        Panel62.Name = "Panel62"
        Panel62.Size = New Size(60, 61)
        Panel62.TabIndex = 249
        ' 
        ' Label67
        ' 
        Label67.BackColor = Color.Transparent
        Label67.Cursor = Cursors.Default
        Label67.Font = New Font("Arial Narrow", 7.25F)
        Label67.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label67.Location = New Point(0, 15)
        Label67.Margin = New Padding(4, 0, 4, 0)
        Label67.Name = "Label67"
        Label67.RightToLeft = RightToLeft.No
        Label67.Size = New Size(57, 15)
        Label67.TabIndex = 228
        Label67.Text = "16"
        Label67.TextAlign = ContentAlignment.TopCenter
        ' 
        ' IrsFormData1099LS
        ' 
        IrsFormData1099LS.AutoSize = True
        IrsFormData1099LS.Font = New Font("Courier New", 9F)
        IrsFormData1099LS.Location = New Point(21, 38)
        IrsFormData1099LS.Margin = New Padding(4)
        IrsFormData1099LS.Name = "IrsFormData1099LS"
        IrsFormData1099LS.Size = New Size(18, 17)
        IrsFormData1099LS.TabIndex = 227
        IrsFormData1099LS.TabStop = False
        IrsFormData1099LS.UseVisualStyleBackColor = True
        ' 
        ' Label54
        ' 
        Label54.BackColor = Color.Transparent
        Label54.Cursor = Cursors.Default
        Label54.Font = New Font("Arial Narrow", 7.25F)
        Label54.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label54.Location = New Point(0, 0)
        Label54.Margin = New Padding(4, 0, 4, 0)
        Label54.Name = "Label54"
        Label54.RightToLeft = RightToLeft.No
        Label54.Size = New Size(57, 15)
        Label54.TabIndex = 226
        Label54.Text = "1099-LS"
        Label54.TextAlign = ContentAlignment.TopCenter
        ' 
        ' Panel63
        ' 
        Panel63.BackColor = Color.Red
        Panel63.BorderStyle = BorderStyle.FixedSingle
        Panel63.Location = New Point(707, 64)
        Panel63.Margin = New Padding(4)
        Panel63.Name = "Panel63"
        Panel63.Size = New Size(60, 62)
        Panel63.TabIndex = 250
        ' 
        ' IrsForm1096Uc
        ' 
        AutoScaleDimensions = New SizeF(8F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        AutoSizeMode = AutoSizeMode.GrowAndShrink
        BackColor = SystemColors.ControlLight
        Controls.Add(Panel20)
        Controls.Add(lblInstruction)
        Controls.Add(Panel3)
        Controls.Add(Panel1)
        Controls.Add(PanelAll)
        Margin = New Padding(4)
        Name = "IrsForm1096Uc"
        Size = New Size(1014, 620)
        Panel2.ResumeLayout(False)
        Panel4.ResumeLayout(False)
        Panel6.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Panel21.ResumeLayout(False)
        Panel21.PerformLayout()
        Panel19.ResumeLayout(False)
        Panel19.PerformLayout()
        Panel8.ResumeLayout(False)
        Panel5.ResumeLayout(False)
        Panel5.PerformLayout()
        Panel23.ResumeLayout(False)
        Panel27.ResumeLayout(False)
        Panel27.PerformLayout()
        Panel37.ResumeLayout(False)
        Panel37.PerformLayout()
        Panel46.ResumeLayout(False)
        Panel46.PerformLayout()
        Panel55.ResumeLayout(False)
        Panel55.PerformLayout()
        Panel64.ResumeLayout(False)
        Panel64.PerformLayout()
        Panel61.ResumeLayout(False)
        Panel61.PerformLayout()
        Panel36.ResumeLayout(False)
        Panel36.PerformLayout()
        Panel38.ResumeLayout(False)
        Panel38.PerformLayout()
        Panel39.ResumeLayout(False)
        Panel39.PerformLayout()
        Panel47.ResumeLayout(False)
        Panel47.PerformLayout()
        Panel52.ResumeLayout(False)
        Panel52.PerformLayout()
        Panel53.ResumeLayout(False)
        Panel53.PerformLayout()
        Panel54.ResumeLayout(False)
        Panel54.PerformLayout()
        Panel56.ResumeLayout(False)
        Panel56.PerformLayout()
        Panel57.ResumeLayout(False)
        Panel57.PerformLayout()
        Panel58.ResumeLayout(False)
        Panel58.PerformLayout()
        Panel59.ResumeLayout(False)
        Panel59.PerformLayout()
        Panel60.ResumeLayout(False)
        Panel60.PerformLayout()
        Panel35.ResumeLayout(False)
        Panel35.PerformLayout()
        Panel48.ResumeLayout(False)
        Panel48.PerformLayout()
        Panel40.ResumeLayout(False)
        Panel40.PerformLayout()
        Panel51.ResumeLayout(False)
        Panel51.PerformLayout()
        Panel49.ResumeLayout(False)
        Panel49.PerformLayout()
        Panel50.ResumeLayout(False)
        Panel50.PerformLayout()
        Panel41.ResumeLayout(False)
        Panel41.PerformLayout()
        Panel42.ResumeLayout(False)
        Panel42.PerformLayout()
        Panel43.ResumeLayout(False)
        Panel43.PerformLayout()
        Panel44.ResumeLayout(False)
        Panel44.PerformLayout()
        Panel45.ResumeLayout(False)
        Panel45.PerformLayout()
        Panel34.ResumeLayout(False)
        Panel34.PerformLayout()
        Panel33.ResumeLayout(False)
        Panel33.PerformLayout()
        Panel32.ResumeLayout(False)
        Panel32.PerformLayout()
        Panel31.ResumeLayout(False)
        Panel31.PerformLayout()
        Panel30.ResumeLayout(False)
        Panel29.ResumeLayout(False)
        Panel29.PerformLayout()
        Panel28.ResumeLayout(False)
        Panel28.PerformLayout()
        Panel26.ResumeLayout(False)
        Panel26.PerformLayout()
        Panel25.ResumeLayout(False)
        Panel25.PerformLayout()
        Panel24.ResumeLayout(False)
        Panel24.PerformLayout()
        Panel22.ResumeLayout(False)
        Panel22.PerformLayout()
        Panel18.ResumeLayout(False)
        Panel18.PerformLayout()
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        Panel20.ResumeLayout(False)
        Panel20.PerformLayout()
        Panel62.ResumeLayout(False)
        Panel62.PerformLayout()
        ResumeLayout(False)
    End Sub
End Class
