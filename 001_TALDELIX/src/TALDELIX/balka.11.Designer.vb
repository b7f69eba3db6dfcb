Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo6.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.Combo6.Location = New System.Drawing.Point(447, 114)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo6.Size = New System.Drawing.Size(47, 24)
        Me.Combo6.TabIndex = 234
        Me.SB1.Enabled = False
        Me.SB1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.SB1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.g1, Me._SB1_Panel1, Me._SB1_Panel2, Me._SB1_Panel3, Me._SB1_Panel4, Me._SB1_Panel5, Me._SB1_Panel6, Me._SB1_Panel7, Me._SB1_Panel8, Me._SB1_Panel9})
        Me.SB1.Location = New System.Drawing.Point(0, 646)
        Me.SB1.Name = "SB1"
        Me.SB1.Size = New System.Drawing.Size(1187, 25)
        Me.SB1.TabIndex = 131
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(0, 19)
        Me.g1.Visible = False
        Me._SB1_Panel1.AutoSize = False
        Me._SB1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel1.Name = "_SB1_Panel1"
        Me._SB1_Panel1.Size = New System.Drawing.Size(77, 25)
        Me._SB1_Panel1.Text = "Прод: проверка"
        Me._SB1_Panel2.AutoSize = False
        Me._SB1_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel2.Name = "_SB1_Panel2"
        Me._SB1_Panel2.Size = New System.Drawing.Size(81, 25)
        Me._SB1_Panel2.Text = "Шаг верхн: 0"
        Me._SB1_Panel3.AutoSize = False
        Me._SB1_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel3.Name = "_SB1_Panel3"
        Me._SB1_Panel3.Size = New System.Drawing.Size(81, 25)
        Me._SB1_Panel3.Text = "Шаг нижн: 0"
        Me._SB1_Panel4.AutoSize = False
        Me._SB1_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel4.Name = "_SB1_Panel4"
        Me._SB1_Panel4.Size = New System.Drawing.Size(87, 25)
        Me._SB1_Panel4.Text = "Кол-во верхн: 0"
        Me._SB1_Panel5.AutoSize = False
        Me._SB1_Panel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel5.Name = "_SB1_Panel5"
        Me._SB1_Panel5.Size = New System.Drawing.Size(83, 25)
        Me._SB1_Panel5.Text = "Кол-во нижн: 0"
        Me._SB1_Panel6.AutoSize = False
        Me._SB1_Panel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel6.Name = "_SB1_Panel6"
        Me._SB1_Panel6.Size = New System.Drawing.Size(83, 25)
        Me._SB1_Panel6.Text = "Попер: проверка"
        Me._SB1_Panel7.AutoSize = False
        Me._SB1_Panel7.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel7.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel7.Name = "_SB1_Panel7"
        Me._SB1_Panel7.Size = New System.Drawing.Size(54, 25)
        Me._SB1_Panel7.Text = "Шаг: 0"
        Me._SB1_Panel8.AutoSize = False
        Me._SB1_Panel8.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel8.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel8.Name = "_SB1_Panel8"
        Me._SB1_Panel8.Size = New System.Drawing.Size(61, 25)
        Me._SB1_Panel8.Text = "Кол-во: 0"
        Me._SB1_Panel9.AutoSize = False
        Me._SB1_Panel9.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._SB1_Panel9.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._SB1_Panel9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._SB1_Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me._SB1_Panel9.Name = "_SB1_Panel9"
        Me._SB1_Panel9.Size = New System.Drawing.Size(41, 25)
        Me._SB1_Panel9.Text = "B15"
        Me.Timer10.Interval = 1000
        Me.Timer8.Interval = 5000
        Me.Timer7.Interval = 5000
        Me.Timer6.Interval = 5000
        Me.Timer5.Interval = 10000
        Me.Timer4.Interval = 1
        Me.Timer3.Interval = 1
        Me.Timer2.Interval = 1000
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
        Me.Pb1.Location = New System.Drawing.Point(6, 12)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(304, 16)
        Me.Pb1.TabIndex = 121
        Me.Pb1.Visible = False
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.CheckBox1)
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
        Me._Text1_23.Size = New System.Drawing.Size(43, 22)
        Me._Text1_23.TabIndex = 263
        Me._Text1_23.Text = "0.3"
        Me._Text1_23.Visible = False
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
        Me._Text1_22.Size = New System.Drawing.Size(43, 22)
        Me._Text1_22.TabIndex = 261
        Me._Text1_22.Text = "0.3"
        Me._Text1_22.Visible = False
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
        Me._Text1_15.Size = New System.Drawing.Size(43, 22)
        Me._Text1_15.TabIndex = 259
        Me._Text1_15.Text = "0.3"
        Me._Text1_15.Visible = False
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
        Me.Text12.AcceptsReturn = True
        Me.Text12.BackColor = System.Drawing.SystemColors.Window
        Me.Text12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text12.Location = New System.Drawing.Point(216, 225)
        Me.Text12.MaxLength = 0
        Me.Text12.Name = "Text12"
        Me.Text12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text12.Size = New System.Drawing.Size(19, 19)
        Me.Text12.TabIndex = 155
        Me.Text12.Visible = False
        Me.Text11.AcceptsReturn = True
        Me.Text11.BackColor = System.Drawing.SystemColors.Window
        Me.Text11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11.Location = New System.Drawing.Point(117, 102)
        Me.Text11.MaxLength = 0
        Me.Text11.Name = "Text11"
        Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text11.Size = New System.Drawing.Size(22, 19)
        Me.Text11.TabIndex = 154
        Me.Text11.Visible = False
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(221, 68)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(53, 17)
        Me._Label1_3.TabIndex = 264
        Me._Label1_3.Text = "h0(м) :"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label1_3.Visible = False
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(221, 89)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(53, 17)
        Me._Label1_2.TabIndex = 262
        Me._Label1_2.Text = "h1(м) :"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label1_2.Visible = False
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
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
        Me.Image5.Location = New System.Drawing.Point(147, 24)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(30, 40)
        Me.Image5.TabIndex = 268
        Me.Image5.TabStop = False
        Me._Label3_31.AutoSize = True
        Me._Label3_31.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_31.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_31, CType(31, Short))
        Me._Label3_31.Location = New System.Drawing.Point(249, 48)
        Me._Label3_31.Name = "_Label3_31"
        Me._Label3_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_31.Size = New System.Drawing.Size(33, 16)
        Me._Label3_31.TabIndex = 197
        Me._Label3_31.Text = "З.с.:"
        Me._Label3_30.AutoSize = True
        Me._Label3_30.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_30.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_30, CType(30, Short))
        Me._Label3_30.Location = New System.Drawing.Point(249, 30)
        Me._Label3_30.Name = "_Label3_30"
        Me._Label3_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_30.Size = New System.Drawing.Size(33, 16)
        Me._Label3_30.TabIndex = 195
        Me._Label3_30.Text = "З.с.:"
        Me._Label6_2.AutoSize = True
        Me._Label6_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_2, CType(2, Short))
        Me._Label6_2.Location = New System.Drawing.Point(6, 183)
        Me._Label6_2.Name = "_Label6_2"
        Me._Label6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_2.Size = New System.Drawing.Size(101, 16)
        Me._Label6_2.TabIndex = 180
        Me._Label6_2.Text = "Rs,ser (кг/см2):"
        Me._Label3_15.AutoSize = True
        Me._Label3_15.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_15.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_15, CType(15, Short))
        Me._Label3_15.Location = New System.Drawing.Point(177, 45)
        Me._Label3_15.Name = "_Label3_15"
        Me._Label3_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_15.Size = New System.Drawing.Size(51, 16)
        Me._Label3_15.TabIndex = 117
        Me._Label3_15.Text = " a (cм):"
        Me._Label3_22.AutoSize = True
        Me._Label3_22.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_22.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_22, CType(22, Short))
        Me._Label3_22.Location = New System.Drawing.Point(177, 27)
        Me._Label3_22.Name = "_Label3_22"
        Me._Label3_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_22.Size = New System.Drawing.Size(54, 16)
        Me._Label3_22.TabIndex = 115
        Me._Label3_22.Text = " a' (cм):"
        Me._Label3_1.AutoSize = True
        Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
        Me._Label3_1.Location = New System.Drawing.Point(15, 123)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(84, 16)
        Me._Label3_1.TabIndex = 113
        Me._Label3_1.Text = "Rsw,кг/см2 :"
        Me._Label6_1.AutoSize = True
        Me._Label6_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_1, CType(1, Short))
        Me._Label6_1.Location = New System.Drawing.Point(9, 144)
        Me._Label6_1.Name = "_Label6_1"
        Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_1.Size = New System.Drawing.Size(91, 16)
        Me._Label6_1.TabIndex = 98
        Me._Label6_1.Text = "Rsc (кг/см2) :"
        Me._Label3_13.AutoSize = True
        Me._Label3_13.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_13.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_13, CType(13, Short))
        Me._Label3_13.Location = New System.Drawing.Point(105, 231)
        Me._Label3_13.Name = "_Label3_13"
        Me._Label3_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_13.Size = New System.Drawing.Size(90, 17)
        Me._Label3_13.TabIndex = 78
        Me._Label3_13.Text = "Eb(кг/см2) :"
        Me._Label3_13.Visible = False
        Me._Label3_14.AutoSize = True
        Me._Label3_14.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_14.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_14, CType(14, Short))
        Me._Label3_14.Location = New System.Drawing.Point(111, 231)
        Me._Label3_14.Name = "_Label3_14"
        Me._Label3_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_14.Size = New System.Drawing.Size(93, 17)
        Me._Label3_14.TabIndex = 77
        Me._Label3_14.Text = "Fsдоп(см2) :"
        Me._Label3_14.Visible = False
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(192, 162)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(45, 17)
        Me._Label1_0.TabIndex = 74
        Me._Label1_0.Text = "b(м) :"
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label2_0.AutoSize = True
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
        Me._Label2_0.Location = New System.Drawing.Point(192, 186)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(47, 17)
        Me._Label2_0.TabIndex = 73
        Me._Label2_0.Text = "L(м) :"
        Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label3_0.AutoSize = True
        Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me._Label3_0.Location = New System.Drawing.Point(192, 138)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(45, 17)
        Me._Label3_0.TabIndex = 72
        Me._Label3_0.Text = "h(м) :"
        Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label6_0.AutoSize = True
        Me._Label6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label6_0.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.SetIndex(Me._Label6_0, CType(0, Short))
        Me._Label6_0.Location = New System.Drawing.Point(15, 165)
        Me._Label6_0.Name = "_Label6_0"
        Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label6_0.Size = New System.Drawing.Size(84, 16)
        Me._Label6_0.TabIndex = 71
        Me._Label6_0.Text = "Rs (кг/см2) :"
        Me._Text7_32.AcceptsReturn = True
        Me._Text7_32.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_32.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_32, CType(32, Short))
        Me._Text7_32.Location = New System.Drawing.Point(354, 369)
        Me._Text7_32.MaxLength = 0
        Me._Text7_32.Name = "_Text7_32"
        Me._Text7_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_32.Size = New System.Drawing.Size(46, 22)
        Me._Text7_32.TabIndex = 56
        Me._Text7_32.Text = "false"
        Me._Text7_32.Visible = False
        Me._Text7_31.AcceptsReturn = True
        Me._Text7_31.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_31.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_31, CType(31, Short))
        Me._Text7_31.Location = New System.Drawing.Point(356, 368)
        Me._Text7_31.MaxLength = 0
        Me._Text7_31.Name = "_Text7_31"
        Me._Text7_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_31.Size = New System.Drawing.Size(46, 22)
        Me._Text7_31.TabIndex = 55
        Me._Text7_31.Text = "false"
        Me._Text7_31.Visible = False
        Me._Text7_30.AcceptsReturn = True
        Me._Text7_30.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_30.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_30, CType(30, Short))
        Me._Text7_30.Location = New System.Drawing.Point(355, 369)
        Me._Text7_30.MaxLength = 0
        Me._Text7_30.Name = "_Text7_30"
        Me._Text7_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_30.Size = New System.Drawing.Size(46, 22)
        Me._Text7_30.TabIndex = 54
        Me._Text7_30.Text = "1"
        Me._Text7_30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Text7_30.Visible = False
        Me._Text7_29.AcceptsReturn = True
        Me._Text7_29.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_29.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_29, CType(29, Short))
        Me._Text7_29.Location = New System.Drawing.Point(358, 374)
        Me._Text7_29.MaxLength = 0
        Me._Text7_29.Name = "_Text7_29"
        Me._Text7_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_29.Size = New System.Drawing.Size(46, 22)
        Me._Text7_29.TabIndex = 53
        Me._Text7_29.Visible = False
        Me._Text7_28.AcceptsReturn = True
        Me._Text7_28.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_28.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_28, CType(28, Short))
        Me._Text7_28.Location = New System.Drawing.Point(366, 366)
        Me._Text7_28.MaxLength = 0
        Me._Text7_28.Name = "_Text7_28"
        Me._Text7_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_28.Size = New System.Drawing.Size(46, 22)
        Me._Text7_28.TabIndex = 52
        Me._Text7_28.Text = "1"
        Me._Text7_28.Visible = False
        Me._Text7_27.AcceptsReturn = True
        Me._Text7_27.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_27.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_27, CType(27, Short))
        Me._Text7_27.Location = New System.Drawing.Point(360, 372)
        Me._Text7_27.MaxLength = 0
        Me._Text7_27.Name = "_Text7_27"
        Me._Text7_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_27.Size = New System.Drawing.Size(46, 22)
        Me._Text7_27.TabIndex = 51
        Me._Text7_27.Text = "1"
        Me._Text7_27.Visible = False
        Me._Text7_26.AcceptsReturn = True
        Me._Text7_26.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_26.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_26, CType(26, Short))
        Me._Text7_26.Location = New System.Drawing.Point(346, 369)
        Me._Text7_26.MaxLength = 0
        Me._Text7_26.Name = "_Text7_26"
        Me._Text7_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_26.Size = New System.Drawing.Size(46, 22)
        Me._Text7_26.TabIndex = 50
        Me._Text7_26.Visible = False
        Me._Text7_25.AcceptsReturn = True
        Me._Text7_25.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_25.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_25, CType(25, Short))
        Me._Text7_25.Location = New System.Drawing.Point(356, 373)
        Me._Text7_25.MaxLength = 0
        Me._Text7_25.Name = "_Text7_25"
        Me._Text7_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_25.Size = New System.Drawing.Size(46, 22)
        Me._Text7_25.TabIndex = 49
        Me._Text7_25.Visible = False
        Me._Text7_24.AcceptsReturn = True
        Me._Text7_24.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_24, CType(24, Short))
        Me._Text7_24.Location = New System.Drawing.Point(353, 373)
        Me._Text7_24.MaxLength = 0
        Me._Text7_24.Name = "_Text7_24"
        Me._Text7_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_24.Size = New System.Drawing.Size(46, 22)
        Me._Text7_24.TabIndex = 48
        Me._Text7_24.Visible = False
        Me._Text7_23.AcceptsReturn = True
        Me._Text7_23.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_23, CType(23, Short))
        Me._Text7_23.Location = New System.Drawing.Point(355, 374)
        Me._Text7_23.MaxLength = 0
        Me._Text7_23.Name = "_Text7_23"
        Me._Text7_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_23.Size = New System.Drawing.Size(46, 22)
        Me._Text7_23.TabIndex = 47
        Me._Text7_23.Text = "1"
        Me._Text7_23.Visible = False
        Me._Text7_22.AcceptsReturn = True
        Me._Text7_22.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_22, CType(22, Short))
        Me._Text7_22.Location = New System.Drawing.Point(349, 369)
        Me._Text7_22.MaxLength = 0
        Me._Text7_22.Name = "_Text7_22"
        Me._Text7_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_22.Size = New System.Drawing.Size(46, 22)
        Me._Text7_22.TabIndex = 46
        Me._Text7_22.Text = "1"
        Me._Text7_22.Visible = False
        Me._Text7_21.AcceptsReturn = True
        Me._Text7_21.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_21, CType(21, Short))
        Me._Text7_21.Location = New System.Drawing.Point(357, 368)
        Me._Text7_21.MaxLength = 0
        Me._Text7_21.Name = "_Text7_21"
        Me._Text7_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_21.Size = New System.Drawing.Size(46, 22)
        Me._Text7_21.TabIndex = 45
        Me._Text7_21.Visible = False
        Me._Text7_20.AcceptsReturn = True
        Me._Text7_20.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_20, CType(20, Short))
        Me._Text7_20.Location = New System.Drawing.Point(354, 371)
        Me._Text7_20.MaxLength = 0
        Me._Text7_20.Name = "_Text7_20"
        Me._Text7_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_20.Size = New System.Drawing.Size(46, 22)
        Me._Text7_20.TabIndex = 44
        Me._Text7_20.Text = "1"
        Me._Text7_20.Visible = False
        Me._Text7_19.AcceptsReturn = True
        Me._Text7_19.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_19, CType(19, Short))
        Me._Text7_19.Location = New System.Drawing.Point(364, 366)
        Me._Text7_19.MaxLength = 0
        Me._Text7_19.Name = "_Text7_19"
        Me._Text7_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_19.Size = New System.Drawing.Size(46, 22)
        Me._Text7_19.TabIndex = 43
        Me._Text7_19.Visible = False
        Me._Text7_18.AcceptsReturn = True
        Me._Text7_18.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_18, CType(18, Short))
        Me._Text7_18.Location = New System.Drawing.Point(361, 374)
        Me._Text7_18.MaxLength = 0
        Me._Text7_18.Name = "_Text7_18"
        Me._Text7_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_18.Size = New System.Drawing.Size(46, 22)
        Me._Text7_18.TabIndex = 42
        Me._Text7_18.Visible = False
        Me._Text7_17.AcceptsReturn = True
        Me._Text7_17.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_17, CType(17, Short))
        Me._Text7_17.Location = New System.Drawing.Point(363, 368)
        Me._Text7_17.MaxLength = 0
        Me._Text7_17.Name = "_Text7_17"
        Me._Text7_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_17.Size = New System.Drawing.Size(46, 22)
        Me._Text7_17.TabIndex = 41
        Me._Text7_17.Text = "1"
        Me._Text7_17.Visible = False
        Me._Text7_16.AcceptsReturn = True
        Me._Text7_16.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_16, CType(16, Short))
        Me._Text7_16.Location = New System.Drawing.Point(353, 373)
        Me._Text7_16.MaxLength = 0
        Me._Text7_16.Name = "_Text7_16"
        Me._Text7_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_16.Size = New System.Drawing.Size(46, 22)
        Me._Text7_16.TabIndex = 40
        Me._Text7_16.Visible = False
        Me._Text7_15.AcceptsReturn = True
        Me._Text7_15.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_15, CType(15, Short))
        Me._Text7_15.Location = New System.Drawing.Point(358, 367)
        Me._Text7_15.MaxLength = 0
        Me._Text7_15.Name = "_Text7_15"
        Me._Text7_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_15.Size = New System.Drawing.Size(46, 22)
        Me._Text7_15.TabIndex = 39
        Me._Text7_15.Visible = False
        Me._Text7_14.AcceptsReturn = True
        Me._Text7_14.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_14, CType(14, Short))
        Me._Text7_14.Location = New System.Drawing.Point(354, 362)
        Me._Text7_14.MaxLength = 0
        Me._Text7_14.Name = "_Text7_14"
        Me._Text7_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_14.Size = New System.Drawing.Size(46, 22)
        Me._Text7_14.TabIndex = 38
        Me._Text7_14.Text = "1"
        Me._Text7_14.Visible = False
        Me._Text7_13.AcceptsReturn = True
        Me._Text7_13.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_13, CType(13, Short))
        Me._Text7_13.Location = New System.Drawing.Point(361, 370)
        Me._Text7_13.MaxLength = 0
        Me._Text7_13.Name = "_Text7_13"
        Me._Text7_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_13.Size = New System.Drawing.Size(46, 22)
        Me._Text7_13.TabIndex = 37
        Me._Text7_13.Visible = False
        Me._Text7_12.AcceptsReturn = True
        Me._Text7_12.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_12, CType(12, Short))
        Me._Text7_12.Location = New System.Drawing.Point(359, 370)
        Me._Text7_12.MaxLength = 0
        Me._Text7_12.Name = "_Text7_12"
        Me._Text7_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_12.Size = New System.Drawing.Size(46, 22)
        Me._Text7_12.TabIndex = 36
        Me._Text7_12.Visible = False
        Me._Text7_11.AcceptsReturn = True
        Me._Text7_11.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_11, CType(11, Short))
        Me._Text7_11.Location = New System.Drawing.Point(359, 368)
        Me._Text7_11.MaxLength = 0
        Me._Text7_11.Name = "_Text7_11"
        Me._Text7_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_11.Size = New System.Drawing.Size(46, 22)
        Me._Text7_11.TabIndex = 35
        Me._Text7_11.Text = "1"
        Me._Text7_11.Visible = False
        Me._Text7_10.AcceptsReturn = True
        Me._Text7_10.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_10, CType(10, Short))
        Me._Text7_10.Location = New System.Drawing.Point(365, 371)
        Me._Text7_10.MaxLength = 0
        Me._Text7_10.Name = "_Text7_10"
        Me._Text7_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_10.Size = New System.Drawing.Size(46, 22)
        Me._Text7_10.TabIndex = 34
        Me._Text7_10.Visible = False
        Me._Text7_9.AcceptsReturn = True
        Me._Text7_9.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_9, CType(9, Short))
        Me._Text7_9.Location = New System.Drawing.Point(368, 370)
        Me._Text7_9.MaxLength = 0
        Me._Text7_9.Name = "_Text7_9"
        Me._Text7_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_9.Size = New System.Drawing.Size(46, 22)
        Me._Text7_9.TabIndex = 33
        Me._Text7_9.Visible = False
        Me._Text7_8.AcceptsReturn = True
        Me._Text7_8.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_8, CType(8, Short))
        Me._Text7_8.Location = New System.Drawing.Point(363, 370)
        Me._Text7_8.MaxLength = 0
        Me._Text7_8.Name = "_Text7_8"
        Me._Text7_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_8.Size = New System.Drawing.Size(46, 22)
        Me._Text7_8.TabIndex = 32
        Me._Text7_8.Text = "1000"
        Me._Text7_8.Visible = False
        Me._Text7_7.AcceptsReturn = True
        Me._Text7_7.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_7, CType(7, Short))
        Me._Text7_7.Location = New System.Drawing.Point(368, 371)
        Me._Text7_7.MaxLength = 0
        Me._Text7_7.Name = "_Text7_7"
        Me._Text7_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_7.Size = New System.Drawing.Size(46, 22)
        Me._Text7_7.TabIndex = 31
        Me._Text7_7.Visible = False
        Me._Text7_6.AcceptsReturn = True
        Me._Text7_6.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_6, CType(6, Short))
        Me._Text7_6.Location = New System.Drawing.Point(361, 369)
        Me._Text7_6.MaxLength = 0
        Me._Text7_6.Name = "_Text7_6"
        Me._Text7_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_6.Size = New System.Drawing.Size(46, 22)
        Me._Text7_6.TabIndex = 30
        Me._Text7_6.Text = "1000"
        Me._Text7_6.Visible = False
        Me._Text7_5.AcceptsReturn = True
        Me._Text7_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_5, CType(5, Short))
        Me._Text7_5.Location = New System.Drawing.Point(359, 373)
        Me._Text7_5.MaxLength = 0
        Me._Text7_5.Name = "_Text7_5"
        Me._Text7_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_5.Size = New System.Drawing.Size(46, 22)
        Me._Text7_5.TabIndex = 29
        Me._Text7_5.Visible = False
        Me._Text7_4.AcceptsReturn = True
        Me._Text7_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_4, CType(4, Short))
        Me._Text7_4.Location = New System.Drawing.Point(355, 367)
        Me._Text7_4.MaxLength = 0
        Me._Text7_4.Name = "_Text7_4"
        Me._Text7_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_4.Size = New System.Drawing.Size(46, 22)
        Me._Text7_4.TabIndex = 28
        Me._Text7_4.Visible = False
        Me._Text7_3.AcceptsReturn = True
        Me._Text7_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_3, CType(3, Short))
        Me._Text7_3.Location = New System.Drawing.Point(356, 373)
        Me._Text7_3.MaxLength = 0
        Me._Text7_3.Name = "_Text7_3"
        Me._Text7_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_3.Size = New System.Drawing.Size(46, 22)
        Me._Text7_3.TabIndex = 27
        Me._Text7_3.Visible = False
        Me._Text7_2.AcceptsReturn = True
        Me._Text7_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_2, CType(2, Short))
        Me._Text7_2.Location = New System.Drawing.Point(364, 369)
        Me._Text7_2.MaxLength = 0
        Me._Text7_2.Name = "_Text7_2"
        Me._Text7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_2.Size = New System.Drawing.Size(46, 22)
        Me._Text7_2.TabIndex = 26
        Me._Text7_2.Visible = False
        Me._Text7_1.AcceptsReturn = True
        Me._Text7_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_1, CType(1, Short))
        Me._Text7_1.Location = New System.Drawing.Point(358, 370)
        Me._Text7_1.MaxLength = 0
        Me._Text7_1.Name = "_Text7_1"
        Me._Text7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_1.Size = New System.Drawing.Size(46, 22)
        Me._Text7_1.TabIndex = 25
        Me._Text7_1.Visible = False
        Me._Text7_0.AcceptsReturn = True
        Me._Text7_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text7_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_0, CType(0, Short))
        Me._Text7_0.Location = New System.Drawing.Point(367, 374)
        Me._Text7_0.MaxLength = 0
        Me._Text7_0.Name = "_Text7_0"
        Me._Text7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_0.Size = New System.Drawing.Size(46, 22)
        Me._Text7_0.TabIndex = 24
        Me._Text7_0.Visible = False
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Text2.Location = New System.Drawing.Point(402, 57)
        Me.Text2.MaxLength = 0
        Me.Text2.Multiline = True
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(17, 200)
        Me.Text2.TabIndex = 1
        Me.Text2.TabStop = False
        Me.Text2.Text = " 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "14" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "16" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "18" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "22" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "25" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "28" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "32" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "36" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "40" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._Text7_40)
        Me.Frame1.Controls.Add(Me.P1)
        Me.Frame1.Controls.Add(Me._Text7_35)
        Me.Frame1.Controls.Add(Me._Text7_34)
        Me.Frame1.Controls.Add(Me.TextBox38)
        Me.Frame1.Controls.Add(Me.TextBox39)
        Me.Frame1.Controls.Add(Me.TextBox37)
        Me.Frame1.Controls.Add(Me._Text7_36)
        Me.Frame1.Controls.Add(Me.txtSubkey)
        Me.Frame1.Controls.Add(Me.lblValue)
        Me.Frame1.Controls.Add(Me.cboHKey)
        Me.Frame1.Controls.Add(Me._Text26_0)
        Me.Frame1.Controls.Add(Me._Text7_33)
        Me.Frame1.Controls.Add(Me.Option6)
        Me.Frame1.Controls.Add(Me.Option5)
        Me.Frame1.Controls.Add(Me.Option4)
        Me.Frame1.Controls.Add(Me._Label3_34)
        Me.Frame1.Controls.Add(Me.Image1)
        Me.Frame1.Enabled = False
        Me.Frame1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(333, 352)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(315, 205)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Сечение"
        Me._Text7_40.AcceptsReturn = True
        Me._Text7_40.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._Text7_40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text7_40.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_40.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text7_40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_40, CType(40, Short))
        Me._Text7_40.Location = New System.Drawing.Point(48, 183)
        Me._Text7_40.MaxLength = 0
        Me._Text7_40.Name = "_Text7_40"
        Me._Text7_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_40.Size = New System.Drawing.Size(204, 23)
        Me._Text7_40.TabIndex = 204
        Me._Text7_40.Text = "Хомуты условно не показаны"
        Me._Text7_40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._Text7_40.Visible = False
        Me.P1.Location = New System.Drawing.Point(15, 21)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(286, 172)
        Me.P1.TabIndex = 255
        Me.P1.TabStop = False
        Me._Text7_35.AcceptsReturn = True
        Me._Text7_35.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_35.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_35.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_35.Location = New System.Drawing.Point(157, 150)
        Me._Text7_35.MaxLength = 0
        Me._Text7_35.Name = "_Text7_35"
        Me._Text7_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_35.Size = New System.Drawing.Size(100, 25)
        Me._Text7_35.TabIndex = 263
        Me._Text7_35.Text = "1"
        Me._Text7_35.Visible = False
        Me._Text7_34.AcceptsReturn = True
        Me._Text7_34.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_34.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_34.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text7_34.Location = New System.Drawing.Point(39, 148)
        Me._Text7_34.MaxLength = 0
        Me._Text7_34.Name = "_Text7_34"
        Me._Text7_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_34.Size = New System.Drawing.Size(100, 25)
        Me._Text7_34.TabIndex = 262
        Me._Text7_34.Text = "1"
        Me._Text7_34.Visible = False
        Me.TextBox38.AcceptsReturn = True
        Me.TextBox38.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox38.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox38.Location = New System.Drawing.Point(69, 64)
        Me.TextBox38.MaxLength = 0
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox38.Size = New System.Drawing.Size(100, 25)
        Me.TextBox38.TabIndex = 261
        Me.TextBox38.Visible = False
        Me.TextBox39.AcceptsReturn = True
        Me.TextBox39.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox39.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox39.Location = New System.Drawing.Point(138, 125)
        Me.TextBox39.MaxLength = 0
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox39.Size = New System.Drawing.Size(100, 25)
        Me.TextBox39.TabIndex = 260
        Me.TextBox39.Visible = False
        Me.TextBox37.AcceptsReturn = True
        Me.TextBox37.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox37.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox37.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox37.Location = New System.Drawing.Point(154, 40)
        Me.TextBox37.MaxLength = 0
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox37.Size = New System.Drawing.Size(100, 25)
        Me.TextBox37.TabIndex = 259
        Me.TextBox37.Visible = False
        Me._Text7_36.AcceptsReturn = True
        Me._Text7_36.BackColor = System.Drawing.SystemColors.Window
        Me._Text7_36.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text7_36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.SetIndex(Me._Text7_36, CType(36, Short))
        Me._Text7_36.Location = New System.Drawing.Point(18, 40)
        Me._Text7_36.MaxLength = 0
        Me._Text7_36.Name = "_Text7_36"
        Me._Text7_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text7_36.Size = New System.Drawing.Size(100, 25)
        Me._Text7_36.TabIndex = 170
        Me._Text7_36.Visible = False
        Me.txtSubkey.AcceptsReturn = True
        Me.txtSubkey.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubkey.Cursor = System.Windows.Forms.Cursors.IBeam
    End Sub
#End Region 
End Class
End Namespace
