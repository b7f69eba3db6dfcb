Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sogl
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
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(12, 12)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(120, 24)
		Me.Command1.TabIndex = 0
		Me.Command1.Text = "Принимаю"
		'
		'Command2
		'
		Me.Command2.Location = New System.Drawing.Point(144, 12)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(120, 24)
		Me.Command2.TabIndex = 1
		Me.Command2.Text = "Не принимаю"
		'
		'sogl
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(290, 60)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Name = "sogl"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Лицензионное соглашение"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
End Namespace
