''' <summary>Placeholder: the e-file issue delivers this step of the account wizard.</summary>
Public Class CreateAccountStep1
    Inherits UserControl

    Public txtEmail As New TextBox

End Class
