' Shows one W-2G record inside a parent DataList form. It fills the payer, recipient and tax
' fields from the view model, and it marks the control as changed whenever the user edits a field.
' SetViewModel or SetNewViewModelByBtn loads the data, fills the fields and then clears BChange,
' so the TextChanged events raised while filling are not counted as edits. Load attaches the
' change, key-filter and leave handlers. Clicking a payer or recipient field opens a Filer dialog,
' then reloads the view model and the DataList grids, using remembered row indexes to reselect the
' same row. The date box has a typing mask that inserts slashes and shows a gray placeholder.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsFormW2GUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Key code of the last key pressed in the date box. KeyDown stores it, and dptDateWon_KeyUp
    ''' reads it so that no slash is inserted while the user is erasing with Backspace.
    ''' </summary>
    Private _changeCode As Integer

    ''' <summary>
    ''' Row index in the ready-for-filing grid, saved in Recipient_Click when TransId is set and
    ''' reused after the grids are refreshed.
    ''' </summary>
    Private _readyFillNum As Integer
    ''' <summary>
    ''' Row index in the not-ready grid, saved in Recipient_Click when TransId is empty; it falls
    ''' back to 0 when that grid has no current cell.
    ''' </summary>
    Private _fillNum As Integer

    Private Sub lbInstruction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblInstruction.Click
        ' Opens the instruction file through the shell, using a path built from the application
        ' folder, Vm.StrFolder and Vm.Fw2GInstruction.
        Process.Start(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.Fw2GInstruction)
        Me.Cursor = Cursors.Default
    End Sub

#Region "Set Changes "
    ''' <summary>
    ''' These three handlers only raise the dirty flag. They are attached in SetEventHandlers rather
    ''' than through Handles, so they start firing only after Load.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub
    Private Sub ComboBox_SelectedValueChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Only digits, Backspace and the period reach the box; every other key is marked handled
        ' and dropped. Commas are added later by AmtBox_Leave.
        If Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = ChrW(Keys.Back) And Not e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub
    Private Sub DateBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' The date box takes digits and Backspace only; the slashes come from dptDateWon_KeyUp.
        If Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Removes commas before reformatting, so "1,234.5" reaches FormatNumber as "1234.5". The
    ''' corrected checkbox picks which FormatNumber mode is used.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim amt As TextBox = CType(sender, TextBox)
        Dim tmpStr As String = amt.Text
        amt.MaxLength = 16
        tmpStr = Replace(tmpStr, ",", String.Empty)
        If chkIsCorrected.Checked = True Then
            amt.Text = ValidationList.FormatNumber(tmpStr, True)
        Else
            amt.Text = ValidationList.FormatNumber(tmpStr, False)
        End If

    End Sub

    Private Sub FillTaxData()
        ' Only row 0 of DtTax is read. When the table is empty the fields keep whatever
        ' ResetTaxData left and only the year is set.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsCorrected.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected"), CheckState.Checked, CheckState.Unchecked)
            chkIsVoid.Enabled = True
            ' A non-empty TransId makes Recipient_Click treat the record as ready for filing and
            ' work with the ready grid.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString
            txtAmtReportWinnings.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtReportWinnings").ToString)
            ' The date is written only when stored, and always as MM/dd/yyyy with slashes, the
            ' same shape the typing mask builds.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("DateWon").ToString) Then
                dptDateWon.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("DateWon").ToString).ToString("MM/dd/yyyy")
            End If
            chkIsVoid.CheckState = CheckState.Unchecked
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("WagerType").ToString) Then
                ' The stored WagerType text is used directly as the combo index, so "2" selects
                ' the third entry; the same raw text also goes into txtTypeWager.
                cboWagerType.SelectedIndex = CInt(BaseIrsFormVm.DtTax.Rows(0)("WagerType").ToString.Trim)
            End If

            txtTypeWager.Text = BaseIrsFormVm.DtTax.Rows(0)("WagerType").ToString.Trim
            txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString)
            txtTransactionName.Text = BaseIrsFormVm.DtTax.Rows(0)("TransactionName").ToString.Trim
            txtRaceName.Text = BaseIrsFormVm.DtTax.Rows(0)("RaceName").ToString.Trim
            txtAmtWagerWinnings.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtWagerWinnings").ToString)
            txtCashierNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("CashierNumber").ToString.Trim
            txtWindowNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("WindowNumber").ToString.Trim
            txtFirstId.Text = BaseIrsFormVm.DtTax.Rows(0)("FirstId").ToString.Trim
            txtSecondId.Text = BaseIrsFormVm.DtTax.Rows(0)("SecondId").ToString.Trim
            ' Upper-cased here as well, matching what StateBox_Leave does on manual entry.
            txtStateName.Text = BaseIrsFormVm.DtTax.Rows(0)("StateName").ToString.Trim.ToUpper
            txtStateId.Text = BaseIrsFormVm.DtTax.Rows(0)("StateId1").ToString.Trim
            txtStateWinnings.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateWinnings").ToString)
            txtStateTaxWithheld.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld").ToString)
            txtLocalWinnings.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("LocalWinnings").ToString)
            txtLocalTaxWithheld.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("LocalTaxWithheld").ToString)
            txtLocalName.Text = BaseIrsFormVm.DtTax.Rows(0)("LocalName").ToString.Trim

            ' Undoes the gray placeholder color that SetNewViewModelByBtn may have left.
            dptDateWon.ForeColor = Color.Black
        End If
        ' Substring(2, 2) keeps the third and fourth characters, so a four-digit year gives its
        ' last two digits; this runs even when no tax row exists.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)

    End Sub
    ''' <summary>
    ''' The steps run in order: load payer, then tax data for the recipient, filer and transaction,
    ''' clear the tax fields, then fill. BChange is cleared only after filling, because each
    ''' assignment to a watched box raises TextChanged and sets it.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

