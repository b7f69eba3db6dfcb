Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    Dim i_podst_bez_verhn_setki As Integer = 0
    Dim b_rtr As Boolean = False
    Dim b_cmd1 As Boolean = False
    Dim b_admin As Boolean = False
    Dim inyst1(9, 6, 11) As Short
    Dim pen1 As New Pen(Color.White)
    Dim ipsv As Integer = 0
    Dim npsv As Single = 0
    Dim jqjx(12) As Single
    Dim jm(6, 8) As Single
    Dim jmm(6) As Single
    Dim jmm_(6) As Single
    Dim st13(9, 12) As String
    Dim b_obmendvut As Boolean = False
    Dim qkpb(3, 11) As Double
    Dim qeh0(7, 6) As Double
    Dim IsInitializing As Boolean = False
    Dim sreg(20, 2) As String
    Dim ssvaya As String = ""
    Dim ssvayaf As String = ""
    Dim fso As New Scripting.FileSystemObject

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents _Toolbar4_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar4_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar4_Button3 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar4_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar4 As System.Windows.Forms.ToolStrip
    Public WithEvents _Frame8_1 As System.Windows.Forms.GroupBox
    Public WithEvents Image6 As System.Windows.Forms.PictureBox
    Public WithEvents _Frame8_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Command9_0 As System.Windows.Forms.Button
    Public WithEvents _Command9_9 As System.Windows.Forms.Button
    Public WithEvents _Command9_4 As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents _Combo1_1 As System.Windows.Forms.ComboBox
    Public WithEvents _Command9_1 As System.Windows.Forms.Button
    Public WithEvents Text29 As System.Windows.Forms.TextBox
    Public WithEvents Text25 As System.Windows.Forms.TextBox
    Public WithEvents Text24 As System.Windows.Forms.TextBox
    Public WithEvents Text23 As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents _Frame6_1 As System.Windows.Forms.GroupBox
    Public WithEvents _cmdrasch_0 As System.Windows.Forms.Button
    Public WithEvents _cmdrasch_1 As System.Windows.Forms.Button
    Public WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents p5 As System.Windows.Forms.PictureBox
    Public WithEvents _Command9_6 As System.Windows.Forms.Button
    Public WithEvents _Command9_5 As System.Windows.Forms.Button
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
    Public WithEvents MS6 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _Command9_12 As System.Windows.Forms.Button
    Public WithEvents _Command9_11 As System.Windows.Forms.Button
    Public WithEvents _Check2_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Command9_10 As System.Windows.Forms.Button
    Public WithEvents MS5 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents MS4 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents _Check2_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Frame14_3 As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_11 As System.Windows.Forms.TextBox
    Public WithEvents _Command9_8 As System.Windows.Forms.Button
    Public WithEvents _Command9_7 As System.Windows.Forms.Button
    Public WithEvents _Text1_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
    Public WithEvents Ch4 As System.Windows.Forms.CheckBox
    Public WithEvents Ch3 As System.Windows.Forms.CheckBox
    Public WithEvents _Option7_5 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_4 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_3 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_0 As System.Windows.Forms.RadioButton
    Public WithEvents Text16 As System.Windows.Forms.TextBox
    Public WithEvents Text14 As System.Windows.Forms.TextBox
    Public WithEvents _Frame14_0 As System.Windows.Forms.GroupBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents _Frame14_4 As System.Windows.Forms.GroupBox
    Public WithEvents _Toolbar2_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar2_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar2_Button3 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Toolbar2_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar2 As System.Windows.Forms.ToolStrip
End Class
End Namespace
