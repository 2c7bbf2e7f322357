Namespace ViewModel

    ''' <summary>Form 1099-G, stored in IrsFormData1099G. Amounts are the screen's text without commas.</summary>
    Public Class IrsForm1099GVm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        ''' <summary>
        ''' Overrides the table name used by the base class; the keys UpdateTaxData builds follow
        ''' this table's spelling, which is why several differ from the property names (StateIDNo1,
        ''' IsSecondTaxIdNoted).
        ''' </summary>
        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1099G"
            End Get
        End Property

        Public ReadOnly Property F1099GInstruction As String = "i1099g.pdf"

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property IsTradeIncome As Boolean
        Public Property IsSecondTaxIdNotice As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property AmtUnemployment As String = String.Empty
        Public Property AmtStateRefunds As String = String.Empty
        Public Property Box2TaxYear As String = String.Empty
        Public Property AmtFederalTax As String = String.Empty
        Public Property AmtRtaa As String = String.Empty
        Public Property AmtGrants As String = String.Empty
        Public Property AmtAgriculture As String = String.Empty
        Public Property AmtMarketGain As String = String.Empty
        Public Property State1 As String = String.Empty
        Public Property State2 As String = String.Empty
        Public Property StateIdNo1 As String = String.Empty
        Public Property StateIdNo2 As String = String.Empty
        Public Property StateTaxWithheld1 As String = String.Empty
        Public Property StateTaxWithheld2 As String = String.Empty

        ''' <summary>
        ''' Maps each amount column to the box label used in messages. Its keys must match the keys
        ''' of Amounts() one for one, because validation looks labels up by those keys. Box 3 is
        ''' absent because it holds a year, not an amount.
        ''' </summary>
        Public Shared ReadOnly BoxNames As New Dictionary(Of String, String) From {
            {"AmtUnemployment", "Box 1"}, {"AmtStateRefunds", "Box 2"}, {"AmtFederalTax", "Box 4"}, {"AmtRTAA", "Box 5"},
            {"AmtGrants", "Box 6"}, {"AmtAgriculture", "Box 7"}, {"AmtMarketGain", "Box 9"},
            {"StateTaxWithheld1", "Box 11 (state 1)"}, {"StateTaxWithheld2", "Box 11 (state 2)"}}

        ''' <summary>
        ''' Builds a new dictionary from the current property text on each call, keyed by column.
        ''' The save writes these keys and the validator reads them, so a new amount box needs an
        ''' entry here and in BoxNames.
        ''' </summary>
        Public Function Amounts() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String) From {
                {"AmtUnemployment", AmtUnemployment}, {"AmtStateRefunds", AmtStateRefunds}, {"AmtFederalTax", AmtFederalTax},
                {"AmtRTAA", AmtRtaa}, {"AmtGrants", AmtGrants}, {"AmtAgriculture", AmtAgriculture}, {"AmtMarketGain", AmtMarketGain},
                {"StateTaxWithheld1", StateTaxWithheld1}, {"StateTaxWithheld2", StateTaxWithheld2}}
        End Function

        ''' <summary>
        ''' Collects the text fields and flags under their column keys, adds every amount after
        ''' converting it with the base class's Amount, and returns what SaveTaxRow returns for the
        ''' finished row.
        ''' </summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"Box2TaxYear", Box2TaxYear}, {"State1", State1}, {"State2", State2},
                {"StateIDNo1", StateIdNo1}, {"StateIDNo2", StateIdNo2}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected},
                {"IsTradeIncome", IsTradeIncome}, {"IsSecondTaxIdNoted", IsSecondTaxIdNotice}}
            ' Indexer assignment adds each amount column; no amount key repeats a key from the
            ' initializer above, so nothing is overwritten.
            For Each a In Amounts()
                values(a.Key) = Amount(a.Value)
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1099G(formName As String) As String
            ' Returns FormFlag's result for the IsPrinted column of this form's row.
            Return FormFlag("IsPrinted")
        End Function

    End Class

    ''' <summary>The 1099-G rules checked before a save; each broken rule is one message.</summary>
    Public Class Validator1099G

        ''' <summary>
        ''' Runs every rule and returns messages keyed by field; an empty dictionary means nothing
        ''' failed. A later rule that writes the same key replaces the earlier message.
        ''' </summary>
        Public Function Valid(vm As IrsForm1099GVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            CheckAmounts(errors, vm.Amounts(), IrsForm1099GVm.BoxNames)
            ' Unless the form is a correction, at least one of the nine amount texts must pass the
            ' any-amount rule.
            CheckAnyAmount(errors, vm.IsCorrected, vm.Amounts().Values)
            ' For the year, text such as "23" fails the four-digit pattern. An empty year is an
            ' error only when box 2 passes IsPositive, e.g. a refund of "150.00" with no year. The
            ' ElseIf keeps this to one message.
            If vm.Box2TaxYear <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(vm.Box2TaxYear, "^\d{4}$") Then
                errors("Box2TaxYear") = "Box 3: enter the tax year of the refund as four digits."
            ElseIf vm.Box2TaxYear = String.Empty AndAlso ValidationList.IsPositive(vm.AmtStateRefunds) Then
                errors("Box2TaxYear") = "Box 3: enter the tax year of the box 2 refund."
            End If
            CheckStateLine(errors, 1, vm.State1, vm.StateIdNo1, vm.StateTaxWithheld1)
            CheckStateLine(errors, 2, vm.State2, vm.StateIdNo2, vm.StateTaxWithheld2)
            ' Runs after both state lines, so its message replaces anything already stored under
            ' State2.
            If vm.State2 <> String.Empty AndAlso vm.State1 = String.Empty Then errors("State2") = "Fill the first state line before the second."
            Return errors
        End Function

    End Class

End Namespace
