Namespace ViewModel

    ''' <summary>Prepares the forms to e-file and the payers to export. Filled by the e-file issue.</summary>
    Public Class EfileFormsVm
        Inherits MdiHostVm

        Public Shared Property Result1095C As New List(Of Object)
        Public Shared Property Result1094C As New List(Of Object)

        Public Property CdSoftware As String = String.Empty
        Public Property BaseUrl As String = String.Empty
        Public Property PartnerSite As String = String.Empty
        Public Property Oldpayer As String = String.Empty
        Public Property SelectedItem As String = String.Empty
        Public Property SelectedValue As String = String.Empty
        Public Property EfileStatus As String = String.Empty
        Public Property Is1095C As Boolean
        Public Property SessionExpired As Boolean
        Public Property TableList As New List(Of DataTable)
        Public Property TableListFor94C As New List(Of DataTable)

        Public Sub Wait(milliseconds As Integer)
            Threading.Thread.Sleep(milliseconds)
        End Sub

        Public Function GetPayersToExport(flag As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetFilerByFormType(form As String, flag As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetEmployeeByFormType(form As String, flag As Integer, payerId As String, sort As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetEmployeeToExport(flag As Integer, payerId As String, sort As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CollectRecipientsToExport(fid As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CollectRecipientsOfPayerToExport(payerId As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetRecipientToExport(fid As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetRecipientsOfPayersToExport(payerId As String, flag As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetSinglePayerToExport(payerId As String, flag As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub ResetExport(tables As List(Of DataTable))
            Throw New NotImplementedException()
        End Sub

        Public Sub Reset(tables As List(Of DataTable), form As String, payerId As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub ResetDataTable(form As String)
            Throw New NotImplementedException()
        End Sub

        Public Function Get1094CByFiler(form As String, payerId As String, flag As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetTaxDataByRecipient(form As String, fid As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function GetTaxDataByFiler(form As String, payerId As String, flag As Integer) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub PrepareTaxData(form As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub UpdateOptionToEfile(value As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
