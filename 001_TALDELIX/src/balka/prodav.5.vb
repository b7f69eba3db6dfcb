' Computes the scale factors qscx and qscy that fit a cross-section drawing into picture box P1,
' leaving 80 pixels of margin on each axis. The checked Option1 button, or the iprodt and ipv
' flags, chooses which Text1 dimensions make up the drawn extent. When Check3 is checked, a bar
' layout is first grown step by step along x and y, leaving lx, ly, lxx and lyy in form-level
' fields. The scales then shrink if that layout is larger than the section.
Option Strict Off
Option Explicit On
Namespace TALDELIX
Partial Friend Class prodav
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Text1 sizes are read as metres and the Text9/Text7 steps as millimetres, hence the *1000 and
	''' /1000; Val turns non-numeric text into zero.
	''' </summary>
	Private Sub massh()
		''массировка по зазорам
		
		''ОТВЕРСТИЯ
		If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
			' Extra margin in metres added to the 1.5 × Text1(22) overhang target; for example,
			' step 200 and Text10 0.2 give 0.04.
			qdoplx = Val(Text9.Text) * Val(Text10.Text) / 1000
			qdoply = Val(Text7.Text) * Val(Text10.Text) / 1000
		Else
			qdoplx = 0
			qdoply = 0
		End If
		
		
		'''''ОДИНОЧНЫЕ ОПОРЫ
		If Option1(0).Checked Then
			
			' Example: a 400-pixel-wide box with Text1(23) 0.4 and Text1(22) 0.3 gives
			' (400-80)/0.7 ≈ 457 pixels per metre.
			qscx = (P1.ClientRectangle.Width - 80) / (Val(Text1(23).Text) + Val(Text1(22).Text))
			qscy = (P1.ClientRectangle.Height - 80) / (Val(Text1(24).Text) + Val(Text1(22).Text))
			
			Dim qscx_ As Single
			Dim qscy_ As Single
			' A second scale is taken from twice the absolute f_otv.Text1 plus twice f_otv.Text3
			' (mm to m), and the smaller scale wins.
			If f_otv.Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
				qscx_ = (P1.ClientRectangle.Width - 80) / (Math.Abs(Val(f_otv.Text1.Text)) / 1000 * 2 + Val(f_otv.Text3.Text) * 2 / 1000)
				qscy_ = (P1.ClientRectangle.Height - 80) / (Math.Abs(Val(f_otv.Text2.Text)) * 2 / 1000 + Val(f_otv.Text4.Text) * 2 / 1000)
				If qscx_ < qscx Then qscx = qscx_
				If qscy_ < qscy Then qscy = qscy_
			End If
			
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
				Dim i As Integer
				For i = 1 To 32000
					If i = 1 Then
						lx = 0
LL:
						
						' First pass: lx grows by one step until it covers the width and each side
						' overhang, (lx - width)/2, reaches a third of Text1(22); the step must be
						' positive for these jumps to end. Example: width 0.4, Text1(22) 0.3 and
						' step 200 give 200, 400 (overhang 0), then 600 (overhang 100), so lx is
						' 600.
						lx = lx + Val(Text9.Text)
						
						If Val(Text1(23).Text) * 1000 > lx Then GoTo LL
						If (lx - Val(Text1(23).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo LL
						' A warning only; it shows only when icalu_ is 3, and the layout carries
						' on.
						If (lx - Val(Text1(23).Text) * 1000) / 2 > Val(Text1(22).Text) * 1000 / 2 And icalu_ = 3 Then
							MsgBox("Внимание! Первый ряд стержней расположен на расстоянии более h/2 в плоскости действия Ma. Измените шаг (a) арматуры.", MsgBoxStyle.Critical, "Конструктивные требования")
						End If
LLn:
						
						' The y pass repeats the search with Text7 and Text1(24), independent of
						' the x result.
						ly = 0
LL1: 
						
						ly = ly + Val(Text7.Text)
						
						If Val(Text1(24).Text) * 1000 > ly Then GoTo LL1
						If (ly - Val(Text1(24).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo LL1
						If (ly - Val(Text1(24).Text) * 1000) / 2 > Val(Text1(22).Text) * 1000 / 2 And icalu_ = 3 Then
							MsgBox("Внимание! Первый ряд стержней расположен на расстоянии более h/2 в плоскости действия Mb. Измените шаг (b) арматуры.", MsgBoxStyle.Critical, "Конструктивные требования")
						End If
					End If
					
					
					' Keeps the first-pass overhang in mm (100 in the example) before later
					' iterations widen lx and ly.
					If i = 1 Then lxx = (lx - Val(Text1(23).Text) * 1000) / 2
					If i = 1 Then lyy = (ly - Val(Text1(24).Text) * 1000) / 2
					''привязка стержней по х у
					
					If i > 1 And ((lx / 1000 - Val(Text1(23).Text)) / 2 < Val(Text1(22).Text) * 1.5 + qdoplx) Then
						' Adds two steps, one per side, so the layout stays symmetric; the example
						' goes 600, 1000, 1400 (overhangs 0.1, 0.3, 0.5 m) until it reaches 0.45 +
						' qdoplx.
						lx = lx + Val(Text9.Text) * 2 ''*2 для массировок четных
					End If
					
					If i > 1 And ((ly / 1000 - Val(Text1(24).Text)) / 2 < Val(Text1(22).Text) * 1.5 + qdoply) Then
						ly = ly + Val(Text7.Text) * 2
					End If
					''''''И  проверка на 3D
					If (lx / 1000 - Val(Text1(23).Text)) / 2 >= Val(Text1(22).Text) * 1.5 + qdoplx And (ly / 1000 - Val(Text1(24).Text)) / 2 >= Val(Text1(22).Text) * 1.5 + qdoply Then
						' Leaves only when both axes meet their targets; an axis that already
						' meets its target stops growing while the other continues.
						Exit For '' если превышает ширину сечения
					End If
				Next i
				
				' lx is in mm, hence the *1000 on the pixel ratio.
				If lx / 1000 > Val(Text1(23).Text) + Val(Text1(22).Text) Then qscx = (P1.ClientRectangle.Width - 80) / (lx) * 1000
				If ly / 1000 > Val(Text1(24).Text) + Val(Text1(22).Text) Then qscy = (P1.ClientRectangle.Height - 80) / (ly) * 1000
				
				
				
				' The rescale above ignores the earlier minimum, so the f_otv scale is applied
				' again.
				If f_otv.Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
					'сечение с одним отверс
					If qscx_ < qscx Then qscx = qscx_
					If qscy_ < qscy Then qscy = qscy_
				End If
			End If
			''t-образное сечение
		ElseIf Option1(1).Checked Or iprodt <> 0 And ipv = 0 Then 
			
			
			' Reached when Option1(1) is checked or, since And binds tighter than Or, when iprodt
			' is non-zero and ipv is zero.
			qscx = (P1.ClientRectangle.Width - 80) / (Val(Text1(23).Text) + Val(Text1(22).Text) / 2 + Val(Text1(0).Text))
			qscy = (P1.ClientRectangle.Height - 80) / (Val(Text1(24).Text) + Val(Text1(22).Text))
			
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
				Dim i As Integer
				For i = 1 To 32000
					If i = 1 Then
						lx = 0
LLa: 
						
						lx = lx + Val(Text9.Text)
						
						If Val(Text1(23).Text) * 1000 > lx Then GoTo LLa
						If (lx - Val(Text1(23).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo LLa
						If (lx - Val(Text1(23).Text) * 1000) / 2 > Val(Text1(22).Text) * 1000 / 2 And icalu_ = 3 Then
							MsgBox("Внимание! Первый ряд стержней расположен на расстоянии более h/2 в плоскости действия Ma. Измените шаг (a) арматуры.", MsgBoxStyle.Critical, "Конструктивные требования")
						End If
LLna:
						
						ly = 0
LLa1: 
						
						ly = ly + Val(Text7.Text)
						
						If Val(Text1(24).Text) * 1000 > ly Then GoTo LLa1
						If (ly - Val(Text1(24).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo LLa1
						If (ly - Val(Text1(24).Text) * 1000) / 2 > Val(Text1(22).Text) * 1000 / 2 And icalu_ = 3 Then
							MsgBox("Внимание! Первый ряд стержней расположен на расстоянии более h/2 в плоскости действия Mb. Измените шаг (b) арматуры.", MsgBoxStyle.Critical, "Конструктивные требования")
						End If
					End If
					
					
					''привязка стержней по х у
					
					If i > 1 And ((lx / 1000 - Val(Text1(23).Text)) / 2 < Val(Text1(22).Text) * 1.5 + qdoplx) Then
						lx = lx + Val(Text9.Text) * 2 ''*2 для массировок четных
					End If
					
					If i > 1 And ((ly / 1000 - Val(Text1(24).Text)) / 2 < Val(Text1(22).Text) * 1.5 + qdoply) Then
						ly = ly + Val(Text7.Text) * 2
					End If
					
					' Setting lxx/lyy after the i > 1 steps gives the same values, because those
					' steps skip the first iteration.
					If i = 1 Then lxx = (lx - Val(Text1(23).Text) * 1000) / 2
					If i = 1 Then lyy = (ly - Val(Text1(24).Text) * 1000) / 2
					
					''''''И  проверка на 3D
					If (lx / 1000 - Val(Text1(23).Text)) / 2 >= Val(Text1(22).Text) * 1.5 + qdoplx And (ly / 1000 - Val(Text1(24).Text)) / 2 >= Val(Text1(22).Text) * 1.5 + qdoply Then
						Exit For '' если превышает ширину сечения
					End If
				Next i
				''без .оп.отв
				If lx / 1000 / 2 + Val(Text1(23).Text) / 2 + Val(Text1(0).Text) + ((lx) / 1000 / 2 - Val(Text1(23).Text) / 2) > Val(Text1(23).Text) + Val(Text1(22).Text) / 2 + Val(Text1(0).Text) Then qscx = (P1.ClientRectangle.Width - 80) / (lx / 1000 / 2 + Val(Text1(23).Text) / 2 + Val(Text1(0).Text) + ((lx) / 1000 / 2 - Val(Text1(23).Text) / 2))
				
				' The preceding x test reduces to lx/1000 > Text1(23) + Text1(22)/2; y keeps the
				' full Text1(22), as in the first branch.
				If ly / 1000 > Val(Text1(24).Text) + Val(Text1(22).Text) Then
					qscy = (P1.ClientRectangle.Height - 80) / (ly) * 1000
				End If
			End If
		ElseIf Option1(2).Checked Then 
			' Both axes use half of Text1(22), with Text1(1) added on y; f_otv is not consulted in
			' this branch or the previous one.
			qscx = (P1.ClientRectangle.Width - 80) / (Val(Text1(23).Text) + Val(Text1(22).Text) / 2 + Val(Text1(0).Text))
			qscy = (P1.ClientRectangle.Height - 80) / (Val(Text1(24).Text) + Val(Text1(22).Text) / 2 + Val(Text1(1).Text))
			
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
				Dim i As Integer
				For i = 1 To 32000
					If i = 1 Then
						lx = 0
LL2: 
						
						lx = lx + Val(Text9.Text)
						
						If Val(Text1(23).Text) * 1000 > lx Then GoTo LL2
						If (lx - Val(Text1(23).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo LL2
						If (lx - Val(Text1(23).Text) * 1000) / 2 > Val(Text1(22).Text) * 1000 / 2 And icalu_ = 3 Then
							MsgBox("Внимание! Первый ряд стержней расположен на расстоянии более h/2 в плоскости действия Ma. Измените шаг (a) арматуры.", MsgBoxStyle.Critical, "Конструктивные требования")
						End If
LLn2:
						
						ly = 0
LL12: 
						
						ly = ly + Val(Text7.Text)
						
						If Val(Text1(24).Text) * 1000 > ly Then GoTo LL12
						If (ly - Val(Text1(24).Text) * 1000) / 2 < Val(Text1(22).Text) * 1000 / 3 Then GoTo LL12
						If (ly - Val(Text1(24).Text) * 1000) / 2 > Val(Text1(22).Text) * 1000 / 2 And icalu_ = 3 Then
							MsgBox("Внимание! Первый ряд стержней расположен на расстоянии более h/2 в плоскости действия Mb. Измените шаг (b) арматуры.", MsgBoxStyle.Critical, "Конструктивные требования")
						End If
LLn12: 
					End If
					
					''привязка стержней по х у
					
					If i > 1 And ((lx / 1000 - Val(Text1(23).Text)) / 2 < Val(Text1(22).Text) * 1.5 + qdoplx) Then
						lx = lx + Val(Text9.Text) * 2 ''*2 для массировок четных
					End If
					
					If i > 1 And ((ly / 1000 - Val(Text1(24).Text)) / 2 < Val(Text1(22).Text) * 1.5 + qdoply) Then
						ly = ly + Val(Text7.Text) * 2
					End If
					
					If i = 1 Then lxx = (lx - Val(Text1(23).Text) * 1000) / 2
					If i = 1 Then lyy = (ly - Val(Text1(24).Text) * 1000) / 2
					
					''''''И  проверка на 3D
					If (lx / 1000 - Val(Text1(23).Text)) / 2 >= Val(Text1(22).Text) * 1.5 + qdoplx And (ly / 1000 - Val(Text1(24).Text)) / 2 >= Val(Text1(22).Text) * 1.5 + qdoply Then
						Exit For '' если превышает ширину сечения
					End If
				Next i
				''без .оп.отв
				If lx / 1000 / 2 + Val(Text1(23).Text) / 2 + Val(Text1(0).Text) + ((lx) / 1000 / 2 - Val(Text1(23).Text) / 2) > Val(Text1(23).Text) + Val(Text1(22).Text) / 2 + Val(Text1(0).Text) Then qscx = (P1.ClientRectangle.Width - 80) / (lx / 1000 / 2 + Val(Text1(23).Text) / 2 + Val(Text1(0).Text) + ((lx) / 1000 / 2 - Val(Text1(23).Text) / 2))
				' As on x, this reduces to ly/1000 > Text1(24) + Text1(22)/2, and the scale is
				' then taken over ly/1000 + Text1(1).
				If ly / 1000 / 2 + Val(Text1(24).Text) / 2 + Val(Text1(1).Text) + ((ly) / 1000 / 2 - Val(Text1(24).Text) / 2) > Val(Text1(24).Text) + Val(Text1(22).Text) / 2 + Val(Text1(1).Text) Then qscy = (P1.ClientRectangle.Height - 80) / (ly / 1000 / 2 + Val(Text1(24).Text) / 2 + Val(Text1(1).Text) + ((ly) / 1000 / 2 - Val(Text1(24).Text) / 2))
			End If
		End If
	End Sub
End Class
End Namespace
