<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendWA
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendWA))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblErrorMsg = New System.Windows.Forms.Label()
        Me.lblProcessStatus = New System.Windows.Forms.Label()
        Me.pnlContent = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.optFromUserEntered = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMobileNos = New System.Windows.Forms.TextBox()
        Me.btnRemoveAttachment = New System.Windows.Forms.Button()
        Me.lblAttachment = New System.Windows.Forms.Label()
        Me.btnAttachment = New System.Windows.Forms.Button()
        Me.optSelectFromRecentMsg = New System.Windows.Forms.RadioButton()
        Me.txtDltTmplId = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.optSubmitToSelection = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.optSubmitToAll = New System.Windows.Forms.RadioButton()
        Me.btnDeleteTemplate = New System.Windows.Forms.Button()
        Me.btnSaveTemplate = New System.Windows.Forms.Button()
        Me.btnClearText = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.txtSignature = New System.Windows.Forms.TextBox()
        Me.chkAppendSignature = New System.Windows.Forms.CheckBox()
        Me.cboTemplate = New System.Windows.Forms.ComboBox()
        Me.txtMsgText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMobileColNo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlColList = New System.Windows.Forms.Panel()
        Me.chkColHeaders = New System.Windows.Forms.CheckBox()
        Me.lstColList = New System.Windows.Forms.ListBox()
        Me.pnlLogo = New System.Windows.Forms.Panel()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnRestartService = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlMain.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        Me.pnlColList.SuspendLayout()
        Me.pnlLogo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlFooter)
        Me.pnlMain.Controls.Add(Me.pnlContent)
        Me.pnlMain.Controls.Add(Me.pnlLogo)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(13, 0)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(879, 628)
        Me.pnlMain.TabIndex = 0
        '
        'pnlFooter
        '
        Me.pnlFooter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFooter.Controls.Add(Me.lblErrorMsg)
        Me.pnlFooter.Controls.Add(Me.lblProcessStatus)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFooter.Location = New System.Drawing.Point(0, 531)
        Me.pnlFooter.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(879, 91)
        Me.pnlFooter.TabIndex = 10
        '
        'lblErrorMsg
        '
        Me.lblErrorMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorMsg.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMsg.Location = New System.Drawing.Point(15, 59)
        Me.lblErrorMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblErrorMsg.Name = "lblErrorMsg"
        Me.lblErrorMsg.Size = New System.Drawing.Size(847, 26)
        Me.lblErrorMsg.TabIndex = 2
        Me.lblErrorMsg.Text = "Error Message"
        Me.ToolTip1.SetToolTip(Me.lblErrorMsg, "Processing Status")
        Me.lblErrorMsg.Visible = False
        '
        'lblProcessStatus
        '
        Me.lblProcessStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessStatus.Location = New System.Drawing.Point(15, 20)
        Me.lblProcessStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProcessStatus.Name = "lblProcessStatus"
        Me.lblProcessStatus.Size = New System.Drawing.Size(847, 43)
        Me.lblProcessStatus.TabIndex = 1
        Me.lblProcessStatus.Text = "Message Text"
        Me.ToolTip1.SetToolTip(Me.lblProcessStatus, "Processing Status")
        '
        'pnlContent
        '
        Me.pnlContent.BackColor = System.Drawing.SystemColors.Control
        Me.pnlContent.Controls.Add(Me.Label6)
        Me.pnlContent.Controls.Add(Me.optFromUserEntered)
        Me.pnlContent.Controls.Add(Me.Label5)
        Me.pnlContent.Controls.Add(Me.txtMobileNos)
        Me.pnlContent.Controls.Add(Me.btnRemoveAttachment)
        Me.pnlContent.Controls.Add(Me.lblAttachment)
        Me.pnlContent.Controls.Add(Me.btnAttachment)
        Me.pnlContent.Controls.Add(Me.optSelectFromRecentMsg)
        Me.pnlContent.Controls.Add(Me.txtDltTmplId)
        Me.pnlContent.Controls.Add(Me.ProgressBar1)
        Me.pnlContent.Controls.Add(Me.btnStop)
        Me.pnlContent.Controls.Add(Me.optSubmitToSelection)
        Me.pnlContent.Controls.Add(Me.Label3)
        Me.pnlContent.Controls.Add(Me.optSubmitToAll)
        Me.pnlContent.Controls.Add(Me.btnDeleteTemplate)
        Me.pnlContent.Controls.Add(Me.btnSaveTemplate)
        Me.pnlContent.Controls.Add(Me.btnClearText)
        Me.pnlContent.Controls.Add(Me.GroupBox2)
        Me.pnlContent.Controls.Add(Me.GroupBox1)
        Me.pnlContent.Controls.Add(Me.btnPreview)
        Me.pnlContent.Controls.Add(Me.btnCancel)
        Me.pnlContent.Controls.Add(Me.btnSubmit)
        Me.pnlContent.Controls.Add(Me.txtSignature)
        Me.pnlContent.Controls.Add(Me.chkAppendSignature)
        Me.pnlContent.Controls.Add(Me.cboTemplate)
        Me.pnlContent.Controls.Add(Me.txtMsgText)
        Me.pnlContent.Controls.Add(Me.Label2)
        Me.pnlContent.Controls.Add(Me.cboMobileColNo)
        Me.pnlContent.Controls.Add(Me.Label1)
        Me.pnlContent.Controls.Add(Me.pnlColList)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContent.Location = New System.Drawing.Point(0, 85)
        Me.pnlContent.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.pnlContent.Size = New System.Drawing.Size(879, 446)
        Me.pnlContent.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(266, 42)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 17)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Type Mobile Numbers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'optFromUserEntered
        '
        Me.optFromUserEntered.AutoSize = True
        Me.optFromUserEntered.Location = New System.Drawing.Point(484, 353)
        Me.optFromUserEntered.Margin = New System.Windows.Forms.Padding(4)
        Me.optFromUserEntered.Name = "optFromUserEntered"
        Me.optFromUserEntered.Size = New System.Drawing.Size(138, 21)
        Me.optFromUserEntered.TabIndex = 38
        Me.optFromUserEntered.Text = "From Typed Nos."
        Me.ToolTip1.SetToolTip(Me.optFromUserEntered, "Select Numbers from WhataApp Msg History")
        Me.optFromUserEntered.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(497, 13)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(179, 17)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "OR Comma Seperated Nos"
        '
        'txtMobileNos
        '
        Me.txtMobileNos.AcceptsReturn = True
        Me.txtMobileNos.BackColor = System.Drawing.SystemColors.Window
        Me.txtMobileNos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMobileNos.Location = New System.Drawing.Point(268, 62)
        Me.txtMobileNos.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMobileNos.MaxLength = 50000
        Me.txtMobileNos.Multiline = True
        Me.txtMobileNos.Name = "txtMobileNos"
        Me.txtMobileNos.Size = New System.Drawing.Size(584, 43)
        Me.txtMobileNos.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.txtMobileNos, "It is recommanded not to use MS Word to compose SMS which will add Unicode charac" & _
        "ters to SMS")
        '
        'btnRemoveAttachment
        '
        Me.btnRemoveAttachment.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRemoveAttachment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveAttachment.Image = My.Resources.Resources.Delete
        Me.btnRemoveAttachment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemoveAttachment.Location = New System.Drawing.Point(754, 305)
        Me.btnRemoveAttachment.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRemoveAttachment.Name = "btnRemoveAttachment"
        Me.btnRemoveAttachment.Size = New System.Drawing.Size(99, 36)
        Me.btnRemoveAttachment.TabIndex = 35
        Me.btnRemoveAttachment.Text = "&Remove"
        Me.btnRemoveAttachment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnRemoveAttachment, "Remove Attachment")
        Me.btnRemoveAttachment.UseVisualStyleBackColor = True
        '
        'lblAttachment
        '
        Me.lblAttachment.AutoSize = True
        Me.lblAttachment.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttachment.Location = New System.Drawing.Point(404, 316)
        Me.lblAttachment.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAttachment.Name = "lblAttachment"
        Me.lblAttachment.Size = New System.Drawing.Size(114, 17)
        Me.lblAttachment.TabIndex = 34
        Me.lblAttachment.Text = "No Attachment"
        Me.ToolTip1.SetToolTip(Me.lblAttachment, "Attachment File Name")
        '
        'btnAttachment
        '
        Me.btnAttachment.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAttachment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAttachment.Image = My.Resources.Resources.Attachment
        Me.btnAttachment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAttachment.Location = New System.Drawing.Point(267, 305)
        Me.btnAttachment.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAttachment.Name = "btnAttachment"
        Me.btnAttachment.Size = New System.Drawing.Size(122, 36)
        Me.btnAttachment.TabIndex = 33
        Me.btnAttachment.Text = "&Attachment"
        Me.btnAttachment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnAttachment, "Attach Document or Media")
        Me.btnAttachment.UseVisualStyleBackColor = True
        '
        'optSelectFromRecentMsg
        '
        Me.optSelectFromRecentMsg.AutoSize = True
        Me.optSelectFromRecentMsg.Checked = True
        Me.optSelectFromRecentMsg.Location = New System.Drawing.Point(349, 351)
        Me.optSelectFromRecentMsg.Margin = New System.Windows.Forms.Padding(4)
        Me.optSelectFromRecentMsg.Name = "optSelectFromRecentMsg"
        Me.optSelectFromRecentMsg.Size = New System.Drawing.Size(130, 21)
        Me.optSelectFromRecentMsg.TabIndex = 24
        Me.optSelectFromRecentMsg.TabStop = True
        Me.optSelectFromRecentMsg.Text = "From WhatsApp"
        Me.ToolTip1.SetToolTip(Me.optSelectFromRecentMsg, "Select Numbers from WhataApp Msg History")
        Me.optSelectFromRecentMsg.UseVisualStyleBackColor = True
        '
        'txtDltTmplId
        '
        Me.txtDltTmplId.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDltTmplId.Location = New System.Drawing.Point(816, 149)
        Me.txtDltTmplId.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDltTmplId.MaxLength = 30
        Me.txtDltTmplId.Name = "txtDltTmplId"
        Me.txtDltTmplId.Size = New System.Drawing.Size(72, 15)
        Me.txtDltTmplId.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.txtDltTmplId, "DLT Template Id")
        Me.txtDltTmplId.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.GreenYellow
        Me.ProgressBar1.Location = New System.Drawing.Point(252, 419)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(617, 20)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 28
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Image = My.Resources.Resources.Delete
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStop.Location = New System.Drawing.Point(589, 377)
        Me.btnStop.Margin = New System.Windows.Forms.Padding(4)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(89, 36)
        Me.btnStop.TabIndex = 27
        Me.btnStop.Text = "S&top"
        Me.btnStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnStop, "Close")
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'optSubmitToSelection
        '
        Me.optSubmitToSelection.AutoSize = True
        Me.optSubmitToSelection.Location = New System.Drawing.Point(627, 351)
        Me.optSubmitToSelection.Margin = New System.Windows.Forms.Padding(4)
        Me.optSubmitToSelection.Name = "optSubmitToSelection"
        Me.optSubmitToSelection.Size = New System.Drawing.Size(95, 21)
        Me.optSubmitToSelection.TabIndex = 25
        Me.optSubmitToSelection.Text = "Sel Range"
        Me.ToolTip1.SetToolTip(Me.optSubmitToSelection, "Submit Msg only to numbers in selected range")
        Me.optSubmitToSelection.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(268, 353)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 17)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Submit to"
        Me.ToolTip1.SetToolTip(Me.Label3, "Submit or Schedule SMS to")
        '
        'optSubmitToAll
        '
        Me.optSubmitToAll.AutoSize = True
        Me.optSubmitToAll.Location = New System.Drawing.Point(731, 351)
        Me.optSubmitToAll.Margin = New System.Windows.Forms.Padding(4)
        Me.optSubmitToAll.Name = "optSubmitToAll"
        Me.optSubmitToAll.Size = New System.Drawing.Size(143, 21)
        Me.optSubmitToAll.TabIndex = 26
        Me.optSubmitToAll.Text = "All Nos. in Column"
        Me.ToolTip1.SetToolTip(Me.optSubmitToAll, "Submit Msg to all numbers in Mobile Number Column")
        Me.optSubmitToAll.UseVisualStyleBackColor = True
        '
        'btnDeleteTemplate
        '
        Me.btnDeleteTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDeleteTemplate.Image = My.Resources.Resources.Delete
        Me.btnDeleteTemplate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteTemplate.Location = New System.Drawing.Point(771, 110)
        Me.btnDeleteTemplate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteTemplate.Name = "btnDeleteTemplate"
        Me.btnDeleteTemplate.Size = New System.Drawing.Size(82, 31)
        Me.btnDeleteTemplate.TabIndex = 17
        Me.btnDeleteTemplate.Text = "Delete"
        Me.btnDeleteTemplate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnDeleteTemplate, "Delete selected template")
        Me.btnDeleteTemplate.UseVisualStyleBackColor = True
        '
        'btnSaveTemplate
        '
        Me.btnSaveTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSaveTemplate.Image = My.Resources.Resources.Save
        Me.btnSaveTemplate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveTemplate.Location = New System.Drawing.Point(680, 110)
        Me.btnSaveTemplate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveTemplate.Name = "btnSaveTemplate"
        Me.btnSaveTemplate.Size = New System.Drawing.Size(82, 31)
        Me.btnSaveTemplate.TabIndex = 16
        Me.btnSaveTemplate.Text = "Save"
        Me.btnSaveTemplate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSaveTemplate, "Update / Save SMS Text as Template")
        Me.btnSaveTemplate.UseVisualStyleBackColor = True
        '
        'btnClearText
        '
        Me.btnClearText.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClearText.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClearText.Location = New System.Drawing.Point(339, 142)
        Me.btnClearText.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClearText.Name = "btnClearText"
        Me.btnClearText.Size = New System.Drawing.Size(73, 25)
        Me.btnClearText.TabIndex = 18
        Me.btnClearText.Text = "C&lear"
        Me.btnClearText.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnClearText, "Clear SMS Text")
        Me.btnClearText.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(423, 158)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(448, 2)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(247, 39)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(627, 2)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        '
        'btnPreview
        '
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.Image = My.Resources.Resources.Search
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(349, 377)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(112, 36)
        Me.btnPreview.TabIndex = 7
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = My.Resources.Resources._Exit
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(688, 377)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 36)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnCancel, "Close")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSubmit
        '
        Me.btnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.Image = My.Resources.Resources.Whatsapp
        Me.btnSubmit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSubmit.Location = New System.Drawing.Point(469, 378)
        Me.btnSubmit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(112, 36)
        Me.btnSubmit.TabIndex = 8
        Me.btnSubmit.Text = "&Submit"
        Me.btnSubmit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSubmit, "Submit Message or Media")
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'txtSignature
        '
        Me.txtSignature.BackColor = System.Drawing.SystemColors.Window
        Me.txtSignature.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSignature.Enabled = False
        Me.txtSignature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignature.Location = New System.Drawing.Point(499, 281)
        Me.txtSignature.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSignature.Name = "txtSignature"
        Me.txtSignature.Size = New System.Drawing.Size(353, 16)
        Me.txtSignature.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtSignature, "Signature Text to be added at the end of SMS Text for every SMS")
        '
        'chkAppendSignature
        '
        Me.chkAppendSignature.AutoSize = True
        Me.chkAppendSignature.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkAppendSignature.Location = New System.Drawing.Point(268, 278)
        Me.chkAppendSignature.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAppendSignature.Name = "chkAppendSignature"
        Me.chkAppendSignature.Size = New System.Drawing.Size(218, 21)
        Me.chkAppendSignature.TabIndex = 2
        Me.chkAppendSignature.Text = "&Append Signature to Message"
        Me.ToolTip1.SetToolTip(Me.chkAppendSignature, "Check to append signature at end of SMS Text")
        Me.chkAppendSignature.UseVisualStyleBackColor = True
        '
        'cboTemplate
        '
        Me.cboTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboTemplate.FormattingEnabled = True
        Me.cboTemplate.Location = New System.Drawing.Point(268, 113)
        Me.cboTemplate.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTemplate.Name = "cboTemplate"
        Me.cboTemplate.Size = New System.Drawing.Size(144, 24)
        Me.cboTemplate.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cboTemplate, "Select Template")
        '
        'txtMsgText
        '
        Me.txtMsgText.AcceptsReturn = True
        Me.txtMsgText.BackColor = System.Drawing.SystemColors.Window
        Me.txtMsgText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMsgText.Location = New System.Drawing.Point(268, 174)
        Me.txtMsgText.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMsgText.MaxLength = 50000
        Me.txtMsgText.Multiline = True
        Me.txtMsgText.Name = "txtMsgText"
        Me.txtMsgText.Size = New System.Drawing.Size(584, 99)
        Me.txtMsgText.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtMsgText, "It is recommanded not to use MS Word to compose SMS which will add Unicode charac" & _
        "ters to SMS")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(264, 145)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "&Message"
        '
        'cboMobileColNo
        '
        Me.cboMobileColNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboMobileColNo.FormattingEnabled = True
        Me.cboMobileColNo.Location = New System.Drawing.Point(403, 9)
        Me.cboMobileColNo.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMobileColNo.Name = "cboMobileColNo"
        Me.cboMobileColNo.Size = New System.Drawing.Size(83, 24)
        Me.cboMobileColNo.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cboMobileColNo, "Select Column Containing Mobile Numbers")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(245, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Mobile &Number Column"
        '
        'pnlColList
        '
        Me.pnlColList.BackColor = System.Drawing.Color.Transparent
        Me.pnlColList.Controls.Add(Me.chkColHeaders)
        Me.pnlColList.Controls.Add(Me.lstColList)
        Me.pnlColList.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlColList.Location = New System.Drawing.Point(13, 0)
        Me.pnlColList.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlColList.Name = "pnlColList"
        Me.pnlColList.Padding = New System.Windows.Forms.Padding(0, 37, 0, 0)
        Me.pnlColList.Size = New System.Drawing.Size(224, 446)
        Me.pnlColList.TabIndex = 3
        '
        'chkColHeaders
        '
        Me.chkColHeaders.AutoSize = True
        Me.chkColHeaders.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkColHeaders.Location = New System.Drawing.Point(27, 9)
        Me.chkColHeaders.Margin = New System.Windows.Forms.Padding(4)
        Me.chkColHeaders.Name = "chkColHeaders"
        Me.chkColHeaders.Size = New System.Drawing.Size(166, 21)
        Me.chkColHeaders.TabIndex = 0
        Me.chkColHeaders.Text = "Data has &Header Row"
        Me.ToolTip1.SetToolTip(Me.chkColHeaders, "Check if first data row has column headings")
        Me.chkColHeaders.UseVisualStyleBackColor = True
        '
        'lstColList
        '
        Me.lstColList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstColList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstColList.FormattingEnabled = True
        Me.lstColList.ItemHeight = 16
        Me.lstColList.Location = New System.Drawing.Point(0, 37)
        Me.lstColList.Margin = New System.Windows.Forms.Padding(4)
        Me.lstColList.Name = "lstColList"
        Me.lstColList.Size = New System.Drawing.Size(224, 409)
        Me.lstColList.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.lstColList, "Data Columns")
        '
        'pnlLogo
        '
        Me.pnlLogo.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlLogo.Controls.Add(Me.btnSettings)
        Me.pnlLogo.Controls.Add(Me.btnRestartService)
        Me.pnlLogo.Controls.Add(Me.Label4)
        Me.pnlLogo.Controls.Add(Me.btnConnect)
        Me.pnlLogo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLogo.Location = New System.Drawing.Point(0, 0)
        Me.pnlLogo.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlLogo.Name = "pnlLogo"
        Me.pnlLogo.Size = New System.Drawing.Size(879, 85)
        Me.pnlLogo.TabIndex = 1
        '
        'btnSettings
        '
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettings.ForeColor = System.Drawing.Color.White
        Me.btnSettings.Image = My.Resources.Resources.gear_32
        Me.btnSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSettings.Location = New System.Drawing.Point(826, 24)
        Me.btnSettings.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(43, 36)
        Me.btnSettings.TabIndex = 37
        Me.btnSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSettings, "Settings (Set API Base Url)")
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnRestartService
        '
        Me.btnRestartService.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestartService.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestartService.ForeColor = System.Drawing.Color.White
        Me.btnRestartService.Image = My.Resources.Resources.Restart24
        Me.btnRestartService.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestartService.Location = New System.Drawing.Point(222, 57)
        Me.btnRestartService.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRestartService.Name = "btnRestartService"
        Me.btnRestartService.Size = New System.Drawing.Size(167, 36)
        Me.btnRestartService.TabIndex = 36
        Me.btnRestartService.Text = "Restart Service"
        Me.btnRestartService.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnRestartService, "Connect / Disconnect")
        Me.btnRestartService.UseVisualStyleBackColor = True
        Me.btnRestartService.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(18, 28)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(210, 25)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Personal Messanger"
        Me.ToolTip1.SetToolTip(Me.Label4, "Attachment File Name")
        '
        'btnConnect
        '
        Me.btnConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.ForeColor = System.Drawing.Color.White
        Me.btnConnect.Image = My.Resources.Resources.ConnectToServer32
        Me.btnConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConnect.Location = New System.Drawing.Point(536, 24)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(4)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(282, 36)
        Me.btnConnect.TabIndex = 9
        Me.btnConnect.Text = "C&onnect to Messaging API"
        Me.btnConnect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnConnect, "Connect / Disconnect")
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmSendWA
        '
        Me.AcceptButton = Me.btnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(905, 640)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSendWA"
        Me.Padding = New System.Windows.Forms.Padding(13, 0, 13, 12)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send Message, Media or Document"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlContent.ResumeLayout(False)
        Me.pnlContent.PerformLayout()
        Me.pnlColList.ResumeLayout(False)
        Me.pnlColList.PerformLayout()
        Me.pnlLogo.ResumeLayout(False)
        Me.pnlLogo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As Panel
    Friend WithEvents pnlContent As Panel
    Friend WithEvents txtSignature As TextBox
    Friend WithEvents chkAppendSignature As CheckBox
    Friend WithEvents cboTemplate As ComboBox
    Friend WithEvents txtMsgText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cboMobileColNo As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlColList As Panel
    Friend WithEvents chkColHeaders As CheckBox
    Friend WithEvents lstColList As ListBox
    Friend WithEvents pnlFooter As Panel
    Friend WithEvents btnSubmit As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnPreview As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents lblProcessStatus As Label
    Friend WithEvents btnClearText As Button
    Friend WithEvents btnSaveTemplate As Button
    Friend WithEvents btnDeleteTemplate As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label3 As Label
    Friend WithEvents optSubmitToAll As RadioButton
    Friend WithEvents optSubmitToSelection As RadioButton
    Friend WithEvents btnStop As Button
    Friend WithEvents lblErrorMsg As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents txtDltTmplId As TextBox
    Friend WithEvents optSelectFromRecentMsg As RadioButton
    Friend WithEvents lblAttachment As Label
    Friend WithEvents btnAttachment As Button
    Friend WithEvents btnRemoveAttachment As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents pnlLogo As Panel
    Friend WithEvents btnConnect As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents optFromUserEntered As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents txtMobileNos As TextBox
    Friend WithEvents btnRestartService As Button
    Friend WithEvents btnSettings As Button
    Friend WithEvents Label6 As Label
End Class
