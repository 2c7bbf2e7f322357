' Shows one filer's details and its list of recipients, using two view models that are assigned
' from outside. Setting CurrentFilerVm sets the grid's binding update mode and redraws. Setting
' CurrentMdiHostVm also redraws, but CopyVmToView does nothing until both are set. CopyVmToView
' fills the labels, looks up the country name through the host view model, and fills the grid
' through SetListOfRecipients, which the search box also calls. The button handlers open the Filer
' or ExcelImport dialogs modally, then reload from the filer view model and rebind the grid and
' the count label.
Imports System.Drawing
Imports LanraNix.Utilities.EnumUtil
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Windows.Forms
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums

Public Class FilerUc
#Region "NewComment"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' Host view model that runs the country lookup query and reports the software edition. Every
    ''' dialog opened here receives it.
    ''' </summary>
    Dim _currMdiHostVm As MdiHostVm
    Dim _vm As FilerVm
    ''' <summary>
    ''' Assigning re-applies the binding update modes and redraws. The redraw waits until
    ''' CurrentMdiHostVm is also set, so either property can be assigned first.
    ''' </summary>
    Public Property CurrentFilerVm As FilerVm
        Get
            Return _vm
        End Get
        Set(ByVal value As FilerVm)
            _vm = value
            SetBindings()
            CopyVmToView()
        End Set
    End Property

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _currMdiHostVm = value
            CopyVmToView()
        End Set
    End Property

#End Region

