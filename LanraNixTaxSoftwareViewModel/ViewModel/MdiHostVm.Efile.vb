Namespace ViewModel

    Partial Public Class MdiHostVm

        ''' <summary>The account the e-file info file records.</summary>
        Public Function RetrieveEfileAccount() As String
            Return File.ReadAllText(EfileInfoPath)
        End Function

        ''' <summary>Records a created or logged-in account: the info file and the Preparer row.</summary>
        Public Sub RecordEfileAccount(email As String, site As String)
            File.WriteAllText(EfileInfoPath, $"E-file account: {email}{vbCrLf}E-file site: {site}{vbCrLf}Recorded: {Now:MMMM d, yyyy}")
            UpdateDetails("UPDATE Preparer SET IsUsed = 1, IsAccountCreated = 1, PreparerEmail = @e;", Params("@e", email))
        End Sub

        ''' <summary>After a log in: records the account when this copy has no e-file info file yet.</summary>
        Public Sub CheckEfileInfoExist()
            If Not File.Exists(EfileInfoPath) Then RecordEfileAccount(WebApiCall.UserEmail, Convert.ToString(GetDetails(QueryBuilder.GetPreparer()).Rows(0)("PartnerSite")))
        End Sub

        ''' <summary>"https://" and the partner site of the product key, or "" for a key not listed.</summary>
        Public Function GetEFile1Site(productKey As String) As String
            Dim site = GetValue("SELECT PartnerSite FROM SoftwareProductKey WHERE CodeNumber = @k;", Params("@k", productKey))
            Return If(site Is Nothing OrElse IsDBNull(site) OrElse CStr(site) = String.Empty, String.Empty, "https://" & CStr(site))
        End Function

        ''' <summary>Keeps the Preparer row's partner website in step with its product key.</summary>
        Public Sub UpdatePartnerSite()
            UpdateDetails("UPDATE Preparer SET PartnerWebsite = (SELECT PartnerSite FROM SoftwareProductKey WHERE CodeNumber = Preparer.ProductKey) " &
                          "WHERE EXISTS (SELECT 1 FROM SoftwareProductKey WHERE CodeNumber = Preparer.ProductKey);")
        End Sub

        ''' <summary>
        ''' The E-File Here! pop-up shows once, in the season, to a copy that has not
        ''' seen it (Preparer.IsEfilePopUp).
        ''' </summary>
        Public Function IsEfilePopUpDue() As Boolean
            If IsEfileSeasonEnding Then Return False
            If Convert.ToString(GetValue("SELECT IsEfilePopUp FROM Preparer ORDER BY Id LIMIT 1;")) = "True" Then Return False
            UpdateDetails("UPDATE Preparer SET IsEfilePopUp = 1;")
            Return True
        End Function

    End Class

End Namespace
