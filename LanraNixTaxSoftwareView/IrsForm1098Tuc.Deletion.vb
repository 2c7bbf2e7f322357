' Decides whether the 1098-T form shown in this control may be deleted, asking the user according
' to the form's state, and trims the account number when the user leaves that field. CanDelete
' checks, in this order, whether the form is corrected, printed or e-filed; only a form that is
' none of these gets the plain delete prompt. Each refusal clears the void checkbox and sets the
' parent DataList's IsDeleted flag to False. The selected form's description serves as the title
' of every message and as the key for the print and e-file lookups.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Partial Public Class IrsForm1098Tuc
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Handles the personalized code if delete option is enabled
    ''' </summary>

    Public Function CanDelete() As Boolean
        ' The parent form supplies both the selected form, for message titles and status lookups,
        ' and the IsDeleted flag that each branch sets.
        Dim myControl As DataList = TryCast(Me.ParentForm, DataList)
        CanDelete = True
        ' A corrected form is refused before its print or e-file status is checked.
        If chkIsCorrected.Checked Then
            MsgBox(ViewModel.BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, EnumUtil.GetEnumDescription(myControl.SelectedIrsForm))
            chkIsVoid.CheckState = CheckState.Unchecked
            CanDelete = False
            myControl.IsDeleted = False

        End If
        ' Show messagebox and delete if the current form
        ' is printed or filed electronically

        If CanDelete = True Then
            ' Printed is tested before e-filed, so a form that is both gets the correct-or-delete
            ' prompt; the view model reports each status as text, compared with "True".
            If Vm.IsPrinted1098T(EnumUtil.GetEnumDescription(myControl.SelectedIrsForm)) = True.ToString Then
                ' Display message box to user
                StringUtil.RetVar = MyMsg.XMsgBox(ViewModel.BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(myControl.SelectedIrsForm), MyMsg.FlagType.mbYesNoCancel, MyMsg.DefaultButton.Button3, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                ' The "Delete Form" button comes back as No, "Correct Form" as Yes, and Cancel or
                ' anything else falls to Case Else.
                Select Case StringUtil.RetVar
                    Case MsgBoxResult.No
                        CanDelete = True

                        Me.Delete()
                        myControl.IsDeleted = True

                    Case MsgBoxResult.Yes
                        ' Unmark When Checked "Correct" CheckBox

                        chkIsVoid.CheckState = CheckState.Unchecked
                        CanDelete = False
                        myControl.IsDeleted = False


                        ' The form is marked corrected first, then its tax data is reset, then the
                        ' modal notice is shown.
                        chkIsCorrected.Checked = True
                        ResetTaxDataForCorrection()
                        Dim correctMessage = New CorrectMessage()
                        correctMessage.ShowDialog(Me)

                    Case Else
                        'Unmark When pressed cancel
                        chkIsVoid.CheckState = CheckState.Unchecked
                        CanDelete = False
                        myControl.IsDeleted = False

                End Select
            ElseIf Vm.IsEfiled1098T(EnumUtil.GetEnumDescription(myControl.SelectedIrsForm)) = True.ToString Then
                ' Display message box to user
                MsgBox(ViewModel.BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, EnumUtil.GetEnumDescription(myControl.SelectedIrsForm))
                ' An e-filed form can only be shown the warning; no delete choice is offered.
                chkIsVoid.CheckState = CheckState.Unchecked
                CanDelete = False
                myControl.IsDeleted = False
            Else
                ' The second button, "Delete Form", is the default here, while the printed-form
                ' prompt defaults to its third button, Cancel.
                StringUtil.RetVar = MyMsg.XMsgBox(ViewModel.BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(myControl.SelectedIrsForm), MyMsg.FlagType.mbYesNoCancel, MyMsg.DefaultButton.Button2, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                Select Case StringUtil.RetVar
                    Case MsgBoxResult.No
                        CanDelete = True
                        Me.Delete()

                    Case Else
                        chkIsVoid.CheckState = CheckState.Unchecked
                        CanDelete = False
                        myControl.IsDeleted = False

                End Select
            End If
        End If

        ' True only when the user chose to delete; every other path has set it to False.
        Return CanDelete
    End Function

    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        ' The text is trimmed only when it is not empty.
        If String.IsNullOrEmpty(txtAccountNumber.Text) = False Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim
        End If
    End Sub
    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub
End Class
