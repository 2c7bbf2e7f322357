''' <summary>
''' Counts full-time equivalent employees month by month (ACA): each month's full-time employees
''' plus the part-time employees' hours, at most 120 an employee, divided by 120; then the average
''' of the twelve months.
''' </summary>
Public Class FteCalculator
    Inherits Form

    ''' <summary>
    ''' AllowUserToAddRows and AllowUserToDeleteRows are off, so the grid keeps the twelve month
    ''' rows that the yearly average divides by.
    ''' </summary>
    Public dgvMonths As New DataGridView With {.Left = 12, .Top = 40, .Width = 616, .Height = 288, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Public lblAverage As New Label With {.Left = 12, .Top = 340, .Width = 400}
    Public WithEvents cmdCalculate As New Button With {.Text = "Calculate", .Left = 448, .Top = 336, .Width = 85}
    Public WithEvents cmdClose As New Button With {.Text = "Close", .Left = 543, .Top = 336, .Width = 85}

    Public Sub New()
        Text = "FTE Calculator"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(640, 373)
        MaximizeBox = False
        MinimizeBox = False
        Controls.Add(New Label With {.Left = 12, .Top = 10, .Width = 616, .Height = 28,
            .Text = "Enter each month's full-time employees and the hours of each part-time employee, separated by commas."})
        Controls.AddRange({dgvMonths, lblAverage, cmdCalculate, cmdClose})
        dgvMonths.Columns.Add("Month", "Month")
        dgvMonths.Columns.Add("FullTime", "Full-Time Employees")
        dgvMonths.Columns.Add("PartTimeHours", "Part-Time Hours")
        dgvMonths.Columns.Add("Fte", "Total FTEs")
        dgvMonths.Columns("Month").ReadOnly = True
        dgvMonths.Columns("Fte").ReadOnly = True
        dgvMonths.Columns("PartTimeHours").FillWeight = 200
        For m = 1 To 12
            ' Month names come from the invariant culture, so they are English on any system; each
            ' month starts at 0 full-time employees and no part-time hours.
            dgvMonths.Rows.Add(Globalization.CultureInfo.InvariantCulture.DateTimeFormat.GetMonthName(m), "0", "", "")
        Next
        ' Escape clicks cmdClose.
        CancelButton = cmdClose
    End Sub

    ''' <summary>A month's full-time employees plus its part-time hours (each capped at 120) over 120.</summary>
    Public Shared Function MonthFte(fullTime As Integer, partTimeHours As IEnumerable(Of Decimal)) As Decimal
        ' Example: 3 full-time employees and part-time hours 130 and 60 give min(130,120) + 60 =
        ' 180, and 180 / 120 = 1.5, so 4.5 FTEs; with no hours the result is just fullTime.
        Return fullTime + partTimeHours.Sum(Function(h) Math.Min(h, 120D)) / 120D
    End Function

    Private Sub cmdCalculate_Click(sender As Object, e As EventArgs) Handles cmdCalculate.Click
        Dim total As Decimal
        For Each row As DataGridViewRow In dgvMonths.Rows
            Dim fullTime As Integer
            Dim hours As New List(Of Decimal)
            ' An empty or blank cell becomes "", which fails to parse, so the month is invalid;
            ' negative counts are refused.
            Dim valid = Integer.TryParse(Convert.ToString(row.Cells("FullTime").Value).Trim(), fullTime) AndAlso fullTime >= 0
            ' Hours may be separated by commas, semicolons or spaces, and empty pieces are
            ' dropped, so "40, 50" is two employees.
            For Each part In Convert.ToString(row.Cells("PartTimeHours").Value).Split({","c, ";"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim h As Decimal
                ' The invariant culture means "." is the decimal point.
                valid = valid AndAlso Decimal.TryParse(part, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, h) AndAlso h >= 0
                hours.Add(h)
            Next
            ' The first bad month stops the whole calculation; months above it already show their
            ' FTEs, but the average label is not updated.
            If Not valid Then
                MsgBox($"{row.Cells("Month").Value}: enter a whole number of full-time employees and each part-time employee's hours as numbers.",
                       MsgBoxStyle.Exclamation, Text)
                Return
            End If
            Dim fte = MonthFte(fullTime, hours)
            row.Cells("Fte").Value = fte.ToString("0.00")
            total += fte
        Next
        ' Example: a total of 54 over 12 months shows 4.50.
        lblAverage.Text = $"Average for the year: {total / 12D:0.00} full-time and FTE employees"
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
