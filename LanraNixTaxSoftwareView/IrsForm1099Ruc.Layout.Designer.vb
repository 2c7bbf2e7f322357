Partial Class IrsForm1099Ruc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' A plain layout of Form 1099-R: the payer and recipient on the left with boxes 10 to 13, boxes 1
    ''' to 9a in the middle, the form's title with boxes 4, 6 and 9b on the right, and the state and
    ''' local lines (14 to 19) across the bottom.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1099Ruc"
        Size = New Size(780, 700)
        Put(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        Put(Me, chkIsVoid, "chkIsVoid", "VOID", 200, 2, 80, 22)
        Link(Me, lblInstruction, "lblInstruction", "Instructions for Form 1099-R", 560, 4, 216)

        ' Payer and recipient, boxes 10 to 13 and the account number
        Frame(Me, Panel1, "Panel1", 4, 30, 380, 150)
        Caption(Panel1, Nothing, "", "", Label1, "Label1", "PAYER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 28)
        Entry(Panel1, txtFilerName, "txtFilerName", 4, 32, 370, True)
        Entry(Panel1, txtFilerAddressLine1, "txtFilerAddressLine1", 4, 55, 370, True)
        Entry(Panel1, txtFilerAddressLine2, "txtFilerAddressLine2", 4, 78, 370, True)
        Entry(Panel1, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", 4, 101, 370, True)
        Entry(Panel1, txtFilerPhone, "txtFilerPhone", 4, 124, 370, True)
        Frame(Me, Panel2, "Panel2", 4, 180, 190, 45)
        Caption(Panel2, Nothing, "", "", Label2, "Label2", "PAYER'S TIN")
        Entry(Panel2, txtFederalNum, "txtFederalNum", 4, 20, 180, True)
        Frame(Me, Panel3, "Panel3", 194, 180, 190, 45)
        Caption(Panel3, Nothing, "", "", Label3, "Label3", "RECIPIENT'S TIN")
        Entry(Panel3, txtTaxpayerNo, "txtTaxpayerNo", 4, 20, 180, True)
        Frame(Me, Panel4, "Panel4", 4, 225, 380, 100)
        Caption(Panel4, Nothing, "", "", Label4, "Label4", "RECIPIENT'S name")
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
        AmountBox(Me, Panel7, "Panel7", 4, 436, 126, Label12, "Label12", "10", Label13, "Label13", "Amount allocable to IRR within 5 years", Label14, "Label14", txtAmtToIRR, "txtAmtToIRR", 70)
        Frame(Me, Panel8, "Panel8", 130, 436, 127, 70)
        Caption(Panel8, Label16, "Label16", "11", Label17, "Label17", "1st year of desig. Roth contrib.", 30)
        Entry(Panel8, txtFirstYearOfRoth, "txtFirstYearOfRoth", 16, 45, 50)
        txtFirstYearOfRoth.MaxLength = 4
        Frame(Me, Panel9, "Panel9", 257, 436, 127, 70)
        Caption(Panel9, Label18, "Label18", "12", Label19, "Label19", "FATCA filing requirement", 30)
        Put(Panel9, chkIsFATCA, "chkIsFATCA", "", 40, 45, 20, 20)
        Frame(Me, Panel10, "Panel10", 4, 506, 150, 45)
        Caption(Panel10, Label20, "Label20", "13", Label21, "Label21", "Date of payment")
        Entry(Panel10, dtpPaymentDate, "dtpPaymentDate", 16, 20, 100)
        dtpPaymentDate.MaxLength = 10
        Frame(Me, Panel11, "Panel11", 154, 506, 230, 45)
        Caption(Panel11, Nothing, "", "", Label22, "Label22", "Account number (see instructions)")
        Entry(Panel11, txtAccountNumber, "txtAccountNumber", 4, 20, 220)

        ' Boxes 1 to 9a
        AmountBox(Me, Panel12, "Panel12", 384, 30, 200, Label23, "Label23", "1", Label24, "Label24", "Gross distribution", Label24_8, "Label24_8", txtAmtGrossDistribution, "txtAmtGrossDistribution")
        AmountBox(Me, Panel13, "Panel13", 384, 75, 200, Label25, "Label25", "2a", Label26, "Label26", "Taxable amount", Label27, "Label27", txtAmtTaxable, "txtAmtTaxable")
        Frame(Me, Panel14, "Panel14", 384, 120, 200, 60)
        Put(Panel14, Label28, "Label28", "2b", 2, 2, 22, 16)
        Put(Panel14, Label29, "Label29", "Taxable amount not determined", 24, 2, 120, 30)
        Put(Panel14, chkIsNotDetermined, "chkIsNotDetermined", "", 150, 6, 20, 20)
        Put(Panel14, Label30, "Label30", "Total distribution", 24, 36, 120, 16)
        Put(Panel14, chkIsTotalDistribution, "chkIsTotalDistribution", "", 150, 34, 20, 20)
        AmountBox(Me, Panel15, "Panel15", 384, 180, 200, Label31, "Label31", "3", Label32, "Label32", "Capital gain (included in box 2a)", Label33, "Label33", txtAmtCapitalGain, "txtAmtCapitalGain", 60)
        AmountBox(Me, Panel16, "Panel16", 384, 240, 200, Label34, "Label34", "5", Label35, "Label35", "Employee contributions/Designated Roth contributions or insurance premiums", Label36, "Label36", txtAmtInsurance, "txtAmtInsurance", 70)
        Frame(Me, Panel17, "Panel17", 384, 310, 200, 45)
        Caption(Panel17, Label37, "Label37", "7", Label38, "Label38", "Distribution code(s)")
        Entry(Panel17, txtDistributionCode, "txtDistributionCode", 16, 20, 40)
        txtDistributionCode.MaxLength = 2
        Put(Panel17, Label39, "Label39", "IRA/SEP/SIMPLE", 70, 22, 100, 16)
        Put(Panel17, chkIsIRASEPSIMPLE, "chkIsIRASEPSIMPLE", "", 174, 20, 20, 20)
        Frame(Me, Panel18, "Panel18", 384, 355, 200, 45)
        Caption(Panel18, Label40, "Label40", "8", Label41, "Label41", "Other")
        Put(Panel18, Label42, "Label42", "$", 2, 22, 12, 16)
        Entry(Panel18, txtAmtOther, "txtAmtOther", 16, 20, 110)
        txtAmtOther.TextAlign = HorizontalAlignment.Right
        Entry(Panel18, txtPercentOther, "txtPercentOther", 132, 20, 44)
        txtPercentOther.MaxLength = 3
        Put(Panel18, Label43, "Label43", "%", 178, 22, 16, 16)
        Frame(Me, Panel19, "Panel19", 384, 400, 200, 60)
        Caption(Panel19, Label44, "Label44", "9a", Label46, "Label46", "Your percentage of total distribution", 30)
        Entry(Panel19, txtYourPercentage, "txtYourPercentage", 16, 35, 44)
        txtYourPercentage.MaxLength = 3
        Put(Panel19, Label47, "Label47", "%", 62, 37, 16, 16)

        ' The form's title, boxes 4, 6 and 9b
        Frame(Me, Panel20, "Panel20", 584, 30, 192, 165)
        Put(Panel20, Label48, "Label48", "OMB No. 1545-0119", 2, 2, 186, 16)
        Put(Panel20, lblFormYear, "lblFormYear", "", 2, 20, 186, 16)
        Put(Panel20, Label49, "Label49", "Form 1099-R", 2, 38, 186, 18)
        Label49.Font = New Font(Font, FontStyle.Bold)
        Put(Panel20, Label50, "Label50", "Distributions From Pensions, Annuities, Retirement or Profit-Sharing Plans, IRAs, Insurance Contracts, etc.", 2, 58, 186, 58)
        Put(Panel20, Label51, "Label51", "Copy A For Internal Revenue Service Center", 2, 118, 186, 28)
        Put(Panel20, Label52, "Label52", "File with Form 1096.", 2, 146, 186, 16)
        AmountBox(Me, Panel21, "Panel21", 584, 195, 192, Label53, "Label53", "4", Label54, "Label54", "Federal income tax withheld", Label55, "Label55", txtAmtFederalTax, "txtAmtFederalTax")
        AmountBox(Me, Panel22, "Panel22", 584, 240, 192, Label56, "Label56", "6", Label57, "Label57", "Net unrealized appreciation in employer's securities", Label58, "Label58", txtAmtSecurities, "txtAmtSecurities", 60)
        AmountBox(Me, Panel23, "Panel23", 584, 300, 192, Label59, "Label59", "9b", Label60, "Label60", "Total employee contributions", Label61, "Label61", txtAmtTotalContribution, "txtAmtTotalContribution")
        Frame(Me, Panel24, "Panel24", 584, 345, 192, 85)
        Put(Panel24, Label62, "Label62", "Department of the Treasury - Internal Revenue Service", 2, 2, 186, 30)
        Put(Panel24, Label89, "Label89", "www.irs.gov/Form1099R", 2, 34, 186, 16)
        Put(Panel24, Label90, "Label90", "Do Not Cut or Separate Forms on This Page", 2, 52, 186, 30)
        ' Boxes that the form's code never reads.
        Put(Panel24, TextBox4, "TextBox4", "", 0, 0, 10, 20)
        Put(Panel24, TextBox5, "TextBox5", "", 0, 0, 10, 20)
        Put(Panel24, TextBox9, "TextBox9", "", 0, 0, 10, 20)
        Put(Panel24, lblClientId, "lblClientId", "", 0, 0, 10, 20)
        For Each t In {TextBox4, TextBox5, TextBox9, lblClientId}
            t.Visible = False
        Next

        ' State and local lines: boxes 14 to 19
        Frame(Me, Panel25, "Panel25", 4, 556, 128, 70)
        Put(Panel25, Label63, "Label63", "14 State tax withheld", 2, 2, 122, 16)
        Put(Panel25, Label64, "Label64", "$", 2, 22, 12, 16)
        Put(Panel25, Label65, "Label65", "$", 2, 46, 12, 16)
        Entry(Panel25, txtStateTaxWithheld1, "txtStateTaxWithheld1", 16, 20, 106)
        Entry(Panel25, txtStateTaxWithheld2, "txtStateTaxWithheld2", 16, 44, 106)
        Frame(Me, Panel30, "Panel30", 132, 556, 160, 70)
        Put(Panel30, Label66, "Label66", "15 State/Payer's state no.", 2, 2, 154, 16)
        Put(Panel30, Label74, "Label74", "1", 2, 22, 10, 16)
        Put(Panel30, Label75, "Label75", "2", 2, 46, 10, 16)
        Entry(Panel30, txtState1, "txtState1", 14, 20, 30)
        Entry(Panel30, txtState2, "txtState2", 14, 44, 30)
        txtState1.MaxLength = 2 : txtState2.MaxLength = 2
        Entry(Panel30, txtStateIdNo1, "txtStateIdNo1", 48, 20, 106)
        Entry(Panel30, txtStateIdNo2, "txtStateIdNo2", 48, 44, 106)
        Frame(Me, Panel31, "Panel31", 292, 556, 120, 70)
        Put(Panel31, Label76, "Label76", "16 State distribution", 2, 2, 114, 16)
        Put(Panel31, Label77, "Label77", "$", 2, 22, 12, 16)
        Put(Panel31, Label78, "Label78", "$", 2, 46, 12, 16)
        Entry(Panel31, txtStateDistribution1, "txtStateDistribution1", 16, 20, 98)
        Entry(Panel31, txtStateDistribution2, "txtStateDistribution2", 16, 44, 98)
        Frame(Me, Panel32, "Panel32", 412, 556, 120, 70)
        Put(Panel32, Label82, "Label82", "17 Local tax withheld", 2, 2, 114, 16)
        Put(Panel32, Label83, "Label83", "$", 2, 22, 12, 16)
        Put(Panel32, Label84, "Label84", "$", 2, 46, 12, 16)
        Entry(Panel32, txtLocalTaxWithheld1, "txtLocalTaxWithheld1", 16, 20, 98)
        Entry(Panel32, txtLocalTaxWithheld2, "txtLocalTaxWithheld2", 16, 44, 98)
        Frame(Me, Panel33, "Panel33", 532, 556, 120, 70)
        Put(Panel33, Label85, "Label85", "18 Name of locality", 2, 2, 114, 16)
        Entry(Panel33, txtLocal1, "txtLocal1", 4, 20, 110)
        Entry(Panel33, txtLocal2, "txtLocal2", 4, 44, 110)
        Frame(Me, Panel34, "Panel34", 652, 556, 124, 70)
        Put(Panel34, Label86, "Label86", "19 Local distribution", 2, 2, 118, 16)
        Put(Panel34, Label87, "Label87", "$", 2, 22, 12, 16)
        Put(Panel34, Label88, "Label88", "$", 2, 46, 12, 16)
        Entry(Panel34, txtLocalDistribution1, "txtLocalDistribution1", 16, 20, 102)
        Entry(Panel34, txtLocalDistribution2, "txtLocalDistribution2", 16, 44, 102)
        For Each t In {txtStateTaxWithheld1, txtStateTaxWithheld2, txtStateDistribution1, txtStateDistribution2, txtLocalTaxWithheld1,
                       txtLocalTaxWithheld2, txtLocalDistribution1, txtLocalDistribution2}
            t.TextAlign = HorizontalAlignment.Right
        Next

        Put(Me, lblEfileMsg, "lblEfileMsg", "", 4, 630, 380, 16)
        Put(Me, lbNotice, "lbNotice", "", 4, 650, 772, 30)
        ResumeLayout(False)
    End Sub

End Class
