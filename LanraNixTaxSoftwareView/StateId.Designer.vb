<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StateId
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btDelete = New System.Windows.Forms.Button()
        Me.BtSave = New System.Windows.Forms.Button()
        Me.btClose = New System.Windows.Forms.Button()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtStateId = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GrideList = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.GrideList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btDelete
        '
        Me.btDelete.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btDelete.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btDelete.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btDelete.Location = New System.Drawing.Point(16, 326)
        Me.btDelete.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(100, 31)
        Me.btDelete.TabIndex = 0
        Me.btDelete.Text = "Delete"
        Me.btDelete.UseVisualStyleBackColor = False
        '
        'BtSave
        '
        Me.BtSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSave.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.BtSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.BtSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtSave.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.BtSave.Location = New System.Drawing.Point(124, 326)
        Me.BtSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtSave.Name = "BtSave"
        Me.BtSave.Size = New System.Drawing.Size(100, 31)
        Me.BtSave.TabIndex = 1
        Me.BtSave.Text = "Save"
        Me.BtSave.UseVisualStyleBackColor = False
        '
        'btClose
        '
        Me.btClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btClose.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.btClose.Location = New System.Drawing.Point(232, 326)
        Me.btClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(100, 31)
        Me.btClose.TabIndex = 2
        Me.btClose.Text = "Close"
        Me.btClose.UseVisualStyleBackColor = False
        '
        'cboState
        '
        Me.cboState.BackColor = System.Drawing.Color.White
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.Location = New System.Drawing.Point(16, 21)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboState.MaxDropDownItems = 15
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(71, 28)
        Me.cboState.TabIndex = 3
        '
        'txtStateId
        '
        Me.txtStateId.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStateId.Location = New System.Drawing.Point(96, 22)
        Me.txtStateId.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtStateId.MaxLength = 20
        Me.txtStateId.Name = "txtStateId"
        Me.txtStateId.Size = New System.Drawing.Size(235, 26)
        Me.txtStateId.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GrideList)
        Me.Panel1.Location = New System.Drawing.Point(16, 59)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(316, 258)
        Me.Panel1.TabIndex = 5
        '
        'GrideList
        '
        Me.GrideList.AllowUserToAddRows = False
        Me.GrideList.AllowUserToDeleteRows = False
        Me.GrideList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.GrideList.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrideList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GrideList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrideList.DefaultCellStyle = DataGridViewCellStyle2
        Me.GrideList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrideList.GridColor = System.Drawing.SystemColors.Control
        Me.GrideList.Location = New System.Drawing.Point(0, 0)
        Me.GrideList.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GrideList.MultiSelect = False
        Me.GrideList.Name = "GrideList"
        Me.GrideList.ReadOnly = True
        Me.GrideList.RowHeadersWidth = 51
        Me.GrideList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GrideList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrideList.ShowEditingIcon = False
        Me.GrideList.Size = New System.Drawing.Size(316, 258)
        Me.GrideList.TabIndex = 0
        '
        'StateId
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(347, 370)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtStateId)
        Me.Controls.Add(Me.cboState)
        Me.Controls.Add(Me.btClose)
        Me.Controls.Add(Me.BtSave)
        Me.Controls.Add(Me.btDelete)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(39, 165)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(362, 408)
        Me.Name = "StateId"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "State ID"
        Me.Panel1.ResumeLayout(False)
        CType(Me.GrideList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btDelete As Button
    Friend WithEvents BtSave As Button
    Friend WithEvents btClose As Button
    Friend WithEvents txtStateId As TextBox
    Friend WithEvents Panel1 As Panel
    Public WithEvents cboState As ComboBox
    Public WithEvents GrideList As DataGridView
End Class
