Partial Class IrsFormW3CUc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.Label150.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label150.Size = New System.Drawing.Size(17, 17)
        Me.Label150.TabIndex = 620
        Me.Label150.Text = "2"
        '
        'txtFederalTaxCorrect
        '
        Me.txtFederalTaxCorrect.AcceptsReturn = True
        Me.txtFederalTaxCorrect.BackColor = System.Drawing.Color.White
        Me.txtFederalTaxCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFederalTaxCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFederalTaxCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtFederalTaxCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFederalTaxCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtFederalTaxCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFederalTaxCorrect.MaxLength = 21
        Me.txtFederalTaxCorrect.Name = "txtFederalTaxCorrect"
        Me.txtFederalTaxCorrect.ReadOnly = True
        Me.txtFederalTaxCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFederalTaxCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtFederalTaxCorrect.TabIndex = 464
        Me.txtFederalTaxCorrect.TabStop = False
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.Color.Transparent
        Me.Label152.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label152.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label152.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label152.Location = New System.Drawing.Point(23, 1)
        Me.Label152.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label152.Name = "Label152"
        Me.Label152.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label152.Size = New System.Drawing.Size(160, 15)
        Me.Label152.TabIndex = 467
        Me.Label152.Text = "Federal income tax withheld"
        '
        'Panel60
        '
        Me.Panel60.BackColor = System.Drawing.Color.Transparent
        Me.Panel60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel60.Controls.Add(Me.Label153)
        Me.Panel60.Controls.Add(Me.txtSStaxCorrect)
        Me.Panel60.Controls.Add(Me.Label155)
        Me.Panel60.Location = New System.Drawing.Point(692, 346)
        Me.Panel60.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Size = New System.Drawing.Size(229, 40)
        Me.Panel60.TabIndex = 664
        '
        'Label153
        '
        Me.Label153.BackColor = System.Drawing.Color.Transparent
        Me.Label153.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label153.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label153.Location = New System.Drawing.Point(1, 1)
        Me.Label153.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label153.Name = "Label153"
        Me.Label153.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label153.Size = New System.Drawing.Size(17, 17)
        Me.Label153.TabIndex = 596
        Me.Label153.Text = "4"
        '
        'txtSStaxCorrect
        '
        Me.txtSStaxCorrect.AcceptsReturn = True
        Me.txtSStaxCorrect.BackColor = System.Drawing.Color.White
        Me.txtSStaxCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSStaxCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSStaxCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSStaxCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSStaxCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtSStaxCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSStaxCorrect.MaxLength = 21
        Me.txtSStaxCorrect.Name = "txtSStaxCorrect"
        Me.txtSStaxCorrect.ReadOnly = True
        Me.txtSStaxCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSStaxCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtSStaxCorrect.TabIndex = 316
        Me.txtSStaxCorrect.TabStop = False
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.BackColor = System.Drawing.Color.Transparent
        Me.Label155.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label155.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label155.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label155.Location = New System.Drawing.Point(23, 1)
        Me.Label155.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label155.Name = "Label155"
        Me.Label155.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label155.Size = New System.Drawing.Size(153, 15)
        Me.Label155.TabIndex = 395
        Me.Label155.Text = "Social security tax withheld"
        '
        'Panel61
        '
        Me.Panel61.BackColor = System.Drawing.Color.Transparent
        Me.Panel61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel61.Controls.Add(Me.txtMedicareTaxCorrect)
        Me.Panel61.Controls.Add(Me.Label157)
        Me.Panel61.Controls.Add(Me.Label158)
        Me.Panel61.Location = New System.Drawing.Point(692, 385)
        Me.Panel61.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(229, 40)
        Me.Panel61.TabIndex = 665
        '
        'txtMedicareTaxCorrect
        '
        Me.txtMedicareTaxCorrect.AcceptsReturn = True
        Me.txtMedicareTaxCorrect.BackColor = System.Drawing.Color.White
        Me.txtMedicareTaxCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMedicareTaxCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMedicareTaxCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtMedicareTaxCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMedicareTaxCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtMedicareTaxCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMedicareTaxCorrect.MaxLength = 21
        Me.txtMedicareTaxCorrect.Name = "txtMedicareTaxCorrect"
        Me.txtMedicareTaxCorrect.ReadOnly = True
        Me.txtMedicareTaxCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMedicareTaxCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtMedicareTaxCorrect.TabIndex = 318
        Me.txtMedicareTaxCorrect.TabStop = False
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.BackColor = System.Drawing.Color.Transparent
        Me.Label157.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label157.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label157.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label157.Location = New System.Drawing.Point(23, 1)
        Me.Label157.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label157.Name = "Label157"
        Me.Label157.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label157.Size = New System.Drawing.Size(124, 15)
        Me.Label157.TabIndex = 376
        Me.Label157.Text = "Medicare tax withheld"
        '
        'Label158
        '
        Me.Label158.BackColor = System.Drawing.Color.Transparent
        Me.Label158.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label158.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label158.Location = New System.Drawing.Point(1, 1)
        Me.Label158.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label158.Name = "Label158"
        Me.Label158.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label158.Size = New System.Drawing.Size(19, 17)
        Me.Label158.TabIndex = 595
        Me.Label158.Text = "6"
        '
        'Panel62
        '
        Me.Panel62.BackColor = System.Drawing.Color.Transparent
        Me.Panel62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel62.Controls.Add(Me.Label160)
        Me.Panel62.Controls.Add(Me.txtAllocatedTipsCorrect)
        Me.Panel62.Controls.Add(Me.Label161)
        Me.Panel62.Location = New System.Drawing.Point(692, 425)
        Me.Panel62.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(229, 40)
        Me.Panel62.TabIndex = 666
        '
        'Label160
        '
        Me.Label160.BackColor = System.Drawing.Color.Transparent
        Me.Label160.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label160.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label160.Location = New System.Drawing.Point(1, 1)
        Me.Label160.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label160.Name = "Label160"
        Me.Label160.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label160.Size = New System.Drawing.Size(17, 17)
        Me.Label160.TabIndex = 600
        Me.Label160.Text = "8"
        '
        'txtAllocatedTipsCorrect
        '
        Me.txtAllocatedTipsCorrect.AcceptsReturn = True
        Me.txtAllocatedTipsCorrect.BackColor = System.Drawing.Color.White
        Me.txtAllocatedTipsCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAllocatedTipsCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAllocatedTipsCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAllocatedTipsCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAllocatedTipsCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtAllocatedTipsCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAllocatedTipsCorrect.MaxLength = 21
        Me.txtAllocatedTipsCorrect.Name = "txtAllocatedTipsCorrect"
        Me.txtAllocatedTipsCorrect.ReadOnly = True
        Me.txtAllocatedTipsCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAllocatedTipsCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtAllocatedTipsCorrect.TabIndex = 320
        Me.txtAllocatedTipsCorrect.TabStop = False
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.BackColor = System.Drawing.Color.Transparent
        Me.Label161.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label161.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label161.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label161.Location = New System.Drawing.Point(23, 1)
        Me.Label161.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label161.Name = "Label161"
        Me.Label161.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label161.Size = New System.Drawing.Size(80, 15)
        Me.Label161.TabIndex = 400
        Me.Label161.Text = "Allocated tips"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtEstablishmentReported)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label37)
        Me.Panel4.Location = New System.Drawing.Point(464, 228)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(229, 40)
        Me.Panel4.TabIndex = 673
        '
        'txtEstablishmentReported
        '
        Me.txtEstablishmentReported.AcceptsReturn = True
        Me.txtEstablishmentReported.BackColor = System.Drawing.Color.White
        Me.txtEstablishmentReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEstablishmentReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEstablishmentReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtEstablishmentReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEstablishmentReported.Location = New System.Drawing.Point(24, 18)
        Me.txtEstablishmentReported.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEstablishmentReported.MaxLength = 11
        Me.txtEstablishmentReported.Name = "txtEstablishmentReported"
        Me.txtEstablishmentReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEstablishmentReported.Size = New System.Drawing.Size(173, 17)
        Me.txtEstablishmentReported.TabIndex = 576
        Me.txtEstablishmentReported.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(20, 1)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(182, 15)
        Me.Label8.TabIndex = 576
        Me.Label8.Text = "Incorrect establishment number"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(3, 1)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(17, 17)
        Me.Label37.TabIndex = 476
        Me.Label37.Text = "i"
        '
        'Panel63
        '
        Me.Panel63.BackColor = System.Drawing.Color.Transparent
        Me.Panel63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel63.Controls.Add(Me.txtStateReported)
        Me.Panel63.Controls.Add(Me.txtStateIdReported)
        Me.Panel63.Controls.Add(Me.Label162)
        Me.Panel63.Controls.Add(Me.Label163)
        Me.Panel63.Location = New System.Drawing.Point(692, 228)
        Me.Panel63.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(229, 40)
        Me.Panel63.TabIndex = 674
        '
        'txtStateReported
        '
        Me.txtStateReported.AcceptsReturn = True
        Me.txtStateReported.BackColor = System.Drawing.Color.White
        Me.txtStateReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateReported.Location = New System.Drawing.Point(11, 18)
        Me.txtStateReported.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateReported.MaxLength = 11
        Me.txtStateReported.Name = "txtStateReported"
        Me.txtStateReported.ReadOnly = True
        Me.txtStateReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateReported.Size = New System.Drawing.Size(41, 17)
        Me.txtStateReported.TabIndex = 577
        Me.txtStateReported.TabStop = False
        '
        'txtStateIdReported
        '
        Me.txtStateIdReported.AcceptsReturn = True
        Me.txtStateIdReported.BackColor = System.Drawing.Color.White
        Me.txtStateIdReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStateIdReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStateIdReported.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtStateIdReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStateIdReported.Location = New System.Drawing.Point(60, 18)
        Me.txtStateIdReported.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStateIdReported.MaxLength = 11
        Me.txtStateIdReported.Name = "txtStateIdReported"
        Me.txtStateIdReported.ReadOnly = True
        Me.txtStateIdReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStateIdReported.Size = New System.Drawing.Size(153, 17)
        Me.txtStateIdReported.TabIndex = 576
        Me.txtStateIdReported.TabStop = False
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.BackColor = System.Drawing.Color.Transparent
        Me.Label162.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label162.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label162.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label162.Location = New System.Drawing.Point(20, 1)
        Me.Label162.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label162.Name = "Label162"
        Me.Label162.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label162.Size = New System.Drawing.Size(209, 15)
        Me.Label162.TabIndex = 576
        Me.Label162.Text = "Employer's incorrect state ID number"
        '
        'Label163
        '
        Me.Label163.BackColor = System.Drawing.Color.Transparent
        Me.Label163.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label163.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label163.Location = New System.Drawing.Point(3, 1)
        Me.Label163.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label163.Name = "Label163"
        Me.Label163.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label163.Size = New System.Drawing.Size(17, 17)
        Me.Label163.TabIndex = 476
        Me.Label163.Text = "j"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtExplanation2)
        Me.Panel3.Controls.Add(Me.txtExplanation1)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Location = New System.Drawing.Point(9, 661)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(911, 59)
        Me.Panel3.TabIndex = 675
        '
        'txtExplanation2
        '
        Me.txtExplanation2.AcceptsReturn = True
        Me.txtExplanation2.BackColor = System.Drawing.Color.White
        Me.txtExplanation2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExplanation2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExplanation2.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtExplanation2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExplanation2.Location = New System.Drawing.Point(21, 37)
        Me.txtExplanation2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExplanation2.MaxLength = 75
        Me.txtExplanation2.Name = "txtExplanation2"
        Me.txtExplanation2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExplanation2.Size = New System.Drawing.Size(840, 17)
        Me.txtExplanation2.TabIndex = 599
        Me.txtExplanation2.TabStop = False
        '
        'txtExplanation1
        '
        Me.txtExplanation1.AcceptsReturn = True
        Me.txtExplanation1.BackColor = System.Drawing.Color.White
        Me.txtExplanation1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExplanation1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExplanation1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtExplanation1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExplanation1.Location = New System.Drawing.Point(21, 18)
        Me.txtExplanation1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExplanation1.MaxLength = 75
        Me.txtExplanation1.Name = "txtExplanation1"
        Me.txtExplanation1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExplanation1.Size = New System.Drawing.Size(840, 17)
        Me.txtExplanation1.TabIndex = 598
        Me.txtExplanation1.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(5, 1)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(177, 16)
        Me.Label23.TabIndex = 597
        Me.Label23.Text = "Explain decreases here:"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Transparent
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label47)
        Me.Panel13.Controls.Add(Me.Label38)
        Me.Panel13.Controls.Add(Me.cbIsNo)
        Me.Panel13.Controls.Add(Me.cbIsYes)
        Me.Panel13.Controls.Add(Me.Label34)
        Me.Panel13.Location = New System.Drawing.Point(9, 719)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(911, 24)
        Me.Panel13.TabIndex = 676
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(796, 5)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(24, 16)
        Me.Label47.TabIndex = 609
        Me.Label47.Text = "No"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(717, 5)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(30, 16)
        Me.Label38.TabIndex = 608
        Me.Label38.Text = "Yes"
        '
        'cbIsNo
        '
        Me.cbIsNo.AutoSize = True
        Me.cbIsNo.Location = New System.Drawing.Point(772, 5)
        Me.cbIsNo.Margin = New System.Windows.Forms.Padding(4)
        Me.cbIsNo.Name = "cbIsNo"
        Me.cbIsNo.Size = New System.Drawing.Size(18, 17)
        Me.cbIsNo.TabIndex = 607
        Me.cbIsNo.TabStop = False
        Me.cbIsNo.UseVisualStyleBackColor = True
        '
        'cbIsYes
        '
        Me.cbIsYes.AutoSize = True
        Me.cbIsYes.Location = New System.Drawing.Point(693, 5)
        Me.cbIsYes.Margin = New System.Windows.Forms.Padding(4)
        Me.cbIsYes.Name = "cbIsYes"
        Me.cbIsYes.Size = New System.Drawing.Size(18, 17)
        Me.cbIsYes.TabIndex = 606
        Me.cbIsYes.TabStop = False
        Me.cbIsYes.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(5, 5)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(636, 16)
        Me.Label34.TabIndex = 492
        Me.Label34.Text = "Has an adjustment been made on an employment tax return filed with the Internal Re" &
    "venue Service?"
        '
        'Panel64
        '
        Me.Panel64.BackColor = System.Drawing.Color.Transparent
        Me.Panel64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel64.Controls.Add(Me.dptReturnDate)
        Me.Panel64.Controls.Add(Me.Label166)
        Me.Panel64.Location = New System.Drawing.Point(9, 742)
        Me.Panel64.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(911, 24)
        Me.Panel64.TabIndex = 677
        '
        'dptReturnDate
        '
        Me.dptReturnDate.AcceptsReturn = True
        Me.dptReturnDate.BackColor = System.Drawing.Color.White
        Me.dptReturnDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dptReturnDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.dptReturnDate.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.dptReturnDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dptReturnDate.Location = New System.Drawing.Point(285, 4)
        Me.dptReturnDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dptReturnDate.MaxLength = 10
        Me.dptReturnDate.Name = "dptReturnDate"
        Me.dptReturnDate.ReadOnly = True
        Me.dptReturnDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dptReturnDate.Size = New System.Drawing.Size(160, 17)
        Me.dptReturnDate.TabIndex = 610
        Me.dptReturnDate.TabStop = False
        Me.dptReturnDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.Color.Transparent
        Me.Label166.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label166.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label166.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label166.Location = New System.Drawing.Point(5, 5)
        Me.Label166.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label166.Name = "Label166"
        Me.Label166.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label166.Size = New System.Drawing.Size(258, 16)
        Me.Label166.TabIndex = 492
        Me.Label166.Text = "If ""Yes,"" give date the return was filed  ▶"
        '
        'Label169
        '
        Me.Label169.BackColor = System.Drawing.Color.Transparent
        Me.Label169.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label169.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.ForeColor = System.Drawing.Color.Black
        Me.Label169.Location = New System.Drawing.Point(755, 864)
        Me.Label169.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label169.Name = "Label169"
        Me.Label169.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label169.Size = New System.Drawing.Size(157, 12)
        Me.Label169.TabIndex = 684
        Me.Label169.Text = "Internal Revenue Service"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.BackColor = System.Drawing.Color.Transparent
        Me.Label170.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label170.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label170.ForeColor = System.Drawing.Color.Black
        Me.Label170.Location = New System.Drawing.Point(207, 855)
        Me.Label170.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label170.Name = "Label170"
        Me.Label170.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label170.Size = New System.Drawing.Size(493, 24)
        Me.Label170.TabIndex = 682
        Me.Label170.Text = "Transmittal of Corrected Wage and Tax Statements"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.BackColor = System.Drawing.Color.Transparent
        Me.Label171.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label171.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.ForeColor = System.Drawing.Color.Black
        Me.Label171.Location = New System.Drawing.Point(47, 850)
        Me.Label171.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label171.Name = "Label171"
        Me.Label171.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label171.Size = New System.Drawing.Size(87, 35)
        Me.Label171.TabIndex = 680
        Me.Label171.Text = "W-3c"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.BackColor = System.Drawing.Color.Transparent
        Me.Label172.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label172.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label172.ForeColor = System.Drawing.Color.Black
        Me.Label172.Location = New System.Drawing.Point(13, 863)
        Me.Label172.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label172.Name = "Label172"
        Me.Label172.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label172.Size = New System.Drawing.Size(40, 16)
        Me.Label172.TabIndex = 679
        Me.Label172.Text = "Form"
        '
        'Label173
        '
        Me.Label173.BackColor = System.Drawing.Color.Transparent
        Me.Label173.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label173.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.Black
        Me.Label173.Location = New System.Drawing.Point(733, 849)
        Me.Label173.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label173.Name = "Label173"
        Me.Label173.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label173.Size = New System.Drawing.Size(180, 15)
        Me.Label173.TabIndex = 681
        Me.Label173.Text = "Department of the Treasury"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'IrsFormW3CUc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Controls.Add(Me.Panel34)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label172)
        Me.Controls.Add(Me.Label173)
        Me.Controls.Add(Me.Label169)
        Me.Controls.Add(Me.Label170)
        Me.Controls.Add(Me.Label171)
        Me.Controls.Add(Me.Panel64)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel63)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel54)
        Me.Controls.Add(Me.Panel55)
        Me.Controls.Add(Me.Panel56)
        Me.Controls.Add(Me.Panel57)
        Me.Controls.Add(Me.Panel58)
        Me.Controls.Add(Me.Panel59)
        Me.Controls.Add(Me.Panel60)
        Me.Controls.Add(Me.Panel61)
        Me.Controls.Add(Me.Panel62)
        Me.Controls.Add(Me.Panel53)
        Me.Controls.Add(Me.Panel52)
        Me.Controls.Add(Me.Panel49)
        Me.Controls.Add(Me.Panel50)
        Me.Controls.Add(Me.Panel51)
        Me.Controls.Add(Me.Panel48)
        Me.Controls.Add(Me.Panel41)
        Me.Controls.Add(Me.txtWagesCorrect)
        Me.Controls.Add(Me.txtMedicareWagesCorrect)
        Me.Controls.Add(Me.Panel42)
        Me.Controls.Add(Me.Panel43)
        Me.Controls.Add(Me.Panel44)
        Me.Controls.Add(Me.Panel45)
        Me.Controls.Add(Me.Panel46)
        Me.Controls.Add(Me.Panel47)
        Me.Controls.Add(Me.Panel40)
        Me.Controls.Add(Me.Panel39)
        Me.Controls.Add(Me.Panel36)
        Me.Controls.Add(Me.lblInstruction)
        Me.Controls.Add(Me.Panel35)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel31)
        Me.Controls.Add(Me.Panel30)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel29)
        Me.Controls.Add(Me.Panel25)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel23)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.txtWagesReported)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.txtMedicareWagesReported)
        Me.Controls.Add(Me.txtSSwagesReported)
        Me.Controls.Add(Me.txtDependentCareBenefits)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel37)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "IrsFormW3CUc"
        Me.Size = New System.Drawing.Size(925, 914)
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel35.PerformLayout()
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel39.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        Me.Panel41.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.Panel42.PerformLayout()
        Me.Panel43.ResumeLayout(False)
        Me.Panel43.PerformLayout()
        Me.Panel44.ResumeLayout(False)
        Me.Panel44.PerformLayout()
        Me.Panel45.ResumeLayout(False)
        Me.Panel45.PerformLayout()
        Me.Panel46.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel47.PerformLayout()
        Me.Panel48.ResumeLayout(False)
        Me.Panel48.PerformLayout()
        Me.Panel49.ResumeLayout(False)
        Me.Panel49.PerformLayout()
        Me.Panel50.ResumeLayout(False)
        Me.Panel50.PerformLayout()
        Me.Panel51.ResumeLayout(False)
        Me.Panel51.PerformLayout()
        Me.Panel52.ResumeLayout(False)
        Me.Panel53.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel54.PerformLayout()
        Me.Panel55.ResumeLayout(False)
        Me.Panel55.PerformLayout()
        Me.Panel56.ResumeLayout(False)
        Me.Panel56.PerformLayout()
        Me.Panel57.ResumeLayout(False)
        Me.Panel57.PerformLayout()
        Me.Panel58.ResumeLayout(False)
        Me.Panel58.PerformLayout()
        Me.Panel59.ResumeLayout(False)
        Me.Panel59.PerformLayout()
        Me.Panel60.ResumeLayout(False)
        Me.Panel60.PerformLayout()
        Me.Panel61.ResumeLayout(False)
        Me.Panel61.PerformLayout()
        Me.Panel62.ResumeLayout(False)
        Me.Panel62.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel63.ResumeLayout(False)
        Me.Panel63.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel64.ResumeLayout(False)
        Me.Panel64.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
