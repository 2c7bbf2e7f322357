' Edits one 1099-INT record in a user control, moving data between its text boxes and check boxes
' and an IrsForm1099IntVm. SetNewViewModel and SetViewModel load data into Vm, fill the controls,
' store the payer id in _payerId and enable the control. Save copies the controls into Vm,
' validates it, and writes only when there are no errors. Delete removes the record and disables
' this control and the parent's save button. BChange is the shared dirty flag: it is cleared after
' each load, save and delete, and Changes reports it.
Imports LanraNix.Utilities.View.WinForms

Imports LanraNix.TaxSoftware.ViewModel

Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtStateTaxWithheld1 As TextBox
    Public WithEvents txtState2 As TextBox
    Public WithEvents txtStateIDNo2 As TextBox
    Public WithEvents txtStateTaxWithheld2 As TextBox
    Public WithEvents Label80 As Label
    Public WithEvents txtYear As TextBox
    Public WithEvents Label81 As Label
    Public WithEvents Label82 As Label

    Public BChange As Boolean = False
    ''' <summary>
    ''' Vm is created once, when the field is initialized, from the current value of
    ''' _currentRecipientVm; every later load and save reuses this same instance.
    ''' </summary>
    Public Vm As New IrsForm1099IntVm(_currentRecipientVm)

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False

    End Sub

    Public Sub Delete()
        ' Delete requires the parent form to be a DataList, because the cast result is used below
        ' without a Nothing check.
        Dim datalistform = TryCast(ParentForm, TaxSoftware.View.DataList)

        Vm.Delete()
        ' The recipient list is refreshed right after the delete, before the fields are cleared.
        datalistform.CollectingRecipients()
        ResetTaxData()
        ResetPayerAndRecipientData()
        BChange = False
        datalistform.IrsForm1099IntUc1.Enabled = False
        datalistform.btnSave.Enabled = False
        Me.Enabled = False
        BChange = False

    End Sub
    Public Function Changes() As Boolean
        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Save() As Dictionary(Of String, String)
        ' A save needs either a recipient last name or a company name. If both are empty, the
        ' method returns Nothing rather than an error dictionary, so callers must handle both
        ' kinds of result.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
            String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.",
                           MsgBoxStyle.Information, "1099-INT")
            BChange = False
            Return Nothing
        End If

        ' The controls are copied first so the validator checks what is currently on screen.
        CopyViewToVm()

        Dim vali As New Validator1099Int
        ' If validation finds errors, they are returned without writing anything, and BChange
        ' stays set so the edits are still counted as pending.
        Dim ret = vali.Valid(Vm)
        If ret.Count > 0 Then
            Return ret  'Return errors
        End If
        If ret.Count = 0 Then
            ' The record is written only when the error set is empty, and the result of
            ' UpdateTaxData becomes the return value.
            ret = Vm.UpdateTaxData()
            BChange = False
        End If
        Return ret
    End Function

    Public Sub SetNewViewModel(ByRef currentRecipient As Integer,
                               ByRef filer As Integer)

        ' Used for a record with no stored tax data yet: only payer and recipient data are loaded,
        ' and the tax fields stay reset.
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    Public Sub SetViewModel(ByRef currentRecipient As Integer,
                            ByRef filer As Integer, ByRef trans As String)

        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ' The tax fields are reset before FillTaxData so values from a previously shown record
        ' cannot remain.
        ResetTaxData()
        FillData()
        FillTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    Private Sub IrsFor1099INTUC_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        BChange = False
        SetEventHandlers()
        lbNotice.Text = BaseIrsFormVm.NoticeGeneral
    End Sub

    Private Sub CopyViewToVm()

        ' _payerId holds the filer from the last SetNewViewModel or SetViewModel call.
        Vm.CurrFilerId = _payerId

        Vm.IsVoid = chkIsVoid.CheckState
        Vm.IsCorrected = chkIsCorrected.CheckState
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim
        Vm.PayerRtn = txtPayerRTN.Text.ToUpper

        ' Money amounts go through TrimCommaSeparator, while code and ID fields are trimmed and
        ' upper-cased instead.
        Vm.InterestIncome = ValidationList.TrimCommaSeparator(txtInterestIncome.Text)
        Vm.EarlyWithdrawal = ValidationList.TrimCommaSeparator(txtEarlyWithdrawal.Text)
        Vm.UsSavingsAndTreas = ValidationList.TrimCommaSeparator(txtUSSavingsAndTreas.Text)
        Vm.FederalIncome = ValidationList.TrimCommaSeparator(txtFederalIncome.Text)

        Vm.Investment = ValidationList.TrimCommaSeparator(txtInvestment.Text)
        Vm.ForeignTax = ValidationList.TrimCommaSeparator(txtForeignTax.Text)
        Vm.ForeignOrUSpossession = txtForeignOrUSpossession.Text.Trim
        Vm.TaxExempt = ValidationList.TrimCommaSeparator(txtTaxExempt.Text)

        Vm.SpecifiedPrivate = ValidationList.TrimCommaSeparator(txtSpecifiedPrivate.Text)
        Vm.MarketDiscount = ValidationList.TrimCommaSeparator(txtMarketDiscount.Text)
        Vm.BondPremium = ValidationList.TrimCommaSeparator(txtBondPremium.Text)
        Vm.BondPremiumOnTreasury = ValidationList.TrimCommaSeparator(txtBondPremiumOnTreasury.Text)

        Vm.BondPremiumOnTaxExempt = ValidationList.TrimCommaSeparator(txtBondPremiumOnTaxExempt.Text)
        Vm.TaxExemptAndCusipNo = txtTaxExemptAndCUSIPNo.Text.Trim.ToUpper

        Vm.State1 = txtState1.Text.ToUpper.Trim
        Vm.State2 = txtState2.Text.ToUpper.Trim
        Vm.StateIdNo1 = txtStateIDNo1.Text.ToUpper.Trim
        Vm.StateIdNo2 = txtStateIDNo2.Text.ToUpper.Trim
        Vm.StateTaxWithheld1 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld2.Text)

        Vm.IsFatcaFilingRequirement = chkIsFatcaFilingRequirement.Checked
        Vm.IsSecondTaxIdNotice = chkIsSecondTaxIdNotice.Checked


    End Sub

End Class
