''' <summary>The first step of the e-file account wizard: who the account is for and its password.</summary>
Public Class CreateAccountStep1
    Inherits UserControl

    Public txtEmail As New TextBox
    ''' <summary>
    ''' Both password boxes hide what is typed.
    ''' </summary>
    Public txtPassword As New TextBox With {.UseSystemPasswordChar = True}
    Public txtConfirm As New TextBox With {.UseSystemPasswordChar = True}
    Public txtFirstName As New TextBox
    Public txtLastName As New TextBox
    Public txtCompany As New TextBox

    Public Sub New()
        Font = New Font("Arial", 9.0!)
        Size = New Size(480, 230)
        Controls.Add(New Label With {.Text = "Account Setup - Your Details", .Font = New Font("Arial", 9.25!, FontStyle.Bold), .Location = New Point(4, 8), .AutoSize = True})
        ' y is the top of the current row. Rows sit 30 pixels apart from 40, so the six rows start
        ' at 40, 70, 100, 130, 160 and 190, and the last box ends at 212, inside the 230-pixel
        ' height.
        Dim y = 40
        For Each pair In {("Email:", txtEmail), ("Password:", txtPassword), ("Confirm Password:", txtConfirm),
                          ("First Name:", txtFirstName), ("Last Name:", txtLastName), ("Company:", txtCompany)}
            ' Each caption sits 3 pixels lower than its box and is right-aligned within its
            ' 140-pixel width, so it ends at x 160, next to the box at 170.
            Controls.Add(New Label With {.Text = pair.Item1, .Location = New Point(20, y + 3), .Size = New Size(140, 18), .TextAlign = ContentAlignment.TopRight})
            pair.Item2.Location = New Point(170, y)
            pair.Item2.Size = New Size(270, 22)
            Controls.Add(pair.Item2)
            y += 30
        Next
    End Sub

End Class
