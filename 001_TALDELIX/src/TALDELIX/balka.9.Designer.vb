Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		Me.ToolTip1.SetToolTip(Me._Option7_0, "Точность отображения значений эпюр")
		Me._Option7_0.UseVisualStyleBackColor = False
		Me.Text16.AcceptsReturn = True
		Me.Text16.BackColor = System.Drawing.SystemColors.Window
		Me.Text16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.Location = New System.Drawing.Point(264, 13)
		Me.Text16.MaxLength = 0
		Me.Text16.Name = "Text16"
		Me.Text16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text16.Size = New System.Drawing.Size(40, 23)
		Me.Text16.TabIndex = 159
		Me.Text16.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Text16, "Распределенная нагрузка (расчетная) - постоянная и длительная")
		Me.Text16.Visible = False
		Me.Text14.AcceptsReturn = True
		Me.Text14.BackColor = System.Drawing.SystemColors.Window
		Me.Text14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text14.Location = New System.Drawing.Point(264, 13)
		Me.Text14.MaxLength = 0
		Me.Text14.Name = "Text14"
		Me.Text14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text14.Size = New System.Drawing.Size(40, 23)
		Me.Text14.TabIndex = 158
		Me.Text14.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Text14, "Распределенная нагрузка (расчетная) - постоянная и длительная")
		Me.Text14.Visible = False
		Me.Text10.AcceptsReturn = True
		Me.Text10.BackColor = System.Drawing.SystemColors.Window
		Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text10.Location = New System.Drawing.Point(264, 13)
		Me.Text10.MaxLength = 0
		Me.Text10.Name = "Text10"
		Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text10.Size = New System.Drawing.Size(40, 23)
		Me.Text10.TabIndex = 146
		Me.Text10.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Text10, "Распределенная нагрузка (расчетная) - постоянная и длительная")
		Me.Text100.AcceptsReturn = True
		Me.Text100.BackColor = System.Drawing.SystemColors.Window
		Me.Text100.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text100.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text100.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text100.Location = New System.Drawing.Point(264, 42)
		Me.Text100.MaxLength = 0
		Me.Text100.Name = "Text100"
		Me.Text100.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text100.Size = New System.Drawing.Size(40, 23)
		Me.Text100.TabIndex = 184
		Me.Text100.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Text100, "Распределенная нагрузка (расчетная) - кратковременная")
		Me.Text140.AcceptsReturn = True
		Me.Text140.BackColor = System.Drawing.SystemColors.Window
		Me.Text140.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text140.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text140.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text140.Location = New System.Drawing.Point(264, 42)
		Me.Text140.MaxLength = 0
		Me.Text140.Name = "Text140"
		Me.Text140.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text140.Size = New System.Drawing.Size(40, 23)
		Me.Text140.TabIndex = 183
		Me.Text140.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Text140, "Распределенная нагрузка (расчетная) - кратковременная")
		Me.Text140.Visible = False
		Me.Text160.AcceptsReturn = True
		Me.Text160.BackColor = System.Drawing.SystemColors.Window
		Me.Text160.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text160.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text160.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text160.Location = New System.Drawing.Point(264, 42)
		Me.Text160.MaxLength = 0
		Me.Text160.Name = "Text160"
		Me.Text160.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text160.Size = New System.Drawing.Size(40, 23)
		Me.Text160.TabIndex = 182
		Me.Text160.TabStop = False
		Me.ToolTip1.SetToolTip(Me.Text160, "Распределенная нагрузка (расчетная) - кратковременная")
		Me.Text160.Visible = False
		Me._Label3_12.AutoSize = True
		Me._Label3_12.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_12, CType(12, Short))
		Me._Label3_12.Location = New System.Drawing.Point(363, 15)
		Me._Label3_12.Name = "_Label3_12"
		Me._Label3_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_12.Size = New System.Drawing.Size(70, 16)
		Me._Label3_12.TabIndex = 227
		Me._Label3_12.Text = "Т (тм/м) :"
		Me.ToolTip1.SetToolTip(Me._Label3_12, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" &
        "ы 0.9")
		Me._Check2_3.BackColor = System.Drawing.SystemColors.Control
		Me._Check2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(Me._Check2_3, CType(3, Short))
		Me._Check2_3.Location = New System.Drawing.Point(12, 129)
		Me._Check2_3.Name = "_Check2_3"
		Me._Check2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_3.Size = New System.Drawing.Size(160, 27)
		Me._Check2_3.TabIndex = 245
		Me._Check2_3.Text = "Жесткая заделка справа"
		Me.ToolTip1.SetToolTip(Me._Check2_3, "Добавить собственный вес")
		Me._Check2_3.UseVisualStyleBackColor = False
		Me._Check2_3.Visible = False
		Me._Check2_2.BackColor = System.Drawing.SystemColors.Control
		Me._Check2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(Me._Check2_2, CType(2, Short))
		Me._Check2_2.Location = New System.Drawing.Point(12, 108)
		Me._Check2_2.Name = "_Check2_2"
		Me._Check2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_2.Size = New System.Drawing.Size(160, 27)
		Me._Check2_2.TabIndex = 244
		Me._Check2_2.Text = "Жесткая заделка слева"
		Me.ToolTip1.SetToolTip(Me._Check2_2, "Добавить собственный вес")
		Me._Check2_2.UseVisualStyleBackColor = False
		Me._Check2_2.Visible = False
		Me._Check2_0.AutoSize = True
		Me._Check2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Check2_0.Checked = True
		Me._Check2_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._Check2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Check2_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Check2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.SetIndex(Me._Check2_0, CType(0, Short))
		Me._Check2_0.Location = New System.Drawing.Point(219, 138)
		Me._Check2_0.Name = "_Check2_0"
		Me._Check2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Check2_0.Size = New System.Drawing.Size(128, 19)
		Me._Check2_0.TabIndex = 160
		Me._Check2_0.Text = "Собственный вес"
		Me.ToolTip1.SetToolTip(Me._Check2_0, "Добавить собственный вес")
		Me._Check2_0.UseVisualStyleBackColor = False
		Me._Label3_29.AutoSize = True
		Me._Label3_29.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_29.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_29.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.SetIndex(Me._Label3_29, CType(29, Short))
		Me._Label3_29.Location = New System.Drawing.Point(325, 117)
		Me._Label3_29.Name = "_Label3_29"
		Me._Label3_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_29.Size = New System.Drawing.Size(154, 16)
		Me._Label3_29.TabIndex = 233
		Me._Label3_29.Text = "Количество пролетов:"
		Me._Label3_29.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._Label3_29, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" &
        "ы 0.9")
		Me._Text8_4.AcceptsReturn = True
		Me._Text8_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_4.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_4, CType(4, Short))
		Me._Text8_4.Location = New System.Drawing.Point(258, 12)
		Me._Text8_4.MaxLength = 0
		Me._Text8_4.Name = "_Text8_4"
		Me._Text8_4.ReadOnly = True
		Me._Text8_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_4.Size = New System.Drawing.Size(53, 20)
		Me._Text8_4.TabIndex = 213
		Me._Text8_4.TabStop = False
		Me._Text8_4.Text = "---"
		Me._Text8_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_4, "Коэффициент использования ж/б сечения на внецентренное сжатие (растяжение)")
		Me._Text8_2.AcceptsReturn = True
		Me._Text8_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_2.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_2, CType(2, Short))
		Me._Text8_2.Location = New System.Drawing.Point(195, 12)
		Me._Text8_2.MaxLength = 0
		Me._Text8_2.Name = "_Text8_2"
		Me._Text8_2.ReadOnly = True
		Me._Text8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_2.Size = New System.Drawing.Size(62, 20)
		Me._Text8_2.TabIndex = 112
		Me._Text8_2.TabStop = False
		Me._Text8_2.Text = "---"
		Me._Text8_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_2, "Коэффициент использования ж/б сечения по поперечному армированию на действие поп" &
        "еречной силы " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "с учетом проверки прочности сечения по бетонной полосе между наклон" &
        "ными сечениями ")
		Me._Text8_3.AcceptsReturn = True
		Me._Text8_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_3.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_3, CType(3, Short))
		Me._Text8_3.Location = New System.Drawing.Point(132, 12)
		Me._Text8_3.MaxLength = 0
		Me._Text8_3.Name = "_Text8_3"
		Me._Text8_3.ReadOnly = True
		Me._Text8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_3.Size = New System.Drawing.Size(62, 20)
		Me._Text8_3.TabIndex = 111
		Me._Text8_3.TabStop = False
		Me._Text8_3.Text = "---"
		Me._Text8_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_3, "Коэффициент использования бетонного сечения без поперечной арматуры на действие п" &
        "оперечной силы")
		Me._Text8_0.AcceptsReturn = True
		Me._Text8_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_0.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_0.Font = New System.Drawing.Font("Times New Roman", 6.75!)
		Me._Text8_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_0, CType(0, Short))
		Me._Text8_0.Location = New System.Drawing.Point(69, 12)
		Me._Text8_0.MaxLength = 0
		Me._Text8_0.Name = "_Text8_0"
		Me._Text8_0.ReadOnly = True
		Me._Text8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_0.Size = New System.Drawing.Size(62, 20)
		Me._Text8_0.TabIndex = 110
		Me._Text8_0.TabStop = False
		Me._Text8_0.Text = "---"
		Me._Text8_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_0, "Коэффициент использования ж/б сечения по продольному армированию на действие моме" &
        "нта")
		Me._Text8_1.AcceptsReturn = True
		Me._Text8_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_1.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_1.Font = New System.Drawing.Font("Times New Roman", 6.75!)
		Me._Text8_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_1, CType(1, Short))
		Me._Text8_1.Location = New System.Drawing.Point(6, 12)
		Me._Text8_1.MaxLength = 0
		Me._Text8_1.Name = "_Text8_1"
		Me._Text8_1.ReadOnly = True
		Me._Text8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_1.Size = New System.Drawing.Size(62, 20)
		Me._Text8_1.TabIndex = 109
		Me._Text8_1.TabStop = False
		Me._Text8_1.Text = "---"
		Me._Text8_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Text8_1, "Коэффициент использования бетонного сечения без продольного армирования на действ" &
        "ие момента")
		Me._Command9_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Command9_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command9_13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command9_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.SetIndex(Me._Command9_13, CType(13, Short))
		Me._Command9_13.Location = New System.Drawing.Point(297, 182)
		Me._Command9_13.Name = "_Command9_13"
		Me._Command9_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command9_13.Size = New System.Drawing.Size(20, 21)
		Me._Command9_13.TabIndex = 1
		Me._Command9_13.Text = "L"
		Me.ToolTip1.SetToolTip(Me._Command9_13, "Задать значения пролетов")
		Me._Command9_13.UseVisualStyleBackColor = False
		Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(144, 90)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(68, 22)
		Me.Command4.TabIndex = 219
		Me.Command4.Text = "Балка"
		Me.ToolTip1.SetToolTip(Me.Command4, "Тип элемента")
		Me.Command4.UseVisualStyleBackColor = False
		Me._Text1_30.AcceptsReturn = True
		Me._Text1_30.BackColor = System.Drawing.SystemColors.Control
		Me._Text1_30.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_30.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_30.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_30, CType(30, Short))
		Me._Text1_30.Location = New System.Drawing.Point(273, 45)
		Me._Text1_30.MaxLength = 7
		Me._Text1_30.Name = "_Text1_30"
		Me._Text1_30.ReadOnly = True
		Me._Text1_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_30.Size = New System.Drawing.Size(29, 20)
		Me._Text1_30.TabIndex = 198
		Me._Text1_30.Text = "-"
		Me.ToolTip1.SetToolTip(Me._Text1_30, "Защитный слой для нижней арматуры, см")
		Me._Text1_35.AcceptsReturn = True
		Me._Text1_35.BackColor = System.Drawing.SystemColors.Control
		Me._Text1_35.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_35.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_35.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_35, CType(35, Short))
		Me._Text1_35.Location = New System.Drawing.Point(273, 27)
		Me._Text1_35.MaxLength = 7
		Me._Text1_35.Name = "_Text1_35"
		Me._Text1_35.ReadOnly = True
		Me._Text1_35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_35.Size = New System.Drawing.Size(29, 20)
		Me._Text1_35.TabIndex = 196
		Me._Text1_35.Text = "-"
		Me.ToolTip1.SetToolTip(Me._Text1_35, "Защитный слой для верхней арматуры, см")
		Me.Combo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo5.ForeColor = System.Drawing.Color.Black
		Me.Combo5.Items.AddRange(New Object() {"2447 (A240)", "3060 (A300)", "3976 (A400)", "5098 (A500)", "5098 (B500)", "2447 (A-I)", "3000 (A-II)", "4078" &
                    " (A-III6-8)", "4078 (A-III10-40)", "4000 (Aт-IIIC)", "6118 (A600)", "6118 (A600" &
                    ")", "8157 (A800)", "8157 (A800", "10197 (A1000)", "10197 (A1000)", "12000 (A-VII)", "12000 (A-VII)", "8157 (АСК)", "8157 (АБК)", "14276 (АУК" &
                    ")", "14276 (ААК)", "10197 (АКК)", "5098 (Вр500)"})
		Me.Combo5.Location = New System.Drawing.Point(81, 183)
		Me.Combo5.Name = "Combo5"
		Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo5.Size = New System.Drawing.Size(103, 22)
		Me.Combo5.TabIndex = 181
		Me.Combo5.Text = "4000 (A-III10-40)"
		Me.ToolTip1.SetToolTip(Me.Combo5, " сопротивление арматуры растяжению по 2-ой группе ПС")
		Me.Text22.AcceptsReturn = True
		Me.Text22.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Text22.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text22.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text22.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text22.Location = New System.Drawing.Point(87, 42)
		Me.Text22.MaxLength = 7
		Me.Text22.Name = "Text22"
		Me.Text22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text22.Size = New System.Drawing.Size(46, 22)
		Me.Text22.TabIndex = 176
		Me.Text22.Text = "112"
		Me.ToolTip1.SetToolTip(Me.Text22, " призменная прочность бетона по 2-ой группе ПС")
		Me.Text21.AcceptsReturn = True
		Me.Text21.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Text21.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text21.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text21.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text21.Location = New System.Drawing.Point(87, 60)
		Me.Text21.MaxLength = 7
		Me.Text21.Name = "Text21"
		Me.Text21.ReadOnly = True
		Me.Text21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text21.Size = New System.Drawing.Size(46, 22)
		Me.Text21.TabIndex = 174
		Me.Text21.Text = "11.2"
		Me.ToolTip1.SetToolTip(Me.Text21, " сопротивление бетона растяжению по 2-ой группе ПС")
		Me.Text20.AcceptsReturn = True
		Me.Text20.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.Text20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text20.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text20.Location = New System.Drawing.Point(87, 24)
		Me.Text20.MaxLength = 7
		Me.Text20.Name = "Text20"
		Me.Text20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text20.Size = New System.Drawing.Size(46, 22)
		Me.Text20.TabIndex = 172
		Me.Text20.Text = "245000"
		Me.ToolTip1.SetToolTip(Me.Text20, "Начальный модуль упругости бетона")
		Me._Text1_20.AcceptsReturn = True
		Me._Text1_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text1_20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_20.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_20, CType(20, Short))
		Me._Text1_20.Location = New System.Drawing.Point(219, 45)
		Me._Text1_20.MaxLength = 7
		Me._Text1_20.Name = "_Text1_20"
		Me._Text1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_20.Size = New System.Drawing.Size(26, 22)
		Me._Text1_20.TabIndex = 118
		Me._Text1_20.Text = "5"
		Me.ToolTip1.SetToolTip(Me._Text1_20, "Расстояние от грани сечения до равнодействующей усилия в нижней арматуре")
		Me._Text1_25.AcceptsReturn = True
		Me._Text1_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text1_25.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_25.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_25.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_25, CType(25, Short))
		Me._Text1_25.Location = New System.Drawing.Point(219, 27)
		Me._Text1_25.MaxLength = 7
		Me._Text1_25.Name = "_Text1_25"
		Me._Text1_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_25.Size = New System.Drawing.Size(26, 22)
		Me._Text1_25.TabIndex = 116
		Me._Text1_25.Text = "5"
		Me.ToolTip1.SetToolTip(Me._Text1_25, "Расстояние от грани сечения до равнодействующей усилия в верхней арматуре")
		Me.Combo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo4.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo4.Items.AddRange(New Object() {"1734 (A240)", "2190 (A300)", "2854 (A400)", "3059 (A500)", "3059 (B500)", "1734 (A-I)", "2300 (A-II)", "2854" &
                    " (A-III6-8)", "2854 (A-III6-8)", "2854 (A-III10-40)", "2854 (A-III10-40)", "2600 (" &
                    "Aт-IIIC)", "3000 (Aт-IIIC)", "3059 (A600)", "3059 (A800)", "3059 (A1000)", "3059 (A-VII)"})
		Me.Combo4.Location = New System.Drawing.Point(81, 120)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo4.Size = New System.Drawing.Size(103, 22)
		Me.Combo4.TabIndex = 114
		Me.Combo4.Text = "1800 (A-I)"
		Me.ToolTip1.SetToolTip(Me.Combo4, " сопротивление арматуры растяжению (хомуты)")
		Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo3.ForeColor = System.Drawing.Color.Black
		Me.Combo3.Items.AddRange(New Object() {"2140 (A240)", "2750 (A300)", "3465 (A400)", "4078 (A500)", "3874 (B500)", "2140 (A-I)", "2850 (A-II)", "3567" &
                    " (A-III6-8)", "3567 (A-III10-40)", "3750 (Aт-IIIC)", "4078 (A600)", "4792 (A600" &
                    ")", "4078 (A800)", "5098 (A800)", "4078 (A1000)", "5098 (A1000)", "4100 (A-VII)", "5100 (A-VII)", "0 (АСК)", "0 (АБК)", "0 (АУК)", _
                    "0 (ААК)", "0 (АКК)", "3670 (Вр500)"})
		Me.Combo3.Location = New System.Drawing.Point(81, 141)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(103, 22)
		Me.Combo3.TabIndex = 97
		Me.Combo3.Text = "3750 (A-III10-40)"
		Me.ToolTip1.SetToolTip(Me.Combo3, " сопротивление арматуры сжатию")
		Me._Text1_18.AcceptsReturn = True
		Me._Text1_18.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_18.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_18, CType(18, Short))
		Me._Text1_18.Location = New System.Drawing.Point(39, 228)
		Me._Text1_18.MaxLength = 7
		Me._Text1_18.Name = "_Text1_18"
		Me._Text1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_18.Size = New System.Drawing.Size(65, 22)
		Me._Text1_18.TabIndex = 76
		Me._Text1_18.Text = "235000"
		Me.ToolTip1.SetToolTip(Me._Text1_18, "модуль упругости бетона")
		Me._Text1_18.Visible = False
		Me._Text1_19.AcceptsReturn = True
		Me._Text1_19.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_19.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_19, CType(19, Short))
		Me._Text1_19.Location = New System.Drawing.Point(69, 231)
		Me._Text1_19.MaxLength = 7
		Me._Text1_19.Name = "_Text1_19"
		Me._Text1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_19.Size = New System.Drawing.Size(65, 22)
		Me._Text1_19.TabIndex = 75
		Me._Text1_19.Text = "0"
		Me.ToolTip1.SetToolTip(Me._Text1_19, "дополнительная продольная арматура (учитывается при определении прогиба)")
		Me._Text1_19.Visible = False
		Me.Combo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo2.ForeColor = System.Drawing.Color.Black
		Me.Combo2.Items.AddRange(New Object() {"2140 (A240)", "2750 (A300)", "3465 (A400)", "4435 (A500)", "3874 (B500)", "2140 (A-I)", "2850 (A-II)", "3567" &
                    " (A-III6-8)", "3567 (A-III10-40)", "3750 (Aт-IIIC)", "5302 (A600)", "5302 (A600" &
                    ")", "7087 (A800)", "7087 (A800)", "8871 (A1000)", "8871 (A1000)", "10000 (A-VII)", "10000 (A-VII)", "2447 (АСК)", "3262 (АБК)", _
                    "8565 (АУК)", "5710 (ААК)", "4078 (АКК)", "4231 (Вр500)"})
		Me.Combo2.Location = New System.Drawing.Point(82, 162)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(103, 22)
		Me.Combo2.TabIndex = 70
		Me.Combo2.Text = "3750 (A-III10-40)"
		Me.ToolTip1.SetToolTip(Me.Combo2, " сопротивление арматуры растяжению")
		Me._Text1_0.AcceptsReturn = True
		Me._Text1_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_0.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
		Me._Text1_0.Location = New System.Drawing.Point(230, 139)
		Me._Text1_0.MaxLength = 7
		Me._Text1_0.Name = "_Text1_0"
		Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_0.Size = New System.Drawing.Size(61, 22)
		Me._Text1_0.TabIndex = 69
		Me._Text1_0.Text = "0.3"
		Me.ToolTip1.SetToolTip(Me._Text1_0, " высота сечения (МАХ допустимая - при подборе сечения)")
		Me._Text1_1.AcceptsReturn = True
		Me._Text1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_1.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_1, CType(1, Short))
		Me._Text1_1.Location = New System.Drawing.Point(230, 160)
		Me._Text1_1.MaxLength = 7
		Me._Text1_1.Name = "_Text1_1"
		Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_1.Size = New System.Drawing.Size(44, 22)
		Me._Text1_1.TabIndex = 68
		Me._Text1_1.Text = "0.3"
		Me.ToolTip1.SetToolTip(Me._Text1_1, "ширина сечения (МАХ допустимая - при подборе сечения)")
		Me._Text1_2.AcceptsReturn = True
		Me._Text1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Text1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_2.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_2, CType(2, Short))
		Me._Text1_2.Location = New System.Drawing.Point(230, 183)
		Me._Text1_2.MaxLength = 7
		Me._Text1_2.Name = "_Text1_2"
		Me._Text1_2.ReadOnly = True
		Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_2.Size = New System.Drawing.Size(44, 22)
		Me._Text1_2.TabIndex = 67
		Me._Text1_2.Text = "2"
		Me.ToolTip1.SetToolTip(Me._Text1_2, "смотри схему")
		Me._Text1_5.AcceptsReturn = True
		Me._Text1_5.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_5.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
		Me._Text1_5.Location = New System.Drawing.Point(87, 78)
		Me._Text1_5.MaxLength = 7
		Me._Text1_5.Name = "_Text1_5"
		Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_5.Size = New System.Drawing.Size(46, 22)
		Me._Text1_5.TabIndex = 64
		Me._Text1_5.Text = "78.5"
		Me.ToolTip1.SetToolTip(Me._Text1_5, " призменная прочность бетона по 1ой группе ПС")
		Me._Text1_6.AcceptsReturn = True
		Me._Text1_6.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me._Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_6.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_6, CType(6, Short))
		Me._Text1_6.Location = New System.Drawing.Point(87, 96)
		Me._Text1_6.MaxLength = 7
		Me._Text1_6.Name = "_Text1_6"
		Me._Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_6.Size = New System.Drawing.Size(46, 22)
		Me._Text1_6.TabIndex = 63
		Me._Text1_6.Text = "6.83"
		Me.ToolTip1.SetToolTip(Me._Text1_6, " сопротивление бетона растяжению по 1ой группе ПС")
		Me._Label3_9.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Label3_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.SetIndex(Me._Label3_9, CType(9, Short))
		Me._Label3_9.Location = New System.Drawing.Point(139, 71)
		Me._Label3_9.Name = "_Label3_9"
		Me._Label3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_9.Size = New System.Drawing.Size(79, 46)
		Me._Label3_9.TabIndex = 220
		Me._Label3_9.Text = "Элемент:"
		Me._Label3_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._Label3_9, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" &
        "ы 0.9")
		Me._Label3_27.AutoSize = True
		Me._Label3_27.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_27.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_27.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_27, CType(27, Short))
		Me._Label3_27.Location = New System.Drawing.Point(9, 42)
		Me._Label3_27.Name = "_Label3_27"
		Me._Label3_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_27.Size = New System.Drawing.Size(98, 16)
		Me._Label3_27.TabIndex = 179
		Me._Label3_27.Text = "Rb,ser(кг/см2):"
		Me.ToolTip1.SetToolTip(Me._Label3_27, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" &
        "ы 0.9")
		Me._Label3_26.AutoSize = True
		Me._Label3_26.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_26.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_26, CType(26, Short))
		Me._Label3_26.Location = New System.Drawing.Point(6, 60)
		Me._Label3_26.Name = "_Label3_26"
		Me._Label3_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_26.Size = New System.Drawing.Size(102, 16)
		Me._Label3_26.TabIndex = 175
		Me._Label3_26.Text = "Rbt,ser(кг/см2):"
		Me.ToolTip1.SetToolTip(Me._Label3_26, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" &
        "ы 0.9")
		Me._Label3_25.AutoSize = True
		Me._Label3_25.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_25.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_25, CType(25, Short))
		Me._Label3_25.Location = New System.Drawing.Point(27, 24)
		Me._Label3_25.Name = "_Label3_25"
		Me._Label3_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_25.Size = New System.Drawing.Size(76, 16)
		Me._Label3_25.TabIndex = 173
		Me._Label3_25.Text = "Eb(кг/см2):"
		Me.ToolTip1.SetToolTip(Me._Label3_25, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" &
        "ы 0.9")
		Me._Label3_6.AutoSize = True
		Me._Label3_6.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_6, CType(6, Short))
		Me._Label3_6.Location = New System.Drawing.Point(21, 96)
		Me._Label3_6.Name = "_Label3_6"
		Me._Label3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_6.Size = New System.Drawing.Size(81, 16)
		Me._Label3_6.TabIndex = 66
		Me._Label3_6.Text = "Rbt(кг/см2):"
		Me.ToolTip1.SetToolTip(Me._Label3_6, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" &
        "ы 0.9")
		Me._Label3_5.AutoSize = True
		Me._Label3_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_5, CType(5, Short))
		Me._Label3_5.Location = New System.Drawing.Point(24, 78)
		Me._Label3_5.Name = "_Label3_5"
		Me._Label3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_5.Size = New System.Drawing.Size(77, 16)
		Me._Label3_5.TabIndex = 65
		Me._Label3_5.Text = "Rb(кг/см2):"
		Me.ToolTip1.SetToolTip(Me._Label3_5, " призменная прочность бетона по 1ой группе ПС при коэффициенте условий работ" &
        "ы 0.9")
		Me.Option6.BackColor = System.Drawing.SystemColors.Control
		Me.Option6.Checked = True
		Me.Option6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option6.Location = New System.Drawing.Point(228, 152)
		Me.Option6.Name = "Option6"
		Me.Option6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option6.Size = New System.Drawing.Size(64, 12)
		Me.Option6.TabIndex = 120
		Me.Option6.TabStop = True
		Me.Option6.Text = "Совместно"
		Me.ToolTip1.SetToolTip(Me.Option6, "Полный расчет элемента")
		Me.Option6.UseVisualStyleBackColor = False
		Me.Option6.Visible = False
		Me.Option5.BackColor = System.Drawing.SystemColors.Control
		Me.Option5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option5.Location = New System.Drawing.Point(126, 183)
		Me.Option5.Name = "Option5"
		Me.Option5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option5.Size = New System.Drawing.Size(109, 12)
		Me.Option5.TabIndex = 101
		Me.Option5.TabStop = True
		Me.Option5.Text = "Пролетный момент"
		Me.ToolTip1.SetToolTip(Me.Option5, "Расчет на пролетный момент")
		Me.Option5.UseVisualStyleBackColor = False
		Me.Option5.Visible = False
		Me.Option4.BackColor = System.Drawing.SystemColors.Control
		Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option4.Location = New System.Drawing.Point(15, 183)
		Me.Option4.Name = "Option4"
		Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option4.Size = New System.Drawing.Size(103, 12)
		Me.Option4.TabIndex = 100
		Me.Option4.TabStop = True
		Me.Option4.Text = "Опорный момент"
		Me.ToolTip1.SetToolTip(Me.Option4, "Расчет на опорный момент")
		Me.Option4.UseVisualStyleBackColor = False
		Me.Option4.Visible = False
		Me._Text1_27.AcceptsReturn = True
		Me._Text1_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_27.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_27.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_27.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_27, CType(27, Short))
		Me._Text1_27.Location = New System.Drawing.Point(309, 216)
		Me._Text1_27.MaxLength = 13
		Me._Text1_27.Name = "_Text1_27"
		Me._Text1_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_27.Size = New System.Drawing.Size(52, 22)
		Me._Text1_27.TabIndex = 107
		Me._Text1_27.Text = "0"
		Me.ToolTip1.SetToolTip(Me._Text1_27, "Значение распределенной нагрузки")
		Me._Text1_27.Visible = False
		Me._Op6_1.BackColor = System.Drawing.SystemColors.Control
		Me._Op6_1.Checked = True
		Me._Op6_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Op6_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Op6_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Op6.SetIndex(Me._Op6_1, CType(1, Short))
		Me._Op6_1.Location = New System.Drawing.Point(308, 238)
		Me._Op6_1.Name = "_Op6_1"
		Me._Op6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Op6_1.Size = New System.Drawing.Size(57, 19)
		Me._Op6_1.TabIndex = 105
		Me._Op6_1.TabStop = True
		Me._Op6_1.Text = "Распр q"
		Me.ToolTip1.SetToolTip(Me._Op6_1, "Выберите при действии на элемент распределенной нагрузки")
		Me._Op6_1.UseVisualStyleBackColor = False
		Me._Op6_1.Visible = False
		Me._Op6_0.BackColor = System.Drawing.SystemColors.Control
		Me._Op6_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Op6_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Op6_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Op6.SetIndex(Me._Op6_0, CType(0, Short))
		Me._Op6_0.Location = New System.Drawing.Point(254, 236)
		Me._Op6_0.Name = "_Op6_0"
		Me._Op6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Op6_0.Size = New System.Drawing.Size(54, 19)
		Me._Op6_0.TabIndex = 104
		Me._Op6_0.TabStop = True
		Me._Op6_0.Text = "Cила P"
		Me._Op6_0.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		Me.ToolTip1.SetToolTip(Me._Op6_0, "Выберите при действии на элемент сосредоточенных сил")
		Me._Op6_0.UseVisualStyleBackColor = False
		Me._Op6_0.Visible = False
		Me._Text1_26.AcceptsReturn = True
		Me._Text1_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_26.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_26.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_26.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_26, CType(26, Short))
		Me._Text1_26.Location = New System.Drawing.Point(178, 215)
		Me._Text1_26.MaxLength = 10
		Me._Text1_26.Name = "_Text1_26"
		Me._Text1_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_26.Size = New System.Drawing.Size(48, 22)
		Me._Text1_26.TabIndex = 103
		Me._Text1_26.Text = "1000"
		Me.ToolTip1.SetToolTip(Me._Text1_26, "задайте МАХ поперечную силу на расстоянии не менее h0 от опоры")
		Me._Text1_26.Visible = False
		Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(9, 237)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(50, 16)
		Me.Command1.TabIndex = 60
		Me.Command1.Text = "Сила N"
		Me.ToolTip1.SetToolTip(Me.Command1, "Задать продольное усилие")
		Me.Command1.UseVisualStyleBackColor = False
		Me.Command1.Visible = False
		Me._Text1_17.AcceptsReturn = True
		Me._Text1_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_17.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_17, CType(17, Short))
		Me._Text1_17.Location = New System.Drawing.Point(120, 237)
		Me._Text1_17.MaxLength = 10
		Me._Text1_17.Name = "_Text1_17"
		Me._Text1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_17.Size = New System.Drawing.Size(46, 22)
		Me._Text1_17.TabIndex = 18
		Me._Text1_17.Text = "1000"
		Me.ToolTip1.SetToolTip(Me._Text1_17, "Расчетный момент")
		Me._Text1_17.Visible = False
		Me._Text1_16.AcceptsReturn = True
		Me._Text1_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_16.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_16.ForeColor = System.Drawing.Color.Black
		Me.Text1.SetIndex(Me._Text1_16, CType(16, Short))
		Me._Text1_16.Location = New System.Drawing.Point(69, 216)
		Me._Text1_16.MaxLength = 10
		Me._Text1_16.Name = "_Text1_16"
		Me._Text1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_16.Size = New System.Drawing.Size(51, 22)
		Me._Text1_16.TabIndex = 17
		Me._Text1_16.Text = "1000"
		Me.ToolTip1.SetToolTip(Me._Text1_16, "задайте поперечную силу на опоре")
		Me._Text1_16.Visible = False
		Me._Text1_28.AcceptsReturn = True
		Me._Text1_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text1_28.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_28.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_28.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_28, CType(28, Short))
		Me._Text1_28.Location = New System.Drawing.Point(216, 237)
		Me._Text1_28.MaxLength = 10
		Me._Text1_28.Name = "_Text1_28"
		Me._Text1_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_28.Size = New System.Drawing.Size(34, 22)
		Me._Text1_28.TabIndex = 192
		Me._Text1_28.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text1_28, "Коэффициент длительной части по моменту")
		Me._Text1_28.Visible = False
		Me._Text1_8.AcceptsReturn = True
		Me._Text1_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text1_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_8.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_8, CType(8, Short))
		Me._Text1_8.Location = New System.Drawing.Point(87, 195)
		Me._Text1_8.MaxLength = 10
		Me._Text1_8.Name = "_Text1_8"
		Me._Text1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_8.Size = New System.Drawing.Size(43, 22)
		Me._Text1_8.TabIndex = 208
		Me.ToolTip1.SetToolTip(Me._Text1_8, "Задайте продольное усилие (>0 сжатие)")
		Me._Text1_8.Visible = False
		Me._Text1_10.AcceptsReturn = True
		Me._Text1_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text1_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_10.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_10, CType(10, Short))
		Me._Text1_10.Location = New System.Drawing.Point(180, 195)
		Me._Text1_10.MaxLength = 10
		Me._Text1_10.Name = "_Text1_10"
		Me._Text1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_10.Size = New System.Drawing.Size(34, 22)
		Me._Text1_10.TabIndex = 211
		Me.ToolTip1.SetToolTip(Me._Text1_10, "Коэффициент длительной части по силе N")
		Me._Text1_10.Visible = False
		Me._Text1_9.AcceptsReturn = True
		Me._Text1_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Text1_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_9.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_9, CType(9, Short))
		Me._Text1_9.Location = New System.Drawing.Point(327, 195)
		Me._Text1_9.MaxLength = 10
		Me._Text1_9.Name = "_Text1_9"
		Me._Text1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_9.Size = New System.Drawing.Size(34, 22)
		Me._Text1_9.TabIndex = 209
		Me._Text1_9.Text = "1"
		Me.ToolTip1.SetToolTip(Me._Text1_9, "Для внецентренносжатых элементов")
		Me._Text1_9.Visible = False
		Me._Option3_3.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_3.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option3_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.SetIndex(Me._Option3_3, CType(3, Short))
		Me._Option3_3.Location = New System.Drawing.Point(3, 72)
		Me._Option3_3.Name = "_Option3_3"
		Me._Option3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_3.Size = New System.Drawing.Size(13, 14)
		Me._Option3_3.TabIndex = 82
		Me._Option3_3.TabStop = True
		Me.ToolTip1.SetToolTip(Me._Option3_3, "В режиме подбора диаметр 9мм игнорируется")
		Me._Option3_3.UseVisualStyleBackColor = False
		Me._Option3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option3_1.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.SetIndex(Me._Option3_1, CType(1, Short))
		Me._Option3_1.Location = New System.Drawing.Point(3, 48)
		Me._Option3_1.Name = "_Option3_1"
		Me._Option3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option3_1.Size = New System.Drawing.Size(13, 14)
		Me._Option3_1.TabIndex = 80
		Me._Option3_1.TabStop = True
		Me.ToolTip1.SetToolTip(Me._Option3_1, "В режиме подбора диаметр 7мм игнорируется")
		Me._Option3_1.UseVisualStyleBackColor = False
		Me._Text1_21.AcceptsReturn = True
		Me._Text1_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text1_21.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_21.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_21.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_21, CType(21, Short))
		Me._Text1_21.Location = New System.Drawing.Point(159, 108)
		Me._Text1_21.MaxLength = 7
		Me._Text1_21.Name = "_Text1_21"
		Me._Text1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_21.Size = New System.Drawing.Size(41, 22)
		Me._Text1_21.TabIndex = 59
		Me._Text1_21.Text = "0"
		Me.ToolTip1.SetToolTip(Me._Text1_21, "Количество стержней в сечении (поперечное армирование)")
		Me._Text1_21.Visible = False
		Me.Option2.BackColor = System.Drawing.SystemColors.Control
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(132, 87)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(41, 12)
		Me.Option2.TabIndex = 58
		Me.Option2.TabStop = True
		Me.Option2.Text = "AIII"
		Me.ToolTip1.SetToolTip(Me.Option2, "Хомуты")
		Me.Option2.UseVisualStyleBackColor = False
		Me.Option2.Visible = False
		Me.Option1.BackColor = System.Drawing.SystemColors.Control
		Me.Option1.Checked = True
		Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.Location = New System.Drawing.Point(135, 66)
		Me.Option1.Name = "Option1"
		Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option1.Size = New System.Drawing.Size(42, 12)
		Me.Option1.TabIndex = 57
		Me.Option1.TabStop = True
		Me.Option1.Text = "AI"
		Me.ToolTip1.SetToolTip(Me.Option1, "Хомуты")
		Me.Option1.UseVisualStyleBackColor = False
		Me.Option1.Visible = False
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(93, 141)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(41, 17)
		Me.Check1.TabIndex = 23
		Me.Check1.Text = "4-ех"
		Me.ToolTip1.SetToolTip(Me.Check1, "Четырехсрезные хомуты")
		Me.Check1.UseVisualStyleBackColor = False
		Me.Check1.Visible = False
		Me._Text1_14.AcceptsReturn = True
		Me._Text1_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text1_14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_14.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_14, CType(14, Short))
		Me._Text1_14.Location = New System.Drawing.Point(159, 195)
		Me._Text1_14.MaxLength = 7
		Me._Text1_14.Name = "_Text1_14"
		Me._Text1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_14.Size = New System.Drawing.Size(41, 22)
		Me._Text1_14.TabIndex = 14
		Me._Text1_14.Text = "0"
		Me.ToolTip1.SetToolTip(Me._Text1_14, "площадь одного стержня (поперечное армирование)")
		Me._Text1_14.Visible = False
		Me._Text1_13.AcceptsReturn = True
		Me._Text1_13.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_13.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_13, CType(13, Short))
		Me._Text1_13.Location = New System.Drawing.Point(132, 177)
		Me._Text1_13.MaxLength = 7
		Me._Text1_13.Name = "_Text1_13"
	End Sub
#End Region 
End Class
End Namespace
