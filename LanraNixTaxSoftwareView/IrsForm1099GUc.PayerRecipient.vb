' Shows a 1099-G form for one payer and recipient. Payer fields come from the first row of
' BaseIrsFormVm.DtFiler, and box amounts and flags from the first row of DtTax. The code sets up
' key filters and change handlers on the inputs. Clicking payer or recipient fields opens a Filer
' dialog, then reloads the view model, refills the form and re-selects the recipient's row in the
' parent DataList grids. The fields _fillNum and _readyFillNum keep the grid position across that
' dialog, and _payerId keeps the payer used for state-code lookups.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities

Partial Public Class IrsForm1099GUc
    Inherits UserControl

    ''' <summary>
    ''' Copies only the first DtTax row into the controls, and only if that row exists. With no row,
    ''' every tax control keeps its value, but the year box is always set.
    ''' </summary>
    Private Sub FillTaxData()

        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' Void can only be ticked once a saved tax row has been loaded.
            chkIsVoid.Enabled = True
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            ' TransId comes from the ClientId column. Recipient_Click checks whether it is empty
            ' to choose the ready or the not-ready grid.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString()
            txtAmtUnemployment.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtUnemployment").ToString())
            txtAmtStateRefunds.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtStateRefunds").ToString())
            txtBox2TaxYear.Text = BaseIrsFormVm.DtTax.Rows(0)("Box2TaxYear").ToString()
            txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString())
            txtAmtRTAA.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRTAA").ToString())
            txtAmtGrants.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtGrants").ToString())
            txtAmtAgriculture.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtAgriculture").ToString())
            txtAmtMarketGain.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMarketGain").ToString())
            ' State codes are upper-cased on load, the same way StateBox_Leave normalizes typed
            ' input.
            txtState1.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State1").ToString())
            txtState2.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State2").ToString())
            txtStateIDNo1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString()
            txtStateIDNo2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString()
            txtStateTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString())
            txtStateTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString())
            chkIsTradeIncome.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsTradeIncome")), CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNotice.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)
        End If
        ' Takes the last two digits of the software tax year, for example 2024 gives "24".
        ' Substring(2, 2) throws if the year text is shorter than four characters.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)

    End Sub

    ''' <summary>
    ''' Each call adds another subscription. A second call would make every handler below run twice
    ''' per event.
    ''' </summary>
    Private Sub SetEventHandlers()
        ' Changes to these check boxes and text boxes share one handler per control type.
        ' chkIsVoid is wired separately by its Handles clause.
        AddHandler Me.chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkIsTradeIncome.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtUnemployment.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtState1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtState2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtStateIDNo1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtStateIDNo2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtStateRefunds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtBox2TaxYear.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtRTAA.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtGrants.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtAgriculture.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtMarketGain.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged

        ' Both state boxes are upper-cased when focus leaves them.
        AddHandler Me.txtState1.Leave, AddressOf StateBox_Leave
        AddHandler Me.txtState2.Leave, AddressOf StateBox_Leave


        ' Every amount box gets the same key filter and the same leave handler, so a new amount
        ' field needs both lines added.
        AddHandler Me.txtAmtUnemployment.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtStateRefunds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtRTAA.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtGrants.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtAgriculture.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtMarketGain.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress

        AddHandler Me.txtAmtUnemployment.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtStateRefunds.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtRTAA.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtGrants.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtAgriculture.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtMarketGain.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
    End Sub
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        ' DirectCast throws for anything other than a TextBox. Only the two state boxes are wired
        ' to this handler.
        Dim txtbox = DirectCast(sender, TextBox)
        txtbox.Text = UCase(txtbox.Text)
    End Sub
    ''' <summary>
    ''' Lets through digits and Backspace only. Char.IsNumber also accepts other Unicode numeric
    ''' characters, not just 0-9.
    ''' </summary>
    Private Sub IrsForm1099gUC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBox2TaxYear.KeyPress, Me.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub
    Private Sub IrsForm1099gUC_KeyPressletter(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Suppresses any key that is not a letter, Backspace included.
        If Not Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Remembers the current row of the parent DataList grid. It then either creates a new
    ''' recipient, when no recipient is shown, or edits the loaded one, and afterwards re-selects a
    ''' grid row and reloads the form.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtCompanyName.Click, txtRecipientNameFirst.Click, txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameSuffix.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click

        Dim ctl1 As DataList
        ctl1 = TryCast(ParentForm, DataList)
        ' An empty TransId means the record belongs in the not-ready grid. Otherwise the row index
        ' is taken from the ready grid.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If ctl1.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                ' With no current cell, row 0 is assumed.
                _fillNum = 0
            Else
                _fillNum = ctl1.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            _readyFillNum = ctl1.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If
        ' An empty last name together with an empty city/state/zip line is treated as "no
        ' recipient loaded", which leads to the create path.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then

            ' No RecipientVm is passed here. The dialog runs in save mode for a new recipient
            ' under the current payer.
            Dim modFiler As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}
            ' Any result other than Cancel refreshes the recipient lists, clears payer and
            ' recipient fields, and disables this control.
            If modFiler.ShowDialog() <> DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            Dim errors As List(Of KeyValuePair(Of String, String))
            ' Whatever the dialog result, the disposed-to-be dialog is switched to return mode and
            ' SaveData is called. Its error list decides whether the form reloads.
            modFiler.CheckSave = "return"
            errors = modFiler.SaveData()
            modFiler.Dispose()
            If errors.Count = 0 Then
                ctl1.CollectingRecipients()
                If ctl1.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    Dim fillValue1
                    ' Selects the first not-ready row and reads its column 0 as the recipient id.
                    ' The current cell goes to column 1 of that row.
                    ctl1.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    fillValue1 = ctl1.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = ctl1.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    ctl1.dgvRecipFormsNotReadyForFiling.CurrentCell = ctl1.dgvRecipFormsNotReadyForFiling(1, 0)

                    Vm.RetrieveRecipientData(fillValue1, ctl1.SelectedFiler.Id)

                    FillData()
                    Exit Sub
                End If
            End If
        Else
            ' Edit path: builds a RecipientVm for the loaded recipient id so the dialog opens on
            ' the existing record.
            Dim rVm1 As RecipientVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim modRecipientFiler As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, rVm1, Filer.EntityTypeEnum.F1099Recipient)

            modRecipientFiler.ShowDialog()
            modRecipientFiler.Dispose()
            ' Payer and recipient are reloaded after the dialog closes even if it was cancelled,
            ' so the form always reflects stored data.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            ctl1.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                ' Re-selects the ready row by the index saved before the dialog. The recipient is
                ' then loaded from that row's column 0, like the create path does.
                ctl1.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                ctl1.dgvRecipFormsReadyForFiling.CurrentCell = ctl1.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim fillValue1 = ctl1.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = ctl1.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RetrieveRecipientData(fillValue1, ctl1.SelectedFiler.Id)
                FillData()
            Else
                ctl1.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the payer editor for the current parent filer. When no recipient name or company is
    ''' shown, it resets to a payer-only form; otherwise it reloads payer and recipient.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerName.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFederalNum.Click

        ' The FilerVm is built from the current parent filer id, so the dialog edits the payer
        ' already shown.
        Dim modFiler As FilerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)

        Dim modFilerForm As Filer
        modFilerForm = New Filer(_currMdiHostVm, modFiler, Nothing, Filer.EntityTypeEnum.FFiler)

        With modFilerForm

            ' The combos are bound to enum description lists, which show each description and
            ' store the enum key.
            .cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
            .cboKindOfPayer.DisplayMember = "Value"
            .cboKindOfPayer.ValueMember = "Key"

            .cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
            .cboKindOfEmployer.DisplayMember = "Value"
            .cboKindOfEmployer.ValueMember = "Key"
        End With
        modFilerForm.GetData()
        modFilerForm.StartPosition = FormStartPosition.CenterParent
        modFilerForm.ShowDialog(Me)
        modFilerForm.Dispose()

        ' With neither a recipient first name nor a company name, the form is treated as new and
        ' rebuilt through SetNewViewModelByBtn.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)

            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Loads a payer by id and shows it with blank recipient and tax fields. It also sets _payerId
    ''' for the state lookups, clears BChange and re-enables the control that Recipient_Click may
    ''' have disabled. The ByRef parameter is only read.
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

    ''' <summary>
    ''' Creates any missing nested view-model objects before assigning, so a fresh Vm does not fail.
    ''' Then it copies the first DtFiler row into both the view model and the payer text boxes.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            ' TaxId is stored encrypted. Both the view model and txtFederalNum get the decrypted
            ' value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two entity names are joined with one space, so an empty second name leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim countryDisplay As String
            ' The comparison is case-insensitive, so "us" also counts. A US address shows "Austin,
            ' TX 78701". A non-US address inserts the name from GetCountry between commas, for
            ' example "City, ST, <country>, code".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                countryDisplay = ", " + Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                countryDisplay = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + countryDisplay + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' The filer id is set last. Payer_Click and Recipient_Click read ParentFilerVm.Id to
            ' reload data.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Clears recipient identity and address fields only. Payer fields stay, and tax fields are
    ''' cleared separately by ResetTaxData.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub

    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        ' Ticking Void asks CanDelete. If refused, the box is unticked again. That second event
        ' sees Checked as False and does nothing, so there is no loop.
        If (chkIsVoid.Checked) Then
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub txtStateCode1_KeyUp(ByVal sender As Object, e As KeyEventArgs) Handles txtState1.KeyUp
        Dim stateCodeVm As New StateCodeVm
        ' Runs on every key release with the text as typed, before the Leave upper-casing. The
        ' query runs a second time when a match is found. Without a match, the existing state ID
        ' is kept.
        If stateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            txtStateIDNo1.Text = stateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    ''' <summary>
    ''' Same lookup for the second state line, also scoped to _payerId, which is set only in
    ''' SetNewViewModelByBtn.
    ''' </summary>
    Private Sub txtStateCode2_KeyUp(ByVal sender As Object, e As KeyEventArgs) Handles txtState2.KeyUp
        Dim stateCodeVm As New StateCodeVm
        If stateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
            txtStateIDNo2.Text = stateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

End Class
