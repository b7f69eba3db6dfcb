' Formats and saves the reinforcement-calculation report in the rich text box R1 on Form3, and
' fills several fields on this form. cmmm appends the accepted bar diameter, bar count and actual
' area to the report and to Text5, and stores them in qrdn, qrkn, ssvayaf, isv_d and isv_k. redss
' then colours and bolds known failure and success phrases and marked segments of the report. rntt
' and rntt1 write the report to a file under stempdir_, picked by kcom and iarm_sva or by kwall.
' The methods share module-level state (ksvpl, ksvpl1, kcom, kwall1, qd) rather than passing
' parameters.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
	Private Sub redss()
		'Выделение цветом
        Dim lll As Short
        Dim k5, k6, kprr, k1 As Integer
		Dim strpoisk As String
		' Each of the 28 failure phrases is searched case-insensitively through the whole report
		' and every hit is made red and bold. Phrase 13 contains phrase 6, so that text is styled
		' twice with the same result.
		For lll = 1 To 28
			k5 = 1
			If lll = 1 Then strpoisk = "Предельная работа сечения - Aм >= Ar"
			If lll = 2 Then strpoisk = "Значение 1-2*Аm < 0"
			If lll = 3 Then strpoisk = "Превышено предельно допустимое значение acrc,ult (прод)"
			If lll = 4 Then strpoisk = "(не удалось подобрать арматуру)"
			If lll = 5 Then strpoisk = "Не проходит по проценту армирования"
			If lll = 6 Then strpoisk = "Прочность сечения не обеспечена"
			If lll = 7 Then strpoisk = "Прочность сечения при X<0 не обеспечена"
			If lll = 8 Then strpoisk = "Прочность сечения при X1<2*a' не обеспечена"
			If lll = 9 Then strpoisk = "Проверка не выполняется : Qh0>0.3*Rb*b*h0"
			If lll = 10 Then strpoisk = "Значение шага хомутов меньше заданного минимально допустимого"
			If lll = 11 Then strpoisk = "Заданное значение шага хомутов Sw > Swmax"
			If lll = 12 Then strpoisk = "Не удалось подобрать поперечную арматуру"
			If lll = 13 Then strpoisk = "Проверка не выполняется. Прочность сечения не обеспечена"
			If lll = 14 Then strpoisk = "Заданный шаг хомутов превышает максимально допустимый"
			If lll = 15 Then strpoisk = "Заданный шаг хомутов превышает значение 0.5*h0"
			If lll = 16 Then strpoisk = "Заданный шаг хомутов превышает значение 30см"
			If lll = 17 Then strpoisk = "Превышено предельно допустимое значение acrc,ult (непрод)"
			If lll = 18 Then strpoisk = "Условие не выполняется !"
			If lll = 19 Then strpoisk = "Заданный диаметр не проходит по расчету !"
			If lll = 20 Then strpoisk = "Заданный диаметр не проходит по проценту армирования !"
			If lll = 21 Then strpoisk = "N > Ncr - необходимо увеличить размеры сечения !"
			If lll = 22 Then strpoisk = "Условие не выполняется - прочность нормального сечения не обеспечена!"
			If lll = 23 Then strpoisk = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn1"
			If lll = 24 Then strpoisk = "Заданный диаметр не проходит по расчету на трещинообразование !"
			If lll = 25 Then strpoisk = "Не удалось подобрать арматуру !"
			If lll = 26 Then strpoisk = "Превышено значение допустимого прогиба !"
			If lll = 27 Then strpoisk = "Расстояние в свету между стержнями меньше 30мм"
			If lll = 28 Then strpoisk = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn"
