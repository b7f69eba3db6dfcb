' Event handlers and helpers for part of the balka form. The Option7 radio buttons do one of two
' jobs. The first six pick the number format stoze and redraw. The rest restore a stored case:
' text from the st12, st13 and st14 arrays, grid contents from the matching grids on formq, and
' result fields, replaying click handlers along the way. p5_Click copies the drawing in p5 into
' the F4 window, and f4setka then draws a labelled grid over that copy. The remaining menu
' handlers toggle paired checked items, and each copies sys8 into sys9.
Imports AxMSFlexGridArray
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic

Imports AxMSFlexGridLib
Imports Scripting
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports System.Management
Imports Microsoft.VisualBasic.Compatibility.VB6
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
#Region "Option7_CheckedChanged"
	Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option7.CheckedChanged
		' The handler does nothing unless IsInitializing is set.
		If Not IsInitializing Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = Option7.GetIndex(eventSender)
			If FreeFile = 2 Then Exit Sub
			' Indexes 0 to 5 choose a format string with more decimals each step. "0" gives none,
			' "0.0" gives exactly one, and each "#" allows one more optional decimal.
			If Index = 0 Then stoze = "0"
			If Index = 1 Then stoze = "0.0"
			If Index = 2 Then stoze = "0.0#"
			If Index = 3 Then stoze = "0.0##"
			If Index = 4 Then stoze = "0.0###"
			If Index = 5 Then stoze = "0.0####"
			' After a format change the drawings are redone: risq, rist and ch3jk always run, and
			' rism only when ikons is 0.
			If Index < 6 Then
				Call risq()
				Call rist()
				Call ch3jk()
				If ikons = 0 Then rism()
			End If
			' Indexes 6 to 12 select a stored case, so st12, st13 and st14 are read at column
			' Index.
			If Index > 5 And Index < 13 Then
				iris1uu = 1
				iris1uu1 = 1
				Text1(0).Text = st12(0, Index)
				Text1(1).Text = st12(1, Index)
				Text1(2).Text = st12(2, Index)

				Text10.Text = st13(0, Index)
				Text100.Text = st13(1, Index)
				Text14.Text = st13(2, Index)
				Text140.Text = st13(3, Index)
				Text16.Text = st13(4, Index)
				Text160.Text = st13(5, Index)
				Text1(3).Text = st13(6, Index)
				Text1(7).Text = st13(7, Index)
				Text1(11).Text = st13(8, Index)
				' The code checks whether the stored flag in st13(9) disagrees with which Tb4 item
				' is visible. A stored 3 with item 4 visible, or a stored 4 with item 3 visible,
				' counts as a mismatch. On a mismatch the Text14/Text140 pair is swapped with
				' Text16/Text160, and the matching toolbar routine runs with tbmen held at 1.
				If (Val(st13(9, Index)) = 3 And Tb4.Items(4).Visible) Or (Val(st13(9, Index)) = 4 And Tb4.Items(3).Visible) Then
					Dim aa As String
					Dim bb As String
					aa = Text14.Text
					bb = Text140.Text
					Text14.Text = Text16.Text
					Text140.Text = Text160.Text
					Text16.Text = aa
					Text160.Text = bb
					tbmen = 1
					If Tb4.Items(3).Visible Then
						Call tb4_mn3()
					Else
						Call tb4_mn4()
					End If
					tbmen = 0
				End If
				iris1uu = 0
				iris1uu1 = 0
				Dim ps As Short
				Dim i As Short
				Dim ggg As Short
				' ggg records whether the grid was visible, so it can be hidden while it is
				' refilled and shown again only if it had been visible.
				If MS1.Visible = False Then ggg = 0 Else ggg = 1
				MS1.Visible = False
				' Setting Rows to 1 first drops the old data rows before the row count is copied
				' from the source grid. Row 0 is never copied, so the loops start at 1.
				MS1.Rows = 1
				MS1.Rows = formq.MS1(Index).Rows
				' MS2 is given the same row count as MS1 but no cell contents.
				MS2.Rows = MS1.Rows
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
				If ggg = 1 Then MS1.Visible = True
				' MS4 copies three columns. MS1 and MS5 copy four, and MS6 copies five.
				If MS4.Visible = False Then ggg = 0 Else ggg = 1
				MS4.Visible = False
				MS4.Rows = 1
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
				If ggg = 1 Then MS4.Visible = True

				If MS5.Visible = False Then ggg = 0 Else ggg = 1
				MS5.Visible = False
				MS5.Rows = 1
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
				If ggg = 1 Then MS5.Visible = True

				If MS6.Visible = False Then ggg = 0 Else ggg = 1
				MS6.Visible = False
				MS6.Rows = 1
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
				If ggg = 1 Then MS6.Visible = True
				' While iredd is 1, the stored values are passed to each replayed click handler
				' through siredd and siredd1. These are set just before each call, so the order of
				' these lines matters.
				iredd = 1
				siredd = st14(1, Index)
				siredd1 = st14(3, Index)
				shp1_Click(shp1, New System.EventArgs())
				siredd = st14(2, Index)
				siredd1 = st14(4, Index)
				shp_Click(shp, New System.EventArgs())
				siredd = st14(5, Index)
				shh_Click(shh, New System.EventArgs())
				siredd = st14(6, Index)
				kst3_Click(kst3, New System.EventArgs())
				' The error and efrf toggles are clicked only when the stored flag differs from
				' the current checked state. This way each replay flips the state to match rather
				' than toggling blindly.
				If Val(st14(7, Index)) = 0 And errtg.Checked Then ergr_Click(ergr, New System.EventArgs())
				If Val(st14(7, Index)) = 1 And errtg.Checked = False Then errtg_Click(errtg, New System.EventArgs())
				If Val(st14(11, Index)) = 0 And efrf1.Checked Then efrf_Click(efrf, New System.EventArgs())
				If Val(st14(11, Index)) = 1 And efrf1.Checked = False Then efrf1_Click(efrf1, New System.EventArgs())
				' The stored counts kchs, kchr and kchp are restored only while iop10 is 0.
				If iop10 = 0 Then kchs = Val(st14(8, Index))
				If iop10 = 0 Then kchr = Val(st14(9, Index))
				If iop10 = 0 Then kchp = Val(st14(10, Index))
				' The reinforcement values, cover thicknesses and results are restored only when
				' iop7 is not 1.
				If iop7 <> 1 Then

					qrkv = Val(st14(29, Index))
					qrkn = Val(st14(30, Index))
					qrkp = Val(st14(31, Index))
					' If the st14(11) flag is "1" and no qrkp is stored, qrkp falls back to the
					' value in st14(6).
					If st14(11, Index) = "1" And qrkp = 0 Then qrkp = Val(st14(6, Index))
					qrdv = Val(st14(32, Index))
					qrdn = Val(st14(33, Index))
					qrshn1 = Val(st14(34, Index))
					qrshv1 = Val(st14(35, Index))
					sra1 = st14(12, Index)
					sra2 = st14(13, Index)
					sra3 = st14(14, Index)
					ssj1 = st14(15, Index)
					ssj2 = st14(16, Index)
					ssj3 = st14(17, Index)
					spo1 = st14(18, Index)
					spo2 = st14(19, Index)
					spo3 = st14(20, Index)
					' The Frame2 caption names which reinforcement set is on screen: bottom, top
					' or transverse. That set goes into Text3, Text4 and Text6, and the Option3
					' button whose index equals its stored count is checked. kop3 is held at 1
					' around each assignment.
					If Frame2.Text = "Армирование (нижняя)" Then
						Text3.Text = sra1
						Text4.Text = sra2
						Text6.Text = sra3

						For ps = 0 To 15
							kop3 = 1
							If kchr = ps Then Option3(ps).Checked = True
							kop3 = 0
						Next ps
					End If
					If Frame2.Text = "Армирование (верхняя)" Then
						Text3.Text = ssj1
						Text4.Text = ssj2
						Text6.Text = ssj3
						For ps = 0 To 15
							kop3 = 1
							If kchs = ps Then Option3(ps).Checked = True
							kop3 = 0
						Next ps
					End If
					If Frame2.Text = "Армирование (поперечка)" Then
						Text3.Text = spo1
						Text4.Text = spo2
						Text6.Text = spo3
						For ps = 0 To 15
							kop3 = 1
							If kchp = ps Then Option3(ps).Checked = True
							kop3 = 0
						Next ps
					End If
					Text1(25).Text = st14(36, Index)
					Text1(20).Text = st14(37, Index)
					Text1(35).Text = st14(38, Index)
					Text1(30).Text = st14(39, Index)
					Call zas()
					Text5.Text = st14(40, Index)
					Text5.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(Val(st14(41, Index))))
					' Results are blanked when case 6 has Text1(2) at zero or Check2(2) checked.
					' The same happens when case 12 has Text1(2) at zero or Check2(3) checked. In
					' either case Graf1 is cleared and each result box shows "---" on a fixed OLE
					' colour.
					If ((Index = 6 And (Val(Text1(2).Text) = 0 Or Check2(2).Checked)) Or (Index = 12 And (Val(Text1(2).Text) = 0 Or Check2(3).Checked))) Then
						Graf1.Clear(Color.White)
						Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text8(2).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text8(3).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text8(4).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text23.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text24.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text25.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
						Text29.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)

						Text8(0).Text = "---"
						Text8(1).Text = "---"
						Text8(2).Text = "---"
						Text8(3).Text = "---"
						Text8(4).Text = "---"
						Text23.Text = "---"
						Text24.Text = "---"
						Text25.Text = "---"
						Text29.Text = "---"

					Else

						Dim iii As Short
						' Each stored result in st14(21) to st14(28) has the form "text^colour".
						' The part before the first "^" becomes the box text, and the part after
						' it is read as an OLE colour. For example, "1.25^65280" has "^" at
						' position 5, so Left(…, 4) gives "1.25" and Right(…, 10 − 5) gives
						' "65280".
						iii = InStr(1, st14(21, Index), "^")
						Text8(1).Text = VB.Left(st14(21, Index), iii - 1)
						Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(21, Index), Len(st14(21, Index)) - iii)))
						iii = InStr(1, st14(22, Index), "^")
						Text8(0).Text = VB.Left(st14(22, Index), iii - 1)
						Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(22, Index), Len(st14(22, Index)) - iii)))
						iii = InStr(1, st14(23, Index), "^")
						Text8(3).Text = VB.Left(st14(23, Index), iii - 1)
						Text8(3).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(23, Index), Len(st14(23, Index)) - iii)))
						iii = InStr(1, st14(24, Index), "^")
						Text8(2).Text = VB.Left(st14(24, Index), iii - 1)
						Text8(2).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(24, Index), Len(st14(24, Index)) - iii)))
						iii = InStr(1, st14(25, Index), "^")
						Text8(4).Text = VB.Left(st14(25, Index), iii - 1)
						Text8(4).BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(25, Index), Len(st14(25, Index)) - iii)))
						iii = InStr(1, st14(26, Index), "^")
						Text25.Text = VB.Left(st14(26, Index), iii - 1)
						Text25.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(26, Index), Len(st14(26, Index)) - iii)))
						iii = InStr(1, st14(27, Index), "^")
						Text24.Text = VB.Left(st14(27, Index), iii - 1)
						Text24.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(27, Index), Len(st14(27, Index)) - iii)))
						iii = InStr(1, st14(28, Index), "^")
						Text23.Text = VB.Left(st14(28, Index), iii - 1)
						Text23.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(VB.Right(st14(28, Index), Len(st14(28, Index)) - iii)))
						' ktipr holds the stored value from st14(42) only for the ris call and is
						' cleared straight after.
						ktipr = Val(st14(42, Index))
						Call ris()
						ktipr = 0
					End If
				End If
				iredd = 0
			End If
		End If

	End Sub
