Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart5()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
		Me._Text7_26.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_26.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_26, CType(26, Short))
		Me._Text7_26.Location = New System.Drawing.Point(346, 369)
		Me._Text7_26.MaxLength = 0
		Me._Text7_26.Name = "_Text7_26"
		Me._Text7_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_26.Size = New System.Drawing.Size(46, 19)
		Me._Text7_26.TabIndex = 50
		Me._Text7_26.Visible = False
		Me._Text7_25.AcceptsReturn = True
		Me._Text7_25.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_25.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_25.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_25, CType(25, Short))
		Me._Text7_25.Location = New System.Drawing.Point(356, 373)
		Me._Text7_25.MaxLength = 0
		Me._Text7_25.Name = "_Text7_25"
		Me._Text7_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_25.Size = New System.Drawing.Size(46, 19)
		Me._Text7_25.TabIndex = 49
		Me._Text7_25.Visible = False
		Me._Text7_24.AcceptsReturn = True
		Me._Text7_24.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_24, CType(24, Short))
		Me._Text7_24.Location = New System.Drawing.Point(353, 373)
		Me._Text7_24.MaxLength = 0
		Me._Text7_24.Name = "_Text7_24"
		Me._Text7_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_24.Size = New System.Drawing.Size(46, 19)
		Me._Text7_24.TabIndex = 48
		Me._Text7_24.Visible = False
		Me._Text7_23.AcceptsReturn = True
		Me._Text7_23.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_23.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_23.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_23, CType(23, Short))
		Me._Text7_23.Location = New System.Drawing.Point(355, 374)
		Me._Text7_23.MaxLength = 0
		Me._Text7_23.Name = "_Text7_23"
		Me._Text7_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_23.Size = New System.Drawing.Size(46, 19)
		Me._Text7_23.TabIndex = 47
		Me._Text7_23.Text = "1"
		Me._Text7_23.Visible = False
		Me._Text7_22.AcceptsReturn = True
		Me._Text7_22.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_22.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_22.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_22, CType(22, Short))
		Me._Text7_22.Location = New System.Drawing.Point(349, 369)
		Me._Text7_22.MaxLength = 0
		Me._Text7_22.Name = "_Text7_22"
		Me._Text7_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_22.Size = New System.Drawing.Size(46, 19)
		Me._Text7_22.TabIndex = 46
		Me._Text7_22.Text = "1"
		Me._Text7_22.Visible = False
		Me._Text7_21.AcceptsReturn = True
		Me._Text7_21.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_21.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_21.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_21, CType(21, Short))
		Me._Text7_21.Location = New System.Drawing.Point(357, 368)
		Me._Text7_21.MaxLength = 0
		Me._Text7_21.Name = "_Text7_21"
		Me._Text7_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_21.Size = New System.Drawing.Size(46, 19)
		Me._Text7_21.TabIndex = 45
		Me._Text7_21.Visible = False
		Me._Text7_20.AcceptsReturn = True
		Me._Text7_20.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_20, CType(20, Short))
		Me._Text7_20.Location = New System.Drawing.Point(354, 371)
		Me._Text7_20.MaxLength = 0
		Me._Text7_20.Name = "_Text7_20"
		Me._Text7_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_20.Size = New System.Drawing.Size(46, 19)
		Me._Text7_20.TabIndex = 44
		Me._Text7_20.Text = "1"
		Me._Text7_20.Visible = False
		Me._Text7_19.AcceptsReturn = True
		Me._Text7_19.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_19, CType(19, Short))
		Me._Text7_19.Location = New System.Drawing.Point(364, 366)
		Me._Text7_19.MaxLength = 0
		Me._Text7_19.Name = "_Text7_19"
		Me._Text7_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_19.Size = New System.Drawing.Size(46, 19)
		Me._Text7_19.TabIndex = 43
		Me._Text7_19.Visible = False
		Me._Text7_18.AcceptsReturn = True
		Me._Text7_18.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_18, CType(18, Short))
		Me._Text7_18.Location = New System.Drawing.Point(361, 374)
		Me._Text7_18.MaxLength = 0
		Me._Text7_18.Name = "_Text7_18"
		Me._Text7_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_18.Size = New System.Drawing.Size(46, 19)
		Me._Text7_18.TabIndex = 42
		Me._Text7_18.Visible = False
		Me._Text7_17.AcceptsReturn = True
		Me._Text7_17.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_17, CType(17, Short))
		Me._Text7_17.Location = New System.Drawing.Point(363, 368)
		Me._Text7_17.MaxLength = 0
		Me._Text7_17.Name = "_Text7_17"
		Me._Text7_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_17.Size = New System.Drawing.Size(46, 19)
		Me._Text7_17.TabIndex = 41
		Me._Text7_17.Text = "1"
		Me._Text7_17.Visible = False
		Me._Text7_16.AcceptsReturn = True
		Me._Text7_16.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_16, CType(16, Short))
		Me._Text7_16.Location = New System.Drawing.Point(353, 373)
		Me._Text7_16.MaxLength = 0
		Me._Text7_16.Name = "_Text7_16"
		Me._Text7_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_16.Size = New System.Drawing.Size(46, 19)
		Me._Text7_16.TabIndex = 40
		Me._Text7_16.Visible = False
		Me._Text7_15.AcceptsReturn = True
		Me._Text7_15.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_15, CType(15, Short))
		Me._Text7_15.Location = New System.Drawing.Point(358, 367)
		Me._Text7_15.MaxLength = 0
		Me._Text7_15.Name = "_Text7_15"
		Me._Text7_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_15.Size = New System.Drawing.Size(46, 19)
		Me._Text7_15.TabIndex = 39
		Me._Text7_15.Visible = False
		Me._Text7_14.AcceptsReturn = True
		Me._Text7_14.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_14, CType(14, Short))
		Me._Text7_14.Location = New System.Drawing.Point(354, 362)
		Me._Text7_14.MaxLength = 0
		Me._Text7_14.Name = "_Text7_14"
		Me._Text7_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_14.Size = New System.Drawing.Size(46, 19)
		Me._Text7_14.TabIndex = 38
		Me._Text7_14.Text = "1"
		Me._Text7_14.Visible = False
		Me._Text7_13.AcceptsReturn = True
		Me._Text7_13.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_13, CType(13, Short))
		Me._Text7_13.Location = New System.Drawing.Point(361, 370)
		Me._Text7_13.MaxLength = 0
		Me._Text7_13.Name = "_Text7_13"
		Me._Text7_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_13.Size = New System.Drawing.Size(46, 19)
		Me._Text7_13.TabIndex = 37
		Me._Text7_13.Visible = False
		Me._Text7_12.AcceptsReturn = True
		Me._Text7_12.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_12, CType(12, Short))
		Me._Text7_12.Location = New System.Drawing.Point(359, 370)
		Me._Text7_12.MaxLength = 0
		Me._Text7_12.Name = "_Text7_12"
		Me._Text7_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_12.Size = New System.Drawing.Size(46, 19)
		Me._Text7_12.TabIndex = 36
		Me._Text7_12.Visible = False
		Me._Text7_11.AcceptsReturn = True
		Me._Text7_11.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_11, CType(11, Short))
		Me._Text7_11.Location = New System.Drawing.Point(359, 368)
		Me._Text7_11.MaxLength = 0
		Me._Text7_11.Name = "_Text7_11"
		Me._Text7_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_11.Size = New System.Drawing.Size(46, 19)
		Me._Text7_11.TabIndex = 35
		Me._Text7_11.Text = "1"
		Me._Text7_11.Visible = False
		Me._Text7_10.AcceptsReturn = True
		Me._Text7_10.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_10, CType(10, Short))
		Me._Text7_10.Location = New System.Drawing.Point(365, 371)
		Me._Text7_10.MaxLength = 0
		Me._Text7_10.Name = "_Text7_10"
		Me._Text7_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_10.Size = New System.Drawing.Size(46, 19)
		Me._Text7_10.TabIndex = 34
		Me._Text7_10.Visible = False
		Me._Text7_9.AcceptsReturn = True
		Me._Text7_9.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_9, CType(9, Short))
		Me._Text7_9.Location = New System.Drawing.Point(368, 370)
		Me._Text7_9.MaxLength = 0
		Me._Text7_9.Name = "_Text7_9"
		Me._Text7_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_9.Size = New System.Drawing.Size(46, 19)
		Me._Text7_9.TabIndex = 33
		Me._Text7_9.Visible = False
		Me._Text7_8.AcceptsReturn = True
		Me._Text7_8.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_8, CType(8, Short))
		Me._Text7_8.Location = New System.Drawing.Point(363, 370)
		Me._Text7_8.MaxLength = 0
		Me._Text7_8.Name = "_Text7_8"
		Me._Text7_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_8.Size = New System.Drawing.Size(46, 19)
		Me._Text7_8.TabIndex = 32
		Me._Text7_8.Text = "1000"
		Me._Text7_8.Visible = False
		Me._Text7_7.AcceptsReturn = True
		Me._Text7_7.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_7, CType(7, Short))
		Me._Text7_7.Location = New System.Drawing.Point(368, 371)
		Me._Text7_7.MaxLength = 0
		Me._Text7_7.Name = "_Text7_7"
		Me._Text7_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_7.Size = New System.Drawing.Size(46, 19)
		Me._Text7_7.TabIndex = 31
		Me._Text7_7.Visible = False
		Me._Text7_6.AcceptsReturn = True
		Me._Text7_6.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_6, CType(6, Short))
		Me._Text7_6.Location = New System.Drawing.Point(361, 369)
		Me._Text7_6.MaxLength = 0
		Me._Text7_6.Name = "_Text7_6"
		Me._Text7_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_6.Size = New System.Drawing.Size(46, 19)
		Me._Text7_6.TabIndex = 30
		Me._Text7_6.Text = "1000"
		Me._Text7_6.Visible = False
		Me._Text7_5.AcceptsReturn = True
		Me._Text7_5.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_5, CType(5, Short))
		Me._Text7_5.Location = New System.Drawing.Point(359, 373)
		Me._Text7_5.MaxLength = 0
		Me._Text7_5.Name = "_Text7_5"
		Me._Text7_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_5.Size = New System.Drawing.Size(46, 19)
		Me._Text7_5.TabIndex = 29
		Me._Text7_5.Visible = False
		Me._Text7_4.AcceptsReturn = True
		Me._Text7_4.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_4, CType(4, Short))
		Me._Text7_4.Location = New System.Drawing.Point(355, 367)
		Me._Text7_4.MaxLength = 0
		Me._Text7_4.Name = "_Text7_4"
		Me._Text7_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_4.Size = New System.Drawing.Size(46, 19)
		Me._Text7_4.TabIndex = 28
		Me._Text7_4.Visible = False
		Me._Text7_3.AcceptsReturn = True
		Me._Text7_3.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_3, CType(3, Short))
		Me._Text7_3.Location = New System.Drawing.Point(356, 373)
		Me._Text7_3.MaxLength = 0
		Me._Text7_3.Name = "_Text7_3"
		Me._Text7_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_3.Size = New System.Drawing.Size(46, 19)
		Me._Text7_3.TabIndex = 27
		Me._Text7_3.Visible = False
		Me._Text7_2.AcceptsReturn = True
		Me._Text7_2.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_2, CType(2, Short))
		Me._Text7_2.Location = New System.Drawing.Point(364, 369)
		Me._Text7_2.MaxLength = 0
		Me._Text7_2.Name = "_Text7_2"
		Me._Text7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_2.Size = New System.Drawing.Size(46, 19)
		Me._Text7_2.TabIndex = 26
		Me._Text7_2.Visible = False
		Me._Text7_1.AcceptsReturn = True
		Me._Text7_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_1, CType(1, Short))
		Me._Text7_1.Location = New System.Drawing.Point(358, 370)
		Me._Text7_1.MaxLength = 0
		Me._Text7_1.Name = "_Text7_1"
		Me._Text7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_1.Size = New System.Drawing.Size(46, 19)
		Me._Text7_1.TabIndex = 25
		Me._Text7_1.Visible = False
		Me._Text7_0.AcceptsReturn = True
		Me._Text7_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text7_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_0, CType(0, Short))
		Me._Text7_0.Location = New System.Drawing.Point(367, 374)
		Me._Text7_0.MaxLength = 0
		Me._Text7_0.Name = "_Text7_0"
		Me._Text7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_0.Size = New System.Drawing.Size(46, 19)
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
		Me.Text2.Text = " 6" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & " 7" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & _
		" 8" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & " 9" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & _
		"10" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "12" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & _
		"14" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "16" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & _
		"18" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "20" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & _
		"22" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "25" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & _
		"28" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "32" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & _
		"36" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "40" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10)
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
		Me.Text7.SetIndex(_Text7_40, CType(40, Short))
		Me._Text7_40.Location = New System.Drawing.Point(48, 183)
		Me._Text7_40.MaxLength = 0
		Me._Text7_40.Name = "_Text7_40"
		Me._Text7_40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_40.Size = New System.Drawing.Size(204, 20)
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
		Me._Text7_35.Size = New System.Drawing.Size(100, 21)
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
		Me._Text7_34.Size = New System.Drawing.Size(100, 21)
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
		Me.TextBox38.Size = New System.Drawing.Size(100, 21)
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
		Me.TextBox39.Size = New System.Drawing.Size(100, 21)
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
		Me.TextBox37.Size = New System.Drawing.Size(100, 21)
		Me.TextBox37.TabIndex = 259
		Me.TextBox37.Visible = False
		Me._Text7_36.AcceptsReturn = True
		Me._Text7_36.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_36.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_36.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_36, CType(36, Short))
		Me._Text7_36.Location = New System.Drawing.Point(18, 40)
		Me._Text7_36.MaxLength = 0
		Me._Text7_36.Name = "_Text7_36"
		Me._Text7_36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_36.Size = New System.Drawing.Size(100, 21)
		Me._Text7_36.TabIndex = 170
		Me._Text7_36.Visible = False
		Me.txtSubkey.AcceptsReturn = True
		Me.txtSubkey.BackColor = System.Drawing.SystemColors.Window
		Me.txtSubkey.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSubkey.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtSubkey.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSubkey.Location = New System.Drawing.Point(-14, 92)
		Me.txtSubkey.MaxLength = 0
		Me.txtSubkey.Name = "txtSubkey"
		Me.txtSubkey.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSubkey.Size = New System.Drawing.Size(343, 21)
		Me.txtSubkey.TabIndex = 258
		Me.txtSubkey.Text = "HTML Editor"
		Me.txtSubkey.Visible = False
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
		Me.cboHKey.BackColor = System.Drawing.SystemColors.Window
		Me.cboHKey.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHKey.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHKey.Items.AddRange(New Object(){"EHBV\IL@>I\J>@EFKB"})
		Me.cboHKey.Location = New System.Drawing.Point(61, 91)
		Me.cboHKey.Name = "cboHKey"
		Me.cboHKey.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHKey.Size = New System.Drawing.Size(193, 23)
		Me.cboHKey.TabIndex = 256
		Me.cboHKey.Text = "EHBV\IL@>I\J>@EFKB"
		Me.cboHKey.Visible = False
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
		Me._Text7_33.AcceptsReturn = True
		Me._Text7_33.BackColor = System.Drawing.SystemColors.Window
		Me._Text7_33.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text7_33.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.SetIndex(_Text7_33, CType(33, Short))
		Me._Text7_33.Location = New System.Drawing.Point(26, 40)
		Me._Text7_33.MaxLength = 0
		Me._Text7_33.Name = "_Text7_33"
		Me._Text7_33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text7_33.Size = New System.Drawing.Size(46, 21)
		Me._Text7_33.TabIndex = 171
		Me._Text7_33.Text = "0"
		Me._Text7_33.Visible = False
		Me._Label3_34.BackColor = System.Drawing.Color.Yellow
		Me._Label3_34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Label3_34.Cursor = System.Windows.Forms.Cursors.Hand
		Me._Label3_34.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_34.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.SetIndex(_Label3_34, CType(34, Short))
		Me._Label3_34.Location = New System.Drawing.Point(273, 2)
		Me._Label3_34.Name = "_Label3_34"
		Me._Label3_34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_34.Size = New System.Drawing.Size(35, 16)
		Me._Label3_34.TabIndex = 252
		Me._Label3_34.Text = "Кф.и."
		Me._Label3_34.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Location = New System.Drawing.Point(15, 21)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(286, 170)
		Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image1.TabIndex = 253
		Me.Image1.TabStop = False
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
		Me.Pb2.Location = New System.Drawing.Point(6, 12)
		Me.Pb2.Name = "Pb2"
		Me.Pb2.Size = New System.Drawing.Size(335, 13)
		Me.Pb2.TabIndex = 151
		Me._Label13_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label13_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label13_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label13_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label13.SetIndex(_Label13_1, CType(1, Short))
		Me._Label13_1.Location = New System.Drawing.Point(78, 45)
		Me._Label13_1.Name = "_Label13_1"
		Me._Label13_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label13_1.Size = New System.Drawing.Size(186, 14)
		Me._Label13_1.TabIndex = 251
		Me._Label13_1.Text = "[-]"
		Me._Label13_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._Label13_0.AutoSize = True
		Me._Label13_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label13_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label13_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label13_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label13.SetIndex(_Label13_0, CType(0, Short))
		Me._Label13_0.Location = New System.Drawing.Point(9, 26)
		Me._Label13_0.Name = "_Label13_0"
		Me._Label13_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label13_0.Size = New System.Drawing.Size(13, 14)
		Me._Label13_0.TabIndex = 152
		Me._Label13_0.Text = ">"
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
		Me.Text5.Size = New System.Drawing.Size(360, 240)
		Me.Text5.TabIndex = 11
		Me.Text13.AcceptsReturn = True
		Me.Text13.BackColor = System.Drawing.SystemColors.Window
		Me.Text13.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text13.Location = New System.Drawing.Point(180, 258)
		Me.Text13.MaxLength = 0
		Me.Text13.Name = "Text13"
		Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text13.Size = New System.Drawing.Size(19, 14)
		Me.Text13.TabIndex = 156
		Me.Text13.Visible = False
		Me._Frame6_2.BackColor = System.Drawing.SystemColors.Control
		Me._Frame6_2.Controls.Add(Me.Command29)
		Me._Frame6_2.Controls.Add(Me.Text15)
		Me._Frame6_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Frame6_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.SetIndex(_Frame6_2, CType(2, Short))
		Me._Frame6_2.Location = New System.Drawing.Point(9, 99)
		Me._Frame6_2.Name = "_Frame6_2"
		Me._Frame6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame6_2.Size = New System.Drawing.Size(350, 73)
		Me._Frame6_2.TabIndex = 125
		Me._Frame6_2.TabStop = False
		Me._Frame6_2.Text = "Ответный ключ"
		Me._Frame6_2.Visible = False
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
		Me.Text15.Size = New System.Drawing.Size(332, 21)
		Me.Text15.TabIndex = 126
		Me._Label3_7.AutoSize = True
		Me._Label3_7.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_7, CType(7, Short))
		Me._Label3_7.Location = New System.Drawing.Point(132, 195)
		Me._Label3_7.Name = "_Label3_7"
		Me._Label3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_7.Size = New System.Drawing.Size(47, 15)
		Me._Label3_7.TabIndex = 212
		Me._Label3_7.Text = "Кф.д.ч.:"
		Me._Label3_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label3_7.Visible = False
		Me._Label3_4.AutoSize = True
		Me._Label3_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_4, CType(4, Short))
		Me._Label3_4.Location = New System.Drawing.Point(215, 195)
		Me._Label3_4.Name = "_Label3_4"
		Me._Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_4.Size = New System.Drawing.Size(112, 15)
		Me._Label3_4.TabIndex = 210
		Me._Label3_4.Text = "Коэф. расчет. длины:"
		Me._Label3_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me._Label3_4.Visible = False
		Me._Label3_3.AutoSize = True
		Me._Label3_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_3, CType(3, Short))
		Me._Label3_3.Location = New System.Drawing.Point(9, 195)
		Me._Label3_3.Name = "_Label3_3"
		Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_3.Size = New System.Drawing.Size(77, 15)
		Me._Label3_3.TabIndex = 207
		Me._Label3_3.Text = "Усилие N (т) :"
		Me._Label3_3.Visible = False
		Me._Label3_28.AutoSize = True
		Me._Label3_28.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_28.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_28.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_28, CType(28, Short))
		Me._Label3_28.Location = New System.Drawing.Point(170, 239)
		Me._Label3_28.Name = "_Label3_28"
		Me._Label3_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_28.Size = New System.Drawing.Size(47, 15)
		Me._Label3_28.TabIndex = 191
		Me._Label3_28.Text = "Кф.д.ч.:"
		Me._Label3_28.Visible = False
		Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
		Me.Image3.Location = New System.Drawing.Point(6, 18)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(355, 171)
		Me.Image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image3.TabIndex = 213
		Me.Image3.TabStop = False
		Me.Image3.Visible = False
		Me._Label3_24.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_24.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_24, CType(24, Short))
		Me._Label3_24.Location = New System.Drawing.Point(230, 215)
		Me._Label3_24.Name = "_Label3_24"
		Me._Label3_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_24.Size = New System.Drawing.Size(75, 15)
		Me._Label3_24.TabIndex = 106
		Me._Label3_24.Text = "   q(кг/м):"
		Me._Label3_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._Label3_24.Visible = False
		Me._Label3_23.AutoSize = True
		Me._Label3_23.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_23.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_23, CType(23, Short))
		Me._Label3_23.Location = New System.Drawing.Point(126, 216)
		Me._Label3_23.Name = "_Label3_23"
		Me._Label3_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_23.Size = New System.Drawing.Size(50, 15)
		Me._Label3_23.TabIndex = 102
		Me._Label3_23.Text = "Qh0(кг):"
		Me._Label3_23.Visible = False
		Me._Label3_11.AutoSize = True
		Me._Label3_11.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_11, CType(11, Short))
		Me._Label3_11.Location = New System.Drawing.Point(9, 216)
		Me._Label3_11.Name = "_Label3_11"
		Me._Label3_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_11.Size = New System.Drawing.Size(57, 15)
		Me._Label3_11.TabIndex = 20
		Me._Label3_11.Text = "Qmax(кг):"
		Me._Label3_11.Visible = False
		Me._Label3_10.AutoSize = True
		Me._Label3_10.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_10, CType(10, Short))
		Me._Label3_10.Location = New System.Drawing.Point(61, 240)
		Me._Label3_10.Name = "_Label3_10"
		Me._Label3_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_10.Size = New System.Drawing.Size(59, 15)
		Me._Label3_10.TabIndex = 19
		Me._Label3_10.Text = "M(кг*см):"
		Me._Label3_10.Visible = False
		Me._Label3_8.AutoSize = True
		Me._Label3_8.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_8.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label3_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(_Label3_8, CType(8, Short))
		Me._Label3_8.Location = New System.Drawing.Point(244, 168)
		Me._Label3_8.Name = "_Label3_8"
		Me._Label3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_8.Size = New System.Drawing.Size(50, 14)
		Me._Label3_8.TabIndex = 16
		Me._Label3_8.Text = "Шаг(см):"
		Me._Label3_8.Visible = False
		Me.Timer12.SetIndex(_Timer12_2, CType(2, Short))
		Me._Timer12_2.Interval = 10
		Me.Timer1.Interval = 1
		Me.Timer12.SetIndex(_Timer12_1, CType(1, Short))
		Me._Timer12_1.Interval = 3000
		Me.Timer12.SetIndex(_Timer12_0, CType(0, Short))
		Me._Timer12_0.Interval = 1000
		Me.Timer11.Enabled = True
		Me.Timer11.Interval = 40000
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
		Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
	End Sub
End Class
End Namespace
