Partial Class IrsFormw3Uc
    Inherits System.Windows.Forms.UserControl

    ' Controls and fields the W-3 code uses that no other piece declares.
    Public WithEvents lblFormYear As Label
    Public WithEvents lblInstruction As Label
    Public WithEvents txtControlNumber As TextBox
    Public WithEvents txtTotalNumber As TextBox
    Public WithEvents txtOtherEIN As TextBox
    Public WithEvents txtFedIncomeTWH As TextBox
    Public WithEvents txtSSTWH As TextBox
    Public WithEvents txtMedicareTWH As TextBox
    Public WithEvents txtSSTips As TextBox
    Public WithEvents txtAllocatedTips As TextBox
    Public WithEvents txtNonqualifiedPlans As TextBox
    Public WithEvents txtFilerName As TextBox
    Public WithEvents txtFilerAddressLine1 As TextBox
    Public WithEvents txtFilerAddressLine2 As TextBox
    Public WithEvents txtFilerAddressCityStateZip As TextBox
    Public WithEvents txtFilerPhone As TextBox
    ''' <summary>The last key pressed in the phone and fax boxes (their auto-format skips Backspace).</summary>
    Private _changeCode As Integer
    Private _selectedKindOfPayer As String

    ''' <summary>
    ''' A plain layout of Form W-3: boxes a to h and the contact on the left, boxes 1 to 14 on the
    ''' right, the state line (15 to 19) below. The totals are read-only; the contact, control,
    ''' establishment, other EIN and box 14 boxes open for editing under paper filing.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsFormw3Uc"
        Size = New Size(880, 684)

        Label9 = New Label : Put(Me, Label9, "Label9", "Form W-3 Transmittal of Wage and Tax Statements", 4, 4, 330, 18)
        lblFormYear = New Label : Put(Me, lblFormYear, "lblFormYear", "", 340, 4, 60, 18)
        lblInstruction = New Label With {.ForeColor = Color.Blue, .Cursor = Cursors.Hand, .Font = New Font(Font, FontStyle.Underline)}
        Put(Me, lblInstruction, "lblInstruction", "Instructions for Forms W-2 and W-3", 620, 4, 250, 18)

        ' a Control number, b kinds, c/d totals, e EIN, f/g employer, h other EIN
        Panel7 = New Panel : Label10 = New Label : txtControlNumber = New TextBox
        Frame(Panel7, "Panel7", 4, 28, 430, 45)
        Put(Panel7, Label10, "Label10", "a Control number", 2, 2, 420, 16)
        Entry(Panel7, txtControlNumber, "txtControlNumber", 4, 20, 150)
        Panel20 = New Panel : Label11 = New Label : Label12 = New Label : Label57 = New Label
        cbIs941 = New CheckBox : cbIsMilitary = New CheckBox : cbIs943 = New CheckBox : cbIs944 = New CheckBox
        cbIsCT1 = New CheckBox : cbIsHshld = New CheckBox : cbIsMedicare = New CheckBox
        cbIsNoneApply = New CheckBox : cbIs501c = New CheckBox : cbIsStateLocalNon501c = New CheckBox : cbIsStateLocal501c = New CheckBox : cbIsFederal = New CheckBox
        cbIsThirdPartySickPay = New CheckBox
        Frame(Panel20, "Panel20", 4, 73, 430, 150)
        Put(Panel20, Label11, "Label11", "b Kind of Payer (Check one)", 2, 2, 420, 16)
        Dim x = 4
        For Each cb In {(cbIs941, "cbIs941", "941", 50), (cbIsMilitary, "cbIsMilitary", "Military", 70), (cbIs943, "cbIs943", "943", 50), (cbIs944, "cbIs944", "944", 50),
                        (cbIsCT1, "cbIsCT1", "CT-1", 55), (cbIsHshld, "cbIsHshld", "Hshld. emp.", 60), (cbIsMedicare, "cbIsMedicare", "Medicare govt. emp.", 90)}
            Put(Panel20, cb.Item1, cb.Item2, cb.Item3, x, 18, cb.Item4, 34)
            x += cb.Item4
        Next
        Put(Panel20, Label12, "Label12", "Kind of Employer (Check one)", 2, 56, 420, 16)
        x = 4
        For Each cb In {(cbIsNoneApply, "cbIsNoneApply", "None apply", 80), (cbIs501c, "cbIs501c", "501c non-govt.", 80), (cbIsStateLocalNon501c, "cbIsStateLocalNon501c", "State/local non-501c", 90),
                        (cbIsStateLocal501c, "cbIsStateLocal501c", "State/local 501c", 85), (cbIsFederal, "cbIsFederal", "Federal govt.", 80)}
            Put(Panel20, cb.Item1, cb.Item2, cb.Item3, x, 72, cb.Item4, 34)
            x += cb.Item4
        Next
        Put(Panel20, Label57, "Label57", "Third-party sick pay (Check if applicable)", 2, 112, 260, 16)
        Put(Panel20, cbIsThirdPartySickPay, "cbIsThirdPartySickPay", "", 270, 110, 20, 20)
        Panel27 = New Panel : Label13 = New Label : Label14 = New Label : txtTotalNumber = New TextBox : txtEstablishmentNumber = New TextBox
        Frame(Panel27, "Panel27", 4, 223, 430, 45)
        Put(Panel27, Label13, "Label13", "c Total number of Forms W-2", 2, 2, 210, 16)
        Entry(Panel27, txtTotalNumber, "txtTotalNumber", 4, 20, 200)
        Put(Panel27, Label14, "Label14", "d Establishment number", 216, 2, 210, 16)
        Entry(Panel27, txtEstablishmentNumber, "txtEstablishmentNumber", 218, 20, 200)
        txtEstablishmentNumber.MaxLength = 4
        Panel29 = New Panel : Label15 = New Label : txtFilerEIN = New TextBox
        Frame(Panel29, "Panel29", 4, 268, 430, 45)
        Put(Panel29, Label15, "Label15", "e Employer identification number (EIN)", 2, 2, 420, 16)
        Entry(Panel29, txtFilerEIN, "txtFilerEIN", 4, 20, 200)
        Panel30 = New Panel : Label16 = New Label : Label20 = New Label : txtFilerName = New TextBox : txtFilerAddressLine1 = New TextBox
        txtFilerAddressLine2 = New TextBox : txtFilerAddressCityStateZip = New TextBox : txtFilerPhone = New TextBox
        Frame(Panel30, "Panel30", 4, 313, 430, 140)
        Put(Panel30, Label16, "Label16", "f Employer's name", 2, 2, 420, 16)
        Entry(Panel30, txtFilerName, "txtFilerName", 4, 18, 420)
        Put(Panel30, Label20, "Label20", "g Employer's address and ZIP code", 2, 40, 420, 16)
        Entry(Panel30, txtFilerAddressLine1, "txtFilerAddressLine1", 4, 56, 420)
        Entry(Panel30, txtFilerAddressLine2, "txtFilerAddressLine2", 4, 78, 420)
        Entry(Panel30, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", 4, 100, 300)
        Entry(Panel30, txtFilerPhone, "txtFilerPhone", 308, 100, 116)
        Panel31 = New Panel : Label24 = New Label : txtOtherEIN = New TextBox
        Frame(Panel31, "Panel31", 4, 453, 430, 45)
        Put(Panel31, Label24, "Label24", "h Other EIN used this year", 2, 2, 420, 16)
        Entry(Panel31, txtOtherEIN, "txtOtherEIN", 4, 20, 200)

        ' Boxes 1 to 14, two to a row
        Panel32 = New Panel : Label41 = New Label : Label46 = New Label : txtFedIncomeTWH = New TextBox : txtWages = New TextBox
        Pair(Panel32, "Panel32", 28, Label41, "Label41", "1 Wages, tips, other compensation", txtWages, "txtWages", Label46, "Label46", "2 Federal income tax withheld", txtFedIncomeTWH, "txtFedIncomeTWH")
        Panel33 = New Panel : Label62 = New Label : Label63 = New Label : txtSSWages = New TextBox : txtSSTWH = New TextBox
        Pair(Panel33, "Panel33", 73, Label62, "Label62", "3 Social security wages", txtSSWages, "txtSSWages", Label63, "Label63", "4 Social security tax withheld", txtSSTWH, "txtSSTWH")
        Panel34 = New Panel : Label64 = New Label : Label65 = New Label : txtMedicareWagesTips = New TextBox : txtMedicareTWH = New TextBox
        Pair(Panel34, "Panel34", 118, Label64, "Label64", "5 Medicare wages and tips", txtMedicareWagesTips, "txtMedicareWagesTips", Label65, "Label65", "6 Medicare tax withheld", txtMedicareTWH, "txtMedicareTWH")
        Panel35 = New Panel : Label66 = New Label : Label74 = New Label : txtSSTips = New TextBox : txtAllocatedTips = New TextBox
        Pair(Panel35, "Panel35", 163, Label66, "Label66", "7 Social security tips", txtSSTips, "txtSSTips", Label74, "Label74", "8 Allocated tips", txtAllocatedTips, "txtAllocatedTips")
        Panel36 = New Panel : Label77 = New Label : Label78 = New Label : txtOfficeOnly = New TextBox : txtDependentCareBenefits = New TextBox
        Pair(Panel36, "Panel36", 208, Label77, "Label77", "9 For Official Use Only", txtOfficeOnly, "txtOfficeOnly", Label78, "Label78", "10 Dependent care benefits", txtDependentCareBenefits, "txtDependentCareBenefits")
        Panel37 = New Panel : Label79 = New Label : Label80 = New Label : txtNonqualifiedPlans = New TextBox : txtDeferredCompensation = New TextBox
        Pair(Panel37, "Panel37", 253, Label79, "Label79", "11 Nonqualified plans", txtNonqualifiedPlans, "txtNonqualifiedPlans", Label80, "Label80", "12a Deferred compensation", txtDeferredCompensation, "txtDeferredCompensation")
        Panel38 = New Panel : Label81 = New Label : Label82 = New Label : txtThirdPartySickPay = New TextBox : txtIncomeBySickPay = New TextBox
        Pair(Panel38, "Panel38", 298, Label81, "Label81", "13 For third-party sick pay use only", txtThirdPartySickPay, "txtThirdPartySickPay", Label82, "Label82", "14 Income tax withheld by payer of third-party sick pay", txtIncomeBySickPay, "txtIncomeBySickPay")

        ' Contact
        Panel39 = New Panel : Label83 = New Label : Label84 = New Label : Label86 = New Label : Label87 = New Label
        txtContactPerson = New TextBox : txtPhoneNum = New TextBox : txtFaxNum = New TextBox : txtEmail = New TextBox
        Frame(Panel39, "Panel39", 438, 343, 438, 90)
        Put(Panel39, Label83, "Label83", "Employer's contact person", 2, 2, 214, 16)
        Entry(Panel39, txtContactPerson, "txtContactPerson", 4, 18, 210)
        Put(Panel39, Label84, "Label84", "Employer's telephone number", 220, 2, 214, 16)
        Entry(Panel39, txtPhoneNum, "txtPhoneNum", 222, 18, 210)
        Put(Panel39, Label86, "Label86", "Employer's fax number", 2, 44, 214, 16)
        Entry(Panel39, txtFaxNum, "txtFaxNum", 4, 60, 210)
        Put(Panel39, Label87, "Label87", "Employer's email address", 220, 44, 214, 16)
        Entry(Panel39, txtEmail, "txtEmail", 222, 60, 210)
        txtPhoneNum.MaxLength = 14 : txtFaxNum.MaxLength = 14

        ' State line, boxes 15 to 19
        pnDivider1 = New Panel With {.BackColor = Color.Black} : Put(Me, pnDivider1, "pnDivider1", "", 4, 502, 872, 2)
        cbbState = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        txtStateId = New TextBox : txtStateWages = New TextBox : txtStateIncome = New TextBox : txtLocalWages = New TextBox : txtLocalIncome = New TextBox
        Label89 = New Label : Label90 = New Label : Label91 = New Label : Label92 = New Label : Label93 = New Label : Label94 = New Label
        Dim cols = {(Label89, "Label89", "15 State", CType(cbbState, Control), "cbbState", 4, 80), (Label90, "Label90", "Employer's state ID number", txtStateId, "txtStateId", 88, 170),
                    (Label91, "Label91", "16 State wages, tips, etc.", txtStateWages, "txtStateWages", 262, 150), (Label92, "Label92", "17 State income tax", txtStateIncome, "txtStateIncome", 416, 150),
                    (Label93, "Label93", "18 Local wages, tips, etc.", txtLocalWages, "txtLocalWages", 570, 150), (Label94, "Label94", "19 Local income tax", txtLocalIncome, "txtLocalIncome", 724, 150)}
        For Each c In cols
            Put(Me, c.Item1, c.Item2, c.Item3, c.Item6, 508, c.Item7, 16)
            Put(Me, c.Item4, c.Item5, "", c.Item6, 526, c.Item7 - 4, 21)
            Dim t = TryCast(c.Item4, TextBox)
            If t IsNot Nothing Then t.ReadOnly = True : If c.Item6 > 200 Then t.TextAlign = HorizontalAlignment.Right
        Next
        pnDivider2 = New Panel With {.BackColor = Color.Black} : Put(Me, pnDivider2, "pnDivider2", "", 4, 552, 872, 2)

        ' Footer: the declaration, the signature line and the notices
        Label95 = New Label : Label97 = New Label : Label98 = New Label : Label99 = New Label : Label101 = New Label : Label103 = New Label
        Label104 = New Label : Label105 = New Label : Label106 = New Label : Label108 = New Label : Label110 = New Label
        Label39 = New Label : Label40 = New Label : Label44 = New Label : Label48 = New Label : Label49 = New Label : Label50 = New Label
        Label51 = New Label : Label52 = New Label : Label53 = New Label : Label54 = New Label : Label55 = New Label : Label56 = New Label : Label59 = New Label : Label61 = New Label
        Put(Me, Label95, "Label95", "Under penalties of perjury, I declare that I have examined this return and accompanying documents and, to the best of my knowledge and belief, they are true, correct, and complete.", 4, 558, 872, 28)
        Dim foot = {(Label97, "Label97", "Signature"), (Label98, "Label98", "Title"), (Label99, "Label99", "Date"), (Label101, "Label101", "Form W-3"),
                    (Label103, "Label103", "Transmittal of Wage and Tax Statements"), (Label104, "Label104", "Department of the Treasury - Internal Revenue Service"),
                    (Label105, "Label105", "Send this entire page with the entire Copy A page of Form(s) W-2 to the Social Security Administration (SSA)."),
                    (Label106, "Label106", "Photocopies are not acceptable. Do not send Form W-3 if you filed electronically with the SSA."),
                    (Label108, "Label108", "Do not send any payment (cash, checks, money orders, etc.) with Forms W-2 and W-3."),
                    (Label110, "Label110", "For Privacy Act and Paperwork Reduction Act Notice, see the separate instructions."),
                    (Label39, "Label39", "DO NOT STAPLE"), (Label40, "Label40", "33333"), (Label44, "Label44", "For Official Use Only"), (Label48, "Label48", "OMB No. 1545-0008"),
                    (Label49, "Label49", "Kind of Payer"), (Label50, "Label50", "Kind of Employer"), (Label51, "Label51", "Employer's contact"), (Label52, "Label52", "12b"),
                    (Label53, "Label53", "State"), (Label54, "Label54", "Local"), (Label55, "Label55", "Totals of the payer's W-2s"), (Label56, "Label56", "Paper filing only"),
                    (Label59, "Label59", "Copy A"), (Label61, "Label61", "Cat. No. 10159Y")}
        Dim fx = 4, fy = 590
        For Each f In foot
            Put(Me, f.Item1, f.Item2, f.Item3, fx, fy, 214, 14)
            f.Item1.AutoEllipsis = True
            fx += 218
            If fx > 800 Then fx = 4 : fy += 15
        Next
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

    ''' <summary>A read-only text box; the W-3's editable boxes open on a click under paper filing.</summary>
    Private Shared Sub Entry(parent As Control, t As TextBox, name As String, x As Integer, y As Integer, w As Integer)
        t.ReadOnly = True
        Put(parent, t, name, "", x, y, w, 20)
    End Sub

    ''' <summary>Two amount boxes side by side in one frame on the right.</summary>
    Private Sub Pair(p As Panel, pName As String, y As Integer, l1 As Label, l1Name As String, l1Text As String, t1 As TextBox, t1Name As String,
                     l2 As Label, l2Name As String, l2Text As String, t2 As TextBox, t2Name As String)
        Frame(p, pName, 438, y, 438, 45)
        Put(p, l1, l1Name, l1Text, 2, 2, 214, 16)
        Entry(p, t1, t1Name, 4, 20, 210)
        Put(p, l2, l2Name, l2Text, 220, 2, 214, 16)
        Entry(p, t2, t2Name, 222, 20, 210)
        t1.TextAlign = HorizontalAlignment.Right : t2.TextAlign = HorizontalAlignment.Right
    End Sub

End Class