#End Region
#Region "P1_Click"
	''' <summary>
	''' No Handles clause is attached, so this runs only where it is wired or called elsewhere. It
	''' does nothing when ktr is 1 or kfw equals 17925.
	''' </summary>
	Private Sub P1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If ktr = 1 Or kfw = 17925 Then Exit Sub
		P1.Visible = False
		sys9 = sys8
		Image1.Visible = True
		' Option4, Option5 and Option6 are hidden unless krs is 1 or 2.
		If krs = 1 Or krs = 2 Then
		Else
			Option4.Visible = False
			Option5.Visible = False
			Option6.Visible = False
		End If
	End Sub
#End Region
#Region "f4setka"
	Private Sub f4setka()
		Dim grr As Graphics = Graphics.FromImage(F4.P1.Image)
		Dim ik As Short
		Dim jk As Single
		Dim ii As Short
		Dim lik As Short
		Dim x As Single
		' qlobb is called first to update qlob, which is needed for the spacing below.
		qlobb()
		lik = F4.P1.ClientRectangle.Width
		Dim liki As Short
		liki = F4.P1.ClientRectangle.Height
		' Both early exits prevent a division by zero and still release the Graphics object.
		If qlob = 0 Then grr.Dispose() : Exit Sub
		If Val(shf55) = 0 Then grr.Dispose() : Exit Sub
		pen1.Width = 1
		pen1.Color = Color.Black
		pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
		F4.P1.Font = VB6.FontChangeSize(F4.P1.Font, 7)
		' x is first the number of grid intervals, 1000·qlob divided by the step shf55, and then
		' the pixel spacing over the width less a 30-pixel margin on each side. For example, with
		' qlob 6, shf55 500 and width 660: 6000/500 gives 12 intervals and 600/12 gives 50 px.
		' Lines then fall at 80, 130, up to 580, labelled 500 to 5500.
		x = 1000 * qlob / Val(shf55)
		x = (lik - 60) / x
		ii = 0
		ik = Val(shf55)
		For jk = 30 + x To lik - 31 Step x
			' Lines run to liki + 200, past the bottom edge, so they always cover the full height.
			grr.DrawLine(pen1, jk, 0, jk, liki + 200)
			grr.DrawString(Format(ik, "0"), F4.P1.Font, Brushes.Black, jk + 5, 0)
			ik = ik + Val(shf55)
		Next jk
		' pen1 is shared, so its dash style is put back to Solid after drawing.
		pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
		grr.Dispose()

	End Sub
