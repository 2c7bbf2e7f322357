' Shows one Form 1099-R record in this control and lets the user reach the payer and recipient
' editors from it. FillTaxData copies the first row of BaseIrsFormVm.DtTax into the boxes and
' check boxes, and SetEventHandlers attaches the change, key and leave handlers that react to
' later edits. Clicking a recipient or payer field opens a modal Filer dialog. When it closes, the
' code reloads data through Vm, refills the form and reselects a row in one of the parent
' DataList's two recipient grids. The row indexes in _fillNum and _readyFillNum, together with
' _payerId, BChange and Enabled, are the state these handlers share.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsForm1099Ruc
    Inherits UserControl

#Region "Form 1099-R Control Declarations"

#End Region

#Region "Form 1099-R Control Event Handlers"

    ''' <summary>
    ''' Only row 0 of DtTax is read. Money columns go through Vm.GetNumEmpty, free-text columns are
    ''' trimmed and state codes are also uppercased. Each flag column is turned into a check state
    ''' with CBool, so a true value checks the box and false clears it.
    ''' </summary>
    Private Sub FillTaxData()
        ' With no tax row, every control keeps whatever it showed before, including the payment
        ' date.
        If BaseIrsFormVm.DtTax.Rows.Count <= 0 Then Return

        chkIsVoid.Enabled = True
        chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsCorrected")), CheckState.Checked, CheckState.Unchecked)

        txtAmtGrossDistribution.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtGrossDistribution").ToString)
        txtAmtTaxable.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtTaxable").ToString)
        ' RecipientId and TransId are stored on Vm rather than shown. TransId comes from the
        ' ClientId column, and Recipient_Click later uses whether it is empty to choose between
        ' the ready and not-ready grids.
        Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString)
        Vm.TransId = BaseIrsFormVm.DtTax.Rows(0).Item("ClientId").ToString
        chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsVoid")), CheckState.Checked, CheckState.Unchecked)
        txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AccountNumber").ToString.Trim
        txtAmtCapitalGain.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtCapitalGain").ToString)
        txtAmtFederalTax.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtFederalTax").ToString)
        txtAmtInsurance.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtInsurance").ToString)
        txtAmtSecurities.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtSecurities").ToString)
        txtDistributionCode.Text = BaseIrsFormVm.DtTax.Rows(0).Item("DistributionCode").ToString.Trim
        txtAmtOther.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtOther").ToString)
        txtPercentOther.Text = BaseIrsFormVm.DtTax.Rows(0).Item("PercentOther").ToString.Trim
        txtYourPercentage.Text = BaseIrsFormVm.DtTax.Rows(0).Item("YourPercentage").ToString.Trim
        txtAmtTotalContribution.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtTotalContribution").ToString)
        txtAmtToIRR.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtToIRR").ToString)
        txtFirstYearOfRoth.Text = BaseIrsFormVm.DtTax.Rows(0).Item("FirstYearOfRoth").ToString.Trim
        txtStateTaxWithheld1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("StateTaxWithheld1").ToString)
        txtStateTaxWithheld2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("StateTaxWithheld2").ToString)

        txtStateDistribution1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("StateDistribution1").ToString.Trim)
        txtStateDistribution2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("StateDistribution2").ToString.Trim)
        txtStateIdNo1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("StateIDNo1").ToString.Trim
        txtStateIdNo2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("StateIDNo2").ToString.Trim
        ' State codes are uppercased on load just as StateBox_Leave uppercases them after typing,
        ' so loaded and typed codes look the same.
        txtState1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("State1").ToString.Trim.ToUpper
        txtState2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("State2").ToString.Trim.ToUpper
        txtLocalTaxWithheld1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("LocalTaxWithheld1").ToString)
        txtLocalTaxWithheld2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("LocalTaxWithheld2").ToString)
        txtLocal1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("Local1").ToString.Trim
        txtLocal2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("Local2").ToString.Trim
        txtLocalDistribution1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("LocalDistribution1").ToString.Trim)
        txtLocalDistribution2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("LocalDistribution2").ToString.Trim)

        chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsVoid")), CheckState.Checked, CheckState.Unchecked)
        chkIsIRASEPSIMPLE.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsIRASEPSIMPLE")), CheckState.Checked, CheckState.Unchecked)
        chkIsTotalDistribution.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsTotalDistribution")), CheckState.Checked, CheckState.Unchecked)
        chkIsNotDetermined.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsNotDetermined")), CheckState.Checked, CheckState.Unchecked)
        chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
        chkIsFATCA.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
        ' The payment date is written only when the column's text is non-empty. CDate parses that
        ' text with the current culture, and the picker receives it as month, day and four-digit
        ' year.
        If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("PaymentDate").ToString) Then
            dtpPaymentDate.Text = CDate(BaseIrsFormVm.DtTax.Rows(0).Item("PaymentDate").ToString).ToString("MM/dd/yyyy")
        End If
        ' The fore color is reset whether or not a date was written above.
        dtpPaymentDate.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Handlers are attached with AddHandler, so this should run once per control instance. Each
    ''' extra call adds another subscription, and the handler then runs once per subscription for
    ''' every event.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsNotDetermined.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsTotalDistribution.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsIRASEPSIMPLE.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFATCA.CheckedChanged, AddressOf CheckBox_CheckedChanged

        ' The payment date, all amount boxes and the other entry boxes share TextBox_TextChanged,
        ' so one handler sees edits from every one of these fields.
        AddHandler dtpPaymentDate.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtLocalDistribution2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalDistribution1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateDistribution1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateDistribution2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocal1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocal2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIdNo2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIdNo1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPercentOther.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtYourPercentage.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFirstYearOfRoth.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtTotalContribution.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtToIRR.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtOther.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDistributionCode.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtSecurities.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtInsurance.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtCapitalGain.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtGrossDistribution.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtTaxable.TextChanged, AddressOf TextBox_TextChanged

        ' State boxes are uppercased when focus leaves them. Their letter-only key filter is
        ' attached by the Handles clause on IrsForm1099RUC_KeyPressletter, not here.
        AddHandler txtState1.Leave, AddressOf StateBox_Leave
        AddHandler txtState2.Leave, AddressOf StateBox_Leave

        ' The same seventeen money boxes get both AmtBox_Leave and AmtBox_KeyPress. A new amount
        ' field has to be added to both lists and to the TextChanged list above.
        AddHandler txtAmtTaxable.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtGrossDistribution.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtCapitalGain.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtInsurance.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtSecurities.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtOther.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtToIRR.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtTotalContribution.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalDistribution2.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalDistribution1.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateDistribution1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateDistribution2.Leave, AddressOf AmtBox_Leave

        AddHandler txtAmtTaxable.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtGrossDistribution.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtCapitalGain.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtInsurance.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtSecurities.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtOther.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtToIRR.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtTotalContribution.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalDistribution2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalDistribution1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateDistribution1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateDistribution2.KeyPress, AddressOf AmtBox_KeyPress

        ' The two percentage boxes use the whole-number filter instead of the amount filter, and
        ' the date picker gets its own key filter.
        AddHandler txtPercentOther.KeyPress, AddressOf WholeNumber_KeyPress
        AddHandler txtYourPercentage.KeyPress, AddressOf WholeNumber_KeyPress
        AddHandler dtpPaymentDate.KeyPress, AddressOf DateBox_KeyPress

    End Sub

#End Region

    ''' <summary>
    ''' Only characters that Char.IsNumber accepts, plus Backspace, get through. For example, typing
    ''' 2 is kept, while a minus sign or a letter is dropped by setting Handled. The filter covers
    ''' txtFirstYearOfRoth and key presses raised on the control itself.
    ''' </summary>
    Private Sub IrsForm1099RUC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFirstYearOfRoth.KeyPress, MyBase.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ControlChars.Back Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Only characters for which Char.IsLetter is true are kept in the two state boxes; digits,
    ''' spaces and punctuation are dropped.
    ''' </summary>
    Private Sub IrsForm1099RUC_KeyPressletter(sender As Object, e As KeyPressEventArgs) Handles txtState1.KeyPress, txtState2.KeyPress
        If Not Char.IsLetter(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' This handler is attached only to txtState1 and txtState2, so the DirectCast to TextBox
    ''' holds. UCase applies the current culture's casing to the whole text.
    ''' </summary>
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        Dim txt = DirectCast(sender, TextBox)
        txt.Text = UCase(txt.Text)
    End Sub

    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameFirst.Click,
   txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click, txtRecipientNameSuffix.Click, txtRecipientAddressLine1.Click,
   txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click, txtCompanyName.Click, txtTaxpayerNo.Click

        ' Row indexes are recorded before any editor opens so the same row can be selected again
        ' once the lists are reloaded. An empty TransId means the return belongs to the not-ready
        ' list; otherwise the ready list is used. A list with no current cell records row 0.
        Dim dl = TryCast(ParentForm, DataList)
        If String.IsNullOrEmpty(Vm.TransId) Then
            If dl.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dl.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            If dl.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                _readyFillNum = 0
            Else
                _readyFillNum = dl.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
            End If
        End If

        ' An empty last name together with an empty city/state/ZIP line is treated as no recipient
        ' being loaded. A Filer dialog is then opened with no RecipientVm and CheckSave set to
        ' save, so that a new recipient is created.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
           String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim nf = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing,
                            Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}
            ' When the dialog is not cancelled, the recipient lists are reloaded, the payer and
            ' recipient fields are cleared and the control is disabled until SetNewViewModelByBtn
            ' enables it again.
            If nf.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If
            ' CheckSave is switched to return before SaveData is called on the same dialog
            ' instance. An empty result from SaveData leads to reloading the lists and loading the
            ' first not-ready recipient.
            nf.CheckSave = "return"

            If nf.SaveData().Count = 0 Then
                dl.CollectingRecipients()
                ' If the not-ready grid is empty after reloading, there is no row to select, and
                ' the method ends with the form as it is.
                If Not dl.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    Return
                End If
                dl.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                ' The first cell of the selected row holds the recipient id. For example, a value
                ' of 17 sets Vm.RecipientId to 17 and loads recipient 17 for the selected filer.
                ' CurrentCell is placed on column 1 of row 0 so the grid's current row matches the
                ' selected one.
                Dim rvm3 = dl.dgvRecipFormsNotReadyForFiling.SelectedRows.Item(0).Cells.Item(0).Value
                Vm.RecipientId = CInt(dl.dgvRecipFormsNotReadyForFiling.SelectedRows.Item(0).Cells.Item(0).Value)
                dl.dgvRecipFormsNotReadyForFiling.CurrentCell = dl.dgvRecipFormsNotReadyForFiling.Item(1, 0)
                Vm.RetrieveRecipientData(rvm3, dl.SelectedFiler.Id)
                FillData()
            End If
        Else
            ' For an existing recipient, the editor is built around a RecipientVm for
            ' Vm.RecipientId. The dialog's result is not checked, so payer and recipient data are
            ' reloaded and the lists refreshed even after a cancel.
            Dim rvm2 = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim fm2 = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, rvm2,
                            Filer.EntityTypeEnum.F1099Recipient)
            fm2.ShowDialog()
            ' ShowDialog does not dispose the form when it closes, so it is disposed explicitly.
            fm2.Dispose()

            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            dl.CollectingRecipients()

            ' For a ready return, the row recorded before the dialog opened is reselected and the
            ' recipient is reloaded from its first cell. The recorded index must still exist in
            ' the reloaded grid, or Rows throws. For a not-ready return, the row is only selected
            ' and nothing is reloaded.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                dl.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dl.dgvRecipFormsReadyForFiling.CurrentCell = dl.dgvRecipFormsReadyForFiling.Item(1, _readyFillNum)
                Dim rvm3 = dl.dgvRecipFormsReadyForFiling.SelectedRows.Item(0).Cells.Item(0).Value
                Vm.RecipientId = CInt(dl.dgvRecipFormsReadyForFiling.SelectedRows.Item(0).Cells.Item(0).Value)
                Vm.RetrieveRecipientData(rvm3, dl.SelectedFiler.Id)
                FillData()
            Else
                dl.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerAddressCityStateZip.Click, txtFilerAddressLine1.Click, txtFederalNum.Click,
        txtFilerName.Click, txtFilerPhone.Click, txtFilerAddressLine2.Click
        ' A new FilerVm is built from the current parent filer's id, and the Filer dialog opens in
        ' payer mode with no recipient.
        Dim filerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim fm = New Filer(_currMdiHostVm, filerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        ' Both combo boxes are bound to Key/Value pairs of enum descriptions, showing the
        ' description and keeping the key as the selected value. This binding is done before
        ' GetData and ShowDialog run.
        fm.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        fm.cboKindOfPayer.DisplayMember = "Value"
        fm.cboKindOfPayer.ValueMember = "Key"
        fm.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        fm.cboKindOfEmployer.DisplayMember = "Value"
        fm.cboKindOfEmployer.ValueMember = "Key"
        fm.GetData()
        fm.StartPosition = FormStartPosition.CenterParent
        ' Passing Me makes this control the dialog's owner. The dialog result is ignored, and the
        ' form is disposed afterwards.
        fm.ShowDialog(Me)
        fm.Dispose()

        ' When neither a recipient first name nor a company name is on screen, only the payer is
        ' reloaded and the recipient and tax fields are cleared. Otherwise both payer and
        ' recipient are reloaded and the whole form is refilled.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso
           String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Loads the payer with the given id, shows its fields and clears the recipient and tax fields.
    ''' It then records the id in _payerId, clears BChange and re-enables the control that
    ''' Recipient_Click may have disabled. The parameter is only read, so passing it ByRef leaves
    ''' the caller's value unchanged.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub
End Class
