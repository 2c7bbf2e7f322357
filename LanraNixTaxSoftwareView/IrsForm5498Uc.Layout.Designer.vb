Partial Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' A plain layout of Form 5498: the trustee and participant on the left with boxes 11 to 12b,
    ''' boxes 1 to 10 in the middle, the form's title and boxes 13a to 15b on the right, with the
    ''' code hints that show while a code box has the focus.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm5498Uc"
        Size = New Size(780, 620)
        Put(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        Put(Me, chkIsVoid, "chkIsVoid", "VOID", 200, 2, 80, 22)
        Link(Me, lblInstruction, "lblInstruction", "Instructions for Form 5498", 560, 4, 216)

        ' Trustee and participant, boxes 11 to 12b
        Frame(Me, Panel1, "Panel1", 4, 30, 380, 150)
        Caption(Panel1, Nothing, "", "", Label1, "Label1", "TRUSTEE'S or ISSUER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 28)
        Entry(Panel1, txtFilerName, "txtFilerName", 4, 32, 370, True)
        Entry(Panel1, txtFilerAddressLine1, "txtFilerAddressLine1", 4, 55, 370, True)
        Entry(Panel1, txtFilerAddressLine2, "txtFilerAddressLine2", 4, 78, 370, True)
        Entry(Panel1, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", 4, 101, 370, True)
        Entry(Panel1, txtFilerPhone, "txtFilerPhone", 4, 124, 370, True)
        Frame(Me, Panel2, "Panel2", 4, 180, 190, 45)
        Caption(Panel2, Nothing, "", "", Label2, "Label2", "TRUSTEE'S or ISSUER'S TIN")
        Entry(Panel2, txtTaxpayerNo, "txtTaxpayerNo", 4, 20, 180, True)
        Frame(Me, Panel3, "Panel3", 194, 180, 190, 45)
        Caption(Panel3, Nothing, "", "", Label3, "Label3", "PARTICIPANT'S TIN")
        Entry(Panel3, txtFederalNum, "txtFederalNum", 4, 20, 180, True)
        Frame(Me, Panel4, "Panel4", 4, 225, 380, 100)
        Caption(Panel4, Nothing, "", "", Label4, "Label4", "PARTICIPANT'S name")
        Put(Panel4, Label5, "Label5", "First", 4, 17, 120, 14)
        Put(Panel4, Label6, "Label6", "MI", 128, 17, 30, 14)
        Put(Panel4, Label7, "Label7", "Last", 162, 17, 150, 14)
        Put(Panel4, Label8, "Label8", "Suffix", 316, 17, 58, 14)
        Entry(Panel4, txtRecipientNameFirst, "txtRecipientNameFirst", 4, 32, 120, True)
        Entry(Panel4, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", 128, 32, 30, True)
        Entry(Panel4, txtRecipientNameLast, "txtRecipientNameLast", 162, 32, 150, True)
        Entry(Panel4, txtRecipientNameSuffix, "txtRecipientNameSuffix", 316, 32, 58, True)
        Put(Panel4, Label9, "Label9", "Company or second name line", 4, 56, 370, 14)
        Entry(Panel4, txtCompanyName, "txtCompanyName", 4, 72, 370, True)
        Frame(Me, Panel5, "Panel5", 4, 325, 380, 66)
        Caption(Panel5, Nothing, "", "", Label10, "Label10", "Street address (including apt. no.)")
        Entry(Panel5, txtRecipientAddressLine1, "txtRecipientAddressLine1", 4, 19, 370, True)
        Entry(Panel5, txtRecipientAddressLine2, "txtRecipientAddressLine2", 4, 42, 370, True)
        Frame(Me, Panel6, "Panel6", 4, 391, 380, 45)
        Caption(Panel6, Nothing, "", "", Label11, "Label11", "City or town, state or province, country, and ZIP or foreign postal code")
        Entry(Panel6, txtRecipientAddressCityStateZip, "txtRecipientAddressCityStateZip", 4, 20, 370, True)
        Frame(Me, Panel7, "Panel7", 4, 436, 380, 45)
        Caption(Panel7, Nothing, "", "", Label12, "Label12", "Account number (see instructions)")
        Entry(Panel7, txtAccountNumber, "txtAccountNumber", 4, 20, 370)
        Frame(Me, Panel8, "Panel8", 4, 481, 126, 60)
        Caption(Panel8, Label13, "Label13", "11", Label14, "Label14", "Check if RMD for next year", 30)
        Put(Panel8, chkIsRMD, "chkIsRMD", "", 40, 35, 20, 20)
        Frame(Me, Panel9, "Panel9", 130, 481, 127, 60)
        Caption(Panel9, Label16, "Label16", "12a", Label17, "Label17", "RMD date", 30)
        Entry(Panel9, dptDateRMD, "dptDateRMD", 16, 35, 100)
        dptDateRMD.MaxLength = 10
        AmountBox(Me, Panel10, "Panel10", 257, 481, 127, Label18, "Label18", "12b", Label19, "Label19", "RMD amount", Label20, "Label20", txtAmtRMD, "txtAmtRMD", 60)

        ' Boxes 1 to 10
        AmountBox(Me, Panel11, "Panel11", 384, 30, 200, Label21, "Label21", "1", Label22, "Label22", "IRA contributions (other than amounts in boxes 2-4, 8-10, 13a, and 14a)", Label23, "Label23", txtAmtIraContributions, "txtAmtIraContributions", 70)
        AmountBox(Me, Panel12, "Panel12", 384, 100, 200, Label24, "Label24", "2", Label24_17, "Label24_17", "Rollover contributions", Label25, "Label25", txtAmtRollover, "txtAmtRollover")
        AmountBox(Me, Panel13, "Panel13", 384, 145, 200, Label26, "Label26", "3", Label27, "Label27", "Roth IRA conversion amount", Label28, "Label28", txtAmtRothIraConversion, "txtAmtRothIraConversion")
        AmountBox(Me, Panel14, "Panel14", 384, 190, 200, Label29, "Label29", "4", Label30, "Label30", "Recharacterized contributions", Label31, "Label31", txtAmtRecharacterized, "txtAmtRecharacterized")
        AmountBox(Me, Panel15, "Panel15", 384, 235, 200, Label32, "Label32", "5", Label33, "Label33", "Fair market value of account", Label34, "Label34", txtAmtFairMarket, "txtAmtFairMarket")
        AmountBox(Me, Panel16, "Panel16", 384, 280, 200, Label35, "Label35", "6", Label36, "Label36", "Life insurance cost included in box 1", Label37, "Label37", txtAmtLifeInsurance, "txtAmtLifeInsurance", 60)
        Frame(Me, Panel17, "Panel17", 384, 340, 200, 45)
        Put(Panel17, Label38, "Label38", "7", 2, 2, 22, 16)
        Put(Panel17, chkIsIRA, "chkIsIRA", "", 24, 20, 18, 20)
        Put(Panel17, Label39, "Label39", "IRA", 42, 22, 28, 16)
        Put(Panel17, chkIsSEP, "chkIsSEP", "", 70, 20, 18, 20)
        Put(Panel17, Label40, "Label40", "SEP", 88, 22, 30, 16)
        Put(Panel17, chkIsSIMPLE, "chkIsSIMPLE", "", 118, 20, 18, 20)
        Put(Panel17, Label41, "Label41", "SIMPLE", 136, 22, 60, 16)
        Put(Panel17, chkIsRothIRA, "chkIsRothIRA", "", 24, 2, 18, 18)
        Put(Panel17, Label42, "Label42", "Roth IRA", 42, 3, 80, 16)
        AmountBox(Me, Panel18, "Panel18", 384, 385, 200, Label43, "Label43", "8", Label44, "Label44", "SEP contributions", Label45, "Label45", txtAmtSEP, "txtAmtSEP")
        AmountBox(Me, Panel19, "Panel19", 384, 430, 200, Label46, "Label46", "9", Label47, "Label47", "SIMPLE contributions", Label48, "Label48", txtAmtSIMPLE, "txtAmtSIMPLE")
        AmountBox(Me, Panel20, "Panel20", 384, 475, 200, Label49, "Label49", "10", Label50, "Label50", "Roth IRA contributions", Label51, "Label51", txtAmtRothIRA, "txtAmtRothIRA")

        ' The form's title, boxes 13a to 15b
        Frame(Me, Panel21, "Panel21", 584, 30, 192, 150)
        Put(Panel21, Label52, "Label52", "OMB No. 1545-0747", 2, 2, 186, 16)
        Put(Panel21, lblFormYear, "lblFormYear", "", 2, 20, 186, 16)
        Put(Panel21, Label54, "Label54", "Form 5498", 2, 38, 186, 18)
        Label54.Font = New Font(Font, FontStyle.Bold)
        Put(Panel21, Label55, "Label55", "IRA Contribution Information", 2, 58, 186, 18)
        Label55.Font = New Font(Font, FontStyle.Bold)
        Put(Panel21, Label56, "Label56", "Copy A For Internal Revenue Service Center", 2, 80, 186, 30)
        Put(Panel21, Label57, "Label57", "File with Form 1096.", 2, 112, 186, 16)
        AmountBox(Me, Panel22, "Panel22", 584, 180, 192, Label58, "Label58", "13a", Label59, "Label59", "Postponed/late contrib.", Label60, "Label60", txtAmtPostponed, "txtAmtPostponed")
        Frame(Me, Panel23, "Panel23", 584, 225, 96, 45)
        Caption(Panel23, Label61, "Label61", "13b", Label62, "Label62", "Year")
        Entry(Panel23, txtYearPostponed, "txtYearPostponed", 4, 20, 86)
        txtYearPostponed.MaxLength = 4
        Frame(Me, Panel24, "Panel24", 680, 225, 96, 45)
        Caption(Panel24, Label63, "Label63", "13c", Label64, "Label64", "Code")
        Entry(Panel24, txtCodePostponed, "txtCodePostponed", 4, 20, 86)
        AmountBox(Me, Panel25, "Panel25", 584, 270, 192, Label65, "Label65", "14a", Label66, "Label66", "Repayments", Label67, "Label67", txtAmtRepayments, "txtAmtRepayments")
        Frame(Me, Panel26, "Panel26", 584, 315, 192, 45)
        Caption(Panel26, Label68, "Label68", "14b", Label69, "Label69", "Code")
        Entry(Panel26, txtCodeRepayments, "txtCodeRepayments", 4, 20, 60)
        txtCodeRepayments.MaxLength = 2
        AmountBox(Me, Panel27, "Panel27", 584, 360, 192, Label70, "Label70", "15a", Label71, "Label71", "FMV of certain specified assets", Label72, "Label72", txtAmtAssetFairMarket, "txtAmtAssetFairMarket", 60)
        Frame(Me, Panel28, "Panel28", 584, 420, 192, 45)
        Caption(Panel28, Label73, "Label73", "15b", Label74, "Label74", "Code(s)")
        Entry(Panel28, txtCodeAsset, "txtCodeAsset", 4, 20, 60)
        txtCodeAsset.MaxLength = 2

        ' Code hints, shown while their box has the focus
        Put(Me, Panel29, "Panel29", "", 584, 467, 192, 70)
        Put(Panel29, insPostponed, "insPostponed", "13c: PO (postponed), FD (federally designated disaster), EO (executive order), SC (special contribution), or the law's number", 0, 0, 192, 70)
        Put(Me, Panel30, "Panel30", "", 584, 467, 192, 70)
        Put(Panel30, insRepayments, "insRepayments", "14b: QR (qualified reservist), DD (qualified disaster distribution), BA (qualified birth or adoption distribution)", 0, 0, 192, 70)
        Put(Me, Panel31, "Panel31", "", 584, 467, 192, 70)
        Put(Panel31, insAsset, "insAsset", "15b: one or two codes from A to H (see the instructions)", 0, 0, 192, 70)
        For Each hint In {insPostponed, insRepayments, insAsset}
            hint.ForeColor = Color.DarkBlue
            hint.Visible = False
        Next

        Put(Me, Panel32, "Panel32", "", 4, 545, 380, 20)
        Put(Panel32, lblTaxCount, "lblTaxCount", "", 0, 0, 380, 18)
        Put(Me, lbNotice, "lbNotice", "", 4, 575, 772, 30)
        ResumeLayout(False)
    End Sub

End Class
