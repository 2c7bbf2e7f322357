' A WinForms user control for editing one 1099-PATR record. Save copies its check boxes and text
' boxes into Vm, runs Validator1099Patr over Vm, and only when that finds nothing asks Vm to
' update the stored tax data. SetNewViewModel and SetViewModel load payer and recipient or stored
' tax data into Vm, reset the tax fields and refill the controls, and record the filer id that
' CopyViewToVm later writes back. BChange is the unsaved-edits flag; it is cleared on load, on
' each data load, after a successful save and after a delete. Delete expects the parent form to be
' a DataList.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099PatrUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtAmtRedemption As System.Windows.Forms.TextBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents txtAmtDomestic As System.Windows.Forms.TextBox
    Public WithEvents Label24_8 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents txtAmtFederalTax As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents txtAmtOtherCredits As System.Windows.Forms.TextBox
    Public WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Public WithEvents txtOtherCredits As System.Windows.Forms.TextBox
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label24_5 As System.Windows.Forms.Label
    Public WithEvents txtQualifiedPayments As System.Windows.Forms.TextBox
    Friend WithEvents chkIsSecondTaxIdNotice As System.Windows.Forms.CheckBox
    Public WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents txtAmtNonqualified As System.Windows.Forms.TextBox
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label51 As System.Windows.Forms.Label
    Public WithEvents txtAmtAdjustment As System.Windows.Forms.TextBox
    Public WithEvents txtAmtInvestment As System.Windows.Forms.TextBox
    Public WithEvents txtAmtWorkCredit As System.Windows.Forms.TextBox
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents chkIsCoop As System.Windows.Forms.CheckBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Public WithEvents txtYear As System.Windows.Forms.TextBox
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents Label55 As System.Windows.Forms.Label

#Region "C-Flags"
#End Region
#Region "C-Vars"
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    ''' <summary>
    ''' Public so other code can raise or clear it; Changes reports its value.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Filer id from the last SetNewViewModel or SetViewModel call, copied into Vm.CurrFilerId
    ''' before validation; it stays 0 until one of them runs.
    ''' </summary>
    Private _payerId As Integer
#End Region

#Region "C-DependencyInjection"
    ''' <summary>
    ''' Field initializers run in declaration order before the constructor body, and nothing has
    ''' assigned _currentRecipientVm yet, so the view model is built with Nothing.
    ''' </summary>
    Public Vm As IrsForm1099PatrVm = New IrsForm1099PatrVm(_currentRecipientVm)

#End Region
#Region "C-Constructor"
    ''' <summary>
    ''' InitializeComponent must run first because it creates every control the other members read.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub
