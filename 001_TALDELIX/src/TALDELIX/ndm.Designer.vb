Namespace TALDELIX
Partial Class ndm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Timer1 As Timer
    Public WithEvents Label25 As Label
    Public WithEvents Button1 As Button
    Public WithEvents CheckBox1 As CheckBox
    Public WithEvents Button2 As Button
End Class
End Namespace
