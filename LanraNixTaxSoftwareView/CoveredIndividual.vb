' A dialog that collects a covered individual's name parts and reports through the public
' NotCancel field how it was closed: "Save", "Delete" or "Cancel". The save and delete buttons,
' and Enter in the name boxes, act only when first and last names both have non-blank text. When
' the form closes, an empty first name turns any outcome except "Delete" into "Cancel".
Imports LanraNix.TaxSoftware.ViewModel

Public Class CoveredIndividual

    Private ReadOnly _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' If the window is closed another way while the first name has text, this stays Nothing.
    ''' </summary>
    Public NotCancel As String

    Public Sub New(currentMdiHostVm As MdiHostVm, ByVal lineNum As String, ByVal formtype As String)
        ' This call is required by the designer.
        InitializeComponent()
        _currMdiHostVm = currentMdiHostVm
        ' The form type and line number only label the window and are not stored.
        Me.Text = "Form " + formtype
        lbLine.Text = "Line:  " & lineNum
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub txtFirstName_TextChanged(sender As Object, e As EventArgs) Handles txtFirstName.TextChanged, txtLastName.TextChanged
        ' Trim makes whitespace-only names count as empty, so both buttons stay disabled.
        If Not String.IsNullOrEmpty(txtFirstName.Text.Trim) AndAlso Not String.IsNullOrEmpty(txtLastName.Text.Trim) Then
            Button3.Enabled = True
            Button1.Enabled = True
        Else
            Button3.Enabled = False
            Button1.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim result As MsgBoxResult = MsgBox("Are you sure you want to delete this covered individual information?", MsgBoxStyle.YesNo, "1095B")
        If result = MsgBoxResult.Yes Then
            NotCancel = "Delete"
            txtFirstName.Text = String.Empty
            txtMiName.Text = String.Empty
            txtLastName.Text = String.Empty
            txtSuffix.Text = String.Empty
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        NotCancel = "Save"
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        NotCancel = "Cancel"
        Me.Close()
    End Sub

    Private Sub Downloading_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' "Delete" is exempt because Button1 clears the first name just before closing.
        If (String.IsNullOrEmpty(txtFirstName.Text)) And NotCancel <> "Delete" Then
            NotCancel = "Cancel"
        End If
    End Sub

    Private Sub txtLastName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFirstName.KeyDown, txtLastName.KeyDown, txtMiName.KeyDown
        If txtLastName.Text.Trim() <> String.Empty Then
            If txtFirstName.Text.Trim() <> String.Empty Then
                If e.KeyCode = Keys.Enter Then
                    ' Enter saves through the same handler; txtSuffix has no KeyDown handler here.
                    Button3_Click(sender, e)
                End If
            End If
        End If
    End Sub

    Private Sub txtSuffix_TextChanged(sender As Object, e As EventArgs) Handles txtSuffix.TextChanged

    End Sub

    Private Sub CoveredIndividual_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub
End Class
