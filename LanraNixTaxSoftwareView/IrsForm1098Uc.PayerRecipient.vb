' Fills a 1098 mortgage-interest entry control from the first row of the tax and filer DataTables
' held by BaseIrsFormVm. It wires the input handlers once the control loads, and opens Filer
' dialogs when the payer or recipient boxes are clicked. After a dialog closes, the payer and
' recipient data are reloaded through Vm and the boxes refilled; on the recipient path the
' matching row in the parent DataList grids is also reselected. Vm.TransId decides which of the
' two grids is used, and _fillNum and _readyFillNum carry the chosen row index from the start of
' Recipient_Click to its end.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.TaxSoftware.Enums


''' <summary>
''' code logic of 1098 form
''' </summary>
Partial Public Class IrsForm1098Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' fill tax data
    ''' </summary>
    Private Sub FillTaxData()
        ' Only row 0 of DtTax is read; with no rows every box keeps whatever it held and only the
        ' year box is set, and the void checkbox is enabled only when a saved tax row exists.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            ' The id is parsed through its string form, so an empty or non-numeric cell makes CInt
            ' throw.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString)
            ' TransId is taken from the ClientId column; Recipient_Click treats an empty TransId
            ' as the signal to work with the not-ready grid instead of the ready one.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString
            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            chkHasSameAddress.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSameAddress")), CheckState.Checked, CheckState.Unchecked)
            txtMortage.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMortgageInterest").ToString)
            txtOutStandingMor.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtOutstanding").ToString)

            ' A DBNull cell gives an empty string from ToString, so the picker keeps its current
            ' text; otherwise CDate parses the value with the current culture and it is reshown as
            ' month/day/year.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("OriginationDate").ToString) Then
                dtpOrigination.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("OriginationDate").ToString).ToString("MM/dd/yyyy")
            End If

            txtRefundOverpaid.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtOverPaid").ToString)
            txtMortgageIns.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtInsurance").ToString)
            txtPointPaid.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtPointPaid").ToString)
            txtPropetyDescription1.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDesc1").ToString.Trim
            txtPropetyDescription2.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDesc2").ToString.Trim
            txtPropetyDescription3.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDesc3").ToString.Trim
            txtPropetyDescription4.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDesc4").ToString.Trim
            txtMortgagedNum.Text = BaseIrsFormVm.DtTax.Rows(0)("NumberOfMortgage").ToString
            txtOther1.Text = BaseIrsFormVm.DtTax.Rows(0)("Other1").ToString.Trim
            txtOther2.Text = BaseIrsFormVm.DtTax.Rows(0)("Other2").ToString.Trim

            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("AcquisitionDate").ToString) Then
                dtpAcquisition.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("AcquisitionDate").ToString).ToString("MM/dd/yyyy")
            End If

            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString
            ' Both pickers are set back to black because SetNewViewModelByBtn shows a gray
            ' placeholder in the origination picker.
            dtpOrigination.ForeColor = Color.Black
            dtpAcquisition.ForeColor = Color.Black
        End If
        ' Keeps characters 3 and 4 of the tax year, so a four-digit year shows its last two
        ' digits; a value shorter than four characters makes Substring throw.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString.Substring(2, 2)
    End Sub

    ''' <summary>
    ''' add event handlers to text boxes and the order to chang tax data when it focus move to another text box
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub IrsFor1098UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)

        ' BChange is cleared and the handlers are attached only here, so control text set before
        ' Load fires no change handler; calling SetEventHandlers again would attach every handler
        ' a second time.
        BChange = False
        SetEventHandlers()
        lbNotice.Text = BaseIrsFormVm.NoticeGeneral
    End Sub

    ''' <summary>
    ''' Text and date boxes share TextBox_TextChanged and the two checkboxes share
    ''' CheckBox_CheckedChanged; the five amount boxes get the AmtBox_KeyPress filter, and the
    ''' outstanding-principal box alone uses AmtBox2_Leave on leave, while the other four use
    ''' AmtBox_Leave.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler Me.chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkHasSameAddress.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.txtMortage.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtOutStandingMor.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.dtpOrigination.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtRefundOverpaid.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtMortgageIns.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPointPaid.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPropetyDescription1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPropetyDescription2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPropetyDescription3.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPropetyDescription4.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtMortgagedNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtOther1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtOther2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.dtpAcquisition.TextChanged, AddressOf TextBox_TextChanged

        AddHandler Me.txtMortage.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtOutStandingMor.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtRefundOverpaid.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtMortgageIns.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtPointPaid.KeyPress, AddressOf AmtBox_KeyPress

        AddHandler Me.txtMortage.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtOutStandingMor.Leave, AddressOf AmtBox2_Leave
        AddHandler Me.txtRefundOverpaid.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtMortgageIns.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtPointPaid.Leave, AddressOf AmtBox_Leave
    End Sub

    ''' <summary>
    ''' only allow select number key in keyboard
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub IrsForm1098UC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress, txtMortgagedNum.KeyPress, dtpAcquisition.KeyPress, dtpOrigination.KeyPress
        ' Only characters Char.IsNumber accepts and backspace (code 8) get through; a slash, dot
        ' or minus sign is swallowed, so the two date pickers and the mortgage count take digits
        ' only.
        If Not Char.IsNumber(e.KeyChar) AndAlso Convert.ToInt32(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' mouse click in the text box of recipient info
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtTaxpayerNo.Click, txtRecipientAddressLine2.Click, txtRecipientAddressLine1.Click, txtRecipientAddressCityStateZip.Click, txtCompanyName.Click, txtRecipientNameSuffix.Click, txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click
        ' The cast gives Nothing when the parent form is not a DataList; the Try around the grid
        ' reads swallows any failure, leaving the saved row indexes at their previous values.
        Dim datList As DataList = TryCast(ParentForm, DataList)
        Try
            ' With no transaction id the not-ready grid's current row is remembered, falling back
            ' to row 0 when no cell is current; otherwise the ready grid's current row is kept for
            ' the reselect at the end.
            If String.IsNullOrEmpty(Vm.TransId) Then
                If datList.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                    _fillNum = 0
                Else
                    _fillNum = datList.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
                End If

            Else
                _readyFillNum = datList.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
            End If

        Catch ex As Exception
        End Try

        ' A blank last name and a blank city/state/zip line are taken to mean no recipient is
        ' loaded, so a new-recipient Filer dialog is opened with no recipient model and CheckSave
        ' set to "save".
        If (String.IsNullOrEmpty(txtRecipientNameLast.Text)) AndAlso (String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text)) Then
            'Due to change in data model. We have to get parent Filer for currently selected recipient.
            Dim addRecipientForm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}


            ' Any result other than Cancel refreshes the DataList recipient lists, clears the
            ' payer and recipient boxes and disables this control until SetNewViewModelByBtn
            ' enables it again.
            If Not addRecipientForm.ShowDialog = DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If

            'If value is save then it means user has not filled any data then call function for removing it from database
            addRecipientForm.CheckSave = "return"
            ' SaveData is run a second time with CheckSave switched to "return"; an empty result
            ' makes the list reload, selects row 0 of the not-ready grid, reads the recipient id
            ' from cell 0, and loads and shows that recipient for the selected filer.
            If addRecipientForm.SaveData().Count = 0 Then

                datList.CollectingRecipients()

                If datList.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    datList.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True

                    Dim recipientId = datList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = datList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value

                    datList.dgvRecipFormsNotReadyForFiling.CurrentCell = datList.dgvRecipFormsNotReadyForFiling(1, 0)
                    Dim filer = datList.SelectedFiler
                    Vm.RetrieveRecipientData(recipientId, filer.Id)
                    FillData()
                End If
            End If
            ' The dialog is disposed only after SaveData has been called on it, since that call
            ' needs the dialog still alive.
            addRecipientForm.Dispose()
        Else
            'Due to change in data model. We have to get parent Filer for currently selected recipient.
            Dim addRecipientForm As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim recipientForm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, addRecipientForm, Filer.EntityTypeEnum.F1099Recipient)
            recipientForm.ShowDialog()
            recipientForm.Dispose()

            ' Payer data is reloaded before recipient data, and both before FillData, so the boxes
            ' show what the dialog saved; CollectingRecipients then rebuilds the grids, which is
            ' why the selection is set again below.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            datList.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then


                ' The row index saved before the dialog opened must still exist after the rebuild,
                ' or the Rows indexer throws; that row's id then drives a fresh recipient load.
                datList.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True

                datList.dgvRecipFormsReadyForFiling.CurrentCell = datList.dgvRecipFormsReadyForFiling(1, _readyFillNum)

                Dim recipientId = datList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = datList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value


                Dim filer = datList.SelectedFiler
                Vm.RetrieveRecipientData(recipientId, filer.Id)

                FillData()
            Else
                ' On the not-ready path only the row selection is restored; the recipient data was
                ' already reloaded above.
                datList.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True

            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the payer's Filer dialog with both combo boxes bound to enum description lists (Key as
    ''' value, Value as display) before GetData runs, then refreshes this control once the modal
    ''' dialog closes.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerName.Click, txtFilerPhone.Click, txtFilerAddressCityStateZip.Click, txtFilerAddressLine2.Click, txtFilerAddressLine1.Click, txtFederalNum.Click
        'Due to change in data model. We have to get parent Filer for currently selected recipient.
        Dim addFilerForm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim filerForm As New Filer(_currMdiHostVm, addFilerForm, Nothing, Filer.EntityTypeEnum.FFiler)
        filerForm.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        filerForm.cboKindOfPayer.DisplayMember = "Value"
        filerForm.cboKindOfPayer.ValueMember = "Key"
        filerForm.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        filerForm.cboKindOfEmployer.DisplayMember = "Value"
        filerForm.cboKindOfEmployer.ValueMember = "Key"
        filerForm.GetData()

        filerForm.StartPosition = FormStartPosition.CenterParent
        filerForm.ShowDialog(Me)
        filerForm.Dispose()

        ' With both recipient first name and company name blank no recipient is shown, so the
        ' control is reset to a blank form for this payer; otherwise payer and recipient are
        ' reloaded and refilled.
        If (String.IsNullOrEmpty(txtRecipientNameFirst.Text)) AndAlso (String.IsNullOrEmpty(txtCompanyName.Text)) Then

            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)

        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Although filer is passed ByRef it is only read. The payer is loaded and shown, recipient and
    ''' tax boxes are cleared, the payer id is remembered, and a gray "MM/DD/YYYY" placeholder is
    ''' put in the origination picker.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        dtpOrigination.Text = "MM/DD/YYYY"
        dtpOrigination.ForeColor = Color.Gray
        ' BChange is cleared after the resets because the boxes already have their TextChanged
        ' handlers wired, so the resets above can fire those handlers; Enabled is restored last,
        ' undoing the disable in Recipient_Click.
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' fill info of payer
    ''' </summary>
    Private Sub FillPayerData()
        ' Missing view models are created empty here and below (recipient, parent filer, address,
        ' phone), so the assignments that follow never hit a null object.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If
        ' With no filer row nothing is assigned, and the payer boxes keep their previous text.
        If (BaseIrsFormVm.DtFiler.Rows.Count > 0) Then

            'Due to change in data model. We have to set parent Filer for currently selected recipient.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm


            ' The stored tax id is passed through DataEncryption.Decrypt before it is kept on the
            ' view model and shown.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString

            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty second name leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString
            Dim country As String

            ' Only a non-US country code adds the country name from Vm.GetCountry between state
            ' and postal code: city C, state S, postal P show as "C, S P" for US and "C, S , N, P"
            ' for country name N.
            If Not Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = "US" Then

                country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "

            Else
                country = ""
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " +
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + " " +
                                                country +
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            ' The filer id is copied from the filerId column last; an empty cell makes CInt throw
            ' after the other fields are already set.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString)
        End If


    End Sub


    ''' <summary>
    ''' Clears only the nine recipient boxes, leaving payer and tax boxes untouched; the click
    ''' handlers later read these blanks to decide whether a recipient exists.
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
End Class
