' Fills the tutorial form's rich-text instruction boxes with step-by-step text and bolds the menu
' and button names inside each sentence. It also sends clicks on the help and video labels to web
' pages. Each Display routine sets a box's Text, finds each phrase with InStr, selects it and
' applies a bold copy of the box's font, then collapses the selection back to the start. The link
' labels call SupportWebSite, HowToUse or HowToCreateForm, which pick an address from Vm and pass
' it to DesktopShell.Open. Click handlers on the boxes return the caret to the start, and both
' tab-change handlers hide cmdNext on the page at index 4.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.View.Support

Partial Friend Class TutorialOnScreen
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' These boxes hold one printing instruction each and are filled by DisplayStep4. They are
	''' declared WithEvents so that the Click handlers below can bind to them through Handles
	''' clauses.
	''' </summary>
	Public WithEvents msgPrint_1 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_2 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_4 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_5 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_6 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_7 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_8 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_9 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_3 As System.Windows.Forms.RichTextBox
	Public WithEvents msgPrint_10 As System.Windows.Forms.RichTextBox
	''' <summary>
	''' These boxes hold the ACA guide instructions, grouped by step number, and are filled by
	''' DisplayAca1, DisplayAca2 and DisplayAca3.
	''' </summary>
	Public WithEvents msgACA1_1 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA1_2 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA1_3 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA1_4 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA2_1 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA2_2 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA2_3 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA3_1 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA3_2 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA3_3 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA3_4 As System.Windows.Forms.RichTextBox
	Public WithEvents msgACA3_5 As System.Windows.Forms.RichTextBox

#Region "Control Events"


	''' <summary>
	''' This procedure shows the printing instructions for 1099
	''' </summary>
	''' <remarks></remarks>
	Private Sub DisplayStep4()

		' InStr is 1-based and SelectionStart is 0-based, hence the -1. "Select " is 7 characters,
		' so InStr returns 8 for "Print Forms", and the bold run starts at index 7 and covers 11
		' characters. Text must be assigned before any formatting, because replacing Text drops
		' earlier runs. Each phrase must occur in the text; otherwise InStr gives 0 and
		' SelectionStart would be set to -1.
		With Me.msgPrint_1
			.Text = "Select Print Forms from the menu bar and Print Tax Forms from the drop-down list to open the print screen."
			.SelectionStart = InStr(.Text, "Print Forms") - 1
			.SelectionLength = Len("Print Forms")
			' The new Font keeps the family and size of the box's own font and changes only the
			' style. SelectionFont applies it to the selected range only, so the rest of the
			' sentence keeps the plain font.
			.SelectionFont = New Font(.Font, FontStyle.Bold)
			' The phrase includes its trailing space, so that space is also part of the bold run.
			.SelectionStart = InStr(.Text, "Print Tax Forms ") - 1
			.SelectionLength = Len("Print Tax Forms ")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
			' Collapsing the selection to the start leaves no text highlighted and puts the caret
			' at the beginning of the box.
			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgPrint_2
			.Text = "Select the payer/company for which you want to print forms from the Payer/Company drop-down."
			.SelectionStart = InStr(.Text, "Payer/Company") - 1
			.SelectionLength = Len("Payer/Company")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
		End With
		' This is the same reset as in the other blocks, written after the With block instead of
		' inside it.
		Me.msgPrint_2.SelectionStart = 0
		Me.msgPrint_2.SelectionLength = 0


		With Me.msgPrint_3
			.Text = "Select the tax form you want to print from the Tax Form drop-down on the right."
			.SelectionStart = InStr(.Text, "Tax Form") - 1
			.SelectionLength = Len("Tax Form")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
		End With
		Me.msgPrint_3.SelectionStart = 0
		Me.msgPrint_3.SelectionLength = 0

		With Me.msgPrint_7
			.Text = "Make adjustments for margins of pre-printed forms, if necessary, and click Set Alignment to save the alignment setting for that form."
			.SelectionStart = InStr(.Text, "Set Alignment") - 1
			.SelectionLength = Len("Set Alignment")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgPrint_8
			.Text = "Select the recipients/payees from the Recipients/Payees without Forms Printed window, or you can click Select All to choose the entire recipient/payee list."
			.SelectionStart = InStr(.Text, "Recipients/Payees without Forms Printed") - 1
			.SelectionLength = Len("Recipients/Payees without Forms Printed")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgPrint_9
			.Text = "Click Print to print the form (with new alignments) or View to preview on screen."
			' InStr returns the first match only. Here each button name occurs once with its
			' capital letter, so "View" is found and bolded, and "Print" is found at "Click Print"
			' before the lowercase "print".
			.SelectionStart = InStr(.Text, "View") - 1
			.SelectionLength = Len("View")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
			.SelectionStart = InStr(.Text, "Print") - 1
			.SelectionLength = Len("Print")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgPrint_10
			.Text = "Note: W-3 and 1096 forms can only be printed after all recipients of the related tax form have been printed, for the selected payer."
			.SelectionStart = InStr(.Text, "W-3") - 1
			.SelectionLength = Len("W-3")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
			' SelectionColor acts on the same selection as the font, so "W-3" and "1096" become
			' both bold and red while the rest of the note keeps its default colour.
			.SelectionColor = System.Drawing.Color.Red
			.SelectionStart = InStr(.Text, "1096") - 1
			.SelectionLength = Len("1096")
			.SelectionFont = New Font(.Font, FontStyle.Bold)
			.SelectionColor = System.Drawing.Color.Red
			.SelectionStart = 0
			.SelectionLength = 0
		End With

	End Sub

	''' <summary>
	''' The employee/recipient label opens the page that explains how to create a form.
	''' HowToCreateForm chooses between the two pages.
	''' </summary>
	Private Sub lblEmployee_Click(eventSender As Object, eventArgs As EventArgs) Handles lblEmployee.Click
		HowToCreateForm()
	End Sub


	''' <summary>
	''' All four numbered support labels share one action, so the support address is taken from one
	''' place.
	''' </summary>
	Private Sub lblSupportStep1_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportStep1.Click
		SupportWebSite()
	End Sub

	Private Sub lblSupportStep2_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportStep2.Click
		SupportWebSite()
	End Sub

	Private Sub lblSupportStep3_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportStep3.Click
		SupportWebSite()
	End Sub

	Private Sub lblSupportStep4_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSupportStep4.Click
		SupportWebSite()
	End Sub

	Private Sub lblVideo_Click(eventSender As Object, eventArgs As EventArgs) Handles lblVideo.Click
		HowToUse()
	End Sub

	''' <summary>
	''' Every instruction box handles Click the same way: it moves the caret back to index 0. The
	''' same pattern repeats for each msg and msgPrint box down to msgPrint_9.
	''' </summary>
	Private Sub msg1_1_Click(eventSender As Object, eventArgs As EventArgs) Handles msg1_1.Click
		msg1_1.SelectionStart = 0
	End Sub

	Private Sub msg1_2_Click(eventSender As Object, eventArgs As EventArgs) Handles msg1_2.Click
		msg1_2.SelectionStart = 0
	End Sub

	Private Sub msg1_3_Click(eventSender As Object, eventArgs As EventArgs) Handles msg1_3.Click
		msg1_3.SelectionStart = 0
	End Sub

	Private Sub msg1_4_Click(eventSender As Object, eventArgs As EventArgs) Handles msg1_4.Click
		msg1_4.SelectionStart = 0
	End Sub

	Private Sub msg2_1_Click(eventSender As Object, eventArgs As EventArgs) Handles msg2_1.Click
		msg2_1.SelectionStart = 0
	End Sub

	Private Sub msg2_2_Click(eventSender As Object, eventArgs As EventArgs) Handles msg2_2.Click
		msg2_2.SelectionStart = 0
	End Sub

	Private Sub msg2_3_Click(eventSender As Object, eventArgs As EventArgs) Handles msg2_3.Click
		msg2_3.SelectionStart = 0
	End Sub

	Private Sub msg3_1_Click(eventSender As Object, eventArgs As EventArgs) Handles msg3_1.Click
		msg3_1.SelectionStart = 0
	End Sub

	Private Sub msg3_2_Click(eventSender As Object, eventArgs As EventArgs) Handles msg3_2.Click
		msg3_2.SelectionStart = 0
	End Sub

	Private Sub msg3_3_Click(eventSender As Object, eventArgs As EventArgs) Handles msg3_3.Click
		msg3_3.SelectionStart = 0
    End Sub

    Private Sub msg3_4_Click(eventSender As Object, eventArgs As EventArgs) Handles msg3_4.Click
        msg3_4.SelectionStart = 0
    End Sub

    Private Sub msg3_5_Click(eventSender As Object, eventArgs As EventArgs) Handles msg3_5.Click
        msg3_5.SelectionStart = 0
    End Sub


    ''' <summary>
    ''' This matches the msg handlers above, applied to the printing-step boxes.
    ''' </summary>
    Private Sub msgPrint_1_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_1.Click
		msgPrint_1.SelectionStart = 0
	End Sub

	Private Sub msgPrint_10_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_10.Click
		msgPrint_10.SelectionStart = 0
	End Sub

	Private Sub msgPrint_2_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_2.Click
		msgPrint_2.SelectionStart = 0
	End Sub

	Private Sub msgPrint_3_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_3.Click
		msgPrint_3.SelectionStart = 0
	End Sub

	Private Sub msgPrint_4_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_4.Click
		msgPrint_4.SelectionStart = 0
	End Sub

	Private Sub msgPrint_5_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_5.Click
		msgPrint_5.SelectionStart = 0
	End Sub

	Private Sub msgPrint_6_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_6.Click
		msgPrint_6.SelectionStart = 0
	End Sub

	Private Sub msgPrint_7_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_7.Click
		msgPrint_7.SelectionStart = 0
	End Sub

	Private Sub msgPrint_8_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_8.Click
		msgPrint_8.SelectionStart = 0
	End Sub

	Private Sub msgPrint_9_Click(eventSender As Object, eventArgs As EventArgs) Handles msgPrint_9.Click
		msgPrint_9.SelectionStart = 0
	End Sub

	Private Sub tabTutorial_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles tabTutorial.SelectedIndexChanged
		' SelectedIndex is zero-based, so 4 is the fifth page. cmdNext is hidden only there and
		' shown on every other page.
		If tabTutorial.SelectedIndex = 4 Then
			cmdNext.Visible = False
		Else
			cmdNext.Visible = True
		End If
	End Sub
	''' <summary>
	''' Setting SelectedTab raises SelectedIndexChanged whenever the page changes, so cmdNext
	''' visibility updates through the handler above. TabPages(index) throws if index is outside 0
	''' to TabCount - 1.
	''' </summary>
	Public Sub TabSelection(index As Integer)
		tabTutorial.SelectedTab = tabTutorial.TabPages(index)
	End Sub

	Private Sub frmTutorial_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		If Me.InvokeRequired Then

		Else
		End If

	End Sub

#End Region

#Region "Private Methods"


	''' <summary>
	''' All nine support-label click handlers in this file route here, so the destination depends
	''' only on Vm.SupportSite.
	''' </summary>
	Private Sub SupportWebSite()
		' DesktopShell.Open hands the address to the desktop's handler, so a web address opens in
		' the default browser. Any exception from it reaches the click
		' handler that called this.
		DesktopShell.Open(Vm.SupportSite)
	End Sub


	Private Sub HowToUse()
		Dim site As String
		' SoftwareTitle is read as a shared member of BaseVm, not from an instance.
		' String.Contains is case-sensitive, so a title containing "ACA" selects HowToUseAca, and
		' a title with only "aca" falls through to HowToUseSoftware.
		If LanraNix.TaxSoftware.ViewModel.BaseVm.SoftwareTitle.Contains("ACA") Then
			site = Vm.HowToUseAca
		Else
			site = Vm.HowToUseSoftware
		End If

		DesktopShell.Open(site)
	End Sub

	Private Sub HowToCreateForm()
		Dim site As String
		' The same title test as in HowToUse is used here: an ACA title opens the
		' employee-creation page, and any other title opens the recipient-creation page.
		If LanraNix.TaxSoftware.ViewModel.BaseVm.SoftwareTitle.Contains("ACA") Then
			site = Vm.CreateEmployee
		Else
			site = Vm.CreateRecipient
		End If

		DesktopShell.Open(site)
	End Sub

	Private Sub lblVideo_MouseHover(sender As Object, e As EventArgs) Handles lblVideo.MouseHover
		' Cursor here is the form's own property, not the label's. The hand cursor therefore
		' applies to the form, and MouseLeave below must restore it.
		Cursor = Cursors.Hand
	End Sub

	Private Sub lblVideo_MouseLeave(sender As Object, e As EventArgs) Handles lblVideo.MouseLeave
		Cursor = Cursors.Default
	End Sub

	''' <summary>
	''' The ACA guide's labels mirror the tutorial labels and call the same three routines.
	''' </summary>
	Private Sub lbSupportACAstep4_Click(sender As Object, e As EventArgs) Handles lbSupportACAstep4.Click
		SupportWebSite()
	End Sub

	Private Sub lbVideoACA_Click(sender As Object, e As EventArgs) Handles lbVideoACA.Click
		HowToUse()
	End Sub

	Private Sub lbSupportACA_Click(sender As Object, e As EventArgs) Handles lbSupportACA.Click
		SupportWebSite()
	End Sub

	Private Sub lbSupportACAstep1_Click(sender As Object, e As EventArgs) Handles lbSupportACAstep1.Click
		SupportWebSite()
	End Sub

	Private Sub lbSupportACAstep2_Click(sender As Object, e As EventArgs) Handles lbSupportACAstep2.Click
		SupportWebSite()
	End Sub

	Private Sub lbSupportACAstep3_Click(sender As Object, e As EventArgs) Handles lbSupportACAstep3.Click
		SupportWebSite()
	End Sub

	Private Sub lbEmployeeACA_Click(sender As Object, e As EventArgs) Handles lbEmployeeACA.Click
		HowToCreateForm()
	End Sub

	''' <summary>
	''' This procedure displays the step1 messages
	''' </summary>
	Private Sub DisplayAca1()

        ' The messages are built as locals first, and each one is then written into its box in the
        ' With blocks below.
        Dim msg1 As String = "Select Companies & Employees from the menu bar, then select Manage Companies & Employees from the drop-down list."

        Dim msg2 As String = "Click Add New Company."

        Dim msg3 As String = "Enter your company information then click Save to save your company information or Save & Add Another to enter a new Company."

        ' The first part ends with a space so the two concatenated parts join as "create
        ' employees".
        Dim msg4 As String = "Once you have created all your companies, select which company for which you need to create "
        msg4 &= "employees from the Company list."


        With Me.msgACA1_1
            .Text = msg1

            ' Two overlapping phrases are bolded one after the other. The first InStr finds
            ' "Companies & Employees" at index 7, and the second finds "Manage Companies &
            ' Employees" later in the sentence, so both menu names end up bold.
            .SelectionStart = InStr(.Text, "Companies & Employees") - 1
            .SelectionLength = Len("Companies & Employees")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = InStr(.Text, "Manage Companies & Employees") - 1
            .SelectionLength = Len("Manage Companies & Employees")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With Me.msgACA1_2
            .Text = msg2

            .SelectionStart = InStr(.Text, "Add New Company") - 1
            .SelectionLength = Len("Add New Company")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With

        With Me.msgACA1_3
            .Text = msg3

            ' The first "Save" is the one after "click". The "Save" inside "Save & Add Another" is
            ' bolded by the next run, which covers the whole button name.
            .SelectionStart = InStr(.Text, "Save") - 1
            .SelectionLength = Len("Save")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = InStr(.Text, "Save & Add Another") - 1
            .SelectionLength = Len("Save & Add Another")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With


        With Me.msgACA1_4
            .Text = msg4

            ' The trailing space is part of the search phrase, so the match must be "Company"
            ' followed by a space, and that space is bolded as well.
            .SelectionStart = InStr(.Text, "Company ") - 1
            .SelectionLength = Len("Company ")
            .SelectionFont = New Font(.Font, FontStyle.Bold)

            .SelectionStart = 0
            .SelectionLength = 0
        End With


    End Sub

	''' <summary>
	''' This procedure displays the step2 messages
	''' </summary>
	Private Sub DisplayAca2()

		' DisplayAca2 follows the same set-text, bold and collapse pattern for the employee-entry
		' step.
		Dim msg1 As String = "To enter employees manually, select an employer then click Add Employees Manually."

        ' The first part ends with "or " so that the concatenated sentence reads "or Save & Add
        ' Another".
        Dim msg2 As String = "Enter your employee information and click Save to save your employee information or "
        msg2 &= "Save & Add Another to create another employee for this company."

		Dim msg3 As String = "Once you're finished adding all employees, click Start Filing."

		With Me.msgACA2_1
			.Text = msg1

			.SelectionStart = InStr(.Text, "Add Employees Manually") - 1
			.SelectionLength = Len("Add Employees Manually")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA2_2
			.Text = msg2

			' As in DisplayAca1, the first "Save" button name is bolded, and then the full "Save &
			' Add Another" phrase is bolded.
			.SelectionStart = InStr(.Text, "Save") - 1
			.SelectionLength = Len("Save")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = InStr(.Text, "Save & Add Another") - 1
			.SelectionLength = Len("Save & Add Another")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA2_3
			.Text = msg3

			.SelectionStart = InStr(.Text, "Start Filing") - 1
			.SelectionLength = Len("Start Filing")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

	End Sub

	''' <summary>
	''' This procedure displays the step3 messages
	''' </summary>
	Private Sub DisplayAca3()

        ' msg3 is declared before msg1 and msg2, but the number in the variable name, not the
        ' order of declaration, decides which box it goes to: it is written into msgACA3_3.
        Dim msg3 As String = "Below the heading Employees (forms not ready to file), click on the name of the employee for which "
        msg3 &= "you are creating a form. The employee's information will auto-populate in the form."

        Dim msg1 As String = "Select Forms from the menu bar, then select the form you are filing."

		Dim msg2 As String = "Select a Company from the drop-down menu to auto-populate the company's information onto the form."

        Dim msg4 As String = "Enter data into form and click Save."


		Dim msg5 As String = "Click New to create a new form or X to close the window."

		With Me.msgACA3_1
			.Text = msg1

			' InStr finds "Forms" first in "Select Forms", so only that menu name is bolded.
			.SelectionStart = InStr(.Text, "Forms") - 1
			.SelectionLength = Len("Forms")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA3_2
			.Text = msg2

			.SelectionStart = InStr(.Text, "Company") - 1
			.SelectionLength = Len("Company")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA3_3
			.Text = msg3

			' The bolded phrase is the full heading, parentheses included. It must match the text
			' exactly for InStr to find it.
			.SelectionStart = InStr(.Text, "Employees (forms not ready to file)") - 1
			.SelectionLength = Len("Employees (forms not ready to file)")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA3_4
			.Text = msg4

			.SelectionStart = InStr(.Text, "Save") - 1
			.SelectionLength = Len("Save")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA3_5
			.Text = msg5

			.SelectionStart = InStr(.Text, "New") - 1
			.SelectionLength = Len("New")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			' Only the first "X" in the sentence is bolded, and the sentence contains a single
			' capital X.
			.SelectionStart = InStr(.Text, "X") - 1
			.SelectionLength = Len("X")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

	End Sub

	''' <summary>
	''' This procedure displays the step4 messages
	''' </summary>
	Private Sub DisplayAca4()

		Dim msg1 As String = "Select Print Forms from the menu bar."

		Dim msg2 As String = "Select the company for which you want to print forms from the Company drop-down."

		Dim msg3 As String = "Select the form you want to print from the Forms drop-down."

		' The line continuation joins the two literals into one message, and the space before the
		' closing quote keeps "save" and "the" apart.
		Dim msg4 As String = "Make adjustments for margins of pre-printed forms, if necessary, and click Save to save " & _
							"the alignment setting for that form."

        ' The break falls between "Select" and "All", so the joined text reads "click Select All".
        Dim msg5 As String = "Select the employees from the Employees available to print window, or you can click Select " & _
                            "All to choose the entire employee list."

		Dim msg6 As String = "Click Print to print the form (with new alignments) or View to preview on screen."

		Dim msg7 As String = "Note: 1094 forms can only be printed after all employees of the related tax form have been " & _
							 "printed, for the selected company."

		With Me.msgACA4_1
			.Text = msg1

			.SelectionStart = InStr(.Text, "Print Forms") - 1
			.SelectionLength = Len("Print Forms")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA4_2
			.Text = msg2

			.SelectionStart = InStr(.Text, "Company") - 1
			.SelectionLength = Len("Company")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA4_3
			.Text = msg3

			.SelectionStart = InStr(.Text, "Forms") - 1
			.SelectionLength = Len("Forms")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		' The alignment message msg4 is written into msgACA4_5, and each later message goes into
		' the box one number higher: msg5 into msgACA4_6, msg6 into msgACA4_7, and msg7 into
		' msgACA4_Note.
		With Me.msgACA4_5
			.Text = msg4

			.SelectionStart = InStr(.Text, "Save") - 1
			.SelectionLength = Len("Save")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA4_6
			.Text = msg5

			.SelectionStart = InStr(.Text, "Employees available to print") - 1
			.SelectionLength = Len("Employees available to print")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With


		With Me.msgACA4_7
			.Text = msg6

			' View is bolded before Print, as in msgPrint_9. Each run is set by its own InStr, so
			' the order does not change the result.
			.SelectionStart = InStr(.Text, "View") - 1
			.SelectionLength = Len("View")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = InStr(.Text, "Print") - 1
			.SelectionLength = Len("Print")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

		With Me.msgACA4_Note
			.Text = msg7

			' Unlike the printing-step note, this note bolds the "Note:" label and the form number
			' but sets no colour.
			.SelectionStart = InStr(.Text, "Note:") - 1
			.SelectionLength = Len("Note:")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = InStr(.Text, "1094") - 1
			.SelectionLength = Len("1094")
			.SelectionFont = New Font(.Font, FontStyle.Bold)

			.SelectionStart = 0
			.SelectionLength = 0
		End With

	End Sub
#End Region

    Private Sub TabACAguide_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabACAguide.SelectedIndexChanged
        Static index As Integer = TabACAguide.SelectedIndex

        ' This applies the same rule as the tutorial tab control. Both tab controls drive the same
        ' cmdNext button, and it is hidden on page index 4.
        If TabACAguide.SelectedIndex = 4 Then
            cmdNext.Visible = False
        Else
            cmdNext.Visible = True
        End If

        index = TabACAguide.SelectedIndex

    End Sub
End Class
