Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the payers and recipients issue delivers this form.</summary>
Public Class ManagePayersAndRecipients
    Inherits Form

    Public Sub New()
        Throw New NotImplementedException()
    End Sub

    Public Sub New(currentMdiHostVm As MdiHostVm)
        Throw New NotImplementedException()
    End Sub

    Public Sub Rebind()
        Throw New NotImplementedException()
    End Sub

End Class
