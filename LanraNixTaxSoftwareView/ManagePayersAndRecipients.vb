Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Payers &amp; Recipients: the list of payers on the left; the chosen payer, its recipients and
''' their buttons in the FilerUc on the right.
''' </summary>
Public Class ManagePayersAndRecipients
    Inherits Form

    Public lbPayers As New Label With {.Text = "Payers:", .AutoSize = True, .Location = New Point(10, 12)}
    Public WithEvents lstPayers As New ListBox With {.DisplayMember = "LocationAndName", .IntegralHeight = False}
    Public WithEvents btnAddPayer As New Button With {.Text = "Add New Payer"}
    Public FilerUc1 As New FilerUc
    Private ReadOnly _vm As MdiHostVm
    ''' <summary>
    ''' Rebind sets this while it replaces the list's data source and selection, so the
    ''' SelectedIndexChanged events those assignments raise don't each reload a payer; Rebind calls
    ''' ShowPayer once at the end instead.
    ''' </summary>
    Private _binding As Boolean

    ''' <summary>The default instance that MdiHost names; it is not put into the main window.</summary>
    Public Sub New()
        Me.New(New MdiHostVm)
        MdiParent = Nothing
    End Sub

    Public Sub New(currentMdiHostVm As MdiHostVm)
        _vm = currentMdiHostVm
        Name = "ManagePayersAndRecipients"
        Text = "Manage Payers & Recipients"
        If _vm.SoftwareVersion = ApplicationPermissionEnum.ACA Then
            Text = "Manage Companies & Employees"
            lbPayers.Text = "Companies:"
            btnAddPayer.Text = "Add New Company"
        End If
        lstPayers.SetBounds(10, 35, 220, 400)
        btnAddPayer.SetBounds(10, 442, 220, 31)
        FilerUc1.Location = New Point(240, 5)
        Controls.AddRange({lbPayers, lstPayers, btnAddPayer, FilerUc1})
        ClientSize = New Size(950, 485)
        ' This is the first open MdiHost, or Nothing when none is open.
        MdiParent = Application.OpenForms.OfType(Of MdiHost)().FirstOrDefault()
        FilerUc1.CurrentMdiHostVm = _vm
        ' Mono does not size the grid's AllCells columns to bound data by itself.
        AddHandler FilerUc1.dgvRecipients.DataBindingComplete, AddressOf SizeGridColumns
        Rebind()
    End Sub

    ''' <summary>Reloads the payers and shows the one shown before (else the first).</summary>
    Public Sub Rebind()
        ' If FilerUc1 has no current filer yet, id 0 is passed, which falls through to the first
        ' payer unless some filer has id 0.
        Rebind(If(FilerUc1.CurrentFilerVm Is Nothing, 0, FilerUc1.CurrentFilerVm.Id))
    End Sub

    Private Sub Rebind(filerId As Integer)
        _binding = True
        _vm.GetFilers()
        lstPayers.DataSource = _vm.Filers.ToList()
        ' With payer ids 4, 7 and 9, filerId 7 gives index 1. filerId 5 gives -1, so the first
        ' payer is selected. An empty list gives -1, so nothing is selected.
        Dim index = _vm.Filers.ToList().FindIndex(Function(f) f.Id = filerId)
        lstPayers.SelectedIndex = If(index >= 0, index, If(_vm.Filers.Count > 0, 0, -1))
        _binding = False
        ShowPayer()
    End Sub

    Private Sub ShowPayer()
        ' When nothing is selected, the new FilerVm is shown without GetData. The delete button is
        ' shown only when the displayed filer's Id isn't 0.
        Dim vm As New FilerVm
        Dim selected = TryCast(lstPayers.SelectedItem, FilerVm)
        If selected IsNot Nothing Then vm.GetData(selected.Id)
        FilerUc1.CurrentFilerVm = vm
        FilerUc1.btnDeleteFiler.Visible = vm.Id <> 0
    End Sub

    Private Sub SizeGridColumns(sender As Object, e As EventArgs)
        ' Only AllCells columns are resized, one at a time, after each binding of the recipients
        ' grid completes.
        For Each c As DataGridViewColumn In FilerUc1.dgvRecipients.Columns
            If c.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells Then FilerUc1.dgvRecipients.AutoResizeColumn(c.Index, DataGridViewAutoSizeColumnMode.AllCells)
        Next
    End Sub

    Private Sub lstPayers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPayers.SelectedIndexChanged
        If Not _binding Then ShowPayer()
    End Sub

    Private Sub btnAddPayer_Click(sender As Object, e As EventArgs) Handles btnAddPayer.Click
        Dim payer As New FilerVm
        ' The dialog works on the payer object passed in. A nonzero Id after it closes makes
        ' Rebind reload the list and select that payer. A zero Id leaves the list unchanged.
        Using f As New Filer(_vm, payer, Nothing, Filer.EntityTypeEnum.Filer)
            If _vm.SoftwareVersion = ApplicationPermissionEnum.ACA Then f.Text = "New Company"
            f.StartPosition = FormStartPosition.CenterParent
            f.ShowDialog(Me)
        End Using
        If payer.Id <> 0 Then Rebind(payer.Id)
    End Sub

End Class
