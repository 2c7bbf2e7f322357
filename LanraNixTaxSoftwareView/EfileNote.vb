' A form that shows a price note picked by the TaxTitle code and whose link opens the e-file
' correction screen through the desktop shell.
Imports LanraNix.TaxSoftware.ViewModel

Public Class EfileNote
    ''' <summary>
    ''' Must be set before the form loads; only "LL", "TR" and "ACA" change the note, so any other
    ''' value leaves the label as designed.
    ''' </summary>
    Public Property TaxTitle As String
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        DesktopShell.Open(New MdiHostVm().CorrectionOnEfile)
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub EfileNote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mdivm As New MdiHostVm
        If TaxTitle = "LL" Then
            ' The doubled ampersand displays one "&", because a Label otherwise treats it as a
            ' mnemonic marker.
            lbPriceNote.Text = "* Starting at $3.25 per form - E-file Only" & vbCrLf & "* Print/Mail && Corrections available for additional fee"
        ElseIf TaxTitle = "TR" Then
            lbPriceNote.Text = "* Starting at $3.25 per form - E-file Only" & vbCrLf & "* Print/Mail && Corrections available for additional fee"
        ElseIf TaxTitle = "ACA" Then
            lbPriceNote.Text = "* Starting at $4.50 per form - E-file Only" & vbCrLf & "* Print/Mail && Corrections available for additional fee"

        End If
    End Sub
End Class
