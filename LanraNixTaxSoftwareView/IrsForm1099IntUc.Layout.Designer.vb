Partial Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' A plain layout of Form 1099-INT: the payer and recipient on the left, boxes 1 to 14 in the
    ''' IRS form's order in the middle and right columns, the state lines (15 to 17) below.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1099IntUc"
        Size = New Size(880, 640)

        ' Header
        chkIsCorrected = New CheckBox : Put(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        chkIsVoid = New CheckBox : Put(Me, chkIsVoid, "chkIsVoid", "VOID", 200, 2, 80, 22)
        lblInstruction = New Label With {.ForeColor = Color.Blue, .Cursor = Cursors.Hand, .Font = New Font(Font, FontStyle.Underline)}
        Put(Me, lblInstruction, "lblInstruction", "Instructions for Form 1099-INT", 620, 4, 250, 18)

        ' Payer and recipient
        Panel11 = New Panel : Label36 = New Label : txtFilerName = New TextBox : txtFilerAddressLine1 = New TextBox
        txtFilerAddressLine2 = New TextBox : txtFilerAddressCityStateZip = New TextBox : txtFilerPhone = New TextBox
        Frame(Panel11, "Panel11", 4, 30, 396, 150)
        Put(Panel11, Label36, "Label36", "PAYER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.", 2, 2, 390, 28)
        Entry(Panel11, txtFilerName, "txtFilerName", 4, 32, 386)
        Entry(Panel11, txtFilerAddressLine1, "txtFilerAddressLine1", 4, 55, 386)
        Entry(Panel11, txtFilerAddressLine2, "txtFilerAddressLine2", 4, 78, 386)
        Entry(Panel11, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", 4, 101, 386)
        Entry(Panel11, txtFilerPhone, "txtFilerPhone", 4, 124, 386)

        Panel9 = New Panel : Label26 = New Label : txtTaxpayerNo = New TextBox
        Frame(Panel9, "Panel9", 4, 180, 198, 45)
        Put(Panel9, Label26, "Label26", "PAYER'S TIN", 2, 2, 190, 16)
        Entry(Panel9, txtTaxpayerNo, "txtTaxpayerNo", 4, 20, 188)
        Panel10 = New Panel : Label33 = New Label : txtFederalNum = New TextBox
        Frame(Panel10, "Panel10", 202, 180, 198, 45)
        Put(Panel10, Label33, "Label33", "RECIPIENT'S TIN", 2, 2, 190, 16)
        Entry(Panel10, txtFederalNum, "txtFederalNum", 4, 20, 188)

        Panel14 = New Panel : Label43 = New Label : Label38 = New Label : Label32 = New Label : Label22 = New Label : Label1 = New Label
        Label20 = New Label : txtRecipientNameFirst = New TextBox : txtRecipientNameMiddleInitial = New TextBox
        txtRecipientNameLast = New TextBox : txtRecipientNameSuffix = New TextBox : txtCompanyName = New TextBox
        Frame(Panel14, "Panel14", 4, 225, 396, 100)
        Put(Panel14, Label43, "Label43", "RECIPIENT'S name", 2, 2, 390, 16)
        Put(Panel14, Label38, "Label38", "First", 4, 18, 120, 14)
        Put(Panel14, Label32, "Label32", "MI", 128, 18, 30, 14)
        Put(Panel14, Label22, "Label22", "Last", 162, 18, 170, 14)
        Put(Panel14, Label1, "Label1", "Suffix", 336, 18, 54, 14)
        Entry(Panel14, txtRecipientNameFirst, "txtRecipientNameFirst", 4, 33, 120)
        Entry(Panel14, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", 128, 33, 30)
        Entry(Panel14, txtRecipientNameLast, "txtRecipientNameLast", 162, 33, 170)
        Entry(Panel14, txtRecipientNameSuffix, "txtRecipientNameSuffix", 336, 33, 54)
        Put(Panel14, Label20, "Label20", "Company or second name line", 4, 56, 386, 14)
        Entry(Panel14, txtCompanyName, "txtCompanyName", 4, 72, 386)

        Panel16 = New Panel : Label57 = New Label : txtRecipientAddressLine1 = New TextBox : txtRecipientAddressLine2 = New TextBox
        Frame(Panel16, "Panel16", 4, 325, 396, 66)
        Put(Panel16, Label57, "Label57", "Street address (including apt. no.)", 2, 2, 390, 16)
        Entry(Panel16, txtRecipientAddressLine1, "txtRecipientAddressLine1", 4, 19, 386)
        Entry(Panel16, txtRecipientAddressLine2, "txtRecipientAddressLine2", 4, 42, 386)

        Panel5 = New Panel : Label24_17 = New Label : txtRecipientAddressCityStateZip = New TextBox
        Frame(Panel5, "Panel5", 4, 391, 396, 52)
        Put(Panel5, Label24_17, "Label24_17", "City or town, state or province, country, and ZIP or foreign postal code", 2, 2, 390, 16)
        Entry(Panel5, txtRecipientAddressCityStateZip, "txtRecipientAddressCityStateZip", 4, 24, 386)

        Panel28 = New Panel : Label72 = New Label : chkIsFatcaFilingRequirement = New CheckBox
        Frame(Panel28, "Panel28", 4, 443, 110, 52)
        Put(Panel28, Label72, "Label72", "FATCA filing requirement", 2, 2, 104, 28)
        Put(Panel28, chkIsFatcaFilingRequirement, "chkIsFatcaFilingRequirement", "", 40, 28, 20, 20)
        Panel3 = New Panel : Label29 = New Label : txtAccountNumber = New TextBox
        Frame(Panel3, "Panel3", 114, 443, 206, 52)
        Put(Panel3, Label29, "Label29", "Account number (see instructions)", 2, 2, 200, 16)
        Entry(Panel3, txtAccountNumber, "txtAccountNumber", 4, 24, 196, False)
        Panel6 = New Panel : Label73 = New Label : chkIsSecondTaxIdNotice = New CheckBox
        Frame(Panel6, "Panel6", 320, 443, 80, 52)
        Put(Panel6, Label73, "Label73", "2nd TIN not.", 2, 2, 74, 16)
        Put(Panel6, chkIsSecondTaxIdNotice, "chkIsSecondTaxIdNotice", "", 28, 24, 20, 20)

        ' Middle column: payer's RTN and boxes 1, 2, 3, 4, 6, 8, 10, 12 and 14
        Panel12 = New Panel : Label19 = New Label : txtPayerRTN = New TextBox
        Frame(Panel12, "Panel12", 400, 30, 230, 45)
        Put(Panel12, Label19, "Label19", "Payer's RTN (optional)", 2, 2, 224, 16)
        Entry(Panel12, txtPayerRTN, "txtPayerRTN", 4, 20, 220, False)
        Panel1 = New Panel : Label2 = New Label : Label3 = New Label : Label30 = New Label : txtInterestIncome = New TextBox
        AmountBox(Panel1, "Panel1", 400, 75, Label2, "Label2", "1", Label3, "Label3", "Interest income", Label30, "Label30", txtInterestIncome, "txtInterestIncome")
        Panel2 = New Panel : Label4 = New Label : Label6 = New Label : Label41 = New Label : txtEarlyWithdrawal = New TextBox
        AmountBox(Panel2, "Panel2", 400, 120, Label4, "Label4", "2", Label6, "Label6", "Early withdrawal penalty", Label41, "Label41", txtEarlyWithdrawal, "txtEarlyWithdrawal")
        Panel4 = New Panel : Label8 = New Label : Label9 = New Label : Label45 = New Label : txtUSSavingsAndTreas = New TextBox
        AmountBox(Panel4, "Panel4", 400, 165, Label8, "Label8", "3", Label9, "Label9", "Interest on U.S. Savings Bonds and Treasury obligations", Label45, "Label45", txtUSSavingsAndTreas, "txtUSSavingsAndTreas")
        Panel17 = New Panel : Label10 = New Label : Label11 = New Label : Label56 = New Label : txtFederalIncome = New TextBox
        AmountBox(Panel17, "Panel17", 400, 210, Label10, "Label10", "4", Label11, "Label11", "Federal income tax withheld", Label56, "Label56", txtFederalIncome, "txtFederalIncome")
        Panel19 = New Panel : Label34 = New Label : Label44 = New Label : Label46 = New Label : txtForeignTax = New TextBox
        AmountBox(Panel19, "Panel19", 400, 255, Label34, "Label34", "6", Label44, "Label44", "Foreign tax paid", Label46, "Label46", txtForeignTax, "txtForeignTax")
        Panel7 = New Panel : Label51 = New Label : Label52 = New Label : Label53 = New Label : txtTaxExempt = New TextBox
        AmountBox(Panel7, "Panel7", 400, 300, Label51, "Label51", "8", Label52, "Label52", "Tax-exempt interest", Label53, "Label53", txtTaxExempt, "txtTaxExempt")
        Panel21 = New Panel : Label48 = New Label : Label54 = New Label : Label55 = New Label : txtMarketDiscount = New TextBox
        AmountBox(Panel21, "Panel21", 400, 345, Label48, "Label48", "10", Label54, "Label54", "Market discount", Label55, "Label55", txtMarketDiscount, "txtMarketDiscount")
        Panel23 = New Panel : Label61 = New Label : Label62 = New Label : Label63 = New Label : txtBondPremiumOnTreasury = New TextBox
        AmountBox(Panel23, "Panel23", 400, 390, Label61, "Label61", "12", Label62, "Label62", "Bond premium on Treasury obligations", Label63, "Label63", txtBondPremiumOnTreasury, "txtBondPremiumOnTreasury")
        Panel25 = New Panel : Label64 = New Label : Label65 = New Label : txtTaxExemptAndCUSIPNo = New TextBox
        Frame(Panel25, "Panel25", 400, 435, 230, 60)
        Put(Panel25, Label64, "Label64", "14", 2, 2, 22, 16)
        Put(Panel25, Label65, "Label65", "Tax-exempt and tax credit bond CUSIP no.", 24, 2, 202, 28)
        Entry(Panel25, txtTaxExemptAndCUSIPNo, "txtTaxExemptAndCUSIPNo", 4, 34, 220, False)

        ' Right column: the form's title, then boxes 5, 7, 9, 11 and 13
        Panel24 = New Panel : Label12 = New Label : Label13 = New Label : Label14 = New Label : Label17 = New Label : txtYear = New TextBox
        Frame(Panel24, "Panel24", 630, 30, 246, 90)
        Put(Panel24, Label12, "Label12", "OMB No. 1545-0112", 2, 2, 240, 16)
        Put(Panel24, Label13, "Label13", "Form 1099-INT", 2, 20, 240, 18)
        Label13.Font = New Font(Font, FontStyle.Bold)
        Put(Panel24, Label14, "Label14", "Calendar year", 2, 44, 90, 16)
        Put(Panel24, Label17, "Label17", "20", 92, 44, 18, 16)
        Put(Panel24, txtYear, "txtYear", "", 110, 41, 28, 20)
        txtYear.ReadOnly = True
        Panel15 = New Panel : Label16 = New Label : Label18 = New Label : Label27 = New Label : Label37 = New Label
        Frame(Panel15, "Panel15", 630, 120, 246, 90)
        Put(Panel15, Label16, "Label16", "Interest Income", 2, 2, 240, 18)
        Label16.Font = New Font(Font, FontStyle.Bold)
        Put(Panel15, Label18, "Label18", "Copy A", 2, 22, 240, 16)
        Put(Panel15, Label27, "Label27", "For Internal Revenue Service Center", 2, 40, 240, 16)
        Put(Panel15, Label37, "Label37", "File with Form 1096.", 2, 58, 240, 16)
        Panel13 = New Panel : Label24 = New Label : Label42 = New Label : Label81 = New Label : txtInvestment = New TextBox
        AmountBox(Panel13, "Panel13", 630, 210, Label24, "Label24", "5", Label42, "Label42", "Investment expenses", Label81, "Label81", txtInvestment, "txtInvestment", 246)
        Panel18 = New Panel : Label5 = New Label : Label7 = New Label : txtForeignOrUSpossession = New TextBox
        Frame(Panel18, "Panel18", 630, 255, 246, 45)
        Put(Panel18, Label5, "Label5", "7", 2, 2, 22, 16)
        Put(Panel18, Label7, "Label7", "Foreign country or U.S. possession", 24, 2, 218, 16)
        Entry(Panel18, txtForeignOrUSpossession, "txtForeignOrUSpossession", 4, 20, 236, False)
        Panel20 = New Panel : Label47 = New Label : Label49 = New Label : Label50 = New Label : txtSpecifiedPrivate = New TextBox
        AmountBox(Panel20, "Panel20", 630, 300, Label47, "Label47", "9", Label49, "Label49", "Specified private activity bond interest", Label50, "Label50", txtSpecifiedPrivate, "txtSpecifiedPrivate", 246)
        Panel8 = New Panel : Label21 = New Label : Label25 = New Label : Label28 = New Label : txtBondPremium = New TextBox
        AmountBox(Panel8, "Panel8", 630, 345, Label21, "Label21", "11", Label25, "Label25", "Bond premium", Label28, "Label28", txtBondPremium, "txtBondPremium", 246)
        Panel22 = New Panel : Label58 = New Label : Label59 = New Label : Label60 = New Label : txtBondPremiumOnTaxExempt = New TextBox
        AmountBox(Panel22, "Panel22", 630, 390, Label58, "Label58", "13", Label59, "Label59", "Bond premium on tax-exempt bond", Label60, "Label60", txtBondPremiumOnTaxExempt, "txtBondPremiumOnTaxExempt", 246)

        ' State lines: boxes 15, 16 and 17
        Panel26 = New Panel : Label67 = New Label : Label68 = New Label : Label69 = New Label : txtState1 = New TextBox : txtState2 = New TextBox
        Frame(Panel26, "Panel26", 400, 495, 70, 90)
        Put(Panel26, Label67, "Label67", "15 State", 2, 2, 66, 16)
        Put(Panel26, Label68, "Label68", "1", 2, 23, 10, 16)
        Put(Panel26, Label69, "Label69", "2", 2, 58, 10, 16)
        Entry(Panel26, txtState1, "txtState1", 14, 20, 40, False)
        Entry(Panel26, txtState2, "txtState2", 14, 55, 40, False)
        txtState1.MaxLength = 2 : txtState2.MaxLength = 2
        Panel27 = New Panel : Label66 = New Label : txtStateIDNo1 = New TextBox : txtStateIDNo2 = New TextBox
        Frame(Panel27, "Panel27", 470, 495, 230, 90)
        Put(Panel27, Label66, "Label66", "16 State identification no.", 2, 2, 224, 16)
        Entry(Panel27, txtStateIDNo1, "txtStateIDNo1", 4, 20, 220, False)
        Entry(Panel27, txtStateIDNo2, "txtStateIDNo2", 4, 55, 220, False)
        Panel32 = New Panel : Label70 = New Label : Label71 = New Label : Label82 = New Label
        txtStateTaxWithheld1 = New TextBox : txtStateTaxWithheld2 = New TextBox
        Frame(Panel32, "Panel32", 700, 495, 176, 90)
        Put(Panel32, Label70, "Label70", "17 State tax withheld", 2, 2, 170, 16)
        Put(Panel32, Label71, "Label71", "$", 2, 23, 12, 16)
        Put(Panel32, Label82, "Label82", "$", 2, 58, 12, 16)
        Entry(Panel32, txtStateTaxWithheld1, "txtStateTaxWithheld1", 16, 20, 154, False)
        Entry(Panel32, txtStateTaxWithheld2, "txtStateTaxWithheld2", 16, 55, 154, False)
        txtStateTaxWithheld1.TextAlign = HorizontalAlignment.Right : txtStateTaxWithheld2.TextAlign = HorizontalAlignment.Right

        ' Notice and status lines
        lbNotice = New Label : lblEfileMsg = New Label : lblTaxCount = New Label : Label80 = New Label
        Put(Me, Label80, "Label80", "Department of the Treasury - Internal Revenue Service", 632, 440, 244, 30)
        Put(Me, lbNotice, "lbNotice", "", 4, 590, 872, 30)
        Put(Me, lblEfileMsg, "lblEfileMsg", "", 4, 500, 390, 16)
        Put(Me, lblTaxCount, "lblTaxCount", "", 4, 520, 390, 16)
        ResumeLayout(False)
    End Sub

    Private Shared Sub Put(parent As Control, c As Control, name As String, text As String, x As Integer, y As Integer, w As Integer, h As Integer)
        c.Name = name
        c.Text = text
        c.SetBounds(x, y, w, h)
        parent.Controls.Add(c)
    End Sub

    Private Sub Frame(p As Panel, name As String, x As Integer, y As Integer, w As Integer, h As Integer)
        p.BorderStyle = BorderStyle.FixedSingle
        Put(Me, p, name, "", x, y, w, h)
    End Sub

    ''' <summary>A text box; the payer and recipient boxes are read-only (a click opens their dialog).</summary>
    Private Shared Sub Entry(parent As Control, t As TextBox, name As String, x As Integer, y As Integer, w As Integer, Optional isReadOnly As Boolean = True)
        t.ReadOnly = isReadOnly
        Put(parent, t, name, "", x, y, w, 20)
    End Sub

    ''' <summary>An amount box: its number, caption, "$" and right-aligned amount.</summary>
    Private Sub AmountBox(p As Panel, pName As String, x As Integer, y As Integer, num As Label, numName As String, numText As String,
                          caption As Label, captionName As String, captionText As String, dollar As Label, dollarName As String,
                          t As TextBox, tName As String, Optional w As Integer = 230)
        Frame(p, pName, x, y, w, 45)
        Put(p, num, numName, numText, 2, 2, 22, 16)
        ' A caption too long for one line takes two lines in a smaller type.
        Dim twoLines = TextRenderer.MeasureText(captionText, Font).Width > w - 28
        Put(p, caption, captionName, captionText, 24, 0, w - 26, If(twoLines, 22, 16))
        If twoLines Then caption.Font = New Font(Font.FontFamily, 6.0F)
        Put(p, dollar, dollarName, "$", 2, 24, 12, 16)
        Entry(p, t, tName, 16, If(twoLines, 22, 20), w - 22, False)
        t.TextAlign = HorizontalAlignment.Right
    End Sub

End Class
