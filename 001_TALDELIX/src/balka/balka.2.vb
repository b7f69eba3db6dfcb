Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
        Me.Frame10.Controls.Add(Me._Option7_12)
        Me.Frame10.Controls.Add(Me._Option7_11)
        Me.Frame10.Controls.Add(Me._Option7_10)
        Me.Frame10.Controls.Add(Me._Option7_9)
        Me.Frame10.Controls.Add(Me._Option7_8)
        Me.Frame10.Controls.Add(Me._Option7_7)
        Me.Frame10.Controls.Add(Me._Option7_6)
        Me.Frame10.Controls.Add(Me.Combo6)
        Me.Frame10.Controls.Add(Me._Check2_0)
        Me.Frame10.Controls.Add(Me._Label3_29)
        Me.Frame10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.Frame10.Location = New System.Drawing.Point(12, 18)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(502, 160)
        Me.Frame10.TabIndex = 133
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Схема"
        '
        'Text28
        '
        Me.Text28.AcceptsReturn = True
        Me.Text28.BackColor = System.Drawing.Color.Red
        Me.Text28.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text28.Location = New System.Drawing.Point(333, 65)
        Me.Text28.MaxLength = 0
        Me.Text28.Name = "Text28"
        Me.Text28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text28.Size = New System.Drawing.Size(64, 20)
        Me.Text28.TabIndex = 268
        Me.Text28.Visible = False
        '
        'Text27
        '
        Me.Text27.AcceptsReturn = True
        Me.Text27.BackColor = System.Drawing.Color.Green
        Me.Text27.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text27.Location = New System.Drawing.Point(333, 38)
        Me.Text27.MaxLength = 0
        Me.Text27.Name = "Text27"
        Me.Text27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text27.Size = New System.Drawing.Size(64, 20)
        Me.Text27.TabIndex = 267
        Me.Text27.Visible = False
        '
        'Toolbar3
        '
        Me.Toolbar3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Toolbar3.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar3.ImageList = Me.ImageList2
        Me.Toolbar3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me._Toolbar3_Button1, Me._Toolbar3_Button2, Me._Toolbar3_Button3, Me._Toolbar3_Button4, Me._Toolbar3_Button5, Me._Toolbar3_Button6})
        Me.Toolbar3.Location = New System.Drawing.Point(3, 50)
        Me.Toolbar3.Name = "Toolbar3"
        Me.Toolbar3.Size = New System.Drawing.Size(205, 42)
        Me.Toolbar3.TabIndex = 134
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 42)
        Me.ToolStripSeparator1.Visible = False
        '
        '_Toolbar3_Button1
        '
        Me._Toolbar3_Button1.AutoSize = False
        Me._Toolbar3_Button1.Checked = True
        Me._Toolbar3_Button1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Toolbar3_Button1.ImageIndex = 0
        Me._Toolbar3_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar3_Button1.Name = "_Toolbar3_Button1"
        Me._Toolbar3_Button1.Size = New System.Drawing.Size(40, 39)
        Me._Toolbar3_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Toolbar3_Button1.ToolTipText = "Шарнир"
        '
        '_Toolbar3_Button2
        '
        Me._Toolbar3_Button2.AutoSize = False
        Me._Toolbar3_Button2.ImageIndex = 1
        Me._Toolbar3_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar3_Button2.Name = "_Toolbar3_Button2"
        Me._Toolbar3_Button2.Size = New System.Drawing.Size(40, 39)
        Me._Toolbar3_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Toolbar3_Button2.ToolTipText = "Защемление"
        '
        '_Toolbar3_Button3
        '
        Me._Toolbar3_Button3.AutoSize = False
        Me._Toolbar3_Button3.Name = "_Toolbar3_Button3"
        Me._Toolbar3_Button3.Size = New System.Drawing.Size(2, 39)
        '
        '_Toolbar3_Button4
        '
        Me._Toolbar3_Button4.AutoSize = False
        Me._Toolbar3_Button4.Checked = True
        Me._Toolbar3_Button4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Toolbar3_Button4.ImageIndex = 0
        Me._Toolbar3_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar3_Button4.Name = "_Toolbar3_Button4"
        Me._Toolbar3_Button4.Size = New System.Drawing.Size(40, 39)
        Me._Toolbar3_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Toolbar3_Button4.ToolTipText = "Шарнир"
        '
        '_Toolbar3_Button5
        '
        Me._Toolbar3_Button5.AutoSize = False
        Me._Toolbar3_Button5.Enabled = False
        Me._Toolbar3_Button5.ImageIndex = 2
        Me._Toolbar3_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar3_Button5.Name = "_Toolbar3_Button5"
        Me._Toolbar3_Button5.Size = New System.Drawing.Size(40, 39)
        Me._Toolbar3_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Toolbar3_Button5.ToolTipText = "Защемление"
        '
        '_Toolbar3_Button6
        '
        Me._Toolbar3_Button6.AutoSize = False
        Me._Toolbar3_Button6.Enabled = False
        Me._Toolbar3_Button6.ImageIndex = 3
        Me._Toolbar3_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Toolbar3_Button6.Name = "_Toolbar3_Button6"
        Me._Toolbar3_Button6.Size = New System.Drawing.Size(40, 39)
        Me._Toolbar3_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Toolbar3_Button6.ToolTipText = "Без опоры"
        '
        'p2
        '
        Me.p2.BackColor = System.Drawing.Color.White
        Me.p2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.p2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.p2.Location = New System.Drawing.Point(12, 18)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(481, 88)
        Me.p2.TabIndex = 246
        Me.p2.TabStop = False
        '
        'Tb4
        '
        Me.Tb4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tb4.Dock = System.Windows.Forms.DockStyle.None
        Me.Tb4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tb4.ImageList = Me.ImageList1
        Me.Tb4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me._Tb4_Button1, Me._Tb4_Button2, Me._Tb4_Button3, Me._Tb4_Button4})
        Me.Tb4.Location = New System.Drawing.Point(218, 107)
        Me.Tb4.Name = "Tb4"
        Me.Tb4.Size = New System.Drawing.Size(83, 31)
        Me.Tb4.TabIndex = 157
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator2.Visible = False
        '
        '_Tb4_Button1
        '
        Me._Tb4_Button1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tb4_Button1_ButtonMenu1, Me._Tb4_Button1_ButtonMenu2})
        Me._Tb4_Button1.ImageIndex = 8
        Me._Tb4_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tb4_Button1.Name = "_Tb4_Button1"
        Me._Tb4_Button1.Size = New System.Drawing.Size(37, 28)
        Me._Tb4_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tb4_Button1.ToolTipText = "распределенная"
        '
        '_Tb4_Button1_ButtonMenu1
        '
        Me._Tb4_Button1_ButtonMenu1.Name = "_Tb4_Button1_ButtonMenu1"
        Me._Tb4_Button1_ButtonMenu1.Size = New System.Drawing.Size(148, 22)
        Me._Tb4_Button1_ButtonMenu1.Text = "равномерная"
        '
        '_Tb4_Button1_ButtonMenu2
        '
        Me._Tb4_Button1_ButtonMenu2.Name = "_Tb4_Button1_ButtonMenu2"
        Me._Tb4_Button1_ButtonMenu2.Size = New System.Drawing.Size(148, 22)
        Me._Tb4_Button1_ButtonMenu2.Text = "треугольная"
        '
        '_Tb4_Button2
        '
        Me._Tb4_Button2.Name = "_Tb4_Button2"
        Me._Tb4_Button2.Size = New System.Drawing.Size(6, 31)
        '
        '_Tb4_Button3
        '
        Me._Tb4_Button3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tb4_Button3_ButtonMenu1})
        Me._Tb4_Button3.ImageIndex = 9
        Me._Tb4_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tb4_Button3.Name = "_Tb4_Button3"
        Me._Tb4_Button3.Size = New System.Drawing.Size(37, 28)
        Me._Tb4_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tb4_Button3.ToolTipText = "треугольная возрастание"
        '
        '_Tb4_Button3_ButtonMenu1
        '
        Me._Tb4_Button3_ButtonMenu1.Name = "_Tb4_Button3_ButtonMenu1"
        Me._Tb4_Button3_ButtonMenu1.Size = New System.Drawing.Size(130, 22)
        Me._Tb4_Button3_ButtonMenu1.Text = "изменить"
        '
        '_Tb4_Button4
        '
        Me._Tb4_Button4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tb4_Button4_ButtonMenu1})
        Me._Tb4_Button4.ImageIndex = 10
        Me._Tb4_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tb4_Button4.Name = "_Tb4_Button4"
        Me._Tb4_Button4.Size = New System.Drawing.Size(37, 28)
        Me._Tb4_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tb4_Button4.ToolTipText = "треугольная убывание"
        Me._Tb4_Button4.Visible = False
        '
        '_Tb4_Button4_ButtonMenu1
        '
        Me._Tb4_Button4_ButtonMenu1.Name = "_Tb4_Button4_ButtonMenu1"
        Me._Tb4_Button4_ButtonMenu1.Size = New System.Drawing.Size(130, 22)
        Me._Tb4_Button4_ButtonMenu1.Text = "изменить"
        '
        '_Option7_12
        '
        Me._Option7_12.BackColor = System.Drawing.SystemColors.Control
        Me._Option7_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option7_12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option7_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7.SetIndex(Me._Option7_12, CType(12, Short))
        Me._Option7_12.Location = New System.Drawing.Point(475, 141)
        Me._Option7_12.Name = "_Option7_12"
        Me._Option7_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option7_12.Size = New System.Drawing.Size(25, 13)
        Me._Option7_12.TabIndex = 241
        Me._Option7_12.TabStop = True
        Me._Option7_12.Text = "К"
        Me._Option7_12.UseVisualStyleBackColor = False
        '
        '_Option7_11
        '
        Me._Option7_11.BackColor = System.Drawing.SystemColors.Control
        Me._Option7_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option7_11.Enabled = False
        Me._Option7_11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option7_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7.SetIndex(Me._Option7_11, CType(11, Short))
        Me._Option7_11.Location = New System.Drawing.Point(450, 141)
        Me._Option7_11.Name = "_Option7_11"
        Me._Option7_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option7_11.Size = New System.Drawing.Size(25, 13)
        Me._Option7_11.TabIndex = 240
        Me._Option7_11.TabStop = True
        Me._Option7_11.Text = "5"
        Me._Option7_11.UseVisualStyleBackColor = False
        '
        '_Option7_10
        '
        Me._Option7_10.BackColor = System.Drawing.SystemColors.Control
        Me._Option7_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option7_10.Enabled = False
        Me._Option7_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option7_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7.SetIndex(Me._Option7_10, CType(10, Short))
        Me._Option7_10.Location = New System.Drawing.Point(423, 141)
        Me._Option7_10.Name = "_Option7_10"
        Me._Option7_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option7_10.Size = New System.Drawing.Size(25, 13)
        Me._Option7_10.TabIndex = 239
        Me._Option7_10.TabStop = True
        Me._Option7_10.Text = "4"
        Me._Option7_10.UseVisualStyleBackColor = False
        '
        '_Option7_9
        '
        Me._Option7_9.BackColor = System.Drawing.SystemColors.Control
        Me._Option7_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option7_9.Enabled = False
        Me._Option7_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option7_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7.SetIndex(Me._Option7_9, CType(9, Short))
        Me._Option7_9.Location = New System.Drawing.Point(398, 141)
        Me._Option7_9.Name = "_Option7_9"
        Me._Option7_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option7_9.Size = New System.Drawing.Size(25, 13)
        Me._Option7_9.TabIndex = 238
        Me._Option7_9.TabStop = True
        Me._Option7_9.Text = "3"
        Me._Option7_9.UseVisualStyleBackColor = False
        '
        '_Option7_8
        '
        Me._Option7_8.BackColor = System.Drawing.SystemColors.Control
        Me._Option7_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option7_8.Enabled = False
        Me._Option7_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option7_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7.SetIndex(Me._Option7_8, CType(8, Short))
        Me._Option7_8.Location = New System.Drawing.Point(372, 141)
        Me._Option7_8.Name = "_Option7_8"
        Me._Option7_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option7_8.Size = New System.Drawing.Size(25, 13)
        Me._Option7_8.TabIndex = 237
        Me._Option7_8.TabStop = True
        Me._Option7_8.Text = "2"
        Me._Option7_8.UseVisualStyleBackColor = False
        '
        '_Option7_7
        '
        Me._Option7_7.BackColor = System.Drawing.SystemColors.Control
        Me._Option7_7.Checked = True
        Me._Option7_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option7_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option7_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7.SetIndex(Me._Option7_7, CType(7, Short))
        Me._Option7_7.Location = New System.Drawing.Point(345, 141)
        Me._Option7_7.Name = "_Option7_7"
        Me._Option7_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option7_7.Size = New System.Drawing.Size(25, 13)
        Me._Option7_7.TabIndex = 236
        Me._Option7_7.TabStop = True
        Me._Option7_7.Text = "1"
        Me._Option7_7.UseVisualStyleBackColor = False
        '
        '_Option7_6
        '
        Me._Option7_6.BackColor = System.Drawing.SystemColors.Control
        Me._Option7_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option7_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option7_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option7.SetIndex(Me._Option7_6, CType(6, Short))
        Me._Option7_6.Location = New System.Drawing.Point(318, 141)
        Me._Option7_6.Name = "_Option7_6"
        Me._Option7_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option7_6.Size = New System.Drawing.Size(25, 13)
        Me._Option7_6.TabIndex = 235
        Me._Option7_6.TabStop = True
        Me._Option7_6.Text = "К"
        Me._Option7_6.UseVisualStyleBackColor = False
        '
        'Combo6
        '
        Me.Combo6.BackColor = System.Drawing.SystemColors.Window
        Me.Combo6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo6.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.Combo6.Location = New System.Drawing.Point(447, 114)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo6.Size = New System.Drawing.Size(47, 22)
        Me.Combo6.TabIndex = 234
        '
        'SB1
        '
        Me.SB1.Enabled = False
        Me.SB1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.g1, Me._SB1_Panel1, Me._SB1_Panel2, Me._SB1_Panel3, Me._SB1_Panel4, Me._SB1_Panel5, Me._SB1_Panel6, Me._SB1_Panel7, Me._SB1_Panel8, Me._SB1_Panel9})
        Me.SB1.Location = New System.Drawing.Point(0, 646)
        Me.SB1.Name = "SB1"
        Me.SB1.Size = New System.Drawing.Size(1187, 25)
        Me.SB1.TabIndex = 131
        '
        'g1
        '
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(0, 20)
        Me.g1.Visible = False
        '
        '_SB1_Panel1
        '
        Me._SB1_Panel1.AutoSize = False
        Me._SB1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel1.Name = "_SB1_Panel1"
        Me._SB1_Panel1.Size = New System.Drawing.Size(77, 25)
        Me._SB1_Panel1.Text = "Прод: проверка"
        '
        '_SB1_Panel2
        '
        Me._SB1_Panel2.AutoSize = False
        Me._SB1_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel2.Name = "_SB1_Panel2"
        Me._SB1_Panel2.Size = New System.Drawing.Size(81, 25)
        Me._SB1_Panel2.Text = "Шаг верхн: 0"
        '
        '_SB1_Panel3
        '
        Me._SB1_Panel3.AutoSize = False
        Me._SB1_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel3.Name = "_SB1_Panel3"
        Me._SB1_Panel3.Size = New System.Drawing.Size(81, 25)
        Me._SB1_Panel3.Text = "Шаг нижн: 0"
        '
        '_SB1_Panel4
        '
        Me._SB1_Panel4.AutoSize = False
        Me._SB1_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel4.Name = "_SB1_Panel4"
        Me._SB1_Panel4.Size = New System.Drawing.Size(87, 25)
        Me._SB1_Panel4.Text = "Кол-во верхн: 0"
        '
        '_SB1_Panel5
        '
        Me._SB1_Panel5.AutoSize = False
        Me._SB1_Panel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel5.Name = "_SB1_Panel5"
        Me._SB1_Panel5.Size = New System.Drawing.Size(83, 25)
        Me._SB1_Panel5.Text = "Кол-во нижн: 0"
        '
        '_SB1_Panel6
        '
        Me._SB1_Panel6.AutoSize = False
        Me._SB1_Panel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel6.Name = "_SB1_Panel6"
        Me._SB1_Panel6.Size = New System.Drawing.Size(83, 25)
        Me._SB1_Panel6.Text = "Попер: проверка"
        '
        '_SB1_Panel7
        '
        Me._SB1_Panel7.AutoSize = False
        Me._SB1_Panel7.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel7.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel7.Name = "_SB1_Panel7"
        Me._SB1_Panel7.Size = New System.Drawing.Size(54, 25)
        Me._SB1_Panel7.Text = "Шаг: 0"
        '
        '_SB1_Panel8
        '
        Me._SB1_Panel8.AutoSize = False
        Me._SB1_Panel8.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel8.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel8.Name = "_SB1_Panel8"
        Me._SB1_Panel8.Size = New System.Drawing.Size(61, 25)
        Me._SB1_Panel8.Text = "Кол-во: 0"
        '
        '_SB1_Panel9
        '
        Me._SB1_Panel9.AutoSize = False
        Me._SB1_Panel9.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel9.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel9.Name = "_SB1_Panel9"
        Me._SB1_Panel9.Size = New System.Drawing.Size(41, 25)
        Me._SB1_Panel9.Text = "B15"
        '
        'Timer10
        '
        Me.Timer10.Interval = 1000
        '
        'Timer8
        '
        Me.Timer8.Interval = 5000
        '
        'Timer7
        '
        Me.Timer7.Interval = 5000
        '
        'Timer6
        '
        Me.Timer6.Interval = 5000
        '
        'Timer5
        '
        Me.Timer5.Interval = 10000
        '
        'Timer4
        '
        Me.Timer4.Interval = 1
        '
        'Timer3
        '
        Me.Timer3.Interval = 1
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        '_Frame6_0
        '
        Me._Frame6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_0.Controls.Add(Me._Text8_4)
        Me._Frame6_0.Controls.Add(Me._Text8_2)
        Me._Frame6_0.Controls.Add(Me._Text8_3)
        Me._Frame6_0.Controls.Add(Me._Text8_0)
        Me._Frame6_0.Controls.Add(Me._Text8_1)
        Me._Frame6_0.Controls.Add(Me.Pb1)
        Me._Frame6_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_0, CType(0, Short))
        Me._Frame6_0.Location = New System.Drawing.Point(333, 285)
        Me._Frame6_0.Name = "_Frame6_0"
        Me._Frame6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_0.Size = New System.Drawing.Size(316, 34)
        Me._Frame6_0.TabIndex = 108
        Me._Frame6_0.TabStop = False
        '
        'Pb1
        '
        Me.Pb1.Location = New System.Drawing.Point(6, 12)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(304, 16)
        Me.Pb1.TabIndex = 121
        Me.Pb1.Visible = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._Command9_13)
        Me.Frame5.Controls.Add(Me._Text1_23)
        Me.Frame5.Controls.Add(Me._Text1_22)
        Me.Frame5.Controls.Add(Me._Text1_15)
        Me.Frame5.Controls.Add(Me.Command4)
        Me.Frame5.Controls.Add(Me._Command9_2)
        Me.Frame5.Controls.Add(Me._Text1_30)
        Me.Frame5.Controls.Add(Me._Text1_35)
        Me.Frame5.Controls.Add(Me.Combo5)
        Me.Frame5.Controls.Add(Me.Text22)
        Me.Frame5.Controls.Add(Me.Text21)
        Me.Frame5.Controls.Add(Me.Text20)
        Me.Frame5.Controls.Add(Me.Text12)
        Me.Frame5.Controls.Add(Me.Text11)
        Me.Frame5.Controls.Add(Me._Text1_20)
        Me.Frame5.Controls.Add(Me._Text1_25)
        Me.Frame5.Controls.Add(Me.Combo4)
        Me.Frame5.Controls.Add(Me.Combo3)
        Me.Frame5.Controls.Add(Me._Text1_18)
        Me.Frame5.Controls.Add(Me._Text1_19)
        Me.Frame5.Controls.Add(Me.Combo2)
        Me.Frame5.Controls.Add(Me._Text1_0)
        Me.Frame5.Controls.Add(Me._Text1_1)
        Me.Frame5.Controls.Add(Me._Text1_2)
        Me.Frame5.Controls.Add(Me._Text1_5)
        Me.Frame5.Controls.Add(Me._Text1_6)
        Me.Frame5.Controls.Add(Me._Label1_3)
        Me.Frame5.Controls.Add(Me._Label1_2)
        Me.Frame5.Controls.Add(Me._Label1_1)
        Me.Frame5.Controls.Add(Me._Label3_9)
        Me.Frame5.Controls.Add(Me.Image5)
        Me.Frame5.Controls.Add(Me._Label3_31)
        Me.Frame5.Controls.Add(Me._Label3_30)
        Me.Frame5.Controls.Add(Me._Label6_2)
        Me.Frame5.Controls.Add(Me._Label3_27)
        Me.Frame5.Controls.Add(Me._Label3_26)
        Me.Frame5.Controls.Add(Me._Label3_25)
        Me.Frame5.Controls.Add(Me._Label3_15)
        Me.Frame5.Controls.Add(Me._Label3_22)
        Me.Frame5.Controls.Add(Me._Label3_1)
        Me.Frame5.Controls.Add(Me._Label6_1)
        Me.Frame5.Controls.Add(Me._Label3_13)
        Me.Frame5.Controls.Add(Me._Label3_14)
        Me.Frame5.Controls.Add(Me._Label1_0)
        Me.Frame5.Controls.Add(Me._Label2_0)
        Me.Frame5.Controls.Add(Me._Label3_0)
        Me.Frame5.Controls.Add(Me._Label6_0)
        Me.Frame5.Controls.Add(Me._Label3_6)
        Me.Frame5.Controls.Add(Me._Label3_5)
        Me.Frame5.Enabled = False
        Me.Frame5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(6, 285)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(322, 208)
        Me.Frame5.TabIndex = 62
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Исходные данные"
        '
        '_Text1_23
        '
        Me._Text1_23.AcceptsReturn = True
        Me._Text1_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_23.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_23, CType(23, Short))
        Me._Text1_23.Location = New System.Drawing.Point(267, 69)
        Me._Text1_23.MaxLength = 7
        Me._Text1_23.Name = "_Text1_23"
        Me._Text1_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_23.Size = New System.Drawing.Size(43, 19)
        Me._Text1_23.TabIndex = 263
        Me._Text1_23.Text = "0.3"
        Me._Text1_23.Visible = False
        '
        '_Text1_22
        '
        Me._Text1_22.AcceptsReturn = True
        Me._Text1_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_22.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_22, CType(22, Short))
        Me._Text1_22.Location = New System.Drawing.Point(267, 90)
        Me._Text1_22.MaxLength = 7
        Me._Text1_22.Name = "_Text1_22"
        Me._Text1_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_22.Size = New System.Drawing.Size(43, 19)
        Me._Text1_22.TabIndex = 261
        Me._Text1_22.Text = "0.3"
        Me._Text1_22.Visible = False
        '
        '_Text1_15
        '
        Me._Text1_15.AcceptsReturn = True
        Me._Text1_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text1_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_15.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.SetIndex(Me._Text1_15, CType(15, Short))
        Me._Text1_15.Location = New System.Drawing.Point(267, 111)
        Me._Text1_15.MaxLength = 7
        Me._Text1_15.Name = "_Text1_15"
        Me._Text1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_15.Size = New System.Drawing.Size(43, 19)
        Me._Text1_15.TabIndex = 259
        Me._Text1_15.Text = "0.3"
        Me._Text1_15.Visible = False
        '
        '_Command9_2
        '
        Me._Command9_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Command9_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command9_2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Command9_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command9.SetIndex(Me._Command9_2, CType(2, Short))
        Me._Command9_2.Location = New System.Drawing.Point(276, 182)
        Me._Command9_2.Name = "_Command9_2"
        Me._Command9_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command9_2.Size = New System.Drawing.Size(20, 21)
        Me._Command9_2.TabIndex = 214
        Me._Command9_2.Text = "?"
        Me._Command9_2.UseVisualStyleBackColor = False
        '
        'Text12
        '
        Me.Text12.AcceptsReturn = True
        Me.Text12.BackColor = System.Drawing.SystemColors.Window
        Me.Text12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text12.Location = New System.Drawing.Point(216, 225)
        Me.Text12.MaxLength = 0
        Me.Text12.Name = "Text12"
        Me.Text12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text12.Size = New System.Drawing.Size(19, 15)
        Me.Text12.TabIndex = 155
        Me.Text12.Visible = False
        '
        'Text11
        '
        Me.Text11.AcceptsReturn = True
        Me.Text11.BackColor = System.Drawing.SystemColors.Window
        Me.Text11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11.Location = New System.Drawing.Point(117, 102)
        Me.Text11.MaxLength = 0
        Me.Text11.Name = "Text11"
        Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text11.Size = New System.Drawing.Size(22, 15)
        Me.Text11.TabIndex = 154
        Me.Text11.Visible = False
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(221, 68)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(43, 15)
        Me._Label1_3.TabIndex = 264
        Me._Label1_3.Text = "h0(м) :"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label1_3.Visible = False
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(221, 89)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(43, 15)
        Me._Label1_2.TabIndex = 262
        Me._Label1_2.Text = "h1(м) :"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label1_2.Visible = False
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(219, 111)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(45, 17)
        Me._Label1_1.TabIndex = 260
        Me._Label1_1.Text = "b(м) :"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label1_1.Visible = False
        '
        'Image5
        '
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
        Me.Image5.Location = New System.Drawing.Point(147, 24)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(30, 40)
        Me.Image5.TabIndex = 268
        Me.Image5.TabStop = False
        '
        '_Label3_31
        '
        Me._Label3_31.AutoSize = True
        Me._Label3_31.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_31.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_31, CType(31, Short))
        Me._Label3_31.Location = New System.Drawing.Point(249, 48)
        Me._Label3_31.Name = "_Label3_31"
        Me._Label3_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_31.Size = New System.Drawing.Size(27, 14)
        Me._Label3_31.TabIndex = 197
        Me._Label3_31.Text = "З.с.:"
        '
        '_Label3_30
        '
        Me._Label3_30.AutoSize = True
        Me._Label3_30.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_30.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_30, CType(30, Short))
        Me._Label3_30.Location = New System.Drawing.Point(249, 30)
        Me._Label3_30.Name = "_Label3_30"
        Me._Label3_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_30.Size = New System.Drawing.Size(27, 14)
        Me._Label3_30.TabIndex = 195
        Me._Label3_30.Text = "З.с.:"
        '
        '_Label6_2
        '
        Me._Label6_2.AutoSize = True
        Me._Label6_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_2, CType(2, Short))
        Me._Label6_2.Location = New System.Drawing.Point(6, 183)
        Me._Label6_2.Name = "_Label6_2"
        Me._Label6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_2.Size = New System.Drawing.Size(79, 14)
        Me._Label6_2.TabIndex = 180
        Me._Label6_2.Text = "Rs,ser (кг/см2):"
        '
        '_Label3_15
        '
        Me._Label3_15.AutoSize = True
        Me._Label3_15.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_15.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_15, CType(15, Short))
        Me._Label3_15.Location = New System.Drawing.Point(177, 45)
        Me._Label3_15.Name = "_Label3_15"
        Me._Label3_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_15.Size = New System.Drawing.Size(41, 14)
        Me._Label3_15.TabIndex = 117
        Me._Label3_15.Text = " a (cм):"
        '
        '_Label3_22
        '
        Me._Label3_22.AutoSize = True
        Me._Label3_22.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_22.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_22, CType(22, Short))
        Me._Label3_22.Location = New System.Drawing.Point(177, 27)
        Me._Label3_22.Name = "_Label3_22"
        Me._Label3_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_22.Size = New System.Drawing.Size(43, 14)
        Me._Label3_22.TabIndex = 115
        Me._Label3_22.Text = " a' (cм):"
        '
        '_Label3_1
        '
        Me._Label3_1.AutoSize = True
        Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
        Me._Label3_1.Location = New System.Drawing.Point(15, 123)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(64, 14)
        Me._Label3_1.TabIndex = 113
        Me._Label3_1.Text = "Rsw,кг/см2 :"
        '
        '_Label6_1
        '
        Me._Label6_1.AutoSize = True
        Me._Label6_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_1, CType(1, Short))
        Me._Label6_1.Location = New System.Drawing.Point(9, 144)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_1.Size = New System.Drawing.Size(71, 14)
        Me._Label6_1.TabIndex = 98
        Me._Label6_1.Text = "Rsc (кг/см2) :"
        '
        '_Label3_13
        '
        Me._Label3_13.AutoSize = True
        Me._Label3_13.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_13.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_13, CType(13, Short))
        Me._Label3_13.Location = New System.Drawing.Point(105, 231)
        Me._Label3_13.Name = "_Label3_13"
        Me._Label3_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_13.Size = New System.Drawing.Size(69, 15)
        Me._Label3_13.TabIndex = 78
        Me._Label3_13.Text = "Eb(кг/см2) :"
        Me._Label3_13.Visible = False
        '
        '_Label3_14
        '
        Me._Label3_14.AutoSize = True
        Me._Label3_14.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_14.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_14, CType(14, Short))
        Me._Label3_14.Location = New System.Drawing.Point(111, 231)
        Me._Label3_14.Name = "_Label3_14"
        Me._Label3_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_14.Size = New System.Drawing.Size(72, 15)
        Me._Label3_14.TabIndex = 77
        Me._Label3_14.Text = "Fsдоп(см2) :"
        Me._Label3_14.Visible = False
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(192, 162)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(36, 15)
        Me._Label1_0.TabIndex = 74
        Me._Label1_0.Text = "b(м) :"
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label2_0
        '
        Me._Label2_0.AutoSize = True
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me._Label2_0.Location = New System.Drawing.Point(192, 186)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(37, 15)
        Me._Label2_0.TabIndex = 73
        Me._Label2_0.Text = "L(м) :"
        Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label3_0
        '
        Me._Label3_0.AutoSize = True
        Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me._Label3_0.Location = New System.Drawing.Point(192, 138)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(37, 15)
        Me._Label3_0.TabIndex = 72
        Me._Label3_0.Text = "h(м) :"
        Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label6_0
        '
        Me._Label6_0.AutoSize = True
        Me._Label6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_0.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_0, CType(0, Short))
        Me._Label6_0.Location = New System.Drawing.Point(15, 165)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_0.Size = New System.Drawing.Size(66, 14)
        Me._Label6_0.TabIndex = 71
        Me._Label6_0.Text = "Rs (кг/см2) :"
        '
        '_Text7_32
        '
        Me._Text7_32.AcceptsReturn = True
        Me._Text7_32.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_32.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_32, CType(32, Short))
        Me._Text7_32.Location = New System.Drawing.Point(354, 369)
        Me._Text7_32.MaxLength = 0
        Me._Text7_32.Name = "_Text7_32"
        Me._Text7_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_32.Size = New System.Drawing.Size(46, 19)
        Me._Text7_32.TabIndex = 56
        Me._Text7_32.Text = "false"
        Me._Text7_32.Visible = False
        '
        '_Text7_31
        '
        Me._Text7_31.AcceptsReturn = True
        Me._Text7_31.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_31.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_31, CType(31, Short))
        Me._Text7_31.Location = New System.Drawing.Point(356, 368)
        Me._Text7_31.MaxLength = 0
        Me._Text7_31.Name = "_Text7_31"
        Me._Text7_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_31.Size = New System.Drawing.Size(46, 19)
        Me._Text7_31.TabIndex = 55
        Me._Text7_31.Text = "false"
        Me._Text7_31.Visible = False
        '
        '_Text7_30
        '
        Me._Text7_30.AcceptsReturn = True
        Me._Text7_30.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_30.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_30, CType(30, Short))
        Me._Text7_30.Location = New System.Drawing.Point(355, 369)
        Me._Text7_30.MaxLength = 0
        Me._Text7_30.Name = "_Text7_30"
        Me._Text7_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_30.Size = New System.Drawing.Size(46, 19)
        Me._Text7_30.TabIndex = 54
        Me._Text7_30.Text = "1"
        Me._Text7_30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Text7_30.Visible = False
        '
        '_Text7_29
        '
        Me._Text7_29.AcceptsReturn = True
        Me._Text7_29.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_29.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_29, CType(29, Short))
        Me._Text7_29.Location = New System.Drawing.Point(358, 374)
        Me._Text7_29.MaxLength = 0
        Me._Text7_29.Name = "_Text7_29"
        Me._Text7_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_29.Size = New System.Drawing.Size(46, 19)
        Me._Text7_29.TabIndex = 53
        Me._Text7_29.Visible = False
        '
        '_Text7_28
        '
        Me._Text7_28.AcceptsReturn = True
        Me._Text7_28.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_28.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_28, CType(28, Short))
        Me._Text7_28.Location = New System.Drawing.Point(366, 366)
        Me._Text7_28.MaxLength = 0
        Me._Text7_28.Name = "_Text7_28"
        Me._Text7_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_28.Size = New System.Drawing.Size(46, 19)
        Me._Text7_28.TabIndex = 52
        Me._Text7_28.Text = "1"
        Me._Text7_28.Visible = False
        '
        '_Text7_27
        '
        Me._Text7_27.AcceptsReturn = True
        Me._Text7_27.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_27.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_27, CType(27, Short))
        Me._Text7_27.Location = New System.Drawing.Point(360, 372)
        Me._Text7_27.MaxLength = 0
        Me._Text7_27.Name = "_Text7_27"
        Me._Text7_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_27.Size = New System.Drawing.Size(46, 19)
        Me._Text7_27.TabIndex = 51
        Me._Text7_27.Text = "1"
        Me._Text7_27.Visible = False
        '
        '_Text7_26
        '
        Me._Text7_26.AcceptsReturn = True
        Me._Text7_26.BackColor = System.Drawing.SystemColors.Window
    End Sub

End Class
End Namespace
