' Moves what the user entered on this form control into the shared view model `Vm`, then hands off
' to `CopyDataToList`. Text boxes are copied with surrounding spaces trimmed. Single check boxes
' become `True` or `False`. Paired Yes/No boxes become `True`, `False` or `Nothing` when neither
' is checked. The provider postal value is rebuilt from the country selection and postal text. A
' few fields are set to fixed values whatever the screen shows. `CopyDataToList` is called last,
' so it runs only after every `Vm` field in this method has been written in this pass.
Partial Public Class IrsForm1094Cuc
    Inherits System.Windows.Forms.UserControl

    Private Sub CopyViewToVm()
        Vm.FilerContactFirstName = FContactFirstName.Text.Trim
        Vm.FilerContactMid = FContactMI.Text.Trim
        Vm.FilerContactLastName = FContactLastName.Text.Trim
        Vm.FilerContactSuffix = FContactSuffix.Text.Trim
        ' `Postal` keeps the bare trimmed postal text, while `ProviderPostal` below stores the
        ' country-qualified form, so both shapes are available from `Vm`.
        Vm.Postal = PPostal.Text.Trim
        Vm.ProviderName = PName.Text.Trim
        Vm.ProviderEin = PEIN.Text.Trim
        Vm.ProviderStreet = PStreet.Text.Trim
        Vm.ProviderCity = PCity.Text.Trim
        Vm.ProviderState = PState.Text.Trim
        ' This takes the combo box's bound value object rather than its displayed text, so it
        ' depends on how the combo's value member is set up.
        Vm.Country = cboCountry.SelectedValue
        ' If the trimmed postal is empty the result is an empty string; otherwise the country
        ' value and the postal are joined by a pipe. For example, country value `X` and postal
        ' text `" 123 "` give `"X|123"`. `IIf` evaluates both branches, so the concatenation runs
        ' even when the postal is empty.
        Vm.ProviderPostal = IIf(String.IsNullOrEmpty(PPostal.Text.Trim), "", cboCountry.SelectedValue + "|" + PPostal.Text.Trim)
        Vm.ProviderContactFirstName = PContactFirstName.Text.Trim
        Vm.ProviderContactMidname = PContactMI.Text.Trim
        Vm.ProviderContactLastName = PContactLastName.Text.Trim
        Vm.ProviderContactSuffix = PContactSuffix.Text.Trim
        Vm.ProviderPhone = PPhone.Text.Trim
        Vm.TotalFormCount = TotalFormCount.Text
        ' Checked maps to `True`, and anything else, including an indeterminate check state, maps
        ' to `False`.
        If IsAuthoritative.Checked Then
            Vm.IsAuthoritative = True
        Else
            Vm.IsAuthoritative = False
        End If
        Vm.TotalFormForALE = TotalALE.Text.Trim
        ' A Yes/No pair gives three outcomes. Yes wins if checked, No gives `False`, and neither
        ' checked gives `Nothing`. If the target property is a plain `Boolean`, that `Nothing`
        ' reads back as `False`, so "unanswered" is only kept when the property is nullable.
        If IsALEYes.Checked Then
            Vm.IsMemberALEgroup = True
        ElseIf IsALENo.Checked Then
            Vm.IsMemberALEgroup = False
        Else
            Vm.IsMemberALEgroup = Nothing
        End If
        If IsQualifying.Checked Then
            Vm.IsQualifyingOffer = True
        Else
            Vm.IsQualifyingOffer = False
        End If
        ' These two flags are always written as `False` here, regardless of any control on the
        ' screen.
        Vm.IsReserved = False

        Vm.IsSection4980H = False
        If Is98percent.Checked Then
            Vm.Is98Percent = True
        Else
            Vm.Is98Percent = False
        End If

        Vm.ContactTitle = ContactTitle.Text.Trim
        ' The all-months row uses the same three-way Yes/No mapping and the same pair of trimmed
        ' count fields plus an aggregated-group check box as each month row that follows.
        If AllEssentialOfferYes.Checked Then
            Vm.P3AllMonthsEssentitalOffer = True
        ElseIf AllEssentialOfferNo.Checked Then
            Vm.P3AllMonthsEssentitalOffer = False
        Else
            Vm.P3AllMonthsEssentitalOffer = Nothing
        End If
        Vm.P3AllMonthsSection4980HCount = AllSection4980hCount.Text.Trim
        Vm.P3AllMonthsALEmemberCount = AllALEmemberCount.Text.Trim
        If AllAggregatedGroup.Checked Then
            Vm.P3AllMonthsAggregatedGroup = True
        Else
            Vm.P3AllMonthsAggregatedGroup = False
        End If
        ' Each month from January to December repeats this block: a three-way offer answer, two
        ' trimmed count texts, and a two-way aggregated-group flag. Changing one month's mapping
        ' means changing all twelve plus the all-months row to keep them consistent.
        If JanEssentialOfferYes.Checked Then
            Vm.P3JanEssentitalOffer = True
        ElseIf JanEssentialOfferNo.Checked Then
            Vm.P3JanEssentitalOffer = False
        Else
            Vm.P3JanEssentitalOffer = Nothing
        End If
        Vm.P3JanSection4980HCount = JanSection4980hCount.Text.Trim
        Vm.P3JanALEmemberCount = JanALEmemberCount.Text.Trim
        If JanAggregatedGroup.Checked Then
            Vm.P3JanAggregatedGroup = True
        Else
            Vm.P3JanAggregatedGroup = False
        End If
        If FebEssentialOfferYes.Checked Then
            Vm.P3FebEssentitalOffer = True
        ElseIf FebEssentialOfferNo.Checked Then
            Vm.P3FebEssentitalOffer = False
        Else
            Vm.P3FebEssentitalOffer = Nothing
        End If
        Vm.P3FebSection4980HCount = FebSection4980hCount.Text.Trim
        Vm.P3FebALEmemberCount = FebALEmemberCount.Text.Trim
        If FebAggregatedGroup.Checked Then
            Vm.P3FebAggregatedGroup = True
        Else
            Vm.P3FebAggregatedGroup = False
        End If

        ' The month blocks are independent, so a missing or reordered block only affects that
        ' month's `Vm` fields, not the others.
        If MarEssentialOfferYes.Checked Then
            Vm.P3MarEssentitalOffer = True
        ElseIf MarEssentialOfferNo.Checked Then
            Vm.P3MarEssentitalOffer = False
        Else
            Vm.P3MarEssentitalOffer = Nothing
        End If

        Vm.P3MarSection4980HCount = MarSection4980hCount.Text.Trim
        Vm.P3MarALEmemberCount = MarALEmemberCount.Text.Trim
        If MarAggregatedGroup.Checked Then
            Vm.P3MarAggregatedGroup = True
        Else
            Vm.P3MarAggregatedGroup = False
        End If

        ' The April target properties use the name `April` rather than the `Apr` prefix used by
        ' the controls, so the names do not match one to one.
        If AprEssentialOfferYes.Checked Then
            Vm.P3AprilEssentitalOffer = True
        ElseIf AprEssentialOfferNo.Checked Then
            Vm.P3AprilEssentitalOffer = False
        Else
            Vm.P3AprilEssentitalOffer = Nothing
        End If
        Vm.P3AprilSection4980HCount = AprSection4980hCount.Text.Trim
        Vm.P3AprilALEmemberCount = AprALEmemberCount.Text.Trim
        If AprAggregatedGroup.Checked Then
            Vm.P3AprilAggregatedGroup = True
        Else
            Vm.P3AprilAggregatedGroup = False
        End If
        If MayEssentialOfferYes.Checked Then
            Vm.P3MayEssentitalOffer = True
        ElseIf MayEssentialOfferNo.Checked Then
            Vm.P3MayEssentitalOffer = False
        Else
            Vm.P3MayEssentitalOffer = Nothing
        End If
        Vm.P3MaySection4980HCount = MaySection4980hCount.Text.Trim
        Vm.P3MayALEmemberCount = MayALEmemberCount.Text.Trim
        If MayAggregatedGroup.Checked Then
            Vm.P3MayAggregatedGroup = True
        Else
            Vm.P3MayAggregatedGroup = False
        End If
        If JuneEssentialOfferYes.Checked Then
            Vm.P3JuneEssentitalOffer = True
        ElseIf JuneEssentialOfferNo.Checked Then
            Vm.P3JuneEssentitalOffer = False
        Else
            Vm.P3JuneEssentitalOffer = Nothing
        End If
        Vm.P3JuneSection4980HCount = JuneSection4980hCount.Text.Trim
        Vm.P3JuneALEmemberCount = JuneALEmemberCount.Text.Trim
        If JuneAggregatedGroup.Checked Then
            Vm.P3JuneAggregatedGroup = True
        Else
            Vm.P3JuneAggregatedGroup = False
        End If

        ' July follows the identical pattern, with no shared helper between the months.
        If JulyEssentialOfferYes.Checked Then
            Vm.P3JulyEssentitalOffer = True
        ElseIf JulyEssentialOfferNo.Checked Then
            Vm.P3JulyEssentitalOffer = False
        Else
            Vm.P3JulyEssentitalOffer = Nothing
        End If
        Vm.P3JulySection4980HCount = JulySection4980hCount.Text.Trim
        Vm.P3JulyALEmemberCount = JulyALEmemberCount.Text.Trim
        If JulyAggregatedGroup.Checked Then
            Vm.P3JulyAggregatedGroup = True
        Else
            Vm.P3JulyAggregatedGroup = False
        End If
        If AugEssentialOfferYes.Checked Then
            Vm.P3AugEssentitalOffer = True
        ElseIf AugEssentialOfferNo.Checked Then
            Vm.P3AugEssentitalOffer = False
        Else
            Vm.P3AugEssentitalOffer = Nothing
        End If
        Vm.P3AugSection4980HCount = AugSection4980hCount.Text.Trim
        Vm.P3AugALEmemberCount = AugALEmemberCount.Text.Trim
        If AugAggregatedGroup.Checked Then
            Vm.P3AugAggregatedGroup = True
        Else
            Vm.P3AugAggregatedGroup = False
        End If
        If SepEssentialOfferYes.Checked Then
            Vm.P3SepEssentitalOffer = True
        ElseIf SepEssentialOfferNo.Checked Then
            Vm.P3SepEssentitalOffer = False
        Else
            Vm.P3SepEssentitalOffer = Nothing
        End If
        Vm.P3SepSection4980HCount = SepSection4980hCount.Text.Trim
        Vm.P3SepALEmemberCount = SepALEmemberCount.Text.Trim
        If SepAggregatedGroup.Checked Then
            Vm.P3SepAggregatedGroup = True
        Else
            Vm.P3SepAggregatedGroup = False
        End If
        ' The October controls use the `Oct` prefix, but the `Vm` properties use `Otc`; both are
        ' used exactly as named.
        If OctEssentialOfferYes.Checked Then
            Vm.P3OtcEssentitalOffer = True
        ElseIf OctEssentialOfferNo.Checked Then
            Vm.P3OtcEssentitalOffer = False
        Else
            Vm.P3OtcEssentitalOffer = Nothing
        End If
        Vm.P3OtcSection4980HCount = OctSection4980hCount.Text.Trim
        Vm.P3OtcALEmemberCount = OctALEmemberCount.Text.Trim
        If OctAggregatedGroup.Checked Then
            Vm.P3OtcAggregatedGroup = True
        Else
            Vm.P3OtcAggregatedGroup = False
        End If

        ' November and December continue the pattern and close out the twelve month rows.
        If NovEssentialOfferYes.Checked Then
            Vm.P3NovEssentitalOffer = True
        ElseIf NovEssentialOfferNo.Checked Then
            Vm.P3NovEssentitalOffer = False
        Else
            Vm.P3NovEssentitalOffer = Nothing
        End If

        Vm.P3NovSection4980HCount = NovSection4980hCount.Text.Trim
        Vm.P3NovALEmemberCount = NovALEmemberCount.Text.Trim
        If NovAggregatedGroup.Checked Then
            Vm.P3NovAggregatedGroup = True
        Else
            Vm.P3NovAggregatedGroup = False
        End If
        If DecEssentialOfferYes.Checked Then
            Vm.P3DecEssentitalOffer = True
        ElseIf DecEssentialOfferNo.Checked Then
            Vm.P3DecEssentitalOffer = False
        Else
            Vm.P3DecEssentitalOffer = Nothing
        End If

        Vm.P3DecSection4980HCount = DecSection4980hCount.Text.Trim
        Vm.P3DecALEmemberCount = DecALEmemberCount.Text.Trim
        If DecAggregatedGroup.Checked Then
            Vm.P3DecAggregatedGroup = True
        Else
            Vm.P3DecAggregatedGroup = False
        End If

        ' `Name36` through `Name65` are copied one by one into `Vm` properties of the same number.
        ' They pair with `EIN36` through `EIN65` below by matching number.
        Vm.Name36 = Name36.Text.Trim
        Vm.Name37 = Name37.Text.Trim
        Vm.Name38 = Name38.Text.Trim
        Vm.Name39 = Name39.Text.Trim
        Vm.Name40 = Name40.Text.Trim

        Vm.Name41 = Name41.Text.Trim
        Vm.Name42 = Name42.Text.Trim
        Vm.Name43 = Name43.Text.Trim
        Vm.Name44 = Name44.Text.Trim
        Vm.Name45 = Name45.Text.Trim

        Vm.Name46 = Name46.Text.Trim
        Vm.Name47 = Name47.Text.Trim
        Vm.Name48 = Name48.Text.Trim
        Vm.Name49 = Name49.Text.Trim
        Vm.Name50 = Name50.Text.Trim

        Vm.Name51 = Name51.Text.Trim
        Vm.Name52 = Name52.Text.Trim
        Vm.Name53 = Name53.Text.Trim
        Vm.Name54 = Name54.Text.Trim
        Vm.Name55 = Name55.Text.Trim

        Vm.Name56 = Name56.Text.Trim
        Vm.Name57 = Name57.Text.Trim
        Vm.Name58 = Name58.Text.Trim
        Vm.Name59 = Name59.Text.Trim
        Vm.Name60 = Name60.Text.Trim

        Vm.Name61 = Name61.Text.Trim
        Vm.Name62 = Name62.Text.Trim
        Vm.Name63 = Name63.Text.Trim
        Vm.Name64 = Name64.Text.Trim
        Vm.Name65 = Name65.Text.Trim


        ' The EIN fields are trimmed text only, with no format check or digit stripping applied
        ' here.
        Vm.Ein36 = EIN36.Text.Trim
        Vm.Ein37 = EIN37.Text.Trim
        Vm.Ein38 = EIN38.Text.Trim
        Vm.Ein39 = EIN39.Text.Trim
        Vm.Ein40 = EIN40.Text.Trim

        Vm.Ein41 = EIN41.Text.Trim
        Vm.Ein42 = EIN42.Text.Trim
        Vm.Ein43 = EIN43.Text.Trim
        Vm.Ein44 = EIN44.Text.Trim
        Vm.Ein45 = EIN45.Text.Trim

        Vm.Ein46 = EIN46.Text.Trim
        Vm.Ein47 = EIN47.Text.Trim
        Vm.Ein48 = EIN48.Text.Trim
        Vm.Ein49 = EIN49.Text.Trim
        Vm.Ein50 = EIN50.Text.Trim

        Vm.Ein51 = EIN51.Text.Trim
        Vm.Ein52 = EIN52.Text.Trim
        Vm.Ein53 = EIN53.Text.Trim
        Vm.Ein54 = EIN54.Text.Trim
        Vm.Ein55 = EIN55.Text.Trim

        Vm.Ein56 = EIN56.Text.Trim
        Vm.Ein57 = EIN57.Text.Trim
        Vm.Ein58 = EIN58.Text.Trim
        Vm.Ein59 = EIN59.Text.Trim
        Vm.Ein60 = EIN60.Text.Trim

        Vm.Ein61 = EIN61.Text.Trim
        Vm.Ein62 = EIN62.Text.Trim
        Vm.Ein63 = EIN63.Text.Trim
        Vm.Ein64 = EIN64.Text.Trim
        Vm.Ein65 = EIN65.Text.Trim
        ' The corrected flag is a single check box, so there is no unanswered state; unchecked
        ' means `False`.
        If IsCorrected.Checked Then
            Vm.IsCorrected = True
        Else
            Vm.IsCorrected = False
        End If
        ' `Filing` and `ProviderReserved` are fixed values set on every copy, not read from the
        ' form.
        Vm.Filing = 1
        Vm.ProviderReserved = True
        ' This runs last so that it sees the complete set of `Vm` values assigned above. Moving it
        ' earlier would let it work with values left over from the previous copy.
        CopyDataToList()
    End Sub

End Class
