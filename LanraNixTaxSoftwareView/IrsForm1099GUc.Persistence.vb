' Holds one 1099-G record in a form and moves it between the form's fields and Vm. SetNewViewModel
' or SetViewModel loads payer, recipient and, for an existing record, its tax data into Vm, and
' then into the fields. Save copies the fields back into Vm, validates them and stores them.
' Delete removes the record and disables the form. BChange marks unsaved edits and is read through
' Changes. The payer id kept at load time is written into Vm at save time, so a load has to come
' before Save.
Partial Public Class IrsForm1099GUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label16 As Label
    Public WithEvents txtBox2TaxYear As TextBox
    Public WithEvents Label24 As Label
    Public WithEvents txtAmtFederalTax As TextBox
    Public WithEvents chkIsTradeIncome As CheckBox
    Public WithEvents Label7 As Label
    Public WithEvents Label21 As Label
    Public WithEvents txtAmtMarketGain As TextBox
    Public WithEvents Label5 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label23 As Label
    Public WithEvents Label73 As Label
    Public WithEvents Label72 As Label
    Public WithEvents Label70 As Label
    Public WithEvents Label71 As Label
    Public WithEvents Label66 As Label
    Public WithEvents Label69 As Label
    Public WithEvents Label67 As Label
    Public WithEvents Label68 As Label
    Public WithEvents txtCompanyName As TextBox
    Public WithEvents txtState2 As TextBox
    Public WithEvents txtState1 As TextBox
    Public WithEvents txtStateIDNo2 As TextBox
    Public WithEvents txtStateIDNo1 As TextBox
    Public WithEvents txtStateTaxWithheld2 As TextBox
    Public WithEvents txtStateTaxWithheld1 As TextBox
    Public WithEvents Label12 As Label
    Public WithEvents Label37 As Label
    Public WithEvents Label42 As Label
    Public WithEvents Label29 As Label
    Public WithEvents txtRecipientAddressCityStateZip As TextBox
    Public WithEvents txtTaxpayerNo As TextBox
    Public WithEvents Label39 As Label
    Public WithEvents Label15 As Label
    Public WithEvents txtYear As TextBox
    Public WithEvents Label13 As Label
    Public WithEvents Label47 As Label

    Public Property CurrentMdiHostVm As ViewModel.MdiHostVm
        Set(value As ViewModel.MdiHostVm)
            _currMdiHostVm = value
        End Set
        Get
            Return _currMdiHostVm
        End Get
    End Property

    ''' <summary>
    ''' Pending-edit flag read by Changes; the code here only ever resets it to False, after loads,
    ''' deletes and successful saves.
    ''' </summary>
    Public BChange As Boolean = False

    ''' <summary>
    ''' One Vm instance is created with the control and reused; each load refills it rather than
    ''' replacing it.
    ''' </summary>
    Public Vm As ViewModel.IrsForm1099GVm = New ViewModel.IrsForm1099GVm(_currentRecipientVm)

    Public Sub New()
        Me.InitializeComponent()
        Me.BChange = False
    End Sub

    Public Sub Delete()
        ' Delete requires the parent form to be a DataList, because parentList is used below without a
        ' check.
        Dim parentList = TryCast(Me.ParentForm, DataList)
        ' The record is removed before the parent list gathers its recipients again, so the
        ' rebuilt list reflects the deletion.
        Me.Vm.Delete()
        parentList.CollectingRecipients()
        Me.ResetTaxData()
        Me.ResetPayerAndRecipientData()
        BChange = False

        ' Keeps the cleared form and its save button disabled until SetNewViewModel or
        ' SetViewModel sets Enabled back to True.
        parentList.IrsForm1099Guc1.Enabled = False
        parentList.btnSave.Enabled = False
        Me.Enabled = False
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        If (BChange = True) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing when no recipient is chosen, validation errors when any exist, or else
    ''' whatever Vm.UpdateTaxData returns, so callers must handle all three cases.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)

        ' Either name is enough; for example, an empty last name with a company name filled in
        ' still goes on to validation.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-G")
            Me.BChange = False
            Return Nothing
        End If
        Me.CopyViewToVm()
        Dim validationResults As Dictionary(Of String, String) = New ViewModel.Validator1099G().Valid(Vm)
        ' On validation errors BChange is left as it was, so the edits still count as unsaved.
        If validationResults.Count > 0 Then
            Return validationResults
        Else
            If (validationResults.Count = 0 Or validationResults.Count = Nothing) Then
                validationResults = Vm.UpdateTaxData()
                Me.BChange = False
            End If
            Return validationResults
        End If

    End Function


    ''' <summary>
    ''' Starts a new record: no tax data is retrieved, the tax boxes are cleared, and only payer and
    ''' recipient fields are filled.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        Me.ResetTaxData()
        Me.FillData()
        ' Kept so that CopyViewToVm can set Vm.CurrFilerId when saving.
        _payerId = filer
        Me.BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads a saved record chosen by recipient, filer and trans, and fills the tax boxes after the
    ''' payer and recipient fields.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ' Clearing first stops values from the previously shown record from staying in boxes that
        ' FillTaxData does not overwrite.
        Me.ResetTaxData()
        Me.FillData()
        Me.FillTaxData()
        _payerId = filer
        Me.BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Applies colors, resets the flag, and then wires the field event handlers.
    ''' </summary>
    Private Sub IrsFor1099GUC_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Utilities.View.WinForms.Style.ChangeFormColors(Me)
        Utilities.View.WinForms.Style.ChangeControlColors(Me)
        Me.BChange = False
        Me.SetEventHandlers()
        lbNotice.Text = ViewModel.BaseIrsFormVm.NoticeGeneral
    End Sub

    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId   'default for single filer

        ' Check box states are assigned directly from CheckState.
        Vm.IsVoid = (chkIsVoid.CheckState)
        Vm.IsCorrected = (chkIsCorrected.CheckState)
        ' Text codes are upper-cased and trimmed, so an entry of " ca " is stored as "CA"; amount
        ' boxes go through TrimCommaSeparator instead.
        Vm.AccountNumber = Me.txtAccountNumber.Text.ToUpper.Trim
        Vm.AmtUnemployment = ViewModel.ValidationList.TrimCommaSeparator(Me.txtAmtUnemployment.Text)
        Vm.AmtStateRefunds = ViewModel.ValidationList.TrimCommaSeparator(Me.txtAmtStateRefunds.Text)
        ' Unlike the other fields, the box 2 tax year is copied exactly as typed.
        Vm.Box2TaxYear = Me.txtBox2TaxYear.Text
        Vm.AmtFederalTax = ViewModel.ValidationList.TrimCommaSeparator(Me.txtAmtFederalTax.Text)
        Vm.AmtRtaa = ViewModel.ValidationList.TrimCommaSeparator(Me.txtAmtRTAA.Text)
        Vm.AmtGrants = ViewModel.ValidationList.TrimCommaSeparator(Me.txtAmtGrants.Text)
        Vm.AmtAgriculture = ViewModel.ValidationList.TrimCommaSeparator(Me.txtAmtAgriculture.Text)
        Vm.AmtMarketGain = ViewModel.ValidationList.TrimCommaSeparator(Me.txtAmtMarketGain.Text)

        Vm.State1 = Me.txtState1.Text.ToUpper.Trim
        Vm.State2 = Me.txtState2.Text.ToUpper.Trim
        Vm.StateIdNo1 = Me.txtStateIDNo1.Text.ToUpper.Trim
        Vm.StateIdNo2 = Me.txtStateIDNo2.Text.ToUpper.Trim

        Vm.StateTaxWithheld1 = ViewModel.ValidationList.TrimCommaSeparator(Me.txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ViewModel.ValidationList.TrimCommaSeparator(Me.txtStateTaxWithheld2.Text)
        Vm.IsTradeIncome = (chkIsTradeIncome.CheckState)
        Vm.IsSecondTaxIdNotice = chkIsSecondTaxIdNotice.CheckState
    End Sub


End Class
