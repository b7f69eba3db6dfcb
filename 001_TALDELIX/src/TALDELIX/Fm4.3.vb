' Draws a scaled plan of a rectangular slab in the P1 picture box and checks the slab inputs.
' Text3(6) and Text3(8) hold the two side lengths. In ris, four groups of Tb1 option buttons set
' how each edge is drawn: index 0 is the left edge, 1 the top, 2 the right and 3 the bottom.
' Text3_TextChanged normalises and caps each edit, then calls pro, ris and ras in that order. pro
' writes a status or error into Label9 and starts Timer1, whose ticks make an error message blink;
' ris rebuilds the picture from scratch each time and reuses the form-level pen1.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
#Disable Warning BC42105 ' Без учета последствий значение функции не используется
#Disable Warning BC42353 ' Функция "Fm4_Activated" не будет рассматриваться как переопределяющая, поскольку значение, возвращаемое ею, не совпадает с возвращаемыми значениями переопределяемой функции "Activated" класса "Form".
#Disable Warning BC42105 ' Без учета последствий значение функции не используется
#Disable Warning BC42353 ' Функция "Fm4_Load" не будет рассматриваться как переопределяющая, поскольку значение, возвращаемое ею, не совпадает с возвращаемыми значениями переопределяемой функции "Load" класса "Form".
Namespace TALDELIX
Partial Friend Class Fm4
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Renders the whole plan into a new bitmap: the outline, the two dimension lines with their
	''' values, optional moment markers, and then one edge drawing per side. The bitmap then
	''' replaces P1.Image, so nothing from an earlier call survives.
	''' </summary>
	Private Sub ris()
		Dim grbm As Bitmap ' Объявляем растровый рисунок
		grbm = New Bitmap(P1.ClientRectangle.Width, P1.ClientRectangle.Height) ' Создаем новый рисунок заданных размеров
		Dim gr As Graphics
		gr = Graphics.FromImage(grbm) ' Создаем поверхность рисования gr
		Dim beginx, beginy As Integer 'координаты курсора рисования
		Dim aa As System.Drawing.Font 'aa - шрифт 
		aa = New Font("Arial", 7) 'инициализация шрифта
		gr.Clear(Color.White)
		Dim i As Short
		Dim kx, ky As Integer
		Dim massa As Double
		Dim masm As Double
		Dim ka As Integer
		Dim kb As Integer
		' Val returns a Double and stops at the first character it cannot read; with Option Strict
		' Off the result is rounded into the Integer. An empty or non-numeric box gives 0, which
		' becomes 1 so the scale divisions below never divide by zero.
		ka = Val(Text3(6).Text)
		kb = Val(Text3(8).Text)
		If ka = 0 Then ka = 1
		If kb = 0 Then kb = 1

		' pen1 is shared with earlier calls, which may have left it blue, 2 px wide or dashed, so
		' it is reset before the outline.
		pen1.Width = 2.0 : pen1.Color = Color.Black : pen1.DashStyle = Drawing2D.DashStyle.Solid
		' Pixels per length unit along each axis, keeping a 50 px margin on every side of the
		' client area.
		masm = (P1.ClientRectangle.Width - 100) / ka
		massa = (P1.ClientRectangle.Height - 100) / kb

		' The smaller scale wins so the plate keeps its proportions. ky ends up as the on-screen
		' width and kx as the height. Example: client 500x400 with 6000 by 3000 gives masm 0.0667
		' and massa 0.1, so ky = 400 and kx = 300*0.0667/0.1 = 200.
		If masm <= massa Then
			ky = P1.ClientRectangle.Width - 100
			kx = (P1.ClientRectangle.Height - 100) * masm / massa
		Else
			ky = (P1.ClientRectangle.Width - 100) * massa / masm
			kx = P1.ClientRectangle.Height - 100
		End If
		pen1.Width = 2.0
		' The outline is centred in P1, running from Width/2-ky/2 to Width/2+ky/2 horizontally and
		' from Height/2-kx/2 to Height/2+kx/2 vertically.
		gr.DrawRectangle(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2), CSng(P1.ClientRectangle.Height / 2 - kx / 2), ky, kx)  'larg rect

		pen1.Width = 1.0
		' Horizontal dimension below the plate. A checked left Button1 moves its start 10 px
		' right, matching the 10 px inset used for the dashed edge lines.
		If __Tb1_0_Button1.Checked = False Then
			beginx = P1.ClientRectangle.Width / 2 - ky / 2
			beginy = P1.ClientRectangle.Height / 2 + kx / 2 + 5
		Else
			beginx = P1.ClientRectangle.Width / 2 - ky / 2 + 10
			beginy = P1.ClientRectangle.Height / 2 + kx / 2 + 5
		End If
		gr.DrawLine(pen1, beginx, beginy, beginx, beginy + 30)
		gr.DrawLine(pen1, beginx, beginy + 30, beginx, beginy + 30 - 5)
		gr.DrawLine(pen1, beginx, beginy + 30 - 5, beginx - 5, beginy + 30 - 5 + 5)
		gr.DrawLine(pen1, beginx - 5, beginy + 30 - 5 + 5, beginx - 5 + 10, beginy + 30 - 5 + 5 - 10)
		gr.DrawLine(pen1, beginx - 5 + 10, beginy + 30 - 5 + 5 - 10, beginx - 5 + 10 - 5, beginy + 30 - 5 + 5 - 10 + 5)
		gr.DrawLine(pen1, beginx - 5 + 10 - 5, beginy + 30 - 5 + 5 - 10 + 5, beginx - 5 + 10 - 5 - 5, _
			beginy + 30 - 5 + 5 - 10 + 5)
		beginx = beginx - 5 + 10 - 5 - 5
		beginy = beginy + 30 - 5 + 5 - 10 + 5
		If __Tb1_0_Button1.Checked = False And __Tb1_2_Button1.Checked = False Then
			gr.DrawLine(pen1, beginx, beginy, beginx + ky + 10, beginy)
			beginx = beginx + ky + 10
		End If
		If __Tb1_0_Button1.Checked = True And __Tb1_2_Button1.Checked = True Then
			gr.DrawLine(pen1, beginx, beginy, beginx + ky - 10, beginy)
			beginx = beginx + ky - 10
		End If
		If __Tb1_0_Button1.Checked = False And __Tb1_2_Button1.Checked = True Then
			gr.DrawLine(pen1, beginx, beginy, beginx + ky, beginy)
			beginx = beginx + ky
		End If
		If __Tb1_0_Button1.Checked = True And __Tb1_2_Button1.Checked = False Then
			gr.DrawLine(pen1, beginx, beginy, beginx + ky, beginy)
			beginx = beginx + ky
		End If
		gr.DrawLine(pen1, beginx, beginy, beginx - 5, beginy)
		gr.DrawLine(pen1, beginx - 5, beginy, beginx - 5 - 5, beginy + 5)
		gr.DrawLine(pen1, beginx - 5 - 5, beginy + 5, beginx - 5 - 5 + 10, beginy + 5 - 10)
		gr.DrawLine(pen1, beginx - 5 - 5 + 10, beginy + 5 - 10, beginx - 5 - 5 + 10 - 5, beginy + 5 - 10 + 5)
		gr.DrawLine(pen1, beginx - 5 - 5 + 10 - 5, beginy + 5 - 10 + 5, beginx - 5 - 5 + 10 - 5, _
			beginy + 5 - 10 + 5 + 5)
		gr.DrawLine(pen1, beginx - 5 - 5 + 10 - 5, beginy + 5 - 10 + 5 + 5, beginx - 5 - 5 + 10 - 5, _
			beginy + 5 - 10 + 5 + 5 - 30)
		' The Double from Val is converted to a String implicitly, so the label shows the parsed
		' number rather than the raw text.
		gr.DrawString(Val(Text3(6).Text), aa, Brushes.Black, P1.ClientRectangle.Width / 2 - 20, _
			P1.ClientRectangle.Height / 2 + kx / 2 + 10)

		' Vertical dimension to the right of the plate, built the same way, with the bottom side's
		' Button1 lifting the start by 10 px.
		If __Tb1_3_Button1.Checked = False Then
			beginx = P1.ClientRectangle.Width / 2 + ky / 2 + 5
			beginy = P1.ClientRectangle.Height / 2 + kx / 2
		Else
			beginx = P1.ClientRectangle.Width / 2 + ky / 2 + 5
			beginy = P1.ClientRectangle.Height / 2 + kx / 2 - 10
		End If
		gr.DrawLine(pen1, beginx, beginy, beginx + 30, beginy)
		gr.DrawLine(pen1, beginx + 30, beginy, beginx + 30 - 5, beginy)
		gr.DrawLine(pen1, beginx + 30 - 5, beginy, beginx + 30 - 5 + 5, beginy + 5)
		gr.DrawLine(pen1, beginx + 30 - 5 + 5, beginy + 5, beginx + 30 - 5 + 5 - 10, beginy + 5 - 10)
		gr.DrawLine(pen1, beginx + 30 - 5 + 5 - 10, beginy + 5 - 10, beginx + 30 - 5 + 5 - 10 + 5, _
			beginy + 5 - 10 + 5)
		gr.DrawLine(pen1, beginx + 30 - 5 + 5 - 10 + 5, beginy + 5 - 10 + 5, beginx + 30 - 5 + 5 - 10 + 5, _
			beginy + 5 - 10 + 5 + 5)
		beginx = beginx + 30 - 5 + 5 - 10 + 5
		beginy = beginy + 5 - 10 + 5 + 5
		' Same four-case scheme, this time for the top and bottom Button1 states; each checked one
		' shortens its end by 10 px.
		If __Tb1_1_Button1.Checked = False And __Tb1_3_Button1.Checked = False Then
			gr.DrawLine(pen1, beginx, beginy, beginx, beginy - kx - 10)
			beginy = beginy - kx - 10
		End If
		If __Tb1_1_Button1.Checked = True And __Tb1_3_Button1.Checked = True Then
			gr.DrawLine(pen1, beginx, beginy, beginx, beginy - kx + 10)
			beginy = beginy - kx + 10
		End If
		If __Tb1_1_Button1.Checked = False And __Tb1_3_Button1.Checked = True Then
			gr.DrawLine(pen1, beginx, beginy, beginx, beginy - kx)
			beginy = beginy - kx
		End If
		If __Tb1_1_Button1.Checked = True And __Tb1_3_Button1.Checked = False Then
			gr.DrawLine(pen1, beginx, beginy, beginx, beginy - kx)
			beginy = beginy - kx
		End If
		gr.DrawLine(pen1, beginx, beginy, beginx, beginy + 5)
		gr.DrawLine(pen1, beginx, beginy + 5, beginx + 5, beginy + 5 + 5)
		gr.DrawLine(pen1, beginx + 5, beginy + 5 + 5, beginx + 5 - 10, beginy + 5 + 5 - 10)
		gr.DrawLine(pen1, beginx + 5 - 10, beginy + 5 + 5 - 10, beginx + 5 - 10 + 5, beginy + 5 + 5 - 10 + 5)
		gr.DrawLine(pen1, beginx + 5 - 10 + 5, beginy + 5 + 5 - 10 + 5, beginx + 5 - 10 + 5 + 5, _
			beginy + 5 + 5 - 10 + 5)
		gr.DrawLine(pen1, beginx + 5 - 10 + 5 + 5, beginy + 5 + 5 - 10 + 5, beginx + 5 - 10 + 5 + _
			5 - 30, beginy + 5 + 5 - 10 + 5)

		gr.DrawString(Val(Text3(8).Text), aa, Brushes.Black, P1.ClientRectangle.Width / _
			2 + ky / 2 + 35, P1.ClientRectangle.Height / 2 - 10)

		' CheckState 1 is Checked. Blue markers appear only on edges whose Button2 is checked,
		' which are the edges drawn hatched further down; the centre cross and its two labels are
		' always drawn in this branch.
		If Ch1.CheckState = 1 Then
			P1.ForeColor = Color.Blue
			pen1.Color = Color.Blue
			pen1.Width = 1
			If __Tb1_0_Button2.Checked = True Then
				pen1.Width = 2.0
				gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2), CSng(P1.ClientRectangle.Width / 2 - ky / 2 - 10 + 20), CSng(P1.ClientRectangle.Height / 2))
				gr.DrawString("MXоп1", aa, Brushes.Blue, CInt(P1.ClientRectangle.Width / 2 - ky / 2 - 10 + 20), CInt(P1.ClientRectangle.Height / 2))
			End If
			If __Tb1_2_Button2.Checked = True Then
				pen1.Width = 2.0
				gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2), CSng(P1.ClientRectangle.Width / 2 + ky / 2 - 10 + 20), CSng(P1.ClientRectangle.Height / 2))
				beginx = P1.ClientRectangle.Width / 2 + ky / 2 - 10 + 20
				beginy = P1.ClientRectangle.Height / 2
				gr.DrawString("MXоп2", aa, Brushes.Blue, beginx - 50, beginy + 3)
			End If

			pen1.Width = 1
			If __Tb1_1_Button2.Checked = True Then
				pen1.Width = 2.0
				gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2 - kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2 - kx / 2 - 10 + 20))
				gr.DrawString("MYоп1", aa, Brushes.Blue, CInt(P1.ClientRectangle.Width / 2), CInt(P1.ClientRectangle.Height / 2 - kx / 2 - 10 + 20))
			End If
			pen1.Color = Color.Blue
			pen1.Width = 1
			If __Tb1_3_Button2.Checked = True Then
				pen1.Width = 2.0
				gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 + 20))
				gr.DrawString("MYоп2", aa, Brushes.Blue, CInt(P1.ClientRectangle.Width / 2), CInt(P1.ClientRectangle.Height / 2 + kx / 2 - 100) + 75)
			End If

			' The pen colour comes from an OLE colour value through ColorTranslator, while the two
			' centre labels use Brushes.Green.
			pen1.Color = ColorTranslator.FromOle(&H8000)
			pen1.Width = 2.0
			gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - 10), CSng(P1.ClientRectangle.Height / 2), CSng(P1.ClientRectangle.Width / 2 + 10), CSng(P1.ClientRectangle.Height / 2))
			gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2 - 10), CSng(P1.ClientRectangle.Width / 2), CSng(P1.ClientRectangle.Height / 2 + 10))

			gr.DrawString("MYпр", aa, Brushes.Green, CInt(P1.ClientRectangle.Width / 2) - 5, CInt(P1.ClientRectangle.Height / 2 + 20))
			gr.DrawString("MXпр", aa, Brushes.Green, CInt(P1.ClientRectangle.Width / 2) + 10, CInt(P1.ClientRectangle.Height / 2) - 15)
		End If

		pen1.Width = 1
		pen1.Color = Color.Black
		If __Tb1_0_Button3.Checked = True Then GoTo stop0
		If __Tb1_0_Button2.Checked = True Then GoTo kon0
		pen1.DashStyle = Drawing2D.DashStyle.Dash
		gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 - kx + 20))
		' The dashed left line reaches the top corner only when the top edge's Button1 is
		' unchecked; otherwise it stops 10 px short. The next line does the same at the bottom.
		If __Tb1_1_Button1.Checked = False Then gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 - kx + 20), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 - kx + 20 - 10))
		If __Tb1_3_Button1.Checked = False Then gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 + 10))
		GoTo stop0
kon0:		pen1.DashStyle = Drawing2D.DashStyle.Solid
		' One hatch stroke every 10 px up the left edge, each running 10 px out and down. The loop
		' includes i = 0, so kx = 200 gives 21 strokes.
		For i = 0 To kx Step 10
			gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - i), CSng(P1.ClientRectangle.Width / 2 - ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - i + 10))
		Next i
' Right edge. It mirrors the left block, with its hatching slanting out and up.
stop0:		If __Tb1_2_Button3.Checked = True Then GoTo stop1
		If __Tb1_2_Button2.Checked = True Then GoTo kon1
		pen1.DashStyle = Drawing2D.DashStyle.Dash
		gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2 + ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 - kx + 20))
		If __Tb1_1_Button1.Checked = False Then gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 - kx + 20), CSng(P1.ClientRectangle.Width / 2 + ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 - kx + 20 - 10))
		If __Tb1_3_Button1.Checked = False Then gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2 + ky / 2 - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10 + 10))

		GoTo stop1
kon1:		pen1.DashStyle = Drawing2D.DashStyle.Solid
		For i = 0 To kx Step 10
			gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 + ky / 2), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - i), CSng(P1.ClientRectangle.Width / 2 + ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - i - 10))
		Next i
' Top edge. The dashed line is shortened or extended at each end by the left and right Button1
' states, and the hatching runs along ky.
stop1:		If __Tb1_1_Button3.Checked = True Then GoTo stop2
		If __Tb1_1_Button2.Checked = True Then GoTo kon2
		pen1.DashStyle = Drawing2D.DashStyle.Dash
		gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 - kx / 2 + 10), CInt(P1.ClientRectangle.Width / 2 - ky / 2 + 10) + ky - 20, CSng(P1.ClientRectangle.Height / 2 - kx / 2 + 10))
		If __Tb1_2_Button1.Checked = False Then gr.DrawLine(pen1, CInt(P1.ClientRectangle.Width / 2 - ky / 2 + 10) + ky - 20, CSng(P1.ClientRectangle.Height / 2 - kx / 2 + 10), CInt(P1.ClientRectangle.Width / 2 - ky / 2 + 10) + ky - 20 + 10, CSng(P1.ClientRectangle.Height / 2 - kx / 2 + 10))
		If __Tb1_0_Button1.Checked = False Then gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 - kx / 2 + 10), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10 - 10), CSng(P1.ClientRectangle.Height / 2 - kx / 2 + 10))
		GoTo stop2
kon2:		pen1.DashStyle = Drawing2D.DashStyle.Solid
		For i = 0 To ky Step 10
			gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 + i), CSng(P1.ClientRectangle.Height / 2 - kx / 2), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + i + 10), CSng(P1.ClientRectangle.Height / 2 - kx / 2 - 10))
		Next i
' Bottom edge, laid out the same way as the top edge.
stop2:		If __Tb1_3_Button3.Checked = True Then GoTo stop3
		If __Tb1_3_Button2.Checked = True Then GoTo kon3
		pen1.DashStyle = Drawing2D.DashStyle.Dash
		gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10 + ky - 20), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10))
		If __Tb1_2_Button1.Checked = False Then gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / _
			2 - ky / 2 + 10 + ky - 20), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10 + ky - 20 + 10), _
			CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10))
		If __Tb1_0_Button1.Checked = False Then gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / _
			2 - ky / 2 + 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + 10 - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 - 10))
		GoTo stop3
kon3:		pen1.DashStyle = Drawing2D.DashStyle.Solid
		For i = 0 To ky Step 10
			gr.DrawLine(pen1, CSng(P1.ClientRectangle.Width / 2 - ky / 2 + i), _
				CSng(P1.ClientRectangle.Height / 2 + kx / 2), CSng(P1.ClientRectangle.Width / 2 - ky / 2 + i - 10), CSng(P1.ClientRectangle.Height / 2 + kx / 2 + 10))
		Next i

' The Graphics and the font are disposed here, but grbm is not, because it becomes P1's image.
stop3:		gr.Dispose()
		aa.Dispose()
		' The new bitmap is assigned before the old one is disposed, so P1 never holds a disposed
		' image when it repaints.
		Dim oldImage As Image = P1.Image
		P1.Image = grbm
		If oldImage IsNot Nothing Then oldImage.Dispose()
	End Sub
	''' <summary>
	''' Validates and rewrites the edited Text3 box. Every assignment to a Text property here raises
	''' this handler again for the new value. Only edits to boxes 6, 8 or 9 to 12 trigger a redraw.
	''' </summary>
	Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
		Dim Index As Short
		Dim pos As Short
		' The whole body runs only while IsInitializing is True.
		If IsInitializing Then
			Index = Text3.GetIndex(eventSender)
			If Index = 11 Or Index = 12 Then
				' Coefficients in boxes 11 and 12 are capped at 1. The nested event for "1" passes
				' this check, so the message appears once.
				If Val(Text3(Index).Text) > 1# Then
					MsgBox("Коэффициент длительной части не должен быть больше 1.0 !", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Нагрузки")
					Text3(Index).Text = "1"
				End If
			End If
			' Val reads only a period as the decimal point, so "2,5" would parse as 2. The first
			' comma is replaced: "2,5" gives pos 2 and becomes "2.5", and the caret is placed
			' right after the new period.
			If Index >= 9 And Index <= 18 Then
				ss = Text3(Index).Text
				pos = InStr(1, ss, ",")
				If pos > 0 Then
					ss = VB.Left(ss, pos - 1) & "." & VB.Right(ss, Len(ss) - pos)
					Text3(Index).Text = ss
					Text3(Index).SelectionStart = pos
				End If
			End If
			' Both sizes are clamped on every call, whichever box changed, so pro, ris and ras
			' never see a value above 1000000.
			If Val(Text3(6).Text) > 1000000# Then Text3(6).Text = "1000000"
			If Val(Text3(8).Text) > 1000000# Then Text3(8).Text = "1000000"
			' While balka.kl is visible, editing either size also caps both sizes at 3000 with a
			' demo-mode message.
			If (Index = 6 Or Index = 8) And balka.kl.Visible = True Then
				If Val(Text3(6).Text) > 3000# Then
					Text3(6).Text = "3000"
					MsgBox("В демо-режиме размер плиты не более 3000мм.", MsgBoxStyle.Exclamation _
						   + MsgBoxStyle.OKOnly, "Сообщение")
				End If
				If Val(Text3(8).Text) > 3000# Then
					Text3(8).Text = "3000"
					MsgBox("В демо-режиме размер плиты не более 3000мм.", MsgBoxStyle.Exclamation _
						   + MsgBoxStyle.OKOnly, "Сообщение")
				End If
			End If
			' Redraws only once i_start_fm4 is 1 and both sizes are positive. pro runs first so
			' Label9 reflects the new values before the picture and ras are updated.
			If i_start_fm4 = 1 And Val(Text3(6).Text) > 0# And Val(Text3(8).Text) > 0# And _
				(Index = 6 Or Index = 8 Or Index = 9 Or Index = 10 Or Index = 11 Or Index = 12) Then
				pro() ' проверка числовых данных
				ris()
				ras()
			End If
		End If
	End Sub
	''' <summary>
	''' Sets Label9 and the two images to one of three states: the support error, the size-order
	''' error or the normal info text. An error enables Timer1 to blink the message.
	''' </summary>
	Private Sub pro()
		Dim k As Short
		k = 0
		' Counts the edges with Button3 checked, which ris leaves undrawn. Two or more such edges
		' trigger the "at least three sides" error; the first If sets k to 1 directly because k is
		' still 0 at that point.
		If __Tb1_0_Button3.Checked = True Then k = 1
		If __Tb1_1_Button3.Checked = True Then k = k + 1
		If __Tb1_2_Button3.Checked = True Then k = k + 1
		If __Tb1_3_Button3.Checked = True Then k = k + 1
		If k < 2 Then GoTo kon1
		Label9.Text = "Плита должна опираться как минимум по трем сторонам !"
		' The error colour is set before Timer1 starts, because Timer1_Tick only toggles between
		' this exact colour and Frame6's background.
		Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
		Image2.Visible = True
		Image1.Visible = False
		Timer2.Enabled = False
		Timer1.Enabled = True
		GoTo stop1
' Text3(8) larger than Text3(6) is the size-order error, matching its message that Lx must not be
' less than Ly.
kon1:		If Val(Text3(8).Text) > Val(Text3(6).Text) Then GoTo kon2
		' While Timer2 is running, a valid state leaves Label9, the images and Timer1 exactly as
		' they were.
		If Timer2.Enabled Then Exit Sub
		' Stopping Timer1 and giving a fresh colour ensures the label is not left hidden in the
		' background colour from a blink.
		Timer1.Enabled = False
		Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&H800000)
		Label9.Text = "Моменты взяты из таблиц книги " _
			 & " Улицкого И.И. 'Железобетонные конструкции'"
		Image2.Visible = False
		Image1.Visible = True
		GoTo stop1
kon2:		Label9.Text = "Размер плиты Lx должен быть не меньше размера Ly !"
		Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
		Image2.Visible = True
		Image1.Visible = False
		Timer2.Enabled = False
		Timer1.Enabled = True
stop1:
	End Sub
	''' <summary>
	''' Blinks Label9 by swapping its colour between the error colour and Frame6's background. Any
	''' other colour, such as the info colour set by pro, is left unchanged, so the tick does
	''' nothing.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		If System.Drawing.ColorTranslator.ToOle(Label9.ForeColor) = &HC0 Then
			Label9.ForeColor = Frame6.BackColor
		ElseIf System.Drawing.ColorTranslator.ToOle(Label9.ForeColor) = System.Drawing.ColorTranslator.ToOle(Frame6.BackColor) Then 
			Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
		End If
	End Sub
End Class
End Namespace
