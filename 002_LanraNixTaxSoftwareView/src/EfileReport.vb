Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the e-file issue delivers this form.</summary>
Public Class EfileReport
    Inherits Form

    Public Sub New(formType As String)
        Throw New NotImplementedException()
    End Sub

End Class
