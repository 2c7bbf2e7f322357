' A Windows Forms user control for entering and editing one W-2G record for the recipient and
' payer chosen on its host DataList form. Its fields are read from and written to an IrsFormW2GVm
' view model: SetNewViewModel loads payer and recipient data and fills the fields, Save copies the
' fields into the view model, validates them and stores them, and Delete removes the record and
' clears and disables the control. BChange is the shared dirty flag that the load, save and delete
' paths reset.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports System.Windows.Forms

Partial Public Class IrsFormW2GUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents dptDateWon As TextBox
    Public WithEvents Label6 As Label
    Public WithEvents Label12 As Label
    Friend WithEvents Panel7 As Panel
    Public WithEvents txtAmtFederalTax As TextBox
    Public WithEvents Label13 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label24 As Label
    Friend WithEvents Panel9 As Panel
    Public WithEvents txtRaceName As TextBox
    Public WithEvents Label26 As Label
    Public WithEvents Label27 As Label
    Friend WithEvents Panel14 As Panel
    Public WithEvents txtTransactionName As TextBox
    Public WithEvents Label28 As Label
    Public WithEvents Label29 As Label
    Friend WithEvents Panel10 As Panel
    Public WithEvents txtCashierNumber As TextBox
    Public WithEvents Label14 As Label
    Public WithEvents Label30 As Label
    Friend WithEvents Panel15 As Panel
    Public WithEvents txtAmtWagerWinnings As TextBox
    Public WithEvents Label31 As Label
    Public WithEvents Label35 As Label
    Public WithEvents txtFirstId As TextBox
    Public WithEvents txtStateTaxWithheld As TextBox
    Public WithEvents Label48 As Label
    Public WithEvents Label23 As Label
    Public WithEvents txtSecondId As TextBox
    Public WithEvents Label49 As Label
    Friend WithEvents Panel16 As Panel
    Public WithEvents Label43 As Label
    Public WithEvents Label11 As Label
    Friend WithEvents Panel17 As Panel
    Public WithEvents txtStateWinnings As TextBox
    Public WithEvents Label44 As Label
    Public WithEvents Label47 As Label
    Friend WithEvents Panel21 As Panel
    Public WithEvents txtLocalWinnings As TextBox
    Public WithEvents Label50 As Label
    Public WithEvents Label52 As Label
    Public WithEvents Label53 As Label
    Friend WithEvents Panel22 As Panel
    Public WithEvents Label55 As Label
    Public WithEvents Label56 As Label
    Public WithEvents txtLocalName As TextBox
    Public WithEvents txtStateId As TextBox
    Public WithEvents txtStateName As TextBox
    Public WithEvents Label24_8 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label58 As Label
    Public WithEvents Label54 As Label
    Public WithEvents txtTypeWager As TextBox
    Public WithEvents cboWagerType As ComboBox
    Friend WithEvents pnDivider As Panel
    Friend WithEvents Panel26 As Panel
    Public WithEvents txtYear As TextBox
    Public WithEvents Label15 As Label
    Public WithEvents Label8 As Label
    Public WithEvents lbFormRevised As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label1 As Label

    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm

    ''' <summary>
    ''' Dirty flag that Changes reports; it is cleared after a load, a successful save and a delete.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Holds the filer id passed to the most recent SetNewViewModel call.
    ''' </summary>
    Private _payerId As Integer
    Public Vm As New IrsFormW2GVm(_currentRecipientVm)

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return (Me._currMdiHostVm)
        End Get
        Set(ByVal value As MdiHostVm)
            Me._currMdiHostVm = value

        End Set
    End Property
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        BChange = False
        ' This runs after InitializeComponent because cboWagerType must already exist before it
        ' can be bound.
        LoadWagerType()
    End Sub

    Private Sub LoadWagerType()
        ' The combo binds to the key/value list of W2GBox3CodesEnum descriptions, so it shows each
        ' description while SelectedValue returns the matching key.
        cboWagerType.DataSource = EnumUtil.GetListEnumDescriptions(Of W2GBox3CodesEnum)()
        cboWagerType.DisplayMember = "Value"
        cboWagerType.ValueMember = "Key"
    End Sub
    ''' <summary>
    ''' Removes the record through the view model, then updates the host DataList and locks the
    ''' host's form control and Save button until another recipient is loaded.
    ''' </summary>
    Public Sub Delete()
        Dim tdl As DataList = TryCast(Me.ParentForm, DataList)
        Vm.Delete()
        ' Refreshes the host's recipient list so that it reflects the deletion.
        tdl.CollectingRecipients()
        Me.ResetTaxData()
        Me.ResetPayerAndRecipientData()
        Me.BChange = False
        tdl.IrsFormW2GUc1.Enabled = False
        tdl.btnSave.Enabled = False
        Me.Enabled = False

        BChange = False
    End Sub

    ''' <summary>
    ''' Returns the dirty flag, so the host can tell whether there are unsaved edits.
    ''' </summary>
    Public Function Changes() As Boolean
        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when no recipient is loaded, the validator's error dictionary when
    ''' validation fails, or the dictionary that UpdateTaxData returns after a successful store.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        ' The save is refused only when both recipient fields are empty; for example, last name
        ' "Smith" with an empty city line still continues.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then

            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "W-2G")
            Return Nothing
        Else
            CopyViewToVm()
            Dim valw2 As New ValidatorW2G
            ' The placeholder text counts as no date, so the validator receives an empty DateWon
            ' and not the literal "MM/DD/YYYY".
            If dptDateWon.Text = "MM/DD/YYYY" Then
                Vm.DateWon = ""
            End If
            Dim validated As Dictionary(Of String, String) = valw2.Valid(Vm)

            If validated.Count > 0 Then
                Return validated
            Else
                If validated.Count = 0 Then
                    ' The dirty flag is cleared only on this branch, so a failed validation leaves
                    ' the edits marked as unsaved.
                    validated = Vm.UpdateTaxData()
                    Me.BChange = False
                End If
                Return validated
            End If
        End If
    End Function
    ''' <summary>
    ''' The payer data is loaded before the recipient data, which is retrieved using the same filer
    ''' id.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ' The tax fields are cleared before FillData, so values from the previous recipient do not
        ' remain.
        Me.ResetTaxData()
        Me.FillData()
        ' The date box starts with gray placeholder text, which Save treats as an empty date.
        Me.dptDateWon.Text = "MM/DD/YYYY"
        Me.dptDateWon.ForeColor = Color.Gray
        _payerId = filer
        Me.BChange = False
        Me.Enabled = True
    End Sub
End Class
