' Stand-in for the MSFlexGrid ActiveX control (AxMSFlexGridLib.AxMSFlexGrid), which can't be had here
' and which Mono can't show as an AxHost. A plain Control with the current-cell model the program uses:
' it keeps and paints its cells, row 0 and column 0 are fixed. OcxState (the lost layout) is ignored;
' the columns grow to the highest Col the code sets.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.ComponentModel

Namespace AxMSFlexGridLib

	Public Class AxMSFlexGrid
		Inherits Control
		Implements ISupportInitialize

		Private ReadOnly txt As New List(Of Dictionary(Of Integer, String))
		Private ReadOnly clr As New List(Of Dictionary(Of Integer, Color))
		Private ReadOnly vs As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
		Private nCols As Integer = 2
		Private curRow As Integer = 1
		Private curCol As Integer = 1

		Public Event DblClick As EventHandler

		Public Sub New()
			SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
			BackColor = SystemColors.Window
			Controls.Add(vs)
			AddHandler vs.ValueChanged, Sub(s, e) Invalidate()
			Rows = 2
		End Sub

		Public Property OcxState As AxHost.State

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub

		Public Property Rows As Integer
			Get
				Return txt.Count
			End Get
			Set(value As Integer)
				If value < 1 Then Throw New ArgumentOutOfRangeException(NameOf(Rows))
				If value < txt.Count Then
					txt.RemoveRange(value, txt.Count - value)
					clr.RemoveRange(value, clr.Count - value)
				End If
				Do While txt.Count < value
					txt.Add(New Dictionary(Of Integer, String))
					clr.Add(New Dictionary(Of Integer, Color))
				Loop
				If curRow >= value Then curRow = value - 1
				UpdateScroll()
				Invalidate()
			End Set
		End Property

		Public Property Row As Integer
			Get
				Return curRow
			End Get
			Set(value As Integer)
				If value < 0 OrElse value >= Rows Then Throw New ArgumentOutOfRangeException(NameOf(Row))
				curRow = value
				Invalidate()
			End Set
		End Property

		Public Property Col As Integer
			Get
				Return curCol
			End Get
			Set(value As Integer)
				If value < 0 Then Throw New ArgumentOutOfRangeException(NameOf(Col))
				If value >= nCols Then nCols = value + 1
				curCol = value
				Invalidate()
			End Set
		End Property

		' Text of the current cell.
		Public Overrides Property Text As String
			Get
				Dim s As String = Nothing
				If txt(curRow).TryGetValue(curCol, s) Then Return s
				Return ""
			End Get
			Set(value As String)
				txt(curRow)(curCol) = value
				Invalidate()
			End Set
		End Property

		' Back colour of the current cell (Color.Empty = the grid's own).
		Public Property CellBackColor As Color
			Get
				Dim c As Color
				If clr(curRow).TryGetValue(curCol, c) Then Return c
				Return Color.Empty
			End Get
			Set(value As Color)
				clr(curRow)(curCol) = value
				Invalidate()
			End Set
		End Property

		' A bitmap of the whole grid, every row.
		Public ReadOnly Property Picture As Image
			Get
				Dim b As New Bitmap(CellsWidth, Rows * RowHeight + 1)
				Using g As Graphics = Graphics.FromImage(b)
					PaintCells(g, b.Height, 0)
				End Using
				Return b
			End Get
		End Property

		Private ReadOnly Property RowHeight As Integer
			Get
				Return Font.Height + 4
			End Get
		End Property

		Private ReadOnly Property CellsWidth As Integer
			Get
				Return Math.Max(ClientSize.Width - If(vs.Visible, vs.Width, 0), nCols + 1)
			End Get
		End Property

		' Row shown at the given line (line 0 is the fixed row 0).
		Private Function RowAt(line As Integer, first As Integer) As Integer
			Return If(line = 0, 0, line + first)
		End Function

		Private Sub UpdateScroll()
			Dim shown As Integer = Math.Max(ClientSize.Height \ RowHeight - 1, 1)
			vs.Visible = Rows - 1 > shown
			vs.Maximum = Math.Max(Rows - 2, 0)
			vs.LargeChange = shown
			If vs.Value > Math.Max(Rows - 1 - shown, 0) Then vs.Value = Math.Max(Rows - 1 - shown, 0)
		End Sub

		Protected Overrides Sub OnResize(e As EventArgs)
			MyBase.OnResize(e)
			UpdateScroll()
		End Sub

		' Paints row 0, then the rows from first + 1 on, down to height.
		Private Sub PaintCells(g As Graphics, height As Integer, first As Integer)
			Dim w As Integer = (CellsWidth - 1) \ nCols, h As Integer = RowHeight
			g.Clear(BackColor)
			Dim line As Integer = 0
			Do While line * h < height AndAlso RowAt(line, first) < Rows
				Dim r As Integer = RowAt(line, first)
				For c As Integer = 0 To nCols - 1
					Dim rc As New Rectangle(c * w, line * h, w, h)
					Dim bk As Color = Color.Empty, s As String = Nothing
					clr(r).TryGetValue(c, bk)
					If bk.IsEmpty Then bk = If(r = 0 OrElse c = 0, SystemColors.Control, BackColor)
					Using br As New SolidBrush(bk)
						g.FillRectangle(br, rc)
					End Using
					g.DrawRectangle(SystemPens.ControlDark, rc)
					If txt(r).TryGetValue(c, s) Then
						TextRenderer.DrawText(g, s, Font, rc, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
					End If
					If r = curRow AndAlso c = curCol AndAlso r > 0 Then g.DrawRectangle(SystemPens.ControlText, rc.X + 1, rc.Y + 1, w - 2, h - 2)
				Next
				line += 1
			Loop
		End Sub

		Protected Overrides Sub OnPaint(e As PaintEventArgs)
			PaintCells(e.Graphics, ClientSize.Height, vs.Value)
			MyBase.OnPaint(e)
		End Sub

		' A click moves the current cell to the clicked one (never onto the fixed row or column).
		Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
			Focus()
			Dim r As Integer = RowAt(e.Y \ RowHeight, vs.Value), c As Integer = e.X \ ((CellsWidth - 1) \ nCols)
			If r > 0 AndAlso r < Rows Then curRow = r
			If c > 0 AndAlso c < nCols Then curCol = c
			Invalidate()
			MyBase.OnMouseDown(e)
		End Sub

		Protected Overrides Sub OnDoubleClick(e As EventArgs)
			MyBase.OnDoubleClick(e)
			RaiseEvent DblClick(Me, e)
		End Sub

	End Class

End Namespace
