Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the utilities issue delivers this form.</summary>
Public Class RollOverData
    Inherits Form

    Public txtPath As New TextBox
    Public optAllCompanies As New RadioButton
    Public optSingleCompany As New RadioButton

    Public Sub New()
        Throw New NotImplementedException()
    End Sub

End Class
