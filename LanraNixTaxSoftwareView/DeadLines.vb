Imports LanraNix.TaxSoftware.ViewModel

''' <summary>Help > Important Filing Deadlines: the FilingDeadlines rows of this edition.</summary>
Public Class DeadLines
    Inherits Form

    Friend WithEvents grdDeadlines As New DataGridView
    Friend WithEvents lbNote As New Label
    Friend WithEvents cmdClose As New Button

    ''' <summary>
    ''' The grid's rows come from this host view model.
    ''' </summary>
    Private ReadOnly CurrMdiHostVm As MdiHostVm

    Public Sub New(currentMdiHostVm As MdiHostVm)
        CurrMdiHostVm = currentMdiHostVm
        Text = "Important Filing Deadlines"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(560, 480)
        ' The grid is display-only: no editing, no adding or deleting rows, whole-row selection,
        ' and columns that fill the width.
        With grdDeadlines
            .SetBounds(10, 10, 540, 370)
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .BackgroundColor = SystemColors.Window
        End With
        lbNote.SetBounds(10, 386, 540, 50)
        ' Explains the * and ** marks that may appear in the grid.
        lbNote.Text = "* and ** mark deadlines with exceptions: see the form's instructions (Help > Tax Form Instructions)." & vbCrLf &
                      "A deadline that falls on a Saturday, Sunday or legal holiday moves to the next business day."
        cmdClose.SetBounds(470, 444, 80, 26)
        cmdClose.Text = "Close"
        ' Enter and Esc both close the window.
        AcceptButton = cmdClose
        CancelButton = cmdClose
        Controls.AddRange({grdDeadlines, lbNote, cmdClose})
    End Sub

    Private Sub DeadLines_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The rows are loaded on each Load rather than in the constructor. The grid's columns are
        ' generated from whatever the returned source holds.
        grdDeadlines.DataSource = CurrMdiHostVm.GetFilingDeadlines()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
