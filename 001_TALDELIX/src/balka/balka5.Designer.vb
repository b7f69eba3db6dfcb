Namespace balka
Partial Class balka
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _Option3_8 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_7 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_6 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_5 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_4 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option3_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Text1_21 As System.Windows.Forms.TextBox
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents _Text1_14 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_13 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_12 As System.Windows.Forms.TextBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents rasch_prolet As System.Windows.Forms.Button
	Public WithEvents _Label3_16 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents _Label3_8 As System.Windows.Forms.Label
	Public WithEvents _Label3_2 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents ImageList3 As System.Windows.Forms.ImageList
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents Check2 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents Combo1 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents Command9 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Frame14 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents Frame6 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents Frame8 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label12 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label13 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label6 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Op6 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents Option3 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents Option7 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Text7 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Text8 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents Timer12 As Microsoft.VisualBasic.Compatibility.VB6.TimerArray
	Public WithEvents cmdrasch As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents hthy As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents kprklkf As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents m As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mn_progib As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuspravka As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuspravka3 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuspravka5 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents rt1 As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents mnuOPEN As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ап As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuSAVE As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSAVEAS As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnufile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_3 As System.Windows.Forms.ToolStripMenuItem
#End Region 
End Class
End Namespace
