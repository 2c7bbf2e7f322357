''' <summary>The notice shown when a form is being corrected.</summary>
Public Class CorrectMessage
    Inherits Form

    Public Sub New()
        ' The label has a fixed size and no AutoSize, so the long text wraps inside its 400×96
        ' box.
        Dim message As New Label With {.Name = "lblMessage", .Location = New Point(12, 12), .Size = New Size(400, 96),
            .Text = "You are correcting a form that was filed before. Enter the correct amounts for every box, also those that " &
                    "were right, then save. Print and file the corrected form; send the recipient a copy."}
        ' With DialogResult set, a click closes a dialog shown by ShowDialog and returns OK, with
        ' no click handler needed.
        Dim ok As New Button With {.Name = "btnOk", .Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(322, 112), .Size = New Size(90, 26)}
        Controls.AddRange({message, ok})
        ' Enter presses OK.
        AcceptButton = ok
        Name = "CorrectMessage"
        Text = "Corrected Form"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ' Centres on the owner when the notice is shown with one.
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(424, 150)
    End Sub

End Class
