Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The e-file steps beside the E-file window: TabControl1 for the 1099/W-2 editions, tabACA for
''' ACA. EfileForms moves the one that does not apply out of sight.
''' </summary>
Public Class EFileOnScreen
    Inherits Form

    ''' <summary>
    ''' Fill gives this and TabControl1 the same size and top, and Left is left at 0, so the two
    ''' overlap exactly on the window and only one can show at a time.
    ''' </summary>
    Public tabACA As New TabControl
    Public TabControl1 As New TabControl

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ClientSize = New Size(344, 420)
        Font = New Font("Arial", 9.0!)
        ' Each tuple becomes one tab page: the first item is the tab title and the second is the
        ' text shown on that page.
        Fill(TabControl1, {
            ("Step 1", "Choose Single Payer to pick recipients of one payer, or Multiple Payers to e-file all ready forms of the payers you select."),
            ("Step 2", "Select the tax form type, then the payer. Finished forms that are not void are listed under Select Recipients to E-file."),
            ("Step 3", "Select the recipients (or payers) and click E-File. The forms are sent to the e-file site and move to the E-filed list."),
            ("Step 4", "Use Check Status of E-filed Forms in the E-File menu to follow your forms on the e-file site.")})
        Fill(tabACA, {
            ("Step 1", "Choose Single Company or Multiple Companies."),
            ("Step 2", "Select Form 1095-B or 1095-C, then the company. A 1094-C is sent with the 1095-Cs of each company."),
            ("Step 3", "Select the employees (or companies) and click E-File."),
            ("Step 4", "Use Check Status of E-filed Forms in the E-File menu to follow your forms on the e-file site.")})
        ' Both tab controls are 340 by 410 at top 4, which fits inside the 344 by 420 client area
        ' with a small margin.
        Controls.AddRange({TabControl1, tabACA})
    End Sub

    ''' <summary>
    ''' Fill sets only size and top, never Left. Each page holds a single label docked to fill the
    ''' page with 8-pixel padding, so the step text wraps to the page width.
    ''' </summary>
    Private Shared Sub Fill(tabs As TabControl, pages As (Title As String, Text As String)())
        tabs.Size = New Size(340, 410)
        tabs.Top = 4
        For Each p In pages
            Dim page As New TabPage(p.Title)
            page.Controls.Add(New Label With {.Text = p.Text, .Dock = DockStyle.Fill, .Padding = New Padding(8)})
            tabs.TabPages.Add(page)
        Next
    End Sub

End Class
