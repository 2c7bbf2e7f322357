Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the help menu issue delivers this form.</summary>
Public Class DeadLines
    Inherits Form

    Public Sub New(currentMdiHostVm As MdiHostVm)
        Throw New NotImplementedException()
    End Sub

End Class
