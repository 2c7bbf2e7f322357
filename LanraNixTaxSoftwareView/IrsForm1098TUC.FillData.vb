' Loads the payer and the recipient of the current form from the first row of two shared
' DataTables, BaseIrsFormVm.DtFiler and BaseIrsFormVm.DtTax. Values are copied into the recipient
' view model and its parent filer view model, and the text boxes are then filled from those
' models, so the models and the screen hold the same values. The reset methods clear the controls
' for a blank form or for a correction. The small event handlers keep the BChange flag and the
' amount-box input in order.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Partial Public Class IrsForm1098Tuc
    Inherits System.Windows.Forms.UserControl

    Private Sub FillData()

        ' A recipient view model is created first because both branches below write through
        ' Vm.CurrRecipientVm.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        ' Only row 0 is read, and an empty table leaves the filer fields as they were.
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            ' The filer, address and phone objects are created only when missing, so an existing
            ' object is reused and its fields are overwritten.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If

            Vm.CurrRecipientVm.ParentFilerVm.IsTaxIdSsn = BaseIrsFormVm.DtFiler.Rows(0)("IsTaxIdSSN").ToString

            Vm.CurrRecipientVm.ParentFilerVm.BusinessEntityId = BaseIrsFormVm.DtFiler.Rows(0)("Id").ToString()
            ' This value from the Id column is replaced at the end of the block by the filerId
            ' column.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("Id").ToString()
            ' The TaxId stored in the table is decrypted here, so the model and txtFederalNum hold
            ' the plain value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString
            If (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString
            If (Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1.ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2.ToString
            Dim strTemp As String

            ' Non-US addresses get the country name between state and postal code, for example
            ' "Springfield, IL 62701" for US but "City, State, <country name>, Postal" otherwise.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                strTemp = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                strTemp = " "
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & strTemp & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString

            ' CInt throws if the filerId column is empty or not numeric.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If


        ' The recipient is filled from the first DtTax row, and an empty table leaves it
        ' unchanged.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then

            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString
            ' CBool of the column text throws unless the text converts to a Boolean.
            Vm.CurrRecipientVm.IsTaxIdSsn = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsTaxIdSsn").ToString), True, False)
            ' As for the filer, the stored TaxId is decrypted before it is shown in txtTaxpayerNo.
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString()
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString
            If (Vm.CurrRecipientVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.TaxId.ToString
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString

            ' Vm.RecipientId comes from the RecipientId column, while the recipient's own Id is
            ' converted again from the Id column. Both CInt calls throw on non-numeric text.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString())
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString

            ' The city line is built from the raw row values rather than from the model. City is
            ' trimmed, and for non-US addresses the country name is added at the end.
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then

                Dim strTemp As String
                strTemp = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)

                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() & strTemp
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If
            ' Removing " ," drops the gap left by an empty part: city "Paris", empty state and
            ' postal "75001" give "Paris, , 75001, …", which becomes "Paris, 75001, …".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            ' The account number comes from ControlId only when the box is empty, so a value
            ' already entered is kept.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the whole form and disables it when no recipient is selected.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' BChange is cleared after the resets, so change events raised while clearing do not leave
        ' the form marked as modified.
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears only the displayed payer and recipient text. The view models keep their values.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        chkIsSsnRecipient.CheckState = CheckState.Unchecked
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
    ''' Clears every box and check box of the form data. It also clears the account number, the
    ''' corrected flag and Vm.TransId, and leaves the void box disabled.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        txtAccountNumber.Text = String.Empty

        chkHalfTime.CheckState = CheckState.Unchecked
        chkIsSsnRecipient.CheckState = CheckState.Unchecked
        chkBegininJanuary.CheckState = CheckState.Unchecked
        chkGraduate.CheckState = CheckState.Unchecked
        chkIsVoid.CheckState = CheckState.Unchecked
        txtQualifiledReceived.Text = String.Empty
        txtAdjustmentsYear.Text = String.Empty
        txtScholarships.Text = String.Empty
        txtInsrefund.Text = String.Empty
        txtAdjustCsholarships.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Clears the same amounts and check boxes as ResetTaxData. It keeps chkIsCorrected,
    ''' txtAccountNumber and Vm.TransId, so a correction stays tied to the original record.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkHalfTime.CheckState = CheckState.Unchecked
        chkIsSsnRecipient.CheckState = CheckState.Unchecked
        chkBegininJanuary.CheckState = CheckState.Unchecked
        chkGraduate.CheckState = CheckState.Unchecked
        txtQualifiledReceived.Text = String.Empty
        txtAdjustmentsYear.Text = String.Empty
        txtScholarships.Text = String.Empty
        txtInsrefund.Text = String.Empty
        txtAdjustCsholarships.Text = String.Empty
    End Sub



    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click

        ' The file is found under the application folder in Vm.StrFolder and opens in the
        ' desktop's PDF viewer.
        Vm.OpenInstruction(Vm.F1098TInstruction)
        ' Puts the cursor back to the default once the instruction file has been opened.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shared by many text boxes through their common signature, so any edit marks the form as
    ''' modified.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)

        BChange = True
    End Sub
    ''' <summary>
    ''' Does the same as the text handler for check boxes.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub
    ''' <summary>
    ''' Normalises an amount when focus leaves the box. Commas are removed first so that
    ''' FormatNumber gets the bare number, for example "1,234.5" is passed as "1234.5".
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim tmpBox As TextBox = DirectCast(sender, TextBox)
        Dim tempText As String = tmpBox.Text
        ' MaxLength limits only what the user types, so the formatted text written back below is
        ' not cut to 16 characters.
        tmpBox.MaxLength = 16
        tempText = Replace(tempText, ",", String.Empty)
        tmpBox.Text = ValidationList.FormatNumber(tempText, True)
    End Sub
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Only digits, backspace and the period get through. Char.IsNumber also accepts other
        ' Unicode numeric characters, and any other key press is swallowed by setting Handled.
        If (Not [Char].IsNumber(e.KeyChar)) AndAlso (e.KeyChar <> ChrW(Keys.Back)) AndAlso (e.KeyChar <> CChar(".")) Then
            e.Handled = True
        End If

    End Sub
End Class
