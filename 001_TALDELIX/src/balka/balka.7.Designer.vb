Namespace balka
Partial Class balka
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
		Me.p4 = New System.Windows.Forms.PictureBox
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me._Command9_0 = New System.Windows.Forms.Button
		Me.Text29 = New System.Windows.Forms.TextBox
		Me.Text25 = New System.Windows.Forms.TextBox
		Me.Text24 = New System.Windows.Forms.TextBox
		Me.Text23 = New System.Windows.Forms.TextBox
		Me._cmdrasch_0 = New System.Windows.Forms.Button
		Me._cmdrasch_1 = New System.Windows.Forms.Button
		Me._Command9_6 = New System.Windows.Forms.Button
		Me._Command9_5 = New System.Windows.Forms.Button
		Me._Command9_12 = New System.Windows.Forms.Button
		Me._Command9_10 = New System.Windows.Forms.Button
		Me._Text1_11 = New System.Windows.Forms.TextBox
		Me._Command9_8 = New System.Windows.Forms.Button
		Me._Command9_7 = New System.Windows.Forms.Button
		Me.Ch4 = New System.Windows.Forms.CheckBox
		Me.Ch3 = New System.Windows.Forms.CheckBox
		Me._Option7_5 = New System.Windows.Forms.RadioButton
		Me._Option7_4 = New System.Windows.Forms.RadioButton
		Me._Option7_3 = New System.Windows.Forms.RadioButton
		Me._Option7_2 = New System.Windows.Forms.RadioButton
		Me._Option7_1 = New System.Windows.Forms.RadioButton
		Me._Option7_0 = New System.Windows.Forms.RadioButton
		Me.Text16 = New System.Windows.Forms.TextBox
		Me.Text14 = New System.Windows.Forms.TextBox
		Me.Text10 = New System.Windows.Forms.TextBox
		Me.Text100 = New System.Windows.Forms.TextBox
		Me.Text140 = New System.Windows.Forms.TextBox
		Me.Text160 = New System.Windows.Forms.TextBox
		Me._Label3_12 = New System.Windows.Forms.Label
		Me._Check2_3 = New System.Windows.Forms.CheckBox
		Me._Check2_2 = New System.Windows.Forms.CheckBox
		Me._Check2_0 = New System.Windows.Forms.CheckBox
		Me._Label3_29 = New System.Windows.Forms.Label
		Me._Text8_4 = New System.Windows.Forms.TextBox
		Me._Text8_2 = New System.Windows.Forms.TextBox
		Me._Text8_3 = New System.Windows.Forms.TextBox
		Me._Text8_0 = New System.Windows.Forms.TextBox
		Me._Text8_1 = New System.Windows.Forms.TextBox
		Me._Command9_13 = New System.Windows.Forms.Button
		Me.Command4 = New System.Windows.Forms.Button
		Me._Text1_30 = New System.Windows.Forms.TextBox
		Me._Text1_35 = New System.Windows.Forms.TextBox
		Me.Combo5 = New System.Windows.Forms.ComboBox
		Me.Text22 = New System.Windows.Forms.TextBox
		Me.Text21 = New System.Windows.Forms.TextBox
		Me.Text20 = New System.Windows.Forms.TextBox
		Me._Text1_20 = New System.Windows.Forms.TextBox
		Me._Text1_25 = New System.Windows.Forms.TextBox
		Me.Combo4 = New System.Windows.Forms.ComboBox
		Me.Combo3 = New System.Windows.Forms.ComboBox
		Me._Text1_18 = New System.Windows.Forms.TextBox
		Me._Text1_19 = New System.Windows.Forms.TextBox
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me._Text1_0 = New System.Windows.Forms.TextBox
		Me._Text1_1 = New System.Windows.Forms.TextBox
		Me._Text1_2 = New System.Windows.Forms.TextBox
		Me._Text1_5 = New System.Windows.Forms.TextBox
		Me._Text1_6 = New System.Windows.Forms.TextBox
		Me._Label3_9 = New System.Windows.Forms.Label
		Me._Label3_27 = New System.Windows.Forms.Label
		Me._Label3_26 = New System.Windows.Forms.Label
		Me._Label3_25 = New System.Windows.Forms.Label
		Me._Label3_6 = New System.Windows.Forms.Label
		Me._Label3_5 = New System.Windows.Forms.Label
		Me.Option6 = New System.Windows.Forms.RadioButton
		Me.Option5 = New System.Windows.Forms.RadioButton
		Me.Option4 = New System.Windows.Forms.RadioButton
		Me._Text1_27 = New System.Windows.Forms.TextBox
		Me._Op6_1 = New System.Windows.Forms.RadioButton
		Me._Op6_0 = New System.Windows.Forms.RadioButton
		Me._Text1_26 = New System.Windows.Forms.TextBox
		Me.Command1 = New System.Windows.Forms.Button
		Me._Text1_17 = New System.Windows.Forms.TextBox
		Me._Text1_16 = New System.Windows.Forms.TextBox
		Me._Text1_28 = New System.Windows.Forms.TextBox
		Me._Text1_8 = New System.Windows.Forms.TextBox
		Me._Text1_10 = New System.Windows.Forms.TextBox
		Me._Text1_9 = New System.Windows.Forms.TextBox
		Me._Option3_3 = New System.Windows.Forms.RadioButton
		Me._Option3_1 = New System.Windows.Forms.RadioButton
		Me._Text1_21 = New System.Windows.Forms.TextBox
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me._Text1_14 = New System.Windows.Forms.TextBox
		Me._Text1_13 = New System.Windows.Forms.TextBox
		Me._Text1_12 = New System.Windows.Forms.TextBox
		Me.Command2 = New System.Windows.Forms.Button
		Me.rasch_prolet = New System.Windows.Forms.Button
		Me.Label11 = New System.Windows.Forms.Label
		Me.Command8 = New System.Windows.Forms.Button
		Me.cmd2 = New System.Windows.Forms.Button
		Me._Frame8_1 = New System.Windows.Forms.GroupBox
		Me.Toolbar4 = New System.Windows.Forms.ToolStrip
		Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
		Me._Toolbar4_Button1 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar4_Button2 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar4_Button3 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar4_Button4 = New System.Windows.Forms.ToolStripButton
		Me._Frame8_0 = New System.Windows.Forms.GroupBox
		Me.Image6 = New System.Windows.Forms.PictureBox
		Me._Command9_9 = New System.Windows.Forms.Button
		Me._Command9_4 = New System.Windows.Forms.Button
		Me.Command7 = New System.Windows.Forms.Button
		Me._Combo1_1 = New System.Windows.Forms.ComboBox
		Me._Command9_1 = New System.Windows.Forms.Button
		Me._Frame6_1 = New System.Windows.Forms.GroupBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.Frame7 = New System.Windows.Forms.GroupBox
		Me.Frame12 = New System.Windows.Forms.GroupBox
		Me.MS2 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.p5 = New System.Windows.Forms.PictureBox
		Me.Frame11 = New System.Windows.Forms.GroupBox
		Me.p3 = New System.Windows.Forms.PictureBox
		Me.MS3 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame9 = New System.Windows.Forms.GroupBox
		Me.MS6 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._Command9_11 = New System.Windows.Forms.Button
		Me._Check2_4 = New System.Windows.Forms.CheckBox
		Me.MS5 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid
		Me.MS4 = New AxMSFlexGridLib.AxMSFlexGrid
		Me._Check2_1 = New System.Windows.Forms.CheckBox
		Me._Frame14_3 = New System.Windows.Forms.GroupBox
		Me._Text1_7 = New System.Windows.Forms.TextBox
		Me._Text1_3 = New System.Windows.Forms.TextBox
		Me._Frame14_0 = New System.Windows.Forms.GroupBox
		Me._Frame14_4 = New System.Windows.Forms.GroupBox
		Me.Toolbar2 = New System.Windows.Forms.ToolStrip
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
		Me._Toolbar2_Button1 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar2_Button2 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar2_Button3 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar2_Button4 = New System.Windows.Forms.ToolStripButton
		Me.Toolbar1 = New System.Windows.Forms.ToolStrip
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
		Me._Toolbar1_Button1 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar1_Button2 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar1_Button3 = New System.Windows.Forms.ToolStripButton
		Me._Label12_3 = New System.Windows.Forms.Label
		Me._Label12_1 = New System.Windows.Forms.Label
		Me._Label12_2 = New System.Windows.Forms.Label
		Me.Image4 = New System.Windows.Forms.PictureBox
		Me._Label12_0 = New System.Windows.Forms.Label
		Me.Frame10 = New System.Windows.Forms.GroupBox
		Me.Text28 = New System.Windows.Forms.TextBox
		Me.Text27 = New System.Windows.Forms.TextBox
		Me.Toolbar3 = New System.Windows.Forms.ToolStrip
		Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me._Toolbar3_Button1 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar3_Button2 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar3_Button3 = New System.Windows.Forms.ToolStripSeparator
		Me._Toolbar3_Button4 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar3_Button5 = New System.Windows.Forms.ToolStripButton
		Me._Toolbar3_Button6 = New System.Windows.Forms.ToolStripButton
		Me.p2 = New System.Windows.Forms.PictureBox
		Me.Tb4 = New System.Windows.Forms.ToolStrip
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me._Tb4_Button1 = New System.Windows.Forms.ToolStripDropDownButton
		Me._Tb4_Button1_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
		Me._Tb4_Button1_ButtonMenu2 = New System.Windows.Forms.ToolStripMenuItem
		Me._Tb4_Button2 = New System.Windows.Forms.ToolStripSeparator
		Me._Tb4_Button3 = New System.Windows.Forms.ToolStripDropDownButton
		Me._Tb4_Button3_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
		Me._Tb4_Button4 = New System.Windows.Forms.ToolStripDropDownButton
		Me._Tb4_Button4_ButtonMenu1 = New System.Windows.Forms.ToolStripMenuItem
		Me._Option7_12 = New System.Windows.Forms.RadioButton
		Me._Option7_11 = New System.Windows.Forms.RadioButton
		Me._Option7_10 = New System.Windows.Forms.RadioButton
		Me._Option7_9 = New System.Windows.Forms.RadioButton
		Me._Option7_8 = New System.Windows.Forms.RadioButton
		Me._Option7_7 = New System.Windows.Forms.RadioButton
		Me._Option7_6 = New System.Windows.Forms.RadioButton
		Me.Combo6 = New System.Windows.Forms.ComboBox
		Me.SB1 = New System.Windows.Forms.StatusStrip
		Me.g1 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel5 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel6 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel7 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel8 = New System.Windows.Forms.ToolStripStatusLabel
		Me._SB1_Panel9 = New System.Windows.Forms.ToolStripStatusLabel
		Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
		Me._Frame6_0 = New System.Windows.Forms.GroupBox
		Me.Pb1 = New System.Windows.Forms.ProgressBar
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me._Text1_23 = New System.Windows.Forms.TextBox
		Me._Text1_22 = New System.Windows.Forms.TextBox
		Me._Text1_15 = New System.Windows.Forms.TextBox
		Me._Command9_2 = New System.Windows.Forms.Button
		Me.Text12 = New System.Windows.Forms.TextBox
		Me.Text11 = New System.Windows.Forms.TextBox
		Me._Label1_3 = New System.Windows.Forms.Label
		Me._Label1_2 = New System.Windows.Forms.Label
		Me._Label1_1 = New System.Windows.Forms.Label
		Me.Image5 = New System.Windows.Forms.PictureBox
		Me._Label3_31 = New System.Windows.Forms.Label
		Me._Label3_30 = New System.Windows.Forms.Label
		Me._Label6_2 = New System.Windows.Forms.Label
		Me._Label3_15 = New System.Windows.Forms.Label
		Me._Label3_22 = New System.Windows.Forms.Label
		Me._Label3_1 = New System.Windows.Forms.Label
		Me._Label6_1 = New System.Windows.Forms.Label
		Me._Label3_13 = New System.Windows.Forms.Label
		Me._Label3_14 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me._Label2_0 = New System.Windows.Forms.Label
		Me._Label3_0 = New System.Windows.Forms.Label
		Me._Label6_0 = New System.Windows.Forms.Label
		Me._Text7_32 = New System.Windows.Forms.TextBox
		Me._Text7_31 = New System.Windows.Forms.TextBox
		Me._Text7_30 = New System.Windows.Forms.TextBox
		Me._Text7_29 = New System.Windows.Forms.TextBox
		Me._Text7_28 = New System.Windows.Forms.TextBox
		Me._Text7_27 = New System.Windows.Forms.TextBox
		Me._Text7_26 = New System.Windows.Forms.TextBox
		Me._Text7_25 = New System.Windows.Forms.TextBox
		Me._Text7_24 = New System.Windows.Forms.TextBox
		Me._Text7_23 = New System.Windows.Forms.TextBox
		Me._Text7_22 = New System.Windows.Forms.TextBox
		Me._Text7_21 = New System.Windows.Forms.TextBox
		Me._Text7_20 = New System.Windows.Forms.TextBox
		Me._Text7_19 = New System.Windows.Forms.TextBox
		Me._Text7_18 = New System.Windows.Forms.TextBox
		Me._Text7_17 = New System.Windows.Forms.TextBox
		Me._Text7_16 = New System.Windows.Forms.TextBox
		Me._Text7_15 = New System.Windows.Forms.TextBox
		Me._Text7_14 = New System.Windows.Forms.TextBox
		Me._Text7_13 = New System.Windows.Forms.TextBox
		Me._Text7_12 = New System.Windows.Forms.TextBox
		Me._Text7_11 = New System.Windows.Forms.TextBox
		Me._Text7_10 = New System.Windows.Forms.TextBox
		Me._Text7_9 = New System.Windows.Forms.TextBox
		Me._Text7_8 = New System.Windows.Forms.TextBox
		Me._Text7_7 = New System.Windows.Forms.TextBox
		Me._Text7_6 = New System.Windows.Forms.TextBox
		Me._Text7_5 = New System.Windows.Forms.TextBox
		Me._Text7_4 = New System.Windows.Forms.TextBox
		Me._Text7_3 = New System.Windows.Forms.TextBox
		Me._Text7_2 = New System.Windows.Forms.TextBox
		Me._Text7_1 = New System.Windows.Forms.TextBox
		Me._Text7_0 = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.getfileOpen = New System.Windows.Forms.OpenFileDialog
		Me.getfileSave = New System.Windows.Forms.SaveFileDialog
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me._Text7_40 = New System.Windows.Forms.TextBox
		Me.P1 = New System.Windows.Forms.PictureBox
		Me._Text7_35 = New System.Windows.Forms.TextBox
		Me._Text7_34 = New System.Windows.Forms.TextBox
		Me.TextBox38 = New System.Windows.Forms.TextBox
		Me.TextBox39 = New System.Windows.Forms.TextBox
		Me.TextBox37 = New System.Windows.Forms.TextBox
		Me._Text7_36 = New System.Windows.Forms.TextBox
		Me.txtSubkey = New System.Windows.Forms.TextBox
		Me.lblValue = New System.Windows.Forms.Label
		Me.cboHKey = New System.Windows.Forms.ComboBox
		Me._Text26_0 = New System.Windows.Forms.TextBox
		Me._Text7_33 = New System.Windows.Forms.TextBox
		Me._Label3_34 = New System.Windows.Forms.Label
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Frame15 = New System.Windows.Forms.GroupBox
		Me.Pb2 = New System.Windows.Forms.ProgressBar
		Me._Label13_1 = New System.Windows.Forms.Label
		Me._Label13_0 = New System.Windows.Forms.Label
		Me.Text5 = New System.Windows.Forms.TextBox
		Me.Text13 = New System.Windows.Forms.TextBox
		Me._Frame6_2 = New System.Windows.Forms.GroupBox
		Me.Command29 = New System.Windows.Forms.Button
		Me.Text15 = New System.Windows.Forms.TextBox
		Me._Label3_7 = New System.Windows.Forms.Label
		Me._Label3_4 = New System.Windows.Forms.Label
		Me._Label3_3 = New System.Windows.Forms.Label
		Me._Label3_28 = New System.Windows.Forms.Label
		Me.Image3 = New System.Windows.Forms.PictureBox
		Me._Label3_24 = New System.Windows.Forms.Label
		Me._Label3_23 = New System.Windows.Forms.Label
		Me._Label3_11 = New System.Windows.Forms.Label
		Me._Label3_10 = New System.Windows.Forms.Label
		Me._Label3_8 = New System.Windows.Forms.Label
		Me._Timer12_2 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me._Timer12_1 = New System.Windows.Forms.Timer(Me.components)
		Me._Timer12_0 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer11 = New System.Windows.Forms.Timer(Me.components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Command6 = New System.Windows.Forms.Button
		Me.Command5 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me._Option3_15 = New System.Windows.Forms.RadioButton
		Me._Option3_14 = New System.Windows.Forms.RadioButton
		Me._Option3_13 = New System.Windows.Forms.RadioButton
		Me._Option3_12 = New System.Windows.Forms.RadioButton
		Me._Option3_11 = New System.Windows.Forms.RadioButton
		Me._Option3_10 = New System.Windows.Forms.RadioButton
		Me._Option3_9 = New System.Windows.Forms.RadioButton
		Me._Option3_8 = New System.Windows.Forms.RadioButton
		Me._Option3_7 = New System.Windows.Forms.RadioButton
		Me._Option3_6 = New System.Windows.Forms.RadioButton
		Me._Option3_5 = New System.Windows.Forms.RadioButton
		Me._Option3_4 = New System.Windows.Forms.RadioButton
		Me._Option3_2 = New System.Windows.Forms.RadioButton
		Me._Option3_0 = New System.Windows.Forms.RadioButton
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Text6 = New System.Windows.Forms.TextBox
		Me._Label3_16 = New System.Windows.Forms.Label
		Me._Label3_2 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Check2 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.Combo1 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.Command9 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Frame14 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Frame6 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Frame8 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label12 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label13 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label6 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Op6 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Option3 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Option7 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Text26 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Text7 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Text8 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Timer12 = New Microsoft.VisualBasic.Compatibility.VB6.TimerArray(Me.components)
		Me.cmdrasch = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.hthy = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me._hthy_0 = New System.Windows.Forms.ToolStripMenuItem
		Me._hthy_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._hthy_4 = New System.Windows.Forms.ToolStripMenuItem
		Me.kprklkf = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me._kprklkf_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._kprklkf_3 = New System.Windows.Forms.ToolStripMenuItem
		Me._kprklkf_4 = New System.Windows.Forms.ToolStripMenuItem
		Me.m = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me._m_1 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_3 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_4 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_5 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_6 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_7 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_8 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_9 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_10 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_11 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_12 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_13 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_14 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_15 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_16 = New System.Windows.Forms.ToolStripMenuItem
		Me._m_17 = New System.Windows.Forms.ToolStripMenuItem
		Me.mn_progib = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me._mn_progib_0 = New System.Windows.Forms.ToolStripMenuItem
		Me._mn_progib_1 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuspravka = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me._mnuspravka_1 = New System.Windows.Forms.ToolStripMenuItem
		Me._mnuspravka_2 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuspravka3 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me._mnuspravka3_4 = New System.Windows.Forms.ToolStripMenuItem
		Me._mnuspravka3_5 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuspravka5 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me.rt1 = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
		Me._rt1_0 = New System.Windows.Forms.ToolStripMenuItem
		Me._rt1_1 = New System.Windows.Forms.ToolStripMenuItem
		Me._rt1_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._rt1_3 = New System.Windows.Forms.ToolStripMenuItem
		Me._rt1_4 = New System.Windows.Forms.ToolStripMenuItem
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnufile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOPEN = New System.Windows.Forms.ToolStripMenuItem
		Me.ап = New System.Windows.Forms.ToolStripSeparator
		Me.mnuSAVE = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSAVEAS = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
		Me.m_papka = New System.Windows.Forms.ToolStripMenuItem
		Me.mnbe = New System.Windows.Forms.ToolStripMenuItem
		Me.fnhn = New System.Windows.Forms.ToolStripSeparator
		Me.kur = New System.Windows.Forms.ToolStripMenuItem
		Me.frgr = New System.Windows.Forms.ToolStripMenuItem
		Me.usv = New System.Windows.Forms.ToolStripMenuItem
		Me.tgr = New System.Windows.Forms.ToolStripSeparator
		Me.rtee = New System.Windows.Forms.ToolStripMenuItem
		Me.rhyh = New System.Windows.Forms.ToolStripMenuItem
		Me.ere = New System.Windows.Forms.ToolStripMenuItem
		Me.fd = New System.Windows.Forms.ToolStripSeparator
		Me.dfr = New System.Windows.Forms.ToolStripMenuItem
		Me.efr = New System.Windows.Forms.ToolStripMenuItem
		Me.mnvrprt = New System.Windows.Forms.ToolStripMenuItem
		Me.ytyj = New System.Windows.Forms.ToolStripSeparator
		Me.hrthdcd = New System.Windows.Forms.ToolStripMenuItem
		Me.gfbfn = New System.Windows.Forms.ToolStripSeparator
		Me.nnn = New System.Windows.Forms.ToolStripMenuItem
		Me.iweiu = New System.Windows.Forms.ToolStripSeparator
		Me.xxx0 = New System.Windows.Forms.ToolStripMenuItem
		Me.xxx1 = New System.Windows.Forms.ToolStripMenuItem
		Me.xxx2 = New System.Windows.Forms.ToolStripMenuItem
		Me.yjyhj = New System.Windows.Forms.ToolStripSeparator
		Me.bzda = New System.Windows.Forms.ToolStripMenuItem
		Me.thwrth = New System.Windows.Forms.ToolStripSeparator
		Me.vnecent_sluch = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
		Me.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.dop = New System.Windows.Forms.ToolStripMenuItem
		Me.gs = New System.Windows.Forms.ToolStripMenuItem
		Me.shp1 = New System.Windows.Forms.ToolStripMenuItem
		Me.shp = New System.Windows.Forms.ToolStripMenuItem
		Me.fgdgr = New System.Windows.Forms.ToolStripSeparator
		Me.ksst = New System.Windows.Forms.ToolStripMenuItem
		Me.krst = New System.Windows.Forms.ToolStripMenuItem
		Me.dgh = New System.Windows.Forms.ToolStripSeparator
		Me.hkdj = New System.Windows.Forms.ToolStripMenuItem
		Me.t319 = New System.Windows.Forms.ToolStripMenuItem
		Me.hkdjs = New System.Windows.Forms.ToolStripMenuItem
		Me.fgrtt = New System.Windows.Forms.ToolStripSeparator
		Me.errtg = New System.Windows.Forms.ToolStripMenuItem
		Me.ergr = New System.Windows.Forms.ToolStripMenuItem
		Me.kjjhgb = New System.Windows.Forms.ToolStripSeparator
		Me.ktre = New System.Windows.Forms.ToolStripMenuItem
		Me.jhggyugu = New System.Windows.Forms.ToolStripSeparator
		Me.arz = New System.Windows.Forms.ToolStripMenuItem
		Me.rfergtrg = New System.Windows.Forms.ToolStripSeparator
		Me.pra = New System.Windows.Forms.ToolStripMenuItem
		Me.m_pr63 = New System.Windows.Forms.ToolStripMenuItem
		Me.rger = New System.Windows.Forms.ToolStripSeparator
		Me.qqq = New System.Windows.Forms.ToolStripMenuItem
		Me.www = New System.Windows.Forms.ToolStripMenuItem
		Me.gdfgh = New System.Windows.Forms.ToolStripSeparator
		Me.eee = New System.Windows.Forms.ToolStripMenuItem
		Me.jdhue = New System.Windows.Forms.ToolStripMenuItem
		Me.kdm = New System.Windows.Forms.ToolStripMenuItem
		Me.hdurr = New System.Windows.Forms.ToolStripMenuItem
		Me.hdurr1 = New System.Windows.Forms.ToolStripMenuItem
		Me.Rtgw = New System.Windows.Forms.ToolStripSeparator
		Me.rszo = New System.Windows.Forms.ToolStripMenuItem
		Me.poper = New System.Windows.Forms.ToolStripMenuItem
		Me.shh = New System.Windows.Forms.ToolStripMenuItem
		Me.jhy = New System.Windows.Forms.ToolStripMenuItem
		Me.a6 = New System.Windows.Forms.ToolStripMenuItem
		Me.a8 = New System.Windows.Forms.ToolStripMenuItem
		Me.a10 = New System.Windows.Forms.ToolStripMenuItem
		Me.a12 = New System.Windows.Forms.ToolStripMenuItem
		Me.rhtit = New System.Windows.Forms.ToolStripSeparator
		Me.kst3 = New System.Windows.Forms.ToolStripMenuItem
		Me.kst4 = New System.Windows.Forms.ToolStripMenuItem
		Me.yhjg = New System.Windows.Forms.ToolStripSeparator
		Me.efrf1 = New System.Windows.Forms.ToolStripMenuItem
		Me.efrf = New System.Windows.Forms.ToolStripMenuItem
		Me.fgrttr = New System.Windows.Forms.ToolStripSeparator
		Me.ktre1 = New System.Windows.Forms.ToolStripMenuItem
		Me.fdg = New System.Windows.Forms.ToolStripSeparator
		Me.podh1 = New System.Windows.Forms.ToolStripMenuItem
		Me.podh2 = New System.Windows.Forms.ToolStripMenuItem
		Me.dfg = New System.Windows.Forms.ToolStripSeparator
		Me.yth = New System.Windows.Forms.ToolStripMenuItem
		Me.bgh = New System.Windows.Forms.ToolStripMenuItem
		Me.eii = New System.Windows.Forms.ToolStripMenuItem
		Me.Dhytj = New System.Windows.Forms.ToolStripSeparator
		Me.rgh = New System.Windows.Forms.ToolStripMenuItem
		Me.rsh = New System.Windows.Forms.ToolStripMenuItem
		Me.mntre = New System.Windows.Forms.ToolStripMenuItem
		Me.mksewji1 = New System.Windows.Forms.ToolStripMenuItem
		Me.mksewji = New System.Windows.Forms.ToolStripMenuItem
		Me.hfghfd = New System.Windows.Forms.ToolStripSeparator
		Me.kprklkf1 = New System.Windows.Forms.ToolStripMenuItem
		Me.kprklkf_ = New System.Windows.Forms.ToolStripSeparator
		Me.mn_progib1 = New System.Windows.Forms.ToolStripMenuItem
		Me.erfref = New System.Windows.Forms.ToolStripMenuItem
		Me.fdwef = New System.Windows.Forms.ToolStripMenuItem
		Me.edwed = New System.Windows.Forms.ToolStripSeparator
		Me.f120 = New System.Windows.Forms.ToolStripMenuItem
		Me.f150 = New System.Windows.Forms.ToolStripMenuItem
		Me.f200 = New System.Windows.Forms.ToolStripMenuItem
		Me.f250 = New System.Windows.Forms.ToolStripMenuItem
		Me.f300 = New System.Windows.Forms.ToolStripMenuItem
		Me.f400 = New System.Windows.Forms.ToolStripMenuItem
		Me.f500 = New System.Windows.Forms.ToolStripMenuItem
		Me.fzad = New System.Windows.Forms.ToolStripMenuItem
		Me.jyjyt = New System.Windows.Forms.ToolStripSeparator
		Me.fzad1 = New System.Windows.Forms.ToolStripMenuItem
		Me.dsf = New System.Windows.Forms.ToolStripMenuItem
		Me.rtyjju = New System.Windows.Forms.ToolStripSeparator
		Me.fot75 = New System.Windows.Forms.ToolStripMenuItem
		Me.fot50 = New System.Windows.Forms.ToolStripMenuItem
		Me.fot40 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuplt = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuspravka1 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuspravka2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuspravka4 = New System.Windows.Forms.ToolStripSeparator
		Me.m_spravk15 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
		Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
		Me.m_astra_ros = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
		Me.m_proxy = New System.Windows.Forms.ToolStripMenuItem
		Me.kl = New System.Windows.Forms.ToolStripMenuItem
		Me.m_kl_ish = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
		Me.m_kl_loc = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
		Me.m_kl_reg = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
		Me.m_kl_dir = New System.Windows.Forms.ToolStripMenuItem
		Me.Splitter1 = New System.Windows.Forms.Splitter
		Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
		Me.txtKey = New System.Windows.Forms.TextBox
		Me.Timer13 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer14 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer15 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer33 = New System.Windows.Forms.Timer(Me.components)
		Me.Button1 = New System.Windows.Forms.Button
		Me.Timer166 = New System.Windows.Forms.Timer(Me.components)
		CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Frame8_1.SuspendLayout()
		Me.Toolbar4.SuspendLayout()
		Me._Frame8_0.SuspendLayout()
		CType(Me.Image6, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Frame6_1.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Frame12.SuspendLayout()
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.p5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame11.SuspendLayout()
		CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame9.SuspendLayout()
		CType(Me.MS6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Toolbar2.SuspendLayout()
		Me.Toolbar1.SuspendLayout()
		CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame10.SuspendLayout()
		Me.Toolbar3.SuspendLayout()
		CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Tb4.SuspendLayout()
		Me.SB1.SuspendLayout()
		Me._Frame6_0.SuspendLayout()
		Me.Frame5.SuspendLayout()
		CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame3.SuspendLayout()
		Me.Frame15.SuspendLayout()
		Me._Frame6_2.SuspendLayout()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		CType(Me.Check2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Combo1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Command9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Frame14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Frame6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Frame8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Op6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text26, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Timer12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdrasch, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.hthy, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.kprklkf, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.m, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mn_progib, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mnuspravka, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mnuspravka3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.mnuspravka5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.rt1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'p4
		'
		Me.p4.BackColor = System.Drawing.SystemColors.Window
		Me.p4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.p4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.p4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.p4.Location = New System.Drawing.Point(12, 18)
		Me.p4.Name = "p4"
		Me.p4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.p4.Size = New System.Drawing.Size(481, 124)
		Me.p4.TabIndex = 141
		Me.p4.TabStop = False
		'
		'_Command9_0
		'
		Me._Command9_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Command9_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command9_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command9_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Command9_0.Image = CType(resources.GetObject("_Command9_0.Image"), System.Drawing.Image)
		Me.Command9.SetIndex(Me._Command9_0, CType(0, Short))
		Me._Command9_0.Location = New System.Drawing.Point(546, 560)
		Me._Command9_0.Name = "_Command9_0"
		Me._Command9_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command9_0.Size = New System.Drawing.Size(98, 83)
		Me._Command9_0.TabIndex = 255
		Me._Command9_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._Command9_0, "Расчет на продавливание")
		Me._Command9_0.UseVisualStyleBackColor = False
		'
		'Text29
		'
		Me.Text29.AcceptsReturn = True
		Me.Text29.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Text29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text29.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Text29.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text29.Location = New System.Drawing.Point(264, 12)
		Me.Text29.MaxLength = 0
		Me.Text29.Name = "Text29"
		Me.Text29.ReadOnly = True
		Me.Text29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text29.Size = New System.Drawing.Size(48, 19)
		Me.Text29.TabIndex = 268
		Me.Text29.TabStop = False
		Me.Text29.Text = "---"
		Me.Text29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.Text29, "Предел огнестойкости при одностороннем действии огня со стороны растянутой/сжат" & _
				"ой грани сечения")
		'
		'Text25
		'
		Me.Text25.AcceptsReturn = True
		Me.Text25.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Text25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text25.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Text25.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text25.Location = New System.Drawing.Point(6, 12)
		Me.Text25.MaxLength = 0
		Me.Text25.Name = "Text25"
		Me.Text25.ReadOnly = True
		Me.Text25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text25.Size = New System.Drawing.Size(50, 19)
		Me.Text25.TabIndex = 200
		Me.Text25.TabStop = False
		Me.Text25.Text = "---"
		Me.Text25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.Text25, "Значение прогиба в мм")
		'
		'Text24
		'
		Me.Text24.AcceptsReturn = True
		Me.Text24.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Text24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text24.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Text24.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text24.Location = New System.Drawing.Point(57, 12)
		Me.Text24.MaxLength = 0
		Me.Text24.Name = "Text24"
		Me.Text24.ReadOnly = True
		Me.Text24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text24.Size = New System.Drawing.Size(104, 19)
		Me.Text24.TabIndex = 190
		Me.Text24.TabStop = False
		Me.Text24.Text = "---"
		Me.Text24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.Text24, "Коэффициент использования сечения по ширине раскрытия трещины")
		'
		'Text23
		'
		Me.Text23.AcceptsReturn = True
		Me.Text23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Text23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text23.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Text23.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text23.Location = New System.Drawing.Point(162, 12)
		Me.Text23.MaxLength = 0
		Me.Text23.Name = "Text23"
		Me.Text23.ReadOnly = True
		Me.Text23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text23.Size = New System.Drawing.Size(100, 19)
		Me.Text23.TabIndex = 178
		Me.Text23.TabStop = False
		Me.Text23.Text = "---"
		Me.Text23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.Text23, "Коэффициент использования сечения по ширине раскрытия трещины")
		'
		'_cmdrasch_0
		'
		Me._cmdrasch_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._cmdrasch_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdrasch_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._cmdrasch_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdrasch_0.Image = CType(resources.GetObject("_cmdrasch_0.Image"), System.Drawing.Image)
		Me.cmdrasch.SetIndex(Me._cmdrasch_0, CType(0, Short))
		Me._cmdrasch_0.Location = New System.Drawing.Point(210, 33)
		Me._cmdrasch_0.Name = "_cmdrasch_0"
		Me._cmdrasch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdrasch_0.Size = New System.Drawing.Size(51, 102)
		Me._cmdrasch_0.TabIndex = 122
		Me._cmdrasch_0.TabStop = False
		Me._cmdrasch_0.Text = "Подбор сечения"
		Me._cmdrasch_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdrasch_0, "Подобрать геометрию сечения")
		Me._cmdrasch_0.UseVisualStyleBackColor = False
		'
		'_cmdrasch_1
		'
		Me._cmdrasch_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._cmdrasch_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdrasch_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._cmdrasch_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdrasch_1.Image = CType(resources.GetObject("_cmdrasch_1.Image"), System.Drawing.Image)
		Me.cmdrasch.SetIndex(Me._cmdrasch_1, CType(1, Short))
		Me._cmdrasch_1.Location = New System.Drawing.Point(210, 77)
		Me._cmdrasch_1.Name = "_cmdrasch_1"
		Me._cmdrasch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdrasch_1.Size = New System.Drawing.Size(51, 96)
		Me._cmdrasch_1.TabIndex = 123
		Me._cmdrasch_1.TabStop = False
		Me._cmdrasch_1.Text = "Расчет"
		Me._cmdrasch_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdrasch_1, "Расчет сечения с заданной геометрией")
		Me._cmdrasch_1.UseVisualStyleBackColor = False
		Me._cmdrasch_1.Visible = False
		'
		'_Command9_6
		'
		Me._Command9_6.BackColor = System.Drawing.Color.LimeGreen
		Me._Command9_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command9_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command9_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.SetIndex(Me._Command9_6, CType(6, Short))
		Me._Command9_6.Location = New System.Drawing.Point(471, -2)
		Me._Command9_6.Name = "_Command9_6"
		Me._Command9_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command9_6.Size = New System.Drawing.Size(22, 19)
		Me._Command9_6.TabIndex = 222
		Me._Command9_6.Text = "T"
		Me.ToolTip1.SetToolTip(Me._Command9_6, "Эпюра крутящих моментов")
		Me._Command9_6.UseVisualStyleBackColor = False
		'
		'_Command9_5
		'
		Me._Command9_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Command9_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command9_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command9_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.SetIndex(Me._Command9_5, CType(5, Short))
		Me._Command9_5.Location = New System.Drawing.Point(447, -2)
		Me._Command9_5.Name = "_Command9_5"
		Me._Command9_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command9_5.Size = New System.Drawing.Size(22, 19)
		Me._Command9_5.TabIndex = 221
		Me._Command9_5.Text = "M"
		Me.ToolTip1.SetToolTip(Me._Command9_5, "Эпюра изгибающих моментов")
		Me._Command9_5.UseVisualStyleBackColor = False
		'
		'_Command9_12
		'
		Me._Command9_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._Command9_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command9_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command9_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.SetIndex(Me._Command9_12, CType(12, Short))
		Me._Command9_12.Location = New System.Drawing.Point(201, 0)
		Me._Command9_12.Name = "_Command9_12"
		Me._Command9_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command9_12.Size = New System.Drawing.Size(22, 20)
		Me._Command9_12.TabIndex = 253
		Me._Command9_12.Text = "Q"
		Me.ToolTip1.SetToolTip(Me._Command9_12, "Распределенная на участке")
		Me._Command9_12.UseVisualStyleBackColor = False
		'
		'_Command9_10
		'
		Me._Command9_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._Command9_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command9_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command9_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.SetIndex(Me._Command9_10, CType(10, Short))
		Me._Command9_10.Location = New System.Drawing.Point(177, 0)
		Me._Command9_10.Name = "_Command9_10"
		Me._Command9_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command9_10.Size = New System.Drawing.Size(22, 20)
		Me._Command9_10.TabIndex = 247
		Me._Command9_10.Text = "M"
		Me.ToolTip1.SetToolTip(Me._Command9_10, "Сосредоточенные изгибающие моменты")
		Me._Command9_10.UseVisualStyleBackColor = False
		'
		'_Text1_11
		'
		Me._Text1_11.AcceptsReturn = True
		Me._Text1_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Text1_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Text1_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(Me._Text1_11, CType(11, Short))
		Me._Text1_11.Location = New System.Drawing.Point(366, 36)
		Me._Text1_11.MaxLength = 10
		Me._Text1_11.Name = "_Text1_11"
		Me._Text1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_11.Size = New System.Drawing.Size(40, 20)
		Me._Text1_11.TabIndex = 228
		Me._Text1_11.TabStop = False
		Me.ToolTip1.SetToolTip(Me._Text1_11, "Равномерно распределенный крутящий момент тм/м.п.")
		'
		'_Command9_8
		'
		Me._Command9_8.BackColor = System.Drawing.Color.Green
		Me._Command9_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command9_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command9_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.SetIndex(Me._Command9_8, CType(8, Short))
		Me._Command9_8.Location = New System.Drawing.Point(153, 0)
		Me._Command9_8.Name = "_Command9_8"
		Me._Command9_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command9_8.Size = New System.Drawing.Size(22, 20)
		Me._Command9_8.TabIndex = 224
		Me._Command9_8.Text = "T"
		Me.ToolTip1.SetToolTip(Me._Command9_8, "Сосоредоточенные крутящие моменты")
		Me._Command9_8.UseVisualStyleBackColor = False
		'
		'_Command9_7
		'
		Me._Command9_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._Command9_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Command9_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Command9_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command9.SetIndex(Me._Command9_7, CType(7, Short))
		Me._Command9_7.Location = New System.Drawing.Point(129, 0)
		Me._Command9_7.Name = "_Command9_7"
		Me._Command9_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Command9_7.Size = New System.Drawing.Size(22, 20)
		Me._Command9_7.TabIndex = 223
		Me._Command9_7.Text = "P"
		Me.ToolTip1.SetToolTip(Me._Command9_7, "Сосоредоточенные вертикальные силы")
		Me._Command9_7.UseVisualStyleBackColor = False
		'
		'Ch4
		'
		Me.Ch4.BackColor = System.Drawing.SystemColors.Control
		Me.Ch4.Checked = True
		Me.Ch4.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Ch4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Ch4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Ch4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Ch4.Location = New System.Drawing.Point(309, 51)
		Me.Ch4.Name = "Ch4"
		Me.Ch4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Ch4.Size = New System.Drawing.Size(47, 15)
		Me.Ch4.TabIndex = 189
		Me.Ch4.Text = "показ"
		Me.ToolTip1.SetToolTip(Me.Ch4, "Кратковременные нагрузки")
		Me.Ch4.UseVisualStyleBackColor = False
		'
		'Ch3
		'
		Me.Ch3.BackColor = System.Drawing.SystemColors.Control
		Me.Ch3.Checked = True
		Me.Ch3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Ch3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Ch3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Ch3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Ch3.Location = New System.Drawing.Point(309, 10)
		Me.Ch3.Name = "Ch3"
		Me.Ch3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Ch3.Size = New System.Drawing.Size(47, 15)
		Me.Ch3.TabIndex = 188
		Me.Ch3.Text = "показ"
		Me.ToolTip1.SetToolTip(Me.Ch3, "Постоянные и длительные нагрузки")
		Me.Ch3.UseVisualStyleBackColor = False
		'
		'_Option7_5
		'
		Me._Option7_5.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option7_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_5, CType(5, Short))
		Me._Option7_5.Location = New System.Drawing.Point(150, 117)
		Me._Option7_5.Name = "_Option7_5"
		Me._Option7_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_5.Size = New System.Drawing.Size(28, 13)
		Me._Option7_5.TabIndex = 166
		Me._Option7_5.TabStop = True
		Me._Option7_5.Text = "5"
		Me.ToolTip1.SetToolTip(Me._Option7_5, "Точность отображения значений эпюр")
		Me._Option7_5.UseVisualStyleBackColor = False
		'
		'_Option7_4
		'
		Me._Option7_4.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option7_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_4, CType(4, Short))
		Me._Option7_4.Location = New System.Drawing.Point(120, 117)
		Me._Option7_4.Name = "_Option7_4"
		Me._Option7_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_4.Size = New System.Drawing.Size(28, 13)
		Me._Option7_4.TabIndex = 165
		Me._Option7_4.TabStop = True
		Me._Option7_4.Text = "4"
		Me.ToolTip1.SetToolTip(Me._Option7_4, "Точность отображения значений эпюр")
		Me._Option7_4.UseVisualStyleBackColor = False
		'
		'_Option7_3
		'
		Me._Option7_3.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option7_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_3, CType(3, Short))
		Me._Option7_3.Location = New System.Drawing.Point(93, 117)
		Me._Option7_3.Name = "_Option7_3"
		Me._Option7_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_3.Size = New System.Drawing.Size(28, 13)
		Me._Option7_3.TabIndex = 164
		Me._Option7_3.TabStop = True
		Me._Option7_3.Text = "3"
		Me.ToolTip1.SetToolTip(Me._Option7_3, "Точность отображения значений эпюр")
		Me._Option7_3.UseVisualStyleBackColor = False
		'
		'_Option7_2
		'
		Me._Option7_2.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option7_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._Option7_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option7.SetIndex(Me._Option7_2, CType(2, Short))
		Me._Option7_2.Location = New System.Drawing.Point(66, 117)
		Me._Option7_2.Name = "_Option7_2"
		Me._Option7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option7_2.Size = New System.Drawing.Size(28, 13)
		Me._Option7_2.TabIndex = 163
		Me._Option7_2.TabStop = True
		Me._Option7_2.Text = "2"
		Me.ToolTip1.SetToolTip(Me._Option7_2, "Точность отображения значений эпюр")
		Me._Option7_2.UseVisualStyleBackColor = False
		'
		'_Option7_1
		'
		Me._Option7_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option7_1.Checked = True
		Me._Option7_1.Cursor = System.Windows.Forms.Cursors.Default

        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

#End Region
End Class
End Namespace
