Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the e-file issue delivers this form.</summary>
Public Class EFileOnScreen
    Inherits Form

    Public tabACA As New TabPage
    Public TabControl1 As New TabControl

    Public Sub New()
        Throw New NotImplementedException()
    End Sub

End Class
