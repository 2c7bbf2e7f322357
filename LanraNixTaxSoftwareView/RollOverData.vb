Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Imports the payers and recipients of a prior year's database into this year's: all of them,
''' or a single payer's.
''' </summary>
Public Class RollOverData
    Inherits Form

    ''' <summary>
    ''' The view model reads the prior year's file and copies its payers; its errors arrive as
    ''' InvalidDataException, which each caller shows as a message.
    ''' </summary>
    Private ReadOnly _vm As New RolloverDataVm()
    Public WithEvents txtPath As New TextBox With {.Left = 12, .Top = 50, .Width = 330}
    Public WithEvents cmdBrowse As New Button With {.Text = "Browse...", .Left = 350, .Top = 48, .Width = 85}
    Public WithEvents optAllCompanies As New RadioButton With {.Text = "All Payers", .Left = 12, .Top = 85, .Width = 150, .Checked = True}
    Public WithEvents optSingleCompany As New RadioButton With {.Text = "Single Payer", .Left = 12, .Top = 112, .Width = 150}
    ''' <summary>
    ''' Bound rows show EntityName1 and give their Id as SelectedValue, the payer Id handed to the
    ''' import.
    ''' </summary>
    Public cboCompany As New ComboBox With {.Left = 170, .Top = 110, .Width = 265, .DropDownStyle = ComboBoxStyle.DropDownList,
        .DisplayMember = "EntityName1", .ValueMember = "Id", .Enabled = False}
    Public WithEvents cmdImport As New Button With {.Text = "Import", .Left = 254, .Top = 155, .Width = 85}
    Public WithEvents cmdCancel As New Button With {.Text = "Cancel", .Left = 350, .Top = 155, .Width = 85}

    Public Sub New()
        Text = "Import Prior Year Payer & Recipient Data"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(450, 192)
        MaximizeBox = False
        MinimizeBox = False
        Controls.Add(New Label With {.Text = "Prior year's database file:", .Left = 12, .Top = 28, .AutoSize = True})
        Controls.AddRange({txtPath, cmdBrowse, optAllCompanies, optSingleCompany, cboCompany, cmdImport, cmdCancel})
        CancelButton = cmdCancel
    End Sub

    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        ' The filter shows .db files first, with all files as the other choice.
        Using dialog As New OpenFileDialog With {.Filter = "Database (*.db)|*.db|All files (*.*)|*.*"}
            If dialog.ShowDialog(Me) = DialogResult.OK Then txtPath.Text = dialog.FileName
        End Using
    End Sub

    Private Sub txtPath_TextChanged(sender As Object, e As EventArgs) Handles txtPath.TextChanged
        ' A new path makes any payer list stale; checking All Payers unchecks Single Payer, whose
        ' handler then clears and disables the list.
        optAllCompanies.Checked = True
    End Sub

    ''' <summary>Choosing a single payer lists the payers of the file named.</summary>
    Private Sub optSingleCompany_CheckedChanged(sender As Object, e As EventArgs) Handles optSingleCompany.CheckedChanged
        ' The list is emptied on each change, so a payer from an earlier file cannot stay
        ' selected.
        cboCompany.DataSource = Nothing
        cboCompany.Enabled = optSingleCompany.Checked
        If Not optSingleCompany.Checked Then Return
        Try
            cboCompany.DataSource = _vm.GetPriorYearPayers(txtPath.Text.Trim())
        Catch ex As IO.InvalidDataException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
            ' On a bad file the choice falls back to all payers; this unchecks Single Payer and
            ' runs this handler again, which leaves the list empty and disabled.
            optAllCompanies.Checked = True
        End Try
    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        ' With Single Payer checked and no payer selected, for example an empty list, there is
        ' nothing to import.
        If optSingleCompany.Checked AndAlso cboCompany.SelectedValue Is Nothing Then
            MsgBox("Please choose the payer to import.", MsgBoxStyle.Exclamation, Text)
            Return
        End If
        Dim copied As Integer
        Try
            ' 0 is passed when All Payers is checked, in place of a payer Id.
            copied = _vm.ImportPriorYearData(txtPath.Text.Trim(), If(optSingleCompany.Checked, CInt(cboCompany.SelectedValue), 0))
        Catch ex As IO.InvalidDataException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
            Return
        End Try
        ' The form closes only when at least one payer was copied; with 0 it stays open for
        ' another choice.
        If copied = 0 Then
            MsgBox("No payer was imported: this year's data already holds the payers you chose.", MsgBoxStyle.Information, Text)
        Else
            MsgBox($"{copied} payer(s) and their recipients were imported.", MsgBoxStyle.Information, Text)
            Close()
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

End Class
