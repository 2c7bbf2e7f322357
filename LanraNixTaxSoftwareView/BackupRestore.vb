Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Backs up the database to a folder or file the user chooses, and restores a chosen backup over
''' it; the program then works on the restored data.
''' </summary>
Public Class BackupRestore
    Inherits Form

    ''' <summary>
    ''' A view model of its own, created with the form; the backup, restore and database check all
    ''' go through it.
    ''' </summary>
    Private ReadOnly _vm As New MdiHostVm()
    Public txtBackupPath As New TextBox With {.Left = 12, .Top = 50, .Width = 330}
    Public WithEvents cmdBrowseBackup As New Button With {.Text = "Browse...", .Left = 350, .Top = 48, .Width = 85}
    Public WithEvents cmdBackup As New Button With {.Text = "Back Up", .Left = 350, .Top = 80, .Width = 85}
    Public txtRestorePath As New TextBox With {.Left = 12, .Top = 150, .Width = 330}
    Public WithEvents cmdBrowseRestore As New Button With {.Text = "Browse...", .Left = 350, .Top = 148, .Width = 85}
    Public WithEvents cmdRestore As New Button With {.Text = "Restore", .Left = 350, .Top = 180, .Width = 85}
    Public WithEvents cmdClose As New Button With {.Text = "Close", .Left = 350, .Top = 225, .Width = 85}

    Public Sub New()
        Text = "Backup/Restore Database"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(450, 262)
        MaximizeBox = False
        MinimizeBox = False
        Controls.Add(New Label With {.Text = "Back up your data to this folder or file:", .Left = 12, .Top = 28, .AutoSize = True})
        Controls.Add(New Label With {.Text = "Restore your data from this backup file:", .Left = 12, .Top = 128, .AutoSize = True})
        Controls.AddRange({txtBackupPath, cmdBrowseBackup, cmdBackup, txtRestorePath, cmdBrowseRestore, cmdRestore, cmdClose})
        ' The default target is the "Backup" folder under the data folder. The restore browser
        ' also starts from this box's text.
        txtBackupPath.Text = IO.Path.Combine(BaseVm.DataFolder, "Backup")
        ' Creates that default folder if it is missing, so the path in the box exists before
        ' either browse dialog uses it.
        IO.Directory.CreateDirectory(txtBackupPath.Text)
        ' Esc closes the window, the same as the Close button.
        CancelButton = cmdClose
    End Sub

    Private Sub cmdBrowseBackup_Click(sender As Object, e As EventArgs) Handles cmdBrowseBackup.Click
        ' Suggests a file name stamped with today's date as yyyyMMdd, eight digits for year, month
        ' and day.
        Using dialog As New SaveFileDialog With {.Filter = "Database backup (*.db)|*.db", .FileName = $"TaxSoftware_{Now:yyyyMMdd}.db"}
            ' Cancelling the dialog leaves the path box as it was.
            If dialog.ShowDialog(Me) = DialogResult.OK Then txtBackupPath.Text = dialog.FileName
        End Using
    End Sub

    Private Sub cmdBrowseRestore_Click(sender As Object, e As EventArgs) Handles cmdBrowseRestore.Click
        ' Offers "All files" as well as *.db, so a backup saved under another extension can still
        ' be picked. The .db check comes later, in cmdRestore_Click.
        Using dialog As New OpenFileDialog With {.Filter = "Database backup (*.db)|*.db|All files (*.*)|*.*", .InitialDirectory = txtBackupPath.Text}
            If dialog.ShowDialog(Me) = DialogResult.OK Then txtRestorePath.Text = dialog.FileName
        End Using
    End Sub

    Private Sub cmdBackup_Click(sender As Object, e As EventArgs) Handles cmdBackup.Click
        Try
            ' The trimmed text may name a folder or a file. BackupDatabase returns the path it
            ' actually wrote, and the message reports that path rather than the typed text.
            Dim written = _vm.BackupDatabase(txtBackupPath.Text.Trim())
            MsgBox("Your data was backed up to " & written & ".", MsgBoxStyle.Information, "Backup")
        Catch ex As Exception When TypeOf ex Is IO.InvalidDataException OrElse TypeOf ex Is IO.IOException OrElse
                                   TypeOf ex Is ArgumentException OrElse TypeOf ex Is UnauthorizedAccessException
            ' Only invalid-data, I/O, argument and access errors become this message. Any other
            ' exception type passes on uncaught.
            MsgBox("The backup was not made. " & ex.Message, MsgBoxStyle.Exclamation, "Backup")
        End Try
    End Sub

    Private Sub cmdRestore_Click(sender As Object, e As EventArgs) Handles cmdRestore.Click
        Dim source = txtRestorePath.Text.Trim()
        ' The file is checked before the confirmation, so the user is never asked to overwrite the
        ' data with a file that fails the check.
        If Not MdiHostVm.IsProgramDatabase(source) Then
            MsgBox("The file you chose is not a backup of this program's database.", MsgBoxStyle.Exclamation, "Restore")
            Return
        End If
        ' Any answer other than Yes, including closing the box, stops here and leaves the data
        ' untouched.
        If MsgBox("Restoring replaces all your current data with the data of the backup." & vbCrLf &
                  "Do you want to restore it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Restore") <> MsgBoxResult.Yes Then Return
        Try
            _vm.RestoreDatabase(source)
            MsgBox("Your data was restored from " & source & ".", MsgBoxStyle.Information, "Restore")
        Catch ex As Exception When TypeOf ex Is IO.InvalidDataException OrElse TypeOf ex Is IO.IOException OrElse
                                   TypeOf ex Is UnauthorizedAccessException
            ' This filter lists invalid-data, I/O and access errors; unlike the backup handler, it
            ' does not list ArgumentException.
            MsgBox("The data was not restored. " & ex.Message, MsgBoxStyle.Exclamation, "Restore")
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
