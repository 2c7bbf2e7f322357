Imports System.Reflection
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>Forms 1098-T, 1098, 1099-R, 5498 and 1099-PATR through the Tax Forms menu, DataList and their screens.</summary>
Public Class Forms6Tests

    Private Shared ReadOnly Db As New BaseVm()
    Private Shared _host As MdiHost

    ''' <summary>Payer Acme Bank (1) with recipient Ann Baker, TINs stored encrypted as the program stores them.</summary>
    Private Shared Sub AddPayerAndRecipient()
        Db.UpdateDetails("INSERT INTO BusinessEntity (EntityName1, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode)
            VALUES ('Acme Bank', @p, '1 Main St', 'Austin', 'TX', 'US', '78701'); INSERT INTO Filer (Id, FilerEntityId) VALUES (1, last_insert_rowid());
            INSERT INTO BusinessEntity (PersNameFirst, PersNameLast, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode)
            VALUES ('Ann', 'Baker', @r, '2 Oak Ave', 'Dallas', 'TX', 'US', '75201'); INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (last_insert_rowid(), 1);",
            BaseVm.Params("@p", DataEncryption.Encrypt("12-3456789"), "@r", DataEncryption.Encrypt("123-45-6789")))
    End Sub

    ''' <summary>A new LaserLink database with a payer and one recipient (then seed), the program started, the form opened from its menu item, then body.</summary>
    Private Shared Sub WithForm(menu As String, body As Action(Of DataList, Control, DialogWatcher), Optional seed As String = ";")
        ' Setup, body and disposal all run inside one UiThread.Run call, so the controls are
        ' created and driven on the same thread.
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=1)
                         AddPayerAndRecipient()
                         ' seed runs after the payer and recipient exist, so it can remove or
                         ' change them; the 1098-T test without a student passes "DELETE FROM
                         ' Recipient;" here.
                         Db.UpdateDetails(seed)
                         ' The watcher gets the button captions it may press on dialogs shown
                         ' while the body runs, and Using ends it only after the host is disposed.
                         Using watcher As New DialogWatcher("OK", "No", "Cancel")
                             _host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
                             _host.Show()
                             ' The pumps give the host, and then the child opened by the menu
                             ' click, time to process queued messages before the next step looks
                             ' at them.
                             UiThread.Pump(500)
                             ' CallByName reads the menu item property named by menu, so each test
                             ' names its form's item as a string such as "mnu1098T".
                             CType(CallByName(_host, menu, CallType.Get), ToolStripMenuItem).PerformClick()
                             UiThread.Pump(300)
                             ' Single throws unless exactly one DataList child is open, which
                             ' holds for a host just started with one menu click.
                             Dim dl = _host.MdiChildren.OfType(Of DataList)().Single()
                             ' The form's screen is taken as the first control of pnlForm and
                             ' handed to body with the list and the watcher.
                             body(dl, dl.pnlForm.Controls(0), watcher)
                             _host.CurrMdiHostVm.BInitial = False
                             _host.Dispose()
                         End Using
                     End Sub)
    End Sub

    ''' <summary>
    ''' Calls a protected On-method of a control by reflection, as if the event came from the user.
    ''' The overload is chosen by the exact runtime type of e, so a KeyEventArgs finds
    ''' OnKeyUp(KeyEventArgs); with no argument, EventArgs.Empty selects plain overloads such as
    ''' OnClick(EventArgs).
    ''' </summary>
    Private Shared Sub Raise(c As Control, method As String, Optional e As EventArgs = Nothing)
        e = If(e, EventArgs.Empty)
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Private Shared Sub ClickRow(grid As DataGridView, row As Integer)
        ' The cell event is built for column 1 of the given row; the pump lets the screen finish
        ' loading the picked recipient or form before the asserts read it.
        grid.GetType().GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
        UiThread.Pump(300)
    End Sub

    ''' <summary>Presses DataList's Save; returns the messages the refusal listed (none when saved).</summary>
    Private Shared Function Save(dl As DataList, watcher As DialogWatcher) As List(Of String)
        ' Gathers the message lines of every MessagePresenter the watcher reports during the
        ' click; other dialogs add nothing.
        Dim listed As New List(Of String)
        watcher.OnDialog = Sub(f)
                               If TypeOf f Is MessagePresenter Then listed.AddRange(CType(f, MessagePresenter).lstMessages.Items.Cast(Of String)())
                               ' Close is posted with BeginInvoke, so it runs from the message
                               ' queue after this handler returns; every dialog is closed, listed
                               ' or not, so the Save click can finish.
                               f.BeginInvoke(New Action(AddressOf f.Close))
                           End Sub
        dl.btnSave.PerformClick()
        ' Cleared so dialogs later in the test are not added to a list already returned.
        watcher.OnDialog = Nothing
        Return listed
    End Function

    ''' <summary>A control of the screen, found by its Name.</summary>
    Private Shared Function Find(uc As Control, name As String) As Object
        ' Searches child controls at any depth; Single throws when no control, or more than one,
        ' carries the name. Returning Object lets callers reach .Text or .Checked through late
        ' binding.
        Return uc.Controls.Find(name, True).Single()
    End Function

    Private Shared Function Rows(table As String) As DataRow()
        ' The table name is built into the SQL text, so only the fixed table names of these tests
        ' are passed here.
        Return Db.GetDetails($"SELECT * FROM {table};").Rows.Cast(Of DataRow)().ToArray()
    End Function

    ''' <summary>
    ''' The jobs every form shares, as a user does them: the recipient picked from the not-ready grid,
    ''' enter (with fill) and a bad amount refused with its message, then saved; reopened from the ready
    ''' grid; corrected (amounts cleared, the new amount saved as corrected); voided (deleted after
    ''' "Delete Form", the recipient back in the not-ready grid).
    ''' </summary>
    Private Shared Sub EnterSaveReopenCorrectVoid(dl As DataList, uc As Control, watcher As DialogWatcher, table As String,
                                                  amount As TextBox, column As String, box As String, Optional fill As Action = Nothing)
        ' Row 0 is the only recipient WithForm seeds; picking it loads Baker into the screen.
        ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
        Assert.Equal("Baker", Find(uc, "txtRecipientNameLast").Text)
        fill?.Invoke()
        ' Three decimals go past whole cents, so the save is refused with one message that starts
        ' with the box label, e.g. "Box 1: enter an amount from 0 to 9,999,999,999.99.", and no
        ' row is written.
        amount.Text = "12.345"
        Assert.Equal({box & ": enter an amount from 0 to 9,999,999,999.99."}, Save(dl, watcher))
        Assert.Empty(Rows(table))
        amount.Text = "1234.5"
        Assert.Empty(Save(dl, watcher))
        ' 1234.5 is stored as the decimal 1234.5 and shows again as "1,234.50" once the form is
        ' reopened from the ready grid.
        Assert.Equal(1234.5D, Rows(table).Single()(column))
        ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
        Assert.Equal("1,234.50", amount.Text)
        ' Clicking Corrected on the reopened form empties the amount, so the correction is entered
        ' from a blank box.
        Raise(Find(uc, "chkIsCorrected"), "OnClick")
        Assert.Equal("", amount.Text)
        ' fill runs again so the fields it sets hold their values on the corrected form too.
        fill?.Invoke()
        amount.Text = "99"
        Assert.Empty(Save(dl, watcher))
        Assert.Equal(99D, Rows(table).Single()(column))
        ' The corrected save replaces the one row rather than adding a second: Single still holds,
        ' with 99 stored and IsCorrected set.
        Assert.True(CBool(Rows(table).Single()("IsCorrected")))
        ' The flag is cleared in the table itself, so the form reopened next is an uncorrected one
        ' when it is voided.
        Db.UpdateDetails($"UPDATE {table} SET IsCorrected = 0;")
        ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
        ' No is given as the answer to the void question; with it the form is expected to be
        ' deleted and the recipient to return to the not-ready grid.
        MyMsg.AutoAnswer = Function(prompt, title) MsgBoxResult.No
        Try
            Find(uc, "chkIsVoid").Checked = True
        Finally
            ' Reset in Finally so the automatic answer cannot carry into a later test, even when
            ' checking the box throws.
            MyMsg.AutoAnswer = Nothing
        End Try
        Assert.Empty(Rows(table))
        Assert.Equal(1, dl.dgvRecipFormsNotReadyForFiling.Rows.Count)
    End Sub

    <Fact>
    Public Sub Form1098TIsEnteredSavedReopenedCorrectedAndVoided()
        WithForm("mnu1098T",
            Sub(dl, uc, watcher)
                ' Checking half-time is the 1098-T fill, run before each save.
                EnterSaveReopenCorrectVoid(dl, uc, watcher, "IrsFormData1098t", Find(uc, "txtQualifiledReceived"), "AmtTuition", "Box 1",
                                           Sub() Find(uc, "chkHalfTime").Checked = True)
                ' The correction step left a dialog starting "Corrected Form" among those the
                ' watcher saw.
                Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Corrected Form"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Form1098TIsNotSavedWithoutAStudent()
        ' The seed deletes the only recipient, so the screen opens with a payer and no student.
        WithForm("mnu1098T",
            Sub(dl, uc, watcher)
                Assert.True(uc.Enabled)
                ' The expected filer name keeps its trailing space.
                Assert.Equal("Acme Bank ", Find(uc, "txtFilerName").Text)
                Find(uc, "txtQualifiledReceived").Text = "100"
                ' Save is called on the screen itself rather than through DataList; it returns
                ' Nothing when refused, a "1098-T:" dialog is shown and no row is written.
                Assert.Null(CType(uc, IrsForm1098Tuc).Save())
                Assert.Contains(watcher.Seen, Function(s) s.StartsWith("1098-T:"))
                Assert.Empty(Rows("IrsFormData1098t"))
            End Sub, "DELETE FROM Recipient;")
    End Sub

    <Fact>
    Public Sub Form1098IsEnteredSavedReopenedCorrectedAndVoided()
        WithForm("mnu1098", Sub(dl, uc, watcher) EnterSaveReopenCorrectVoid(dl, uc, watcher, "IrsFormData1098", Find(uc, "txtMortage"), "AmtMortgageInterest", "Box 1"))
    End Sub

    ''' <summary>
    ''' A date box shows a grey MM/DD/YYYY until clicked, adds the slashes as the digits come, and a
    ''' date that is not one is refused; the saved date comes back as typed.
    ''' </summary>
    Private Shared Sub DateEntry(dl As DataList, uc As Control, watcher As DialogWatcher, table As String, dateBox As String, column As String, refusal As String, fill As Action)
        ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
        Dim box As TextBox = Find(uc, dateBox)
        ' A box not yet clicked holds the grey MM/DD/YYYY as its hint.
        Assert.Equal("MM/DD/YYYY", box.Text)
        Assert.Equal(Drawing.Color.Gray, box.ForeColor)
        ' Clicking clears the hint before any digit is typed.
        Raise(box, "OnClick")
        Assert.Equal("", box.Text)
        ' A slash follows two month digits and another follows the day: "01" becomes "01/", then
        ' "01/15" becomes "01/15/", and appending "2024" gives "01/15/2024".
        box.Text = "01"
        Assert.Equal("01/", box.Text)
        box.Text &= "15"
        Assert.Equal("01/15/", box.Text)
        box.Text &= "2024"
        fill()
        ' The good date is kept so it can be put back after the bad one is refused.
        Dim typed = box.Text
        ' Month 13 and day 45 make no date, so the save returns exactly the refusal text passed in
        ' and nothing else.
        box.Text = "13/45/2024"
        Assert.Equal({refusal}, Save(dl, watcher))
        box.Text = typed
        Assert.Empty(Save(dl, watcher))
        ' The typed 01/15/2024 is stored as 15 January 2024 and shows again in the same MM/DD/YYYY
        ' form after reopening.
        Assert.Equal(New Date(2024, 1, 15), CDate(Rows(table).Single()(column)))
        ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
        Assert.Equal("01/15/2024", box.Text)
    End Sub

    <Fact>
    Public Sub Form1098DateBoxesTakeMmDdYyyyWithAutoSlashes()
        ' The fill puts 500 in box 1, so the date is the only thing the save can refuse.
        WithForm("mnu1098", Sub(dl, uc, watcher) DateEntry(dl, uc, watcher, "IrsFormData1098", "dtpOrigination", "OriginationDate",
                                                            "Box 3: enter the mortgage origination date as MM/DD/YYYY.", Sub() Find(uc, "txtMortage").Text = "500"))
    End Sub

    <Fact>
    Public Sub Form1099RIsEnteredSavedReopenedCorrectedAndVoided()
        ' Distribution code 7 is filled with every entry, including the corrected one.
        WithForm("mnu1099R", Sub(dl, uc, watcher) EnterSaveReopenCorrectVoid(dl, uc, watcher, "IrsFormData1099R", Find(uc, "txtAmtGrossDistribution"),
                                                                           "AmtGrossDistribution", "Box 1", Sub() Find(uc, "txtDistributionCode").Text = "7"))
    End Sub

    <Fact>
    Public Sub Form1099RDateBoxTakesMmDdYyyyWithAutoSlashes()
        ' Amount and distribution code are filled so the payment date is the only thing the save
        ' can refuse.
        WithForm("mnu1099R", Sub(dl, uc, watcher) DateEntry(dl, uc, watcher, "IrsFormData1099R", "dtpPaymentDate", "PaymentDate", "Box 13: enter the date of payment as MM/DD/YYYY.",
                                                             Sub()
                                                                 Find(uc, "txtAmtGrossDistribution").Text = "500"
                                                                 Find(uc, "txtDistributionCode").Text = "7"
                                                             End Sub))
    End Sub

    <Fact>
    Public Sub Form1099RNotDeterminedAndTotalDistributionExcludeEachOther()
        WithForm("mnu1099R",
            Sub(dl, uc, watcher)
                ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                Dim notDetermined As CheckBox = Find(uc, "chkIsNotDetermined"), total As CheckBox = Find(uc, "chkIsTotalDistribution")
                ' Clicking Not determined checks it; Total distribution then takes the check from
                ' it, and clicking Not determined again takes it back, so at most one of the two
                ' stays checked.
                Raise(notDetermined, "OnClick")
                Assert.True(notDetermined.Checked)
                Raise(total, "OnClick")
                Assert.Equal({False, True}, {notDetermined.Checked, total.Checked})
                Raise(notDetermined, "OnClick")
                Assert.Equal({True, False}, {notDetermined.Checked, total.Checked})
            End Sub)
    End Sub

    <Fact>
    Public Sub Form1099RStateIdComesFromThePayersListAndTheStateAndLocalLinesAreSaved()
        WithForm("mnu1099R",
            Sub(dl, uc, watcher)
                Db.UpdateDetails("INSERT INTO FilerStateId (FilerId, StateCode, StateId) VALUES (1, 'TX', '12345678901');")
                ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                Assert.Equal("TX 12345678901", Find(uc, "txtState1").Text & " " & Find(uc, "txtStateIdNo1").Text)
                Dim state2 As TextBox = Find(uc, "txtState2")
                state2.Text = "NY"
                Raise(state2, "OnLeave")
                UiThread.Pump(300)
                Assert.Contains(watcher.Seen, Function(s) s.StartsWith("State ID List:"))
                Assert.Equal("", state2.Text & Find(uc, "txtStateIdNo2").Text)
                state2.Text = "tx"
                Raise(state2, "OnKeyUp", New KeyEventArgs(Keys.X))
                Raise(state2, "OnLeave")
                Assert.Equal("TX 12345678901", state2.Text & " " & Find(uc, "txtStateIdNo2").Text)
                ' Gross amount and distribution code are filled so the save is not refused for
                ' them; the other pairs fill the state and local lines.
                For Each v In {("txtAmtGrossDistribution", "500"), ("txtDistributionCode", "7"), ("txtStateTaxWithheld1", "20"),
                               ("txtStateDistribution1", "500"), ("txtLocal1", "Dallas"), ("txtLocalTaxWithheld1", "5"), ("txtLocalDistribution2", "100")}
                    Find(uc, v.Item1).Text = v.Item2
                Next
                Assert.Empty(Save(dl, watcher))
                Dim row = Rows("IrsFormData1099R").Single()
                ' Amounts are compared as whole-number text, so the decimal scale they are stored
                ' with does not affect the check.
                Assert.Equal({"TX", "12345678901", "TX", "Dallas", "20", "500", "5", "100"},
                             {row("State1"), row("StateIDNo1"), row("State2"), row("Local1"), CDec(row("StateTaxWithheld1")).ToString("0"),
                              CDec(row("StateDistribution1")).ToString("0"), CDec(row("LocalTaxWithheld1")).ToString("0"), CDec(row("LocalDistribution2")).ToString("0")})
            End Sub)
    End Sub

    <Fact>
    Public Sub Form5498IsEnteredSavedReopenedCorrectedAndVoided()
        WithForm("mnu5498", Sub(dl, uc, watcher) EnterSaveReopenCorrectVoid(dl, uc, watcher, "IrsFormData5498", Find(uc, "txtAmtIraContributions"), "AmtIraContributions", "Box 1"))
    End Sub

    <Fact>
    Public Sub Form5498RmdDateTakesMmDdYyyyWithAutoSlashes()
        WithForm("mnu5498", Sub(dl, uc, watcher) DateEntry(dl, uc, watcher, "IrsFormData5498", "dptDateRMD", "DateRMD", "Box 12a: enter the RMD date as MM/DD/YYYY.",
                                                            Sub() Find(uc, "txtAmtRMD").Text = "500"))
    End Sub

    <Fact>
    Public Sub Form5498IraSepSimpleAndRothExcludeEachOther()
        WithForm("mnu5498",
            Sub(dl, uc, watcher)
                ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                Dim boxes = {"chkIsIRA", "chkIsSEP", "chkIsSIMPLE", "chkIsRothIRA"}.Select(Function(n) CType(Find(uc, n), CheckBox)).ToArray()
                ' Checking each box in turn leaves only that one checked; unchecking the last then
                ' leaves none, so the four act as a single choice that may be empty.
                For Each box In boxes
                    box.Checked = True
                    Assert.Equal(boxes.Select(Function(b) b Is box), boxes.Select(Function(b) b.Checked))
                Next
                boxes(3).Checked = False
                Assert.DoesNotContain(boxes, Function(b) b.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub Form5498CodeBoxesAreArrangedShowTheirHintsAndABadCodeIsRefused()
        WithForm("mnu5498",
            Sub(dl, uc, watcher)
                ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                Dim postponed As TextBox = Find(uc, "txtCodePostponed"), repayments As TextBox = Find(uc, "txtCodeRepayments")
                ' Entering the box shows its hint label insPostponed, and leaving hides it again.
                Raise(postponed, "OnEnter")
                Assert.True(Find(uc, "insPostponed").Visible)
                ' On leave "df" becomes "FD" and later "rq" becomes "QR", the forms in which the
                ' codes are stored.
                postponed.Text = "df"
                Raise(postponed, "OnLeave")
                Assert.Equal("FD", postponed.Text)
                Assert.False(Find(uc, "insPostponed").Visible)
                repayments.Text = "rq"
                Raise(repayments, "OnLeave")
                Assert.Equal("QR", repayments.Text)
                ' Handled set to True means the repayments box refused the key 'x'.
                Dim key As New KeyPressEventArgs("x"c)
                Raise(repayments, "OnKeyPress", key)
                Assert.True(key.Handled)
                ' An asset amount with an empty asset code brings the Box 15b refusal as the only
                ' message.
                For Each v In {("txtAmtPostponed", "300"), ("txtYearPostponed", "2022"), ("txtAmtRepayments", "200"), ("txtAmtAssetFairMarket", "100"), ("txtCodeAsset", "")}
                    Find(uc, v.Item1).Text = v.Item2
                Next
                Assert.Equal({"Box 15b: enter one or two asset codes from A to H."}, Save(dl, watcher))
                Find(uc, "txtCodeAsset").Text = "AB"
                ' With the asset code fixed, "XY" is refused as a repayment code; "QR" then lets
                ' the save through.
                repayments.Text = "XY"
                Assert.Equal({"Box 14b: enter the repayment code QR, DD or BA."}, Save(dl, watcher))
                repayments.Text = "QR"
                Assert.Empty(Save(dl, watcher))
                Dim row = Rows("IrsFormData5498").Single()
                ' The stored values are the arranged codes, the year as typed and the asset code.
                Assert.Equal({"FD", "2022", "QR", "AB"}, {row("CodePostponed"), row("YearPostponed"), row("CodeRepayments"), row("CodeAsset")})
            End Sub)
    End Sub

    <Fact>
    Public Sub Form1099PatrIsEnteredSavedReopenedCorrectedAndVoided()
        WithForm("mnu1099Patr", Sub(dl, uc, watcher) EnterSaveReopenCorrectVoid(dl, uc, watcher, "IrsFormData1099Patr", Find(uc, "txtAmtPatronage"), "AmtPatronage", "Box 1",
                                                                              Sub() Find(uc, "chkIsCoop").Checked = True))
    End Sub

    <Fact>
    Public Sub Form1099PatrOtherCreditsNeedTheirKindAndTheTextIsKept()
        WithForm("mnu1099Patr",
            Sub(dl, uc, watcher)
                ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                Dim amount As TextBox = Find(uc, "txtAmtOtherCredits"), kind As TextBox = Find(uc, "txtOtherCredits")
                ' An amount with no kind is refused for Box 12.
                amount.Text = "75"
                Assert.Equal({"Box 12: enter the kind of the other credits and deductions."}, Save(dl, watcher))
                ' A kind with no amount brings two messages: the general one, since no amount at
                ' all is entered, then the Box 12 one.
                amount.Text = ""
                kind.Text = "Energy credit"
                Assert.Equal({"Enter at least one amount.", "Box 12: enter the amount of the other credits and deductions."}, Save(dl, watcher))
                amount.Text = "75"
                Assert.Empty(Save(dl, watcher))
                Assert.Equal("Energy credit", Rows("IrsFormData1099Patr").Single()("OtherCredits"))
                ' Reopened, the kind text comes back and the amount shows with two decimals.
                ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                Assert.Equal("Energy credit 75.00", kind.Text & " " & amount.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheInstructionsLinkOfEachFormOpensItsPdf()
        ' The test expects the opener under the repository's stubs folder to write the opened path
        ' into this log.
        Dim log = Path.Combine(TestHost.RepoRoot, "stubs", "opened.log")
        Dim opened As New List(Of String)
        For Each menu In {"mnu1098T", "mnu1098", "mnu1099R", "mnu5498", "mnu1099Patr"}
            ' Deleted before each form, so a log that appears was written by this form's link.
            File.Delete(log)
            WithForm(menu,
                Sub(dl, uc, watcher)
                    Raise(Find(uc, "lblInstruction"), "OnClick")
                    ' Waits up to 50 pumps of 100 ms, five seconds in all; ReadAllText then fails
                    ' if the log never came.
                    For i = 1 To 50
                        If File.Exists(log) Then Exit For
                        UiThread.Pump(100)
                    Next
                End Sub)
            ' Only the file name of the logged path is compared, not its folder.
            opened.Add(Path.GetFileName(File.ReadAllText(log).Trim()))
        Next
        File.Delete(log)
        ' 1099-R and 5498 share one instructions file, so it appears twice, in menu order.
        Assert.Equal({"i1098e and 1098t.pdf", "i1098.pdf", "i1099r and 5498.pdf", "i1099r and 5498.pdf", "i1099patr.pdf"}, opened)
    End Sub

End Class
