Namespace ViewModel

    ''' <summary>
    ''' Form 1094-C of an ALE member (a payer), stored in IrsFormData1094C (one row a payer): the contact
    ''' and designated government entity (Part I), the transmittal (Part II), the monthly lines (Part III)
    ''' and the other members of its aggregated group (Part IV). The screen's property names are kept.
    ''' </summary>
    Public Class IrsForm1094Cvm
        Inherits BaseIrsFormVm

        ''' <summary>
        ''' Takes the recipient view model, whose ParentFilerVm supplies the payer Id that
        ''' UpdateTaxData saves under, even though the 1094-C row itself has no recipient.
        ''' </summary>
        Public Sub New(currRecipientVm As RecipientVm)
            ' The recipient view model is handed to the base class, where UpdateTaxData reads it
            ' back as CurrRecipientVm.
            MyBase.New(currRecipientVm)
        End Sub

        ''' <summary>
        ''' Names the table that holds the 1094-C rows. The queries in RetrieveTaxData also spell
        ''' out IrsFormData1094C, so renaming the table means changing both this value and those
        ''' queries.
        ''' </summary>
        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1094C"
            End Get
        End Property

        Public ReadOnly Property F1094CInstruction As String = "i109495c.pdf"

        Public Property FilerContactFirstName As String = String.Empty
        Public Property FilerContactMid As String = String.Empty
        Public Property FilerContactLastName As String = String.Empty
        Public Property FilerContactSuffix As String = String.Empty
        Public Property Postal As String = String.Empty
        Public Property ProviderName As String = String.Empty
        Public Property ProviderEin As String = String.Empty
        Public Property ProviderStreet As String = String.Empty
        Public Property ProviderCity As String = String.Empty
        Public Property ProviderState As String = String.Empty
        Public Property Country As String = String.Empty
        Public Property ProviderPostal As String = String.Empty
        ''' <summary>
        ''' The entity's own contact person. ProviderContactMidname is saved as ProviderContactMI.
        ''' </summary>
        Public Property ProviderContactFirstName As String = String.Empty
        Public Property ProviderContactMidname As String = String.Empty
        Public Property ProviderContactLastName As String = String.Empty
        Public Property ProviderContactSuffix As String = String.Empty
        Public Property ProviderPhone As String = String.Empty
        Public Property TotalFormCount As String = String.Empty
        Public Property TotalFormForALE As String = String.Empty
        Public Property ContactTitle As String = String.Empty
        Public Property IsAuthoritative As Boolean
        Public Property IsQualifyingOffer As Boolean
        Public Property IsReserved As Boolean
        Public Property IsSection4980H As Boolean
        Public Property Is98Percent As Boolean
        Public Property IsCorrected As Boolean
        Public Property ProviderReserved As Boolean
        Public Property IsMemberALEgroup As Boolean?
        Public Property Filing As Integer
        Public Property Id As Integer
        ''' <summary>
        ''' Part III takes four values per month, plus an all-months row. The offer answer is a
        ''' nullable Boolean so it can remain unanswered. The two counts are strings, so blanks and
        ''' dashes survive until Valid checks them. The misspelt Essentital and the Otc months are
        ''' saved under the column names EssentialOffer and Oct.
        ''' </summary>
        Public Property P3AllMonthsEssentitalOffer As Boolean?
        ''' <summary>
        ''' Valid checks the all-months counts directly. It checks the month counts only through
        ''' TotalALEList and Section4980HList, not through these properties.
        ''' </summary>
        Public Property P3AllMonthsSection4980HCount As String = String.Empty
        Public Property P3AllMonthsALEmemberCount As String = String.Empty
        Public Property P3AllMonthsAggregatedGroup As Boolean
        Public Property P3JanEssentitalOffer As Boolean?
        Public Property P3JanSection4980HCount As String = String.Empty
        Public Property P3JanALEmemberCount As String = String.Empty
        Public Property P3JanAggregatedGroup As Boolean
        Public Property P3FebEssentitalOffer As Boolean?
        Public Property P3FebSection4980HCount As String = String.Empty
        Public Property P3FebALEmemberCount As String = String.Empty
        Public Property P3FebAggregatedGroup As Boolean
        Public Property P3MarEssentitalOffer As Boolean?
        Public Property P3MarSection4980HCount As String = String.Empty
        Public Property P3MarALEmemberCount As String = String.Empty
        Public Property P3MarAggregatedGroup As Boolean
        Public Property P3AprilEssentitalOffer As Boolean?
        Public Property P3AprilSection4980HCount As String = String.Empty
        Public Property P3AprilALEmemberCount As String = String.Empty
        Public Property P3AprilAggregatedGroup As Boolean
        Public Property P3MayEssentitalOffer As Boolean?
        Public Property P3MaySection4980HCount As String = String.Empty
        Public Property P3MayALEmemberCount As String = String.Empty
        Public Property P3MayAggregatedGroup As Boolean
        Public Property P3JuneEssentitalOffer As Boolean?
        Public Property P3JuneSection4980HCount As String = String.Empty
        Public Property P3JuneALEmemberCount As String = String.Empty
        Public Property P3JuneAggregatedGroup As Boolean
        Public Property P3JulyEssentitalOffer As Boolean?
        Public Property P3JulySection4980HCount As String = String.Empty
        Public Property P3JulyALEmemberCount As String = String.Empty
        Public Property P3JulyAggregatedGroup As Boolean
        Public Property P3AugEssentitalOffer As Boolean?
        Public Property P3AugSection4980HCount As String = String.Empty
        Public Property P3AugALEmemberCount As String = String.Empty
        Public Property P3AugAggregatedGroup As Boolean
        Public Property P3SepEssentitalOffer As Boolean?
        Public Property P3SepSection4980HCount As String = String.Empty
        Public Property P3SepALEmemberCount As String = String.Empty
        Public Property P3SepAggregatedGroup As Boolean
        Public Property P3OtcEssentitalOffer As Boolean?
        Public Property P3OtcSection4980HCount As String = String.Empty
        Public Property P3OtcALEmemberCount As String = String.Empty
        Public Property P3OtcAggregatedGroup As Boolean
        Public Property P3NovEssentitalOffer As Boolean?
        Public Property P3NovSection4980HCount As String = String.Empty
        Public Property P3NovALEmemberCount As String = String.Empty
        Public Property P3NovAggregatedGroup As Boolean
        Public Property P3DecEssentitalOffer As Boolean?
        Public Property P3DecSection4980HCount As String = String.Empty
        Public Property P3DecALEmemberCount As String = String.Empty
        Public Property P3DecAggregatedGroup As Boolean
        Public Property Name36 As String = String.Empty
        Public Property Ein36 As String = String.Empty
        Public Property Name37 As String = String.Empty
        Public Property Ein37 As String = String.Empty
        Public Property Name38 As String = String.Empty
        Public Property Ein38 As String = String.Empty
        Public Property Name39 As String = String.Empty
        Public Property Ein39 As String = String.Empty
        Public Property Name40 As String = String.Empty
        Public Property Ein40 As String = String.Empty
        Public Property Name41 As String = String.Empty
        Public Property Ein41 As String = String.Empty
        Public Property Name42 As String = String.Empty
        Public Property Ein42 As String = String.Empty
        Public Property Name43 As String = String.Empty
        Public Property Ein43 As String = String.Empty
        Public Property Name44 As String = String.Empty
        Public Property Ein44 As String = String.Empty
        Public Property Name45 As String = String.Empty
        Public Property Ein45 As String = String.Empty
        Public Property Name46 As String = String.Empty
        Public Property Ein46 As String = String.Empty
        Public Property Name47 As String = String.Empty
        Public Property Ein47 As String = String.Empty
        Public Property Name48 As String = String.Empty
        Public Property Ein48 As String = String.Empty
        Public Property Name49 As String = String.Empty
        Public Property Ein49 As String = String.Empty
        Public Property Name50 As String = String.Empty
        Public Property Ein50 As String = String.Empty
        Public Property Name51 As String = String.Empty
        Public Property Ein51 As String = String.Empty
        Public Property Name52 As String = String.Empty
        Public Property Ein52 As String = String.Empty
        Public Property Name53 As String = String.Empty
        Public Property Ein53 As String = String.Empty
        Public Property Name54 As String = String.Empty
        Public Property Ein54 As String = String.Empty
        Public Property Name55 As String = String.Empty
        Public Property Ein55 As String = String.Empty
        Public Property Name56 As String = String.Empty
        Public Property Ein56 As String = String.Empty
        Public Property Name57 As String = String.Empty
        Public Property Ein57 As String = String.Empty
        Public Property Name58 As String = String.Empty
        Public Property Ein58 As String = String.Empty
        Public Property Name59 As String = String.Empty
        Public Property Ein59 As String = String.Empty
        Public Property Name60 As String = String.Empty
        Public Property Ein60 As String = String.Empty
        Public Property Name61 As String = String.Empty
        Public Property Ein61 As String = String.Empty
        Public Property Name62 As String = String.Empty
        Public Property Ein62 As String = String.Empty
        Public Property Name63 As String = String.Empty
        Public Property Ein63 As String = String.Empty
        Public Property Name64 As String = String.Empty
        Public Property Ein64 As String = String.Empty
        Public Property Name65 As String = String.Empty
        Public Property Ein65 As String = String.Empty
        ''' <summary>
        ''' These are the lists that Valid checks. Valid pairs CheckEssentialList with
        ''' CheckEssentialListNo position by position, with one Yes flag and one No flag per entry.
        ''' </summary>
        Public Property CheckEssentialList As New List(Of Boolean)
        Public Property CheckEssentialListNo As New List(Of Boolean)
        Public Property CheckGroupList As New List(Of Boolean)
        ''' <summary>
        ''' Valid requires every entry of TotalALEList and Section4980HList to be blank or made of
        ''' digits.
        ''' </summary>
        Public Property TotalALEList As New List(Of String)
        Public Property Section4980HList As New List(Of String)
        ''' <summary>
        ''' Valid walks ALENameList and indexes ALEEINList at the same positions. ALEEINList must
        ''' therefore be at least as long as ALENameList, or the loop in Valid fails on a missing
        ''' index.
        ''' </summary>
        Public Property ALENameList As New List(Of String)
        Public Property ALEEINList As New List(Of String)

        ''' <summary>The payer's 1094-C row (none when not yet saved); also DtTax, with TransId.</summary>
        Public Overloads Function RetrieveTaxData(filerId As Integer) As DataTable
            ' Replaces DtTax with the payer's row. The filer Id is passed as the parameter @f
            ' rather than spliced into the SQL text.
            DtTax = GetDetails("SELECT * FROM IrsFormData1094C WHERE FilerId = @f;", Params("@f", filerId))
            ' TransId comes from the ClientId column of the first row, or becomes String.Empty
            ' when the payer has no row yet. UpdateTaxData relies on this to find the stored row.
            TransId = If(DtTax.Rows.Count = 0, String.Empty, DtTax.Rows(0)("ClientId").ToString())
            ' A payer with no saved 1094-C returns an empty table rather than Nothing, so callers
            ' can test Rows.Count.
            Return DtTax
        End Function

        ''' <summary>CountTotal: the payer's finished, not void 1095-C forms.</summary>
        Public Function Get1095CTotalNumber(filerId As Integer) As DataTable
            ' A 1095-C row reaches the payer through its Recipient's FilerId. IFNULL counts a row
            ' whose IsVoid is null as not void. COUNT(*) always yields one row, so CountTotal is 0
            ' rather than missing when the payer has none.
            Return GetDetails("SELECT COUNT(*) AS CountTotal FROM IrsFormData1095C t JOIN Recipient r ON r.Id = t.RecipientId
                WHERE r.FilerId = @f AND t.IsFinished = 1 AND IFNULL(t.IsVoid, 0) = 0;", Params("@f", filerId))
        End Function

        ''' <summary>The state's name, or the code itself when it is not a state.</summary>
        Public Function GetStateName(code As String) As String
            ' The code is bound as the parameter @c and looked up in lkupState.
            Dim name = GetValue("SELECT Name FROM lkupState WHERE StateOrProvinceCode = @c;", Params("@c", code))
            ' An unmatched code gives Nothing, and a null Name gives DBNull. Either way the input
            ' comes back unchanged, so "XX" returns "XX".
            Return If(name Is Nothing OrElse IsDBNull(name), code, name.ToString())
        End Function

        ''' <summary>Saves the payer's 1094-C row, a new one or the stored one.</summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' Maps each column of IrsFormData1094C to its property. The keys are column names, and
            ' several differ from the property names: FilerContactMid goes to FilerContactMI,
            ' Is98Percent to Is98percent, P3JanEssentitalOffer to P3JanEssentialOffer,
            ' P3OtcSection4980HCount to P3OctSection4980hCount, and Name36 to P4L36Name. Add a new
            ' field as both a property and a key here.
            Dim values As New Dictionary(Of String, Object) From {
                {"FilerContactFirstName", FilerContactFirstName},
                {"FilerContactMI", FilerContactMid},
                {"FilerContactLastName", FilerContactLastName},
                {"FilerContactSuffix", FilerContactSuffix},
                {"ContactTitle", ContactTitle},
                {"ProviderName", ProviderName},
                {"ProviderEin", ProviderEin},
                {"ProviderStreet", ProviderStreet},
                {"ProviderCity", ProviderCity},
                {"ProviderState", ProviderState},
                {"ProviderPostal", ProviderPostal},
                {"ProviderPhone", ProviderPhone},
                {"ProviderContactFirstName", ProviderContactFirstName},
                {"ProviderContactMI", ProviderContactMidname},
                {"ProviderContactLastName", ProviderContactLastName},
                {"ProviderContactSuffix", ProviderContactSuffix},
                {"IsAuthoritative", IsAuthoritative},
                {"TotalFormForALE", TotalFormForALE},
                {"IsMemberALEgroup", IsMemberALEgroup},
                {"IsQualifyingOffer", IsQualifyingOffer},
                {"Is98percent", Is98Percent},
                {"IsCorrected", IsCorrected},
                {"P3AllMonthsEssentialOffer", P3AllMonthsEssentitalOffer},
                {"P3AllMonthsSection4980hCount", P3AllMonthsSection4980HCount},
                {"P3AllMonthsALEmemberCount", P3AllMonthsALEmemberCount},
                {"P3AllMonthsAggregatedGroup", P3AllMonthsAggregatedGroup},
                {"P3JanEssentialOffer", P3JanEssentitalOffer},
                {"P3JanSection4980hCount", P3JanSection4980HCount},
                {"P3JanALEmemberCount", P3JanALEmemberCount},
                {"P3JanAggregatedGroup", P3JanAggregatedGroup},
                {"P3FebEssentialOffer", P3FebEssentitalOffer},
                {"P3FebSection4980hCount", P3FebSection4980HCount},
                {"P3FebALEmemberCount", P3FebALEmemberCount},
                {"P3FebAggregatedGroup", P3FebAggregatedGroup},
                {"P3MarEssentialOffer", P3MarEssentitalOffer},
                {"P3MarSection4980hCount", P3MarSection4980HCount},
                {"P3MarALEmemberCount", P3MarALEmemberCount},
                {"P3MarAggregatedGroup", P3MarAggregatedGroup},
                {"P3AprilEssentialOffer", P3AprilEssentitalOffer},
                {"P3AprilSection4980hCount", P3AprilSection4980HCount},
                {"P3AprilALEmemberCount", P3AprilALEmemberCount},
                {"P3AprilAggregatedGroup", P3AprilAggregatedGroup},
                {"P3MayEssentialOffer", P3MayEssentitalOffer},
                {"P3MaySection4980hCount", P3MaySection4980HCount},
                {"P3MayALEmemberCount", P3MayALEmemberCount},
                {"P3MayAggregatedGroup", P3MayAggregatedGroup},
                {"P3JuneEssentialOffer", P3JuneEssentitalOffer},
                {"P3JuneSection4980hCount", P3JuneSection4980HCount},
                {"P3JuneALEmemberCount", P3JuneALEmemberCount},
                {"P3JuneAggregatedGroup", P3JuneAggregatedGroup},
                {"P3JulyEssentialOffer", P3JulyEssentitalOffer},
                {"P3JulySection4980hCount", P3JulySection4980HCount},
                {"P3JulyALEmemberCount", P3JulyALEmemberCount},
                {"P3JulyAggregatedGroup", P3JulyAggregatedGroup},
                {"P3AugEssentialOffer", P3AugEssentitalOffer},
                {"P3AugSection4980hCount", P3AugSection4980HCount},
                {"P3AugALEmemberCount", P3AugALEmemberCount},
                {"P3AugAggregatedGroup", P3AugAggregatedGroup},
                {"P3SepEssentialOffer", P3SepEssentitalOffer},
                {"P3SepSection4980hCount", P3SepSection4980HCount},
                {"P3SepALEmemberCount", P3SepALEmemberCount},
                {"P3SepAggregatedGroup", P3SepAggregatedGroup},
                {"P3OctEssentialOffer", P3OtcEssentitalOffer},
                {"P3OctSection4980hCount", P3OtcSection4980HCount},
                {"P3OctALEmemberCount", P3OtcALEmemberCount},
                {"P3OctAggregatedGroup", P3OtcAggregatedGroup},
                {"P3NovEssentialOffer", P3NovEssentitalOffer},
                {"P3NovSection4980hCount", P3NovSection4980HCount},
                {"P3NovALEmemberCount", P3NovALEmemberCount},
                {"P3NovAggregatedGroup", P3NovAggregatedGroup},
                {"P3DecEssentialOffer", P3DecEssentitalOffer},
                {"P3DecSection4980hCount", P3DecSection4980HCount},
                {"P3DecALEmemberCount", P3DecALEmemberCount},
                {"P3DecAggregatedGroup", P3DecAggregatedGroup},
                {"P4L36Name", Name36},
                {"P4L36EIN", Ein36},
                {"P4L37Name", Name37},
                {"P4L37EIN", Ein37},
                {"P4L38Name", Name38},
                {"P4L38EIN", Ein38},
                {"P4L39Name", Name39},
                {"P4L39EIN", Ein39},
                {"P4L40Name", Name40},
                {"P4L40EIN", Ein40},
                {"P4L41Name", Name41},
                {"P4L41EIN", Ein41},
                {"P4L42Name", Name42},
                {"P4L42EIN", Ein42},
                {"P4L43Name", Name43},
                {"P4L43EIN", Ein43},
                {"P4L44Name", Name44},
                {"P4L44EIN", Ein44},
                {"P4L45Name", Name45},
                {"P4L45EIN", Ein45},
                {"P4L46Name", Name46},
                {"P4L46EIN", Ein46},
                {"P4L47Name", Name47},
                {"P4L47EIN", Ein47},
                {"P4L48Name", Name48},
                {"P4L48EIN", Ein48},
                {"P4L49Name", Name49},
                {"P4L49EIN", Ein49},
                {"P4L50Name", Name50},
                {"P4L50EIN", Ein50},
                {"P4L51Name", Name51},
                {"P4L51EIN", Ein51},
                {"P4L52Name", Name52},
                {"P4L52EIN", Ein52},
                {"P4L53Name", Name53},
                {"P4L53EIN", Ein53},
                {"P4L54Name", Name54},
                {"P4L54EIN", Ein54},
                {"P4L55Name", Name55},
                {"P4L55EIN", Ein55},
                {"P4L56Name", Name56},
                {"P4L56EIN", Ein56},
                {"P4L57Name", Name57},
                {"P4L57EIN", Ein57},
                {"P4L58Name", Name58},
                {"P4L58EIN", Ein58},
                {"P4L59Name", Name59},
                {"P4L59EIN", Ein59},
                {"P4L60Name", Name60},
                {"P4L60EIN", Ein60},
                {"P4L61Name", Name61},
                {"P4L61EIN", Ein61},
                {"P4L62Name", Name62},
                {"P4L62EIN", Ein62},
                {"P4L63Name", Name63},
                {"P4L63EIN", Ein63},
                {"P4L64Name", Name64},
                {"P4L64EIN", Ein64},
                {"P4L65Name", Name65},
                {"P4L65EIN", Ein65}}
            ' When TransId is still empty, the payer's row is re-read and the ClientId of its
            ' first row is taken. This call also overwrites DtTax and sets TransId inside
            ' RetrieveTaxData before this assignment replaces it. If there is still no row,
            ' FirstOrDefault yields Nothing.
            If String.IsNullOrEmpty(TransId) Then TransId = CStr(RetrieveTaxData(CurrRecipientVm.ParentFilerVm.Id).Rows.Cast(Of DataRow).Select(Function(r) r("ClientId").ToString()).FirstOrDefault())
            ' The 1094-C row belongs to the payer, one row per payer, so no recipient is set
            ' before SaveTaxRow is called.
            RecipientId = 0
            ' The payer Id is taken from the parent filer, the same Id used for the lookup above.
            CurrFilerId = CurrRecipientVm.ParentFilerVm.Id
            ' SaveTaxRow receives the column map built above. Whatever it returns becomes this
            ' method's result dictionary.
            Return SaveTaxRow(values)
        End Function

    End Class

    ''' <summary>The 1094-C rules checked before a save.</summary>
    Public Class Validator1094C

        ''' <summary>
        ''' Returns True when the value, with every dash removed, is all digits and, if a length is
        ''' given, exactly that long. A blank value yields an empty string, and All over no
        ''' characters is True, so blank passes whenever length is 0. For example, "12-3456789"
        ''' becomes "123456789" and passes with length 9, while "12345678" fails.
        ''' </summary>
        Private Shared Function Digits(value As String, Optional length As Integer = 0) As Boolean
            Dim d = value.Replace("-", String.Empty)
            Return d.All(AddressOf Char.IsDigit) AndAlso (length = 0 OrElse d.Length = length)
        End Function

        ''' <summary>
        ''' Returns one message per failed rule, keyed by the property or group it concerns. An
        ''' empty dictionary means the form passes. Each key is written by one rule only, so no
        ''' message replaces another.
        ''' </summary>
        Public Function Valid(vm As IrsForm1094Cvm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' The EIN is optional. It is checked only once entered, and dashes are ignored.
            If vm.ProviderEin <> String.Empty AndAlso Not Digits(vm.ProviderEin, 9) Then errors("ProviderEin") = "Line 10: the EIN has 9 digits."
            ' A name is demanded only when an EIN is present, so leaving both blank passes.
            If vm.ProviderName = String.Empty AndAlso vm.ProviderEin <> String.Empty Then errors("ProviderName") = "Line 9: enter the name of the designated government entity."
            If Not Digits(vm.TotalFormCount) Then errors("TotalFormCount") = "Line 18: enter a number."
            If vm.IsAuthoritative Then
                If vm.TotalFormForALE = String.Empty OrElse Not Digits(vm.TotalFormForALE) Then errors("TotalFormForALE") = "Line 20: enter the total number of Forms 1095-C filed for the ALE member."
                If vm.IsMemberALEgroup Is Nothing Then errors("IsMemberALEgroup") = "Line 21: check Yes or No."
                ' The month counts from both lists and the two all-months counts are joined, so
                ' any number of bad counts gives a single "Counts" error.
                Dim counts = vm.TotalALEList.Concat(vm.Section4980HList).Concat({vm.P3AllMonthsALEmemberCount, vm.P3AllMonthsSection4980HCount})
                ' Blank counts pass, and so does a count such as "1-2", which becomes "12".
                If Not counts.All(Function(c) Digits(c)) Then errors("Counts") = "Part III: the employee counts are numbers."
                ' Zip pairs the Yes and No flags by position and stops at the shorter list. A
                ' month with both flags True, such as Yes = {False, True} and No = {False, True},
                ' gives the error.
                If vm.CheckEssentialList.Zip(vm.CheckEssentialListNo, Function(y, n) y AndAlso n).Any(Function(b) b) Then errors("EssentialOffer") = "Part III: check Yes or No for a month, not both."
                If vm.IsMemberALEgroup = True AndAlso vm.ALENameList.All(Function(n) n = String.Empty) Then errors("ALENameList") = "Part IV: list the other members of the aggregated ALE group."
            End If
            ' This loop runs whether or not IsAuthoritative is set, so a malformed Part IV EIN is
            ' reported either way.
            For i = 0 To vm.ALENameList.Count - 1
                If vm.ALEEINList(i) <> String.Empty AndAlso Not Digits(vm.ALEEINList(i), 9) Then errors("ALEEIN" & (i + 36)) = $"Line {i + 36}: the EIN has 9 digits."
            Next
            ' The dictionary is returned even when empty. Callers decide whether to save by its
            ' count.
            Return errors
        End Function

    End Class

End Namespace
