' Loads and clears the W-2 entry control's payer, recipient and tax fields, and handles clicks on
' payer or recipient fields by opening a modal Filer dialog and then reloading. FillTaxData copies
' row 0 of BaseIrsFormVm.DtTax into the box controls, and the reset methods blank them again.
' Recipient_Click saves the selected row of the parent DataList grid in _fillNum or _readyFillNum,
' depending on whether Vm.TransId is empty. After the dialog it refreshes the grids, reselects
' that row and refills through Vm. Payer_Click and SetNewViewModelByBtn reload payer data through
' Vm by the parent filer id.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsFormw2Uc
    Inherits UserControl

    ''' <summary>
    ''' Row index in dgvRecipFormsReadyForFiling, saved by Recipient_Click when Vm.TransId is set
    ''' and used after the dialog to select that row again.
    ''' </summary>
    Dim _readyFillNum As Integer
    ''' <summary>
    ''' Row index in dgvRecipFormsNotReadyForFiling, saved when Vm.TransId is empty; it is 0 if the
    ''' grid has no current cell.
    ''' </summary>
    Dim _fillNum As Integer

    ''' <summary>
    ''' Reads only row 0 of DtTax. When the table has no rows nothing is changed, so the controls
    ''' keep their previous values and cbIsVoid keeps its enabled state. Amount columns go through
    ''' Vm.GetNumEmpty before display, and code and text columns are shown as stored.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            Me.cbIsVoid.Enabled = True
            ' Vm.TransId comes from the ClientId column. Whether it is empty decides which grid
            ' Recipient_Click reads and reselects.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()

            ' The IsVoid text is converted to Boolean by the If operator. For example "True" gives
            ' 1 (Checked) and "False" gives 0 (Unchecked), and a text that cannot be converted
            ' throws.
            Me.cbIsVoid.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsVoid").ToString(), 1, 0)
            Me.txtControlNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlNo").ToString()

            Me.txtWages.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtWages").ToString())
            Me.txtFedIncomeTWH.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFedIncomeTWH").ToString())

            Me.txtSSWages.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSSWages").ToString())
            Me.txtSSTWH.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSSTWH").ToString())

            Me.txtMedicareWagesTips.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMedicareWagesTips").ToString())
            Me.txtMedicareTWH.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMedicareTWH").ToString())

            Me.txtSSTips.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSSTips").ToString())
            Me.txtAllocatedTips.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtAllocatedTips").ToString())
            Me.txtVerificationCode.Text = BaseIrsFormVm.DtTax.Rows(0)("VerificationCode").ToString()
            Me.txtDependentCareBenefits.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtDependentCareBenefits").ToString())
            Me.txtNonqualifiedPlans.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtNonqualifiedPlans").ToString())
            ''-----------------------------------
            cbbCodeA.SelectedItem = Nothing
            ' The selection is cleared first. FindString returns the first item whose displayed
            ' text, the enum description bound as "Value", starts with the stored code, or -1 when
            ' none matches, which leaves no selection. The combos need their lists from
            ' LoadCbbData for any match to be found.
            cbbCodeA.SelectedIndex = cbbCodeA.FindString(BaseIrsFormVm.DtTax.Rows(0)("CodeA").ToString())

            Me.txtAmtA.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtA").ToString())

            Me.cbbCodeB.SelectedIndex = cbbCodeB.FindString(BaseIrsFormVm.DtTax.Rows(0)("CodeB").ToString())
            Me.txtAmtB.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtB").ToString())

            Me.cbbCodeC.SelectedIndex = cbbCodeC.FindString(BaseIrsFormVm.DtTax.Rows(0)("CodeC").ToString())
            Me.txtAmtC.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtC").ToString())

            Me.cbbCodeD.SelectedIndex = cbbCodeD.FindString(BaseIrsFormVm.DtTax.Rows(0)("CodeD").ToString())
            Me.txtAmtD.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtD").ToString())

            ' These columns are converted to Boolean directly, where 1 is CheckState.Checked and 0
            ' is Unchecked.
            Me.cbIsStatutoryEmployee.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsStatutoryEmployee"), 1, 0)
            Me.cbIsRetirementPlan.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsRetirementPlan"), 1, 0)
            Me.cbIsThirdPartySickPay.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsThirdPartySickPay"), 1, 0)

            ' The other-line text and amounts are trimmed before display, and the amounts then
            ' also go through GetNumEmpty.
            Me.txtOtherLine1.Text = BaseIrsFormVm.DtTax.Rows(0)("OtherLine1").ToString().Trim()
            Me.txtOtherAmt1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("OtherAmtLine1").ToString().Trim())
            Me.txtOtherLine2.Text = BaseIrsFormVm.DtTax.Rows(0)("OtherLine2").ToString().Trim()
            Me.txtOtherAmt2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("OtherAmtLine2").ToString().Trim())
            Me.txtOtherLine3.Text = BaseIrsFormVm.DtTax.Rows(0)("OtherLine3").ToString().Trim()
            Me.txtOtherAmt3.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("OtherAmtLine3").ToString().Trim())

            ' State codes are shown in upper case whatever case is stored.
            Me.txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateCode1").ToString.ToUpper
            Me.txtStateCode2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateCode2").ToString.ToUpper
            Me.txtStateId1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateId1").ToString()
            Me.txtStateId2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateId2").ToString()
            Me.chkStateFiling1.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsStateFiling1"), 1, 0)
            Me.chkStateFiling2.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsStateFiling2"), 1, 0)
            Me.txtStateWages1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtStateWages1").ToString())
            Me.txtStateWages2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtStateWages2").ToString())
            Me.txtStateIncomeTax1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtStateIncome1").ToString())
            Me.txtStateIncomeTax2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtStateIncome2").ToString())

            Me.txtLocalWages1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtLocalWages1").ToString())
            Me.txtLocalWages2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtLocalWages2").ToString())
            Me.txtLocalIncomeTax1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtLocalIncome1").ToString())
            Me.txtLocalIncomeTax2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtLocalIncome2").ToString())

            Me.txtLocalityName1.Text = BaseIrsFormVm.DtTax.Rows(0)("LocalityName1").ToString()
            Me.txtLocalityName2.Text = BaseIrsFormVm.DtTax.Rows(0)("LocalityName2").ToString()

            ' Runs last, after every state field has been set from the row.
            Me.EnabledStateDirectForW2()
        End If
    End Sub

    ''' <summary>
    ''' Disables the control, blanks payer, recipient and tax fields, and clears BChange only after
    ''' that blanking is done.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False

        ResetPayerAndRecipientData()
        ResetTaxData()
        Me.BChange = False
    End Sub

    ''' <summary>
    ''' Blanks only payer and recipient text boxes; tax fields and box 12 combos are left to
    ''' ResetTaxData.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        Me.txtFilerEIN.Text = String.Empty
        Me.txtFilerName.Text = String.Empty
        Me.txtFilerAddressLine1.Text = String.Empty
        Me.txtFilerAddressLine2.Text = String.Empty
        Me.txtFilerAddressCityStateZip.Text = String.Empty
        Me.txtFilerPhone.Text = String.Empty
        Me.txtRecipientAddressLine1.Text = String.Empty
        Me.txtRecipientAddressLine2.Text = String.Empty
        Me.txtRecipientSSN.Text = String.Empty
        Me.txtRecipientNameFirst.Text = String.Empty
        Me.txtRecipientNameMiddleInitial.Text = String.Empty
        Me.txtRecipientNameLast.Text = String.Empty
        Me.txtRecipientNameSuffix.Text = String.Empty
        Me.txtFilerAddressLine1.Text = String.Empty
        Me.txtFilerAddressLine2.Text = String.Empty
        Me.txtRecipientAddressCityStateZip.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Each combo gets its own GetListEnumDescriptions call instead of one shared list. Combos
    ''' bound to the same list object would share a binding position, so choosing a code in one
    ''' would move the others. "Value" is shown and "Key" is the value.
    ''' </summary>
    Private Sub LoadCbbData()
        cbbCodeA.DataSource = EnumUtil.GetListEnumDescriptions(Of W2Box12CodesEnum)()
        cbbCodeA.DisplayMember = "Value"
        cbbCodeA.ValueMember = "Key"

        cbbCodeB.DataSource = EnumUtil.GetListEnumDescriptions(Of W2Box12CodesEnum)()
        cbbCodeB.DisplayMember = "Value"
        cbbCodeB.ValueMember = "Key"

        cbbCodeC.DataSource = EnumUtil.GetListEnumDescriptions(Of W2Box12CodesEnum)()
        cbbCodeC.DisplayMember = "Value"
        cbbCodeC.ValueMember = "Key"

        cbbCodeD.DataSource = EnumUtil.GetListEnumDescriptions(Of W2Box12CodesEnum)()
        cbbCodeD.DisplayMember = "Value"
        cbbCodeD.ValueMember = "Key"
    End Sub

    ''' <summary>
    ''' One handler for clicks on any recipient name or address box.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameMiddleInitial.Click,
        txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameSuffix.Click,
        txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click

        ' Relies on the hosting form being a DataList for its two recipient grids.
        Dim dataListForm = TryCast(ParentForm, DataList)
        'Case DataList is not load UC Recipient Data
        If String.IsNullOrEmpty(Vm.TransId) Then
            ' With no TransId the not-ready grid is in use, so its current row is saved for
            ' reselection after the dialog.
            If dataListForm.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dataListForm.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            ' With a TransId the ready grid's current row is saved instead.
            _readyFillNum = dataListForm.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' An empty last name together with an empty city/state/zip is taken as no recipient
        ' loaded, so a new recipient is entered; otherwise the loaded one is edited.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            ' New-recipient dialog: no RecipientVm is passed and CheckSave starts as "save".
            Dim recipientAddress As Filer = New Filer(_currMdiHostVm,
                                                      Vm.CurrRecipientVm.ParentFilerVm,
                                                      Nothing, Filer.EntityTypeEnum.Fw2Recipient) With {
                    .CheckSave = "save",
                    .FormLink = True,
                    .StartPosition = FormStartPosition.CenterParent
                }

            ' Any result except Cancel refreshes the grids, blanks payer and recipient fields and
            ' disables the control.
            If recipientAddress.ShowDialog() <> DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False

            End If

            ' CheckSave is then switched to "return" before SaveData. An empty error list leads to
            ' selecting the first not-ready row.
            recipientAddress.CheckSave = "return"
            Dim errors = recipientAddress.SaveData()
            recipientAddress.Dispose()

            If errors.Count = 0 Then
                dataListForm.CollectingRecipients()

                ' After the refresh the first not-ready row is selected. Its cell 0 value is the
                ' recipient id passed with SelectedFiler.Id to RetrieveRecipientData. With no rows
                ' the method returns and the control stays as the dialog left it.
                If dataListForm.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    dataListForm.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim s = dataListForm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = dataListForm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    If String.IsNullOrEmpty(Vm.TransId) Then
                        dataListForm.dgvRecipFormsNotReadyForFiling.CurrentCell = dataListForm.dgvRecipFormsNotReadyForFiling(1, 0)
                    Else
                        dataListForm.dgvRecipFormsReadyForFiling.CurrentCell = dataListForm.dgvRecipFormsReadyForFiling(1, 0)
                    End If
                    Vm.RetrieveRecipientData(s, dataListForm.SelectedFiler.Id)
                    FillData()
                Else
                    Return
                End If
            End If
        Else
            ' Existing recipient: a RecipientVm for Vm.RecipientId is built so the dialog opens on
            ' that record.
            Dim recipientVm As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim recipientAddress As New Filer(_currMdiHostVm,
                                              Vm.CurrRecipientVm.ParentFilerVm,
                                              recipientVm, Filer.EntityTypeEnum.Fw2Recipient) With {
                    .FormLink = True
                }

            recipientAddress.ShowDialog()
            recipientAddress.Dispose()
            ' Payer and recipient are reloaded whatever the dialog returned, so edits made in it
            ' show here.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()

            ' CollectingRecipients rebuilds the grids, so the index saved before the dialog is
            ' used to put selection back on the same row position.
            dataListForm.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                dataListForm.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dataListForm.dgvRecipFormsReadyForFiling.CurrentCell = dataListForm.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim s = dataListForm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = dataListForm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RetrieveRecipientData(s, dataListForm.SelectedFiler.Id)
                FillData()
            Else
                ' On the not-ready path only the row is reselected; data was already refilled
                ' above.
                dataListForm.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler for clicks on any payer box; it opens the payer in a modal Filer dialog.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerName.Click, txtFilerAddressLine1.Click,
                                                                     txtFilerAddressLine2.Click,
                                                                     txtFilerAddressCityStateZip.Click, txtFilerPhone.Click,
                                                                     txtFilerEIN.Click
        ' The payer is loaded by the current recipient's parent filer id.
        Dim payerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim filerForm As New Filer(_currMdiHostVm, payerVm, Nothing, Filer.EntityTypeEnum.FFiler)

        ' Both kind combos are bound before GetData is called on the form.
        filerForm.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        filerForm.cboKindOfPayer.DisplayMember = "Value"
        filerForm.cboKindOfPayer.ValueMember = "Key"

        filerForm.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        filerForm.cboKindOfEmployer.DisplayMember = "Value"
        filerForm.cboKindOfEmployer.ValueMember = "Key"

        filerForm.GetData()
        filerForm.StartPosition = FormStartPosition.CenterParent
        ' Shown modally with this control as owner; it is disposed right after it closes.
        filerForm.ShowDialog(Me)
        filerForm.Dispose()

        ' First name and city/state/zip are tested here, where Recipient_Click tests last name.
        ' With both empty only the payer is reloaded, and the recipient and tax fields are
        ' blanked.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso
           String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Reloads payer data for the given filer id, fills payer fields, blanks recipient and tax
    ''' fields, then stores the id in _payerId, clears BChange and enables the control. The ByRef
    ''' parameter is never assigned.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)

        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

End Class
