''' <summary>
''' Handles its own Load event with an empty handler, adding no setup.
''' </summary>
Public Class CreateAccountStep3
    Private Sub CreateAccountStep3_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
