' Shows a dialog listing message texts from a key/text dictionary. The constructor that takes the
' dictionary binds its values to the list, and the copy button puts every value on the clipboard,
' one per line, with a warning on failure.
Imports System.Text

Public Class MessagePresenter
    Private _Messages As Dictionary(Of String, String)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(messages As Dictionary(Of String, String))
        InitializeComponent()
        _Messages = messages
        PopulateUi()
    End Sub

    Private Sub PopulateUi()
        ' ToList binds a separate copy, so later dictionary changes do not show in the list.
        lstMessages.DataSource = _Messages.Values.ToList()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnCopyToClipboard_Click(sender As Object, e As EventArgs) Handles btnCopyToClipboard.Click
        Try
            Dim sb As New StringBuilder()

            For Each item As KeyValuePair(Of String, String) In _Messages
                sb.AppendLine(item.Value)
            Next

            Clipboard.SetText(sb.ToString())
        Catch ex As Exception
            MessageBox.Show(Me, "The messages could not be copied to the clipboard." & Environment.NewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub MessagePresenter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears the first-item selection that binding sets, so no message starts highlighted.
        lstMessages.SelectedIndex = -1
    End Sub

    Private Sub MessagePresenter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub
End Class
