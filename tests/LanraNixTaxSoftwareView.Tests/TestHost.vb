Imports System.Configuration
Imports System.Data.SQLite
Imports System.Net.Sockets
Imports System.Reflection
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' What the tests share: a fresh database from the shipped schema in a folder of its own, the
''' stand-in services of stubs/, and a watcher that answers the program's modal dialogs.
''' </summary>
Public Module TestHost

    Public ReadOnly RepoRoot As String = FindRepoRoot()

    Private Function FindRepoRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "README.md"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    ''' <summary>A new database from the shipped schema; edition 1 LaserLink, 2 TaxRight, 3 ACA.</summary>
    Public Function NewDatabase(Optional edition As Integer = 1, Optional registered As Boolean = False) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "lanranix-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Dim schema = File.ReadAllText(Path.Combine(RepoRoot, "LanraNixTaxSoftwareView", "Database", "TaxSoftware.sql"))
        Dim vm As New BaseVm()
        vm.UpdateDetails(schema)
        vm.UpdateDetails("UPDATE Setting SET SoftwareId = @e; UPDATE Preparer SET IsRegistered = @r, hasTutorials = 0;",
                         BaseVm.Params("@e", edition, "@r", registered))
        Return Path.Combine(folder, "TaxSoftware.db")
    End Function

    ''' <summary>Brings the database to this build's version, as the first start does.</summary>
    Public Sub UpdateDatabase()
        Dim vm As New MdiHostVm()
        vm.UpdateDatabaseBeforeLaunch("v" & GetType(MdiHost).Assembly.GetName().Version.ToString())
        vm.GetApplicationSettings()
    End Sub

    ''' <summary>Sets a setting in Mono's cached configuration, from which each read of a setting is made; returns the old value.</summary>
    Public Function SetSetting(key As String, value As String) As String
        Dim system = GetType(ConfigurationManager).GetField("configSystem", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim settings = CType(system.GetType().GetProperty("Configuration", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(system), Configuration).AppSettings.Settings
        SetSetting = settings(key).Value
        settings(key).Value = value
    End Function

    Private _services As Process

    ''' <summary>Starts stubs/services.py on port 5081 unless something already listens there.</summary>
    Public Sub EnsureServices()
        If IsListening(5081) Then Return
        _services = Process.Start(New ProcessStartInfo("python3", $"""{Path.Combine(RepoRoot, "stubs", "services.py")}"" 5081") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        For i = 1 To 50
            If IsListening(5081) Then Return
            Threading.Thread.Sleep(100)
        Next
    End Sub

    Private Function IsListening(port As Integer) As Boolean
        Try
            Using c As New TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

End Module

''' <summary>
''' Answers every modal dialog that opens while it lives: it records the dialog's title and text
''' and presses the first of its buttons whose text is in Answers (else closes it).
''' </summary>
Public Class DialogWatcher
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Public Property Answers As String() = {"OK", "No", "Cancel", "Continue", "Close"}
    Public Property OnDialog As Action(Of Form)
    Private WithEvents _timer As New Timer With {.Interval = 150}

    Public Sub New(ParamArray answers As String())
        If answers.Length > 0 Then Me.Answers = answers
        _timer.Start()
    End Sub

    Private ReadOnly _answered As New HashSet(Of Form)

    Private Sub Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not _answered.Contains(x)).ToList()
            _answered.Add(f)
            Seen.Add(f.Text & ": " & String.Join(" ", AllControls(f).OfType(Of Label)().Select(Function(l) l.Text)))
            If OnDialog IsNot Nothing Then
                OnDialog.Invoke(f)
                Continue For
            End If
            Dim button = Answers.Select(Function(a) AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Visible AndAlso b.Text.Replace("&", "") = a)).FirstOrDefault(Function(b) b IsNot Nothing)
            ' Posted, so a dialog that the press opens runs its own loop outside this tick.
            If button IsNot Nothing Then f.BeginInvoke(New Action(AddressOf button.PerformClick)) Else f.BeginInvoke(New Action(AddressOf f.Close))
        Next
    End Sub

    Public Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub

End Class

''' <summary>
''' Runs test bodies on one long-lived STA thread, as the program runs on its one UI thread (the
''' main window's single-instance mutex belongs to the thread that took it).
''' </summary>
Public Module UiThread

    Private ReadOnly _work As New Collections.Concurrent.BlockingCollection(Of Action)
    Private _thread As Threading.Thread

    Public Sub Run(body As Action)
        If _thread Is Nothing Then
            _thread = New Threading.Thread(Sub()
                                               For Each a In _work.GetConsumingEnumerable()
                                                   a()
                                               Next
                                           End Sub) With {.IsBackground = True}
            _thread.SetApartmentState(Threading.ApartmentState.STA)
            _thread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            _work.Add(Sub()
                          Try
                              body()
                          Catch ex As Exception
                              failure = ex
                          Finally
                              done.Set()
                          End Try
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets the message loop run for a while, so timers and shown forms do their work.</summary>
    Public Sub Pump(milliseconds As Integer)
        Dim until = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

End Module
