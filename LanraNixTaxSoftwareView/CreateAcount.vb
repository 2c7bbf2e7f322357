Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The e-file account wizard: your details (CreateAccountStep1), then the confirm step
''' (CreateAccountStep3). Create Account sends the account to the e-file service and records it
''' in the Preparer row and the e-file info file, so the E-File menus switch to the filing items.
''' GetLoginin names what follows: "getexport" the export log in, "getLoginin" the e-file log in.
''' </summary>
Public Class CreateAcount
    Inherits Form

    ''' <summary>
    ''' Step 1 shows first; step 3 stays hidden until step 1 passes its checks.
    ''' </summary>
    Public CreateAccountStep11 As New CreateAccountStep1
    Public CreateAccountStep31 As New CreateAccountStep3 With {.Visible = False}
    Public WithEvents btnBack As New Button With {.Text = "< Back", .Enabled = False}
    Public WithEvents btnNext As New Button With {.Text = "Next >"}
    ''' <summary>
    ''' Clicking Cancel closes a dialog shown by ShowDialog with DialogResult.Cancel.
    ''' </summary>
    Public WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
    ''' <summary>
    ''' Holds the service's answer. "Created" and "InactivePartnerProductKey" are handled by name;
    ''' any other text is shown to the user as the error.
    ''' </summary>
    Public Property CreateResult As String = String.Empty

    Private ReadOnly _vm As MdiHostVm

    Public Sub New(currentMdiHostVm As MdiHostVm)
        _vm = currentMdiHostVm
        Text = "Create an E-file Account"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(490, 280)
        CreateAccountStep11.Location = New Point(5, 5)
        CreateAccountStep31.Location = New Point(0, 0)
        btnBack.SetBounds(210, 245, 85, 26)
        btnNext.SetBounds(300, 245, 95, 26)
        btnCancel.SetBounds(400, 245, 80, 26)
        Controls.AddRange({CreateAccountStep11, CreateAccountStep31, btnBack, btnNext, btnCancel})
        ' Enter triggers Next, which on step 3 creates the account.
        AcceptButton = btnNext
        CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Set by the caller before showing the wizard. A value other than the two names skips the
    ''' log-in after a success.
    ''' </summary>
    Public Property GetLoginin As String

    ''' <summary>
    ''' The steps are only hidden, so text typed in step 1 is still there on going back.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        CreateAccountStep31.Visible = False
        CreateAccountStep11.Visible = True
        btnBack.Enabled = False
        btnNext.Text = "Next >"
    End Sub

    ''' <summary>
    ''' Next does two jobs, chosen by which step is visible: it validates step 1, or it creates the
    ''' account.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Dim s1 = CreateAccountStep11
        If CreateAccountStep11.Visible Then
            If Not Trim(s1.txtEmail.Text) Like "?*@?*.?*" Then
                MsgBox("Please enter a valid email address.", MsgBoxStyle.Information, "Email Required")
            ElseIf s1.txtPassword.Text.Length < 8 OrElse s1.txtPassword.Text <> s1.txtConfirm.Text Then
                MsgBox("Please enter a password of at least 8 characters and confirm it.", MsgBoxStyle.Information, "Password")
            ElseIf Trim(s1.txtFirstName.Text) = "" OrElse Trim(s1.txtLastName.Text) = "" Then
                MsgBox("Please enter your first and last name.", MsgBoxStyle.Information, "Name Required")
            Else
                ' Copies the entries to step 3's labels so the user can review them before
                ' creating the account.
                CreateAccountStep31.lbName1.Text = s1.txtFirstName.Text
                CreateAccountStep31.lbName2.Text = s1.txtLastName.Text
                CreateAccountStep31.lbCompany.Text = s1.txtCompany.Text
                CreateAccountStep31.lbEmail.Text = s1.txtEmail.Text
                CreateAccountStep11.Visible = False
                CreateAccountStep31.Visible = True
                btnBack.Enabled = True
                btnNext.Text = "Create Account"
            End If
            ' Returning here means one click never both validates step 1 and creates the account.
            Return
        End If
        ' Reached only while step 3 is showing.
        CreateAccount()
    End Sub

    Private Sub CreateAccount()
        Dim s1 = CreateAccountStep11
        ' The first preparer row supplies the product key and the partner site.
        Dim preparer = _vm.GetDetails(Utilities.QueryBuilder.GetPreparer()).Rows(0)
        Dim productKey = preparer("ProductKey").ToString()
        Dim efileSite = _vm.GetEFile1Site(productKey)
        ' An empty site picks the production API, the dev/QA site picks BaseUrl_QaDev, and any
        ' other site picks BaseUrlQaProd. The API is chosen before the next line fills in an empty
        ' site.
        Dim api = If(efileSite = String.Empty, _vm.BaseUrlProd, If(efileSite = _vm.DevQaSite, _vm.BaseUrl_QaDev, _vm.BaseUrlQaProd))
        If efileSite = String.Empty Then efileSite = "https://" & preparer("PartnerSite").ToString()
        Try
            ' Only a WebException is caught here; any other failure passes on.
            CreateResult = WebApiCall.CreateAccount(api, New Dictionary(Of String, String) From {
                {"email", s1.txtEmail.Text}, {"password", s1.txtPassword.Text}, {"firstName", s1.txtFirstName.Text},
                {"lastName", s1.txtLastName.Text}, {"company", s1.txtCompany.Text}, {"productKey", productKey}, {"site", efileSite}})
        Catch ex As Net.WebException
            MsgBox("Unable to reach the e-file site." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "E-file Account Setup")
            Return
        End Try
        Select Case CreateResult
            Case "Created"
                ' Records the account before the hosts are refreshed, so each CheckEfileAvailable
                ' sees it.
                _vm.RecordEfileAccount(s1.txtEmail.Text, efileSite)
                For Each host In Application.OpenForms.OfType(Of MdiHost)()
                    host.CheckEfileAvailable()
                Next
                MsgBox("Your e-file account has been created. Log in with your email and password to e-file.", MsgBoxStyle.Information, "E-file Account Setup")
            Case "InactivePartnerProductKey"
                MsgBox("E-file Access is denied.  Your product key is inactive.  Please contact support for assistance.", MsgBoxStyle.Critical, "E-file")
                ' An inactive key closes the wizard without setting OK.
                Close()
                Return
            Case Else
                ' On any other answer the wizard stays on step 3, so the user can correct the
                ' entries and try again.
                MsgBox(CreateResult, MsgBoxStyle.Critical, "E-file Account Setup")
                Return
        End Select
        ' Marks success for the caller. Hiding the wizard lets the log-in dialog stand alone while
        ' it is open.
        DialogResult = DialogResult.OK
        Hide()
        If GetLoginin = "getexport" OrElse GetLoginin = "getLoginin" Then
            Dim host = Application.OpenForms.OfType(Of MdiHost)().FirstOrDefault()
            ' The export log-in and the e-file log-in differ only in the mode string passed here
            ' and, for export, the caption set below.
            Dim logIn As New LoginIn(_vm, host, If(GetLoginin = "getexport", "ExportPayerList", "ElectronicFiling")) With {
                .StartPosition = FormStartPosition.CenterScreen}
            If GetLoginin = "getexport" Then logIn.lblLogin.Text = _vm.LoginToExport
            ' Pre-fills the new account's email, so the user only types the password.
            logIn.txtEmail.Text = s1.txtEmail.Text
            logIn.ShowDialog()
        End If
        ' Runs after the log-in dialog is closed, or at once when no log-in is requested.
        Close()
    End Sub

End Class
