' Part of the main MDI window that handles its menu commands, most of all the choice of which IRS
' tax form to work on. The form-selection handler matches the clicked menu item's text against the
' enum descriptions of `IrsFormType` and checks the matching availability flag on the shared
' `CurrMdiHostVm`. It then opens a `DataList` child sized for that form, with ACA wording,
' tutorial and reminder prompts where they apply. The other handlers call `CloseForms` first. Most
' of them then stop if any child whose name contains "datalist" is still open, and otherwise show
' a modal dialog, most of which receive the same view model.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Partial Class MdiHost
    Inherits Form

#Region "Menu Irs Form Select"

    ''' <summary>
    ''' The sender must be a `ToolStripMenuItem`, because its `Text` decides which form opens. The
    ''' child window starts at 1080 by 675, and wider forms raise only the width in their case
    ''' branch.
    ''' </summary>
    Private Sub mnuIrsForm_Click(Sender As Object, e As EventArgs)
        Dim formWd = 1080
        Dim formHt = 675
        ' Open windows are closed before any checks run, so they stay closed even when this
        ' handler later exits on a message.
        CloseForms()
        Dim itm As ToolStripMenuItem = TryCast(Sender, ToolStripMenuItem)
        ' `TryCast` yields `Nothing` for any sender that is not a menu item, so the handler
        ' reports it and stops.
        If itm Is Nothing Then
            MsgBox("Message for the programmer: issue found in mnuIrsForm_Click event handler")
            Exit Sub
        End If

        ' Filers are reloaded when none are cached or when the rollover flag is set, and
        ' `GetFilers` returns the new count. For example, an empty cache and a count of 0 show the
        ' error and stop, while a count of 3 lets the selection continue.
        If CurrMdiHostVm.Filers.Count = 0 OrElse BaseVm.BRollover Then
            If CurrMdiHostVm.GetFilers() = 0 Then
                MsgBox(
                    "You must create at least one payer before you can create a tax form.",
                    MsgBoxStyle.Critical, itm.Text)
                Exit Sub
            End If
        End If

        ' `taxFormType` keeps the value 0 on the Case Else path, and the check after the `Select`
        ' treats 0 as "no form chosen".
        Dim taxFormType As IrsFormType
        Dim frm As DataList

        ' Matching is by exact text, so a menu caption that differs from the enum description
        ' falls through to Case Else and opens nothing.
        Select Case itm.Text
            Case EnumUtil.GetEnumDescription(IrsFormType.FormW2)
                If CurrMdiHostVm.AvailW2 Then
                    taxFormType = IrsFormType.FormW2
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.FormW2))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.FormW2c)
                If CurrMdiHostVm.AvailW2c Then
                    taxFormType = IrsFormType.FormW2c
                    formWd = 1100
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.FormW2c))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1098)
                If CurrMdiHostVm.Avail1098 Then
                    taxFormType = IrsFormType.Form1098
                    formWd = 1120
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1098))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1098_E)
                If CurrMdiHostVm.Avail1098E Then
                    taxFormType = IrsFormType.Form1098_E
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1098_E))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1098_T)
                If CurrMdiHostVm.Avail1098T Then
                    taxFormType = IrsFormType.Form1098_T
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1098_T))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_A)
                If CurrMdiHostVm.Avail1099A Then
                    taxFormType = IrsFormType.Form1099_A
                    formWd = 1120
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_A))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_B)
                If CurrMdiHostVm.Avail1099B Then
                    taxFormType = IrsFormType.Form1099_B
                    formWd = 1140
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_B))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_C)
                If CurrMdiHostVm.Avail1099C Then
                    taxFormType = IrsFormType.Form1099_C
                    formWd = 1110
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_C))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_Div)
                If CurrMdiHostVm.Avail1099Div Then
                    taxFormType = IrsFormType.Form1099_Div
                    formWd = 1120
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_Div))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_G)
                If CurrMdiHostVm.Avail1099G Then
                    taxFormType = IrsFormType.Form1099_G
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_G))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_Int)
                If CurrMdiHostVm.Avail1099Int Then
                    taxFormType = IrsFormType.Form1099_Int
                    formWd = 1180
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_Int))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_Misc)
                If CurrMdiHostVm.Avail1099Misc Then
                    taxFormType = IrsFormType.Form1099_Misc
                    formWd = 1180
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_Misc))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_Nec)
                If CurrMdiHostVm.Avail1099Nec Then
                    taxFormType = IrsFormType.Form1099_Nec
                    formWd = 1180
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_Nec))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_Patr)
                If CurrMdiHostVm.Avail1099Patr Then
                    taxFormType = IrsFormType.Form1099_Patr
                    formWd = 1100
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_Patr))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_R)
                If CurrMdiHostVm.Avail1099R Then
                    taxFormType = IrsFormType.Form1099_R
                    formWd = 1120
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_R))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_S)
                If CurrMdiHostVm.Avail1099S Then
                    taxFormType = IrsFormType.Form1099_S
                    formWd = 1120
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_S))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1099_GW2g)
                If CurrMdiHostVm.AvailW2g Then
                    taxFormType = IrsFormType.Form1099_GW2g
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1099_GW2g))
                    Exit Sub
                End If
            ' Form 5498 is the only known form that reports unavailability through
            ' `GoldeMasterMessage` instead of the `FormAvailable` message box.
            Case EnumUtil.GetEnumDescription(IrsFormType.Form5498)
                If CurrMdiHostVm.Avail5498 Then
                    taxFormType = IrsFormType.Form5498
                Else
                    CurrMdiHostVm.GoldeMasterMessage(EnumUtil.GetEnumDescription(IrsFormType.Form5498))
                    Exit Sub
                End If
            ' Each 1096 summary is gated by the availability flag of the form it summarizes: W-2
            ' by `AvailW2`, W-2c by `AvailW2c`, and 1099-MISC by `Avail1099Misc`.
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1096_Gw2)
                If CurrMdiHostVm.AvailW2 Then
                    taxFormType = IrsFormType.Form1096_Gw2
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1096_Gw2))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1096_Gw2c)
                If CurrMdiHostVm.AvailW2c Then
                    taxFormType = IrsFormType.Form1096_Gw2c
                    formWd = 1260
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1096_Gw2c))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1096_Misc)
                If CurrMdiHostVm.Avail1099Misc Then
                    taxFormType = IrsFormType.Form1096_Misc
                    formWd = 1220
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1096_Misc))
                    Exit Sub
                End If
            ' The 1096 summaries for 94B and 94C share `Avail9594B` and `Avail9594C` with forms
            ' 94B and 94C themselves, so one flag enables both menu entries.
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1096_94B)
                If CurrMdiHostVm.Avail9594B Then
                    taxFormType = IrsFormType.Form1096_94B
                    formWd = 1230
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1096_94B))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form1096_94C)
                If CurrMdiHostVm.Avail9594C Then
                    taxFormType = IrsFormType.Form1096_94C
                    formWd = 1220
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form1096_94C))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form94B)
                If CurrMdiHostVm.Avail9594B Then
                    taxFormType = IrsFormType.Form94B
                    formWd = 1100
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form94B))
                    Exit Sub
                End If
            Case EnumUtil.GetEnumDescription(IrsFormType.Form94C)
                If CurrMdiHostVm.Avail9594C Then
                    taxFormType = IrsFormType.Form94C
                    formWd = 1160
                Else
                    MsgBox(CurrMdiHostVm.FormAvailable, MsgBoxStyle.Information, EnumUtil.GetEnumDescription(IrsFormType.Form94C))
                    Exit Sub
                End If
            Case Else
                ' Unrecognized captions show `GoldeMasterMessage` with an empty argument and set
                ' the type to 0, so the block below is skipped.
                CurrMdiHostVm.GoldeMasterMessage(String.Empty)
                taxFormType = CType(0, IrsFormType)

        End Select

        ' Only a recognized and available form reaches this point with a nonzero type.
        If taxFormType <> CType(0, IrsFormType) Then
            '''''for Tutorial
            Dim tutorialOnScreenVm = New TutorialOnScreenVm()
            ' When `CheckTutorial` is true, the tutorial window opens on the fourth page of both
            ' its tab controls (index 3) before the data list is created.
            If tutorialOnScreenVm.CheckTutorial() Then
                Dim tutorialOnScreen = New TutorialOnScreen()
                tutorialOnScreen.Show()
                tutorialOnScreen.tabTutorial.SelectedIndex = 3
                tutorialOnScreen.TabACAguide.SelectedIndex = 3
            End If
            ' The shared `DtTax` table is emptied before the new `DataList` is built. The 100 ms
            ' sleep that follows blocks the UI thread.
            BaseIrsFormVm.DtTax.Clear()
            Threading.Thread.Sleep(100)


            frm = New DataList(CurrMdiHostVm, taxFormType)


            ' Setting `MdiParent` makes the list a child window inside this host, which is what
            ' the "datalist" name checks in the other handlers look for.
            frm.MdiParent = Me


            ' The ACA relabeling is decided by the window title containing "ACA", not by
            ' `SoftwareVersion` as in the rollover handler.
            If Me.Text.Contains("ACA") Then
                frm.Text = "Company and Employee Selection"
                frm.lblCompany.Text = "Company:"

                frm.gbxRecipients.Text = "Employees"
                frm.lblEmployees.Text = "Employees (forms not ready to file)"
                frm.lbReadyToFile.Text = "Employees (forms ready to file)"
            End If

            ' The size is applied before `Show`, for example Form1099_Int opens at 1180 by 675 and
            ' Form1096_Gw2c at 1260 by 675.
            frm.Width = formWd
            frm.Height = formHt

            frm.Show()
            ' These prompts run after the list is visible. `Contains` is case-sensitive, so the
            ' correction notice appears only for captions with an upper-case "W-2C". Because of
            ' `ElseIf`, a caption containing "1096" gets only the summary reminder.
            If itm.Text.Contains("1096") Then
                MsgBox(
                    "1.Select your Payer/Company from the list on the left." & vbCrLf &
                    "2.Choose the Tax Form for which you want to view the 1096 Summary from the boxes below.",
                    MsgBoxStyle.Information, "Reminder")
            ElseIf itm.Text.Contains("W-2C") Then
                ' The correction notice is modal and centered on its parent, so the user must
                ' close it before using the new list.
                Dim startForm = New CorrectionFormNotice(CurrMdiHostVm)
                startForm.StartPosition = FormStartPosition.CenterParent
                startForm.ShowDialog()

            End If

            ' `FlushMemory` runs only after a form was actually opened.
            MyMsg.FlushMemory()
        End If
    End Sub

