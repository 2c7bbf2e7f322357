Partial Class IrsForm1099NecUc
    ''' <summary>A plain layout of Form 1099-NEC: payer and recipient on the left, boxes 1 to 4 in the middle, the state lines (5 to 7) and direct state filing on the right.</summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1099NecUc"
        Size = New Size(900, 690)
        ' Header
        chkIsCorrected = New CheckBox : Place(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        chkIsVoid = New CheckBox : Place(Me, chkIsVoid, "chkIsVoid", "VOID", 192, 2, 80, 22)
        lblInstruction = New Label : Place(Me, lblInstruction, "lblInstruction", "Instructions for Forms 1099-MISC and 1099-NEC", 280, 2, 300, 22)
        Panel1 = New Panel : Place(Me, Panel1, "Panel1", "", 4, 30, 292, 182)
        Label2 = New Label : Place(Panel1, Label2, "Label2", "PAYER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 4, 3, 282, 30)
        txtFilerEntityName1 = New TextBox : Place(Panel1, txtFilerEntityName1, "txtFilerEntityName1", "", 4, 35, 282, 20) : txtFilerEntityName1.ReadOnly = True
        txtFilerEntityName2 = New TextBox : Place(Panel1, txtFilerEntityName2, "txtFilerEntityName2", "", 4, 59, 282, 20) : txtFilerEntityName2.ReadOnly = True
        txtFilerAddressLine1 = New TextBox : Place(Panel1, txtFilerAddressLine1, "txtFilerAddressLine1", "", 4, 83, 282, 20) : txtFilerAddressLine1.ReadOnly = True
        txtFilerAddressLine2 = New TextBox : Place(Panel1, txtFilerAddressLine2, "txtFilerAddressLine2", "", 4, 107, 282, 20) : txtFilerAddressLine2.ReadOnly = True
        txtFilerAddressCityStateZip = New TextBox : Place(Panel1, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", "", 4, 131, 282, 20) : txtFilerAddressCityStateZip.ReadOnly = True
        txtFilerPhone = New TextBox : Place(Panel1, txtFilerPhone, "txtFilerPhone", "", 4, 155, 282, 20) : txtFilerPhone.ReadOnly = True
        Panel2 = New Panel : Place(Me, Panel2, "Panel2", "", 4, 212, 292, 48)
        Label3 = New Label : Place(Panel2, Label3, "Label3", "PAYER'S TIN", 4, 3, 282, 16)
        txtFilerFederalTaxId = New TextBox : Place(Panel2, txtFilerFederalTaxId, "txtFilerFederalTaxId", "", 4, 21, 282, 20) : txtFilerFederalTaxId.ReadOnly = True
        Panel3 = New Panel : Place(Me, Panel3, "Panel3", "", 4, 260, 292, 48)
        Label4 = New Label : Place(Panel3, Label4, "Label4", "RECIPIENT'S TIN", 4, 3, 282, 16)
        txtRecipientTaxId = New TextBox : Place(Panel3, txtRecipientTaxId, "txtRecipientTaxId", "", 4, 21, 282, 20) : txtRecipientTaxId.ReadOnly = True
        Panel4 = New Panel : Place(Me, Panel4, "Panel4", "", 4, 308, 292, 176)
        Label1 = New Label : Place(Panel4, Label1, "Label1", "RECIPIENT'S name (first, middle initial, last, suffix)", 4, 3, 282, 30)
        txtRecipientNameFirst = New TextBox : Place(Panel4, txtRecipientNameFirst, "txtRecipientNameFirst", "", 4, 35, 282, 20) : txtRecipientNameFirst.ReadOnly = True
        txtRecipientNameMiddleInitial = New TextBox : Place(Panel4, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", "", 4, 59, 282, 20) : txtRecipientNameMiddleInitial.ReadOnly = True
        txtRecipientNameLast = New TextBox : Place(Panel4, txtRecipientNameLast, "txtRecipientNameLast", "", 4, 83, 282, 20) : txtRecipientNameLast.ReadOnly = True
        txtRecipientNameSuffix = New TextBox : Place(Panel4, txtRecipientNameSuffix, "txtRecipientNameSuffix", "", 4, 107, 282, 20) : txtRecipientNameSuffix.ReadOnly = True
        Label6 = New Label : Place(Panel4, Label6, "Label6", "Company or second name line", 4, 131, 282, 16)
        txtCompanyName = New TextBox : Place(Panel4, txtCompanyName, "txtCompanyName", "", 4, 149, 282, 20) : txtCompanyName.ReadOnly = True
        Panel6 = New Panel : Place(Me, Panel6, "Panel6", "", 4, 484, 292, 72)
        Label12 = New Label : Place(Panel6, Label12, "Label12", "Street address (including apt. no.)", 4, 3, 282, 16)
        txtRecipientAddressLine1 = New TextBox : Place(Panel6, txtRecipientAddressLine1, "txtRecipientAddressLine1", "", 4, 21, 282, 20) : txtRecipientAddressLine1.ReadOnly = True
        txtRecipientAddressLine2 = New TextBox : Place(Panel6, txtRecipientAddressLine2, "txtRecipientAddressLine2", "", 4, 45, 282, 20) : txtRecipientAddressLine2.ReadOnly = True
        Panel7 = New Panel : Place(Me, Panel7, "Panel7", "", 304, 30, 292, 62)
        Label14 = New Label : Place(Panel7, Label14, "Label14", "City or town, state or province, country, and ZIP or foreign postal code", 4, 3, 282, 30)
        txtRecipientAddressCityStateCountryPostalCode = New TextBox : Place(Panel7, txtRecipientAddressCityStateCountryPostalCode, "txtRecipientAddressCityStateCountryPostalCode", "", 4, 35, 282, 20) : txtRecipientAddressCityStateCountryPostalCode.ReadOnly = True
        Panel8 = New Panel : Place(Me, Panel8, "Panel8", "", 304, 92, 292, 48)
        Label17 = New Label : Place(Panel8, Label17, "Label17", "Account number (see instructions)", 4, 3, 282, 16)
        txtAccountNumber = New TextBox : Place(Panel8, txtAccountNumber, "txtAccountNumber", "", 4, 21, 282, 20)
        Panel9 = New Panel : Place(Me, Panel9, "Panel9", "", 304, 140, 292, 48)
        Label19 = New Label : Place(Panel9, Label19, "Label19", "2nd TIN not.", 4, 3, 282, 16)
        chkIsSecondTaxIdNotice = New CheckBox : Place(Panel9, chkIsSecondTaxIdNotice, "chkIsSecondTaxIdNotice", "", 4, 21, 282, 20)
        Panel10 = New Panel : Place(Me, Panel10, "Panel10", "", 304, 188, 292, 120)
        Label22 = New Label : Place(Panel10, Label22, "Label22", "OMB No. 1545-0116", 4, 3, 282, 16)
        Label24 = New Label : Place(Panel10, Label24, "Label24", "Form 1099-NEC", 4, 21, 282, 16)
        Label30 = New Label : Place(Panel10, Label30, "Label30", "For calendar year 20", 4, 39, 282, 16)
        txtYear = New TextBox : Place(Panel10, txtYear, "txtYear", "", 4, 57, 282, 20) : txtYear.ReadOnly = True
        Label32 = New Label : Place(Panel10, Label32, "Label32", "Nonemployee Compensation", 4, 81, 282, 16)
        Label33 = New Label : Place(Panel10, Label33, "Label33", "Copy A For Internal Revenue Service Center", 4, 99, 282, 16)
        Panel11 = New Panel : Place(Me, Panel11, "Panel11", "", 304, 308, 292, 66)
        Label35 = New Label : Place(Panel11, Label35, "Label35", "1 Nonemployee compensation", 4, 3, 282, 16)
        Label36 = New Label : Place(Panel11, Label36, "Label36", "$", 4, 21, 282, 16)
        txtNonEmployeeCompensation = New TextBox : Place(Panel11, txtNonEmployeeCompensation, "txtNonEmployeeCompensation", "", 4, 39, 282, 20) : txtNonEmployeeCompensation.TextAlign = HorizontalAlignment.Right
        Panel13 = New Panel : Place(Me, Panel13, "Panel13", "", 304, 374, 292, 62)
        Label37 = New Label : Place(Panel13, Label37, "Label37", "2 Payer made direct sales totaling $5,000 or more of consumer products to recipient for resale", 4, 3, 282, 30)
        chkHasPayerMadeDirectSalesGt5000 = New CheckBox : Place(Panel13, chkHasPayerMadeDirectSalesGt5000, "chkHasPayerMadeDirectSalesGt5000", "", 4, 35, 282, 20)
        Panel15 = New Panel : Place(Me, Panel15, "Panel15", "", 304, 436, 292, 24)
        Label38 = New Label : Place(Panel15, Label38, "Label38", "3", 4, 3, 282, 16)
        Panel21 = New Panel : Place(Me, Panel21, "Panel21", "", 304, 460, 292, 66)
        Label39 = New Label : Place(Panel21, Label39, "Label39", "4 Federal income tax withheld", 4, 3, 282, 16)
        Label40 = New Label : Place(Panel21, Label40, "Label40", "$", 4, 21, 282, 16)
        txtFederalTaxWithheld = New TextBox : Place(Panel21, txtFederalTaxWithheld, "txtFederalTaxWithheld", "", 4, 39, 282, 20) : txtFederalTaxWithheld.TextAlign = HorizontalAlignment.Right
        Panel22 = New Panel : Place(Me, Panel22, "Panel22", "", 604, 30, 292, 108)
        Label41 = New Label : Place(Panel22, Label41, "Label41", "5 State tax withheld", 4, 3, 282, 16)
        Label42 = New Label : Place(Panel22, Label42, "Label42", "$", 4, 21, 282, 16)
        txtStateTaxWithheld1 = New TextBox : Place(Panel22, txtStateTaxWithheld1, "txtStateTaxWithheld1", "", 4, 39, 282, 20) : txtStateTaxWithheld1.TextAlign = HorizontalAlignment.Right
        Label43 = New Label : Place(Panel22, Label43, "Label43", "$", 4, 63, 282, 16)
        txtStateTaxWithheld2 = New TextBox : Place(Panel22, txtStateTaxWithheld2, "txtStateTaxWithheld2", "", 4, 81, 282, 20) : txtStateTaxWithheld2.TextAlign = HorizontalAlignment.Right
        Panel23 = New Panel : Place(Me, Panel23, "Panel23", "", 604, 138, 292, 120)
        Label44 = New Label : Place(Panel23, Label44, "Label44", "6 State/Payer's state no.", 4, 3, 282, 16)
        txtStateCode1 = New TextBox : Place(Panel23, txtStateCode1, "txtStateCode1", "", 4, 21, 282, 20)
        txtStateId1 = New TextBox : Place(Panel23, txtStateId1, "txtStateId1", "", 4, 45, 282, 20)
        txtStateCode2 = New TextBox : Place(Panel23, txtStateCode2, "txtStateCode2", "", 4, 69, 282, 20)
        txtStateId2 = New TextBox : Place(Panel23, txtStateId2, "txtStateId2", "", 4, 93, 282, 20)
        Panel24 = New Panel : Place(Me, Panel24, "Panel24", "", 604, 258, 292, 108)
        Label45 = New Label : Place(Panel24, Label45, "Label45", "7 State income", 4, 3, 282, 16)
        Label46 = New Label : Place(Panel24, Label46, "Label46", "$", 4, 21, 282, 16)
        txtStateIncome1 = New TextBox : Place(Panel24, txtStateIncome1, "txtStateIncome1", "", 4, 39, 282, 20) : txtStateIncome1.TextAlign = HorizontalAlignment.Right
        Label47 = New Label : Place(Panel24, Label47, "Label47", "$", 4, 63, 282, 16)
        txtStateIncome2 = New TextBox : Place(Panel24, txtStateIncome2, "txtStateIncome2", "", 4, 81, 282, 20) : txtStateIncome2.TextAlign = HorizontalAlignment.Right
        pnlFilingDirect = New Panel : Place(Me, pnlFilingDirect, "pnlFilingDirect", "", 604, 366, 292, 86)
        Label48 = New Label : Place(pnlFilingDirect, Label48, "Label48", "File with the state directly (Combined Federal/State Filing)", 4, 3, 282, 30)
        chkStateFiling1 = New CheckBox : Place(pnlFilingDirect, chkStateFiling1, "chkStateFiling1", "State 1", 4, 35, 282, 20)
        chkStateFiling2 = New CheckBox : Place(pnlFilingDirect, chkStateFiling2, "chkStateFiling2", "State 2", 4, 59, 282, 20)
        Panel25 = New Panel : Place(Me, Panel25, "Panel25", "", 604, 452, 292, 38)
        Label49 = New Label : Place(Panel25, Label49, "Label49", "Department of the Treasury - Internal Revenue Service", 4, 3, 282, 30)
        lblEfileMsg = New Label : Place(Me, lblEfileMsg, "lblEfileMsg", "", 4, 604, 880, 16)
        lbNotice = New Label : Place(Me, lbNotice, "lbNotice", "", 4, 622, 880, 30)
        lblClientId = New Label : Place(Me, lblClientId, "lblClientId", "", 4, 654, 880, 14) : lblClientId.Visible = False
        lbId = New Label : Place(Me, lbId, "lbId", "", 4, 670, 880, 14) : lbId.Visible = False
        ' Declared by the form's pieces with no place on this layout: created, named and hidden
        Label24_9 = New Label With {.Name = "Label24_9", .Visible = False} : Controls.Add(Label24_9)
        Label24_11 = New Label With {.Name = "Label24_11", .Visible = False} : Controls.Add(Label24_11)
        Label52 = New Label With {.Name = "Label52", .Visible = False} : Controls.Add(Label52)
        Label24_8 = New Label With {.Name = "Label24_8", .Visible = False} : Controls.Add(Label24_8)
        Label24_14 = New Label With {.Name = "Label24_14", .Visible = False} : Controls.Add(Label24_14)
        Label24_13 = New Label With {.Name = "Label24_13", .Visible = False} : Controls.Add(Label24_13)
        Label50 = New Label With {.Name = "Label50", .Visible = False} : Controls.Add(Label50)
        Label53 = New Label With {.Name = "Label53", .Visible = False} : Controls.Add(Label53)
        Label59 = New Label With {.Name = "Label59", .Visible = False} : Controls.Add(Label59)
        Label60 = New Label With {.Name = "Label60", .Visible = False} : Controls.Add(Label60)
        Label61 = New Label With {.Name = "Label61", .Visible = False} : Controls.Add(Label61)
        Label24_12 = New Label With {.Name = "Label24_12", .Visible = False} : Controls.Add(Label24_12)
        PnlVertical3 = New Panel With {.Name = "PnlVertical3", .Visible = False} : Controls.Add(PnlVertical3)
        Panel28 = New Panel With {.Name = "Panel28", .Visible = False} : Controls.Add(Panel28)
        ResumeLayout(False)
    End Sub

End Class
