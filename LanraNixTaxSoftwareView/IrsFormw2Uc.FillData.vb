' Loads a W-2 entry control with data and keeps track of edits made to it. FillData reads the
' first row of BaseIrsFormVm.DtFiler and the first row of BaseIrsFormVm.DtTax. It copies each
' field into Vm.CurrRecipientVm and its ParentFilerVm, and shows the same values in the matching
' text boxes, decrypting both tax IDs on the way. If the payer or employer kind is blank
' afterwards, it opens the Filer dialog modally and then reloads the payer data. The other members
' style the control on load, clear the tax-entry fields, set the shared BChange flag on edits and
' filter keystrokes in amount boxes.
Imports System.Windows.Forms
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel


Partial Public Class IrsFormw2Uc
  Inherits UserControl

  ''' <summary>
  ''' Creates the recipient view model when it is missing, so the assignments below always have an
  ''' object to write to.
  ''' </summary>
  Private Sub FillData()
    If Vm.CurrRecipientVm Is Nothing Then
      Vm.CurrRecipientVm = New RecipientVm()
    End If
    ' Only row 0 is read. When the filer table is empty, this whole block is skipped and any filer
    ' values already on the view model stay as they were.
    If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
      If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
        Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
      End If
      ' TaxId is stored encrypted in the table and is decrypted before it is kept on the view
      ' model and displayed.
      Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt((BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString()))
      Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString()
      Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString()
      Me.txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
      ' The two name parts are joined with one space, so an empty EntityName2 leaves a trailing
      ' space, as in "Acme ".
      Me.txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
      If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
        Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
      End If
      Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString()
      Me.txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
      Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString()
      Me.txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
      Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString()
      Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString()
      Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString()
      Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString()
      Dim strcountry As String
      ' UCase makes "us" count as US too. For a US address the line reads like "Austin, TX 78701".
      ' Otherwise the country name from Vm.GetCountry is wrapped in ", " on both sides and placed
      ' between state and postal code.
      If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
        strcountry = ", " & Me.Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
      Else
        strcountry = ""
      End If
      Me.txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & strcountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
      ' Phone is created on demand, as the address is above, before its Number is set.
      If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
        Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
      End If
      Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString()
      Me.txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
      Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString()
      Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0).Item("CompKindOfPayer").ToString()
      Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0).Item("CompKindOfEmployer").ToString()
      ' CInt throws InvalidCastException if the filerId text is empty or not numeric.
      Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString())
    End If
    If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
      ' ParentCompany and EntityName2 both take the tax row's EntityName2 column.
      Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
      Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
      ' CBool on the text accepts "True"/"False" or a numeric string, where "0" gives False.
      Vm.CurrRecipientVm.IsTaxIdSsn = CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsTaxIdSsn").ToString())
      Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0).Item("TaxId").ToString())
      Me.txtRecipientSSN.Text = Vm.CurrRecipientVm.TaxId
      Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameFirst").ToString()
      Me.txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
      Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameMiddle").ToString()
      Me.txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
      Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameLast").ToString()
      Me.txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
      Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameSuffix").ToString()
      Me.txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()
      Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0).Item("Phone").ToString()
      If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
        Vm.CurrRecipientVm.EntityAddress = New AddressInfo
      End If
      Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine1").ToString()
      Me.txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
      Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine2").ToString()
      Me.txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
      Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString()
      Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString()
      Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
      Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()
      Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()
      Dim strcountry1 As String
      ' The country test reads the raw column, which holds the same value just assigned to
      ' CountryCode. For non-US addresses the order is city, state, postal code, then country
      ' name.
      If UCase(BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()) <> "US" Then
        strcountry1 = ", " & Me.Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
        ' City is trimmed so that a trailing space cannot come right before the comma.
        Me.txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString() & strcountry1
      Else
        Me.txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
      End If
      ' Removing " ," drops the gap left by an empty part. For example, "Paris, , 75001, X"
      ' becomes "Paris, 75001, X".
      Me.txtRecipientAddressCityStateZip.Text = Replace(Me.txtRecipientAddressCityStateZip.Text, " ,", "")
      ' Two separate columns are used: RecipientId goes to Vm and Id goes to the current
      ' recipient.
      Me.Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString())
      Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("Id").ToString())
      Dim objState As StateCodeVm = New StateCodeVm()
      ' The state lookup also reads filerId from row 0 of DtFiler, so this step relies on the
      ' filer table having a row.
      Dim stateRows As DataTable = objState.GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString().Trim(), CInt(BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString()))
      ' The first state code and ID are filled only when the box is still empty, so values already
      ' there are kept. They are set only for US addresses whose state code matches a row, and the
      ' ID comes from the first matching row. ResetTaxData clears this box, which lets the next
      ' FillData fill it again.
      If Me.txtStateCode1.Text = "" Then
        If stateRows.Rows.Count > 0 Then
          If BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString.ToUpper.Trim() = "US" Then
            Me.txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString.ToUpper.Trim()
            Me.txtStateId1.Text = stateRows.Rows(0).Item("StateID").ToString().Trim()
          End If
        End If
      End If
      ' The control number is taken from the table only when the box is empty, which keeps
      ' anything already entered.
      If String.IsNullOrEmpty(Me.txtControlNumber.Text) Then
        Me.txtControlNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("ControlId").ToString()
      End If
    End If

    ' The check runs after both tables are loaded. A null, empty or whitespace-only value in
    ' either field triggers it.
    If String.IsNullOrWhiteSpace(Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer) OrElse String.IsNullOrWhiteSpace(Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer) Then
      MsgBox("'Kind of Payer' and 'Kind of Employer' are required to file Form W-2.", vbCritical, "W-2")

      ' The dialog is built for the same filer Id. Both combo boxes are bound to enum description
      ' lists, showing "Value" and storing "Key", before GetData is called.
      Dim frmFiler As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
      Dim objFiler As New Filer(_currMdiHostVm, frmFiler, Nothing, Filer.EntityTypeEnum.FFiler)
      objFiler.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)
      objFiler.cboKindOfPayer.DisplayMember = "Value"
      objFiler.cboKindOfPayer.ValueMember = "Key"
      objFiler.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)
      objFiler.cboKindOfEmployer.DisplayMember = "Value"
      objFiler.cboKindOfEmployer.ValueMember = "Key"
      objFiler.GetData()
      objFiler.StartPosition = FormStartPosition.CenterParent
      ' ShowDialog blocks until the user closes the dialog. The payer data is then fetched again
      ' for the filer and redrawn by FillPayerData, whether or not anything was changed.
      objFiler.ShowDialog(Me)
      objFiler.Dispose()
      Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
      FillPayerData()
    End If
  End Sub

  ''' <summary>
  ''' Applies the shared styles first, then overrides the direct-filing panel colour. BChange is
  ''' cleared so the control starts out unmodified.
  ''' </summary>
  Private Sub IrsFormw2cUC_Load(ByVal sender As System.Object, e As EventArgs) Handles MyBase.Load
    Style.ChangeFormColors(Me)
    Style.ChangeControlColors(Me)
    Me.pnlFilingDirect.BackColor = Color.Beige
    BChange = False
    ' The change handlers and AmtBox_KeyPress below have no Handles clause, so they only run once
    ' attached with AddHandler.
    SetEventHandlers()
    lblFormYear.Text = BaseVm.SoftwareTaxYear.ToString()
  End Sub

  ''' <summary>
  ''' Clears only the tax-amount, code, state and local fields, plus Vm.TransId. Filer and recipient
  ''' identity fields are left alone. The void and state-filing check boxes are unchecked and
  ''' disabled.
  ''' </summary>
  Private Sub ResetTaxData()
    Me.cbIsVoid.Enabled = False
    Me.cbIsVoid.CheckState = CheckState.Unchecked
    Me.txtControlNumber.Text = String.Empty
    Me.txtWages.Text = String.Empty
    Me.txtFedIncomeTWH.Text = String.Empty
    Me.txtSSWages.Text = String.Empty
    Me.txtSSTWH.Text = String.Empty
    Me.txtMedicareWagesTips.Text = String.Empty
    Me.txtMedicareTWH.Text = String.Empty
    Me.txtSSTips.Text = String.Empty
    Me.txtAllocatedTips.Text = String.Empty
    Me.txtVerificationCode.Text = String.Empty
    Me.txtDependentCareBenefits.Text = String.Empty
    Me.txtNonqualifiedPlans.Text = String.Empty
    ' Setting SelectedIndex to 0 picks the first list item. It throws ArgumentOutOfRangeException
    ' if the combo box has no items.
    Me.cbbCodeA.SelectedIndex = 0
    Me.txtAmtA.Text = String.Empty
    Me.cbbCodeB.SelectedIndex = 0
    Me.txtAmtB.Text = String.Empty
    Me.cbbCodeC.SelectedIndex = 0
    Me.txtAmtC.Text = String.Empty
    Me.cbbCodeD.SelectedIndex = 0
    Me.txtAmtD.Text = String.Empty
    Me.cbIsStatutoryEmployee.CheckState = CheckState.Unchecked
    Me.cbIsRetirementPlan.CheckState = CheckState.Unchecked
    Me.cbIsThirdPartySickPay.CheckState = CheckState.Unchecked
    Me.txtOtherLine1.Text = String.Empty
    Me.txtOtherAmt1.Text = String.Empty
    Me.txtOtherLine2.Text = String.Empty
    Me.txtOtherAmt2.Text = String.Empty
    Me.txtOtherLine3.Text = String.Empty
    Me.txtOtherAmt3.Text = String.Empty
    ' Clearing the state code and control number lets FillData fill them again from the tax row on
    ' its next run.
    Me.txtStateCode1.Text = String.Empty
    Me.txtStateCode2.Text = String.Empty
    Me.txtStateId1.Text = String.Empty
    Me.txtStateId2.Text = String.Empty
    Me.chkStateFiling1.CheckState = CheckState.Unchecked
    Me.chkStateFiling2.CheckState = CheckState.Unchecked
    Me.chkStateFiling1.Enabled = False
    Me.chkStateFiling2.Enabled = False
    Me.txtStateWages1.Text = String.Empty
    Me.txtStateWages2.Text = String.Empty
    Me.txtStateIncomeTax1.Text = String.Empty
    Me.txtStateIncomeTax2.Text = String.Empty
    Me.txtLocalWages1.Text = String.Empty
    Me.txtLocalWages2.Text = String.Empty
    Me.txtLocalIncomeTax1.Text = String.Empty
    Me.txtLocalIncomeTax2.Text = String.Empty
    Me.txtLocalityName1.Text = String.Empty
    Me.txtLocalityName2.Text = String.Empty
    Vm.TransId = String.Empty
  End Sub

  ''' <summary>
  ''' The cursor is reset to the default after the instruction has been opened.
  ''' </summary>
  Private Sub lbInstruction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblInstruction.Click
    Vm.OpenInstruction(Vm.Fw2Instruction)
    Me.Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' Any text edit marks the control as changed. Text assigned from code, as in FillData or
  ''' ResetTaxData, also raises TextChanged when it differs from the current text, so it sets
  ''' BChange once the handler is attached.
  ''' </summary>
  Private Sub TextBox_TextChanged(ByVal sender As Object, e As EventArgs)
    BChange = True
  End Sub

  Private Sub ComboBox_SelectedValueChanged(ByVal sender As Object, e As EventArgs)
    BChange = True
  End Sub

  Private Sub CheckBox_CheckedChanged(ByVal sender As Object, e As EventArgs)
    BChange = True
  End Sub

  ''' <summary>
  ''' Lets through digits, backspace and '.' (Chr(46)); every other key is swallowed by setting
  ''' Handled. For example, "12.50" can be typed, while "-" and "," are rejected.
  ''' </summary>
  Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
    If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> vbBack AndAlso e.KeyChar <> Chr(46) Then
      e.Handled = True
    End If
  End Sub

End Class
