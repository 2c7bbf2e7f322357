Partial Class IrsForm1099DivUc
    ''' <summary>A plain layout of Form 1099-DIV: payer and recipient on the left, boxes 1a to 13 in the middle and right columns, the state lines (14 to 16) below them.</summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1099DivUc"
        Size = New Size(900, 740)
        ' Header
        chkIsCorrected = New CheckBox : Place(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        chkIsVoid = New CheckBox : Place(Me, chkIsVoid, "chkIsVoid", "VOID", 192, 2, 80, 22)
        lblInstruction = New Label : Place(Me, lblInstruction, "lblInstruction", "Instructions for Form 1099-DIV", 280, 2, 300, 22)
        Panel1 = New Panel : Place(Me, Panel1, "Panel1", "", 4, 30, 292, 158)
        Label1 = New Label : Place(Panel1, Label1, "Label1", "PAYER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 4, 3, 282, 30)
        txtFilerName = New TextBox : Place(Panel1, txtFilerName, "txtFilerName", "", 4, 35, 282, 20) : txtFilerName.ReadOnly = True
        txtFilerAddressLine1 = New TextBox : Place(Panel1, txtFilerAddressLine1, "txtFilerAddressLine1", "", 4, 59, 282, 20) : txtFilerAddressLine1.ReadOnly = True
        txtFilerAddressLine2 = New TextBox : Place(Panel1, txtFilerAddressLine2, "txtFilerAddressLine2", "", 4, 83, 282, 20) : txtFilerAddressLine2.ReadOnly = True
        txtFilerAddressCityStateZip = New TextBox : Place(Panel1, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", "", 4, 107, 282, 20) : txtFilerAddressCityStateZip.ReadOnly = True
        txtFilerPhone = New TextBox : Place(Panel1, txtFilerPhone, "txtFilerPhone", "", 4, 131, 282, 20) : txtFilerPhone.ReadOnly = True
        Panel2 = New Panel : Place(Me, Panel2, "Panel2", "", 4, 188, 292, 48)
        Label2 = New Label : Place(Panel2, Label2, "Label2", "PAYER'S TIN", 4, 3, 282, 16)
        txtTaxpayerNo = New TextBox : Place(Panel2, txtTaxpayerNo, "txtTaxpayerNo", "", 4, 21, 282, 20) : txtTaxpayerNo.ReadOnly = True
        Panel3 = New Panel : Place(Me, Panel3, "Panel3", "", 4, 236, 292, 48)
        Label3 = New Label : Place(Panel3, Label3, "Label3", "RECIPIENT'S TIN", 4, 3, 282, 16)
        txtFederalNum = New TextBox : Place(Panel3, txtFederalNum, "txtFederalNum", "", 4, 21, 282, 20) : txtFederalNum.ReadOnly = True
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
        Panel7 = New Panel : Place(Me, Panel7, "Panel7", "", 4, 594, 292, 96)
        Label8 = New Label : Place(Panel7, Label8, "Label8", "Account number (see instructions)", 4, 3, 282, 16)
        txtAccountNumber = New TextBox : Place(Panel7, txtAccountNumber, "txtAccountNumber", "", 4, 21, 282, 20)
        chkIsSecondTaxIdNotice = New CheckBox : Place(Panel7, chkIsSecondTaxIdNotice, "chkIsSecondTaxIdNotice", "2nd TIN not.", 4, 45, 282, 20)
        chkIsFatcaFilingRequirement = New CheckBox : Place(Panel7, chkIsFatcaFilingRequirement, "chkIsFatcaFilingRequirement", "11 FATCA filing requirement", 4, 69, 282, 20)
        Panel8 = New Panel : Place(Me, Panel8, "Panel8", "", 304, 30, 292, 120)
        Label9 = New Label : Place(Panel8, Label9, "Label9", "OMB No. 1545-0110", 4, 3, 282, 16)
        Label10 = New Label : Place(Panel8, Label10, "Label10", "Form 1099-DIV", 4, 21, 282, 16)
        Label11 = New Label : Place(Panel8, Label11, "Label11", "For calendar year 20", 4, 39, 282, 16)
        txtYear = New TextBox : Place(Panel8, txtYear, "txtYear", "", 4, 57, 282, 20) : txtYear.ReadOnly = True
        Label12 = New Label : Place(Panel8, Label12, "Label12", "Dividends and Distributions", 4, 81, 282, 16)
        Label13 = New Label : Place(Panel8, Label13, "Label13", "Copy A For Internal Revenue Service Center", 4, 99, 282, 16)
        Panel9 = New Panel : Place(Me, Panel9, "Panel9", "", 304, 150, 292, 48)
        Label14 = New Label : Place(Panel9, Label14, "Label14", "1a Total ordinary dividends", 4, 3, 282, 16)
        txtAmtTotalDividends = New TextBox : Place(Panel9, txtAmtTotalDividends, "txtAmtTotalDividends", "", 4, 21, 282, 20) : txtAmtTotalDividends.TextAlign = HorizontalAlignment.Right
        Panel10 = New Panel : Place(Me, Panel10, "Panel10", "", 304, 198, 292, 48)
        Label16 = New Label : Place(Panel10, Label16, "Label16", "1b Qualified dividends", 4, 3, 282, 16)
        txtAmtQualifiedDividends = New TextBox : Place(Panel10, txtAmtQualifiedDividends, "txtAmtQualifiedDividends", "", 4, 21, 282, 20) : txtAmtQualifiedDividends.TextAlign = HorizontalAlignment.Right
        Panel11 = New Panel : Place(Me, Panel11, "Panel11", "", 304, 246, 292, 48)
        Label17 = New Label : Place(Panel11, Label17, "Label17", "2a Total capital gain distr.", 4, 3, 282, 16)
        txtAmtTotalCapital = New TextBox : Place(Panel11, txtAmtTotalCapital, "txtAmtTotalCapital", "", 4, 21, 282, 20) : txtAmtTotalCapital.TextAlign = HorizontalAlignment.Right
        Panel12 = New Panel : Place(Me, Panel12, "Panel12", "", 304, 294, 292, 48)
        Label18 = New Label : Place(Panel12, Label18, "Label18", "2b Unrecap. Sec. 1250 gain", 4, 3, 282, 16)
        txtAmtSec1250Gain = New TextBox : Place(Panel12, txtAmtSec1250Gain, "txtAmtSec1250Gain", "", 4, 21, 282, 20) : txtAmtSec1250Gain.TextAlign = HorizontalAlignment.Right
        Panel13 = New Panel : Place(Me, Panel13, "Panel13", "", 304, 342, 292, 48)
        Label19 = New Label : Place(Panel13, Label19, "Label19", "2c Section 1202 gain", 4, 3, 282, 16)
        txtAmtSec1202Gain = New TextBox : Place(Panel13, txtAmtSec1202Gain, "txtAmtSec1202Gain", "", 4, 21, 282, 20) : txtAmtSec1202Gain.TextAlign = HorizontalAlignment.Right
        Panel14 = New Panel : Place(Me, Panel14, "Panel14", "", 304, 390, 292, 48)
        Label20 = New Label : Place(Panel14, Label20, "Label20", "2d Collectibles (28%) gain", 4, 3, 282, 16)
        txtAmtCollectibles = New TextBox : Place(Panel14, txtAmtCollectibles, "txtAmtCollectibles", "", 4, 21, 282, 20) : txtAmtCollectibles.TextAlign = HorizontalAlignment.Right
        Panel15 = New Panel : Place(Me, Panel15, "Panel15", "", 304, 438, 292, 48)
        Label22 = New Label : Place(Panel15, Label22, "Label22", "2e Section 897 ordinary dividends", 4, 3, 282, 16)
        txt897Ordinary = New TextBox : Place(Panel15, txt897Ordinary, "txt897Ordinary", "", 4, 21, 282, 20) : txt897Ordinary.TextAlign = HorizontalAlignment.Right
        Panel16 = New Panel : Place(Me, Panel16, "Panel16", "", 304, 486, 292, 48)
        Label23 = New Label : Place(Panel16, Label23, "Label23", "2f Section 897 capital gain", 4, 3, 282, 16)
        txt897Capital = New TextBox : Place(Panel16, txt897Capital, "txt897Capital", "", 4, 21, 282, 20) : txt897Capital.TextAlign = HorizontalAlignment.Right
        Panel17 = New Panel : Place(Me, Panel17, "Panel17", "", 304, 534, 292, 48)
        Label24 = New Label : Place(Panel17, Label24, "Label24", "3 Nondividend distributions", 4, 3, 282, 16)
        txtAmtNonDividend = New TextBox : Place(Panel17, txtAmtNonDividend, "txtAmtNonDividend", "", 4, 21, 282, 20) : txtAmtNonDividend.TextAlign = HorizontalAlignment.Right
        Panel18 = New Panel : Place(Me, Panel18, "Panel18", "", 304, 582, 292, 48)
        Label25 = New Label : Place(Panel18, Label25, "Label25", "4 Federal income tax withheld", 4, 3, 282, 16)
        txtAmtFederalTax = New TextBox : Place(Panel18, txtAmtFederalTax, "txtAmtFederalTax", "", 4, 21, 282, 20) : txtAmtFederalTax.TextAlign = HorizontalAlignment.Right
        Panel19 = New Panel : Place(Me, Panel19, "Panel19", "", 304, 630, 292, 48)
        Label26 = New Label : Place(Panel19, Label26, "Label26", "5 Section 199A dividends", 4, 3, 282, 16)
        txtSection199A = New TextBox : Place(Panel19, txtSection199A, "txtSection199A", "", 4, 21, 282, 20) : txtSection199A.TextAlign = HorizontalAlignment.Right
        Panel20 = New Panel : Place(Me, Panel20, "Panel20", "", 604, 30, 292, 48)
        Label27 = New Label : Place(Panel20, Label27, "Label27", "6 Investment expenses", 4, 3, 282, 16)
        txtAmtExpenses = New TextBox : Place(Panel20, txtAmtExpenses, "txtAmtExpenses", "", 4, 21, 282, 20) : txtAmtExpenses.TextAlign = HorizontalAlignment.Right
        Panel21 = New Panel : Place(Me, Panel21, "Panel21", "", 604, 78, 292, 48)
        Label28 = New Label : Place(Panel21, Label28, "Label28", "7 Foreign tax paid", 4, 3, 282, 16)
        txtAmtForeignTax = New TextBox : Place(Panel21, txtAmtForeignTax, "txtAmtForeignTax", "", 4, 21, 282, 20) : txtAmtForeignTax.TextAlign = HorizontalAlignment.Right
        Panel22 = New Panel : Place(Me, Panel22, "Panel22", "", 604, 126, 292, 48)
        Label29 = New Label : Place(Panel22, Label29, "Label29", "8 Foreign country or U.S. possession", 4, 3, 282, 16)
        txtCountryPossession = New TextBox : Place(Panel22, txtCountryPossession, "txtCountryPossession", "", 4, 21, 282, 20)
        Panel23 = New Panel : Place(Me, Panel23, "Panel23", "", 604, 174, 292, 48)
        Label30 = New Label : Place(Panel23, Label30, "Label30", "9 Cash liquidation distributions", 4, 3, 282, 16)
        txtAmtCashLiquidation = New TextBox : Place(Panel23, txtAmtCashLiquidation, "txtAmtCashLiquidation", "", 4, 21, 282, 20) : txtAmtCashLiquidation.TextAlign = HorizontalAlignment.Right
        Panel24 = New Panel : Place(Me, Panel24, "Panel24", "", 604, 222, 292, 48)
        Label31 = New Label : Place(Panel24, Label31, "Label31", "10 Noncash liquidation distributions", 4, 3, 282, 16)
        txtAmtNonCashLiquidation = New TextBox : Place(Panel24, txtAmtNonCashLiquidation, "txtAmtNonCashLiquidation", "", 4, 21, 282, 20) : txtAmtNonCashLiquidation.TextAlign = HorizontalAlignment.Right
        Panel25 = New Panel : Place(Me, Panel25, "Panel25", "", 604, 270, 292, 48)
        Label32 = New Label : Place(Panel25, Label32, "Label32", "12 Exempt-interest dividends", 4, 3, 282, 16)
        txtAmtExemptInterest = New TextBox : Place(Panel25, txtAmtExemptInterest, "txtAmtExemptInterest", "", 4, 21, 282, 20) : txtAmtExemptInterest.TextAlign = HorizontalAlignment.Right
        Panel26 = New Panel : Place(Me, Panel26, "Panel26", "", 604, 318, 292, 62)
        Label33 = New Label : Place(Panel26, Label33, "Label33", "13 Specified private activity bond interest dividends", 4, 3, 282, 30)
        txtAmtBondInterest = New TextBox : Place(Panel26, txtAmtBondInterest, "txtAmtBondInterest", "", 4, 35, 282, 20) : txtAmtBondInterest.TextAlign = HorizontalAlignment.Right
        Panel27 = New Panel : Place(Me, Panel27, "Panel27", "", 604, 380, 292, 72)
        Label35 = New Label : Place(Panel27, Label35, "Label35", "14 State", 4, 3, 282, 16)
        txtState1 = New TextBox : Place(Panel27, txtState1, "txtState1", "", 4, 21, 282, 20)
        txtState2 = New TextBox : Place(Panel27, txtState2, "txtState2", "", 4, 45, 282, 20)
        Panel28 = New Panel : Place(Me, Panel28, "Panel28", "", 604, 452, 292, 72)
        Label36 = New Label : Place(Panel28, Label36, "Label36", "15 State identification no.", 4, 3, 282, 16)
        txtStateIDNo1 = New TextBox : Place(Panel28, txtStateIDNo1, "txtStateIDNo1", "", 4, 21, 282, 20)
        txtStateIDNo2 = New TextBox : Place(Panel28, txtStateIDNo2, "txtStateIDNo2", "", 4, 45, 282, 20)
        Panel29 = New Panel : Place(Me, Panel29, "Panel29", "", 604, 524, 292, 72)
        Label38 = New Label : Place(Panel29, Label38, "Label38", "16 State tax withheld", 4, 3, 282, 16)
        txtStateTaxWithheld1 = New TextBox : Place(Panel29, txtStateTaxWithheld1, "txtStateTaxWithheld1", "", 4, 21, 282, 20) : txtStateTaxWithheld1.TextAlign = HorizontalAlignment.Right
        txtStateTaxWithheld2 = New TextBox : Place(Panel29, txtStateTaxWithheld2, "txtStateTaxWithheld2", "", 4, 45, 282, 20) : txtStateTaxWithheld2.TextAlign = HorizontalAlignment.Right
        lbNotice = New Label : Place(Me, lbNotice, "lbNotice", "", 4, 704, 880, 30)
        ' Declared by the form's pieces with no place on this layout: created, named and hidden
        Label49 = New Label With {.Name = "Label49", .Visible = False} : Controls.Add(Label49)
        Label53 = New Label With {.Name = "Label53", .Visible = False} : Controls.Add(Label53)
        Label51 = New Label With {.Name = "Label51", .Visible = False} : Controls.Add(Label51)
        Label52 = New Label With {.Name = "Label52", .Visible = False} : Controls.Add(Label52)
        Label47 = New Label With {.Name = "Label47", .Visible = False} : Controls.Add(Label47)
        Label55 = New Label With {.Name = "Label55", .Visible = False} : Controls.Add(Label55)
        Label54 = New Label With {.Name = "Label54", .Visible = False} : Controls.Add(Label54)
        Label42 = New Label With {.Name = "Label42", .Visible = False} : Controls.Add(Label42)
        Label73 = New Label With {.Name = "Label73", .Visible = False} : Controls.Add(Label73)
        Label72 = New Label With {.Name = "Label72", .Visible = False} : Controls.Add(Label72)
        Label70 = New Label With {.Name = "Label70", .Visible = False} : Controls.Add(Label70)
        Label71 = New Label With {.Name = "Label71", .Visible = False} : Controls.Add(Label71)
        Label66 = New Label With {.Name = "Label66", .Visible = False} : Controls.Add(Label66)
        Label69 = New Label With {.Name = "Label69", .Visible = False} : Controls.Add(Label69)
        Label67 = New Label With {.Name = "Label67", .Visible = False} : Controls.Add(Label67)
        Label68 = New Label With {.Name = "Label68", .Visible = False} : Controls.Add(Label68)
        Label60 = New Label With {.Name = "Label60", .Visible = False} : Controls.Add(Label60)
        Label58 = New Label With {.Name = "Label58", .Visible = False} : Controls.Add(Label58)
        Label59 = New Label With {.Name = "Label59", .Visible = False} : Controls.Add(Label59)
        Label63 = New Label With {.Name = "Label63", .Visible = False} : Controls.Add(Label63)
        Label61 = New Label With {.Name = "Label61", .Visible = False} : Controls.Add(Label61)
        Label62 = New Label With {.Name = "Label62", .Visible = False} : Controls.Add(Label62)
        Label43 = New Label With {.Name = "Label43", .Visible = False} : Controls.Add(Label43)
        Panel31 = New Panel With {.Name = "Panel31", .Visible = False} : Controls.Add(Panel31)
        Panel32 = New Panel With {.Name = "Panel32", .Visible = False} : Controls.Add(Panel32)
        Label56 = New Label With {.Name = "Label56", .Visible = False} : Controls.Add(Label56)
        Label24_17 = New Label With {.Name = "Label24_17", .Visible = False} : Controls.Add(Label24_17)
        Label41 = New Label With {.Name = "Label41", .Visible = False} : Controls.Add(Label41)
        Label39 = New Label With {.Name = "Label39", .Visible = False} : Controls.Add(Label39)
        Label40 = New Label With {.Name = "Label40", .Visible = False} : Controls.Add(Label40)
        Panel30 = New Panel With {.Name = "Panel30", .Visible = False} : Controls.Add(Panel30)
        Label74 = New Label With {.Name = "Label74", .Visible = False} : Controls.Add(Label74)
        Label75 = New Label With {.Name = "Label75", .Visible = False} : Controls.Add(Label75)
        Label76 = New Label With {.Name = "Label76", .Visible = False} : Controls.Add(Label76)
        Label21 = New Label With {.Name = "Label21", .Visible = False} : Controls.Add(Label21)
        Label34 = New Label With {.Name = "Label34", .Visible = False} : Controls.Add(Label34)
        Label44 = New Label With {.Name = "Label44", .Visible = False} : Controls.Add(Label44)
        Label46 = New Label With {.Name = "Label46", .Visible = False} : Controls.Add(Label46)
        lblEfileMsg = New Label With {.Name = "lblEfileMsg", .Visible = False} : Controls.Add(lblEfileMsg)
        Label50 = New Label With {.Name = "Label50", .Visible = False} : Controls.Add(Label50)
        Label57 = New Label With {.Name = "Label57", .Visible = False} : Controls.Add(Label57)
        Label48 = New Label With {.Name = "Label48", .Visible = False} : Controls.Add(Label48)
        Label37 = New Label With {.Name = "Label37", .Visible = False} : Controls.Add(Label37)
        Label45 = New Label With {.Name = "Label45", .Visible = False} : Controls.Add(Label45)
        Label64 = New Label With {.Name = "Label64", .Visible = False} : Controls.Add(Label64)
        Label65 = New Label With {.Name = "Label65", .Visible = False} : Controls.Add(Label65)
        Label77 = New Label With {.Name = "Label77", .Visible = False} : Controls.Add(Label77)
        Label78 = New Label With {.Name = "Label78", .Visible = False} : Controls.Add(Label78)
        Label79 = New Label With {.Name = "Label79", .Visible = False} : Controls.Add(Label79)
        Label15 = New Label With {.Name = "Label15", .Visible = False} : Controls.Add(Label15)
        Label80 = New Label With {.Name = "Label80", .Visible = False} : Controls.Add(Label80)
        Label81 = New Label With {.Name = "Label81", .Visible = False} : Controls.Add(Label81)
        Label82 = New Label With {.Name = "Label82", .Visible = False} : Controls.Add(Label82)
        ResumeLayout(False)
    End Sub

End Class
