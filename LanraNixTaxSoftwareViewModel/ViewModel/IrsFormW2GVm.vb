Namespace ViewModel

    ''' <summary>Form W-2G, stored in IrsFormDataW2g. Amounts are the screen's text without commas.</summary>
    Public Class IrsFormW2GVm
        Inherits BaseIrsFormVm

        ''' <summary>
        ''' The constructor only hands the recipient to BaseIrsFormVm.
        ''' </summary>
        Public Sub New(currRecipientVm As RecipientVm)
            MyBase.New(currRecipientVm)
        End Sub

        Public Overrides ReadOnly Property TableName As String
            Get
                Return "IrsFormDataW2g"
            End Get
        End Property

        Public ReadOnly Property Fw2GInstruction As String = "iw2g.pdf"

        Public Property IsVoid As Boolean
        Public Property IsCorrected As Boolean
        Public Property AmtReportWinnings As String = String.Empty
        ''' <summary>MM/DD/YYYY or "".</summary>
        Public Property DateWon As String = String.Empty
        ''' <summary>The index of the type of wager in W2GBox3CodesEnum, as text.</summary>
        Public Property WagerType As String = String.Empty
        Public Property AmtFederalTax As String = String.Empty
        Public Property TransactionName As String = String.Empty
        Public Property RaceName As String = String.Empty
        Public Property AmtWagerWinnings As String = String.Empty
        Public Property CashierNumber As String = String.Empty
        Public Property WindowTaxId As String = String.Empty
        Public Property WindowNumber As String = String.Empty
        Public Property FirstId As String = String.Empty
        Public Property SecondId As String = String.Empty
        Public Property StateName As String = String.Empty
        ''' <summary>
        ''' StateId is saved under the column StateId1, and ValidatorW2G reports its error under
        ''' that same key.
        ''' </summary>
        Public Property StateId As String = String.Empty
        Public Property StateWinnings As String = String.Empty
        Public Property StateTaxWithheld As String = String.Empty
        Public Property LocalWinnings As String = String.Empty
        Public Property LocalTaxWithheld As String = String.Empty
        Public Property LocalName As String = String.Empty

        ''' <summary>
        ''' The keys must be exactly the keys of Amounts(). ValidatorW2G looks up BoxNames(a.Key)
        ''' for each amount that fails, and a missing key throws KeyNotFoundException.
        ''' </summary>
        Public Shared ReadOnly BoxNames As New Dictionary(Of String, String) From {
            {"AmtReportWinnings", "Box 1"}, {"AmtFederalTax", "Box 4"}, {"AmtWagerWinnings", "Box 7"}, {"StateWinnings", "Box 14"},
            {"StateTaxWithheld", "Box 15"}, {"LocalWinnings", "Box 16"}, {"LocalTaxWithheld", "Box 17"}}

        ''' <summary>
        ''' Built fresh from the current property values on every call. Keys are column names, used
        ''' both by UpdateTaxData and by ValidatorW2G.
        ''' </summary>
        Public Function Amounts() As Dictionary(Of String, String)
            Return New Dictionary(Of String, String) From {
                {"AmtReportWinnings", AmtReportWinnings}, {"AmtFederalTax", AmtFederalTax}, {"AmtWagerWinnings", AmtWagerWinnings},
                {"StateWinnings", StateWinnings}, {"StateTaxWithheld", StateTaxWithheld}, {"LocalWinnings", LocalWinnings}, {"LocalTaxWithheld", LocalTaxWithheld}}
        End Function

        Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
            ' An empty DateWon is stored as Nothing. CObj makes If return Object; without it If
            ' would type as Date, and Nothing would become Date's default value instead of a null
            ' reference. ParseExact with the invariant culture throws FormatException on text that
            ' is not MM/dd/yyyy, so ValidatorW2G's date rule must pass before this runs. WagerType
            ' is saved as its index text.
            Dim values As New Dictionary(Of String, Object) From {
                {"DateWon", If(DateWon = String.Empty, Nothing, CObj(Date.ParseExact(DateWon, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)))},
                {"WagerType", WagerType}, {"TransactionName", TransactionName}, {"RaceName", RaceName}, {"CashierNumber", CashierNumber},
                {"WindowNumber", WindowNumber}, {"FirstId", FirstId}, {"SecondId", SecondId}, {"StateName", StateName}, {"StateId1", StateId},
                {"LocalName", LocalName}, {"IsVoid", IsVoid}, {"IsCorrected", IsCorrected}}
            For Each a In Amounts()
                ' Each amount is converted by Amount and stored under its column; the indexer
                ' replaces rather than duplicates a key.
                values(a.Key) = Amount(a.Value)
            Next
            Return SaveTaxRow(values)
        End Function

        Public Function IsPrintedW2G(formName As String) As String
            ' This is the same FormFlag key that the 5498 and W-2 models use.
            Return FormFlag("IsPrinted")
        End Function

    End Class

    ''' <summary>The W-2G rules checked before a save; each broken rule is one message.</summary>
    Public Class ValidatorW2G

        ''' <summary>
        ''' Messages are keyed by column, and amount messages take their box label from BoxNames.
        ''' </summary>
        Public Function Valid(vm As IrsFormW2GVm) As Dictionary(Of String, String)
            Dim errors As New Dictionary(Of String, String)
            For Each a In vm.Amounts()
                If Not ValidationList.IsAmount(a.Value) Then errors(a.Key) = $"{IrsFormW2GVm.BoxNames(a.Key)}: enter an amount from 0 to 9,999,999,999.99."
            Next
            ' Box 1 must be positive unless the form is a correction. The message is written after
            ' the amount check under the same key, so if both fail only this message remains.
            If Not vm.IsCorrected AndAlso Not ValidationList.IsPositive(vm.AmtReportWinnings) Then errors("AmtReportWinnings") = "Box 1: enter the reportable winnings."
            Dim d As Date
            ' An empty date is allowed. Otherwise the exact format requires two-digit month and
            ' day and a four-digit year, so a one-digit month fails. d only receives the parse
            ' result.
            If vm.DateWon <> String.Empty AndAlso Not Date.TryParseExact(vm.DateWon, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then
                errors("DateWon") = "Box 2: enter the date won as MM/DD/YYYY."
            End If
            ' A state code must be two upper-case letters ("ny" fails). Only when the code is
            ' empty does the ElseIf require it for positive Box 14 or 15 amounts; the local
            ' amounts play no part.
            If vm.StateName <> String.Empty AndAlso Not Text.RegularExpressions.Regex.IsMatch(vm.StateName, "^[A-Z]{2}$") Then
                errors("StateName") = "Box 13: enter the two-letter state code."
            ElseIf vm.StateName = String.Empty AndAlso (ValidationList.IsPositive(vm.StateWinnings) OrElse ValidationList.IsPositive(vm.StateTaxWithheld)) Then
                errors("StateName") = "Box 13: enter the state of the state winnings and tax."
            End If
            ' This rule is independent of the ones above, so a malformed state code with no ID
            ' yields both a StateName and a StateId1 message.
            If vm.StateName <> String.Empty AndAlso vm.StateId = String.Empty Then errors("StateId1") = "Box 13: enter the payer's state ID."
            Return errors
        End Function

    End Class

End Namespace
