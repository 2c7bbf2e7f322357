Imports System.Reflection
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>Form 1099-INT through the Tax Forms menu, DataList and IrsForm1099IntUc.</summary>
Public Class Form1099IntTests

    Private Shared ReadOnly Db As New BaseVm()

    Private Shared Function AddPayer(name As String) As Integer
        Return CInt(Db.GetValue("INSERT INTO BusinessEntity (EntityName1, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode, Phone)
            VALUES (@n, @t, '1 Main St', 'Austin', 'TX', 'US', '78701', '(555) 555-0101'); INSERT INTO Filer (FilerEntityId) VALUES (last_insert_rowid()); SELECT last_insert_rowid();",
            BaseVm.Params("@n", name, "@t", DataEncryption.Encrypt("12-3456789"))))
    End Function

    Private Shared Function AddRecipient(filerId As Integer, last As String, Optional state As String = "TX") As Integer
        Return CInt(Db.GetValue("INSERT INTO BusinessEntity (PersNameFirst, PersNameLast, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressCountryCode, AddressPostalCode)
            VALUES ('Ann', @l, @t, '2 Oak Ave', 'Dallas', @s, 'US', '75201'); INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (last_insert_rowid(), @f); SELECT last_insert_rowid();",
            BaseVm.Params("@l", last, "@t", DataEncryption.Encrypt("123-45-6789"), "@s", state, "@f", filerId)))
    End Function

    ''' <summary>A new database with the given payers and recipients, the program started, 1099-INT opened from its menu.</summary>
    Private Shared Function OpenInt(Optional seed As Action = Nothing, Optional fresh As Boolean = True) As DataList
        TestHost.EnsureServices()
        If fresh Then
            TestHost.NewDatabase(edition:=1)
            If seed IsNot Nothing Then seed()
        End If
        Dim host = Global.LanraNix.TaxSoftware.View.My.MyProject.Forms.MdiHost
        host.Show()
        UiThread.Pump(500)
        host.mnu1099Int.PerformClick()
        UiThread.Pump(300)
        Return host.MdiChildren.OfType(Of DataList)().Single()
    End Function

    Private Shared Sub CloseHost(dl As DataList)
        Dim host = CType(dl.MdiParent, MdiHost)
        host.CurrMdiHostVm.BInitial = False
        host.Dispose()
    End Sub

    ''' <summary>Raises a protected event method (OnClick, OnLeave ...) as the user's action would.</summary>
    Private Shared Sub Raise(c As Control, method As String, Optional e As EventArgs = Nothing)
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {If(e, EventArgs.Empty).GetType()}, Nothing).Invoke(c, {If(e, EventArgs.Empty)})
    End Sub

    Private Shared Sub ClickRow(grid As DataGridView, row As Integer)
        grid.GetType().GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
        UiThread.Pump(100)
    End Sub

    Private Shared Function Forms1099Int() As DataTable
        Return Db.GetDetails("SELECT * FROM IrsFormData1099Int;")
    End Function

    <Fact>
    Public Sub OpenListsThePayersAndTheirRecipients()
        UiThread.Run(Sub()
                         Using watcher As New DialogWatcher("Cancel", "OK", "No", "Continue")
                             Dim dl = OpenInt(Sub()
                                                  AddRecipient(AddPayer("Acme Bank"), "Baker")
                                                  AddPayer("Zenith Credit")
                                              End Sub)
                             Assert.Contains("datalist", dl.Name.ToLower())
                             Assert.Equal(2, dl.lstFilers.Items.Count)
                             Assert.Equal("Acme Bank", dl.SelectedFiler.EntityName1)
                             Assert.Equal("Baker, Ann", dl.dgvRecipFormsNotReadyForFiling(1, 0).Value)
                             Assert.Equal(0, dl.dgvRecipFormsReadyForFiling.Rows.Count)
                             Assert.False(dl.IrsForm1099IntUc1.Enabled)
                             dl.lstFilers.SelectedIndex = 1
                             ' A payer without recipients gets the payer-only form.
                             Assert.True(dl.IrsForm1099IntUc1.Enabled)
                             Assert.Equal("Zenith Credit ", dl.IrsForm1099IntUc1.txtFilerName.Text)
                             CloseHost(dl)
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub EnterAndSaveMovesTheFormToTheReadyGridAndItReopensAfterARestart()
        UiThread.Run(Sub()
                         Using watcher As New DialogWatcher("Cancel", "OK", "No", "Continue")
                             Dim dl = OpenInt(Sub() AddRecipient(AddPayer("Acme Bank"), "Baker"))
                             Dim uc = dl.IrsForm1099IntUc1
                             ClickRow(dl.dgvRecipFormsNotReadyForFiling, 0)
                             Assert.Equal("Baker", uc.txtRecipientNameLast.Text)
                             Assert.Equal("123-45-6789", uc.txtFederalNum.Text)
                             uc.txtInterestIncome.Text = "1234.5"
                             uc.txtFederalIncome.Text = "100"
                             dl.btnSave.PerformClick()
                             UiThread.Pump(100)
                             Assert.Equal(0, dl.dgvRecipFormsNotReadyForFiling.Rows.Count)
                             Assert.Equal(1, dl.dgvRecipFormsReadyForFiling.Rows.Count)
                             Assert.Equal(1234.5D, Forms1099Int().Rows(0)("InterestIncome"))
                             CloseHost(dl)
                             dl = OpenInt(fresh:=False)
                             ClickRow(dl.dgvRecipFormsReadyForFiling, 0)
                             Assert.Equal("1,234.50", dl.IrsForm1099IntUc1.txtInterestIncome.Text)
                             Assert.Equal("100.00", dl.IrsForm1099IntUc1.txtFederalIncome.Text)
                             Assert.True(dl.IrsForm1099IntUc1.chkIsVoid.Enabled)
                             CloseHost(dl)
                         End Using
                     End Sub)
    End Sub

End Class
