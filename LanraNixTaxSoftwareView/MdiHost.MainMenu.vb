Imports System.Data.SQLite
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums


Partial Class MdiHost
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    ''' <summary>
    ''' The menu fields are Public, so code outside this assembly can reach them. Narrowing them to
    ''' Friend can break such callers.
    ''' </summary>
    Public WithEvents MainMenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Each field is declared WithEvents, so a handler with a Handles clause on one of these names
    ''' binds to whatever object the field holds at that moment. Assigning a new item moves those
    ''' handlers to it, and while a field is Nothing its handlers receive no events.
    ''' </summary>
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuManageFilersAndRecipients As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPayeeErr As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The order of these declarations does not set the order on screen. A ToolStrip shows its
    ''' items in the order they sit in its Items or DropDownItems collection, so rearranging these
    ''' lines changes nothing the user sees.
    ''' </summary>
    Public WithEvents mnuTaxForm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNonEmpForm As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators are kept as fields as well, so code can reach them by name, for example to hide
    ''' one together with the item next to it.
    ''' </summary>
    Public WithEvents mnuSepTax6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuACA As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSepTax7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTaxPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEfile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEfileAccount As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuElectronicFiling As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEfileProgress As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEfileSite As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEfileSettings As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBenefit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReports As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPayerInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMaintenance As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBakRes As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuDivider1 through mnuDivider4 have the same type as mnuSepTax6 and mnuSepTax7. Only the
    ''' names differ, so match a separator by its exact field name when writing code against it.
    ''' </summary>
    Public WithEvents mnuDivider1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuImportLastYear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportCurrentYear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDivider2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuTaxPrinter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDivider3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDivider4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuRegister As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuUserGuide As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTutorial As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVideo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInstructions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDeadlines As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRequest As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Renaming any of these fields means renaming every Handles clause that names it too, because
    ''' a Handles clause must name a WithEvents field of this class.
    ''' </summary>
    Public WithEvents mnuAboutTaxSoftware As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
