Imports System.Windows.Forms
Imports LanraNix.Utilities

''' <summary>
''' Form 1096 IRS form
''' </summary>
Partial Public Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

#Region "Event Handlers"

#Region "Textboxes, ComboBoxes & others"

    ''' <summary>
    ''' The Form data type selected from the List will be sent to the ViewModel to process the
    ''' ensuing functions that are involved in retrieving, inserting and updating Form 1099 and 1096 data
    ''' </summary>
    Public GetFormName As String
    ''' <summary>
    ''' Key code of the last key pressed in the phone and fax text boxes
    ''' </summary>
    Private _changeCode As Integer
#End Region

#Region "CheckBoxes"

    ''' <summary>
    ''' CheckBox Data Group Selection. Checking a box loads the recipients of the selected Filer that have
    ''' finished forms of the checked type into the DataList form and fills the 1096 data fields.
    ''' Unchecking the selected box clears the list and the 1096 data fields.
    ''' </summary>
    Private Sub IrsFormData_CheckedChanged(sender As Object, e As EventArgs) Handles _
    IrsFormDataW2g.CheckedChanged,
    IrsFormData1099G.CheckedChanged,
    IrsFormData1099Int.CheckedChanged,
    IrsFormData1099K.CheckedChanged,
    IrsFormData1098Q.CheckedChanged,
    IrsFormData1098E.CheckedChanged,
    IrsFormData1099Div.CheckedChanged,
    IrsFormData1098C.CheckedChanged,
    IrsFormData1098.CheckedChanged,
    IrsFormData1097BTC.CheckedChanged,
    IrsFormData1098t.CheckedChanged,
    IrsFormData1099c.CheckedChanged,
    IrsFormData1099Cap.CheckedChanged,
    IrsFormData1099b.CheckedChanged,
    IrsFormData1099Misc.CheckedChanged,
    IrsFormData1099Ltc.CheckedChanged,
    IrsFormData1099A.CheckedChanged,
    IrsFormData1098F.CheckedChanged,
    IrsFormData3922.CheckedChanged,
    IrsFormData5498.CheckedChanged,
    IrsFormData5498Esa.CheckedChanged,
    IrsFormData5498QA.CheckedChanged,
    IrsFormData1099Q.CheckedChanged,
    IrsFormData1099Sa.CheckedChanged,
    IrsFormData1099R.CheckedChanged,
    IrsFormData1099S.CheckedChanged,
    IrsFormData1099QA.CheckedChanged,
    IrsFormData1099SB.CheckedChanged,
    IrsFormData3921.CheckedChanged,
    IrsFormData1099Patr.CheckedChanged,
    IrsFormData1099Oid.CheckedChanged,
    IrsFormData1099Nec.CheckedChanged,
    IrsFormData1099LS.CheckedChanged
        If sender.CheckState = CheckState.Checked Then
            GetFormType = sender.Name
            ResetCheckbox(sender)
            If SetTaxForm(sender.Name, Vm.CurrRecipientVm.ParentFilerVm.Id) = "1" Then
                MsgBox("No 1096 information for this form type.", MsgBoxStyle.Exclamation, "1096")
                GetFormType = String.Empty
                ' Setting the box back raises CheckedChanged again as unchecked; GetFormType is
                ' already empty, so the name test below fails and SetTaxForm is not run a second
                ' time.
                sender.CheckState = False
            Else
                TryCast(ParentForm, DataList).cbGetEfile.Text = "All"
            End If

            ' Only the types listed get a display name; any other checkbox, or a rejected one with
            ' GetFormType cleared, leaves GetFormName empty.
            Select Case GetFormType
                Case "IrsFormData1098"
                    GetFormName = "1098"
                    Exit Select

                Case "IrsFormData1098E"
                    GetFormName = "1098-E"
                    Exit Select
                Case "IrsFormData1098t"
                    GetFormName = "1098-T"
                    Exit Select
                Case "IrsFormData1099A"
                    GetFormName = "1099-A"
                    Exit Select
                Case "IrsFormData1099b"
                    GetFormName = "1099-B"
                    Exit Select
                Case "IrsFormData1099c"
                    GetFormName = "1099-C"
                    Exit Select
                Case "IrsFormData1099Div"
                    GetFormName = "1099-DIV"
                    Exit Select
                Case "IrsFormData1099G"
                    GetFormName = "1099-G"
                    Exit Select
                Case "IrsFormData1099Int"
                    GetFormName = "1099-INT"
                    Exit Select
                Case "IrsFormData1099Misc"
                    GetFormName = "1099-MISC"
                    Exit Select
                Case "IrsFormData1099Nec"
                    GetFormName = "1099-NEC"
                    Exit Select
                Case "IrsFormData1099Patr"
                    GetFormName = "1099-PATR"
                    Exit Select
                Case "IrsFormData1099R"
                    GetFormName = "1099-R"
                    Exit Select
                Case "IrsFormData1099S"
                    GetFormName = "1099-S"
                    Exit Select
                Case "IrsFormData5498"
                    GetFormName = "5498"
                    Exit Select
                Case "IrsFormDataW2g"
                    GetFormName = "W-2G"
                    Exit Select
                Case Else
                    GetFormName = String.Empty
            End Select

        ElseIf sender.CheckState = CheckState.Unchecked Then
            ' Only the box that is the current selection clears the list; unchecking any other box
            ' changes nothing.
            If (sender.name = GetFormType) Then
                sender.checkstate = 0
                GetFormType = String.Empty
                SetTaxForm(String.Empty, Vm.CurrRecipientVm.ParentFilerVm.Id)
            End If

        End If
    End Sub

    ''' <summary>
    ''' findAll reaches the query as notEfileFiling, which keeps rows where IsEFile differs from it.
    ''' With the default 2, rows with IsEFile 0 and 1 both pass.
    ''' </summary>
    Public Function SetTaxForm(formType As String, filerId As String, Optional findAll As Int32 = 2) As String
        Dim dtTemp As DataTable
        Dim retString As String = String.Empty
        Try
            If Not String.IsNullOrEmpty(formType) Then

                '' Load the Efile only Recipients with Filer Id
                dtTemp = Vm.RetrieveTaxData(formType, filerId, findAll)
                If Not dtTemp Is Nothing Then
                    Dim dl As DataList = TryCast(ParentForm, DataList)
                    ' filerId must be a numeric string for CInt.
                    PopulateFilledRecipientsChange(CInt(filerId), dl.dgvRecipFormsReadyForFiling, formType, findAll)
                    dl.dgvRecipFormsReadyForFiling.Refresh()
                    dl.dgvRecipFormsReadyForFiling.ClearSelection()
                End If

                ' SetTaxForm returns "1" only when this second query finds no rows. If it returns
                ' Nothing, reading Rows throws, the Catch shows the message and an empty string is
                ' returned.
                dtTemp = Vm.RetrieveTaxData(formType, filerId, findAll) '' This is used for decision making in this context
                If dtTemp.Rows.Count = 0 Then
                    retString = "1"
                End If
            Else
                ''No form selected in the list, clear all items
                ViewModel.BaseIrsFormVm.DtTax.Clear()
                Dim dl As DataList = TryCast(ParentForm, DataList)
                dl.dgvRecipFormsReadyForFiling.DataSource = Nothing
                dl.dgvRecipFormsReadyForFiling.ClearSelection()

            End If

            ' Both branches end here, so the 1096 fields either match the new list or are cleared.
            ResetTaxData()
            FillTaxData()
            FormatTaxData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Set Form 1096")
        End Try
        Return retString
    End Function
    ''' <summary>
    ''' Populate the DataList with a list of recipients when a new data group checkbox is selected
    ''' </summary>
    ''' <param name="id">Filer Data Id</param>
    ''' <param name="dgv">Data Grid View to be populated</param>
    Public Sub PopulateFilledRecipientsChange(id As Integer, dgv As DataGridView, formType As String,
                                    notEfileFiling As Int32)
        Try
            ' formType is the checkbox name used as the table name, so each checkbox name must
            ' match a table. The '%%' pattern matches any non-null text, so this condition only
            ' drops rows whose joined name text is NULL.
            Dim sqlStr As String = "Select distinct recip.RecipientEntityId As Id, bus.TaxId as RecipientTIN, " &
                                   "bus.PersNameFirst as RecipientFirstName, bus.PersNameLast as RecipientLastName, " &
                                   "bus.EntityName2 as RecipientCompanyName, recip.Id as RecipId, " &
                                   "irs.ClientId as ClientId" &
                                   " from BusinessEntity bus, Recipient recip, " & formType & " irs" &
                                   " where recip.RecipientEntityId = bus.Id" &
                                   " And irs.RecipientId = recip.Id" &
                                   " And irs.IsVoid=0 And irs.IsFinished = 1" &
                                   " and recip.FilerId = " & id &
                                   " And bus.TaxId + ' - ' + bus.PersNameLast + ' ' + bus.PersNameFirst + ' ' +" &
                                   " bus.PersNameMiddle like '%%'" &
                                   " And irs.IsEFile <> " & notEfileFiling

            Dim dt As DataTable = _currMdiHostVm.GetDetails(sqlStr)
            '' Decrypt SSN values for display in the datagridview
            For i As Integer = 0 To dt.Rows.Count - 1
                ' TINs are decrypted in the table before binding so the grid shows them readable.
                ' A NULL TaxId makes CStr throw, and the Catch shows the message, leaving the grid as it was.
                dt.Rows(i)("RecipientTIN") = DataEncryption.Decrypt(CStr(dt.Rows(i)("RecipientTIN")))
            Next

            dgv.DataSource = dt
            dgv.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Populate Recipients")
        End Try

    End Sub
