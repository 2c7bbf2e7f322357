Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Sends what EfileForms prepared to the e-file site: the forms (Vm.PreparedData) or, in export
''' mode, the payers and recipients (Vm.TableList). What the site accepts is marked e-filed or
''' exported; then the E-file window is enabled again and its lists are reloaded.
''' </summary>
Public Class EfileProgress
    Inherits Form

    ''' <summary>
    ''' Shared with EfileForms: it carries the prepared form tables, the selected payer and item,
    ''' the base address and the status flag that this dialog sets to "True" or "False".
    ''' </summary>
    Private ReadOnly _vm As EfileFormsVm
    Private ReadOnly _efileForm As EfileForms
    Public lbStatus As New Label With {.Location = New Point(12, 15), .Size = New Size(360, 36)}
    Public pbProgress As New ProgressBar With {.Location = New Point(12, 55), .Size = New Size(360, 20)}
    ''' <summary>How many forms (or recipients) the site accepted in this run.</summary>
    Public Property Sent As Integer

    Public Sub New(vm As EfileFormsVm, efileForm As EfileForms)
        _vm = vm
        _efileForm = efileForm
        Text = "E-filing"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(384, 90)
        Font = New Font("Arial", 9.0!)
        Controls.AddRange({lbStatus, pbProgress})
    End Sub

    ''' <summary>
    ''' Runs on Shown, so the dialog is painted before the blocking uploads; DoEvents lets that
    ''' first paint happen.
    ''' </summary>
    Private Sub EfileProgress_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The export window is opened without the shared BaseUrl; the log in's address serves then.
        If String.IsNullOrEmpty(_vm.BaseUrl) Then _vm.BaseUrl = WebApiCall.ApiBase
        Application.DoEvents()
        Try
            ' A SelectedItem of "Payers_Recipients" selects export mode; any other value sends the
            ' prepared forms.
            If _vm.SelectedItem = "Payers_Recipients" Then SendPayers() Else SendForms()
        Catch ex As Net.WebException
            _vm.EfileStatus = "False"
            MsgBox("Unable to reach the e-file site." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "E-filing Error")
        Finally
            _efileForm.SetOtherFormsEnable(True)
            Close()
            Reload()
        End Try
    End Sub

    Private Sub SendForms()
        ' One progress step per form type in PreparedData. Math.Max keeps Maximum at 1 when
        ' nothing was prepared.
        pbProgress.Maximum = Math.Max(1, _vm.PreparedData.Count)
        For Each pair In _vm.PreparedData
            lbStatus.Text = $"Sending {pair.Value.Rows.Count} Form {pair.Key} to the e-file site . . ."
            Application.DoEvents()
            ' One upload per form type, carrying that type, the selected payer id and every row as
            ' a dictionary; Upload returns the accepted count, and a negative value means refusal.
            Dim accepted = WebApiCall.Upload(_vm.BaseUrl, "filings", New Dictionary(Of String, Object) From {
                {"formType", pair.Key}, {"payerId", _vm.SelectedValue}, {"forms", Rows(pair.Value)}})
            ' A refusal stops the loop. Form types already sent stay marked e-filed and counted in
            ' Sent, later types are not sent, and the completion message is skipped.
            If accepted < 0 Then
                _vm.EfileStatus = "False"
                MsgBox("The e-file site refused the forms. Please log in again and e-file them.", MsgBoxStyle.Critical, "E-filing Error")
                Return
            End If
            ' Rows are marked e-filed only after the site accepts them, so a refused type stays in
            ' the list still to be e-filed.
            _vm.MarkEfiled(pair.Key, {pair.Value}, True)
            ' Sent adds up across types: for example, 3 accepted of one type plus 2 of another
            ' reports 5 form(s).
            Sent += accepted
            pbProgress.Value += 1
        Next
        _vm.EfileStatus = "True"
        MsgBox($"{Sent} form(s) were e-filed. Check their status on the e-file site.", MsgBoxStyle.Information, "E-file Complete")
    End Sub

    Private Sub SendPayers()
        ' Every table in TableList is flattened into one recipient list, which goes up in a single
        ' upload.
        Dim recipients = _vm.TableList.SelectMany(Function(t) Rows(t)).ToList()
        lbStatus.Text = $"Sending {recipients.Count} recipient(s) to the e-file site . . ."
        Application.DoEvents()
        Dim accepted = WebApiCall.Upload(_vm.BaseUrl, "payers/export", New Dictionary(Of String, Object) From {{"recipients", recipients}})
        If accepted < 0 Then
            _vm.EfileStatus = "False"
            MsgBox("The e-file site refused the export. Please log in again.", MsgBoxStyle.Critical, "Export Error")
            Return
        End If
        _vm.MarkExported(_vm.TableList)
        ' Assigned rather than added because export makes only one upload.
        Sent = accepted
        _vm.EfileStatus = "True"
        _efileForm.ExportedMessage()
    End Sub

    ''' <summary>
    ''' Turns each row into a column-name-to-value dictionary. DBNull becomes Nothing, so the
    ''' payload carries Nothing instead of DBNull.Value.
    ''' </summary>
    Private Shared Function Rows(dt As DataTable) As List(Of Dictionary(Of String, Object))
        Return dt.Rows.Cast(Of DataRow)().Select(Function(r) dt.Columns.Cast(Of DataColumn)().ToDictionary(
            Function(c) c.ColumnName, Function(c) If(IsDBNull(r(c)), Nothing, r(c)))).ToList()
    End Function

    ''' <summary>Reloads the E-file window's lists through its own handlers, keeping the payer.</summary>
    Private Sub Reload()
        Dim f = _efileForm
        ' The E-file window may have been closed while the upload ran; a disposed form is skipped.
        If f.IsDisposed Then Return
        If f.Text.Contains("Export") Then
            If f.SinglePayer.Checked Then
                ' Flipping cboSort between 0 and 1 raises its SelectedIndexChanged handler, which
                ' refills the lists; as a result the sort order ends up switched.
                f.cboSort.SelectedIndex = If(f.cboSort.SelectedIndex = 0, 1, 0)
            Else
                ' For multiple payers the lists are rebound directly: argument 0 fills the list
                ' still to export and 1 fills the exported list, matching EfileReport's use of 1.
                f.RecipientsToEfile.DataSource = _vm.GetPayersToExport(0)
                f.RecipientsEfiled.DataSource = _vm.GetPayersToExport(1)
                ' Clears the selections so that no item stays selected after rebinding.
                f.RecipientsToEfile.ClearSelected()
                f.RecipientsEfiled.ClearSelected()
            End If
        Else
            Dim index = f.cboForm.SelectedIndex
            ' Setting -1 and then the old index makes SelectedIndexChanged fire even though the
            ' form type does not change; reassigning the same index would not raise it.
            f.cboForm.SelectedIndex = -1
            f.cboForm.SelectedIndex = index
            ' Reselects the payer after the reload. The stored string is converted to Long to
            ' match the combo's values, and an empty value is skipped because CLng cannot convert
            ' it.
            If f.SinglePayer.Checked AndAlso _vm.SelectedValue <> String.Empty Then f.cboPayer.SelectedValue = CLng(_vm.SelectedValue)
        End If
    End Sub

End Class