#Region "Behaviors"
    ''' <summary>
    ''' Makes each binding on the recipient grid write to its source as soon as the property
    ''' changes, rather than on validation. Does nothing while no filer view model is set.
    ''' </summary>
    Private Sub SetBindings()
        If _vm Is Nothing Then Exit Sub
        For Each bt As Binding In Me.dgvRecipients.DataBindings
            If bt.DataSourceUpdateMode <> DataSourceUpdateMode.OnPropertyChanged Then
                bt.DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
            End If
        Next

    End Sub

    ''' <summary>
    ''' Public so the parent form can call it again. It exits when either view model is missing.
    ''' </summary>
    Public Sub CopyVmToView()

        If (_vm Is Nothing Or CurrentMdiHostVm Is Nothing) Then Exit Sub

        With _vm

            Me.lblTaxId.Text = .TaxId
            Me.lblFilerName1.Text = .EntityName1
            Me.lblFilerName2.Text = .EntityName2
            Me.lblTotalRecipients.Text = .CountOfRecipients

            'Payer address

            Dim payeradd11andadd22 As String = .EntityAddress.AddressLines1And2

            ' Trailing spaces and commas are removed, so "12 Main St, , " becomes "12 Main St".
            payeradd11andadd22 = payeradd11andadd22.TrimEnd(" "c, ","c)

            Dim Qry As String

            Dim cityprovincepostal As String
            Dim countryname As String
            Dim countrycode As String = .EntityAddress.CountryCode
            ' Single quotes in the code are doubled before it goes inside the quoted literal.
            Qry = "Select Name FROM lkupCountry WHERE Code = '" & Replace(countrycode, "'", "''") & "'"
            Dim dt1 As DataTable
            dt1 = CurrentMdiHostVm.GetDetails(Qry)
            ' Only the first row's Name is used; with no row for the code the country name is empty.
            If dt1 IsNot Nothing AndAlso dt1.Rows.Count > 0 Then
                countryname = dt1.Rows(0)("Name").ToString()
            Else
                countryname = String.Empty
            End If
            ' Two spaces separate the city, province and postal text from the country name. When
            ' no name was found, the text ends with those two spaces.
            cityprovincepostal = .EntityAddress.CityProvincePostal & "  " & countryname


            ' If the text contains ", , ,", the whole line, country name included, is dropped from
            ' the address label.
            If cityprovincepostal.Contains(", , ,") Then
                cityprovincepostal = String.Empty
            End If
            Dim phonenumber As String = .Phone.Number
            ' The label has three lines: street, city, phone. A blanked city line still keeps its
            ' line break.
            Me.lblPayerAddress.Text = payeradd11andadd22 & vbCrLf & cityprovincepostal & vbCrLf & phonenumber
            ' Only columns already defined on the grid are shown. None are generated from the item
            ' properties.
            Me.dgvRecipients.AutoGenerateColumns = False

            ' Re-applies the current search text so a redraw keeps the user's filter.
            SetListOfRecipients(txtSearch.Text)

            ' RowCount is taken after filtering by the current search text. The search box appears
            ' above 8 rows, or while search text is applied.
            If Me.dgvRecipients.RowCount > 8 OrElse Me.txtSearch.Text <> String.Empty Then
                Me.lbSearch.Visible = True
                Me.txtSearch.Visible = True
            Else
                Me.lbSearch.Visible = False
                Me.txtSearch.Visible = False
            End If


            ' An Id of 0 hides the identity labels and disables edit, import, new-recipient and
            ' recipient-edit. The delete button is not changed here.
            If _vm.Id = 0 Then

                Me.lblFilerName1.Visible = False
                Me.lblFilerName2.Visible = False
                Me.lblTaxId.Visible = False
                Me.lblPayerAddress.Visible = False
                Me.lblTIN.Visible = False
                Me.btnEditFilerDetails.Enabled = False
                Me.btnRecipientEdit.Enabled = False
                Me.cmdImport.Enabled = False
                Me.btnNewRecipient.Enabled = False
            Else
                Me.lblFilerName1.Visible = True
                Me.lblFilerName2.Visible = True
                Me.lblTaxId.Visible = True
                Me.lblPayerAddress.Visible = True
                Me.lblTIN.Visible = True
                Me.btnEditFilerDetails.Enabled = True
                Me.btnRecipientEdit.Enabled = True
                Me.cmdImport.Enabled = True
                Me.btnNewRecipient.Enabled = True

            End If


        End With

    End Sub

#Region "functions"
    ''' <summary>
    ''' Opens the Filer dialog on this filer, hiding the state-ID, kind and type controls for the
    ''' ACA edition. The combo data sources are set before GetData is called on the dialog.
    ''' </summary>
    Private Sub btnEditFilerDetails_Click(sender As System.Object, e As System.EventArgs) Handles btnEditFilerDetails.Click
        Dim form1 As Filer = New Filer(_currMdiHostVm, _vm, Nothing, Filer.EntityTypeEnum.Filer)

        form1.btStateId.Enabled = True

        If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACA Then
            form1.Text = "Edit Company"
            form1.lbTaxId.Text = "Company TIN:"
            form1.optSSN.Enabled = False
            form1.lbPayerName.Text = "Company Name:"
            form1.lbStateId.Visible = False
            form1.btStateId.Visible = False
            form1.lbKind.Visible = False
            form1.cboKindOfEmployer.Visible = False
            form1.lbType.Visible = False
            form1.cboKindOfPayer.Visible = False
            ' With the rows above them hidden, the contact fields are moved to the top of the
            ' dialog.
            form1.lbContactName.Location = New Point(4, 8)
            form1.txtContactName.Location = New Point(130, 8)
            form1.lbContactEmail.Location = New Point(5, 27)
            form1.txtContactEmail.Location = New Point(130, 27)
        End If


        ' Each combo lists key/value pairs from the enum descriptions. The description is
        ' displayed and the key is the selected value.
        form1.cboKindOfPayer.DataSource = GetListEnumDescriptions(Of KindOfPayerEnum)()
        form1.cboKindOfPayer.DisplayMember = "Value"
        form1.cboKindOfPayer.ValueMember = "Key"
        form1.cboKindOfEmployer.DataSource = GetListEnumDescriptions(Of KindOfEmployerEnum)()
        form1.cboKindOfEmployer.DisplayMember = "Value"
        form1.cboKindOfEmployer.ValueMember = "Key"

        form1.GetData()

        form1.lbPhone.Font = New Font(form1.lbPhone.Font, FontStyle.Bold)
        form1.lbContactName.Font = New Font(form1.lbContactName.Font, FontStyle.Bold)
        form1.lbRecipientEmail.Visible = False
        form1.txtEmail.Visible = False

        form1.Width = 475
        form1.StartPosition = FormStartPosition.CenterParent
        form1.ShowDialog(Me)

        ' Reload = 1 on the filer view model triggers a refresh: the parent form rebinds and the
        ' filer is reloaded by Id. The parent form must be a ManagePayersAndRecipients for the
        ' TryCast to yield an object.
        If _vm.Reload = 1 Then
            TryCast(Me.ParentForm, ManagePayersAndRecipients).Rebind()

            CurrentFilerVm.GetData(CurrentFilerVm.Id)

            If CurrentFilerVm.GetData(CurrentFilerVm.Id) IsNot Nothing Then
                Me.dgvRecipients.DataSource = CurrentFilerVm.Recipients
                Me.lblTotalRecipients.Text = dgvRecipients.Rows.Count.ToString
            Else
                ' Assigning through the property also runs SetBindings and CopyVmToView. The
                ' CopyVmToView call below redraws again once Recipients holds an empty list.
                CurrentFilerVm = New FilerVm
                CurrentFilerVm.Recipients = New BindingList(Of RecipientVm)
            End If
            CopyVmToView()
        End If
    End Sub

    ''' <summary>
    ''' After the modal import closes, recipients are reloaded with GetPayerRecipientData and the
    ''' grid is bound to the whole list. The search box keeps its text, but the rows are no longer
    ''' filtered by it.
    ''' </summary>
    Private Sub cmdImport_Click(sender As System.Object, e As System.EventArgs) Handles cmdImport.Click
        Dim importForm As ExcelImport
        importForm = New ExcelImport(Me._currMdiHostVm, Me._vm)
        importForm.ShowDialog()

        ' DataSource is cleared first because the rows of a data-bound grid cannot be cleared
        ' directly.
        Me.dgvRecipients.DataSource = Nothing
        dgvRecipients.Rows.Clear()
        Me.dgvRecipients.Refresh()
        CurrentFilerVm.GetPayerRecipientData(CurrentFilerVm.Id)
        Me.dgvRecipients.DataSource = CurrentFilerVm.Recipients
        dgvRecipients.Refresh()
        Me.lblTotalRecipients.Text = dgvRecipients.Rows.Count.ToString
    End Sub


    ''' <summary>
    ''' Runs the edit handler, which acts only when exactly one row is selected.
    ''' </summary>
    Private Sub ucRecipients_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipients.CellDoubleClick
        btnRecipientEdit.PerformClick()
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        SetListOfRecipients(txtSearch.Text)
    End Sub


    ''' <summary>
    ''' Binds a new List holding the recipients whose TaxIdAndEntityName or AvailableCompanyName
    ''' contains the search text, ignoring case. Empty text keeps all of them, and "smi" matches
    ''' "123 Smith Co". Because the grid holds a copy, recipients added or removed later appear only
    ''' after this runs again.
    ''' </summary>
    Private Sub SetListOfRecipients(searchText As String)
        dgvRecipients.DataSource = _vm.Recipients.Where(
            Function(r)
                Return (searchText = String.Empty OrElse
                        (r.TaxIdAndEntityName.ToLower.Contains(searchText.ToLower) Or r.AvailableCompanyName.ToLower.Contains(searchText.ToLower))
                    )
            End Function).ToList()
    End Sub
#End Region

    ''' <summary>
    ''' Asks for confirmation, deletes through the view model, then has the parent form rebind. This
    ''' control itself is not redrawn here.
    ''' </summary>
    Private Sub btnDeleteFiler_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteFiler.Click
        If MsgBox(String.Format("Are you sure you want to delete the Payer/Company '{0}' and all of its Recipient data?", _vm.LocationAndName), MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Delete Payer and Recipients") = MsgBoxResult.Yes Then
            _vm.Delete()
            TryCast(Me.ParentForm, ManagePayersAndRecipients).Rebind()
        End If
    End Sub


#Region "Events"

    ''' <summary>
    ''' Opens an empty recipient dialog with CheckSave set to "save". Nothing opens while no host
    ''' view model is set. Afterwards CopyVmToView redraws and keeps the search filter.
    ''' </summary>
    Private Sub btnNewRecipient_Click(sender As System.Object, e As System.EventArgs) Handles btnNewRecipient.Click
        Dim intForm As New Filer(_currMdiHostVm, _vm, Nothing, Filer.EntityTypeEnum.Recipient)
        intForm.CheckSave = "save"

        If Not _currMdiHostVm Is Nothing Then

            If _currMdiHostVm.SoftwareVersion = ApplicationPermissionEnum.ACA Then
                intForm.Text = "New Employee"
                intForm.lbTaxId.Text = "Employee TIN:"
                intForm.optEIN.Visible = False
                intForm.lbPayerName.Text = "Company Name:"
                intForm.lbAlternateName.Visible = False
                intForm.txtRecipientNameAlternate.Visible = False

                intForm.optSSN.Location = New Point(265, 33)

            End If
            intForm.StartPosition = FormStartPosition.CenterParent
            intForm.ShowDialog()
            CopyVmToView()
        End If
    End Sub

    ''' <summary>
    ''' Edits the single selected recipient. The ACA check here tests the TaxSoftware text, not
    ''' SoftwareVersion.
    ''' </summary>
    Private Sub btnRecipientEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnRecipientEdit.Click

        If dgvRecipients.RowCount > 0 AndAlso dgvRecipients.SelectedRows.Count = 1 Then
            Dim currRecipientVm As RecipientVm = TryCast(dgvRecipients.SelectedRows(0).DataBoundItem, RecipientVm)
            If currRecipientVm IsNot Nothing Then
                Dim ef As Filer = New Filer(_currMdiHostVm, _vm, currRecipientVm, Filer.EntityTypeEnum.Recipient)
                If Not _currMdiHostVm Is Nothing Then

                    If _currMdiHostVm.TaxSoftware.Contains("ACA Software") Then
                        ef.Text = "Edit Employee"
                        ef.lbTaxId.Text = "Employee TIN:"
                        ef.optEIN.Visible = False
                        ef.lbPayerName.Text = "Company Name:"
                        ef.lbAlternateName.Visible = False
                        ef.txtRecipientNameAlternate.Visible = False
                        ef.optSSN.Location = New Point(265, 33)
                    End If

                    ef.lbRecipientName.Font = New Font(ef.lbRecipientName.Font, FontStyle.Bold)
                    ef.ShowDialog()

                    ' The grid is bound to the reloaded full list. If the search box held text,
                    ' clearing it fires TextChanged, which rebinds to an unfiltered copy.
                    CurrentFilerVm.GetData(CurrentFilerVm.Id)
                    Me.dgvRecipients.DataSource = CurrentFilerVm.Recipients
                    Me.dgvRecipients.Refresh()
                    lblTotalRecipients.Text = dgvRecipients.Rows.Count.ToString
                    txtSearch.Text = String.Empty

                    ' The search text was just cleared, so only the row count decides whether the
                    ' search box shows.
                    If Me.dgvRecipients.RowCount > 8 Then
                        Me.lbSearch.Visible = True
                        Me.txtSearch.Visible = True
                    Else
                        Me.lbSearch.Visible = False
                        Me.txtSearch.Visible = False
                    End If
                End If
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Redraws after every rebind, including each filter pass from the search box.
    ''' </summary>
    Private Sub dgvRecipients_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvRecipients.DataSourceChanged
        dgvRecipients.Refresh()
    End Sub

    Private Sub FilerUc_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Bold Arial 9 for headers and regular Arial 9 for cells, set once when the control loads.
        Me.dgvRecipients.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Me.dgvRecipients.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)

    End Sub

    Private Sub dgvRecipients_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRecipients.CellContentClick

    End Sub

#End Region

End Class
