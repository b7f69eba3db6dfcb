Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bdan
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtKey As System.Windows.Forms.TextBox
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents _Text2_24 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_25 As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Combo5 As System.Windows.Forms.ComboBox
	Public WithEvents Combo4 As System.Windows.Forms.ComboBox
	Public WithEvents _Label6_0 As System.Windows.Forms.Label
	Public WithEvents _Label6_1 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label6 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(bdan))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._Text2_24 = New System.Windows.Forms.TextBox()
		Me._Text2_25 = New System.Windows.Forms.TextBox()
		Me.Combo5 = New System.Windows.Forms.ComboBox()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.txtKey = New System.Windows.Forms.TextBox()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.Combo1 = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.Combo4 = New System.Windows.Forms.ComboBox()
		Me._Label6_0 = New System.Windows.Forms.Label()
		Me._Label6_1 = New System.Windows.Forms.Label()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label6 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Frame1.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame4.SuspendLayout()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_Text2_24
		'
		Me._Text2_24.AcceptsReturn = True
		Me._Text2_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_24.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_24.ForeColor = System.Drawing.Color.White
		Me.Text2.SetIndex(Me._Text2_24, CType(24, Short))
		Me._Text2_24.Location = New System.Drawing.Point(-108, 69)
		Me._Text2_24.MaxLength = 0
		Me._Text2_24.Name = "_Text2_24"
		Me._Text2_24.ReadOnly = True
		Me._Text2_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_24.Size = New System.Drawing.Size(124, 20)
		Me._Text2_24.TabIndex = 12
		Me.ToolTip1.SetToolTip(Me._Text2_24, " призменная прочность бетона по 1ой группе ПС при коэффициенте условий работы 0" &
        ".9")
		Me._Text2_24.Visible = False
		'
		'_Text2_25
		'
		Me._Text2_25.AcceptsReturn = True
		Me._Text2_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Text2_25.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text2_25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text2_25.ForeColor = System.Drawing.Color.White
		Me.Text2.SetIndex(Me._Text2_25, CType(25, Short))
		Me._Text2_25.Location = New System.Drawing.Point(96, 48)
		Me._Text2_25.MaxLength = 0
		Me._Text2_25.Name = "_Text2_25"
		Me._Text2_25.ReadOnly = True
		Me._Text2_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text2_25.Size = New System.Drawing.Size(124, 20)
		Me._Text2_25.TabIndex = 11
		Me.ToolTip1.SetToolTip(Me._Text2_25, " сопротивление бетона растяжению по 1ой группе ПС при коэффициенте условий работ" &
        "ы 1.0")
		'
		'Combo5
		'
		Me.Combo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo5.ForeColor = System.Drawing.Color.Black
		Me.Combo5.Items.AddRange(New Object() {"2140 (A240)", "2750 (A300)", "3567 (A400)", "4430 (A500)", "4434 (B500)", "2300 (A-I)", "2850 (A-II)", "3600 (A-III6-8)", "3750 (A-III10-40)", "3750 (Aт-IIIC)", "5200 (A-IV)", "5200 (A-IV)", "6950 (A-V)", "6950 (A-V)", "8300 (A-VI)", "8300 (A-VI)", "10000 (A-VII)", "10000 (A-VII)", "2447 (АСК)", "3262 (АБК)", "8565 (АУК)", "5710 (ААК)", "4078 (АКК)"})
		Me.Combo5.Location = New System.Drawing.Point(126, 21)
		Me.Combo5.Name = "Combo5"
		Me.Combo5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo5.Size = New System.Drawing.Size(124, 22)
		Me.Combo5.TabIndex = 20
		Me.Combo5.Text = "3750 (A-III10-40)"
		Me.ToolTip1.SetToolTip(Me.Combo5, " сопротивление арматуры растяжению")
		'
		'Check1
		'
		Me.Check1.BackColor = System.Drawing.Color.Blue
		Me.Check1.Checked = True
		Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Check1.ForeColor = System.Drawing.Color.White
		Me.Check1.Location = New System.Drawing.Point(465, 126)
		Me.Check1.Name = "Check1"
		Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check1.Size = New System.Drawing.Size(55, 19)
		Me.Check1.TabIndex = 4
		Me.Check1.Text = "Авто"
		Me.ToolTip1.SetToolTip(Me.Check1, "Автоматически определять N1")
		Me.Check1.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.Blue
		Me.Frame1.Controls.Add(Me.txtKey)
		Me.Frame1.Controls.Add(Me.Frame6)
		Me.Frame1.Controls.Add(Me.Frame5)
		Me.Frame1.Controls.Add(Me.Frame4)
		Me.Frame1.Controls.Add(Me.Frame3)
		Me.Frame1.Controls.Add(Me.Check1)
		Me.Frame1.Controls.Add(Me.Combo3)
		Me.Frame1.Controls.Add(Me.Frame2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame1.ForeColor = System.Drawing.Color.White
		Me.Frame1.Location = New System.Drawing.Point(9, 3)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(532, 214)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'txtKey
		'
		Me.txtKey.AcceptsReturn = True
		Me.txtKey.BackColor = System.Drawing.SystemColors.Window
		Me.txtKey.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKey.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKey.Location = New System.Drawing.Point(24, 189)
		Me.txtKey.MaxLength = 0
		Me.txtKey.Name = "txtKey"
		Me.txtKey.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKey.Size = New System.Drawing.Size(433, 20)
		Me.txtKey.TabIndex = 19
		Me.txtKey.Text = "SOFTWARE\Microsoft\Visual Basic\6.0\External Tools"
		Me.txtKey.Visible = False
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.Color.Blue
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(9, 195)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Size = New System.Drawing.Size(514, 4)
		Me.Frame6.TabIndex = 17
		Me.Frame6.TabStop = False
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.Color.Blue
		Me.Frame5.Controls.Add(Me.Combo1)
		Me.Frame5.Controls.Add(Me._Text2_24)
		Me.Frame5.Controls.Add(Me._Text2_25)
		Me.Frame5.Controls.Add(Me.Label4)
		Me.Frame5.Controls.Add(Me.Label3)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame5.ForeColor = System.Drawing.Color.White
		Me.Frame5.Location = New System.Drawing.Point(291, 15)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(229, 85)
		Me.Frame5.TabIndex = 10
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "Бетон"
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo1.ForeColor = System.Drawing.Color.White
		Me.Combo1.Items.AddRange(New Object() {"B2.5", "B3.5", "B5", "B7.5", "B10", "B12.5", "B15", "B20", "B25", "B30", "B35", "B40", "B45", "B50", "B55", "B60", "Задать"})
		Me.Combo1.Location = New System.Drawing.Point(96, 15)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(123, 22)
		Me.Combo1.TabIndex = 13
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Blue
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.White
		Me.Label4.Location = New System.Drawing.Point(21, 51)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(68, 15)
		Me.Label4.TabIndex = 15
		Me.Label4.Text = "Rbt кг/см2:"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Blue
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.White
		Me.Label3.Location = New System.Drawing.Point(42, 18)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(47, 15)
		Me.Label3.TabIndex = 14
		Me.Label3.Text = "Бетон :"
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.Color.Blue
		Me.Frame4.Controls.Add(Me.Combo5)
		Me.Frame4.Controls.Add(Me.Combo4)
		Me.Frame4.Controls.Add(Me._Label6_0)
		Me.Frame4.Controls.Add(Me._Label6_1)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Frame4.ForeColor = System.Drawing.Color.White
		Me.Frame4.Location = New System.Drawing.Point(12, 15)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(271, 85)
		Me.Frame4.TabIndex = 6
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Арматура"
		'
		'Combo4
		'
		Me.Combo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo4.ForeColor = System.Drawing.Color.White
		Me.Combo4.Items.AddRange(New Object() {" 6", " 8", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
		Me.Combo4.Location = New System.Drawing.Point(126, 48)
		Me.Combo4.Name = "Combo4"
		Me.Combo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo4.Size = New System.Drawing.Size(123, 22)
		Me.Combo4.TabIndex = 9
		'
		'_Label6_0
		'
		Me._Label6_0.AutoSize = True
		Me._Label6_0.BackColor = System.Drawing.Color.Blue
		Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_0.ForeColor = System.Drawing.Color.White
		Me.Label6.SetIndex(Me._Label6_0, CType(0, Short))
		Me._Label6_0.Location = New System.Drawing.Point(9, 51)
		Me._Label6_0.Name = "_Label6_0"
		Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_0.Size = New System.Drawing.Size(90, 15)
		Me._Label6_0.TabIndex = 8
		Me._Label6_0.Text = "Диаметр (мм) :"
		'
		'_Label6_1
		'
		Me._Label6_1.AutoSize = True
		Me._Label6_1.BackColor = System.Drawing.Color.Blue
		Me._Label6_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Label6_1.ForeColor = System.Drawing.Color.White
		Me.Label6.SetIndex(Me._Label6_1, CType(1, Short))
		Me._Label6_1.Location = New System.Drawing.Point(27, 21)
		Me._Label6_1.Name = "_Label6_1"
		Me._Label6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_1.Size = New System.Drawing.Size(75, 15)
		Me._Label6_1.TabIndex = 7
		Me._Label6_1.Text = "Rs (кг/см2) :"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.Color.Blue
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(12, 111)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(511, 4)
		Me.Frame3.TabIndex = 5
		Me.Frame3.TabStop = False
		'
		'Combo3
		'
		Me.Combo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Combo3.ForeColor = System.Drawing.Color.Black
		Me.Combo3.Items.AddRange(New Object() {"1.5 - для гладкой и композитной полимерной арматуры", "2 - для холоднодеформированной периодической арматуры", "2.5 - для горячекатаной и термомеханически обработанной периодической арматуры"})
		Me.Combo3.Location = New System.Drawing.Point(36, 126)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(420, 20)
		Me.Combo3.TabIndex = 3
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.Color.Blue
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(9, 156)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(514, 4)
		Me.Frame2.TabIndex = 1
		Me.Frame2.TabStop = False
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Blue
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(150, 168)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(84, 24)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "L0,ан ="
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Blue
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.White
		Me.Label2.Location = New System.Drawing.Point(9, 126)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(27, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "N1 :"
		'
		'bdan
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Blue
		Me.ClientSize = New System.Drawing.Size(549, 227)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "bdan"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Базовая длина анкеровки"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
End Namespace
