Namespace ViewModel

    ''' <summary>Form 1099-PATR, stored in IrsFormData1099Patr. Amounts are the screen's text without commas.</summary>
    Public Class IrsForm1099PatrVm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        ''' <summary>
        ''' Overrides the table name used by the base class. This table's second-notice column is
        ''' spelled IsSecondTaxIdNoticed, so the key in UpdateTaxData follows that spelling.
        ''' </summary>
        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1099Patr"
            End Get
        End Property

        Public ReadOnly Property F1099PatrInstruction As String = "i1099patr.pdf"

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        ''' <summary>The specified-coop box's CheckState as text: "0" or "1".</summary>
        Public Property IsCoop As String = "0"
        Public Property AccountNumber As String = String.Empty
        Public Property IsSecondTaxIdNotice As Boolean
        Public Property AmtPatronage As String = String.Empty
        Public Property AmtNonPatronage As String = String.Empty
        Public Property AmtPerUnit As String = String.Empty
        Public Property AmtFederalTax As String = String.Empty
        Public Property AmtRedemption As String = String.Empty
        Public Property AmtDomestic As String = String.Empty
        Public Property AmtQualified As String = String.Empty
        Public Property AmtNonqualified As String = String.Empty
        Public Property AmtAdjustment As String = String.Empty
        Public Property AmtInvestment As String = String.Empty
        Public Property AmtWorkCredit As String = String.Empty
        Public Property AmtOtherCredits As String = String.Empty
        ''' <summary>
        ''' Text describing the box 12 amount; the validator requires it and AmtOtherCredits to be
        ''' filled together.
        ''' </summary>
        Public Property OtherCredits As String = String.Empty

        ''' <summary>The amount boxes: column, box and text.</summary>
        Public Function Amounts() As (Column As String, Box As String, Value As String)()
            ' Rebuilt on each call from current text, in box order 1 to 12. Box 7 is saved under
            ' the column AmtQualifiedPayment, not under the property name.
            Return {("AmtPatronage", "Box 1", AmtPatronage), ("AmtNonPatronage", "Box 2", AmtNonPatronage), ("AmtPerUnit", "Box 3", AmtPerUnit),
                    ("AmtFederalTax", "Box 4", AmtFederalTax), ("AmtRedemption", "Box 5", AmtRedemption), ("AmtDomestic", "Box 6", AmtDomestic),
                    ("AmtQualifiedPayment", "Box 7", AmtQualified), ("AmtNonqualified", "Box 8", AmtNonqualified), ("AmtAdjustment", "Box 9", AmtAdjustment),
                    ("AmtInvestment", "Box 10", AmtInvestment), ("AmtWorkCredit", "Box 11", AmtWorkCredit), ("AmtOtherCredits", "Box 12", AmtOtherCredits)}
        End Function

        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' The coop flag is stored as a Boolean from the text, so only "1" saves True; "0",
            ' empty or any other text saves False.
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected}, {"IsCoop", IsCoop = "1"},
                {"IsSecondTaxIdNoticed", IsSecondTaxIdNotice}, {"OtherCredits", OtherCredits}}
            ' Each tuple carries its own column name, so the keys come from Amounts() and no
            ' separate label table is needed.
            For Each a In Amounts()
                values(a.Column) = Amount(a.Value)
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1099Patr(formName As String) As String
            ' Returns FormFlag's result for the IsPrinted column of this form's row.
            Return FormFlag("IsPrinted")
        End Function

    End Class

    ''' <summary>The 1099-PATR rules checked before a save.</summary>
    Public Class Validator1099Patr

        ''' <summary>
        ''' Returns messages keyed by field; an empty dictionary means the form passed.
        ''' </summary>
        Public Function Valid(vm As IrsForm1099PatrVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' This overload takes the tuples and the correction flag together, so the box labels
            ' and the at-least-one-amount rule both come from one call.
            ValidationList.CheckAmounts(errors, vm.Amounts(), vm.IsCorrected)
            ' Box 12 must be filled in pairs: an amount that passes IsPositive with no description
            ' gives an error under OtherCredits.
            If ValidationList.IsPositive(vm.AmtOtherCredits) AndAlso vm.OtherCredits = String.Empty Then
                errors("OtherCredits") = "Box 12: enter the kind of the other credits and deductions."
            ElseIf vm.OtherCredits <> String.Empty AndAlso Not ValidationList.IsPositive(vm.AmtOtherCredits) Then
                errors("AmtOtherCredits") = "Box 12: enter the amount of the other credits and deductions."
            End If
            Return errors
        End Function

    End Class

End Namespace
