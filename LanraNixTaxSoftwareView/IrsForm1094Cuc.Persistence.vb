' A Windows Forms user control for Form 1094-C that loads a filer's payer and tax data into the
' view model `Vm`, lists that filer's recipients in a grid on the parent `DataList`, and saves
' edits after validation. `SetViewModel` resets the fields, retrieves payer and tax data, then
' calls `FillData`; `Save` checks the phone and employer, copies the view into `Vm`, validates,
' and updates. `BChange` is shared unsaved-change state: every load, reset, delete and successful
' save clears it, and `Changes` reports it. `_currMdiHostVm` must be assigned through
' `CurrentMdiHostVm` before the recipient grid can be filled.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1094Cuc
    Inherits UserControl

    Public WithEvents Label4 As Label
    Public WithEvents Label44 As Label
    Public WithEvents Label54 As Label

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' `Vm` is built before `InitializeComponent`, and `BChange` is cleared again afterwards so a
    ''' freshly built control reports no unsaved changes through `Changes`.
    ''' </summary>
    Sub New()
        BChange = False
        Vm = New IrsForm1094Cvm(_currentRecipientVm)
        InitializeComponent()
        BChange = False
    End Sub

    ''' <summary>
    ''' Returns "1" only when the filer has no tax data rows, and an empty string otherwise,
    ''' including when any step throws. filerId is converted to Integer for the recipient lookup, so
    ''' a non-numeric value ends up on the empty-string path, after an error message is shown.
    ''' </summary>
    Public Overloads Function SetTaxForm(formType As String, filerId As String, Optional findAll As Integer = 2) As String
        ' `ret` stays empty unless the tax data lookup finishes and finds zero rows; every
        ' exception path returns it unchanged.
        Dim ret As String = String.Empty
        Dim borrowerRecord As DataTable
        Try
            ' populate recipients
            Dim datalist = TryCast(ParentForm, DataList)
            ' `filerId` is converted from String to Integer at this call, so a non-numeric id
            ' throws here. Failures inside the grid fill itself are caught within
            ' `PopulateFilledRecipientsChange`, so they do not stop the tax data lookup below.
            PopulateFilledRecipientsChange(filerId, datalist.dgvRecipFormsReadyForFiling)
            datalist.dgvRecipFormsReadyForFiling.Refresh()
            datalist.dgvRecipFormsReadyForFiling.ClearSelection()

            borrowerRecord = Vm.RetrieveTaxData(filerId)
            If borrowerRecord.Rows.Count = 0 Then
                ret = "1"
            End If
            ' Runs whether or not rows were found, but is skipped when any earlier step throws.
            ResetTaxData()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "1094-C")
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Lists each recipient once when they have at least one finished, non-voided 1095-C under this
    ''' filer. On any failure the grid is cleared and an error message is shown.
    ''' </summary>
    Public Sub PopulateFilledRecipientsChange(filerId As Integer, dgv As DataGridView)
        Try


            ' The three tables are joined in the Where clause. Distinct removes rows that repeat
            ' across all selected columns, including `RecipId` and `ClientId`. `filerId` is an
            ' Integer, so its text is digits and a sign only. The trailing `LIKE '%%'` matches any
            ' non-null concatenated value.
            Dim strSql As String = "Select distinct " +
                                   "recip.RecipientEntityId As Id, " +
                                   "bus.TaxId as RecipientTIN, " +
                                   "bus.PersNameFirst as RecipientFirstName, " +
                                   "bus.PersNameLast as RecipientLastName, " +
                                   "bus.EntityName2 as RecipientCompanyName," +
                                   " recip.Id as RecipId, irs.ClientId as ClientId " +
                                   "from BusinessEntity bus, Recipient recip, IrsFormData1095C irs " +
                                   "where recip.RecipientEntityId = bus.Id And irs.RecipientId = recip.Id And irs.IsVoid = 0 And irs.IsFinished = 1 and recip.FilerId = " + filerId.ToString +
                                   " And bus.TaxId + ' - ' + bus.PersNameLast + ' ' + bus.PersNameFirst + ' ' + bus.PersNameMiddle like '%%'"

            ' _currMdiHostVm must be set through CurrentMdiHostVm before this runs. Otherwise the
            ' lookup fails and the grid is cleared.
            Dim dt As DataTable = _currMdiHostVm.GetDetails(strSql)

            'can we find the decrypted recipientTIN and replace the encrypted?
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Each TIN is decrypted in place before binding, so the grid shows plain values.
                ' `CStr` throws on a DBNull TIN, which sends control to the Catch and clears the
                ' grid.
                dt.Rows(i)("RecipientTIN") = DataEncryption.Decrypt(CStr(dt.Rows(i)("RecipientTIN")))
            Next

            dgv.DataSource = dt
            ' Clears the selection after binding so no recipient appears chosen by default.
            dgv.ClearSelection()
        Catch ex As Exception
            ' Guarded because `dgv` may itself be Nothing. In that case only the message is shown.
            If dgv IsNot Nothing Then dgv.DataSource = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "1094-C")
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Casts `Vm` to `BaseIrsFormVm` to call its `Delete`, then clears the tax fields, disables the
    ''' control and clears the change flag, in that order.
    ''' </summary>
    Public Sub Delete()
        DirectCast(Vm, BaseIrsFormVm).Delete()

        ResetTaxData()

        Me.Enabled = False
        BChange = False
    End Sub

    ''' <summary>
    ''' Disables the control and blanks the filer and tax fields without touching the recipient
    ''' grid.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears only the F-prefixed filer text boxes. No P-prefixed control, including `PPhone`, is
    ''' cleared here.
    ''' </summary>
    Public Sub ResetPayerAndRecipientData()
        FName.Text = String.Empty
        FEIN.Text = String.Empty
        FState.Text = String.Empty
        FStreet1.Text = String.Empty
        FStreet2.Text = String.Empty
        FPostal.Text = String.Empty
        FCity.Text = String.Empty
        FContactFirstName.Text = String.Empty
        FPhone.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Returns the current value of `BChange`.
    ''' </summary>
    Public Function Changes() As Boolean
        If BChange Then
            Changes = True
            Exit Function
        End If
        Changes = False
    End Function

    ''' <summary>
    ''' Returns Nothing after showing a message when the phone format or employer check fails. It
    ''' returns the validator's errors when there are any, and otherwise returns whatever
    ''' `UpdateTaxData` returns.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        If Not String.IsNullOrEmpty(PPhone.Text) Then
            ' The whole text must match, for example "(555) 123-4567"; "555-123-4567" fails. An
            ' empty phone skips this check entirely.
            Dim phoneExtensionRegex As String = "^(\(\d{3}\)\s\d{3}-\d{4})$"
            Dim phoneExtesionRegexMatchPattern As New Regex(phoneExtensionRegex)
            If Not phoneExtesionRegexMatchPattern.IsMatch(PPhone.Text) Then
                MsgBox("Phone number is invalid.", , "1094-C")
                Return Nothing
            End If
        End If

        If String.IsNullOrEmpty(FName.Text) Then
            MsgBox("Please select a Employer first.", MsgBoxStyle.Exclamation, "1094-C")
            Return Nothing
        End If
        ' Must run before validation so the validator sees the values currently on screen.
        CopyViewToVm()
        Dim dataErrors = New Validator1094C().Valid(Vm)
        If dataErrors.Count > 0 Then
            Return dataErrors
        Else
            If dataErrors.Count = 0 Then
                dataErrors = Vm.UpdateTaxData()
                ' Cleared as soon as `UpdateTaxData` returns, whatever the returned dictionary
                ' contains.
                BChange = False
            End If
            Return dataErrors
        End If
    End Function

    ''' <summary>
    ''' Clears the tax fields first so data from a previous filer does not linger. It then fills
    ''' both parts of `Vm` before `FillData` copies them to the view. The final steps clear
    ''' `BChange` so loading is not counted as an edit, and enable the control.
    ''' </summary>
    Public Sub SetViewModel(ByRef filer As Integer)
        ResetTaxData()

        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(filer)

        FillData(filer)

        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Applies the shared color scheme, then disables the form's read-only inputs. These are the
    ''' lines before the monthly table, the thirteen monthly rows (All, then Jan through Dec, with
    ''' five controls each), and the Name and EIN pairs numbered 36 through 65.
    ''' </summary>
    Private Sub IrsFor1094CUC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Call LanraNix.Utilities.View.WinForms.Style.ChangeFormColors(Me)
        Call LanraNix.Utilities.View.WinForms.Style.ChangeControlColors(Me)
        Reserved.Enabled = False
        IsALENo.Enabled = False
        IsALEYes.Enabled = False
        IsQualifying.Enabled = False
        IsReserved.Enabled = False
        Is4980h.Enabled = False
        Is98percent.Enabled = False
        TotalALE.Enabled = False
        AllEssentialOfferYes.Enabled = False
        AllEssentialOfferNo.Enabled = False
        AllALEmemberCount.Enabled = False
        AllSection4980hCount.Enabled = False
        AllAggregatedGroup.Enabled = False
        JanEssentialOfferYes.Enabled = False
        JanEssentialOfferNo.Enabled = False
        JanALEmemberCount.Enabled = False
        JanSection4980hCount.Enabled = False
        JanAggregatedGroup.Enabled = False
        FebEssentialOfferYes.Enabled = False
        FebEssentialOfferNo.Enabled = False
        FebALEmemberCount.Enabled = False
        FebSection4980hCount.Enabled = False
        FebAggregatedGroup.Enabled = False
        MarEssentialOfferYes.Enabled = False
        MarEssentialOfferNo.Enabled = False
        MarALEmemberCount.Enabled = False
        MarSection4980hCount.Enabled = False
        MarAggregatedGroup.Enabled = False
        AprEssentialOfferYes.Enabled = False
        AprEssentialOfferNo.Enabled = False
        AprALEmemberCount.Enabled = False
        AprSection4980hCount.Enabled = False
        AprAggregatedGroup.Enabled = False
        MayEssentialOfferYes.Enabled = False
        MayEssentialOfferNo.Enabled = False
        MayALEmemberCount.Enabled = False
        MaySection4980hCount.Enabled = False
        MayAggregatedGroup.Enabled = False
        JuneEssentialOfferYes.Enabled = False
        JuneEssentialOfferNo.Enabled = False
        JuneALEmemberCount.Enabled = False
        JuneSection4980hCount.Enabled = False
        JuneAggregatedGroup.Enabled = False
        JulyEssentialOfferYes.Enabled = False
        JulyEssentialOfferNo.Enabled = False
        JulyALEmemberCount.Enabled = False
        JulySection4980hCount.Enabled = False
        JulyAggregatedGroup.Enabled = False
        AugEssentialOfferYes.Enabled = False
        AugEssentialOfferNo.Enabled = False
        AugALEmemberCount.Enabled = False
        AugSection4980hCount.Enabled = False
        AugAggregatedGroup.Enabled = False
        SepEssentialOfferYes.Enabled = False
        SepEssentialOfferNo.Enabled = False
        SepALEmemberCount.Enabled = False
        SepSection4980hCount.Enabled = False
        SepAggregatedGroup.Enabled = False
        OctEssentialOfferYes.Enabled = False
        OctEssentialOfferNo.Enabled = False
        OctALEmemberCount.Enabled = False
        OctSection4980hCount.Enabled = False
        OctAggregatedGroup.Enabled = False
        NovEssentialOfferYes.Enabled = False
        NovEssentialOfferNo.Enabled = False
        NovALEmemberCount.Enabled = False
        NovSection4980hCount.Enabled = False
        NovAggregatedGroup.Enabled = False
        DecEssentialOfferYes.Enabled = False
        DecEssentialOfferNo.Enabled = False
        DecALEmemberCount.Enabled = False
        DecSection4980hCount.Enabled = False
        DecAggregatedGroup.Enabled = False
        Name36.Enabled = False
        Name37.Enabled = False
        Name38.Enabled = False
        Name39.Enabled = False
        Name40.Enabled = False
        Name41.Enabled = False
        Name42.Enabled = False
        Name43.Enabled = False
        Name44.Enabled = False
        Name45.Enabled = False
        Name46.Enabled = False
        Name47.Enabled = False
        Name48.Enabled = False
        Name49.Enabled = False
        Name50.Enabled = False
        Name51.Enabled = False
        Name52.Enabled = False
        Name53.Enabled = False
        Name54.Enabled = False
        Name55.Enabled = False
        Name56.Enabled = False
        Name57.Enabled = False
        Name58.Enabled = False
        Name59.Enabled = False
        Name60.Enabled = False
        Name61.Enabled = False
        Name62.Enabled = False
        Name63.Enabled = False
        Name64.Enabled = False
        Name65.Enabled = False
        EIN36.Enabled = False
        EIN37.Enabled = False
        EIN38.Enabled = False
        EIN39.Enabled = False
        EIN40.Enabled = False
        EIN41.Enabled = False
        EIN42.Enabled = False
        EIN43.Enabled = False
        EIN44.Enabled = False
        EIN45.Enabled = False
        EIN46.Enabled = False
        EIN47.Enabled = False
        EIN48.Enabled = False
        EIN49.Enabled = False
        EIN50.Enabled = False
        EIN51.Enabled = False
        EIN52.Enabled = False
        EIN53.Enabled = False
        EIN54.Enabled = False
        EIN55.Enabled = False
        EIN56.Enabled = False
        EIN57.Enabled = False
        EIN58.Enabled = False
        EIN59.Enabled = False
        EIN60.Enabled = False
        EIN61.Enabled = False
        EIN62.Enabled = False
        EIN63.Enabled = False
        EIN64.Enabled = False
        EIN65.Enabled = False
        ' The flag is cleared and handlers are wired only after the initial control state above is
        ' set.
        BChange = False
        SetEventHandlers()
        ' The displayed form year comes from the shared `BaseVm.SoftwareTaxYear` rather than from
        ' the loaded filer data.
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub


End Class
