Option Strict Off
Option Explicit On
Namespace TALDELIX
''' <summary>
''' Hidden holder of the grids MS4 and MS5: the scheme code fills them with the load tables it
''' works on and copies MS5's picture into the report. It is created and never shown.
''' </summary>
Friend Class Form4
	Inherits System.Windows.Forms.Form
End Class
End Namespace
