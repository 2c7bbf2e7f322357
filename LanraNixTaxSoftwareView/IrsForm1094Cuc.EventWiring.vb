' Connects the form's check boxes and text boxes to two shared change handlers, and copies the
' monthly and per-member entries from the controls into list properties on Vm. SetEventHandlers
' attaches CheckBox_CheckedChanged to each check box it lists and TextBox_TextChanged to each text
' box it lists, so edits from many controls reach the same two handlers. CopyDataToList reads the
' control state at the moment it is called and rebuilds each list on Vm from scratch. Month lists
' run January to December, and member lists run through the controls numbered 36 to 65. The two
' methods share no state of their own; they only touch the designer controls and Vm.
Imports LanraNix.TaxSoftware.ViewModel
Partial Public Class IrsForm1094Cuc
    Inherits UserControl

    ''' <summary>
    ''' Each AddHandler adds one more delegate to the event. If this method ran a second time on the
    ''' same instance, every listed control would call its handler twice per change.
    ''' </summary>
    Private Sub SetEventHandlers()
        ' Check boxes go to CheckBox_CheckedChanged and text boxes to TextBox_TextChanged,
        ' matching the event each control type raises. CheckedChanged is raised whenever Checked
        ' flips in either direction, including when code sets it.
        AddHandler IsAuthoritative.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler TotalALE.TextChanged, AddressOf TextBox_TextChanged
        AddHandler IsALEYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler IsALENo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler IsQualifying.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Is98percent.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler ContactTitle.TextChanged, AddressOf TextBox_TextChanged
        ' The All row and each month row wire three check boxes: offer Yes, offer No and
        ' aggregated group. The All-row controls are wired here, but CopyDataToList does not read
        ' them.
        AddHandler AllEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AllEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AllAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JanEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JanEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JanAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler FebEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler FebEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler FebAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MarEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MarEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MarAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AprEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AprEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AprAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MayEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MayEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler MayAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JuneEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JuneEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JuneAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JulyEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JulyEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler JulyAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AugEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AugEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler AugAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler SepEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler SepEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler SepAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler OctEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler OctEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler OctAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler NovEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler NovEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler NovAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler DecEssentialOfferYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler DecEssentialOfferNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler DecAggregatedGroup.CheckedChanged, AddressOf CheckBox_CheckedChanged
        ' Count boxes raise TextChanged on every keystroke, not only when editing ends. The
        ' handler therefore sees partial values, such as an empty string or a single digit, while
        ' the user types.
        AddHandler AllSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AllALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JanSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JanALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler FebSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler FebALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler MarSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler MarALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AprSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AprALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler MaySection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler MayALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JuneSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JuneALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JulySection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler JulyALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AugSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler AugALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler SepSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler SepALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler OctSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler OctALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler NovSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler NovALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler DecSection4980hCount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler DecALEmemberCount.TextChanged, AddressOf TextBox_TextChanged
        ' Name and EIN boxes come in numbered pairs from 36 through 65. CopyDataToList rebuilds
        ' the same suffix range as strings, so renaming or renumbering these controls must keep
        ' both methods in step.
        AddHandler Name36.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN36.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name37.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN37.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name38.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN38.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name39.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN39.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name40.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN40.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name41.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN41.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name42.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN42.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name43.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN43.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name44.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN44.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name45.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN45.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name46.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN46.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name47.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN47.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name48.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN48.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name49.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN49.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name50.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN50.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name51.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN51.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name52.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN52.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name53.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN53.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name54.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN54.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name55.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN55.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name56.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN56.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name57.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN57.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name58.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN58.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name59.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN59.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name60.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN60.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name61.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN61.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name62.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN62.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name63.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN63.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name64.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN64.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Name65.TextChanged, AddressOf TextBox_TextChanged
        AddHandler EIN65.TextChanged, AddressOf TextBox_TextChanged


    End Sub

    ''' <summary>
    ''' Snapshots the current control values into Vm, so it must run after the controls hold the
    ''' values wanted. It stores raw text and flags only; no parsing or validation of counts happens
    ''' here.
    ''' </summary>
    Private Sub CopyDataToList()

        ' Each list is replaced with a new instance on every call rather than cleared, so values
        ' from an earlier call do not linger in it. Inserting at an index equal to the current
        ' Count behaves like Add. The indices must stay in 0, 1, 2 order, because Insert at an
        ' index beyond Count throws ArgumentOutOfRangeException.
        Vm.CheckEssentialList = New List(Of Boolean)
        ' The index is the month minus one: January is 0 and December is 11. For example, a
        ' checked MayEssentialOfferYes puts True at index 4.
        Vm.CheckEssentialList.Insert(0, JanEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(1, FebEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(2, MarEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(3, AprEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(4, MayEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(5, JuneEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(6, JulyEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(7, AugEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(8, SepEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(9, OctEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(10, NovEssentialOfferYes.Checked)
        Vm.CheckEssentialList.Insert(11, DecEssentialOfferYes.Checked)

        ' Yes and No states are kept in separate lists and read independently. Nothing here forces
        ' them to differ, so a month with neither box checked gives False at the same index in
        ' both lists.
        Vm.CheckEssentialListNo = New List(Of Boolean)
        Vm.CheckEssentialListNo.Insert(0, JanEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(1, FebEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(2, MarEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(3, AprEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(4, MayEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(5, JuneEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(6, JulyEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(7, AugEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(8, SepEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(9, OctEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(10, NovEssentialOfferNo.Checked)
        Vm.CheckEssentialListNo.Insert(11, DecEssentialOfferNo.Checked)

        ' Aggregated-group flags follow the same January=0 to December=11 layout, so the three
        ' Boolean lists line up index by index.
        Vm.CheckGroupList = New List(Of Boolean)
        Vm.CheckGroupList.Insert(0, JanAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(1, FebAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(2, MarAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(3, AprAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(4, MayAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(5, JuneAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(6, JulyAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(7, AugAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(8, SepAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(9, OctAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(10, NovAggregatedGroup.Checked)
        Vm.CheckGroupList.Insert(11, DecAggregatedGroup.Checked)

        ' Member counts are copied as raw Text, neither trimmed nor parsed. A blank box yields an
        ' empty string at that month's index, and non-numeric text passes through unchanged.
        Vm.TotalALEList = New List(Of String)
        Vm.TotalALEList.Insert(0, JanALEmemberCount.Text)
        Vm.TotalALEList.Insert(1, FebALEmemberCount.Text)
        Vm.TotalALEList.Insert(2, MarALEmemberCount.Text)
        Vm.TotalALEList.Insert(3, AprALEmemberCount.Text)
        Vm.TotalALEList.Insert(4, MayALEmemberCount.Text)
        Vm.TotalALEList.Insert(5, JuneALEmemberCount.Text)
        Vm.TotalALEList.Insert(6, JulyALEmemberCount.Text)
        Vm.TotalALEList.Insert(7, AugALEmemberCount.Text)
        Vm.TotalALEList.Insert(8, SepALEmemberCount.Text)
        Vm.TotalALEList.Insert(9, OctALEmemberCount.Text)
        Vm.TotalALEList.Insert(10, NovALEmemberCount.Text)
        Vm.TotalALEList.Insert(11, DecALEmemberCount.Text)

        ' The same raw-text rule and month indexing apply as for TotalALEList, so index i of both
        ' string lists refers to the same month.
        Vm.Section4980HList = New List(Of String)
        Vm.Section4980HList.Insert(0, JanSection4980hCount.Text)
        Vm.Section4980HList.Insert(1, FebSection4980hCount.Text)
        Vm.Section4980HList.Insert(2, MarSection4980hCount.Text)
        Vm.Section4980HList.Insert(3, AprSection4980hCount.Text)
        Vm.Section4980HList.Insert(4, MaySection4980hCount.Text)
        Vm.Section4980HList.Insert(5, JuneSection4980hCount.Text)
        Vm.Section4980HList.Insert(6, JulySection4980hCount.Text)
        Vm.Section4980HList.Insert(7, AugSection4980hCount.Text)
        Vm.Section4980HList.Insert(8, SepSection4980hCount.Text)
        Vm.Section4980HList.Insert(9, OctSection4980hCount.Text)
        Vm.Section4980HList.Insert(10, NovSection4980hCount.Text)
        Vm.Section4980HList.Insert(11, DecSection4980hCount.Text)

        ' The 30 member names are gathered by building control names at run time instead of
        ' referencing each box. This only works while the designer controls keep the exact names
        ' Name36 to Name65.
        Vm.ALENameList = New List(Of String)
        Dim Name As New TextBox
        Dim NameBox As TextBox
        ' Counter 0 maps to Name36 and counter 29 to Name65. For example, counter 4 looks up
        ' Name40 and stores its text at index 4.
        For NameCounter = 0 To 29
            ' Controls.Find with True also searches nested containers, so the boxes may sit inside
            ' panels or group boxes. FirstOrDefault yields Nothing when no control has that name,
            ' and the next line then throws NullReferenceException. A match that is not a TextBox
            ' makes CType throw InvalidCastException.
            Name = CType(Me.Controls.Find("Name" & (NameCounter + 36), True).FirstOrDefault, TextBox)
            ' Names are trimmed, so leading and trailing spaces are dropped, and a box holding
            ' only spaces stores an empty string.
            Vm.ALENameList.Insert(NameCounter, Name.Text.Trim())
        Next
        ' EINs use the same 36-based offset, so index i of ALEEINList pairs with index i of
        ' ALENameList for the same member row.
        Vm.ALEEINList = New List(Of String)
        NameBox = New TextBox
        For NameBoxCounter = 0 To 29
            ' The lookup and its failure cases match the name loop: a missing EIN control gives
            ' Nothing, and reading Text on the next line then throws.
            NameBox = CType(Me.Controls.Find("EIN" & (NameBoxCounter + 36), True).FirstOrDefault, TextBox)
            ' Unlike names, EIN text is stored without trimming, so surrounding spaces reach Vm
            ' exactly as typed.
            Vm.ALEEINList.Insert(NameBoxCounter, NameBox.Text)
        Next

    End Sub

End Class
