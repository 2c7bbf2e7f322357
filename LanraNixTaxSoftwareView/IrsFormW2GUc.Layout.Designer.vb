Partial Class IrsFormW2GUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' A plain layout of Form W-2G: the payer and winner on the left, boxes 1 to 18 in the IRS
    ''' form's order on the right, the notice below.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        Name = "IrsFormW2GUc"
        Size = New Size(880, 640)

        ' Header
        chkIsVoid = New CheckBox : Put(Me, chkIsVoid, "chkIsVoid", "VOID", 4, 2, 70, 22)
        chkIsCorrected = New CheckBox : Put(Me, chkIsCorrected, "chkIsCorrected", "CORRECTED", 80, 2, 110, 22)
        Label1 = New Label : Put(Me, Label1, "Label1", "Form W-2G Certain Gambling Winnings", 200, 4, 260, 18)
        txtYear = New TextBox With {.ReadOnly = True} : Put(Me, txtYear, "txtYear", "", 460, 2, 30, 20)
        lbFormRevised = New Label : Put(Me, lbFormRevised, "lbFormRevised", "(Rev. January 2021)", 494, 4, 120, 18)
        lblInstruction = New Label With {.ForeColor = Color.Blue, .Cursor = Cursors.Hand, .Font = New Font(Font, FontStyle.Underline)}
        Put(Me, lblInstruction, "lblInstruction", "Instructions for Forms W-2G and 5754", 620, 4, 250, 18)

        ' Payer
        Panel1 = New Panel : Label2 = New Label : Label3 = New Label : txtFilerName1 = New TextBox : txtFilerName2 = New TextBox
        txtFilerAddressLine1 = New TextBox : txtFilerAddressLine2 = New TextBox : txtFilerAddressCityStateZip = New TextBox : txtFilerPhone = New TextBox
        Frame(Panel1, "Panel1", 4, 28, 420, 180)
        Put(Panel1, Label2, "Label2", "PAYER'S name, street address, city or town, province or state, country, and ZIP or foreign postal code", 2, 2, 410, 28)
        Dim y = 32
        For Each t In {(txtFilerName1, "txtFilerName1"), (txtFilerName2, "txtFilerName2"), (txtFilerAddressLine1, "txtFilerAddressLine1"),
                       (txtFilerAddressLine2, "txtFilerAddressLine2"), (txtFilerAddressCityStateZip, "txtFilerAddressCityStateZip")}
            Entry(Panel1, t.Item1, t.Item2, 4, y, 410) : y += 23
        Next
        Put(Panel1, Label3, "Label3", "Telephone no.", 4, y + 3, 90, 16)
        Entry(Panel1, txtFilerPhone, "txtFilerPhone", 96, y, 200)
        Panel2 = New Panel : Label4 = New Label : txtFederalNum = New TextBox
        Frame(Panel2, "Panel2", 4, 208, 210, 45)
        Put(Panel2, Label4, "Label4", "PAYER'S federal identification number", 2, 2, 204, 16)
        Entry(Panel2, txtFederalNum, "txtFederalNum", 4, 20, 200)
        Panel3 = New Panel : Label5 = New Label
        Frame(Panel3, "Panel3", 214, 208, 210, 45)
        Put(Panel3, Label5, "Label5", "OMB No. 1545-0238", 2, 2, 204, 16)

        ' Winner
        Panel4 = New Panel : Label6 = New Label : Label7 = New Label : Label8 = New Label : Label9 = New Label : Label10 = New Label
        txtRecipientNameFirst = New TextBox : txtRecipientNameMiddleInitial = New TextBox : txtRecipientNameLast = New TextBox : txtRecipientNameSuffix = New TextBox
        Frame(Panel4, "Panel4", 4, 253, 420, 72)
        Put(Panel4, Label6, "Label6", "WINNER'S name", 2, 2, 410, 16)
        Put(Panel4, Label7, "Label7", "First", 4, 20, 150, 14)
        Put(Panel4, Label8, "Label8", "MI", 158, 20, 30, 14)
        Put(Panel4, Label9, "Label9", "Last", 192, 20, 160, 14)
        Put(Panel4, Label10, "Label10", "Suffix", 356, 20, 58, 14)
        Entry(Panel4, txtRecipientNameFirst, "txtRecipientNameFirst", 4, 38, 150)
        Entry(Panel4, txtRecipientNameMiddleInitial, "txtRecipientNameMiddleInitial", 158, 38, 30)
        Entry(Panel4, txtRecipientNameLast, "txtRecipientNameLast", 192, 38, 160)
        Entry(Panel4, txtRecipientNameSuffix, "txtRecipientNameSuffix", 356, 38, 58)
        Panel5 = New Panel : Label11 = New Label : txtRecipientAddressLine1 = New TextBox : txtRecipientAddressLine2 = New TextBox
        Frame(Panel5, "Panel5", 4, 325, 420, 66)
        Put(Panel5, Label11, "Label11", "Street address (including apt. no.)", 2, 2, 410, 16)
        Entry(Panel5, txtRecipientAddressLine1, "txtRecipientAddressLine1", 4, 19, 410)
        Entry(Panel5, txtRecipientAddressLine2, "txtRecipientAddressLine2", 4, 42, 410)
        Panel6 = New Panel : Label12 = New Label : txtRecipientAddressCityStateZip = New TextBox
        Frame(Panel6, "Panel6", 4, 391, 420, 45)
        Put(Panel6, Label12, "Label12", "City or town, province or state, country, and ZIP or foreign postal code", 2, 2, 410, 16)
        Entry(Panel6, txtRecipientAddressCityStateZip, "txtRecipientAddressCityStateZip", 4, 20, 410)

        ' Boxes 1 to 18, two to a row
        Panel7 = New Panel : Label13 = New Label : Label14 = New Label : Label15 = New Label : txtAmtReportWinnings = New TextBox
        Box(Panel7, "Panel7", 428, 28, Label13, "Label13", "1", Label14, "Label14", "Reportable winnings", txtAmtReportWinnings, "txtAmtReportWinnings", Label15, "Label15")
        Panel8 = New Panel : Label16 = New Label : Label17 = New Label : dptDateWon = New TextBox
        Box(Panel8, "Panel8", 652, 28, Label16, "Label16", "2", Label17, "Label17", "Date won", dptDateWon, "dptDateWon")
        dptDateWon.MaxLength = 10
        Panel9 = New Panel : Label18 = New Label : Label19 = New Label : cboWagerType = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DropDownWidth = 380}
        txtTypeWager = New TextBox With {.Visible = False}
        Frame(Panel9, "Panel9", 428, 73, 224, 45)
        Put(Panel9, Label18, "Label18", "3", 2, 2, 22, 16)
        Put(Panel9, Label19, "Label19", "Type of wager", 24, 2, 196, 16)
        Put(Panel9, cboWagerType, "cboWagerType", "", 4, 20, 214, 21)
        Put(Panel9, txtTypeWager, "txtTypeWager", "", 180, 2, 38, 16)
        Panel10 = New Panel : Label20 = New Label : Label21 = New Label : Label23 = New Label : txtAmtFederalTax = New TextBox
        Box(Panel10, "Panel10", 652, 73, Label20, "Label20", "4", Label21, "Label21", "Federal income tax withheld", txtAmtFederalTax, "txtAmtFederalTax", Label23, "Label23")
        Panel11 = New Panel : Label24 = New Label : Label24_0 = New Label : txtTransactionName = New TextBox
        Box(Panel11, "Panel11", 428, 118, Label24, "Label24", "5", Label24_0, "Label24_0", "Transaction", txtTransactionName, "txtTransactionName")
        Panel12 = New Panel : Label25 = New Label : Label26 = New Label : txtRaceName = New TextBox
        Box(Panel12, "Panel12", 652, 118, Label25, "Label25", "6", Label26, "Label26", "Race", txtRaceName, "txtRaceName")
        Panel13 = New Panel : Label27 = New Label : Label28 = New Label : Label29 = New Label : txtAmtWagerWinnings = New TextBox
        Box(Panel13, "Panel13", 428, 163, Label27, "Label27", "7", Label28, "Label28", "Winnings from identical wagers", txtAmtWagerWinnings, "txtAmtWagerWinnings", Label29, "Label29")
        Panel14 = New Panel : Label30 = New Label : Label31 = New Label : txtCashierNumber = New TextBox
        Box(Panel14, "Panel14", 652, 163, Label30, "Label30", "8", Label31, "Label31", "Cashier", txtCashierNumber, "txtCashierNumber")
        Panel15 = New Panel : Label32 = New Label : Label33 = New Label : txtWindowTaxId = New TextBox
        Box(Panel15, "Panel15", 428, 208, Label32, "Label32", "9", Label33, "Label33", "Winner's taxpayer identification no.", txtWindowTaxId, "txtWindowTaxId")
        txtWindowTaxId.ReadOnly = True
        Panel16 = New Panel : Label34 = New Label : Label35 = New Label : txtWindowNumber = New TextBox
        Box(Panel16, "Panel16", 652, 208, Label34, "Label34", "10", Label35, "Label35", "Window", txtWindowNumber, "txtWindowNumber")
        Panel17 = New Panel : Label36 = New Label : Label37 = New Label : txtFirstId = New TextBox
        Box(Panel17, "Panel17", 428, 253, Label36, "Label36", "11", Label37, "Label37", "First identification", txtFirstId, "txtFirstId")
        Panel18 = New Panel : Label38 = New Label : Label39 = New Label : txtSecondId = New TextBox
        Box(Panel18, "Panel18", 652, 253, Label38, "Label38", "12", Label39, "Label39", "Second identification", txtSecondId, "txtSecondId")
        Panel19 = New Panel : Label40 = New Label : Label41 = New Label : txtStateName = New TextBox With {.MaxLength = 2} : txtStateId = New TextBox
        Frame(Panel19, "Panel19", 428, 298, 224, 45)
        Put(Panel19, Label40, "Label40", "13", 2, 2, 22, 16)
        Put(Panel19, Label41, "Label41", "State/Payer's state identification no.", 24, 2, 196, 16)
        Put(Panel19, txtStateName, "txtStateName", "", 4, 20, 40, 20)
        Put(Panel19, txtStateId, "txtStateId", "", 48, 20, 170, 20)
        Panel20 = New Panel : Label42 = New Label : Label43 = New Label : Label44 = New Label : txtStateWinnings = New TextBox
        Box(Panel20, "Panel20", 652, 298, Label42, "Label42", "14", Label43, "Label43", "State winnings", txtStateWinnings, "txtStateWinnings", Label44, "Label44")
        Panel21 = New Panel : Label45 = New Label : Label46 = New Label : Label47 = New Label : txtStateTaxWithheld = New TextBox
        Box(Panel21, "Panel21", 428, 343, Label45, "Label45", "15", Label46, "Label46", "State income tax withheld", txtStateTaxWithheld, "txtStateTaxWithheld", Label47, "Label47")
        Panel22 = New Panel : Label48 = New Label : Label49 = New Label : Label50 = New Label : txtLocalWinnings = New TextBox
        Box(Panel22, "Panel22", 652, 343, Label48, "Label48", "16", Label49, "Label49", "Local winnings", txtLocalWinnings, "txtLocalWinnings", Label50, "Label50")
        Panel24 = New Panel : Label51 = New Label : Label52 = New Label : Label53 = New Label : txtLocalTaxWithheld = New TextBox
        Box(Panel24, "Panel24", 428, 388, Label51, "Label51", "17", Label52, "Label52", "Local income tax withheld", txtLocalTaxWithheld, "txtLocalTaxWithheld", Label53, "Label53")
        Panel26 = New Panel : Label54 = New Label : Label55 = New Label : txtLocalName = New TextBox
        Box(Panel26, "Panel26", 652, 388, Label54, "Label54", "18", Label55, "Label55", "Name of locality", txtLocalName, "txtLocalName")

        ' Notice and footer
        pnDivider = New Panel With {.BackColor = Color.Black} : Put(Me, pnDivider, "pnDivider", "", 4, 442, 872, 2)
        Label24_8 = New Label : Label56 = New Label : Label57 = New Label : Label58 = New Label : Label59 = New Label : lbNotice = New Label
        Put(Me, Label24_8, "Label24_8", "Under penalties of perjury, I declare that, to the best of my knowledge and belief, the name, address, and taxpayer identification number that I have furnished correctly identify me as the recipient of this payment and of any payments from identical wagers, and that no other person is entitled to any part of these payments.", 4, 448, 872, 44)
        Put(Me, Label56, "Label56", "Signature", 4, 496, 300, 16)
        Put(Me, Label57, "Label57", "Date", 320, 496, 200, 16)
        Put(Me, Label58, "Label58", "Copy A For Internal Revenue Service Center", 4, 516, 430, 16)
        Put(Me, Label59, "Label59", "Department of the Treasury - Internal Revenue Service", 440, 516, 436, 16)
        Put(Me, lbNotice, "lbNotice", "", 4, 540, 872, 30)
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

    ''' <summary>A text box; the payer and winner boxes are read-only (a click opens their dialog).</summary>
    Private Shared Sub Entry(parent As Control, t As TextBox, name As String, x As Integer, y As Integer, w As Integer)
        t.ReadOnly = True
        Put(parent, t, name, "", x, y, w, 20)
    End Sub

    ''' <summary>A numbered box: its number, caption and entry; an amount box also has its "$" and right-aligns.</summary>
    Private Sub Box(p As Panel, pName As String, x As Integer, y As Integer, num As Label, numName As String, numText As String,
                    caption As Label, captionName As String, captionText As String, t As TextBox, tName As String,
                    Optional dollar As Label = Nothing, Optional dollarName As String = Nothing)
        Frame(p, pName, x, y, 224, 45)
        Put(p, num, numName, numText, 2, 2, 22, 16)
        Put(p, caption, captionName, captionText, 24, 2, 196, 16)
        If dollar Is Nothing Then
            Put(p, t, tName, "", 4, 20, 214, 20)
        Else
            Put(p, dollar, dollarName, "$", 2, 22, 12, 16)
            Put(p, t, tName, "", 16, 20, 202, 20)
            t.TextAlign = HorizontalAlignment.Right
        End If
    End Sub

End Class
