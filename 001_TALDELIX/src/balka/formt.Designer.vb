Namespace balka
Partial Class formt
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formt))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command5 = New System.Windows.Forms.Button
		Me._Label3_29 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Check6 = New System.Windows.Forms.CheckBox
		Me.Frame14 = New System.Windows.Forms.GroupBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Command6 = New System.Windows.Forms.Button
		Me.Text14 = New System.Windows.Forms.TextBox
		Me.Text13 = New System.Windows.Forms.TextBox
		Me.Text12 = New System.Windows.Forms.TextBox
		Me.Text11 = New System.Windows.Forms.TextBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Check5 = New System.Windows.Forms.CheckBox
		Me.Frame13 = New System.Windows.Forms.GroupBox
		Me.p5 = New System.Windows.Forms.PictureBox
		Me.MSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame12 = New System.Windows.Forms.GroupBox
		Me.p4 = New System.Windows.Forms.PictureBox
		Me.MS2 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame11 = New System.Windows.Forms.GroupBox
		Me.p3 = New System.Windows.Forms.PictureBox
		Me.Check4 = New System.Windows.Forms.CheckBox
		Me.Frame8 = New System.Windows.Forms.GroupBox
		Me._Text8_4 = New System.Windows.Forms.TextBox
		Me._Text8_3 = New System.Windows.Forms.TextBox
		Me._Text8_2 = New System.Windows.Forms.TextBox
		Me._Text8_0 = New System.Windows.Forms.TextBox
		Me._Text8_1 = New System.Windows.Forms.TextBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Frame7 = New System.Windows.Forms.GroupBox
		Me._Option7_12 = New System.Windows.Forms.RadioButton
		Me._Option7_11 = New System.Windows.Forms.RadioButton
		Me._Option7_10 = New System.Windows.Forms.RadioButton
		Me._Option7_9 = New System.Windows.Forms.RadioButton
		Me._Option7_8 = New System.Windows.Forms.RadioButton
		Me._Option7_7 = New System.Windows.Forms.RadioButton
		Me._Option7_6 = New System.Windows.Forms.RadioButton
		Me.Frame15 = New System.Windows.Forms.GroupBox
		Me.Text10 = New System.Windows.Forms.TextBox
		Me.pb1 = New System.Windows.Forms.ProgressBar
		Me.Text9 = New System.Windows.Forms.TextBox
		Me.Text7 = New System.Windows.Forms.TextBox
		Me.Check3 = New System.Windows.Forms.CheckBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Frame9 = New System.Windows.Forms.GroupBox
		Me.Combo4 = New System.Windows.Forms.ComboBox
		Me.Text6 = New System.Windows.Forms.TextBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me.Command4 = New System.Windows.Forms.Button
		Me.Text5 = New System.Windows.Forms.TextBox
		Me.Command3 = New System.Windows.Forms.Button
		Me.Combo3 = New System.Windows.Forms.ComboBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Command2 = New System.Windows.Forms.Button
		Me.Label4 = New System.Windows.Forms.Label
		Me._Label3_0 = New System.Windows.Forms.Label
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.P1 = New System.Windows.Forms.PictureBox
		Me.Text30 = New System.Windows.Forms.TextBox
		Me.Frame10 = New System.Windows.Forms.GroupBox
		Me.p2 = New System.Windows.Forms.PictureBox
		Me._MS4_6 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS4_7 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS4_8 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS4_9 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS4_10 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS4_11 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS4_12 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS5_6 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS5_7 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS5_8 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS5_9 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS5_10 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS5_11 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._MS5_12 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.MS4 = New AxMSFlexGridArray.AxMSFlexGridArray(Me.components)
		Me.MS5 = New AxMSFlexGridArray.AxMSFlexGridArray(Me.components)
		Me.Option7 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Text8 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Frame1.SuspendLayout()
		Me.Frame14.SuspendLayout()
		Me.Frame13.SuspendLayout()
		CType(Me.p5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame12.SuspendLayout()
		CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame11.SuspendLayout()
		CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame8.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame9.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame2.SuspendLayout()
		CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame10.SuspendLayout()
		CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS4_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS4_7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS4_8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS4_9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS4_10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS4_11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS4_12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS5_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS5_7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS5_8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS5_9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS5_10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS5_11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._MS5_12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text8, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.Font = New System.Drawing.Font("Arial", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Image = CType(resources.GetObject("Command5.Image"), System.Drawing.Image)
		Me.Command5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Command5.Location = New System.Drawing.Point(843, 507)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(61, 85)
		Me.Command5.TabIndex = 38
		Me.Command5.Text = "Расчет" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "для" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "текущего" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "пролета"
		Me.Command5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Command5.UseVisualStyleBackColor = False
		'
		'_Label3_29
		'
		Me._Label3_29.AutoSize = True
		Me._Label3_29.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_29.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_29.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.SetIndex(Me._Label3_29, CType(29, Short))
		Me._Label3_29.Location = New System.Drawing.Point(75, 315)
		Me._Label3_29.Name = "_Label3_29"
		Me._Label3_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_29.Size = New System.Drawing.Size(113, 14)
		Me._Label3_29.TabIndex = 103
		Me._Label3_29.Text = "Расчетный пролет:"
		Me._Label3_29.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._Label3_29, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Check6)
		Me.Frame1.Controls.Add(Me.Frame14)
		Me.Frame1.Controls.Add(Me.Check5)
		Me.Frame1.Controls.Add(Me.Frame13)
		Me.Frame1.Controls.Add(Me.Frame12)
		Me.Frame1.Controls.Add(Me.Frame11)
		Me.Frame1.Controls.Add(Me.Check4)
		Me.Frame1.Controls.Add(Me.Command5)
		Me.Frame1.Controls.Add(Me.Frame8)
		Me.Frame1.Controls.Add(Me.Frame7)
		Me.Frame1.Controls.Add(Me.Frame3)
		Me.Frame1.Controls.Add(Me.Frame2)
		Me.Frame1.Controls.Add(Me.Frame10)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(6, 3)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(1174, 598)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'Check6
		'
		Me.Check6.BackColor = System.Drawing.SystemColors.Control
		Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check6.Location = New System.Drawing.Point(717, 552)
		Me.Check6.Name = "Check6"
		Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check6.Size = New System.Drawing.Size(120, 43)
		Me.Check6.TabIndex = 73
		Me.Check6.Text = "Расчет на заданные усилия"
		Me.Check6.UseVisualStyleBackColor = False
		'
		'Frame14
		'
		Me.Frame14.BackColor = System.Drawing.SystemColors.Control
		Me.Frame14.Controls.Add(Me.Text4)
		Me.Frame14.Controls.Add(Me.Command6)
		Me.Frame14.Controls.Add(Me.Text14)
		Me.Frame14.Controls.Add(Me.Text13)
		Me.Frame14.Controls.Add(Me.Text12)
		Me.Frame14.Controls.Add(Me.Text11)
		Me.Frame14.Controls.Add(Me.Label24)
		Me.Frame14.Controls.Add(Me.Label23)
		Me.Frame14.Controls.Add(Me.Label22)
		Me.Frame14.Controls.Add(Me.Label21)
		Me.Frame14.Enabled = False
		Me.Frame14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame14.Location = New System.Drawing.Point(519, 477)
		Me.Frame14.Name = "Frame14"
		Me.Frame14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame14.Size = New System.Drawing.Size(319, 76)
		Me.Frame14.TabIndex = 70
		Me.Frame14.TabStop = False
		Me.Frame14.Text = "Расчет на заданные усилия в нормальном сечении"
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.SystemColors.Window
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.Location = New System.Drawing.Point(190, -11)
		Me.Text4.MaxLength = 0
		Me.Text4.Name = "Text4"
		Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text4.Size = New System.Drawing.Size(73, 20)
		Me.Text4.TabIndex = 81
		Me.Text4.Visible = False
		'
		'Command6
		'
		Me.Command6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command6.Location = New System.Drawing.Point(198, 24)
		Me.Command6.Name = "Command6"
		Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command6.Size = New System.Drawing.Size(19, 21)
		Me.Command6.TabIndex = 80
		Me.Command6.Text = "?"
		Me.Command6.UseVisualStyleBackColor = False
		'
		'Text14
		'
		Me.Text14.AcceptsReturn = True
		Me.Text14.BackColor = System.Drawing.Color.White
		Me.Text14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text14.ForeColor = System.Drawing.Color.Black
		Me.Text14.Location = New System.Drawing.Point(270, 48)
		Me.Text14.MaxLength = 0
		Me.Text14.Name = "Text14"
		Me.Text14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text14.Size = New System.Drawing.Size(40, 20)
		Me.Text14.TabIndex = 78
		Me.Text14.Text = "0"
		'
		'Text13
		'
		Me.Text13.AcceptsReturn = True
		Me.Text13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text13.ForeColor = System.Drawing.Color.White
		Me.Text13.Location = New System.Drawing.Point(270, 24)
		Me.Text13.MaxLength = 0
		Me.Text13.Name = "Text13"
		Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text13.Size = New System.Drawing.Size(40, 20)
		Me.Text13.TabIndex = 76
		Me.Text13.Text = "0"
		'
		'Text12
		'
		Me.Text12.AcceptsReturn = True
		Me.Text12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text12.ForeColor = System.Drawing.Color.White
		Me.Text12.Location = New System.Drawing.Point(156, 24)
		Me.Text12.MaxLength = 0
		Me.Text12.Name = "Text12"
		Me.Text12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text12.Size = New System.Drawing.Size(40, 20)
		Me.Text12.TabIndex = 74
		Me.Text12.Text = "0"
		'
		'Text11
		'
		Me.Text11.AcceptsReturn = True
		Me.Text11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text11.ForeColor = System.Drawing.Color.White
		Me.Text11.Location = New System.Drawing.Point(54, 24)
		Me.Text11.MaxLength = 0
		Me.Text11.Name = "Text11"
		Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text11.Size = New System.Drawing.Size(40, 20)
		Me.Text11.TabIndex = 71
		Me.Text11.Text = "0"
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(6, 51)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(263, 14)
		Me.Label24.TabIndex = 79
		Me.Label24.Text = "Расстояние от сечения до ближайшей опоры,мм :"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(225, 27)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(38, 14)
		Me.Label23.TabIndex = 77
		Me.Label23.Text = "Т, тм :"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(111, 27)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(42, 14)
		Me.Label22.TabIndex = 75
		Me.Label22.Text = "М, тм :"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(9, 27)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(34, 13)
		Me.Label21.TabIndex = 72
		Me.Label21.Text = "Q, т :"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Check5
		'
		Me.Check5.BackColor = System.Drawing.SystemColors.Control
		Me.Check5.Checked = True
		Me.Check5.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check5.Location = New System.Drawing.Point(521, 552)
		Me.Check5.Name = "Check5"
		Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check5.Size = New System.Drawing.Size(194, 40)
		Me.Check5.TabIndex = 65
		Me.Check5.Text = "Отображать на эпюрах сечения с МАХ коэф. использования"
		Me.Check5.UseVisualStyleBackColor = False
		'
		'Frame13
		'
		Me.Frame13.BackColor = System.Drawing.SystemColors.Control
		Me.Frame13.Controls.Add(Me.p5)
		Me.Frame13.Controls.Add(Me.MSFlexGrid1)
		Me.Frame13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame13.Location = New System.Drawing.Point(9, 429)
		Me.Frame13.Name = "Frame13"
		Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame13.Size = New System.Drawing.Size(505, 153)
		Me.Frame13.TabIndex = 62
		Me.Frame13.TabStop = False
		Me.Frame13.Text = "Эпюра T (тм)"
		'
		'p5
		'
		Me.p5.BackColor = System.Drawing.Color.White
		Me.p5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.p5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.p5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.p5.Location = New System.Drawing.Point(12, 18)
		Me.p5.Name = "p5"
		Me.p5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.p5.Size = New System.Drawing.Size(481, 124)
		Me.p5.TabIndex = 63
		Me.p5.TabStop = False
		'
		'MSFlexGrid1
		'
		Me.MSFlexGrid1.Location = New System.Drawing.Point(72, 30)
		Me.MSFlexGrid1.Name = "MSFlexGrid1"
		Me.MSFlexGrid1.OcxState = CType(resources.GetObject("MSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.MSFlexGrid1.Size = New System.Drawing.Size(172, 94)
		Me.MSFlexGrid1.TabIndex = 64
		Me.MSFlexGrid1.Visible = False
		'
		'Frame12
		'
		Me.Frame12.BackColor = System.Drawing.SystemColors.Control
		Me.Frame12.Controls.Add(Me.p4)
		Me.Frame12.Controls.Add(Me.MS2)
		Me.Frame12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Frame12.Location = New System.Drawing.Point(9, 276)
		Me.Frame12.Name = "Frame12"
		Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame12.Size = New System.Drawing.Size(505, 153)
		Me.Frame12.TabIndex = 59
		Me.Frame12.TabStop = False
		Me.Frame12.Text = "Эпюра M (тм)"
		'
		'p4
		'
		Me.p4.BackColor = System.Drawing.Color.White
		Me.p4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.p4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.p4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.p4.Location = New System.Drawing.Point(12, 18)
		Me.p4.Name = "p4"
		Me.p4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.p4.Size = New System.Drawing.Size(481, 124)
		Me.p4.TabIndex = 60
		Me.p4.TabStop = False
		'
		'MS2
		'
		Me.MS2.Location = New System.Drawing.Point(72, 30)
		Me.MS2.Name = "MS2"
		Me.MS2.OcxState = CType(resources.GetObject("MS2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.MS2.Size = New System.Drawing.Size(172, 94)
		Me.MS2.TabIndex = 61
		Me.MS2.Visible = False
		'
		'Frame11
		'
		Me.Frame11.BackColor = System.Drawing.SystemColors.Control
		Me.Frame11.Controls.Add(Me.p3)
		Me.Frame11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Frame11.Location = New System.Drawing.Point(9, 123)
		Me.Frame11.Name = "Frame11"
		Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame11.Size = New System.Drawing.Size(505, 153)
		Me.Frame11.TabIndex = 57
		Me.Frame11.TabStop = False
		Me.Frame11.Text = "Эпюра Q (т)"
		'
		'p3
		'
		Me.p3.BackColor = System.Drawing.SystemColors.Window
		Me.p3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.p3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.p3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.p3.Location = New System.Drawing.Point(12, 18)
		Me.p3.Name = "p3"
		Me.p3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.p3.Size = New System.Drawing.Size(481, 124)
		Me.p3.TabIndex = 58
		Me.p3.TabStop = False
		'
		'Check4
		'
		Me.Check4.BackColor = System.Drawing.SystemColors.Control
		Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check4.Location = New System.Drawing.Point(846, 480)
		Me.Check4.Name = "Check4"
		Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check4.Size = New System.Drawing.Size(58, 22)
		Me.Check4.TabIndex = 39
		Me.Check4.Text = "Отчет"
		Me.Check4.UseVisualStyleBackColor = False
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me._Text8_4)
		Me.Frame8.Controls.Add(Me._Text8_3)
		Me.Frame8.Controls.Add(Me._Text8_2)
		Me.Frame8.Controls.Add(Me._Text8_0)
		Me.Frame8.Controls.Add(Me._Text8_1)
		Me.Frame8.Controls.Add(Me.Label19)
		Me.Frame8.Controls.Add(Me.Label11)
		Me.Frame8.Controls.Add(Me.Label10)
		Me.Frame8.Controls.Add(Me.Label9)
		Me.Frame8.Controls.Add(Me.Label8)
		Me.Frame8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Frame8.Location = New System.Drawing.Point(519, 312)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame8.Size = New System.Drawing.Size(385, 163)
		Me.Frame8.TabIndex = 33
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Коэффициенты использования"
		'
		'_Text8_4
		'
		Me._Text8_4.AcceptsReturn = True
		Me._Text8_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_4.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_4, CType(4, Short))
		Me._Text8_4.Location = New System.Drawing.Point(318, 135)
		Me._Text8_4.MaxLength = 0
		Me._Text8_4.Name = "_Text8_4"
		Me._Text8_4.ReadOnly = True
		Me._Text8_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_4.Size = New System.Drawing.Size(56, 20)
		Me._Text8_4.TabIndex = 66
		Me._Text8_4.Text = "---"
		Me._Text8_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Text8_3
		'
		Me._Text8_3.AcceptsReturn = True
		Me._Text8_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_3.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_3, CType(3, Short))
		Me._Text8_3.Location = New System.Drawing.Point(318, 99)
		Me._Text8_3.MaxLength = 0
		Me._Text8_3.Name = "_Text8_3"
		Me._Text8_3.ReadOnly = True
		Me._Text8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_3.Size = New System.Drawing.Size(56, 20)
		Me._Text8_3.TabIndex = 42
		Me._Text8_3.Text = "---"
		Me._Text8_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Text8_2
		'
		Me._Text8_2.AcceptsReturn = True
		Me._Text8_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_2.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_2, CType(2, Short))
		Me._Text8_2.Location = New System.Drawing.Point(318, 72)
		Me._Text8_2.MaxLength = 0
		Me._Text8_2.Name = "_Text8_2"
		Me._Text8_2.ReadOnly = True
		Me._Text8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_2.Size = New System.Drawing.Size(56, 20)
		Me._Text8_2.TabIndex = 40
		Me._Text8_2.Text = "---"
		Me._Text8_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Text8_0
		'
		Me._Text8_0.AcceptsReturn = True
		Me._Text8_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_0.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_0, CType(0, Short))
		Me._Text8_0.Location = New System.Drawing.Point(318, 45)
		Me._Text8_0.MaxLength = 0
		Me._Text8_0.Name = "_Text8_0"
		Me._Text8_0.ReadOnly = True
		Me._Text8_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_0.Size = New System.Drawing.Size(56, 20)
		Me._Text8_0.TabIndex = 37
		Me._Text8_0.Text = "---"
		Me._Text8_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Text8_1
		'
		Me._Text8_1.AcceptsReturn = True
		Me._Text8_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._Text8_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Text8_1.Cursor = System.Windows.Forms.Cursors.Arrow
		Me._Text8_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.SetIndex(Me._Text8_1, CType(1, Short))
		Me._Text8_1.Location = New System.Drawing.Point(318, 18)
		Me._Text8_1.MaxLength = 0
		Me._Text8_1.Name = "_Text8_1"
		Me._Text8_1.ReadOnly = True
		Me._Text8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text8_1.Size = New System.Drawing.Size(56, 20)
		Me._Text8_1.TabIndex = 35
		Me._Text8_1.Text = "---"
		Me._Text8_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(3, 123)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(304, 28)
		Me.Label19.TabIndex = 67
		Me.Label19.Text = "Прочность между пространственными сечениями на действие T+Q :"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(3, 99)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(307, 14)
		Me.Label11.TabIndex = 43
		Me.Label11.Text = "Прочность пространственного сечения на действие T+Q :"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(3, 72)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(307, 14)
		Me.Label10.TabIndex = 41
		Me.Label10.Text = "Прочность пространственного сечения на действие T+M :"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(14, 45)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(293, 14)
		Me.Label9.TabIndex = 36
		Me.Label9.Text = "Прочность пространственного сечения на действие T :"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(3, 21)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(304, 19)
		Me.Label8.TabIndex = 34
		Me.Label8.Text = "Прочность между пространственными сечениями :"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Frame7
		'
		Me.Frame7.BackColor = System.Drawing.SystemColors.Control
		Me.Frame7.Controls.Add(Me._Option7_12)
		Me.Frame7.Controls.Add(Me._Option7_11)
		Me.Frame7.Controls.Add(Me._Option7_10)
		Me.Frame7.Controls.Add(Me._Option7_9)
		Me.Frame7.Controls.Add(Me._Option7_8)
		Me.Frame7.Controls.Add(Me._Option7_7)
		Me.Frame7.Controls.Add(Me._Option7_6)
		Me.Frame7.Controls.Add(Me.Frame15)
		Me.Frame7.Controls.Add(Me.Text10)
		Me.Frame7.Controls.Add(Me.pb1)
		Me.Frame7.Controls.Add(Me.Text9)
		Me.Frame7.Controls.Add(Me.Text7)
		Me.Frame7.Controls.Add(Me.Check3)
		Me.Frame7.Controls.Add(Me.Check2)
		Me.Frame7.Controls.Add(Me.Check1)
		Me.Frame7.Controls.Add(Me._Label3_29)
		Me.Frame7.Controls.Add(Me.Label20)
		Me.Frame7.Controls.Add(Me.Label18)
		Me.Frame7.Controls.Add(Me.Label17)
		Me.Frame7.Controls.Add(Me.Label16)
		Me.Frame7.Controls.Add(Me.Label15)
		Me.Frame7.Controls.Add(Me.Label14)
		Me.Frame7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(66, Byte), Integer))
		Me.Frame7.Location = New System.Drawing.Point(912, 228)
		Me.Frame7.Name = "Frame7"
		Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame7.Size = New System.Drawing.Size(253, 364)
		Me.Frame7.TabIndex = 25
		Me.Frame7.TabStop = False
		Me.Frame7.Text = "Параметры расчета"
		'
		'_Option7_12
		'
		Me._Option7_12.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_12.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option7_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_12, CType(12, Short))
		Me._Option7_12.Location = New System.Drawing.Point(204, 335)
		Me._Option7_12.Name = "_Option7_12"
		Me._Option7_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_12.Size = New System.Drawing.Size(25, 13)
		Me._Option7_12.TabIndex = 102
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
		Me._Option7_11.Location = New System.Drawing.Point(174, 335)
		Me._Option7_11.Name = "_Option7_11"
		Me._Option7_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_11.Size = New System.Drawing.Size(25, 13)
		Me._Option7_11.TabIndex = 101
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
		Me._Option7_10.Location = New System.Drawing.Point(144, 335)
		Me._Option7_10.Name = "_Option7_10"
		Me._Option7_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_10.Size = New System.Drawing.Size(25, 13)
		Me._Option7_10.TabIndex = 100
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
		Me._Option7_9.Location = New System.Drawing.Point(114, 335)
		Me._Option7_9.Name = "_Option7_9"
		Me._Option7_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_9.Size = New System.Drawing.Size(25, 13)
		Me._Option7_9.TabIndex = 99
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
		Me._Option7_8.Location = New System.Drawing.Point(84, 335)
		Me._Option7_8.Name = "_Option7_8"
		Me._Option7_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_8.Size = New System.Drawing.Size(25, 13)
		Me._Option7_8.TabIndex = 98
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
		Me._Option7_7.Location = New System.Drawing.Point(54, 335)
		Me._Option7_7.Name = "_Option7_7"
		Me._Option7_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_7.Size = New System.Drawing.Size(25, 13)
		Me._Option7_7.TabIndex = 97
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
		Me._Option7_6.Location = New System.Drawing.Point(24, 335)
		Me._Option7_6.Name = "_Option7_6"
		Me._Option7_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_6.Size = New System.Drawing.Size(25, 13)
		Me._Option7_6.TabIndex = 96
		Me._Option7_6.TabStop = True
		Me._Option7_6.Text = "К"
		Me._Option7_6.UseVisualStyleBackColor = False
		'
		'Frame15
		'
		Me.Frame15.BackColor = System.Drawing.SystemColors.Control
		Me.Frame15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame15.Location = New System.Drawing.Point(12, 132)
		Me.Frame15.Name = "Frame15"
		Me.Frame15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame15.Size = New System.Drawing.Size(232, 4)
		Me.Frame15.TabIndex = 81
		Me.Frame15.TabStop = False
		'
		'Text10
		'
		Me.Text10.AcceptsReturn = True
		Me.Text10.BackColor = System.Drawing.Color.Red
		Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text10.Location = New System.Drawing.Point(165, 267)
		Me.Text10.MaxLength = 0
		Me.Text10.Name = "Text10"
		Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text10.Size = New System.Drawing.Size(64, 20)
		Me.Text10.TabIndex = 68
		Me.Text10.Text = "0"
		'
		'pb1
		'
		Me.pb1.Location = New System.Drawing.Point(9, 318)
		Me.pb1.Name = "pb1"
		Me.pb1.Size = New System.Drawing.Size(229, 16)
		Me.pb1.TabIndex = 54
		Me.pb1.Visible = False
		'
		'Text9
		'
		Me.Text9.AcceptsReturn = True
		Me.Text9.BackColor = System.Drawing.Color.GreenYellow
		Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text9.Location = New System.Drawing.Point(162, 213)
		Me.Text9.MaxLength = 0
		Me.Text9.Name = "Text9"
		Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text9.Size = New System.Drawing.Size(64, 20)
		Me.Text9.TabIndex = 53
		Me.Text9.Text = "50"
		'
		'Text7
		'
		Me.Text7.AcceptsReturn = True
		Me.Text7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.Location = New System.Drawing.Point(165, 156)
		Me.Text7.MaxLength = 0
		Me.Text7.Name = "Text7"
		Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text7.Size = New System.Drawing.Size(58, 20)
		Me.Text7.TabIndex = 50
		Me.Text7.Text = "0"
		'
		'Check3
		'
		Me.Check3.BackColor = System.Drawing.SystemColors.Control
		Me.Check3.Checked = True
		Me.Check3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check3.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check3.Location = New System.Drawing.Point(12, 84)
		Me.Check3.Name = "Check3"
		Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check3.Size = New System.Drawing.Size(229, 37)
		Me.Check3.TabIndex = 28
		Me.Check3.Text = "Проверка на крутящий момент совместно с поперечной силой"
		Me.Check3.UseVisualStyleBackColor = False
		'
		'Check2
		'
		Me.Check2.BackColor = System.Drawing.SystemColors.Control
		Me.Check2.Checked = True
		Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check2.Location = New System.Drawing.Point(12, 48)
		Me.Check2.Name = "Check2"
		Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check2.Size = New System.Drawing.Size(229, 37)
		Me.Check2.TabIndex = 27
		Me.Check2.Text = "Проверка на крутящий момент совместно с изгибающим моментом"
		Me.Check2.UseVisualStyleBackColor = False
		'
		'Check1
		'
		Me.Check1.AutoSize = True
		Me.Check1.BackColor = System.Drawing.SystemColors.Control
		Me.Check1.Checked = True
		Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check1.Location = New System.Drawing.Point(12, 24)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(223, 18)
		Me.Check1.TabIndex = 26
		Me.Check1.Text = "Проверка только на крутящий момент"
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(9, 243)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(148, 46)
		Me.Label20.TabIndex = 69
		Me.Label20.Text = "Учесть дополнительно     продольное усилие N      (N>0 - сжатие), т :"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label18.Location = New System.Drawing.Point(9, 339)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(229, 19)
		Me.Label18.TabIndex = 56
		Me.Label18.Text = "Расчет на кручение с поперечной силой"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label18.Visible = False
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(99, 294)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(37, 16)
		Me.Label17.TabIndex = 55
		Me.Label17.Text = "0%"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label17.Visible = False
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(9, 216)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(145, 19)
		Me.Label16.TabIndex = 52
		Me.Label16.Text = "Шаг сканирования, мм :"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(9, 191)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(235, 19)
		Me.Label15.TabIndex = 51
		Me.Label15.Text = "С = 0 (автомитическая проверка сечений)"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(6, 147)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(154, 44)
		Me.Label14.TabIndex = 49
		Me.Label14.Text = "Проверить сечение с заданной привязкой С, мм :"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.Frame9)
		Me.Frame3.Controls.Add(Me.Frame6)
		Me.Frame3.Controls.Add(Me.Frame5)
		Me.Frame3.Controls.Add(Me.Frame4)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame3.ForeColor = System.Drawing.Color.Blue
		Me.Frame3.Location = New System.Drawing.Point(519, 9)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(385, 301)
		Me.Frame3.TabIndex = 6
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Армирование"
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me.Combo4)
		Me.Frame9.Controls.Add(Me.Text6)
		Me.Frame9.Controls.Add(Me.Label13)
		Me.Frame9.Controls.Add(Me.Label12)
		Me.Frame9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame9.ForeColor = System.Drawing.Color.Blue
		Me.Frame9.Location = New System.Drawing.Point(9, 93)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame9.Size = New System.Drawing.Size(367, 49)
		Me.Frame9.TabIndex = 44
		Me.Frame9.TabStop = False
		Me.Frame9.Text = "As3 (боковый стержни)"
		'
		'Combo4
		'
		Me.Combo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo4.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
		Me.Combo4.Location = New System.Drawing.Point(285, 18)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo4.Size = New System.Drawing.Size(61, 22)
		Me.Combo4.TabIndex = 46
		'
		'Text6
		'
		Me.Text6.AcceptsReturn = True
		Me.Text6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text6.Location = New System.Drawing.Point(108, 18)
		Me.Text6.MaxLength = 0
		Me.Text6.Name = "Text6"
		Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text6.Size = New System.Drawing.Size(58, 20)
		Me.Text6.TabIndex = 45
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(222, 21)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(61, 14)
		Me.Label13.TabIndex = 48
		Me.Label13.Text = "Диаметр :"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(18, 21)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(79, 14)
		Me.Label12.TabIndex = 47
		Me.Label12.Text = "Количество :"
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.Command4)
		Me.Frame6.Controls.Add(Me.Text5)
		Me.Frame6.Controls.Add(Me.Command3)
		Me.Frame6.Controls.Add(Me.Combo3)
		Me.Frame6.Controls.Add(Me.Text3)
		Me.Frame6.Controls.Add(Me.Label7)
		Me.Frame6.Controls.Add(Me.Label6)
		Me.Frame6.Controls.Add(Me.Label5)
		Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame6.ForeColor = System.Drawing.Color.Blue
		Me.Frame6.Location = New System.Drawing.Point(9, 216)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(367, 76)
		Me.Frame6.TabIndex = 19
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "Asw (хомуты)"
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(204, 15)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(19, 21)
		Me.Command4.TabIndex = 31
		Me.Command4.Text = "?"
		Me.Command4.UseVisualStyleBackColor = False
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text5.Location = New System.Drawing.Point(165, 15)
		Me.Text5.MaxLength = 0
		Me.Text5.Name = "Text5"
		Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text5.Size = New System.Drawing.Size(34, 20)
		Me.Text5.TabIndex = 29
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(12, 45)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(337, 22)
		Me.Command3.TabIndex = 22
		Me.Command3.Text = "Принять Asw по результатам основного расчета"
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
		Me.Combo3.Location = New System.Drawing.Point(297, 15)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(52, 22)
		Me.Combo3.TabIndex = 21
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(69, 15)
		Me.Text3.MaxLength = 0
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(37, 20)
		Me.Text3.TabIndex = 20
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(114, 18)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(52, 14)
		Me.Label7.TabIndex = 30
		Me.Label7.Text = "Кол-во :"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(234, 18)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(61, 14)
		Me.Label6.TabIndex = 24
		Me.Label6.Text = "Диаметр :"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(15, 18)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(56, 14)
		Me.Label5.TabIndex = 23
		Me.Label5.Text = "Шаг, мм :"
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.Text2)
		Me.Frame5.Controls.Add(Me.Combo2)
		Me.Frame5.Controls.Add(Me.Command2)
		Me.Frame5.Controls.Add(Me.Label4)
		Me.Frame5.Controls.Add(Me._Label3_0)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame5.ForeColor = System.Drawing.Color.Blue
		Me.Frame5.Location = New System.Drawing.Point(9, 18)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(367, 76)
		Me.Frame5.TabIndex = 13
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "As2 (верхний ряд)"
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Location = New System.Drawing.Point(108, 15)
		Me.Text2.MaxLength = 0
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(58, 20)
		Me.Text2.TabIndex = 16
		'
		'Combo2
		'
		Me.Combo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
		Me.Combo2.Location = New System.Drawing.Point(288, 15)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(61, 22)
		Me.Combo2.TabIndex = 15
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(12, 45)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(340, 22)
		Me.Command2.TabIndex = 14
		Me.Command2.Text = "Принять As2 по результатам основного расчета"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(18, 18)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(79, 14)
		Me.Label4.TabIndex = 18
		Me.Label4.Text = "Количество :"
		'
		'_Label3_0
		'
		Me._Label3_0.AutoSize = True
		Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
		Me._Label3_0.Location = New System.Drawing.Point(225, 18)
		Me._Label3_0.Name = "_Label3_0"
		Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_0.Size = New System.Drawing.Size(61, 14)
		Me._Label3_0.TabIndex = 17
		Me._Label3_0.Text = "Диаметр :"
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.Command1)
		Me.Frame4.Controls.Add(Me.Combo1)
		Me.Frame4.Controls.Add(Me.Text1)
		Me.Frame4.Controls.Add(Me.Label2)
		Me.Frame4.Controls.Add(Me.Label1)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame4.ForeColor = System.Drawing.Color.Blue
		Me.Frame4.Location = New System.Drawing.Point(9, 141)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(367, 76)
		Me.Frame4.TabIndex = 7
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "As1 (нижний ряд)"
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(12, 45)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(340, 22)
		Me.Command1.TabIndex = 12
		Me.Command1.Text = "Принять As1 по результатам основного расчета"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
		Me.Combo1.Location = New System.Drawing.Point(288, 15)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(61, 22)
		Me.Combo1.TabIndex = 11
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(108, 15)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(58, 20)
		Me.Text1.TabIndex = 9
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(222, 18)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(61, 14)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "Диаметр :"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(18, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(79, 14)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Количество :"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.P1)
		Me.Frame2.Controls.Add(Me.Text30)
		Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(66, Byte), Integer))
		Me.Frame2.Location = New System.Drawing.Point(912, 9)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(253, 217)
		Me.Frame2.TabIndex = 3
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Сечение"
		'
		'P1
		'
		Me.P1.BackColor = System.Drawing.Color.White
		Me.P1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.P1.Location = New System.Drawing.Point(9, 18)
		Me.P1.Name = "P1"
		Me.P1.Size = New System.Drawing.Size(232, 169)
		Me.P1.TabIndex = 33
		Me.P1.TabStop = False
		'
		'Text30
		'
		Me.Text30.AcceptsReturn = True
		Me.Text30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Text30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text30.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text30.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Text30.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text30.Location = New System.Drawing.Point(12, 192)
		Me.Text30.MaxLength = 0
		Me.Text30.Name = "Text30"
		Me.Text30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text30.Size = New System.Drawing.Size(228, 20)
		Me.Text30.TabIndex = 32
		Me.Text30.Text = "Внутренние хомуты условно не показаны"
		Me.Text30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.Text30.Visible = False
		'
		'Frame10
		'
		Me.Frame10.BackColor = System.Drawing.SystemColors.Control
		Me.Frame10.Controls.Add(Me.p2)
		Me.Frame10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(66, Byte), Integer))
		Me.Frame10.Location = New System.Drawing.Point(9, 9)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame10.Size = New System.Drawing.Size(505, 115)
		Me.Frame10.TabIndex = 1
		Me.Frame10.TabStop = False
		Me.Frame10.Text = "Схема"
		'
		'p2
		'
		Me.p2.BackColor = System.Drawing.SystemColors.Window
		Me.p2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.p2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.p2.Location = New System.Drawing.Point(12, 18)
		Me.p2.Name = "p2"
		Me.p2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.p2.Size = New System.Drawing.Size(481, 88)
		Me.p2.TabIndex = 2
		Me.p2.TabStop = False
		'
		'_MS4_6
		'
		Me.MS4.SetIndex(Me._MS4_6, CType(6, Short))
		Me._MS4_6.Location = New System.Drawing.Point(0, 0)
		Me._MS4_6.Name = "_MS4_6"
		Me._MS4_6.OcxState = CType(resources.GetObject("_MS4_6.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS4_6.Size = New System.Drawing.Size(457, 64)
		Me._MS4_6.TabIndex = 82
		Me._MS4_6.Visible = False
		'
		'_MS4_7
		'
		Me.MS4.SetIndex(Me._MS4_7, CType(7, Short))
		Me._MS4_7.Location = New System.Drawing.Point(0, 0)
		Me._MS4_7.Name = "_MS4_7"
		Me._MS4_7.OcxState = CType(resources.GetObject("_MS4_7.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS4_7.Size = New System.Drawing.Size(457, 64)
		Me._MS4_7.TabIndex = 83
		Me._MS4_7.Visible = False
		'
		'_MS4_8
		'
		Me.MS4.SetIndex(Me._MS4_8, CType(8, Short))
		Me._MS4_8.Location = New System.Drawing.Point(0, 0)
		Me._MS4_8.Name = "_MS4_8"
		Me._MS4_8.OcxState = CType(resources.GetObject("_MS4_8.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS4_8.Size = New System.Drawing.Size(457, 64)
		Me._MS4_8.TabIndex = 84
		Me._MS4_8.Visible = False
		'
		'_MS4_9
		'
		Me.MS4.SetIndex(Me._MS4_9, CType(9, Short))
		Me._MS4_9.Location = New System.Drawing.Point(0, 0)
		Me._MS4_9.Name = "_MS4_9"
		Me._MS4_9.OcxState = CType(resources.GetObject("_MS4_9.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS4_9.Size = New System.Drawing.Size(457, 64)
		Me._MS4_9.TabIndex = 85
		Me._MS4_9.Visible = False
		'
		'_MS4_10
		'
		Me.MS4.SetIndex(Me._MS4_10, CType(10, Short))
		Me._MS4_10.Location = New System.Drawing.Point(0, 0)
		Me._MS4_10.Name = "_MS4_10"
		Me._MS4_10.OcxState = CType(resources.GetObject("_MS4_10.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS4_10.Size = New System.Drawing.Size(457, 64)
		Me._MS4_10.TabIndex = 86
		Me._MS4_10.Visible = False
		'
		'_MS4_11
		'
		Me.MS4.SetIndex(Me._MS4_11, CType(11, Short))
		Me._MS4_11.Location = New System.Drawing.Point(0, 0)
		Me._MS4_11.Name = "_MS4_11"
		Me._MS4_11.OcxState = CType(resources.GetObject("_MS4_11.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS4_11.Size = New System.Drawing.Size(457, 64)
		Me._MS4_11.TabIndex = 87
		Me._MS4_11.Visible = False
		'
		'_MS4_12
		'
		Me.MS4.SetIndex(Me._MS4_12, CType(12, Short))
		Me._MS4_12.Location = New System.Drawing.Point(0, 0)
		Me._MS4_12.Name = "_MS4_12"
		Me._MS4_12.OcxState = CType(resources.GetObject("_MS4_12.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS4_12.Size = New System.Drawing.Size(457, 64)
		Me._MS4_12.TabIndex = 88
		Me._MS4_12.Visible = False
		'
		'_MS5_6
		'
		Me.MS5.SetIndex(Me._MS5_6, CType(6, Short))
		Me._MS5_6.Location = New System.Drawing.Point(0, 0)
		Me._MS5_6.Name = "_MS5_6"
		Me._MS5_6.OcxState = CType(resources.GetObject("_MS5_6.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS5_6.Size = New System.Drawing.Size(457, 667)
		Me._MS5_6.TabIndex = 89
		Me._MS5_6.Visible = False
		'
		'_MS5_7
		'
		Me.MS5.SetIndex(Me._MS5_7, CType(7, Short))
		Me._MS5_7.Location = New System.Drawing.Point(0, 0)
		Me._MS5_7.Name = "_MS5_7"
		Me._MS5_7.OcxState = CType(resources.GetObject("_MS5_7.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS5_7.Size = New System.Drawing.Size(457, 667)
		Me._MS5_7.TabIndex = 90
		Me._MS5_7.Visible = False
		'
		'_MS5_8
		'
		Me.MS5.SetIndex(Me._MS5_8, CType(8, Short))
		Me._MS5_8.Location = New System.Drawing.Point(0, 0)
		Me._MS5_8.Name = "_MS5_8"
		Me._MS5_8.OcxState = CType(resources.GetObject("_MS5_8.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS5_8.Size = New System.Drawing.Size(457, 667)
		Me._MS5_8.TabIndex = 91
		Me._MS5_8.Visible = False
		'
		'_MS5_9
		'
		Me.MS5.SetIndex(Me._MS5_9, CType(9, Short))
		Me._MS5_9.Location = New System.Drawing.Point(0, 0)
		Me._MS5_9.Name = "_MS5_9"
		Me._MS5_9.OcxState = CType(resources.GetObject("_MS5_9.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS5_9.Size = New System.Drawing.Size(457, 667)
		Me._MS5_9.TabIndex = 92
		Me._MS5_9.Visible = False
		'
		'_MS5_10
		'
		Me.MS5.SetIndex(Me._MS5_10, CType(10, Short))
		Me._MS5_10.Location = New System.Drawing.Point(0, 0)
		Me._MS5_10.Name = "_MS5_10"
		Me._MS5_10.OcxState = CType(resources.GetObject("_MS5_10.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS5_10.Size = New System.Drawing.Size(457, 667)
		Me._MS5_10.TabIndex = 93
		Me._MS5_10.Visible = False
		'
		'_MS5_11
		'
		Me.MS5.SetIndex(Me._MS5_11, CType(11, Short))
		Me._MS5_11.Location = New System.Drawing.Point(0, 0)
		Me._MS5_11.Name = "_MS5_11"
		Me._MS5_11.OcxState = CType(resources.GetObject("_MS5_11.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS5_11.Size = New System.Drawing.Size(457, 667)
		Me._MS5_11.TabIndex = 94
		Me._MS5_11.Visible = False
		'
		'_MS5_12
		'
		Me.MS5.SetIndex(Me._MS5_12, CType(12, Short))
		Me._MS5_12.Location = New System.Drawing.Point(0, 0)
		Me._MS5_12.Name = "_MS5_12"
		Me._MS5_12.OcxState = CType(resources.GetObject("_MS5_12.OcxState"), System.Windows.Forms.AxHost.State)
		Me._MS5_12.Size = New System.Drawing.Size(457, 667)
		Me._MS5_12.TabIndex = 95
		Me._MS5_12.Visible = False
		'
		'formt
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1186, 609)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me._MS4_6)
		Me.Controls.Add(Me._MS4_7)
		Me.Controls.Add(Me._MS4_8)
		Me.Controls.Add(Me._MS4_9)
		Me.Controls.Add(Me._MS4_10)
		Me.Controls.Add(Me._MS4_11)
		Me.Controls.Add(Me._MS4_12)
		Me.Controls.Add(Me._MS5_6)
		Me.Controls.Add(Me._MS5_7)
		Me.Controls.Add(Me._MS5_8)
		Me.Controls.Add(Me._MS5_9)
		Me.Controls.Add(Me._MS5_10)
		Me.Controls.Add(Me._MS5_11)
		Me.Controls.Add(Me._MS5_12)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 33)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "formt"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Расчет на действие крутящего момента"
		Me.Frame1.ResumeLayout(False)
		Me.Frame14.ResumeLayout(False)
		Me.Frame14.PerformLayout()
		Me.Frame13.ResumeLayout(False)
		CType(Me.p5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame12.ResumeLayout(False)
		CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame11.ResumeLayout(False)
		CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame8.ResumeLayout(False)
		Me.Frame8.PerformLayout()
		Me.Frame7.ResumeLayout(False)
		Me.Frame7.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame9.ResumeLayout(False)
		Me.Frame9.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame10.ResumeLayout(False)
		CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS4_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS4_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS4_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS4_9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS4_10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS4_11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS4_12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS5_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS5_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS5_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS5_9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS5_10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS5_11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._MS5_12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text8, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
End Namespace
