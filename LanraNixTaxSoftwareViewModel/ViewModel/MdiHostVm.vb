Imports System.Net

Namespace ViewModel

    ''' <summary>
    ''' The main window's view model: the edition, the database's version and registration, which
    ''' forms and services this edition offers, and the texts and addresses its menus use.
    ''' </summary>
    Partial Public Class MdiHostVm
        Inherits BaseVm

        Public Shared Property Bupdate As Boolean

        Public Property BInitial As Boolean
        Public Property BExit As Boolean
        Public Property BTutorial As Boolean
        Public Property TaxSoftware As String = String.Empty
        Public Property DefaultPrinter As String = String.Empty
        ''' <summary>
        ''' Stays LaserLink until GetApplicationSettings reads a non-null SoftwareId.
        ''' IsFormAvailable compares against its integer value, so the availability flags follow
        ''' whatever edition is set here.
        ''' </summary>
        Public Property SoftwareVersion As ApplicationPermissionEnum = ApplicationPermissionEnum.LaserLink
        Public Property Filers As New BindingList(Of FilerVm)

#Region "Edition and forms"

        ''' <summary>
        ''' Reads the Setting row: the edition and the window title. Returns the title, or "" when
        ''' there is no setting.
        ''' </summary>
        Public Function GetApplicationSettings() As String
            ' Only SoftwareId of the lowest-Id Setting row is read. The title is composed below
            ' rather than read from the table.
            Dim dt = GetDetails("SELECT SoftwareId FROM Setting ORDER BY Id LIMIT 1;")
            ' With no row or a null SoftwareId, the edition, title and availability flags keep
            ' their previous values and the caller gets an empty string.
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return String.Empty
            ' The integer is cast without checking that the enum defines it. An unknown ID still
            ' becomes the edition and matches whatever FilingDeadlines rows contain that number.
            SoftwareVersion = CType(CInt(dt.Rows(0)(0)), ApplicationPermissionEnum)
            SoftwareTitle = $"{SoftwareTaxYear} {EnumUtil.GetEnumDescription(SoftwareVersion)} Software by LanraNix"
            ' Runs after SoftwareVersion is set because every flag is computed from it. This costs
            ' one FilingDeadlines query per flag.
            SetAvailability()
            Return SoftwareTitle
        End Function

        ''' <summary>
        ''' These flags stay False until SetAvailability runs from GetApplicationSettings or
        ''' UpdateDatabaseBeforeLaunch.
        ''' </summary>
        Public Property AvailW2 As Boolean
        Public Property AvailW2c As Boolean
        Public Property Avail1098 As Boolean
        Public Property Avail1098E As Boolean
        Public Property Avail1098T As Boolean
        Public Property Avail1099A As Boolean
        Public Property Avail1099B As Boolean
        Public Property Avail1099C As Boolean
        Public Property Avail1099Div As Boolean
        Public Property Avail1099G As Boolean
        Public Property Avail1099Int As Boolean
        Public Property Avail1099Misc As Boolean
        Public Property Avail1099Nec As Boolean
        Public Property Avail1099Patr As Boolean
        Public Property Avail1099R As Boolean
        Public Property Avail1099S As Boolean
        Public Property AvailW2g As Boolean
        Public Property Avail5498 As Boolean
        Public Property Avail9594B As Boolean
        Public Property Avail9594C As Boolean

        ''' <summary>The forms whose entry screen this program holds.</summary>
        Public Shared ReadOnly FormsWithScreen As String() = {"W-2", "W-3", "1096", "1098", "1098-T", "1099-B", "1099-DIV", "1099-G",
            "1099-INT", "1099-MISC", "1099-NEC", "1099-PATR", "1099-R", "W-2G", "5498", "1094-C"}

        ''' <summary>
        ''' A form is available when its FilingDeadlines row names this edition and this program
        ''' holds its entry screen.
        ''' </summary>
        Public Function IsFormAvailable(formName As String) As Boolean
            ' The match is exact and case-sensitive. Names not in FormsWithScreen, such as W-2C,
            ' 1098-E or 1094-B, return False without querying the database.
            If Not FormsWithScreen.Contains(formName) Then Return False
            Dim editions = GetValue("SELECT SoftwareVersion FROM FilingDeadlines WHERE FormType = @f;", Params("@f", formName))
            ' The edition's number is looked for as a substring of the stored text. With
            ' SoftwareVersion 2 and a stored "1,2", the result is True. A missing row gives
            ' Nothing and therefore False.
            Return editions IsNot Nothing AndAlso CStr(editions).Contains(CInt(SoftwareVersion).ToString())
        End Function

        Private Sub SetAvailability()
            AvailW2 = IsFormAvailable("W-2")
            AvailW2c = IsFormAvailable("W-2C")
            Avail1098 = IsFormAvailable("1098")
            Avail1098E = IsFormAvailable("1098-E")
            Avail1098T = IsFormAvailable("1098-T")
            Avail1099A = IsFormAvailable("1099-A")
            Avail1099B = IsFormAvailable("1099-B")
            Avail1099C = IsFormAvailable("1099-C")
            Avail1099Div = IsFormAvailable("1099-DIV")
            Avail1099G = IsFormAvailable("1099-G")
            Avail1099Int = IsFormAvailable("1099-INT")
            Avail1099Misc = IsFormAvailable("1099-MISC")
            Avail1099Nec = IsFormAvailable("1099-NEC")
            Avail1099Patr = IsFormAvailable("1099-PATR")
            Avail1099R = IsFormAvailable("1099-R")
            Avail1099S = IsFormAvailable("1099-S")
            AvailW2g = IsFormAvailable("W-2G")
            Avail5498 = IsFormAvailable("5498")
            Avail9594B = IsFormAvailable("1094-B")
            Avail9594C = IsFormAvailable("1094-C")
        End Sub

        ''' <summary>
        ''' Built at each read, so it reflects the title from the latest GetApplicationSettings
        ''' call.
        ''' </summary>
        Public ReadOnly Property FormAvailable As String
            Get
                Return "This form is not available in " & SoftwareTitle & "."
            End Get
        End Property

        ''' <summary>
        ''' An empty formName gets a generic text; otherwise the form and the current title are
        ''' named. The title is also the box caption, and the call blocks until the user closes the
        ''' box.
        ''' </summary>
        Public Sub GoldeMasterMessage(formName As String)
            MsgBox(If(formName = String.Empty, "This form is not available in this version.",
                      $"Form {formName} is not available in {SoftwareTitle}."), MsgBoxStyle.Information, SoftwareTitle)
        End Sub

        ''' <summary>
        ''' Fixed at True here. PrintAvailable only matters when this flag is False, which this
        ''' class never sets.
        ''' </summary>
        Public ReadOnly Property IsPrintingAvailable As Boolean = True
        Public ReadOnly Property PrintAvailable As String = "Printing is not available in this version."

#End Region

#Region "Database version and registration"

        ''' <summary>
        ''' Success of the query is the test. Only an SQLiteException, such as one for a missing
        ''' column, turns into False; any other exception propagates.
        ''' </summary>
        Public Function IsExistedVersion() As Boolean
            Try
                GetDetails(QueryBuilder.IsExistedVersion())
                Return True
            Catch ex As SQLiteException
                Return False
            End Try
        End Function

        Public Sub CreateTitleVersionInSetting()
            UpdateDetails(QueryBuilder.CreateTitleVersionInSetting())
        End Sub

        ''' <summary>
        ''' A null or missing stored version converts to an empty string, so it counts as different
        ''' from any non-empty version.
        ''' </summary>
        Public Function IsDifferentVersion(version As String) As Boolean
            Return Convert.ToString(GetValue(QueryBuilder.GetTitleVersion())) <> version
        End Function

        Public Sub UpdateTitleVersion(version As String)
            ' There is no WHERE clause, so every Setting row receives the version.
            UpdateDetails("UPDATE Setting SET TitleVersion = @v;", Params("@v", version))
        End Sub

        ''' <summary>
        ''' Same probe as IsExistedVersion, for any query: True when it runs, False on an
        ''' SQLiteException.
        ''' </summary>
        Private Function Probe(sql As String) As Boolean
            Try
                GetDetails(sql)
                Return True
            Catch ex As SQLiteException
                Return False
            End Try
        End Function

        ''' <summary>Brings the database up to this version with QueryBuilder's scripts.</summary>
        Public Sub UpdateDatabaseBeforeLaunch(version As String)
            ' Structural scripts are guarded by probes so they run only when needed. If any
            ' UpdateDetails call throws, the later steps and the version stamp are skipped,
            ' leaving the stored version unchanged.
            If Not Probe("SELECT IsAvailableQA FROM SoftwareProductKey;") Then UpdateDetails(QueryBuilder.AddQaColumn())
            UpdateDetails(QueryBuilder.InsertNewProductKeys())
            If Not Probe(QueryBuilder.IsExistedOptionToEfile()) Then UpdateDetails(QueryBuilder.CreateOptionToEfilePreparer())
            UpdateDetails(QueryBuilder.UpdateEfile4Biz())
            ' Unlike the neighbouring probes, this one runs its script when the query succeeds,
            ' that is, when the deadline check raises no SQLite error.
            If Probe(QueryBuilder.CheckDeadlineTable()) Then UpdateDetails(QueryBuilder.FillUpDeadLines())
            If Not Probe(QueryBuilder.ChecktopDomainTable()) Then UpdateDetails(QueryBuilder.CreateTopDomainListTable())
            ' The view scripts run on every call, with no probe.
            For Each script In {QueryBuilder.CreateView1098(), QueryBuilder.ModifyView1098Totals(), QueryBuilder.CreateView1098T(),
                                QueryBuilder.CreateView1099B(), QueryBuilder.CreateView1099C(), QueryBuilder.CreateView1099Div(),
                                QueryBuilder.CreateView1099G(), QueryBuilder.CreateView1099Int(), QueryBuilder.CreateView1099Misc()}
                UpdateDetails(script)
            Next
            ' Stamped only after every earlier step has completed.
            UpdateTitleVersion(version)
            ' Recomputed because FillUpDeadLines may have changed the FilingDeadlines rows the
            ' flags are read from.
            SetAvailability()
        End Sub

        ''' <summary>"None" when the database file is missing, else whether the copy is registered.</summary>
        Public Function CheckRegistration() As String
            ' Checked first so the query below never runs against a missing file.
            If Not File.Exists(DatabasePath) Then Return "None"
            Dim registered = GetValue("SELECT IsRegistered FROM Preparer ORDER BY Id LIMIT 1;")
            ' Only the text "True" counts. A Boolean True converts to "True", while a stored 1 or
            ' a missing row gives "False".
            Return If(registered IsNot Nothing AndAlso Convert.ToString(registered) = "True", "True", "False")
        End Function

        Public Sub BackupDatabasePriorUpdate()
            Dim folder = EnsureFolder(Path.Combine(DataFolder, "Backup"))
            ' The copy takes the database's file stem plus a 14-digit yyyyMMddHHmmss stamp.
            ' Overwrite is on, so of two backups made in the same second only the second survives.
            File.Copy(DatabasePath, Path.Combine(folder, $"{Path.GetFileNameWithoutExtension(DatabasePath)}_{Now:yyyyMMddHHmmss}.db"), True)
        End Sub

        Public Sub CompactDb()
            ' VACUUM rebuilds the whole SQLite file to reclaim free pages. SQLite refuses it
            ' inside an open transaction.
            UpdateDetails("VACUUM;")
        End Sub

        ''' <summary>Where next year's program finds this year's data for its rollover import.</summary>
        Public Shared Function DataPathFile(taxYear As Integer) As String
            ' Shared so RolloverDataVm can call it with SoftwareTaxYear - 1. A program for tax
            ' year N writes DataPathN.txt, and the program for year N+1 reads that same file in
            ' the user's application-data folder.
            Return Path.Combine(EnsureFolder(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "LanraNix")),
                                $"DataPath{taxYear}.txt")
        End Function

        Public Sub SaveDataPathLocation()
            ' Overwrites any earlier pointer, so the database of the most recent call is the one
            ' next year's import finds.
            File.WriteAllText(DataPathFile(SoftwareTaxYear), DatabasePath)
        End Sub

        Public Sub CleanUpTempFolder()
            Try
                Dim temp = EnsureFolder(Path.Combine(AppFolder, "Temp"))
                ' An IOException or UnauthorizedAccessException, such as one for a file still
                ' open, ends the cleanup silently at that file, leaving it and any later files in
                ' place.
                For Each f In Directory.GetFiles(temp)
                    File.Delete(f)
                Next
                For Each f In Directory.GetFiles(UserTempPath, EfileSpreadsheet)
                    File.Delete(f)
                Next
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
        End Sub

