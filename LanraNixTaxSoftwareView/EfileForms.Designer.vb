<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EfileForms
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdVideo = New System.Windows.Forms.Button()
        Me.lbPayerList = New System.Windows.Forms.Label()
        Me.MultiplePayer = New System.Windows.Forms.RadioButton()
        Me.SinglePayer = New System.Windows.Forms.RadioButton()
        Me.lbTaxFormList = New System.Windows.Forms.Label()
        Me.cboForm = New System.Windows.Forms.ComboBox()
        Me.cboPayer = New System.Windows.Forms.ComboBox()
        Me.lbPayer = New System.Windows.Forms.Label()
        Me.cboSort = New System.Windows.Forms.ComboBox()
        Me.labSelectToEfile = New System.Windows.Forms.Label()
        Me.labSelectEfiled = New System.Windows.Forms.Label()
        Me.RecipientsToEfile = New System.Windows.Forms.ListBox()
        Me.RecipientsEfiled = New System.Windows.Forms.ListBox()
        Me.btnSelectNoEfile = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnSelectEfiled = New System.Windows.Forms.Button()
        Me.btnEfile = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.labEfile = New System.Windows.Forms.Label()
        Me.labEfiled = New System.Windows.Forms.Label()
        Me.labRecipentOrPayers = New System.Windows.Forms.Label()
        Me.labRecipentsOrPayers = New System.Windows.Forms.Label()
        Me.TokenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lbRefreshToken = New System.Windows.Forms.Label()
        Me.TimeLeft = New System.Windows.Forms.Timer(Me.components)
        Me.lbTimeElapse = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(174, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Before Getting Started:"
        '
        'cmdVideo
        '
        Me.cmdVideo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVideo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVideo.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdVideo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdVideo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdVideo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVideo.ForeColor = System.Drawing.Color.Blue
        Me.cmdVideo.Location = New System.Drawing.Point(151, 39)
        Me.cmdVideo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdVideo.Name = "cmdVideo"
        Me.cmdVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVideo.Size = New System.Drawing.Size(380, 33)
        Me.cmdVideo.TabIndex = 140
        Me.cmdVideo.TabStop = False
        Me.cmdVideo.Text = "Watch a video on how to e-file"
        Me.cmdVideo.UseVisualStyleBackColor = False
        '
        'lbPayerList
        '
        Me.lbPayerList.AutoSize = True
        Me.lbPayerList.BackColor = System.Drawing.Color.Transparent
        Me.lbPayerList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPayerList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPayerList.ForeColor = System.Drawing.Color.Black
        Me.lbPayerList.Location = New System.Drawing.Point(16, 91)
        Me.lbPayerList.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbPayerList.Name = "lbPayerList"
        Me.lbPayerList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPayerList.Size = New System.Drawing.Size(101, 18)
        Me.lbPayerList.TabIndex = 141
        Me.lbPayerList.Text = "Select to file:"
        '
        'MultiplePayer
        '
        Me.MultiplePayer.AutoSize = True
        Me.MultiplePayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultiplePayer.Location = New System.Drawing.Point(200, 89)
        Me.MultiplePayer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MultiplePayer.Name = "MultiplePayer"
        Me.MultiplePayer.Size = New System.Drawing.Size(127, 21)
        Me.MultiplePayer.TabIndex = 144
        Me.MultiplePayer.Text = "Multiple Payers"
        Me.MultiplePayer.UseVisualStyleBackColor = True
        '
        'SinglePayer
        '
        Me.SinglePayer.AutoSize = True
        Me.SinglePayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinglePayer.Location = New System.Drawing.Point(427, 89)
        Me.SinglePayer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SinglePayer.Name = "SinglePayer"
        Me.SinglePayer.Size = New System.Drawing.Size(111, 21)
        Me.SinglePayer.TabIndex = 145
        Me.SinglePayer.Text = "Single Payer"
        Me.SinglePayer.UseVisualStyleBackColor = True
        '
        'lbTaxFormList
        '
        Me.lbTaxFormList.AutoSize = True
        Me.lbTaxFormList.BackColor = System.Drawing.Color.Transparent
        Me.lbTaxFormList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbTaxFormList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTaxFormList.ForeColor = System.Drawing.Color.Black
        Me.lbTaxFormList.Location = New System.Drawing.Point(16, 135)
        Me.lbTaxFormList.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbTaxFormList.Name = "lbTaxFormList"
        Me.lbTaxFormList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbTaxFormList.Size = New System.Drawing.Size(282, 18)
        Me.lbTaxFormList.TabIndex = 146
        Me.lbTaxFormList.Text = "Select the form you would like to e-file:"
        '
        'cboForm
        '
        Me.cboForm.BackColor = System.Drawing.SystemColors.Window
        Me.cboForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboForm.Enabled = False
        Me.cboForm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboForm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboForm.Location = New System.Drawing.Point(347, 132)
        Me.cboForm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboForm.MaxDropDownItems = 15
        Me.cboForm.Name = "cboForm"
        Me.cboForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboForm.Size = New System.Drawing.Size(259, 25)
        Me.cboForm.TabIndex = 147
        Me.cboForm.TabStop = False
        Me.cboForm.Text = "Select Form"
        '
        'cboPayer
        '
        Me.cboPayer.BackColor = System.Drawing.SystemColors.Window
        Me.cboPayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPayer.Enabled = False
        Me.cboPayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPayer.Location = New System.Drawing.Point(347, 169)
        Me.cboPayer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboPayer.MaxDropDownItems = 15
        Me.cboPayer.Name = "cboPayer"
        Me.cboPayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPayer.Size = New System.Drawing.Size(259, 25)
        Me.cboPayer.TabIndex = 149
        Me.cboPayer.TabStop = False
        Me.cboPayer.Text = "Select Payer"
        '
        'lbPayer
        '
        Me.lbPayer.AutoSize = True
        Me.lbPayer.BackColor = System.Drawing.Color.Transparent
        Me.lbPayer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPayer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPayer.ForeColor = System.Drawing.Color.Black
        Me.lbPayer.Location = New System.Drawing.Point(16, 171)
        Me.lbPayer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbPayer.Name = "lbPayer"
        Me.lbPayer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPayer.Size = New System.Drawing.Size(101, 18)
        Me.lbPayer.TabIndex = 148
        Me.lbPayer.Text = "Select Payer:"
        '
        'cboSort
        '
        Me.cboSort.BackColor = System.Drawing.SystemColors.Window
        Me.cboSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSort.Enabled = False
        Me.cboSort.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSort.Items.AddRange(New Object() {"TIN", "First Name", "Last Name", "Company Name"})
        Me.cboSort.Location = New System.Drawing.Point(20, 215)
        Me.cboSort.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboSort.Name = "cboSort"
        Me.cboSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSort.Size = New System.Drawing.Size(192, 25)
        Me.cboSort.TabIndex = 150
        Me.cboSort.TabStop = False
        Me.cboSort.Text = "Sort by"
        '
        'labSelectToEfile
        '
        Me.labSelectToEfile.AutoSize = True
        Me.labSelectToEfile.BackColor = System.Drawing.Color.Transparent
        Me.labSelectToEfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.labSelectToEfile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSelectToEfile.ForeColor = System.Drawing.Color.Blue
        Me.labSelectToEfile.Location = New System.Drawing.Point(16, 255)
        Me.labSelectToEfile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labSelectToEfile.Name = "labSelectToEfile"
        Me.labSelectToEfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labSelectToEfile.Size = New System.Drawing.Size(192, 18)
        Me.labSelectToEfile.TabIndex = 151
        Me.labSelectToEfile.Text = "Select Recipients to E-file"
        '
        'labSelectEfiled
        '
        Me.labSelectEfiled.AutoSize = True
        Me.labSelectEfiled.BackColor = System.Drawing.Color.Transparent
        Me.labSelectEfiled.Cursor = System.Windows.Forms.Cursors.Default
        Me.labSelectEfiled.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSelectEfiled.ForeColor = System.Drawing.Color.Blue
        Me.labSelectEfiled.Location = New System.Drawing.Point(357, 255)
        Me.labSelectEfiled.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labSelectEfiled.Name = "labSelectEfiled"
        Me.labSelectEfiled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labSelectEfiled.Size = New System.Drawing.Size(134, 18)
        Me.labSelectEfiled.TabIndex = 152
        Me.labSelectEfiled.Text = "Recipients E-filed"
        '
        'RecipientsToEfile
        '
        Me.RecipientsToEfile.BackColor = System.Drawing.Color.White
        Me.RecipientsToEfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.RecipientsToEfile.DisplayMember = "TaxIdAndEntityName"
        Me.RecipientsToEfile.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecipientsToEfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RecipientsToEfile.ItemHeight = 19
        Me.RecipientsToEfile.Location = New System.Drawing.Point(16, 278)
        Me.RecipientsToEfile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RecipientsToEfile.Name = "RecipientsToEfile"
        Me.RecipientsToEfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RecipientsToEfile.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.RecipientsToEfile.Size = New System.Drawing.Size(323, 327)
        Me.RecipientsToEfile.TabIndex = 153
        Me.RecipientsToEfile.TabStop = False
        Me.RecipientsToEfile.ValueMember = "Id"
        '
        'RecipientsEfiled
        '
        Me.RecipientsEfiled.BackColor = System.Drawing.Color.White
        Me.RecipientsEfiled.Cursor = System.Windows.Forms.Cursors.Default
        Me.RecipientsEfiled.DisplayMember = "TaxIdAndEntityName"
        Me.RecipientsEfiled.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecipientsEfiled.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RecipientsEfiled.ItemHeight = 19
        Me.RecipientsEfiled.Location = New System.Drawing.Point(357, 278)
        Me.RecipientsEfiled.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RecipientsEfiled.Name = "RecipientsEfiled"
        Me.RecipientsEfiled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RecipientsEfiled.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.RecipientsEfiled.Size = New System.Drawing.Size(323, 327)
        Me.RecipientsEfiled.TabIndex = 154
        Me.RecipientsEfiled.TabStop = False
        Me.RecipientsEfiled.ValueMember = "Id"
        '
        'btnSelectNoEfile
        '
        Me.btnSelectNoEfile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelectNoEfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSelectNoEfile.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnSelectNoEfile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnSelectNoEfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectNoEfile.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnSelectNoEfile.ForeColor = System.Drawing.Color.Black
        Me.btnSelectNoEfile.Location = New System.Drawing.Point(240, 631)
        Me.btnSelectNoEfile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSelectNoEfile.Name = "btnSelectNoEfile"
        Me.btnSelectNoEfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelectNoEfile.Size = New System.Drawing.Size(100, 33)
        Me.btnSelectNoEfile.TabIndex = 155
        Me.btnSelectNoEfile.TabStop = False
        Me.btnSelectNoEfile.Text = "Select All"
        Me.btnSelectNoEfile.UseVisualStyleBackColor = False
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnReset.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnReset.ForeColor = System.Drawing.Color.Black
        Me.btnReset.Location = New System.Drawing.Point(467, 631)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReset.Size = New System.Drawing.Size(100, 33)
        Me.btnReset.TabIndex = 156
        Me.btnReset.TabStop = False
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'btnSelectEfiled
        '
        Me.btnSelectEfiled.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelectEfiled.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSelectEfiled.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnSelectEfiled.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnSelectEfiled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectEfiled.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnSelectEfiled.ForeColor = System.Drawing.Color.Black
        Me.btnSelectEfiled.Location = New System.Drawing.Point(580, 631)
        Me.btnSelectEfiled.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSelectEfiled.Name = "btnSelectEfiled"
        Me.btnSelectEfiled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelectEfiled.Size = New System.Drawing.Size(100, 33)
        Me.btnSelectEfiled.TabIndex = 157
        Me.btnSelectEfiled.TabStop = False
        Me.btnSelectEfiled.Text = "Select All"
        Me.btnSelectEfiled.UseVisualStyleBackColor = False
        '
        'btnEfile
        '
        Me.btnEfile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnEfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnEfile.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnEfile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnEfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEfile.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnEfile.ForeColor = System.Drawing.Color.Black
        Me.btnEfile.Location = New System.Drawing.Point(580, 678)
        Me.btnEfile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEfile.Name = "btnEfile"
        Me.btnEfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEfile.Size = New System.Drawing.Size(100, 33)
        Me.btnEfile.TabIndex = 158
        Me.btnEfile.TabStop = False
        Me.btnEfile.Text = "E-File"
        Me.btnEfile.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btnHelp.ForeColor = System.Drawing.Color.Black
        Me.btnHelp.Location = New System.Drawing.Point(20, 678)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(100, 33)
        Me.btnHelp.TabIndex = 159
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'labEfile
        '
        Me.labEfile.BackColor = System.Drawing.Color.Transparent
        Me.labEfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.labEfile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEfile.ForeColor = System.Drawing.Color.Blue
        Me.labEfile.Location = New System.Drawing.Point(16, 628)
        Me.labEfile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labEfile.Name = "labEfile"
        Me.labEfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labEfile.Size = New System.Drawing.Size(16, 22)
        Me.labEfile.TabIndex = 160
        Me.labEfile.Text = "0"
        Me.labEfile.Visible = False
        '
        'labEfiled
        '
        Me.labEfiled.BackColor = System.Drawing.Color.Transparent
        Me.labEfiled.Cursor = System.Windows.Forms.Cursors.Default
        Me.labEfiled.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEfiled.ForeColor = System.Drawing.Color.Blue
        Me.labEfiled.Location = New System.Drawing.Point(357, 628)
        Me.labEfiled.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labEfiled.Name = "labEfiled"
        Me.labEfiled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labEfiled.Size = New System.Drawing.Size(13, 22)
        Me.labEfiled.TabIndex = 161
        Me.labEfiled.Text = "0"
        Me.labEfiled.Visible = False
        '
        'labRecipentOrPayers
        '
        Me.labRecipentOrPayers.AutoSize = True
        Me.labRecipentOrPayers.BackColor = System.Drawing.Color.Transparent
        Me.labRecipentOrPayers.Cursor = System.Windows.Forms.Cursors.Default
        Me.labRecipentOrPayers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRecipentOrPayers.ForeColor = System.Drawing.Color.Blue
        Me.labRecipentOrPayers.Location = New System.Drawing.Point(16, 608)
        Me.labRecipentOrPayers.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labRecipentOrPayers.Name = "labRecipentOrPayers"
        Me.labRecipentOrPayers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labRecipentOrPayers.Size = New System.Drawing.Size(84, 18)
        Me.labRecipentOrPayers.TabIndex = 162
        Me.labRecipentOrPayers.Text = "Recipients"
        '
        'labRecipentsOrPayers
        '
        Me.labRecipentsOrPayers.AutoSize = True
        Me.labRecipentsOrPayers.BackColor = System.Drawing.Color.Transparent
        Me.labRecipentsOrPayers.Cursor = System.Windows.Forms.Cursors.Default
        Me.labRecipentsOrPayers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRecipentsOrPayers.ForeColor = System.Drawing.Color.Blue
        Me.labRecipentsOrPayers.Location = New System.Drawing.Point(357, 608)
        Me.labRecipentsOrPayers.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labRecipentsOrPayers.Name = "labRecipentsOrPayers"
        Me.labRecipentsOrPayers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labRecipentsOrPayers.Size = New System.Drawing.Size(84, 18)
        Me.labRecipentsOrPayers.TabIndex = 163
        Me.labRecipentsOrPayers.Text = "Recipients"
        '
        'TokenTimer
        '
        Me.TokenTimer.Enabled = True
        Me.TokenTimer.Interval = 1000
        '
        'lbRefreshToken
        '
        Me.lbRefreshToken.Location = New System.Drawing.Point(400, 678)
        Me.lbRefreshToken.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbRefreshToken.Name = "lbRefreshToken"
        Me.lbRefreshToken.Size = New System.Drawing.Size(148, 29)
        Me.lbRefreshToken.TabIndex = 166
        Me.lbRefreshToken.Text = "Refresh  . . . # 0"
        Me.lbRefreshToken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbRefreshToken.Visible = False
        '
        'TimeLeft
        '
        Me.TimeLeft.Interval = 1000
        '
        'lbTimeElapse
        '
        Me.lbTimeElapse.Location = New System.Drawing.Point(207, 678)
        Me.lbTimeElapse.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbTimeElapse.Name = "lbTimeElapse"
        Me.lbTimeElapse.Size = New System.Drawing.Size(148, 29)
        Me.lbTimeElapse.TabIndex = 167
        Me.lbTimeElapse.Text = "Time remain .  .  ."
        Me.lbTimeElapse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbTimeElapse.Visible = False
        '
        'EfileForms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(696, 720)
        Me.Controls.Add(Me.lbTimeElapse)
        Me.Controls.Add(Me.lbRefreshToken)
        Me.Controls.Add(Me.labEfile)
        Me.Controls.Add(Me.labRecipentsOrPayers)
        Me.Controls.Add(Me.labRecipentOrPayers)
        Me.Controls.Add(Me.labEfiled)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnEfile)
        Me.Controls.Add(Me.btnSelectEfiled)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnSelectNoEfile)
        Me.Controls.Add(Me.RecipientsToEfile)
        Me.Controls.Add(Me.labSelectEfiled)
        Me.Controls.Add(Me.labSelectToEfile)
        Me.Controls.Add(Me.cboSort)
        Me.Controls.Add(Me.cboPayer)
        Me.Controls.Add(Me.lbPayer)
        Me.Controls.Add(Me.cboForm)
        Me.Controls.Add(Me.lbTaxFormList)
        Me.Controls.Add(Me.SinglePayer)
        Me.Controls.Add(Me.MultiplePayer)
        Me.Controls.Add(Me.lbPayerList)
        Me.Controls.Add(Me.cmdVideo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RecipientsEfiled)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(714, 771)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(701, 705)
        Me.Name = "EfileForms"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "E-file My Forms"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmdVideo As System.Windows.Forms.Button
    Public WithEvents lbPayerList As System.Windows.Forms.Label
    Friend WithEvents MultiplePayer As System.Windows.Forms.RadioButton
    Friend WithEvents SinglePayer As System.Windows.Forms.RadioButton
    Public WithEvents lbTaxFormList As System.Windows.Forms.Label
    Public WithEvents lbPayer As System.Windows.Forms.Label
    Public WithEvents cboSort As System.Windows.Forms.ComboBox
    Public WithEvents labSelectToEfile As System.Windows.Forms.Label
    Public WithEvents labSelectEfiled As System.Windows.Forms.Label
    Public WithEvents RecipientsEfiled As System.Windows.Forms.ListBox
    Public WithEvents btnSelectNoEfile As System.Windows.Forms.Button
    Public WithEvents btnReset As System.Windows.Forms.Button
    Public WithEvents btnSelectEfiled As System.Windows.Forms.Button
    Public WithEvents btnEfile As System.Windows.Forms.Button
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents RecipientsToEfile As System.Windows.Forms.ListBox
    Public WithEvents labEfile As System.Windows.Forms.Label
    Public WithEvents labEfiled As System.Windows.Forms.Label
    Public WithEvents labRecipentOrPayers As System.Windows.Forms.Label
    Public WithEvents labRecipentsOrPayers As System.Windows.Forms.Label
    Public WithEvents cboPayer As System.Windows.Forms.ComboBox
    Public WithEvents cboForm As System.Windows.Forms.ComboBox
    Friend WithEvents lbRefreshToken As Label
    Friend WithEvents TokenTimer As Timer
    Friend WithEvents TimeLeft As Timer
    Friend WithEvents lbTimeElapse As Label
End Class