CICL:
            ' InStr is 1-based while SelectionStart is 0-based, hence kprr - 1. After a hit the
            ' next search starts one character later, and the GoTo repeats until InStr returns 0;
            ' for a hit at 10 the selection starts at 9 and the next search starts at 11.
            kprr = InStr(k5, Form3.R1.Text, strpoisk, CompareMethod.Text)
            If kprr > 0 Then
                Form3.R1.SelectionStart = kprr - 1
                Form3.R1.SelectionLength = Len(strpoisk)
                Form3.R1.SelectionColor = System.Drawing.Color.Red
                Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)
                k5 = kprr + 1
                GoTo CICL
            End If
        Next lll

        ' Success phrases are only bolded and keep their colour. The second phrase contains the
        ' first, so its tail is bolded in both passes.
        For lll = 1 To 2
            k5 = 1
            If lll = 1 Then strpoisk = "Прочность сечения обеспечена"
            If lll = 2 Then strpoisk = "Проверка выполняется. Прочность сечения обеспечена"
CICL2:
            kprr = InStr(k5, Form3.R1.Text, strpoisk, CompareMethod.Text)
            If kprr > 0 Then
                Form3.R1.SelectionStart = kprr - 1
                Form3.R1.SelectionLength = Len(strpoisk)
                Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)
                k5 = kprr + 1
                GoTo CICL2
            End If
        Next lll

        ' kprr is moved to the closing mark inside the loop so the next search starts after it.
        ' The loop ends once no opening mark, or no closing mark after it, remains.
        For kprr = 1 To Len(Form3.R1.Text)
            ' For "ab[cd]e", k1 = 3 and k6 = 6, so the selection starts at 2 with length 4 and
            ' covers "[cd]", brackets included; kprr then becomes 6 and Next moves it to 7.
            k1 = InStr(kprr, Form3.R1.Text, "[", CompareMethod.Text)
            k6 = InStr(k1 + 1, Form3.R1.Text, "]", CompareMethod.Text)
            If k1 = 0 Or k6 = 0 Then
                Exit For
            End If
            Form3.R1.SelectionStart = k1 - 1
            Form3.R1.SelectionLength = k6 - k1 + 1
            Form3.R1.SelectionColor = System.Drawing.Color.Blue

            Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)
            kprr = k6
        Next kprr

        For kprr = 1 To Len(Form3.R1.Text)
            ' The closing "***" is searched from k1 + 1, and the length k6 - k1 + 3 covers both
            ' markers: for "***x***", k1 = 1, k6 = 5 and the length is 7.
            k1 = InStr(kprr, Form3.R1.Text, "***", CompareMethod.Text)
            k6 = InStr((k1 + 1), Form3.R1.Text, "***", CompareMethod.Text)
            If k1 = 0 Then
                Exit For
            End If
            Form3.R1.SelectionStart = k1 - 1
            Form3.R1.SelectionLength = k6 - k1 + 3
            Form3.R1.SelectionColor = System.Drawing.Color.Lime
            Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)
            kprr = k6
        Next kprr


        For kprr = 1 To Len(Form3.R1.Text)
            ' The length k6 - k1 + 2 covers both angle-bracket pairs: for "<<ab>>", k1 = 1, k6 = 5
            ' and the length is 6.
            k1 = InStr(kprr, Form3.R1.Text, "<<", CompareMethod.Text)
            k6 = InStr(k1 + 1, Form3.R1.Text, ">>", CompareMethod.Text)
            If k1 = 0 Then
                Exit For
            End If
            Form3.R1.SelectionStart = k1 - 1
            Form3.R1.SelectionLength = k6 - k1 + 2
            Form3.R1.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC00000)
            Form3.R1.SelectionFont = VB6.FontChangeBold(Form3.R1.SelectionFont, True)
            kprr = k6
        Next kprr
    End Sub

	
	
	
	''' <summary>
	''' Shows the five Text8 fields and Text23, Text24, Text25 and Text29 as having no result: grey
	''' background and the text "---".
	''' </summary>
	Private Sub dkd()
		Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(2).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(4).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text25.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text29.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
		Text8(0).Text = "---"
		Text8(1).Text = "---"
		Text8(2).Text = "---"
		Text8(3).Text = "---"
		Text8(4).Text = "---"
		Text23.Text = "---"
		Text24.Text = "---"
		Text25.Text = "---"
		Text29.Text = "---"
		' Refresh repaints each control at once instead of waiting for the message loop.
		Text8(0).Refresh()
		Text8(1).Refresh()
		Text8(2).Refresh()
		Text8(3).Refresh()
		Text23.Refresh()
		Text24.Refresh()
		Text25.Refresh()
	End Sub
	
	''' <summary>
	''' When ergr is checked, Text1(30) and Text1(35) become read-only and show "-".
	''' </summary>
	Private Sub zas()
		If ergr.Checked = True Then
            Text1(30).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            Text1(35).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            Text1(30).ReadOnly = True
            Text1(35).ReadOnly = True
            Text1(35).Text = "-"
            Text1(30).Text = "-"
        End If

        ' When a diameter index kchr or kchs is chosen (0 or more), the field is overwritten even
        ' if it was set to "-" above. The value is Text1(20) or Text1(25) minus the bar radius,
        ' since sqrt(4*A/pi) turns a bar area from qd into a diameter. With a bar area of 3.14 the
        ' diameter is 2 and the radius 1, so Text1(20) = 5 gives "4.0".
        If kchr >= 0 Then Text1(30).Text = Format(Val(Text1(20).Text) - System.Math.Sqrt(4 * qd(kchr + 1) / 3.14159265358979) / 2, "0.0#")
        If kchs >= 0 Then Text1(35).Text = Format(Val(Text1(25).Text) - System.Math.Sqrt(4 * qd(kchs + 1) / 3.14159265358979) / 2, "0.0#")
    End Sub

	''' <summary>
	''' Appends a line holding only "-" to each of Text3, Text4 and Text6.
	''' </summary>
	Private Sub ljk()
		Text3.Text = Text3.Text & "-" & vbCrLf

        Text4.Text = Text4.Text & "-" & vbCrLf

        Text6.Text = Text6.Text & "-" & vbCrLf
	End Sub
	
	''' <summary>
	''' Runs only when ks77 = 1 or kcom is 4 or 6. The diameter index is kept in jmm, ksvpl holds
	''' the diameter in mm while the report is written, and the index is restored at the end, so
	''' callers still see an index.
	''' </summary>
	Private Sub cmmm()
		Dim jmm As Short
		If ks77 <> 1 And kcom <> 4 And kcom <> 6 Then Exit Sub
		jmm = ksvpl 'Номер диаметра ВПЛ
		' Maps index 0..15 to 6..40 mm, for example 11 to 25 mm. Any other value is left as it is.
		If ksvpl = 0 Then
			ksvpl = 6
		ElseIf ksvpl = 1 Then
			ksvpl = 7
		ElseIf ksvpl = 2 Then
			ksvpl = 8
		ElseIf ksvpl = 3 Then
			ksvpl = 9
		ElseIf ksvpl = 4 Then
			ksvpl = 10
		ElseIf ksvpl = 5 Then
			ksvpl = 12
		ElseIf ksvpl = 6 Then
			ksvpl = 14
		ElseIf ksvpl = 7 Then
			ksvpl = 16
		ElseIf ksvpl = 8 Then
			ksvpl = 18
		ElseIf ksvpl = 9 Then
			ksvpl = 20
		ElseIf ksvpl = 10 Then
			ksvpl = 22
		ElseIf ksvpl = 11 Then
			ksvpl = 25
		ElseIf ksvpl = 12 Then
			ksvpl = 28
		ElseIf ksvpl = 13 Then
			ksvpl = 32
		ElseIf ksvpl = 14 Then
			ksvpl = 36
		ElseIf ksvpl = 15 Then
			ksvpl = 40
		End If
        ' And binds tighter than Or, so this fires whenever ksvpl1 is non-zero, or when ksvpl1 = 0
        ' and krst is empty or zero in the kwall1 = 1 / kcom 1-2 case. The count printed is
        ' |ksvpl1| and the area is |ksvpl1| * qd(jmm + 1). qrdn is the diameter divided by 10; for
        ' index 5 and ksvpl1 = -4 the report shows d = 12 and 4 bars.
        If (kwall1 = 1 Or kcom = 1 Or kcom = 2) And ksvpl1 = 0 And Val(krst.Text) = 0 Or ksvpl1 <> 0 Then Form3.R1.Text = Form3.R1.Text + ("Принимаем арматуру d = " & Format(ksvpl, "0") & "мм" & vbCrLf) : qrdn = ksvpl / 10 : Form3.R1.Text = Form3.R1.Text + ("Количество стержней " & Format(System.Math.Abs(ksvpl1), "0") & "шт." & vbCrLf) : qrkn = ksvpl1 : Form3.R1.Text = Form3.R1.Text + ("As,фак = " & Format(System.Math.Abs(ksvpl1) * qd(jmm + 1), "0.0#") & "см2" & vbCrLf) : ssvayaf = Str(System.Math.Abs(ksvpl1) * qd(jmm + 1)) : isv_d = (qrdn * 10) : isv_k = (qrkn)
        ' Here the count comes from krst, printed with one decimal, while qrkn and isv_k receive
        ' ksvpl1, which is 0 in this branch.
        If (kwall1 = 1 Or kcom = 1 Or kcom = 2) And ksvpl1 = 0 And Val(krst.Text) <> 0 Then Form3.R1.Text = Form3.R1.Text + ("Принимаем арматуру d = " & Format(ksvpl, "0") & "мм" & vbCrLf) : qrdn = ksvpl / 10 : Form3.R1.Text = Form3.R1.Text + ("Количество стержней " & Format(Val(krst.Text), "0.0") & "шт." & vbCrLf) : qrkn = ksvpl1 : Form3.R1.Text = Form3.R1.Text + ("As,фак = " & Format(Val(krst.Text) * qd(jmm + 1), "0.0#") & "см2" & vbCrLf) : ssvayaf = Str(Val(krst.Text) * qd(jmm + 1)) : isv_d = (qrdn * 10) : isv_k = (qrkn)
        ' The count is the width Text1(1)*100 less 2*qdsvzs, divided by the spacing shp, times 10,
        ' plus 1.01, truncated. For 1, 5 and 200 this is 90/200*10 = 4.5, + 1.01 = 5.51, giving 5
        ' bars. The extra 0.01 stops a quotient just under a whole number from truncating one bar
        ' short.
        If (kwall1 = 2 Or kcom > 2) And ksvpl1 = 0 Then Form3.R1.Text = Form3.R1.Text + ("Принимаем арматуру d = " & Format(ksvpl, "0") & "мм" & vbCrLf) : qrdn = ksvpl / 10 : Form3.R1.Text = Form3.R1.Text + ("Количество стержней " & Format(Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01), "0") & "шт." & vbCrLf) : qrkn = ksvpl1 : Form3.R1.Text = Form3.R1.Text + ("As,фак = " & Format(Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01) * qd(jmm + 1), "0.0#") & "см2" & vbCrLf) : ssvayaf = (Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01) * qd(jmm + 1)) : isv_d = (qrdn * 10) : isv_k = (qrkn)
        ' ksvpl1 = 0 means the diameter failed, and kpaptr picks the reason. These messages match
        ' phrases that redss colours red.
        If ksvpl1 = 0 And kpaptr = 0 Then
            Form3.R1.Text = Form3.R1.Text + ("Заданный диаметр не проходит по расчету !" & vbCrLf)
            Text5.Text = Text5.Text & "Заданный диаметр не проходит по расчету !" & vbCrLf
        End If
        If ksvpl1 = 0 And kpaptr <> 0 Then
            Form3.R1.Text = Form3.R1.Text + ("Заданный диаметр не проходит по расчету на трещинообразование !" & vbCrLf)
            Text5.Text = Text5.Text & "Заданный диаметр не проходит по расчету на трещинообразование !" & vbCrLf
        End If
        ' A negative ksvpl1 marks failure by reinforcement percentage, and the sign is removed
        ' after the message.
        If ksvpl1 < 0 Then
            Form3.R1.Text = Form3.R1.Text + ("Заданный диаметр не проходит по проценту армирования !" & vbCrLf)
            Text5.Text = Text5.Text & "Заданный диаметр не проходит по проценту армирования !" & vbCrLf
            ksvpl1 = System.Math.Abs(ksvpl1) 'верну нормальное значение
        End If
        ksvpl = jmm 'номер диаметра вернулся
    End Sub
	
	''' <summary>
	''' Converts ksvpl from an index to a diameter in mm in place, using the same table as cmmm but
	''' with no restore. A second call would treat the diameter as an index, for example 6 to 14.
	''' </summary>
	Private Sub jnnj()
		If ksvpl = 0 Then
			ksvpl = 6
		ElseIf ksvpl = 1 Then
			ksvpl = 7
		ElseIf ksvpl = 2 Then
			ksvpl = 8
		ElseIf ksvpl = 3 Then
			ksvpl = 9
		ElseIf ksvpl = 4 Then
			ksvpl = 10
		ElseIf ksvpl = 5 Then
			ksvpl = 12
		ElseIf ksvpl = 6 Then
			ksvpl = 14
		ElseIf ksvpl = 7 Then
			ksvpl = 16
		ElseIf ksvpl = 8 Then
			ksvpl = 18
		ElseIf ksvpl = 9 Then
			ksvpl = 20
		ElseIf ksvpl = 10 Then
			ksvpl = 22
		ElseIf ksvpl = 11 Then
			ksvpl = 25
		ElseIf ksvpl = 12 Then
			ksvpl = 28
		ElseIf ksvpl = 13 Then
			ksvpl = 32
		ElseIf ksvpl = 14 Then
			ksvpl = 36
		ElseIf ksvpl = 15 Then
			ksvpl = 40
		End If
    End Sub
	
	''' <summary>
	''' Picks the file from kcom and iarm_sva; kcom = 0 with iarm_sva = 0 saves nothing. stempdir_
	''' is joined directly to the name, so it must end with a path separator. Any error jumps to the
	''' handler, which shows Err.Description.
	''' </summary>
	Private Sub rntt()
        On Error GoTo pppppp
        If kcom = 1 And iarm_sva = 0 Then Form3.R1.SaveFile(stempdir_ & "sysmx.rrr")
        If (kcom = 1 Or kcom = 0) And iarm_sva <> 0 Then Form3.R1.SaveFile(stempdir_ & "sysvamax.rrr")
        If kcom = 2 And iarm_sva = 0 Then Form3.R1.SaveFile(stempdir_ & "sysmy.rrr")
        If kcom = 2 And iarm_sva <> 0 Then Form3.R1.SaveFile(stempdir_ & "sysvamin.rrr")
        If kcom = 3 Then Form3.R1.SaveFile(stempdir_ & "sysmxvpl.rrr")
        If kcom = 4 Then Form3.R1.SaveFile(stempdir_ & "sysmxnpl.rrr")
        If kcom = 5 Then Form3.R1.SaveFile(stempdir_ & "sysmyvpl.rrr")
        If kcom = 6 Then Form3.R1.SaveFile(stempdir_ & "sysmynpl.rrr")
        Exit Sub
pppppp:
        MsgBox("Не могу сохранить расчет армирования ! " & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Расчет армирования " & ssoob)
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Saves the report under a name chosen by kwall 1 to 5; other values save nothing. Errors are
    ''' reported the same way as in rntt.
    ''' </summary>
    Private Sub rntt1()
        On Error GoTo pppppo

        If kwall = 1 Then Form3.R1.SaveFile(stempdir_ & "sys$$$s1.rrr")
        If kwall = 2 Then Form3.R1.SaveFile(stempdir_ & "sys$$$s2.rrr")
        If kwall = 3 Then Form3.R1.SaveFile(stempdir_ & "sys$$$s3.rrr")
        If kwall = 4 Then Form3.R1.SaveFile(stempdir_ & "sys$$$s4.rrr")
        If kwall = 5 Then Form3.R1.SaveFile(stempdir_ & "sys$$$s5.rrr")
        Exit Sub
pppppo:
        MsgBox("Не могу сохранить расчет армирования ! " & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Расчет армирования " & ssoob)
        On Error GoTo 0

    End Sub

End Class
End Namespace