#End Region

#Region "Internet, updates and e-file"

        Public ReadOnly Property CheckInternetConnection As Boolean
            Get
                ' A missing setting means checking is on. Any value other than exactly "True"
                ' turns it off.
                Return Setting("CheckInternetConnection", "True") = "True"
            End Get
        End Property

        ''' <summary>A real request to the address the settings name for the internet check.</summary>
        Public Function IsInternetConnected() As Boolean
            Try
                ' Any HTTP reply, even an error status, proves connectivity, because the
                ' WebException then carries a Response. Timeouts after 3 seconds and
                ' name-resolution failures carry none and give False, as does a malformed address.
                ' Other exceptions propagate.
                Dim request = WebRequest.Create(Setting("InternetCheckUrl"))
                request.Timeout = 3000
                Using response = request.GetResponse()
                    Return True
                End Using
            Catch ex As WebException
                Return ex.Response IsNot Nothing
            Catch ex As UriFormatException
                Return False
            End Try
        End Function

        Public Function IsQAUpdateSite() As Boolean
            Return Setting("IsQAUpdateSite", "False") = "True"
        End Function

        ''' <summary>
        ''' Each QA product ID is its production ID plus 10: 1 to 11, 2 to 12, 3 to 13.
        ''' </summary>
        Public ReadOnly Property ProductIdLaserlink As Integer = 1
        Public ReadOnly Property ProductIdTR As Integer = 2
        Public ReadOnly Property ProductIdAca As Integer = 3
        Public ReadOnly Property ProductIdQaLaserlink As Integer = 11
        Public ReadOnly Property ProductIdQaTR As Integer = 12
        Public ReadOnly Property ProductIdQaAca As Integer = 13
        Public ReadOnly Property NoInternetButton As String = "Continue"
        Public ReadOnly Property InternetConnection As String = "Your computer is not connected to the Internet. Please connect and try again."

        Public ReadOnly Property IsEfileAvailable As Boolean = True
        Public ReadOnly Property IsAcaEfileAvailable As Boolean = True

        Public ReadOnly Property EfileAvailable As String = "E-filing is not available in this version."
        Public ReadOnly Property EfileAcaAvailable As String = "E-filing of ACA forms is not available in this version."

        ''' <summary>E-filing for a tax year runs from November 1 of that year to October 31 of the next.</summary>
        Public ReadOnly Property EfileSeasonStart As Date
            Get
                Return New Date(SoftwareTaxYear, 11, 1)
            End Get
        End Property

        Public ReadOnly Property EfileSeasonEnd As Date
            Get
                Return New Date(SoftwareTaxYear + 1, 10, 31)
            End Get
        End Property

        ''' <summary>The date the season is judged on; tests may set it.</summary>
        Public Shared Property Clock As Func(Of Date) = Function() Date.Today

        Public ReadOnly Property IsEfileSeasonEnding As Boolean
            Get
                ' Clock returns Date.Today, a midnight value, so whole days are compared. Both
                ' boundary days count as inside the season, and only days before the start or
                ' after the end make this True.
                Return Clock.Invoke() < EfileSeasonStart OrElse Clock.Invoke() > EfileSeasonEnd
            End Get
        End Property

        Public ReadOnly Property EfileSeasonMessage As String
            Get
                ' MMMM prints the month name of the current culture.
                Return $"E-Filing for {SoftwareTaxYear} tax forms begins {EfileSeasonStart:MMMM d, yyyy} and ends {EfileSeasonEnd:MMMM d, yyyy}."
            End Get
        End Property

        Public Sub EfileSeasonDuration()
            MsgBox(EfileSeasonMessage, MsgBoxStyle.Information, SoftwareTitle)
        End Sub

        Public ReadOnly Property EfileInfoPath As String
            Get
                Return Path.Combine(EfileFolderPath, "efileinfo.dat")
            End Get
        End Property

        Public ReadOnly Property LoginToExport As String = "Log in to export your payers and recipients"
        Public ReadOnly Property EfileHelpTopic As String = "efile.htm"
        ''' <summary>
        ''' Auto-property initializers call Setting once, when the instance is built. The value is
        ''' then kept for the life of this instance.
        ''' </summary>
        Public ReadOnly Property DevQaSite As String = Setting("DevQaSite")
        Public ReadOnly Property BaseUrl_QaDev As String = Setting("BaseUrl_QaDev")
        Public ReadOnly Property BaseUrlQaProd As String = Setting("BaseUrlQaProd")
        Public ReadOnly Property BaseUrlProd As String = Setting("BaseUrlProd")
        Public ReadOnly Property IsWebServiceExist As Boolean = Setting("RegistrationServiceUrl") <> String.Empty

