' Runs the e-file login dialog. It reads the preparer row from the local SQLite database, works
' out the e-file site and API base URL, checks the account, and logs the user in. The constructor
' fills in the email box and the forgot-password link. The login button then runs
' VerifyUserAccount, and for a valid user it runs GetToken and LoginProcess, which leaves its
' result in LoginMessage. MenuTitle, fixed at construction, picks where a successful login leads:
' a browser page built by LandingPage or an EfileForms window. Unexpected errors on those final
' steps are appended to efile.log and shown in a message box.
Imports System.Configuration
Imports LanraNix.TaxSoftware.ViewModel
Imports System.IO
Imports LanraNix.TaxSoftware.ViewModel.WebApiCall
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Public Class LoginIn

    ''' <summary>
    ''' Taken from the first preparer row, both in the constructor and again on each login click. It
    ''' is passed to GetEFile1Site, VerifyUserAccount and the login call.
    ''' </summary>
    Public ProductKey As String

    Public PartnerSite As String
    ''' <summary>
    ''' Built in the constructor either from GetEFile1Site or from the stored PartnerSite column,
    ''' with "/forgot-password" appended.
    ''' </summary>
    Public ForgotPasswordLink As String
    Public MenuTitle As String
    ''' <summary>
    ''' Holds the string last returned by Login. A value containing "Error:" is treated as a failure
    ''' and any other non-empty value as a success. When it is Nothing or empty, the login click
    ''' ends with no message and the dialog stays open.
    ''' </summary>
    Public LoginMessage As String

    ''' <summary>
    ''' Used in this class only for the Wait call made before each browser landing page.
    ''' </summary>
    Public Vm As New EfileFormsVm
    ''' <summary>
    ''' Shared host view model. It supplies site lookups, base URLs, connectivity checks, the season
    ''' message and the software version.
    ''' </summary>
    Private ReadOnly _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Becomes the MdiParent of the EfileForms windows opened by the default branch and by the test
    ''' button.
    ''' </summary>
    Private _host As Form

    ''' <summary>
    ''' Reads the preparer row from SQLite, so the "TaxSoftwareConnection" connection string must
    ''' resolve. title picks the destination after login: EfileProgress, EfiledStatus,
    ''' EfileSite, EfileSettings or ExportPayerList. Any other value opens the e-file window.
    ''' </summary>
    Public Sub New(ByVal currentMdiHostVm As MdiHostVm, ByVal host As Form, title As String)
        InitializeComponent()
        _currMdiHostVm = currentMdiHostVm
        _host = host
        ' Runs before any of the GetEFile1Site lookups below.
        _currMdiHostVm.UpdatePartnerSite()
        Dim connStr = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
        Dim ds = DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetPreparer)
        ' Rows(0) needs at least one preparer row. An empty table throws here, so the dialog is
        ' never built.
        ProductKey = ds.Tables(0).Rows(0)("ProductKey").ToString()
        Dim efileSite As String
        If Not String.IsNullOrEmpty(_currMdiHostVm.GetEFile1Site(ProductKey)) Then
            efileSite = Replace(_currMdiHostVm.GetEFile1Site(ProductKey), "https://", "")
            ForgotPasswordLink = _currMdiHostVm.GetEFile1Site(ProductKey) & "/forgot-password"
        Else
            efileSite = ds.Tables(0).Rows(0)("PartnerSite").ToString()
            efileSite = Replace(efileSite, "https://", "")
            ForgotPasswordLink = "https://" & efileSite & "/forgot-password"
        End If
        ' Split on "." and index 0 keep only the leading host label. This works on the scheme-less
        ' efileSite from either branch.
        PartnerSite = Split(efileSite, ".")(0).ToString()
        txtEmail.Text = ds.Tables(0).Rows(0)("PreparerEmail").ToString()
        ' The email box stays editable, so the user can log in with an address other than the
        ' stored preparer email.
        txtEmail.ReadOnly = False
        txtPassword.UseSystemPasswordChar = True
        MenuTitle = title
        ' The error box first shows the season message. A failed login later overwrites it and
        ' turns the text red.
        txtError.Text = _currMdiHostVm.EfileSeasonMessage
    End Sub

    Private Sub btLogIn_Click(sender As Object, e As EventArgs) Handles btLogIn.Click
        ' The reachability test runs only when CheckInternetConnection is set. Otherwise the
        ' handler goes straight to input checks.
        If _currMdiHostVm.CheckInternetConnection Then
            If Not _currMdiHostVm.IsInternetConnected() Then
                MsgBox("Unable to connect to the Internet." + vbCrLf _
                        + "Please check your Internet connection and try again.", MsgBoxStyle.Information, "E-file")
                Return
            End If
        End If
        ' A blank email returns before EmailValid is called. Any email-format errors are shown
        ' only after the password check passes, so a missing password is reported first.
        Dim dicError As New Dictionary(Of String, String)
        Dim validator As New FilerAndRecipientValidator()
        If Trim(txtEmail.Text) = "" Then
            MsgBox("Please enter a valid email address.", MsgBoxStyle.Information, "Email Required")
            Return
        Else
            dicError = validator.EmailValid(txtEmail.Text)
        End If
        If String.IsNullOrWhiteSpace(txtPassword.Text) Then
            MsgBox("Please enter a valid password.", MsgBoxStyle.Information, "Password")
            Return
        End If

        ' MessagePresenter lists every entry that EmailValid returned, and the click ends without
        ' contacting the server.
        If dicError.Count() > 0 Then
            Dim msg As New MessagePresenter(dicError)
            msg.ShowDialog()
            Return
        End If
        Dim connStr = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
        ' The preparer row is read again on every click rather than reused from the constructor,
        ' so a changed product key or site is picked up.
        Dim ds = DbUtils.ExecuteSqLiteDataset(connStr, QueryBuilder.GetPreparer)
        Dim efileSite As String
        Dim apiwebsite As String
        If Not String.IsNullOrEmpty(_currMdiHostVm.GetEFile1Site(ds.Tables(0).Rows(0)("ProductKey").ToString())) Then
            efileSite = _currMdiHostVm.GetEFile1Site(ds.Tables(0).Rows(0)("ProductKey").ToString())
            If efileSite = _currMdiHostVm.DevQaSite Then
                apiwebsite = _currMdiHostVm.BaseUrl_QaDev
            Else
                apiwebsite = _currMdiHostVm.BaseUrlQaProd
            End If
        Else
            efileSite = "https://" + ds.Tables(0).Rows(0)("PartnerSite").ToString
            apiwebsite = _currMdiHostVm.BaseUrlProd
        End If
        ProductKey = ds.Tables(0).Rows(0)("ProductKey").ToString()
        ' The rename touches only the in-memory row of ds. This handler writes nothing back to the
        ' database.
        If ds.Tables(0).Rows(0)("ProductName").ToString() = "LSL" Then
            ds.Tables(0).Rows(0)("ProductName") = "LL"
        End If
        ' Any exception escaping the branches below, including one from VerifyUserAccount or
        ' GetToken, is shown by the final Catch. The dialog then stays open.
        Try
            ' Four result strings are handled. Any other value reaches the empty Case Else at the
            ' end.
            Dim accountResult = VerifyUserAccount(apiwebsite, efileSite, txtEmail.Text, ProductKey)
            Select Case accountResult
                Case "InValidUser"
                    ' Ends this dialog; the account-creation dialog takes its place. The typed
                    ' email carries over to its first step.
                    Me.DialogResult = DialogResult.Cancel
                    Dim createAcc = New CreateAcount(_currMdiHostVm)
                    ' CreateAccountStep11 is a public member of CreateAcount, so its email box can
                    ' be filled before ShowDialog.
                    createAcc.CreateAccountStep11.txtEmail.Text = txtEmail.Text
                    createAcc.StartPosition = FormStartPosition.CenterParent
                    createAcc.ShowDialog()
                    Return
                Case "ValidUserNoPass"
                    ' The account exists but has no password yet, so the dialog closes without
                    ' attempting a login.
                    MsgBox("We've sent you an email confirmation.  Click the provided link in the email to continue setting up your account.  If you did not receive this email, please try creating your account again.  If you still experience issues, please contact us.", vbInformation, "E-file Account Setup")
                    Me.Close()
                    Return
                Case "InactivePartnerProductKey"
                    MsgBox("E-file Access is denied.  Your product key is inactive.  Please contact support for assistance.",
                               MsgBoxStyle.Critical,
                               "E-file")
                    Me.Close()
                    Return
                Case "ValidUser"
                    ' The token from this request is reused for both login attempts and for any
                    ' landing-page URL built afterwards.
                    Dim usertoken = GetToken(New AuthorizationRequest With {.ClientId = "<client-id>", .Secret = "<client-secret>", .Scope = "connect_software"}, apiwebsite, efileSite)
                    ' Exceptions from the first attempt are discarded. LoginMessage then keeps
                    ' whatever it held before this click.
                    Try
                        LoginProcess(apiwebsite, efileSite, usertoken, txtEmail.Text, txtPassword.Text, ProductKey)
                    Catch
                    End Try

                    If Not String.IsNullOrEmpty(LoginMessage) Then
                        ' A case-insensitive "bad request" retries once, and the retry's
                        ' LoginMessage is judged below as the first one would be.
                        If LoginMessage.Contains("Error:") AndAlso LoginMessage.ToLower().Contains("bad request") Then
                            ' The retry has no inner Try, so an exception from it reaches the
                            ' outer Catch instead.
                            LoginProcess(apiwebsite, efileSite, usertoken, txtEmail.Text, txtPassword.Text, ProductKey)
                        End If
                        ' The "Error:" test is case-sensitive, unlike the "bad request" test above
                        ' it.
                        If LoginMessage.Contains("Error:") Then
                            MsgBox(LoginMessage, MsgBoxStyle.Critical, "E-file Log In")
                            txtError.Text = LoginMessage
                            txtError.ForeColor = Color.Red
                            Return
                        Else
                            ' The dialog ends when this handler returns, after the destination
                            ' window or browser page opens.
                            _currMdiHostVm.CheckEfileInfoExist()
                            Me.DialogResult = DialogResult.OK
                            ' Each MenuTitle value named in the constructor summary has its own
                            ' branch. Every other value, including Nothing, takes Case Else.
                            Select Case MenuTitle
                                Case "EfileProgress"
                                    Try
                                        ' The Wait call happens before each of the four browser
                                        ' landing pages, but not before the EfileForms windows are
                                        ' opened.
                                        Vm.Wait(2000)
                                        ' LandingPage returns a URL, which DesktopShell.Open opens in
                                        ' the default browser.
                                        Dim sessionResult = LandingPage(efileSite, usertoken, "filings/inprogress", SessionToken)
                                        DesktopShell.Open(sessionResult)
                                    Catch ex As TimeoutException
                                        MsgBox("Your forms are in import queue. Visit " + efileSite + " to check their status.", , "Time Out")
                                    Catch ex As Exception
                                        Dim message As String = "Unknown Efile Error." + vbCrLf + ex.Message
                                        ' File.AppendText creates efile.log if it is absent but
                                        ' not EfileFolderPath. A missing folder throws here, and
                                        ' the outer Catch shows that exception.
                                        Using sw As StreamWriter = File.AppendText(BaseVm.EfileFolderPath & "\efile.log")
                                            sw.WriteLine(" ")
                                            sw.WriteLine("==========  Begin  ============")
                                            sw.WriteLine("Date: " & Now)
                                            sw.WriteLine(ex.Message)
                                            sw.WriteLine(ex.StackTrace)
                                            sw.WriteLine(ex.GetType())
                                            If ex.InnerException IsNot Nothing Then
                                                sw.WriteLine(ex.InnerException)
                                            End If
                                            sw.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(message, , "E-filing Error")
                                    End Try
                                Case "EfiledStatus"
                                    Try
                                        Vm.Wait(2000)
                                        ' Lands on the filed filings page. Every exception here,
                                        ' timeouts included, is logged and shown.
                                        Dim sessionResult = LandingPage(efileSite, usertoken, "filings/filed", SessionToken)
                                        DesktopShell.Open(sessionResult)
                                    Catch ex As Exception
                                        Dim message As String = "Unknown Efile Error." + vbCrLf + ex.Message
                                        Using sw As StreamWriter = File.AppendText(BaseVm.EfileFolderPath & "\efile.log")
                                            sw.WriteLine(" ")
                                            sw.WriteLine("==========  Begin  ============")
                                            sw.WriteLine("Date: " & Now)
                                            sw.WriteLine(ex.Message)
                                            sw.WriteLine(ex.StackTrace)
                                            sw.WriteLine(ex.GetType())
                                            If ex.InnerException IsNot Nothing Then
                                                sw.WriteLine(ex.InnerException)
                                            End If
                                            sw.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(message, , "Efiling Error")
                                    End Try
                                Case "EfileSite"
                                    Try
                                        Vm.Wait(2000)
                                        ' Lands on the site dashboard.
                                        Dim sessionResult = LandingPage(efileSite, usertoken, "dashboard", SessionToken)
                                        DesktopShell.Open(sessionResult)
                                    Catch ex As Exception
                                        Dim message As String = "Unknown Efile Error." + vbCrLf + ex.Message
                                        Using sw As StreamWriter = File.AppendText(BaseVm.EfileFolderPath & "\efile.log")
                                            sw.WriteLine(" ")
                                            sw.WriteLine("==========  Begin  ============")
                                            sw.WriteLine("Date: " & Now)
                                            sw.WriteLine(ex.Message)
                                            sw.WriteLine(ex.StackTrace)
                                            sw.WriteLine(ex.GetType())
                                            If ex.InnerException IsNot Nothing Then
                                                sw.WriteLine(ex.InnerException)
                                            End If
                                            sw.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(message, , "Efiling Error")
                                    End Try
                                Case "EfileSettings"
                                    Try
                                        Vm.Wait(2000)
                                        ' Lands on the account user settings page.
                                        Dim sessionResult = LandingPage(efileSite, usertoken, "account/user", SessionToken)
                                        DesktopShell.Open(sessionResult)
                                    Catch ex As Exception
                                        Dim message As String = "Unknown Efile Error." + vbCrLf + ex.Message
                                        Using sw As StreamWriter = File.AppendText(BaseVm.EfileFolderPath & "\efile.log")
                                            sw.WriteLine(" ")
                                            sw.WriteLine("==========  Begin  ============")
                                            sw.WriteLine("Date: " & Now)
                                            sw.WriteLine(ex.Message)
                                            sw.WriteLine(ex.StackTrace)
                                            sw.WriteLine(ex.GetType())
                                            If ex.InnerException IsNot Nothing Then
                                                sw.WriteLine(ex.InnerException)
                                            End If
                                            sw.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(message, , "Efiling Error")
                                    End Try
                                Case "ExportPayerList"
                                    Try
                                        ' Reuses the e-file window as an export tool by retitling
                                        ' its controls and hiding the form picker. This branch
                                        ' does not assign PartnerSite or BaseUrl, and it parents
                                        ' the window to My.Forms.MdiHost instead of _host.
                                        Dim efileForm As EfileForms = New EfileForms(_currMdiHostVm, _host)
                                        efileForm.Text = "Export Payers & Recipients to E-file Site"
                                        efileForm.lbPayerList.Text = "Select to Export:"
                                        efileForm.labSelectToEfile.Text = "Select Recipients to Export"
                                        efileForm.labSelectEfiled.Text = "Recipients exported"
                                        efileForm.lbTaxFormList.Visible = False
                                        efileForm.cboForm.Visible = False
                                        efileForm.cboForm.Enabled = False
                                        ' Pixel positions place the payer picker and sort box in
                                        ' the upper rows. The two recipient lists sit side by side
                                        ' at x 12 and x 268, each 243 by 214.
                                        efileForm.lbPayer.Location = New Point(12, 103)
                                        efileForm.cboPayer.Location = New Point(260, 101)
                                        efileForm.cboPayer.Size = New System.Drawing.Size(243, 22)
                                        efileForm.cboSort.Location = New Point(12, 129)
                                        efileForm.labSelectToEfile.Location = New Point(12, 160)
                                        efileForm.labSelectEfiled.Location = New Point(268, 160)
                                        efileForm.RecipientsToEfile.Location = New Point(12, 178)
                                        efileForm.RecipientsToEfile.Size = New Size(243, 214)
                                        efileForm.RecipientsEfiled.Location = New Point(268, 178)
                                        efileForm.RecipientsEfiled.Size = New Size(243, 214)
                                        efileForm.btnEfile.Text = "Export"
                                        ' For Corp, the wording changes to companies and
                                        ' employees. The two list captions set above are replaced
                                        ' with e-file wording.
                                        If (_currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.Corp) Then
                                            efileForm.Text = "Export Companies & Employees to E-file Site"
                                            efileForm.MultiplePayer.Text = "Multiple Companies"
                                            efileForm.SinglePayer.Text = "Single Company"
                                            efileForm.lbPayer.Text = "Select Company: "
                                            efileForm.cboPayer.Text = "Select Company"
                                            efileForm.labSelectToEfile.Text = "Select Employees to E-file"
                                            efileForm.labSelectEfiled.Text = "Employees E-filed"
                                            efileForm.labRecipentOrPayers.Text = "Employees"
                                            efileForm.labRecipentsOrPayers.Text = "Employees"
                                        End If
                                        efileForm.MdiParent = My.Forms.MdiHost
                                        efileForm.Show()
                                    Catch ex As Exception
                                        Dim message As String = "Unknown Efile Error." + vbCrLf + ex.Message
                                        Using sw As StreamWriter = File.AppendText(BaseVm.EfileFolderPath & "\efile.log")
                                            sw.WriteLine(" ")
                                            sw.WriteLine("==========  Begin  ============")
                                            sw.WriteLine("Date: " & Now)
                                            sw.WriteLine(ex.Message)
                                            sw.WriteLine(ex.StackTrace)
                                            sw.WriteLine(ex.GetType())
                                            If ex.InnerException IsNot Nothing Then
                                                sw.WriteLine(ex.InnerException)
                                            End If
                                            sw.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(message, , "Efiling Error")
                                    End Try
                                Case Else
                                    Try
                                        ' Default destination: an e-file window, relabelled for
                                        ' Corp in the same way as in the export branch.
                                        Dim efileForm As EfileForms = New EfileForms(_currMdiHostVm, _host)
                                        If (_currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.Corp) Then
                                            efileForm.MultiplePayer.Text = "Multiple Companies"
                                            efileForm.SinglePayer.Text = "Single Company"
                                            efileForm.lbPayer.Text = "Select Company: "
                                            efileForm.cboPayer.Text = "Select Company"
                                            efileForm.labSelectToEfile.Text = "Select Employees to E-file"
                                            efileForm.labSelectEfiled.Text = "Employees E-filed"
                                            efileForm.labRecipentOrPayers.Text = "Employees"
                                            efileForm.labRecipentsOrPayers.Text = "Employees"
                                        End If
                                        ' Hands the window the scheme-bearing efileSite and the
                                        ' API base chosen earlier in this click, before Show is
                                        ' called.
                                        EfileForms.PartnerSite = efileSite
                                        EfileForms.BaseUrl = apiwebsite
                                        efileForm.MdiParent = _host
                                        efileForm.Show()
                                    Catch ex As TimeoutException
                                        MsgBox("Your forms are in import queue. Visit " + efileSite + " to check their status.", , "Time Out")
                                    Catch ex As Exception
                                        Dim message As String = "Unknown Efile Error." + vbCrLf + ex.Message
                                        Using sw As StreamWriter = File.AppendText(BaseVm.EfileFolderPath & "\efile.log")
                                            sw.WriteLine(" ")
                                            sw.WriteLine("==========  Begin  ============")
                                            sw.WriteLine("Date: " & Now)
                                            sw.WriteLine(ex.Message)
                                            sw.WriteLine(ex.StackTrace)
                                            sw.WriteLine(ex.GetType())
                                            If ex.InnerException IsNot Nothing Then
                                                sw.WriteLine(ex.InnerException)
                                            End If
                                            sw.WriteLine("==========  End  ==============")
                                        End Using
                                        MsgBox(message, , "Efiling Error")
                                    End Try
                            End Select
                        End If

                    End If
                ' An unrecognised account result shows nothing, and the dialog stays open.
                Case Else


            End Select

        Catch ex As Exception
            ' Exceptions caught here are shown to the user but not written to efile.log.
            MsgBox("Unknown Efile Error." + vbCrLf + ex.Message, , "E-filing Error")
        End Try

    End Sub
    ''' <summary>
    ''' Walks the inner-exception chain recursively, writing the type and message of each level and
    ''' flushing after each one. It stops at the first level whose InnerException is Nothing.
    ''' </summary>
    Private Sub GetInnerExcetionMessage(innerEx As Exception, sw As StreamWriter)
        sw.WriteLine(innerEx.GetType)
        sw.WriteLine(innerEx.Message)
        sw.Flush()
        If innerEx.InnerException IsNot Nothing Then
            GetInnerExcetionMessage(innerEx.InnerException, sw)
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbForgetPass.LinkClicked
        ' ForgotPasswordLink is set in the constructor; DesktopShell.Open opens it in the default
        ' browser.
        DesktopShell.Open(ForgotPasswordLink)
    End Sub

    ''' <summary>
    ''' Enter in the password box runs the same handler as the button. That handler does not read
    ''' its EventArgs, so passing Nothing is harmless there.
    ''' </summary>
    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            btLogIn_Click(sender, Nothing)
        End If
    End Sub

    Private Sub txtEmail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmail.KeyPress
        ' Enter in the email box only moves focus, so the login runs from the password box.
        If e.KeyChar = ControlChars.Cr Then
            txtPassword.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the default e-file window without logging in. It sets neither PartnerSite nor BaseUrl,
    ''' then closes this dialog.
    ''' </summary>
    Private Sub TestBtn_Click(sender As Object, e As EventArgs) Handles TestBtn.Click
        Dim efileForm As EfileForms = New EfileForms(_currMdiHostVm, _host)
        If (_currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.Corp) Then
            efileForm.MultiplePayer.Text = "Multiple Companies"
            efileForm.SinglePayer.Text = "Single Company"
            efileForm.lbPayer.Text = "Select Company: "
            efileForm.cboPayer.Text = "Select Company"
            efileForm.labSelectToEfile.Text = "Select Employees to E-file"
            efileForm.labSelectEfiled.Text = "Employees E-filed"
            efileForm.labRecipentOrPayers.Text = "Employees"
            efileForm.labRecipentsOrPayers.Text = "Employees"
        End If
        efileForm.MdiParent = _host
        efileForm.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the Login result in LoginMessage, which the login handler reads after each call. Any
    ''' exception from Login passes straight to the caller.
    ''' </summary>
    Private Sub LoginProcess(ByRef apisite As String, ByRef clientsite As String, ByRef usertoken As String, ByRef email As String, ByRef password As String, ByRef softwarekey As String)
        LoginMessage = Login(apisite, clientsite, usertoken, email, password, softwarekey)
    End Sub

    Private Sub chkShowPass_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPass.CheckedChanged
        ' Checking the box shows the password in plain text. Unchecking it masks the password
        ' again, as set in the constructor.
        If chkShowPass.Checked Then
            txtPassword.UseSystemPasswordChar = False
        Else
            txtPassword.UseSystemPasswordChar = True
        End If
    End Sub

    Private Sub LoginIn_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
