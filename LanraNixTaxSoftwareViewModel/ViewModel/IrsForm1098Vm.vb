Namespace ViewModel

    ''' <summary>Form 1098, stored in IrsFormData1098. Amounts are the screen's text; dates are MM/DD/YYYY or "".</summary>
    Public Class IrsForm1098Vm
        Inherits BaseIrsFormVm

        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormData1098"
            End Get
        End Property

        Public ReadOnly Property F1098Instruction As String = "i1098.pdf"

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property AccountNumber As String = String.Empty
        Public Property HasSameAddress As Boolean
        Public Property Mortage As String = String.Empty
        Public Property OutStandingMor As String = String.Empty
        Public Property OriginationDate As String = String.Empty
        Public Property RefundOverpaid As String = String.Empty
        Public Property MortgageIns As String = String.Empty
        Public Property PointPaid As String = String.Empty
        Public Property PropetyDescription1 As String = String.Empty
        Public Property PropetyDescription2 As String = String.Empty
        Public Property PropetyDescription3 As String = String.Empty
        Public Property PropetyDescription4 As String = String.Empty
        Public Property MortgagedNum As String = String.Empty
        Public Property Other1 As String = String.Empty
        Public Property Other2 As String = String.Empty
        Public Property AcquisitionDate As String = String.Empty

        ''' <summary>The amount boxes: column, box and text.</summary>
        Public Function Amounts() As (Column As String, Box As String, Value As String)()
            ' UpdateTaxData and Validator1098 share this list: each tuple's column is where the
            ' amount is stored, and its box label is what validation messages name. Boxes 3 and 11
            ' are dates and are handled apart from this list.
            Return {("AmtMortgageInterest", "Box 1", Mortage), ("AmtOutstanding", "Box 2", OutStandingMor),
                    ("AmtOverPaid", "Box 4", RefundOverpaid), ("AmtInsurance", "Box 5", MortgageIns), ("AmtPointPaid", "Box 6", PointPaid)}
        End Function

        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' Keys are table columns; HasSameAddress is stored as IsSameAddress, and the dates go
            ' through DateValue. NumberOfMortgage needs CObj: If(..., Nothing, CInt(...)) would be
            ' typed Integer and turn Nothing into 0, while boxing keeps a blank box as Nothing.
            Dim values As New Dictionary(Of String, Object) From {
                {"AccountNumber", AccountNumber}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected}, {"IsSameAddress", HasSameAddress},
                {"OriginationDate", DateValue(OriginationDate)}, {"AcquisitionDate", DateValue(AcquisitionDate)},
                {"PropertyDesc1", PropetyDescription1}, {"PropertyDesc2", PropetyDescription2}, {"PropertyDesc3", PropetyDescription3},
                {"PropertyDesc4", PropetyDescription4}, {"NumberOfMortgage", If(MortgagedNum = String.Empty, Nothing, CObj(CInt(MortgagedNum)))},
                {"Other1", Other1}, {"Other2", Other2}}
            ' Amount columns join the fixed ones with comma separators trimmed from each box's
            ' text.
            For Each a In Amounts()
                values(a.Column) = Amount(ValidationList.TrimCommaSeparator(a.Value))
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrinted1098(formName As String) As String
            Return FormFlag("IsPrinted")
        End Function

        Public Function IsEfiled1098(formName As String) As String
            Return FormFlag("IsEfiled")
        End Function

    End Class

    ''' <summary>The 1098 rules checked before a save.</summary>
    Public Class Validator1098

        Public Function Valid(vm As IrsForm1098Vm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            ' The amount boxes come from the same Amounts list that UpdateTaxData saves, so labels
            ' and columns stay paired.
            ValidationList.CheckAmounts(errors, vm.Amounts(), vm.IsCorrected)
            ' Box 3 and box 11 are checked separately, each under its own key, so both messages
            ' can appear together.
            If Not ValidationList.IsDate(vm.OriginationDate) Then errors("OriginationDate") = "Box 3: enter the mortgage origination date as MM/DD/YYYY."
            If Not ValidationList.IsDate(vm.AcquisitionDate) Then errors("AcquisitionDate") = "Box 11: enter the mortgage acquisition date as MM/DD/YYYY."
            ' Box 9 may be blank or up to four digits: '' and '12' pass, while '12345', '-1' and
            ' '2.5' fail. This keeps the CInt in UpdateTaxData on a short digit string.
            If Not Text.RegularExpressions.Regex.IsMatch(vm.MortgagedNum, "^\d{0,4}$") Then errors("NumberOfMortgage") = "Box 9: enter the number of properties as a whole number."
            Return errors
        End Function

    End Class

End Namespace
