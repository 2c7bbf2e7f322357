Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the e-file issue delivers this form.</summary>
Public Class CreateAcount
    Inherits Form

    Public CreateAccountStep11 As New CreateAccountStep1

    Public Sub New(currentMdiHostVm As MdiHostVm)
        Throw New NotImplementedException()
    End Sub

    Public Property GetLoginin As String

End Class
