Namespace balka
Partial Class Fm4
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fm4))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Text3_12 = New System.Windows.Forms.TextBox()
        Me._Text3_11 = New System.Windows.Forms.TextBox()
        Me._Text3_10 = New System.Windows.Forms.TextBox()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Ch2 = New System.Windows.Forms.CheckBox()
        Me._Text3_9 = New System.Windows.Forms.TextBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Ch4 = New System.Windows.Forms.CheckBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.text3_18 = New System.Windows.Forms.TextBox()
        Me.text3_17 = New System.Windows.Forms.TextBox()
        Me.text3_16 = New System.Windows.Forms.TextBox()
        Me.text3_15 = New System.Windows.Forms.TextBox()
        Me.text3_14 = New System.Windows.Forms.TextBox()
        Me.text3_13 = New System.Windows.Forms.TextBox()
        Me.P1 = New System.Windows.Forms.PictureBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Ch3 = New System.Windows.Forms.CheckBox()
        Me.Op2 = New System.Windows.Forms.RadioButton()
        Me.Op1 = New System.Windows.Forms.RadioButton()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me._Text3_7 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me._Text3_5 = New System.Windows.Forms.TextBox()
        Me._Text3_4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._Text3_3 = New System.Windows.Forms.TextBox()
        Me._Text3_2 = New System.Windows.Forms.TextBox()
        Me._Text3_1 = New System.Windows.Forms.TextBox()
        Me._Text3_0 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._Label3_0 = New System.Windows.Forms.Label()
        Me.Ch1 = New System.Windows.Forms.CheckBox()
        Me.Tbr2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tbr2_Button1 = New System.Windows.Forms.ToolStripButton()
        Me._Tbr2_Button2 = New System.Windows.Forms.ToolStripButton()
        Me.Tbr1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tbr1_Button1 = New System.Windows.Forms.ToolStripButton()
        Me._Tbr1_Button2 = New System.Windows.Forms.ToolStripButton()
        Me._Tbr1_Button3 = New System.Windows.Forms.ToolStripSeparator()
        Me._Tbr1_Button4 = New System.Windows.Forms.ToolStripButton()
        Me._Tbr1_Button5 = New System.Windows.Forms.ToolStripButton()
        Me._Text3_6 = New System.Windows.Forms.TextBox()
        Me._Text3_8 = New System.Windows.Forms.TextBox()
        Me._Tb1_2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.__Tb1_2_Button1 = New System.Windows.Forms.ToolStripButton()
        Me.__Tb1_2_Button2 = New System.Windows.Forms.ToolStripButton()
        Me.__Tb1_2_Button3 = New System.Windows.Forms.ToolStripButton()
        Me._Tb1_1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.__Tb1_1_Button1 = New System.Windows.Forms.ToolStripButton()
        Me.__Tb1_1_Button2 = New System.Windows.Forms.ToolStripButton()
        Me.__Tb1_1_Button3 = New System.Windows.Forms.ToolStripButton()
        Me._Tb1_0 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.__Tb1_0_Button1 = New System.Windows.Forms.ToolStripButton()
        Me.__Tb1_0_Button2 = New System.Windows.Forms.ToolStripButton()
        Me.__Tb1_0_Button3 = New System.Windows.Forms.ToolStripButton()
        Me._Tb1_3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.__Tb1_3_Button1 = New System.Windows.Forms.ToolStripButton()
        Me.__Tb1_3_Button2 = New System.Windows.Forms.ToolStripButton()
        Me.__Tb1_3_Button3 = New System.Windows.Forms.ToolStripButton()
        Me._Label3_28 = New System.Windows.Forms.Label()
        Me.Line2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Tb1 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripArray(Me.components)
        Me.Text3 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1.SuspendLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Tbr2.SuspendLayout()
        Me.Tbr1.SuspendLayout()
        Me._Tb1_2.SuspendLayout()
        Me._Tb1_1.SuspendLayout()
        Me._Tb1_0.SuspendLayout()
        Me._Tb1_3.SuspendLayout()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Text3_12
        '
        Me._Text3_12.AcceptsReturn = True
        Me._Text3_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text3_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_12, CType(12, Short))
        Me._Text3_12.Location = New System.Drawing.Point(345, 33)
        Me._Text3_12.MaxLength = 0
        Me._Text3_12.Name = "_Text3_12"
        Me._Text3_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_12.Size = New System.Drawing.Size(37, 20)
        Me._Text3_12.TabIndex = 51
        Me._Text3_12.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text3_12, "Коэффициент длительной части")
        '
        '_Text3_11
        '
        Me._Text3_11.AcceptsReturn = True
        Me._Text3_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Text3_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_11, CType(11, Short))
        Me._Text3_11.Location = New System.Drawing.Point(345, 12)
        Me._Text3_11.MaxLength = 0
        Me._Text3_11.Name = "_Text3_11"
        Me._Text3_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_11.Size = New System.Drawing.Size(37, 20)
        Me._Text3_11.TabIndex = 50
        Me._Text3_11.Text = "1"
        Me.ToolTip1.SetToolTip(Me._Text3_11, "Коэффициент длительной части")
        '
        '_Text3_10
        '
        Me._Text3_10.AcceptsReturn = True
        Me._Text3_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text3_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_10, CType(10, Short))
        Me._Text3_10.Location = New System.Drawing.Point(270, 12)
        Me._Text3_10.MaxLength = 0
        Me._Text3_10.Name = "_Text3_10"
        Me._Text3_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_10.Size = New System.Drawing.Size(37, 20)
        Me._Text3_10.TabIndex = 42
        Me._Text3_10.Text = "0"
        Me.ToolTip1.SetToolTip(Me._Text3_10, "МАХ значение расчетной равнопеременной распределенной нагрузки")
        '
        'Command8
        '
        Me.Command8.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.Command8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command8.Image = CType(resources.GetObject("Command8.Image"), System.Drawing.Image)
        Me.Command8.Location = New System.Drawing.Point(480, 339)
        Me.Command8.Name = "Command8"
        Me.Command8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command8.Size = New System.Drawing.Size(46, 46)
        Me.Command8.TabIndex = 41
        Me.Command8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command8, "Копировать рисунок в буфер обмена")
        Me.Command8.UseVisualStyleBackColor = False
        '
        'Ch2
        '
        Me.Ch2.BackColor = System.Drawing.SystemColors.Control
        Me.Ch2.Checked = True
        Me.Ch2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ch2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ch2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Ch2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ch2.Location = New System.Drawing.Point(480, 148)
        Me.Ch2.Name = "Ch2"
        Me.Ch2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ch2.Size = New System.Drawing.Size(40, 17)
        Me.Ch2.TabIndex = 40
        Me.Ch2.Text = "св"
        Me.ToolTip1.SetToolTip(Me.Ch2, "Добавить собственный вес")
        Me.Ch2.UseVisualStyleBackColor = False
        '
        '_Text3_9
        '
        Me._Text3_9.AcceptsReturn = True
        Me._Text3_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text3_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_9, CType(9, Short))
        Me._Text3_9.Location = New System.Drawing.Point(270, 33)
        Me._Text3_9.MaxLength = 0
        Me._Text3_9.Name = "_Text3_9"
        Me._Text3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_9.Size = New System.Drawing.Size(37, 20)
        Me._Text3_9.TabIndex = 38
        Me._Text3_9.Text = "0"
        Me.ToolTip1.SetToolTip(Me._Text3_9, "Значение расчетной равнораспределенной нагрузки")
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Image = CType(resources.GetObject("Command3.Image"), System.Drawing.Image)
        Me.Command3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command3.Location = New System.Drawing.Point(135, 9)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(58, 46)
        Me.Command3.TabIndex = 47
        Me.Command3.Text = "Подбор"
        Me.Command3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Command3, "Подобрать MIN толщину плиты без поперечного армирования")
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Ch4
        '
        Me.Ch4.BackColor = System.Drawing.SystemColors.Control
        Me.Ch4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ch4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ch4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Ch4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ch4.Location = New System.Drawing.Point(12, 45)
        Me.Ch4.Name = "Ch4"
        Me.Ch4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ch4.Size = New System.Drawing.Size(160, 23)
        Me.Ch4.TabIndex = 49
        Me.Ch4.Text = "Расчет на Q c поперечкой"
        Me.ToolTip1.SetToolTip(Me.Ch4, "Поставьте галочку, если плита с поперечным армированием по расчету")
        Me.Ch4.UseVisualStyleBackColor = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.text3_18)
        Me.Frame1.Controls.Add(Me.text3_17)
        Me.Frame1.Controls.Add(Me.text3_16)
        Me.Frame1.Controls.Add(Me.text3_15)
        Me.Frame1.Controls.Add(Me.text3_14)
        Me.Frame1.Controls.Add(Me.text3_13)
        Me.Frame1.Controls.Add(Me.P1)
        Me.Frame1.Controls.Add(Me._Text3_12)
        Me.Frame1.Controls.Add(Me._Text3_11)
        Me.Frame1.Controls.Add(Me._Text3_10)
        Me.Frame1.Controls.Add(Me.Command8)
        Me.Frame1.Controls.Add(Me.Ch2)
        Me.Frame1.Controls.Add(Me._Text3_9)
        Me.Frame1.Controls.Add(Me.Frame7)
        Me.Frame1.Controls.Add(Me.Frame6)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Controls.Add(Me.Ch1)
        Me.Frame1.Controls.Add(Me.Tbr2)
        Me.Frame1.Controls.Add(Me.Tbr1)
        Me.Frame1.Controls.Add(Me._Text3_6)
        Me.Frame1.Controls.Add(Me._Text3_8)
        Me.Frame1.Controls.Add(Me._Tb1_2)
        Me.Frame1.Controls.Add(Me._Tb1_1)
        Me.Frame1.Controls.Add(Me._Tb1_0)
        Me.Frame1.Controls.Add(Me._Tb1_3)
        Me.Frame1.Controls.Add(Me._Label3_28)
        Me.Frame1.Controls.Add(Me.Line2)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(9, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(532, 610)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Схема плиты"
        '
        'text3_18
        '
        Me.text3_18.Location = New System.Drawing.Point(33, 285)
        Me.text3_18.Name = "text3_18"
        Me.text3_18.Size = New System.Drawing.Size(38, 20)
        Me.text3_18.TabIndex = 62
        Me.text3_18.Visible = False
        '
        'text3_17
        '
        Me.text3_17.Location = New System.Drawing.Point(33, 259)
        Me.text3_17.Name = "text3_17"
        Me.text3_17.Size = New System.Drawing.Size(38, 20)
        Me.text3_17.TabIndex = 62
        Me.text3_17.Visible = False
        '
        'text3_16
        '
        Me.text3_16.Location = New System.Drawing.Point(33, 233)
        Me.text3_16.Name = "text3_16"
        Me.text3_16.Size = New System.Drawing.Size(38, 20)
        Me.text3_16.TabIndex = 62
        Me.text3_16.Visible = False
        '
        'text3_15
        '
        Me.text3_15.Location = New System.Drawing.Point(33, 207)
        Me.text3_15.Name = "text3_15"
        Me.text3_15.Size = New System.Drawing.Size(38, 20)
        Me.text3_15.TabIndex = 62
        Me.text3_15.Visible = False
        '
        'text3_14
        '
        Me.text3_14.Location = New System.Drawing.Point(33, 184)
        Me.text3_14.Name = "text3_14"
        Me.text3_14.Size = New System.Drawing.Size(38, 20)
        Me.text3_14.TabIndex = 62
        Me.text3_14.Visible = False
        '
        'text3_13
        '
        Me.text3_13.Location = New System.Drawing.Point(33, 145)
        Me.text3_13.Name = "text3_13"
        Me.text3_13.Size = New System.Drawing.Size(38, 20)
        Me.text3_13.TabIndex = 61
        Me.text3_13.Visible = False
        '
        'P1
        '
        Me.P1.BackColor = System.Drawing.Color.White
        Me.P1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P1.Location = New System.Drawing.Point(54, 57)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(415, 271)
        Me.P1.TabIndex = 60
        Me.P1.TabStop = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.Command3)
        Me.Frame7.Controls.Add(Me.Label12)
        Me.Frame7.Controls.Add(Me.Label11)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(138, 330)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(202, 61)
        Me.Frame7.TabIndex = 35
        Me.Frame7.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(54, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(36, 19)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "100"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(9, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(127, 14)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Толщина плиты (мм) :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Label9)
        Me.Frame6.Controls.Add(Me.Image2)
        Me.Frame6.Controls.Add(Me.Image1)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(9, 561)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(508, 40)
        Me.Frame6.TabIndex = 31
        Me.Frame6.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(9, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(451, 14)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Моменты взяты из таблиц книги  Улицкого И.И. 'Железобетонные конструкции'"
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(477, 12)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(24, 24)
        Me.Image2.TabIndex = 35
        Me.Image2.TabStop = False
        Me.Image2.Visible = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(477, 12)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(24, 24)
        Me.Image1.TabIndex = 36
        Me.Image1.TabStop = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Ch3)
        Me.Frame2.Controls.Add(Me.Op2)
        Me.Frame2.Controls.Add(Me.Op1)
        Me.Frame2.Controls.Add(Me.Command2)
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Frame5)
        Me.Frame2.Controls.Add(Me.Frame4)
        Me.Frame2.Controls.Add(Me.Frame3)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(9, 390)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(508, 172)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Расчет"
        '
        'Ch3
        '
        Me.Ch3.BackColor = System.Drawing.SystemColors.Control
        Me.Ch3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ch3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Ch3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ch3.Location = New System.Drawing.Point(24, 132)
        Me.Ch3.Name = "Ch3"
        Me.Ch3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ch3.Size = New System.Drawing.Size(75, 34)
        Me.Ch3.TabIndex = 48
        Me.Ch3.Text = "Расчет с отчетом"
        Me.Ch3.UseVisualStyleBackColor = False
        '
        'Op2
        '
        Me.Op2.BackColor = System.Drawing.SystemColors.Control
        Me.Op2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Op2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Op2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Op2.Location = New System.Drawing.Point(321, 138)
        Me.Op2.Name = "Op2"
        Me.Op2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Op2.Size = New System.Drawing.Size(172, 13)
        Me.Op2.TabIndex = 45
        Me.Op2.TabStop = True
        Me.Op2.Text = "Рисовать всё сечение плиты"
        Me.Op2.UseVisualStyleBackColor = False
        '
        'Op1
        '
        Me.Op1.BackColor = System.Drawing.SystemColors.Control
        Me.Op1.Checked = True
        Me.Op1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Op1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Op1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Op1.Location = New System.Drawing.Point(321, 153)
        Me.Op1.Name = "Op1"
        Me.Op1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Op1.Size = New System.Drawing.Size(172, 13)
        Me.Op1.TabIndex = 44
        Me.Op1.TabStop = True
        Me.Op1.Text = "Рисовать 1 м.п. сечения плиты"
        Me.Op1.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Image = CType(resources.GetObject("Command2.Image"), System.Drawing.Image)
        Me.Command2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command2.Location = New System.Drawing.Point(9, 69)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(109, 52)
        Me.Command2.TabIndex = 33
        Me.Command2.Text = "Расчет на MY"
        Me.Command2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Image = CType(resources.GetObject("Command1.Image"), System.Drawing.Image)
        Me.Command1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Command1.Location = New System.Drawing.Point(9, 18)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(109, 52)
        Me.Command1.TabIndex = 32
        Me.Command1.Text = "Расчет на MX"
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Ch4)
        Me.Frame5.Controls.Add(Me._Text3_7)
        Me.Frame5.Controls.Add(Me.Label10)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame5.Location = New System.Drawing.Point(123, 87)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(184, 76)
        Me.Frame5.TabIndex = 28
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "МАХ поперечная сила (на 1м)"
        '
        '_Text3_7
        '
        Me._Text3_7.AcceptsReturn = True
        Me._Text3_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text3_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_7, CType(7, Short))
        Me._Text3_7.Location = New System.Drawing.Point(99, 21)
        Me._Text3_7.MaxLength = 0
        Me._Text3_7.Name = "_Text3_7"
        Me._Text3_7.ReadOnly = True
        Me._Text3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_7.Size = New System.Drawing.Size(73, 20)
        Me._Text3_7.TabIndex = 29
        Me._Text3_7.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(39, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(58, 14)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Qmax (кг):"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me._Text3_5)
        Me.Frame4.Controls.Add(Me._Text3_4)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame4.Location = New System.Drawing.Point(123, 12)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(184, 73)
        Me.Frame4.TabIndex = 15
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Пролетные моменты (на 1м)"
        '
        '_Text3_5
        '
        Me._Text3_5.AcceptsReturn = True
        Me._Text3_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text3_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_5, CType(5, Short))
        Me._Text3_5.Location = New System.Drawing.Point(99, 45)
        Me._Text3_5.MaxLength = 0
        Me._Text3_5.Name = "_Text3_5"
        Me._Text3_5.ReadOnly = True
        Me._Text3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_5.Size = New System.Drawing.Size(73, 20)
        Me._Text3_5.TabIndex = 26
        Me._Text3_5.Text = "0"
        '
        '_Text3_4
        '
        Me._Text3_4.AcceptsReturn = True
        Me._Text3_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._Text3_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_4, CType(4, Short))
        Me._Text3_4.Location = New System.Drawing.Point(99, 21)
        Me._Text3_4.MaxLength = 0
        Me._Text3_4.Name = "_Text3_4"
        Me._Text3_4.ReadOnly = True
        Me._Text3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_4.Size = New System.Drawing.Size(73, 20)
        Me._Text3_4.TabIndex = 24
        Me._Text3_4.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(18, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(76, 14)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "MYпр (кг*см):"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(18, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(75, 14)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "MXпр (кг*см):"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._Text3_3)
        Me.Frame3.Controls.Add(Me._Text3_2)
        Me.Frame3.Controls.Add(Me._Text3_1)
        Me.Frame3.Controls.Add(Me._Text3_0)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me._Label3_0)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame3.ForeColor = System.Drawing.Color.Blue
        Me.Frame3.Location = New System.Drawing.Point(312, 12)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(184, 124)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Опорные моменты (на 1м)"
        '
        '_Text3_3
        '
        Me._Text3_3.AcceptsReturn = True
        Me._Text3_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text3_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_3, CType(3, Short))
        Me._Text3_3.Location = New System.Drawing.Point(96, 93)
        Me._Text3_3.MaxLength = 0
        Me._Text3_3.Name = "_Text3_3"
        Me._Text3_3.ReadOnly = True
        Me._Text3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_3.Size = New System.Drawing.Size(73, 20)
        Me._Text3_3.TabIndex = 22
        Me._Text3_3.Text = "0"
        '
        '_Text3_2
        '
        Me._Text3_2.AcceptsReturn = True
        Me._Text3_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text3_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_2, CType(2, Short))
        Me._Text3_2.Location = New System.Drawing.Point(96, 69)
        Me._Text3_2.MaxLength = 0
        Me._Text3_2.Name = "_Text3_2"
        Me._Text3_2.ReadOnly = True
        Me._Text3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_2.Size = New System.Drawing.Size(73, 20)
        Me._Text3_2.TabIndex = 20
        Me._Text3_2.Text = "0"
        '
        '_Text3_1
        '
        Me._Text3_1.AcceptsReturn = True
        Me._Text3_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text3_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_1, CType(1, Short))
        Me._Text3_1.Location = New System.Drawing.Point(96, 45)
        Me._Text3_1.MaxLength = 0
        Me._Text3_1.Name = "_Text3_1"
        Me._Text3_1.ReadOnly = True
        Me._Text3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_1.Size = New System.Drawing.Size(73, 20)
        Me._Text3_1.TabIndex = 18
        Me._Text3_1.Text = "0"
        '
        '_Text3_0
        '
        Me._Text3_0.AcceptsReturn = True
        Me._Text3_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Text3_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_0, CType(0, Short))
        Me._Text3_0.Location = New System.Drawing.Point(96, 21)
        Me._Text3_0.MaxLength = 0
        Me._Text3_0.Name = "_Text3_0"
        Me._Text3_0.ReadOnly = True
        Me._Text3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_0.Size = New System.Drawing.Size(73, 20)
        Me._Text3_0.TabIndex = 16
        Me._Text3_0.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(15, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(82, 14)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "MYоп2 (кг*см):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(15, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(82, 14)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "MYоп1 (кг*см):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(15, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(81, 14)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "MXоп2 (кг*см):"
        '
        '_Label3_0
        '
        Me._Label3_0.AutoSize = True
        Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me._Label3_0.Location = New System.Drawing.Point(15, 21)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(81, 14)
        Me._Label3_0.TabIndex = 17
        Me._Label3_0.Text = "MXоп1 (кг*см):"
        '
        'Ch1
        '
        Me.Ch1.BackColor = System.Drawing.SystemColors.Control
        Me.Ch1.Checked = True
        Me.Ch1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ch1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ch1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Ch1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ch1.Location = New System.Drawing.Point(351, 375)
        Me.Ch1.Name = "Ch1"
        Me.Ch1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ch1.Size = New System.Drawing.Size(134, 21)
        Me.Ch1.TabIndex = 12
        Me.Ch1.Text = "Показать усилия"
        Me.Ch1.UseVisualStyleBackColor = False
        '
        'Tbr2
        '
        Me.Tbr2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tbr2.Dock = System.Windows.Forms.DockStyle.None
        Me.Tbr2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tbr2.ImageList = Me.ImageList1
        Me.Tbr2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator6, Me._Tbr2_Button1, Me._Tbr2_Button2})
        Me.Tbr2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.Tbr2.Location = New System.Drawing.Point(480, 58)
        Me.Tbr2.Name = "Tbr2"
        Me.Tbr2.Size = New System.Drawing.Size(32, 70)
        Me.Tbr2.TabIndex = 9
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(30, 6)
        Me.ToolStripSeparator6.Visible = False
        '
        '_Tbr2_Button1
        '
        Me._Tbr2_Button1.AutoSize = False
        Me._Tbr2_Button1.ImageIndex = 4
        Me._Tbr2_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tbr2_Button1.Name = "_Tbr2_Button1"
        Me._Tbr2_Button1.Size = New System.Drawing.Size(31, 31)
        Me._Tbr2_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tbr2_Button1.ToolTipText = "Треугольная"
        '
        '_Tbr2_Button2
        '
        Me._Tbr2_Button2.AutoSize = False
        Me._Tbr2_Button2.ImageIndex = 3
        Me._Tbr2_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tbr2_Button2.Name = "_Tbr2_Button2"
        Me._Tbr2_Button2.Size = New System.Drawing.Size(31, 31)
        Me._Tbr2_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tbr2_Button2.ToolTipText = "Треугольная"
        '
        'Tbr1
        '
        Me.Tbr1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tbr1.Dock = System.Windows.Forms.DockStyle.None
        Me.Tbr1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tbr1.ImageList = Me.ImageList1
        Me.Tbr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me._Tbr1_Button1, Me._Tbr1_Button2, Me._Tbr1_Button3, Me._Tbr1_Button4, Me._Tbr1_Button5})
        Me.Tbr1.Location = New System.Drawing.Point(393, 21)
        Me.Tbr1.Name = "Tbr1"
        Me.Tbr1.Size = New System.Drawing.Size(102, 34)
        Me.Tbr1.TabIndex = 8
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 34)
        Me.ToolStripSeparator2.Visible = False
        '
        '_Tbr1_Button1
        '
        Me._Tbr1_Button1.AutoSize = False
        Me._Tbr1_Button1.Checked = True
        Me._Tbr1_Button1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Tbr1_Button1.ImageIndex = 0
        Me._Tbr1_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tbr1_Button1.Name = "_Tbr1_Button1"
        Me._Tbr1_Button1.Size = New System.Drawing.Size(31, 31)
        Me._Tbr1_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tbr1_Button1.ToolTipText = "Распределенная"
        '
        '_Tbr1_Button2
        '
        Me._Tbr1_Button2.AutoSize = False
        Me._Tbr1_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tbr1_Button2.Name = "_Tbr1_Button2"
        Me._Tbr1_Button2.Size = New System.Drawing.Size(31, 31)
        Me._Tbr1_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tbr1_Button2.Visible = False
        '
        '_Tbr1_Button3
        '
        Me._Tbr1_Button3.Name = "_Tbr1_Button3"
        Me._Tbr1_Button3.Size = New System.Drawing.Size(6, 34)
        '
        '_Tbr1_Button4
        '
        Me._Tbr1_Button4.AutoSize = False
        Me._Tbr1_Button4.ImageIndex = 1
        Me._Tbr1_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tbr1_Button4.Name = "_Tbr1_Button4"
        Me._Tbr1_Button4.Size = New System.Drawing.Size(31, 31)
        Me._Tbr1_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tbr1_Button4.ToolTipText = "Треугольная"
        '
        '_Tbr1_Button5
        '
        Me._Tbr1_Button5.AutoSize = False
        Me._Tbr1_Button5.ImageIndex = 2
        Me._Tbr1_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me._Tbr1_Button5.Name = "_Tbr1_Button5"
        Me._Tbr1_Button5.Size = New System.Drawing.Size(31, 31)
        Me._Tbr1_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._Tbr1_Button5.ToolTipText = "Треугольная"
        '
        '_Text3_6
        '
        Me._Text3_6.AcceptsReturn = True
        Me._Text3_6.BackColor = System.Drawing.Color.White
        Me._Text3_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text3_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_6, CType(6, Short))
        Me._Text3_6.Location = New System.Drawing.Point(54, 336)
        Me._Text3_6.MaxLength = 0
        Me._Text3_6.Name = "_Text3_6"
        Me._Text3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_6.Size = New System.Drawing.Size(73, 20)
        Me._Text3_6.TabIndex = 7
        Me._Text3_6.Text = "5000"
        '
        '_Text3_8
        '
        Me._Text3_8.AcceptsReturn = True
        Me._Text3_8.BackColor = System.Drawing.SystemColors.Window
        Me._Text3_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text3_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Text3_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.SetIndex(Me._Text3_8, CType(8, Short))
        Me._Text3_8.Location = New System.Drawing.Point(54, 360)
        Me._Text3_8.MaxLength = 0
        Me._Text3_8.Name = "_Text3_8"
        Me._Text3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text3_8.Size = New System.Drawing.Size(73, 20)
        Me._Text3_8.TabIndex = 6
        Me._Text3_8.Text = "3000"
        '
        '_Tb1_2
        '
        Me._Tb1_2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._Tb1_2.Dock = System.Windows.Forms.DockStyle.None
        Me._Tb1_2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._Tb1_2.ImageList = Me.ImageList2
        Me.Tb1.SetIndex(Me._Tb1_2, CType(2, Short))
        Me._Tb1_2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.__Tb1_2_Button1, Me.__Tb1_2_Button2, Me.__Tb1_2_Button3})
        Me._Tb1_2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me._Tb1_2.Location = New System.Drawing.Point(480, 199)
        Me._Tb1_2.Name = "_Tb1_2"
        Me._Tb1_2.Size = New System.Drawing.Size(41, 128)
        Me._Tb1_2.TabIndex = 3
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(39, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        '__Tb1_2_Button1
        '
        Me.__Tb1_2_Button1.AutoSize = False
        Me.__Tb1_2_Button1.CheckOnClick = True
        Me.__Tb1_2_Button1.ImageIndex = 0
        Me.__Tb1_2_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_2_Button1.Name = "__Tb1_2_Button1"
        Me.__Tb1_2_Button1.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_2_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_2_Button1.ToolTipText = "Шарнир"
        '
        '__Tb1_2_Button2
        '
        Me.__Tb1_2_Button2.AutoSize = False
        Me.__Tb1_2_Button2.CheckOnClick = True
        Me.__Tb1_2_Button2.ImageIndex = 2
        Me.__Tb1_2_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_2_Button2.Name = "__Tb1_2_Button2"
        Me.__Tb1_2_Button2.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_2_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_2_Button2.ToolTipText = "Защемление"
        '
        '__Tb1_2_Button3
        '
        Me.__Tb1_2_Button3.AutoSize = False
        Me.__Tb1_2_Button3.CheckOnClick = True
        Me.__Tb1_2_Button3.ImageIndex = 3
        Me.__Tb1_2_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_2_Button3.Name = "__Tb1_2_Button3"
        Me.__Tb1_2_Button3.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_2_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_2_Button3.ToolTipText = "Нет опоры"
        '
        '_Tb1_1
        '
        Me._Tb1_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Tb1_1.Dock = System.Windows.Forms.DockStyle.None
        Me._Tb1_1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._Tb1_1.ImageList = Me.ImageList2
        Me.Tb1.SetIndex(Me._Tb1_1, CType(1, Short))
        Me._Tb1_1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator5, Me.__Tb1_1_Button1, Me.__Tb1_1_Button2, Me.__Tb1_1_Button3})
        Me._Tb1_1.Location = New System.Drawing.Point(54, 15)
        Me._Tb1_1.Name = "_Tb1_1"
        Me._Tb1_1.Size = New System.Drawing.Size(123, 42)
        Me._Tb1_1.TabIndex = 2
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 42)
        Me.ToolStripSeparator5.Visible = False
        '
        '__Tb1_1_Button1
        '
        Me.__Tb1_1_Button1.AutoSize = False
        Me.__Tb1_1_Button1.CheckOnClick = True
        Me.__Tb1_1_Button1.ImageIndex = 0
        Me.__Tb1_1_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_1_Button1.Name = "__Tb1_1_Button1"
        Me.__Tb1_1_Button1.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_1_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_1_Button1.ToolTipText = "Шарнир"
        '
        '__Tb1_1_Button2
        '
        Me.__Tb1_1_Button2.AutoSize = False
        Me.__Tb1_1_Button2.CheckOnClick = True
        Me.__Tb1_1_Button2.ImageIndex = 8
        Me.__Tb1_1_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_1_Button2.Name = "__Tb1_1_Button2"
        Me.__Tb1_1_Button2.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_1_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_1_Button2.ToolTipText = "Защемление"
        '
        '__Tb1_1_Button3
        '
        Me.__Tb1_1_Button3.AutoSize = False
        Me.__Tb1_1_Button3.CheckOnClick = True
        Me.__Tb1_1_Button3.ImageIndex = 3
        Me.__Tb1_1_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_1_Button3.Name = "__Tb1_1_Button3"
        Me.__Tb1_1_Button3.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_1_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_1_Button3.ToolTipText = "Нет опоры"
        '
        '_Tb1_0
        '
        Me._Tb1_0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._Tb1_0.Dock = System.Windows.Forms.DockStyle.None
        Me._Tb1_0.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._Tb1_0.ImageList = Me.ImageList2
        Me.Tb1.SetIndex(Me._Tb1_0, CType(0, Short))
        Me._Tb1_0.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.__Tb1_0_Button1, Me.__Tb1_0_Button2, Me.__Tb1_0_Button3})
        Me._Tb1_0.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me._Tb1_0.Location = New System.Drawing.Point(9, 67)
        Me._Tb1_0.Name = "_Tb1_0"
        Me._Tb1_0.Size = New System.Drawing.Size(41, 128)
        Me._Tb1_0.TabIndex = 4
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(39, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        '__Tb1_0_Button1
        '
        Me.__Tb1_0_Button1.AutoSize = False
        Me.__Tb1_0_Button1.CheckOnClick = True
        Me.__Tb1_0_Button1.ImageIndex = 0
        Me.__Tb1_0_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_0_Button1.Name = "__Tb1_0_Button1"
        Me.__Tb1_0_Button1.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_0_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_0_Button1.ToolTipText = "Шарнир"
        '
        '__Tb1_0_Button2
        '
        Me.__Tb1_0_Button2.AutoSize = False
        Me.__Tb1_0_Button2.CheckOnClick = True
        Me.__Tb1_0_Button2.ImageIndex = 1
        Me.__Tb1_0_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_0_Button2.Name = "__Tb1_0_Button2"
        Me.__Tb1_0_Button2.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_0_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_0_Button2.ToolTipText = "Защемление"
        '
        '__Tb1_0_Button3
        '
        Me.__Tb1_0_Button3.AutoSize = False
        Me.__Tb1_0_Button3.CheckOnClick = True
        Me.__Tb1_0_Button3.ImageIndex = 3
        Me.__Tb1_0_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_0_Button3.Name = "__Tb1_0_Button3"
        Me.__Tb1_0_Button3.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_0_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_0_Button3.ToolTipText = "Нет опоры"
        '
        '_Tb1_3
        '
        Me._Tb1_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Tb1_3.Dock = System.Windows.Forms.DockStyle.None
        Me._Tb1_3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._Tb1_3.ImageList = Me.ImageList2
        Me.Tb1.SetIndex(Me._Tb1_3, CType(3, Short))
        Me._Tb1_3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.__Tb1_3_Button1, Me.__Tb1_3_Button2, Me.__Tb1_3_Button3})
        Me._Tb1_3.Location = New System.Drawing.Point(345, 331)
        Me._Tb1_3.Name = "_Tb1_3"
        Me._Tb1_3.Size = New System.Drawing.Size(123, 42)
        Me._Tb1_3.TabIndex = 5
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 42)
        Me.ToolStripSeparator4.Visible = False
        '
        '__Tb1_3_Button1
        '
        Me.__Tb1_3_Button1.AutoSize = False
        Me.__Tb1_3_Button1.CheckOnClick = True
        Me.__Tb1_3_Button1.ImageIndex = 0
        Me.__Tb1_3_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_3_Button1.Name = "__Tb1_3_Button1"
        Me.__Tb1_3_Button1.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_3_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_3_Button1.ToolTipText = "Шарнир"
        '
        '__Tb1_3_Button2
        '
        Me.__Tb1_3_Button2.AutoSize = False
        Me.__Tb1_3_Button2.CheckOnClick = True
        Me.__Tb1_3_Button2.ImageIndex = 7
        Me.__Tb1_3_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_3_Button2.Name = "__Tb1_3_Button2"
        Me.__Tb1_3_Button2.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_3_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_3_Button2.ToolTipText = "Защемление"
        '
        '__Tb1_3_Button3
        '
        Me.__Tb1_3_Button3.AutoSize = False
        Me.__Tb1_3_Button3.CheckOnClick = True
        Me.__Tb1_3_Button3.ImageIndex = 3
        Me.__Tb1_3_Button3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.__Tb1_3_Button3.Name = "__Tb1_3_Button3"
        Me.__Tb1_3_Button3.Size = New System.Drawing.Size(40, 39)
        Me.__Tb1_3_Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.__Tb1_3_Button3.ToolTipText = "Нет опоры"
        '
        '_Label3_28
        '
        Me._Label3_28.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_28.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Label3_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_28, CType(28, Short))
        Me._Label3_28.Location = New System.Drawing.Point(312, 15)
        Me._Label3_28.Name = "_Label3_28"
        Me._Label3_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_28.Size = New System.Drawing.Size(28, 30)
        Me._Label3_28.TabIndex = 52
        Me._Label3_28.Text = "Кф. д.ч.:"
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.Color.Red
        Me.Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Line2.ForeColor = System.Drawing.Color.Black
        Me.Line2.Location = New System.Drawing.Point(27, 327)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(1, 9)
        Me.Line2.TabIndex = 54
        Me.Line2.Text = "Line2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(2, 314)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(51, 14)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "Lx >= Ly"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(189, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(81, 14)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "q треуг (т/м2):"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(177, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(95, 14)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "q прямоуг (т/м2):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Ly (мм):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 339)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 14)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Lx (мм):"
        '
        'Timer2
        '
        Me.Timer2.Interval = 300
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'Fm4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(553, 623)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fm4"
        Me.Opacity = 0.0R
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Расчет плит, опертых по трем и четырем сторонам"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Tbr2.ResumeLayout(False)
        Me.Tbr2.PerformLayout()
        Me.Tbr1.ResumeLayout(False)
        Me.Tbr1.PerformLayout()
        Me._Tb1_2.ResumeLayout(False)
        Me._Tb1_2.PerformLayout()
        Me._Tb1_1.ResumeLayout(False)
        Me._Tb1_1.PerformLayout()
        Me._Tb1_0.ResumeLayout(False)
        Me._Tb1_0.PerformLayout()
        Me._Tb1_3.ResumeLayout(False)
        Me._Tb1_3.PerformLayout()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
End Namespace
