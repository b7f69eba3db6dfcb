' Declares the fields behind the formq window: radio buttons, buttons, labels, check boxes, text
' boxes, combo boxes, group boxes and ActiveX flex grids, plus a component container and a tool
' tip. Every control field is declared WithEvents, so methods of the class can attach handlers
' with Handles clauses, and assigning a new control to a field moves those handlers to it. Option
' Strict Off allows late-bound calls and implicit narrowing conversions in this file, while Option
' Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class formq
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as IContainer, which is IDisposable, so components placed in it can be disposed
    ''' together by disposing the container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Public, unlike the Friend control fields, but the class itself is Friend, so access still
    ''' stops at the assembly boundary.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Seven radio buttons numbered 6 through 12. In Windows Forms, radio buttons that share one
    ''' parent container act as a single group in which only one can be checked.
    ''' </summary>
    Friend WithEvents _Option7_6 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option7_7 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option7_8 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option7_9 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option7_10 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option7_11 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option7_12 As System.Windows.Forms.RadioButton
    Friend WithEvents Command8 As System.Windows.Forms.Button
    Friend WithEvents Command6 As System.Windows.Forms.Button
    Friend WithEvents _Label3_0 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents Command5 As System.Windows.Forms.Button
    Friend WithEvents _Text8_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Text16 As System.Windows.Forms.TextBox
    Friend WithEvents Check5 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Text15 As System.Windows.Forms.TextBox
    Friend WithEvents Text9 As System.Windows.Forms.TextBox
    Friend WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Text7 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Frame10 As System.Windows.Forms.GroupBox
    Friend WithEvents _Label3_29 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Seven grids numbered 6 through 12, the same range as the radio buttons above. The three
    ''' grids that follow are numbered 6 through 8. These are ActiveX wrappers, so the underlying
    ''' grid control must be registered on the machine for the form to load.
    ''' </summary>
    Friend WithEvents _MS4_6 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS4_7 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS4_8 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS4_9 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS4_10 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS4_11 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS4_12 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS1_6 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS1_7 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents _MS1_8 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Plain state field with no events: a 16-bit signed value, so it holds only -32768 to 32767.
    ''' </summary>
    Private ikons As Short
End Class
End Namespace
