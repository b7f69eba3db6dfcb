' Declares a designer-built Windows Forms form holding a tooltip, a picture box and two private
' fields.
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class formt
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets methods in this class handle P1's events through Handles clauses.
	''' </summary>
	Friend WithEvents P1 As System.Windows.Forms.PictureBox
#End Region 
    Dim ikons As Short
    ''' <summary>
    ''' Stays Nothing until some code assigns a Pen.
    ''' </summary>
    Dim pen1 As Pen

End Class
End Namespace