#End Region
#Region "p5_Click"
	Private Sub p5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles p5.Click
		p5.Visible = False
		Dim jj As Integer, kk As Integer
		' p5 is resized to F4.P1's width and to its height less 30, then redrawn by rist, so the
		' copy fits the F4 window. Afterwards the original size is restored and p5 is redrawn
		' again.
		jj = p5.Width
		kk = p5.Height
		p5.Width = F4.P1.Width
		p5.Height = F4.P1.Height - 30
		rist()
		' The image is cloned so that F4 keeps its own copy when p5 is redrawn below.
		F4.P1.Image = p5.Image.Clone()
		F4.Text = "Эпюра T (тм)"
		F4.Show()
		' An empty step is stored as "0", which f4setka treats as "no grid".
		If shf55 = "" Then
			shf55 = "0"
		End If
		F4.ewe.Text = shf55 & " - Шаг сетки, мм"
		p5.Width = jj
		p5.Height = kk

		rist()
		p5.Visible = True
		' The grid is drawn last, on top of F4's already copied image.
		f4setka()
	End Sub
#End Region
#Region "podh1_Click"
	Public Sub podh1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles podh1.Click
		' podh1 and podh2 act as a pair: checking one unchecks the other.
		podh1.Checked = True
		sys9 = sys8
		podh2.Checked = False
	End Sub
