Namespace ViewModel

    ''' <summary>Form 1098-T, stored in IrsFormData1098t. Amounts are the screen's text.</summary>
    Public Class IrsForm1098Tvm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1098t"
            End Get
        End Property

        Public ReadOnly Property F1098TInstruction As String = "i1098e and 1098t.pdf"

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property AmtQualifiledReceived As String = String.Empty
        Public Property AmtAdjustmentsYear As String = String.Empty
        Public Property AmtScholarships As String = String.Empty
        Public Property AmtAdjustCsholarships As String = String.Empty
        Public Property AmtInsrefund As String = String.Empty
        Public Property IsBegininJanuary As Boolean
        Public Property IsHalfTime As Boolean
        Public Property IsGraduate As Boolean
        Public Property IsSolicitedTin As Boolean

        ''' <summary>The amount boxes: column, box and text.</summary>
        Public Function Amounts() As (Column As String, Box As String, Value As String)()
            ' Save and validation both read this one list, so a box added here is stored under its
            ' column and checked with its label. The values are the property text as it stands
            ' when the function is called.
            Return {("AmtTuition", "Box 1", AmtQualifiledReceived), ("AmtAdjustments", "Box 4", AmtAdjustmentsYear),
                    ("AmtGrants", "Box 5", AmtScholarships), ("AmtAdjustPriorYear", "Box 6", AmtAdjustCsholarships),
                    ("AmtRefund", "Box 10", AmtInsrefund)}
        End Function

        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' Keys are table columns. IsBegininJanuary is stored as IsAcademicPeriod, and the
            ' flags go in as Booleans.
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected}, {"IsAcademicPeriod", IsBegininJanuary},
                {"IsHalfTime", IsHalfTime}, {"IsGraduate", IsGraduate}, {"IsSolicitedTIN", IsSolicitedTin}}
            ' Amount columns are added after the fixed ones with comma separators trimmed. Their
            ' keys differ from those above, so the indexer adds entries and replaces none.
            For Each a In Amounts()
                values(a.Column) = Amount(ValidationList.TrimCommaSeparator(a.Value))
            Next
            ' The full column-to-value set goes to SaveTaxRow, and its dictionary is returned
            ' unchanged.
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1098T(formName As String) As String
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiled1098T(formName As String) As String
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The 1098-T rules checked before a save.</summary>
    Public Class Validator1098T

        Public Function Valid(vm As IrsForm1098Tvm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' Only the amount boxes are checked, with their labels from Amounts and the form's
            ' IsCorrected flag; the account number and the check boxes are not validated.
            ValidationList.CheckAmounts(errors, vm.Amounts(), vm.IsCorrected)
            Return errors
        End Function

    End Class

End Namespace
