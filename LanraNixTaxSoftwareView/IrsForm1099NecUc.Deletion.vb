' Handles deleting a 1099-NEC entry from this user control, plus trimming the account number and
' enabling the state-filing boxes. CanDelete reads the form type from the parent DataList and
' routes it: corrected or e-filed forms are refused, printed forms offer correction or deletion,
' and other forms ask for confirmation. It reports the outcome through its return value and, on
' most paths, through the DataList's IsDeleted flag. Each refusal unchecks chkIsVoid again.
Imports LanraNix.TaxSoftware.ViewModel
Imports System.Windows.Forms
Imports LanraNix.Utilities
Partial Public Class IrsForm1099NecUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Trims surrounding whitespace when focus leaves the box; empty text is left as is.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As System.EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If
    End Sub

    ''' <summary>
    ''' A corrected form clears and disables both state-filing boxes. Otherwise each box is enabled
    ''' only when the validator accepts its upper-cased state code, and its checked state is kept.
    ''' </summary>
    Private Sub EnabledStateDirect()
        If chkIsCorrected.CheckState = CheckState.Checked Then
            chkStateFiling1.CheckState = CheckState.Unchecked
            chkStateFiling2.CheckState = CheckState.Unchecked
            chkStateFiling1.Enabled = False
            chkStateFiling2.Enabled = False
        Else
            Dim oFilerAndRecipientValidator = New FilerAndRecipientValidator()
            If oFilerAndRecipientValidator.StateFilingDirectNEC(UCase(txtStateCode1.Text)) Then
                chkStateFiling1.Enabled = True
            Else
                chkStateFiling1.Enabled = False
            End If
            If oFilerAndRecipientValidator.StateFilingDirectNEC(UCase(txtStateCode2.Text)) Then
                chkStateFiling2.Enabled = True
            Else
                chkStateFiling2.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns True only on the two paths that call Delete; every other path returns False.
    ''' </summary>
    Public Function CanDelete() As Boolean
        Dim dataList As DataList = TryCast(ParentForm, DataList)
        Dim retVal As Boolean = True
        ' Corrected forms are never deleted here, so the void mark set by the user is undone.
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(dataList.SelectedIrsForm))
            Me.chkIsVoid.CheckState = CheckState.Unchecked
            retVal = False
            dataList.IsDeleted = False
        End If
        If retVal Then
            ' Print status comes back as text and is compared against "True", so any other value
            ' falls through to the e-filed check.
            If Vm.IsPrinted1099Nec(EnumUtil.GetEnumDescription(dataList.SelectedIrsForm)) = "True" Then

                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(dataList.SelectedIrsForm), MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.vbDefaultButton3, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)

                ' The No result deletes and flags the DataList.
                If StringUtil.RetVar = MsgBoxResult.No Then
                    retVal = True
                    Delete()
                    dataList.IsDeleted = True
                ElseIf StringUtil.RetVar = MsgBoxResult.Yes Then
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    retVal = False
                    dataList.IsDeleted = False
                    Me.chkIsCorrected.Checked = True
                    Me.ResetTaxDataForCorrection()
                    Dim correctMessage As New CorrectMessage()
                    correctMessage.ShowDialog(Me)
                Else
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    retVal = False
                    dataList.IsDeleted = False
                End If

            ElseIf Vm.IsEfiled1099Nec(EnumUtil.GetEnumDescription(dataList.SelectedIrsForm)) = "True" Then
                MsgBox(BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(dataList.SelectedIrsForm))
                Me.chkIsVoid.CheckState = CheckState.Unchecked
                retVal = False
                dataList.IsDeleted = False

            Else

                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(dataList.SelectedIrsForm), MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.vbDefaultButton2, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)

                ' For a form that is neither printed nor e-filed, the No result deletes and any
                ' other result cancels.
                If StringUtil.RetVar = MsgBoxResult.No Then
                    retVal = True
                    Delete()
                Else
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    retVal = False
                    dataList.IsDeleted = False
                End If

            End If
        End If
        Return retVal
    End Function

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub
End Class
