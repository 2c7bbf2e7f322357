' Menu handlers for e-filing, account, export, help and calculator items on the MDI host, plus
' helpers that inspect and stage downloaded installer files. Most e-file handlers run the same
' gate in the same order: close open forms, check the e-file or ACA availability flag chosen by
' the window title, stop if the season is ending, and then open a login dialog tagged with a
' string naming the action. The filing and payer-export items first ask whether an update is
' downloaded and offer to install it. CheckEnabledState-style logic in CheckEfileAvailable reads
' the "IsUsed" flag from the database to decide which menu items are enabled.
Imports System.IO
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Configuration
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Class MdiHost
    Inherits Form

    ''' <summary>
    ''' Result values compared against CheckUpdater's return; in this file only Downloaded is
    ''' tested, and every other value takes the normal path.
    ''' </summary>
    Public Enum UpdaterStatus As Integer
        None = 0
        Downloading = 1
        Downloaded = 2
    End Enum


    ''' <summary>
    ''' Empties the "Temp" folder under the application directory, deleting its files and,
    ''' recursively, its subfolders, then moves the given file into it. The folder must already
    ''' exist, because DirectoryInfo.GetFiles throws DirectoryNotFoundException otherwise.
    ''' </summary>
    Private Sub MoveUpdaterToTemp(ByRef updateFile As FileInfo)
        'So some funky business with the directory path changed in how we were getting the updater to work.
        Dim temp As String = "Temp"
        ' The path is built from the executable's folder rather than the current directory, so it
        ' does not change with the working directory.
        Dim fullPath As String = My.Application.Info.DirectoryPath & "\" & temp
        Dim dir As New DirectoryInfo(fullPath)

        ' Clearing first means MoveTo cannot fail on a file of the same name that is already
        ' there.
        For Each file As FileInfo In dir.GetFiles()
            file.Delete()
        Next
        For Each subDir As DirectoryInfo In dir.GetDirectories()
            subDir.Delete(True)
        Next


        ' After MoveTo the FileInfo refers to the file's new location under Temp, so the caller
        ' sees the moved path through the ByRef argument.
        updateFile.MoveTo(fullPath & "\" & updateFile.Name)
    End Sub


    ''' <summary>
    ''' Gets the MD5 hash from the filename.
    ''' </summary>
    ''' <param name="fileName">The filename to get the has from.</param>
    ''' <returns>The string from the MD5 hash.</returns>
    ''' <remarks>This will see if we already downloaded the latest verion using on our machine using the filename.</remarks>
    Private Function GetMd5FromFileName(ByRef fileName As String)
        ' The function has no return type, so callers receive this String typed as Object. Empty
        ' is returned whenever no hash is found.
        Dim md5 As String = String.Empty

        Try
            ' Unlike GetNewFileVersion, folders are not stripped here, so underscores in a folder
            ' part of the path would shift the sections.
            Dim pureName As String = fileName.Replace(".msi", "")
            ' The test allows two sections, but index 2 needs three. A name like "App_2.1.0.msi"
            ' raises IndexOutOfRangeException on the next line, the empty Catch absorbs it, and
            ' empty is returned.
            If pureName.Split("_"c).Count > 1 Then
                ' Only a third section of exactly 32 characters is accepted. For "App_2.1.0_x.msi"
                ' the third section is "x", of length 1, so the result stays empty.
                If pureName.Split("_"c)(2).Length = 32 Then ' An md5 is always 32 characters in length
                    md5 = pureName.Split("_"c)(2) ' In our installer the is the third section of the file name
                End If
            End If
        Catch
        End Try
        ' Any exception, including a null fileName, also ends here with the empty string.
        Return md5
    End Function


    ''' <summary>
    ''' Returns the second underscore-separated section of the file name (without its folders) without
    ''' ".msi", or empty if there is none. For example, "App_2.1.0.msi" gives "2.1.0".
    ''' </summary>
    Private Function GetNewFileVersion(ByRef fileName As String)
        Dim newFileVersion As String = String.Empty

        Try
            ' Replace removes every ".msi" in the name, matching case. Names ending in ".MSI" keep
            ' their extension inside the last section.
            Dim pureName As String = Path.GetFileName(fileName).Replace(".msi", "")
            If pureName.Split("_"c).Count > 1 Then
                newFileVersion = pureName.Split("_"c)(1)
            End If
        Catch
        End Try
        Return newFileVersion
    End Function

    ''' <summary>
    ''' Unlike most other e-file items, this runs the availability and season checks before
    ''' CloseForms, so open forms stay open when a check fails.
    ''' </summary>
    Private Sub mnuEfileAccount_Click(sender As System.Object, e As System.EventArgs) Handles mnuEfileAccount.Click
        ' A window title containing "ACA" switches every check to the ACA availability flag and
        ' message. Any other title uses the general e-file ones.
        If Me.Text.Contains("ACA") Then
            If Not CurrMdiHostVm.IsAcaEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAcaAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If

        Else
            If Not CurrMdiHostVm.IsEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If
        End If

        ' When the season is ending, EfileSeasonDuration handles the user notice and the account
        ' dialog is not opened.
        If CurrMdiHostVm.IsEfileSeasonEnding Then
            CurrMdiHostVm.EfileSeasonDuration()
            Exit Sub
        End If
        ' Connectivity is checked last, just before any form is closed, so an offline user keeps
        ' their open forms.
        If Not CurrMdiHostVm.IsInternetConnected() Then
            MsgBox("Unable to connect to the Internet." & vbNewLine &
                       "Please check your Internet connection and try again.", MsgBoxStyle.Information, "E-file")
            Exit Sub
        End If
        CloseForms()
        Dim createAccnt As New CreateAcount(CurrMdiHostVm) With {
            .StartPosition = FormStartPosition.CenterParent
        }
        createAccnt.ShowDialog()
    End Sub


    ''' <summary>
    ''' Order of gates: close forms, availability, season end, pending update, internet, then the
    ''' login dialog tagged "ElectronicFiling".
    ''' </summary>
    Private Sub mnuElectronicFiling_Click(sender As System.Object, e As System.EventArgs) Handles mnuElectronicFiling.Click
        CloseForms()


        If Me.Text.Contains("ACA") Then
            If Not CurrMdiHostVm.IsAcaEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAcaAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If

        Else
            If Not CurrMdiHostVm.IsEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If
        End If

        If CurrMdiHostVm.IsEfileSeasonEnding Then
            CurrMdiHostVm.EfileSeasonDuration()
            Exit Sub
        End If

        ' If an update is downloaded and the user picks Cancel, control falls out of the Select
        ' and no login is shown. Any other status goes on to the internet check and login.
        Select Case CheckUpdater()
            Case UpdaterStatus.Downloaded
                If MsgBox(GetProductName() + " has new update ready to install. Click ""OK"" to close the application and install the update. " & vbNewLine &
                          "Note: The application needs to be updated to e-file the forms.", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
                    ' GetUpdater's result goes straight to RunUpdater, and the handler exits so
                    ' nothing else runs after the install starts.
                    RunUpdater(GetUpdater())
                    Exit Sub
                End If
            Case Else
                If Not CurrMdiHostVm.IsInternetConnected() Then
                    MsgBox(CurrMdiHostVm.InternetConnection, MsgBoxStyle.Information, "E-file")
                    Exit Sub
                Else
                    ' The third argument tells LoginIn which e-file action to continue with once
                    ' the user has signed in.
                    Dim logIn As New LoginIn(CurrMdiHostVm, Me, "ElectronicFiling") With {
                        .StartPosition = FormStartPosition.CenterScreen
                    }
                    logIn.ShowDialog()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shows the unavailable message and runs the season-ending handling. Neither check exits
    ''' early, so both can occur on one click, and no further action follows.
    ''' </summary>
    Private Sub mnuEfile_Click(sender As Object, e As EventArgs) Handles mnuEfile.Click
        If Me.Text.Contains("ACA") Then
            If Not CurrMdiHostVm.IsAcaEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAcaAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
            End If

        Else
            If Not CurrMdiHostVm.IsEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, "E-File")
            End If
        End If
        If CurrMdiHostVm.IsEfileSeasonEnding Then
            CurrMdiHostVm.EfileSeasonDuration()
        End If


    End Sub

    ''' <summary>
    ''' The calculator opens only when no MDI child's name contains "datalist", compared in lower
    ''' case. For example, a child named "DataListW2" blocks it.
    ''' </summary>
    Private Sub FTECalculator_Click(sender As Object, e As EventArgs) Handles FTECalculator.Click
        CloseForms()

        ' Projecting each match to 1 and counting is the same as testing whether any child
        ' matches.
        If Me.MdiChildren.Where(Function(child) child.Name.ToLower().Contains("datalist")).
            Select(Function(a) 1).Count <= 0 Then
            Dim calculator As New FteCalculator()
            calculator.ShowDialog()
        End If


    End Sub

    Private Sub picQuickHelp_Click(sender As System.Object, e As System.EventArgs) Handles picQuickHelp.Click

        ' The help path is the QuickHelp value appended to the executable's folder. The cursor is
        ' reset because the hover handler set it to a hand.
        DesktopShell.Open(My.Application.Info.DirectoryPath & "\" & CurrMdiHostVm.QuickHelp)
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Hover and leave together give the picture a link-like hand cursor while the pointer is over
    ''' it.
    ''' </summary>
    Private Sub picQuickHelp_MouseHover(sender As System.Object, e As System.EventArgs) Handles picQuickHelp.MouseHover
        Cursor = Cursors.Hand
    End Sub

    Private Sub picQuickHelp_MouseLeave(sender As System.Object, e As System.EventArgs) Handles picQuickHelp.MouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same gate as electronic filing, minus the update and internet checks, leading to login
    ''' tagged "EfileProgress".
    ''' </summary>
    Private Sub mnuEfileProgress_Click(sender As Object, e As EventArgs) Handles mnuEfileProgress.Click
        CloseForms()

        If Me.Text.Contains("ACA") Then
            If Not CurrMdiHostVm.IsAcaEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAcaAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If

        Else
            If Not CurrMdiHostVm.IsEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If
        End If

        If CurrMdiHostVm.IsEfileSeasonEnding Then
            CurrMdiHostVm.EfileSeasonDuration()
            Exit Sub
        End If
        Dim logIn As New LoginIn(CurrMdiHostVm, Me, "EfileProgress") With {
            .StartPosition = FormStartPosition.CenterScreen
        }
        logIn.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same gate sequence, leading to login tagged "EfileSite".
    ''' </summary>
    Private Sub mnuEfileSite_Click(sender As Object, e As EventArgs) Handles mnuEfileSite.Click

        CloseForms()

        If Me.Text.Contains("ACA") Then
            If Not CurrMdiHostVm.IsAcaEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAcaAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If

        Else
            If Not CurrMdiHostVm.IsEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If
        End If
        If CurrMdiHostVm.IsEfileSeasonEnding Then
            CurrMdiHostVm.EfileSeasonDuration()
            Exit Sub
        End If

        Dim logIn As New LoginIn(CurrMdiHostVm, Me, "EfileSite") With {
            .StartPosition = FormStartPosition.CenterScreen
        }
        logIn.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same gate sequence, leading to login tagged "EfileSettings".
    ''' </summary>
    Private Sub mnuEfileSettings_Click(sender As Object, e As EventArgs) Handles mnuEfileSettings.Click

        CloseForms()

        If Me.Text.Contains("ACA") Then
            If Not CurrMdiHostVm.IsAcaEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAcaAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If

        Else
            If Not CurrMdiHostVm.IsEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If
        End If

        If CurrMdiHostVm.IsEfileSeasonEnding Then
            CurrMdiHostVm.EfileSeasonDuration()
            Exit Sub
        End If


        Dim logIn As New LoginIn(CurrMdiHostVm, Me, "EfileSettings") With {
            .StartPosition = FormStartPosition.CenterScreen
        }
        logIn.ShowDialog()

    End Sub

    ''' <summary>
    ''' No availability or season check applies. The upgrade dialog gets both the view model and
    ''' this host.
    ''' </summary>
    Private Sub mnuUpgradeToXL_Click(sender As Object, e As EventArgs) Handles mnuUpgradeToXL.Click
        CloseForms()
        Dim upg As New UpgradeVersion(CurrMdiHostVm, Me)
        upg.ShowDialog()

    End Sub

    ''' <summary>
    ''' Only the general e-file flag is checked here, even under an ACA title. Account details are
    ''' shown only when the file at EfileInfoPath exists.
    ''' </summary>
    Private Sub mnuAboutEfileAcct_Click(sender As Object, e As EventArgs) Handles mnuAboutEfileAcct.Click

        If Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, "E-File")
            Exit Sub
        End If
        Dim filePath As String = Me.CurrMdiHostVm.EfileInfoPath
        ' The file's existence stands for a created account. When it is missing, a warning is
        ' shown instead of calling RetrieveEfileAccount.
        Dim check As Boolean = File.Exists(filePath)
        If check = False Then
            MsgBox("You have not created an E-file account yet.", MsgBoxStyle.Exclamation, "E-file Account Information")
        Else
            MsgBox(Me.CurrMdiHostVm.RetrieveEfileAccount(), MsgBoxStyle.Information, "E-file Account Information")
        End If
    End Sub


    ''' <summary>
    ''' No availability or season gate applies to export. The update offer is the same as for
    ''' electronic filing, and Cancel on it ends with no dialog.
    ''' </summary>
    Private Sub mnuExportPayerList_Click(sender As Object, e As EventArgs) Handles mnuExportPayerList.Click
        CurrMdiHostVm.CreateExportPayerTable()
        CloseForms()
        Select Case CheckUpdater()
            Case UpdaterStatus.Downloaded
                If MsgBox(GetProductName() + " has new update ready to install. Click ""OK"" to close the application and install the update. " & vbNewLine &
                          "Note: The application needs to be updated to e-file the forms.", MsgBoxStyle.OkCancel, "New version found") = MsgBoxResult.Ok Then
                    RunUpdater(GetUpdater())
                    Exit Sub
                End If
            Case Else
                ' Connectivity is tested only when CheckInternetConnection is set. Otherwise the
                ' export continues offline.
                If CurrMdiHostVm.CheckInternetConnection Then
                    If Not CurrMdiHostVm.IsInternetConnected() Then
                        MsgBox("Unable to connect to the Internet." & vbNewLine &
                               "Please check your Internet connection and try again.", MsgBoxStyle.Information, "Reminder")
                        Exit Sub
                    End If
                End If
                    ' The query reads the first row's "IsUsed" column, so it must return at least
                    ' one row for the index below to succeed.
                    Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
                    Dim ds As DataSet = DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetPreparer)

                    CurrMdiHostVm.CreateExportPayerTable()

                    ' Only the exact text "True" leads to login with the export prompt label. Any
                    ' other value, such as "False", opens account creation with GetLoginin set to
                    ' "getexport".
                    If ds.Tables(0).Rows(0)("IsUsed").ToString() = "True" Then
                        If Not String.IsNullOrEmpty(ds.Tables(0).Rows(0)("IsUsed").ToString()) Then
                            Dim logIn As New LoginIn(CurrMdiHostVm, Me, "ExportPayerList") With {
                                .StartPosition = FormStartPosition.CenterScreen
                            }
                            ' The label is set before ShowDialog so the login form shows the
                            ' export wording instead of its default text.
                            logIn.lblLogin.Text = CurrMdiHostVm.LoginToExport

                            logIn.ShowDialog()

                        Else
                            Dim createAccnt As New CreateAcount(CurrMdiHostVm) With {
                                .GetLoginin = "getexport",
                                .StartPosition = FormStartPosition.CenterParent
                            }
                            createAccnt.ShowDialog()
                        End If
                    Else
                        Dim createAccnt As New CreateAcount(CurrMdiHostVm) With {
                        .GetLoginin = "getexport",
                        .StartPosition = FormStartPosition.CenterParent
                    }
                        createAccnt.ShowDialog()

                    End If
        End Select
    End Sub


    ''' <summary>
    ''' Opens the deadlines dialog with no e-file gating, after closing other forms.
    ''' </summary>
    Private Sub mnuDeadlines_Click(sender As Object, e As EventArgs) Handles mnuDeadlines.Click

        CloseForms()
        Dim deadline As New DeadLines(CurrMdiHostVm)
        deadline.ShowDialog()

    End Sub


    ''' <summary>
    ''' Same gate sequence, leading to login tagged "EfiledStatus".
    ''' </summary>
    Private Sub mnuEfiledStatus_Click(sender As Object, e As EventArgs) Handles mnuEfiledStatus.Click

        CloseForms()

        If Me.Text.Contains("ACA") Then
            If Not CurrMdiHostVm.IsAcaEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAcaAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If

        Else
            If Not CurrMdiHostVm.IsEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, BaseVm.SoftwareTitle)
                Exit Sub
            End If
        End If

        If CurrMdiHostVm.IsEfileSeasonEnding Then
            CurrMdiHostVm.EfileSeasonDuration()
            Exit Sub
        End If
        Dim logIn As New LoginIn(CurrMdiHostVm, Me, "EfiledStatus") With {
            .StartPosition = FormStartPosition.CenterScreen
        }
        logIn.ShowDialog()

    End Sub
    ''' <summary>
    ''' Sets which e-file items are enabled. When e-file is unavailable, the six action items are
    ''' disabled and no database read happens. Otherwise "IsUsed" decides which items are enabled.
    ''' </summary>
    Friend Sub CheckEfileAvailable()
        If CurrMdiHostVm.IsEfileAvailable = False Then
            mnuEfileAccount.Enabled = False
            mnuElectronicFiling.Enabled = False
            mnuEfileProgress.Enabled = False
            mnuEfiledStatus.Enabled = False
            mnuEfileSite.Enabled = False
            mnuEfileSettings.Enabled = False
        Else
            Dim connStr As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            Dim ds As DataSet = DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetPreparer)

            ' "True" enables the five action items and disables account creation. Any other value
            ' does the reverse, so an account must be created before filing items open.
            If ds.Tables(0).Rows(0)("IsUsed").ToString = "True" Then

                ''For efileinfo.dat, the "IsUsed" is flagged to True after entiering user creds in LoginIn screen
                ''Go back to the menu structure to initial render when Login screen is closed
                ''The stage when all menus disabled or menu enabled because Eifle info.Dat is removed is in IsAcct.efileseason ending condition

                mnuEfileAccount.Enabled = False
                mnuElectronicFiling.Enabled = True
                mnuEfileProgress.Enabled = True
                mnuEfiledStatus.Enabled = True
                mnuEfileSite.Enabled = True
                mnuEfileSettings.Enabled = True
            Else
                mnuEfileAccount.Enabled = True
                mnuElectronicFiling.Enabled = False
                mnuEfileProgress.Enabled = False
                mnuEfiledStatus.Enabled = False
                mnuEfileSite.Enabled = False
                mnuEfileSettings.Enabled = False
            End If

        End If

        ' The about item stays enabled in every case, because its handler reports the unavailable
        ' or no-account state itself.
        mnuAboutEfileAcct.Enabled = True

        ' Applied after the branches, so a season end turns off electronic filing even when
        ' "IsUsed" enabled it, while the other items keep their state.
        If CurrMdiHostVm.IsEfileSeasonEnding Then
            mnuElectronicFiling.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Opens the SupportSite value from the view model through the desktop shell.
    ''' </summary>
    Private Sub mnuOnlineHelp_Click(sender As Object, e As EventArgs) Handles mnuOnlineHelp.Click
        DesktopShell.Open(CurrMdiHostVm.SupportSite)
    End Sub

    Private Sub mnuW3C_Click(sender As System.Object, e As System.EventArgs) Handles mnuW3C.Click

    End Sub

End Class
