Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class poppod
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
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_0 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_5 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_6 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_7 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_8 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_9 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_10 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_11 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_12 As System.Windows.Forms.CheckBox
	Public WithEvents _Check3_13 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Check3 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Text9 = New System.Windows.Forms.TextBox
		Me.Text7 = New System.Windows.Forms.TextBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Check2 = New System.Windows.Forms.CheckBox
		Me._Check3_0 = New System.Windows.Forms.CheckBox
		Me._Check3_1 = New System.Windows.Forms.CheckBox
		Me._Check3_2 = New System.Windows.Forms.CheckBox
		Me._Check3_3 = New System.Windows.Forms.CheckBox
		Me._Check3_4 = New System.Windows.Forms.CheckBox
		Me._Check3_5 = New System.Windows.Forms.CheckBox
		Me._Check3_6 = New System.Windows.Forms.CheckBox
		Me._Check3_7 = New System.Windows.Forms.CheckBox
		Me._Check3_8 = New System.Windows.Forms.CheckBox
		Me._Check3_9 = New System.Windows.Forms.CheckBox
		Me._Check3_10 = New System.Windows.Forms.CheckBox
		Me._Check3_11 = New System.Windows.Forms.CheckBox
		Me._Check3_12 = New System.Windows.Forms.CheckBox
		Me._Check3_13 = New System.Windows.Forms.CheckBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Check3 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame3.SuspendLayout()
		CType(Me.Check3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Text9)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Text7)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Text3)
		Me.Frame1.Location = New System.Drawing.Point(12, 12)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(330, 54)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Шаг (а), мм"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(36, 16)
		Me.Label1.Text = "от :"
		'
		'Text9
		'
		Me.Text9.Location = New System.Drawing.Point(46, 21)
		Me.Text9.Name = "Text9"
		Me.Text9.Size = New System.Drawing.Size(50, 20)
		Me.Text9.TabIndex = 1
		Me.Text9.Text = "50"
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(108, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(36, 16)
		Me.Label2.Text = "до :"
		'
		'Text7
		'
		Me.Text7.Location = New System.Drawing.Point(146, 21)
		Me.Text7.Name = "Text7"
		Me.Text7.Size = New System.Drawing.Size(50, 20)
		Me.Text7.TabIndex = 2
		Me.Text7.Text = "300"
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(208, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(36, 16)
		Me.Label3.Text = "шаг :"
		'
		'Text3
		'
		Me.Text3.Location = New System.Drawing.Point(246, 21)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(50, 20)
		Me.Text3.TabIndex = 3
		Me.Text3.Text = "50"
		'
		'Frame2
		'
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Controls.Add(Me.Text2)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.Text1)
		Me.Frame2.Controls.Add(Me.Label6)
		Me.Frame2.Controls.Add(Me.Text4)
		Me.Frame2.Location = New System.Drawing.Point(12, 74)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(330, 54)
		Me.Frame2.TabIndex = 4
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Шаг (b), мм"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(8, 24)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(36, 16)
		Me.Label4.Text = "от :"
		'
		'Text2
		'
		Me.Text2.Location = New System.Drawing.Point(46, 21)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(50, 20)
		Me.Text2.TabIndex = 5
		Me.Text2.Text = "50"
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(108, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(36, 16)
		Me.Label5.Text = "до :"
		'
		'Text1
		'
		Me.Text1.Location = New System.Drawing.Point(146, 21)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(50, 20)
		Me.Text1.TabIndex = 6
		Me.Text1.Text = "300"
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(208, 24)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(36, 16)
		Me.Label6.Text = "шаг :"
		'
		'Text4
		'
		Me.Text4.Location = New System.Drawing.Point(246, 21)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(50, 20)
		Me.Text4.TabIndex = 7
		Me.Text4.Text = "50"
		'
		'Check1
		'
		Me.Check1.Location = New System.Drawing.Point(12, 134)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(330, 20)
		Me.Check1.TabIndex = 8
		Me.Check1.Text = "Шаги от шага перебора до 300 мм"
		'
		'Check2
		'
		Me.Check2.Location = New System.Drawing.Point(12, 156)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(330, 20)
		Me.Check2.TabIndex = 9
		Me.Check2.Text = "Шаг (а) = Шаг (b)"
		'
		'Frame3
		'
		Me.Frame3.Controls.Add(Me._Check3_0)
		Me.Frame3.Controls.Add(Me._Check3_1)
		Me.Frame3.Controls.Add(Me._Check3_2)
		Me.Frame3.Controls.Add(Me._Check3_3)
		Me.Frame3.Controls.Add(Me._Check3_4)
		Me.Frame3.Controls.Add(Me._Check3_5)
		Me.Frame3.Controls.Add(Me._Check3_6)
		Me.Frame3.Controls.Add(Me._Check3_7)
		Me.Frame3.Controls.Add(Me._Check3_8)
		Me.Frame3.Controls.Add(Me._Check3_9)
		Me.Frame3.Controls.Add(Me._Check3_10)
		Me.Frame3.Controls.Add(Me._Check3_11)
		Me.Frame3.Controls.Add(Me._Check3_12)
		Me.Frame3.Controls.Add(Me._Check3_13)
		Me.Frame3.Location = New System.Drawing.Point(12, 180)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(330, 72)
		Me.Frame3.TabIndex = 10
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Диаметр"
		'
		'_Check3_0
		'
		Me._Check3_0.Checked = True
		Me._Check3_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3.SetIndex(Me._Check3_0, CType(0, Short))
		Me._Check3_0.Location = New System.Drawing.Point(8, 18)
		Me._Check3_0.Name = "_Check3_0"
		Me._Check3_0.Size = New System.Drawing.Size(44, 20)
		Me._Check3_0.TabIndex = 11
		Me._Check3_0.Text = "6"
		'
		'_Check3_1
		'
		Me._Check3_1.Checked = True
		Me._Check3_1.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3.SetIndex(Me._Check3_1, CType(1, Short))
		Me._Check3_1.Location = New System.Drawing.Point(54, 18)
		Me._Check3_1.Name = "_Check3_1"
		Me._Check3_1.Size = New System.Drawing.Size(44, 20)
		Me._Check3_1.TabIndex = 12
		Me._Check3_1.Text = "8"
		'
		'_Check3_2
		'
		Me._Check3_2.Checked = True
		Me._Check3_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3.SetIndex(Me._Check3_2, CType(2, Short))
		Me._Check3_2.Location = New System.Drawing.Point(100, 18)
		Me._Check3_2.Name = "_Check3_2"
		Me._Check3_2.Size = New System.Drawing.Size(44, 20)
		Me._Check3_2.TabIndex = 13
		Me._Check3_2.Text = "10"
		'
		'_Check3_3
		'
		Me._Check3_3.Checked = True
		Me._Check3_3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3.SetIndex(Me._Check3_3, CType(3, Short))
		Me._Check3_3.Location = New System.Drawing.Point(146, 18)
		Me._Check3_3.Name = "_Check3_3"
		Me._Check3_3.Size = New System.Drawing.Size(44, 20)
		Me._Check3_3.TabIndex = 14
		Me._Check3_3.Text = "12"
		'
		'_Check3_4
		'
		Me.Check3.SetIndex(Me._Check3_4, CType(4, Short))
		Me._Check3_4.Location = New System.Drawing.Point(192, 18)
		Me._Check3_4.Name = "_Check3_4"
		Me._Check3_4.Size = New System.Drawing.Size(44, 20)
		Me._Check3_4.TabIndex = 15
		Me._Check3_4.Text = "14"
		'
		'_Check3_5
		'
		Me.Check3.SetIndex(Me._Check3_5, CType(5, Short))
		Me._Check3_5.Location = New System.Drawing.Point(238, 18)
		Me._Check3_5.Name = "_Check3_5"
		Me._Check3_5.Size = New System.Drawing.Size(44, 20)
		Me._Check3_5.TabIndex = 16
		Me._Check3_5.Text = "16"
		'
		'_Check3_6
		'
		Me.Check3.SetIndex(Me._Check3_6, CType(6, Short))
		Me._Check3_6.Location = New System.Drawing.Point(284, 18)
		Me._Check3_6.Name = "_Check3_6"
		Me._Check3_6.Size = New System.Drawing.Size(44, 20)
		Me._Check3_6.TabIndex = 17
		Me._Check3_6.Text = "18"
		'
		'_Check3_7
		'
		Me.Check3.SetIndex(Me._Check3_7, CType(7, Short))
		Me._Check3_7.Location = New System.Drawing.Point(8, 42)
		Me._Check3_7.Name = "_Check3_7"
		Me._Check3_7.Size = New System.Drawing.Size(44, 20)
		Me._Check3_7.TabIndex = 18
		Me._Check3_7.Text = "20"
		'
		'_Check3_8
		'
		Me.Check3.SetIndex(Me._Check3_8, CType(8, Short))
		Me._Check3_8.Location = New System.Drawing.Point(54, 42)
		Me._Check3_8.Name = "_Check3_8"
		Me._Check3_8.Size = New System.Drawing.Size(44, 20)
		Me._Check3_8.TabIndex = 19
		Me._Check3_8.Text = "22"
		'
		'_Check3_9
		'
		Me.Check3.SetIndex(Me._Check3_9, CType(9, Short))
		Me._Check3_9.Location = New System.Drawing.Point(100, 42)
		Me._Check3_9.Name = "_Check3_9"
		Me._Check3_9.Size = New System.Drawing.Size(44, 20)
		Me._Check3_9.TabIndex = 20
		Me._Check3_9.Text = "25"
		'
		'_Check3_10
		'
		Me.Check3.SetIndex(Me._Check3_10, CType(10, Short))
		Me._Check3_10.Location = New System.Drawing.Point(146, 42)
		Me._Check3_10.Name = "_Check3_10"
		Me._Check3_10.Size = New System.Drawing.Size(44, 20)
		Me._Check3_10.TabIndex = 21
		Me._Check3_10.Text = "28"
		'
		'_Check3_11
		'
		Me.Check3.SetIndex(Me._Check3_11, CType(11, Short))
		Me._Check3_11.Location = New System.Drawing.Point(192, 42)
		Me._Check3_11.Name = "_Check3_11"
		Me._Check3_11.Size = New System.Drawing.Size(44, 20)
		Me._Check3_11.TabIndex = 22
		Me._Check3_11.Text = "32"
		'
		'_Check3_12
		'
		Me.Check3.SetIndex(Me._Check3_12, CType(12, Short))
		Me._Check3_12.Location = New System.Drawing.Point(238, 42)
		Me._Check3_12.Name = "_Check3_12"
		Me._Check3_12.Size = New System.Drawing.Size(44, 20)
		Me._Check3_12.TabIndex = 23
		Me._Check3_12.Text = "36"
		'
		'_Check3_13
		'
		Me.Check3.SetIndex(Me._Check3_13, CType(13, Short))
		Me._Check3_13.Location = New System.Drawing.Point(284, 42)
		Me._Check3_13.Name = "_Check3_13"
		Me._Check3_13.Size = New System.Drawing.Size(44, 20)
		Me._Check3_13.TabIndex = 24
		Me._Check3_13.Text = "40"
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(170, 262)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(80, 24)
		Me.Command1.TabIndex = 25
		Me.Command1.Text = "OK"
		'
		'Command2
		'
		Me.Command2.Location = New System.Drawing.Point(262, 262)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(80, 24)
		Me.Command2.TabIndex = 26
		Me.Command2.Text = "Отмена"
		'
		'poppod
		'
		Me.AcceptButton = Me.Command1
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.Command2
		Me.ClientSize = New System.Drawing.Size(354, 298)
		Me.ControlBox = False
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Name = "poppod"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Подбор армирования"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		CType(Me.Check3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
End Namespace
