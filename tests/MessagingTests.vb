Imports System.IO

''' <summary>
''' The send form against the messaging API stand-in, and the refusals and failures its sends
''' rest on. Every submission waits the form's own 20-second pause before its first send.
''' </summary>
Public Class MessagingTests

    ''' <summary>"number|text" of each message the stand-in accepted, in order.</summary>
    Private Shared Function Sent(s As Session) As String()
        Return s.Messages().Select(Function(m) m("number").ToString() & "|" & m("text").ToString()).ToArray()
    End Function

    Private Shared Function SubmitAndWait(form As frmSendWA) As frmSendWA
        ' The sends run after the form's 20-second pause. WaitUntil pumps this thread's messages
        ' for up to 60 seconds, which lets the form's worker update the label that ends the wait.
        form.btnSubmit.PerformClick()
        Session.WaitUntil(Function() form.lblProcessStatus.Text.StartsWith("WA Msg Submitted"))
        Return form
    End Function

    ''' <summary>Rows of the column, header first; the bulk warning that ticking All raises is answered.</summary>
    Private Shared Function AllNumbersOfColumnB(s As Session, strMessage As String) As frmSendWA
        Dim form As frmSendWA = s.SendForm()
        ' The first row is treated as headers and skipped. On the sample sheet this leaves rows 2
        ' to 4, and row 3 has no mobile number.
        form.chkColHeaders.Checked = True
        ' The answer is queued before All is ticked, because the bulk warning appears at the
        ' moment the option is checked.
        s.Expect(s.Reply(DialogResult.OK))
        form.optSubmitToAll.Checked = True
        ' Column B is the Mobile column of the sample sheet.
        form.cboMobileColNo.Text = "B"
        form.txtMsgText.Text = strMessage
        Return form
    End Function

    <Fact>
    Public Sub PreviewFillsEachNumberedRowAndAppendsTheSignature()
        Using s As New Session()
            ' _#A#_ and _#C#_ are replaced by the row's cells in columns A and C. For sheet row 2
            ' that gives the name and 1500.5.
            Dim form As frmSendWA = AllNumbersOfColumnB(s, "Dear _#A#_, please pay _#C#_.")
            form.chkAppendSignature.Checked = True
            ' The leading space in the signature is what separates it from the message text in the
            ' expected preview rows.
            form.txtSignature.Text = " Contoso"
            Dim rows As New List(Of String)
            ' The preview is modal, and this handler runs on the watcher's thread. It therefore
            ' reads the grid through Invoke, joins each real row's cells with "|", and closes the
            ' window so the click can return.
            s.Expect(Sub(f) f.Invoke(Sub()
                                         For Each row As DataGridViewRow In CType(f, frmPreviewSMS).dgvSMS.Rows
                                             If Not row.IsNewRow Then rows.Add(String.Join("|", row.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                                         Next
                                         f.Close()
                                     End Sub))
            form.btnPreview.PerformClick()
            ' Row 3 has no number, so only two rows appear. The first cell is a running count, 1
            ' and 2, not the sheet row number.
            Assert.Equal({"1|9876543210|Dear Asha Rao, please pay 1500.5. Contoso", "2|9988776655|Dear Meena Iyer, please pay 2300. Contoso"}, rows)
        End Using
    End Sub

    <Fact>
    Public Sub SubmitSendsEachNumberedRowItsOwnMessageAndTurnsItGreen()
        Using s As New Session()
            Dim form As frmSendWA = SubmitAndWait(AllNumbersOfColumnB(s, "Dear _#A#_, please pay _#C#_."))
            Assert.Equal({"9876543210|Dear Asha Rao, please pay 1500.5.", "9988776655|Dear Meena Iyer, please pay 2300."}, Sent(s))
            Dim sheet = s.Host.ExcelApp.ActiveWorkbook.ActiveSheet
            ' The sent rows B2 and B4 get ColorIndex 4, and B3, which has no number, stays 0. The
            ' grid indexer takes (column, row) from zero, so Grid(1, 3) is column B of the fourth
            ' row, the second sent row.
            Assert.Equal({4, 0, 4}, {2, 3, 4}.Select(Function(r) sheet.Range("B" & r).Interior.ColorIndex))
            Assert.Equal(Color.Lime, s.Host.Grid(1, 3).Style.BackColor)
            ' The progress bar ends at the number of messages sent, here 2.
            Assert.Equal(2, form.ProgressBar1.Value)
            Assert.Equal("WA Msg Submitted Succussfully to 2 numbers.", form.lblProcessStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SubmitToTheSelectionSendsOnlyTheSelectedRows()
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            form.optSubmitToSelection.Checked = True
            form.cboMobileColNo.Text = "B"
            form.txtMsgText.Text = "Hi _#A#_"
            ' Grid(0, 3) is column A of the fourth row, so only that row's number and name are
            ' used in the message.
            s.Host.Grid.CurrentCell = s.Host.Grid(0, 3)
            SubmitAndWait(form)
            Assert.Equal({"9988776655|Hi Meena Iyer"}, Sent(s))
        End Using
    End Sub

    <Fact>
    Public Sub TypedNumbersEachGetTheMessage()
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            ' Typing numbers selects the typed-numbers option by itself. Each comma-separated
            ' number gets the message, in the order typed.
            form.txtMobileNos.Text = "9876543210, 9123456780"
            Assert.True(form.optFromUserEntered.Checked)
            form.txtMsgText.Text = "We open at 10."
            SubmitAndWait(form)
            Assert.Equal({"9876543210|We open at 10.", "9123456780|We open at 10."}, Sent(s))
        End Using
    End Sub

    <Fact>
    Public Sub ChatsDialogListsSearchesAndSendsToTheSelectedChats()
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            ' A new form starts on the chats option, so submitting opens the contacts dialog.
            Assert.True(form.optSelectFromRecentMsg.Checked)
            form.txtMsgText.Text = "New stock arrived."
            Dim names As New List(Of String), highlighted As New List(Of String)
            ' Single throws unless exactly one cell in the whole grid is yellow, so each search
            ' must highlight exactly one cell.
            Dim yellow = Function(dlg As dlgSelectWAContacts) dlg.dgvContacts.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Single(Function(c) c.Style.BackColor = Color.Yellow).Value.ToString()
            s.Expect(Sub(f)
                         Dim dlg = CType(f, dlgSelectWAContacts)
                         ' The rows arrive after the dialog opens, so the handler waits for all
                         ' three chats before touching the dialog.
                         Session.Poll(f, Function() dlg.dgvContacts.Rows.Count = 3)
                         f.Invoke(Sub()
                                      names.AddRange(dlg.dgvContacts.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("contactName").Value)))
                                      ' The name search "vik" highlights a name cell. The phone
                                      ' search "98765" then highlights a number cell, as the
                                      ' expected list shows.
                                      dlg.txtContacts.Text = "vik"
                                      highlighted.Add(yellow(dlg))
                                      dlg.txtPhoneNo.Text = "98765"
                                      highlighted.Add(yellow(dlg))
                                      dlg.dgvContacts.ClearSelection()
                                      dlg.dgvContacts.Rows(0).Selected = True
                                      ' Rows 0 and 2 are selected, and the order in which their
                                      ' messages go is not fixed, so the sent list is sorted
                                      ' before it is compared.
                                      dlg.dgvContacts.Rows(2).Selected = True
                                      dlg.btnSubmit.PerformClick()
                                  End Sub)
                     End Sub)
            SubmitAndWait(form)
            Assert.Equal({"Asha Rao", "Family Group", "Vikram Shah"}, names)
            Assert.Equal({"Vikram Shah", "9876543210"}, highlighted)
            Assert.Equal({"9123456780|New stock arrived.", "9876543210|New stock arrived."}, Sent(s).OrderBy(Function(m) m))

            s.Expect(Sub(f)
                         Session.Poll(f, Function() CType(f, dlgSelectWAContacts).dgvContacts.Rows.Count = 3)
                         ' Cancelling the dialog must stop the submission: the status shows the
                         ' cancel, Submit is enabled again, and the message count stays at 2.
                         f.Invoke(Sub() CType(f, dlgSelectWAContacts).btnCancel.PerformClick())
                     End Sub)
            form.btnSubmit.PerformClick()
            Assert.Equal("Mobile numbers selection Cancelled...", form.lblProcessStatus.Text)
            Assert.True(form.btnSubmit.Enabled)
            Assert.Equal(2, s.Messages().Count)
            form.Dispose()

            ' A messaging API with no chats: the searches find nothing to highlight.
            Dim strEmptyUrl As String = "http://localhost:" & Session.FreePort() & "/"
            Using empty As New MessagingApi.MessagingApiServer(New Uri(strEmptyUrl).Port, Path.GetTempFileName())
                empty.Start()
                Using client As New Net.WebClient()
                    client.UploadString(strEmptyUrl & "scan", "")
                End Using
                RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WAProAPIBaseUrl", strEmptyUrl)
                form = s.SendForm()
                form.txtMsgText.Text = "New stock arrived."
                s.Expect(Sub(f)
                             Dim dlg = CType(f, dlgSelectWAContacts)
                             ' With no rows to count, the dialog's title is the sign that it is
                             ' ready.
                             Session.Poll(f, Function() dlg.lblTitle.Text = "Select Contact(s)")
                             f.Invoke(Sub()
                                          dlg.txtContacts.Text = "vik"
                                          dlg.txtPhoneNo.Text = "98765"
                                          dlg.btnCancel.PerformClick()
                                      End Sub)
                         End Sub)
                form.btnSubmit.PerformClick()
                Assert.Equal("Mobile numbers selection Cancelled...", form.lblProcessStatus.Text)
                ' Searching an empty list must not raise any message box.
                Assert.Empty(s.Seen)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AnAttachmentGoesAsMediaWithTheMessageAsCaption()
        Using s As New Session()
            Dim strFile As String = Path.Combine(Path.GetTempPath(), "price-list.txt")
            File.WriteAllText(strFile, "Rice 50")
            Dim form As frmSendWA = s.SendForm()
            s.Expect(Sub(f) f.Invoke(Sub()
                                         ' The file dialog's controls are collected with a
                                         ' breadth-first walk of the control tree. The editable
                                         ' combo box then takes the path and the "Open" button
                                         ' confirms it.
                                         Dim controls As New List(Of Control), todo As New Queue(Of Control)({f})
                                         Do While todo.Count > 0
                                             Dim c As Control = todo.Dequeue()
                                             controls.Add(c)
                                             c.Controls.Cast(Of Control)().ToList().ForEach(AddressOf todo.Enqueue)
                                         Loop
                                         controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                                         controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                                     End Sub))
            form.btnAttachment.PerformClick()
            Assert.Equal(strFile, form.lblAttachment.Text)
            form.txtMobileNos.Text = "9876543210"
            form.txtMsgText.Text = "Our new prices"
            SubmitAndWait(form)
            Dim media = s.Messages().Single()
            ' The attachment goes as a single media message. The typed text becomes its caption,
            ' and its file name, type and size come from the chosen file.
            Assert.Equal({"9876543210", "Our new prices", "price-list.txt", "text/plain", "7"},
                         {"number", "text", "filename", "mimeType", "size"}.Select(Function(k) media(k).ToString()))
            ' Removing the attachment resets the label to its empty-state text.
            form.btnRemoveAttachment.PerformClick()
            Assert.Equal("No Attachment", form.lblAttachment.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsARunningSubmissionAndTheFormStaysUsable()
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            form.txtMobileNos.Text = "9876543210"
            form.txtMsgText.Text = "Hello"
            form.btnSubmit.PerformClick()
            Assert.True(form.btnStop.Enabled)
            form.btnStop.PerformClick()
            Assert.True(form.btnSubmit.Enabled)
            Assert.False(form.btnStop.Enabled)
            Assert.False(form.lblErrorMsg.Visible)
            Assert.Empty(s.Messages())
        End Using
    End Sub

    <Fact>
    Public Sub ConnectShowsTheQRCodeAndClosesWithOKOnceLinked()
        Using s As New Session(linked:=False)
            Dim form As frmSendWA = s.SendForm()
            Assert.Equal("C&onnect to Messaging API", form.btnConnect.Text)
            Dim images As New List(Of Image)
            ' Waits until the dialog shows an image, then reads it on the dialog's own thread.
            Dim showQR = Sub(f As Form)
                             Session.Poll(f, Function() CType(f, dlgScanQRCode).picQRCode.Image IsNot Nothing)
                             images.Add(CType(f.Invoke(Function() CType(f, dlgScanQRCode).picQRCode.Image), Image))
                         End Sub
            s.Expect(Sub(f)
                         showQR(f)
                         ' Cancelling the QR dialog leaves the button unconnected and sets the
                         ' error label.
                         f.Invoke(Sub() CType(f, dlgScanQRCode).btnCancel.PerformClick())
                     End Sub)
            form.btnConnect.PerformClick()
            Assert.Equal("C&onnect to Messaging API", form.btnConnect.Text)
            Assert.Equal("Connect to WAPro-API Cancelled or could not connect...", form.lblErrorMsg.Text)

            s.Expect(Sub(f)
                         showQR(f)
                         s.Post("scan")
                     End Sub)
            form.btnConnect.PerformClick()
            Assert.Equal(2, images.Count)
            Assert.Equal("C&onnected to Messaging API", form.btnConnect.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestartServiceAsksTheAPIForANewSession()
        Using s As New Session(linked:=False)
            Dim form As frmSendWA = s.SendForm()
            Dim qrCode = Function() Newtonsoft.Json.Linq.JObject.Parse(New Net.WebClient().DownloadString(s.ApiUrl & "qrCode"))("data").ToString()
            Dim strBefore As String = qrCode()
            ' PerformClick does nothing on a button that cannot be selected, so the button is made
            ' visible first.
            form.btnRestartService.Visible = True
            form.btnRestartService.PerformClick()
            ' A new session on the API must give a different QR data value.
            Assert.NotEqual(strBefore, qrCode())
        End Using
    End Sub

    <Fact>
    Public Sub SettingsStoreTheBaseURLThatIsUsedFromThenOn()
        Using s As New Session(linked:=False)
            Dim form As frmSendWA = s.SendForm()
            Dim strOtherUrl As String = "http://localhost:" & Session.FreePort() & "/"
            Using other As New MessagingApi.MessagingApiServer(New Uri(strOtherUrl).Port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "contacts.csv"))
                other.Start()
                Using client As New Net.WebClient()
                    client.UploadString(strOtherUrl & "scan", "")
                End Using
                s.Expect(Sub(f) f.Invoke(Sub()
                                             Dim dlg = CType(f, dlgWASettings)
                                             ' The settings dialog opens showing the base URL
                                             ' currently stored in the registry.
                                             Assert.Equal(s.ApiUrl, dlg.txtBaseURL.Text)
                                             dlg.txtBaseURL.Text = strOtherUrl
                                             dlg.btnSave.PerformClick()
                                         End Sub))
                form.btnSettings.PerformClick()
                Assert.Equal(strOtherUrl, RegAccess.GetKeyValue("Software\Contoso Traders\BusinessSMS", "WAProAPIBaseUrl"))
                form.btnConnect.PerformClick()
                Assert.Equal("C&onnected to Messaging API", form.btnConnect.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub WithNoServerTheFormStaysUnconnectedAndTheDialogShowsTheFailure()
        Using s As New Session()
            ' The base URL points at a free port with nothing listening, so every connection
            ' attempt fails.
            RegAccess.SetKeyValue("Software\Contoso Traders\BusinessSMS", "WAProAPIBaseUrl", "http://localhost:" & Session.FreePort() & "/")
            Dim form As frmSendWA = s.SendForm()
            Assert.Equal("C&onnect to Messaging API", form.btnConnect.Text)
            Dim strStatus As String = Nothing
            s.Expect(Sub(f)
                         Dim dlg = CType(f, dlgScanQRCode)
                         ' Waits until the status no longer shows the scan prompt, captures the
                         ' failure text, then cancels the dialog.
                         Session.Poll(f, Function() Not dlg.lblStatus.Text.StartsWith("Scan this QR code"))
                         strStatus = CStr(f.Invoke(Function() dlg.lblStatus.Text))
                         f.Invoke(Sub() dlg.btnCancel.PerformClick())
                     End Sub)
            form.txtMobileNos.Text = "9876543210"
            form.txtMsgText.Text = "Hello"
            form.btnSubmit.PerformClick()
            Assert.False(String.IsNullOrEmpty(strStatus))
            Assert.Equal("Connect to WAPro-API Cancelled or could not connect...", form.lblErrorMsg.Text)
            ' The failure is shown in the dialog and on the error label, never in a message box.
            Assert.Empty(s.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub ARefusedNumberAsksWhetherToGoOn()
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            form.txtMobileNos.Text = "12345, 9876543210"
            form.txtMsgText.Text = "Hello"
            s.Expect(s.Reply(DialogResult.Yes))
            SubmitAndWait(form)
            Assert.StartsWith("Could not submitt message to '12345' in row no. 0" & vbCrLf & "Server Response: Invalid phone number", s.Seen.Single())
            Assert.Equal({"9876543210|Hello"}, Sent(s))
            ' The final count includes only the number that was accepted.
            Assert.Equal("WA Msg Submitted Succussfully to 1 numbers.", form.lblProcessStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SubmissionsThatCannotGoAheadAreRefusedBeforeSending()
        ' Four more rows with numbers in column B are appended to the sample sheet.
        Using s As New Session(Session.SampleSheet & "|A,9000000001|B,9000000002|C,9000000003|D,9000000004")
            Dim form As frmSendWA = s.SendForm()
            form.optSubmitToSelection.Checked = True
            s.Expect(s.Reply(DialogResult.OK))
            ' Selection mode without a mobile column is refused with a message box before anything
            ' is sent.
            form.btnSubmit.PerformClick()
            Assert.Equal("Please Enter Mobile No. Column.", s.Seen.Last())

            form.txtMobileNos.Text = "9876543210"
            form.txtMsgText.Text = "Dear _#A#_"
            s.Expect(s.Reply(DialogResult.OK))
            ' Placeholders need sheet rows, so typed numbers with a placeholder in the text are
            ' refused. Submit and Stop return to their idle states.
            form.btnSubmit.PerformClick()
            Assert.StartsWith("Please remove variables (excel field reference) From MsgText.", s.Seen.Last())
            Assert.True(form.btnSubmit.Enabled)
            Assert.False(form.btnStop.Enabled)

            form.txtMobileNos.Text = ""
            form.optFromUserEntered.Checked = True
            form.txtMsgText.Text = "Hello"
            ' An empty typed list is reported on the error label, not in a message box.
            form.btnSubmit.PerformClick()
            Assert.True(form.lblErrorMsg.Visible)
            Assert.Equal("No Connects Entered or Selected...", form.lblErrorMsg.Text)
            form.Dispose()

            form = s.SendForm()
            form.txtMsgText.Text = "Dear _#ZZZ#_"
            form.cboMobileColNo.Text = "B"
            ' OK answers the bulk warning when All is ticked, and No answers the question about
            ' the unknown column _#ZZZ#_.
            s.Expect(s.Reply(DialogResult.OK), s.Reply(DialogResult.No))
            form.optSubmitToAll.Checked = True
            form.btnPreview.PerformClick()
            Assert.Equal("Wrong Column Reference Detected, Continue with Preview?", s.Seen.Last())
            ' Remembers how many entries exist so far, so only the second preview's entries are
            ' compared.
            Dim intSeen As Integer = s.Seen.Count
            form.txtMsgText.Text = "Dear _#A#_"
            s.Expect(s.Reply(DialogResult.OK))
            form.btnPreview.PerformClick()
            ' With a valid reference there is no warning. The only new entry is the preview
            ' window, which Reply records by its title.
            Assert.Equal({"Preview SMS"}, s.Seen.Skip(intSeen))
            form.Dispose()

            form = AllNumbersOfColumnB(s, "Hello")
            s.Expect(s.Reply(DialogResult.No))
            ' Answering No to the bulk warning at submit must leave Submit enabled, Stop disabled
            ' and the cursor at its default.
            form.btnSubmit.PerformClick()
            Assert.Equal("Beaware! Bulk Submission to numbers, may lead to blocking your number..!! Proceed ?", s.Seen.Last())
            Assert.True(form.btnSubmit.Enabled)
            Assert.False(form.btnStop.Enabled)
            Assert.Equal(Cursors.Default, form.Cursor)
            ' The sleep is longer than the form's 20-second pause, so any send the refusal failed
            ' to stop would show up as a message or an unexpected window.
            Threading.Thread.Sleep(22000)
            Assert.Empty(s.Messages())
            Assert.DoesNotContain(s.Seen, Function(t) t.StartsWith("Unexpected"))
        End Using
    End Sub
End Class
