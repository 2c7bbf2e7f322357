Imports System.Drawing.Printing
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>Print Tax Forms and the reports, over payers, recipients and forms put in with SQL.</summary>
Public Class PrintTests

    ''' <summary>
    ''' Shared by every helper and test below, so each statement runs against whichever database the
    ''' latest TestHost.NewDatabase call created.
    ''' </summary>
    Private Shared ReadOnly Db As New BaseVm()

    Private Shared Function AddEntity(name As String, first As String, tin As String, city As String, zip As String) As Long
        ' Payers pass a name and no first name, so EntityName1 is set; recipients pass only a
        ' first name, so @n becomes Nothing and PersNameFirst is set instead. For example,
        ' AddRecipient(…, "Ann", …) stores PersNameFirst "Ann" with a null EntityName1. The TIN
        ' goes through DataEncryption.Encrypt before it is stored.
        Db.UpdateDetails("INSERT INTO BusinessEntity (EntityName1, PersNameFirst, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince,
            AddressCountryCode, AddressPostalCode) VALUES (@n, @f, @t, '1 Main St', @c, 'IL', 'US', @z);",
            BaseVm.Params("@n", If(first Is Nothing, name, Nothing), "@f", first, "@t", DataEncryption.Encrypt(tin), "@c", city, "@z", zip))
        ' Takes the highest Id as the row just inserted, which holds only while rows are added one
        ' at a time with rising ids.
        Return CLng(Db.GetValue("SELECT MAX(Id) FROM BusinessEntity;"))
    End Function

    Private Shared Function AddPayer(name As String, tin As String) As Integer
        ' Every payer gets the same Springfield city and 62701 ZIP; only recipients take a city
        ' and ZIP from the caller.
        Db.UpdateDetails("INSERT INTO Filer (FilerEntityId) VALUES (@e);", BaseVm.Params("@e", AddEntity(name, Nothing, tin, "Springfield", "62701")))
        Return CInt(Db.GetValue("SELECT MAX(Id) FROM Filer;"))
    End Function

    Private Shared Function AddRecipient(payer As Integer, name As String, tin As String, Optional city As String = "Peoria", Optional zip As String = "61602") As Integer
        Db.UpdateDetails("INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (@e, @f);", BaseVm.Params("@e", AddEntity(Nothing, name, tin, city, zip), "@f", payer))
        Return CInt(Db.GetValue("SELECT MAX(Id) FROM Recipient;"))
    End Function

    Private Shared Function AddInt(recipient As Integer, payer As Integer, interest As Decimal, Optional finished As Integer = 1, Optional isVoid As Integer = 0) As Integer
        ' SQLite's || builds the account number from the recipient id (recipient 3 gives "A-3").
        ' FederalIncome is always 10, so the totals report's withheld line is 10 times the number
        ' of forms ready to file.
        Db.UpdateDetails("INSERT INTO IrsFormData1099Int (RecipientId, FilerId, AccountNumber, InterestIncome, FederalIncome, IsFinished, IsVoid)
            VALUES (@r, @f, 'A-' || @r, @i, 10, @fin, @v);", BaseVm.Params("@r", recipient, "@f", payer, "@i", interest, "@fin", finished, "@v", isVoid))
        Return CInt(Db.GetValue("SELECT MAX(Id) FROM IrsFormData1099Int;"))
    End Function

    Private Shared Function Printed(id As Integer, Optional column As String = "IsPrinted") As Boolean
        ' The column name is placed into the SQL text, since a parameter can't name a column; it
        ' defaults to IsPrinted and is given as IsPrintedCopyB for the Copy B flag.
        Return CBool(Db.GetValue($"SELECT {column} FROM IrsFormData1099Int WHERE Id = @id;", BaseVm.Params("@id", id)))
    End Function

    ''' <summary>Prints the form's document without a printer dialog; returns the pages printed.</summary>
    Private Shared Function CountPages(doc As PrintDocument, print As Action) As Integer
        Dim pages = 0
        ' Counts every PrintPage event that print raises. On an empty report no PrintPage is
        ' raised, so the count stays 0.
        Dim handler As PrintPageEventHandler = Sub(s, e) pages += 1
        ' PreviewPrintController draws the pages to images, so no printer or print dialog is
        ' needed.
        doc.PrintController = New PreviewPrintController()
        AddHandler doc.PrintPage, handler
        print()
        ' Detached so a later call on the same document doesn't count pages twice.
        RemoveHandler doc.PrintPage, handler
        Return pages
    End Function

    <Fact>
    Public Sub PrintTaxFormsPrintsTwoSavedFormsOnTwoPagesAndMarksThemPrinted()
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         ' registered:=True gives the start a registered copy.
                         TestHost.NewDatabase(registered:=True)
                         Dim payer = AddPayer("Acme Bank", "12-3456789")
                         Dim first = AddInt(AddRecipient(payer, "Ann", "111-22-3333"), payer, 150.25D)
                         Dim second = AddInt(AddRecipient(payer, "Bob", "222-33-4444"), payer, 80D)
                         Using watcher As New DialogWatcher("OK", "Cancel", "No", "Continue")
                             ' The default instance, so the menu click reaches the same MdiHost
                             ' that was shown.
                             Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
                             host.Show()
                             ' Lets the start-up work and its dialogs run before the menu is used.
                             UiThread.Pump(500)
                             host.mnuTaxPrint.PerformClick()
                             ' Single() fails if the menu opened no TaxPrint form or more than
                             ' one.
                             Dim tp = Application.OpenForms.OfType(Of TaxPrint)().Single()
                             tp.cboFormType.SelectedItem = "1099-INT"
                             ' Both finished, non-void forms of the one payer are listed.
                             Assert.Equal(2, tp.lstForms.Items.Count)
                             Assert.False(Printed(first))
                             ' One page for each saved form.
                             Assert.Equal(2, CountPages(tp.Document, AddressOf tp.cmdPrint.PerformClick))
                             Assert.True(Printed(first) AndAlso Printed(second))
                             ' A print without Copy B chosen sets only IsPrinted, so the Copy B
                             ' flag stays false.
                             Assert.False(Printed(first, "IsPrintedCopyB"))
                             tp.Close()
                             host.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub OnlyFormsReadyToFileOfTheCheckedPayersPrintAndCopyBIsMarkedApart()
        UiThread.Run(Sub()
                         TestHost.NewDatabase()
                         TestHost.UpdateDatabase()
                         Dim payer = AddPayer("Acme Bank", "12-3456789")
                         Dim other = AddPayer("Zenith Credit", "98-7654321")
                         Dim ready = AddInt(AddRecipient(payer, "Ann", "111-22-3333"), payer, 150D)
                         Dim chosen = AddInt(AddRecipient(payer, "Cid", "333-44-5555"), payer, 20D)
                         ' Bob's form is unfinished, Dee's is void and Eve's belongs to the other
                         ' payer, so none of the three should be listed.
                         AddInt(AddRecipient(payer, "Bob", "222-33-4444"), payer, 80D, finished:=0)
                         AddInt(AddRecipient(payer, "Dee", "444-55-6666"), payer, 90D, isVoid:=1)
                         AddInt(AddRecipient(other, "Eve", "555-66-7777"), other, 70D)
                         Using watcher As New DialogWatcher("OK")
                             Dim vm As New MdiHostVm()
                             vm.GetApplicationSettings()
                             Dim tp As New TaxPrint(vm, Nothing, Nothing)
                             tp.Show()
                             tp.cboFormType.SelectedItem = "1099-INT"
                             ' Unchecks the second payer (Zenith), so after LoadForms only Ann's
                             ' and Cid's forms of Acme remain: 2 items.
                             tp.lstPayers.SetItemChecked(1, False)
                             tp.LoadForms()
                             Assert.Equal(2, tp.lstForms.Items.Count)
                             tp.optChosenForms.Checked = True
                             ' Under "chosen forms" with item 0 (Ann's) unchecked, only Cid's form
                             ' prints, so one page is expected.
                             tp.lstForms.SetItemChecked(0, False)
                             tp.cboCopy.SelectedItem = "Copy B"
                             Assert.Equal(1, CountPages(tp.Document, AddressOf tp.cmdPrint.PerformClick))
                             Assert.True(Printed(chosen, "IsPrintedCopyB"))
                             ' A Copy B print sets only IsPrintedCopyB, and the unchecked form
                             ' gets neither flag.
                             Assert.False(Printed(chosen) OrElse Printed(ready) OrElse Printed(ready, "IsPrintedCopyB"))
                             tp.Dispose()
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub EveryFormTypeOfTheEditionWithATablePrintsAPage()
        UiThread.Run(Sub()
                         TestHost.NewDatabase(edition:=3)
                         TestHost.UpdateDatabase()
                         Dim vm As New MdiHostVm()
                         vm.GetApplicationSettings()
                         ' Edition 3 offers no 1099-INT among its printable forms.
                         Assert.DoesNotContain("1099-INT", vm.PrintableForms())
                         TestHost.NewDatabase(edition:=1)
                         TestHost.UpdateDatabase()
                         ' Reloads the settings because the database was replaced with an edition
                         ' 1 one.
                         vm.GetApplicationSettings()
                         Dim payer = AddPayer("Acme Bank", "12-3456789")
                         Dim recipient = AddRecipient(payer, "Ann", "111-22-3333")
                         Dim forms = vm.PrintableForms()
                         Assert.Contains("1099-INT", forms)
                         Assert.Contains("W-2", forms)
                         Using watcher As New DialogWatcher("OK")
                             Dim tp As New TaxPrint(vm, Nothing, Nothing)
                             tp.Show()
                             For Each f In forms
                                 ' FormTable maps each form name to its table, and the brackets
                                 ' quote that name inside the interpolated SQL. A bare finished
                                 ' row per table is enough for one page.
                                 Db.UpdateDetails($"INSERT INTO [{MdiHostVm.FormTable(f)}] (RecipientId, FilerId, IsFinished) VALUES (@r, @p, 1);",
                                                  BaseVm.Params("@r", recipient, "@p", payer))
                                 tp.cboFormType.SelectedItem = f
                                 tp.LoadForms()
                                 Assert.Equal(1, CountPages(tp.Document, AddressOf tp.cmdPrint.PerformClick))
                                 ' SQLite's COUNT(*) comes back as Long, so it is compared with
                                 ' 1L. Each table holds only the one row inserted above, so
                                 ' exactly that row must be marked printed.
                                 Assert.Equal(1L, Db.GetValue($"SELECT COUNT(*) FROM [{MdiHostVm.FormTable(f)}] WHERE IsPrinted = 1;"))
                             Next
                             tp.Dispose()
                         End Using
                     End Sub)
    End Sub

    ''' <summary>Two payers; Acme has Ann (two 1099-INT, one void) and Bob (one), Zenith has Cid and no forms.</summary>
    Private Shared Sub SmallDatabase()
        TestHost.NewDatabase()
        TestHost.UpdateDatabase()
        Dim acme = AddPayer("Acme Bank", "12-3456789")
        Dim zenith = AddPayer("Zenith Credit", "98-7654321")
        ' Ann's TIN sorts after Bob's, so sorting by Tax ID puts Bob first.
        Dim ann = AddRecipient(acme, "Ann", "333-22-1111", "Urbana", "61801")
        Dim bob = AddRecipient(acme, "Bob", "111-22-3333", "Aurora", "60505")
        AddRecipient(zenith, "Cid", "222-33-4444")
        AddInt(ann, acme, 100.5D)
        ' The void form counts in the form totals but not among the forms ready to file.
        AddInt(ann, acme, 999D, isVoid:=1)
        AddInt(bob, acme, 50.25D)
    End Sub

    ''' <summary>The Reports form as MdiHost opens it for one report.</summary>
    Private Shared Function OpenReport(name As String) As Reports
        Dim vm As New MdiHostVm()
        vm.GetApplicationSettings()
        Dim rep As New Reports(vm)
        rep.Show()
        ' The handler is called directly after setting Text, so the form sets itself up for the
        ' named report as if it had been picked.
        rep.cboReports.Text = name
        rep.cboReports_SelectedValueChanged(rep, EventArgs.Empty)
        Return rep
    End Function

    <Fact>
    Public Sub EachReportHasTheRowsAndTotalsOfItsData()
        UiThread.Run(Sub()
                         SmallDatabase()
                         Dim vm As New MdiHostVm()
                         Dim master = OpenReport(vm.ReportMaster).BuildReport()
                         ' Ann's "(2)" counts her void form as well.
                         Assert.Equal({"Acme Bank", "12-3456789", "Ann", "333-22-1111", "1 Main St, Urbana, IL 61801", "1099-INT (2)"}, master.Rows(0))
                         ' Rows run Ann, Bob, then Cid, so row 2 is Zenith's recipient with no
                         ' forms.
                         Assert.Equal({"Zenith Credit", "98-7654321", "Cid"}, master.Rows(2).Take(3))
                         Assert.Equal("Payers: 2   Recipients: 3   Forms: 3", master.Totals)

                         Dim list = OpenReport(vm.ReportPayerList)
                         list.cboSort.SelectedItem = "Tax ID"
                         Dim rows = list.BuildReport().Rows
                         ' Joining columns 0 and 2 gives one name per row, with each payer
                         ' followed by its recipients in TIN order: Bob (111-…) before Ann
                         ' (333-…).
                         Assert.Equal({"Acme Bank", "Bob", "Ann", "Zenith Credit", "Cid"}, rows.Select(Function(r) r(0) & r(2)))
                         list.cboSort.SelectedItem = "Name"
                         ' Sorting by name puts Ann first under Acme.
                         Assert.Equal("Ann", list.BuildReport().Rows(1)(2))
                         Assert.Equal("Payers: 2   Recipients: 3", list.BuildReport().Totals)

                         Dim summary = OpenReport(vm.ReportSummary).BuildReport()
                         ' Acme's one row reads 3 forms, 2 ready to file, 1 void, 0 printed and 0
                         ' e-filed.
                         Assert.Equal({"Acme Bank", "1099-INT", "3", "2", "1", "0", "0"}, summary.Rows.Single())
                         Assert.Equal("Forms: 3   Ready to file: 2   Void: 1   Printed: 0   E-filed: 0", summary.Totals)

                         Dim totals = OpenReport(vm.ReportTotals).BuildReport()
                         ' Only ready forms are summed: 100.5 + 50.25 = 150.75 interest.
                         Assert.Equal({"Acme Bank", "1099-INT", "2", "1 Interest income", "150.75"}, totals.Rows(0))
                         ' Each ready form has FederalIncome 10, so two forms give 20.00.
                         Assert.Equal({"", "", "", "4 Federal income tax withheld", "20.00"}, totals.Rows(1))
                         Assert.Equal("Forms ready to file: 2", totals.Totals)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ReportsFilterByPayerRecipientAndFormAndPreviewTheirPages()
        UiThread.Run(Sub()
                         SmallDatabase()
                         Dim vm As New MdiHostVm()
                         Dim rep = OpenReport(vm.ReportTotals)
                         rep.cboPayer.SelectedIndex = 1
                         rep.cboRecipient.SelectedIndex = 2
                         ' With this payer and recipient chosen, only Bob's 50.25 form remains.
                         Assert.Equal("50.25", rep.BuildReport().Rows(0)(4))
                         rep.cboTaxForms.SelectedItem = "1098"
                         ' No 1098 data exists, so the filter leaves no rows.
                         Assert.Empty(rep.BuildReport().Rows)
                         rep.cboReports.Text = vm.ReportMaster
                         ' The master report turns off the payer panel and the form type filter.
                         Assert.False(rep.pnlPayer.Enabled OrElse rep.cboTaxForms.Enabled)
                         Using watcher As New DialogWatcher("Close")
                             rep.cmdPreview.PerformClick()
                             ' The watcher records the captions of the dialogs it sees, and the
                             ' preview's caption begins with the report name.
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith(vm.ReportMaster))
                             ' The document the preview showed: three rows and the totals fit on one page.
                             Assert.Equal(1, CountPages(rep.Document, AddressOf rep.Document.Print))
                         End Using
                     End Sub)
    End Sub

    ''' <summary>The report's first page as Preview draws it (PNG).</summary>
    Private Shared Function ReportPage(name As String) As Byte()
        Dim rep = OpenReport(name)
        Using watcher As New DialogWatcher("Close")
            ' Previewing once lets the form prepare its Document for this report before it is
            ' printed again.
            rep.cmdPreview.PerformClick()
        End Using
        Dim preview As New PreviewPrintController()
        rep.Document.PrintController = preview
        rep.Document.Print()
        rep.Close()
        Using png As New MemoryStream()
            ' Returns the first page as PNG bytes, so two drawings can be compared byte by byte.
            preview.GetPreviewPageInfo()(0).Image.Save(png, Imaging.ImageFormat.Png)
            Return png.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub TheReportsDrawWholeTinsNamesAndAddresses()
        UiThread.Run(Sub()
                         TestHost.NewDatabase()
                         TestHost.UpdateDatabase()
                         Dim payer = AddPayer("Acme Widgets LLC", "12-3456789")
                         AddInt(AddRecipient(payer, "Maria Lopez", "444-55-6666", "Arlington Heights Village", "60004"), payer, 10D)
                         AddRecipient(payer, "Northwind Traders Incorporated", "555-66-7777")
                         ' Moves Northwind from a first name to EntityName2, so the reports show
                         ' it as a company name.
                         Db.UpdateDetails("UPDATE BusinessEntity SET EntityName2 = PersNameFirst, PersNameFirst = NULL WHERE PersNameFirst LIKE 'Northwind%';")
                         ' The pages of the master report and the payer list change with the last character of a TIN, a name,
                         ' an address and a company name: they are drawn.
                         Dim vm As New MdiHostVm()
                         ' Builds both reports afresh on each call, reading the current data.
                         Dim pages = Function() {ReportPage(vm.ReportMaster), ReportPage(vm.ReportPayerList)}
                         Dim before = pages()
                         For Each change In {"UPDATE BusinessEntity SET TaxId = @t WHERE EntityName1 = 'Acme Widgets LLC';",
                                             "UPDATE BusinessEntity SET PersNameFirst = 'Maria Lopes' WHERE PersNameFirst = 'Maria Lopez';",
                                             "UPDATE BusinessEntity SET AddressPostalCode = '60005' WHERE AddressPostalCode = '60004';",
                                             "UPDATE BusinessEntity SET EntityName2 = 'Northwind Traders Incorporatex' WHERE EntityName2 LIKE 'Northwind%';"}
                             ' Only the first statement uses @t; the new TIN is encrypted the same
                             ' way AddEntity stores it.
                             Db.UpdateDetails(change, BaseVm.Params("@t", DataEncryption.Encrypt("12-3456788")))
                             Dim after = pages()
                             Assert.NotEqual(before(0), after(0))
                             Assert.NotEqual(before(1), after(1))
                             ' Each change is compared with the pages after the change before it,
                             ' so every single-character edit must show on both reports.
                             before = after
                         Next
                     End Sub)
    End Sub

    <Fact>
    Public Sub EachPreviewOfAReportShowsItsPage()
        UiThread.Run(Sub()
                         SmallDatabase()
                         Dim rep = OpenReport(New MdiHostVm().ReportSummary)
                         ' Whether each preview shows its page: white in the middle of its grey area's upper half.
                         Dim pages As New List(Of Boolean)
                         Using watcher As New DialogWatcher()
                             watcher.OnDialog = Sub(f)
                                                    Dim view = DialogWatcher.AllControls(f).OfType(Of PrintPreviewControl)().Single()
                                                    Using picture As New Bitmap(view.Width, view.Height)
                                                        view.DrawToBitmap(picture, New Rectangle(Point.Empty, view.Size))
                                                        ' Samples the point at half the width and a quarter
                                                        ' of the height, which lies on the page when the
                                                        ' preview draws one.
                                                        pages.Add(picture.GetPixel(view.Width \ 2, view.Height \ 4).ToArgb() = Color.White.ToArgb())
                                                    End Using
                                                    ' Closing waits until the handler returns, so the
                                                    ' dialog isn't closed while it is still being shown.
                                                    f.BeginInvoke(New Action(AddressOf f.Close))
                                                End Sub
                             rep.cmdPreview.PerformClick()
                             ' A second preview must show its page as well, giving two entries.
                             rep.cmdPreview.PerformClick()
                         End Using
                         Assert.Equal({True, True}, pages)
                     End Sub)
    End Sub

    <Fact>
    Public Sub AReportWithNoDataSaysSoAndShowsNoPreview()
        UiThread.Run(Sub()
                         TestHost.NewDatabase()
                         TestHost.UpdateDatabase()
                         Dim vm As New MdiHostVm()
                         Dim rep = OpenReport(vm.ReportSummary)
                         Using watcher As New DialogWatcher("OK")
                             ' With no data nothing is printed, so no page is counted.
                             Assert.Equal(0, CountPages(rep.Document, AddressOf rep.cmdPreview.PerformClick))
                             ' Exactly one message appears, and its caption begins with the report
                             ' name.
                             Assert.Single(watcher.Seen, Function(s) s.StartsWith(vm.ReportSummary))
                         End Using
                     End Sub)
    End Sub

End Class
