' Drives the 1099-INT entry control's void and delete flow and the behaviour of its payer,
' recipient and state fields. FillPayerData copies the first filer row into the current
' recipient's parent filer view model and into the filer text boxes. Checking the void box runs
' CanDelete, which looks at the corrected checkbox and the view model's printed and e-filed
' checks. It then either refuses, switches the form into correction through
' ResetTaxDataForCorrection and the correction dialog, or calls Delete. Each state box fills its
' ID on KeyUp and validates on Leave, where it may open the StateId form for the payer.
Imports LanraNix.Utilities.EnumUtil
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.Utilities

Partial Public Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Fills Vm.CurrRecipientVm.ParentFilerVm from row 0 of BaseIrsFormVm.dtFiler, creating the
    ''' recipient, filer, address and phone objects only when they are missing. When dtFiler has no
    ''' rows, only the recipient is created and the text boxes keep their contents. ContactPerson
    ''' and Id are stored in the view model but are not shown.
    ''' </summary>
    Private Sub FillPayerData()

        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        If BaseIrsFormVm.dtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' TaxId is decrypted here, so both the view model and txtTaxpayerNo hold the readable
            ' value rather than the stored one.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.dtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.dtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.dtFiler.Rows(0)("EntityName2").ToString()
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a single space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.dtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.dtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.dtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.dtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.dtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.dtFiler.Rows(0)("AddressPostalCode").ToString()

            ' UCase makes the check case-insensitive, so "us" counts as domestic. Only other codes
            ' insert the country name, wrapped in ", " on both sides. For example, "Austin", "TX",
            ' "US", "78701" gives "Austin, TX 78701". A foreign code gives "City, ST , <GetCountry
            ' result>, postal".
            Dim ctry As String
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                ctry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                ctry = ""
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City &
                    ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince &
                    " " & ctry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.dtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.dtFiler.Rows(0)("CompContactName").ToString()
            ' The id is read as text and converted with CType, so a non-numeric filerId value
            ' throws InvalidCastException.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CType(BaseIrsFormVm.dtFiler.Rows(0)("filerId").ToString(), Integer)

        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient text boxes. Payer fields, tax amounts and the view model are left
    ''' unchanged.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFederalNum.Text = String.Empty 'Fed Tax ID
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Only checking the box runs CanDelete; unchecking it does nothing. When deletion is refused,
    ''' the box is forced back to unchecked.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only warns when both the first state and its ID are filled. Focus is not blocked, so the
    ''' user can still type a second state.
    ''' </summary>
    Private Sub txtState2_Enter(sender As Object, e As EventArgs) Handles txtState2.Enter
        If txtState1.Text.Trim() <> "" AndAlso txtStateIDNo1.Text.Trim <> "" Then
            'there is already one second state form, so show  message
            MsgBox(Vm.SecondStateDataMessage, MsgBoxStyle.Critical, "1099-INT")
        End If
    End Sub

    ''' <summary>
    ''' Runs on every key release. When the typed code matches a state ID for this payer, the first
    ''' row's StateID overwrites the ID box; with no match, the ID is left as it is.
    ''' </summary>
    Private Sub txtState1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState1.KeyUp
        Dim stCdVm As New StateCodeVm
        If stCdVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            txtStateIDNo1.Text = stCdVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString().Trim()
        End If
    End Sub

    Private Sub txtState2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState2.KeyUp
        Dim stCdVm As New StateCodeVm
        If stCdVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
            txtStateIDNo2.Text = stCdVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString().Trim()
        End If
    End Sub


    ''' <summary>
    ''' Checking resets the tax data and shows the correction message. Unchecking reloads tax data
    ''' only when Vm.TransID is set, so a form that was never saved keeps what is on screen.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim correctMsg As New CorrectMessage()
            correctMsg.ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransID) Then
                FillTaxData()
            End If
            chkIsCorrected.Checked = False
        End If
    End Sub

    '    if state is empty then state ID field should not be filled even if
    ' State Id has value in the database or state id is chosen from the existing 
    ' list of state ID for the payer
    Private Sub txtState1_Leave(sender As Object, e As EventArgs) Handles txtState1.Leave
        ' Clearing the state also clears its ID, so an ID never stays without a state.
        If txtState1.Text.Trim() = "" Then
            txtStateIDNo1.Text = String.Empty
        Else
            Dim stCdVm As New StateCodeVm
            ' When the payer has no ID for this state, both fields are cleared and the StateId
            ' form opens modally so the user can create one before continuing.
            If stCdVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtState1.Text = ""
                txtStateIDNo1.Text = ""
                Dim stateIdFrm As New StateId(_payerId, txtTaxpayerNo.Text())
                stateIdFrm.ShowDialog(Me)
            End If

            If stCdVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
                ' An ID the user already typed is kept; a mismatch is reported separately by
                ' txtStateIdNo1_Leave.
                If txtStateIDNo1.Text.Trim() = "" Then
                    txtStateIDNo1.Text = stCdVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString().Trim()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Warns, without changing anything, when a non-empty ID differs from the payer's stored ID for
    ''' the state. The non-short-circuit And evaluates both comparisons each time.
    ''' </summary>
    Private Sub txtStateIdNo1_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo1.Leave
        Dim stCdVm As New StateCodeVm
        If stCdVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            If txtStateIDNo1.Text.Trim() <> "" And txtStateIDNo1.Text.Trim <> stCdVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString().Trim() Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same flow as txtState1_Leave, applied to the second state pair.
    ''' </summary>
    Private Sub txtState2_Leave(sender As Object, e As EventArgs) Handles txtState2.Leave
        If txtState2.Text.Trim() = "" Then
            txtStateIDNo2.Text = String.Empty
        Else
            Dim stCdVm As New StateCodeVm

            If stCdVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtState2.Text = ""
                txtStateIDNo2.Text = ""
                Dim stateIdFrm As New StateId(_payerId, txtTaxpayerNo.Text())
                stateIdFrm.ShowDialog(Me)
            End If

            If stCdVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIDNo2.Text.Trim() = "" Then
                    txtStateIDNo2.Text = stCdVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString().Trim()
                End If
            End If
        End If
    End Sub

    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo2.Leave
        ' Unlike the first pair, the check is skipped when the second state box is empty; the
        ' comparison is untrimmed, so a box holding only spaces still runs the lookup.
        If txtState2.Text <> String.Empty Then
            Dim stCdVm As New StateCodeVm
            If stCdVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIDNo2.Text.Trim() <> "" And txtStateIDNo2.Text.Trim <> stCdVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString().Trim() Then
                    MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
                End If

            End If

        End If
    End Sub

    Private Sub txtTaxExemptAndCUSIPNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTaxExemptAndCUSIPNo.KeyPress

    End Sub

    '        Return value denotes whether this can be deleted or not
    Public Function CanDelete() As Boolean
        ' The parent DataList supplies the selected form's description, which is used both as the
        ' message caption and as the key for the printed and e-filed checks. Its IsDeleted flag
        ' reports the outcome back to the parent.
        Dim selectedFormUc As DataList = TryCast(Me.ParentForm, DataList)

        CanDelete = True
        ' A corrected form can never be voided, so this path refuses and skips every later check.
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, GetEnumDescription(selectedFormUc.SelectedIrsForm))
            chkIsVoid.CheckState = CheckState.Unchecked
            CanDelete = False
            selectedFormUc.IsDeleted = False
        End If
        If CanDelete Then
            ' The printed and e-filed checks return strings, so they are compared with the literal
            ' "True".
            If Vm.IsPrinted1099Int(GetEnumDescription(selectedFormUc.SelectedIrsForm)) = "True" Then
                ' Printed forms get three choices: Correct Form, Delete Form and Cancel, with the
                ' third button as the default.
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm,
                    GetEnumDescription(selectedFormUc.SelectedIrsForm),
                    MyMsg.FlagType.vbQuestion,
                    MyMsg.DefaultButton.vbDefaultButton3,
                    0,
                    0,
                    "Correct Form",
                    "Delete Form",
                    "Cancel",
                    Nothing,
                    0)

                ' MsgBoxResult.No is handled as Delete Form and Yes as Correct Form; any other
                ' result is treated as Cancel.
                If StringUtil.RetVar = MsgBoxResult.No Then
                    CanDelete = True
                    ' The form gets deleted at this point and its data gets cleared 
                    Delete()
                    selectedFormUc.IsDeleted = True
                ElseIf StringUtil.RetVar = MsgBoxResult.Yes Then
                    chkIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    selectedFormUc.IsDeleted = False

                    ' Setting Checked from code does not raise the Click event, so the reset and
                    ' the correction dialog that chkIsCorrected_Click would run are called
                    ' directly here.
                    chkIsCorrected.Checked = True

                    ResetTaxDataForCorrection()

                    Dim correctMsg As New CorrectMessage()
                    correctMsg.ShowDialog(Me)
                Else
                    chkIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    selectedFormUc.IsDeleted = False
                End If
            Else
                ' E-filed forms are refused outright, without offering a choice.
                If Vm.IsEfiled1099Int(GetEnumDescription(selectedFormUc.SelectedIrsForm)) = "True" Then
                    MsgBox(BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical, GetEnumDescription(selectedFormUc.SelectedIrsForm))
                    chkIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    selectedFormUc.IsDeleted = False
                Else
                    ' Unprinted, non-e-filed forms get two choices, Cancel and Delete Form, with
                    ' Delete Form as the default.
                    StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm,
                    GetEnumDescription(selectedFormUc.SelectedIrsForm),
                    MyMsg.FlagType.vbQuestion,
                    MyMsg.DefaultButton.vbDefaultButton2,
                    0,
                    0,
                    "Cancel",
                    "Delete Form",
                    Nothing,
                    Nothing,
                    0)

                    If StringUtil.RetVar = MsgBoxResult.No Then
                        CanDelete = True
                        ' The form gets deleted at this point and its data gets cleared 
                        Delete()
                    Else
                        chkIsVoid.CheckState = CheckState.Unchecked
                        CanDelete = False
                        selectedFormUc.IsDeleted = False
                    End If

                End If
            End If
        End If
        ' The result has been accumulated in the function-name variable CanDelete on every branch.
        ' It is True only when the user chose Delete Form.
        Return CanDelete
    End Function

    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        ' Leading and trailing spaces are removed from the account number once focus leaves the
        ' box; an empty box is left as it is.
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If
    End Sub

End Class
