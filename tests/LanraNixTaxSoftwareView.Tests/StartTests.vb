Imports LanraNix.TaxSoftware.ViewModel

''' <summary>The start of the program and its end, through MdiHost as My.Application opens it.</summary>
Public Class StartTests

    Private Shared Function StartHost(watcher As DialogWatcher) As MdiHost
        ' The default instance, as My.Application opens it: MenuBuilder reaches the menus through it.
        Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
        host.Show()
        ' Lets the start-up work, with the dialogs it opens, run before the test looks at the
        ' form.
        UiThread.Pump(500)
        Return host
    End Function

    <Fact>
    Public Sub StartOnFreshDatabaseShowsEditionTitleAndMenus()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=3)
                         Using watcher As New DialogWatcher("Cancel", "OK", "No", "Continue")
                             Dim host = StartHost(watcher)
                             ' Edition 3 sets the title and shows the ACA menus while hiding the
                             ' non-employee form menu.
                             Assert.Equal("2023 ACA Software by LanraNix", host.Text)
                             Assert.True(host.acaMnu1095C.Available)
                             Assert.False(host.mnuNonEmpForm.Available)
                             Assert.True(host.FTECalculator.Available)
                             Assert.Equal(New MdiHostVm().AcaMenuDataText, host.mnuData.Text)
                             host.CurrMdiHostVm.BInitial = False
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub StartUpdatesAnOlderDatabaseToThisVersion()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=1)
                         Dim vm As New MdiHostVm()
                         ' Seeds an edition 1 database with old preparer links and a W-2 that
                         ' files in two states, so the update on start has data to change.
                         vm.UpdateDetails("UPDATE Preparer SET PartnerWebsite = 'legacy.filing.example', ErrorLink = 'legacy.filing.example/errors';
                             INSERT INTO IrsFormDataW2 (StateCode1, StateCode2, IsStateFiling1, IsStateFiling2) VALUES ('GA', 'DE', 1, 1);")
                         Using watcher As New DialogWatcher()
                             Dim host = StartHost(watcher)
                             Assert.Equal("2023 LaserLink Software by LanraNix", host.Text)
                             Assert.False(host.acaMnu1095C.Available)
                             Assert.True(host.mnuNonEmpForm.Available)
                             host.Dispose()
                         End Using
                         ' After start the stored version matches this assembly's version.
                         Assert.False(vm.IsDifferentVersion("v" & GetType(MdiHost).Assembly.GetName().Version.ToString()))
                         ' These row counts and the TopDomainList table are what the update leaves
                         ' behind.
                         Assert.Equal(28L, vm.GetValue("SELECT COUNT(*) FROM SoftwareProductKey;"))
                         Assert.Equal(32L, vm.GetValue("SELECT COUNT(*) FROM FilingDeadlines;"))
                         Assert.Equal(1L, vm.GetValue("SELECT COUNT(*) FROM sqlite_master WHERE name = 'TopDomainList';"))
                         ' The partner website is replaced and the error link emptied.
                         Assert.Equal({"portal.online.example", ""}, {vm.GetValue("SELECT PartnerWebsite FROM Preparer;"), vm.GetValue("SELECT ErrorLink FROM Preparer;")})
                         ' The first state's filing flag stays on, and the second one's is turned
                         ' off.
                         Assert.Equal({True, False}, {CBool(vm.GetValue("SELECT IsStateFiling1 FROM IrsFormDataW2;")), CBool(vm.GetValue("SELECT IsStateFiling2 FROM IrsFormDataW2;"))})
                     End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationIsRefusedAndTheCopyStaysUnregistered()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase()
                         Using watcher As New DialogWatcher("OK")
                             Dim seenRegistration = False
                             watcher.OnDialog = Sub(f)
                                                    Dim reg = TryCast(f, FrmRegistration)
                                                    If reg IsNot Nothing Then
                                                        seenRegistration = True
                                                        ' Enters a product key the test expects to be
                                                        ' refused.
                                                        reg.txtProductKey.Text = "1234 5678 LL23"
                                                        ' Clicking Register and closing are posted to run
                                                        ' after the handler returns, so the form is fully
                                                        ' shown first.
                                                        reg.BeginInvoke(Sub()
                                                                            reg.cmdRegister.PerformClick()
                                                                            reg.Close()
                                                                        End Sub)
                                                    Else
                                                        ' Every other dialog is closed as soon as it
                                                        ' appears.
                                                        f.BeginInvoke(New Action(AddressOf f.Close))
                                                    End If
                                                End Sub
                             Dim host = StartHost(watcher)
                             Assert.True(seenRegistration)
                             ' The form, then the refusal's message box over it.
                             Assert.Equal(2, watcher.Seen.Where(Function(s) s.StartsWith("Register Your Software")).Count())
                             host.Dispose()
                         End Using
                         ' CheckRegistration reports the string "False", and no product key is
                         ' stored.
                         Assert.Equal("False", New MdiHostVm().CheckRegistration())
                         Assert.Equal("", New BaseVm().GetValue("SELECT ProductKey FROM Preparer;"))
                     End Sub)
    End Sub

    <Fact>
    Public Sub ExitAnsweredNoCompactsTheDatabase()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase()
                         Dim vm As New BaseVm()
                         Using watcher As New DialogWatcher("Cancel", "OK", "Continue")
                             Dim host = StartHost(watcher)
                             ' Filling a table with one 100000-byte blob per lkupState row and
                             ' then dropping it leaves free pages in the file.
                             vm.UpdateDetails("CREATE TABLE Filler (x); INSERT INTO Filler SELECT zeroblob(100000) FROM lkupState; DROP TABLE Filler;")
                             Assert.True(CLng(vm.GetValue("PRAGMA freelist_count;")) > 0)
                             ' "No" answers the exit question, the path on which the database is
                             ' compacted.
                             watcher.Answers = {"No"}
                             host.mnuExit.PerformClick()
                             UiThread.Pump(500)
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Data Backup"))
                             Assert.True(host.IsDisposed OrElse Not host.Visible)
                         End Using
                         ' An empty freelist shows the free pages were reclaimed, as compacting
                         ' with VACUUM does.
                         Assert.Equal(0L, vm.GetValue("PRAGMA freelist_count;"))
                     End Sub)
    End Sub

End Class
