' Handles focus-leave and click events of a 1099-G entry control and decides whether its record
' may be deleted. Each state box is checked against the payer's state ID list, looked up through
' StateCodeVm by state code and _payerId. An unknown state clears that row and opens the StateId
' form so a list can be created. A known state fills an empty ID box with the first matching row's
' StateID. CanDelete returns whether deletion went ahead and reports it to the parent DataList
' through IsDeleted.
Imports System.Windows.Forms
Imports LanraNix.Utilities
Imports LanraNix.Utilities.Interface
Imports LanraNix.Utilities.View
Imports System.Linq
Imports System.Collections.Generic
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums



Partial Public Class IrsForm1099GUc : Inherits System.Windows.Forms.UserControl

    Private Sub txtState1_Leave(sender As Object, e As EventArgs) Handles txtState1.Leave
        If txtState1.Text.Trim() = "" Then
            txtStateIDNo1.Text = String.Empty
            Return
        End If
        ' Each GetStateByStateCode call below runs a fresh lookup, so the rows can differ after
        ' the StateId dialog closes.
        Dim statevm As New TaxSoftware.ViewModel.StateCodeVm
        If statevm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtState1.Text = ""
            txtStateIDNo1.Text = ""
            Dim f As New StateId(_payerId, txtFederalNum.Text)
            f.ShowDialog(Me)
        End If
        ' Fills the ID box only when it is blank, so an ID the user typed is kept. If several rows
        ' match, the first row wins.
        If statevm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 AndAlso txtStateIDNo1.Text.Trim() = "" Then
            txtStateIDNo1.Text = statevm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    Private Sub txtStateIdNo1_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo1.Leave
        Dim statevm As New TaxSoftware.ViewModel.StateCodeVm
        ' Only warns when a non-blank ID differs from the first stored StateID; the typed value is
        ' left in place. A state with no stored rows is not checked.
        If statevm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 AndAlso ((txtStateIDNo1.Text.Trim() <> "" And txtStateIDNo1.Text.Trim() <> statevm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim())) Then
            MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub

    Private Sub txtState2_Leave(sender As Object, e As EventArgs) Handles txtState2.Leave
        If txtState2.Text.Trim() = "" Then
            txtStateIDNo2.Text = String.Empty
            Return
        End If
        Dim statevm As New TaxSoftware.ViewModel.StateCodeVm
        If statevm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtState2.Text = ""
            txtStateIDNo2.Text = ""
            Dim f As New StateId(_payerId, txtFederalNum.Text)
            f.ShowDialog(Me)
        End If
        If statevm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 AndAlso txtStateIDNo2.Text.Trim() = "" Then
            txtStateIDNo2.Text = statevm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo2.Leave
        ' The check is skipped while no state code is entered, so a lone ID is never compared.
        If txtState2.Text <> String.Empty Then
            Dim statevm As New TaxSoftware.ViewModel.StateCodeVm
            If statevm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 AndAlso ((txtStateIDNo2.Text.Trim() <> "" And txtStateIDNo2.Text.Trim() <> statevm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim())) Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If
        End If
    End Sub

    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        ' Trims only non-empty text, so leading and trailing spaces never reach the record.
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If
    End Sub

    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        ' Checking the box clears the tax data for a correction. Unchecking reloads the saved
        ' data, but only for a record that has a TransId.
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Exit Sub
        End If
        If Not String.IsNullOrEmpty(Vm.TransId) Then
            FillTaxData()
        End If
        ' Forces the box unchecked after a reload.
        chkIsCorrected.CheckState = CheckState.Unchecked
    End Sub

    Public Function CanDelete() As Boolean
        Dim RetVal As Boolean
        Dim frm As DataList = TryCast(Me.ParentForm, DataList)
        RetVal = True

        ' A corrected form is never deleted; the user is told why and False is returned.
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(frm.SelectedIrsForm))
            chkIsVoid.CheckState = CheckState.Unchecked
            RetVal = False
            frm.IsDeleted = False
        End If

        If RetVal Then

            ' IsPrinted1099G returns text, so the printed case is matched against the string
            ' "True".
            If Vm.IsPrinted1099G(EnumUtil.GetEnumDescription(frm.SelectedIrsForm)) = "True" Then
                ' Printed forms offer Correct, Delete and Cancel. The result is kept in
                ' StringUtil.RetVar and compared with MsgBoxResult values.
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(frm.SelectedIrsForm), MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.Button3, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)

                ' No deletes the record and marks the parent list as deleted.
                If StringUtil.RetVar = MsgBoxResult.No Then

                    RetVal = True
                    Delete()
                    frm.IsDeleted = True

                ElseIf StringUtil.RetVar = MsgBoxResult.Yes Then
                    chkIsVoid.CheckState = CheckState.Unchecked
                    RetVal = False
                    frm.IsDeleted = False
                    chkIsCorrected.Checked = True
                    ResetTaxDataForCorrection()
                    Dim f As New CorrectMessage
                    f.ShowDialog(Me)
                Else
                    chkIsVoid.CheckState = CheckState.Unchecked
                    RetVal = False
                    frm.IsDeleted = False
                End If
            Else
                ' Unprinted forms offer only Cancel and Delete.
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(frm.SelectedIrsForm), MyMsg.FlagType.vbQuestion, MyMsg.DefaultButton.Button2, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)

                ' Here No deletes the record, but frm.IsDeleted is left unchanged.
                If StringUtil.RetVar = MsgBoxResult.No Then

                    RetVal = True
                    Delete()
                Else
                    chkIsVoid.CheckState = CheckState.Unchecked
                    RetVal = False
                    frm.IsDeleted = False
                End If
            End If
        End If
        Return RetVal
    End Function

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub
End Class
