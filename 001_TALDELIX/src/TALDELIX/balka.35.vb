' Checks load entries in four grids against the limit in Text1(2) and sets the left and right
' values for a chosen index. pro walks MS1, MS6, MS5 and MS4 in turn. For each grid it clears the
' flag kmlr, paints out-of-range rows red, puts back the caller's Row and Col, and on any hit
' warns the user, calls the matching zapoms routine and fires a Command9 button. MS6 also trims
' column 3 so that column 2 plus column 3 stays within the limit. rkorr picks qmsle and qmspr from
' jmm or jmm_, using itrpro, several check boxes and irisq.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	Private Sub pro()
		' When kfw is 9960, none of the four grids is checked or recoloured.
		If kfw = 9960 Then Exit Sub
		kmlr = 0
		Dim pmy As String
		Dim lmt, i, j, k As Short
		Dim w As String
		' A grid with two rows is skipped. The loop runs from row 1 to Rows-2, so the last row is
		' never checked.
		If MS1.Rows = 2 Then GoTo m66
		' The current cell is saved here because the loop moves Row and Col. It is put back before
		' the message box and the follow-up calls run.
		k = MS1.Row
		j = MS1.Col
		MS1.Col = 2
		For i = 1 To MS1.Rows - 2
			MS1.Row = i
			MS1.CellBackColor = System.Drawing.Color.White
			ss = MS1.Text
			If Combo6.SelectedIndex = 0 Then
				' With Option7(7), the comparison depends on _Toolbar3_Button6. Unchecked uses >=,
				' so a value equal to the limit is an error. Checked uses >, so a value equal to
				' the limit is allowed. For example, with a limit of 6 and a value of 6, the first
				' case paints the cell red and the second does not.
				If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then
					MS1.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
				If Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then
					MS1.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
			End If
			If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS1.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS1.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			' When Combo6 is past its first entry and neither Option7(6) nor Option7(12) is set,
			' >= is used whatever the toolbar button's state.
			If Combo6.SelectedIndex <> 0 Then
				If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then
					MS1.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
			End If
		Next
		MS1.Row = k
		MS1.Col = j
		' kmlr holds 1 if any row in this grid failed. It is reset before each later grid, so each
		' warning covers only its own grid.
		If kmlr = 1 Then
			MsgBox("Ошибки в привязках сил !", MsgBoxStyle.Exclamation, "Нагрузки")
			zapoms1()
			Command9_Click(Command9.Item(7), New System.EventArgs())
		End If
m66:
		kmlr = 0
m2:
		If MS6.Rows = 2 Then GoTo m77
		k = MS6.Row
		j = MS6.Col
		For i = 1 To MS6.Rows - 2
			MS6.Row = i
			MS6.Col = 3
			' Column 3 is read first, and both cells are whitened, so a red mark on either column
			' from an earlier run is cleared.
			pmy = MS6.Text
			MS6.CellBackColor = System.Drawing.Color.White
			MS6.Col = 2
			MS6.CellBackColor = System.Drawing.Color.White
			ss = MS6.Text
			If Combo6.SelectedIndex = 0 Then
				If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then
					MS6.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
				' In MS6, >= is used even when _Toolbar3_Button6 is checked, unlike the other
				' three grids.
				If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then
					MS6.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
				' A row whose column 2 is zero is judged by column 3 instead. In that case the red
				' mark goes on column 3.
				If Val(ss) = 0 And Val(pmy) >= Val(Text1(2).Text) And Option7(7).Checked = True Then
					MS6.Col = 3
					MS6.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
			End If
			If Val(ss) >= Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS6.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS6.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Val(ss) = 0 And Val(pmy) >= Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS6.Col = 3
				MS6.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Val(ss) = 0 And Val(pmy) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS6.Col = 3
				MS6.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Combo6.SelectedIndex <> 0 Then
				If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then
					MS6.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
				If Val(ss) = 0 And Val(pmy) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then
					MS6.Col = 3
					MS6.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
			End If
			w = ss
			MS6.Col = 3
			ss = MS6.Text
			' The trim runs whether or not the row was flagged. For example, with a limit of 6,
			' column 2 at 4 and column 3 at 3, the sum 7 exceeds 6, so column 3 becomes Format(2)
			' = "2.0".
			If Val(w) + Val(ss) > Val(Text1(2).Text) Then
				ss = Format(Val(Text1(2).Text) - Val(w), "0.0##")
				' Format may write a comma as the decimal mark under some locales. Val stops
				' reading at a comma, so the comma is swapped for a point before the text is
				' parsed again.
				lmt = InStr(1, ss, ",", CompareMethod.Text)
				If lmt > 0 Then ss = Microsoft.VisualBasic.Left(ss, lmt - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - lmt)
				ss = Format(Val(ss), "0.0##")
				lmt = InStr(1, ss, ",", CompareMethod.Text)
				If lmt > 0 Then ss = Microsoft.VisualBasic.Left(ss, lmt - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - lmt)
				' If column 2 already reaches the limit, the difference is zero or negative and
				' column 3 is left as it was.
				If Val(ss) > 0 Then MS6.Text = ss
			End If
		Next
		MS6.Row = k
		MS6.Col = j
		If kmlr = 1 Then
			MsgBox("Ошибки в привязках участков с распределенной нагрузкой!", MsgBoxStyle.Exclamation, "Нагрузки")
			zapoms6()
			Command9_Click(Command9.Item(12), New System.EventArgs())
		End If