#End Region

#Region "StateBox leave "
    Private Sub StateBox_Leave(ByVal sender As Object, ByVal e As EventArgs)

        Dim tb As TextBox = CType(sender, TextBox)
        ' Upper-cases the state name when focus leaves the box.
        tb.Text = UCase(tb.Text)

    End Sub


#End Region
#Region "Setting Change Detection"
    ''' <summary>
    ''' Called once from Load. AddHandler adds a new subscription on every call, so calling it again
    ''' would make each handler fire twice.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cboWagerType.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler txtTypeWager.TextChanged, AddressOf TextBox_TextChanged
        ' The date box is also handled through Handles by dptDateWon_KeyUp, so one text change
        ' runs both that handler and the dirty-flag handler.
        AddHandler dptDateWon.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtReportWinnings.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtTransactionName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtRaceName.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtAmtWagerWinnings.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCashierNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtWindowTaxId.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtWindowNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFirstId.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtSecondId.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtStateName.Leave, AddressOf StateBox_Leave
        AddHandler txtStateName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateId.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateWinnings.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalWinnings.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalName.TextChanged, AddressOf TextBox_TextChanged

        ' The seven money boxes share the amount key filter and the comma-formatting leave handler
        ' below; the date box gets the stricter digits-only filter.
        AddHandler txtAmtReportWinnings.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtWagerWinnings.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateWinnings.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalWinnings.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler dptDateWon.KeyPress, AddressOf DateBox_KeyPress

        AddHandler txtAmtReportWinnings.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtWagerWinnings.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateWinnings.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalWinnings.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalTaxWithheld.Leave, AddressOf AmtBox_Leave

    End Sub
#End Region
    Private Sub IrsFormW2GUc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        ' Cleared before the handlers are attached, so nothing raised during styling counts as an
        ' edit.
        BChange = False
        SetEventHandlers()
        lbNotice.Text = BaseIrsFormVm.NoticeGeneral
    End Sub
    ''' <summary>
    ''' Clicking any recipient field or the window tax id opens the recipient dialog. The current
    ''' grid row is saved first because CollectingRecipients rebuilds the grids.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click, txtRecipientNameSuffix.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click, txtWindowTaxId.Click
        Dim dl As DataList = TryCast(ParentForm, DataList)

        If String.IsNullOrEmpty(Vm.TransId) Then
            If dl.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dl.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If

        Else
            _readyFillNum = dl.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex


        End If

        ' An empty last name together with an empty city/state/zip counts as having no recipient,
        ' so a blank Filer dialog opens in add mode.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim f As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                  .CheckSave = "save",
                  .StartPosition = FormStartPosition.CenterParent
                }
            Dim dr As DialogResult = f.ShowDialog()
            ' Unless the dialog was cancelled, the lists are reloaded and the fields cleared, and
            ' the control stays disabled until SetViewModel or SetNewViewModelByBtn enables it
            ' again.
            If dr <> Windows.Forms.DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()

                Enabled = False
            End If
            ' After the dialog closes, CheckSave switches to "return" and SaveData is called. An
            ' empty result leads to refreshing the lists and loading the first not-ready row.
            f.CheckSave = "return"
            Dim returnValue = f.SaveData()
            f.Dispose()
            If returnValue.Count = 0 Then
                dl.CollectingRecipients()
                If dl.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    dl.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim val = dl.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(dl.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    ' Column 0 of the row holds the recipient id, and column 1 becomes the current
                    ' cell.
                    dl.dgvRecipFormsNotReadyForFiling.CurrentCell = dl.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(val, dl.SelectedFiler.Id)
                    FillData()

                End If
            End If
        Else
            ' Edit path: opens the dialog for the current RecipientId, then reloads payer and
            ' recipient from the view model and refills the fields.
            Dim recipVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim f1099RecipientForm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, recipVm, Filer.EntityTypeEnum.F1099Recipient)
            f1099RecipientForm.ShowDialog()
            f1099RecipientForm.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            dl.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                ' The saved index picks the same recipient only while the refreshed grid keeps its
                ' order; the ready path also reloads that row's data, while the not-ready path
                ' only selects the row.
                dl.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dl.dgvRecipFormsReadyForFiling.CurrentCell = dl.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim val = dl.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(dl.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(val, dl.SelectedFiler.Id)
                FillData()
            Else
                dl.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If


        End If

    End Sub
    ''' <summary>
    ''' Opens the payer dialog for the current parent filer. Both kind combos are bound to enum
    ''' descriptions, with Key as the value and Value as the display text, before GetData runs.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerName1.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFilerName2.Click, txtFederalNum.Click
        Dim filer1099PayerVm As FilerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim f As Filer = New Filer(_currMdiHostVm, filer1099PayerVm, Nothing, Filer.EntityTypeEnum.FFiler)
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
        ' if recipient form data is null then fill only payer data 
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            ' The payer id is captured before SetNewViewModelByBtn runs and written back onto
            ' ParentFilerVm afterwards.
            Dim payerId = Vm.CurrRecipientVm.ParentFilerVm.Id
            SetNewViewModelByBtn(payerId)
            Vm.CurrRecipientVm.ParentFilerVm.Id = payerId
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    Private Sub dptDateWon_KeyUp(sender As Object, e As EventArgs) Handles dptDateWon.TextChanged, dptDateWon.KeyUp
        ' Runs on both TextChanged and KeyUp. It does nothing after Backspace or when the box is
        ' empty.
        If Not (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then 'if del just change cases
            dptDateWon.ForeColor = Color.Black
            ' Slashes are not counted. Typing "12" gives "12/"; the TextChanged raised by that
            ' append finds a trailing slash and stops. "12/34" then gives "12/34/".
            If Len(Replace(sender.text, "/", "")) = 2 Or Len(Replace(sender.text, "/", "")) = 4 Then

                If sender.text.Substring(sender.text.Length - 1) = "/" = False Then
                    sender.Text += "/"
                    ' Moves the caret to the end so that typing continues after the inserted
                    ' slash.
                    sender.SelectionStart = Len(sender.Text)
                End If

            End If
        End If

    End Sub

    Private Sub dtpOrigination_KeyDown(sender As Object, e As KeyEventArgs) Handles dptDateWon.KeyDown
        ' KeyDown runs before KeyUp, so the check in dptDateWon_KeyUp sees the key that caused the
        ' change.
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' Loads only the payer and clears the recipient and tax fields, so a new form can be started
    ''' for that payer.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)

        Vm.RetrievePayerData(filer)
        FillPayerData() 'if Filer is selected is in Filer Form
        ResetOnlyRecipientData()
        ResetTaxData()

        _payerId = filer
        dptDateWon.Text = "MM/DD/YYYY"
        ' Gray must be set after the placeholder text, because the TextChanged from the line above
        ' runs dptDateWon_KeyUp, which turns the box black.
        dptDateWon.ForeColor = Color.Gray
        ' Clears the flag that the placeholder assignment just raised.
        BChange = False
        Me.Enabled = True
    End Sub

    Private Sub dtpOrigination_Click(sender As Object, e As EventArgs) Handles dptDateWon.Click
        ' Removes the placeholder on the first click. Any other text is kept and only shown in
        ' black.
        If dptDateWon.Text = "MM/DD/YYYY" Then
            dptDateWon.Text = ""
            dptDateWon.ForeColor = Color.Black
        Else
            dptDateWon.ForeColor = Color.Black
        End If
    End Sub


End Class
