Namespace ViewModel

    ''' <summary>The About box: the edition's name and the product key with its partner site.</summary>
    Public Class AboutThisSoftwareVm
        Inherits BaseVm

        Public Sub New(owner As Object)
        End Sub

        Public ReadOnly Property About As String = "About "
        ''' <summary>
        ''' SoftwareName and AcaTitle both return the shared SoftwareTitle. They read "" until
        ''' something sets it, and a change shows at once in every view model.
        ''' </summary>
        Public ReadOnly Property SoftwareName As String
            Get
                Return SoftwareTitle
            End Get
        End Property
        Public ReadOnly Property AcaTitle As String
            Get
                Return SoftwareTitle
            End Get
        End Property
        Public ReadOnly Property KeyUpdate As String = "Product Key Update"
        Public ReadOnly Property KeyTestEntry As String = "Enter the product key you received:"

        ''' <summary>"productKey|partnerSite" from the Preparer row.</summary>
        Public Function GetSoftwareProductKey() As String
            Dim dt = GetDetails(QueryBuilder.GetPreparer())
            ' With no Preparer row the answer is still one separator. A caller that splits on "|"
            ' gets two empty parts, the same shape as a found row.
            If dt.Rows.Count = 0 Then Return "|"
            ' A NULL column is written as nothing, since DBNull prints as an empty string: key K
            ' with a NULL site gives "K|".
            Return $"{dt.Rows(0)("ProductKey")}|{dt.Rows(0)("PartnerSite")}"
        End Function

    End Class

End Namespace
