' Part of the punching-shear input form: event handlers switch the scheme picture and the visible
' moment inputs by scheme index, normalise typed numbers, toggle an enlarged drawing of the
' scheme, check a slab hole against the checked contour, and accept a whole input set as one
' "|"-separated string. Edits to the inputs set the shared flag icontr to 1, and the enlarged-view
' toggle refuses to open while it is 1. The string path fills the same boxes and options a user
' would, runs the calculation through the cmdrasch(1) click handler, and writes the answer back
' into TextBox1 and into a temporary file.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Namespace TALDELIX
Partial Friend Class prodav
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Drawing surface, resized by P1_Click_ between a fixed small size and nearly the whole of
	''' Frame2.
	''' </summary>
	Public WithEvents P1 As System.Windows.Forms.PictureBox
	''' <summary>
	''' Shown only while the enlarged view is open.
	''' </summary>
	Public WithEvents Command3 As System.Windows.Forms.Button
	''' <summary>
	''' Receives the "|"-separated input string and is overwritten with the result string ending in
	''' "!".
	''' </summary>
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	
	''' <summary>
	''' Both radio buttons of a switch raise this event, so only the newly checked one is handled;
	''' Index 0, 1 or 2 picks the scheme.
	''' </summary>
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		If eventSender.Checked Then
			Dim Index As Short = Option1.GetIndex(eventSender)
			
			' Any failure in the block, in practice Image.FromFile not finding a picture under
			' sdir_, jumps to L4.
			On Error GoTo L4
			
			icontr = 1
			If Index = 0 Then
				
				' With Check5 checked, scheme 0 uses a single support size D, so the second size
				' box Text1(24) and its label are hidden.
				If Check5.CheckState = System.Windows.Forms.CheckState.Unchecked Then
					Image1.Image = System.Drawing.Image.FromFile(sdir_ & "prod1.jpg")
					Label3(19).Text = "Опора А,м :"
					Label3(20).Visible = True
					Text1(24).Visible = True
				Else
					Text1(24).Visible = False
					Label3(20).Visible = False
					Label3(19).Text = "Опора D,м :"
					Image1.Image = System.Drawing.Image.FromFile(sdir_ & "prod1_1.jpg")
				End If
				
				Label3(0).Visible = False
				Label3(1).Visible = False
				Text1(0).Visible = False
				Command1.Visible = False
				Text1(1).Visible = False
				Command2.Visible = False
				
				' Hidden moment inputs are zeroed so leftover values cannot take part in the
				' calculation.
				Text1(0).Text = "0"
				Text1(1).Text = "0"
				
				Check5.Visible = True
				
			End If
			If Index = 1 Then
				' Check5 and Check6 are only offered for scheme 0, so they are cleared and the
				' second support size is shown again.
				Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
				Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
				Label3(19).Text = "Опора А,м :"
				Label3(20).Visible = True
				Text1(24).Visible = True
				Check5.Visible = False
				
				Image1.Image = System.Drawing.Image.FromFile(sdir_ & "prod2.jpg")
				Label3(0).Visible = True
				Label3(1).Visible = False
				Text1(0).Visible = True
				Command1.Visible = True
				Text1(1).Visible = False
				Command2.Visible = False
				' Only the first moment input is used in scheme 1, so the second is zeroed.
				Text1(1).Text = "0"
				' Each branch moves the caption to a different one of the three captions and then
				' runs the button's click handler, so that handler acts on the controls just made
				' visible.
				If Command1.Text = "< Направление Ma >" Then
					Command1.Text = "  Направление Ma >"
					Command1_Click(Command1, New System.EventArgs())
				ElseIf Command1.Text = "  Направление Ma >" Then 
					Command1.Text = "< Направление Ma  "
					Command1_Click(Command1, New System.EventArgs())
				ElseIf Command1.Text = "< Направление Ma  " Then 
					Command1.Text = "< Направление Ma >"
					Command1_Click(Command1, New System.EventArgs())
				End If
			End If
			' Scheme 2 shows both moment inputs and, unlike scheme 1, keeps Text1(1) as typed.
			If Index = 2 Then
				Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
				Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
				Label3(19).Text = "Опора А,м :"
				Label3(20).Visible = True
				Text1(24).Visible = True
				Check5.Visible = False
				
				Image1.Image = System.Drawing.Image.FromFile(sdir_ & "prod3.jpg")
				Label3(0).Visible = True
				Label3(1).Visible = True
				Text1(0).Visible = True
				Command1.Visible = True
				Text1(1).Visible = True
				Command2.Visible = True
				If Command1.Text = "< Направление Ma >" Then
					Command1.Text = "  Направление Ma >"
					Command1_Click(Command1, New System.EventArgs())
				ElseIf Command1.Text = "  Направление Ma >" Then 
					Command1.Text = "< Направление Ma  "
					Command1_Click(Command1, New System.EventArgs())
				ElseIf Command1.Text = "< Направление Ma  " Then 
					Command1.Text = "< Направление Ma >"
					Command1_Click(Command1, New System.EventArgs())
				End If
			End If
			On Error GoTo 0
			Exit Sub
' Reached only through the On Error jump; the normal path exits just above.
L4: 
			MsgBox("Ошибка загрузки изображения схемы - в папке программы отсутствуют рабочие файлы.", MsgBoxStyle.Critical, "Ошибка")
		End If
	End Sub
	
	''' <summary>
	''' Toggles between the normal layout and an enlarged scheme, redrawing with ris_s either way.
	''' </summary>
	Private Sub P1_Click_(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		If Frame3.Visible = True Then
			Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
			' While inputs have changed since the last calculation, the enlarged view is refused.
			If icontr = 1 Then
				MsgBox("Внесены изменения в исходные данные. Для просмотра схемы с увеличением сделайте расчет.", MsgBoxStyle.Exclamation, "Схема")
				Exit Sub
			End If
			
			Check2.Visible = False
			Frame3.Visible = False
			Frame9.Visible = False
			Frame10.Visible = False
			Frame11.Visible = False
			
			Command3.Visible = True
			
			Frame12.Visible = False
			Frame6.Visible = False
			Frame5.Visible = False
			Frame4.Visible = False
			Frame1.Visible = False
			cmdrasch(1).Visible = False
			
			' Frame8 takes Frame2's area minus margins and P1 a further margin: a 600x400 Frame2
			' gives a 575x364 Frame8 and a 545x319 P1.
			Frame8.Top = Frame2.Top + 18
			Frame8.Left = Frame2.Left + 5
			Frame8.Width = Frame2.Width - 25
			Frame8.Height = Frame2.Height - 36
			
			P1.Width = Frame8.Width - 30
			P1.Height = Frame8.Height - 45
			
			Command3.Left = 10
			Command3.Top = 50
			
			il = 0
			il1 = 0
			il2 = 0
			
			' In this case ris_s is run with Check3 cleared and the box is checked again
			' afterwards; if iprodt1 was 1 it is reset and the user is told the initial scheme is
			' shown.
			If ipv = 1 And Option1(2).Checked = True And Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
				Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
				
				ris_s()
				
				Check3.CheckState = System.Windows.Forms.CheckState.Checked
				If (iprodt1 = 1) Then
					iprodt1 = 0
					MsgBox("Отображена исходная схема.", MsgBoxStyle.Information, "Схема")
				End If
			Else
				ris_s()
			End If
		Else
			Check2.Visible = True
			Frame3.Visible = True
			Frame9.Visible = True
			Frame10.Visible = True
			Frame11.Visible = True
			
			Command3.Visible = False
			
			Frame12.Visible = True
			Frame6.Visible = True
			Frame5.Visible = True
			Frame4.Visible = True
			Frame1.Visible = True
			cmdrasch(1).Visible = True
			
			' Going back uses fixed sizes rather than restoring earlier ones.
			Frame8.Top = Frame9.Top
			Frame8.Left = Frame10.Left
			Frame8.Width = Frame10.Width
			Frame8.Height = 232
			
			P1.Width = 259
			P1.Height = 200
			
			ris_s()
			
		End If
		
	End Sub
	''' <summary>
	''' Replaces the first comma with a point so Val reads the number: "1,5" gives k = 2 and "1"
	''' &amp; "." &amp; "5" = "1.5". Setting Text raises this event again, which deals with any
	''' further comma. Edits count as changes unless icalu_ is 2.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		Dim Index As Short = Text1.GetIndex(eventSender)
		Dim k As Integer
		Dim s As String
		
		s = Text1(Index).Text
		
		k = InStr(1, s, ",", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & "." & VB.Right(s, Len(s) - k)
			Text1(Index).Text = s
			' Rewriting Text moves the caret, so it is put back at the end for further typing.
			Text1(Index).SelectionStart = Len(Text1(Index).Text)
			Text1(Index).SelectionLength = 0
		End If
		If icalu_ <> 2 Then icontr = 1
		
	End Sub
	
	
	''' <summary>
	''' Same comma conversion as Text1, without the caret fix or the change flag; Text3 and Text8
	''' below repeat it.
	''' </summary>
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		Dim k As Integer
		Dim s As String
		
		s = Text2.Text
		
		k = InStr(1, s, ",", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & "." & VB.Right(s, Len(s) - k)
			Text2.Text = s
		End If
	End Sub
	
	Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
		Dim k As Integer
		Dim s As String
		
		s = Text3.Text
		
		k = InStr(1, s, ",", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & "." & VB.Right(s, Len(s) - k)
			Text3.Text = s
		End If
	End Sub
	Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged
		Dim k As Integer
		Dim s As String
		
		s = Text8.Text
		
		k = InStr(1, s, ",", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & "." & VB.Right(s, Len(s) - k)
			Text8.Text = s
		End If
	End Sub
	
	
	
	Private Sub Text27_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text27.TextChanged
		Dim k As Integer
		Dim s As String
		
		s = Text27.Text
		
		k = InStr(1, s, ",", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & "." & VB.Right(s, Len(s) - k)
			Text27.Text = s
		End If
		
		s = Text27.Text
		' Removes the first minus so the value stays non-negative: "-1.5" gives k = 1 and "" &
		' "1.5".
		k = InStr(1, s, "-", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & VB.Right(s, Len(s) - k)
			Text27.Text = s
		End If
	End Sub
	
	Private Sub Text28_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text28.TextChanged
		Dim k As Integer
		Dim s As String
		
		s = Text28.Text
		
		k = InStr(1, s, ",", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & "." & VB.Right(s, Len(s) - k)
			Text28.Text = s
		End If
		
		
		' Runs before the minus is removed; removing it re-raises the event, and that pass sees
		' the positive value, so "-5" also triggers the warning.
		If Val(Text28.Text) > 0 And Check6.CheckState = System.Windows.Forms.CheckState.Checked Then
			MsgBox("Расчет при крестообразном армировании при наличии моментов не реализован.", MsgBoxStyle.Exclamation, "Расчет")
			Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		s = Text28.Text
		k = InStr(1, s, "-", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & VB.Right(s, Len(s) - k)
			Text28.Text = s
		End If
		
	End Sub
	Private Sub Text29_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text29.TextChanged
		Dim k As Integer
		Dim s As String
		
		s = Text29.Text
		
		k = InStr(1, s, ",", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & "." & VB.Right(s, Len(s) - k)
			Text29.Text = s
		End If
		
		
		If Val(Text29.Text) > 0 And Check6.CheckState = System.Windows.Forms.CheckState.Checked Then
			MsgBox("Расчет при крестообразном армировании при наличии моментов не реализован.", MsgBoxStyle.Exclamation, "Расчет")
			Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		s = Text29.Text
		k = InStr(1, s, "-", CompareMethod.Text)
		If k > 0 Then
			s = VB.Left(s, k - 1) & VB.Right(s, Len(s) - k)
			Text29.Text = s
		End If
	End Sub
	
	''' <summary>
	''' Sets kerri to 1 when the hole entered on f_otv reaches the checked contour. Sizes in Text1
	''' are in metres and are multiplied by 1000 to match the hole data.
	''' </summary>
	Private Sub chkr1()
		Dim d_x, d_y As Integer
		
		' проверка положения отверстия относительно контура
		If f_otv.Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
			' проверяем только если задано отверстие
			If Check5.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				' обычная проверка - у опоры нет выступа
				
				d_x = Math.Abs(Val(f_otv.Text1.Text)) - (Val(Text1(23).Text) * 1000 / 2) - (Val(Text1(22).Text) * 1000 / 2) - (Val(f_otv.Text3.Text) / 2)
				' Rectangular case: hole centre offset minus half the support size, half of
				' Text1(22) and half the hole size; for x = 500, Text1(23) = 0.4, Text1(22) = 0.2
				' and width 200, d_x = 500 - 200 - 100 - 100 = 100. The hole counts as inside only
				' when both d_x and d_y are negative.
				d_y = Math.Abs(Val(f_otv.Text2.Text)) - (Val(Text1(24).Text) * 1000 / 2) - (Val(Text1(22).Text) * 1000 / 2) - (Val(f_otv.Text4.Text) / 2)
				
				' проверяем попадает ли точка в центре отверстия внутрь контура
				If icalu_ = 2 Then
					' если проверяем вне приведённого контура
					If d_x < 0 And d_y < 0 Then
						' For the check beyond the reinforced zone, the Text8 result is blanked
						' and greyed out.
						MsgBox("Заданное отверстие совпадает или находится внутри контура продавливания за областью армирования. Проверка на продавливание за контуром армирования не будет произведена.", MsgBoxStyle.Exclamation, "Расчет")
						Text8.Text = ""
						Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
						kerri = 1
					Else
					End If
				Else
					If d_x < 0 And d_y < 0 Then
						' цент отверстия попадает в периметр зоны проверки, расчет на продавливание не нужен
						MsgBox("Заданное отверстие совпадает или находится внутри контура продавливания.", MsgBoxStyle.Exclamation, "Расчет")
						kerri = 1
					Else
					End If
				End If
			Else
				' если у опоры имеется выступ, то проверяем с учётом его размеров
				d_x = Math.Abs(Val(f_otv.Text1.Text)) - (Val(f_otv.Text3.Text) / 2)
				' With a protrusion the contour is a circle, so d_x and d_y are distances from the
				' support centre to the nearest hole edge, clamped at 0 when the hole spans the
				' axis.
				d_y = Math.Abs(Val(f_otv.Text2.Text)) - (Val(f_otv.Text4.Text) / 2)
				If d_x < 0 Then d_x = 0
				If d_y < 0 Then d_y = 0
				
				' проверяем попадает ли точка в центре отверстия внутрь контура
				If icalu_ = 2 Then
					' если проверяем вне приведённого контура
					If Math.Sqrt(Math.Abs(d_x) ^ 2 + Math.Abs(d_y) ^ 2) < Val(Text1(23).Text) / 2 * 1000 + Val(Text1(22).Text) * 1000 / 2 Then
						MsgBox("Заданное отверстие совпадает или находится внутри контура продавливания за областью армирования. Проверка на продавливание за контуром армирования не будет произведена.", MsgBoxStyle.Exclamation, "Расчет")
						Text8.Text = ""
						Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
						kerri = 1
					Else
					End If
				Else
					' Example: hole at x = 300, width 200 gives d_x = 200; y = 0, height 100
					' clamps d_y to 0; with Text1(23) = 0.4 and Text1(22) = 0.2 the radius is 200
					' + 100 = 300, and 200 < 300 flags the hole.
					If Math.Sqrt(Math.Abs(d_x) ^ 2 + Math.Abs(d_y) ^ 2) < Val(Text1(23).Text) / 2 * 1000 + Val(Text1(22).Text) * 1000 / 2 Then
						' цент отверстия попадает в периметр зоны проверки, расчет на продавливание не нужен
						MsgBox("Заданное отверстие совпадает или находится внутри контура продавливания.", MsgBoxStyle.Exclamation, "Расчет")
						kerri = 1
					Else
					End If
				End If
			End If
			' кон если отверстие добавлено
		End If
	End Sub
	
	''' <summary>
	''' Hides the form instead of closing it while Text4 is empty, and hands focus back to balka or
	''' pole.
	''' </summary>
	Private Sub prodav_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		
		Dim s As String
		Dim s1 As String
		
		' When run inside the ndm_sys assembly, none of the closing steps run.
		If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then Exit Sub
		
		If Command1.Visible = True Then
			s = "1"
		Else
			s = "0"
		End If
		If Command2.Visible = True Then
			s1 = "1"
		Else
			s1 = "0"
		End If
		
		' Records which direction buttons were visible as two digits, e.g. "10" for Command1 only.
		Text5.Text = s & s1
		
		' b_timer chooses the form to return to and is reset once used.
		If b_timer = False Then
			balka.Enabled = True
			balka.Activate()
		Else
			pole.Activate()
			b_timer = False
		End If
		Me.Visible = False
		
		' Cancelling keeps the hidden instance and its inputs alive.
		If Text4.Text = "" Then
			e.Cancel = True
			Exit Sub
		End If
	End Sub
	
	''' <summary>
	''' Parses fields ended by "|"; the field counter i starts at -4, so the first five fields are
	''' sizes, orientation and two offsets, and field 9 sets Check2. Text after the last "|" is
	''' ignored.
	''' </summary>
	Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		Dim i, k As Short
		Dim zzz As Short
		Dim k_d As String
		Dim k1 As Short
		Dim k2 As Short
		Dim s_xx As String
		
		' i_bizi blocks re-entry: the assignments to TextBox1.Text further down raise this event
		' again, and the nested call must return at once. It is reset on every way out.
		If (i_bizi = 1) Then Exit Sub
		i_bizi = 1
		' Any unexpected error goes to L3.
		On Error GoTo L3
		
		i_ndm = 1

		s_xx = TextBox1.Text
		
		' A string ending in "!" is a result written by this handler, not a new request.
		If LCase(VB.Right(s_xx, 1)) = "!" Then
			i_bizi = 0
			Exit Sub
		End If
		
		k_d = ""
		k1 = 1
		
		i = -4
		
		For k2 = k1 To Len(s_xx)
			
			k_d = k_d & Mid(s_xx, k2, 1)
			If VB.Right(k_d, 1) = "|" Then
				k_d = VB.Left(k_d, Len(k_d) - 1)
				
				zzz = InStr(1, k_d, ",", CompareMethod.Text)
				If zzz > 0 Then
					k_d = VB.Left(k_d, zzz - 1) & "." & VB.Right(k_d, Len(k_d) - zzz)
				End If
				
				
				Select Case i
					Case -4 'D1
						' Lengths arrive in millimetres and are shown in metres: "400" becomes
						' 0.4.
						_Text1_23.Text = Format(Val(k_d) / 1000, "0.0##")
					Case -3 'D2
						_Text1_24.Text = Format(Val(k_d) / 1000, "0.0##")
					Case -2 ' orient
						If Val(k_d) = 2 Then
							_Option1_1.Checked = True
						End If
						If Val(k_d) = 3 Then
							_Option1_2.Checked = True
						End If
					Case -1 'ア1
						_Text1_0.Text = Format(Val(k_d) / 1000, "0.0##")
					Case 0 'ア2
						_Text1_1.Text = Format(Val(k_d) / 1000, "0.0##")
						
					Case 1 'D
						_Text1_22.Text = Format(Val(k_d) / 1000, "0.0##")
					Case 2 ' в
						_Text1_2.Text = Format(Val(k_d), "0.0##")
					
					Case 3 'nkfn1
						Text27.Text = Format((Val(k_d)) / 1000, "0.0##")
					Case 4 'nkfm1
						' Moment fields are divided by 100000 rather than 1000.
						Text28.Text = Format((Val(k_d)) / 100000, "0.0##")
					Case 5 'nkfm2
						Text29.Text = Format((Val(k_d)) / 100000, "0.0##")
						
					Case 6 'S
						balka.Text1(5).Text = k_d
					Case 7 'btr
						balka.Text1(6).Text = k_d
					Case 8 'krep1
						' Leaves only menu item m(k) with k equal to the value checked; a value of
						' 0, or one outside 1 to 16, leaves all 16 unchecked.
						For k = 1 To 16
							If k < 5 Or Val(k_d) <> k Then balka.m(k).Checked = False
							If Val(k_d) = 0 Then balka.m(k).Checked = False
							If Val(k_d) = k Then balka.m(k).Checked = True
						Next
					Case 9 'otkaz
						' расчет на продавливание
						If k_d = "1" Then
							Check2.Checked = True
						Else
							Check2.Checked = False
						End If
						
				End Select
				k_d = ""
				i = i + 1
			End If
		Next
		
		k1 = k2
		k1 = k2 + 1
		
		' Global results are cleared before the calculation so values from an earlier run are not
		' reused.
		nkfn = 0
		nkfm = 0
		Dim qwy, qwr As Single
		qwy = 0
		qwr = 0
		
		' b_ng is cleared before the calculation and read afterwards to choose the answer: Text2
		' twice, or zeros.
		b_ng = False
		cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
		
		If b_ng = False Then
			TextBox1.Text = Text2.Text & "|" & Text2.Text & "|" & "!"
		End If
		
		If b_ng = True Then
			TextBox1.Text = "0|0|" & "!"
		End If
		
		' The answer also goes to a temporary file; WriteLine writes the string in quotation
		' marks.
		FileOpen(1, stempdir_ & "ndm_prod_xxx", OpenMode.Output)
		WriteLine(1, TextBox1.Text)
		FileClose(1)
		
		Form5.TextBox1.Text = "123"
		
		' Deleting the old report ignores errors such as a missing file, through L1's Resume Next.
		On Error GoTo L1
		If Check2.Checked = True Then
			Kill(stempdir_ & "prod_sys$$$.rtf")
		End If
		On Error GoTo L2
		' A failed save shows a message and resumes at L0, so i_bizi is still reset.
		If Check2.Checked = True Then R1.SaveFile(stempdir_ & "prod_sys$$$.rtf")
L0:
		i_bizi = 0
		On Error GoTo 0
		Exit Sub

L1:
		Resume Next
L2:
		MsgBox("Не могу сохранить файл отчета с расчетом prod_sys$$$.rtf.", MsgBoxStyle.Critical, "Расчет на продавливание")
		Resume L0
' Clears the busy flag before passing the error on to the caller.
L3:
		i_bizi = 0
		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Sub
	Private Sub _cmdrasch_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdrasch_1.Click
	End Sub
End Class
End Namespace
