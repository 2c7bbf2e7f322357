' Wires the form's check boxes and amount boxes to shared handlers, and handles clicks on payer
' and recipient fields by opening a modal Filer dialog and then reloading the view model and
' refilling the form. Vm.TransId decides which grid on the parent DataList is in play: empty means
' the not-ready grid, set means the ready grid. The row index taken from that grid before the
' dialog opens is used to select the row again afterwards. FillPayerData copies the first row of
' BaseIrsFormVm.DtFiler into the current recipient's parent filer and the payer boxes. Checking
' void goes through CanDelete, which prompts the user and then either calls Delete or turns the
' form into a correction.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099PatrUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Row index of the current cell in the ready-for-filing grid, captured in Recipient_Click when
    ''' Vm.TransId is set and used afterwards to select that row again.
    ''' </summary>
    Private _readyFillNum As Integer
    ''' <summary>
    ''' Row index in the not-ready grid, or 0 when that grid has no current cell; used to select the
    ''' row again after an existing recipient is edited.
    ''' </summary>
    Private _fillNum As Integer

    ''' <summary>
    ''' Each call adds another copy of every handler, so this must run only once per control or each
    ''' event will fire more than once.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsCoop.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtPatronage.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtNonPatronage.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtPerUnit.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtNonqualified.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRedemption.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtInvestment.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtWorkCredit.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtDomestic.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtQualifiedPayments.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtAdjustment.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtOtherCredits.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherCredits.TextChanged, AddressOf TextBox_TextChanged

        'Amount Text Box 
        AddHandler txtAmtPatronage.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtNonPatronage.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtPerUnit.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtNonqualified.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRedemption.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtInvestment.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtWorkCredit.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtDomestic.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtQualifiedPayments.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtAdjustment.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtOtherCredits.KeyPress, AddressOf AmtBox_KeyPress

        'Amount Text Box 
        AddHandler txtAmtPatronage.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtNonPatronage.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtPerUnit.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtNonqualified.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRedemption.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtInvestment.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtWorkCredit.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtDomestic.Leave, AddressOf AmtBox_Leave
        AddHandler txtQualifiedPayments.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtAdjustment.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtOtherCredits.Leave, AddressOf AmtBox_Leave


    End Sub

    ''' <summary>
    ''' Accepts letters, backspace, space and apostrophe; any other key is marked handled, so it
    ''' never reaches the control.
    ''' </summary>
    Private Sub IrsForm1099PatrUc_KeyPressLetter(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If Not Char.IsLetter(e.KeyChar) AndAlso e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> Chr(Keys.Space) AndAlso e.KeyChar <> "'"c Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Either creates a new recipient or edits the current one, depending on whether the recipient
    ''' boxes are filled.
    ''' </summary>
    Private Sub Recipient_Click(ByVal sender As Object, ByVal e As EventArgs) _
         Handles txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click,
    txtFederalNum.Click, txtRecipientAddressCityStateZip.Click,
    txtCompanyName.Click, txtRecipientNameFirst.Click,
    txtRecipientNameLast.Click, txtRecipientNameSuffix.Click,
    txtRecipientNameMiddleInitial.Click
        'Retrieve Recipient Data
        'Pop Recipient Screen if Recipient Data is not available
        Dim datalistform As DataList = TryCast(Me.ParentForm(), DataList)
        ' Records the grid position now, because the grids are reloaded later and the selection
        ' must be restored afterwards.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If (datalistform.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing) Then
                _fillNum = 0
            Else
                _fillNum = datalistform.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            _readyFillNum = datalistform.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' An empty last name together with an empty city/state/zip line is treated as having no
        ' recipient yet, so a blank Filer is opened to enter one.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then

            Dim recipFrm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save",
                                                                                                                                            .StartPosition = FormStartPosition.CenterParent}
            Dim ResultSave As DialogResult = recipFrm.ShowDialog()
            ' Any result other than Cancel reloads the grids, clears the form and disables the
            ' control until a recipient is loaded.
            If ResultSave <> Windows.Forms.DialogResult.Cancel Then

                TryCast(Me.ParentForm(), DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            ' Whatever the dialog result was, SaveData is then called with CheckSave set to
            ' "return". An empty error list leads to loading the first not-ready recipient.
            recipFrm.CheckSave = "return"
            Dim retErrArr = recipFrm.SaveData()
            recipFrm.Dispose()
            If retErrArr.Count = 0 Then

                datalistform.CollectingRecipients()

                If datalistform.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then

                    ' Row 0 is selected and its column 0 value is used as the recipient id. The
                    ' current cell is moved to column 1 of that row so the grid's selection
                    ' matches.
                    datalistform.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True

                    ' The raw cell value is passed to RetrieveRecipientData, and its CInt form is
                    ' stored in Vm.RecipientId. A non-numeric cell value would throw there.
                    Dim recipientId As Object = datalistform.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(datalistform.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    datalistform.dgvRecipFormsNotReadyForFiling.CurrentCell = datalistform.dgvRecipFormsNotReadyForFiling.Item(1, 0)

                    Vm.RetrieveRecipientData(recipientId, datalistform.SelectedFiler.Id)
                    FillData()
                    Exit Sub
                End If
            End If
        Else

            ' For an existing recipient, a RecipientVm is built from Vm.RecipientId and the dialog
            ' edits it. Payer and recipient are reloaded after the dialog closes, whatever result
            ' it returned.
            Dim currRecip As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim recipFrm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, currRecip, Filer.EntityTypeEnum.F1099Recipient)

            recipFrm.ShowDialog()
            recipFrm.Dispose()

            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            ' The grids are reloaded before the saved row index is used, so the index refers to
            ' the refreshed rows. It would fail if the refresh left fewer rows than that index.
            datalistform.CollectingRecipients()
            ' For a form that already has a transaction id, the saved row in the ready grid is
            ' selected again and that recipient is reloaded, replacing the data filled just above.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                datalistform.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                datalistform.dgvRecipFormsReadyForFiling.CurrentCell = datalistform.dgvRecipFormsReadyForFiling.Item(1, _readyFillNum)

                Dim recipientId As Object = datalistform.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(datalistform.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(recipientId, datalistform.SelectedFiler.Id)
                FillData()

                Exit Sub
            End If
            ' Otherwise only the selection in the not-ready grid is restored; no data is reloaded
            ' for it.
            datalistform.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
        End If

    End Sub
    ''' <summary>
    ''' Opens the payer editor on a fresh FilerVm for the current parent filer id. The two combo
    ''' boxes are bound to enum Key/Value description lists before GetData runs and before the
    ''' dialog is shown modally to this control.
    ''' </summary>
    Private Sub Payer_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtFilerName.Click, txtFilerAddressLine1.Click,
    txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click,
    txtFilerPhone.Click, txtTaxpayerNo.Click
        Dim vmPayer As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim f As New Filer(_currMdiHostVm, vmPayer, Nothing, Filer.EntityTypeEnum.FFiler)
        f.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        f.cboKindOfPayer.DisplayMember = "Value"
        f.cboKindOfPayer.ValueMember = "Key"
        f.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        f.cboKindOfEmployer.DisplayMember = "Value"
        f.cboKindOfEmployer.ValueMember = "Key"
        f.GetData()
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
        f.Dispose()


        ' No recipient first name and no company name means no recipient is loaded, so only the
        ' payer is reloaded and the recipient and tax fields are blanked. Otherwise both are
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
    ''' Although filer is passed ByRef, it is only read. FillPayerData runs after RetrievePayerData,
    ''' and Me.Enabled = True undoes the disabling done in Recipient_Click.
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
    ''' Any missing RecipientVm, ParentFilerVm, address or phone object is created before it is
    ''' assigned to, so no assignment here hits Nothing. Only row 0 of DtFiler is read, and with no
    ''' rows the payer boxes keep their old text.
    ''' </summary>
    Private Sub FillPayerData()

        If Vm.CurrRecipientVm Is Nothing Then _
            Vm.CurrRecipientVm = New RecipientVm

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If vm.CurrRecipientVm.ParentFilerVm Is Nothing Then _
                vm.CurrRecipientVm.ParentFilerVm = New FilerVm

            ' The stored TaxId is run through DataEncryption.Decrypt, so both the view model and
            ' the text box hold the decrypted value.
            vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtTaxpayerNo.Text = vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " &
                                vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then _
                vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()

            ' A US country code, compared without regard to case, adds only a space before the
            ' postal code. Any other code inserts ", country, ". For example, City "Austin", State
            ' "TX", code "US" and postal code "78701" give "Austin, TX 78701", while a non-US code
            ' gives "City, ST, CountryName, Code".
            Dim countryName As String
            If UCase(vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                countryName = ", " & Me.Vm.GetCountry(vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                countryName = " "
            End If

            txtFilerAddressCityStateZip.Text = vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " &
                                               vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince &
                                               countryName &
                                               vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then _
                vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' ContactPerson is kept on the view model only; no box on this form shows it.
            vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()

            ' The filer id is parsed from the row's text, so a non-numeric value throws here.
            vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString)

        End If

    End Sub

    ''' <summary>
    ''' Clears the nine recipient boxes only; payer and tax fields are left as they are.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Only checking the box triggers the void prompt. Unchecking it here raises this event again,
    ''' but Checked is then False, so nothing more happens.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then

            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub

    ''' <summary>
    ''' Leading and trailing blanks are removed when focus leaves the box.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        'remove leading and trailing blanks
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If
    End Sub

    ''' <summary>
    ''' By the time Click fires, Checked already shows the new state. Checking clears the tax data
    ''' for a correction; unchecking restores the saved tax data, but only when a transaction id
    ''' exists.
    ''' </summary>
    Private Sub chkIsCorrected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkIsCorrected.Click

        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when Delete was called. Corrected forms are refused outright. A printed
    ''' form gets a three-button prompt, with Correct Form returning Yes and Delete Form returning
    ''' No. Any other form gets Cancel or Delete Form. Every refusal unchecks void and sets
    ''' IsDeleted to False on the parent list.
    ''' </summary>
    Public Function CanDelete() As Boolean

        Dim deletelistform As DataList = TryCast(Me.ParentForm(), DataList)
        Dim canDeleteCurrFrm As Boolean = True

        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, EnumUtil.GetEnumDescription(deletelistform.SelectedIrsForm))
            chkIsVoid.CheckState = CheckState.Unchecked
            canDeleteCurrFrm = False
            deletelistform.IsDeleted = False

        End If
        If (canDeleteCurrFrm) Then

            ' IsPrinted1099Patr returns a string, so the check is a text comparison with "True".
            If Vm.IsPrinted1099Patr(EnumUtil.GetEnumDescription(deletelistform.SelectedIrsForm)) = "True" Then
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(deletelistform.SelectedIrsForm), MyMsg.FlagType.MB_ICONQUESTION, MyMsg.DefaultButton.MB_DEFBUTTON3, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)

                If StringUtil.RetVar = MsgBoxResult.No Then
                    canDeleteCurrFrm = True
                    Delete()
                    deletelistform.IsDeleted = True
                Else
                    ' Setting Checked from code does not raise chkIsCorrected's Click, so the
                    ' correction reset is called here directly before CorrectMessage is shown.
                    If StringUtil.RetVar = MsgBoxResult.Yes Then
                        chkIsVoid.CheckState = CheckState.Unchecked
                        canDeleteCurrFrm = False
                        deletelistform.IsDeleted = False
                        chkIsCorrected.Checked = True
                        ResetTaxDataForCorrection()
                        Dim frm As New CorrectMessage
                        frm.ShowDialog(Me)
                    Else
                        chkIsVoid.CheckState = CheckState.Unchecked
                        canDeleteCurrFrm = False
                        deletelistform.IsDeleted = False
                    End If
                End If
            Else
                ' In this two-button prompt, the second button, Delete Form, is the one that
                ' returns No, so No deletes the form and any other answer cancels.
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(deletelistform.SelectedIrsForm), MyMsg.FlagType.MB_ICONQUESTION, MyMsg.DefaultButton.MB_DEFBUTTON2, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                If StringUtil.RetVar = MsgBoxResult.No Then
                    canDeleteCurrFrm = True
                    Delete()
                Else
                    chkIsVoid.CheckState = CheckState.Unchecked
                    canDeleteCurrFrm = False
                    deletelistform.IsDeleted = False
                End If
            End If
        End If
        Return canDeleteCurrFrm


    End Function

End Class
