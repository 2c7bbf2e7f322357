' Loads the 1099-INT entry control from the first rows of DtFiler and DtTax. Each value is copied
' into the view model held in Vm and then shown in the matching text box, and the same boxes are
' cleared again when no recipient is selected. FillData decrypts both tax ids and builds
' single-line city, state and postal strings, adding the country name for addresses outside the
' US. The two tax resets differ in scope: ResetTaxDataForCorrection keeps the corrected flag, the
' account number and Vm.TransId, while ResetTaxData clears them too. Leave and KeyPress handlers
' normalise amount and alphanumeric input, and the change handlers set BChange.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.BaseIrsFormVm
Imports LanraNix.Utilities

Partial Public Class IrsForm1099IntUc
    Inherits UserControl


#Region "Methods"

    ''' <summary>
    ''' The recipient, filer, address and phone objects are created only when missing, so repeated
    ''' loads overwrite fields on the same view model rather than replacing it. Fields not listed
    ''' here keep whatever values they already had.
    ''' </summary>
    Private Sub FillData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        ' Only row 0 of DtFiler is read, and any further rows are ignored.
        If DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            'set filers each time that the form is loaded
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = DtFiler.Rows(0)("EntityName2").ToString()
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The displayed filer name joins both name parts with a single space, so an empty
            ' EntityName2 leaves a trailing space in txtFilerName.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim sForeignAddress As String

            ' UCase makes the test case-insensitive, so "us" counts as domestic, and an empty
            ' country code counts as foreign. A filer in Toronto, ON, code CA, postal M5V gives
            ' "Toronto, ON, " + Vm.GetCountry("CA") + ", M5V". A US filer gives "Austin, TX
            ' 78701".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                sForeignAddress = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                sForeignAddress = " "
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " _
                                               & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince _
                                               & sForeignAddress _
                                               & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = DtFiler.Rows(0)("CompContactName").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.Id = DtFiler.Rows(0)("filerId").ToString()
        End If

        If DtTax.Rows.Count > 0 Then
            ' ParentCompany and the recipient's EntityName2 both come from the EntityName2 column,
            ' and txtCompanyName shows that value.
            Vm.CurrRecipientVm.ParentCompany = DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = DtTax.Rows(0)("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(DtTax.Rows(0)("TaxId").ToString())
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId

            ' Each name part is written to the view model first and the box then reads it back, so
            ' the box shows exactly what the model holds.
            Vm.CurrRecipientVm.PersonNameFirst = DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            Vm.CurrRecipientVm.PersonNameLast = DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
            Vm.CurrRecipientVm.PersonNameSuffix = DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.City = DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = DtTax.Rows(0)("AddressCountryCode").ToString()

            Dim sAddressMailStopCityStateZip As String

            ' For foreign recipients the country name goes last, after the postal code, unlike the
            ' filer line where it sits before the postal code. This line is built straight from
            ' the table row, with only the city trimmed.
            If UCase(DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                sAddressMailStopCityStateZip = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = DtTax.Rows(0)("AddressCity").ToString().Trim() _
                                                       & ", " & DtTax.Rows(0)("AddressStateOrProvince").ToString() _
                                                       & ", " & DtTax.Rows(0)("AddressPostalCode").ToString() _
                                                       & sAddressMailStopCityStateZip
            Else
                txtRecipientAddressCityStateZip.Text = DtTax.Rows(0)("AddressCity").ToString().Trim() _
                                                       & ", " & DtTax.Rows(0)("AddressStateOrProvince").ToString() _
                                                       & " " & DtTax.Rows(0)("AddressPostalCode").ToString()

            End If

            ' Removing every " ," collapses gaps left by empty parts. With an empty state, "Paris,
            ' , 75001, France" becomes "Paris, 75001, France". The replacement runs after both
            ' branches.
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            ' Vm.RecipientId and CurrRecipientVm.Id come from two different columns, RecipientId
            ' and Id, of the same row.
            Vm.RecipientId = DtTax.Rows(0)("RecipientId").ToString()

            Vm.CurrRecipientVm.Id = DtTax.Rows(0)("Id").ToString()
            Vm.CurrRecipientVm.Phone.Number = DtTax.Rows(0)("Phone").ToString()

            'Getting State info code
            Dim dt As DataTable = New StateCodeVm().GetStateByStateCode(DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim(), DtFiler.Rows(0)("filerId").ToString())

            ' The first state slot is filled only when txtState1 is still blank, the lookup found
            ' a row and the recipient's country is US. This means a state already in the box
            ' survives a reload, and txtState2 is never filled here.
            If txtState1.Text.Trim() = "" AndAlso dt.Rows.Count > 0 AndAlso DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim() = "US" Then
                txtState1.Text = DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper().Trim()
                txtStateIDNo1.Text = dt.Rows(0)("StateID").ToString().Trim()
            End If

            ' The account number falls back to ControlId only when the box is empty, keeping any
            ' number already present.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = DtTax.Rows(0)("ControlId").ToString()
            End If
        End If

        ' Shows the last two characters of the tax year: for 2023, Substring(2, 2) yields "23". It
        ' needs a year string of at least four characters.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)

    End Sub

    ''' <summary>
    ''' Disables the whole control before clearing it. BChange is reset only after the clearing
    ''' calls, because emptying boxes wired to TextBox_TextChanged or CheckBox_CheckedChanged sets
    ''' it to True. Reversing the order would leave the form flagged as changed.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False

        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
        txtYear.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Clears only the displayed payer and recipient text; the view model objects that FillData
    ''' filled keep their values.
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
    ''' Full clear of the tax fields. It also disables chkIsVoid, unchecks the corrected box,
    ''' empties the account number and blanks Vm.TransId.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked

        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked

        txtAccountNumber.Text = String.Empty
        txtPayerRTN.Text = String.Empty
        txtInterestIncome.Text = String.Empty
        txtEarlyWithdrawal.Text = String.Empty
        txtUSSavingsAndTreas.Text = String.Empty
        txtFederalIncome.Text = String.Empty
        txtInvestment.Text = String.Empty
        txtForeignTax.Text = String.Empty
        txtForeignOrUSpossession.Text = String.Empty
        txtTaxExempt.Text = String.Empty
        txtSpecifiedPrivate.Text = String.Empty
        txtMarketDiscount.Text = String.Empty
        txtBondPremium.Text = String.Empty
        txtBondPremiumOnTreasury.Text = String.Empty
        txtBondPremiumOnTaxExempt.Text = String.Empty
        txtTaxExemptAndCUSIPNo.Text = String.Empty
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
    ''' Clears the amounts, both state rows and the void, FATCA and second-notice boxes. Unlike
    ''' ResetTaxData, it leaves chkIsCorrected, txtAccountNumber and Vm.TransId as they are.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        txtPayerRTN.Text = String.Empty
        txtInterestIncome.Text = String.Empty
        txtEarlyWithdrawal.Text = String.Empty
        txtUSSavingsAndTreas.Text = String.Empty
        txtFederalIncome.Text = String.Empty
        txtInvestment.Text = String.Empty
        txtForeignTax.Text = String.Empty
        txtForeignOrUSpossession.Text = String.Empty
        txtTaxExempt.Text = String.Empty
        txtSpecifiedPrivate.Text = String.Empty
        txtMarketDiscount.Text = String.Empty
        txtBondPremium.Text = String.Empty
        txtBondPremiumOnTreasury.Text = String.Empty
        txtBondPremiumOnTaxExempt.Text = String.Empty
        txtTaxExemptAndCUSIPNo.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
    End Sub
