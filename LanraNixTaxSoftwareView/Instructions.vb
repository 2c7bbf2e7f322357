' Lets the user pick an IRS form and opens its instruction PDF from the Instructions folder beside
' the executable. On load, TaxFormList uses an MdiHostVm to choose by software version which of
' three option panels to show. It moves the other panels aside, resizes the dialog and then
' pre-checks an option from SelectedIrsForm. cmdDisplay_Click turns the checked option on a
' visible panel into a file name and passes the full path to DesktopShell.Open. SelectedIrsForm
' must be set before the form loads, because it is read only during Load.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Friend Class Instructions

    'Class switches for form versions and form type
    Public Property SelectedIrsForm As IrsFormType

    ''' <summary>
    ''' Each dialog gets its own MdiHostVm. TaxFormList calls GetApplicationSettings on it before it
    ''' reads SoftwareVersion.
    ''' </summary>
    Private Property CurrMdiHostVm As MdiHostVm = New MdiHostVm

    ' Close command
    Private Sub cmdClose_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdClose.Click
        ' Close, not Dispose: under Mono, disposing a dialog inside ShowDialog leaves the main window disabled.
        Close()
    End Sub

    ' View /Print Command
    Private Sub cmdDisplay_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdDisplay.Click
        Dim sFile As String = String.Empty

        ' The panels are tested in order: LaserLink, then TFP, then ACA. A later visible panel
        ' overwrites sFile, so if several panels were visible the ACA choice would win over TFP,
        ' and TFP over LaserLink.
        If pnLaserLink.Visible Then
            If opt1098.Checked = True Then
                sFile = "i1098.pdf"
            ElseIf opt1098ET.Checked = True Then
                sFile = "i1098e and 1098t.pdf"
            ElseIf opt1099AC.Checked = True Then
                sFile = "i1099a and 1099c.pdf"
            ElseIf opt1099B.Checked = True Then
                sFile = "i1099b.pdf"
            ElseIf opt1099DIV.Checked = True Then
                sFile = "i1099div.pdf"
            ElseIf opt1099G.Checked = True Then
                sFile = "i1099g.pdf"
            ElseIf opt1099INT.Checked = True Then
                sFile = "i1099int.pdf"
            ElseIf opt1099MISC.Checked = True Then
                sFile = "i1099msc.pdf"
            ElseIf opt1099PATR.Checked = True Then
                sFile = "i1099patr.pdf"
            ElseIf opt1099R.Checked = True Then
                ' The 1099-R and 5498 options open the same combined PDF. Likewise the W-2/W-3 and
                ' W-2c/W-3c options both open iw2-w3-w2c-w3c.pdf.
                sFile = "i1099r and 5498.pdf"
            ElseIf opt1099S.Checked = True Then
                sFile = "i1099s.pdf"
            ElseIf opt5498.Checked = True Then
                sFile = "i1099r and 5498.pdf"
            ElseIf opt1096.Checked = True Then
                ' The 1096 option opens i1099gi.pdf rather than a file named after 1096.
                sFile = "i1099gi.pdf"
            ElseIf optW2W3.Checked = True Then
                sFile = "iw2-w3-w2c-w3c.pdf"
            ElseIf optW2CW3C.Checked = True Then
                sFile = "iw2-w3-w2c-w3c.pdf"
            ElseIf opt1095B.Checked = True Then
                sFile = "i109495b.pdf"
            ElseIf opt1095C.Checked = True Then
                sFile = "i109495c.pdf"
            ElseIf optW2G.Checked = True Then
                sFile = "iw2g.pdf"
            End If

        End If

        ' The TFP panel offers fewer forms than LaserLink: it has no 1099-G, PATR, 5498, W-2G or
        ' 1095 choices.
        If pnTFP.Visible Then
            If opt1098TFP.Checked = True Then
                sFile = "i1098.pdf"
            ElseIf opt1098tTFP.Checked = True Then
                sFile = "i1098e and 1098t.pdf"
            ElseIf opt1099cTFP.Checked = True Then
                sFile = "i1099a and 1099c.pdf"
            ElseIf opt1099bTFP.Checked = True Then
                sFile = "i1099b.pdf"
            ElseIf opt1099divTFP.Checked = True Then
                sFile = "i1099div.pdf"
            ElseIf opt1099intTFP.Checked = True Then
                sFile = "i1099int.pdf"
            ElseIf opt1099miscTFP.Checked = True Then
                sFile = "i1099msc.pdf"
            ElseIf opt1099rTFP.Checked = True Then
                sFile = "i1099r and 5498.pdf"
            ElseIf opt1099sTFP.Checked = True Then
                sFile = "i1099s.pdf"
            ElseIf opt1096TFP.Checked = True Then
                sFile = "i1099gi.pdf"
            ElseIf optw2TFP.Checked = True Then
                sFile = "iw2-w3-w2c-w3c.pdf"
            End If
        End If

        If pnlACA.Visible Then
            If optACA1095B.Checked = True Then
                sFile = "i109495b.pdf"
            ElseIf optACA1095C.Checked = True Then
                sFile = "i109495c.pdf"
            End If
        End If

        ' With no visible panel or no checked option, sFile is empty and the path ends at the
        ' Instructions folder. On Windows, Process.Start throws if the file named is missing.
        DesktopShell.Open(My.Application.Info.DirectoryPath & "\Instructions\" & sFile)
        ' Restores the default cursor once DesktopShell.Open returns.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmInstructions_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        ' The panel layout and the preselected option are set here, before the dialog is first
        ' shown.
        TaxFormList()
    End Sub

    Private Sub TaxFormList()

        ' If the settings string is empty, every layout change is skipped and the panels and size
        ' stay as designed. The preselection below still runs.
        If CurrMdiHostVm.GetApplicationSettings() <> String.Empty Then

            If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Basic Then
                pnLaserLink.Enabled = True
                pnLaserLink.Visible = True
                ' The visible panel goes to Left 10, and the hidden panels go to Left 540, which
                ' places them at the right edge of a 545-pixel-wide form.
                pnLaserLink.Left = 10
                pnTFP.Enabled = False
                pnTFP.Visible = False
                pnTFP.Left = 540
                pnlACA.Enabled = False
                pnlACA.Visible = False
                pnlACA.Left = 540

                ' Each layout keeps the form height 80 pixels below pnButtons.Top. For Basic,
                ' buttons at 294 give a height of 374. For Premium, 194 gives 274, and for
                ' AffordableCare, 190 gives 270.
                pnMessage.Top = 240
                pnButtons.Top = 294
                Size = New Size(545, 374)

            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Premium Then

                pnTFP.Enabled = True
                pnTFP.Visible = True
                pnTFP.Left = 10
                pnLaserLink.Enabled = False
                pnLaserLink.Visible = False
                pnLaserLink.Left = 540
                pnlACA.Enabled = False
                pnlACA.Visible = False
                pnlACA.Left = 540

                pnMessage.Top = 140
                pnButtons.Top = 194
                Size = New Size(545, 274)
            ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.AffordableCare Then
                ' Only the AffordableCare layout changes the window title. The other versions keep
                ' the designed caption.
                Text = "Affordable Care Act Form Instructions"
                pnlACA.Enabled = True
                pnlACA.Visible = True
                pnlACA.Left = 10
                pnLaserLink.Left = 540
                pnTFP.Left = 540
                pnLaserLink.Enabled = False
                pnTFP.Enabled = False
                pnLaserLink.Visible = False
                pnTFP.Visible = False

                pnMessage.Top = 125
                pnButtons.Top = 190
                Size = New Size(540, 270)

            End If
        End If

        ' Every case checks an option on the LaserLink panel only. So under the Premium or
        ' AffordableCare layouts, the checked option sits on a hidden panel, and the visible panel
        ' keeps its designed selection. Form types not listed fall back to the 1099-MISC option.
        Select Case SelectedIrsForm
            Case IrsFormType.MISC
                opt1099MISC.Checked = True
            Case IrsFormType.W2
                optW2W3.Checked = True
            Case IrsFormType.F1098
                opt1098.Checked = True
            Case IrsFormType.F1098E
                opt1098ET.Checked = True
            Case IrsFormType.INT
                opt1099INT.Checked = True
            Case IrsFormType.F1099AC
                opt1099AC.Checked = True
            Case IrsFormType.B
                opt1099B.Checked = True
            Case IrsFormType.DIV
                opt1099DIV.Checked = True
            Case IrsFormType.S
                opt1099S.Checked = True
            Case IrsFormType.R
                opt1099R.Checked = True
            Case IrsFormType.W2G
                optW2G.Checked = True
            Case IrsFormType.F1096
                opt1096.Checked = True
            Case Else
                opt1099MISC.Checked = True
        End Select

    End Sub

    Private Sub lbAdobeReader_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbAdobeReader.LinkClicked
        ' Passes a web page address to DesktopShell.Open, the same helper that opens the local PDF
        ' paths.
        DesktopShell.Open("http://get.adobe.com/reader")
    End Sub
End Class
