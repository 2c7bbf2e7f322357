Imports LanraNix.Logger
Imports LanraNix.Utilities
Imports LanraNix.Utilities.ExtensionMethods
Imports LanraNix.TaxSoftware.Common
Imports LanraNix.TaxSoftware.ViewModel
Imports Microsoft.VisualBasic.FileIO

Partial Public Class IrsForm1098Uc
	Inherits System.Windows.Forms.UserControl

	Public WithEvents txtFilerPhone As TextBox
	Public WithEvents txtRecipientNameSuffix As TextBox
	Public WithEvents txtRecipientNameLast As TextBox
	Public WithEvents txtRecipientNameFirst As TextBox
	Public WithEvents txtRecipientNameMiddleInitial As TextBox
	Public WithEvents txtRecipientAddressLine1 As TextBox
	Public WithEvents txtRecipientAddressLine2 As TextBox
	Public WithEvents Label56 As Label
	Public WithEvents txtRecipientAddressCityStateZip As TextBox
	Public WithEvents Label41 As Label
	Public WithEvents lblClientId As TextBox
	Public WithEvents txtCompanyName As TextBox
	Public WithEvents lblEfileMsg As Label
	Public WithEvents dtpOrigination As TextBox
	Public WithEvents txtPropetyDescription4 As TextBox
	Public WithEvents txtPropetyDescription3 As TextBox
	Public WithEvents txtPropetyDescription2 As TextBox
	Public WithEvents txtPropetyDescription1 As TextBox
	Public WithEvents Label25 As Label
	Public WithEvents dtpAcquisition As TextBox
	Public WithEvents Label5 As Label
	Public WithEvents Label7 As Label
	Public WithEvents Label39 As Label
	Public WithEvents Label24_5 As Label
	Public WithEvents txtOutStandingMor As TextBox
	Public WithEvents Label28 As Label
	Public WithEvents Label14 As Label
	Public WithEvents Label12 As Label
	Public WithEvents Label37 As Label
	Public WithEvents Label19 As Label
	Public WithEvents Label15 As Label
	Public WithEvents txtYear As TextBox
	Public WithEvents Label40 As Label
	Public WithEvents Label47 As Label

	Public BChange As Boolean = False

	''' <summary>
	''' Represent the tab in the tax form view
	''' </summary>
	Public Property CurrentMdiHostVm() As MdiHostVm
		Get
			Return _currMdiHostVm
		End Get
		Set(value As MdiHostVm)
			_currMdiHostVm = value
		End Set
	End Property


	''' <summary>
	''' MAIN MODELVIEW OF THIS PAGE. THIS KNOWS ABOUT ITS VIEW, SO I ONLY CARES ABOUT THE LOGIC AND STORAGE
	''' </summary>
	Public Vm As New IrsForm1098Vm(_currentRecipientVm)

	Public Sub New()

		' This call is required by the designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.
		BChange = False
	End Sub

	''' <summary>
	''' Delete this form 1098 without reset the model view
	''' </summary>
	Public Sub Delete()
		' Delete needs a DataList parent. TryCast gives Nothing for any other host.
		Dim oParentForm As DataList = TryCast(Me.ParentForm, DataList)
		'Delete annually data and irs 1098 view model.
		Vm.Delete()
		' The recipient list is rebuilt after Vm.Delete so it no longer shows the deleted
		' statement.
		oParentForm.CollectingRecipients()
		'Rebind the data. If reset, this will not save here.
		ResetTaxData()
		ResetPayerAndRecipientData()
		BChange = False
		oParentForm.IrsForm1098Uc1.Enabled = False
		oParentForm.btnSave.Enabled = False
		Me.Enabled = False

		BChange = False
	End Sub

	Public Function Changes() As Boolean
		If Me.BChange Then
			Return True
		End If
		Return False
	End Function

	''' <summary>
	''' Save data to the database directly. Do not call save method of Datalist.
	''' </summary>
	Public Function Save() As Dictionary(Of String, String)
		' A recipient needs either a last name or a company name before anything is copied or
		' saved.
		If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
			MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1098")
			' This returns Nothing, not an empty dictionary, so callers must tell "not saved, no
			' recipient" apart from "saved, no errors".
			Return Nothing
		End If
		Me.CopyViewToVm()

		'validate before we save 
		Dim validator As New Validator1098
		' CopyViewToVm has just copied the raw text, placeholder included, so the placeholder is
		' cleared here, after the copy, to send an empty date to the validator. Clearing it before
		' the copy would be overwritten.
		If dtpOrigination.Text = "MM/DD/YYYY" Then
			Vm.OriginationDate = ""
		End If
		If dtpAcquisition.Text = "MM/DD/YYYY" Then
			Vm.AcquisitionDate = ""
		End If
		Dim errorsList = validator.Valid(Vm)

		' On validation errors nothing is written and BChange stays set, so the form still reports
		' unsaved changes.
		If errorsList.Count > 0 Then
			Return errorsList
		End If

		If errorsList.Count = 0 Then
			errorsList = Vm.UpdateTaxData()
			BChange = False
		End If

		Return errorsList

	End Function

	''' <summary>
	''' Set current recipient and filer id.
	''' </summary>
	Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)

		Vm.RetrievePayerData(filer)
		Vm.RetrieveRecipientData(currentRecipient, filer)

		' Clearing tax fields before FillData keeps the previous recipient's amounts from showing
		' for the new one.
		ResetTaxData()

		_payerId = filer

		Me.FillData()

		' The gray placeholder goes in after FillData. Save matches this exact text to treat the
		' date as empty.
		dtpOrigination.Text = "MM/DD/YYYY"
		dtpOrigination.ForeColor = Color.Gray

		dtpAcquisition.Text = "MM/DD/YYYY"
		dtpAcquisition.ForeColor = Color.Gray

		BChange = False
		Me.Enabled = True
	End Sub

	''' <summary>
	''' Set current recipient, filer id and transmitted date.
	''' </summary>
	''' <param name="currentRecipient">Current recipient id to be set in Vm</param>
	''' <param name="filer">Current filer id</param>
	''' <param name="trans">Date when file was transmitted last</param>
	Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

		Vm.RetrievePayerData(filer)
		Vm.RetrieveTaxData(currentRecipient, filer, trans)

		ResetTaxData()
		' FillTaxData runs after ResetTaxData, so the retrieved statement is what stays on screen.
		FillData()
		FillTaxData()
		_payerId = filer
		BChange = False
		Me.Enabled = True
	End Sub

	''' <summary>
	''' copy values from view to irs Vm 1098
	''' </summary>
	Private Sub CopyViewToVm()
		' _payerId is set only by SetNewViewModel or SetViewModel, so one of them must run before
		' Save.
		Vm.CurrFilerId = _payerId
		Vm.IsCorrected = chkIsCorrected.Checked
		Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim
		Vm.HasSameAddress = chkHasSameAddress.Checked
		' Amount fields go through TrimCommaSeparator, but OutStandingMor and MortgagedNum are
		' copied as typed.
		Vm.Mortage = ValidationList.TrimCommaSeparator(txtMortage.Text)
		Vm.OutStandingMor = txtOutStandingMor.Text
		' CBool on CheckState gives False only for Unchecked (0). Both Checked (1) and
		' Indeterminate (2) count as void.
		Vm.IsVoid = CBool(chkIsVoid.CheckState)
		Vm.OriginationDate = dtpOrigination.Text
		Vm.RefundOverpaid = ValidationList.TrimCommaSeparator(txtRefundOverpaid.Text)
		Vm.MortgageIns = ValidationList.TrimCommaSeparator(txtMortgageIns.Text)
		Vm.PointPaid = ValidationList.TrimCommaSeparator(txtPointPaid.Text)
		Vm.PropetyDescription1 = txtPropetyDescription1.Text.Trim()
		Vm.PropetyDescription2 = txtPropetyDescription2.Text.Trim()
		Vm.PropetyDescription3 = txtPropetyDescription3.Text.Trim()
		Vm.PropetyDescription4 = txtPropetyDescription4.Text.Trim()
		Vm.MortgagedNum = txtMortgagedNum.Text
		Vm.Other1 = txtOther1.Text.Trim()
		Vm.Other2 = txtOther2.Text.Trim()
		Vm.AcquisitionDate = dtpAcquisition.Text
	End Sub


End Class
