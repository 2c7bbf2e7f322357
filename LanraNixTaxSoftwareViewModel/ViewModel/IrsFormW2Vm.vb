Namespace ViewModel

    ''' <summary>Form W-2, stored in IrsFormDataW2. Amounts are the screen's text without commas.</summary>
    Public Class IrsFormW2Vm
        Inherits BaseIrsFormVm

        ''' <summary>
        ''' The constructor only hands the recipient to BaseIrsFormVm.
        ''' </summary>
        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormDataW2"
            End Get
        End Property

        Public ReadOnly Property Fw2Instruction As String = "iw2-w3-w2c-w3c.pdf"

        ''' <summary>The 2023 social security wage base and rate, and the Medicare rate.</summary>
        Public ReadOnly Property SocialWagesAmount As Decimal = 160200D
        ''' <summary>
        ''' Rates are fractions: 0.062 is 6.2%, and 0.0145 is 1.45%.
        ''' </summary>
        Public ReadOnly Property SocialTaxPercent As Decimal = 0.062D
        Public ReadOnly Property MedicareTaxPercent As Decimal = 0.0145D
        ''' <summary>
        ''' 160200 × 0.062 = 9932.40. Decimal.Round to 2 places uses round-half-to-even by default;
        ''' here the product is already exact.
        ''' </summary>
        Public ReadOnly Property SocialTaxAmount As Decimal
            Get
                Return Decimal.Round(SocialWagesAmount * SocialTaxPercent, 2)
            End Get
        End Property
        ''' <summary>
        ''' In this custom format the "$" is a literal, while "," and "." follow the current
        ''' culture's separators, so 160200 shows as "$160,200.00" in an en-US culture.
        ''' </summary>
        Public ReadOnly Property SocialWages As String
            Get
                Return SocialWagesAmount.ToString("$#,##0.00")
            End Get
        End Property
        ''' <summary>
        ''' 9932.40 is shown as "$9,932.40"; this text is placed in the Box 4 error message.
        ''' </summary>
        Public ReadOnly Property SocialTax As String
            Get
                Return SocialTaxAmount.ToString("$#,##0.00")
            End Get
        End Property

        Public Property IsVoid As Boolean
        Public Property ControlNo As String = String.Empty
        Public Property Wages As String = String.Empty
        Public Property FedTax As String = String.Empty
        Public Property SsWages As String = String.Empty
        Public Property SsTax As String = String.Empty
        Public Property MedicareWagesTips As String = String.Empty
        Public Property MedicareTax As String = String.Empty
        Public Property SsTips As String = String.Empty
        Public Property AllocatedTips As String = String.Empty
        Public Property VerificationCode As String = String.Empty
        Public Property DependentCareBenefits As String = String.Empty
        Public Property NonqualifiedPlans As String = String.Empty
        ''' <summary>
        ''' CodeA–CodeD pair by position with AmtA–AmtD for Box 12a–d. W2Validator requires both or
        ''' neither for each line.
        ''' </summary>
        Public Property CodeA As String = String.Empty
        Public Property CodeB As String = String.Empty
        Public Property CodeC As String = String.Empty
        Public Property CodeD As String = String.Empty
        Public Property AmtA As String = String.Empty
        Public Property AmtB As String = String.Empty
        Public Property AmtC As String = String.Empty
        Public Property AmtD As String = String.Empty
        Public Property IsStatutoryEmployee As Boolean
        Public Property IsRetirementPlan As Boolean
        Public Property IsThirdPartySickPay As Boolean
        ''' <summary>
        ''' The three Box 14 lines pair OtherLineN with OtherAmtLineN. Only the amounts go through
        ''' Amounts() and comma trimming.
        ''' </summary>
        Public Property OtherLine1 As String = String.Empty
        Public Property OtherLine2 As String = String.Empty
        Public Property OtherLine3 As String = String.Empty
        Public Property OtherAmtLine1 As String = String.Empty
        Public Property OtherAmtLine2 As String = String.Empty
        Public Property OtherAmtLine3 As String = String.Empty
        ''' <summary>
        ''' The two state lines (suffix 1 and 2) are checked separately by W2Validator.CheckState
        ''' and saved under the same suffixed column names.
        ''' </summary>
        Public Property StateCode1 As String = String.Empty
        Public Property StateCode2 As String = String.Empty
        Public Property StateId1 As String = String.Empty
        Public Property StateId2 As String = String.Empty
        Public Property IsStateFiling1 As Boolean
        Public Property IsStateFiling2 As Boolean
        Public Property StateWages1 As String = String.Empty
        Public Property StateWages2 As String = String.Empty
        Public Property StateIncome1 As String = String.Empty
        Public Property StateIncome2 As String = String.Empty
        Public Property LocalWages1 As String = String.Empty
        Public Property LocalWages2 As String = String.Empty
        Public Property LocalIncome1 As String = String.Empty
        Public Property LocalIncome2 As String = String.Empty
        Public Property LocalityName1 As String = String.Empty
        Public Property LocalityName2 As String = String.Empty

        ''' <summary>
        ''' The keys must match Amounts() exactly, because W2Validator looks each failing key up
        ''' here and a missing key throws. Keys are column names (AmtWages, AmtSSTWH…), not property
        ''' names.
        ''' </summary>
        Public Shared ReadOnly BoxNames As New Dictionary(Of String, String) From {
            {"AmtWages", "Box 1"}, {"AmtFedIncomeTWH", "Box 2"}, {"AmtSSWages", "Box 3"}, {"AmtSSTWH", "Box 4"},
            {"AmtMedicareWagesTips", "Box 5"}, {"AmtMedicareTWH", "Box 6"}, {"AmtSSTips", "Box 7"}, {"AmtAllocatedTips", "Box 8"},
            {"AmtDependentCareBenefits", "Box 10"}, {"AmtNonqualifiedPlans", "Box 11"}, {"AmtA", "Box 12a"}, {"AmtB", "Box 12b"},
            {"AmtC", "Box 12c"}, {"AmtD", "Box 12d"}, {"OtherAmtLine1", "Box 14 (line 1)"}, {"OtherAmtLine2", "Box 14 (line 2)"},
            {"OtherAmtLine3", "Box 14 (line 3)"}, {"AmtStateWages1", "Box 16 (state 1)"}, {"AmtStateWages2", "Box 16 (state 2)"},
            {"AmtStateIncome1", "Box 17 (state 1)"}, {"AmtStateIncome2", "Box 17 (state 2)"}, {"AmtLocalWages1", "Box 18 (line 1)"},
            {"AmtLocalWages2", "Box 18 (line 2)"}, {"AmtLocalIncome1", "Box 19 (line 1)"}, {"AmtLocalIncome2", "Box 19 (line 2)"}}

        ''' <summary>The amount boxes by column, in box order.</summary>
        Public Function Amounts() As Dictionary(Of String, String)
            ' Only the Box 14 amounts are comma-trimmed here; every other amount is passed as the
            ' property holds it. The result has 25 entries, all consumed by UpdateTaxData and
            ' W2Validator.
            Return New Dictionary(Of String, String) From {
                {"AmtWages", Wages}, {"AmtFedIncomeTWH", FedTax}, {"AmtSSWages", SsWages}, {"AmtSSTWH", SsTax},
                {"AmtMedicareWagesTips", MedicareWagesTips}, {"AmtMedicareTWH", MedicareTax}, {"AmtSSTips", SsTips},
                {"AmtAllocatedTips", AllocatedTips}, {"AmtDependentCareBenefits", DependentCareBenefits},
                {"AmtNonqualifiedPlans", NonqualifiedPlans}, {"AmtA", AmtA}, {"AmtB", AmtB}, {"AmtC", AmtC}, {"AmtD", AmtD},
                {"OtherAmtLine1", ValidationList.TrimCommaSeparator(OtherAmtLine1)}, {"OtherAmtLine2", ValidationList.TrimCommaSeparator(OtherAmtLine2)},
                {"OtherAmtLine3", ValidationList.TrimCommaSeparator(OtherAmtLine3)}, {"AmtStateWages1", StateWages1},
                {"AmtStateWages2", StateWages2}, {"AmtStateIncome1", StateIncome1}, {"AmtStateIncome2", StateIncome2},
                {"AmtLocalWages1", LocalWages1}, {"AmtLocalWages2", LocalWages2}, {"AmtLocalIncome1", LocalIncome1},
                {"AmtLocalIncome2", LocalIncome2}}
        End Function

        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' The non-amount fields are keyed by column; this form has IsVoid but no corrected
            ' flag.
            Dim values As New Dictionary(Of String, Object) From {
                {"ControlNo", ControlNo}, {"VerificationCode", VerificationCode}, {"CodeA", CodeA}, {"CodeB", CodeB},
                {"CodeC", CodeC}, {"CodeD", CodeD}, {"IsStatutoryEmployee", IsStatutoryEmployee}, {"IsRetirementPlan", IsRetirementPlan},
                {"IsThirdPartySickPay", IsThirdPartySickPay}, {"OtherLine1", OtherLine1}, {"OtherLine2", OtherLine2},
                {"OtherLine3", OtherLine3}, {"StateCode1", StateCode1}, {"StateCode2", StateCode2}, {"StateId1", StateId1},
                {"StateId2", StateId2}, {"IsStateFiling1", IsStateFiling1}, {"IsStateFiling2", IsStateFiling2},
                {"LocalityName1", LocalityName1}, {"LocalityName2", LocalityName2}, {"IsVoid", IsVoid}}
            ' Amount converts each text, and the indexer adds it under its column.
            For Each a In Amounts()
                values(a.Key) = Amount(a.Value)
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrintedW2(formName As String) As String
            ' This uses the same "IsPrinted" key as the other form models.
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiledW2(formName As String) As String
            ' This is the only model here that also asks FormFlag for "IsEfiled".
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The W-2 rules checked before a save; each broken rule is one message.</summary>
    Public Class W2Validator

        ''' <summary>
        ''' Validation runs in two phases. Formatting errors return at once, so the arithmetic rules
        ''' below only see amounts that IsAmount accepted.
        ''' </summary>
        Public Function Valid(vm As IrsFormW2Vm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            For Each a In vm.Amounts()
                If Not ValidationList.IsAmount(a.Value) Then errors(a.Key) = $"{IrsFormW2Vm.BoxNames(a.Key)}: enter an amount from 0 to 9,999,999,999.99."
            Next
            ' The early return keeps later messages from being stacked on badly formatted boxes.
            If errors.Count > 0 Then Return errors
            ' Any one positive amount among the 25 suffices, even a lone Box 14 line. The key
            ' "Amounts" is not a column, so the message belongs to the form as a whole.
            If Not vm.Amounts().Values.Any(AddressOf ValidationList.IsPositive) Then errors("Amounts") = "Enter at least one amount."
            ' Boxes 3 and 7 are compared together against the wage base. For example, 150000 +
            ' 12000 = 162000 > 160200, which fails; 150000 + 10200 = 160200 is equal and passes.
            If Value(vm.SsWages) + Value(vm.SsTips) > vm.SocialWagesAmount Then
                errors("AmtSSWages") = "The sum of Box 3 and Box 7 must not be greater than " & vm.SocialWages & "."
            End If
            ' Box 4 is compared only with the fixed maximum of 9932.40, not with 6.2% of Box 3;
            ' 9932.40 passes and 9932.41 fails.
            If Value(vm.SsTax) > vm.SocialTaxAmount Then errors("AmtSSTWH") = "Social Security Tax withheld (Box 4) cannot exceed " & vm.SocialTax & "."
            ' These are parallel arrays: index 0–3 maps to Box 12a–d and to the keys CodeA–CodeD.
            Dim codes = {vm.CodeA, vm.CodeB, vm.CodeC, vm.CodeD}
            Dim amts = {vm.AmtA, vm.AmtB, vm.AmtC, vm.AmtD}
            For i = 0 To 3
                ' "abcd"(i) is a Char, so for i = 2 this builds "Box 12c".
                Dim box = "Box 12" & "abcd"(i)
                ' The two conditions exclude each other on whether the code is empty, so at most
                ' one message per line is written. Both use the Code key, even when the amount is
                ' what is missing.
                If codes(i) <> String.Empty AndAlso Not ValidationList.IsPositive(amts(i)) Then errors("Code" & "ABCD"(i)) = box & ": enter the amount of the code."
                If codes(i) = String.Empty AndAlso ValidationList.IsPositive(amts(i)) Then errors("Code" & "ABCD"(i)) = box & ": choose the code of the amount."
            Next
            ' The line number builds the keys StateCode1/StateId1 and StateCode2/StateId2, which
            ' match the columns UpdateTaxData writes.
            CheckState(errors, 1, vm.StateCode1, vm.StateId1, vm.StateWages1, vm.StateIncome1)
            CheckState(errors, 2, vm.StateCode2, vm.StateId2, vm.StateWages2, vm.StateIncome2)
            Return errors
        End Function

        ''' <summary>
        ''' TryParse uses the current culture. Text it cannot read, including an empty box, leaves d
        ''' at 0, so an empty Box 3 adds nothing to the sum.
        ''' </summary>
        Private Shared Function Value(amount As String) As Decimal
            Dim d As Decimal
            Decimal.TryParse(ValidationList.TrimCommaSeparator(amount), d)
            Return d
        End Function

        Private Shared Sub CheckState(errors As Dictionary(Of String, String), line As Integer, state As String, stateId As String, wages As String, tax As String)
            ' The same state rules as on the W-2G apply. A non-empty code must be two upper-case
            ' letters. An empty code is an error only if that line's wages or tax is positive, and
            ' any code requires the employer's state ID, so two messages can appear for one line.
            If state <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(state, "^[A-Z]{2}$") Then
                errors("StateCode" & line) = $"State {line}: enter the two-letter state code."
            ElseIf state = String.Empty AndAlso (ValidationList.IsPositive(wages) OrElse ValidationList.IsPositive(tax)) Then
                errors("StateCode" & line) = $"State {line}: enter the state of the state wages and tax."
            End If
            If state <> String.Empty AndAlso stateId = String.Empty Then errors("StateId" & line) = $"State {line}: enter the employer's state ID."
        End Sub

    End Class

End Namespace
