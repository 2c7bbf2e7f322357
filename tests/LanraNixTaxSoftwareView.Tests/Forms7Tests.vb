Imports System.Reflection
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>W-2, W-3, 1096, W-2G and 1094-C through the Tax Forms menu, DataList and the form screens.</summary>
Public Class Forms7Tests

    Private Shared ReadOnly Db As New BaseVm()

    Private Shared Function AddPayer(name As String) As Integer
        ' Inserts a company payer and its Filer row and returns the Filer Id read by the final
        ' last_insert_rowid(). The payer kind '941' and employer kind 'None apply' are what the
        ' W-3 screen shows checked.
        Return CInt(Db.GetValue("INSERT INTO BusinessEntity (EntityName1, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode, CompKindOfPayer, CompKindOfEmployer)
            VALUES (@n, @t, '1 Main St', 'Austin', 'TX', 'US', '78701', '941', 'None apply'); INSERT INTO Filer (FilerEntityId) VALUES (last_insert_rowid()); SELECT last_insert_rowid();",
            BaseVm.Params("@n", name, "@t", DataEncryption.Encrypt("12-3456789"))))
    End Function

    Private Shared Function AddRecipient(filerId As Integer, last As String) As Integer
        ' Returns the Recipient Id read after the Recipient insert; the entity is a person with
        ' IsTaxIdSSN set, whose encrypted SSN the W-2G screen shows as 123-45-6789.
        Return CInt(Db.GetValue("INSERT INTO BusinessEntity (PersNameFirst, PersNameMiddle, PersNameLast, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode, IsTaxIdSSN)
            VALUES ('Ann', '', @l, @t, '2 Oak Ave', 'Dallas', 'TX', 'US', '75201', 1); INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (last_insert_rowid(), @f); SELECT last_insert_rowid();",
            BaseVm.Params("@l", last, "@t", DataEncryption.Encrypt("123-45-6789"), "@f", filerId)))
    End Function

    Private Shared _host As MdiHost

    Private Shared Function Open(menu As ToolStripMenuItem) As DataList
        ' Opens a form from its menu item and returns the one DataList child; Single throws if
        ' none or more than one is open, so a test closes a list before opening the same form
        ' again.
        menu.PerformClick()
        UiThread.Pump(300)
        Return _host.MdiChildren.OfType(Of DataList)().Single()
    End Function

    ''' <summary>A new database seeded by seed, the program started, then body with the watcher.</summary>
    Private Shared Sub WithHost(seed As Action, body As Action(Of MdiHost, DialogWatcher), Optional edition As Integer = 1, Optional answers As String() = Nothing)
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         ' edition goes to the new database; the 1094-C tests pass 3.
                         TestHost.NewDatabase(edition:=edition)
                         ' seed runs after the database exists and before the host starts, so the
                         ' screens load what it inserted.
                         seed()
                         ' Without answers the watcher gets Cancel, OK, No and Continue; a test
                         ' passes its own captions when its dialogs need others, such as Close.
                         Using watcher As New DialogWatcher(If(answers, {"Cancel", "OK", "No", "Continue"}))
                             _host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
                             _host.Show()
                             UiThread.Pump(500)
                             body(_host, watcher)
                             _host.CurrMdiHostVm.BInitial = False
                             _host.Dispose()
                         End Using
                     End Sub)
    End Sub

    Private Shared Sub Raise(c As Control, method As String, Optional e As EventArgs = Nothing)
        e = If(e, EventArgs.Empty)
        ' Same reflective event call as in the other form tests: the overload is picked by the
        ' runtime type of e.
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Private Shared Sub Type(t As TextBox, text As String)
        ' Sets the text and then raises OnLeave, so work the screen does when a box is left, such
        ' as computing boxes 4 and 6 or capping box 3, runs as after real typing.
        t.Text = text
        Raise(t, "OnLeave")
    End Sub

    Private Shared Sub ClickRow(grid As DataGridView, row As Integer)
        ' Picks a grid row through OnCellClick on column 1, then pumps so the screen can load it.
        grid.GetType().GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
        UiThread.Pump(300)
    End Sub

    Private Shared Function Rows(table As String) As DataRow()
        ' The table name goes into the SQL text, so only fixed names from these tests are used.
        Return Db.GetDetails($"SELECT * FROM {table};").Rows.Cast(Of DataRow)().ToArray()
    End Function

    ' ---- W-2 ----

    <Fact>
    Public Sub W2IsEnteredWithBoxes4And6ComputedSavedAndReopened()
        WithHost(Sub() AddRecipient(AddPayer("Acme Co"), "Baker"),
                 Sub(host, watcher)
                     Dim dl = Open(host.mnuW2)
                     Dim uc = dl.UcIrsFormW2
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' With wages, social security wages and Medicare wages at 50,000, box 4
                     ' becomes 50,000 × 6.2% = 3,100.00 and box 6 becomes 50,000 × 1.45% = 725.00.
                     Type(uc.txtWages, "50000")
                     Type(uc.txtSSWages, "50000")
                     Type(uc.txtMedicareWagesTips, "50000")
                     Assert.Equal("3,100.00", uc.txtSSTWH.Text)
                     Assert.Equal("725.00", uc.txtMedicareTWH.Text)
                     ' Box 12a starts at "(none)"; DD is then chosen and stored as the text "DD"
                     ' with 1,200 as its amount.
                     Assert.Equal("(none)", uc.cbbCodeA.Text)
                     uc.cbbCodeA.SelectedValue = W2Box12CodesEnum.DD
                     Type(uc.txtAmtA, "1200")
                     dl.btnSave.PerformClick()
                     UiThread.Pump(200)
                     Dim row = Rows("IrsFormDataW2").Single()
                     Assert.Equal({3100D, 725D, 1200D}, {CDec(row("AmtSSTWH")), CDec(row("AmtMedicareTWH")), CDec(row("AmtA"))})
                     Assert.Equal("DD", row("CodeA"))
                     ' The wages box is emptied before reopening, so the 50,000.00 seen after the
                     ' click comes from the saved row.
                     uc.txtWages.Text = ""
                     ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                     Assert.Equal("50,000.00", uc.txtWages.Text)
                     Assert.StartsWith("DD ", uc.cbbCodeA.Text)
                     ' Changes() is False right after loading, so a reopened saved form has
                     ' nothing pending.
                     Assert.False(uc.Changes())
                 End Sub, answers:={"No", "OK"})
    End Sub

    <Fact>
    Public Sub W2WarnsAtTheSocialSecurityLimitsAndCapsBox3AtTheWageBase()
        WithHost(Sub() AddRecipient(AddPayer("Acme Co"), "Baker"),
                 Sub(host, watcher)
                     Dim dl = Open(host.mnuW2)
                     Dim uc = dl.UcIrsFormW2
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' Counts the dialogs starting with "Reminder" seen so far, so each step can
                     ' show it added exactly one.
                     Dim reminders = Function() watcher.Seen.Where(Function(s) s.StartsWith("Reminder")).Count()
                     ' 200,000 is above the wage base, so a reminder shows, box 3 is capped at
                     ' 160,200.00 and box 4 becomes 160,200 × 6.2% = 9,932.40.
                     Type(uc.txtSSWages, "200000")
                     Assert.Equal(1, reminders())
                     Assert.Equal("160,200.00", uc.txtSSWages.Text)
                     Assert.Equal("9,932.40", uc.txtSSTWH.Text)
                     ' A box 4 of 9,999, above that tax, brings a second reminder.
                     Type(uc.txtSSTWH, "9999")
                     Assert.Equal(2, reminders())
                     ' Tips of 10 on top of capped wages pass the base again, 160,200 + 10, and
                     ' bring a third reminder.
                     Type(uc.txtSSTips, "10")
                     Assert.Equal(3, reminders())
                     ' Set without leaving the box, so no reminder; Save still returns a single
                     ' error, keyed AmtSSWages, and writes no row.
                     uc.txtSSTWH.Text = "9,932.40"
                     Dim errors = uc.Save()
                     Assert.Equal({"AmtSSWages"}, errors.Keys)
                     Assert.Empty(Rows("IrsFormDataW2"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub W2StateCodeFillsTheStateIdAndOffersDirectFilingForItsStates()
        WithHost(Sub()
                     Dim filerId = AddPayer("Acme Co")
                     AddRecipient(filerId, "Baker")
                     ' The payer gets two state IDs, GA and DE.
                     Db.UpdateDetails("INSERT INTO FilerStateId (FilerId, StateCode, StateId) VALUES (@f, 'GA', '1234567AB'), (@f, 'DE', '7654321');", BaseVm.Params("@f", filerId))
                 End Sub,
                 Sub(host, watcher)
                     Dim dl = Open(host.mnuW2)
                     Dim uc = dl.UcIrsFormW2
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' Lower-case "ga" is matched on key up, filling the ID; direct filing can be
                     ' checked for GA but stays disabled for DE.
                     uc.txtStateCode1.Text = "ga"
                     Raise(uc.txtStateCode1, "OnKeyUp", New KeyEventArgs(Keys.A))
                     Assert.Equal("1234567AB", uc.txtStateId1.Text)
                     Assert.True(uc.chkStateFiling1.Enabled)
                     uc.txtStateCode2.Text = "DE"
                     Raise(uc.txtStateCode2, "OnKeyUp", New KeyEventArgs(Keys.E))
                     Assert.False(uc.chkStateFiling2.Enabled)
                     ' An ID that differs from the payer's list brings a "State ID:" dialog on
                     ' leave; the listed ID is put back before saving.
                     uc.txtStateId1.Text = "999"
                     Raise(uc.txtStateId1, "OnLeave")
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("State ID:"))
                     uc.txtStateId1.Text = "1234567AB"
                     uc.chkStateFiling1.Checked = True
                     Type(uc.txtWages, "100")
                     Type(uc.txtStateWages1, "100")
                     dl.btnSave.PerformClick()
                     UiThread.Pump(200)
                     Dim row = Rows("IrsFormDataW2").Single()
                     Assert.Equal({"GA", "1234567AB", "DE", "7654321"}, {row("StateCode1"), row("StateId1"), row("StateCode2"), row("StateId2")})
                     Assert.True(CBool(row("IsStateFiling1")))
                     ' NY is missing from the list, so leaving shows a "State ID List:" dialog and
                     ' empties the code.
                     uc.txtStateCode2.Text = "NY"
                     Raise(uc.txtStateCode2, "OnLeave")
                     UiThread.Pump(300)
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("State ID List:"))
                     Assert.Equal("", uc.txtStateCode2.Text)
                 End Sub, answers:={"OK", "Close"})
    End Sub

    <Fact>
    Public Sub VoidingAW2DeletesIt()
        WithHost(Sub()
                     Dim r = AddRecipient(AddPayer("Acme Co"), "Baker")
                     ' A finished W-2 is seeded straight into the table, so it opens in the ready
                     ' grid.
                     Db.UpdateDetails("INSERT INTO IrsFormDataW2 (RecipientId, FilerId, ClientId, AmtWages, IsStatutoryEmployee, IsRetirementPlan, IsThirdPartySickPay, IsStateFiling1, IsStateFiling2, IsFinished)
                         SELECT Id, FilerId, 1, 500, 0, 0, 0, 0, 0, 1 FROM Recipient WHERE Id = @r;", BaseVm.Params("@r", r))
                 End Sub,
                 Sub(host, watcher)
                     Dim dl = Open(host.mnuW2)
                     Dim uc = dl.UcIrsFormW2
                     ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                     Assert.Equal("500.00", uc.txtWages.Text)
                     Dim asked As New List(Of String)
                     ' Records each prompt and answers No to all of them.
                     MyMsg.AutoAnswer = Function(prompt, title)
                                            asked.Add(prompt)
                                            Return MsgBoxResult.No
                                        End Function
                     Try
                         uc.cbIsVoid.Checked = True
                     Finally
                         MyMsg.AutoAnswer = Nothing
                     End Try
                     ' Only the regular-form void question was asked; with No the row is deleted,
                     ' the recipient returns to the not-ready grid and the screen is disabled.
                     Assert.Equal({BaseIrsFormVm.VoidRegularForm}, asked)
                     Assert.Empty(Rows("IrsFormDataW2"))
                     Assert.Equal(1, dl.dgvRecipFormsNotReadyForFiling.Rows.Count)
                     Assert.False(uc.Enabled)
                 End Sub)
    End Sub

    ' ---- W-3 ----

    ''' <summary>A finished W-2 as the program stores it: wages in boxes 1, 3, 5 and 16, its tax at 6.2% and 1.45%.</summary>
    Private Shared Sub AddW2(recipientId As Integer, clientId As Integer, wages As Decimal, state As String)
        ' Stores the wages in boxes 1, 3, 5 and 16, code D with 100 in box 12a, and a state ID
        ' made by appending "-1" to the state code, e.g. "TX-1".
        Db.UpdateDetails("INSERT INTO IrsFormDataW2 (RecipientId, FilerId, ClientId, AmtWages, AmtSSWages, AmtSSTWH, AmtMedicareWagesTips, AmtMedicareTWH,
                CodeA, AmtA, StateCode1, StateId1, AmtStateWages1, IsStatutoryEmployee, IsRetirementPlan, IsThirdPartySickPay, IsStateFiling1, IsStateFiling2, IsFinished)
            SELECT Id, FilerId, @c, @w, @w, @w * 0.062, @w, @w * 0.0145, 'D', 100, @s, @s || '-1', @w, 0, 0, 0, 0, 0, 1 FROM Recipient WHERE Id = @r;",
            BaseVm.Params("@r", recipientId, "@c", clientId, "@w", wages, "@s", state))
    End Sub

    <Fact>
    Public Sub W3TotalsThePayersSavedW2sPerStateAndSavesItsBoxesForPaperFiling()
        WithHost(Sub()
                     Dim f = AddPayer("Acme Co")
                     ' Two W-2s for one payer: 1,000 in TX and 2,500 in GA.
                     AddW2(AddRecipient(f, "Baker"), 1, 1000D, "TX")
                     AddW2(AddRecipient(f, "Cole"), 2, 2500D, "GA")
                 End Sub,
                 Sub(host, watcher)
                     Dim dl = Open(host.mnuW3)
                     Dim uc = dl.IrsFormw3Uc1
                     Assert.False(dl.dgvRecipFormsNotReadyForFiling.Visible)
                     ' Totals of both W-2s: 2 forms, wages 1,000 + 2,500 = 3,500.00, tax 3,500 ×
                     ' 6.2% = 217.00, Medicare 3,500 × 1.45% = 50.75, and box 12 code D 100 + 100
                     ' = 200.00.
                     Assert.Equal({"2", "3,500.00", "217.00", "50.75", "200.00"}, {uc.txtTotalNumber.Text, uc.txtWages.Text, uc.txtSSTWH.Text, uc.txtMedicareTWH.Text, uc.txtDeferredCompensation.Text})
                     Assert.True(uc.cbIs941.Checked AndAlso uc.cbIsNoneApply.Checked)
                     ' The state list starts with All, then the states of the saved W-2s, so index
                     ' 1 is GA.
                     Assert.Equal({"All", "GA", "TX"}, uc.cbbState.Items.Cast(Of DataRowView)().Select(Function(r) r("StateCode").ToString()))
                     uc.cbbState.SelectedIndex = 1
                     ' GA alone gives 1 form of 2,500.00 with its ID GA-1; choosing All again
                     ' brings back the full totals.
                     Assert.Equal({"1", "2,500.00", "GA-1", "2,500.00"}, {uc.txtTotalNumber.Text, uc.txtWages.Text, uc.txtStateId.Text, uc.txtStateWages.Text})
                     uc.cbbState.SelectedIndex = 0
                     Assert.Equal("3,500.00", uc.txtWages.Text)

                     Dim mouseUp = New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
                     uc.cbIs944.Checked = True
                     ' With the first e-file choice, 944 is refused: checked and released, it ends
                     ' unchecked with a "W-3:" dialog.
                     Raise(uc.cbIs944, "OnMouseUp", mouseUp)
                     Assert.False(uc.cbIs944.Checked)
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("W-3:"))
                     ' With the second choice the same click keeps 944 and unchecks 941.
                     dl.cbGetEfile.SelectedIndex = 1
                     uc.cbIs944.Checked = True
                     Raise(uc.cbIs944, "OnMouseUp", mouseUp)
                     Assert.False(uc.cbIs941.Checked)
                     ' Clicking the contact box makes it editable.
                     Raise(uc.txtContactPerson, "OnClick")
                     Assert.False(uc.txtContactPerson.ReadOnly)
                     uc.txtContactPerson.Text = "Pat Lee"
                     dl.btnSave.PerformClick()
                     UiThread.Pump(200)
                     Dim w3 = Rows("IrsFormDataW3").Single()
                     ' The saved W-3 carries the totals, and the payer's row takes 944 and the
                     ' contact name.
                     Assert.Equal({3500D, 217D, 2D}, {CDec(w3("SumWages")), CDec(w3("SumSSTWH")), CDec(w3("W2Num"))})
                     Dim payer = Db.GetDetails("SELECT CompKindOfPayer, CompContactName FROM BusinessEntity WHERE EntityName1 = 'Acme Co';").Rows(0)
                     Assert.Equal({"944", "Pat Lee"}, {payer(0), payer(1)})
                     Assert.True(uc.cbIs944.Checked)
                 End Sub, answers:={"No", "OK"})
    End Sub

    ' ---- 1096 ----

    <Fact>
    Public Sub Form1096TotalsTheReadyFormsOfTheCheckedTypeAndIsSaved()
        WithHost(Sub()
                     Dim f = AddPayer("Acme Co")
                     ' Three 1099-INT forms as (client, interest, federal tax, void); each has 10
                     ' tax-exempt, and the third is void.
                     For Each form In {(1, 500, 50, 0), (2, 700, 0, 0), (3, 900, 0, 1)}
                         Db.UpdateDetails("INSERT INTO IrsFormData1099Int (RecipientId, FilerId, ClientId, InterestIncome, TaxExempt, FederalIncome, IsVoid, IsFinished) VALUES (@r, @f, @c, @a, 10, @t, @v, 1);",
                                          BaseVm.Params("@r", AddRecipient(f, "R" & form.Item1), "@f", f, "@c", form.Item1, "@a", form.Item2, "@t", form.Item3, "@v", form.Item4))
                     Next
                 End Sub,
                 Sub(host, watcher)
                     Dim dl = Open(host.mnu1096)
                     Dim uc = dl.IrsForm1096Uc1
                     ' Opening the 1096 shows a "Reminder:" dialog.
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Reminder:"))
                     ' No 1099-NEC forms are seeded, so checking that type brings a "1096:" dialog
                     ' and the box is unchecked again.
                     uc.IrsFormData1099Nec.Checked = True
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("1096:"))
                     Assert.False(uc.IrsFormData1099Nec.Checked)
                     uc.IrsFormData1099Int.Checked = True
                     ' The void form is left out: 2 forms, and 1,220.00 matches 500 + 700 interest
                     ' plus 10 tax-exempt on each; the federal tax of 50 comes from the first
                     ' form.
                     Assert.Equal({"2", "1,220.00", "50.00"}, {uc.txtTotalForm.Text, uc.txtTotalAmout.Text, uc.txtFederal.Text})
                     Assert.Equal(2, dl.dgvRecipFormsReadyForFiling.Rows.Count)
                     ' Several controls may carry the ready-grid name; exactly one of them is
                     ' visible.
                     Assert.Equal(1, dl.Controls.Find("dgvRecipFormsReadyForFiling", True).Count(Function(c) c.Visible))
                     uc.txtPersonName.Text = "Pat Lee"
                     dl.btnSave.PerformClick()
                     UiThread.Pump(200)
                     Dim row = Rows("IrsFormData1096").Single()
                     ' The saved 1096 names the table of the checked form type as its FormType.
                     Assert.Equal({"IrsFormData1099Int", "2", "1220", "50"}, {row("FormType").ToString(), row("TotalForms").ToString(), CDec(row("AmtTotal")).ToString("0"), CDec(row("AmtFederalTax")).ToString("0")})
                 End Sub, answers:={"OK"})
    End Sub

    <Fact>
    Public Sub Form1096ContactIsEnteredWithPaperChosenAndSaved()
        WithHost(Sub()
                     Dim f = AddPayer("Acme Co")
                     Db.UpdateDetails("INSERT INTO IrsFormData1099Int (RecipientId, FilerId, ClientId, InterestIncome, IsVoid, IsFinished) VALUES (@r, @f, 1, 500, 0, 1);",
                                      BaseVm.Params("@r", AddRecipient(f, "Baker"), "@f", f))
                 End Sub,
                 Sub(host, watcher)
                     Dim dl = Open(host.mnu1096)
                     Dim uc = dl.IrsForm1096Uc1
                     uc.IrsFormData1099Int.Checked = True
                     ' The second e-file choice is made before the contact is entered.
                     dl.cbGetEfile.SelectedIndex = 1
                     ' One click on the phone box opens all four contact boxes for editing.
                     Click(uc.txtPhone)
                     For Each t In {uc.txtPersonName, uc.txtPhone, uc.txtFaxNum, uc.txtEmailAddress}
                         Assert.False(t.ReadOnly)
                     Next
                     uc.txtPersonName.Text = "Pat Lee"
                     uc.txtPhone.Text = "(512) 555-0100"
                     uc.txtEmailAddress.Text = "pat@acme.com"
                     dl.btnSave.PerformClick()
                     UiThread.Pump(200)
                     Dim payer = Db.GetDetails("SELECT CompContactName, Phone, CompContactEmail FROM BusinessEntity WHERE EntityName1 = 'Acme Co';").Rows(0)
                     ' The contact is saved to the payer's BusinessEntity row and stays in the
                     ' screen after saving.
                     Assert.Equal({"Pat Lee", "(512) 555-0100", "pat@acme.com"}, {payer(0), payer(1), payer(2)})
                     Assert.Equal("Pat Lee", uc.txtPersonName.Text)
                 End Sub, answers:={"OK"})
    End Sub

    ' ---- W-2G ----

    <Fact>
    Public Sub W2GIsEnteredWithItsStateSavedAndReopened()
        WithHost(Sub()
                     Dim f = AddPayer("Lucky Casino")
                     AddRecipient(f, "Baker")
                     Db.UpdateDetails("INSERT INTO FilerStateId (FilerId, StateCode, StateId) VALUES (@f, 'NV', 'NV-77');", BaseVm.Params("@f", f))
                 End Sub,
                 Sub(host, watcher)
                     Dim dl = Open(host.mnuW2g)
                     Dim uc = dl.IrsFormW2GUc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' The recipient's encrypted TIN shows decrypted, with dashes, in the window
                     ' box.
                     Assert.Equal("123-45-6789", uc.txtWindowTaxId.Text)
                     Type(uc.txtAmtReportWinnings, "1500")
                     Type(uc.txtAmtFederalTax, "360")
                     uc.dptDateWon.Text = "03/15/2023"
                     uc.cboWagerType.SelectedValue = W2GBox3CodesEnum.SlotMachines
                     ' "nv" is upper-cased and matched with the payer's NV ID through key up and
                     ' leave.
                     uc.txtStateName.Text = "nv"
                     Raise(uc.txtStateName, "OnKeyUp", New KeyEventArgs(Keys.V))
                     Raise(uc.txtStateName, "OnLeave")
                     Assert.Equal({"NV", "NV-77"}, {uc.txtStateName.Text, uc.txtStateId.Text})
                     Type(uc.txtStateWinnings, "1500")
                     dl.btnSave.PerformClick()
                     UiThread.Pump(200)
                     Dim row = Rows("IrsFormDataW2g").Single()
                     ' SlotMachines is stored as "7" in WagerType and shown as "Slot machines"
                     ' once reopened.
                     Assert.Equal({"1500", "360", "7", "NV", "NV-77"}, {CDec(row("AmtReportWinnings")).ToString("0"), CDec(row("AmtFederalTax")).ToString("0"), row("WagerType").ToString(), row("StateName").ToString(), row("StateId1").ToString()})
                     ' Emptied before reopening, so the values seen afterwards come from the saved
                     ' row.
                     uc.txtAmtReportWinnings.Text = ""
                     ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                     Assert.Equal({"1,500.00", "03/15/2023", "Slot machines"}, {uc.txtAmtReportWinnings.Text, uc.dptDateWon.Text, uc.cboWagerType.Text})
                 End Sub, answers:={"No", "OK"})
    End Sub

    <Fact>
    Public Sub W2GVoidDeletesAFormAndAPrintedOneIsCorrectedInstead()
        WithHost(Sub()
                     Dim f = AddPayer("Lucky Casino")
                     ' Two finished W-2G forms: client 1 not printed, client 2 printed.
                     For Each r In {(1, 0), (2, 1)}
                         Db.UpdateDetails("INSERT INTO IrsFormDataW2g (RecipientId, FilerId, ClientId, AmtReportWinnings, WagerType, IsPrinted, IsFinished) VALUES (@r, @f, @c, 900, '1', @p, 1);",
                                          BaseVm.Params("@r", AddRecipient(f, "R" & r.Item1), "@f", f, "@c", r.Item1, "@p", r.Item2))
                     Next
                 End Sub,
                 Sub(host, watcher)
                     Dim dl = Open(host.mnuW2g)
                     Dim uc = dl.IrsFormW2GUc1
                     Dim asked As New List(Of String)
                     MyMsg.AutoAnswer = Function(prompt, title)
                                            asked.Add(prompt)
                                            ' No to the regular-form question, Yes to any other.
                                            Return If(prompt = BaseIrsFormVm.VoidRegularForm, MsgBoxResult.No, MsgBoxResult.Yes)
                                        End Function
                     Try
                         ' Voiding the first ready form deletes it, leaving client 2 alone in the
                         ' table.
                         ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                         uc.chkIsVoid.Checked = True
                         Assert.Equal({"2"}, Rows("IrsFormDataW2g").Select(Function(r) r("ClientId").ToString()))
                         ' The printed form asks the printed-form question; with Yes it is not
                         ' deleted but turns into a corrected form with its amount cleared.
                         ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                         uc.chkIsVoid.Checked = True
                     Finally
                         MyMsg.AutoAnswer = Nothing
                     End Try
                     Assert.Equal({BaseIrsFormVm.VoidRegularForm, BaseIrsFormVm.VoidPrintedForm}, asked)
                     Assert.True(uc.chkIsCorrected.Checked)
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Corrected Form"))
                     Assert.Equal("", uc.txtAmtReportWinnings.Text)
                     ' 800 is saved into that same row, now marked IsCorrected.
                     Type(uc.txtAmtReportWinnings, "800")
                     dl.btnSave.PerformClick()
                     UiThread.Pump(200)
                     Dim row = Rows("IrsFormDataW2g").Single()
                     Assert.Equal({"800", "True"}, {CDec(row("AmtReportWinnings")).ToString("0"), CBool(row("IsCorrected")).ToString()})
                 End Sub, answers:={"OK", "Close"})
    End Sub

    ' ---- 1094-C (ACA edition) ----

    Private Shared Function Open1094C(host As MdiHost) As IrsForm1094Cuc
        ' Opens the 1094-C from its menu and returns its screen.
        Return Open(host.mnu1094C).IrsForm1094Cuc1
    End Function

    Private Shared Sub Click(c As Control)
        ' Clicks a control through its OnClick method.
        Raise(c, "OnClick")
    End Sub

    <Fact>
    Public Sub Form1094CIsSavedAndReloadedWithTheCountOfItsFinished1095CForms()
        WithHost(Sub()
                     Dim f = AddPayer("Acme Co")
                     ' Runs after AddPayer and before any recipient is added, so only the payer's
                     ' row gets country AR and the postal code; the screen shows "Argentina, M5H
                     ' 3T4".
                     Db.UpdateDetails("UPDATE BusinessEntity SET AddressCountryCode = 'AR', AddressPostalCode = 'M5H 3T4';")
                     ' Three 1095-C forms, two finished; ClientId reuses the recipient Id.
                     For Each finished In {1, 1, 0}
                         Db.UpdateDetails("INSERT INTO IrsFormData1095C (RecipientId, FilerId, ClientId, IsFinished) VALUES (@r, @f, @r, @d);",
                                          BaseVm.Params("@r", AddRecipient(f, "E"), "@f", f, "@d", finished))
                     Next
                 End Sub,
                 Sub(host, watcher)
                     Dim uc = Open1094C(host)
                     ' Only finished 1095-C forms are counted, giving 2, and the filer name keeps
                     ' a trailing space.
                     Assert.Equal({"Acme Co ", "2", "Argentina, M5H 3T4"}, {uc.FName.Text, uc.TotalFormCount.Text, uc.FPostal.Text})
                     uc.FContactFirstName.Text = "Pat"
                     uc.FContactLastName.Text = "Lee"
                     uc.PPhone.Text = "(555) 123-4567"
                     ' IsAuthoritative and IsALEYes are clicked so the boxes that depend on them
                     ' are enabled before they are filled.
                     Click(uc.IsAuthoritative)
                     uc.TotalALE.Text = "2"
                     Click(uc.IsALEYes)
                     uc.AllEssentialOfferYes.Checked = True
                     uc.AllALEmemberCount.Text = "40"
                     Click(uc.JanAggregatedGroup)
                     uc.Name36.Text = "Sister Co"
                     uc.EIN36.Text = "987654321"
                     Dim dl = DirectCast(uc.ParentForm, DataList)
                     dl.btnSave.PerformClick()
                     UiThread.Pump(200)
                     Dim row = Rows("IrsFormData1094C").Single()
                     Assert.Equal({"Pat", "True", "True", "40", "True", "Sister Co"}, {row("FilerContactFirstName").ToString(), row("IsAuthoritative").ToString(), row("IsMemberALEgroup").ToString(),
                                                                                  row("P3AllMonthsALEmemberCount").ToString(), row("P3JanAggregatedGroup").ToString(), row("P4L36Name").ToString()})
                     ' Closed so Open finds a single DataList again; the reopened screen must load
                     ' every entered value and report no pending changes.
                     dl.Close()
                     uc = Open1094C(host)
                     Assert.Equal({"Pat", "Lee", "(555) 123-4567", "2", "40", "Sister Co", "987654321"}, {uc.FContactFirstName.Text, uc.FContactLastName.Text, uc.PPhone.Text, uc.TotalALE.Text, uc.AllALEmemberCount.Text, uc.Name36.Text, uc.EIN36.Text})
                     Assert.True(uc.IsAuthoritative.Checked AndAlso uc.IsALEYes.Checked AndAlso uc.AllEssentialOfferYes.Checked AndAlso uc.JanAggregatedGroup.Checked)
                     Assert.True(uc.Name36.Enabled AndAlso uc.TotalALE.Enabled)
                     Assert.False(uc.Changes())
                 End Sub, edition:=3)
    End Sub

    <Fact>
    Public Sub Form1094CBoxesTakeDigitsMonthsExcludeAll12AndIsAuthoritativeOpensTheParts()
        WithHost(Sub() AddPayer("Acme Co"),
                 Sub(host, watcher)
                     Dim uc = Open1094C(host)
                     ' True when the box marks the key as handled, that is, refuses it.
                     Dim refused = Function(box As Control, key As Char)
                                       Dim e = New KeyPressEventArgs(key)
                                       Raise(box, "OnKeyPress", e)
                                       Return e.Handled
                                   End Function
                     ' EIN36 takes digits only, EIN65 accepts a hyphen, the section 4980H count
                     ' refuses one, and the phone refuses letters.
                     Assert.Equal({False, True, False, True, True}, {refused(uc.EIN36, "5"c), refused(uc.EIN36, "x"c), refused(uc.EIN65, "-"c), refused(uc.AllSection4980hCount, "-"c), refused(uc.PPhone, "a"c)})

                     Assert.False(uc.TotalALE.Enabled OrElse uc.AllALEmemberCount.Enabled OrElse uc.Name36.Enabled)
                     Click(uc.IsAuthoritative)
                     Assert.True(uc.TotalALE.Enabled AndAlso uc.AllALEmemberCount.Enabled AndAlso uc.DecEssentialOfferNo.Enabled)
                     Assert.False(uc.JanAggregatedGroup.Enabled OrElse uc.Name36.Enabled OrElse uc.IsReserved.Enabled)
                     Click(uc.IsALEYes)
                     Assert.True(uc.JanAggregatedGroup.Enabled AndAlso uc.Name65.Enabled)

                     ' Checking a month unchecks All 12 months, and checking All unchecks every
                     ' month already checked.
                     Click(uc.AllAggregatedGroup)
                     Click(uc.JanAggregatedGroup)
                     Assert.False(uc.AllAggregatedGroup.Checked)
                     Click(uc.MarAggregatedGroup)
                     Click(uc.AllAggregatedGroup)
                     Assert.False(uc.JanAggregatedGroup.Checked OrElse uc.MarAggregatedGroup.Checked)

                     Click(uc.IsALENo)
                     Assert.False(uc.IsALEYes.Checked OrElse uc.AllAggregatedGroup.Checked OrElse uc.Name36.Enabled)
                     uc.TotalALE.Text = "5"
                     ' A second click on IsAuthoritative disables TotalALE and empties the 5 typed
                     ' in it.
                     Click(uc.IsAuthoritative)
                     Assert.False(uc.TotalALE.Enabled)
                     Assert.Equal("", uc.TotalALE.Text)
                 End Sub, edition:=3)
    End Sub

End Class
