' Checks whether a beam or slab section needs designed shear reinforcement, writing a short report
' to Text5 (when b_otchet is set) and a step-by-step log to Form3.R1 (when kot is 1). It first
' reports the support shears and replaces a linearly varying load by its mean near the support. It
' then converts q to kg/cm and runs an upper-bound check on Qmax. Next comes either a check with C
' and Q typed into Text1(27), or a check where C is chosen from h0 and the span. The governing
' utilisation ratio is shown in Text8(3) in green, yellow or red, and konstr is set to 1 whenever
' a check passes. All inputs (qmax, qh0, qrbt, qb, qfn22, qfn2, qsosr, q, q55) are shared form
' fields that this method reads but does not compute.
Namespace TALDELIX
Partial Class balka
    Inherits Form

    Private Sub qqqw()
        Dim cproj As Double
        ' VB's And binds tighter than Or, so this reads (not a slab) Or (slab And qx <> 1). The
        ' shear lines are skipped only for a slab whose qx is exactly 1. Form3.R1 lines also need
        ' Combo1(1) hidden and an empty command line.
        If (Strings.Left(ssoob, 5) <> "Плита" Or qx <> 1 And Strings.Left(ssoob, 5) = "Плита") Then
            ' Int(x*1000)/1000 floors to three decimals, e.g. 1234.56789 prints as 1234.567.
            If b_otchet = True Then Text5.Text = Text5.Text + "MAX поперечная сила на опоре Qmax, кг - " + Str(Int(qx * 1000) / 1000) + vbNewLine
            If kot = 1 And Combo1.Item(1).Visible = False And Command() = "" Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "MAX поперечная сила на опоре Qmax, кг - " + Str(Int(qx * 1000) / 1000) + vbNewLine
            If Strings.Left(Command(), 4) <> "wall" Then If b_otchet = True Then Text5.Text = Text5.Text + "МАХ поперечная сила на расстоянии" + vbNewLine + " не менее h0 от опоры, кг - " + Str(Int(qxop * 1000) / 1000) + vbNewLine
            If kot = 1 And Combo1.Item(1).Visible = False And Command() = "" Then Form3.R1.Text = Form3.R1.Text + "МАХ поперечная сила на расстоянии не менее h0 от опоры, кг - " + Str(Int(qxop * 1000) / 1000) + vbNewLine
        End If
        ' The magnitude is taken only after printing, so the report keeps the sign while the field
        ' ends up non-negative.
        qxop = Math.Abs(qxop)
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + (vbNewLine)
        ' Precedence makes this (ktr = 0 And krs <> 4) Or (ktr = 1 And Op6(1) checked); the krs =
        ' 4 case prints both end loads in the next block instead.
        If ktr = 0 And krs <> 4 Or ktr = 1 And Op6.Item(1).Checked = True Then If b_otchet = True Then Text5.Text = Text5.Text + "Нагрузка, кг/м: " + Str(Int(q * 1000) / 1000) + vbNewLine
        ' Here q is the support-end intensity and q55 the far end, varying linearly over ql. q is
        ' replaced by its mean over the zone next to the support, and the support value is kept in
        ' q11.
        If ktr = 0 And krs = 4 Then
            If b_otchet Then Text5.Text = Text5.Text + "Нагрузка (q1/q2), кг/м: " + Str(Int(q * 1000) / 1000) + "/" + Str(Int(q55 * 1000) / 1000) + vbNewLine
            Dim Cmax1 As Double
            ' Cmax1 is in cm; dividing by 100 compares it with ql, which is in metres.
            Cmax1 = 3 * qh0
            If ql / 2 <= Cmax1 / 100 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Вычисляем среднюю интенсивность нагрузки на участке L/2 от опоры" + vbNewLine
                q11 = q
                ' This equals (3*q1+q2)/4, the mean of the linear load over the first half span;
                ' q1 = 1000, q2 = 2000 gives 1250.
                q = ((q + q55) * 0.5 + q) * 0.5
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "q=((q1+q2)*0.5+q1)*0.5=" + Format(q, "0.0") + "кг/м" + vbNewLine
                If b_otchet = True Then Text5.Text = Text5.Text + "Пересчет средней q=" + Format(q, "0.0") + "кг/м" + vbNewLine
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Значение Cmax=3*h0=" + Format(Cmax1, "0.0") + "см" + vbNewLine
                q11 = q
                Dim q2c As Double
                ' Linear interpolation at distance Cmax from the support: with h0 = 50, ql = 6, q1
                ' = 1000, q2 = 2000 this gives 1.5*1000/6+1000 = 1250, and the average below
                ' becomes 1125.
                q2c = Cmax1 / 100 * (q55 - q) / ql + q
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Вычисляем значение q2' c привязкой Сmax от опоры" + vbNewLine
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "q2'=Cmax*(q1-q2)/L+q=" + Format(q2c, "0.0") + "кг/м" + vbNewLine
                If b_otchet = True Then Text5.Text = Text5.Text + "q c привязкой Сmax от опоры " + Format(q2c, "0.0") + "кг/м" + vbNewLine
                q = (q11 + q2c) / 2
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Вычисляем среднее значение q на участке Сmax" + vbNewLine
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "q=(q1+q2')/2=" + Format(q, "0.0") + "кг/м" + vbNewLine
                If b_otchet = True Then Text5.Text = Text5.Text + "Среднее значение q=(q1+q2')/2=" + Format(q, "0.0") + "кг/м" + vbNewLine
            End If
        End If
        ' Dividing by 100 turns kg/m into kg/cm, so that C*q and the root formula combine with h0
        ' and C in cm. q55 and q11 are scaled too, whether or not the block above set them.
        q = q / 100
        q55 = q55 / 100
        q11 = q11 / 100
        Dim qxop1 As Double
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + (vbNewLine)
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "[Расчет бетонного сечения согласно требований СП63.13330.2018 п.8.1.33]" + vbNewLine + vbNewLine
        ' With ktr = 1 the peak shear is read from Text1(16), overriding the value already in
        ' qmax.
        If ktr = 1 Then qmax = Val(Text1.Item(16).Text)
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем по формуле 8.57 условие Qmax < 2.5*Rbt*b*h0" + sfn1 + sfn2 + "=" + Format(2.5 * qrbt * qb * qh0 * qfn22 * qfn2, "0.0") + "кг" + vbNewLine
        ' For example, qrbt*qb = 321 (10.7*30), h0 = 50 and фn = 1 give a limit of 40125, so qmax
        ' = 20000 passes with qxop1 = 0.498. That ratio is carried into the later checks, where
        ' the larger ratio is shown.
        If qmax < 2.5 * qrbt * qb * qh0 * qfn22 * qfn2 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется" + vbNewLine
            If b_otchet = True Then Text5.Text = Text5.Text + "Qmax < 2.5*Rbt*b*h0" + sfn1 + sfn2 + "=" + Format(2.5 * qrbt * qb * qh0 * qfn22 * qfn2, "0.0") + "кг" + vbNewLine
            qxop1 = qmax / (2.5 * qrbt * qb * qh0 * qfn22 * qfn2)
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие не выполняется" + vbNewLine
            If b_otchet = True Then Text5.Text = Text5.Text + "Qmax >= 2.5*Rbt*b*h0" + sfn1 + sfn2 + "=" + Format(2.5 * qrbt * qb * qh0 * qfn22 * qfn2, "0.0") + "кг" + vbNewLine
            ' This warning is written to Text5 even when b_otchet is false.
            Text5.Text = Text5.Text + "Поперечное армирование по расчету!" + vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Поперечное армирование по расчету!" + vbNewLine
            ' The product is held as Single and replaced by 1e-7 when zero, so this factor of the
            ' divisor is never zero.
            Dim qfn22_Not0 As Single = qfn22 * qfn2
            If (qfn22_Not0 = 0) Then
                qfn22_Not0 = 0.0000001
            End If

            qxop1 = qmax / (2.5 * qrbt * qb * qh0 * qfn22_Not0)
            ' FromOle reads the value as BGR, so &HFF is red; &HFF00 below is green and &HFFFF
            ' yellow. Exit Sub skips every C-based check, leaving konstr untouched.
            Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
            Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
            Exit Sub
        End If
        ' Text1(27) holds "C/Q"; Val stops at the first non-numeric character, so "45/3000" gives
        ' qc = 45 cm.
        If ktr = 1 And Op6.Item(0).Checked = True And (Command4.Text = "Балка" Or ivn = 1) Then
            qc = Val(Text1.Item(27).Text)
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Задаем значение С = " + Format(qc, "0.0") + "см" + vbNewLine
            If Strings.Left(Command(), 4) <> "wall" Then If b_otchet = True Then Text5.Text = Text5.Text + "Заданное значение С=" + Format(qc, "0.0") + "см" + vbNewLine
            ' The 0.001 margin lets a C equal to 3*h0 pass without being reduced; the message box
            ' is suppressed when kpod is 1.
            If qc > 3 * qh0 + 0.001 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Так как С>3*h0 принимаем С = 3*h0 = " + Format(3 * qh0, "0.0") + "см" + vbNewLine
                If b_otchet = True Then Text5.Text = Text5.Text + "Так как С>3*h0 принимаем С = 3*h0 = " + Format(3 * qh0, "0.0") + "см" + vbNewLine
                qc = 3 * qh0
                If kpod <> 1 Then MsgBox("Внимание значение С было уменьшено до 3*h0 - проверьте правильность заданного значения Q1", MsgBoxStyle.Information, "Расчет бетонного сечения без поперечки")
            End If
        End If
        ' Slab counterpart with a cap of 2.4*h0, only when irejrpl = 0. On a slab with ivn = 1
        ' both blocks run, and this one, running second, sets the final qc.
        If ktr = 1 And Op6.Item(0).Checked = True And Command4.Text = "Плита" And irejrpl = 0 Then
            qc = Val(Text1.Item(27).Text)
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Задаем значение С = " + Format(qc, "0.0") + "см" + vbNewLine
            If b_otchet = True Then Text5.Text = Text5.Text + "Заданное значение С=" + Format(qc, "0.0") + "см" + vbNewLine
            If qc > 2.4 * qh0 + 0.001 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Так как С>2.4*h0 принимаем С = 2.4*h0 = " + Format(2.4 * qh0, "0.0") + "см" + vbNewLine
                If b_otchet = True Then Text5.Text = Text5.Text + "Так как С>2.4*h0 принимаем С = 2.4*h0 = " + Format(2.4 * qh0, "0.0") + "см" + vbNewLine
                qc = 2.4 * qh0
                If kpod <> 1 Then MsgBox("Внимание значение С было уменьшено до 2.4*h0 - проверьте правильность заданного значения Q", MsgBoxStyle.Information, "Расчет бетонного сечения без поперечки")
            End If
        End If
        ' The loop strips characters up to and including the first "/", so "45/3000" becomes
        ' "3000". Setting i = j ends the loop right after the slash. With no slash every character
        ' is removed, Val gives 0, and the zero-force message exits.
        If ktr = 1 And Op6.Item(0).Checked = True Then
            Dim tes1 As String
            tes1 = Text1.Item(27).Text
            Dim i As Int16
            Dim j As Int16
            j = CShort(Len(tes1))
            For i = 1 To j
                If Strings.Left(tes1, 1) <> "/" Then
                    tes1 = Strings.Right(tes1, Len(tes1) - 1)
                Else
                    tes1 = Strings.Right(tes1, Len(tes1) - 1)
                    i = j
                End If
            Next i
            qras = Val(tes1)
            If qras = 0 Then MsgBox("Задано нулевое значение расчетной поперечной силы!", MsgBoxStyle.Critical, "Ошибка в исходных данных") : Exit Sub
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q=" + Format(qras, "0.0") + "кг" + vbNewLine
            If b_otchet = True Then Text5.Text = Text5.Text + "Расчетное значение силы Q = " + Format(qras, "0.0") + "кг" + vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем по формуле 8.57 условие Q <= 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + sfn2 + "/C=" + Format(1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc, "0.0") + "кг" + vbNewLine
            ' With C given, Q is compared with 1.5*Rbt*b*h0²*фn/C. For example 321, h0 = 50, фn =
            ' 1 and C = 100 give 12037.5, so Q = 6000 yields a ratio of 0.498.
            If qras <= 1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка выполняется - поперечное армирование по расчету не требуется" + vbNewLine
                ' For a "svaya" command line, kcom picks which of the two fields is reset to zero
                ' when the check passes.
                If Strings.Left(Command(), 5) = "svaya" Then
                    If kcom = 1 Then qsfactqsw1 = 0
                    If kcom = 2 Then qsfactqsw2 = 0
                End If
                If b_otchet = True Then
                    If Strings.Left(Command(), 4) <> "wall" Then Text5.Text = Text5.Text + "Q <= 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + "/C = " + Format(1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc, "0.0") + "кг" + vbNewLine
                    If Strings.Left(Command(), 4) = "wall" Then Text5.Text = Text5.Text + "Q <= 0.5*Rbt*b*h0" + sfn1 + sfn2 + " = " + Format(1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc, "0.0") + "кг" + vbNewLine
                    If Strings.Left(Command(), 4) <> "wall" Then Text5.Text = Text5.Text + "Поперечное армирование  по расчету не требуется" + vbNewLine
                End If
                Dim vvp As Double
                vvp = qras / (1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc)
                ' The larger of this ratio and the Qmax ratio is displayed: green up to 0.9,
                ' yellow above. konstr = 1 marks that no designed reinforcement is needed.
                If vvp > qxop1 Then qxop1 = vvp
                If qxop1 <= 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                If qxop1 > 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                konstr = 1
            Else
                Dim qfn22_Not0_2 As Single = qfn22 * qfn2
                If (qfn22_Not0_2 = 0) Then
                    qfn22_Not0_2 = 0.0000001
                End If

                ' When the check fails, the ratio (above 1) is shown in red and konstr is not set.
                qxop1 = qras / (1.5 * qrbt * qb * qh0 * qh0 * qfn22_Not0_2 / qc)
                Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                If b_otchet = True Then Text5.Text = Text5.Text + "Q > 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + "/C = " + Format(1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc, "0.0") + "кг" + vbNewLine
                Text5.Text = Text5.Text + "Поперечное армирование по расчету!" + vbNewLine
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка не выполняется - поперечное армирование по расчету!" + vbNewLine
            End If
        Else

            ' Here no C was given, so the code chooses it. If q is at or below the threshold, the
            ' C that minimises 1.5*Rbt*b*h0²*фn/C + C*q (фn = qfn22*qfn2) is beyond the cap, so
            ' the capped C is used. Otherwise the minimum of that sum, 2*sqrt(1.5*Rbt*b*h0²*фn*q)
            ' = sqrt(6*Rbt*b*h0²*q*фn), is checked.
            If Command4.Text = "Плита" Then
                ' The threshold is compared in kg/cm but logged ×100 in kg/m; 321/3.84 = 83.6
                ' kg/cm is printed as 8359.4 kg/m.
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие q <= Rbt*b" + sfn1 + sfn2 + "/6/0.64 = " + Format(qrbt * qb * qfn22 * qfn2 / 6 / 0.64 * 100, "0.0") + "кг/м" + vbNewLine
                ' The slab threshold comes from C = 2.4*h0: 1.5*Rbt*b*фn/q >= 5.76 gives q <=
                ' Rbt*b*фn/3.84, and 6*0.64 = 3.84.
                If q <= qrbt * qb * qfn22 * qfn2 / 6 / 0.64 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + ("Условие выполняется") + vbNewLine
                    ' This reads as L >= 2.4*h0 Or Combo1(1) shown Or kfw = 9960. Text1(2) is
                    ' the span in m, so *100 gives cm. If the next condition also holds, it runs
                    ' later and C = L/2 wins. One of the two always sets cproj.
                    If (Val(Text1.Item(2).Text) * 100 >= (2.4 * qh0) Or Combo1.Item(1).Visible = True Or kfw = 9960) Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем С = 2.4*h0 = " + Format(2.4 * qh0 * 10, "0") + "мм" + vbNewLine
                        ' cproj is in cm, e.g. 120 for h0 = 50.
                        cproj = 2.4 * qh0
                    End If
                    If (Val(Text1.Item(2).Text) * 100 < (2.4 * qh0) And Combo1.Item(1).Visible = False) Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем С = L/2 = " + Format(Val(Text1.Item(2).Text) / 2 * 1000, "0") + "мм" + vbNewLine
                        ' Half the span in cm: a 1 m span gives 50 cm, logged as 500 mm.
                        cproj = Val(Text1.Item(2).Text) * 100 / 2
                    End If
                    ' qsosr, the concentrated forces within C of the support, is added to the
                    ' resisting side of the check below.
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Сумма сосредоточенных сил возле опоры на участке (С) Рс = " + Format(qsosr, "0") + "кг" + vbNewLine
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем по формуле 8.57 условие Qmax <= 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + "/C+C*q+Pc = " + Format(1.5 * qrbt * qb * qfn2 * qfn22 * qh0 ^ 2 / cproj + cproj * q + qsosr, "0.0") + "кг" + vbNewLine
                    ' The resistance is the concrete term plus the load over C plus Pc; a larger
                    ' qsosr raises the limit that Qmax is compared with.
                    If qmax <= 1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка выполняется - поперечное армирование по расчету не требуется" + vbNewLine
                        If b_otchet = True Then Text5.Text = Text5.Text + "Qmax <= 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + "/C+C*q+Pc = " + Format(1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr, "0.0") + "кг" + vbNewLine
                        If b_otchet = True Then Text5.Text = Text5.Text + "Поперечное армирование по расчету не требуется" + vbNewLine
                        Dim vvp As Double
                        ' The ratio uses the same sum as the condition; the larger of it and the
                        ' Qmax ratio decides the colour.
                        vvp = qmax / (1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr)
                        If vvp > qxop1 Then qxop1 = vvp
                        If qxop1 <= 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                        If qxop1 > 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                        Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                        konstr = 1
                    Else
                        Dim qfn22_Not0_3 As Single = qfn22 * qfn2
                        If (qfn22_Not0_3 = 0) Then
                            qfn22_Not0_3 = 0.0000001
                        End If

                        ' A failing check shows a ratio above 1 in red; konstr stays unset.
                        qxop1 = qmax / (1.5 * qrbt * qb * qfn22_Not0_3 * qh0 ^ 2 / cproj + cproj * q + qsosr)
                        Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                        If b_otchet = True Then Text5.Text = Text5.Text + " Qmax > 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + "/C+C*q+Pc = " + Format(1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr, "0.0") + "кг" + vbNewLine
                        Text5.Text = Text5.Text + "Поперечное армирование по расчету!" + vbNewLine
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка не выполняется - поперечное армирование по расчету!" + vbNewLine
                    End If
                Else
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие не выполняется" + vbNewLine
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие Qmax <= корень(6*Rbt*b*h0*h0*q" + sfn1 + sfn2 + ") = " + Format(Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") + "кг" + vbNewLine
                    ' Used when q exceeds the threshold, so the optimum C lies inside the cap. For
                    ' example, q = 100 kg/cm with 321 and h0 = 50 gives sqrt(6*321*2500*100) ≈
                    ' 21943.
                    If qmax <= Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2) Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка выполняется - поперечное армирование по расчету не требуется" + vbNewLine
                        If b_otchet = True Then Text5.Text = Text5.Text + "Qmax <= корень(6*Rbt*b*h0*h0*q" + sfn1 + sfn2 + ") = " + Format(Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") + "кг" + vbNewLine
                        If b_otchet = True Then Text5.Text = Text5.Text + "Поперечное армирование по расчету не требуется" + vbNewLine
                        Dim vvp As Double
                        ' The ratio uses the same root, so it is at most 1 in this branch.
                        vvp = qmax / Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2)
                        If vvp > qxop1 Then qxop1 = vvp
                        If qxop1 <= 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                        If qxop1 > 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                        Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                        konstr = 1
                    Else
                        Dim qfn22_Not0_4 As Single = qfn22 * qfn2
                        If (qfn22_Not0_4 = 0) Then
                            qfn22_Not0_4 = 0.0000001
                        End If

                        ' Failing ratio above 1, shown in red; only the фn product is replaced
                        ' here, not q.
                        qxop1 = qmax / Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22_Not0_4)
                        Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                        If b_otchet = True Then Text5.Text = Text5.Text + "Qmax > корень(6*Rbt*b*h0*h0*q" + sfn2 + ") = " + Format(Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") + "кг" + vbNewLine
                        Text5.Text = Text5.Text + "Поперечное армирование по расчету!" + vbNewLine
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка не выполняется - поперечное армирование по расчету!" + vbNewLine
                    End If
                End If
            Else
                ' Beam path; if Command4 is neither "Плита" nor "Балка" and ivn is not 1, no check
                ' runs here and Text8(3) keeps what the earlier code set.
                If Command4.Text = "Балка" Or ivn = 1 Then
                    ' The beam threshold comes from C = 3*h0: 1.5*Rbt*b*фn/q >= 9 gives q <=
                    ' Rbt*b*фn/6. The log multiplies by 100 to print kg/m.
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие q <= Rbt*b" + sfn1 + sfn2 + "/6 = " + Format(qrbt * qb * qfn22 * qfn2 / 6 * 100, "0.0") + "кг/м" + vbNewLine
                    ' For example, 321/6 = 53.5 kg/cm, so q = 20 takes the capped-C branch and q =
                    ' 60 the root branch.
                    If q <= qrbt * qb * qfn22 * qfn2 / 6 Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + ("Условие выполняется") + vbNewLine
                        ' This is the same choice as for slabs but against 3*h0. A span of at
                        ' least 3*h0, a visible Combo1(1) or kfw = 9960 gives 3*h0. A shorter span
                        ' with Combo1(1) hidden gives L/2, which wins when both conditions hold.
                        If (Val(Text1.Item(2).Text) * 100 >= 3 * qh0 Or Combo1.Item(1).Visible = True Or kfw = 9960) Then
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем С = 3*h0 = " + Format(3 * qh0 * 10, "0") + "мм" + vbNewLine
                            cproj = 3 * qh0
                        End If
                        If (Val(Text1.Item(2).Text) * 100 < 3 * qh0 And Combo1.Item(1).Visible = False) Then
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем С = L/2 = " + Format(Val(Text1.Item(2).Text) / 2 * 1000, "0") + "мм" + vbNewLine
                            cproj = Val(Text1.Item(2).Text) * 100 / 2
                        End If
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Сумма сосредоточенных сил возле опоры на участке (С) Рс = " + Format(qsosr, "0") + "кг" + vbNewLine
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем по формуле 8.57 условие Qmax <= 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + "/C+C*q+Pc = " + Format(1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr, "0.0") + "кг" + vbNewLine
                        ' With cproj = 150 and q = 20: 1203750/150 + 150*20 = 8025 + 3000 = 11025
                        ' plus Pc. Qmax = 9000 with Pc = 0 passes with a ratio of 0.816.
                        If qmax <= 1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr Then
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка выполняется - поперечное армирование по расчету не требуется" + vbNewLine
                            If b_otchet = True Then Text5.Text = Text5.Text + "Qmax <= 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + "/C+C*q+Pc = " + Format(1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr, "0.0") + "кг" + vbNewLine
                            If b_otchet = True Then Text5.Text = Text5.Text + "Поперечное армирование по расчету не требуется" + vbNewLine
                            Dim vvp As Double
                            ' The ratio is taken against the same sum, so it is at most 1 here and
                            ' is compared with the Qmax ratio before colouring.
                            vvp = qmax / (1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr)
                            If vvp > qxop1 Then qxop1 = vvp
                            If qxop1 <= 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                            If qxop1 > 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                            Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                            konstr = 1
                        Else
                            Dim qfn22_Not0_5 As Single = qfn22 * qfn2
                            If (qfn22_Not0_5 = 0) Then
                                qfn22_Not0_5 = 0.0000001
                            End If

                            ' A failing beam check shows a ratio above 1 in red and writes the
                            ' warning to Text5 regardless of b_otchet.
                            qxop1 = qmax / (1.5 * qrbt * qb * qfn22_Not0_5 * qh0 ^ 2 / cproj + cproj * q + qsosr)
                            Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                            Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                            If b_otchet = True Then Text5.Text = Text5.Text + "Qmax > 1.5*Rbt*b*h0*h0" + sfn1 + sfn2 + "/C+C*q+Pc = " + Format(1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / cproj + cproj * q + qsosr, "0.0") + "кг" + vbNewLine
                            Text5.Text = Text5.Text + "Поперечное армирование по расчету!" + vbNewLine
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка не выполняется - поперечное армирование по расчету!" + vbNewLine
                        End If
                    Else
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие не выполняется" + vbNewLine
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие Qmax <= корень(6*Rbt*b*h0*h0*q" + sfn1 + sfn2 + ") = " + Format(Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") + "кг" + vbNewLine
                        ' For example, q = 60 kg/cm with 321 and h0 = 50 gives sqrt(288900000) ≈
                        ' 16997; Qmax = 15000 passes with a ratio of 0.88, shown green.
                        If qmax <= Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2) Then
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка выполняется - поперечное армирование по расчету не требуется" + vbNewLine
                            If b_otchet = True Then Text5.Text = Text5.Text + "Qmax <= корень(6*Rbt*b*h0*h0*q" + sfn1 + sfn2 + ") = " + Format(Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") + "кг" + vbNewLine
                            If b_otchet = True Then Text5.Text = Text5.Text + "Поперечное армирование по расчету не требуется" + vbNewLine
                            ' This ratio competes with the Qmax ratio; whichever is larger sets
                            ' the colour threshold at 0.9.
                            Dim vvp As Double = qmax / Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2)
                            If vvp > qxop1 Then qxop1 = vvp
                            If qxop1 <= 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                            If qxop1 > 0.9 Then Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                            Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                            konstr = 1
                        Else
                            Dim qfn22_Not0_6 As Single = qfn22 * qfn2
                            If (qfn22_Not0_6 = 0) Then
                                qfn22_Not0_6 = 0.0000001
                            End If
                            ' Failing root check: the ratio above 1 is shown in red and konstr is
                            ' left unchanged.
                            qxop1 = qmax / Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22_Not0_6)
                            Text8.Item(3).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                            Text8.Item(3).Text = "Qb:" + Format(qxop1, "0.00")
                            If b_otchet = True Then Text5.Text = Text5.Text + "Qmax > корень(6*Rbt*b*h0*h0*q" + sfn1 + sfn2 + ") = " + Format(Math.Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") + "кг" + vbNewLine
                            Text5.Text = Text5.Text + "Поперечное армирование по расчету!" + vbNewLine
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка не выполняется - поперечное армирование по расчету!" + vbNewLine
                        End If
                    End If
                End If
            End If

        End If
    End Sub

End Class
End Namespace
