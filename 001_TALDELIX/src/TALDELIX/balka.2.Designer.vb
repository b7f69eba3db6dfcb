Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _SB1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SB1_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SB1_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SB1_Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SB1_Panel6 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SB1_Panel7 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SB1_Panel8 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _SB1_Panel9 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents SB1 As System.Windows.Forms.StatusStrip
    Public WithEvents Timer10 As System.Windows.Forms.Timer
    Public WithEvents Timer9 As System.Windows.Forms.Timer
    Public WithEvents Timer8 As System.Windows.Forms.Timer
    Public WithEvents Timer7 As System.Windows.Forms.Timer
    Public WithEvents Timer6 As System.Windows.Forms.Timer
    Public WithEvents Timer5 As System.Windows.Forms.Timer
    Public WithEvents Timer4 As System.Windows.Forms.Timer
    Public WithEvents Timer3 As System.Windows.Forms.Timer
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents _Text8_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_1 As System.Windows.Forms.TextBox
    Public WithEvents Pb1 As System.Windows.Forms.ProgressBar
    Public WithEvents _Frame6_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Command9_13 As System.Windows.Forms.Button
    Public WithEvents _Text1_23 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_22 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_15 As System.Windows.Forms.TextBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents _Command9_2 As System.Windows.Forms.Button
    Public WithEvents _Text1_30 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_35 As System.Windows.Forms.TextBox
    Public WithEvents Combo5 As System.Windows.Forms.ComboBox
    Public WithEvents Text22 As System.Windows.Forms.TextBox
    Public WithEvents Text21 As System.Windows.Forms.TextBox
    Public WithEvents Text20 As System.Windows.Forms.TextBox
    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_20 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_25 As System.Windows.Forms.TextBox
    Public WithEvents Combo4 As System.Windows.Forms.ComboBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents _Text1_18 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_19 As System.Windows.Forms.TextBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_6 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
#End Region
End Class
End Namespace
