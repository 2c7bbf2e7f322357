' Declares the controls of a Windows Forms user control laid out as a 1099-MISC style form:
' panels, labels, check boxes and a notice label, plus private state holding a host view model, a
' recipient view model and three integers. The class contains only field declarations, so it holds
' state but runs no logic of its own here. The DesignerGenerated attribute marks these
' declarations as maintained by the Windows Forms designer, which rewrites them when the layout is
' edited.
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Container the designer uses for components that need disposal; it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this class subscribe to a control's events with a Handles
    ''' clause, and assigning a new control to the field moves those subscriptions to it.
    ''' </summary>
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Panel20 As Panel
    Friend WithEvents Panel22 As Panel
    Friend WithEvents Panel23 As Panel
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Label24 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lbNotice As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label24_2 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label24_12 As Label
    Friend WithEvents Label24_3 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label24_6 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label24_4 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label24_1 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label24_15 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label24_16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label24_9 As Label
    Friend WithEvents Label24_11 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label24_7 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label24_8 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label24_10 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label24_14 As Label
    Friend WithEvents Label24_13 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents PnlVertical3 As Panel
    Friend WithEvents Label26 As Label
    Friend WithEvents Panel26 As Panel
    Friend WithEvents Panel28 As Panel
    ''' <summary>
    ''' These four check boxes are the only input controls declared; every other control field is a
    ''' panel or a label.
    ''' </summary>
    Friend WithEvents chkStateFiling2 As CheckBox
    Friend WithEvents chkStateFiling1 As CheckBox
    Friend WithEvents chkIsSecondTaxIdNotice As CheckBox
    Friend WithEvents Panel25 As Panel
    Friend WithEvents chkIsFatcaFilingRequirement As CheckBox

    ''' <summary>
    ''' View model type from the imported ViewModel namespace; the field is Nothing until assigned.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm

    ''' <summary>
    ''' Dim at class level declares a Private field, so these four match _currMdiHostVm in access;
    ''' the integers start at 0 and the recipient at Nothing.
    ''' </summary>
    Dim _currentRecipientVm As RecipientVm
    Dim _readyFillNum As Integer
    Dim _fillNum As Integer
    Dim _payerId As Integer

End Class
