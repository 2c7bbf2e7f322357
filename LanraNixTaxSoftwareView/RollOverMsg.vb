''' <summary>
''' A small popup. E-File > Benefits of E-file shows it with pnlEfileACAmsg (ACA) or picEfileMsg
''' (the other editions); MdiHost sets its title, size and placement.
''' </summary>
Public Class RollOverMsg
    Inherits Form

    Public pnlEfileACAmsg As New Panel
    ''' <summary>Its picture is missing art: the box stays blank.</summary>
    Public picEfileMsg As New PictureBox
    Public picTestPrint As New PictureBox
    Public WithEvents cmdOK As New Button
    Friend lbAcaBenefits As New Label

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        TopMost = True
        ClientSize = New Size(480, 230)
        picEfileMsg.SetBounds(2, 2, 470, 180)
        picEfileMsg.SizeMode = PictureBoxSizeMode.Zoom
        picTestPrint.SetBounds(2, 2, 470, 180)
        pnlEfileACAmsg.SetBounds(2, 2, 470, 180)
        lbAcaBenefits.Dock = DockStyle.Fill
        lbAcaBenefits.Padding = New Padding(10)
        lbAcaBenefits.Text = "Why e-file your ACA forms?" & vbCrLf & vbCrLf &
                             "- No printing or mailing of Forms 1094 and 1095: they are sent from the data you entered here." & vbCrLf &
                             "- Electronic returns are due later than paper ones (see Help > Important Filing Deadlines)." & vbCrLf &
                             "- You can follow each submission's status from the E-File menu."
        pnlEfileACAmsg.Controls.Add(lbAcaBenefits)
        cmdOK.SetBounds(200, 190, 80, 26)
        cmdOK.Text = "OK"
        AcceptButton = cmdOK
        Controls.AddRange({pnlEfileACAmsg, picEfileMsg, picTestPrint, cmdOK})
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Close()
    End Sub

End Class
