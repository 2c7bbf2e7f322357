Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the print forms and reports issue delivers this form.</summary>
Public Class TaxPrint
    Inherits Form

    Public Sub New()
        Throw New NotImplementedException()
    End Sub

    Public Sub New(currentMdiHostVm As MdiHostVm, x As Object, y As Object)
        Throw New NotImplementedException()
    End Sub

End Class
