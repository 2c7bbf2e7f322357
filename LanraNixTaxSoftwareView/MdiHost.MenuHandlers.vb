' Handles the main window's menu commands and the background update cycle. Most menu handlers
' first dispose every MDI child through CloseForms and then open a dialog only when no child whose
' name contains "datalist" remains. The report handlers load data with CurrMdiHostVm.GetData
' before building a Reports dialog and presetting its controls. StartUpdating, the Timer tick,
' CheckNewVersion and DownLoadingForm_Closed share the update logic: each asks CheckUpdater for
' the current status and either offers to run an updater already downloaded or creates a
' Downloading form whose closing triggers a second check. GetProductName and GetProductId pick
' view model values by SoftwareVersion, with ACA as the fallback branch.
Imports System.IO
Imports System.Threading
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Friend Class MdiHost
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Opens the Reports dialog with no report preset, unlike the summary, master, payer and totals
	''' handlers below.
	''' </summary>
	Private Sub mnuPayerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPayerInfo.Click
		CloseForms()
		' The child name is lowered before matching, so a child named "DataList" blocks the dialog
		' just as "datalist" does.
		If MdiChildren.Where(Function(child) child.Name.ToLower.Contains("datalist")).Count <= 0 Then
			Try
        ' GetData runs before Reports is constructed, so the dialog is built from freshly loaded
        ' data; an exception from either step is shown in the message box below instead of
        ' propagating.
        CurrMdiHostVm.GetData()

				Dim fRep As New Reports(CurrMdiHostVm)

				fRep.ShowDialog()
			Catch ex As Exception
				MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
			End Try
		End If
	End Sub

	Private Sub mnuTaxPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTaxPrint.Click
    ' When the view model reports printing as unavailable, the handler stops here and shows the
    ' PrintAvailable text as the reason.
    If (Not (CurrMdiHostVm.IsPrintingAvailable)) Then
      MsgBox(CurrMdiHostVm.PrintAvailable, MsgBoxStyle.Information, "Tax Forms Printing")
      Return
    End If
    Me.Cursor = Cursors.WaitCursor
    ' A downloaded updater takes priority over the connectivity reminder. If the user cancels the
    ' install prompt, the handler still goes on to open the print form.
    Dim UpdateStatus As UpdaterStatus = CheckUpdater()
    If UpdateStatus = UpdaterStatus.Downloaded Then
      If MsgBox(GetProductName() + " has new update ready to install. Click ""OK"" to close the application and install the update." + ControlChars.CrLf + ControlChars.CrLf + "Note: The application needs to be updated to print/view the forms.", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
        RunUpdater(GetUpdater())
      End If
    ElseIf CurrMdiHostVm.CheckInternetConnection Then
      If Not CurrMdiHostVm.IsInternetConnected() Then
        MsgBox("You must have Internet Access to ensure that you have the latest updates." + ControlChars.CrLf + ControlChars.CrLf + "If you have further questions, please contact customer support.", MsgBoxStyle.Information, "Reminder")
      End If
    End If
    CloseForms()
    Me.Cursor = Cursors.Default
    If MdiChildren.Where(Function(child) child.Name.ToLower.Contains("datalist")).Count <= 0 Then
      Dim openForm As Form = MdiChildren.FirstOrDefault(Function(f) f Is TaxPrint.GetType())
      If Not openForm Is Nothing Then
        openForm.Show()
      Else
        Dim frmPrint As TaxPrint = New TaxPrint(CurrMdiHostVm, Nothing, Nothing)
        frmPrint.Show()
      End If
      ' The on-screen tutorial opens only when CheckTutorial returns true. The tab indices are set
      ' after Show, and both tab controls select their fifth page (index 4).
      Dim tutorial = New TutorialOnScreenVm
      If tutorial.CheckTutorial() Then
        Dim tutorialForm = New TutorialOnScreen
        tutorialForm.Show()
        tutorialForm.tabTutorial.SelectedIndex = 4
        tutorialForm.TabACAguide.SelectedIndex = 4
      End If

    End If

  End Sub

  ''' <summary>
  ''' Only disposes the open child forms; this item opens nothing.
  ''' </summary>
  Private Sub mnuTaxPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTaxPrinter.Click
    CloseForms()
  End Sub

  Private Sub mnuUserGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserGuide.Click
    CloseForms()

    If MdiChildren.Where(Function(child) child.Name.ToLower.Contains("datalist")).Count <= 0 Then
      Dim helpFile As String
      ' ACA and LaserLink each have their own help file, and every other SoftwareVersion, TaxRight
      ' included, uses HelpfileTR. The name is appended to the application folder after a
      ' backslash, so the view model values must be relative file names.
      If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.AcaSoftware Then
        helpFile = CurrMdiHostVm.HelpFileAca
      ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.LaserLink Then
        helpFile = CurrMdiHostVm.Helpfile
      Else
        helpFile = CurrMdiHostVm.HelpfileTR
      End If

      System.Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath + "\" + helpFile, HelpNavigator.TableOfContents, Nothing)
      Cursor = Cursors.Default

    End If
  End Sub



  Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
    ' With no updater present, the timer is disabled while CheckNewVersion runs so that a modal
    ' dialog pumping messages cannot start another tick; Finally re-enables it even if the check
    ' throws.
    If CheckUpdater() = UpdaterStatus.None Then
      Timer.Enabled = False
      Try
        CheckNewVersion(GetCurrentVersion) 'downloads and runs the updater
      Finally
        Timer.Enabled = True
      End Try
      Return
    End If
    ' An updater is already present, so the value GetMd5FromFileName gives for its name is
    ' compared with the one for the newest file UpdateChecker reports. A new download starts only
    ' when a file is reported and the two values differ.
    Dim md = GetMd5FromFileName(GetUpdater.Name)
    Dim checker = New UpdateChecker(GetCurrentVersion(), GetProductId())
    checker.CheckNewVersion()
    If Not String.IsNullOrEmpty(checker.NewVersionFile) AndAlso Not md = GetMd5FromFileName(checker.NewVersionFile) Then
      CheckNewVersion(GetCurrentVersion) 'downloads and runs the updater
    End If
  End Sub

  ''' <summary>
  ''' Disposes each MDI child. Callers run this before the "datalist" check and before opening their
  ''' own dialog, so open child windows are closed without any prompt from this code.
  ''' </summary>
  Public Sub CloseForms()
    For Each form As System.Windows.Forms.Form In MdiChildren
      form.Dispose()
    Next
  End Sub

  Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click
    CloseForms()
    Dim fReg As New FrmRegistration()
    fReg.ShowDialog()
  End Sub

  Private Sub mnuBakRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBakRes.Click
    CloseForms()

    ' Same guard as the other menu handlers; the backup and restore dialog is modal.
    If MdiChildren.Where(Function(child) child.Name.ToLower.Contains("datalist")).Count <= 0 Then
      Dim fBakRes As New BackupRestore()
      fBakRes.ShowDialog()
    End If
  End Sub

  Private Sub mnuBenefit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBenefit.Click
    CloseForms()
    ' Only one RollOverMsg is shown at a time, so a second click while one is open does nothing
    ' beyond closing the children.
    If Application.OpenForms.OfType(Of RollOverMsg).Count = 0 Then
      Dim msg = New RollOverMsg()
      msg.Text = CurrMdiHostVm.BenefitPopup
      ' ACA shows the panel message, and every other version shows the picture message with OK
      ' moved to 190; both layouts use the same 490 by 270 size.
      If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.AcaSoftware Then
        msg.pnlEfileACAmsg.Visible = True
        msg.picEfileMsg.Visible = False
        msg.picTestPrint.Visible = False
        msg.Size = New System.Drawing.Size(490, 270)
      Else
        msg.picEfileMsg.Visible = True
        msg.pnlEfileACAmsg.Visible = False
        msg.picTestPrint.Visible = False
        msg.cmdOK.Top = 190
        msg.Size = New System.Drawing.Size(490, 270)
      End If
      msg.picTestPrint.Visible = False
      msg.picEfileMsg.Left = 2
      msg.pnlEfileACAmsg.Left = 2
      msg.cmdOK.Visible = True
      msg.Show()
      ' This centres the popup horizontally on the main window. For a window at Left 0 with a width
      ' of 1000 and the size of 490 set above, Left is (1000 - 490) / 2 = 255.
      msg.Left = Me.Left + (Me.Width - msg.Width) / 2
      ' Only the horizontal position is centred; Top is always 150.
      msg.Top = 150
    End If
  End Sub

  ''' <summary>
  ''' Starts three silent msiexec uninstalls, enables the timer, and then either offers an updater
  ''' already on disk or starts a version check. Finding an updater sets Bupdate to True, which
  ''' later suppresses the "latest version" message in CheckForUpdate. The empty Catch means a
  ''' failure in any step skips the remaining steps with no message.
  ''' </summary>
  Private Sub StartUpdating()
    Try
      UninstallOldLSL()
      UninstallOldTR()
      UninstallOldACA()
      Timer.Enabled = True
      Timer.Interval = _interval
      Dim updaterFile = CheckUpdaterOnStart()
      If Not updaterFile Is Nothing Then
        ViewModel.MdiHostVm.Bupdate = True
        Dim nf As String = GetNewFileVersion(updaterFile.ToString)
        ' Removes every "v" from the version text, so "v1.2.3" is shown as "1.2.3".
        nf = nf.Replace("v", "")

        If MsgBox(GetProductName() + " has new update (" + nf + ") ready to install.  Click ""OK"" to close the application and install the update.", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
          RunUpdater(updaterFile)
        End If
      Else
        CheckNewVersion(GetCurrentVersion) 'downloads and runs the updater
        ' Blocks the UI thread for three seconds, then lets pending window messages run before
        ' returning.
        Thread.Sleep(3000)
        Application.DoEvents()
      End If
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' When connectivity checks are enabled and no connection is found, shows the modal NoConnection
  ''' form and returns without checking for updates. Otherwise it creates a Downloading form for
  ''' this version and product id and hooks its FormClosed event, so the follow-up runs in
  ''' DownLoadingForm_Closed. The ByRef version is not changed here.
  ''' </summary>
  Private Sub CheckNewVersion(ByRef version As String)
    If CurrMdiHostVm.CheckInternetConnection Then
      If Not CurrMdiHostVm.IsInternetConnected() Then
        Dim frm As NoConnection = New NoConnection
        frm.lbCheckInternet.Left = 10
        frm.lbRegister.Visible = False
        frm.cmdClose.Text = CurrMdiHostVm.NoInternetButton
        frm.ShowDialog()
        Return
      End If
    End If
    Dim DownLoadingForm As Downloading = New Downloading(version, GetProductId())
    AddHandler DownLoadingForm.FormClosed, AddressOf DownLoadingForm_Closed
  End Sub

  ''' <summary>
  ''' After the download form closes, the install prompt appears only if an updater is now
  ''' downloaded and the form's ByUser is False. Because sender is typed Object, ByUser is resolved
  ''' late-bound at run time.
  ''' </summary>
  Private Sub DownLoadingForm_Closed(sender As Object, e As FormClosedEventArgs)
    If CheckUpdater() = UpdaterStatus.Downloaded Then
      Dim updaterFile = GetUpdater()
      Dim nf As String = GetNewFileVersion(updaterFile.ToString)
      nf = nf.Replace("v", "")
      If sender.ByUser = False Then
        If MsgBox(GetProductName() + " has new update (" + nf + ") ready to install.  Click ""OK"" to close the application and install the update. " & "" & vbCrLf, MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
          RunUpdater(updaterFile)
        End If
      End If
    End If
  End Sub

  Private Function GetCurrentVersion() As String
    Dim sVersion As String = "0.0.0.0"
    Try
      sVersion = Application.ProductVersion
    Catch ex As Exception

    End Try
    Return sVersion
  End Function


  ''' <summary>
  ''' Runs msiexec with /x and this product code to remove that installation, with /q for no UI. The
  ''' process is not waited on; Dispose only releases the local handle.
  ''' </summary>
  Private Sub UninstallOldLSL()
    Dim UninstallProc As New Process()
    UninstallProc.StartInfo.FileName = "msiexec"
    UninstallProc.StartInfo.Arguments = " /x {0D9B1831-88F9-4F29-ACFB-7EEE945A8E34} /q"
    UninstallProc.Start()
    UninstallProc.Dispose()
  End Sub

  ''' <summary>
  ''' Same silent msiexec removal as UninstallOldLSL, for a different product code.
  ''' </summary>
  Private Sub UninstallOldTR()
    Dim UninstallProc As New Process()
    UninstallProc.StartInfo.FileName = "msiexec"
    UninstallProc.StartInfo.Arguments = " /x {03FFA32A-D6E8-475A-B618-CF730A94D9F9} /q"
    UninstallProc.Start()
    UninstallProc.Dispose()
  End Sub

  ''' <summary>
  ''' Same silent msiexec removal, for a third product code.
  ''' </summary>
  Private Sub UninstallOldACA()
    Dim UninstallProc As New Process()
    UninstallProc.StartInfo.FileName = "msiexec"
    UninstallProc.StartInfo.Arguments = " /x {C9A5B2D9-A516-4021-994C-74BDCF949C5A} /q"
    UninstallProc.Start()
    UninstallProc.Dispose()
  End Sub

  Private Sub mnuVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVideo.Click
    ' ACA opens its own video; every other version shares VideoFile.
    If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.AcaSoftware Then
      DesktopShell.Open(CurrMdiHostVm.VideoFileAca)
    Else
      DesktopShell.Open(CurrMdiHostVm.VideoFile)
    End If
  End Sub

  Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
    ' Clearing Bupdate first lets CheckForUpdate report "latest version" unless StartUpdating
    ' finds an updater on disk and sets the flag back to True.
    ViewModel.MdiHostVm.Bupdate = False

    StartUpdating()
    CheckForUpdate()

  End Sub

  Private Sub mnuRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRequest.Click
    DesktopShell.Open(CurrMdiHostVm.ExtensionRequest)
  End Sub
  ''' <summary>
  ''' The "latest version" message appears only when Bupdate is False, no Downloading form is open
  ''' and the status is None. Downloaded, Downloading and any other status produce no message.
  ''' </summary>
  Private Sub CheckForUpdate()
    Dim UpdateStatus As UpdaterStatus
    UpdateStatus = CheckUpdater()
    If Not ViewModel.MdiHostVm.Bupdate Then
      If Not Application.OpenForms.OfType(Of Downloading).Any Then
        If Not UpdateStatus = UpdaterStatus.Downloaded Then
          If Not UpdateStatus = UpdaterStatus.Downloading Then
            If UpdateStatus = UpdaterStatus.None Then
              MsgBox("This is the latest version: " + " " + Application.ProductVersion + ".", MsgBoxStyle.Information, Me.Text)
            End If
          End If
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Returns an empty string when GetApplicationSettings returns empty. Otherwise, for TaxRight,
  ''' the result is "TaxRight for " followed by SoftwareTaxYear; any version that is neither
  ''' LaserLink nor TaxRight gets the ACA name.
  ''' </summary>
  Public Function GetProductName() As String
    Dim tmp As String
    tmp = String.Empty
    If CurrMdiHostVm.GetApplicationSettings() <> String.Empty Then
      If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.LaserLink Then
        tmp = "LaserLink for " & CurrMdiHostVm.SoftwareTaxYear.ToString
      ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.TaxRight Then
        tmp = "TaxRight for " & CurrMdiHostVm.SoftwareTaxYear.ToString
      Else
        tmp = "ACA for " & CurrMdiHostVm.SoftwareTaxYear.ToString
      End If
    End If
    Return tmp
  End Function

  ''' <summary>
  ''' IIf evaluates both product ids and returns Object, which is converted to Integer on return.
  ''' The QA ids are chosen when IsQAUpdateSite is true.
  ''' </summary>
  Private Function GetProductId() As Integer
    If CurrMdiHostVm.GetApplicationSettings() <> String.Empty Then
      If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.LaserLink Then
        Return IIf(CurrMdiHostVm.IsQAUpdateSite(), CurrMdiHostVm.ProductIdQaLaserlink, CurrMdiHostVm.ProductIdLaserlink)
      ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.TaxRight Then
        Return IIf(CurrMdiHostVm.IsQAUpdateSite(), CurrMdiHostVm.ProductIdQaTR, CurrMdiHostVm.ProductIdTR)
      Else
        Return IIf(CurrMdiHostVm.IsQAUpdateSite(), CurrMdiHostVm.ProductIdQaAca, CurrMdiHostVm.ProductIdAca)
      End If
    End If
  End Function

  Private Sub mnuSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSummary.Click
    CloseForms()

    If MdiChildren.Where(Function(child) child.Name.ToLower.Contains("datalist")).Count <= 0 Then
      Try
        CurrMdiHostVm.GetData()

        Dim fRep As New Reports(CurrMdiHostVm)
        fRep.cboReports.Text = CurrMdiHostVm.ReportSummary
        ' After the summary text is set, the selection handler is called directly so the dialog
        ' applies that report's setup before it is shown.
        fRep.cboReports_SelectedValueChanged(sender, e)
        fRep.ShowDialog()
      Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
      End Try
    End If
  End Sub

  Private Sub mnuMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMaster.Click
    CloseForms()

    If MdiChildren.Where(Function(child) child.Name.ToLower.Contains("datalist")).Count <= 0 Then
      Try
        CurrMdiHostVm.GetData()

        Dim fRep As New Reports(CurrMdiHostVm)
        ' The master report turns off the payer, recipient and tax form choices and empties the
        ' tax form list. Unlike the other preset reports, it does not call the selection handler.
        fRep.cboReports.Text = CurrMdiHostVm.ReportMaster
        fRep.pnlPayer.Enabled = False
        fRep.pnlRecipient.Enabled = False
        fRep.cboTaxForms.Items.Clear()
        fRep.cboTaxForms.Enabled = False
        fRep.pnlTaxForm.Enabled = False
        fRep.ShowDialog()
      Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
      End Try
    End If
  End Sub

  Private Sub mnuPayerRecipients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPayerRecipients.Click
    CloseForms()
    If MdiChildren.Where(Function(child) child.Name.ToLower.Contains("datalist")).Count <= 0 Then
      Try
        CurrMdiHostVm.GetData()
        Dim fRep As New Reports(CurrMdiHostVm)
        ' ACA uses its own window title and company list report name; every other version uses the
        ' payer list.
        If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.AcaSoftware Then
          fRep.Text = CurrMdiHostVm.AcaReportTitle
          fRep.cboReports.Text = CurrMdiHostVm.AcaReportCompanyList
        Else
          fRep.cboReports.Text = CurrMdiHostVm.ReportPayerList
        End If
        fRep.cboReports_SelectedValueChanged(sender, e)
        fRep.cboSort.Enabled = True
        fRep.cmdPreview.Enabled = True
        fRep.cboRecipient.Enabled = False
        fRep.pnlRecipient.Enabled = False
        fRep.ShowDialog()
      Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")

      End Try
    End If

  End Sub

  Private Sub mnuTotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTotals.Click
    CloseForms()
    If MdiChildren.Where(Function(child) child.Name.ToLower.Contains("datalist")).Count <= 0 Then
      Try
        CurrMdiHostVm.GetData()
        Dim fRep As New Reports(CurrMdiHostVm)
        fRep.cboReports.Text = CurrMdiHostVm.ReportTotals
        fRep.cboReports_SelectedValueChanged(sender, e)
        fRep.ShowDialog()
      Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Information, "Reports List")
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Deletes the files and subfolders of Temp under the application folder, then top-level files in
  ''' UserTempPath that match the EfileSpreadsheet pattern. Any exception, such as a missing folder
  ''' or a locked file, ends the cleanup at that point with no message, so later deletions are
  ''' skipped.
  ''' </summary>
  Private Sub CleanUpTempFolder()

    Dim sTmpPath As String
    Try
      'delete all temp files
      sTmpPath = My.Application.Info.DirectoryPath + "\Temp"
      Dim di As DirectoryInfo = New DirectoryInfo(sTmpPath)
      For Each tmpFile As FileInfo In di.GetFiles()
        tmpFile.Delete()
      Next
      'clean all folder under temp folder
      For Each dir As DirectoryInfo In di.GetDirectories()
        dir.Delete(True)
      Next

      'Cleanup any abandoned xls file
      Dim files As String() = Directory.GetFiles(BaseVm.UserTempPath, BaseVm.EfileSpreadsheet, SearchOption.TopDirectoryOnly)
      For Each item As String In files
        File.Delete(item)
      Next

    Catch ex As Exception

    End Try
  End Sub
End Class
