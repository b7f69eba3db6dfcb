' Builds and edits a table of reinforcing bars for a cross-section in grid MS1: each data row
' holds a row number, X and Y offsets, a bar diameter, Rs and Rsc copied from the balka form's
' combos, and a column-7 value picked via less_. Bars are added as a vertical row, a horizontal
' row or a ring, each asking for its inputs with InputBox and inserting rows just above the grid's
' trailing empty row; label clicks delete a row, clear the table or overwrite Rs, Rsc or Es,ult in
' every row. less_ must run right before column 7 is filled, because it sets the shared fields
' ktra1 and les1 that are read next. Text10 acts as a command channel: writing "s" or "s1" into it
' runs a calculation or a ring layout and writes a reply back. When the assembly is named ndm_sys
' the form stays hidden and takes its ring inputs from the command line.
Option Strict Off
Option Explicit On
Namespace TALDELIX
Partial Friend Class ndm
	Inherits System.Windows.Forms.Form
	
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents Command4 As System.Windows.Forms.Button
	''' <summary>
	''' Row 0 is a header and the last row is kept empty for new input, so data rows run from 1 to
	''' Rows - 2. Columns: 0 row number, 1 X, 2 Y, 3 diameter, 5 Rs, 6 Rsc, 7 the value chosen via
	''' less_; column 4 is only cleared, text and back colour, after a row deletion.
	''' </summary>
	Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents t3 As System.Windows.Forms.TextBox
	Public WithEvents t2 As System.Windows.Forms.TextBox
	Public WithEvents t1 As System.Windows.Forms.TextBox
	Public WithEvents _Toolbar1_Button4 As System.Windows.Forms.ToolStripButton
	Public WithEvents Toolbar1 As System.Windows.Forms.ToolStrip
	''' <summary>
	''' In horizontal-row mode the section width is the sum of Text5(1) to Text5(3); Text5(4) is the
	''' element checked against the 300 mm demo limit.
	''' </summary>
	Public WithEvents Text5 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	
	''' <summary>
	''' Set by less_: 1 when balka.Combo2 text contains one of its substrings, else 0; selects how
	''' column 7 is filled.
	''' </summary>
	Dim ktra1 As Short
	''' <summary>
	''' Divisor set by less_ together with ktra1; only used when ktra1 is 1.
	''' </summary>
	Dim les1 As Integer
	
	
	Private Sub ris_contr()
		
	End Sub
	
	''' <summary>
	''' Adds a vertical row of bars at a fixed X, spread evenly along Y over the section height in
	''' t1 with a given cover from each face; any prompt left empty or zero cancels before the grid
	''' is touched.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim j As Short
		Dim i2, j1 As Short
		Dim ss1, ss2, ss3 As String
		ss = InputBox("Задайте привязку Х для оси стержней вертикального ряда от центра сечения, мм", "Стержни",  , -1, -1)
		If ss = "" Then Exit Sub
		ss1 = InputBox("Задайте количество стержней, шт.", "Стержни",  , -1, -1)
		If Val(ss1) = 0 Then Exit Sub
		ss3 = InputBox("Задайте диаметр стержней, мм", "Стержни",  , -1, -1)
		If Val(ss3) = 0 Then Exit Sub
		ss2 = InputBox("Задайте расстояние по Y от боковой грани до оси крайнего стержня, мм", "Стержни",  , -1, -1)
		If Val(ss2) = 0 Then Exit Sub
		' First bar sits at -height/2 + cover and the step is (height - 2*cover)/(count - 1); e.g.
		' height 400, cover 50, 4 bars gives start -150, step 100, so Y = -150, -50, 50, 150.
		i2 = Val(t1.Text) / (-2) + Val(ss2)
		j1 = Val(t1.Text) - Val(ss2) * 2
		If Val(ss1) > 1 Then
			' j1 is Short, so the step is rounded to a whole millimetre, e.g. 300/7 becomes 43,
			' and the last bar can miss the far cover position slightly.
			j1 = j1 / (Val(ss1) - 1)
		Else
			j1 = 0
		End If
		For j = 1 To Val(ss1)
			' Growing the grid first and writing into row Rows - 2 fills the old empty row and
			' leaves a fresh empty row at the end.
			MS1.Rows = MS1.Rows + 1
			MS1.Row = MS1.Rows - 2
			
			MS1.Col = 0
			MS1.Text = Str(MS1.Row)
			
			MS1.Col = 1
			MS1.Text = ss
			
			MS1.Col = 2
			MS1.Text = Str(i2)
			i2 = i2 + j1
			
			MS1.Col = 3
			MS1.Text = ss3
			
			MS1.Col = 5
			MS1.Text = Format(Val(balka.Combo2.Text), "0")
			MS1.Col = 6
			MS1.Text = Format(Val(balka.Combo3.Text), "0")
			
			' Must precede column 7, since ktra1 and les1 are set here for the current
			' balka.Combo2 text.
			Call less_()
			MS1.Col = 7
			If ktra1 = 0 Then MS1.Text = "0.025"
			If ktra1 = 1 Then
				Dim i1m As Short
				Dim sm As String
				' Column 7 becomes the leading number of balka.Combo2 divided by les1; e.g. 3600 /
				' 509858 formats as 0.0071.
				sm = Format((Val(balka.Combo2.Text) / les1), "0.00##")
				i1m = InStr(1, sm, ",", CompareMethod.Text)
				' Format follows the current culture and may produce a decimal comma; the first
				' comma is swapped for a dot so Val, which reads only dots, can parse the cell
				' later.
				If i1m > 0 Then sm = Microsoft.VisualBasic.Left(sm, i1m - 1) & "." & Microsoft.VisualBasic.Right(sm, Len(sm) - i1m)
				MS1.Text = sm
			End If
			
		Next j
		
	End Sub
	
	''' <summary>
	''' Checks run in sequence, so when several substrings occur the last matching check decides;
	''' with no match les1 stays 2039432 and ktra1 stays 0.
	''' </summary>
	Private Sub less_()
		
		les1 = 2039432
		ktra1 = 0
		' InStr positions are 1-based, so > 1 ignores a match starting at the very first character
		' of the text.
		If InStr(1, balka.Combo2.Text, "АСК")> 1 Then
			les1 = 509858
			ktra1 = 1
		End If
		If InStr(1, balka.Combo2.Text, "АБК")> 1 Then
			les1 = 509858
			ktra1 = 1
		End If
		If InStr(1, balka.Combo2.Text, "АУК")> 1 Then
			les1 = 1325631
			ktra1 = 1
		End If
		If InStr(1, balka.Combo2.Text, "ААК")> 1 Then
			les1 = 713801
			ktra1 = 1
		End If
		If InStr(1, balka.Combo2.Text, "АКК")> 1 Then
			les1 = 1019716
			ktra1 = 1
		End If
		
	End Sub
	
	''' <summary>
	''' Same flow as Command2_Click with the axes swapped: the prompted value is Y and the bars
	''' spread along X over the section width with the given cover.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim j As Short
		Dim i2, j1 As Short
		Dim ss1, ss2, ss3 As String
		ss = InputBox("Задайте привязку Y для оси стержней горизонтального ряда от центра сечения, мм", "Стержни",  , -1, -1)
		If ss = "" Then Exit Sub
		ss1 = InputBox("Задайте количество стержней, шт.", "Стержни",  , -1, -1)
		If Val(ss1) = 0 Then Exit Sub
		ss3 = InputBox("Задайте диаметр стержней, мм", "Стержни",  , -1, -1)
		If Val(ss3) = 0 Then Exit Sub
		ss2 = InputBox("Задайте расстояние по Х от боковой грани до оси крайнего стержня, мм", "Стержни",  , -1, -1)
		If Val(ss2) = 0 Then Exit Sub
		' With toolbar button 4 checked the width is the sum of three Text5 fields instead of t2;
		' e.g. 200 + 100 + 200 with cover 50 starts at -200.
		If _Toolbar1_Button4.Checked Then
			i2 = (Val(Text5(1).Text) + Val(Text5(2).Text) + Val(Text5(3).Text)) / (-2) + Val(ss2)
			j1 = Val(Text5(1).Text) + Val(Text5(2).Text) + Val(Text5(3).Text) - Val(ss2) * 2
		Else
			i2 = Val(t2.Text) / (-2) + Val(ss2)
			j1 = Val(t2.Text) - Val(ss2) * 2
		End If
		
		
		If Val(ss1) > 1 Then
			j1 = j1 / (Val(ss1) - 1)
		Else
			j1 = 0
		End If
		For j = 1 To Val(ss1)
			MS1.Rows = MS1.Rows + 1
			MS1.Row = MS1.Rows - 2
			
			MS1.Col = 0
			MS1.Text = Str(MS1.Row)
			
			MS1.Col = 1
			MS1.Text = Str(i2)
			i2 = i2 + j1
			
			MS1.Col = 2
			MS1.Text = ss
			
			MS1.Col = 3
			MS1.Text = ss3
			
			MS1.Col = 5
			MS1.Text = Format(Val(balka.Combo2.Text), "0")
			MS1.Col = 6
			MS1.Text = Format(Val(balka.Combo3.Text), "0")
			
			Call less_()
			MS1.Col = 7
			If ktra1 = 0 Then MS1.Text = "0.025"
			If ktra1 = 1 Then
				Dim i1m As Short
				Dim sm As String
				sm = Format((Val(balka.Combo2.Text) / les1), "0.00##")
				i1m = InStr(1, sm, ",", CompareMethod.Text)
				If i1m > 0 Then sm = Microsoft.VisualBasic.Left(sm, i1m - 1) & "." & Microsoft.VisualBasic.Right(sm, Len(sm) - i1m)
				MS1.Text = sm
			End If
			
		Next j
		
	End Sub
	
	''' <summary>
	''' Adds bars evenly on a circle; X uses the sine and Y the cosine of the angle, so angle 0
	''' points along +Y.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim j As Short
		Dim alfa As Single
		Dim ss2, ss3, ss4 As String
		' When the program was started with arguments, the ring comes from shared values instead
		' of prompts; for any argument other than "fund" the circle diameter is reduced by twice
		' balka.Text1(20) times 10.
		If Command() <> "" Then
			If Command() <> "fund" Then ss = Str(i_bur_d_ndm - Val(balka.Text1(20).Text) * 10 * 2)
			If Command() = "fund" Then ss = Str(i_bur_d_ndm)
			ss3 = Str(i_bur_kol_ndm)
			ss2 = Str(i_bur_diam_ndm)
			ss4 = Str(jugol)
		Else
			ss = InputBox("Задайте диаметр окружности по осям стержней, мм", "Стержни",  , -1, -1)
			If ss = "" Then Exit Sub
			ss3 = InputBox("Задайте количество стержней, шт.", "Стержни",  , -1, -1)
			If Val(ss3) = 0 Then Exit Sub
			ss2 = InputBox("Задайте диаметр стержней, мм", "Стержни",  , -1, -1)
			If Val(ss2) = 0 Then Exit Sub
			ss4 = InputBox("Задайте угол поворота до первого стержня (0 < угол <= 90), градусы", "Стержни", "0", -1, -1)
			' Angles outside 0 to 90 cancel; 0 itself is accepted even though the prompt says
			' greater than 0.
			If Val(ss4) < 0 Or Val(ss4) > 90 Then Exit Sub
		End If
		alfa = 0
		For j = 1 To Val(ss3)
			MS1.Rows = MS1.Rows + 1
			MS1.Row = MS1.Rows - 2
			
			MS1.Col = 0
			MS1.Text = Str(MS1.Row)
			
			MS1.Col = 1
			' Example: diameter 500, 4 bars, start 0 gives (0, 250), (250, 0), (0, -250), (-250,
			' 0); CShort rounds each coordinate to whole millimetres.
			MS1.Text = Format(CShort(Val(ss) / 2 * Math.Sin(((alfa) + Val(ss4)) * 3.1415 / 180)), "0")
			
			MS1.Col = 2
			MS1.Text = Format(CShort(Val(ss) / 2 * Math.Cos(((alfa) + Val(ss4)) * 3.1415 / 180)), "0")
			
			MS1.Col = 3
			MS1.Text = ss2
			
			MS1.Col = 5
			MS1.Text = Format(Val(balka.Combo2.Text), "0")
			MS1.Col = 6
			MS1.Text = Format(Val(balka.Combo3.Text), "0")
			' Each bar advances by 360/count degrees from the starting angle.
			alfa = alfa + 360 / Val(ss3)
			Call less_()
			MS1.Col = 7
			If ktra1 = 0 Then MS1.Text = "0.025"
			If ktra1 = 1 Then
				Dim i1m As Short
				Dim sm As String
				sm = Format((Val(balka.Combo2.Text) / les1), "0.00##")
				i1m = InStr(1, sm, ",", CompareMethod.Text)
				If i1m > 0 Then sm = Microsoft.VisualBasic.Left(sm, i1m - 1) & "." & Microsoft.VisualBasic.Right(sm, Len(sm) - i1m)
				MS1.Text = sm
			End If
		Next j
		
	End Sub
	
	''' <summary>
	''' As the hidden ndm_sys process the form hides itself again every time it is activated.
	''' </summary>
	Private Sub ndm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
			Me.Visible = False
			
		End If
	End Sub
	
	''' <summary>
	''' Closing with Text7 empty is cancelled, so the form only hides and keeps its grid; in both
	''' cases focus returns to balka.
	''' </summary>
	Private Sub ndm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Me.Visible = False
		If Text7.Text = "" Then
			e.Cancel = True
			balka.Activate()
		Else
			balka.Activate()
		End If
	End Sub
	
	Private Sub ndm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' An ndm_sys process started without arguments quits at once.
		If Command() = "" And LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
			End
		End If
		' kaktiv marks the one-time setup as done, so later loads skip it.
		If kaktiv = 1 Then
			Exit Sub
		End If
		
		If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
			
			' Takes the command line without its first five characters as the temp directory.
			stempdir_ = Microsoft.VisualBasic.Right(Command(), Len(Command()) - 5)
			i_ndm = 1
			balka.Timer11.Enabled = False
			Form5.Show()
			Form5.Hide()
			Form5.Text = "Zenmetro_fd_xxx"
			prodav.Show()
			prodav.Hide()
			Me.ShowInTaskbar = False
			Me.Visible = False
			Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
			If Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
				sdir_ = My.Application.Info.DirectoryPath
			Else
				sdir_ = My.Application.Info.DirectoryPath & "\"
			End If
			' sdir_ always ends with a backslash, and a trailing "bin\" is removed so it points at
			' the parent folder.
			If LCase(Microsoft.VisualBasic.Right(sdir_, 4)) = "bin\" Then sdir_ = Microsoft.VisualBasic.Left(sdir_, Len(sdir_) - 4)
			mutexvalue = CreateMutex(0, 1, "BL_4.4.10ZENMETRO-ndm")
			' A named mutex allows one ndm_sys instance; if it already exists (Win32 error 183)
			' this process ends.
			If Err.LastDllError = 183 Then End
			kaktiv = 1
			
			
		End If
	End Sub
	
	''' <summary>
	''' Deletes the selected data row after confirmation by copying each later row up one place,
	''' renumbering column 0 as it goes, then dropping the last data row.
	''' </summary>
	Private Sub Label19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label19.Click
		Dim i_ As Short
		Dim vr As Short
		Dim s As String
		Dim i As Short
		' The trailing empty input row cannot be deleted.
		If MS1.Row = MS1.Rows - 1 Then Exit Sub
		MS1.Col = 0
		vr = MsgBox("Удалить текущую строку ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Редактирование")
		If vr = MsgBoxResult.No Then Exit Sub
		i_ = MS1.Row
		Dim iX As Short
		For iX = i_ To MS1.Rows - 2
			With MS1
				For i = 0 To 7
					.Col = i
					.Row = iX + 1 : s = .Text
					.Row = iX
					.Text = s : If i = 0 Then .Text = Str(.Row)
				Next i
			End With
		Next iX
		With MS1
			' Columns 0 to 6 of the last data row are blanked before the row count is reduced.
			.Row = MS1.Rows - 2 : .Col = 0 : .Text = ""
			.Col = 1 : .Text = ""
			.Col = 2 : .Text = ""
			.Col = 3 : .Text = ""
			.Col = 4 : .Text = ""
			.Col = 5 : .Text = ""
			.Col = 6 : .Text = ""
		End With
		MS1.Rows = MS1.Rows - 1
		MS1.Row = i_ : MS1.Col = 4
		' Column 4 of every data row is reset to empty text on a white background.
		For iX = 1 To MS1.Rows - 2
			MS1.Row = iX : MS1.CellBackColor = System.Drawing.Color.White : MS1.Text = ""
		Next iX
	End Sub
	
	Private Sub Label21_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label21.Click
		Dim vr As Short
		vr = MsgBox("Очистить таблицу ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Редактирование")
		If vr = MsgBoxResult.No Then Exit Sub
		' Dropping to 1 row removes all data, and going back to 2 restores the empty input row
		' under the header.
		MS1.Rows = 1
		MS1.Rows = 2
	End Sub
	
	Private Sub Label22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label22.Click
		Dim i As Short
		' Overwrites column 6 of every data row with the number entered, rounded to an integer.
		ss = InputBox("Задайте новое значение Rsc, кг/см2", "Rsc",  , -1, -1)
		If ss = "" Then Exit Sub
		MS1.Col = 6
		For i = 1 To MS1.Rows - 2
			MS1.Row = i
			MS1.Text = Format(Val(ss), "0")
		Next i
	End Sub
	
	Private Sub Label23_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label23.Click
		Dim i As Short
		' Overwrites column 5 of every data row with the number entered, rounded to an integer.
		ss = InputBox("Задайте новое значение Rs, кг/см2", "Rs",  , -1, -1)
		If ss = "" Then Exit Sub
		MS1.Col = 5
		For i = 1 To MS1.Rows - 2
			MS1.Row = i
			MS1.Text = Format(Val(ss), "0")
		Next i
	End Sub
	
	Private Sub Label24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label24.Click
		Dim i As Short
		Dim s As String
		Dim i1 As Short
		s = InputBox("Задайте новое значение Es,ult:", "Es,ult",  , -1, -1)
		If s = "" Then Exit Sub
		' Commas become dots before Val, which stops reading at a comma; the value is stored as an
		' absolute number with one to four decimals, e.g. "-0,035" becomes 0.035.
		i1 = InStr(1, s, ",", CompareMethod.Text) : If i1 > 0 Then s = Microsoft.VisualBasic.Left(s, i1 - 1) & "." & Microsoft.VisualBasic.Right(s, Len(s) - i1)
		s = Format(Math.Abs(Val(s)), "0.0###")
		' Format may reintroduce a culture comma, so the swap is repeated before writing into
		' column 7 of every row.
		i1 = InStr(1, s, ",", CompareMethod.Text) : If i1 > 0 Then s = Microsoft.VisualBasic.Left(s, i1 - 1) & "." & Microsoft.VisualBasic.Right(s, Len(s) - i1)
		MS1.Col = 7
		For i = 1 To MS1.Rows - 2
			MS1.Row = i
			MS1.Text = s
		Next i
	End Sub
	
	''' <summary>
	''' Double-clicking X, Y or diameter lets the cell be edited; the value is rounded to an integer
	''' and the row's number, Rs, Rsc and column 7 are refilled.
	''' </summary>
	Private Sub MS1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS1.DblClick
		If MS1.Col = 1 Or MS1.Col = 2 Or MS1.Col = 3 Then
			If MS1.Col = 1 Then ss = InputBox("Задайте привязку Х, мм", "Стержни", MS1.Text, -1, -1)
			If MS1.Col = 2 Then ss = InputBox("Задайте привязку Y, мм", "Стержни", MS1.Text, -1, -1)
			If MS1.Col = 3 Then ss = InputBox("Задайте диаметр стержня, мм", "Стержни", MS1.Text, -1, -1)
			If ss = "" Then Exit Sub
			ss = Format(Val(ss), "0")
			MS1.Text = ss
		Else
			Exit Sub
		End If
		
		MS1.Col = 0
		MS1.Text = Str(MS1.Row)
		
		MS1.Col = 5
		MS1.Text = Format(Val(balka.Combo2.Text), "0")
		MS1.Col = 6
		MS1.Text = Format(Val(balka.Combo3.Text), "0")
		' Editing the empty last row turns it into a data row, so a new empty row is appended.
		If MS1.Row = MS1.Rows - 1 Then MS1.Rows = MS1.Rows + 1
		Call less_()
		MS1.Col = 7
		If ktra1 = 0 Then MS1.Text = "0.025"
		If ktra1 = 1 Then
			Dim i1m As Short
			Dim sm As String
			sm = Format((Val(balka.Combo2.Text) / les1), "0.00##")
			i1m = InStr(1, sm, ",", CompareMethod.Text)
			If i1m > 0 Then sm = Microsoft.VisualBasic.Left(sm, i1m - 1) & "." & Microsoft.VisualBasic.Right(sm, Len(sm) - i1m)
			MS1.Text = sm
		End If
	End Sub
	
	Private Sub MSFlexGrid1_Click()
		
	End Sub
	
	Private Sub t1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles t1.TextChanged
		' In demo mode, shown by balka.kl being visible while i_ndm is 0, a section size over 300
		' is reset to 300.
		If Val(t1.Text) > 300 And balka.kl.Visible = True And i_ndm = 0 Then
			MsgBox("В демо режиме размер сечения не более 300мм.", MsgBoxStyle.Critical, "Сообщение")
			t1.Text = "300"
		End If
	End Sub
	
	Private Sub t2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles t2.TextChanged
		If Val(t2.Text) > 300 And balka.kl.Visible = True And i_ndm = 0 Then
			MsgBox("В демо режиме размер сечения не более 300мм.", MsgBoxStyle.Critical, "Сообщение")
			t2.Text = "300"
		End If
	End Sub
	
	''' <summary>
	''' Replaces a typed comma with a dot; assigning Text raises this event again, so any further
	''' commas are replaced one by one.
	''' </summary>
	Private Sub t3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles t3.TextChanged
		Dim b As String
		Dim i As Short
		b = t3.Text
		i = InStr(1, b, ",", CompareMethod.Text)
		If i > 0 Then
			b = Microsoft.VisualBasic.Left(b, i - 1) & "." & Microsoft.VisualBasic.Right(b, Len(b) - i)
			t3.Text = b
			' The 1-based comma position used as a 0-based caret index puts the caret just after
			' the new dot.
			t3.SelectionStart = i
			t3.SelectionLength = 0
		End If
	End Sub
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		Dim b As String
		Dim i As Short
		b = Text1.Text
		i = InStr(1, b, ",", CompareMethod.Text)
		If i > 0 Then
			b = Microsoft.VisualBasic.Left(b, i - 1) & "." & Microsoft.VisualBasic.Right(b, Len(b) - i)
			Text1.Text = b
			Text1.SelectionStart = i
			Text1.SelectionLength = 0
		End If
	End Sub
	
	''' <summary>
	''' Text10 takes commands: "s" runs the calculation and answers with nkfn|nkfm|!, or "-" when
	''' either exceeds 1 or equals -1; "s1" lays out a ring and answers "gh". The replies match no
	''' command, so rewriting Text10 does not loop.
	''' </summary>
	Private Sub Text10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.TextChanged
		If Text10.Text = "s" Then
			' With iarm_sva = 1 and i_kvbur = 2 the current toolbar mode is kept; otherwise item 1
			' is run and made the only checked button.
			If iarm_sva = 1 And i_kvbur = 2 Then
			Else
				Call Toolbar1_ButtonClick(Toolbar1.Items(1), New System.EventArgs()) : CType(Toolbar1.Items(1), System.Windows.Forms.ToolStripButton).Checked = True : CType(Toolbar1.Items(2), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(3), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(4), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(5), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(6), System.Windows.Forms.ToolStripButton).Checked = False
			End If
			Call Command1_Click(Command1, New System.EventArgs())
			If nkfn > 1 Or nkfm > 1 Or nkfn = -1 Or nkfm = -1 Then
				Text10.Text = "-"
			Else
				Text10.Text = Format(nkfn, "0.0##") & "|" & Format(nkfm, "0.0##") & "|!"
			End If
		End If
		If Text10.Text = "s1" Then
			Call Toolbar1_ButtonClick(Toolbar1.Items(6), New System.EventArgs()) : CType(Toolbar1.Items(1), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(2), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(3), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(4), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(5), System.Windows.Forms.ToolStripButton).Checked = False : CType(Toolbar1.Items(6), System.Windows.Forms.ToolStripButton).Checked = True
			' The table is cleared to header plus empty row before Command4_Click adds the ring,
			' which uses the shared values when arguments were given.
			MS1.Rows = 1
			MS1.Rows = 2
			Call Command4_Click(Command4, New System.EventArgs())
			Text10.Text = "gh"
		End If
	End Sub
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		Dim b As String
		Dim i As Short
		b = Text2.Text
		i = InStr(1, b, ",", CompareMethod.Text)
		If i > 0 Then
			b = Microsoft.VisualBasic.Left(b, i - 1) & "." & Microsoft.VisualBasic.Right(b, Len(b) - i)
			Text2.Text = b
			Text2.SelectionStart = i
			Text2.SelectionLength = 0
		End If
	End Sub
	
	''' <summary>
	''' Any element change checks only Text5(4) against the demo 300 mm limit.
	''' </summary>
	Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
		Dim Index As Short = Text5.GetIndex(eventSender)
		If Val(Text5(4).Text) > 300 And balka.kl.Visible = True And i_ndm = 0 Then
			MsgBox("В демо режиме размер сечения не более 300мм.", MsgBoxStyle.Critical, "Сообщение")
			Text5(4).Text = "300"
		End If
	End Sub
End Class
End Namespace
