' Runs a messaging send form inside an Excel add-in. The user writes a message that may hold
' column references such as _#C#_, chooses where the phone numbers come from, and submits. For
' worksheet numbers, btnSubmit_Click fixes the row range, ParseMsgText collects the references,
' and a background thread walks the rows, filling in each message through ConstructMsgText and
' sending it through SubmitWAMsg. Typed or picked numbers go to a second thread that sends the
' plain text. The worker threads and the form share the fields for the row range, counters, parsed
' references and the blnWorking stop flag, and they write to controls through
' SetControlPropertyValue. Templates are kept in an Access database reached over OleDb, and form
' settings are read from the registry on load and saved by btnCancel_Click.
Imports System.IO
Imports System.Threading
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Web

Public Class frmSendWA
    ''' <summary>
    ''' A bulk run whose count of rows or comma-separated entries is above this value asks for
    ''' confirmation before its thread starts; with 5, six numbers prompt and five do not.
    ''' </summary>
    Const WARNING_IF_NOS_MORE_THAN = 5
    'EXCEL RELATED DECLARATIONS
    Dim SmsActiveSheet As Excel.Worksheet
    ''' <summary>
    ''' Each full reference token, markers included (for example "_#B#_"), stored at indexes 1 to
    ''' intColRefInMsgTextCount; index 0 is never filled.
    ''' </summary>
    Dim ColsRefsInMsgText() As String
    ''' <summary>
    ''' Set by ParseMsgText and read by ConstructMsgText and btnSubmit_Click, so the text must be
    ''' parsed again whenever it changes before a run.
    ''' </summary>
    Dim intColRefInMsgTextCount As Integer = 0
    'DATABASE RELATED DECLARATIONS
    Dim cnTemplateDB As New OleDbConnection
    'SQL STATEMENT FOR DATA ENTRY
    Dim strSql As String
    ''' <summary>
    ''' Worksheet column numbers of the first and last UsedRange columns, set in Load; both stay 0
    ''' until then, which PopulateRowHeadersList checks for.
    ''' </summary>
    Dim intStartCol, intEndCol As Integer
    'NUMBERS COLUMN START & END ROW NO. DECLARATIONS
    Dim intNosColStartRow, intNosColEndRow As Integer
    'NUMBERS COLUMN NO. 
    Dim intMobileNoColNo As Integer
    ''' <summary>
    ''' Comma-separated numbers from the contacts dialog or the text box, split by
    ''' DoWAMsgToUserSelectedMobileNos on its thread.
    ''' </summary>
    Dim strUserSelectedMobileNos As String

    'THREADING RELATED DECLARATIONS
    Dim bsThread As Thread
    ''' <summary>
    ''' Set True by btnSubmit_Click and False by btnStop_Click; the worker loops test it once per
    ''' entry and leave the loop when it is False.
    ''' </summary>
    Dim blnWorking As Boolean

    'VARIABLES FOR MAINTAINING LIST OF BULK SMS ENTRIES
    Dim strSMSText As String
    ''' <summary>
    ''' Count of successful sends; the progress bar value and the final status message both use it.
    ''' </summary>
    Dim intSubmitNosCount As Integer
    ''' <summary>
    ''' Count of non-blank numbers seen; it also serves as the serial column in the preview grid.
    ''' </summary>
    Dim intValidNosCount As Integer
    ''' <summary>
    ''' Raised by ConstructMsgText when a reference names no usable column; cleared at the start of
    ''' each Excel run and each preview.
    ''' </summary>
    Dim blnWrongColRefDetected As Boolean = False
    ''' <summary>
    ''' Set once the user agrees to go on after a bad reference, so the prompt appears at most once
    ''' per run.
    ''' </summary>
    Dim blnIgnoreWrongColRef As Boolean = False
    ''' <summary>
    ''' Column letters copied from the combo when Submit starts, used by the worker to build cell
    ''' addresses such as "D7" for colouring.
    ''' </summary>
    Dim strMobileColNo As String
    ''' <summary>
    ''' Read by btnSubmit_Click right after it calls btnConnect_Click, which sets it from the
    ''' connection check or the QR dialog result.
    ''' </summary>
    Dim BlnIsWAConnected As Boolean = False
    Private Sub frmSendWA_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' The shared instance variable is cleared so that nothing keeps a reference to the
        ' disposed form.
        frmWAMsgInstance = Nothing
    End Sub
    Private Sub frmSendWA_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Escape only hides the form; unlike btnCancel_Click it does not write the settings to the
        ' registry.
        If e.KeyCode = Keys.Escape Then
            Me.Visible = False
        End If
    End Sub
    Private Sub SetControlPropertyValue(ByVal oControl As Control, ByVal propName As String, ByVal propValue As Object)
        ' Worker threads call this to touch controls; Invoke runs the same method on the UI thread
        ' and blocks the caller until it returns.
        If oControl.InvokeRequired Then
            oControl.Invoke(New SetControlValueCallback(AddressOf SetControlPropertyValue), oControl, propName, propValue)
        Else
            ' The property name is matched without regard to case, so "enabled" sets Enabled; a
            ' name that matches no property changes nothing.
            For Each propInfo As PropertyInfo In oControl.GetType.GetProperties()
                If propInfo.Name.ToUpper = propName.ToUpper Then
                    propInfo.SetValue(oControl, propValue, Nothing)
                End If
            Next
        End If
    End Sub

    Private Sub frmSendWA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any error is reported and logged, then Resume Next goes on with the next statement, so
        ' one failed step does not stop the rest of the load.
        On Error GoTo L0
        Dim intLoopCtr As Integer
        lblProcessStatus.Text = ""

        ' The sheet that is active when the form first loads is kept for every later preview and
        ' submit done by this form instance.
        SmsActiveSheet = Globals.ThisAddIn.Application.ActiveWorkbook.ActiveSheet

        Dim wapAPIBaseUrl As String = RegAccess.GetKeyValue("Software\Contoso Traders\BusinessSMS", "WAProAPIBaseUrl")
        ' The stored base URL is used only if it is non-empty and starts with "http" in any case,
        ' so both http and https addresses qualify.
        If Not IsNothing(wapAPIBaseUrl) AndAlso wapAPIBaseUrl <> "" AndAlso wapAPIBaseUrl.ToLower.StartsWith("http") Then
            WAProAPI.APIMethods.BaseURL = wapAPIBaseUrl
        End If

        ' Registry values are strings; Val turns them into numbers and any non-zero result checks
        ' the box, matching the 0/1 bytes that btnCancel_Click writes.
        chkColHeaders.Checked = Val(RegAccess.GetKeyValue("Software\Contoso Traders\BusinessSMS", "WASendSMSDataHasColHdr"))
        optSubmitToSelection.Checked = Val(RegAccess.GetKeyValue("Software\Contoso Traders\BusinessSMS", "WASubmitToSelection"))
        chkAppendSignature.Checked = Val(RegAccess.GetKeyValue("Software\Contoso Traders\BusinessSMS", "WASendSMSAddSignature"))
        txtMsgText.Text = RegAccess.GetKeyValue("Software\Contoso Traders\BusinessSMS", "WAMsgText")
        txtSignature.Text = RegAccess.GetKeyValue("Software\Contoso Traders\BusinessSMS", "WASendSMSSignature")

        'Check if already connected
        Dim waConnectionResp = WAProAPI.APIMethods.GetConnectionState()
        ' This only reflects the current state; no QR dialog is shown during load, unlike
        ' btnConnect_Click.
        If waConnectionResp.connected Then
            BlnIsWAConnected = True
            btnConnect.Image = My.Resources.Connected
            btnConnect.Text = "C&onnected to Messaging API"
        Else
            BlnIsWAConnected = False
            btnConnect.Image = My.Resources.ConnectToServer32
            btnConnect.Text = "C&onnect to Messaging API"
            lblErrorMsg.Text = "Connect to WAPro-API Cancelled or could not connect..."
        End If

        ' Example: a UsedRange that starts at column C and has 4 columns gives intStartCol 3 and
        ' intEndCol 6 (3 + 4 - 1).
        intStartCol = SmsActiveSheet.UsedRange.Column
        intEndCol = SmsActiveSheet.UsedRange.Column + SmsActiveSheet.UsedRange.Columns.Count - 1

        'POPULATE COLUMN HEADERES LIST
        PopulateRowHeadersList()

        ' Jet is tried first; CheckAccessDriver switches to the ACE provider when the open error
        ' names the Jet provider.
        cnTemplateDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                          "Data Source=" & strAppDataPath & "SMSTemplate.mdb;" & _
                                          "Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"

        CheckAccessDriver()
        ' The ALTER TABLE below raises an error when DltTemplateId already exists; Resume Next
        ' ignores it, so the column is added only to databases that lack it.
        On Error Resume Next

        If cnTemplateDB.State = ConnectionState.Closed Then
            cnTemplateDB.Open()
        End If
        Dim strAlterQuery As String = "ALTER TABLE Template ADD COLUMN DltTemplateId varchar(255) null"
        Dim cmdAlterTable As New OleDbCommand(strAlterQuery, cnTemplateDB)
        cmdAlterTable.ExecuteNonQuery()

        ' Error handling goes back to the report-and-continue handler for the rest of the load.
        On Error GoTo L0

        Call LoadTemplateList()

        ' The combo is filled with column letters for the same UsedRange columns as the list, for
        ' example C, D, E and F.
        For intLoopCtr = intStartCol To intEndCol
            cboMobileColNo.Items.Add(XlColNumToStr(intLoopCtr))
        Next intLoopCtr
        'retrieve Stored Mobile No. col
        cboMobileColNo.Text = RegAccess.GetKeyValue("Software\Contoso Traders\BusinessSMS", "WASendSMSNosCol")

        ' On success the form leaves through Exit Sub so that it does not fall into the handler
        ' below.
        txtMsgText.Focus()
        Exit Sub
