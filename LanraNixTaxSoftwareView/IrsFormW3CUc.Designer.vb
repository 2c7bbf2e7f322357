Partial Class IrsFormW3CUc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        cbbStateCorrect = New System.Windows.Forms.ComboBox()
        Label89 = New System.Windows.Forms.Label()
        Label94 = New System.Windows.Forms.Label()
        txtAmtStateWagesReported = New System.Windows.Forms.TextBox()
        Label95 = New System.Windows.Forms.Label()
        Label97 = New System.Windows.Forms.Label()
        Label92 = New System.Windows.Forms.Label()
        txtAmtStateTaxReported = New System.Windows.Forms.TextBox()
        txtAmtLocalWagesReported = New System.Windows.Forms.TextBox()
        Label101 = New System.Windows.Forms.Label()
        txtContactPerson = New System.Windows.Forms.TextBox()
        Label104 = New System.Windows.Forms.Label()
        txtFaxNum = New System.Windows.Forms.TextBox()
        Label61 = New System.Windows.Forms.Label()
        Label105 = New System.Windows.Forms.Label()
        txtPhoneNum = New System.Windows.Forms.TextBox()
        Label99 = New System.Windows.Forms.Label()
        txtOfficeOnly = New System.Windows.Forms.TextBox()
        txtStateIdCorrect = New System.Windows.Forms.TextBox()
        cbIsFederal = New System.Windows.Forms.CheckBox()
        txtTotalFormCount = New System.Windows.Forms.TextBox()
        Label35 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        txtEstablishmentCorrect = New System.Windows.Forms.TextBox()
        Label36 = New System.Windows.Forms.Label()
        Label90 = New System.Windows.Forms.Label()
        Label32 = New System.Windows.Forms.Label()
        txtThirdPartyTaxReported = New System.Windows.Forms.TextBox()
        Label87 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label98 = New System.Windows.Forms.Label()
        txtAmtLocalTaxReported = New System.Windows.Forms.TextBox()
        Label103 = New System.Windows.Forms.Label()
        Label108 = New System.Windows.Forms.Label()
        txtEmail = New System.Windows.Forms.TextBox()
        Panel28 = New System.Windows.Forms.Panel()
        Label84 = New System.Windows.Forms.Label()
        Label83 = New System.Windows.Forms.Label()
        Label81 = New System.Windows.Forms.Label()
        Label82 = New System.Windows.Forms.Label()
        cbIsThirdPartySickPay = New System.Windows.Forms.CheckBox()
        Label62 = New System.Windows.Forms.Label()
        Label77 = New System.Windows.Forms.Label()
        Label80 = New System.Windows.Forms.Label()
        Label74 = New System.Windows.Forms.Label()
        Label65 = New System.Windows.Forms.Label()
        cbIsStateLocal501c = New System.Windows.Forms.CheckBox()
        cbIsStateLocalNon501c = New System.Windows.Forms.CheckBox()
        cbIs501c = New System.Windows.Forms.CheckBox()
        Label78 = New System.Windows.Forms.Label()
        cbIsNoneApply = New System.Windows.Forms.CheckBox()
        Label79 = New System.Windows.Forms.Label()
        Label66 = New System.Windows.Forms.Label()
        Label59 = New System.Windows.Forms.Label()
        Label106 = New System.Windows.Forms.Label()
        Label54 = New System.Windows.Forms.Label()
        Label50 = New System.Windows.Forms.Label()
        Label51 = New System.Windows.Forms.Label()
        Label53 = New System.Windows.Forms.Label()
        Label49 = New System.Windows.Forms.Label()
        cbIsHshld = New System.Windows.Forms.CheckBox()
        cbIsMedicare = New System.Windows.Forms.CheckBox()
        cbIsCT1 = New System.Windows.Forms.CheckBox()
        Label52 = New System.Windows.Forms.Label()
        Panel24 = New System.Windows.Forms.Panel()
        Label5 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        cbIsMilitary = New System.Windows.Forms.CheckBox()
        Label48 = New System.Windows.Forms.Label()
        cbIs943 = New System.Windows.Forms.CheckBox()
        Label44 = New System.Windows.Forms.Label()
        cbIs944 = New System.Windows.Forms.CheckBox()
        Label40 = New System.Windows.Forms.Label()
        cbIs941 = New System.Windows.Forms.CheckBox()
        Label10 = New System.Windows.Forms.Label()
        Label39 = New System.Windows.Forms.Label()
        Panel37 = New System.Windows.Forms.Panel()
        Label45 = New System.Windows.Forms.Label()
        Label30 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        txtNonqualifiedPlansReported = New System.Windows.Forms.TextBox()
        txtMedicareTaxReported = New System.Windows.Forms.TextBox()
        txtSStaxReported = New System.Windows.Forms.TextBox()
        txtAllocatedTipsReported = New System.Windows.Forms.TextBox()
        Label33 = New System.Windows.Forms.Label()
        Panel36 = New System.Windows.Forms.Panel()
        Label28 = New System.Windows.Forms.Label()
        Label21 = New System.Windows.Forms.Label()
        Panel35 = New System.Windows.Forms.Panel()
        txtSStipsReported = New System.Windows.Forms.TextBox()
        Panel34 = New System.Windows.Forms.Panel()
        Panel33 = New System.Windows.Forms.Panel()
        Panel32 = New System.Windows.Forms.Panel()
        Panel27 = New System.Windows.Forms.Panel()
        Label26 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Panel31 = New System.Windows.Forms.Panel()
        Panel30 = New System.Windows.Forms.Panel()
        txtFederalTaxReported = New System.Windows.Forms.TextBox()
        Panel7 = New System.Windows.Forms.Panel()
        Label19 = New System.Windows.Forms.Label()
        Label110 = New System.Windows.Forms.Label()
        lbCMBNo = New System.Windows.Forms.Label()
        Label42 = New System.Windows.Forms.Label()
        Label58 = New System.Windows.Forms.Label()
        Panel29 = New System.Windows.Forms.Panel()
        Panel25 = New System.Windows.Forms.Panel()
        Label60 = New System.Windows.Forms.Label()
        Label31 = New System.Windows.Forms.Label()
        Panel20 = New System.Windows.Forms.Panel()
        lblInstruction = New System.Windows.Forms.Label()
        Label29 = New System.Windows.Forms.Label()
        Panel23 = New System.Windows.Forms.Panel()
        Label27 = New System.Windows.Forms.Label()
        Panel1 = New System.Windows.Forms.Panel()
        Panel38 = New System.Windows.Forms.Panel()
        Label1 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        cbbYearCorrect = New System.Windows.Forms.ComboBox()
        Label86 = New System.Windows.Forms.Label()
        txtFilerEIN = New System.Windows.Forms.TextBox()
        Label41 = New System.Windows.Forms.Label()
        Panel21 = New System.Windows.Forms.Panel()
        txtWagesReported = New System.Windows.Forms.TextBox()
        Panel18 = New System.Windows.Forms.Panel()
        txtDependentCareReported = New System.Windows.Forms.TextBox()
        Panel2 = New System.Windows.Forms.Panel()
        Label11 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        txtFilerName = New System.Windows.Forms.TextBox()
        txtFilerAddressCityStateZip = New System.Windows.Forms.TextBox()
        txtFilerAddressLine2 = New System.Windows.Forms.TextBox()
        txtFilerAddressLine1 = New System.Windows.Forms.TextBox()
        Panel19 = New System.Windows.Forms.Panel()
        txtDeferredCompReported = New System.Windows.Forms.TextBox()
        Label24 = New System.Windows.Forms.Label()
        Panel22 = New System.Windows.Forms.Panel()
        Panel66 = New System.Windows.Forms.Panel()
        Panel5 = New System.Windows.Forms.Panel()
        Label15 = New System.Windows.Forms.Label()
        txtMedicareWagesReported = New System.Windows.Forms.TextBox()
        txtSSwagesReported = New System.Windows.Forms.TextBox()
        txtDependentCareBenefits = New System.Windows.Forms.TextBox()
        Label20 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Panel12 = New System.Windows.Forms.Panel()
        Label57 = New System.Windows.Forms.Label()
        Label125 = New System.Windows.Forms.Label()
        Label46 = New System.Windows.Forms.Label()
        Panel8 = New System.Windows.Forms.Panel()
        Label16 = New System.Windows.Forms.Label()
        Label70 = New System.Windows.Forms.Label()
        Label85 = New System.Windows.Forms.Label()
        Panel14 = New System.Windows.Forms.Panel()
        Panel15 = New System.Windows.Forms.Panel()
        Panel16 = New System.Windows.Forms.Panel()
        Panel17 = New System.Windows.Forms.Panel()
        Panel9 = New System.Windows.Forms.Panel()
        Panel6 = New System.Windows.Forms.Panel()
        Panel11 = New System.Windows.Forms.Panel()
        Panel26 = New System.Windows.Forms.Panel()
        Panel10 = New System.Windows.Forms.Panel()
        Panel39 = New System.Windows.Forms.Panel()
        Label43 = New System.Windows.Forms.Label()
        Panel40 = New System.Windows.Forms.Panel()
        Label55 = New System.Windows.Forms.Label()
        Panel41 = New System.Windows.Forms.Panel()
        Label56 = New System.Windows.Forms.Label()
        txtWagesCorrect = New System.Windows.Forms.TextBox()
        txtMedicareWagesCorrect = New System.Windows.Forms.TextBox()
        txtSSwagesCorrect = New System.Windows.Forms.TextBox()
        Panel42 = New System.Windows.Forms.Panel()
        Label63 = New System.Windows.Forms.Label()
        txtNonqualifiedPlansCorrect = New System.Windows.Forms.TextBox()
        Panel43 = New System.Windows.Forms.Panel()
        Label113 = New System.Windows.Forms.Label()
        Label114 = New System.Windows.Forms.Label()
        Panel44 = New System.Windows.Forms.Panel()
        Label116 = New System.Windows.Forms.Label()
        Label117 = New System.Windows.Forms.Label()
        Panel45 = New System.Windows.Forms.Panel()
        Label119 = New System.Windows.Forms.Label()
        Label120 = New System.Windows.Forms.Label()
        Panel46 = New System.Windows.Forms.Panel()
        Label121 = New System.Windows.Forms.Label()
        Panel65 = New System.Windows.Forms.Panel()
        Panel47 = New System.Windows.Forms.Panel()
        Label122 = New System.Windows.Forms.Label()
        txtSStipsCorrect = New System.Windows.Forms.TextBox()
        Label124 = New System.Windows.Forms.Label()
        Panel48 = New System.Windows.Forms.Panel()
        Label126 = New System.Windows.Forms.Label()
        Label127 = New System.Windows.Forms.Label()
        txtEinReported = New System.Windows.Forms.TextBox()
        Panel49 = New System.Windows.Forms.Panel()
        Label128 = New System.Windows.Forms.Label()
        txtAmtLocalWagesCorrect = New System.Windows.Forms.TextBox()
        Label130 = New System.Windows.Forms.Label()
        Panel50 = New System.Windows.Forms.Panel()
        Label131 = New System.Windows.Forms.Label()
        Label133 = New System.Windows.Forms.Label()
        txtAmtStateWagesCorrect = New System.Windows.Forms.TextBox()
        Panel51 = New System.Windows.Forms.Panel()
        txtThirdPartyTaxCorrect = New System.Windows.Forms.TextBox()
        Label135 = New System.Windows.Forms.Label()
        Label136 = New System.Windows.Forms.Label()
        Panel52 = New System.Windows.Forms.Panel()
        Label91 = New System.Windows.Forms.Label()
        Panel53 = New System.Windows.Forms.Panel()
        Label93 = New System.Windows.Forms.Label()
        Panel54 = New System.Windows.Forms.Panel()
        Label137 = New System.Windows.Forms.Label()
        txtAmtLocalTaxCorrect = New System.Windows.Forms.TextBox()
        Label138 = New System.Windows.Forms.Label()
        Panel55 = New System.Windows.Forms.Panel()
        Label140 = New System.Windows.Forms.Label()
        Label142 = New System.Windows.Forms.Label()
        txtAmtStateTaxCorrect = New System.Windows.Forms.TextBox()
        Panel56 = New System.Windows.Forms.Panel()
        Label145 = New System.Windows.Forms.Label()
        txtDependentCareCorrect = New System.Windows.Forms.TextBox()
        Label144 = New System.Windows.Forms.Label()
        Panel57 = New System.Windows.Forms.Panel()
        txtDeferredCompCorrect = New System.Windows.Forms.TextBox()
        Label147 = New System.Windows.Forms.Label()
        Label148 = New System.Windows.Forms.Label()
        Panel58 = New System.Windows.Forms.Panel()
        Label149 = New System.Windows.Forms.Label()
        Panel67 = New System.Windows.Forms.Panel()
        Panel59 = New System.Windows.Forms.Panel()
        Label150 = New System.Windows.Forms.Label()
        txtFederalTaxCorrect = New System.Windows.Forms.TextBox()
        Label152 = New System.Windows.Forms.Label()
        Panel60 = New System.Windows.Forms.Panel()
        Label153 = New System.Windows.Forms.Label()
        txtSStaxCorrect = New System.Windows.Forms.TextBox()
        Label155 = New System.Windows.Forms.Label()
        Panel61 = New System.Windows.Forms.Panel()
        txtMedicareTaxCorrect = New System.Windows.Forms.TextBox()
        Label157 = New System.Windows.Forms.Label()
        Label158 = New System.Windows.Forms.Label()
        Panel62 = New System.Windows.Forms.Panel()
        Label160 = New System.Windows.Forms.Label()
        txtAllocatedTipsCorrect = New System.Windows.Forms.TextBox()
        Label161 = New System.Windows.Forms.Label()
        Panel4 = New System.Windows.Forms.Panel()
        txtEstablishmentReported = New System.Windows.Forms.TextBox()
        Label8 = New System.Windows.Forms.Label()
        Label37 = New System.Windows.Forms.Label()
        Panel63 = New System.Windows.Forms.Panel()
        txtStateReported = New System.Windows.Forms.TextBox()
        txtStateIdReported = New System.Windows.Forms.TextBox()
        Label162 = New System.Windows.Forms.Label()
        Label163 = New System.Windows.Forms.Label()
        Panel3 = New System.Windows.Forms.Panel()
        txtExplanation2 = New System.Windows.Forms.TextBox()
        txtExplanation1 = New System.Windows.Forms.TextBox()
        Label23 = New System.Windows.Forms.Label()
        Panel13 = New System.Windows.Forms.Panel()
        Label47 = New System.Windows.Forms.Label()
        Label38 = New System.Windows.Forms.Label()
        cbIsNo = New System.Windows.Forms.CheckBox()
        cbIsYes = New System.Windows.Forms.CheckBox()
        Label34 = New System.Windows.Forms.Label()
        Panel64 = New System.Windows.Forms.Panel()
        dptReturnDate = New System.Windows.Forms.TextBox()
        Label166 = New System.Windows.Forms.Label()
        Label169 = New System.Windows.Forms.Label()
        Label170 = New System.Windows.Forms.Label()
        Label171 = New System.Windows.Forms.Label()
        Label172 = New System.Windows.Forms.Label()
        Label173 = New System.Windows.Forms.Label()
        Panel28.SuspendLayout()
        Panel24.SuspendLayout()
        Panel37.SuspendLayout()
        Panel36.SuspendLayout()
        Panel35.SuspendLayout()
        Panel34.SuspendLayout()
        Panel33.SuspendLayout()
        Panel32.SuspendLayout()
        Panel27.SuspendLayout()
        Panel31.SuspendLayout()
        Panel30.SuspendLayout()
        Panel7.SuspendLayout()
        Panel29.SuspendLayout()
        Panel25.SuspendLayout()
        Panel20.SuspendLayout()
        Panel23.SuspendLayout()
        Panel1.SuspendLayout()
        Panel38.SuspendLayout()
        Panel21.SuspendLayout()
        Panel18.SuspendLayout()
        Panel2.SuspendLayout()
        Panel19.SuspendLayout()
        Panel22.SuspendLayout()
        Panel5.SuspendLayout()
        Panel12.SuspendLayout()
        Panel8.SuspendLayout()
        Panel14.SuspendLayout()
        Panel15.SuspendLayout()
        Panel16.SuspendLayout()
        Panel17.SuspendLayout()
        Panel9.SuspendLayout()
        Panel6.SuspendLayout()
        Panel11.SuspendLayout()
        Panel10.SuspendLayout()
        Panel39.SuspendLayout()
        Panel40.SuspendLayout()
        Panel41.SuspendLayout()
        Panel42.SuspendLayout()
        Panel43.SuspendLayout()
        Panel44.SuspendLayout()
        Panel45.SuspendLayout()
        Panel46.SuspendLayout()
        Panel47.SuspendLayout()
        Panel48.SuspendLayout()
        Panel49.SuspendLayout()
        Panel50.SuspendLayout()
        Panel51.SuspendLayout()
        Panel52.SuspendLayout()
        Panel53.SuspendLayout()
        Panel54.SuspendLayout()
        Panel55.SuspendLayout()
        Panel56.SuspendLayout()
        Panel57.SuspendLayout()
        Panel58.SuspendLayout()
        Panel59.SuspendLayout()
        Panel60.SuspendLayout()
        Panel61.SuspendLayout()
        Panel62.SuspendLayout()
        Panel4.SuspendLayout()
        Panel63.SuspendLayout()
        Panel3.SuspendLayout()
        Panel13.SuspendLayout()
        Panel64.SuspendLayout()
        SuspendLayout()
        ' 
        ' cbbStateCorrect
        ' 
        cbbStateCorrect.BackColor = System.Drawing.Color.White
        cbbStateCorrect.Cursor = System.Windows.Forms.Cursors.Default
        cbbStateCorrect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbbStateCorrect.Font = New System.Drawing.Font("Courier New", 9F)
        cbbStateCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        cbbStateCorrect.Location = New System.Drawing.Point(7, 17)
        cbbStateCorrect.Margin = New System.Windows.Forms.Padding(4)
        cbbStateCorrect.Name = "cbbStateCorrect"
        cbbStateCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        cbbStateCorrect.Size = New System.Drawing.Size(55, 25)
        cbbStateCorrect.TabIndex = 575
        cbbStateCorrect.TabStop = False
        ' 
        ' Label89
        ' 
        Label89.AutoSize = True
        Label89.BackColor = System.Drawing.Color.Transparent
        Label89.Cursor = System.Windows.Forms.Cursors.Default
        Label89.Font = New System.Drawing.Font("Arial", 6.75F)
        Label89.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label89.Location = New System.Drawing.Point(20, 2)
        Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label89.Name = "Label89"
        Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label89.Size = New System.Drawing.Size(160, 15)
        Label89.TabIndex = 579
        Label89.Text = "Employer's State ID number"
        ' 
        ' Label94
        ' 
        Label94.AutoSize = True
        Label94.BackColor = System.Drawing.Color.Transparent
        Label94.Cursor = System.Windows.Forms.Cursors.Default
        Label94.Font = New System.Drawing.Font("Arial", 6.75F)
        Label94.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label94.Location = New System.Drawing.Point(23, 1)
        Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label94.Name = "Label94"
        Label94.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label94.Size = New System.Drawing.Size(126, 15)
        Label94.TabIndex = 577
        Label94.Text = "State wages, tips, etc."
        ' 
        ' txtAmtStateWagesReported
        ' 
        txtAmtStateWagesReported.AcceptsReturn = True
        txtAmtStateWagesReported.BackColor = System.Drawing.Color.White
        txtAmtStateWagesReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtAmtStateWagesReported.Cursor = System.Windows.Forms.Cursors.IBeam
        txtAmtStateWagesReported.Font = New System.Drawing.Font("Courier New", 9F)
        txtAmtStateWagesReported.ForeColor = System.Drawing.SystemColors.WindowText
        txtAmtStateWagesReported.Location = New System.Drawing.Point(24, 18)
        txtAmtStateWagesReported.Margin = New System.Windows.Forms.Padding(4)
        txtAmtStateWagesReported.MaxLength = 21
        txtAmtStateWagesReported.Name = "txtAmtStateWagesReported"
        txtAmtStateWagesReported.ReadOnly = True
        txtAmtStateWagesReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtAmtStateWagesReported.Size = New System.Drawing.Size(173, 17)
        txtAmtStateWagesReported.TabIndex = 576
        txtAmtStateWagesReported.TabStop = False
        ' 
        ' Label95
        ' 
        Label95.AutoSize = True
        Label95.BackColor = System.Drawing.Color.Transparent
        Label95.Cursor = System.Windows.Forms.Cursors.Default
        Label95.Font = New System.Drawing.Font("Arial", 6.75F)
        Label95.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label95.Location = New System.Drawing.Point(23, 1)
        Label95.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label95.Name = "Label95"
        Label95.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label95.Size = New System.Drawing.Size(97, 15)
        Label95.TabIndex = 577
        Label95.Text = "State income tax"
        ' 
        ' Label97
        ' 
        Label97.AutoSize = True
        Label97.BackColor = System.Drawing.Color.Transparent
        Label97.Cursor = System.Windows.Forms.Cursors.Default
        Label97.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label97.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label97.Location = New System.Drawing.Point(0, 1)
        Label97.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label97.Name = "Label97"
        Label97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label97.Size = New System.Drawing.Size(23, 16)
        Label97.TabIndex = 578
        Label97.Text = "17"
        ' 
        ' Label92
        ' 
        Label92.AutoSize = True
        Label92.BackColor = System.Drawing.Color.Transparent
        Label92.Cursor = System.Windows.Forms.Cursors.Default
        Label92.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label92.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label92.Location = New System.Drawing.Point(0, 1)
        Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label92.Name = "Label92"
        Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label92.Size = New System.Drawing.Size(23, 16)
        Label92.TabIndex = 578
        Label92.Text = "16"
        ' 
        ' txtAmtStateTaxReported
        ' 
        txtAmtStateTaxReported.AcceptsReturn = True
        txtAmtStateTaxReported.BackColor = System.Drawing.Color.White
        txtAmtStateTaxReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtAmtStateTaxReported.Cursor = System.Windows.Forms.Cursors.IBeam
        txtAmtStateTaxReported.Font = New System.Drawing.Font("Courier New", 9F)
        txtAmtStateTaxReported.ForeColor = System.Drawing.SystemColors.WindowText
        txtAmtStateTaxReported.Location = New System.Drawing.Point(24, 18)
        txtAmtStateTaxReported.Margin = New System.Windows.Forms.Padding(4)
        txtAmtStateTaxReported.MaxLength = 21
        txtAmtStateTaxReported.Name = "txtAmtStateTaxReported"
        txtAmtStateTaxReported.ReadOnly = True
        txtAmtStateTaxReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtAmtStateTaxReported.Size = New System.Drawing.Size(173, 17)
        txtAmtStateTaxReported.TabIndex = 576
        txtAmtStateTaxReported.TabStop = False
        ' 
        ' txtAmtLocalWagesReported
        ' 
        txtAmtLocalWagesReported.AcceptsReturn = True
        txtAmtLocalWagesReported.BackColor = System.Drawing.Color.White
        txtAmtLocalWagesReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtAmtLocalWagesReported.Cursor = System.Windows.Forms.Cursors.IBeam
        txtAmtLocalWagesReported.Font = New System.Drawing.Font("Courier New", 9F)
        txtAmtLocalWagesReported.ForeColor = System.Drawing.SystemColors.WindowText
        txtAmtLocalWagesReported.Location = New System.Drawing.Point(24, 18)
        txtAmtLocalWagesReported.Margin = New System.Windows.Forms.Padding(4)
        txtAmtLocalWagesReported.MaxLength = 21
        txtAmtLocalWagesReported.Name = "txtAmtLocalWagesReported"
        txtAmtLocalWagesReported.ReadOnly = True
        txtAmtLocalWagesReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtAmtLocalWagesReported.Size = New System.Drawing.Size(173, 17)
        txtAmtLocalWagesReported.TabIndex = 580
        txtAmtLocalWagesReported.TabStop = False
        ' 
        ' Label101
        ' 
        Label101.AutoSize = True
        Label101.BackColor = System.Drawing.Color.Transparent
        Label101.Cursor = System.Windows.Forms.Cursors.Default
        Label101.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label101.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label101.Location = New System.Drawing.Point(0, 1)
        Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label101.Name = "Label101"
        Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label101.Size = New System.Drawing.Size(23, 16)
        Label101.TabIndex = 582
        Label101.Text = "18"
        ' 
        ' txtContactPerson
        ' 
        txtContactPerson.AcceptsReturn = True
        txtContactPerson.BackColor = System.Drawing.Color.White
        txtContactPerson.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtContactPerson.Cursor = System.Windows.Forms.Cursors.IBeam
        txtContactPerson.Font = New System.Drawing.Font("Courier New", 9F)
        txtContactPerson.ForeColor = System.Drawing.SystemColors.WindowText
        txtContactPerson.Location = New System.Drawing.Point(5, 18)
        txtContactPerson.Margin = New System.Windows.Forms.Padding(4)
        txtContactPerson.MaxLength = 40
        txtContactPerson.Name = "txtContactPerson"
        txtContactPerson.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtContactPerson.Size = New System.Drawing.Size(293, 17)
        txtContactPerson.TabIndex = 575
        txtContactPerson.TabStop = False
        ' 
        ' Label104
        ' 
        Label104.AutoSize = True
        Label104.BackColor = System.Drawing.Color.Transparent
        Label104.Cursor = System.Windows.Forms.Cursors.Default
        Label104.Font = New System.Drawing.Font("Arial", 6.75F)
        Label104.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label104.Location = New System.Drawing.Point(5, 1)
        Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label104.Name = "Label104"
        Label104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label104.Size = New System.Drawing.Size(152, 15)
        Label104.TabIndex = 388
        Label104.Text = "Employer's contact person"
        ' 
        ' txtFaxNum
        ' 
        txtFaxNum.AcceptsReturn = True
        txtFaxNum.BackColor = System.Drawing.Color.White
        txtFaxNum.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtFaxNum.Cursor = System.Windows.Forms.Cursors.IBeam
        txtFaxNum.Font = New System.Drawing.Font("Courier New", 9F)
        txtFaxNum.ForeColor = System.Drawing.SystemColors.WindowText
        txtFaxNum.Location = New System.Drawing.Point(5, 18)
        txtFaxNum.Margin = New System.Windows.Forms.Padding(4)
        txtFaxNum.MaxLength = 14
        txtFaxNum.Name = "txtFaxNum"
        txtFaxNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtFaxNum.Size = New System.Drawing.Size(173, 17)
        txtFaxNum.TabIndex = 575
        txtFaxNum.TabStop = False
        ' 
        ' Label61
        ' 
        Label61.AutoSize = True
        Label61.BackColor = System.Drawing.Color.Transparent
        Label61.Cursor = System.Windows.Forms.Cursors.Default
        Label61.Font = New System.Drawing.Font("Arial", 6.75F)
        Label61.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label61.Location = New System.Drawing.Point(5, 1)
        Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label61.Name = "Label61"
        Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label61.Size = New System.Drawing.Size(132, 15)
        Label61.TabIndex = 388
        Label61.Text = "Employer's fax number"
        ' 
        ' Label105
        ' 
        Label105.AutoSize = True
        Label105.BackColor = System.Drawing.Color.Transparent
        Label105.Cursor = System.Windows.Forms.Cursors.Default
        Label105.Font = New System.Drawing.Font("Arial", 6.75F)
        Label105.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label105.Location = New System.Drawing.Point(5, 1)
        Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label105.Name = "Label105"
        Label105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label105.Size = New System.Drawing.Size(172, 15)
        Label105.TabIndex = 581
        Label105.Text = "Employer's telephone number"
        ' 
        ' txtPhoneNum
        ' 
        txtPhoneNum.AcceptsReturn = True
        txtPhoneNum.BackColor = System.Drawing.Color.White
        txtPhoneNum.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtPhoneNum.Cursor = System.Windows.Forms.Cursors.IBeam
        txtPhoneNum.Font = New System.Drawing.Font("Courier New", 9F)
        txtPhoneNum.ForeColor = System.Drawing.SystemColors.WindowText
        txtPhoneNum.Location = New System.Drawing.Point(5, 18)
        txtPhoneNum.Margin = New System.Windows.Forms.Padding(4)
        txtPhoneNum.MaxLength = 14
        txtPhoneNum.Name = "txtPhoneNum"
        txtPhoneNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtPhoneNum.Size = New System.Drawing.Size(173, 17)
        txtPhoneNum.TabIndex = 580
        txtPhoneNum.TabStop = False
        ' 
        ' Label99
        ' 
        Label99.AutoSize = True
        Label99.BackColor = System.Drawing.Color.Transparent
        Label99.Cursor = System.Windows.Forms.Cursors.Default
        Label99.Font = New System.Drawing.Font("Arial", 6.75F)
        Label99.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label99.Location = New System.Drawing.Point(23, 1)
        Label99.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label99.Name = "Label99"
        Label99.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label99.Size = New System.Drawing.Size(128, 15)
        Label99.TabIndex = 581
        Label99.Text = "Local wages, tips, etc."
        ' 
        ' txtOfficeOnly
        ' 
        txtOfficeOnly.AcceptsReturn = True
        txtOfficeOnly.BackColor = System.Drawing.Color.White
        txtOfficeOnly.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtOfficeOnly.Cursor = System.Windows.Forms.Cursors.IBeam
        txtOfficeOnly.Enabled = False
        txtOfficeOnly.Font = New System.Drawing.Font("Arial", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        txtOfficeOnly.ForeColor = System.Drawing.SystemColors.WindowText
        txtOfficeOnly.Location = New System.Drawing.Point(28, 18)
        txtOfficeOnly.Margin = New System.Windows.Forms.Padding(4)
        txtOfficeOnly.MaxLength = 13
        txtOfficeOnly.Name = "txtOfficeOnly"
        txtOfficeOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtOfficeOnly.Size = New System.Drawing.Size(133, 16)
        txtOfficeOnly.TabIndex = 584
        txtOfficeOnly.TabStop = False
        txtOfficeOnly.Visible = False
        ' 
        ' txtStateIdCorrect
        ' 
        txtStateIdCorrect.AcceptsReturn = True
        txtStateIdCorrect.BackColor = System.Drawing.Color.White
        txtStateIdCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtStateIdCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        txtStateIdCorrect.Font = New System.Drawing.Font("Courier New", 9F)
        txtStateIdCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        txtStateIdCorrect.Location = New System.Drawing.Point(67, 23)
        txtStateIdCorrect.Margin = New System.Windows.Forms.Padding(4)
        txtStateIdCorrect.MaxLength = 20
        txtStateIdCorrect.Name = "txtStateIdCorrect"
        txtStateIdCorrect.ReadOnly = True
        txtStateIdCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtStateIdCorrect.Size = New System.Drawing.Size(147, 17)
        txtStateIdCorrect.TabIndex = 576
        txtStateIdCorrect.TabStop = False
        ' 
        ' cbIsFederal
        ' 
        cbIsFederal.AutoSize = True
        cbIsFederal.Location = New System.Drawing.Point(171, 98)
        cbIsFederal.Margin = New System.Windows.Forms.Padding(4)
        cbIsFederal.Name = "cbIsFederal"
        cbIsFederal.Size = New System.Drawing.Size(18, 17)
        cbIsFederal.TabIndex = 605
        cbIsFederal.TabStop = False
        cbIsFederal.UseVisualStyleBackColor = True
        ' 
        ' txtTotalFormCount
        ' 
        txtTotalFormCount.AcceptsReturn = True
        txtTotalFormCount.BackColor = System.Drawing.Color.White
        txtTotalFormCount.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtTotalFormCount.Cursor = System.Windows.Forms.Cursors.IBeam
        txtTotalFormCount.Font = New System.Drawing.Font("Courier New", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        txtTotalFormCount.ForeColor = System.Drawing.SystemColors.WindowText
        txtTotalFormCount.Location = New System.Drawing.Point(24, 23)
        txtTotalFormCount.Margin = New System.Windows.Forms.Padding(4)
        txtTotalFormCount.MaxLength = 11
        txtTotalFormCount.Name = "txtTotalFormCount"
        txtTotalFormCount.ReadOnly = True
        txtTotalFormCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtTotalFormCount.Size = New System.Drawing.Size(173, 17)
        txtTotalFormCount.TabIndex = 575
        txtTotalFormCount.TabStop = False
        txtTotalFormCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ' 
        ' Label35
        ' 
        Label35.AutoSize = True
        Label35.BackColor = System.Drawing.Color.Transparent
        Label35.Cursor = System.Windows.Forms.Cursors.Default
        Label35.Font = New System.Drawing.Font("Arial", 6.75F)
        Label35.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label35.Location = New System.Drawing.Point(20, 2)
        Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label35.Name = "Label35"
        Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label35.Size = New System.Drawing.Size(135, 15)
        Label35.TabIndex = 575
        Label35.Text = "Number of Forms W-2c"
        ' 
        ' Label25
        ' 
        Label25.BackColor = System.Drawing.Color.Transparent
        Label25.Cursor = System.Windows.Forms.Cursors.Default
        Label25.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label25.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label25.Location = New System.Drawing.Point(1, 1)
        Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label25.Name = "Label25"
        Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label25.Size = New System.Drawing.Size(17, 17)
        Label25.TabIndex = 476
        Label25.Text = "d"
        ' 
        ' txtEstablishmentCorrect
        ' 
        txtEstablishmentCorrect.AcceptsReturn = True
        txtEstablishmentCorrect.BackColor = System.Drawing.Color.White
        txtEstablishmentCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtEstablishmentCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        txtEstablishmentCorrect.Font = New System.Drawing.Font("Courier New", 9F)
        txtEstablishmentCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        txtEstablishmentCorrect.Location = New System.Drawing.Point(24, 23)
        txtEstablishmentCorrect.Margin = New System.Windows.Forms.Padding(4)
        txtEstablishmentCorrect.MaxLength = 11
        txtEstablishmentCorrect.Name = "txtEstablishmentCorrect"
        txtEstablishmentCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtEstablishmentCorrect.Size = New System.Drawing.Size(173, 17)
        txtEstablishmentCorrect.TabIndex = 576
        txtEstablishmentCorrect.TabStop = False
        ' 
        ' Label36
        ' 
        Label36.AutoSize = True
        Label36.BackColor = System.Drawing.Color.Transparent
        Label36.Cursor = System.Windows.Forms.Cursors.Default
        Label36.Font = New System.Drawing.Font("Arial", 6.75F)
        Label36.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label36.Location = New System.Drawing.Point(20, 2)
        Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label36.Name = "Label36"
        Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label36.Size = New System.Drawing.Size(133, 15)
        Label36.TabIndex = 576
        Label36.Text = "Establishment number"
        ' 
        ' Label90
        ' 
        Label90.BackColor = System.Drawing.Color.Transparent
        Label90.Cursor = System.Windows.Forms.Cursors.Default
        Label90.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label90.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label90.Location = New System.Drawing.Point(1, 0)
        Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label90.Name = "Label90"
        Label90.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label90.Size = New System.Drawing.Size(27, 17)
        Label90.TabIndex = 577
        Label90.Text = "g"
        ' 
        ' Label32
        ' 
        Label32.BackColor = System.Drawing.Color.Transparent
        Label32.Cursor = System.Windows.Forms.Cursors.Default
        Label32.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label32.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label32.Location = New System.Drawing.Point(1, 1)
        Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label32.Name = "Label32"
        Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label32.Size = New System.Drawing.Size(17, 17)
        Label32.TabIndex = 476
        Label32.Text = "f"
        ' 
        ' txtThirdPartyTaxReported
        ' 
        txtThirdPartyTaxReported.AcceptsReturn = True
        txtThirdPartyTaxReported.BackColor = System.Drawing.Color.White
        txtThirdPartyTaxReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtThirdPartyTaxReported.Cursor = System.Windows.Forms.Cursors.IBeam
        txtThirdPartyTaxReported.Font = New System.Drawing.Font("Courier New", 9F)
        txtThirdPartyTaxReported.ForeColor = System.Drawing.SystemColors.WindowText
        txtThirdPartyTaxReported.Location = New System.Drawing.Point(24, 18)
        txtThirdPartyTaxReported.Margin = New System.Windows.Forms.Padding(4)
        txtThirdPartyTaxReported.MaxLength = 21
        txtThirdPartyTaxReported.Name = "txtThirdPartyTaxReported"
        txtThirdPartyTaxReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtThirdPartyTaxReported.Size = New System.Drawing.Size(173, 17)
        txtThirdPartyTaxReported.TabIndex = 509
        txtThirdPartyTaxReported.TabStop = False
        ' 
        ' Label87
        ' 
        Label87.AutoSize = True
        Label87.BackColor = System.Drawing.Color.Transparent
        Label87.Cursor = System.Windows.Forms.Cursors.Default
        Label87.Font = New System.Drawing.Font("Arial Narrow", 7.8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label87.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label87.Location = New System.Drawing.Point(21, 1)
        Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label87.Name = "Label87"
        Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label87.Size = New System.Drawing.Size(199, 16)
        Label87.TabIndex = 509
        Label87.Text = "Inc. tax w/h by third-party sick pay payer"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Cursor = System.Windows.Forms.Cursors.Default
        Label9.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label9.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label9.Location = New System.Drawing.Point(0, 1)
        Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label9.Name = "Label9"
        Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label9.Size = New System.Drawing.Size(23, 16)
        Label9.TabIndex = 492
        Label9.Text = "14"
        ' 
        ' Label98
        ' 
        Label98.AutoSize = True
        Label98.BackColor = System.Drawing.Color.Transparent
        Label98.Cursor = System.Windows.Forms.Cursors.Default
        Label98.Font = New System.Drawing.Font("Arial", 6.75F)
        Label98.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label98.Location = New System.Drawing.Point(23, 1)
        Label98.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label98.Name = "Label98"
        Label98.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label98.Size = New System.Drawing.Size(99, 15)
        Label98.TabIndex = 585
        Label98.Text = "Local income tax"
        ' 
        ' txtAmtLocalTaxReported
        ' 
        txtAmtLocalTaxReported.AcceptsReturn = True
        txtAmtLocalTaxReported.BackColor = System.Drawing.Color.White
        txtAmtLocalTaxReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtAmtLocalTaxReported.Cursor = System.Windows.Forms.Cursors.IBeam
        txtAmtLocalTaxReported.Font = New System.Drawing.Font("Courier New", 9F)
        txtAmtLocalTaxReported.ForeColor = System.Drawing.SystemColors.WindowText
        txtAmtLocalTaxReported.Location = New System.Drawing.Point(24, 18)
        txtAmtLocalTaxReported.Margin = New System.Windows.Forms.Padding(4)
        txtAmtLocalTaxReported.MaxLength = 21
        txtAmtLocalTaxReported.Name = "txtAmtLocalTaxReported"
        txtAmtLocalTaxReported.ReadOnly = True
        txtAmtLocalTaxReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtAmtLocalTaxReported.Size = New System.Drawing.Size(173, 17)
        txtAmtLocalTaxReported.TabIndex = 584
        txtAmtLocalTaxReported.TabStop = False
        ' 
        ' Label103
        ' 
        Label103.AutoSize = True
        Label103.BackColor = System.Drawing.Color.Transparent
        Label103.Cursor = System.Windows.Forms.Cursors.Default
        Label103.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label103.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label103.Location = New System.Drawing.Point(0, 1)
        Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label103.Name = "Label103"
        Label103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label103.Size = New System.Drawing.Size(23, 16)
        Label103.TabIndex = 586
        Label103.Text = "19"
        ' 
        ' Label108
        ' 
        Label108.AutoSize = True
        Label108.BackColor = System.Drawing.Color.Transparent
        Label108.Cursor = System.Windows.Forms.Cursors.Default
        Label108.Font = New System.Drawing.Font("Arial", 7.2F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label108.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label108.Location = New System.Drawing.Point(23, 1)
        Label108.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label108.Name = "Label108"
        Label108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label108.Size = New System.Drawing.Size(121, 15)
        Label108.TabIndex = 585
        Label108.Text = "For Official Use Only"
        ' 
        ' txtEmail
        ' 
        txtEmail.AcceptsReturn = True
        txtEmail.BackColor = System.Drawing.Color.White
        txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.None
        txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        txtEmail.Font = New System.Drawing.Font("Courier New", 9F)
        txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        txtEmail.Location = New System.Drawing.Point(5, 18)
        txtEmail.Margin = New System.Windows.Forms.Padding(4)
        txtEmail.MaxLength = 40
        txtEmail.Name = "txtEmail"
        txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtEmail.Size = New System.Drawing.Size(293, 17)
        txtEmail.TabIndex = 575
        txtEmail.TabStop = False
        ' 
        ' Panel28
        ' 
        Panel28.BackColor = System.Drawing.Color.Transparent
        Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel28.Controls.Add(Label84)
        Panel28.Controls.Add(Label83)
        Panel28.Controls.Add(Label81)
        Panel28.Controls.Add(Label82)
        Panel28.Controls.Add(cbIsThirdPartySickPay)
        Panel28.Location = New System.Drawing.Point(456, -1)
        Panel28.Margin = New System.Windows.Forms.Padding(4)
        Panel28.Name = "Panel28"
        Panel28.Size = New System.Drawing.Size(73, 121)
        Panel28.TabIndex = 553
        ' 
        ' Label84
        ' 
        Label84.AutoSize = True
        Label84.BackColor = System.Drawing.Color.Transparent
        Label84.Cursor = System.Windows.Forms.Cursors.Default
        Label84.Font = New System.Drawing.Font("Arial", 6.75F)
        Label84.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label84.Location = New System.Drawing.Point(5, 5)
        Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label84.Name = "Label84"
        Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label84.Size = New System.Drawing.Size(65, 15)
        Label84.TabIndex = 617
        Label84.Text = "Third-party"
        ' 
        ' Label83
        ' 
        Label83.AutoSize = True
        Label83.BackColor = System.Drawing.Color.Transparent
        Label83.Cursor = System.Windows.Forms.Cursors.Default
        Label83.Font = New System.Drawing.Font("Arial", 6.75F)
        Label83.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label83.Location = New System.Drawing.Point(11, 20)
        Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label83.Name = "Label83"
        Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label83.Size = New System.Drawing.Size(51, 15)
        Label83.TabIndex = 616
        Label83.Text = "sick pay"
        ' 
        ' Label81
        ' 
        Label81.AutoSize = True
        Label81.BackColor = System.Drawing.Color.Transparent
        Label81.Cursor = System.Windows.Forms.Cursors.Default
        Label81.Font = New System.Drawing.Font("Arial", 6.75F)
        Label81.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label81.Location = New System.Drawing.Point(4, 79)
        Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label81.Name = "Label81"
        Label81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label81.Size = New System.Drawing.Size(68, 15)
        Label81.TabIndex = 615
        Label81.Text = "applicable)"
        ' 
        ' Label82
        ' 
        Label82.AutoSize = True
        Label82.BackColor = System.Drawing.Color.Transparent
        Label82.Cursor = System.Windows.Forms.Cursors.Default
        Label82.Font = New System.Drawing.Font("Arial", 6.75F)
        Label82.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label82.Location = New System.Drawing.Point(7, 65)
        Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label82.Name = "Label82"
        Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label82.Size = New System.Drawing.Size(55, 15)
        Label82.TabIndex = 614
        Label82.Text = "(Check if"
        ' 
        ' cbIsThirdPartySickPay
        ' 
        cbIsThirdPartySickPay.AutoSize = True
        cbIsThirdPartySickPay.Location = New System.Drawing.Point(25, 42)
        cbIsThirdPartySickPay.Margin = New System.Windows.Forms.Padding(4)
        cbIsThirdPartySickPay.Name = "cbIsThirdPartySickPay"
        cbIsThirdPartySickPay.Size = New System.Drawing.Size(18, 17)
        cbIsThirdPartySickPay.TabIndex = 613
        cbIsThirdPartySickPay.TabStop = False
        cbIsThirdPartySickPay.UseVisualStyleBackColor = True
        ' 
        ' Label62
        ' 
        Label62.AutoSize = True
        Label62.BackColor = System.Drawing.Color.Transparent
        Label62.Cursor = System.Windows.Forms.Cursors.Default
        Label62.Font = New System.Drawing.Font("Arial", 6.75F)
        Label62.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label62.Location = New System.Drawing.Point(133, 4)
        Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label62.Name = "Label62"
        Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label62.Size = New System.Drawing.Size(74, 15)
        Label62.TabIndex = 612
        Label62.Text = "(Check one)"
        ' 
        ' Label77
        ' 
        Label77.AutoSize = True
        Label77.BackColor = System.Drawing.Color.Transparent
        Label77.Cursor = System.Windows.Forms.Cursors.Default
        Label77.Font = New System.Drawing.Font("Arial", 6.75F)
        Label77.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label77.Location = New System.Drawing.Point(7, 80)
        Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label77.Name = "Label77"
        Label77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label77.Size = New System.Drawing.Size(59, 15)
        Label77.TabIndex = 614
        Label77.Text = "non-501c"
        ' 
        ' Label80
        ' 
        Label80.AutoSize = True
        Label80.BackColor = System.Drawing.Color.Transparent
        Label80.Cursor = System.Windows.Forms.Cursors.Default
        Label80.Font = New System.Drawing.Font("Arial", 6.75F)
        Label80.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label80.Location = New System.Drawing.Point(5, 66)
        Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label80.Name = "Label80"
        Label80.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label80.Size = New System.Drawing.Size(64, 15)
        Label80.TabIndex = 613
        Label80.Text = "State/local"
        ' 
        ' Label74
        ' 
        Label74.AutoSize = True
        Label74.BackColor = System.Drawing.Color.Transparent
        Label74.Cursor = System.Windows.Forms.Cursors.Default
        Label74.Font = New System.Drawing.Font("Arial", 6.75F)
        Label74.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label74.Location = New System.Drawing.Point(83, 66)
        Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label74.Name = "Label74"
        Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label74.Size = New System.Drawing.Size(64, 15)
        Label74.TabIndex = 607
        Label74.Text = "State/local"
        ' 
        ' Label65
        ' 
        Label65.AutoSize = True
        Label65.BackColor = System.Drawing.Color.Transparent
        Label65.Cursor = System.Windows.Forms.Cursors.Default
        Label65.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label65.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label65.Location = New System.Drawing.Point(7, 2)
        Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label65.Name = "Label65"
        Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label65.Size = New System.Drawing.Size(126, 16)
        Label65.TabIndex = 609
        Label65.Text = "Kind of Employer"
        ' 
        ' cbIsStateLocal501c
        ' 
        cbIsStateLocal501c.AutoSize = True
        cbIsStateLocal501c.Location = New System.Drawing.Point(104, 98)
        cbIsStateLocal501c.Margin = New System.Windows.Forms.Padding(4)
        cbIsStateLocal501c.Name = "cbIsStateLocal501c"
        cbIsStateLocal501c.Size = New System.Drawing.Size(18, 17)
        cbIsStateLocal501c.TabIndex = 606
        cbIsStateLocal501c.TabStop = False
        cbIsStateLocal501c.UseVisualStyleBackColor = True
        ' 
        ' cbIsStateLocalNon501c
        ' 
        cbIsStateLocalNon501c.AutoSize = True
        cbIsStateLocalNon501c.Location = New System.Drawing.Point(24, 98)
        cbIsStateLocalNon501c.Margin = New System.Windows.Forms.Padding(4)
        cbIsStateLocalNon501c.Name = "cbIsStateLocalNon501c"
        cbIsStateLocalNon501c.Size = New System.Drawing.Size(18, 17)
        cbIsStateLocalNon501c.TabIndex = 604
        cbIsStateLocalNon501c.TabStop = False
        cbIsStateLocalNon501c.UseVisualStyleBackColor = True
        ' 
        ' cbIs501c
        ' 
        cbIs501c.AutoSize = True
        cbIs501c.Location = New System.Drawing.Point(104, 42)
        cbIs501c.Margin = New System.Windows.Forms.Padding(4)
        cbIs501c.Name = "cbIs501c"
        cbIs501c.Size = New System.Drawing.Size(18, 17)
        cbIs501c.TabIndex = 602
        cbIs501c.TabStop = False
        cbIs501c.UseVisualStyleBackColor = True
        ' 
        ' Label78
        ' 
        Label78.AutoSize = True
        Label78.BackColor = System.Drawing.Color.Transparent
        Label78.Cursor = System.Windows.Forms.Cursors.Default
        Label78.Font = New System.Drawing.Font("Arial", 6.75F)
        Label78.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label78.Location = New System.Drawing.Point(75, 23)
        Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label78.Name = "Label78"
        Label78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label78.Size = New System.Drawing.Size(87, 15)
        Label78.TabIndex = 601
        Label78.Text = "501c non-govt."
        ' 
        ' cbIsNoneApply
        ' 
        cbIsNoneApply.AutoSize = True
        cbIsNoneApply.Location = New System.Drawing.Point(24, 42)
        cbIsNoneApply.Margin = New System.Windows.Forms.Padding(4)
        cbIsNoneApply.Name = "cbIsNoneApply"
        cbIsNoneApply.Size = New System.Drawing.Size(18, 17)
        cbIsNoneApply.TabIndex = 600
        cbIsNoneApply.TabStop = False
        cbIsNoneApply.UseVisualStyleBackColor = True
        ' 
        ' Label79
        ' 
        Label79.AutoSize = True
        Label79.BackColor = System.Drawing.Color.Transparent
        Label79.Cursor = System.Windows.Forms.Cursors.Default
        Label79.Font = New System.Drawing.Font("Arial", 6.75F)
        Label79.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label79.Location = New System.Drawing.Point(3, 23)
        Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label79.Name = "Label79"
        Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label79.Size = New System.Drawing.Size(69, 15)
        Label79.TabIndex = 599
        Label79.Text = "None apply"
        ' 
        ' Label66
        ' 
        Label66.AutoSize = True
        Label66.BackColor = System.Drawing.Color.Transparent
        Label66.Cursor = System.Windows.Forms.Cursors.Default
        Label66.Font = New System.Drawing.Font("Arial", 6.75F)
        Label66.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label66.Location = New System.Drawing.Point(156, 66)
        Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label66.Name = "Label66"
        Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label66.Size = New System.Drawing.Size(49, 15)
        Label66.TabIndex = 608
        Label66.Text = "Federal"
        ' 
        ' Label59
        ' 
        Label59.AutoSize = True
        Label59.BackColor = System.Drawing.Color.Transparent
        Label59.Cursor = System.Windows.Forms.Cursors.Default
        Label59.Font = New System.Drawing.Font("Arial", 6.75F)
        Label59.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label59.Location = New System.Drawing.Point(116, 4)
        Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label59.Name = "Label59"
        Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label59.Size = New System.Drawing.Size(74, 15)
        Label59.TabIndex = 598
        Label59.Text = "(Check one)"
        ' 
        ' Label106
        ' 
        Label106.AutoSize = True
        Label106.BackColor = System.Drawing.Color.Transparent
        Label106.Cursor = System.Windows.Forms.Cursors.Default
        Label106.Font = New System.Drawing.Font("Arial", 6.75F)
        Label106.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label106.Location = New System.Drawing.Point(5, 1)
        Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label106.Name = "Label106"
        Label106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label106.Size = New System.Drawing.Size(151, 15)
        Label106.TabIndex = 388
        Label106.Text = "Employer's email address"
        ' 
        ' Label54
        ' 
        Label54.AutoSize = True
        Label54.BackColor = System.Drawing.Color.Transparent
        Label54.Cursor = System.Windows.Forms.Cursors.Default
        Label54.Font = New System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        Label54.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label54.Location = New System.Drawing.Point(17, 2)
        Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label54.Name = "Label54"
        Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label54.Size = New System.Drawing.Size(100, 16)
        Label54.TabIndex = 595
        Label54.Text = "Kind of Payer"
        ' 
        ' Label50
        ' 
        Label50.AutoSize = True
        Label50.BackColor = System.Drawing.Color.Transparent
        Label50.Cursor = System.Windows.Forms.Cursors.Default
        Label50.Font = New System.Drawing.Font("Arial", 6.75F)
        Label50.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label50.Location = New System.Drawing.Point(124, 80)
        Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label50.Name = "Label50"
        Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label50.Size = New System.Drawing.Size(63, 15)
        Label50.TabIndex = 594
        Label50.Text = "govt. emp."
        ' 
        ' Label51
        ' 
        Label51.AutoSize = True
        Label51.BackColor = System.Drawing.Color.Transparent
        Label51.Cursor = System.Windows.Forms.Cursors.Default
        Label51.Font = New System.Drawing.Font("Arial", 6.75F)
        Label51.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label51.Location = New System.Drawing.Point(128, 66)
        Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label51.Name = "Label51"
        Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label51.Size = New System.Drawing.Size(57, 15)
        Label51.TabIndex = 593
        Label51.Text = "Medicare"
        ' 
        ' Label53
        ' 
        Label53.AutoSize = True
        Label53.BackColor = System.Drawing.Color.Transparent
        Label53.Cursor = System.Windows.Forms.Cursors.Default
        Label53.Font = New System.Drawing.Font("Arial", 6.75F)
        Label53.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label53.Location = New System.Drawing.Point(80, 80)
        Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label53.Name = "Label53"
        Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label53.Size = New System.Drawing.Size(35, 15)
        Label53.TabIndex = 592
        Label53.Text = "emp."
        ' 
        ' Label49
        ' 
        Label49.AutoSize = True
        Label49.BackColor = System.Drawing.Color.Transparent
        Label49.Cursor = System.Windows.Forms.Cursors.Default
        Label49.Font = New System.Drawing.Font("Arial", 6.75F)
        Label49.ForeColor = System.Drawing.Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label49.Location = New System.Drawing.Point(77, 66)
        Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label49.Name = "Label49"
        Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label49.Size = New System.Drawing.Size(43, 15)
        Label49.TabIndex = 591
        Label49.Text = "Hshld."
        ' 
        ' cbIsHshld
        ' 
        cbIsHshld.AutoSize = True
        cbIsHshld.Location = New System.Drawing.Point(85, 98)
        cbIsHshld.Margin = New System.Windows.Forms.Padding(4)
        cbIsHshld.Name = "cbIsHshld"
        cbIsHshld.Size = New System.Drawing.Size(18, 17)
        cbIsHshld.TabIndex = 590
        cbIsHshld.TabStop = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
