Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5_pr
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
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_7 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents _Label1_10 As System.Windows.Forms.Label
	Public WithEvents _Label1_11 As System.Windows.Forms.Label
	Public WithEvents _Label1_12 As System.Windows.Forms.Label
	Public WithEvents _Text1_6 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_7 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_8 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_9 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_10 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_11 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_12 As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me._Label1_6 = New System.Windows.Forms.Label
		Me._Label1_7 = New System.Windows.Forms.Label
		Me._Label1_8 = New System.Windows.Forms.Label
		Me._Label1_9 = New System.Windows.Forms.Label
		Me._Label1_10 = New System.Windows.Forms.Label
		Me._Label1_11 = New System.Windows.Forms.Label
		Me._Label1_12 = New System.Windows.Forms.Label
		Me._Text1_6 = New System.Windows.Forms.TextBox
		Me._Text1_7 = New System.Windows.Forms.TextBox
		Me._Text1_8 = New System.Windows.Forms.TextBox
		Me._Text1_9 = New System.Windows.Forms.TextBox
		Me._Text1_10 = New System.Windows.Forms.TextBox
		Me._Text1_11 = New System.Windows.Forms.TextBox
		Me._Text1_12 = New System.Windows.Forms.TextBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_Label1_6
		'
		Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
		Me._Label1_6.Location = New System.Drawing.Point(12, 15)
		Me._Label1_6.Name = "_Label1_6"
		Me._Label1_6.Size = New System.Drawing.Size(120, 16)
		Me._Label1_6.Text = "Консоль слева, м :"
		'
		'_Text1_6
		'
		Me.Text1.SetIndex(Me._Text1_6, CType(6, Short))
		Me._Text1_6.Location = New System.Drawing.Point(176, 12)
		Me._Text1_6.Name = "_Text1_6"
		Me._Text1_6.Size = New System.Drawing.Size(70, 20)
		Me._Text1_6.TabIndex = 0
		'
		'_Label1_7
		'
		Me.Label1.SetIndex(Me._Label1_7, CType(7, Short))
		Me._Label1_7.Location = New System.Drawing.Point(12, 41)
		Me._Label1_7.Name = "_Label1_7"
		Me._Label1_7.Size = New System.Drawing.Size(120, 16)
		Me._Label1_7.Text = "Пролет 1, м :"
		'
		'_Text1_7
		'
		Me.Text1.SetIndex(Me._Text1_7, CType(7, Short))
		Me._Text1_7.Location = New System.Drawing.Point(176, 38)
		Me._Text1_7.Name = "_Text1_7"
		Me._Text1_7.Size = New System.Drawing.Size(70, 20)
		Me._Text1_7.TabIndex = 1
		'
		'_Label1_8
		'
		Me.Label1.SetIndex(Me._Label1_8, CType(8, Short))
		Me._Label1_8.Location = New System.Drawing.Point(12, 67)
		Me._Label1_8.Name = "_Label1_8"
		Me._Label1_8.Size = New System.Drawing.Size(120, 16)
		Me._Label1_8.Text = "Пролет 2, м :"
		'
		'_Text1_8
		'
		Me.Text1.SetIndex(Me._Text1_8, CType(8, Short))
		Me._Text1_8.Location = New System.Drawing.Point(176, 64)
		Me._Text1_8.Name = "_Text1_8"
		Me._Text1_8.Size = New System.Drawing.Size(70, 20)
		Me._Text1_8.TabIndex = 2
		'
		'_Label1_9
		'
		Me.Label1.SetIndex(Me._Label1_9, CType(9, Short))
		Me._Label1_9.Location = New System.Drawing.Point(12, 93)
		Me._Label1_9.Name = "_Label1_9"
		Me._Label1_9.Size = New System.Drawing.Size(120, 16)
		Me._Label1_9.Text = "Пролет 3, м :"
		'
		'_Text1_9
		'
		Me.Text1.SetIndex(Me._Text1_9, CType(9, Short))
		Me._Text1_9.Location = New System.Drawing.Point(176, 90)
		Me._Text1_9.Name = "_Text1_9"
		Me._Text1_9.Size = New System.Drawing.Size(70, 20)
		Me._Text1_9.TabIndex = 3
		'
		'_Label1_10
		'
		Me.Label1.SetIndex(Me._Label1_10, CType(10, Short))
		Me._Label1_10.Location = New System.Drawing.Point(12, 119)
		Me._Label1_10.Name = "_Label1_10"
		Me._Label1_10.Size = New System.Drawing.Size(120, 16)
		Me._Label1_10.Text = "Пролет 4, м :"
		'
		'_Text1_10
		'
		Me.Text1.SetIndex(Me._Text1_10, CType(10, Short))
		Me._Text1_10.Location = New System.Drawing.Point(176, 116)
		Me._Text1_10.Name = "_Text1_10"
		Me._Text1_10.Size = New System.Drawing.Size(70, 20)
		Me._Text1_10.TabIndex = 4
		'
		'_Label1_11
		'
		Me.Label1.SetIndex(Me._Label1_11, CType(11, Short))
		Me._Label1_11.Location = New System.Drawing.Point(12, 145)
		Me._Label1_11.Name = "_Label1_11"
		Me._Label1_11.Size = New System.Drawing.Size(120, 16)
		Me._Label1_11.Text = "Пролет 5, м :"
		'
		'_Text1_11
		'
		Me.Text1.SetIndex(Me._Text1_11, CType(11, Short))
		Me._Text1_11.Location = New System.Drawing.Point(176, 142)
		Me._Text1_11.Name = "_Text1_11"
		Me._Text1_11.Size = New System.Drawing.Size(70, 20)
		Me._Text1_11.TabIndex = 5
		'
		'_Label1_12
		'
		Me.Label1.SetIndex(Me._Label1_12, CType(12, Short))
		Me._Label1_12.Location = New System.Drawing.Point(12, 171)
		Me._Label1_12.Name = "_Label1_12"
		Me._Label1_12.Size = New System.Drawing.Size(120, 16)
		Me._Label1_12.Text = "Консоль справа, м :"
		'
		'_Text1_12
		'
		Me.Text1.SetIndex(Me._Text1_12, CType(12, Short))
		Me._Text1_12.Location = New System.Drawing.Point(176, 168)
		Me._Text1_12.Name = "_Text1_12"
		Me._Text1_12.Size = New System.Drawing.Size(70, 20)
		Me._Text1_12.TabIndex = 6
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(166, 196)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(80, 24)
		Me.Command1.TabIndex = 7
		Me.Command1.Text = "OK"
		'
		'Form5_pr
		'
		Me.AcceptButton = Me.Command1
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(260, 232)
		Me.Controls.Add(Me._Label1_6)
		Me.Controls.Add(Me._Label1_7)
		Me.Controls.Add(Me._Label1_8)
		Me.Controls.Add(Me._Label1_9)
		Me.Controls.Add(Me._Label1_10)
		Me.Controls.Add(Me._Label1_11)
		Me.Controls.Add(Me._Label1_12)
		Me.Controls.Add(Me._Text1_6)
		Me.Controls.Add(Me._Text1_7)
		Me.Controls.Add(Me._Text1_8)
		Me.Controls.Add(Me._Text1_9)
		Me.Controls.Add(Me._Text1_10)
		Me.Controls.Add(Me._Text1_11)
		Me.Controls.Add(Me._Text1_12)
		Me.Controls.Add(Me.Command1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form5_pr"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Задать значения пролетов"
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
End Namespace
