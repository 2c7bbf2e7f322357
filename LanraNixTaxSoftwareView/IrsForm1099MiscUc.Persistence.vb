' Binds a 1099-MISC editing panel to an IrsForm1099MiscVm. Loading goes through SetNewViewModel or
' SetViewModel, which pull payer and recipient or tax data into Vm, clear the tax fields, fill the
' controls and store the filer id in _payerId. Save copies the controls into Vm with CopyViewToVm,
' runs Validator1099Misc, and writes only when the validator reports nothing. Delete removes the
' record and disables the editor on the host DataList. BChange is the shared dirty flag that
' Changes reports.
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099MiscUc
    Inherits UserControl

    Public WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Public WithEvents txtOtherIncome As System.Windows.Forms.TextBox
    Public WithEvents txtFilerEntityName1 As System.Windows.Forms.TextBox
    Public WithEvents Label58 As System.Windows.Forms.Label
    Public WithEvents pnlFilingDirect As System.Windows.Forms.Panel
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents txtRents As System.Windows.Forms.TextBox
    Public WithEvents txtCropInsuranceProceeds As System.Windows.Forms.TextBox
    Public WithEvents txtPmtGrossProceedsToAttorney As System.Windows.Forms.TextBox
    Public WithEvents txtSection409ADeferrals As System.Windows.Forms.TextBox
    Public WithEvents txtSection409AIncome As System.Windows.Forms.TextBox
    Public WithEvents txtFishPurchased As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents txtYear As System.Windows.Forms.TextBox
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dirty flag read by Changes. Load, Delete, a successful Save and a Save with no recipient
    ''' reset it to False. A failed validation leaves it as it was, so unsaved edits are still
    ''' reported.
    ''' </summary>
    Public BChange As Boolean = False

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Field initializers run before the constructor body, so Vm is built from whatever
    ''' _currentRecipientVm holds when the control is created.
    ''' </summary>
    Public Vm As New IrsForm1099MiscVm(_currentRecipientVm)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub

    ''' <summary>
    ''' Uppercases a textbox's contents when focus leaves it. The sender must be a TextBox, or
    ''' DirectCast throws.
    ''' </summary>
    Private Sub StateBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim txtbox1 As TextBox = DirectCast(sender, TextBox)
        txtbox1.Text = UCase(txtbox1.Text)

    End Sub


    ''' <summary>
    ''' Expects the parent form to be a DataList; otherwise frmA is Nothing and the later calls
    ''' throw. Vm.Delete runs before CollectingRecipients, so the refreshed recipient list no longer
    ''' contains the removed record.
    ''' </summary>
    Public Sub Delete()
        Dim frmA As DataList = TryCast(Me.ParentForm, DataList)
        Vm.Delete()
        frmA.CollectingRecipients()
        ResetTaxData()
        ResetPayerAndRecipientData()
        BChange = False
        frmA.IrsForm1099MiscUc1.Enabled = False
        frmA.btnSave.Enabled = False
        Me.Enabled = False
        BChange = False
    End Sub
    ''' <summary>
    ''' Returns the BChange dirty flag unchanged.
    ''' </summary>
    Public Function Changes() As Boolean


        If BChange = True Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Has three outcomes: Nothing when no recipient is loaded, the validator's non-empty error
    ''' dictionary, or the dictionary returned by Vm.UpdateTaxData. Callers must tell these apart.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)

        ' A recipient counts as loaded when either the last name or the company name is present.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-MISC")
            BChange = False
            Return Nothing
        End If
        CopyViewToVm()
        'validate fields
        Dim val As New Validator1099Misc()
        Dim dict As Dictionary(Of String, String) = val.Valid(Vm)
        If dict.Count > 0 Then
            Return dict
        Else
            If dict.Count = 0 Then
                dict = Vm.UpdateTaxData()
                BChange = False
            End If
            Return dict
        End If
    End Function


    ''' <summary>
    ''' Used for a recipient with no tax record yet. It loads payer and recipient data and clears
    ''' the tax fields, but never calls FillTaxData. The ByRef arguments are not reassigned.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()

        ' Stored so CopyViewToVm can set Vm.CurrFilerId at save time.
        _payerId = filer

        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads an existing tax record keyed by recipient, filer and trans, then fills both the
    ''' recipient and the tax fields.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()

        _payerId = filer

        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Must run before validation so Validator1099Misc sees the current screen values. Amounts pass
    ''' through ValidationList.TrimCommaSeparator. The account number is uppercased and trimmed,
    ''' state ids are only uppercased, and state codes are copied as typed.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.HasPayerMadeDirectSalesGt5000 = chkHasPayerMadeDirectSalesGt5000.CheckState
        Vm.IsCorrected = chkIsCorrected.CheckState
        Vm.IsFatcaFilingRequirement = chkIsFatcaFilingRequirement.CheckState
        Vm.IsSecondTaxIdNotice = chkIsSecondTaxIdNotice.CheckState
        Vm.IsStateFiling1 = chkStateFiling1.CheckState
        Vm.IsStateFiling2 = chkStateFiling2.CheckState
        Vm.TransId = lblClientId.Text
        ' An empty label leaves the previous RecipientId in place. Non-numeric text makes CType
        ' throw.
        If Not String.IsNullOrEmpty(lbId.Text) Then Vm.RecipientId = CType(lbId.Text, Integer)
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper().Trim()
        Vm.Rents = ValidationList.TrimCommaSeparator(txtRents.Text)
        Vm.Royalties = ValidationList.TrimCommaSeparator(txtRoyalties.Text)
        Vm.OtherIncome = ValidationList.TrimCommaSeparator(txtOtherIncome.Text)
        Vm.CropInsuranceProceeds = ValidationList.TrimCommaSeparator(txtCropInsuranceProceeds.Text)
        Vm.FederalTaxWithheld = ValidationList.TrimCommaSeparator(txtFederalTaxWithheld.Text)
        Vm.FishingBoatProceeds = ValidationList.TrimCommaSeparator(txtFishingBoatProceeds.Text)
        Vm.PmtExcessGoldenParachute = ValidationList.TrimCommaSeparator(txtPmtExcessGoldenParachute.Text)
        Vm.PmtGrossProceedsToAttorney = ValidationList.TrimCommaSeparator(txtPmtGrossProceedsToAttorney.Text)
        Vm.FishPurchased = ValidationList.TrimCommaSeparator(txtFishPurchased.Text)
        Vm.PmtMedicalAndHealthCare = ValidationList.TrimCommaSeparator(txtPmtMedicalAndHealthCare.Text)
        Vm.PmtSubstituteInLieuOfDivOrInt = ValidationList.TrimCommaSeparator(txtPmtSubstituteInLieuOfDivOrInt.Text)
        Vm.Section409ADeferrals = ValidationList.TrimCommaSeparator(txtSection409ADeferrals.Text)
        Vm.Section409AIncome = ValidationList.TrimCommaSeparator(txtSection409AIncome.Text)
        Vm.StateCode1 = txtStateCode1.Text
        Vm.StateCode2 = txtStateCode2.Text
        Vm.StateId1 = txtStateId1.Text.ToUpper()
        Vm.StateId2 = txtStateId2.Text.ToUpper()
        Vm.StateIncome1 = ValidationList.TrimCommaSeparator(txtStateIncome1.Text)
        Vm.StateIncome2 = ValidationList.TrimCommaSeparator(txtStateIncome2.Text)
        Vm.StateTaxWithheld1 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld2.Text)
    End Sub
End Class
