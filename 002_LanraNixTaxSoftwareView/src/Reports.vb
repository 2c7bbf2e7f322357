Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the print forms and reports issue delivers this form.</summary>
Public Class Reports
    Inherits Form

    Public cboReports As New ComboBox
    Public cboTaxForms As New ComboBox
    Public cboSort As New ComboBox
    Public cboRecipient As New ComboBox
    Public pnlPayer As New Panel
    Public pnlRecipient As New Panel
    Public pnlTaxForm As New Panel
    Public cmdPreview As New Button

    Public Sub New(currentMdiHostVm As MdiHostVm)
        Throw New NotImplementedException()
    End Sub

    Public Sub cboReports_SelectedValueChanged(sender As Object, e As EventArgs)
        Throw New NotImplementedException()
    End Sub

End Class
