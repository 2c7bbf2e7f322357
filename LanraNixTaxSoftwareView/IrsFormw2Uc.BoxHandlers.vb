' Routes input events on the form's check boxes, combo boxes and text boxes to shared handlers,
' and normalizes amount boxes when focus leaves them. SetEventHandlers connects everything.
' Calling it a second time attaches each handler again, so every event would then run its handler
' twice. On Leave, state code boxes are uppercased and amount boxes are reformatted through
' ValidationList.FormatNumber. Four Social Security and Medicare boxes first go through
' AutoBox_Leave, which checks limits held in Me.Vm and fills the matching withholding box. The
' handlers tell boxes apart only by their Name strings, so renaming a control in the designer
' changes which branch it takes.
Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsFormw2Uc
    Inherits System.Windows.Forms.UserControl

#Region "properties"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Every text box shares one TextChanged handler, every check box one CheckedChanged handler
    ''' and every code combo one SelectedValueChanged handler. Only the amount boxes also get Leave
    ''' and KeyPress handlers.
    ''' </summary>
    Private Sub SetEventHandlers()

        AddHandler cbIsStatutoryEmployee.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsThirdPartySickPay.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsRetirementPlan.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling1.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling2.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler cbbCodeA.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler cbbCodeB.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler cbbCodeC.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler cbbCodeD.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged

        AddHandler txtControlNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtWages.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFedIncomeTWH.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSSWages.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSSTWH.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtMedicareWagesTips.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtMedicareTWH.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSSTips.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAllocatedTips.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtVerificationCode.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDependentCareBenefits.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtNonqualifiedPlans.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtA.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtB.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtC.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtD.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherLine1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherAmt1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherLine2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherAmt2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherLine3.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherAmt3.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtStateCode1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateCode2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateId1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateId2.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtStateWages1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateWages2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncomeTax1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncomeTax2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalWages1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalWages2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalIncomeTax1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalIncomeTax2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalityName1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalityName2.TextChanged, AddressOf TextBox_TextChanged
        ' Only the two state code boxes are uppercased on Leave. The locality names and state IDs
        ' keep whatever case was typed.
        AddHandler txtStateCode1.Leave, AddressOf StateBox_Leave
        AddHandler txtStateCode2.Leave, AddressOf StateBox_Leave


        ' These four boxes get AutoBox_Leave before AmtBox_Leave is added below. Handlers for one
        ' event run in the order they were attached, so AutoBox_Leave sees the text as the user
        ' left it and AmtBox_Leave reformats it afterwards. Reordering these lines changes what
        ' AutoBox_Leave reads.
        AddHandler txtSSWages.Leave, AddressOf AutoBox_Leave
        AddHandler txtSSTWH.Leave, AddressOf AutoBox_Leave
        AddHandler txtMedicareWagesTips.Leave, AddressOf AutoBox_Leave
        AddHandler txtSSTips.Leave, AddressOf AutoBox_Leave
        AddHandler txtWages.Leave, AddressOf AmtBox_Leave
        AddHandler txtFedIncomeTWH.Leave, AddressOf AmtBox_Leave
        AddHandler txtSSWages.Leave, AddressOf AmtBox_Leave
        AddHandler txtSSTWH.Leave, AddressOf AmtBox_Leave
        AddHandler txtMedicareWagesTips.Leave, AddressOf AmtBox_Leave
        AddHandler txtMedicareTWH.Leave, AddressOf AmtBox_Leave
        AddHandler txtSSTips.Leave, AddressOf AmtBox_Leave
        AddHandler txtAllocatedTips.Leave, AddressOf AmtBox_Leave
        AddHandler txtDependentCareBenefits.Leave, AddressOf AmtBox_Leave
        AddHandler txtNonqualifiedPlans.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtA.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtB.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtC.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtD.Leave, AddressOf AmtBox_Leave
        AddHandler txtOtherAmt1.Leave, AddressOf AmtBox_Leave
        AddHandler txtOtherAmt2.Leave, AddressOf AmtBox_Leave
        AddHandler txtOtherAmt3.Leave, AddressOf AmtBox_Leave

        AddHandler txtStateWages1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateWages2.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncomeTax1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncomeTax2.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalWages1.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalWages2.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalIncomeTax1.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalIncomeTax2.Leave, AddressOf AmtBox_Leave

        ' The same set of boxes that AmtBox_Leave formats also gets the shared KeyPress handler,
        ' including the state and local amount boxes below.
        AddHandler txtWages.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSSWages.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSSTWH.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtMedicareWagesTips.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFedIncomeTWH.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSSWages.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSSTWH.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtMedicareWagesTips.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtMedicareTWH.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSSTips.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAllocatedTips.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtDependentCareBenefits.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtNonqualifiedPlans.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtA.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtB.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtC.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtD.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtOtherAmt1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtOtherAmt2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtOtherAmt3.KeyPress, AddressOf AmtBox_KeyPress

        AddHandler txtStateWages1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateWages2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncomeTax1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncomeTax2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalWages1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalWages2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalIncomeTax1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalIncomeTax2.KeyPress, AddressOf AmtBox_KeyPress
    End Sub
    ''' <summary>
    ''' Uppercases the box text, so "ca" becomes "CA". When the case actually changes, the
    ''' assignment raises TextChanged just as typing would.
    ''' </summary>
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        Dim t As TextBox = CType(sender, TextBox)
        t.Text = UCase(t.Text)
    End Sub
    ''' <summary>
    ''' Strips thousands separators and rewrites the box through FormatNumber. The second argument
    ''' is True for Social Security, Medicare, code A to D and state wage or tax boxes, and False
    ''' for every other box wired to this handler.
    ''' </summary>
    Private Sub AmtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim t As TextBox = CType(sender, TextBox)


        Dim aValue As String = t.Text
        ' MaxLength is applied on each Leave. It limits further typing but does not shorten text
        ' that is already in the box or text set from code.
        t.MaxLength = 15

        ' Removing commas first means "1,234.50" is passed as "1234.50", so formatting a value
        ' that was already formatted does not see its own separators.
        aValue = Replace(aValue, ",", String.Empty)
        ' sender is used late-bound through .name. A control whose Name matches none of these
        ' strings falls through to the Else branch and is formatted with False.
        If (sender.name = "txtSSWages") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtSSTWH") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtMedicareWagesTips") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtMedicareTWH") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtSSTips") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtAmtA") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtAmtB") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtAmtC") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtAmtD") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtStateWages1") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtStateWages2") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtStateIncomeTax1") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        ElseIf (sender.name = "txtStateIncomeTax2") Then
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, True)

        Else
            ' Reached by wages, federal tax, allocated tips, dependent care, nonqualified plans,
            ' the three other amounts, and the local wage and tax boxes.
            t.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(aValue, False)

        End If
    End Sub
    ''' <summary>
    ''' Normalizes the value of the box being left, then applies per-box rules: it caps Social
    ''' Security wages, derives the Social Security and Medicare withholding, and warns when limits
    ''' are exceeded. It runs before AmtBox_Leave on the same Leave event.
    ''' </summary>
    Private Sub AutoBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' Every step sits inside a Try whose Catch is empty. A failed parse or conversion, such as
        ' Decimal.Parse on an empty txtSSWages, ends the handler silently without any message.
        Try
            Dim decValue As Decimal
            Dim decValue1 As Decimal
            Dim decValue2 As Decimal
            Dim fmtValue As String
            Dim nonfmtValue As String


            ' Blank or non-numeric text is treated as zero and never reaches FormatNumber here.
            If String.IsNullOrWhiteSpace(sender.text) OrElse Not IsNumeric(sender.text) Then
                decValue = 0
            Else
                ' The one-argument FormatNumber result acts only as a test. When it is blank, the
                ' value is taken as zero.
                nonfmtValue = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(sender.text.Replace(",", String.Empty))
                If Not String.IsNullOrWhiteSpace(nonfmtValue) Then
                    fmtValue = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(sender.text, False)
                    ' The formatted string, with commas removed, is converted to Decimal
                    ' implicitly by assignment.
                    decValue = fmtValue.Replace(",", String.Empty)
                Else
                    decValue = 0
                End If
            End If

            ' This recomputation gates every box rule below. If the comma-free text formats to
            ' blank, none of the checks or derived values run.
            nonfmtValue = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(sender.text.Replace(",", String.Empty))


            If Not String.IsNullOrWhiteSpace(nonfmtValue) Then
                ' decValue is turned back into a string and formatted once more. Stringdata keeps
                ' that formatted text for the comparisons below.
                nonfmtValue = decValue
                fmtValue = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(nonfmtValue)

                decValue = CDec(nonfmtValue)
                Dim Stringdata As String = fmtValue

                ' Social Security wages are compared with Me.Vm.SocialWagesAmount. If the entry is
                ' larger, the user is told, and the box is overwritten with the cap before the tax
                ' is derived.
                If sender.name = "txtSSWages" Then
                    If String.IsNullOrEmpty(sender.text) = False Then

                        If String.IsNullOrWhiteSpace(Stringdata) = False Then
                            If CDbl(Stringdata) > Me.Vm.SocialWagesAmount Then
                                MsgBox("The sum of Box 3 and Box 7 must not be greater than " & Me.Vm.SocialWages, MsgBoxStyle.Information, "Reminder")
                                txtSSWages.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(Me.Vm.SocialWagesAmount)

                            End If
                        End If

                        ' The tax is derived from the box text as it stands after any capping. For
                        ' example, 50,000 with a SocialTaxPercent of 0.05 gives 2,500. Setting
                        ' txtSSTWH.Text from code does not raise its Leave event, so the Box 4
                        ' check below is not applied to this computed value.
                        txtSSTWH.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(Decimal.Parse(txtSSWages.Text.Replace(",", String.Empty)) * Me.Vm.SocialTaxPercent)

                    End If
                End If

                ' Withheld Social Security tax above Me.Vm.SocialTaxAmount only produces a
                ' message. Unlike the wage box, the entered value is left unchanged.
                If sender.name = "txtSSTWH" Then
                    If String.IsNullOrEmpty(sender.text) = False Then
                        If String.IsNullOrWhiteSpace(Stringdata) = False Then
                            If CDbl(Stringdata) > Me.Vm.SocialTaxAmount Then
                                MsgBox("Social Security Tax withheld (Box 4) cannot exceed " & Me.Vm.SocialTax, MsgBoxStyle.Information, "Reminder")

                            End If
                        End If
                    End If
                End If

                ' Medicare withholding is always recalculated from the wages box when that box is
                ' left, replacing whatever was typed in txtMedicareTWH.
                If sender.name = "txtMedicareWagesTips" Then
                    If String.IsNullOrEmpty(sender.text) = False Then
                        txtMedicareTWH.Text = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(Decimal.Parse(txtMedicareWagesTips.Text.Replace(",", String.Empty)) * Me.Vm.MedicareTaxPercent)
                    End If
                End If


                ' Tips are added to the Social Security wages already in txtSSWages, and the total
                ' is compared with the same cap. For example, with wages 100 and tips 30, 130 is
                ' checked. Only a message is shown, and neither box is changed.
                If sender.name = "txtSSTips" Then
                    If String.IsNullOrEmpty(sender.text) = False Then
                        fmtValue = Decimal.Parse(txtSSWages.Text.Replace(",", String.Empty))
                        decValue1 = LanraNix.TaxSoftware.ViewModel.ValidationList.FormatNumber(fmtValue)
                        ' CDec runs before the blank check on the next line. If Stringdata were
                        ' blank, the conversion would fail first and the empty Catch would end the
                        ' handler.
                        decValue2 = CDec(Stringdata)
                        If (String.IsNullOrWhiteSpace(Stringdata) = False) Then
                            If CDbl(decValue1 + decValue2) > Me.Vm.SocialWagesAmount Then
                                MsgBox("The sum of Box 3 and Box 7 must not be greater than " & Me.Vm.SocialWages, MsgBoxStyle.Information, "Reminder")
                            End If
                        End If
                    End If
                End If
            End If

        Catch
        End Try
    End Sub

#End Region
End Class
