Imports LanraNix.TaxSoftware.ViewModel

''' <summary>The notice shown over the W-2C list: correction forms are printed, not e-filed, here.</summary>
Public Class CorrectionFormNotice
    Inherits Form

    Friend lbNotice As New Label
    Friend WithEvents lbInstructions As New LinkLabel
    Friend WithEvents cmdOK As New Button

    ''' <summary>
    ''' Held only to supply the address behind the instructions link.
    ''' </summary>
    Private ReadOnly CurrMdiHostVm As MdiHostVm

    Public Sub New(currentMdiHostVm As MdiHostVm)
        CurrMdiHostVm = currentMdiHostVm
        Text = "Correction Forms"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(420, 140)
        lbNotice.SetBounds(12, 12, 396, 50)
        lbNotice.Text = "Correction forms CANNOT be e-filed through the software. Print them from Print Forms and mail them."
        lbInstructions.SetBounds(12, 66, 396, 20)
        lbInstructions.Text = "Instructions on e-filing correction forms manually"
        cmdOK.SetBounds(328, 104, 80, 26)
        cmdOK.Text = "OK"
        AcceptButton = cmdOK
        ' OK is both the accept and the cancel button, so Enter and Esc both dismiss the notice.
        CancelButton = cmdOK
        Controls.AddRange({lbNotice, lbInstructions, cmdOK})
    End Sub

    Private Sub lbInstructions_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbInstructions.LinkClicked
        ' The link stores no target of its own. The address is read from the host view model at
        ' the moment of the click and handed to DesktopShell.Open.
        DesktopShell.Open(CurrMdiHostVm.CorrectionOnEfile)
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Close()
    End Sub

End Class
