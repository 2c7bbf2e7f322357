Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the utilities issue delivers this form.</summary>
Public Class FteCalculator
    Inherits Form

    Public Sub New()
        Throw New NotImplementedException()
    End Sub

End Class
