' Loads the 1099-R user control from the first row of two shared tables on BaseIrsFormVm. The
' filer row fills the payer fields and the tax row fills the recipient fields. Each value is
' copied into Vm.CurrRecipientVm and into the matching text box. The reset routines clear the
' controls, and the event handlers set BChange on edits, filter keystrokes and reformat amounts
' when focus leaves a box. FillData reads DtFiler.Rows(0) inside its tax branch, so DtFiler needs
' a row whenever DtTax has one.
Imports LanraNix.Utilities.CommonMessage
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities.CommonConst
Imports LanraNix.TaxSoftware.Utilities
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities


Partial Public Class IrsForm1099Ruc
    Inherits UserControl

    ''' <summary>
    ''' Makes sure a recipient view model exists, then runs two independent blocks. The filer block
    ''' runs only when DtFiler has rows, and the tax block runs only when DtTax has rows. Each block
    ''' reads only row 0 and ignores any further rows. Nested objects such as ParentFilerVm,
    ''' EntityAddress and Phone are created on demand, so values already held in existing objects
    ''' are overwritten rather than replaced.
    ''' </summary>
    Private Sub FillData()
        '1099R Fill Data
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If


        'payer data

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If

            ' The table column holds the tax ID in encrypted form. The decrypted value goes into
            ' the view model and is also shown in the box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a single space, so an empty EntityName2 leaves a
            ' trailing space in the displayed name.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim cityStateZip As String

            ' The comparison ignores case but does not trim the code. For US addresses this gives
            ' "Austin, TX 78701". Any other code inserts whatever Vm.GetCountry returns for that
            ' code between the state and the postal code, for example "City, Prov, <country>,
            ' Postal".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) = "US" Then
                cityStateZip = Space(1)
            Else
                cityStateZip = ", " + Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            End If

            txtFilerAddressCityStateZip.Text = String.Concat(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City, ", ", Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince, cityStateZip, Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode)

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            ' CInt on the string form throws if filerId is empty or not numeric.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If


        ' Data from Recipient and Tax Info
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' ParentCompany and EntityName2 are both taken from the EntityName2 column of the tax
            ' row, and ParentCompany is what the company box shows.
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

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString

            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString

            Dim cityStateZip As String
            ' The recipient line is built straight from the row, with only the city trimmed. The
            ' country name is placed last here, whereas the payer line puts it before the postal
            ' code. For US the result is "City, ST 12345", and for other countries "City, Prov,
            ' Postal, <country>".
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) = "US" Then
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + " " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Else
                cityStateZip = ", " + Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() + cityStateZip
            End If

            ' Deletes every " ," pair, space and comma together. For example, a non-US row with an
            ' empty state first builds "City, , 12345, X", which this turns into "City, 12345, X".
            ' A US row with an empty state gives "City,  12345", which contains no such pair and
            ' is left unchanged.
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            ' Both IDs are parsed with CInt and throw on empty or non-numeric values. RecipientId
            ' is stored on Vm, while the row's Id is stored on the recipient view model.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString())
            ' Writes into the existing Phone object, so CurrRecipientVm.Phone must already be set
            ' at this point. Unlike the payer block, this branch does not create a phone object
            ' when it is missing.
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()
            Dim stateVm = New StateCodeVm()
            ' Looks up the recipient's state code, trimmed, together with the filer ID. The filer
            ' ID comes from DtFiler row 0 even though this is the tax branch.
            Dim dtState = stateVm.GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim, CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()))
            ' The state ID and state code are filled in only if the ID box is still empty, the
            ' lookup returned a row, and the trimmed, upper-cased country is US. A value already
            ' entered in the box is never overwritten.
            If txtStateIdNo1.Text = "" Then
                If dtState.Rows.Count > 0 Then
                    If BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim() = "US" Then
                        txtStateIdNo1.Text = dtState.Rows(0)("StateID").ToString.Trim
                        txtState1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper.Trim
                    End If
                End If
            End If
            ' The account number defaults to the row's ControlId only when the box is empty.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disables the whole control and then clears both the payer/recipient section and the tax
    ''' section. BChange is cleared last, so any change flag raised by the clearing itself is
    ''' discarded.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears only the displayed text. Vm.CurrRecipientVm and its nested objects keep their values
    ''' until the next FillData call.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        'payer data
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
    End Sub


    ''' <summary>
    ''' Full clear used by ResetWithoutRecipient. Besides the amounts, state/local fields and check
    ''' boxes, it also clears the corrected flag, the account number and Vm.TransId, and it disables
    ''' the void check box.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        txtAccountNumber.Text = String.Empty

        txtPercentOther.Text = String.Empty
        txtState2.Text = String.Empty
        txtState1.Text = String.Empty
        txtLocal2.Text = String.Empty
        txtLocal1.Text = String.Empty
        txtLocalDistribution2.Text = String.Empty
        txtLocalDistribution1.Text = String.Empty
        txtLocalTaxWithheld2.Text = String.Empty
        txtLocalTaxWithheld1.Text = String.Empty
        txtStateDistribution2.Text = String.Empty
        txtStateDistribution1.Text = String.Empty
        txtStateIdNo2.Text = String.Empty
        txtStateIdNo1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtFirstYearOfRoth.Text = String.Empty
        txtAmtTotalContribution.Text = String.Empty
        txtAmtToIRR.Text = String.Empty
        txtYourPercentage.Text = String.Empty
        txtAmtOther.Text = String.Empty
        txtDistributionCode.Text = String.Empty
        txtAmtSecurities.Text = String.Empty
        txtAmtInsurance.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtCapitalGain.Text = String.Empty
        txtAmtGrossDistribution.Text = String.Empty
        txtAmtTaxable.Text = String.Empty
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsNotDetermined.CheckState = CheckState.Unchecked
        chkIsTotalDistribution.CheckState = CheckState.Unchecked
        chkIsIRASEPSIMPLE.CheckState = CheckState.Unchecked
        chkIsFATCA.CheckState = CheckState.Unchecked
        chkIsVoid.CheckState = CheckState.Unchecked
        ' Setting the date picker's Text to empty does not guarantee an empty control, since the
        ' picker always holds some date value.
        dtpPaymentDate.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same as ResetTaxData except that chkIsCorrected, txtAccountNumber and Vm.TransId are left as
    ''' they are. A correction therefore keeps its corrected flag, account number and transaction ID
    ''' while the amounts and state/local fields are cleared.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        txtPercentOther.Text = String.Empty
        txtState2.Text = String.Empty
        txtState1.Text = String.Empty
        txtLocal2.Text = String.Empty
        txtLocal1.Text = String.Empty
        txtLocalDistribution2.Text = String.Empty
        txtLocalDistribution1.Text = String.Empty
        txtLocalTaxWithheld2.Text = String.Empty
        txtLocalTaxWithheld1.Text = String.Empty
        txtStateDistribution2.Text = String.Empty
        txtStateDistribution1.Text = String.Empty
        txtStateIdNo2.Text = String.Empty
        txtStateIdNo1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtFirstYearOfRoth.Text = String.Empty
        txtAmtTotalContribution.Text = String.Empty
        txtAmtToIRR.Text = String.Empty
        txtYourPercentage.Text = String.Empty
        txtAmtOther.Text = String.Empty
        txtDistributionCode.Text = String.Empty
        txtAmtSecurities.Text = String.Empty
        txtAmtInsurance.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtCapitalGain.Text = String.Empty
        txtAmtGrossDistribution.Text = String.Empty
        txtAmtTaxable.Text = String.Empty
        chkIsNotDetermined.CheckState = CheckState.Unchecked
        chkIsTotalDistribution.CheckState = CheckState.Unchecked
        chkIsIRASEPSIMPLE.CheckState = CheckState.Unchecked
        chkIsFATCA.CheckState = CheckState.Unchecked
        chkIsVoid.CheckState = CheckState.Unchecked
        dtpPaymentDate.Text = String.Empty

    End Sub


    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The file is found under the application folder in Vm.StrFolder and opens in the
        ' desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1099RInstruction)
        ' Puts the cursor back to the default pointer once the instruction file has been opened.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shared handler for text boxes. Any edit sets BChange, and only ResetWithoutRecipient in this
    ''' file sets it back to False.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Check box counterpart of TextBox_TextChanged: any check state change, including the resets'
    ''' own Unchecked assignments, sets BChange.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Reformats an amount box when it loses focus. Commas are stripped first, so "1,234.50"
    ''' reaches ValidationList.FormatNumber as "1234.50". The second argument is True when the form
    ''' is marked corrected or the box is txtAmtTaxable, and False otherwise. MaxLength is reset to
    ''' 16 on every leave.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim txtboxTemp As TextBox

        Dim stringAmt As String
        txtboxTemp = CType(sender, System.Windows.Forms.TextBox)
        stringAmt = txtboxTemp.Text
        txtboxTemp.MaxLength = 16
        stringAmt = Replace(stringAmt, ",", String.Empty)

        If chkIsCorrected.Checked = True Then
            txtboxTemp.Text = ValidationList.FormatNumber(stringAmt, True)
            Exit Sub
        End If

        ' The control name is read through late binding on sender, which is typed Object, so this
        ' check is by name rather than by reference.
        If sender.name = "txtAmtTaxable" Then
            txtboxTemp.Text = ValidationList.FormatNumber(stringAmt, True)
            Exit Sub
        End If

        txtboxTemp.Text = ValidationList.FormatNumber(stringAmt, False)
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Lets through digits, backspace and the period and swallows every other typed key. A
        ' minus sign or comma cannot be typed, and the filter does not stop a second period from
        ' being entered.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = Chr(Keys.Back) AndAlso Not e.KeyChar = "."c Then
            e.Handled = True
        End If
    End Sub

    Private Sub DateBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Date boxes accept only digits and backspace, so any separators in a date are not typed
        ' by the user here.
        If Not (Char.IsNumber(e.KeyChar)) AndAlso Not e.KeyChar = Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub WholeNumber_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Same filter as DateBox_KeyPress, kept as its own handler for boxes that take whole
        ' numbers; the period is rejected here, unlike in AmtBox_KeyPress.
        If Not (Char.IsNumber(e.KeyChar)) AndAlso Not e.KeyChar = Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

End Class
