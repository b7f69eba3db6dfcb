Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f_otv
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
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Command1 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Text5 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Command1 = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Check1
		'
		Me.Check1.Location = New System.Drawing.Point(12, 12)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(218, 20)
		Me.Check1.TabIndex = 0
		Me.Check1.Text = "Учет отверстия"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(12, 43)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(130, 16)
		Me.Label1.Text = "Привязка X, мм :"
		'
		'Text1
		'
		Me.Text1.Location = New System.Drawing.Point(150, 40)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(80, 20)
		Me.Text1.TabIndex = 1
		Me.Text1.Text = "0"
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(12, 69)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(130, 16)
		Me.Label2.Text = "Привязка Y, мм :"
		'
		'Text2
		'
		Me.Text2.Location = New System.Drawing.Point(150, 66)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(80, 20)
		Me.Text2.TabIndex = 2
		Me.Text2.Text = "0"
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(12, 95)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(130, 16)
		Me.Label3.Text = "Размер A, мм :"
		'
		'Text3
		'
		Me.Text3.Location = New System.Drawing.Point(150, 92)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(80, 20)
		Me.Text3.TabIndex = 3
		Me.Text3.Text = "0"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(12, 121)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(130, 16)
		Me.Label4.Text = "Размер B, мм :"
		'
		'Text4
		'
		Me.Text4.Location = New System.Drawing.Point(150, 118)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(80, 20)
		Me.Text4.TabIndex = 4
		Me.Text4.Text = "0"
		'
		'Text5
		'
		Me.Text5.Location = New System.Drawing.Point(12, 150)
		Me.Text5.Name = "Text5"
		Me.Text5.Size = New System.Drawing.Size(20, 20)
		Me.Text5.TabIndex = 6
		Me.Text5.Visible = False
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(150, 150)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(80, 24)
		Me.Command1.TabIndex = 5
		Me.Command1.Text = "OK"
		'
		'f_otv
		'
		Me.AcceptButton = Me.Command1
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(244, 186)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me.Command1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "f_otv"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Отверстие в плите"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
End Namespace
