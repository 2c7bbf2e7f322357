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
    End Class

    Public Class AddressInfo
        Public Property AddressLines1And2 As String = String.Empty
        Public Property CountryCode As String = "US"
        Public Property CityProvincePostal As String = String.Empty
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

        Public Function GetStateByStateCode(code As String, filerId As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetStateTaxData() As DataTable
            Throw New NotImplementedException()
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

        Public Function GetFilers() As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub GetData()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
