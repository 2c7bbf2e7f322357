' Copies the first row of two shared DataTables on BaseIrsFormVm into both the view model and the
' form's text boxes: DtFiler holds the payer and DtTax holds the recipient. FillData fills the
' payer, then the recipient, then the year box. SetNewViewModelByBtn asks the view model to
' retrieve payer data for a filer id, fills only the payer fields through FillPayerData, and then
' clears the recipient and tax fields. Nested objects (recipient, parent filer, addresses, filer
' phone) are created when missing before anything is written to them. Tax ids are decrypted as
' they are read.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shows the filer's second name line from the EntityName2 column; unlike the first name line,
    ''' the value is not copied into the view model.
    ''' </summary>
    Public WithEvents txtFilerEntityName2 As TextBox


    ''' <summary>
    ''' Reads only row 0 of each table, and skips a section when its table has no rows. The
    ''' recipient section also reads filerId from DtFiler row 0 for the state lookup, so it expects
    ''' the filer table to have a row.
    ''' </summary>
    Private Sub FillData()
        ' If no current recipient entity vm, make one.
        If Me.Vm.CurrRecipientVm Is Nothing Then
            ' Created first so that every later line can dereference CurrRecipientVm without a
            ' null check.
            Me.Vm.CurrRecipientVm = New RecipientVm()
        End If

        ' Fill the Filer (Payer) info
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            ' Make sure there's an entity record to fill.
            If Me.Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            With BaseIrsFormVm.DtFiler
                ' The database stores the tax id encrypted, so the view model and the text box
                ' both receive the decrypted value.
                Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(.Rows(0).Item("TaxId").ToString()) ' Tax Id is encrypted in the DB.
                Me.txtFilerFederalTaxId.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = .Rows(0).Item("EntityName1").ToString()
                Me.txtFilerEntityName1.Text = .Rows(0).Item("EntityName1").ToString()
                Me.txtFilerEntityName2.Text = .Rows(0).Item("EntityName2").ToString()

                If Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then

                    Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
                End If
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = .Rows(0).Item("AddressStreetLine1").ToString()
                Me.txtFilerAddressLine1.Text = .Rows(0).Item("AddressStreetLine1").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = .Rows(0).Item("AddressStreetLine2").ToString()
                Me.txtFilerAddressLine2.Text = .Rows(0).Item("AddressStreetLine2").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = .Rows(0).Item("AddressCity").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = .Rows(0).Item("AddressStateOrProvince").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = .Rows(0).Item("AddressCountryCode").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = .Rows(0).Item("AddressPostalCode").ToString()
                Dim country As String
                ' UCase makes "us" and "US" both count as domestic. For example, Austin, TX, US,
                ' 78701 gives "Austin, TX 78701". A non-US code puts whatever Vm.GetCountry
                ' returns between the state and the postal code, set off by commas.
                If UCase(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                    country = ", " & Vm.GetCountry(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
                Else
                    country = " "
                End If
                Me.txtFilerAddressCityStateZip.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince _
                    & country & Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

                If Me.Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                    Me.Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
                End If
                Me.Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = .Rows(0).Item("Phone").ToString()
                Me.txtFilerPhone.Text = .Rows(0).Item("Phone").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = .Rows(0).Item("CompContactName").ToString()
                ' The id goes through CInt on its string form, so an empty or non-numeric filerId
                ' throws here after the other payer fields are already set.
                Me.Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(.Rows(0).Item("filerId").ToString())
            End With
        End If

        ' Fill in Recipient's data
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' The tax row's EntityName2 column feeds both ParentCompany and EntityName2, and the
            ' company name box shows it.
            Me.Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            Me.Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()

            Me.txtCompanyName.Text = Me.Vm.CurrRecipientVm.ParentCompany

            Me.Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0).Item("TaxId").ToString()) ' Tax Id is encrypted in the DB.
            Me.txtRecipientTaxId.Text = Me.Vm.CurrRecipientVm.TaxId
            ' Records whether the recipient's tax id is an SSN, from the isTaxIdSSN column.
            Me.Vm.CurrRecipientVm.IsTaxIdSsn = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("isTaxIdSSN")), True, False)


            Me.Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameFirst").ToString()
            Me.txtRecipientNameFirst.Text = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameFirst").ToString()


            Me.Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameMiddle").ToString()
            Me.txtRecipientNameMiddleInitial.Text = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameMiddle").ToString()
            Me.Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameLast").ToString()
            Me.txtRecipientNameLast.Text = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameLast").ToString()
            Me.Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameSuffix").ToString()
            Me.txtRecipientNameSuffix.Text = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameSuffix").ToString()

            If Me.Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Me.Vm.CurrRecipientVm.EntityAddress = New AddressInfo
            End If
            Me.Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine1").ToString()
            Me.txtRecipientAddressLine1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine1").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine2").ToString()
            Me.txtRecipientAddressLine2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine2").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()

            Me.Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()

            Me.Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()

            ' This compares the raw column rather than the property. The recipient line puts the
            ' country last, after the postal code, which differs from the payer's order.
            If UCase(BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()) <> "US" Then
                Dim country = ", " & Vm.GetCountry(Me.Vm.CurrRecipientVm.EntityAddress.CountryCode)
                ' The city is trimmed so that trailing padding doesn't leave a gap before its
                ' comma.
                Me.txtRecipientAddressCityStateCountryPostalCode.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() _
                       & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString() & country
            Else
                Me.txtRecipientAddressCityStateCountryPostalCode.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() _
                & " " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            End If

            ' Drops each " ," pair that an empty part leaves behind. For example, "Paris, IDF, ,
            ' France" with no postal code becomes "Paris, IDF, France".
            Me.txtRecipientAddressCityStateCountryPostalCode.Text = Replace(txtRecipientAddressCityStateCountryPostalCode.Text, " ,", "")
            ' RecipientId and Id are separate columns. The view model receives both, but the label
            ' shows only RecipientId.
            Me.Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString())
            Me.lbId.Text = BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString()
            Me.Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("Id").ToString())
            ' Unlike the filer's phone, the recipient's Phone object is not created here, so it
            ' has to exist already.
            Me.Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0).Item("Phone").ToString()
            ' The account number is filled only when the box is empty, so a value already typed or
            ' loaded is kept.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("ControlId").ToString()
            End If
            ' Looks up the recipient's trimmed state code for the current filer. The result feeds
            ' the state code and state id boxes below.
            Dim dtState = New StateCodeVm().GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString().Trim, CInt(BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString()))

            ' All three conditions must hold: the state box is blank, the lookup found a row, and
            ' the country is US. Otherwise the state boxes stay as they are. The StateID comes
            ' from the first row the lookup returns.
            If txtStateCode1.Text.Trim = "" AndAlso dtState.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString().ToUpper().Trim() = "US" Then
                txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString().ToUpper().Trim()
                txtStateId1.Text = dtState.Rows(0).Item("StateID").ToString().Trim()
            End If
        End If
        ' Keeps the last two digits of the tax year, so 2023 becomes "23". This needs the year's
        ' string to have at least four characters.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)
    End Sub

    ''' <summary>
    ''' The payer is switched in a fixed order. The view model retrieves the data for this filer id
    ''' first, because FillPayerData reads BaseIrsFormVm.DtFiler. Then the recipient and tax fields
    ''' are cleared, the id is stored, BChange is cleared and the control is enabled. The ByRef
    ''' argument is never assigned.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Me.Vm.RetrievePayerData(filer)
        Me.FillPayerData()
        Me.ResetOnlyRecipientData()
        Me.ResetTaxData()

        _payerId = filer
        Me.BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Repeats the payer half of FillData but skips the recipient, state and year fields. A change
    ''' to the payer mapping in one copy needs the same change in the other.
    ''' </summary>
    Private Sub FillPayerData()
        ' If no current recipient entity vm, make one.
        If Me.Vm.CurrRecipientVm Is Nothing Then
            Me.Vm.CurrRecipientVm = New RecipientVm()
        End If

        ' Fill the Filer (Payer) info
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            ' Make sure there's an entity record to fill.
            If Me.Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            With BaseIrsFormVm.DtFiler
                ' Decrypted for the same reason as in FillData: the database keeps the tax id
                ' encrypted.
                Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(.Rows(0).Item("TaxId").ToString()) ' Tax Id is encrypted in the DB.
                Me.txtFilerFederalTaxId.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = .Rows(0).Item("EntityName1").ToString()
                Me.txtFilerEntityName1.Text = .Rows(0).Item("EntityName1").ToString()
                Me.txtFilerEntityName2.Text = .Rows(0).Item("EntityName2").ToString()

                If Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then

                    Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
                End If
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = .Rows(0).Item("AddressStreetLine1").ToString()
                Me.txtFilerAddressLine1.Text = .Rows(0).Item("AddressStreetLine1").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = .Rows(0).Item("AddressStreetLine2").ToString()
                Me.txtFilerAddressLine2.Text = .Rows(0).Item("AddressStreetLine2").ToString()
                ' Here the country code is set before the city, while FillData sets it after the
                ' city. The result is the same because the formatting below runs only after all
                ' four address fields are set.
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = .Rows(0).Item("AddressCountryCode").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = .Rows(0).Item("AddressCity").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = .Rows(0).Item("AddressStateOrProvince").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = .Rows(0).Item("AddressPostalCode").ToString()
                Dim country As String
                ' The same format as FillData: a US address gives "City, ST 12345", and any other
                ' code inserts the GetCountry result, set off by commas, before the postal code.
                If UCase(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                    country = ", " & Vm.GetCountry(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
                Else
                    country = " "
                End If
                Me.txtFilerAddressCityStateZip.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince _
                    & country & Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

                If Me.Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                    Me.Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
                End If
                Me.Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = .Rows(0).Item("Phone").ToString()
                Me.txtFilerPhone.Text = .Rows(0).Item("Phone").ToString()
                Me.Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = .Rows(0).Item("CompContactName").ToString()
                ' The filer id is parsed last, so a non-numeric value throws only after every
                ' other payer field and box has been filled.
                Me.Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(.Rows(0).Item("filerId").ToString())
            End With
        End If

    End Sub

End Class
