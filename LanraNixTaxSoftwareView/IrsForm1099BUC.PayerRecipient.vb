' Handles clicks on the payer and recipient boxes of the 1099-B control by opening a Filer dialog,
' then reloading the view model and refilling the boxes. Recipient_Click saves the current row
' index of the parent DataList's grid before the dialog so the row can be selected again after
' CollectingRecipients rebuilds the list. Payer boxes are filled from the first row of
' BaseIrsFormVm.DtFiler. The state boxes look up the payer's state ID list and open the StateId
' form when none exists. The date boxes show a gray MM/DD/YYYY placeholder and add slashes while
' typing.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl

#Region "Recipient and Payer"


#Region "Recipient"
    ''' <summary>
    ''' Both recipient paths open a Filer dialog. Before that, the grid position is saved: with no
    ''' TransId it is the not-ready grid's row in _fillNum (0 when no cell is current), otherwise
    ''' the ready grid's row in _readyFillNum. The later reselection depends on these saved values.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtCompanyName.Click, txtRecipientNameSuffix.Click, txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click, txtRecipientAddressLine1.Click, txtTaxpayerNo.Click
        Dim dtf As View.DataList = TryCast(ParentForm, View.DataList)
        If String.IsNullOrEmpty(Vm.TransId) Then
            If dtf.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dtf.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            _readyFillNum = dtf.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' A blank last name together with a blank city/state/zip line is read as "no recipient
        ' shown". The dialog then opens with no RecipientVm to add a new recipient. Otherwise the
        ' recipient at Vm.RecipientId is edited.
        If (String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text)) Then
            Dim fc As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}
            ' On any result but Cancel, the list is re-collected, all payer and recipient boxes
            ' are cleared and the control is disabled. SetNewViewModelByBtn enables it again.
            If (fc.ShowDialog() <> DialogResult.Cancel) Then
                Dim parentList As DataList = TryCast(Me.ParentForm, DataList)
                parentList.CollectingRecipients()
                ResetPayerAndRecipientData()


                Me.Enabled = False

            End If

            ' CheckSave is switched to "return" before SaveData runs. When SaveData returns no
            ' items, the first not-ready row is selected and loaded into the form.
            fc.CheckSave = "return"
            If (fc.SaveData().Count = 0) Then

                dtf.CollectingRecipients()

                ' Leaves before Rows(0) is used, because an empty grid has no row 0.
                If Not dtf.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    Exit Sub
                End If

                dtf.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                ' Cell 0 holds the transaction id. The same value is passed to
                ' RetrieveRecipientData and also stored as RecipientId.
                Dim dtgFillNum = dtf.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = dtf.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value 'grid column index for TransactionId
                ' Column 1 of row 0 is made current so the grid's current cell matches the
                ' selected row.
                dtf.dgvRecipFormsNotReadyForFiling.CurrentCell = dtf.dgvRecipFormsNotReadyForFiling.Item(1, 0)

                Vm.RetrieveRecipientData(dtgFillNum, dtf.SelectedFiler.Id)
                FillData()
                Exit Sub
            End If

            Exit Sub
        Else
            ' Edit path: the dialog is shown whatever its result. Payer and recipient are then
            ' reloaded by their current ids, and the boxes are refilled before the list is
            ' re-collected.
            Dim recip = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim fc = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, recip, Filer.EntityTypeEnum.F1099Recipient)
            fc.ShowDialog()
            fc.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)

            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            dtf.CollectingRecipients()
            ' CollectingRecipients rebuilt the grids, so the row saved at the start is selected
            ' again. For a ready form, that row's cell 0 value is reloaded into the boxes a second
            ' time.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                dtf.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dtf.dgvRecipFormsReadyForFiling.CurrentCell = dtf.dgvRecipFormsReadyForFiling.Item(1, _readyFillNum)

                Dim dtgFillNum = dtf.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = dtf.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value 'grid column index for TransactionId

                Vm.RetrieveRecipientData(dtgFillNum, dtf.SelectedFiler.Id)

                FillData()
            Else
                dtf.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True

            End If
        End If
    End Sub
#End Region