#End Region

#Region "Menu"

    ''' <summary>
    ''' Instructions open only when no data list child is left after `CloseForms`. If one remains,
    ''' the handler exits without a message.
    ''' </summary>
    Private Sub mnuInstructions_Click(Sender As Object, e As EventArgs) Handles mnuInstructions.Click
        CloseForms()
        Dim gr As IEnumerable(Of Form) = (From child In MdiChildren
                Where child.Name.ToLower().Contains("datalist"))
        ' Any count above zero means a data list window is still open.
        If (From c In gr Select 1).Count() > 0 Then Exit Sub
        Dim startForm = New Instructions()
        startForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The tutorial window is reused when an instance is already open. Only a newly created one
    ''' also updates the preparer record.
    ''' </summary>
    Private Sub mnuTutorial_Click(Sender As Object, e As EventArgs) Handles mnuTutorial.Click
        CloseForms()
        Dim gr As IEnumerable(Of Form) = (From child In MdiChildren
                Where child.Name.ToLower().Contains("datalist"))
        If (From c In gr Select 1).Count() > 0 Then Exit Sub
        Dim startForm As Form
        ' `Application.OpenForms` covers every open form, not just MDI children, so a tutorial
        ' opened by the form-selection handler is found here too.
        startForm = Application.OpenForms.OfType(Of TutorialOnScreen)().FirstOrDefault()
        If Not startForm Is Nothing Then
            ' The form is loaded
            startForm.Show()
        Else
            'The form is not loaded.
            Dim startForm1 = New TutorialOnScreen()
            startForm1.Show()
            ' Opening the tutorial from the menu records in the `Preparer` table that tutorials
            ' have been used, through a literal SQL statement.
            CurrMdiHostVm.UpdateDetails("UPDATE Preparer SET hasTutorials = 'TRUE'")
        End If
    End Sub

    ''' <summary>
    ''' The Excel import follows the same close-then-check guard as the other menu dialogs.
    ''' </summary>
    Private Sub mnuImportCurrentYear_Click(Sender As Object, e As EventArgs) Handles mnuImportCurrentYear.Click

        CloseForms()
        Dim gr As IEnumerable(Of Form) = (From child In MdiChildren
                                          Where child.Name.ToLower().Contains("datalist"))
        If (From c In gr Select 1).Count() > 0 Then Exit Sub
        Dim currcount = CurrMdiHostVm.GetFilers()
        ' Data is loaded after the filer query. If the filer list is still empty, it is queried
        ' again so the import dialog sees current filers.
        CurrMdiHostVm.GetData()
        If CurrMdiHostVm.Filers.Count = 0 Then
            CurrMdiHostVm.GetFilers()
        End If
        ' The import dialog gets the shared view model and `Nothing` for its second argument, and
        ' it runs modally.
        Dim importForm = New ExcelImport(CurrMdiHostVm, Nothing)
        importForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' The payee error list is a modal dialog on the shared view model, guarded like the other menu
    ''' dialogs.
    ''' </summary>
    Private Sub mnuPayeeErr_Click(Sender As Object, e As EventArgs) Handles mnuPayeeErr.Click
        CloseForms()
        Dim gr As IEnumerable(Of Form) = (From child In MdiChildren
                                          Where child.Name.ToLower().Contains("datalist"))
        If (From c In gr Select 1).Count() > 0 Then Exit Sub
        Dim payeesErr As PayeesErr = New PayeesErr(CurrMdiHostVm)
        payeesErr.ShowDialog()

    End Sub

#End Region

    ''' <summary>
    ''' Unlike the other menu dialogs, rollover skips the data list check and opens right after
    ''' `CloseForms`.
    ''' </summary>
    Private Sub mnuImportLastYear_Click(sender As Object, e As EventArgs) Handles mnuImportLastYear.Click
        CloseForms()
        Dim rollOverForm As RollOverData = New RollOverData()
        ' In the ACA edition the two option labels are replaced with the view model's ACA wording
        ' before the dialog is shown.
        If CurrMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACA Then
            rollOverForm.optAllCompanies.Text = CurrMdiHostVm.AcaRollDataAllCompanies
            rollOverForm.optSingleCompany.Text = CurrMdiHostVm.AcaRollDataSingleCompany
        End If
        ' The rollover dialog is modal and receives no view model, so only its ACA labels come
        ' from `CurrMdiHostVm`.
        rollOverForm.ShowDialog()
    End Sub

End Class
