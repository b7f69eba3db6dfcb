' Stand-in for the FileListBox of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
' which Mono lacks: lists the names (no folder) of the files in Path that match Pattern.
' Setting Path to a missing folder throws, as the original does.
Option Strict On
Option Explicit On

Imports System.IO

Namespace Microsoft.VisualBasic.Compatibility.VB6

	Public Class FileListBox
		Inherits ListBox

		Private dir As String = ""

		Public Property Pattern As String = "*.*"

		Public Property Path As String
			Get
				Return dir
			End Get
			Set(value As String)
				If Not Directory.Exists(value) Then Throw New DirectoryNotFoundException(value)
				dir = value
				Refresh()
			End Set
		End Property

		Public Overrides Sub Refresh()
			Items.Clear()
			If dir <> "" Then
				Dim names As String() = Directory.GetFiles(dir, Pattern)
				For i As Integer = 0 To names.Length - 1
					names(i) = System.IO.Path.GetFileName(names(i))
				Next
				Array.Sort(names, StringComparer.OrdinalIgnoreCase)
				Items.AddRange(names)
			End If
			MyBase.Refresh()
		End Sub

	End Class

End Namespace
