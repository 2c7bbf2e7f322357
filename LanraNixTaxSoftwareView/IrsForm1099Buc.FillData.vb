' Moves data between this Form 1099-B control's inputs and its view model `Vm`. `FillData` reads
' the first row of `BaseIrsFormVm.DtFiler` (payer) and of `BaseIrsFormVm.DtTax` (recipient),
' decrypts their tax IDs, stores the values on `Vm.CurrRecipientVm` and echoes them into the
' read-only display boxes. `CopyViewToVm` goes the other way and normalises typed amounts and
' codes before they reach `Vm`. The state-code `KeyUp` handlers fill in a state ID scoped to
' `_payerId`, and `ResetWithoutRecipient` disables the control and blanks what `FillData`
' displayed.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Buc
    Inherits UserControl

#Region "Methods"

    ''' <summary>
    ''' Copies every editable field into `Vm`; each call overwrites all of these `Vm` properties,
    ''' with no merging.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsCorrected = chkIsCorrected.CheckState
        Vm.IsVoid = chkIsVoid.CheckState
        ' The account number is upper-cased and trimmed, so " ab12 " is stored as "AB12".
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper().Trim()
        ' Index 0 of the 8949 combo counts as "no code", as does -1 (nothing selected). Only index
        ' 1 or higher sends its `SelectedValue` to `Vm`.
        If cbb8949.SelectedIndex < 1 Then
            Vm.Form8949Code = String.Empty
        Else
            Vm.Form8949Code = cbb8949.SelectedValue.ToString()
        End If
        ' The property description, CUSIP and dates are stored exactly as typed; only the 8949
        ' description is trimmed.
        Vm.PropertyDescription = txtPropertyDescription.Text
        Vm.Form8949CodeDescription = txtFORM8949CodeDescription.Text.Trim()
        Vm.Cusip = txtCUSIP.Text
        Vm.DateAcquired = txtDateAcquired.Text
        Vm.DateSold = txtDateSold.Text
        ' For proceeds and the four contract/profit amounts, accounting-style parentheses become a
        ' sign. After `TrimCommaSeparator`, ")" is dropped and "(" turns into "-", so "(1250.00)"
        ' becomes "-1250.00". Cost, market discount, wash sales, federal tax, bartering and state
        ' withholding skip this step, so parentheses in them are kept.
        Vm.AmtProceeds = ValidationList.TrimCommaSeparator(Me.txtAmtProceeds.Text)
        Vm.AmtProceeds = Replace(Vm.AmtProceeds, ")", "")
        Vm.AmtProceeds = Replace(Vm.AmtProceeds, "(", "-")
        Vm.AmtCost = ValidationList.TrimCommaSeparator(Me.txtAmtCost.Text)
        Vm.AmtMarketDiscount = ValidationList.TrimCommaSeparator(Me.txtAmtMarketDiscount.Text)
        Vm.AmtWashSales = ValidationList.TrimCommaSeparator(Me.txtAmtWashSales.Text)
        Vm.AmtFederalTax = ValidationList.TrimCommaSeparator(txtAmtFederalTax.Text)
        Vm.AmtCurrentClosedContract = ValidationList.TrimCommaSeparator(Me.txtAmtCurrentClosedContract.Text)
        Vm.AmtCurrentClosedContract = Replace(Vm.AmtCurrentClosedContract, ")", "")
        Vm.AmtCurrentClosedContract = Replace(Vm.AmtCurrentClosedContract, "(", "-")
        Vm.AmtPriorOpenContract = ValidationList.TrimCommaSeparator(Me.txtAmtPriorOpenContract.Text)
        Vm.AmtPriorOpenContract = Replace(Vm.AmtPriorOpenContract, ")", "")
        Vm.AmtPriorOpenContract = Replace(Vm.AmtPriorOpenContract, "(", "-")
        Vm.AmtCurrentOpenContract = ValidationList.TrimCommaSeparator(Me.txtAmtCurrentOpenContract.Text)
        Vm.AmtCurrentOpenContract = Replace(Vm.AmtCurrentOpenContract, ")", "")
        Vm.AmtCurrentOpenContract = Replace(Vm.AmtCurrentOpenContract, "(", "-")
        Vm.AmtAggregateProfit = ValidationList.TrimCommaSeparator(Me.txtAmtAggregateProfit.Text)
        Vm.AmtAggregateProfit = Replace(Vm.AmtAggregateProfit, ")", "")
        Vm.AmtAggregateProfit = Replace(Vm.AmtAggregateProfit, "(", "-")
        Vm.AmtBartering = ValidationList.TrimCommaSeparator(Me.txtAmtBartering.Text)
        ' State codes and state ID numbers are upper-cased and trimmed, so "tx " is stored as
        ' "TX".
        Vm.State1 = txtState1.Text.ToUpper().Trim()
        Vm.State2 = txtState2.Text.ToUpper().Trim()
        Vm.StateIdNo1 = txtStateIdNo1.Text.ToUpper().Trim()
        Vm.StateIdNo2 = txtStateIdNo2.Text.ToUpper().Trim()
        Vm.StateTaxWithheld1 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld2.Text)

        ' The remaining flags take each check box's `CheckState` directly.
        Vm.IsSecondTaxIdNoted = chkIsSecondTaxIdNoted.CheckState
        Vm.IsIrsReported = chkIsIrsReported.CheckState
        Vm.IsLongTerm = chkIsLongTerm.CheckState
        Vm.IsOrdinary = chkIsOrdinary.CheckState
        Vm.IsShortTerm = chkIsShortTerm.CheckState
        Vm.IsNoncovered = chkIsNoncovered.CheckState
        Vm.IsLossNotAllowed = chkIsLossNotAllowed.CheckState
        Vm.IsGrossProceeds = chkIsGrossProceeds.CheckState
        Vm.IsNetProceeds = chkIsNetProceeds.CheckState
        Vm.IsCollectibles = chkIsCollectibles.CheckState
        Vm.IsQof = chkIsQOF.CheckState
        Vm.IsFatca = chkIsFATCA.CheckState
    End Sub
    ''' <summary>
    ''' Fills the payer and recipient sections from the first row of each `BaseIrsFormVm` table. If
    ''' a table has no rows, that section keeps its earlier `Vm` values and text.
    ''' </summary>
    Private Sub FillData()

        ' `CurrRecipientVm` is created on demand because every later assignment goes through it.
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            ' The `TaxId` column is stored encrypted and is decrypted before it is kept in `Vm`
            ' and shown in `txtFederalNum`.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two entity names are joined with one space, so an empty `EntityName2` leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim _extracountry As String
            ' `UCase` makes "us" count as US. For any other code, the country name from
            ' `GetCountry` goes between state and postal code. Example: Toronto/ON/CA/M5V gives
            ' "Toronto, ON, <country name>, M5V", while Austin/TX/US/78701 gives "Austin, TX
            ' 78701".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                _extracountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                _extracountry = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " &
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince &
                                               _extracountry &
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            ' Phone and address objects are created only when missing, so existing objects are
            ' reused and their fields overwritten.
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' The filer row's `filerId` becomes the payer `Id`; the same column is used again
            ' below for the recipient's state lookup.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()
        End If

        ' The recipient comes from the first `DtTax` row; `ParentCompany` and `EntityName2` both
        ' take its `EntityName2` column.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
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

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.EntityAddress = New AddressInfo
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Dim _extracountry As String
            ' For recipients the country name goes after the postal code rather than before it.
            ' Example: "Paris, IDF, 75001, <country name>".
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                _extracountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = (BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() & _extracountry)
            Else
                txtRecipientAddressCityStateZip.Text = (BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString())
            End If
            ' Removing " ," collapses an empty state. City "Paris" with no state first gives
            ' "Paris, , 75001", which becomes "Paris, 75001".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString()
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()
            ' The state-ID lookup is keyed by the recipient's trimmed state code and the payer's
            ' `filerId`.
            Dim _dtState As DataTable = (New StateCodeVm).GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim(), BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())

            ' State 1 is pre-filled only if the user has left it blank, the recipient is in the US
            ' and the lookup finds a row. A state already typed is never overwritten.
            If txtState1.Text.Trim() = "" Then
                If _dtState.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim() = "US" Then
                    txtState1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper().Trim()
                    txtStateIdNo1.Text = _dtState.Rows(0)("StateID").ToString().Trim()
                End If
            End If

            ' The account number box shows the tax row's `ControlId` and replaces whatever it held
            ' before.
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
        End If
    End Sub
    ''' <summary>
    ''' Runs on every key release. When the typed code matches a state for `_payerId`, it runs the
    ''' lookup again to read `StateID`. With no match, the state ID box is left as it was.
    ''' </summary>
    Private Sub txtState1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState1.KeyUp

        Dim _svm As New StateCodeVm

        If _svm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            txtStateIdNo1.Text = _svm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as for state 1, applied to the second state pair.
    ''' </summary>
    Private Sub txtState2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState2.KeyUp

        Dim _svm As New StateCodeVm

        If _svm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
            txtStateIdNo2.Text = _svm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub
    ''' <summary>
    ''' Disables the whole control first, so nothing can be edited until a recipient is loaded
    ''' again. It then clears both sections and sets `BChange` to `False` as the final step.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub
    ''' <summary>
    ''' Blanks only the displayed payer and recipient text. `Vm`, the state boxes and the account
    ''' number keep their values.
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

    End Sub

#End Region

End Class