L0:
        ReportError()
        LogError("frmSendWA - frmSendWA_Load")
        Resume Next
    End Sub

    Private Sub chkColHeaders_CheckedChanged(sender As Object, e As EventArgs) Handles chkColHeaders.CheckedChanged
        PopulateRowHeadersList()
    End Sub

    ''' <summary>
    ''' The first row of the UsedRange is treated as the header row, the same row btnSubmit_Click
    ''' skips when headers are checked.
    ''' </summary>
    Protected Sub PopulateRowHeadersList()
        Dim strListItemText As String
        Dim intLoopVar As Integer
        Dim firstRow As Integer = SmsActiveSheet.UsedRange.Row

        ' Setting chkColHeaders during Load can call this through CheckedChanged before the column
        ' bounds exist; the zero check leaves the list unchanged then.
        If intStartCol = 0 Or intEndCol = 0 Then
            Exit Sub
        End If
        lstColList.Items.Clear()
        If chkColHeaders.Checked = True Then
            For intLoopVar = intStartCol To intEndCol
                'fix column nos for 'Excel do not start with col 1
                strListItemText = XlColNumToStr(intLoopVar)
                If SmsActiveSheet.Cells(firstRow, intLoopVar).Text.ToString().Trim() <> "" Then
                    ' Items read like "C - Name"; the double-click handler keeps only the part
                    ' before the first "-", so headers that contain dashes still give "C".
                    strListItemText = strListItemText + (" - " + SmsActiveSheet.Cells(firstRow, intLoopVar).Text)
                End If
                lstColList.Items.Add(strListItemText)
            Next intLoopVar

        Else
            For intLoopVar = intStartCol To intEndCol
                lstColList.Items.Add(XlColNumToStr(intLoopVar))
            Next intLoopVar
        End If

    End Sub

    Private Sub CheckAccessDriver()
        Try
            ' An open that succeeds leaves the connection open for the ALTER TABLE and template
            ' loading that follow in Load.
            If cnTemplateDB.State = ConnectionState.Closed Then
                cnTemplateDB.Open()
            End If
        Catch ex As Exception
            ' The fallback is tried only when the error text names the Jet provider; any other
            ' open failure is left for the callers' own opens to raise.
            If ex.Message.Contains("Microsoft.Jet.OLEDB.4.0") Then
                Try
                    cnTemplateDB.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;" &
                                          "Data Source=" & strAppDataPath & "SMSTemplate.mdb;" &
                                          "Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;"
                    If cnTemplateDB.State = ConnectionState.Closed Then
                        cnTemplateDB.Open()
                    End If
                Catch ex2 As Exception
                    ' When ACE is also missing, the user is told how to get the engine and the
                    ' page is opened in the default browser; the form keeps loading without a
                    ' database.
                    If ex2.Message.Contains("Microsoft.ACE.OLEDB.12.0") Then
                        Dim strDriverUrl = "https://www.microsoft.com/en-us/download/details.aspx?id=13255"
                        MsgBox(ex2.Message & vbCrLf & vbCrLf & "Click OK to download it from link below " & vbCrLf & strDriverUrl & vbCrLf & vbCrLf & "After Clicking Downlod button, at second page," & vbCrLf & vbCrLf & "Select file 'AccessDatabaseEngine.exe' if your system is 32 bit" & vbCrLf & "OR" & vbCrLf & "Select file 'AccessDatabaseEngine_X64.exe' if your system is 64 bit", MsgBoxStyle.Exclamation, "SMS Excel Plugin - Error")
                        System.Diagnostics.Process.Start(New ProcessStartInfo(strDriverUrl))
                    End If
                End Try
            End If
        End Try

    End Sub

    Private Sub LoadTemplateList()
        On Error GoTo L1
        Dim myReader As OleDbDataReader
        Dim cmdG As OleDbCommand

        ' The template handlers close the connection when they finish, so it is reopened here when
        ' needed.
        If cnTemplateDB.State = ConnectionState.Closed Then
            cnTemplateDB.Open()
        End If

        ' DISTINCT keeps duplicate template names to one combo entry, even though save and delete
        ' act on every row with that name.
        strSql = "SELECT DISTINCT TemplateName FROM Template "
        cmdG = New OleDbCommand(strSql, cnTemplateDB)
        myReader = cmdG.ExecuteReader()
        cboTemplate.Items.Clear()
        Do While myReader.Read()
            cboTemplate.Items.Add(myReader.Item("TemplateName"))
        Loop
        myReader.Close()
