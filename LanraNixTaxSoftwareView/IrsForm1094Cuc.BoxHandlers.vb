Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The 1094-C methods and handlers no other piece has: the reset, the change marks, the
''' digits-only boxes, the month versus all-12-months choice and the parts that line 19
''' (IsAuthoritative) and line 21 (member of an aggregated ALE group) open.
''' </summary>
Partial Public Class IrsForm1094Cuc
    Inherits UserControl

    Private Shared ReadOnly Months As String() = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}

    ''' <summary>The controls of a Part III column (the All row first) or of Part IV.</summary>
    Private Function Column(suffix As String) As Control()
        Return {"All"}.Concat(Months).Select(Function(m) Controls.Find(m & suffix, True)(0)).ToArray()
    End Function

    Private Function PartIV() As Control()
        Return Enumerable.Range(36, 30).SelectMany(Function(n) Controls.Find("Name" & n, True).Concat(Controls.Find("EIN" & n, True))).ToArray()
    End Function

    Private Function PartIIAndIII() As Control()
        Return New Control() {TotalALE, IsALEYes, IsALENo, IsQualifying, Is98percent}.Concat(Column("EssentialOfferYes")).Concat(Column("EssentialOfferNo")).
            Concat(Column("ALEmemberCount")).Concat(Column("Section4980hCount")).ToArray()
    End Function

    ''' <summary>
    ''' Parts II and III open when this is the authoritative transmittal (line 19); the aggregated
    ''' group column and Part IV also need line 21 "Yes". Lines 17, 22A and 22C stay closed (reserved).
    ''' </summary>
    Private Sub EnableParts()
        For Each c In PartIIAndIII()
            c.Enabled = IsAuthoritative.Checked
        Next
        For Each c In Column("AggregatedGroup").Concat(PartIV())
            c.Enabled = IsAuthoritative.Checked AndAlso IsALEYes.Checked
        Next
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        EnableParts()
    End Sub

    Private Shared Sub Clear(controls As IEnumerable(Of Control))
        For Each c In controls
            If TypeOf c Is CheckBox Then DirectCast(c, CheckBox).Checked = False Else c.Text = String.Empty
        Next
    End Sub

    ''' <summary>Clears the 1094-C's own boxes: the contacts, the entity, Parts II to IV and CORRECTED.</summary>
    Private Sub ResetTaxData()
        Clear({FContactFirstName, FContactMI, FContactLastName, FContactSuffix, ContactTitle, PName, PEIN, PStreet, PCity, PState, PPostal,
               PContactFirstName, PContactMI, PContactLastName, PContactSuffix, PPhone, TotalFormCount, IsAuthoritative, IsCorrected})
        Clear(PartIIAndIII().Concat(Column("AggregatedGroup")).Concat(PartIV()))
        Vm.TransId = String.Empty
        EnableParts()
    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles cboCountry.SelectedValueChanged
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub Parts_CheckedChanged(sender As Object, e As EventArgs) Handles IsAuthoritative.CheckedChanged, IsALEYes.CheckedChanged, IsALENo.CheckedChanged
        EnableParts()
    End Sub

    ''' <summary>Unchecking line 19 clears Parts II to IV.</summary>
    Private Sub IsAuthoritative_Click(sender As Object, e As EventArgs) Handles IsAuthoritative.Click
        If Not IsAuthoritative.Checked Then Clear(PartIIAndIII().Concat(Column("AggregatedGroup")).Concat(PartIV()))
    End Sub

    ''' <summary>Line 21 is Yes or No; No clears the aggregated group column and Part IV.</summary>
    Private Sub IsALE_Click(sender As Object, e As EventArgs) Handles IsALEYes.Click, IsALENo.Click
        Dim other = If(sender Is IsALEYes, IsALENo, IsALEYes)
        If DirectCast(sender, CheckBox).Checked Then other.Checked = False
        If Not IsALEYes.Checked Then Clear(Column("AggregatedGroup").Concat(PartIV()))
    End Sub

    ''' <summary>Line 23 (all 12 months) and the month lines exclude each other in the aggregated group column.</summary>
    Private Sub AggregatedGroup_Click(sender As Object, e As EventArgs) Handles AllAggregatedGroup.Click, JanAggregatedGroup.Click,
        FebAggregatedGroup.Click, MarAggregatedGroup.Click, AprAggregatedGroup.Click, MayAggregatedGroup.Click, JuneAggregatedGroup.Click,
        JulyAggregatedGroup.Click, AugAggregatedGroup.Click, SepAggregatedGroup.Click, OctAggregatedGroup.Click, NovAggregatedGroup.Click,
        DecAggregatedGroup.Click
        If Not DirectCast(sender, CheckBox).Checked Then Return
        Dim all = Column("AggregatedGroup")
        If sender Is AllAggregatedGroup Then
            Clear(all.Skip(1))
        Else
            AllAggregatedGroup.Checked = False
        End If
    End Sub

    ''' <summary>Counts, EINs and ZIP codes take digits (EINs and ZIP codes also "-").</summary>
    Private Sub Digits_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AllALEmemberCount.KeyPress, AllSection4980hCount.KeyPress,
        JanSection4980hCount.KeyPress, FebSection4980hCount.KeyPress, MarSection4980hCount.KeyPress, AprSection4980hCount.KeyPress,
        MaySection4980hCount.KeyPress, JuneSection4980hCount.KeyPress, JulySection4980hCount.KeyPress, AugSection4980hCount.KeyPress,
        SepSection4980hCount.KeyPress, OctSection4980hCount.KeyPress, NovSection4980hCount.KeyPress, DecSection4980hCount.KeyPress,
        JanALEmemberCount.KeyPress, FebALEmemberCount.KeyPress, MarALEmemberCount.KeyPress, AprALEmemberCount.KeyPress,
        MayALEmemberCount.KeyPress, JuneALEmemberCount.KeyPress, JulyALEmemberCount.KeyPress, AugALEmemberCount.KeyPress,
        SepALEmemberCount.KeyPress, OctALEmemberCount.KeyPress, NovALEmemberCount.KeyPress, DecALEmemberCount.KeyPress, TotalALE.KeyPress,
        TotalFormCount.KeyPress, PEIN.KeyPress, PPostal.KeyPress,
        EIN36.KeyPress, EIN37.KeyPress, EIN38.KeyPress, EIN39.KeyPress, EIN40.KeyPress, EIN41.KeyPress, EIN42.KeyPress, EIN43.KeyPress,
        EIN44.KeyPress, EIN45.KeyPress, EIN46.KeyPress, EIN47.KeyPress, EIN48.KeyPress, EIN49.KeyPress, EIN50.KeyPress, EIN51.KeyPress,
        EIN52.KeyPress, EIN53.KeyPress, EIN54.KeyPress, EIN55.KeyPress, EIN56.KeyPress, EIN57.KeyPress, EIN58.KeyPress, EIN59.KeyPress,
        EIN60.KeyPress, EIN61.KeyPress, EIN62.KeyPress, EIN63.KeyPress, EIN64.KeyPress, EIN65.KeyPress
        Dim name = DirectCast(sender, Control).Name
        Dim dash = e.KeyChar = "-"c AndAlso (name.StartsWith("EIN") OrElse name = "PEIN" OrElse name = "PPostal")
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso Not dash Then e.Handled = True
    End Sub

    ''' <summary>Line 18 is the count of the finished 1095-C forms: typed keys are refused, Button1 counts again.</summary>
    Private Sub TotalFormCount_KeyDown(sender As Object, e As KeyEventArgs) Handles TotalFormCount.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        TotalFormCount.Text = Vm.Get1095CTotalNumber(Vm.CurrRecipientVm.ParentFilerVm.Id).Rows(0)("CountTotal").ToString()
    End Sub

    Private Sub IsCorrected_Click(sender As Object, e As EventArgs) Handles IsCorrected.Click
        BChange = True
        If IsCorrected.Checked Then
            Using msg As New CorrectMessage()
                msg.ShowDialog(Me)
            End Using
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Vm.OpenInstruction(Vm.F1094CInstruction)
    End Sub

    Private Sub PState_Leave(sender As Object, e As EventArgs) Handles PState.Leave
        PState.Text = PState.Text.ToUpper()
    End Sub

    Private Sub PPhone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PPhone.KeyPress
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then e.Handled = True
    End Sub

    Private Sub PPhone_KeyDown(sender As Object, e As KeyEventArgs) Handles PPhone.KeyDown
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>Shapes the digits typed as "(555) 123-4567", the form Save asks for; Backspace is left alone.</summary>
    Private Sub PPhone_TextChanged(sender As Object, e As EventArgs) Handles PPhone.TextChanged
        If _changeCode = Keys.Back OrElse PPhone.Text = String.Empty Then Return
        Dim t = PPhone.Text
        If t.Length = 1 AndAlso Not t.StartsWith("(") Then t = "(" & t
        If t.Length = 4 AndAlso Not t.Contains(")") Then t &= ") "
        If t.Length = 9 AndAlso Not t.Contains("-") Then t &= "-"
        If t <> PPhone.Text Then
            PPhone.Text = t
            PPhone.SelectionStart = t.Length
        End If
    End Sub

End Class
