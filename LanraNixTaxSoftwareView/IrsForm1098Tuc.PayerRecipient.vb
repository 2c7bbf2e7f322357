' Fills and maintains the payer, recipient and tuition-amount sections of the 1098-T control from
' data tables held on BaseIrsFormVm, and reopens the Filer dialog when payer or recipient boxes
' are clicked. SetViewModel loads payer and tax data for a filer, clears the tax fields, then runs
' FillData and FillTaxData. SetNewViewModelByBtn loads only the payer and blanks the recipient and
' tax fields. After a Filer dialog closes, the click handlers reload data from the view model and
' repaint the fields. Recipient clicks also restore the selected row in the parent DataList grids
' using the two remembered row indexes.
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsForm1098Tuc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Row index in the parent's ready-for-filing grid, captured on a recipient click when
    ''' Vm.TransId is set, so that row can be reselected after the grid is refreshed.
    ''' </summary>
    Private _readyFillNum As Integer
    ''' <summary>
    ''' Row index in the not-ready-for-filing grid, captured on a recipient click when Vm.TransId is
    ''' empty; it is 0 when that grid has no current cell.
    ''' </summary>
    Private _fillNum As Integer

    ''' <summary>
    ''' Copies only row 0 of DtTax into the controls. With no rows nothing changes, so the fields
    ''' keep whatever ResetTaxData left. Vm.TransId is taken from the ClientId column, and a
    ''' non-empty TransId is what the click handlers later use to tell a stored form from a new one.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0).Item("ClientId").ToString()
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AccountNumber").ToString()

            ' CBool throws on DBNull, so these flag columns must hold values; only IsSolicitedTIN
            ' below is guarded.
            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            chkGraduate.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsGraduate")), CheckState.Checked, CheckState.Unchecked)

            chkBegininJanuary.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsAcademicPeriod")), CheckState.Checked, CheckState.Unchecked)
            chkHalfTime.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsHalfTime")), CheckState.Checked, CheckState.Unchecked)

            ' A DBNull IsSolicitedTIN shows as unchecked instead of reaching CBool.
            If TypeOf BaseIrsFormVm.DtTax.Rows(0).Item("IsSolicitedTIN") Is DBNull Then
                chkIsSsnRecipient.CheckState = CheckState.Unchecked
            Else
                chkIsSsnRecipient.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsSolicitedTIN")), CheckState.Checked, CheckState.Unchecked)
            End If

            ' Each amount is converted with ToString, which turns a DBNull into an empty string,
            ' before Vm.GetNumEmpty formats it for display.
            txtQualifiledReceived.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtTuition").ToString())
            txtAdjustmentsYear.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtAdjustments").ToString())
            txtScholarships.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtGrants").ToString())
            txtInsrefund.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtRefund").ToString())
            txtAdjustCsholarships.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtAdjustpriorYear").ToString())

        End If
    End Sub

    ''' <summary>
    ''' Payer data is retrieved before tax data. ResetTaxData runs before the fills so a previous
    ''' recipient's amounts are cleared when DtTax comes back empty. BChange is set False only after
    ''' every fill has run, and the control is then enabled.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

        Vm.RetrievePayerData(filer)

        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        _payerId = filer
        FillData()
        FillTaxData()

        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Several boxes share one handler per event. Each call attaches the handlers again, so this
    ''' must run once; Load is its caller here. The void and corrected boxes are wired through
    ''' Handles clauses instead.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkGraduate.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkBegininJanuary.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkHalfTime.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSsnRecipient.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtQualifiledReceived.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAdjustmentsYear.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtScholarships.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInsrefund.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAdjustCsholarships.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtQualifiledReceived.Leave, AddressOf AmtBox_Leave
        AddHandler txtAdjustmentsYear.Leave, AddressOf AmtBox_Leave
        AddHandler txtScholarships.Leave, AddressOf AmtBox_Leave
        AddHandler txtInsrefund.Leave, AddressOf AmtBox_Leave
        AddHandler txtAdjustCsholarships.Leave, AddressOf AmtBox_Leave

        AddHandler txtQualifiledReceived.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAdjustmentsYear.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtScholarships.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtInsrefund.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAdjustCsholarships.KeyPress, AddressOf AmtBox_KeyPress
    End Sub


    ''' <summary>
    ''' Applies colors and resets BChange before the shared handlers are attached, then shows the
    ''' software tax year and the notice text.
    ''' </summary>
    Private Sub IrsFor1098TUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear.ToString
        lbNotice.Text = BaseIrsFormVm.NoticeActOne

    End Sub

    ''' <summary>
    ''' Before any dialog opens, it records which grid row is current. An empty TransId means the
    ''' not-ready grid, otherwise the ready grid. The recorded index is used to reselect that row
    ''' after CollectingRecipients rebuilds the lists.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtTaxpayerNo.Click, txtRecipientAddressCityStateZip.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click
        Dim oDataList As DataList = TryCast(Me.ParentForm, DataList)

        If String.IsNullOrEmpty(Vm.TransId) Then
            If oDataList.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = oDataList.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If

        Else
            _readyFillNum = oDataList.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If
        ' An empty last name together with an empty city/state/zip is treated as a blank screen,
        ' so the Filer dialog opens with no RecipientVm to create a recipient.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then  'blank screen
            Dim oFiler As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient)
            oFiler.CheckSave = "save"
            oFiler.txtRecipientNameAlternate.Enabled = False
            oFiler.StartPosition = FormStartPosition.CenterParent
            ' Unless the dialog was cancelled, the parent lists are refreshed, payer and recipient
            ' fields are cleared, and the control is disabled.
            If oFiler.ShowDialog() <> DialogResult.Cancel Then   'if "cancel", don't reset
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            ' With CheckSave set to "return", an empty SaveData result causes the lists to be
            ' refreshed again. The first not-ready row is selected and loaded, and the method
            ' exits. If that grid has rows, row 0's cell 0 value becomes the recipient id and
            ' column 1 of row 0 becomes the current cell.
            oFiler.CheckSave = "return"
            If oFiler.SaveData().Count = 0 Then
                oDataList.CollectingRecipients()
                If oDataList.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    oDataList.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim recipId As Object = oDataList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = oDataList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    oDataList.dgvRecipFormsNotReadyForFiling.CurrentCell = oDataList.dgvRecipFormsNotReadyForFiling(1, 0)

                    Vm.RetrieveRecipientData(recipId, oDataList.SelectedFiler.Id)
                    FillData()

                    Exit Sub
                End If
            End If
        Else   'update the recipient data
            ' Update path: a RecipientVm is built for the current RecipientId, and the dialog is
            ' shown modally and disposed. Payer and recipient data are then reloaded for the
            ' current ids and repainted.
            Dim oRecipientVm As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim oFiler As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, oRecipientVm, Filer.EntityTypeEnum.F1099Recipient)
            oFiler.ShowDialog()
            oFiler.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()

            oDataList.CollectingRecipients()
            ' When TransId is set, the remembered ready row is reselected by index and reloaded.
            ' If row 2 was current at click time, row 2 is selected, its column 1 becomes current
            ' and its cell 0 gives the recipient id. The refreshed grid must still have that many
            ' rows.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                oDataList.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                oDataList.dgvRecipFormsReadyForFiling.CurrentCell = oDataList.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim recipId As Object = oDataList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = oDataList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RetrieveRecipientData(recipId, oDataList.SelectedFiler.Id)
                FillData()

            Else
                ' For a form without a TransId only the row selection is restored; recipient data
                ' is not reloaded here.
                oDataList.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' The combos are bound to enum description lists, with Key as the value and Value as the
    ''' display text, before GetData runs and the dialog is shown. The blank-recipient test here
    ''' uses the first name, while Recipient_Click uses the last name.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFederalNum.Click, txtFilerName.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click
        Dim oFilerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim oFiler As New Filer(_currMdiHostVm, oFilerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        oFiler.cboKindOfPayer.DataSource = LanraNix.Utilities.EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        oFiler.cboKindOfPayer.DisplayMember = "Value"
        oFiler.cboKindOfPayer.ValueMember = "Key"
        oFiler.cboKindOfEmployer.DataSource = LanraNix.Utilities.EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        oFiler.cboKindOfEmployer.DisplayMember = "Value"
        oFiler.cboKindOfEmployer.ValueMember = "Key"
        oFiler.GetData()
        oFiler.StartPosition = FormStartPosition.CenterParent
        oFiler.ShowDialog(Me)
        oFiler.Dispose()

        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)

            FillData()

        End If
    End Sub

    ''' <summary>
    ''' Loads and shows only the payer; the recipient and tax fields are cleared rather than filled.
    ''' BChange is reset and the control enabled as in SetViewModel.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)

        Vm.RetrievePayerData(filer)

        FillPayerData()   ' just fill the payer information
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Creates any missing RecipientVm, FilerVm, AddressInfo or PhoneNumberVm first so the
    ''' assignments below do not hit Nothing. Values come only from row 0 of DtFiler; with no rows,
    ''' the fields are left unchanged. The TaxId column is decrypted before it is stored and
    ''' displayed.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.IsTaxIdSsn = BaseIrsFormVm.DtFiler.Rows(0).Item("IsTaxIdSSN").ToString()
            ' Both BusinessEntityId and Id come from the Id column here. Id is overwritten with
            ' the filerId column at the end of this block.
            Vm.CurrRecipientVm.ParentFilerVm.BusinessEntityId = BaseIrsFormVm.DtFiler.Rows(0).Item("Id").ToString
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0).Item("Id").ToString
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString

            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0).Item("CompKindOfPayer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0).Item("CompKindOfEmployer").ToString()

            'Payer 
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' An empty EntityName2 leaves a trailing space after EntityName1.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1.ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2.ToString

            Dim countryZip As String
            ' A US address becomes "City, ST 12345". For any other country code, ", country name,
            ' " goes before the postal code, giving "City, ST , name, code".
            If Not Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = "US" Then
                countryZip = ", " + Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                countryZip = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + " " + countryZip + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString
            ' This final assignment replaces the Id set above with the filerId column's value.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString
        End If
    End Sub

    ''' <summary>
    ''' Clears only recipient name, taxpayer number and address boxes; payer and tax fields are left
    ''' as they are.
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
    End Sub


    ''' <summary>
    ''' When CanDelete returns False, the box is unchecked again. That raises this handler once more
    ''' with Checked False, so it does not loop.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Click runs after the check state has toggled, so Checked is the new state. Checking clears
    ''' the tax fields for a correction and shows the correction message modally. Unchecking
    ''' restores the stored tax values when the form has a TransId.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then

            ResetTaxDataForCorrection()
            Dim oCorrectMsg As New CorrectMessage()
            oCorrectMsg.ShowDialog(Me)
        Else

            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If

            chkIsCorrected.Checked = False
        End If
    End Sub

End Class
