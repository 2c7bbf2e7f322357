' Controls typing behaviour for the date and account fields of a 1099-B entry control, and decides
' whether the current form may be deleted. KeyDown records the pressed key so that KeyUp can skip
' Backspace while it auto-inserts date slashes, and Click or Enter clears a "MM/DD/YYYY"
' placeholder. CanDelete checks the form's state in a fixed order: corrected, then printed, then
' e-filed, then regular. Whenever deletion is refused, it clears the void checkbox and sets the
' parent list's IsDeleted to False.
Imports LanraNix.Utilities.StringUtil
Imports LanraNix.Utilities.MyMsg
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Adds a slash after the second and fourth digits. For example, typing "12" gives "12/", and
    ''' "12/31" gives "12/31/", with the caret moved to the end. This step is skipped after
    ''' Backspace, so a slash the user deletes is not re-added straight away.
    ''' </summary>
    Private Sub txtDateAcquired_KeyUp(sender As Object, e As KeyEventArgs) Handles txtDateAcquired.KeyUp
        If _changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text) Then

        Else
            sender.ForeColor = Color.Black
            ' Existing slashes are stripped before counting. The trailing test parses as (last
            ' character = "/") = False, so no second slash is added.
            If (Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4) _
                    AndAlso sender.text.Substring(sender.text.Length - 1) = "/" = False Then
                sender.Text = sender.Text + "/"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Stores the key for the KeyUp handler, which runs after the text has already changed.
    ''' </summary>
    Private Sub txtDateAcquired_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDateAcquired.KeyDown
        _changeCode = e.KeyCode

    End Sub


    ''' <summary>
    ''' Clearing the placeholder on click as well as on focus covers a click into a field that
    ''' already has focus.
    ''' </summary>
    Private Sub txtDateAcquired_Click(sender As Object, e As EventArgs) Handles txtDateAcquired.Click
        If sender.text = "MM/DD/YYYY" Then
            sender.text = ""
            sender.ForeColor = Color.Black
        Else
            txtDateAcquired.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Trims surrounding whitespace when focus leaves the field; an empty value is left as it is.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave

        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If

    End Sub

    Private Sub txtDateAcquired_Enter(sender As Object, e As EventArgs) Handles txtDateAcquired.Enter
        If sender.text = "MM/DD/YYYY" Then
            sender.text = ""
            sender.ForeColor = Color.Black
        Else
            txtDateAcquired.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtDateSold_Enter(sender As Object, e As EventArgs) Handles txtDateSold.Enter
        If sender.text = "MM/DD/YYYY" Then
            sender.text = ""
            sender.ForeColor = Color.Black
        Else
            txtDateSold.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the form is deleted. Every refusal path unchecks chkIsVoid and resets
    ''' the parent's IsDeleted flag.
    ''' </summary>
    Public Function CanDelete() As Boolean
        Dim parentFrm As DataList
        parentFrm = TryCast(ParentForm, DataList)
        Dim returnValue As Boolean = True
        ' A form already marked as corrected is refused outright, before its printed or e-filed
        ' status is checked.
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(parentFrm.SelectedIrsForm))
            chkIsVoid.CheckState = False
            returnValue = False
            parentFrm.IsDeleted = False
        End If
        If returnValue Then
            ' The view model reports printed status as a string, so the comparison is against the
            ' text "True".
            If Vm.IsPrinted1099B(EnumUtil.GetEnumDescription(parentFrm.SelectedIrsForm)) = "True" Then
                RetVar = XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(parentFrm.SelectedIrsForm),
                           MyMsg.FlagType.vbCancel + MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.Button3, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                Select Case RetVar
                    ' A No result deletes the form and marks the parent list as deleted.
                    Case MsgBoxResult.No
                        returnValue = True
                        Delete()
                        parentFrm.IsDeleted = True
                    ' A Yes result turns the form into a correction instead: it sets the corrected
                    ' flag, resets the tax data, and shows a modal message.
                    Case MsgBoxResult.Yes
                        chkIsVoid.CheckState = False
                        returnValue = False
                        parentFrm.IsDeleted = False
                        chkIsCorrected.Checked = True
                        ResetTaxDataForCorrection()
                        Dim corrMsg As New CorrectMessage
                        corrMsg.ShowDialog(Me)
                    Case Else
                        chkIsVoid.CheckState = False
                        returnValue = False
                        parentFrm.IsDeleted = False
                End Select
            Else
                ' An e-filed form that was never printed cannot be deleted and gets no choice.
                If Vm.IsEfiled1099B(EnumUtil.GetEnumDescription(parentFrm.SelectedIrsForm)) = "True" Then
                    MsgBox(BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(parentFrm.SelectedIrsForm))
                    chkIsVoid.CheckState = False
                    returnValue = False
                    parentFrm.IsDeleted = False
                Else
                    RetVar = XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(parentFrm.SelectedIrsForm),
                           MyMsg.FlagType.vbCancel + MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.Button2, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                    ' On this path a No result calls Delete and returns True, but it does not set
                    ' parentFrm.IsDeleted.
                    Select Case RetVar
                        Case MsgBoxResult.No
                            returnValue = True
                            Delete()
                        Case Else
                            chkIsVoid.CheckState = False
                            returnValue = False
                            parentFrm.IsDeleted = False
                    End Select
                End If
            End If
        End If
        Return returnValue
    End Function

    Private Sub txtAmtCost_TextChanged(sender As Object, e As EventArgs) Handles txtAmtCost.TextChanged

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCorrected.CheckedChanged

    End Sub

    Private Sub txtStateIdNo2_TextChanged(sender As Object, e As EventArgs) Handles txtStateIdNo2.TextChanged

    End Sub

    Private Sub txtStateIdNo1_TextChanged(sender As Object, e As EventArgs) Handles txtStateIdNo1.TextChanged

    End Sub

    Private Sub txtDateAcquired_TextChanged(sender As Object, e As EventArgs) Handles txtDateAcquired.TextChanged

    End Sub

    Private Sub cbb8949_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbb8949.SelectedIndexChanged

    End Sub

    Private Sub txtState1_TextChanged(sender As Object, e As EventArgs) Handles txtState1.TextChanged

    End Sub

    Private Sub txtState1_Layout(sender As Object, e As LayoutEventArgs) Handles txtState1.Layout

    End Sub

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub
End Class