m77:
		kmlr = 0
		If MS5.Rows = 2 Then GoTo m3
		k = MS5.Row
		j = MS5.Col
		MS5.Col = 2
		For i = 1 To MS5.Rows - 2
			MS5.Row = i
			MS5.CellBackColor = System.Drawing.Color.White
			ss = MS5.Text
			If Combo6.SelectedIndex = 0 Then
				If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then
					MS5.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
				If Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then
					MS5.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
			End If
			If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS5.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS5.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Combo6.SelectedIndex <> 0 Then
				If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then
					MS5.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
			End If
		Next
		MS5.Row = k
		MS5.Col = j
		If kmlr = 1 Then
			MsgBox("Ошибки в привязках сосредоточенного изгибающего момент !", MsgBoxStyle.Exclamation, "Нагрузки")
			zapoms5()
			Command9_Click(Command9.Item(10), New System.EventArgs())
		End If
m3:
		kmlr = 0
		' MS4 is the last grid, so an empty MS4 simply ends the routine.
		If MS4.Rows = 2 Then Exit Sub
		k = MS4.Row
		j = MS4.Col
		MS4.Col = 2
		For i = 1 To MS4.Rows - 2
			MS4.Row = i
			MS4.CellBackColor = System.Drawing.Color.White
			ss = MS4.Text
			If Combo6.SelectedIndex = 0 Then
				If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then
					MS4.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
				If Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then
					MS4.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
			End If
			If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS4.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then
				MS4.CellBackColor = System.Drawing.Color.Red
				kmlr = 1
			End If
			If Combo6.SelectedIndex <> 0 Then
				If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then
					MS4.CellBackColor = System.Drawing.Color.Red
					kmlr = 1
				End If
			End If
		Next
		MS4.Row = k
		MS4.Col = j
		If kmlr = 1 Then
			MsgBox("Ошибки в привязках сосредоточенного крутящего момента !", MsgBoxStyle.Exclamation, "Нагрузки")
			zapoms4()
			Command9_Click(Command9.Item(8), New System.EventArgs())
		End If
	End Sub
	''' <summary>
	''' qmsle and qmspr start at zero and stay zero unless itrpro is between 7 and 11, or Combo6
	''' matches itrpro-6 at the end.
	''' </summary>
	Private Sub rkorr()
		qmsle = 0
		qmspr = 0

		If itrpro = 7 And Val(st12(2, 6)) > 0 And Check2(2).Checked = False Then
			' And binds tighter than Or, so this reads as (Ch3 And Ch4 And irisq = 1) Or irisq =
			' 2. When irisq is 1, the next block overwrites both values with jmm_. So jmm values
			' are kept only when irisq is 2.
			If Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2 Then
				qmsle = -qmz1_all
				qmspr = jmm(1)
			End If
			If irisq = 1 Then
				qmsle = -qmz1
				qmspr = jmm_(1)
			End If
		End If

		' With Check2(2) checked, the values come from indices 1 and 2. The st12(2, 6) branches
		' above make qmsle -qmz1, -qmz1_all or zero instead, and use index 1 for qmspr.
		If itrpro = 7 And Check2(2).Checked Then
			If Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2 Then
				qmsle = jmm(1)
				qmspr = jmm(2)
			End If
			If irisq = 1 Then
				qmsle = jmm_(1)
				qmspr = jmm_(2)
			End If
		End If

		If itrpro = 7 And Val(st12(2, 6)) = 0 And Check2(2).Checked = False Then
			If Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2 Then
				qmsle = 0
				qmspr = jmm(1)
			End If
			If irisq = 1 Then
				qmsle = 0
				qmspr = jmm_(1)
			End If
		End If


		' The index depends on the Check2(2) check box. For example, with itrpro = 9, a checked
		' box reads indices 3 and 4, and an unchecked box reads indices 2 and 3.
		If itrpro > 7 And itrpro < 12 And Check2(2).Checked Then
			If Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2 Then
				qmsle = jmm(itrpro - 6)
				qmspr = jmm(itrpro - 5)
			End If
			If irisq = 1 Then
				qmsle = jmm_(itrpro - 6)
				qmspr = jmm_(itrpro - 5)
			End If
		End If
		If itrpro > 7 And itrpro < 12 And Check2(2).Checked = False Then
			If Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2 Then
				qmsle = jmm(itrpro - 7)
				qmspr = jmm(itrpro - 6)
			End If
			If irisq = 1 Then
				qmsle = jmm_(itrpro - 7)
				qmspr = jmm_(itrpro - 6)
			End If
		End If

		' When Combo6's number equals itrpro-6 and Check2(3) is clear, qmspr is replaced by -qmz2
		' or -qmz2_all. If st12(2, 12) is zero, qmspr is set to zero instead.
		If Val(Combo6.Text) = itrpro - 6 Then
			If Val(st12(2, 12)) > 0 And Check2(3).Checked = False Then
				If Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2 Then qmspr = -qmz2_all
				If irisq = 1 Then qmspr = -qmz2
			End If

			If Val(st12(2, 12)) = 0 And Check2(3).Checked = False Then
				If Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2 Then qmspr = 0
				If irisq = 1 Then qmspr = 0
			End If
		End If
	End Sub

End Class
End Namespace
