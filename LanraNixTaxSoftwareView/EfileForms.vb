' Runs an MDI child window where the user picks a tax form type and either one filer (Single mode,
' whose recipients are then listed) or many filers at once (Multiple mode), and then e-files or
' exports the selection. Any caption containing "Export" switches every handler from the e-file
' view-model calls to the export calls. Selection events reload two list boxes, one pending and
' one already processed, from Vm, and LabChange recounts them and enables the buttons. Handlers
' that rebind a list detach and reattach its SelectedIndexChanged handler around the rebinding.
' btnEfile_Click gathers the selected rows into Vm and opens EfileProgress, and two timers refresh
' the web token every 12 minutes until the window closes itself.
Imports System.ComponentModel

Public Class EfileForms

    ''' <summary>
    ''' Set once by the constructor. Its SoftwareVersion chooses the form list, video link, help
    ''' file and instruction layout, and it also supplies the Internet check used before e-filing.
    ''' </summary>
    Private ReadOnly _currMdiHostVm As ViewModel.MdiHostVm
    Dim filerList As BindingList(Of ViewModel.FilerVm) = New BindingList(Of ViewModel.FilerVm)
    ''' <summary>
    ''' Shared by every instance of the form. btnEfile_Click copies both values onto Vm, and
    ''' RequestNewToken passes them to the token refresh, so they must be set before either runs.
    ''' </summary>
    Public Shared Property PartnerSite As String
    Public Shared Property BaseUrl As String


    ''' <summary>
    ''' Holds the query methods and the collected tables (TableList, TableListFor94C) that pass
    ''' state between btnEfile_Click, btnReset_Click and ExportedMessage.
    ''' </summary>
    Public Vm As New ViewModel.EfileFormsVm
    ''' <summary>
    ''' Replaced in the Load handler for e-file windows; FormClosed closes whichever instance this
    ''' field holds.
    ''' </summary>
    Public NewEfile As EfileNote = New EfileNote
    Private _host As Form
    Private Const StrPayer As String = "Payer"   '"FILER" SHOULD be replaced with "Payer/Company" based on what is selected
    Private Const StrCompany As String = "Company"    '"FILER" SHOULD be replaced with "Payer/Company" based on what is selected
    ''' <summary>
    ''' These four wording fields are set once in the Load handler from MultiplePayer's caption,
    ''' then fed into labels, counts and message boxes, for example "Select Employees to E-file".
    ''' </summary>
    Dim _strFiler As String
    Private Const StrPayers As String = "Payers"  '"FILERS" SHOULD be replaced with "Payers/Companies" based on what is selected
    Private Const StrCompanies As String = "Companies"
    Dim _strFilers As String
    Private Const StrRecipient As String = "Recipient"
    Private Const StrEmployee As String = "Employee"
    Dim _strPayee As String  '"PAYEE" SHOULD be replaced with "Recipient/Employee" based on what is selected
    Private Const StrRecipients As String = "Recipients"
    Private Const StrEmployees As String = "Employees"
    Dim _strPayees As String   '"PAYEES" SHOULD be replaced with "Recipients/Employees" based on what is selected
    ''' <summary>
    ''' These fragments are concatenated with the wording fields, for example Selected &amp;
    ''' "Recipients" &amp; ToEfile gives "Select Recipients to E-file".
    ''' </summary>
    Private Const EfileOnScreenInstruction As String = " E-file On-Screen Instructions"
    Private Const Companies As String = "Multiple Companies"
    Private Const Selected As String = "Select "
    Private Const ToExport As String = " to export"
    Private Const Exported As String = " exported"
    Private Const ToEfile As String = " to E-file"
    Private Const Efiled As String = " E-filed"
    ''' <summary>
    ''' Opened by cmdVideo_Click; the ACA variant is chosen when the software version is the ACA
    ''' one.
    ''' </summary>
    Private Const StrUrl As String = "https://support.example/articles/efile-video"
    Private Const StrUrlAca As String = "https://support.example/articles/aca-efile-video"

    ''' <summary>
    ''' Export windows open alone; e-file windows also open the note window and the on-screen
    ''' instructions beside them, then both kinds set their wording and start the token timers.
    ''' </summary>
    Private Sub EfileForms_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not Me.Text.Contains("Export") Then
            ' Placed just to the right of this form inside the same MDI host, at x = Me.Width + 3.
            NewEfile = New EfileNote With {.TaxTitle = Vm.CdSoftware, .MdiParent = _host, .Location = New Point(Me.Width + 3, 0)}
            NewEfile.Show()
            EfileOnScreen = New EFileOnScreen With {.Text = ViewModel.BaseVm.SoftwareTitle + EfileOnScreenInstruction}
            ' For the ACA version the ACA tab is shown at the left edge and the other tab control
            ' is pushed to x 350, and only the 1095 forms are offered; otherwise the layout is
            ' reversed and the information-return list is loaded.
            If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.AncoraCorrupt Then
                EfileOnScreen.tabACA.Left = 2
                EfileOnScreen.TabControl1.Left = 350
                EfileOnScreen.Height = 620
                AcaFormList()
            Else
                EfileOnScreen.tabACA.Left = 350
                EfileOnScreen.TabControl1.Left = 2
                Call TaxFormList()
            End If
            EfileOnScreen.StartPosition = FormStartPosition.Manual
            EfileOnScreen.MdiParent = _host
            ' Right-aligned in the host with a 20 pixel margin, e.g. host width 1200 and window
            ' width 400 gives x = 780.
            EfileOnScreen.Location = New Point(_host.Width - EfileOnScreen.Width - 20, 0)
            EfileOnScreen.Show()
        End If
        ' Unbinding first leaves all three controls empty, so the LabChange(2) below counts zero
        ' items.
        cboPayer.DataSource = Nothing
        RecipientsToEfile.DataSource = Nothing
        RecipientsEfiled.DataSource = Nothing
        ' The caption of the Multiple option decides the vocabulary: "Multiple Companies" selects
        ' Company/Employee wording, any other caption selects Payer/Recipient wording.
        If MultiplePayer.Text = Companies Then
            _strFiler = StrCompany
            _strFilers = StrCompanies
            _strPayee = StrEmployee
            _strPayees = StrEmployees
        Else
            _strFiler = StrPayer
            _strFilers = StrPayers
            _strPayee = StrRecipient
            _strPayees = StrRecipients
        End If
        ' Argument 2 refreshes labels and buttons without clearing either list's selection.
        LabChange(2)
        ' Called only from Load, which matters because it attaches another Tick handler each time
        ' it runs.
        InitialTokenRefresh()
    End Sub

    ''' <summary>
    ''' The Load handler replaces this initial instance for e-file windows; FormClosed closes
    ''' whatever instance is held here at that moment.
    ''' </summary>
    Public EfileOnScreen As New EFileOnScreen

    ''' <summary>
    ''' Stores the host view model and the MDI host form, then picks the software code that Vm and
    ''' the note window's TaxTitle use.
    ''' </summary>
    Public Sub New(ByVal currentMdiHostVm As ViewModel.MdiHostVm, ByVal host As Form)
        ' This call is required by the designer.
        InitializeComponent()
        _currMdiHostVm = currentMdiHostVm
        _host = host

        ' When the settings string is empty, CdSoftware keeps whatever value Vm starts with.
        If Not currentMdiHostVm.GetApplicationSettings() = String.Empty Then
            If currentMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.LacerteCorrupt Then
                Vm.CdSoftware = "LL"
            ElseIf currentMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.TaxRightCorrupt Then
                Vm.CdSoftware = "TR"
            Else
                Vm.CdSoftware = "ACA"
            End If
        End If

    End Sub

    Private Sub cmdVideo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdVideo.Click
        If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.AncoraCorrupt Then
            ViewModel.DesktopShell.Open(StrUrlAca)
        Else
            ViewModel.DesktopShell.Open(StrUrl)
        End If

    End Sub
    ''' <summary>
    ''' These exact strings are handed to the view-model queries as the form type, and
    ''' btnEfile_Click compares the selection against "1095-C", so a changed spelling changes what
    ''' is queried.
    ''' </summary>
    Private Sub TaxFormList()
        cboForm.Items.Add("1099-MISC")
        cboForm.Items.Add("1099-NEC")
        cboForm.Items.Add("W-2")
        cboForm.Items.Add("1099-DIV")
        cboForm.Items.Add("1099-INT")
        cboForm.Items.Add("1099-B")
        cboForm.Items.Add("1099-C")
        cboForm.Items.Add("1099-R")
        cboForm.Items.Add("1099-S")
        cboForm.Items.Add("1098")
        cboForm.Items.Add("1098-T")
    End Sub
    Private Sub AcaFormList()
        cboForm.Items.Add("1095-B")
        cboForm.Items.Add("1095-C")
        ' Removes the fourth sort entry (index 3); cboSort must already hold at least four items
        ' here or RemoveAt throws.
        cboSort.Items.RemoveAt(3)
    End Sub

    ''' <summary>
    ''' Setting DataSource to Nothing also empties the bound list boxes, and it must happen before
    ''' any Items.Clear on cboPayer.
    ''' </summary>
    Private Sub ResetLists()
        filerList.Clear()
        cboPayer.DataSource = Nothing
        RecipientsToEfile.DataSource = Nothing
        RecipientsEfiled.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so switching modes runs both handlers.
    ''' Each one starts from ResetLists().
    ''' </summary>
    Private Sub SinglePayer_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SinglePayer.CheckedChanged
        ResetLists()
        cboPayer.Enabled = True
        ' ResetLists() must run first. Items.Clear throws while a DataSource is bound.
        cboPayer.Items.Clear()
        cboSort.Enabled = True
        ' Export windows need no form type, so cboForm is disabled and the payers are bound
        ' straight away; the e-file branch leaves cboPayer empty until
        ' cboForm_SelectedValueChanged binds it.
        If Me.Text.Contains("Export") Then
            cboForm.Enabled = False
            labSelectToEfile.Text = Selected & _strPayees & ToExport
            labSelectEfiled.Text = _strPayees & Exported
            labRecipentOrPayers.Text = _strPayees
            labRecipentsOrPayers.Text = _strPayees
            ' Argument 2 fills the payer combo; 0 and 1 fill the pending and processed list boxes
            ' elsewhere.
            Dim _TableList As DataTable = Vm.GetPayersToExport(2)
            ' ValueMember is set before DataSource, so the SelectedValueChanged that binding
            ' raises already carries the Id and loads the lists.
            cboPayer.DisplayMember = "EntityName1"
            cboPayer.ValueMember = "Id"
            cboPayer.DataSource = _TableList
            ' With no payers, both lists are cleared and the combo's text blanked so no recipients
            ' of an earlier payer stay visible.
            If _TableList.Rows.Count = 0 Then
                RecipientsToEfile.DataSource = Nothing
                RecipientsEfiled.DataSource = Nothing
                cboPayer.Text = ""
            End If
        Else
            cboForm.Enabled = True
            labSelectToEfile.Text = Selected & _strPayees & ToEfile
            labSelectEfiled.Text = _strPayees & Efiled
            labRecipentOrPayers.Text = _strPayees
            labRecipentsOrPayers.Text = _strPayees
        End If
    End Sub

    ''' <summary>
    ''' Multiple mode lists filers rather than recipients, so cboPayer and cboSort are disabled and
    ''' the list boxes are filled with filer rows.
    ''' </summary>
    Private Sub MultiplePayer_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MultiplePayer.CheckedChanged
        cboPayer.Enabled = False
        ResetLists()
        cboSort.Enabled = False
        If Me.Text.Contains("Export") Then
            ' The notice is shown only when the option becomes checked, because this handler also
            ' fires when it is unchecked.
            If MultiplePayer.Checked Then
                MsgBox("You have selected the Multiple " + _strFilers + " option to export. This will automatically export all available " + _strPayees + " for the " + _strFilers + " selected." & vbCrLf & vbCrLf & "If you do not want to export available " + _strPayees + ", please use the Single " + _strFiler + " option.", MsgBoxStyle.OkOnly, "Export Multiple " & _strFilers & " Notice")

            End If
            cboForm.Enabled = False
            labSelectToEfile.Text = Selected & _strFilers & ToExport
            labSelectEfiled.Text = _strFilers & Exported
            ' Safe to clear only because ResetLists() above has already unbound cboPayer.
            cboPayer.Items.Clear()
            ' Detached during rebinding so that binding and clearing the selection do not run
            ' LabChange(0/1) or, for the processed list, open the EfileReport dialog.
            RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
            RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
            RecipientsEfiled.DisplayMember = "EntityName1"
            RecipientsEfiled.ValueMember = "id"
            RecipientsToEfile.DisplayMember = "EntityName1"
            RecipientsToEfile.ValueMember = "id"
            RecipientsToEfile.DataSource = Vm.GetPayersToExport(0)
            RecipientsEfiled.DataSource = Vm.GetPayersToExport(1)
            ' Clears any selection that binding made, so both lists start with nothing selected.
            RecipientsToEfile.SelectedIndex = -1
            RecipientsEfiled.SelectedIndex = -1
            AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
            AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
        Else
            If MultiplePayer.Checked Then
                MsgBox("You have selected the Multiple " + _strFilers + " option to e-file. This will automatically e-file all available " + _strPayees + " for the " + _strFilers + " selected." & vbCrLf & vbCrLf & "If you do not want to e-file available " + _strPayees + ", please use the Single " + _strFiler + " option.", MsgBoxStyle.OkOnly, "E-filing Multiple " & _strFilers & " Notice")
            End If
            cboForm.Enabled = True
            labSelectToEfile.Text = Selected & _strFilers & ToEfile
            labSelectEfiled.Text = _strFilers & Efiled
            cboPayer.Items.Clear()
            ' Clearing the form and sort choices means the next pick of any form, even the one
            ' picked before, raises SelectedValueChanged and loads the lists.
            cboForm.SelectedIndex = -1
            cboSort.SelectedIndex = -1
            LabChange(2)
        End If
    End Sub
    ''' <summary>
    ''' Multiple mode fills both list boxes with filers that have the chosen form; Single mode binds
    ''' cboPayer, whose own SelectedValueChanged then loads that payer's recipients.
    ''' </summary>
    Private Sub cboForm_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboForm.SelectedValueChanged
        If MultiplePayer.Checked Then
            ' SelectedItem is Nothing when the choice was cleared, as in
            ' MultiplePayer_CheckedChanged, and then nothing is loaded.
            If cboForm.SelectedItem IsNot Nothing Then
                RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                RecipientsEfiled.DisplayMember = "EntityName1"
                RecipientsEfiled.ValueMember = "id"
                RecipientsToEfile.DisplayMember = "EntityName1"
                RecipientsToEfile.ValueMember = "id"
                RecipientsToEfile.DataSource = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 0)
                RecipientsEfiled.DataSource = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 1)
                RecipientsToEfile.SelectedIndex = -1
                RecipientsEfiled.SelectedIndex = -1
                AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
            End If
        End If
        If SinglePayer.Checked Then
            If cboForm.SelectedItem IsNot Nothing Then
                ' Argument 2 again means the combo's list; ValueMember is set before DataSource so
                ' the binding's first SelectedValueChanged already carries the Id.
                Dim _TableList As DataTable = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 2)
                cboPayer.DisplayMember = "EntityName1"
                cboPayer.ValueMember = "Id"
                cboPayer.DataSource = _TableList
                If _TableList.Rows.Count = 0 Then
                    RecipientsToEfile.DataSource = Nothing
                    RecipientsEfiled.DataSource = Nothing
                    cboPayer.Text = ""
                End If
            End If
        End If

        LabChange(2)
    End Sub

    ''' <summary>
    ''' Loads the pending and processed recipients of the chosen payer in Single mode. With a form
    ''' chosen the lists come from GetEmployeeByFormType; otherwise, in export windows, from
    ''' GetEmployeeToExport, which takes no form.
    ''' </summary>
    Private Sub cboPayer_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPayer.SelectedValueChanged
        Dim _PayId As Integer
        If SinglePayer.Checked Then
            If cboForm.SelectedItem IsNot Nothing Then
                If cboPayer.Items.Count > 0 Then
                    ' Only a numeric Id proceeds; the parsed value is not used afterwards and the
                    ' original string is passed to the queries.
                    If Integer.TryParse(cboPayer.SelectedValue.ToString(), _PayId) Then
                        RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                        RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                        RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                        RecipientsToEfile.ValueMember = "fid"
                        ' "TIN" is the initial sort order; cboSort_SelectedIndexChanged re-queries
                        ' with the sort the user picks.
                        RecipientsToEfile.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 0, cboPayer.SelectedValue.ToString(), "TIN")
                        RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                        RecipientsEfiled.ValueMember = "fid"
                        RecipientsEfiled.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 1, cboPayer.SelectedValue.ToString(), "TIN")
                        RecipientsToEfile.SelectedIndex = -1
                        RecipientsEfiled.SelectedIndex = -1
                        AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                        AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                    End If
                Else
                    ' An empty payer list leaves stale text in the combo unless it is blanked
                    ' here.
                    cboPayer.Text = ""
                End If
            ElseIf Me.Text.Contains("Export") Then
                If cboPayer.Items.Count > 0 Then
                    If Integer.TryParse(cboPayer.SelectedValue.ToString(), _PayId) Then
                        RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                        RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                        RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                        RecipientsToEfile.ValueMember = "fid"
                        RecipientsToEfile.DataSource = Vm.GetEmployeeToExport(0, cboPayer.SelectedValue.ToString(), "TIN")
                        RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                        RecipientsEfiled.ValueMember = "fid"
                        RecipientsEfiled.DataSource = Vm.GetEmployeeToExport(1, cboPayer.SelectedValue.ToString(), "TIN")
                        RecipientsToEfile.SelectedIndex = -1
                        RecipientsEfiled.SelectedIndex = -1
                        AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
                        AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                    End If
                Else
                    cboPayer.Text = ""
                End If
            End If
        End If

        LabChange(2)
    End Sub
    ''' <summary>
    ''' Clears the processed list's selection without running its handler, so no EfileReport dialog
    ''' opens and LabChange is not re-entered.
    ''' </summary>
    Public Sub ResetEfiled()
        RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
        RecipientsEfiled.SelectedIndex = -1
        AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Same as ResetEfiled but for the pending list, keeping the handler from calling LabChange(0)
    ''' while the selection is being cleared.
    ''' </summary>
    Public Sub ResetToEfile()
        RemoveHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
        RecipientsToEfile.SelectedIndex = -1
        AddHandler RecipientsToEfile.SelectedIndexChanged, AddressOf RecipientsToEfile_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Checks connectivity and the form choice, loads Vm with the selected rows for the current
    ''' mode, disables the host and its children, and shows EfileProgress built on Vm.
    ''' </summary>
    Private Sub btnEfile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEfile.Click
        ' The connectivity test runs only when CheckInternetConnection is on.
        If _currMdiHostVm.CheckInternetConnection AndAlso _currMdiHostVm.IsInternetConnected = False Then
            MsgBox("Unable to connect to the Internet." & vbCrLf & "Please check your Internet connection and try again.", MsgBoxStyle.Information, "E-file")
            Exit Sub
        End If
        ' A form type is required only for e-filing; export windows skip this check.
        If cboForm.SelectedItem Is Nothing AndAlso Not Text.Contains("Export") Then
            MsgBox("Please select a tax form type.", MsgBoxStyle.Exclamation, "Efile My Forms")
            Exit Sub
        End If
        Vm.ResetDataTable(cboForm.Text)
        ' Copied onto Vm before the progress window is constructed from it.
        Vm.BaseUrl = BaseUrl
        Vm.PartnerSite = PartnerSite
        Dim EfileProgress As New EfileProgress(Vm, Me)
        ' Disabled for the duration; the LabChange(2) at the end enables it again only if the
        ' pending list still has a selection.
        btnEfile.Enabled = False
        If Text.Contains("Export") Then
            If SinglePayer.Checked Then
                Vm.TableList = New List(Of DataTable)
                Vm.Oldpayer = cboPayer.SelectedValue.ToString
                ' Each selected item is a DataRowView, and the recipient key is read from its
                ' "fid" column.
                For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                    Vm.CollectRecipientsToExport(CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("fid").ToString)
                Next

                ' "Payers_Recipients" is the same key RecipientsEfiled_SelectedIndexChanged passes
                ' to EfileReport in export windows.
                Vm.SelectedItem = "Payers_Recipients"
                Vm.SelectedValue = cboPayer.SelectedValue.ToString
                ' Disables every MDI child, this form included, and the host;
                ' SetOtherFormsEnable(True) is the way to undo it.
                Call SetOtherFormsEnable(False)
                If EfileProgress Is Nothing Then
                    EfileProgress = New EfileProgress(Vm, Me)
                Else
                    EfileProgress.Close()
                    EfileProgress = New EfileProgress(Vm, Me)
                End If
                EfileProgress.Show()
            ElseIf MultiplePayer.Checked Then
                Vm.TableList = New List(Of DataTable)
                For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                    ' Multiple-mode rows are filer rows, keyed by their "Id" column instead of
                    ' "fid".
                    Vm.CollectRecipientsOfPayerToExport(CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("Id").ToString)
                Next
                Vm.SelectedItem = "Payers_Recipients"
                Vm.SelectedValue = String.Empty
                Call SetOtherFormsEnable(False)
                If EfileProgress Is Nothing Then
                    EfileProgress = New EfileProgress(Vm, Me)
                Else
                    EfileProgress.Close()
                    EfileProgress = New EfileProgress(Vm, Me)
                End If
                EfileProgress.Show()
            End If
        Else
            ' Fresh lists for every run so tables from an earlier run are not submitted again;
            ' Result1095C and Result1094C are shared on EfileFormsVm, so resetting them affects
            ' every instance.
            Vm.TableList = New List(Of DataTable)
            Vm.TableListFor94C = New List(Of DataTable)
            ViewModel.EfileFormsVm.Result1095C = New List(Of Object)
            ViewModel.EfileFormsVm.Result1094C = New List(Of Object)
            If cboForm.SelectedItem.ToString = "1095-C" Then
                Vm.Is1095C = True
            Else
                Vm.Is1095C = False
            End If
            If SinglePayer.Checked Then
                Vm.Oldpayer = cboPayer.SelectedValue.ToString
                If cboForm.SelectedItem.ToString = "1095-C" Then
                    Dim _check1094c As Boolean
                    ' The payer's 1094-C data is fetched first; the loop below then looks for rows
                    ' in TableListFor94C.
                    Vm.Get1094CByFiler("1094-C", cboPayer.SelectedValue.ToString, 0)
                    For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByRecipient(cboForm.SelectedItem.ToString, CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("fid").ToString)
                    Next
                    ' Any table with rows sets the flag, e.g. tables of 0 and 3 rows give True and
                    ' the notice is shown.
                    For Each dtCheck In Vm.TableListFor94C
                        If dtCheck.Rows.Count > 0 Then
                            _check1094c = True
                        End If
                    Next
                    If _check1094c Then
                        MsgBox("A 1094-C will be automatically created and associated to the 1095-Cs for " &
                               "each payer e-filed.  You will be prompted to complete the 1094-C on the " &
                               "next screen and it must be submitted to finish the e-file process. ", MsgBoxStyle.OkOnly, "Important Filing Notice")
                    End If
                    ' The 1095-C data is prepared before the 1094-C data, and the 1094-C only when
                    ' rows were found.
                    Vm.PrepareTaxData(cboForm.SelectedItem.ToString)
                    If _check1094c Then
                        Vm.PrepareTaxData("1094-C")
                    End If
                Else

                    For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByRecipient(cboForm.SelectedItem.ToString, CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("fid").ToString)
                    Next
                    Vm.PrepareTaxData(cboForm.SelectedItem.ToString)
                End If
                Vm.SelectedItem = cboForm.SelectedItem.ToString
                Vm.SelectedValue = cboPayer.SelectedValue.ToString
            End If
            If MultiplePayer.Checked Then
                If cboForm.SelectedItem.ToString = "1095-C" Then
                    Dim _check1094c As Boolean
                    For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        ' DataRow lookups by column name fall back to a case-insensitive match, so
                        ' "Id" here and "id" below read the same column.
                        Vm.Get1094CByFiler("1094-C", CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("Id").ToString, 0)
                    Next

                    For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByFiler(cboForm.SelectedItem.ToString, CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("id").ToString, 0)
                    Next
                    For Each dtCheck In Vm.TableListFor94C
                        If dtCheck.Rows.Count > 0 Then
                            _check1094c = True
                        End If
                    Next
                    If _check1094c Then
                        MsgBox("A 1094-C will be automatically created and associated to the 1095-Cs for " &
                               "each payer e-filed.  You will be prompted to complete the 1094-C on the " &
                               "next screen and it must be submitted to finish the e-file process. ", MsgBoxStyle.OkOnly, "Important Filing Notice")
                    End If
                    Vm.PrepareTaxData(cboForm.SelectedItem.ToString)
                    ' In Multiple mode the 1094-C data is prepared whether or not any 1094-C rows
                    ' were found, unlike the Single branch.
                    Vm.PrepareTaxData("1094-C")
                Else
                    For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByFiler(cboForm.SelectedItem.ToString, CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("Id").ToString, 0)
                    Next
                    Vm.PrepareTaxData(cboForm.SelectedItem.ToString)
                End If
                Vm.SelectedItem = cboForm.SelectedItem.ToString
                ' In Multiple mode cboPayer was unbound by ResetLists(), so this normally stores an
                ' empty string.
                If cboPayer.SelectedValue IsNot Nothing Then
                    Vm.SelectedValue = cboPayer.SelectedValue.ToString
                Else
                    Vm.SelectedValue = String.Empty
                End If
            End If
            Call SetOtherFormsEnable(False)
            If EfileProgress Is Nothing Then
                EfileProgress = New EfileProgress(Vm, Me)
            Else
                EfileProgress.Close()
                EfileProgress = New EfileProgress(Vm, Me)
            End If
            EfileProgress.Show()
        End If
        LabChange(2)

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it runs only after one of the AddHandler calls elsewhere attaches it,
    ''' and each RemoveHandler/AddHandler pair keeps it attached at most once.
    ''' </summary>
    Private Sub RecipientsToEfile_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Call LabChange(0)
    End Sub
    ''' <summary>
    ''' Argument 0 or 1 first clears the other list's selection, so a click in one list deselects
    ''' the other; 2 leaves both selections alone.
    ''' </summary>
    Private Sub LabChange(ByRef selection As Integer)
        '= 2 refresh labels only
        '= 1 Efiled Selected; Efiled =0; RecipientstoEfile -1; Recipients Efiled -1
        '= 0 RecipientstoEfile Selected; RecipientstoEfile =0; Recipients Efiled -1
        'Reset to Efile and RecipientsEfiled

        If selection = 1 Then
            ResetToEfile()
        ElseIf selection = 0 Then
            ResetEfiled()
        End If
        ' E.g. 3 of 10 pending rows selected in Single mode gives "3  Recipients selected." and an
        ' enabled E-file button; none selected gives "10  Recipients" and a disabled button.
        If RecipientsToEfile.SelectedItems.Count > 0 Then
            btnSelectNoEfile.Text = "Deselect All"
            labRecipentOrPayers.Text = CType(IIf(MultiplePayer.Checked, _strFilers & " selected.", _strPayees & " selected."), String)
            labEfile.Text = RecipientsToEfile.SelectedItems.Count.ToString()
            labRecipentOrPayers.Text = labEfile.Text + "  " + labRecipentOrPayers.Text
            btnEfile.Enabled = True
        Else
            btnSelectNoEfile.Text = "Select All"
            labRecipentOrPayers.Text = CType(IIf(MultiplePayer.Checked, _strFilers, _strPayees), String)
            labEfile.Text = RecipientsToEfile.Items.Count.ToString
            labRecipentOrPayers.Text = labEfile.Text + "  " + labRecipentOrPayers.Text
            btnEfile.Enabled = False

        End If
        If RecipientsEfiled.SelectedItems.Count > 0 Then
            labEfiled.Text = RecipientsEfiled.SelectedItems.Count.ToString
            btnSelectEfiled.Text = "Deselect All"
            ' The processed list uses singular wording with "(s)", e.g. "2  Recipient(s)
            ' selected.", and enables Reset only while something there is selected.
            labRecipentsOrPayers.Text = CType(IIf(MultiplePayer.Checked, _strFiler + "(s) selected.", _strPayee + "(s) selected."), String)
            labRecipentsOrPayers.Text = labEfiled.Text + "  " + labRecipentsOrPayers.Text
            btnReset.Enabled = True
        Else
            labEfiled.Text = RecipientsEfiled.Items.Count.ToString()
            btnSelectEfiled.Text = "Select All"
            labRecipentsOrPayers.Text = CType(IIf(MultiplePayer.Checked, _strFilers, _strPayees), String)
            labRecipentsOrPayers.Text = labEfiled.Text + "  " + labRecipentsOrPayers.Text
            btnReset.Enabled = False
        End If
        ' Checked after every label refresh, so an expired session closes the window on the next
        ' selection or reload.
        If Vm.SessionExpired Then
            Close()
        End If

    End Sub

    ''' <summary>
    ''' Clears the pending selection first, then in Multiple mode with a selection opens the
    ''' processed report modally.
    ''' </summary>
    Private Sub RecipientsEfiled_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Call LabChange(1)
        If MultiplePayer.Checked And RecipientsEfiled.SelectedItems.Count > 0 Then
            If Not Me.Text.Contains("Export") Then
                ' In e-file windows the report is keyed by the chosen form; Multiple-mode lists
                ' are only loaded once a form is chosen.
                Dim _frmReport As New EfileReport(cboForm.SelectedItem.ToString)
                _frmReport.ShowDialog()
            Else
                Dim _frmReport As New EfileReport("Payers_Recipients")
                _frmReport.Text = "Exported Payers/Recipients"
                _frmReport.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deselects every item from the last to the first; each SetSelected can raise
    ''' SelectedIndexChanged, which runs LabChange(0).
    ''' </summary>
    Private Sub ResetNoEfile()
        'set back to -1
        For i As Integer = 0 To RecipientsToEfile.Items.Count - 1
            RecipientsToEfile.SetSelected(RecipientsToEfile.Items.Count - 1 - i, False)
        Next
    End Sub
    ''' <summary>
    ''' Toggles: any selection deselects all, otherwise all items are selected; LabChange sets the
    ''' caption to match.
    ''' </summary>
    Private Sub btnSelectNoEfile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectNoEfile.Click
        If RecipientsToEfile.SelectedItems.Count > 0 Then
            ResetNoEfile()
        Else
            For i As Integer = 0 To RecipientsToEfile.Items.Count - 1
                RecipientsToEfile.SetSelected(RecipientsToEfile.Items.Count - 1 - i, True)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The handler is detached while items change and reattached just before the last step (index
    ''' 0), so LabChange(1) and the report run once instead of once per item. With 4 items, indexes
    ''' 3, 2 and 1 change silently and index 0 triggers it. With no items the loop never runs and
    ''' the handler stays detached until a rebinding reattaches it.
    ''' </summary>
    Private Sub btnSelectEfiled_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectEfiled.Click
        RemoveHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
        Dim lPay As Integer
        If RecipientsEfiled.SelectedItems.Count > 0 Then
            lPay = RecipientsEfiled.Items.Count - 1
            For i As Integer = 0 To RecipientsEfiled.Items.Count - 1
                If i = lPay Then
                    AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                End If

                RecipientsEfiled.SetSelected(lPay - i, False)
            Next


        Else
            lPay = RecipientsEfiled.Items.Count - 1
            For i As Integer = 0 To RecipientsEfiled.Items.Count - 1
                If i = lPay Then
                    AddHandler RecipientsEfiled.SelectedIndexChanged, AddressOf RecipientsEfiled_SelectedIndexChanged
                End If
                RecipientsEfiled.SetSelected(lPay - i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' After a Yes, collects the selected rows of both lists into Vm.TableList, resets them through
    ''' Vm, and rebinds the lists for the current payer or form so they move back to pending.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReset.Click
        If Me.Text.Contains("Export") Then
            If MsgBox("Are you sure you want to reset the SELECTED " + _strFiler + "(s)?" & vbCrLf & vbCrLf & "Note: Do not reset " + _strFilers + " already exported or duplicate records may occur.", MsgBoxStyle.YesNo, "Export Payers") = MsgBoxResult.Yes Then
                If SinglePayer.Checked Then
                    Vm.TableList = New List(Of DataTable)
                    For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetRecipientToExport(CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("fid").ToString)
                    Next
                    For j = 0 To RecipientsEfiled.SelectedItems.Count - 1
                        Vm.GetRecipientToExport(CType(RecipientsEfiled.SelectedItems(j), DataRowView).Row("fid").ToString)
                    Next
                    Vm.ResetExport(Vm.TableList)
                    RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                    RecipientsToEfile.ValueMember = "fid"
                    RecipientsToEfile.DataSource = Vm.GetEmployeeToExport(0, cboPayer.SelectedValue.ToString(), "TIN")
                    RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                    RecipientsEfiled.ValueMember = "fid"
                    RecipientsEfiled.DataSource = Vm.GetEmployeeToExport(1, cboPayer.SelectedValue.ToString(), "TIN")
                    RecipientsToEfile.SelectedIndex = -1
                    RecipientsEfiled.SelectedIndex = -1
                    ' When no exported recipients remain for the payer, the payer itself is reset
                    ' as well.
                    If RecipientsEfiled.Items.Count = 0 Then
                        Vm.GetSinglePayerToExport(cboPayer.SelectedValue.ToString, 1)
                        Vm.ResetExport(Vm.TableList)
                    End If
                End If
                If MultiplePayer.Checked Then
                    Vm.TableList = New List(Of DataTable)
                    For j = 0 To RecipientsEfiled.SelectedItems.Count - 1
                        ' In Multiple mode each selected filer's recipients and the filer itself
                        ' are both added before ResetExport runs.
                        Vm.GetRecipientsOfPayersToExport(CType(RecipientsEfiled.SelectedItems(j), DataRowView).Row("Id").ToString, 1)
                        Vm.GetSinglePayerToExport(CType(RecipientsEfiled.SelectedItems(j), DataRowView).Row("Id").ToString, 1)
                    Next
                    Vm.ResetExport(Vm.TableList)
                    RecipientsEfiled.DisplayMember = "EntityName1"
                    RecipientsEfiled.ValueMember = "id"
                    RecipientsToEfile.DisplayMember = "EntityName1"
                    RecipientsToEfile.ValueMember = "id"
                    RecipientsToEfile.DataSource = Vm.GetPayersToExport(0)
                    RecipientsEfiled.DataSource = Vm.GetPayersToExport(1)
                    RecipientsToEfile.SelectedIndex = -1
                    RecipientsEfiled.SelectedIndex = -1
                End If
            End If
        Else
            If MsgBox("Are you sure you want to reset the SELECTED " + _strFiler + "(s)?" & vbCrLf & vbCrLf & "Note: Do not reset " + _strFilers + " already e-filed or duplicate filings may occur.", MsgBoxStyle.YesNo, "E-file My Forms") = MsgBoxResult.Yes Then
                If SinglePayer.Checked Then
                    Vm.TableList = New List(Of DataTable)
                    For j = 0 To RecipientsToEfile.SelectedItems.Count - 1
                        Vm.GetTaxDataByRecipient(cboForm.SelectedItem.ToString, CType(RecipientsToEfile.SelectedItems(j), DataRowView).Row("fid").ToString)
                    Next
                    For j = 0 To RecipientsEfiled.SelectedItems.Count - 1
                        Vm.GetTaxDataByRecipient(cboForm.SelectedItem.ToString, CType(RecipientsEfiled.SelectedItems(j), DataRowView).Row("fid").ToString)
                    Next
                    Vm.Reset(Vm.TableList, cboForm.SelectedItem.ToString, cboPayer.SelectedValue.ToString)
                    RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                    RecipientsToEfile.ValueMember = "fid"
                    RecipientsToEfile.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 0, cboPayer.SelectedValue.ToString(), "TIN")
                    RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                    RecipientsEfiled.ValueMember = "fid"
                    RecipientsEfiled.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 1, cboPayer.SelectedValue.ToString(), "TIN")
                    RecipientsToEfile.SelectedIndex = -1
                    RecipientsEfiled.SelectedIndex = -1
                End If
                If MultiplePayer.Checked Then

                    Vm.TableList = New List(Of DataTable)
                    For j = 0 To RecipientsEfiled.SelectedItems.Count - 1
                        Vm.GetTaxDataByFiler(cboForm.SelectedItem.ToString, CType(RecipientsEfiled.SelectedItems(j), DataRowView).Row("Id").ToString, 1)
                    Next
                    ' Multiple mode has no single payer, so an empty payer value is passed.
                    Vm.Reset(Vm.TableList, cboForm.SelectedItem.ToString, String.Empty)
                    If cboForm.SelectedItem IsNot Nothing Then
                        RecipientsEfiled.DisplayMember = "EntityName1"
                        RecipientsEfiled.ValueMember = "id"
                        RecipientsToEfile.DisplayMember = "EntityName1"
                        RecipientsToEfile.ValueMember = "id"
                        RecipientsToEfile.DataSource = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 0)
                        RecipientsEfiled.DataSource = Vm.GetFilerByFormType(cboForm.SelectedItem.ToString, 1)
                        RecipientsToEfile.SelectedIndex = -1
                        RecipientsEfiled.SelectedIndex = -1
                    End If
                End If
            End If
        End If
        LabChange(2)
    End Sub

    ''' <summary>
    ''' Re-queries in Single mode once a payer is chosen; e-file windows use the picked sort order,
    ''' export windows always query with "TIN".
    ''' </summary>
    Private Sub cboSort_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSort.SelectedIndexChanged
        If SinglePayer.Checked Then

            If Not Me.Text.Contains("Export") Then
                If Not String.IsNullOrEmpty(cboPayer.Text) Then
                    RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                    RecipientsToEfile.ValueMember = "fid"
                    RecipientsToEfile.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 0, cboPayer.SelectedValue.ToString(), cboSort.SelectedItem.ToString)
                    RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                    RecipientsEfiled.ValueMember = "fid"
                    RecipientsEfiled.DataSource = Vm.GetEmployeeByFormType(cboForm.SelectedItem.ToString, 1, cboPayer.SelectedValue.ToString(), cboSort.SelectedItem.ToString)
                End If
            Else
                If Not String.IsNullOrEmpty(cboPayer.Text) Then
                    RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
                    RecipientsToEfile.ValueMember = "fid"
                    RecipientsToEfile.DataSource = Vm.GetEmployeeToExport(0, cboPayer.SelectedValue.ToString(), "TIN")
                    RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
                    RecipientsEfiled.ValueMember = "fid"
                    RecipientsEfiled.DataSource = Vm.GetEmployeeToExport(1, cboPayer.SelectedValue.ToString(), "TIN")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The note and instruction windows are owned by this form and close with it.
    ''' </summary>
    Private Sub EfileForms_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        NewEfile.Close()
        EfileOnScreen.Close()
    End Sub

    ''' <summary>
    ''' Picks the help file matching the software version and opens the e-file topic from the
    ''' application's own folder.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        Dim _helpfile As String
        If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.AncoraCorrupt Then
            _helpfile = _currMdiHostVm.HelpFileAca
        ElseIf _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.LacerteCorrupt Then
            _helpfile = _currMdiHostVm.Helpfile
        Else
            _helpfile = _currMdiHostVm.HelpfileTR
        End If
        Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\" & _helpfile, HelpNavigator.Topic, _currMdiHostVm.EfileHelpTopic)
    End Sub

    ''' <summary>
    ''' Applies the status to each MDI child of the host, including this form, and then to the host
    ''' itself.
    ''' </summary>
    Public Sub SetOtherFormsEnable(status As Boolean)
        For Each f In _host.MdiChildren
            f.Enabled = status
        Next
        _host.Enabled = status
    End Sub

    ''' <summary>
    ''' Reports how many payers and recipients were exported. In Single mode the payer count is 1
    ''' and the recipient count is the number of collected tables; in Multiple mode the payer count
    ''' is the processed list's item count and recipients are summed over all table rows, e.g.
    ''' tables of 5 and 3 rows give 8.
    ''' </summary>
    Public Sub ExportedMessage()
        Dim _cont As Integer = 0
        Dim _pays As Integer = 0
        If SinglePayer.Checked Then
            _pays = 1
            _cont = Vm.TableList.Count
        ElseIf MultiplePayer.Checked Then
            _pays = RecipientsEfiled.Items.Count
            For Each _dt As DataTable In Vm.TableList
                _cont += _dt.Rows.Count
            Next
        End If
        ' Skipped when EfileStatus is the string "False"; after showing, the view model is told
        ' the message was shown.
        If Not Vm.EfileStatus = "False" Then
            MsgBox("The following payers & recipients have been exported to the e-file site:" & vbCrLf & vbCrLf & _pays & " Payers" & vbCrLf & _cont & " Recipients" & vbCrLf, MsgBoxStyle.OkOnly, "Export Complete")
            Vm.UpdateOptionToEfile("Showed")
        End If
    End Sub

    Private Sub cboForm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboForm.SelectedIndexChanged

    End Sub

#Region "TIMER"


    ''' <summary>
    ''' Requests a new token with a fresh request body and the shared BaseUrl and PartnerSite.
    ''' </summary>
    Private Sub RequestNewToken()
        Dim result As String
        Try
            result = ViewModel.WebApiCall.RefreshToken(New ViewModel.WebApiCall.TokenRequestBody, BaseUrl, PartnerSite)

            If Not result = String.Empty Then
            End If
        Catch ex As Exception
            ' timer_Elapsed swallows its own exceptions, so this message box is where a failed
            ' refresh shows up.
            MsgBox(ex.Message)


        End Try
    End Sub

    Private Sub TokenTimer_Tick(sender As Object, e As EventArgs) Handles TokenTimer.Tick
    End Sub
    ''' <summary>
    ''' Stops both timers so neither ticks again while the form is closing.
    ''' </summary>
    Private Sub EfileForms_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TokenTimer.Enabled = False
        TimeLeft.Enabled = False
    End Sub

    ''' <summary>
    ''' Count is the number of refreshes done since InitialTokenRefresh; TimeElapse is the countdown
    ''' shown in lbTimeElapse.
    ''' </summary>
    Public Property Count As Integer
    Public Property TimeElapse As Integer
    Private Sub InitialTokenRefresh()
        Count = 0
        '12 minutes countdown in seconds
        TimeElapse = 720 * 1
        TimeLeft.Enabled = True
        '12 minutes between token refreshes
        TokenTimer.Interval = 720000 * 1
        TokenTimer.Enabled = True
        ' TokenTimer_Tick is already wired by Handles, so this attaches a second handler; each
        ' extra call of this method would attach one more.
        AddHandler TokenTimer.Tick, AddressOf timer_Elapsed


    End Sub

    Private Sub timer_Elapsed(ByVal source As Object, ByVal e As EventArgs)
        Try
            ' Ticks 1 to 19 refresh the token; the 20th tick closes the window, i.e. 20 × 720000
            ' ms = 4 hours after loading.
            If Count < 19 Then
                RequestNewToken()
                Count = Count + 1
                lbRefreshToken.Text = "Refresh . . . # " & Count.ToString
            Else
                TimeLeft.Enabled = False
                TokenTimer.Enabled = False

                Me.Close()
            End If
        Catch ex As Exception
            'ignore
        End Try

    End Sub


    Private Sub lbRefreshToken_Click(sender As Object, e As EventArgs) Handles lbRefreshToken.Click

    End Sub

    ''' <summary>
    ''' Counts down once per tick and shows minutes:seconds, e.g. 65 shows "01:05"; at zero it
    ''' restarts at 720 without updating the label.
    ''' </summary>
    Private Sub TimeLeft_Tick(sender As Object, e As EventArgs) Handles TimeLeft.Tick
        If TimeElapse > 0 Then
            TimeElapse -= 1
            Dim t = TimeSpan.FromSeconds(TimeElapse)
            lbTimeElapse.Text = "Remain ... " & t.Minutes.ToString.PadLeft(2, "0"c) & ":" & t.Seconds.ToString.PadLeft(2, "0"c)

        Else
            TimeElapse = 720

        End If
    End Sub

#End Region

    Private Sub cboPayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPayer.SelectedIndexChanged
    End Sub
End Class
