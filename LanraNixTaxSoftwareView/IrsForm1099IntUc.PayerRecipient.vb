' Loads a saved 1099-INT tax row into the form's controls and wires input handlers for the amount,
' state, letter-only and alphanumeric fields. It also opens the payer and recipient editor dialogs
' when their display fields are clicked. FillTaxData reads only the first row of
' BaseIrsFormVm.DtTax and sets Vm.TransId. Recipient_Click later checks whether TransId is empty
' to decide whether to track the not-ready or the ready grid on the parent DataList. After either
' editor closes, the view model reloads payer and recipient data and the form is refilled. If no
' recipient is shown, SetNewViewModelByBtn loads only the payer and clears the recipient and tax
' fields.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl

    Private Sub FillTaxData()
        ' Only the first row is read. With no rows, every tax field keeps its current value and
        ' chkIsVoid is not enabled here, so voiding is enabled only for a loaded record.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)

            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()


            ' TransId is copied from the ClientId column. Recipient_Click checks whether it is
            ' empty to choose which grid's row index to remember.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()

            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)


            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString()
            txtPayerRTN.Text = BaseIrsFormVm.DtTax.Rows(0)("PayerRTN").ToString()

            ' Amount columns go through Vm.GetNumEmpty, while free-text columns such as the
            ' account number are shown as stored or trimmed.
            txtInterestIncome.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("InterestIncome").ToString())
            txtEarlyWithdrawal.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("EarlyWithdrawal").ToString())
            txtUSSavingsAndTreas.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("USSavingsAndTreas").ToString())
            txtFederalIncome.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("FederalIncome").ToString())
            txtInvestment.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("Investment").ToString())
            txtForeignTax.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("ForeignTax").ToString())
            txtForeignOrUSpossession.Text = BaseIrsFormVm.DtTax.Rows(0)("ForeignOrUSpossession").ToString().Trim()
            txtTaxExempt.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("TaxExempt").ToString())
            txtSpecifiedPrivate.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SpecifiedPrivate").ToString())
            txtMarketDiscount.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("MarketDiscount").ToString())
            txtBondPremium.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("BondPremium").ToString())
            txtBondPremiumOnTreasury.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("BondPremiumOnTreasury").ToString())
            txtBondPremiumOnTaxExempt.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("BondPremiumOnTaxExempt").ToString())

            txtTaxExemptAndCUSIPNo.Text = BaseIrsFormVm.DtTax.Rows(0)("TaxExemptAndCUSIPNo").ToString().Trim()


            ' State codes are shown in upper case, matching what StateBox_Leave enforces after
            ' editing.
            txtState1.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State1").ToString().ToUpper())

            txtState2.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State2").ToString().ToUpper())


            txtStateIDNo1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString().Trim()
            txtStateIDNo2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString().Trim()
            txtStateTaxWithheld1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString())
            txtStateTaxWithheld2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString())

            chkIsFatcaFilingRequirement.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNotice.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)
        End If
        ' This runs even when there is no tax row. It takes the last two characters of a
        ' four-digit year, e.g. "2023".Substring(2, 2) gives "23"; a year string shorter than four
        ' characters would throw.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)
    End Sub

    ''' <summary>
    ''' Handlers are attached without first being removed, so calling this more than once would make
    ''' each event run its handler repeatedly. chkIsVoid gets no CheckedChanged handler here.
    ''' txtForeignOrUSpossession gets TextChanged but no amount Leave or KeyPress handler, because
    ''' its KeyPress goes to the letter-only handler below.
    ''' </summary>
    Private Sub SetEventHandlers()
        ' Checkboxes
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFatcaFilingRequirement.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged

        'Tax Data
        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPayerRTN.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtTaxExemptAndCUSIPNo.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtState1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtState2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo2.TextChanged, AddressOf TextBox_TextChanged

        ' Amount Textboxes
        AddHandler txtInterestIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtEarlyWithdrawal.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtUSSavingsAndTreas.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFederalIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInvestment.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtForeignTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtForeignOrUSpossession.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtTaxExempt.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSpecifiedPrivate.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtMarketDiscount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtBondPremium.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtBondPremiumOnTreasury.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtBondPremiumOnTaxExempt.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged

        'State Text Box
        AddHandler txtState1.Leave, AddressOf StateBox_Leave
        AddHandler txtState2.Leave, AddressOf StateBox_Leave

        'amount textbox leave
        AddHandler txtInterestIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtEarlyWithdrawal.Leave, AddressOf AmtBox_Leave
        AddHandler txtUSSavingsAndTreas.Leave, AddressOf AmtBox_Leave
        AddHandler txtFederalIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtInvestment.Leave, AddressOf AmtBox_Leave
        AddHandler txtForeignTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtTaxExempt.Leave, AddressOf AmtBox_Leave
        AddHandler txtSpecifiedPrivate.Leave, AddressOf AmtBox_Leave
        AddHandler txtMarketDiscount.Leave, AddressOf AmtBox_Leave
        AddHandler txtBondPremium.Leave, AddressOf AmtBox_Leave
        AddHandler txtBondPremiumOnTreasury.Leave, AddressOf AmtBox_Leave
        AddHandler txtBondPremiumOnTaxExempt.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave

        'alphanumeric Text Box
        AddHandler txtAccountNumber.Leave, AddressOf AlphaNumeric_Leave
        AddHandler txtTaxExemptAndCUSIPNo.Leave, AddressOf AlphaNumeric_Leave

        'amount textbox keypress
        AddHandler txtInterestIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtEarlyWithdrawal.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtUSSavingsAndTreas.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFederalIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtInvestment.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtForeignTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtTaxExempt.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSpecifiedPrivate.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtMarketDiscount.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtBondPremium.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtBondPremiumOnTreasury.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtBondPremiumOnTaxExempt.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
    End Sub

    ''' <summary>
    ''' Upper-cases the state box when focus leaves it, so a typed "ny" becomes "NY". The sender is
    ''' treated as a TextBox, since only txtState1 and txtState2 are wired to this handler.
    ''' </summary>
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        Dim txtControl As TextBox
        txtControl = sender
        txtControl.Text = UCase(txtControl.Text)
    End Sub


    ''' <summary>
    ''' Also handles the control's own KeyPress. A key is suppressed by setting Handled unless it is
    ''' a letter, backspace, space or apostrophe; e.g. "5" or "-" is rejected, while "O'Hara" can be
    ''' typed.
    ''' </summary>
    Private Sub IrsForm1099intUC_KeyPressletter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtForeignOrUSpossession.KeyPress, Me.KeyPress
        If Not Char.IsLetter(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) _
            AndAlso e.KeyChar <> ChrW(Keys.Space) _
            AndAlso e.KeyChar <> "'"c Then
            e.Handled = True
        End If
    End Sub


    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientAddressLine1.Click,
                 txtRecipientAddressCityStateZip.Click, txtRecipientNameSuffix.Click,
                 txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click,
                 txtCompanyName.Click, txtRecipientAddressLine2.Click, txtFederalNum.Click
        ' parentFrom is Nothing if the control is not hosted in a DataList, and every grid access
        ' below depends on it.
        Dim parentFrom = TryCast(ParentForm, DataList)
        ' Remembers the current row so the same row can be reselected after the editor closes and
        ' the grids are recollected. With no current cell in the not-ready grid, the index falls
        ' back to 0.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If parentFrom.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = parentFrom.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            _readyFillNum = parentFrom.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' An empty last name and city/state/zip are taken to mean no recipient is loaded, so the
        ' dialog opens to create a recipient rather than edit one.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim recipientAdd As Filer
            recipientAdd = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                .CheckSave = "save",
                .StartPosition = FormStartPosition.CenterParent
            }
            ' On any result other than Cancel, the parent list is recollected, payer and recipient
            ' fields are cleared, and this control is disabled until SetNewViewModelByBtn enables
            ' it again.
            If recipientAdd.ShowDialog() <> DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If
            ' This second pass runs whether or not the dialog was cancelled. CheckSave is switched
            ' to "return" before SaveData, and the Count of the returned collection decides
            ' whether the grid is refreshed.
            recipientAdd.CheckSave = "return"
            Dim errors = recipientAdd.SaveData()
            recipientAdd.Dispose()
            If errors.Count = 0 Then
                parentFrom.CollectingRecipients()
                ' After a successful save, the first not-ready row is selected and its column 0
                ' value becomes the recipient id. Column 1 becomes the current cell, then that
                ' recipient is loaded and displayed.
                If parentFrom.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    parentFrom.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim recipId = parentFrom.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = parentFrom.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    parentFrom.dgvRecipFormsNotReadyForFiling.CurrentCell = parentFrom.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(recipId, parentFrom.SelectedFiler.Id)
                    FillData()
                End If
            End If
        Else
            ' On the edit path, a RecipientVm is built for the current RecipientId and passed to
            ' the dialog. Afterwards both payer and recipient are reloaded from the view model and
            ' the form is refilled.
            Dim r = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim edit = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, r, Filer.EntityTypeEnum.F1099Recipient)
            edit.ShowDialog()
            edit.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            parentFrom.CollectingRecipients()
            ' Reselects by the index stored at the top; e.g. if ready row 3 was current, row 3 is
            ' selected again after recollecting and its column 0 id is reloaded. This relies on
            ' the refreshed grid still having at least that many rows.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                parentFrom.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                parentFrom.dgvRecipFormsReadyForFiling.CurrentCell = parentFrom.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim recipId = parentFrom.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = parentFrom.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RetrieveRecipientData(recipId, parentFrom.SelectedFiler.Id)
                FillData()
            Else
                parentFrom.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtTaxpayerNo.Click, txtFilerName.Click, txtFilerAddressLine1.Click,
        txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click
        ' A new FilerVm is built from the current payer id on each click, and the dialog is opened
        ' in FFiler mode.
        Dim f = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim filer1 = New Filer(_currMdiHostVm, f, Nothing, Filer.EntityTypeEnum.FFiler)
        ' The kind-of-payer and kind-of-employer combos are bound to enum description lists before
        ' GetData is called. Each item's Value is displayed and its Key is stored as the selected
        ' value.
        filer1.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        filer1.cboKindOfPayer.DisplayMember = "Value"
        filer1.cboKindOfPayer.ValueMember = "Key"
        filer1.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        filer1.cboKindOfEmployer.DisplayMember = "Value"
        filer1.cboKindOfEmployer.ValueMember = "Key"

        filer1.GetData()
        filer1.StartPosition = FormStartPosition.CenterParent
        filer1.ShowDialog(Me)
        filer1.Dispose()

        ' An empty recipient first name and company name mean no recipient is displayed, so only
        ' the payer is reloaded and the recipient and tax fields are cleared. Otherwise both are
        ' reloaded and the whole form is refilled.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Loads the payer with the given id into the view model and its fields, clears the recipient
    ''' and tax fields, and records the id in _payerId. The filer argument is only read, although it
    ''' is declared ByRef.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        ' BChange is cleared only after the fills and resets, whose text changes raise the
        ' TextChanged handlers wired in SetEventHandlers. Enabled = True undoes the disabling done
        ' in Recipient_Click after a new recipient is saved.
        BChange = False
        Enabled = True
    End Sub
End Class
