Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the e-file issue delivers this form.</summary>
Public Class EfileProgress
    Inherits Form

    Public Sub New(vm As EfileFormsVm, efileForm As EfileForms)
        Throw New NotImplementedException()
    End Sub

End Class
