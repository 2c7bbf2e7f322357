Imports System.Collections.Specialized
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Upgrade to the XL version and the About box's product key update: sends the copy's product key
''' and the key entered to the registration service (appSettings RegistrationServiceUrl). Only the
''' service's "Upgraded" answer stores the entered key in the Preparer row.
''' </summary>
Public Class UpgradeVersion
    Inherits Form

    Public lbXLkey As New Label With {.Text = "Enter your XL product key:", .Left = 12, .Top = 15, .Width = 370}
    Public txtKey As New TextBox With {.Left = 12, .Top = 40, .Width = 370, .MaxLength = 14}
    Public WithEvents cmdUpgrade As New Button With {.Text = "Upgrade", .Left = 202, .Top = 75, .Width = 85}
    Public WithEvents cmdCancel As New Button With {.Text = "Cancel", .Left = 297, .Top = 75, .Width = 85}
    Private ReadOnly _vm As MdiHostVm

    Public Sub New(currentMdiHostVm As MdiHostVm, owner As Form)
        _vm = currentMdiHostVm
        Me.Owner = owner
        Text = "Upgrade to XL Version"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(400, 115)
        MaximizeBox = False
        MinimizeBox = False
        Controls.AddRange({lbXLkey, txtKey, cmdUpgrade, cmdCancel})
        AcceptButton = cmdUpgrade
        CancelButton = cmdCancel
    End Sub

    ''' <summary>The service's answer: "Upgraded", or why it refused.</summary>
    Public Function RequestKey() As String
        Dim current = Convert.ToString(_vm.GetValue("SELECT ProductKey FROM Preparer ORDER BY Id LIMIT 1;"))
        Return BaseVm.PostToRegistrationService("/upgrade", New NameValueCollection From {{"productKey", current}, {"newKey", txtKey.Text}})
    End Function

    Private Sub cmdUpgrade_Click(sender As Object, e As EventArgs) Handles cmdUpgrade.Click
        Dim answer = RequestKey()
        If answer = "Upgraded" Then
            _vm.UpdateDetails("UPDATE Preparer SET ProductKey = @key;", BaseVm.Params("@key", txtKey.Text))
            MsgBox("Your product key is updated.", MsgBoxStyle.Information, Text)
            Close()
        Else
            MsgBox("The key was not accepted: " & answer, MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

End Class
