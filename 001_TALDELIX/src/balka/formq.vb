' Declares the controls of a Windows Forms dialog, builds them when the form is constructed, and
' releases the component container when the form is disposed. The controls are public WithEvents
' fields, so other code can read and set them directly and handle their events with Handles
' clauses. Each field is Nothing until something assigns it, so InitializeComponent must run in
' the constructor before any control is touched.
Option Strict Off
Option Explicit On
Namespace balka
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class formq
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose call, where Disposing is
		' True; during finalization the base cleanup runs alone.
		If Disposing Then
			' The guard avoids a NullReferenceException when components was never assigned.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Base disposal runs in both cases and comes last, after the container is released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 lacks WithEvents, so no Handles clause can bind to its events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _Option7_6 As System.Windows.Forms.RadioButton
	Public WithEvents _Option7_7 As System.Windows.Forms.RadioButton
	Public WithEvents _Option7_8 As System.Windows.Forms.RadioButton
	Public WithEvents _Option7_9 As System.Windows.Forms.RadioButton
	Public WithEvents _Option7_10 As System.Windows.Forms.RadioButton
	Public WithEvents _Option7_11 As System.Windows.Forms.RadioButton
	Public WithEvents _Option7_12 As System.Windows.Forms.RadioButton
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text13 As System.Windows.Forms.TextBox
	Public WithEvents Command8 As System.Windows.Forms.Button
	Public WithEvents Text12 As System.Windows.Forms.TextBox
	Public WithEvents Text11 As System.Windows.Forms.TextBox
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents Command6 As System.Windows.Forms.Button
	Public WithEvents _Label3_0 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents _Text8_1 As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	''' <summary>
	''' ComboBox1 is Friend rather than Public, so only code in the same assembly can reach it.
	''' </summary>
	Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
#End Region
	''' <summary>
	''' ikons is a Short, so it holds whole values from -32768 to 32767.
	''' </summary>
	Dim ikons As Short
End Class
End Namespace
