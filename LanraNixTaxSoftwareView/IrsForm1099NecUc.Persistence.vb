' Binds a 1099-NEC entry form's text boxes and check boxes to an IrsForm1099NecVm. SetNewViewModel
' or SetViewModel loads the form: each fetches data into the view model, resets and refills the
' controls, stores the filer id in _payerId and enables the control. Save copies the controls into
' the view model with CopyViewToVm, runs Validator1099Nec, and writes tax data only when no errors
' come back. BChange is the shared dirty flag that Changes reports. Delete requires the hosting
' form to be a DataList.
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099NecUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label24_9 As System.Windows.Forms.Label
    Public WithEvents Label24_11 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label24_8 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents Label24_14 As System.Windows.Forms.Label
    Public WithEvents Label24_13 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents txtFilerEntityName2 As System.Windows.Forms.TextBox
    Public WithEvents txtFilerEntityName1 As System.Windows.Forms.TextBox
    Public WithEvents txtFederalTaxWithheld As System.Windows.Forms.TextBox
    Public WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents txtNonEmployeeCompensation As System.Windows.Forms.TextBox
    Public WithEvents pnlFilingDirect As System.Windows.Forms.Panel
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents txtYear As System.Windows.Forms.TextBox
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property


    ''' <summary>
    ''' Dirty flag. The constructor, both load methods, Delete and a save that passes validation
    ''' clear it; a save that fails validation leaves it as it was.
    ''' </summary>
    Public BChange As Boolean = False
    ''' <summary>
    ''' Built once when the control is constructed. The load methods refill this same object rather
    ''' than replacing it.
    ''' </summary>
    Public Vm As IrsForm1099NecVm = New IrsForm1099NecVm(_currentRecipientVm)

    Public Sub New()
        InitializeComponent()
        BChange = False
    End Sub

    ''' <summary>
    ''' Upper-cases a box's text when focus leaves it. The sender is cast to TextBox, so only text
    ''' boxes may raise this.
    ''' </summary>
    Private Sub StateBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim box As TextBox = sender
        box.Text = UCase(box.Text)
    End Sub

    Public Sub Delete()
        ' The calls below need the parent form to be a DataList, because TryCast gives Nothing for
        ' any other form.
        Dim parentList As DataList = TryCast(Me.ParentForm, DataList)

        Vm.Delete()

        ' The recipient list is gathered again after the record is removed, and then both groups
        ' of fields are cleared.
        parentList.CollectingRecipients()
        ResetTaxData()
        ResetPayerAndRecipientData()
        ' Leaves the form and its save button disabled. The load methods set Me.Enabled back to
        ' True, but they do not re-enable btnSave.
        parentList.IrsForm1099NecUc1.Enabled = False
        parentList.btnSave.Enabled = False
        Me.Enabled = False

        BChange = False
    End Sub

    Public Function Changes() As Boolean
        If BChange = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Save() As Dictionary(Of String, String)
        ' If both the last name and the company name are empty, no recipient is loaded. Save then
        ' returns Nothing rather than a dictionary, so callers must tell Nothing apart from a
        ' result with no errors.
        If (String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text)) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-NEC")
            BChange = False
            Return Nothing
        End If

        CopyViewToVm()

        ' check for validation error
        Dim validator = New Validator1099Nec()
        Dim errorList = validator.Valid(Vm)

        ' With validation errors nothing is written, and the error dictionary goes back to the
        ' caller unchanged.
        If (errorList.Count > 0) Then
            Return errorList
        End If

        If (errorList.Count = 0) Then
            ' On success, the dictionary returned is whatever UpdateTaxData produces, not the
            ' empty validation result.
            errorList = Vm.UpdateTaxData()
            BChange = False
        End If

        Return errorList

    End Function

    ''' <summary>
    ''' Loads payer and recipient data only. It skips FillTaxData, so the tax fields stay blank for
    ''' a new form.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)

        Me.Vm.RetrievePayerData(filer)
        Me.Vm.RetrieveRecipientData(currentRecipient, filer)

        ResetTaxData()
        FillData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

        Me.Vm.RetrievePayerData(filer)
        ' Existing tax data is looked up by recipient, filer and the trans value.
        Me.Vm.RetrieveTaxData(currentRecipient, filer, trans)


        ' Reset runs before the fills, so values left from the previous record do not carry into
        ' this one.
        ResetTaxData()
        FillData()
        FillTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsCorrected = Me.chkIsCorrected.CheckState
        Vm.HasPayerMadeDirectSalesGt5000 = Me.chkHasPayerMadeDirectSalesGt5000.CheckState
        Vm.IsSecondTaxIdNotice = Me.chkIsSecondTaxIdNotice.CheckState


        Vm.IsStateFiling1 = Me.chkStateFiling1.CheckState
        Vm.IsStateFiling2 = Me.chkStateFiling2.CheckState


        Vm.TransId = Me.lblClientId.Text
        ' RecipientId is set only when lbId has text, and otherwise keeps its earlier value. CInt
        ' throws if the text is not numeric.
        If (Not String.IsNullOrEmpty(Me.lbId.Text)) Then
            Vm.RecipientId = CInt(Me.lbId.Text)
        End If


        ' The account number is upper-cased and trimmed.
        Vm.AccountNumber = Me.txtAccountNumber.Text.ToUpper().Trim()


        ' Money amounts pass through ValidationList.TrimCommaSeparator before reaching the view
        ' model. State codes are copied as typed, and state ids are only upper-cased.
        Vm.FederalTaxWithheld =
            ValidationList.TrimCommaSeparator(Me.txtFederalTaxWithheld.Text)

        Vm.NonEmployeeCompensation =
            ValidationList.TrimCommaSeparator(Me.txtNonEmployeeCompensation.Text)

        Vm.StateCode1 = Me.txtStateCode1.Text
        Vm.StateCode2 = Me.txtStateCode2.Text
        Vm.StateId1 = Me.txtStateId1.Text.ToUpper()
        Vm.StateId2 = Me.txtStateId2.Text.ToUpper()


        Vm.StateIncome1 =
            ValidationList.TrimCommaSeparator(Me.txtStateIncome1.Text)

        Vm.StateIncome2 =
            ValidationList.TrimCommaSeparator(Me.txtStateIncome2.Text)

        Vm.StateTaxWithheld1 =
            ValidationList.TrimCommaSeparator(Me.txtStateTaxWithheld1.Text)


        Vm.StateTaxWithheld2 =
            ValidationList.TrimCommaSeparator(Me.txtStateTaxWithheld2.Text)


    End Sub

End Class
