' Holds the W-2G user control's payer-loading, recipient-field and deletion logic. FillPayerData
' copies the first row of the shared filer table into the current recipient's parent filer view
' model and then into the payer text boxes. The state-name and state-ID handlers look up the
' payer's state ID list through StateCodeVm, keyed by _payerId, and open the StateId form when no
' list exists. Checking the void box goes through CanDelete, which uses the corrected checkbox and
' the parent DataList form to choose between deleting, switching to a correction and cancelling,
' and reports the outcome through the form's IsDeleted flag.
Imports System.Data.SqlClient
Imports LanraNix.TaxSoftware.DataAccess
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.AdoConst
Imports LanraNix.Utilities

Imports LanraNix.TaxSoftware.ViewModel.FormItemEnum
Imports LanraNix.Utilities.View.WinForms.Common
Imports LanraNix.Utilities.View.WinForms.Controls
Imports LanraNix.TaxSoftware.View.ViewConstants
Imports LanraNix.Utilities.View.WinForms.Elements
Imports LanraNix.TaxSoftware.ViewModel.Enums

Partial Public Class IrsFormW2GUc
    Inherits System.Windows.Forms.UserControl

    #Region " Properties "

    #End Region

    #Region " Methods "


    ''' <summary>
    ''' Fills the payer section from BaseIrsFormVm.DtFiler, reading only row 0. When the table has
    ''' no rows, nothing changes, including the text boxes. Missing view-model objects are created
    ''' on the way down, so every assignment below has a target.
    ''' </summary>
    Private Sub FillPayerData()

        ' The recipient view model is created here if it is absent, because the filer data hangs
        ' off it as ParentFilerVm.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.IsTaxIdSsn = BaseIrsFormVm.DtFiler.Rows(0).Item("IsTaxIdSSN").ToString
            ' BusinessEntityId and Id both start from the "Id" column. Id is reassigned from
            ' "filerId" at the end of the method, so Id finally holds that column's value.
            Vm.CurrRecipientVm.ParentFilerVm.BusinessEntityId = BaseIrsFormVm.DtFiler.Rows(0).Item("Id").ToString
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0).Item("Id").ToString
            ' The stored tax ID is decrypted before it goes into the view model and, further down,
            ' into txtFederalNum.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0).Item("CompKindOfPayer").ToString
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0).Item("CompKindOfEmployer").ToString
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            txtFilerName1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            txtFilerName2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1.ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2.ToString
            Dim country As String
            ' UCase makes the test case-insensitive, so "us" also counts as domestic. For any
            ' other code, the text from Vm.GetCountry is wrapped in commas.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                country = " "
            End If
            ' Example: city "Austin", state "TX", code "US" and postal "78701" give "Austin, TX
            ' 78701". A non-US code gives "City, Province, <GetCountry result>, Postal".
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " &
                        Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & country &
                        Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' The contact person and the final Id are set after the text boxes are filled, and
            ' neither is shown on screen here.
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString
        End If
    End Sub
    #End Region

    #Region "Recipient"
    ''' <summary>
    ''' Clears only the recipient's name, tax ID and address boxes. The payer boxes and the view
    ''' model are left as they are.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtWindowTaxId.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Only the checking direction is guarded. CanDelete may uncheck the box itself, which raises
    ''' this event again with Checked False and so does not call CanDelete again. The unchecking
    ''' here covers any False result.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips thousands separators before reformatting, so "1,234.50" is passed on as "1234.50" and
    ''' text that is already formatted can be formatted again. MaxLength is set to 16 on each leave.
    ''' </summary>
    Private Sub AmtBox2_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim amtBox As TextBox
        amtBox = CType(sender, TextBox)
        Dim amount As String = amtBox.Text
        amtBox.MaxLength = 16
        amount = Replace(amount, ",", String.Empty)
        amtBox.Text = ValidationList.FormatNumber(amount, True)
    End Sub


    ''' <summary>
    ''' Runs the payer's state lookup, up to twice, on every key release. On a match it overwrites
    ''' the state ID with the first row's StateID, trimmed. With no match, the ID box keeps its
    ''' current text.
    ''' </summary>
    Private Sub txtStateName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStateName.KeyUp
        Dim obj As New StateCodeVm
        If obj.GetStateByStateCode(txtStateName.Text, _payerId).Rows.Count > 0 Then
            txtStateId.Text = obj.GetStateByStateCode(txtStateName.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
        End If
    End Sub

    Private Sub txtStateName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStateName.TextChanged

    End Sub

    ''' <summary>
    ''' A blank state name clears the ID and stops. An unknown state for this payer shows a prompt,
    ''' clears both boxes and opens the StateId form modally with the payer id and the number in
    ''' txtFederalNum, which FillPayerData fills.
    ''' </summary>
    Private Sub txtStateName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStateName.Leave
        If txtStateName.Text.Trim = "" Then
            txtStateId.Text = String.Empty
            Return
        End If

        Dim frm As StateId
        Dim obj As New StateCodeVm
        If obj.GetStateByStateCode(txtStateName.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtStateName.Text = ""
            txtStateId.Text = ""
            frm = New StateId(_payerId, txtFederalNum.Text)
            frm.ShowDialog(Me)
        End If
        ' The lookup is repeated after the dialog. The ID is filled only while its box is blank,
        ' so an ID the user typed is kept and left for txtStateId_Leave to check.
        If obj.GetStateByStateCode(txtStateName.Text, _payerId).Rows.Count > 0 AndAlso txtStateId.Text.Trim = "" Then
            txtStateId.Text = obj.GetStateByStateCode(txtStateName.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
        End If

    End Sub

    ''' <summary>
    ''' Shows a warning, without changing anything, when a non-blank ID differs from the stored
    ''' StateID for the entered state. For example, a stored "12345" and a typed "123" raise the
    ''' message, while a blank box or an unknown state do not.
    ''' </summary>
    Private Sub txtStateId_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStateId.Leave
        Dim obj As New StateCodeVm
        If obj.GetStateByStateCode(txtStateName.Text, _payerId).Rows.Count > 0 AndAlso (txtStateId.Text.Trim <> "" And txtStateId.Text.Trim <> obj.GetStateByStateCode(txtStateName.Text, _payerId).Rows(0).Item("StateID").ToString.Trim) Then
            MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub

    ''' <summary>
    ''' Checking Corrected resets the tax fields for a correction. Unchecking reloads the saved tax
    ''' data, but only when a TransId exists.
    ''' </summary>
    Private Sub chkIsCorrected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Lets through only digits and Backspace, so a typed "/" or letter is swallowed.
    ''' </summary>
    Private Sub dptDateWon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dptDateWon.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the "MM/DD/YYYY" placeholder on entry. The text colour becomes black in both
    ''' branches.
    ''' </summary>
    Private Sub dptDateWon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dptDateWon.Enter
        If dptDateWon.Text = "MM/DD/YYYY" Then
            dptDateWon.Text = ""
            dptDateWon.ForeColor = Color.Black
        Else
            dptDateWon.ForeColor = Color.Black
        End If
    End Sub

    #End Region


    ''' <summary>
    ''' Returns True when the form was deleted here, and False when the void was cancelled or turned
    ''' into a correction. Corrected forms are refused outright. For a printed W-2G, a No reply
    ''' deletes and Yes switches to a correction. For an unprinted form, No deletes and any other
    ''' reply cancels. Each refusal also unchecks chkIsVoid and sets the parent's IsDeleted to
    ''' False.
    ''' </summary>
    Public Function CanDelete() As Boolean
        ' SelectedIrsForm and IsDeleted are read and written on the parent DataList. The form's
        ' enum description serves as the dialog caption and as the key for the printed check.
        Dim frm As DataList = TryCast(Me.ParentForm, DataList)
        Dim value As Boolean = True
        If Me.chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(frm.SelectedIrsForm))
            Me.chkIsVoid.CheckState = CheckState.Unchecked
            value = False
            frm.IsDeleted = False
        End If
        If value Then

            ' IsPrintedW2G is compared with the string "True", so only that exact text marks the
            ' form as printed.
            If Me.Vm.IsPrintedW2G(EnumUtil.GetEnumDescription(frm.SelectedIrsForm)) = "True" Then
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(frm.SelectedIrsForm), MyMsg.FlagType.Question, MyMsg.DefaultButton.DefaultCancel, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                If StringUtil.RetVar = MsgBoxResult.No Then
                    value = True
                    Me.Delete()
                    frm.IsDeleted = True
                ElseIf StringUtil.RetVar = MsgBoxResult.Yes Then
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    value = False
                    frm.IsDeleted = False
                    ' Setting Checked in code raises CheckedChanged but not Click, so the
                    ' correction reset is called explicitly before CorrectMessage is shown
                    ' modally.
                    Me.chkIsCorrected.Checked = True
                    ResetTaxDataForCorrection()
                    Dim msg = New CorrectMessage()
                    msg.ShowDialog(Me)
                Else
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    value = False
                    frm.IsDeleted = False
                End If
            Else
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(frm.SelectedIrsForm), MyMsg.FlagType.Question, MyMsg.DefaultButton.DefaultNo, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                If StringUtil.RetVar = MsgBoxResult.No Then
                    value = True
                    Me.Delete()
                Else
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    value = False
                    frm.IsDeleted = False
                End If
            End If
        End If
        Return value
    End Function
End Class
