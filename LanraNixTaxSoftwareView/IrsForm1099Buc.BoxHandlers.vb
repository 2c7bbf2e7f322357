' Keeps the entry controls of a 1099-B style form in step with its data: FillTaxData copies the
' first row of BaseIrsFormVm.DtTax into the text boxes, check boxes and code combo, and the two
' reset methods blank them again. SetEventHandlers wires the controls to small handlers. These set
' the shared BChange flag on every edit, filter keystrokes, reformat amounts when focus leaves a
' box, and keep two pairs of check boxes mutually exclusive. LoadCbbData has to bind cbb8949
' before either reset or fill sets its SelectedIndex. If SetEventHandlers has already run,
' programmatic fills and resets raise the same handlers as typing does.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Buc
   Inherits System.Windows.Forms.UserControl

   ''' <summary>
   ''' Blanks every field for a fresh entry. It also clears chkIsCorrected, the account number and
   ''' Vm.TransId, which the correction reset keeps. Void stays disabled until FillTaxData loads a
   ''' row.
   ''' </summary>
   Private Sub ResetTaxData()

      Me.chkIsCorrected.CheckState = CheckState.Unchecked
      Me.chkIsVoid.Enabled = False
      ' Index 0 needs at least one item in the combo, so LoadCbbData must have bound it first. If
      ' the handlers are attached, this also raises ComboBox_SelectedValueChanged.
      Me.cbb8949.SelectedIndex = 0
      Me.chkIsVoid.CheckState = CheckState.Unchecked
      Me.txtPropertyDescription.Text = String.Empty
      Me.txtAccountNumber.Text = String.Empty
      Me.txtCUSIP.Text = String.Empty
      Me.txtDateAcquired.Text = String.Empty
      Me.txtDateSold.Text = String.Empty

      Me.txtAmtProceeds.Text = String.Empty
      Me.txtAmtCost.Text = String.Empty
      Me.txtAmtMarketDiscount.Text = String.Empty
      Me.txtAmtWashSales.Text = String.Empty
      Me.txtAmtFederalTax.Text = String.Empty
      Me.txtAmtCurrentClosedContract.Text = String.Empty
      Me.txtAmtPriorOpenContract.Text = String.Empty
      Me.txtAmtCurrentOpenContract.Text = String.Empty
      Me.txtAmtAggregateProfit.Text = String.Empty
      Me.txtAmtBartering.Text = String.Empty

      Me.txtState1.Text = String.Empty
      Me.txtState2.Text = String.Empty
      Me.txtStateIdNo1.Text = String.Empty
      Me.txtStateIdNo2.Text = String.Empty
      Me.txtStateTaxWithheld1.Text = String.Empty
      Me.txtStateTaxWithheld2.Text = String.Empty

      Me.txtFORM8949CodeDescription.Text = String.Empty
      Me.chkIsSecondTaxIdNoted.CheckState = CheckState.Unchecked
      Me.chkIsIrsReported.CheckState = CheckState.Unchecked
      Me.chkIsLongTerm.CheckState = CheckState.Unchecked
      Me.chkIsOrdinary.CheckState = CheckState.Unchecked
      Me.chkIsShortTerm.CheckState = CheckState.Unchecked
      Me.chkIsNoncovered.CheckState = CheckState.Unchecked
      Me.chkIsLossNotAllowed.CheckState = CheckState.Unchecked
      Me.chkIsGrossProceeds.CheckState = CheckState.Unchecked
      Me.chkIsNetProceeds.CheckState = CheckState.Unchecked
      Me.chkIsCollectibles.CheckState = CheckState.Unchecked
      Me.chkIsQOF.CheckState = CheckState.Unchecked
      Me.chkIsFATCA.CheckState = CheckState.Unchecked
      ' FillTaxData sets TransId from the ClientId column, so emptying it means no loaded record
      ' is referenced.
      Me.Vm.TransId = String.Empty
   End Sub

   ''' <summary>
   ''' Same clearing as ResetTaxData, but it leaves chkIsCorrected, txtAccountNumber and Vm.TransId
   ''' untouched. A correction therefore keeps its corrected flag, account and record id while the
   ''' box values are re-entered.
   ''' </summary>
   Private Sub ResetTaxDataForCorrection()

      Me.chkIsVoid.Enabled = False
      Me.chkIsVoid.CheckState = CheckState.Unchecked
      Me.cbb8949.SelectedIndex = 0
      Me.txtPropertyDescription.Text = String.Empty
      Me.txtCUSIP.Text = String.Empty
      Me.txtDateAcquired.Text = String.Empty
      Me.txtDateSold.Text = String.Empty

      Me.txtAmtProceeds.Text = String.Empty
      Me.txtAmtCost.Text = String.Empty
      Me.txtAmtMarketDiscount.Text = String.Empty
      Me.txtAmtWashSales.Text = String.Empty
      Me.txtAmtFederalTax.Text = String.Empty
      Me.txtAmtCurrentClosedContract.Text = String.Empty
      Me.txtAmtPriorOpenContract.Text = String.Empty
      Me.txtAmtCurrentOpenContract.Text = String.Empty
      Me.txtAmtAggregateProfit.Text = String.Empty
      Me.txtAmtBartering.Text = String.Empty

      Me.txtState1.Text = String.Empty
      Me.txtState2.Text = String.Empty
      Me.txtStateIdNo1.Text = String.Empty
      Me.txtStateIdNo2.Text = String.Empty
      Me.txtStateTaxWithheld1.Text = String.Empty
      Me.txtStateTaxWithheld2.Text = String.Empty

      Me.txtFORM8949CodeDescription.Text = String.Empty
      Me.chkIsSecondTaxIdNoted.CheckState = CheckState.Unchecked
      Me.chkIsIrsReported.CheckState = CheckState.Unchecked
      Me.chkIsLongTerm.CheckState = CheckState.Unchecked
      Me.chkIsOrdinary.CheckState = CheckState.Unchecked
      Me.chkIsShortTerm.CheckState = CheckState.Unchecked
      Me.chkIsNoncovered.CheckState = CheckState.Unchecked
      Me.chkIsLossNotAllowed.CheckState = CheckState.Unchecked
      Me.chkIsGrossProceeds.CheckState = CheckState.Unchecked
      Me.chkIsNetProceeds.CheckState = CheckState.Unchecked
      Me.chkIsCollectibles.CheckState = CheckState.Unchecked
      Me.chkIsQOF.CheckState = CheckState.Unchecked
      Me.chkIsFATCA.CheckState = CheckState.Unchecked

   End Sub
   ''' <summary>
   ''' Event for clicking on the instruction label.
   ''' </summary>

   Private Sub lbInstruction_Click(sender As System.Object, e As System.EventArgs) Handles lblInstruction.Click
      ' Opens the instruction file with the desktop's PDF viewer. The path is the application
      ' folder, then StrFolder, then F1099BInstruction.
      Me.Vm.OpenInstruction(Me.Vm.F1099BInstruction)
      Me.Cursor = Cursors.Default
   End Sub

   ''' <summary>
   ''' Shared by all text boxes wired in SetEventHandlers. Any change, typed or set in code, marks
   ''' the form as edited through BChange.
   ''' </summary>
   Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
      BChange = True
   End Sub

   ''' <summary>
   ''' Shows the description text for the chosen code. For A, B, D, E and X the description box
   ''' becomes visible and gets the matching Vm text. Any other value leaves the box as it was.
   ''' SelectedValue is the item's Key only once LoadCbbData has set ValueMember.
   ''' </summary>
   Private Sub ComboBox_SelectedValueChanged(sender As System.Object, e As System.EventArgs)

      If Me.cbb8949.SelectedValue.ToString = "A" Then
         Me.txtFORM8949CodeDescription.Visible = True

         Me.txtFORM8949CodeDescription.Text = Me.Vm.CodeA
      End If

      If Me.cbb8949.SelectedValue.ToString = "B" Then
         Me.txtFORM8949CodeDescription.Visible = True
         Me.txtFORM8949CodeDescription.Text = Me.Vm.CodeB
      End If

      If Me.cbb8949.SelectedValue.ToString = "D" Then
         Me.txtFORM8949CodeDescription.Visible = True
         Me.txtFORM8949CodeDescription.Text = Me.Vm.CodeD
      End If

      If Me.cbb8949.SelectedValue.ToString = "E" Then
         Me.txtFORM8949CodeDescription.Visible = True
         Me.txtFORM8949CodeDescription.Text = Me.Vm.CodeE
      End If

      ' A selected value equal to zero hides the description box but keeps its text.
      If Me.cbb8949.SelectedValue = 0 Then
         Me.txtFORM8949CodeDescription.Visible = False
      End If

      If Me.cbb8949.SelectedValue.ToString = "X" Then
         Me.txtFORM8949CodeDescription.Visible = True
         Me.txtFORM8949CodeDescription.Text = Me.Vm.CodeX
      End If

      ' A code change counts as an edit, like typing in a box.
      BChange = True
   End Sub

   ''' <summary>
   ''' Shared CheckedChanged handler for the flag boxes; checking and unchecking both mark the form
   ''' as edited.
   ''' </summary>
   Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
      BChange = True
   End Sub

   ''' <summary>
   ''' Makes long/short term and gross/net proceeds act like radio pairs. It acts only when the
   ''' sender becomes checked. Unchecking the partner raises this handler again with Checked False,
   ''' so it does nothing and cannot loop. Example: with short term checked, checking long term
   ''' clears short term. The cleared box's CheckedChanged also sets BChange.
   ''' </summary>
   Private Sub CheckBox2And6_Checked(sender As Object, e As EventArgs)

      ' The cast holds because SetEventHandlers wires this only to check boxes.
      Dim CheckBoxSelect As CheckBox = DirectCast(sender, CheckBox)
      Dim CheckBoxName As String = CheckBoxSelect.Name

      If CheckBoxSelect.Checked Then
         If CheckBoxName = "chkIsLongTerm" And chkIsShortTerm.Checked Then
            chkIsShortTerm.Checked = False
         End If

         If CheckBoxName = "chkIsShortTerm" And chkIsLongTerm.Checked Then
            chkIsLongTerm.Checked = False
         End If

         If CheckBoxName = "chkIsGrossProceeds" And chkIsNetProceeds.Checked Then
            chkIsNetProceeds.Checked = False
         End If

         If CheckBoxName = "chkIsNetProceeds" And chkIsGrossProceeds.Checked Then
            chkIsGrossProceeds.Checked = False
         End If
      End If
   End Sub

   ''' <summary>
   ''' Lets only digits, backspace and the period reach the box; any other key is swallowed by
   ''' setting Handled. Pasted text and text set in code skip this filter, so the Leave handlers
   ''' still see arbitrary text.
   ''' </summary>
   Private Sub AmtBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
      If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) AndAlso Not e.KeyChar = "." Then
         e.Handled = True
      End If
   End Sub

   ''' <summary>
   ''' Same filter plus the minus sign, used for the boxes that may hold negative amounts.
   ''' </summary>
   Private Sub AmtBox_KeyPressNegative(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
      If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) AndAlso Not e.KeyChar = "-" AndAlso Not e.KeyChar = "." Then
         e.Handled = True
      End If
   End Sub

   ''' <summary>
   ''' Leave handler for the amount boxes that are never shown in parentheses. The second
   ''' FormatNumber argument is True when the form is marked corrected or the box is txtAmtCost, and
   ''' False otherwise. MaxLength limits only later typing, not text set in code.
   ''' </summary>
   Private Sub AmtBox_Leave(sender As System.Object, e As System.EventArgs)
      Dim AmtBox As TextBox = DirectCast(sender, TextBox)
      Dim strAmount As String = AmtBox.Text
      AmtBox.MaxLength = 16

      ' Group separators are dropped so FormatNumber gets the bare number, e.g. "1,234.5" becomes
      ' "1234.5".
      strAmount = Replace(strAmount, ",", String.Empty)

      If chkIsCorrected.Checked Then
         AmtBox.Text = ValidationList.FormatNumber(strAmount, True)
      Else
         ' Late-bound Name lookup on the sender, the same control as AmtBox.
         If sender.name = "txtAmtCost" Then
            AmtBox.Text = ValidationList.FormatNumber(strAmount, True)
         Else
            AmtBox.Text = ValidationList.FormatNumber(strAmount, False)
         End If
      End If
   End Sub

   ''' <summary>
   ''' Leave handler for proceeds and contract amounts, which may be negative. Parentheses cannot be
   ''' typed, but they come from the negative format written below. A user who deletes one of them
   ''' leaves an unbalanced pair, which is repaired first. Commas are then removed and the result
   ''' goes through FormatNumber with True.
   ''' </summary>
   Private Sub AmtBox2_Leave(sender As System.Object, e As System.EventArgs)
      Dim AmtBox As TextBox = DirectCast(sender, TextBox)
      Dim strAmount As String

      AmtBox.MaxLength = 18
      ' A lone opening parenthesis gets its closing one: "(1,234.50" becomes "(1,234.50)".
      If AmtBox.Text.Contains("(") And Not AmtBox.Text.Contains(")") Then _
         AmtBox.Text = AmtBox.Text & ")"

      ' A lone closing parenthesis is dropped: "1,234.50)" becomes "1,234.50".
      If AmtBox.Text.Contains(")") And Not AmtBox.Text.Contains("(") Then _
         AmtBox.Text = AmtBox.Text.Replace(")", "")

      strAmount = AmtBox.Text
      strAmount = Replace(strAmount, ",", String.Empty)
      strAmount = ValidationList.FormatNumber(strAmount, True)
      ' When FormatNumber returns blank, the box keeps the text as repaired above.
      If Not String.IsNullOrWhiteSpace(strAmount) Then
         If ValidationList.IsValid1099BAmount(strAmount) Then
            ' Accepted amounts get group separators and two decimals, with negatives in
            ' parentheses. For example, -1234.5 shows as (1,234.50), 1234.5 as 1,234.50 and 0 as
            ' 0.00.
            AmtBox.Text = CDec(strAmount).ToString("#,###,###,##0.00;(#,###,###,##0.00)")
         Else
            ' A rejected amount is left as FormatNumber returned it, so the user still sees what
            ' was entered.
            AmtBox.Text = strAmount
         End If
      End If
   End Sub

   ''' <summary>
   ''' Loads only the first row of DtTax; with no rows nothing changes. The flag columns go through
   ''' CBool, so they must hold values that convert to Boolean.
   ''' </summary>
   Private Sub FillTaxData()

      If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
         Me.chkIsVoid.Enabled = True

         Me.chkIsCorrected.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
         ' FindString matches the stored code against the start of the displayed text, because
         ' DisplayMember is "Value", and it ignores case. If no item matches, the result is -1,
         ' which clears the selection.
         Me.cbb8949.SelectedIndex = Me.cbb8949.FindString(BaseIrsFormVm.DtTax.Rows(0)("FORM8949Code").ToString())

         Me.txtPropertyDescription.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDescription").ToString().Trim
         ' This must follow the combo assignment. With handlers attached, the selection change
         ' writes Vm's code text into this box, and this line then replaces it with the stored
         ' description.
         Me.txtFORM8949CodeDescription.Text = BaseIrsFormVm.DtTax.Rows(0)("FORM8949CodeDescription").ToString().Trim

         ' RecipientId must hold an integer; a null gives an empty string, which CInt cannot
         ' convert.
         Me.Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString)
         Me.Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString

         Me.chkIsVoid.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
         Me.txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString()

         Me.txtCUSIP.Text = BaseIrsFormVm.DtTax.Rows(0)("CUSIP").ToString()
         ' A null date converts to an empty string, so the box keeps its current text. Otherwise
         ' the value is parsed by CDate and written as MM/dd/yyyy, where "/" becomes the culture's
         ' date separator.
         If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("DateAcquired").ToString()) Then _
            Me.txtDateAcquired.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("DateAcquired").ToString()).ToString("MM/dd/yyyy")
         If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("DateSold").ToString()) Then _
            Me.txtDateSold.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("DateSold").ToString()).ToString("MM/dd/yyyy")

         Me.txtAmtProceeds.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtProceeds").ToString())
         Me.txtAmtCost.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCost").ToString())
         Me.txtAmtMarketDiscount.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMarketDiscount").ToString())
         Me.txtAmtWashSales.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtWashSales").ToString())
         Me.txtAmtFederalTax.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString())
         Me.txtAmtCurrentClosedContract.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCurrentClosedContract").ToString())
         Me.txtAmtPriorOpenContract.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtPriorOpenContract").ToString())
         Me.txtAmtCurrentOpenContract.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCurrentOpenContract").ToString())
         Me.txtAmtAggregateProfit.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtAggregateProfit").ToString())
         Me.txtAmtBartering.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtBartering").ToString())

         Me.txtState1.Text = BaseIrsFormVm.DtTax.Rows(0)("State1").ToString()
         Me.txtState2.Text = BaseIrsFormVm.DtTax.Rows(0)("State2").ToString()
         Me.txtStateIdNo1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString()
         Me.txtStateIdNo2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString()
         Me.txtStateTaxWithheld1.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString())
         Me.txtStateTaxWithheld2.Text = Me.Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString())

         Me.chkIsSecondTaxIdNoted.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsIrsReported.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsIrsReported")), CheckState.Checked, CheckState.Unchecked)
         ' With handlers attached, the exclusive pairs resolve by order: short term is set after
         ' long term and net proceeds after gross proceeds. So if a row has both flags of a pair
         ' true, the later box stays checked and the earlier one is cleared.
         Me.chkIsLongTerm.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsLongTerm")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsOrdinary.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsOrdinary")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsShortTerm.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsShortTerm")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsNoncovered.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsNoncovered")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsLossNotAllowed.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsLossNotAllowed")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsGrossProceeds.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsGrossProceeds")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsNetProceeds.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsNetProceeds")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsCollectibles.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCollectibles")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsQOF.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsQOF")), CheckState.Checked, CheckState.Unchecked)
         Me.chkIsFATCA.CheckState = IIf(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsFATCA")), CheckState.Checked, CheckState.Unchecked)

         Me.txtDateSold.ForeColor = Drawing.Color.Black
         Me.txtDateAcquired.ForeColor = Drawing.Color.Black
      End If

   End Sub

   ''' <summary>
   ''' AddHandler adds a new subscription on every call, so this must run only once or each event
   ''' fires its handler twice. txtPropertyDescription, txtFORM8949CodeDescription and chkIsVoid get
   ''' no change handler here, so edits to them do not set BChange through this wiring.
   ''' </summary>
   Private Sub SetEventHandlers()

      AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler cbb8949.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
      AddHandler chkIsSecondTaxIdNoted.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsIrsReported.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsLongTerm.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsOrdinary.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsShortTerm.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsNoncovered.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsLossNotAllowed.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsGrossProceeds.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsNetProceeds.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsCollectibles.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsQOF.CheckedChanged, AddressOf CheckBox_CheckedChanged
      AddHandler chkIsFATCA.CheckedChanged, AddressOf CheckBox_CheckedChanged

      ' Because of the order of registration, these four boxes first set BChange and then apply
      ' the exclusive-pair rule.
      AddHandler chkIsLongTerm.CheckedChanged, AddressOf CheckBox2And6_Checked
      AddHandler chkIsShortTerm.CheckedChanged, AddressOf CheckBox2And6_Checked
      AddHandler chkIsGrossProceeds.CheckedChanged, AddressOf CheckBox2And6_Checked
      AddHandler chkIsNetProceeds.CheckedChanged, AddressOf CheckBox2And6_Checked

      AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtState1.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtState2.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtStateIdNo1.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtStateIdNo2.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtCUSIP.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtDateAcquired.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtDateSold.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtProceeds.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtCost.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtMarketDiscount.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtWashSales.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtCurrentClosedContract.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtPriorOpenContract.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtCurrentOpenContract.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtAggregateProfit.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtAmtBartering.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
      AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged

      AddHandler txtState1.Leave, AddressOf StateBox_Leave
      AddHandler txtState2.Leave, AddressOf StateBox_Leave

      ' Cost, discount, wash sale, federal tax, bartering and state tax boxes accept no minus
      ' sign. Proceeds and the contract and profit boxes do.
      AddHandler txtAmtCost.KeyPress, AddressOf AmtBox_KeyPress
      AddHandler txtAmtMarketDiscount.KeyPress, AddressOf AmtBox_KeyPress
      AddHandler txtAmtWashSales.KeyPress, AddressOf AmtBox_KeyPress
      AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
      AddHandler txtAmtBartering.KeyPress, AddressOf AmtBox_KeyPress
      AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
      AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
      AddHandler txtAmtProceeds.KeyPress, AddressOf AmtBox_KeyPressNegative
      AddHandler txtAmtCurrentClosedContract.KeyPress, AddressOf AmtBox_KeyPressNegative
      AddHandler txtAmtPriorOpenContract.KeyPress, AddressOf AmtBox_KeyPressNegative
      AddHandler txtAmtCurrentOpenContract.KeyPress, AddressOf AmtBox_KeyPressNegative
      AddHandler txtAmtAggregateProfit.KeyPress, AddressOf AmtBox_KeyPressNegative

      ' The Leave pairing follows the keypress split: boxes that allow a minus use the
      ' parenthesis-aware formatter, the others use AmtBox_Leave.
      AddHandler txtAmtProceeds.Leave, AddressOf AmtBox2_Leave
      AddHandler txtAmtCost.Leave, AddressOf AmtBox_Leave
      AddHandler txtAmtMarketDiscount.Leave, AddressOf AmtBox_Leave
      AddHandler txtAmtWashSales.Leave, AddressOf AmtBox_Leave
      AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
      AddHandler txtAmtCurrentClosedContract.Leave, AddressOf AmtBox2_Leave
      AddHandler txtAmtPriorOpenContract.Leave, AddressOf AmtBox2_Leave
      AddHandler txtAmtCurrentOpenContract.Leave, AddressOf AmtBox2_Leave
      AddHandler txtAmtAggregateProfit.Leave, AddressOf AmtBox2_Leave
      AddHandler txtAmtBartering.Leave, AddressOf AmtBox_Leave
      AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
      AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
   End Sub

   ''' <summary>
   ''' Binds the code list. Until ValueMember is set, SelectedValue returns the whole item rather
   ''' than its Key, which is why the members are assigned right after DataSource.
   ''' </summary>
   Private Sub LoadCbbData()
      cbb8949.DataSource = EnumUtil.GetListEnumDescriptions(Of _99BCodesEnum)()
      cbb8949.DisplayMember = "Value"
      cbb8949.ValueMember = "Key"
   End Sub

   ''' <summary>
   ''' Date boxes take only digits and backspace, so separators cannot be typed. FillTaxData writes
   ''' formatted dates in code, which bypasses this filter.
   ''' </summary>
   Private Sub IrsForm1099BUC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDateSold.KeyPress, txtDateAcquired.KeyPress
      If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
         e.Handled = True
      End If
   End Sub

   ''' <summary>
   ''' State boxes take letters only; digits, spaces and punctuation are dropped.
   ''' </summary>
   Private Sub IrsForm1099BUC_KeyPressletter(sender As Object, e As KeyPressEventArgs) Handles txtState2.KeyPress, txtState1.KeyPress
      If Not Char.IsLetter(e.KeyChar) Then
         e.Handled = True
      End If
   End Sub

End Class
