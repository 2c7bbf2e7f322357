' Edits a single 1099-R record. Data is loaded through the view model Vm into the controls, copied
' back from the controls into Vm, then validated and stored. SetNewViewModel prepares a blank
' record with a grey placeholder payment date, and SetViewModel reloads an existing record
' including its tax fields. Both store the payer id that CopyViewToVm later passes to Vm. Save and
' Delete act on the record currently loaded. BChange is the shared changed-data flag: loading,
' saving and deleting clear it, and Changes reports it.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms
Partial Public Class IrsForm1099Ruc
    Inherits System.Windows.Forms.UserControl

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

#Region " Windows Form Designer generated code "

    Public WithEvents Label58 As System.Windows.Forms.Label
    Public WithEvents Label59 As System.Windows.Forms.Label
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents Label61 As System.Windows.Forms.Label
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents lblEfileMsg As System.Windows.Forms.Label
    Public WithEvents txtStateTaxWithheld2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateTaxWithheld1 As System.Windows.Forms.TextBox
    Public WithEvents txtState2 As System.Windows.Forms.TextBox
    Public WithEvents txtState1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIdNo2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIdNo1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateDistribution2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateDistribution1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalTaxWithheld2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalTaxWithheld1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocal2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocal1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalDistribution2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalDistribution1 As System.Windows.Forms.TextBox
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents Label65 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label64 As System.Windows.Forms.Label
    Public WithEvents Label66 As System.Windows.Forms.Label
    Public WithEvents dtpPaymentDate As System.Windows.Forms.TextBox
