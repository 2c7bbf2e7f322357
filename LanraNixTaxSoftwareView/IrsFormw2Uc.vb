' Backs a W-2 editing control. It loads one payer and one recipient into an IrsFormW2Vm, copies
' the controls back into that view model, validates and saves it, or deletes the record and resets
' the view. SetNewViewModel and SetViewModel are the entry points that fill the view and enable
' the control, and Save and Delete then act on what was loaded. The public BChange flag, read
' through Changes, is cleared by the constructor, both loads, Delete and a successful Save.
' _payerId, set during a load, is written into the view model before validation.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.IrsFormW2Logic
Imports LanraNix.Utilities.View.WinForms
Imports Microsoft.Reporting.WinForms

Partial Public Class IrsFormw2Uc
    Inherits UserControl

    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm

    Friend WithEvents cbIsStatutoryEmployee As CheckBox

    Public WithEvents cbbCodeB As ComboBox

    Public WithEvents txtAmtB As TextBox

    Public WithEvents cbbCodeC As ComboBox

    Public WithEvents txtAmtC As TextBox

    Public WithEvents cbbCodeD As ComboBox

    Public WithEvents txtAmtD As TextBox

    Friend WithEvents cbIsVoid As CheckBox

    Public WithEvents txtOtherLine3 As TextBox

    Public WithEvents txtOtherLine2 As TextBox

    Public WithEvents txtOtherLine1 As TextBox

    Public WithEvents txtFedIncomeTWH As TextBox

    Public WithEvents txtSSTWH As TextBox

    Public WithEvents txtMedicareTWH As TextBox

    Public WithEvents txtAllocatedTips As TextBox

    Public WithEvents txtSSTips As TextBox

    Public WithEvents txtVerificationCode As TextBox

    Public WithEvents txtStateCode1 As TextBox

    Public WithEvents txtStateId1 As TextBox

    Public WithEvents txtStateId2 As TextBox

    Public WithEvents txtStateCode2 As TextBox

    Public WithEvents txtStateWages2 As TextBox

    Public WithEvents txtStateWages1 As TextBox

    Public WithEvents txtStateIncomeTax2 As TextBox

    Public WithEvents txtStateIncomeTax1 As TextBox

    Public WithEvents txtLocalWages2 As TextBox

    Public WithEvents txtLocalWages1 As TextBox

    Public WithEvents txtLocalIncomeTax2 As TextBox

    Public WithEvents txtLocalIncomeTax1 As TextBox

    Public WithEvents txtLocalityName2 As TextBox

    Public WithEvents txtLocalityName1 As TextBox

    Public WithEvents txtOtherAmt1 As TextBox

    Public WithEvents txtOtherAmt2 As TextBox

    Public WithEvents txtOtherAmt3 As TextBox

    Public WithEvents Label95 As Label
    Public WithEvents Label96 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label69 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label41 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label31 As Label
    Public WithEvents Label24 As Label
    Friend WithEvents Panel15 As Panel
    Public WithEvents Label20 As Label
    Public WithEvents Label57 As Label
    Public WithEvents Label98 As Label
    Public WithEvents Label50 As Label
    Public WithEvents txtRecipientSSN As TextBox
    Friend WithEvents Panel23 As Panel
    Public WithEvents Label100 As Label
    Public WithEvents Label101 As Label
    Friend WithEvents chkStateFiling2 As CheckBox
    Friend WithEvents chkStateFiling1 As CheckBox
    Public WithEvents Label103 As Label
    Public WithEvents Label104 As Label
    Friend WithEvents Panel33 As Panel
    Public WithEvents Label99 As Label
    Public WithEvents Label102 As Label
    Public WithEvents pnlFilingDirect As Panel
    Public WithEvents Label16 As Label

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get

        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the designer controls first so LoadCbbData runs against controls that already exist,
    ''' and starts with BChange cleared.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
        LoadCbbData()
    End Sub

    ''' <summary>
    ''' Removes the current record through Vm.Delete, then has the hosting DataList form refresh its
    ''' recipients. It clears both the tax fields and the payer/recipient fields, and disables the
    ''' host's W-2 control, its save button and this control until a later load sets Enabled again.
    ''' It expects ParentForm to be a DataList.
    ''' </summary>
    Public Sub Delete()

        Dim mainForm = TryCast(ParentForm, DataList)
        Vm.Delete()
        ' Runs after Vm.Delete, so the host gathers its recipients once the delete has run.
        mainForm.CollectingRecipients()
        ResetTaxData()
        ResetPayerAndRecipientData()
        mainForm.UcIrsFormW2.Enabled = False
        mainForm.btnSave.Enabled = False
        Enabled = False
        BChange = False
    End Sub
    ''' <summary>
    ''' Dirty flag for the form. It is public, so code outside this class can set it.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Reports BChange unchanged: True means edits are flagged as unsaved.
    ''' </summary>
    Public Function Changes() As Boolean
        If BChange Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Filer id remembered from the last SetNewViewModel or SetViewModel call and pushed into
    ''' Vm.CurrFilerId by CopyViewToVm.
    ''' </summary>
    Private _payerId As Integer
    ''' <summary>
    ''' Returns one of three results. It returns Nothing when no employee is shown. It returns the
    ''' validator's non-empty dictionary when validation finds problems, and in that case nothing is
    ''' saved and BChange keeps its value. Otherwise it returns the dictionary from
    ''' Vm.UpdateTaxData.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)

        ' Treats the form as empty only when both the last name and the city/state/ZIP boxes are
        ' blank, so filling either one lets the save go ahead.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            MsgBox("Please select an employee first.", MsgBoxStyle.Information, "W-2")
            Return Nothing
        End If

        ' The view has to be copied into Vm first, because W2Validator is given Vm, not the
        ' controls.
        CopyViewToVm()
        Dim validator As New W2Validator()
        Dim retDictionary As Dictionary(Of String, String) = validator.Valid(Vm)


        If retDictionary.Count > 0 Then
            Return retDictionary
        End If

        If retDictionary.Count = 0 Then
            ' Reached only with an empty validation result, so BChange is cleared only on this
            ' path.
            retDictionary = Vm.UpdateTaxData()
            BChange = False
        End If

        Return retDictionary

    End Function

    ''' <summary>
    ''' Loads payer data first and then recipient data, clears the tax fields and fills the payer
    ''' and recipient fields. FillTaxData is not called here, so the tax boxes stay as ResetTaxData
    ''' left them.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        'start with app/filer/big data
        Vm.RetrievePayerData(filer)
        'add data from form 941/top table
        Vm.RetrieveRecipientData(currentRecipient, filer)

        ResetTaxData()
        FillData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' Same sequence as SetNewViewModel, except that it reads tax data for the given trans instead
    ''' of recipient data and also runs FillTaxData after FillData.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)

        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ' ResetTaxData runs before both fills, so the fills start from cleared tax fields rather
        ' than the previous record's values.
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' The single view model that every load, save and delete in this class works through.
    ''' </summary>
    Public Vm As IrsFormW2Vm = New IrsFormW2Vm(_currentRecipientVm)


    ''' <summary>
    ''' Moves the control values into Vm. Amount boxes have their commas removed, so "12,345.67"
    ''' reaches Vm as "12345.67".
    ''' </summary>
    Private Sub CopyViewToVm()

        Vm.CurrFilerId = _payerId
        Vm.ControlNo = txtControlNumber.Text
        Vm.Wages = txtWages.Text.Replace(",", String.Empty)
        Vm.FedTax = txtFedIncomeTWH.Text.Replace(",", String.Empty)
        Vm.SsWages = txtSSWages.Text.Replace(",", String.Empty)
        Vm.SsTax = txtSSTWH.Text.Replace(",", String.Empty)
        Vm.MedicareWagesTips = txtMedicareWagesTips.Text.Replace(",", String.Empty)
        Vm.MedicareTax = txtMedicareTWH.Text.Replace(",", String.Empty)
        Vm.SsTips = txtSSTips.Text.Replace(",", String.Empty)
        Vm.AllocatedTips = txtAllocatedTips.Text.Replace(",", String.Empty)
        ' Only the verification code is trimmed. Free-text lines such as txtOtherLine1 are copied
        ' as typed.
        Vm.VerificationCode = txtVerificationCode.Text.Trim()
        Vm.DependentCareBenefits = txtDependentCareBenefits.Text.Replace(",", String.Empty)
        Vm.NonqualifiedPlans = txtNonqualifiedPlans.Text.Replace(",", String.Empty)
        ' Both index -1 (nothing selected) and index 0 give an empty code, and only index 1 and
        ' above send SelectedValue. The same rule applies to all four code boxes.
        If (cbbCodeA.SelectedIndex < 1) Then
            Vm.CodeA = String.Empty
        Else
            Vm.CodeA = cbbCodeA.SelectedValue.ToString
        End If
        If (cbbCodeB.SelectedIndex < 1) Then
            Vm.CodeB = String.Empty
        Else
            Vm.CodeB = cbbCodeB.SelectedValue.ToString
        End If
        If (cbbCodeC.SelectedIndex < 1) Then
            Vm.CodeC = String.Empty
        Else
            Vm.CodeC = cbbCodeC.SelectedValue.ToString
        End If
        If (cbbCodeD.SelectedIndex < 1) Then
            Vm.CodeD = String.Empty
        Else
            Vm.CodeD = cbbCodeD.SelectedValue.ToString
        End If
        Vm.AmtA = txtAmtA.Text.Replace(",", String.Empty)
        Vm.AmtB = txtAmtB.Text.Replace(",", String.Empty)
        Vm.AmtC = txtAmtC.Text.Replace(",", String.Empty)
        Vm.AmtD = txtAmtD.Text.Replace(",", String.Empty)
        ' Check boxes pass their CheckState, so an indeterminate box stays distinct from checked
        ' and unchecked.
        Vm.IsStatutoryEmployee = cbIsStatutoryEmployee.CheckState
        Vm.IsRetirementPlan = cbIsRetirementPlan.CheckState
        Vm.IsThirdPartySickPay = cbIsThirdPartySickPay.CheckState
        Vm.OtherLine1 = txtOtherLine1.Text
        Vm.OtherAmtLine1 = txtOtherAmt1.Text.Replace(",", String.Empty)
        Vm.OtherLine2 = txtOtherLine2.Text
        Vm.OtherAmtLine2 = txtOtherAmt2.Text.Replace(",", String.Empty)
        Vm.OtherLine3 = txtOtherLine3.Text
        Vm.OtherAmtLine3 = txtOtherAmt3.Text.Replace(",", String.Empty)
        ' State codes and ids are uppercased, so "ny" becomes "NY". Unlike amounts, they keep any
        ' commas.
        Vm.StateCode1 = txtStateCode1.Text.ToUpper
        Vm.StateCode2 = txtStateCode2.Text.ToUpper
        Vm.StateId1 = txtStateId1.Text.ToUpper
        Vm.StateId2 = txtStateId2.Text.ToUpper
        Vm.IsStateFiling1 = chkStateFiling1.CheckState
        Vm.IsStateFiling2 = chkStateFiling2.CheckState
        Vm.StateWages1 = txtStateWages1.Text.Replace(",", String.Empty)
        Vm.StateWages2 = txtStateWages2.Text.Replace(",", String.Empty)
        Vm.StateIncome1 = txtStateIncomeTax1.Text.Replace(",", String.Empty)
        Vm.StateIncome2 = txtStateIncomeTax2.Text.Replace(",", String.Empty)
        Vm.LocalWages1 = txtLocalWages1.Text.Replace(",", String.Empty)
        Vm.LocalWages2 = txtLocalWages2.Text.Replace(",", String.Empty)
        Vm.LocalIncome1 = txtLocalIncomeTax1.Text.Replace(",", String.Empty)
        Vm.LocalIncome2 = txtLocalIncomeTax2.Text.Replace(",", String.Empty)
        ' Locality names go through the same comma removal as amounts, so "Springfield, East"
        ' becomes "Springfield East".
        Vm.LocalityName1 = txtLocalityName1.Text.Replace(",", String.Empty)
        Vm.LocalityName2 = txtLocalityName2.Text.Replace(",", String.Empty)
        Vm.IsVoid = cbIsVoid.CheckState

    End Sub

End Class
