' Declares the controls and form-level fields of a Windows Forms form: a tooltip, a picture box,
' six tool strip separators, six text boxes and a timer, plus Double, Short and Single-array
' fields and a drawing pen. Option Strict Off permits implicit narrowing conversions and late
' binding.
Option Strict Off
Option Explicit On

#Region "Imports"

Imports Microsoft.VisualBasic.Compatibility
Imports System.Math

#End Region

Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets methods attach to these controls' events through Handles clauses.
	''' </summary>
	Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents text3_13 As System.Windows.Forms.TextBox
    Friend WithEvents text3_18 As System.Windows.Forms.TextBox
    Friend WithEvents text3_17 As System.Windows.Forms.TextBox
    Friend WithEvents text3_16 As System.Windows.Forms.TextBox
    Friend WithEvents text3_15 As System.Windows.Forms.TextBox
    Friend WithEvents text3_14 As System.Windows.Forms.TextBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
#End Region

    Dim IsInitializing As Boolean

    'Kr4

    Dim qr, qly, qlx, qly1, qt As Double
    ''' <summary>
    ''' One As clause covers every name in the list, so all three are 16-bit Short, limited to
    ''' -32768 through 32767.
    ''' </summary>
    Dim ifix, krt, krr As Short

    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until ReDim sizes them, so indexing them earlier
    ''' throws.
    ''' </summary>
    Dim ak(), ad() As Single

    Dim bk(), bkn(), bkv() As Single
    Dim bd(), bdn(), bdv() As Single

    'Ktr6
    Dim qkty1, qktx1, qktxp, qktyp, qktx2, qkty2 As Double


    ''' <summary>
    ''' The pen starts as Nothing.
    ''' </summary>
    Dim pen1 As Drawing.Pen

End Class
End Namespace
