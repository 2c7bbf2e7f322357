' Fills this user control's fields from stored data for one filer. FillData copies filer identity
' and address from the first row of BaseIrsFormVm.DtFiler into Vm.CurrRecipientVm.ParentFilerVm
' and the F-prefixed controls, and binds the country combo from a SQLite query. It then copies the
' saved record returned by Vm.RetrieveTaxData into the provider, contact, P3-prefixed monthly and
' P4-prefixed name/EIN controls. The filer block runs only when DtFiler has rows, and the tax
' block only when RetrieveTaxData returns rows, so either can fill while the other is skipped.
' Boolean columns are compared as text, and most checkboxes are only ever set, never cleared, so
' checks left from an earlier fill remain unless the control is reset first.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1094Cuc
    Inherits System.Windows.Forms.UserControl

#Region "Methods/Fucntions"
    ''' <summary>
    ''' Reads only row 0 of BaseIrsFormVm.DtFiler and BaseIrsFormVm.DtTax and does not load them, so
    ''' both must already hold this filer's data. filerId is used for the tax lookups and the total
    ''' count, and is stamped as the filer Id.
    ''' </summary>
    Private Sub FillData(filerId As String)
        ' The recipient view model is created on demand because the filer block below dereferences
        ' it to reach ParentFilerVm.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        ' Holds the country-code query result used to bind cboCountry. It is assigned only inside
        ' the filer block.
        Dim ds As DataSet

        ' With an empty DtFiler the whole filer section, including binding the country combo, is
        ' skipped, and only the tax section further down can run.
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            ' An existing ParentFilerVm is reused and its fields are overwritten. It is replaced
            ' only when it is missing.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The Id comes from the argument, not from DtFiler, so the caller must pass the id
            ' that matches the row already in DtFiler.
            Vm.CurrRecipientVm.ParentFilerVm.Id = filerId
            ' TaxId is stored encrypted and is decrypted before it reaches the view model and
            ' FEIN, so the in-memory value and the displayed value are both plain text.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString
            ' Joins the two name parts with one space. For example, "Acme" and "" gives "Acme "
            ' with a trailing space, because no trimming is applied.
            FName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            FEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' EntityAddress is not created here, so ParentFilerVm must already expose a non-null
            ' address object when these assignments run.
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            FStreet1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            FStreet2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString
            FCity.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString
            ' FState shows the name returned by Vm.GetStateName for the stored state code, not the
            ' raw code.
            FState.Text = Vm.GetStateName(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince)
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            ' Combines the looked-up country name and the postal code into one field, as "<country
            ' name>, <postal code>". For example, country code "US" and postal "12345" display as
            ' GetCountry("US") followed by ", 12345".
            FPostal.Text = Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode.ToString) + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode.ToString
            ' Row 0 of the count query is read without a row-count check, so Get1095CTotalNumber
            ' must return at least one row, or the indexer throws.
            TotalFormCount.Text = Vm.Get1095CTotalNumber(filerId).Rows(0)("CountTotal").ToString

            If (String.IsNullOrEmpty(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince)) Then
                FState.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince
            End If

            ' The phone holder is created lazily, like ParentFilerVm, so the assignment below
            ' always has a target.
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            FPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' The contact name is kept only in the view model. No control on this form is filled
            ' from it here.
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            ' The connection string is read from the application configuration under the name
            ' "TaxSoftwareConnection". A missing entry fails here, before any query runs.
            Dim connectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            ds = DbUtils.ExecuteSqLiteDataset(connectionString, QueryBuilder.GetAcaCountryCode)
            If Not (ds.Tables(0) Is Nothing) Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' DisplayMember and ValueMember are set before DataSource, so the binding uses
                    ' "Name" for the visible text and "Code" for SelectedValue from the start.
                    cboCountry.DisplayMember = "Name"
                    cboCountry.ValueMember = "Code"
                    cboCountry.DataSource = ds.Tables(0)
                    ' Defaults the combo to "US". This runs before the tax section, so a country
                    ' stored with the provider postal value later overrides it.
                    cboCountry.SelectedValue = "US"
                End If
            End If
        End If
        ' dt1 is used only to decide whether any saved tax record exists for this filer.
        Dim dt1 As DataTable = Vm.RetrieveTaxData(filerId)

        If dt1.Rows.Count > 0 Then
            ' Every field below calls Vm.RetrieveTaxData(filerId) again and reads row 0 of that
            ' fresh result, so each value depends on the call returning the same first row each
            ' time.
            Dim dtt As DataTable = Vm.RetrieveTaxData(filerId)

            ' Boolean columns are tested through ToString. A DBNull value becomes an empty string
            ' and therefore counts as not "True", which clears IsCorrected.
            If dtt.Rows(0)("IsCorrected").ToString() = "True" Then 'Corrected ACA
                IsCorrected.Checked = True
            Else
                IsCorrected.Checked = False
            End If
            ' Vm.Id is taken from BaseIrsFormVm.DtTax, not from the RetrieveTaxData result checked
            ' above, so DtTax must also contain a row at this point. The text must parse as an
            ' Int32, or Convert.ToInt32 throws.
            Vm.Id = Convert.ToInt32(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString)
            ' Text fields are trimmed, so values stored with padding, such as fixed-width columns,
            ' display without trailing spaces.
            FContactFirstName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("FilerContactFirstName").ToString.Trim
            FContactMI.Text = Vm.RetrieveTaxData(filerId).Rows(0)("FilerContactMI").ToString.Trim
            FContactLastName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("FilerContactLastName").ToString.Trim
            FContactSuffix.Text = Vm.RetrieveTaxData(filerId).Rows(0)("FilerContactSuffix").ToString.Trim
            PName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderName").ToString.Trim
            PEIN.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderEin").ToString.Trim
            PStreet.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderStreet").ToString.Trim
            PCity.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderCity").ToString.Trim
            PState.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderState").ToString.Trim
            PContactFirstName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderContactFirstName").ToString.Trim
            PContactMI.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderContactMI").ToString.Trim
            PContactLastName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderContactLastName").ToString.Trim
            PContactSuffix.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderContactSuffix").ToString.Trim
            ' The array size is irrelevant, because Split replaces the array with one sized by the
            ' number of "|" separators found.
            Dim providerPostalString(2) As String
            ' ProviderPostal may hold "country|postal". For example, "CA|K1A 0B1" sets PPostal to
            ' "K1A 0B1" and selects "CA" in cboCountry, while "12345" with no pipe fills PPostal
            ' and leaves the combo unchanged.
            If BaseIrsFormVm.DtTax.Rows(0)("ProviderPostal").ToString.Contains("|") Then
                providerPostalString = Split(BaseIrsFormVm.DtTax.Rows(0)("ProviderPostal").ToString, "|")
                PPostal.Text = providerPostalString(1).Trim
                ' Only the first two pieces are used, so any text after a second "|" is dropped.
                ' Selecting the country matches a row only if cboCountry was bound in the filer
                ' block above.
                cboCountry.SelectedValue = providerPostalString(0).Trim
            Else
                PPostal.Text = BaseIrsFormVm.DtTax.Rows(0)("ProviderPostal").ToString.Trim
            End If

            PPhone.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderPhone").ToString.Trim
            ' TotalALE is filled from a stored column, unlike TotalFormCount, which comes from a
            ' live count query.
            TotalALE.Text = Vm.RetrieveTaxData(filerId).Rows(0)("TotalFormForALE").ToString.Trim
            ' This box is only ever checked here. A "False" or empty value leaves whatever state
            ' IsAuthoritative already had.
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsAuthoritative").ToString() = "True" Then
                IsAuthoritative.Checked = True
            End If

            ' The Yes/No pair is tested separately against "True" and "False", so an empty value
            ' checks neither box and leaves both as they were.
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsMemberALEgroup").ToString() = "True" Then
                IsALEYes.Checked = True
            End If

            If Vm.RetrieveTaxData(filerId).Rows(0)("IsMemberALEgroup").ToString() = "False" Then
                IsALENo.Checked = True
            End If

            If Vm.RetrieveTaxData(filerId).Rows(0)("IsQualifyingOffer").ToString() = "True" Then
                IsQualifying.Checked = True
            End If

            ' These two boxes are always cleared on load, whatever the stored record contains.
            IsReserved.Checked = False
            Is4980h.Checked = False

            If Vm.RetrieveTaxData(filerId).Rows(0)("Is98percent").ToString() = "True" Then
                Is98percent.Checked = True
            End If

            ContactTitle.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ContactTitle").ToString.Trim

            ' The all-months value is three-way: empty sets neither radio, "True" sets Yes, and
            ' any other text sets No.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsEssentialOffer").ToString() = "True" Then
                    AllEssentialOfferYes.Checked = True
                Else
                    AllEssentialOfferNo.Checked = True
                End If
            End If

            ' The monthly values invert the all-months test: empty sets neither, "False" sets No,
            ' and any other text sets Yes. For example, "1" would select No for all months but Yes
            ' for January.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3JanEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3JanEssentialOffer").ToString() = "False" Then
                    JanEssentialOfferNo.Checked = True
                Else
                    JanEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3FebEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3FebEssentialOffer").ToString() = "False" Then
                    FebEssentialOfferNo.Checked = True
                Else
                    FebEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3MarEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3MarEssentialOffer").ToString() = "False" Then
                    MarEssentialOfferNo.Checked = True
                Else
                    MarEssentialOfferYes.Checked = True
                End If
            End If

            ' The April, June and July columns use the longer spellings "P3April", "P3June" and
            ' "P3July", while their controls use "Apr", "June" and "July". Column names must match
            ' these exact spellings.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilEssentialOffer").ToString() = "False" Then
                    AprEssentialOfferNo.Checked = True
                Else
                    AprEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3MayEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3MayEssentialOffer").ToString() = "False" Then
                    MayEssentialOfferNo.Checked = True
                Else
                    MayEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneEssentialOffer").ToString() = "False" Then
                    JuneEssentialOfferNo.Checked = True
                Else
                    JuneEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3JulyEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3JulyEssentialOffer").ToString() = "False" Then
                    JulyEssentialOfferNo.Checked = True
                Else
                    JulyEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3AugEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3AugEssentialOffer").ToString() = "False" Then
                    AugEssentialOfferNo.Checked = True
                Else
                    AugEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3SepEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3SepEssentialOffer").ToString() = "False" Then
                    SepEssentialOfferNo.Checked = True
                Else
                    SepEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3OctEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3OctEssentialOffer").ToString() = "False" Then
                    OctEssentialOfferNo.Checked = True
                Else
                    OctEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3NovEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3NovEssentialOffer").ToString() = "False" Then
                    NovEssentialOfferNo.Checked = True
                Else
                    NovEssentialOfferYes.Checked = True
                End If
            End If

            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3DecEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3DecEssentialOffer").ToString() = "False" Then
                    DecEssentialOfferNo.Checked = True
                Else
                    DecEssentialOfferYes.Checked = True
                End If
            End If

            ' Each month fills two count text boxes and an aggregated-group checkbox. The counts
            ' are copied as text with no numeric parsing, so any stored value appears unchanged.
            AllSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsSection4980hCount").ToString.Trim
            AllALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsALEmemberCount").ToString.Trim

            ' Aggregated-group boxes are only ever checked here, never cleared, so they keep
            ' earlier state when the column is not "True".
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsAggregatedGroup").ToString() = "True" Then
                AllAggregatedGroup.Checked = True
            End If

            JanSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JanSection4980hCount").ToString.Trim
            JanALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JanALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3JanAggregatedGroup").ToString() = "True" Then
                JanAggregatedGroup.Checked = True
            End If

            FebSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3FebSection4980hCount").ToString.Trim
            FebALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3FebALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3FebAggregatedGroup").ToString() = "True" Then
                FebAggregatedGroup.Checked = True
            End If

            MarSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3MarSection4980hCount").ToString.Trim
            MarALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3MarALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3MarAggregatedGroup").ToString() = "True" Then
                MarAggregatedGroup.Checked = True
            End If

            ' April reads the "P3April..." columns into the Apr-prefixed controls. Renaming either
            ' side breaks this mapping.
            AprSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilSection4980hCount").ToString.Trim
            AprALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilAggregatedGroup").ToString() = "True" Then
                AprAggregatedGroup.Checked = True
            End If

            MaySection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3MaySection4980hCount").ToString.Trim
            MayALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3MayALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3MayAggregatedGroup").ToString() = "True" Then
                MayAggregatedGroup.Checked = True
            End If

            ' June and July use full month names in both the column and the control names, unlike
            ' the three-letter months around them.
            JuneSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneSection4980hCount").ToString.Trim
            JuneALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneAggregatedGroup").ToString() = "True" Then
                JuneAggregatedGroup.Checked = True
            End If

            JulySection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JulySection4980hCount").ToString.Trim
            JulyALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JulyALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3JulyAggregatedGroup").ToString() = "True" Then
                JulyAggregatedGroup.Checked = True
            End If

            AugSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AugSection4980hCount").ToString.Trim
            AugALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AugALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3AugAggregatedGroup").ToString() = "True" Then
                AugAggregatedGroup.Checked = True
            End If

            SepSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3SepSection4980hCount").ToString.Trim
            SepALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3SepALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3SepAggregatedGroup").ToString() = "True" Then
                SepAggregatedGroup.Checked = True
            End If

            OctSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3OctSection4980hCount").ToString.Trim
            OctALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3OctALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3OctAggregatedGroup").ToString() = "True" Then
                OctAggregatedGroup.Checked = True
            End If

            NovSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3NovSection4980hCount").ToString.Trim
            NovALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3NovALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3NovAggregatedGroup").ToString() = "True" Then
                NovAggregatedGroup.Checked = True
            End If

            ' December closes the monthly grid. This is the last month, and no totals are computed
            ' from the twelve rows.
            DecSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3DecSection4980hCount").ToString.Trim
            DecALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3DecALEmemberCount").ToString.Trim

            If Vm.RetrieveTaxData(filerId).Rows(0)("P3DecAggregatedGroup").ToString() = "True" Then
                DecAggregatedGroup.Checked = True
            End If

            ' Part 4 covers rows 36 through 65, thirty name/EIN pairs in all. Columns follow the
            ' pattern P4L{n}Name and P4L{n}EIN, and map to Name{n} and EIN{n}.
            Name36.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L36Name").ToString.Trim
            Name37.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L37Name").ToString.Trim
            Name38.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L38Name").ToString.Trim
            Name39.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L39Name").ToString.Trim
            Name40.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L40Name").ToString.Trim
            Name41.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L41Name").ToString.Trim
            Name42.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L42Name").ToString.Trim
            Name43.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L43Name").ToString.Trim
            Name44.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L44Name").ToString.Trim
            Name45.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L45Name").ToString.Trim
            Name46.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L46Name").ToString.Trim
            Name47.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L47Name").ToString.Trim
            Name48.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L48Name").ToString.Trim
            Name49.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L49Name").ToString.Trim
            Name50.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L50Name").ToString.Trim
            Name51.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L51Name").ToString.Trim
            Name52.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L52Name").ToString.Trim
            Name53.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L53Name").ToString.Trim
            Name54.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L54Name").ToString.Trim
            Name55.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L55Name").ToString.Trim
            Name56.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L56Name").ToString.Trim
            Name57.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L57Name").ToString.Trim
            Name58.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L58Name").ToString.Trim
            Name59.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L59Name").ToString.Trim
            Name60.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L60Name").ToString.Trim
            Name61.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L61Name").ToString.Trim
            Name62.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L62Name").ToString.Trim
            Name63.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L63Name").ToString.Trim
            Name64.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L64Name").ToString.Trim
            Name65.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L65Name").ToString.Trim
            ' These EINs are shown as stored, with only Trim applied, unlike the filer TaxId,
            ' which passes through DataEncryption.Decrypt.
            EIN36.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L36EIN").ToString.Trim
            EIN37.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L37EIN").ToString.Trim
            EIN38.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L38EIN").ToString.Trim
            EIN39.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L39EIN").ToString.Trim
            EIN40.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L40EIN").ToString.Trim
            EIN41.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L41EIN").ToString.Trim
            EIN42.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L42EIN").ToString.Trim
            EIN43.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L43EIN").ToString.Trim
            EIN44.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L44EIN").ToString.Trim
            EIN45.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L45EIN").ToString.Trim
            EIN46.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L46EIN").ToString.Trim
            EIN47.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L47EIN").ToString.Trim
            EIN48.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L48EIN").ToString.Trim
            EIN49.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L49EIN").ToString.Trim
            EIN50.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L50EIN").ToString.Trim
            EIN51.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L51EIN").ToString.Trim
            EIN52.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L52EIN").ToString.Trim
            EIN53.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L53EIN").ToString.Trim
            EIN54.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L54EIN").ToString.Trim
            EIN55.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L55EIN").ToString.Trim
            EIN56.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L56EIN").ToString.Trim
            EIN57.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L57EIN").ToString.Trim
            EIN58.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L58EIN").ToString.Trim
            EIN59.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L59EIN").ToString.Trim
            EIN60.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L60EIN").ToString.Trim
            EIN61.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L61EIN").ToString.Trim
            EIN62.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L62EIN").ToString.Trim
            EIN63.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L63EIN").ToString.Trim
            EIN64.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L64EIN").ToString.Trim
            ' Row 65 is the last pair, so extending the list needs matching P4L-numbered columns,
            ' controls and assignments.
            EIN65.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L65EIN").ToString.Trim
        End If
    End Sub
#End Region

End Class
