Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Placeholder: the payers and recipients issue delivers this form.</summary>
Public Class Filer
    Inherits Form

    Public btStateId As New Button
    Public lbTaxId As New Label
    Public optSSN As New RadioButton
    Public optEIN As New RadioButton
    Public lbPayerName As New Label
    Public lbStateId As New Label
    Public lbKind As New Label
    Public cboKindOfEmployer As New ComboBox
    Public lbType As New Label
    Public cboKindOfPayer As New ComboBox
    Public lbContactName As New Label
    Public txtContactName As New TextBox
    Public lbContactEmail As New Label
    Public txtContactEmail As New TextBox
    Public lbPhone As New Label
    Public lbRecipientEmail As New Label
    Public txtEmail As New TextBox
    Public lbAlternateName As New Label
    Public txtRecipientNameAlternate As New TextBox
    Public lbRecipientName As New Label

    Public Enum EntityTypeEnum
        Filer
        Recipient
        F1099Recipient
        FFiler
        Fw2Recipient
    End Enum

    Public Sub New(currentMdiHostVm As MdiHostVm, filerVm As FilerVm, recipientVm As RecipientVm, entityType As Filer.EntityTypeEnum)
        Throw New NotImplementedException()
    End Sub

    Public Property CheckSave As String

    Public Sub GetData()
        Throw New NotImplementedException()
    End Sub

    Public Function SaveData() As List(Of KeyValuePair(Of String, String))
        Throw New NotImplementedException()
    End Function

End Class