#End Region 'Code added by Windows Form Designer.

    Public BChange As Boolean = False
    ''' <summary>
    ''' Vm is built as a field initializer, so it runs during construction before
    ''' InitializeComponent and receives whatever _currentRecipientVm holds then. All later loads,
    ''' saves and deletes reuse this same instance.
    ''' </summary>
    Public Vm As IrsForm1099Rvm = New IrsForm1099Rvm(_currentRecipientVm)

    Public Sub New()
        InitializeComponent()
        BChange = False
    End Sub

    ''' <summary>
    ''' Vm.Delete runs before the parent DataList's CollectingRecipients. The control is then
    ''' cleared and disabled together with the parent's save button, so nothing stays editable after
    ''' the delete.
    ''' </summary>
    Sub Delete()
        Dim frm As DataList
        frm = TryCast(Me.ParentForm, DataList)
        Vm.Delete()
        frm.CollectingRecipients()
        ResetTaxData()
        ResetPayerAndRecipientData()
        frm.IrsForm1099Ruc1.Enabled = False
        frm.btnSave.Enabled = False
        Me.Enabled = False
        BChange = False
    End Sub


    ''' <summary>
    ''' Reports BChange unchanged; only the methods here that clear it are visible.
    ''' </summary>
    Function Changes() As Boolean
        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when no recipient is chosen. Otherwise it returns the validator's error
    ''' dictionary when that dictionary is non-empty, or else the dictionary returned by
    ''' Vm.UpdateTaxData.
    ''' </summary>
    Function Save() As Dictionary(Of String, String)
        Dim v As Validator1099R
        ' A recipient counts as selected if either a last name or a company name is present, so
        ' company-only recipients pass.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "1099-R")
            Return Nothing
        End If
        CopyViewToVm()
        v = New Validator1099R()

        ' CopyViewToVm has already copied the box text into Vm.PaymentDate, so the placeholder
        ' must be cleared in Vm here as well as on screen. Otherwise "MM/DD/YYYY" would reach the
        ' validator as a date.
        If dtpPaymentDate.Text = "MM/DD/YYYY" Then
            Vm.PaymentDate = ""
            dtpPaymentDate.Text = ""
        End If
        Dim errorList = v.Valid(Vm)
        If errorList.Count > 0 Then
            Return errorList
        Else
            If (errorList.Count = 0) Then
                ' BChange is cleared once UpdateTaxData returns, whatever its returned dictionary
                ' contains.
                errorList = Vm.UpdateTaxData()
                BChange = False
            End If
            Return errorList
        End If
    End Function

    ''' <summary>
    ''' Loads payer and recipient but no tax data, giving an empty form for a new 1099-R. _payerId
    ''' is kept for the next CopyViewToVm.
    ''' </summary>
    Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        _payerId = filer
        ' This exact text is what Save treats as "no date entered". The grey colour marks it as a
        ' placeholder.
        dtpPaymentDate.Text = "MM/DD/YYYY"
        dtpPaymentDate.ForeColor = Color.Gray
        BChange = False
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Unlike SetNewViewModel, this also retrieves and shows the tax data stored under trans and
    ''' leaves the payment date as loaded. ResetTaxData runs first, so no values from the previous
    ''' record remain.
    ''' </summary>
    Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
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
    ''' BChange is cleared before SetEventHandlers is called, so the load itself does not start with
    ''' a changed state.
    ''' </summary>
    Private Sub IrsFor1099RUC_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        LanraNix.Utilities.View.WinForms.Style.ChangeFormColors(Me)
        Utilities.View.WinForms.Style.ChangeControlColors(Me)
        BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear.ToString()
        lbNotice.Text = BaseIrsFormVm.NoticeActOne
    End Sub

    ''' <summary>
    ''' Amounts pass through TrimCommaSeparator, so "1,250.00" is stored as "1250.00". The
    ''' distribution code, state ids and states are uppercased, and the account number is also
    ''' trimmed. Local names, percentages and the first Roth year are copied as typed.
    ''' </summary>
    Private Sub CopyViewToVm()

        Vm.CurrFilerId = _payerId
        ' IsCorrected takes the check box's CheckState, while the other flags below take Checked.
        Vm.IsCorrected = chkIsCorrected.CheckState

        'amounts
        Vm.AmtGrossDistribution = ValidationList.TrimCommaSeparator(txtAmtGrossDistribution.Text)
        Vm.AmtTaxable = ValidationList.TrimCommaSeparator(txtAmtTaxable.Text)
        Vm.AmtCapitalGain = ValidationList.TrimCommaSeparator(txtAmtCapitalGain.Text)
        Vm.AmtFederalTax = ValidationList.TrimCommaSeparator(txtAmtFederalTax.Text)
        Vm.AmtInsurance = ValidationList.TrimCommaSeparator(txtAmtInsurance.Text)
        Vm.AmtSecurities = ValidationList.TrimCommaSeparator(txtAmtSecurities.Text)
        Vm.DistributionCode = UCase(txtDistributionCode.Text)
        Vm.AmtOther = ValidationList.TrimCommaSeparator(txtAmtOther.Text)
        Vm.PercentOther = txtPercentOther.Text
        Vm.YourPercentage = txtYourPercentage.Text
        Vm.AmtToIrr = ValidationList.TrimCommaSeparator(txtAmtToIRR.Text)
        Vm.AmtTotalContribution = ValidationList.TrimCommaSeparator(txtAmtTotalContribution.Text)
        Vm.FirstYearOfRoth = txtFirstYearOfRoth.Text
        Vm.StateTaxWithheld1 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld2.Text)
        Vm.StateIdNo1 = txtStateIdNo1.Text.ToUpper()
        Vm.StateIdNo2 = txtStateIdNo2.Text.ToUpper()
        Vm.StateDistribution1 = ValidationList.TrimCommaSeparator(txtStateDistribution1.Text)
        Vm.StateDistribution2 = ValidationList.TrimCommaSeparator(txtStateDistribution2.Text)
        Vm.LocalTaxWithheld1 = ValidationList.TrimCommaSeparator(txtLocalTaxWithheld1.Text)
        Vm.LocalTaxWithheld2 = ValidationList.TrimCommaSeparator(txtLocalTaxWithheld2.Text)
        Vm.LocalDistribution1 = ValidationList.TrimCommaSeparator(txtLocalDistribution1.Text)
        Vm.LocalDistribution2 = ValidationList.TrimCommaSeparator(txtLocalDistribution2.Text)
        Vm.Local1 = Me.txtLocal1.Text
        Vm.Local2 = Me.txtLocal2.Text
        Vm.State1 = txtState1.Text.ToUpper
        Vm.State2 = txtState2.Text.ToUpper
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim
        Vm.IsNotDetermined = chkIsNotDetermined.Checked
        Vm.IsTotalDistribution = chkIsTotalDistribution.Checked
        Vm.IsIraSepSimple = chkIsIRASEPSIMPLE.Checked
        Vm.IsFatca = chkIsFATCA.Checked
        Vm.IsVoid = chkIsVoid.Checked
        ' Copies the payment date text exactly as shown, placeholder included.
        Vm.PaymentDate = dtpPaymentDate.Text

    End Sub

End Class
