' Stand-in for the control arrays of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
' which Mono lacks: each maps index <-> element (sparse indices) and raises its elements' events
' with the element as sender. Only the arrays, members and events the program uses.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

	Public MustInherit Class BaseControlArray(Of T As Class)
		Inherits Component
		Implements ISupportInitialize

		Private ReadOnly byIndex As New SortedDictionary(Of Short, T)
		Private ReadOnly byItem As New Dictionary(Of T, Short)

		Protected Sub New(Container As IContainer)
		End Sub

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub

		Public Sub SetIndex(o As T, Index As Short)
			byIndex(Index) = o
			byItem(o) = Index
			HookEvents(o)
		End Sub

		Default Public ReadOnly Property Item(Index As Short) As T
			Get
				Return byIndex(Index)
			End Get
		End Property

		Public Function GetIndex(o As Object) As Short
			Return byItem(DirectCast(o, T))
		End Function

		Public Function UBound() As Short
			Dim u As Short = -1
			For Each i As Short In byIndex.Keys
				u = i
			Next
			Return u
		End Function

		' Subscribes the array's events to the element's.
		Protected Overridable Sub HookEvents(o As T)
		End Sub
	End Class

	Public Class TextBoxArray
		Inherits BaseControlArray(Of TextBox)
		Public Event TextChanged As EventHandler
		Public Event KeyPress As KeyPressEventHandler
		Public Event Click As EventHandler
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
		''' <summary>
		''' Only TextChanged, KeyPress and Click are forwarded here, while the library's
		''' TextBoxArray also raises its elements' other events, such as KeyDown or GotFocus.
		''' </summary>
		Protected Overrides Sub HookEvents(o As TextBox)
			AddHandler o.TextChanged, Sub(s, e) RaiseEvent TextChanged(s, e)
			AddHandler o.KeyPress, Sub(s, e) RaiseEvent KeyPress(s, e)
			AddHandler o.Click, Sub(s, e) RaiseEvent Click(s, e)
		End Sub
	End Class

	''' <summary>
	''' No element event is forwarded in this stub, unlike the library's LabelArray, which raises
	''' its labels' events such as Click.
	''' </summary>
	Public Class LabelArray
		Inherits BaseControlArray(Of Label)
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class RadioButtonArray
		Inherits BaseControlArray(Of RadioButton)
		Public Event CheckedChanged As EventHandler
		Public Event MouseDown As MouseEventHandler
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
		Protected Overrides Sub HookEvents(o As RadioButton)
			AddHandler o.CheckedChanged, Sub(s, e) RaiseEvent CheckedChanged(s, e)
			AddHandler o.MouseDown, Sub(s, e) RaiseEvent MouseDown(s, e)
		End Sub
	End Class

	Public Class ButtonArray
		Inherits BaseControlArray(Of Button)
		Public Event Click As EventHandler
		Public Event MouseDown As MouseEventHandler
		Public Event MouseUp As MouseEventHandler
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
		Protected Overrides Sub HookEvents(o As Button)
			AddHandler o.Click, Sub(s, e) RaiseEvent Click(s, e)
			AddHandler o.MouseDown, Sub(s, e) RaiseEvent MouseDown(s, e)
			AddHandler o.MouseUp, Sub(s, e) RaiseEvent MouseUp(s, e)
		End Sub
	End Class

	Public Class CheckBoxArray
		Inherits BaseControlArray(Of CheckBox)
		Public Event CheckStateChanged As EventHandler
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
		Protected Overrides Sub HookEvents(o As CheckBox)
			AddHandler o.CheckStateChanged, Sub(s, e) RaiseEvent CheckStateChanged(s, e)
		End Sub
	End Class

	Public Class ComboBoxArray
		Inherits BaseControlArray(Of ComboBox)
		Public Event SelectedIndexChanged As EventHandler
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
		Protected Overrides Sub HookEvents(o As ComboBox)
			AddHandler o.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(s, e)
		End Sub
	End Class

	Public Class GroupBoxArray
		Inherits BaseControlArray(Of GroupBox)
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class TimerArray
		Inherits BaseControlArray(Of System.Windows.Forms.Timer)
		Public Event Tick As EventHandler
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
		Protected Overrides Sub HookEvents(o As System.Windows.Forms.Timer)
			AddHandler o.Tick, Sub(s, e) RaiseEvent Tick(s, e)
		End Sub
	End Class

	Public Class ToolStripArray
		Inherits BaseControlArray(Of ToolStrip)
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
	End Class

	Public Class ToolStripMenuItemArray
		Inherits BaseControlArray(Of ToolStripMenuItem)
		Public Event Click As EventHandler
		Public Sub New(Container As IContainer)
			MyBase.New(Container)
		End Sub
		Protected Overrides Sub HookEvents(o As ToolStripMenuItem)
			AddHandler o.Click, Sub(s, e) RaiseEvent Click(s, e)
		End Sub
	End Class

End Namespace
