' Runs the punching-shear calculation for the slab-column node when the calculate button is
' pressed. The handler first validates the inputs on this form, on balka and on f_otv, and reports
' problems through message boxes and kerri = 1. For a corner node it can rotate the scheme instead
' of calculating. It then calls caluuu once without transverse reinforcement, or in three passes
' with it, switching icalu_ before each pass. Finally it highlights marked spans in the R1 report.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Namespace TALDELIX
Partial Friend Class prodav
	Inherits System.Windows.Forms.Form

	Private Sub cmdrasch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdrasch.Click
		Dim Index As Short = cmdrasch.GetIndex(eventSender)
		
		Dim a As Integer

		' Shared state is reset before any check, so an early Exit Sub still leaves kerri at 0 on
		' success and 1 on any refusal seen by callers.
		i_mdg = 0
		lxkr = 0
		lykr = 0
		kerri = 0
		' When Check5 is checked, B is forced equal to A before the size checks below read it.
		If Check5.CheckState = System.Windows.Forms.CheckState.Checked Then
			Text1.Item(24).Text = Text1.Item(23).Text
		End If
		' Sizes are in metres (0.3 means 300 mm); a non-empty Text6 marks demo mode.
		If Text6.Text <> "" And (Val(Text1.Item(23).Text) > 0.3 Or Val(Text1.Item(24).Text) > 0.3) Then
			MsgBox("В деморежиме размеры А и В не должны превышать 300мм.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Деморежим")
			kerri = 1
			Exit Sub
		End If
		' Val of an empty or non-numeric box is 0, so blank fields are caught here, including the
		' field read from the balka form.
		If Val(Text1.Item(22).Text) = 0 Or Val(Text1.Item(23).Text) = 0 Or Val(Text1.Item(24).Text) = 0 Or Val(Text27.Text) = 0 Or Val(My.Forms.balka.Text1.Item(6).Text) = 0 Then 
			MsgBox("Задайте все исходные данные.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
			kerri = 1
			Exit Sub
		End If
		' Check3 is transverse reinforcement, Check6 is cross-shaped reinforcement and Check5 is a
		' round column, as the message texts show.
		If Check3.CheckState = System.Windows.Forms.CheckState.Checked And Check6.CheckState = System.Windows.Forms.CheckState.Unchecked And Check5.CheckState = System.Windows.Forms.CheckState.Checked Then
			MsgBox("Для круглой колонны используйте крестообразное армирование.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Расчет")
			kerri = 1
			Exit Sub
		End If
		' The f_otv.Check1 combinations refused here and below are never passed on to caluuu.
		If f_otv.Check1.CheckState = System.Windows.Forms.CheckState.Checked And Check3.CheckState = System.Windows.Forms.CheckState.Checked And Check6.CheckState = System.Windows.Forms.CheckState.Checked Then
			MsgBox("Учет отверстия в плите при крестообразном армировании не реализован.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Расчет")
			kerri = 1
			Exit Sub
		End If

		If f_otv.Check1.CheckState = System.Windows.Forms.CheckState.Checked And (Val(Text28.Text) > 0 Or Val(Text29.Text) > 0) Then
			MsgBox("Учет отверстия в плите при наличии моментов в программе не реализован.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Расчет")
			kerri = 1
			Exit Sub
		End If
		
		' Option1 index 1 is the slab edge case and index 2 is the slab corner, as the messages
		' show.
		If f_otv.Check1.CheckState = System.Windows.Forms.CheckState.Checked And Option1.Item(1).Checked Then
			MsgBox("Учет отверстия в плите для случая 'край плиты' в программе не реализован.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Расчет")
			kerri = 1
			Exit Sub
		End If
		
		If f_otv.Check1.CheckState = System.Windows.Forms.CheckState.Checked And Option1.Item(2).Checked Then
			MsgBox("Учет отверстия в плите для случая 'угол плиты' в программе не реализован.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Расчет")
			kerri = 1
			Exit Sub
		End If
		
		' chkr1 sets kerri itself, so its result is read from the shared flag.
		chkr1()
		If kerri = 1 Then Exit Sub
		
goo:
		' A corner node with transverse reinforcement and Option5 needs B1 >= A1; otherwise the
		' user is offered an automatic rotation.
		If Check3.CheckState = System.Windows.Forms.CheckState.Checked And Option5.Checked And Option1.Item(2).Checked And Val(Text1.Item(0).Text) > Val(Text1.Item(1).Text) Then 
			MsgBox("Для подбора армирования для случая на углу плиты разверните схему на 90 градусов. Должно выполняться условие В1>=A1.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Схема")
			a = MsgBox("Выполнить разворот схемы автоматически ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Схема")
			' 7 is the MsgBox result for No.
			If a = 7 Then
				kerri = 1
				Exit Sub
			End If

			
			' A and B are swapped; the bar steps, A1/B1 and the moments Text28/Text29 follow.
			Dim dum As String
			dum = Text1.Item(23).Text
			Text1.Item(23).Text = Text1.Item(24).Text
			Text1.Item(24).Text = dum
			
			' The bar steps a (Text9) and b (Text7) are swapped together with A/B and A1/B1 so each
			' stays paired with its axis.
			dum = Text9.Text
			Text9.Text = Text7.Text
			Text7.Text = dum
			
			dum = Text1.Item(0).Text
			Text1.Item(0).Text = Text1.Item(1).Text
			Text1.Item(1).Text = dum
			
			dum = Text28.Text
			Text28.Text = Text29.Text
			Text29.Text = dum
			
			dum = Command2.Text
			' Direction captions are exchanged between the Ma and Mb buttons, and one-sided arrows
			' flip side. For example, "  Направление Ma >" becomes "< Направление Мb  " on
			' Command2. Captions outside these three forms are left unchanged.
			If Command1.Text = "< Направление Ma >" Then Command2.Text = "< Направление Мb >"
			If Command1.Text = "  Направление Ma >" Then Command2.Text = "< Направление Мb  "
			If Command1.Text = "< Направление Ma  " Then Command2.Text = "  Направление Мb >"
			If dum = "< Направление Мb >" Then Command1.Text = "< Направление Ma >"
			If dum = "  Направление Мb >" Then Command1.Text = "< Направление Ma  "
			If dum = "< Направление Мb  " Then Command1.Text = "  Направление Ma >"
			
			' The corner option handler is re-run so the form reflects the swapped values.
			Option1_CheckedChanged(Option1.Item(2), New System.EventArgs())
			MsgBox("Разворот выполнен.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Схема")
			' The rotation only edits inputs; kerri = 1 stops this run and the user presses
			' calculate again.
			kerri = 1
			Exit Sub
		End If

        If Module1.syscheck = "" And Command() = "" Then GoTo goo


		' In selection mode (Option5) with ipod_p = 0, the work is handed to pod333 and nothing
		' below runs.
		If Option5.Checked And ipod_p = 0 And Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
			pod333()

			
			Exit Sub
		End If
		
		qs_d = 0
		' Cross-section area in cm² for each listed bar diameter in mm, e.g. 12 mm gives π·1.2²/4
		' ≈ 1.131. Any other value leaves qs_d at 0 and is refused.
		If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
			If Val(Combo1.Text) = 6 Then qs_d = 0.283
			If Val(Combo1.Text) = 8 Then qs_d = 0.503
			If Val(Combo1.Text) = 10 Then qs_d = 0.785
			If Val(Combo1.Text) = 12 Then qs_d = 1.131
			If Val(Combo1.Text) = 14 Then qs_d = 1.54
			If Val(Combo1.Text) = 16 Then qs_d = 2.01
			If Val(Combo1.Text) = 18 Then qs_d = 2.54
			If Val(Combo1.Text) = 20 Then qs_d = 3.14
			If Val(Combo1.Text) = 22 Then qs_d = 3.8
			If Val(Combo1.Text) = 25 Then qs_d = 4.91
			If Val(Combo1.Text) = 28 Then qs_d = 6.16
			If Val(Combo1.Text) = 32 Then qs_d = 8.04
			If Val(Combo1.Text) = 36 Then qs_d = 10.18
			If Val(Combo1.Text) = 40 Then qs_d = 12.57
			If qs_d = 0 Then
				MsgBox("Выберите диаметр арматуры из списка", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Арматура")
				kerri = 1
				Exit Sub
			End If
		End If
		iprodt = 0
		iprodt1 = 0
		icontr = 0

		' Each step check sets ierrp. When ipod_p is 1 it returns silently without a message or
		' kerri, so a caller in selection mode can read ierrp instead.
		If (Val(Text9.Text) <= 0 Or Val(Text7.Text) <= 0) And Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
			ierrp = 1
			If ipod_p = 1 Then Exit Sub
			MsgBox("Задайте шаг поперечной арматуры.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Армирование")
			kerri = 1
			Exit Sub
		End If
		' Steps are in mm and h in metres: h = 0.3 allows at most 300/3 = 100 mm.
		If Check3.CheckState = System.Windows.Forms.CheckState.Checked And (Val(Text9.Text) > Val(Text1.Item(22).Text) * 1000 / 3 Or Val(Text7.Text) > Val(Text1.Item(22).Text) * 1000 / 3) Then
			ierrp = 1
			If ipod_p = 1 Then Exit Sub
			MsgBox("Внимание! Превышен МАХ допустимый шаг арматуры - более h/3.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
			kerri = 1
			Exit Sub
		End If
		If Check3.CheckState = System.Windows.Forms.CheckState.Checked And (Val(Text9.Text) > 300 Or Val(Text7.Text) > 300) Then
			ierrp = 1
			If ipod_p = 1 Then Exit Sub
			MsgBox("Внимание! Превышен МАХ допустимый шаг арматуры - более 300мм.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
			kerri = 1
			Exit Sub
		End If
		
		' Interior node: step a is limited to (A+h)/4, e.g. A = 0.4 and h = 0.3 give 175 mm; step
		' b uses B the same way.
		If Option1.Item(0).Checked Then
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(Text9.Text) > (Val(Text1.Item(23).Text) + Val(Text1.Item(22).Text)) * 1000 / 4 Then
				ierrp = 1
				If ipod_p = 1 Then Exit Sub
				MsgBox("Внимание! Превышен МАХ допустимый шаг (a) арматуры - более (A+h)/4.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
				kerri = 1
				Exit Sub
			End If
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(Text7.Text) > (Val(Text1.Item(24).Text) + Val(Text1.Item(22).Text)) * 1000 / 4 Then
				ierrp = 1
				If ipod_p = 1 Then Exit Sub
				MsgBox("Внимание! Превышен МАХ допустимый шаг (b) арматуры - более (B+h)/4.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
				kerri = 1
				Exit Sub
			End If
		End If
		' At an edge or corner, the limit for step a depends on whether A1 reaches h/2.
		If (Option1.Item(1).Checked Or Option1.Item(2).Checked) And Val(Text1.Item(22).Text) / 2 <= Val(Text1.Item(0).Text) Then
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(Text9.Text) > (Val(Text1.Item(23).Text) + Val(Text1.Item(22).Text)) * 1000 / 4 Then
				ierrp = 1
				If ipod_p = 1 Then Exit Sub
				MsgBox("Внимание! Превышен МАХ допустимый шаг (a) арматуры - более (A+h)/4.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
				kerri = 1
				Exit Sub
			End If
		End If
		' With a short overhang the limit uses A+h/2+A1, e.g. A = 0.4, h = 0.3, A1 = 0.1 give
		' (0.4+0.15+0.1)·1000/4 = 162.5 mm.
		If (Option1.Item(1).Checked Or Option1.Item(2).Checked) And Val(Text1.Item(22).Text) / 2 > Val(Text1.Item(0).Text) Then
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(Text9.Text) > (Val(Text1.Item(23).Text) + Val(Text1.Item(22).Text) / 2 + Val(Text1.Item(0).Text)) * 1000 / 4 Then
				ierrp = 1
				If ipod_p = 1 Then Exit Sub
				MsgBox("Внимание! Превышен МАХ допустимый шаг (a) арматуры - более (A+h/2+A1)/4.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
				kerri = 1
				Exit Sub
			End If
		End If
		' For step b only the corner case is checked against B1; the edge case has no b limit
		' here.
		If Option1.Item(2).Checked And Val(Text1.Item(22).Text) / 2 <= Val(Text1.Item(1).Text) Then
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(Text7.Text) > (Val(Text1.Item(24).Text) + Val(Text1.Item(22).Text)) * 1000 / 4 Then
				ierrp = 1
				If ipod_p = 1 Then Exit Sub
				MsgBox("Внимание! Превышен МАХ допустимый шаг (b) арматуры - более (B+h)/4.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
				kerri = 1
				Exit Sub
			End If
		End If
		If Option1.Item(2).Checked And Val(Text1.Item(22).Text) / 2 > Val(Text1.Item(1).Text) Then
			If Check3.CheckState = System.Windows.Forms.CheckState.Checked And Val(Text7.Text) > (Val(Text1.Item(24).Text) + Val(Text1.Item(22).Text) / 2 + Val(Text1.Item(1).Text)) * 1000 / 4 Then
				ierrp = 1
				If ipod_p = 1 Then Exit Sub
				MsgBox("Внимание! Превышен МАХ допустимый шаг (b) арматуры - более (B+h/2+B1)/4.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Исходные данные")
				kerri = 1
				Exit Sub
			End If
		End If
		ipv = 0
        ' Without transverse reinforcement a single caluuu pass runs. R1 turns red when caluuu has
        ' painted Text2 red (OLE &HFF).
        If Check3.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            R1.BackColor = System.Drawing.Color.White

            icalu_ = 0

            caluuu()
            If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HFF& Then R1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            icontr = 0
        Else
            R1.BackColor = System.Drawing.Color.White
            s_otch = ""
            ' First pass with reinforcement (icalu_ = 1); the il counters are zeroed and il is
            ' kept in il_pod.
            icalu_ = 1
            il = 0
            il1 = 0
            il2 = 0
            caluuu()
            il_pod = il
            ' A negative qun or ipv = 1 skips the remaining passes and the highlighting.
            If qun < 0 Or ipv = 1 Then GoTo ooo
            ' Second pass (icalu_ = 2) runs unreinforced on an enlarged contour: Check3 is cleared
            ' and A, B, A1, B1 are rewritten, then restored at the end.
            Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
            icalu_ = 2
            qmdopa = 0
            qmdopb = 0
            Dim sva1, svb1, sva2, svb2 As String, dop1 As Single
            sva1 = Text1.Item(23).Text
            svb1 = Text1.Item(24).Text
            sva2 = Text1.Item(0).Text
            svb2 = Text1.Item(1).Text
            ' dop1 is how far A1 reaches past half of lx. For example lx = 1200 mm, A = 0.4 and A1
            ' = 0.5 give 0.5 − (0.6 − 0.2) = 0.1.
            dop1 = lx / 1000 / 2 - Val(Text1.Item(23).Text) / 2
            dop1 = Val(Text1.Item(0).Text) - dop1
            ' In the first case A1 becomes dop1 and A becomes lx; with the example, A1 = 0.1 and A
            ' = 1.2.
            If (dop1 > 0 And qeex <= 0) Or (dop1 > 0 And qeex > 0 And Check4.CheckState = System.Windows.Forms.CheckState.Unchecked) Or Option1.Item(0).Checked Then
                Text1.Item(0).Text = VB6.Format(dop1, "0.0##")
                Text1.Item(23).Text = VB6.Format(lx / 1000, "0.0##")
            Else
                Text1.Item(0).Text = "0"
                ' Otherwise A1 is zeroed and A grows to lx/2 + A/2 + A1, which is 1.3 in the
                ' example. qmdopa then becomes Text27·|dop1|/2, signed by the Ma arrow caption.
                Text1.Item(23).Text = VB6.Format(lx / 1000 / 2 + Val(sva1) / 2 + Val(sva2), "0.0##")
                If dop1 > 0 Then
                    If Command1.Text = "< Направление Ma >" Then qmdopa = Val(Text27.Text) * dop1 / 2
                    If Command1.Text = "  Направление Ma >" Then qmdopa = -Val(Text27.Text) * dop1 / 2
                    If Command1.Text = "< Направление Ma  " Then qmdopa = Val(Text27.Text) * dop1 / 2
                End If
                If dop1 < 0 Then
                    If Command1.Text = "< Направление Ma >" Then qmdopa = Val(Text27.Text) * (-dop1) / 2
                    If Command1.Text = "  Направление Ma >" Then qmdopa = Val(Text27.Text) * (-dop1) / 2
                    If Command1.Text = "< Направление Ma  " Then qmdopa = -Val(Text27.Text) * (-dop1) / 2
                End If
            End If
            ' The same is done along B with ly, B1, qeey and the Mb caption into qmdopb; here the
            ' edge case also takes the first branch.
            dop1 = ly / 1000 / 2 - Val(Text1.Item(24).Text) / 2
            dop1 = Val(Text1.Item(1).Text) - dop1
            If (dop1 > 0 And qeey <= 0) Or (dop1 > 0 And qeey > 0 And Check4.CheckState = System.Windows.Forms.CheckState.Unchecked) Or Option1.Item(0).Checked Or Option1.Item(1).Checked Then
                Text1.Item(1).Text = VB6.Format(dop1, "0.0##")
                Text1.Item(24).Text = VB6.Format(ly / 1000, "0.0##")
            Else
                Text1.Item(1).Text = "0"
                Text1.Item(24).Text = VB6.Format(ly / 1000 / 2 + Val(svb1) / 2 + Val(svb2), "0.0##")
                If dop1 > 0 Then
                    If Command2.Text = "< Направление Мb >" Then qmdopb = Val(Text27.Text) * dop1 / 2
                    If Command2.Text = "  Направление Мb >" Then qmdopb = -Val(Text27.Text) * dop1 / 2
                    If Command2.Text = "< Направление Мb  " Then qmdopb = Val(Text27.Text) * dop1 / 2
                End If
                If dop1 < 0 Then
                    If Command2.Text = "< Направление Мb >" Then qmdopb = Val(Text27.Text) * (-dop1) / 2
                    If Command2.Text = "  Направление Мb >" Then qmdopb = Val(Text27.Text) * (-dop1) / 2
                    If Command2.Text = "< Направление Мb  " Then qmdopb = -Val(Text27.Text) * (-dop1) / 2
                End If
            End If

            ' iprodt is held aside so the second pass starts at 0 and the third pass sees the
            ' first pass's value.
            Dim iprodt_h As Short
            iprodt_h = iprodt
            iprodt = 0
            chkr1()
            ' A chkr1 refusal on the enlarged contour clears the report. When ipod_p is 0 it also
            ' resets kerri, so the whole run is not reported as failed.
            If kerri = 1 Then
                If ipod_p = 0 Then kerri = 0
                R1.Text = ""
            Else
                caluuu()
            End If
            ' The original dimensions are restored before the third pass whether or not the second
            ' pass ran.
            Text1.Item(23).Text = sva1
            Text1.Item(24).Text = svb1
            Text1.Item(0).Text = sva2
            Text1.Item(1).Text = svb2
            ' Third pass (icalu_ = 3) with reinforcement back on. The second pass's report is kept
            ' in s_otch and appended after the new text.
            icalu_ = 3
            Check3.CheckState = System.Windows.Forms.CheckState.Checked
            s_otch = R1.Text
            icontr = 0

            iprodt = iprodt_h
            If ipv = 1 Then GoTo ooo
            caluuu()
            R1.Text = R1.Text & s_otch
            If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then graf()
            icalu_ = 0
            ' The report is painted red when caluuu has left Text3 or Text8 red.
            If System.Drawing.ColorTranslator.ToOle(Text3.BackColor) = &HFF& Or System.Drawing.ColorTranslator.ToOle(Text8.BackColor) = &HFF& Then R1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            icontr = 0
        End If
		
		Dim i As Integer
		Dim i2 As Integer
		Dim i3 As Integer
		' Each span from "<<" through its ">>" is coloured purple and set bold. The loop then
		' jumps past that ">>" and stops when no "<<" remains.
		For i = 1 To Len(R1.Text)
			i2 = InStr(i, R1.Text, "<<", CompareMethod.Text)
			i3 = InStr(i2 + 1, R1.Text, ">>", CompareMethod.Text)
			If i2 = 0 Then Exit For
            ' InStr is 1-based while SelectionStart is 0-based; the length adds 2 so the closing
            ' ">>" is included.
            R1.SelectionStart = i2 - 1
			R1.SelectionLength = (i3 - i2) + 2
            R1.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC000C0)
			R1.SelectionFont = VB6.FontChangeBold(R1.SelectionFont, True)
			i = i3
        Next i
ooo:
	End Sub

End Class
End Namespace
