' FillData copies the first row of DtFiler (payer) and DtTax (recipient) into Vm.CurrRecipientVm
' and its ParentFilerVm, decrypting tax IDs, and shows each value in the form's text boxes. The
' recipient view model is created first, and each nested object (filer, address, phone) is created
' only when missing, so values already held on it survive. The reset methods clear the boxes and
' leave the view model alone, except that ResetTaxData also empties Vm.TransId. The change
' handlers raise BChange, and the amount-box handlers filter typed keys and reformat amounts when
' focus leaves.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.BaseIrsFormVm
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsForm1099GUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each section runs only if its table has a row, so an empty DtFiler or DtTax leaves those
    ''' boxes as they were, while txtYear is always set at the end.
    ''' </summary>
    Private Sub FillData()

        ' Check if 1099G Vm instatntiated
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        ' Fill filer data
        If DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            ' The stored tax ID is encrypted, so it is decrypted before it goes into the view
            ' model and into txtFederalNum.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = DtFiler.Rows(0)("EntityName2").ToString()

            '=X= IRS APPENDIX A, "4) Payer's federal identification number (TIN)"
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            '=X= IRS APPENDIX A, "5) Payer's name"
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1

            '=X= IRS APPENDIX A, "6) Street address (including apt. no.)"
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            '8) Country if not US territory

            '10) ZIP code
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim sTmp As String
            ' For a non-US filer the country name goes between state and ZIP: "City, ST,
            ' <GetCountry result>, Postal". For "US" in any case the line is "City, ST Postal".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                'AddressCountryCode
                sTmp = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                sTmp = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & sTmp & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode


            '=X= IRS APPENDIX A, "11) Telephone number"
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = DtFiler.Rows(0)("CompContactName").ToString()
            ' CInt on the text of filerId throws if the column is empty or not numeric.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(DtFiler.Rows(0)("filerId").ToString())
        End If

        ' Fill tax data
        If DtTax.Rows.Count > 0 Then
            ' ParentCompany and the recipient's EntityName2 both come from the EntityName2 column,
            ' and txtCompanyName shows that value.
            Vm.CurrRecipientVm.ParentCompany = DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = DtTax.Rows(0)("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            ' Like the payer's ID, the recipient TaxId is stored encrypted and decrypted here
            ' before display.
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(DtTax.Rows(0)("TaxId").ToString())
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.TaxId

            Vm.CurrRecipientVm.PersonNameFirst = DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString

            Vm.CurrRecipientVm.PersonNameLast = DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()

            Vm.CurrRecipientVm.PersonNameSuffix = DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString

            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString


            '=X= IRS APPENDIX A, "3) Country if not US territory"
            Vm.CurrRecipientVm.EntityAddress.CountryCode = DtTax.Rows(0)("AddressCountryCode").ToString()

            '=X= IRS APPENDIX A, "4) ZIP code"
            Vm.CurrRecipientVm.EntityAddress.City = DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = DtTax.Rows(0)("AddressCountryCode").ToString()
            Dim sTmp As String
            ' Recipient layout differs from the payer's: a foreign address puts the country last,
            ' as "City, ST, Postal, Country". A US address reads "City, ST Postal".
            If UCase(DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                'AddressCountryCode
                sTmp = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                Me.txtRecipientAddressCityStateZip.Text = DtTax.Rows(0)("AddressCity").ToString() & ", " & DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " & DtTax.Rows(0)("AddressPostalCode").ToString() & sTmp

            Else
                Me.txtRecipientAddressCityStateZip.Text = DtTax.Rows(0)("AddressCity").ToString() & ", " & DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " & DtTax.Rows(0)("AddressPostalCode").ToString()
            End If

            ' Removing every " ," closes the gap left by an empty part. With an empty state,
            ' "City, , 12345" becomes "City, 12345". An empty city leaves ", ST 12345" unchanged.
            Me.txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            ' Set 1099G Vm
            Vm.RecipientId = CInt(DtTax.Rows(0)("RecipientId").ToString())
            Vm.CurrRecipientVm.Id = CInt(DtTax.Rows(0)("Id").ToString())
            ' The recipient phone is kept only in the view model and is not shown on the form.
            Vm.CurrRecipientVm.Phone.Number = DtTax.Rows(0)("Phone").ToString()

            ' The state lookup takes the trimmed state code plus the filer id read from
            ' DtFiler.Rows(0), outside the filer guard. This step therefore needs a filer row as
            ' well as a tax row.
            Dim stateDt As DataTable = (New StateCodeVm).GetStateByStateCode(DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim, CInt(DtFiler.Rows(0)("filerId").ToString()))
            ' State and state ID box 1 are filled only for a US address whose state matched.
            ' Otherwise they keep whatever text they had.
            If (stateDt.Rows.Count > 0 AndAlso DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim = "US") Then
                'AddressCountryCode
                txtState1.Text = DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper().Trim
                txtStateIDNo1.Text = stateDt.Rows(0)("StateID").ToString().Trim
            End If
            ' A typed account number is kept. ControlId is used only when the box is empty.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = DtTax.Rows(0)("ControlId").ToString()
            End If

        End If

        ' Shows the last two digits of the tax year, so 2024 becomes "24". The year string must
        ' have at least four characters.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)


    End Sub
    ''' <summary>
    ''' Blank or whitespace input returns "". Otherwise commas are stripped and the value is parsed
    ''' and re-grouped with two decimals, so "1,234.5" gives "1,234.50" and ".5" gives "0.50".
    ''' Nothing throws on Trim, and non-numeric text makes CDec throw.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String

        If String.IsNullOrEmpty(dbDataNum.Trim()) Then Return ""

        dbDataNum = Replace(dbDataNum, ",", String.Empty)
        Dim nAmount As Decimal = CDec(dbDataNum)
        Return nAmount.ToString("#,###,###,##0.00")


    End Function

    ''' <summary>
    ''' Disables the whole control and clears every box. BChange is set False after the clears, so
    ''' change handlers fired by clearing do not leave the form marked as edited.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False

        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Clears only the payer and recipient identity boxes, plus the year. The amount and state
    ''' boxes are left to ResetTaxData.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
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
    ''' Full reset of the amounts. It also clears the account number and the corrected box, and
    ''' empties Vm.TransId. The void box is both unchecked and disabled.
    ''' </summary>
    Private Sub ResetTaxData()

        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        txtAmtUnemployment.Text = String.Empty
        txtAmtStateRefunds.Text = String.Empty
        txtBox2TaxYear.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtRTAA.Text = String.Empty
        txtAmtGrants.Text = String.Empty
        txtAmtAgriculture.Text = String.Empty
        txtAmtMarketGain.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

        chkIsTradeIncome.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same clearing as ResetTaxData, but it keeps the account number, the corrected check and
    ''' Vm.TransId. A correction can then be entered against the same form.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAmtUnemployment.Text = String.Empty
        txtAmtStateRefunds.Text = String.Empty
        txtBox2TaxYear.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtRTAA.Text = String.Empty
        txtAmtGrants.Text = String.Empty
        txtAmtAgriculture.Text = String.Empty
        txtAmtMarketGain.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        chkIsTradeIncome.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
    End Sub


    Private Sub lbInstruction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblInstruction.Click
        ' Opens the instructions file with the desktop's PDF viewer. The path is built as the
        ' application folder, then StrFolder, then F1099GInstruction.
        Vm.OpenInstruction(Vm.F1099GInstruction)
        ' Restores the normal cursor once OpenInstruction returns.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        ' BChange marks the form as having unsaved edits. Only ResetWithoutRecipient sets it back
        ' to False here.
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ' Checkbox toggles count as edits in the same way as text changes.
        BChange = True
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Lets through digits, backspace and the decimal point, and swallows every other key,
        ' including minus and comma. Char.IsNumber also accepts non-ASCII numeric characters.
        ' Pasted text is not filtered by this handler.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub

    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        ' CType throws if this handler is attached to anything other than a TextBox.
        Dim amountBox = CType(sender, TextBox)
        Dim value As String = amountBox.Text
        amountBox.MaxLength = 16 'Changed to 16 to support 12 digits before decimal and 3 for displaying the amount in decimal
        ' Commas from earlier formatting are removed first, so "1,234.00" is reformatted from
        ' "1234.00" and is not parsed with its separators.
        value = Replace(value, ",", String.Empty)

        ' A corrected form passes True to FormatNumber for every amount box. Otherwise only the
        ' federal tax box gets True, and all other boxes get False.
        If chkIsCorrected.Checked Then
            amountBox.Text = ValidationList.FormatNumber(value, True)
        Else
            ' sender is typed Object, so .name is resolved at run time by late binding. The
            ' comparison is case-sensitive against the control's Name.
            If sender.name = "txtAmtFederalTax" Then
                amountBox.Text = ValidationList.FormatNumber(value, True)
            Else
                amountBox.Text = ValidationList.FormatNumber(value, False)
            End If
        End If

    End Sub

End Class
