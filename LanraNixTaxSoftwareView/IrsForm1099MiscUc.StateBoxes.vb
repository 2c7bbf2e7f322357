' Handles user actions on the 1099-MISC entry control. It edits payer details in a modal dialog,
' checks each state code and state ID pair against the payer's state ID list, controls the two
' direct state filing checkboxes, and decides whether a voided form may be deleted. The state
' handlers share _payerId and StateCodeVm lookups, and most of them end with EnabledStateDirect so
' the checkboxes follow the current codes and the correction flag. CanDelete reports its decision
' to the parent DataList through IsDeleted, and it can switch the form into correction mode
' instead of deleting.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Opens the Filer dialog for the current recipient's parent filer. Both combos are bound to
    ''' enum description lists, with Key as the stored value and Value as the shown text. After the
    ''' dialog closes, the code branches on whether a recipient name or company name is entered. If
    ''' one is, it reloads payer and recipient data and refills the control. Otherwise it starts a
    ''' new view model for the same payer.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerEntityName1.Click, txtFilerEntityName2.Click, txtFilerPhone.Click, txtFilerAddressCityStateZip.Click, txtFilerAddressLine2.Click, txtFilerAddressLine1.Click, txtFilerFederalTaxId.Click
        Dim payerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim payerAddress As New Filer(_currMdiHostVm, payerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        With payerAddress.cboKindOfPayer
            .DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
        With payerAddress.cboKindOfEmployer
            .DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
        payerAddress.GetData()
        payerAddress.StartPosition = FormStartPosition.CenterParent
        payerAddress.ShowDialog(Me)
        payerAddress.Dispose()
        If Not String.IsNullOrEmpty(Me.txtRecipientNameFirst.Text) OrElse Not String.IsNullOrEmpty(Me.txtCompanyName.Text) Then
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        Else
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        End If
    End Sub

    ''' <summary>
    ''' Only the change to checked is vetted. When CanDelete refuses, unchecking here raises
    ''' CheckedChanged again, but the Checked guard makes that second call do nothing.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        'Check if the form can be deleted
        If chkIsVoid.Checked Then
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

#Region "State Filing"

    ''' <summary>
    ''' Every key press clears the state filing tick, so the user must tick it again after changing
    ''' the code. When the code is known for this payer, the ID box is filled from the first
    ''' matching row's trimmed StateID.
    ''' </summary>
    Private Sub txtStateCode2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode2.KeyUp
        chkStateFiling2.CheckState = CheckState.Unchecked
        Dim stateVm As New StateCodeVm()
        If stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            txtStateId2.Text = stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim()
        End If
        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' This is the box 1 counterpart of txtStateCode2_KeyUp: it clears the tick, fills the ID from
    ''' the first matching row, and then updates the checkbox states.
    ''' </summary>
    Private Sub txtStateCode1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode1.KeyUp
        chkStateFiling1.CheckState = CheckState.Unchecked
        Dim stateVm As New StateCodeVm()
        If stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            txtStateId1.Text = stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim()
        End If
        EnabledStateDirect()
    End Sub

#End Region

    ''' <summary>
    ''' Click fires after the checkbox has toggled. Checking it clears the tax data for correction
    ''' and shows the correction notice. Unchecking it restores the tax data only when a saved
    ''' transaction exists, shown by a non-empty TransId.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim frmMsg As New CorrectMessage()
            frmMsg.ShowDialog(Me)
            frmMsg.Dispose()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.Checked = False
        End If
        ' In correction mode, EnabledStateDirect clears and disables both state filing checkboxes.
        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' A blank code clears the ID and returns before EnabledStateDirect runs. A code with no entry
    ''' in this payer's list clears both boxes and opens the StateId form so the list can be
    ''' created.
    ''' </summary>
    Private Sub txtStateCode1_Leave(sender As Object, e As EventArgs) Handles txtStateCode1.Leave
        If txtStateCode1.Text.Trim() = "" Then
            txtStateId1.Text = String.Empty
            Exit Sub
        End If
        Dim sCode As New StateCodeVm
        If sCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", vbInformation + vbOKOnly, "State ID List")
            txtStateCode1.Text = ""
            txtStateId1.Text = ""
            Dim FrmStateId As New StateId(_payerId, txtFilerFederalTaxId.Text)
            FrmStateId.ShowDialog(Me)
            FrmStateId.Dispose()
        End If
        ' The lookup runs again after the possible dialog. An ID the user has already typed is
        ' kept, and only an empty ID box is filled.
        If sCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            If txtStateId1.Text.Trim() = "" Then
                txtStateId1.Text = sCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim()
            End If
        End If
        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' This only warns; the typed ID is kept. Only the typed value is upper-cased before comparing.
    ''' For example, a stored value of "12-AB" matches typed "12-ab", but a stored "12-ab" does not.
    ''' </summary>
    Private Sub txtStateId1_Leave(sender As Object, e As EventArgs) Handles txtStateId1.Leave
        Dim sCode As New StateCodeVm
        If sCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            If txtStateId1.Text.Trim() <> "" _
                        And txtStateId1.Text.Trim().ToUpper <> sCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim() Then
                MsgBox("Please use the same State ID for this state.", vbOKOnly + vbExclamation, "State ID")
            End If
        End If
    End Sub

    Private Sub txtStateCode2_Leave(sender As Object, e As EventArgs) Handles txtStateCode2.Leave
        If txtStateCode2.Text.Trim() = "" Then
            txtStateId2.Text = String.Empty
            Exit Sub
        End If
        Dim sCode As New StateCodeVm
        If sCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", vbInformation + vbOKOnly, "State ID List")
            txtStateCode2.Text = ""
            txtStateId2.Text = ""
            Dim FrmStateId As New StateId(_payerId, txtFilerFederalTaxId.Text)
            FrmStateId.ShowDialog(Me)
            FrmStateId.Dispose()
        End If
        If sCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            If txtStateId2.Text.Trim() = "" Then
                txtStateId2.Text = sCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim()
            End If
        End If
        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' Unlike txtStateId1_Leave, this check is skipped entirely when state code 2 is empty.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateId2.Leave
        If Not txtStateCode2.Text = String.Empty Then
            Dim sCode As New StateCodeVm
            If sCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
                If txtStateId2.Text.Trim() <> "" _
                            And txtStateId2.Text.Trim().ToUpper <> sCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim() Then

                    MsgBox("Please use the same State ID for this state.", vbOKOnly + vbExclamation, "State ID")
                End If
            End If
        End If
    End Sub

    Private Sub txtAccountNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If
    End Sub

    ''' <summary>
    ''' Outside correction mode, each checkbox is enabled only when StateFilingDirectMISC accepts
    ''' the upper-cased state code. Enabling a checkbox never ticks it.
    ''' </summary>
    Private Sub EnabledStateDirect()
        If chkIsCorrected.CheckState = CheckState.Checked Then
            chkStateFiling1.CheckState = CheckState.Unchecked
            chkStateFiling2.CheckState = CheckState.Unchecked
            chkStateFiling1.Enabled = False
            chkStateFiling2.Enabled = False
        Else
            Dim fn As New FilerAndRecipientValidator

            If fn.StateFilingDirectMISC(UCase(txtStateCode1.Text)) = True Then
                chkStateFiling1.Enabled = True
            Else
                chkStateFiling1.Enabled = False
            End If
            If fn.StateFilingDirectMISC(UCase(txtStateCode2.Text)) = True Then
                chkStateFiling2.Enabled = True
            Else
                chkStateFiling2.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' ParentForm is expected to be a DataList, whose SelectedIrsForm supplies the dialog titles
    ''' and whose IsDeleted flag receives the outcome. The function returns True only on the paths
    ''' that call Delete. A corrected form is always refused.
    ''' </summary>
    Public Function CanDelete() As Boolean
        Dim returnValue As Boolean
        Dim F = TryCast(ParentForm, DataList)
        returnValue = True
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, vbCritical + vbOKOnly, EnumUtil.GetEnumDescription(F.SelectedIrsForm))
            chkIsVoid.CheckState = CheckState.Unchecked
            returnValue = False
            F.IsDeleted = False
            Exit Function
        End If
        If returnValue = True Then
            ' IsPrinted1099Misc returns a string, so it is compared with "True" rather than tested
            ' as a Boolean.
            If Vm.IsPrinted1099Misc(EnumUtil.GetEnumDescription(F.SelectedIrsForm)) = "True" Then
                ' The Yes/No/Cancel buttons carry custom labels. Yes means Correct Form, No means
                ' Delete Form, and anything else is treated as cancel. The second button, Delete
                ' Form, is the default.
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(F.SelectedIrsForm), MyMsg.FlagType.vbYesNoCancel Or MyMsg.FlagType.vbInformation, MyMsg.DefaultButton.vbDefaultButton2, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                Select Case StringUtil.RetVar
                    Case MsgBoxResult.No
                        returnValue = True
                        Delete()
                        F.IsDeleted = True
                    Case MsgBoxResult.Yes
                        chkIsVoid.CheckState = CheckState.Unchecked
                        returnValue = False
                        F.IsDeleted = False
                        ' Setting Checked in code does not raise the Click event. That is why the
                        ' correction steps from chkIsCorrected_Click are repeated here.
                        chkIsCorrected.Checked = True
                        ResetTaxDataForCorrection()
                        Dim frmMsg As New CorrectMessage()
                        frmMsg.ShowDialog(Me)
                        frmMsg.Dispose()
                        EnabledStateDirect()
                    Case Else
                        chkIsVoid.CheckState = CheckState.Unchecked
                        returnValue = False
                        F.IsDeleted = False
                End Select
            Else
                ' A form that was not printed but was e-filed is always refused, with no choice
                ' offered.
                If Vm.IsEfiled1099Misc(EnumUtil.GetEnumDescription(F.SelectedIrsForm)) = "True" Then
                    MsgBox(BaseIrsFormVm.VoidEfiledForm, vbCritical + vbOKOnly, EnumUtil.GetEnumDescription(F.SelectedIrsForm))
                    chkIsVoid.CheckState = CheckState.Unchecked
                    returnValue = False
                    F.IsDeleted = False
                Else
                    ' In this two-button prompt, Cancel is the first button and the default.
                    ' Delete Form maps to No.
                    StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(F.SelectedIrsForm), MyMsg.FlagType.vbYesNoCancel Or MyMsg.FlagType.vbInformation, MyMsg.DefaultButton.vbDefaultButton1, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                    Select Case StringUtil.RetVar
                        Case MsgBoxResult.No
                            returnValue = True
                            Delete()
                        Case Else
                            chkIsVoid.CheckState = CheckState.Unchecked
                            returnValue = False
                            F.IsDeleted = False
                    End Select
                End If
            End If
        End If
        Return returnValue
    End Function

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged
    End Sub

End Class
