' Edits a grid of concentrated bending moments and reacts to option, menu and
' reinforcement-diameter choices on the beam form. A double-click on a moment row asks for the
' value, the offset from the left support or cantilever edge, and whether the load is long-term,
' then writes them into columns 1 to 3 of MS5. A zero value deletes the row instead. After any
' accepted change, zapoms5, pro, m_obn, ris1, risq and ch3jk run in that order, then rism when
' ikons is 0. The option handlers fill form fields and set sys9 from sys8, and Option3 records the
' chosen diameter index per reinforcement mode.
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form

	Private Sub MS5_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS5.DblClick
		Dim ik, i, k, j As Short
		MS5.Col = 1
		ss = InputBox("Задайте расчетное значение сосредоточенного изгибающего момента (0-убрать момент), т", "Сосредоточенный момент")
		' And binds tighter than Or, so this exits on empty input, or on zero typed into the last
		' (blank) row where there is nothing to delete.
		If ss = "" Or Val(ss) = 0 And MS5.Row = MS5.Rows - 1 Then GoTo m011
		' Val reads only a dot as the decimal separator, so "2,5" would become 2; the comma is
		' swapped for a dot first.
		j = InStr(1, ss, ",", CompareMethod.Text)
		''проверяем на наличие введенной запятой (она не воспринимается при вводе)
		If j > 0 Then
			ss = VB.Left(ss, j - 1) & "." & VB.Right(ss, Len(ss) - j)
		End If
		' The pattern keeps at least one decimal and rounds to three, e.g. 3 gives "3.0" and
		' 1.23456 gives "1.235".
		ss = Format(Val(ss), "0.0##")
		''еще раз - вдруг после форматирования точка стала запятой ! (на буковку "," не ругается !)
		j = InStr(1, ss, ",", CompareMethod.Text)
        If j > 0 Then
            ss = VB.Left(ss, j - 1) & "." & VB.Right(ss, Len(ss) - j)
        End If
		' The check is repeated because a value such as "0,0001" only becomes zero after rounding
		' to "0.000".
		If ss = "" Or Val(ss) = 0 And MS5.Row = MS5.Rows - 1 Then GoTo m011
		' Deleting row 2 when rows 1–3 hold data, row 4 is blank and Rows is 5: rows 3 and 4 shift
		' up into 2 and 3, renumbered. Row 3 becomes the new blank row and Rows drops to 4.
		If Val(ss) = 0 Then
			i = MS5.Row + 1
			For ik = i To MS5.Rows - 1
                For k = 0 To 3
                    MS5.Col = k
                    MS5.Row = ik
                    ss = MS5.Text

                    MS5.Row = ik - 1
                    If k = 0 Then
                        MS5.Text = Str(MS5.Row)
                    Else
                        MS5.Text = ss
                        MS5.CellBackColor = Color.White
                    End If
                Next k

            Next ik
			' After the loop, Row points at the former second-to-last row, which now holds the
			' copied blank row, so its number is cleared before the final row is removed.
			MS5.Col = 0
			MS5.Text = ""
			MS5.CellBackColor = Color.White
			MS5.Rows = MS5.Rows - 1
		Else
			MS5.Text = ss



