Imports System.Reflection
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>Form 1099-INT through the Tax Forms menu, DataList and IrsForm1099IntUc.</summary>
Public Class Form1099IntTests

    ''' <summary>
    ''' Seeds and reads whichever database TestHost.NewDatabase created last; WithInt creates one
    ''' before each seed.
    ''' </summary>
    Private Shared ReadOnly Db As New BaseVm()

    ''' <summary>
    ''' Three statements in one call. last_insert_rowid carries the new BusinessEntity id into
    ''' Filer, and the final SELECT returns the Filer id that the other helpers take.
    ''' </summary>
    Private Shared Function AddPayer(name As String) As Integer
        Return CInt(Db.GetValue("INSERT INTO BusinessEntity (EntityName1, TaxId, AddressCountryCode) VALUES (@n, @t, 'US'); INSERT INTO Filer (FilerEntityId) VALUES (last_insert_rowid()); SELECT last_insert_rowid();",
            BaseVm.Params("@n", name, "@t", DataEncryption.Encrypt("12-3456789"))))
    End Function

    ''' <summary>
    ''' Every recipient is named Ann, lives in TX and has the same encrypted tax ID. The returned
    ''' value is the Recipient id, read after its insert.
    ''' </summary>
    Private Shared Function AddRecipient(filerId As Integer, last As String) As Integer
        Return CInt(Db.GetValue("INSERT INTO BusinessEntity (PersNameFirst, PersNameLast, TaxId, AddressStateOrProvince, AddressCountryCode)
            VALUES ('Ann', @l, @t, 'TX', 'US'); INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (last_insert_rowid(), @f); SELECT last_insert_rowid();",
            BaseVm.Params("@l", last, "@t", DataEncryption.Encrypt("123-45-6789"), "@f", filerId)))
    End Function

    ''' <summary>A finished form as the program stores it; flags is SQL run after it.</summary>
    Private Shared Sub AddForm(recipientId As Integer, clientId As Integer, Optional flags As String = "")
        ' FilerId is copied from the Recipient row, so the form always matches its recipient's
        ' payer. Its interest of 500 shows as "500.00". The flags SQL runs after the insert and
        ' touches every row unless it has a WHERE clause.
        Db.UpdateDetails("INSERT INTO IrsFormData1099Int (RecipientId, FilerId, ClientId, InterestIncome, IsFATCA, IsSecondTaxIdNoted, IsFinished)
            SELECT Id, FilerId, @c, 500, 0, 0, 1 FROM Recipient WHERE Id = @r;" & flags, BaseVm.Params("@r", recipientId, "@c", clientId))
    End Sub

    Private Shared _host As MdiHost

    ''' <summary>
    ''' Clicking the 1099-INT menu opens the DataList as an MDI child; Single also asserts that only
    ''' one opened.
    ''' </summary>
    Private Shared Function OpenInt() As DataList
        _host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
        _host.Show()
        UiThread.Pump(500)
        _host.mnu1099Int.PerformClick()
        UiThread.Pump(300)
        Return _host.MdiChildren.OfType(Of DataList)().Single()
    End Function

    Private Shared Sub CloseHost()
        ' After disposal, the next OpenInt gets a new host from My.Forms, which is how the restart
        ' test reopens the program.
        _host.CurrMdiHostVm.BInitial = False
        _host.Dispose()
    End Sub

    ''' <summary>A new database seeded by seed, the program started and 1099-INT opened from its menu, then body.</summary>
    Private Shared Sub WithInt(seed As Action, body As Action(Of DataList, IrsForm1099IntUc, DialogWatcher), ParamArray answers As String())
        ' Seeding happens before the host starts, so the list loads the seeded rows. This database
        ' is edition 1 but not registered.
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(edition:=1)
                         seed()
                         ' The watcher covers the whole life of the host, so dialogs raised while
                         ' it starts and closes are answered too. Without explicit answers the
                         ' default set is used.
                         Using watcher As New DialogWatcher(If(answers.Length > 0, answers, {"Cancel", "OK", "No", "Continue"}))
                             Dim dl = OpenInt()
                             body(dl, dl.IrsForm1099IntUc1, watcher)
                             CloseHost()
                         End Using
                     End Sub)
    End Sub

    ''' <summary>Raises a protected event method (OnClick, OnLeave ...) as the user's action would.</summary>
    Private Shared Sub Raise(c As Control, method As String, Optional e As EventArgs = Nothing)
        e = If(e, EventArgs.Empty)
        ' The method is looked up by the exact type of e, so OnKeyUp needs a KeyEventArgs and
        ' OnLeave the plain EventArgs. NonPublic also finds protected On* methods inherited from
        ' the control's base classes.
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Private Shared Sub ClickRow(grid As DataGridView, row As Integer)
        ' Always clicks column 1 of the row, as a user click would, then pumps so the screen can
        ' load the form.
        grid.GetType().GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
        UiThread.Pump(300)
    End Sub

    Private Shared Function Forms() As DataRow()
        ' Returns every 1099-INT row, whatever its payer or recipient.
        Return Db.GetDetails("SELECT * FROM IrsFormData1099Int;").Rows.Cast(Of DataRow)().ToArray()
    End Function

    <Fact>
    Public Sub OpenListsThePayersAndTheirRecipients()
        WithInt(Sub()
                    AddRecipient(AddPayer("Acme Bank"), "Baker")
                    AddPayer("Zenith Credit")
                End Sub,
                Sub(dl, uc, watcher)
                    Assert.Contains("datalist", dl.Name.ToLower())
                    Assert.Equal(2, dl.lstFilers.Items.Count)
                    Assert.Equal("Acme Bank", dl.SelectedFiler.EntityName1)
                    ' Recipients are listed as "Last, First" in column 1.
                    Assert.Equal("Baker, Ann", dl.dgvRecipFormsNotReadyForFiling(1, 0).Value)
                    Assert.Equal(0, dl.dgvRecipFormsReadyForFiling.Rows.Count)
                    Assert.False(uc.Enabled)
                    ' A payer without recipients gets the payer-only form.
                    dl.lstFilers.SelectedIndex = 1
                    Assert.True(uc.Enabled)
                    Assert.Equal("Zenith Credit ", uc.txtFilerName.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub EnterAndSaveMovesTheFormToTheReadyGridAndItReopensAfterARestart()
        WithInt(Sub() AddRecipient(AddPayer("Acme Bank"), "Baker"),
                Sub(dl, uc, watcher)
                    ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                    Assert.Equal("Baker", uc.txtRecipientNameLast.Text)
                    ' The tax ID is stored encrypted and shown decrypted.
                    Assert.Equal("123-45-6789", uc.txtFederalNum.Text)
                    uc.txtInterestIncome.Text = "1234.5"
                    uc.txtFederalIncome.Text = "100"
                    dl.btnSave.PerformClick()
                    Assert.Equal(0, dl.dgvRecipFormsNotReadyForFiling.Rows.Count)
                    Assert.Equal(1, dl.dgvRecipFormsReadyForFiling.Rows.Count)
                    Assert.Equal(1234.5D, Forms().Single()("InterestIncome"))
                    CloseHost()
                    ' The host is reopened on the same database. The saved amounts come back
                    ' formatted (1234.5 shows as "1,234.50"), and Void becomes available for a
                    ' saved form.
                    dl = OpenInt()
                    ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                    Assert.Equal("1,234.50", dl.IrsForm1099IntUc1.txtInterestIncome.Text)
                    Assert.Equal("100.00", dl.IrsForm1099IntUc1.txtFederalIncome.Text)
                    Assert.True(dl.IrsForm1099IntUc1.chkIsVoid.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub SaveRefusesWithoutARecipientAndListsTheBrokenRules()
        Dim listed As New List(Of String)
        WithInt(Sub() AddRecipient(AddPayer("Acme Bank"), "Baker"),
                Sub(dl, uc, watcher)
                    ' With no recipient chosen, Save returns Nothing and only shows the
                    ' "1099-INT:" message.
                    Assert.Null(uc.Save())
                    Assert.Contains(watcher.Seen, Function(s) s.StartsWith("1099-INT:"))
                    ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                    ' Three broken rules at once: a 4-digit RTN, foreign tax with no country, and
                    ' state TX with no state ID for this payer. The list below expects their
                    ' messages in that order.
                    uc.txtPayerRTN.Text = "1234"
                    uc.txtForeignTax.Text = "12"
                    uc.txtState1.Text = "TX"
                    ' Copies the rule list out of MessagePresenter, then closes every dialog.
                    watcher.OnDialog = Sub(f)
                                           If TypeOf f Is MessagePresenter Then listed.AddRange(CType(f, MessagePresenter).lstMessages.Items.Cast(Of String)())
                                           f.BeginInvoke(New Action(AddressOf f.Close))
                                       End Sub
                    dl.btnSave.PerformClick()
                    Assert.Equal({"Payer's RTN must be 9 digits.", "Box 7: enter the foreign country or U.S. possession of the foreign tax paid.",
                                  "State 1: enter the payer's state ID."}, listed)
                    Assert.Empty(Forms())
                    ' Nothing was written, and the screen still counts the edits as changes.
                    Assert.True(uc.Changes())
                    uc.txtForeignTax.Text = ""
                    uc.txtPayerRTN.Text = ""
                    uc.txtState1.Text = ""
                    listed.Clear()
                    dl.btnSave.PerformClick()
                    ' With every box empty, the only rule left is that at least one amount is
                    ' required.
                    Assert.Equal({"Enter at least one amount."}, listed)
                End Sub)
    End Sub

    <Fact>
    Public Sub LeavingWithUnsavedChangesAsksFirst()
        WithInt(Sub()
                    Dim filerId = AddPayer("Acme Bank")
                    AddRecipient(filerId, "Baker")
                    AddRecipient(filerId, "Carter")
                End Sub,
                Sub(dl, uc, watcher)
                    ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                    uc.txtInterestIncome.Text = "10"
                    Dim before = watcher.Seen.Count
                    ' The change prompt is answered Cancel (WithInt's answer), so the screen stays
                    ' on Baker.
                    ClickRow(dl.dgvRecipFormsNotReadyForFiling, 1)
                    Assert.Equal("Baker", uc.txtRecipientNameLast.Text)
                    ' No discards the edit and moves to Carter. That makes two prompts, and
                    ' nothing is saved.
                    watcher.Answers = {"No"}
                    ClickRow(dl.dgvRecipFormsNotReadyForFiling, 1)
                    Assert.Equal("Carter", uc.txtRecipientNameLast.Text)
                    Assert.Equal(before + 2, watcher.Seen.Count)
                    Assert.Empty(Forms())
                End Sub, "Cancel")
    End Sub

    <Fact>
    Public Sub CorrectingAFormSavesTheNewAmountsAsCorrected()
        WithInt(Sub() AddForm(AddRecipient(AddPayer("Acme Bank"), "Baker"), 1),
                Sub(dl, uc, watcher)
                    ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                    Assert.Equal("500.00", uc.txtInterestIncome.Text)
                    ' Raised as a click, because the correction dialog hangs off the click rather
                    ' than Checked. After OK the amounts are cleared for re-entry.
                    Raise(uc.chkIsCorrected, "OnClick")
                    UiThread.Pump(300)
                    Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Corrected Form"))
                    Assert.Equal("", uc.txtInterestIncome.Text)
                    uc.txtInterestIncome.Text = "450"
                    dl.btnSave.PerformClick()
                    Assert.Equal(450D, Forms().Single()("InterestIncome"))
                    Assert.True(CBool(Forms().Single()("IsCorrected")))
                    Assert.True(uc.chkIsCorrected.Checked)
                End Sub, "OK")
    End Sub

    <Fact>
    Public Sub VoidingAFormDeletesItAndTheRecipientIsNotReadyAgain()
        WithInt(Sub() AddForm(AddRecipient(AddPayer("Acme Bank"), "Baker"), 1),
                Sub(dl, uc, watcher)
                    ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                    Dim asked As New List(Of String)
                    ' MyMsg.AutoAnswer records each prompt and answers No; the Finally puts back
                    ' real message boxes for later tests.
                    MyMsg.AutoAnswer = Function(prompt, title)
                                           asked.Add(prompt)
                                           Return MsgBoxResult.No
                                       End Function
                    Try
                        uc.chkIsVoid.Checked = True
                    Finally
                        MyMsg.AutoAnswer = Nothing
                    End Try
                    Assert.Equal({BaseIrsFormVm.VoidRegularForm}, asked)
                    ' Even with No as the answer, the form row is deleted and the recipient
                    ' returns to the not-ready grid.
                    Assert.Empty(Forms())
                    Assert.Equal(1, dl.dgvRecipFormsNotReadyForFiling.Rows.Count)
                    Assert.Equal(0, dl.dgvRecipFormsReadyForFiling.Rows.Count)
                    Assert.False(uc.Enabled OrElse dl.btnSave.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub VoidIsRefusedForCorrectedAndEfiledFormsAndAPrintedFormOffersACorrection()
        WithInt(Sub() AddForm(AddRecipient(AddPayer("Acme Bank"), "Baker"), 1, "UPDATE IrsFormData1099Int SET IsPrinted = 1;"),
                Sub(dl, uc, watcher)
                    Dim answer = MsgBoxResult.Cancel
                    ' Applies the flags SQL, then selects the ready row again so the screen
                    ' reloads it before Void is checked; ";" changes nothing.
                    Dim void = Sub(flags As String)
                                   Db.UpdateDetails(flags)
                                   ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                                   uc.chkIsVoid.Checked = True
                                   UiThread.Pump(300)
                               End Sub
                    Dim refusals = Function() watcher.Seen.Where(Function(s) s.StartsWith("1099-INT:")).Count()
                    ' Returns the current value of answer, so each void call below can get a
                    ' different reply.
                    MyMsg.AutoAnswer = Function(prompt, title) answer
                    Try
                        ' A printed form with Cancel: Void unchecks itself and nothing is deleted.
                        void(";")
                        Assert.False(uc.chkIsVoid.Checked OrElse dl.IsDeleted)
                        ' Yes accepts the offered correction instead of the void; the Corrected
                        ' Form dialog is answered OK.
                        answer = MsgBoxResult.Yes
                        void(";")
                        Assert.True(uc.chkIsCorrected.Checked)
                        Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Corrected Form"))
                        Dim before = refusals()
                        ' A corrected form and an e-filed form are each refused with one
                        ' "1099-INT:" message, two in total.
                        void("UPDATE IrsFormData1099Int SET IsCorrected = 1;")
                        void("UPDATE IrsFormData1099Int SET IsCorrected = 0, IsPrinted = 0, IsEfiled = 1;")
                        Assert.Equal(before + 2, refusals())
                    Finally
                        MyMsg.AutoAnswer = Nothing
                    End Try
                    Assert.Single(Forms())
                    Assert.False(uc.chkIsVoid.Checked)
                End Sub, "OK", "No")
    End Sub

    <Fact>
    Public Sub StateIdComesFromThePayersListAndAnUnknownStateOpensTheStateIdForm()
        WithInt(Sub()
                    Dim filerId = AddPayer("Acme Bank")
                    AddRecipient(filerId, "Baker")
                    Db.UpdateDetails("INSERT INTO FilerStateId (FilerId, StateCode, StateId) VALUES (@f, 'TX', '12345678901');", BaseVm.Params("@f", filerId))
                End Sub,
                Sub(dl, uc, watcher)
                    ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                    ' State 1 is filled with TX and the payer's stored ID for TX.
                    Assert.Equal("TX", uc.txtState1.Text)
                    Assert.Equal("12345678901", uc.txtStateIDNo1.Text)
                    ' The lookup matches lowercase "tx" too, on key up.
                    uc.txtState2.Text = "tx"
                    Raise(uc.txtState2, "OnKeyUp", New KeyEventArgs(Keys.X))
                    Assert.Equal("12345678901", uc.txtStateIDNo2.Text)
                    ' NY has no ID in the payer's list, so leaving the box shows the State ID List
                    ' message (OK) and opens the State ID form (Close), after which both boxes are
                    ' empty.
                    uc.txtState2.Text = "NY"
                    Raise(uc.txtState2, "OnLeave")
                    UiThread.Pump(300)
                    Assert.Contains(watcher.Seen, Function(s) s.StartsWith("State ID List:"))
                    Assert.Contains(watcher.Seen, Function(s) s.StartsWith("State ID:"))
                    Assert.Equal("", uc.txtState2.Text & uc.txtStateIDNo2.Text)
                End Sub, "OK", "Close")
    End Sub

    <Fact>
    Public Sub InstructionsLinkOpensTheInstructionsPdf()
        Dim log = Path.Combine(TestHost.RepoRoot, "stubs", "opened.log")
        ' Deleted first so a log left by an earlier run cannot satisfy the check.
        File.Delete(log)
        WithInt(Sub() AddPayer("Acme Bank"),
                Sub(dl, uc, watcher)
                    Raise(uc.lblInstruction, "OnClick")
                    ' The document opens on its own schedule, so the test polls up to 50 times,
                    ' 100 ms apart.
                    For i = 1 To 50
                        If File.Exists(log) Then Exit For
                        UiThread.Pump(100)
                    Next
                End Sub)
        ' Read after WithInt has closed the host; the log holds the path that was opened.
        Assert.EndsWith(Path.Combine("Instructions", "i1099int.pdf"), File.ReadAllText(log).Trim())
        File.Delete(log)
    End Sub

    <Fact>
    Public Sub AFormWithoutAScreenAnswersNotAvailable()
        WithInt(Sub() AddPayer("Acme Bank"),
                Sub(dl, uc, watcher)
                    ' A form with no screen shows a message captioned with its menu text and a
                    ' colon. The 1099-INT list that WithInt opened is gone afterwards as well.
                    For Each item In {_host.mnu1099A, _host.mnu1095C}
                        item.PerformClick()
                        UiThread.Pump(300)
                        Assert.Contains(watcher.Seen, Function(s) s.StartsWith(item.Text & ":"))
                        Assert.Empty(_host.MdiChildren.OfType(Of DataList)())
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub AmountBoxesTakeDigitsOnlyAndAreFormattedOnLeave()
        WithInt(Sub() AddRecipient(AddPayer("Acme Bank"), "Baker"),
                Sub(dl, uc, watcher)
                    ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                    Dim key As New KeyPressEventArgs("a"c)
                    ' A letter is marked Handled, so typing cannot enter it.
                    Raise(uc.txtInterestIncome, "OnKeyPress", key)
                    Assert.True(key.Handled)
                    Dim leave = Function(box As TextBox, text As String)
                                    box.Text = text
                                    Raise(box, "OnLeave")
                                    Return box.Text
                                End Function
                    ' 1234567.8 becomes "1,234,567.80". A zero in an interest box is blanked,
                    ' while a state withholding box keeps "0.00". Text that is not a number
                    ' ("12a", set directly, past the key filter) is left as it is.
                    Assert.Equal("1,234,567.80", leave(uc.txtInterestIncome, "1234567.8"))
                    Assert.Equal("", leave(uc.txtInterestIncome, "0"))
                    Assert.Equal("0.00", leave(uc.txtStateTaxWithheld1, "0"))
                    Assert.Equal("12a", leave(uc.txtInterestIncome, "12a"))
                    ' On a corrected form a zero stays as "0.00" rather than being blanked.
                    uc.chkIsCorrected.Checked = True
                    Assert.Equal("0.00", leave(uc.txtInterestIncome, "0"))
                End Sub)
    End Sub

    <Fact>
    Public Sub ThePaperAndEfileChoiceFiltersTheReadyGrid()
        WithInt(Sub()
                    Dim filerId = AddPayer("Acme Bank")
                    AddForm(AddRecipient(filerId, "Baker"), 1)
                    AddForm(AddRecipient(filerId, "Carter"), 2, "UPDATE IrsFormData1099Int SET IsEFile = 1 WHERE ClientId = 2;")
                    AddRecipient(filerId, "Davis")
                End Sub,
                Sub(dl, uc, watcher)
                    ' Select is lazy, so each choice is applied only when Assert.Equal enumerates
                    ' counts. That happens in the order All, Paper, E-file, which leaves E-file
                    ' selected. Baker's form is paper and Carter's is e-file, so the counts are 2,
                    ' 1 and 1.
                    Dim counts = {"All", "Paper", "E-file"}.Select(Function(choice)
                                                                       dl.cbGetEfile.SelectedItem = choice
                                                                       Return dl.dgvRecipFormsReadyForFiling.Rows.Count
                                                                   End Function)
                    Assert.Equal({2, 1, 1}, counts)
                    ' A saved form that the filter hides leaves the screen, for the screens take a
                    ' shown saved form for the ready grid's current row (its recipient boxes threw).
                    ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                    uc.txtInterestIncome.Text = "50"
                    dl.btnSave.PerformClick()
                    ' Davis's new form is not marked e-file, so the E-file filter hides it and the
                    ' screen disables itself.
                    Assert.Equal({3, False}, {Forms().Length, uc.Enabled})
                    ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                    ' Carter's e-file row is showing; switching to Paper hides it and clears the
                    ' screen.
                    dl.cbGetEfile.SelectedItem = "Paper"
                    Assert.False(uc.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub EditingTheRecipientOfASavedFormKeepsThatFormOnTheScreen()
        WithInt(Sub()
                    Dim filerId = AddPayer("Acme Bank")
                    AddForm(AddRecipient(filerId, "Baker"), 1)
                    AddForm(AddRecipient(filerId, "Carter"), 2)
                    ' The update has no WHERE clause, so every entity, payer included, gets a full
                    ' address.
                    Db.UpdateDetails("UPDATE BusinessEntity SET AddressStreetLine1 = '2 Oak Ave', AddressCity = 'Dallas', AddressPostalCode = '75201';")
                End Sub,
                Sub(dl, uc, watcher)
                    ' The screen finds the form's row again by its place in the ready grid.
                    ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                    ' The Filer dialog that opens gets the last name Zeller, and Save is posted.
                    watcher.OnDialog = Sub(f)
                                           Dim d = DirectCast(f, Filer)
                                           d.txtLastName.Text = "Zeller"
                                           d.BeginInvoke(New Action(AddressOf d.btnSave.PerformClick))
                                       End Sub
                    Raise(uc.txtRecipientNameLast, "OnClick")
                    ' After the edit the screen shows Zeller but still holds TransId 1, the form
                    ' selected in the first ready row.
                    Assert.Equal({"Zeller", "1"}, {uc.txtRecipientNameLast.Text, uc.Vm.TransId})
                End Sub)
    End Sub

End Class
