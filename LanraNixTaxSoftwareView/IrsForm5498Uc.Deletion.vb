' Event handlers and helpers behind the Form 5498 entry control. They copy the filer's record from
' the first row of BaseIrsFormVm.DtFiler into the current recipient's view model and into the
' payer text boxes. They also limit and tidy what is typed into the code, year, date and account
' fields, and run the void flow. Each code box shows its hint control while focused and hides it
' on leave, where a two-character entry is rearranged by ExcelUtil. Checking the void box runs
' CanDelete, which expects the control to sit on a DataList form, asks the user what to do, and
' either deletes the record or switches the form into correction mode.
Imports System.Text.RegularExpressions
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Resources
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.Utilities.WinForms
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel.Validations

Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Copies the filer from the first row of BaseIrsFormVm.DtFiler into
    ''' Vm.CurrRecipientVm.ParentFilerVm and shows it in the payer boxes; later rows are ignored.
    ''' The recipient, filer, address and phone objects are created on demand so each assignment has
    ''' a target. With no rows, only the recipient object may be created and the payer boxes keep
    ''' their current text.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If

            ' The tax id is stored encrypted in the table and is decrypted before it reaches the
            ' view model and txtTaxpayerNo.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString
            Dim strCountryname As String
            ' UCase makes the check case-insensitive, so "us" also counts as domestic. For a
            ' foreign code, the country name from Vm.GetCountry goes between state and postal
            ' code, giving "City, State, Country, Postal". For US the result is, for example,
            ' "Austin, TX 78701".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                strCountryname = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                strCountryname = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & strCountryname & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            ' The filer id is kept on the view model but not displayed.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString
        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient name, federal number and address boxes; payer boxes and view-model
    ''' values are left as they are.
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
    End Sub
    ''' <summary>
    ''' Only the checking direction is vetted. CanDelete may reset the box to unchecked, which
    ''' raises this event again with Checked false, so the call does not repeat.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub
    ''' <summary>
    ''' Click and Enter both show the insRepayments hint so it appears whether focus arrives by
    ''' mouse or keyboard; Leave hides it.
    ''' </summary>
    Private Sub txtCodeRepayments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeRepayments.Click
        insRepayments.Visible = True
    End Sub

    Private Sub txtCodeRepayments_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeRepayments.Enter

        insRepayments.Visible = True

    End Sub
    Private Sub txtCodeRepayments_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeRepayments.Leave
        If Not String.IsNullOrEmpty(txtCodeRepayments.Text) Then
            Dim strValue As String
            strValue = txtCodeRepayments.Text
            ' Only a two-character entry is passed to ExcelUtil.ArrangeCode14Of5498 for
            ' rearranging; shorter or longer text is left untouched.
            If strValue.Length = 2 Then
                txtCodeRepayments.Text = ExcelUtil.ArrangeCode14Of5498(strValue)
            End If
        End If
        insRepayments.Visible = False

    End Sub
    Private Sub txtCodeAsset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeAsset.Click

        insAsset.Visible = True
    End Sub

    Private Sub txtCodeAsset_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeAsset.Enter

        insAsset.Visible = True
    End Sub

    Private Sub txtCodeAsset_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodeAsset.Leave

        insAsset.Visible = False
    End Sub
    Private Sub txtCodeRepayments_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodeRepayments.KeyPress
        ' Inside a character class \b means backspace, so the accepted keys are a, b, d, q and r
        ' in either case plus backspace; every other key is swallowed by setting Handled.
        Dim reg = New Regex("[abdqr]|[ABDQR\b]")
        e.Handled = Not reg.IsMatch(e.KeyChar)
    End Sub
    Private Sub txtCodeAsset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodeAsset.KeyPress
        ' Accepts a to h in either case, plus backspace.
        Dim reg = New Regex("[abcdefgh]|[ABCDEFGH\b]")
        e.Handled = Not reg.IsMatch(e.KeyChar)
    End Sub
    Private Sub txtYearPostponed_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtYearPostponed.KeyPress
        ' Only digits and backspace reach the year box.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtYearPostponed_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYearPostponed.Leave

    End Sub

    Private Sub txtAccountNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            ' Strips leading and trailing whitespace once the user leaves the field.
            txtAccountNumber.Text = txtAccountNumber.Text.Trim
        End If
    End Sub

    ''' <summary>
    ''' Checking the box clears the tax data for a correction. Unchecking reloads the stored tax
    ''' data only when Vm.TransId is set, then forces the box back to unchecked (0 is
    ''' CheckState.Unchecked).
    ''' </summary>
    Private Sub chkIsCorrected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = 0
        End If
    End Sub
    Private Sub txtCodePostponed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodePostponed.Click
        insPostponed.Visible = True
    End Sub

    Private Sub txtCodePostponed_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodePostponed.Enter

        insPostponed.Visible = True
    End Sub

    Private Sub txtCodePostponed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodePostponed.KeyPress
        ' Lets through lowercase c, d, e, f, l, p, o, s and hyphen, uppercase C, D, E, F, P, O and
        ' S, digits, and backspace.
        Dim reg = New Regex("[cdeflpos-]|[CDEFPOS]|[0-9\b]")
        e.Handled = Not reg.IsMatch(e.KeyChar)
    End Sub

    Private Sub txtCodePostponed_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodePostponed.Leave
        If Not String.IsNullOrEmpty(txtCodePostponed.Text) Then
            Dim strValue As String
            strValue = txtCodePostponed.Text
            ' As with the repayment code, only a two-character value is rearranged, here by
            ' ArrangeCode13Of5498, before the insPostponed hint is hidden.
            If strValue.Length = 2 Then
                txtCodePostponed.Text = ExcelUtil.ArrangeCode13Of5498(strValue)
            End If
        End If
        insPostponed.Visible = False
    End Sub

    Private Sub dptDateRMD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dptDateRMD.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Decides whether the record may be voided and returns True only when the user chooses to
    ''' delete. A corrected form is refused outright. Otherwise the prompt depends on whether
    ''' Vm.IsPrinted5498 reports the form as printed: printed forms offer Correct Form, Delete Form
    ''' or Cancel, and unprinted ones offer Cancel or Delete Form. Every refusal resets chkIsVoid
    ''' and sets the parent DataList's IsDeleted to False.
    ''' </summary>
    Public Function CanDelete() As Boolean

        Dim ret As Boolean
        Dim dataListForm As DataList
        ' The parent form's SelectedIrsForm supplies the dialog titles, and its IsDeleted flag
        ' carries the outcome back.
        dataListForm = TryCast(Me.ParentForm, DataList)
        ret = True
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(dataListForm.SelectedIrsForm))
            chkIsVoid.CheckState = 0
            ret = False
            dataListForm.IsDeleted = False
        End If

        If ret Then

            ' IsPrinted5498 returns a string, so it is compared with the text "True".
            If Vm.IsPrinted5498(EnumUtil.GetEnumDescription(dataListForm.SelectedIrsForm)) = "True" Then
                StringUtil.RetVar = MyMsg.XMsgBox(ViewModel.BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(dataListForm.SelectedIrsForm), MyMsg.FlagType.vbInformation, MyMsg.DefaultButton.Button3, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                ' The code treats vbNo as the Delete Form button and vbYes as Correct Form; any
                ' other result is handled as Cancel.
                If StringUtil.RetVar = vbNo Then
                    ret = True
                    Delete()
                    dataListForm.IsDeleted = True
                ElseIf StringUtil.RetVar = vbYes Then
                    chkIsVoid.CheckState = 0
                    ret = False
                    dataListForm.IsDeleted = False
                    ' ResetTaxDataForCorrection is called directly here rather than left to
                    ' chkIsCorrected's Click handler, which responds to user clicks, and the
                    ' correction notice is then shown modally over this control.
                    chkIsCorrected.Checked = True
                    ResetTaxDataForCorrection()
                    Dim notice As New CorrectMessage
                    notice.ShowDialog((Me))
                Else
                    chkIsVoid.CheckState = 0
                    ret = False
                    dataListForm.IsDeleted = False
                End If
            Else
                StringUtil.RetVar = MyMsg.XMsgBox(ViewModel.BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(dataListForm.SelectedIrsForm), MyMsg.FlagType.vbInformation, MyMsg.DefaultButton.Button2, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                ' In this two-button dialog vbNo again stands for Delete Form; any other result,
                ' including closing the dialog, counts as Cancel.
                If StringUtil.RetVar = vbNo Then
                    ret = True
                    Delete()
                Else
                    chkIsVoid.CheckState = 0
                    ret = False
                    dataListForm.IsDeleted = False
                End If
            End If
        End If
        Return ret
    End Function


    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub
End Class
