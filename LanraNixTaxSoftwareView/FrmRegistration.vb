Imports System.Collections.Specialized
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Registers the copy: sends the name, e-mail and product key entered to the registration
''' service (appSettings RegistrationServiceUrl). Only the service's "Registered" answer marks the
''' Preparer row registered with the key.
''' </summary>
Public Class FrmRegistration
    Inherits Form

    Public txtName As New TextBox With {.Left = 120, .Top = 20, .Width = 260}
    Public txtEmail As New TextBox With {.Left = 120, .Top = 50, .Width = 260}
    ''' <summary>
    ''' MaxLength limits the product key entry to 14 characters.
    ''' </summary>
    Public txtProductKey As New TextBox With {.Left = 120, .Top = 80, .Width = 260, .MaxLength = 14}
    Public WithEvents cmdRegister As New Button With {.Text = "Register", .Left = 200, .Top = 120, .Width = 85}
    Public WithEvents cmdCancel As New Button With {.Text = "Cancel", .Left = 295, .Top = 120, .Width = 85}

    Public Sub New()
        Text = "Register Your Software"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(400, 160)
        MaximizeBox = False
        MinimizeBox = False
        Controls.Add(New Label With {.Text = "Name:", .Left = 12, .Top = 23, .AutoSize = True})
        Controls.Add(New Label With {.Text = "E-mail:", .Left = 12, .Top = 53, .AutoSize = True})
        Controls.Add(New Label With {.Text = "Product key:", .Left = 12, .Top = 83, .AutoSize = True})
        Controls.AddRange({txtName, txtEmail, txtProductKey, cmdRegister, cmdCancel})
        AcceptButton = cmdRegister
        CancelButton = cmdCancel
    End Sub

    ''' <summary>The service's answer: "Registered", or why it refused.</summary>
    Public Function Register() As String
        ' Sends the raw box text, untrimmed, to the service's /register path and returns its
        ' answer unchanged.
        Return BaseVm.PostToRegistrationService("/register",
            New NameValueCollection From {{"name", txtName.Text}, {"email", txtEmail.Text}, {"productKey", txtProductKey.Text}})
    End Function

    Private Sub cmdRegister_Click(sender As Object, e As EventArgs) Handles cmdRegister.Click
        Dim answer = Register()
        ' Only the exact, case-sensitive answer "Registered" counts as success; any other text is
        ' shown to the user as the reason.
        If answer = "Registered" Then
            ' The UPDATE has no WHERE clause, so every Preparer row gets the flag, the key and the
            ' e-mail, passed as parameters.
            Call New BaseVm().UpdateDetails("UPDATE Preparer SET IsRegistered = 1, ProductKey = @key, PreparerEmail = @email;",
                                            BaseVm.Params("@key", txtProductKey.Text, "@email", txtEmail.Text))
            MsgBox("Thank you for registering.", MsgBoxStyle.Information, Text)
            ' The dialog closes only on success; after a refusal it stays open so the entries can
            ' be corrected and sent again.
            Close()
        Else
            MsgBox("The registration was not accepted: " & answer, MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

End Class
