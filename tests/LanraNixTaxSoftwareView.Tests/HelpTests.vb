Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>The Help menu, the on-screen tutorial and the Benefits of E-file popup, through MdiHost.</summary>
Public Class HelpTests

    Private Shared Function StartHost() As MdiHost
        Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
        host.Show()
        UiThread.Pump(500)
        Return host
    End Function

    ''' <summary>Opens a modal dialog from the menu item and hands it to read before it is closed.</summary>
    Private Shared Sub ReadDialog(watcher As DialogWatcher, item As ToolStripMenuItem, read As Action(Of Form))
        watcher.OnDialog = Sub(f)
                               read(f)
                               f.BeginInvoke(New Action(AddressOf f.Close))
                           End Sub
        item.PerformClick()
        watcher.OnDialog = Nothing
    End Sub

    <Fact>
    Public Sub TutorialPagesThroughAndItsChoiceIsReadBackAtTheNextStart()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=1, registered:=True)
                         Call New BaseVm().UpdateDetails("UPDATE Preparer SET hasTutorials = 1;")
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost()
                             Dim tutorial = host.MdiChildren.OfType(Of TutorialOnScreen)().Single()
                             For i = 1 To 4
                                 tutorial.cmdNext.PerformClick()
                             Next
                             Assert.Equal(4, tutorial.tabTutorial.SelectedIndex)
                             Assert.False(tutorial.cmdNext.Visible)
                             tutorial.chkDoNotShow.Checked = True
                             tutorial.cmdClose.PerformClick()
                             Assert.True(tutorial.IsDisposed)
                             host.Dispose()

                             host = StartHost()
                             Assert.Empty(host.MdiChildren.OfType(Of TutorialOnScreen)())
                             ' Opened from the menu, it shows the saved choice; unticked and closed, it shows at the start again.
                             host.mnuTutorial.PerformClick()
                             tutorial = host.MdiChildren.OfType(Of TutorialOnScreen)().Single()
                             Assert.True(tutorial.chkDoNotShow.Checked)
                             tutorial.chkDoNotShow.Checked = False
                             tutorial.cmdClose.PerformClick()
                             Assert.True(New TutorialOnScreenVm().CheckTutorial())
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub DeadlinesListTheFormsOfTheEdition()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=3, registered:=True)
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost()
                             Dim forms As New List(Of String)
                             ReadDialog(watcher, host.mnuDeadlines,
                                        Sub(f) forms.AddRange(DirectCast(f, DeadLines).grdDeadlines.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value))))
                             Assert.Equal({"1094-B", "1094-C", "1095-B", "1095-C"}, forms)
                             host.Dispose()
                         End Using
                         ' '12' rows belong to LaserLink and TaxRight, '1' rows to LaserLink alone.
                         Dim taxRight = New MdiHostVm With {.SoftwareVersion = ApplicationPermissionEnum.TaxRight}.GetFilingDeadlines()
                         Dim names = taxRight.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Form"))).ToList()
                         Assert.Equal(13, names.Count)
                         Assert.Contains("W-2", names)
                         Assert.DoesNotContain("1098-E", names)
                         Assert.Equal(32, New MdiHostVm With {.SoftwareVersion = ApplicationPermissionEnum.LaserLink}.GetFilingDeadlines().Rows.Count)
                     End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductKeyOfARegisteredCopy()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=2, registered:=True)
                         Call New BaseVm().UpdateDetails("UPDATE Preparer SET ProductKey = @k, PartnerWebsite = @s;",
                                                    BaseVm.Params("@k", "1111 2222 TS23", "@s", "partner.filing.example"))
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost()
                             Dim seen As String() = Nothing
                             ReadDialog(watcher, host.mnuAboutTaxSoftware,
                                        Sub(f)
                                            Dim about = DirectCast(f, AboutSoftware)
                                            seen = {about.Text, about.lblTitle.Text, about.lblTaxYear.Text, about.lblVersion.Text, about.lbProductKey.Text, about.lbPartnerSite.Text}
                                        End Sub)
                             Assert.Equal({"About 2023 TaxRight Software by LanraNix", "2023 TaxRight Software by LanraNix", "2023", "23.1.0.0",
                                           "1111 2222 TS23", "partner.filing.example"}, seen)
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub BenefitsOfEfileShowsTheEditionsMessageOnce()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=3, registered:=True)
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost()
                             host.mnuBenefit.PerformClick()
                             host.mnuBenefit.PerformClick()
                             Dim popup = Application.OpenForms.OfType(Of RollOverMsg)().Single()
                             Assert.Equal("Benefits of E-file", popup.Text)
                             Assert.True(popup.pnlEfileACAmsg.Visible)
                             Assert.False(popup.picEfileMsg.Visible)
                             popup.cmdOK.PerformClick()
                             Assert.Empty(Application.OpenForms.OfType(Of RollOverMsg)())
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

End Class
