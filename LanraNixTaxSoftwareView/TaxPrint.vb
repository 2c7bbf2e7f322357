Imports System.Drawing.Printing
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Print Tax Forms: the form type, the payers, all or the chosen forms ready to file and the copy;
''' previews them or prints them to the machine's printer, one form a page, and marks the printed
''' forms in their rows.
''' </summary>
Public Class TaxPrint
    Inherits Form

    Private ReadOnly Vm As MdiHostVm
    Public WithEvents cboFormType As New ComboBox With {.Left = 110, .Top = 15, .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public WithEvents lstPayers As New CheckedListBox With {.Left = 110, .Top = 45, .Width = 420, .Height = 90, .CheckOnClick = True}
    Public WithEvents optAllForms As New RadioButton With {.Left = 110, .Top = 145, .Width = 200, .Text = "All forms ready to file", .Checked = True}
    Public WithEvents optChosenForms As New RadioButton With {.Left = 320, .Top = 145, .Width = 150, .Text = "Chosen forms"}
    Public lstForms As New CheckedListBox With {.Left = 110, .Top = 175, .Width = 420, .Height = 150, .CheckOnClick = True, .Enabled = False}
    Public cboCopy As New ComboBox With {.Left = 110, .Top = 335, .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public WithEvents cmdPreview As New Button With {.Text = "Print Preview", .Left = 250, .Top = 375, .Width = 90}
    Public WithEvents cmdPrint As New Button With {.Text = "Print", .Left = 345, .Top = 375, .Width = 90}
    Public WithEvents cmdClose As New Button With {.Text = "Close", .Left = 440, .Top = 375, .Width = 90}
    ''' <summary>The document both Print Preview and Print run; it goes to the default printer.</summary>
    Public WithEvents Document As New PrintDocument

    ''' <summary>
    ''' _forms holds the ready forms last listed, _pages the rows of the current run, _page the
    ''' index of the next page, and _printed the Ids drawn in the run, which cmdPrint_Click hands to
    ''' MarkPrinted.
    ''' </summary>
    Private _forms As DataTable
    Private _pages As List(Of DataRow)
    Private _page As Integer
    Private ReadOnly _printed As New List(Of Integer)

    ''' <summary>An entry of a list: the row's Id and its text.</summary>
    Private Class Choice
        Public Id As Integer
        Public Text As String
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Sub New()
        ' Without a view model from the host, a new one is made and its settings are read before
        ' the main constructor runs.
        Me.New(NewVm(), Nothing, Nothing)
    End Sub

    Private Shared Function NewVm() As MdiHostVm
        Dim v As New MdiHostVm()
        v.GetApplicationSettings()
        Return v
    End Function

    Public Sub New(currentMdiHostVm As MdiHostVm, x As Object, y As Object)
        Vm = currentMdiHostVm
        Text = "Print Tax Forms"
        Name = "TaxPrint"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(550, 415)
        MaximizeBox = False
        Controls.Add(New Label With {.Text = "Form type:", .Left = 12, .Top = 18, .AutoSize = True})
        Controls.Add(New Label With {.Text = "Payers:", .Left = 12, .Top = 48, .AutoSize = True})
        Controls.Add(New Label With {.Text = "Forms:", .Left = 12, .Top = 148, .AutoSize = True})
        Controls.Add(New Label With {.Text = "Copy:", .Left = 12, .Top = 338, .AutoSize = True})
        Controls.AddRange({cboFormType, lstPayers, optAllForms, optChosenForms, lstForms, cboCopy, cmdPreview, cmdPrint, cmdClose})
        CancelButton = cmdClose
        For Each p As DataRow In Vm.Payers().Rows
            ' Every payer starts checked, so the first form list covers all payers.
            lstPayers.Items.Add(New Choice With {.Id = CInt(p("Id")), .Text = $"{p("Name")}  ({p("TaxId")})"}, True)
        Next
        cboFormType.Items.AddRange(Vm.PrintableForms().ToArray())
        ' Selecting the first form type raises SelectedIndexChanged, which fills the copies and
        ' the form list; with no printable forms both stay empty.
        If cboFormType.Items.Count > 0 Then cboFormType.SelectedIndex = 0
    End Sub

    Private Sub cboFormType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFormType.SelectedIndexChanged
        cboCopy.Items.Clear()
        ' The copies offered depend on the form type, and the first is chosen.
        cboCopy.Items.AddRange(Vm.PrintCopies(FormName))
        cboCopy.SelectedIndex = 0
        LoadForms()
    End Sub

    ''' <summary>
    ''' LoadForms is queued with BeginInvoke so it runs after the check has changed and reads the
    ''' new CheckedItems; without a handle nothing is queued.
    ''' </summary>
    Private Sub lstPayers_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lstPayers.ItemCheck
        ' ItemCheck comes before the check changes.
        If IsHandleCreated Then BeginInvoke(New Action(AddressOf LoadForms))
    End Sub

    Private Sub optChosenForms_CheckedChanged(sender As Object, e As EventArgs) Handles optChosenForms.CheckedChanged
        ' The form list can be used only under Chosen forms; under All forms its checks are kept
        ' but FormsToPrint ignores them.
        lstForms.Enabled = optChosenForms.Checked
    End Sub

    Public ReadOnly Property FormName As String
        Get
            Return Convert.ToString(cboFormType.SelectedItem)
        End Get
    End Property

    ''' <summary>Lists the forms ready to file of the checked payers.</summary>
    Public Sub LoadForms()
        lstForms.Items.Clear()
        If FormName = "" Then Return
        ' The view model returns the ready forms of this type for the Ids of the checked payers.
        _forms = Vm.ReadyForms(FormName, lstPayers.CheckedItems.Cast(Of Choice)().Select(Function(c) c.Id))
        For Each r As DataRow In _forms.Rows
            ' Each entry shows the payer name, then the recipient name (the second name line when
            ' the first is empty), then the account number; every entry starts checked.
            lstForms.Items.Add(New Choice With {.Id = CInt(r("Id")), .Text = $"{r("P_NAME")}: {If(Convert.ToString(r("R_NAME")) = "", r("R_NAME2"), r("R_NAME"))}  {r("AccountNumber")}"}, True)
        Next
    End Sub

    ''' <summary>The forms to print: all listed, or the checked ones.</summary>
    Private Function FormsToPrint() As List(Of DataRow)
        If _forms Is Nothing Then Return New List(Of DataRow)
        ' All forms takes every listed entry, checked or not, and Chosen forms only the checked
        ' ones; the rows keep the order of _forms, not the order of the checks.
        Dim items As IEnumerable = If(optAllForms.Checked, CType(lstForms.Items, IEnumerable), lstForms.CheckedItems)
        Dim ids = items.Cast(Of Choice)().Select(Function(c) c.Id).ToList()
        Return _forms.Rows.Cast(Of DataRow)().Where(Function(r) ids.Contains(CInt(r("Id")))).ToList()
    End Function

    Private Function Ready() As Boolean
        ' Runs before both preview and print, so each run draws the forms chosen at that moment.
        _pages = FormsToPrint()
        If _pages.Count = 0 Then
            MsgBox("There are no forms ready to file to print.", MsgBoxStyle.Information, Text)
            Return False
        End If
        Document.DocumentName = $"Form {FormName} {cboCopy.Text}"
        Return True
    End Function

    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
        If Not Ready() Then Return
        ' Mono's preview leaves its own controller on the document; Print needs the one it had.
        Dim controller = Document.PrintController
        Using preview As New PrintPreviewDialog With {.Document = Document, .Width = 900, .Height = 700}
            preview.ShowDialog(Me)
        End Using
        Document.PrintController = controller
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        If Not Ready() Then Return
        Try
            Document.Print()
        Catch ex As Exception When TypeOf ex Is InvalidPrinterException OrElse TypeOf ex Is System.ComponentModel.Win32Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
            Return
        End Try
        ' _printed holds the Ids of the pages PrintPage drew in this run, so only those rows are
        ' marked for this form type and copy.
        Vm.MarkPrinted(FormName, cboCopy.Text, _printed)
        MsgBox($"{_printed.Count} form(s) sent to the printer.", MsgBoxStyle.Information, Text)
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub Document_BeginPrint(sender As Object, e As PrintEventArgs) Handles Document.BeginPrint
        ' A preview fills _printed too, but only Print marks rows, and each run clears the list
        ' first.
        _page = 0
        _printed.Clear()
    End Sub

    Private Sub Document_PrintPage(sender As Object, e As PrintPageEventArgs) Handles Document.PrintPage
        ' One form a page: page n draws _pages(n), and pages follow until every row is drawn.
        Dim row = _pages(_page)
        DrawForm(e.Graphics, e.MarginBounds, row)
        _printed.Add(CInt(row("Id")))
        _page += 1
        e.HasMorePages = _page < _pages.Count
    End Sub

    ''' <summary>
    ''' Purpose line printed under the copy name; a copy missing from this table prints none.
    ''' </summary>
    Private Shared ReadOnly CopyPurpose As New Dictionary(Of String, String) From {
        {"Copy A", "For Internal Revenue Service Center"}, {"Copy B", "For Recipient"}, {"Copy C", "For Payer"},
        {"Copy 1", "For State Tax Department"}, {"Copy 2", "To be filed with recipient's state income tax return"}}

    ''' <summary>Draws one form plainly: title, payer and recipient blocks, then the form's boxes.</summary>
    Private Sub DrawForm(g As Graphics, area As Rectangle, row As DataRow)
        Dim toPaper = UseHundredthsOfAnInch(g, Document)
        Using small = PrintFont(toPaper, 7), normal = PrintFont(toPaper, 9), title = PrintFont(toPaper, 16, FontStyle.Bold)
            Dim pen = Pens.Black
            Dim x = area.Left, y = area.Top, w = area.Width, half = area.Width \ 2
            ' A null IsCorrected counts as not corrected.
            If CBool(If(IsDBNull(row("IsCorrected")), False, row("IsCorrected"))) Then g.DrawString("CORRECTED", normal, Brushes.Black, x + half - 40, y)
            g.DrawString($"Form {FormName}", title, Brushes.Black, x, y + 15)
            g.DrawString($"{Vm.SoftwareTaxYear}    {cboCopy.Text}", title, Brushes.Black, x + half, y + 15)
            g.DrawString(If(CopyPurpose.ContainsKey(cboCopy.Text), CopyPurpose(cboCopy.Text), ""), normal, Brushes.Black, x + half, y + 45)
            y += 70
            ' block draws a box and its label, then each non-empty line under it, cut to the box
            ' width, stopping at the first line that would pass the box's bottom.
            Dim block = Sub(label As String, lines As String(), bx As Integer, by As Integer, bw As Integer, bh As Integer)
                            g.DrawRectangle(pen, bx, by, bw, bh)
                            DrawFitted(g, label, small, bx + 3, by + 2, bw - 6)
                            Dim ly = by + 14.0F
                            ' A line of only spaces and commas counts as empty, as the city line
                            ' does when city, state and ZIP are all blank.
                            For Each l In lines.Where(Function(t) t.Trim(" "c, ",") <> "")
                                If ly + 12 > by + bh Then Exit For
                                DrawFitted(g, l, normal, bx + 3, ly, bw - 6)
                                ly += 15
                            Next
                        End Sub
            block("PAYER'S name, street address, city or town, state or province, country, ZIP or foreign postal code, and telephone no.",
                  {$"{row("P_NAME")}", $"{row("P_NAME2")}", $"{row("P_ADDR1")}", $"{row("P_ADDR2")}", $"{row("P_CITY")}, {row("P_STATE")} {row("P_ZIP")}", $"{row("P_PHONE")}"},
                  x, y, half, 130)
            ' The top of the right half is split into two TIN boxes, with the account number box
            ' below them.
            block("PAYER'S TIN", {$"{row("P_TIN")}"}, x + half, y, half \ 2, 45)
            block("RECIPIENT'S TIN", {$"{row("R_TIN")}"}, x + half + half \ 2, y, half - half \ 2, 45)
            block("Account number (see instructions)", {$"{row("AccountNumber")}"}, x + half, y + 45, half, 45)
            y += 130
            block("RECIPIENT'S name, street address (including apt. no.), city or town, state or province, country, and ZIP or foreign postal code",
                  {$"{row("R_NAME")}", $"{row("R_NAME2")}", $"{row("R_ADDR1")}", $"{row("R_ADDR2")}", $"{row("R_CITY")}, {row("R_STATE")} {row("R_ZIP")}"},
                  x, y, half, 110)
            y += 120
            Dim boxes = Vm.Boxes(FormName)
            Const columns = 3
            ' Boxes fill three columns row by row: 7 boxes take 3 rows, and index 4 sits in column
            ' 1 of row 1; at least one row avoids a division by zero when there are no boxes.
            Dim rows = Math.Max(1, CInt(Math.Ceiling(boxes.Count / columns)))
            ' A row is at most 50 tall, and shorter when the rows would run past the bottom
            ' margin.
            Dim boxH = Math.Min(50, (area.Bottom - y) \ rows)
            For i = 0 To boxes.Count - 1
                ' Each box is labelled with its Key and shows the row's column named by its Value.
                block(boxes(i).Key, {BoxText(row(boxes(i).Value))}, x + (i Mod columns) * (w \ columns), y + (i \ columns) * boxH, w \ columns, boxH)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Mono draws text on a printer page in points while lines follow the page unit (its preview
    ''' draws both in the page unit). On paper, drawing in points scaled to hundredths of an inch,
    ''' with fonts sized in those units (PrintFont), puts both right. Returns whether it is paper.
    ''' </summary>
    Friend Shared Function UseHundredthsOfAnInch(g As Graphics, doc As PrintDocument) As Boolean
        ' The preview is drawn unchanged, in the page's own units.
        If doc.PrintController.IsPreview Then Return False
        g.PageUnit = GraphicsUnit.Point
        ' Mono keeps one Graphics for all the pages of a print job, so the scale is set, not added.
        g.ResetTransform()
        ' With PageUnit as Point, 0.72 maps hundredths of an inch to points: 100 × 0.72 = 72
        ' points, one inch.
        g.ScaleTransform(0.72F, 0.72F)
        Return True
    End Function

    Friend Shared Function PrintFont(toPaper As Boolean, points As Single, Optional style As FontStyle = FontStyle.Regular) As Font
        ' On paper the size is in world units, hundredths of an inch: 9 points × 100 / 72 = 12.5,
        ' which the 0.72 scale draws back at 9 points.
        Return If(toPaper, New Font(FontFamily.GenericSansSerif, points * 100 / 72, style, GraphicsUnit.World), New Font(FontFamily.GenericSansSerif, points, style))
    End Function

    ''' <summary>Draws text from a point, cut to the width: text in a layout rectangle is lost in Mono's preview.</summary>
    Friend Shared Sub DrawFitted(g As Graphics, text As String, f As Font, x As Single, y As Single, width As Single)
        ' Drops one character at a time until the text fits; text that never fits ends up empty
        ' and draws nothing.
        While text.Length > 0 AndAlso g.MeasureString(text, f).Width > width
            text = text.Substring(0, text.Length - 1)
        End While
        g.DrawString(text, f, Brushes.Black, x, y)
    End Sub

    Private Shared Function BoxText(value As Object) As String
        ' Nulls print blank, True as X and False blank, decimals and doubles with separators and
        ' two places in the current culture (1234.5 gives 1,234.50), and anything else as its
        ' text.
        If IsDBNull(value) Then Return ""
        If TypeOf value Is Boolean Then Return If(CBool(value), "X", "")
        If TypeOf value Is Decimal OrElse TypeOf value Is Double Then Return CDec(value).ToString("N2")
        Return value.ToString()
    End Function

End Class
