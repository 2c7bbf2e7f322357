Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

Namespace ViewModel

    ''' <summary>
    ''' The calls to the e-file service: form posts for the account, JSON for the token, the forms
    ''' and the payer export. Errors come back as text starting with "Error:".
    ''' </summary>
    Public Class WebApiCall

        Public Shared Property SessionToken As String = String.Empty
        ''' <summary>The service address and the account of the last log in.</summary>
        Public Shared Property ApiBase As String = String.Empty
        Public Shared Property UserEmail As String = String.Empty
        Public Shared Property UserToken As String = String.Empty

        Public Class TokenRequestBody
            Public Property SessionToken As String = WebApiCall.SessionToken
        End Class

        Private Shared ReadOnly Json As New JavaScriptSerializer With {.MaxJsonLength = Integer.MaxValue}

        ''' <summary>Posts the body and returns the reply's text, also for an error status.</summary>
        Public Shared Function Post(url As String, body As String, contentType As String, Optional token As String = "") As String
            Using client As New WebClient With {.Encoding = Encoding.UTF8}
                client.Headers(HttpRequestHeader.ContentType) = contentType
                If token <> String.Empty Then client.Headers(HttpRequestHeader.Authorization) = "Bearer " & token
                If SessionToken <> String.Empty Then client.Headers("X-Session") = SessionToken
                Try
                    Return client.UploadString(url, body)
                Catch ex As WebException When ex.Response IsNot Nothing
                    Using reader As New StreamReader(ex.Response.GetResponseStream())
                        Return reader.ReadToEnd()
                    End Using
                End Try
            End Using
        End Function

        Private Shared Function Form(ParamArray nameValues As String()) As String
            Dim parts As New List(Of String)
            For i = 0 To nameValues.Length - 2 Step 2
                parts.Add(nameValues(i) & "=" & Uri.EscapeDataString(If(nameValues(i + 1), "")))
            Next
            Return String.Join("&", parts)
        End Function

        Public Shared Function ToJson(value As Object) As String
            Return Json.Serialize(value)
        End Function

        Private Shared Function Field(reply As String, name As String) As String
            If Not reply.TrimStart().StartsWith("{") Then Return String.Empty
            Dim d = Json.Deserialize(Of Dictionary(Of String, Object))(reply)
            Return If(d.ContainsKey(name), CStr(d(name)), String.Empty)
        End Function

        ''' <summary>"InValidUser", "ValidUserNoPass", "ValidUser" or "InactivePartnerProductKey".</summary>
        Public Shared Function VerifyUserAccount(apiBase As String, efileSite As String, email As String, productKey As String) As String
            WebApiCall.ApiBase = apiBase
            Return Post(apiBase & "/account/verify", Form("email", email, "productKey", productKey, "site", efileSite), "application/x-www-form-urlencoded")
        End Function

        Public Shared Function GetToken(request As AuthorizationRequest, apiBase As String, efileSite As String) As String
            WebApiCall.ApiBase = apiBase
            UserToken = Field(Post(apiBase & "/token", ToJson(request), "application/json"), "access_token")
            Return UserToken
        End Function

        ''' <summary>Starts a session; returns the service's message, "Error: ..." when refused.</summary>
        Public Shared Function Login(apiBase As String, clientSite As String, token As String, email As String, password As String, productKey As String) As String
            SessionToken = String.Empty
            Dim reply = Post(apiBase & "/account/login", Form("email", email, "password", password, "productKey", productKey, "site", clientSite), "application/x-www-form-urlencoded", token)
            If reply.Contains("Error:") Then Return reply
            SessionToken = Field(reply, "session")
            UserEmail = email
            Return Field(reply, "message")
        End Function

        ''' <summary>The address of the e-file site's page at path for this session.</summary>
        Public Shared Function LandingPage(efileSite As String, token As String, path As String, sessionToken As String) As String
            Using client As New WebClient With {.Encoding = Encoding.UTF8}
                client.Headers(HttpRequestHeader.Authorization) = "Bearer " & token
                Return client.DownloadString($"{ApiBase}/landing?site={Uri.EscapeDataString(efileSite)}&path={Uri.EscapeDataString(path)}&session={Uri.EscapeDataString(sessionToken)}")
            End Using
        End Function

        ''' <summary>Renews the session; returns the new session token, or "" when it has expired.</summary>
        Public Shared Function RefreshToken(body As TokenRequestBody, baseUrl As String, partnerSite As String) As String
            Dim session = Field(Post(baseUrl & "/token/refresh", ToJson(body), "application/json", UserToken), "session")
            If session <> String.Empty Then SessionToken = session
            Return session
        End Function

        ''' <summary>Creates the account; returns "Created" or the service's refusal.</summary>
        Public Shared Function CreateAccount(apiBase As String, account As Dictionary(Of String, String)) As String
            Return Post(apiBase & "/account/create", ToJson(account), "application/json")
        End Function

        ''' <summary>Sends forms or payers (path "filings" or "payers/export"); returns how many were accepted, -1 when refused.</summary>
        Public Shared Function Upload(apiBase As String, path As String, data As Dictionary(Of String, Object)) As Integer
            Dim accepted = Field(Post(apiBase & "/" & path, ToJson(data), "application/json", UserToken), "accepted")
            Return If(accepted = String.Empty, -1, CInt(accepted))
        End Function

    End Class

    Public Class AuthorizationRequest
        Public Property ClientId As String
        Public Property Secret As String
        Public Property Scope As String
    End Class

End Namespace
