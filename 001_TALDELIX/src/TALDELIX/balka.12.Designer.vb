Imports Microsoft.VisualBasic.Compatibility

Namespace TALDELIX
    Partial Class balka
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponentPart5()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
            Me.txtSubkey.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.txtSubkey.ForeColor = System.Drawing.SystemColors.WindowText
            Me.txtSubkey.Location = New System.Drawing.Point(-14, 92)
            Me.txtSubkey.MaxLength = 0
            Me.txtSubkey.Name = "txtSubkey"
            Me.txtSubkey.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.txtSubkey.Size = New System.Drawing.Size(343, 25)
            Me.txtSubkey.TabIndex = 258
            Me.txtSubkey.Text = "HTML Editor"
            Me.txtSubkey.Visible = False
            '
            'lblValue
            '
            Me.lblValue.BackColor = System.Drawing.SystemColors.Control
            Me.lblValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblValue.Cursor = System.Windows.Forms.Cursors.Default
            Me.lblValue.ForeColor = System.Drawing.SystemColors.ControlText
            Me.lblValue.Location = New System.Drawing.Point(-59, 94)
            Me.lblValue.Name = "lblValue"
            Me.lblValue.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.lblValue.Size = New System.Drawing.Size(433, 17)
            Me.lblValue.TabIndex = 257
            Me.lblValue.Visible = False
            '
            'cboHKey
            '
            Me.cboHKey.BackColor = System.Drawing.SystemColors.Window
            Me.cboHKey.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboHKey.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboHKey.Items.AddRange(New Object() {"EHBV\IL@>I\J>@EFKB"})
            Me.cboHKey.Location = New System.Drawing.Point(61, 91)
            Me.cboHKey.Name = "cboHKey"
            Me.cboHKey.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboHKey.Size = New System.Drawing.Size(193, 26)
            Me.cboHKey.TabIndex = 256
            Me.cboHKey.Text = "EHBV\IL@>I\J>@EFKB"
            Me.cboHKey.Visible = False
            '
            'Text26
            '
            Me._Text26_0.AcceptsReturn = True
            Me._Text26_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer))
            Me._Text26_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me._Text26_0.Cursor = System.Windows.Forms.Cursors.Hand
            Me._Text26_0.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Text26_0.ForeColor = System.Drawing.Color.Black
            Me._Text26_0.Location = New System.Drawing.Point(144, 1)
            Me._Text26_0.MaxLength = 0
            Me._Text26_0.Multiline = True
            Me._Text26_0.Name = "_Text26_0"
            Me._Text26_0.ReadOnly = True
            Me._Text26_0.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Text26_0.Size = New System.Drawing.Size(124, 18)
            Me._Text26_0.TabIndex = 254
            Me._Text26_0.TabStop = False
            Me._Text26_0.Text = "Включен учет прогиба"
            Me._Text26_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me._Text26_0.Visible = False
            '
            'Text7
            '
            Me._Text7_33.AcceptsReturn = True
            Me._Text7_33.BackColor = System.Drawing.SystemColors.Window
            Me._Text7_33.Cursor = System.Windows.Forms.Cursors.IBeam
            Me._Text7_33.ForeColor = System.Drawing.SystemColors.WindowText
            Me.Text7.SetIndex(Me._Text7_33, CType(33, Short))
            Me._Text7_33.Location = New System.Drawing.Point(26, 40)
            Me._Text7_33.MaxLength = 0
            Me._Text7_33.Name = "_Text7_33"
            Me._Text7_33.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Text7_33.Size = New System.Drawing.Size(46, 25)
            Me._Text7_33.TabIndex = 171
            Me._Text7_33.Text = "0"
            Me._Text7_33.Visible = False
            '
            'Label3
            '
            Me._Label3_34.BackColor = System.Drawing.Color.Yellow
            Me._Label3_34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me._Label3_34.Cursor = System.Windows.Forms.Cursors.Hand
            Me._Label3_34.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_34.ForeColor = System.Drawing.SystemColors.WindowText
            Me.Label3.SetIndex(Me._Label3_34, CType(34, Short))
            Me._Label3_34.Location = New System.Drawing.Point(273, 2)
            Me._Label3_34.Name = "_Label3_34"
            Me._Label3_34.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_34.Size = New System.Drawing.Size(35, 16)
            Me._Label3_34.TabIndex = 252
            Me._Label3_34.Text = "Кф.и."
            Me._Label3_34.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'Image1
            '
            Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
            Me.Image1.Location = New System.Drawing.Point(15, 21)
            Me.Image1.Name = "Image1"
            Me.Image1.Size = New System.Drawing.Size(286, 170)
            Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Me.Image1.TabIndex = 253
            Me.Image1.TabStop = False
            '
            'Frame3
            '
            Me.Frame3.BackColor = System.Drawing.SystemColors.Control
            Me.Frame3.Controls.Add(Me.Frame15)
            Me.Frame3.Controls.Add(Me.Text5)
            Me.Frame3.Controls.Add(Me.Text13)
            Me.Frame3.Controls.Add(Me._Frame6_2)
            Me.Frame3.Controls.Add(Me._Text1_28)
            Me.Frame3.Controls.Add(Me._Text1_8)
            Me.Frame3.Controls.Add(Me._Text1_10)
            Me.Frame3.Controls.Add(Me._Text1_9)
            Me.Frame3.Controls.Add(Me._Label3_7)
            Me.Frame3.Controls.Add(Me._Label3_4)
            Me.Frame3.Controls.Add(Me._Label3_3)
            Me.Frame3.Controls.Add(Me._Label3_28)
            Me.Frame3.Controls.Add(Me.Image3)
            Me.Frame3.Controls.Add(Me._Label3_24)
            Me.Frame3.Controls.Add(Me._Label3_23)
            Me.Frame3.Controls.Add(Me._Label3_11)
            Me.Frame3.Controls.Add(Me._Label3_10)
            Me.Frame3.Controls.Add(Me._Text1_26)
            Me.Frame3.Controls.Add(Me._Text1_16)
            Me.Frame3.Controls.Add(Me._Text1_27)
            Me.Frame3.Controls.Add(Me._Text1_17)
            Me.Frame3.Controls.Add(Me.Command1)
            Me.Frame3.Controls.Add(Me._Op6_0)
            Me.Frame3.Controls.Add(Me._Op6_1)
            Me.Frame3.Controls.Add(Me._Label3_8)
            Me.Frame3.Enabled = False
            Me.Frame3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Frame3.Location = New System.Drawing.Point(8, 25)
            Me.Frame3.Name = "Frame3"
            Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Frame3.Size = New System.Drawing.Size(369, 260)
            Me.Frame3.TabIndex = 2
            Me.Frame3.TabStop = False
            Me.Frame3.Text = "Информация"
            '
            'Frame15
            '
            Me.Frame15.BackColor = System.Drawing.SystemColors.Control
            Me.Frame15.Controls.Add(Me.Pb2)
            Me.Frame15.Controls.Add(Me._Label13_1)
            Me.Frame15.Controls.Add(Me._Label13_0)
            Me.Frame15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.Frame15.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Frame15.Location = New System.Drawing.Point(10, 60)
            Me.Frame15.Name = "Frame15"
            Me.Frame15.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Frame15.Size = New System.Drawing.Size(351, 67)
            Me.Frame15.TabIndex = 150
            Me.Frame15.TabStop = False
            Me.Frame15.Visible = False
            '
            'Pb2
            '
            Me.Pb2.Location = New System.Drawing.Point(6, 12)
            Me.Pb2.Name = "Pb2"
            Me.Pb2.Size = New System.Drawing.Size(335, 13)
            Me.Pb2.TabIndex = 151
            '
            'Label13
            '
            Me._Label13_1.BackColor = System.Drawing.SystemColors.Control
            Me._Label13_1.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label13_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label13_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
            Me.Label13.SetIndex(Me._Label13_1, CType(1, Short))
            Me._Label13_1.Location = New System.Drawing.Point(78, 45)
            Me._Label13_1.Name = "_Label13_1"
            Me._Label13_1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label13_1.Size = New System.Drawing.Size(186, 14)
            Me._Label13_1.TabIndex = 251
            Me._Label13_1.Text = "[-]"
            Me._Label13_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'Label13
            '
            Me._Label13_0.AutoSize = True
            Me._Label13_0.BackColor = System.Drawing.SystemColors.Control
            Me._Label13_0.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label13_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label13_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
            Me.Label13.SetIndex(Me._Label13_0, CType(0, Short))
            Me._Label13_0.Location = New System.Drawing.Point(9, 26)
            Me._Label13_0.Name = "_Label13_0"
            Me._Label13_0.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label13_0.Size = New System.Drawing.Size(16, 16)
            Me._Label13_0.TabIndex = 152
            Me._Label13_0.Text = ">"
            '
            'Text5
            '
            Me.Text5.AcceptsReturn = True
            Me.Text5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
            Me.Text5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.Text5.ForeColor = System.Drawing.Color.Black
            Me.Text5.Location = New System.Drawing.Point(4, 16)
            Me.Text5.MaxLength = 0
            Me.Text5.Multiline = True
            Me.Text5.Name = "Text5"
            Me.Text5.ReadOnly = True
            Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Text5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.Text5.Size = New System.Drawing.Size(360, 241)
            Me.Text5.TabIndex = 11
            '
            'Text13
            '
            Me.Text13.AcceptsReturn = True
            Me.Text13.BackColor = System.Drawing.SystemColors.Window
            Me.Text13.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
            Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
            Me.Text13.Location = New System.Drawing.Point(180, 258)
            Me.Text13.MaxLength = 0
            Me.Text13.Name = "Text13"
            Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Text13.Size = New System.Drawing.Size(19, 18)
            Me.Text13.TabIndex = 156
            Me.Text13.Visible = False
            '
            '_Frame6_2
            '
            Me._Frame6_2.BackColor = System.Drawing.SystemColors.Control
            Me._Frame6_2.Controls.Add(Me.Command29)
            Me._Frame6_2.Controls.Add(Me.Text15)
            Me._Frame6_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Frame6_2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Frame6.SetIndex(Me._Frame6_2, CType(2, Short))
            Me._Frame6_2.Location = New System.Drawing.Point(9, 99)
            Me._Frame6_2.Name = "_Frame6_2"
            Me._Frame6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Frame6_2.Size = New System.Drawing.Size(350, 73)
            Me._Frame6_2.TabIndex = 125
            Me._Frame6_2.TabStop = False
            Me._Frame6_2.Text = "Ответный ключ"
            Me._Frame6_2.Visible = False
            '
            'Command29
            '
            Me.Command29.BackColor = System.Drawing.SystemColors.Control
            Me.Command29.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command29.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.Command29.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Command29.Location = New System.Drawing.Point(9, 39)
            Me.Command29.Name = "Command29"
            Me.Command29.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command29.Size = New System.Drawing.Size(332, 25)
            Me.Command29.TabIndex = 127
            Me.Command29.Text = "Ввести ответный ключ"
            Me.Command29.UseVisualStyleBackColor = False
            '
            'Text15
            '
            Me.Text15.AcceptsReturn = True
            Me.Text15.BackColor = System.Drawing.SystemColors.Window
            Me.Text15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Text15.Cursor = System.Windows.Forms.Cursors.IBeam
            Me.Text15.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.Text15.ForeColor = System.Drawing.SystemColors.WindowText
            Me.Text15.Location = New System.Drawing.Point(9, 15)
            Me.Text15.MaxLength = 0
            Me.Text15.Name = "Text15"
            Me.Text15.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Text15.Size = New System.Drawing.Size(332, 25)
            Me.Text15.TabIndex = 126
            '
            'Label3
            '
            Me._Label3_7.AutoSize = True
            Me._Label3_7.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_7.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_7.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_7, CType(7, Short))
            Me._Label3_7.Location = New System.Drawing.Point(132, 195)
            Me._Label3_7.Name = "_Label3_7"
            Me._Label3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_7.Size = New System.Drawing.Size(58, 17)
            Me._Label3_7.TabIndex = 212
            Me._Label3_7.Text = "Кф.д.ч.:"
            Me._Label3_7.TextAlign = System.Drawing.ContentAlignment.TopRight
            Me._Label3_7.Visible = False
            '
            'Label3
            '
            Me._Label3_4.AutoSize = True
            Me._Label3_4.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_4.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_4, CType(4, Short))
            Me._Label3_4.Location = New System.Drawing.Point(215, 195)
            Me._Label3_4.Name = "_Label3_4"
            Me._Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_4.Size = New System.Drawing.Size(139, 17)
            Me._Label3_4.TabIndex = 210
            Me._Label3_4.Text = "Коэф. расчет. длины:"
            Me._Label3_4.TextAlign = System.Drawing.ContentAlignment.TopRight
            Me._Label3_4.Visible = False
            '
            'Label3
            '
            Me._Label3_3.AutoSize = True
            Me._Label3_3.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_3, CType(3, Short))
            Me._Label3_3.Location = New System.Drawing.Point(9, 195)
            Me._Label3_3.Name = "_Label3_3"
            Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_3.Size = New System.Drawing.Size(95, 17)
            Me._Label3_3.TabIndex = 207
            Me._Label3_3.Text = "Усилие N (т) :"
            Me._Label3_3.Visible = False
            '
            'Label3
            '
            Me._Label3_28.AutoSize = True
            Me._Label3_28.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_28.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_28.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_28.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_28, CType(28, Short))
            Me._Label3_28.Location = New System.Drawing.Point(170, 239)
            Me._Label3_28.Name = "_Label3_28"
            Me._Label3_28.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_28.Size = New System.Drawing.Size(58, 17)
            Me._Label3_28.TabIndex = 191
            Me._Label3_28.Text = "Кф.д.ч.:"
            Me._Label3_28.Visible = False
            '
            'Image3
            '
            Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
            Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
            Me.Image3.Location = New System.Drawing.Point(6, 18)
            Me.Image3.Name = "Image3"
            Me.Image3.Size = New System.Drawing.Size(355, 171)
            Me.Image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Me.Image3.TabIndex = 213
            Me.Image3.TabStop = False
            Me.Image3.Visible = False
            '
            'Label3
            '
            Me._Label3_24.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_24.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_24.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_24.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_24, CType(24, Short))
            Me._Label3_24.Location = New System.Drawing.Point(230, 215)
            Me._Label3_24.Name = "_Label3_24"
            Me._Label3_24.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_24.Size = New System.Drawing.Size(75, 15)
            Me._Label3_24.TabIndex = 106
            Me._Label3_24.Text = "   q(кг/м):"
            Me._Label3_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me._Label3_24.Visible = False
            '
            'Label3
            '
            Me._Label3_23.AutoSize = True
            Me._Label3_23.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_23.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_23.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_23.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_23, CType(23, Short))
            Me._Label3_23.Location = New System.Drawing.Point(126, 216)
            Me._Label3_23.Name = "_Label3_23"
            Me._Label3_23.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_23.Size = New System.Drawing.Size(59, 17)
            Me._Label3_23.TabIndex = 102
            Me._Label3_23.Text = "Qh0(кг):"
            Me._Label3_23.Visible = False
            '
            'Label3
            '
            Me._Label3_11.AutoSize = True
            Me._Label3_11.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_11.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_11.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_11, CType(11, Short))
            Me._Label3_11.Location = New System.Drawing.Point(9, 216)
            Me._Label3_11.Name = "_Label3_11"
            Me._Label3_11.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_11.Size = New System.Drawing.Size(70, 17)
            Me._Label3_11.TabIndex = 20
            Me._Label3_11.Text = "Qmax(кг):"
            Me._Label3_11.Visible = False
            '
            'Label3
            '
            Me._Label3_10.AutoSize = True
            Me._Label3_10.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_10.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_10.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_10, CType(10, Short))
            Me._Label3_10.Location = New System.Drawing.Point(61, 240)
            Me._Label3_10.Name = "_Label3_10"
            Me._Label3_10.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_10.Size = New System.Drawing.Size(71, 17)
            Me._Label3_10.TabIndex = 19
            Me._Label3_10.Text = "M(кг*см):"
            Me._Label3_10.Visible = False
            '
            'Label3
            '
            Me._Label3_8.AutoSize = True
            Me._Label3_8.BackColor = System.Drawing.SystemColors.Control
            Me._Label3_8.Cursor = System.Windows.Forms.Cursors.Default
            Me._Label3_8.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me._Label3_8.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Label3.SetIndex(Me._Label3_8, CType(8, Short))
            Me._Label3_8.Location = New System.Drawing.Point(244, 168)
            Me._Label3_8.Name = "_Label3_8"
            Me._Label3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me._Label3_8.Size = New System.Drawing.Size(62, 16)
            Me._Label3_8.TabIndex = 16
            Me._Label3_8.Text = "Шаг(см):"
            Me._Label3_8.Visible = False
            '
            'Timer12
            '
            Me.Timer12.SetIndex(Me._Timer12_2, CType(2, Short))
            Me._Timer12_2.Interval = 10
            '
            'Timer1
            '
            Me.Timer1.Interval = 1
            '
            'Timer12
            '
            Me.Timer12.SetIndex(Me._Timer12_1, CType(1, Short))
            Me._Timer12_1.Interval = 3000
            '
            'Timer12
            '
            Me.Timer12.SetIndex(Me._Timer12_0, CType(0, Short))
            Me._Timer12_0.Interval = 1000
            '
            'Timer11
            '
            Me.Timer11.Interval = 40000
            '
            'Frame2
            '
            Me.Frame2.BackColor = System.Drawing.SystemColors.Control
            Me.Frame2.Controls.Add(Me._cmdrasch_0)
            Me.Frame2.Controls.Add(Me.Command6)
            Me.Frame2.Controls.Add(Me.Command5)
            Me.Frame2.Controls.Add(Me.Command3)
            Me.Frame2.Controls.Add(Me._Option3_15)
            Me.Frame2.Controls.Add(Me._Option3_14)
            Me.Frame2.Controls.Add(Me._Option3_13)
            Me.Frame2.Controls.Add(Me._Option3_12)
            Me.Frame2.Controls.Add(Me._Option3_11)
            Me.Frame2.Controls.Add(Me._Option3_10)
            Me.Frame2.Controls.Add(Me._Option3_9)
            Me.Frame2.Controls.Add(Me._Option3_8)
            Me.Frame2.Controls.Add(Me._Option3_7)
            Me.Frame2.Controls.Add(Me._Option3_6)
            Me.Frame2.Controls.Add(Me._cmdrasch_1)
            Me.Frame2.Controls.Add(Me._Option3_5)
            Me.Frame2.Controls.Add(Me._Option3_4)
            Me.Frame2.Controls.Add(Me._Option3_3)
            Me.Frame2.Controls.Add(Me._Option3_2)
            Me.Frame2.Controls.Add(Me._Option3_1)
            Me.Frame2.Controls.Add(Me._Option3_0)
            Me.Frame2.Controls.Add(Me._Text1_21)
            Me.Frame2.Controls.Add(Me.Option2)
            Me.Frame2.Controls.Add(Me.Option1)
            Me.Frame2.Controls.Add(Me.Check1)
            Me.Frame2.Controls.Add(Me._Text1_14)
            Me.Frame2.Controls.Add(Me._Text1_13)
            Me.Frame2.Controls.Add(Me._Text1_12)
            Me.Frame2.Controls.Add(Me.Command2)
            Me.Frame2.Controls.Add(Me.Text4)
            Me.Frame2.Controls.Add(Me.Text3)
            Me.Frame2.Controls.Add(Me.Text6)
            Me.Frame2.Controls.Add(Me.rasch_prolet)
            Me.Frame2.Controls.Add(Me._Label3_16)
            Me.Frame2.Controls.Add(Me.Label11)
            Me.Frame2.Controls.Add(Me._Label3_2)
            Me.Frame2.Controls.Add(Me.Label10)
            Me.Frame2.Controls.Add(Me.Label9)
            Me.Frame2.Controls.Add(Me.Label8)
            Me.Frame2.Controls.Add(Me.Label7)
            Me.Frame2.Controls.Add(Me.cmd2)
            Me.Frame2.Enabled = False
            Me.Frame2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Frame2.Location = New System.Drawing.Point(384, 25)
            Me.Frame2.Name = "Frame2"
            Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Frame2.Size = New System.Drawing.Size(264, 258)
            Me.Frame2.TabIndex = 3
            Me.Frame2.TabStop = False
            Me.Frame2.Text = "Армирование (нижняя)"
            '
            'Command6
            '
            Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Command6.Location = New System.Drawing.Point(171, 235)
            Me.Command6.Name = "Command6"
            Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Command6.Size = New System.Drawing.Size(88, 19)
            Me.Command6.TabIndex = 119
            Me.Command6.Text = "Поперечная"
            Me.Command6.UseVisualStyleBackColor = False
            '
            'Command5
            '
            Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
            Me.Command5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
            Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Option3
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
            'Label3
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
            Me._Label3_16.Size = New System.Drawing.Size(33, 16)
            Me._Label3_16.TabIndex = 61
            Me._Label3_16.Text = "Кол:"
            '
            'Label3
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
            Me._Label3_2.Size = New System.Drawing.Size(70, 16)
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
            'hthy
            '
            Me.hthy.SetIndex(Me._hthy_0, CType(0, Short))
            Me._hthy_0.Name = "_hthy_0"
            Me._hthy_0.Size = New System.Drawing.Size(686, 26)
            Me._hthy_0.Text = "3.4 - Коэффициент ползучести бетона (фb,cr - табл.6.12 СП63.13330.2018)"
            '
            'hthy
            '
            Me.hthy.SetIndex(Me._hthy_2, CType(2, Short))
            Me._hthy_2.Name = "_hthy_2"
            Me._hthy_2.Size = New System.Drawing.Size(686, 26)
            Me._hthy_2.Text = "0.0035 - Относительные деформации сжатого бетона (Eb2 - п.6.1.20 СП63.13330.2018)"
            '
            'hthy
            '
            Me.hthy.SetIndex(Me._hthy_4, CType(4, Short))
            Me._hthy_4.Name = "_hthy_4"
            Me._hthy_4.Size = New System.Drawing.Size(686, 26)
            Me._hthy_4.Text = "0.8 - Характеристика сжатой зоны бетона (w - п.8.1.6 СП63.13330.2018)"
            '
            'kprklkf
            '
            Me._kprklkf_2.Checked = True
            Me._kprklkf_2.CheckState = System.Windows.Forms.CheckState.Checked
            Me.kprklkf.SetIndex(Me._kprklkf_2, CType(2, Short))
            Me._kprklkf_2.Name = "_kprklkf_2"
            Me._kprklkf_2.Size = New System.Drawing.Size(996, 26)
            Me._kprklkf_2.Text = "Значение базового расстояния между трещинами ls всегда принимать не более 40ds и" &
        " 400мм (п.4.12 пособия к СП 52-101-2003)"
            Me._kprklkf_2.Visible = False
            '
            'kprklkf
            '
            Me.kprklkf.SetIndex(Me._kprklkf_3, CType(3, Short))
            Me._kprklkf_3.Name = "_kprklkf_3"
            Me._kprklkf_3.Size = New System.Drawing.Size(996, 26)
            Me._kprklkf_3.Text = "0.7 (мм) - Допустимая ширина непродолжительного раскрытия (неметал. арматура)"
            '
            'kprklkf
            '
            Me.kprklkf.SetIndex(Me._kprklkf_4, CType(4, Short))
            Me._kprklkf_4.Name = "_kprklkf_4"
            Me._kprklkf_4.Size = New System.Drawing.Size(996, 26)
            Me._kprklkf_4.Text = "0.5 (мм) - Допустимая ширина продолжительного раскрытия (неметал. арматура)"
            '
            'm
            '
            Me.m.SetIndex(Me._m_1, CType(1, Short))
            Me._m_1.Name = "_m_1"
            Me._m_1.Size = New System.Drawing.Size(686, 26)
            Me._m_1.Text = "Бетон В2.5"
            Me._m_1.Visible = False
            '
            'm
            '
            Me.m.SetIndex(Me._m_2, CType(2, Short))
            Me._m_2.Name = "_m_2"
            Me._m_2.Size = New System.Drawing.Size(686, 26)
            Me._m_2.Text = "Бетон В3.5"
            Me._m_2.Visible = False
            '
            'm
            '
            Me.m.SetIndex(Me._m_3, CType(3, Short))
            Me._m_3.Name = "_m_3"
            Me._m_3.Size = New System.Drawing.Size(686, 26)
            Me._m_3.Text = "Бетон В5"
            Me._m_3.Visible = False
            '
            'm
            '
            Me.m.SetIndex(Me._m_4, CType(4, Short))
            Me._m_4.Name = "_m_4"
            Me._m_4.Size = New System.Drawing.Size(686, 26)
            Me._m_4.Text = "Бетон В7.5"
            Me._m_4.Visible = False
            '
            'm
            '
            Me.m.SetIndex(Me._m_5, CType(5, Short))
            Me._m_5.Name = "_m_5"
            Me._m_5.Size = New System.Drawing.Size(686, 26)
            Me._m_5.Text = "Бетон В10"
            '
            'm
            '
            Me.m.SetIndex(Me._m_6, CType(6, Short))
            Me._m_6.Name = "_m_6"
            Me._m_6.Size = New System.Drawing.Size(686, 26)
            Me._m_6.Text = "Бетон В12.5"
            '
            'm
            '
            Me._m_7.Checked = True
            Me._m_7.CheckState = System.Windows.Forms.CheckState.Checked
            Me.m.SetIndex(Me._m_7, CType(7, Short))
            Me._m_7.Name = "_m_7"
            Me._m_7.Size = New System.Drawing.Size(686, 26)
            Me._m_7.Text = "Бетон В15"
            '
            'm
            '
            Me.m.SetIndex(Me._m_8, CType(8, Short))
            Me._m_8.Name = "_m_8"
            Me._m_8.Size = New System.Drawing.Size(686, 26)
            Me._m_8.Text = "Бетон В20"
            '
            'm
            '
            Me.m.SetIndex(Me._m_9, CType(9, Short))
            Me._m_9.Name = "_m_9"
            Me._m_9.Size = New System.Drawing.Size(686, 26)
            Me._m_9.Text = "Бетон В25"
            '
            'm
            '
            Me.m.SetIndex(Me._m_10, CType(10, Short))
            Me._m_10.Name = "_m_10"
            Me._m_10.Size = New System.Drawing.Size(686, 26)
            Me._m_10.Text = "Бетон В30"
            '
            'm
            '
            Me.m.SetIndex(Me._m_11, CType(11, Short))
            Me._m_11.Name = "_m_11"
            Me._m_11.Size = New System.Drawing.Size(686, 26)
            Me._m_11.Text = "Бетон В35"
            '
            'm
            '
            Me.m.SetIndex(Me._m_12, CType(12, Short))
            Me._m_12.Name = "_m_12"
            Me._m_12.Size = New System.Drawing.Size(686, 26)
            Me._m_12.Text = "Бетон В40"
            '
            'm
            '
            Me.m.SetIndex(Me._m_13, CType(13, Short))
            Me._m_13.Name = "_m_13"
            Me._m_13.Size = New System.Drawing.Size(686, 26)
            Me._m_13.Text = "Бетон В45"
            '
            'm
            '
            Me.m.SetIndex(Me._m_14, CType(14, Short))
            Me._m_14.Name = "_m_14"
            Me._m_14.Size = New System.Drawing.Size(686, 26)
            Me._m_14.Text = "Бетон В50"
            '
            'm
            '
            Me.m.SetIndex(Me._m_15, CType(15, Short))
            Me._m_15.Name = "_m_15"
            Me._m_15.Size = New System.Drawing.Size(686, 26)
            Me._m_15.Text = "Бетон В55"
            '
            'm
            '
            Me.m.SetIndex(Me._m_16, CType(16, Short))
            Me._m_16.Name = "_m_16"
            Me._m_16.Size = New System.Drawing.Size(686, 26)
            Me._m_16.Text = "Бетон В60"
            '
            'm
            '
            Me.m.SetIndex(Me._m_17, CType(17, Short))
            Me._m_17.Name = "_m_17"
            Me._m_17.Size = New System.Drawing.Size(686, 26)
            Me._m_17.Text = "Задать"
            '
            'mn_progib
            '
            Me._mn_progib_0.Checked = True
            Me._mn_progib_0.CheckState = System.Windows.Forms.CheckState.Checked
            Me.mn_progib.SetIndex(Me._mn_progib_0, CType(0, Short))
            Me._mn_progib_0.Name = "_mn_progib_0"
            Me._mn_progib_0.Size = New System.Drawing.Size(737, 26)
            Me._mn_progib_0.Text = "Выполнять расчет по прогибу"
            '
            'mn_progib
            '
            Me.mn_progib.SetIndex(Me._mn_progib_1, CType(1, Short))
            Me._mn_progib_1.Name = "_mn_progib_1"
            Me._mn_progib_1.Size = New System.Drawing.Size(737, 26)
            Me._mn_progib_1.Text = "Выполнять расчет на огнестойкость"
            '
            'mnuspravka
            '
            Me.mnuspravka.SetIndex(Me._mnuspravka_1, CType(1, Short))
            Me._mnuspravka_1.Name = "_mnuspravka_1"
            Me._mnuspravka_1.Size = New System.Drawing.Size(456, 26)
            Me._mnuspravka_1.Text = "Открыть СП63.13330.2018"
            Me._mnuspravka_1.Visible = False
            '
            'mnuspravka
            '
            Me.mnuspravka.SetIndex(Me._mnuspravka_2, CType(2, Short))
            Me._mnuspravka_2.Name = "_mnuspravka_2"
            Me._mnuspravka_2.Size = New System.Drawing.Size(456, 26)
            Me._mnuspravka_2.Text = "Помощь по работе с программой"
            '
            'mnuspravka3
            '
            Me.mnuspravka3.SetIndex(Me._mnuspravka3_4, CType(4, Short))
            Me._mnuspravka3_4.Name = "_mnuspravka3_4"
            Me._mnuspravka3_4.Size = New System.Drawing.Size(456, 26)
            Me._mnuspravka3_4.Text = "О программе"
            '
            'mnuspravka3
            '
            Me.mnuspravka3.SetIndex(Me._mnuspravka3_5, CType(5, Short))
            Me._mnuspravka3_5.Name = "_mnuspravka3_5"
            Me._mnuspravka3_5.Size = New System.Drawing.Size(456, 26)
            Me._mnuspravka3_5.Text = "На сайт ELDERIA"
            '
            'rt1
            '
            Me.rt1.SetIndex(Me._rt1_0, CType(0, Short))
            Me._rt1_0.Name = "_rt1_0"
            Me._rt1_0.Size = New System.Drawing.Size(503, 26)
            Me._rt1_0.Text = "В закрытых помещениях при нормал. и пониж. влажности"
            '
            'rt1
            '
            Me.rt1.SetIndex(Me._rt1_1, CType(1, Short))
            Me._rt1_1.Name = "_rt1_1"
            Me._rt1_1.Size = New System.Drawing.Size(503, 26)
            Me._rt1_1.Text = "В закрытых помещениях при повышенной влажности"
            '
            'rt1
            '
            Me._rt1_2.Checked = True
            Me._rt1_2.CheckState = System.Windows.Forms.CheckState.Checked
            Me.rt1.SetIndex(Me._rt1_2, CType(2, Short))
            Me._rt1_2.Name = "_rt1_2"
            Me._rt1_2.Size = New System.Drawing.Size(503, 26)
            Me._rt1_2.Text = "На открытом воздухе"
            '
            'rt1
            '
            Me.rt1.SetIndex(Me._rt1_3, CType(3, Short))
            Me._rt1_3.Name = "_rt1_3"
            Me._rt1_3.Size = New System.Drawing.Size(503, 26)
            Me._rt1_3.Text = "В грунте, в фундаментах при наличии подготовки"
            '
            'rt1
            '
            Me.rt1.SetIndex(Me._rt1_4, CType(4, Short))
            Me._rt1_4.Name = "_rt1_4"
            Me._rt1_4.Size = New System.Drawing.Size(503, 26)
            Me._rt1_4.Text = "В грунте при отсутствии подготовки"
            Me._rt1_4.Visible = False
            '
            'MainMenu1
            '
            Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
            Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile, Me.mnbe, Me.frgr, Me.dop, Me.poper, Me.mntre, Me.mn_progib1, Me.dsf, Me.mnuplt, Me.mnuspravka1, Me.kl})
            Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
            Me.MainMenu1.Name = "MainMenu1"
            Me.MainMenu1.Size = New System.Drawing.Size(1187, 28)
            Me.MainMenu1.TabIndex = 258
            '
            'mnufile
            '
            Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOPEN, Me.ап, Me.mnuSAVE, Me.mnuSAVEAS, Me.ToolStripSeparator11, Me.m_papka})
            Me.mnufile.Name = "mnufile"
            Me.mnufile.Size = New System.Drawing.Size(59, 24)
            Me.mnufile.Text = "Файл"
            '
            'mnuOPEN
            '
            Me.mnuOPEN.Name = "mnuOPEN"
            Me.mnuOPEN.Size = New System.Drawing.Size(347, 26)
            Me.mnuOPEN.Text = "Открыть файл"
            '
            'ап
            '
            Me.ап.Name = "ап"
            Me.ап.Size = New System.Drawing.Size(344, 6)
            '
            'mnuSAVE
            '
            Me.mnuSAVE.Name = "mnuSAVE"
            Me.mnuSAVE.Size = New System.Drawing.Size(347, 26)
            Me.mnuSAVE.Text = "Сохранить файл"
            '
            'mnuSAVEAS
            '
            Me.mnuSAVEAS.Name = "mnuSAVEAS"
            Me.mnuSAVEAS.Size = New System.Drawing.Size(347, 26)
            Me.mnuSAVEAS.Text = "Сохранить файл как"
            '
            'ToolStripSeparator11
            '
            Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
            Me.ToolStripSeparator11.Size = New System.Drawing.Size(344, 6)
            '
            'm_papka
            '
            Me.m_papka.Image = CType(resources.GetObject("m_papka.Image"), System.Drawing.Image)
            Me.m_papka.Name = "m_papka"
            Me.m_papka.Size = New System.Drawing.Size(347, 26)
            Me.m_papka.Text = "Открыть рабочую папку программы"
            '
            'mnbe
            '
            Me.mnbe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._m_1, Me._m_2, Me._m_3, Me._m_4, Me._m_5, Me._m_6, Me._m_7, Me._m_8, Me._m_9, Me._m_10, Me._m_11, Me._m_12, Me._m_13, Me._m_14, Me._m_15, Me._m_16, Me._m_17, Me.fnhn, Me.kur, Me._hthy_0, Me._hthy_2, Me._hthy_4})
            Me.mnbe.Name = "mnbe"
            Me.mnbe.Size = New System.Drawing.Size(64, 24)
            Me.mnbe.Text = "Бетон"
            '
            'fnhn
            '
            Me.fnhn.Name = "fnhn"
            Me.fnhn.Size = New System.Drawing.Size(683, 6)
            '
            'kur
            '
            Me.kur.Name = "kur"
            Me.kur.Size = New System.Drawing.Size(686, 26)
            Me.kur.Text = "0.9 - Коэффициент условий работы (yb)"
            '
            'frgr
            '
            Me.frgr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.usv, Me.tgr, Me.rtee, Me.rhyh, Me.ere, Me.fd, Me.dfr, Me.efr, Me.mnvrprt, Me._mn_progib_0, Me._mn_progib_1, Me.ytyj, Me.hrthdcd, Me.gfbfn, Me.nnn, Me.iweiu, Me.xxx0, Me.xxx1, Me.xxx2, Me.yjyhj, Me.bzda, Me.thwrth, Me.vnecent_sluch, Me.ToolStripSeparator6, Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem})
            Me.frgr.Name = "frgr"
            Me.frgr.Size = New System.Drawing.Size(68, 24)
            Me.frgr.Text = "Расчет"
            '
            'usv
            '
            Me.usv.Checked = True
            Me.usv.CheckState = System.Windows.Forms.CheckState.Checked
            Me.usv.Name = "usv"
            Me.usv.Size = New System.Drawing.Size(737, 26)
            Me.usv.Text = "Учитывать собственный вес"
            '
            'tgr
            '
            Me.tgr.Name = "tgr"
            Me.tgr.Size = New System.Drawing.Size(734, 6)
            '
            'rtee
            '
            Me.rtee.Name = "rtee"
            Me.rtee.Size = New System.Drawing.Size(737, 26)
            Me.rtee.Text = "Выполнить расчет по проценту армирования"
            '
            'rhyh
            '
            Me.rhyh.Name = "rhyh"
            Me.rhyh.Size = New System.Drawing.Size(737, 26)
            Me.rhyh.Text = "Выполнить расчет эквивалентного армирования"
            '
            'ere
            '
            Me.ere.Name = "ere"
            Me.ere.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
            Me.ere.Size = New System.Drawing.Size(737, 26)
            Me.ere.Text = "Выполнить расчет с отчетом"
            '
            'fd
            '
            Me.fd.Name = "fd"
            Me.fd.Size = New System.Drawing.Size(734, 6)
            '
            'dfr
            '
            Me.dfr.Checked = True
            Me.dfr.CheckState = System.Windows.Forms.CheckState.Checked
            Me.dfr.Name = "dfr"
            Me.dfr.Size = New System.Drawing.Size(737, 26)
            Me.dfr.Text = "Выполнять расчет на продольное армирование"
            '
            'efr
            '
            Me.efr.Checked = True
            Me.efr.CheckState = System.Windows.Forms.CheckState.Checked
            Me.efr.Name = "efr"
            Me.efr.Size = New System.Drawing.Size(737, 26)
            Me.efr.Text = "Выполнять расчет на поперечное армирование"
            '
            'mnvrprt
            '
            Me.mnvrprt.Checked = True
            Me.mnvrprt.CheckState = System.Windows.Forms.CheckState.Checked
            Me.mnvrprt.Name = "mnvrprt"
            Me.mnvrprt.Size = New System.Drawing.Size(737, 26)
            Me.mnvrprt.Text = "Выполнять расчет по раскрытию трещин"
            '
            'ytyj
            '
            Me.ytyj.Name = "ytyj"
            Me.ytyj.Size = New System.Drawing.Size(734, 6)
            '
            'hrthdcd
            '
            Me.hrthdcd.Name = "hrthdcd"
            Me.hrthdcd.Size = New System.Drawing.Size(737, 26)
            Me.hrthdcd.Text = "Подбирать армирование с учетом прогиба"
            '
            'gfbfn
            '
            Me.gfbfn.Name = "gfbfn"
            Me.gfbfn.Size = New System.Drawing.Size(734, 6)
            '
            'nnn
            '
            Me.nnn.Name = "nnn"
            Me.nnn.Size = New System.Drawing.Size(737, 26)
            Me.nnn.Text = "Наблюдать подбор сечения (замедляет процесс)"
            '
            'iweiu
            '
            Me.iweiu.Name = "iweiu"
            Me.iweiu.Size = New System.Drawing.Size(734, 6)
            '
            'xxx0
            '
            Me.xxx0.Name = "xxx0"
            Me.xxx0.Size = New System.Drawing.Size(737, 26)
            Me.xxx0.Text = "При подборе сечения высота h неизменна"
            '
            'xxx1
            '
            Me.xxx1.Name = "xxx1"
            Me.xxx1.Size = New System.Drawing.Size(737, 26)
            Me.xxx1.Text = "При подборе сечения ширина b неизменна"
            '
            'xxx2
            '
            Me.xxx2.Name = "xxx2"
            Me.xxx2.Size = New System.Drawing.Size(737, 26)
            Me.xxx2.Text = "Подбирать сечение с конструктивным поперечным армированием"
            '
            'yjyhj
            '
            Me.yjyhj.Name = "yjyhj"
            Me.yjyhj.Size = New System.Drawing.Size(734, 6)
            '
            'bzda
            '
            Me.bzda.Name = "bzda"
            Me.bzda.Size = New System.Drawing.Size(737, 26)
            Me.bzda.Text = "Расчет базовой длины анкеровки п.10.3.24 СП63.13330.2018 и п.8.2.17 СП 295.13258" &
        "00.2017"
            '
            'thwrth
            '
            Me.thwrth.Name = "thwrth"
            Me.thwrth.Size = New System.Drawing.Size(734, 6)
            '
            'vnecent_sluch
            '
            Me.vnecent_sluch.Name = "vnecent_sluch"
            Me.vnecent_sluch.Size = New System.Drawing.Size(737, 26)
            Me.vnecent_sluch.Text = "Внецетренно сжатый элемент является элементом статически неопределимой конструкц" &
        "ии"
            '
            'ToolStripSeparator6
            '
            Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
            Me.ToolStripSeparator6.Size = New System.Drawing.Size(734, 6)
            '
            'ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem
            '
            Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Image = CType(resources.GetObject("ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Image"), System.Drawing.Image)
            Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Name = "ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem"
            Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
            Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Size = New System.Drawing.Size(737, 26)
            Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Text = "Используемый сортамент арматуры по диаметрам"
            '
            'dop
            '
            Me.dop.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.gs, Me.shp1, Me.shp, Me.fgdgr, Me.ksst, Me.krst, Me.dgh, Me.hkdj, Me.t319, Me.hkdjs, Me.fgrtt, Me.errtg, Me.ergr, Me.kjjhgb, Me.ktre, Me.jhggyugu, Me.arz, Me.rfergtrg, Me.pra, Me.m_pr63, Me.rger, Me.qqq, Me.www, Me.gdfgh, Me.eee, Me.jdhue, Me.kdm, Me.hdurr, Me.hdurr1, Me.Rtgw, Me.rszo})
            Me.dop.Name = "dop"
        End Sub
    End Class
End Namespace
