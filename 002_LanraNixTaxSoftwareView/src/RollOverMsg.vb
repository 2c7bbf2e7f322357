Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the help menu issue delivers this form.</summary>
Public Class RollOverMsg
    Inherits Form

    Public pnlEfileACAmsg As New Panel
    Public picEfileMsg As New PictureBox
    Public picTestPrint As New PictureBox
    Public cmdOK As New Button

    Public Sub New()
        Throw New NotImplementedException()
    End Sub

End Class
