Partial Class IrsForm1099MiscUc
    ''' <summary>A plain layout of Form 1099-MISC: payer and recipient on the left, boxes 1 to 15 in the middle and right columns, the state lines (16 to 18) and direct state filing below them.</summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1099MiscUc"
        Size = New Size(900, 790)
        ' Header
        chkIsCorrected = New CheckBox : Place(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        chkIsVoid = New CheckBox : Place(Me, chkIsVoid, "chkIsVoid", "VOID", 192, 2, 80, 22)
        lblInstruction = New Label : Place(Me, lblInstruction, "lblInstruction", "Instructions for Forms 1099-MISC and 1099-NEC", 280, 2, 300, 22)
        Panel1 = New Panel : Place(Me, Panel1, "Panel1", "", 4, 30, 292, 182)
        Label1 = New Label : Place(Panel1, Label1, "Label1", "PAYER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 4, 3, 282, 30)
        txtFilerEntityName1 = New TextBox : Place(Panel1, txtFilerEntityName1, "txtFilerEntityName1", "", 4, 35, 282, 20) : txtFilerEntityName1.ReadOnly = True
        txtFilerEntityName2 = New TextBox : Place(Panel1, txtFilerEntityName2, "txtFilerEntityName2", "", 4, 59, 282, 20) : txtFilerEntityName2.ReadOnly = True
        txtFilerAddressLine1 = New TextBox : Place(Panel1, txtFilerAddressLine1, "txtFilerAddressLine1", "", 4, 83, 282, 20) : txtFilerAddressLine1.ReadOnly = True
        txtFilerAddressLine2 = New TextBox : Place(Panel1, txtFilerAddressLine2, "txtFilerAddressLine2", "", 4, 107, 282, 20) : txtFilerAddressLine2.ReadOnly = True
        txtFilerAddressCityStateZip = New TextBox : Place(Panel1, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", "", 4, 131, 282, 20) : txtFilerAddressCityStateZip.ReadOnly = True
        txtFilerPhone = New TextBox : Place(Panel1, txtFilerPhone, "txtFilerPhone", "", 4, 155, 282, 20) : txtFilerPhone.ReadOnly = True
        Panel2 = New Panel : Place(Me, Panel2, "Panel2", "", 4, 212, 292, 48)
        Label2 = New Label : Place(Panel2, Label2, "Label2", "PAYER'S TIN", 4, 3, 282, 16)
        txtFilerFederalTaxId = New TextBox : Place(Panel2, txtFilerFederalTaxId, "txtFilerFederalTaxId", "", 4, 21, 282, 20) : txtFilerFederalTaxId.ReadOnly = True
        Panel3 = New Panel : Place(Me, Panel3, "Panel3", "", 4, 260, 292, 48)
        Label3 = New Label : Place(Panel3, Label3, "Label3", "RECIPIENT'S TIN", 4, 3, 282, 16)
        txtRecipientTaxId = New TextBox : Place(Panel3, txtRecipientTaxId, "txtRecipientTaxId", "", 4, 21, 282, 20) : txtRecipientTaxId.ReadOnly = True
        Panel4 = New Panel : Place(Me, Panel4, "Panel4", "", 4, 308, 292, 176)
        Label4 = New Label : Place(Panel4, Label4, "Label4", "RECIPIENT'S name (first, middle initial, last, suffix)", 4, 3, 282, 30)
        txtRecipientNameFirst = New TextBox : Place(Panel4, txtRecipientNameFirst, "txtRecipientNameFirst", "", 4, 35, 282, 20) : txtRecipientNameFirst.ReadOnly = True
        txtRecipientNameMiddleInitial = New TextBox : Place(Panel4, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", "", 4, 59, 282, 20) : txtRecipientNameMiddleInitial.ReadOnly = True
        txtRecipientNameLast = New TextBox : Place(Panel4, txtRecipientNameLast, "txtRecipientNameLast", "", 4, 83, 282, 20) : txtRecipientNameLast.ReadOnly = True
        txtRecipientNameSuffix = New TextBox : Place(Panel4, txtRecipientNameSuffix, "txtRecipientNameSuffix", "", 4, 107, 282, 20) : txtRecipientNameSuffix.ReadOnly = True
        Label5 = New Label : Place(Panel4, Label5, "Label5", "Company or second name line", 4, 131, 282, 16)
        txtCompanyName = New TextBox : Place(Panel4, txtCompanyName, "txtCompanyName", "", 4, 149, 282, 20) : txtCompanyName.ReadOnly = True
        Panel5 = New Panel : Place(Me, Panel5, "Panel5", "", 4, 484, 292, 72)
        Label6 = New Label : Place(Panel5, Label6, "Label6", "Street address (including apt. no.)", 4, 3, 282, 16)
        txtRecipientAddressLine1 = New TextBox : Place(Panel5, txtRecipientAddressLine1, "txtRecipientAddressLine1", "", 4, 21, 282, 20) : txtRecipientAddressLine1.ReadOnly = True
        txtRecipientAddressLine2 = New TextBox : Place(Panel5, txtRecipientAddressLine2, "txtRecipientAddressLine2", "", 4, 45, 282, 20) : txtRecipientAddressLine2.ReadOnly = True
        Panel6 = New Panel : Place(Me, Panel6, "Panel6", "", 4, 556, 292, 62)
        Label7 = New Label : Place(Panel6, Label7, "Label7", "City or town, state or province, country, and ZIP or foreign postal code", 4, 3, 282, 30)
        txtRecipientAddressCityStateCountryPostalCode = New TextBox : Place(Panel6, txtRecipientAddressCityStateCountryPostalCode, "txtRecipientAddressCityStateCountryPostalCode", "", 4, 35, 282, 20) : txtRecipientAddressCityStateCountryPostalCode.ReadOnly = True
        Panel7 = New Panel : Place(Me, Panel7, "Panel7", "", 304, 30, 292, 96)
        Label8 = New Label : Place(Panel7, Label8, "Label8", "Account number (see instructions)", 4, 3, 282, 16)
        txtAccountNumber = New TextBox : Place(Panel7, txtAccountNumber, "txtAccountNumber", "", 4, 21, 282, 20)
        chkIsSecondTaxIdNotice = New CheckBox : Place(Panel7, chkIsSecondTaxIdNotice, "chkIsSecondTaxIdNotice", "2nd TIN not.", 4, 45, 282, 20)
        chkIsFatcaFilingRequirement = New CheckBox : Place(Panel7, chkIsFatcaFilingRequirement, "chkIsFatcaFilingRequirement", "13 FATCA filing requirement", 4, 69, 282, 20)
        Panel8 = New Panel : Place(Me, Panel8, "Panel8", "", 304, 126, 292, 120)
        Label9 = New Label : Place(Panel8, Label9, "Label9", "OMB No. 1545-0115", 4, 3, 282, 16)
        Label10 = New Label : Place(Panel8, Label10, "Label10", "Form 1099-MISC", 4, 21, 282, 16)
        Label11 = New Label : Place(Panel8, Label11, "Label11", "For calendar year 20", 4, 39, 282, 16)
        txtYear = New TextBox : Place(Panel8, txtYear, "txtYear", "", 4, 57, 282, 20) : txtYear.ReadOnly = True
        Label12 = New Label : Place(Panel8, Label12, "Label12", "Miscellaneous Information", 4, 81, 282, 16)
        Label13 = New Label : Place(Panel8, Label13, "Label13", "Copy A For Internal Revenue Service Center", 4, 99, 282, 16)
        Panel9 = New Panel : Place(Me, Panel9, "Panel9", "", 304, 246, 292, 48)
        Label14 = New Label : Place(Panel9, Label14, "Label14", "1 Rents", 4, 3, 282, 16)
        txtRents = New TextBox : Place(Panel9, txtRents, "txtRents", "", 4, 21, 282, 20) : txtRents.TextAlign = HorizontalAlignment.Right
        Panel10 = New Panel : Place(Me, Panel10, "Panel10", "", 304, 294, 292, 48)
        Label15 = New Label : Place(Panel10, Label15, "Label15", "2 Royalties", 4, 3, 282, 16)
        txtRoyalties = New TextBox : Place(Panel10, txtRoyalties, "txtRoyalties", "", 4, 21, 282, 20) : txtRoyalties.TextAlign = HorizontalAlignment.Right
        Panel11 = New Panel : Place(Me, Panel11, "Panel11", "", 304, 342, 292, 48)
        Label16 = New Label : Place(Panel11, Label16, "Label16", "3 Other income", 4, 3, 282, 16)
        txtOtherIncome = New TextBox : Place(Panel11, txtOtherIncome, "txtOtherIncome", "", 4, 21, 282, 20) : txtOtherIncome.TextAlign = HorizontalAlignment.Right
        Panel12 = New Panel : Place(Me, Panel12, "Panel12", "", 304, 390, 292, 48)
        Label17 = New Label : Place(Panel12, Label17, "Label17", "4 Federal income tax withheld", 4, 3, 282, 16)
        txtFederalTaxWithheld = New TextBox : Place(Panel12, txtFederalTaxWithheld, "txtFederalTaxWithheld", "", 4, 21, 282, 20) : txtFederalTaxWithheld.TextAlign = HorizontalAlignment.Right
        Panel13 = New Panel : Place(Me, Panel13, "Panel13", "", 304, 438, 292, 48)
        Label18 = New Label : Place(Panel13, Label18, "Label18", "5 Fishing boat proceeds", 4, 3, 282, 16)
        txtFishingBoatProceeds = New TextBox : Place(Panel13, txtFishingBoatProceeds, "txtFishingBoatProceeds", "", 4, 21, 282, 20) : txtFishingBoatProceeds.TextAlign = HorizontalAlignment.Right
        Panel14 = New Panel : Place(Me, Panel14, "Panel14", "", 304, 486, 292, 48)
        Label19 = New Label : Place(Panel14, Label19, "Label19", "6 Medical and health care payments", 4, 3, 282, 16)
        txtPmtMedicalAndHealthCare = New TextBox : Place(Panel14, txtPmtMedicalAndHealthCare, "txtPmtMedicalAndHealthCare", "", 4, 21, 282, 20) : txtPmtMedicalAndHealthCare.TextAlign = HorizontalAlignment.Right
        Panel15 = New Panel : Place(Me, Panel15, "Panel15", "", 304, 534, 292, 62)
        Label20 = New Label : Place(Panel15, Label20, "Label20", "7 Payer made direct sales totaling $5,000 or more of consumer products to recipient for resale", 4, 3, 282, 30)
        chkHasPayerMadeDirectSalesGt5000 = New CheckBox : Place(Panel15, chkHasPayerMadeDirectSalesGt5000, "chkHasPayerMadeDirectSalesGt5000", "", 4, 35, 282, 20)
        Panel16 = New Panel : Place(Me, Panel16, "Panel16", "", 304, 596, 292, 62)
        Label21 = New Label : Place(Panel16, Label21, "Label21", "8 Substitute payments in lieu of dividends or interest", 4, 3, 282, 30)
        txtPmtSubstituteInLieuOfDivOrInt = New TextBox : Place(Panel16, txtPmtSubstituteInLieuOfDivOrInt, "txtPmtSubstituteInLieuOfDivOrInt", "", 4, 35, 282, 20) : txtPmtSubstituteInLieuOfDivOrInt.TextAlign = HorizontalAlignment.Right
        Panel17 = New Panel : Place(Me, Panel17, "Panel17", "", 604, 30, 292, 48)
        Label22 = New Label : Place(Panel17, Label22, "Label22", "9 Crop insurance proceeds", 4, 3, 282, 16)
        txtCropInsuranceProceeds = New TextBox : Place(Panel17, txtCropInsuranceProceeds, "txtCropInsuranceProceeds", "", 4, 21, 282, 20) : txtCropInsuranceProceeds.TextAlign = HorizontalAlignment.Right
        Panel18 = New Panel : Place(Me, Panel18, "Panel18", "", 604, 78, 292, 48)
        Label23 = New Label : Place(Panel18, Label23, "Label23", "10 Gross proceeds paid to an attorney", 4, 3, 282, 16)
        txtPmtGrossProceedsToAttorney = New TextBox : Place(Panel18, txtPmtGrossProceedsToAttorney, "txtPmtGrossProceedsToAttorney", "", 4, 21, 282, 20) : txtPmtGrossProceedsToAttorney.TextAlign = HorizontalAlignment.Right
        Panel19 = New Panel : Place(Me, Panel19, "Panel19", "", 604, 126, 292, 48)
        Label25 = New Label : Place(Panel19, Label25, "Label25", "11 Fish purchased for resale", 4, 3, 282, 16)
        txtFishPurchased = New TextBox : Place(Panel19, txtFishPurchased, "txtFishPurchased", "", 4, 21, 282, 20) : txtFishPurchased.TextAlign = HorizontalAlignment.Right
        Panel20 = New Panel : Place(Me, Panel20, "Panel20", "", 604, 174, 292, 48)
        Label26 = New Label : Place(Panel20, Label26, "Label26", "12 Section 409A deferrals", 4, 3, 282, 16)
        txtSection409ADeferrals = New TextBox : Place(Panel20, txtSection409ADeferrals, "txtSection409ADeferrals", "", 4, 21, 282, 20) : txtSection409ADeferrals.TextAlign = HorizontalAlignment.Right
        Panel21 = New Panel : Place(Me, Panel21, "Panel21", "", 604, 222, 292, 48)
        Label27 = New Label : Place(Panel21, Label27, "Label27", "14 Excess golden parachute payments", 4, 3, 282, 16)
        txtPmtExcessGoldenParachute = New TextBox : Place(Panel21, txtPmtExcessGoldenParachute, "txtPmtExcessGoldenParachute", "", 4, 21, 282, 20) : txtPmtExcessGoldenParachute.TextAlign = HorizontalAlignment.Right
        Panel22 = New Panel : Place(Me, Panel22, "Panel22", "", 604, 270, 292, 48)
        Label28 = New Label : Place(Panel22, Label28, "Label28", "15 Nonqualified deferred compensation", 4, 3, 282, 16)
        txtSection409AIncome = New TextBox : Place(Panel22, txtSection409AIncome, "txtSection409AIncome", "", 4, 21, 282, 20) : txtSection409AIncome.TextAlign = HorizontalAlignment.Right
        Panel23 = New Panel : Place(Me, Panel23, "Panel23", "", 604, 318, 292, 72)
        Label29 = New Label : Place(Panel23, Label29, "Label29", "16 State tax withheld", 4, 3, 282, 16)
        txtStateTaxWithheld1 = New TextBox : Place(Panel23, txtStateTaxWithheld1, "txtStateTaxWithheld1", "", 4, 21, 282, 20) : txtStateTaxWithheld1.TextAlign = HorizontalAlignment.Right
        txtStateTaxWithheld2 = New TextBox : Place(Panel23, txtStateTaxWithheld2, "txtStateTaxWithheld2", "", 4, 45, 282, 20) : txtStateTaxWithheld2.TextAlign = HorizontalAlignment.Right
        Panel24 = New Panel : Place(Me, Panel24, "Panel24", "", 604, 390, 292, 120)
        Label30 = New Label : Place(Panel24, Label30, "Label30", "17 State/Payer's state no.", 4, 3, 282, 16)
        txtStateCode1 = New TextBox : Place(Panel24, txtStateCode1, "txtStateCode1", "", 4, 21, 282, 20)
        txtStateId1 = New TextBox : Place(Panel24, txtStateId1, "txtStateId1", "", 4, 45, 282, 20)
        txtStateCode2 = New TextBox : Place(Panel24, txtStateCode2, "txtStateCode2", "", 4, 69, 282, 20)
        txtStateId2 = New TextBox : Place(Panel24, txtStateId2, "txtStateId2", "", 4, 93, 282, 20)
        Panel25 = New Panel : Place(Me, Panel25, "Panel25", "", 604, 510, 292, 72)
        Label31 = New Label : Place(Panel25, Label31, "Label31", "18 State income", 4, 3, 282, 16)
        txtStateIncome1 = New TextBox : Place(Panel25, txtStateIncome1, "txtStateIncome1", "", 4, 21, 282, 20) : txtStateIncome1.TextAlign = HorizontalAlignment.Right
        txtStateIncome2 = New TextBox : Place(Panel25, txtStateIncome2, "txtStateIncome2", "", 4, 45, 282, 20) : txtStateIncome2.TextAlign = HorizontalAlignment.Right
        pnlFilingDirect = New Panel : Place(Me, pnlFilingDirect, "pnlFilingDirect", "", 604, 582, 292, 86)
        Label32 = New Label : Place(pnlFilingDirect, Label32, "Label32", "File with the state directly (Combined Federal/State Filing)", 4, 3, 282, 30)
        chkStateFiling1 = New CheckBox : Place(pnlFilingDirect, chkStateFiling1, "chkStateFiling1", "State 1", 4, 35, 282, 20)
        chkStateFiling2 = New CheckBox : Place(pnlFilingDirect, chkStateFiling2, "chkStateFiling2", "State 2", 4, 59, 282, 20)
        lblEfileMsg = New Label : Place(Me, lblEfileMsg, "lblEfileMsg", "", 4, 704, 880, 16)
        lbNotice = New Label : Place(Me, lbNotice, "lbNotice", "", 4, 722, 880, 30)
        lblClientId = New Label : Place(Me, lblClientId, "lblClientId", "", 4, 754, 880, 14) : lblClientId.Visible = False
        lbId = New Label : Place(Me, lbId, "lbId", "", 4, 770, 880, 14) : lbId.Visible = False
        ' Declared by the form's pieces with no place on this layout: created, named and hidden
        txtNonEmployeeCompensation = New TextBox With {.Name = "txtNonEmployeeCompensation", .Visible = False} : Controls.Add(txtNonEmployeeCompensation)
        Label42 = New Label With {.Name = "Label42", .Visible = False} : Controls.Add(Label42)
        Label41 = New Label With {.Name = "Label41", .Visible = False} : Controls.Add(Label41)
        Label40 = New Label With {.Name = "Label40", .Visible = False} : Controls.Add(Label40)
        Label24_0 = New Label With {.Name = "Label24_0", .Visible = False} : Controls.Add(Label24_0)
        Label24 = New Label With {.Name = "Label24", .Visible = False} : Controls.Add(Label24)
        Label37 = New Label With {.Name = "Label37", .Visible = False} : Controls.Add(Label37)
        Label59 = New Label With {.Name = "Label59", .Visible = False} : Controls.Add(Label59)
        Label60 = New Label With {.Name = "Label60", .Visible = False} : Controls.Add(Label60)
        Label61 = New Label With {.Name = "Label61", .Visible = False} : Controls.Add(Label61)
        Label45 = New Label With {.Name = "Label45", .Visible = False} : Controls.Add(Label45)
        Label46 = New Label With {.Name = "Label46", .Visible = False} : Controls.Add(Label46)
        Label24_2 = New Label With {.Name = "Label24_2", .Visible = False} : Controls.Add(Label24_2)
        Label24_12 = New Label With {.Name = "Label24_12", .Visible = False} : Controls.Add(Label24_12)
        Label24_3 = New Label With {.Name = "Label24_3", .Visible = False} : Controls.Add(Label24_3)
        Label24_6 = New Label With {.Name = "Label24_6", .Visible = False} : Controls.Add(Label24_6)
        Label24_4 = New Label With {.Name = "Label24_4", .Visible = False} : Controls.Add(Label24_4)
        Label24_1 = New Label With {.Name = "Label24_1", .Visible = False} : Controls.Add(Label24_1)
        Label39 = New Label With {.Name = "Label39", .Visible = False} : Controls.Add(Label39)
        Label38 = New Label With {.Name = "Label38", .Visible = False} : Controls.Add(Label38)
        Label24_15 = New Label With {.Name = "Label24_15", .Visible = False} : Controls.Add(Label24_15)
        Label54 = New Label With {.Name = "Label54", .Visible = False} : Controls.Add(Label54)
        Label24_16 = New Label With {.Name = "Label24_16", .Visible = False} : Controls.Add(Label24_16)
        Label24_9 = New Label With {.Name = "Label24_9", .Visible = False} : Controls.Add(Label24_9)
        Label24_11 = New Label With {.Name = "Label24_11", .Visible = False} : Controls.Add(Label24_11)
        Label48 = New Label With {.Name = "Label48", .Visible = False} : Controls.Add(Label48)
        Label52 = New Label With {.Name = "Label52", .Visible = False} : Controls.Add(Label52)
        Label57 = New Label With {.Name = "Label57", .Visible = False} : Controls.Add(Label57)
        Label24_7 = New Label With {.Name = "Label24_7", .Visible = False} : Controls.Add(Label24_7)
        Label34 = New Label With {.Name = "Label34", .Visible = False} : Controls.Add(Label34)
        Label33 = New Label With {.Name = "Label33", .Visible = False} : Controls.Add(Label33)
        Label24_8 = New Label With {.Name = "Label24_8", .Visible = False} : Controls.Add(Label24_8)
        Label24_10 = New Label With {.Name = "Label24_10", .Visible = False} : Controls.Add(Label24_10)
        Label51 = New Label With {.Name = "Label51", .Visible = False} : Controls.Add(Label51)
        Label35 = New Label With {.Name = "Label35", .Visible = False} : Controls.Add(Label35)
        Label49 = New Label With {.Name = "Label49", .Visible = False} : Controls.Add(Label49)
        Label24_14 = New Label With {.Name = "Label24_14", .Visible = False} : Controls.Add(Label24_14)
        Label24_13 = New Label With {.Name = "Label24_13", .Visible = False} : Controls.Add(Label24_13)
        Label50 = New Label With {.Name = "Label50", .Visible = False} : Controls.Add(Label50)
        Label53 = New Label With {.Name = "Label53", .Visible = False} : Controls.Add(Label53)
        PnlVertical3 = New Panel With {.Name = "PnlVertical3", .Visible = False} : Controls.Add(PnlVertical3)
        Panel26 = New Panel With {.Name = "Panel26", .Visible = False} : Controls.Add(Panel26)
        Panel28 = New Panel With {.Name = "Panel28", .Visible = False} : Controls.Add(Panel28)
        Label58 = New Label With {.Name = "Label58", .Visible = False} : Controls.Add(Label58)
        Label43 = New Label With {.Name = "Label43", .Visible = False} : Controls.Add(Label43)
        Label44 = New Label With {.Name = "Label44", .Visible = False} : Controls.Add(Label44)
        Label36 = New Label With {.Name = "Label36", .Visible = False} : Controls.Add(Label36)
        Label47 = New Label With {.Name = "Label47", .Visible = False} : Controls.Add(Label47)
        ResumeLayout(False)
    End Sub

End Class
