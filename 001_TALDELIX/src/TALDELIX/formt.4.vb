' Torsion strength checks of a reinforced concrete beam span, after SP 63.13330.2018, with their
' report. Command5_Click validates the inputs, loads section, material and bar data into the
' shared fields, and gets T, M and Q at each section by driving balka's timers through qmt. It
' keeps the largest of five factors computed by kt, with tt0 and tm0 as helpers. kolor shows the
' factors, marks draws the critical sections on the diagrams, and the report is written as text
' into Form3.R1. ere1 runs only after that text exists, because it pastes the pictures by finding
' the labels written there.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class formt
	Inherits System.Windows.Forms.Form

	
	Private Sub ere1()
		
		' Each picture goes through the clipboard: clear it, set the image, and retry up to three
		' times while the clipboard still holds no image. bufer runs after the third retry whether
		' or not that retry worked. Any failure on the way jumps to ERR2, which shows a message
		' box.
		redss()
		Dim vik As Short
        On Error GoTo ERR2
        ' With given forces, the report has no load diagrams, so only the section picture (label
        ' 200) is pasted.
        If Check6.CheckState = CheckState.Checked Then GoTo 200
		
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(balka.p2.Image)
		
		
		
		k_bufer = 0
		
		Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
			
			My.Computer.Clipboard.SetImage(balka.p2.Image)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then
				Call bufer()
				
			End If
		Loop 
		
		' InStr is 1-based. "Схема (все нагрузки)" has 20 characters, so vs + 21 puts the caret
		' two characters past its end, beyond the trailing space and one more character. Every
		' search repeats after each paste because pasted pictures shift the later text.
		Dim vs As Integer = InStr(1, Form3.R1.Text, "Схема (все нагрузки)")
        Form3.R1.SelectionStart = vs + 21
        Form3.R1.SelectionLength = 0
        ' Message &H302 is the Win32 WM_PASTE, which inserts the clipboard image at the caret of
        ' the rich text box.
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(img33_)
		
		
		k_bufer = 0
		
		Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
			
			My.Computer.Clipboard.SetImage(img33_)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then
				Call bufer()
				
			End If
		Loop 
		
        vs = InStr(1, Form3.R1.Text, "Эпюра Q (все нагрузки)")
        Form3.R1.SelectionStart = vs + 23
        Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(img44_)
		
		
		k_bufer = 0
		
		Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
			
			My.Computer.Clipboard.SetImage(img44_)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then
				Call bufer()
				
			End If
		Loop 
		
        vs = InStr(1, Form3.R1.Text, "Эпюра M (все нагрузки)")
        Form3.R1.SelectionStart = vs + 23
        Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		
		' These conditions match those under which Command5_Click wrote the "Эпюра T",
		' concentrated torque and concentrated force labels. A picture without its label would
		' land at a wrong caret position.
		If Val(balka.Text1(11).Text) <> 0 Or balka.MS4.Rows > 2 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(img55_)
			
			k_bufer = 0
			
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				
                My.Computer.Clipboard.SetImage(img55_)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then
					Call bufer()
					
				End If
			Loop 
			
            vs = InStr(1, Form3.R1.Text, "Эпюра T")
            Form3.R1.SelectionStart = vs + 8
            Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		End If
		
		
		If balka.MS4.Rows > 2 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(balka.MS4.Picture)
			
			k_bufer = 0
			
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				
                My.Computer.Clipboard.SetImage(balka.MS4.Picture)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then
					
					Call bufer()
					
				End If
			Loop 
			
            ' This finds the label "Сосредоточенные крутящие моменты". The nearby "крутящий
            ' момент" in the uniform torque line does not match this ending.
            vs = InStr(1, Form3.R1.Text, "ие моменты")
            Form3.R1.SelectionStart = vs + 11
            Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		End If
		
		If balka.MS1.Rows > 2 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(balka.MS1.Picture)
			
			k_bufer = 0
			
			Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
				
                My.Computer.Clipboard.SetImage(balka.MS1.Picture)
				k_bufer = k_bufer + 1
				If k_bufer = 3 Then
					
					Call bufer()
					
				End If
			Loop 
			
            vs = InStr(1, Form3.R1.Text, "ые силы")
            Form3.R1.SelectionStart = vs + 8
            Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		End If
