Imports System.Globalization

Namespace ViewModel

    ''' <summary>
    ''' Form 1099-B, stored in IrsFormData1099b. Amounts are the screen's text without commas; the
    ''' proceeds and contract boxes may hold a loss, as a minus sign.
    ''' </summary>
    Public Class IrsForm1099BVm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1099b"
            End Get
        End Property

        Public ReadOnly Property F1099BInstruction As String = "i1099b.pdf"
        Public ReadOnly Property SecondStateDataMessage As String = "The first state line is complete. Use the second line only for a second state."

        ''' <summary>The text shown under the Form 8949 box for each code.</summary>
        Public ReadOnly Property CodeA As String = "Report on Form 8949, Part I, with box A checked."
        Public ReadOnly Property CodeB As String = "Report on Form 8949, Part I, with box B checked."
        Public ReadOnly Property CodeD As String = "Report on Form 8949, Part II, with box D checked."
        Public ReadOnly Property CodeE As String = "Report on Form 8949, Part II, with box E checked."
        Public ReadOnly Property CodeX As String = "Report on Form 8949, Part I with box C or Part II with box F checked."

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property Form8949Code As String = String.Empty
        Public Property Form8949CodeDescription As String = String.Empty
        Public Property PropertyDescription As String = String.Empty
        Public Property Cusip As String = String.Empty
        Public Property DateAcquired As String = String.Empty
        Public Property DateSold As String = String.Empty
        Public Property AmtProceeds As String = String.Empty
        Public Property AmtCost As String = String.Empty
        Public Property AmtMarketDiscount As String = String.Empty
        Public Property AmtWashSales As String = String.Empty
        Public Property AmtFederalTax As String = String.Empty
        Public Property AmtCurrentClosedContract As String = String.Empty
        Public Property AmtPriorOpenContract As String = String.Empty
        Public Property AmtCurrentOpenContract As String = String.Empty
        Public Property AmtAggregateProfit As String = String.Empty
        Public Property AmtBartering As String = String.Empty
        Public Property State1 As String = String.Empty
        Public Property State2 As String = String.Empty
        Public Property StateIdNo1 As String = String.Empty
        Public Property StateIdNo2 As String = String.Empty
        Public Property StateTaxWithheld1 As String = String.Empty
        Public Property StateTaxWithheld2 As String = String.Empty
        Public Property IsSecondTaxIdNoted As Boolean
        Public Property IsIrsReported As Boolean
        Public Property IsLongTerm As Boolean
        Public Property IsShortTerm As Boolean
        Public Property IsOrdinary As Boolean
        Public Property IsNoncovered As Boolean
        Public Property IsLossNotAllowed As Boolean
        Public Property IsGrossProceeds As Boolean
        Public Property IsNetProceeds As Boolean
        Public Property IsCollectibles As Boolean
        Public Property IsQof As Boolean
        Public Property IsFatca As Boolean

        ''' <summary>
        ''' Maps each key of Amounts to its box label. Validator1099B reads labels with the indexer,
        ''' so every key Amounts returns needs an entry here or validation throws
        ''' KeyNotFoundException.
        ''' </summary>
        Public Shared ReadOnly BoxNames As New Dictionary(Of String, String) From {
            {"AmtProceeds", "Box 1d"}, {"AmtCost", "Box 1e"}, {"AmtMarketDiscount", "Box 1f"}, {"AmtWashSales", "Box 1g"},
            {"AmtFederalTax", "Box 4"}, {"AmtCurrentClosedContract", "Box 8"}, {"AmtPriorOpenContract", "Box 9"},
            {"AmtCurrentOpenContract", "Box 10"}, {"AmtAggregateProfit", "Box 11"}, {"AmtBartering", "Box 13"},
            {"StateTaxWithheld1", "Box 16 (state 1)"}, {"StateTaxWithheld2", "Box 16 (state 2)"}}

        ''' <summary>The boxes that may hold a loss (a negative amount).</summary>
        Public Shared ReadOnly SignedBoxes As String() = {"AmtProceeds", "AmtCurrentClosedContract", "AmtPriorOpenContract", "AmtCurrentOpenContract", "AmtAggregateProfit"}

        ''' <summary>
        ''' The keys are column names for the save and also keys into BoxNames and SignedBoxes for
        ''' validation. A new dictionary is built on each call from the current text.
        ''' </summary>
        Public Function Amounts() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String) From {
                {"AmtProceeds", AmtProceeds}, {"AmtCost", AmtCost}, {"AmtMarketDiscount", AmtMarketDiscount}, {"AmtWashSales", AmtWashSales},
                {"AmtFederalTax", AmtFederalTax}, {"AmtCurrentClosedContract", AmtCurrentClosedContract},
                {"AmtPriorOpenContract", AmtPriorOpenContract}, {"AmtCurrentOpenContract", AmtCurrentOpenContract},
                {"AmtAggregateProfit", AmtAggregateProfit}, {"AmtBartering", AmtBartering},
                {"StateTaxWithheld1", StateTaxWithheld1}, {"StateTaxWithheld2", StateTaxWithheld2}}
        End Function

        ''' <summary>A date typed as MM/DD/YYYY, or Nothing for a blank or a date that is not one.</summary>
        Public Shared Function ParseDate(value As String) As Date?
            Dim d As Date
            ' The format is exact and culture-invariant: a two-digit month and day and a
            ' four-digit year are required. One-digit parts, other separators and a day the month
            ' lacks give Nothing; a Nothing input is treated as blank, and outer spaces are
            ' trimmed.
            If Date.TryParseExact(If(value, String.Empty).Trim(), "MM/dd/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            ' Returning Nothing from a Date? function gives a value with no date, not
            ' Date.MinValue.
            Return Nothing
        End Function

        ''' <summary>
        ''' Builds one column-to-value dictionary, hands it to SaveTaxRow and returns SaveTaxRow's
        ''' result.
        ''' </summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' Dates go in as Date?, so a blank or unreadable date becomes Nothing; Validator1099B
            ' separately rejects a non-blank date that ParseDate cannot read.
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"FORM8949Code", Form8949Code}, {"FORM8949CodeDescription", Form8949CodeDescription},
                {"PropertyDescription", PropertyDescription}, {"CUSIP", Cusip},
                {"DateAcquired", ParseDate(DateAcquired)}, {"DateSold", ParseDate(DateSold)},
                {"State1", State1}, {"State2", State2}, {"StateIdNo1", StateIdNo1}, {"StateIdNo2", StateIdNo2},
                {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected}, {"IsSecondTaxIdNoted", IsSecondTaxIdNoted}, {"IsIrsReported", IsIrsReported},
                {"IsLongTerm", IsLongTerm}, {"IsShortTerm", IsShortTerm}, {"IsOrdinary", IsOrdinary}, {"IsNoncovered", IsNoncovered},
                {"IsLossNotAllowed", IsLossNotAllowed}, {"IsGrossProceeds", IsGrossProceeds}, {"IsNetProceeds", IsNetProceeds},
                {"IsCollectibles", IsCollectibles}, {"IsQOF", IsQof}, {"IsFATCA", IsFatca}}
            ' Each amount column is added from the box text with commas trimmed; these keys do not
            ' collide with the fixed ones above.
            For Each a In Amounts()
                values(a.Key) = Amount(ValidationList.TrimCommaSeparator(a.Value))
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1099B(formName As String) As String
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiled1099B(formName As String) As String
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The 1099-B rules checked before a save; each broken rule is one message.</summary>
    Public Class Validator1099B

        Public Function Valid(vm As IrsForm1099BVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' Each box gets at most one message under its own key. The loss boxes listed in
            ' SignedBoxes take the signed range, and all others must be from 0 upward, as the
            ' messages state.
            For Each a In vm.Amounts()
                If IrsForm1099BVm.SignedBoxes.Contains(a.Key) Then
                    If Not ValidationList.IsValid1099BAmount(a.Value) Then errors(a.Key) = $"{IrsForm1099BVm.BoxNames(a.Key)}: enter an amount from -9,999,999,999.99 to 9,999,999,999.99."
                ElseIf Not ValidationList.IsAmount(a.Value) Then
                    errors(a.Key) = $"{IrsForm1099BVm.BoxNames(a.Key)}: enter an amount from 0 to 9,999,999,999.99."
                End If
            Next
            Dim n As Decimal
            ' A box counts only if its text parses as a nonzero Decimal, so blanks, 0 and
            ' unparsable text don't count, while -5 does. The variable n is shared by the lambda
            ' calls but is read only right after each parse.
            Dim any = vm.Amounts().Values.Any(Function(v) Decimal.TryParse(ValidationList.TrimCommaSeparator(v), n) AndAlso n <> 0)
            ' A corrected form may carry no amounts; any other form needs at least one.
            If Not vm.IsCorrected AndAlso Not any Then errors("Amounts") = "Enter at least one amount."
            ' Anonymous objects pair each date with its key and box label. A blank date is
            ' allowed, and only non-blank text that ParseDate rejects gets a message.
            For Each d In {New With {.Key = "DateAcquired", .Box = "1b", .Value = vm.DateAcquired}, New With {.Key = "DateSold", .Box = "1c", .Value = vm.DateSold}}
                If d.Value.Trim() <> String.Empty AndAlso IrsForm1099BVm.ParseDate(d.Value) Is Nothing Then errors(d.Key) = $"Box {d.Box}: enter the date as MM/DD/YYYY."
            Next
            CheckStateLine(errors, 1, vm.State1, vm.StateIdNo1, vm.StateTaxWithheld1)
            CheckStateLine(errors, 2, vm.State2, vm.StateIdNo2, vm.StateTaxWithheld2)
            ' Filling only the second state line adds a message under State2.
            If vm.State2 <> String.Empty AndAlso vm.State1 = String.Empty Then errors("State2") = "Fill the first state line before the second."
            Return errors
        End Function

    End Class

End Namespace
