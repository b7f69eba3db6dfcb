Namespace TALDELIX
	Partial Class balka
		Inherits System.Windows.Forms.Form

		<System.Diagnostics.DebuggerStepThrough()>
		Private Sub InitializeComponentPart3()
			Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
			Me._Text1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Text1_13.Size = New System.Drawing.Size(47, 22)
			Me._Text1_13.TabIndex = 13
			Me._Text1_13.Text = "1800"
			Me.ToolTip1.SetToolTip(Me._Text1_13, " сопротивление растяжению хомута (кг/см2)")
			Me._Text1_13.Visible = False
			Me._Text1_12.AcceptsReturn = True
			Me._Text1_12.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
			Me._Text1_12.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._Text1_12.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Text1_12.ForeColor = System.Drawing.SystemColors.WindowText
			Me.Text1.SetIndex(Me._Text1_12, CType(12, Short))
			Me._Text1_12.Location = New System.Drawing.Point(156, 138)
			Me._Text1_12.MaxLength = 7
			Me._Text1_12.Name = "_Text1_12"
			Me._Text1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Text1_12.Size = New System.Drawing.Size(41, 22)
			Me._Text1_12.TabIndex = 12
			Me._Text1_12.Text = "0"
			Me.ToolTip1.SetToolTip(Me._Text1_12, "шаг хомутов Sw")
			Me._Text1_12.Visible = False
			Me.Command2.BackColor = System.Drawing.SystemColors.Control
			Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
			Me.Command2.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Command2.Location = New System.Drawing.Point(114, 39)
			Me.Command2.Name = "Command2"
			Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Command2.Size = New System.Drawing.Size(49, 19)
			Me.Command2.TabIndex = 10
			Me.Command2.Text = "Попереч"
			Me.ToolTip1.SetToolTip(Me.Command2, "проверка поперечки при расчете по схемах")
			Me.Command2.UseVisualStyleBackColor = False
			Me.Command2.Visible = False
			Me.rasch_prolet.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
			Me.rasch_prolet.Cursor = System.Windows.Forms.Cursors.Default
			Me.rasch_prolet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.rasch_prolet.ForeColor = System.Drawing.SystemColors.ControlText
			Me.rasch_prolet.Image = CType(resources.GetObject("rasch_prolet.Image"), System.Drawing.Image)
			Me.rasch_prolet.Location = New System.Drawing.Point(210, 135)
			Me.rasch_prolet.Name = "rasch_prolet"
			Me.rasch_prolet.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.rasch_prolet.Size = New System.Drawing.Size(51, 96)
			Me.rasch_prolet.TabIndex = 149
			Me.rasch_prolet.TabStop = False
			Me.rasch_prolet.Text = "Расчет"
			Me.rasch_prolet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
			Me.ToolTip1.SetToolTip(Me.rasch_prolet, "Расчет сечения с заданной геометрией")
			Me.rasch_prolet.UseVisualStyleBackColor = False
			Me.Label11.BackColor = System.Drawing.SystemColors.Control
			Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label11.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Label11.ForeColor = System.Drawing.Color.Black
			Me.Label11.Location = New System.Drawing.Point(156, 18)
			Me.Label11.Name = "Label11"
			Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label11.Size = New System.Drawing.Size(52, 17)
			Me.Label11.TabIndex = 22
			Me.Label11.Text = " % армир"
			Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
			Me.ToolTip1.SetToolTip(Me.Label11, "Значение прогиба при армировании Fs,треб( 100 % ) и больше + Fs,доп")
			Me.Command8.BackColor = System.Drawing.Color.Lime
			Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
			Me.Command8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Command8.Location = New System.Drawing.Point(1041, 12)
			Me.Command8.Name = "Command8"
			Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Command8.Size = New System.Drawing.Size(136, 20)
			Me.Command8.TabIndex = 260
			Me.Command8.Text = "6 баллов - сейсмика"
			Me.Command8.TextAlign = System.Drawing.ContentAlignment.TopCenter
			Me.ToolTip1.SetToolTip(Me.Command8, "При расчете на особое сочетание укажите сейсмичность")
			Me.Command8.UseVisualStyleBackColor = False
			Me.cmd2.BackColor = System.Drawing.Color.FromArgb(0, 192, 0)
			Me.cmd2.Cursor = System.Windows.Forms.Cursors.Default
			Me.cmd2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.cmd2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.cmd2.Image = CType(resources.GetObject("cmd2.Image"), System.Drawing.Image)
			Me.cmd2.Location = New System.Drawing.Point(207, 33)
			Me.cmd2.Name = "cmd2"
			Me.cmd2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cmd2.Size = New System.Drawing.Size(53, 201)
			Me.cmd2.TabIndex = 263
			Me.cmd2.TabStop = False
			Me.cmd2.Text = "Выйти из расчета плиты"
			Me.cmd2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
			Me.ToolTip1.SetToolTip(Me.cmd2, "Выйти из режима расчета плит     " & vbCrLf & "  " & vbCrLf)
			Me.cmd2.UseVisualStyleBackColor = False
			Me.cmd2.Visible = False
			Me.CheckBox1.AutoSize = True
			Me.CheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Default
			Me.CheckBox1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.CheckBox1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.CheckBox1.Location = New System.Drawing.Point(276, 162)
			Me.CheckBox1.Name = "CheckBox1"
			Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.CheckBox1.Size = New System.Drawing.Size(51, 19)
			Me.CheckBox1.TabIndex = 269
			Me.CheckBox1.Text = "м.п."
			Me.ToolTip1.SetToolTip(Me.CheckBox1, "Метры погонные ширины сечения")
			Me.CheckBox1.UseVisualStyleBackColor = False
			Me._Frame8_1.BackColor = System.Drawing.SystemColors.Control
			Me._Frame8_1.Controls.Add(Me.Toolbar4)
			Me._Frame8_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Frame8_1.ForeColor = System.Drawing.Color.FromArgb(128, 0, 0)
			Me.Frame8.SetIndex(Me._Frame8_1, CType(1, Short))
			Me._Frame8_1.Location = New System.Drawing.Point(93, 495)
			Me._Frame8_1.Name = "_Frame8_1"
			Me._Frame8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Frame8_1.Size = New System.Drawing.Size(235, 88)
			Me._Frame8_1.TabIndex = 257
			Me._Frame8_1.TabStop = False
			Me._Frame8_1.Text = "Форма сечения"
			Me.Toolbar4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
			Me.Toolbar4.Dock = System.Windows.Forms.DockStyle.None
			Me.Toolbar4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
			Me.Toolbar4.ImageList = Me.ImageList3
			Me.Toolbar4.ImageScalingSize = New System.Drawing.Size(20, 20)
			Me.Toolbar4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me._Toolbar4_Button1, Me._Toolbar4_Button2, Me._Toolbar4_Button3, Me._Toolbar4_Button4})
			Me.Toolbar4.Location = New System.Drawing.Point(21, 25)
			Me.Toolbar4.Name = "Toolbar4"
			Me.Toolbar4.Size = New System.Drawing.Size(163, 42)
			Me.Toolbar4.TabIndex = 258
			Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
			Me.ImageList3.TransparentColor = System.Drawing.Color.FromArgb(192, 192, 192)
			Me.ImageList3.Images.SetKeyName(0, "")
			Me.ImageList3.Images.SetKeyName(1, "")
			Me.ImageList3.Images.SetKeyName(2, "")
			Me.ImageList3.Images.SetKeyName(3, "")
			Me.ImageList3.Images.SetKeyName(4, "")
			Me.ImageList3.Images.SetKeyName(5, "")
			Me.ImageList3.Images.SetKeyName(6, "")
			Me.ImageList3.Images.SetKeyName(7, "")
			Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
			Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 42)
			Me.ToolStripSeparator4.Visible = False
			Me._Toolbar4_Button1.AutoSize = False
			Me._Toolbar4_Button1.Checked = True
			Me._Toolbar4_Button1.CheckOnClick = True
			Me._Toolbar4_Button1.CheckState = System.Windows.Forms.CheckState.Checked
			Me._Toolbar4_Button1.ImageIndex = 0
			Me._Toolbar4_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar4_Button1.Name = "_Toolbar4_Button1"
			Me._Toolbar4_Button1.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar4_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar4_Button2.AutoSize = False
			Me._Toolbar4_Button2.CheckOnClick = True
			Me._Toolbar4_Button2.ImageIndex = 1
			Me._Toolbar4_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar4_Button2.Name = "_Toolbar4_Button2"
			Me._Toolbar4_Button2.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar4_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar4_Button3.AutoSize = False
			Me._Toolbar4_Button3.CheckOnClick = True
			Me._Toolbar4_Button3.ImageIndex = 2
			Me._Toolbar4_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar4_Button3.Name = "_Toolbar4_Button3"
			Me._Toolbar4_Button3.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar4_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar4_Button4.AutoSize = False
			Me._Toolbar4_Button4.CheckOnClick = True
			Me._Toolbar4_Button4.ImageIndex = 3
			Me._Toolbar4_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar4_Button4.Name = "_Toolbar4_Button4"
			Me._Toolbar4_Button4.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar4_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Frame8_0.BackColor = System.Drawing.SystemColors.Control
			Me._Frame8_0.Controls.Add(Me.Image6)
			Me._Frame8_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Frame8.SetIndex(Me._Frame8_0, CType(0, Short))
			Me._Frame8_0.Location = New System.Drawing.Point(6, 495)
			Me._Frame8_0.Name = "_Frame8_0"
			Me._Frame8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Frame8_0.Size = New System.Drawing.Size(82, 88)
			Me._Frame8_0.TabIndex = 256
			Me._Frame8_0.TabStop = False
			Me.Image6.Cursor = System.Windows.Forms.Cursors.Default
			Me.Image6.Image = CType(resources.GetObject("Image6.Image"), System.Drawing.Image)
			Me.Image6.Location = New System.Drawing.Point(6, 12)
			Me.Image6.Name = "Image6"
			Me.Image6.Size = New System.Drawing.Size(64, 64)
			Me.Image6.TabIndex = 0
			Me.Image6.TabStop = False
			Me._Command9_9.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
			Me._Command9_9.Cursor = System.Windows.Forms.Cursors.Default
			Me._Command9_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Command9_9.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Command9.SetIndex(Me._Command9_9, CType(9, Short))
			Me._Command9_9.Location = New System.Drawing.Point(432, 560)
			Me._Command9_9.Name = "_Command9_9"
			Me._Command9_9.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Command9_9.Size = New System.Drawing.Size(109, 83)
			Me._Command9_9.TabIndex = 231
			Me._Command9_9.Text = "Расчет по наклонным сечениям на момент"
			Me._Command9_9.UseVisualStyleBackColor = False
			Me._Command9_4.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
			Me._Command9_4.Cursor = System.Windows.Forms.Cursors.Default
			Me._Command9_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Command9_4.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Command9.SetIndex(Me._Command9_4, CType(4, Short))
			Me._Command9_4.Location = New System.Drawing.Point(333, 560)
			Me._Command9_4.Name = "_Command9_4"
			Me._Command9_4.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Command9_4.Size = New System.Drawing.Size(94, 83)
			Me._Command9_4.TabIndex = 230
			Me._Command9_4.Text = "Расчет на крутящий момент"
			Me._Command9_4.UseVisualStyleBackColor = False
			Me.Command7.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
			Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
			Me.Command7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Command7.Location = New System.Drawing.Point(92, 585)
			Me.Command7.Name = "Command7"
			Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Command7.Size = New System.Drawing.Size(99, 57)
			Me.Command7.TabIndex = 216
			Me.Command7.Text = "Расчет на усилия"
			Me.Command7.UseVisualStyleBackColor = False
			Me._Combo1_1.BackColor = System.Drawing.SystemColors.Window
			Me._Combo1_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._Combo1_1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Combo1_1.ForeColor = System.Drawing.SystemColors.WindowText
			Me.Combo1.SetIndex(Me._Combo1_1, CType(1, Short))
			Me._Combo1_1.Location = New System.Drawing.Point(99, 606)
			Me._Combo1_1.Name = "_Combo1_1"
			Me._Combo1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Combo1_1.Size = New System.Drawing.Size(21, 22)
			Me._Combo1_1.TabIndex = 218
			Me._Combo1_1.Text = "Combo1"
			Me._Command9_1.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			Me._Command9_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._Command9_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Command9_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me._Command9_1.Image = CType(resources.GetObject("_Command9_1.Image"), System.Drawing.Image)
			Me._Command9_1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
			Me.Command9.SetIndex(Me._Command9_1, CType(1, Short))
			Me._Command9_1.Location = New System.Drawing.Point(9, 585)
			Me._Command9_1.Name = "_Command9_1"
			Me._Command9_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Command9_1.Size = New System.Drawing.Size(79, 59)
			Me._Command9_1.TabIndex = 215
			Me._Command9_1.Text = "НДМ"
			Me._Command9_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
			Me._Command9_1.UseVisualStyleBackColor = False
			Me._Frame6_1.BackColor = System.Drawing.SystemColors.Control
			Me._Frame6_1.Controls.Add(Me.Text29)
			Me._Frame6_1.Controls.Add(Me.Text25)
			Me._Frame6_1.Controls.Add(Me.Text24)
			Me._Frame6_1.Controls.Add(Me.Text23)
			Me._Frame6_1.Controls.Add(Me.Label17)
			Me._Frame6_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Frame6.SetIndex(Me._Frame6_1, CType(1, Short))
			Me._Frame6_1.Location = New System.Drawing.Point(333, 320)
			Me._Frame6_1.Name = "_Frame6_1"
			Me._Frame6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Frame6_1.Size = New System.Drawing.Size(316, 34)
			Me._Frame6_1.TabIndex = 177
			Me._Frame6_1.TabStop = False
			Me.Label17.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
			Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Label17.ForeColor = System.Drawing.Color.Black
			Me.Label17.Location = New System.Drawing.Point(60, 12)
			Me.Label17.Name = "Label17"
			Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label17.Size = New System.Drawing.Size(203, 16)
			Me.Label17.TabIndex = 199
			Me.Label17.Text = "Расчет по трещине отключен !"
			Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
			Me.Label17.Visible = False
			Me.Frame7.BackColor = System.Drawing.SystemColors.Control
			Me.Frame7.Controls.Add(Me.Frame12)
			Me.Frame7.Controls.Add(Me.Frame11)
			Me.Frame7.Controls.Add(Me.Frame9)
			Me.Frame7.Controls.Add(Me.Frame10)
			Me.Frame7.Enabled = False
			Me.Frame7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Frame7.Location = New System.Drawing.Point(657, 25)
			Me.Frame7.Name = "Frame7"
			Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Frame7.Size = New System.Drawing.Size(523, 640)
			Me.Frame7.TabIndex = 132
			Me.Frame7.TabStop = False
			Me.Frame7.Text = "Загружения"
			Me.Frame12.BackColor = System.Drawing.SystemColors.Control
			Me.Frame12.Controls.Add(Me.MS2)
			Me.Frame12.Controls.Add(Me._Command9_6)
			Me.Frame12.Controls.Add(Me._Command9_5)
			Me.Frame12.Controls.Add(Me.p5)
			Me.Frame12.Controls.Add(Me.p4)
			Me.Frame12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Frame12.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
			Me.Frame12.Location = New System.Drawing.Point(12, 482)
			Me.Frame12.Name = "Frame12"
			Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Frame12.Size = New System.Drawing.Size(502, 148)
			Me.Frame12.TabIndex = 140
			Me.Frame12.TabStop = False
			Me.Frame12.Text = "Эпюра M (тм)"
			Me.MS2.Location = New System.Drawing.Point(120, 31)
			Me.MS2.Name = "MS2"
			Me.MS2.OcxState = CType(resources.GetObject("MS2.OcxState"), System.Windows.Forms.AxHost.State)
			Me.MS2.Size = New System.Drawing.Size(196, 88)
			Me.MS2.TabIndex = 153
			Me.MS2.Visible = False
			Me.p5.BackColor = System.Drawing.Color.White
			Me.p5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
			Me.p5.Cursor = System.Windows.Forms.Cursors.Hand
			Me.p5.ForeColor = System.Drawing.SystemColors.WindowText
			Me.p5.Location = New System.Drawing.Point(12, 18)
			Me.p5.Name = "p5"
			Me.p5.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.p5.Size = New System.Drawing.Size(481, 124)
			Me.p5.TabIndex = 229
			Me.p5.TabStop = False
			Me.p5.Visible = False
			Me.Frame11.BackColor = System.Drawing.SystemColors.Control
			Me.Frame11.Controls.Add(Me.p3)
			Me.Frame11.Controls.Add(Me.MS3)
			Me.Frame11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Frame11.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
			Me.Frame11.Location = New System.Drawing.Point(12, 324)
			Me.Frame11.Name = "Frame11"
			Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Frame11.Size = New System.Drawing.Size(502, 153)
			Me.Frame11.TabIndex = 138
			Me.Frame11.TabStop = False
			Me.Frame11.Text = "Эпюра Q (т)"
			Me.p3.BackColor = System.Drawing.Color.White
			Me.p3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
			Me.p3.Cursor = System.Windows.Forms.Cursors.Hand
			Me.p3.ForeColor = System.Drawing.SystemColors.WindowText
			Me.p3.Location = New System.Drawing.Point(12, 18)
			Me.p3.Name = "p3"
			Me.p3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.p3.Size = New System.Drawing.Size(481, 124)
			Me.p3.TabIndex = 230
			Me.p3.TabStop = False
			Me.MS3.Location = New System.Drawing.Point(32, 33)
			Me.MS3.Name = "MS3"
			Me.MS3.OcxState = CType(resources.GetObject("MS3.OcxState"), System.Windows.Forms.AxHost.State)
			Me.MS3.Size = New System.Drawing.Size(380, 85)
			Me.MS3.TabIndex = 231
			Me.MS3.Visible = False
			Me.Frame9.BackColor = System.Drawing.SystemColors.Control
			Me.Frame9.Controls.Add(Me.MS6)
			Me.Frame9.Controls.Add(Me._Command9_12)
			Me.Frame9.Controls.Add(Me._Command9_11)
			Me.Frame9.Controls.Add(Me._Check2_4)
			Me.Frame9.Controls.Add(Me._Command9_10)
			Me.Frame9.Controls.Add(Me.MS5)
			Me.Frame9.Controls.Add(Me.MS1)
			Me.Frame9.Controls.Add(Me.MS4)
			Me.Frame9.Controls.Add(Me._Check2_1)
			Me.Frame9.Controls.Add(Me._Frame14_3)
			Me.Frame9.Controls.Add(Me._Text1_11)
			Me.Frame9.Controls.Add(Me._Command9_8)
			Me.Frame9.Controls.Add(Me._Command9_7)
			Me.Frame9.Controls.Add(Me._Text1_7)
			Me.Frame9.Controls.Add(Me._Text1_3)
			Me.Frame9.Controls.Add(Me.Ch4)
			Me.Frame9.Controls.Add(Me.Ch3)
			Me.Frame9.Controls.Add(Me._Option7_5)
			Me.Frame9.Controls.Add(Me._Option7_4)
			Me.Frame9.Controls.Add(Me._Option7_3)
			Me.Frame9.Controls.Add(Me._Option7_2)
			Me.Frame9.Controls.Add(Me._Option7_1)
			Me.Frame9.Controls.Add(Me._Option7_0)
			Me.Frame9.Controls.Add(Me.Text16)
			Me.Frame9.Controls.Add(Me.Text14)
			Me.Frame9.Controls.Add(Me._Frame14_0)
			Me.Frame9.Controls.Add(Me.Text10)
			Me.Frame9.Controls.Add(Me._Frame14_4)
			Me.Frame9.Controls.Add(Me.Toolbar2)
			Me.Frame9.Controls.Add(Me.Toolbar1)
			Me.Frame9.Controls.Add(Me.Text100)
			Me.Frame9.Controls.Add(Me.Text140)
			Me.Frame9.Controls.Add(Me.Text160)
			Me.Frame9.Controls.Add(Me._Label3_12)
			Me.Frame9.Controls.Add(Me._Label12_3)
			Me.Frame9.Controls.Add(Me._Label12_1)
			Me.Frame9.Controls.Add(Me._Label12_2)
			Me.Frame9.Controls.Add(Me.Image4)
			Me.Frame9.Controls.Add(Me._Label12_0)
			Me.Frame9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me.Frame9.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
			Me.Frame9.Location = New System.Drawing.Point(12, 180)
			Me.Frame9.Name = "Frame9"
			Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Frame9.Size = New System.Drawing.Size(502, 142)
			Me.Frame9.TabIndex = 136
			Me.Frame9.TabStop = False
			Me.Frame9.Text = "Нагрузки, настройки"
			Me.MS6.Location = New System.Drawing.Point(9, 21)
			Me.MS6.Name = "MS6"
			Me.MS6.OcxState = CType(resources.GetObject("MS6.OcxState"), System.Windows.Forms.AxHost.State)
			Me.MS6.Size = New System.Drawing.Size(205, 88)
			Me.MS6.TabIndex = 254
			Me.MS6.Visible = False
			Me._Command9_11.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
			Me._Command9_11.Cursor = System.Windows.Forms.Cursors.Default
			Me._Command9_11.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Command9_11.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Command9.SetIndex(Me._Command9_11, CType(11, Short))
			Me._Command9_11.Location = New System.Drawing.Point(470, 111)
			Me._Command9_11.Name = "_Command9_11"
			Me._Command9_11.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Command9_11.Size = New System.Drawing.Size(20, 21)
			Me._Command9_11.TabIndex = 250
			Me._Command9_11.Text = "?"
			Me._Command9_11.UseVisualStyleBackColor = False
			Me._Check2_4.BackColor = System.Drawing.SystemColors.Control
			Me._Check2_4.Cursor = System.Windows.Forms.Cursors.Default
			Me._Check2_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Check2_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
			Me.Check2.SetIndex(Me._Check2_4, CType(4, Short))
			Me._Check2_4.Location = New System.Drawing.Point(329, 75)
			Me._Check2_4.Name = "_Check2_4"
			Me._Check2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Check2_4.Size = New System.Drawing.Size(161, 60)
			Me._Check2_4.TabIndex = 248
			Me._Check2_4.Text = "Параметры армирования в каждом пролете (консоли) индивидуальные"
			Me._Check2_4.UseVisualStyleBackColor = False
			Me.MS5.Location = New System.Drawing.Point(9, 21)
			Me.MS5.Name = "MS5"
			Me.MS5.OcxState = CType(resources.GetObject("MS5.OcxState"), System.Windows.Forms.AxHost.State)
			Me.MS5.Size = New System.Drawing.Size(205, 88)
			Me.MS5.TabIndex = 246
			Me.MS5.Visible = False
			Me.MS1.Location = New System.Drawing.Point(9, 21)
			Me.MS1.Name = "MS1"
			Me.MS1.OcxState = CType(resources.GetObject("MS1.OcxState"), System.Windows.Forms.AxHost.State)
			Me.MS1.Size = New System.Drawing.Size(205, 88)
			Me.MS1.TabIndex = 137
			Me.MS4.Location = New System.Drawing.Point(9, 21)
			Me.MS4.Name = "MS4"
			Me.MS4.OcxState = CType(resources.GetObject("MS4.OcxState"), System.Windows.Forms.AxHost.State)
			Me.MS4.Size = New System.Drawing.Size(205, 88)
			Me.MS4.TabIndex = 225
			Me.MS4.Visible = False
			Me._Check2_1.BackColor = System.Drawing.SystemColors.Control
			Me._Check2_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._Check2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Check2_1.ForeColor = System.Drawing.Color.FromArgb(64, 64, 0)
			Me.Check2.SetIndex(Me._Check2_1, CType(1, Short))
			Me._Check2_1.Location = New System.Drawing.Point(415, 12)
			Me._Check2_1.Name = "_Check2_1"
			Me._Check2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Check2_1.Size = New System.Drawing.Size(81, 60)
			Me._Check2_1.TabIndex = 243
			Me._Check2_1.Text = "Размер сечения в пролетах различный"
			Me._Check2_1.UseVisualStyleBackColor = False
			Me._Frame14_3.BackColor = System.Drawing.SystemColors.Control
			Me._Frame14_3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Frame14_3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Frame14.SetIndex(Me._Frame14_3, CType(3, Short))
			Me._Frame14_3.Location = New System.Drawing.Point(321, 69)
			Me._Frame14_3.Name = "_Frame14_3"
			Me._Frame14_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Frame14_3.Size = New System.Drawing.Size(4, 67)
			Me._Frame14_3.TabIndex = 242
			Me._Frame14_3.TabStop = False
			Me._Text1_7.AcceptsReturn = True
			Me._Text1_7.BackColor = System.Drawing.SystemColors.Window
			Me._Text1_7.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._Text1_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Text1_7.ForeColor = System.Drawing.SystemColors.WindowText
			Me.Text1.SetIndex(Me._Text1_7, CType(7, Short))
			Me._Text1_7.Location = New System.Drawing.Point(264, 42)
			Me._Text1_7.MaxLength = 10
			Me._Text1_7.Name = "_Text1_7"
			Me._Text1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Text1_7.Size = New System.Drawing.Size(40, 23)
			Me._Text1_7.TabIndex = 206
			Me._Text1_7.Visible = False
			Me._Text1_3.AcceptsReturn = True
			Me._Text1_3.BackColor = System.Drawing.SystemColors.Window
			Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
			Me._Text1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
			Me.Text1.SetIndex(Me._Text1_3, CType(3, Short))
			Me._Text1_3.Location = New System.Drawing.Point(264, 13)
			Me._Text1_3.MaxLength = 10
			Me._Text1_3.Name = "_Text1_3"
			Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Text1_3.Size = New System.Drawing.Size(40, 23)
			Me._Text1_3.TabIndex = 205
			Me._Text1_3.Visible = False
			Me._Frame14_0.BackColor = System.Drawing.SystemColors.Control
			Me._Frame14_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Frame14.SetIndex(Me._Frame14_0, CType(0, Short))
			Me._Frame14_0.Location = New System.Drawing.Point(219, 66)
			Me._Frame14_0.Name = "_Frame14_0"
			Me._Frame14_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Frame14_0.Size = New System.Drawing.Size(193, 4)
			Me._Frame14_0.TabIndex = 147
			Me._Frame14_0.TabStop = False
			Me._Frame14_4.BackColor = System.Drawing.SystemColors.Control
			Me._Frame14_4.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Frame14.SetIndex(Me._Frame14_4, CType(4, Short))
			Me._Frame14_4.Location = New System.Drawing.Point(222, 102)
			Me._Frame14_4.Name = "_Frame14_4"
			Me._Frame14_4.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Frame14_4.Size = New System.Drawing.Size(97, 4)
			Me._Frame14_4.TabIndex = 145
			Me._Frame14_4.TabStop = False
			Me.Toolbar2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
			Me.Toolbar2.Dock = System.Windows.Forms.DockStyle.None
			Me.Toolbar2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
			Me.Toolbar2.ImageList = Me.ImageList1
			Me.Toolbar2.ImageScalingSize = New System.Drawing.Size(20, 20)
			Me.Toolbar2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator5, Me._Toolbar2_Button1, Me._Toolbar2_Button2, Me._Toolbar2_Button3, Me._Toolbar2_Button4})
			Me.Toolbar2.Location = New System.Drawing.Point(239, 108)
			Me.Toolbar2.Name = "Toolbar2"
			Me.Toolbar2.Size = New System.Drawing.Size(65, 30)
			Me.Toolbar2.TabIndex = 143
			Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
			Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(192, 192, 192)
			Me.ImageList1.Images.SetKeyName(0, "")
			Me.ImageList1.Images.SetKeyName(1, "")
			Me.ImageList1.Images.SetKeyName(2, "")
			Me.ImageList1.Images.SetKeyName(3, "")
			Me.ImageList1.Images.SetKeyName(4, "")
			Me.ImageList1.Images.SetKeyName(5, "")
			Me.ImageList1.Images.SetKeyName(6, "")
			Me.ImageList1.Images.SetKeyName(7, "")
			Me.ImageList1.Images.SetKeyName(8, "")
			Me.ImageList1.Images.SetKeyName(9, "")
			Me.ImageList1.Images.SetKeyName(10, "")
			Me.ImageList1.Images.SetKeyName(11, "")
			Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
			Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 30)
			Me.ToolStripSeparator5.Visible = False
			Me._Toolbar2_Button1.AutoSize = False
			Me._Toolbar2_Button1.ImageIndex = 4
			Me._Toolbar2_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar2_Button1.Name = "_Toolbar2_Button1"
			Me._Toolbar2_Button1.Size = New System.Drawing.Size(31, 31)
			Me._Toolbar2_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar2_Button1.Visible = False
			Me._Toolbar2_Button2.AutoSize = False
			Me._Toolbar2_Button2.ImageIndex = 3
			Me._Toolbar2_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar2_Button2.Name = "_Toolbar2_Button2"
			Me._Toolbar2_Button2.Size = New System.Drawing.Size(31, 31)
			Me._Toolbar2_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar2_Button2.Visible = False
			Me._Toolbar2_Button3.AutoSize = False
			Me._Toolbar2_Button3.ImageIndex = 5
			Me._Toolbar2_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar2_Button3.Name = "_Toolbar2_Button3"
			Me._Toolbar2_Button3.Size = New System.Drawing.Size(31, 31)
			Me._Toolbar2_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar2_Button3.ToolTipText = "Шаг сканирования уменьшить"
			Me._Toolbar2_Button4.AutoSize = False
			Me._Toolbar2_Button4.ImageIndex = 7
			Me._Toolbar2_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar2_Button4.Name = "_Toolbar2_Button4"
			Me._Toolbar2_Button4.Size = New System.Drawing.Size(31, 31)
			Me._Toolbar2_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar2_Button4.ToolTipText = "Шаг сканирования увеличить"
			Me.Toolbar1.Anchor = System.Windows.Forms.AnchorStyles.None
			Me.Toolbar1.Dock = System.Windows.Forms.DockStyle.None
			Me.Toolbar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
			Me.Toolbar1.ImageList = Me.ImageList1
			Me.Toolbar1.ImageScalingSize = New System.Drawing.Size(20, 20)
			Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me._Toolbar1_Button1, Me._Toolbar1_Button2, Me._Toolbar1_Button3})
			Me.Toolbar1.Location = New System.Drawing.Point(221, 69)
			Me.Toolbar1.Name = "Toolbar1"
			Me.Toolbar1.Size = New System.Drawing.Size(96, 34)
			Me.Toolbar1.TabIndex = 142
			Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
			Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 34)
			Me.ToolStripSeparator3.Visible = False
			Me._Toolbar1_Button1.AutoSize = False
			Me._Toolbar1_Button1.ImageIndex = 0
			Me._Toolbar1_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar1_Button1.Name = "_Toolbar1_Button1"
			Me._Toolbar1_Button1.Size = New System.Drawing.Size(31, 31)
			Me._Toolbar1_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar1_Button1.ToolTipText = "Вид эпюры"
			Me._Toolbar1_Button2.AutoSize = False
			Me._Toolbar1_Button2.ImageIndex = 1
			Me._Toolbar1_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar1_Button2.Name = "_Toolbar1_Button2"
			Me._Toolbar1_Button2.Size = New System.Drawing.Size(31, 31)
			Me._Toolbar1_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar1_Button2.ToolTipText = "Вид эпюры"
			Me._Toolbar1_Button3.AutoSize = False
			Me._Toolbar1_Button3.ImageIndex = 2
			Me._Toolbar1_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar1_Button3.Name = "_Toolbar1_Button3"
			Me._Toolbar1_Button3.Size = New System.Drawing.Size(31, 31)
			Me._Toolbar1_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar1_Button3.ToolTipText = "Вид эпюры"
			Me._Label12_3.BackColor = System.Drawing.SystemColors.Control
			Me._Label12_3.Cursor = System.Windows.Forms.Cursors.Default
			Me._Label12_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Label12_3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label12.SetIndex(Me._Label12_3, CType(3, Short))
			Me._Label12_3.Location = New System.Drawing.Point(222, 51)
			Me._Label12_3.Name = "_Label12_3"
			Me._Label12_3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Label12_3.Size = New System.Drawing.Size(34, 16)
			Me._Label12_3.TabIndex = 187
			Me._Label12_3.Text = "(кратк)"
			Me._Label12_1.AutoSize = True
			Me._Label12_1.BackColor = System.Drawing.SystemColors.Control
			Me._Label12_1.Cursor = System.Windows.Forms.Cursors.Default
			Me._Label12_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Label12_1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label12.SetIndex(Me._Label12_1, CType(1, Short))
			Me._Label12_1.Location = New System.Drawing.Point(219, 24)
			Me._Label12_1.Name = "_Label12_1"
			Me._Label12_1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Label12_1.Size = New System.Drawing.Size(55, 15)
			Me._Label12_1.TabIndex = 186
			Me._Label12_1.Text = "(длител)"
			Me._Label12_2.AutoSize = True
			Me._Label12_2.BackColor = System.Drawing.SystemColors.Control
			Me._Label12_2.Cursor = System.Windows.Forms.Cursors.Default
			Me._Label12_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Label12_2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label12.SetIndex(Me._Label12_2, CType(2, Short))
			Me._Label12_2.Location = New System.Drawing.Point(225, 39)
			Me._Label12_2.Name = "_Label12_2"
			Me._Label12_2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Label12_2.Size = New System.Drawing.Size(51, 16)
			Me._Label12_2.TabIndex = 185
			Me._Label12_2.Text = "q(т/м):"
			Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
			Me.Image4.Location = New System.Drawing.Point(309, 27)
			Me.Image4.Name = "Image4"
			Me.Image4.Size = New System.Drawing.Size(28, 22)
			Me.Image4.TabIndex = 255
			Me.Image4.TabStop = False
			Me._Label12_0.AutoSize = True
			Me._Label12_0.BackColor = System.Drawing.SystemColors.Control
			Me._Label12_0.Cursor = System.Windows.Forms.Cursors.Default
			Me._Label12_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
			Me._Label12_0.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label12.SetIndex(Me._Label12_0, CType(0, Short))
			Me._Label12_0.Location = New System.Drawing.Point(225, 12)
			Me._Label12_0.Name = "_Label12_0"
			Me._Label12_0.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me._Label12_0.Size = New System.Drawing.Size(51, 16)
			Me._Label12_0.TabIndex = 148
			Me._Label12_0.Text = "q(т/м):"
			Me.Frame10.BackColor = System.Drawing.SystemColors.Control
			Me.Frame10.Controls.Add(Me.Text28)
			Me.Frame10.Controls.Add(Me.Text27)
			Me.Frame10.Controls.Add(Me.Toolbar3)
			Me.Frame10.Controls.Add(Me.p2)
			Me.Frame10.Controls.Add(Me.Tb4)
			Me.Frame10.Controls.Add(Me._Check2_3)
			Me.Frame10.Controls.Add(Me._Check2_2)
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
			Me.Frame10.ForeColor = System.Drawing.Color.FromArgb(202, 15, 66)
			Me.Frame10.Location = New System.Drawing.Point(12, 18)
			Me.Frame10.Name = "Frame10"
			Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Frame10.Size = New System.Drawing.Size(502, 160)
			Me.Frame10.TabIndex = 133
			Me.Frame10.TabStop = False
			Me.Frame10.Text = "Схема"
			Me.Text28.AcceptsReturn = True
			Me.Text28.BackColor = System.Drawing.Color.Red
			Me.Text28.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.Text28.ForeColor = System.Drawing.SystemColors.WindowText
			Me.Text28.Location = New System.Drawing.Point(333, 65)
			Me.Text28.MaxLength = 0
			Me.Text28.Name = "Text28"
			Me.Text28.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Text28.Size = New System.Drawing.Size(64, 23)
			Me.Text28.TabIndex = 268
			Me.Text28.Visible = False
			Me.Text27.AcceptsReturn = True
			Me.Text27.BackColor = System.Drawing.Color.Green
			Me.Text27.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.Text27.ForeColor = System.Drawing.SystemColors.WindowText
			Me.Text27.Location = New System.Drawing.Point(333, 38)
			Me.Text27.MaxLength = 0
			Me.Text27.Name = "Text27"
			Me.Text27.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Text27.Size = New System.Drawing.Size(64, 23)
			Me.Text27.TabIndex = 267
			Me.Text27.Visible = False
			Me.Toolbar3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
			Me.Toolbar3.Dock = System.Windows.Forms.DockStyle.None
			Me.Toolbar3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
			Me.Toolbar3.ImageList = Me.ImageList2
			Me.Toolbar3.ImageScalingSize = New System.Drawing.Size(20, 20)
			Me.Toolbar3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me._Toolbar3_Button1, Me._Toolbar3_Button2, Me._Toolbar3_Button3, Me._Toolbar3_Button4, Me._Toolbar3_Button5, Me._Toolbar3_Button6})
			Me.Toolbar3.Location = New System.Drawing.Point(3, 50)
			Me.Toolbar3.Name = "Toolbar3"
			Me.Toolbar3.Size = New System.Drawing.Size(205, 42)
			Me.Toolbar3.TabIndex = 134
			Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
			Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(192, 192, 192)
			Me.ImageList2.Images.SetKeyName(0, "")
			Me.ImageList2.Images.SetKeyName(1, "")
			Me.ImageList2.Images.SetKeyName(2, "")
			Me.ImageList2.Images.SetKeyName(3, "")
			Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
			Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 42)
			Me.ToolStripSeparator1.Visible = False
			Me._Toolbar3_Button1.AutoSize = False
			Me._Toolbar3_Button1.Checked = True
			Me._Toolbar3_Button1.CheckState = System.Windows.Forms.CheckState.Checked
			Me._Toolbar3_Button1.ImageIndex = 0
			Me._Toolbar3_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar3_Button1.Name = "_Toolbar3_Button1"
			Me._Toolbar3_Button1.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar3_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar3_Button1.ToolTipText = "Шарнир"
			Me._Toolbar3_Button2.AutoSize = False
			Me._Toolbar3_Button2.ImageIndex = 1
			Me._Toolbar3_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar3_Button2.Name = "_Toolbar3_Button2"
			Me._Toolbar3_Button2.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar3_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar3_Button2.ToolTipText = "Защемление"
			Me._Toolbar3_Button3.AutoSize = False
			Me._Toolbar3_Button3.Name = "_Toolbar3_Button3"
			Me._Toolbar3_Button3.Size = New System.Drawing.Size(2, 39)
			Me._Toolbar3_Button4.AutoSize = False
			Me._Toolbar3_Button4.Checked = True
			Me._Toolbar3_Button4.CheckState = System.Windows.Forms.CheckState.Checked
			Me._Toolbar3_Button4.ImageIndex = 0
			Me._Toolbar3_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar3_Button4.Name = "_Toolbar3_Button4"
			Me._Toolbar3_Button4.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar3_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar3_Button4.ToolTipText = "Шарнир"
			Me._Toolbar3_Button5.AutoSize = False
			Me._Toolbar3_Button5.Enabled = False
			Me._Toolbar3_Button5.ImageIndex = 2
			Me._Toolbar3_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar3_Button5.Name = "_Toolbar3_Button5"
			Me._Toolbar3_Button5.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar3_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar3_Button5.ToolTipText = "Защемление"
			Me._Toolbar3_Button6.AutoSize = False
			Me._Toolbar3_Button6.Enabled = False
			Me._Toolbar3_Button6.ImageIndex = 3
			Me._Toolbar3_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Toolbar3_Button6.Name = "_Toolbar3_Button6"
			Me._Toolbar3_Button6.Size = New System.Drawing.Size(40, 39)
			Me._Toolbar3_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Toolbar3_Button6.ToolTipText = "Без опоры"
			Me.p2.BackColor = System.Drawing.Color.White
			Me.p2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
			Me.p2.Cursor = System.Windows.Forms.Cursors.Hand
			Me.p2.Location = New System.Drawing.Point(12, 18)
			Me.p2.Name = "p2"
			Me.p2.Size = New System.Drawing.Size(481, 88)
			Me.p2.TabIndex = 246
			Me.p2.TabStop = False
			Me.Tb4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
			Me.Tb4.Dock = System.Windows.Forms.DockStyle.None
			Me.Tb4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
			Me.Tb4.ImageList = Me.ImageList1
			Me.Tb4.ImageScalingSize = New System.Drawing.Size(20, 20)
			Me.Tb4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me._Tb4_Button1, Me._Tb4_Button2, Me._Tb4_Button3, Me._Tb4_Button4})
			Me.Tb4.Location = New System.Drawing.Point(218, 107)
			Me.Tb4.Name = "Tb4"
			Me.Tb4.Size = New System.Drawing.Size(83, 31)
			Me.Tb4.TabIndex = 157
			Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
			Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
			Me.ToolStripSeparator2.Visible = False
			Me._Tb4_Button1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tb4_Button1_ButtonMenu1, Me._Tb4_Button1_ButtonMenu2})
			Me._Tb4_Button1.ImageIndex = 8
			Me._Tb4_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Tb4_Button1.Name = "_Tb4_Button1"
			Me._Tb4_Button1.Size = New System.Drawing.Size(38, 28)
			Me._Tb4_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Tb4_Button1.ToolTipText = "распределенная"
			Me._Tb4_Button1_ButtonMenu1.Name = "_Tb4_Button1_ButtonMenu1"
			Me._Tb4_Button1_ButtonMenu1.Size = New System.Drawing.Size(188, 26)
			Me._Tb4_Button1_ButtonMenu1.Text = "равномерная"
			Me._Tb4_Button1_ButtonMenu2.Name = "_Tb4_Button1_ButtonMenu2"
			Me._Tb4_Button1_ButtonMenu2.Size = New System.Drawing.Size(188, 26)
			Me._Tb4_Button1_ButtonMenu2.Text = "треугольная"
			Me._Tb4_Button2.Name = "_Tb4_Button2"
			Me._Tb4_Button2.Size = New System.Drawing.Size(6, 31)
			Me._Tb4_Button3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tb4_Button3_ButtonMenu1})
			Me._Tb4_Button3.ImageIndex = 9
			Me._Tb4_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Tb4_Button3.Name = "_Tb4_Button3"
			Me._Tb4_Button3.Size = New System.Drawing.Size(38, 28)
			Me._Tb4_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Tb4_Button3.ToolTipText = "треугольная возрастание"
			Me._Tb4_Button3_ButtonMenu1.Name = "_Tb4_Button3_ButtonMenu1"
			Me._Tb4_Button3_ButtonMenu1.Size = New System.Drawing.Size(159, 26)
			Me._Tb4_Button3_ButtonMenu1.Text = "изменить"
			Me._Tb4_Button4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._Tb4_Button4_ButtonMenu1})
			Me._Tb4_Button4.ImageIndex = 10
			Me._Tb4_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
			Me._Tb4_Button4.Name = "_Tb4_Button4"
			Me._Tb4_Button4.Size = New System.Drawing.Size(38, 28)
			Me._Tb4_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
			Me._Tb4_Button4.ToolTipText = "треугольная убывание"
			Me._Tb4_Button4.Visible = False
			Me._Tb4_Button4_ButtonMenu1.Name = "_Tb4_Button4_ButtonMenu1"
			Me._Tb4_Button4_ButtonMenu1.Size = New System.Drawing.Size(159, 26)
			Me._Tb4_Button4_ButtonMenu1.Text = "изменить"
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
			Me.Combo6.BackColor = System.Drawing.SystemColors.Window
			Me.Combo6.Cursor = System.Windows.Forms.Cursors.Default
		End Sub
	End Class
End Namespace