#End Region
#Region "podh2_Click"
	Public Sub podh2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles podh2.Click
		sys9 = sys8
		podh2.Checked = True
		podh1.Checked = False
	End Sub
#End Region
#Region "pra_Click"
	Public Sub pra_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pra.Click
		Dim kk As Short
		Dim x As String
		' An empty reply, which is also what Cancel returns, leaves the setting unchanged.
		x = InputBox("Введите значение процента армирования, %", "Процент армирования")
		If x = "" Then Exit Sub
		kk = InStr(1, x, ",", CompareMethod.Text)
		sys9 = sys8
		' Val reads only "." as the decimal point, so the first comma is replaced before parsing.
		' Format can produce a comma again under a locale that uses one, so the replacement is
		' repeated. For example, "1,5" becomes "1.5", then 1.5, then "1.5".
		If kk > 0 Then x = VB.Left(x, kk - 1) & "." & VB.Right(x, Len(x) - kk)
		x = Format(Val(x), "0.0##")
		kk = InStr(1, x, ",", CompareMethod.Text)
		If kk > 0 Then x = VB.Left(x, kk - 1) & "." & VB.Right(x, Len(x) - kk)

		If x = "" Then Exit Sub
		' The value is kept in the menu caption itself. A value of 0 means the percentage is not
		' taken into account.
		pra.Text = x & " - Процент армирования (0-не учитывать)"

	End Sub
#End Region
#Region "qqq_Click"
	Public Sub qqq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles qqq.Click
		' qqq and www act as a pair: checking one unchecks the other.
		qqq.Checked = True
		sys9 = sys8
		www.Checked = False
		' A recommendation is shown when the two cover values in Text1(20) and Text1(25) differ
		' while ergr, dfr and arz are all checked.
		If Val(Text1(20).Text) <> Val(Text1(25).Text) And www.Checked = False And ergr.Checked And dfr.Checked And arz.Checked Then
			MsgBox("При зеркальном армировании и разных защитных слоях в режиме подбора продольной арматуры при расчете сечения с заданными размерами рекомендуется оставить включенной настройку 'Количество стержней неизменно'", vbInformation, "Зеркальное армирование")
		End If
	End Sub
#End Region
#Region "rgh_Click"
	Public Sub rgh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rgh.Click
		' rgh and rsh act as a pair: checking one unchecks the other.
		rgh.Checked = True
		sys9 = sys8
		rsh.Checked = False
	End Sub
#End Region
End Class
End Namespace
