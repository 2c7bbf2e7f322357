' Holds the payer-loading, checkbox, state-ID, payment-date and delete/void logic of the 1099-R
' user control. FillPayerData copies the first row of BaseIrsFormVm.DtFiler into the current
' recipient's parent filer view model and mirrors it into the payer text boxes. The state handlers
' look up each typed state code for _payerId through StateCodeVm, then fill in or check the
' matching state ID. Checking chkIsVoid goes through CanDelete. CanDelete uses the form's
' corrected, printed and e-filed status to delete, switch to a correction or back out, and sets
' IsDeleted on the parent DataList.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Ruc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds any missing view-model objects (recipient, filer, address, phone) on demand, so
    ''' existing instances are reused and their fields overwritten rather than replaced. Only row 0
    ''' of DtFiler is read. With no filer rows, the only effect is that CurrRecipientVm is
    ''' guaranteed to exist.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' The stored TaxId goes through DataEncryption.Decrypt before it reaches the view
            ' model, so txtFederalNum shows the decrypted value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a single space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " &
                                Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 =
                    BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 =
            BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)(
                    "AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City =
                BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince =
                BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode =
                BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim countryName As String
            ' UCase makes the check case-insensitive, so "us" and "US" both suppress the country
            ' name.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) = "US" Then
                countryName = ""
            Else
                countryName = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            End If
            ' US example: "Austin", "TX", "78701" gives "Austin, TX 78701". Non-US example:
            ' "Toronto", "ON", "M5V 1A1" with code "CA" gives "Toronto, ON , <country name>, M5V
            ' 1A1", using whatever GetCountry returns.
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " &
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & _
                                               " " & countryName &
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then _
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number =
                BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' ContactPerson and Id are kept only on the view model; no text box shows them.
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson =
                BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' CInt on the text throws if the filerId column does not hold integer text.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient boxes. Payer boxes, tax amounts and the view model are left as
    ''' they are.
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

    ''' <summary>
    ''' Together with the handler below, this keeps the "not determined" and "total distribution"
    ''' boxes mutually exclusive. Checking one unchecks the other, while unchecking one leaves the
    ''' other untouched.
    ''' </summary>
    Private Sub IrsForm1099rUC_Deterclick(sender As Object, e As EventArgs) Handles chkIsNotDetermined.Click
        If chkIsNotDetermined.CheckState = CheckState.Checked Then
            chkIsNotDetermined.CheckState = CheckState.Checked
            chkIsTotalDistribution.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub IrsForm1099rUC_Distclick(sender As Object, e As EventArgs) Handles chkIsTotalDistribution.Click
        If chkIsTotalDistribution.CheckState = CheckState.Checked Then
            chkIsTotalDistribution.CheckState = CheckState.Checked
            chkIsNotDetermined.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' When CanDelete refuses, it has already unchecked chkIsVoid. That raises this event again
    ''' with Checked False, so the inner block is skipped and the handler does not loop.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the state ID on every key release whenever the typed code matches a state for this
    ''' payer. A non-matching code leaves the current ID in place.
    ''' </summary>
    Private Sub txtState1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState1.KeyUp
        Dim stateCode As New StateCodeVm()
        If stateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            txtStateIdNo1.Text =
                stateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    Private Sub txtState2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState2.KeyUp
        Dim stateCode As New StateCodeVm()
        If stateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
            txtStateIdNo2.Text =
                stateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    ''' <summary>
    ''' Checking the box resets the tax data for a correction and shows the correction notice
    ''' modally. Unchecking reloads the saved tax data, but only when a TransId exists, i.e. the
    ''' record has been loaded from a transaction.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim CorrectionMessage As New CorrectMessage
            CorrectionMessage.ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If

            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' On leaving the state box, a blank state clears its ID. An unknown state clears both boxes
    ''' and opens the StateId form modally for this payer and federal number.
    ''' </summary>
    Private Sub txtState1_Leave(sender As Object, e As EventArgs) Handles txtState1.Leave
        If txtState1.Text.Trim() = "" Then
            txtStateIdNo1.Text = String.Empty
            Return
        End If

        Dim stateCode As New StateCodeVm()
        If stateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information,
                   "State ID List")
            txtState1.Text = ""
            txtStateIdNo1.Text = ""
            Dim StateId As New StateId(_payerId, txtFederalNum.Text)
            StateId.ShowDialog(Me)
        End If
        ' The ID is filled only while the ID box is blank, so an ID the user typed is not
        ' overwritten here; the ID box's own Leave handler checks it instead.
        If stateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 AndAlso
           txtStateIdNo1.Text.Trim() = "" Then
            txtStateIdNo1.Text =
                stateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    ''' <summary>
    ''' Only warns when a non-blank ID differs from the stored ID for the entered state. The typed
    ''' value is not changed, and a blank ID raises no warning.
    ''' </summary>
    Private Sub txtStateIdNo1_Leave(sender As Object, e As EventArgs) Handles txtStateIdNo1.Leave
        Dim stateCode As New StateCodeVm()
        If stateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 AndAlso
            (txtStateIdNo1.Text.Trim() <> "" And
            txtStateIdNo1.Text.Trim() <>
            stateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()) Then
            MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as txtState1_Leave, applied to the second state and state ID pair.
    ''' </summary>
    Private Sub txtState2_Leave(sender As Object, e As EventArgs) Handles txtState2.Leave
        If txtState2.Text.Trim() = "" Then
            txtStateIdNo2.Text = String.Empty
            Return
        End If

        Dim stateCode As New StateCodeVm()
        If stateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information,
                   "State ID List")
            txtState2.Text = ""
            txtStateIdNo2.Text = ""
            Dim StateId As New StateId(_payerId, txtFederalNum.Text)
            StateId.ShowDialog(Me)
        End If

        If stateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 AndAlso
            txtStateIdNo2.Text.Trim() = "" Then
            txtStateIdNo2.Text =
                stateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    ''' <summary>
    ''' Skips the check when no second state is entered, then warns on a mismatched ID as
    ''' txtStateIdNo1_Leave does.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateIdNo2.Leave
        If txtState2.Text = String.Empty Then
            Return
        End If

        Dim stateCode As New StateCodeVm()
        If stateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 AndAlso
            (txtStateIdNo2.Text.Trim() <> "" And
            txtStateIdNo2.Text.Trim() <>
            stateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()) Then
            MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub

    ''' <summary>
    ''' Strips leading and trailing spaces once focus leaves, so stored account numbers carry no
    ''' padding.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If
    End Sub

    ''' <summary>
    ''' Auto-inserts the date slashes while typing. For example, "12" becomes "12/" and "12/31"
    ''' becomes "12/31/", counting digits with slashes removed, and the caret moves to the end. A
    ''' Backspace recorded by KeyDown skips this, so the user can delete a slash without it being
    ''' re-added.
    ''' </summary>
    Private Sub dtpPaymentDate_TextChanged(sender As Object, e As System.EventArgs) _
        Handles dtpPaymentDate.TextChanged
        If Not _changeCode = Keys.Back And String.IsNullOrEmpty(sender.text) = False Then
            dtpPaymentDate.ForeColor = Color.Black
            If Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4 Then
                ' This parses as (last character = "/") = False, so a slash is appended only when
                ' the text does not already end in one.
                If sender.text.Substring(sender.text.Length - 1) = "/" = False Then
                    sender.Text = sender.Text + "/"
                    sender.SelectionStart = Len(sender.Text)
                End If
            End If
        End If
    End Sub

    Private Sub dtpPaymentDate_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) _
        Handles dtpPaymentDate.KeyDown
        ' KeyDown fires before TextChanged, so the TextChanged handler sees the key that caused
        ' the current edit.
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' Clears the "MM/DD/YYYY" placeholder on first click. In both branches the text colour is set
    ''' to black so entered dates show in normal colour.
    ''' </summary>
    Private Sub dtpPaymentDate_Click(sender As Object, e As EventArgs) Handles dtpPaymentDate.Click
        If dtpPaymentDate.Text = "MM/DD/YYYY" Then
            dtpPaymentDate.Text = ""
            dtpPaymentDate.ForeColor = Color.Black
        Else
            dtpPaymentDate.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' The result is held in the function-name variable. A corrected form is refused outright.
    ''' Otherwise, printed status is checked before e-filed status, so a form that is both printed
    ''' and e-filed gets the printed-form dialog. Every refusal unchecks chkIsVoid and sets
    ''' IsDeleted False on the parent DataList.
    ''' </summary>
    Public Function CanDelete() As Boolean
        Dim datalist As DataList = TryCast(Me.ParentForm, DataList)
        CanDelete = True

        If chkIsCorrected.Checked = True Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical,
                   EnumUtil.GetEnumDescription(datalist.SelectedIrsForm))
            chkIsVoid.CheckState = CheckState.Unchecked
            CanDelete = False
            datalist.IsDeleted = False
        End If

        If CanDelete = True Then
            ' IsPrinted1099R returns text, so printed status counts only when it equals "True"
            ' exactly.
            If Vm.IsPrinted1099R(EnumUtil.GetEnumDescription(datalist.SelectedIrsForm)) = "True" Then
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(datalist.SelectedIrsForm),
                                                  MyMsg.FlagType.Question, MyMsg.DefaultButton.DefaultButton3,
                                                  0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                ' A No result deletes the form and marks the list deleted. A Yes result turns the
                ' void into a correction: it checks chkIsCorrected, resets the tax data and shows
                ' the correction notice. Any other result cancels.
                Select Case StringUtil.RetVar
                    Case MsgBoxResult.No
                        CanDelete = True
                        Delete()
                        datalist.IsDeleted = True


                    Case MsgBoxResult.Yes
                        chkIsVoid.CheckState = CheckState.Unchecked
                        CanDelete = False
                        datalist.IsDeleted = False
                        chkIsCorrected.Checked = True
                        ResetTaxDataForCorrection()
                        Dim CorrectionMessage As New CorrectMessage
                        CorrectionMessage.ShowDialog(Me)

                    Case Else

                        chkIsVoid.CheckState = CheckState.Unchecked
                        CanDelete = False
                        datalist.IsDeleted = False

                End Select
            ElseIf Vm.IsEfiled1099R(EnumUtil.GetEnumDescription(datalist.SelectedIrsForm)) = "True" Then
                MsgBox(BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical,
                       EnumUtil.GetEnumDescription(datalist.SelectedIrsForm))
                chkIsVoid.CheckState = CheckState.Unchecked
                CanDelete = False
                datalist.IsDeleted = False
            Else
                ' A form that is neither printed nor e-filed gets a two-button dialog, where a No
                ' result deletes and anything else cancels.
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(datalist.SelectedIrsForm),
                                                  MyMsg.FlagType.Question, MyMsg.DefaultButton.DefaultButton2,
                                                  0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                Select Case StringUtil.RetVar

                    Case MsgBoxResult.No
                        CanDelete = True
                        Delete()
                    Case Else
                        chkIsVoid.CheckState = CheckState.Unchecked
                        CanDelete = False
                        datalist.IsDeleted = False

                End Select
            End If
        End If
    End Function

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged
    End Sub

End Class
