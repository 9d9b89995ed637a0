Imports System.IO

''' <summary>
''' The login window as the ribbon's SMS button opens it, against the SMS website stand-in.
''' </summary>
Public Class LoginTests
    ''' <summary>
    ''' The registry subkey where the login form keeps its host, account and remember flags. Session
    ''' deletes the tree above it before each test, so each test starts with none of these values
    ''' stored.
    ''' </summary>
    Private Const Key As String = "Software\JalviDex\CyleTec"

    ''' <summary>The SMS website stand-in on a free port, and the host name a user types for it.</summary>
    Private Shared Function StartSite(ByRef strHost As String) As SmsSite.SmsSiteServer
        ' FreePort binds a loopback listener to port 0, reads the port the system assigned, then
        ' releases it, so the site gets a port that was unused a moment earlier.
        Dim port As Integer = Session.FreePort()
        ' Returned through ByRef as the exact text a user types into the host box, for example
        ' "localhost:51234", so tests can type it or store it.
        strHost = "localhost:" & port
        ' The balance and sender-ID assertions below depend on what accounts.csv in the test
        ' output folder holds for the demo and shop accounts.
        Dim site As New SmsSite.SmsSiteServer(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.csv"))
        site.Start()
        Return site
    End Function

    Private Shared Function Login(s As Session) As frmLogin
        ' Clicking the ribbon button is what creates and shows the form, so frmLoginInstance is
        ' read only after the click and is the instance that click produced.
        s.Host.Ribbon.btnSMS.PerformClick()
        Return frmLoginInstance
    End Function

    <Fact>
    Public Sub LoginShowsTheStoredHostAndOnlyTheRememberedAccount()
        Using s As New Session()
            RegAccess.SetKeyValue(Key, "SMSHostName", "localhost:8090")
            RegAccess.SetKeyValue(Key, "BSAcID", "demo")
            RegAccess.SetKeyValue(Key, "BSAcPwd", "demo123")
            RegAccess.SetKeyValue(Key, "AxSendSMSRemID", "1")
            ' The password is stored, but its remember flag is "0", so the form must leave the
            ' password box empty while the user ID, flagged "1", is shown.
            RegAccess.SetKeyValue(Key, "AxSendSMSRemPwd", "0")
            Dim form As frmLogin = Login(s)
            Assert.Equal({"localhost:8090", "demo", ""}, {form.txtHostName.Text, form.txtUserID.Text, form.txtPassword.Text})
            Assert.True(form.chkRememberUserID.Checked)
            Assert.False(form.chkRememberPwd.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub RememberBoxesStoreTheirFlagsAtOnce()
        Using s As New Session()
            Dim form As frmLogin = Login(s)
            ' Each flag is read straight after its box changes, with no save or close in between,
            ' so the checkbox change itself must write "1" or "0".
            form.chkRememberPwd.Checked = True
            Assert.Equal("1", RegAccess.GetKeyValue(Key, "AxSendSMSRemPwd"))
            form.chkRememberPwd.Checked = False
            Assert.Equal("0", RegAccess.GetKeyValue(Key, "AxSendSMSRemPwd"))
            form.chkRememberUserID.Checked = True
            Assert.Equal("1", RegAccess.GetKeyValue(Key, "AxSendSMSRemID"))
        End Using
    End Sub

    <Fact>
    Public Sub CheckBalanceShowsTheBalanceOrTheSitesAnswerAndRefusesEmptyFields()
        Dim strHost As String = Nothing
        Using site = StartSite(strHost), s As New Session()
            Dim form As frmLogin = Login(s)
            ' The host is a free port with nothing listening and the user ID is still empty, so
            ' the form has to refuse on the empty field before it tries any connection.
            form.txtHostName.Text = "localhost:" & Session.FreePort()
            form.txtPassword.Text = "demo123"
            ' Each message box a click raises needs one queued answer. Without one, the watcher
            ' cancels it and records "Unexpected window", which breaks the comparison with s.Seen.
            s.Expect(s.Reply(DialogResult.OK))
            form.btnCheckBalance.PerformClick()

            form.txtHostName.Text = strHost
            form.txtUserID.Text = "demo"
            s.Expect(s.Reply(DialogResult.OK))
            form.btnCheckBalance.PerformClick()
            form.txtPassword.Text = "wrong"
            s.Expect(s.Reply(DialogResult.OK))
            ' With the real host, demo/demo123 gives the balance. The wrong password then shows
            ' the site's own refusal text rather than a balance.
            form.btnCheckBalance.PerformClick()
            Assert.Equal({"Please provide UserID and Password", "Your SMS Balance is : 250", "Invalid User ID or Password"}, s.Seen)
            ' The host used by the last check is written back to the registry.
            Assert.Equal(strHost, RegAccess.GetKeyValue(Key, "SMSHostName"))
        End Using
    End Sub

    <Fact>
    Public Sub ChangePasswordRefusesMismatchesAndChangesItOnTheSite()
        Dim strHost As String = Nothing
        Using site = StartSite(strHost), s As New Session()
            ' Stored before the form opens, so the form starts with this host already in its host
            ' box.
            RegAccess.SetKeyValue(Key, "SMSHostName", strHost)
            Dim form As frmLogin = Login(s)
            form.txtUserID.Text = "demo"
            form.txtPassword.Text = "demo123"
            ' Switching to the change panel hides the login panel and copies the current password
            ' into the old-password box.
            form.btnChangePassword.PerformClick()
            Assert.True(form.frChangePasswrod.Visible)
            Assert.False(form.frLogin.Visible)
            Assert.Equal("demo123", form.txtOldPassword.Text)
            form.txtNewPassword1.Text = "sunrise"
            form.txtNewPassword2.Text = "sunset"
            ' There are two submits, so two answers are queued: the first for the mismatch
            ' message, the second for the success message.
            s.Expect(s.Reply(DialogResult.OK), s.Reply(DialogResult.OK))
            form.btnSubmitPwdChange.PerformClick()
            form.txtNewPassword2.Text = "sunrise"
            form.btnSubmitPwdChange.PerformClick()
            Assert.True(form.frLogin.Visible)

            form.btnChangePassword.PerformClick()
            ' The site now holds "sunrise", so the old password "demo123" is refused by the site
            ' itself.
            form.txtOldPassword.Text = "demo123"
            s.Expect(s.Reply(DialogResult.OK))
            form.btnSubmitPwdChange.PerformClick()
            ' After leaving the change panel, a balance check with "sunrise" succeeds only if the
            ' site really stored the new password.
            form.btnCancel2.PerformClick()
            form.txtPassword.Text = "sunrise"
            s.Expect(s.Reply(DialogResult.OK))
            form.btnCheckBalance.PerformClick()
            Assert.Equal({"New Password and Confirm New Password must match", "Password Change Successful.",
                          "Existing Password is incorrect. Please retry", "Your SMS Balance is : 250"}, s.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub ProceedRefusesAnEmptyHostThenStoresTheAccountAndOpensTheSendForm()
        Using s As New Session()
            Dim form As frmLogin = Login(s)
            s.Expect(s.Reply(DialogResult.OK))
            form.btnProceed.PerformClick()
            ' With an empty host, Proceed refuses and the login form stays open.
            Assert.Equal({"Please provide sms website name on which you have account"}, s.Seen)
            Assert.True(form.Visible)

            form.txtHostName.Text = "localhost:8090"
            form.txtUserID.Text = "demo"
            form.txtPassword.Text = "demo123"
            ' Only the user ID is remembered, so after Proceed the host and ID are stored while
            ' BSAcPwd is stored empty.
            form.chkRememberUserID.Checked = True
            form.btnProceed.PerformClick()
            Assert.False(form.Visible)
            Assert.True(frmWAMsgInstance.Visible)
            Assert.Equal({"localhost:8090", "demo", ""}, {"SMSHostName", "BSAcID", "BSAcPwd"}.Select(Function(n) RegAccess.GetKeyValue(Key, n)))
        End Using
    End Sub

    <Fact>
    Public Sub IsDynamicSenderIDAsksTheSiteForTheAccountThatProceeded()
        Dim strHost As String = Nothing
        Using site = StartSite(strHost), s As New Session()
            ' Each call opens a fresh login form through the ribbon, proceeds with the given
            ' account, and then asks the form whether that account has a dynamic sender ID on the
            ' site.
            Dim proceedAs = Function(strUser As String, strPwd As String)
                                Dim form As frmLogin = Login(s)
                                form.txtHostName.Text = strHost
                                form.txtUserID.Text = strUser
                                form.txtPassword.Text = strPwd
                                form.btnProceed.PerformClick()
                                Return form.IsDynamicSenderID()
                            End Function
            Assert.True(proceedAs("demo", "demo123"))
            Assert.False(proceedAs("shop", "shop123"))
            ' Neither Proceed nor the sender-ID query may raise a message box.
            Assert.Empty(s.Seen)
        End Using
    End Sub
End Class
