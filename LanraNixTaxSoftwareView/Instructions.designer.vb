<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Instructions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents opt5498 As System.Windows.Forms.RadioButton
	Public WithEvents opt1099H As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.opt5498 = New System.Windows.Forms.RadioButton()
        Me.opt1099H = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnLaserLink = New System.Windows.Forms.Panel()
        Me.opt1095B = New System.Windows.Forms.RadioButton()
        Me.opt1095C = New System.Windows.Forms.RadioButton()
        Me.opt1096 = New System.Windows.Forms.RadioButton()
        Me.optW2CW3C = New System.Windows.Forms.RadioButton()
        Me.optW2W3 = New System.Windows.Forms.RadioButton()
        Me.optW2G = New System.Windows.Forms.RadioButton()
        Me.opt1099S = New System.Windows.Forms.RadioButton()
        Me.opt1099R = New System.Windows.Forms.RadioButton()
        Me.opt1099PATR = New System.Windows.Forms.RadioButton()
        Me.opt1099MISC = New System.Windows.Forms.RadioButton()
        Me.opt1099INT = New System.Windows.Forms.RadioButton()
        Me.opt1099G = New System.Windows.Forms.RadioButton()
        Me.opt1099DIV = New System.Windows.Forms.RadioButton()
        Me.opt1099B = New System.Windows.Forms.RadioButton()
        Me.opt1099AC = New System.Windows.Forms.RadioButton()
        Me.opt1098ET = New System.Windows.Forms.RadioButton()
        Me.opt1098 = New System.Windows.Forms.RadioButton()
        Me.pnTFP = New System.Windows.Forms.Panel()
        Me.opt1096TFP = New System.Windows.Forms.RadioButton()
        Me.optw2TFP = New System.Windows.Forms.RadioButton()
        Me.opt1099sTFP = New System.Windows.Forms.RadioButton()
        Me.opt1099rTFP = New System.Windows.Forms.RadioButton()
        Me.opt1099miscTFP = New System.Windows.Forms.RadioButton()
        Me.opt1099intTFP = New System.Windows.Forms.RadioButton()
        Me.opt1099divTFP = New System.Windows.Forms.RadioButton()
        Me.opt1099bTFP = New System.Windows.Forms.RadioButton()
        Me.opt1099cTFP = New System.Windows.Forms.RadioButton()
        Me.opt1098tTFP = New System.Windows.Forms.RadioButton()
        Me.opt1098TFP = New System.Windows.Forms.RadioButton()
        Me.pnMessage = New System.Windows.Forms.Panel()
        Me.lbAdobeReader = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnButtons = New System.Windows.Forms.Panel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDisplay = New System.Windows.Forms.Button()
        Me.pnlACA = New System.Windows.Forms.Panel()
        Me.optACA1095B = New System.Windows.Forms.RadioButton()
        Me.optACA1095C = New System.Windows.Forms.RadioButton()
        Me.pnLaserLink.SuspendLayout()
        Me.pnTFP.SuspendLayout()
        Me.pnMessage.SuspendLayout()
        Me.pnButtons.SuspendLayout()
        Me.pnlACA.SuspendLayout()
        Me.SuspendLayout()
        '
        'opt5498
        '
        Me.opt5498.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.opt5498.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt5498.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt5498.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt5498.Location = New System.Drawing.Point(320, 456)
        Me.opt5498.Name = "opt5498"
        Me.opt5498.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt5498.Size = New System.Drawing.Size(147, 14)
        Me.opt5498.TabIndex = 18
        Me.opt5498.Text = "5498"
        Me.opt5498.UseVisualStyleBackColor = False
        Me.opt5498.Visible = False
        '
        'opt1099H
        '
        Me.opt1099H.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.opt1099H.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099H.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099H.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099H.Location = New System.Drawing.Point(136, 456)
        Me.opt1099H.Name = "opt1099H"
        Me.opt1099H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099H.Size = New System.Drawing.Size(147, 15)
        Me.opt1099H.TabIndex = 9
        Me.opt1099H.Text = "1099-H"
        Me.opt1099H.UseVisualStyleBackColor = False
        Me.opt1099H.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(173, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IRS Tax Instructions:"
        '
        'pnLaserLink
        '
        Me.pnLaserLink.BackColor = System.Drawing.Color.Transparent
        Me.pnLaserLink.Controls.Add(Me.opt1095B)
        Me.pnLaserLink.Controls.Add(Me.opt1095C)
        Me.pnLaserLink.Controls.Add(Me.opt1096)
        Me.pnLaserLink.Controls.Add(Me.optW2CW3C)
        Me.pnLaserLink.Controls.Add(Me.optW2W3)
        Me.pnLaserLink.Controls.Add(Me.optW2G)
        Me.pnLaserLink.Controls.Add(Me.opt1099S)
        Me.pnLaserLink.Controls.Add(Me.opt1099R)
        Me.pnLaserLink.Controls.Add(Me.opt1099PATR)
        Me.pnLaserLink.Controls.Add(Me.opt1099MISC)
        Me.pnLaserLink.Controls.Add(Me.opt1099INT)
        Me.pnLaserLink.Controls.Add(Me.opt1099G)
        Me.pnLaserLink.Controls.Add(Me.opt1099DIV)
        Me.pnLaserLink.Controls.Add(Me.opt1099B)
        Me.pnLaserLink.Controls.Add(Me.opt1099AC)
        Me.pnLaserLink.Controls.Add(Me.opt1098ET)
        Me.pnLaserLink.Controls.Add(Me.opt1098)
        Me.pnLaserLink.Location = New System.Drawing.Point(10, 25)
        Me.pnLaserLink.Name = "pnLaserLink"
        Me.pnLaserLink.Size = New System.Drawing.Size(500, 200)
        Me.pnLaserLink.TabIndex = 34
        '
        'opt1095B
        '
        Me.opt1095B.AutoSize = True
        Me.opt1095B.BackColor = System.Drawing.Color.Transparent
        Me.opt1095B.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1095B.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1095B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1095B.Location = New System.Drawing.Point(15, 19)
        Me.opt1095B.Name = "opt1095B"
        Me.opt1095B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1095B.Size = New System.Drawing.Size(144, 22)
        Me.opt1095B.TabIndex = 53
        Me.opt1095B.Text = "1094-B && 1095-B"
        Me.opt1095B.UseVisualStyleBackColor = False
        '
        'opt1095C
        '
        Me.opt1095C.AutoSize = True
        Me.opt1095C.BackColor = System.Drawing.Color.Transparent
        Me.opt1095C.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1095C.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1095C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1095C.Location = New System.Drawing.Point(15, 48)
        Me.opt1095C.Name = "opt1095C"
        Me.opt1095C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1095C.Size = New System.Drawing.Size(144, 22)
        Me.opt1095C.TabIndex = 52
        Me.opt1095C.Text = "1094-C && 1095-C"
        Me.opt1095C.UseVisualStyleBackColor = False
        '
        'opt1096
        '
        Me.opt1096.AutoSize = True
        Me.opt1096.BackColor = System.Drawing.Color.Transparent
        Me.opt1096.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1096.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1096.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1096.Location = New System.Drawing.Point(15, 77)
        Me.opt1096.Name = "opt1096"
        Me.opt1096.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1096.Size = New System.Drawing.Size(61, 22)
        Me.opt1096.TabIndex = 51
        Me.opt1096.Text = "1096"
        Me.opt1096.UseVisualStyleBackColor = False
        '
        'optW2CW3C
        '
        Me.optW2CW3C.AutoSize = True
        Me.optW2CW3C.BackColor = System.Drawing.Color.Transparent
        Me.optW2CW3C.Cursor = System.Windows.Forms.Cursors.Default
        Me.optW2CW3C.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optW2CW3C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optW2CW3C.Location = New System.Drawing.Point(351, 164)
        Me.optW2CW3C.Name = "optW2CW3C"
        Me.optW2CW3C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optW2CW3C.Size = New System.Drawing.Size(137, 22)
        Me.optW2CW3C.TabIndex = 50
        Me.optW2CW3C.Text = "W-2C and W-3C"
        Me.optW2CW3C.UseVisualStyleBackColor = False
        '
        'optW2W3
        '
        Me.optW2W3.AutoSize = True
        Me.optW2W3.BackColor = System.Drawing.Color.Transparent
        Me.optW2W3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optW2W3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optW2W3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optW2W3.Location = New System.Drawing.Point(351, 135)
        Me.optW2W3.Name = "optW2W3"
        Me.optW2W3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optW2W3.Size = New System.Drawing.Size(115, 22)
        Me.optW2W3.TabIndex = 49
        Me.optW2W3.Text = "W-2 and W-3"
        Me.optW2W3.UseVisualStyleBackColor = False
        '
        'optW2G
        '
        Me.optW2G.AutoSize = True
        Me.optW2G.BackColor = System.Drawing.Color.Transparent
        Me.optW2G.Cursor = System.Windows.Forms.Cursors.Default
        Me.optW2G.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optW2G.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optW2G.Location = New System.Drawing.Point(351, 106)
        Me.optW2G.Name = "optW2G"
        Me.optW2G.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optW2G.Size = New System.Drawing.Size(67, 22)
        Me.optW2G.TabIndex = 48
        Me.optW2G.Text = "W-2G"
        Me.optW2G.UseVisualStyleBackColor = False
        '
        'opt1099S
        '
        Me.opt1099S.AutoSize = True
        Me.opt1099S.BackColor = System.Drawing.Color.Transparent
        Me.opt1099S.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099S.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099S.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099S.Location = New System.Drawing.Point(351, 77)
        Me.opt1099S.Name = "opt1099S"
        Me.opt1099S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099S.Size = New System.Drawing.Size(76, 22)
        Me.opt1099S.TabIndex = 44
        Me.opt1099S.Text = "1099-S"
        Me.opt1099S.UseVisualStyleBackColor = False
        '
        'opt1099R
        '
        Me.opt1099R.AutoSize = True
        Me.opt1099R.BackColor = System.Drawing.Color.Transparent
        Me.opt1099R.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099R.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099R.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099R.Location = New System.Drawing.Point(351, 48)
        Me.opt1099R.Name = "opt1099R"
        Me.opt1099R.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099R.Size = New System.Drawing.Size(128, 22)
        Me.opt1099R.TabIndex = 43
        Me.opt1099R.Text = "1099-R && 5498"
        Me.opt1099R.UseVisualStyleBackColor = False
        '
        'opt1099PATR
        '
        Me.opt1099PATR.AutoSize = True
        Me.opt1099PATR.BackColor = System.Drawing.Color.Transparent
        Me.opt1099PATR.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099PATR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099PATR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099PATR.Location = New System.Drawing.Point(351, 19)
        Me.opt1099PATR.Name = "opt1099PATR"
        Me.opt1099PATR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099PATR.Size = New System.Drawing.Size(104, 22)
        Me.opt1099PATR.TabIndex = 41
        Me.opt1099PATR.Text = "1099-PATR"
        Me.opt1099PATR.UseVisualStyleBackColor = False
        '
        'opt1099MISC
        '
        Me.opt1099MISC.AutoSize = True
        Me.opt1099MISC.BackColor = System.Drawing.Color.Transparent
        Me.opt1099MISC.Checked = True
        Me.opt1099MISC.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099MISC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099MISC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099MISC.Location = New System.Drawing.Point(172, 164)
        Me.opt1099MISC.Name = "opt1099MISC"
        Me.opt1099MISC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099MISC.Size = New System.Drawing.Size(192, 22)
        Me.opt1099MISC.TabIndex = 40
        Me.opt1099MISC.TabStop = True
        Me.opt1099MISC.Text = "1099-MISC && 1099-NEC"
        Me.opt1099MISC.UseVisualStyleBackColor = False
        '
        'opt1099INT
        '
        Me.opt1099INT.AutoSize = True
        Me.opt1099INT.BackColor = System.Drawing.Color.Transparent
        Me.opt1099INT.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099INT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099INT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099INT.Location = New System.Drawing.Point(172, 135)
        Me.opt1099INT.Name = "opt1099INT"
        Me.opt1099INT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099INT.Size = New System.Drawing.Size(91, 22)
        Me.opt1099INT.TabIndex = 38
        Me.opt1099INT.Text = "1099-INT"
        Me.opt1099INT.UseVisualStyleBackColor = False
        '
        'opt1099G
        '
        Me.opt1099G.AutoSize = True
        Me.opt1099G.BackColor = System.Drawing.Color.Transparent
        Me.opt1099G.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099G.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099G.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099G.Location = New System.Drawing.Point(172, 106)
        Me.opt1099G.Name = "opt1099G"
        Me.opt1099G.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099G.Size = New System.Drawing.Size(78, 22)
        Me.opt1099G.TabIndex = 37
        Me.opt1099G.Text = "1099-G"
        Me.opt1099G.UseVisualStyleBackColor = False
        '
        'opt1099DIV
        '
        Me.opt1099DIV.AutoSize = True
        Me.opt1099DIV.BackColor = System.Drawing.Color.Transparent
        Me.opt1099DIV.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099DIV.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099DIV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099DIV.Location = New System.Drawing.Point(172, 77)
        Me.opt1099DIV.Name = "opt1099DIV"
        Me.opt1099DIV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099DIV.Size = New System.Drawing.Size(90, 22)
        Me.opt1099DIV.TabIndex = 36
        Me.opt1099DIV.Text = "1099-DIV"
        Me.opt1099DIV.UseVisualStyleBackColor = False
        '
        'opt1099B
        '
        Me.opt1099B.AutoSize = True
        Me.opt1099B.BackColor = System.Drawing.Color.Transparent
        Me.opt1099B.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099B.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099B.Location = New System.Drawing.Point(172, 48)
        Me.opt1099B.Name = "opt1099B"
        Me.opt1099B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099B.Size = New System.Drawing.Size(77, 22)
        Me.opt1099B.TabIndex = 34
        Me.opt1099B.Text = "1099-B"
        Me.opt1099B.UseVisualStyleBackColor = False
        '
        'opt1099AC
        '
        Me.opt1099AC.AutoSize = True
        Me.opt1099AC.BackColor = System.Drawing.Color.Transparent
        Me.opt1099AC.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099AC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099AC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099AC.Location = New System.Drawing.Point(172, 19)
        Me.opt1099AC.Name = "opt1099AC"
        Me.opt1099AC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099AC.Size = New System.Drawing.Size(141, 22)
        Me.opt1099AC.TabIndex = 33
        Me.opt1099AC.Text = "1099-A && 1099-C"
        Me.opt1099AC.UseVisualStyleBackColor = False
        '
        'opt1098ET
        '
        Me.opt1098ET.AutoSize = True
        Me.opt1098ET.BackColor = System.Drawing.Color.Transparent
        Me.opt1098ET.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1098ET.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1098ET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1098ET.Location = New System.Drawing.Point(15, 135)
        Me.opt1098ET.Name = "opt1098ET"
        Me.opt1098ET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1098ET.Size = New System.Drawing.Size(142, 22)
        Me.opt1098ET.TabIndex = 32
        Me.opt1098ET.Text = "1098-E && 1098-T"
        Me.opt1098ET.UseVisualStyleBackColor = False
        '
        'opt1098
        '
        Me.opt1098.AutoSize = True
        Me.opt1098.BackColor = System.Drawing.Color.Transparent
        Me.opt1098.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1098.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1098.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1098.Location = New System.Drawing.Point(15, 106)
        Me.opt1098.Name = "opt1098"
        Me.opt1098.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1098.Size = New System.Drawing.Size(61, 22)
        Me.opt1098.TabIndex = 31
        Me.opt1098.Text = "1098"
        Me.opt1098.UseVisualStyleBackColor = False
        '
        'pnTFP
        '
        Me.pnTFP.Controls.Add(Me.opt1096TFP)
        Me.pnTFP.Controls.Add(Me.optw2TFP)
        Me.pnTFP.Controls.Add(Me.opt1099sTFP)
        Me.pnTFP.Controls.Add(Me.opt1099rTFP)
        Me.pnTFP.Controls.Add(Me.opt1099miscTFP)
        Me.pnTFP.Controls.Add(Me.opt1099intTFP)
        Me.pnTFP.Controls.Add(Me.opt1099divTFP)
        Me.pnTFP.Controls.Add(Me.opt1099bTFP)
        Me.pnTFP.Controls.Add(Me.opt1099cTFP)
        Me.pnTFP.Controls.Add(Me.opt1098tTFP)
        Me.pnTFP.Controls.Add(Me.opt1098TFP)
        Me.pnTFP.Location = New System.Drawing.Point(540, 25)
        Me.pnTFP.Name = "pnTFP"
        Me.pnTFP.Size = New System.Drawing.Size(500, 112)
        Me.pnTFP.TabIndex = 35
        '
        'opt1096TFP
        '
        Me.opt1096TFP.AutoSize = True
        Me.opt1096TFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1096TFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1096TFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1096TFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1096TFP.Location = New System.Drawing.Point(15, 14)
        Me.opt1096TFP.Name = "opt1096TFP"
        Me.opt1096TFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1096TFP.Size = New System.Drawing.Size(61, 22)
        Me.opt1096TFP.TabIndex = 51
        Me.opt1096TFP.Text = "1096"
        Me.opt1096TFP.UseVisualStyleBackColor = False
        '
        'optw2TFP
        '
        Me.optw2TFP.AutoSize = True
        Me.optw2TFP.BackColor = System.Drawing.Color.Transparent
        Me.optw2TFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.optw2TFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optw2TFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optw2TFP.Location = New System.Drawing.Point(348, 62)
        Me.optw2TFP.Name = "optw2TFP"
        Me.optw2TFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optw2TFP.Size = New System.Drawing.Size(115, 22)
        Me.optw2TFP.TabIndex = 49
        Me.optw2TFP.Text = "W-2 and W-3"
        Me.optw2TFP.UseVisualStyleBackColor = False
        '
        'opt1099sTFP
        '
        Me.opt1099sTFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1099sTFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099sTFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099sTFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099sTFP.Location = New System.Drawing.Point(348, 38)
        Me.opt1099sTFP.Name = "opt1099sTFP"
        Me.opt1099sTFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099sTFP.Size = New System.Drawing.Size(86, 19)
        Me.opt1099sTFP.TabIndex = 44
        Me.opt1099sTFP.Text = "1099-S"
        Me.opt1099sTFP.UseVisualStyleBackColor = False
        '
        'opt1099rTFP
        '
        Me.opt1099rTFP.AutoSize = True
        Me.opt1099rTFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1099rTFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099rTFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099rTFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099rTFP.Location = New System.Drawing.Point(348, 14)
        Me.opt1099rTFP.Name = "opt1099rTFP"
        Me.opt1099rTFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099rTFP.Size = New System.Drawing.Size(77, 22)
        Me.opt1099rTFP.TabIndex = 43
        Me.opt1099rTFP.Text = "1099-R"
        Me.opt1099rTFP.UseVisualStyleBackColor = False
        '
        'opt1099miscTFP
        '
        Me.opt1099miscTFP.AutoSize = True
        Me.opt1099miscTFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1099miscTFP.Checked = True
        Me.opt1099miscTFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099miscTFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099miscTFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099miscTFP.Location = New System.Drawing.Point(172, 86)
        Me.opt1099miscTFP.Name = "opt1099miscTFP"
        Me.opt1099miscTFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099miscTFP.Size = New System.Drawing.Size(192, 22)
        Me.opt1099miscTFP.TabIndex = 40
        Me.opt1099miscTFP.TabStop = True
        Me.opt1099miscTFP.Text = "1099-MISC && 1099-NEC"
        Me.opt1099miscTFP.UseVisualStyleBackColor = False
        '
        'opt1099intTFP
        '
        Me.opt1099intTFP.AutoSize = True
        Me.opt1099intTFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1099intTFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099intTFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099intTFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099intTFP.Location = New System.Drawing.Point(172, 62)
        Me.opt1099intTFP.Name = "opt1099intTFP"
        Me.opt1099intTFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099intTFP.Size = New System.Drawing.Size(91, 22)
        Me.opt1099intTFP.TabIndex = 38
        Me.opt1099intTFP.Text = "1099-INT"
        Me.opt1099intTFP.UseVisualStyleBackColor = False
        '
        'opt1099divTFP
        '
        Me.opt1099divTFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1099divTFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099divTFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099divTFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099divTFP.Location = New System.Drawing.Point(172, 38)
        Me.opt1099divTFP.Name = "opt1099divTFP"
        Me.opt1099divTFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099divTFP.Size = New System.Drawing.Size(86, 19)
        Me.opt1099divTFP.TabIndex = 36
        Me.opt1099divTFP.Text = "1099-DIV"
        Me.opt1099divTFP.UseVisualStyleBackColor = False
        '
        'opt1099bTFP
        '
        Me.opt1099bTFP.AutoSize = True
        Me.opt1099bTFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1099bTFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099bTFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099bTFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099bTFP.Location = New System.Drawing.Point(15, 86)
        Me.opt1099bTFP.Name = "opt1099bTFP"
        Me.opt1099bTFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099bTFP.Size = New System.Drawing.Size(77, 22)
        Me.opt1099bTFP.TabIndex = 34
        Me.opt1099bTFP.Text = "1099-B"
        Me.opt1099bTFP.UseVisualStyleBackColor = False
        '
        'opt1099cTFP
        '
        Me.opt1099cTFP.AutoSize = True
        Me.opt1099cTFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1099cTFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1099cTFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1099cTFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1099cTFP.Location = New System.Drawing.Point(172, 14)
        Me.opt1099cTFP.Name = "opt1099cTFP"
        Me.opt1099cTFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1099cTFP.Size = New System.Drawing.Size(77, 22)
        Me.opt1099cTFP.TabIndex = 33
        Me.opt1099cTFP.Text = "1099-C"
        Me.opt1099cTFP.UseVisualStyleBackColor = False
        '
        'opt1098tTFP
        '
        Me.opt1098tTFP.AutoSize = True
        Me.opt1098tTFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1098tTFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1098tTFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1098tTFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1098tTFP.Location = New System.Drawing.Point(15, 62)
        Me.opt1098tTFP.Name = "opt1098tTFP"
        Me.opt1098tTFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1098tTFP.Size = New System.Drawing.Size(76, 22)
        Me.opt1098tTFP.TabIndex = 32
        Me.opt1098tTFP.Text = "1098-T"
        Me.opt1098tTFP.UseVisualStyleBackColor = False
        '
        'opt1098TFP
        '
        Me.opt1098TFP.AutoSize = True
        Me.opt1098TFP.BackColor = System.Drawing.Color.Transparent
        Me.opt1098TFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt1098TFP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1098TFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt1098TFP.Location = New System.Drawing.Point(15, 38)
        Me.opt1098TFP.Name = "opt1098TFP"
        Me.opt1098TFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt1098TFP.Size = New System.Drawing.Size(61, 22)
        Me.opt1098TFP.TabIndex = 31
        Me.opt1098TFP.Text = "1098"
        Me.opt1098TFP.UseVisualStyleBackColor = False
        '
        'pnMessage
        '
        Me.pnMessage.BackColor = System.Drawing.Color.Transparent
        Me.pnMessage.Controls.Add(Me.lbAdobeReader)
        Me.pnMessage.Controls.Add(Me.Label3)
        Me.pnMessage.Controls.Add(Me.Label2)
        Me.pnMessage.Location = New System.Drawing.Point(10, 230)
        Me.pnMessage.Name = "pnMessage"
        Me.pnMessage.Size = New System.Drawing.Size(500, 51)
        Me.pnMessage.TabIndex = 36
        '
        'lbAdobeReader
        '
        Me.lbAdobeReader.AutoSize = True
        Me.lbAdobeReader.BackColor = System.Drawing.Color.Transparent
        Me.lbAdobeReader.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbAdobeReader.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAdobeReader.Location = New System.Drawing.Point(324, 27)
        Me.lbAdobeReader.Name = "lbAdobeReader"
        Me.lbAdobeReader.Size = New System.Drawing.Size(179, 16)
        Me.lbAdobeReader.TabIndex = 36
        Me.lbAdobeReader.TabStop = True
        Me.lbAdobeReader.Text = "Download Adobe Reader"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(29, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(300, 17)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "To download Adobe Reader for free click on the link: "
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(494, 20)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "***  These instructions are in PDF formats, and require Acrobat Adobe Reader to view" & _
    "  ***"
        '
        'pnButtons
        '
        Me.pnButtons.BackColor = System.Drawing.Color.Transparent
        Me.pnButtons.Controls.Add(Me.cmdClose)
        Me.pnButtons.Controls.Add(Me.cmdDisplay)
        Me.pnButtons.Location = New System.Drawing.Point(318, 290)
        Me.pnButtons.Name = "pnButtons"
        Me.pnButtons.Size = New System.Drawing.Size(193, 38)
        Me.pnButtons.TabIndex = 37
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(103, 7)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(87, 25)
        Me.cmdClose.TabIndex = 34
        Me.cmdClose.TabStop = False
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdDisplay
        '
        Me.cmdDisplay.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDisplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisplay.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.cmdDisplay.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdDisplay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDisplay.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmdDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisplay.Location = New System.Drawing.Point(6, 7)
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisplay.Size = New System.Drawing.Size(87, 25)
        Me.cmdDisplay.TabIndex = 33
        Me.cmdDisplay.TabStop = False
        Me.cmdDisplay.Text = "View / Print"
        Me.cmdDisplay.UseVisualStyleBackColor = False
        '
        'pnlACA
        '
        Me.pnlACA.Controls.Add(Me.optACA1095B)
        Me.pnlACA.Controls.Add(Me.optACA1095C)
        Me.pnlACA.Location = New System.Drawing.Point(540, 25)
        Me.pnlACA.Name = "pnlACA"
        Me.pnlACA.Size = New System.Drawing.Size(500, 71)
        Me.pnlACA.TabIndex = 38
        '
        'optACA1095B
        '
        Me.optACA1095B.BackColor = System.Drawing.Color.Transparent
        Me.optACA1095B.Checked = True
        Me.optACA1095B.Cursor = System.Windows.Forms.Cursors.Default
        Me.optACA1095B.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optACA1095B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optACA1095B.Location = New System.Drawing.Point(54, 27)
        Me.optACA1095B.Name = "optACA1095B"
        Me.optACA1095B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optACA1095B.Size = New System.Drawing.Size(147, 16)
        Me.optACA1095B.TabIndex = 55
        Me.optACA1095B.TabStop = True
        Me.optACA1095B.Text = "1094-B and 1095-B"
        Me.optACA1095B.UseVisualStyleBackColor = False
        '
        'optACA1095C
        '
        Me.optACA1095C.AutoSize = True
        Me.optACA1095C.BackColor = System.Drawing.Color.Transparent
        Me.optACA1095C.Cursor = System.Windows.Forms.Cursors.Default
        Me.optACA1095C.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optACA1095C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optACA1095C.Location = New System.Drawing.Point(302, 27)
        Me.optACA1095C.Name = "optACA1095C"
        Me.optACA1095C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optACA1095C.Size = New System.Drawing.Size(159, 22)
        Me.optACA1095C.TabIndex = 54
        Me.optACA1095C.Text = "1094-C and 1095-C"
        Me.optACA1095C.UseVisualStyleBackColor = False
        '
        'Instructions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(519, 332)
        Me.Controls.Add(Me.pnButtons)
        Me.Controls.Add(Me.pnMessage)
        Me.Controls.Add(Me.opt5498)
        Me.Controls.Add(Me.opt1099H)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnLaserLink)
        Me.Controls.Add(Me.pnlACA)
        Me.Controls.Add(Me.pnTFP)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Instructions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tax Form Instructions"
        Me.pnLaserLink.ResumeLayout(False)
        Me.pnLaserLink.PerformLayout()
        Me.pnTFP.ResumeLayout(False)
        Me.pnTFP.PerformLayout()
        Me.pnMessage.ResumeLayout(False)
        Me.pnMessage.PerformLayout()
        Me.pnButtons.ResumeLayout(False)
        Me.pnlACA.ResumeLayout(False)
        Me.pnlACA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents pnLaserLink As System.Windows.Forms.Panel
	Public WithEvents opt1095B As System.Windows.Forms.RadioButton
	Public WithEvents opt1095C As System.Windows.Forms.RadioButton
	Public WithEvents opt1096 As System.Windows.Forms.RadioButton
	Public WithEvents optW2CW3C As System.Windows.Forms.RadioButton
	Public WithEvents optW2W3 As System.Windows.Forms.RadioButton
	Public WithEvents optW2G As System.Windows.Forms.RadioButton
	Public WithEvents opt1099S As System.Windows.Forms.RadioButton
	Public WithEvents opt1099R As System.Windows.Forms.RadioButton
	Public WithEvents opt1099PATR As System.Windows.Forms.RadioButton
	Public WithEvents opt1099MISC As System.Windows.Forms.RadioButton
	Public WithEvents opt1099INT As System.Windows.Forms.RadioButton
	Public WithEvents opt1099G As System.Windows.Forms.RadioButton
	Public WithEvents opt1099DIV As System.Windows.Forms.RadioButton
	Public WithEvents opt1099B As System.Windows.Forms.RadioButton
	Public WithEvents opt1099AC As System.Windows.Forms.RadioButton
	Public WithEvents opt1098ET As System.Windows.Forms.RadioButton
	Public WithEvents opt1098 As System.Windows.Forms.RadioButton
	Friend WithEvents pnTFP As System.Windows.Forms.Panel
    Public WithEvents opt1096TFP As System.Windows.Forms.RadioButton
    Public WithEvents optw2TFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1099sTFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1099rTFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1099miscTFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1099intTFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1099divTFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1099bTFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1099cTFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1098tTFP As System.Windows.Forms.RadioButton
    Public WithEvents opt1098TFP As System.Windows.Forms.RadioButton
	Friend WithEvents pnMessage As System.Windows.Forms.Panel
	Friend WithEvents lbAdobeReader As System.Windows.Forms.LinkLabel
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents pnButtons As System.Windows.Forms.Panel
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdDisplay As System.Windows.Forms.Button
	Friend WithEvents pnlACA As System.Windows.Forms.Panel
    Public WithEvents optACA1095B As System.Windows.Forms.RadioButton
    Public WithEvents optACA1095C As System.Windows.Forms.RadioButton
#End Region
End Class