#End Region
#Region "C-Methods"
    ''' <summary>
    ''' Deleting all data in the Form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Delete()
        ' The DataList cast supplies the recipient list and Save button updated below.
        Dim datalist = TryCast(ParentForm, DataList)
        Vm.Delete()
        ' Vm.Delete runs first so the relisted recipients reflect the deletion.
        datalist.CollectingRecipients() 'relist the recipients again
        ResetTaxData()
        ResetPayerAndRecipientData()
        BChange = False
        ' The editor and Save stay disabled until SetNewViewModel or SetViewModel enables the
        ' control again.
        datalist.IrsForm1099PatrUc1.Enabled = False
        datalist.btnSave.Enabled = False
        Me.Enabled = False
        BChange = False
    End Sub


    ''' <summary>
    ''' Returns the current BChange value.
    ''' </summary>
    Public Function Changes() As Boolean
        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Save() As Dictionary(Of String, String)
        ' A recipient counts as selected when either the last name or the company name box has
        ' text. With both empty the method returns Nothing, so callers must tell Nothing apart
        ' from an empty dictionary.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) _
            AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-PATR")
            Return Nothing
        End If
        ' The validator reads Vm, so the screen values must be copied in before it runs.
        CopyViewToVm()
        Dim vd As New Validator1099Patr()
        Dim validate As Dictionary(Of String, String) = vd.Valid(Vm)



        ' Any entry means validation failed. The errors are returned, nothing is stored and
        ' BChange keeps its value.
        If validate.Count > 0 Then
            Return validate
        Else
            If validate.Count = 0 Then
                ' The dictionary from UpdateTaxData replaces the empty result and is what the
                ' caller receives. For example, 2 validator entries are returned at once, while 0
                ' entries lead here. BChange is cleared whatever UpdateTaxData returns.
                validate = Vm.UpdateTaxData()

                BChange = False
            End If
            Return validate
        End If

    End Function

    ''' <summary>
    ''' Setting up a new Viewmodel while changing recipients
    '''  and replace the old using the new data except chosen filer/recipients
    '''  otherwise retain old data unless update is clicked
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        ' Payer data is loaded before the recipient, and the recipient lookup also takes the filer
        ' id. Unlike SetViewModel, no stored tax data is retrieved or filled in, so the tax fields
        ' stay reset.
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Retrieving Tax Data and replace the old using the new data except chosen filer/recipients
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

        ' Stored tax data for this recipient, filer and trans replaces the recipient lookup, and
        ' FillTaxData runs after FillData to show it.
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

#End Region
#Region "C-EventHandlers"

    ''' <summary>
    ''' Colors are applied before SetEventHandlers wires the handlers, and the notice label takes
    ''' the shared BaseIrsFormVm.NoticeGeneral text.
    ''' </summary>
    Private Sub IrsFor1099PATRUC_Load(eventSender As Object,
                                    eventArgs As EventArgs) Handles MyBase.Load

        LanraNix.Utilities.View.WinForms.Style.ChangeFormColors(Me)
        LanraNix.Utilities.View.WinForms.Style.ChangeControlColors(Me)
        BChange = False
        SetEventHandlers()
        lbNotice.Text = BaseIrsFormVm.NoticeGeneral
    End Sub


#End Region
#Region "C-ViewModel"
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        ' CBool of a CheckState is False only for Unchecked (0); Checked and Indeterminate both
        ' give True.
        Vm.IsVoid = CBool(chkIsVoid.CheckState)
        Vm.IsCorrected = CBool(chkIsCorrected.CheckState)
        ' CStr of the CheckState enum yields its numeric text, so Checked stores "1" and Unchecked
        ' "0".
        Vm.IsCoop = CStr(chkIsCoop.CheckState)
        ' Stored upper-cased and trimmed, so " ab12 " becomes "AB12".
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim
        Vm.IsSecondTaxIdNotice = chkIsSecondTaxIdNotice.Checked
        ' Every amount text goes through ValidationList.TrimCommaSeparator before it reaches Vm,
        ' so the validator sees the converted text rather than the raw box contents.
        Vm.AmtPatronage = ValidationList.TrimCommaSeparator(txtAmtPatronage.Text)
        Vm.AmtNonPatronage = ValidationList.TrimCommaSeparator(txtAmtNonPatronage.Text)
        Vm.AmtPerUnit = ValidationList.TrimCommaSeparator(txtAmtPerUnit.Text)
        Vm.AmtFederalTax =
        ValidationList.TrimCommaSeparator(txtAmtFederalTax.Text)
        Vm.AmtNonqualified = ValidationList.TrimCommaSeparator(txtAmtNonqualified.Text)
        Vm.AmtRedemption = ValidationList.TrimCommaSeparator(txtAmtRedemption.Text)
        Vm.AmtDomestic = ValidationList.TrimCommaSeparator(txtAmtDomestic.Text)
        Vm.AmtQualified = ValidationList.TrimCommaSeparator(txtQualifiedPayments.Text)
        Vm.AmtInvestment = ValidationList.TrimCommaSeparator(txtAmtInvestment.Text)
        Vm.AmtWorkCredit = ValidationList.TrimCommaSeparator(txtAmtWorkCredit.Text)
        Vm.AmtAdjustment = ValidationList.TrimCommaSeparator(txtAmtAdjustment.Text)
        Vm.AmtOtherCredits = ValidationList.TrimCommaSeparator(txtAmtOtherCredits.Text)
        ' The other-credits description is only trimmed, keeping its case, unlike the account
        ' number.
        Vm.OtherCredits = txtOtherCredits.Text.Trim
    End Sub


#End Region

#Region "C-Properties"
    ''' <summary>
    ''' Holds whatever MDI host view model the caller assigns, stored in _currMdiHostVm.
    ''' </summary>
    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property
#End Region

End Class
