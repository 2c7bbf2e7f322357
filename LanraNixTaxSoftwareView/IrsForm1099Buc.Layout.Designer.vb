Partial Class IrsForm1099Buc
    ''' <summary>A plain layout of Form 1099-B: payer and recipient on the left, the Form 8949 code and boxes 1a to 13 in the middle and right columns, the state lines (14 to 16) below them.</summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1099Buc"
        Size = New Size(900, 954)
        ' Header
        chkIsCorrected = New CheckBox : Place(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        chkIsVoid = New CheckBox : Place(Me, chkIsVoid, "chkIsVoid", "VOID", 192, 2, 80, 22)
        lblInstruction = New Label : Place(Me, lblInstruction, "lblInstruction", "Instructions for Form 1099-B", 280, 2, 300, 22)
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
        Panel7 = New Panel : Place(Me, Panel7, "Panel7", "", 4, 594, 292, 138)
        Label8 = New Label : Place(Panel7, Label8, "Label8", "Account number (see instructions)", 4, 3, 282, 16)
        txtAccountNumber = New TextBox : Place(Panel7, txtAccountNumber, "txtAccountNumber", "", 4, 21, 282, 20)
        Label9 = New Label : Place(Panel7, Label9, "Label9", "CUSIP number", 4, 45, 282, 16)
        txtCUSIP = New TextBox : Place(Panel7, txtCUSIP, "txtCUSIP", "", 4, 63, 282, 20)
        chkIsSecondTaxIdNoted = New CheckBox : Place(Panel7, chkIsSecondTaxIdNoted, "chkIsSecondTaxIdNoted", "2nd TIN not.", 4, 87, 282, 20)
        chkIsFATCA = New CheckBox : Place(Panel7, chkIsFATCA, "chkIsFATCA", "FATCA filing requirement", 4, 111, 282, 20)
        Panel8 = New Panel : Place(Me, Panel8, "Panel8", "", 4, 732, 292, 92)
        Label10 = New Label : Place(Panel8, Label10, "Label10", "OMB No. 1545-0715", 4, 3, 282, 16)
        Label11 = New Label : Place(Panel8, Label11, "Label11", "Form 1099-B", 4, 21, 282, 16)
        lblFormYear = New Label : Place(Panel8, lblFormYear, "lblFormYear", "", 4, 39, 282, 16)
        Label12 = New Label : Place(Panel8, Label12, "Label12", "Proceeds From Broker and Barter Exchange Transactions", 4, 57, 282, 30)
        Panel9 = New Panel : Place(Me, Panel9, "Panel9", "", 304, 30, 292, 72)
        Label13 = New Label : Place(Panel9, Label13, "Label13", "Applicable checkbox on Form 8949", 4, 3, 282, 16)
        cbb8949 = New ComboBox : Place(Panel9, cbb8949, "cbb8949", "", 4, 21, 282, 20) : cbb8949.DropDownStyle = ComboBoxStyle.DropDownList
        txtFORM8949CodeDescription = New TextBox : Place(Panel9, txtFORM8949CodeDescription, "txtFORM8949CodeDescription", "", 4, 45, 282, 20)
        Panel10 = New Panel : Place(Me, Panel10, "Panel10", "", 304, 102, 292, 62)
        Label14 = New Label : Place(Panel10, Label14, "Label14", "1a Description of property (Example: 100 sh. XYZ Co.)", 4, 3, 282, 30)
        txtPropertyDescription = New TextBox : Place(Panel10, txtPropertyDescription, "txtPropertyDescription", "", 4, 35, 282, 20)
        Panel11 = New Panel : Place(Me, Panel11, "Panel11", "", 304, 164, 292, 90)
        Label16 = New Label : Place(Panel11, Label16, "Label16", "1b Date acquired", 4, 3, 282, 16)
        txtDateAcquired = New TextBox : Place(Panel11, txtDateAcquired, "txtDateAcquired", "", 4, 21, 282, 20)
        Label17 = New Label : Place(Panel11, Label17, "Label17", "1c Date sold or disposed", 4, 45, 282, 16)
        txtDateSold = New TextBox : Place(Panel11, txtDateSold, "txtDateSold", "", 4, 63, 282, 20)
        Panel12 = New Panel : Place(Me, Panel12, "Panel12", "", 304, 254, 292, 48)
        Label18 = New Label : Place(Panel12, Label18, "Label18", "1d Proceeds", 4, 3, 282, 16)
        txtAmtProceeds = New TextBox : Place(Panel12, txtAmtProceeds, "txtAmtProceeds", "", 4, 21, 282, 20) : txtAmtProceeds.TextAlign = HorizontalAlignment.Right
        Panel13 = New Panel : Place(Me, Panel13, "Panel13", "", 304, 302, 292, 48)
        Label19 = New Label : Place(Panel13, Label19, "Label19", "1e Cost or other basis", 4, 3, 282, 16)
        txtAmtCost = New TextBox : Place(Panel13, txtAmtCost, "txtAmtCost", "", 4, 21, 282, 20) : txtAmtCost.TextAlign = HorizontalAlignment.Right
        Panel14 = New Panel : Place(Me, Panel14, "Panel14", "", 304, 350, 292, 48)
        Label20 = New Label : Place(Panel14, Label20, "Label20", "1f Accrued market discount", 4, 3, 282, 16)
        txtAmtMarketDiscount = New TextBox : Place(Panel14, txtAmtMarketDiscount, "txtAmtMarketDiscount", "", 4, 21, 282, 20) : txtAmtMarketDiscount.TextAlign = HorizontalAlignment.Right
        Panel15 = New Panel : Place(Me, Panel15, "Panel15", "", 304, 398, 292, 48)
        Label21 = New Label : Place(Panel15, Label21, "Label21", "1g Wash sale loss disallowed", 4, 3, 282, 16)
        txtAmtWashSales = New TextBox : Place(Panel15, txtAmtWashSales, "txtAmtWashSales", "", 4, 21, 282, 20) : txtAmtWashSales.TextAlign = HorizontalAlignment.Right
        Panel16 = New Panel : Place(Me, Panel16, "Panel16", "", 304, 446, 292, 110)
        Label22 = New Label : Place(Panel16, Label22, "Label22", "2 Short-term gain or loss / Long-term gain or loss / Ordinary", 4, 3, 282, 30)
        chkIsShortTerm = New CheckBox : Place(Panel16, chkIsShortTerm, "chkIsShortTerm", "Short-term", 4, 35, 282, 20)
        chkIsLongTerm = New CheckBox : Place(Panel16, chkIsLongTerm, "chkIsLongTerm", "Long-term", 4, 59, 282, 20)
        chkIsOrdinary = New CheckBox : Place(Panel16, chkIsOrdinary, "chkIsOrdinary", "Ordinary", 4, 83, 282, 20)
        Panel17 = New Panel : Place(Me, Panel17, "Panel17", "", 304, 556, 292, 72)
        Label23 = New Label : Place(Panel17, Label23, "Label23", "3 If checked, proceeds from:", 4, 3, 282, 16)
        chkIsCollectibles = New CheckBox : Place(Panel17, chkIsCollectibles, "chkIsCollectibles", "Collectibles", 4, 21, 282, 20)
        chkIsQOF = New CheckBox : Place(Panel17, chkIsQOF, "chkIsQOF", "QOF", 4, 45, 282, 20)
        Panel18 = New Panel : Place(Me, Panel18, "Panel18", "", 304, 628, 292, 48)
        Label24 = New Label : Place(Panel18, Label24, "Label24", "4 Federal income tax withheld", 4, 3, 282, 16)
        txtAmtFederalTax = New TextBox : Place(Panel18, txtAmtFederalTax, "txtAmtFederalTax", "", 4, 21, 282, 20) : txtAmtFederalTax.TextAlign = HorizontalAlignment.Right
        Panel19 = New Panel : Place(Me, Panel19, "Panel19", "", 304, 676, 292, 48)
        Label25 = New Label : Place(Panel19, Label25, "Label25", "5 If checked, noncovered security", 4, 3, 282, 16)
        chkIsNoncovered = New CheckBox : Place(Panel19, chkIsNoncovered, "chkIsNoncovered", "", 4, 21, 282, 20)
        Panel20 = New Panel : Place(Me, Panel20, "Panel20", "", 304, 724, 292, 72)
        Label26 = New Label : Place(Panel20, Label26, "Label26", "6 Reported to IRS:", 4, 3, 282, 16)
        chkIsGrossProceeds = New CheckBox : Place(Panel20, chkIsGrossProceeds, "chkIsGrossProceeds", "Gross proceeds", 4, 21, 282, 20)
        chkIsNetProceeds = New CheckBox : Place(Panel20, chkIsNetProceeds, "chkIsNetProceeds", "Net proceeds", 4, 45, 282, 20)
        Panel21 = New Panel : Place(Me, Panel21, "Panel21", "", 304, 796, 292, 62)
        Label27 = New Label : Place(Panel21, Label27, "Label27", "7 If checked, loss is not allowed based on amount in 1d", 4, 3, 282, 30)
        chkIsLossNotAllowed = New CheckBox : Place(Panel21, chkIsLossNotAllowed, "chkIsLossNotAllowed", "", 4, 35, 282, 20)
        Panel22 = New Panel : Place(Me, Panel22, "Panel22", "", 604, 30, 292, 62)
        Label28 = New Label : Place(Panel22, Label28, "Label28", "8 Profit or (loss) realized on closed contracts", 4, 3, 282, 30)
        txtAmtCurrentClosedContract = New TextBox : Place(Panel22, txtAmtCurrentClosedContract, "txtAmtCurrentClosedContract", "", 4, 35, 282, 20) : txtAmtCurrentClosedContract.TextAlign = HorizontalAlignment.Right
        Panel23 = New Panel : Place(Me, Panel23, "Panel23", "", 604, 92, 292, 62)
        Label29 = New Label : Place(Panel23, Label29, "Label29", "9 Unrealized profit or (loss) on open contracts - prior year", 4, 3, 282, 30)
        txtAmtPriorOpenContract = New TextBox : Place(Panel23, txtAmtPriorOpenContract, "txtAmtPriorOpenContract", "", 4, 35, 282, 20) : txtAmtPriorOpenContract.TextAlign = HorizontalAlignment.Right
        Panel24 = New Panel : Place(Me, Panel24, "Panel24", "", 604, 154, 292, 62)
        Label30 = New Label : Place(Panel24, Label30, "Label30", "10 Unrealized profit or (loss) on open contracts - this year", 4, 3, 282, 30)
        txtAmtCurrentOpenContract = New TextBox : Place(Panel24, txtAmtCurrentOpenContract, "txtAmtCurrentOpenContract", "", 4, 35, 282, 20) : txtAmtCurrentOpenContract.TextAlign = HorizontalAlignment.Right
        Panel25 = New Panel : Place(Me, Panel25, "Panel25", "", 604, 216, 292, 48)
        Label31 = New Label : Place(Panel25, Label31, "Label31", "11 Aggregate profit or (loss) on contracts", 4, 3, 282, 16)
        txtAmtAggregateProfit = New TextBox : Place(Panel25, txtAmtAggregateProfit, "txtAmtAggregateProfit", "", 4, 21, 282, 20) : txtAmtAggregateProfit.TextAlign = HorizontalAlignment.Right
        Panel26 = New Panel : Place(Me, Panel26, "Panel26", "", 604, 264, 292, 48)
        Label32 = New Label : Place(Panel26, Label32, "Label32", "12 If checked, basis reported to IRS", 4, 3, 282, 16)
        chkIsIrsReported = New CheckBox : Place(Panel26, chkIsIrsReported, "chkIsIrsReported", "", 4, 21, 282, 20)
        Panel27 = New Panel : Place(Me, Panel27, "Panel27", "", 604, 312, 292, 48)
        Label33 = New Label : Place(Panel27, Label33, "Label33", "13 Bartering", 4, 3, 282, 16)
        txtAmtBartering = New TextBox : Place(Panel27, txtAmtBartering, "txtAmtBartering", "", 4, 21, 282, 20) : txtAmtBartering.TextAlign = HorizontalAlignment.Right
        Panel28 = New Panel : Place(Me, Panel28, "Panel28", "", 604, 360, 292, 72)
        Label34 = New Label : Place(Panel28, Label34, "Label34", "14 State name", 4, 3, 282, 16)
        txtState1 = New TextBox : Place(Panel28, txtState1, "txtState1", "", 4, 21, 282, 20)
        txtState2 = New TextBox : Place(Panel28, txtState2, "txtState2", "", 4, 45, 282, 20)
        Panel29 = New Panel : Place(Me, Panel29, "Panel29", "", 604, 432, 292, 72)
        Label35 = New Label : Place(Panel29, Label35, "Label35", "15 State identification no.", 4, 3, 282, 16)
        txtStateIdNo1 = New TextBox : Place(Panel29, txtStateIdNo1, "txtStateIdNo1", "", 4, 21, 282, 20)
        txtStateIdNo2 = New TextBox : Place(Panel29, txtStateIdNo2, "txtStateIdNo2", "", 4, 45, 282, 20)
        Panel30 = New Panel : Place(Me, Panel30, "Panel30", "", 604, 504, 292, 72)
        Label36 = New Label : Place(Panel30, Label36, "Label36", "16 State tax withheld", 4, 3, 282, 16)
        txtStateTaxWithheld1 = New TextBox : Place(Panel30, txtStateTaxWithheld1, "txtStateTaxWithheld1", "", 4, 21, 282, 20) : txtStateTaxWithheld1.TextAlign = HorizontalAlignment.Right
        txtStateTaxWithheld2 = New TextBox : Place(Panel30, txtStateTaxWithheld2, "txtStateTaxWithheld2", "", 4, 45, 282, 20) : txtStateTaxWithheld2.TextAlign = HorizontalAlignment.Right
        lblEfileMsg = New Label : Place(Me, lblEfileMsg, "lblEfileMsg", "", 4, 884, 880, 16)
        lbNotice = New Label : Place(Me, lbNotice, "lbNotice", "", 4, 902, 880, 30)
        lblClientId = New TextBox : Place(Me, lblClientId, "lblClientId", "", 4, 934, 880, 14) : lblClientId.Visible = False
        ' Declared by the form's pieces with no place on this layout: created, named and hidden
        TextBox2 = New TextBox With {.Name = "TextBox2", .Visible = False} : Controls.Add(TextBox2)
        Label39 = New Label With {.Name = "Label39", .Visible = False} : Controls.Add(Label39)
        Label42 = New Label With {.Name = "Label42", .Visible = False} : Controls.Add(Label42)
        Label47 = New Label With {.Name = "Label47", .Visible = False} : Controls.Add(Label47)
        Label49 = New Label With {.Name = "Label49", .Visible = False} : Controls.Add(Label49)
        Label46 = New Label With {.Name = "Label46", .Visible = False} : Controls.Add(Label46)
        Label50 = New Label With {.Name = "Label50", .Visible = False} : Controls.Add(Label50)
        Label51 = New Label With {.Name = "Label51", .Visible = False} : Controls.Add(Label51)
        Label44 = New Label With {.Name = "Label44", .Visible = False} : Controls.Add(Label44)
        Label48 = New Label With {.Name = "Label48", .Visible = False} : Controls.Add(Label48)
        Label52 = New Label With {.Name = "Label52", .Visible = False} : Controls.Add(Label52)
        Label53 = New Label With {.Name = "Label53", .Visible = False} : Controls.Add(Label53)
        Label54 = New Label With {.Name = "Label54", .Visible = False} : Controls.Add(Label54)
        Label55 = New Label With {.Name = "Label55", .Visible = False} : Controls.Add(Label55)
        Label57 = New Label With {.Name = "Label57", .Visible = False} : Controls.Add(Label57)
        Label58 = New Label With {.Name = "Label58", .Visible = False} : Controls.Add(Label58)
        Label59 = New Label With {.Name = "Label59", .Visible = False} : Controls.Add(Label59)
        Label60 = New Label With {.Name = "Label60", .Visible = False} : Controls.Add(Label60)
        Label61 = New Label With {.Name = "Label61", .Visible = False} : Controls.Add(Label61)
        Label62 = New Label With {.Name = "Label62", .Visible = False} : Controls.Add(Label62)
        Label63 = New Label With {.Name = "Label63", .Visible = False} : Controls.Add(Label63)
        Label64 = New Label With {.Name = "Label64", .Visible = False} : Controls.Add(Label64)
        Label65 = New Label With {.Name = "Label65", .Visible = False} : Controls.Add(Label65)
        Label67 = New Label With {.Name = "Label67", .Visible = False} : Controls.Add(Label67)
        Label68 = New Label With {.Name = "Label68", .Visible = False} : Controls.Add(Label68)
        Label69 = New Label With {.Name = "Label69", .Visible = False} : Controls.Add(Label69)
        Label70 = New Label With {.Name = "Label70", .Visible = False} : Controls.Add(Label70)
        Label72 = New Label With {.Name = "Label72", .Visible = False} : Controls.Add(Label72)
        Label73 = New Label With {.Name = "Label73", .Visible = False} : Controls.Add(Label73)
        Label75 = New Label With {.Name = "Label75", .Visible = False} : Controls.Add(Label75)
        Label76 = New Label With {.Name = "Label76", .Visible = False} : Controls.Add(Label76)
        Label74 = New Label With {.Name = "Label74", .Visible = False} : Controls.Add(Label74)
        Label77 = New Label With {.Name = "Label77", .Visible = False} : Controls.Add(Label77)
        Label78 = New Label With {.Name = "Label78", .Visible = False} : Controls.Add(Label78)
        Label79 = New Label With {.Name = "Label79", .Visible = False} : Controls.Add(Label79)
        Label81 = New Label With {.Name = "Label81", .Visible = False} : Controls.Add(Label81)
        Label80 = New Label With {.Name = "Label80", .Visible = False} : Controls.Add(Label80)
        Label71 = New Label With {.Name = "Label71", .Visible = False} : Controls.Add(Label71)
        Label66 = New Label With {.Name = "Label66", .Visible = False} : Controls.Add(Label66)
        Label40 = New Label With {.Name = "Label40", .Visible = False} : Controls.Add(Label40)
        Label82 = New Label With {.Name = "Label82", .Visible = False} : Controls.Add(Label82)
        Label83 = New Label With {.Name = "Label83", .Visible = False} : Controls.Add(Label83)
        Label37 = New Label With {.Name = "Label37", .Visible = False} : Controls.Add(Label37)
        Label43 = New Label With {.Name = "Label43", .Visible = False} : Controls.Add(Label43)
        Label38 = New Label With {.Name = "Label38", .Visible = False} : Controls.Add(Label38)
        Label24_8 = New Label With {.Name = "Label24_8", .Visible = False} : Controls.Add(Label24_8)
        Label41 = New Label With {.Name = "Label41", .Visible = False} : Controls.Add(Label41)
        Label56 = New Label With {.Name = "Label56", .Visible = False} : Controls.Add(Label56)
        Panel31 = New Panel With {.Name = "Panel31", .Visible = False} : Controls.Add(Panel31)
        Panel32 = New Panel With {.Name = "Panel32", .Visible = False} : Controls.Add(Panel32)
        DateTimePicker1 = New DateTimePicker With {.Name = "DateTimePicker1", .Visible = False} : Controls.Add(DateTimePicker1)
        Panel33 = New Panel With {.Name = "Panel33", .Visible = False} : Controls.Add(Panel33)
        ResumeLayout(False)
    End Sub

End Class