L0:
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - LoadTemplateList")
        ' Resume L0 leaves through the Exit Sub, skipping the rest of the read after an error.
        Resume L0
    End Sub
    Function XlColNumToStr(Col_No As Integer) As String
        ' Columns outside 1 to 256 give an empty string, so only one or two letters are ever
        ' produced.
        If Col_No < 1 Or Col_No > 256 Then
            XlColNumToStr = ""
        ElseIf Col_No < 27 Then
            XlColNumToStr = Chr(Col_No + 64)
        Else
            ' Example: 28 gives Int(27 / 26) = 1, so "A" (1 + 64), and (27 Mod 26) + 1 = 2, so
            ' "B", giving "AB"; 52 gives "AZ".
            XlColNumToStr = Chr(Int((Col_No - 1) / 26) + 64) & Chr(((Col_No - 1) Mod 26) + 1 + 64)
        End If
    End Function
    Function XlColStrToNum(strColName As String) As Integer
        ' The markers are stripped so that ConstructMsgText can pass a whole token; "_#AB#_"
        ' becomes "AB".
        strColName = strColName.Replace("_#", "").Replace("#_", "")
        If strColName.Length = 1 Then
            ' Character code minus 64 maps "A" to 1 and "Z" to 26.
            XlColStrToNum = Asc(strColName) - 64
        ElseIf strColName.Length = 2 Then
            ' Example: "AB" gives (1 * 26) + 2 = 28; strings of any other length leave the
            ' function's default result of 0.
            XlColStrToNum = ((Asc(strColName.Substring(0, 1)) - 64) * 26) + (Asc(strColName.Substring(1, 1)) - 64)
        End If
    End Function

    Private Sub lstColList_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstColList.MouseDoubleClick
        If lstColList.SelectedItem Is Nothing Then Exit Sub
        ' The token replaces any selected text at the caret; an item "C - Name" inserts "_#C#_".
        txtMsgText.SelectedText = "_#" & lstColList.SelectedItem.ToString.Split("-")(0).Trim & "#_"
        txtMsgText.Focus()
    End Sub

    Protected Sub ParseMsgText()
        On Error GoTo L1
        ' The count is reset before every scan; array entries above the new count are left in
        ' place but never read.
        intColRefInMsgTextCount = 0
        Dim intStartPos As Integer
        Dim intEndPos As Integer
        Dim i As Integer
        ' The loop variable is reassigned to intEndPos + 1 below, so after Next adds one the
        ' search resumes just past the closing "#_".
        For i = 0 To txtMsgText.Text.Length - 1
            intStartPos = txtMsgText.Text.IndexOf("_#", i)
            If intStartPos < 0 Then
                Exit Sub
            Else
                intColRefInMsgTextCount += 1
                ReDim Preserve ColsRefsInMsgText(intColRefInMsgTextCount)
                ' Example: in "Hi _#B#_!", "_#" is at 3 and the "#_" search from 3 finds 6, so
                ' Substring(3, 6 - 3 + 2) gives "_#B#_".
                intEndPos = txtMsgText.Text.IndexOf("#_", intStartPos)
                If intEndPos > 0 Then
                    ColsRefsInMsgText(intColRefInMsgTextCount) = txtMsgText.Text.Substring(intStartPos, intEndPos - intStartPos + 2)
                Else
                    ' A reference with no closing "#_" is not counted, and scanning stops there.
                    intColRefInMsgTextCount -= 1
                    Exit Sub
                End If
                i = intEndPos + 1
            End If
        Next

L0:
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - ParseMsgText")
        Resume L0
    End Sub
    Protected Function ConstructMsgText(intRow As Integer) As String
        On Error GoTo L1
        Dim strText As String = txtMsgText.Text
        ' A reference written twice is stored twice; the first Replace already swaps every copy,
        ' so the second finds nothing to replace.
        For intLoopVar As Integer = 1 To intColRefInMsgTextCount
            Dim intColumn As Integer = XlColStrToNum(ColsRefsInMsgText(intLoopVar))
            ' The cell's displayed Text is used, so formatting such as dates or leading zeros
            ' appears as shown in Excel; for row 5 and "_#B#_" the value comes from cell B5.
            strText = strText.Replace(ColsRefsInMsgText(intLoopVar), CStr(SmsActiveSheet.Cells(intRow, intColumn).Text))
        Next
        ConstructMsgText = strText
L0:
        Exit Function
