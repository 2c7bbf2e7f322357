' A WinForms user control that shows one filer's tax form data and tracks whether it has been
' marked as changed. SetViewModel drives the work: it stores the filer and filing identifiers,
' resets earlier tax data, asks the IrsFormW3Vm to retrieve payer, tax and state data, then fills
' the controls and enables the control. The public BChange flag, read through Changes, lets
' callers ask whether the control has been flagged as changed.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsFormw3Uc
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents pnDivider1 As System.Windows.Forms.Panel
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cbIsThirdPartySickPay As System.Windows.Forms.CheckBox
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents Label64 As System.Windows.Forms.Label
    Public WithEvents Label84 As System.Windows.Forms.Label
    Public WithEvents Label83 As System.Windows.Forms.Label
    Public WithEvents Label81 As System.Windows.Forms.Label
    Public WithEvents Label82 As System.Windows.Forms.Label
    Public WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents cbIsStateLocal501c As System.Windows.Forms.CheckBox
    Friend WithEvents cbIsStateLocalNon501c As System.Windows.Forms.CheckBox
    Friend WithEvents cbIs501c As System.Windows.Forms.CheckBox
    Public WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents cbIsNoneApply As System.Windows.Forms.CheckBox
    Public WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cbIsFederal As System.Windows.Forms.CheckBox
    Public WithEvents Label66 As System.Windows.Forms.Label
    Public WithEvents Label77 As System.Windows.Forms.Label
    Public WithEvents Label80 As System.Windows.Forms.Label
    Public WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents pnDivider2 As System.Windows.Forms.Panel
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Public WithEvents txtWages As System.Windows.Forms.TextBox
    Public WithEvents txtDependentCareBenefits As System.Windows.Forms.TextBox
    Public WithEvents txtMedicareWagesTips As System.Windows.Forms.TextBox
    Public WithEvents txtSSWages As System.Windows.Forms.TextBox
    Public WithEvents txtFilerEIN As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label

    Private _currentRecipientVm As RecipientVm

    ''' <summary>
    ''' Public, so other code can set or clear it; the constructor sets it to False after
    ''' InitializeComponent, and Changes reports it.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' ReadOnly fixes only the list references; checkboxes can still be added to or removed from
    ''' these lists.
    ''' </summary>
    Private ReadOnly _kindOfPayers As New List(Of CheckBox)
    Private ReadOnly _kindOfEmployers As New List(Of CheckBox)
    ''' <summary>
    ''' Copies of the identifiers last passed to SetViewModel.
    ''' </summary>
    Private _filer As Integer
    Private _notEfileFiling As Integer

    Private _CurrentMdiHostVm As MdiHostVm

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _CurrentMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _CurrentMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' As a field initializer this runs before the constructor body, so it receives whatever
    ''' _currentRecipientVm holds at that moment.
    ''' </summary>
    Public Vm As New IrsFormW3Vm(_currentRecipientVm)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        BChange = False
        ' Add any initialization after the InitializeComponent() call.
    End Sub


    ''' <summary>
    ''' Returns True only when BChange is True, otherwise False.
    ''' </summary>
    Public Function Changes() As Boolean
        If BChange = True Then
            Return (True)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Steps run in a set order: reset, retrieve into Vm, fill and load the controls, then enable.
    ''' </summary>
    Public Sub SetViewModel(ByRef filer As Integer, ByRef notEfileFiling As Integer)
        _filer = filer
        _notEfileFiling = notEfileFiling

        ' Runs before any retrieval, so the reset happens before new data is loaded for this
        ' filer.
        ResetTaxData()

        Dim Ssql As String = ""
        Dim Match As Boolean

        Vm.RetrievePayerData(filer)
        ' Ssql and Match are local variables handed to RetrieveTaxData along with both
        ' identifiers.
        Vm.RetrieveTaxData(filer, notEfileFiling, Ssql, Match)

        Vm.RetrieveTaxStates(filer, notEfileFiling)

        ' The fill and load steps run only after all three retrievals into Vm have finished.
        FillData(filer)
        FillTaxData()
        LoadStates()
        ' Enabled is set only once retrieval and filling are done.
        Enabled = True
    End Sub

End Class
