' Loads the payer (filer) and recipient details of a 1099-NEC form from the first row of the
' shared DataTables BaseIrsFormVm.DtFiler and BaseIrsFormVm.DtTax into both the view model Vm and
' the control's text boxes. FillPayerData copies only the filer row, while FillData copies the
' filer row, then the recipient row, then sets the two-digit year. SetNewViewModelByBtn asks Vm
' for a payer's data, shows it through FillPayerData and then clears the recipient and tax fields.
' Both fill methods create any missing nested view-model objects before writing to them, and
' decrypt stored tax ids before showing them.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099NecUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Switches the control to another payer. The order matters: payer data is requested before
    ''' FillPayerData reads DtFiler row 0, and the recipient and tax resets come after it, so only
    ''' the payer fields stay filled. The filer argument is passed ByRef but never reassigned here.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()

        ' Clears recipient and tax inputs after the payer fill, leaving the just-loaded payer
        ' fields untouched.
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        ' BChange is cleared only after all fields for the new payer have been written and reset.
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Uses only row 0 of each table. If a table has no rows, its whole section is skipped and the
    ''' matching text boxes keep whatever they showed before. The filer section follows the same
    ''' mapping as FillPayerData.
    ''' </summary>
    Private Sub FillData()
        ' Every assignment below goes through CurrRecipientVm, so it has to exist before anything
        ' else runs.
        If (Vm.CurrRecipientVm Is Nothing) Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        If (BaseIrsFormVm.DtFiler.Rows.Count > 0) Then
            If (Vm.CurrRecipientVm.ParentFilerVm Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' The tax id is held encrypted in the table and is decrypted before it reaches the
            ' view model and the text box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            txtFilerFederalTaxId.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            txtFilerEntityName1.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            ' EntityName2 of the filer goes only to the text box, not to the view model.
            txtFilerEntityName2.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString
            If (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If


            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString
            Dim country As String

            ' For a non-US code the country name from Vm.GetCountry sits between state and postal
            ' code, e.g. "Toronto, ON, <country name>, M5V 2T6"; for US only a space separates
            ' them.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                country = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If (Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            txtFilerPhone.Text = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString
        End If

        ' The recipient section needs a DtTax row, and further down it also reads DtFiler row 0
        ' for the state lookup.
        If (BaseIrsFormVm.DtTax.Rows.Count > 0) Then


            ' The same EntityName2 cell feeds ParentCompany, the recipient's EntityName2 and the
            ' company text box.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString)
            txtRecipientTaxId.Text = Vm.CurrRecipientVm.TaxId
            ' Assigned from the raw cell value with an implicit conversion, unlike the string
            ' fields around it that go through ToString.
            Vm.CurrRecipientVm.IsTaxIdSsn = BaseIrsFormVm.DtTax.Rows(0)("isTaxIdSSN")
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString
            txtRecipientNameFirst.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString
            txtRecipientNameMiddleInitial.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString
            txtRecipientNameLast.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString
            txtRecipientNameSuffix.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString

            If (Vm.CurrRecipientVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString
            txtRecipientAddressLine1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString
            txtRecipientAddressLine2.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString

            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString

            ' Unlike the filer layout, the recipient layout puts the country name after the postal
            ' code, and the city is trimmed here.
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString) <> "US" Then

                Dim country As String = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)

                txtRecipientAddressCityStateCountryPostalCode.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString.Trim & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() & country
            Else
                txtRecipientAddressCityStateCountryPostalCode.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString.Trim & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If
            ' Removes every space-plus-comma pair, which collapses an empty state: "Toronto, ,
            ' M5V" becomes "Toronto, M5V", and a trailing space in "ON " gives "ON M5V".
            txtRecipientAddressCityStateCountryPostalCode.Text = Replace(txtRecipientAddressCityStateCountryPostalCode.Text, " ,", "")

            ' RecipientId goes to Vm and the lbId label, while the separate Id column goes to
            ' CurrRecipientVm.Id.
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString
            lbId.Text = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString
            ' Unlike the filer phone, no PhoneNumberVm is created here, so CurrRecipientVm.Phone
            ' must already be set.
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString
            ' An account number already typed in is kept, and ControlId is used only to fill an
            ' empty box.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If
            Dim dt As DataTable

            Dim objSC As New StateCodeVm
            ' The lookup takes the recipient's trimmed state code and the filer id from DtFiler
            ' row 0, converted with CInt. That row must exist and hold a numeric id.
            dt = objSC.GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString.Trim, CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString))
            ' State code and id are filled only when the state box is still blank, the lookup
            ' returned a row and the recipient's country, trimmed and upper-cased, is US. A value
            ' the user entered is never overwritten.
            If txtStateCode1.Text.Trim = "" AndAlso dt.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString.ToUpper.Trim = "US" Then
                txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString.ToUpper.Trim
                txtStateId1.Text = dt.Rows(0)("StateID").ToString.Trim
            End If

        End If
        ' Takes the third and fourth characters of SoftwareTaxYear, the last two digits of a
        ' four-digit year. A value shorter than four characters would make Substring throw.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString.Substring(2, 2)
    End Sub

    ''' <summary>
    ''' Fills only the payer side. It is used when a payer is picked, so recipient fields are left
    ''' for SetNewViewModelByBtn to reset.
    ''' </summary>
    Private Sub FillPayerData()
        If (Vm.CurrRecipientVm Is Nothing) Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        If (BaseIrsFormVm.DtFiler.Rows.Count > 0) Then
            If (Vm.CurrRecipientVm.ParentFilerVm Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' The stored tax id is encrypted and is decrypted before it is shown and kept in the
            ' view model.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            txtFilerFederalTaxId.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            txtFilerEntityName1.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            txtFilerEntityName2.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString
            If (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If


            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString
            Dim country As String

            ' This comparison is case-insensitive, so "us" also gives the US layout, e.g.
            ' "Austin, TX 78701".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                country = " "
            End If
            ' With a non-US code this yields "City, State, <country name>, Postal". The city is
            ' not trimmed here, unlike the recipient line in FillData.
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If (Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            txtFilerPhone.Text = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            ' The filer id is kept as the text of the cell, the same cell FillData later converts
            ' with CInt for the state lookup.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString
        End If

    End Sub
End Class
