Partial Class TutorialOnScreen
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabTutorial = New System.Windows.Forms.TabControl()
        Me.tabTutorial_TabPage0 = New System.Windows.Forms.TabPage()
        Me.fraGuide = New System.Windows.Forms.Panel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSupportLink = New System.Windows.Forms.Label()
        Me.lblVideo = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabTutorial_TabPage1 = New System.Windows.Forms.TabPage()
        Me.fraStep1 = New System.Windows.Forms.Panel()
        Me.msg1_1 = New System.Windows.Forms.RichTextBox()
        Me.msg1_2 = New System.Windows.Forms.RichTextBox()
        Me.msg1_3 = New System.Windows.Forms.RichTextBox()
        Me.msg1_4 = New System.Windows.Forms.RichTextBox()
        Me.lblSupportStep1 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tabTutorial_TabPage2 = New System.Windows.Forms.TabPage()
        Me.fraStep2 = New System.Windows.Forms.Panel()
        Me.msg2_1 = New System.Windows.Forms.RichTextBox()
        Me.msg2_2 = New System.Windows.Forms.RichTextBox()
        Me.msg2_3 = New System.Windows.Forms.RichTextBox()
        Me.lblSupportStep2 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tabTutorial_TabPage3 = New System.Windows.Forms.TabPage()
        Me.fraStep3 = New System.Windows.Forms.Panel()
        Me.msg3_1 = New System.Windows.Forms.RichTextBox()
        Me.msg3_2 = New System.Windows.Forms.RichTextBox()
        Me.msg3_3 = New System.Windows.Forms.RichTextBox()
        Me.msg3_4 = New System.Windows.Forms.RichTextBox()
        Me.msg3_5 = New System.Windows.Forms.RichTextBox()
        Me.lblSupportStep3 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tabTutorial_TabPage4 = New System.Windows.Forms.TabPage()
        Me.fraStep4 = New System.Windows.Forms.Panel()
        Me.msgPrint_1 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_2 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_4 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_5 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_6 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_7 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_8 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_9 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_3 = New System.Windows.Forms.RichTextBox()
        Me.msgPrint_10 = New System.Windows.Forms.RichTextBox()
        Me.lblSupportStep4 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkDoNotShow = New System.Windows.Forms.CheckBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.TabACAguide = New System.Windows.Forms.TabControl()
        Me.TabPageACA0 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbVideoACA = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbSupportACA = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.tabPageACA1 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.msgACA1_1 = New System.Windows.Forms.RichTextBox()
        Me.msgACA1_2 = New System.Windows.Forms.RichTextBox()
        Me.msgACA1_3 = New System.Windows.Forms.RichTextBox()
        Me.msgACA1_4 = New System.Windows.Forms.RichTextBox()
        Me.lbSupportACAstep1 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.tabPageACA2 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.msgACA2_1 = New System.Windows.Forms.RichTextBox()
        Me.msgACA2_2 = New System.Windows.Forms.RichTextBox()
        Me.msgACA2_3 = New System.Windows.Forms.RichTextBox()
        Me.lbSupportACAstep2 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.lbEmployeeACA = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.tabPageACA3 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.msgACA3_1 = New System.Windows.Forms.RichTextBox()
        Me.msgACA3_2 = New System.Windows.Forms.RichTextBox()
        Me.msgACA3_3 = New System.Windows.Forms.RichTextBox()
        Me.msgACA3_4 = New System.Windows.Forms.RichTextBox()
        Me.msgACA3_5 = New System.Windows.Forms.RichTextBox()
        Me.lbSupportACAstep3 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.tabPageACA4 = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.msgACA4_Note = New System.Windows.Forms.RichTextBox()
        Me.msgACA4_1 = New System.Windows.Forms.RichTextBox()
        Me.msgACA4_2 = New System.Windows.Forms.RichTextBox()
        Me.msgACA4_4 = New System.Windows.Forms.RichTextBox()
        Me.msgACA4_5 = New System.Windows.Forms.RichTextBox()
        Me.msgACA4_6 = New System.Windows.Forms.RichTextBox()
        Me.msgACA4_7 = New System.Windows.Forms.RichTextBox()
        Me.msgACA4_3 = New System.Windows.Forms.RichTextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.lbSupportACAstep4 = New System.Windows.Forms.Label()
        Me.tabTutorial.SuspendLayout()
        Me.tabTutorial_TabPage0.SuspendLayout()
        Me.fraGuide.SuspendLayout()
        Me.tabTutorial_TabPage1.SuspendLayout()
        Me.fraStep1.SuspendLayout()
        Me.tabTutorial_TabPage2.SuspendLayout()
        Me.fraStep2.SuspendLayout()
        Me.tabTutorial_TabPage3.SuspendLayout()
        Me.fraStep3.SuspendLayout()
        Me.tabTutorial_TabPage4.SuspendLayout()
        Me.fraStep4.SuspendLayout()
        Me.TabACAguide.SuspendLayout()
        Me.TabPageACA0.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabPageACA1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabPageACA2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tabPageACA3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tabPageACA4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabTutorial
        '
        Me.tabTutorial.Controls.Add(Me.tabTutorial_TabPage0)
        Me.tabTutorial.Controls.Add(Me.tabTutorial_TabPage1)
        Me.tabTutorial.Controls.Add(Me.tabTutorial_TabPage2)
        Me.tabTutorial.Controls.Add(Me.tabTutorial_TabPage3)
        Me.tabTutorial.Controls.Add(Me.tabTutorial_TabPage4)
        Me.tabTutorial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabTutorial.ItemSize = New System.Drawing.Size(42, 30)
        Me.tabTutorial.Location = New System.Drawing.Point(0, 0)
        Me.tabTutorial.Name = "tabTutorial"
        Me.tabTutorial.SelectedIndex = 0
        Me.tabTutorial.Size = New System.Drawing.Size(274, 585)
        Me.tabTutorial.TabIndex = 0
        '
        'tabTutorial_TabPage0
        '
        Me.tabTutorial_TabPage0.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabTutorial_TabPage0.Controls.Add(Me.fraGuide)
        Me.tabTutorial_TabPage0.Location = New System.Drawing.Point(4, 34)
        Me.tabTutorial_TabPage0.Name = "tabTutorial_TabPage0"
        Me.tabTutorial_TabPage0.Size = New System.Drawing.Size(266, 547)
        Me.tabTutorial_TabPage0.TabIndex = 0
        Me.tabTutorial_TabPage0.Text = "Guide"
        '
        'fraGuide
        '
        Me.fraGuide.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fraGuide.Controls.Add(Me.Label42)
        Me.fraGuide.Controls.Add(Me.Label1)
        Me.fraGuide.Controls.Add(Me.lblSupportLink)
        Me.fraGuide.Controls.Add(Me.lblVideo)
        Me.fraGuide.Controls.Add(Me.Label45)
        Me.fraGuide.Controls.Add(Me.Label44)
        Me.fraGuide.Controls.Add(Me.Label41)
        Me.fraGuide.Controls.Add(Me.Label33)
        Me.fraGuide.Controls.Add(Me.Label3)
        Me.fraGuide.Controls.Add(Me.Label11)
        Me.fraGuide.Controls.Add(Me.Label10)
        Me.fraGuide.Controls.Add(Me.Label9)
        Me.fraGuide.Controls.Add(Me.Label8)
        Me.fraGuide.Controls.Add(Me.Label7)
        Me.fraGuide.Controls.Add(Me.Label6)
        Me.fraGuide.Controls.Add(Me.Label5)
        Me.fraGuide.Controls.Add(Me.Label4)
        Me.fraGuide.Controls.Add(Me.Label2)
        Me.fraGuide.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraGuide.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGuide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraGuide.Location = New System.Drawing.Point(1, 1)
        Me.fraGuide.Name = "fraGuide"
        Me.fraGuide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGuide.Size = New System.Drawing.Size(264, 510)
        Me.fraGuide.TabIndex = 4
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(78, 328)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(206, 19)
        Me.Label42.TabIndex = 73
        Me.Label42.Text = "to watch a video on how to "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(78, 463)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(183, 19)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "to access the customer "
        '
        'lblSupportLink
        '
        Me.lblSupportLink.AutoSize = True
        Me.lblSupportLink.BackColor = System.Drawing.Color.Transparent
        Me.lblSupportLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSupportLink.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportLink.ForeColor = System.Drawing.Color.Blue
        Me.lblSupportLink.Location = New System.Drawing.Point(49, 463)
        Me.lblSupportLink.Name = "lblSupportLink"
        Me.lblSupportLink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSupportLink.Size = New System.Drawing.Size(42, 19)
        Me.lblSupportLink.TabIndex = 81
        Me.lblSupportLink.Text = "here"
        '
        'lblVideo
        '
        Me.lblVideo.AutoSize = True
        Me.lblVideo.BackColor = System.Drawing.Color.Transparent
        Me.lblVideo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblVideo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideo.ForeColor = System.Drawing.Color.Blue
        Me.lblVideo.Location = New System.Drawing.Point(49, 328)
        Me.lblVideo.Name = "lblVideo"
        Me.lblVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVideo.Size = New System.Drawing.Size(42, 19)
        Me.lblVideo.TabIndex = 74
        Me.lblVideo.Text = "here"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(16, 345)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(174, 19)
        Me.Label45.TabIndex = 76
        Me.Label45.Text = "use your tax software. "
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(16, 328)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(50, 19)
        Me.Label44.TabIndex = 75
        Me.Label44.Text = "Click "
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(16, 443)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(161, 19)
        Me.Label41.TabIndex = 72
        Me.Label41.Text = "Still need more help?"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(16, 463)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(50, 19)
        Me.Label33.TabIndex = 71
        Me.Label33.Text = "Click "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 480)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(287, 19)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "service website or chat with an agent. "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(28, 274)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(128, 19)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Print a Tax Form"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(20, 257)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(59, 19)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Step 4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(28, 218)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(143, 19)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Create a Tax Form"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(20, 201)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(59, 19)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Step 3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(28, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(286, 19)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Create a Recipient/Payee (Employee)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(20, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(59, 19)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Step 2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(28, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(196, 19)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Create a Payer/Company"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(20, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(59, 19)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Step 1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(240, 57)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Create your tax forms in 4 easy steps.  Click on the tabs on the top of the guide" & _
    " for more details."
        '
        'tabTutorial_TabPage1
        '
        Me.tabTutorial_TabPage1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabTutorial_TabPage1.Controls.Add(Me.fraStep1)
        Me.tabTutorial_TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.tabTutorial_TabPage1.Name = "tabTutorial_TabPage1"
        Me.tabTutorial_TabPage1.Size = New System.Drawing.Size(266, 547)
        Me.tabTutorial_TabPage1.TabIndex = 1
        Me.tabTutorial_TabPage1.Text = "Step 1"
        '
        'fraStep1
        '
        Me.fraStep1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fraStep1.Controls.Add(Me.msg1_1)
        Me.fraStep1.Controls.Add(Me.msg1_2)
        Me.fraStep1.Controls.Add(Me.msg1_3)
        Me.fraStep1.Controls.Add(Me.msg1_4)
        Me.fraStep1.Controls.Add(Me.lblSupportStep1)
        Me.fraStep1.Controls.Add(Me.Label49)
        Me.fraStep1.Controls.Add(Me.Label48)
        Me.fraStep1.Controls.Add(Me.Label46)
        Me.fraStep1.Controls.Add(Me.Label43)
        Me.fraStep1.Controls.Add(Me.Label30)
        Me.fraStep1.Controls.Add(Me.Label28)
        Me.fraStep1.Controls.Add(Me.Label23)
        Me.fraStep1.Controls.Add(Me.Label19)
        Me.fraStep1.Controls.Add(Me.Label18)
        Me.fraStep1.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraStep1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStep1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStep1.Location = New System.Drawing.Point(1, 1)
        Me.fraStep1.Name = "fraStep1"
        Me.fraStep1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStep1.Size = New System.Drawing.Size(264, 510)
        Me.fraStep1.TabIndex = 15
        '
        'msg1_1
        '
        Me.msg1_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg1_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg1_1.Location = New System.Drawing.Point(27, 40)
        Me.msg1_1.Name = "msg1_1"
        Me.msg1_1.ReadOnly = True
        Me.msg1_1.Size = New System.Drawing.Size(207, 67)
        Me.msg1_1.TabIndex = 16
        Me.msg1_1.TabStop = False
        Me.msg1_1.Text = "elect Payers & Recipients from the menu bar, then select Manage Payers & Recipien" & _
    "ts from the drop-down list."
        '
        'msg1_2
        '
        Me.msg1_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg1_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg1_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg1_2.Location = New System.Drawing.Point(27, 114)
        Me.msg1_2.Name = "msg1_2"
        Me.msg1_2.ReadOnly = True
        Me.msg1_2.Size = New System.Drawing.Size(220, 20)
        Me.msg1_2.TabIndex = 17
        Me.msg1_2.TabStop = False
        Me.msg1_2.Text = "Click Add New Payer."
        '
        'msg1_3
        '
        Me.msg1_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg1_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg1_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg1_3.Location = New System.Drawing.Point(27, 142)
        Me.msg1_3.Name = "msg1_3"
        Me.msg1_3.ReadOnly = True
        Me.msg1_3.Size = New System.Drawing.Size(207, 77)
        Me.msg1_3.TabIndex = 18
        Me.msg1_3.TabStop = False
        Me.msg1_3.Text = "Enter your payer/company information then click Save to save your payer informati" & _
    "on or Save & Add Another to enter a new Payer/Company."
        '
        'msg1_4
        '
        Me.msg1_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg1_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg1_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg1_4.Location = New System.Drawing.Point(27, 230)
        Me.msg1_4.Name = "msg1_4"
        Me.msg1_4.ReadOnly = True
        Me.msg1_4.Size = New System.Drawing.Size(220, 74)
        Me.msg1_4.TabIndex = 19
        Me.msg1_4.TabStop = False
        Me.msg1_4.Text = "Once you have created all your payers select which company for which you need to " & _
    "create recipients from the Payer/Company drop-down list."
        '
        'lblSupportStep1
        '
        Me.lblSupportStep1.AutoSize = True
        Me.lblSupportStep1.BackColor = System.Drawing.Color.Transparent
        Me.lblSupportStep1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSupportStep1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportStep1.ForeColor = System.Drawing.Color.Blue
        Me.lblSupportStep1.Location = New System.Drawing.Point(47, 463)
        Me.lblSupportStep1.Name = "lblSupportStep1"
        Me.lblSupportStep1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSupportStep1.Size = New System.Drawing.Size(37, 17)
        Me.lblSupportStep1.TabIndex = 82
        Me.lblSupportStep1.Text = "here"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(16, 479)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(205, 17)
        Me.Label49.TabIndex = 80
        Me.Label49.Text = "website or chat with an agent. "
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(16, 463)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(44, 17)
        Me.Label48.TabIndex = 79
        Me.Label48.Text = "Click "
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(76, 463)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(217, 17)
        Me.Label46.TabIndex = 78
        Me.Label46.Text = "to access the customer service "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(16, 443)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(161, 19)
        Me.Label43.TabIndex = 77
        Me.Label43.Text = "Still need more help?"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(8, 230)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(20, 16)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "4)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(8, 142)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(20, 16)
        Me.Label28.TabIndex = 23
        Me.Label28.Text = "3)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 114)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(20, 16)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "2)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(4, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(239, 18)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Step 1 - Create a Payer/Company"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(20, 16)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "1)"
        '
        'tabTutorial_TabPage2
        '
        Me.tabTutorial_TabPage2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabTutorial_TabPage2.Controls.Add(Me.fraStep2)
        Me.tabTutorial_TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.tabTutorial_TabPage2.Name = "tabTutorial_TabPage2"
        Me.tabTutorial_TabPage2.Size = New System.Drawing.Size(266, 547)
        Me.tabTutorial_TabPage2.TabIndex = 2
        Me.tabTutorial_TabPage2.Text = "Step 2"
        '
        'fraStep2
        '
        Me.fraStep2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fraStep2.Controls.Add(Me.msg2_1)
        Me.fraStep2.Controls.Add(Me.msg2_2)
        Me.fraStep2.Controls.Add(Me.msg2_3)
        Me.fraStep2.Controls.Add(Me.lblSupportStep2)
        Me.fraStep2.Controls.Add(Me.Label55)
        Me.fraStep2.Controls.Add(Me.Label54)
        Me.fraStep2.Controls.Add(Me.Label53)
        Me.fraStep2.Controls.Add(Me.Label50)
        Me.fraStep2.Controls.Add(Me.Label34)
        Me.fraStep2.Controls.Add(Me.Label36)
        Me.fraStep2.Controls.Add(Me.lblEmployee)
        Me.fraStep2.Controls.Add(Me.Label32)
        Me.fraStep2.Controls.Add(Me.Label31)
        Me.fraStep2.Controls.Add(Me.Label29)
        Me.fraStep2.Controls.Add(Me.Label13)
        Me.fraStep2.Controls.Add(Me.Label12)
        Me.fraStep2.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraStep2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStep2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraStep2.Location = New System.Drawing.Point(1, 1)
        Me.fraStep2.Name = "fraStep2"
        Me.fraStep2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStep2.Size = New System.Drawing.Size(264, 510)
        Me.fraStep2.TabIndex = 25
        '
        'msg2_1
        '
        Me.msg2_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg2_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg2_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg2_1.Location = New System.Drawing.Point(27, 40)
        Me.msg2_1.Name = "msg2_1"
        Me.msg2_1.ReadOnly = True
        Me.msg2_1.Size = New System.Drawing.Size(214, 57)
        Me.msg2_1.TabIndex = 26
        Me.msg2_1.TabStop = False
        Me.msg2_1.Text = "To enter recipients manually, select a payer then click Add Recipients Manually."
        '
        'msg2_2
        '
        Me.msg2_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg2_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg2_2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msg2_2.Location = New System.Drawing.Point(27, 105)
        Me.msg2_2.Name = "msg2_2"
        Me.msg2_2.ReadOnly = True
        Me.msg2_2.Size = New System.Drawing.Size(214, 78)
        Me.msg2_2.TabIndex = 27
        Me.msg2_2.TabStop = False
        Me.msg2_2.Text = "Enter your recipient information and click Save to save your recipient informatio" & _
    "n or Save & Add Another to create another recipient for this payer."
        '
        'msg2_3
        '
        Me.msg2_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg2_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg2_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg2_3.Location = New System.Drawing.Point(27, 188)
        Me.msg2_3.Name = "msg2_3"
        Me.msg2_3.ReadOnly = True
        Me.msg2_3.Size = New System.Drawing.Size(214, 34)
        Me.msg2_3.TabIndex = 28
        Me.msg2_3.TabStop = False
        Me.msg2_3.Text = "Once you're finished adding all recipients, click Start Filing."
        '
        'lblSupportStep2
        '
        Me.lblSupportStep2.AutoSize = True
        Me.lblSupportStep2.BackColor = System.Drawing.Color.Transparent
        Me.lblSupportStep2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSupportStep2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportStep2.ForeColor = System.Drawing.Color.Blue
        Me.lblSupportStep2.Location = New System.Drawing.Point(47, 463)
        Me.lblSupportStep2.Name = "lblSupportStep2"
        Me.lblSupportStep2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSupportStep2.Size = New System.Drawing.Size(37, 17)
        Me.lblSupportStep2.TabIndex = 83
        Me.lblSupportStep2.Text = "here"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(16, 443)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(161, 19)
        Me.Label55.TabIndex = 87
        Me.Label55.Text = "Still need more help?"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(76, 463)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(217, 17)
        Me.Label54.TabIndex = 86
        Me.Label54.Text = "to access the customer service "
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(16, 463)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(44, 17)
        Me.Label53.TabIndex = 85
        Me.Label53.Text = "Click "
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(16, 479)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(205, 17)
        Me.Label50.TabIndex = 84
        Me.Label50.Text = "website or chat with an agent. "
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(75, 328)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(181, 17)
        Me.Label34.TabIndex = 37
        Me.Label34.Text = "for instructions for creating"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(16, 344)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(256, 17)
        Me.Label36.TabIndex = 36
        Me.Label36.Text = "a recipient/payee directly in a tax form."
        '
        'lblEmployee
        '
        Me.lblEmployee.AutoSize = True
        Me.lblEmployee.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblEmployee.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployee.ForeColor = System.Drawing.Color.Blue
        Me.lblEmployee.Location = New System.Drawing.Point(16, 328)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmployee.Size = New System.Drawing.Size(73, 17)
        Me.lblEmployee.TabIndex = 35
        Me.lblEmployee.Text = "Click here"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(56, 471)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(17, 17)
        Me.Label32.TabIndex = 34
        Me.Label32.Text = "5)"
        Me.Label32.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 105)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(20, 16)
        Me.Label31.TabIndex = 33
        Me.Label31.Text = "2)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 188)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(20, 16)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "3)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(20, 16)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "1)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(4, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(245, 18)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Step 2 - Create a Recipient/Payee"
        '
        'tabTutorial_TabPage3
        '
        Me.tabTutorial_TabPage3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabTutorial_TabPage3.Controls.Add(Me.fraStep3)
        Me.tabTutorial_TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.tabTutorial_TabPage3.Name = "tabTutorial_TabPage3"
        Me.tabTutorial_TabPage3.Size = New System.Drawing.Size(266, 547)
        Me.tabTutorial_TabPage3.TabIndex = 3
        Me.tabTutorial_TabPage3.Text = "Step 3"
        '
        'fraStep3
        '
        Me.fraStep3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fraStep3.Controls.Add(Me.msg3_1)
        Me.fraStep3.Controls.Add(Me.msg3_2)
        Me.fraStep3.Controls.Add(Me.msg3_3)
        Me.fraStep3.Controls.Add(Me.msg3_4)
        Me.fraStep3.Controls.Add(Me.msg3_5)
        Me.fraStep3.Controls.Add(Me.lblSupportStep3)
        Me.fraStep3.Controls.Add(Me.Label60)
        Me.fraStep3.Controls.Add(Me.Label59)
        Me.fraStep3.Controls.Add(Me.Label57)
        Me.fraStep3.Controls.Add(Me.Label56)
        Me.fraStep3.Controls.Add(Me.Label40)
        Me.fraStep3.Controls.Add(Me.Label39)
        Me.fraStep3.Controls.Add(Me.Label38)
        Me.fraStep3.Controls.Add(Me.Label37)
        Me.fraStep3.Controls.Add(Me.Label35)
        Me.fraStep3.Controls.Add(Me.Label15)
        Me.fraStep3.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraStep3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStep3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStep3.Location = New System.Drawing.Point(1, 1)
        Me.fraStep3.Name = "fraStep3"
        Me.fraStep3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStep3.Size = New System.Drawing.Size(264, 510)
        Me.fraStep3.TabIndex = 38
        '
        'msg3_1
        '
        Me.msg3_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg3_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg3_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg3_1.Location = New System.Drawing.Point(27, 40)
        Me.msg3_1.Name = "msg3_1"
        Me.msg3_1.ReadOnly = True
        Me.msg3_1.Size = New System.Drawing.Size(214, 34)
        Me.msg3_1.TabIndex = 39
        Me.msg3_1.TabStop = False
        Me.msg3_1.Text = "Select Tax Forms from the menu bar, then select the form you are filing."
        '
        'msg3_2
        '
        Me.msg3_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg3_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg3_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg3_2.Location = New System.Drawing.Point(27, 88)
        Me.msg3_2.Name = "msg3_2"
        Me.msg3_2.ReadOnly = True
        Me.msg3_2.Size = New System.Drawing.Size(214, 50)
        Me.msg3_2.TabIndex = 40
        Me.msg3_2.TabStop = False
        Me.msg3_2.Text = "Select a Payer/Company from the drop-down menu to auto-populate the payer's infor" & _
    "mation onto the form."
        '
        'msg3_3
        '
        Me.msg3_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg3_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg3_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg3_3.Location = New System.Drawing.Point(27, 151)
        Me.msg3_3.Name = "msg3_3"
        Me.msg3_3.ReadOnly = True
        Me.msg3_3.Size = New System.Drawing.Size(214, 94)
        Me.msg3_3.TabIndex = 41
        Me.msg3_3.TabStop = False
        Me.msg3_3.Text = "Below the heading Recipients/Payees available to file, click on the name of the r" & _
    "ecipient/payee for which you are creating a form. The recipient's information wi" & _
    "ll auto-populate in the form."
        '
        'msg3_4
        '
        Me.msg3_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg3_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg3_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg3_4.Location = New System.Drawing.Point(27, 258)
        Me.msg3_4.Name = "msg3_4"
        Me.msg3_4.ReadOnly = True
        Me.msg3_4.Size = New System.Drawing.Size(214, 20)
        Me.msg3_4.TabIndex = 42
        Me.msg3_4.TabStop = False
        Me.msg3_4.Text = "Enter data into form and click Save."
        '
        'msg3_5
        '
        Me.msg3_5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msg3_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msg3_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msg3_5.Location = New System.Drawing.Point(27, 291)
        Me.msg3_5.Name = "msg3_5"
        Me.msg3_5.ReadOnly = True
        Me.msg3_5.Size = New System.Drawing.Size(214, 130)
        Me.msg3_5.TabIndex = 43
        Me.msg3_5.TabStop = False
        Me.msg3_5.Text = "Highlight a name of recipient/payee in Recipients/payees (forms ready to file) li" & _
    "st and click New to create a new form for the same recipient or X to close the w" & _
    "indow."
        '
        'lblSupportStep3
        '
        Me.lblSupportStep3.AutoSize = True
        Me.lblSupportStep3.BackColor = System.Drawing.Color.Transparent
        Me.lblSupportStep3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSupportStep3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupportStep3.ForeColor = System.Drawing.Color.Blue
        Me.lblSupportStep3.Location = New System.Drawing.Point(47, 463)
        Me.lblSupportStep3.Name = "lblSupportStep3"
        Me.lblSupportStep3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSupportStep3.Size = New System.Drawing.Size(37, 17)
        Me.lblSupportStep3.TabIndex = 88
        Me.lblSupportStep3.Text = "here"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(16, 479)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(205, 17)
        Me.Label60.TabIndex = 92
        Me.Label60.Text = "website or chat with an agent. "
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(16, 463)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(44, 17)
        Me.Label59.TabIndex = 91
        Me.Label59.Text = "Click "
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(76, 463)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(217, 17)
        Me.Label57.TabIndex = 90
        Me.Label57.Text = "to access the customer service "
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(16, 443)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(161, 19)
        Me.Label56.TabIndex = 89
        Me.Label56.Text = "Still need more help?"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(8, 40)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(20, 16)
        Me.Label40.TabIndex = 49
        Me.Label40.Text = "1)"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(8, 258)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(20, 16)
        Me.Label39.TabIndex = 48
        Me.Label39.Text = "4)"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(8, 151)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(20, 16)
        Me.Label38.TabIndex = 47
        Me.Label38.Text = "3)"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(8, 88)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(20, 16)
        Me.Label37.TabIndex = 46
        Me.Label37.Text = "2)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(8, 291)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(20, 16)
        Me.Label35.TabIndex = 45
        Me.Label35.Text = "5)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(4, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(195, 18)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "Step 3 - Create a Tax Form"
        '
        'tabTutorial_TabPage4
        '
        Me.tabTutorial_TabPage4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabTutorial_TabPage4.Controls.Add(Me.fraStep4)
        Me.tabTutorial_TabPage4.Location = New System.Drawing.Point(4, 34)
        Me.tabTutorial_TabPage4.Name = "tabTutorial_TabPage4"
        Me.tabTutorial_TabPage4.Size = New System.Drawing.Size(266, 547)
        Me.tabTutorial_TabPage4.TabIndex = 4
        Me.tabTutorial_TabPage4.Text = "Step 4"
        '
        'fraStep4
        '
        Me.fraStep4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fraStep4.Controls.Add(Me.msgPrint_1)
        Me.fraStep4.Controls.Add(Me.msgPrint_2)
        Me.fraStep4.Controls.Add(Me.msgPrint_4)
        Me.fraStep4.Controls.Add(Me.msgPrint_5)
        Me.fraStep4.Controls.Add(Me.msgPrint_6)
        Me.fraStep4.Controls.Add(Me.msgPrint_7)
        Me.fraStep4.Controls.Add(Me.msgPrint_8)
        Me.fraStep4.Controls.Add(Me.msgPrint_9)
        Me.fraStep4.Controls.Add(Me.msgPrint_3)
        Me.fraStep4.Controls.Add(Me.msgPrint_10)
        Me.fraStep4.Controls.Add(Me.lblSupportStep4)
        Me.fraStep4.Controls.Add(Me.Label64)
        Me.fraStep4.Controls.Add(Me.Label63)
        Me.fraStep4.Controls.Add(Me.Label62)
        Me.fraStep4.Controls.Add(Me.Label61)
        Me.fraStep4.Controls.Add(Me.Label58)
        Me.fraStep4.Controls.Add(Me.Label51)
        Me.fraStep4.Controls.Add(Me.Label27)
        Me.fraStep4.Controls.Add(Me.Label25)
        Me.fraStep4.Controls.Add(Me.Label24)
        Me.fraStep4.Controls.Add(Me.Label22)
        Me.fraStep4.Controls.Add(Me.Label21)
        Me.fraStep4.Controls.Add(Me.Label20)
        Me.fraStep4.Controls.Add(Me.Label17)
        Me.fraStep4.Controls.Add(Me.Label16)
        Me.fraStep4.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraStep4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStep4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStep4.Location = New System.Drawing.Point(1, 1)
        Me.fraStep4.Name = "fraStep4"
        Me.fraStep4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStep4.Size = New System.Drawing.Size(264, 550)
        Me.fraStep4.TabIndex = 50
        '
        'msgPrint_1
        '
        Me.msgPrint_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_1.Location = New System.Drawing.Point(27, 32)
        Me.msgPrint_1.Name = "msgPrint_1"
        Me.msgPrint_1.ReadOnly = True
        Me.msgPrint_1.Size = New System.Drawing.Size(230, 47)
        Me.msgPrint_1.TabIndex = 51
        Me.msgPrint_1.TabStop = False
        Me.msgPrint_1.Text = "Select Print Forms from the menu bar and Print Tax Forms from the drop-down list " & _
    "to open the print screen."
        '
        'msgPrint_2
        '
        Me.msgPrint_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_2.Location = New System.Drawing.Point(27, 83)
        Me.msgPrint_2.Name = "msgPrint_2"
        Me.msgPrint_2.ReadOnly = True
        Me.msgPrint_2.Size = New System.Drawing.Size(220, 47)
        Me.msgPrint_2.TabIndex = 52
        Me.msgPrint_2.TabStop = False
        Me.msgPrint_2.Text = "Select the payer/company for which you want to print forms from the Payer/Company" & _
    " drop-down."
        '
        'msgPrint_4
        '
        Me.msgPrint_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_4.Location = New System.Drawing.Point(27, 170)
        Me.msgPrint_4.Name = "msgPrint_4"
        Me.msgPrint_4.ReadOnly = True
        Me.msgPrint_4.Size = New System.Drawing.Size(207, 17)
        Me.msgPrint_4.TabIndex = 53
        Me.msgPrint_4.TabStop = False
        Me.msgPrint_4.Text = "Select format (2-Up, 3-Up, etc.) "
        '
        'msgPrint_5
        '
        Me.msgPrint_5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_5.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_5.Location = New System.Drawing.Point(27, 193)
        Me.msgPrint_5.Name = "msgPrint_5"
        Me.msgPrint_5.ReadOnly = True
        Me.msgPrint_5.Size = New System.Drawing.Size(220, 30)
        Me.msgPrint_5.TabIndex = 54
        Me.msgPrint_5.TabStop = False
        Me.msgPrint_5.Text = "Select types of copies (Copy A must be printed using OCR dropout red ink)."
        '
        'msgPrint_6
        '
        Me.msgPrint_6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_6.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_6.Location = New System.Drawing.Point(27, 229)
        Me.msgPrint_6.Name = "msgPrint_6"
        Me.msgPrint_6.ReadOnly = True
        Me.msgPrint_6.Size = New System.Drawing.Size(220, 30)
        Me.msgPrint_6.TabIndex = 55
        Me.msgPrint_6.TabStop = False
        Me.msgPrint_6.Text = "Select type of printing option (Pre-printed or Laser Generated)."
        '
        'msgPrint_7
        '
        Me.msgPrint_7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_7.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_7.Location = New System.Drawing.Point(27, 264)
        Me.msgPrint_7.Name = "msgPrint_7"
        Me.msgPrint_7.ReadOnly = True
        Me.msgPrint_7.Size = New System.Drawing.Size(230, 60)
        Me.msgPrint_7.TabIndex = 56
        Me.msgPrint_7.TabStop = False
        Me.msgPrint_7.Text = "Make adjustments for margins of pre-printed forms, if necessary, and click Set Ali" & _
    "gnment to save the alignment setting for that form."
        '
        'msgPrint_8
        '
        Me.msgPrint_8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_8.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_8.Location = New System.Drawing.Point(27, 330)
        Me.msgPrint_8.Name = "msgPrint_8"
        Me.msgPrint_8.ReadOnly = True
        Me.msgPrint_8.Size = New System.Drawing.Size(235, 60)
        Me.msgPrint_8.TabIndex = 57
        Me.msgPrint_8.TabStop = False
        Me.msgPrint_8.Text = "Select the recipients/payees from the Recipients/Payees without Forms Printed win" & _
    "dow, or you can click Select All to choose the entire recipient/payee list."
        '
        'msgPrint_9
        '
        Me.msgPrint_9.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_9.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_9.Location = New System.Drawing.Point(27, 396)
        Me.msgPrint_9.Name = "msgPrint_9"
        Me.msgPrint_9.ReadOnly = True
        Me.msgPrint_9.Size = New System.Drawing.Size(235, 30)
        Me.msgPrint_9.TabIndex = 58
        Me.msgPrint_9.TabStop = False
        Me.msgPrint_9.Text = "Click Print to print the form (with new alignments) or View to preview on screen." & _
    ""
        '
        'msgPrint_3
        '
        Me.msgPrint_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_3.Location = New System.Drawing.Point(27, 134)
        Me.msgPrint_3.Name = "msgPrint_3"
        Me.msgPrint_3.ReadOnly = True
        Me.msgPrint_3.Size = New System.Drawing.Size(236, 30)
        Me.msgPrint_3.TabIndex = 59
        Me.msgPrint_3.TabStop = False
        Me.msgPrint_3.Text = "Select the tax form you want to print from the Tax Form drop-down on the right."
        '
        'msgPrint_10
        '
        Me.msgPrint_10.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgPrint_10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgPrint_10.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgPrint_10.Location = New System.Drawing.Point(5, 434)
        Me.msgPrint_10.Name = "msgPrint_10"
        Me.msgPrint_10.ReadOnly = True
        Me.msgPrint_10.Size = New System.Drawing.Size(257, 47)
        Me.msgPrint_10.TabIndex = 98
        Me.msgPrint_10.TabStop = False
        Me.msgPrint_10.Text = "Note: W-3 and 1096 forms can only be printed after all recipients of the related t" & _
    "ax form have been printed, for the selected payer."
        '
        'lblSupportStep4
        '
        Me.lblSupportStep4.AutoSize = True
        Me.lblSupportStep4.BackColor = System.Drawing.Color.Transparent
        Me.lblSupportStep4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSupportStep4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline)
        Me.lblSupportStep4.ForeColor = System.Drawing.Color.Blue
        Me.lblSupportStep4.Location = New System.Drawing.Point(46, 510)
        Me.lblSupportStep4.Name = "lblSupportStep4"
        Me.lblSupportStep4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSupportStep4.Size = New System.Drawing.Size(37, 17)
        Me.lblSupportStep4.TabIndex = 93
        Me.lblSupportStep4.Text = "here"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(16, 490)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(161, 19)
        Me.Label64.TabIndex = 97
        Me.Label64.Text = "Still need more help?"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(75, 510)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(217, 17)
        Me.Label63.TabIndex = 96
        Me.Label63.Text = "to access the customer service "
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(16, 510)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(44, 17)
        Me.Label62.TabIndex = 95
        Me.Label62.Text = "Click "
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(16, 525)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(205, 17)
        Me.Label61.TabIndex = 94
        Me.Label61.Text = "website or chat with an agent. "
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Red
        Me.Label58.Location = New System.Drawing.Point(4, 7)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(181, 18)
        Me.Label58.TabIndex = 69
        Me.Label58.Text = "Step 4 - Print a Tax Form"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(8, 32)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(20, 16)
        Me.Label51.TabIndex = 68
        Me.Label51.Text = "1)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 170)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(20, 16)
        Me.Label27.TabIndex = 67
        Me.Label27.Text = "4)"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 134)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(20, 16)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "3)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 83)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(20, 16)
        Me.Label24.TabIndex = 65
        Me.Label24.Text = "2)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 193)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(20, 16)
        Me.Label22.TabIndex = 64
        Me.Label22.Text = "5)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 229)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(20, 16)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "6)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 264)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(20, 16)
        Me.Label20.TabIndex = 62
        Me.Label20.Text = "7)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 330)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(20, 16)
        Me.Label17.TabIndex = 61
        Me.Label17.Text = "8)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 396)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(20, 16)
        Me.Label16.TabIndex = 60
        Me.Label16.Text = "9)"
        '
        'chkDoNotShow
        '
        Me.chkDoNotShow.AutoSize = True
        Me.chkDoNotShow.BackColor = System.Drawing.Color.Transparent
        Me.chkDoNotShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDoNotShow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDoNotShow.Location = New System.Drawing.Point(3, 620)
        Me.chkDoNotShow.Name = "chkDoNotShow"
        Me.chkDoNotShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDoNotShow.Size = New System.Drawing.Size(243, 20)
        Me.chkDoNotShow.TabIndex = 1
        Me.chkDoNotShow.Text = "Do not show this user guide again"
        Me.chkDoNotShow.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNext.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNext.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.Location = New System.Drawing.Point(100, 590)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(80, 25)
        Me.cmdNext.TabIndex = 2
        Me.cmdNext.Text = "Next Step"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(188, 590)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 25)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'TabACAguide
        '
        Me.TabACAguide.Controls.Add(Me.TabPageACA0)
        Me.TabACAguide.Controls.Add(Me.tabPageACA1)
        Me.TabACAguide.Controls.Add(Me.tabPageACA2)
        Me.TabACAguide.Controls.Add(Me.tabPageACA3)
        Me.TabACAguide.Controls.Add(Me.tabPageACA4)
        Me.TabACAguide.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabACAguide.ItemSize = New System.Drawing.Size(42, 30)
        Me.TabACAguide.Location = New System.Drawing.Point(350, 0)
        Me.TabACAguide.Name = "TabACAguide"
        Me.TabACAguide.SelectedIndex = 1
        Me.TabACAguide.Size = New System.Drawing.Size(274, 585)
        Me.TabACAguide.TabIndex = 4
        '
        'TabPageACA0
        '
        Me.TabPageACA0.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TabPageACA0.Controls.Add(Me.Panel1)
        Me.TabPageACA0.Location = New System.Drawing.Point(4, 34)
        Me.TabPageACA0.Name = "TabPageACA0"
        Me.TabPageACA0.Size = New System.Drawing.Size(266, 547)
        Me.TabPageACA0.TabIndex = 0
        Me.TabPageACA0.Text = "Guide"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.lbVideoACA)
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lbSupportACA)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.Label68)
        Me.Panel1.Controls.Add(Me.Label69)
        Me.Panel1.Controls.Add(Me.Label70)
        Me.Panel1.Controls.Add(Me.Label71)
        Me.Panel1.Controls.Add(Me.Label72)
        Me.Panel1.Controls.Add(Me.Label73)
        Me.Panel1.Controls.Add(Me.Label74)
        Me.Panel1.Controls.Add(Me.Label75)
        Me.Panel1.Controls.Add(Me.Label76)
        Me.Panel1.Controls.Add(Me.Label77)
        Me.Panel1.Controls.Add(Me.Label78)
        Me.Panel1.Controls.Add(Me.Label79)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(264, 510)
        Me.Panel1.TabIndex = 4
        '
        'lbVideoACA
        '
        Me.lbVideoACA.AutoSize = True
        Me.lbVideoACA.BackColor = System.Drawing.Color.Transparent
        Me.lbVideoACA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbVideoACA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Underline)
        Me.lbVideoACA.ForeColor = System.Drawing.Color.Blue
        Me.lbVideoACA.Location = New System.Drawing.Point(49, 328)
        Me.lbVideoACA.Name = "lbVideoACA"
        Me.lbVideoACA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbVideoACA.Size = New System.Drawing.Size(42, 19)
        Me.lbVideoACA.TabIndex = 70
        Me.lbVideoACA.Text = "here"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(16, 328)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(50, 19)
        Me.Label66.TabIndex = 71
        Me.Label66.Text = "Click "
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(78, 328)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(206, 19)
        Me.Label67.TabIndex = 69
        Me.Label67.Text = "to watch a video on how to "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(78, 463)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(183, 19)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "to access the customer "
        '
        'lbSupportACA
        '
        Me.lbSupportACA.AutoSize = True
        Me.lbSupportACA.BackColor = System.Drawing.Color.Transparent
        Me.lbSupportACA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbSupportACA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Underline)
        Me.lbSupportACA.ForeColor = System.Drawing.Color.Blue
        Me.lbSupportACA.Location = New System.Drawing.Point(49, 463)
        Me.lbSupportACA.Name = "lbSupportACA"
        Me.lbSupportACA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSupportACA.Size = New System.Drawing.Size(42, 19)
        Me.lbSupportACA.TabIndex = 77
        Me.lbSupportACA.Text = "here"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(16, 345)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(169, 17)
        Me.Label65.TabIndex = 72
        Me.Label65.Text = "use your tax software. "
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(16, 443)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(169, 17)
        Me.Label68.TabIndex = 68
        Me.Label68.Text = "Still need more help?"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(16, 463)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(50, 19)
        Me.Label69.TabIndex = 67
        Me.Label69.Text = "Click "
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label70.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(16, 480)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(287, 19)
        Me.Label70.TabIndex = 66
        Me.Label70.Text = "service website or chat with an agent. "
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(28, 274)
        Me.Label71.Name = "Label71"
        Me.Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label71.Size = New System.Drawing.Size(153, 17)
        Me.Label71.TabIndex = 13
        Me.Label71.Text = "Print a Form"
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Red
        Me.Label72.Location = New System.Drawing.Point(20, 257)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(89, 17)
        Me.Label72.TabIndex = 12
        Me.Label72.Text = "Step 4"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(28, 218)
        Me.Label73.Name = "Label73"
        Me.Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label73.Size = New System.Drawing.Size(153, 17)
        Me.Label73.TabIndex = 11
        Me.Label73.Text = "Create a Form"
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Red
        Me.Label74.Location = New System.Drawing.Point(20, 201)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(89, 17)
        Me.Label74.TabIndex = 10
        Me.Label74.Text = "Step 3"
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(28, 162)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(220, 17)
        Me.Label75.TabIndex = 9
        Me.Label75.Text = "Create an Employee"
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Red
        Me.Label76.Location = New System.Drawing.Point(20, 145)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(89, 17)
        Me.Label76.TabIndex = 8
        Me.Label76.Text = "Step 2"
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label77.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(28, 106)
        Me.Label77.Name = "Label77"
        Me.Label77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label77.Size = New System.Drawing.Size(153, 17)
        Me.Label77.TabIndex = 7
        Me.Label77.Text = "Create a Company"
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label78.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Red
        Me.Label78.Location = New System.Drawing.Point(20, 89)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label78.Size = New System.Drawing.Size(89, 17)
        Me.Label78.TabIndex = 6
        Me.Label78.Text = "Step 1"
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label79.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(8, 16)
        Me.Label79.Name = "Label79"
        Me.Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label79.Size = New System.Drawing.Size(240, 57)
        Me.Label79.TabIndex = 5
        Me.Label79.Text = "Create your tax forms in 4 easy steps." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click on the tabs on the top of the guide for more deta" & _
    "ils."
        '
        'tabPageACA1
        '
        Me.tabPageACA1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabPageACA1.Controls.Add(Me.Panel2)
        Me.tabPageACA1.Location = New System.Drawing.Point(4, 34)
        Me.tabPageACA1.Name = "tabPageACA1"
        Me.tabPageACA1.Size = New System.Drawing.Size(266, 547)
        Me.tabPageACA1.TabIndex = 1
        Me.tabPageACA1.Text = "Step 1"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.msgACA1_1)
        Me.Panel2.Controls.Add(Me.msgACA1_2)
        Me.Panel2.Controls.Add(Me.msgACA1_3)
        Me.Panel2.Controls.Add(Me.msgACA1_4)
        Me.Panel2.Controls.Add(Me.lbSupportACAstep1)
        Me.Panel2.Controls.Add(Me.Label81)
        Me.Panel2.Controls.Add(Me.Label82)
        Me.Panel2.Controls.Add(Me.Label83)
        Me.Panel2.Controls.Add(Me.Label84)
        Me.Panel2.Controls.Add(Me.Label85)
        Me.Panel2.Controls.Add(Me.Label86)
        Me.Panel2.Controls.Add(Me.Label87)
        Me.Panel2.Controls.Add(Me.Label88)
        Me.Panel2.Controls.Add(Me.Label89)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(264, 510)
        Me.Panel2.TabIndex = 15
        '
        'msgACA1_1
        '
        Me.msgACA1_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA1_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA1_1.Location = New System.Drawing.Point(27, 40)
        Me.msgACA1_1.Name = "msgACA1_1"
        Me.msgACA1_1.ReadOnly = True
        Me.msgACA1_1.Size = New System.Drawing.Size(207, 67)
        Me.msgACA1_1.TabIndex = 16
        Me.msgACA1_1.TabStop = False
        Me.msgACA1_1.Text = "Select Companies & Employees from the menu bar, then select Manage Companies & Em" & _
    "ployees from the drop-down list."
        '
        'msgACA1_2
        '
        Me.msgACA1_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA1_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA1_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA1_2.Location = New System.Drawing.Point(27, 114)
        Me.msgACA1_2.Name = "msgACA1_2"
        Me.msgACA1_2.ReadOnly = True
        Me.msgACA1_2.Size = New System.Drawing.Size(220, 20)
        Me.msgACA1_2.TabIndex = 17
        Me.msgACA1_2.TabStop = False
        Me.msgACA1_2.Text = "Click Add New Company."
        '
        'msgACA1_3
        '
        Me.msgACA1_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA1_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA1_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA1_3.Location = New System.Drawing.Point(27, 142)
        Me.msgACA1_3.Name = "msgACA1_3"
        Me.msgACA1_3.ReadOnly = True
        Me.msgACA1_3.Size = New System.Drawing.Size(210, 70)
        Me.msgACA1_3.TabIndex = 18
        Me.msgACA1_3.TabStop = False
        Me.msgACA1_3.Text = "Enter your company information then click Save to save your company information o" & _
    "r Save & Add Another to enter a new Company."
        '
        'msgACA1_4
        '
        Me.msgACA1_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA1_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA1_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA1_4.Location = New System.Drawing.Point(27, 215)
        Me.msgACA1_4.Name = "msgACA1_4"
        Me.msgACA1_4.ReadOnly = True
        Me.msgACA1_4.Size = New System.Drawing.Size(220, 74)
        Me.msgACA1_4.TabIndex = 19
        Me.msgACA1_4.TabStop = False
        Me.msgACA1_4.Text = "Once you have created all your companies, select which company for which you need" & _
    " to create employees from the Company drop-down list."
        '
        'lbSupportACAstep1
        '
        Me.lbSupportACAstep1.BackColor = System.Drawing.Color.Transparent
        Me.lbSupportACAstep1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbSupportACAstep1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSupportACAstep1.ForeColor = System.Drawing.Color.Blue
        Me.lbSupportACAstep1.Location = New System.Drawing.Point(47, 463)
        Me.lbSupportACAstep1.Name = "lbSupportACAstep1"
        Me.lbSupportACAstep1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSupportACAstep1.Size = New System.Drawing.Size(32, 15)
        Me.lbSupportACAstep1.TabIndex = 78
        Me.lbSupportACAstep1.Text = "here"
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label81.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(16, 479)
        Me.Label81.Name = "Label81"
        Me.Label81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label81.Size = New System.Drawing.Size(169, 17)
        Me.Label81.TabIndex = 76
        Me.Label81.Text = "website or chat with an agent. "
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label82.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(16, 463)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label82.Size = New System.Drawing.Size(35, 17)
        Me.Label82.TabIndex = 75
        Me.Label82.Text = "Click "
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(76, 463)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(180, 17)
        Me.Label83.TabIndex = 74
        Me.Label83.Text = "to access the customer service "
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(16, 443)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label84.Size = New System.Drawing.Size(169, 17)
        Me.Label84.TabIndex = 73
        Me.Label84.Text = "Still need more help?"
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label85.Location = New System.Drawing.Point(8, 215)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(17, 17)
        Me.Label85.TabIndex = 24
        Me.Label85.Text = "4)"
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label86.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label86.Location = New System.Drawing.Point(8, 142)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label86.Size = New System.Drawing.Size(17, 17)
        Me.Label86.TabIndex = 23
        Me.Label86.Text = "3)"
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(8, 114)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(17, 17)
        Me.Label87.TabIndex = 22
        Me.Label87.Text = "2)"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label88.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Red
        Me.Label88.Location = New System.Drawing.Point(4, 7)
        Me.Label88.Name = "Label88"
        Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label88.Size = New System.Drawing.Size(195, 18)
        Me.Label88.TabIndex = 21
        Me.Label88.Text = "Step 1 - Create a Company"
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label89.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label89.Location = New System.Drawing.Point(8, 40)
        Me.Label89.Name = "Label89"
        Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label89.Size = New System.Drawing.Size(17, 17)
        Me.Label89.TabIndex = 20
        Me.Label89.Text = "1)"
        '
        'tabPageACA2
        '
        Me.tabPageACA2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabPageACA2.Controls.Add(Me.Panel3)
        Me.tabPageACA2.Location = New System.Drawing.Point(4, 34)
        Me.tabPageACA2.Name = "tabPageACA2"
        Me.tabPageACA2.Size = New System.Drawing.Size(266, 547)
        Me.tabPageACA2.TabIndex = 2
        Me.tabPageACA2.Text = "Step 2"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel3.Controls.Add(Me.msgACA2_1)
        Me.Panel3.Controls.Add(Me.msgACA2_2)
        Me.Panel3.Controls.Add(Me.msgACA2_3)
        Me.Panel3.Controls.Add(Me.lbSupportACAstep2)
        Me.Panel3.Controls.Add(Me.Label91)
        Me.Panel3.Controls.Add(Me.Label92)
        Me.Panel3.Controls.Add(Me.Label93)
        Me.Panel3.Controls.Add(Me.Label94)
        Me.Panel3.Controls.Add(Me.Label95)
        Me.Panel3.Controls.Add(Me.Label96)
        Me.Panel3.Controls.Add(Me.lbEmployeeACA)
        Me.Panel3.Controls.Add(Me.Label98)
        Me.Panel3.Controls.Add(Me.Label99)
        Me.Panel3.Controls.Add(Me.Label100)
        Me.Panel3.Controls.Add(Me.Label101)
        Me.Panel3.Controls.Add(Me.Label102)
        Me.Panel3.Controls.Add(Me.Label103)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(1, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(264, 510)
        Me.Panel3.TabIndex = 25
        '
        'msgACA2_1
        '
        Me.msgACA2_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA2_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA2_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA2_1.Location = New System.Drawing.Point(27, 40)
        Me.msgACA2_1.Name = "msgACA2_1"
        Me.msgACA2_1.ReadOnly = True
        Me.msgACA2_1.Size = New System.Drawing.Size(214, 57)
        Me.msgACA2_1.TabIndex = 26
        Me.msgACA2_1.TabStop = False
        Me.msgACA2_1.Text = "To enter employees manually, select an employer then click Add Employees Manually" & _
    "."
        '
        'msgACA2_2
        '
        Me.msgACA2_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA2_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA2_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA2_2.Location = New System.Drawing.Point(27, 100)
        Me.msgACA2_2.Name = "msgACA2_2"
        Me.msgACA2_2.ReadOnly = True
        Me.msgACA2_2.Size = New System.Drawing.Size(214, 78)
        Me.msgACA2_2.TabIndex = 27
        Me.msgACA2_2.TabStop = False
        Me.msgACA2_2.Text = "Enter your employee information and click Save to save your employee information " & _
    "or Save & Add Another to create another employee for this company."
        '
        'msgACA2_3
        '
        Me.msgACA2_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA2_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA2_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA2_3.Location = New System.Drawing.Point(27, 188)
        Me.msgACA2_3.Name = "msgACA2_3"
        Me.msgACA2_3.ReadOnly = True
        Me.msgACA2_3.Size = New System.Drawing.Size(214, 34)
        Me.msgACA2_3.TabIndex = 28
        Me.msgACA2_3.TabStop = False
        Me.msgACA2_3.Text = "Once you're finished adding all employees, click Start Filing."
        '
        'lbSupportACAstep2
        '
        Me.lbSupportACAstep2.BackColor = System.Drawing.Color.Transparent
        Me.lbSupportACAstep2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbSupportACAstep2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSupportACAstep2.ForeColor = System.Drawing.Color.Blue
        Me.lbSupportACAstep2.Location = New System.Drawing.Point(47, 463)
        Me.lbSupportACAstep2.Name = "lbSupportACAstep2"
        Me.lbSupportACAstep2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSupportACAstep2.Size = New System.Drawing.Size(32, 15)
        Me.lbSupportACAstep2.TabIndex = 79
        Me.lbSupportACAstep2.Text = "here"
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label91.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label91.Location = New System.Drawing.Point(16, 443)
        Me.Label91.Name = "Label91"
        Me.Label91.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label91.Size = New System.Drawing.Size(169, 17)
        Me.Label91.TabIndex = 83
        Me.Label91.Text = "Still need more help?"
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label92.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Location = New System.Drawing.Point(76, 463)
        Me.Label92.Name = "Label92"
        Me.Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label92.Size = New System.Drawing.Size(180, 17)
        Me.Label92.TabIndex = 82
        Me.Label92.Text = "to access the customer service "
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label93.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label93.Location = New System.Drawing.Point(16, 463)
        Me.Label93.Name = "Label93"
        Me.Label93.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label93.Size = New System.Drawing.Size(35, 17)
        Me.Label93.TabIndex = 81
        Me.Label93.Text = "Click "
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label94.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label94.Location = New System.Drawing.Point(16, 479)
        Me.Label94.Name = "Label94"
        Me.Label94.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label94.Size = New System.Drawing.Size(169, 17)
        Me.Label94.TabIndex = 80
        Me.Label94.Text = "website or chat with an agent. "
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label95.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label95.Location = New System.Drawing.Point(75, 328)
        Me.Label95.Name = "Label95"
        Me.Label95.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label95.Size = New System.Drawing.Size(167, 17)
        Me.Label95.TabIndex = 37
        Me.Label95.Text = "for instructions for creating"
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label96.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(16, 344)
        Me.Label96.Name = "Label96"
        Me.Label96.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label96.Size = New System.Drawing.Size(220, 20)
        Me.Label96.TabIndex = 36
        Me.Label96.Text = "an employee directly in a form."
        '
        'lbEmployeeACA
        '
        Me.lbEmployeeACA.BackColor = System.Drawing.Color.Transparent
        Me.lbEmployeeACA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbEmployeeACA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmployeeACA.ForeColor = System.Drawing.Color.Blue
        Me.lbEmployeeACA.Location = New System.Drawing.Point(16, 328)
        Me.lbEmployeeACA.Name = "lbEmployeeACA"
        Me.lbEmployeeACA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbEmployeeACA.Size = New System.Drawing.Size(73, 15)
        Me.lbEmployeeACA.TabIndex = 35
        Me.lbEmployeeACA.Text = "Click here"
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label98.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label98.Location = New System.Drawing.Point(56, 464)
        Me.Label98.Name = "Label98"
        Me.Label98.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label98.Size = New System.Drawing.Size(17, 14)
        Me.Label98.TabIndex = 34
        Me.Label98.Text = "5)"
        Me.Label98.Visible = False
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label99.Location = New System.Drawing.Point(8, 100)
        Me.Label99.Name = "Label99"
        Me.Label99.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label99.Size = New System.Drawing.Size(17, 17)
        Me.Label99.TabIndex = 33
        Me.Label99.Text = "2)"
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(8, 188)
        Me.Label100.Name = "Label100"
        Me.Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label100.Size = New System.Drawing.Size(17, 17)
        Me.Label100.TabIndex = 32
        Me.Label100.Text = "3)"
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label101.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.Location = New System.Drawing.Point(24, 471)
        Me.Label101.Name = "Label101"
        Me.Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label101.Size = New System.Drawing.Size(17, 17)
        Me.Label101.TabIndex = 31
        Me.Label101.Text = "4)"
        Me.Label101.Visible = False
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label102.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label102.Location = New System.Drawing.Point(8, 40)
        Me.Label102.Name = "Label102"
        Me.Label102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label102.Size = New System.Drawing.Size(17, 17)
        Me.Label102.TabIndex = 30
        Me.Label102.Text = "1)"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label103.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Red
        Me.Label103.Location = New System.Drawing.Point(4, 7)
        Me.Label103.Name = "Label103"
        Me.Label103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label103.Size = New System.Drawing.Size(208, 18)
        Me.Label103.TabIndex = 29
        Me.Label103.Text = "Step 2 - Create an Employee"
        '
        'tabPageACA3
        '
        Me.tabPageACA3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabPageACA3.Controls.Add(Me.Panel4)
        Me.tabPageACA3.Location = New System.Drawing.Point(4, 34)
        Me.tabPageACA3.Name = "tabPageACA3"
        Me.tabPageACA3.Size = New System.Drawing.Size(266, 547)
        Me.tabPageACA3.TabIndex = 3
        Me.tabPageACA3.Text = "Step 3"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel4.Controls.Add(Me.msgACA3_1)
        Me.Panel4.Controls.Add(Me.msgACA3_2)
        Me.Panel4.Controls.Add(Me.msgACA3_3)
        Me.Panel4.Controls.Add(Me.msgACA3_4)
        Me.Panel4.Controls.Add(Me.msgACA3_5)
        Me.Panel4.Controls.Add(Me.lbSupportACAstep3)
        Me.Panel4.Controls.Add(Me.Label105)
        Me.Panel4.Controls.Add(Me.Label106)
        Me.Panel4.Controls.Add(Me.Label107)
        Me.Panel4.Controls.Add(Me.Label108)
        Me.Panel4.Controls.Add(Me.Label109)
        Me.Panel4.Controls.Add(Me.Label110)
        Me.Panel4.Controls.Add(Me.Label111)
        Me.Panel4.Controls.Add(Me.Label112)
        Me.Panel4.Controls.Add(Me.Label113)
        Me.Panel4.Controls.Add(Me.Label114)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel4.Location = New System.Drawing.Point(1, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(264, 510)
        Me.Panel4.TabIndex = 38
        '
        'msgACA3_1
        '
        Me.msgACA3_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA3_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA3_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA3_1.Location = New System.Drawing.Point(27, 40)
        Me.msgACA3_1.Name = "msgACA3_1"
        Me.msgACA3_1.ReadOnly = True
        Me.msgACA3_1.Size = New System.Drawing.Size(214, 34)
        Me.msgACA3_1.TabIndex = 39
        Me.msgACA3_1.TabStop = False
        Me.msgACA3_1.Text = "Select Forms from the menu bar, then select the form you are filing."
        '
        'msgACA3_2
        '
        Me.msgACA3_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA3_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA3_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA3_2.Location = New System.Drawing.Point(27, 88)
        Me.msgACA3_2.Name = "msgACA3_2"
        Me.msgACA3_2.ReadOnly = True
        Me.msgACA3_2.Size = New System.Drawing.Size(218, 50)
        Me.msgACA3_2.TabIndex = 40
        Me.msgACA3_2.TabStop = False
        Me.msgACA3_2.Text = "Select a Company from the drop-down menu to auto-populate the company's informatio" & _
    "n onto the form."
        '
        'msgACA3_3
        '
        Me.msgACA3_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA3_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA3_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA3_3.Location = New System.Drawing.Point(27, 151)
        Me.msgACA3_3.Name = "msgACA3_3"
        Me.msgACA3_3.ReadOnly = True
        Me.msgACA3_3.Size = New System.Drawing.Size(214, 94)
        Me.msgACA3_3.TabIndex = 41
        Me.msgACA3_3.TabStop = False
        Me.msgACA3_3.Text = "Below the headingEmployees available to file, click on the name of the employee f" & _
    "or which you are creating a form. The employee's information will auto-populate " & _
    "in the form."
        '
        'msgACA3_4
        '
        Me.msgACA3_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA3_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA3_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA3_4.Location = New System.Drawing.Point(27, 258)
        Me.msgACA3_4.Name = "msgACA3_4"
        Me.msgACA3_4.ReadOnly = True
        Me.msgACA3_4.Size = New System.Drawing.Size(214, 20)
        Me.msgACA3_4.TabIndex = 42
        Me.msgACA3_4.TabStop = False
        Me.msgACA3_4.Text = "Enter data into form and click Save."
        '
        'msgACA3_5
        '
        Me.msgACA3_5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA3_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA3_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA3_5.Location = New System.Drawing.Point(27, 291)
        Me.msgACA3_5.Name = "msgACA3_5"
        Me.msgACA3_5.ReadOnly = True
        Me.msgACA3_5.Size = New System.Drawing.Size(214, 34)
        Me.msgACA3_5.TabIndex = 43
        Me.msgACA3_5.TabStop = False
        Me.msgACA3_5.Text = "Click New to create a new form or X to close the window."
        '
        'lbSupportACAstep3
        '
        Me.lbSupportACAstep3.BackColor = System.Drawing.Color.Transparent
        Me.lbSupportACAstep3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbSupportACAstep3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSupportACAstep3.ForeColor = System.Drawing.Color.Blue
        Me.lbSupportACAstep3.Location = New System.Drawing.Point(47, 463)
        Me.lbSupportACAstep3.Name = "lbSupportACAstep3"
        Me.lbSupportACAstep3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSupportACAstep3.Size = New System.Drawing.Size(32, 15)
        Me.lbSupportACAstep3.TabIndex = 84
        Me.lbSupportACAstep3.Text = "here"
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label105.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label105.Location = New System.Drawing.Point(16, 479)
        Me.Label105.Name = "Label105"
        Me.Label105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label105.Size = New System.Drawing.Size(169, 17)
        Me.Label105.TabIndex = 88
        Me.Label105.Text = "website or chat with an agent. "
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label106.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label106.Location = New System.Drawing.Point(16, 463)
        Me.Label106.Name = "Label106"
        Me.Label106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label106.Size = New System.Drawing.Size(35, 17)
        Me.Label106.TabIndex = 87
        Me.Label106.Text = "Click "
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label107.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label107.Location = New System.Drawing.Point(76, 463)
        Me.Label107.Name = "Label107"
        Me.Label107.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label107.Size = New System.Drawing.Size(180, 17)
        Me.Label107.TabIndex = 86
        Me.Label107.Text = "to access the customer service "
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label108.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label108.Location = New System.Drawing.Point(16, 443)
        Me.Label108.Name = "Label108"
        Me.Label108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label108.Size = New System.Drawing.Size(169, 17)
        Me.Label108.TabIndex = 85
        Me.Label108.Text = "Still need more help?"
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label109.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label109.Location = New System.Drawing.Point(8, 40)
        Me.Label109.Name = "Label109"
        Me.Label109.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label109.Size = New System.Drawing.Size(17, 17)
        Me.Label109.TabIndex = 49
        Me.Label109.Text = "1)"
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label110.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label110.Location = New System.Drawing.Point(8, 258)
        Me.Label110.Name = "Label110"
        Me.Label110.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label110.Size = New System.Drawing.Size(17, 17)
        Me.Label110.TabIndex = 48
        Me.Label110.Text = "4)"
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label111.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(8, 151)
        Me.Label111.Name = "Label111"
        Me.Label111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label111.Size = New System.Drawing.Size(17, 17)
        Me.Label111.TabIndex = 47
        Me.Label111.Text = "3)"
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label112.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label112.Location = New System.Drawing.Point(8, 88)
        Me.Label112.Name = "Label112"
        Me.Label112.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label112.Size = New System.Drawing.Size(17, 17)
        Me.Label112.TabIndex = 46
        Me.Label112.Text = "2)"
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label113.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(8, 291)
        Me.Label113.Name = "Label113"
        Me.Label113.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label113.Size = New System.Drawing.Size(17, 17)
        Me.Label113.TabIndex = 45
        Me.Label113.Text = "5)"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.Transparent
        Me.Label114.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label114.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.Red
        Me.Label114.Location = New System.Drawing.Point(4, 7)
        Me.Label114.Name = "Label114"
        Me.Label114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label114.Size = New System.Drawing.Size(166, 18)
        Me.Label114.TabIndex = 44
        Me.Label114.Text = "Step 3 - Create a Form"
        '
        'tabPageACA4
        '
        Me.tabPageACA4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabPageACA4.Controls.Add(Me.Panel5)
        Me.tabPageACA4.Location = New System.Drawing.Point(4, 34)
        Me.tabPageACA4.Name = "tabPageACA4"
        Me.tabPageACA4.Size = New System.Drawing.Size(266, 547)
        Me.tabPageACA4.TabIndex = 4
        Me.tabPageACA4.Text = "Step 4"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel5.Controls.Add(Me.msgACA4_Note)
        Me.Panel5.Controls.Add(Me.msgACA4_1)
        Me.Panel5.Controls.Add(Me.msgACA4_2)
        Me.Panel5.Controls.Add(Me.msgACA4_4)
        Me.Panel5.Controls.Add(Me.msgACA4_5)
        Me.Panel5.Controls.Add(Me.msgACA4_6)
        Me.Panel5.Controls.Add(Me.msgACA4_7)
        Me.Panel5.Controls.Add(Me.msgACA4_3)
        Me.Panel5.Controls.Add(Me.Label116)
        Me.Panel5.Controls.Add(Me.Label117)
        Me.Panel5.Controls.Add(Me.Label118)
        Me.Panel5.Controls.Add(Me.Label119)
        Me.Panel5.Controls.Add(Me.Label120)
        Me.Panel5.Controls.Add(Me.Label121)
        Me.Panel5.Controls.Add(Me.Label122)
        Me.Panel5.Controls.Add(Me.Label123)
        Me.Panel5.Controls.Add(Me.Label124)
        Me.Panel5.Controls.Add(Me.Label125)
        Me.Panel5.Controls.Add(Me.Label126)
        Me.Panel5.Controls.Add(Me.Label127)
        Me.Panel5.Controls.Add(Me.lbSupportACAstep4)
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel5.Size = New System.Drawing.Size(264, 520)
        Me.Panel5.TabIndex = 50
        '
        'msgACA4_Note
        '
        Me.msgACA4_Note.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA4_Note.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA4_Note.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.msgACA4_Note.Location = New System.Drawing.Point(5, 352)
        Me.msgACA4_Note.Name = "msgACA4_Note"
        Me.msgACA4_Note.ReadOnly = True
        Me.msgACA4_Note.Size = New System.Drawing.Size(257, 70)
        Me.msgACA4_Note.TabIndex = 99
        Me.msgACA4_Note.TabStop = False
        Me.msgACA4_Note.Text = "Note: 1094 forms can only be printed after all employees of the related tax form h" & _
    "ave been printed, for the selected company."
        '
        'msgACA4_1
        '
        Me.msgACA4_1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA4_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA4_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA4_1.Location = New System.Drawing.Point(27, 40)
        Me.msgACA4_1.Name = "msgACA4_1"
        Me.msgACA4_1.ReadOnly = True
        Me.msgACA4_1.Size = New System.Drawing.Size(235, 17)
        Me.msgACA4_1.TabIndex = 51
        Me.msgACA4_1.TabStop = False
        Me.msgACA4_1.Text = "Select Print Forms from the menu bar."
        '
        'msgACA4_2
        '
        Me.msgACA4_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA4_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA4_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA4_2.Location = New System.Drawing.Point(27, 64)
        Me.msgACA4_2.Name = "msgACA4_2"
        Me.msgACA4_2.ReadOnly = True
        Me.msgACA4_2.Size = New System.Drawing.Size(235, 30)
        Me.msgACA4_2.TabIndex = 52
        Me.msgACA4_2.TabStop = False
        Me.msgACA4_2.Text = "Select the company for which you want to print forms from the Company drop-down."
        '
        'msgACA4_4
        '
        Me.msgACA4_4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA4_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA4_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA4_4.Location = New System.Drawing.Point(27, 142)
        Me.msgACA4_4.Name = "msgACA4_4"
        Me.msgACA4_4.ReadOnly = True
        Me.msgACA4_4.Size = New System.Drawing.Size(235, 30)
        Me.msgACA4_4.TabIndex = 53
        Me.msgACA4_4.TabStop = False
        Me.msgACA4_4.Text = "Select type of printing option (Pre-printed or Laser Generated)."
        '
        'msgACA4_5
        '
        Me.msgACA4_5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA4_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA4_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA4_5.Location = New System.Drawing.Point(27, 181)
        Me.msgACA4_5.Name = "msgACA4_5"
        Me.msgACA4_5.ReadOnly = True
        Me.msgACA4_5.Size = New System.Drawing.Size(235, 53)
        Me.msgACA4_5.TabIndex = 54
        Me.msgACA4_5.TabStop = False
        Me.msgACA4_5.Text = "Make adjustments for margins of pre-printed forms, if necessary, and click Save to" & _
    " save the alignment setting for that form."
        '
        'msgACA4_6
        '
        Me.msgACA4_6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA4_6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA4_6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA4_6.Location = New System.Drawing.Point(27, 235)
        Me.msgACA4_6.Name = "msgACA4_6"
        Me.msgACA4_6.ReadOnly = True
        Me.msgACA4_6.Size = New System.Drawing.Size(235, 60)
        Me.msgACA4_6.TabIndex = 55
        Me.msgACA4_6.TabStop = False
        Me.msgACA4_6.Text = "Select the employees from the Employees available to print window, or you can cli" & _
    "ck Select All to choose the entire employee list."
        '
        'msgACA4_7
        '
        Me.msgACA4_7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA4_7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA4_7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA4_7.Location = New System.Drawing.Point(27, 303)
        Me.msgACA4_7.Name = "msgACA4_7"
        Me.msgACA4_7.ReadOnly = True
        Me.msgACA4_7.Size = New System.Drawing.Size(235, 35)
        Me.msgACA4_7.TabIndex = 56
        Me.msgACA4_7.TabStop = False
        Me.msgACA4_7.Text = "Click View to preview the form on-screen, or Print to print."
        '
        'msgACA4_3
        '
        Me.msgACA4_3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.msgACA4_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.msgACA4_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgACA4_3.Location = New System.Drawing.Point(27, 103)
        Me.msgACA4_3.Name = "msgACA4_3"
        Me.msgACA4_3.ReadOnly = True
        Me.msgACA4_3.Size = New System.Drawing.Size(235, 30)
        Me.msgACA4_3.TabIndex = 57
        Me.msgACA4_3.TabStop = False
        Me.msgACA4_3.Text = "Select the form you want to print from the Forms drop-down."
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label116.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label116.Location = New System.Drawing.Point(16, 443)
        Me.Label116.Name = "Label116"
        Me.Label116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label116.Size = New System.Drawing.Size(169, 17)
        Me.Label116.TabIndex = 93
        Me.Label116.Text = "Still need more help?"
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label117.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label117.Location = New System.Drawing.Point(76, 463)
        Me.Label117.Name = "Label117"
        Me.Label117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label117.Size = New System.Drawing.Size(180, 17)
        Me.Label117.TabIndex = 92
        Me.Label117.Text = "to access the customer service "
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label118.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label118.Location = New System.Drawing.Point(16, 463)
        Me.Label118.Name = "Label118"
        Me.Label118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label118.Size = New System.Drawing.Size(35, 17)
        Me.Label118.TabIndex = 91
        Me.Label118.Text = "Click "
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label119.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label119.Location = New System.Drawing.Point(16, 479)
        Me.Label119.Name = "Label119"
        Me.Label119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label119.Size = New System.Drawing.Size(230, 17)
        Me.Label119.TabIndex = 90
        Me.Label119.Text = "website or chat with an agent. "
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label120.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Red
        Me.Label120.Location = New System.Drawing.Point(4, 7)
        Me.Label120.Name = "Label120"
        Me.Label120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label120.Size = New System.Drawing.Size(152, 18)
        Me.Label120.TabIndex = 65
        Me.Label120.Text = "Step 4 - Print a Form"
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label121.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label121.Location = New System.Drawing.Point(8, 40)
        Me.Label121.Name = "Label121"
        Me.Label121.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label121.Size = New System.Drawing.Size(17, 17)
        Me.Label121.TabIndex = 64
        Me.Label121.Text = "1)"
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label122.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label122.Location = New System.Drawing.Point(8, 142)
        Me.Label122.Name = "Label122"
        Me.Label122.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label122.Size = New System.Drawing.Size(17, 17)
        Me.Label122.TabIndex = 63
        Me.Label122.Text = "4)"
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label123.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label123.Location = New System.Drawing.Point(8, 103)
        Me.Label123.Name = "Label123"
        Me.Label123.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label123.Size = New System.Drawing.Size(17, 17)
        Me.Label123.TabIndex = 62
        Me.Label123.Text = "3)"
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label124.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label124.Location = New System.Drawing.Point(8, 64)
        Me.Label124.Name = "Label124"
        Me.Label124.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label124.Size = New System.Drawing.Size(17, 17)
        Me.Label124.TabIndex = 61
        Me.Label124.Text = "2)"
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label125.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label125.Location = New System.Drawing.Point(8, 181)
        Me.Label125.Name = "Label125"
        Me.Label125.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label125.Size = New System.Drawing.Size(17, 17)
        Me.Label125.TabIndex = 60
        Me.Label125.Text = "5)"
        '
        'Label126
        '
        Me.Label126.BackColor = System.Drawing.Color.Transparent
        Me.Label126.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label126.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label126.Location = New System.Drawing.Point(8, 235)
        Me.Label126.Name = "Label126"
        Me.Label126.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label126.Size = New System.Drawing.Size(17, 17)
        Me.Label126.TabIndex = 59
        Me.Label126.Text = "6)"
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.Transparent
        Me.Label127.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label127.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label127.Location = New System.Drawing.Point(8, 303)
        Me.Label127.Name = "Label127"
        Me.Label127.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label127.Size = New System.Drawing.Size(17, 17)
        Me.Label127.TabIndex = 58
        Me.Label127.Text = "7)"
        '
        'lbSupportACAstep4
        '
        Me.lbSupportACAstep4.BackColor = System.Drawing.Color.Transparent
        Me.lbSupportACAstep4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbSupportACAstep4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSupportACAstep4.ForeColor = System.Drawing.Color.Blue
        Me.lbSupportACAstep4.Location = New System.Drawing.Point(47, 463)
        Me.lbSupportACAstep4.Name = "lbSupportACAstep4"
        Me.lbSupportACAstep4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbSupportACAstep4.Size = New System.Drawing.Size(42, 15)
        Me.lbSupportACAstep4.TabIndex = 89
        Me.lbSupportACAstep4.Text = "here"
        '
        'TutorialOnScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(270, 643)
        Me.Controls.Add(Me.TabACAguide)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.tabTutorial)
        Me.Controls.Add(Me.chkDoNotShow)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1000, 1000)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(288, 690)
        Me.MinimizeBox = False
        Me.Name = "TutorialOnScreen"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.tabTutorial.ResumeLayout(False)
        Me.tabTutorial_TabPage0.ResumeLayout(False)
        Me.fraGuide.ResumeLayout(False)
        Me.fraGuide.PerformLayout()
        Me.tabTutorial_TabPage1.ResumeLayout(False)
        Me.fraStep1.ResumeLayout(False)
        Me.fraStep1.PerformLayout()
        Me.tabTutorial_TabPage2.ResumeLayout(False)
        Me.fraStep2.ResumeLayout(False)
        Me.fraStep2.PerformLayout()
        Me.tabTutorial_TabPage3.ResumeLayout(False)
        Me.fraStep3.ResumeLayout(False)
        Me.fraStep3.PerformLayout()
        Me.tabTutorial_TabPage4.ResumeLayout(False)
        Me.fraStep4.ResumeLayout(False)
        Me.fraStep4.PerformLayout()
        Me.TabACAguide.ResumeLayout(False)
        Me.TabPageACA0.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabPageACA1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabPageACA2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tabPageACA3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tabPageACA4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
