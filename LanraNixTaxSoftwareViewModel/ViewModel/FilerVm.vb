Namespace ViewModel

    ''' <summary>A payer and its recipients. Filled by the payers and recipients issue.</summary>
    Public Class FilerVm
        Inherits BaseVm

        Public Property Id As Integer
        Public Property TaxId As String = String.Empty
        Public Property EntityName1 As String = String.Empty
        Public Property EntityName2 As String = String.Empty
        Public Property CountOfRecipients As Integer
        Public Property LocationAndName As String = String.Empty
        Public Property EntityAddress As New AddressInfo
        Public Property Phone As New PhoneNumberVm
        Public Property Recipients As New BindingList(Of RecipientVm)
        Public Property Reload As Integer
        Public Property ContactPerson As String = String.Empty

        Public Sub New()
        End Sub

        Public Sub New(currentMdiHostVm As MdiHostVm, filerId As Integer, s As String)
            Throw New NotImplementedException()
        End Sub

        Public Function GetData(id As Integer) As FilerVm
            Throw New NotImplementedException()
        End Function

        Public Sub GetPayerRecipientData(id As Integer)
            Throw New NotImplementedException()
        End Sub

    End Class

    Public Class RecipientVm
        Inherits BaseVm

        Public Property Id As Integer
        Public Property TaxId As String = String.Empty
        Public Property AllName As String = String.Empty
        Public Property EntityName2 As String = String.Empty
        Public Property TaxIdAndEntityName As String = String.Empty
        Public Property AvailableCompanyName As String = String.Empty
        Public Property EntityAddress As New AddressInfo
        Public Property Phone As New PhoneNumberVm
        Public Property ParentFilerVm As FilerVm
        Public Property ParentCompany As String = String.Empty
        Public Property PersonNameFirst As String = String.Empty
        Public Property PersonNameMiddle As String = String.Empty
        Public Property PersonNameLast As String = String.Empty
        Public Property PersonNameSuffix As String = String.Empty
        Public Property IsTaxIdSsn As Boolean

        Public Sub New()
        End Sub

        Public Sub New(currentMdiHostVm As MdiHostVm, filerVm As FilerVm, recipientId As Integer)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class AddressInfo
        Public Property AddressLines1And2 As String = String.Empty
        Public Property CountryCode As String = "US"
        Public Property CityProvincePostal As String = String.Empty
        Public Property AddressLine1 As String = String.Empty
        Public Property AddressLine2 As String = String.Empty
        Public Property City As String = String.Empty
        Public Property StateOrProvince As String = String.Empty
        Public Property PostalCode As String = String.Empty
    End Class

    Public Class PhoneNumberVm
        Public Property Number As String = String.Empty
    End Class

    ''' <summary>A payer's state IDs. Filled by the payers and recipients issue.</summary>
    Public Class StateCodeVm
        Inherits BaseVm

        Public Property Filerld As Integer
        Public Property FilerEin As String = String.Empty
        Public Property StateId As String = String.Empty
        Public Property StateCode As String = String.Empty
        Public Property StateIdErrorMsg As String = String.Empty
        Public Property StateIdErrorTitle As String = String.Empty
        Public Property SId As Integer

        ''' <summary>The payer's state ID rows for a state code (column StateID).</summary>
        Public Function GetStateByStateCode(code As String, filerId As Integer) As DataTable
            Return GetDetails("SELECT Id, StateCode, StateId AS StateID FROM FilerStateId WHERE FilerId = @f AND StateCode = UPPER(TRIM(@s));",
                              Params("@f", filerId, "@s", code))
        End Function

        ''' <summary>The payer's state IDs: row id, state code, state ID.</summary>
        Public Function GetStateTaxData() As DataTable
            Return GetDetails("SELECT Id, StateCode, StateId FROM FilerStateId WHERE FilerId = @f ORDER BY StateCode;", Params("@f", Filerld))
        End Function

        Public Function GetStateCode() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub SaveStateCode()
            Throw New NotImplementedException()
        End Sub

        Public Sub UpdateStateCode()
            Throw New NotImplementedException()
        End Sub

        Public Sub UpdateStateIdTaxForms()
            Throw New NotImplementedException()
        End Sub

        Public Sub Delete()
            Throw New NotImplementedException()
        End Sub

    End Class

    Partial Public Class MdiHostVm

        ''' <summary>Loads Filers (Id and EntityName1 of every payer) and returns their count.</summary>
        Public Function GetFilers() As Integer
            Filers.Clear()
            For Each r As DataRow In GetDetails("SELECT f.Id, be.EntityName1 FROM Filer f JOIN BusinessEntity be ON be.Id = f.FilerEntityId
                    WHERE IFNULL(be.IsDeleted, 0) = 0 ORDER BY be.EntityName1;").Rows
                Filers.Add(New FilerVm With {.Id = CInt(r("Id")), .EntityName1 = r("EntityName1").ToString()})
            Next
            Return Filers.Count
        End Function

        Public Sub GetData()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
