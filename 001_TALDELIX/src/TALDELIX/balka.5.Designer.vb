Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Public WithEvents _m_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_7 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_8 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_9 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_10 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_11 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_12 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_13 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_14 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_15 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_16 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _m_17 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fnhn As System.Windows.Forms.ToolStripSeparator
	Public WithEvents kur As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _hthy_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _hthy_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _hthy_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnbe As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents usv As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents tgr As System.Windows.Forms.ToolStripSeparator
	Public WithEvents rtee As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents rhyh As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ere As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fd As System.Windows.Forms.ToolStripSeparator
	Public WithEvents dfr As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents efr As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnvrprt As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mn_progib_0 As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
End Namespace
