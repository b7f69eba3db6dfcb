' Helpers of the balka form build and handle the reinforcement report kept in the rich text box
' Form3.R1. Chosen bar diameter, count and area are appended to that report and to Text5. Known
' result phrases and marked spans in the report are then coloured and bolded, and the report is
' written to files in stempdir_ chosen by kcom, iarm_sva or kwall. The routines share form state
' such as ksvpl, ksvpl1, kcom, kot and the per-bar area table qd. Highlighting acts only on text
' already in R1, and a save keeps that formatting only if highlighting ran before it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    'Общие переменные формы

    Private Sub redss()
        'Форматирование таблицы f3.r1
        Dim l1, b As Integer
        ' Scans the whole report text and formats each occurrence in place through the box
        ' selection: failure phrases red and bold, success phrases bold, [..] spans blue, ***..***
        ' spans lime, and <<..>> spans in another OLE colour, all of them bold.
        Dim ks1 As String
        Dim i3 As Integer
        Dim r As Integer
        Dim ks4 As Short
        'на красный
        For ks4 = 1 To 28
            i3 = 1
            ' ks1 holds the phrase for the current pass; the 28 failure texts include the messages
            ' cmmm writes for a rejected diameter, so those come out red.
            If ks4 = 1 Then ks1 = "Предельная работа сечения - Aм >= Ar"
            If ks4 = 2 Then ks1 = "Значение 1-2*Аm < 0"
            If ks4 = 3 Then ks1 = "Превышено предельно допустимое значение acrc,ult (прод)"
            If ks4 = 4 Then ks1 = "(не удалось подобрать арматуру)"
            If ks4 = 5 Then ks1 = "Не проходит по проценту армирования"
            If ks4 = 6 Then ks1 = "Прочность сечения не обеспечена"
            If ks4 = 7 Then ks1 = "Прочность сечения при X<0 не обеспечена"
            If ks4 = 8 Then ks1 = "Прочность сечения при X1<2*a' не обеспечена"
            If ks4 = 9 Then ks1 = "Проверка не выполняется : Qh0>0.3*Rb*b*h0"
            If ks4 = 10 Then ks1 = "Значение шага хомутов меньше заданного минимально допустимого"
            If ks4 = 11 Then ks1 = "Заданное значение шага хомутов Sw > Swmax"
            If ks4 = 12 Then ks1 = "Не удалось подобрать поперечную арматуру"
            If ks4 = 13 Then ks1 = "Проверка не выполняется. Прочность сечения не обеспечена"
            If ks4 = 14 Then ks1 = "Заданный шаг хомутов превышает максимально допустимый"
            If ks4 = 15 Then ks1 = "Заданный шаг хомутов превышает значение 0.5*h0"
            If ks4 = 16 Then ks1 = "Заданный шаг хомутов превышает значение 30см"
            If ks4 = 17 Then ks1 = "Превышено предельно допустимое значение acrc,ult (непрод)"
            If ks4 = 18 Then ks1 = "Условие не выполняется !"
            If ks4 = 19 Then ks1 = "Заданный диаметр не проходит по расчету !"
            If ks4 = 20 Then ks1 = "Заданный диаметр не проходит по проценту армирования !"
            If ks4 = 21 Then ks1 = "N > Ncr - необходимо увеличить размеры сечения !"
            If ks4 = 22 Then ks1 = "Условие не выполняется - прочность нормального сечения не обеспечена!"
            If ks4 = 23 Then ks1 = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn1"
            If ks4 = 24 Then ks1 = "Заданный диаметр не проходит по расчету на трещинообразование !"
            If ks4 = 25 Then ks1 = "Не удалось подобрать арматуру !"
            If ks4 = 26 Then ks1 = "Превышено значение допустимого прогиба !"
            If ks4 = 27 Then ks1 = "Расстояние в свету между стержнями меньше 30мм"
            If ks4 = 28 Then ks1 = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn"
            Do
                ' InStr with compare mode 1 is a case-insensitive text search that returns a
                ' 1-based position, or 0 when the phrase no longer occurs after i3.
                r = InStr(i3, Form3.R1.Text, ks1, 1)
                If r > 0 Then
                    ' Selection positions are 0-based, so the 1-based hit r becomes r - 1; colour
                    ' and font set next then apply to exactly that occurrence.
                    Form3.R1.SelectionStart = r - 1
                    Form3.R1.SelectionLength = Len(ks1)
                    Form3.R1.SelectionColor = System.Drawing.Color.Red
                    ' The new font keeps the current face and size but sets the style to bold
                    ' only. A selection spanning bold and plain text has no font under Mono: the
                    ' box's own face is taken then.
                    Form3.R1.SelectionFont = New System.Drawing.Font(If(Form3.R1.SelectionFont, Form3.R1.Font), FontStyle.Bold)
                    ' Restarting one character after the hit finds the next occurrence; without
                    ' advancing i3 the loop would keep finding the same one.
                    i3 = r + 1
                Else : Exit Do
                End If
            Loop
        Next ks4
        ' Success phrases only get bold and keep their current colour.
        For ks4 = 1 To 2
            i3 = 1
            If ks4 = 1 Then ks1 = "Прочность сечения обеспечена"
            If ks4 = 2 Then ks1 = "Проверка выполняется. Прочность сечения обеспечена"
            Do
                r = InStr(i3, Form3.R1.Text, ks1, 1)
                If r > 0 Then
                    Form3.R1.SelectionStart = r - 1
                    Form3.R1.SelectionLength = Len(ks1)
                    Form3.R1.SelectionFont = New System.Drawing.Font(If(Form3.R1.SelectionFont, Form3.R1.Font), FontStyle.Bold)
                    i3 = r + 1
                Else : Exit Do
                End If
            Loop
        Next ks4
        ' Each pass finds the next "[" and the first "]" after it; e.g. in "ab[cd]" r = 3 and l1 =
        ' 6, so the selection starts at 2 with length 4 and covers "[cd]" including both brackets.
        For b = 1 To Len(Form3.R1.Text)
            r = InStr(b, Form3.R1.Text, "[", 1)
            l1 = InStr(r + 1, Form3.R1.Text, "]", 1)
            ' Stops as soon as no opening bracket or no closing bracket remains.
            If r = 0 Or l1 = 0 Then Exit For
            Form3.R1.SelectionStart = r - 1
            Form3.R1.SelectionLength = l1 - r + 1
            Form3.R1.SelectionColor = System.Drawing.Color.Blue
            Form3.R1.SelectionFont = New System.Drawing.Font(If(Form3.R1.SelectionFont, Form3.R1.Font), FontStyle.Bold)
            ' Setting b to the closing bracket makes the For step resume the search just after it.
            b = l1
        Next

        'подчеркиваем
        For b = 1 To Len(Form3.R1.Text)
            ' Spans run from one "***" to the next; for "***ab***" r = 1 and l1 = 6, giving a
            ' length of 6 - 1 + 3 = 8, which includes both markers.
            r = InStr(b, Form3.R1.Text, "***", 1)
            l1 = InStr(r + 1, Form3.R1.Text, "***", 1)
            If r = 0 Then Exit For
            Form3.R1.SelectionStart = r - 1
            Form3.R1.SelectionLength = l1 - r + 3
            Form3.R1.SelectionColor = System.Drawing.Color.Lime
            Form3.R1.SelectionFont = New System.Drawing.Font(If(Form3.R1.SelectionFont, Form3.R1.Font), FontStyle.Bold)
            b = l1
        Next
        ' Same scheme for "<<" .. ">>": for "<<x>>" r = 1, l1 = 4 and the length is 4 - 1 + 2 = 5.
        For b = 1 To Len(Form3.R1.Text)
            r = InStr(b, Form3.R1.Text, "<<", 1)
            l1 = InStr(r + 1, Form3.R1.Text, ">>", 1)
            ' Exit Sub is used here rather than Exit For, which ends the routine because this loop
            ' is its last step.
            If r = 0 Then Exit Sub
            Form3.R1.SelectionStart = r - 1
            Form3.R1.SelectionLength = l1 - r + 2
            Form3.R1.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC000C0)
            Form3.R1.SelectionFont = New System.Drawing.Font(If(Form3.R1.SelectionFont, Form3.R1.Font), FontStyle.Bold)
            b = l1
        Next
    End Sub

    ''' <summary>
    ''' Clears the result boxes before a new calculation: each gets the same grey OLE background and
    ''' "---" text, and the Refresh calls repaint the listed boxes at once instead of waiting for
    ''' the message loop.
    ''' </summary>
    Private Sub dkd()
        'Обнуление текстбоксов на форме при обновлении расчета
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
        Text8(0).Refresh()
        Text8(1).Refresh()
        Text8(2).Refresh()
        Text8(3).Refresh()
        Text23.Refresh()
        Text24.Refresh()
        Text25.Refresh()
    End Sub

    ''' <summary>
    ''' When ergr is checked, Text1(30) and Text1(35) become read-only with a "-" placeholder. A
    ''' non-negative kchr or kchs then replaces that text with Text1(20) or Text1(25) minus half the
    ''' bar diameter sqrt(4A/π), where A = qd(index + 1).
    ''' </summary>
    Private Sub zas()
        If ergr.Checked Then
            Text1(30).BackColor = System.Drawing.SystemColors.Control
            Text1(35).BackColor = System.Drawing.SystemColors.Control
            Text1(30).ReadOnly = True
            Text1(35).ReadOnly = True
            Text1(35).Text = "-"
            Text1(30).Text = "-"
        End If
        ' Example: qd = 3.14 gives a diameter of about 2.0 and a half of about 1.0, so Text1(20) =
        ' 5 yields "4.0".
        If kchr >= 0 Then Text1(30).Text = Format(Val(Text1(20).Text) - System.Math.Sqrt(4 * qd(kchr + 1) / 3.14159265358979) / 2, "0.0#")
        If kchs >= 0 Then Text1(35).Text = Format(Val(Text1(25).Text) - System.Math.Sqrt(4 * qd(kchs + 1) / 3.14159265358979) / 2, "0.0#")
    End Sub

    ''' <summary>
    ''' Appends one "-" line to each of the three text boxes.
    ''' </summary>
    Private Sub ljk()
        Text3.Text = Text3.Text + "-" & vbCrLf
        Text4.Text = Text4.Text + "-" & vbCrLf
        Text6.Text = Text6.Text + "-" & vbCrLf
    End Sub

    ''' <summary>
    ''' Runs only when ks77 = 1 or kcom is 4 or 6. It turns the bar index in ksvpl into a diameter
    ''' and, when kot = 1, reports the accepted diameter, bar count and actual area As to R1. It
    ''' also stores these in qrdn, qrkn, ssvayaf, isv_d and isv_k, and appends failure messages to
    ''' Text5.
    ''' </summary>
    Private Sub cmmm()
        If ks77 = 1 Or kcom = 4 Or kcom = 6 Then
            Dim ksvpl2 As Short
            ' The index is kept because qd is looked up by index, as qd(ksvpl2 + 1), and ksvpl is
            ' restored from it at the end.
            ksvpl2 = ksvpl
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
            Else
                ' Index 8..15 maps to 18..40 mm; these plain Ifs do not chain, since no result
                ' lies in 8..15 and so no later test can match. Indexes outside 0..15 stay
                ' unchanged.
                If ksvpl = 8 Then ksvpl = 18
                If ksvpl = 9 Then ksvpl = 20
                If ksvpl = 10 Then ksvpl = 22
                If ksvpl = 11 Then ksvpl = 25
                If ksvpl = 12 Then ksvpl = 28
                If ksvpl = 13 Then ksvpl = 32
                If ksvpl = 14 Then ksvpl = 36
                If ksvpl = 15 Then ksvpl = 40
            End If
            ' The bar count is |ksvpl1|; e.g. ksvpl1 = 4 with qd = 3.14 gives As = 12.56 cm2.
            If ((kwall1 = 1 Or kcom = 1 Or kcom = 2) And ksvpl1 = 0 And Val(krst.Text) = 0) Or ksvpl1 <> 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем арматуру d = " + Format(ksvpl, "0") + "мм" & vbCrLf
                ' qrdn holds the diameter divided by 10, and isv_d multiplies it back.
                qrdn = ksvpl / 10 'arm
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Количество стержней " + Format(Math.Abs(ksvpl1), "0") + "шт." & vbCrLf
                qrkn = ksvpl1 'arm
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "As,фак = " + Format(Math.Abs(ksvpl1) * qd(ksvpl2 + 1), "0.0#") + "см2" & vbCrLf
                ssvayaf = Str(Math.Abs(ksvpl1) * qd(ksvpl2 + 1))
                isv_d = qrdn * 10
                isv_k = qrkn
            End If
            ' With ksvpl1 = 0 and a non-zero krst, the count is taken from krst instead and shown
            ' with one decimal.
            If ((kwall1 = 1 Or kcom = 1 Or kcom = 2) And ksvpl1 = 0 And Val(krst.Text) <> 0) Then 'арматура в ребрах
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем арматуру d = " + Format(ksvpl, "0") + "мм" & vbCrLf
                qrdn = ksvpl / 10 'arm
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Количество стержней " + Format(Val(krst.Text), "0.0") + "шт." & vbCrLf
                qrkn = ksvpl1 'arm
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "As,фак = " + Format(Val(krst.Text) * qd(ksvpl2 + 1), "0.0#") + "см2" & vbCrLf
                ssvayaf = Str(Val(krst.Text) * qd(ksvpl2 + 1))
                isv_d = qrdn * 10
                isv_k = qrkn
            End If
            ' Count = Fix((Text1(1) * 100 - 2 * qdsvzs) / shp * 10 + 1.01); e.g. Text1(1) = 1,
            ' qdsvzs = 5 and shp = 200 give 90 / 200 * 10 + 1.01 = 5.51, so 5 bars. The extra 0.01
            ' keeps an exact quotient from losing a bar to rounding before Fix.
            If (kwall1 = 2 Or kcom > 2) And ksvpl1 = 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем арматуру d = " + Format(ksvpl, "0") + "мм" & vbCrLf
                qrdn = ksvpl / 10 'arm
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Количество стержней " + Format(Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01), "0") + "шт." & vbCrLf
                qrkn = ksvpl1 'arm
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "As,фак = " + Format(Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01) * qd(ksvpl2 + 1), "0.0#") + "см2" & vbCrLf
                ' Unlike the other branches, ssvayaf gets the number by implicit conversion rather
                ' than Str, so there is no leading space.
                ssvayaf = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01) * qd(ksvpl2 + 1)
                isv_d = qrdn * 10
                isv_k = qrkn
            End If
            ' A zero ksvpl1 marks a failed diameter, and kpaptr chooses between the strength
            ' message and the cracking message. Text5 gets the message even when kot is not 1.
            If ksvpl1 = 0 And kpaptr = 0 Then 'не проходит по расчету
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Заданный диаметр не проходит по расчету !" & vbCrLf
                Text5.Text = Text5.Text + "Заданный диаметр не проходит по расчету !" & vbCrLf
            End If
            If ksvpl1 = 0 And kpaptr <> 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Заданный диаметр не проходит по расчету на трещинообразование !" & vbCrLf
                Text5.Text = Text5.Text + "Заданный диаметр не проходит по расчету на трещинообразование !" & vbCrLf
            End If
            ' A negative ksvpl1 marks failure by reinforcement percentage; it is made positive
            ' afterwards so later code sees a plain count.
            If ksvpl1 < 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Заданный диаметр не проходит по проценту армирования !" & vbCrLf
                Text5.Text = Text5.Text + "Заданный диаметр не проходит по проценту армирования !" & vbCrLf
                ksvpl1 = Math.Abs(ksvpl1)
            End If
            ' Restores the index so ksvpl keeps its meaning for callers.
            ksvpl = ksvpl2 'Высчитанный результат... если подбирать сравнивая площадь...
        End If
    End Sub

    ''' <summary>
    ''' Same index-to-diameter mapping as in cmmm, but here ksvpl keeps the diameter afterwards;
    ''' values outside 0..15 are left as they are.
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
        Else
            If ksvpl = 8 Then ksvpl = 18
            If ksvpl = 9 Then ksvpl = 20
            If ksvpl = 10 Then ksvpl = 22
            If ksvpl = 11 Then ksvpl = 25
            If ksvpl = 12 Then ksvpl = 28
            If ksvpl = 13 Then ksvpl = 32
            If ksvpl = 14 Then ksvpl = 36
            If ksvpl = 15 Then ksvpl = 40
        End If
    End Sub

    ''' <summary>
    ''' Saves the report to one file in stempdir_ for each case of kcom and iarm_sva. The path is
    ''' built by plain concatenation, so stempdir_ must end with a separator, and any other kcom
    ''' value saves nothing. SaveFile with a path writes rich text, so colours from redss are kept.
    ''' </summary>
    Private Sub rntt()
        On Error GoTo L0
        If kcom = 1 And iarm_sva = 0 Then form3.r1.SaveFile(stempdir_ + "sysmx.rrr")
        If (kcom = 1 Or kcom = 0) And iarm_sva <> 0 Then form3.r1.SaveFile(stempdir_ + "sysvamax.rrr")
        If kcom = 2 And iarm_sva = 0 Then form3.r1.SaveFile(stempdir_ + "sysmy.rrr")
        If kcom = 2 And iarm_sva <> 0 Then form3.r1.SaveFile(stempdir_ + "sysvamin.rrr")
        If kcom = 3 Then form3.r1.SaveFile(stempdir_ + "sysmxvpl.rrr") 'N-vPl
        If kcom = 4 Then form3.r1.SaveFile(stempdir_ + "sysmxnpl.rrr") 'N+vPl
        If kcom = 5 Then form3.r1.SaveFile(stempdir_ + "sysmyvpl.rrr") 'N-vPl
        If kcom = 6 Then form3.r1.SaveFile(stempdir_ + "sysmynpl.rrr")
        Exit Sub
L0:
23:
        ' Any save failure jumps here and is shown with the error text instead of being raised.
        Call MsgBox("Не могу сохранить расчет армирования ! " + Err.Description, MsgBoxStyle.Critical, "Расчет армирования " + ssoob)
    End Sub

    ''' <summary>
    ''' Same saving scheme keyed on kwall 1..5; any other value saves nothing.
    ''' </summary>
    Private Sub rntt1()
        On Error GoTo L0
        If kwall = 1 Then form3.r1.SaveFile(stempdir_ + "sys$$$s1.rrr")
        If kwall = 2 Then form3.r1.SaveFile(stempdir_ + "sys$$$s2.rrr")
        If kwall = 3 Then form3.r1.SaveFile(stempdir_ + "sys$$$s3.rrr")
        If kwall = 4 Then form3.r1.SaveFile(stempdir_ + "sys$$$s4.rrr")
        If kwall = 5 Then form3.r1.SaveFile(stempdir_ + "sys$$$s5.rrr")
        Exit Sub
L0:
23:
        Call MsgBox("Не могу сохранить расчет армирования ! " + Err.Description, MsgBoxStyle.Critical, "Расчет армирования " + ssoob)
    End Sub

End Class
End Namespace
