Namespace ViewModel

    ''' <summary>Form 1099-NEC, stored in IrsFormData1099Nec. Amounts are the screen's text without commas.</summary>
    Public Class IrsForm1099NecVm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        ''' <summary>
        ''' Overrides the table name used by the base class; the column names in UpdateTaxData and
        ''' Amounts() use the same spelling as the MISC table (AmtFederalIncomeTaxWithheld,
        ''' AmtTaxWithheldState01).
        ''' </summary>
        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1099Nec"
            End Get
        End Property

        ''' <summary>The screen opens this name; the NEC instructions are part of the MISC/NEC instructions.</summary>
        Public ReadOnly Property F1099MiscInstruction As String = "i1099msc.pdf"

        Public Property IsCorrected As Boolean
        Public Property HasPayerMadeDirectSalesGt5000 As Boolean
        Public Property IsSecondTaxIdNotice As Boolean
        Public Property IsStateFiling1 As Boolean
        Public Property IsStateFiling2 As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property NonEmployeeCompensation As String = String.Empty
        Public Property FederalTaxWithheld As String = String.Empty
        Public Property StateCode1 As String = String.Empty
        Public Property StateCode2 As String = String.Empty
        Public Property StateId1 As String = String.Empty
        Public Property StateId2 As String = String.Empty
        Public Property StateIncome1 As String = String.Empty
        Public Property StateIncome2 As String = String.Empty
        Public Property StateTaxWithheld1 As String = String.Empty
        Public Property StateTaxWithheld2 As String = String.Empty

        ''' <summary>
        ''' Labels for the six amount columns, keyed exactly as in Amounts(); CheckAmounts is given
        ''' both and matches them by key.
        ''' </summary>
        Public Shared ReadOnly BoxNames As New Dictionary(Of String, String) From {
            {"AmtNonECompensation", "Box 1"}, {"AmtFederalIncomeTaxWithheld", "Box 4"},
            {"AmtTaxWithheldState01", "Box 5 (state 1)"}, {"AmtTaxWithheldState02", "Box 5 (state 2)"},
            {"AmtIncomeState01", "Box 7 (state 1)"}, {"AmtIncomeState02", "Box 7 (state 2)"}}

        Public Function Amounts() As Dictionary(Of String, String)
            ' Rebuilt on each call from the current text; state withholding and state income are
            ' amounts here, so they are checked and saved with the federal boxes.
            Return New Dictionary(Of String, String) From {
                {"AmtNonECompensation", NonEmployeeCompensation}, {"AmtFederalIncomeTaxWithheld", FederalTaxWithheld},
                {"AmtTaxWithheldState01", StateTaxWithheld1}, {"AmtTaxWithheldState02", StateTaxWithheld2},
                {"AmtIncomeState01", StateIncome1}, {"AmtIncomeState02", StateIncome2}}
        End Function

        ''' <summary>
        ''' Writes flags, account number, state codes and payer state IDs (as PayerStateCode01/02)
        ''' under column names, with IsVoid fixed to False. It then adds the six converted amounts
        ''' and returns SaveTaxRow's result.
        ''' </summary>
        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"IsCorrected", IsCorrected}, {"IsVoid", False},
                {"IsSecondTaxIdNoted", IsSecondTaxIdNotice}, {"IsSoldResaleProducts5000Plus", HasPayerMadeDirectSalesGt5000},
                {"StateCode01", StateCode1}, {"StateCode02", StateCode2}, {"PayerStateCode01", StateId1}, {"PayerStateCode02", StateId2},
                {"IsStateFiling1", IsStateFiling1}, {"IsStateFiling2", IsStateFiling2}}
            For Each a In Amounts()
                ' Amount receives the screen text unchanged here, without the comma trimming the
                ' MISC form does.
                values(a.Key) = Amount(a.Value)
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1099Nec(formName As String) As String
            ' Returns FormFlag's result for the IsPrinted column of this form's row.
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiled1099Nec(formName As String) As String
            ' Returns FormFlag's result for the IsEfiled column of this form's row.
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The 1099-NEC rules checked before a save; each broken rule is one message.</summary>
    Public Class Validator1099Nec

        ''' <summary>
        ''' Messages are keyed by field; an empty result means every rule passed, and a later rule
        ''' that writes the same key replaces the earlier message.
        ''' </summary>
        Public Function Valid(vm As IrsForm1099NecVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            CheckAmounts(errors, vm.Amounts(), IrsForm1099NecVm.BoxNames)
            ' With the direct-sales checkbox ticked, the form may have no amounts at all;
            ' otherwise an original form needs at least one.
            If Not vm.HasPayerMadeDirectSalesGt5000 Then CheckAnyAmount(errors, vm.IsCorrected, vm.Amounts().Values)
            CheckStateLine(errors, 1, vm.StateCode1, vm.StateId1, vm.StateTaxWithheld1, vm.StateIncome1)
            CheckStateLine(errors, 2, vm.StateCode2, vm.StateId2, vm.StateTaxWithheld2, vm.StateIncome2)
            If vm.StateCode2 <> String.Empty AndAlso vm.StateCode1 = String.Empty Then errors("State2") = "Fill the first state line before the second."
            Return errors
        End Function

    End Class

End Namespace
