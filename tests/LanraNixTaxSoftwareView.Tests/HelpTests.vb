Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>The Help menu, the on-screen tutorial and the Benefits of E-file popup, through MdiHost.</summary>
Public Class HelpTests

    ''' <summary>
    ''' Takes the project's default MdiHost instance, shows it and pumps the UI thread for 500 ms so
    ''' that load-time work, such as opening the tutorial child, has run before the test looks.
    ''' After a test disposes the host, the next access to the default instance creates a new form,
    ''' so calling this again gives a fresh start.
    ''' </summary>
    Private Shared Function StartHost() As MdiHost
        Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
        host.Show()
        UiThread.Pump(500)
        Return host
    End Function

    ''' <summary>Opens a modal dialog from the menu item, hands it to read, then closes it (by its own button when given).</summary>
    Private Shared Sub ReadDialog(watcher As DialogWatcher, item As ToolStripMenuItem, read As Action(Of Form), Optional closeButton As Func(Of Form, Button) = Nothing)
        ' The handler is set before the click because ShowDialog blocks inside PerformClick, and
        ' the watcher callback is the test's only view of the open dialog. Closing is queued with
        ' BeginInvoke so it runs after read returns, inside the dialog's own modal loop, which
        ' lets PerformClick return.
        watcher.OnDialog = Sub(f)
                               read(f)
                               ' Given a close button, the dialog is closed through that button's
                               ' own click handler rather than a bare Close, so whatever the
                               ' handler does on closing also runs.
                               If closeButton Is Nothing Then f.BeginInvoke(New Action(AddressOf f.Close)) Else f.BeginInvoke(New Action(AddressOf closeButton(f).PerformClick))
                           End Sub
        item.PerformClick()
        ' Cleared so that a later dialog in the same test is not read and closed by this handler.
        watcher.OnDialog = Nothing
    End Sub

    <Fact>
    Public Sub TutorialPagesThroughAndItsChoiceIsReadBackAtTheNextStart()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=1, registered:=True)
                         ' With this flag set, StartHost opens the tutorial as an MDI child, and
                         ' Single fails if there are none or several.
                         Call New BaseVm().UpdateDetails("UPDATE Preparer SET hasTutorials = 1;")
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost()
                             Dim tutorial = host.MdiChildren.OfType(Of TutorialOnScreen)().Single()
                             ' Four Next clicks move from tab 0 to tab 4, the last tab, where Next
                             ' is hidden.
                             For i = 1 To 4
                                 tutorial.cmdNext.PerformClick()
                             Next
                             Assert.Equal(4, tutorial.tabTutorial.SelectedIndex)
                             Assert.False(tutorial.cmdNext.Visible)
                             tutorial.chkDoNotShow.Checked = True
                             tutorial.cmdClose.PerformClick()
                             Assert.True(tutorial.IsDisposed)
                             ' Disposing the host makes the next StartHost build a new window,
                             ' which must read the ticked box back from the database and skip the
                             ' tutorial.
                             host.Dispose()

                             host = StartHost()
                             Assert.Empty(host.MdiChildren.OfType(Of TutorialOnScreen)())
                             ' Opened from the menu, it shows the saved choice; unticked and closed, it shows at the start again.
                             host.mnuTutorial.PerformClick()
                             tutorial = host.MdiChildren.OfType(Of TutorialOnScreen)().Single()
                             Assert.True(tutorial.chkDoNotShow.Checked)
                             tutorial.chkDoNotShow.Checked = False
                             tutorial.cmdClose.PerformClick()
                             ' With the box unticked and the window closed, the view model reads
                             ' the flag back as showing the tutorial again.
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
                         Call New BaseVm().UpdateDetails("UPDATE Preparer SET hasTutorials = 1;")
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost()
                             Dim tutorial = host.MdiChildren.OfType(Of TutorialOnScreen)().Single()
                             Dim forms As New List(Of String)
                             Dim seenBefore = watcher.Seen.Count
                             ReadDialog(watcher, host.mnuDeadlines,
                                        Sub(f) forms.AddRange(DirectCast(f, DeadLines).grdDeadlines.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value))))
                             ' Lets the queued Close run before the asserts.
                             UiThread.Pump(300)
                             Assert.Equal({"1094-B", "1094-C", "1095-B", "1095-C"}, forms)
                             ' The menu closed the tutorial first, and nothing failed in doing so.
                             Assert.True(tutorial.IsDisposed)
                             ' Single over the new entries proves that exactly one dialog opened,
                             ' and that its text starts with the deadlines title.
                             Assert.StartsWith("Important Filing Deadlines", Assert.Single(watcher.Seen.Skip(seenBefore)))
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
                         ' Params pairs each name with the value that follows it, so @k gets the
                         ' key and @s gets the site.
                         Call New BaseVm().UpdateDetails("UPDATE Preparer SET ProductKey = @k, PartnerWebsite = @s;",
                                                    BaseVm.Params("@k", "1111 2222 TS23", "@s", "partner.filing.example"))
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost()
                             ' Captured in the closure because read runs inside the watcher
                             ' callback while the dialog is still open, and its labels are gone
                             ' once it closes.
                             Dim seen As String() = Nothing
                             ReadDialog(watcher, host.mnuAboutTaxSoftware,
                                        Sub(f)
                                            Dim about = DirectCast(f, AboutSoftware)
                                            seen = {about.Text, about.lblTitle.Text, about.lblTaxYear.Text, about.lblVersion.Text, about.lbProductKey.Text, about.lbPartnerSite.Text}
                                        End Sub, Function(f) DirectCast(f, AboutSoftware).cmdClose)
                             ' Lets the queued cmdClose click run, so the check on host.Enabled
                             ' sees the state after the dialog closed.
                             UiThread.Pump(300)
                             Assert.Equal({"About 2023 TaxRight Software by LanraNix", "2023 TaxRight Software by LanraNix", "2023", "23.1.0.0",
                                           "1111 2222 TS23", "partner.filing.example"}, seen)
                             ' Its OK gives the main window back.
                             Assert.True(host.Enabled)
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub HelpItemsOpenWhatTheyNameThroughTheDesktop()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=1, registered:=True)
                         ' stubs/bin/xdg-open (on the PATH under test.sh) records each address in stubs/opened.log.
                         Dim log = Path.Combine(TestHost.RepoRoot, "stubs", "opened.log")
                         ' Lines already in the log are counted, or 0 if there is no log yet, so
                         ' that only addresses opened by this test are compared.
                         Dim before = If(File.Exists(log), File.ReadAllLines(log).Length, 0)
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost()
                             host.mnuVideo.PerformClick()
                             host.mnuOnlineHelp.PerformClick()
                             host.mnuRequest.PerformClick()
                             ' The other three items hand their address straight to the desktop,
                             ' while Instructions is a modal dialog whose Display button opens the
                             ' PDF.
                             ReadDialog(watcher, host.mnuInstructions, Sub(f) DirectCast(f, Instructions).cmdDisplay.PerformClick())
                             Dim opened As String() = {}
                             ' Polls up to 50 times at 100 ms each, about five seconds, because
                             ' the launches are separate processes that append to the log later;
                             ' it stops once four lines are there.
                             For i = 1 To 50
                                 UiThread.Pump(100)
                                 opened = If(File.Exists(log), File.ReadAllLines(log).Skip(before).ToArray(), {})
                                 If opened.Length >= 4 Then Exit For
                             Next
                             Dim vm = host.CurrMdiHostVm
                             Dim pdf = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Instructions", "i1099msc.pdf")
                             ' Both sides are sorted because the order in which the launched
                             ' processes write their lines is not fixed.
                             Assert.Equal({vm.VideoFile, vm.SupportSite, vm.ExtensionRequest, pdf}.OrderBy(Function(x) x), opened.OrderBy(Function(x) x))
                             Assert.True(File.Exists(pdf))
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
                             ' The second click checks that a popup already open is not opened a
                             ' second time, since Single fails on two.
                             host.mnuBenefit.PerformClick()
                             ' Searched in Application.OpenForms rather than MdiChildren, because
                             ' the popup is looked for among all open forms.
                             Dim popup = Application.OpenForms.OfType(Of RollOverMsg)().Single()
                             Assert.Equal("Benefits of E-file", popup.Text)
                             Assert.True(popup.pnlEfileACAmsg.Visible)
                             Assert.False(popup.picEfileMsg.Visible)
                             ' OK must close the popup, so none is left open afterwards.
                             popup.cmdOK.PerformClick()
                             Assert.Empty(Application.OpenForms.OfType(Of RollOverMsg)())
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

End Class
