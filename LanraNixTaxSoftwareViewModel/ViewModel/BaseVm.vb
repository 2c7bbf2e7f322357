Namespace ViewModel

    ''' <summary>
    ''' What every view model shares: the edition's title and tax year, the program's folders and
    ''' the database, reached through the connection string TaxSoftwareConnection.
    ''' </summary>
    Public Class BaseVm

        Public Shared Property SoftwareTitle As String = String.Empty
        Public Shared Property SoftwareTaxYear As Integer = 2023
        ''' <summary>True after a rollover import, so the form screens reload the payers.</summary>
        Public Shared Property BRollover As Boolean

        Public Shared ReadOnly Property AppFolder As String
            Get
                Return AppDomain.CurrentDomain.BaseDirectory
            End Get
        End Property

        Public Shared ReadOnly Property UpdateFolderPath As String
            Get
                ' Reading this property creates the Updates folder beside the database file if it
                ' is missing, so a caller can write into the path at once. EfileFolderPath does
                ' the same for Efile.
                Return EnsureFolder(Path.Combine(DataFolder, "Updates"))
            End Get
        End Property

        Public Shared ReadOnly Property UserTempPath As String
            Get
                Return Path.GetTempPath()
            End Get
        End Property

        Public Shared ReadOnly Property EfileSpreadsheet As String
            Get
                ' This is a search pattern, not a path. It matches any name that starts with
                ' EfileExport and has an extension starting with .xls, so both .xls and .xlsx
                ' files are found.
                Return "EfileExport*.xls*"
            End Get
        End Property

        Public Shared ReadOnly Property EfileFolderPath As String
            Get
                Return EnsureFolder(Path.Combine(DataFolder, "Efile"))
            End Get
        End Property

        ''' <summary>The folder of the database file named by the connection string.</summary>
        Public Shared ReadOnly Property DataFolder As String
            Get
                ' Each read follows the chain ConnStr, then DatabasePath, then this folder, so the
                ' folder paths come from the configuration file every time they are read.
                Return Path.GetDirectoryName(DatabasePath)
            End Get
        End Property

        Public Shared ReadOnly Property ConnStr As String
            Get
                ' If the TaxSoftwareConnection entry is missing, the lookup yields Nothing and
                ' ToString throws. Every database call and folder property then fails with it.
                Return ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            End Get
        End Property

        Public Shared ReadOnly Property DatabasePath As String
            Get
                Return DbUtils.GetDataSource(ConnStr)
            End Get
        End Property

        ''' <summary>
        ''' A key that is absent or set to "" gives the default: Setting("X", "5") returns "5" in
        ''' both cases.
        ''' </summary>
        Public Shared Function Setting(key As String, Optional defaultValue As String = "") As String
            Dim value = ConfigurationManager.AppSettings(key)
            Return If(String.IsNullOrEmpty(value), defaultValue, value)
        End Function

        ''' <summary>
        ''' Posts a form to the registration service (appSettings RegistrationServiceUrl) and returns its
        ''' answer, or the reason it refused.
        ''' </summary>
        Public Shared Function PostToRegistrationService(path As String, values As Specialized.NameValueCollection) As String
            Try
                Using client As New Net.WebClient()
                    ' The URL is the setting with path appended as is, so path must begin with "/"
                    ' (as "/upgrade" does). The reply is decoded as UTF-8 and trimmed, so a
                    ' trailing newline does not spoil an exact compare such as = "Upgraded".
                    Return Text.Encoding.UTF8.GetString(client.UploadValues(Setting("RegistrationServiceUrl") & path, values)).Trim()
                End Using
            Catch ex As Net.WebException
                ' With no response, as when the server cannot be reached, the exception's message
                ' becomes the answer. Exceptions other than WebException are not caught and reach
                ' the caller.
                If ex.Response Is Nothing Then Return ex.Message
                ' An error status still carries the service's reply. Its body is returned
                ' untrimmed as the reason for the refusal.
                Using reader As New StreamReader(ex.Response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            End Try
        End Function

        Protected Shared Function EnsureFolder(folder As String) As String
            ' CreateDirectory does nothing when the folder already exists, so this is cheap to
            ' call on every read of a folder property.
            Directory.CreateDirectory(folder)
            Return folder
        End Function

        Public Function GetDetails(sql As String, Optional parameters As IDictionary(Of String, Object) = Nothing) As DataTable
            ' Only the first result table is returned, so a batch of several SELECTs yields just
            ' the first one's rows.
            Return DbUtils.ExecuteSqLiteDataset(ConnStr, sql, parameters).Tables(0)
        End Function

        Public Sub UpdateDetails(sql As String, Optional parameters As IDictionary(Of String, Object) = Nothing)
            DbUtils.ExecuteSqLiteNonQuery(ConnStr, sql, parameters)
        End Sub

        ''' <summary>The first column of the first row, or Nothing.</summary>
        Public Function GetValue(sql As String, Optional parameters As IDictionary(Of String, Object) = Nothing) As Object
            Dim dt = GetDetails(sql, parameters)
            ' No row gives Nothing, while a row whose value is NULL gives DBNull.Value, so a
            ' caller must test for both.
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
        End Function

        Public Shared Function Params(ParamArray nameValues As Object()) As Dictionary(Of String, Object)
            Dim d As New Dictionary(Of String, Object)
            ' The arguments are read as name, value pairs. With an odd count the last name has no
            ' value and is dropped, and a repeated name keeps its later value.
            For i = 0 To nameValues.Length - 2 Step 2
                ' Nothing becomes DBNull.Value, so Params("@a", 1, "@b", Nothing) gives @a = 1 and
                ' @b as SQL NULL.
                d(CStr(nameValues(i))) = If(nameValues(i + 1), DBNull.Value)
            Next
            Return d
        End Function

    End Class

End Namespace
