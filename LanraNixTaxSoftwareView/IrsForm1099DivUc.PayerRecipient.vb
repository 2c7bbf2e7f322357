Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' The pieces of the 1099-DIV screen that follow 1099-INT: the stored form, the change and key
''' handlers, the payer and recipient dialogs, void/delete, and the state lines.
''' </summary>
Partial Public Class IrsForm1099DivUc
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly Property AmountBoxes As TextBox()
        Get
            Return {txtAmtTotalDividends, txtAmtQualifiedDividends, txtAmtTotalCapital, txtAmtSec1250Gain, txtAmtSec1202Gain,
                    txtAmtCollectibles, txt897Ordinary, txt897Capital, txtAmtNonDividend, txtAmtFederalTax, txtSection199A,
                    txtAmtExpenses, txtAmtForeignTax, txtAmtCashLiquidation, txtAmtNonCashLiquidation, txtAmtExemptInterest,
                    txtAmtBondInterest, txtStateTaxWithheld1, txtStateTaxWithheld2}
        End Get
    End Property

    ''' <summary>
    ''' Copies the first row of DtTax into the check boxes and text boxes, passing each money column
    ''' through Vm.GetNumEmpty. With no row, every box keeps what it already shows and only the year
    ''' is set. chkIsCorrected_Click calls this again to bring back the stored values after a
    ''' correction was started.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            Dim row = BaseIrsFormVm.DtTax.Rows(0)
            ' The void box is enabled only once a stored row exists.
            chkIsVoid.Enabled = True
            chkIsCorrected.CheckState = If(CBool(row("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            ' RecipientId and TransId come from the stored row. Recipient_Click and
            ' chkIsCorrected_Click later treat a non-empty TransId as a form that is already
            ' saved.
            Vm.RecipientId = row("RecipientId").ToString()
            Vm.TransId = row("ClientId").ToString()
            ' Setting CheckState here raises chkIsVoid_CheckedChanged, the same as a click would.
            chkIsVoid.CheckState = If(CBool(row("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            txtAccountNumber.Text = row("AccountNumber").ToString()
            txtAmtTotalDividends.Text = Vm.GetNumEmpty(row("AmtTotalDividends").ToString())
            txtAmtQualifiedDividends.Text = Vm.GetNumEmpty(row("AmtQualifiedDividends").ToString())
            txtAmtTotalCapital.Text = Vm.GetNumEmpty(row("AmtTotalCapital").ToString())
            txtAmtSec1250Gain.Text = Vm.GetNumEmpty(row("AmtSec1250Gain").ToString())
            txtAmtSec1202Gain.Text = Vm.GetNumEmpty(row("AmtSec1202Gain").ToString())
            txtAmtCollectibles.Text = Vm.GetNumEmpty(row("AmtCollectibles").ToString())
            txt897Ordinary.Text = Vm.GetNumEmpty(row("AmtSec897Ordinary").ToString())
            txt897Capital.Text = Vm.GetNumEmpty(row("AmtSec897Capital").ToString())
            txtAmtNonDividend.Text = Vm.GetNumEmpty(row("AmtNonDividend").ToString())
            txtAmtFederalTax.Text = Vm.GetNumEmpty(row("AmtFederalTax").ToString())
            txtSection199A.Text = Vm.GetNumEmpty(row("AmtSection199A").ToString())
            txtAmtExpenses.Text = Vm.GetNumEmpty(row("AmtExpenses").ToString())
            txtAmtForeignTax.Text = Vm.GetNumEmpty(row("AmtForeignTax").ToString())
            txtCountryPossession.Text = row("CountryPossession").ToString().Trim()
            txtAmtCashLiquidation.Text = Vm.GetNumEmpty(row("AmtCashLiquidation").ToString())
            txtAmtNonCashLiquidation.Text = Vm.GetNumEmpty(row("AmtNonCashLiquidation").ToString())
            txtAmtExemptInterest.Text = Vm.GetNumEmpty(row("AmtExemptInterest").ToString())
            txtAmtBondInterest.Text = Vm.GetNumEmpty(row("AmtBondInterest").ToString())
            ' State codes are upper-cased here, as StateBox_Leave does for typed codes, so both
            ' match the same lookups.
            txtState1.Text = row("State1").ToString().ToUpper()
            txtState2.Text = row("State2").ToString().ToUpper()
            txtStateIDNo1.Text = row("StateIDNo1").ToString().Trim()
            txtStateIDNo2.Text = row("StateIDNo2").ToString().Trim()
            txtStateTaxWithheld1.Text = Vm.GetNumEmpty(row("StateTaxWithheld1").ToString())
            txtStateTaxWithheld2.Text = Vm.GetNumEmpty(row("StateTaxWithheld2").ToString())
            chkIsFatcaFilingRequirement.CheckState = If(CBool(row("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNotice.CheckState = If(CBool(row("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)
        End If
        ' Takes the third and fourth characters of the tax year, so a four-digit year shows its
        ' last two digits. This runs whether or not a tax row was found.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)
    End Sub

    ''' <summary>Runs once, at Load: AddHandler does not skip an event already handled.</summary>
    Private Sub SetEventHandlers()
        For Each c In {chkIsCorrected, chkIsFatcaFilingRequirement, chkIsSecondTaxIdNotice}
            AddHandler c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        Next
        ' These boxes and the amount boxes share one TextChanged handler, and the three check
        ' boxes share one CheckedChanged handler.
        For Each t In {txtAccountNumber, txtCountryPossession, txtState1, txtState2, txtStateIDNo1, txtStateIDNo2}
            AddHandler t.TextChanged, AddressOf TextBox_TextChanged
        Next
        ' The state boxes also carry txtState1_Leave and txtState2_Leave through Handles. Leaving
        ' one therefore both checks the code against the payer's state list and upper-cases it.
        AddHandler txtState1.Leave, AddressOf StateBox_Leave
        AddHandler txtState2.Leave, AddressOf StateBox_Leave
        ' Each amount box gets all three handlers, so a box added to AmountBoxes is wired with no
        ' change here.
        For Each t In AmountBoxes
            AddHandler t.TextChanged, AddressOf TextBox_TextChanged
            AddHandler t.Leave, AddressOf AmtBox_Leave
            AddHandler t.KeyPress, AddressOf AmtBox_KeyPress
        Next
    End Sub

    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        Dim box As TextBox = sender
        ' UCase also accepts an empty box and leaves it empty.
        box.Text = UCase(box.Text)
    End Sub

    ''' <summary>Digits, Backspace and the decimal point only.</summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Only single keystrokes are filtered; pasted text does not pass through KeyPress. The
        ' minus sign is rejected, so a negative amount cannot be typed.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>Letters, Backspace, space and the apostrophe only.</summary>
    Private Sub IrsForm1099DivUc_KeyPressLetter(sender As Object, e As KeyPressEventArgs) Handles txtCountryPossession.KeyPress, Me.KeyPress
        ' This handles the country box and the control's own KeyPress. Digits and punctuation
        ' other than the apostrophe are refused, so a country name can hold letters and spaces
        ' only.
        If Not Char.IsLetter(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> ChrW(Keys.Space) AndAlso e.KeyChar <> "'"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        txtAccountNumber.Text = txtAccountNumber.Text.Trim()
    End Sub

    ''' <summary>
    ''' Clicking any recipient box opens the Filer dialog. It adds a recipient when none is shown
    ''' and edits the current one otherwise. The grid row is remembered first, so the same position
    ''' can be selected again after the grids are rebuilt.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientAddressLine1.Click,
                 txtRecipientAddressCityStateZip.Click, txtRecipientNameSuffix.Click,
                 txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click,
                 txtCompanyName.Click, txtRecipientAddressLine2.Click, txtFederalNum.Click
        ' The control expects a DataList parent, whose two grids list the forms not ready and
        ' ready for filing.
        Dim dl = TryCast(ParentForm, DataList)
        If String.IsNullOrEmpty(Vm.TransId) Then
            ' With no current cell in the not-ready grid, row 0 is remembered.
            _fillNum = If(dl.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing, 0, dl.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex)
        Else
            _readyFillNum = dl.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' Empty last-name and company boxes mean no recipient is shown, so the dialog is opened
        ' with no RecipientVm to create one.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            ' A payer without recipients: the dialog adds one.
            Dim recipientAdd As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                .CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}
            ' Any result but Cancel rebuilds the grids, clears the payer and recipient boxes and
            ' disables the control until a form is chosen.
            If recipientAdd.ShowDialog() <> DialogResult.Cancel Then
                dl.CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If
            recipientAdd.CheckSave = "return"
            ' Whatever the dialog result, the dialog's SaveData is then called in "return" mode.
            ' An empty error list sends control to selecting the first not-ready row.
            Dim errors As List(Of KeyValuePair(Of String, String)) = recipientAdd.SaveData()
            recipientAdd.Dispose()
            If errors.Count = 0 Then
                dl.CollectingRecipients()
                If dl.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    dl.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    ' Column 0 of the selected row supplies the RecipientId used to load the
                    ' recipient and refill the screen.
                    Vm.RecipientId = dl.dgvRecipFormsNotReadyForFiling(0, 0).Value
                    dl.dgvRecipFormsNotReadyForFiling.CurrentCell = dl.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(Vm.RecipientId, dl.SelectedFiler.Id)
                    FillData()
                End If
            End If
        Else
            ' The edit path builds a RecipientVm from the current RecipientId and hands it to the
            ' dialog.
            Dim r As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim edit As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, r, Filer.EntityTypeEnum.F1099Recipient)
            edit.ShowDialog()
            edit.Dispose()
            ' After the dialog closes, the payer and recipient are read again before FillData, so
            ' edits made in either appear on the screen.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            dl.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                ' The saved index picks a position in the rebuilt grid, not a record. If rows
                ' moved during the rebuild, another form may be selected.
                dl.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dl.dgvRecipFormsReadyForFiling.CurrentCell = dl.dgvRecipFormsReadyForFiling(1, _readyFillNum)
            Else
                dl.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking any payer box opens the Filer dialog for the current payer, modal and owned by this
    ''' control. The screen is then refreshed from storage.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtTaxpayerNo.Click, txtFilerName.Click, txtFilerAddressLine1.Click,
        txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click
        Dim f As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim payer As New Filer(_currMdiHostVm, f, Nothing, Filer.EntityTypeEnum.FFiler)
        ' The kind-of-payer and kind-of-employer combos list enum descriptions. Key is the value
        ' and Value is the shown text. Both are bound before GetData runs.
        payer.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        payer.cboKindOfPayer.DisplayMember = "Value"
        payer.cboKindOfPayer.ValueMember = "Key"
        payer.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        payer.cboKindOfEmployer.DisplayMember = "Value"
        payer.cboKindOfEmployer.ValueMember = "Key"
        payer.GetData()
        payer.StartPosition = FormStartPosition.CenterParent
        payer.ShowDialog(Me)
        payer.Dispose()

        ' Without a recipient, only the payer boxes are filled and the rest are cleared. Otherwise
        ' payer and recipient are both reloaded.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>A payer with no recipient yet: the payer's boxes only.</summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        ' The order is load, show payer, clear recipient and tax boxes, then remember the payer.
        ' _payerId is the key that FillStateId, StateLeave and StateIdLeave look up state IDs
        ' with.
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the first DtFiler row into the payer view model and the payer boxes. It creates any
    ''' missing recipient, payer, address or phone object first, so each assignment has a target.
    ''' With no row, only the recipient view model is created.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm()
        If BaseIrsFormVm.DtFiler.Rows.Count = 0 Then Return
        Dim row = BaseIrsFormVm.DtFiler.Rows(0)
        If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
        Dim payer = Vm.CurrRecipientVm.ParentFilerVm
        ' The tax ID is stored encrypted and decrypted before it is shown.
        payer.TaxId = DataEncryption.Decrypt(row("TaxId").ToString())
        payer.EntityName1 = row("EntityName1").ToString()
        payer.EntityName2 = row("EntityName2").ToString()
        txtTaxpayerNo.Text = payer.TaxId
        ' The two name parts are joined by a space, so an empty second part leaves a trailing
        ' space.
        txtFilerName.Text = payer.EntityName1 & " " & payer.EntityName2
        If payer.EntityAddress Is Nothing Then payer.EntityAddress = New AddressInfo()
        payer.EntityAddress.AddressLine1 = row("AddressStreetLine1").ToString()
        payer.EntityAddress.AddressLine2 = row("AddressStreetLine2").ToString()
        payer.EntityAddress.City = row("AddressCity").ToString()
        payer.EntityAddress.StateOrProvince = row("AddressStateOrProvince").ToString()
        payer.EntityAddress.CountryCode = row("AddressCountryCode").ToString()
        payer.EntityAddress.PostalCode = row("AddressPostalCode").ToString()
        txtFilerAddressLine1.Text = payer.EntityAddress.AddressLine1
        txtFilerAddressLine2.Text = payer.EntityAddress.AddressLine2
        ' Builds the city line. For City "Springfield", state "IL", code "us" and postal "62701",
        ' UCase makes it US and the line is "Springfield, IL 62701". A blank or other code inserts
        ' the GetCountry name between commas: "Toronto, ON, name, M5V 2T6".
        Dim country = If(UCase(payer.EntityAddress.CountryCode) <> "US", ", " & Vm.GetCountry(payer.EntityAddress.CountryCode) & ", ", " ")
        txtFilerAddressCityStateZip.Text = payer.EntityAddress.City & ", " & payer.EntityAddress.StateOrProvince & country & payer.EntityAddress.PostalCode
        If payer.Phone Is Nothing Then payer.Phone = New PhoneNumberVm()
        payer.Phone.Number = row("Phone").ToString()
        txtFilerPhone.Text = payer.Phone.Number
        payer.ContactPerson = row("CompContactName").ToString()
        ' The payer Id is read from the filerId column with CInt and set last.
        payer.Id = CInt(row("filerId"))
    End Sub

    ''' <summary>
    ''' Clears only the recipient boxes; the payer boxes and tax boxes are left as they are.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        For Each t In {txtRecipientNameFirst, txtRecipientNameMiddleInitial, txtRecipientNameLast, txtRecipientNameSuffix, txtFederalNum,
                       txtRecipientAddressLine1, txtRecipientAddressLine2, txtRecipientAddressCityStateZip, txtCompanyName}
            t.Text = String.Empty
        Next
    End Sub

    ''' <summary>
    ''' Click comes after Checked has already toggled, so Checked here is the new state. Checking
    ''' clears the tax boxes for a correction and shows the correction message. Unchecking restores
    ''' stored values, but only for a saved form.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Using correctMsg As New CorrectMessage()
                correctMsg.ShowDialog(Me)
            End Using
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then FillTaxData()
            chkIsCorrected.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Any change of Checked raises this, whether from a click or from code. Unchecking the box
    ''' inside CanDelete raises it again with Checked False, which does nothing.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked AndAlso Not CanDelete() Then chkIsVoid.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Asks before a void: a corrected or e-filed form is refused, a printed one may be corrected
    ''' instead, any other is deleted when the user confirms. True when the form was deleted.
    ''' </summary>
    Public Function CanDelete() As Boolean
        ' The selected form's enum description is both the caption of every message and the
        ' argument to the printed and e-filed lookups.
        Dim dl = TryCast(ParentForm, DataList)
        Dim title = EnumUtil.GetEnumDescription(dl.SelectedIrsForm)
        ' The deleted flag is cleared first, so only the two delete paths leave it True.
        dl.IsDeleted = False
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, title)
            chkIsVoid.CheckState = CheckState.Unchecked
            Return False
        End If
        ' The lookup result is compared with the string "True". A form that is both printed and
        ' e-filed gets this printed-form dialog, because the e-filed check comes after.
        If Vm.IsPrinted1099Div(title) = "True" Then
            StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, title, MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.vbDefaultButton3,
                                              0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
            ' The code treats No as "Delete Form", the second button, and Yes as "Correct Form",
            ' the first.
            If StringUtil.RetVar = MsgBoxResult.No Then
                Delete()
                dl.IsDeleted = True
                Return True
            End If
            ' Every answer that does not delete unchecks the void box, including Cancel.
            chkIsVoid.CheckState = CheckState.Unchecked
            If StringUtil.RetVar = MsgBoxResult.Yes Then
                ' Setting Checked in code does not raise Click, so the correction reset and
                ' message are repeated here.
                chkIsCorrected.Checked = True
                ResetTaxDataForCorrection()
                Using correctMsg As New CorrectMessage()
                    correctMsg.ShowDialog(Me)
                End Using
            End If
            Return False
        End If
        If Vm.IsEfiled1099Div(title) = "True" Then
            MsgBox(BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical, title)
            chkIsVoid.CheckState = CheckState.Unchecked
            Return False
        End If
        StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, title, MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.vbDefaultButton2,
                                          0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
        ' Only No, taken as "Delete Form", deletes; Cancel and any other result keep the form.
        If StringUtil.RetVar = MsgBoxResult.No Then
            Delete()
            dl.IsDeleted = True
            Return True
        End If
        chkIsVoid.CheckState = CheckState.Unchecked
        Return False
    End Function

    Private Sub txtState2_Enter(sender As Object, e As EventArgs) Handles txtState2.Enter
        ' Entering the second state box warns each time, once the first state and its ID both hold
        ' text.
        If txtState1.Text.Trim() <> "" AndAlso txtStateIDNo1.Text.Trim() <> "" Then
            MsgBox(Vm.SecondStateDataMessage, MsgBoxStyle.Critical, "1099-DIV")
        End If
    End Sub

    Private Sub txtState1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState1.KeyUp
        ' Runs on every key release, with always set to True, so the ID box follows the code while
        ' it is typed. A code with no row for the payer leaves the ID box as it is.
        FillStateId(txtState1, txtStateIDNo1, True)
    End Sub

    Private Sub txtState2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState2.KeyUp
        FillStateId(txtState2, txtStateIDNo2, True)
    End Sub

    ''' <summary>The payer's state ID of the state typed; always, or only into a blank ID box.</summary>
    Private Sub FillStateId(state As TextBox, stateId As TextBox, always As Boolean)
        ' The state text and _payerId select the payer's rows; the first row supplies the StateID.
        ' StateLeave passes False so an ID the user typed is kept.
        Dim ids = New StateCodeVm().GetStateByStateCode(state.Text, _payerId)
        If ids.Rows.Count > 0 AndAlso (always OrElse stateId.Text.Trim() = "") Then stateId.Text = ids.Rows(0)("StateID").ToString().Trim()
    End Sub

    Private Sub txtState1_Leave(sender As Object, e As EventArgs) Handles txtState1.Leave
        StateLeave(txtState1, txtStateIDNo1)
    End Sub

    Private Sub txtState2_Leave(sender As Object, e As EventArgs) Handles txtState2.Leave
        StateLeave(txtState2, txtStateIDNo2)
    End Sub

    ''' <summary>A blank state clears its ID; a state missing from the payer's list opens the State ID form.</summary>
    Private Sub StateLeave(state As TextBox, stateId As TextBox)
        ' A blank state also clears its ID, so no ID is left without a state.
        If state.Text.Trim() = "" Then
            stateId.Text = String.Empty
            Return
        End If
        ' A state missing from the payer's list is cleared with its ID, and the modal State ID
        ' form opens so the list can be created before work goes on.
        If New StateCodeVm().GetStateByStateCode(state.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            state.Text = ""
            stateId.Text = ""
            Using stateIdFrm As New StateId(_payerId, txtTaxpayerNo.Text)
                stateIdFrm.ShowDialog(Me)
            End Using
        End If
        FillStateId(state, stateId, False)
    End Sub

    Private Sub txtStateIdNo1_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo1.Leave
        StateIdLeave(txtState1, txtStateIDNo1)
    End Sub

    Private Sub txtStateIdNo2_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo2.Leave
        StateIdLeave(txtState2, txtStateIDNo2)
    End Sub

    ''' <summary>Warns when the ID typed is not the payer's ID for the state.</summary>
    Private Sub StateIdLeave(state As TextBox, stateId As TextBox)
        ' With no state code there is nothing to compare, so the lookup is skipped.
        If state.Text = String.Empty Then Return
        Dim ids = New StateCodeVm().GetStateByStateCode(state.Text, _payerId)
        ' Only warns. The typed ID is kept, and a blank ID is not flagged. Both sides are trimmed
        ' before comparing.
        If ids.Rows.Count > 0 AndAlso stateId.Text.Trim() <> "" AndAlso stateId.Text.Trim() <> ids.Rows(0)("StateID").ToString().Trim() Then
            MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub

End Class
