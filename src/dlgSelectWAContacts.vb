''' <summary>
''' Lets the user pick one or more chats, loaded asynchronously from WAProAPI when the form opens,
''' and hands back their phone numbers. Binding the chat list to the grid fires the binding handler,
''' which gives each row a group or individual image. The name and phone search boxes highlight the
''' first matching cell and share the remembered cell position, so each new search resets the
''' previous highlight to white. Submit joins the selected rows' numbers into the public field,
''' which the caller reads after an OK result.
''' </summary>
Public Class dlgSelectWAContacts

    Public strSelMobileNos As String
    ''' <summary>
    ''' Row and column of the cell last highlighted by either search, starting at the first cell.
    ''' </summary>
    Dim SearchRowIndex As Integer = 0
    Dim SearchColIndex As Integer = 0

    Private Sub dgvContacts_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles dgvContacts.DataBindingComplete

        For Each row In dgvContacts.Rows
            ' The isGroup cell value is used directly as the True/False test.
            If row.Cells("isGroup").Value Then
                row.Cells("GroupImg").Value = My.Resources.Group
            Else
                row.Cells("GroupImg").Value = My.Resources.Individual
            End If
        Next

    End Sub

    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click

        If dgvContacts.Rows.GetRowCount(DataGridViewElementStates.Selected) = 0 Then
            MsgBox("Select Contacts to send Message or Click Cancel.")
        Else
            For Each row In dgvContacts.SelectedRows
                ' Each number is followed by a comma, so rows with 111 and 222 give "111,222,"
                ' before the trim below.
                strSelMobileNos += row.Cells("phoneNumber").Value + ","
            Next

            strSelMobileNos = strSelMobileNos.Trim(","c)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If


    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' On a form shown as a dialog, setting DialogResult alone closes it and returns Cancel to
        ' the caller.
        Me.DialogResult = DialogResult.Cancel

    End Sub


    Private Sub dgvContacts_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvContacts.SelectionChanged

        lblTitle.Text = dgvContacts.Rows.GetRowCount(DataGridViewElementStates.Selected).ToString + " Selected"
    End Sub

    Private Sub dlgSelectWAContacts_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub txtContacts_TextChanged(sender As Object, e As EventArgs) Handles txtContacts.TextChanged
        Dim oCells As DataGridViewCell
        ' Nothing to search or highlight before the chats are listed, or when there are none.
        If dgvContacts.Rows.Count = 0 Then Exit Sub
        ' Clears the previous highlight first, even if the new text is empty.
        dgvContacts.Rows(SearchRowIndex).Cells(SearchColIndex).Style.BackColor = System.Drawing.Color.White

        If txtContacts.Text <> "" Then

            For Each row As DataGridViewRow In dgvContacts.Rows

                oCells = row.Cells("contactName")
                ' Case-insensitive substring test; Exit For keeps only the first matching row
                ' highlighted.
                If oCells.Value.ToString.ToLower.Contains(txtContacts.Text.ToLower) Then

                    oCells.Style.BackColor = System.Drawing.Color.Yellow
                    SearchRowIndex = row.Index
                    SearchColIndex = dgvContacts.Columns("contactName").Index
                    Exit For

                End If
            Next
            ' With no match the index is unchanged, so the grid scrolls back to the earlier match
            ' or the first row.
            dgvContacts.FirstDisplayedScrollingRowIndex = SearchRowIndex
        End If
        dgvContacts.Invalidate()
    End Sub

    Private Sub txtPhoneNo_TextChanged(sender As Object, e As EventArgs) Handles txtPhoneNo.TextChanged
        Dim oCells As DataGridViewCell
        If dgvContacts.Rows.Count = 0 Then Exit Sub
        dgvContacts.Rows(SearchRowIndex).Cells(SearchColIndex).Style.BackColor = System.Drawing.Color.White

        If txtPhoneNo.Text <> "" Then

            For Each row As DataGridViewRow In dgvContacts.Rows

                oCells = row.Cells("phoneNumber")
                If oCells.Value.ToString.ToLower.Contains(txtPhoneNo.Text.ToLower) Then

                    oCells.Style.BackColor = System.Drawing.Color.Yellow
                    SearchRowIndex = row.Index
                    SearchColIndex = dgvContacts.Columns("phoneNumber").Index
                    Exit For

                End If
            Next
            dgvContacts.FirstDisplayedScrollingRowIndex = SearchRowIndex
        End If
        dgvContacts.Invalidate()
    End Sub


    Private Async Sub dlgSelectWAContacts_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor show before the request starts.
        System.Windows.Forms.Application.DoEvents()

        ' Until this completes the grid has no rows, so both searches exit early.
        Dim tResp As WAProAPI.TxnRespWithChatDetails = Await WAProAPI.APIMethods.GetChatsAsync()

        ' Binding raises DataBindingComplete, which fills in the row images.
        dgvContacts.DataSource = tResp.data

        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        lblTitle.Text = "Select Contact(s)"

    End Sub

End Class
