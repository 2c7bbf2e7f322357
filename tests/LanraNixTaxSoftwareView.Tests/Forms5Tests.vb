Imports System.Reflection
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>Forms 1099-NEC, MISC, DIV, G and B through the Tax Forms menu, DataList and their screens.</summary>
Public Class Forms5Tests

    Private Shared ReadOnly Db As New BaseVm()
    Private Shared _host As MdiHost

    ''' <summary>A payer with one recipient, Baker; returns the recipient's id.</summary>
    Private Shared Function Seed() As Integer
        ' Inserts the payer's BusinessEntity, then a Filer row that points to it through
        ' last_insert_rowid(). The closing SELECT then returns the Filer's own id, because the
        ' Filer row is the most recent insert. The tax id is stored encrypted, and the 1099-G test
        ' later expects "12-3456789" shown back as typed.
        Dim filerId = CInt(Db.GetValue("INSERT INTO BusinessEntity (EntityName1, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode, IsTaxIdSSN)
            VALUES ('Acme Bank', @t, '1 Main St', 'Austin', 'TX', 'US', '78701', 0); INSERT INTO Filer (FilerEntityId) VALUES (last_insert_rowid()); SELECT last_insert_rowid();",
            BaseVm.Params("@t", DataEncryption.Encrypt("12-3456789"))))
        ' Same pattern for the recipient: a person entity flagged IsTaxIdSSN = 1, then a Recipient
        ' row linked both to that entity and to the payer from above. The Recipient id is
        ' returned. Baker is the only recipient, so every test's row 0 in the not-ready grid is
        ' this person.
        Return CInt(Db.GetValue("INSERT INTO BusinessEntity (PersNameFirst, PersNameLast, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode, IsTaxIdSSN)
            VALUES ('Ann', 'Baker', @t, '2 Oak Ave', 'Dallas', 'TX', 'US', '75201', 1); INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (last_insert_rowid(), @f); SELECT last_insert_rowid();",
            BaseVm.Params("@t", DataEncryption.Encrypt("123-45-6789"), "@f", filerId)))
    End Function

    ''' <summary>A new database with Seed, the program started and the form opened from its menu item, then body.</summary>
    Private Shared Sub WithForm(menu As Func(Of MdiHost, ToolStripMenuItem), body As Action(Of DataList, DialogWatcher), ParamArray answers As String())
        ' All WinForms work happens inside UiThread.Run, because the host, its MDI children and
        ' their controls must be created and touched on one UI thread.
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         ' A fresh database per test means each form table starts empty. The
                         ' Rows(table).Single() assertions depend on that, since they expect
                         ' exactly the one form a test saved.
                         TestHost.NewDatabase(edition:=1)
                         Seed()
                         ' When the caller passes no answers, the watcher gets the four default
                         ' replies instead. The body can still override dialog handling through
                         ' watcher.OnDialog.
                         Using watcher As New DialogWatcher(If(answers.Length > 0, answers, {"Cancel", "OK", "No", "Continue"}))
                             _host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
                             _host.Show()
                             ' Pumping lets the host finish loading before its menu item is
                             ' clicked. The 300 ms pump after the click lets the DataList child
                             ' appear before it is looked up.
                             UiThread.Pump(500)
                             menu(_host).PerformClick()
                             UiThread.Pump(300)
                             ' Single() fails the test unless the menu opened exactly one DataList
                             ' MDI child.
                             body(_host.MdiChildren.OfType(Of DataList)().Single(), watcher)
                             ' The host is disposed while the watcher is still alive, so any
                             ' dialog raised during teardown is still answered.
                             _host.CurrMdiHostVm.BInitial = False
                             _host.Dispose()
                         End Using
                     End Sub)
    End Sub

    ''' <summary>
    ''' Calls a control's protected On* handler by reflection so the test can fire events a user
    ''' would cause. The method is looked up by the runtime type of e: a KeyEventArgs finds
    ''' OnKeyUp(KeyEventArgs), and the default EventArgs.Empty fits OnClick, OnLeave and OnEnter.
    ''' Exceptions thrown by the handler come back wrapped in TargetInvocationException.
    ''' </summary>
    Private Shared Sub Raise(c As Control, method As String, Optional e As EventArgs = Nothing)
        e = If(e, EventArgs.Empty)
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        ' The pump lets work the handler queued run before the caller asserts, such as dialogs
        ' opened and closed through BeginInvoke.
        UiThread.Pump(100)
    End Sub

    Private Shared Sub ClickRow(grid As DataGridView, row As Integer)
        ' A cell click on column 1 of the given row is how the screens load a recipient's form.
        ' The 300 ms pump gives the form time to fill its controls.
        grid.GetType().GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
        UiThread.Pump(300)
    End Sub

    Private Shared Function Rows(table As String) As DataRow()
        ' The table name is interpolated into the SQL and only ever comes from the constant names
        ' these tests pass. The whole table is returned as an array so callers can use Single() or
        ' Empty on it.
        Return Db.GetDetails($"SELECT * FROM {table};").Rows.Cast(Of DataRow)().ToArray()
    End Function

    ''' <summary>
    ''' The jobs every form shares: a bad amount is refused with its message, a good form is saved
    ''' and reopened from the ready grid, corrected, and voided (deleted) at last.
    ''' </summary>
    Private Shared Sub EnterSaveReopenCorrectVoid(dl As DataList, watcher As DialogWatcher, table As String, column As String,
                                                   box As Func(Of TextBox), isCorrected As Func(Of CheckBox), isVoid As Func(Of CheckBox), refusal As String,
                                                   Optional correctMessage As Boolean = True)
        ' Selecting Baker's row opens a blank form for him.
        ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
        Dim listed As New List(Of String)
        ' Collects every line a MessagePresenter lists and closes each dialog asynchronously, so
        ' btnSave.PerformClick can return while the dialog is shown.
        watcher.OnDialog = Sub(f)
                               If TypeOf f Is MessagePresenter Then listed.AddRange(CType(f, MessagePresenter).lstMessages.Items.Cast(Of String)())
                               f.BeginInvoke(New Action(AddressOf f.Close))
                           End Sub
        ' Three decimal places are not a valid amount. The save must list exactly the one refusal
        ' text and write no row.
        box().Text = "12.345"
        dl.btnSave.PerformClick()
        Assert.Equal({refusal}, listed)
        Assert.Empty(Rows(table))
        ' With OnDialog cleared, later dialogs go back to the watcher's own answers and are
        ' recorded in watcher.Seen.
        watcher.OnDialog = Nothing
        box().Text = "1234.5"
        dl.btnSave.PerformClick()
        ' The valid amount is stored as a Decimal, and the saved form moves Baker into the
        ' ready-for-filing grid.
        Assert.Equal(1234.5D, Rows(table).Single()(column))
        Assert.Equal(1, dl.dgvRecipFormsReadyForFiling.Rows.Count)
        ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
        ' Reopened from the ready grid, 1234.5 comes back formatted with a thousands separator and
        ' two decimals, as "1,234.50".
        Assert.Equal("1,234.50", box().Text)
        Raise(isCorrected(), "OnClick")
        ' correctMessage says whether ticking Corrected should show a dialog beginning "Corrected
        ' Form". The 1099-G test passes False because that form shows none.
        Assert.Equal(correctMessage, watcher.Seen.Any(Function(s) s.StartsWith("Corrected Form")))
        box().Text = "1000"
        dl.btnSave.PerformClick()
        ' Saving after the tick both flags the row as corrected and stores the new amount.
        Assert.True(CBool(Rows(table).Single()("IsCorrected")))
        Assert.Equal(1000D, Rows(table).Single()(column))
        ' The flag is cleared directly in the table, so the form reopened next loads uncorrected
        ' before Void is set.
        Db.UpdateDetails($"UPDATE {table} SET IsCorrected = 0;")
        ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
        ' Every MyMsg prompt raised by ticking Void is answered No. Even so, the assertions that
        ' follow expect the row deleted and Baker back in the not-ready grid. The Finally block
        ' removes the auto-answer so it cannot leak into other tests.
        MyMsg.AutoAnswer = Function(prompt, title) MsgBoxResult.No
        Try
            isVoid().Checked = True
        Finally
            MyMsg.AutoAnswer = Nothing
        End Try
        Assert.Empty(Rows(table))
        Assert.Equal(1, dl.dgvRecipFormsNotReadyForFiling.Rows.Count)
    End Sub

    <Fact>
    Public Sub Nec_EnterSaveReopenCorrectAndVoid()
        WithForm(Function(h) h.mnu1099nec,
                 Sub(dl, watcher) EnterSaveReopenCorrectVoid(dl, watcher, "IrsFormData1099Nec", "AmtNonECompensation",
                     Function() dl.IrsForm1099NecUc1.txtNonEmployeeCompensation, Function() dl.IrsForm1099NecUc1.chkIsCorrected,
                     Function() dl.IrsForm1099NecUc1.chkIsVoid, "Box 1: enter an amount from 0 to 9,999,999,999.99."), "OK")
    End Sub

    <Fact>
    Public Sub Nec_DirectStateFilingOnlyForAStateThatTakesItAndNeverOnACorrection()
        WithForm(Function(h) h.mnu1099nec,
                 Sub(dl, watcher)
                     Dim uc = dl.IrsForm1099NecUc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     Dim enabledFor = Function(code As String)
                                          uc.txtStateCode1.Text = code
                                          Raise(uc.txtStateCode1, "OnKeyUp", New KeyEventArgs(Keys.X))
                                          Return uc.chkStateFiling1.Enabled
                                      End Function
                     Assert.True(enabledFor("or"))
                     Assert.False(enabledFor("TX"))
                     Assert.False(enabledFor("DE"))
                     Assert.True(enabledFor("WI"))
                     Raise(uc.chkIsCorrected, "OnClick")
                     Assert.False(uc.chkStateFiling1.Enabled)
                 End Sub, "OK")
    End Sub

    <Fact>
    Public Sub Misc_EnterSaveReopenCorrectAndVoid()
        WithForm(Function(h) h.mnu1099misc,
                 Sub(dl, watcher) EnterSaveReopenCorrectVoid(dl, watcher, "IrsFormData1099Misc", "AmtRent",
                     Function() dl.IrsForm1099MiscUc1.txtRents, Function() dl.IrsForm1099MiscUc1.chkIsCorrected,
                     Function() dl.IrsForm1099MiscUc1.chkIsVoid, "Box 1: enter an amount from 0 to 9,999,999,999.99."), "OK")
    End Sub

    <Fact>
    Public Sub Misc_StateIdComesFromThePayersListAndDirectFilingIsStored()
        WithForm(Function(h) h.mnu1099misc,
                 Sub(dl, watcher)
                     ' Gives the payer a state id for OR, so typing OR on the form fills that id
                     ' from the payer's list.
                     Db.UpdateDetails("INSERT INTO FilerStateId (FilerId, StateCode, StateId) SELECT Id, 'OR', '1234567-8' FROM Filer;")
                     Dim uc = dl.IrsForm1099MiscUc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     uc.txtStateCode1.Text = "OR"
                     Raise(uc.txtStateCode1, "OnKeyUp", New KeyEventArgs(Keys.R))
                     Assert.Equal("1234567-8", uc.txtStateId1.Text)
                     Assert.True(uc.chkStateFiling1.Enabled)
                     uc.chkStateFiling1.Checked = True
                     uc.txtStateIncome1.Text = "500"
                     dl.btnSave.PerformClick()
                     Dim row = Rows("IrsFormData1099Misc").Single()
                     ' StateCode01 holds the code typed, PayerStateCode01 holds the state id taken
                     ' from the list, and IsStateFiling1 holds the ticked box.
                     Assert.Equal({"OR", "1234567-8", "True"}, {row("StateCode01"), row("PayerStateCode01"), CBool(row("IsStateFiling1")).ToString()})
                     ' A second state warns nothing here, but an unknown one opens the State ID form.
                     uc.txtStateCode2.Text = "NY"
                     ' NY has no entry in the payer's list. Leaving the box opens the State ID
                     ' List form, which the watcher answers "OK" and "Close", and the code box is
                     ' then emptied.
                     Raise(uc.txtStateCode2, "OnLeave")
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("State ID List:"))
                     Assert.Equal("", uc.txtStateCode2.Text)
                 End Sub, "OK", "Close")
    End Sub

    <Fact>
    Public Sub Div_EnterSaveReopenCorrectAndVoid()
        WithForm(Function(h) h.mnu1099Div,
                 Sub(dl, watcher) EnterSaveReopenCorrectVoid(dl, watcher, "IrsFormData1099Div", "AmtTotalDividends",
                     Function() dl.IrsForm1099DivUc1.txtAmtTotalDividends, Function() dl.IrsForm1099DivUc1.chkIsCorrected,
                     Function() dl.IrsForm1099DivUc1.chkIsVoid, "Box 1a: enter an amount from 0 to 9,999,999,999.99."), "OK")
    End Sub

    <Fact>
    Public Sub Div_Section897BoxesAreStoredAndRefusedAboveTheirTotals()
        WithForm(Function(h) h.mnu1099Div,
                 Sub(dl, watcher)
                     Dim uc = dl.IrsForm1099DivUc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     Dim listed As New List(Of String)
                     watcher.OnDialog = Sub(f)
                                            If TypeOf f Is MessagePresenter Then listed.AddRange(CType(f, MessagePresenter).lstMessages.Items.Cast(Of String)())
                                            f.BeginInvoke(New Action(AddressOf f.Close))
                                        End Sub
                     ' Box 2e (150) exceeds box 1a (100), while box 2f (20) stays within box 2a
                     ' (50). Only the 2e rule should fire, so exactly one message is listed.
                     uc.txtAmtTotalDividends.Text = "100"
                     uc.txt897Ordinary.Text = "150"
                     uc.txtAmtTotalCapital.Text = "50"
                     uc.txt897Capital.Text = "20"
                     dl.btnSave.PerformClick()
                     Assert.Equal({"Box 2e is part of box 1a and cannot be more than it."}, listed)
                     ' With 2e lowered to 40, both section 897 amounts are saved as entered.
                     uc.txt897Ordinary.Text = "40"
                     dl.btnSave.PerformClick()
                     Dim row = Rows("IrsFormData1099Div").Single()
                     Assert.Equal({40D, 20D}, {row("AmtSec897Ordinary"), row("AmtSec897Capital")})
                 End Sub)
    End Sub

    <Fact>
    Public Sub Div_KeyFiltersStateBoxesSecondStateWarningAndChangeTracking()
        WithForm(Function(h) h.mnu1099Div,
                 Sub(dl, watcher)
                     ' A TX state id of eleven digits is placed in the payer's list for the state
                     ' boxes to find.
                     Db.UpdateDetails("INSERT INTO FilerStateId (FilerId, StateCode, StateId) SELECT Id, 'TX', '12345678901' FROM Filer;")
                     Dim uc = dl.IrsForm1099DivUc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' refused fires a key press and returns whether the screen swallowed it.
                     ' Amount boxes refuse a letter but accept a digit or a point, and the country
                     ' box refuses a digit but accepts a letter.
                     Dim refused = Function(box As Control, c As Char)
                                       Dim key As New KeyPressEventArgs(c)
                                       Raise(box, "OnKeyPress", key)
                                       Return key.Handled
                                   End Function
                     Assert.Equal({True, False, False}, {refused(uc.txt897Capital, "a"c), refused(uc.txtAmtSec1250Gain, "7"c), refused(uc.txtAmtCollectibles, "."c)})
                     Assert.Equal({True, False}, {refused(uc.txtCountryPossession, "1"c), refused(uc.txtCountryPossession, "F"c)})
                     ' Changes() stays False after the form is merely loaded, and becomes True
                     ' only after an amount is edited. Leaving the box reformats 1234.5 as
                     ' "1,234.50".
                     Assert.False(uc.Changes())
                     uc.txtAmtTotalCapital.Text = "1234.5"
                     Raise(uc.txtAmtTotalCapital, "OnLeave")
                     Assert.Equal("1,234.50", uc.txtAmtTotalCapital.Text)
                     Assert.True(uc.Changes())
                     ' The lowercase "tx" is raised to "TX" and the payer's TX id is filled in.
                     uc.txtState1.Text = "tx"
                     Raise(uc.txtState1, "OnKeyUp", New KeyEventArgs(Keys.X))
                     Raise(uc.txtState1, "OnLeave")
                     Assert.Equal({"TX", "12345678901"}, {uc.txtState1.Text, uc.txtStateIDNo1.Text})
                     ' With the first state line complete, entering the second state box shows a
                     ' message beginning "1099-DIV:".
                     Raise(uc.txtState2, "OnEnter")
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("1099-DIV:"))
                     uc.txtState2.Text = "TX"
                     ' A second TX line whose id differs from the payer's listed id raises a
                     ' "State ID:" message when the id box is left.
                     uc.txtStateIDNo2.Text = "999"
                     Raise(uc.txtStateIDNo2, "OnLeave")
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("State ID:"))
                 End Sub)
    End Sub

    ''' <summary>
    ''' A click on a payer or recipient box opens the payer/recipient dialog (Filer with its FilerVm
    ''' or RecipientVm), which the payers and recipients work delivers; until then they throw.
    ''' </summary>
    <Fact>
    Public Sub Div_PayerAndRecipientBoxesOpenTheirDialog()
        WithForm(Function(h) h.mnu1099Div,
                 Sub(dl, watcher)
                     Dim uc = dl.IrsForm1099DivUc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' opened counts each box that either shows a Filer dialog or throws
                     ' NotImplementedException from a Filer, FilerVm or RecipientVm constructor.
                     ' All four boxes must land in one of these two paths.
                     Dim opened = 0
                     watcher.OnDialog = Sub(f)
                                            If TypeOf f Is Filer Then opened += 1
                                            f.BeginInvoke(New Action(AddressOf f.Close))
                                        End Sub
                     For Each box In {uc.txtFilerName, uc.txtTaxpayerNo, uc.txtFederalNum, uc.txtRecipientAddressLine1}
                         Try
                             Raise(box, "OnClick")
                         Catch ex As TargetInvocationException When TypeOf ex.InnerException Is NotImplementedException
                             ' The stack trace must point at one of those constructors, so an
                             ' unrelated NotImplementedException cannot count.
                             Assert.Matches("\.(Filer|FilerVm|RecipientVm)\.\.ctor", ex.InnerException.StackTrace)
                             opened += 1
                         End Try
                     Next
                     Assert.Equal(4, opened)
                 End Sub)
    End Sub

    <Fact>
    Public Sub G_EnterSaveReopenCorrectAndVoid()
        WithForm(Function(h) h.mnu1099G,
                 Sub(dl, watcher)
                     Dim uc = dl.IrsForm1099Guc1
                     ' The shared routine ends with the form voided and its row deleted. The lines
                     ' that follow save a fresh form so the recipient can be edited from a saved
                     ' form.
                     EnterSaveReopenCorrectVoid(dl, watcher, "IrsFormData1099G", "AmtUnemployment",
                         Function() uc.txtAmtUnemployment, Function() uc.chkIsCorrected,
                         Function() uc.chkIsVoid, "Box 1: enter an amount from 0 to 9,999,999,999.99.", correctMessage:=False)
                     ' The only recipient's saved form, reopened, then its recipient edited from the form.
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     uc.txtAmtUnemployment.Text = "4200"
                     dl.btnSave.PerformClick()
                     ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                     ' The handler casts the dialog to Filer, so any other dialog shown here fails
                     ' the test. The address is changed and the dialog's own Save is clicked
                     ' through BeginInvoke, after the dialog is shown.
                     watcher.OnDialog = Sub(f)
                                            Dim d = DirectCast(f, Filer)
                                            d.txtAddressLine1.Text = "7 Elm Street"
                                            d.BeginInvoke(New Action(AddressOf d.btnSave.PerformClick))
                                        End Sub
                     Raise(uc.txtRecipientNameLast, "OnClick")
                     ' The form picks up the edited address, and Baker stays out of the not-ready
                     ' grid because his form is still saved.
                     Assert.Equal("7 Elm Street", uc.txtRecipientAddressLine1.Text)
                     Assert.Equal(0, dl.dgvRecipFormsNotReadyForFiling.Rows.Count)
                 End Sub, "OK")
    End Sub

    <Fact>
    Public Sub G_StateRefundNeedsItsTaxYear()
        WithForm(Function(h) h.mnu1099G,
                 Sub(dl, watcher)
                     Dim uc = dl.IrsForm1099Guc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     Dim listed As New List(Of String)
                     watcher.OnDialog = Sub(f)
                                            If TypeOf f Is MessagePresenter Then listed.AddRange(CType(f, MessagePresenter).lstMessages.Items.Cast(Of String)())
                                            f.BeginInvoke(New Action(AddressOf f.Close))
                                        End Sub
                     ' A state refund without its tax year is refused. A two-digit year is refused
                     ' with a second message. Both messages are collected in order across the two
                     ' saves.
                     uc.txtAmtStateRefunds.Text = "300"
                     dl.btnSave.PerformClick()
                     uc.txtBox2TaxYear.Text = "23"
                     dl.btnSave.PerformClick()
                     Assert.Equal({"Box 3: enter the tax year of the box 2 refund.", "Box 3: enter the tax year of the refund as four digits."}, listed)
                     uc.txtBox2TaxYear.Text = "2023"
                     dl.btnSave.PerformClick()
                     ' The tax year is stored as text, "2023", not as a number.
                     Assert.Equal("2023", Rows("IrsFormData1099G").Single()("Box2TaxYear"))
                     ' Both tax ids, stored encrypted by Seed, are shown readable on the form.
                     Assert.Equal({"12-3456789", "123-45-6789"}, {uc.txtFederalNum.Text, uc.txtTaxpayerNo.Text})
                 End Sub)
    End Sub

    <Fact>
    Public Sub B_EnterSaveReopenCorrectAndVoid()
        WithForm(Function(h) h.mnu1099B,
                 Sub(dl, watcher) EnterSaveReopenCorrectVoid(dl, watcher, "IrsFormData1099b", "AmtCost",
                     Function() dl.IrsForm1099Buc1.txtAmtCost, Function() dl.IrsForm1099Buc1.chkIsCorrected,
                     Function() dl.IrsForm1099Buc1.chkIsVoid, "Box 1e: enter an amount from 0 to 9,999,999,999.99."), "OK")
    End Sub

    <Fact>
    Public Sub B_Form8949CodeAndDatesAreStoredAndShownAgain()
        WithForm(Function(h) h.mnu1099B,
                 Sub(dl, watcher)
                     Dim uc = dl.IrsForm1099Buc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' The first character of each combo item's text gives the order "(", A, B, D,
                     ' E, X. Index 3 is therefore the D code, and its description is the view
                     ' model's CodeD text.
                     Assert.Equal({"(", "A", "B", "D", "E", "X"}, uc.cbb8949.Items.Cast(Of KeyValuePair(Of LanraNix.TaxSoftware.Enums._99BCodesEnum, String))().Select(Function(i) i.Value.Substring(0, 1)))
                     uc.cbb8949.SelectedIndex = 3
                     Assert.Equal(uc.Vm.CodeD, uc.txtFORM8949CodeDescription.Text)
                     uc.txtAmtCost.Text = "100"
                     uc.txtDateAcquired.Text = "01/15/2023"
                     ' Month 13, day 45 is not a date. The save lists only the box 1c message, so
                     ' the valid acquired date passes.
                     uc.txtDateSold.Text = "13/45/2024"
                     Dim listed As New List(Of String)
                     watcher.OnDialog = Sub(f)
                                            If TypeOf f Is MessagePresenter Then listed.AddRange(CType(f, MessagePresenter).lstMessages.Items.Cast(Of String)())
                                            f.BeginInvoke(New Action(AddressOf f.Close))
                                        End Sub
                     dl.btnSave.PerformClick()
                     Assert.Equal({"Box 1c: enter the date as MM/DD/YYYY."}, listed)
                     uc.txtDateSold.Text = "03/01/2024"
                     dl.btnSave.PerformClick()
                     Dim row = Rows("IrsFormData1099b").Single()
                     ' The stored code is "D", and the sold date is read back as 1 March 2024.
                     Assert.Equal("D", row("FORM8949Code"))
                     Assert.Equal(#3/1/2024#, CDate(row("DateSold")))
                     ' The saved form is shown again from the ready grid.
                     Assert.Equal(3, uc.cbb8949.SelectedIndex)
                     Assert.Equal({"01/15/2023", "03/01/2024"}, {uc.txtDateAcquired.Text, uc.txtDateSold.Text})
                 End Sub)
    End Sub

    <Fact>
    Public Sub B_ProceedsAndContractBoxesTakeALossOthersDoNot()
        WithForm(Function(h) h.mnu1099B,
                 Sub(dl, watcher)
                     Dim uc = dl.IrsForm1099Buc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' minus returns True when a minus key press is let through. Proceeds and
                     ' aggregate profit accept it, and cost does not.
                     Dim minus = Function(box As TextBox)
                                     Dim key As New KeyPressEventArgs("-"c)
                                     Raise(box, "OnKeyPress", key)
                                     Return Not key.Handled
                                 End Function
                     Assert.Equal({True, True, False}, {minus(uc.txtAmtProceeds), minus(uc.txtAmtAggregateProfit), minus(uc.txtAmtCost)})
                     uc.txtAmtProceeds.Text = "-1234.5"
                     Raise(uc.txtAmtProceeds, "OnLeave")
                     ' A negative amount is shown in parentheses with two decimals once the box is
                     ' left, and stored as a negative Decimal.
                     Assert.Equal("(1,234.50)", uc.txtAmtProceeds.Text)
                     uc.txtAmtCurrentClosedContract.Text = "-20"
                     Raise(uc.txtAmtCurrentClosedContract, "OnLeave")
                     Assert.Equal("(20.00)", uc.txtAmtCurrentClosedContract.Text)
                     dl.btnSave.PerformClick()
                     Dim row = Rows("IrsFormData1099b").Single()
                     Assert.Equal({-1234.5D, -20D}, {row("AmtProceeds"), row("AmtCurrentClosedContract")})
                     Assert.Equal(1, dl.dgvRecipFormsReadyForFiling.Rows.Count)
                     ' A loss stays refused where the form has none.
                     uc.txtAmtBartering.Text = "-5"
                     dl.btnSave.PerformClick()
                     Assert.Equal(0D, CDec(If(IsDBNull(Rows("IrsFormData1099b").Single()("AmtBartering")), 0D, Rows("IrsFormData1099b").Single()("AmtBartering"))))
                 End Sub)
    End Sub

    <Fact>
    Public Sub B_SecondStateLineWarnsOnceTheFirstIsComplete()
        WithForm(Function(h) h.mnu1099B,
                 Sub(dl, watcher)
                     Dim uc = dl.IrsForm1099Buc1
                     ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                     ' With the first state line still empty, entering the second gives no
                     ' "1099-B:" warning. It appears only after both the state and its id are
                     ' filled on the first line.
                     Raise(uc.txtState2, "OnEnter")
                     Assert.DoesNotContain(watcher.Seen, Function(s) s.StartsWith("1099-B:"))
                     uc.txtState1.Text = "TX"
                     uc.txtStateIdNo1.Text = "12345678901"
                     Raise(uc.txtState2, "OnEnter")
                     Assert.Contains(watcher.Seen, Function(s) s.StartsWith("1099-B:"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub InstructionsLinksOpenEachFormsInstructions()
        ' The log is deleted first so only lines written during this test are counted. Five lines
        ' are expected, one per instructions link clicked.
        Dim log = Path.Combine(TestHost.RepoRoot, "stubs", "opened.log")
        File.Delete(log)
        WithForm(Function(h) h.mnu1099nec,
                 Sub(dl, watcher)
                     Dim screens As New List(Of Func(Of DataList, Control)) From {
                         Function(d) d.IrsForm1099NecUc1.lblInstruction, Function(d) d.IrsForm1099MiscUc1.lblInstruction,
                         Function(d) d.IrsForm1099DivUc1.lblInstruction, Function(d) d.IrsForm1099Guc1.lblInstruction,
                         Function(d) d.IrsForm1099Buc1.lblInstruction}
                     Dim menus = {_host.mnu1099nec, _host.mnu1099misc, _host.mnu1099Div, _host.mnu1099G, _host.mnu1099B}
                     ' For each screen after the first, the current DataList is closed, the next
                     ' form is opened from its menu, and the new child is fetched before its link
                     ' is clicked.
                     For i = 0 To 4
                         If i > 0 Then
                             dl.Close()
                             menus(i).PerformClick()
                             UiThread.Pump(300)
                             dl = _host.MdiChildren.OfType(Of DataList)().Single()
                         End If
                         Raise(screens(i)(dl), "OnClick")
                     Next
                     ' Waits up to about five seconds, in 100 ms pumps, for all five lines to
                     ' reach the log.
                     For j = 1 To 50
                         If File.Exists(log) AndAlso File.ReadAllLines(log).Length >= 5 Then Exit For
                         UiThread.Pump(100)
                     Next
                 End Sub)
        ' Each line may be quoted and padded, so it is trimmed before its file name is taken. The
        ' NEC and MISC links both open i1099msc.pdf.
        Assert.Equal({"i1099msc.pdf", "i1099msc.pdf", "i1099div.pdf", "i1099g.pdf", "i1099b.pdf"},
                     File.ReadAllLines(log).Select(Function(l) Path.GetFileName(l.Trim().Trim(""""c))))
        File.Delete(log)
    End Sub

End Class
