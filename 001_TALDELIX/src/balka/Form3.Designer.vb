Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents R1 As System.Windows.Forms.RichTextBox
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents dsf As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ваипаиапи As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shr8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shr9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shr10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shr11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shr12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shr14 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shr1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.R1 = New System.Windows.Forms.RichTextBox
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.ваипаиапи = New System.Windows.Forms.ToolStripMenuItem
        Me.ert = New System.Windows.Forms.ToolStripMenuItem
        Me.dsf = New System.Windows.Forms.ToolStripMenuItem
        Me.shr1 = New System.Windows.Forms.ToolStripMenuItem
        Me.shr8 = New System.Windows.Forms.ToolStripMenuItem
        Me.shr9 = New System.Windows.Forms.ToolStripMenuItem
        Me.shr10 = New System.Windows.Forms.ToolStripMenuItem
        Me.shr11 = New System.Windows.Forms.ToolStripMenuItem
        Me.shr12 = New System.Windows.Forms.ToolStripMenuItem
        Me.shr14 = New System.Windows.Forms.ToolStripMenuItem
        Me.Frame1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.R1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(7, 27)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(853, 580)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Результаты"
        '
        'R1
        '
        Me.R1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.R1.Location = New System.Drawing.Point(12, 18)
        Me.R1.Name = "R1"
        Me.R1.Size = New System.Drawing.Size(829, 550)
        Me.R1.TabIndex = 1
        Me.R1.Text = ""
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ваипаиапи, Me.shr1})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(869, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'ваипаиапи
        '
        Me.ваипаиапи.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ert, Me.dsf})
        Me.ваипаиапи.Name = "ваипаиапи"
        Me.ваипаиапи.Size = New System.Drawing.Size(48, 20)
        Me.ваипаиапи.Text = "Файл"
        '
        'ert
        '
        Me.ert.Name = "ert"
        Me.ert.Size = New System.Drawing.Size(241, 22)
        Me.ert.Text = "Открыть отчет системой (*.rtf)"
        '
        'dsf
        '
        Me.dsf.Name = "dsf"
        Me.dsf.Size = New System.Drawing.Size(241, 22)
        Me.dsf.Text = "Сохранить отчет"
        '
        'shr1
        '
        Me.shr1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.shr8, Me.shr9, Me.shr10, Me.shr11, Me.shr12, Me.shr14})
        Me.shr1.Name = "shr1"
        Me.shr1.Size = New System.Drawing.Size(58, 20)
        Me.shr1.Text = "Шрифт"
        '
        'shr8
        '
        Me.shr8.Checked = True
        Me.shr8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.shr8.Name = "shr8"
        Me.shr8.Size = New System.Drawing.Size(136, 22)
        Me.shr8.Text = "08 (высота)"
        '
        'shr9
        '
        Me.shr9.Name = "shr9"
        Me.shr9.Size = New System.Drawing.Size(136, 22)
        Me.shr9.Text = "09 (высота)"
        '
        'shr10
        '
        Me.shr10.Name = "shr10"
        Me.shr10.Size = New System.Drawing.Size(136, 22)
        Me.shr10.Text = "10 (высота)"
        '
        'shr11
        '
        Me.shr11.Name = "shr11"
        Me.shr11.Size = New System.Drawing.Size(136, 22)
        Me.shr11.Text = "11 (высота)"
        '
        'shr12
        '
        Me.shr12.Name = "shr12"
        Me.shr12.Size = New System.Drawing.Size(136, 22)
        Me.shr12.Text = "12 (высота)"
        '
        'shr14
        '
        Me.shr14.Name = "shr14"
        Me.shr14.Size = New System.Drawing.Size(136, 22)
        Me.shr14.Text = "14 (высота)"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(869, 617)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 36)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Отчет"
        Me.Frame1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
