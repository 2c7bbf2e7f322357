Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>The Utilities menu: backup and restore, the two imports, the export table and the FTE calculator.</summary>
Public Class UtilityTests

    ''' <summary>
    ''' One shared BaseVm. The tests rely on it reading whichever database TestHost.NewDatabase last
    ''' made, since Payers is read again after each new database in PriorYearPayersImportAllOrOne.
    ''' </summary>
    Private Shared ReadOnly Db As New BaseVm()

    ''' <summary>A payer with one recipient, written as the payer screens store them; returns the Filer Id.</summary>
    Private Shared Function AddPayer(name As String, tin As String) As Long
        ' The Filer row takes the new BusinessEntity's rowid. The final SELECT then returns the
        ' Filer's own rowid, because the Filer insert was the last one. The TIN is stored
        ' encrypted, as the payer screens store it.
        Dim filerId = CLng(Db.GetValue("INSERT INTO BusinessEntity (EntityName1, TaxId, AddressCountryCode, IsDeleted) VALUES (@n, @t, 'US', 0);" &
            " INSERT INTO Filer (FilerEntityId) VALUES (last_insert_rowid()); SELECT last_insert_rowid();",
            BaseVm.Params("@n", name, "@t", DataEncryption.Encrypt(tin))))
        ' The recipient's TIN is "9" plus the payer's TIN without its first digit: "123456789"
        ' gives "923456789". The state id '12-3' is what the import test counts after copying.
        Db.UpdateDetails("INSERT INTO BusinessEntity (PersNameFirst, PersNameLast, TaxId, AddressCountryCode, IsDeleted) VALUES ('Ann', @n, @t, 'US', 0);" &
            " INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (last_insert_rowid(), @f);" &
            " INSERT INTO FilerStateId (FilerId, StateCode, StateId) VALUES (@f, 'NY', '12-3');",
            BaseVm.Params("@n", name & " Payee", "@t", DataEncryption.Encrypt("9" & tin.Substring(1)), "@f", filerId))
        Return filerId
    End Function

    Private Shared Function Payers() As List(Of String)
        ' Only filers whose BusinessEntity isn't deleted, sorted by name, each as "Name TIN" with
        ' the TIN decrypted. Recipients aren't filers, so they never show here.
        Return Db.GetDetails("SELECT b.EntityName1, b.TaxId FROM Filer f JOIN BusinessEntity b ON b.Id = f.FilerEntityId WHERE b.IsDeleted = 0 ORDER BY b.EntityName1;").
            Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)) & " " & DataEncryption.Decrypt(CStr(r(1)))).ToList()
    End Function

    ''' <summary>
    ''' Unlike the update tests' StartHost, this makes no database. Each test makes its own first.
    ''' </summary>
    Private Shared Function StartHost() As MdiHost
        Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
        host.Show()
        UiThread.Pump(500)
        Return host
    End Function

    ''' <summary>Answers the program's dialogs: the given form type is handed to act, message boxes get Yes or OK.</summary>
    Private Shared Function Watch(Of T As Form)(act As Action(Of T)) As DialogWatcher
        ' The answer list is left at its default but never used, because OnDialog takes over every
        ' dialog.
        Dim watcher As New DialogWatcher()
        watcher.OnDialog = Sub(f)
                               If TypeOf f Is T Then
                                   ' Posted so act runs after the form has shown and its message
                                   ' loop is running. Message boxes that act opens are then
                                   ' answered by later ticks.
                                   f.BeginInvoke(Sub()
                                                     act(DirectCast(f, T))
                                                     f.Close()
                                                 End Sub)
                               Else
                                   ' Any other dialog gets Yes, or OK if it has no Yes, with the &
                                   ' of an access key removed before the comparison.
                                   Dim b = DialogWatcher.AllControls(f).OfType(Of Button)().FirstOrDefault(Function(x) {"Yes", "OK"}.Contains(x.Text.Replace("&", "")))
                                   f.BeginInvoke(New Action(AddressOf b.PerformClick))
                               End If
                           End Sub
        Return watcher
    End Function

    <Fact>
    Public Sub BackupThenRestoreBringsBackADeletedPayer()
        UiThread.Run(Sub()
                         ' Makes sure the shared services listen on port 5081 before the host
                         ' starts.
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(registered:=True)
                         ' The backup goes into a folder of its own, so Single below finds exactly
                         ' the one file.
                         Dim folder = Path.Combine(Path.GetTempPath(), "lanranix-tests", Guid.NewGuid().ToString("N"))
                         Directory.CreateDirectory(folder)
                         AddPayer("Acme", "123456789")
                         Dim host = StartHost()
                         Using watcher = Watch(Of BackupRestore)(Sub(f)
                                                                     f.txtBackupPath.Text = folder
                                                                     f.cmdBackup.PerformClick()
                                                                 End Sub)
                             ' The click returns only after the dialog and the messages it raised
                             ' have closed, so Seen is complete on the next line.
                             host.mnuBakRes.PerformClick()
                             ' "Backup: " is a box titled Backup with no label text.
                             Assert.Contains("Backup: ", watcher.Seen)
                         End Using
                         Dim backup = Directory.GetFiles(folder).Single()
                         ' Marks every entity deleted, recipients too, so the payer can come back
                         ' only through the restore.
                         Db.UpdateDetails("UPDATE BusinessEntity SET IsDeleted = 1;")
                         Assert.Empty(Payers())
                         ' A file that is no backup is refused with its message, and nothing changes.
                         File.WriteAllText(Path.Combine(folder, "notes.db"), "not a database")
                         Using watcher = Watch(Of BackupRestore)(Sub(f)
                                                                     f.txtRestorePath.Text = Path.Combine(folder, "notes.db")
                                                                     f.cmdRestore.PerformClick()
                                                                 End Sub)
                             host.mnuBakRes.PerformClick()
                             ' Only one Restore dialog, the refusal itself, with no question
                             ' before it.
                             Assert.Equal(1, watcher.Seen.Where(Function(s) s.StartsWith("Restore")).Count())
                         End Using
                         Assert.Empty(Payers())
                         ' Cleared first, so the assert after the restore proves the restore set
                         ' it.
                         BaseVm.BRollover = False
                         Using watcher = Watch(Of BackupRestore)(Sub(f)
                                                                     f.txtRestorePath.Text = backup
                                                                     f.cmdRestore.PerformClick()
                                                                 End Sub)
                             host.mnuBakRes.PerformClick()
                             ' The question, then the message that it was restored.
                             Assert.Equal(2, watcher.Seen.Where(Function(s) s.StartsWith("Restore")).Count())
                         End Using
                         Assert.Equal({"Acme 123456789"}, Payers())
                         Assert.True(BaseVm.BRollover)
                         ' BRollover is shared, so it is cleared for the tests that follow.
                         BaseVm.BRollover = False
                         host.Dispose()
                     End Sub)
    End Sub

    <Fact>
    Public Sub PriorYearPayersImportAllOrOne()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         ' The prior year's database. Its path is kept while the loop makes new
                         ' current-year databases.
                         Dim prior = TestHost.NewDatabase()
                         AddPayer("Beta Co", "222222222")
                         Dim alphaId = AddPayer("Alpha Inc", "111111111")
                         AddPayer("Gone", "333333333")
                         ' Gone is deleted in the prior year, so no import may bring it back.
                         Db.UpdateDetails("UPDATE BusinessEntity SET IsDeleted = 1 WHERE EntityName1 = 'Gone';")
                         ' First pass imports all payers, second pass only Alpha Inc, each into a
                         ' new registered database.
                         For Each onePayer As Boolean In {False, True}
                             TestHost.NewDatabase(registered:=True)
                             Dim host = StartHost()
                             Using watcher = Watch(Of RollOverData)(Sub(f)
                                                                        f.txtPath.Text = prior
                                                                        f.optSingleCompany.Checked = onePayer
                                                                        ' alphaId is the prior database's Filer id, which
                                                                        ' the combo's values must match.
                                                                        If onePayer Then f.cboCompany.SelectedValue = alphaId
                                                                        f.cmdImport.PerformClick()
                                                                    End Sub)
                                 host.mnuImportLastYear.PerformClick()
                             End Using
                             host.Dispose()
                             If onePayer Then
                                 Assert.Equal({"Alpha Inc 111111111"}, Payers())
                             Else
                                 ' Gone is absent and the names are sorted, so Alpha comes before
                                 ' Beta.
                                 Assert.Equal({"Alpha Inc 111111111", "Beta Co 222222222"}, Payers())
                             End If
                             ' Each imported payer brings its one recipient along.
                             Assert.Equal(Payers().Count, CInt(Db.GetValue("SELECT COUNT(*) FROM Recipient r JOIN Filer f ON f.Id = r.FilerId;")))
                             ' Each imported payer also brings its state id, '12-3' from AddPayer.
                             Assert.Equal(Payers().Count, CInt(Db.GetValue("SELECT COUNT(*) FROM FilerStateId s JOIN Filer f ON f.Id = s.FilerId WHERE s.StateId = '12-3';")))
                             Assert.True(BaseVm.BRollover)
                             BaseVm.BRollover = False
                         Next
                         ' All of them now: Alpha Inc is there already, so only Beta Co is added.
                         Assert.Equal(1, New RolloverDataVm().ImportPriorYearData(prior))
                         Assert.Equal({"Alpha Inc 111111111", "Beta Co 222222222"}, Payers())
                         ' Any file that isn't this program's database throws
                         ' InvalidDataException; README.md is one such file.
                         Dim ex = Assert.Throws(Of InvalidDataException)(Sub() Call New RolloverDataVm().ImportPriorYearData(Path.Combine(RepoRoot, "README.md")))
                         Assert.Equal("The file you chose is not a database of this program.", ex.Message)
                     End Sub)
    End Sub

    ''' <summary>
    ''' The columns the 1099-NEC spreadsheet import needs in its first row, in this order.
    ''' </summary>
    Private Const Header = "Recipient TIN,First Name,Last Name,Company Name,Address,City,State,Zip,Account Number,Nonemployee Compensation,Federal Tax Withheld"

    <Fact>
    Public Sub SpreadsheetImportsGoodRowsAndListsTheBadOne()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         Dim folder = Path.GetDirectoryName(TestHost.NewDatabase(registered:=True))
                         Dim payerId = AddPayer("Acme", "123456789")
                         Dim sheet = Path.Combine(folder, "forms.csv")
                         ' The first row's TIN is AddPayer's recipient, and its quoted "1,500.00"
                         ' has a thousands separator. The second row names a new company
                         ' recipient. The third row's TIN "12-34" is too short.
                         File.WriteAllLines(sheet, {Header,
                                                    "923-45-6789,Ann,Acme Payee,,1 Main St,Albany,NY,12207,A1,""1,500.00"",0",
                                                    "111-22-3333,,,Bolt LLC,2 Oak Ave,Troy,NY,12180,A2,800,80",
                                                    "12-34,Cy,Doe,,3 Elm St,Troy,NY,12180,A3,100,0"})
                         Dim host = StartHost()
                         ' As the Import Current Year Tax Forms menu opens it, with no payer chosen.
                         Dim import As New ExcelImport(host.CurrMdiHostVm, Nothing)
                         import.Show()
                         ' The payer is chosen after Show, so the combo has its list by then.
                         import.cboPayer.SelectedValue = payerId
                         import.txtFile.Text = sheet
                         ' Answers OK to the message the import raises, which ends the modal wait.
                         Using watcher As New DialogWatcher("OK")
                             import.cmdImport.PerformClick()
                         End Using
                         import.Close()
                         ' Rows 2 and 3 become finished forms; row 4 doesn't.
                         Assert.Equal(2L, Db.GetValue("SELECT COUNT(*) FROM IrsFormData1099Nec WHERE FilerId = @f AND IsFinished = 1;", BaseVm.Params("@f", payerId)))
                         ' "1,500.00" is read as 1500.
                         Assert.Equal(1500D, CDec(Db.GetValue("SELECT AmtNonECompensation FROM IrsFormData1099Nec WHERE AccountNumber = 'A1';")))
                         ' The first row's recipient was there already; the second row added one.
                         Assert.Equal(2L, Db.GetValue("SELECT COUNT(*) FROM Recipient WHERE FilerId = @f;", BaseVm.Params("@f", payerId)))
                         ' Shows the errors of the last import, held by the same view-model.
                         Dim errors As New PayeesErr(host.CurrMdiHostVm)
                         errors.Show()
                         Assert.Equal(1, errors.dgvErrors.Rows.Count)
                         ' Rows are counted with the header as row 1, so the bad third data row is
                         ' row 4.
                         Assert.Equal(4, CInt(errors.dgvErrors.Rows(0).Cells("Row").Value))
                         Assert.Equal("The recipient TIN must have 9 digits.", errors.dgvErrors.Rows(0).Cells("Error").Value)
                         errors.Close()
                         host.Dispose()
                     End Sub)
    End Sub

    <Fact>
    Public Sub SpreadsheetImportRefusesWrongFilesAndRows()
        ' Only view-model calls, so no UI thread is needed.
        TestHost.NewDatabase()
        Dim folder = Path.GetDirectoryName(BaseVm.DatabasePath)
        Dim payerId = CInt(AddPayer("Acme", "123456789"))
        Dim vm As New MdiHostVm()
        ' Writes a file under the given name and returns the message of the InvalidDataException
        ' the import throws.
        Dim refused = Function(name As String, text As String) As String
                          File.WriteAllText(Path.Combine(folder, name), text)
                          Return Assert.Throws(Of InvalidDataException)(Sub() vm.ImportSpreadsheet(Path.Combine(folder, name), payerId, "1099-NEC")).Message
                      End Function
        ' The extension is checked before the content.
        Assert.Equal("Please choose an Excel (.xls, .xlsx) or CSV (.csv) file.", refused("forms.txt", Header))
        ' A .xlsx name holding CSV text fails when it is read.
        Assert.Equal("The file could not be read as a spreadsheet.", refused("forms.xlsx", Header))
        ' A wrong header is refused before any row is read.
        Assert.StartsWith("The first row of the spreadsheet must name these columns:", refused("forms.csv", "TIN,Name,Amount"))
        File.WriteAllLines(Path.Combine(folder, "rows.csv"), {Header,
                           "111223333,,,,,,,,,5,0", "111223333,,Roe,,,,ZZ,,,5,0", "111223333,,Roe,,,,,,,five,0", ",,,,,,,,,,"})
        ' The pair is (imported, errors), as {2, 0} below also shows. Three errors and nothing
        ' imported; the empty row is counted in neither.
        Assert.Equal({0, 3}, vm.ImportSpreadsheet(Path.Combine(folder, "rows.csv"), payerId, "1099-NEC"))
        ' The errors follow the row order.
        Assert.Equal({"The recipient needs a last name or a company name.", "'ZZ' is not a state code.", "Nonemployee Compensation must be an amount."},
                     vm.GetImportErrors().Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Error"))).ToArray())
    End Sub

    <Fact>
    Public Sub ARowOfARecipientEnteredInTheDialogFindsThatRecipient()
        UiThread.Run(Sub()
                         Dim folder = Path.GetDirectoryName(TestHost.NewDatabase())
                         Dim payerId = CInt(AddPayer("Acme", "123456789"))
                         ' The recipient dialog for this payer, saved as a user would save it.
                         Using d As New Filer(New MdiHostVm, New FilerVm(Nothing, payerId, Nothing), Nothing, Filer.EntityTypeEnum.F1099Recipient)
                             d.txtTaxId.Text = "333-44-5555" : d.txtFirstName.Text = "Bob" : d.txtLastName.Text = "Ray"
                             d.txtAddressLine1.Text = "12 Elm St" : d.txtCity.Text = "Peoria" : d.cboState.Text = "IL" : d.txtPostalCode.Text = "61602"
                             ' An empty list from SaveData means nothing was refused.
                             Assert.Empty(d.SaveData())
                         End Using
                         ' Bob's row gives his TIN without dashes. Bolt LLC is unknown and has no
                         ' person's name.
                         File.WriteAllLines(Path.Combine(folder, "forms.csv"), {Header, "333445555,Bob,Ray,,12 Elm St,Peoria,IL,61602,A1,100,0",
                                                                                "112233445,,,Bolt LLC,2 Oak Ave,Troy,NY,12180,A2,800,0"})
                         ' Both rows are imported with no errors.
                         Assert.Equal({2, 0}, New MdiHostVm().ImportSpreadsheet(Path.Combine(folder, "forms.csv"), payerId, "1099-NEC"))
                         Dim recipients = New FilerVm(Nothing, payerId, Nothing).Recipients
                         Dim bob = recipients.Single(Function(r) r.AllName = "Bob Ray")
                         ' Bob's TIN is still as the dialog stored it, so the import matched him
                         ' rather than adding a copy.
                         Assert.Equal("333-44-5555", bob.TaxId)
                         ' The form written for A1 belongs to Bob's existing recipient.
                         Assert.Equal(CLng(bob.Id), Db.GetValue("SELECT RecipientId FROM IrsFormData1099Nec WHERE AccountNumber = 'A1';"))
                         ' A recipient the import adds has its TIN as the dialog stores it.
                         Assert.Equal("11-2233445", recipients.Single(Function(r) r.AllName = "Bolt LLC").TaxId)
                         ' The reports name it as the lists do.
                         Assert.Contains(New MdiHostVm().Recipients().Rows.Cast(Of DataRow)(), Function(r) CStr(r("Name")) = "Bolt LLC")
                     End Sub)
    End Sub

    <Fact>
    Public Sub ExportTableHoldsPayersAndRecipientsAndKeepsExportedFlags()
        ' Only view-model calls, so no UI thread is needed.
        TestHost.NewDatabase()
        Dim payerId = AddPayer("Acme", "123456789")
        Dim vm As New MdiHostVm()
        vm.CreateExportPayerTable()
        ' One row for the payer and one for its recipient.
        Assert.Equal(2L, vm.GetValue("SELECT COUNT(*) FROM ExportPayerRecipient WHERE FilerId = @f;", BaseVm.Params("@f", payerId)))
        ' Marks the recipient's row as exported, to see whether the rebuild keeps that flag.
        vm.UpdateDetails("UPDATE ExportPayerRecipient SET IsExported = 1 WHERE RecipientId IS NOT NULL;")
        AddPayer("Bolt", "222222222")
        ' Only Bolt's own entity is deleted; its recipient's entity has no EntityName1 and stays
        ' undeleted.
        vm.UpdateDetails("UPDATE BusinessEntity SET IsDeleted = 1 WHERE EntityName1 = 'Bolt';")
        ' The rebuild must keep the flag set above and leave out the deleted payer.
        vm.CreateExportPayerTable()
        ' Ordered by Id: the payer, not exported, then its recipient with its flag kept. Neither
        ' Bolt nor its undeleted recipient appears, so a deleted payer takes its recipients with
        ' it.
        Assert.Equal({"123456789 False", "923456789 True"},
                     vm.GetDetails("SELECT TaxId, IsExported FROM ExportPayerRecipient ORDER BY Id;").Rows.Cast(Of DataRow)().
                         Select(Function(r) DataEncryption.Decrypt(CStr(r(0))) & " " & r(1).ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub FteCalculatorCountsAMonth()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         ' Edition 3 is the ACA edition, which has this calculator.
                         TestHost.NewDatabase(edition:=3, registered:=True)
                         Dim host = StartHost()
                         Dim fte = "", average = ""
                         Using watcher = Watch(Of FteCalculator)(Sub(f)
                                                                     f.dgvMonths.Rows(0).Cells("FullTime").Value = "10"
                                                                     ' Part-time hours for the first month,
                                                                     ' comma-separated.
                                                                     f.dgvMonths.Rows(0).Cells("PartTimeHours").Value = "60, 150, 30"
                                                                     f.cmdCalculate.PerformClick()
                                                                     ' Read inside act, before the Watch closes the form.
                                                                     fte = CStr(f.dgvMonths.Rows(0).Cells("Fte").Value)
                                                                     average = f.lblAverage.Text
                                                                 End Sub)
                             host.FTECalculator.PerformClick()
                         End Using
                         host.Dispose()
                         ' 10 full-time, and (60 + 120 + 30) / 120 = 1.75: the 150 hours count as 120.
                         Assert.Equal("11.75", fte)
                         ' This matches 11.75 over 12 months: 11.75 / 12 ≈ 0.979, which rounds to
                         ' 0.98.
                         Assert.Contains("0.98", average)
                     End Sub)
    End Sub

End Class
