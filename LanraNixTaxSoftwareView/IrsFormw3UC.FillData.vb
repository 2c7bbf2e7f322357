' Code for a W-3 transmittal user control that fills the on-screen form and the filer view-model
' from the first rows of two data tables, then controls what the user may type and tracks whether
' anything changed. FillData copies filer identity, address, contact and payer/employer kind from
' BaseIrsFormVm.DtFiler into Vm.CurrRecipientVm.ParentFilerVm and the text boxes. FillTaxData
' copies the summed wage and tax amounts from BaseIrsFormVm.DtTax. The Load handler wires events
' and groups the check boxes, and BChange is the shared dirty flag that edits set and loads clear.
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsFormw3Uc
    Inherits UserControl

    ''' <summary>
    ''' Does nothing when DtFiler has no rows, so the controls keep whatever they showed before.
    ''' Missing nested view-model objects are created on demand so each assignment below has a
    ''' target. CInt(filerId) throws for a non-numeric id, and nothing in this method catches that.
    ''' </summary>
    Private Sub FillData(ByVal filerId As String)

        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(filerId)
            ' The stored TaxId is decrypted before it is kept in the view-model and shown, so
            ' txtFilerEIN shows the plain value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString

            txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a single space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            ' txtEmail is set here from the Email column and set again further down from
            ' CompContactEmail, so the later value is the one shown.
            txtFaxNum.Text = BaseIrsFormVm.DtFiler.Rows(0)("Fax").ToString
            txtEmail.Text = BaseIrsFormVm.DtFiler.Rows(0)("Email").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString
            ' Holds the separator between state and postal code: a comma-wrapped country name for
            ' foreign addresses, a single space otherwise.
            Dim country As String
            ' UCase makes the check case-insensitive, so "us" and "US" both count as domestic. For
            ' any other code the country name goes between state and postal code, as in "Toronto,
            ' ON, Canada, M5V". A US address reads "Austin, TX 78701".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                country = ", " & vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                country = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            ' The contact fields come from the CompContact* columns, not the filer's own Email
            ' column read above.
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            txtContactPerson.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactPerson
            Vm.CurrRecipientVm.ParentFilerVm.ContactEmail = BaseIrsFormVm.DtFiler.Rows(0)("CompContactEmail").ToString
            txtEmail.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactEmail
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' The same phone number fills both txtFilerPhone and txtPhoneNum.
            txtPhoneNum.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' The stored text is compared with each enum description in turn, and only the first
            ' match checks its box. For example, if the text equals the PayerMilitary description,
            ' only cbIsMilitary is checked. If no description matches, no payer box is checked
            ' here.
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString
            If Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Payer941) Then
                cbIs941.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.PayerMilitary) Then
                cbIsMilitary.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Payer943) Then
                cbIs943.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Payer944) Then
                cbIs944.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.PayerCT1) Then
                cbIsCT1.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.PayerHshld) Then
                cbIsHshld.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.PayerMedicare) Then
                cbIsMedicare.CheckState = CheckState.Checked
            End If
            ' Uses the same matching as the payer kind, against KindOfEmployerEnum descriptions
            ' and the employer check boxes.
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString
            If Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.EmployerNone) Then
                cbIsNoneApply.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.Employer501c) Then
                cbIs501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.EmployerStateLocalNon501c) Then
                cbIsStateLocalNon501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.EmployerStateLocal501c) Then
                cbIsStateLocal501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.EmployerFederal) Then
                cbIsFederal.CheckState = CheckState.Checked
            End If
            ' Keeps the loaded payer kind as a string for use outside this method.
            _selectedKindOfPayer = Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer
        End If


    End Sub

    ''' <summary>
    ''' The order matters. Colors are applied and handlers are wired first, and BChange is cleared
    ''' last, so the control starts as unmodified even if setup raised change events.
    ''' </summary>
    Private Sub IrsFormw3UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LanraNix.Utilities.View.WinForms.Style.ChangeFormColors(Me)
        LanraNix.Utilities.View.WinForms.Style.ChangeControlColors(Me)
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear.ToString
        LoadCheckBoxes()
        BChange = False
    End Sub


    ''' <summary>
    ''' Sorts the check boxes into payer and employer groups, so code elsewhere can treat each kind
    ''' as a set. Each call appends to the lists and does not clear them.
    ''' </summary>
    Private Sub LoadCheckBoxes()
        _kindOfPayers.Add(cbIs941)
        _kindOfPayers.Add(cbIsMilitary)
        _kindOfPayers.Add(cbIs943)
        _kindOfPayers.Add(cbIs944)
        _kindOfPayers.Add(cbIsCT1)
        _kindOfPayers.Add(cbIsHshld)
        _kindOfPayers.Add(cbIsMedicare)
        _kindOfEmployers.Add(cbIsNoneApply)
        _kindOfEmployers.Add(cbIs501c)
        _kindOfEmployers.Add(cbIsStateLocal501c)
        _kindOfEmployers.Add(cbIsStateLocalNon501c)
        _kindOfEmployers.Add(cbIsFederal)
    End Sub


    ''' <summary>
    ''' The old binding is cleared first. The combo box is bound again only when DtTaxStates has
    ''' more than one row, so with zero or one row it stays empty. DisplayMember and ValueMember are
    ''' set before DataSource, so the binding shows StateCode and yields Id.
    ''' </summary>
    Private Sub LoadStates()
        cbbState.DataSource = Nothing
        If Vm.DtTaxStates.Rows.Count > 1 Then
            cbbState.DisplayMember = "StateCode"
            cbbState.ValueMember = "Id"
            cbbState.DataSource = Vm.DtTaxStates
        End If
    End Sub

    ''' <summary>
    ''' Any exception, such as a bad FilerId or a DBNull in IsSickPay, is caught and shown in a
    ''' message box titled "W-3" and is not rethrown.
    ''' </summary>
    Private Sub FillTaxData()
        Try
            If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
                ' A row whose FilerId is empty leaves every field untouched, yet BChange is still
                ' cleared below.
                If BaseIrsFormVm.DtTax.Rows(0)("FilerId").ToString() <> String.Empty Then
                    vm.Id = CType(BaseIrsFormVm.DtTax.Rows(0)("FilerId").ToString(), Integer)
                    txtControlNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlNo").ToString()
                    ' IsSickPay is cast straight to Boolean, so a null database value throws and
                    ' goes to the Catch below.
                    _cbIsThirdPartySickPay.CheckState = If((CType(BaseIrsFormVm.DtTax.Rows(0)("IsSickPay"), [Boolean])), CheckState.Checked, CheckState.Unchecked)
                    txtTotalNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("W2Num").ToString()
                    txtEstablishmentNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("Establishment").ToString()
                    txtWages.Text = Vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumWages").ToString())
                    txtFedIncomeTWH.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumFedIncomeTWH").ToString())
                    txtSSWages.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumSSWages").ToString())
                    txtSSTWH.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumSSTWH").ToString())
                    txtMedicareWagesTips.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumMedicareWagesTips").ToString())
                    txtMedicareTWH.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumMedicareTWH").ToString())
                    txtSSTips.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumSSTips").ToString())
                    txtAllocatedTips.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumAllocatedTips").ToString())
                    txtDependentCareBenefits.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumDependentCareBenefits").ToString())
                    txtNonqualifiedPlans.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumNonqualifiedPlans").ToString())
                    ' ThirdPartySickPay and OtherEIN are shown as stored. Unlike the amount
                    ' fields, they do not go through GetNumEmpty and are not blanked when zero.
                    txtThirdPartySickPay.Text = BaseIrsFormVm.DtTax.Rows(0)("ThirdPartySickPay").ToString()
                    txtIncomeBySickPay.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtThirdPartyIncomeTax").ToString())
                    txtOtherEIN.Text = BaseIrsFormVm.DtTax.Rows(0)("OtherEIN").ToString()
                    txtDeferredCompensation.Text = vm.GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumDeferred").ToString())
                    ' Val reads the leading number, so "0.00" and "" both give 0 and the box is
                    ' left blank rather than showing a zero amount. "125.50" gives 125.5 and is
                    ' kept.
                    If Val(txtWages.Text) = 0 Then
                        txtWages.Text = String.Empty
                    End If
                    If Val(txtFedIncomeTWH.Text) = 0 Then
                        txtFedIncomeTWH.Text = String.Empty
                    End If
                    If Val(txtSSWages.Text) = 0 Then
                        txtSSWages.Text = String.Empty
                    End If
                    If Val(txtSSTWH.Text) = 0 Then
                        txtSSTWH.Text = String.Empty
                    End If
                    If Val(txtMedicareWagesTips.Text) = 0 Then
                        txtMedicareWagesTips.Text = String.Empty
                    End If
                    If Val(txtMedicareTWH.Text) = 0 Then
                        txtMedicareTWH.Text = String.Empty
                    End If
                    If Val(txtSSTips.Text) = 0 Then
                        txtSSTips.Text = String.Empty
                    End If
                    If Val(txtAllocatedTips.Text) = 0 Then
                        txtAllocatedTips.Text = String.Empty
                    End If
                    If Val(txtDependentCareBenefits.Text) = 0 Then
                        txtDependentCareBenefits.Text = String.Empty
                    End If
                    If Val(txtNonqualifiedPlans.Text) = 0 Then
                        txtNonqualifiedPlans.Text = String.Empty
                    End If
                    If Val(txtDeferredCompensation.Text) = 0 Then
                        txtDeferredCompensation.Text = String.Empty
                    End If
                End If
                ' Reached whenever DtTax has rows, so loading is not counted as a user edit. The
                ' empty-table branch below does not reset BChange.
                BChange = False
            Else
                ' With no tax row, every tax field is blanked so values from an earlier filer do
                ' not carry over.
                txtControlNumber.Text = String.Empty
                _cbIsThirdPartySickPay.CheckState = CheckState.Unchecked
                txtTotalNumber.Text = String.Empty
                txtEstablishmentNumber.Text = String.Empty
                txtWages.Text = String.Empty
                txtFedIncomeTWH.Text = String.Empty
                txtSSWages.Text = String.Empty
                txtSSTWH.Text = String.Empty
                txtMedicareWagesTips.Text = String.Empty
                txtMedicareTWH.Text = String.Empty
                txtSSTips.Text = String.Empty
                txtAllocatedTips.Text = String.Empty
                txtDependentCareBenefits.Text = String.Empty
                txtNonqualifiedPlans.Text = String.Empty
                txtThirdPartySickPay.Text = String.Empty
                txtIncomeBySickPay.Text = String.Empty
                txtOtherEIN.Text = String.Empty
                txtDeferredCompensation.Text = String.Empty
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "W-3")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Fw2Instruction document through the view-model, then puts the cursor back to
    ''' default afterwards.
    ''' </summary>
    Private Sub lblInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        Vm.OpenInstruction(Vm.Fw2Instruction)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' These two handlers have no Handles clause, so they set the dirty flag only for controls they
    ''' are attached to at run time.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Rejected keys are marked Handled, so they never reach the text box.
    ''' </summary>
    Private Sub Numeric_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Backspace is let through so the user can still delete. Char.IsNumber also
        ' accepts non-ASCII digits. Pasted text does not pass through this check.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Allows digits, backspace and '-', for example "12-3456789". Where the hyphen goes and how
    ''' many there are is not checked here.
    ''' </summary>
    Private Sub TaxId_KeyPress(sender As Object, e As KeyPressEventArgs)

        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> Convert.ToChar("-") Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Allows digits, backspace and '.', so amounts such as "1500.75" can be typed. Thousands
    ''' separators cannot be typed.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)

        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> CType(".", Char) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Assumes the sender is a TextBox, and the cast throws for any other control. Setting
    ''' MaxLength to 16 limits only later typing, not the formatted text assigned on the next line.
    ''' The typed text is replaced by the ValidationList.FormatNumber result when the box loses
    ''' focus.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)

        Dim txtbox = CType(sender, TextBox)
        Dim curText As String = txtbox.Text
        txtbox.MaxLength = 16
        txtbox.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(curText, False)

    End Sub

    ''' <summary>
    ''' Clears only the filer text boxes on screen. The view-model and the contact, email, fax and
    ''' phone-number fields are left as they are.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerEIN.Text = String.Empty
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
    End Sub


End Class
