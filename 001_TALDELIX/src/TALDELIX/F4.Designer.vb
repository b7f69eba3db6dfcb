Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F4
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents P1 As System.Windows.Forms.PictureBox
    Public WithEvents Image4 As System.Windows.Forms.PictureBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ewe As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F4))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.P1 = New System.Windows.Forms.PictureBox()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.ewe = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Image4
        '
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(1044, 0)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(19, 16)
        Me.Image4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image4.TabIndex = 2
        Me.Image4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Image4, "Копировать в буфер обмена")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.P1)
        Me.Frame1.Controls.Add(Me.Image4)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 27)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(1075, 271)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'P1
        '
        Me.P1.BackColor = System.Drawing.SystemColors.Window
        Me.P1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.P1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.P1.Location = New System.Drawing.Point(9, 18)
        Me.P1.Name = "P1"
        Me.P1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.P1.Size = New System.Drawing.Size(1054, 241)
        Me.P1.TabIndex = 1
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ewe})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1095, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'ewe
        '
        Me.ewe.Name = "ewe"
        Me.ewe.Size = New System.Drawing.Size(115, 20)
        Me.ewe.Text = "0 - Шаг сетки, мм"
        '
        'F4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1095, 307)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 49)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F4"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GIPRO"
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
End Namespace
