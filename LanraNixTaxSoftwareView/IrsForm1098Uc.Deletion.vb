' Handles input behaviour and the void/delete flow for a 1098 form user control. Two date text
' boxes clear their "MM/DD/YYYY" text on click and get slashes inserted as digits are typed. The
' last key pressed is stored in _changeCode on KeyDown, which lets Backspace skip the slash
' insertion. Checking the void box calls CanDelete, which reads the parent DataList's selected
' form and Vm's printed and e-filed checks to refuse, switch to correction, or delete. Correction
' mode resets tax data and shows a CorrectMessage dialog, while leaving it reloads data when a
' transaction id exists.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports System
Imports System.Windows.Forms

Partial Public Class IrsForm1098Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs on every text change. It exits when the last key was Backspace or the box is empty, so
    ''' deleting never adds a slash back. Example: typing "12" leaves two digits once slashes are
    ''' stripped, giving "12/", and "12/31" leaves four, giving "12/31/". Appending raises this
    ''' event again, but the trailing-slash check then stops a second append.
    ''' </summary>
    Private Sub dtpOrigination_KeyUp(sender As Object, e As EventArgs) Handles dtpOrigination.TextChanged
        If (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            Exit Sub
        End If
        dtpOrigination.ForeColor = System.Drawing.Color.Black
        If Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4 Then
            If (sender.text.Substring((sender.text.Length - 1)) = "/") = False Then
                sender.Text += "/"
                sender.SelectionStart = (Len(sender.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the key before TextChanged fires so that handler can tell Backspace from other
    ''' input.
    ''' </summary>
    Private Sub dtpOrigination_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpOrigination.KeyDown
        _changeCode = e.KeyCode
    End Sub

    Private Sub dtpOrigination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOrigination.Click
        ' Clears the "MM/DD/YYYY" text on click; in both cases the text is shown in black.
        If dtpOrigination.Text = "MM/DD/YYYY" Then
            dtpOrigination.Text = ""
            dtpOrigination.ForeColor = System.Drawing.Color.Black
        Else
            dtpOrigination.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If (chkIsVoid.Checked) Then
            ' CanDelete already unchecks the void box on every path that returns False, so this
            ' repeats that state.
            If (Not CanDelete()) Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same slash insertion as the origination date box, applied to the acquisition date.
    ''' </summary>
    Private Sub dtpAcquisition_KeyUp(sender As Object, e As EventArgs) Handles dtpAcquisition.TextChanged
        If (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            Exit Sub
        End If
        dtpAcquisition.ForeColor = System.Drawing.Color.Black
        If Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4 Then
            If (sender.text.Substring((sender.text.Length - 1)) = "/") = False Then
                sender.Text += "/"
                sender.SelectionStart = (Len(sender.Text))
            End If
        End If
    End Sub

    Private Sub dtpAcquisition_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpAcquisition.KeyDown
        _changeCode = e.KeyCode
    End Sub

    Private Sub dtpAcquisition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpAcquisition.Click
        If dtpAcquisition.Text = "MM/DD/YYYY" Then
            dtpAcquisition.Text = ""
            dtpAcquisition.ForeColor = System.Drawing.Color.Black
        Else
            dtpAcquisition.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves, removes commas, caps input at 16 characters and reformats the amount
    ''' through ValidationList.FormatNumber.
    ''' </summary>
    Private Sub AmtBox2_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtbox As TextBox
        txtbox = CType(sender, TextBox)
        Dim strip As String = txtbox.Text
        txtbox.MaxLength = 16
        strip = Replace(strip, ",", String.Empty)
        txtbox.Text = ValidationList.FormatNumber(strip, True)
    End Sub

    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If (chkIsCorrected.Checked) Then
            ResetTaxDataForCorrection()
            Dim correctMsg As New CorrectMessage()
            correctMsg.ShowDialog(Me)
        ElseIf (Not String.IsNullOrEmpty(Vm.TransId)) Then
            FillTaxData()
            chkIsCorrected.Checked = False
        Else
            chkIsCorrected.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the user chooses Delete Form, which maps to the No result and calls
    ''' Delete. Every refusal path unchecks the void box and clears irsList.IsDeleted. A corrected
    ''' form is refused at once; a printed form offers correction, deletion or cancel; an e-filed
    ''' form is refused; any other form asks for confirmation before deleting.
    ''' </summary>
    Public Function CanDelete() As Boolean
        Dim irsList = TryCast(Me.ParentForm, DataList)
        Dim result = True
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, vbCritical, EnumUtil.GetEnumDescription(irsList.SelectedIrsForm))
            chkIsVoid.CheckState = CheckState.Unchecked
            result = False
            irsList.IsDeleted = False
        End If
        If result Then
            ' The printed and e-filed checks return strings, so they are compared with "True" as
            ' text.
            If (Vm.IsPrinted1098(EnumUtil.GetEnumDescription(irsList.SelectedIrsForm)) = "True") Then
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(irsList.SelectedIrsForm), MyMsg.FlagType.vbYesNoCancel, MyMsg.DefaultButton.Button3, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                If StringUtil.RetVar = MsgBoxResult.No Then
                    result = True
                    Delete()
                    irsList.IsDeleted = True
                ElseIf StringUtil.RetVar = MsgBoxResult.Yes Then
                    chkIsVoid.CheckState = CheckState.Unchecked
                    result = False
                    irsList.IsDeleted = False
                    ' Choosing Correct Form puts the control into correction mode, the same as
                    ' clicking the corrected box.
                    chkIsCorrected.Checked = True
                    ResetTaxDataForCorrection()
                    Dim correctMsg As New CorrectMessage()
                    correctMsg.ShowDialog(Me)
                Else
                    chkIsVoid.CheckState = CheckState.Unchecked
                    result = False
                    irsList.IsDeleted = False
                End If
            ElseIf (Vm.IsEfiled1098(EnumUtil.GetEnumDescription(irsList.SelectedIrsForm)) = "True") Then
                MsgBox(BaseIrsFormVm.VoidEfiledForm, vbCritical, EnumUtil.GetEnumDescription(irsList.SelectedIrsForm))
                chkIsVoid.CheckState = CheckState.Unchecked
                result = False
                irsList.IsDeleted = False
            Else
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(irsList.SelectedIrsForm), MyMsg.FlagType.vbYesNoCancel, MyMsg.DefaultButton.Button2, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                If StringUtil.RetVar = MsgBoxResult.No Then
                    result = True
                    Delete()
                Else
                    chkIsVoid.CheckState = CheckState.Unchecked
                    result = False
                    irsList.IsDeleted = False
                End If

            End If
        End If
        Return result

    End Function

    ''' <summary>
    ''' Trims leading and trailing spaces from the account number when focus leaves.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNumber.Leave
        If (Not String.IsNullOrEmpty(txtAccountNumber.Text)) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If
    End Sub

    Private Sub txtAccountNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNumber.TextChanged

    End Sub
End Class
