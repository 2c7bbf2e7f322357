Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' The entry window of one tax form: the payers, the chosen payer's recipients without a finished
''' form and its finished forms, and the form's screen. The screen is reached late-bound, since
''' every screen offers the same members: CurrentMdiHostVm, Vm (with TableName, RecipientId and
''' TransId), SetNewViewModel, SetViewModel, SetNewViewModelByBtn, ResetWithoutRecipient, Changes
''' and Save.
''' </summary>
Partial Public Class DataList
    Inherits Form

    Private ReadOnly _host As MdiHostVm
    Private ReadOnly _vm As New DataListVm
    Private _formUc As Object
    Private _loading As Boolean
    Private _filerIndex As Integer = -1

    Public Property SelectedIrsForm As IrsFormType
    ''' <summary>Set by the screens' void flow.</summary>
    Public Property IsDeleted As Boolean

    Public WithEvents IrsForm1099IntUc1 As IrsForm1099IntUc
    Public WithEvents IrsForm1098Tuc1 As IrsForm1098Tuc
    Public WithEvents IrsForm1098Uc1 As IrsForm1098Uc
    Public WithEvents IrsForm1099Ruc1 As IrsForm1099Ruc
    Public WithEvents IrsForm5498Uc1 As IrsForm5498Uc
    Public WithEvents IrsForm1099PatrUc1 As IrsForm1099PatrUc

    Public WithEvents UcIrsFormW2 As IrsFormw2Uc
    Public WithEvents IrsFormw3Uc1 As IrsFormw3Uc
    Public WithEvents IrsForm1096Uc1 As IrsForm1096Uc
    Public WithEvents IrsFormW2GUc1 As IrsFormW2GUc
    Public WithEvents IrsForm1094Cuc1 As IrsForm1094Cuc

    Public WithEvents IrsForm1099NecUc1 As IrsForm1099NecUc
    Public WithEvents IrsForm1099MiscUc1 As IrsForm1099MiscUc
    Public WithEvents IrsForm1099DivUc1 As IrsForm1099DivUc
    Public WithEvents IrsForm1099Guc1 As IrsForm1099GUc
    Public WithEvents IrsForm1099Buc1 As IrsForm1099Buc

    Public Sub New(currentMdiHostVm As MdiHostVm, formType As IrsFormType)
        InitializeComponent()
        _host = currentMdiHostVm
        SelectedIrsForm = formType
        Text = EnumUtil.GetEnumDescription(formType) & " - Payer and Recipient Selection"
        ' 1095-C shares its menu's availability with 1094-C, but its entry screen is not in this
        ' program: the window answers as MdiHost does for such forms, then closes (Load). So does
        ' a form this window hosts no screen for.
        If Not MdiHostVm.FormsWithScreen.Contains(EnumUtil.GetEnumDescription(formType)) Then Return
        _formUc = CreateFormUc()
        If _formUc Is Nothing Then Return
        _formUc.CurrentMdiHostVm = _host
        pnlForm.Controls.Add(_formUc)
        _loading = True
        cbGetEfile.Items.AddRange({"All", "Paper", "E-file"})
        cbGetEfile.SelectedIndex = 0
        lstFilers.DisplayMember = "EntityName1"
        lstFilers.DataSource = _host.Filers
        _loading = False
        For Each c As Control In {dgvRecipFormsNotReadyForFiling, dgvRecipFormsReadyForFiling, lblEmployees, lbReadyToFile}
            ' The 1096 lists the ready forms of the type it summarizes.
            c.Visible = Not IsPayerForm OrElse (SelectedIrsForm = IrsFormType.Form1096_Misc AndAlso (c Is dgvRecipFormsReadyForFiling OrElse c Is lbReadyToFile))
        Next
        ShowPayer()
    End Sub

    ''' <summary>The form's screen, under the field name the screen itself uses.</summary>
    Private Function CreateFormUc() As Control
        Select Case SelectedIrsForm
            Case IrsFormType.Form1099_Int
                IrsForm1099IntUc1 = New IrsForm1099IntUc With {.Name = "IrsForm1099IntUc1"}
                Return IrsForm1099IntUc1
            Case IrsFormType.Form1098_T
                IrsForm1098Tuc1 = New IrsForm1098Tuc With {.Name = "IrsForm1098Tuc1"}
                Return IrsForm1098Tuc1
            Case IrsFormType.Form1098
                IrsForm1098Uc1 = New IrsForm1098Uc With {.Name = "IrsForm1098Uc1"}
                Return IrsForm1098Uc1
            Case IrsFormType.Form1099_R
                IrsForm1099Ruc1 = New IrsForm1099Ruc With {.Name = "IrsForm1099Ruc1"}
                Return IrsForm1099Ruc1
            Case IrsFormType.Form5498
                IrsForm5498Uc1 = New IrsForm5498Uc With {.Name = "IrsForm5498Uc1"}
                Return IrsForm5498Uc1
            Case IrsFormType.Form1099_Patr
                IrsForm1099PatrUc1 = New IrsForm1099PatrUc With {.Name = "IrsForm1099PatrUc1"}
                Return IrsForm1099PatrUc1

            Case IrsFormType.FormW2
                UcIrsFormW2 = New IrsFormw2Uc With {.Name = "UcIrsFormW2"}
                Return UcIrsFormW2
            Case IrsFormType.Form1096_Gw2
                IrsFormw3Uc1 = New IrsFormw3Uc With {.Name = "IrsFormw3Uc1"}
                Return IrsFormw3Uc1
            Case IrsFormType.Form1096_Misc
                IrsForm1096Uc1 = New IrsForm1096Uc With {.Name = "IrsForm1096Uc1"}
                Return IrsForm1096Uc1
            Case IrsFormType.Form1099_GW2g
                IrsFormW2GUc1 = New IrsFormW2GUc With {.Name = "IrsFormW2GUc1"}
                Return IrsFormW2GUc1
            Case IrsFormType.Form1096_94C
                IrsForm1094Cuc1 = New IrsForm1094Cuc With {.Name = "IrsForm1094Cuc1"}
                Return IrsForm1094Cuc1

            Case IrsFormType.Form1099_Nec
                IrsForm1099NecUc1 = New IrsForm1099NecUc With {.Name = "IrsForm1099NecUc1"}
                Return IrsForm1099NecUc1
            Case IrsFormType.Form1099_Misc
                IrsForm1099MiscUc1 = New IrsForm1099MiscUc With {.Name = "IrsForm1099MiscUc1"}
                Return IrsForm1099MiscUc1
            Case IrsFormType.Form1099_Div
                IrsForm1099DivUc1 = New IrsForm1099DivUc With {.Name = "IrsForm1099DivUc1"}
                Return IrsForm1099DivUc1
            Case IrsFormType.Form1099_G
                IrsForm1099Guc1 = New IrsForm1099GUc With {.Name = "IrsForm1099Guc1"}
                Return IrsForm1099Guc1
            Case IrsFormType.Form1099_B
                IrsForm1099Buc1 = New IrsForm1099Buc With {.Name = "IrsForm1099Buc1"}
                Return IrsForm1099Buc1
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' A payer-level form (W-3, 1096): the screen shows the chosen payer's form, with SetViewModel(filerId,
    ''' paper/e-file choice: 0 all, 1 paper, 2 e-file) for W-3 and SetViewModel(filerId) for 1096, and
    ''' no recipient lists (the 1096 fills the ready list with the forms it totals).
    ''' </summary>
    Private ReadOnly Property IsPayerForm As Boolean
        Get
            Return SelectedIrsForm = IrsFormType.Form1096_Gw2 OrElse SelectedIrsForm = IrsFormType.Form1096_Misc OrElse SelectedIrsForm = IrsFormType.Form1096_94C
        End Get
    End Property

    Public ReadOnly Property SelectedFiler As FilerVm
        Get
            Return TryCast(lstFilers.SelectedItem, FilerVm)
        End Get
    End Property

    ''' <summary>Refills both grids for the chosen payer and the paper/e-file choice.</summary>
    Public Sub CollectingRecipients()
        If IsPayerForm Then Return
        _loading = True
        Try
            Dim filer = SelectedFiler
            Dim table As String = _formUc.Vm.TableName
            dgvRecipFormsNotReadyForFiling.DataSource = If(filer Is Nothing, Nothing, _vm.GetRecipientsNotReady(filer.Id, table))
            dgvRecipFormsReadyForFiling.DataSource = If(filer Is Nothing, Nothing, _vm.GetRecipientsReady(filer.Id, table, cbGetEfile.Text))
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' A payer was chosen: its lists, and a blank screen; a payer with no recipient gets the
    ''' payer-only form, where a click on the recipient boxes adds one.
    ''' </summary>
    Private Sub ShowPayer()
        _filerIndex = lstFilers.SelectedIndex
        CollectingRecipients()
        btnSave.Enabled = False
        If IsPayerForm Then
            If SelectedFiler Is Nothing Then
                _formUc.ResetWithoutRecipient()
            Else
                Dim filerId = SelectedFiler.Id
                Dim filing = cbGetEfile.SelectedIndex
                If SelectedIrsForm <> IrsFormType.Form1096_Gw2 Then
                    _formUc.SetViewModel(filerId)
                Else
                    _formUc.SetViewModel(filerId, filing)
                End If
                btnSave.Enabled = True
            End If
            Return
        End If
        If SelectedFiler IsNot Nothing AndAlso dgvRecipFormsNotReadyForFiling.Rows.Count = 0 AndAlso dgvRecipFormsReadyForFiling.Rows.Count = 0 Then
            Dim filerId = SelectedFiler.Id
            _formUc.SetNewViewModelByBtn(filerId)
        Else
            _formUc.ResetWithoutRecipient()
        End If
    End Sub

    ''' <summary>
    ''' True when the screen may show something else: no unsaved edits, or the user saved them
    ''' (successfully) or dropped them.
    ''' </summary>
    Private Function ConfirmLeave() As Boolean
        If Not _formUc.Changes() Then Return True
        Select Case MsgBox("Do you want to save the changes to this form?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Text)
            Case MsgBoxResult.Yes
                Return SaveForm()
            Case MsgBoxResult.No
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Saves the screen's form. Save answers Nothing when the screen already said why it did not
    ''' save, the errors when the form breaks a rule, and an empty list when saved; a saved form is
    ''' shown again from the ready list, and not at all when the list's filter hides it, as the
    ''' screens take a shown saved form for the ready list's current row.
    ''' </summary>
    Private Function SaveForm() As Boolean
        Dim errors As Dictionary(Of String, String) = _formUc.Save()
        If errors Is Nothing Then Return False
        If errors.Count > 0 Then
            Using presenter As New MessagePresenter(errors)
                presenter.ShowDialog(Me)
            End Using
            Return False
        End If
        If IsPayerForm Then
            ShowPayer()
            Return True
        End If
        Dim recipientId As Integer = _formUc.Vm.RecipientId
        Dim trans As String = _formUc.Vm.TransId
        Dim filerId = SelectedFiler.Id
        CollectingRecipients()
        Dim listed = False
        For Each row As DataGridViewRow In dgvRecipFormsReadyForFiling.Rows
            If row.Cells("ClientId").Value.ToString() = trans Then
                dgvRecipFormsReadyForFiling.CurrentCell = row.Cells(1)
                row.Selected = True
                listed = True
            End If
        Next
        If listed Then _formUc.SetViewModel(recipientId, filerId, trans) Else ShowPayer()
        Return True
    End Function

    Private Sub lstFilers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstFilers.SelectedIndexChanged
        If _loading OrElse lstFilers.SelectedIndex = _filerIndex Then Return
        If Not ConfirmLeave() Then
            _loading = True
            lstFilers.SelectedIndex = _filerIndex
            _loading = False
            Return
        End If
        ShowPayer()
    End Sub

    Private Sub dgvRecipFormsNotReadyForFiling_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipFormsNotReadyForFiling.CellClick
        If e.RowIndex < 0 Then Return
        Dim recipientId = CInt(dgvRecipFormsNotReadyForFiling(0, e.RowIndex).Value)
        If Not ConfirmLeave() Then Return
        Dim filerId = SelectedFiler.Id
        dgvRecipFormsReadyForFiling.ClearSelection()
        _formUc.SetNewViewModel(recipientId, filerId)
        btnSave.Enabled = True
    End Sub

    Private Sub dgvRecipFormsReadyForFiling_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipFormsReadyForFiling.CellClick
        If e.RowIndex < 0 OrElse IsPayerForm Then Return
        Dim recipientId = CInt(dgvRecipFormsReadyForFiling(0, e.RowIndex).Value)
        Dim trans = dgvRecipFormsReadyForFiling("ClientId", e.RowIndex).Value.ToString()
        If Not ConfirmLeave() Then Return
        Dim filerId = SelectedFiler.Id
        dgvRecipFormsNotReadyForFiling.ClearSelection()
        _formUc.SetViewModel(recipientId, filerId, trans)
        btnSave.Enabled = True
    End Sub

    ''' <summary>Shows the names (and account numbers); the ids stay in hidden columns.</summary>
    Private Sub Grid_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvRecipFormsNotReadyForFiling.DataBindingComplete, dgvRecipFormsReadyForFiling.DataBindingComplete
        Dim grid = CType(sender, DataGridView)
        If grid.Columns.Count > 0 Then
            grid.Columns(0).Visible = False
            grid.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End If
        If grid.Columns.Contains("ClientId") Then grid.Columns("ClientId").Visible = False
        grid.ClearSelection()
    End Sub

    Private Sub cbGetEfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbGetEfile.SelectedIndexChanged
        If _loading Then Return
        If SelectedIrsForm <> IrsFormType.Form1096_Gw2 AndAlso IsPayerForm Then Return
        ' As for another payer: a saved form that the new filter hides must not stay on the screen.
        If ConfirmLeave() Then ShowPayer()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveForm()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub DataList_Load(sender As Object, e As EventArgs) Handles Me.Load
        If _formUc IsNot Nothing Then Return
        MsgBox(_host.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(SelectedIrsForm))
        BeginInvoke(New Action(AddressOf Close))
    End Sub

    Private Sub DataList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _formUc IsNot Nothing AndAlso Not ConfirmLeave() Then e.Cancel = True
    End Sub

End Class
