Namespace ViewModel

    ''' <summary>Form 1099-MISC, stored in IrsFormData1099Misc. Amounts are the screen's text.</summary>
    Public Class IrsForm1099MiscVm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        ''' <summary>
        ''' Overrides the table name used by the base class; unlike the other forms, the amount
        ''' columns here use names such as AmtRent and AmtTaxWithheldState01.
        ''' </summary>
        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1099Misc"
            End Get
        End Property

        Public ReadOnly Property F1099MiscInstruction As String = "i1099msc.pdf"

        ''' <summary>
        ''' The form has no void property; UpdateTaxData writes False to the IsVoid column.
        ''' </summary>
        Public Property IsCorrected As Boolean
        Public Property HasPayerMadeDirectSalesGt5000 As Boolean
        Public Property IsFatcaFilingRequirement As Boolean
        Public Property IsSecondTaxIdNotice As Boolean
        Public Property IsStateFiling1 As Boolean
        Public Property IsStateFiling2 As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property Rents As String = String.Empty
        Public Property Royalties As String = String.Empty
        Public Property OtherIncome As String = String.Empty
        Public Property FederalTaxWithheld As String = String.Empty
        Public Property FishingBoatProceeds As String = String.Empty
        Public Property PmtMedicalAndHealthCare As String = String.Empty
        Public Property PmtSubstituteInLieuOfDivOrInt As String = String.Empty
        Public Property CropInsuranceProceeds As String = String.Empty
        Public Property PmtGrossProceedsToAttorney As String = String.Empty
        Public Property FishPurchased As String = String.Empty
        Public Property Section409ADeferrals As String = String.Empty
        Public Property PmtExcessGoldenParachute As String = String.Empty
        Public Property Section409AIncome As String = String.Empty
        Public Property StateCode1 As String = String.Empty
        Public Property StateCode2 As String = String.Empty
        Public Property StateId1 As String = String.Empty
        Public Property StateId2 As String = String.Empty
        Public Property StateIncome1 As String = String.Empty
        Public Property StateIncome2 As String = String.Empty
        Public Property StateTaxWithheld1 As String = String.Empty
        Public Property StateTaxWithheld2 As String = String.Empty

        ''' <summary>
        ''' Box labels for messages, keyed by the same seventeen column names as Amounts().
        ''' CheckAmounts receives both, so each key in Amounts() needs its label here. State income
        ''' (box 18) is listed with the amounts because it is a money box too.
        ''' </summary>
        Public Shared ReadOnly BoxNames As New Dictionary(Of String, String) From {
            {"AmtRent", "Box 1"}, {"AmtRoyalties", "Box 2"}, {"AmtOtherIncome", "Box 3"}, {"AmtFederalIncomeTaxWithheld", "Box 4"},
            {"AmtFishingBoatProceeds", "Box 5"}, {"AmtMedicalPayments", "Box 6"}, {"AmtSubstitutePayInLieuDivOrInt", "Box 8"},
            {"AmtCropInsuranceProceeds", "Box 9"}, {"AmtGrossProceedsPaidAttorney", "Box 10"}, {"AmtFishPurchased", "Box 11"},
            {"AmtSection409ADeferrals", "Box 12"}, {"AmtExcessGoldParachutePmt", "Box 14"}, {"AmtSection409AIncome", "Box 15"},
            {"AmtTaxWithheldState01", "Box 16 (state 1)"}, {"AmtTaxWithheldState02", "Box 16 (state 2)"},
            {"AmtIncomeState01", "Box 18 (state 1)"}, {"AmtIncomeState02", "Box 18 (state 2)"}}

        ''' <summary>
        ''' Maps properties to column names, which differ from the property names (Rents to AmtRent,
        ''' StateIncome1 to AmtIncomeState01). The dictionary is rebuilt on each call, so it always
        ''' shows the current screen text.
        ''' </summary>
        Public Function Amounts() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String) From {
                {"AmtRent", Rents}, {"AmtRoyalties", Royalties}, {"AmtOtherIncome", OtherIncome}, {"AmtFederalIncomeTaxWithheld", FederalTaxWithheld},
                {"AmtFishingBoatProceeds", FishingBoatProceeds}, {"AmtMedicalPayments", PmtMedicalAndHealthCare},
                {"AmtSubstitutePayInLieuDivOrInt", PmtSubstituteInLieuOfDivOrInt}, {"AmtCropInsuranceProceeds", CropInsuranceProceeds},
                {"AmtGrossProceedsPaidAttorney", PmtGrossProceedsToAttorney}, {"AmtFishPurchased", FishPurchased},
                {"AmtSection409ADeferrals", Section409ADeferrals}, {"AmtExcessGoldParachutePmt", PmtExcessGoldenParachute},
                {"AmtSection409AIncome", Section409AIncome}, {"AmtTaxWithheldState01", StateTaxWithheld1}, {"AmtTaxWithheldState02", StateTaxWithheld2},
                {"AmtIncomeState01", StateIncome1}, {"AmtIncomeState02", StateIncome2}}
        End Function

        ''' <summary>
        ''' Writes flags, account number and state codes under their column names, with the payer's
        ''' state IDs going to PayerStateCode01/02 and IsVoid fixed to False. It then adds every
        ''' amount and returns SaveTaxRow's result.
        ''' </summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"IsCorrected", IsCorrected}, {"IsVoid", False}, {"IsFATCA", IsFatcaFilingRequirement},
                {"IsSecondTaxIdNoted", IsSecondTaxIdNotice}, {"IsSoldResaleProducts5000Plus", HasPayerMadeDirectSalesGt5000},
                {"StateCode01", StateCode1}, {"StateCode02", StateCode2}, {"PayerStateCode01", StateId1}, {"PayerStateCode02", StateId2},
                {"IsStateFiling1", IsStateFiling1}, {"IsStateFiling2", IsStateFiling2}}
            For Each a In Amounts()
                ' Unlike the other forms, each amount text first goes through
                ' ValidationList.TrimCommaSeparator and only then through Amount. Validation,
                ' however, checks the text exactly as the screen holds it.
                values(a.Key) = Amount(ValidationList.TrimCommaSeparator(a.Value))
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1099Misc(formName As String) As String
            ' Returns FormFlag's result for the IsPrinted column of this form's row.
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiled1099Misc(formName As String) As String
            ' Returns FormFlag's result for the IsEfiled column of this form's row.
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The 1099-MISC rules checked before a save; each broken rule is one message.</summary>
    Public Class Validator1099Misc

        ''' <summary>
        ''' Returns messages keyed by field; an empty dictionary means every rule passed. A later
        ''' rule that writes an existing key replaces its message.
        ''' </summary>
        Public Function Valid(vm As IrsForm1099MiscVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            CheckAmounts(errors, vm.Amounts(), IrsForm1099MiscVm.BoxNames)
            ' When the direct-sales checkbox is ticked, the at-least-one-amount rule is skipped,
            ' so a form whose only entry is that checkbox has no missing-amount message.
            If Not vm.HasPayerMadeDirectSalesGt5000 Then CheckAnyAmount(errors, vm.IsCorrected, vm.Amounts().Values)
            ' State lines also pass the state income, so the state-line rules see both of this
            ' form's money boxes for each state.
            CheckStateLine(errors, 1, vm.StateCode1, vm.StateId1, vm.StateTaxWithheld1, vm.StateIncome1)
            CheckStateLine(errors, 2, vm.StateCode2, vm.StateId2, vm.StateTaxWithheld2, vm.StateIncome2)
            ' Runs last, so on an empty first line its message replaces anything stored under
            ' State2.
            If vm.StateCode2 <> String.Empty AndAlso vm.StateCode1 = String.Empty Then errors("State2") = "Fill the first state line before the second."
            Return errors
        End Function

    End Class

End Namespace
