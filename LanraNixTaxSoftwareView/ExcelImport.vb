Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Imports a spreadsheet (.xls, .xlsx or .csv) of one form type for a payer: each row adds a form
''' and, when new, its recipient; rows it can't take go to the import error list.
''' </summary>
Public Class ExcelImport
    Inherits Form

    ''' <summary>
    ''' Supplies the payer list through GetDetails and performs the import itself.
    ''' </summary>
    Private ReadOnly _vm As MdiHostVm
    Public cboPayer As New ComboBox With {.Left = 120, .Top = 15, .Width = 315, .DropDownStyle = ComboBoxStyle.DropDownList,
        .DisplayMember = "EntityName1", .ValueMember = "Id"}
    Public WithEvents cboFormType As New ComboBox With {.Left = 120, .Top = 45, .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public txtFile As New TextBox With {.Left = 120, .Top = 75, .Width = 222}
    Public WithEvents cmdBrowse As New Button With {.Text = "Browse...", .Left = 350, .Top = 73, .Width = 85}
    Public lblColumns As New Label With {.Left = 12, .Top = 108, .Width = 423, .Height = 60}
    Public WithEvents cmdImport As New Button With {.Text = "Import", .Left = 254, .Top = 175, .Width = 85}
    Public WithEvents cmdClose As New Button With {.Text = "Close", .Left = 350, .Top = 175, .Width = 85}

    Public Sub New(currentMdiHostVm As MdiHostVm, filerVm As FilerVm)
        ' When no host view model is passed, a new one is created so the payer query and import
        ' still work.
        _vm = If(currentMdiHostVm, New MdiHostVm())
        Text = "Import Current Year Tax Forms"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(450, 212)
        MaximizeBox = False
        MinimizeBox = False
        Controls.Add(New Label With {.Text = "Payer:", .Left = 12, .Top = 18, .AutoSize = True})
        Controls.Add(New Label With {.Text = "Form:", .Left = 12, .Top = 48, .AutoSize = True})
        Controls.Add(New Label With {.Text = "Spreadsheet:", .Left = 12, .Top = 78, .AutoSize = True})
        Controls.AddRange({cboPayer, cboFormType, txtFile, cmdBrowse, lblColumns, cmdImport, cmdClose})
        ' Lists payers whose business entity is not deleted (a null IsDeleted counts as not
        ' deleted), sorted by name; the combo shows EntityName1 and carries the filer Id.
        cboPayer.DataSource = _vm.GetDetails("SELECT f.Id, b.EntityName1 FROM Filer f JOIN BusinessEntity b ON b.Id = f.FilerEntityId " &
                                             "WHERE ifnull(b.IsDeleted, 0) = 0 ORDER BY b.EntityName1;")
        ' Opened from a payer: that payer is preselected and locked so the import cannot go to
        ' another one.
        If filerVm IsNot Nothing Then
            ' Converted to Long so it equals the Id values bound as ValueMember; otherwise no item
            ' would be selected.
            cboPayer.SelectedValue = CLng(filerVm.Id)
            cboPayer.Enabled = False
        End If
        ' The form types come from the keys of ImportForms in their stored order. Setting index 0
        ' raises SelectedIndexChanged, so the column hint is filled before the user picks
        ' anything.
        cboFormType.Items.AddRange(MdiHostVm.ImportForms.Keys.ToArray())
        cboFormType.SelectedIndex = 0
        CancelButton = cmdClose
    End Sub

    Private Sub cboFormType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFormType.SelectedIndexChanged
        ' Lists the header names that ImportColumns gives for the chosen form type; the
        ' spreadsheet's first row must name these columns.
        lblColumns.Text = "The first row of the spreadsheet must name these columns:" & vbCrLf &
                          String.Join(", ", MdiHostVm.ImportColumns(CStr(cboFormType.SelectedItem)))
    End Sub

    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        Using dialog As New OpenFileDialog With {.Filter = "Spreadsheets (*.xls;*.xlsx;*.csv)|*.xls;*.xlsx;*.csv|All files (*.*)|*.*"}
            ' Cancelling the dialog leaves any path already typed in txtFile unchanged.
            If dialog.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = dialog.FileName
        End Using
    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        ' SelectedValue is Nothing when the payer query returned no rows, so the import is refused
        ' before it starts.
        If cboPayer.SelectedValue Is Nothing Then
            MsgBox("Please add or choose the payer of the forms first.", MsgBoxStyle.Exclamation, Text)
            Return
        End If
        Dim result As Integer()
        Try
            ' result(0) is the number of forms imported and result(1) is the number of rows
            ' rejected. Only InvalidDataException is caught and shown; any other exception
            ' propagates.
            result = _vm.ImportSpreadsheet(txtFile.Text.Trim(), CInt(cboPayer.SelectedValue), CStr(cboFormType.SelectedItem))
        Catch ex As IO.InvalidDataException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
            Return
        End Try
        ' For example, a result of {12, 2} reports 12 forms plus a second line about 2 rows in the
        ' error list, while {12, 0} shows only the first line.
        MsgBox($"{result(0)} form(s) were imported." &
               If(result(1) = 0, "", $"{vbCrLf}{result(1)} row(s) could not be imported: see View Import Error List."),
               MsgBoxStyle.Information, Text)
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
