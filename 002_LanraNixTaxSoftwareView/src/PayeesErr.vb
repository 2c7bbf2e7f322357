Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the utilities issue delivers this form.</summary>
Public Class PayeesErr
    Inherits Form

    Public Sub New(currentMdiHostVm As MdiHostVm)
        Throw New NotImplementedException()
    End Sub

End Class
