Namespace ViewModel

    ''' <summary>The checks the 1099-MISC, NEC, DIV, G and B validators share.</summary>
    Friend Module FormRules

        ''' <summary>Each amount that is not a blank or a number from 0 to 9,999,999,999.99 is one error.</summary>
        Public Sub CheckAmounts(errors As Dictionary(Of String, String), amounts As Dictionary(Of String, String), names As Dictionary(Of String, String))
            For Each a In amounts
                If Not ValidationList.IsAmount(a.Value) Then errors(a.Key) = $"{names(a.Key)}: enter an amount from 0 to 9,999,999,999.99."
            Next
        End Sub

        ''' <summary>A state line: a two-letter code, its payer's state ID, and a code for any state amount.</summary>
        Public Sub CheckStateLine(errors As Dictionary(Of String, String), line As Integer, state As String, stateId As String, ParamArray stateAmounts As String())
            If state <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(state, "^[A-Z]{2}$") Then
                errors("State" & line) = $"State {line}: enter the two-letter state code."
            ElseIf state = String.Empty AndAlso stateAmounts.Any(AddressOf ValidationList.IsPositive) Then
                errors("State" & line) = $"State {line}: enter the state of the state amounts."
            End If
            If state <> String.Empty AndAlso stateId.Trim() = String.Empty Then errors("StateId" & line) = $"State {line}: enter the payer's state ID."
        End Sub

        ''' <summary>A form that is not a correction needs one amount above zero.</summary>
        Public Sub CheckAnyAmount(errors As Dictionary(Of String, String), isCorrected As Boolean, amounts As IEnumerable(Of String))
            If Not isCorrected AndAlso Not amounts.Any(AddressOf ValidationList.IsPositive) Then errors("Amounts") = "Enter at least one amount."
        End Sub

    End Module

End Namespace
