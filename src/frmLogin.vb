Imports System.Net
Imports System.IO
Imports System.Web
Public Class frmLogin

    ''' <summary>
    ''' Escape closes the form from any control whose KeyUp reaches the form, so the user can leave
    ''' without pressing Cancel.
    ''' </summary>
    Private Sub frmLogin_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub


    ''' <summary>
    ''' Fills the fields from the module-level host, user ID and password, and falls back to the
    ''' registry only where those are empty. Values already set earlier in the session therefore
    ''' take precedence over stored ones. The logo stays visible only when the upper-cased host name
    ''' contains the fixed domain checked below.
    ''' </summary>
    Public Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        strHostName = GetKeyValue("Software\JalviDex\CyleTec", "SMSHostName")
        If UCase(strHostName).Contains("CYLETEC.CO.IN") = False Then
            picLogo.Visible = False
        End If

        txtHostName.Text = strHostName
        ' Val of a missing or empty value gives 0, which leaves the box unchecked, while the "1"
        ' written by the CheckedChanged handlers checks it; assigning Checked here raises those
        ' handlers, which write the same value back.
        chkRememberUserID.Checked = Val(GetKeyValue("Software\JalviDex\CyleTec", "AxSendSMSRemID"))
        chkRememberPwd.Checked = Val(GetKeyValue("Software\JalviDex\CyleTec", "AxSendSMSRemPwd"))

        If strUserID = "" And chkRememberUserID.Checked = True Then
            strUserID = GetKeyValue("Software\JalviDex\CyleTec", "BSAcID")
        End If
        txtUserID.Text = strUserID

        If strPassword = "" And chkRememberPwd.Checked = True Then
            strPassword = GetKeyValue("Software\JalviDex\CyleTec", "BSAcPwd")
        End If
        txtPassword.Text = strPassword

    End Sub

    ''' <summary>
    ''' The form holds two panels, frLogin and frChangePasswrod, and swaps their visibility instead
    ''' of opening another window; the old password is prefilled from the login field.
    ''' </summary>
    Private Sub btnChangePassword_Click(sender As Object, e As EventArgs) Handles btnChangePassword.Click
        If txtUserID.Text = "" Then
            MsgBox("Please specify UserID", MsgBoxStyle.Information)
            txtUserID.Focus()
        Else
            frLogin.Visible = False
            frChangePasswrod.Visible = True
            txtOldPassword.Text = txtPassword.Text
        End If

    End Sub

    Private Sub btnCancel1_Click(sender As Object, e As EventArgs) Handles btnCancel1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the host name is required here, so an empty user ID or password still proceeds. The
    ''' host is always saved; credentials are saved only while their box is checked, and an
    ''' unchecked box leaves any earlier stored value in place.
    ''' </summary>
    Private Sub btnProceed_Click(sender As Object, e As EventArgs) Handles btnProceed.Click

        If txtHostName.Text = "" Then
            MsgBox("Please provide sms website name on which you have account", MsgBoxStyle.Exclamation)
            txtHostName.Focus()
            Exit Sub
        End If

        strHostName = txtHostName.Text
        strUserID = txtUserID.Text
        strPassword = txtPassword.Text
        SetKeyValue("Software\JalviDex\CyleTec", "SMSHostName", strHostName)
        If chkRememberUserID.Checked Then SetKeyValue("Software\JalviDex\CyleTec", "BSAcID", strUserID)
        If chkRememberPwd.Checked Then SetKeyValue("Software\JalviDex\CyleTec", "BSAcPwd", strPassword)

        ' The login form is hidden, not closed, and a single send window held in frmWAMsgInstance
        ' is created on first use and reused afterwards.
        Me.Hide()
        If (frmWAMsgInstance Is Nothing) Then
            frmWAMsgInstance = New frmSendWA
        End If

        frmWAMsgInstance.Show()
        frmWAMsgInstance.BringToFront()

    End Sub

    Private Sub chkRememberUserID_CheckedChanged(sender As Object, e As EventArgs) Handles chkRememberUserID.CheckedChanged
        ' Convert.ToByte maps True to 1 and False to 0, so the registry holds "1" or "0", which
        ' the Val call in Load reads back.
        SetKeyValue("Software\JalviDex\CyleTec", "AxSendSMSRemID", CStr(Convert.ToByte(chkRememberUserID.Checked)))
    End Sub

    Private Sub chkRememberPwd_CheckedChanged(sender As Object, e As EventArgs) Handles chkRememberPwd.CheckedChanged
        SetKeyValue("Software\JalviDex\CyleTec", "AxSendSMSRemPwd", CStr(Convert.ToByte(chkRememberPwd.Checked)))
    End Sub

    ''' <summary>
    ''' The reply body is compared to exact strings. Only a wrong old password keeps the change
    ''' panel open; success or any other reply returns to the login panel. Success clears the login
    ''' password so the new one must be typed.
    ''' </summary>
    Private Sub btnSubmitPwdChange_Click(sender As Object, e As EventArgs) Handles btnSubmitPwdChange.Click
        On Error GoTo L1

        If txtNewPassword1.Text <> txtNewPassword2.Text Then
            MsgBox("New Password and Confirm New Password must match", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim strRootURL As String = IIf(New Uri("http://" & strHostName).IsLoopback, "http://", "https://")
        ' Each value is URL-encoded, so a password "a&b" is sent as "a%26b" and cannot split into
        ' an extra parameter.
        Dim strURL As String = strRootURL & strHostName & "/Client/ChangePassword.aspx" & "?ID=" & HttpUtility.UrlEncode(txtUserID.Text) & "&OldPwd=" & HttpUtility.UrlEncode(txtOldPassword.Text) & "&NewPwd=" & HttpUtility.UrlEncode(txtNewPassword1.Text)

        Dim response As WebResponse = System.Net.WebRequest.Create(New System.Uri(strURL)).GetResponse
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(response.GetResponseStream)
        Dim sHPage As String = sr.ReadToEnd
        response.Close()

        If sHPage = "Existing Password is incorrect. Please retry" Then
            MsgBox(sHPage, MsgBoxStyle.Information)
            txtOldPassword.Focus()
            GoTo L0
        ElseIf sHPage = "Password Change Successful." Then
            MsgBox(sHPage, MsgBoxStyle.Information)
            txtPassword.Text = ""
        Else
            MsgBox("Request Failed", MsgBoxStyle.Information)
        End If

        frChangePasswrod.Visible = False
        frLogin.Visible = True


L0:
        Me.Cursor = Cursors.Default
        Exit Sub

L1:
        ' Any failure in building the URI, the request or the read lands here; Resume L0 restores
        ' the default cursor and leaves the panels as they were.
        Call ReportError()
        Call LogError("frmLogin - btnSubmitPwdChange_Click")
        Resume L0

    End Sub

    Private Sub btnCheckBalance_Click(sender As Object, e As EventArgs) Handles btnCheckBalance.Click
        On Error GoTo L1

        Dim strURL As String
        If txtUserID.Text = "" Then
            MsgBox("Please provide UserID and Password", MsgBoxStyle.Exclamation)
            txtUserID.Focus()
            Exit Sub
        End If
        If txtPassword.Text = "" Then
            MsgBox("Please provide UserID and Password", MsgBoxStyle.Exclamation)
            txtPassword.Focus()
            Exit Sub
        End If

        strHostName = txtHostName.Text
        SetKeyValue("Software\JalviDex\CyleTec", "SMSHostName", strHostName)
        Me.Cursor = Cursors.WaitCursor

        ' Same scheme choice as the password change, but strHostName was just refreshed from the
        ' text box.
        Dim strRootURL As String = IIf(New Uri("http://" & strHostName).IsLoopback, "http://", "https://")
        strURL = strRootURL & strHostName & "/sms.aspx?ID=" & HttpUtility.UrlEncode(txtUserID.Text) & "&Pwd=" & HttpUtility.UrlEncode(txtPassword.Text)
        Dim response As WebResponse = System.Net.WebRequest.Create(New System.Uri(strURL)).GetResponse
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(response.GetResponseStream)
        Dim sHPage As String = sr.ReadToEnd
        response.Close()
        ' A numeric body such as "250" is taken as the balance; any other text is shown as the
        ' server's message and focus returns to the password.
        If Not IsNumeric(sHPage) Then
            MsgBox(sHPage, MsgBoxStyle.Information)
            txtPassword.Focus()
        Else
            MsgBox("Your SMS Balance is : " & sHPage, MsgBoxStyle.Information)
        End If

L0:
        Me.Cursor = Cursors.Default
        Exit Sub

L1:
        Call ReportError()
        ' Splitting at "&Pwd=" and keeping element 0 logs the URL up to the user ID, leaving the
        ' password out of the log.
        Call LogError("frmLogin - btnCheckBalance_Click. URL :" & Split(strURL, "&Pwd=")(0))
        Resume L0

    End Sub

    ''' <summary>
    ''' Selecting all on focus lets the next keystrokes replace the whole value.
    ''' </summary>
    Private Sub txtNewPassword1_GotFocus(sender As Object, e As EventArgs) Handles txtNewPassword1.GotFocus
        txtNewPassword1.SelectAll()
    End Sub

    Private Sub txtNewPassword2_GotFocus(sender As Object, e As EventArgs) Handles txtNewPassword2.GotFocus
        txtNewPassword2.SelectAll()
    End Sub

    Private Sub txtOldPassword_GotFocus(sender As Object, e As EventArgs) Handles txtOldPassword.GotFocus
        txtOldPassword.SelectAll()
    End Sub

    Private Sub txtPassword_GotFocus(sender As Object, e As EventArgs) Handles txtPassword.GotFocus
        txtPassword.SelectAll()
    End Sub

    Private Sub txtUserID_GotFocus(sender As Object, e As EventArgs) Handles txtUserID.GotFocus
        txtUserID.SelectAll()
    End Sub

    Private Sub btnPurchaseOnline_Click(sender As Object, e As EventArgs) Handles btnPurchaseOnline.Click
        ' Always opens the host over plain http in the default browser, without the loopback check
        ' used for requests.
        System.Diagnostics.Process.Start("http://" & strHostName)
    End Sub

    Private Sub picLogo_Click(sender As Object, e As EventArgs) Handles picLogo.Click
        System.Diagnostics.Process.Start("http://" & strHostName)
    End Sub

    Private Sub btnCancel2_Click(sender As Object, e As EventArgs) Handles btnCancel2.Click
        frChangePasswrod.Visible = False
        frLogin.Visible = True
    End Sub
    ''' <summary>
    ''' Clearing frmLoginInstance when the form's controls are disposed lets the next use create a
    ''' fresh login form.
    ''' </summary>
    Private Sub btnProceed_Disposed(sender As Object, e As EventArgs) Handles btnProceed.Disposed
        frmLoginInstance = Nothing
    End Sub

    ''' <summary>
    ''' Uses the module-level credentials, not the text boxes, so it reflects what Proceed last
    ''' stored. The result is set to False first; only a body of exactly "1" makes it True, and any
    ''' error resumes to the exit with False still set.
    ''' </summary>
    Function IsDynamicSenderID() As Boolean
        On Error GoTo L1
        IsDynamicSenderID = False

        Dim strURL As String
        Dim strRootURL As String = IIf(New Uri("http://" & strHostName).IsLoopback, "http://", "https://")
        strURL = strRootURL & strHostName & "/sms.aspx" & "?ID=" & HttpUtility.UrlEncode(strUserID) & "&Pwd=" & HttpUtility.UrlEncode(strPassword) & "&IsDynamicSenderID=CHECK"
        Dim response As WebResponse = System.Net.WebRequest.Create(New System.Uri(strURL)).GetResponse
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(response.GetResponseStream)
        Dim sHPage As String = sr.ReadToEnd
        response.Close()
        If sHPage = "1" Then
            IsDynamicSenderID = True
        End If

L0:
        Exit Function
L1:
        Call ReportError()
        Call LogError("frmLogin - IsDynamicSenderID")
        Resume L0
    End Function


End Class
