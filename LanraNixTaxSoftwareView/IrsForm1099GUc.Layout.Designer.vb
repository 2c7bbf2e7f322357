Partial Class IrsForm1099GUc
    ''' <summary>A plain layout of Form 1099-G: payer and recipient on the left, boxes 1 to 9 in the middle and right columns, the state lines (10a to 11) below them.</summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1099GUc"
        Size = New Size(900, 700)
        ' Header
        chkIsCorrected = New CheckBox : Place(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        chkIsVoid = New CheckBox : Place(Me, chkIsVoid, "chkIsVoid", "VOID", 192, 2, 80, 22)
        lblInstruction = New Label : Place(Me, lblInstruction, "lblInstruction", "Instructions for Form 1099-G", 280, 2, 300, 22)
        Panel1 = New Panel : Place(Me, Panel1, "Panel1", "", 4, 30, 292, 158)
        Label1 = New Label : Place(Panel1, Label1, "Label1", "PAYER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 4, 3, 282, 30)
        txtFilerName = New TextBox : Place(Panel1, txtFilerName, "txtFilerName", "", 4, 35, 282, 20) : txtFilerName.ReadOnly = True
        txtFilerAddressLine1 = New TextBox : Place(Panel1, txtFilerAddressLine1, "txtFilerAddressLine1", "", 4, 59, 282, 20) : txtFilerAddressLine1.ReadOnly = True
        txtFilerAddressLine2 = New TextBox : Place(Panel1, txtFilerAddressLine2, "txtFilerAddressLine2", "", 4, 83, 282, 20) : txtFilerAddressLine2.ReadOnly = True
        txtFilerAddressCityStateZip = New TextBox : Place(Panel1, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", "", 4, 107, 282, 20) : txtFilerAddressCityStateZip.ReadOnly = True
        txtFilerPhone = New TextBox : Place(Panel1, txtFilerPhone, "txtFilerPhone", "", 4, 131, 282, 20) : txtFilerPhone.ReadOnly = True
        Panel2 = New Panel : Place(Me, Panel2, "Panel2", "", 4, 188, 292, 48)
        Label2 = New Label : Place(Panel2, Label2, "Label2", "PAYER'S TIN", 4, 3, 282, 16)
        txtFederalNum = New TextBox : Place(Panel2, txtFederalNum, "txtFederalNum", "", 4, 21, 282, 20) : txtFederalNum.ReadOnly = True
        Panel3 = New Panel : Place(Me, Panel3, "Panel3", "", 4, 236, 292, 48)
        Label3 = New Label : Place(Panel3, Label3, "Label3", "RECIPIENT'S TIN", 4, 3, 282, 16)
        txtTaxpayerNo = New TextBox : Place(Panel3, txtTaxpayerNo, "txtTaxpayerNo", "", 4, 21, 282, 20) : txtTaxpayerNo.ReadOnly = True
        Panel4 = New Panel : Place(Me, Panel4, "Panel4", "", 4, 284, 292, 176)
        Label4 = New Label : Place(Panel4, Label4, "Label4", "RECIPIENT'S name (first, middle initial, last, suffix)", 4, 3, 282, 30)
        txtRecipientNameFirst = New TextBox : Place(Panel4, txtRecipientNameFirst, "txtRecipientNameFirst", "", 4, 35, 282, 20) : txtRecipientNameFirst.ReadOnly = True
        txtRecipientNameMiddleInitial = New TextBox : Place(Panel4, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", "", 4, 59, 282, 20) : txtRecipientNameMiddleInitial.ReadOnly = True
        txtRecipientNameLast = New TextBox : Place(Panel4, txtRecipientNameLast, "txtRecipientNameLast", "", 4, 83, 282, 20) : txtRecipientNameLast.ReadOnly = True
        txtRecipientNameSuffix = New TextBox : Place(Panel4, txtRecipientNameSuffix, "txtRecipientNameSuffix", "", 4, 107, 282, 20) : txtRecipientNameSuffix.ReadOnly = True
        Label5 = New Label : Place(Panel4, Label5, "Label5", "Company or second name line", 4, 131, 282, 16)
        txtCompanyName = New TextBox : Place(Panel4, txtCompanyName, "txtCompanyName", "", 4, 149, 282, 20) : txtCompanyName.ReadOnly = True
        Panel5 = New Panel : Place(Me, Panel5, "Panel5", "", 4, 460, 292, 72)
        Label6 = New Label : Place(Panel5, Label6, "Label6", "Street address (including apt. no.)", 4, 3, 282, 16)
        txtRecipientAddressLine1 = New TextBox : Place(Panel5, txtRecipientAddressLine1, "txtRecipientAddressLine1", "", 4, 21, 282, 20) : txtRecipientAddressLine1.ReadOnly = True
        txtRecipientAddressLine2 = New TextBox : Place(Panel5, txtRecipientAddressLine2, "txtRecipientAddressLine2", "", 4, 45, 282, 20) : txtRecipientAddressLine2.ReadOnly = True
        Panel6 = New Panel : Place(Me, Panel6, "Panel6", "", 4, 532, 292, 62)
        Label7 = New Label : Place(Panel6, Label7, "Label7", "City or town, state or province, country, and ZIP or foreign postal code", 4, 3, 282, 30)
        txtRecipientAddressCityStateZip = New TextBox : Place(Panel6, txtRecipientAddressCityStateZip, "txtRecipientAddressCityStateZip", "", 4, 35, 282, 20) : txtRecipientAddressCityStateZip.ReadOnly = True
        Panel7 = New Panel : Place(Me, Panel7, "Panel7", "", 304, 30, 292, 72)
        Label8 = New Label : Place(Panel7, Label8, "Label8", "Account number (see instructions)", 4, 3, 282, 16)
        txtAccountNumber = New TextBox : Place(Panel7, txtAccountNumber, "txtAccountNumber", "", 4, 21, 282, 20)
        chkIsSecondTaxIdNotice = New CheckBox : Place(Panel7, chkIsSecondTaxIdNotice, "chkIsSecondTaxIdNotice", "2nd TIN not.", 4, 45, 282, 20)
        Panel8 = New Panel : Place(Me, Panel8, "Panel8", "", 304, 102, 292, 120)
        Label9 = New Label : Place(Panel8, Label9, "Label9", "OMB No. 1545-0120", 4, 3, 282, 16)
        Label10 = New Label : Place(Panel8, Label10, "Label10", "Form 1099-G", 4, 21, 282, 16)
        Label11 = New Label : Place(Panel8, Label11, "Label11", "For calendar year 20", 4, 39, 282, 16)
        txtYear = New TextBox : Place(Panel8, txtYear, "txtYear", "", 4, 57, 282, 20) : txtYear.ReadOnly = True
        Label12 = New Label : Place(Panel8, Label12, "Label12", "Certain Government Payments", 4, 81, 282, 16)
        Label13 = New Label : Place(Panel8, Label13, "Label13", "Copy A For Internal Revenue Service Center", 4, 99, 282, 16)
        Panel9 = New Panel : Place(Me, Panel9, "Panel9", "", 304, 222, 292, 48)
        Label14 = New Label : Place(Panel9, Label14, "Label14", "1 Unemployment compensation", 4, 3, 282, 16)
        txtAmtUnemployment = New TextBox : Place(Panel9, txtAmtUnemployment, "txtAmtUnemployment", "", 4, 21, 282, 20) : txtAmtUnemployment.TextAlign = HorizontalAlignment.Right
        Panel10 = New Panel : Place(Me, Panel10, "Panel10", "", 304, 270, 292, 62)
        Label15 = New Label : Place(Panel10, Label15, "Label15", "2 State or local income tax refunds, credits, or offsets", 4, 3, 282, 30)
        txtAmtStateRefunds = New TextBox : Place(Panel10, txtAmtStateRefunds, "txtAmtStateRefunds", "", 4, 35, 282, 20) : txtAmtStateRefunds.TextAlign = HorizontalAlignment.Right
        Panel11 = New Panel : Place(Me, Panel11, "Panel11", "", 304, 332, 292, 48)
        Label16 = New Label : Place(Panel11, Label16, "Label16", "3 Box 2 amount is for tax year", 4, 3, 282, 16)
        txtBox2TaxYear = New TextBox : Place(Panel11, txtBox2TaxYear, "txtBox2TaxYear", "", 4, 21, 282, 20)
        Panel12 = New Panel : Place(Me, Panel12, "Panel12", "", 304, 380, 292, 48)
        Label17 = New Label : Place(Panel12, Label17, "Label17", "4 Federal income tax withheld", 4, 3, 282, 16)
        txtAmtFederalTax = New TextBox : Place(Panel12, txtAmtFederalTax, "txtAmtFederalTax", "", 4, 21, 282, 20) : txtAmtFederalTax.TextAlign = HorizontalAlignment.Right
        Panel13 = New Panel : Place(Me, Panel13, "Panel13", "", 304, 428, 292, 48)
        Label18 = New Label : Place(Panel13, Label18, "Label18", "5 RTAA payments", 4, 3, 282, 16)
        txtAmtRTAA = New TextBox : Place(Panel13, txtAmtRTAA, "txtAmtRTAA", "", 4, 21, 282, 20) : txtAmtRTAA.TextAlign = HorizontalAlignment.Right
        Panel14 = New Panel : Place(Me, Panel14, "Panel14", "", 304, 476, 292, 48)
        Label20 = New Label : Place(Panel14, Label20, "Label20", "6 Taxable grants", 4, 3, 282, 16)
        txtAmtGrants = New TextBox : Place(Panel14, txtAmtGrants, "txtAmtGrants", "", 4, 21, 282, 20) : txtAmtGrants.TextAlign = HorizontalAlignment.Right
        Panel18 = New Panel : Place(Me, Panel18, "Panel18", "", 304, 524, 292, 48)
        Label21 = New Label : Place(Panel18, Label21, "Label21", "7 Agriculture payments", 4, 3, 282, 16)
        txtAmtAgriculture = New TextBox : Place(Panel18, txtAmtAgriculture, "txtAmtAgriculture", "", 4, 21, 282, 20) : txtAmtAgriculture.TextAlign = HorizontalAlignment.Right
        Panel19 = New Panel : Place(Me, Panel19, "Panel19", "", 304, 572, 292, 62)
        Label22 = New Label : Place(Panel19, Label22, "Label22", "8 If checked, box 2 is trade or business income", 4, 3, 282, 30)
        chkIsTradeIncome = New CheckBox : Place(Panel19, chkIsTradeIncome, "chkIsTradeIncome", "", 4, 35, 282, 20)
        Panel24 = New Panel : Place(Me, Panel24, "Panel24", "", 604, 30, 292, 48)
        Label23 = New Label : Place(Panel24, Label23, "Label23", "9 Market gain", 4, 3, 282, 16)
        txtAmtMarketGain = New TextBox : Place(Panel24, txtAmtMarketGain, "txtAmtMarketGain", "", 4, 21, 282, 20) : txtAmtMarketGain.TextAlign = HorizontalAlignment.Right
        Panel25 = New Panel : Place(Me, Panel25, "Panel25", "", 604, 78, 292, 72)
        Label25 = New Label : Place(Panel25, Label25, "Label25", "10a State", 4, 3, 282, 16)
        txtState1 = New TextBox : Place(Panel25, txtState1, "txtState1", "", 4, 21, 282, 20)
        txtState2 = New TextBox : Place(Panel25, txtState2, "txtState2", "", 4, 45, 282, 20)
        Panel26 = New Panel : Place(Me, Panel26, "Panel26", "", 604, 150, 292, 72)
        Label29 = New Label : Place(Panel26, Label29, "Label29", "10b State identification no.", 4, 3, 282, 16)
        txtStateIDNo1 = New TextBox : Place(Panel26, txtStateIDNo1, "txtStateIDNo1", "", 4, 21, 282, 20)
        txtStateIDNo2 = New TextBox : Place(Panel26, txtStateIDNo2, "txtStateIDNo2", "", 4, 45, 282, 20)
        Panel27 = New Panel : Place(Me, Panel27, "Panel27", "", 604, 222, 292, 72)
        Label30 = New Label : Place(Panel27, Label30, "Label30", "11 State income tax withheld", 4, 3, 282, 16)
        txtStateTaxWithheld1 = New TextBox : Place(Panel27, txtStateTaxWithheld1, "txtStateTaxWithheld1", "", 4, 21, 282, 20) : txtStateTaxWithheld1.TextAlign = HorizontalAlignment.Right
        txtStateTaxWithheld2 = New TextBox : Place(Panel27, txtStateTaxWithheld2, "txtStateTaxWithheld2", "", 4, 45, 282, 20) : txtStateTaxWithheld2.TextAlign = HorizontalAlignment.Right
        lbNotice = New Label : Place(Me, lbNotice, "lbNotice", "", 4, 664, 880, 30)
        ' Declared by the form's pieces with no place on this layout: created, named and hidden
        Label24 = New Label With {.Name = "Label24", .Visible = False} : Controls.Add(Label24)
        Label73 = New Label With {.Name = "Label73", .Visible = False} : Controls.Add(Label73)
        Label72 = New Label With {.Name = "Label72", .Visible = False} : Controls.Add(Label72)
        Label70 = New Label With {.Name = "Label70", .Visible = False} : Controls.Add(Label70)
        Label71 = New Label With {.Name = "Label71", .Visible = False} : Controls.Add(Label71)
        Label66 = New Label With {.Name = "Label66", .Visible = False} : Controls.Add(Label66)
        Label69 = New Label With {.Name = "Label69", .Visible = False} : Controls.Add(Label69)
        Label67 = New Label With {.Name = "Label67", .Visible = False} : Controls.Add(Label67)
        Label68 = New Label With {.Name = "Label68", .Visible = False} : Controls.Add(Label68)
        Label37 = New Label With {.Name = "Label37", .Visible = False} : Controls.Add(Label37)
        Label42 = New Label With {.Name = "Label42", .Visible = False} : Controls.Add(Label42)
        Label39 = New Label With {.Name = "Label39", .Visible = False} : Controls.Add(Label39)
        Label47 = New Label With {.Name = "Label47", .Visible = False} : Controls.Add(Label47)
        Label43 = New Label With {.Name = "Label43", .Visible = False} : Controls.Add(Label43)
        Label32 = New Label With {.Name = "Label32", .Visible = False} : Controls.Add(Label32)
        Label46 = New Label With {.Name = "Label46", .Visible = False} : Controls.Add(Label46)
        Label45 = New Label With {.Name = "Label45", .Visible = False} : Controls.Add(Label45)
        Label41 = New Label With {.Name = "Label41", .Visible = False} : Controls.Add(Label41)
        Label59 = New Label With {.Name = "Label59", .Visible = False} : Controls.Add(Label59)
        Label40 = New Label With {.Name = "Label40", .Visible = False} : Controls.Add(Label40)
        Label38 = New Label With {.Name = "Label38", .Visible = False} : Controls.Add(Label38)
        Label57 = New Label With {.Name = "Label57", .Visible = False} : Controls.Add(Label57)
        Label24_17 = New Label With {.Name = "Label24_17", .Visible = False} : Controls.Add(Label24_17)
        Label33 = New Label With {.Name = "Label33", .Visible = False} : Controls.Add(Label33)
        Label24_8 = New Label With {.Name = "Label24_8", .Visible = False} : Controls.Add(Label24_8)
        Label24_12 = New Label With {.Name = "Label24_12", .Visible = False} : Controls.Add(Label24_12)
        Label24_0 = New Label With {.Name = "Label24_0", .Visible = False} : Controls.Add(Label24_0)
        Label36 = New Label With {.Name = "Label36", .Visible = False} : Controls.Add(Label36)
        plDivider = New Panel With {.Name = "plDivider", .Visible = False} : Controls.Add(plDivider)
        ResumeLayout(False)
    End Sub

End Class
