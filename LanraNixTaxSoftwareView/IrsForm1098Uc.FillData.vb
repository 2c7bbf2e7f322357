' Part of the 1098 user control that moves stored filer and recipient data into both the view
' model and the on-screen text boxes, clears those fields again, and handles the amount-box input
' events. FillData reads only the first row of BaseIrsFormVm.DtFiler and BaseIrsFormVm.DtTax,
' decrypts tax IDs, and writes each value to Vm.CurrRecipientVm before copying it into its text
' box. The reset methods clear the payer, recipient and box fields, and ResetWithoutRecipient also
' disables the control. The TextChanged and CheckedChanged handlers set BChange, which
' ResetWithoutRecipient sets back to False.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1098Uc
    Inherits System.Windows.Forms.UserControl

#Region "Data initialization and resetting"

    ''' <summary>
    ''' To fill the data from database
    ''' </summary>
    Private Sub FillData()
        ' The recipient view model is created here if needed, because both table blocks below
        ' write into it, and the tax block runs even when the filer table is empty.
        If (Vm.CurrRecipientVm Is Nothing) Then Vm.CurrRecipientVm = New RecipientVm()
        ' Only row 0 of the filer table is read. With no rows, the filer view model and its text
        ' boxes keep whatever they held before.
        If (BaseIrsFormVm.DtFiler.Rows.Count > 0) Then
            If (Vm.CurrRecipientVm.ParentFilerVm Is Nothing) Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            ' The stored tax ID is decrypted so the plain value reaches both the view model and
            ' txtFederalNum.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            ' The address object is created only when missing, so an existing one is updated in
            ' place rather than replaced.
            If (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing) Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Dim cntCountry As String
            ' UCase makes the check case-insensitive, so "us" or "Us" also counts as domestic.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                ' For a foreign filer, the country name from GetCountry sits between the state and
                ' the postal code. City "Toronto", state "ON" and postal "M5V" give "Toronto, ON,
                ' <country>, M5V". A US filer gets "City, ST 12345".
                cntCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                cntCountry = " "
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & cntCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If (Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing) Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' CInt throws if the filerId column holds anything that isn't numeric, including an
            ' empty value.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())

        End If
        ' Recipient data comes only from the first row of the tax table. With no rows, the
        ' recipient text boxes keep their prior contents.
        If (BaseIrsFormVm.DtTax.Rows.Count > 0) Then
            ' The same EntityName2 column feeds both ParentCompany and EntityName2, and
            ' ParentCompany is what the company text box shows.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.TaxId
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()
            If (Vm.CurrRecipientVm.EntityAddress Is Nothing) Then Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            ' This check reads the country code straight from the row rather than from the view
            ' model. For a non-US recipient the country goes last: "Paris, IDF, 75001, <country>".
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                Dim cntCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() + cntCountry
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + " " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If
            ' Removing " ," collapses the gap left by an empty state. For example, "Paris, ,
            ' 75001" becomes "Paris, 75001". The US form "Austin,  12345" has no " ," and is left
            ' alone.
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            ' RecipientId is stored on Vm itself, while the row's Id column goes to the recipient
            ' view model. CInt throws on non-numeric or empty values.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString())
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()
            ' The control ID only fills an empty account box, so a value already typed or loaded
            ' there is kept.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If

        End If
        ' Substring(2, 2) takes the third and fourth characters, that is, the last two digits of a
        ' four-digit tax year. A shorter value throws.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)
    End Sub

#End Region

    ''' <summary>
    ''' Puts the control into a blank, disabled state for when no recipient is selected, clearing
    ''' both the payer/recipient block and every box field.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' BChange is cleared only after all fields are emptied, so the reset itself leaves the
        ' form counted as unchanged.
        BChange = False
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Reset Filer and Recipient Address
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()

        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Clears the entire tax portion of the form, including the corrected flag, the account number
    ''' and Vm.TransId, so the next entry starts as a new transaction.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        ' The void check box is both unchecked and disabled here, so it stays unavailable until
        ' other code enables it again.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        chkHasSameAddress.CheckState = CheckState.Unchecked
        txtMortage.Text = String.Empty
        txtOutStandingMor.Text = String.Empty
        dtpOrigination.Text = String.Empty
        txtRefundOverpaid.Text = String.Empty
        txtMortgageIns.Text = String.Empty
        txtPointPaid.Text = String.Empty
        txtPropetyDescription1.Text = String.Empty
        txtPropetyDescription2.Text = String.Empty
        txtPropetyDescription3.Text = String.Empty
        txtPropetyDescription4.Text = String.Empty
        txtMortgagedNum.Text = String.Empty
        txtOther1.Text = String.Empty
        txtOther2.Text = String.Empty
        dtpAcquisition.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same as ResetTaxData except that chkIsCorrected, txtAccountNumber and Vm.TransId are kept,
    ''' so a correction stays tied to its account and transaction while the amounts are re-entered.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkHasSameAddress.CheckState = CheckState.Unchecked
        txtMortage.Text = String.Empty
        txtOutStandingMor.Text = String.Empty
        dtpOrigination.Text = String.Empty
        txtRefundOverpaid.Text = String.Empty
        txtMortgageIns.Text = String.Empty
        txtPointPaid.Text = String.Empty
        txtPropetyDescription1.Text = String.Empty
        txtPropetyDescription2.Text = String.Empty
        txtPropetyDescription3.Text = String.Empty
        txtPropetyDescription4.Text = String.Empty
        txtMortgagedNum.Text = String.Empty
        txtOther1.Text = String.Empty
        txtOther2.Text = String.Empty
        dtpAcquisition.Text = String.Empty
    End Sub

#Region "Instruction Document"

    Private Sub lbInstruction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblInstruction.Click
        ' The file is found under the application folder in Vm.StrFolder and opens in the
        ' desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1098Instruction)
        ' The cursor is set back to the default once the open call returns.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "TextChanged"

    ''' <summary>
    ''' Shared handler for the form's text boxes. Any edit marks the form as changed through
    ''' BChange.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Same change flag for the form's check boxes.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' On leaving an amount box, commas are stripped before formatting, so "1,234.5" reaches
    ''' FormatNumber as "1234.5". The correction state decides the second argument.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim val As String
        Dim txtAmountBox = CType(sender, TextBox)
        val = txtAmountBox.Text
        ' MaxLength is set when focus leaves, so the 16-character limit applies to later typing,
        ' not to the text already in the box.
        txtAmountBox.MaxLength = 16
        val = Replace(val, ",", String.Empty)
        If (chkIsCorrected.Checked) Then
            txtAmountBox.Text = ValidationList.FormatNumber(val, True)
        Else
            txtAmountBox.Text = ValidationList.FormatNumber(val, False)
        End If
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Only digits, backspace and "." get through. Minus signs, commas and letters are
        ' swallowed, so negative amounts can't be typed. Char.IsNumber also accepts non-ASCII
        ' numeric characters.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If

    End Sub
#End Region

End Class
