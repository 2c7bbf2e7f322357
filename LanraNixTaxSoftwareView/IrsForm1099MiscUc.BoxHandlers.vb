' Drives the 1099-MISC entry control: it loads one tax record into the boxes, tracks edits, and
' clears the boxes again. On load it applies colors, clears bChange and then attaches the shared
' handlers. From then on, any text or check change in a wired control sets bChange, amount boxes
' filter keystrokes, and they reformat when focus leaves. FillTaxData copies the first row of
' BaseIrsFormVm.DtTax into the controls, and the Reset methods blank them to different depths.
' Recipient_Click opens a Filer dialog to create or edit the recipient, then refreshes the parent
' DataList grids and reloads the record through Vm.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099MiscUc
    Inherits UserControl

    Private Sub frm1099MISC_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
    
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        
        ' The filing panel gets a fixed color after the style pass, so Style does not override it.
        pnlFilingDirect.BackColor = Color.Beige

        ' bChange is cleared before SetEventHandlers runs, so nothing done during load counts as a
        ' user edit.
        bChange = False
        SetEventHandlers()

        lbNotice.Text = BaseIrsFormVm.NoticeGeneral

    End Sub

    ''' <summary>
    ''' Full clear of the tax boxes for a blank record, including the corrected flag, account
    ''' number, client id and Vm.TransId. An empty TransId is what Recipient_Click reads as "no
    ''' filed record", so clearing it moves later selection to the not-ready grid. chkIsVoid and the
    ''' state filing boxes end up unchecked and disabled; FillTaxData re-enables chkIsVoid when a
    ''' row exists.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        txtRents.Text = String.Empty
        txtRoyalties.Text = String.Empty
        txtOtherIncome.Text = String.Empty
        txtFederalTaxWithheld.Text = String.Empty
        txtFishingBoatProceeds.Text = String.Empty
        txtPmtMedicalAndHealthCare.Text = String.Empty
        txtPmtSubstituteInLieuOfDivOrInt.Text = String.Empty
        chkHasPayerMadeDirectSalesGt5000.CheckState = CheckState.Unchecked
        txtCropInsuranceProceeds.Text = String.Empty
        txtPmtGrossProceedsToAttorney.Text = String.Empty
        txtFishPurchased.Text = String.Empty
        txtSection409ADeferrals.Text = String.Empty
        txtPmtExcessGoldenParachute.Text = String.Empty
        txtSection409AIncome.Text = String.Empty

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
    ''' Like ResetTaxData, but it keeps chkIsCorrected, txtAccountNumber, lblClientId and
    ''' Vm.TransId. A corrected form therefore stays tied to its record while its amounts are
    ''' blanked.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        txtRents.Text = String.Empty
        txtRoyalties.Text = String.Empty
        txtOtherIncome.Text = String.Empty
        txtFederalTaxWithheld.Text = String.Empty
        txtFishingBoatProceeds.Text = String.Empty
        txtPmtMedicalAndHealthCare.Text = String.Empty
        txtPmtSubstituteInLieuOfDivOrInt.Text = String.Empty
        chkHasPayerMadeDirectSalesGt5000.CheckState = CheckState.Unchecked
        txtCropInsuranceProceeds.Text = String.Empty
        txtPmtGrossProceedsToAttorney.Text = String.Empty
        txtFishPurchased.Text = String.Empty
        txtSection409ADeferrals.Text = String.Empty
        txtPmtExcessGoldenParachute.Text = String.Empty
        txtSection409AIncome.Text = String.Empty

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

    Private Sub lblInstruction_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles lblInstruction.Click
        ' The path is the application directory, then Vm.StrFolder, then the instruction file
        ' name. It opens with the desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1099MiscInstruction)
        ' Restores the normal cursor after the instruction file is opened.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shared by every amount box attached in SetEventHandlers. Setting Text in code also raises
    ''' TextChanged when the value differs, so FillTaxData and the Reset methods set bChange too,
    ''' unless a caller clears it afterward.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        bChange = True
    End Sub

    ''' <summary>
    ''' Shared by the check boxes attached in SetEventHandlers; CheckedChanged also fires on
    ''' code-driven changes of Checked.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        bChange = True
    End Sub

    ''' <summary>
    ''' Lets through only numeric characters, backspace and the period; anything else, including
    ''' minus and comma, is swallowed by setting Handled. More than one period is not blocked here.
    ''' Text that arrives by paste does not raise KeyPress and is not filtered here.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> CChar(".") Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves an amount box. Commas are stripped before formatting, so "1,234.50"
    ''' reaches FormatNumber as "1234.50".
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim tb As TextBox = DirectCast(sender, TextBox)
        Dim szText As String = tb.Text

        ' MaxLength limits only what is typed afterward, not text already in the box or set in
        ' code.
        tb.MaxLength = 16

        szText = Replace(szText, ",", String.Empty)

        ' The second argument to FormatNumber is True for every box when the form is marked
        ' corrected. Otherwise it is True only for the four state boxes, matched by control name,
        ' and False for the federal boxes.
        If chkIsCorrected.Checked Then
            tb.Text = ValidationList.FormatNumber(szText, True)
        Else
            ' sender.name is resolved by late binding on Object, so renaming these controls
            ' silently sends them to the False branch.
            If sender.name = "txtStateTaxWithheld1" Then
                tb.Text = ValidationList.FormatNumber(szText, True)
            ElseIf sender.name = "txtStateTaxWithheld2" Then
                tb.Text = ValidationList.FormatNumber(szText, True)
            ElseIf sender.name = "txtStateIncome1" Then
                tb.Text = ValidationList.FormatNumber(szText, True)
            ElseIf sender.name = "txtStateIncome2" Then
                tb.Text = ValidationList.FormatNumber(szText, True)
            Else
                tb.Text = ValidationList.FormatNumber(szText, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wires the shared handlers in code rather than with Handles clauses. It is called from load
    ''' after bChange is cleared. Only the controls listed here take part: txtAccountNumber, the
    ''' state id boxes and chkIsVoid are not wired here, and the state code boxes get only
    ''' StateBox_Leave. A control added to the form needs lines here to be tracked and formatted.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkHasPayerMadeDirectSalesGt5000.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFatcaFilingRequirement.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling1.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling2.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler txtRents.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtRoyalties.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFederalTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFishingBoatProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtMedicalAndHealthCare.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCropInsuranceProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtExcessGoldenParachute.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtGrossProceedsToAttorney.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFishPurchased.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSection409ADeferrals.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSection409AIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome2.TextChanged, AddressOf TextBox_TextChanged
    
        AddHandler txtStateCode1.Leave, AddressOf StateBox_Leave
        AddHandler txtStateCode2.Leave, AddressOf StateBox_Leave
    
        AddHandler txtRents.Leave, AddressOf AmtBox_Leave
        AddHandler txtRoyalties.Leave, AddressOf AmtBox_Leave
        AddHandler txtOtherIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtFederalTaxWithheld.Leave, AddressOf AmtBox_Leave
        AddHandler txtFishingBoatProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtMedicalAndHealthCare.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.Leave, AddressOf AmtBox_Leave
        AddHandler txtCropInsuranceProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtExcessGoldenParachute.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtGrossProceedsToAttorney.Leave, AddressOf AmtBox_Leave
        AddHandler txtFishPurchased.Leave, AddressOf AmtBox_Leave
        AddHandler txtSection409ADeferrals.Leave, AddressOf AmtBox_Leave
        AddHandler txtSection409AIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome2.Leave, AddressOf AmtBox_Leave

        AddHandler txtRents.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtRoyalties.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtOtherIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFederalTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFishingBoatProceeds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtMedicalAndHealthCare.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtCropInsuranceProceeds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtExcessGoldenParachute.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtGrossProceedsToAttorney.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFishPurchased.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSection409ADeferrals.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSection409AIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncome1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncome2.KeyPress, AddressOf AmtBox_KeyPress
    End Sub

    ''' <summary>
    ''' Loads the form from the first row of BaseIrsFormVm.DtTax; any further rows are ignored. With
    ''' no rows the boxes keep what they held, and only the year is set.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' chkIsVoid can only be enabled once a stored record exists; both Reset methods
            ' disable it again.
            chkIsVoid.Enabled = True
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString.Trim
            chkIsFatcaFilingRequirement.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNotice.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)

            ' Every amount passes through Vm.GetNumEmpty as text before display, while the account
            ' number and state ids are only trimmed. State codes are upper-cased so that they
            ' display in upper case whatever the stored case.
            txtRents.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRent").ToString)
            txtRoyalties.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRoyalties").ToString)
            txtOtherIncome.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtOtherIncome").ToString)
            txtFederalTaxWithheld.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalIncomeTaxWithheld").ToString)
            txtFishingBoatProceeds.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFishingBoatProceeds").ToString)
            txtPmtMedicalAndHealthCare.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMedicalPayments").ToString)
            txtFishPurchased.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFishPurchased").ToString)
            txtPmtSubstituteInLieuOfDivOrInt.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSubstitutePayInLieuDivOrInt").ToString)
            chkHasPayerMadeDirectSalesGt5000.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSoldResaleProducts5000Plus")), CheckState.Checked, CheckState.Unchecked)
            txtCropInsuranceProceeds.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCropInsuranceProceeds").ToString)
            txtPmtExcessGoldenParachute.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtExcessGoldParachutePmt").ToString)
            txtPmtGrossProceedsToAttorney.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtGrossProceedsPaidAttorney").ToString)
            txtSection409ADeferrals.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSection409ADeferrals").ToString)
            txtSection409AIncome.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSection409AIncome").ToString)

            txtStateTaxWithheld1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtTaxWithheldState01").ToString)
            txtStateTaxWithheld2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtTaxWithheldState02").ToString)

            txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateCode01").ToString.ToUpper
            txtStateCode2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateCode02").ToString.ToUpper
            txtStateId1.Text = BaseIrsFormVm.DtTax.Rows(0)("PayerStateCode01").ToString.Trim
            txtStateId2.Text = BaseIrsFormVm.DtTax.Rows(0)("PayerStateCode02").ToString.Trim
            txtStateIncome1.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtIncomeState01").ToString)
            txtStateIncome2.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtIncomeState02").ToString)
            chkStateFiling1.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsStateFiling1")), CheckState.Checked, CheckState.Unchecked)
            chkStateFiling2.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsStateFiling2")), CheckState.Checked, CheckState.Unchecked)

            lblClientId.Text = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString
            ' Integer.Parse throws if RecipientId is empty or not an integer.
            Vm.RecipientId = Integer.Parse(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString)
            ' TransId takes the ClientId value. A non-empty TransId is the signal Recipient_Click
            ' uses to treat the record as one in the ready-for-filing grid.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString
            EnabledStateDirect()
        End If
        ' Outside the row check, so the year shows even for an empty table: for a four-digit tax
        ' year this takes the characters at index 2 and 3, its last two digits.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString.Substring(2, 2)
    End Sub

    ''' <summary>
    ''' Clears payer and recipient identity fields, the id label and the year. Tax amounts are left
    ''' for ResetTaxData.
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
    ''' Clears only recipient name, tax id, company and address plus lbId. The payer fields stay, so
    ''' a new recipient can be entered under the same filer.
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
    ''' Blanks and disables the whole control. bChange is cleared last because the clears above
    ''' raise TextChanged and CheckedChanged, which set it.
    ''' </summary>
    Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        bChange = False
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Any click on a recipient field opens the recipient editor. An empty last name and company
    ''' means no recipient is loaded, so a new one is created; otherwise the loaded one is edited.
    ''' Afterward the parent DataList is refreshed and a grid row is reselected and loaded.
    ''' </summary>
    Private Sub Recipient_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameSuffix.Click, txtRecipientTaxId.Click, txtRecipientAddressLine1.Click,
                 txtRecipientAddressLine2.Click, txtRecipientAddressCityStateCountryPostalCode.Click, txtCompanyName.Click, txtRecipientNameMiddleInitial.Click
        Dim frmDataList As DataList

        ' The control expects to sit on a DataList form; the grids and SelectedFiler below are
        ' read from it.
        frmDataList = TryCast(Me.ParentForm, DataList)

        ' Remembers the current row before the dialog, because CollectingRecipients rebuilds the
        ' grids. A record with TransId set comes from the ready grid. Otherwise the not-ready row
        ' is used, or 0 when that grid has no current cell.
        If Not String.IsNullOrEmpty(Vm.TransId) Then
            _readyFillNum = frmDataList.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        Else
            If frmDataList.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = frmDataList.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        End If

        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then

            ' No recipient is present: a Filer dialog is opened with no recipient view model and
            ' CheckSave set to "save".
            Dim payerFilerFrm As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                .CheckSave = "save",
                .StartPosition = FormStartPosition.CenterParent
            }
            ' Any result other than Cancel refreshes the recipient lists, blanks the fields and
            ' disables the control until a row is loaded again.
            If payerFilerFrm.ShowDialog() <> DialogResult.Cancel Then
                CType(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If

            ' Whatever the dialog returned, the form is switched to "return" mode and SaveData is
            ' called again before disposal. An empty error list leads to reloading.
            payerFilerFrm.CheckSave = "return"
            Dim errMessages = payerFilerFrm.SaveData()
            payerFilerFrm.Dispose()
            If errMessages.Count = 0 Then
                frmDataList.CollectingRecipients()
                ' After the refresh the first not-ready row is taken as the new recipient: its
                ' cell 0 holds the id, and column 1 becomes the current cell. For an empty grid
                ' the method ends without loading anything.
                If frmDataList.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    frmDataList.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim objNewId As Object = frmDataList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(frmDataList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    frmDataList.dgvRecipFormsNotReadyForFiling.CurrentCell = frmDataList.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(objNewId, frmDataList.SelectedFiler.Id)
                    FillData()

                Else
                    Exit Sub
                End If
            End If
        Else
            ' Edit path: a RecipientVm is built for the current RecipientId under the current
            ' filer and passed to the dialog. The dialog result is not checked, so the reload
            ' below runs after save or cancel alike.
            Dim recipientFilerVm As RecipientVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim recipientFilerFrm As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, recipientFilerVm, Filer.EntityTypeEnum.F1099Recipient)
            recipientFilerFrm.ShowDialog()
            recipientFilerFrm.Dispose()
            'save and close, Fill data.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            frmDataList.CollectingRecipients()
            ' With TransId set, the remembered ready row is reselected, its cell 0 id becomes
            ' Vm.RecipientId, and the record is fetched and filled a second time from that row.
            ' _readyFillNum must still be a valid index after CollectingRecipients.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                frmDataList.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                frmDataList.dgvRecipFormsReadyForFiling.CurrentCell = frmDataList.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim objNewId As Object = frmDataList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(frmDataList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(objNewId, frmDataList.SelectedFiler.Id)
                FillData()
            Else
                ' For an unfiled record only the row selection is restored; the data were already
                ' filled above.
                frmDataList.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub
End Class