#End Region

#Region "Event Methods"

    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' Opens the instruction file, found under the application folder in Vm.StrFolder, with
        ' the desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1099IntInstruction)
        ' Restores the normal cursor once OpenInstruction returns.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shared handler with no Handles clause, so it acts only on the text boxes it is attached to
    ''' at run time. It does nothing but set the BChange flag.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Sets the same BChange flag for check boxes.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Commas are stripped before formatting, so "1,250.50" reaches FormatNumber as "1250.50". The
    ''' second FormatNumber argument is True when the form is marked corrected or the box is one of
    ''' the two state tax withheld boxes, and False for every other amount box. MaxLength is reset
    ''' to 16 each time the box loses focus.
    ''' </summary>
    Private Sub AmtBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Mstring As String
        Dim txtbox As TextBox

        txtbox = CType(sender, TextBox)
        Mstring = txtbox.Text
        txtbox.MaxLength = 16
        Mstring = Replace(Mstring, ",", String.Empty)
        If chkIsCorrected.Checked Then
            txtbox.Text = ValidationList.FormatNumber(Mstring, True)
        Else
            ' sender.name is resolved late-bound on the Object, so this test depends on the exact
            ' control names of the two state withholding boxes.
            If sender.name = "txtStateTaxWithheld1" Then
                txtbox.Text = ValidationList.FormatNumber(Mstring, True)
            Else
                If sender.name = "txtStateTaxWithheld2" Then
                    txtbox.Text = ValidationList.FormatNumber(Mstring, True)
                Else
                    txtbox.Text = ValidationList.FormatNumber(Mstring, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same comma stripping and 16-character limit as AmtBox_Leave, but always passes
    ''' True to FormatNumber, whatever the corrected state.
    ''' </summary>
    Private Sub AmtBoxWithZero_Leave(sender As Object, e As EventArgs)
        Dim Mstring As String
        Dim txtbox As TextBox
        txtbox = CType(sender, TextBox)
        Mstring = txtbox.Text
        txtbox.MaxLength = 16
        Mstring = Replace(Mstring, ",", String.Empty)
        txtbox.Text = ValidationList.FormatNumber(Mstring, True)
    End Sub

    ''' <summary>
    ''' Empty text is left alone; any other text is replaced by the result of
    ''' StringUtil.AlphaNumericOnly.
    ''' </summary>
    Private Sub AlphaNumeric_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim sstring As String
        Dim txtbox As TextBox

        txtbox = CType(sender, TextBox)
        sstring = txtbox.Text

        If Not String.IsNullOrEmpty(txtbox.Text) Then
            txtbox.Text = StringUtil.AlphaNumericOnly(sstring)
        End If
    End Sub

    ''' <summary>
    ''' Swallows every key except numeric characters, backspace and the period, so commas and minus
    ''' signs cannot be typed. Char.IsNumber also accepts non-ASCII numeric characters. Pasted text
    ''' is not filtered here, and the Leave handlers still strip commas.
    ''' </summary>
    Private Sub AmtBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

#End Region

End Class
