' A user control that edits one IRS 5498 record through an IrsForm5498Vm instance held in Vm.
' SetNewViewModel or SetViewModel loads payer, recipient and tax data into Vm and then fills the
' controls. Save copies the controls back into Vm, validates it and only then persists it. Delete
' removes the record and resets the hosting DataList form. BChange is the unsaved-edits flag that
' Changes reports, and loading, saving and deleting all clear it.
Option Strict Off
Option Explicit On
Imports System
Imports System.ComponentModel.Design
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms.Style


Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

#Region "controls"

    Public WithEvents Label72 As Label
    Friend WithEvents chkIsIRA As CheckBox
    Public WithEvents Label71 As Label
    Public WithEvents Label70 As Label
    Public WithEvents insAsset As Label
    Public WithEvents insRepayments As Label
    Public WithEvents txtYearPostponed As TextBox
    Public WithEvents Label37 As Label
    Friend WithEvents Panel3 As Panel
    Public WithEvents Label45 As Label
    Public WithEvents lblTaxCount As Label
    Friend WithEvents Panel31 As Panel
    Friend WithEvents Panel30 As Panel
    Public WithEvents txtCompanyName As TextBox
    Public WithEvents insPostponed As Label
    Friend WithEvents Panel32 As Panel
    Public WithEvents txtRecipientAddressLine1 As TextBox
    Public WithEvents txtRecipientAddressLine2 As TextBox
    Public WithEvents Label56 As Label

#End Region

#Region "data"

    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    Public BChange As Boolean = False
    Private _payerId As Int32
    ''' <summary>
    ''' Field initializers run in declaration order, so _currentRecipientVm is still Nothing when
    ''' this view model is constructed.
    ''' </summary>
    Public Vm As IrsForm5498Vm = New IrsForm5498Vm(_currentRecipientVm)

#End Region

#Region "Properties"

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal Value As MdiHostVm)
            _currMdiHostVm = Value
        End Set
    End Property

#End Region

#Region "Constructor"
    Public Sub New()

        InitializeComponent()
        BChange = False
    End Sub
#End Region

#Region "Functions"

    Public Sub Delete()

        ' Delete relies on being hosted in a DataList form, whose recipient list, save button and
        ' own reference to this control it updates.
        Dim dataList = TryCast(ParentForm, DataList)

        ' The record is deleted through Vm first, so CollectingRecipients rebuilds the recipient
        ' list without it before the fields are cleared and the control is disabled.
        Vm.Delete()

        dataList.CollectingRecipients()
        ResetTaxData()
        ResetPayerAndRecipientData()
        BChange = False

        dataList.IrsForm5498Uc1.Enabled = False
        dataList.btnSave.Enabled = False
        Me.Enabled = False
        BChange = False
    End Sub
    'To check for changes

    Public Function Changes() As Boolean

        ' Returns the unsaved-edits flag as is.
        If BChange Then
            Return True
        Else
            Return False

        End If

    End Function
    Public Function Save() As Dictionary(Of String, String)

        ' An empty recipient last name is taken to mean no recipient is loaded, and Nothing tells
        ' the caller the save never started.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "5498")
            Return Nothing
        End If

        CopyViewToVm()

        Dim vd As New Validator5498()

        ' "MM/DD/YYYY" is the gray placeholder that SetNewViewModel puts in the box. CopyViewToVm
        ' copied it verbatim, so it is blanked here to keep an untouched date from being validated
        ' as a date.
        If dptDateRMD.Text = "MM/DD/YYYY" Then
            Vm.DateRmd = ""
        End If

        ' A non-empty dictionary of validation results is returned unchanged, so nothing is
        ' written and BChange stays set.
        Dim validations As Dictionary(Of String, String) = vd.Valid(Vm)

        If validations.Count > 0 Then
            Return validations
        Else

            If validations.Count = 0 Then

                ' On success, the dictionary from UpdateTaxData replaces the empty validation
                ' result as the return value.
                validations = Vm.UpdateTaxData

                BChange = False
            End If

            Return validations
        End If

    End Function
    ''' <summary>
    ''' Used for a recipient with no form record yet. Payer and recipient details are loaded but
    ''' FillTaxData is not called, so the tax fields stay reset.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Int32, ByRef filer As Int32)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)

        ResetTaxData()

        'Set The View
        FillData()

        ' This stored payer id becomes Vm.CurrFilerId on the next save.
        _payerId = filer

        'Default the date ranges
        dptDateRMD.Text = "MM/DD/YYYY"
        dptDateRMD.ForeColor = Color.Gray
        BChange = False
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Loads an existing record selected by trans and, unlike SetNewViewModel, also fills the tax
    ''' fields from it.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Int32, ByRef filer As Int32, ByRef trans As String)

        Vm.RetrievePayerData(filer)

        Vm.RetrieveTaxData(currentRecipient, filer, trans)

        ResetTaxData()

        'Set The View
        FillData()
        FillTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub


