' Fills and drives an on-screen tutorial form docked to the right of its host window, with two tab
' sets of step pages: a general set and one used when the software title contains "ACA". On load,
' each step's rich-text boxes receive their instructions with menu and button names set in bold.
' The tab set matching the title is moved to the left and enabled, while the other is pushed aside
' and disabled. The "do not show" box is then set from the saved preference. Next walks the active
' tab set and hides itself on the last page, and Close saves the preference before closing the
' form.
Imports LanraNix.TaxSoftware.ViewModel

Partial Friend Class TutorialOnScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Boxes named msg1_*, msg2_* and msg3_* hold the numbered instructions of general steps one to
    ''' three, written by DisplayStep1 to DisplayStep3 during Load.
    ''' </summary>
    Public WithEvents msg1_1 As System.Windows.Forms.RichTextBox
    Public WithEvents msg1_2 As System.Windows.Forms.RichTextBox
    Public WithEvents msg1_3 As System.Windows.Forms.RichTextBox
    Public WithEvents msg1_4 As System.Windows.Forms.RichTextBox
    Public WithEvents msg2_1 As System.Windows.Forms.RichTextBox
    Public WithEvents msg2_2 As System.Windows.Forms.RichTextBox
    Public WithEvents msg2_3 As System.Windows.Forms.RichTextBox
    Public WithEvents msg3_1 As System.Windows.Forms.RichTextBox
    Public WithEvents msg3_2 As System.Windows.Forms.RichTextBox
    Public WithEvents msg3_3 As System.Windows.Forms.RichTextBox
    Public WithEvents msg3_4 As System.Windows.Forms.RichTextBox
    Public WithEvents msg3_5 As System.Windows.Forms.RichTextBox
    Public WithEvents tabTutorial As System.Windows.Forms.TabControl
    Public WithEvents chkDoNotShow As System.Windows.Forms.CheckBox
    Public WithEvents TabACAguide As System.Windows.Forms.TabControl
    Public WithEvents Label110 As Label
    Public WithEvents Label111 As Label
    Public WithEvents Label112 As Label
    Public WithEvents Label113 As Label
    Public WithEvents Label114 As Label
    Public WithEvents tabPageACA4 As TabPage
    Public WithEvents Panel5 As Panel
    Public WithEvents msgACA4_1 As RichTextBox
    Public WithEvents msgACA4_2 As RichTextBox
    Public WithEvents msgACA4_4 As RichTextBox
    Public WithEvents msgACA4_5 As RichTextBox
    Public WithEvents msgACA4_6 As RichTextBox
    Public WithEvents msgACA4_7 As RichTextBox
    Public WithEvents msgACA4_3 As RichTextBox
    Public WithEvents lbSupportACAstep4 As Label
    Public WithEvents Label116 As Label
    Public WithEvents Label117 As Label
    Public WithEvents Label118 As Label
    Public WithEvents Label119 As Label
    Public WithEvents Label120 As Label
    Public WithEvents Label121 As Label
    Public WithEvents Label122 As Label
    Public WithEvents Label123 As Label
    Public WithEvents Label124 As Label
    Public WithEvents Label125 As Label
    Public WithEvents Label126 As Label
    Public WithEvents Label127 As Label
    Public WithEvents msgACA4_Note As RichTextBox

    Private Property CurrMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Created together with the form, so it already exists when the Load and Close handlers call
    ''' it.
    ''' </summary>
    Private Property Vm As New TutorialOnScreenVm

    Public Sub New()
        ' Chains to the main constructor with no host view model, so CurrMdiHostVm stays Nothing.
        Me.New(Nothing)
    End Sub

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created controls exist before the form is
    ''' attached to its host.
    ''' </summary>
    Public Sub New(currentMdiHostVm As MdiHostVm, Optional currentFiler As FilerVm = Nothing)
        InitializeComponent()
        ' Joined to the host before it is shown: under Mono, a child joined only in Load throws
        ' ObjectDisposedException once the host's CloseForms disposes it.
        MdiParent = MdiHost
        CurrMdiHostVm = currentMdiHostVm
    End Sub
    ''' <summary>
    ''' Checked shows bold red and unchecked shows regular black. Each branch builds a new Font from
    ''' the current one, changing only the style.
    ''' </summary>
    Private Sub chkDoNotShow_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkDoNotShow.CheckStateChanged
        If chkDoNotShow.CheckState = CheckState.Checked Then
            chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Bold)
            chkDoNotShow.ForeColor = Color.Red
        Else
            chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Regular)
            chkDoNotShow.ForeColor = Color.Black
        End If
    End Sub
    Private Sub cmdClose_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdClose.Click
        Try

            Dim IsTutoriaChecked As String
            ' The stored value is the inverse of the box: unchecked, meaning keep showing the
            ' tutorial, passes "1", and checked passes "0".
            If chkDoNotShow.CheckState = CheckState.Unchecked Then
                IsTutoriaChecked = "1"
            Else
                IsTutoriaChecked = "0"
            End If
            Vm.UpdateDisplayTutorial(IsTutoriaChecked)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OnScreen Tutorial")
        End Try
        Me.Close()

    End Sub
    Private Sub cmdNext_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdNext.Click
        ' Uses the same title test as Load, so Next advances whichever tab set Load enabled.
        If BaseVm.SoftwareTitle.Contains("ACA") Then
            ' Index 4 is treated as the last page, and once there further clicks do nothing. For
            ' example, a click on page 3 moves to page 4 and hides Next.
            If TabACAguide.SelectedIndex <> 4 Then
                TabACAguide.SelectedIndex += 1
                If TabACAguide.SelectedIndex = 4 Then
                    cmdNext.Visible = False
                Else
                    cmdNext.Visible = True
                End If
            End If

        Else
            If tabTutorial.SelectedIndex <> 4 Then
                tabTutorial.SelectedIndex += 1
                If tabTutorial.SelectedIndex = 4 Then
                    cmdNext.Visible = False
                Else
                    cmdNext.Visible = True
                End If
            End If
        End If


    End Sub
    Private Sub frmTutorial_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' Repeats the parent assignment made in the constructor before docking.
        Me.MdiParent = MdiHost
        ' Docks the form to the right edge of the host's client area.
        Me.Dock = DockStyle.Right

        ' Both tab sets are filled whatever the title is, so which set the user sees depends only
        ' on the title test below.
        DisplayStep1()
        DisplayStep2()
        DisplayStep3()
        DisplayStep4()
        tabTutorial.SelectedIndex = 0

        DisplayAca1()
        DisplayAca2()
        DisplayAca3()
        DisplayAca4()
        TabACAguide.SelectedIndex = 0

        Me.Text = BaseVm.SoftwareTitle & Vm.TutorialHeader
        ' Both tab sets stay on the form. The active one goes to Left 0 and is enabled, and the
        ' other is shifted to Left 350 and disabled.
        If BaseVm.SoftwareTitle.Contains("ACA") Then
            TabACAguide.Left = 0
            TabACAguide.Enabled = True
            tabTutorial.Left = 350
            tabTutorial.Enabled = False
        Else
            tabTutorial.Left = 0
            tabTutorial.Enabled = True
            TabACAguide.Left = 350
            TabACAguide.Enabled = False
        End If
        ' Runs after the layout, so the checkbox reflects the saved preference when the form first
        ' shows.
        CheckShowTutorial()
    End Sub

    Private Sub Label21_Click(eventSender As Object, eventArgs As EventArgs) Handles Label21.Click
        DesktopShell.Open(Vm.RegisterSite)
    End Sub

    Private Sub lblSupportLink_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportLink.Click
        SupportWebSite()
    End Sub
    Private Sub CheckShowTutorial()
        ' When CheckTutorial is false, the box is checked and styled bold red here directly.
        ' CheckStateChanged fires only on an actual change, so it would not restyle a box that was
        ' already checked.
        If Vm.CheckTutorial Then
            chkDoNotShow.CheckState = CheckState.Unchecked
        Else
            chkDoNotShow.CheckState = CheckState.Checked
            chkDoNotShow.Font = New Font(chkDoNotShow.Font, FontStyle.Bold)
            chkDoNotShow.ForeColor = Color.Red
        End If
    End Sub

    Private Sub DisplayStep1()
        Dim msg1 As String = "Select Payers & Recipients from the menu bar, then select Manage Payers & Recipients from the drop-down list."
        Dim msg2 As String = "Click Add New Payer."
        Dim msg3 As String = "Enter your payer/company information then click Save to save your payer information or Save & Add Another to enter a new Payer/Company."
        Dim msg4 As String = "Once you have created all your payers select which company for which you need to create "
        msg4 = msg4 + "recipients from the Payer/Company list."

        With msg1_1
            .Text = msg1
            ' InStr is 1-based and SelectionStart is 0-based, hence the -1. For example, "Payers &
            ' Recipients" is found at 8, giving start 7 and length 19. Each phrase must occur in
            ' the text, because InStr returns 0 when it is missing and the control rejects a start
            ' of -1.
            .SelectionStart = InStr(.Text, "Payers & Recipients") - 1
            .SelectionLength = Len("Payers & Recipients")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            ' InStr returns the first match, so the earlier search bolded the standalone "Payers &
            ' Recipients" and this search bolds the longer menu item separately.
            .SelectionStart = InStr(.Text, "Manage Payers & Recipients") - 1
            .SelectionLength = Len("Manage Payers & Recipients")
            .SelectionFont() = New Font(.Font, FontStyle.Bold)

            ' Collapsing the selection to the start leaves no text highlighted and puts the caret
            ' at the top.
            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg1_2
            .Text = msg2
            .SelectionStart = InStr(.Text, "Add New Payer") - 1
            .SelectionLength = Len("Add New Payer")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg1_3
            .Text = msg3
            ' The first "Save" in the text is the one after "click", which is bolded before the
            ' longer "Save & Add Another" that follows.
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = InStr(.Text, "Save & Add Another") - 1
            .SelectionLength = Len("Save & Add Another")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg1_4
            .Text = msg4
            ' The search phrase includes a trailing space, so the bold run is 14 characters and
            ' covers the space before "list".
            .SelectionStart = InStr(.Text, "Payer/Company ") - 1
            .SelectionLength = Len("Payer/Company ")
            .SelectionFont = New Font(.Font, FontStyle.Bold)


            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub

    Private Sub DisplayStep2()
        Dim msg1 As String = "To enter recipients manually, select a payer then click Add Recipients Manually."
        ' The sentence is built in two parts and joined before being assigned to msg2_2.
        Dim msg2 As String = "Enter your recipient information and click Save to save your recipient information or "
        msg2 = msg2 + "Save & Add Another to create another recipient for this payer."
        Dim msg3 As String = "Once you're finished adding all recipients, click Start Filing."

        With msg2_1
            .Text = msg1
            .SelectionStart = InStr(.Text, "Add Recipients Manually") - 1
            .SelectionLength = Len("Add Recipients Manually")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg2_2
            .Text = msg2
            ' Matches the first "Save", after "click", then bolds the following "Save & Add
            ' Another" in the same way as step one.
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = InStr(.Text, "Save & Add Another") - 1
            .SelectionLength = Len("Save & Add Another")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg2_3
            .Text = msg3
            ' "Start Filing" is bolded as the button name at the end of the sentence.
            .SelectionStart = InStr(.Text, "Start Filing") - 1
            .SelectionLength = Len("Start Filing")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

    End Sub

    Private Sub DisplayStep3()
        Dim msg1 As String = "Select Tax Forms from the menu bar, then select the form you are filing."
        Dim msg2 As String = "Select a Payer/Company from the drop-down menu to auto-populate the payer's information onto the form."
        ' Joined into one instruction for msg3_3, with its list heading bolded below.
        Dim msg3 As String = "Below the heading Recipients/Payees (forms not ready to file), click on the name of the recipient/payee for which "
        msg3 = msg3 + "you are creating a form. The recipient's information will auto-populate in the form."

        Dim msg4 As String = "Enter data into form and click Save."
        Dim msg5 As String = "Highlight a name of recipient/payee in Recipients/payees (forms ready to file) list and click New to create a new form for the same recipient or X to close the window."

        With msg3_1
            .Text = msg1
            .SelectionStart = InStr(.Text, "Tax Forms") - 1
            .SelectionLength = Len("Tax Forms")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg3_2
            .Text = msg2
            ' Bolds the first "Payer/Company", the drop-down named at the start of the sentence.
            .SelectionStart = InStr(.Text, "Payer/Company") - 1
            .SelectionLength = Len("Payer/Company")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg3_3
            .Text = msg3
            ' Phrase length includes the parentheses, so the whole list heading is bolded.
            .SelectionStart = InStr(.Text, "Recipients/Payees (forms not ready to file)") - 1
            .SelectionLength = Len("Recipients/Payees (forms not ready to file)")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg3_4
            .Text = msg4
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With msg3_5
            .Text = msg5
            ' The search phrase is spelled exactly as in msg5, lowercase "payees" included, so the
            ' match lands on the ready-to-file list name.
            .SelectionStart = InStr(.Text, "Recipients/payees (forms ready to file)") - 1
            .SelectionLength = Len("Recipients/payees (forms ready to file)")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            ' The first "New" is the button after "click", not the later lowercase "new form".
            .SelectionStart = InStr(.Text, "New") - 1
            .SelectionLength = Len("New")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            ' The only "X" in msg5 is the close button near the end, so that single character is
            ' bolded.
            .SelectionStart = InStr(.Text, "X") - 1
            .SelectionLength = Len("X")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With


    End Sub

End Class
