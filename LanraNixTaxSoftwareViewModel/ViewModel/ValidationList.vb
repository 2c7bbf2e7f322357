Namespace ViewModel

    ''' <summary>The amount rules the form screens and their validators share.</summary>
    Public Class ValidationList

        Public Shared Function TrimCommaSeparator(value As String) As String
            Return If(value, String.Empty).Replace(",", String.Empty).Trim()
        End Function

        ''' <summary>
        ''' An amount as 1,234.50. Blank stays blank; zero becomes blank unless keepZero; text that
        ''' is not a number is returned as typed, for the validator to refuse.
        ''' </summary>
        Public Shared Function FormatNumber(value As String, Optional keepZero As Boolean = False) As String
            Dim s = TrimCommaSeparator(value)
            Dim d As Decimal
            If s = String.Empty OrElse Not Decimal.TryParse(s, d) Then Return s
            If d = 0 AndAlso Not keepZero Then Return String.Empty
            Return d.ToString("#,##0.00")
        End Function

        ''' <summary>True for a blank or a number from 0 to 9,999,999,999.99 with at most two decimals.</summary>
        Public Shared Function IsAmount(value As String) As Boolean
            Dim s = TrimCommaSeparator(value)
            Dim d As Decimal
            If s = String.Empty Then Return True
            Return Decimal.TryParse(s, d) AndAlso d >= 0 AndAlso d < 10000000000D AndAlso Decimal.Round(d, 2) = d
        End Function

        ''' <summary>Like IsAmount, for the 1099-B boxes that may hold a loss: negatives too.</summary>
        Public Shared Function IsValid1099BAmount(value As String) As Boolean
            Dim s = TrimCommaSeparator(value)
            Dim d As Decimal
            Return s = String.Empty OrElse (Decimal.TryParse(s, d) AndAlso Math.Abs(d) < 10000000000D AndAlso Decimal.Round(d, 2) = d)
        End Function

        Public Shared Function IsPositive(value As String) As Boolean
            Dim d As Decimal
            Return Decimal.TryParse(TrimCommaSeparator(value), d) AndAlso d > 0
        End Function

        ''' <summary>True for a blank or a date typed as MM/DD/YYYY.</summary>
        Public Shared Function IsDate(value As String) As Boolean
            Return String.IsNullOrWhiteSpace(value) OrElse DateTime.TryParseExact(value.Trim(), "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Nothing)
        End Function

        ''' <summary>
        ''' Adds an error for each amount box whose text is not an amount, and one when no amount is above
        ''' zero on a form that is not a correction.
        ''' </summary>
        Public Shared Sub CheckAmounts(errors As Dictionary(Of String, String), amounts As IEnumerable(Of (Column As String, Box As String, Value As String)), isCorrected As Boolean)
            For Each a In amounts
                If Not IsAmount(a.Value) Then errors(a.Column) = $"{a.Box}: enter an amount from 0 to 9,999,999,999.99."
            Next
            If Not isCorrected AndAlso Not amounts.Any(Function(a) IsPositive(a.Value)) Then errors("Amounts") = "Enter at least one amount."
        End Sub

    End Class

End Namespace
