<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgSelectWAContacts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSelectWAContacts))
        Me.dgvContacts = New System.Windows.Forms.DataGridView()
        Me.GroupImg = New System.Windows.Forms.DataGridViewImageColumn()
        Me.isGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contactName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoneNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unreadMessages = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtContacts = New System.Windows.Forms.TextBox()
        Me.txtPhoneNo = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dgvContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvContacts
        '
        Me.dgvContacts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvContacts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupImg, Me.isGroup, Me.contactName, Me.phoneNumber, Me.unreadMessages})
        Me.dgvContacts.Location = New System.Drawing.Point(12, 88)
        Me.dgvContacts.Name = "dgvContacts"
        Me.dgvContacts.ReadOnly = True
        Me.dgvContacts.RowHeadersVisible = False
        Me.dgvContacts.RowTemplate.Height = 35
        Me.dgvContacts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvContacts.Size = New System.Drawing.Size(651, 336)
        Me.dgvContacts.TabIndex = 10
        '
        'GroupImg
        '
        Me.GroupImg.HeaderText = "Group"
        Me.GroupImg.Name = "GroupImg"
        Me.GroupImg.ReadOnly = True
        Me.GroupImg.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GroupImg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.GroupImg.Width = 60
        '
        'isGroup
        '
        Me.isGroup.DataPropertyName = "isGroup"
        Me.isGroup.HeaderText = "BoolHidden"
        Me.isGroup.Name = "isGroup"
        Me.isGroup.ReadOnly = True
        Me.isGroup.Visible = False
        Me.isGroup.Width = 5
        '
        'contactName
        '
        Me.contactName.DataPropertyName = "contactName"
        Me.contactName.HeaderText = "Contact Name"
        Me.contactName.Name = "contactName"
        Me.contactName.ReadOnly = True
        Me.contactName.Width = 280
        '
        'phoneNumber
        '
        Me.phoneNumber.DataPropertyName = "phoneNumber"
        Me.phoneNumber.HeaderText = "Phone No."
        Me.phoneNumber.Name = "phoneNumber"
        Me.phoneNumber.ReadOnly = True
        Me.phoneNumber.Width = 180
        '
        'unreadMessages
        '
        Me.unreadMessages.DataPropertyName = "unreadMessages"
        Me.unreadMessages.HeaderText = "Unread"
        Me.unreadMessages.Name = "unreadMessages"
        Me.unreadMessages.ReadOnly = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(228, 18)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(171, 20)
        Me.lblTitle.TabIndex = 35
        Me.lblTitle.Text = "Loading Contacts..."
        '
        'txtContacts
        '
        Me.txtContacts.BackColor = System.Drawing.SystemColors.Window
        Me.txtContacts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContacts.Location = New System.Drawing.Point(77, 60)
        Me.txtContacts.Margin = New System.Windows.Forms.Padding(4)
        Me.txtContacts.Name = "txtContacts"
        Me.txtContacts.Size = New System.Drawing.Size(264, 16)
        Me.txtContacts.TabIndex = 37
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhoneNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPhoneNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhoneNo.Location = New System.Drawing.Point(360, 60)
        Me.txtPhoneNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(175, 16)
        Me.txtPhoneNo.TabIndex = 38
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = My.Resources.Delete
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(355, 437)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(99, 36)
        Me.btnCancel.TabIndex = 36
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSubmit
        '
        Me.btnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.Image = My.Resources.Whatsapp
        Me.btnSubmit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSubmit.Location = New System.Drawing.Point(212, 437)
        Me.btnSubmit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(112, 36)
        Me.btnSubmit.TabIndex = 9
        Me.btnSubmit.Text = "&Submit"
        Me.btnSubmit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 57)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 20)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Search"
        '
        'dlgSelectWAContacts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 483)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPhoneNo)
        Me.Controls.Add(Me.txtContacts)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.dgvContacts)
        Me.Controls.Add(Me.btnSubmit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSelectWAContacts"
        Me.Text = "Select Contacts"
        CType(Me.dgvContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents dgvContacts As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupImg As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents isGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents contactName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoneNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unreadMessages As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtContacts As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
