' Fills a form user control from the first row of two data tables held on BaseIrsFormVm and clears
' it again. DtFiler supplies the payer block, and DtTax supplies the recipient block, the flags
' and the amounts. FillData copies the payer and recipient identity and addresses into
' Vm.CurrRecipientVm as it writes each text box. FillTaxData loads the flags and the amounts,
' passing each amount through GetNumEmpty for display. The reset routines empty the same controls,
' and the TextChanged and CheckedChanged handlers raise bChange to mark unsaved edits, which
' ResetWithoutRecipient lowers again. The amount boxes filter keystrokes as they are typed and
' reformat their text when focus leaves.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.TelemetryWrapper

Partial Public Class IrsForm1099PatrUc
    Inherits UserControl

#Region "Methods"
    ''' <summary>
    ''' Only row 0 of each table is read. Each block is skipped when its table is empty, which
    ''' leaves the earlier box values in place. The year box is set either way.
    ''' </summary>
    Private Sub FillData()
        ' Creating the recipient view model first lets every later assignment in both blocks reach
        ' it without a null check.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' The table holds the tax id encrypted, so it is decrypted before it reaches the view
            ' model and the visible box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString()

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            ' The two name parts are joined with a space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString()
            Dim countryPart As String = ""
            ' UCase makes the test case-insensitive, so "us" also counts as domestic. A code such
            ' as "CA" gives "City, ST, <country name>, 12345", while "US" gives "City, ST 12345".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                countryPart = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                countryPart = " "
            End If
            txtFilerAddressCityStateZip.Text = _
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & _
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & countryPart & _
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString()
        End If

        ' Recipient block: the company name box and both ParentCompany and EntityName2 all come
        ' from the EntityName2 column.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany
            ' Like the payer tax id, the recipient tax id is stored encrypted and shown decrypted.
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
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()

            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()

            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()
            ' Unlike the payer line, a foreign recipient line puts the country after the postal
            ' code: "City, ST, 12345, <country name>".
            If UCase(BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()) <> "US" Then
                Dim countryPart As String = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString() & countryPart
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            End If
            ' Removing " ," tidies a line whose middle part is empty. For example, a foreign line
            ' with no state builds "City, , 12345, X", and this step turns it into "City, 12345,
            ' X".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            ' RecipientId goes onto Vm itself, while the row's Id goes onto the recipient view
            ' model.
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString()
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0).Item("Id").ToString()
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0).Item("Phone").ToString()

            ' ControlId only supplies a default here, so an account number already in the box is
            ' kept.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("ControlId").ToString()
            End If
        End If

        ' Substring(2, 2) keeps the last two digits of a four-digit year, so 2023 gives "23". A
        ' year string shorter than four characters would throw.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)
    End Sub
    ''' <summary>
    ''' Gets formatted Numeric value.
    ''' </summary>
    ''' <param name="dbDataNum">The value</param>
    ''' <returns>empty string it value is empty or nothing , value otherwise</returns>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        ' An empty or whitespace-only value shows as blank instead of "0.00".
        If String.IsNullOrEmpty(dbDataNum.Trim()) Then
            GetNumEmpty = ""
        Else
            ' Commas are stripped before CDec, so text that was already formatted, such as
            ' "1,234,567", converts again and comes back as "1,234,567.00".
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            ' The pattern always gives two decimals and groups thousands, for example 1234.5 gives
            ' "1,234.50" and 0 gives "0.00". Text that CDec cannot convert throws.
            GetNumEmpty = CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If
    End Function
    ''' <summary>
    ''' Resets the from and Tax2023 data
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        ' The control is disabled, so nothing can be edited until it is enabled again elsewhere.
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' bChange is lowered after the clears because emptying the boxes can raise the change
        ' handlers and would otherwise mark the blank form as edited.
        bChange = False
        txtYear.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Reset payer and recipient form data
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        ' Reset Payer
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        ' Reset Recipient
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
    ''' Full reset of the tax section, which also clears the corrected flag, the account number and
    ''' Vm.TransId.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        ' Void stays disabled until FillTaxData loads an existing row and turns it back on.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkIsCoop.CheckState = CheckState.Unchecked
        txtAmtPatronage.Text = String.Empty
        txtAmtNonPatronage.Text = String.Empty
        txtAmtPerUnit.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtNonqualified.Text = String.Empty
        txtAmtRedemption.Text = String.Empty
        txtAmtDomestic.Text = String.Empty
        txtQualifiedPayments.Text = String.Empty
        txtAmtInvestment.Text = String.Empty
        txtAmtWorkCredit.Text = String.Empty
        txtAmtAdjustment.Text = String.Empty
        txtAmtOtherCredits.Text = String.Empty
        txtOtherCredits.Text = String.Empty
        txtAccountNumber.Text = String.Empty
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
        Vm.TransId = String.Empty
    End Sub
    ''' <summary>
    ''' Reset Tax 2023 data
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        ' Unlike ResetTaxData, this keeps chkIsCorrected, the account number and Vm.TransId, so
        ' only the amounts and the other flags are emptied.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkIsCoop.CheckState = CheckState.Unchecked
        txtAmtPatronage.Text = String.Empty
        txtAmtNonPatronage.Text = String.Empty
        txtAmtPerUnit.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtNonqualified.Text = String.Empty
        txtAmtRedemption.Text = String.Empty
        txtAmtDomestic.Text = String.Empty
        txtQualifiedPayments.Text = String.Empty
        txtAmtInvestment.Text = String.Empty
        txtAmtWorkCredit.Text = String.Empty
        txtAmtAdjustment.Text = String.Empty
        txtAmtOtherCredits.Text = String.Empty
        txtOtherCredits.Text = String.Empty
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
    End Sub

#End Region

#Region "Events"

    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The instructions file is found under the application folder in StrFolder and opens in
        ' the desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1099PatrInstruction)
        ' The cursor is put back to the default after the instruction file is opened.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Signals that value changed to a textbox.
    ''' This will be used later to display warning if users switch the form without saving.
    ''' </summary>
    ''' <param name="sender">The Textbox</param>
    ''' <param name="e">Event args</param>
    Private Shadows Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs)
        ' bChange only ever goes up here. It is lowered by ResetWithoutRecipient.
        bChange = True
    End Sub
    ''' <summary>
    ''' Signals that value changed to a checkbox.
    ''' This will be used later to display warning if users switch the form without saving.
    ''' </summary>
    ''' <param name="sender">The Checkbox</param>
    ''' <param name="e">Event args</param>
    Private Shadows Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        bChange = True
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' allow only numbers. Spaces not allowed
        If Not Char.IsNumber(e.KeyChar) AndAlso (Not e.KeyChar = Chr(Keys.Back)) AndAlso Not e.KeyChar = "." Then
            ' Setting Handled drops the keystroke before it reaches the box.
            e.Handled = True
        End If
    End Sub

    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim text As String
        ' DirectCast assumes the handler is attached only to TextBox controls, and any other
        ' sender throws.
        Dim Txt As TextBox = DirectCast(sender, TextBox)
        text = Txt.Text
        ' Setting MaxLength does not shorten text that is already there. The limit of 16 only
        ' applies to later typing.
        Txt.MaxLength = 16
        text = Replace(text, ",", String.Empty)


        ' The state of the corrected check box decides the second argument passed to
        ' ValidationList.FormatNumber, so the same text can format differently on a corrected
        ' form.
        If chkIsCorrected.Checked Then
            Txt.Text = ValidationList.FormatNumber(text, True)
        Else
            Txt.Text = ValidationList.FormatNumber(text, False)
        End If
    End Sub
    ''' <summary>
    ''' Loads the tax flags and the amounts from row 0 of DtTax. CBool needs each flag column to
    ''' hold a value it can convert, and DBNull would throw.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then

            ' Void becomes available only once an existing row is loaded, which matches the reset
            ' routines that disable it.
            chkIsVoid.Enabled = True
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsCorrected")), CheckState.Checked, CheckState.Unchecked)

            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString()
            ' TransId comes from the ClientId column, and ResetTaxData clears it again.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0).Item("ClientId").ToString()
            ' Each amount goes through GetNumEmpty, so empty columns show blank and numeric ones
            ' show with thousands grouping and two decimals.
            txtAmtPatronage.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtPatronage").ToString())
            txtAmtNonPatronage.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtNonPatronage").ToString())
            txtAmtPerUnit.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtPerUnit").ToString())
            txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtFederalTax").ToString())
            txtAmtNonqualified.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtNonqualified").ToString())
            txtAmtRedemption.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtRedemption").ToString())
            txtAmtDomestic.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtDomestic").ToString())
            txtQualifiedPayments.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtQualifiedPayment").ToString())
            txtAmtInvestment.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtInvestment").ToString())
            txtAmtWorkCredit.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtWorkCredit").ToString())
            txtAmtAdjustment.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtAdjustment").ToString())
            txtAmtOtherCredits.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtOtherCredits").ToString())
            txtOtherCredits.Text = StringUtil.GetLeft(BaseIrsFormVm.DtTax.Rows(0).Item("OtherCredits").ToString().Trim(), 15)
            chkIsCoop.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsCoop")), CheckState.Checked, CheckState.Unchecked)
            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            ' This overwrites any ControlId default that FillData put in the box, with the stored
            ' AccountNumber value.
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AccountNumber").ToString()
            chkIsSecondTaxIdNotice.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsSecondTaxIdNoticed")), CheckState.Checked, CheckState.Unchecked)
        End If

        ' Same two-digit year as in FillData, so calling either method sets the year box.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)
    End Sub
#End Region

End Class
