<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FilerUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnDeleteFiler = New System.Windows.Forms.Button()
        Me.btnEditFilerDetails = New System.Windows.Forms.Button()
        Me.lblPayerAddress = New System.Windows.Forms.Label()
        Me.lblTaxId = New System.Windows.Forms.Label()
        Me.lblFilerName2 = New System.Windows.Forms.Label()
        Me.lblFilerName1 = New System.Windows.Forms.Label()
        Me.lblTotalRecipients = New System.Windows.Forms.Label()
        Me.lblTIN = New System.Windows.Forms.Label()
        Me.lbPayerDetails = New System.Windows.Forms.Label()
        Me.btnNewRecipient = New System.Windows.Forms.Button()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdEmpList = New System.Windows.Forms.Button()
        Me.btnRecipientEdit = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lbRecipientList = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.dgvRecipients = New System.Windows.Forms.DataGridView()
        Me.colRecipientId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRecipientTaxId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRecipientFullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRecipientPersonCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbSearch = New System.Windows.Forms.Label()
        CType(Me.dgvRecipients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDeleteFiler
        '
        Me.btnDeleteFiler.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteFiler.BackColor = System.Drawing.SystemColors.Control
        Me.btnDeleteFiler.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDeleteFiler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDeleteFiler.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteFiler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDeleteFiler.Location = New System.Drawing.Point(17, 138)
        Me.btnDeleteFiler.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDeleteFiler.Name = "btnDeleteFiler"
        Me.btnDeleteFiler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDeleteFiler.Size = New System.Drawing.Size(113, 31)
        Me.btnDeleteFiler.TabIndex = 49
        Me.btnDeleteFiler.TabStop = False
        Me.btnDeleteFiler.Text = "Delete Payer"
        Me.btnDeleteFiler.UseVisualStyleBackColor = False
        Me.btnDeleteFiler.Visible = False
        '
        'btnEditFilerDetails
        '
        Me.btnEditFilerDetails.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnEditFilerDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEditFilerDetails.Enabled = False
        Me.btnEditFilerDetails.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnEditFilerDetails.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnEditFilerDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditFilerDetails.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnEditFilerDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditFilerDetails.Location = New System.Drawing.Point(563, 12)
        Me.btnEditFilerDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEditFilerDetails.Name = "btnEditFilerDetails"
        Me.btnEditFilerDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEditFilerDetails.Size = New System.Drawing.Size(127, 31)
        Me.btnEditFilerDetails.TabIndex = 41
        Me.btnEditFilerDetails.Text = "View / Edit"
        Me.btnEditFilerDetails.UseVisualStyleBackColor = False
        '
        'lblPayerAddress
        '
        Me.lblPayerAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblPayerAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayerAddress.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayerAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPayerAddress.Location = New System.Drawing.Point(333, 71)
        Me.lblPayerAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPayerAddress.Name = "lblPayerAddress"
        Me.lblPayerAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayerAddress.Size = New System.Drawing.Size(360, 95)
        Me.lblPayerAddress.TabIndex = 46
        '
        'lblTaxId
        '
        Me.lblTaxId.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxId.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxId.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTaxId.Location = New System.Drawing.Point(393, 48)
        Me.lblTaxId.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaxId.Name = "lblTaxId"
        Me.lblTaxId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxId.Size = New System.Drawing.Size(161, 20)
        Me.lblTaxId.TabIndex = 45
        Me.lblTaxId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFilerName2
        '
        Me.lblFilerName2.BackColor = System.Drawing.Color.Transparent
        Me.lblFilerName2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFilerName2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilerName2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFilerName2.Location = New System.Drawing.Point(16, 71)
        Me.lblFilerName2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFilerName2.Name = "lblFilerName2"
        Me.lblFilerName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFilerName2.Size = New System.Drawing.Size(307, 43)
        Me.lblFilerName2.TabIndex = 44
        Me.lblFilerName2.UseMnemonic = False
        '
        'lblFilerName1
        '
        Me.lblFilerName1.BackColor = System.Drawing.Color.Transparent
        Me.lblFilerName1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFilerName1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilerName1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFilerName1.Location = New System.Drawing.Point(16, 48)
        Me.lblFilerName1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFilerName1.Name = "lblFilerName1"
        Me.lblFilerName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFilerName1.Size = New System.Drawing.Size(307, 20)
        Me.lblFilerName1.TabIndex = 43
        Me.lblFilerName1.UseMnemonic = False
        '
        'lblTotalRecipients
        '
        Me.lblTotalRecipients.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalRecipients.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalRecipients.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRecipients.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalRecipients.Location = New System.Drawing.Point(175, 176)
        Me.lblTotalRecipients.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalRecipients.Name = "lblTotalRecipients"
        Me.lblTotalRecipients.Size = New System.Drawing.Size(76, 20)
        Me.lblTotalRecipients.TabIndex = 42
        Me.lblTotalRecipients.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTIN
        '
        Me.lblTIN.BackColor = System.Drawing.Color.Transparent
        Me.lblTIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTIN.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTIN.Location = New System.Drawing.Point(333, 46)
        Me.lblTIN.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTIN.Name = "lblTIN"
        Me.lblTIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTIN.Size = New System.Drawing.Size(60, 23)
        Me.lblTIN.TabIndex = 40
        Me.lblTIN.Text = "Tax Id: "
        Me.lblTIN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTIN.Visible = False
        '
        'lbPayerDetails
        '
        Me.lbPayerDetails.AutoSize = True
        Me.lbPayerDetails.BackColor = System.Drawing.Color.Transparent
        Me.lbPayerDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPayerDetails.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPayerDetails.ForeColor = System.Drawing.Color.Blue
        Me.lbPayerDetails.Location = New System.Drawing.Point(11, 15)
        Me.lbPayerDetails.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbPayerDetails.Name = "lbPayerDetails"
        Me.lbPayerDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPayerDetails.Size = New System.Drawing.Size(174, 18)
        Me.lbPayerDetails.TabIndex = 39
        Me.lbPayerDetails.Text = "Payer/Company Details:"
        '
        'btnNewRecipient
        '
        Me.btnNewRecipient.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNewRecipient.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNewRecipient.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNewRecipient.Enabled = False
        Me.btnNewRecipient.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnNewRecipient.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnNewRecipient.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewRecipient.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnNewRecipient.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNewRecipient.Location = New System.Drawing.Point(205, 437)
        Me.btnNewRecipient.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNewRecipient.Name = "btnNewRecipient"
        Me.btnNewRecipient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNewRecipient.Size = New System.Drawing.Size(213, 31)
        Me.btnNewRecipient.TabIndex = 51
        Me.btnNewRecipient.TabStop = False
        Me.btnNewRecipient.Text = "Add Recipients Manually"
        Me.btnNewRecipient.UseVisualStyleBackColor = False
        '
        'cmdImport
        '
        Me.cmdImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdImport.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImport.Enabled = False
        Me.cmdImport.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdImport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImport.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImport.Location = New System.Drawing.Point(15, 437)
        Me.cmdImport.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImport.Size = New System.Drawing.Size(167, 31)
        Me.cmdImport.TabIndex = 53
        Me.cmdImport.Text = "Import Recipients"
        Me.cmdImport.UseVisualStyleBackColor = False
        '
        'cmdEmpList
        '
        Me.cmdEmpList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEmpList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEmpList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEmpList.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdEmpList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdEmpList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEmpList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEmpList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEmpList.Location = New System.Drawing.Point(423, 433)
        Me.cmdEmpList.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdEmpList.Name = "cmdEmpList"
        Me.cmdEmpList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEmpList.Size = New System.Drawing.Size(80, 31)
        Me.cmdEmpList.TabIndex = 59
        Me.cmdEmpList.TabStop = False
        Me.cmdEmpList.Text = "Payee List"
        Me.cmdEmpList.UseVisualStyleBackColor = False
        Me.cmdEmpList.Visible = False
        '
        'btnRecipientEdit
        '
        Me.btnRecipientEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRecipientEdit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRecipientEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRecipientEdit.Enabled = False
        Me.btnRecipientEdit.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnRecipientEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnRecipientEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecipientEdit.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnRecipientEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRecipientEdit.Location = New System.Drawing.Point(509, 437)
        Me.btnRecipientEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRecipientEdit.Name = "btnRecipientEdit"
        Me.btnRecipientEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRecipientEdit.Size = New System.Drawing.Size(180, 31)
        Me.btnRecipientEdit.TabIndex = 56
        Me.btnRecipientEdit.Text = "View / Edit Recipient"
        Me.btnRecipientEdit.UseVisualStyleBackColor = False
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsReturn = True
        Me.txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSearch.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSearch.Location = New System.Drawing.Point(520, 171)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.MaxLength = 40
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSearch.Size = New System.Drawing.Size(168, 26)
        Me.txtSearch.TabIndex = 57
        Me.txtSearch.TabStop = False
        Me.txtSearch.Visible = False
        '
        'lbRecipientList
        '
        Me.lbRecipientList.AutoSize = True
        Me.lbRecipientList.BackColor = System.Drawing.Color.Transparent
        Me.lbRecipientList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbRecipientList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRecipientList.ForeColor = System.Drawing.Color.Blue
        Me.lbRecipientList.Location = New System.Drawing.Point(16, 176)
        Me.lbRecipientList.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbRecipientList.Name = "lbRecipientList"
        Me.lbRecipientList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbRecipientList.Size = New System.Drawing.Size(143, 18)
        Me.lbRecipientList.TabIndex = 58
        Me.lbRecipientList.Text = "Recipients/Payees:"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Margin = New System.Windows.Forms.Padding(4)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 473)
        Me.Splitter1.TabIndex = 60
        Me.Splitter1.TabStop = False
        '
        'dgvRecipients
        '
        Me.dgvRecipients.AllowUserToAddRows = False
        Me.dgvRecipients.AllowUserToDeleteRows = False
        Me.dgvRecipients.AllowUserToOrderColumns = True
        Me.dgvRecipients.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvRecipients.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRecipients.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRecipients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecipients.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRecipientId, Me.colRecipientTaxId, Me.colRecipientFullName, Me.colRecipientPersonCompany})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRecipients.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRecipients.Location = New System.Drawing.Point(13, 203)
        Me.dgvRecipients.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvRecipients.MultiSelect = False
        Me.dgvRecipients.Name = "dgvRecipients"
        Me.dgvRecipients.ReadOnly = True
        Me.dgvRecipients.RowHeadersVisible = False
        Me.dgvRecipients.RowHeadersWidth = 51
        Me.dgvRecipients.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvRecipients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRecipients.Size = New System.Drawing.Size(676, 224)
        Me.dgvRecipients.TabIndex = 61
        '
        'colRecipientId
        '
        Me.colRecipientId.DataPropertyName = "Id"
        Me.colRecipientId.HeaderText = "Id"
        Me.colRecipientId.MinimumWidth = 6
        Me.colRecipientId.Name = "colRecipientId"
        Me.colRecipientId.ReadOnly = True
        Me.colRecipientId.Visible = False
        Me.colRecipientId.Width = 125
        '
        'colRecipientTaxId
        '
        Me.colRecipientTaxId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colRecipientTaxId.DataPropertyName = "TaxId"
        Me.colRecipientTaxId.HeaderText = "Tax Id"
        Me.colRecipientTaxId.MinimumWidth = 6
        Me.colRecipientTaxId.Name = "colRecipientTaxId"
        Me.colRecipientTaxId.ReadOnly = True
        Me.colRecipientTaxId.Width = 79
        '
        'colRecipientFullName
        '
        Me.colRecipientFullName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colRecipientFullName.DataPropertyName = "AllName"
        Me.colRecipientFullName.HeaderText = "Name"
        Me.colRecipientFullName.MinimumWidth = 15
        Me.colRecipientFullName.Name = "colRecipientFullName"
        Me.colRecipientFullName.ReadOnly = True
        Me.colRecipientFullName.Width = 77
        '
        'colRecipientPersonCompany
        '
        Me.colRecipientPersonCompany.DataPropertyName = "EntityName2"
        Me.colRecipientPersonCompany.HeaderText = "(Company)"
        Me.colRecipientPersonCompany.MinimumWidth = 6
        Me.colRecipientPersonCompany.Name = "colRecipientPersonCompany"
        Me.colRecipientPersonCompany.ReadOnly = True
        Me.colRecipientPersonCompany.Width = 381
        '
        'lbSearch
        '
        Me.lbSearch.AutoSize = True
        Me.lbSearch.BackColor = System.Drawing.Color.Transparent
        Me.lbSearch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSearch.Location = New System.Drawing.Point(350, 176)
        Me.lbSearch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbSearch.Name = "lbSearch"
        Me.lbSearch.Size = New System.Drawing.Size(152, 18)
        Me.lbSearch.TabIndex = 62
        Me.lbSearch.Text = "Search (Recipients):"
        Me.lbSearch.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbSearch.Visible = False
        '
        'FilerUc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.lbSearch)
        Me.Controls.Add(Me.dgvRecipients)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.btnNewRecipient)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.cmdEmpList)
        Me.Controls.Add(Me.btnRecipientEdit)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lbRecipientList)
        Me.Controls.Add(Me.btnDeleteFiler)
        Me.Controls.Add(Me.btnEditFilerDetails)
        Me.Controls.Add(Me.lblPayerAddress)
        Me.Controls.Add(Me.lblTaxId)
        Me.Controls.Add(Me.lblFilerName2)
        Me.Controls.Add(Me.lblFilerName1)
        Me.Controls.Add(Me.lblTotalRecipients)
        Me.Controls.Add(Me.lblTIN)
        Me.Controls.Add(Me.lbPayerDetails)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FilerUc"
        Me.Size = New System.Drawing.Size(700, 473)
        CType(Me.dgvRecipients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents btnDeleteFiler As System.Windows.Forms.Button
    Public WithEvents btnEditFilerDetails As System.Windows.Forms.Button
    Public WithEvents lblPayerAddress As System.Windows.Forms.Label
    Public WithEvents lblTaxId As System.Windows.Forms.Label
    Public WithEvents lblFilerName2 As System.Windows.Forms.Label
    Public WithEvents lblFilerName1 As System.Windows.Forms.Label
    Public WithEvents lblTotalRecipients As System.Windows.Forms.Label
    Public WithEvents lblTIN As System.Windows.Forms.Label
    Public WithEvents lbPayerDetails As System.Windows.Forms.Label
    Public WithEvents btnNewRecipient As System.Windows.Forms.Button
    Public WithEvents cmdImport As System.Windows.Forms.Button
    Public WithEvents cmdEmpList As System.Windows.Forms.Button
    Public WithEvents btnRecipientEdit As System.Windows.Forms.Button
    Public WithEvents txtSearch As System.Windows.Forms.TextBox
    Public WithEvents lbRecipientList As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lbSearch As System.Windows.Forms.Label
    Friend WithEvents colRecipientId As DataGridViewTextBoxColumn
    Friend WithEvents colRecipientTaxId As DataGridViewTextBoxColumn
    Friend WithEvents colRecipientFullName As DataGridViewTextBoxColumn
    Friend WithEvents colRecipientPersonCompany As DataGridViewTextBoxColumn
    Public WithEvents dgvRecipients As DataGridView
End Class
