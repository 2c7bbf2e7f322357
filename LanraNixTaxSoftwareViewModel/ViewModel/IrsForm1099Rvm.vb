Namespace ViewModel

    ''' <summary>Form 1099-R, stored in IrsFormData1099R. Amounts are the screen's text without commas; the payment date is MM/DD/YYYY or "".</summary>
    Public Class IrsForm1099Rvm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        ''' <summary>
        ''' Overrides the table name used by the base class; the keys UpdateTaxData builds use this
        ''' table's spelling, e.g. IsIRASEPSIMPLE and AmtToIRR.
        ''' </summary>
        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1099R"
            End Get
        End Property

        ''' <summary>
        ''' Name of the instructions file the screen opens; one file covers this form and 5498.
        ''' </summary>
        Public ReadOnly Property F1099RInstruction As String = "i1099r and 5498.pdf"

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property AmtGrossDistribution As String = String.Empty
        Public Property AmtTaxable As String = String.Empty
        Public Property IsNotDetermined As Boolean
        Public Property IsTotalDistribution As Boolean
        Public Property AmtCapitalGain As String = String.Empty
        Public Property AmtFederalTax As String = String.Empty
        Public Property AmtInsurance As String = String.Empty
        Public Property AmtSecurities As String = String.Empty
        Public Property DistributionCode As String = String.Empty
        Public Property IsIraSepSimple As Boolean
        Public Property AmtOther As String = String.Empty
        ''' <summary>
        ''' Percentage text for box 8, checked as 0 to 100 and saved as text, not through Amount.
        ''' </summary>
        Public Property PercentOther As String = String.Empty
        Public Property YourPercentage As String = String.Empty
        Public Property AmtTotalContribution As String = String.Empty
        Public Property AmtToIrr As String = String.Empty
        Public Property FirstYearOfRoth As String = String.Empty
        Public Property IsFatca As Boolean
        ''' <summary>
        ''' Kept as text so validation can check its format; the save converts it through the base
        ''' class's DateValue.
        ''' </summary>
        Public Property PaymentDate As String = String.Empty
        Public Property StateTaxWithheld1 As String = String.Empty
        Public Property StateTaxWithheld2 As String = String.Empty
        Public Property State1 As String = String.Empty
        Public Property State2 As String = String.Empty
        Public Property StateIdNo1 As String = String.Empty
        Public Property StateIdNo2 As String = String.Empty
        Public Property StateDistribution1 As String = String.Empty
        Public Property StateDistribution2 As String = String.Empty
        Public Property LocalTaxWithheld1 As String = String.Empty
        Public Property LocalTaxWithheld2 As String = String.Empty
        Public Property Local1 As String = String.Empty
        Public Property Local2 As String = String.Empty
        Public Property LocalDistribution1 As String = String.Empty
        Public Property LocalDistribution2 As String = String.Empty

        ''' <summary>The amount boxes: column, box and text.</summary>
        Public Function Amounts() As (Column As String, Box As String, Value As String)()
            ' Rebuilt on each call in box order, with state and local lines numbered 1 and 2. Box
            ' 7 (the code), box 9a (a percentage) and box 11 (a year) are not amounts and are
            ' checked separately.
            Return {("AmtGrossDistribution", "Box 1", AmtGrossDistribution), ("AmtTaxable", "Box 2a", AmtTaxable),
                    ("AmtCapitalGain", "Box 3", AmtCapitalGain), ("AmtFederalTax", "Box 4", AmtFederalTax), ("AmtInsurance", "Box 5", AmtInsurance),
                    ("AmtSecurities", "Box 6", AmtSecurities), ("AmtOther", "Box 8", AmtOther), ("AmtTotalContribution", "Box 9b", AmtTotalContribution),
                    ("AmtToIRR", "Box 10", AmtToIrr), ("StateTaxWithheld1", "Box 14 (state 1)", StateTaxWithheld1),
                    ("StateTaxWithheld2", "Box 14 (state 2)", StateTaxWithheld2), ("StateDistribution1", "Box 16 (state 1)", StateDistribution1),
                    ("StateDistribution2", "Box 16 (state 2)", StateDistribution2), ("LocalTaxWithheld1", "Box 17 (local 1)", LocalTaxWithheld1),
                    ("LocalTaxWithheld2", "Box 17 (local 2)", LocalTaxWithheld2), ("LocalDistribution1", "Box 19 (local 1)", LocalDistribution1),
                    ("LocalDistribution2", "Box 19 (local 2)", LocalDistribution2)}
        End Function

        ''' <summary>
        ''' Writes the text fields and flags, the converted payment date and then every amount under
        ''' its column, and returns SaveTaxRow's result.
        ''' </summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected}, {"IsNotDetermined", IsNotDetermined},
                {"IsTotalDistribution", IsTotalDistribution}, {"DistributionCode", DistributionCode}, {"IsIRASEPSIMPLE", IsIraSepSimple},
                {"PercentOther", PercentOther}, {"YourPercentage", YourPercentage}, {"FirstYearOfRoth", FirstYearOfRoth}, {"IsFATCA", IsFatca},
                {"PaymentDate", DateValue(PaymentDate)}, {"State1", State1}, {"State2", State2}, {"StateIDNo1", StateIdNo1},
                {"StateIDNo2", StateIdNo2}, {"Local1", Local1}, {"Local2", Local2}}
            For Each a In Amounts()
                values(a.Column) = Amount(a.Value)
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1099R(formName As String) As String
            ' Returns FormFlag's result for the IsPrinted column of this form's row.
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiled1099R(formName As String) As String
            ' Returns FormFlag's result for the IsEfiled column of this form's row.
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The 1099-R rules checked before a save.</summary>
    Public Class Validator1099R

        ''' <summary>
        ''' Builds messages keyed by field; an empty result means every rule passed. The state lines
        ''' are checked in a loop rather than a shared helper.
        ''' </summary>
        Public Function Valid(vm As IrsForm1099Rvm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' Checks every amount tuple with its own box label and applies the at-least-one-amount
            ' rule unless the form is a correction.
            ValidationList.CheckAmounts(errors, vm.Amounts(), vm.IsCorrected)
            If Not Text.RegularExpressions.Regex.IsMatch(vm.DistributionCode, "^[1-9A-HJ-NP-W]{1,2}$") Then errors("DistributionCode") = "Box 7: enter one or two distribution codes."
            For Each p In {("PercentOther", "Box 8", vm.PercentOther), ("YourPercentage", "Box 9a", vm.YourPercentage)}
                ' Percentages are optional. AndAlso stops before CDec when IsNumeric fails, so
                ' "abc" gives a message and no conversion error. "12.5" passes; "150" and "-1"
                ' fail.
                If p.Item3 <> String.Empty AndAlso Not (IsNumeric(p.Item3) AndAlso CDec(p.Item3) >= 0 AndAlso CDec(p.Item3) <= 100) Then errors(p.Item1) = $"{p.Item2}: enter a percentage from 0 to 100."
            Next
            ' The optional group lets an empty value pass; otherwise exactly four digits are
            ' needed, so "21" fails.
            If Not Text.RegularExpressions.Regex.IsMatch(vm.FirstYearOfRoth, "^(\d{4})?$") Then errors("FirstYearOfRoth") = "Box 11: enter the year as four digits."
            ' Runs even when the date is empty, so whether a blank date passes depends on
            ' ValidationList.IsDate.
            If Not ValidationList.IsDate(vm.PaymentDate) Then errors("PaymentDate") = "Box 13: enter the date of payment as MM/DD/YYYY."
            ' Item1 is the line number, Item2 the state code, Item3 the payer's state ID and Item4
            ' the state tax withheld on that line.
            For Each s In {(1, vm.State1, vm.StateIdNo1, vm.StateTaxWithheld1), (2, vm.State2, vm.StateIdNo2, vm.StateTaxWithheld2)}
                ' The three rules form one ElseIf chain, so each line gets one message at most.
                ' "ca" fails here because of its case, and its missing ID is not reported until
                ' the code is fixed.
                If s.Item2 <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(s.Item2, "^[A-Z]{2}$") Then
                    errors("State" & s.Item1) = $"Box 15: enter the two-letter code of state {s.Item1}."
                ElseIf ValidationList.IsPositive(s.Item4) AndAlso s.Item2 = String.Empty Then
                    errors("State" & s.Item1) = $"Box 15: enter the state of the state tax withheld on line {s.Item1}."
                ElseIf s.Item2 <> String.Empty AndAlso s.Item3 = String.Empty Then
                    errors("StateIDNo" & s.Item1) = $"Box 15: enter the payer's state ID for state {s.Item1}."
                End If
            Next
            Return errors
        End Function

    End Class

End Namespace
