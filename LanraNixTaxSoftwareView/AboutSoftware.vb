''' <summary>
''' An About dialog that shows the product name, tax year, assembly version, product key and partner
''' site, read from a fresh AboutThisSoftwareVm and MdiHostVm. On load, a non-empty application
''' setting hides the phone row, moves the contact rows and picks a title and logo by edition. The
''' email, partner-site and support-site labels open the shell and show a hand cursor while hovered.
''' Right-clicking the logo opens UpgradeVersion modally when a web service exists, then closes this
''' form.
''' </summary>
Friend Class AboutSoftware

#Region "PrivateMembers"
    ''' <summary>
    ''' Each dialog instance builds its own host view model, so the settings and edition come from a
    ''' new instance rather than one shared with the caller.
    ''' </summary>
    Private Property CurrMdiHostVm As New ViewModel.MdiHostVm
    Private Property Vm As New ViewModel.AboutThisSoftwareVm(Nothing)
#End Region

#Region "Events"

    Private Sub frmAboutSoftware_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = Vm.About + Vm.SoftwareName
        lblTaxYear.Text = ViewModel.BaseVm.SoftwareTaxYear.ToString
        ' Any non-empty setting string takes this branch. If the edition matches none of the three
        ' cases below, the designer's title and logo stay as they are.
        If CurrMdiHostVm.GetApplicationSettings() <> String.Empty Then
            lbPhoneLabel.Visible = False
            lbPhoneNumber.Visible = False
            ' With the phone row hidden, the email and support-site label pairs move to fixed Top
            ' values. Each caption sits one pixel below its link.
            Label6.Top = 125
            lblEmail.Top = 124
            Label8.Top = 145
            lbSupportSite.Top = 144
            If CurrMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.LATEST_SL Then
                lblTitle.Text = Vm.SoftwareName

                PicLogo.Image = My.Resources.LSL_App.ToBitmap()
            ElseIf CurrMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.TaxRight Then
                lblTitle.Text = Vm.SoftwareName

                PicLogo.Image = My.Resources.TR_App.ToBitmap()
            ElseIf CurrMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.ACA Then
                lblTitle.Text = Vm.AcaTitle
                PicLogo.Image = My.Resources.ACA_App.ToBitmap()
            End If
        End If
        Dim strVersion = My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + "." + My.Application.Info.Version.Build.ToString + "." + My.Application.Info.Version.Revision.ToString
        lblVersion.Text = strVersion
        ' The key string must contain at least one "|". Part 0 is the product key and part 1 is
        ' the partner site, so "KEY|site" shows KEY and site. Without a "|", index 1 throws.
        lbProductKey.Text = Vm.GetSoftwareProductKey().Split("|")(0).ToString()
        lbPartnerSite.Text = Vm.GetSoftwareProductKey().Split("|")(1).ToString()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Close, not Dispose: under Mono, disposing a dialog inside ShowDialog leaves the main window disabled.
        Close()
    End Sub

    Private Sub PicLogo_MouseUp(sender As Object, e As MouseEventArgs) Handles PicLogo.MouseUp
        ' Only a right-click acts, and only when the host reports a web service.
        If CurrMdiHostVm.IsWebServiceExist AndAlso e.Button = MouseButtons.Right Then
            ' Get the latest key from web
            Dim objUpgradeVersion = New UpgradeVersion(CurrMdiHostVm, Me)
            objUpgradeVersion.Text = Vm.KeyUpdate
            objUpgradeVersion.lbXLkey.Text = Vm.KeyTestEntry
            objUpgradeVersion.ShowDialog
            ' This form closes whatever the dialog result.
            Me.Close()
        End If
    End Sub

    Private Sub lblEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmail.Click
        ViewModel.DesktopShell.Open("Mailto:" + lblEmail.Text)
    End Sub


    Private Sub lbPartnerSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbPartnerSite.Click
        ViewModel.DesktopShell.Open("https://" + lbPartnerSite.Text)
    End Sub


    Private Sub lblEmail_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmail.MouseHover
        ' Sets the cursor on the whole form, not the label. The matching MouseLeave handler
        ' restores the default.
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub lblEmail_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEmail.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lbPartnerSite_MouseHover(sender As Object, e As EventArgs) Handles lbPartnerSite.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub lbPartnerSite_MouseLeave(sender As Object, e As EventArgs) Handles lbPartnerSite.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lbSupportSite_Click(sender As Object, e As EventArgs) Handles lbSupportSite.Click
        ' Opens the host's SupportSite value as given, with no prefix added.
        ViewModel.DesktopShell.Open(CurrMdiHostVm.SupportSite)
    End Sub
    Private Sub lbSupportSite_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSupportSite.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub lbSupportSite_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSupportSite.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PicLogo_Click(sender As Object, e As EventArgs) Handles PicLogo.Click

    End Sub

    Private Sub lbSupportSite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbSupportSite.LinkClicked

    End Sub


#End Region

End Class
