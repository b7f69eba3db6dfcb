Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sort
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sort))
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me._Check3_13 = New System.Windows.Forms.CheckBox()
        Me._Check3_12 = New System.Windows.Forms.CheckBox()
        Me._Check3_11 = New System.Windows.Forms.CheckBox()
        Me._Check3_10 = New System.Windows.Forms.CheckBox()
        Me._Check3_9 = New System.Windows.Forms.CheckBox()
        Me._Check3_8 = New System.Windows.Forms.CheckBox()
        Me._Check3_7 = New System.Windows.Forms.CheckBox()
        Me._Check3_6 = New System.Windows.Forms.CheckBox()
        Me._Check3_5 = New System.Windows.Forms.CheckBox()
        Me._Check3_4 = New System.Windows.Forms.CheckBox()
        Me._Check3_3 = New System.Windows.Forms.CheckBox()
        Me._Check3_2 = New System.Windows.Forms.CheckBox()
        Me._Check3_1 = New System.Windows.Forms.CheckBox()
        Me._Check3_0 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Button1)
        Me.Frame3.Controls.Add(Me.Command2)
        Me.Frame3.Controls.Add(Me._Check3_13)
        Me.Frame3.Controls.Add(Me._Check3_12)
        Me.Frame3.Controls.Add(Me._Check3_11)
        Me.Frame3.Controls.Add(Me._Check3_10)
        Me.Frame3.Controls.Add(Me._Check3_9)
        Me.Frame3.Controls.Add(Me._Check3_8)
        Me.Frame3.Controls.Add(Me._Check3_7)
        Me.Frame3.Controls.Add(Me._Check3_6)
        Me.Frame3.Controls.Add(Me._Check3_5)
        Me.Frame3.Controls.Add(Me._Check3_4)
        Me.Frame3.Controls.Add(Me._Check3_3)
        Me.Frame3.Controls.Add(Me._Check3_2)
        Me.Frame3.Controls.Add(Me._Check3_1)
        Me.Frame3.Controls.Add(Me._Check3_0)
        Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame3.Location = New System.Drawing.Point(12, 12)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(306, 99)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Используемые диаметры"
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(102, 68)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(97, 22)
        Me.Command2.TabIndex = 29
        Me.Command2.Text = "Все диаметры"
        Me.Command2.UseVisualStyleBackColor = False
        '
        '_Check3_13
        '
        Me._Check3_13.AutoSize = True
        Me._Check3_13.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_13.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_13.Checked = True
        Me._Check3_13.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_13.Location = New System.Drawing.Point(255, 44)
        Me._Check3_13.Name = "_Check3_13"
        Me._Check3_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_13.Size = New System.Drawing.Size(38, 18)
        Me._Check3_13.TabIndex = 27
        Me._Check3_13.Text = "40"
        Me._Check3_13.UseVisualStyleBackColor = False
        '
        '_Check3_12
        '
        Me._Check3_12.AutoSize = True
        Me._Check3_12.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_12.Checked = True
        Me._Check3_12.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_12.Location = New System.Drawing.Point(213, 44)
        Me._Check3_12.Name = "_Check3_12"
        Me._Check3_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_12.Size = New System.Drawing.Size(38, 18)
        Me._Check3_12.TabIndex = 26
        Me._Check3_12.Text = "36"
        Me._Check3_12.UseVisualStyleBackColor = False
        '
        '_Check3_11
        '
        Me._Check3_11.AutoSize = True
        Me._Check3_11.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_11.Checked = True
        Me._Check3_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_11.Location = New System.Drawing.Point(171, 44)
        Me._Check3_11.Name = "_Check3_11"
        Me._Check3_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_11.Size = New System.Drawing.Size(38, 18)
        Me._Check3_11.TabIndex = 25
        Me._Check3_11.Text = "32"
        Me._Check3_11.UseVisualStyleBackColor = False
        '
        '_Check3_10
        '
        Me._Check3_10.AutoSize = True
        Me._Check3_10.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_10.Checked = True
        Me._Check3_10.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_10.Location = New System.Drawing.Point(129, 44)
        Me._Check3_10.Name = "_Check3_10"
        Me._Check3_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_10.Size = New System.Drawing.Size(38, 18)
        Me._Check3_10.TabIndex = 24
        Me._Check3_10.Text = "28"
        Me._Check3_10.UseVisualStyleBackColor = False
        '
        '_Check3_9
        '
        Me._Check3_9.AutoSize = True
        Me._Check3_9.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_9.Checked = True
        Me._Check3_9.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_9.Location = New System.Drawing.Point(87, 44)
        Me._Check3_9.Name = "_Check3_9"
        Me._Check3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_9.Size = New System.Drawing.Size(38, 18)
        Me._Check3_9.TabIndex = 23
        Me._Check3_9.Text = "25"
        Me._Check3_9.UseVisualStyleBackColor = False
        '
        '_Check3_8
        '
        Me._Check3_8.AutoSize = True
        Me._Check3_8.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_8.Checked = True
        Me._Check3_8.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_8.Location = New System.Drawing.Point(46, 44)
        Me._Check3_8.Name = "_Check3_8"
        Me._Check3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_8.Size = New System.Drawing.Size(38, 18)
        Me._Check3_8.TabIndex = 22
        Me._Check3_8.Text = "22"
        Me._Check3_8.UseVisualStyleBackColor = False
        '
        '_Check3_7
        '
        Me._Check3_7.AutoSize = True
        Me._Check3_7.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_7.Checked = True
        Me._Check3_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_7.Location = New System.Drawing.Point(9, 44)
        Me._Check3_7.Name = "_Check3_7"
        Me._Check3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_7.Size = New System.Drawing.Size(38, 18)
        Me._Check3_7.TabIndex = 21
        Me._Check3_7.Text = "20"
        Me._Check3_7.UseVisualStyleBackColor = False
        '
        '_Check3_6
        '
        Me._Check3_6.AutoSize = True
        Me._Check3_6.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_6.Checked = True
        Me._Check3_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_6.Location = New System.Drawing.Point(255, 29)
        Me._Check3_6.Name = "_Check3_6"
        Me._Check3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_6.Size = New System.Drawing.Size(38, 18)
        Me._Check3_6.TabIndex = 20
        Me._Check3_6.Text = "18"
        Me._Check3_6.UseVisualStyleBackColor = False
        '
        '_Check3_5
        '
        Me._Check3_5.AutoSize = True
        Me._Check3_5.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_5.Checked = True
        Me._Check3_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_5.Location = New System.Drawing.Point(213, 29)
        Me._Check3_5.Name = "_Check3_5"
        Me._Check3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_5.Size = New System.Drawing.Size(38, 18)
        Me._Check3_5.TabIndex = 19
        Me._Check3_5.Text = "16"
        Me._Check3_5.UseVisualStyleBackColor = False
        '
        '_Check3_4
        '
        Me._Check3_4.AutoSize = True
        Me._Check3_4.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_4.Checked = True
        Me._Check3_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_4.Location = New System.Drawing.Point(171, 29)
        Me._Check3_4.Name = "_Check3_4"
        Me._Check3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_4.Size = New System.Drawing.Size(38, 18)
        Me._Check3_4.TabIndex = 18
        Me._Check3_4.Text = "14"
        Me._Check3_4.UseVisualStyleBackColor = False
        '
        '_Check3_3
        '
        Me._Check3_3.AutoSize = True
        Me._Check3_3.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_3.Checked = True
        Me._Check3_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_3.Location = New System.Drawing.Point(129, 29)
        Me._Check3_3.Name = "_Check3_3"
        Me._Check3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_3.Size = New System.Drawing.Size(38, 18)
        Me._Check3_3.TabIndex = 17
        Me._Check3_3.Text = "12"
        Me._Check3_3.UseVisualStyleBackColor = False
        '
        '_Check3_2
        '
        Me._Check3_2.AutoSize = True
        Me._Check3_2.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_2.Checked = True
        Me._Check3_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_2.Location = New System.Drawing.Point(87, 29)
        Me._Check3_2.Name = "_Check3_2"
        Me._Check3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_2.Size = New System.Drawing.Size(38, 18)
        Me._Check3_2.TabIndex = 16
        Me._Check3_2.Text = "10"
        Me._Check3_2.UseVisualStyleBackColor = False
        '
        '_Check3_1
        '
        Me._Check3_1.AutoSize = True
        Me._Check3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_1.Checked = True
        Me._Check3_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_1.Location = New System.Drawing.Point(52, 29)
        Me._Check3_1.Name = "_Check3_1"
        Me._Check3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_1.Size = New System.Drawing.Size(32, 18)
        Me._Check3_1.TabIndex = 15
        Me._Check3_1.Text = "8"
        Me._Check3_1.UseVisualStyleBackColor = False
        '
        '_Check3_0
        '
        Me._Check3_0.AutoSize = True
        Me._Check3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Check3_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Check3_0.Checked = True
        Me._Check3_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._Check3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check3_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Check3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check3_0.Location = New System.Drawing.Point(15, 29)
        Me._Check3_0.Name = "_Check3_0"
        Me._Check3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check3_0.Size = New System.Drawing.Size(32, 18)
        Me._Check3_0.TabIndex = 14
        Me._Check3_0.Text = "6"
        Me._Check3_0.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(255, 68)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(45, 22)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "ММК"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'sort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 122)
        Me.Controls.Add(Me.Frame3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "sort"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Сортамент"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents _Check3_13 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_12 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_11 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_10 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_9 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_8 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_7 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_6 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_5 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Check3_0 As System.Windows.Forms.CheckBox
    Public WithEvents Button1 As System.Windows.Forms.Button
#End Region
End Class
End Namespace
