' Declares the controls and fields that the main multi-document host form keeps as members: file
' save and open dialogs, a print preview dialog with its print document, a calculator menu item, a
' context menu of tax form entries grouped by separators, a Windows Forms timer and a mutex field.
' Each control is declared WithEvents, so event handlers in other parts of this partial class can
' bind to them with Handles clauses.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Common.Utilities
Imports LanraNix.Common.Utilities.ApplicationBase
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Deployment.Application
Imports System.Threading
Imports System.ComponentModel
Imports LanraNix.Common.Utilities.DAO
Imports LanraNix.TaxSoftware.Views.ViewSupporters
Imports LanraNix.TaxSoftware.UpdateCheck

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MdiHost
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, renaming or removing one breaks every Handles clause
    ''' that names it elsewhere in the class.
    ''' </summary>
    Friend WithEvents MainCommonDialogSave As SaveFileDialog
    Friend WithEvents MainCommonDialogOpen As OpenFileDialog
    Friend WithEvents MainCommonDialogPreview As PrintPreviewDialog
    Friend WithEvents MainCommonDialogPrint As Printing.PrintDocument
    Friend WithEvents FTECalculator As ToolStripMenuItem
    Friend WithEvents mnuPopup1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItemNonEmp As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEmp As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemACA As ToolStripMenuItem
    ''' <summary>
    ''' The type is fully qualified because System.Threading is also imported and has its own Timer
    ''' class; a Windows Forms timer raises Tick on the UI thread, so its handlers may touch
    ''' controls directly.
    ''' </summary>
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents mnuMaster As ToolStripMenuItem
    Friend WithEvents popup1099Int As ToolStripMenuItem
    Friend WithEvents popupW2 As ToolStripMenuItem
    Friend WithEvents popupW3 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents popupW2c As ToolStripMenuItem
    Friend WithEvents popupW3c As ToolStripMenuItem
    Friend WithEvents popup1095B As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents popup1095C As ToolStripMenuItem
    Friend WithEvents popup1099Ltc As ToolStripMenuItem
    Friend WithEvents popup1099Misc As ToolStripMenuItem
    Friend WithEvents popup1099Nec As ToolStripMenuItem
    Friend WithEvents popup1099Oid As ToolStripMenuItem
    Friend WithEvents popup1099Patr As ToolStripMenuItem
    Friend WithEvents popup1099Q As ToolStripMenuItem
    Friend WithEvents popup1099R As ToolStripMenuItem
    Friend WithEvents popup1099S As ToolStripMenuItem
    Friend WithEvents popup1099Sa As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents popupW2g As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents popup3921 As ToolStripMenuItem
    Friend WithEvents popup3922 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents popup5498 As ToolStripMenuItem
    Friend WithEvents popup5498Esa As ToolStripMenuItem
    Friend WithEvents popup5498Sa As ToolStripMenuItem
    Friend WithEvents popup1096 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents popup1094B As ToolStripMenuItem
    Friend WithEvents popup1094C As ToolStripMenuItem
    Friend WithEvents mnuOnlineHelp As ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorACA As ToolStripSeparator

#Region "Form Global Variables"

    ''' <summary>
    ''' Kept as a field so the same Mutex instance stays reachable for the form's lifetime; a Mutex
    ''' is owned by the thread that acquires it and must be released from that same thread.
    ''' </summary>
    Private _objMutex As Mutex
#End Region


End Class
