Imports LanraNix.TaxSoftware.ViewModel

''' <summary>The import error list: the spreadsheet rows the last import could not take, and why.</summary>
Public Class PayeesErr
    Inherits Form

    Public dgvErrors As New DataGridView With {.Left = 12, .Top = 12, .Width = 616, .Height = 300, .ReadOnly = True,
        .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public WithEvents cmdClose As New Button With {.Text = "Close", .Left = 543, .Top = 322, .Width = 85}

    Public Sub New(currentMdiHostVm As MdiHostVm)
        Text = "Import Error List"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(640, 358)
        MaximizeBox = False
        MinimizeBox = False
        Controls.AddRange({dgvErrors, cmdClose})
        ' With no view model passed in, a new MdiHostVm supplies the error rows, so the dialog can
        ' still open without the host's one.
        dgvErrors.DataSource = If(currentMdiHostVm, New MdiHostVm()).GetImportErrors()
        ' The columns are fitted to their cells again on Load, once the bound rows are in the
        ' shown grid.
        AddHandler Load, Sub() dgvErrors.AutoResizeColumns()
        ' Esc clicks the Close button, so it closes through the same handler.
        CancelButton = cmdClose
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
