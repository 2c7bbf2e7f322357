' Fills the dividend form's controls from the first row of the filer table and the first row of
' the tax table. Each value is first copied into the current recipient view model, creating that
' model and its nested filer, address and phone objects when they are missing, and then shown in a
' text box. The reset routines clear the payer, recipient and amount controls, and a narrower
' variant for corrections keeps the account number, the corrected flag and the transaction id. The
' change handlers raise BChange to mark unsaved edits, and the leave handler strips commas from an
' amount and reformats it according to whether the form is marked corrected.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099DivUc
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

    ''' <summary>
    ''' Recipient name and taxpayer number boxes are public and raise events; FillData and
    ''' ResetPayerAndRecipientData write to them.
    ''' </summary>
    Public WithEvents txtRecipientNameSuffix As TextBox
    Public WithEvents txtRecipientNameFirst As TextBox
    Public WithEvents txtRecipientNameMiddleInitial As TextBox
    Public WithEvents txtTaxpayerNo As TextBox

#End Region

#Region "Fill data"

    ''' <summary>
    ''' Show the saved data in Form1099DIV form.
    ''' </summary>
    Private Sub FillData()
        ' A recipient model is created when none exists, so the property assignments below never
        ' start from Nothing.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        ' This If block is to populate the filer data.
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            'We are populating the current recepient view model's parent filer.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If

            'We are saving the filer information in current recipient view model's parent filer.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString()
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two entity names are joined with one space, so an empty second name leaves a
            ' trailing space in the displayed filer name.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString()

            ' The country segment depends on the country code, compared case-insensitively. For a
            ' US filer, "Austin", "TX" and "78701" become "Austin, TX 78701". For any other code
            ' it becomes "City, Prov, <country name>, Postal", with the name taken from
            ' Vm.GetCountry.
            Dim countryPart As String
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                countryPart = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                countryPart = " "
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " &
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & countryPart & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString()
            ' CInt throws if the filerId column is empty or not numeric, and the rest of FillData
            ' is then skipped.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString())
        End If

        ' The recipient block uses only the first tax row. Its values overwrite the recipient
        ' model and the recipient text boxes.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' ParentCompany and EntityName2 both come from the EntityName2 column, and the company
            ' box shows that value.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            ' The recipient's tax id is decrypted in the same way as the filer's before it is
            ' stored and displayed.
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0).Item("TaxId").ToString())
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId

            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()
            Dim countryPart As String
            ' For non-US recipients the country name is placed at the end, after the postal code,
            ' as in "City, Prov, Postal, <country name>". This differs from the filer line, where
            ' the country sits before the postal code. The city is trimmed here, but the state and
            ' postal code are not.
            If UCase(BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()) <> "US" Then
                countryPart = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString() & countryPart
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            End If
            ' Removing " ," tidies a gap left by an empty field. For example, with an empty state,
            ' "Reno, , 89501" becomes "Reno, 89501".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            ' Both ids are parsed with CInt, so a blank or non-numeric RecipientId or Id column
            ' throws here.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString())
            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("Id").ToString())
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0).Item("Phone").ToString()

            ' This If block is to populate the recipient state number.
            Dim stateRows As DataTable = (New StateCodeVm).GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString().Trim(),
                                                                    CInt(BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString()))
            ' The recipient's state code and the filer id are used to look up the filer's state
            ' registration. State 1 and its id are prefilled only when the State 1 box is still
            ' empty, a matching state row exists, and the recipient's country is US. A state the
            ' user already typed is therefore kept.
            If txtState1.Text.Trim() = "" AndAlso stateRows.Rows.Count > 0 AndAlso
                BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString.ToUpper().Trim() = "US" Then
                txtState1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString.ToUpper.Trim
                txtStateIDNo1.Text = stateRows.Rows(0).Item("StateID").ToString.Trim
            End If

            ' The account number defaults to the tax row's ControlId only when the box is empty,
            ' so an entered value survives a refill.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("ControlId").ToString()
            End If
        End If

        ' Only the last two digits of the software tax year are shown. This assumes the year's
        ' string has at least four characters, or Substring throws.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString.Substring(2, 2)
    End Sub

#End Region

#Region "Reset User Control"

    ''' <summary>
    ''' Reset the Form1099DIV for new form. All values will get reset. 
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        ' Disabling the user control blocks editing of every child control after a reset.
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' BChange is cleared after both reset calls, so any change flag raised while the controls
        ' were being emptied does not count as an unsaved edit.
        BChange = False
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Reset the controls which are from recipient table
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        ' Only the displayed text is cleared here; the recipient and filer view models keep their
        ' values.
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Reset the controls which has data from tax table
    ''' </summary>
    Private Sub ResetTaxData()
        ' A full reset also clears the corrected flag, the account number and the view model's
        ' transaction id, which the correction reset below leaves alone.
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        txtAmtTotalDividends.Text = String.Empty
        txtAmtQualifiedDividends.Text = String.Empty
        txtAmtTotalCapital.Text = String.Empty
        txtAmtSec1250Gain.Text = String.Empty
        txtAmtSec1202Gain.Text = String.Empty
        txtAmtCollectibles.Text = String.Empty
        txt897Ordinary.Text = String.Empty
        txt897Capital.Text = String.Empty
        txtAmtForeignTax.Text = String.Empty
        txtAmtNonDividend.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtSection199A.Text = String.Empty
        txtAmtExpenses.Text = String.Empty
        txtAmtForeignTax.Text = String.Empty
        txtCountryPossession.Text = String.Empty
        txtAmtCashLiquidation.Text = String.Empty
        txtAmtNonCashLiquidation.Text = String.Empty
        txtAmtExemptInterest.Text = String.Empty
        txtAmtBondInterest.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Controls which can be reset in value form. Other controls will need reset
    ''' with original data. (not to modify)
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        ' The correction reset clears the void flag and every amount and state box, but it keeps
        ' chkIsCorrected, txtAccountNumber and Vm.TransId. The form can then be refilled as a
        ' correction of the same record.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAmtTotalDividends.Text = String.Empty
        txtAmtQualifiedDividends.Text = String.Empty
        txtAmtTotalCapital.Text = String.Empty
        txtAmtSec1250Gain.Text = String.Empty
        txtAmtSec1202Gain.Text = String.Empty
        txtAmtCollectibles.Text = String.Empty
        txt897Ordinary.Text = String.Empty
        txt897Capital.Text = String.Empty
        txtAmtForeignTax.Text = String.Empty
        txtAmtNonDividend.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtSection199A.Text = String.Empty
        txtAmtExpenses.Text = String.Empty
        txtAmtForeignTax.Text = String.Empty
        txtCountryPossession.Text = String.Empty
        txtAmtCashLiquidation.Text = String.Empty
        txtAmtNonCashLiquidation.Text = String.Empty
        txtAmtExemptInterest.Text = String.Empty
        txtAmtBondInterest.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
    End Sub

#End Region

#Region "Open Instruction PDF"

    ''' <summary>
    ''' Handle the clicks of instruction link.
    ''' </summary>
    Private Sub lbInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstruction.Click
        ' The instruction file opens with the desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1099DivInstruction)
        ' The cursor is set back to the default after the instruction file has been opened.
        Cursor = Cursors.Default
    End Sub

#End Region

#Region "Control Changed Event"

    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Any text edit marks the form as changed; ResetWithoutRecipient clears this flag again.
        BChange = True
    End Sub

    ''' <summary>
    ''' Checking or unchecking a box marks the form as changed, in the same way as a text edit.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' When focus leaves an amount box, its text is reformatted. The sender must be a TextBox, or
    ''' CType throws.
    ''' </summary>
    Private Sub AmtBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim bamt As String
        Dim btextBox As TextBox = CType(sender, TextBox)
        bamt = btextBox.Text
        ' MaxLength is set to 16 on every leave, so it applies to later typing in that box.
        btextBox.MaxLength = 16
        ' Thousands separators are removed before formatting, so "1,234.50" reaches the formatter
        ' as "1234.50".
        bamt = Replace(bamt, ",", String.Empty)

        ' The formatter's second argument is True only while the form is marked corrected, and
        ' False otherwise.
        If chkIsCorrected.Checked Then
            btextBox.Text = ValidationList.FormatNumber(bamt, True)
            Exit Sub
        End If
        btextBox.Text = ValidationList.FormatNumber(bamt, False)
    End Sub

#End Region

End Class
