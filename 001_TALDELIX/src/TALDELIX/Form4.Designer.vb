Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
	Public WithEvents MS4 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS5 As AxMSFlexGridLib.AxMSFlexGrid
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.MS4 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.MS5 = New AxMSFlexGridLib.AxMSFlexGrid
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MS4
		'
		Me.MS4.Location = New System.Drawing.Point(9, 9)
		Me.MS4.Name = "MS4"
		Me.MS4.Size = New System.Drawing.Size(205, 88)
		Me.MS4.TabIndex = 0
		'
		'MS5
		'
		Me.MS5.Location = New System.Drawing.Point(9, 106)
		Me.MS5.Name = "MS5"
		Me.MS5.Size = New System.Drawing.Size(205, 88)
		Me.MS5.TabIndex = 1
		'
		'Form4
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(223, 203)
		Me.Controls.Add(Me.MS4)
		Me.Controls.Add(Me.MS5)
		Me.Name = "Form4"
		Me.ShowInTaskbar = False
		Me.Text = "Form4"
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
End Namespace