#End Region

#Region "Texts and links"

        ''' <summary>
        ''' In WinForms menu text a single &amp; marks the access key and &amp;&amp; shows a literal
        ''' ampersand.
        ''' </summary>
        Public ReadOnly Property AcaMenuDataText As String = "&Companies && Employees"
        Public ReadOnly Property AcaReportTitle As String = "Company/Employee Report"
        Public ReadOnly Property AcaReportCompanyList As String = "Company/Employee List"
        Public ReadOnly Property AcaRollDataAllCompanies As String = "All Companies"
        Public ReadOnly Property AcaRollDataSingleCompany As String = "Single Company"
        Public ReadOnly Property ReportSummary As String = "Summary Report"
        Public ReadOnly Property ReportMaster As String = "Master Database Report"
        Public ReadOnly Property ReportPayerList As String = "Payer/Recipient List"
        Public ReadOnly Property ReportTotals As String = "Totals Report"
        Public ReadOnly Property BenefitPopup As String = "Benefits of E-file"
        Public ReadOnly Property Helpfile As String = "LaserLink.chm"
        Public ReadOnly Property HelpfileTR As String = "TaxRight.chm"
        Public ReadOnly Property HelpFileAca As String = "ACA.chm"
        Public ReadOnly Property QuickHelp As String = "QuickHelp.pdf"
        ''' <summary>
        ''' Each link appends a path to the SupportSite setting, which is read once at construction.
        ''' </summary>
        Public ReadOnly Property VideoFile As String = Setting("SupportSite") & "/videos/how-to"
        Public ReadOnly Property VideoFileAca As String = Setting("SupportSite") & "/videos/how-to-aca"
        Public ReadOnly Property ExtensionRequest As String = Setting("SupportSite") & "/extension-request"
        Public ReadOnly Property SupportSite As String = Setting("SupportSite")
        Public ReadOnly Property CorrectionOnEfile As String = Setting("SupportSite") & "/corrections-on-efile"

#End Region

    End Class

End Namespace
