Imports System.Reflection

''' <summary>
''' The start, and the send form's sheet, message box and templates.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub HostStartsTheAddInAndEachRibbonButtonShowsItsOneWindow()
        Using s As New Session()
            Assert.Same(s.Host.ExcelApp, Globals.ThisAddIn.Application)
            ' strAppDataPath must end with the directory separator, and the test fails if it does
            ' not.
            Assert.EndsWith(IO.Path.DirectorySeparatorChar, strAppDataPath)
            s.Host.Ribbon.btnSMS.PerformClick()
            Dim login As frmLogin = frmLoginInstance
            Assert.True(login.Visible)
            ' A second ribbon click must reuse the existing login window: frmLoginInstance stays
            ' the same object instead of being replaced.
            s.Host.Ribbon.btnSMS.PerformClick()
            Assert.Same(login, frmLoginInstance)
            Dim send As frmSendWA = s.SendForm()
            Assert.True(send.Visible)
            ' SendForm must return the same form on a second call, and that form stays visible.
            Assert.Same(send, s.SendForm())
            Assert.True(send.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SendFormListsTheSheetsColumnsWithAndWithoutTheHeaderRow()
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            ' With chkColHeaders unchecked, both lists hold bare column letters, one for each used
            ' column of the sheet.
            Assert.Equal({"A", "B", "C"}, form.lstColList.Items.Cast(Of String)())
            Assert.Equal({"A", "B", "C"}, form.cboMobileColNo.Items.Cast(Of String)())
            Assert.Equal("C&onnected to Messaging API", form.btnConnect.Text)
            form.chkColHeaders.Checked = True
            ' Checking chkColHeaders rebuilds lstColList so that each item is the letter, " - ",
            ' and the header text from the first row. For example, column A with header Name
            ' becomes "A - Name".
            Assert.Equal({"A - Name", "B - Mobile", "C - Amount"}, form.lstColList.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickInsertsAColumnReferenceThatBackspaceRemovesWhole()
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            form.chkColHeaders.Checked = True
            form.txtMsgText.Text = "Dear , thanks"
            form.txtMsgText.SelectionStart = 5
            ' OnMouseDoubleClick is protected on Control, so reflection raises a left-button
            ' double click at point (5,5) on lstColList.
            Dim doubleClick = Sub() GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.lstColList, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
            doubleClick()
            ' With no list item selected, a double click inserts nothing.
            Assert.Equal("Dear , thanks", form.txtMsgText.Text)
            form.lstColList.SelectedIndex = 0
            doubleClick()
            ' The inserted reference uses only the column letter, even though header text is shown
            ' in the list. It is placed at caret position 5, between "Dear" and the comma.
            Assert.Equal("Dear _#A#_, thanks", form.txtMsgText.Text)
            ' A single Backspace must delete all five characters of _#A#_, not just the last #.
            Session.Press(form.txtMsgText, Keys.Back, ChrW(8))
            Assert.Equal("Dear , thanks", form.txtMsgText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TemplatesAreAddedUpdatedLoadedAndDeleted()
        ' The random suffix keeps the name distinct from templates that are still stored from
        ' earlier runs.
        Dim strName As String = "Reminder " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            form.txtMsgText.Text = "Dear _#A#_, please pay _#C#_."
            Dim intTemplates As Integer = form.cboTemplate.Items.Count
            ' Expect queues the answer for the next prompt. Cancelling the name prompt must leave
            ' the template list unchanged.
            s.Expect(s.Reply(DialogResult.Cancel))
            form.btnSaveTemplate.PerformClick()
            Assert.Equal(intTemplates, form.cboTemplate.Items.Count)
            s.Expect(s.Type(strName))
            form.btnSaveTemplate.PerformClick()
            Assert.Equal("Template Added Successfully.", form.lblProcessStatus.Text)
            form.txtMsgText.Text = "Dear _#A#_, kindly pay _#C#_."
            form.txtDltTmplId.Text = "1107160000000012345"
            ' Saving under a name that already exists updates that template instead of adding a
            ' second one.
            s.Expect(s.Type(strName))
            form.btnSaveTemplate.PerformClick()
            Assert.Equal("Template Updated Successfully.", form.lblProcessStatus.Text)
            form.Dispose()

            ' A new form must still list the template, so it is stored outside the disposed form.
            Dim again As frmSendWA = s.SendForm()
            Assert.Contains(strName, again.cboTemplate.Items.Cast(Of String)())
            again.cboTemplate.SelectedItem = strName
            Assert.Equal("Dear _#A#_, kindly pay _#C#_.", again.txtMsgText.Text)
            Assert.Equal("1107160000000012345", again.txtDltTmplId.Text)
            again.btnDeleteTemplate.PerformClick()
            Assert.Equal("Template Deleted Successfully.", again.lblProcessStatus.Text)
            Assert.DoesNotContain(strName, again.cboTemplate.Items.Cast(Of String)())
            ' Seen records the title of each prompt that was shown. All three saves asked through
            ' an "Add Template" prompt.
            Assert.Equal({"Add Template", "Add Template", "Add Template"}, s.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub CloseStoresTheEntriesThatTheNextFormRestores()
        Using s As New Session()
            Dim form As frmSendWA = s.SendForm()
            form.chkColHeaders.Checked = True
            form.cboMobileColNo.Text = "B"
            form.txtMsgText.Text = "Dear _#A#_"
            form.chkAppendSignature.Checked = True
            form.txtSignature.Text = " - Contoso"
            form.optSubmitToSelection.Checked = True
            ' Cancel only hides the form. The entries made above must be stored so that the next
            ' form can restore them.
            form.btnCancel.PerformClick()
            Assert.False(form.Visible)
            form.Dispose()

            Dim again As frmSendWA = s.SendForm()
            Assert.True(again.chkColHeaders.Checked)
            Assert.Equal("B", again.cboMobileColNo.Text)
            Assert.Equal("Dear _#A#_", again.txtMsgText.Text)
            Assert.True(again.chkAppendSignature.Checked)
            Assert.Equal(" - Contoso", again.txtSignature.Text)
            Assert.True(again.optSubmitToSelection.Checked)
            again.btnClearText.PerformClick()
            Assert.Equal("", again.txtMsgText.Text)
            ' Escape in the message box hides the form, just as Cancel does.
            Session.Press(again.txtMsgText, Keys.Escape, ChrW(27))
            Assert.False(again.Visible)
        End Using
    End Sub
End Class
