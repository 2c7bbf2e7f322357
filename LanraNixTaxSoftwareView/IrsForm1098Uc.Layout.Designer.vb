Partial Class IrsForm1098Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' A plain layout of Form 1098: the lender and borrower on the left, boxes 1 to 8 and 11 in the
    ''' middle, the form's title on the right; boxes 9 and 10 and the account number below the borrower.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1098Uc"
        Size = New Size(780, 620)
        Put(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        Put(Me, chkIsVoid, "chkIsVoid", "VOID", 200, 2, 80, 22)
        Link(Me, lblInstruction, "lblInstruction", "Instructions for Form 1098", 560, 4, 216)

        ' Lender and borrower
        Frame(Me, Panel4, "Panel4", 4, 30, 380, 150)
        Caption(Panel4, Nothing, "", "", Label3, "Label3", "RECIPIENT'S/LENDER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 28)
        Entry(Panel4, txtFilerName, "txtFilerName", 4, 32, 370, True)
        Entry(Panel4, txtFilerAddressLine1, "txtFilerAddressLine1", 4, 55, 370, True)
        Entry(Panel4, txtFilerAddressLine2, "txtFilerAddressLine2", 4, 78, 370, True)
        Entry(Panel4, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", 4, 101, 370, True)
        Entry(Panel4, txtFilerPhone, "txtFilerPhone", 4, 124, 370, True)
        Frame(Me, Panel9, "Panel9", 4, 180, 190, 45)
        Caption(Panel9, Nothing, "", "", Label26, "Label26", "RECIPIENT'S/LENDER'S TIN")
        Entry(Panel9, txtFederalNum, "txtFederalNum", 4, 20, 180, True)
        Frame(Me, Panel10, "Panel10", 194, 180, 190, 45)
        Caption(Panel10, Nothing, "", "", Label33, "Label33", "PAYER'S/BORROWER'S TIN")
        Entry(Panel10, txtTaxpayerNo, "txtTaxpayerNo", 4, 20, 180, True)
        Frame(Me, Panel14, "Panel14", 4, 225, 380, 100)
        Caption(Panel14, Nothing, "", "", Label43, "Label43", "PAYER'S/BORROWER'S name")
        Put(Panel14, Label38, "Label38", "First", 4, 17, 120, 14)
        Put(Panel14, Label32, "Label32", "MI", 128, 17, 30, 14)
        Put(Panel14, Label22, "Label22", "Last", 162, 17, 150, 14)
        Put(Panel14, Label1, "Label1", "Suffix", 316, 17, 58, 14)
        Entry(Panel14, txtRecipientNameFirst, "txtRecipientNameFirst", 4, 32, 120, True)
        Entry(Panel14, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", 128, 32, 30, True)
        Entry(Panel14, txtRecipientNameLast, "txtRecipientNameLast", 162, 32, 150, True)
        Entry(Panel14, txtRecipientNameSuffix, "txtRecipientNameSuffix", 316, 32, 58, True)
        Put(Panel14, Label20, "Label20", "Company or second name line", 4, 56, 370, 14)
        Entry(Panel14, txtCompanyName, "txtCompanyName", 4, 72, 370, True)
        Frame(Me, Panel16, "Panel16", 4, 325, 380, 66)
        Caption(Panel16, Nothing, "", "", Label57, "Label57", "Street address (including apt. no.)")
        Entry(Panel16, txtRecipientAddressLine1, "txtRecipientAddressLine1", 4, 19, 370, True)
        Entry(Panel16, txtRecipientAddressLine2, "txtRecipientAddressLine2", 4, 42, 370, True)
        Frame(Me, Panel5, "Panel5", 4, 391, 380, 45)
        Caption(Panel5, Nothing, "", "", Label24_17, "Label24_17", "City or town, state or province, country, and ZIP or foreign postal code")
        Entry(Panel5, txtRecipientAddressCityStateZip, "txtRecipientAddressCityStateZip", 4, 20, 370, True)
        Frame(Me, Panel3, "Panel3", 4, 436, 130, 64)
        Caption(Panel3, Label29, "Label29", "9", Label31, "Label31", "Number of properties securing the mortgage", 30)
        Entry(Panel3, txtMortgagedNum, "txtMortgagedNum", 4, 38, 60)
        txtMortgagedNum.MaxLength = 4
        Frame(Me, Panel15, "Panel15", 134, 436, 250, 64)
        Caption(Panel15, Label35, "Label35", "10", Label36, "Label36", "Other")
        Entry(Panel15, txtOther1, "txtOther1", 4, 18, 240)
        Entry(Panel15, txtOther2, "txtOther2", 4, 40, 240)
        Frame(Me, Panel25, "Panel25", 4, 500, 380, 45)
        Caption(Panel25, Nothing, "", "", Label56, "Label56", "Account number (see instructions)")
        Entry(Panel25, txtAccountNumber, "txtAccountNumber", 4, 20, 370)

        ' Boxes 1 to 8 and 11
        AmountBox(Me, Panel1, "Panel1", 384, 30, 200, Label2, "Label2", "1", Label4, "Label4", "Mortgage interest received from payer(s)/borrower(s)", Label5, "Label5", txtMortage, "txtMortage", 60)
        AmountBox(Me, Panel2, "Panel2", 384, 90, 200, Label6, "Label6", "2", Label7, "Label7", "Outstanding mortgage principal", Label8, "Label8", txtOutStandingMor, "txtOutStandingMor")
        Frame(Me, Panel6, "Panel6", 384, 135, 200, 45)
        Caption(Panel6, Label9, "Label9", "3", Label10, "Label10", "Mortgage origination date")
        Entry(Panel6, dtpOrigination, "dtpOrigination", 16, 20, 100)
        dtpOrigination.MaxLength = 10
        AmountBox(Me, Panel7, "Panel7", 384, 180, 200, Label11, "Label11", "4", Label12, "Label12", "Refund of overpaid interest", Label13, "Label13", txtRefundOverpaid, "txtRefundOverpaid")
        AmountBox(Me, Panel8, "Panel8", 384, 225, 200, Label14, "Label14", "5", Label15, "Label15", "Mortgage insurance premiums", Label16, "Label16", txtMortgageIns, "txtMortgageIns")
        AmountBox(Me, Panel11, "Panel11", 384, 270, 200, Label17, "Label17", "6", Label18, "Label18", "Points paid on purchase of principal residence", Label19, "Label19", txtPointPaid, "txtPointPaid", 60)
        Frame(Me, Panel12, "Panel12", 384, 330, 392, 50)
        Caption(Panel12, Label21, "Label21", "7", Label23, "Label23", "If address of property securing mortgage is the same as PAYER'S/BORROWER'S address, check the box", 28)
        Put(Panel12, chkHasSameAddress, "chkHasSameAddress", "", 24, 30, 20, 18)
        Frame(Me, Panel13, "Panel13", 384, 380, 392, 120)
        Caption(Panel13, Label24, "Label24", "8", Label24_5, "Label24_5", "Address or description of property securing mortgage")
        Entry(Panel13, txtPropetyDescription1, "txtPropetyDescription1", 4, 19, 382)
        Entry(Panel13, txtPropetyDescription2, "txtPropetyDescription2", 4, 43, 382)
        Entry(Panel13, txtPropetyDescription3, "txtPropetyDescription3", 4, 67, 382)
        Entry(Panel13, txtPropetyDescription4, "txtPropetyDescription4", 4, 91, 382)
        Frame(Me, Panel17, "Panel17", 384, 500, 200, 45)
        Caption(Panel17, Label24_8, "Label24_8", "11", Label25, "Label25", "Mortgage acquisition date")
        Entry(Panel17, dtpAcquisition, "dtpAcquisition", 16, 20, 100)
        dtpAcquisition.MaxLength = 10

        ' The form's title
        Frame(Me, Panel18, "Panel18", 584, 30, 192, 190)
        Put(Panel18, Label27, "Label27", "OMB No. 1545-1380", 2, 2, 186, 16)
        Put(Panel18, Label28, "Label28", "Form 1098", 2, 20, 186, 18)
        Label28.Font = New Font(Font, FontStyle.Bold)
        Put(Panel18, Label30, "Label30", "(Rev. January 2022)", 2, 40, 186, 16)
        Put(Panel18, Label34, "Label34", "For calendar year", 2, 60, 110, 16)
        Put(Panel18, Label37, "Label37", "20", 112, 60, 18, 16)
        Put(Panel18, txtYear, "txtYear", "", 130, 57, 28, 20)
        txtYear.ReadOnly = True
        Put(Panel18, Label39, "Label39", "Mortgage Interest Statement", 2, 84, 186, 18)
        Label39.Font = New Font(Font, FontStyle.Bold)
        Put(Panel18, Label40, "Label40", "Copy A For Internal Revenue Service Center", 2, 108, 186, 32)
        Put(Panel18, Label41, "Label41", "File with Form 1096.", 2, 144, 186, 16)
        Frame(Me, Panel19, "Panel19", 584, 220, 192, 80)
        Put(Panel19, Label47, "Label47", "The information in boxes 1 through 9 and 11 may be subject to limitations on the deduction of mortgage interest.", 2, 2, 186, 74)
        Frame(Me, Panel24, "Panel24", 584, 300, 192, 30)
        Put(Panel24, Label48, "Label48", "Department of the Treasury - Internal Revenue Service", 2, 2, 186, 26)
        Put(Panel24, lblClientId, "lblClientId", "", 0, 0, 10, 20)
        lblClientId.Visible = False

        Put(Me, lblEfileMsg, "lblEfileMsg", "", 4, 550, 380, 16)
        Put(Me, lbNotice, "lbNotice", "", 4, 575, 772, 30)
        ResumeLayout(False)
    End Sub

End Class
