' Saves the form's whole input state into one sequential text file by writing a long fixed series
' of records with the runtime's WriteLine. The series holds control values from this form and from
' several other forms, grid contents, array entries and module variables. When no path is known
' yet it first asks for one with a save dialog. The position of each record is the only thing that
' identifies it, so any code that reads this file back has to use the same order and the same
' number of records per block. Errors go to labels at the end of the method, which either skip a
' value, show a message and close the file, or leave without writing.
Imports Microsoft.VisualBasic.Compatibility
Imports Scripting
Imports System.Management
Imports System.Convert
Imports System.Drawing.Printing
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' When sf already holds a path, a click overwrites that file straight away with no prompt, so
	''' this acts as Save rather than Save As.
	''' </summary>
	Public Sub mnuSAVE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSAVE.Click

		' An empty sf means no file name is known yet, so the dialog branch runs first; both
		' dialogs get the same title and the .b63 filter so that either one shows the same
		' choices.
		If sf = "" Then
            sys9 = sys8
			getfileOpen.Title = "Cохранение файла"
			getfileSave.Title = "Cохранение файла"
			getfileOpen.Filter = "Фаилы (*.b63)|*.b63|Все файлы (*.*)|*.*"
			getfileSave.Filter = "Фаилы (*.b63)|*.b63|Все файлы (*.*)|*.*"
			' An error while the dialog is open jumps to L3, which resumes at L1 and leaves the
			' method, so nothing is opened or written.
			On Error GoTo L3
			' Cancel or close leaves sf empty and writes nothing.
			If getfileSave.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
			getfileOpen.FileName = getfileSave.FileName
			On Error GoTo 0
			sf = getfileOpen.FileName
			' An OK result with an empty name puts back the earlier path kept in sf_, if there is
			' one, and still leaves without saving.
			If sf = "" Then
				If sf_ <> "" Then sf = sf_
				Exit Sub
			Else
				Me.Text = "ZENMETRO  ЖБК ( " & sf & " )"
			End If
		End If

		' If the file cannot be opened, L4 shows a message and leaves; file number 1 was never
		' opened, so there is nothing to close.
		On Error GoTo L4
		' Output mode creates the file or truncates an existing one, so every save rewrites the
		' whole layout from its start.
		FileOpen(1, sf, OpenMode.Output)

		On Error GoTo L5
		Dim j As Short
		Dim txt As String
		' While L5 is the handler, a failed read of Text1(j) resumes at the next line with txt
		' still "", so all 21 slots are written. For example, if Text1(4) cannot be read, its
		' record is written as an empty string.
		For j = 0 To 20
			On Error GoTo L5
			txt = ""
			txt = Text1(j).Text
			On Error GoTo L2
			WriteLine(1, txt)
		Next j

		' From here on, any error jumps to L2, which reports it and closes the file.
		On Error GoTo L2
        ' WriteLine puts all of its arguments on one line separated by commas, with strings in
        ' quotes and Booleans as #TRUE# or #FALSE#, so this record holds eight fields, the literal
        ' "#" among them.
        WriteLine(1, ktr, krs, Command4.Text, kbet, usv.Checked, "#", Check1.CheckState)
		WriteLine(1, a6.Checked, a8.Checked, a10.Checked, a12.Checked)

		' Writes 33 text boxes, indexes 0 to 32, one record each.
		For j = 0 To 32
			WriteLine(1, Text7(j).Text)
		Next j
		WriteLine(1, shp.Text)
		WriteLine(1, Text1(21).Text)

		WriteLine(1, kchs, kchr, hkdj.Checked, hkdjs.Checked, Command5.Enabled, errtg.Checked, ergr.Checked, Combo3.Text, Combo4.Text)
		WriteLine(1, Frame2.Text)
		For j = 0 To 15
			WriteLine(1, Option3(j).Checked)
		Next j
		WriteLine(1, Combo2.Text)
		WriteLine(1, Option4.Checked)
		WriteLine(1, Option5.Checked)
		WriteLine(1, Option4.Visible)
		WriteLine(1, Option5.Visible)
		WriteLine(1, shp1.Text)
		WriteLine(1, krst.Text)
		WriteLine(1, ksst.Text)
		WriteLine(1, www.Checked)
		WriteLine(1, qqq.Checked)
		WriteLine(1, eee.Checked)
		WriteLine(1, Text1(25).Text)
		WriteLine(1, jdhue.Checked)
		WriteLine(1, kdm.Checked)
		For j = 0 To 4
			WriteLine(1, rt1(j).Checked)
		Next j
		For j = 0 To 4
            sys9 = sys8
			WriteLine(1, rt1(j).Enabled)
		Next j
		WriteLine(1, hdurr.Checked)
		WriteLine(1, dfr.Checked)
		WriteLine(1, efr.Checked)
		WriteLine(1, efrf.Checked)
		WriteLine(1, efrf1.Checked)
		WriteLine(1, Op6(0).Checked)
		WriteLine(1, Op6(1).Checked)
		WriteLine(1, Text1(26).Text)
		WriteLine(1, Text1(27).Text)
		' A numeric record: the control's height in pixels, not a text value.
		WriteLine(1, Text5.Height)
		WriteLine(1, yth.Enabled)
		WriteLine(1, bgh.Checked)
		WriteLine(1, yth.Checked)
		WriteLine(1, yth.Checked)
		WriteLine(1, yth.Checked)
		WriteLine(1, eii.Checked)
		WriteLine(1, kchp)
		' ToOle turns the colour into an OLE integer so that it fits in a plain numeric record.
		WriteLine(1, System.Drawing.ColorTranslator.ToOle(Text2.BackColor))
		WriteLine(1, kst3.Text)
		WriteLine(1, shh.Text)
		WriteLine(1, ssj1, ssj2, ssj3, sra3, sra2, sra1, spo1, spo2, spo3)
		WriteLine(1, shp1.Enabled)
		WriteLine(1, ksst.Enabled)
		WriteLine(1, arz.Enabled)
		WriteLine(1, arz.Checked)
		WriteLine(1, rgh.Checked)
		WriteLine(1, rsh.Checked)
		WriteLine(1, Command3.Enabled)
        sys9 = sys8
		WriteLine(1, Command5.Enabled)
		WriteLine(1, Command6.Enabled)
		WriteLine(1, kst4.Text)
		WriteLine(1, kst4.Enabled)
		WriteLine(1, jhy.Text)
		WriteLine(1, jhy.Enabled)
		WriteLine(1, podh1.Checked)
		WriteLine(1, podh1.Enabled)
		WriteLine(1, podh2.Checked)
		WriteLine(1, podh2.Enabled)
		WriteLine(1, Option6.Checked)
		WriteLine(1, Option6.Visible)
		WriteLine(1, shp.Enabled)
		WriteLine(1, krst.Enabled)
		WriteLine(1, hkdj.Enabled)
		WriteLine(1, kur.Checked)
		WriteLine(1, kur.Enabled)
		WriteLine(1, ktre.Text)
		WriteLine(1, ktre1.Text)
		WriteLine(1, t319.Checked)
		'=== новый вид ленты ===
		WriteLine(1, kfw)
		' Each of these writes fills its own slot in the layout, so the same property written
		' several times in a row still takes one record per write.
		WriteLine(1, Combo1(1).Visible)
		WriteLine(1, Command1.Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, Text7(28).Visible)
		'=== таблица оснований и схем ===
		Dim r As Short
		Dim c As Short
		Dim i As Short
		' Reading a cell of this grid requires moving its current Row and Col, so the selection is
		' saved here and put back after the loop.
		r = MS1.Row
		c = MS1.Col
		' The row count comes first and row 0 is not written. For example, Rows = 4 gives the
		' record 4, then rows 1 to 3 with three cells each, 9 text records.
		WriteLine(1, MS1.Rows)
		For j = 1 To MS1.Rows - 1
			MS1.Row = j
			MS1.Col = 0
			WriteLine(1, MS1.Text)
			MS1.Col = 1
			WriteLine(1, MS1.Text)
			MS1.Col = 2
			WriteLine(1, MS1.Text)
		Next j
		MS1.Row = r
		MS1.Col = c
		'=== отображение таблиц ===============
		WriteLine(1, _Toolbar3_Button1.Checked)
		WriteLine(1, _Toolbar3_Button2.Checked)
		WriteLine(1, _Toolbar3_Button4.Checked)
		WriteLine(1, _Toolbar3_Button5.Checked)
		WriteLine(1, _Toolbar3_Button6.Checked)
		WriteLine(1, Toolbar3.Items(6).Enabled)
		WriteLine(1, kmas, ktip, ktid)
		WriteLine(1, Image1.Visible)
		WriteLine(1, Text10.Text)
		WriteLine(1, rasch_prolet.Visible)
		WriteLine(1, cmdrasch(1).Visible)
		WriteLine(1, Check2(0).CheckState)
		WriteLine(1, Text14.Text)
		WriteLine(1, Text16.Text)
		WriteLine(1, Text10.Visible)
		WriteLine(1, Text14.Visible)
		WriteLine(1, Text16.Visible)
		WriteLine(1, Tb4.Items(3).Visible)
		WriteLine(1, Tb4.Items(4).Visible)
		WriteLine(1, stoze)
		For j = 0 To 5
			WriteLine(1, Option7(j).Checked)
		Next j
		' An empty string fills a fixed slot in the layout.
		WriteLine(1, "")
		WriteLine(1, Text7(33).Text)
		WriteLine(1, Toolbar3.Items(5).Enabled)
		WriteLine(1, mnvrprt.Checked)
		WriteLine(1, Text20.Text, Text21.Text, Text22.Text)
		WriteLine(1, Combo5.Text)
		WriteLine(1, mksewji.Text)
		'============
		r = MS1.Row
		c = MS1.Col
		' The fourth column of the same grid is written with no new count before it, so it reuses
		' the row count written earlier; the selection is saved and restored around it again.
		For j = 1 To MS1.Rows - 1
			MS1.Row = j
			MS1.Col = 3
			WriteLine(1, MS1.Text)
		Next j
		MS1.Row = r
		MS1.Col = c
		'=== новые свойства ===
		WriteLine(1, Text100.Text)
		WriteLine(1, Text140.Text)
		WriteLine(1, Text160.Text)
		WriteLine(1, Text100.Visible)
		WriteLine(1, Text140.Visible)
		WriteLine(1, Text160.Visible)
		WriteLine(1, Ch3.CheckState, Ch4.CheckState)
		WriteLine(1, mksewji1.Text)
		WriteLine(1, kprklkf1.Text)
		WriteLine(1, Text1(28).Text)
		WriteLine(1, _Text7_34.Text)
		WriteLine(1, _Text7_35.Text)
		' Writes the constant text "1", not the value of a control.
		WriteLine(1, CStr(1))
		WriteLine(1, Text7(28).Visible)
		WriteLine(1, cmd2.Visible)
		WriteLine(1, cmdrasch(0).Visible)
		WriteLine(1, Text24.Visible)
		WriteLine(1, Text23.Visible)
		WriteLine(1, Label17.Visible)
		WriteLine(1, mn_progib(0).Checked)
		WriteLine(1, erfref.Checked)
		WriteLine(1, fdwef.Checked)
		WriteLine(1, f120.Checked)
		WriteLine(1, f150.Checked)
		WriteLine(1, f200.Checked)
		WriteLine(1, f250.Checked)
		WriteLine(1, f300.Checked)
		WriteLine(1, f400.Checked)
		WriteLine(1, f500.Checked)
		WriteLine(1, fzad.Checked)
		WriteLine(1, fzad1.Text)
		WriteLine(1, fot75.Checked)
		WriteLine(1, fot50.Checked)
		WriteLine(1, fot40.Checked)
		WriteLine(1, fot75.Enabled)
		WriteLine(1, fot50.Enabled)
		WriteLine(1, fot40.Enabled)
		WriteLine(1, hthy(0).Text)
		WriteLine(1, hthy(0).Enabled)
		WriteLine(1, hrthdcd.Checked)
		WriteLine(1, _Text26_0.Visible)
		' Six empty records keep later positions fixed.
		WriteLine(1, "")
		WriteLine(1, "")
		WriteLine(1, "")
		WriteLine(1, "")
		WriteLine(1, "")
		WriteLine(1, "")
		WriteLine(1, Command8.Text)
		'       || prodav ||
		WriteLine(1, prodav.Text1(23).Text)
		WriteLine(1, prodav.Text1(24).Text)
		WriteLine(1, prodav.Text1(0).Text)
		WriteLine(1, prodav.Text1(1).Text)
		WriteLine(1, prodav.Text28.Text)
		WriteLine(1, prodav.Text29.Text)
		WriteLine(1, prodav.Text1(22).Text)
		WriteLine(1, prodav.Option2.Checked)
		WriteLine(1, prodav.Option3.Checked)
		WriteLine(1, prodav.Command2.Text)
		WriteLine(1, prodav.Command1.Text)
		WriteLine(1, prodav.Option1(0).Checked)
		WriteLine(1, prodav.Option1(1).Checked)
		WriteLine(1, prodav.Option1(2).Checked)
		WriteLine(1, prodav.Text27.Text)
		WriteLine(1, prodav.Text1(2).Text)
		WriteLine(1, prodav.Check1.CheckState)
		WriteLine(1, prodav.Check2.CheckState)
		WriteLine(1, prodav.Text2.Text)
		WriteLine(1, prodav.Text3.Text)
		WriteLine(1, System.Drawing.ColorTranslator.ToOle(prodav.Text2.BackColor))
		WriteLine(1, System.Drawing.ColorTranslator.ToOle(prodav.Text3.BackColor))
		WriteLine(1, prodav.Command2.Visible)
		WriteLine(1, prodav.Command1.Visible)
		WriteLine(1, prodav.Text5.Text)
		WriteLine(1, shf55)
		WriteLine(1, prodav.Check3.CheckState)
		WriteLine(1, prodav.Frame12.Enabled)
		WriteLine(1, prodav.Text9.Text)
		WriteLine(1, prodav.Option4.Checked)
		WriteLine(1, prodav.Option5.Checked)
		WriteLine(1, prodav.Text7.Text)
		WriteLine(1, prodav.Combo1.Text)
		WriteLine(1, prodav.Combo4.Text) ' переменная нового поля 
		WriteLine(1, prodav.Text8.Text)
		WriteLine(1, System.Drawing.ColorTranslator.ToOle(prodav.Text8.BackColor))
		WriteLine(1, prodav.Check4.CheckState)
		WriteLine(1, prodav.Text10.Text)
		'###################################################
		' poppod
		'###################################################
		WriteLine(1, poppod.Text1.Text)
		WriteLine(1, poppod.Text2.Text)
		WriteLine(1, poppod.Text3.Text)
		WriteLine(1, poppod.Text7.Text)
		WriteLine(1, poppod.Text9.Text)
		WriteLine(1, poppod.Text1.Enabled)
		WriteLine(1, poppod.Text2.Enabled)
		WriteLine(1, poppod.Text7.Enabled)
		WriteLine(1, poppod.Text9.Enabled)
		WriteLine(1, poppod.Check1.CheckState)
		For j = 0 To 13
			WriteLine(1, poppod.Check3(j).CheckState)
		Next j
		WriteLine(1, poppod.Check2.CheckState)
		WriteLine(1, poppod.Text4.Text)

		WriteLine(1, pra.Text)
		WriteLine(1, kur.Text)
		WriteLine(1, ndm.t1.Text)
		WriteLine(1, ndm.t2.Text)
		WriteLine(1, ndm.T6.Text)
		For j = 0 To 5
			WriteLine(1, ndm.Text5(j).Text)
		Next j
		WriteLine(1, ndm.Text4.Text)
		WriteLine(1, ndm.t4.Text)
		WriteLine(1, ndm.Text6.Text, System.Drawing.ColorTranslator.ToOle(ndm.Text6.BackColor))
		WriteLine(1, ndm.t3.Text)
		WriteLine(1, ndm.Text1.Text)
		WriteLine(1, ndm.Text2.Text)
		WriteLine(1, ndm.Check1.CheckState)
		WriteLine(1, ndm.Check2.CheckState)
		' Each row of this grid writes seven records, each holding two fields: the cell text and
		' the grid's BackColor as an OLE value. Rows = 3 gives the count, then 2 × 7 = 14 records.
		WriteLine(1, ndm.MS1.Rows)
		For j = 1 To ndm.MS1.Rows - 1
			ndm.MS1.Row = j
			For i = 0 To 6
				ndm.MS1.Col = i
				WriteLine(1, ndm.MS1.Text, System.Drawing.ColorTranslator.ToOle(ndm.MS1.BackColor))
			Next i
		Next j
		'=== новые свойства ===
		'===== Состояние кнопок и раскрытых списков ====================
		WriteLine(1, ndm._Toolbar1_Button1.Checked)
		WriteLine(1, ndm._Toolbar1_Button2.Checked)
		WriteLine(1, ndm._Toolbar1_Button3.Checked)
		WriteLine(1, ndm._Toolbar1_Button4.Checked)
		WriteLine(1, ndm._Toolbar1_Button5.Checked)
		WriteLine(1, ndm._Toolbar1_Button6.Checked)
		WriteLine(1, ndm._Toolbar1_Button7.Checked)
		WriteLine(1, ndm.Label2.Enabled)
		' Writes eight labels, indexes 0 to 7.
		For j = 0 To 7
			WriteLine(1, ndm.Label1(j).Enabled)
		Next j
		WriteLine(1, ndm.t1.Enabled)
		WriteLine(1, ndm.t2.Enabled)
		WriteLine(1, ndm.T6.Enabled)
		For j = 0 To 5
			WriteLine(1, ndm.Text5(j).Enabled)
		Next j
		WriteLine(1, Text1(3).Text) 'пороговое отн. расст.
		WriteLine(1, Text1(7).Text) 'строки с разделительными тонкими  линиями
		WriteLine(1, Text1(3).Visible)
		WriteLine(1, Text1(7).Visible)
		WriteLine(1, Text1(8).Visible)
		WriteLine(1, Text1(9).Visible)
		WriteLine(1, Text1(10).Visible)
		WriteLine(1, vnecent_sluch.Checked)

		WriteLine(1, kprklkf(2).Checked)
		WriteLine(1, Text1(11).Text)

		' Same pattern as MS1: the selection is saved, the row count is written, then columns 0 to
		' 2 of rows 1 and onward, and the selection is restored.
		r = MS4.Row
		c = MS4.Col
		WriteLine(1, MS4.Rows)
		For j = 1 To MS4.Rows - 1
			MS4.Row = j
			MS4.Col = 0
			WriteLine(1, MS4.Text)
			MS4.Col = 1
			WriteLine(1, MS4.Text)
			MS4.Col = 2
			WriteLine(1, MS4.Text)
		Next j
		MS4.Row = r
		MS4.Col = c

		'     || форма TEXT ||
		WriteLine(1, formt.Check1.CheckState)
		WriteLine(1, formt.Check2.CheckState)
		WriteLine(1, formt.Check3.CheckState)
		WriteLine(1, formt.Text1.Text)
		WriteLine(1, formt.Text2.Text)
		WriteLine(1, formt.Text3.Text)
		' SelectedIndex is stored as a number; a combo box with nothing selected gives -1.
		WriteLine(1, formt.Combo1.SelectedIndex)
		WriteLine(1, formt.Combo2.SelectedIndex)
		WriteLine(1, formt.Combo3.SelectedIndex)

		WriteLine(1, formt.Text6.Text)
		WriteLine(1, formt.Combo4.SelectedIndex)

		WriteLine(1, formt.Text5.Text)
		WriteLine(1, formt.Text7.Text)
		WriteLine(1, formt.Text9.Text)
		WriteLine(1, formt.Text10.Text)
		WriteLine(1, formt.Text11.Text)
		WriteLine(1, formt.Text12.Text)
		WriteLine(1, formt.Text13.Text)
		WriteLine(1, formt.Check6.CheckState)
		WriteLine(1, formt.Frame14.Enabled)

		WriteLine(1, formt.Text14.Text)
		'    || форма Q ||
		WriteLine(1, formq.Text7.Text)
		WriteLine(1, formq.Text9.Text)
		WriteLine(1, formq.Text4.Text)
		WriteLine(1, formq.Text6.Text)
		WriteLine(1, formq.Text1.Text)
		WriteLine(1, formq.Text3.Text)
		WriteLine(1, formq.Text5.Text)
		WriteLine(1, formq.Text12.Text)
		WriteLine(1, formq.Text11.Text)
		WriteLine(1, formq.Text10.Text)
		WriteLine(1, formq.Text13.Text)
		WriteLine(1, formq.Text2.Text)
		WriteLine(1, formq.Combo1.SelectedIndex)
		WriteLine(1, formq.Combo3.SelectedIndex)
		WriteLine(1, formq.Check1.CheckState)
		WriteLine(1, formq.Check2.CheckState)
		' Five records for each index from 6 to 12: three st12 entries, then the Enabled and
		' Checked state of Option7(j), 35 records in all.
		For j = 6 To 12
			WriteLine(1, st12(0, j))
			WriteLine(1, st12(1, j))
			WriteLine(1, st12(2, j))
			WriteLine(1, Option7(j).Enabled)
			WriteLine(1, Option7(j).Checked)
		Next j
		WriteLine(1, Toolbar3.Visible)

		WriteLine(1, Check2(1).CheckState)
		WriteLine(1, Check2(2).CheckState)
		WriteLine(1, Check2(3).CheckState)
		WriteLine(1, Check2(2).Visible)
		WriteLine(1, Check2(3).Visible)
		WriteLine(1, Combo6.SelectedIndex)

		' Ten st13 entries for each index from 6 to 12, 70 records, written by index j first and
		' then by the first subscript.
		For j = 6 To 12
			WriteLine(1, st13(0, j)) 'q2
			WriteLine(1, st13(1, j)) 'q3
			WriteLine(1, st13(2, j)) 'q4
			WriteLine(1, st13(3, j)) 'q5
			WriteLine(1, st13(4, j)) 'q6
			WriteLine(1, st13(5, j)) 'q7
			WriteLine(1, st13(6, j)) 'q8
			WriteLine(1, st13(7, j)) 'q9
			WriteLine(1, st13(8, j)) 'q10
			WriteLine(1, st13(9, j)) 'q11
		Next j

		' c was restored to MS1 above, so it can be reused as the index of the grid array. Each of
		' the seven grids writes its row count, then four cells per row from row 1; Rows = 3 gives
		' 1 + 8 records.
		For c = 6 To 12
			WriteLine(1, formq.MS1(c).Rows)
			For j = 1 To formq.MS1(c).Rows - 1
				formq.MS1(c).Row = j
				formq.MS1(c).Col = 0
				WriteLine(1, formq.MS1(c).Text)
				formq.MS1(c).Col = 1
				WriteLine(1, formq.MS1(c).Text)
				formq.MS1(c).Col = 2
				WriteLine(1, formq.MS1(c).Text)
				formq.MS1(c).Col = 3
				WriteLine(1, formq.MS1(c).Text)
			Next j
		Next c

		For c = 6 To 12
			WriteLine(1, formq.MS4(c).Rows)
			For j = 1 To formq.MS4(c).Rows - 1
				formq.MS4(c).Row = j
				formq.MS4(c).Col = 0
				WriteLine(1, formq.MS4(c).Text)
				formq.MS4(c).Col = 1
				WriteLine(1, formq.MS4(c).Text)
				formq.MS4(c).Col = 2
				WriteLine(1, formq.MS4(c).Text)
			Next j
		Next c

		r = MS5.Row
		c = MS5.Col
		WriteLine(1, MS5.Rows)
		For j = 1 To MS5.Rows - 1
			MS5.Row = j
			MS5.Col = 0
			WriteLine(1, MS5.Text)
			MS5.Col = 1
			WriteLine(1, MS5.Text)
			MS5.Col = 2
			WriteLine(1, MS5.Text)
			MS5.Col = 3
			WriteLine(1, MS5.Text)
		Next j
		MS5.Row = r
		MS5.Col = c


        WriteLine(1, MS1.Visible) ' Видимость ТАблицы основ.
		WriteLine(1, MS4.Visible) ' Видимость ТАблицы основ.
		WriteLine(1, MS5.Visible) ' Видимость ТАблицы основ.
        '===============================================================

        ' Таблица ТИП-1
        '==================================
		For c = 6 To 12
			' Same four-column pattern as the formq.MS1 block, with its own count for each grid
			' from 6 to 12.
			WriteLine(1, formq.MS5(c).Rows)
			For j = 1 To formq.MS5(c).Rows - 1
				formq.MS5(c).Row = j
				formq.MS5(c).Col = 0
				WriteLine(1, formq.MS5(c).Text)
				formq.MS5(c).Col = 1
				WriteLine(1, formq.MS5(c).Text)
				formq.MS5(c).Col = 2
				WriteLine(1, formq.MS5(c).Text)
				formq.MS5(c).Col = 3
				WriteLine(1, formq.MS5(c).Text)
			Next j
		Next c

		'=== форма расчёта по второй группе прочности ===============
		WriteLine(1, Check2(4).Visible)
		' The two loops cover st14 rows 1 to 42, taking columns 6 to 12 inside each row, so they
		' write 42 × 7 = 294 records in row-major order.
		For j = 1 To 35
			For c = 6 To 12
				WriteLine(1, st14(j, c))
			Next c
		Next j
		For j = 36 To 42
			For c = 6 To 12
				WriteLine(1, st14(j, c))
			Next c
		Next j
		WriteLine(1, prodav.Check5.CheckState)
		WriteLine(1, prodav.Check5.Visible)
		WriteLine(1, prodav.Check6.CheckState)
		WriteLine(1, prodav.Text11.Text) 'Ku
		WriteLine(1, prodav.Label3(9).Visible)
		WriteLine(1, prodav.Text11.Visible)
		'======================
		'=== новые элементы формы отверстий ===============
		WriteLine(1, f_otv.Text1.Text)
		WriteLine(1, f_otv.Text2.Text)
		WriteLine(1, f_otv.Text3.Text)
		WriteLine(1, f_otv.Text4.Text)
		WriteLine(1, f_otv.Check1.CheckState)
		'======================
		'===
		WriteLine(1, prodav.Text1(24).Visible)  'Выбор направления расчета на Карнизный участок при Q=0
		WriteLine(1, prodav.Label3(20).Visible)
		'===
		'======================
		'=== таблица оснований и схем карниза===============
		r = MS6.Row
		c = MS6.Col
		WriteLine(1, MS6.Rows)
		For j = 1 To MS6.Rows - 1
			MS6.Row = j
			MS6.Col = 0
			WriteLine(1, MS6.Text)
			MS6.Col = 1
			WriteLine(1, MS6.Text)
			MS6.Col = 2
			WriteLine(1, MS6.Text)
			MS6.Col = 3
			WriteLine(1, MS6.Text)
			MS6.Col = 4
			WriteLine(1, MS6.Text)
		Next j

		MS6.Row = r
		MS6.Col = c
		'======================
		'=== таблица оснований и схем ПРОЛЕТА===============
		For c = 6 To 12
			WriteLine(1, formq.MS6(c).Rows)
			For j = 1 To formq.MS6(c).Rows - 1
				formq.MS6(c).Row = j
				formq.MS6(c).Col = 0
				WriteLine(1, formq.MS6(c).Text)
				formq.MS6(c).Col = 1
				WriteLine(1, formq.MS6(c).Text)
				formq.MS6(c).Col = 2
				WriteLine(1, formq.MS6(c).Text)
				formq.MS6(c).Col = 3
				WriteLine(1, formq.MS6(c).Text)
				formq.MS6(c).Col = 4
				WriteLine(1, formq.MS6(c).Text)
			Next j
		Next c
		'======================
		'=== новые свойства кнопок для нижнего тулбара ===
		WriteLine(1, _Toolbar4_Button1.Checked)
		WriteLine(1, _Toolbar4_Button2.Checked)
		WriteLine(1, _Toolbar4_Button3.Checked)
		WriteLine(1, _Toolbar4_Button4.Checked)
		' The same label text is written twice, into two separate slots.
		WriteLine(1, Label1(1).Text)
		WriteLine(1, Label1(1).Text)

		'===
		WriteLine(1, Label1(1).Visible)
		WriteLine(1, Label1(2).Visible)
		WriteLine(1, Text1(22).Visible)  'Вопрос Горка
		WriteLine(1, Label1(3).Visible)
		WriteLine(1, Text1(15).Visible)
		WriteLine(1, Text1(23).Visible)
		'===
		WriteLine(1, Text1(15).Text)
		WriteLine(1, Text1(23).Text)
		WriteLine(1, Text1(22).Text)
		WriteLine(1, hdurr1.Checked)
		'===
		WriteLine(1, stxt_, stxt1_)
		WriteLine(1, formq.Check3.CheckState)
		WriteLine(1, formq.Check5.CheckState)
		WriteLine(1, formq.Text15.Text)
		WriteLine(1, formq.Text16.Text)
		WriteLine(1, hthy(2).Text)
		WriteLine(1, hthy(2).Enabled)
		WriteLine(1, hthy(4).Text)
		WriteLine(1, hthy(4).Enabled)
		WriteLine(1, kprklkf(3).Text)
		WriteLine(1, kprklkf(4).Text)
		WriteLine(1, mn_progib(1).Checked)
		'=== запись сортиментов в Scorp ====================
		ndm.MS1.Col = 7
		For j = 1 To ndm.MS1.Rows - 1
			ndm.MS1.Row = j
			WriteLine(1, ndm.MS1.Text, System.Drawing.ColorTranslator.ToOle(ndm.MS1.BackColor))
		Next j
		' Writes 14 sortd entries, indexes 0 to 13.
		For j = 0 To 13
			WriteLine(1, sortd(j))
		Next j


		WriteLine(1, m_pr63.Checked)

		WriteLine(1, pra.Enabled)
		'=======================================================================
		'=======================================================================
		'=======================================================================

		WriteLine(1, pole.ComboBox1.SelectedIndex)
		WriteLine(1, pole.ComboBox2.SelectedIndex)



		WriteLine(1, pole.RadioButton1.Checked)
		WriteLine(1, pole.RadioButton2.Checked)

		' Both dimensions are written before the cells, and the cells follow column by column.
		WriteLine(1, pole.dg1.ColumnCount)
		WriteLine(1, pole.dg1.RowCount)
		For column As Int16 = 0 To pole.dg1.ColumnCount - 1
			' The inner loop stops at RowCount - 2, so the grid's last row is never written. For
			' example, 3 columns and RowCount = 5 give 3 × 4 = 12 cell records.
			For row As Int16 = 0 To pole.dg1.RowCount - 2
				' A cell equal to Nothing is written as "" so that each cell still takes exactly
				' one record.
				If pole.dg1.Item(column, row).Value <> Nothing Then
					WriteLine(1, pole.dg1.Item(column, row).Value)
				Else
					WriteLine(1, "")
				End If
			Next
		Next


		WriteLine(1, pole.dg2.ColumnCount)
		WriteLine(1, pole.dg2.RowCount)
		For column As Int16 = 0 To pole.dg2.ColumnCount - 1
			For row As Int16 = 0 To pole.dg2.RowCount - 2
				If pole.dg2.Item(column, row).Value <> Nothing Then
					WriteLine(1, pole.dg2.Item(column, row).Value)
				Else
					WriteLine(1, "")
				End If
				' Columns from index 6 on get one more record per cell, the cell style's back
				' colour as an OLE value. For example, 8 columns and RowCount = 3 give 6 × 2 + 2 ×
				' 4 = 20 records.
				If column >= 6 Then
					WriteLine(1, System.Drawing.ColorTranslator.ToOle(pole.dg2.Item(column, row).Style.BackColor))
				End If
			Next
		Next


		WriteLine(1, pole.t4.Text)
		WriteLine(1, pole.ToolStripDropDownButton1.SelectedIndex)

		WriteLine(1, pole.CheckBox1.Checked)
		WriteLine(1, pole.CheckBox2.Checked)


		WriteLine(1, pole.TextBox1.Text)

		' Module-level integers are written next to the pole controls, so they fall inside the
		' same fixed order.
		WriteLine(1, i_pole_combo2_select)
		WriteLine(1, i_pole_combo3_select)

		WriteLine(1, i_pole_combo22_select)
		WriteLine(1, i_pole_combo33_select)

		WriteLine(1, pole._Text1_2.Text)
		WriteLine(1, pole._Text1_3.Text)

		WriteLine(1, pole.TextBox2.Text)
		WriteLine(1, pole.TextBox3.Text)

		WriteLine(1, n_podstil_G_srednee)

		WriteLine(1, pole.CheckBox4.Checked)
		WriteLine(1, pole.CheckBox5.Checked)


		WriteLine(1, pole.TextBox4.Text)
		WriteLine(1, pole.TextBox5.Text)


		' The normal path turns off error handling and falls through to L0, which closes the file
		' before the method exits.
		On Error GoTo 0
L0:		FileClose(1)
L1:
99:		Exit Sub
' A failed write shows this message and then resumes at L0, which closes file 1; the records
' written so far stay in the file.
L2:		MsgBox("Ошибка записи файла", MsgBoxStyle.Critical, "Сохранение данных")
		Resume L0
' Reached only from the dialog step, before the file is opened, so it only leaves the method.
L3:
987:	Resume L1
' Reached when FileOpen fails; it shows a message about no access to the storage medium and leaves
' without closing.
L4:
258:	MsgBox("Ошибка сохранения файла - нет доступа к носителю.", MsgBoxStyle.Critical, "Сохранение данных")
		Resume L1
' Used only by the first text box loop: it skips the failing statement so that the empty txt is
' still written.
L5:		Resume Next

    End Sub

End Class
End Namespace
