''' <summary>
''' Gates e-filing: it checks the ACA or regular availability flag (chosen by the host window's
''' caption) and, when the view model requires it, internet connectivity. It then closes every MDI
''' child, reloads host data and opens either a sign-in dialog or account creation, depending on the
''' stored IsUsed value. The dialog closes itself once that modal dialog returns.
''' </summary>
Public Class EfileMsg
    ''' <summary>
    ''' This view model instance is handed to the sign-in or account dialog and supplies
    ''' availability flags and messages.
    ''' </summary>
    Public CurrMdiHostVm As New LanraNix.TaxSoftware.ViewModel.MdiHostVm

    Private Sub btnEfile_Click(sender As Object, e As EventArgs) Handles btnEfile.Click
        ' A host caption containing "ACA" selects the ACA check; any other caption falls through
        ' to the regular e-file check.
        If MdiHost.Text.Contains("ACA") Then

            If Not CurrMdiHostVm.IsAcaEfileAvailable Then
                MsgBox(CurrMdiHostVm.EfileAcaAvailable, MsgBoxStyle.Information, ViewModel.BaseVm.SoftwareTitle)
                Exit Sub
            End If
        ElseIf Not CurrMdiHostVm.IsEfileAvailable Then
            MsgBox(CurrMdiHostVm.EfileAvailable, MsgBoxStyle.Information, "E-File")
            Exit Sub
        End If

        ' Connectivity is only tested when CheckInternetConnection is set.
        If CurrMdiHostVm.CheckInternetConnection Then
            If CurrMdiHostVm.IsInternetConnected = False Then
                MsgBox("Unable to connect to the Internet." & vbNewLine & "Please check your Internet connection and try again.", MsgBoxStyle.Information, "E-file")
                Exit Sub
            End If
        End If

        Hide()
        For Each SingleForm As Form In MdiHost.MdiChildren
            SingleForm.Close()
        Next
        CurrMdiHostVm.GetData()

        Dim ConnectionString As String = System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
        Dim Ds As DataSet = LanraNix.Utilities.DbUtils.ExecuteSqLiteDataset(ConnectionString, Utilities.QueryBuilder.GetPreparer)
        ' Only the first row of the first table is read, and only the exact text "True" counts as
        ' used.
        Dim IsUsed As String = Ds.Tables(0).Rows(0)("IsUsed").ToString
        If IsUsed = "True" Then
            ' Near season end, sign-in is parented to this dialog with "EfileSite"; otherwise it
            ' is parented to MdiHost with "ElectronicFiling".
            If CurrMdiHostVm.IsEfileSeasonEnding Then
                CurrMdiHostVm.EfileSeasonDuration()
                Dim LoginSignIn As New LoginIn(CurrMdiHostVm, Me, "EfileSite") With {.StartPosition = FormStartPosition.CenterScreen}
                LoginSignIn.ShowDialog()
            Else
                Dim LoginSignIn As New LoginIn(CurrMdiHostVm, MdiHost, "ElectronicFiling") With {.StartPosition = FormStartPosition.CenterScreen}
                LoginSignIn.ShowDialog()
            End If
        Else
            Dim CreateNewAccount As New CreateAcount(CurrMdiHostVm) With {.StartPosition = FormStartPosition.CenterParent}
            CreateNewAccount.GetLoginin = "getLoginin"
            CreateNewAccount.ShowDialog()
        End If


        ' Runs only after the modal dialog opened above has closed.
        Me.Close()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub EfileMsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtEfileDate.Text = CurrMdiHostVm.EfileSeasonMessage
    End Sub

End Class
