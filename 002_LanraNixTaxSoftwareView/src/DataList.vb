Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the tax form entry issue delivers this form.</summary>
Public Class DataList
    Inherits Form

    Public lblCompany As New Label
    Public lblEmployees As New Label
    Public lbReadyToFile As New Label
    Public gbxRecipients As New GroupBox

    Public Sub New(currentMdiHostVm As MdiHostVm, formType As IrsFormType)
        Throw New NotImplementedException()
    End Sub

End Class
