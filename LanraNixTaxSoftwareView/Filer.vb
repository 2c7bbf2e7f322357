Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' The payer and recipient dialog: adds or edits a payer (Filer, FFiler) or a recipient of a payer
''' (Recipient, F1099Recipient, Fw2Recipient).
''' </summary>
Public Class Filer
    Inherits Form

    ''' <summary>
    ''' Filer and FFiler open the dialog in payer mode; the other three members open it in recipient
    ''' mode.
    ''' </summary>
    Public Enum EntityTypeEnum
        Filer
        Recipient
        FFiler
        F1099Recipient
        Fw2Recipient
    End Enum

    ''' <summary>
    ''' Enabled only by GetData for a payer already saved (Id not 0), because the state ID dialog
    ''' needs an existing payer Id.
    ''' </summary>
    Public WithEvents btStateId As New Button With {.Text = "State IDs...", .Enabled = False}
    Public lbTaxId As New Label
    Public txtTaxId As New TextBox
    Public optSSN As New RadioButton With {.Text = "SSN"}
    Public optEIN As New RadioButton With {.Text = "EIN"}
    Public lbPayerName As New Label
    Public txtName1 As New TextBox
    Public lbName2 As New Label
    Public txtName2 As New TextBox
    Public lbRecipientName As New Label
    Public txtFirstName As New TextBox
    Public txtMiddleName As New TextBox
    Public txtLastName As New TextBox
    Public txtSuffix As New TextBox
    Public lbAlternateName As New Label
    Public txtRecipientNameAlternate As New TextBox
    Public txtAddressLine1 As New TextBox
    Public txtAddressLine2 As New TextBox
    Public txtCity As New TextBox
    Public cboState As New ComboBox
    Public txtPostalCode As New TextBox
    Public cboCountry As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Public lbPhone As New Label
    Public txtPhone As New TextBox
    Public txtFax As New TextBox
    Public lbRecipientEmail As New Label
    Public txtEmail As New TextBox
    ''' <summary>
    ''' Holds the payer-only fields (state IDs, kinds, contact); it is laid out and added only in
    ''' payer mode.
    ''' </summary>
    Public pnlPayer As New Panel
    Public lbStateId As New Label
    Public lbKind As New Label
    Public cboKindOfEmployer As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Public lbType As New Label
    Public cboKindOfPayer As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Public lbContactName As New Label
    Public txtContactName As New TextBox
    Public lbContactEmail As New Label
    Public txtContactEmail As New TextBox
    Public WithEvents btnSave As New Button With {.Text = "Save"}
    Public WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    ''' <summary>"save" (the default) validates, reports and saves; "return" only returns the errors.</summary>
    Public Property CheckSave As String = "save"
    ''' <summary>True when a tax form screen opened the dialog.</summary>
    Public Property FormLink As Boolean

    Private ReadOnly _mdiHostVm As MdiHostVm
    Private ReadOnly _filerVm As FilerVm
    Private ReadOnly _recipientVm As RecipientVm
    ''' <summary>
    ''' Fixed at construction; it decides the layout, which view model GetData and CopyViewToVm use,
    ''' which validator runs and what Save stores.
    ''' </summary>
    Private ReadOnly _isPayer As Boolean

    Public Sub New(currentMdiHostVm As MdiHostVm, filerVm As FilerVm, recipientVm As RecipientVm, entityType As Filer.EntityTypeEnum)
        _mdiHostVm = currentMdiHostVm
        ' Without a payer a new FilerVm is used, which is then the payer that a new recipient is
        ' attached to.
        _filerVm = If(filerVm, New FilerVm)
        _isPayer = entityType = EntityTypeEnum.Filer OrElse entityType = EntityTypeEnum.FFiler
        ' A new recipient is created linked to this payer and set to SSN by default.
        _recipientVm = If(recipientVm, New RecipientVm With {.ParentFilerVm = _filerVm, .IsTaxIdSsn = True})
        ' A passed recipient without a parent is attached to this payer, so recipient saves and
        ' the payer name shown both refer to _filerVm.
        If _recipientVm.ParentFilerVm Is Nothing Then _recipientVm.ParentFilerVm = _filerVm
        ' Layout comes first and GetData last, after the combos are bound, so FindStringExact and
        ' SelectedValue can find their items.
        BuildLayout()
        Dim vm As New BaseVm
        cboCountry.DisplayMember = "Name"
        cboCountry.ValueMember = "Code"
        cboCountry.DataSource = vm.GetDetails("SELECT Code, Name FROM lkupCountry ORDER BY Name;")
        ' States are bound as plain strings from the first column; cboState keeps its default
        ' editable style, so GetData can set any text.
        cboState.DataSource = vm.GetDetails(QueryBuilder.GetUsStateCodeList).Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToList()
        ' The lists of kinds show each enum description. GetData and CopyViewToVm use the
        ' displayed text, not the Key, so the view models hold description text.
        cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        cboKindOfPayer.DisplayMember = "Value"
        cboKindOfPayer.ValueMember = "Key"
        cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        cboKindOfEmployer.DisplayMember = "Value"
        cboKindOfEmployer.ValueMember = "Key"
        If _isPayer Then
            ' An Id of 0 means the record has not been saved yet, so the title says New rather
            ' than Edit.
            Text = If(_filerVm.Id = 0, "New Payer", "Edit Payer")
        Else
            Text = If(_recipientVm.Id = 0, "New Recipient", "Edit Recipient")
        End If
        GetData()
    End Sub

    ''' <summary>
    ''' Running top position for row; it starts at 10 in BuildLayout and grows 27 pixels per row.
    ''' </summary>
    Private y As Integer

    ''' <summary>
    ''' Puts the caption at x 8 (122 wide) and the controls from x 130, with a 4-pixel gap between
    ''' them. For example, in the TIN row the 150-wide txtTaxId ends at 280, optEIN starts at 284
    ''' and optSSN at 343.
    ''' </summary>
    Private Sub row(label As Label, caption As String, ParamArray items As Control())
        label.Text = caption
        label.SetBounds(8, y + 3, 122, 18)
        Controls.Add(label)
        Dim x = 130
        For Each c In items
            c.Location = New Point(x, y)
            Controls.Add(c)
            x += c.Width + 4
        Next
        y += 27
    End Sub

    Private Sub BuildLayout()
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        AcceptButton = btnSave
        CancelButton = btnCancel
        y = 10
        txtTaxId.Width = 150
        optEIN.Width = 55
        optSSN.Width = 55
        row(lbTaxId, If(_isPayer, "Payer TIN:", "Recipient TIN:"), txtTaxId, optEIN, optSSN)
        txtName1.Width = 310
        txtName2.Width = 310
        If _isPayer Then
            row(lbPayerName, "Payer Name:", txtName1)
            row(lbName2, "Name Line 2:", txtName2)
        Else
            ' In recipient mode the payer's name is shown read-only for context; CopyViewToVm
            ' never writes it back.
            txtName1.ReadOnly = True
            row(lbPayerName, "Payer Name:", txtName1)
            txtFirstName.Width = 100 : txtMiddleName.Width = 30 : txtLastName.Width = 120 : txtSuffix.Width = 44
            row(lbRecipientName, "First, MI, Last, Suffix:", txtFirstName, txtMiddleName, txtLastName, txtSuffix)
            ' txtName2 and lbName2 are reused: for a recipient they hold the company name, which
            ' is stored in EntityName2.
            row(lbName2, "Company Name:", txtName2)
            txtRecipientNameAlternate.Width = 310
            row(lbAlternateName, "Alternate Name:", txtRecipientNameAlternate)
        End If
        txtAddressLine1.Width = 310
        txtAddressLine2.Width = 310
        row(New Label, "Address Line 1:", txtAddressLine1)
        row(New Label, "Address Line 2:", txtAddressLine2)
        txtCity.Width = 150 : cboState.Width = 60 : txtPostalCode.Width = 92
        row(New Label, "City, State, ZIP:", txtCity, cboState, txtPostalCode)
        cboCountry.Width = 310
        row(New Label, "Country:", cboCountry)
        txtPhone.Width = 150 : txtFax.Width = 150
        If _isPayer Then
            row(lbPhone, "Phone, Fax:", txtPhone, txtFax)
            ' The panel starts at the current y and has its own coordinates (py). Its five rows of
            ' 27 starting at 8 end at 138, inside its 140 height; y then moves past it by 145.
            pnlPayer.SetBounds(0, y, 470, 140)
            Controls.Add(pnlPayer)
            Dim py = 8
            For Each pair In {Tuple.Create(lbStateId, "State IDs:", CType(btStateId, Control)), Tuple.Create(lbKind, "Kind of Employer:", CType(cboKindOfEmployer, Control)),
                              Tuple.Create(lbType, "Kind of Payer:", CType(cboKindOfPayer, Control)), Tuple.Create(lbContactName, "Contact Name:", CType(txtContactName, Control)),
                              Tuple.Create(lbContactEmail, "Contact E-mail:", CType(txtContactEmail, Control))}
                pair.Item1.Text = pair.Item2
                pair.Item1.SetBounds(8, py + 3, 122, 18)
                ' The State IDs button is 110 wide; every other panel control is 310 wide.
                pair.Item3.SetBounds(130, py, If(pair.Item3 Is btStateId, 110, 310), 22)
                pnlPayer.Controls.AddRange({pair.Item1, pair.Item3})
                py += 27
            Next
            y += 145
        Else
            row(lbPhone, "Phone:", txtPhone)
            txtEmail.Width = 310
            row(lbRecipientEmail, "E-mail:", txtEmail)
        End If
        ' Buttons sit 5 pixels below the last row. ClientSize y + 45 leaves 12 pixels under their
        ' 28-pixel height.
        btnSave.SetBounds(250, y + 5, 90, 28)
        btnCancel.SetBounds(350, y + 5, 90, 28)
        Controls.AddRange({btnSave, btnCancel})
        ClientSize = New Size(460, y + 45)
    End Sub

    ''' <summary>Shows the payer or the recipient in the boxes.</summary>
    Public Sub GetData()
        Dim a As AddressInfo
        If _isPayer Then
            txtTaxId.Text = _filerVm.TaxId
            optSSN.Checked = _filerVm.IsTaxIdSsn
            optEIN.Checked = Not _filerVm.IsTaxIdSsn
            txtName1.Text = _filerVm.EntityName1
            txtName2.Text = _filerVm.EntityName2
            txtFax.Text = _filerVm.Fax
            txtContactName.Text = _filerVm.ContactPerson
            txtContactEmail.Text = _filerVm.ContactEmail
            ' FindStringExact returns -1 when the stored text matches no description (for example
            ' when empty), which leaves the combo with no selection.
            cboKindOfPayer.SelectedIndex = cboKindOfPayer.FindStringExact(_filerVm.KindOfPayer)
            cboKindOfEmployer.SelectedIndex = cboKindOfEmployer.FindStringExact(_filerVm.KindOfEmployer)
            btStateId.Enabled = _filerVm.Id <> 0
            a = _filerVm.EntityAddress
            txtPhone.Text = _filerVm.Phone.Number
        Else
            txtTaxId.Text = _recipientVm.TaxId
            optSSN.Checked = _recipientVm.IsTaxIdSsn
            optEIN.Checked = Not _recipientVm.IsTaxIdSsn
            ' The payer's name is shown for the recipient's payer.
            txtName1.Text = _filerVm.EntityName1
            txtFirstName.Text = _recipientVm.PersonNameFirst
            txtMiddleName.Text = _recipientVm.PersonNameMiddle
            txtLastName.Text = _recipientVm.PersonNameLast
            txtSuffix.Text = _recipientVm.PersonNameSuffix
            txtName2.Text = _recipientVm.EntityName2
            ' The recipient's alternate name is kept in EntityName1, while the company name goes
            ' to EntityName2.
            txtRecipientNameAlternate.Text = _recipientVm.EntityName1
            txtEmail.Text = _recipientVm.Email
            a = _recipientVm.EntityAddress
            txtPhone.Text = _recipientVm.Phone.Number
        End If
        txtAddressLine1.Text = a.AddressLine1
        txtAddressLine2.Text = a.AddressLine2
        txtCity.Text = a.City
        cboState.Text = a.StateOrProvince
        txtPostalCode.Text = a.PostalCode
        ' An empty country code is shown as US.
        cboCountry.SelectedValue = If(String.IsNullOrEmpty(a.CountryCode), "US", a.CountryCode)
    End Sub

    Private Sub CopyViewToVm()
        ' All text is trimmed and the state uppercased; with no country selected, CountryCode
        ' falls back to "US".
        Dim a As New AddressInfo With {.AddressLine1 = txtAddressLine1.Text.Trim, .AddressLine2 = txtAddressLine2.Text.Trim, .City = txtCity.Text.Trim,
            .StateOrProvince = cboState.Text.Trim.ToUpper, .PostalCode = txtPostalCode.Text.Trim, .CountryCode = If(cboCountry.SelectedValue, "US").ToString}
        Dim phone As New PhoneNumberVm With {.Number = txtPhone.Text.Trim}
        If _isPayer Then
            With _filerVm
                .TaxId = txtTaxId.Text.Trim
                .IsTaxIdSsn = optSSN.Checked
                .EntityName1 = txtName1.Text.Trim
                .EntityName2 = txtName2.Text.Trim
                .Fax = txtFax.Text.Trim
                .ContactPerson = txtContactName.Text.Trim
                .ContactEmail = txtContactEmail.Text.Trim
                ' Stores the displayed description, or an empty string when nothing is selected,
                ' which is the form GetData looks up again.
                .KindOfPayer = If(cboKindOfPayer.SelectedIndex < 0, String.Empty, cboKindOfPayer.Text)
                .KindOfEmployer = If(cboKindOfEmployer.SelectedIndex < 0, String.Empty, cboKindOfEmployer.Text)
                .EntityAddress = a
                .Phone = phone
            End With
        Else
            With _recipientVm
                .TaxId = txtTaxId.Text.Trim
                .IsTaxIdSsn = optSSN.Checked
                .PersonNameFirst = txtFirstName.Text.Trim
                .PersonNameMiddle = txtMiddleName.Text.Trim
                .PersonNameLast = txtLastName.Text.Trim
                .PersonNameSuffix = txtSuffix.Text.Trim
                .EntityName2 = txtName2.Text.Trim
                ' ParentCompany is kept equal to the company name entered.
                .ParentCompany = .EntityName2
                .EntityName1 = txtRecipientNameAlternate.Text.Trim
                .Email = txtEmail.Text.Trim
                .EntityAddress = a
                .Phone = phone
            End With
        End If
    End Sub

    ''' <summary>
    ''' Checks the entries. In "return" mode it only returns the errors; otherwise it shows them, or
    ''' saves and closes the dialog when there are none. An empty list means the entries are valid.
    ''' </summary>
    Public Function SaveData() As List(Of KeyValuePair(Of String, String))
        ' The boxes are copied into the view model first, so validation sees what is on screen; in
        ' "return" mode the view model keeps these values even though nothing is saved.
        CopyViewToVm()
        Dim validator As New FilerAndRecipientValidator
        Dim errors = If(_isPayer, validator.Valid(_filerVm), validator.Valid(_recipientVm))
        ' "return" mode shows nothing, saves nothing and leaves the dialog open; the caller only
        ' receives the list.
        If CheckSave = "return" Then Return errors.ToList()
        If errors.Count > 0 Then
            ' Errors are shown modally. No DialogResult is set, so the dialog stays open for
            ' correction.
            Using presenter As New MessagePresenter(errors)
                presenter.ShowDialog(Me)
            End Using
            Return errors.ToList()
        End If
        If _isPayer Then
            _filerVm.Save()
        Else
            _recipientVm.Save()
            ' After a recipient is saved, the payer's recipient data is reloaded by the payer Id.
            _filerVm.GetPayerRecipientData(_filerVm.Id)
        End If
        ' Reload is set to 1 on the payer view model, where the caller can read it after the
        ' dialog returns.
        _filerVm.Reload = 1
        ' Setting DialogResult closes the modal dialog, and ShowDialog returns OK.
        DialogResult = DialogResult.OK
        Return errors.ToList()
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveData()
    End Sub

    Private Sub btStateId_Click(sender As Object, e As EventArgs) Handles btStateId.Click
        ' Passes the saved payer's Id and TIN. The button exists only in payer mode and is enabled
        ' only once Id is not 0.
        Using f As New StateId(_filerVm.Id, _filerVm.TaxId)
            f.StartPosition = FormStartPosition.CenterParent
            f.ShowDialog(Me)
        End Using
    End Sub

End Class
