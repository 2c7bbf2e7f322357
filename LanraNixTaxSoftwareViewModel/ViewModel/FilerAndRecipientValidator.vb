Namespace ViewModel

    ''' <summary>The rules for payer and recipient entries. Filled by the payers and recipients issue.</summary>
    Partial Public Class FilerAndRecipientValidator

        Public Function EmailValid(email As String) As Dictionary(Of String, String)
            Throw New NotImplementedException()
        End Function

        Public Function OregonStateID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function WashingtonDcID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function GeorgiaID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function IllinoisID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function LouisianaID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function MassachusettsID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function MichiganID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function MinnesotaID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function MississippiStateID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function NorthCarolinaID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function NorthDakotaID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function RhodeIslandID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function UtahID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function VermontID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function WisconsinID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function ArkansasStateID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function DelawareStateID(id As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function KansasID(id As String, ein As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function VirginiaID(id As String, ein As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function SouthCarolinaStateID(id As String, ein As String) As Boolean
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
