Imports System.Net.Sockets
Imports System.Reflection
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Updates through MdiHost as My.Application opens it: the update stand-in (a services.py of the
''' test's own, serving a temp folder) and the msiexec stand-in (logging into a temp folder). The
''' install prompt is answered Cancel, since its OK ends the process.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    ' test.sh's stand-in holds port 5081, so the settings point at this one's port while a test runs.
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "lanranix-tests", Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Each test gets a new instance of this class, so each test runs its own services process on
    ''' its own loopback port, apart from port 5081.
    ''' </summary>
    Private ReadOnly _port As Integer = FreePort()
    ''' <summary>
    ''' Started in the constructor and killed in Dispose, so no server outlives its test.
    ''' </summary>
    Private _services As Process
    ''' <summary>
    ''' Holds each setting's value from before the first change this instance made, so Dispose puts
    ''' back the original even when a test changes a setting again, as OfflineStartShowsNoConnection
    ''' does with InternetCheckUrl.
    ''' </summary>
    Private ReadOnly _saved As New Dictionary(Of String, String)

    Public Sub New()
        ' Folder "1" is where PutInstaller writes product 1's installers, and the server serves
        ' _folder through STUB_UPDATE_FOLDER.
        Directory.CreateDirectory(Path.Combine(_folder, "1"))
        ' Set on the test process itself, so the server started below inherits it and so does
        ' anything the program starts later. MsiexecCalls reads msiexec.log from this folder.
        Environment.SetEnvironmentVariable("STUB_LOG_FOLDER", _folder)
        ' UseShellExecute must be False for the EnvironmentVariables below to reach the child
        ' process.
        Dim info As New ProcessStartInfo("python3", $"""{Path.Combine(TestHost.RepoRoot, "stubs", "services.py")}"" {_port}") With {.UseShellExecute = False}
        info.EnvironmentVariables("STUB_UPDATE_FOLDER") = _folder
        _services = Process.Start(info)
        ' Waits up to 50 tries of 100 ms each (about 5 s) for the server to accept a connection.
        ' The first successful connect leaves the loop. If it never answers, the constructor still
        ' goes on, and the test fails later when it tries to connect.
        For i = 1 To 50
            Try
                Using c As New TcpClient("127.0.0.1", _port)
                    Exit For
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' Settings are changed only after the server listens, so the host's first update check
        ' finds it.
        SetSetting("UpdateServiceUrl", $"http://127.0.0.1:{_port}/update")
        SetSetting("InternetCheckUrl", $"http://127.0.0.1:{_port}/ping")
    End Sub

    ''' <summary>
    ''' Kills the server first, then restores every setting saved in _saved, and clears the log
    ''' folder variable so later tests don't inherit it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _services.Kill()
        _services.Dispose()
        For Each kv In _saved
            SetSetting(kv.Key, kv.Value)
        Next
        Environment.SetEnvironmentVariable("STUB_LOG_FOLDER", Nothing)
    End Sub

    ''' <summary>
    ''' Passes the change on to TestHost.SetSetting. Only the first old value per key is kept, so a
    ''' later change cannot overwrite the original.
    ''' </summary>
    Private Sub SetSetting(key As String, value As String)
        Dim old = TestHost.SetSetting(key, value)
        If Not _saved.ContainsKey(key) Then _saved(key) = old
    End Sub

    ''' <summary>
    ''' Binding port 0 lets the operating system pick a free loopback port, which is read back and
    ''' released. It is free at that moment. OfflineStartShowsNoConnection also uses one as a port
    ''' where nothing listens.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>Puts an installer on the stand-in for product 1 (LaserLink); md5 Nothing = its true MD5.</summary>
    Private Function PutInstaller(version As String, Optional md5 As String = Nothing) As String
        ' The installer body is only this short text. Its MD5 is computed over exactly these
        ' bytes.
        Dim body = Text.Encoding.UTF8.GetBytes("installer " & version)
        If md5 Is Nothing Then
            ' Lower-case hex with the dashes removed, 32 characters, as it appears in the file
            ' name.
            md5 = BitConverter.ToString(Security.Cryptography.MD5.Create().ComputeHash(body)).Replace("-", "").ToLower()
        End If
        ' The name carries the version and an MD5. InstallerWithWrongMd5IsRefused depends on a
        ' mismatch between that MD5 and the body.
        Dim name = $"LaserLink_v{version}_{md5}.msi"
        File.WriteAllBytes(Path.Combine(_folder, "1", name), body)
        Return name
    End Function

    ''' <summary>
    ''' The view assembly's version, the same one TestHost.UpdateDatabase brings the database to.
    ''' </summary>
    Private Shared ReadOnly Property Current As Version
        Get
            Return GetType(MdiHost).Assembly.GetName().Version
        End Get
    End Property

    Private Shared ReadOnly Property Newer As String
        Get
            Return New Version(Current.Major + 1, 0, 0, 0).ToString()
        End Get
    End Property

    ''' <summary>
    ''' With newDatabase, starts as a first start would: a fresh database brought to this build's
    ''' version. Without it, the previous database is reused, as a second start of the program
    ''' would. The 500 ms pump lets the startup checks and their dialogs run, and the watcher
    ''' answers those dialogs.
    ''' </summary>
    Private Shared Function StartHost(Optional newDatabase As Boolean = True) As MdiHost
        If newDatabase Then
            TestHost.NewDatabase()
            TestHost.UpdateDatabase()
        End If
        ' VB's My.Forms default instance; once a host is disposed, the next read gives a new
        ' MdiHost, so each StartHost shows a fresh window.
        Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
        host.Show()
        UiThread.Pump(500)
        Return host
    End Function

    Private Function MsiexecCalls() As String()
        ' No log file means msiexec was never called, giving an empty list.
        Dim log = Path.Combine(_folder, "msiexec.log")
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    Private Shared Function Offers(watcher As DialogWatcher) As Integer
        ' Seen entries are "title: label texts", so this counts dialogs whose title begins with
        ' the offer's title.
        Return watcher.Seen.Where(Function(s) s.StartsWith("New version found")).Count()
    End Function

    <Fact>
    Public Sub NewerInstallerAtStartIsDownloadedCheckedAndOffered()
        Dim name = PutInstaller(Newer)
        UiThread.Run(Sub()
                         ' Cancel comes first in the answers, so the install prompt is declined
                         ' and the process keeps running.
                         Using watcher As New DialogWatcher("Cancel", "OK", "Continue")
                             Dim host = StartHost()
                             Assert.Equal(1, Offers(watcher))
                             Dim downloaded = Path.Combine(BaseVm.UpdateFolderPath, name)
                             ' The downloaded file must equal the served bytes exactly.
                             Assert.Equal(File.ReadAllBytes(Path.Combine(_folder, "1", name)), File.ReadAllBytes(downloaded))
                             Assert.Equal(MdiHost.UpdaterStatus.Downloaded, host.CheckUpdater())
                             host.Dispose()
                         End Using
                     End Sub)
        ' The three old products' uninstalls went to the stand-in; the install was declined.
        Assert.Equal(3, MsiexecCalls().Where(Function(c) c.StartsWith("/x {") AndAlso c.EndsWith("} /q")).Count())
        ' No install call, because Cancel was pressed.
        Assert.DoesNotContain(MsiexecCalls(), Function(c) c.StartsWith("/i"))
    End Sub

    <Fact>
    Public Sub InstallerWaitingFromTheLastStartIsOfferedAgainAndCheckForUpdatesSaysNothing()
        PutInstaller(Newer)
        UiThread.Run(Sub()
                         Using watcher As New DialogWatcher("Cancel", "OK", "Continue")
                             ' The first start downloads the installer; disposing the host leaves
                             ' the file in the update folder.
                             StartHost().Dispose()
                             ' Single also proves that exactly one file was downloaded.
                             Dim downloaded = Directory.GetFiles(BaseVm.UpdateFolderPath).Single()
                             ' The write time taken here shows whether the second start downloads
                             ' again.
                             Dim written = File.GetLastWriteTimeUtc(downloaded)
                             Dim host = StartHost(newDatabase:=False)
                             ' Seen isn't cleared between the two starts, so 2 means one offer at
                             ' each start.
                             Assert.Equal(2, Offers(watcher))
                             Assert.Equal(written, File.GetLastWriteTimeUtc(downloaded))
                             ' Only what the menu click brings up is checked below.
                             watcher.Seen.Clear()
                             host.mnuUpdate.PerformClick()
                             UiThread.Pump(500)
                             ' Exactly one dialog appears, titled "New version found" with no
                             ' label text. The waiting installer is offered again and no other
                             ' message appears.
                             Assert.Equal({"New version found: "}, watcher.Seen)
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub InstallerWithWrongMd5IsRefused()
        ' A 32-character MD5 part that differs from the body's real hash.
        Dim name = PutInstaller(Newer, New String("0"c, 32))
        UiThread.Run(Sub()
                         Using watcher As New DialogWatcher("Cancel", "OK", "Continue")
                             Dim host = StartHost()
                             ' A download that fails the check is never offered.
                             Assert.Equal(0, Offers(watcher))
                             ' The status stays Downloading, not Downloaded, because the checked
                             ' file was refused.
                             Assert.Equal(MdiHost.UpdaterStatus.Downloading, host.CheckUpdater())
                             ' The next start's check deletes it.
                             Assert.Null(host.CheckUpdaterOnStart())
                             ' The refused installer is gone from the update folder after that
                             ' check.
                             Assert.False(File.Exists(Path.Combine(BaseVm.UpdateFolderPath, name)))
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub NoNewerVersionShowsNothingUntilTheDailyTimerFindsOne()
        ' Served but not newer than this build, so no offer and no download are expected.
        PutInstaller(Current.ToString())
        UiThread.Run(Sub()
                         Using watcher As New DialogWatcher("Cancel", "OK", "Continue")
                             Dim host = StartHost()
                             ' The database isn't registered, so the registration prompt is the
                             ' only dialog allowed.
                             Assert.DoesNotContain(watcher.Seen, Function(s) Not s.StartsWith("Register Your Software"))
                             Assert.False(Application.OpenForms.OfType(Of Downloading).Any())
                             Assert.Empty(Directory.GetFiles(BaseVm.UpdateFolderPath))
                             ' A newer installer appears only after startup, so only the timer can
                             ' find it.
                             PutInstaller(Newer)
                             ' One tick, as the daily one: the interval goes back to a day after it.
                             AddHandler host.Timer.Tick, Sub() host.Timer.Interval = 24 * 60 * 60 * 1000
                             ' The added handler runs on that first tick, so the 3 s pump below
                             ' gets one check, not thirty.
                             host.Timer.Interval = 100
                             UiThread.Pump(3000)
                             Assert.Equal(1, Offers(watcher))
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesSaysLatestWhenNoneIsNewer()
        ' No installer is placed in folder "1", so nothing is newer.
        UiThread.Run(Sub()
                         Using watcher As New DialogWatcher("Cancel", "OK", "Continue")
                             Dim host = StartHost()
                             ' Drops the startup dialogs so only the menu's answer is checked.
                             watcher.Seen.Clear()
                             host.mnuUpdate.PerformClick()
                             UiThread.Pump(500)
                             ' The "This is the latest version" box carries the window title.
                             Assert.Equal({host.Text & ": "}, watcher.Seen)
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub OfflineStartShowsNoConnection()
        ' A newer installer is there, so any offer or download would mean the connection check was
        ' passed over.
        PutInstaller(Newer)
        ' A port just freed by FreePort, so the connection check can't connect.
        SetSetting("InternetCheckUrl", $"http://127.0.0.1:{FreePort()}/ping")
        UiThread.Run(Sub()
                         Using watcher As New DialogWatcher("Cancel", "OK", "Continue")
                             Dim seenNoConnection = False
                             ' Replaces button answering: every dialog is closed and the handler
                             ' only notes whether a NoConnection form appeared.
                             watcher.OnDialog = Sub(f)
                                                    seenNoConnection = seenNoConnection OrElse TypeOf f Is NoConnection
                                                    f.BeginInvoke(New Action(AddressOf f.Close))
                                                End Sub
                             Dim host = StartHost()
                             Assert.True(seenNoConnection)
                             Assert.Equal(0, Offers(watcher))
                             Assert.Empty(Directory.GetFiles(BaseVm.UpdateFolderPath))
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub AboutKeyUpdateIsRefusedAndNoKeyIsMade()
        UiThread.Run(Sub()
                         Using watcher As New DialogWatcher("Cancel", "OK", "Continue")
                             Dim host = StartHost()
                             Dim vm As New BaseVm()
                             ' The key before the attempt, compared at the end.
                             Dim before = vm.GetValue("SELECT ProductKey FROM Preparer;")
                             watcher.OnDialog = Sub(f)
                                                    If TypeOf f Is AboutSoftware Then
                                                        ' A right-click on the logo opens the key update.
                                                        Dim logo = CType(f, AboutSoftware).PicLogo
                                                        ' OnMouseUp is protected on Control, so it is called
                                                        ' by reflection with a right-button event at (5, 5)
                                                        ' on the logo. It is posted so it runs after the
                                                        ' About form has shown.
                                                        f.BeginInvoke(Sub() GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).
                                                                          Invoke(logo, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)}))
                                                    ElseIf TypeOf f Is UpgradeVersion Then
                                                        Dim upg = CType(f, UpgradeVersion)
                                                        ' This key must be refused.
                                                        upg.txtKey.Text = "1234 5678 XL23"
                                                        ' Posted so the click runs from the form's own
                                                        ' message loop. The message box the click opens gets
                                                        ' its own modal loop, where later ticks reach the
                                                        ' Else branch.
                                                        upg.BeginInvoke(Sub()
                                                                            upg.cmdUpgrade.PerformClick()
                                                                            upg.Close()
                                                                        End Sub)
                                                    Else
                                                        f.BeginInvoke(New Action(AddressOf f.Close))
                                                    End If
                                                End Sub
                             ' The menu opens the About form modally, and the click returns once
                             ' the whole chain of dialogs has closed.
                             host.mnuAboutTaxSoftware.PerformClick()
                             UiThread.Pump(500)
                             ' The form, then the refusal's message box over it.
                             Assert.Equal(2, watcher.Seen.Where(Function(s) s.StartsWith(New AboutThisSoftwareVm(Nothing).KeyUpdate)).Count())
                             ' Refusal leaves ProductKey as it was; a refused key writes nothing.
                             Assert.Equal(before, vm.GetValue("SELECT ProductKey FROM Preparer;"))
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

End Class
