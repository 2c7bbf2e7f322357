Namespace ViewModel

    Partial Public Class MdiHostVm

        Public Function RetrieveEfileAccount() As String
            Throw New NotImplementedException()
        End Function

        Public Sub CheckEfileInfoExist()
            Throw New NotImplementedException()
        End Sub

        Public Function GetEFile1Site(productKey As String) As String
            Throw New NotImplementedException()
        End Function

        Public Sub UpdatePartnerSite()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
