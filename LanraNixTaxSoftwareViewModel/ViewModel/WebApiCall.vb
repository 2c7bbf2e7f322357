Namespace ViewModel

    ''' <summary>The calls to the e-file service. Filled by the e-file issue.</summary>
    Public Class WebApiCall

        Public Shared Property SessionToken As String = String.Empty

        Public Class TokenRequestBody
        End Class

        Public Shared Function VerifyUserAccount(apiBase As String, efileSite As String, email As String, productKey As String) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetToken(request As AuthorizationRequest, apiBase As String, efileSite As String) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function Login(apiBase As String, clientSite As String, token As String, email As String, password As String, productKey As String) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function LandingPage(efileSite As String, token As String, path As String, sessionToken As String) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function RefreshToken(body As TokenRequestBody, baseUrl As String, partnerSite As String) As String
            Throw New NotImplementedException()
        End Function

    End Class

    Public Class AuthorizationRequest
        Public Property ClientId As String
        Public Property Secret As String
        Public Property Scope As String
    End Class

End Namespace
