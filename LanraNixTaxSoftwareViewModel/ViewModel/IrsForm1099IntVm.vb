Namespace ViewModel

    ''' <summary>Form 1099-INT, stored in IrsFormData1099Int. Amounts are the screen's text without commas.</summary>
    Public Class IrsForm1099IntVm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        ''' <summary>
        ''' Overrides the table name used by the base class; UpdateTaxData's keys follow the table's
        ''' spelling, e.g. PayerRTN, TaxExemptAndCUSIPNo, IsFATCA.
        ''' </summary>
        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1099Int"
            End Get
        End Property

        Public ReadOnly Property F1099IntInstruction As String = "i1099int.pdf"
        ''' <summary>
        ''' Fixed guidance text the screen can show about the second state line; no code here reads
        ''' it.
        ''' </summary>
        Public ReadOnly Property SecondStateDataMessage As String = "The first state line is complete. Use the second line only for a second state."

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property PayerRtn As String = String.Empty
        Public Property InterestIncome As String = String.Empty
        Public Property EarlyWithdrawal As String = String.Empty
        Public Property UsSavingsAndTreas As String = String.Empty
        Public Property FederalIncome As String = String.Empty
        Public Property Investment As String = String.Empty
        Public Property ForeignTax As String = String.Empty
        Public Property ForeignOrUSpossession As String = String.Empty
        Public Property TaxExempt As String = String.Empty
        Public Property SpecifiedPrivate As String = String.Empty
        Public Property MarketDiscount As String = String.Empty
        Public Property BondPremium As String = String.Empty
        Public Property BondPremiumOnTreasury As String = String.Empty
        Public Property BondPremiumOnTaxExempt As String = String.Empty
        Public Property TaxExemptAndCusipNo As String = String.Empty
        Public Property State1 As String = String.Empty
        Public Property State2 As String = String.Empty
        Public Property StateIdNo1 As String = String.Empty
        Public Property StateIdNo2 As String = String.Empty
        Public Property StateTaxWithheld1 As String = String.Empty
        Public Property StateTaxWithheld2 As String = String.Empty
        Public Property IsFatcaFilingRequirement As Boolean
        Public Property IsSecondTaxIdNotice As Boolean

        ''' <summary>
        ''' Box labels for messages, keyed like Amounts(). Validation indexes this dictionary with
        ''' every key from Amounts(), so a key missing here throws KeyNotFoundException when Valid
        ''' runs. Box 7 (a country name) and the CUSIP text are not amounts and are absent.
        ''' </summary>
        Public Shared ReadOnly BoxNames As New Dictionary(Of String, String) From {
            {"InterestIncome", "Box 1"}, {"EarlyWithdrawal", "Box 2"}, {"USSavingsAndTreas", "Box 3"}, {"FederalIncome", "Box 4"},
            {"Investment", "Box 5"}, {"ForeignTax", "Box 6"}, {"TaxExempt", "Box 8"}, {"SpecifiedPrivate", "Box 9"},
            {"MarketDiscount", "Box 10"}, {"BondPremium", "Box 11"}, {"BondPremiumOnTreasury", "Box 12"},
            {"BondPremiumOnTaxExempt", "Box 13"}, {"StateTaxWithheld1", "Box 17 (state 1)"}, {"StateTaxWithheld2", "Box 17 (state 2)"}}

        ''' <summary>The amount boxes by column, in box order.</summary>
        Public Function Amounts() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String) From {
                {"InterestIncome", InterestIncome}, {"EarlyWithdrawal", EarlyWithdrawal}, {"USSavingsAndTreas", UsSavingsAndTreas},
                {"FederalIncome", FederalIncome}, {"Investment", Investment}, {"ForeignTax", ForeignTax}, {"TaxExempt", TaxExempt},
                {"SpecifiedPrivate", SpecifiedPrivate}, {"MarketDiscount", MarketDiscount}, {"BondPremium", BondPremium},
                {"BondPremiumOnTreasury", BondPremiumOnTreasury}, {"BondPremiumOnTaxExempt", BondPremiumOnTaxExempt},
                {"StateTaxWithheld1", StateTaxWithheld1}, {"StateTaxWithheld2", StateTaxWithheld2}}
        End Function

        ''' <summary>
        ''' Saves text fields and flags under their column names, then the fourteen amount columns
        ''' converted through Amount, and returns SaveTaxRow's result.
        ''' </summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"PayerRTN", PayerRtn}, {"ForeignOrUSpossession", ForeignOrUSpossession},
                {"TaxExemptAndCUSIPNo", TaxExemptAndCusipNo}, {"State1", State1}, {"State2", State2},
                {"StateIDNo1", StateIdNo1}, {"StateIDNo2", StateIdNo2}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected},
                {"IsFATCA", IsFatcaFilingRequirement}, {"IsSecondTaxIdNoted", IsSecondTaxIdNotice}}
            ' Amount keys never clash with the initializer keys, so each indexer assignment adds a
            ' new entry.
            For Each a In Amounts()
                values(a.Key) = Amount(a.Value)
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1099Int(formName As String) As String
            ' Returns FormFlag's result for the IsPrinted column of this form's row.
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiled1099Int(formName As String) As String
            ' Returns FormFlag's result for the IsEfiled column of this form's row.
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The 1099-INT rules checked before a save; each broken rule is one message.</summary>
    Public Class Validator1099Int

        ''' <summary>
        ''' Builds messages keyed by field; an empty result means every rule passed. Because the
        ''' dictionary indexer replaces values, the last rule to write a key decides its message.
        ''' </summary>
        Public Function Valid(vm As IrsForm1099IntVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' Each amount failing IsAmount gets one message under its own column, labelled from
            ' BoxNames, e.g. "Box 6: enter an amount from 0 to 9,999,999,999.99."
            For Each a In vm.Amounts()
                If Not ValidationList.IsAmount(a.Value) Then errors(a.Key) = $"{IrsForm1099IntVm.BoxNames(a.Key)}: enter an amount from 0 to 9,999,999,999.99."
            Next
            ' Any stops at the first amount that IsPositive accepts. A correction may have all
            ' amounts empty or zero; an original form with none positive gets a single "Amounts"
            ' message.
            If Not vm.IsCorrected AndAlso Not vm.Amounts().Values.Any(AddressOf ValidationList.IsPositive) Then
                errors("Amounts") = "Enter at least one amount."
            End If
            ' The routing number is optional, but when given it must be exactly nine digits;
            ' "12345678" fails.
            If vm.PayerRtn <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(vm.PayerRtn, "^\d{9}$") Then
                errors("PayerRTN") = "Payer's RTN must be 9 digits."
            End If
            ' A foreign tax in box 6 that passes IsPositive needs the country in box 7; an empty
            ' box 6 needs nothing.
            If ValidationList.IsPositive(vm.ForeignTax) AndAlso vm.ForeignOrUSpossession = String.Empty Then
                errors("ForeignOrUSpossession") = "Box 7: enter the foreign country or U.S. possession of the foreign tax paid."
            End If
            CheckState(errors, 1, vm.State1, vm.StateIdNo1, vm.StateTaxWithheld1)
            CheckState(errors, 2, vm.State2, vm.StateIdNo2, vm.StateTaxWithheld2)
            If vm.State2 <> String.Empty AndAlso vm.State1 = String.Empty Then errors("State2") = "Fill the first state line before the second."
            Return errors
        End Function

        ''' <summary>
        ''' Checks one state line and writes under "State" or "StateIDNo" joined to the line number.
        ''' The two state rules exclude each other, but the ID rule runs on its own: "ny" with no ID
        ''' gets both a code message (lowercase fails the pattern) and an ID message.
        ''' </summary>
        Private Shared Sub CheckState(errors As Dictionary(Of String, String), line As Integer, state As String, stateId As String, withheld As String)
            If state <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(state, "^[A-Z]{2}$") Then
                errors("State" & line) = $"State {line}: enter the two-letter state code."
            ElseIf ValidationList.IsPositive(withheld) AndAlso state = String.Empty Then
                errors("State" & line) = $"State {line}: enter the state of the state tax withheld."
            End If
            ' Any non-empty state, valid or not, needs the payer's state ID.
            If state <> String.Empty AndAlso stateId = String.Empty Then errors("StateIDNo" & line) = $"State {line}: enter the payer's state ID."
        End Sub

    End Class

End Namespace
