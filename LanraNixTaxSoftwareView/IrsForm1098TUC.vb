' A user control that edits one 1098-T record for a filer and student. SetNewViewModel loads payer
' and recipient data into Vm by id, clears the tax fields and fills the controls. Save copies the
' controls back into Vm, validates them and then writes them. BChange is the dirty flag that
' Changes reports; load, save and delete all set it to False. Delete expects its parent form to be
' a DataList, whose recipient list it refreshes and whose save button it disables.
Partial Public Class IrsForm1098Tuc

    Inherits UserControl

    Public WithEvents txtFilerPhone As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientAddressCityStateZip As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientAddressLine1 As System.Windows.Forms.TextBox
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents txtRecipientAddressLine2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblEfileMsg As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtRecipientNameMiddleInitial As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientNameLast As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientNameFirst As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientNameSuffix As System.Windows.Forms.TextBox
    Public WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents PnlVertical3 As System.Windows.Forms.Panel
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents chkHalfTime As System.Windows.Forms.CheckBox

    Dim _currMdiHostVm As ViewModel.MdiHostVm
    Private _currentRecipientVm As ViewModel.RecipientVm

    ''' <summary>
    ''' Changes returns this flag. Load, a successful save and delete all set it to False.
    ''' </summary>
    Public BChange As Boolean = False

    ''' <summary>
    ''' This is the filer id from the last SetNewViewModel call. CopyViewToVm writes it to
    ''' Vm.CurrFilerId so that a save goes to the loaded filer.
    ''' </summary>
    Private _payerId As Integer

    Public Property CurrentMdiHostVm As ViewModel.MdiHostVm
        Get
            Return _currMdiHostVm
        End Get

        Set(value As ViewModel.MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Load and save share this one Vm, so retrieved data and edited values pass through the same
    ''' object.
    ''' </summary>
    Public Vm As New ViewModel.IrsForm1098Tvm(_currentRecipientVm)

    Public Sub New()
        InitializeComponent()
        BChange = False
    End Sub
    Public Sub Delete()
        Dim objDataList As DataList = TryCast(ParentForm, DataList)
        ' The record is deleted first, then the host list is collected again, and only after that
        ' are the controls cleared and disabled.
        Vm.Delete()
        objDataList.CollectingRecipients()
        Call ResetTaxData()
        Call ResetPayerAndRecipientData()
        BChange = False
        objDataList.IrsForm1098Tuc1.Enabled = False
        objDataList.btnSave.Enabled = False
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

    ''' <summary>
    ''' There are three outcomes: Nothing when no student is loaded, the validator's errors when
    ''' there are any, or otherwise the result of Vm.UpdateTaxData.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        ' Without the student's last name no student is loaded (the payer-only form shows the
        ' filer alone). Nothing is returned then, not an empty dictionary.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1098-T")
            Return Nothing
        End If
        Call CopyViewToVm()

        Dim vld As New LanraNix.TaxSoftware.ViewModel.Validator1098T()
        Dim errors As Dictionary(Of String, String)

        errors = vld.Valid(Vm)

        ' If the validator returns even one error, UpdateTaxData is not called and BChange keeps
        ' its value.
        If errors.Count > 0 Then
            Return errors
        Else
            If errors.Count = 0 Then
                errors = Vm.UpdateTaxData
                BChange = False
            End If
            Return errors
        End If
    End Function
    ''' <summary>
    ''' The payer is retrieved before the recipient. The tax fields are cleared before FillData, so
    ''' the old record's values don't stay in the controls. Neither id is changed here despite
    ''' ByRef.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        Call ResetTaxData()
        _payerId = filer

        Call FillData()
        BChange = False

        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Amounts are passed through as raw text. Only the account number is changed, so " ab12 "
    ''' becomes "AB12".
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsCorrected = chkIsCorrected.Checked
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim()
        Vm.AmtQualifiledReceived = txtQualifiledReceived.Text
        Vm.AmtAdjustmentsYear = txtAdjustmentsYear.Text
        Vm.AmtScholarships = txtScholarships.Text
        Vm.AmtInsrefund = txtInsrefund.Text
        Vm.AmtAdjustCsholarships = txtAdjustCsholarships.Text
        Vm.IsVoid = chkIsVoid.Checked
        Vm.IsGraduate = chkGraduate.Checked
        Vm.IsBegininJanuary = chkBegininJanuary.Checked
        Vm.IsHalfTime = chkHalfTime.Checked
        ' chkIsSsnRecipient feeds IsSolicitedTin.
        Vm.IsSolicitedTin = chkIsSsnRecipient.Checked
    End Sub
End Class
