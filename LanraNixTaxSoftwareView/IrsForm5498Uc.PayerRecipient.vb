' Loads one tax row into the 5498 entry fields, attaches shared input handlers, and opens the
' payer and recipient edit dialogs when their display boxes are clicked. The click handlers show a
' modal Filer dialog, reload payer and recipient data through Vm, and call FillData to refresh the
' view. Before the dialog opens, Recipient_Click saves the current grid row index in a field and
' uses it afterwards to select that row again. The RMD date box works in a fixed order: KeyDown
' records the last key, and KeyUp or TextChanged read it to decide whether to add slashes. The box
' uses a gray "MM/DD/YYYY" placeholder that clicking or loading data clears.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Holds the key code from the date box's last KeyDown. dptDateRMD_KeyUp reads it so that
    ''' slashes are not added again right after a Backspace.
    ''' </summary>
    Private _changeCode As Integer
    ''' <summary>
    ''' Row index in the ready-for-filing grid, saved in Recipient_Click before the edit dialog
    ''' opens and used after it closes to select the same row.
    ''' </summary>
    Private _readyFillNum As Integer
    ''' <summary>
    ''' Row index in the not-ready grid, saved the same way. It is 0 when that grid has no current
    ''' cell.
    ''' </summary>
    Private _fillNum As Integer

    ''' <summary>
    ''' Reads only row 0 of DtTax. When the table is empty nothing changes, so the controls keep
    ''' their earlier values. The flag columns are passed straight to If(), so they must convert to
    ''' Boolean; a DBNull there throws an InvalidCastException.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            Me.chkIsVoid.Enabled = True
            Me.chkIsCorrected.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected"), CheckState.Checked, CheckState.Unchecked)
            ' The value goes through ToString and then CInt, so the column must hold digits. An
            ' empty or DBNull value makes the conversion throw.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
            ' TransId comes from the ClientId column. Recipient_Click treats an empty TransId as a
            ' form that is not ready for filing and a non-empty one as ready.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
            Me.chkIsVoid.CheckState = If(BaseIrsFormVm.DtTax.Rows(0)("IsVoid"), CheckState.Checked, CheckState.Unchecked)
            Me.txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString().Trim()
            Me.txtAmtIraContributions.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtIraContributions").ToString())
            Me.txtAmtRollover.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRollover").ToString())
            Me.txtAmtRothIraConversion.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRothIraConversion").ToString())
            Me.txtAmtRecharacterized.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRecharacterized").ToString())
            Me.txtAmtFairMarket.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFairMarket").ToString())
            Me.txtAmtLifeInsurance.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtLifeInsurance").ToString())
            ' Checked is a Boolean, so the CheckState value is converted: Checked (1) becomes True
            ' and Unchecked (0) becomes False.
            Me.chkIsIRA.Checked = If(BaseIrsFormVm.DtTax.Rows(0)("IsIRA"), CheckState.Checked, CheckState.Unchecked)
            Me.chkIsSEP.Checked = If(BaseIrsFormVm.DtTax.Rows(0)("IsSEP"), CheckState.Checked, CheckState.Unchecked)
            Me.chkIsSIMPLE.Checked = If(BaseIrsFormVm.DtTax.Rows(0)("IsSIMPLE"), CheckState.Checked, CheckState.Unchecked)
            Me.chkIsRothIRA.Checked = If(BaseIrsFormVm.DtTax.Rows(0)("IsRothIRA"), CheckState.Checked, CheckState.Unchecked)
            Me.txtAmtSEP.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSEP").ToString())
            Me.txtAmtSIMPLE.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSIMPLE").ToString())
            Me.txtAmtRothIRA.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRothIRA").ToString())
            Me.chkIsRMD.Checked = If(BaseIrsFormVm.DtTax.Rows(0)("IsRMD"), CheckState.Checked, CheckState.Unchecked)
            ' The date is written only when the column is non-empty; otherwise the box keeps its
            ' earlier text. The value is parsed with CDate using the current culture, then
            ' reformatted as MM/dd/yyyy.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("DateRMD").ToString()) Then Me.dptDateRMD.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("DateRMD").ToString()).ToString("MM/dd/yyyy")
            Me.txtAmtRMD.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRMD").ToString())
            Me.txtAmtPostponed.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtPostponed").ToString())
            Me.txtYearPostponed.Text = BaseIrsFormVm.DtTax.Rows(0)("YearPostponed").ToString()
            Me.txtCodePostponed.Text = BaseIrsFormVm.DtTax.Rows(0)("CodePostponed").ToString().Trim()
            Me.txtAmtRepayments.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtRepayments").ToString())
            Me.txtCodeRepayments.Text = BaseIrsFormVm.DtTax.Rows(0)("CodeRepayments").ToString().Trim()
            Me.txtAmtAssetFairMarket.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtAssetFairMarket").ToString())
            Me.txtCodeAsset.Text = BaseIrsFormVm.DtTax.Rows(0)("CodeAsset").ToString().Trim()
            ' Switches the box to black so that loaded text does not look like the gray
            ' placeholder.
            Me.dptDateRMD.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Each call attaches every handler again, so calling this twice makes each event fire its
    ''' handler twice. The four plan checkboxes get both CheckBox_CheckedChanged and
    ''' CheckBox7_Checked, and they run in the order they were attached.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler Me.chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkIsIRA.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkIsSEP.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkIsSIMPLE.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkIsRothIRA.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.chkIsRMD.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler Me.txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtIraContributions.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtRollover.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtRothIraConversion.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtRecharacterized.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtFairMarket.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtLifeInsurance.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtSEP.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtSIMPLE.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtRothIRA.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtRMD.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtPostponed.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtYearPostponed.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtCodePostponed.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtRepayments.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtCodeRepayments.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtAmtAssetFairMarket.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtCodeAsset.TextChanged, AddressOf TextBox_TextChanged

        ' Only the amount boxes filter keystrokes. The account, year and code boxes accept any
        ' character.
        AddHandler Me.txtAmtIraContributions.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtRollover.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtRothIraConversion.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtRecharacterized.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtFairMarket.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtLifeInsurance.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtSEP.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtSIMPLE.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtRothIRA.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtRMD.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtPostponed.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtRepayments.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler Me.txtAmtAssetFairMarket.KeyPress, AddressOf AmtBox_KeyPress

        ' The three code boxes are converted to upper case when focus leaves them, whatever was
        ' typed.
        AddHandler Me.txtCodePostponed.Leave, AddressOf CodeBox_Leave
        AddHandler Me.txtCodeRepayments.Leave, AddressOf CodeBox_Leave
        AddHandler Me.txtCodeAsset.Leave, AddressOf CodeBox_Leave

        AddHandler Me.txtAmtIraContributions.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtRollover.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtRothIraConversion.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtRecharacterized.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtFairMarket.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtLifeInsurance.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtSEP.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtSIMPLE.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtRothIRA.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtRMD.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtPostponed.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtRepayments.Leave, AddressOf AmtBox_Leave
        AddHandler Me.txtAmtAssetFairMarket.Leave, AddressOf AmtBox_Leave

        ' Keeps the IRA, SEP, SIMPLE and Roth IRA boxes mutually exclusive; see CheckBox7_Checked.
        AddHandler Me.chkIsIRA.CheckedChanged, AddressOf CheckBox7_Checked
        AddHandler Me.chkIsSEP.CheckedChanged, AddressOf CheckBox7_Checked
        AddHandler Me.chkIsSIMPLE.CheckedChanged, AddressOf CheckBox7_Checked
        AddHandler Me.chkIsRothIRA.CheckedChanged, AddressOf CheckBox7_Checked
    End Sub
    ''' <summary>
    ''' Accepts Char.IsNumber characters, Backspace and "."; setting Handled drops every other key
    ''' before it reaches the box. The check looks at one keystroke at a time, not at the whole
    ''' text.
    ''' </summary>
    Private Sub AmtBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Shared by every code box. The sender is cast with DirectCast, so the handler only works when
    ''' attached to a TextBox.
    ''' </summary>
    Private Sub CodeBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim txtBox As System.Windows.Forms.TextBox
        txtBox = DirectCast(sender, System.Windows.Forms.TextBox)
        txtBox.Text = UCase(txtBox.Text)
    End Sub
    Private Sub Recipient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRecipientNameSuffix.Click, txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click, txtRecipientAddressCityStateZip.Click, txtFederalNum.Click, txtCompanyName.Click
        ' TryCast returns Nothing when the parent form is not a DataList. The code below uses frm
        ' without checking, so it assumes a DataList host.
        Dim frm = TryCast(ParentForm, DataList)

        ' The selected row is saved from whichever grid matches the form's state, so the same row
        ' can be selected again after the dialog changes the lists.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If frm.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = frm.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            _readyFillNum = frm.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' A blank last name together with a blank city/state/zip means no recipient is loaded, so
        ' the dialog opens in create mode with no RecipientVm.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim swForm = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                .CheckSave = "save",
                .StartPosition = FormStartPosition.CenterParent
            }
            Dim result As DialogResult
            result = swForm.ShowDialog()

            ' Any result other than Cancel reloads the recipient list, clears the fields and
            ' disables the control until SetNewViewModelByBtn enables it again.
            If result <> Windows.Forms.DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                Me.ResetPayerAndRecipientData()

                Me.Enabled = False
            End If

            ' CheckSave is switched to "return" before SaveData is read. An empty SaveData causes
            ' the first not-ready row to be selected and loaded.
            swForm.CheckSave = "return"
            Dim ss = swForm.SaveData
            swForm.Dispose()
            If ss.Count = 0 Then
                frm.CollectingRecipients()
                If frm.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    frm.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    ' Cell 0 of the selected row holds the recipient id, which is passed both to
                    ' Vm.RecipientId and to RetrieveRecipientData.
                    Dim recipientId = frm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CType(frm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value, Integer)
                    frm.dgvRecipFormsNotReadyForFiling.CurrentCell = frm.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(recipientId, frm.SelectedFiler.Id)
                    FillData()
                    Return
                End If
            End If
        Else
            ' Edit mode: a RecipientVm is built for the current recipient so the dialog opens with
            ' that record.
            Dim recipientVm As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)

            Dim swform = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, recipientVm, Filer.EntityTypeEnum.F1099Recipient)
            swform.ShowDialog()
            swform.Dispose()
            ' Payer and recipient data are both fetched again after the dialog closes, so changes
            ' saved there appear in the control.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            frm.CollectingRecipients()
            ' For example, if _readyFillNum was 3 before the edit, row 3 of the reloaded ready
            ' grid becomes selected and current, and that recipient is loaded.
            If Not String.IsNullOrEmpty(Vm.TransId) Then

                frm.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                frm.dgvRecipFormsReadyForFiling.CurrentCell = frm.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim recipientId = frm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CType(frm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value, Integer)
                Vm.RetrieveRecipientData(recipientId, frm.SelectedFiler.Id)
                FillData()
                Return
            Else

                frm.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If

        End If

    End Sub
    ''' <summary>
    ''' Builds a payer view model for the current recipient's parent filer and shows it in a modal
    ''' Filer dialog owned by this control.
    ''' </summary>
    Private Sub Payer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxpayerNo.Click, txtFilerName.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click
        Dim payerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim swform As New Filer(_currMdiHostVm, payerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        ' Both combo boxes are bound to enum description lists, using Key as the value and Value
        ' as the text, before GetData runs. This way any value GetData selects has items to match.
        swform.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        swform.cboKindOfPayer.DisplayMember = "Value"
        swform.cboKindOfPayer.ValueMember = "Key"
        swform.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        swform.cboKindOfEmployer.DisplayMember = "Value"
        swform.cboKindOfEmployer.ValueMember = "Key"
        swform.GetData()
        swform.StartPosition = FormStartPosition.CenterParent
        swform.ShowDialog(Me)
        swform.Dispose()
        ' An empty recipient first name means no recipient is loaded. In that case only the payer
        ' is refreshed and the recipient and tax fields are cleared; otherwise both records are
        ' reloaded.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' The argument is passed ByRef but only read. It loads and shows the payer, clears the
    ''' recipient and tax fields, restores the date placeholder, and enables the control again after
    ''' Recipient_Click disabled it.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        Me.dptDateRMD.Text = "MM/DD/YYYY"
        Me.dptDateRMD.ForeColor = Color.Gray

        ' BChange is reset here after the fields are refilled.
        BChange = False

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' When one plan box is checked, the other three are cleared. Clearing them raises their own
    ''' CheckedChanged, but they are then unchecked, so the handler does nothing and does not
    ''' recurse. Unchecking a box changes nothing, so all four can be clear. For example, with IRA
    ''' checked, checking SEP clears IRA, SIMPLE and Roth IRA.
    ''' </summary>
    Private Sub CheckBox7_Checked(ByVal sender As Object, ByVal e As EventArgs)
        Dim chk As System.Windows.Forms.CheckBox
        chk = DirectCast(sender, System.Windows.Forms.CheckBox)
        If chk.Checked Then
            If chk.Name = "chkIsIRA" Then
                chkIsSEP.Checked = False
                chkIsSIMPLE.Checked = False
                chkIsRothIRA.Checked = False
            End If
            If chk.Name = "chkIsSEP" Then
                chkIsIRA.Checked = False
                chkIsSIMPLE.Checked = False
                chkIsRothIRA.Checked = False
            End If
            If chk.Name = "chkIsSIMPLE" Then
                chkIsIRA.Checked = False
                chkIsSEP.Checked = False
                chkIsRothIRA.Checked = False
            End If
            If chk.Name = "chkIsRothIRA" Then
                chkIsIRA.Checked = False
                chkIsSEP.Checked = False
                chkIsSIMPLE.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on both TextChanged and KeyUp. sender is late-bound, so .text resolves at run time.
    ''' Once the text has 2 or 4 digits it adds a slash: typing "12" gives "12/", and "12/31" gives
    ''' "12/31/". The placeholder and full dates have 8 characters once slashes are removed, so they
    ''' never get a slash.
    ''' </summary>
    Private Sub dptDateRMD_KeyUp(sender As Object, e As EventArgs) Handles dptDateRMD.TextChanged, dptDateRMD.KeyUp
        If Not (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            dptDateRMD.ForeColor = Color.Black
            ' The comparison checks that the last character is not already "/". The TextChanged
            ' raised by adding "/" then ends here, so the slash is not added twice.
            If (Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4) AndAlso sender.text.Substring(sender.text.Length - 1) = "/" = False Then
                sender.Text += "/"
                ' Moves the caret to the end of the text so typing continues after the added
                ' slash.
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown fires before KeyUp, so the key code is stored before dptDateRMD_KeyUp reads it.
    ''' </summary>
    Private Sub dptDateRMD_KeyDown(sender As Object, e As KeyEventArgs) Handles dptDateRMD.KeyDown
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' The first click on the placeholder clears it so the user can type a date. Any click turns
    ''' the text black.
    ''' </summary>
    Private Sub dptDateRMD_Click(sender As Object, e As System.EventArgs) Handles dptDateRMD.Click
        If dptDateRMD.Text = "MM/DD/YYYY" Then
            dptDateRMD.Text = ""
            dptDateRMD.ForeColor = Color.Black
        Else
            dptDateRMD.ForeColor = Color.Black
        End If
    End Sub

End Class
