' Declares the child controls and state fields of a WinForms user control. The controls are a
' checkbox and a total text box, twelve monthly member-count text boxes, seven aggregated-group
' checkboxes, two sets of contact-name text boxes, and layout panels, labels and a tab page. Every
' control is declared WithEvents, so methods that name one in a Handles clause receive its events.
' Four private and public fields hold view-model references, a change flag and a form-type string
' that the control's members can share.
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports System.ComponentModel
Imports System.Threading.Timer

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1094Cuc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Container for non-visual components; like every reference field here it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a different control to a WithEvents field detaches Handles-bound methods from the
    ''' old control and attaches them to the new one. Replacing a control at runtime therefore keeps
    ''' its handlers working.
    ''' </summary>
    Friend WithEvents IsALEYes As System.Windows.Forms.CheckBox
    Friend WithEvents TotalALE As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents panl3 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Yes As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    ''' <summary>
    ''' Twelve monthly boxes, declared from December down to January rather than in calendar order.
    ''' July and June use full month names while the others use three letters, so code that builds
    ''' these names from month abbreviations would not find those two.
    ''' </summary>
    Friend WithEvents DecALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents NovALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents OctALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents SepALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents AugALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents JulyALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents JuneALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents FebALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents MarALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents AprALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents MayALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents JanALEmemberCount As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    ''' <summary>
    ''' Seven checkboxes: one for all months plus six single months (January to May, and December).
    ''' Any logic that pairs these with the monthly count boxes has to handle months that have no
    ''' checkbox.
    ''' </summary>
    Friend WithEvents DecAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents MayAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents AprAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents MarAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents FebAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents JanAggregatedGroup As System.Windows.Forms.CheckBox
    Friend WithEvents AllAggregatedGroup As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Two groups of contact-name boxes, told apart only by the P and F prefixes. The F group has
    ''' first name, middle initial, last name and suffix, while the P group has no first-name box.
    ''' </summary>
    Friend WithEvents PContactLastName As System.Windows.Forms.TextBox
    Friend WithEvents PContactMI As System.Windows.Forms.TextBox
    Friend WithEvents PContactSuffix As System.Windows.Forms.TextBox
    Friend WithEvents FContactFirstName As System.Windows.Forms.TextBox
    Friend WithEvents FContactSuffix As System.Windows.Forms.TextBox
    Friend WithEvents FContactLastName As System.Windows.Forms.TextBox
    Friend WithEvents FContactMI As System.Windows.Forms.TextBox
    Friend WithEvents pnDivider1 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage

#Region "Classic data"

    ''' <summary>
    ''' Private view-model references that start as Nothing. Code reading them must handle the
    ''' unassigned case.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    ''' <summary>
    ''' A public Boolean field, so any holder of the control can set it directly. It starts False
    ''' and cannot raise a notification when it changes.
    ''' </summary>
    Public BChange As Boolean
    ''' <summary>
    ''' Starts at 0 until some member assigns it.
    ''' </summary>
    Private _changeCode As Integer
    ''' <summary>
    ''' Despite the Get prefix this is a plain public field, not a method or property. It starts as
    ''' Nothing rather than an empty string.
    ''' </summary>
    Public GetFormType As String
    ''' <summary>
    ''' Public view-model reference for the control, assigned from outside. It is Nothing until
    ''' then, so members that dereference it depend on it being set first.
    ''' </summary>
    Public Vm As IrsForm1094Cvm

#End Region

End Class
