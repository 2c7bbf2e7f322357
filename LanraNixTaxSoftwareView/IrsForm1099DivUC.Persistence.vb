' Backs a user control that edits one 1099-DIV record through an IrsForm1099DivVm. SetNewViewModel
' or SetViewModel loads payer, recipient and tax data into Vm and fills the controls. Save copies
' the controls back into Vm, runs Validator1099Div and only then calls UpdateTaxData. The Vm, the
' BChange dirty flag and the payer id field are shared by every method. One of the two Set methods
' has to run before Save, because they store the payer id that CopyViewToVm writes into
' Vm.CurrFilerId.
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099DivUc
   Inherits UserControl

   Public WithEvents Label75 As Label
   Public WithEvents Label76 As Label
   Public WithEvents txtAmtCollectibles As TextBox
   Public WithEvents Label21 As Label
   Public WithEvents Label34 As Label
   Public WithEvents Label44 As Label
   Public WithEvents Label46 As Label
   Public WithEvents lblEfileMsg As Label
   Public WithEvents txtState2 As TextBox
   Public WithEvents txtState1 As TextBox
   Public WithEvents txtStateIDNo2 As TextBox
   Public WithEvents txtStateIDNo1 As TextBox
   Public WithEvents txtStateTaxWithheld2 As TextBox
   Public WithEvents txtStateTaxWithheld1 As TextBox
   Public WithEvents Label50 As Label
   Public WithEvents Label57 As Label
   Public WithEvents txtSection199A As TextBox
   Public WithEvents Label48 As Label
   Public WithEvents Label37 As Label
   Public WithEvents Label45 As Label
   Public WithEvents Label64 As Label
   Public WithEvents Label65 As Label
   Public WithEvents txt897Ordinary As TextBox
   Public WithEvents Label77 As Label
   Public WithEvents Label78 As Label
   Public WithEvents Label79 As Label
   Public WithEvents txt897Capital As TextBox
   Public WithEvents Label15 As Label
   Public WithEvents Label80 As Label
   Public WithEvents txtYear As TextBox
   Public WithEvents Label81 As Label
   Public WithEvents Label82 As Label

   ''' <summary>
   ''' Dirty flag reported by Changes; it is cleared on load, after either Set method, after Delete
   ''' and after a save whose UpdateTaxData result holds no errors.
   ''' </summary>
   Public BChange As Boolean = False

   'stored as the payerid

   Public Vm As IrsForm1099DivVm = New IrsForm1099DivVm(_currentRecipientVm)

   Public WithEvents txtCountryPossession As TextBox
   Public WithEvents txtAmtForeignTax As TextBox
   Public WithEvents txtAmtNonCashLiquidation As TextBox
   Public WithEvents txtAmtCashLiquidation As TextBox
   Public WithEvents txtAmtExpenses As TextBox
   Public WithEvents txtAmtFederalTax As TextBox
   Public WithEvents txtAmtQualifiedDividends As TextBox
   Public WithEvents txtAmtBondInterest As TextBox
   Public WithEvents txtAmtExemptInterest As TextBox
   Public WithEvents txtRecipientNameLast As TextBox
   Public WithEvents txtAmtTotalDividends As TextBox
   Public WithEvents txtCompanyName As TextBox

   ''' <summary>
   ''' Passes straight through to the backing field with no extra logic.
   ''' </summary>
   Public Property CurrentMdiHostVm As MdiHostVm
      Get
         Return _currMdiHostVm
      End Get
      Set(value As MdiHostVm)
         _currMdiHostVm = value
      End Set
   End Property

   Public Sub New()

      ' This call is required by the designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      BChange = False
   End Sub

   ''' <summary>
   ''' The control must be hosted on a DataList form; otherwise the cast yields Nothing and the
   ''' first dl call throws. Vm.Delete runs before CollectingRecipients so the refreshed recipient
   ''' list no longer includes the deleted record. The fields are then cleared and the control and
   ''' Save button are disabled until a Set method enables them again.
   ''' </summary>
   Public Sub Delete()
      Dim dl = TryCast(ParentForm, DataList)
      Vm.Delete()
      dl.CollectingRecipients()
      ResetTaxData()
      ResetPayerAndRecipientData()
      BChange = False
      dl.IrsForm1099DivUc1.Enabled = False
      dl.btnSave.Enabled = False
      Enabled = False
      BChange = False


   End Sub

   ''' <summary>
   ''' Returns the dirty flag unchanged, so a host can ask before discarding edits.
   ''' </summary>
   Public Function Changes() As Boolean
      If BChange Then
         Return True
      Else
         Return False
      End If
   End Function
   ''' <summary>
   ''' Copies the view data into the view model, validates it and saves the tax data
   ''' </summary>
   Public Function Save() As Dictionary(Of String, String)
      ' Either a last name or a company name is enough to continue. Returning Nothing here means
      ' callers must handle Nothing as well as an empty or filled dictionary.
      If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
         MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-DIV")
         Return Nothing
      End If

      'first copy the data from the view to the vm
      CopyViewToVm()

      ' Validation runs on Vm, not on the text boxes, so it sees the comma-trimmed and upper-cased
      ' values.
      Dim validator = New Validator1099Div
      Dim errors = validator.Valid(Vm)

      ' On validation errors nothing is saved and BChange keeps its value, so the edits still
      ' count as unsaved.
      If errors.Count > 0 Then
         Return errors
      End If

      If errors.Count = 0 Then
         ' The returned dictionary now holds UpdateTaxData's result, and BChange is cleared only
         ' if that result holds no errors.
         errors = Vm.UpdateTaxData()
         ' A Nothing result is treated the same as an empty dictionary, which means success.
         If errors Is Nothing OrElse errors.Count = 0 Then
            BChange = False
         End If
      End If
      Return errors

   End Function

   ''' <summary>
   ''' Used for a recipient with no saved form yet: payer and recipient data are loaded, but no tax
   ''' data. ResetTaxData clears any amounts left from the previous record before FillData shows the
   ''' payer and recipient fields.
   ''' </summary>
   Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)

      Vm.RetrievePayerData(filer)
      Vm.RetrieveRecipientData(currentRecipient, filer)
      ResetTaxData()

      FillData()
      _payerId = filer
      BChange = False
      Enabled = True
   End Sub

   ''' <summary>
   ''' Loads an existing form identified by recipient, filer and trans. The tax fields are reset
   ''' first and then refilled from Vm by FillTaxData.
   ''' </summary>
   Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
      Vm.RetrievePayerData(filer)
      Vm.RetrieveTaxData(currentRecipient, filer, trans)

      ResetTaxData()
      FillData()
      FillTaxData()
      _payerId = filer
      BChange = False
      Enabled = True
   End Sub

   Private Sub IrsFor1099DIVUC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
      Style.ChangeFormColors(Me)
      Style.ChangeControlColors(Me)
      BChange = False

      ' Event handlers are attached only after the controls exist and have been styled.
      SetEventHandlers() 'call after control loaded
      lbNotice.Text = BaseIrsFormVm.NoticeGeneral
   End Sub

   Private Sub CopyViewToVm()

      ' Takes the payer id stored by SetNewViewModel or SetViewModel, so Save depends on one of
      ' them having run.
      Vm.CurrFilerId = _payerId

      ' The void and corrected flags take the CheckState value, while the FATCA and second-notice
      ' flags at the end take the Checked Boolean.
      Vm.IsVoid = chkIsVoid.CheckState
      Vm.IsCorrected = chkIsCorrected.CheckState

      'using trim just in case
      Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim
      ' Every amount passes through ValidationList.TrimCommaSeparator, so thousands separators
      ' typed by the user do not reach the validator.
      Vm.TotalDividends = ValidationList.TrimCommaSeparator(txtAmtTotalDividends.Text)
      Vm.QualifiedDividends = ValidationList.TrimCommaSeparator(txtAmtQualifiedDividends.Text)
      Vm.TotalCapital = ValidationList.TrimCommaSeparator(txtAmtTotalCapital.Text)
      Vm.Sec1250Gain = ValidationList.TrimCommaSeparator(txtAmtSec1250Gain.Text)
      Vm.Sec1202Gain = ValidationList.TrimCommaSeparator(txtAmtSec1202Gain.Text)
      Vm.Collectibles = ValidationList.TrimCommaSeparator(txtAmtCollectibles.Text)
      Vm.Ordinary897 = ValidationList.TrimCommaSeparator(txt897Ordinary.Text)
      Vm.Capital897 = ValidationList.TrimCommaSeparator(txt897Capital.Text)
      Vm.ForeignTax = ValidationList.TrimCommaSeparator(txtAmtForeignTax.Text)
      Vm.NonDividend = ValidationList.TrimCommaSeparator(txtAmtNonDividend.Text)
      Vm.FederalTax = ValidationList.TrimCommaSeparator(txtAmtFederalTax.Text)

      Vm.Section199A = ValidationList.TrimCommaSeparator(txtSection199A.Text)
      Vm.Expenses = ValidationList.TrimCommaSeparator(txtAmtExpenses.Text)
      Vm.ForeignTax = ValidationList.TrimCommaSeparator(txtAmtForeignTax.Text)
      Vm.CountryPossession = txtCountryPossession.Text.Trim
      Vm.CashLiquidation = ValidationList.TrimCommaSeparator(txtAmtCashLiquidation.Text)
      Vm.NonCashLiquidation = ValidationList.TrimCommaSeparator(txtAmtNonCashLiquidation.Text)

      Vm.ExemptInterest = ValidationList.TrimCommaSeparator(txtAmtExemptInterest.Text)
      Vm.BondInterest = ValidationList.TrimCommaSeparator(txtAmtBondInterest.Text)

      ' State codes and IDs are upper-cased and trimmed, so "ca " is stored as "CA".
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