#Region "Payer"
    ''' <summary>
    ''' Opens the payer in a Filer dialog built from the current parent filer id. Both kind combos
    ''' are bound to Key/Value enum descriptions before fc.GetData runs.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFederalNum.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFilerName.Click
        Dim myFiler = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim fc As Filer = New Filer(_currMdiHostVm, myFiler, Nothing, Filer.EntityTypeEnum.FFiler)
        With fc.cboKindOfPayer
            .DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
        With fc.cboKindOfEmployer
            .DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
        fc.GetData()
        fc.StartPosition = FormStartPosition.CenterParent
        fc.ShowDialog(Me)
        fc.Dispose()

        ' Blank recipient first name and blank company name mean no recipient is shown. In that
        ' case the form resets to a blank entry for this payer; otherwise payer and recipient are
        ' reloaded.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Loads the payer by id and fills the payer boxes, then clears the recipient and tax boxes. It
    ''' stores the id in _payerId for the state lookups and restores the gray date placeholders. It
    ''' clears BChange and re-enables the control that Recipient_Click may have disabled.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()

        _payerId = filer
        txtDateSold.Text = "MM/DD/YYYY"
        txtDateSold.ForeColor = Color.Gray
        txtDateAcquired.Text = "MM/DD/YYYY"
        txtDateAcquired.ForeColor = Color.Gray
        BChange = False
        Me.Enabled = True
    End Sub 'SetNewViewModelByBtn

    ''' <summary>
    ''' Copies the first DtFiler row into ParentFilerVm and the payer boxes. Missing RecipientVm,
    ''' FilerVm, AddressInfo and PhoneNumberVm objects are created first so the assignments cannot
    ''' hit Nothing. With zero rows only CurrRecipientVm may be created.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            'Fill federal number
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            'Fill payer name
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            'Fill payer address(Line1, Line2,cityState zip)
            If (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim countryCode As String
            ' Country "US" in any letter case gives "Austin, TX 78701". Any other code inserts the
            ' name from Vm.GetCountry between commas, giving "City, Province, CountryName,
            ' Postal".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                countryCode = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                countryCode = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & countryCode & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            'Fill payer phone number
            If (Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()
        End If

    End Sub

    ''' <summary>
    ''' Clears only the recipient boxes; the payer and tax boxes keep their values.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty

        txtTaxpayerNo.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Runs on both KeyUp and TextChanged. Backspace, recorded by KeyDown, skips the step so
    ''' slashes can be deleted. Example: typing "03" becomes "03/", and "03/15" becomes "03/15/".
    ''' The appended slash raises TextChanged again, but the last character is then "/", so no
    ''' second slash is added.
    ''' </summary>
    Private Sub txtDateSold_KeyUp(sender As Object, e As EventArgs) Handles txtDateSold.KeyUp, txtDateSold.TextChanged
        If (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then Exit Sub
        sender.ForeColor = Color.Black
        ' This parses as (last character = "/") = False, which is true only when the text does not
        ' already end in a slash. The placeholder has 8 characters without slashes, so it is never
        ' changed here.
        If (Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4) AndAlso sender.text.Substring(sender.text.Length - 1) = "/" = False Then
            sender.Text += "/"
            sender.SelectionStart = Len(sender.Text)
        End If
    End Sub

    ''' <summary>
    ''' KeyDown runs before KeyUp, so _changeCode already holds this key when txtDateSold_KeyUp
    ''' checks it.
    ''' </summary>
    Private Sub txtDateSold_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDateSold.KeyDown
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' Removes the placeholder on the first click; real text is kept and only turned black.
    ''' </summary>
    Private Sub txtDateSold_Click(sender As Object, e As EventArgs) Handles txtDateSold.Click
        If (sender.text = "MM/DD/YYYY") Then
            sender.text = ""
            sender.ForeColor = Color.Black
        Else
            txtDateSold.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Checking Void is undone unless CanDelete returns True. Unchecking raises this event again,
    ''' but Checked is then False, so it does not loop.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub txtState2_Enter(sender As Object, e As EventArgs) Handles txtState2.Enter
        ' The enter event on the second state occurs after you tab out of the secpnd codeBox.  At that point
        ' You'll get the message and both codeBoxs will lose their data.  touch the cursor to the first state,
        '  then the second.
        If txtState1.Text.Trim <> "" AndAlso txtStateIdNo1.Text.Trim <> "" Then
            ' Shown whenever the first state and its ID are both filled as focus enters the second
            ' state box.
            MsgBox(Vm.SecondStateDataMessage, MsgBoxStyle.Critical, "1099-B")
        End If
    End Sub

    ''' <summary>
    ''' A blank state clears its ID. Otherwise, a payer with no list for this state gets both boxes
    ''' cleared and the StateId form opened. When a row is found and the ID box is empty, the ID is
    ''' copied from the first row's StateID.
    ''' </summary>
    Private Sub txtState1_Leave(sender As Object, e As EventArgs) Handles txtState1.Leave
        If txtState1.Text.Trim = "" Then
            txtStateIdNo1.Text = String.Empty
        Else
            Dim stateCodeVm As New StateCodeVm
            If stateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count = 0 Then

                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")

                txtState1.Text = ""
                txtStateIdNo1.Text = ""
                Dim pForm1 As StateId = New StateId(_payerId, txtFederalNum.Text)
                pForm1.ShowDialog(Me)
            End If
            If stateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
                ' The double negative is true only when the ID box is blank, so an ID the user
                ' typed is never overwritten.
                If Not txtStateIdNo1.Text.Trim <> "" Then
                    txtStateIdNo1.Text = stateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only warns when a typed ID differs from the stored StateID for the first state; the text is
    ''' left as typed.
    ''' </summary>
    Private Sub txtStateIdNo1_Leave(sender As Object, e As EventArgs) Handles txtStateIdNo1.Leave
        Dim stateCodeVm = New StateCodeVm
        If stateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            If txtStateIdNo1.Text.Trim <> "" And txtStateIdNo1.Text.Trim <> stateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Same lookup and fill rules as txtState1_Leave, applied to the second state and ID boxes.
    ''' </summary>
    Private Sub txtState2_Leave(sender As Object, e As EventArgs) Handles txtState2.Leave
        If (txtState2.Text.Trim = "") Then
            txtStateIdNo2.Text = String.Empty
        Else
            Dim stateCodeVm As New StateCodeVm
            If stateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtState2.Text = ""
                txtStateIdNo2.Text = ""
                Dim pForm1 As StateId = New StateId(_payerId, txtFederalNum.Text)
                pForm1.ShowDialog(Me)
            End If
            If stateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIdNo2.Text.Trim = "" Then
                    txtStateIdNo2.Text = stateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
                End If
            End If
        End If
    End Sub



    ''' <summary>
    ''' Unlike the first-state check, this runs only when a second state is entered. It warns on a
    ''' mismatch without changing the text.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateIdNo2.Leave
        If txtState2.Text <> String.Empty Then
            Dim stateCodeVm As StateCodeVm = New StateCodeVm
            If stateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIdNo2.Text.Trim <> "" And txtStateIdNo2.Text.Trim <> stateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim Then
                    MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking Corrected clears the tax data for correction and shows CorrectMessage. Unchecking
    ''' refills the tax boxes only for a form that already has a TransId.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim correct = New CorrectMessage()
            Dim result = correct.ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.Checked = False
        End If
    End Sub
End Class
