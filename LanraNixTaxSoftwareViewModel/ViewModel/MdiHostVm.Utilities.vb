Imports ExcelDataReader

Namespace ViewModel

    Partial Public Class MdiHostVm

#Region "Backup and restore"

        ''' <summary>
        ''' Copies the database to a file, or into a folder under a dated name; returns the file written.
        ''' </summary>
        Public Function BackupDatabase(target As String) As String
            If Directory.Exists(target) Then
                ' A folder target gets the database's name plus a 14-digit yyyyMMddHHmmss stamp,
                ' so repeated backups to one folder do not overwrite each other.
                target = Path.Combine(target, $"{Path.GetFileNameWithoutExtension(DatabasePath)}_{Now:yyyyMMddHHmmss}.db")
            ElseIf Not Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(target))) Then
                Throw New InvalidDataException("The folder you chose does not exist.")
            End If
            ' Full paths are compared ignoring case, so a relative or differently cased path to
            ' the live database is still refused instead of being copied over itself.
            If String.Equals(Path.GetFullPath(target), Path.GetFullPath(DatabasePath), StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidDataException("Please choose a place other than the database itself.")
            End If
            ' An existing file at the target is overwritten.
            File.Copy(DatabasePath, target, True)
            Return target
        End Function

        ''' <summary>Puts a backup in the database's place; the payers are then read anew.</summary>
        Public Sub RestoreDatabase(backupFile As String)
            ' The check runs before the copy, so a file that is not this program's database never
            ' replaces the live one.
            If Not IsProgramDatabase(backupFile) Then
                Throw New InvalidDataException("The file you chose is not a backup of this program's database.")
            End If
            File.Copy(backupFile, DatabasePath, True)
            ' Set only after the copy succeeds; a failed copy throws first and leaves the flag
            ' unchanged.
            BRollover = True
        End Sub

        ''' <summary>Whether a file is a database of this program (it holds the payer and setting tables).</summary>
        Public Shared Function IsProgramDatabase(fileName As String) As Boolean
            ' Returns False for a blank name or a missing file without opening a connection.
            If String.IsNullOrWhiteSpace(fileName) OrElse Not File.Exists(fileName) Then Return False
            Try
                ' A file that is not SQLite raises SQLiteException when queried, which is caught
                ' below and reported as False.
                Dim tables = DbUtils.ExecuteSqLiteDataset(ForeignConnStr(fileName),
                    "SELECT COUNT(*) FROM sqlite_master WHERE type = 'table' AND name IN ('BusinessEntity', 'Filer', 'Recipient', 'Setting');")
                ' COUNT(*) comes back as a 64-bit integer. Only a file holding all four named
                ' tables gives 4.
                Return CLng(tables.Tables(0).Rows(0)(0)) = 4
            Catch ex As SQLiteException
                Return False
            End Try
        End Function

        ''' <summary>A connection string for another database file, such as a backup or last year's data.</summary>
        Public Shared Function ForeignConnStr(fileName As String) As String
            ' The builder quotes the path, so file names with semicolons or spaces still form a
            ' valid connection string.
            Return New SQLiteConnectionStringBuilder With {.DataSource = fileName}.ConnectionString
        End Function

#End Region

