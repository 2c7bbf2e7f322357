Imports System.IO
Imports System.Drawing.Printing
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Class MdiHost
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuEfiledStatus As System.Windows.Forms.ToolStripMenuItem

#Region "Form Event Handlers"

    ''' <summary>
    ''' Every IRS form item on the main menu and on the popup menu is routed to the one handler
    ''' mnuIrsForm_Click, so that handler has to tell the forms apart by its sender. AddHandler does
    ''' not check for an existing subscription, so calling this method a second time would run the
    ''' handler twice per click.
    ''' </summary>
    Public Sub AddEventHandlers()
        AddHandler mnu1096.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1098.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1098E.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1098T.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099A.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099B.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099C.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Div.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099G.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Int.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099misc.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099nec.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099Patr.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099R.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1099S.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu5498.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW2g.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW2.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW3.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW2c.Click, AddressOf mnuIrsForm_Click
        AddHandler mnuW3C.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1095B.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1095C.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1094B.Click, AddressOf mnuIrsForm_Click
        AddHandler mnu1094C.Click, AddressOf mnuIrsForm_Click

        AddHandler popup1098.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1098E.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1098T.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099A.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099B.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099C.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Div.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099G.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Int.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Misc.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Nec.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099Patr.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099R.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1099S.Click, AddressOf mnuIrsForm_Click
        AddHandler popup5498.Click, AddressOf mnuIrsForm_Click
        AddHandler popupW2g.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1096.Click, AddressOf mnuIrsForm_Click
        AddHandler popupW2.Click, AddressOf mnuIrsForm_Click
        AddHandler popupW2c.Click, AddressOf mnuIrsForm_Click
        AddHandler popupW3.Click, AddressOf mnuIrsForm_Click
        AddHandler popupW3c.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1095B.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1095C.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1094B.Click, AddressOf mnuIrsForm_Click
        AddHandler popup1094C.Click, AddressOf mnuIrsForm_Click
        ' The four ACA menu items are wired only when the window title contains "ACA". This is a
        ' case-sensitive substring test, so the title must already be set before this method runs.
        If Me.Text.Contains("ACA") Then
            AddHandler acaMnu1095B.Click, AddressOf mnuIrsForm_Click
            AddHandler acaMnu1095C.Click, AddressOf mnuIrsForm_Click
            AddHandler acaMnu1094B.Click, AddressOf mnuIrsForm_Click
            AddHandler acaMnu1094C.Click, AddressOf mnuIrsForm_Click
        End If
    End Sub

#End Region

#Region "Taxpayer Events"

    ''' <summary>
    ''' This takes the first .msi or .exe file in the update folder and checks its content against
    ''' the MD5 derived from its name. The file is returned only when the check passes and the
    ''' server's newest file name yields the same MD5. If the server reports no newer file or a
    ''' different one, the stored file is moved to temp. If the content check fails, the file is
    ''' deleted. A name that yields no MD5, or any exception, leaves the file in place and returns
    ''' Nothing.
    ''' </summary>
    Public Function CheckUpdaterOnStart() As FileInfo
        Dim retVal As FileInfo = Nothing
        Try
            Dim updater As FileInfo = Nothing
            Dim di As New DirectoryInfo(BaseVm.UpdateFolderPath)
            Dim a = di.GetFiles()
            ' Extensions are lowercased first, so ".MSI" and ".Exe" also qualify. GetFiles does
            ' not guarantee an order, so with several candidates the "first" one depends on the
            ' file system.
            If a.Where(Function(file) file.Extension.ToLower = ".msi" OrElse file.Extension.ToLower = ".exe").Count > 0 Then
                Dim temp = di.GetFiles().Where(Function(file) file.Extension.ToLower = ".msi" OrElse file.Extension.ToLower = ".exe").ElementAtOrDefault(0)
                Dim md5Result = GetMd5FromFileName(temp.Name)
                If Not String.IsNullOrEmpty(md5Result) Then
                    Dim result1 = DataEncryption.CheckMd5(temp.FullName, md5Result)
                    If result1 = True Then
                        Dim u As New UpdateChecker(GetCurrentVersion(), GetProductId())
                        u.CheckNewVersion()
                        ' An empty NewVersionFile means the server has nothing newer than the
                        ' running version, so the stored updater is set aside rather than offered.
                        If String.IsNullOrEmpty(u.NewVersionFile) Then
                            MoveUpdaterToTemp(temp)
                        Else
                            If Not String.IsNullOrEmpty(u.NewVersionFile) Then
                                ' Only the MD5 values derived from the two names are compared
                                ' here. When they match, the GoTo skips the move below and keeps
                                ' the file as the result.
                                If md5Result = GetMd5FromFileName(u.NewVersionFile) Then
                                    updater = temp
                                    GoTo setValue
                                End If
                            End If
                            MoveUpdaterToTemp(temp)
                        End If
                    Else
                        ' At start-up a file whose content fails the check is deleted.
                        ' CheckUpdater instead reports such a file as still downloading and leaves
                        ' it alone.
                        temp.Delete()
                    End If
                End If
            End If