L1:
        ' Error 91 (no cell) or Excel's 1004 (no such column) marks the reference as wrong and goes
        ' on with the next one. The flag stays set for later rows of the run; only
        ' blnIgnoreWrongColRef stops repeat prompts.
        If Err.Number = 91 Or Err.Number = 1004 Then
            blnWrongColRefDetected = True
            Resume Next
        End If
        ReportError()
        LogError("frmSendWA - ConstructMsgText")
        Resume L0
    End Function
    Private Sub txtMsgText_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMsgText.KeyDown
        On Error Resume Next
        Dim intCursorPos As Integer
        If e.KeyCode = Keys.Back Then
            ' With fewer than four characters before the caret the Substring below could not look
            ' two characters back, so the check is skipped.
            If txtMsgText.SelectionStart < 4 Then
                Exit Sub
            End If
            ' When the caret sits right after a closing "#_", the four characters before it are
            ' cut out and the caret is moved back by four.
            If txtMsgText.Text.Substring(txtMsgText.SelectionStart - 2, 2) = "#_" Then
                intCursorPos = txtMsgText.SelectionStart - 4
                txtMsgText.Text = txtMsgText.Text.Substring(0, txtMsgText.SelectionStart - 4) & txtMsgText.Text.Substring(txtMsgText.SelectionStart)
                txtMsgText.SelectionStart = intCursorPos
            End If
        End If
    End Sub

    Private Sub txtMsgText_TextChanged(sender As Object, e As EventArgs) Handles txtMsgText.TextChanged
        On Error GoTo L1
        Dim intMsgLen = txtMsgText.Text.Length
        ' The length sum is computed only while the signature option is on.
        If Not chkAppendSignature.Checked Then
            Exit Sub
        End If
        intMsgLen = intMsgLen + txtSignature.Text.Length
L0:
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - txtMsgText_TextChanged")
        Resume L0
    End Sub

    Private Sub chkAppendSignature_CheckedChanged(sender As Object, e As EventArgs) Handles chkAppendSignature.CheckedChanged
        If chkAppendSignature.Checked Then
            txtSignature.Enabled = True
        Else
            txtSignature.Enabled = False
        End If
        ' Enabling or disabling the signature reruns the text-change logic so that it sees the new
        ' state.
        txtMsgText_TextChanged(sender, New System.EventArgs())
    End Sub

    Private Sub txtSignature_TextChanged(sender As Object, e As EventArgs) Handles txtSignature.TextChanged
        txtMsgText_TextChanged(sender, New System.EventArgs())
    End Sub

    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        On Error GoTo L2

        ' Both worksheet modes need a column to read numbers from; the other modes get numbers
        ' from the dialog or the text box.
        If (optSubmitToSelection.Checked Or optSubmitToAll.Checked) And String.IsNullOrEmpty(cboMobileColNo.Text) Then
            MsgBox("Please Enter Mobile No. Column.", MsgBoxStyle.Exclamation, "WA Excel Plugin - Error")
            Exit Sub
        End If

        lblProcessStatus.Text = "Preparing for Message Submit..."
        strMobileColNo = cboMobileColNo.Text
        lblErrorMsg.Visible = False
        blnWorking = True

        ' Also guards the conversion, which would be meaningless for an empty combo in the dialog
        ' and typed-number modes.
        If Not String.IsNullOrEmpty(cboMobileColNo.Text) Then
            intMobileNoColNo = XlColStrToNum(cboMobileColNo.Text)
        End If

        ' Example: a UsedRange that starts at row 2 with 10 rows gives rows 3 to 11 with headers
        ' checked and rows 2 to 11 without.
        If optSubmitToAll.Checked Then
            If chkColHeaders.Checked Then
                intNosColStartRow = SmsActiveSheet.UsedRange.Row + 1
            Else
                intNosColStartRow = SmsActiveSheet.UsedRange.Row
            End If
            intNosColEndRow = SmsActiveSheet.UsedRange.Row + SmsActiveSheet.UsedRange.Rows.Count - 1

        Else
            ' Example: a selection that starts at row 5 and covers 3 rows gives rows 5 to 7,
            ' whatever its columns are.
            Dim selection As Excel.Range = SmsActiveSheet.Cells.Application.Selection
            intNosColStartRow = selection.Row
            intNosColEndRow = intNosColStartRow + selection.Rows.Count - 1
        End If

        If Not String.IsNullOrEmpty(cboMobileColNo.Text) Then
            ' The fill of the number column, from the first used row to the last row of the run,
            ' is reset so that the green marks the worker adds show only this run.
            SmsActiveSheet.Range(cboMobileColNo.Text & SmsActiveSheet.UsedRange.Row.ToString(), cboMobileColNo.Text & intNosColEndRow.ToString()).Interior.ColorIndex = 0
        End If

        lblProcessStatus.ForeColor = Color.Black
        lblProcessStatus.Text = "Parsing Message Text..."
        Me.Update()
        ' Parsing must happen before the reference check below, which reads the count it sets.
        Call ParseMsgText()
        btnSubmit.Enabled = False
        btnStop.Enabled = True

        ProgressBar1.Value = 0

        ' Calling the connect handler here checks the connection and may open the QR dialog,
        ' updating BlnIsWAConnected before it is tested.
        Call btnConnect_Click(sender, New System.EventArgs())
        If BlnIsWAConnected Then
            If optSelectFromRecentMsg.Checked Or optFromUserEntered.Checked Then
                ' Typed or picked numbers have no worksheet row, so a message with references
                ' cannot be filled in and the buttons are restored.
                If intColRefInMsgTextCount > 0 Then
                    MsgBox("Please remove variables (excel field reference) From MsgText. Not way to map variable values for selected numbers.", MsgBoxStyle.Exclamation, "Correct Msg Text")
                    btnSubmit.Enabled = True
                    btnStop.Enabled = False
                    Exit Sub
                End If

                If optSelectFromRecentMsg.Checked Then
                    ' Load Msg History Phone Numbers
                    Dim frmWaContacts As dlgSelectWAContacts = New dlgSelectWAContacts()
                    If frmWaContacts.ShowDialog() = DialogResult.OK Then
                        strUserSelectedMobileNos = frmWaContacts.strSelMobileNos
                    Else
                        btnSubmit.Enabled = True
                        btnStop.Enabled = False
                        lblProcessStatus.Text = "Mobile numbers selection Cancelled..."
                        Exit Sub
                    End If
                Else
                    strUserSelectedMobileNos = txtMobileNos.Text.Trim()
                End If
                If strUserSelectedMobileNos = vbNullString And strUserSelectedMobileNos = "" Then
                    lblErrorMsg.Visible = True
                    lblErrorMsg.Text = "No Connects Entered or Selected..."
                    Exit Sub
                End If
                ' Only starts the worker; the call returns while the thread is still sending.
                Call SubmitWAMsgFromUserEnteredNos()
            Else
                'Send to Contacts in selected Excel Range
                Call SubmitWAMsgFromExcel()
            End If
        Else
            lblErrorMsg.Text = "Connect to WAPro-API Cancelled or could not connect..."
        End If

