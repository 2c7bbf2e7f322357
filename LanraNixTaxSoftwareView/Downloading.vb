Imports System.ComponentModel
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Asks the update service for a newer installer. With none it closes unseen; with one it shows
''' itself, downloads it into the update folder and closes, and its owner offers the install.
''' ByUser is True when the user cancelled the download.
''' </summary>
Public Class Downloading
    Inherits Form

    Public Property ByUser As Boolean
    Private ReadOnly _lblStatus As New Label With {.Dock = DockStyle.Top, .Height = 40, .TextAlign = ContentAlignment.MiddleCenter}
    Private WithEvents _cmdCancel As New Button With {.Text = "Cancel", .Dock = DockStyle.Bottom}
    Private WithEvents _worker As New BackgroundWorker With {.WorkerSupportsCancellation = True}
    Private ReadOnly _checker As UpdateChecker

    Public Sub New(version As String, productId As Integer)
        Text = "Downloading Update"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(360, 80)
        Controls.AddRange({_lblStatus, _cmdCancel})
        _checker = New UpdateChecker(version, productId)
        _checker.CheckNewVersion()
        If String.IsNullOrEmpty(_checker.NewVersionFile) Then
            Dispose()
            Return
        End If
        _lblStatus.Text = "Downloading " & _checker.NewVersionFile & " ..."
        Show()
        _worker.RunWorkerAsync()
    End Sub

    Private Sub Worker_DoWork(sender As Object, e As DoWorkEventArgs) Handles _worker.DoWork
        Dim part = UpdateChecker.Download(_checker.NewVersionFile, BaseVm.UserTempPath)
        If Not _worker.CancellationPending Then IO.File.Copy(part, IO.Path.Combine(BaseVm.UpdateFolderPath, _checker.NewVersionFile), True)
        IO.File.Delete(part)
    End Sub

    Private Sub Worker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles _worker.RunWorkerCompleted
        Close()
    End Sub

    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles _cmdCancel.Click
        ByUser = True
        _worker.CancelAsync()
        Close()
    End Sub

End Class
