''' <summary>The notice shown while the start brings the database up to this version; it closes by itself.</summary>
Public Class DbUpdate
    Inherits Form

    Private WithEvents _closeTimer As New Timer With {.Interval = 1500}

    Public Sub New()
        Text = "Database Update"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(380, 90)
        ControlBox = False
        Controls.Add(New Label With {.Text = "The database is being updated to this version. Please wait...",
                     .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        _closeTimer.Start()
    End Sub

    Private Sub CloseTimer_Tick(sender As Object, e As EventArgs) Handles _closeTimer.Tick
        _closeTimer.Stop()
        Close()
    End Sub

End Class
