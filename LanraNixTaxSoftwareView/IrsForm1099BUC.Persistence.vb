' Backs a 1099-B entry user control whose input controls are bound by hand to the view model Vm.
' SetNewViewModel and SetViewModel load payer and recipient data (and, for an existing record, tax
' data) into Vm and then into the controls. Save copies the controls back into Vm, validates them
' and stores them. Delete removes the record and disables the editor in its DataList parent.
' BChange is the shared unsaved-changes flag: each load, successful save and delete sets it to
' False, and Changes reports it to the host.
Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label75 As System.Windows.Forms.Label
    Public WithEvents Label76 As System.Windows.Forms.Label
    Public WithEvents Label74 As System.Windows.Forms.Label
    Public WithEvents Label77 As System.Windows.Forms.Label
    Public WithEvents Label78 As System.Windows.Forms.Label
    Public WithEvents Label79 As System.Windows.Forms.Label
    Public WithEvents Label81 As System.Windows.Forms.Label
    Public WithEvents Label80 As System.Windows.Forms.Label
    Public WithEvents txtFORM8949CodeDescription As TextBox
    Public WithEvents cbb8949 As ComboBox
    Public WithEvents lblEfileMsg As Label
    Public WithEvents txtDateSold As TextBox
    Public WithEvents txtStateIdNo2 As TextBox
    Public WithEvents txtStateIdNo1 As TextBox
    Public WithEvents txtState2 As TextBox
    Public WithEvents txtState1 As TextBox
    Public WithEvents txtStateTaxWithheld2 As TextBox
    Public WithEvents txtStateTaxWithheld1 As TextBox
    Public WithEvents txtDateAcquired As TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label71 As System.Windows.Forms.Label
    Public WithEvents Label66 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents Label82 As System.Windows.Forms.Label
    Public WithEvents Label83 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label

    Public Property CurrentMdiHostVm() As ViewModel.MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As ViewModel.MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property


    Public BChange As Boolean = False
    ''' <summary>
    ''' As a field initializer this runs before the constructor body, so Vm receives whatever
    ''' _currentRecipientVm holds at construction time.
    ''' </summary>
    Public Vm As New ViewModel.IrsForm1099BVm(_currentRecipientVm)
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
        LoadCbbData()
    End Sub

#Region "IntegrationWithIrsFormControl"
    Public Sub Delete() 'IRsform control calls this to delete recipient.
        ' Delete expects its parent form to be a DataList, because the later calls go through
        ' iParentForm.
        Dim iParentForm As DataList = TryCast(ParentForm, DataList)
        Vm.Delete()
        ' This runs after Vm.Delete, so the parent re-collects recipients once the record has been
        ' removed.
        iParentForm.CollectingRecipients()
        Call ResetTaxData()
        Call ResetPayerAndRecipientData()
        BChange = False
        iParentForm.IrsForm1099Buc1.Enabled = False
        iParentForm.btnSave.Enabled = False
        Me.Enabled = False 'May need to disable active recipient
        BChange = False
    End Sub
    Public Function Changes() As Boolean 'IRsform control calls this as needed.
        If BChange = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Save() As Dictionary(Of String, String)

        ''If there is no recipient updated or selected yet
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "1099-B")
            Return Nothing
        End If
        Call CopyViewToVm() 'Copy all changes from input controls on form to ViewModel

        Dim validator = New ViewModel.Validator1099B()


        ' CopyViewToVm has just copied the gray MM/DD/YYYY placeholder into Vm. Both Vm and the
        ' box are therefore blanked here, before validation, so the placeholder is never checked
        ' as a date.
        If txtDateAcquired.Text = "MM/DD/YYYY" Then
            Vm.DateAcquired = ""
            txtDateAcquired.Text = ""
        End If
        If txtDateSold.Text = "MM/DD/YYYY" Then
            Vm.DateSold = ""
            txtDateSold.Text = ""
        End If

        ' A non-empty error dictionary is returned with BChange left True. An empty one leads to
        ' UpdateTaxData, whose result is returned, and the flag is cleared.
        Dim errDict As Dictionary(Of String, String) = validator.Valid(Vm)
        If errDict.Count > 0 Then
            Return errDict
        Else
            If errDict.Count = 0 Then

                errDict = Vm.UpdateTaxData()
                BChange = False
            End If
            Return errDict
        End If

    End Function


#End Region


    Private Sub StateBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim box As System.Windows.Forms.TextBox = sender

        ' State entries are forced to upper case when the box loses focus, so "ca" becomes "CA".
        box.Text = UCase(box.Text)

    End Sub


    ''' <summary>
    ''' For a new recipient, tax fields are reset and no tax data is retrieved. The date
    ''' placeholders are set after FillData, so they show in place of any dates.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        Call ResetTaxData()
        Call FillData()
        txtDateSold.Text = "MM/DD/YYYY"
        txtDateSold.ForeColor = Color.Gray
        txtDateAcquired.Text = "MM/DD/YYYY"
        txtDateAcquired.ForeColor = Color.Gray
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' An existing record is located by recipient, filer and trans. FillTaxData runs after
    ''' ResetTaxData so the loaded values replace the cleared ones.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)


        Vm.RetrievePayerData(filer)
        'If its existing recipient, then fill his tax data
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        Call ResetTaxData()
        Call FillData()
        Call FillTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' On load, colors are styled, event handlers are attached, and the tax-year label and notice
    ''' are filled from the view-model base classes.
    ''' </summary>
    Private Sub IrsFor1099BUC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Utilities.View.WinForms.Style.ChangeFormColors(Me)
        Utilities.View.WinForms.Style.ChangeControlColors(Me)
        BChange = False
        SetEventHandlers()
        Me.lblFormYear.Text = ViewModel.BaseVm.SoftwareTaxYear.ToString
        Me.lbNotice.Text = ViewModel.BaseIrsFormVm.NoticeActOne

    End Sub

End Class
