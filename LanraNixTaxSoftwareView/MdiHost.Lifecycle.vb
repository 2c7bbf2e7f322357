' Drives the main MDI window's lifetime. The load handler runs a fixed startup sequence, and the
' close paths shut down child windows before data is saved. Load keeps CurrMdiHostVm.BInitial set
' while it runs, and both the closing handler and the exit menu refuse to close while that flag is
' set. Any exception during load disables the top menus, including mnuHelp, and closes the form;
' the closing handler then reads mnuHelp.Enabled to skip saving and backup. Menu handlers and exit
' count surviving children whose name contains "datalist" and go on only when none remain, because
' a child form can cancel its own closing.
Imports System.ComponentModel
Imports System.IO
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Friend Class MdiHost
    Inherits Form

    Private Sub FrmMain_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) _
        Handles MyBase.Load
        Try
            ' Set before anything else so that a close request arriving during startup is
            ' cancelled by the closing handler; it is cleared at the end of the Try or in the
            ' Catch.
            CurrMdiHostVm.BInitial = True
            ' The mutex is named after the executable's file name taken from the command line, so
            ' a second launch of the same file finds the mutex already held and WaitOne with a
            ' zero timeout returns False.
            Dim strProcessName As String = Path.GetFileName(Environment.GetCommandLineArgs()(0))
            'Now we declare the Mutex itself with a suitable name:
            _objMutex = New System.Threading.Mutex(False, strProcessName)
            'Now we can check if there's ANOTHER copy of this program is already running
            If Not _objMutex.WaitOne(0, False) Then
                'mutex is withheld, as we already have it.
                '(meaning you only see this message if there's TWO copies running)
                _objMutex.Close()
                ' End terminates the process at once, so the closing handler and the rest of load
                ' never run for the second copy.
                _objMutex = Nothing
                MsgBox("A copy of application is already running!", , BaseVm.SoftwareTitle)
                'and exit application
                End

            End If

            FTECalculator.Enabled = False
            FTECalculator.Visible = False
            ' The caption is replaced only when application settings are present, and the branding
            ' checks below read the resulting caption.
            If CurrMdiHostVm.GetApplicationSettings <> String.Empty Then
                Me.Text = BaseVm.SoftwareTitle
            End If

            CurrMdiHostVm.TaxSoftware = Me.Text
            If CurrMdiHostVm.TaxSoftware = "2023 ACA Software by LanraNix" Then
                Me.Icon = My.Resources.ACA_App
                Me.BackgroundImage = My.Resources.ACA_Background
                mnuData.Text = CurrMdiHostVm.AcaMenuDataText
            End If
            ' Icon and background follow text contained in the caption, independently of the
            ' exact-title check above.
            If Me.Text.Contains("LaserLink") Then
                Me.Icon = My.Resources.LSL_App
                Me.BackgroundImage = My.Resources.LSL_Background
            ElseIf Me.Text.Contains("TaxRight") Then
                Me.Icon = My.Resources.TR_App
                Me.BackgroundImage = My.Resources.TR_background
            End If

            Me.Cursor = Cursors.WaitCursor

            If Not CurrMdiHostVm.IsExistedVersion() Then
                CurrMdiHostVm.CreateTitleVersionInSetting()

            End If

            Dim actualSoftwareVersion As String =
                    "v" + My.Application.Info.Version.Major.ToString() & "." &
                    My.Application.Info.Version.Minor.ToString() & "." &
                    My.Application.Info.Version.Build.ToString() & "." &
                    My.Application.Info.Version.Revision.ToString()

            ' The progress dialog is modal, so the database update starts only after the dialog is
            ' closed.
            If CurrMdiHostVm.IsDifferentVersion(actualSoftwareVersion) Then
                Dim d As New DbUpdate()
                d.ShowDialog()
                'update database after showing the update in progress dialog.
                CurrMdiHostVm.UpdateDatabaseBeforeLaunch(actualSoftwareVersion)
            End If


            Me.Cursor = Cursors.Default
            StartUpdating()
            Dim registrationStatus As String = CurrMdiHostVm.CheckRegistration()
            ' A result of "None" only shows the message; load continues with the remaining steps,
            ' and any exception they raise lands in the Catch below.
            If registrationStatus = "None" Then
                MsgBox("Error! No database is found.", MsgBoxStyle.Critical, "Program Closed")

            End If
            ' Registration and rollover prompts run only while BInitial is still set: "False"
            ' opens registration, and "True" checks for last-year data.
            If CurrMdiHostVm.BInitial Then
                If registrationStatus = "False" Then
                    'show the registration from as database is not registered.
                    Dim frm As New FrmRegistration()
                    frm.ShowDialog()
                End If

            End If
            Dim objRvm As New RolloverDataVm()
            If CurrMdiHostVm.BInitial Then
                If registrationStatus = "True" Then
                    Dim rolloverPath As String = objRvm.CheckLastYearDataImport
                    ' The literal "NoAction" means there is nothing to import; any other value is
                    ' treated as a path and prefilled in the rollover form.
                    If rolloverPath <> "NoAction" Then
                        Dim frm As New RollOverData()
                        frm.txtPath.Text = rolloverPath
                        frm.ShowDialog()
                    End If

                End If

            End If
            AddEventHandlers()
            ' Each branch enables one menu list and disables the other before building its menu,
            ' and the default branch also hides the totals menu. None of this runs when settings
            ' are empty.
            Dim mb As New MenuBuilder(ApplicationPermissionEnum.Efile2023)
            mnuAboutTaxSoftware.Text = "About " & BaseVm.SoftwareTitle
            If CurrMdiHostVm.GetApplicationSettings <> String.Empty Then
                If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Laserlink Then
                    mb.MenuLsl()
                    mb.LslMenuList(True)
                    mb.AcaMenuList(False)
                    MainMenuStrip1 = New MenuStrip
                ElseIf CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.Taxright Then
                    mb.LslMenuList(True)
                    mb.AcaMenuList(False)
                    mb.MenuTfp()
                    MainMenuStrip1 = New MenuStrip
                Else
                    mb.AcaMenuList(True)
                    mb.LslMenuList(False)
                    mb.MenuAca()
                    MainMenuStrip1 = New MenuStrip
                    mnuTotals.Visible = False
                End If
            End If
            mnuUserGuide.Text = $"{BaseVm.SoftwareTitle} User Guide"
            Dim tutorialVm As New TutorialOnScreenVm()
            If tutorialVm.CheckTutorial Then
                Dim frmTutorialOnScreen As New TutorialOnScreen()
                frmTutorialOnScreen.Show()
                CurrMdiHostVm.BTutorial = False

            End If
            CleanUpTempFolder()

            CheckEfileAvailable()
            ' Call New lets the popup be created and shown without a variable; it is modeless, so
            ' load continues.
            If CurrMdiHostVm.IsEfilePopUpDue() Then Call New EfileMsg With {.StartPosition = FormStartPosition.CenterScreen}.Show()
            CurrMdiHostVm.DefaultPrinter = GetDefaultPrinterName()
            'update title version
            CurrMdiHostVm.UpdateTitleVersion(actualSoftwareVersion)
            'update details 
            CurrMdiHostVm.UpdateDetails(QueryBuilder.RemoveDirectStateFiling())

            ' Reached only after every step above succeeded; from here on, the form can be closed
            ' normally.
            CurrMdiHostVm.BInitial = False
        Catch ex As Exception
            Cursor = Cursors.Default
            Dim msg = ex.Message
            MsgBox("There is a database related issue, please contact customer support or try to update the software." & vbCrLf & vbCrLf & msg, , BaseVm.SoftwareTitle)
            ' Cleared before Close so the closing handler does not cancel; the disabled mnuHelp
            ' then makes that handler skip saving and backup.
            CurrMdiHostVm.BInitial = False
            mnuFile.Enabled = False
            mnuData.Enabled = False
            FTECalculator.Enabled = False
            mnuTaxForm.Enabled = False
            mnuPrint.Enabled = False
            mnuEfile.Enabled = False
            mnuReports.Enabled = False
            mnuMaintenance.Enabled = False
            mnuHelp.Enabled = False
            Close()
        End Try
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As CancelEventArgs) Handles Me.FormClosing
        Dim initialBInitial = False
        ' While load is still running, the close is cancelled and initialBInitial stops the
        ' shutdown steps below.
        If CurrMdiHostVm.BInitial Then
            MsgBox("Initializing ...  Please wait.", MsgBoxStyle.Information, BaseVm.SoftwareTitle)
            e.Cancel = True
            initialBInitial = True
        End If

        If mnuHelp.Enabled Then
            If Not initialBInitial Then
                For Each child As Form In Me.MdiChildren
                    child.Close()
                Next
                ' Closed children leave MdiChildren, so any data-list child still counted here
                ' refused to close, and saving, cleanup and the backup prompt are skipped.
                Dim childFormNumber As Integer = Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).Select(Function(child) 1).Count
                If childFormNumber <= 0 Then
                    CurrMdiHostVm.SaveDataPathLocation()
                    CurrMdiHostVm.CleanUpTempFolder()
                    Try
                        CurrMdiHostVm.BExit = False
                        ' BExit is set True only when the user chooses to back up here, just
                        ' before the backup form opens.
                        Dim result As MsgBoxResult = MsgBox("We recommend you back up data after every use." & vbCrLf &
                                                          "Would you like to back up your data now?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Data Backup")
                        If result = MsgBoxResult.Yes Then
                            CurrMdiHostVm.BExit = True
                            Dim backupForm As New BackupRestore()
                            backupForm.ShowDialog()
                        ElseIf result = MsgBoxResult.No Then
                            ' On No, the database is compacted instead of backed up.
                            CurrMdiHostVm.CompactDb()
                            e.Cancel = False
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Forces a full repaint at the new size so the background image is drawn again.
    ''' </summary>
    Private Sub frmMain_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Refresh()
    End Sub

    Private Sub mnuManageFilersAndRecipients_Click(sender As Object, e As EventArgs) Handles mnuManageFilersAndRecipients.Click
        CloseForms()

        ' Same guard as on exit: CloseForms runs first, and the manager opens only when no
        ' data-list child survived.
        Dim childFormNumber As Integer = Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).Select(Function(child) 1).Count
        If childFormNumber <= 0 Then
            Try

                ' An existing manager child is shown again; otherwise a new one is created with
                ' the shared host view-model.
                Dim frm = Me.MdiChildren.FirstOrDefault(Function(f) TypeOf f Is ManagePayersAndRecipients)
                If frm IsNot Nothing Then
                    frm.Show()

                Else
                    Dim frmManagePayersAndRecipients As New ManagePayersAndRecipients(CurrMdiHostVm)
                    frmManagePayersAndRecipients.Show()

                End If
                Dim tutorialVm As New TutorialOnScreenVm
                If tutorialVm.CheckTutorial Then
                    Dim frmTutorial As New TutorialOnScreen()
                    frmTutorial.Show()
                    ' The tutorial opens at the second page of both of its tab controls.
                    frmTutorial.tabTutorial.SelectedIndex = 1
                    frmTutorial.TabACAguide.SelectedIndex = 1

                End If

            Catch ex As Exception
                MsgBox(ex.Message, vbInformation, "Payer/Recipient")
            End Try
        End If
    End Sub

    Private Sub mnuAboutTaxSoftware_Click(sender As Object, e As EventArgs) Handles mnuAboutTaxSoftware.Click
        CloseForms()
        ' The About dialog opens only when no data-list child is left open after CloseForms.
        Dim childFormNumber As Integer = Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).Select(Function(child) 1).Count
        If childFormNumber <= 0 Then
            Dim frm As New AboutSoftware()
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Closing children first lets a data-list child block exit; Me.Close then raises the closing
    ''' handler, which finds no children left before its backup prompt.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuExit.Click
        If CurrMdiHostVm.BInitial Then
            MsgBox("Initializing ...  Please wait.", MsgBoxStyle.Information, BaseVm.SoftwareTitle)
        Else
            For Each child As Form In Me.MdiChildren
                child.Close()
            Next
            Dim childFormNumber As Integer = Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).Select(Function(child) 1).Count
            If childFormNumber <= 0 Then
                Me.Close()
            End If
        End If

    End Sub

End Class