' The loop returns here until a valid offset is entered. Blank input on the new trailing row
' cancels the whole entry and clears the value already written in column 1.
m001:        MS5.Col = 2
			ss = InputBox("Задайте привязку от опоры (края консоли) слева , м", "Сосредоточенный момент")
			If ss = "" And MS5.Row = MS5.Rows - 1 Then
				MS5.Col = 1
				MS5.Text = ""
				GoTo m011
			ElseIf ss = "" And MS5.Row <> MS5.Rows - 1 Then 
				GoTo m001
			End If
            j = InStr(1, ss, ",", CompareMethod.Text)
            ''проверяем на наличие введенной запятой (она не воспринимается при вводе)
            If j > 0 Then
                ss = VB.Left(ss, j - 1) & "." & VB.Right(ss, Len(ss) - j)
			End If
			ss = Format(Val(ss), "0.0##")
			''еще раз - вдруг после форматирования точка стала запятой ! (на буковку "," не ругается !)
            j = InStr(1, ss, ",", CompareMethod.Text)
            If j > 0 Then
                ss = VB.Left(ss, j - 1) & "." & VB.Right(ss, Len(ss) - j)
			End If
			' Zero is accepted only when Option7(6) is checked. Otherwise the offset must be
			' strictly positive.
			If Val(ss) <= 0 And Option7(6).Checked = False Then
				MsgBox("Привязка должна иметь положительное значение!", MsgBoxStyle.Critical, "Неверное значение")
				GoTo m001
			ElseIf Val(ss) < 0 And Option7(6).Checked = True Then 
				MsgBox("Привязка должна иметь положительное или нулевое значение!", MsgBoxStyle.Critical, "Неверное значение")
				GoTo m001
			Else
				' With Combo6 at index 0 and Option7(7) checked, _Toolbar3_Button6 decides whether
				' an offset equal to the length in Text1(2) is allowed (checked) or rejected
				' (unchecked).
				If Combo6.SelectedIndex = 0 Then
					If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then
						MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение")
						GoTo m001
					Else
						If Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then
							MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.Critical, "Неверное значение")
							GoTo m001
						End If
					End If
				End If
				If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then
					MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.Critical, "Неверное значение")
					GoTo m001
				ElseIf Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then 
					MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение")
					GoTo m001
				Else
					' For other Combo6 indexes, when neither Option7(6) nor Option7(12) is
					' checked, the offset must stay below Text1(2).
					If Combo6.SelectedIndex <> 0 Then
						If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then
							MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение")
							GoTo m001
						End If
					End If
				End If
			End If
			MS5.Text = ss
			MS5.CellBackColor = Color.White
			MS5.Col = 3
			' Column 3 stores "1" when the user answers No to the permanent-load question and "0"
			' otherwise.
			ik = MsgBox("Нагрузка постоянная (длительная) ?", MsgBoxStyle.YesNo, "Сосредоточенный момент")
			If ik = MsgBoxResult.No Then
				MS5.Text = "1"
			Else

				MS5.Text = "0"
			End If
			MS5.Col = 0
			MS5.Text = Str(MS5.Row)
			' Filling the last row appends a new blank row, so the grid always ends with an empty
			' row for the next entry.
			If MS5.Row = MS5.Rows - 1 Then
				MS5.Rows = MS5.Rows + 1
			End If
		End If
		zapoms5()
        pro()
        m_obn()
        ris1()
        risq()
        ch3jk()

		If ikons = 0 Then rism()
