' Keeps per-filer state IDs: a combo box lists state codes from the SQLite database, a text box
' holds the ID, and a read-only grid shows the IDs already stored through the view model. The
' constructor passes the filer id and EIN to the view model and fills the grid before Load binds
' the combo box. Choosing a state, clicking a grid row, saving and deleting all keep the combo
' box, the text box and the Save/Update caption in step. The caption is the mode flag: the save
' handler branches on its text, and it reads "Update" whenever the view model returns a row for
' the selected code and filer. Every save and delete ends by rebuilding the grid through
' StateList.
Imports System.Configuration
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Public Class StateId
    ''' <summary>
    ''' Shared by every handler. Its StateId, StateCode, FilerId and SId properties are set just
    ''' before its save, update or delete methods are called.
    ''' </summary>
    Private _vm As New StateCodeVm
    ''' <summary>
    ''' Fid and Fein copy the constructor arguments, which are also copied into the view model. Fein
    ''' is passed to the Kansas check, while Virginia and South Carolina read _vm.FilerEin, which
    ''' holds the same value.
    ''' </summary>
    Private Fid As Integer
    Private Fein As String
    ''' <summary>
    ''' When filerEin is omitted, the EIN-based checks for Kansas, Virginia and South Carolina
    ''' receive the optional default.
    ''' </summary>
    Public Sub New(filerId As Integer, Optional filerEin As String = "")

        InitializeComponent()

        Fid = filerId
        Fein = filerEin
        _vm.FilerId = filerId
        _vm.FilerEin = filerEin
        ' Runs after InitializeComponent so the grid exists, and before Load, so the grid is
        ' filled before the combo box is bound.
        StateList()
    End Sub

    ''' <summary>
    ''' Binds the state codes, leaves no state selected, then sets the caption from a lookup on the
    ''' combo box's text after that reset.
    ''' </summary>
    Private Sub State_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.Load

        Dim dstStateList As DataSet
        Dim strConnection As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
        dstStateList = DbUtils.ExecuteSqLiteDataset(strConnection, QueryBuilder.GetUsStateCodeList)
        ' The combo box is bound only when the query returns rows; otherwise GrideList_Click binds
        ' it on the first grid click.
        If dstStateList.Tables(0) IsNot Nothing Then
            If dstStateList.Tables(0).Rows.Count > 0 Then
                ' Display and value both use the code column, so cboState.Text is the state code
                ' used in every lookup, comparison and save.
                cboState.DisplayMember = "StateOrProvinceCode"
                cboState.ValueMember = "StateOrProvinceCode"
                cboState.DataSource = dstStateList.Tables(0)
                ' Binding selects the first row automatically; resetting to -1 starts the form
                ' with no state chosen.
                cboState.SelectedIndex = -1
            End If
        End If
        ' Without the placeholder new row, Rows.Count counts stored rows only, and every row
        ' scanned in the delete and selection loops has a Cells(1) value to convert.
        GrideList.AllowUserToAddRows = False
        If _vm.GetStateByStateCode(cboState.Text.Trim, Fid).Rows.Count > 0 Then
            BtSave.Text = "Update"
        Else
            BtSave.Text = "Save"
        End If
        GrideList.ClearSelection()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the view model. Column 0 holds the record id that delete parses,
    ''' column 1 the state code and column 2 the state ID.
    ''' </summary>
    Private Sub StateList()
        GrideList.ReadOnly = True
        GrideList.DataSource = _vm.GetStateTaxData()
        ' The rows are ordered by state code before DisableSort runs, so they stay in that order
        ' and header clicks cannot re-sort them.
        GrideList.Sort(GrideList.Columns(1), ListSortDirection.Ascending)
        GrideList.Columns(0).Visible = False
        ' Delete is enabled only while at least one stored ID is shown.
        If GrideList.Rows.Count < 1 Then
            btDelete.Enabled = False
        Else
            btDelete.Enabled = True
        End If
        GrideList.ClearSelection()
        DisableSort()
    End Sub

    Private Sub btClose_Click(sender As Object, e As EventArgs) Handles btClose.Click

        Me.Close()

    End Sub

    'Save Button
    Private Sub BtSave_Click(sender As Object, e As EventArgs) Handles BtSave.Click
        ' Both fields are required. This branch skips saving but still falls through to the
        ' StateList refresh at the end.
        If cboState.Text.Trim = String.Empty OrElse
           txtStateId.Text.Trim = String.Empty Then
            MsgBox("Please select a State Code and enter State ID.", vbExclamation, "State ID")
        Else

            ' The ID is trimmed and uppercased before validation and storage, so " ab12" is
            ' checked and saved as "AB12".
            _vm.StateId = txtStateId.Text.Trim.ToUpper()
            _vm.StateCode = cboState.Text.Trim
            _vm.FilerId = Fid

            'Id validations
            If _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Oregon) Then

                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.OregonStateID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Oregon) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.DistrictOfColumbia) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.WashingtonDcID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.DistrictOfColumbia) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If

            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Georgia) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.GeorgiaID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Georgia) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Illinois) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.IllinoisID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Illinois) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Kansas) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                ' Kansas and Virginia (below) check the ID together with the filer's EIN. Kansas
                ' receives the form's copy and Virginia the view model's.
                If Not oFilerAndRecipientValidator.KansasID(_vm.StateId, Fein) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Kansas) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Louisiana) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.LouisianaID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Louisiana) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Massachusetts) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.MassachusettsID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Massachusetts) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Michigan) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.MichiganID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Michigan) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Minnesota) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.MinnesotaID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Minnesota) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Mississippi) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.MississippiStateID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Mississippi) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.NorthCarolina) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.NorthCarolinaID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.NorthCarolina) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.NorthDakota) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.NorthDakotaID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.NorthDakota) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.RhodeIsland) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.RhodeIslandID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.RhodeIsland) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Utah) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.UtahID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Utah) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Virginia) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.VirginiaID(_vm.StateId, _vm.FilerEin) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Virginia) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Vermont) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.VermontID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Vermont) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Wisconsin) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.WisconsinID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Wisconsin) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Arkansas) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                ' Only this check sees a lowercased ID. The value stored is still the uppercased
                ' _vm.StateId.
                If Not oFilerAndRecipientValidator.ArkansasStateID(_vm.StateId.ToLower) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Arkansas) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.Delaware) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                If Not oFilerAndRecipientValidator.DelawareStateID(_vm.StateId) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.Delaware) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            ElseIf _vm.StateCode = EnumUtil.GetEnumDescription(DirectStateFilingList.SouthCarolina) Then
                Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
                ' South Carolina's check also takes the filer's EIN.
                If Not oFilerAndRecipientValidator.SouthCarolinaStateID(_vm.StateId, _vm.FilerEin) Then
                    MsgBox(_vm.StateIdErrorMsg, vbExclamation, EnumUtil.GetEnumDescription(UsaStateEnum.SouthCarolina) & _vm.StateIdErrorTitle)
                    Exit Sub
                End If
            End If
            ' The two separate Ifs cannot both run in one click, because the caption is changed
            ' only after both. Save inserts and Update rewrites the existing row, and either path
            ' then calls UpdateStateIdTaxForms.
            If BtSave.Text = "Save" Then
                _vm.SaveStateCode()
                _vm.UpdateStateIdTaxForms()
            End If
            If BtSave.Text = "Update" Then

                _vm.UpdateStateCode()
                _vm.UpdateStateIdTaxForms()
            End If
            ' The lookup is repeated so that a first save switches the caption to "Update" for the
            ' same state.
            If _vm.GetStateByStateCode(cboState.Text.Trim, Fid).Rows.Count > 0 Then
                BtSave.Text = "Update"
            Else
                BtSave.Text = "Save"
            End If
        End If
        StateList()
    End Sub

    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        ' Delete needs a chosen state. It also needs an ID in the text box, which shows that the
        ' state has a stored record.
        If cboState.Text.Trim = String.Empty Then
            MsgBox("Please select a state to delete.", vbExclamation, "State ID")
            Exit Sub
        End If
        If Not String.IsNullOrEmpty(cboState.Text.Trim) AndAlso txtStateId.Text.Trim = String.Empty Then
            MsgBox("No State ID found for the state of " & cboState.Text.Trim & ".", vbExclamation, "State ID")
            Exit Sub
        End If
        ' The grid is searched only when GetStateCode returns rows; otherwise nothing is deleted
        ' and the grid is still refreshed.
        If _vm.GetStateCode.Rows.Count > 0 Then

            ' The record deleted is the grid row whose state code matches the combo box,
            ' identified by the hidden id in column 0.
            Dim targetRow As DataGridViewRow = Nothing
            For Each row As DataGridViewRow In GrideList.Rows
                ' Trimmed codes are compared and the first match wins. Its hidden column 0 becomes
                ' the SId passed to Delete.
                If row.Cells(1).Value.ToString.Trim.Equals(cboState.Text.Trim) Then
                    targetRow = row
                    Exit For
                End If
            Next
            If targetRow IsNot Nothing Then
                ' Int32.Parse throws if the hidden id cell does not hold an integer.
                _vm.SId = Int32.Parse(targetRow.Cells(0).Value.ToString)

                _vm.Delete()

                ' After a delete the combo box keeps the state, so the text box is cleared and the
                ' caption reset to match an unsaved state.
                txtStateId.Clear()
                BtSave.Text = "Save"
            End If
        End If
        StateList()

    End Sub

    ''' <summary>
    ''' Also raised when the combo box is bound in Load or GrideList_Click and when GrideList_Click
    ''' sets its text.
    ''' </summary>
    Private Sub cboState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboState.SelectedIndexChanged
        Dim stateTable As DataTable = _vm.GetStateByStateCode(cboState.Text.Trim, Fid)
        If stateTable.Rows.Count > 0 Then
            Me.BtSave.Text = "Update"
            ' Takes the StateID column of the first row returned for this code and filer.
            Me.txtStateId.Text = stateTable.Rows(0)("StateID").ToString.Trim
            Dim rowIndex As Integer = -1

            For Each row As DataGridViewRow In Me.GrideList.Rows
                ' Unlike the delete loop, this compares the untrimmed cell text with the combo box
                ' text, and it highlights only the first match.
                If row.Cells(1).Value.ToString.Equals(cboState.Text) Then
                    rowIndex = row.Index
                    Me.GrideList.Rows(rowIndex).Selected = True
                    Exit For
                End If
            Next
        Else
            ' No stored row: clear the ID and highlight so a new one can be entered and saved.
            Me.BtSave.Text = "Save"
            Me.txtStateId.Text = ""
            GrideList.ClearSelection()
        End If

    End Sub

    Private Sub GrideList_Click(sender As Object, e As EventArgs) Handles GrideList.Click
        ' Covers the case where Load left the combo box unbound because the query returned no
        ' rows.
        If cboState.DataSource Is Nothing Then
            Dim dstStateList As DataSet
            Dim strConnection As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
            dstStateList = DbUtils.ExecuteSqLiteDataset(strConnection, QueryBuilder.GetUsStateCodeList)
            cboState.DisplayMember = "StateOrProvinceCode"
            cboState.ValueMember = "StateOrProvinceCode"
            cboState.DataSource = dstStateList.Tables(0)
        End If

        If GrideList.Rows.Count > 0 Then

            ' Setting the text can change the combo box selection and raise SelectedIndexChanged,
            ' which fills the text box from the database. The next line then overwrites it with
            ' the grid's column 2.
            cboState.Text = GrideList.CurrentRow.Cells(1).Value.ToString.Trim
            txtStateId.Text = GrideList.CurrentRow.Cells(2).Value.ToString.Trim
        End If

        ' Applied again after a click so columns 1 and 2 stay non-sortable.
        DisableSort()
    End Sub

    'Disable Sort

    Private Sub DisableSort()
        ' Only the visible columns are locked. Column 0 is hidden and has no header to click.
        GrideList.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrideList.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable

    End Sub

    Private Sub txtStateId_Leave(sender As Object, e As EventArgs) Handles txtStateId.Leave
        ' Trims as focus leaves the box, so the box shows the trimmed value that save stores,
        ' before uppercasing.
        txtStateId.Text = txtStateId.Text.Trim
    End Sub
End Class