#Region "Spreadsheet import"

        ''' <summary>The forms the spreadsheet import takes, with each one's table.</summary>
        Public Shared ReadOnly ImportForms As New Dictionary(Of String, String) From {
            {"1099-NEC", "IrsFormData1099Nec"}, {"1099-MISC", "IrsFormData1099Misc"}, {"1099-INT", "IrsFormData1099Int"}}

        ''' <summary>
        ''' Every import form needs these headers. ImportColumns appends the form's amount headers
        ''' after them.
        ''' </summary>
        Private Shared ReadOnly RecipientColumns As String() = {"Recipient TIN", "First Name", "Last Name", "Company Name",
            "Address", "City", "State", "Zip", "Account Number"}

        ''' <summary>Each form's amount columns: the spreadsheet's header, then the table's column.</summary>
        Private Shared ReadOnly AmountColumns As New Dictionary(Of String, String(,)) From {
            {"1099-NEC", {{"Nonemployee Compensation", "AmtNonECompensation"}, {"Federal Tax Withheld", "AmtFederalIncomeTaxWithheld"}}},
            {"1099-MISC", {{"Rents", "AmtRent"}, {"Royalties", "AmtRoyalties"}, {"Other Income", "AmtOtherIncome"},
                           {"Federal Tax Withheld", "AmtFederalIncomeTaxWithheld"}}},
            {"1099-INT", {{"Interest Income", "InterestIncome"}, {"Early Withdrawal Penalty", "EarlyWithdrawal"},
                          {"Federal Tax Withheld", "FederalIncome"}}}}

        ''' <summary>The header row a spreadsheet of this form must have.</summary>
        Public Shared Function ImportColumns(formType As String) As String()
            ' An unknown form type throws KeyNotFoundException here.
            Dim amounts = AmountColumns(formType)
            ' For example, 1099-NEC gives the 9 recipient headers followed by "Nonemployee
            ' Compensation" and "Federal Tax Withheld", 11 in all.
            Return RecipientColumns.Concat(Enumerable.Range(0, amounts.GetLength(0)).Select(Function(i) amounts(i, 0))).ToArray()
        End Function

        ''' <summary>The spreadsheet's rows, the first one its header.</summary>
        Public Shared Function ReadSpreadsheet(fileName As String) As List(Of Object())
            ' The extension is lower-cased, so ".XLSX" is accepted as well.
            Dim ext = Path.GetExtension(fileName).ToLowerInvariant()
            If Not {".xls", ".xlsx", ".csv"}.Contains(ext) Then
                Throw New InvalidDataException("Please choose an Excel (.xls, .xlsx) or CSV (.csv) file.")
            End If
            If Not File.Exists(fileName) Then Throw New InvalidDataException("The file you chose does not exist.")
            Dim rows As New List(Of Object())
            Try
                Using stream = File.OpenRead(fileName),
                      reader = If(ext = ".csv", ExcelReaderFactory.CreateCsvReader(stream), ExcelReaderFactory.CreateReader(stream))
                    ' Read moves through the rows of the current sheet, and NextResult is never
                    ' called, so only the first sheet is read.
                    While reader.Read()
                        ' Each row's array is sized to the reader's FieldCount, so callers still
                        ' check the index against the row length.
                        Dim values(reader.FieldCount - 1) As Object
                        reader.GetValues(values)
                        rows.Add(values)
                    End While
                End Using
            Catch ex As Exception When TypeOf ex Is ExcelDataReader.Exceptions.ExcelReaderException OrElse
                                       TypeOf ex Is InvalidDataException OrElse TypeOf ex Is NotSupportedException OrElse
                                       TypeOf ex Is ArgumentException
                ' Reader and format errors all become InvalidDataException with the original kept
                ' as inner exception. Other exceptions, such as an IOException from a locked file,
                ' pass through unchanged.
                Throw New InvalidDataException("The file could not be read as a spreadsheet.", ex)
            End Try
            Return rows
        End Function

        ''' <summary>
        ''' Adds a form, and its recipient when the payer has none with that TIN, for each row of the
        ''' spreadsheet; a row that can't be taken goes to the import error list, which starts anew.
        ''' Returns the forms added and the rows refused.
        ''' </summary>
        Public Function ImportSpreadsheet(fileName As String, filerId As Integer, formType As String) As Integer()
            Dim rows = ReadSpreadsheet(fileName)
            Dim expected = ImportColumns(formType)
            ' An empty file gives an empty header, so every expected column is missing and the
            ' error below is thrown.
            Dim header = If(rows.Count = 0, {}, rows(0).Select(Function(v) Convert.ToString(v).Trim()).ToArray())
            ' Each expected header maps to its position, matched after trimming and ignoring case,
            ' so the columns may come in any order and extra columns are ignored. A missing header
            ' maps to -1.
            Dim index = expected.ToDictionary(Function(c) c, Function(c) Array.FindIndex(header, Function(h) String.Equals(h, c, StringComparison.OrdinalIgnoreCase)))
            If index.Values.Any(Function(i) i < 0) Then
                Throw New InvalidDataException("The first row of the spreadsheet must name these columns:" & vbCrLf & String.Join(", ", expected))
            End If
            ' The error list is cleared only after the header check passes, so a rejected file
            ' leaves the previous list in place.
            UpdateDetails("DELETE FROM ImportError;")
            Dim states = GetDetails("SELECT StateOrProvinceCode FROM lkupState;").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
            Dim recipients As New Dictionary(Of String, Long)
            For Each r As DataRow In GetDetails("SELECT r.Id, b.TaxId FROM Recipient r JOIN BusinessEntity b ON b.Id = r.RecipientEntityId WHERE r.FilerId = @f AND ifnull(b.IsDeleted, 0) = 0;",
                                                Params("@f", filerId)).Rows
                ' Existing recipients are keyed by decrypted TIN without dashes, so a stored
                ' "123-45-6789" matches the spreadsheet's "123456789". A TIN that decrypts to
                ' Nothing keys as "".
                recipients(If(DataEncryption.Decrypt(Convert.ToString(r("TaxId"))), "").Replace("-", "")) = CLng(r("Id"))
            Next
            Dim amounts = AmountColumns(formType)
            Dim imported = 0, refused = 0
            ' The loop starts at 1 to skip the header. n + 1 is the row number as the spreadsheet
            ' shows it, with the header as row 1.
            For n = 1 To rows.Count - 1
                Dim row = rows(n)
                Dim cell = Function(c As String) As String
                               Dim i = index(c)
                               ' A row shorter than the header yields "" for its missing cells.
                               Return If(i < row.Length, Convert.ToString(row(i)).Trim(), "")
                           End Function
                ' Wholly blank rows are skipped and counted as neither imported nor refused.
                If expected.All(Function(c) cell(c) = "") Then Continue For
                Dim name = If(cell("Company Name") <> "", cell("Company Name"), (cell("First Name") & " " & cell("Last Name")).Trim())
                Dim tinValue = row(index("Recipient TIN"))
                ' Excel gives numeric cells as Double and drops leading zeros, so 12345678 is
                ' padded back to "012345678". Text TINs lose their dashes and spaces.
                Dim tin = If(TypeOf tinValue Is Double, CDbl(tinValue).ToString("000000000"), cell("Recipient TIN").Replace("-", "").Replace(" ", ""))
                ' Amounts and RecipientId are added to this row further down. IsFinished makes
                ' each imported form ready to file.
                Dim form As New Dictionary(Of String, Object) From {{"FilerId", filerId}, {"AccountNumber", cell("Account Number")},
                    {"IsFinished", True}, {"DateModified", Now}}
                Dim problem = ""
                ' Only the first failing check is recorded, tested in the order TIN, name, state.
                ' An empty state passes.
                If tin.Length <> 9 OrElse Not tin.All(AddressOf Char.IsDigit) Then
                    problem = "The recipient TIN must have 9 digits."
                ElseIf cell("Last Name") = "" AndAlso cell("Company Name") = "" Then
                    problem = "The recipient needs a last name or a company name."
                ElseIf cell("State") <> "" AndAlso Not states.Contains(cell("State").ToUpperInvariant()) Then
                    problem = $"'{cell("State")}' is not a state code."
                End If
                For i = 0 To amounts.GetLength(0) - 1
                    ' "$" and "," are removed and the text is parsed with the invariant culture,
                    ' so "$1,250.00" becomes 1250.00 and an empty cell becomes 0.
                    Dim text = cell(amounts(i, 0)).Replace("$", "").Replace(",", "")
                    Dim amount As Decimal
                    If text = "" Then
                        amount = 0
                    ElseIf Not Decimal.TryParse(text, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, amount) OrElse amount < 0 Then
                        ' A negative or unreadable amount is reported only when no earlier problem
                        ' was found; the row is refused either way.
                        If problem = "" Then problem = $"{amounts(i, 0)} must be an amount."
                    End If
                    form(amounts(i, 1)) = amount
                Next
                If problem <> "" Then
                    ' The error row keeps the spreadsheet's own row number and the best name
                    ' found, so the user can find the row.
                    UpdateDetails("INSERT INTO ImportError (FilerId, FormType, RowNumber, Name, ErrorMessage, DateImported) VALUES (@f, @t, @n, @name, @e, @d);",
                                  Params("@f", filerId, "@t", formType, "@n", n + 1, "@name", name, "@e", problem, "@d", Now))
                    refused += 1
                    Continue For
                End If
                Dim recipientId As Long
                ' The TIN map is updated after each insert, so later rows with the same TIN reuse
                ' the new recipient instead of adding another.
                If Not recipients.TryGetValue(tin, recipientId) Then
                    ' A row with no company name is taken as a person: the TIN is formatted as an
                    ' SSN, IsTaxIdSSN is set, and it is stored encrypted. A company name goes in
                    ' EntityName2.
                    Dim entityId = RolloverDataVm.InsertRow("BusinessEntity", New Dictionary(Of String, Object) From {
                        {"TaxId", DataEncryption.Encrypt(StringUtil.GetFormattedTaxId(tin, cell("Company Name") = ""))}, {"IsTaxIdSSN", cell("Company Name") = ""},
                        {"PersNameFirst", cell("First Name")}, {"PersNameMiddle", ""}, {"PersNameLast", cell("Last Name")},
                        {"EntityName2", cell("Company Name")}, {"AddressStreetLine1", cell("Address")}, {"AddressCity", cell("City")},
                        {"AddressStateOrProvince", cell("State").ToUpperInvariant()}, {"AddressPostalCode", cell("Zip")},
                        {"AddressCountryCode", "US"}, {"IsDeleted", False}})
                    recipientId = RolloverDataVm.InsertRow("Recipient", New Dictionary(Of String, Object) From {{"RecipientEntityId", entityId}, {"FilerId", filerId}})
                    recipients(tin) = recipientId
                End If
                form("RecipientId") = recipientId
                ' ImportForms gives the target table for the form type, e.g. "1099-INT" goes to
                ' IrsFormData1099Int.
                RolloverDataVm.InsertRow(ImportForms(formType), form)
                imported += 1
            Next
            ' Returns two counts, imported and then refused. Blank rows are in neither.
            Return {imported, refused}
        End Function

        ''' <summary>The import error list.</summary>
        Public Function GetImportErrors() As DataTable
            ' Ordering by Id keeps the errors in the order the rows were read.
            Return GetDetails("SELECT RowNumber AS [Row], FormType AS [Form], Name, ErrorMessage AS [Error], DateImported AS [Imported] FROM ImportError ORDER BY Id;")
        End Function

