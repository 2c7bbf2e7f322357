Imports System.Drawing.Printing
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The reports: the master database report, the payer/recipient (company/employee) list, the
''' summary and the totals, built from the database and shown in print preview.
''' </summary>
Public Class Reports
    Inherits Form

    Private ReadOnly Vm As MdiHostVm
    Public WithEvents cboReports As New ComboBox With {.Left = 110, .Top = 15, .Width = 260, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public pnlPayer As New Panel With {.Left = 0, .Top = 45, .Width = 400, .Height = 30}
    Public WithEvents cboPayer As New ComboBox With {.Left = 110, .Top = 3, .Width = 260, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public pnlRecipient As New Panel With {.Left = 0, .Top = 75, .Width = 400, .Height = 30}
    Public cboRecipient As New ComboBox With {.Left = 110, .Top = 3, .Width = 260, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public pnlTaxForm As New Panel With {.Left = 0, .Top = 105, .Width = 400, .Height = 30}
    Public cboTaxForms As New ComboBox With {.Left = 110, .Top = 3, .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public cboSort As New ComboBox With {.Left = 110, .Top = 138, .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public WithEvents cmdPreview As New Button With {.Text = "Preview", .Left = 190, .Top = 175, .Width = 85}
    Public WithEvents cmdClose As New Button With {.Text = "Close", .Left = 285, .Top = 175, .Width = 85}
    ''' <summary>The document the preview shows.</summary>
    Public WithEvents Document As New PrintDocument

    ''' <summary>
    ''' Text of the first entry in the payer, recipient and tax form lists; BuildReport reads it as
    ''' no filter.
    ''' </summary>
    Private Const AllItems = "(All)"
    ''' <summary>
    ''' _report is the data the preview draws; _row and _pageNo carry the next row and the page
    ''' count from one PrintPage call to the next, and BeginPrint resets them.
    ''' </summary>
    Private _report As MdiHostVm.ReportData
    Private _row As Integer
    Private _pageNo As Integer

    Public Sub New(currentMdiHostVm As MdiHostVm)
        Vm = currentMdiHostVm
        Text = "Reports"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(390, 215)
        MaximizeBox = False
        MinimizeBox = False
        Controls.Add(New Label With {.Text = "Report:", .Left = 12, .Top = 18, .AutoSize = True})
        ' The ACA edition calls the payer a company and the recipient an employee.
        pnlPayer.Controls.AddRange({New Label With {.Text = If(Vm.SoftwareVersion = ApplicationPermissionEnum.ACA, "Company:", "Payer:"), .Left = 12, .Top = 6, .AutoSize = True}, cboPayer})
        pnlRecipient.Controls.AddRange({New Label With {.Text = If(Vm.SoftwareVersion = ApplicationPermissionEnum.ACA, "Employee:", "Recipient:"), .Left = 12, .Top = 6, .AutoSize = True}, cboRecipient})
        pnlTaxForm.Controls.AddRange({New Label With {.Text = "Tax form:", .Left = 12, .Top = 6, .AutoSize = True}, cboTaxForms})
        Controls.Add(New Label With {.Text = "Sort by:", .Left = 12, .Top = 141, .AutoSize = True})
        Controls.AddRange({cboReports, pnlPayer, pnlRecipient, pnlTaxForm, cboSort, cmdPreview, cmdClose})
        CancelButton = cmdClose
        ' Report names come from the view model, so BuildReport's Select Case and the enabling
        ' handler match on these same strings; the ACA edition lists the company list in place of
        ' the payer list and has no totals report.
        cboReports.Items.AddRange({Vm.ReportMaster, If(Vm.SoftwareVersion = ApplicationPermissionEnum.ACA, Vm.AcaReportCompanyList, Vm.ReportPayerList), Vm.ReportSummary})
        If Vm.SoftwareVersion <> ApplicationPermissionEnum.ACA Then cboReports.Items.Add(Vm.ReportTotals)
        ' A ListChoice with Id Nothing stands for all payers; setting SelectedIndex to 0 below
        ' raises SelectedIndexChanged, which fills the recipient list.
        cboPayer.Items.Add(New ListChoice(Nothing, AllItems))
        For Each p As DataRow In Vm.Payers().Rows
            cboPayer.Items.Add(New ListChoice(CInt(p("Id")), $"{p("Name")}  ({p("TaxId")})"))
        Next
        cboPayer.SelectedIndex = 0
        cboTaxForms.Items.Add(AllItems)
        cboTaxForms.Items.AddRange(Vm.PrintableForms().ToArray())
        cboTaxForms.SelectedIndex = 0
        cboSort.Items.AddRange(Vm.ReportSorts)
        cboSort.SelectedIndex = 0
        ' Run once by hand because no report is selected yet, so Preview stays disabled until one
        ' is picked.
        cboReports_SelectedValueChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>An entry of a list: the row's Id (Nothing for all) and its text.</summary>
    Private Class ListChoice
        Public ReadOnly Id As Integer?
        Private ReadOnly _text As String
        Public Sub New(id As Integer?, text As String)
            Me.Id = id
            _text = text
        End Sub
        Public Overrides Function ToString() As String
            Return _text
        End Function
    End Class

    ''' <summary>Turns on the choices the selected report uses.</summary>
    Public Sub cboReports_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboReports.SelectedValueChanged
        ' Example: summary or totals enables payer, recipient and tax form but not sort; the payer
        ' or company list enables payer and sort; the master report enables none.
        Dim report = cboReports.Text
        Dim list = report = Vm.ReportPayerList OrElse report = Vm.AcaReportCompanyList
        Dim perForm = report = Vm.ReportSummary OrElse report = Vm.ReportTotals
        pnlPayer.Enabled = list OrElse perForm
        pnlRecipient.Enabled = perForm
        cboRecipient.Enabled = perForm
        pnlTaxForm.Enabled = perForm
        cboTaxForms.Enabled = perForm
        cboSort.Enabled = list
        cmdPreview.Enabled = report <> ""
    End Sub

    Private Sub cboPayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPayer.SelectedIndexChanged
        ' The recipient list is rebuilt on each payer choice; with (All) payers it holds only the
        ' (All) entry, since recipients are listed only under one payer.
        cboRecipient.Items.Clear()
        cboRecipient.Items.Add(New ListChoice(Nothing, AllItems))
        Dim payer = CType(cboPayer.SelectedItem, ListChoice).Id
        If payer.HasValue Then
            ' A recipient belongs to the payer whose Id equals its FilerId; they are sorted by
            ' name.
            For Each r In Vm.Recipients().Rows.Cast(Of DataRow)().Where(Function(x) CInt(x("FilerId")) = payer.Value).OrderBy(Function(x) Convert.ToString(x("Name")))
                cboRecipient.Items.Add(New ListChoice(CInt(r("Id")), $"{r("Name")}  ({r("TaxId")})"))
            Next
        End If
        cboRecipient.SelectedIndex = 0
    End Sub

    Private ReadOnly Property Chosen(combo As ComboBox) As Integer?
        Get
            ' Nothing comes back both for the (All) entry and when no item is selected.
            Return If(TypeOf combo.SelectedItem Is ListChoice, CType(combo.SelectedItem, ListChoice).Id, Nothing)
        End Get
    End Property

    ''' <summary>The selected report built from the database.</summary>
    Public Function BuildReport() As MdiHostVm.ReportData
        ' An empty form name or a payer or recipient of Nothing means no filter; a choice behind a
        ' disabled control is ignored even though it keeps its selection.
        Dim formName = If(cboTaxForms.Enabled AndAlso cboTaxForms.Text <> AllItems, cboTaxForms.Text, "")
        Dim payer = If(pnlPayer.Enabled, Chosen(cboPayer), Nothing)
        Dim recipient = If(pnlRecipient.Enabled AndAlso cboRecipient.Enabled, Chosen(cboRecipient), Nothing)
        Select Case cboReports.Text
            Case Vm.ReportMaster : Return Vm.MasterReport()
            Case Vm.ReportSummary : Return Vm.SummaryReport(formName, payer, recipient)
            Case Vm.ReportTotals : Return Vm.TotalsReport(formName, payer, recipient)
            ' Any other name is the payer or company list, which the view model builds from that
            ' name and the chosen sort.
            Case Else : Return Vm.PayerListReport(cboReports.Text, payer, cboSort.Text)
        End Select
    End Function

    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
        _report = BuildReport()
        ' An empty report shows a message instead of a blank preview.
        If _report.Rows.Count = 0 Then
            MsgBox(Vm.NoReportData, MsgBoxStyle.Information, _report.Title)
            Return
        End If
        Document.DocumentName = _report.Title
        ' The dialog may change the document's controller; the saved one is put back so later runs
        ' use it.
        Dim controller = Document.PrintController
        Using preview As New PrintPreviewDialog With {.Document = Document, .Width = 900, .Height = 700, .Text = _report.Title}
            preview.ShowDialog(Me)
        End Using
        Document.PrintController = controller
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub Document_BeginPrint(sender As Object, e As PrintEventArgs) Handles Document.BeginPrint
        ' Every run of the document starts again at the first row and page 1.
        _row = 0
        _pageNo = 0
    End Sub

    ''' <summary>Draws the report as a table, its header on each page and the totals after the last row.</summary>
    Private Sub Document_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Document.PrintPage
        _pageNo += 1
        Dim area = e.MarginBounds
        Dim g = e.Graphics
        ' On paper the drawing is scaled to hundredths of an inch, so the fonts must come from
        ' PrintFont with the same flag.
        Dim toPaper = TaxPrint.UseHundredthsOfAnInch(g, Document)
        Using normal = TaxPrint.PrintFont(toPaper, 8), bold = TaxPrint.PrintFont(toPaper, 8, FontStyle.Bold), title = TaxPrint.PrintFont(toPaper, 14, FontStyle.Bold)
            g.DrawString(_report.Title, title, Brushes.Black, area.Left, area.Top)
            g.DrawString($"{BaseVm.SoftwareTitle}    {Date.Now:d}    Page {_pageNo}", normal, Brushes.Black, area.Left, area.Top + 28)
            ' Each column starts as wide as its widest text, header or cell, plus 6; an empty
            ' report counts its cells as 0 wide.
            Dim widths = Enumerable.Range(0, _report.Headers.Length).Select(Function(c) 6 + Math.Max(g.MeasureString(_report.Headers(c), bold).Width,
                _report.Rows.Select(Function(r) g.MeasureString(r(c), normal).Width).DefaultIfEmpty(0).Max())).ToArray()
            ' Too wide for the page: the short columns keep their width and the long ones share what is left.
            Dim room = CSng(area.Width)
            ' Example: room 600, widths 100, 200, 500. Narrowest first: 100 keeps 100 (600/3 =
            ' 200), room 500; 200 keeps 200 (500/2 = 250), room 300; 500 gets 300 (300/1).
            Dim ordered = Enumerable.Range(0, widths.Length).OrderBy(Function(c) widths(c)).ToArray()
            For i = 0 To ordered.Length - 1
                widths(ordered(i)) = Math.Min(widths(ordered(i)), room / (ordered.Length - i))
                room -= widths(ordered(i))
            Next
            ' Each column's left edge is its share of the summed widths, scaled to the margin
            ' width, so the columns span the page even when they are narrower than it.
            Dim lefts = widths.Select(Function(wd, c) area.Left + CInt(area.Width * widths.Take(c).Sum() / widths.Sum())).ToArray()
            Dim lineH = 16.0F
            ' A cell runs to the next column's left edge, or to the right margin for the last
            ' column, less 4 for a gap.
            Dim cellWidth = Function(c As Integer) If(c < widths.Length - 1, lefts(c + 1), area.Right) - lefts(c) - 4
            ' A row is as tall as its tallest cell, a long cell wrapping inside its column.
            Dim rowHeight = Function(cells As String(), f As Font) cells.Select(Function(t, c) g.MeasureString(t, f, CInt(cellWidth(c))).Height).Max() + 4
            Dim y = area.Top + 50.0F
            Dim drawRow = Sub(cells As String(), f As Font)
                              Dim h = rowHeight(cells, f)
                              For c = 0 To cells.Length - 1
                                  g.DrawString(cells(c), f, Brushes.Black, New RectangleF(lefts(c), y, cellWidth(c), h))
                              Next
                              y += h
                          End Sub
            drawRow(_report.Headers, bold)
            g.DrawLine(Pens.Black, area.Left, y, area.Right, y)
            ' A row is drawn only if it ends above the bottom margin; the remaining rows go to the
            ' next page, which draws the header again.
            While _row < _report.Rows.Count AndAlso y + rowHeight(_report.Rows(_row), normal) < area.Bottom
                drawRow(_report.Rows(_row), normal)
                _row += 1
            End While
            ' The totals need two line heights below the last row; without that room one more page
            ' is asked for, which has no rows left and draws only the header and totals.
            If _row < _report.Rows.Count OrElse y + 2 * lineH >= area.Bottom Then
                e.HasMorePages = True
                Return
            End If
            g.DrawLine(Pens.Black, area.Left, y + 2, area.Right, y + 2)
            g.DrawString(_report.Totals, bold, Brushes.Black, area.Left, y + 6)
            e.HasMorePages = False
        End Using
    End Sub

End Class
