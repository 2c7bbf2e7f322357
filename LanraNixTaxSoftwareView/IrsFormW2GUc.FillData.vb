' Moves W-2G data between this user control's input boxes and its view model, Vm. CopyViewToVm
' reads the boxes into Vm. FillData goes the other way: it loads the payer from the first row of
' BaseIrsFormVm.DtFiler and the recipient from the first row of DtTax into Vm.CurrRecipientVm,
' decrypts both tax IDs and shows them in the boxes. The reset routines clear the boxes at
' different depths. FillData reads DtFiler row 0 inside its DtTax branch as well, so a recipient
' row can only be loaded when a filer row is also present.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsFormW2GUc
    Inherits UserControl

    ''' <summary>
    ''' Amount boxes go through ValidationList.TrimCommaSeparator, while plain text boxes are only
    ''' trimmed. The payer id comes from the _payerId field, not from any box.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsVoid = chkIsVoid.Checked
        Vm.IsCorrected = chkIsCorrected.Checked
        Vm.AmtReportWinnings = ValidationList.TrimCommaSeparator(txtAmtReportWinnings.Text)

        ' The date picker text is copied as it is, without trimming.
        Vm.DateWon = dptDateWon.Text
        ' Stores the combo position as text, so the order of the cboWagerType items defines the
        ' stored codes. With no selection this yields "-1". The reset routines put it back to 0.
        Vm.WagerType = CStr(cboWagerType.SelectedIndex)
        Vm.AmtFederalTax = ValidationList.TrimCommaSeparator(txtAmtFederalTax.Text)
        Vm.TransactionName = txtTransactionName.Text.Trim()
        Vm.RaceName = txtRaceName.Text.Trim()
        Vm.AmtWagerWinnings = ValidationList.TrimCommaSeparator(txtAmtWagerWinnings.Text)
        Vm.CashierNumber = txtCashierNumber.Text.Trim()

        ' FillData puts the decrypted recipient tax ID in this box, so unless the user edits it,
        ' the plain ID is copied back here.
        Vm.WindowTaxId = txtWindowTaxId.Text.Trim()
        Vm.WindowNumber = txtWindowNumber.Text.Trim()

        Vm.FirstId = txtFirstId.Text.Trim()
        Vm.SecondId = txtSecondId.Text.Trim()

        ' Upper-casing matches FillData, which fills txtStateName from the upper-cased state code.
        Vm.StateName = txtStateName.Text.Trim().ToUpper()
        Vm.StateId = txtStateId.Text.Trim().ToUpper()
        Vm.StateWinnings = ValidationList.TrimCommaSeparator(txtStateWinnings.Text)
        Vm.StateTaxWithheld = ValidationList.TrimCommaSeparator(txtStateTaxWithheld.Text)

        Vm.LocalWinnings = ValidationList.TrimCommaSeparator(txtLocalWinnings.Text)
        Vm.LocalTaxWithheld = ValidationList.TrimCommaSeparator(txtLocalTaxWithheld.Text)
        Vm.LocalName = txtLocalName.Text.Trim()
    End Sub

    Private Sub FillData()
        ' Creates the recipient model on first use so the member assignments below never hit
        ' Nothing.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        ' Only row 0 of the filer table is read. Any later rows are ignored.
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' EIN Or SSN
            Vm.CurrRecipientVm.ParentFilerVm.IsTaxIdSsn = CBool(BaseIrsFormVm.DtFiler.Rows(0)("IsTaxIdSSN").ToString())

            ' BusinessEntityId keeps the "Id" column. Id is first set from that same column here,
            ' then overwritten further down with "filerId".
            Vm.CurrRecipientVm.ParentFilerVm.BusinessEntityId = CInt(BaseIrsFormVm.DtFiler.Rows(0)("Id").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("Id").ToString())

            ' The stored tax ID is decrypted before use, and txtFederalNum below shows the
            ' decrypted value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString()


            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()

            txtFilerName1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            txtFilerName2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1.ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2.ToString()

            Dim CountryName As String = ""

            ' UCase makes "us" count as US, while an empty code counts as non-US. For a non-US
            ' payer with city "Toronto", state "ON" and postal "M5V", the line reads "Toronto, ON,
            ' <country name>, M5V". For a US payer it reads "Austin, TX 78701".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                CountryName = ", " + Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                CountryName = " "
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + CountryName + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()

            ' This is the final value of the filer Id, taken from the "filerId" column rather than
            ' "Id".
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())

        End If
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' ParentCompany and EntityName2 both take the recipient row's EntityName2 column.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()

            ' The If(...) simply yields the CBool result, with the same throwing rule as the filer
            ' flag.
            Vm.CurrRecipientVm.IsTaxIdSsn = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsTaxIdSsn").ToString()) = True, True, False)
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            ' The window tax ID box shows the recipient's decrypted tax ID, not the payer's.
            txtWindowTaxId.Text = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())

            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString())
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            ' CurrRecipientVm.Phone must already be non-null here, since this branch creates no
            ' PhoneNumberVm.
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            ' RecipientId comes from its own column, whereas CurrRecipientVm.Id comes from "Id".
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString())
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Dim CountryName As String = ""
            ' Unlike the payer line, the recipient line puts the country after the postal code and
            ' reads the row columns directly, e.g. "Toronto, ON, M5V, <country name>".
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                CountryName = ", " + Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() + CountryName
            Else

                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + " " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()

            End If

            ' Drops a space before a comma, which appears when a part is empty. For example, a
            ' non-US address with no state gives "Toronto, , M5V", which becomes "Toronto, M5V".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            Dim myStateInfobox As DataTable

            ' Looks up the recipient's state code together with the filer's filerId.
            ' DtFiler.Rows(0) is read unconditionally, so an empty filer table throws here.
            myStateInfobox = New StateCodeVm().GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim(), CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()))

            ' State boxes are prefilled only when the user has not already entered a state, the
            ' lookup found a row and the recipient country is US. Otherwise any existing entry is
            ' kept.
            If txtStateName.Text = "" Then
                If myStateInfobox.Rows.Count > 0 Then
                    If BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim() = "US" Then
                        txtStateName.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper().Trim()
                        txtStateId.Text = myStateInfobox.Rows(0)("StateID").ToString().Trim()
                    End If
                End If
            End If
        End If

        ' Shows characters 3 and 4 of the tax year, so a four-digit year gives its last two
        ' digits. A shorter value makes Substring throw.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)
    End Sub

    ''' <summary>
    ''' Formats a stored amount for display. Null or empty gives "", so blank amounts stay blank.
    ''' Otherwise commas are removed and CDec parses the text: "1,200" becomes "1,200.00",
    ''' "1234567.5" becomes "1,234,567.50", 0.5 becomes "0.50" and -1234 becomes "-1,234.00".
    ''' Non-numeric text throws InvalidCastException.
    ''' </summary>
    Public Function GetNumEmpty(dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum) Then
            Return ""
        End If

        dbDataNum = Replace(dbDataNum, ",", String.Empty)
        Return CDec(dbDataNum).ToString("#,###,###,##0.00")

    End Function

    ''' <summary>
    ''' Used when no recipient is loaded. It disables the whole control, clears every box and sets
    ''' BChange to False.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        Me.BChange = False
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Also clears txtWindowTaxId and txtFederalNum, the two boxes FillData fills with decrypted
    ''' tax IDs.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerName1.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerName2.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtWindowTaxId.Text = String.Empty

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
    ''' Resets the form-specific fields: it unchecks both check boxes, disables void, clears every
    ''' amount and text box and empties Vm.TransId.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        txtAmtReportWinnings.Text = String.Empty
        dptDateWon.Text = String.Empty
        chkIsVoid.CheckState = CheckState.Unchecked

        ' Index 0 requires the combo to hold at least one item, otherwise setting it throws.
        cboWagerType.SelectedIndex = 0
        txtTypeWager.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtTransactionName.Text = String.Empty
        txtRaceName.Text = String.Empty
        txtAmtWagerWinnings.Text = String.Empty
        txtCashierNumber.Text = String.Empty

        txtWindowNumber.Text = String.Empty
        txtFirstId.Text = String.Empty
        txtSecondId.Text = String.Empty

        txtStateName.Text = String.Empty
        txtStateId.Text = String.Empty
        txtStateWinnings.Text = String.Empty
        txtStateTaxWithheld.Text = String.Empty

        txtLocalWinnings.Text = String.Empty
        txtLocalTaxWithheld.Text = String.Empty
        txtLocalName.Text = String.Empty


        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same clearing as ResetTaxData, except that chkIsCorrected and Vm.TransId are left untouched.
    ''' The corrected flag and the transaction id therefore stay as they were while the amounts are
    ''' blanked.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked

        txtAmtReportWinnings.Text = String.Empty
        dptDateWon.Text = String.Empty
        cboWagerType.SelectedIndex = 0
        txtTypeWager.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtTransactionName.Text = String.Empty
        txtRaceName.Text = String.Empty
        txtAmtWagerWinnings.Text = String.Empty
        txtCashierNumber.Text = String.Empty

        txtWindowNumber.Text = String.Empty
        txtFirstId.Text = String.Empty
        txtSecondId.Text = String.Empty

        txtStateName.Text = String.Empty
        txtStateId.Text = String.Empty
        txtStateWinnings.Text = String.Empty
        txtStateTaxWithheld.Text = String.Empty

        txtLocalWinnings.Text = String.Empty
        txtLocalTaxWithheld.Text = String.Empty
        txtLocalName.Text = String.Empty


    End Sub

End Class
