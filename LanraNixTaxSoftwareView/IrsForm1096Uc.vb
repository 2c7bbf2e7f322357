' Shows and edits the payer and contact side of the 1096 summary for one filer, keeping the text
' boxes and an IrsForm1096Vm in step. SetViewModel drives loading: it fetches the filer's data,
' copies the first filer row into both the view model and the boxes, blanks the totals, and leaves
' every form-type check box unchecked. Typing in the four contact boxes raises the BChange flag
' that Changes reports, while FillData and Save lower it again. Save pushes the boxes into the
' view model, validates, and stores the data only when validation returns no errors. Several
' form-type boxes undo their own check at once.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label74 As Label
    Public WithEvents Label79 As Label
    Public WithEvents Label81 As Label
    Public WithEvents Label82 As Label
    Public WithEvents Label83 As Label
    Public WithEvents Label72 As Label
    Public WithEvents Label71 As Label
    Public WithEvents Label70 As Label
    Public WithEvents Label69 As Label
    Public WithEvents Label68 As Label
    Friend WithEvents Panel20 As Panel
    Public WithEvents Label85 As Label
    Friend WithEvents IrsFormData5498Sa As CheckBox
    Public WithEvents Label86 As Label
    Friend WithEvents Panel62 As Panel
    Public WithEvents Label67 As Label
    Friend WithEvents IrsFormData1099LS As CheckBox
    Public WithEvents Label54 As Label
    Friend WithEvents PanelAll As Panel
    Friend WithEvents Panel63 As Panel

    ''' <summary>
    ''' Not assigned anywhere in this class, so it holds Nothing when the Vm initializer below
    ''' passes it on.
    ''' </summary>
    Private _currentRecipientVm As RecipientVm
    Private _currMdiHostVm As MdiHostVm
    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property
    ''' <summary>
    ''' Unsaved-edit flag. It is set only by TextBox_TextChanged and cleared after loading, filling
    ''' and saving.
    ''' </summary>
    Dim BChange As Boolean = False
    ''' <summary>
    ''' Form-type check boxes that ResetCheckbox walks. It is empty until LoadCheckBoxes runs.
    ''' </summary>
    Private _formType As New List(Of CheckBox)
    ''' <summary>
    ''' Passed unchanged to Vm.UpdateTaxData by Save. Nothing in this class sets it, so it stays
    ''' empty unless the caller assigns it first.
    ''' </summary>
    Public GetFormType As String = String.Empty

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub
    ''' <summary>
    ''' A field initializer, so it runs before the constructor body. FillData creates a RecipientVm
    ''' when the view model still has none.
    ''' </summary>
    Public Vm As New IrsForm1096Vm(_currentRecipientVm)
    Public Function Changes() As Boolean

        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The order matters. RetrievePayerData must fill Vm.DtFiler before FillData reads it, and
    ''' LoadCheckBoxes must fill _formType before ResetCheckbox can uncheck anything. Enabling the
    ''' control last undoes ResetWithoutRecipient.
    ''' </summary>
    Public Sub SetViewModel(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillData()
        ResetTaxData()
        LoadCheckBoxes()
        ResetCheckbox()
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Appends rather than replaces. Each SetViewModel call adds all 34 boxes again, and
    ''' ResetCheckbox then just visits the repeats with the same result.
    ''' </summary>
    Private Sub LoadCheckBoxes()
        _formType.Add(IrsFormDataW2g)
        _formType.Add(IrsFormData1097BTC)
        _formType.Add(IrsFormData1098)
        _formType.Add(IrsFormData1098C)
        _formType.Add(IrsFormData1098E)
        _formType.Add(IrsFormData1098F)
        _formType.Add(IrsFormData1098Q)
        _formType.Add(IrsFormData1098t)
        _formType.Add(IrsFormData1099A)
        _formType.Add(IrsFormData1099b)
        _formType.Add(IrsFormData1099c)
        _formType.Add(IrsFormData1099Cap)
        _formType.Add(IrsFormData1099Div)
        _formType.Add(IrsFormData1099G)
        _formType.Add(IrsFormData1099Int)
        _formType.Add(IrsFormData1099K)
        _formType.Add(IrsFormData1099LS)
        _formType.Add(IrsFormData1099Ltc)
        _formType.Add(IrsFormData1099Misc)
        _formType.Add(IrsFormData1099Nec)
        _formType.Add(IrsFormData1099Oid)
        _formType.Add(IrsFormData1099Patr)
        _formType.Add(IrsFormData1099Q)
        _formType.Add(IrsFormData1099QA)
        _formType.Add(IrsFormData1099R)
        _formType.Add(IrsFormData1099S)
        _formType.Add(IrsFormData1099Sa)
        _formType.Add(IrsFormData1099SB)
        _formType.Add(IrsFormData3921)
        _formType.Add(IrsFormData3922)
        _formType.Add(IrsFormData5498)
        _formType.Add(IrsFormData5498Esa)
        _formType.Add(IrsFormData5498QA)
        _formType.Add(IrsFormData5498Sa)

    End Sub
    ''' <summary>
    ''' Only row 0 of DtFiler is read. With no rows, nothing is copied and BChange keeps its value.
    ''' Missing child objects (ParentFilerVm, EntityAddress, Phone) are created before their members
    ''' are set.
    ''' </summary>
    Private Sub FillData()
        ' Load select data into view from view model

        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If
        If Vm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The tax ID is stored encrypted and is decrypted here once. The plain value is then
            ' shown in whichever box the IsTaxIdSSN test below chooses.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(Vm.DtFiler.Rows(0).Item("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = Vm.DtFiler.Rows(0).Item("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = Vm.DtFiler.Rows(0).Item("EntityName2").ToString

            txtFilerEntityName1.Text = Vm.DtFiler.Rows(0).Item("EntityName1").ToString
            txtFilerEntityName2.Text = Vm.DtFiler.Rows(0).Item("EntityName2").ToString

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = Vm.DtFiler.Rows(0).Item("CompContactName").ToString
            txtPersonName.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactPerson

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Email = Vm.DtFiler.Rows(0).Item("CompContactEmail").ToString
            txtEmailAddress.Text = Vm.CurrRecipientVm.ParentFilerVm.Email


            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = Vm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = Vm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = Vm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = Vm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = Vm.DtFiler.Rows(0).Item("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = Vm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = Vm.DtFiler.Rows(0).Item("AddressPostalCode").ToString
            Dim countryPart As String

            ' UCase makes "us" match too. For city C, state S and postal code P, a US row gives
            ' "C, S P". Any other code gives "C, S, X, P", where X is whatever Vm.GetCountry
            ' returns for that code.
            If UCase(Vm.DtFiler.Rows(0).Item("AddressCountryCode").ToString) <> "US" Then

                countryPart = ", " & Vm.GetCountry(Vm.DtFiler.Rows(0).Item("AddressCountryCode").ToString) & ", "
            Else
                countryPart = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.DtFiler.Rows(0).Item(
                "AddressCity").ToString & ", " & Vm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString & countryPart & Vm.DtFiler.Rows(0).Item("AddressPostalCode").ToString

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            ' A Boolean column converts to the text "True". Only one of the two tax ID boxes is
            ' filled, and the other is cleared.
            If Vm.DtFiler.Rows(0).Item("IsTaxIdSSN").ToString = "True" Then
                Me.txtSSN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
                Me.txtTaxpayerNo.Text = String.Empty
            Else
                Me.txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
                Me.txtSSN.Text = String.Empty
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = Vm.DtFiler.Rows(0).Item("Phone").ToString
            txtPhone.Text = Vm.DtFiler.Rows(0).Item("Phone").ToString

            Vm.CurrRecipientVm.ParentFilerVm.Id = Vm.DtFiler.Rows(0).Item("filerId").ToString
            Vm.CurrRecipientVm.Id = Vm.DtFiler.Rows(0).Item("id").ToString
            txtFaxNum.Text = Vm.DtFiler.Rows(0).Item("Fax").ToString

            ' Filling the boxes fires TextChanged once the handlers are attached, so the flag is
            ' cleared last. That way loaded data does not count as a user edit.
            BChange = False
        End If

    End Sub
    ''' <summary>
    ''' The contact values are trimmed. The two amount strings are copied as typed.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.ContactName = txtPersonName.Text.Trim
        Vm.ContactNum = txtPhone.Text.Trim
        Vm.ContactEmail = txtEmailAddress.Text.Trim
        Vm.ContactFaxNum = txtFaxNum.Text.Trim
        Vm.TotalAmout = txtTotalAmout.Text
        Vm.Federal = txtFederal.Text
    End Sub
    ''' <summary>
    ''' Returns field-to-message errors. It validates first and returns early with those errors, so
    ''' UpdateTaxData runs only on a form that passed validation. BChange is cleared after
    ''' UpdateTaxData whether or not that call reports errors.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        CopyViewToVm()
        ' Se hizo estos cambio para quitar la logica de validacion en el form y manejarlo from en el viewmodel
        Dim annualErrors = New Validator1096().ValidForm(Vm)

        If annualErrors.Count > 0 Then
            Return annualErrors
        End If

        annualErrors = Vm.UpdateTaxData(GetFormType)
        BChange = False
        Return annualErrors
    End Function
    ''' <summary>
    ''' The handlers are attached here, after styling, so the change flag only follows edits made
    ''' once the control has loaded.
    ''' </summary>
    Private Sub frm1096_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)


        SetEventHandlers()
        BChange = False
        ' The year label comes from the shared software tax year, not from any filer data.
        lblFormYear.Text = BaseVm.SoftwareTaxYear.ToString()

    End Sub
    Private Sub SetEventHandlers()

        AddHandler txtPersonName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPhone.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFaxNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtEmailAddress.TextChanged, AddressOf TextBox_TextChanged


    End Sub
    ''' <summary>
    ''' The totals are blanked and made read-only, so the user cannot type them. Only code such as
    ''' FillTaxData fills them.
    ''' </summary>
    Private Sub ResetTaxData()
        txtTotalForm.Text = String.Empty
        txtFederal.Text = String.Empty
        txtTotalAmout.Text = String.Empty

        txtTotalForm.ReadOnly = True
        txtTotalAmout.ReadOnly = True
        txtFederal.ReadOnly = True
    End Sub
	Private Sub lblInstruction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInstruction.Click
		'view 1096 instructions to fill out the form
		Vm.OpenInstruction(Vm.F1096Instruction)
		' Puts the cursor back to the default once the instructions have been opened.
		Me.Cursor = Cursors.Default
	End Sub
	Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		BChange = True
	End Sub
	Private Sub FillTaxData()
		' Load tax data from the view model into the view
		Try
			' TryCast gives Nothing when the parent form is not a DataList. The btnSave access
			' then throws, and the Catch below shows the message box.
			Dim dataListForm As DataList = TryCast(Me.ParentForm, DataList)
			'First, check to see that we have some 1096 tax data to display
			If Vm.DtTax.Rows.Count > 0 Then
				' Saving is enabled only when at least one tax row exists, and disabled otherwise.
				dataListForm.btnSave.Enabled = True
				If (Vm.DtTax.Rows.Count > 1) Then 'Sum rows
					' Only rows 0 and 1 are summed, and any later rows are ignored. The
					' form count is held as Integer and the amounts as Decimal.
					Dim sumTotal As Integer = Vm.DtTax.Rows(0).Item("totalForms") + Vm.DtTax.Rows(1).Item("totalForms")
					Dim sumFederalIncomeTaxWithheld As Decimal = Vm.DtTax.Rows(0).Item("FederalIncomeTaxWithheld") + Vm.DtTax.Rows(1).Item("FederalIncomeTaxWithheld")
					Dim sumTotalAmount As Decimal = Vm.DtTax.Rows(0).Item("TotalAmount") + Vm.DtTax.Rows(1).Item("TotalAmount")
					txtTotalForm.Text = sumTotal
					txtFederal.Text = sumFederalIncomeTaxWithheld
					txtTotalAmout.Text = sumTotalAmount
				Else
					txtTotalForm.Text = Vm.DtTax.Rows(0).Item("totalForms").ToString
					txtFederal.Text = Vm.DtTax.Rows(0).Item("FederalIncomeTaxWithheld").ToString
					txtTotalAmout.Text = Vm.DtTax.Rows(0).Item("TotalAmount").ToString
				End If
				BChange = False
			Else
				dataListForm.btnSave.Enabled = False
			End If
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical, "Form 1096")
		End Try
	End Sub

	Private Sub FormatTaxData()
		' Show the values of the tax data fields formatted according to their types
		txtFederal.Text = ValidationList.FormatNumber(txtFederal.Text, False)
		txtTotalAmout.Text = ValidationList.FormatNumber(txtTotalAmout.Text, False)
	End Sub

	''' <summary>
	''' With no argument, every box in _formType is unchecked. With a box, every box whose Name
	''' differs is unchecked and the named one keeps its state, which makes the boxes act as a
	''' single choice.
	''' </summary>
	Public Sub ResetCheckbox(Optional ByVal checkedCb As CheckBox = Nothing)

		For Each cb As CheckBox In _formType
			If Not checkedCb Is Nothing AndAlso Not cb.Name = checkedCb.Name Then
				cb.CheckState = CheckState.Unchecked
			End If
			If checkedCb Is Nothing Then
				cb.CheckState = CheckState.Unchecked
			End If
		Next
	End Sub
	''' <summary>
	''' Reset all tax data and payer data fields and set them to read-only. Used when
	''' we have payer data but no recipient data that determines which form is shown.
	''' </summary>
	Public Sub ResetWithoutRecipient()
		' Disabling comes first, and SetViewModel is what enables the control again.
		Me.Enabled = False
		ResetPayerData()
		ResetTaxData()
	End Sub
	''' <summary>
	''' Covers both tax ID boxes, because FillData fills only one of them.
	''' </summary>
	Private Sub ResetPayerData()
		txtFilerEntityName1.Text = String.Empty
		txtFilerEntityName2.Text = String.Empty
		txtFilerAddressLine1.Text = String.Empty
		txtFilerAddressLine2.Text = String.Empty
		txtFilerAddressCityStateZip.Text = String.Empty
		txtPersonName.Text = String.Empty
		txtPhone.Text = String.Empty
		txtEmailAddress.Text = String.Empty
		txtFaxNum.Text = String.Empty
		txtTaxpayerNo.Text = String.Empty
		txtSSN.Text = String.Empty

	End Sub

	Private Sub IrsFormUnFinished_CheckedChanged(sender As Object, e As EventArgs) Handles IrsFormData1099SB.CheckedChanged, IrsFormData1099Sa.CheckedChanged, IrsFormData1099QA.CheckedChanged, IrsFormData1099Oid.CheckedChanged, IrsFormData1099Ltc.CheckedChanged, IrsFormData1099K.CheckedChanged, IrsFormData1099Cap.CheckedChanged, IrsFormData1098Q.CheckedChanged, IrsFormData1098F.CheckedChanged, IrsFormData1098C.CheckedChanged, IrsFormData1097BTC.CheckedChanged, IrsFormData5498QA.CheckedChanged, IrsFormData5498Esa.CheckedChanged, IrsFormData3922.CheckedChanged, IrsFormData3921.CheckedChanged, IrsFormData1099Q.CheckedChanged, IrsFormData5498Sa.CheckedChanged, IrsFormData1099LS.CheckedChanged
		' Late-bound on sender. Any nonzero CheckState (Checked or Indeterminate) is set to False,
		' which converts to Unchecked, so these form types can never stay selected. The nested
		' CheckedChanged sees state 0 and stops.
		If sender.CheckState Then
			sender.CheckState = False
		End If
	End Sub
End Class
