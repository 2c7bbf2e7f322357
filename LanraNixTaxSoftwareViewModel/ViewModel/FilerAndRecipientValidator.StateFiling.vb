Namespace ViewModel

    Partial Public Class FilerAndRecipientValidator

        ''' <summary>
        ''' True when a 1099-MISC for this state (two-letter code) may be filed with the state
        ''' directly: a state of DirectStateFilingList, except Delaware, whose direct filing flags
        ''' QueryBuilder.RemoveDirectStateFiling clears at each start.
        ''' </summary>
        Public Function StateFilingDirectMISC(stateCode As String) As Boolean
            Return IsDirectFilingState(stateCode)
        End Function

        ''' <summary>The same rule for a 1099-NEC.</summary>
        Public Function StateFilingDirectNEC(stateCode As String) As Boolean
            Return IsDirectFilingState(stateCode)
        End Function

        Private Shared Function IsDirectFilingState(stateCode As String) As Boolean
            Dim code = If(stateCode, String.Empty).Trim().ToUpper()
            Return code <> "DE" AndAlso [Enum].GetValues(GetType(DirectStateFilingList)).Cast(Of [Enum]).Any(Function(s) EnumUtil.GetEnumDescription(s) = code)
        End Function

    End Class

End Namespace
