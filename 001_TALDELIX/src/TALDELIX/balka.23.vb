' Handles text edits in the input boxes of the balka form and keeps per-column copies of the
' form's inputs and grids. The large Text1 handler normalises decimal commas, clamps or rejects
' out-of-range entries, and stores values into st12, then re-runs the redraw chain ris1, risq,
' rist and ch3jk, plus rism when ikons is 0. The zapom helpers copy the current inputs into the
' column of the st13 and st14 arrays chosen by the checked Option7 button (6 to 12). The zapoms
' helpers copy grid contents into the matching grids of formq or formt. Flags such as kkvv,
' iris1uu, iredd, izpq and iop7 suppress work while values are being set by code rather than by
' the user.
Namespace TALDELIX
	Partial Class balka
		Inherits System.Windows.Forms.Form

		Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
			' The whole handler runs only while IsInitializing is True; when kkvv is 2 it returns
			' at once, which stops the nested event raised by the text rewrite further down from
			' reprocessing.
			Dim Index As Short = Text1.GetIndex(eventSender)

			If IsInitializing Then
				If kkvv = 2 Then Exit Sub

				' Indexes 3, 7 and 11 only save the current inputs with zapomq and redraw, then
				' exit, so none of the checks below apply to them.
				If (Index = 3 Or Index = 7 Or Index = 11) Then
					If iris1uu = 1 Then Exit Sub
					Call zapomq()
					Call ris1()
					Call risq()
					Call rist()
					Call ch3jk()
					If ikons = 0 Then Call rism()
					Exit Sub
				End If
				If (Index = 29 Or Index = 28 Or Index = 10) Then
					' Indexes 29, 28 and 10 are coefficients capped at 1: any value above 1 shows
					' a warning and is reset to "1".
					If Val(Text1(Index).Text) > 1 Then
						MsgBox("Коэффициент длительной части не должен быть больше 1.0 !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Нагрузки")
						Text1(Index).Text = "1"
					End If
				End If
				ss = Text1(Index).Text
				Dim iz As Short = InStr(1, ss, ",", CompareMethod.Text)
				If iz > 0 Then
					' Replaces the first comma with a point, for example "2,5" gives "2" & "." &
					' "5" = "2.5"; Format then rounds to three decimals but uses the current
					' culture's separator, so the comma check is repeated on its output.
					ss = Microsoft.VisualBasic.Left(ss, iz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - iz)
					ss = Format(Val(ss), "0.0##")
					iz = InStr(1, ss, ",", CompareMethod.Text)
					If iz > 0 Then ss = Microsoft.VisualBasic.Left(ss, iz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - iz)
					' Setting kkvv to 2 makes the TextChanged raised by the next assignment exit
					' at the top, and the exit after it ends this outer call as well.
					If kkvv = 1 Then kkvv = 2
					Text1(Index).Text = ss
					If kkvv = 2 Then Exit Sub
				End If
				' A nonzero value in box 8 is refused unless _Toolbar4_Button1 is checked;
				' clearing the box raises TextChanged again with an empty value, which then resets
				' ivn to 0 below.
				If Index = 8 And Val(Text1(8).Text) <> 0 And Not _Toolbar4_Button1.Checked Then
					MsgBox("В программе реализован расчет методом предельных усилий внецентренно сжатых и внецентренно растянутых элементов только с прямоугольной формой сечения. Для проверки непрямоугольных сечений воспользуйтесь расчетом по НДМ.", vbExclamation + vbOKOnly, "Исходные данные")
					Text1(8).Text = ""
					Exit Sub
				End If

				' Boxes 0 to 2 are stored in st12 only when Combo1(1) is hidden and the program
				' has no command-line arguments; the column is that of the checked Option7 button.
				If Index < 3 And Not Combo1(1).Visible And Command() = "" Then
					For k1 As Short = 6 To 12
						If Option7(k1).Checked And Index = 2 Then
							st12(Index, k1) = Text1(Index).Text
							Exit For
						ElseIf Option7(k1).Checked And Index <> 2 And Check2(1).CheckState = System.Windows.Forms.CheckState.Checked Then
							st12(Index, k1) = Text1(Index).Text
							Exit For
						ElseIf Option7(k1).Checked And Index <> 2 And Check2(1).CheckState = System.Windows.Forms.CheckState.Unchecked Then
							For i As Short = 6 To 12
								st12(Index, i) = Text1(Index).Text
							Next i
						End If
					Next
					' The empty branch skips recalculation when iris1uu is 1; otherwise qlobb must
					' leave qlob nonzero before pro and the redraw chain run.
					If iris1uu = 1 Then
					Else
						Call qlobb()
						If qlob <> 0 Then
							Call pro()
							Call ris1()
							Call risq()
							Call rist()
							Call ch3jk()
							If ikons = 0 Then Call rism()
						End If
					End If

				End If

				If (Index = 0 Or Index = 1) And FreeFile() <> 2 Then
					' Width box 1 must exceed five times box 0: with 0.2 in box 0 and 0.8 in box
					' 1, 0.8 <= 1.0 holds, so the warning shows and Command4 switches from "Плита"
					' back to "Балка".
					If Val(_Text1_1.Text) <= 5 * Val(_Text1_0.Text) And Command4.Text = "Плита" And Microsoft.VisualBasic.Left(Command(), 3) <> "ton" And irejrpl = 0 Then
						MsgBox("Условие b>5*h не выполнятся. Режим расчета плиты отключен.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Расчет элементов без поперечной арматуры")
						Command4.Text = "Балка"
					End If
					' Boxes 0 and 1 are capped at 0.3 while kl is visible, and Timer3 is started
					' whenever a cap is applied.
					If kcom >= 7 Or Command() = "" Then
						If Val(Text1(0).Text) > 0.3 And kl.Visible Then
							Text1(0).Text = "0.3"
							Timer3.Enabled = True
						End If
						If Val(Text1(1).Text) > 0.3 And kl.Visible Then
							Text1(1).Text = "0.3"
							Timer3.Enabled = True
						End If
					End If
				End If
				If Index = 12 Then
					If Val(Text1(12).Text) > 30 Then MsgBox("По конструктивным требованиям п.10.3.13 СП63.13330.2018 шаг хомутов не должен превышать 30см", vbInformation + vbOKOnly, "Шаг хомутов")
					' sys9 takes sys8 on every change to box 12, whether or not the over-30
					' warning was shown.
					sys9 = sys8
				End If
				If Index = 27 Then
					If Op6(0).Checked Then
						Text5.Visible = False
						If kpod = 0 Then Image3.Visible = True
					End If
					' Box 0 is multiplied by 100 and box 20 subtracted to get the limit base; with
					' 0.5 and 4 the limit is 3*46 = 138, so 140 in box 27 gives 139.9 > 138 and
					' the message appears. The 0.1 lets a value just at the limit pass.
					If Not b_cmd1 And Val(Text1(27).Text) - 0.1 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) And Op6(0).Checked And Command() = "" Then MsgBox("Расстояние С не должно превышать значение 3*h0 !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Привязка силы Q1")
				End If

				' ivn records whether box 8 holds a nonzero value; the branches after Else run
				' only for indexes other than 8.
				If Index = 8 And Val(Text1(8).Text) <> 0 Then
					ivn = 1
				ElseIf Index = 8 And Val(Text1(8).Text) = 0 Then
					ivn = 0
				Else
					If Index = 21 Then
						' Box 14 becomes the checked option's text times box 21, for example 1.2 *
						' 2.5 = "3.000"; if several are checked, the last one tested (a12) wins.
						If a6.Checked Then Text1(14).Text = Format(Val(a6.Text) * Val(Text1(21).Text), "0.000")
						If a8.Checked Then Text1(14).Text = Format(Val(a8.Text) * Val(Text1(21).Text), "0.000")
						If a10.Checked Then Text1(14).Text = Format(Val(a10.Text) * Val(Text1(21).Text), "0.000")
						If a12.Checked Then Text1(14).Text = Format(Val(a12.Text) * Val(Text1(21).Text), "0.000")
					End If
					If Index = 20 Or Index = 1 Or Index = 25 Then
						' An iredd of 10 blocks this recalculation, so code can set boxes 20, 1
						' and 25 without triggering it.
						If iredd = 10 Then Exit Sub
						Dim q, qq As Single
						If Not _Toolbar4_Button1.Checked Then
							' dvut must run before jb and jb_ are read; with _Toolbar4_Button1
							' checked, box 1 times 100 is used for both instead.
							dvut()
							q = jb
							qq = jb_
						Else
							q = Val(Text1(1).Text) * 100
							qq = Val(Text1(1).Text) * 100
						End If
						' iredd and siredd are set before each direct call to a click handler and
						' iredd is reset to 0 afterwards; the handlers are invoked only when their
						' related count box (krst or ksst) is nonzero.
						If qqq.Checked Then
							iredd = 2
							siredd = shp.Text
							If Val(krst.Text) <> 0 Then Call shp_Click(shp, New System.EventArgs())
							siredd = shp1.Text
							If Val(ksst.Text) <> 0 Then Call shp1_Click(shp1, New System.EventArgs())
							iredd = 0
						Else
							If Val(krst.Text) = 0 Then
							Else
								iredd = 1
								siredd = krst.Text
								Call krst_Click(krst, New System.EventArgs())
								iredd = 0
							End If

							If Val(ksst.Text) = 0 Then
							Else
								iredd = 2
								siredd = ksst.Text
								Call ksst_Click(ksst, New System.EventArgs())
								iredd = 0
							End If
						End If
						' stat runs after the click handlers, so it sees their updated values.
						Call stat()
					End If
					If Index = 20 Or Index = 25 Then
						' Different values in boxes 20 and 25 while ergr, dfr and arz are checked
						' and kpod is 0 force www on and qqq off, and a message explains the
						' switch.
						If Val(Text1(20).Text) <> Val(Text1(25).Text) And Not www.Checked And ergr.Checked And dfr.Checked And arz.Checked And kpod = 0 Then
							www.Checked = True
							qqq.Checked = False
							MsgBox("При зеркальном армировании и разных защитных слоях включена настройка 'Количество стержней неизменно при корректировке размеров сечения и значений защитных слоев'", vbInformation + vbOKOnly, "Зеркальное армирование")
						End If
					End If
				End If
			End If
		End Sub

		''' <summary>
		''' Saves nine input values and a "3" or "4" marker (from the visibility of Tb4 item 3) into
		''' st13 rows 0 to 9 for the checked Option7 column; izpq = 1 suppresses the save.
		''' </summary>
		Private Sub zapomq()
			If izpq = 1 Then Exit Sub
			For i As Short = 6 To 12
				If Option7(i).Checked Then
					st13(0, i) = Text10.Text
					st13(1, i) = Text100.Text
					st13(2, i) = Text14.Text
					st13(3, i) = Text140.Text
					st13(4, i) = Text16.Text
					st13(5, i) = Text160.Text
					st13(6, i) = Text1(3).Text
					st13(7, i) = Text1(7).Text
					st13(8, i) = Text1(11).Text
					If Tb4.Items(3).Visible Then
						st13(9, i) = "3"
					Else
						st13(9, i) = "4"
					End If
					Exit For
				End If
			Next
		End Sub

		Private Sub zapoma()
			If iop7 = 1 Then Exit Sub
			For i As Short = 6 To 12
				' When Check2(4) is unchecked the condition holds for every column, so all columns
				' 6 to 12 receive the same values; there is no Exit For here.
				If Option7(i).Checked Or Check2(4).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					st14(1, i) = shp1.Text
					st14(2, i) = shp.Text
					st14(3, i) = ksst.Text
					st14(4, i) = krst.Text
					st14(5, i) = shh.Text
					st14(6, i) = kst3.Text
					If errtg.Checked Then
						st14(7, i) = "1"
						st14(8, i) = Str(kchs)
						st14(9, i) = Str(kchr)
					Else
						' With errtg unchecked only the "0" flag is written, and rows 8 and 9 keep
						' their previous values; rows 10 and 11 follow the same pattern with
						' efrf1.
						st14(7, i) = "0"
					End If
					If efrf1.Checked Then
						st14(11, i) = "1"
						st14(10, i) = Str(kchp)
					Else
						st14(11, i) = "0"
					End If
				End If
			Next
		End Sub

		''' <summary>
		''' Stores boxes 25, 20, 35 and 30 in st14 rows 36 to 39 under the same column rule and iop7
		''' guard as zapoma.
		''' </summary>
		Private Sub zapoma1()
			If iop7 = 1 Then Exit Sub
			For i As Short = 6 To 12
				If Option7(i).Checked Or Check2(4).CheckState = System.Windows.Forms.CheckState.Unchecked Then
					st14(36, i) = Text1(25).Text
					st14(37, i) = Text1(20).Text

					st14(38, i) = Text1(35).Text
					st14(39, i) = Text1(30).Text

				End If
			Next
		End Sub

		Private Sub zapoms1()
			Dim i_, j_, k_ As Short
			For i As Short = 6 To 12
				If Option7(i).Checked Then

					' The grid is hidden while its current cell is moved for copying, and its Row
					' and Col are restored afterwards, so the user's selection is unchanged.
					MS1.Visible = False
					k_ = MS1.Row
					j_ = MS1.Col
					' Setting Rows to 1 before the real count clears the target's old rows; row 0
					' is never copied because the loop starts at 1.
					formq.MS1(i).Rows = 1
					formq.MS1(i).Rows = MS1.Rows
					For i_ = 1 To MS1.Rows - 1
						formq.MS1(i).Row = i_
						MS1.Row = i_
						formq.MS1(i).Col = 0
						MS1.Col = 0
						formq.MS1(i).Text = MS1.Text
						formq.MS1(i).CellBackColor = MS1.CellBackColor

						formq.MS1(i).Col = 1
						MS1.Col = 1
						formq.MS1(i).Text = MS1.Text
						formq.MS1(i).CellBackColor = MS1.CellBackColor

						formq.MS1(i).Col = 2
						MS1.Col = 2
						formq.MS1(i).Text = MS1.Text
						formq.MS1(i).CellBackColor = MS1.CellBackColor
						formq.MS1(i).Col = 3
						MS1.Col = 3
						formq.MS1(i).Text = MS1.Text
						formq.MS1(i).CellBackColor = MS1.CellBackColor
					Next
					MS1.Row = k_
					MS1.Col = j_
					MS1.Visible = True
					Exit For
				End If
			Next
		End Sub

		''' <summary>
		''' Same copy as zapoms1 but for five columns (0 to 4) of MS6.
		''' </summary>
		Private Sub zapoms6()
			Dim i_, j_, k_ As Short
			For i As Short = 6 To 12
				If Option7(i).Checked Then

					MS6.Visible = False
					k_ = MS6.Row
					j_ = MS6.Col
					formq.MS6(i).Rows = 1
					formq.MS6(i).Rows = MS6.Rows
					For i_ = 1 To MS6.Rows - 1
						formq.MS6(i).Row = i_
						MS6.Row = i_
						formq.MS6(i).Col = 0
						MS6.Col = 0
						formq.MS6(i).Text = MS6.Text
						formq.MS6(i).CellBackColor = MS6.CellBackColor

						formq.MS6(i).Col = 1
						MS6.Col = 1
						formq.MS6(i).Text = MS6.Text
						formq.MS6(i).CellBackColor = MS6.CellBackColor

						formq.MS6(i).Col = 2
						MS6.Col = 2
						formq.MS6(i).Text = MS6.Text
						formq.MS6(i).CellBackColor = MS6.CellBackColor
						formq.MS6(i).Col = 3
						MS6.Col = 3
						formq.MS6(i).Text = MS6.Text
						formq.MS6(i).CellBackColor = MS6.CellBackColor
						formq.MS6(i).Col = 4
						MS6.Col = 4
						formq.MS6(i).Text = MS6.Text
						formq.MS6(i).CellBackColor = MS6.CellBackColor

					Next
					MS6.Row = k_
					MS6.Col = j_
					MS6.Visible = True
					Exit For
				End If
			Next
		End Sub

		Private Sub ivvv()
			ivzt = 0

			' When Rb*bf*hf*(h0-0.5*hf) (qma0_) reaches the moment qm, the section is treated as
			' rectangular with width jb_, and Am = qm/qrb/qb/qh0^2, for example 100000/100/20/25^2
			' = 0.08; otherwise the precomputed qma10_ is used and ivzt is 2.
			If ergr.Checked And Not _Toolbar4_Button1.Checked And ergr.Checked Then
				' Each report line is appended to Form3.R1 only when kot is 1, ending with the
				' separator s13.
				If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Rb*bf*hf*(h0-0.5*hf) = " & Format(qma0_, "0.0####") & "кг*см" & s13
				If qma0_ >= qm Then
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Rb*bf*hf*(h0-0.5*hf) >= M - выполняем расчет как для прямоугольного сечения шириной bf = " & Format(jb_, "0.0####") & "см" & s13
					qb = jb_
					ivzt = 1
					qa0 = qm / qrb / qb / qh0 ^ 2
				Else
					qa0 = qma10_
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Rb*bf*hf*(h0-0.5*hf) < M" & s13
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем значение Ам:" & s13
					If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Ам = (М-Rb*(bf-b)*hf*(h0-0.5*hf))/Rb/b/h0/h0 = " & Format(qa0, "0.0####") & s13
					ivzt = 2
				End If
			End If
			' For ivzt 0 or 1 the report prints the plain rectangular formula with whatever qa0
			' already holds.
			If ergr.Checked And kot = 1 And ivzt <> 2 Then
				Form3.R1.Text = Form3.R1.Text & "Определяем значение Ам:" & s13
				Form3.R1.Text = Form3.R1.Text & "Ам = М/Rb/b/h0/h0 = " & Format(qa0, "0.0####") & s13
			End If
		End Sub

		''' <summary>
		''' Copies the four columns of MS5 into the checked column's formq.MS5 grid, like zapoms1.
		''' </summary>
		Private Sub zapoms5()
			Dim i_, j_, k_ As Short
			For i As Short = 6 To 12
				If Option7(i).Checked Then

					MS5.Visible = False
					k_ = MS5.Row
					j_ = MS5.Col
					formq.MS5(i).Rows = 1
					formq.MS5(i).Rows = MS5.Rows
					For i_ = 1 To MS5.Rows - 1
						formq.MS5(i).Row = i_
						MS5.Row = i_
						formq.MS5(i).Col = 0
						MS5.Col = 0
						formq.MS5(i).Text = MS5.Text
						formq.MS5(i).CellBackColor = MS5.CellBackColor

						formq.MS5(i).Col = 1
						MS5.Col = 1
						formq.MS5(i).Text = MS5.Text
						formq.MS5(i).CellBackColor = MS5.CellBackColor

						formq.MS5(i).Col = 2
						MS5.Col = 2
						formq.MS5(i).Text = MS5.Text
						formq.MS5(i).CellBackColor = MS5.CellBackColor
						formq.MS5(i).Col = 3
						MS5.Col = 3
						formq.MS5(i).Text = MS5.Text
						formq.MS5(i).CellBackColor = MS5.CellBackColor
					Next
					MS5.Row = k_
					MS5.Col = j_
					MS5.Visible = True
					Exit For
				End If
			Next
		End Sub

		''' <summary>
		''' Copies three columns (0 to 2) of MS4 into formq.MS4 for the checked column.
		''' </summary>
		Private Sub zapoms4()
			Dim i_, j_, k_ As Short
			For i As Short = 6 To 12
				If Option7(i).Checked Then

					MS4.Visible = False
					k_ = MS4.Row
					j_ = MS4.Col
					formq.MS4(i).Rows = 1
					formq.MS4(i).Rows = MS4.Rows
					For i_ = 1 To MS4.Rows - 1
						formq.MS4(i).Row = i_
						MS4.Row = i_
						formq.MS4(i).Col = 0
						MS4.Col = 0
						formq.MS4(i).Text = MS4.Text
						formq.MS4(i).CellBackColor = MS4.CellBackColor

						formq.MS4(i).Col = 1
						MS4.Col = 1
						formq.MS4(i).Text = MS4.Text
						formq.MS4(i).CellBackColor = MS4.CellBackColor

						formq.MS4(i).Col = 2
						MS4.Col = 2
						formq.MS4(i).Text = MS4.Text
						formq.MS4(i).CellBackColor = MS4.CellBackColor
					Next
					MS4.Row = k_
					MS4.Col = j_
					MS4.Visible = True
					Exit For
				End If
			Next
		End Sub

		''' <summary>
		''' Copies only the text of two columns; unlike the copies above, it neither hides the grid
		''' nor restores its current cell or colours.
		''' </summary>
		Private Sub zapoms2()
			For i As Short = 6 To 12
				If Option7(i).Checked Then
					formq.MS2(i).Rows = 1
					formq.MS2(i).Rows = MS2.Rows
					For i_ As Short = 1 To MS2.Rows - 1
						formq.MS2(i).Row = i_
						MS2.Row = i_
						formq.MS2(i).Col = 0
						MS2.Col = 0
						formq.MS2(i).Text = MS2.Text

						formq.MS2(i).Col = 1
						MS2.Col = 1
						formq.MS2(i).Text = MS2.Text
					Next
					Exit For
				End If
			Next
		End Sub

		''' <summary>
		''' Copies three text columns of MS3 into formq.MS3 for the checked column, without hiding
		''' the grid or restoring its current cell.
		''' </summary>
		Private Sub zapoms3()
			For i As Short = 6 To 12
				If Option7(i).Checked Then

					formq.MS3(i).Rows = 1
					formq.MS3(i).Rows = MS3.Rows
					For i_ As Short = 1 To MS3.Rows - 1
						formq.MS3(i).Row = i_
						MS3.Row = i_
						formq.MS3(i).Col = 0
						MS3.Col = 0
						formq.MS3(i).Text = MS3.Text

						formq.MS3(i).Col = 1
						MS3.Col = 1
						formq.MS3(i).Text = MS3.Text

						formq.MS3(i).Col = 2
						MS3.Col = 2
						formq.MS3(i).Text = MS3.Text
					Next
					Exit For
				End If
			Next
		End Sub

		''' <summary>
		''' Copies grid MS4 of Form4, not this form's own grid, into formt.MS4 for the checked
		''' column.
		''' </summary>
		Private Sub zapoms4_()
			For i As Short = 6 To 12
				If Option7(i).Checked Then

					formt.MS4(i).Rows = 1
					formt.MS4(i).Rows = Form4.MS4.Rows
					For i_ As Short = 1 To Form4.MS4.Rows - 1
						formt.MS4(i).Row = i_
						Form4.MS4.Row = i_
						formt.MS4(i).Col = 0
						Form4.MS4.Col = 0
						formt.MS4(i).Text = Form4.MS4.Text
						formt.MS4(i).Col = 1
						Form4.MS4.Col = 1
						formt.MS4(i).Text = Form4.MS4.Text
						formt.MS4(i).Col = 2
						Form4.MS4.Col = 2
						formt.MS4(i).Text = Form4.MS4.Text
					Next

					Exit For
				End If
			Next
		End Sub

		''' <summary>
		''' Copies three columns of Form4.MS5 into formt.MS5 for the checked column, like zapoms4_.
		''' </summary>
		Private Sub zapoms5_()
			Dim i_ As Short
			For i As Short = 6 To 12
				If Option7(i).Checked Then

					formt.MS5(i).Rows = 1
					formt.MS5(i).Rows = Form4.MS5.Rows
					For i_ = 1 To Form4.MS5.Rows - 1
						formt.MS5(i).Row = i_
						Form4.MS5.Row = i_
						formt.MS5(i).Col = 0
						Form4.MS5.Col = 0
						formt.MS5(i).Text = Form4.MS5.Text
						formt.MS5(i).Col = 1
						Form4.MS5.Col = 1
						formt.MS5(i).Text = Form4.MS5.Text
						formt.MS5(i).Col = 2
						Form4.MS5.Col = 2
						formt.MS5(i).Text = Form4.MS5.Text
					Next

					Exit For
				End If
			Next
		End Sub

		Private Sub Text10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.TextChanged

			If IsInitializing Then

				Dim ss As String
				ss = Text10.Text
				Dim iz As Short = InStr(1, ss, ",", CompareMethod.Text)
				If iz > 0 Then
					' Writing the corrected text raises TextChanged again; that nested call finds
					' no comma and runs the save and redraw itself.
					ss = Microsoft.VisualBasic.Left(ss, iz - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - iz)
					Text10.Text = ss
				End If
				' A minus anywhere in the text makes it drop the first character, so "-3.5"
				' becomes "3.5".
				iz = InStr(1, ss, "-", CompareMethod.Text)
				If iz > 0 Then
					ss = Microsoft.VisualBasic.Right(ss, Len(ss) - 1)
					Text10.Text = ss
				End If

				If iris1uu = 1 Then Exit Sub
				' Saves the inputs into st13 and then redraws; unlike the Text1 path, rist is not
				' called here.
				Call zapomq()
				Call ris1()
				Call risq()
				Call ch3jk()
				If ikons = 0 Then Call rism()

			End If
		End Sub
	End Class
End Namespace