' Cancelled or empty entries jump here and skip the recalculation and redraw calls.
m011: 

	End Sub

	Public Sub nnn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nnn.Click
		' sys9 is copied from sys8 only when the item is being switched on.
		If  nnn.Checked Then
			nnn.Checked = False
		Else
			nnn.Checked = True
			sys9 = sys8
		End If
	End Sub
    Private Sub Op6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Op6.CheckedChanged
        If Not IsInitializing Then
            Exit Sub
        End If
        If eventSender.Checked Then
            Dim Index As Short = Op6.GetIndex(eventSender)
            ' Index 1 switches the field to distributed load q and disables yth. Any other index
            ' expects a "c/Q1" pair, such as 40/5000 for 5000 kg at 40 cm, and enables yth.
            If Index = 1 Then
                Label3(24).Text = "   q(кг/м):"
                ToolTip1.SetToolTip(Text1.Item(27), "Значение распределенной нагрузки")
                yth.Enabled = False
            Else
                Label3(24).Text = "c/Q1(см/кг):"
                Label3(24).Visible = True

                sys9 = sys8
                ToolTip1.SetToolTip(Text1.Item(27), "Значение с/Q1 , например 40/5000 - сила 5000кг на расстоянии 40см (не дальше точки с МАХ моментом)")
                Text5.Visible = False
                If kpod = 0 Then
                    Image3.Visible = True
                End If
                yth.Enabled = True
            End If
        End If
    End Sub
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        If Not IsInitializing Then
            Exit Sub
        End If
        If eventSender.Checked Then
            ' Option1 and Option2 each write a fixed value into Text1(13), 1800 or 2900.
            Text1.Item(13).Text = CStr(1800)
            sys9 = sys8
        End If
    End Sub
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If Not IsInitializing Then
            Exit Sub
        End If
        If eventSender.Checked Then
            Text1.Item(13).Text = CStr(2900)
            sys9 = sys8
        End If

	End Sub
	Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        If Not IsInitializing Then
            Exit Sub
        End If
		If eventSender.Checked Then
			Dim Index As Short = Option3.GetIndex(eventSender)
			' While kop3 is 1, the handler does nothing, so diameters can be set from code without
			' side effects.
			If kop3 = 1 Then GoTo m001
            If ergr.Checked And Frame2.Text <> "Армирование (поперечка)" Then

                MsgBox("В режиме подбора продольной арматуры диаметр стержней расчетом выбирает программа ", MsgBoxStyle.Exclamation, "Диаметр арматуры")
                Option3(Index).Checked = False
                Exit Sub

            End If
            If efrf.Checked And Frame2.Text = "Армирование (поперечка)" Then
                sys9 = sys8
                MsgBox("В режиме подбора поперечной арматуры диаметр стержней расчетом выбирает программа ", MsgBoxStyle.Exclamation, "Диаметр арматуры")
                Option3(Index).Checked = False
                Exit Sub

            End If
            ' The index is kept per mode: kchr for bottom, kchs for top and kchp for transverse. A
            ' value of -1 means no diameter, which keeps Text1(30) and Text1(35) locked.
            If Frame2.Text = "Армирование (нижняя)" Then kchr = Index
            If Frame2.Text = "Армирование (верхняя)" Then kchs = Index
            If kchr >= 0 Then
                Text1.Item(30).BackColor = Text1.Item(20).BackColor
                Text1.Item(30).ReadOnly = False
            End If
            If kchs >= 0 Then
                Text1.Item(35).BackColor = Text1.Item(25).BackColor
                Text1.Item(35).ReadOnly = False
            End If
            ' Re-raising the change handler for Text1(20) and Text1(25) recomputes whatever
            ' depends on those fields with the new diameter.
            Text1_TextChanged(Text1.Item(20), New System.EventArgs())
            Text1_TextChanged(Text1.Item(25), New System.EventArgs())

            If Frame2.Text = "Армирование (поперечка)" Then
                ' Only indexes 0, 2, 4 and 5 are allowed here, which the message lists as
                ' diameters 6, 8, 10 and 12.
                If Index <> 0 And Index <> 2 And Index <> 4 And Index <> 5 Then
                    MsgBox("Для поперечной арматуры доступны диаметры 6,8,10,12", MsgBoxStyle.Exclamation, "Диаметр арматуры")
                    Option3(Index).Checked = False
                    Exit Sub
                End If
                kchp = Index
            End If
            
            ' When efrf is unchecked, the matching a6, a8, a10 or a12 handler runs for the chosen
            ' transverse diameter.
            If efrf.Checked = False And Frame2.Text = "Армирование (поперечка)" Then
                If Index = 0 Then a6_Click(a6, New System.EventArgs())
                If Index = 2 Then a8_Click(a8, New System.EventArgs())
                If Index = 4 Then a10_Click(a10, New System.EventArgs())
                If Index = 5 Then a12_Click(a12, New System.EventArgs())

            End If
            zapoma()
        End If
m001:

	End Sub
	Private Sub Option3_DblClick(ByRef Index As Short)
		' Double-clicking the already chosen top diameter clears it and resets kchs to -1.
		If Frame2.Text = "Армирование (верхняя)" And kchs = Index And Option3(Index).Checked = True Then
			Option3(Index).Checked = False
			kchs = -1
		End If
    End Sub
    Private Sub Option3_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Option3.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Dim Index As Short = Option3.GetIndex(eventSender)

    End Sub

End Class
End Namespace
