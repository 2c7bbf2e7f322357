Partial Class IrsForm1099PatrUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' A plain layout of Form 1099-PATR: the payer and recipient on the left with boxes 12 and 13,
    ''' the odd boxes 1 to 11 in the middle, the form's title and the even boxes 2 to 10 on the right.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1099PatrUc"
        Size = New Size(780, 640)
        Put(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        Put(Me, chkIsVoid, "chkIsVoid", "VOID", 200, 2, 80, 22)
        Link(Me, lblInstruction, "lblInstruction", "Instructions for Form 1099-PATR", 560, 4, 216)

        ' Payer and recipient, boxes 12 and 13
        Frame(Me, Panel1, "Panel1", 4, 30, 380, 150)
        Caption(Panel1, Nothing, "", "", Label1, "Label1", "PAYER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 28)
        Entry(Panel1, txtFilerName, "txtFilerName", 4, 32, 370, True)
        Entry(Panel1, txtFilerAddressLine1, "txtFilerAddressLine1", 4, 55, 370, True)
        Entry(Panel1, txtFilerAddressLine2, "txtFilerAddressLine2", 4, 78, 370, True)
        Entry(Panel1, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", 4, 101, 370, True)
        Entry(Panel1, txtFilerPhone, "txtFilerPhone", 4, 124, 370, True)
        Frame(Me, Panel2, "Panel2", 4, 180, 190, 45)
        Caption(Panel2, Nothing, "", "", Label2, "Label2", "PAYER'S TIN")
        Entry(Panel2, txtTaxpayerNo, "txtTaxpayerNo", 4, 20, 180, True)
        Frame(Me, Panel3, "Panel3", 194, 180, 190, 45)
        Caption(Panel3, Nothing, "", "", Label3, "Label3", "RECIPIENT'S TIN")
        Entry(Panel3, txtFederalNum, "txtFederalNum", 4, 20, 180, True)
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
        Frame(Me, Panel7, "Panel7", 4, 436, 254, 45)
        Caption(Panel7, Nothing, "", "", Label12, "Label12", "Account number (see instructions)")
        Entry(Panel7, txtAccountNumber, "txtAccountNumber", 4, 20, 244)
        Frame(Me, Panel8, "Panel8", 258, 436, 126, 45)
        Caption(Panel8, Nothing, "", "", Label13, "Label13", "2nd TIN not.")
        Put(Panel8, chkIsSecondTaxIdNotice, "chkIsSecondTaxIdNotice", "", 50, 20, 20, 20)
        Frame(Me, Panel9, "Panel9", 4, 481, 380, 66)
        Caption(Panel9, Label14, "Label14", "12", Label15, "Label15", "Other credits and deductions")
        Put(Panel9, Label16, "Label16", "$", 2, 22, 12, 16)
        Entry(Panel9, txtAmtOtherCredits, "txtAmtOtherCredits", 16, 20, 140)
        txtAmtOtherCredits.TextAlign = HorizontalAlignment.Right
        Put(Panel9, Label17, "Label17", "Kind of credit or deduction", 162, 22, 210, 16)
        Entry(Panel9, txtOtherCredits, "txtOtherCredits", 16, 42, 356)
        txtOtherCredits.MaxLength = 15
        Frame(Me, Panel10, "Panel10", 4, 547, 190, 45)
        Caption(Panel10, Label18, "Label18", "13", Label19, "Label19", "Specified Coop")
        Put(Panel10, chkIsCoop, "chkIsCoop", "", 30, 20, 20, 20)

        ' Boxes 1, 3, 5, 7, 9 and 11
        AmountBox(Me, Panel11, "Panel11", 384, 30, 200, Label20, "Label20", "1", Label21, "Label21", "Patronage dividends", Label22, "Label22", txtAmtPatronage, "txtAmtPatronage")
        AmountBox(Me, Panel12, "Panel12", 384, 75, 200, Label23, "Label23", "3", Label24, "Label24", "Per-unit retain allocations", Label24_5, "Label24_5", txtAmtPerUnit, "txtAmtPerUnit")
        AmountBox(Me, Panel13, "Panel13", 384, 120, 200, Label24_8, "Label24_8", "5", Label25, "Label25", "Redemption of nonqualified notices and retain allocations", Label26, "Label26", txtAmtRedemption, "txtAmtRedemption", 60)
        AmountBox(Me, Panel14, "Panel14", 384, 180, 200, Label27, "Label27", "7", Label28, "Label28", "Qualified payments (Section 199A(b)(7))", Label29, "Label29", txtQualifiedPayments, "txtQualifiedPayments", 60)
        AmountBox(Me, Panel15, "Panel15", 384, 240, 200, Label30, "Label30", "9", Label31, "Label31", "Section 199A(a) SSTB items", Label32, "Label32", txtAmtAdjustment, "txtAmtAdjustment")
        AmountBox(Me, Panel16, "Panel16", 384, 285, 200, Label33, "Label33", "11", Label34, "Label34", "Work opportunity credit", Label35, "Label35", txtAmtWorkCredit, "txtAmtWorkCredit")

        ' The form's title, boxes 2, 4, 6, 8 and 10
        Frame(Me, Panel17, "Panel17", 584, 30, 192, 170)
        Put(Panel17, Label36, "Label36", "OMB No. 1545-0118", 2, 2, 186, 16)
        Put(Panel17, Label37, "Label37", "Form 1099-PATR", 2, 20, 186, 18)
        Label37.Font = New Font(Font, FontStyle.Bold)
        Put(Panel17, Label38, "Label38", "For calendar year 20", 2, 44, 120, 16)
        Put(Panel17, txtYear, "txtYear", "", 122, 41, 28, 20)
        txtYear.ReadOnly = True
        Put(Panel17, Label40, "Label40", "Taxable Distributions Received From Cooperatives", 2, 66, 186, 32)
        Label40.Font = New Font(Font, FontStyle.Bold)
        Put(Panel17, Label41, "Label41", "Copy A For Internal Revenue Service Center", 2, 102, 186, 30)
        Put(Panel17, Label42, "Label42", "File with Form 1096.", 2, 134, 186, 16)
        AmountBox(Me, Panel18, "Panel18", 584, 200, 192, Label43, "Label43", "2", Label44, "Label44", "Nonpatronage distributions", Label45, "Label45", txtAmtNonPatronage, "txtAmtNonPatronage")
        AmountBox(Me, Panel19, "Panel19", 584, 245, 192, Label46, "Label46", "4", Label47, "Label47", "Federal income tax withheld", Label48, "Label48", txtAmtFederalTax, "txtAmtFederalTax")
        AmountBox(Me, Panel20, "Panel20", 584, 290, 192, Label49, "Label49", "6", Label50, "Label50", "Section 199A(g) deduction", Label51, "Label51", txtAmtDomestic, "txtAmtDomestic")
        AmountBox(Me, Panel24, "Panel24", 584, 335, 192, Label52, "Label52", "8", Label53, "Label53", "Section 199A(a) qual. items", Label54, "Label54", txtAmtNonqualified, "txtAmtNonqualified")
        AmountBox(Me, Panel25, "Panel25", 584, 380, 192, Label55, "Label55", "10", Label56, "Label56", "Investment credit", Label39, "Label39", txtAmtInvestment, "txtAmtInvestment")

        Put(Me, Panel28, "Panel28", "", 4, 600, 772, 34)
        Put(Panel28, lbNotice, "lbNotice", "", 0, 0, 772, 32)
        ResumeLayout(False)
    End Sub

End Class