#End Region

#Region "Change Events"

#End Region

#End Region

#Region "TextBoxes Key Press"
    Private Sub txtPhone_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles txtFaxNum.KeyPress, txtPhone.KeyPress

        ''#Filter out everything except numbers
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ControlChars.Back AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtPhone_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPhone.KeyDown, txtFaxNum.KeyDown
        ' Keeps the key code for the TextChanged handler below.
        _changeCode = e.KeyCode
    End Sub

    Private Sub txtPhone_TextChanged(sender As Object, e As EventArgs) Handles txtPhone.TextChanged, txtFaxNum.TextChanged
        ' KeyDown runs before TextChanged, so code 8 (Backspace) skips formatting and a deleted
        ' ")" or "-" is not added straight back. _changeCode keeps the last key, so a change made
        ' without a key press uses the previous key.
        If _changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text) Then Exit Sub

        ''#Add " () " around the first 3 characters of the phone number.
        If sender.text.Length = 1 And sender.text.StartsWith("(") = False Then
            ' Assigning Text raises TextChanged again and puts the caret at the start, so the
            ' caret is moved back to the end.
            sender.text = "(" & sender.text
            sender.SelectionStart = Len(sender.Text)
        End If

        ' Example: "(555" has length 4 and no ")", so it becomes "(555) ".
        If sender.text.Length = 4 And Len(sender.text) - Len(Replace(sender.text, ")", "")) = 0 Then
            sender.text = sender.text & ") "
            sender.SelectionStart = Len(sender.Text)
        End If

        ''#Add "-" after the first 6 digits of the phone number.
        If sender.text.Length = 9 And Len(sender.text) - Len(Replace(sender.text, "-", "")) = 0 Then
            sender.text = sender.text & "-"
            sender.SelectionStart = Len(sender.Text)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Opens the contact fields for entry when the 'Paper' filing method is selected, and warns otherwise.
    ''' </summary>
    Private Sub txtNoPaper_Click(sender As Object, e As EventArgs) Handles txtPhone.Click, txtFaxNum.Click,
                                                                            txtEmailAddress.Click,
                                                                            txtPersonName.Click

        ' Any filing method whose text contains "Paper" passes.
        If Not TryCast(ParentForm, DataList).cbGetEfile.Text.Contains("Paper") Then
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation,
                   "1096")
        Else
            txtPersonName.ReadOnly = False
            txtPhone.ReadOnly = False
            txtFaxNum.ReadOnly = False
            txtEmailAddress.ReadOnly = False
        End If

    End Sub


#Region "Add relevant DataGridView and CheckBox option based on the mandate validity range start year and end year"

    Private Sub IrsFormData1099QA_CheckedChanged(sender As Object, e As EventArgs) Handles IrsFormData1099QA.CheckedChanged

    End Sub

#End Region

End Class
