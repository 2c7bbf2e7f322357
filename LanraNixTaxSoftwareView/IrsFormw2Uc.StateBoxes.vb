' Fills the payer half of a W-2 entry control from the first filer row, clears the recipient
' boxes, and handles the void checkbox and the two state code/state ID box pairs. When the void
' box is ticked, CanDelete picks a confirmation path from whether the form was printed or e-filed.
' It then deletes the form, offers a correction, or rolls the tick back, and it reports the
' outcome through both its return value and the parent DataList's IsDeleted flag. The state
' handlers look up the payer's saved state ID list by `_payerId`, fill or check the ID boxes, and
' finish by calling EnabledStateDirectForW2. That call decides which state-filing checkboxes may
' be used.
Imports LanraNix.Utilities
Imports VmW2 = LanraNix.TaxSoftware.ViewModel.IrsFormW2Vm

Partial Public Class IrsFormw2Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Only row 0 of DtFiler is read. Missing CurrRecipientVm, ParentFilerVm, EntityAddress and
    ''' Phone objects are created first so the property chains below never hit Nothing. With no
    ''' filer rows, only CurrRecipientVm is ensured and every payer box keeps its old text.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New ViewModel.RecipientVm
        End If
        If ViewModel.BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New ViewModel.FilerVm
            End If
            ' The tax id is decrypted once and the plain value goes into both the view model and
            ' txtFilerEIN.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined by a space, so an empty EntityName2 leaves a trailing
            ' space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New ViewModel.AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim addr_Country As String
            ' UCase lets "us" match too. For City "Austin", state "TX", code "US", postal "78701"
            ' the box reads "Austin, TX 78701". For any other code the name from Vm.GetCountry
            ' sits between commas: "City, ST, <country>, postal".
            If (UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US") Then
                addr_Country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                addr_Country = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & addr_Country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New ViewModel.PhoneNumberVm
            End If
            ' Phone, contact, payer kind, employer kind and filer id are held only in the view
            ' model. Phone is the one that is also shown in a box.
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.Id = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()
        End If

    End Sub

    ''' <summary>
    ''' Only the recipient text boxes are emptied. The payer boxes and the view model keep their
    ''' values.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientSSN.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Checks printed status first, then e-filed status, then treats the form as a regular one. In
    ''' every dialog path a No result is the one that calls Me.Delete and returns True, and every
    ''' other result unticks cbIsVoid and returns False.
    ''' </summary>
    Public Function CanDelete() As Boolean
        Dim w2Form As DataList = TryCast(Me.ParentForm, DataList)
        ' IsPrintedW2 returns text, so the test is against the string "True", not a Boolean.
        If Vm.IsPrintedW2(EnumUtil.GetEnumDescription(w2Form.SelectedIrsForm)) = "True" Then
            ' The host window's title chooses which dialog layout and button captions are shown.
            ' If the title contains neither text, no dialog appears and the function returns its
            ' default, False.
            If MdiHost.Text.Contains("LaserLink") Then
                StringUtil.RetVar = MyMsg.XMsgBox(ViewModel.BaseIrsFormVm.VoidPrintedW2, EnumUtil.GetEnumDescription(w2Form.SelectedIrsForm), MyMsg.FlagType.vbYesNo + MyMsg.FlagType.vbExclamation, MyMsg.DefaultButton.vbDefaultButton3, , , "Correct Form", "Delete Form", "Cancel")
                If StringUtil.RetVar = MsgBoxResult.No Then
                    CanDelete = True
                    Me.Delete()
                    w2Form.IsDeleted = True
                ElseIf StringUtil.RetVar = MsgBoxResult.Yes Then
                    cbIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    w2Form.IsDeleted = False
                    MdiHost.mnuW2c.PerformClick()
                Else
                    cbIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    w2Form.IsDeleted = False
                End If

            ElseIf MdiHost.Text.Contains("TaxRight") Then
                StringUtil.RetVar = MyMsg.XMsgBox(ViewModel.BaseIrsFormVm.VoidPrintedW2, EnumUtil.GetEnumDescription(w2Form.SelectedIrsForm), MyMsg.FlagType.vbYesNo + MyMsg.FlagType.vbExclamation, MyMsg.DefaultButton.vbDefaultButton2, , , "Cancel", "Delete Form", Nothing)
                If StringUtil.RetVar = MsgBoxResult.No Then

                    CanDelete = True
                    Me.Delete()
                    w2Form.IsDeleted = True
                Else
                    cbIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    w2Form.IsDeleted = False
                End If
            End If

        Else
            ' An e-filed form is never deleted here. The user only sees the message, and the void
            ' tick is undone.
            If Vm.IsEfiledW2(EnumUtil.GetEnumDescription(w2Form.SelectedIrsForm)) = "True" Then
                MsgBox(ViewModel.BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(w2Form.SelectedIrsForm))
                cbIsVoid.CheckState = CheckState.Unchecked
                CanDelete = False
                w2Form.IsDeleted = False
            Else

                ' A regular form uses a two-caption dialog, and again only No deletes.
                StringUtil.RetVar = MyMsg.XMsgBox(ViewModel.BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(w2Form.SelectedIrsForm), MyMsg.FlagType.vbYesNo + MyMsg.FlagType.vbExclamation, MyMsg.DefaultButton.vbDefaultButton2, , , "Cancel", "Delete Form")
                If StringUtil.RetVar = MsgBoxResult.No Then
                    CanDelete = True
                    Me.Delete()
                Else
                    cbIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    w2Form.IsDeleted = False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Vm.CurrFilerId is set to this control's payer before CanDelete runs its Vm checks.
    ''' </summary>
    Private Sub cbIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles cbIsVoid.CheckedChanged
        Vm.CurrFilerId = _payerId
        ' Only ticking acts. When CanDelete or this handler sets the box back to Unchecked, the
        ' event fires again with Checked False and falls through, so there is no loop.
        If cbIsVoid.Checked Then
            If Not CanDelete() Then
                cbIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every key release clears the state-filing tick and, when the typed code has a saved row,
    ''' overwrites txtStateId1 with that row's StateID. The Leave handler, by contrast, fills the
    ''' box only when it is blank. The lookup is run a second time to read the value.
    ''' </summary>
    Private Sub txtStateCode1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode1.KeyUp

        chkStateFiling1.CheckState = CheckState.Unchecked
        Dim stateVm As New ViewModel.StateCodeVm
        If stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            txtStateId1.Text = stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If

        EnabledStateDirectForW2()

    End Sub

    ''' <summary>
    ''' Mirrors the first state key handler for the second pair of boxes.
    ''' </summary>
    Private Sub txtStateCode2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode2.KeyUp

        chkStateFiling2.CheckState = CheckState.Unchecked
        Dim stateVm As New ViewModel.StateCodeVm
        If stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            txtStateId2.Text = stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If

        EnabledStateDirectForW2()

    End Sub

    ''' <summary>
    ''' A blank code clears its ID and stops. An unknown code shows a message, clears both boxes and
    ''' opens the StateId dialog modally for this payer. The lookup below then runs again with the
    ''' code box as it is after the dialog.
    ''' </summary>
    Private Sub txtStateCode1_Leave(sender As Object, e As EventArgs) Handles txtStateCode1.Leave

        If txtStateCode1.Text.Trim = "" Then
            txtStateId1.Text = String.Empty
            Exit Sub
        End If

        Dim stateVm As New ViewModel.StateCodeVm
        If stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")

            txtStateCode1.Text = ""
            txtStateId1.Text = ""

            Using SId As New StateId(_payerId, txtFilerEIN.Text)
                SId.ShowDialog(Me)
            End Using
        End If

        If stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then


            ' An ID the user already typed is kept. Only an empty box is filled from the saved
            ' row.
            If txtStateId1.Text.Trim = "" Then

                txtStateId1.Text = stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString().Trim()

            End If

        End If
        ' Re-evaluated after every outcome that gets this far, so the state-filing box follows the
        ' code left in the box.
        EnabledStateDirectForW2()

    End Sub

    ''' <summary>
    ''' Only warns; the box text is left as typed. The entry is trimmed and upper-cased before
    ''' comparing. Entry "ab12" against a saved "AB12" passes, while any other non-blank value shows
    ''' the message. A blank entry is never flagged.
    ''' </summary>
    Private Sub txtStateId1_Leave(sender As Object, e As EventArgs) Handles txtStateId1.Leave

        Dim stateVm As New ViewModel.StateCodeVm
        If stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            If txtStateId1.Text.Trim <> "" And _
                txtStateId1.Text.Trim.ToUpper <> stateVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString().Trim() Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same flow as txtStateCode1_Leave, applied to the second code and ID pair.
    ''' </summary>
    Private Sub txtStateCode2_Leave(sender As Object, e As EventArgs) Handles txtStateCode2.Leave
        If txtStateCode2.Text.Trim = "" Then
            txtStateId2.Text = String.Empty
            Exit Sub
        End If

        Dim stateVm As New ViewModel.StateCodeVm
        If stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")

            txtStateCode2.Text = ""
            txtStateId2.Text = ""

            Using SId As New StateId(_payerId, txtFilerEIN.Text)
                SId.ShowDialog(Me)
            End Using
        End If

        If stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            If txtStateId2.Text.Trim = "" Then
                txtStateId2.Text = stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
            End If

        End If

        EnabledStateDirectForW2()

    End Sub

    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateId2.Leave

        ' The code box is compared untrimmed, so a code made only of spaces still goes on to the
        ' lookup.
        If _
        txtStateCode2.Text = String.Empty Then
            Exit Sub
        End If

        Dim stateVm As New ViewModel.StateCodeVm
        ' Same comparison as for the first pair: trimmed, upper-cased entry against the saved
        ' StateID, with a warning only.
        If stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            If txtStateId2.Text.Trim <> "" And _
                txtStateId2.Text.Trim.ToUpper <> stateVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString().Trim() Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Both state-filing checkboxes are recomputed on each call, whichever code changed. Each code
    ''' is upper-cased before it is passed to StateFilingDirectForW2, and the box is enabled only
    ''' when that returns True.
    ''' </summary>
    Private Sub EnabledStateDirectForW2()

        Dim fvr As New ViewModel.FilerAndRecipientValidator
        If fvr.StateFilingDirectForW2(UCase(txtStateCode1.Text)) = True Then
            chkStateFiling1.Enabled = True
        Else
            chkStateFiling1.Enabled = False
        End If
        If fvr.StateFilingDirectForW2(UCase(txtStateCode2.Text)) = True Then
            chkStateFiling2.Enabled = True
        Else
            chkStateFiling2.Enabled = False
        End If

    End Sub

#Region "Not used yet"
    Private Sub txtSSWages_TextChanged(sender As Object, e As EventArgs) Handles txtSSWages.TextChanged

    End Sub


    Private Sub txtStateCode1_TextChanged(sender As Object, e As EventArgs)

    End Sub
#End Region

End Class
