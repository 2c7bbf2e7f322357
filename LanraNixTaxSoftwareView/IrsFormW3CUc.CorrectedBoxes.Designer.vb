Partial Class IrsFormW3CUc
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()


        Me.txtDependentCareBenefits.TabStop = False
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(0, 1)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(22, 16)
        Me.Label20.TabIndex = 597
        Me.Label20.Text = "11"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(1, 1)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(19, 17)
        Me.Label13.TabIndex = 595
        Me.Label13.Text = "6"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Transparent
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label57)
        Me.Panel12.Controls.Add(Me.Label125)
        Me.Panel12.Controls.Add(Me.txtNonqualifiedPlansReported)
        Me.Panel12.Location = New System.Drawing.Point(9, 503)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(229, 40)
        Me.Panel12.TabIndex = 608
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(23, 1)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(111, 15)
        Me.Label57.TabIndex = 658
        Me.Label57.Text = "Nonqualified plans"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label125.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label125.Location = New System.Drawing.Point(0, 1)
        Me.Label125.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label125.Size = New System.Drawing.Size(22, 16)
        Me.Label125.TabIndex = 657
        Me.Label125.Text = "11"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(1, 1)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(19, 17)
        Me.Label46.TabIndex = 599
        Me.Label46.Text = "3"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label45)
        Me.Panel8.Controls.Add(Me.Label46)
        Me.Panel8.Location = New System.Drawing.Point(9, 346)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(229, 40)
        Me.Panel8.TabIndex = 604
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(1, 1)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(17, 17)
        Me.Label16.TabIndex = 600
        Me.Label16.Text = "8"
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label70.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label70.Location = New System.Drawing.Point(1, 1)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(17, 17)
        Me.Label70.TabIndex = 596
        Me.Label70.Text = "4"
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label85.Location = New System.Drawing.Point(1, 1)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(17, 17)
        Me.Label85.TabIndex = 594
        Me.Label85.Text = "5"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Transparent
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label15)
        Me.Panel14.Controls.Add(Me.txtFederalTaxReported)
        Me.Panel14.Controls.Add(Me.Label19)
        Me.Panel14.Location = New System.Drawing.Point(464, 306)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(229, 40)
        Me.Panel14.TabIndex = 623
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Transparent
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label70)
        Me.Panel15.Controls.Add(Me.txtSStaxReported)
        Me.Panel15.Controls.Add(Me.Label31)
        Me.Panel15.Location = New System.Drawing.Point(464, 346)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(229, 40)
        Me.Panel15.TabIndex = 610
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.txtMedicareTaxReported)
        Me.Panel16.Controls.Add(Me.Label29)
        Me.Panel16.Controls.Add(Me.Label13)
        Me.Panel16.Location = New System.Drawing.Point(464, 385)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(229, 40)
        Me.Panel16.TabIndex = 611
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.Transparent
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label16)
        Me.Panel17.Controls.Add(Me.txtAllocatedTipsReported)
        Me.Panel17.Controls.Add(Me.Label27)
        Me.Panel17.Location = New System.Drawing.Point(464, 425)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(229, 40)
        Me.Panel17.TabIndex = 612
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label28)
        Me.Panel9.Controls.Add(Me.Label85)
        Me.Panel9.Location = New System.Drawing.Point(9, 385)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(229, 40)
        Me.Panel9.TabIndex = 605
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Location = New System.Drawing.Point(9, 306)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(229, 40)
        Me.Panel6.TabIndex = 622
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label17)
        Me.Panel11.Controls.Add(Me.Panel26)
        Me.Panel11.Location = New System.Drawing.Point(9, 464)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(229, 40)
        Me.Panel11.TabIndex = 607
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Location = New System.Drawing.Point(-1, -1)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(229, 41)
        Me.Panel26.TabIndex = 1504
        Me.Panel26.TabStop = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label86)
        Me.Panel10.Controls.Add(Me.txtSStipsReported)
        Me.Panel10.Controls.Add(Me.Label30)
        Me.Panel10.Location = New System.Drawing.Point(9, 425)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(229, 40)
        Me.Panel10.TabIndex = 606
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.Color.Transparent
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel39.Controls.Add(Me.Label43)
        Me.Panel39.Location = New System.Drawing.Point(9, 228)
        Me.Panel39.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(229, 40)
        Me.Panel39.TabIndex = 644
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(3, 5)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(220, 32)
        Me.Label43.TabIndex = 596
        Me.Label43.Text = "Complete boxes h, i, or j only if incorrect on last form filed."
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel40
        '
        Me.Panel40.BackColor = System.Drawing.Color.Transparent
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel40.Controls.Add(Me.Label55)
        Me.Panel40.Location = New System.Drawing.Point(9, 267)
        Me.Panel40.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(229, 40)
        Me.Panel40.TabIndex = 645
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold)
        Me.Label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label55.Location = New System.Drawing.Point(1, 5)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(225, 30)
        Me.Label55.TabIndex = 596
        Me.Label55.Text = "Total of amounts previously reported as shown on enclosed Forms W-2c."
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel41
        '
        Me.Panel41.BackColor = System.Drawing.Color.Transparent
        Me.Panel41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel41.Controls.Add(Me.Label56)
        Me.Panel41.Location = New System.Drawing.Point(236, 267)
        Me.Panel41.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(229, 40)
        Me.Panel41.TabIndex = 656
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold)
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(5, 5)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(216, 30)
        Me.Label56.TabIndex = 596
        Me.Label56.Text = "Total of corrected amounts as shown on enclosed Forms W-2c."
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtWagesCorrect
        '
        Me.txtWagesCorrect.AcceptsReturn = True
        Me.txtWagesCorrect.BackColor = System.Drawing.Color.White
        Me.txtWagesCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWagesCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWagesCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtWagesCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWagesCorrect.Location = New System.Drawing.Point(257, 326)
        Me.txtWagesCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWagesCorrect.MaxLength = 21
        Me.txtWagesCorrect.Name = "txtWagesCorrect"
        Me.txtWagesCorrect.ReadOnly = True
        Me.txtWagesCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWagesCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtWagesCorrect.TabIndex = 654
        Me.txtWagesCorrect.TabStop = False
        '
        'txtMedicareWagesCorrect
        '
        Me.txtMedicareWagesCorrect.AcceptsReturn = True
        Me.txtMedicareWagesCorrect.BackColor = System.Drawing.Color.White
        Me.txtMedicareWagesCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMedicareWagesCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMedicareWagesCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtMedicareWagesCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMedicareWagesCorrect.Location = New System.Drawing.Point(257, 405)
        Me.txtMedicareWagesCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMedicareWagesCorrect.MaxLength = 21
        Me.txtMedicareWagesCorrect.Name = "txtMedicareWagesCorrect"
        Me.txtMedicareWagesCorrect.ReadOnly = True
        Me.txtMedicareWagesCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMedicareWagesCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtMedicareWagesCorrect.TabIndex = 647
        Me.txtMedicareWagesCorrect.TabStop = False
        '
        'txtSSwagesCorrect
        '
        Me.txtSSwagesCorrect.AcceptsReturn = True
        Me.txtSSwagesCorrect.BackColor = System.Drawing.Color.White
        Me.txtSSwagesCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSSwagesCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSwagesCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSSwagesCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSwagesCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtSSwagesCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSSwagesCorrect.MaxLength = 21
        Me.txtSSwagesCorrect.Name = "txtSSwagesCorrect"
        Me.txtSSwagesCorrect.ReadOnly = True
        Me.txtSSwagesCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSwagesCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtSSwagesCorrect.TabIndex = 646
        Me.txtSSwagesCorrect.TabStop = False
        '
        'Panel42
        '
        Me.Panel42.BackColor = System.Drawing.Color.Transparent
        Me.Panel42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel42.Controls.Add(Me.Label63)
        Me.Panel42.Controls.Add(Me.txtNonqualifiedPlansCorrect)
        Me.Panel42.Controls.Add(Me.Label20)
        Me.Panel42.Location = New System.Drawing.Point(236, 503)
        Me.Panel42.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(229, 40)
        Me.Panel42.TabIndex = 653
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(23, 1)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(111, 15)
        Me.Label63.TabIndex = 649
        Me.Label63.Text = "Nonqualified plans"
        '
        'txtNonqualifiedPlansCorrect
        '
        Me.txtNonqualifiedPlansCorrect.AcceptsReturn = True
        Me.txtNonqualifiedPlansCorrect.BackColor = System.Drawing.Color.White
        Me.txtNonqualifiedPlansCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNonqualifiedPlansCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonqualifiedPlansCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtNonqualifiedPlansCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonqualifiedPlansCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtNonqualifiedPlansCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNonqualifiedPlansCorrect.MaxLength = 21
        Me.txtNonqualifiedPlansCorrect.Name = "txtNonqualifiedPlansCorrect"
        Me.txtNonqualifiedPlansCorrect.ReadOnly = True
        Me.txtNonqualifiedPlansCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonqualifiedPlansCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtNonqualifiedPlansCorrect.TabIndex = 352
        Me.txtNonqualifiedPlansCorrect.TabStop = False
        '
        'Panel43
        '
        Me.Panel43.BackColor = System.Drawing.Color.Transparent
        Me.Panel43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel43.Controls.Add(Me.Label113)
        Me.Panel43.Controls.Add(Me.Label114)
        Me.Panel43.Controls.Add(Me.txtSSwagesCorrect)
        Me.Panel43.Location = New System.Drawing.Point(236, 346)
        Me.Panel43.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(229, 40)
        Me.Panel43.TabIndex = 649
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label113.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label113.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label113.Location = New System.Drawing.Point(23, 1)
        Me.Label113.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label113.Size = New System.Drawing.Size(126, 15)
        Me.Label113.TabIndex = 397
        Me.Label113.Text = "Social security wages"
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label114.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label114.Location = New System.Drawing.Point(1, 1)
        Me.Label114.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label114.Size = New System.Drawing.Size(19, 17)
        Me.Label114.TabIndex = 599
        Me.Label114.Text = "3"
        '
        'Panel44
        '
        Me.Panel44.BackColor = System.Drawing.Color.Transparent
        Me.Panel44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel44.Controls.Add(Me.Label116)
        Me.Panel44.Controls.Add(Me.Label117)
        Me.Panel44.Location = New System.Drawing.Point(236, 385)
        Me.Panel44.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(229, 40)
        Me.Panel44.TabIndex = 650
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label116.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label116.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label116.Location = New System.Drawing.Point(23, 1)
        Me.Label116.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label116.Size = New System.Drawing.Size(144, 15)
        Me.Label116.TabIndex = 375
        Me.Label116.Text = "Medicare wages and tips"
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label117.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label117.Location = New System.Drawing.Point(1, 1)
        Me.Label117.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label117.Size = New System.Drawing.Size(17, 17)
        Me.Label117.TabIndex = 594
        Me.Label117.Text = "5"
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.Transparent
        Me.Panel45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel45.Controls.Add(Me.Label119)
        Me.Panel45.Controls.Add(Me.Label120)
        Me.Panel45.Location = New System.Drawing.Point(236, 306)
        Me.Panel45.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(229, 40)
        Me.Panel45.TabIndex = 655
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label119.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label119.Location = New System.Drawing.Point(23, 1)
        Me.Label119.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label119.Name = "Label119"
        Me.Label119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label119.Size = New System.Drawing.Size(188, 15)
        Me.Label119.TabIndex = 469
        Me.Label119.Text = "Wages, tips, other compensation"
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label120.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label120.Location = New System.Drawing.Point(1, 1)
        Me.Label120.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label120.Size = New System.Drawing.Size(19, 17)
        Me.Label120.TabIndex = 621
        Me.Label120.Text = "1"
        '
        'Panel46
        '
        Me.Panel46.BackColor = System.Drawing.Color.Transparent
        Me.Panel46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel46.Controls.Add(Me.Label121)
        Me.Panel46.Controls.Add(Me.Panel65)
        Me.Panel46.Location = New System.Drawing.Point(236, 464)
        Me.Panel46.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(229, 40)
        Me.Panel46.TabIndex = 652
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label121.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label121.Location = New System.Drawing.Point(1, 1)
        Me.Label121.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label121.Size = New System.Drawing.Size(17, 17)
        Me.Label121.TabIndex = 368
        Me.Label121.Text = "9"
        '
        'Panel65
        '
        Me.Panel65.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel65.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel65.Location = New System.Drawing.Point(0, -1)
        Me.Panel65.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(229, 41)
        Me.Panel65.TabIndex = 1504
        Me.Panel65.TabStop = True
        '
        'Panel47
        '
        Me.Panel47.BackColor = System.Drawing.Color.Transparent
        Me.Panel47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel47.Controls.Add(Me.Label122)
        Me.Panel47.Controls.Add(Me.txtSStipsCorrect)
        Me.Panel47.Controls.Add(Me.Label124)
        Me.Panel47.Location = New System.Drawing.Point(236, 425)
        Me.Panel47.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(229, 40)
        Me.Panel47.TabIndex = 651
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label122.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label122.Location = New System.Drawing.Point(1, 1)
        Me.Label122.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label122.Size = New System.Drawing.Size(17, 17)
        Me.Label122.TabIndex = 575
        Me.Label122.Text = "7"
        '
        'txtSStipsCorrect
        '
        Me.txtSStipsCorrect.AcceptsReturn = True
        Me.txtSStipsCorrect.BackColor = System.Drawing.Color.White
        Me.txtSStipsCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSStipsCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSStipsCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtSStipsCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSStipsCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtSStipsCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSStipsCorrect.MaxLength = 21
        Me.txtSStipsCorrect.Name = "txtSStipsCorrect"
        Me.txtSStipsCorrect.ReadOnly = True
        Me.txtSStipsCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSStipsCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtSStipsCorrect.TabIndex = 319
        Me.txtSStipsCorrect.TabStop = False
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label124.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label124.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label124.Location = New System.Drawing.Point(23, 1)
        Me.Label124.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label124.Size = New System.Drawing.Size(109, 15)
        Me.Label124.TabIndex = 377
        Me.Label124.Text = "Social security tips"
        '
        'Panel48
        '
        Me.Panel48.BackColor = System.Drawing.Color.Transparent
        Me.Panel48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel48.Controls.Add(Me.Label126)
        Me.Panel48.Controls.Add(Me.Label127)
        Me.Panel48.Controls.Add(Me.txtEinReported)
        Me.Panel48.Location = New System.Drawing.Point(236, 228)
        Me.Panel48.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(229, 40)
        Me.Panel48.TabIndex = 657
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label126.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label126.Location = New System.Drawing.Point(1, 1)
        Me.Label126.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label126.Size = New System.Drawing.Size(17, 17)
        Me.Label126.TabIndex = 476
        Me.Label126.Text = "h"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label127.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label127.Location = New System.Drawing.Point(20, 1)
        Me.Label127.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label127.Size = New System.Drawing.Size(186, 16)
        Me.Label127.TabIndex = 625
        Me.Label127.Text = "Employer’s originally reported Federal EIN"
        '
        'txtEinReported
        '
        Me.txtEinReported.AcceptsReturn = True
        Me.txtEinReported.BackColor = System.Drawing.Color.White
        Me.txtEinReported.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEinReported.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEinReported.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEinReported.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEinReported.Location = New System.Drawing.Point(24, 18)
        Me.txtEinReported.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEinReported.MaxLength = 10
        Me.txtEinReported.Name = "txtEinReported"
        Me.txtEinReported.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEinReported.Size = New System.Drawing.Size(173, 17)
        Me.txtEinReported.TabIndex = 624
        Me.txtEinReported.TabStop = False
        Me.txtEinReported.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel49
        '
        Me.Panel49.BackColor = System.Drawing.Color.Transparent
        Me.Panel49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel49.Controls.Add(Me.Label128)
        Me.Panel49.Controls.Add(Me.txtAmtLocalWagesCorrect)
        Me.Panel49.Controls.Add(Me.Label130)
        Me.Panel49.Location = New System.Drawing.Point(236, 622)
        Me.Panel49.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(229, 40)
        Me.Panel49.TabIndex = 660
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label128.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label128.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label128.Location = New System.Drawing.Point(23, 1)
        Me.Label128.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label128.Name = "Label128"
        Me.Label128.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label128.Size = New System.Drawing.Size(128, 15)
        Me.Label128.TabIndex = 581
        Me.Label128.Text = "Local wages, tips, etc."
        '
        'txtAmtLocalWagesCorrect
        '
        Me.txtAmtLocalWagesCorrect.AcceptsReturn = True
        Me.txtAmtLocalWagesCorrect.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalWagesCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalWagesCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalWagesCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalWagesCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalWagesCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtAmtLocalWagesCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtLocalWagesCorrect.MaxLength = 21
        Me.txtAmtLocalWagesCorrect.Name = "txtAmtLocalWagesCorrect"
        Me.txtAmtLocalWagesCorrect.ReadOnly = True
        Me.txtAmtLocalWagesCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalWagesCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtAmtLocalWagesCorrect.TabIndex = 580
        Me.txtAmtLocalWagesCorrect.TabStop = False
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label130.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label130.Location = New System.Drawing.Point(0, 1)
        Me.Label130.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label130.Name = "Label130"
        Me.Label130.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label130.Size = New System.Drawing.Size(23, 16)
        Me.Label130.TabIndex = 582
        Me.Label130.Text = "18"
        '
        'Panel50
        '
        Me.Panel50.BackColor = System.Drawing.Color.Transparent
        Me.Panel50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel50.Controls.Add(Me.Label131)
        Me.Panel50.Controls.Add(Me.Label133)
        Me.Panel50.Controls.Add(Me.txtAmtStateWagesCorrect)
        Me.Panel50.Location = New System.Drawing.Point(236, 582)
        Me.Panel50.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(229, 40)
        Me.Panel50.TabIndex = 659
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label131.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label131.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label131.Location = New System.Drawing.Point(23, 1)
        Me.Label131.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label131.Name = "Label131"
        Me.Label131.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label131.Size = New System.Drawing.Size(126, 15)
        Me.Label131.TabIndex = 577
        Me.Label131.Text = "State wages, tips, etc."
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label133.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(0, 1)
        Me.Label133.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label133.Size = New System.Drawing.Size(23, 16)
        Me.Label133.TabIndex = 578
        Me.Label133.Text = "16"
        '
        'txtAmtStateWagesCorrect
        '
        Me.txtAmtStateWagesCorrect.AcceptsReturn = True
        Me.txtAmtStateWagesCorrect.BackColor = System.Drawing.Color.White
        Me.txtAmtStateWagesCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtStateWagesCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtStateWagesCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtStateWagesCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtStateWagesCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtAmtStateWagesCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtStateWagesCorrect.MaxLength = 21
        Me.txtAmtStateWagesCorrect.Name = "txtAmtStateWagesCorrect"
        Me.txtAmtStateWagesCorrect.ReadOnly = True
        Me.txtAmtStateWagesCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtStateWagesCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtAmtStateWagesCorrect.TabIndex = 576
        Me.txtAmtStateWagesCorrect.TabStop = False
        '
        'Panel51
        '
        Me.Panel51.BackColor = System.Drawing.Color.Transparent
        Me.Panel51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel51.Controls.Add(Me.txtThirdPartyTaxCorrect)
        Me.Panel51.Controls.Add(Me.Label135)
        Me.Panel51.Controls.Add(Me.Label136)
        Me.Panel51.Location = New System.Drawing.Point(236, 543)
        Me.Panel51.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(229, 40)
        Me.Panel51.TabIndex = 658
        '
        'txtThirdPartyTaxCorrect
        '
        Me.txtThirdPartyTaxCorrect.AcceptsReturn = True
        Me.txtThirdPartyTaxCorrect.BackColor = System.Drawing.Color.White
        Me.txtThirdPartyTaxCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtThirdPartyTaxCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtThirdPartyTaxCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtThirdPartyTaxCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtThirdPartyTaxCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtThirdPartyTaxCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtThirdPartyTaxCorrect.MaxLength = 21
        Me.txtThirdPartyTaxCorrect.Name = "txtThirdPartyTaxCorrect"
        Me.txtThirdPartyTaxCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtThirdPartyTaxCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtThirdPartyTaxCorrect.TabIndex = 509
        Me.txtThirdPartyTaxCorrect.TabStop = False
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.Color.Transparent
        Me.Label135.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label135.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label135.Location = New System.Drawing.Point(21, 1)
        Me.Label135.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label135.Name = "Label135"
        Me.Label135.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label135.Size = New System.Drawing.Size(199, 16)
        Me.Label135.TabIndex = 509
        Me.Label135.Text = "Inc. tax w/h by third-party sick pay payer"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label136.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label136.Location = New System.Drawing.Point(0, 1)
        Me.Label136.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label136.Size = New System.Drawing.Size(23, 16)
        Me.Label136.TabIndex = 492
        Me.Label136.Text = "14"
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.Color.Transparent
        Me.Panel52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel52.Controls.Add(Me.Label91)
        Me.Panel52.Location = New System.Drawing.Point(464, 267)
        Me.Panel52.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(229, 40)
        Me.Panel52.TabIndex = 661
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label91.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold)
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(1, 5)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label91.Size = New System.Drawing.Size(225, 30)
        Me.Label91.TabIndex = 596
        Me.Label91.Text = "Total of amounts previously reported as shown on enclosed Forms W-2c."
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel53
        '
        Me.Panel53.BackColor = System.Drawing.Color.Transparent
        Me.Panel53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel53.Controls.Add(Me.Label93)
        Me.Panel53.Location = New System.Drawing.Point(692, 267)
        Me.Panel53.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(229, 40)
        Me.Panel53.TabIndex = 662
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label93.Font = New System.Drawing.Font("Arial", 7.2!, System.Drawing.FontStyle.Bold)
        Me.Label93.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label93.Location = New System.Drawing.Point(5, 5)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label93.Size = New System.Drawing.Size(216, 30)
        Me.Label93.TabIndex = 596
        Me.Label93.Text = "Total of corrected amounts as shown on enclosed Forms W-2c."
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel54
        '
        Me.Panel54.BackColor = System.Drawing.Color.Transparent
        Me.Panel54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel54.Controls.Add(Me.Label137)
        Me.Panel54.Controls.Add(Me.txtAmtLocalTaxCorrect)
        Me.Panel54.Controls.Add(Me.Label138)
        Me.Panel54.Location = New System.Drawing.Point(692, 622)
        Me.Panel54.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(229, 40)
        Me.Panel54.TabIndex = 671
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.Color.Transparent
        Me.Label137.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label137.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label137.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label137.Location = New System.Drawing.Point(23, 1)
        Me.Label137.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label137.Name = "Label137"
        Me.Label137.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label137.Size = New System.Drawing.Size(99, 15)
        Me.Label137.TabIndex = 585
        Me.Label137.Text = "Local income tax"
        '
        'txtAmtLocalTaxCorrect
        '
        Me.txtAmtLocalTaxCorrect.AcceptsReturn = True
        Me.txtAmtLocalTaxCorrect.BackColor = System.Drawing.Color.White
        Me.txtAmtLocalTaxCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtLocalTaxCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtLocalTaxCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtLocalTaxCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtLocalTaxCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtAmtLocalTaxCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtLocalTaxCorrect.MaxLength = 21
        Me.txtAmtLocalTaxCorrect.Name = "txtAmtLocalTaxCorrect"
        Me.txtAmtLocalTaxCorrect.ReadOnly = True
        Me.txtAmtLocalTaxCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtLocalTaxCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtAmtLocalTaxCorrect.TabIndex = 584
        Me.txtAmtLocalTaxCorrect.TabStop = False
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        Me.Label138.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label138.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label138.Location = New System.Drawing.Point(0, 1)
        Me.Label138.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label138.Name = "Label138"
        Me.Label138.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label138.Size = New System.Drawing.Size(23, 16)
        Me.Label138.TabIndex = 586
        Me.Label138.Text = "19"
        '
        'Panel55
        '
        Me.Panel55.BackColor = System.Drawing.Color.Transparent
        Me.Panel55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel55.Controls.Add(Me.Label140)
        Me.Panel55.Controls.Add(Me.Label142)
        Me.Panel55.Controls.Add(Me.txtAmtStateTaxCorrect)
        Me.Panel55.Location = New System.Drawing.Point(692, 582)
        Me.Panel55.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(229, 40)
        Me.Panel55.TabIndex = 672
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.Color.Transparent
        Me.Label140.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label140.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label140.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label140.Location = New System.Drawing.Point(23, 1)
        Me.Label140.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label140.Name = "Label140"
        Me.Label140.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label140.Size = New System.Drawing.Size(97, 15)
        Me.Label140.TabIndex = 577
        Me.Label140.Text = "State income tax"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label142.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label142.Location = New System.Drawing.Point(0, 1)
        Me.Label142.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label142.Name = "Label142"
        Me.Label142.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label142.Size = New System.Drawing.Size(23, 16)
        Me.Label142.TabIndex = 578
        Me.Label142.Text = "17"
        '
        'txtAmtStateTaxCorrect
        '
        Me.txtAmtStateTaxCorrect.AcceptsReturn = True
        Me.txtAmtStateTaxCorrect.BackColor = System.Drawing.Color.White
        Me.txtAmtStateTaxCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAmtStateTaxCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmtStateTaxCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtAmtStateTaxCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmtStateTaxCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtAmtStateTaxCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtStateTaxCorrect.MaxLength = 21
        Me.txtAmtStateTaxCorrect.Name = "txtAmtStateTaxCorrect"
        Me.txtAmtStateTaxCorrect.ReadOnly = True
        Me.txtAmtStateTaxCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmtStateTaxCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtAmtStateTaxCorrect.TabIndex = 576
        Me.txtAmtStateTaxCorrect.TabStop = False
        '
        'Panel56
        '
        Me.Panel56.BackColor = System.Drawing.Color.Transparent
        Me.Panel56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel56.Controls.Add(Me.Label145)
        Me.Panel56.Controls.Add(Me.txtDependentCareCorrect)
        Me.Panel56.Controls.Add(Me.Label144)
        Me.Panel56.Location = New System.Drawing.Point(692, 464)
        Me.Panel56.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(229, 40)
        Me.Panel56.TabIndex = 667
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label145.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label145.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label145.Location = New System.Drawing.Point(23, 1)
        Me.Label145.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label145.Name = "Label145"
        Me.Label145.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label145.Size = New System.Drawing.Size(142, 15)
        Me.Label145.TabIndex = 379
        Me.Label145.Text = "Dependent care benefits"
        '
        'txtDependentCareCorrect
        '
        Me.txtDependentCareCorrect.AcceptsReturn = True
        Me.txtDependentCareCorrect.BackColor = System.Drawing.Color.White
        Me.txtDependentCareCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDependentCareCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDependentCareCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtDependentCareCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDependentCareCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtDependentCareCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDependentCareCorrect.MaxLength = 21
        Me.txtDependentCareCorrect.Name = "txtDependentCareCorrect"
        Me.txtDependentCareCorrect.ReadOnly = True
        Me.txtDependentCareCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDependentCareCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtDependentCareCorrect.TabIndex = 507
        Me.txtDependentCareCorrect.TabStop = False
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.Color.Transparent
        Me.Label144.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label144.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label144.Location = New System.Drawing.Point(0, 1)
        Me.Label144.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label144.Name = "Label144"
        Me.Label144.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label144.Size = New System.Drawing.Size(23, 16)
        Me.Label144.TabIndex = 369
        Me.Label144.Text = "10"
        '
        'Panel57
        '
        Me.Panel57.BackColor = System.Drawing.Color.Transparent
        Me.Panel57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel57.Controls.Add(Me.txtDeferredCompCorrect)
        Me.Panel57.Controls.Add(Me.Label147)
        Me.Panel57.Controls.Add(Me.Label148)
        Me.Panel57.Location = New System.Drawing.Point(692, 503)
        Me.Panel57.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(229, 40)
        Me.Panel57.TabIndex = 668
        '
        'txtDeferredCompCorrect
        '
        Me.txtDeferredCompCorrect.AcceptsReturn = True
        Me.txtDeferredCompCorrect.BackColor = System.Drawing.Color.White
        Me.txtDeferredCompCorrect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeferredCompCorrect.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeferredCompCorrect.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtDeferredCompCorrect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeferredCompCorrect.Location = New System.Drawing.Point(24, 18)
        Me.txtDeferredCompCorrect.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeferredCompCorrect.MaxLength = 21
        Me.txtDeferredCompCorrect.Name = "txtDeferredCompCorrect"
        Me.txtDeferredCompCorrect.ReadOnly = True
        Me.txtDeferredCompCorrect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeferredCompCorrect.Size = New System.Drawing.Size(173, 17)
        Me.txtDeferredCompCorrect.TabIndex = 508
        Me.txtDeferredCompCorrect.TabStop = False
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.Color.Transparent
        Me.Label147.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label147.Font = New System.Drawing.Font("Arial", 6.75!)
        Me.Label147.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label147.Location = New System.Drawing.Point(29, 1)
        Me.Label147.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label147.Name = "Label147"
        Me.Label147.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label147.Size = New System.Drawing.Size(137, 15)
        Me.Label147.TabIndex = 427
        Me.Label147.Text = "Deferred compensation"
        '
        'Label148
        '
        Me.Label148.BackColor = System.Drawing.Color.Transparent
        Me.Label148.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label148.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label148.Location = New System.Drawing.Point(0, 1)
        Me.Label148.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label148.Name = "Label148"
        Me.Label148.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label148.Size = New System.Drawing.Size(35, 17)
        Me.Label148.TabIndex = 371
        Me.Label148.Text = "12a"
        '
        'Panel58
        '
        Me.Panel58.BackColor = System.Drawing.Color.Transparent
        Me.Panel58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel58.Controls.Add(Me.Label149)
        Me.Panel58.Controls.Add(Me.Panel67)
        Me.Panel58.Location = New System.Drawing.Point(692, 543)
        Me.Panel58.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(229, 40)
        Me.Panel58.TabIndex = 670
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.Color.Transparent
        Me.Label149.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label149.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label149.Location = New System.Drawing.Point(0, 1)
        Me.Label149.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label149.Name = "Label149"
        Me.Label149.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label149.Size = New System.Drawing.Size(32, 16)
        Me.Label149.TabIndex = 492
        Me.Label149.Text = "12b"
        '
        'Panel67
        '
        Me.Panel67.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel67.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel67.Location = New System.Drawing.Point(-1, -1)
        Me.Panel67.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(229, 40)
        Me.Panel67.TabIndex = 1505
        Me.Panel67.TabStop = True
        '
        'Panel59
        '
        Me.Panel59.BackColor = System.Drawing.Color.Transparent
        Me.Panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel59.Controls.Add(Me.Label150)
        Me.Panel59.Controls.Add(Me.txtFederalTaxCorrect)
        Me.Panel59.Controls.Add(Me.Label152)
        Me.Panel59.Location = New System.Drawing.Point(692, 306)
        Me.Panel59.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(229, 40)
        Me.Panel59.TabIndex = 669
        '
        'Label150
        '
        Me.Label150.BackColor = System.Drawing.Color.Transparent
        Me.Label150.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label150.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label150.Location = New System.Drawing.Point(1, 1)
        Me.Label150.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label150.Name = "Label150"
    End Sub

End Class
