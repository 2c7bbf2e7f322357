Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>Payers &amp; Recipients: the manage window, the Filer dialog and the state IDs.</summary>
Public Class PayerTests

    ''' <summary>Starts the main window on a fresh database and opens Manage Payers &amp; Recipients.</summary>
    Private Shared Sub WithManageWindow(body As Action(Of MdiHost, ManagePayersAndRecipients, DialogWatcher), Optional setup As Action = Nothing)
        ' Setup runs after the fresh database is made but before the host starts, so the rows it
        ' seeds are the ones the window loads.
        UiThread.Run(Sub()
                         TestHost.EnsureServices()
                         TestHost.NewDatabase(registered:=True)
                         setup?.Invoke()
                         Using watcher As New DialogWatcher()
                             Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
                             host.Show()
                             UiThread.Pump(500)
                             host.mnuManageFilersAndRecipients.PerformClick()
                             UiThread.Pump(200)
                             ' Try/Finally disposes the host even when an assertion in body fails,
                             ' so the next test's default MdiHost starts fresh.
                             Try
                                 ' Single fails unless exactly one manage window is open among the
                                 ' MDI children.
                                 body(host, host.MdiChildren.OfType(Of ManagePayersAndRecipients)().Single(), watcher)
                             Finally
                                 host.Dispose()
                             End Try
                         End Using
                     End Sub)
    End Sub

    ''' <summary>Answers the next Filer dialog with fill, then presses Save; closes anything else.</summary>
    Private Shared Sub OnFiler(watcher As DialogWatcher, fill As Action(Of Filer), Optional press As String = "Save")
        ' This replaces any earlier handler. Dialogs other than Filer are closed through
        ' BeginInvoke so they don't block the test.
        watcher.OnDialog = Sub(f)
                               Dim d = TryCast(f, Filer)
                               If d Is Nothing Then f.BeginInvoke(New Action(AddressOf f.Close)) : Return
                               ' The fill runs at once in the callback, while the button press is
                               ' queued so that it runs inside the Filer's modal loop.
                               fill(d)
                               d.BeginInvoke(Sub()
                                                 ' Any press other than "Save" clicks the State ID
                                                 ' button, which opens the StateId dialog on top of
                                                 ' the Filer.
                                                 If press = "Save" Then d.btnSave.PerformClick() Else d.btStateId.PerformClick()
                                                 ' If the click left the dialog open, for example
                                                 ' when Save was refused, it is closed so that the
                                                 ' modal call returns and the test goes on.
                                                 If d.Visible Then d.Close()
                                             End Sub)
                           End Sub
    End Sub

    ''' <summary>
    ''' The address used across these tests; with a TIN and a last name added, it is enough for
    ''' SaveData to report no errors (see ReturnModeOnlyReportsTheErrorsOfTheEntries).
    ''' </summary>
    Private Shared Sub FillAddress(d As Filer)
        d.txtAddressLine1.Text = "1 Main St"
        d.txtCity.Text = "Salem"
        d.cboState.Text = "OR"
        d.txtPostalCode.Text = "97301"
    End Sub

    ''' <summary>
    ''' Saves straight through the view model without any dialog, so setup can seed a payer before
    ''' the window loads.
    ''' </summary>
    Private Shared Function SavedPayer(Optional name As String = "Acme Tools") As FilerVm
        Dim p As New FilerVm With {.TaxId = "12-3456789", .EntityName1 = name,
            .EntityAddress = New AddressInfo With {.AddressLine1 = "1 Main St", .City = "Salem", .StateOrProvince = "OR", .PostalCode = "97301"}}
        p.Save()
        Return p
    End Function

    ''' <summary>
    ''' Every recipient gets the same TIN, and the search test saves nine such recipients for one
    ''' payer and shows them all, so a repeated TIN is accepted here.
    ''' </summary>
    Private Shared Function SavedRecipient(payer As FilerVm, last As String) As RecipientVm
        Dim r As New RecipientVm With {.ParentFilerVm = payer, .TaxId = "123-45-6789", .PersonNameFirst = "Ann", .PersonNameLast = last,
            .EntityAddress = New AddressInfo With {.AddressLine1 = "2 Oak Ave", .City = "Bend", .StateOrProvince = "OR", .PostalCode = "97701"}}
        r.Save()
        Return r
    End Function

    ''' <summary>
    ''' Shared view model used to run raw SQL against the test database, to check what the dialogs
    ''' stored.
    ''' </summary>
    Private Shared ReadOnly Db As New BaseVm

    <Fact>
    Public Sub AddPayerThroughTheDialogListsItAndStoresTheTinEncrypted()
        WithManageWindow(Sub(host, manage, watcher)
                             ' A Tax Forms item is clicked first, and the watcher records a dialog
                             ' whose text starts with the item's own text.
                             host.mnu1099nec.PerformClick()
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith(host.mnu1099nec.Text))
                             ' The Tax Forms menu closed the window; open it again.
                             host.mnuManageFilersAndRecipients.PerformClick()
                             manage = host.MdiChildren.OfType(Of ManagePayersAndRecipients)().Single()
                             OnFiler(watcher, Sub(d)
                                                  d.txtTaxId.Text = "12-3456789"
                                                  d.txtName1.Text = "Acme Tools"
                                                  FillAddress(d)
                                              End Sub)
                             ' Opens the Filer modally; the OnFiler handler fills it and saves
                             ' before PerformClick returns, so the asserts below see the result.
                             manage.btnAddPayer.PerformClick()
                             Assert.Equal(1, manage.lstPayers.Items.Count)
                             Assert.Equal("Acme Tools", manage.FilerUc1.lblFilerName1.Text)
                             Assert.Equal("12-3456789", manage.FilerUc1.lblTaxId.Text)
                             Dim stored = Db.GetValue("SELECT TaxId FROM BusinessEntity;").ToString()
                             ' The stored column must not hold the TIN's digits in plain form, and
                             ' DataEncryption.Decrypt must give back the TIN as typed, with its
                             ' dash.
                             Assert.DoesNotContain("3456789", stored)
                             Assert.Equal("12-3456789", DataEncryption.Decrypt(stored))
                             ' GetFilers is compared with 1, the number of payers saved.
                             Assert.Equal(1, host.CurrMdiHostVm.GetFilers())
                         End Sub)
    End Sub

    <Fact>
    Public Sub EditPayerSavesTheChangeAndShowsIt()
        WithManageWindow(Sub(host, manage, watcher)
                             OnFiler(watcher, Sub(d)
                                                  Assert.Equal("Acme Tools", d.txtName1.Text)
                                                  d.txtName1.Text = "Acme Tools Inc"
                                                  ' Index 1 of the kind-of-payer list is stored as the
                                                  ' text "Military" in CompKindOfPayer.
                                                  d.cboKindOfPayer.SelectedIndex = 1
                                              End Sub)
                             manage.FilerUc1.btnEditFilerDetails.PerformClick()
                             Assert.Equal("Acme Tools Inc", manage.FilerUc1.lblFilerName1.Text)
                             ' The payer list shows the new name as well as the details panel.
                             Assert.Equal("Acme Tools Inc", manage.lstPayers.Text)
                             Assert.Equal("Military", Db.GetValue("SELECT CompKindOfPayer FROM BusinessEntity;"))
                         End Sub, Sub() SavedPayer())
    End Sub

    <Fact>
    Public Sub AddRecipientByHandShowsItInTheGrid()
        WithManageWindow(Sub(host, manage, watcher)
                             OnFiler(watcher, Sub(d)
                                                  Assert.Equal("Acme Tools", d.txtName1.Text)
                                                  ' The TIN is typed without dashes, and the grid
                                                  ' shows it as 123-45-6789.
                                                  d.txtTaxId.Text = "123456789"
                                                  d.txtFirstName.Text = "Bea"
                                                  d.txtLastName.Text = "Lopez"
                                                  d.txtEmail.Text = "bea@example.com"
                                                  FillAddress(d)
                                              End Sub)
                             manage.FilerUc1.btnNewRecipient.PerformClick()
                             Dim grid = manage.FilerUc1.dgvRecipients
                             Assert.Equal(1, grid.RowCount)
                             Assert.Equal("Bea Lopez", grid.Rows(0).Cells("colRecipientFullName").Value)
                             Assert.Equal("123-45-6789", grid.Rows(0).Cells("colRecipientTaxId").Value)
                             ' The database returns the COUNT as a Long, hence 1L. The subquery
                             ' assumes one Filer row, which the single seeded payer gives.
                             Assert.Equal(1L, Db.GetValue("SELECT COUNT(*) FROM Recipient WHERE FilerId = (SELECT Id FROM Filer);"))
                         End Sub, Sub() SavedPayer())
    End Sub

    <Fact>
    Public Sub EditRecipientSavesTheChangeAndShowsIt()
        WithManageWindow(Sub(host, manage, watcher)
                             OnFiler(watcher, Sub(d)
                                                  Assert.Equal("Lopez", d.txtLastName.Text)
                                                  d.txtLastName.Text = "Lopez-Reyes"
                                                  d.txtName2.Text = "Reyes LLC"
                                              End Sub)
                             Dim grid = manage.FilerUc1.dgvRecipients
                             ' The row is selected first so that Edit knows which recipient to
                             ' open.
                             grid.Rows(0).Selected = True
                             manage.FilerUc1.btnRecipientEdit.PerformClick()
                             Assert.Equal("Ann Lopez-Reyes", grid.Rows(0).Cells("colRecipientFullName").Value)
                             ' The second name line fills the person/company column of the grid.
                             Assert.Equal("Reyes LLC", grid.Rows(0).Cells("colRecipientPersonCompany").Value)
                         End Sub, Sub() SavedRecipient(SavedPayer(), "Lopez"))
    End Sub

    <Fact>
    Public Sub DeletePayerAnsweredYesRemovesItWithItsRecipientsAndForms()
        WithManageWindow(Sub(host, manage, watcher)
                             ' Answers the confirmation box with Yes.
                             watcher.Answers = {"Yes"}
                             Assert.True(manage.FilerUc1.btnDeleteFiler.Visible)
                             manage.FilerUc1.btnDeleteFiler.PerformClick()
                             UiThread.Pump(300)
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Delete Payer and Recipients"))
                             ' One payer is left, and it is shown in the details panel after the
                             ' delete.
                             Assert.Equal(1, manage.lstPayers.Items.Count)
                             Assert.Equal("Other Payer", manage.FilerUc1.lblFilerName1.Text)
                             ' The recipient and its 1099-NEC row go with the payer, while the
                             ' other payer's BusinessEntity row stays.
                             Assert.Equal(0L, Db.GetValue("SELECT COUNT(*) FROM Recipient;"))
                             Assert.Equal(1L, Db.GetValue("SELECT COUNT(*) FROM BusinessEntity;"))
                             Assert.Equal(0L, Db.GetValue("SELECT COUNT(*) FROM IrsFormData1099Nec;"))
                         End Sub, Sub()
                                      Dim p = SavedPayer("A First Payer")
                                      SavedRecipient(p, "Lopez")
                                      ' A 1099-NEC row is tied to the payer being deleted, so the
                                      ' test sees whether the delete also reaches its forms.
                                      Db.UpdateDetails("INSERT INTO IrsFormData1099Nec (FilerId, RecipientId) VALUES (@f, 1);", BaseVm.Params("@f", p.Id))
                                      SavedPayer("Other Payer")
                                  End Sub)
    End Sub

    <Fact>
    Public Sub SearchBoxShowsForLongListsAndFiltersByName()
        WithManageWindow(Sub(host, manage, watcher)
                             Dim uc = manage.FilerUc1
                             Assert.True(uc.txtSearch.Visible)
                             ' The lowercase "young" matches the last name "Young", so the filter
                             ' ignores case and leaves one row out of nine.
                             uc.txtSearch.Text = "young"
                             Assert.Equal(1, uc.dgvRecipients.RowCount)
                             OnFiler(watcher, Sub(d)
                                                  d.txtTaxId.Text = "123456789"
                                                  d.txtFirstName.Text = "Bea"
                                                  d.txtLastName.Text = "Youngs"
                                                  FillAddress(d)
                                              End Sub)
                             uc.btnNewRecipient.PerformClick()
                             ' After adding "Youngs" while the filter is still typed, two rows
                             ' match it, so the list is filtered again after the save and the box
                             ' stays visible.
                             Assert.Equal({2, True}, {uc.dgvRecipients.RowCount, uc.txtSearch.Visible})
                         End Sub, Sub()
                                      Dim p = SavedPayer()
                                      For Each last In {"A", "B", "C", "D", "E", "F", "G", "H", "Young"}
                                          SavedRecipient(p, last)
                                      Next
                                  End Sub)
    End Sub

    ''' <summary>Opens the payer's State IDs from the Filer dialog and saves stateId for Oregon.</summary>
    Private Shared Sub SaveOregonId(manage As ManagePayersAndRecipients, watcher As DialogWatcher, stateId As String)
        OnOregonStateId(manage, watcher, Sub(s)
                                             s.txtStateId.Text = stateId
                                             s.BtSave.PerformClick()
                                         End Sub)
    End Sub

    ''' <summary>Opens the payer's State IDs from the Filer dialog, picks Oregon, then acts and closes.</summary>
    Private Shared Sub OnOregonStateId(manage As ManagePayersAndRecipients, watcher As DialogWatcher, act As Action(Of StateId))
        ' The fill does nothing and press goes to the State ID button, so the Filer only serves as
        ' the way into the StateId dialog.
        OnFiler(watcher, Sub(d) Return, press:="State")
        ' The Filer handler is kept as inner, so Filer dialogs still go to it and the new handler
        ' takes only StateId.
        Dim inner = watcher.OnDialog
        watcher.OnDialog = Sub(f)
                               Dim s = TryCast(f, StateId)
                               If s Is Nothing Then inner(f) : Return
                               s.BeginInvoke(Sub()
                                                 ' Oregon is picked through SelectedValue before act
                                                 ' runs. After this dialog closes, the queued Filer
                                                 ' click returns and the Filer is closed if still
                                                 ' visible.
                                                 s.cboState.SelectedValue = "OR"
                                                 act(s)
                                                 s.Close()
                                             End Sub)
                           End Sub
        ' Starts the chain: Edit opens the Filer, which opens StateId.
        manage.FilerUc1.btnEditFilerDetails.PerformClick()
    End Sub

    <Fact>
    Public Sub StateIdIsSavedLookedUpAndPushedIntoThePayersForms()
        WithManageWindow(Sub(host, manage, watcher)
                             SaveOregonId(manage, watcher, "12345678")
                             Dim id = manage.FilerUc1.CurrentFilerVm.Id
                             Assert.Equal("12345678", New StateCodeVm().GetStateByStateCode("OR", id).Rows(0)("StateID"))
                             ' Only the form slot whose StateCode01 is OR gets the new ID. Slot 02
                             ' stays null even though CA had an ID in setup, so only the saved
                             ' state is pushed into the forms.
                             Assert.Equal("12345678", Db.GetValue("SELECT PayerStateCode01 FROM IrsFormData1099Nec;"))
                             Assert.Equal(DBNull.Value, Db.GetValue("SELECT PayerStateCode02 FROM IrsFormData1099Nec;"))
                             OnOregonStateId(manage, watcher, Sub(s) s.btDelete.PerformClick())
                             ' Deleting Oregon's ID leaves only the CA row seeded in setup.
                             Assert.Equal("CA", Db.GetValue("SELECT group_concat(StateCode) FROM FilerStateId;"))
                         End Sub, Sub()
                                      Dim p = SavedPayer()
                                      Db.UpdateDetails("INSERT INTO FilerStateId (FilerId, StateCode, StateId) VALUES (@f, 'CA', '1234567');", BaseVm.Params("@f", p.Id))
                                      Db.UpdateDetails("INSERT INTO IrsFormData1099Nec (FilerId, StateCode01, StateCode02) VALUES (@f, 'OR', 'CA');", BaseVm.Params("@f", p.Id))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub StateIdCloseGivesThePayerDialogAndTheMainWindowBack()
        WithManageWindow(Sub(host, manage, watcher)
                             Dim ownerEnabled = False
                             watcher.OnDialog = Sub(f)
                                                    Dim s = TryCast(f, StateId)
                                                    If s IsNot Nothing Then s.BeginInvoke(New Action(AddressOf s.btClose.PerformClick)) : Return
                                                    Dim d = DirectCast(f, Filer)
                                                    d.BeginInvoke(Sub()
                                                                      ' The State ID click returns only after StateId has
                                                                      ' closed, so ownerEnabled records whether the Filer
                                                                      ' was enabled again at that point.
                                                                      d.btStateId.PerformClick()
                                                                      ownerEnabled = d.Enabled
                                                                      ' Setting DialogResult closes the modal Filer
                                                                      ' without saving.
                                                                      d.DialogResult = DialogResult.Cancel
                                                                  End Sub)
                                                End Sub
                             manage.FilerUc1.btnEditFilerDetails.PerformClick()
                             Assert.Equal({True, True}, {ownerEnabled, host.Enabled})
                         End Sub, Sub() SavedPayer())
    End Sub

    <Fact>
    Public Sub StateIdInTheWrongFormatIsRefusedWithItsMessage()
        WithManageWindow(Sub(host, manage, watcher)
                             ' "1234-56" holds a dash and has only six digits, so the Oregon check
                             ' refuses it.
                             SaveOregonId(manage, watcher, "1234-56")
                             Assert.Contains(watcher.Seen, Function(s) s.StartsWith("Oregon State ID"))
                             Assert.Equal(0L, Db.GetValue("SELECT COUNT(*) FROM FilerStateId;"))
                         End Sub, Sub() SavedPayer())
        ' The same rule is checked through the view model alone, with no window.
        Assert.Equal("The OR State ID must be 8 digits.", New StateCodeVm With {.StateCode = "OR"}.StateIdErrorMsg)
    End Sub

    <Fact>
    Public Sub StateIdRulesFollowEachStateAndThePayersEin()
        Dim v As New FilerAndRecipientValidator
        ' Georgia takes seven digits plus two letters; nine digits alone are refused.
        Assert.True(v.GeorgiaID("1234567AB"))
        Assert.False(v.GeorgiaID("123456789"))
        Assert.True(v.UtahID("12345678901WTH"))
        ' Kansas and Virginia IDs must carry the payer's EIN digits: 123456789 matches 12-3456789,
        ' and 987654321 does not.
        Assert.True(v.KansasID("036-123456789-F01", "12-3456789"))
        Assert.False(v.KansasID("036-987654321-F01", "12-3456789"))
        Assert.True(v.VirginiaID("123456789F001", "12-3456789"))
        Assert.False(v.VirginiaID("987654321F001", "12-3456789"))
    End Sub

    <Fact>
    Public Sub BadTinAndBadEmailAreRefusedWithTheirMessages()
        WithManageWindow(Sub(host, manage, watcher)
                             Dim messages As New List(Of String)
                             OnFiler(watcher, Sub(d)
                                                  d.txtTaxId.Text = "12-34"
                                                  d.txtName1.Text = "Acme Tools"
                                                  d.txtContactEmail.Text = "bob@example"
                                                  FillAddress(d)
                                              End Sub)
                             ' The Filer handler is kept as inner, and a new handler in front of
                             ' it collects the MessagePresenter's lines.
                             Dim inner = watcher.OnDialog
                             watcher.OnDialog = Sub(f)
                                                    Dim m = TryCast(f, MessagePresenter)
                                                    If m Is Nothing Then inner(f) : Return
                                                    messages.AddRange(m.lstMessages.Items.Cast(Of String)())
                                                    m.BeginInvoke(New Action(AddressOf m.Close))
                                                End Sub
                             manage.btnAddPayer.PerformClick()
                             ' Both errors come in one list, the TIN first and then the e-mail.
                             Assert.Equal({"The Tax ID (TIN) must be 9 digits, like 12-3456789 or 123-45-6789.",
                                           "Please enter a valid e-mail address (like name@example.com)."}, messages)
                             ' Nothing is saved while any error stands.
                             Assert.Equal(0L, Db.GetValue("SELECT COUNT(*) FROM BusinessEntity;"))
                         End Sub)
    End Sub

    <Fact>
    Public Sub ReturnModeOnlyReportsTheErrorsOfTheEntries()
        UiThread.Run(Sub()
                         TestHost.NewDatabase()
                         ' Built directly, with no host or services. Setting CheckSave to "return"
                         ' makes SaveData return the errors keyed by field instead of showing
                         ' them.
                         Using d As New Filer(New MdiHostVm, SavedPayer(), Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "return"}
                             Dim keys = d.SaveData().Select(Function(e) e.Key).ToList()
                             Assert.Contains("TaxId", keys)
                             Assert.Contains("Name", keys)
                             d.txtTaxId.Text = "123-45-6789"
                             d.txtLastName.Text = "Lopez"
                             FillAddress(d)
                             ' With TIN, last name and address filled, no errors remain.
                             Assert.Empty(d.SaveData())
                         End Using
                         ' Even with no errors left, return mode wrote no recipient; only the
                         ' payer from SavedPayer was stored.
                         Assert.Equal(0L, Db.GetValue("SELECT COUNT(*) FROM Recipient;"))
                     End Sub)
    End Sub

End Class
