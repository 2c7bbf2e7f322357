' Drives the 1099-NEC entry control: it loads the form's box values from the first row of
' IrsForm1099NecVm.DtTax, clears them, formats amount boxes, looks up state IDs against the
' payer's state list, and opens Filer dialogs to edit the payer or recipient before reloading.
' Three pieces of state tie the handlers together. BChange is the unsaved-change flag; the text
' and check handlers set it, and Load and ResetWithoutRecipient clear it. Vm.TransId is filled
' from ClientId by FillTaxData and cleared by ResetTaxData, and when it is non-empty the data is
' reloaded and the ready-for-filing grid is used. The parent form must be a DataList.
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsForm1099NecUc
    Inherits UserControl

    ''' <summary>
    ''' Runs once when the control loads: it applies the shared colour scheme, clears the dirty
    ''' flag, attaches the shared field handlers and shows the general notice text.
    ''' </summary>
    Private Sub frm1099NEC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        pnlFilingDirect.BackColor = Color.Beige

        ' Cleared before SetEventHandlers attaches the TextChanged and CheckedChanged handlers, so
        ' the form starts with no unsaved change recorded.
        BChange = False

        SetEventHandlers()

        lbNotice.Text = BaseIrsFormVm.NoticeGeneral
    End Sub

    ''' <summary>
    ''' Clears every box field, disables the void and both state-filing checkboxes, and empties
    ''' Vm.TransId. Afterwards Recipient_Click and chkIsCorrected_Click treat the form as having no
    ''' saved transaction.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked 
        chkHasPayerMadeDirectSalesGt5000.CheckState = CheckState.Unchecked
        txtFederalTaxWithheld.Text = String.Empty
        txtNonEmployeeCompensation.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty
        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty
        txtStateIncome1.Text = String.Empty
        txtStateIncome2.Text = String.Empty
        chkStateFiling1.CheckState = CheckState.Unchecked
        chkStateFiling2.CheckState = CheckState.Unchecked
        chkStateFiling1.Enabled = False
        chkStateFiling2.Enabled = False
        lblClientId.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Like ResetTaxData, but it keeps chkIsCorrected, the account number, the client id label and
    ''' Vm.TransId. That lets unchecking the correction box reload the saved values through
    ''' FillTaxData.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked 
        chkHasPayerMadeDirectSalesGt5000.CheckState = CheckState.Unchecked
        txtFederalTaxWithheld.Text = String.Empty
        txtNonEmployeeCompensation.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty
        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty
        txtStateIncome1.Text = String.Empty
        txtStateIncome2.Text = String.Empty
        chkStateFiling1.CheckState = CheckState.Unchecked
        chkStateFiling2.CheckState = CheckState.Unchecked
        chkStateFiling1.Enabled = False
        chkStateFiling2.Enabled = False
    End Sub

    Private Sub lblInstruction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInstruction.Click
        ' The instruction file, under the application folder in Vm.StrFolder, opens with the
        ' desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1099MiscInstruction)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shared TextChanged handler for the amount boxes. It only records that something changed and
    ''' leaves saving to other code.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As System.EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Shared CheckedChanged handler for the checkboxes listed in SetEventHandlers. It sets the
    ''' same dirty flag.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As System.EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Filters typing in the six amount boxes: digits, backspace and '.' pass, and any other key is
    ''' swallowed by setting Handled. Commas cannot be typed, but AmtBox_Leave strips any that
    ''' appear in the text before formatting.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsNumber(e.KeyChar) = False AndAlso Keys.Back <> Asc(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True ' Make sure that we rejected the last key press
        End If
    End Sub

    ''' <summary>
    ''' On leaving an amount box, the text is reformatted through ValidationList.FormatNumber.
    ''' Commas are removed first, so "1,250.00" is passed as "1250.00". The second argument is True
    ''' for every box while the correction box is checked, and otherwise only for the two
    ''' state-tax-withheld boxes.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As System.EventArgs)

        Dim amountBox As TextBox = CType(sender, TextBox)
        Dim value As String = amountBox.Text
        ' The 16-character limit is applied on each leave and limits typing from then on.
        amountBox.MaxLength = 16
        value = Replace(value, ",", String.Empty)
        If chkIsCorrected.Checked Then
            amountBox.Text = ValidationList.FormatNumber(value, True)
        Else
            ' Late-bound lookup of the control's Name, so the two state-withheld boxes are told
            ' apart from the other amount boxes by name alone.
            If sender.name = "txtStateTaxWithheld1" Then
                amountBox.Text = ValidationList.FormatNumber(value, True)
            ElseIf sender.name = "txtStateTaxWithheld2" Then
                amountBox.Text = ValidationList.FormatNumber(value, True)
            Else
                amountBox.Text = ValidationList.FormatNumber(value, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attaches the shared handlers in code rather than with Handles. Each AddHandler adds a
    ''' further subscription, so running this twice on one instance would run each handler twice;
    ''' Load calls it once.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkHasPayerMadeDirectSalesGt5000.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling1.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling2.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler txtFederalTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtNonEmployeeCompensation.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome2.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtFederalTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtNonEmployeeCompensation.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncome1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncome2.KeyPress, AddressOf AmtBox_KeyPress

        ' StateBox_Leave is attached here in addition to the txtStateCode1_Leave and
        ' txtStateCode2_Leave handlers bound with Handles below, so leaving a state code box runs
        ' both.
        AddHandler txtStateCode1.Leave, AddressOf StateBox_Leave
        AddHandler txtStateCode2.Leave, AddressOf StateBox_Leave
        AddHandler txtFederalTaxWithheld.Leave, AddressOf AmtBox_Leave
        AddHandler txtNonEmployeeCompensation.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome2.Leave, AddressOf AmtBox_Leave

    End Sub

    ''' <summary>
    ''' Copies the first row of DtTax into the controls; any further rows are ignored. With no rows,
    ''' the box fields are left as they are and only the year is set. Void becomes available only
    ''' when a row exists.
    ''' </summary>
    Private Sub FillTaxData()

        If IrsForm1099NecVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            ' CBool on these columns needs a value convertible to Boolean. IIf evaluates both
            ' branches and returns Object, which is then converted to CheckState.
            chkIsCorrected.CheckState = IIf(CBool(IrsForm1099NecVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            txtAccountNumber.Text = IrsForm1099NecVm.DtTax.Rows(0)("AccountNumber").ToString().Trim()
            chkIsSecondTaxIdNotice.CheckState = IIf(CBool(IrsForm1099NecVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)
            chkHasPayerMadeDirectSalesGt5000.CheckState = IIf(CBool(IrsForm1099NecVm.DtTax.Rows(0)("IsSoldResaleProducts5000Plus")), CheckState.Checked, CheckState.Unchecked)

            txtNonEmployeeCompensation.Text = Vm.GetNumEmpty(IrsForm1099NecVm.DtTax.Rows(0)("AmtNonECompensation").ToString())
            txtFederalTaxWithheld.Text = Vm.GetNumEmpty(IrsForm1099NecVm.DtTax.Rows(0)("AmtFederalIncomeTaxWithheld").ToString())
            txtStateTaxWithheld1.Text = Vm.GetNumEmpty(IrsForm1099NecVm.DtTax.Rows(0)("AmtTaxWithheldState01").ToString())
            txtStateTaxWithheld2.Text = Vm.GetNumEmpty(IrsForm1099NecVm.DtTax.Rows(0)("AmtTaxWithheldState02").ToString())
            txtStateCode1.Text = IrsForm1099NecVm.DtTax.Rows(0)("StateCode01").ToString().ToUpper()
            txtStateCode2.Text = IrsForm1099NecVm.DtTax.Rows(0)("StateCode02").ToString().ToUpper()
            txtStateId1.Text = IrsForm1099NecVm.DtTax.Rows(0)("PayerStateCode01").ToString().Trim()
            txtStateId2.Text = IrsForm1099NecVm.DtTax.Rows(0)("PayerStateCode02").ToString().Trim()
            txtStateIncome1.Text = Vm.GetNumEmpty(IrsForm1099NecVm.DtTax.Rows(0)("AmtIncomeState01").ToString())
            txtStateIncome2.Text = Vm.GetNumEmpty(IrsForm1099NecVm.DtTax.Rows(0)("AmtIncomeState02").ToString())
            chkStateFiling1.CheckState = IIf(CBool(IrsForm1099NecVm.DtTax.Rows(0)("IsStateFiling1")), CheckState.Checked, CheckState.Unchecked)
            chkStateFiling2.CheckState = IIf(CBool(IrsForm1099NecVm.DtTax.Rows(0)("IsStateFiling2")), CheckState.Checked, CheckState.Unchecked)
            ' ClientId feeds both the visible label and Vm.TransId. A loaded row therefore makes
            ' TransId non-empty, and that switches Recipient_Click to the ready-for-filing grid.
            lblClientId.Text = IrsForm1099NecVm.DtTax.Rows(0)("ClientId").ToString()

            ' RecipientId is read as text and converted to Integer, so a non-numeric value throws
            ' here.
            Vm.RecipientId = CType(IrsForm1099NecVm.DtTax.Rows(0)("RecipientId").ToString(), Integer)
            Vm.TransId = IrsForm1099NecVm.DtTax.Rows(0)("ClientId").ToString()
            ' Called only after the state codes and both state-filing checkboxes have been filled
            ' from the row.
            EnabledStateDirect()
        End If
        ' Takes the last two digits of the software tax year, for example 2023 gives "23". The
        ' year text must be at least four characters long.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString.Substring(2, 2)
    End Sub

    ''' <summary>
    ''' Empties the payer and recipient text boxes, the id label and the year. The box amounts are
    ''' left untouched.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerFederalTaxId.Text = String.Empty
        txtFilerEntityName1.Text = String.Empty
        txtFilerEntityName2.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientTaxId.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateCountryPostalCode.Text = String.Empty
        lbId.Text = String.Empty
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Empties only the recipient fields and the id label, keeping the payer fields as they are.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientTaxId.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateCountryPostalCode.Text = String.Empty
        lbId.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub


    ''' <summary>
    ''' Puts the control into its empty, disabled state. BChange is cleared after both resets
    ''' because emptying the amount boxes raises TextChanged, which would otherwise leave the flag
    ''' set.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
        txtYear.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Clicking any recipient field opens the recipient editor. The current grid row is saved first
    ''' so the selection can be restored afterwards: the ready grid's row when a transaction is
    ''' loaded, otherwise the not-ready grid's row, or 0 when that grid has no current cell.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameSuffix.Click, txtRecipientTaxId.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateCountryPostalCode.Click, txtCompanyName.Click
        ' TryCast yields Nothing when the parent is not a DataList, and the dl accesses below
        ' would then fail.
        Dim dl As DataList = TryCast(Me.ParentForm, DataList)
        'capture fillNum to return to this position in the datalist when done
        If Not String.IsNullOrEmpty(Vm.TransId) Then
            _readyFillNum = dl.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        Else
            If dl.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dl.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        End If


        ' No last name and no company name means no recipient is shown, so this branch creates
        ' one. The parent list is refreshed and the form cleared only when the dialog is not
        ' cancelled.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            'currently this is the only way to create a new recipient
            Dim fr As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}

            If (fr.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
                CType(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            'validation case
            fr.CheckSave = "return"
            Dim infosUpdate As List(Of KeyValuePair(Of String, String)) = fr.SaveData()
            fr.Dispose()

            If infosUpdate.Count = 0 Then
                dl.CollectingRecipients()
                ' Selects the first not-ready row and puts the current cell on its column 1. Cell
                ' 0 of that row holds the recipient id used for the reload.
                If (dl.dgvRecipFormsNotReadyForFiling.Rows.Count > 0) Then
                    dl.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim memberId = dl.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CType(dl.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value, Integer)
                    dl.dgvRecipFormsNotReadyForFiling.CurrentCell = dl.dgvRecipFormsNotReadyForFiling.Item(1, 0)
                    Vm.RetrieveRecipientData(memberId, dl.SelectedFiler.Id)
                    FillData()
                End If
            End If

        Else
            ' Editing an existing recipient: a RecipientVm is built for the current Vm.RecipientId
            ' and passed to the Filer dialog. Payer and recipient data are then reloaded whatever
            ' the dialog result.
            Dim recipientModel As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim fr As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, recipientModel, Filer.EntityTypeEnum.F1099Recipient)
            fr.ShowDialog()
            fr.Dispose()

            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()


            ' Rebuilding the grids discards their selection, so the row index saved at the top of
            ' this method is reselected. When a transaction is loaded, that row's recipient is
            ' also reloaded into the form.
            dl.CollectingRecipients()
            'restore fill selection
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                dl.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dl.dgvRecipFormsReadyForFiling.CurrentCell = dl.dgvRecipFormsReadyForFiling.Item(1, _readyFillNum)
                Dim memberId = dl.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CType(dl.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value, Integer)
                Vm.RetrieveRecipientData(memberId, dl.SelectedFiler.Id)
                FillData()

            Else
                dl.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Clicking any payer field opens the payer editor for the current recipient's parent filer.
    ''' Both kind-of combos are bound to enum description lists, with Key as the value and Value as
    ''' the shown text, before fr.GetData runs.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFilerFederalTaxId.Click, txtFilerEntityName2.Click, txtFilerEntityName1.Click
        Dim payerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim fr As New Filer(_currMdiHostVm, payerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        With fr
            .cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
            .cboKindOfPayer.DisplayMember = "Value"
            .cboKindOfPayer.ValueMember = "Key"
            .cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
            .cboKindOfEmployer.DisplayMember = "Value"
            .cboKindOfEmployer.ValueMember = "Key"
        End With
        fr.GetData()
        fr.StartPosition = FormStartPosition.CenterParent
        fr.ShowDialog(Me)
        fr.Dispose()

        ' After the payer editor closes, an empty recipient area hands off to SetNewViewModelByBtn
        ' for that payer. Otherwise the payer and recipient are reloaded and the form refilled.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If

    End Sub

    ''' <summary>
    ''' Checking void asks CanDelete and reverts the box when it returns False. The revert raises
    ''' this handler again with Checked False, which does nothing.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If CanDelete() = False Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every key release in the second state code box. It unchecks the second state-filing
    ''' box, copies the StateID of the payer's first matching entry for the typed code, and then
    ''' calls EnabledStateDirect.
    ''' </summary>
    Private Sub txtStateCode2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode2.KeyUp
        chkStateFiling2.CheckState = CheckState.Unchecked
        Dim stateCodes As New StateCodeVm()
        If (stateCodes.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0) Then
            txtStateId2.Text = stateCodes.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If

        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' Same steps as txtStateCode2_KeyUp, applied to the first state slot.
    ''' </summary>
    Private Sub txtStateCode1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode1.KeyUp
        chkStateFiling1.CheckState = CheckState.Unchecked
        Dim stateCodes As New StateCodeVm()
        If (stateCodes.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0) Then
            txtStateId1.Text = stateCodes.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If

        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' Click fires after the check state has toggled, so Checked already shows the new value.
    ''' Checking blanks the amounts and state fields for a correction and shows CorrectMessage.
    ''' Unchecking reloads the saved row when a transaction exists.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim noteMsg As New CorrectMessage()
            noteMsg.ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            ' FillTaxData sets chkIsCorrected from the stored IsCorrected value. Forcing it False
            ' afterwards keeps the box unchecked even when the saved row was a correction.
            chkIsCorrected.Checked = False
        End If
        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' A blank state code clears its state ID. For a code missing from the payer's state list, the
    ''' user is told, both boxes are emptied and the StateId form opens for this payer so the list
    ''' can be filled in.
    ''' </summary>
    Private Sub txtStateCode1_Leave(sender As Object, e As EventArgs) Handles txtStateCode1.Leave
        If (txtStateCode1.Text.Trim() = "") Then
            txtStateId1.Text = String.Empty
        Else
            Dim stateCodes As New StateCodeVm()
            If (stateCodes.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count = 0) Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtStateCode1.Text = ""
                txtStateId1.Text = ""
                Dim stateForm = New StateId(_payerId, txtFilerFederalTaxId.Text)
                stateForm.ShowDialog(Me)
            End If

            ' The lookup runs again with the box's current text, which is empty after the
            ' not-found branch. The ID is filled in only when the ID box is blank, so an ID
            ' already entered is kept.
            If (stateCodes.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 AndAlso txtStateId1.Text.Trim = "") Then
                txtStateId1.Text = stateCodes.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
            End If
            EnabledStateDirect()
        End If
    End Sub

    ''' <summary>
    ''' Only warns; it never changes the entry. The typed ID is trimmed and uppercased, while the
    ''' stored StateID is only trimmed, so " ab12 " matches a stored "AB12". Because And does not
    ''' short-circuit, both comparisons are evaluated.
    ''' </summary>
    Private Sub txtStateId1_Leave(sender As Object, e As EventArgs) Handles txtStateId1.Leave
        Dim stateCodes As New StateCodeVm()
        If (stateCodes.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0) Then
            If (txtStateId1.Text.Trim() <> "") And
                (txtStateId1.Text.Trim().ToUpper() <> stateCodes.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString().Trim()) Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as txtStateCode1_Leave, applied to the second state slot.
    ''' </summary>
    Private Sub txtStateCode2_Leave(sender As Object, e As EventArgs) Handles txtStateCode2.Leave
        If (txtStateCode2.Text.Trim() = "") Then
            txtStateId2.Text = String.Empty
        Else
            Dim stateCodes As New StateCodeVm()
            If (stateCodes.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count = 0) Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtStateCode2.Text = ""
                txtStateId2.Text = ""
                Dim stateForm = New StateId(_payerId, txtFilerFederalTaxId.Text)
                stateForm.ShowDialog(Me)
            End If
            If (stateCodes.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0) AndAlso txtStateId2.Text.Trim = "" Then
                txtStateId2.Text = stateCodes.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
            End If
            EnabledStateDirect()
        End If
    End Sub

    ''' <summary>
    ''' Second-slot version of txtStateId1_Leave. It skips the lookup entirely when the code box is
    ''' exactly empty; the check is made without trimming.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateId2.Leave
        If (txtStateCode2.Text <> String.Empty) Then
            Dim stateCodes As New StateCodeVm()
            If (stateCodes.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0) Then
                If (txtStateId2.Text.Trim() <> "") And
                   (txtStateId2.Text.Trim().ToUpper() <> stateCodes.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString().Trim()) Then
                    MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
                End If
            End If


        End If

    End Sub
End Class