' This label is reached both by the GoTo and by falling through. On every path except the match
' above, updater is still Nothing.
setValue:
            retVal = updater
        Catch ex As Exception

        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' This returns the first .msi or .exe file without verifying it. It returns Nothing when there
    ''' is none or when the folder cannot be read. Callers such as DownLoadingForm_Closed call it
    ''' only after CheckUpdater has reported Downloaded.
    ''' </summary>
    Public Function GetUpdater() As FileInfo
        Dim retVal As FileInfo = Nothing
        Try
            Dim updater As FileInfo = Nothing
            Dim di As New DirectoryInfo(BaseVm.UpdateFolderPath)
            Dim a = di.GetFiles()
            If a.Where(Function(file) file.Extension.ToLower = ".msi" OrElse file.Extension.ToLower = ".exe").Count > 0 Then
                Dim temp = di.GetFiles().Where(Function(file) file.Extension.ToLower = ".msi" OrElse file.Extension.ToLower = ".exe").ElementAtOrDefault(0)
                updater = temp
            Else
                updater = Nothing
            End If
            retVal = updater
        Catch ex As Exception

        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' The result is None when no candidate exists, when its name yields no MD5, or when the folder
    ''' read throws (for example, when the folder is missing). It is Downloaded when the content
    ''' matches the MD5 from the name, and Downloading when it does not, so a partly written file
    ''' counts as in progress.
    ''' </summary>
    Public Function CheckUpdater() As UpdaterStatus
        Dim retVal As UpdaterStatus = UpdaterStatus.None
        Try
            Dim di As New DirectoryInfo(BaseVm.UpdateFolderPath)
            Dim a = di.GetFiles()
            If a.Where(Function(file) file.Extension.ToLower = ".msi" OrElse file.Extension.ToLower = ".exe").Count > 0 Then
                Dim temp = di.GetFiles().Where(Function(file) file.Extension.ToLower = ".msi" OrElse file.Extension.ToLower = ".exe").ElementAtOrDefault(0)
                Dim md5Result = GetMd5FromFileName(temp.Name)
                If Not String.IsNullOrEmpty(md5Result) Then
                    Dim result1 = DataEncryption.CheckMd5(temp.FullName, md5Result)
                    If result1 = True Then
                        retVal = UpdaterStatus.Downloaded
                    Else
                        retVal = UpdaterStatus.Downloading
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' The database is backed up before the installer starts. If the backup throws, msiexec is
    ''' never launched and the application keeps running after the message. On success the current
    ''' process is killed at once, so no form closing events run after the installer has started.
    ''' </summary>
    Public Sub RunUpdater(ByVal updateFile As FileInfo)
        Try
            Cursor = Cursors.WaitCursor
            CurrMdiHostVm.BackupDatabasePriorUpdate()
            Cursor = Cursors.Default
            Dim runUpdater As New System.Diagnostics.Process
            runUpdater.StartInfo.FileName = "msiexec"
            ' The path is wrapped in double quotes, so a folder name containing spaces still
            ' reaches msiexec as one argument to /i.
            runUpdater.StartInfo.Arguments = " /i """ & updateFile.FullName & """"
            runUpdater.Start()
            Dim process = System.Diagnostics.Process.GetCurrentProcess()
            process.Kill()
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Running Updater")
        End Try
    End Sub

    ''' <summary>
    ''' A new PrinterSettings refers to the system default printer, so its PrinterName is that
    ''' printer's name. If reading it fails, an empty string is returned after the error is shown.
    ''' </summary>
    Public Function GetDefaultPrinterName() As String

        Dim printSetting = New PrinterSettings
        Dim def = String.Empty
        Try
            def = printSetting.PrinterName
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Capturing Default Printer")
        End Try

        Return def
    End Function


#End Region

End Class