200: 
		
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
		
		k_bufer = 0
		
		Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
			
            My.Computer.Clipboard.SetImage(P1.Image)
			k_bufer = k_bufer + 1
			If k_bufer = 3 Then
				
				Call bufer()
				
			End If
		Loop 
		
        ' The offset equals the length of "чение:" here, not length plus one, because the label
        ' ends at its colon.
        vs = InStr(1, Form3.R1.Text, "чение:")
        Form3.R1.SelectionStart = vs + 6
        Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
		
        My.Computer.Clipboard.Clear()
		vik = 0
		
		Form3.Show()
        On Error GoTo 0
        Exit Sub

ERR2: 
		MsgBox("Ошибка при доступе к буферу обмена !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Отчет ")
        On Error GoTo 0
	End Sub
	
	
	' Section (m), materials (t/m2), bars (m2), stirrup step (m) and N (t) of the torsion checks.
	Dim th, tb, ta1, ta2, trb, trbt, trs, trsc, trsw, tas1, tas2, tas3, tasw, tsw, tnw, tnn As Double
	
	' "Расчет для текущего пролета": the torsion checks of SP 63 for the span checked in Option7, at
	' the given forces (Check6), at the section C (Text7) or along the span with the step Text9.
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		' i ends at 13 when no enabled option among 6 to 12 is checked, which the first validation
		' below catches.
		Dim i, j, k, n As Short
		Dim L, x, d, t1, m1, q1, kk As Double
		Dim km(4), xm(4), dm(4), tm(4), mm(4), qm(4) As Double
		Dim kc As Boolean = Check1.Checked Or Check2.Checked Or Check3.Checked
		Dim t As String = vbCrLf
		ch3jk()
		For i = 6 To 12
			If Option7(i).Enabled And Option7(i).Checked Then Exit For
		Next i
		' km(j) = -1 marks a check not yet evaluated. The report and marks skip such entries.
		For j = 0 To 4
			kolor(j, -1) : km(j) = -1
		Next j
		th = Val(balka.Text1(0).Text) : tb = Val(balka.Text1(1).Text) : L = Val(balka.Text1(2).Text)
		' And binds tighter than Or, so this reads: no span chosen, or (no uniform torque and no
		' concentrated torques).
		If Not Check6.Checked And (i > 12 Or Val(balka.Text1(11).Text) = 0 And balka.MS4.Rows <= 2) Then
			MsgBox("Для выполнения расчета задайте крутящие моменты в пролете.", MsgBoxStyle.Exclamation, "Сообщение")
		ElseIf Check6.Checked And Val(Text13.Text) = 0 Then
			MsgBox("Для выполнения расчета задайте значение T.", MsgBoxStyle.Exclamation, "Сообщение")
		ElseIf th = 0 Or tb = 0 Then
			MsgBox("Для выполнения расчета задайте размеры сечения.", MsgBoxStyle.Exclamation, "Сообщение")
		ElseIf kc And (Val(Text1.Text) = 0 Or Val(Text2.Text) = 0) Then
			MsgBox("Для выполнения расчета задайте количество стержней продольной арматуры.", MsgBoxStyle.Exclamation, "Сообщение")
		ElseIf kc And (Combo1.SelectedIndex < 0 Or Combo2.SelectedIndex < 0 Or Val(Text6.Text) > 0 And Combo4.SelectedIndex < 0) Then
			MsgBox("Для выполнения расчета выберите диаметр стержней продольной арматуры.", MsgBoxStyle.Exclamation, "Сообщение")
		ElseIf kc And (Val(Text5.Text) = 0 Or Combo3.SelectedIndex < 0) Then
			MsgBox("Для выполнения расчета задайте количество и диаметр хомутов.", MsgBoxStyle.Exclamation, "Сообщение")
		ElseIf kc And Val(Text3.Text) = 0 Then
			MsgBox("Для выполнения расчета задайте шаг хомутов.", MsgBoxStyle.Exclamation, "Сообщение")
		ElseIf Not Check6.Checked And Val(Text7.Text) = 0 And Val(Text9.Text) <= 0 Then
			MsgBox("Для выполнения расчета задайте шаг сканирования.", MsgBoxStyle.Exclamation, "Сообщение")
		ElseIf Not Check6.Checked And Val(Text7.Text) > L * 1000 Then
			MsgBox("Не выполняется условие C<=L.", MsgBoxStyle.Exclamation, "Сообщение")
		Else
			' Strengths in kg/cm² times 10 give t/m² (1 kg/cm² = 10 000 kg/m² = 10 t/m²). Cover
			' depths in cm divided by 100 give m, and the stirrup step in mm divided by 1000 gives
			' m.
			trb = Val(balka.Text1(5).Text) * 10 : trbt = Val(balka.Text1(6).Text) * 10 : tnn = Val(Text10.Text)
			trs = Val(balka.Combo2.Text) * 10 : trsc = Val(balka.Combo3.Text) * 10 : trsw = Val(balka.Combo4.Text) * 10
			ta1 = Val(balka.Text1(20).Text) / 100 : ta2 = Val(balka.Text1(25).Text) / 100
			tas1 = Val(Text1.Text) * qd(Combo1.SelectedIndex + 1) / 10000
			tas2 = Val(Text2.Text) * qd(Combo2.SelectedIndex + 1) / 10000
			' A side face holds its As3 bars and one corner bar of each row.
			tas3 = (qd(Combo1.SelectedIndex + 1) + qd(Combo2.SelectedIndex + 1) + Val(Text6.Text) * qd(Combo4.SelectedIndex + 1)) / 10000
			tasw = qd(Combo3.SelectedIndex + 1) / 10000 : tsw = Val(Text3.Text) / 1000 : tnw = Val(Text5.Text)
			n = 0
			' Example: L = 6.1 m, step 250 mm gives 24.4 + 0.999, truncated to 25. Sections k =
			' 0..25 then sit at 0, 0.25, … m, and the last one is clamped below. The progress
			' controls are shown only in this scanning case.
			If Not Check6.Checked And Val(Text7.Text) = 0 Then n = Int(L / Val(Text9.Text) * 1000 + 0.999) : pb1.Visible = True : Label17.Visible = True
			For k = 0 To n
				If Check6.Checked Then
					' With given forces, one pass uses T, M and Q as typed, and the support
					' distance from Text14 in mm.
					x = 0 : t1 = Val(Text13.Text) : m1 = Val(Text12.Text) : q1 = Val(Text11.Text) : d = Val(Text14.Text) / 1000
				Else
					x = Val(Text7.Text) / 1000
					If n > 0 Then x = k * Val(Text9.Text) / 1000
					' Sections are kept 1 mm inside the span ends.
					If x < 0.001 Then x = 0.001
					If x > L - 0.001 Then x = L - 0.001
					' T(x) comes back with M(x) and with Q(x); the supports are at both ends of a span and
					' at the inner end of a cantilever.
					If Check1.Checked Or Check2.Checked Then m1 = qmt(1, x) : t1 = qmtrans_tt
					If Check3.Checked Then q1 = qmt(2, x) : t1 = qmtrans_tt
					d = x
					' And binds before Or: a left cantilever (i = 6) takes L − x, a right one
					' takes x, and a span takes the nearer end. Example: L = 6, x = 4 gives d = 2.
					If i = 6 Or i <> 12 And L - x < x Then d = L - x
				End If
				For j = 0 To 4
					' Check1 enables factors 0 and 1, Check2 factor 2, and Check3 factors 3 and 4.
					If j < 2 And Check1.Checked Or j = 2 And Check2.Checked Or j > 2 And Check3.Checked Then
						kk = kt(j, t1, m1, q1, d, False)
						' The strict > keeps the first section reaching the maximum. Its x, d, T,
						' M and Q are saved so the report can evaluate kt again at that section.
						If kk > km(j) Then km(j) = kk : xm(j) = x : dm(j) = d : tm(j) = t1 : mm(j) = m1 : qm(j) = q1
					End If
				Next j
				If n > 0 Then pb1.Value = 100 * k / n : Label17.Text = Format(100 * k / n, "0") & "%" : System.Windows.Forms.Application.DoEvents()
			Next k
			' Resetting these shared values ends balka's single-section mode that qmt switched on.
			iqtrans = 0 : tmrtmr = 0 : qmtrans_tm = 0 : qmtrans_tq = 0 : qmtrans_tt = 0
			' balka's single-section pass leaves its Q and M boxes empty; its Timer14 draws them again as
			' they were when this window opened, so that Check6 can copy them.
			If Not Check6.Checked Then balka.Timer14.Enabled = True
			' This busy-waits with DoEvents until balka's timer turns itself off.
			Do While balka.Timer14.Enabled
				System.Windows.Forms.Application.DoEvents()
			Loop
			pb1.Visible = False : Label17.Visible = False
			For j = 0 To 4
				kolor(j, km(j))
			Next j
			' Red marks are drawn only along the span, never for given forces.
			If Check5.Checked And Not Check6.Checked Then marks(i, xm, km)
			If Check4.Checked Then
				Form3.R1.Text = ""
				If Check6.Checked Then
					' Report labels such as "Схема (все нагрузки)", "Эпюра T:" and "Сечение:" are
					' the anchors ere1 searches for, so changing their wording breaks the picture
					' placement.
					Form3.R1.Text = "РАСЧЕТ НА ЗАДАННЫЕ УСИЛИЯ" + t + t + "Исходные данные:" + t
				Else
					If i = 6 Then Form3.R1.Text = "РАСЧЕТ КОНСОЛИ СЛЕВА"
					If i = 12 Then Form3.R1.Text = "РАСЧЕТ КОНСОЛИ СПРАВА"
					If i <> 6 And i <> 12 Then Form3.R1.Text = "РАСЧЕТ ПРОЛЕТА №" & Str(i - 6)
					Form3.R1.Text = Form3.R1.Text + t + t + "Исходные данные:" + t + "Пролет L = " + Format(L, "0.000") + "м" + t
					Form3.R1.Text = Form3.R1.Text + "Рисунок. Схема (все нагрузки) " + t + t + "Рисунок. Эпюра Q (все нагрузки) " + t + t
					Form3.R1.Text = Form3.R1.Text + "Рисунок. Эпюра M (все нагрузки) " + t + t + "Рисунок. Эпюра T:" + t + t
					Form3.R1.Text = Form3.R1.Text + "Равномерно распределенный крутящий момент t = " + Format(Val(balka.Text1(11).Text), "0.0##") + "тм/м" + t
					If balka.MS4.Rows > 2 Then Form3.R1.Text = Form3.R1.Text + "Сосредоточенные крутящие моменты" + t + t
					If balka.MS1.Rows > 2 Then Form3.R1.Text = Form3.R1.Text + t + "Сосредоточенные силы" + t + t
				End If
				Form3.R1.Text = Form3.R1.Text + t + "Рисунок. Сечение:" + t + t + "h = " + Format(th * 1000, "0") + "мм, b = " + Format(tb * 1000, "0") + "мм, a = " + balka.Text1(20).Text + "см, a' = " + balka.Text1(25).Text + "см" + t
				Form3.R1.Text = Form3.R1.Text + "Rb = " + balka.Text1(5).Text + "кг/см2, Rbt = " + balka.Text1(6).Text + "кг/см2" + t
				Form3.R1.Text = Form3.R1.Text + "Rs = " + balka.Combo2.Text + "кг/см2, Rsc = " + balka.Combo3.Text + "кг/см2, Rsw = " + balka.Combo4.Text + "кг/см2" + t
				If kc Then
					Form3.R1.Text = Form3.R1.Text + "As1 (нижний ряд) - " + Format(Val(Text1.Text), "0") + "шт. d" + Combo1.Text + ", As2 (верхний ряд) - " + Format(Val(Text2.Text), "0") + "шт. d" + Combo2.Text + t
					If Val(Text6.Text) > 0 Then Form3.R1.Text = Form3.R1.Text + "As3 (боковые стержни) - " + Format(Val(Text6.Text), "0") + "шт. d" + Combo4.Text + " у каждой грани" + t
					Form3.R1.Text = Form3.R1.Text + "Asw (хомуты) - " + Format(tnw, "0") + "шт. d" + Combo3.Text + ", шаг sw = " + Text3.Text + "мм" + t
				End If
				Form3.R1.Text = Form3.R1.Text + "Продольное усилие N = " + Format(tnn, "0.0##") + "т (N>0 - сжатие)" + t + t
				' The concrete-only torsion check (j = 1) is reported first. kt with r = True
				' appends its own lines, and its return value is not used here.
				For Each j In {1, 0, 2, 3, 4}
					If km(j) >= 0 Then
						If Not Check6.Checked Then Form3.R1.Text = Form3.R1.Text + "В сечении x = " + Format(xm(j) * 1000, "0") + "мм от левого конца:" + t
						kt(j, tm(j), mm(j), qm(j), dm(j), True)
					End If
				Next j
				ere1()
			End If
		End If
	End Sub
	
	' Check5: the sections of the largest factors as red lines on the diagrams taken when the window
	' opened, placed along the whole beam as balka draws it (30 px margins of its boxes).
	Private Sub marks(ByVal i As Short, ByVal xm() As Double, ByVal km() As Double)
		' xc becomes the summed length of the spans before span i, and s the length of the whole
		' drawn beam. Cantilevers hidden by balka.Check2(2) or Check2(3) are left out.
		Dim j, k As Short
		Dim s, xc As Double
		Dim pic() As PictureBox = {p3, p4, p5}
		Dim img() As Bitmap = {img33_, img44_, img55_}
		Dim bp() As PictureBox = {balka.p3, balka.p4, balka.p5}
		For j = 6 To 12
			' xc is read before span i's own length is added to s.
			If j = i Then xc = s
			If balka.Option7(j).Enabled And Not (j = 6 And balka.Check2(2).Checked) And Not (j = 12 And balka.Check2(3).Checked) Then s = s + Val(st12(2, j))
		Next j
		For k = 0 To 2
			' Drawing goes onto new copies, so img33_, img44_ and img55_ stay unmarked for later
			' runs. Example: box width 660, s = 12, xc = 6, x = 3 gives a line at 30 + 9·600/12 =
			' 480 px.
			pic(k).Image = New Bitmap(img(k))
			Dim g As Graphics = Graphics.FromImage(pic(k).Image)
			For j = 0 To 4
				If km(j) >= 0 Then g.DrawLine(Pens.Red, CSng(30 + (xc + xm(j)) * (bp(k).Width - 60) / s), 0, CSng(30 + (xc + xm(j)) * (bp(k).Width - 60) / s), img(k).Height)
			Next j
			g.Dispose()
		Next k
	End Sub
	
	' M (k = 1) or Q (k = 2) at x of the span checked here, from balka's single-section timer; T at x
	' comes back in qmtrans_tt with either.
	Private Function qmt(ByVal k As Short, ByVal x As Double) As Double
		' The x value is passed in through qmtrans_tm or qmtrans_tq, and balka writes the result
		' back into the same variable.
		iqtrans = 1 : tmrtmr = k
		If k = 1 Then qmtrans_tm = x Else qmtrans_tq = x
		balka.Timer1.Enabled = True
		' This blocks the caller, pumping messages, until balka's Timer1 disables itself.
		Do While balka.Timer1.Enabled
			System.Windows.Forms.Application.DoEvents()
		Loop
		If k = 1 Then qmt = qmtrans_tm Else qmt = qmtrans_tq
	End Function
	
	' The factor in Text8(j), coloured as the main form colours its own; below 0 the box stays grey "---".
	Private Sub kolor(ByVal j As Short, ByVal k As Double)
		' The box is reset to grey "---" first, so a negative factor leaves it in that state.
		Text8(j).BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
		Text8(j).Text = "---"
		If k < 0 Then Exit Sub
		' Example: 0.95 falls in the 0.9 to 1 band and gets QBColor(14), yellow. Up to 0.9 is
		' light green, and above 1 is light red.
		If k <= 0.9 Then Text8(j).BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(10))
		If k > 0.9 And k <= 1 Then Text8(j).BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
		If k > 1 Then Text8(j).BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(12))
		Text8(j).Text = Format(k, "0.00")
	End Sub
	
	' T0 of the face of width bf holding Ns1 (depth h0 to those bars, hf across): T0 = 0.9*h0*(Ns1*bf/c
	' + qsw1*δ*c), δ = bf/(2hf+bf), qsw1 of one outer leg, 0.5 <= qsw1*bf/Ns1 <= 1.5, at the c giving
	' the least T0, c <= 2hf+bf and not past the nearest support d.
	Private Function tt0(ByVal ns1 As Double, ByVal bf As Double, ByVal hf As Double, ByVal h0 As Double, ByVal d As Double) As Double
		Dim q1, dl, c, cm As Double
		' q1 is Rsw·Asw/sw, the force per metre of one stirrup leg.
		q1 = trsw * tasw / tsw
		If q1 * bf / ns1 > 1.5 Then q1 = 1.5 * ns1 / bf
		' A ratio below 0.5 is met by lowering Ns1 to 2·q1·bf, which brings the ratio to exactly
		' 0.5.
		If q1 * bf / ns1 < 0.5 Then ns1 = 2 * q1 * bf
		dl = bf / (2 * hf + bf)
		' A/c + B·c is least at c = √(A/B). Example: Ns1 = 20 t, q1 = 50 t/m, bf = 0.3, hf = 0.5
		' give δ ≈ 0.231 and c ≈ 0.72 m, below 2hf + bf = 1.3. With h0 = 0.46 this yields T0 ≈
		' 0.414·16.6 ≈ 6.9 tm.
		c = Math.Sqrt(ns1 * bf / (q1 * dl))
		cm = 2 * hf + bf
		' A positive support distance shorter than 2hf + bf limits c. A smaller c raises T0 above
		' its free minimum.
		If d > 0 And d < cm Then cm = d
		If c > cm Then c = cm
		tt0 = 0.9 * h0 * (ns1 * bf / c + q1 * dl * c)
	End Function
	
	' M0 of the normal section with N, bars ast in tension, asc at a from the compressed face, about
	' mid-height; x = (N + Rs*As - Rsc*As')/(Rb*b), 0 <= x <= ξR*h0.
	Private Function tm0(ByVal ast As Double, ByVal asc As Double, ByVal h0 As Double, ByVal a As Double) As Double
		Dim x, xr As Double
		xr = 0.8 / (1 + trs / 20394324 / 0.0035) * h0
		' N > 0 (compression) deepens the compressed zone. A negative result is taken as 0, and
		' anything above ξR·h0 is taken as ξR·h0.
		x = (tnn + trs * ast - trsc * asc) / (trb * tb)
		If x < 0 Then x = 0
		If x > xr Then x = xr
		' The concrete block's resultant lies x/2 from the compressed face, so its lever about
		' mid-height is (h − x)/2. The compressed bars act at h/2 − a and the tension bars at h0 −
		' h/2.
		tm0 = trb * tb * x * (th - x) / 2 + trsc * asc * (th / 2 - a) + trs * ast * (h0 - th / 2)
	End Function
	
	' Factor of Text8(j) at T, M, Q (tm, t) and the nearest support d (m); with r, its lines in the report.
	Private Function kt(ByVal j As Short, ByVal t1 As Double, ByVal m1 As Double, ByVal q1 As Double, ByVal d As Double, ByVal r As Boolean) As Double
		Dim bm, hm, lim, t0, m0, q0, q, c, h0 As Double
		Dim s, t As String
		t = vbCrLf
		t1 = Math.Abs(t1) : q1 = Math.Abs(q1)
		bm = tb : hm = th
		' bm is the smaller section side and hm the larger, as the 0.1·Rb·b²·h limit needs.
		' Example: Rb = 1450 t/m², 0.3 × 0.5 m gives 6.525 tm.
		If tb > th Then bm = th : hm = tb
		s = "T = " + Format(t1, "0.0###") + "тм"
		If j = 1 Then
			lim = 0.1 * trb * bm * bm * hm
			s = "[Прочность бетона между пространственными сечениями согласно требований СП63.13330.2018 п.8.1.37]" + t + s + t + "T <= 0.1*Rb*b*b*h = " + Format(lim, "0.0###") + "тм"
			kt = t1 / lim
		ElseIf j = 0 Or j = 2 Then
			' The faces are the bottom (As1), the top (As2) and a side (As3, b and h swapped); with M, the
			' face it stretches (M > 0 the bottom).
			t0 = tt0(trs * tas1, tb, th, th - ta1, d)
			lim = tt0(trs * tas2, tb, th, th - ta2, d)
			' And binds before Or. Combined with M, the face M stretches is used: the bottom when
			' M ≥ 0, else the top. Pure torsion takes the weaker of bottom and top, then the side
			' face below.
			If j = 2 And m1 >= 0 Or j = 0 And t0 < lim Then lim = t0
			If j = 0 Then lim = Math.Min(lim, tt0(trs * tas3, th, tb, tb - ta1, d))
			s = "[Прочность пространственного сечения на действие " + IIf(j = 0, "T", "T+M") + " согласно требований СП63.13330.2018 п.8.1.38, 8.1.39]" + t + s + t + "T0 = 0.9*h0*(Ns1*b/c+qsw1*b/(2h+b)*c) = " + Format(lim, "0.0###") + "тм"
			kt = t1 / lim
			If j = 2 Then
				If m1 >= 0 Then m0 = tm0(tas1, tas2, th - ta1, ta2) Else m0 = tm0(tas2, tas1, th - ta2, ta1)
				s = s + t + "M = " + Format(m1, "0.0###") + "тм, M0 = " + Format(m0, "0.0###") + "тм" + t + "T <= T0*(1-(M/M0)^2) = " + Format(lim * (1 - (m1 / m0) ^ 2), "0.0###") + "тм"
				' When |M| ≥ M0 the factor is |M|/M0, which is already ≥ 1. This avoids dividing
				' by a zero or negative 1 − (M/M0)². Example: M/M0 = 0.5, T0 = 6, T = 3 gives
				' 3/6/0.75 ≈ 0.67.
				kt = Math.Abs(m1) / m0
				If (m1 / m0) ^ 2 < 1 Then kt = t1 / lim / (1 - (m1 / m0) ^ 2)
			End If
		ElseIf j = 3 Then
			' Q0 = Qb + Qsw of п.8.1.33 with every leg: Qb = 1.5*Rbt*b*h0^2/c, Qsw = 0.75*qsw*c at the
			' least sum for h0 <= c <= 2h0; the legs count when qsw >= 0.25*Rbt*b.
			h0 = th - ta1
			q = trsw * tasw * tnw / tsw
			If q < 0.25 * trbt * tb Then q = 0
			c = 2 * h0
			' This c minimises Qb + Qsw, since √(1.5·Rbt·b·h0²/(0.75·q)) = √(2·Rbt·b·h0²/q). With
			' no counted stirrups, c stays at 2h0.
			If q > 0 Then c = Math.Sqrt(2 * trbt * tb * h0 * h0 / q)
			If c > 2 * h0 Then c = 2 * h0
			If c < h0 Then c = h0
			q0 = 1.5 * trbt * tb * h0 * h0 / c + 0.75 * q * c
			lim = tt0(trs * tas3, th, tb, tb - ta1, d)
			s = "[Прочность пространственного сечения на действие T+Q согласно требований СП63.13330.2018 п.8.1.40, 8.1.33]" + t + s + t + "Q = " + Format(q1, "0.0###") + "т, Q0 = " + Format(q0, "0.0###") + "т, T0 = " + Format(lim, "0.0###") + "тм" + t + "T <= T0*(1-Q/Q0) = " + Format(lim * (1 - q1 / q0), "0.0###") + "тм"
			' As with M, Q ≥ Q0 gives the factor Q/Q0 so that 1 − Q/Q0 is never zero or negative
			' in the divisor.
			kt = q1 / q0
			If q1 < q0 Then kt = t1 / lim / (1 - q1 / q0)
		Else
			lim = 0.1 * trb * bm * bm * hm
			q0 = 0.3 * trb * tb * (th - ta1)
			s = "[Прочность бетона между пространственными сечениями на действие T+Q согласно требований СП63.13330.2018 п.8.1.37, 8.1.32]" + t + s + ", Q = " + Format(q1, "0.0###") + "т" + t + "T/(0.1*Rb*b*b*h)+Q/(0.3*Rb*b*h0) = " + Format(t1 / lim + q1 / q0, "0.0###") + " <= 1"
			kt = t1 / lim + q1 / q0
		End If
		' The verdict text is always built, but it is added to the report only when r is set.
		If kt <= 1 Then s = s + t + "Прочность сечения обеспечена" Else s = s + t + "Прочность сечения не обеспечена"
		If r Then Form3.R1.Text = Form3.R1.Text + s + t + t
	End Function
	
	Private Sub formt_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' The window is always hidden first. With Text4 empty the close is cancelled, so the form
		' stays alive hidden, and balka is shown again with its Q and M boxes redrawn by Timer14.
		Me.Visible = False
		If Text4.Text = "" Then
			e.Cancel = True

			balka.Timer14.Enabled = True
			balka.Visible = True
			
			balka.Activate()
		End If
	End Sub
	
	
	Private Sub Check6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check6.CheckedChanged
		' Given forces need no diagrams, so the pictures are cleared and the Frame14 inputs
		' enabled. Unchecking copies balka's current pictures again, as independent clones.
		If Check6.CheckState = CheckState.Checked Then
			p2.Image = Nothing
			p3.Image = Nothing
			p4.Image = Nothing
			p5.Image = Nothing
			
			Frame14.Enabled = True
		Else
			Frame14.Enabled = False
			
			p2.Image = balka.p2.Image.Clone
			p3.Image = balka.p3.Image.Clone
			p4.Image = balka.p4.Image.Clone
			p5.Image = balka.p5.Image.Clone
		End If
	End Sub
	
	Private Sub _Option7_7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option7_7.CheckedChanged
		
	End Sub
	
	Private Sub formt_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback
		
	End Sub
End Class
End Namespace
