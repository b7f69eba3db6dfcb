' Part of the main form: it imports a bar-separated parameter string that arrives in Text28,
' relays text from form5 into Text28 or Text27 on a timer, checks a downloaded update list against
' the built-in version, and computes npsv from the toolbar mode and either the text boxes or an
' st12 column. The import fills the st12 and st13 string tables and the input controls, then
' starts a calculation and can save its report to a file. The update check and the import both
' depend on other forms setting shared flags (i_keyform, i_status, ist28, izaplent) and wait by
' pumping messages until those flags change.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Management
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	'N ПСВ
	'True, если форма в состоянии инициализации,иначе - false.
	Public WithEvents _Text1_23 As System.Windows.Forms.TextBox
	''' <summary>
	''' These text boxes are read by psv; _Text1_15 may hold two numbers as "a/b".
	''' </summary>
	Public WithEvents _Text1_22 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_15 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
	Private Sub Text28_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text28.TextChanged
		' The body runs only while IsInitializing is True.
		If Not IsInitializing Then Exit Sub
		Dim s As String
		Dim i As Short
		Dim k As Short
		Dim l As Short
		Dim v As Short
		Dim iuu As Short
		Dim sss As String
		' When the program was started with command-line arguments, the import is skipped.
		If VB.Command() <> "" Then Exit Sub
		' The handler itself writes "ok" or "ok!" at its end. This check stops that write, and the
		' "start" value, from being parsed as data.
		If Text28.Text = "start" Or Text28.Text = "ok" Or Text28.Text = "ok!" Then
			Exit Sub
		End If
		Me.Show()
		Me.Focus()
		Dim response As Short
		response = MsgBox("Получены данные из программы ZENMETRO-Ростверк. Текущий расчет будет потерян, если не сохранен. Импортировать данные? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Импорт данных")
		If response <> MsgBoxResult.No Then
			' ist28 stays 1 for the whole import and is reset to 0 after the grids are rebuilt.
			ist28 = 1
			l = 0
			Option7(7).Checked = True
			If kfw = 9960 Then
				Call Command7_Click(Command7, New System.EventArgs())
			End If
			Check2(2).CheckState = System.Windows.Forms.CheckState.Unchecked
			Check2(3).CheckState = System.Windows.Forms.CheckState.Unchecked
			Check2(0).CheckState = System.Windows.Forms.CheckState.Unchecked
			' Characters collect in s until a "|" closes a field, which then raises the field
			' number l. Text after the last "|" is never used, and fields past 18 are ignored.
			For i = 1 To Len(Text28.Text)
				s = s & Mid(Text28.Text, i, 1)
				If VB.Right(s, 1) = "|" Then
					l = l + 1
					s = VB.Left(s, Len(s) - 1)
					' Only the first comma is turned into a dot, so Val reads "1,5" as 1.5.
					v = InStr(1, s, ",", CompareMethod.Text)
					If v > 0 Then
						s = VB.Left(s, v - 1) & "." & VB.Right(s, Len(s) - v)
					End If
					Select Case l
						Case 1
							' The value is a 1-based choice clamped to 5. For example, "3" selects
							' index 2, and both "5" and "9" select index 4.
							If Val(s) > 5 Then
								Combo6.SelectedIndex = 4
							Else
								Combo6.SelectedIndex = Val(s) - 1
							End If
						Case 2
							' The value is stored 0.1 higher here and lowered again after the
							' loop, so it ends as s/1000. For example, "450" becomes "0.55" now
							' and "0.45" at the end.
							ss = Format(Val(s) / 1000 + 0.1, "0.0##")
							' Format can give a comma decimal separator, so st12 is always filled
							' with a dot form.
							v = InStr(1, ss, ",", CompareMethod.Text)
							If v > 0 Then
								ss = VB.Left(ss, v - 1) & "." & VB.Right(ss, Len(ss) - v)
							End If
							For iuu = 7 To 11
								st12(2, iuu) = ss
							Next
							Text1(2).Text = ss
						Case 3
							Text1(0).Text = Format(Val(s) / 1000, "0.0##")
							For iuu = 6 To 12
								st12(0, iuu) = Text1(0).Text
							Next
						Case 4
							ss = Format(Val(s) / 1000, "0.0##")
							v = InStr(1, ss, ",", CompareMethod.Text)
							If v > 0 Then ss = VB.Left(ss, v - 1) & "." & VB.Right(ss, Len(ss) - v)
							If Val(ss) > 0 Then
								' A zero or negative value is stored as "0" in both columns 6 and
								' 12.
								st12(2, 6) = ss 'hs
								st12(2, 12) = ss 'bs
							Else
								st12(2, 6) = "0"
								st12(2, 12) = "0"
							End If
						Case 5
							Text1(1).Text = Format(Val(s) / 1000, "0.0##")
							For iuu = 6 To 12
								st12(1, iuu) = Text1(1).Text
							Next
						Case 6
							If Val(s) = 0 Then
								CType(Toolbar4.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = True
								CType(Toolbar4.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Toolbar4.Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Toolbar4.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = False
								Toolbar4_ButtonClick(Toolbar4.Items.Item(1), New System.EventArgs())
								' Mode 0 skips two field numbers, so the next segment is handled
								' as field 9 and fields 7 and 8 are never set. Other values only
								' refresh the toolbar.
								l = l + 2
							End If
							If Val(s) = 1 Then
								CType(Toolbar4.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Toolbar4.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Toolbar4.Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Toolbar4.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = True
								Toolbar4_ButtonClick(Toolbar4.Items.Item(4), New System.EventArgs())
							End If
							Toolbar4.Refresh()
						Case 7
							Text1(23).Text = Format(Val(s) / 1000, "0.0##")
						Case 8
							' The previous Text1(1) value moves to Text1(15) before the new value
							' replaces it.
							Text1(15).Text = Text1(1).Text
							Text1(1).Text = Format(Val(s) / 1000, "0.0##")
							For iuu = 6 To 12
								st12(1, iuu) = Text1(1).Text
							Next
						Case 9
							' For "a/b", Val reads only a. For example, "200/0.6" gives Text10 =
							' 0.12 and Text100 = 0.08. Without a slash, everything goes to Text10.
							If InStr(1, s, "/", 0) > 0 Then
								sss = VB.Right(s, Len(s) - InStr(1, s, "/", 0))
								Text10.Text = Format(Val(s) * Val(sss) / 1000, "0.0##")
								Text100.Text = Format(Val(s) * (1 - Val(sss)) / 1000, "0.0##")
							Else
								Text10.Text = Format(Val(s) / 1000, "0.0##")
								Text100.Text = "0"
							End If
							For iuu = 6 To 12
								st13(0, iuu) = Text10.Text
								st13(1, iuu) = Text100.Text
							Next
						Case 10
							' The value picks a menu item offset by 5. For example, "1" clicks
							' m.Item(6).
							Call m_Click(m.Item((Val(s) + 5)), New System.EventArgs())
						Case 11
							Combo2.SelectedIndex = Val(s) 'глубина заделки
						Case 12
							Combo4.SelectedIndex = Val(s) 'класс бетона
						Case 13
							Combo5.SelectedIndex = Val(s) 'тип арм-ры
						Case 14
							If Val(s) = 1 Then
								b_rostv_otch = True
							Else
								b_rostv_otch = False
							End If
						Case 15
							s_rostv_otch = s
						Case 16
							mksewji1.Text = s 'количество консолей
						Case 17
							mksewji.Text = s 'расстояние между конс
						Case 18
							If Val(s) = 1 Then
								' mnvrprt is clicked only when its state differs from the
								' requested one, so the click acts as a toggle.
								If mnvrprt.Checked = False Then mnvrprt_Click(mnvrprt, New System.EventArgs())
							Else
								If mnvrprt.Checked = True Then mnvrprt_Click(mnvrprt, New System.EventArgs())
							End If
					End Select

					s = ""
				End If
			Next i
			' Rows 2 to 7 of st13 are cleared for columns 6 to 12, because the import supplies
			' only rows 0 and 1.
			For iuu = 6 To 12
				For k = 2 To 7
					st13(k, iuu) = "0"
				Next
			Next
			For iuu = 6 To 12

				' Each grid, on formq and on this form, is cut to one row and set back to two.
				formq.MS1.Item(iuu).Rows = 1
				formq.MS1.Item(iuu).Rows = 2
				MS1.Rows = 1
				MS1.Rows = 2
				formq.MS4.Item(iuu).Rows = 1
				formq.MS4.Item(iuu).Rows = 2
				MS4.Rows = 1
				MS4.Rows = 2
				formq.MS5.Item(iuu).Rows = 1
				formq.MS5.Item(iuu).Rows = 2
				MS5.Rows = 1
				MS5.Rows = 2
				formq.MS6.Item(iuu).Rows = 1
				formq.MS6.Item(iuu).Rows = 2
				MS6.Rows = 1
				MS6.Rows = 2
			Next

			ist28 = 0
			' This undoes the +0.1 added for field 2 and writes the final value to st12 and
			' Text1(2).
			ss = Format(Val(Text1(2).Text) - 0.1, "0.0##")
			v = InStr(1, ss, ",", CompareMethod.Text)
			If v > 0 Then
				ss = VB.Left(ss, v - 1) & "." & VB.Right(ss, Len(ss) - v)
			End If
			For iuu = 7 To 11
				st12(2, iuu) = ss
			Next
			Text1(2).Text = ss
			If b_rostv_otch = True Then
				Form3.R1.Text = ""
				' izaplent is 1 only while the calculation call runs.
				izaplent = 1
				mn_progib.Item(0).Checked = False
				fot75.Enabled = False
				fot50.Enabled = False
				fot40.Enabled = False
				ere_Click(ere, New System.EventArgs())
			Else
				izaplent = 1
				Call rasch_prolet_Click(rasch_prolet, New System.EventArgs())
			End If
			izaplent = 0
			If b_rostv_otch = True Then
				Form3.Visible = False
				' The report goes to the folder prefix received in field 15, followed by a fixed
				' file name.
				Form3.R1.SaveFile(s_rostv_otch & "bl$$$.rrr")
				Form3.Close()
				MsgBox("Экспорт отчета в программу ZENMETRO-Ростверк выполнен.", MsgBoxStyle.Information, "Отчет")
			End If
		End If
		' The marker written here depends on whether kl is visible. The timer relays a new "2_"
		' message only when the marker is "ok".
		If kl.Visible = True Then
			Text28.Text = "ok!"
		Else
			Text28.Text = "ok"
		End If
		' form5.TextBox1 is overwritten, so the message just handled is not seen again.
		form5.TextBox1.Text = "123"
	End Sub
	Private Sub Timer13_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer13.Tick
		'1 - проверяем
		Timer13.Enabled = False
		Dim t28 As String
		t28 = form5.TextBox1.Text
		' A "2_" prefix marks data for import. It is stripped and written to Text28, which starts
		' the import above. When Text28 is not "ok", the message is left waiting in form5. Any
		' other text goes to Text27.
		If VB.Left(t28, 2) = "2_" And Text28.Text = "ok" Then
			Text28.Text = VB.Right(t28, Len(t28) - 2)
		ElseIf VB.Left(t28, 2) = "2_" And Text28.Text <> "ok" Then
			Exit Sub
		Else
			Text27.Text = t28
		End If
	End Sub
	Private Sub _Command9_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_1.Click
		' The window is restored to normal state before it is shown centered.
		ndm.WindowState = FormWindowState.Normal
		ndm.StartPosition = FormStartPosition.CenterScreen
		ndm.Visible = True
		ndm.Show()
		ndm.Focus()
	End Sub
	Private Sub _mnuspravka_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mnuspravka_2.Click

	End Sub

	Private Sub m_spravk15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_spravk15.Click
		Dim s_version As String
		Dim s_char As String
		Dim s1 As String
		Dim i1 As Short
		Dim s2 As String
		Dim i2 As Short
		Dim s3 As String
		Dim ik As Short
		' i_status = 1 skips the prompt and the download wait and reads the existing list. Any
		' other value first has keyhttp fetch it.
		If i_status <> 1 Then
			ik = MsgBox("Будет выполнена проверка наличия обновлений. Требуется работающее соединение с интернет.", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Проверка обновлений")
			If ik = MsgBoxResult.Cancel Then Exit Sub
			Me.Enabled = False
			i_keyform = 1
			keyhttp.Visible = True
			keyhttp.Focus()

			' Input is blocked by disabling the form, and messages are pumped until keyhttp
			' changes i_keyform from 1. A value of 2 means the list was not received.
			Do
467:
				System.Windows.Forms.Application.DoEvents()
			Loop Until i_keyform <> 1
			If i_keyform = 2 Then
				MsgBox("Не получен список обновлений.", MsgBoxStyle.Critical, "Проверка обновлений")
				Exit Sub
			End If
		End If
43:
		' The "BL_" prefix is cut off and the rest is split on dots. For example, "4.4.1" gives s1
		' = "4", s2 = "4" and s3 = "1".
		s_version = Microsoft.VisualBasic.Right("BL_4.4.1", Len("BL_4.4.1") - 3)

		i1 = 0
		s1 = ""
		s2 = ""
		s3 = ""
		For i2 = 1 To Len(s_version)
			s_char = Mid(s_version, i2, 1)
			If s_char = "." Then
				i1 = i1 + 1
			Else
				If i1 = 0 Then s1 = s1 & s_char
				If i1 = 1 Then s2 = s2 & s_char
				If i1 = 2 Then s3 = s3 & s_char
			End If
5633:
		Next i2

		On Error GoTo 5657
		Dim key1 As String
		Dim key2 As String
		Dim key3 As String
		Dim key4 As String
		Dim key5 As String
		Dim key6 As String
		Dim key7 As String
		Const keysite As String = "BL"
		Dim keysite1 As String = ""
		FileOpen(1, stempdir_ & "zenmetro_new.txt", OpenMode.Input)

		On Error GoTo 42223
		' Each record has seven values and the list ends at "end". Reaching end of file first
		' raises an error that jumps to 42223. Only records whose first value is "BL" are
		' compared.
		Do
544:
			Input(1, key1)
			If key1 = "end" Then Exit Do
			Input(1, key2)
			Input(1, key3)
			Input(1, key4)
			Input(1, key5)
			Input(1, key6)
			Input(1, key7)
			' The first matching record ends the search. Same major and minor with a higher third
			' part gives "2". A higher major, or the same major with a higher minor, gives "1".
			' For example, against 4.4.1, 4.4.3 gives "2" and 4.5.0 gives "1".
			If key1 = keysite And (Val(s1) = Val(key2)) And (Val(s2) = Val(key3)) And (Val(s3) < Val(key4)) Then
				keysite1 = "2"
				' In silent mode a free update raises i_status to 2. The silent exit below leaves
				' it at 2, but resets it to 0 when nothing was found.
				If i_status = 1 Then i_status = 2
				Exit Do
			ElseIf key1 = keysite And (Val(s1) < Val(key2) Or (Val(s1) = Val(key2) And Val(s2) < Val(key3))) And keysite1 = "" Then
				keysite1 = "1"
				Exit Do
			End If
		Loop
		GoTo 4222
5657:
		MsgBox("Ошибка открытия файла zenmetro_new.txt.", MsgBoxStyle.Critical, "Загрузка обновлений")
		Exit Sub
4222:
		FileClose(1)

		If keysite1 = "" And i_status <> 0 Then
			'обновлений нет
			i_status = 0
			Exit Sub
		ElseIf i_status <> 0 Then
			Exit Sub
		ElseIf keysite1 = "" Then
			MsgBox("Текущая версия программы является самой последней.", MsgBoxStyle.Information, "Обновление программы")
		ElseIf keysite1 = "1" Then
			ik = MsgBox("На текущий момент на сайте доступны только платные обновления для вашей версии программы. Открыть историю версий программы ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Обновление программы")
			If ik = MsgBoxResult.No Then Exit Sub
			key1 = stempdir
			' The shell command opens the history document with stempdir as the working folder.
			s_version = "cmd /q /c start /b /d""" & key1 & """ ""http:\\updates.example/program/history.pdf"" ""http:\\updates.example/program/history.pdf"""
			Shell(s_version, 2)
		ElseIf keysite1 = "2" Then
			ik = MsgBox("Текущая версия программы: BL_4.4.1" & vbCrLf & "Доступно бесплатное обновление: BL_" & key2 & "." & key3 & "." & key4 & vbCrLf & "Загрузить файлы новой версии программы ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Обновление программы")
			If ik = MsgBoxResult.No Then Exit Sub
			' key2 to key4 still hold the matching record. The parts are joined without dots, so
			' 4, 4 and 3 give "443".
			s_newver = key2 & key3 & key4
			Me.Enabled = False
			' Mode 4 has keyhttp download the files while the form waits in the same way as above.
			i_keyform = 4
			keyhttp.Show()
			Me.Focus()
			Do
4676:
				System.Windows.Forms.Application.DoEvents()
			Loop Until i_keyform <> 4
		End If
		Exit Sub
42223:
		' Read errors still close file 1 before the message is shown.
		FileClose(1)
		MsgBox("Ошибка чтения файла zenmetro_new.txt.", MsgBoxStyle.Critical, "Загрузка обновлений")
	End Sub


	Private Sub _Command9_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_7.Click

	End Sub

	Private Sub ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Click
		Me.Enabled = False
		' The main form is disabled before sort is shown, so input goes only to sort.
		sort.Show()
	End Sub

	Private Sub _Check2_4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Check2_4.CheckedChanged
	End Sub

	Private Sub _Option7_10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option7_10.CheckedChanged
	End Sub

	Private Sub mnuspravka1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuspravka1.Click

	End Sub

	Private Sub Ch3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Ch3.CheckedChanged
	End Sub

	Private Sub Timer14_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer14.Tick
		' The timer runs once. It re-enables the form and then redraws by calling the routines
		' below in order.
		Timer14.Enabled = False
		Me.Enabled = True
		Call ris1()
		Call risq()
		Call rist()
		Call ch3jk()
		' rism is called only when ikons is 0.
		If ikons = 0 Then
			Call rism()
		End If
	End Sub
	Private Sub psv()
		' npsv starts at 0, so it stays 0 when no toolbar button is checked. When several buttons
		' are checked, the last one checked wins.
		npsv = 0
		Dim s_version As Short
		' ipsv = -1 uses the text boxes. Any other value uses column ipsv of st12, where rows 1
		' and 0 hold the values the import writes to Text1(1) and Text1(0).
		If ipsv = -1 Then
			If _Toolbar4_Button1.Checked = True Then
				npsv = Val(_Text1_1.Text) * Val(_Text1_0.Text)
			End If

			If _Toolbar4_Button2.Checked = True Then
				s_version = InStr(_Text1_15.Text, "/", CompareMethod.Binary)
				' The number after "/" in _Text1_15 multiplies _Text1_22. Val of the whole text
				' gives the number before the slash. With no slash, InStr returns 0 and the same
				' number is used for both parts.
				npsv = Val(VB.Right(_Text1_15.Text, Len(_Text1_15.Text) - s_version)) * Val(_Text1_22.Text)
				npsv = npsv + Val(_Text1_1.Text) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(_Text1_0.Text) - Val(_Text1_23.Text) - Val(_Text1_22.Text))
			End If

			If _Toolbar4_Button3.Checked = True Then
				npsv = Val(_Text1_1.Text) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(_Text1_0.Text) - Val(_Text1_23.Text))
			End If

			If _Toolbar4_Button4.Checked = True Then
				npsv = Val(_Text1_1.Text) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(_Text1_0.Text) - Val(_Text1_23.Text))
			End If
		Else
			If _Toolbar4_Button1.Checked = True Then
				npsv = Val(st12(1, ipsv)) * Val(st12(0, ipsv))
			End If

			If _Toolbar4_Button2.Checked = True Then
				s_version = InStr(_Text1_15.Text, "/", CompareMethod.Binary)
				npsv = Val(VB.Right(_Text1_15.Text, Len(_Text1_15.Text) - s_version)) * Val(_Text1_22.Text)
				npsv = npsv + Val(st12(1, ipsv)) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(st12(0, ipsv)) - Val(_Text1_23.Text) - Val(_Text1_22.Text))
			End If

			If _Toolbar4_Button3.Checked = True Then
				npsv = Val(st12(1, ipsv)) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(st12(0, ipsv)) - Val(_Text1_23.Text))
			End If

			If _Toolbar4_Button4.Checked = True Then
				npsv = Val(st12(1, ipsv)) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(st12(0, ipsv)) - Val(_Text1_23.Text))
			End If
		End If
		' The sum is scaled by 2.75. For example, button 1 with 0.4 and 6 gives 2.4 × 2.75 = 6.6.
		npsv = npsv * 2.5 * 1.1
	End Sub
	Private Sub _Command9_12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_12.Click

	End Sub

End Class
End Namespace
