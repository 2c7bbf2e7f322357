' Copies the first row of the filer table and the first row of the tax table into the current
' recipient's view model and the form's text boxes, decrypting tax IDs and building the city,
' state and postal lines along the way. The reset methods clear those text boxes and the tax entry
' controls; ResetWithoutRecipient also disables the control and clears the BChange flag. The text
' and check handlers set BChange whenever the user edits something. AmtBox_Leave reformats an
' amount box when focus leaves it, and GetNumEmpty formats a stored number for display.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' To populate Filer's and Recipient's data.
    ''' </summary>
    Private Sub FillData()
        ' Create the recipient view model first, because every assignment below reaches through
        ' CurrRecipientVm.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        ' Load main Filer data
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            ' An existing filer view model is reused and its fields are overwritten; a new one is
            ' created only when none is attached.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The tax ID is stored encrypted in the table, so it is decrypted before it reaches
            ' the view model and the text box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space, for example "Name1 ".
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2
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
            Dim strCountry As String
            ' UCase makes the test case-insensitive, so "us" and "Us" also count as domestic.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) = "US" Then
                strCountry = " "
            Else
                strCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            End If
            ' Domestic example: "Springfield", "IL", "62701" gives "Springfield, IL 62701". For
            ' other countries the country name goes between the state and the postal code, giving
            ' "City, Prov, CountryName, Postal".
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + strCountry + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            ' CType from text to Integer throws InvalidCastException if filerId is empty or not
            ' numeric.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CType(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString, Integer)

        End If

        ' The tax table row holds the recipient's own data, which fills the second half of the
        ' form.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' ParentCompany and the recipient's EntityName2 both come from the same EntityName2
            ' column.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString)
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString

            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString

            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString
            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString
            ' Unlike the filer line, a foreign recipient's country name is appended after the
            ' postal code, for example "City, Prov, Postal, CountryName".
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString) <> "US" Then
                Dim Country As String = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString + Country
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString + " " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString
            End If
            ' Removing " ," tidies empty parts. A foreign address with no state first builds
            ' "City, , Postal", and this turns it into "City, Postal".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            ' RecipientId goes on the form's view model, while the row's Id column goes on the
            ' recipient view model. Both conversions throw if the text is not an integer.
            Vm.RecipientId = CType(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString, Integer)
            Vm.CurrRecipientVm.Id = CType(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString, Integer)
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString

            ' The account number is filled from ControlId only when the box is empty, so a value
            ' the user already typed is kept.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString
        End If
    End Sub


    ''' <summary>
    ''' Returns an empty string for blank input. Otherwise it strips thousands separators, parses
    ''' the text as Decimal (non-numeric text throws InvalidCastException) and formats it with
    ''' grouping and two decimals: "1234567.5" becomes "1,234,567.50" and "0" becomes "0.00".
    ''' </summary>
    Public Function GetNumEmpty(dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum.Trim) Then Return ""
        dbDataNum = Replace(dbDataNum, ",", String.Empty)
        Return CType(dbDataNum, Decimal).ToString("#,###,###,##0.00")
    End Function


    ''' <summary>
    ''' The control is disabled first and cleared next. BChange is set to False last because
    ''' clearing the boxes can raise the change handlers, which would mark the form as edited again.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears only the displayed filer and recipient fields; the view model keeps its values. The
    ''' account number is cleared in ResetTaxData instead.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtCompanyName.Text = String.Empty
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
    ''' Clears every tax entry control, including the corrected and void flags and the account
    ''' number, and clears the view model's TransId.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        ' Void is left disabled as well as unchecked.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        txtAmtIraContributions.Text = String.Empty
        txtAmtRollover.Text = String.Empty
        txtAmtRothIraConversion.Text = String.Empty
        txtAmtRecharacterized.Text = String.Empty
        txtAmtFairMarket.Text = String.Empty
        txtAmtLifeInsurance.Text = String.Empty
        chkIsIRA.Checked = False
        chkIsSEP.Checked = False
        chkIsSIMPLE.Checked = False
        chkIsRothIRA.Checked = False
        txtAmtSEP.Text = String.Empty
        txtAmtSIMPLE.Text = String.Empty
        txtAmtRothIRA.Text = String.Empty
        chkIsRMD.Checked = False
        dptDateRMD.Text = String.Empty
        txtAmtRMD.Text = String.Empty
        txtAmtPostponed.Text = String.Empty
        txtYearPostponed.Text = String.Empty
        txtCodePostponed.Text = String.Empty
        txtAmtRepayments.Text = String.Empty
        txtCodeRepayments.Text = String.Empty
        txtAmtAssetFairMarket.Text = String.Empty
        txtCodeAsset.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Reset tax data for a correction entry
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        ' Clears the same amount, code and check fields as ResetTaxData, but keeps chkIsCorrected,
        ' txtAccountNumber and Vm.TransId as they are.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAmtIraContributions.Text = String.Empty
        txtAmtRollover.Text = String.Empty
        txtAmtRothIraConversion.Text = String.Empty
        txtAmtRecharacterized.Text = String.Empty
        txtAmtFairMarket.Text = String.Empty
        txtAmtLifeInsurance.Text = String.Empty
        chkIsIRA.Checked = False
        chkIsSEP.Checked = False
        chkIsSIMPLE.Checked = False
        chkIsRothIRA.Checked = False
        txtAmtSEP.Text = String.Empty
        txtAmtSIMPLE.Text = String.Empty
        txtAmtRothIRA.Text = String.Empty
        chkIsRMD.Checked = False
        dptDateRMD.Text = String.Empty
        txtAmtRMD.Text = String.Empty
        txtAmtPostponed.Text = String.Empty
        txtYearPostponed.Text = String.Empty
        txtCodePostponed.Text = String.Empty
        txtAmtRepayments.Text = String.Empty
        txtCodeRepayments.Text = String.Empty
        txtAmtAssetFairMarket.Text = String.Empty
        txtCodeAsset.Text = String.Empty
    End Sub
    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' Opens the instructions (one file for Forms 1099-R and 5498) from the folder under the
        ' application directory in the desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1099RInstruction)
        ' Puts the cursor back to the default after the instruction file has been opened.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        ' BChange records that the user has edited the form; ResetWithoutRecipient sets it back to
        ' False.
        BChange = True
    End Sub


    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub
    ''' <summary>
    ''' The sender must be a TextBox, or the CType below throws InvalidCastException.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim currencyString As String
        Dim amountBox = CType(sender, TextBox)
        currencyString = amountBox.Text
        ' MaxLength limits only what the user types from now on; it does not cut text already in
        ' the box.
        amountBox.MaxLength = 16
        ' Commas are removed so the formatter gets a plain number, for example "1,250.5" becomes
        ' "1250.5".
        currencyString = Replace(currencyString, ",", String.Empty)
        ' The second argument to FormatNumber is the state of the corrected check box, so amounts
        ' format differently on a corrected entry.
        If chkIsCorrected.Checked Then
            amountBox.Text = ValidationList.FormatNumber(currencyString, True)
        Else
            amountBox.Text = ValidationList.FormatNumber(currencyString, False)
        End If
    End Sub
End Class
