''' <summary>
''' Form W-3c, layout only. Nothing in the program opens it while W-2c is not available.
''' </summary>
Partial Public Class IrsFormW3CUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' cbbStateCorrect, Label89, Label90 and txtStateIdCorrect are moved together into the Panel19
    ''' frame at (464, 186), which is 229 by 44 and so four pixels taller than the frames on either
    ''' side of it.
    ''' </summary>
    Friend WithEvents cbbStateCorrect As ComboBox
    Friend WithEvents Label89 As Label
    Friend WithEvents Label94 As Label
    ''' <summary>
    ''' txtAmtStateWagesReported goes into Panel22 with Label92 and Label94. That frame sits at (9,
    ''' 582), between Panel21 at y 543 and Panel23 at y 622.
    ''' </summary>
    Friend WithEvents txtAmtStateWagesReported As TextBox
    Friend WithEvents Label95 As Label
    Friend WithEvents Label97 As Label
    Friend WithEvents Label92 As Label
    Friend WithEvents txtAmtStateTaxReported As TextBox
    Friend WithEvents txtAmtLocalWagesReported As TextBox
    Friend WithEvents Label101 As Label
    ''' <summary>
    ''' Each contact control is moved into its own bordered frame 40 high. Contact person and e-mail
    ''' get 310-wide frames at x 9, and phone and fax get 200-wide frames at x 320 and 521.
    ''' </summary>
    Friend WithEvents txtContactPerson As TextBox
    Friend WithEvents Label104 As Label
    Friend WithEvents txtFaxNum As TextBox
    Friend WithEvents Label61 As Label
    Friend WithEvents Label105 As Label
    Friend WithEvents txtPhoneNum As TextBox
    Friend WithEvents Label99 As Label
    Friend WithEvents txtOfficeOnly As TextBox
    Friend WithEvents txtStateIdCorrect As TextBox
    ''' <summary>
    ''' cbIsFederal is one of thirteen controls moved into the Panel25 frame at (692, 44) with no
    ''' bounds set. Each keeps its existing location, which is then read in Panel25's coordinates.
    ''' </summary>
    Friend WithEvents cbIsFederal As CheckBox
    ''' <summary>
    ''' txtTotalFormCount, Label25 and Label35 go into the Panel7 frame at (9, 186), directly below
    ''' the EIN frame at (9, 146).
    ''' </summary>
    Friend WithEvents txtTotalFormCount As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents txtEstablishmentCorrect As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label90 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents txtThirdPartyTaxReported As TextBox
    Friend WithEvents Label87 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label98 As Label
    Friend WithEvents txtAmtLocalTaxReported As TextBox
    Friend WithEvents Label103 As Label
    Friend WithEvents Label108 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Panel28 As Panel
    Friend WithEvents Label84 As Label
    Friend WithEvents Label83 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents cbIsThirdPartySickPay As CheckBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label80 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents cbIsStateLocal501c As CheckBox
    Friend WithEvents cbIsStateLocalNon501c As CheckBox
    Friend WithEvents cbIs501c As CheckBox
    Friend WithEvents Label78 As Label
    Friend WithEvents cbIsNoneApply As CheckBox
    Friend WithEvents Label79 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label106 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents cbIsHshld As CheckBox
    Friend WithEvents cbIsMedicare As CheckBox
    Friend WithEvents cbIsCT1 As CheckBox
    Friend WithEvents Label52 As Label
    ''' <summary>
    ''' Panel24 holds the kind-of-payer boxes. Each label is placed at its (x, y), 50 by 15, and its
    ''' check box 15 right and 19 down, 18 by 17. So "941" at (5, 23) puts cbIs941 at (20, 42), and
    ''' "944" at (5, 66) puts cbIs944 at (20, 85).
    ''' </summary>
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents cbIsMilitary As CheckBox
    Friend WithEvents Label48 As Label
    Friend WithEvents cbIs943 As CheckBox
    Friend WithEvents Label44 As Label
    Friend WithEvents cbIs944 As CheckBox
    Friend WithEvents Label40 As Label
    Friend WithEvents cbIs941 As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Panel37 As Panel
    Friend WithEvents Label45 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label7 As Label
    ''' <summary>
    ''' Label17 gets the number "9" at (0, 1), 23 by 16, in its current parent. Its tuple has no
    ''' caption label, so nothing else is placed for that box.
    ''' </summary>
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtNonqualifiedPlansReported As TextBox
    Friend WithEvents txtMedicareTaxReported As TextBox
    Friend WithEvents txtSStaxReported As TextBox
    Friend WithEvents txtAllocatedTipsReported As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Panel36 As Panel
    Friend WithEvents Label28 As Label
    Friend WithEvents Label21 As Label
    ''' <summary>
    ''' Panel35 to Panel38 become 196-by-1 bordered strips at x 724. Their y is 770 + 10 × (number
    ''' after "Panel" − 35), read from the name string, so Panel35 lands at 770 and Panel38 at 800.
    ''' Changing those names changes or breaks the arithmetic.
    ''' </summary>
    Friend WithEvents Panel35 As Panel
    Friend WithEvents txtSStipsReported As TextBox
    Friend WithEvents Panel34 As Panel
    Friend WithEvents Panel33 As Panel
    Friend WithEvents Panel32 As Panel
    ''' <summary>
    ''' Panel27 receives only Label108 and txtOfficeOnly. The other five frames in its list get
    ''' three controls each.
    ''' </summary>
    Friend WithEvents Panel27 As Panel
    ''' <summary>
    ''' When a caption tuple has an empty number, its text goes in the first label at (23, 1), 190
    ''' by 15. Otherwise the first label shows the number at (0, 1), 23 by 16, and the second label,
    ''' when given, takes the caption. Here Label22 gets "1" and Label24 gets "Wages, tips, other
    ''' compensation", each in the parent it already has.
    ''' </summary>
    Friend WithEvents Label26 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Panel31 As Panel
    Friend WithEvents Panel30 As Panel
    ''' <summary>
    ''' Like the other five reported-amount boxes in its list, this is only renamed and sized to 173
    ''' by 17 at (24, 18). Place receives the box's own parent, so it adds nothing.
    ''' </summary>
    Friend WithEvents txtFederalTaxReported As TextBox
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label19 As Label
    Friend WithEvents Label110 As Label
    ''' <summary>
    ''' lbCMBNo is placed on the control at (700, 4). lblInstruction sits 18 pixels below it at
    ''' (700, 22) and is the only header label recolored, to blue.
    ''' </summary>
    Friend WithEvents lbCMBNo As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Panel29 As Panel
    Friend WithEvents Panel25 As Panel
    Friend WithEvents Label60 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Panel20 As Panel
    Friend WithEvents lblInstruction As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Panel23 As Panel
    Friend WithEvents Label27 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel38 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cbbYearCorrect As ComboBox
    Friend WithEvents Label86 As Label
    Friend WithEvents txtFilerEIN As TextBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Panel21 As Panel
    ''' <summary>
    ''' txtWagesReported is placed on the control itself at (33, 324), which is 24 right and 18 down
    ''' from (9, 306). That matches the (24, 18) inset the reported boxes get inside their frames.
    ''' </summary>
    Friend WithEvents txtWagesReported As TextBox
    Friend WithEvents Panel18 As Panel
    Friend WithEvents txtDependentCareReported As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtFilerName As TextBox
    Friend WithEvents txtFilerAddressCityStateZip As TextBox
    Friend WithEvents txtFilerAddressLine2 As TextBox
    Friend WithEvents txtFilerAddressLine1 As TextBox
    Friend WithEvents Panel19 As Panel
    Friend WithEvents txtDeferredCompReported As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Panel22 As Panel
    Friend WithEvents Panel66 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents txtMedicareWagesReported As TextBox
    Friend WithEvents txtSSwagesReported As TextBox
    ''' <summary>
    ''' The same (24, 18) offset puts this box at (716, 482), measured from (692, 464).
    ''' </summary>
    Friend WithEvents txtDependentCareBenefits As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label57 As Label
    Friend WithEvents Label125 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents Label85 As Label
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel26 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel39 As Panel
    Friend WithEvents Label43 As Label
    Friend WithEvents Panel40 As Panel
    Friend WithEvents Label55 As Label
    Friend WithEvents Panel41 As Panel
    Friend WithEvents Label56 As Label
    Friend WithEvents txtWagesCorrect As TextBox
    Friend WithEvents txtMedicareWagesCorrect As TextBox
    Friend WithEvents txtSSwagesCorrect As TextBox
    Friend WithEvents Panel42 As Panel
    Friend WithEvents Label63 As Label
    Friend WithEvents txtNonqualifiedPlansCorrect As TextBox
    Friend WithEvents Panel43 As Panel
    Friend WithEvents Label113 As Label
    Friend WithEvents Label114 As Label
    Friend WithEvents Panel44 As Panel
    Friend WithEvents Label116 As Label
    Friend WithEvents Label117 As Label
    Friend WithEvents Panel45 As Panel
    Friend WithEvents Label119 As Label
    Friend WithEvents Label120 As Label
    Friend WithEvents Panel46 As Panel
    Friend WithEvents Label121 As Label
    Friend WithEvents Panel65 As Panel
    Friend WithEvents Panel47 As Panel
    Friend WithEvents Label122 As Label
    Friend WithEvents txtSStipsCorrect As TextBox
    Friend WithEvents Label124 As Label
    Friend WithEvents Panel48 As Panel
    Friend WithEvents Label126 As Label
    Friend WithEvents Label127 As Label
    Friend WithEvents txtEinReported As TextBox
    Friend WithEvents Panel49 As Panel
    Friend WithEvents Label128 As Label
    Friend WithEvents txtAmtLocalWagesCorrect As TextBox
    Friend WithEvents Label130 As Label
    Friend WithEvents Panel50 As Panel
    Friend WithEvents Label131 As Label
    Friend WithEvents Label133 As Label
    Friend WithEvents txtAmtStateWagesCorrect As TextBox
    Friend WithEvents Panel51 As Panel
    Friend WithEvents txtThirdPartyTaxCorrect As TextBox
    Friend WithEvents Label135 As Label
    Friend WithEvents Label136 As Label
    Friend WithEvents Panel52 As Panel
    Friend WithEvents Label91 As Label
    Friend WithEvents Panel53 As Panel
    Friend WithEvents Label93 As Label
    Friend WithEvents Panel54 As Panel
    Friend WithEvents Label137 As Label
    Friend WithEvents txtAmtLocalTaxCorrect As TextBox
    Friend WithEvents Label138 As Label
    Friend WithEvents Panel55 As Panel
    Friend WithEvents Label140 As Label
    Friend WithEvents Label142 As Label
    Friend WithEvents txtAmtStateTaxCorrect As TextBox
    Friend WithEvents Panel56 As Panel
    Friend WithEvents Label145 As Label
    Friend WithEvents txtDependentCareCorrect As TextBox
    Friend WithEvents Label144 As Label
    Friend WithEvents Panel57 As Panel
    Friend WithEvents txtDeferredCompCorrect As TextBox
    Friend WithEvents Label147 As Label
    Friend WithEvents Label148 As Label
    Friend WithEvents Panel58 As Panel
    Friend WithEvents Label149 As Label
    Friend WithEvents Panel67 As Panel
    Friend WithEvents Panel59 As Panel
    Friend WithEvents Label150 As Label
    Friend WithEvents txtFederalTaxCorrect As TextBox
    Friend WithEvents Label152 As Label
    Friend WithEvents Panel60 As Panel
    Friend WithEvents Label153 As Label
    Friend WithEvents txtSStaxCorrect As TextBox
    Friend WithEvents Label155 As Label
    Friend WithEvents Panel61 As Panel
    Friend WithEvents txtMedicareTaxCorrect As TextBox
    Friend WithEvents Label157 As Label
    Friend WithEvents Label158 As Label
    Friend WithEvents Panel62 As Panel
    Friend WithEvents Label160 As Label
    Friend WithEvents txtAllocatedTipsCorrect As TextBox
    Friend WithEvents Label161 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents txtEstablishmentReported As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Panel63 As Panel
    Friend WithEvents txtStateReported As TextBox
    Friend WithEvents txtStateIdReported As TextBox
    Friend WithEvents Label162 As Label
    Friend WithEvents Label163 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents txtExplanation2 As TextBox
    Friend WithEvents txtExplanation1 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Label47 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents cbIsNo As CheckBox
    Friend WithEvents cbIsYes As CheckBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Panel64 As Panel
    Friend WithEvents dptReturnDate As TextBox
    Friend WithEvents Label166 As Label
    Friend WithEvents Label169 As Label
    Friend WithEvents Label170 As Label
    Friend WithEvents Label171 As Label
    Friend WithEvents Label172 As Label
    Friend WithEvents Label173 As Label

    ''' <summary>
    ''' InitializeComponent runs first, so the four boxes exist before their drawing order is
    ''' changed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' These four boxes are the ones placed directly on the control over their boxes rather
        ' than inside a frame. BringToFront moves each one to the top of its parent's z-order, so
        ' a bordered panel at the same spot cannot draw over it.
        For Each c As Control In {txtWagesReported, txtSSwagesReported, txtMedicareWagesReported, txtDependentCareBenefits}
            c.BringToFront()
        Next
    End Sub

    ''' <summary>
    ''' The part of the layout the other designer pieces lack: the names of the controls they leave
    ''' unnamed, the header and boxes a to g, the previously reported boxes 10, 12a, 14 and 16 to 19,
    ''' the contact line and the frames that hold the controls no piece adds to a parent.
    ''' </summary>
    Private Sub InitializeComponentPart2()
        ' Header
        Place(Me, Label1, "Label1", "Form W-3c", 9, 4, 100, 20)
        Place(Me, Label4, "Label4", "Transmittal of Corrected Wage and Tax Statements", 110, 4, 400, 20)
        Place(Me, lbCMBNo, "lbCMBNo", "OMB No. 1545-0164", 700, 4, 200, 16)
        Place(Me, lblInstruction, "lblInstruction", "Instructions for Forms W-2c and W-3c", 700, 22, 220, 16)
        lblInstruction.ForeColor = Color.Blue

        ' a Employer, b EIN, c tax year, d number of Forms W-2c, e establishment, f/g state
        Frame(Panel1, "Panel1", 9, 44, 380, 100)
        Place(Panel1, Label6, "Label6", "a Employer's name, address, and ZIP code", 5, 1, 360, 15)
        Place(Panel1, txtFilerName, "txtFilerName", "", 5, 18, 365, 17)
        Place(Panel1, txtFilerAddressLine1, "txtFilerAddressLine1", "", 5, 38, 365, 17)
        Place(Panel1, txtFilerAddressLine2, "txtFilerAddressLine2", "", 5, 58, 365, 17)
        Place(Panel1, txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip", "", 5, 78, 365, 17)
        Frame(Panel28, "Panel28", 390, 44, 73, 121)
        Frame(Panel24, "Panel24", 464, 44, 229, 121)
        Place(Panel24, Label54, "Label54", Label54.Text, 17, 2, 100, 16)
        Place(Panel24, Label59, "Label59", Label59.Text, 116, 4, 74, 15)
        For Each kind In {(Label39, "Label39", "941", cbIs941, "cbIs941", 5, 23), (Label40, "Label40", "Military", cbIsMilitary, "cbIsMilitary", 55, 23),
                          (Label44, "Label44", "943", cbIs943, "cbIs943", 115, 23), (Label52, "Label52", "CT-1", cbIsCT1, "cbIsCT1", 165, 23),
                          (Label48, "Label48", "944", cbIs944, "cbIs944", 5, 66)}
            Place(Panel24, kind.Item1, kind.Item2, kind.Item3, kind.Item6, kind.Item7, 50, 15)
            Place(Panel24, kind.Item4, kind.Item5, "", kind.Item6 + 15, kind.Item7 + 19, 18, 17)
        Next
        For Each c As Control In {Label49, Label53, Label51, Label50, cbIsHshld}
            Panel24.Controls.Add(c)
        Next
        Place(Panel24, cbIsMedicare, "cbIsMedicare", "", 145, 98, 18, 17)
        Frame(Panel25, "Panel25", 692, 44, 229, 121)
        For Each c As Control In {Label65, Label62, Label79, cbIsNoneApply, Label78, cbIs501c, Label80, Label77, cbIsStateLocalNon501c, Label74, cbIsStateLocal501c, Label66, cbIsFederal}
            Panel25.Controls.Add(c)
        Next
        Frame(Panel2, "Panel2", 9, 146, 229, 40)
        Place(Panel2, Label7, "Label7", "b Employer identification number (EIN)", 5, 1, 220, 15)
        Place(Panel2, txtFilerEIN, "txtFilerEIN", "", 24, 18, 173, 17)
        Frame(Panel5, "Panel5", 238, 146, 150, 40)
        Place(Panel5, Label10, "Label10", "c", 1, 1, 17, 17)
        Place(Panel5, Label12, "Label12", "Tax year/Form corrected", 20, 2, 125, 15)
        Place(Panel5, cbbYearCorrect, "cbbYearCorrect", "", 24, 16, 110, 21)
        Frame(Panel7, "Panel7", 9, 186, 229, 40)
        For Each c As Control In {Label25, Label35, txtTotalFormCount}
            Panel7.Controls.Add(c)
        Next
        Frame(Panel18, "Panel18", 238, 186, 226, 40)
        Place(Panel18, Label18, "Label18", "e", 1, 1, 17, 17)
        For Each c As Control In {Label36, txtEstablishmentCorrect}
            Panel18.Controls.Add(c)
        Next
        Frame(Panel19, "Panel19", 464, 186, 229, 44)
        For Each c As Control In {Label90, Label89, cbbStateCorrect, txtStateIdCorrect}
            Panel19.Controls.Add(c)
        Next
        Frame(Panel20, "Panel20", 692, 186, 229, 40)
        Panel20.Controls.Add(Label32)
        Place(Panel20, Label33, "Label33", "Employer's incorrect Federal EIN", 20, 2, 200, 15)

        ' The amount boxes' own captions and entries
        For Each box In {(Label22, "Label22", "1", Label24, "Label24", "Wages, tips, other compensation"), (Label45, "Label45", "", Nothing, Nothing, "Social security wages"),
                         (Label28, "Label28", "", Nothing, Nothing, "Medicare wages and tips"), (Label30, "Label30", "7", Label86, "Label86", "Social security tips"),
                         (Label17, "Label17", "9", Nothing, Nothing, Nothing), (Label19, "Label19", "2", Label15, "Label15", "Federal income tax withheld"),
                         (Label31, "Label31", "", Nothing, Nothing, "Social security tax withheld"), (Label29, "Label29", "", Nothing, Nothing, "Medicare tax withheld"),
                         (Label27, "Label27", "", Nothing, Nothing, "Allocated tips")}
            If box.Item3 = String.Empty Then
                Place(box.Item1.Parent, box.Item1, box.Item2, box.Item6, 23, 1, 190, 15)
            Else
                Place(box.Item1.Parent, box.Item1, box.Item2, box.Item3, 0, 1, 23, 16)
                If box.Item4 IsNot Nothing Then Place(box.Item4.Parent, box.Item4, box.Item5, box.Item6, 23, 1, 190, 15)
            End If
        Next
        For Each t In {(txtSStipsReported, "txtSStipsReported"), (txtNonqualifiedPlansReported, "txtNonqualifiedPlansReported"), (txtFederalTaxReported, "txtFederalTaxReported"),
                       (txtSStaxReported, "txtSStaxReported"), (txtMedicareTaxReported, "txtMedicareTaxReported"), (txtAllocatedTipsReported, "txtAllocatedTipsReported")}
            Place(t.Item1.Parent, t.Item1, t.Item2, "", 24, 18, 173, 17)
        Next
        ' Added to the control itself by the other pieces: placed over their boxes
        For Each t In {(txtWagesReported, "txtWagesReported", 9, 306), (txtSSwagesReported, "txtSSwagesReported", 9, 346), (txtMedicareWagesReported, "txtMedicareWagesReported", 9, 385),
                       (txtDependentCareBenefits, "txtDependentCareBenefits", 692, 464)}
            Place(Me, t.Item1, t.Item2, "", t.Item3 + 24, t.Item4 + 18, 173, 17)
        Next
        For Each box In {(Panel21, "Panel21", 9, 543, New Control() {Label9, Label87, txtThirdPartyTaxReported}), (Panel22, "Panel22", 9, 582, New Control() {Label92, Label94, txtAmtStateWagesReported}),
                         (Panel23, "Panel23", 9, 622, New Control() {Label101, Label99, txtAmtLocalWagesReported}), (Panel26, "Panel26", 464, 582, New Control() {Label97, Label95, txtAmtStateTaxReported}),
                         (Panel65, "Panel65", 464, 622, New Control() {Label103, Label98, txtAmtLocalTaxReported}), (Panel27, "Panel27", 464, 543, New Control() {Label108, txtOfficeOnly})}
            Frame(box.Item1, box.Item2, box.Item3, box.Item4, 229, 40)
            For Each c In box.Item5
                box.Item1.Controls.Add(c)
            Next
        Next
        Frame(Panel67, "Panel67", 464, 464, 229, 40)
        Place(Panel67, Label41, "Label41", "10", 0, 1, 23, 16)
        Place(Panel67, Label42, "Label42", "Dependent care benefits", 23, 1, 190, 15)
        Place(Panel67, txtDependentCareReported, "txtDependentCareReported", "", 24, 18, 173, 17)
        Frame(Panel66, "Panel66", 464, 503, 229, 40)
        Place(Panel66, Label58, "Label58", "12a", 0, 1, 23, 16)
        Place(Panel66, Label60, "Label60", "Deferred compensation", 23, 1, 190, 15)
        Place(Panel66, txtDeferredCompReported, "txtDeferredCompReported", "", 24, 18, 173, 17)

        ' Contact and declaration
        For Each box In {(Panel29, "Panel29", 9, 770, 310, New Control() {Label104, txtContactPerson}), (Panel30, "Panel30", 320, 770, 200, New Control() {Label105, txtPhoneNum}),
                         (Panel31, "Panel31", 521, 770, 200, New Control() {Label61, txtFaxNum}), (Panel32, "Panel32", 9, 812, 310, New Control() {Label106, txtEmail})}
            Frame(box.Item1, box.Item2, box.Item3, box.Item4, box.Item5, 40)
            For Each c In box.Item6
                box.Item1.Controls.Add(c)
            Next
        Next
        Frame(Panel33, "Panel33", 9, 854, 911, 60)
        Place(Panel33, Label21, "Label21", "Under penalties of perjury, I declare that I have examined this return and accompanying documents, and, to the best of my knowledge and belief, they are true, correct, and complete.", 5, 2, 900, 30)
        Place(Panel33, Label26, "Label26", "Signature", 5, 38, 400, 15)
        Place(Panel33, Label110, "Label110", "Title / Date", 420, 38, 400, 15)
        Frame(Panel34, "Panel34", 9, 916, 911, 40)
        Place(Panel34, Label5, "Label5", "DO NOT STAPLE OR FOLD", 5, 2, 300, 15)
        Place(Panel34, Label11, "Label11", "Send this form and all Copy A of Forms W-2c to the Social Security Administration.", 5, 20, 900, 15)
        For Each p In {(Panel35, "Panel35"), (Panel36, "Panel36"), (Panel37, "Panel37"), (Panel38, "Panel38")}
            Frame(p.Item1, p.Item2, 724, 770 + 10 * (CInt(p.Item2.Substring(5)) - 35), 196, 1)
        Next
    End Sub

    ''' <summary>
    ''' Place sets the name, text and bounds in one call, and the bounds are relative to the
    ''' parent's client area. For example, Place(Panel5, Label10, "Label10", "c", 1, 1, 17, 17)
    ''' shows "c" in a 17-by-17 box at Panel5's top-left corner.
    ''' </summary>
    Private Shared Sub Place(parent As Control, c As Control, name As String, text As String, x As Integer, y As Integer, w As Integer, h As Integer)
        c.Name = name
        c.Text = text
        c.SetBounds(x, y, w, h)
        ' A control is added only when its parent differs, so it is never added twice to the same
        ' collection. When it has another parent, Controls.Add takes it out of the old collection,
        ' leaving exactly one parent. A Nothing parent means the control is only renamed and
        ' sized.
        If parent IsNot Nothing AndAlso c.Parent IsNot parent Then parent.Controls.Add(c)
    End Sub

    ''' <summary>
    ''' Frame gives the panel a single-line border and puts it on the control itself with empty
    ''' text. For example, Frame(Panel2, "Panel2", 9, 146, 229, 40) spans x 9 to 238, where the
    ''' Panel5 frame starts, and y 146 to 186, where Panel7 starts.
    ''' </summary>
    Private Sub Frame(p As Panel, name As String, x As Integer, y As Integer, w As Integer, h As Integer)
        p.BorderStyle = BorderStyle.FixedSingle
        Place(Me, p, name, "", x, y, w, h)
    End Sub

End Class
