Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(3, 235)
        Me.Command5.Name = "Command5"
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.Size = New System.Drawing.Size(85, 19)
        Me.Command5.TabIndex = 96
        Me.Command5.Text = "Верхняя"
        Me.Command5.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(87, 235)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(85, 19)
        Me.Command3.TabIndex = 95
        Me.Command3.Text = "Нижняя"
        Me.Command3.UseVisualStyleBackColor = False
        '
        '_Option3_15
        '
        Me._Option3_15.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_15.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_15, CType(15, Short))
        Me._Option3_15.Location = New System.Drawing.Point(3, 216)
        Me._Option3_15.Name = "_Option3_15"
        Me._Option3_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_15.Size = New System.Drawing.Size(13, 14)
        Me._Option3_15.TabIndex = 94
        Me._Option3_15.TabStop = True
        Me._Option3_15.UseVisualStyleBackColor = False
        '
        '_Option3_14
        '
        Me._Option3_14.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_14.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_14, CType(14, Short))
        Me._Option3_14.Location = New System.Drawing.Point(3, 204)
        Me._Option3_14.Name = "_Option3_14"
        Me._Option3_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_14.Size = New System.Drawing.Size(13, 14)
        Me._Option3_14.TabIndex = 93
        Me._Option3_14.TabStop = True
        Me._Option3_14.UseVisualStyleBackColor = False
        '
        '_Option3_13
        '
        Me._Option3_13.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_13.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_13, CType(13, Short))
        Me._Option3_13.Location = New System.Drawing.Point(3, 192)
        Me._Option3_13.Name = "_Option3_13"
        Me._Option3_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_13.Size = New System.Drawing.Size(13, 14)
        Me._Option3_13.TabIndex = 92
        Me._Option3_13.TabStop = True
        Me._Option3_13.UseVisualStyleBackColor = False
        '
        '_Option3_12
        '
        Me._Option3_12.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_12.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_12, CType(12, Short))
        Me._Option3_12.Location = New System.Drawing.Point(3, 180)
        Me._Option3_12.Name = "_Option3_12"
        Me._Option3_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_12.Size = New System.Drawing.Size(13, 14)
        Me._Option3_12.TabIndex = 91
        Me._Option3_12.TabStop = True
        Me._Option3_12.UseVisualStyleBackColor = False
        '
        '_Option3_11
        '
        Me._Option3_11.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_11.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_11, CType(11, Short))
        Me._Option3_11.Location = New System.Drawing.Point(3, 168)
        Me._Option3_11.Name = "_Option3_11"
        Me._Option3_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_11.Size = New System.Drawing.Size(13, 14)
        Me._Option3_11.TabIndex = 90
        Me._Option3_11.TabStop = True
        Me._Option3_11.UseVisualStyleBackColor = False
        '
        '_Option3_10
        '
        Me._Option3_10.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_10.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_10, CType(10, Short))
        Me._Option3_10.Location = New System.Drawing.Point(3, 156)
        Me._Option3_10.Name = "_Option3_10"
        Me._Option3_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_10.Size = New System.Drawing.Size(13, 14)
        Me._Option3_10.TabIndex = 89
        Me._Option3_10.TabStop = True
        Me._Option3_10.UseVisualStyleBackColor = False
        '
        '_Option3_9
        '
        Me._Option3_9.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_9.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_9, CType(9, Short))
        Me._Option3_9.Location = New System.Drawing.Point(3, 144)
        Me._Option3_9.Name = "_Option3_9"
        Me._Option3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_9.Size = New System.Drawing.Size(13, 14)
        Me._Option3_9.TabIndex = 88
        Me._Option3_9.TabStop = True
        Me._Option3_9.UseVisualStyleBackColor = False
        '
        '_Option3_8
        '
        Me._Option3_8.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_8.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_8, CType(8, Short))
        Me._Option3_8.Location = New System.Drawing.Point(3, 132)
        Me._Option3_8.Name = "_Option3_8"
        Me._Option3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_8.Size = New System.Drawing.Size(13, 14)
        Me._Option3_8.TabIndex = 87
        Me._Option3_8.TabStop = True
        Me._Option3_8.UseVisualStyleBackColor = False
        '
        '_Option3_7
        '
        Me._Option3_7.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_7.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_7, CType(7, Short))
        Me._Option3_7.Location = New System.Drawing.Point(3, 120)
        Me._Option3_7.Name = "_Option3_7"
        Me._Option3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_7.Size = New System.Drawing.Size(13, 14)
        Me._Option3_7.TabIndex = 86
        Me._Option3_7.TabStop = True
        Me._Option3_7.UseVisualStyleBackColor = False
        '
        '_Option3_6
        '
        Me._Option3_6.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_6.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_6, CType(6, Short))
        Me._Option3_6.Location = New System.Drawing.Point(3, 108)
        Me._Option3_6.Name = "_Option3_6"
        Me._Option3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_6.Size = New System.Drawing.Size(13, 14)
        Me._Option3_6.TabIndex = 85
        Me._Option3_6.TabStop = True
        Me._Option3_6.UseVisualStyleBackColor = False
        '
        '_Option3_5
        '
        Me._Option3_5.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_5.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_5, CType(5, Short))
        Me._Option3_5.Location = New System.Drawing.Point(3, 96)
        Me._Option3_5.Name = "_Option3_5"
        Me._Option3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_5.Size = New System.Drawing.Size(13, 14)
        Me._Option3_5.TabIndex = 84
        Me._Option3_5.TabStop = True
        Me._Option3_5.UseVisualStyleBackColor = False
        '
        '_Option3_4
        '
        Me._Option3_4.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_4.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_4, CType(4, Short))
        Me._Option3_4.Location = New System.Drawing.Point(3, 84)
        Me._Option3_4.Name = "_Option3_4"
        Me._Option3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_4.Size = New System.Drawing.Size(13, 14)
        Me._Option3_4.TabIndex = 83
        Me._Option3_4.TabStop = True
        Me._Option3_4.UseVisualStyleBackColor = False
        '
        '_Option3_2
        '
        Me._Option3_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_2.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_2, CType(2, Short))
        Me._Option3_2.Location = New System.Drawing.Point(3, 60)
        Me._Option3_2.Name = "_Option3_2"
        Me._Option3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_2.Size = New System.Drawing.Size(13, 14)
        Me._Option3_2.TabIndex = 81
        Me._Option3_2.TabStop = True
        Me._Option3_2.UseVisualStyleBackColor = False
        '
        '_Option3_0
        '
        Me._Option3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option3_0.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Option3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.SetIndex(Me._Option3_0, CType(0, Short))
        Me._Option3_0.Location = New System.Drawing.Point(3, 36)
        Me._Option3_0.Name = "_Option3_0"
        Me._Option3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option3_0.Size = New System.Drawing.Size(13, 14)
        Me._Option3_0.TabIndex = 79
        Me._Option3_0.TabStop = True
        Me._Option3_0.UseVisualStyleBackColor = False
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(100, 32)
        Me.Text4.MaxLength = 0
        Me.Text4.Multiline = True
        Me.Text4.Name = "Text4"
        Me.Text4.ReadOnly = True
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(49, 200)
        Me.Text4.TabIndex = 5
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(44, 32)
        Me.Text3.MaxLength = 0
        Me.Text3.Multiline = True
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(49, 200)
        Me.Text3.TabIndex = 4
        '
        'Text6
        '
        Me.Text6.AcceptsReturn = True
        Me.Text6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.Location = New System.Drawing.Point(156, 33)
        Me.Text6.MaxLength = 0
        Me.Text6.Multiline = True
        Me.Text6.Name = "Text6"
        Me.Text6.ReadOnly = True
        Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6.Size = New System.Drawing.Size(49, 200)
        Me.Text6.TabIndex = 21
        '
        '_Label3_16
        '
        Me._Label3_16.AutoSize = True
        Me._Label3_16.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_16.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_16, CType(16, Short))
        Me._Label3_16.Location = New System.Drawing.Point(54, 57)
        Me._Label3_16.Name = "_Label3_16"
        Me._Label3_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_16.Size = New System.Drawing.Size(27, 14)
        Me._Label3_16.TabIndex = 61
        Me._Label3_16.Text = "Кол:"
        '
        '_Label3_2
        '
        Me._Label3_2.AutoSize = True
        Me._Label3_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_2, CType(2, Short))
        Me._Label3_2.Location = New System.Drawing.Point(45, 135)
        Me._Label3_2.Name = "_Label3_2"
        Me._Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_2.Size = New System.Drawing.Size(55, 14)
        Me._Label3_2.TabIndex = 15
        Me._Label3_2.Text = "Asw(cм2):"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(98, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(51, 17)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = " Шаг,мм"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(36, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(57, 17)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = " Кол-во"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(93, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(33, 17)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = " Кол-во"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(20, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(33, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = " d"
        '
        '_hthy_0
        '
        Me.hthy.SetIndex(Me._hthy_0, CType(0, Short))
        Me._hthy_0.Name = "_hthy_0"
        Me._hthy_0.Size = New System.Drawing.Size(555, 22)
        Me._hthy_0.Text = "3.4 - Коэффициент ползучести бетона (фb,cr - табл.6.12 СП63.13330.2018)"
        '
        '_hthy_2
        '
        Me.hthy.SetIndex(Me._hthy_2, CType(2, Short))
        Me._hthy_2.Name = "_hthy_2"
        Me._hthy_2.Size = New System.Drawing.Size(555, 22)
        Me._hthy_2.Text = "0.0035 - Относительные деформации сжатого бетона (Eb2 - п.6.1.20 СП63.13330.2018" & _
            ")"
        '
        '_hthy_4
        '
        Me.hthy.SetIndex(Me._hthy_4, CType(4, Short))
        Me._hthy_4.Name = "_hthy_4"
        Me._hthy_4.Size = New System.Drawing.Size(555, 22)
        Me._hthy_4.Text = "0.8 - Характеристика сжатой зоны бетона (w - п.8.1.6 СП63.13330.2018)"
        '
        '_kprklkf_2
        '
        Me._kprklkf_2.Checked = True
        Me._kprklkf_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.kprklkf.SetIndex(Me._kprklkf_2, CType(2, Short))
        Me._kprklkf_2.Name = "_kprklkf_2"
        Me._kprklkf_2.Size = New System.Drawing.Size(785, 22)
        Me._kprklkf_2.Text = "Значение базового расстояния между трещинами ls всегда принимать не более 40ds и" & _
            " 400мм (п.4.12 пособия к СП 52-101-2003)"
        Me._kprklkf_2.Visible = False
        '
        '_kprklkf_3
        '
        Me.kprklkf.SetIndex(Me._kprklkf_3, CType(3, Short))
        Me._kprklkf_3.Name = "_kprklkf_3"
        Me._kprklkf_3.Size = New System.Drawing.Size(785, 22)
        Me._kprklkf_3.Text = "0.7 (мм) - Допустимая ширина непродолжительного раскрытия (неметал. арматура)"
        '
        '_kprklkf_4
        '
        Me.kprklkf.SetIndex(Me._kprklkf_4, CType(4, Short))
        Me._kprklkf_4.Name = "_kprklkf_4"
        Me._kprklkf_4.Size = New System.Drawing.Size(785, 22)
        Me._kprklkf_4.Text = "0.5 (мм) - Допустимая ширина продолжительного раскрытия (неметал. арматура)"
        '
        '_m_1
        '
        Me.m.SetIndex(Me._m_1, CType(1, Short))
        Me._m_1.Name = "_m_1"
        Me._m_1.Size = New System.Drawing.Size(555, 22)
        Me._m_1.Text = "Бетон В2.5"
        Me._m_1.Visible = False
        '
        '_m_2
        '
        Me.m.SetIndex(Me._m_2, CType(2, Short))
        Me._m_2.Name = "_m_2"
        Me._m_2.Size = New System.Drawing.Size(555, 22)
        Me._m_2.Text = "Бетон В3.5"
        Me._m_2.Visible = False
        '
        '_m_3
        '
        Me.m.SetIndex(Me._m_3, CType(3, Short))
        Me._m_3.Name = "_m_3"
        Me._m_3.Size = New System.Drawing.Size(555, 22)
        Me._m_3.Text = "Бетон В5"
        Me._m_3.Visible = False
        '
        '_m_4
        '
        Me.m.SetIndex(Me._m_4, CType(4, Short))
        Me._m_4.Name = "_m_4"
        Me._m_4.Size = New System.Drawing.Size(555, 22)
        Me._m_4.Text = "Бетон В7.5"
        Me._m_4.Visible = False
        '
        '_m_5
        '
        Me.m.SetIndex(Me._m_5, CType(5, Short))
        Me._m_5.Name = "_m_5"
        Me._m_5.Size = New System.Drawing.Size(555, 22)
        Me._m_5.Text = "Бетон В10"
        '
        '_m_6
        '
        Me.m.SetIndex(Me._m_6, CType(6, Short))
        Me._m_6.Name = "_m_6"
        Me._m_6.Size = New System.Drawing.Size(555, 22)
        Me._m_6.Text = "Бетон В12.5"
        '
        '_m_7
        '
        Me._m_7.Checked = True
        Me._m_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.m.SetIndex(Me._m_7, CType(7, Short))
        Me._m_7.Name = "_m_7"
        Me._m_7.Size = New System.Drawing.Size(555, 22)
        Me._m_7.Text = "Бетон В15"
        '
        '_m_8
        '
        Me.m.SetIndex(Me._m_8, CType(8, Short))
        Me._m_8.Name = "_m_8"
        Me._m_8.Size = New System.Drawing.Size(555, 22)
        Me._m_8.Text = "Бетон В20"
        '
        '_m_9
        '
        Me.m.SetIndex(Me._m_9, CType(9, Short))
        Me._m_9.Name = "_m_9"
        Me._m_9.Size = New System.Drawing.Size(555, 22)
        Me._m_9.Text = "Бетон В25"
        '
        '_m_10
        '
        Me.m.SetIndex(Me._m_10, CType(10, Short))
        Me._m_10.Name = "_m_10"
        Me._m_10.Size = New System.Drawing.Size(555, 22)
        Me._m_10.Text = "Бетон В30"
        '
        '_m_11
        '
        Me.m.SetIndex(Me._m_11, CType(11, Short))
        Me._m_11.Name = "_m_11"
        Me._m_11.Size = New System.Drawing.Size(555, 22)
        Me._m_11.Text = "Бетон В35"
        '
        '_m_12
        '
        Me.m.SetIndex(Me._m_12, CType(12, Short))
        Me._m_12.Name = "_m_12"
        Me._m_12.Size = New System.Drawing.Size(555, 22)
        Me._m_12.Text = "Бетон В40"
        '
        '_m_13
        '
        Me.m.SetIndex(Me._m_13, CType(13, Short))
        Me._m_13.Name = "_m_13"
        Me._m_13.Size = New System.Drawing.Size(555, 22)
        Me._m_13.Text = "Бетон В45"
        '
        '_m_14
        '
        Me.m.SetIndex(Me._m_14, CType(14, Short))
        Me._m_14.Name = "_m_14"
        Me._m_14.Size = New System.Drawing.Size(555, 22)
        Me._m_14.Text = "Бетон В50"
        '
        '_m_15
        '
        Me.m.SetIndex(Me._m_15, CType(15, Short))
        Me._m_15.Name = "_m_15"
        Me._m_15.Size = New System.Drawing.Size(555, 22)
        Me._m_15.Text = "Бетон В55"
        '
        '_m_16
        '
        Me.m.SetIndex(Me._m_16, CType(16, Short))
        Me._m_16.Name = "_m_16"
        Me._m_16.Size = New System.Drawing.Size(555, 22)
        Me._m_16.Text = "Бетон В60"
        '
        '_m_17
        '
        Me.m.SetIndex(Me._m_17, CType(17, Short))
        Me._m_17.Name = "_m_17"
        Me._m_17.Size = New System.Drawing.Size(555, 22)
        Me._m_17.Text = "Задать"
        '
        '_mn_progib_0
        '
        Me._mn_progib_0.Checked = True
        Me._mn_progib_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mn_progib.SetIndex(Me._mn_progib_0, CType(0, Short))
        Me._mn_progib_0.Name = "_mn_progib_0"
        Me._mn_progib_0.Size = New System.Drawing.Size(607, 22)
        Me._mn_progib_0.Text = "Выполнять расчет по прогибу"
        '
        '_mn_progib_1
        '
        Me.mn_progib.SetIndex(Me._mn_progib_1, CType(1, Short))
        Me._mn_progib_1.Name = "_mn_progib_1"
        Me._mn_progib_1.Size = New System.Drawing.Size(607, 22)
        Me._mn_progib_1.Text = "Выполнять расчет на огнестойкость"
        '
        '_mnuspravka_1
        '
        Me.mnuspravka.SetIndex(Me._mnuspravka_1, CType(1, Short))
        Me._mnuspravka_1.Name = "_mnuspravka_1"
        Me._mnuspravka_1.Size = New System.Drawing.Size(378, 22)
        Me._mnuspravka_1.Text = "Открыть СП63.13330.2018"
        Me._mnuspravka_1.Visible = False
        '
        '_mnuspravka_2
        '
        Me.mnuspravka.SetIndex(Me._mnuspravka_2, CType(2, Short))
        Me._mnuspravka_2.Name = "_mnuspravka_2"
        Me._mnuspravka_2.Size = New System.Drawing.Size(378, 22)
        Me._mnuspravka_2.Text = "Помощь по работе с программой"
        '
        '_mnuspravka3_4
        '
        Me.mnuspravka3.SetIndex(Me._mnuspravka3_4, CType(4, Short))
        Me._mnuspravka3_4.Name = "_mnuspravka3_4"
        Me._mnuspravka3_4.Size = New System.Drawing.Size(378, 22)
        Me._mnuspravka3_4.Text = "О программе"
        '
        '_mnuspravka3_5
        '
        Me.mnuspravka3.SetIndex(Me._mnuspravka3_5, CType(5, Short))
        Me._mnuspravka3_5.Name = "_mnuspravka3_5"
        Me._mnuspravka3_5.Size = New System.Drawing.Size(378, 22)
        Me._mnuspravka3_5.Text = "На сайт ELDERIA"
        '
        '_rt1_0
        '
        Me.rt1.SetIndex(Me._rt1_0, CType(0, Short))
        Me._rt1_0.Name = "_rt1_0"
        Me._rt1_0.Size = New System.Drawing.Size(400, 22)
        Me._rt1_0.Text = "В закрытых помещениях при нормал. и пониж. влажности"
        '
        '_rt1_1
        '
        Me.rt1.SetIndex(Me._rt1_1, CType(1, Short))
        Me._rt1_1.Name = "_rt1_1"
        Me._rt1_1.Size = New System.Drawing.Size(400, 22)
        Me._rt1_1.Text = "В закрытых помещениях при повышенной влажности"
        '
        '_rt1_2
        '
        Me._rt1_2.Checked = True
        Me._rt1_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rt1.SetIndex(Me._rt1_2, CType(2, Short))
        Me._rt1_2.Name = "_rt1_2"
        Me._rt1_2.Size = New System.Drawing.Size(400, 22)
        Me._rt1_2.Text = "На открытом воздухе"
        '
        '_rt1_3
        '
        Me.rt1.SetIndex(Me._rt1_3, CType(3, Short))
        Me._rt1_3.Name = "_rt1_3"
        Me._rt1_3.Size = New System.Drawing.Size(400, 22)
        Me._rt1_3.Text = "В грунте, в фундаментах при наличии подготовки"
        '
        '_rt1_4
        '
        Me.rt1.SetIndex(Me._rt1_4, CType(4, Short))
        Me._rt1_4.Name = "_rt1_4"
        Me._rt1_4.Size = New System.Drawing.Size(400, 22)
        Me._rt1_4.Text = "В грунте при отсутствии подготовки"
        Me._rt1_4.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile, Me.mnbe, Me.frgr, Me.dop, Me.poper, Me.mntre, Me.mn_progib1, Me.dsf, Me.mnuplt, Me.mnuspravka1, Me.kl})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1187, 24)
        Me.MainMenu1.TabIndex = 258
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOPEN, Me.ап, Me.mnuSAVE, Me.mnuSAVEAS, Me.ToolStripSeparator11, Me.m_papka})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(49, 20)
        Me.mnufile.Text = "Файл"
        '
        'mnuOPEN
        '
        Me.mnuOPEN.Name = "mnuOPEN"
        Me.mnuOPEN.Size = New System.Drawing.Size(283, 22)
        Me.mnuOPEN.Text = "Открыть файл"
        '
        'ап
        '
        Me.ап.Name = "ап"
        Me.ап.Size = New System.Drawing.Size(280, 6)
        '
        'mnuSAVE
        '
        Me.mnuSAVE.Name = "mnuSAVE"
        Me.mnuSAVE.Size = New System.Drawing.Size(283, 22)
        Me.mnuSAVE.Text = "Сохранить файл"
        '
        'mnuSAVEAS
        '
        Me.mnuSAVEAS.Name = "mnuSAVEAS"
        Me.mnuSAVEAS.Size = New System.Drawing.Size(283, 22)
        Me.mnuSAVEAS.Text = "Сохранить файл как"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(280, 6)
        '
        'm_papka
        '
        Me.m_papka.Image = CType(resources.GetObject("m_papka.Image"), System.Drawing.Image)
        Me.m_papka.Name = "m_papka"
        Me.m_papka.Size = New System.Drawing.Size(283, 22)
        Me.m_papka.Text = "Открыть рабочую папку программы"
        '
        'mnbe
        '
        Me.mnbe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._m_1, Me._m_2, Me._m_3, Me._m_4, Me._m_5, Me._m_6, Me._m_7, Me._m_8, Me._m_9, Me._m_10, Me._m_11, Me._m_12, Me._m_13, Me._m_14, Me._m_15, Me._m_16, Me._m_17, Me.fnhn, Me.kur, Me._hthy_0, Me._hthy_2, Me._hthy_4})
        Me.mnbe.Name = "mnbe"
        Me.mnbe.Size = New System.Drawing.Size(55, 20)
        Me.mnbe.Text = "Бетон"
        '
        'fnhn
        '
        Me.fnhn.Name = "fnhn"
        Me.fnhn.Size = New System.Drawing.Size(552, 6)
        '
        'kur
        '
        Me.kur.Name = "kur"
        Me.kur.Size = New System.Drawing.Size(555, 22)
        Me.kur.Text = "0.9 - Коэффициент условий работы (yb)"
        '
        'frgr
        '
        Me.frgr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.usv, Me.tgr, Me.rtee, Me.rhyh, Me.ere, Me.fd, Me.dfr, Me.efr, Me.mnvrprt, Me._mn_progib_0, Me._mn_progib_1, Me.ytyj, Me.hrthdcd, Me.gfbfn, Me.nnn, Me.iweiu, Me.xxx0, Me.xxx1, Me.xxx2, Me.yjyhj, Me.bzda, Me.thwrth, Me.vnecent_sluch, Me.ToolStripSeparator6, Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem})
        Me.frgr.Name = "frgr"
        Me.frgr.Size = New System.Drawing.Size(60, 20)
        Me.frgr.Text = "Расчет"
        '
        'usv
        '
        Me.usv.Checked = True
        Me.usv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.usv.Name = "usv"
        Me.usv.Size = New System.Drawing.Size(607, 22)
        Me.usv.Text = "Учитывать собственный вес"
        '
        'tgr
        '
        Me.tgr.Name = "tgr"
        Me.tgr.Size = New System.Drawing.Size(604, 6)
        '
        'rtee
        '
        Me.rtee.Name = "rtee"
        Me.rtee.Size = New System.Drawing.Size(607, 22)
        Me.rtee.Text = "Выполнить расчет по проценту армирования"
        '
        'rhyh
        '
        Me.rhyh.Name = "rhyh"
        Me.rhyh.Size = New System.Drawing.Size(607, 22)
        Me.rhyh.Text = "Выполнить расчет эквивалентного армирования"
        '
        'ere
        '
        Me.ere.Name = "ere"
        Me.ere.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ere.Size = New System.Drawing.Size(607, 22)
        Me.ere.Text = "Выполнить расчет с отчетом"
        '
        'fd
        '
        Me.fd.Name = "fd"
        Me.fd.Size = New System.Drawing.Size(604, 6)
        '
        'dfr
        '
        Me.dfr.Checked = True
        Me.dfr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.dfr.Name = "dfr"
        Me.dfr.Size = New System.Drawing.Size(607, 22)
        Me.dfr.Text = "Выполнять расчет на продольное армирование"
        '
        'efr
        '
        Me.efr.Checked = True
        Me.efr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.efr.Name = "efr"
        Me.efr.Size = New System.Drawing.Size(607, 22)
        Me.efr.Text = "Выполнять расчет на поперечное армирование"
        '
        'mnvrprt
        '
        Me.mnvrprt.Checked = True
        Me.mnvrprt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnvrprt.Name = "mnvrprt"
        Me.mnvrprt.Size = New System.Drawing.Size(607, 22)
        Me.mnvrprt.Text = "Выполнять расчет по раскрытию трещин"
        '
        'ytyj
        '
        Me.ytyj.Name = "ytyj"
        Me.ytyj.Size = New System.Drawing.Size(604, 6)
        '
        'hrthdcd
        '
        Me.hrthdcd.Name = "hrthdcd"
        Me.hrthdcd.Size = New System.Drawing.Size(607, 22)
        Me.hrthdcd.Text = "Подбирать армирование с учетом прогиба"
        '
        'gfbfn
        '
        Me.gfbfn.Name = "gfbfn"
        Me.gfbfn.Size = New System.Drawing.Size(604, 6)
        '
        'nnn
        '
        Me.nnn.Name = "nnn"
        Me.nnn.Size = New System.Drawing.Size(607, 22)
        Me.nnn.Text = "Наблюдать подбор сечения (замедляет процесс)"
        '
        'iweiu
        '
        Me.iweiu.Name = "iweiu"
        Me.iweiu.Size = New System.Drawing.Size(604, 6)
        '
        'xxx0
        '
        Me.xxx0.Name = "xxx0"
        Me.xxx0.Size = New System.Drawing.Size(607, 22)
        Me.xxx0.Text = "При подборе сечения высота h неизменна"
        '
        'xxx1
        '
        Me.xxx1.Name = "xxx1"
        Me.xxx1.Size = New System.Drawing.Size(607, 22)
        Me.xxx1.Text = "При подборе сечения ширина b неизменна"
        '
        'xxx2
        '
        Me.xxx2.Name = "xxx2"
        Me.xxx2.Size = New System.Drawing.Size(607, 22)
        Me.xxx2.Text = "Подбирать сечение с конструктивным поперечным армированием"
        '
        'yjyhj
        '
        Me.yjyhj.Name = "yjyhj"
        Me.yjyhj.Size = New System.Drawing.Size(604, 6)
        '
        'bzda
        '
        Me.bzda.Name = "bzda"
        Me.bzda.Size = New System.Drawing.Size(607, 22)
        Me.bzda.Text = "Расчет базовой длины анкеровки п.10.3.24 СП63.13330.2018 и п.8.2.17 СП 295.13258" & _
            "00.2017"
        '
        'thwrth
        '
        Me.thwrth.Name = "thwrth"
        Me.thwrth.Size = New System.Drawing.Size(604, 6)
        '
        'vnecent_sluch
        '
        Me.vnecent_sluch.Name = "vnecent_sluch"
        Me.vnecent_sluch.Size = New System.Drawing.Size(607, 22)
        Me.vnecent_sluch.Text = "Внецетренно сжатый элемент является элементом статически неопределимой конструкц" & _
            "ии"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(604, 6)
        '
        'ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem
        '
        Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Image = CType(resources.GetObject("ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Name = "ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem"
        Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Size = New System.Drawing.Size(607, 22)
        Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Text = "Используемый сортамент арматуры по диаметрам"
        '
        'dop
        '
        Me.dop.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.gs, Me.shp1, Me.shp, Me.fgdgr, Me.ksst, Me.krst, Me.dgh, Me.hkdj, Me.t319, Me.hkdjs, Me.fgrtt, Me.errtg, Me.ergr, Me.kjjhgb, Me.ktre, Me.jhggyugu, Me.arz, Me.rfergtrg, Me.pra, Me.m_pr63, Me.rger, Me.qqq, Me.www, Me.gdfgh, Me.eee, Me.jdhue, Me.kdm, Me.hdurr, Me.hdurr1, Me.Rtgw, Me.rszo})
        Me.dop.Name = "dop"
        Me.dop.Size = New System.Drawing.Size(85, 20)
        Me.dop.Text = "Продольное"
        '
        'gs
        '
        Me.gs.Name = "gs"
        Me.gs.Size = New System.Drawing.Size(531, 22)
        Me.gs.Text = "5000 кг/см2 (Gsc,u )"
        Me.gs.Visible = False
        '
        'shp1
        '
        Me.shp1.Name = "shp1"
        Me.shp1.Size = New System.Drawing.Size(531, 22)
        Me.shp1.Text = "0 -  Шаг верхней арматуры,мм (0-произвольно)"
        '
        'shp
        '
        Me.shp.Name = "shp"
        Me.shp.Size = New System.Drawing.Size(531, 22)
        Me.shp.Text = "0 - Шаг нижней арматуры,мм (0-произвольно)"
        '
        'fgdgr
        '
        Me.fgdgr.Name = "fgdgr"
        Me.fgdgr.Size = New System.Drawing.Size(528, 6)
        '
        'ksst
        '
        Me.ksst.Name = "ksst"
        Me.ksst.Size = New System.Drawing.Size(531, 22)
        Me.ksst.Text = "0 - Количество верхних стержней (0-произвольно)"
        '
        'krst
        '
        Me.krst.Name = "krst"
        Me.krst.Size = New System.Drawing.Size(531, 22)
        Me.krst.Text = "0 - Количество нижних стержней (0-произвольно)"
        '
        'dgh
        '
        Me.dgh.Name = "dgh"
        Me.dgh.Size = New System.Drawing.Size(528, 6)
        '
        'hkdj
        '
        Me.hkdj.Name = "hkdj"
        Me.hkdj.Size = New System.Drawing.Size(531, 22)
        Me.hkdj.Text = "Разрешить сжатую (менее растянутую) арматуру"
        '
        't319
        '
        Me.t319.Checked = True
        Me.t319.CheckState = System.Windows.Forms.CheckState.Checked
        Me.t319.Name = "t319"
        Me.t319.Size = New System.Drawing.Size(531, 22)
        Me.t319.Text = "Всегда E<=Er (требование пункта 8.1.12 СП63.13330.2018)"
        '
        'hkdjs
        '
        Me.hkdjs.Checked = True
        Me.hkdjs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.hkdjs.Name = "hkdjs"
        Me.hkdjs.Size = New System.Drawing.Size(531, 22)
        Me.hkdjs.Text = "Сжатой арматуры нет"
        Me.hkdjs.Visible = False
        '
        'fgrtt
        '
        Me.fgrtt.Name = "fgrtt"
        Me.fgrtt.Size = New System.Drawing.Size(528, 6)
        '
        'errtg
        '
        Me.errtg.Name = "errtg"
        Me.errtg.Size = New System.Drawing.Size(531, 22)
        Me.errtg.Text = "Проверка продольного армирования"
        '
        'ergr
        '
        Me.ergr.Checked = True
        Me.ergr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ergr.Name = "ergr"
        Me.ergr.Size = New System.Drawing.Size(531, 22)
        Me.ergr.Text = "Подбор продольного армирования"
        '
        'kjjhgb
        '
        Me.kjjhgb.Name = "kjjhgb"
        Me.kjjhgb.Size = New System.Drawing.Size(528, 6)
        '
        'ktre
        '
        Me.ktre.Name = "ktre"
        Me.ktre.Size = New System.Drawing.Size(531, 22)
        Me.ktre.Text = "1.0 - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        '
        'jhggyugu
        '
        Me.jhggyugu.Name = "jhggyugu"
        Me.jhggyugu.Size = New System.Drawing.Size(528, 6)
        '
        'arz
        '
        Me.arz.Checked = True
        Me.arz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.arz.Name = "arz"
        Me.arz.Size = New System.Drawing.Size(531, 22)
        Me.arz.Text = "Армировать зеркально  (количество верхних = количеству нижних)"
        '
        'rfergtrg
        '
        Me.rfergtrg.Name = "rfergtrg"
        Me.rfergtrg.Size = New System.Drawing.Size(528, 6)
        '
        'pra
        '
        Me.pra.Enabled = False
        Me.pra.Name = "pra"
        Me.pra.Size = New System.Drawing.Size(531, 22)
        Me.pra.Text = "0.1 - Процент армирования (0-не учитывать)"
        '
        'm_pr63
        '
        Me.m_pr63.Checked = True
        Me.m_pr63.CheckState = System.Windows.Forms.CheckState.Checked
        Me.m_pr63.Name = "m_pr63"
        Me.m_pr63.Size = New System.Drawing.Size(531, 22)
        Me.m_pr63.Text = "Принимать MIN % армирования по СП63.13330.2018"
        '
        'rger
        '
        Me.rger.Name = "rger"
        Me.rger.Size = New System.Drawing.Size(528, 6)
        '
        'qqq
        '
        Me.qqq.Name = "qqq"
        Me.qqq.Size = New System.Drawing.Size(531, 22)
        Me.qqq.Text = "Шаг неизменен (при корректировке сечения и значений а и а')"
        '
        'www
        '
        Me.www.Checked = True
        Me.www.CheckState = System.Windows.Forms.CheckState.Checked
        Me.www.Name = "www"
        Me.www.Size = New System.Drawing.Size(531, 22)
        Me.www.Text = "Кол-во стержней неизменно (при корректировке сечения и значений а и а')"
        '
        'gdfgh
        '
        Me.gdfgh.Name = "gdfgh"
        Me.gdfgh.Size = New System.Drawing.Size(528, 6)
        '
        'eee
        '
        Me.eee.Name = "eee"
        Me.eee.Size = New System.Drawing.Size(531, 22)
        Me.eee.Text = "Игнорировать правило MIN шага (п.10.3.5 СП63.13330.2018)"
        '
        'jdhue
        '
        Me.jdhue.Name = "jdhue"
        Me.jdhue.Size = New System.Drawing.Size(531, 22)
        Me.jdhue.Text = "Игнорировать правило МАХ шага (п.10.3.8 и п.8.2.6 СП295.1325800.2017)"
        '
        'kdm
        '
        Me.kdm.Name = "kdm"
        Me.kdm.Size = New System.Drawing.Size(531, 22)
        Me.kdm.Text = "Игнорировать правило MIN кол-ва стержней (п.10.3.9 СП63.13330.2018)"
        '
        'hdurr
        '
        Me.hdurr.Name = "hdurr"
        Me.hdurr.Size = New System.Drawing.Size(531, 22)
        Me.hdurr.Text = "Не контролировать защитный слой"
        '
        'hdurr1
        '
        Me.hdurr1.Name = "hdurr1"
        Me.hdurr1.Size = New System.Drawing.Size(531, 22)
        Me.hdurr1.Text = "Не контролировать геометрию тавровых и двутавровых сечений (СП63 п.8.1.11)"
        '
        'Rtgw
        '
        Me.Rtgw.Name = "Rtgw"
        Me.Rtgw.Size = New System.Drawing.Size(528, 6)
        Me.Rtgw.Visible = False
        '
        'rszo
        '
        Me.rszo.Name = "rszo"
        Me.rszo.Size = New System.Drawing.Size(531, 22)
        Me.rszo.Text = "Рисовать сжатую зону"
        Me.rszo.Visible = False
        '
        'poper
        '
        Me.poper.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.shh, Me.jhy, Me.a6, Me.a8, Me.a10, Me.a12, Me.rhtit, Me.kst3, Me.kst4, Me.yhjg, Me.efrf1, Me.efrf, Me.fgrttr, Me.ktre1, Me.fdg, Me.podh1, Me.podh2, Me.dfg, Me.yth, Me.bgh, Me.eii, Me.Dhytj, Me.rgh, Me.rsh})
        Me.poper.Name = "poper"
        Me.poper.Size = New System.Drawing.Size(79, 20)
        Me.poper.Text = "Поперечка"
        '
        'shh
        '
        Me.shh.Name = "shh"
        Me.shh.Size = New System.Drawing.Size(531, 22)
        Me.shh.Text = "0 -  Шаг хомутов Sw, мм (0-произвольно)"
        '
        'jhy
        '
        Me.jhy.Name = "jhy"
        Me.jhy.Size = New System.Drawing.Size(531, 22)
        Me.jhy.Text = "50 - Минимально допустимый шаг Sw, мм (при подборе)"
        '
        'a6
        '
        Me.a6.Name = "a6"
        Me.a6.Size = New System.Drawing.Size(531, 22)
        Me.a6.Text = "0.283 -  Стержень диаметром 6мм"
        Me.a6.Visible = False
        '
        'a8
        '
        Me.a8.Name = "a8"
        Me.a8.Size = New System.Drawing.Size(531, 22)
        Me.a8.Text = "0.503 -  Стержень диаметром 8мм"
        Me.a8.Visible = False
        '
        'a10
        '
        Me.a10.Name = "a10"
        Me.a10.Size = New System.Drawing.Size(531, 22)
        Me.a10.Text = "0.785 - Стержень диаметром 10мм"
        Me.a10.Visible = False
        '
        'a12
        '
        Me.a12.Name = "a12"
        Me.a12.Size = New System.Drawing.Size(531, 22)
        Me.a12.Text = "1.131 - Стержень диаметром 12мм"
        Me.a12.Visible = False
        '
        'rhtit
        '
        Me.rhtit.Name = "rhtit"
        Me.rhtit.Size = New System.Drawing.Size(528, 6)
        '
        'kst3
        '
        Me.kst3.Name = "kst3"
        Me.kst3.Size = New System.Drawing.Size(531, 22)
        Me.kst3.Text = "0 - Количество стержней (0-произвольно)"
        '
        'kst4
        '
        Me.kst4.Name = "kst4"
        Me.kst4.Size = New System.Drawing.Size(531, 22)
        Me.kst4.Text = "12 - MAX допустимое количество стержней (не менее 2шт.)"
        '
        'yhjg
        '
        Me.yhjg.Name = "yhjg"
        Me.yhjg.Size = New System.Drawing.Size(528, 6)
        '
        'efrf1
        '
        Me.efrf1.Name = "efrf1"
        Me.efrf1.Size = New System.Drawing.Size(531, 22)
        Me.efrf1.Text = "Проверка поперечного армирования"
        '
        'efrf
        '
        Me.efrf.Checked = True
        Me.efrf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.efrf.Name = "efrf"
        Me.efrf.Size = New System.Drawing.Size(531, 22)
        Me.efrf.Text = "Подбор поперечного армирования"
        '
        'fgrttr
        '
        Me.fgrttr.Name = "fgrttr"
        Me.fgrttr.Size = New System.Drawing.Size(528, 6)
        '
        'ktre1
        '
        Me.ktre1.Name = "ktre1"
        Me.ktre1.Size = New System.Drawing.Size(531, 22)
        Me.ktre1.Text = "1.3 - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        '
        'fdg
        '
        Me.fdg.Name = "fdg"
        Me.fdg.Size = New System.Drawing.Size(528, 6)
        Me.fdg.Visible = False
        '
        'podh1
        '
        Me.podh1.Checked = True
        Me.podh1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.podh1.Name = "podh1"
        Me.podh1.Size = New System.Drawing.Size(531, 22)
        Me.podh1.Text = "При подборе хомуты ставить реже"
        Me.podh1.Visible = False
        '
        'podh2
        '
        Me.podh2.Name = "podh2"
        Me.podh2.Size = New System.Drawing.Size(531, 22)
        Me.podh2.Text = "При подборе хомуты ставить чаще"
        Me.podh2.Visible = False
        '
        'dfg
        '
        Me.dfg.Name = "dfg"
        Me.dfg.Size = New System.Drawing.Size(528, 6)
        '
        'yth
        '
        Me.yth.Name = "yth"
        Me.yth.Size = New System.Drawing.Size(531, 22)
        Me.yth.Text = "Выполнять проверку С >= h0  - пока не используется"
        Me.yth.Visible = False
        '
        'bgh
        '
        Me.bgh.Checked = True
        Me.bgh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.bgh.Name = "bgh"
        Me.bgh.Size = New System.Drawing.Size(531, 22)
        Me.bgh.Text = "Выполнять проверку 0.5*Rbt*b*h0<=Qb<=2.5*Rbt*b*h0 (формула 3.45)"
        Me.bgh.Visible = False
        '
        'eii
        '
        Me.eii.Checked = True
        Me.eii.CheckState = System.Windows.Forms.CheckState.Checked
        Me.eii.Name = "eii"
        Me.eii.Size = New System.Drawing.Size(531, 22)
        Me.eii.Text = "Выполнять проверку С<=3*h0 (п.3.32)"
        Me.eii.Visible = False
        '
        'Dhytj
        '
        Me.Dhytj.Name = "Dhytj"
        Me.Dhytj.Size = New System.Drawing.Size(528, 6)
        Me.Dhytj.Visible = False
        '
        'rgh
        '
        Me.rgh.Checked = True
        Me.rgh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rgh.Name = "rgh"
        Me.rgh.Size = New System.Drawing.Size(531, 22)
        Me.rgh.Text = "Гнутые хомуты (прорисовка при зеркальном армировании и а=а')"
        '
        'rsh
        '
        Me.rsh.Name = "rsh"
        Me.rsh.Size = New System.Drawing.Size(531, 22)
        Me.rsh.Text = "Сварные хомуты  (прорисовка при зеркальном армировании и а=а')"
        '
        'mntre
        '
        Me.mntre.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mksewji1, Me.mksewji, Me.hfghfd, Me.kprklkf1, Me.kprklkf_, Me._kprklkf_2, Me._kprklkf_3, Me._kprklkf_4})
        Me.mntre.Name = "mntre"
        Me.mntre.Size = New System.Drawing.Size(70, 20)
        Me.mntre.Text = "Трещины"
        '
        'mksewji1
        '
        Me.mksewji1.Name = "mksewji1"
        Me.mksewji1.Size = New System.Drawing.Size(785, 22)
        Me.mksewji1.Text = "0.4 (мм) - Допустимая ширина непродолжительного раскрытия (метал. арматура)"
        '
        'mksewji
        '
        Me.mksewji.Name = "mksewji"
        Me.mksewji.Size = New System.Drawing.Size(785, 22)
        Me.mksewji.Text = "0.3 (мм) - Допустимая ширина продолжительного раскрытия (метал. арматура)"
        '
        'hfghfd
        '
        Me.hfghfd.Name = "hfghfd"
        Me.hfghfd.Size = New System.Drawing.Size(782, 6)
        '
        'kprklkf1
        '
        Me.kprklkf1.Name = "kprklkf1"
        Me.kprklkf1.Size = New System.Drawing.Size(785, 22)
        Me.kprklkf1.Text = "1.1 - Коэффициент приведения расчетных нагрузок к нормативным"
        '
        'kprklkf_
        '
        Me.kprklkf_.Name = "kprklkf_"
        Me.kprklkf_.Size = New System.Drawing.Size(782, 6)
        '
    End Sub

End Class
End Namespace
