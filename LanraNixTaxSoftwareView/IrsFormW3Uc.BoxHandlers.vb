' Manages editing on the W-3 user control. It wires change, mouse, click and key handlers onto the
' checkboxes and text boxes, copies control values into the view model before validating and
' saving, and clears the controls behind a fresh view model. The kind-of-payer and
' kind-of-employer checkboxes act as single-choice groups through the two reset helpers. Edits are
' allowed only when the parent DataList's filing-method combo text contains "Paper"; otherwise the
' click is undone or the boxes are locked, with a message. Choosing a state reloads tax data and
' fills the state and local amounts, and the phone and fax boxes are formatted while the user
' types.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsFormw3Uc
    Inherits UserControl

#Region "Methods"
    ''' <summary>
    ''' Wire up event handlers to catch changes to the data
    ''' </summary>
    ''' <remarks>
    ''' CopyViewToVM is called to copy from the view model when the change events occur
    ''' </remarks>
    Private Sub SetEventHandlers()
        ' AddHandler does not skip handlers that are already attached, so this must run once per
        ' control instance; a second call would make every handler below fire twice per event.
        AddHandler cbIs941.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsMilitary.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIs943.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIs944.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsCT1.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsHshld.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsMedicare.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsNoneApply.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIs501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsStateLocalNon501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsStateLocal501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsFederal.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsThirdPartySickPay.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler txtControlNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtContactPerson.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPhoneNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFaxNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtEmail.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtThirdPartySickPay.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtIncomeBySickPay.TextChanged, AddressOf TextBox_TextChanged
        ' All payer boxes share one MouseUp handler, which applies the Paper check and keeps at
        ' most one box in _kindOfPayers checked.
        AddHandler cbIs941.MouseUp, AddressOf cbKindOfPayers_MouseUp
        AddHandler cbIsMilitary.MouseUp, AddressOf cbKindOfPayers_MouseUp
        AddHandler cbIs943.MouseUp, AddressOf cbKindOfPayers_MouseUp
        AddHandler cbIs944.MouseUp, AddressOf cbKindOfPayers_MouseUp
        AddHandler cbIsCT1.MouseUp, AddressOf cbKindOfPayers_MouseUp
        AddHandler cbIsHshld.MouseUp, AddressOf cbKindOfPayers_MouseUp
        AddHandler cbIsMedicare.MouseUp, AddressOf cbKindOfPayers_MouseUp

        ' The employer boxes form a second, independent single-choice group over _kindOfEmployers.
        AddHandler cbIsNoneApply.MouseUp, AddressOf cbKindOfEmployers_MouseUp
        AddHandler cbIs501c.MouseUp, AddressOf cbKindOfEmployers_MouseUp
        AddHandler cbIsStateLocalNon501c.MouseUp, AddressOf cbKindOfEmployers_MouseUp
        AddHandler cbIsStateLocal501c.MouseUp, AddressOf cbKindOfEmployers_MouseUp
        AddHandler cbIsFederal.MouseUp, AddressOf cbKindOfEmployers_MouseUp

        AddHandler txtIncomeBySickPay.Leave, AddressOf AmtBox_Leave

        ' The sick-pay box has its own MouseUp handler because, besides the Paper check, it
        ' unlocks txtIncomeBySickPay.
        AddHandler cbIsThirdPartySickPay.MouseUp, AddressOf cbIsThirdPartySickPay_MouseUp

        ' Clicking any of these eight boxes runs ReadOnly_Click, which locks or unlocks all eight
        ' together, not just the clicked one.
        AddHandler txtContactPerson.Click, AddressOf ReadOnly_Click
        AddHandler txtPhoneNum.Click, AddressOf ReadOnly_Click
        AddHandler txtFaxNum.Click, AddressOf ReadOnly_Click
        AddHandler txtEmail.Click, AddressOf ReadOnly_Click
        AddHandler txtOtherEIN.Click, AddressOf ReadOnly_Click
        AddHandler txtEstablishmentNumber.Click, AddressOf ReadOnly_Click
        AddHandler txtControlNumber.Click, AddressOf ReadOnly_Click
        AddHandler txtIncomeBySickPay.Click, AddressOf ReadOnly_Click

        ' Key filters: digits for the establishment and control numbers, amount rules for the
        ' sick-pay income, and tax-ID rules for the other EIN; phone and fax are filtered by
        ' txtPhone_KeyPress through its Handles clause.
        AddHandler txtEstablishmentNumber.KeyPress, AddressOf Numeric_KeyPress
        AddHandler txtControlNumber.KeyPress, AddressOf Numeric_KeyPress
        AddHandler txtIncomeBySickPay.KeyPress, AddressOf AmtBox_KeyPress

        AddHandler txtOtherEIN.KeyPress, AddressOf TaxId_KeyPress
    End Sub

    ''' <summary>
    '''  Reset everything without recipient
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ResetWithoutRecipient()
        ' The control is left disabled on return; enabling it again is up to the caller.
        Enabled = False

        'now wire up and set data
        ResetPayerAndRecipientData()
        ' ResetTaxData builds the new Vm from _currentRecipientVm, so it runs after the payer and
        ' recipient reset and sees whatever that reset left in the field.
        ResetTaxData()
        ' Clearing the boxes raises their TextChanged handlers, so the dirty flag is cleared only
        ' after every reset is done.
        Bchange = False
    End Sub

    ''' <summary>
    ''' Copy the data to the current view model and save
    ''' </summary>
    ''' <returns></returns>
    Public Function Save() As Dictionary(Of String, String)
        ' The view is copied into Vm first so the validator checks what is on screen; an empty
        ' returned dictionary means the save went through.
        CopyViewToVm()
        Dim validationErrors = New W3Validator().Valid(Vm)

        ' With errors, UpdateTaxData is not called and Bchange is left as it was, so the caller
        ' can show the messages while the form still counts as changed.
        If validationErrors.Count > 0 Then
            Return validationErrors
        Else
            If validationErrors.Count = 0 Then
                ' Reached only with zero errors: the data is persisted and the form is marked
                ' unchanged, and the empty dictionary is returned.
                Vm.UpdateTaxData()
                Bchange = False
            End If
            Return validationErrors
        End If
    End Function

    ''' <summary>
    ''' copy the view data to the viewModel
    ''' </summary>
    Private Sub CopyViewToVm()
        ' Identifier and contact fields are trimmed; the amount fields further down are copied
        ' exactly as typed.
        Vm.ControlNo = txtControlNumber.Text.Trim()

        'Is Third Party sick pay
        Vm.IsThirdPartySickPay = (cbIsThirdPartySickPay.CheckState <> 0)

        'is kind of payer
        If (cbIs941.CheckState <> 0) Then
            ' CheckState.Unchecked is 0, so Checked and Indeterminate both count as set. The first
            ' set box in this order wins; for example, with cbIsHshld and the sick-pay box both
            ' checked, KindOfPayer gets the Hshld description.
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum._941)
        ElseIf (cbIsMilitary.CheckState <> 0) Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Military)
        ElseIf (cbIs943.CheckState <> 0) Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum._943)
        ElseIf (cbIs944.CheckState <> 0) Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum._944)
        ElseIf (cbIsCT1.CheckState <> 0) Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.CT1)
        ElseIf (cbIsHshld.CheckState <> 0) Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Hshld)
        ElseIf (cbIsMedicare.CheckState <> 0) Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Medicare)
        ElseIf Vm.IsThirdPartySickPay Then
            ' Cleared only when no payer box is set and third-party sick pay is; with neither,
            ' KindOfPayer keeps its earlier value.
            Vm.KindOfPayer = String.Empty
        End If

        'is kind of employers
        If (cbIsNoneApply.CheckState <> 0) Then
            ' Same rule for employers: the first set box wins, and if none is set KindOfEmployer
            ' keeps its earlier value.
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.NoneAPPY)
        ElseIf (cbIs501c.CheckState <> 0) Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum._501c)
        ElseIf (cbIsStateLocalNon501c.CheckState <> 0) Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.StateLocalNon501c)
        ElseIf (cbIsStateLocal501c.CheckState <> 0) Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.StateLocal501c)
        ElseIf (cbIsFederal.CheckState <> 0) Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.Federal)
        End If

        Vm.Establishment = txtEstablishmentNumber.Text.Trim()
        Vm.OtherEin = txtOtherEIN.Text.Trim()
        Vm.ContactPerson = txtContactPerson.Text.Trim()
        Vm.PhoneNum = txtPhoneNum.Text.Trim()
        Vm.FaxNum = txtFaxNum.Text.Trim()
        Vm.Email = txtEmail.Text.Trim()
        Vm.OfficeOnly = txtOfficeOnly.Text

        'txtWages
        Vm.Wages = txtWages.Text
        Vm.FedTax = txtFedIncomeTWH.Text
        Vm.SsWages = txtSSWages.Text
        Vm.SsTax = txtSSTWH.Text
        Vm.MedicareWagesTips = txtMedicareWagesTips.Text
        Vm.MedicareTax = txtMedicareTWH.Text
        Vm.SsTips = txtSSTips.Text
        Vm.AllocatedTips = txtAllocatedTips.Text
        Vm.DependentCareBenefits = txtDependentCareBenefits.Text
        Vm.NonqualifiedPlans = txtNonqualifiedPlans.Text
        Vm.DeferredCompensation = txtDeferredCompensation.Text
        Vm.IncomeBySickPay = txtIncomeBySickPay.Text

        ' StateCode is written twice; the later assignment from cbbState.Text under 'Other Data'
        ' is the value that remains.
        Vm.StateCode = cbbState.SelectedText
        Vm.StateWages = txtStateWages.Text
        Vm.StateIncome = txtStateIncome.Text
        Vm.LocalWages = txtLocalWages.Text
        Vm.LocalIncome = txtLocalIncome.Text

        'Other Data
        Vm.StateCode = cbbState.Text
        Vm.TotalW2 = txtTotalNumber.Text
    End Sub


    ''' <summary>
    ''' Create a new viewModel, and wire it up
    ''' </summary>
    Private Sub ResetTaxData()
        ' The previous Vm and its values are dropped. Because it is replaced before the boxes are
        ' cleared, TextChanged handlers raised below act on the new model.
        Vm = New IrsFormW3Vm(_currentRecipientVm)

        txtControlNumber.Text = String.Empty
        ' Passing Nothing unchecks every box in both groups.
        ResetKindOfPayer(Nothing)
        ResetKindOfEmployers(Nothing)

        cbIsThirdPartySickPay.CheckState = CheckState.Unchecked
        txtControlNumber.Text = String.Empty

        txtWages.Text = String.Empty
        txtFedIncomeTWH.Text = String.Empty

        txtSSWages.Text = String.Empty
        txtSSTWH.Text = String.Empty

        txtMedicareWagesTips.Text = String.Empty
        txtMedicareTWH.Text = String.Empty

        txtSSTips.Text = String.Empty
        txtAllocatedTips.Text = String.Empty

        txtDependentCareBenefits.Text = String.Empty

        txtNonqualifiedPlans.Text = String.Empty
        txtDeferredCompensation.Text = String.Empty
        txtThirdPartySickPay.Text = String.Empty
        txtIncomeBySickPay.Text = String.Empty

        'Reset Other Data
        txtOtherEIN.Text = String.Empty
        txtStateId.Text = String.Empty

        'Reset StateLocal data
        txtStateWages.Text = String.Empty
        txtStateIncome.Text = String.Empty
        txtLocalWages.Text = String.Empty
        txtLocalIncome.Text = String.Empty

        'Reset Contact
        txtContactPerson.Text = String.Empty
        txtPhoneNum.Text = String.Empty
        txtFaxNum.Text = String.Empty
        txtEmail.Text = String.Empty

        'Office use only
        txtOfficeOnly.Text = String.Empty
        txtTotalNumber.Text = String.Empty
        ' Clears only the text shown in the state combo; the state-related boxes were already
        ' emptied above.
        cbbState.Text = String.Empty

    End Sub

    ''' <summary>
    ''' if checkedCb is not null, then reset all checkbox, except checkedCb
    ''' </summary>
    '''<remarks>
    ''' Set the checkbox list to unchecked state, except else  checked
    ''' </remarks>
    Sub ResetKindOfPayer(Optional checkedCb As CheckBox = Nothing)
        ' Boxes are matched by caption, not by reference, so each box in the group needs a
        ' distinct Text. For example, passing cbIs943 leaves it alone and unchecks the other six.
        For Each cb As CheckBox In _kindOfPayers
            If checkedCb Is Nothing OrElse cb.Text <> checkedCb.Text Then
                cb.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    ''' <summary>
    ''' if checkedCb is not null, then reset all checkbox, except checkedCb
    ''' </summary>
    Sub ResetKindOfEmployers(Optional checkedCb As CheckBox = Nothing)
        ' Same caption-based match as the payer reset; two employer boxes with equal Text would
        ' both be spared.
        For Each CB As CheckBox In _kindOfEmployers
            ' If checkedCb is null, then reset all checkbox
            If checkedCb Is Nothing OrElse CB.Text <> checkedCb.Text Then
                CB.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

#Region "Event Handlers"
    ''' <summary>
    ''' Handle a click change in the kind of Payers - Make sure only one is checked.
    ''' </summary>
    Private Sub cbKindOfPayers_MouseUp(sender As Object, e As EventArgs)
        ' Requires ParentForm to be a DataList; otherwise TryCast gives Nothing and reading
        ' cbGetEfile throws.
        If Not TryCast(ParentForm, DataList).cbGetEfile.Text.Contains("Paper") Then
            ' MouseUp runs after the click has already toggled the box, so flipping it again
            ' restores its prior state. For example, an unchecked box clicked under e-file becomes
            ' checked, then unchecked here. The late-bound sender.checked needs Option Strict Off.
            sender.checked = Not sender.checked
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "W-3")
        Else
            Dim chb = CType(sender, CheckBox)
            ' The siblings are cleared and then the clicked box is forced on, so clicking a box
            ' that is already checked keeps it checked and the group cannot be emptied by
            ' clicking.
            ResetKindOfPayer(chb)
            chb.CheckState = CheckState.Checked
        End If

    End Sub

    ''' <summary>
    ''' Handle a click change in the Kind of Employers - Make sure only one is checked.
    ''' </summary>
    Private Sub cbKindOfEmployers_MouseUp(sender As Object, e As EventArgs)
        ' Same Paper gate and undo of the toggle as the payer handler.
        If Not TryCast(ParentForm, DataList).cbGetEfile.Text.Contains("Paper") Then
            sender.checked = Not sender.checked
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "W-3")
        Else
            Dim chb = CType(sender, CheckBox)
            ' Makes the clicked employer box the only checked one in its group.
            ResetKindOfEmployers(chb)
            chb.CheckState = CheckState.Checked
        End If

    End Sub

    ''' <summary>
    ''' Wired to MouseUp, so the click has already toggled the box when it runs.
    ''' </summary>
    Private Sub cbIsThirdPartySickPay_MouseUp(sender As Object, e As EventArgs)
        ' Same ParentForm precondition and toggle undo as the group handlers.
        If Not TryCast(ParentForm, DataList).cbGetEfile.Text.Contains("Paper") Then
            sender.checked = Not sender.checked
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "W-3")
        Else
            ' When enabled and now checked, the income box is unlocked. Unchecking leaves it
            ' unchanged, and a disabled sick-pay box makes it read-only.
            If cbIsThirdPartySickPay.Enabled = True Then
                If cbIsThirdPartySickPay.CheckState <> 0 Then
                    txtIncomeBySickPay.ReadOnly = False
                    txtIncomeBySickPay.Enabled = True
                End If
            Else
                txtIncomeBySickPay.ReadOnly = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only warns; unlike the MouseUp handlers, it does not undo the change.
    ''' </summary>
    Private Sub PaperSelected_CheckedChanged(sender As Object, e As EventArgs)
        If Not TryCast(ParentForm, DataList).cbGetEfile.Text.Contains("Paper") Then
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "W-3")
        End If
    End Sub

    Private Sub txtOtherEIN_Leave(sender As Object, e As EventArgs) Handles txtOtherEIN.Leave
        ' Reformats whatever was typed when focus leaves the box, so Vm.OtherEin receives the
        ' formatted form.
        txtOtherEIN.Text = StringUtil.GetFormattedTaxId(txtOtherEIN.Text, False)
    End Sub

    Private Sub cbbState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbState.SelectedIndexChanged
        ' Any exception is reported, though the fields may hold a mix of old and new values.
        Try
            ' For the row whose Id equals the selected value, this sets the state ID, reloads Vm's
            ' tax data, refreshes the controls and then fills the four state and local boxes from
            ' that row. The comparison is late-bound.
            If Vm.DtTaxStates IsNot Nothing Then
                For Each dr As DataRow In Vm.DtTaxStates.Rows
                    If dr("Id") = cbbState.SelectedValue Then
                        txtStateId.Text = dr("StateId").ToString()

                        ' A selected value of 0 reloads with an empty state name and ID instead of
                        ' the combo's text.
                        If cbbState.SelectedValue = 0 Then
                            Vm.RetrieveTaxData(_filer, _notEfileFiling, "", "")
                        Else
                            Vm.RetrieveTaxData(_filer, _notEfileFiling, cbbState.Text, txtStateId.Text)
                        End If

                        ' FillTaxData runs before the four assignments below, so the row's state
                        ' and local amounts override whatever it put in those boxes.
                        FillTaxData()

                        ' Any amount that Val reads as 0, such as "0.00" or an empty string, is
                        ' shown as a blank box rather than a zero.
                        txtStateIncome.Text = IIf(Val(Vm.GetNumEmpty(dr("StateTax").ToString())) = 0, "", Vm.GetNumEmpty(dr("StateTax").ToString()))
                        txtStateWages.Text = IIf(Val(Vm.GetNumEmpty(dr("StateWages").ToString())) = 0, "", Vm.GetNumEmpty(dr("StateWages").ToString()))
                        txtLocalWages.Text = IIf(Val(Vm.GetNumEmpty(dr("LocalWages").ToString())) = 0, "", Vm.GetNumEmpty(dr("LocalWages").ToString()))
                        txtLocalIncome.Text = IIf(Val(Vm.GetNumEmpty(dr("LocalTax").ToString())) = 0, "", Vm.GetNumEmpty(dr("LocalTax").ToString()))

                    End If
                Next
            End If

        Catch ex As Exception
            ' The message shows only the exception text, and the loop stops at the failing row.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "W-3")
        End Try
    End Sub

    ' This method prevents the user from entering invalid characters in the phone number field.
    Private Sub txtPhone_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtFaxNum.KeyPress, txtPhoneNum.KeyPress
        ' Check for valid character and block if invalid.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "."c Then
            ' The keyCode for backspace is 8 and for period is 46.
            e.Handled = True
        End If
    End Sub

    ' This method takes the given phone number and applies formatting.
    Private Sub txtPhone_TextChanged(sender As Object, e As System.EventArgs) Handles txtPhoneNum.TextChanged, txtFaxNum.TextChanged
        ' Check which character was last entered and the length of the input string.
        If Not (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then

            ' Enclose the area code in parentheses.
            If sender.text.Length = 1 And sender.text.StartsWith("(") = False Then
                ' The formatter acts only at exact lengths, and only when the last key was not
                ' Backspace (recorded by txtPhone_KeyDown), so deleting does not re-add
                ' punctuation. Typing 1234567890 gives "(1", then "(123) " at length 4, then
                ' "(123) 456-" at length 9, ending as "(123) 456-7890".
                sender.text = "(" & sender.text
                sender.SelectionStart = Len(sender.Text)
            End If

            ' Place a space after the close parenthesis.
            If sender.text.Length = 4 And Len(sender.text) - Len(Replace(sender.text, ") ", "")) = 0 Then
                ' Appends ") " only when the text holds none yet, and moves the caret to the end
                ' so typing continues after it.
                sender.text = sender.text & ") "
                sender.SelectionStart = Len(sender.Text)
            End If

            ' Insert a dash after the first three digits of the number.
            If sender.text.Length = 9 And Len(sender.text) - Len(Replace(sender.text(), "-", "")) = 0 Then
                ' The dash appears only through this step, since the key filter blocks a typed
                ' "-".
                sender.text = sender.text & "-"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    ' This handles the special condition where the user hits the backspace key during editing of the number.

    Private Sub txtPhone_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPhoneNum.KeyDown, txtFaxNum.KeyDown
        ' Capture the key code of the key pressed.
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' Because this runs on Click, the first click under Paper only unlocks the boxes and typing
    ''' follows.
    ''' </summary>
    Private Sub ReadOnly_Click(sender As Object, e As EventArgs)

        Dim dl As DataList = TryCast(ParentForm, DataList)
        Dim newPart As String = "The 'Paper' filing method must be selected"
        Dim specificDesc As String = " in order to edit this field."
        Dim EmpCodSalesOnlyAndCode = " and Third-party Sick pay must be checked"


        If dl.cbGetEfile.Text.Contains("Paper") = False Then
            ' The late-bound name check gives the sick-pay income box a longer message that also
            ' mentions the checkbox.
            If sender.name = "txtIncomeBySickPay" Then
                MsgBox(newPart & EmpCodSalesOnlyAndCode & specificDesc, MsgBoxStyle.Exclamation, "W-3")
            Else
                MsgBox(newPart & specificDesc, MsgBoxStyle.Exclamation, "W-3")
            End If


            ' All eight boxes are locked together, whichever one was clicked.
            txtContactPerson.ReadOnly = True
            txtPhoneNum.ReadOnly = True
            txtFaxNum.ReadOnly = True
            txtEmail.ReadOnly = True

            txtOtherEIN.ReadOnly = True
            txtEstablishmentNumber.ReadOnly = True
            txtControlNumber.ReadOnly = True
            txtIncomeBySickPay.ReadOnly = True

            ' The form is marked unchanged when editing is refused.
            Bchange = False
        Else
            ' Under Paper, every box is both unlocked and enabled, because an earlier lock may
            ' have left either state set.
            txtContactPerson.ReadOnly = False
            txtPhoneNum.ReadOnly = False
            txtFaxNum.ReadOnly = False
            txtEmail.ReadOnly = False

            txtOtherEIN.ReadOnly = False
            txtEstablishmentNumber.ReadOnly = False
            txtControlNumber.ReadOnly = False
            txtIncomeBySickPay.ReadOnly = False

            txtContactPerson.Enabled = True
            txtPhoneNum.Enabled = True
            txtFaxNum.Enabled = True
            txtEmail.Enabled = True

            txtOtherEIN.Enabled = True
            txtEstablishmentNumber.Enabled = True
            txtControlNumber.Enabled = True
            txtIncomeBySickPay.Enabled = True
        End If

    End Sub

    Private Sub txtControlNumber_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged
    End Sub

    Private Sub txtEstablishmentNumber_TextChanged(sender As Object, e As EventArgs) Handles _
        txtEstablishmentNumber.TextChanged
    End Sub

#End Region
#End Region

End Class
