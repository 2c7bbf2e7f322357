Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The forms of one type already e-filed, by payer; "Payers_Recipients" lists the recipients
''' exported to the e-file site.
''' </summary>
Public Class EfileReport
    Inherits Form

    Public dgvReport As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Public WithEvents btnClose As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .Height = 30}

    Public Sub New(formType As String)
        Text = If(formType = "Payers_Recipients", "Exported Payers/Recipients", $"E-filed Form {formType}")
        ClientSize = New Size(560, 380)
        StartPosition = FormStartPosition.CenterParent
        Font = New Font("Arial", 9.0!)
        ' A fresh EfileFormsVm is used; the report only reads already e-filed or exported rows and
        ' shares no state with the E-file window.
        Dim vm As New EfileFormsVm
        Dim report As New DataTable
        report.Columns.Add("Payer")
        report.Columns.Add("Recipient")
        ' Argument 1 asks for payers with e-filed (or exported) items, the same list the E-file
        ' window shows as done.
        Dim payers = If(formType = "Payers_Recipients", vm.GetPayersToExport(1), vm.GetFilerByFormType(formType, 1))
        For Each payer As DataRow In payers.Rows
            Dim id = payer("Id").ToString()
            ' One query per payer. Each returned row supplies TaxIdAndEntityName for the Recipient
            ' column.
            Dim items = If(formType = "Payers_Recipients", vm.GetEmployeeToExport(1, id, "TIN"), vm.GetEmployeeByFormType(formType, 1, id, "TIN"))
            For Each item As DataRow In items.Rows
                ' One report row per recipient, with the payer name repeated; a payer with no
                ' items adds no rows.
                report.Rows.Add(payer("EntityName1"), item("TaxIdAndEntityName"))
            Next
        Next
        dgvReport.DataSource = report
        Controls.AddRange({dgvReport, btnClose})
        ' Escape closes the report through btnClose.
        CancelButton = btnClose
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
