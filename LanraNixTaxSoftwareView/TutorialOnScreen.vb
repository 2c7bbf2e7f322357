#Region "Options"
Option Explicit On
Option Infer Off
#End Region

#Region "Imports"
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TutorialOnScreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is backed by a property. Assigning a new control detaches the Handles
    ''' handlers from the old one and attaches them to the new one. Renaming a field here breaks any
    ''' Handles clause that names it.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblSupportLink and lblVideo are plain Labels, not LinkLabels, so any open-on-click behaviour
    ''' has to come from a handler on their Click event. lbSupportACA and lbVideoACA further down
    ''' are their counterparts on the ACA pages.
    ''' </summary>
    Friend WithEvents lblSupportLink As System.Windows.Forms.Label
    Friend WithEvents lblVideo As System.Windows.Forms.Label
    ''' <summary>
    ''' Label numbers have gaps and do not follow declaration order, so a Label's number does not
    ''' tell which tab or panel it belongs to.
    ''' </summary>
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' These fourteen labels and Label1 are declared before any panel or tab page, outside the
    ''' field groups described below. Where they sit in this list therefore says nothing about which
    ''' container holds them.
    ''' </summary>
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Fields are declared in groups: fraGuide comes before tabTutorial_TabPage0. After that, each
    ''' fraStepN, its msgN_ boxes and lblSupportStepN come before tabTutorial_TabPageN. Step 4's
    ''' boxes are named msgPrint_ rather than msg4_.
    ''' </summary>
    Friend WithEvents fraGuide As System.Windows.Forms.Panel
    ''' <summary>
    ''' The tab page index matches the step number. fraGuide goes with page 0, and fraStep1 to
    ''' fraStep4 go with pages 1 to 4, so five tabTutorial pages are declared in all.
    ''' </summary>
    Friend WithEvents tabTutorial_TabPage0 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A step's support label is declared in the same group as that step's panel and page.
    ''' lblSupportStep1 sits before fraStep1 and tabTutorial_TabPage1, and lblSupportStep4 sits
    ''' before tabTutorial_TabPage4.
    ''' </summary>
    Friend WithEvents lblSupportStep1 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Step 1's group holds nine numbered labels besides lblSupportStep1.
    ''' </summary>
    Friend WithEvents fraStep1 As System.Windows.Forms.Panel
    Friend WithEvents tabTutorial_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblSupportStep2 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblEmployee is the only named label in a step group other than a support label.
    ''' lbEmployeeACA takes the matching place in the tabPageACA2 group.
    ''' </summary>
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Step 2's group holds eleven numbered labels plus lblEmployee and lblSupportStep2. Step 3's
    ''' group, which follows, holds ten.
    ''' </summary>
    Friend WithEvents fraStep2 As System.Windows.Forms.Panel
    Friend WithEvents tabTutorial_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblSupportStep3 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents fraStep3 As System.Windows.Forms.Panel
    Friend WithEvents tabTutorial_TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lblSupportStep4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Step 4's group has fourteen numbered labels, from Label64 down to Label16, the most of any
    ''' tabTutorial group.
    ''' </summary>
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents fraStep4 As System.Windows.Forms.Panel
    Friend WithEvents tabTutorial_TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' cmdNext and cmdClose come after all five step groups and belong to none of them. Being
    ''' Friend, they can be reached from other code in the same assembly, for example to read or set
    ''' Enabled.
    ''' </summary>
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    ''' <summary>
    ''' VB identifiers ignore case, so TabPageACA0 and tabPageACA1 to tabPageACA4 are one naming
    ''' scheme. A new field named tabpageaca0 would clash with this one.
    ''' </summary>
    Friend WithEvents TabPageACA0 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The ACA groups declare the tab page first and its Panel after it, the reverse of the
    ''' tabTutorial groups. Panel numbers run one above the page index: TabPageACA0 is followed by
    ''' Panel1, and tabPageACA2 by Panel3.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ACA support and video labels use the lb prefix, not lbl, so a search for lblSupport
    ''' finds only the tabTutorial labels.
    ''' </summary>
    Friend WithEvents lbSupportACA As System.Windows.Forms.Label
    ''' <summary>
    ''' From here on, the ACA label numbers rise in declaration order, unlike the scattered numbers
    ''' on the tabTutorial side. Label65 to Label79 are fifteen consecutive fields in the
    ''' TabPageACA0 group, alongside Label14.
    ''' </summary>
    Friend WithEvents lbVideoACA As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    ''' <summary>
    ''' As with the tabTutorial steps, the ACA support step number equals the page index:
    ''' lbSupportACAstep1 is in the tabPageACA1 group.
    ''' </summary>
    Friend WithEvents tabPageACA1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' In the ACA groups the named labels fill gaps in the numbering. No Label80 is declared, and
    ''' lbSupportACAstep1 sits where it would fall. The same holds for 90, 97 and 104, with
    ''' lbSupportACAstep2, lbEmployeeACA and lbSupportACAstep3.
    ''' </summary>
    Friend WithEvents lbSupportACAstep1 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents tabPageACA2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The ACA support labels spell step with a lowercase s. Because identifiers ignore case,
    ''' lbSupportACAStep2 would be the same name, so a new field spelled that way would clash.
    ''' </summary>
    Friend WithEvents lbSupportACAstep2 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    ''' <summary>
    ''' lbEmployeeACA splits the tabPageACA2 labels into Label91 to Label96 and Label98 to Label103,
    ''' twelve numbered labels in all.
    ''' </summary>
    Friend WithEvents lbEmployeeACA As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    ''' <summary>
    ''' tabPageACA3 and Panel4 open the last declared group. Counting TabPageACA0 to tabPageACA3,
    ''' four ACA pages are declared here against five tabTutorial pages.
    ''' </summary>
    Friend WithEvents tabPageACA3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lbSupportACAstep3 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label105 to Label109 are the only numbered labels in the tabPageACA3 group: five, against
    ''' nine in the tabPageACA1 group and twelve in the tabPageACA2 group.
    ''' </summary>
    Friend WithEvents Label109 As System.Windows.Forms.Label

#Region "Variables"
#End Region

End Class
