' Imports a parameter string sent by another program, checks for program updates, and computes
' npsv for transverse reinforcement. Timer13 reads the message left in Form5.TextBox1 and copies
' it into Text28. Text28_TextChanged splits it on "|", fills the material and reinforcement
' controls and the st12/st13 columns 6..12, clears the grids, and runs either the report path or
' the span calculation. It then writes "ok" or "ok!" back to Text28, which the handler itself
' ignores. The update check and the keyhttp window coordinate through i_keyform, which is polled
' in DoEvents loops.
Option Strict Off
Option Explicit On

Imports AxMSFlexGridLib
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO.File
Imports System.globalization.CultureInfo
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	' Используется ли Сортамент пользователя?
	
	' Напрягаемая арматура пролетная продольная
	
	Public WithEvents _Toolbar4_Button1 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar4_Button2 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar4_Button3 As System.Windows.Forms.ToolStripButton
	Public WithEvents _Toolbar4_Button4 As System.Windows.Forms.ToolStripButton
	Public WithEvents Toolbar4 As System.Windows.Forms.ToolStrip
	Public WithEvents Command7 As System.Windows.Forms.Button
	Public WithEvents MS6 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS5 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS4 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents Text28 As System.Windows.Forms.TextBox
	Public WithEvents Text27 As System.Windows.Forms.TextBox
	
	''' <summary>
	''' Runs only while IsInitializing is True and the program was started with no command-line
	''' arguments. ist28 is 1 while fields are applied, and izaplent is 1 while the calculation
	''' runs, so other code can tell these phases apart.
	''' </summary>
	Private Sub Text28_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text28.TextChanged
		Dim i, ii As Short
		Dim stmkd, stmkd1 As String
		Dim kk, ik As Short
		Dim j As Short
		If Not IsInitializing Then Exit Sub
		
		If Command() <> "" Then Exit Sub
		' "start" and the markers written at the end of this method are skipped, so writing them
		' does not start another import.
		If Text28.Text = "start" Or Text28.Text = "ok" Or Text28.Text = "ok!" Then Exit Sub
		' 2.2.0.48
		Me.Show()

		Me.Focus()
		
		' 4+32 is a Yes/No box with a question icon. Any answer other than Yes goes straight to
		' writing the marker.
		j = MsgBox("Получены данные из программы ZENMETRO-Ростверк. " & "Текущий расчет будет потерян, если не сохранен. Импортировать данные? ", 4 + 32, "Импорт данных")
		If j = vbYes Then
			ist28 = 1
			kk = 0
			Option7(7).Checked = True
			If kfw = 9960 Then Command7_Click(Command7, New System.EventArgs())
			Check2(2).CheckState = System.Windows.Forms.CheckState.Unchecked
			Check2(3).CheckState = System.Windows.Forms.CheckState.Unchecked
			Check2(0).CheckState = System.Windows.Forms.CheckState.Unchecked
			' Characters build up until a "|" closes a field, and kk numbers the fields. Text
			' after the last "|" is never applied. Example: "3|400|" gives field 1 = "3" and field
			' 2 = "400".
			For i = 1 To Len(Text28.Text)
				stmkd = stmkd & Mid(Text28.Text, i, 1)
				If Strings.Right(stmkd, 1) = "|" Then
					kk = kk + 1
					stmkd = Strings.Left(stmkd, Len(stmkd) - 1)
					' Only the first comma becomes a dot, because Val reads only "." as a decimal
					' point.
					ik = InStr(1, stmkd, ",", CompareMethod.Text)
					If ik > 0 Then stmkd = Strings.Left(stmkd, ik - 1) & "." & Strings.Right(stmkd, Len(stmkd) - ik)
					Select Case kk
						
						Case 1 'класс бетона
							' Values above 5 clamp to index 4; otherwise the index is value−1, so
							' "3" selects index 2 and "0" gives −1, meaning no selection.
							If (Val(stmkd) > 5) Then
								Combo6.SelectedIndex = 4
							Else
								Combo6.SelectedIndex = Val(stmkd) - 1
							End If
						Case 2 'класс арматуры. записываем в Rsw
							' The value is scaled by 1/1000 and raised by 0.1, and the 0.1 is
							' removed again after the grids are cleared. Example: "400" → "0.5"
							' here, then "0.4". Format follows the current culture, so a comma
							' decimal is turned into a dot.
							ss = Format(Val(stmkd) / 1000 + 0.1, "0.0##")
							ik = InStr(1, ss, ",", CompareMethod.Text)
							If ik > 0 Then ss = Strings.Left(ss, ik - 1) & "." & Strings.Right(ss, Len(ss) - ik)
							For ii = 7 To 11
								st12(2, ii) = ss
							Next ii
							Text1(2).Text = ss
						Case 3 'записываем в Rs
							Text1(0).Text = Format(Val(stmkd) / 1000, "0.0##")
							For ii = 6 To 12
								st12(0, ii) = Text1(0).Text
							Next ii
						Case 4 'класс арматуры. записываем в Rsc
							ss = Format(Val(stmkd) / 1000, "0.0##")
							ik = InStr(1, ss, ",", CompareMethod.Text)
							If ik > 0 Then ss = Strings.Left(ss, ik - 1) & "." & Strings.Right(ss, Len(ss) - ik)
							' A non-positive result stores "0" in columns 6 and 12 only.
							If Val(ss) > 0 Then
								st12(2, 6) = ss
								st12(2, 12) = ss
							Else
								st12(2, 6) = "0"
								st12(2, 12) = "0"
							End If
						Case 5 'класс арматуры. записываем в Rp
							Text1(1).Text = Format(Val(stmkd) / 1000, "0.0##")
							For ii = 6 To 12
								st12(1, ii) = Text1(1).Text
							Next ii
						Case 6 ' класс арматуры
							' "0" checks button 1 and adds 2 to kk, so the next field is handled
							' as field 9 and fields 7–8 are skipped. "1" checks button 4. Any
							' other value leaves the buttons unchanged.
							If Val(stmkd) = 0 Then
								CType(Me.Toolbar4.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = True
								CType(Me.Toolbar4.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Me.Toolbar4.Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Me.Toolbar4.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = False
								Toolbar4_ButtonClick(Me.Toolbar4.Items.Item(1), New System.EventArgs())
								kk = kk + 2
							End If
							If Val(stmkd) = 1 Then
								CType(Me.Toolbar4.Items.Item(1), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Me.Toolbar4.Items.Item(2), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Me.Toolbar4.Items.Item(3), System.Windows.Forms.ToolStripButton).Checked = False
								CType(Me.Toolbar4.Items.Item(4), System.Windows.Forms.ToolStripButton).Checked = True
								Toolbar4_ButtonClick(Me.Toolbar4.Items.Item(4), New System.EventArgs())
							End If
							Toolbar4.Refresh()
						Case 7
							Text1(23).Text = Format(Val(stmkd) / 1000, "0.0##")
						Case 8
							' The old Text1(1) is copied into Text1(15) before it is overwritten.
							Text1(15).Text = Text1(1).Text 'tolw
							Text1(1).Text = Format(Val(stmkd) / 1000, "0.0##") 'b
							For ii = 6 To 12
								st12(1, ii) = Text1(1).Text
							Next ii
						Case 9
							' For "a/b", Val stops at the slash, so Text10 = a·b/1000 and Text100
							' = a·(1−b)/1000. Example: "500/0.6" → "0.3" and "0.2". Without a
							' slash, all of a goes to Text10.
							If InStr(1, stmkd, "/") > 0 Then
								stmkd1 = Strings.Right(stmkd, Len(stmkd) - InStr(1, stmkd, "/"))
								Text10.Text = Format(Val(stmkd) * Val(stmkd1) / 1000, "0.0##") 'b
								Text100.Text = Format(Val(stmkd) * (1 - Val(stmkd1)) / 1000, "0.0##") 'b
							Else
								Text10.Text = Format(Val(stmkd) / 1000, "0.0##") 'b
								Text100.Text = "0"
							End If
							For ii = 6 To 12
								st13(0, ii) = Text10.Text
								st13(1, ii) = Text100.Text
							Next ii
						Case 10 'MB
							' The m element at value+5 is chosen, so "1" clicks m(6).
							m_Click(m(Val(stmkd) + 5), New System.EventArgs())
						Case 11
							'арматура у опор
							Combo2.SelectedIndex = Val(stmkd)
						Case 12
							'арматура в пролете
							Combo4.SelectedIndex = Val(stmkd)
						Case 13
							'арматура попер.
							Combo5.SelectedIndex = Val(stmkd)
						Case 14 'признак скрытого расчета в отчет
							If Val(stmkd) = 1 Then
								b_rostv_otch = True
							Else
								b_rostv_otch = False
							End If

						Case 15 'директория для отчетов
							' Used as a plain prefix for the saved report name below, so it must
							' end with a path separator.
							s_rostv_otch = stmkd

						Case 16
							mksewji1.Text = stmkd
						Case 17
							mksewji.Text = stmkd
						Case 18
							' отчет в rtf
							If Val(stmkd) = 1 Then
								If mnvrprt.Checked = False Then mnvrprt_Click(mnvrprt, New System.EventArgs())
							Else
								If mnvrprt.Checked = True Then mnvrprt_Click(mnvrprt, New System.EventArgs())
							End If
					End Select
					stmkd = ""
				End If
			Next i
			' st13 rows 2..7 are zeroed for each of columns 6..12; rows 0 and 1 were set by field
			' 9.
			For ii = 6 To 12
				For j = 2 To 7
					st13(j, ii) = "0"
				Next j
			Next ii
			For ii = 6 To 12
				' Shrinking each grid to one row and growing it back to two leaves only the first
				' row plus one fresh row.
				formq.MS1(ii).Rows = 1
				formq.MS1(ii).Rows = 2
				MS1.Rows = 1
				MS1.Rows = 2
				'
				formq.MS4(ii).Rows = 1
				formq.MS4(ii).Rows = 2
				MS4.Rows = 1
				MS4.Rows = 2
				'
				formq.MS5(ii).Rows = 1
				formq.MS5(ii).Rows = 2
				MS5.Rows = 1
				MS5.Rows = 2
				'
				formq.MS6(ii).Rows = 1
				formq.MS6(ii).Rows = 2
				MS6.Rows = 1
				MS6.Rows = 2
			Next ii
			ist28 = 0

			' Removes the 0.1 added for field 2, again forcing a dot decimal.
			ss = Format(Val(Text1(2).Text) - 0.1, "0.0##")
			ik = InStr(1, ss, ",", CompareMethod.Text)
			If ik > 0 Then ss = Strings.Left(ss, ik - 1) & "." & Strings.Right(ss, Len(ss) - ik)
			For ii = 7 To 11
				st12(2, ii) = ss
			Next ii
			Text1(2).Text = ss
			'2.2.0.52
			If b_rostv_otch = True Then
				Form3.R1.Text = ""
				izaplent = 1
				'
				mn_progib(0).Checked = False
				fot75.Enabled = False
				fot50.Enabled = False
				fot40.Enabled = False
				ere_Click(ere, New System.EventArgs())
				'
			Else
				izaplent = 1
				rasch_prolet_Click(rasch_prolet, New System.EventArgs())
			End If
			izaplent = 0
			'
			' 2.4.0.67В
			If b_rostv_otch = True Then
				' The report text is written to the folder from field 15 under a fixed file name,
				' and Form3 is closed; style 64 is an information box.
				Form3.Visible = False
				Form3.R1.SaveFile(s_rostv_otch & "bl$$$.rrr")
				Form3.Close()
				MsgBox("Экспорт отчета в программу ZENMETRO-Ростверк выполнен.", 64, "Отчет")
			End If
			' 2.4.0.67*
		End If
		' The marker choice depends on kl.Visible. Writing it re-enters this handler, which
		' returns at the marker check.
		If kl.Visible = True Then
			Text28.Text = "ok!"
		Else
			Text28.Text = "ok"
		End If
		' Overwrites the received message, so Timer13 will not find a "2_" prefix and replay it.
		Form5.TextBox1.Text = "123"
	End Sub
	
	''' <summary>
	''' Acts once per enable. A "2_" message is forwarded without its prefix only while Text28 is
	''' exactly "ok", which starts the import; otherwise it is dropped. Any other text goes to
	''' Text27. Example: "2_3|400|" → Text28 = "3|400|".
	''' </summary>
	Private Sub Timer13_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer13.Tick
		Dim sto As String
		Timer13.Enabled = False
		sto = Form5.TextBox1.Text
		If Strings.Left(sto, 2) = "2_" And Text28.Text = "ok" Then
			Text28.Text = Strings.Right(sto, Len(sto) - 2)
		ElseIf Strings.Left(sto, 2) = "2_" And Text28.Text <> "ok" Then 
			Exit Sub
		Else
			Text27.Text = sto
		End If
	End Sub
	
	' Загрузка сортамента стальной арматуры
	Private Sub _Command9_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_1.Click
		ndm.WindowState = System.Windows.Forms.FormWindowState.Normal

		ndm.StartPosition = FormStartPosition.CenterScreen

		ndm.Visible = True : ndm.Show() : ndm.Focus()
	End Sub
	
	Private Sub _mnuspravka_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mnuspravka_2.Click
	End Sub
	
	''' <summary>
	''' i_status = 1 runs a silent check with no prompt or download. Otherwise, Cancel on the
	''' OK/Cancel box (result 2) stops. keyhttp is then shown, and DoEvents spins until it changes
	''' i_keyform; 2 means the list was not received.
	''' </summary>
	Private Sub m_spravk15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_spravk15.Click
		Dim tstart, tlast As String
		Dim k As Short
		If i_status = 1 Then
		Else
			k = MsgBox("Будет выполнена проверка наличия обновлений. " &
					   "Требуется работающее соединение с интернет.", 1 + 64, "Проверка обновлений")
			If k = 2 Then Exit Sub

			Me.Enabled = False
			i_keyform = 1
			keyhttp.Visible = True : keyhttp.Focus()
ster:       System.Windows.Forms.Application.DoEvents()
			If i_keyform = 1 Then GoTo ster
			If i_keyform = 2 Then
				MsgBox("Не получен список обновлений.", 16, "Проверка обновлений")
				Exit Sub
			End If
		End If
gbegin:
		' Drops the three-character prefix and splits the rest at dots into ss, ss1 and ss2: "4",
		' "4", "10".
		tstart = Strings.Right("BL_4.4.10", Len("BL_4.4.10") - 3)

		Dim i1 As Short
		Dim s1, ss, ss1, ss2 As String
		Dim i2 As Short

		i2 = 0
		ss = ""
		ss1 = ""
		ss2 = ""
		For i1 = 1 To Len(tstart)
			s1 = Mid(tstart, i1, 1)
			If (s1 = ".") Then
				i2 = i2 + 1
			Else
				If (i2 = 0) Then ss = ss & s1
				If (i2 = 1) Then ss1 = ss1 & s1
				If (i2 = 2) Then ss2 = ss2 & s1
			End If
		Next i1
		' An open failure jumps to 111. Read failures after the open jump to 555, which closes
		' channel 1.
		On Error GoTo 111
		tlast = ""
		FileSystem.FileOpen(1, stempdir_ & "gipro_new.txt", OpenMode.Input)
		On Error GoTo 555
		Dim ss11, ss21, ss22, ss12, ss5, ss6, ss7 As String
5:      FileSystem.Input(1, ss12)
		If ss12 = "end" Then GoTo 6
		FileSystem.Input(1, ss11)
		FileSystem.Input(1, ss21)
		FileSystem.Input(1, ss22)
		FileSystem.Input(1, ss5)
		FileSystem.Input(1, ss6)
		FileSystem.Input(1, ss7)
		' Same first and second parts with a higher third part is a free update ("2"), e.g. 4.4.12
		' against 4.4.10. In silent mode this moves i_status from 1 to 2.
		If ss12 = "BL" And Val(ss) = Val(ss11) And _
		Val(ss1) = Val(ss21) And Val(ss2) < Val(ss22) Then
			tlast = "2"
			If (i_status = 1) Then i_status = 2
			GoTo 6
		End If
		' A higher first part, or the same first part with a higher second part, is a paid update
		' ("1"), e.g. 4.5.0. Both branches stop at the first matching "BL" record.
		If ss12 = "BL" And (Val(ss) < Val(ss11) Or Val(ss) = Val(ss11) And _
		Val(ss1) < Val(ss21)) And tlast = "" Then tlast = "1" : GoTo 6
		GoTo 5
111:    MsgBox("Ошибка открытия файла gipro_new.txt.", 16, "Загрузка обновлений")
		Exit Sub
555:    FileSystem.FileClose(1)
		MsgBox("Ошибка чтения файла gipro_new.txt.", 16, "Загрузка обновлений")
		Exit Sub
6:      FileSystem.FileClose(1)
		' In silent mode no dialog is shown. i_status becomes 0 when nothing newer is found and
		' otherwise keeps its value.
		If tlast = "" And i_status <> 0 Then i_status = 0 : Exit Sub
		If i_status <> 0 Then Exit Sub
		If (tlast = "") Then
			MsgBox("Текущая версия программы является самой последней.", 64, "Обновление программы")
			Exit Sub
		End If
		If (tlast = "1") Then
			' 7 is No. Yes opens the version history document through cmd start, with stempdir as
			' the working folder.
			k = MsgBox("На текущий момент на сайте доступны только платные обновления " & _
			"для вашей версии программы. Открыть историю версий программы ?", 4 + 64, "Обновление программы")
			If k = 7 Then Exit Sub

			ss = stempdir
			tstart = "cmd /q /c start /b /d" & """" & ss & """" & " " & """" & _
			"http:\\updates.example/Program_Zenmetro/Zenmetro_history.pdf" & """" & " " & _
			"""" & "http:\\updates.example/Program_Zenmetro/Zenmetro_history.pdf" & """"
			Shell(tstart, AppWinStyle.MinimizedFocus)
		End If
		If (tlast = "2") Then
			k = MsgBox("Текущая версия программы: " & "BL_4.4.10" & vbCrLf & "Доступно бесплатное обновление: " & _
			"BL_" & ss11 & "." & ss21 & "." & ss22 & vbCrLf & _
			"Загрузить файлы новой версии программы ?", 4 + 64, "Обновление программы")
			If k = 7 Then Exit Sub

			' The parts are joined without dots, e.g. "4","4","12" → "4412". i_keyform = 4 hands
			' the download to keyhttp, and the loop waits until that value changes.
			s_newver = ss11 & ss21 & ss22
			Me.Enabled = False : i_keyform = 4 : keyhttp.Show() : Me.Focus()


gbegin1:    System.Windows.Forms.Application.DoEvents()
			If i_keyform = 4 Then GoTo gbegin1
			Exit Sub
		End If
		Exit Sub
	End Sub

	Private Sub _Command9_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_7.Click
		
		
	End Sub
	
	Private Sub ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.Click
		' The form stays disabled while sort is open; Timer14's tick is one place that sets
		' Enabled back to True.
		Me.Enabled = False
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
		
		' One-shot: re-enables the form and redraws through ris1, risq, rist and ch3jk, plus rism
		' only when ikons is 0.
		Timer14.Enabled = False
		Me.Enabled = True
		ris1()
		risq()
		rist()
		
		ch3jk()
		If ikons = 0 Then rism()
		
	End Sub
	' Определение напрягаемой арматуры поперечных стержней при расчете пролетной поперечной арматуры
	
	Private Sub psv()
		' ipsv = −1 takes the Text1 boxes; any other value takes _Text1_1 and _Text1_0 from column
		' ipsv of st12 instead. Each checked button overwrites npsv, so the highest checked button
		' decides. Buttons 3 and 4 use the same formula.
		Dim ia As Short
		npsv = 0
		If ipsv = -1 Then
			If _Toolbar4_Button1.Checked Then npsv = Val(_Text1_1.Text) * Val(_Text1_0.Text)
			' 2.2.5.26 19/03/08 True 2.2.0.49
			If _Toolbar4_Button2.Checked Then
				' ia is the slash position in _Text1_15. The part after it multiplies _Text1_22,
				' while Val of the whole text reads the part before it. With no slash, ia is 0 and
				' the whole text is used.
				ia = InStr(_Text1_15.Text, "/")
				' 2.2.0.67
				npsv = Val(Strings.Right(_Text1_15.Text, Len(_Text1_15.Text) - ia)) * Val(_Text1_22.Text)
				' Example: _Text1_15 "0.2/0.1", _Text1_22 "0.05", _Text1_1 "0.3", _Text1_23 "0.1",
				' _Text1_0 "0.4" gives 0.005 + 0.03 + 0.2·0.25 = 0.085.
				npsv = npsv + Val(_Text1_1.Text) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(_Text1_0.Text) - Val(_Text1_23.Text) - Val(_Text1_22.Text))
			End If
			' 2.2.5.26 19/03/08 True 2.2.5.7
			If _Toolbar4_Button3.Checked Then
				npsv = Val(_Text1_1.Text) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(_Text1_0.Text) - Val(_Text1_23.Text))
			End If
			' 2.2.5.26 19/03/08 True 2.2.5.7
			If _Toolbar4_Button4.Checked Then
				npsv = Val(_Text1_1.Text) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(_Text1_0.Text) - Val(_Text1_23.Text))
			End If
		Else
			If _Toolbar4_Button1.Checked Then npsv = Val(st12(1, ipsv)) * Val(st12(0, ipsv))
			If _Toolbar4_Button2.Checked Then
				ia = InStr(_Text1_15.Text, "/")
				npsv = Val(Strings.Right(_Text1_15.Text, Len(_Text1_15.Text) - ia)) * Val(_Text1_22.Text)
				npsv = npsv + Val(st12(1, ipsv)) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(st12(0, ipsv)) - Val(_Text1_23.Text) - Val(_Text1_22.Text))
			End If
			If _Toolbar4_Button3.Checked Then
				npsv = Val(st12(1, ipsv)) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(st12(0, ipsv)) - Val(_Text1_23.Text))
			End If
			If _Toolbar4_Button4.Checked Then
				npsv = Val(st12(1, ipsv)) * Val(_Text1_23.Text)
				npsv = npsv + Val(_Text1_15.Text) * (Val(st12(0, ipsv)) - Val(_Text1_23.Text))
			End If
		End If
		
		' A fixed factor of 2.5·1.1 = 2.75 is applied, so 0.085 becomes 0.23375.
		npsv = npsv * 2.5 * 1.1
	End Sub
	
	Private Sub _Command9_12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Command9_12.Click
		
	End Sub
End Class
End Namespace