#End Region

        ''' <summary>
        ''' Fills ExportPayerRecipient, what the export to the e-file site sends: a row for each
        ''' payer (RecipientId empty) and each of its recipients, keeping the rows' IsExported flags.
        ''' </summary>
        Public Sub CreateExportPayerTable()
            Const entityColumns = "TaxId, IsTaxIdSSN, EntityName1, EntityName2, PersNameFirst, PersNameMiddle, PersNameLast, PersNameSuffix, " &
                "AddressStreetLine1, AddressStreetLine2, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode, Phone, Email"
            ' Prefixes each listed column with the entity alias, e.g. "b.TaxId, b.IsTaxIdSSN, …",
            ' so the same column list serves both the INSERT and the SELECT.
            Dim fromEntity = String.Join(", ", entityColumns.Split(","c).Select(Function(c) "b." & c.Trim()))
            ' Runs as one transaction. The current IsExported flags are saved to a temp table
            ' before the delete, then copied back: payer rows match on FilerId with a NULL
            ' RecipientId, recipient rows on RecipientId, and new rows start at 0. Recipients of a
            ' deleted payer are left out, and the temp table is dropped before COMMIT.
            UpdateDetails("BEGIN; CREATE TEMP TABLE ExportKept AS SELECT FilerId, RecipientId, IsExported FROM ExportPayerRecipient;" &
                " DELETE FROM ExportPayerRecipient;" &
                $" INSERT INTO ExportPayerRecipient (FilerId, RecipientId, {entityColumns}, IsExported)" &
                $" SELECT f.Id, NULL, {fromEntity}, ifnull((SELECT k.IsExported FROM ExportKept k WHERE k.FilerId = f.Id AND k.RecipientId IS NULL), 0)" &
                " FROM Filer f JOIN BusinessEntity b ON b.Id = f.FilerEntityId WHERE ifnull(b.IsDeleted, 0) = 0;" &
                $" INSERT INTO ExportPayerRecipient (FilerId, RecipientId, {entityColumns}, IsExported)" &
                $" SELECT r.FilerId, r.Id, {fromEntity}, ifnull((SELECT k.IsExported FROM ExportKept k WHERE k.RecipientId = r.Id), 0)" &
                " FROM Recipient r JOIN BusinessEntity b ON b.Id = r.RecipientEntityId" &
                " JOIN Filer f ON f.Id = r.FilerId JOIN BusinessEntity fb ON fb.Id = f.FilerEntityId" &
                " WHERE ifnull(b.IsDeleted, 0) = 0 AND ifnull(fb.IsDeleted, 0) = 0;" &
                " DROP TABLE ExportKept; COMMIT;")
        End Sub

    End Class

End Namespace
