Namespace ViewModel

    ''' <summary>Form 1099-DIV, stored in IrsFormData1099Div. Amounts are the screen's text without commas.</summary>
    Public Class IrsForm1099DivVm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1099Div"
            End Get
        End Property

        Public ReadOnly Property F1099DivInstruction As String = "i1099div.pdf"
        Public ReadOnly Property SecondStateDataMessage As String = "The first state line is complete. Use the second line only for a second state."

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property TotalDividends As String = String.Empty
        Public Property QualifiedDividends As String = String.Empty
        Public Property TotalCapital As String = String.Empty
        Public Property Sec1250Gain As String = String.Empty
        Public Property Sec1202Gain As String = String.Empty
        Public Property Collectibles As String = String.Empty
        Public Property Ordinary897 As String = String.Empty
        Public Property Capital897 As String = String.Empty
        Public Property NonDividend As String = String.Empty
        Public Property FederalTax As String = String.Empty
        Public Property Section199A As String = String.Empty
        Public Property Expenses As String = String.Empty
        Public Property ForeignTax As String = String.Empty
        Public Property CountryPossession As String = String.Empty
        Public Property CashLiquidation As String = String.Empty
        Public Property NonCashLiquidation As String = String.Empty
        Public Property ExemptInterest As String = String.Empty
        Public Property BondInterest As String = String.Empty
        Public Property State1 As String = String.Empty
        Public Property State2 As String = String.Empty
        Public Property StateIdNo1 As String = String.Empty
        Public Property StateIdNo2 As String = String.Empty
        Public Property StateTaxWithheld1 As String = String.Empty
        Public Property StateTaxWithheld2 As String = String.Empty
        Public Property IsFatcaFilingRequirement As Boolean
        Public Property IsSecondTaxIdNotice As Boolean

        ''' <summary>
        ''' Keyed like Amounts; CheckAmounts receives this map with the amounts so each message can
        ''' name its box. Box 8 is text (CountryPossession), not an amount, so it is absent.
        ''' </summary>
        Public Shared ReadOnly BoxNames As New Dictionary(Of String, String) From {
            {"AmtTotalDividends", "Box 1a"}, {"AmtQualifiedDividends", "Box 1b"}, {"AmtTotalCapital", "Box 2a"}, {"AmtSec1250Gain", "Box 2b"},
            {"AmtSec1202Gain", "Box 2c"}, {"AmtCollectibles", "Box 2d"}, {"AmtSec897Ordinary", "Box 2e"}, {"AmtSec897Capital", "Box 2f"},
            {"AmtNonDividend", "Box 3"}, {"AmtFederalTax", "Box 4"}, {"AmtSection199A", "Box 5"}, {"AmtExpenses", "Box 6"},
            {"AmtForeignTax", "Box 7"}, {"AmtCashLiquidation", "Box 9"}, {"AmtNonCashLiquidation", "Box 10"},
            {"AmtExemptInterest", "Box 12"}, {"AmtBondInterest", "Box 13"},
            {"StateTaxWithheld1", "Box 16 (state 1)"}, {"StateTaxWithheld2", "Box 16 (state 2)"}}

        ''' <summary>
        ''' The keys are both the table's amount columns and the keys of BoxNames; the two maps list
        ''' the same 19 keys.
        ''' </summary>
        Public Function Amounts() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String) From {
                {"AmtTotalDividends", TotalDividends}, {"AmtQualifiedDividends", QualifiedDividends}, {"AmtTotalCapital", TotalCapital},
                {"AmtSec1250Gain", Sec1250Gain}, {"AmtSec1202Gain", Sec1202Gain}, {"AmtCollectibles", Collectibles},
                {"AmtSec897Ordinary", Ordinary897}, {"AmtSec897Capital", Capital897}, {"AmtNonDividend", NonDividend},
                {"AmtFederalTax", FederalTax}, {"AmtSection199A", Section199A}, {"AmtExpenses", Expenses}, {"AmtForeignTax", ForeignTax},
                {"AmtCashLiquidation", CashLiquidation}, {"AmtNonCashLiquidation", NonCashLiquidation},
                {"AmtExemptInterest", ExemptInterest}, {"AmtBondInterest", BondInterest},
                {"StateTaxWithheld1", StateTaxWithheld1}, {"StateTaxWithheld2", StateTaxWithheld2}}
        End Function

        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' Keys are table columns: IsFatcaFilingRequirement is stored as IsFATCA and
            ' IsSecondTaxIdNotice as IsSecondTaxIdNoted.
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"CountryPossession", CountryPossession}, {"State1", State1}, {"State2", State2},
                {"StateIDNo1", StateIdNo1}, {"StateIDNo2", StateIdNo2}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected},
                {"IsFATCA", IsFatcaFilingRequirement}, {"IsSecondTaxIdNoted", IsSecondTaxIdNotice}}
            ' Amount columns are added after the fixed ones; their keys differ, so none is
            ' replaced.
            For Each a In Amounts()
                values(a.Key) = Amount(a.Value)
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1099Div(formName As String) As String
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiled1099Div(formName As String) As String
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The 1099-DIV rules checked before a save; each broken rule is one message.</summary>
    Public Class Validator1099Div

        Public Function Valid(vm As IrsForm1099DivVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' Per-box checks run first, then the rule that a form not marked corrected needs an
            ' amount; both write into the same errors dictionary.
            CheckAmounts(errors, vm.Amounts(), IrsForm1099DivVm.BoxNames)
            CheckAnyAmount(errors, vm.IsCorrected, vm.Amounts().Values)
            ' The cross-box sums run only when no message has been recorded yet, so CDec works on
            ' text that passed the per-box checks. The country and state checks below run either
            ' way.
            If errors.Count = 0 Then
                ' A blank box counts as 0: box 1a blank with box 1b at 100 gives 100 > 0 and the
                ' box 1b message.
                Dim total = Function(s As String) If(s = String.Empty, 0D, CDec(s))
                If total(vm.QualifiedDividends) > total(vm.TotalDividends) Then errors("AmtQualifiedDividends") = "Box 1b cannot be more than box 1a."
                ' Boxes 2b, 2c, 2d and 2f must not exceed 2a. For example, 2a at 500 with 2b 200,
                ' 2c 100, 2d 150 and 2f 100 sums to 550 and fails; box 2e is left out here and
                ' compared with 1a instead.
                If total(vm.Sec1250Gain) + total(vm.Sec1202Gain) + total(vm.Collectibles) + total(vm.Capital897) > total(vm.TotalCapital) Then
                    errors("AmtTotalCapital") = "Boxes 2b, 2c, 2d and 2f are parts of box 2a and cannot be more than it."
                End If
                If total(vm.Ordinary897) > total(vm.TotalDividends) Then errors("AmtSec897Ordinary") = "Box 2e is part of box 1a and cannot be more than it."
            End If
            ' Box 8 is required only when ValidationList.IsPositive accepts the box 7 text;
            ' otherwise box 8 may stay blank.
            If ValidationList.IsPositive(vm.ForeignTax) AndAlso vm.CountryPossession = String.Empty Then
                errors("CountryPossession") = "Box 8: enter the foreign country or U.S. possession of the foreign tax paid."
            End If
            CheckStateLine(errors, 1, vm.State1, vm.StateIdNo1, vm.StateTaxWithheld1)
            CheckStateLine(errors, 2, vm.State2, vm.StateIdNo2, vm.StateTaxWithheld2)
            If vm.State2 <> String.Empty AndAlso vm.State1 = String.Empty Then errors("State2") = "Fill the first state line before the second."
            Return errors
        End Function

    End Class

End Namespace
