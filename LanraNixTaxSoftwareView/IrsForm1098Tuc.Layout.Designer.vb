Partial Class IrsForm1098Tuc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' A plain layout of Form 1098-T: the filer and student on the left, boxes 1 to 10 in the IRS
    ''' form's order on the right.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsForm1098Tuc"
        Size = New Size(780, 560)
        Put(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED (if checked)", 4, 2, 180, 22)
        Put(Me, chkIsVoid, "chkIsVoid", "VOID", 200, 2, 80, 22)
        Link(Me, lblInstruction, "lblInstruction", "Instructions for Form 1098-T", 560, 4, 216)

        ' Filer and student
        Frame(Me, Panel4, "Panel4", 4, 30, 380, 150)
        Caption(Panel4, Nothing, "", "", Label3, "Label3", "FILER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone number", 28)
        Entry(Panel4, txtFilerName, "txtFilerName", 4, 32, 370, True)
        Entry(Panel4, txtFilerAddressLine1, "txtFilerAddressLine1", 4, 55, 370, True)
        Entry(Panel4, txtFilerAddressLine2, "txtFilerAddressLine2", 4, 78, 370, True)
        Entry(Panel4, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", 4, 101, 370, True)
        Entry(Panel4, txtFilerPhone, "txtFilerPhone", 4, 124, 370, True)
        Frame(Me, Panel6, "Panel6", 4, 180, 190, 45)
        Caption(Panel6, Nothing, "", "", Label37, "Label37", "FILER'S employer identification no.")
        Entry(Panel6, txtFederalNum, "txtFederalNum", 4, 20, 180, True)
        Frame(Me, Panel5, "Panel5", 194, 180, 190, 45)
        Caption(Panel5, Nothing, "", "", Label42, "Label42", "STUDENT'S TIN")
        Entry(Panel5, txtTaxpayerNo, "txtTaxpayerNo", 4, 20, 180, True)
        Frame(Me, Panel14, "Panel14", 4, 225, 380, 58)
        Caption(Panel14, Nothing, "", "", Label6, "Label6", "STUDENT'S name")
        Put(Panel14, Label40, "Label40", "First", 4, 17, 120, 14)
        Put(Panel14, Label19, "Label19", "MI", 128, 17, 30, 14)
        Put(Panel14, Label12, "Label12", "Last", 162, 17, 150, 14)
        Put(Panel14, Label13, "Label13", "Suffix", 316, 17, 58, 14)
        Entry(Panel14, txtRecipientNameFirst, "txtRecipientNameFirst", 4, 32, 120, True)
        Entry(Panel14, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", 128, 32, 30, True)
        Entry(Panel14, txtRecipientNameLast, "txtRecipientNameLast", 162, 32, 150, True)
        Entry(Panel14, txtRecipientNameSuffix, "txtRecipientNameSuffix", 316, 32, 58, True)
        Frame(Me, Panel24, "Panel24", 4, 283, 380, 66)
        Caption(Panel24, Nothing, "", "", Label41, "Label41", "Street address (including apt. no.)")
        Entry(Panel24, txtRecipientAddressLine1, "txtRecipientAddressLine1", 4, 19, 370, True)
        Entry(Panel24, txtRecipientAddressLine2, "txtRecipientAddressLine2", 4, 42, 370, True)
        Frame(Me, Panel20, "Panel20", 4, 349, 380, 45)
        Caption(Panel20, Nothing, "", "", Label57, "Label57", "City or town, state or province, country, and ZIP or foreign postal code")
        Entry(Panel20, txtRecipientAddressCityStateZip, "txtRecipientAddressCityStateZip", 4, 20, 370, True)
        Frame(Me, Panel18, "Panel18", 4, 394, 190, 45)
        Caption(Panel18, Nothing, "", "", Label24_17, "Label24_17", "Service Provider/Acct. No. (see instr.)")
        Entry(Panel18, txtAccountNumber, "txtAccountNumber", 4, 20, 180)
        Frame(Me, Panel19, "Panel19", 194, 394, 95, 60)
        Caption(Panel19, Label24_10, "Label24_10", "8", Label36, "Label36", "Check if at least half-time student", 30)
        Put(Panel19, chkHalfTime, "chkHalfTime", "", 40, 36, 20, 20)
        Frame(Me, Panel21, "Panel21", 289, 394, 95, 60)
        Caption(Panel21, Label38, "Label38", "9", Label22, "Label22", "Check if a graduate student", 30)
        Put(Panel21, chkGraduate, "chkGraduate", "", 40, 36, 20, 20)
        Put(Me, chkIsSsnRecipient, "chkIsSsnRecipient", "TIN solicitation (Form W-9S) made", 4, 442, 190, 22)

        ' Boxes 1 to 7 and 10, with the form's title
        AmountBox(Me, Panel1, "Panel1", 384, 30, 200, Label25, "Label25", "1", Label9, "Label9", "Payments received for qualified tuition and related expenses", Label24_0, "Label24_0", txtQualifiledReceived, "txtQualifiledReceived", 60)
        AmountBox(Me, Panel2, "Panel2", 384, 90, 200, Label1, "Label1", "2", Label2, "Label2", "Reserved", Label4, "Label4", txtAmountsBilled, "txtAmountsBilled")
        txtAmountsBilled.Enabled = False
        Frame(Me, Panel3, "Panel3", 384, 135, 200, 45)
        Caption(Panel3, Label8, "Label8", "3", Label39, "Label39", "Reserved")
        Put(Panel3, chkMethod, "chkMethod", "", 30, 20, 20, 20)
        chkMethod.Enabled = False
        AmountBox(Me, Panel10, "Panel10", 384, 180, 200, Label23, "Label23", "4", Label21, "Label21", "Adjustments made for a prior year", Label20, "Label20", txtAdjustmentsYear, "txtAdjustmentsYear")
        AmountBox(Me, Panel11, "Panel11", 384, 225, 200, Label18, "Label18", "5", Label17, "Label17", "Scholarships or grants", Label14, "Label14", txtScholarships, "txtScholarships")
        AmountBox(Me, Panel12, "Panel12", 384, 270, 200, Label34, "Label34", "6", Label33, "Label33", "Adjustments to scholarships or grants for a prior year", Label24_8, "Label24_8", txtAdjustCsholarships, "txtAdjustCsholarships", 60)
        Frame(Me, Panel13, "Panel13", 384, 330, 200, 64)
        Caption(Panel13, Label45, "Label45", "7", Label46, "Label46", "Checked if the amount in box 1 includes amounts for an academic period beginning January-March", 40)
        Put(Panel13, chkBegininJanuary, "chkBegininJanuary", "", 30, 42, 20, 20)
        AmountBox(Me, Panel8, "Panel8", 384, 394, 200, Label5, "Label5", "10", Label24_12, "Label24_12", "Ins. contract reimb./refund", Label30, "Label30", txtInsrefund, "txtInsrefund")
        Frame(Me, PnlVertical3, "PnlVertical3", 584, 30, 192, 200)
        Put(PnlVertical3, Label51, "Label51", "OMB No. 1545-1574", 2, 2, 186, 16)
        Put(PnlVertical3, Label10, "Label10", "For calendar year", 2, 22, 186, 16)
        Put(PnlVertical3, lblFormYear, "lblFormYear", "", 2, 40, 186, 18)
        Put(PnlVertical3, Label7, "Label7", "Form 1098-T", 2, 62, 186, 18)
        Label7.Font = New Font(Font, FontStyle.Bold)
        Put(PnlVertical3, Label32, "Label32", "Tuition Statement", 2, 84, 186, 18)
        Label32.Font = New Font(Font, FontStyle.Bold)
        Put(PnlVertical3, Label43, "Label43", "Copy A For Internal Revenue Service Center. File with Form 1096.", 2, 108, 186, 44)
        Put(PnlVertical3, Label59, "Label59", "Department of the Treasury - Internal Revenue Service", 2, 156, 186, 36)

        Put(Me, lblEfileMsg, "lblEfileMsg", "", 4, 470, 380, 16)
        Put(Me, lbNotice, "lbNotice", "", 4, 500, 772, 30)
        ResumeLayout(False)
    End Sub

End Class
