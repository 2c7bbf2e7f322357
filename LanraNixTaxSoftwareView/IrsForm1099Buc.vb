' Declares a Windows Forms user control with panels, a date picker and four check boxes, plus
' private fields for a host view model, a recipient view model and four integers.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums.Enums

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents Panel31 As Panel
    Friend WithEvents Panel32 As Panel
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Panel33 As Panel
    Friend WithEvents Panel27 As Panel
    Friend WithEvents chkIsSecondTaxIdNoted As CheckBox
    Friend WithEvents chkIsQOF As CheckBox
    Friend WithEvents chkIsCollectibles As CheckBox
    Friend WithEvents chkIsIrsReported As CheckBox

    ''' <summary>
    ''' Both view-model references are Nothing until assigned.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    Private _changeCode As Integer
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer

End Class
