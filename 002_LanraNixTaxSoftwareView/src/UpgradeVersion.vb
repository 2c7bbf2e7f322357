Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the updates issue delivers this form.</summary>
Public Class UpgradeVersion
    Inherits Form

    Public lbXLkey As New Label

    Public Sub New(currentMdiHostVm As MdiHostVm, owner As Form)
        Throw New NotImplementedException()
    End Sub

End Class
