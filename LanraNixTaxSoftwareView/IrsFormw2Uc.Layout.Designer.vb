Partial Class IrsFormw2Uc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents lblInstruction As Label

    ''' <summary>
    ''' A plain layout of Form W-2: boxes a to f on the left, boxes 1 to 14 on the right, the state
    ''' and local lines (15 to 20) below, with the direct state filing choice beside them.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsFormw2Uc"
        Size = New Size(880, 640)

        ' Header
        cbIsVoid = New CheckBox : Put(Me, cbIsVoid, "cbIsVoid", "Void", 4, 2, 70, 22)
        Label2 = New Label : Put(Me, Label2, "Label2", "Form W-2 Wage and Tax Statement", 90, 4, 260, 18)
        lblFormYear = New Label : Put(Me, lblFormYear, "lblFormYear", "", 350, 4, 60, 18)
        lblInstruction = New Label With {.ForeColor = Color.Blue, .Cursor = Cursors.Hand, .Font = New Font(Font, FontStyle.Underline)}
        Put(Me, lblInstruction, "lblInstruction", "Instructions for Forms W-2 and W-3", 620, 4, 250, 18)

        ' Boxes a to f
        Panel2 = New Panel : Label3 = New Label : txtRecipientSSN = New TextBox
        Frame(Panel2, "Panel2", 4, 30, 420, 45)
        Put(Panel2, Label3, "Label3", "a Employee's social security number", 2, 2, 410, 16)
        Entry(Panel2, txtRecipientSSN, "txtRecipientSSN", 4, 20, 200)
        Panel3 = New Panel : Label6 = New Label : txtFilerEIN = New TextBox
        Frame(Panel3, "Panel3", 4, 75, 420, 45)
        Put(Panel3, Label6, "Label6", "b Employer identification number (EIN)", 2, 2, 410, 16)
        Entry(Panel3, txtFilerEIN, "txtFilerEIN", 4, 20, 200)
        Panel4 = New Panel : Label7 = New Label : Label8 = New Label : txtFilerName = New TextBox : txtFilerAddressLine1 = New TextBox
        txtFilerAddressLine2 = New TextBox : txtFilerAddressCityStateZip = New TextBox : txtFilerPhone = New TextBox
        Frame(Panel4, "Panel4", 4, 120, 420, 140)
        Put(Panel4, Label7, "Label7", "c Employer's name, address, and ZIP code", 2, 2, 410, 16)
        Entry(Panel4, txtFilerName, "txtFilerName", 4, 20, 410)
        Entry(Panel4, txtFilerAddressLine1, "txtFilerAddressLine1", 4, 43, 410)
        Entry(Panel4, txtFilerAddressLine2, "txtFilerAddressLine2", 4, 66, 410)
        Entry(Panel4, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", 4, 89, 410)
        Put(Panel4, Label8, "Label8", "Phone", 4, 115, 50, 16)
        Entry(Panel4, txtFilerPhone, "txtFilerPhone", 56, 112, 200)
        Panel5 = New Panel : Label17 = New Label : txtControlNumber = New TextBox
        Frame(Panel5, "Panel5", 4, 260, 420, 45)
        Put(Panel5, Label17, "Label17", "d Control number", 2, 2, 410, 16)
        Entry(Panel5, txtControlNumber, "txtControlNumber", 4, 20, 200, False)
        Panel6 = New Panel : Label18 = New Label : Label21 = New Label : Label22 = New Label : Label23 = New Label
        txtRecipientNameFirst = New TextBox : txtRecipientNameMiddleInitial = New TextBox : txtRecipientNameLast = New TextBox : txtRecipientNameSuffix = New TextBox
        Frame(Panel6, "Panel6", 4, 305, 420, 58)
        Put(Panel6, Label18, "Label18", "e Employee's first name and initial", 2, 2, 186, 16)
        Put(Panel6, Label23, "Label23", "MI", 192, 2, 30, 16)
        Put(Panel6, Label21, "Label21", "Last name", 226, 2, 130, 16)
        Put(Panel6, Label22, "Label22", "Suff.", 360, 2, 50, 16)
        Entry(Panel6, txtRecipientNameFirst, "txtRecipientNameFirst", 4, 22, 184)
        Entry(Panel6, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", 192, 22, 30)
        Entry(Panel6, txtRecipientNameLast, "txtRecipientNameLast", 226, 22, 130)
        Entry(Panel6, txtRecipientNameSuffix, "txtRecipientNameSuffix", 360, 22, 54)
        Panel9 = New Panel : Label27 = New Label : txtRecipientAddressLine1 = New TextBox : txtRecipientAddressLine2 = New TextBox : txtRecipientAddressCityStateZip = New TextBox
        Frame(Panel9, "Panel9", 4, 363, 420, 92)
        Put(Panel9, Label27, "Label27", "f Employee's address and ZIP code", 2, 2, 410, 16)
        Entry(Panel9, txtRecipientAddressLine1, "txtRecipientAddressLine1", 4, 20, 410)
        Entry(Panel9, txtRecipientAddressLine2, "txtRecipientAddressLine2", 4, 43, 410)
        Entry(Panel9, txtRecipientAddressCityStateZip, "txtRecipientAddressCityStateZip", 4, 66, 410)

        ' Boxes 1 to 11, two to a row
        Panel10 = New Panel : Label28 = New Label : Label29 = New Label : txtWages = New TextBox : txtFedIncomeTWH = New TextBox
        Pair(Panel10, "Panel10", 30, Label28, "Label28", "1 Wages, tips, other compensation", txtWages, "txtWages", Label29, "Label29", "2 Federal income tax withheld", txtFedIncomeTWH, "txtFedIncomeTWH")
        Panel11 = New Panel : Label30 = New Label : Label31 = New Label : txtSSWages = New TextBox : txtSSTWH = New TextBox
        Pair(Panel11, "Panel11", 75, Label30, "Label30", "3 Social security wages", txtSSWages, "txtSSWages", Label31, "Label31", "4 Social security tax withheld", txtSSTWH, "txtSSTWH")
        Panel12 = New Panel : Label33 = New Label : Label34 = New Label : txtMedicareWagesTips = New TextBox : txtMedicareTWH = New TextBox
        Pair(Panel12, "Panel12", 120, Label33, "Label33", "5 Medicare wages and tips", txtMedicareWagesTips, "txtMedicareWagesTips", Label34, "Label34", "6 Medicare tax withheld", txtMedicareTWH, "txtMedicareTWH")
        Panel13 = New Panel : Label37 = New Label : Label38 = New Label : txtSSTips = New TextBox : txtAllocatedTips = New TextBox
        Pair(Panel13, "Panel13", 165, Label37, "Label37", "7 Social security tips", txtSSTips, "txtSSTips", Label38, "Label38", "8 Allocated tips", txtAllocatedTips, "txtAllocatedTips")
        Panel15 = New Panel : Label39 = New Label : Label40 = New Label : txtVerificationCode = New TextBox : txtDependentCareBenefits = New TextBox
        Pair(Panel15, "Panel15", 210, Label39, "Label39", "9 Verification code", txtVerificationCode, "txtVerificationCode", Label40, "Label40", "10 Dependent care benefits", txtDependentCareBenefits, "txtDependentCareBenefits")
        txtVerificationCode.TextAlign = HorizontalAlignment.Left

        ' Boxes 11, 12a to 12d, 13 and 14
        Panel16 = New Panel : Label41 = New Label : txtNonqualifiedPlans = New TextBox
        Frame(Panel16, "Panel16", 428, 255, 220, 45)
        Put(Panel16, Label41, "Label41", "11 Nonqualified plans", 2, 2, 214, 16)
        Entry(Panel16, txtNonqualifiedPlans, "txtNonqualifiedPlans", 4, 20, 210, False)
        txtNonqualifiedPlans.TextAlign = HorizontalAlignment.Right
        Panel17 = New Panel : Label53 = New Label : Label54 = New Label : Label55 = New Label : Label56 = New Label
        cbIsStatutoryEmployee = New CheckBox : cbIsRetirementPlan = New CheckBox : cbIsThirdPartySickPay = New CheckBox
        Frame(Panel17, "Panel17", 428, 300, 220, 75)
        Put(Panel17, Label53, "Label53", "13", 2, 2, 24, 16)
        Put(Panel17, Label54, "Label54", "Statutory employee", 28, 2, 64, 30)
        Put(Panel17, Label55, "Label55", "Retirement plan", 96, 2, 60, 30)
        Put(Panel17, Label56, "Label56", "Third-party sick pay", 158, 2, 60, 30)
        Put(Panel17, cbIsStatutoryEmployee, "cbIsStatutoryEmployee", "", 50, 40, 20, 20)
        Put(Panel17, cbIsRetirementPlan, "cbIsRetirementPlan", "", 116, 40, 20, 20)
        Put(Panel17, cbIsThirdPartySickPay, "cbIsThirdPartySickPay", "", 180, 40, 20, 20)
        Panel18 = New Panel : Label57 = New Label : txtOtherLine1 = New TextBox : txtOtherLine2 = New TextBox : txtOtherLine3 = New TextBox
        txtOtherAmt1 = New TextBox : txtOtherAmt2 = New TextBox : txtOtherAmt3 = New TextBox
        Frame(Panel18, "Panel18", 428, 375, 220, 90)
        Put(Panel18, Label57, "Label57", "14 Other", 2, 2, 214, 16)
        For Each line In {(txtOtherLine1, "txtOtherLine1", txtOtherAmt1, "txtOtherAmt1", 20), (txtOtherLine2, "txtOtherLine2", txtOtherAmt2, "txtOtherAmt2", 43),
                          (txtOtherLine3, "txtOtherLine3", txtOtherAmt3, "txtOtherAmt3", 66)}
            Entry(Panel18, line.Item1, line.Item2, 4, line.Item5, 110, False)
            Entry(Panel18, line.Item3, line.Item4, 118, line.Item5, 96, False)
            line.Item3.TextAlign = HorizontalAlignment.Right
        Next
        Panel19 = New Panel : Label42 = New Label : Label43 = New Label : Label47 = New Label : Label50 = New Label
        Label11 = New Label : Label12 = New Label : Label13 = New Label : Label14 = New Label
        cbbCodeA = New ComboBox : cbbCodeB = New ComboBox : cbbCodeC = New ComboBox : cbbCodeD = New ComboBox
        txtAmtA = New TextBox : txtAmtB = New TextBox : txtAmtC = New TextBox : txtAmtD = New TextBox
        Frame(Panel19, "Panel19", 652, 255, 224, 210)
        Dim y = 2
        For Each code In {(Label42, "Label42", "12a", Label11, "Label11", cbbCodeA, "cbbCodeA", txtAmtA, "txtAmtA"),
                          (Label43, "Label43", "12b", Label12, "Label12", cbbCodeB, "cbbCodeB", txtAmtB, "txtAmtB"),
                          (Label47, "Label47", "12c", Label13, "Label13", cbbCodeC, "cbbCodeC", txtAmtC, "txtAmtC"),
                          (Label50, "Label50", "12d", Label14, "Label14", cbbCodeD, "cbbCodeD", txtAmtD, "txtAmtD")}
            Put(Panel19, code.Item1, code.Item2, code.Item3 & " See instructions for box 12", 2, y, 218, 16)
            Put(Panel19, code.Item4, code.Item5, "Code", 2, y + 20, 34, 16)
            code.Item6.DropDownStyle = ComboBoxStyle.DropDownList
            code.Item6.DropDownWidth = 380
            Put(Panel19, code.Item6, code.Item7, "", 36, y + 17, 70, 21)
            Entry(Panel19, code.Item8, code.Item9, 110, y + 17, 108, False)
            code.Item8.TextAlign = HorizontalAlignment.Right
            y += 52
        Next

        ' Boxes 15 to 20, two lines
        Panel21 = New Panel : Label69 = New Label : Label95 = New Label : Label96 = New Label : Label98 = New Label
        Label99 = New Label : Label100 = New Label : Label101 = New Label
        Frame(Panel21, "Panel21", 4, 470, 700, 90)
        Dim cols = {(Label69, "Label69", "15 State", 4, 40), (Label95, "Label95", "Employer's state ID number", 48, 130),
                    (Label96, "Label96", "16 State wages, tips, etc.", 182, 100), (Label98, "Label98", "17 State income tax", 286, 100),
                    (Label99, "Label99", "18 Local wages, tips, etc.", 390, 100), (Label100, "Label100", "19 Local income tax", 494, 100),
                    (Label101, "Label101", "20 Locality name", 598, 96)}
        For Each c In cols
            Put(Panel21, c.Item1, c.Item2, c.Item3, c.Item4, 2, c.Item5, 30)
        Next
        txtStateCode1 = New TextBox : txtStateId1 = New TextBox : txtStateWages1 = New TextBox : txtStateIncomeTax1 = New TextBox
        txtLocalWages1 = New TextBox : txtLocalIncomeTax1 = New TextBox : txtLocalityName1 = New TextBox
        txtStateCode2 = New TextBox : txtStateId2 = New TextBox : txtStateWages2 = New TextBox : txtStateIncomeTax2 = New TextBox
        txtLocalWages2 = New TextBox : txtLocalIncomeTax2 = New TextBox : txtLocalityName2 = New TextBox
        For Each row In {(34, {txtStateCode1, txtStateId1, txtStateWages1, txtStateIncomeTax1, txtLocalWages1, txtLocalIncomeTax1, txtLocalityName1}),
                         (60, {txtStateCode2, txtStateId2, txtStateWages2, txtStateIncomeTax2, txtLocalWages2, txtLocalIncomeTax2, txtLocalityName2})}
            For i = 0 To 6
                Dim suffix = If(row.Item1 = 34, "1", "2")
                Dim names = {"txtStateCode", "txtStateId", "txtStateWages", "txtStateIncomeTax", "txtLocalWages", "txtLocalIncomeTax", "txtLocalityName"}
                Entry(Panel21, row.Item2(i), names(i) & suffix, cols(i).Item4, row.Item1, cols(i).Item5 - 4, False)
                If i >= 2 AndAlso i <= 5 Then row.Item2(i).TextAlign = HorizontalAlignment.Right
            Next
        Next
        txtStateCode1.MaxLength = 2 : txtStateCode2.MaxLength = 2
        pnlFilingDirect = New Panel : Label102 = New Label : Label103 = New Label : Label104 = New Label
        chkStateFiling1 = New CheckBox : chkStateFiling2 = New CheckBox
        Frame(pnlFilingDirect, "pnlFilingDirect", 708, 470, 168, 90)
        Put(pnlFilingDirect, Label102, "Label102", "File with the state directly", 2, 2, 164, 30)
        Put(pnlFilingDirect, Label103, "Label103", "State 1", 4, 36, 60, 16)
        Put(pnlFilingDirect, chkStateFiling1, "chkStateFiling1", "", 70, 34, 20, 20)
        Put(pnlFilingDirect, Label104, "Label104", "State 2", 4, 62, 60, 16)
        Put(pnlFilingDirect, chkStateFiling2, "chkStateFiling2", "", 70, 60, 20, 20)

        ' Footer
        Panel23 = New Panel : Label16 = New Label : Label19 = New Label
        Frame(Panel23, "Panel23", 4, 564, 440, 44)
        Put(Panel23, Label16, "Label16", "Form W-2 Wage and Tax Statement", 2, 2, 430, 16)
        Put(Panel23, Label19, "Label19", "Copy A - For Social Security Administration", 2, 22, 430, 16)
        Panel33 = New Panel : Label20 = New Label : Label24 = New Label
        Frame(Panel33, "Panel33", 448, 564, 428, 44)
        Put(Panel33, Label20, "Label20", "Department of the Treasury - Internal Revenue Service", 2, 2, 420, 16)
        Put(Panel33, Label24, "Label24", "For Privacy Act and Paperwork Reduction Act Notice, see the separate instructions.", 2, 22, 420, 16)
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

    ''' <summary>A text box; the employer and employee boxes are read-only (a click opens their dialog).</summary>
    Private Shared Sub Entry(parent As Control, t As TextBox, name As String, x As Integer, y As Integer, w As Integer, Optional isReadOnly As Boolean = True)
        t.ReadOnly = isReadOnly
        Put(parent, t, name, "", x, y, w, 20)
    End Sub

    ''' <summary>Two amount boxes side by side in one frame on the right.</summary>
    Private Sub Pair(p As Panel, pName As String, y As Integer, l1 As Label, l1Name As String, l1Text As String, t1 As TextBox, t1Name As String,
                     l2 As Label, l2Name As String, l2Text As String, t2 As TextBox, t2Name As String)
        Frame(p, pName, 428, y, 448, 45)
        Put(p, l1, l1Name, l1Text, 2, 2, 218, 16)
        Entry(p, t1, t1Name, 4, 20, 214, False)
        Put(p, l2, l2Name, l2Text, 226, 2, 218, 16)
        Entry(p, t2, t2Name, 228, 20, 214, False)
        t1.TextAlign = HorizontalAlignment.Right : t2.TextAlign = HorizontalAlignment.Right
    End Sub

End Class