L1:
        Exit Sub
L2:
        ReportError()
        LogError("frmSendWA - btnSubmit_Click")
        Resume L1
    End Sub

    Protected Sub SubmitWAMsgFromExcel()
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor

        intValidNosCount = 0
        intSubmitNosCount = 0
        blnIgnoreWrongColRef = False
        blnWrongColRefDetected = False

        ' One step for each row in the range, blank cells included; rows 3 to 11 give a maximum of
        ' 9.
        ProgressBar1.Maximum = intNosColEndRow - intNosColStartRow + 1

        If ProgressBar1.Maximum > WARNING_IF_NOS_MORE_THAN Then
            If MsgBox("Beaware! Bulk Submission to numbers, may lead to blocking your number..!! Proceed ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                btnSubmit.Enabled = True
                btnStop.Enabled = False
                GoTo L0
            End If
        End If

        ' A background thread does not keep the process alive on exit; the UI thread stays free,
        ' and btnStop can stop the loop through blnWorking.
        bsThread = New Thread(AddressOf DoDistinctWAMsgFromExcel)
        bsThread.IsBackground = True

        bsThread.Start()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - SubmitWAMsgFromExcel")
        Resume L0

    End Sub

    Private Sub DoDistinctWAMsgFromExcel()
        Dim strNumbers As String
        ' The count was just reset to 0, so this 20-second pause always happens once before the
        ' first row.
        If intValidNosCount Mod 5 = 0 Then
            Thread.Sleep(20000)
        End If
        For intLoopVar As Integer = intNosColStartRow To intNosColEndRow
            If Not (blnWorking) Then
                Exit For
            End If
            ' The raw cell value is read, not the displayed text; blank cells after space removal
            ' are skipped and not counted.
            strNumbers = SmsActiveSheet.Cells(intLoopVar, intMobileNoColNo).value
            'remove space if any
            strNumbers = Replace(strNumbers, " ", "")
            If strNumbers <> "" Then
                intValidNosCount += 1
                strSMSText = ConstructMsgText(intLoopVar)
                ' The prompt runs on the worker thread; answering No ends the run at once, with
                ' the buttons restored through the UI thread.
                If blnWrongColRefDetected And Not blnIgnoreWrongColRef Then
                    If MsgBox("Wrong Column Reference Detected, Continue with Submit?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.No Then
                        Me.Cursor = Cursors.Default
                        SetControlPropertyValue(btnSubmit, "Enabled", True)
                        SetControlPropertyValue(btnStop, "Enabled", False)
                        Exit Sub
                    Else
                        blnIgnoreWrongColRef = True
                    End If
                End If
                ' The signature is appended after references are filled in, so tokens inside the
                ' signature are not replaced.
                If chkAppendSignature.Checked Then
                    strSMSText += txtSignature.Text
                End If
                SetControlPropertyValue(lblProcessStatus, "Text", "Submitting Row: " & intLoopVar.ToString & " - " & strNumbers & " - " & strSMSText)
                ' Result blocks this worker until the send finishes; SubmitWAMsg turns exceptions
                ' into a failed response, so success is always set.
                Dim waSendMsgResp = SubmitWAMsg(strNumbers, strSMSText).Result
                If waSendMsgResp.success Then
                    'sucess : colorIndex 4
                    SmsActiveSheet.Range(strMobileColNo & intLoopVar.ToString).Interior.ColorIndex = 4
                    intSubmitNosCount += 1
                Else
                    ' A failed send asks whether to go on; Yes moves on to the next row and leaves
                    ' that cell uncoloured.
                    If MsgBox("Could not submitt message to '" & strNumbers & "' in row no. " & intLoopVar.ToString & vbCrLf & "Server Response: " & waSendMsgResp.Error?.message & vbCrLf & " Continue with next?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        SetControlPropertyValue(lblErrorMsg, "Text", "Error submitting Msg at Row: " & intLoopVar.ToString & vbCrLf & "  Server Response: " & waSendMsgResp.Error?.message)
                        Exit For
                    End If
                End If
                ' Moves Excel's selection to column A of the next row, so the sheet follows the
                ' progress.
                SmsActiveSheet.Application.Goto(SmsActiveSheet.Cells(intLoopVar + 1, 1))
                ' The bar shows successes, not rows processed, so blank rows or failures leave it
                ' short of its maximum.
                SetControlPropertyValue(ProgressBar1, "Value", intSubmitNosCount)
            End If
        Next
        SetControlPropertyValue(btnSubmit, "Enabled", True)
        SetControlPropertyValue(btnStop, "Enabled", False)
        ' This status appears whether the loop finished, was stopped or was left after a failure;
        ' the count shows only successful sends.
        SetControlPropertyValue(lblProcessStatus, "Text", "WA Msg Submitted Succussfully to " & intSubmitNosCount.ToString & " numbers.")
    End Sub

    Protected Sub SubmitWAMsgFromUserEnteredNos()
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor

        intValidNosCount = 0
        intSubmitNosCount = 0
        ' The bad-reference flag is not used on this path, since the typed-number mode refuses
        ' text with references.
        blnIgnoreWrongColRef = False

        ' The count includes empty pieces, so "1,2,,3" counts as 4 even though the worker skips
        ' the blank one.
        If strUserSelectedMobileNos.Split(",").Length > WARNING_IF_NOS_MORE_THAN Then
            If MsgBox("Beaware! Bulk Submission to numbers, may lead to blocking your number..!! Proceed ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                btnSubmit.Enabled = True
                btnStop.Enabled = False
                GoTo L0
            End If
        End If

        bsThread = New Thread(AddressOf DoWAMsgToUserSelectedMobileNos)
        bsThread.IsBackground = True

        bsThread.Start()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - SubmitWAMsgFromUserEnteredNos()")
        Resume L0

    End Sub

    Private Sub DoWAMsgToUserSelectedMobileNos()
        Dim strMobileNos, strNumber As String
        Dim intLoopVar As Integer
        strMobileNos = strUserSelectedMobileNos
        ' Example: "111, 222" splits into "111" and " 222"; each piece is trimmed before use.
        Dim arrStrMobNos() As String = strMobileNos.Split(",")
        SetControlPropertyValue(ProgressBar1, "Maximum", arrStrMobNos.Length)
        ' intValidNosCount is reset to 0 before this thread starts, so the 20-second pause always
        ' comes before the first number.
        If intValidNosCount Mod 5 = 0 Then
            Thread.Sleep(20000)
        End If
        For intLoopVar = 0 To arrStrMobNos.Length - 1
            If Not (blnWorking) Then
                Exit For
            End If
            strNumber = arrStrMobNos(intLoopVar).Trim()
            If strNumber <> "" Then
                intValidNosCount += 1
                ' The message is sent as typed; no column references are substituted here.
                strSMSText = txtMsgText.Text
                If chkAppendSignature.Checked Then
                    strSMSText += txtSignature.Text
                End If
                ' The number shown is the zero-based position in the list, not a worksheet row.
                SetControlPropertyValue(lblProcessStatus, "Text", "Submitting Nos: " & intLoopVar.ToString & " - " & strNumber & " - " & strSMSText)
                Dim waSendMsgResp = SubmitWAMsg(strNumber, strSMSText).Result
                If waSendMsgResp.success Then
                    intSubmitNosCount += 1
                Else
                    If MsgBox("Could not submitt message to '" & strNumber & "' in row no. " & intLoopVar.ToString & vbCrLf & "Server Response: " & waSendMsgResp.Error?.message & vbCrLf & " Continue with next?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        SetControlPropertyValue(lblErrorMsg, "Text", "Error submitting Msg to Number: " & intLoopVar.ToString & vbCrLf & "  Server Response: " & waSendMsgResp.Error?.message)
                        Exit For
                    End If
                End If
                SetControlPropertyValue(ProgressBar1, "Value", intSubmitNosCount)
            End If
        Next
        SetControlPropertyValue(btnSubmit, "Enabled", True)
        SetControlPropertyValue(btnStop, "Enabled", False)
        SetControlPropertyValue(lblProcessStatus, "Text", "WA Msg Submitted Succussfully to " & intSubmitNosCount.ToString & " numbers.")
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Booleans are saved as bytes 0 or 1, which Load reads back through Val.
        RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WASendSMSDataHasColHdr", Convert.ToByte(chkColHeaders.Checked))
        RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WASendSMSNosCol", cboMobileColNo.Text)
        RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WASendSMSAddSignature", Convert.ToByte(chkAppendSignature.Checked))
        RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WASendSMSSignature", txtSignature.Text)
        RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WAMsgText", txtMsgText.Text)
        RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WASubmitToSelection", Convert.ToByte(optSubmitToSelection.Checked))
        ' Hide keeps the instance and its field values; the next time it is shown, Load does not
        ' run again.
        Me.Hide()
    End Sub

    Private Sub btnClearText_Click(sender As Object, e As EventArgs) Handles btnClearText.Click
        txtMsgText.Text = ""
    End Sub

    Private Sub cboTemplate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTemplate.SelectedIndexChanged
        On Error GoTo L1
        ' OleDb passes parameters by position, not by name, so AddWithValue calls must follow the
        ' order in which markers appear in the SQL.
        strSql = "SELECT TemplateText, DltTemplateId FROM Template WHERE TemplateName= @TemplateName"
        Dim cmd As OleDbCommand
        Dim myreader As OleDbDataReader
        Dim intDltTmplIdOrdinal As Integer
        If cnTemplateDB.State = ConnectionState.Closed Then
            cnTemplateDB.Open()
        End If
        cmd = New OleDbCommand(strSql, cnTemplateDB)
        cmd.Parameters.AddWithValue("@TemplateName", cboTemplate.Text)
        myreader = cmd.ExecuteReader

        ' If several rows share the name, the last row read sets the text boxes.
        While myreader.Read()
            txtMsgText.Text = myreader.GetString(0)
            'manage column missing issue
            intDltTmplIdOrdinal = myreader.GetOrdinal("DltTemplateId")
            ' DltTemplateId may be null in rows saved before the column was added; the ordinal is
            ' looked up by name and the value is then read at index 1.
            If myreader.IsDBNull(intDltTmplIdOrdinal) Then
                txtDltTmplId.Text = String.Empty
            Else
                txtDltTmplId.Text = myreader.GetString(1)
            End If
        End While
L0:
        ' The connection is closed after each template operation; the other handlers reopen it
        ' when needed.
        If cnTemplateDB.State = ConnectionState.Open Then
            cnTemplateDB.Close()
        End If
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - cboTemplate_SelectedIndexChanged")
        Resume L0
    End Sub

    Private Sub btnSaveTemplate_Click(sender As Object, e As EventArgs) Handles btnSaveTemplate.Click

        On Error GoTo L1
        Dim cmd As OleDbCommand
        Dim strTemplateName As String
        Dim myreader As OleDbDataReader

        strTemplateName = InputBox("Template Name", "Add Template", cboTemplate.Text)
        ' An empty name, which is also what InputBox returns on Cancel, ends the save before any
        ' database work.
        If strTemplateName = "" Then Exit Sub
        If cnTemplateDB.State = ConnectionState.Closed Then
            cnTemplateDB.Open()
        End If

        'SAVE TEMPLATE
        strSql = "UPDATE Template SET TemplateText = @txtMsgText, DltTemplateId = @txtDltTmplId WHERE TemplateName = @strTemplateName"

        cmd = New OleDbCommand(strSql, cnTemplateDB)
        cmd.Parameters.AddWithValue("@txtMsgText", txtMsgText.Text)
        cmd.Parameters.AddWithValue("@txtDltTmplId", txtDltTmplId.Text)
        cmd.Parameters.AddWithValue("@strTemplateName", strTemplateName)
        ' Update first: exactly one changed row means the template existed and has been
        ' overwritten.
        If cmd.ExecuteNonQuery() = 1 Then
            lblProcessStatus.Text = "Template Updated Successfully."
        Else
            'CHECK IF TEMPLTE NAME ALREADY EXISTS
            strSql = "SELECT * FROM Template WHERE TemplateName = @strTemplateName"
            cmd = New OleDbCommand(strSql, cnTemplateDB)
            cmd.Parameters.AddWithValue("@strTemplateName", strTemplateName)
            myreader = cmd.ExecuteReader
            ' Example: if two rows share the name, the update reports 2, and since rows exist the
            ' message says the template already exists.
            If Not myreader.HasRows Then
                strSql = "INSERT INTO Template (TemplateName, TemplateText, DltTemplateId) VALUES(@strTemplateName, @txtMsgText, @txtDltTmplId)"
                cmd = New OleDbCommand(strSql, cnTemplateDB)
                cmd.Parameters.AddWithValue("@strTemplateName", strTemplateName)
                cmd.Parameters.AddWithValue("@txtMsgText", txtMsgText.Text)
                cmd.Parameters.AddWithValue("@txtDltTmplId", txtDltTmplId.Text)
                ' The new name is added to the combo only after the insert reports one row.
                If cmd.ExecuteNonQuery() = 1 Then
                    lblProcessStatus.Text = "Template Added Successfully."
                    cboTemplate.Items.Add(strTemplateName)
                    cboTemplate.Text = strTemplateName
                End If
            Else
                lblProcessStatus.Text = "Template Already Exists."
            End If

        End If
L0:
        If cnTemplateDB.State = ConnectionState.Open Then
            cnTemplateDB.Close()
        End If
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - btnSaveTemplate_Click")
        Resume L0
    End Sub

    Private Sub btnDeleteTemplate_Click(sender As Object, e As EventArgs) Handles btnDeleteTemplate.Click

        On Error GoTo L1
        Dim cmd As OleDbCommand
        strSql = "DELETE FROM Template WHERE TemplateName= @TemplateName"
        If cnTemplateDB.State = ConnectionState.Closed Then
            cnTemplateDB.Open()
        End If
        cmd = New OleDbCommand(strSql, cnTemplateDB)
        cmd.Parameters.AddWithValue("@TemplateName", cboTemplate.Text)
        ' Every row with the name is deleted, but the combo entry is removed only when exactly one
        ' row was deleted.
        If cmd.ExecuteNonQuery() = 1 Then
            lblProcessStatus.Text = "Template Deleted Successfully."
            cboTemplate.Items.RemoveAt(cboTemplate.SelectedIndex)
        End If
L0:
        If cnTemplateDB.State = ConnectionState.Open Then
            cnTemplateDB.Close()
        End If
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - btnDeleteTemplate_Click")
        Resume L0
    End Sub

    Private Sub picLogo_Click(sender As Object, e As EventArgs)
        ' Opens the default browser at strHostName over plain http.
        System.Diagnostics.Process.Start("http://" & strHostName)
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim frmSmsPreview As New frmPreviewSMS
        Me.Cursor = Cursors.WaitCursor

        ' Preview walks the same rows and builds the same texts as a worksheet submit, but on the
        ' UI thread and without sending anything.
        blnIgnoreWrongColRef = False
        blnWrongColRefDetected = False
        intMobileNoColNo = XlColStrToNum(cboMobileColNo.Text)
        If optSubmitToAll.Checked Then
            If chkColHeaders.Checked Then
                intNosColStartRow = SmsActiveSheet.UsedRange.Row + 1
            Else
                intNosColStartRow = SmsActiveSheet.UsedRange.Row
            End If
            intNosColEndRow = SmsActiveSheet.UsedRange.Row + SmsActiveSheet.UsedRange.Rows.Count - 1
        Else
            Dim selection As Excel.Range = SmsActiveSheet.Cells.Application.Selection
            intNosColStartRow = selection.Row
            intNosColEndRow = intNosColStartRow + selection.Rows.Count - 1
        End If
        ' The number column's fill is reset as in btnSubmit_Click, before the rows are read.
        SmsActiveSheet.Range(cboMobileColNo.Text & SmsActiveSheet.UsedRange.Row.ToString(), cboMobileColNo.Text & intNosColEndRow.ToString()).Interior.ColorIndex = 0

        lblProcessStatus.ForeColor = Color.Black
        lblProcessStatus.Text = "Parsing Message Text..."
        Call ParseMsgText()

        Dim intLoopVar As Integer
        Dim strNumbers As String
        Dim strText As String
        intValidNosCount = 0

        For intLoopVar = intNosColStartRow To intNosColEndRow
            strNumbers = SmsActiveSheet.Cells(intLoopVar, intMobileNoColNo).value
            'remove space if any
            strNumbers = Replace(strNumbers, " ", "")
            If strNumbers <> "" Then
                intValidNosCount += 1
                strText = ConstructMsgText(intLoopVar)
                ' Answering Yes sets the ignore flag, so later rows of this preview do not ask
                ' again.
                If blnWrongColRefDetected And Not blnIgnoreWrongColRef Then
                    If MsgBox("Wrong Column Reference Detected, Continue with Preview?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.No Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        blnIgnoreWrongColRef = True
                    End If
                End If
                If chkAppendSignature.Checked Then
                    strText += txtSignature.Text
                End If
                ' Each grid row holds the serial of the non-blank number, the number and the final
                ' text with signature.
                frmSmsPreview.dgvSMS.Rows.Add(intValidNosCount, strNumbers, strText)
            End If
        Next
        frmSmsPreview.ShowDialog()
        ' The preview form is created fresh for each click and disposed after its modal display.
        frmSmsPreview.Dispose()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        ReportError()
        LogError("frmSendWA - btnPreview_Click")
        Resume L0
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        lblErrorMsg.Visible = True
        lblErrorMsg.Text = "Trying to Stop submission. Application may not respond for few seconds..."
        Me.Update()
        ' Waits until the worker next tests blnWorking: after the current send, any pause and any
        ' open prompt. Messages are pumped meanwhile, so the worker's Invoke calls still reach the form.
        blnWorking = False
        ' bsThread stays Nothing until a first run starts, so Stop before any run ends the wait at
        ' once.
        Do Until bsThread Is Nothing OrElse bsThread.Join(100)
            System.Windows.Forms.Application.DoEvents()
        Loop
        btnSubmit.Enabled = True
        btnStop.Enabled = False
        lblErrorMsg.Visible = False
    End Sub

    Private Sub optSubmitToAll_CheckedChanged(sender As Object, e As EventArgs) Handles optSubmitToAll.CheckedChanged
        If optSubmitToAll.Checked Then
            ' A warning only; the option stays selected.
            MsgBox("Beaware! Bulk Submission to numbers, who's Contacts does not contain your number, may lead to blocking your number..!!", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btnAttachment_Click(sender As Object, e As EventArgs) Handles btnAttachment.Click
        OpenFileDialog1.Title = "Select Attachment Media / Document"
        Dim dlgResp = OpenFileDialog1.ShowDialog()
        If dlgResp = DialogResult.OK Then
            ' The chosen full path becomes the label text, which SubmitWAMsg reads to decide on a
            ' media send.
            lblAttachment.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub btnRemoveAttachment_Click(sender As Object, e As EventArgs) Handles btnRemoveAttachment.Click
        ' This exact text means no attachment; SubmitWAMsg compares the label against the same
        ' string, so both must match.
        lblAttachment.Text = "No Attachment"
    End Sub

    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        lblProcessStatus.Text = "Checking connection to WAPro-API..."
        Me.Cursor = Cursors.WaitCursor
        Dim waConnectionResp = WAProAPI.APIMethods.GetConnectionState()
        ' When not connected, the QR dialog decides the result: OK marks the form connected and
        ' anything else marks it disconnected.
        If Not waConnectionResp.connected Then
            Dim frmWpQRCode As dlgScanQRCode = New dlgScanQRCode()
            Dim dlgResp = frmWpQRCode.ShowDialog()
            If dlgResp = DialogResult.OK Then
                BlnIsWAConnected = True
                btnConnect.Image = My.Resources.Connected
                btnConnect.Text = "C&onnected to Messaging API"
            Else
                BlnIsWAConnected = False
                btnConnect.Image = My.Resources.ConnectToServer32
                btnConnect.Text = "C&onnect to Messaging API"
                lblErrorMsg.Text = "Connect to WAPro-API Cancelled or could not connect..."
            End If
        Else
            BlnIsWAConnected = True
            btnConnect.Image = My.Resources.Connected
            btnConnect.Text = "C&onnected to Messaging API"
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtMobileNos_TextChanged(sender As Object, e As EventArgs) Handles txtMobileNos.TextChanged
        If txtMobileNos.Text <> "" Then
            ' Typing numbers picks the typed-number mode, and clearing the box switches to picking
            ' from recent messages.
            optFromUserEntered.Checked = True
        Else
            optSelectFromRecentMsg.Checked = True
        End If
    End Sub

    Private Sub btnRestartService_Click(sender As Object, e As EventArgs) Handles btnRestartService.Click
        Me.Cursor = Cursors.WaitCursor
        ' The arguments are passed exactly as shown; the call runs on the UI thread with only the
        ' wait cursor as feedback.
        Call WAProAPI.APIMethods.RestartWhatsAppService(False, "", "WAPro-API")
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        Dim frmSettings As dlgWASettings = New dlgWASettings()
        frmSettings.ShowDialog()
    End Sub

    Protected Async Function SubmitWAMsg(strMobileNo As String, strTextMsg As String) As Task(Of WAProAPI.TxnRespWithSendMessageDtls)
        LogError("SubmitWAMsg :Started")
        Dim dtStartProc As Date = Now()
        Dim strDuration As String = ""
        Dim waSendMsgResp As WAProAPI.TxnRespWithSendMessageDtls

        Try
            ' The label text decides the message kind: the "No Attachment" text sends plain text,
            ' and any other value is used as a file path.
            If lblAttachment.Text = "No Attachment" Then
                Dim sendMsgJson As WAProAPI.SendTextMsgJson = New WAProAPI.SendTextMsgJson()
                If strTextMsg <> "" Then
                    sendMsgJson.text = strTextMsg
                Else
                    ' An empty text argument falls back to the message box's current text.
                    sendMsgJson.text = txtMsgText.Text
                End If
                waSendMsgResp = Await WAProAPI.APIMethods.SendTextMessageAsync(strMobileNo, sendMsgJson)

            Else
                Dim sendMediaJson As WAProAPI.SendMediaMsgJson = New WAProAPI.SendMediaMsgJson()
                ' The whole file is read into memory and encoded as base64 in the request body.
                sendMediaJson.base64data = Convert.ToBase64String(System.IO.File.ReadAllBytes(lblAttachment.Text))
                ' The MIME type comes from the file name's extension through System.Web's
                ' MimeMapping.
                sendMediaJson.mimeType = MimeMapping.GetMimeMapping(Path.GetFileName(lblAttachment.Text))
                sendMediaJson.caption = strTextMsg
                sendMediaJson.filename = Path.GetFileName(lblAttachment.Text)
                waSendMsgResp = Await WAProAPI.APIMethods.SendMediaMessageAsync(strMobileNo, sendMediaJson)

            End If
            ' The time from start to finish, in milliseconds, is written by the completion log
            ' line below.
            strDuration = (Now() - dtStartProc).TotalMilliseconds.ToString()
        Catch ex As Exception
            strDuration = (Now() - dtStartProc).TotalMilliseconds.ToString()
            LogError("frmSendWA - SubmitWAMsg total duration " + strDuration + " Milliseconds." + ex.Message & vbCrLf & ex.StackTrace)
            ReportError()
            ' Any failure is returned as a response with success False and the exception message,
            ' which the callers show through Error?.message.
            waSendMsgResp = New WAProAPI.TxnRespWithSendMessageDtls()
            waSendMsgResp.success = False
            waSendMsgResp.Error = New WAProAPI.ResponseError()
            waSendMsgResp.Error.message = ex.Message
        End Try
        LogError("SubmitWAMsg :Completed. total duration " + strDuration + " Milliseconds")
        Return waSendMsgResp
    End Function

    ''' <summary>
    ''' Matches the signature of SetControlPropertyValue so that Invoke can call it back on the UI
    ''' thread.
    ''' </summary>
    Private Delegate Sub SetControlValueCallback(
    ByVal oControl As Control,
    ByVal propName As String,
    ByVal propValue As Object)
End Class