#End Region

#Region "Events"
    Private Sub IrsFor5498UC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        ChangeFormColors(Me)
        ChangeControlColors(Me)
        BChange = False
        ' Colors are applied before the handlers are attached, and BChange is cleared alongside
        ' them.
        SetEventHandlers()

        lblFormYear.Text = BaseVm.SoftwareTaxYear.ToString
        lbNotice.Text = BaseIrsFormVm.NoticeActOne

    End Sub


#End Region

#Region "SupportRegion"
    Private Sub CopyViewToVm()

        ' If neither SetNewViewModel nor SetViewModel has run, _payerId still holds its default of
        ' 0.
        Vm.CurrFilerId = _payerId

        'AmtBoxValues VW -> M
        Vm.IsVoid = chkIsVoid.CheckState
        Vm.IsCorrected = chkIsCorrected.CheckState
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim

        ' Amounts pass through ValidationList.TrimCommaSeparator, while code and year fields are
        ' only trimmed.
        Vm.AmtIraContributions = ValidationList.TrimCommaSeparator(txtAmtIraContributions.Text)
        Vm.AmtRollover = ValidationList.TrimCommaSeparator(txtAmtRollover.Text)
        Vm.AmtRothIraConversion = ValidationList.TrimCommaSeparator(txtAmtRothIraConversion.Text)
        Vm.AmtRecharacterized = ValidationList.TrimCommaSeparator(txtAmtRecharacterized.Text)
        Vm.AmtFairMarket = ValidationList.TrimCommaSeparator(txtAmtFairMarket.Text)
        Vm.AmtLifeInsurance = ValidationList.TrimCommaSeparator(txtAmtLifeInsurance.Text)
        Vm.IsIra = chkIsIRA.Checked
        Vm.IsSep = chkIsSEP.Checked
        Vm.IsSimple = chkIsSIMPLE.Checked
        Vm.IsRothIra = chkIsRothIRA.Checked

        Vm.AmtSep = ValidationList.TrimCommaSeparator(txtAmtSEP.Text)
        Vm.AmtSimple =ValidationList.TrimCommaSeparator( txtAmtSIMPLE.Text)
        Vm.AmtRothIra =ValidationList.TrimCommaSeparator( txtAmtRothIRA.Text)

        Vm.IsRmd = chkIsRMD.Checked
        ' The date is copied raw, and Save blanks it afterwards if it is still the placeholder.
        Vm.DateRmd = dptDateRMD.Text

        Vm.AmtRmd =ValidationList.TrimCommaSeparator( txtAmtRMD.Text)
        Vm.AmtPostponed = ValidationList.TrimCommaSeparator(txtAmtPostponed.Text)
        Vm.YearPostponed= txtYearPostponed.Text.Trim
        Vm.CodePostponed = txtCodePostponed.Text.Trim
        Vm.AmtRepayments =ValidationList.TrimCommaSeparator( txtAmtRepayments.Text)
        Vm.CodeRepayments = txtCodeRepayments.Text.Trim
        Vm.AmtAssetFairMarket = ValidationList.TrimCommaSeparator(txtAmtAssetFairMarket.Text)
        Vm.CodeAsset = txtCodeAsset.Text.Trim
    End Sub

#End Region

End Class
