''' <summary>
''' Dialog telling the user that registration did not finish because the PC has no Internet
''' connection. On load it joins two text parts into the label, and the close button dismisses the
''' form.
''' </summary>
Friend Class NoConnection

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmNoConnection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strDescription As String
        strDescription = "The Registration process is not complete since your PC is not connected to the Internet. "
        strDescription = strDescription & "Click ""Continue"" to use your software NORMALLY."
        lbRegister.Text = strDescription
    End Sub

    Private Sub NoConnection_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub
End Class
