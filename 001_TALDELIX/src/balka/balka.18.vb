' Holds event handlers and helpers for the balka form. When an Option7 button is checked, indexes
' 0 to 5 choose a number format string and redraw, and indexes 6 to 12 restore one saved set of
' inputs, grids, menu states and results from the st12, st13 and st14 arrays and the formq grids.
' The p5 handler renders the p5 picture at the F4 form's size, copies the image to F4 and then
' calls f4setka to draw a labelled grid over it. The menu handlers keep each pair of check items
' mutually exclusive and copy sys8 into sys9. Shared flags such as iredd, tbmen and kop3 are set
' around the calls that read them and are reset afterwards.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option7.CheckedChanged
		' The handler continues only while IsInitializing is True and returns at once otherwise.
		If Not IsInitializing Then Exit Sub

		' Index is the position of the sender within the Option7 control array, and it selects
		' both the format and the saved-set column.
		Dim Index As Short = Option7.GetIndex(eventSender)

		Dim i As Short

		' Unchecking a radio button also raises CheckedChanged, so only the button that becomes
		' checked does any work.
		If eventSender.Checked Then
			
			' FreeFile returns the lowest unused file number, so a result of 2 means file number 1
			' is open while 2 is free, and the handler returns.
			If FreeFile = 2 Then Exit Sub
			' Each format keeps at least one decimal and allows up to four optional ones; for
			' example, Index 3 gives "0.0##", which formats 2.3456 as "2.346" and 2.5 as "2.5".
			If Index = 0 Then stoze = "0"
			If Index = 1 Then stoze = "0.0"
			If Index = 2 Then stoze = "0.0#"
			If Index = 3 Then stoze = "0.0##"

			If Index = 4 Then stoze = "0.0###"

			If Index = 5 Then stoze = "0.0####"
			' After the format changes, the drawing routines are rerun, and rism runs only when
			' ikons is 0.
			If Index < 6 Then
				risq()
				rist()
				ch3jk()
				If ikons = 0 Then rism()
			End If

			
			' Indexes 6 to 12 restore saved set number Index, and every source array and formq
			' grid below is read at that same Index.
			If Index > 5 And Index < 13 Then
				
				' Both iris1uu flags are 1 only while the text boxes are filled and the optional
				' swap runs.
				iris1uu = 1
				iris1uu1 = 1
				
				Text1.Item(0).Text = st12(0, Index)
				Text1.Item(1).Text = st12(1, Index)
				Text1.Item(2).Text = st12(2, Index)
				
				Text10.Text = CStr(st13(0, Index))
				Text100.Text = CStr(st13(1, Index))
				Text14.Text = CStr(st13(2, Index))
				Text140.Text = CStr(st13(3, Index))
				Text16.Text = CStr(st13(4, Index))
				Text160.Text = CStr(st13(5, Index))
				Text1.Item(3).Text = CStr(st13(6, Index))
				Text1.Item(7).Text = CStr(st13(7, Index))
				Text1.Item(11).Text = CStr(st13(8, Index))
				' And binds tighter than Or here, so the swap runs when the stored value is 3 with
				' Tb4 item 4 visible, or when it is 4 with item 3 visible.
				If Val(CStr(st13(9, Index))) = 3 And Tb4.Items.Item(4).Visible Or Val(CStr(st13(9, Index))) = 4 And Tb4.Items.Item(3).Visible Then
					Dim text01, text02 As String
					text01 = Text14.Text
					text02 = Text140.Text
					Text14.Text = Text16.Text
					Text140.Text = Text160.Text
					Text16.Text = text01
					Text160.Text = text02
					' tbmen is 1 only for the duration of the tb4 call.
					tbmen = 1
					If Tb4.Items.Item(3).Visible Then
						tb4_mn3()
					Else
						tb4_mn4()
					End If
					tbmen = 0
				End If
				iris1uu = 0
				
				iris1uu1 = 0
				Dim visib3 As Short
				' The grid's visibility is remembered and it is hidden while it is rebuilt, and it
				' is shown again only if it was visible before.
				If MS1.Visible Then visib3 = 1 Else visib3 = 0
				
				MS1.Visible = False
				
				' Setting Rows to 1 first drops every existing data row, so no stale rows remain
				' when the count is set to match the source grid.
				MS1.Rows = 1
				MS1.Rows = formq.MS1(Index).Rows
				' MS2 gets the same row count as MS1, but no cells are copied into it here.
				MS2.Rows = MS1.Rows
				
				' Row 0 is skipped, and for each data row the text and background colour of
				' columns 0 to 3 are copied; if the source has a single row, nothing is copied.
				For i = 1 To formq.MS1(Index).Rows - 1
					
					formq.MS1(Index).Row = i
					MS1.Row = i
					formq.MS1(Index).Col = 0
					MS1.Col = 0
					MS1.Text = formq.MS1(Index).Text
					MS1.CellBackColor = formq.MS1(Index).CellBackColor
					formq.MS1(Index).Col = 1
					MS1.Col = 1
					
					MS1.Text = formq.MS1(Index).Text
					MS1.CellBackColor = formq.MS1(Index).CellBackColor
					formq.MS1(Index).Col = 2
					MS1.Col = 2
					MS1.Text = formq.MS1(Index).Text
					MS1.CellBackColor = formq.MS1(Index).CellBackColor
					
					formq.MS1(Index).Col = 3
					MS1.Col = 3
					MS1.Text = formq.MS1(Index).Text
					MS1.CellBackColor = formq.MS1(Index).CellBackColor
				Next i
				
				If visib3 = 1 Then MS1.Visible = True
				
				
				Dim visib6 As Short
				If MS4.Visible Then visib6 = 1 Else visib6 = 0
				
				MS4.Visible = False
				
				MS4.Rows = 1
				' MS4 is copied the same way but only for columns 0 to 2.
				MS4.Rows = formq.MS4(Index).Rows
				
				For i = 1 To formq.MS4(Index).Rows - 1
					
					formq.MS4(Index).Row = i
					MS4.Row = i
					formq.MS4(Index).Col = 0
					MS4.Col = 0
					MS4.Text = formq.MS4(Index).Text
					MS4.CellBackColor = formq.MS4(Index).CellBackColor
					formq.MS4(Index).Col = 1
					MS4.Col = 1
					
					MS4.Text = formq.MS4(Index).Text
					MS4.CellBackColor = formq.MS4(Index).CellBackColor
					formq.MS4(Index).Col = 2
					MS4.Col = 2
					MS4.Text = formq.MS4(Index).Text
					MS4.CellBackColor = formq.MS4(Index).CellBackColor
				Next i
				
				If visib6 = 1 Then MS4.Visible = True
				
				Dim visib09 As Short
				If MS5.Visible Then visib09 = 1 Else visib09 = 0
				
				MS5.Visible = False
				
				MS5.Rows = 1
				' MS5 copies columns 0 to 3.
				MS5.Rows = formq.MS5(Index).Rows
				
				For i = 1 To formq.MS5(Index).Rows - 1
					
					formq.MS5(Index).Row = i
					MS5.Row = i
					formq.MS5(Index).Col = 0
					MS5.Col = 0
					MS5.Text = formq.MS5(Index).Text
					MS5.CellBackColor = formq.MS5(Index).CellBackColor
					formq.MS5(Index).Col = 1
					MS5.Col = 1
					
					MS5.Text = formq.MS5(Index).Text
					MS5.CellBackColor = formq.MS5(Index).CellBackColor
					formq.MS5(Index).Col = 2
					MS5.Col = 2
					MS5.Text = formq.MS5(Index).Text
					MS5.CellBackColor = formq.MS5(Index).CellBackColor
					formq.MS5(Index).Col = 3
					MS5.Col = 3
					MS5.Text = formq.MS5(Index).Text
					MS5.CellBackColor = formq.MS5(Index).CellBackColor
				Next i
				
				If visib09 = 1 Then MS5.Visible = True
				
				Dim visib012 As Short
				If MS6.Visible Then visib012 = 1 Else visib012 = 0
				
				MS6.Visible = False
				
				MS6.Rows = 1
				' MS6 copies columns 0 to 4.
				MS6.Rows = formq.MS6(Index).Rows
				
				For i = 1 To formq.MS6(Index).Rows - 1
					
					formq.MS6(Index).Row = i
					MS6.Row = i
					formq.MS6(Index).Col = 0
					MS6.Col = 0
					MS6.Text = formq.MS6(Index).Text
					MS6.CellBackColor = formq.MS6(Index).CellBackColor
					formq.MS6(Index).Col = 1
					MS6.Col = 1
					
					MS6.Text = formq.MS6(Index).Text
					MS6.CellBackColor = formq.MS6(Index).CellBackColor
					formq.MS6(Index).Col = 2
					MS6.Col = 2
					MS6.Text = formq.MS6(Index).Text
					MS6.CellBackColor = formq.MS6(Index).CellBackColor
					formq.MS6(Index).Col = 3
					MS6.Col = 3
					MS6.Text = formq.MS6(Index).Text
					MS6.CellBackColor = formq.MS6(Index).CellBackColor
					formq.MS6(Index).Col = 4
					MS6.Col = 4
					MS6.Text = formq.MS6(Index).Text
					MS6.CellBackColor = formq.MS6(Index).CellBackColor
				Next i
				
				If visib012 = 1 Then MS6.Visible = True
				
				' While iredd is 1, the click handlers below are called directly, and each
				' receives its saved value through siredd and siredd1.
				iredd = 1
				
				siredd = st14(1, Index)
				
				siredd1 = st14(3, Index)
				
				' The handlers are invoked with their own control as sender so that they run
				' exactly as on a real click.
				shp1_Click(shp1, New System.EventArgs())
				
				siredd = st14(2, Index)
				
				siredd1 = st14(4, Index)
				
				shp_Click(shp, New System.EventArgs())
				
				siredd = st14(5, Index)
				
				shh_Click(shh, New System.EventArgs())
				
				siredd = st14(6, Index)
				
				kst3_Click(kst3, New System.EventArgs())
				'если vsec_r=0 и ©не выбрано (errtg)     то выбираем ее
				If Val(CStr(st14(7, Index))) = 0 And errtg.Checked Then
					ergr_Click(ergr, New System.EventArgs())
				End If
				'если vsec_r=1 и ©выбрано                    то выключаем ее
				If Val(CStr(st14(7, Index))) = 1 And Not errtg.Checked Then
					errtg_Click(errtg, New System.EventArgs())
				End If
				'если vsec_p=0 и ©не выбрано (efrf1)     то выбираем ее
				If Val(CStr(st14(11, Index))) = 0 And efrf1.Checked Then
					efrf_Click(efrf, New System.EventArgs())
				End If
				'если vsec_p=1 и ©выбрано                    то выключаем ее
				If Val(CStr(st14(11, Index))) = 1 And Not efrf1.Checked Then
					efrf1_Click(efrf1, New System.EventArgs())
				End If
				
				'если в сечении с заданными размерами не менять количество стержней
				If iop10 = 0 Then kchs = Val(CStr(st14(8, Index)))
				If iop10 = 0 Then kchr = Val(CStr(st14(9, Index)))
				If iop10 = 0 Then kchp = Val(CStr(st14(10, Index)))
				
				
				' When iop7 is 1, the whole block is skipped: the reinforcement strings, the cover
				' values and the saved results are not restored.
				If iop7 = 1 Then
					'на подобранном сечении не меняем количество стержней
				Else
					qrkv = Val(CStr(st14(29, Index)))
					qrkn = Val(CStr(st14(30, Index)))
					qrkp = Val(CStr(st14(31, Index)))
					' If row 11 holds "1" and row 31 gives 0, qrkp falls back to the value in row
					' 6.
					If CStr(st14(11, Index)) = "1" And qrkp = 0 Then qrkp = Val(CStr(st14(6, Index)))
					
					qrdv = Val(CStr(st14(32, Index)))
					qrdn = Val(CStr(st14(33, Index)))
					qrshn1 = Val(CStr(st14(34, Index)))
					qrshv1 = Val(CStr(st14(35, Index)))
					
					sra1 = CStr(st14(12, Index))
					sra2 = CStr(st14(13, Index))
					sra3 = CStr(st14(14, Index))
					
					ssj1 = CStr(st14(15, Index))
					ssj2 = CStr(st14(16, Index))
					ssj3 = CStr(st14(17, Index))
					
					spo1 = CStr(st14(18, Index))
					spo2 = CStr(st14(19, Index))
					spo3 = CStr(st14(20, Index))
					
					' The exact Frame2 caption decides which of the three string sets fills Text3,
					' Text4 and Text6 and which count selects an Option3 button.
					If Frame2.Text = "Армирование (нижняя)" Then
						Text3.Text = sra1
						Text4.Text = sra2
						Text6.Text = sra3
						
						For i = 0 To 15
							' kop3 is 1 around each assignment, and only the button whose index
							' equals the count is checked; a count outside 0 to 15 checks none.
							kop3 = 1
							If kchr = i Then
								Option3.Item(i).Checked = True
							End If
							kop3 = 0
						Next i
						
					End If
					
					If Frame2.Text = "Армирование (верхняя)" Then
						Text3.Text = ssj1
						Text4.Text = ssj2
						Text6.Text = ssj3
						
						For i = 0 To 15
							kop3 = 1
							If kchs = i Then
								Option3.Item(i).Checked = True
							End If
							kop3 = 0
						Next i
						
					End If
					
					If Frame2.Text = "Армирование (поперечка)" Then
						Text3.Text = spo1
						Text4.Text = spo2
						Text6.Text = spo3
						
						For i = 0 To 15
							kop3 = 1
							If kchp = i Then
								Option3.Item(i).Checked = True
							End If
							kop3 = 0
						Next i
						
					End If
					
					' The four Text1 values are set before zas runs, so it sees the restored
					' values.
					Text1.Item(25).Text = st14(36, Index)
					Text1.Item(20).Text = st14(37, Index)
					Text1.Item(35).Text = st14(38, Index)
					Text1.Item(30).Text = st14(39, Index)
					
					zas()
					
					
					Text5.Text = st14(40, Index)
					' Row 41 stores an OLE colour integer as text, which is converted back to a
					' Color.
					Text5.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(Val(CStr(st14(41, Index)))))
					
					' The saved results are discarded when Text1 item 2 is zero or the matching
					' Check2 box is checked, using box 2 for Index 6 and box 3 for Index 12.
					If (Index = 6 And (Val(Text1.Item(2).Text) = 0 Or Check2.Item(2).Checked)) Or (Index = 12 And (Val(Text1.Item(2).Text) = 0 Or Check2.Item(3).Checked)) Then
						'если линейный размер = 0 или имеется ©то очищаем таблицу сохраненных расчетов и не заполняем новые данные
						Graf1.Clear(System.Drawing.Color.White)
						
						Text8.Item(0).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text8.Item(1).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text8.Item(2).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text8.Item(4).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						
						Text23.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text24.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text25.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						
						Text29.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						
						Text8.Item(0).Text = "---"
						Text8.Item(1).Text = "---"
						Text8.Item(2).Text = "---"
						Text8.Item(3).Text = "---"
						Text8.Item(4).Text = "---"
						
						Text23.Text = "---"
						Text24.Text = "---"
						Text25.Text = "---"
						
						Text29.Text = "---"
						
					Else
						
						' Each result is stored as "text^colour"; for example, with "12.5^255",
						' ksim is 5, the text is the left 4 characters "12.5" and the colour is
						' FromOle(255) from the right 3 characters. Every entry must contain a
						' caret.
						Dim ksim As Short = InStr(1, st14(21, Index), "^")
						Text8.Item(1).Text = VB.Left(st14(21, Index), ksim - 1)
						Text8.Item(1).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(21, Index), Len(st14(21, Index)) - ksim)))
							
						ksim = InStr(1, st14(22, Index), "^")
						' Row 22 fills Text8 item 0 while row 21 filled item 1, so the rows and
						' items are not in the same order.
						Text8.Item(0).Text = VB.Left(st14(22, Index), ksim - 1)
						Text8.Item(0).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(22, Index), Len(st14(22, Index)) - ksim)))
							
						ksim = InStr(1, st14(23, Index), "^")
						Text8.Item(3).Text = VB.Left(st14(23, Index), ksim - 1)
						Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(23, Index), Len(st14(23, Index)) - ksim)))
							
						ksim = InStr(1, st14(24, Index), "^")
						Text8.Item(2).Text = VB.Left(st14(24, Index), ksim - 1)
						Text8.Item(2).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(24, Index), Len(st14(24, Index)) - ksim)))
							
						ksim = InStr(1, st14(25, Index), "^")
						Text8.Item(4).Text = VB.Left(st14(25, Index), ksim - 1)
						Text8.Item(4).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(25, Index), Len(st14(25, Index)) - ksim)))
						
						ksim = InStr(1, st14(26, Index), "^")
						Text25.Text = VB.Left(st14(26, Index), ksim - 1)
						Text25.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(26, Index), Len(st14(26, Index)) - ksim)))
						
						ksim = InStr(1, st14(27, Index), "^")
						Text24.Text = VB.Left(st14(27, Index), ksim - 1)
						Text24.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(27, Index), Len(st14(27, Index)) - ksim)))
						
						ksim = InStr(1, st14(28, Index), "^")
						Text23.Text = VB.Left(st14(28, Index), ksim - 1)
						Text23.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(28, Index), Len(st14(28, Index)) - ksim)))
							
						' ktipr carries the saved value from row 42 only into the ris call and is
						' reset to 0 afterwards.
						ktipr = Val(CStr(st14(42, Index)))
								
						ris()
						ktipr = 0
					End If
				End If
				' iredd is cleared after both the restore and the discard paths.
				iredd = 0
			End If
		End If
	End Sub
	
	Private Sub P1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		
		' The handler returns when ktr is 1 or when kfw equals that specific value.
		If ktr = 1 Or kfw = 17925 Then Exit Sub
		
		P1.Visible = False
		sys9 = sys8
		Image1.Visible = True
		' When krs is 1 or 2, the Option4 to Option6 buttons keep their current visibility.
		If krs = 1 Or krs = 2 Then Exit Sub
		Option4.Visible = False
		Option5.Visible = False
		Option6.Visible = False
		
	End Sub
	
	Private Sub f4setka()

		' The graphics object draws straight onto F4.P1.Image, so an image must already be
		' assigned, which p5_Click does before calling this routine.
		Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(F4.P1.Image)
		
		Dim koord1, mx1 As Single
		
		qlobb()
		Dim mx As Short
		mx = F4.P1.ClientRectangle.Width
		Dim my1 As Short
		my1 = F4.P1.ClientRectangle.Height
		' A zero qlob or grid step returns early, which also prevents the divisions by zero below.
		If qlob = 0 Then g.Dispose() : Exit Sub

		If Val(shf55) = 0 Then g.Dispose() : Exit Sub
		pen1.Width = 1
		pen1.Color = Color.Black
		pen1.DashStyle = Drawing2D.DashStyle.Dot
		F4.P1.Font = VB6.FontChangeSize(F4.P1.Font, 7)
		
		' For example, with qlob 6, shf55 "500" and a width of 660, there are 12 intervals and mx1
		' becomes (660-60)/12 = 50 pixels.
		mx1 = 1000 * qlob / Val(shf55)
		mx1 = (mx - 60) / mx1
		
		Dim chisl, shagisl As Short
		chisl = 0
		
		shagisl = Val(shf55)
		
		' Continuing that example, lines are drawn at x = 80, 130 and so on up to 580, with labels
		' 500 to 5500, leaving a margin of about 30 pixels on each side.
		For koord1 = 30 + mx1 To mx - 31 Step mx1
			
			g.DrawLine(pen1, koord1, 0, koord1, my1 + 200)
			
			g.DrawString(Format(shagisl, "0"), F4.P1.Font, Brushes.Black, koord1 + 5, 0)
			
			shagisl = shagisl + Val(shf55)
			
		Next koord1
		
		' pen1 is shared, so its dash style is set back to Solid; the width and colour set above
		' remain in effect.
		pen1.DashStyle = Drawing2D.DashStyle.Solid
		g.Dispose()
		
	End Sub
	
	Private Sub p5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles p5.Click
		p5.Visible = False

		Dim shirina, visot As Integer
		shirina = p5.Width
		visot = p5.Height
		' p5 is temporarily resized to F4's picture size so that rist renders at that size before
		' the copy.
		p5.Width = F4.P1.Width
		p5.Height = F4.P1.Height - 30
		rist()

		' Clone gives F4 its own copy of the image, so restoring and redrawing p5 afterwards does
		' not change what F4 shows.
		F4.P1.Image = CType(p5.Image.Clone, System.Drawing.Image)

		F4.Text = "Эпюра T (тм)"
		F4.Show()
		' An empty step becomes "0", so the caption shows 0 and f4setka returns without drawing a
		' grid.
		If shf55 = "" Then shf55 = "0"

		F4.ewe.Text = shf55 & " - Шаг сетки, мм"
		p5.Width = shirina
		p5.Height = visot
		' rist runs again after the original size is restored so that p5 is redrawn for its normal
		' size.
		rist()
		p5.Visible = True
		f4setka()

	End Sub
	
	Public Sub podh1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles podh1.Click
		' podh1 and podh2 act as an exclusive pair, since checking one unchecks the other.
		podh1.Checked = True
		sys9 = sys8
		podh2.Checked = False

	End Sub

	Public Sub podh2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles podh2.Click
		sys9 = sys8
		podh2.Checked = True
		podh1.Checked = False

	End Sub

	Public Sub pra_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pra.Click
		Dim ksim As Short
		Dim gg As String = InputBox("Введите значение процента армирования, %", "Процент армирования")
		If gg = "" Then Exit Sub
		' A comma is replaced with a dot before Val, because Val only accepts a dot; for example,
		' "2,5" becomes "2.5" and is formatted as "2.5".
		ksim = InStr(1, gg, ",", CompareMethod.Text)
		' sys8 is copied into sys9 only when some input was entered.
		sys9 = sys8
		If ksim > 0 Then gg = VB.Left(gg, ksim - 1) & "." & VB.Right(gg, Len(gg) - ksim)
		gg = Format(Val(gg), "0.0##")
		' Format can return a comma under a comma-decimal locale, so the replacement is repeated;
		' text that is not a number gives Val 0 and therefore "0.0".
		ksim = InStr(1, gg, ",", CompareMethod.Text)
		If ksim > 0 Then gg = VB.Left(gg, ksim - 1) & "." & VB.Right(gg, Len(gg) - ksim)
		If gg = "" Then Exit Sub
		pra.Text = gg & " - Процент армирования (0-не учитывать)"

	End Sub
	
	Public Sub qqq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles qqq.Click
		qqq.Checked = True
		sys9 = sys8
		www.Checked = False
		If Val(Text1.Item(20).Text) <> Val(Text1.Item(25).Text) And Not www.Checked And ergr.Checked And dfr.Checked And arz.Checked Then MsgBox("При зеркальном армировании и разных защитных слоях в режиме подбора продольной арматуры при расчете сечения с заданными размерами рекомендуется оставить включенной настройку 'Количество стержней неизменно'", MsgBoxStyle.Information, "Зеркальное армирование")

	End Sub

	Public Sub rgh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rgh.Click
		' rgh and rsh form an exclusive pair in the same way as podh1 and podh2.
		rgh.Checked = True
		sys9 = sys8
		rsh.Checked = False

	End Sub
End Class
End Namespace
