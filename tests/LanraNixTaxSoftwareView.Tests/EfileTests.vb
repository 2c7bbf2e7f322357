Imports System.Net
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' The E-File menu against the e-file stand-in of stubs/services.py, on a registered database
''' with a product key, in the e-file season (MdiHostVm.Clock) unless a test says otherwise.
''' </summary>
Public Class EfileTests
    Implements IDisposable

    ''' <summary>
    ''' Product key that Setup writes to the Preparer row and sends with every create-account,
    ''' verify and log-in call; GetEFile1Site turns it into the partner site used for those calls.
    ''' </summary>
    Private Const ProductKey As String = "2836 7429 TEST"
    Private Const Password As String = "Secret-123"
    ''' <summary>
    ''' A new address for each test instance, so the Store checks that look for it (present or
    ''' absent) only match the account made by this test.
    ''' </summary>
    Private ReadOnly _email As String = $"preparer{Guid.NewGuid():N}@example.com"
    ''' <summary>
    ''' Setup installs this date as MdiHostVm.Clock so the E-File menus behave as in season whatever
    ''' the real date; Dispose puts Date.Today back.
    ''' </summary>
    Private Shared ReadOnly InSeason As Date = #2/1/2024#

    ''' <summary>
    ''' The order matters: services first, then a fresh registered edition-1 database brought up to
    ''' date, then the Preparer row edited. accountOnSite:=False leaves IsUsed at 0 and creates
    ''' nothing on the site, which is the state in which the E-File Account menu starts enabled.
    ''' </summary>
    Private Function Setup(Optional accountOnSite As Boolean = True, Optional productKey As String = ProductKey) As MdiHostVm
        TestHost.EnsureServices()
        TestHost.NewDatabase(edition:=1, registered:=True)
        TestHost.UpdateDatabase()
        Dim vm As New MdiHostVm()
        ' IsUsed mirrors whether the site account exists. IsEfilePopUp = 1 keeps the EfileMsg
        ' pop-up from opening at start; the season test shows that a 0 makes it open and that
        ' closing it writes 1 back.
        vm.UpdateDetails("UPDATE Preparer SET ProductKey = @k, PreparerEmail = @e, IsUsed = @u, IsEfilePopUp = 1;",
                         BaseVm.Params("@k", productKey, "@e", _email, "@u", If(accountOnSite, 1, 0)))
        ' An info file left by an earlier test is removed. The unregistered-copy test asserts it
        ' is still absent at the end, and the create-account test reads the account back with
        ' RetrieveEfileAccount.
        If File.Exists(vm.EfileInfoPath) Then File.Delete(vm.EfileInfoPath)
        If accountOnSite Then
            ' Uses the same email, password and key that the log-in steps use later, so those
            ' steps find a matching account.
            WebApiCall.CreateAccount(vm.BaseUrlQaProd, New Dictionary(Of String, String) From {
                {"email", _email}, {"password", Password}, {"productKey", productKey}})
        End If
        ' Set last so that everything after Setup, host start included, sees the in-season date.
        MdiHostVm.Clock = Function() InSeason
        Return vm
    End Function

    ''' <summary>
    ''' My.Forms hands out the default MdiHost; after Finish disposes it, the next access yields a
    ''' new instance, which lets one test start the host twice. The 300 ms pump lets Load and any
    ''' dialogs it raises run before assertions.
    ''' </summary>
    Private Shared Function StartHost() As MdiHost
        Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
        host.Show()
        UiThread.Pump(300)
        Return host
    End Function

    ''' <summary>LoginIn ends its dialog after a log in; it is disposed here, before the host.</summary>
    Private _logIn As LoginIn

    ''' <summary>
    ''' xUnit builds a new instance per test and calls this afterwards. The clock is shared state,
    ''' and tests run one at a time (see AssemblyInfo), so resetting it here keeps other tests on
    ''' the real date.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        MdiHostVm.Clock = Function() Date.Today
    End Sub

    Private Sub Finish(host As MdiHost)
        _logIn?.Dispose()
        ' BInitial is set before disposal; the 1099-INT tests set it to False at the same point.
        host.CurrMdiHostVm.BInitial = True
        host.Dispose()
    End Sub

    ''' <summary>Presses the first button of the dialog whose text is one of answers, later.</summary>
    Private Shared Sub Press(f As Form, ParamArray answers As String())
        ' Answers are tried in the given order, so the first answer that has a visible button
        ' wins, not the first button on the form; "&" is stripped so a caption like "&Yes" matches
        ' "Yes". Example: Press(f, "Yes", "OK") on a box with OK and Yes presses Yes.
        Dim button = answers.Select(Function(a) DialogWatcher.AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Visible AndAlso b.Text.Replace("&", "") = a)).FirstOrDefault(Function(b) b IsNot Nothing)
        ' Posted with BeginInvoke so the click runs once the dialog is processing messages; when
        ' no button matches, the dialog is closed instead of being left open.
        If button IsNot Nothing Then f.BeginInvoke(New Action(AddressOf button.PerformClick)) Else f.BeginInvoke(New Action(AddressOf f.Close))
    End Sub

    ''' <summary>A payer with two recipients and their 1099-INTs (two finished), then a log in as LoginIn makes it.</summary>
    Private Sub AddPayerAndLogIn(vm As MdiHostVm)
        ' Entity 1 is the payer, and entities 2 and 3 are its recipients. Recipient 2 has one
        ' finished form and one unfinished form (99, IsFinished 0), so only two forms are ready to
        ' file. Tax IDs are stored encrypted, as the program does; the e-file test later finds
        ' them in plain text in the store.
        vm.UpdateDetails("INSERT INTO BusinessEntity (Id, EntityName1, TaxId) VALUES (1, 'First Bank', @p), (2, 'Ann Able', @a), (3, 'Bob Baker', @b);" &
                         "INSERT INTO Filer (Id, FilerEntityId) VALUES (1, 1);" &
                         "INSERT INTO Recipient (Id, RecipientEntityId, FilerId) VALUES (1, 2, 1), (2, 3, 1);" &
                         "INSERT INTO IrsFormData1099Int (RecipientId, FilerId, InterestIncome, IsFinished) VALUES (1, 1, 120.5, 1), (2, 1, 80, 1), (2, 1, 99, 0);",
                         BaseVm.Params("@p", DataEncryption.Encrypt("12-3456789"), "@a", DataEncryption.Encrypt("111-22-3333"), "@b", DataEncryption.Encrypt("222-33-4444")))
        ' The same calls LoginIn makes: verify the account, get a token, then log in. The log in
        ' also fills WebApiCall.SessionToken, and the asserts stop the test at the first step that
        ' fails.
        Dim site = vm.GetEFile1Site(ProductKey)
        Assert.Equal("ValidUser", WebApiCall.VerifyUserAccount(vm.BaseUrlQaProd, site, _email, ProductKey))
        Dim token = WebApiCall.GetToken(New AuthorizationRequest With {.ClientId = "id", .Secret = "secret"}, vm.BaseUrlQaProd, site)
        Assert.Equal("Success", WebApiCall.Login(vm.BaseUrlQaProd, site, token, _email, Password, ProductKey))
    End Sub

    ''' <summary>
    ''' Returns everything the e-file service holds as raw text; tests only search it for emails and
    ''' tax IDs.
    ''' </summary>
    Private Shared Function Store() As String
        Using client As New WebClient()
            Return client.DownloadString("http://127.0.0.1:5081/efile/store")
        End Using
    End Function

    ''' <summary>
    ''' Fills only the wizard's first step. Confirm equals password, so the step passes.
    ''' </summary>
    Private Sub FillDetails(wizard As CreateAcount)
        With wizard.CreateAccountStep11
            .txtEmail.Text = _email
            .txtPassword.Text = Password
            .txtConfirm.Text = Password
            .txtFirstName.Text = "Pat"
            .txtLastName.Text = "Preparer"
        End With
    End Sub

    <Fact>
    Public Sub CreateAccountFromTheMenuRecordsItAndSwitchesTheMenus()
        UiThread.Run(Sub()
                         ' No site account and IsUsed 0, so the host starts with E-File Account
                         ' enabled and Electronic Filing disabled.
                         Dim vm = Setup(accountOnSite:=False)
                         Using watcher As New DialogWatcher()
                             ' Any dialog other than the wizard is answered OK. The wizard is
                             ' filled, and two Next clicks are posted: the first reaches the step
                             ' that echoes the email, and the second creates the account.
                             watcher.OnDialog = Sub(f)
                                                    Dim wizard = TryCast(f, CreateAcount)
                                                    If wizard Is Nothing Then Press(f, "OK") : Return
                                                    FillDetails(wizard)
                                                    ' Posted so the clicks run after the wizard is up,
                                                    ' inside its own message loop.
                                                    wizard.BeginInvoke(Sub()
                                                                           wizard.btnNext.PerformClick()
                                                                           Assert.Equal(_email, wizard.CreateAccountStep31.lbEmail.Text)
                                                                           wizard.btnNext.PerformClick()
                                                                       End Sub)
                                                End Sub
                             Dim host = StartHost()
                             Assert.True(host.mnuEfileAccount.Enabled)
                             Assert.False(host.mnuElectronicFiling.Enabled)
                             host.mnuEfileAccount.PerformClick()
                             ' Gives the posted wizard steps and the follow-up OK messages time to
                             ' finish.
                             UiThread.Pump(300)
                             ' The new account shows up in three places (the site's store,
                             ' Preparer.IsUsed and the local account record), and the two menus
                             ' swap their enabled state.
                             Assert.Contains(_email, Store())
                             Assert.Equal("True", vm.GetValue("SELECT IsUsed FROM Preparer;").ToString())
                             Assert.Contains(_email, vm.RetrieveEfileAccount())
                             Assert.False(host.mnuEfileAccount.Enabled)
                             Assert.True(host.mnuElectronicFiling.Enabled)
                             Finish(host)
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub AnUnregisteredCopyHasNoProductKeyAndTheSiteRefusesIt()
        UiThread.Run(Sub()
                         ' An empty product key stands for an unregistered copy.
                         Dim vm = Setup(accountOnSite:=False, productKey:="")
                         ' The service is asked directly first, so the refusal is shown to come
                         ' from the site before the wizard tries the same.
                         Assert.Equal("InactivePartnerProductKey", WebApiCall.VerifyUserAccount(vm.BaseUrlProd, "https://", _email, ""))
                         ' Built and shown directly rather than from the menu, so CreateResult can
                         ' be read afterwards.
                         Dim wizard As New CreateAcount(vm)
                         FillDetails(wizard)
                         ' OK answers the error message, whose caption starts with "E-file".
                         Using watcher As New DialogWatcher("OK")
                             wizard.Show()
                             wizard.btnNext.PerformClick()
                             wizard.btnNext.PerformClick()
                             Assert.Equal("InactivePartnerProductKey", wizard.CreateResult)
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith("E-file"))
                         End Using
                         ' A refused account leaves nothing on the site and writes no info file.
                         Assert.DoesNotContain(_email, Store())
                         Assert.False(File.Exists(vm.EfileInfoPath))
                         ' Disposed by hand because no host owns it.
                         wizard.Dispose()
                     End Sub)
    End Sub

    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndAcceptsTheRightOne()
        UiThread.Run(Sub()
                         Setup()
                         Dim errorText = ""
                         Using watcher As New DialogWatcher()
                             watcher.OnDialog = Sub(f)
                                                    ' Electronic Filing opens LoginIn. The test keeps it
                                                    ' in _logIn so Finish disposes it, tries a wrong
                                                    ' password, records the error text, then logs in
                                                    ' with the right one.
                                                    If TypeOf f IsNot LoginIn Then Press(f, "OK") : Return
                                                    _logIn = CType(f, LoginIn)
                                                    _logIn.txtEmail.Text = _email
                                                    _logIn.txtPassword.Text = "wrong-password"
                                                    _logIn.BeginInvoke(Sub()
                                                                           _logIn.btLogIn.PerformClick()
                                                                           ' The refusal is written into the form's txtError
                                                                           ' box rather than shown in a dialog, so it can be
                                                                           ' read straight after the click.
                                                                           errorText = _logIn.txtError.Text
                                                                           _logIn.txtPassword.Text = Password
                                                                           _logIn.btLogIn.PerformClick()
                                                                       End Sub)
                                                End Sub
                             Dim host = StartHost()
                             host.mnuElectronicFiling.PerformClick()
                             UiThread.Pump(500)
                             Assert.StartsWith("Error:", errorText)
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith("E-file Log In"))
                             ' A successful log in opens both EfileForms and EFileOnScreen as MDI
                             ' children and leaves every form, host included, enabled; f.Text
                             ' names the form in a failure message.
                             Assert.Contains(host.MdiChildren, Function(f) TypeOf f Is EfileForms)
                             Assert.Contains(host.MdiChildren, Function(f) TypeOf f Is EFileOnScreen)
                             Assert.All(host.MdiChildren.Append(host), Sub(f) Assert.True(f.Enabled, f.Text))
                             ' SessionToken is shared static state, filled by the log in.
                             Assert.NotEqual("", WebApiCall.SessionToken)
                             Finish(host)
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub LoginSaysWhyWhenTheServiceCannotBeReached()
        UiThread.Run(Sub()
                         Setup()
                         ' SetSetting returns the old value so it can be restored; the new address
                         ' has no service listening on it.
                         Dim address = TestHost.SetSetting("BaseUrlQaProd", "http://127.0.0.1:9/efile/qa-api")
                         Using watcher As New DialogWatcher()
                             watcher.OnDialog = Sub(f)
                                                    If TypeOf f IsNot LoginIn Then Press(f, "OK") : Return
                                                    _logIn = CType(f, LoginIn)
                                                    _logIn.txtEmail.Text = _email
                                                    _logIn.txtPassword.Text = Password
                                                    _logIn.BeginInvoke(Sub()
                                                                           _logIn.btLogIn.PerformClick()
                                                                           ' The form is closed after the click so the host is
                                                                           ' not left waiting on it.
                                                                           _logIn.Close()
                                                                       End Sub)
                                                End Sub
                             Dim host = StartHost()
                             ' Restored before the click, yet the error still appears, so the host
                             ' has already read the unreachable address by the time it started.
                             ' Restoring it here keeps later tests on the working address.
                             TestHost.SetSetting("BaseUrlQaProd", address)
                             host.mnuElectronicFiling.PerformClick()
                             UiThread.Pump(500)
                             ' An unreachable service is reported in a dialog captioned "E-filing
                             ' Error", not in txtError.
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith("E-filing Error"))
                             Finish(host)
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub LandingPageGivesThePageAddressOnTheStandInForTheSession()
        UiThread.Run(Sub()
                         Dim vm = Setup()
                         Dim site = vm.GetEFile1Site(ProductKey)
                         Assert.Equal("https://qa.filing.example", site)
                         ' As LoginIn logs in before it opens the page (Process.Start) for Check Status.
                         Dim token = WebApiCall.GetToken(New AuthorizationRequest With {.ClientId = "id", .Secret = "secret"}, vm.BaseUrlQaProd, site)
                         ' Fills WebApiCall.SessionToken, which the landing-page call below takes
                         ' as its session.
                         WebApiCall.Login(vm.BaseUrlQaProd, site, token, _email, Password, ProductKey)
                         Dim page = WebApiCall.LandingPage(site, token, "filings/filed", WebApiCall.SessionToken)
                         ' The page address puts the site's host name and the requested path under
                         ' the service's site route, with the session as a query value.
                         Assert.Equal($"http://127.0.0.1:5081/efile/site/qa.filing.example/filings/filed?session={WebApiCall.SessionToken}", page)
                         Using client As New WebClient()
                             Assert.Contains("filings/filed", client.DownloadString(page))
                         End Using
                         ' A refreshed session replaces the old one, which the site no longer knows.
                         Dim old = WebApiCall.SessionToken
                         ' A refresh with an empty request body still yields a new, non-empty
                         ' session.
                         Assert.NotEqual("", WebApiCall.RefreshToken(New WebApiCall.TokenRequestBody, vm.BaseUrlQaProd, site))
                         ' LandingPage contacts the site rather than only building an address, so
                         ' a session the site dropped makes it throw WebException.
                         Assert.Throws(Of WebException)(Function() WebApiCall.LandingPage(site, token, "dashboard", old))
                     End Sub)
    End Sub

    <Fact>
    Public Sub EfilingTwoFormsOfAPayerMarksThemEfiledAndTheSiteHoldsThem()
        UiThread.Run(Sub()
                         Dim vm = Setup()
                         AddPayerAndLogIn(vm)
                         Dim site = vm.GetEFile1Site(ProductKey)
                         ' Yes answers the confirmation and OK answers the completion message.
                         Using watcher As New DialogWatcher("Yes", "OK")
                             Dim host = StartHost()
                             ' Opened directly with the host's view model, bypassing LoginIn.
                             ' PartnerSite and BaseUrl are set on the type because the log in
                             ' would normally set them.
                             Dim efile As New EfileForms(host.CurrMdiHostVm, host) With {.MdiParent = host}
                             EfileForms.PartnerSite = site
                             EfileForms.BaseUrl = vm.BaseUrlQaProd
                             efile.Show()
                             efile.SinglePayer.Checked = True
                             efile.cboForm.SelectedItem = "1099-INT"
                             ' Two items: the unfinished third form adds none.
                             Assert.Equal(2, efile.RecipientsToEfile.Items.Count)
                             efile.btnSelectNoEfile.PerformClick()
                             efile.btnEfile.PerformClick()
                             ' A longer pump, because the upload and both dialogs must finish.
                             UiThread.Pump(1000)
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith("E-file Complete"))
                             Assert.True(host.Enabled)
                             Assert.Equal(0, efile.RecipientsToEfile.Items.Count)
                             Assert.Equal(2, efile.RecipientsEfiled.Items.Count)
                             ' Exactly the two finished forms get both flags. The count comes back
                             ' as a Long, hence 2L.
                             Assert.Equal(2L, vm.GetValue("SELECT COUNT(*) FROM IrsFormData1099Int WHERE IsEfiled = 1 AND IsEFile = 1;"))
                             Dim held = Store()
                             ' The service keeps the upload under the account's email, with the
                             ' recipients' tax IDs decrypted.
                             Assert.Contains($"""account"": ""{_email}""", held)
                             Assert.Contains("111-22-3333", held)
                             Assert.Contains("222-33-4444", held)
                             ' Reset puts the selected forms back on the list to e-file.
                             efile.btnSelectEfiled.PerformClick()
                             efile.btnReset.PerformClick()
                             UiThread.Pump(300)
                             ' After Reset no form of the table is marked e-filed any more.
                             Assert.Equal(0L, vm.GetValue("SELECT COUNT(*) FROM IrsFormData1099Int WHERE IsEfiled = 1;"))
                             Assert.Equal(2, efile.RecipientsToEfile.Items.Count)
                             Finish(host)
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub ExportingARecipientOfAPayerSendsItAndMovesItToTheExportedList()
        UiThread.Run(Sub()
                         Dim vm = Setup()
                         AddPayerAndLogIn(vm)
                         Using watcher As New DialogWatcher("OK")
                             Dim host = StartHost()
                             ' As LoginIn opens it for Export Payers & Recipients.
                             Dim export As New EfileForms(host.CurrMdiHostVm, host) With {.MdiParent = host, .Text = "Export Payers & Recipients to E-file Site"}
                             export.Show()
                             export.SinglePayer.Checked = True
                             Assert.Equal(2, export.RecipientsToEfile.Items.Count)
                             ' Only the first item (Ann Able) is selected. As a result one item
                             ' moves, one EfileExport row is written, and her tax ID reaches the
                             ' store.
                             export.RecipientsToEfile.SetSelected(0, True)
                             export.btnEfile.PerformClick()
                             UiThread.Pump(500)
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Export Complete"))
                             Assert.Equal(1, export.RecipientsEfiled.Items.Count)
                             Assert.Equal(1L, vm.GetValue("SELECT COUNT(*) FROM EfileExport;"))
                             Assert.Contains("111-22-3333", Store())
                             Finish(host)
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub EfileIsRefusedOutsideTheSeasonAndTheEfileMessageShowsOnceInIt()
        UiThread.Run(Sub()
                         Dim vm = Setup()
                         ' With the in-season clock the season is not ending; one day before the
                         ' start or after the end counts as outside it.
                         Assert.False(vm.IsEfileSeasonEnding)
                         MdiHostVm.Clock = Function() vm.EfileSeasonStart.AddDays(-1)
                         Assert.True(vm.IsEfileSeasonEnding)
                         MdiHostVm.Clock = Function() vm.EfileSeasonEnd.AddDays(1)
                         Assert.True(vm.IsEfileSeasonEnding)
                         ' The host is started on the real date, and the assertions below expect
                         ' that date to fall outside the season.
                         MdiHostVm.Clock = Function() Date.Today
                         Using watcher As New DialogWatcher("OK")
                             Dim host = StartHost()
                             Assert.False(host.mnuElectronicFiling.Enabled)
                             ' Outside the season the E-file Site menu only shows a message
                             ' captioned with the software title, and opens neither LoginIn nor
                             ' the EfileMsg pop-up.
                             host.mnuEfileSite.PerformClick()
                             UiThread.Pump(300)
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith(BaseVm.SoftwareTitle))
                             Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is LoginIn OrElse TypeOf f Is EfileMsg)
                             Finish(host)
                             ' A 0 makes the next start in season show the pop-up once; closing it
                             ' stores 1 again, as the final assert shows.
                             vm.UpdateDetails("UPDATE Preparer SET IsEfilePopUp = 0;")
                             MdiHostVm.Clock = Function() InSeason
                             host = StartHost()
                             ' Single also asserts that exactly one pop-up opened.
                             Dim popUp = Application.OpenForms.OfType(Of EfileMsg)().Single()
                             popUp.Close()
                             Assert.Equal("True", vm.GetValue("SELECT IsEfilePopUp FROM Preparer;").ToString())
                             Finish(host)
                         End Using
                     End Sub)
    End Sub

End Class
