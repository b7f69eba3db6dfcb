' Performs the shear (transverse force) calculation of a reinforced concrete section and reports
' it in kg and cm. The calculation runs only when efr is checked. For piles it first derives the
' axial-force factors qfn1, qfn2 and qfn22. It then calls qqqw and checks the concrete strip, and
' either selects stirrups (diameter, leg count, spacing) or takes the given ones. From those it
' computes qsw, Mb, the projection C, the force Q at C, Qb and Qsw, and compares Q with Qb+Qsw.
' The method reads and mutates many form-level fields (qb, qh0, qrb, qrbt, qrsw, q, qmax, qc,
' qras, qsw, kchp and others). It writes a detailed trace to Form3.R1 when kot = 1 and a short
' report to Text5 when b_otchet is True. The utilisation ratio and a colour go into Text8(2), and
' the Text3/Text4 tables hold the selected counts and spacings.
Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form
    Private Sub pop()
        Dim skot As Short
        Dim strr7a As String, strr7 As String
        Dim a5 As Short, a1 As Short
        Dim AAq As Double
        Dim hQ As Short
        Dim AA1 As Double
        Dim Kc As Single, Vb As Single
        Dim Swmax As Double, GGpn As Double, C0 As Double, Qbet As Double, qaver As Double, avg1 As Double, Ccc As Double
        Dim qaramur As Double
        Dim AAn As Short, AAa As Short, AAm As Short, hhc As Short, SS5 As Short, mm4 As Short
        Dim a6m As Short, al As Short, pov_y As Short
        Dim Qb1 As Double, Mb1 As Double, Mb As Double, qsw As Double, QswSum As Double, Avp0 As Double, Avp As Double
        Dim i As Short
        Dim j As Double
        Dim av As Short
        Dim uu As String
        Dim Gsred As Double
        Dim strr As String = ""

        ' Any runtime error below goes to label 5673, which shows a warning and turns kpod from 1
        ' to -1. Examples are a failed implicit conversion of Text1(2).Text, or an overflow when a
        ' Double is stored in one of the Short locals. Double division by zero raises nothing
        ' here; it yields Infinity or NaN and the calculation continues.
        On Error GoTo 5673
        ' With efr unchecked the whole calculation is skipped and control goes straight to the
        ' code after label 306.
        If efr.Checked = True Then
            ' The heading is added only when spop is empty, so repeated runs with spop already set
            ' do not duplicate it in the trace.
            If kot = 1 And spop = "" Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "***Расчет на поперечную силу***" & vbCrLf

            'Расчет на поперечную силу,начальное присвоение
            qfn1 = 1 : sfn1 = "" : qfn2 = 1 : qfn22 = 1 : sfn2 = ""
            'Расчет сваи
            If (Strings.Left(Command(), 5) = "svaya" Or ivn = 1) And qdsvn <> 0 And kcom < 3 Then
                ' Pile branch: runs only in "svaya" command mode or with ivn = 1, with a nonzero
                ' axial force qdsvn and kcom below 3. A positive qdsvn is handled as compression
                ' (factor qfn1); a negative one as tension (factor qfn22).
                If qdsvn > 0 Then
                    ' Longitudinal steel area is pi*d^2/4 times the bar count for the two bar
                    ' groups, in cm2. For example, d = 1.6 cm and 4 bars give 3.1415*2.56/4*4 =
                    ' 8.04 cm2.
                    If dfr.Checked = True Then AA1 = 3.1415 * qrdn ^ 2 / 4 * qrkn + 3.1415 * qrdv ^ 2 / 4 * qrkv
                    ' In pile mode with kcom <= 2, i_kvbur = 2 and iarm_sva = 1, only the qrdn
                    ' diameter counts, multiplied by i_bur_kol_ndm bars, and the two-group area
                    ' above is replaced.
                    If Strings.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
                        AA1 = 3.1415 * qrdn ^ 2 / 4 * i_bur_kol_ndm
                    End If
                    ' With dfr unchecked the steel term vanishes, so Gsred below reduces to
                    ' N/(b*h).
                    If dfr.Checked = False Then AA1 = 0
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь продольной арматуры As,t = " & Format$(AA1, "0.0#") & "см2" & vbCrLf
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент упругости бетона Vb:" & vbCrLf
                    ' Vb is Rb/0.002/Eb, taken from Text1(5) and Text20. For example, Rb = 117 and
                    ' Eb = 306000 give 117/0.002/306000 = 0.191.
                    Vb = Val(Text1(5).Text) / 0.002 / Val(Text20.Text)
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Vb = Rb/eb0/Eb = Rb/0.002/Eb = " & Format$(Vb, "0.0#") & vbCrLf
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение Gср:" & vbCrLf
                    ' Mean stress over the transformed area: the gross area b*h minus the steel,
                    ' plus the steel scaled by Es/Eb/Vb (les is the steel modulus). The result is
                    ' compared with Rb from Text1(5) in the four ranges below.
                    Gsred = qdsvn / (qb * qh - AA1 + AA1 * les / Val(Text20.Text) / Vb)
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Gср = N/(b*h-As,t+As,t*Es/Eb/Vb) = " & Format$(Gsred, "0.0#") & "кг/см2" & vbCrLf
                    ' The four ranges give a continuous factor. For Gsred <= 0.25Rb it is 1+G/Rb
                    ' (up to 1.25); it is 1.25 up to 0.5Rb; then 2.5*(1-G/Rb) falls from 1.25 to
                    ' 0; and it is 0 at or above Rb. For example, G = 0.6Rb gives 2.5*0.4 = 1.0.
                    If Gsred <= 0.25 * Val(Text1(5).Text) Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "При выполнении условия Gср <= 0.25*Rb:" & vbCrLf
                        qfn1 = 1 + Gsred / Val(Text1(5).Text)
                        sfn1 = "*фn"
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение фn = 1+Gср/Rb = " & Format$(qfn1, "0.0###") & vbCrLf
                    End If
                    If Gsred > 0.25 * Val(Text1(5).Text) And Gsred <= 0.5 * Val(Text1(5).Text) Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "При выполнении условия 0.25*Rb < Gср <= 0.5*Rb:" & vbCrLf
                        qfn1 = 1.25
                        sfn1 = "*фn"
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение фn = 1.25" & vbCrLf
                    End If
                    If Gsred > 0.5 * Val(Text1(5).Text) And Gsred < Val(Text1(5).Text) Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "При выполнении условия 0.5*Rb < Gср:" & vbCrLf
                        qfn1 = 2.5 * (1 - Gsred / Val(Text1(5).Text))
                        sfn1 = "*фn"
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение фn = 2.5*(1-Gср/Rb) = " & Format$(qfn1, "0.0###") & vbCrLf
                    End If
                    If Gsred >= Val(Text1(5).Text) Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "При выполнении условия Gср > Rb:" & vbCrLf
                        qfn1 = 0
                        sfn1 = "*фn"
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение фn = 0" & vbCrLf
                    End If
                    ' qfn2 carries the compression factor into the later products qfn2*qfn22,
                    ' while qfn22 keeps its initial 1 in this branch.
                    qfn2 = qfn1
                    'свая не отрывается
                Else
                    ' Tension branch: Vb uses Rbt and the strain 0.0001 instead of Rb and 0.002,
                    ' and the stress is taken as an absolute value.
                    If qdsvn < 0 Then
                        If dfr.Checked = True Then AA1 = 3.1415 * qrdn ^ 2 / 4 * qrkn + 3.1415 * qrdv ^ 2 / 4 * qrkv
                        If Strings.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
                            AA1 = 3.1415 * qrdn ^ 2 / 4 * i_bur_kol_ndm
                        End If
                        If dfr.Checked = False Then AA1 = 0
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь продольной арматуры As,t = " & Format$(AA1, "0.0#") & "см2" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент упругости бетона Vb:" & vbCrLf
                        Vb = qrbt / 0.0001 / Val(Text20.Text)
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Vb = Rbt/ebt0/Eb = Rbt/0.0001/Eb = " & Format$(Vb, "0.0#") & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение Gср:" & vbCrLf
                        Gsred = Math.Abs(qdsvn / (qb * qh - AA1 + AA1 * les / Val(Text20.Text) / Vb))
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Gср = |N|/(b*h-As,t+As,t*Es/Eb/Vb) = " & Format$(Gsred, "0.0#") & "кг/см2" & vbCrLf
                        ' qfn22 = 1-|G|/(2*Rbt). For example, G = 0.5Rbt gives 0.75, and G >= 2Rbt
                        ' would give zero or less. qfn2 keeps its initial 1 here.
                        qfn22 = 1 - Math.Abs(Gsred) / 2 / qrbt
                        sfn2 = "*фn"
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение фn = 1-|Gср|/2/Rbt = " & Format$(qfn22, "0.0###") & vbCrLf
                        If qfn22 < 0 And kot = 1 Then Form3.R1.Text = Form3.R1.Text & "При фn<0 принимаем фn=0" & vbCrLf
                        ' A zero or negative factor becomes 1e-8 rather than 0, so Mb and the
                        ' products qfn2*qfn22 stay positive. Qb1 = 2*sqrt(Mb*q) and the later
                        ' divisions by Mb therefore do not meet a zero.
                        If qfn22 <= 0 Then qfn22 = 0.00000001
                    End If
                End If
            End If
            ' konstr is cleared before qqqw is called; if it is 1 afterwards, the test at label
            ' 307's jump below skips every check.
            konstr = 0
            Call qqqw()
            ' Text1(27) holds "C/Q". The loop drops characters up to and including the first "/";
            ' setting av = hQ ends the loop, and Val stops at "/". For example, "45/3200" gives qc
            ' = 45 and qras = 3200. Text without "/" is stripped completely, so qras becomes 0 and
            ' the method stops with the message below.
            If ktr = 1 And Op6(0).Checked Then
                uu = Text1(27).Text
                hQ = Len(uu)
                For av = 1 To hQ
                    If Strings.Left(uu, 1) <> "/" Then
                        uu = Strings.Right(uu, Len(uu) - 1)
                    Else
                        uu = Strings.Right(uu, Len(uu) - 1)
                        av = hQ
                    End If
                Next
                qras = Val(uu)
                qc = Val(Text1(27).Text)
                ' This exit, like the other Exit Sub statements before label 307, returns without
                ' the restore block after label 307.
                If qras = 0 Then
                    MsgBox("Задано нулевое значение расчетной поперечной силы!", MsgBoxStyle.Critical, "Ошибка в исходных данных")
                    Exit Sub
                End If
            End If

            If konstr = 1 Then GoTo 307

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "[Расчет железобетонного сечения согласно требований СП63.13330.2018 п.8.1.32]" & vbCrLf & vbCrLf

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Выполняем проверку по бетонной полосе между наклонными сечениями " & vbCrLf
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "по формуле 8.55 Qh0<=0.3*Rb*b*h0" & sfn1 & vbCrLf
            ' Concrete strip check (formula 8.55): Q <= 0.3*Rb*b*h0*фn. For example, Rb = 117, b =
            ' 20, h0 = 36 and фn = 1 give 0.3*117*20*36 = 25272 kg.
            If qxop <= 0.3 * qrb * qb * qh0 * qfn1 Then
                If b_otchet = True Then Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Проверка по бетонной полосе выполняется " & vbCrLf & vbCrLf
                If strr <> "" Then strr = strr & "Проверка по бетонной полосе выполняется " & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется : Qh0<=0.3*Rb*b*h0" & sfn1 & "=" & Format$(0.3 * qrb * qb * qh0 * qfn1, "0.00####") & "кг" & vbCrLf

                ' A zero factor (Gsred >= Rb) is replaced by 1e-8 only as the divisor of the
                ' ratio. AAq keeps this strip ratio, and the final Qa display shows the larger of
                ' it and the inclined-section ratio.
                j = qfn1
                If qfn1 = 0 Then j = 0.00000001

                AAq = qxop / (0.3 * qrb * qb * qh0 * j)

                Text8(2).Text = "Qа:" & Format$(qxop / (0.3 * qrb * qb * qh0 * j), "0.00")
            Else
                ' A failed strip check marks Text8(2) and Text5 red, shows the ratio, and jumps to
                ' label 307, so no stirrups are selected or checked.
                Text8(2).BackColor = ColorTranslator.FromOle(vbRed)

                j = qfn1
                If qfn1 = 0 Then j = 0.00000001

                Text8(2).Text = "Qа:" & Format$(qxop / (0.3 * qrb * qb * qh0 * j), "0.00")


                If b_otchet = True Then Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Проверка по бетонной полосе не выполняется " & vbCrLf
                If strr <> "" Then strr = strr & "Проверка по бетонной полосе не выполняется " & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется : Qh0>0.3*Rb*b*h0" & sfn1 & " =" & Format$(0.3 * qrb * qb * qh0 * qfn1, "0.00####") & "кг" & vbCrLf
                Text5.BackColor = ColorTranslator.FromOle(vbRed)                '---------------Поперечная сила очень велика
                GoTo 307

            End If

            ' Further early exits: qqqw set konstr, pile mode with kcom above 2 stops after the
            ' strip check, and kpod = 1 with xxx2 checked marks red and leaves the method.
            If konstr = 1 Then GoTo 307
            If konstr = 0 And Strings.Left(Command(), 5) = "svaya" And kcom > 2 Then GoTo 307
            If konstr = 0 And kpod = 1 And xxx2.Checked = True Then Text5.BackColor = Color.Red: Exit Sub
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf

            If kot = 1 And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Проверка поперечного армирования" & vbCrLf

            If kot = 1 And efrf.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Подбор поперечного армирования" & vbCrLf

            ' Command6_Click runs before the result tables Text3, Text4 and Text6 and the strings
            ' spo1 to spo3 are cleared.
            Command6_Click(Command6, New System.EventArgs())
            Text3.Text = ""
            Text4.Text = ""
            Text6.Text = ""
            spo1 = ""
            spo2 = ""
            spo3 = ""


            ' With efrf1 checked (check mode) the selection block is skipped and the given count
            ' and spacing are checked from label 3088 on.
            If efrf1.Checked = True Then

            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "[Подбор поперечного армирования согласно требований СП63.13330.2018 п.8.1.33]" & vbCrLf & vbCrLf

                ' All 16 diameter options are cleared so that only the option chosen by the
                ' selection ends up checked.
                For i = 0 To 15: Option3(i).Checked = False: Next

                ' kchp = -1 means no diameter chosen yet. The loop below sets it to the Option3
                ' index of the first fitting diameter: 0, 2, 4 or 5.
                kchp = -1
                ' Largest allowed spacing, Rbt*b*h0^2/Qmax, is then truncated and limited to 30 cm
                ' and to 0.5*h0. For example, Rbt = 9, b = 20, h0 = 36 and Qmax = 10000 give 23.3,
                ' truncated to 23 and then limited to Fix(18) = 18 cm.
                Swmax = qrbt * qb * qh0 * qh0 / qmax
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем максимально допустимый шаг:" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Swmax = Rbt*b*h0*h0/Qmax = " & Format$(Swmax, "0.0##") & "см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Swmax=Rbt*b*h0*h0/Qmax=" & Format$(Swmax, "0.0##") & "см" & vbCrLf

                Swmax = Fix(Swmax)

                If Swmax > 30 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Swmax больше 300мм - принимаем Swmax = 300мм" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем Swmax=300мм" & vbCrLf
                    Swmax = 30
                End If
                If Swmax > 0.5 * qh0 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Swmax больше 0.5*h0 - принимаем Swmax = " & Format$(Fix(0.5 * qh0) * 10, "0") & "мм" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Swmax больше 0.5*h0 - принимаем Swmax=" & Format$(Fix(0.5 * qh0) * 10, "0") & "мм" & vbCrLf
                    Swmax = Fix(0.5 * qh0)
                End If
                ' jhy and shh are read in mm and divided by 10 to compare with Swmax in cm. Val
                ' takes only the leading number of the text, and a zero shh means the spacing is
                ' free.
                If Swmax < Val(jhy.Text) / 10 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение шага хомутов меньше заданного минимально допустимого" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Значение шага хомутов меньше заданного минимально допустимого" & vbCrLf
                    Text5.BackColor = ColorTranslator.FromOle(vbRed): Exit Sub                     '--------------------шаг хомутов меньше минимального
                End If

                If Swmax < Val(shh.Text) / 10 And Val(shh.Text) <> 0 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Заданное значение шага хомутов Sw > Swmax" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Заданное значение Sw>Swmax" & vbCrLf
                    Text5.BackColor = ColorTranslator.FromOle(vbRed): Exit Sub                      '------------------шаг хомутов больше максимального
                End If

                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем Swmax = " & Format$(Swmax, "0.0") & "см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем Swmax=" & Format$(Swmax, "0.0") & "см" & vbCrLf

                ' Given-C path (ktr = 1 with Op6(0)): A = C/h0 is capped at 3 and A0 = min(A, 2).
                ' For example, C = 90 and h0 = 36 give A = 2.5, A0 = 2, and a limit of
                ' 1.5/2.5+0.1875*2 = 0.975.
                If Op6(0).Checked = True And ktr = 1 Then

                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем коэффициент А = С/h0 = " & Format$(qc / qh0, "0.00###") & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Вычисляем коэффициент А=С/h0=" & Format$(qc / qh0, "0.00###") & vbCrLf
                    Avp = qc / qh0

                    If Avp > 3 Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как коэффициент А > 3 принимаем А = 3" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем А=3" & vbCrLf
                        Avp = 3
                    End If
                    If Avp > 2 Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как коэффициент А > 2 принимаем А0 = 2" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем А0=2" & vbCrLf
                        Avp0 = 2
                    Else
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как коэффициент А <= 2 принимаем А0 = A" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем А0=A" & vbCrLf
                        Avp0 = Avp
                    End If
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Q/(Rbt*b*h0) <= 1.5/A+0.1875*A0 = " & Format$(1.5 / Avp + 0.1875 * Avp0, "0.000") & vbCrLf


                    If b_otchet = True Then Text5.Text = Text5.Text & "Расчетное значение Q=" & Format$(qras, "0") & "кг" & vbCrLf
                    ' The required qsw depends on the ratio Q/(Rbt*b*h0) against that limit. For
                    ' example, Rbt*b*h0 = 6480 and Q = 5000 give a ratio of 0.772 <= 0.975, so qsw
                    ' = 0.25*180*0.975/0.772 = 56.8 kg/cm.
                    If qras / (qrbt * qb * qh0) <= 1.5 / Avp + 0.1875 * Avp0 Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется - вычисляем значение qsw:" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qsw = 0.25*Rbt*b*(1.5/A+0.1875*A0)/(Q/(Rbt*b*h0)) = " & Format$((0.25 * qrbt * qb * (1.5 / Avp + 0.1875 * Avp0)) / (qras / (qrbt * qb * qh0)), "0.0") & "кг/см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Требуемое qsw=0.25*Rbt*b*(1.5/A+0.1875*A0)/(Q/(Rbt*b*h0))=" & Format$((0.25 * qrbt * qb * (1.5 / Avp + 0.1875 * Avp0)) / (qras / (qrbt * qb * qh0)), "0.0") & "кг/см" & vbCrLf

                        qsw = (0.25 * qrbt * qb * (1.5 / Avp + 0.1875 * Avp0)) / (qras / (qrbt * qb * qh0))
                        qsw1 = qsw


                    Else
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - вычисляем значение qsw по формуле:" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qsw = Rbt*b*(Q/Rbt/b/h0-1.5/A)/(0.75*A0) = " & Format$(qrbt * qb * ((qras / qrbt / qb / qh0) - 1.5 / Avp) / (0.75 * Avp0), "0.0") & "кг/см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Требуемое qsw=Rbt*b*(Q/Rbt/b/h0-1.5/A)/(0.75*A0)=" & Format$(qrbt * qb * ((qras / qrbt / qb / qh0) - 1.5 / Avp) / (0.75 * Avp0), "0.0") & "кг/см" & vbCrLf

                        qsw = qrbt * qb * ((qras / qrbt / qb / qh0) - 1.5 / Avp) / (0.75 * Avp0)              'если A<0 то qsw<0
                        qsw1 = qsw

                    End If
                Else
                    ' Uniform-load path: Mb = 1.5*Rbt*b*h0^2*фn and Qb1 = 2*sqrt(Mb*q), with q in
                    ' kg/cm. For example, Rbt = 9, b = 20 and h0 = 36 give Mb = 349920 kg*cm; with
                    ' q = 50 this gives Qb1 = 8366 kg.
                    Mb = 1.5 * qrbt * qb * qh0 * qh0 * qfn2 * qfn22
                    Mb1 = Mb
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение Mb = 1.5*Rbt*b*h0*h0" & sfn1 & " = " & Format$(Mb, "0.0") & "кг*см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Mb=1.5*Rbt*b*h0*h0" & sfn1 & "=" & Format$(Mb, "0.0") & "кг*см" & vbCrLf
                    Qb1 = 2 * Math.Sqrt(Mb * q)
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение Qb1 = 2*корень(Mb*q) = " & Format$(Qb1, "0.0") & "кг" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Qb1=2*корень(Mb*q)=" & Format$(Qb1, "0.0") & "кг" & vbCrLf
                    ' The formula is chosen by comparing Qb1 with 2*Mb/h0-Qmax. In the example,
                    ' 2*349920/36-10000 = 9440 exceeds 8366, so qsw = (10000-8366)/1.5/36 = 30.3
                    ' kg/cm. The Qb1 < Rbt*b*h0 = 6480 test then fails and qsw is kept.
                    If Qb1 >= 2 * Mb / qh0 - qmax Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как Qb1 >= 2*Mb/h0-Qmax = " & Format$(2 * Mb / qh0 - qmax, "0.0") & "кг, то" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "вычисляем значение qsw по формуле:" & vbCrLf
                        qsw = (qmax * qmax - Qb1 * Qb1) / 3 / Mb
                        qsw1 = qsw
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qsw = (Qmax*Qmax-Qb1*Qb1)/3/Mb = " & Format$(qsw, "0.0") & "кг/см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Требуемое qsw=(Qmax*Qmax-Qb1*Qb1)/3/Mb=" & Format$(qsw, "0.0") & "кг/см" & vbCrLf
                    Else
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как Qb1 < 2*Mb/h0-Qmax = " & Format$(2 * Mb / qh0 - qmax, "0.0") & "кг, то" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "вычисляем значение qsw:" & vbCrLf
                        qsw = (qmax - Qb1) / 1.5 / qh0
                        qsw1 = qsw
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qsw = (Qmax-Qb1)/1.5/h0 = " & Format$(qsw, "0.0") & "кг/см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Требуемое qsw=(Qmax-Qb1)/1.5/h0=" & Format$(qsw, "0.0") & "кг/см" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Qb1 < Rbt*b*h0 = " & Format$(qrbt * qb * qh0, "0.0") & "кг" & vbCrLf
                        If Qb1 < qrbt * qb * qh0 Then
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется - пересчитываем значение qsw:" & vbCrLf
                            qsw = (qmax - 0.5 * qrbt * qb * qh0 - 3 * qh0 * q) / 1.5 / qh0
                            qsw1 = qsw
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qsw = (Qmax-0.5*Rbt*b*h0-3*h0*q)/1.5/h0 = " & Format$(qsw, "0.0") & "кг/см" & vbCrLf
                            If b_otchet = True Then Text5.Text = Text5.Text & "Условие Qb1<Rbt*b*h0 выполняется" & vbCrLf
                            If b_otchet = True Then Text5.Text = Text5.Text & "Пересчет требуемого qsw = (Qmax-0.5*Rbt*b*h0-3*h0*q)/1.5/h0 = " & Format$(qsw, "0.0") & "кг/см" & vbCrLf
                        Else
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - пересчет значение qsw не производим" & vbCrLf
                        End If
                    End If
                End If

                ' pov_y = 0 marks the first selection pass. It becomes 1 after qsw is recomputed,
                ' so the minimum-qsw check below runs at most once.
                pov_y = 0

4566:

                If qsw < 0 Then

                End If
                ' The required intensity gets a 10 percent margin and is made positive, so a
                ' negative result from the formulas above still leads to a selection. For example,
                ' 30.3 becomes 33.3. This also applies on the second pass through label 4566.
                qsw = Math.Abs(qsw * 1.1)
                qsw1 = qsw

                ' al selects the stirrup diameter by its bar area in cm2: 1 is 6 mm (0.283), or 5
                ' mm (0.196) for piles with iarm_sva set; 2 is 8 mm (0.503); 3 is 10 mm (0.785); 4
                ' is 12 mm (1.131).
                For al = 1 To 4

                    ' a6m starts equal to al and is raised whenever a table row is written. If it
                    ' is still equal at label 324, a "0" row is written for this diameter.
                    a6m = al
                    mm4 = 0
                    ' In pile mode only the diameter named in TextBox39 (5 or 6, 8, 10, 12) is
                    ' tried; the others jump straight to label 324.
                    If Strings.Left(Command(), 5) = "svaya" And ((al = 1 And Val(TextBox39.Text) <> 5 And (al = 1 And Val(TextBox39.Text) <> 6)) Or al = 2 And Val(TextBox39.Text) <> 8 Or al = 3 And Val(TextBox39.Text) <> 10 Or al = 4 And Val(TextBox39.Text) <> 12) Then GoTo 324

                    ' The leg count upper bound starts from the smaller nonzero of the bar counts
                    ' qrkn and qrkv, and is doubled when rgh is checked.
                    If qrkn <> 0 Then mm4 = qrkn
                    If qrkv < qrkn And qrkv <> 0 Then mm4 = qrkv
                    If rgh.Checked = True Then mm4 = mm4 * 2
                    ' A nonzero kst3 fixes the count (SS5 = mm4). Otherwise counting starts at 1,
                    ' or at 2 when either bar group has more than one bar. For example, qrkn = 2
                    ' and qrkv = 3 with kst3 = 0 give SS5 = mm4 = 2.
                    If Val(kst3.Text) <> 0 Then mm4 = Val(kst3.Text): SS5 = mm4 Else SS5 = 1: If qrkn > 1 Or qrkv > 1 Then SS5 = 2
                    ' An enabled kst4 caps the count, or supplies it when mm4 is 0, and SS5 is
                    ' lowered to the cap so the loop range stays ascending.
                    If (mm4 > Val(kst4.Text) And kst4.Enabled = True) Or (mm4 = 0 And kst4.Enabled = True) Then mm4 = Val(kst4.Text): If SS5 > mm4 Then SS5 = mm4


                    ' Counts are tried from the smallest and spacings from the largest, so the
                    ' first fit is the largest spacing with the fewest legs for this diameter.
                    For hhc = SS5 To mm4
                        ' AAn is a Short, so the spacing limits in cm are rounded to whole numbers
                        ' when assigned; a given shh makes the spacing loop run exactly once.
                        AAm = Swmax
                        AAa = Val(jhy.Text) / 10
                        If Val(shh.Text) <> 0 Then AAm = Val(shh.Text) / 10: AAa = AAm

                        For AAn = AAm To AAa Step -1

                            ' Required stirrup area for spacing AAn is qsw*s/Rsw. For example, qsw
                            ' = 33.3, s = 18 and Rsw = 1750 give 0.343 cm2. This is compared,
                            ' times ktre1, with count*bar area, and a shortfall moves to the next
                            ' smaller spacing through label 783.
                            qaramur = qsw * AAn / qrsw

                            If Strings.Left(Command(), 5) = "svaya" Then        'сваи
                                If iarm_sva = 0 Then
                                    If (al = 1 And hhc * 0.283 < qaramur * Val(ktre1.Text)) Then
                                        GoTo 783
                                    End If
                                Else
                                    If (al = 1 And Val(TextBox39.Text) = 5 And hhc * 0.196 < qaramur * Val(ktre1.Text)) Then
                                        GoTo 783
                                    End If
                                    If (al = 1 And Val(TextBox39.Text) = 6 And hhc * 0.283 < qaramur * Val(ktre1.Text)) Then
                                        GoTo 783
                                    End If

                                End If

                            Else
                                If al = 1 And hhc * 0.283 < qaramur * Val(ktre1.Text) Then
                                    GoTo 783
                                End If
                            End If

                            If al = 2 And hhc * 0.503 < qaramur * Val(ktre1.Text) Then
                                GoTo 783
                            End If

                            If al = 3 And hhc * 0.785 < qaramur * Val(ktre1.Text) Then
                                GoTo 783
                            End If

                            If al = 4 And hhc * 1.131 < qaramur * Val(ktre1.Text) Then
                                GoTo 783
                            End If

                            ' InStr > 1 means the class text occurs after the first character of
                            ' Combo4. "(A-III10-40)" rules out 6 and 8 mm, and "(A-III6-8)" rules
                            ' out 10 and 12 mm.
                            If InStr(1, Combo4.Text, "(A-III10-40)") > 1 And (al = 1 Or al = 2) Then
                                GoTo 783
                            End If

                            If InStr(1, Combo4.Text, "(A-III6-8)") > 1 And (al = 3 Or al = 4) Then
                                GoTo 783
                            End If

                            ' Once a count fits, qaramur is replaced by the area actually
                            ' provided, count*bar area; in pile mode the count is also kept in
                            ' kkolsva.
                            If Strings.Left(Command(), 5) = "svaya" Then
                                kkolsva = hhc
                                If iarm_sva = 0 Then
                                    If al = 1 Then qaramur = hhc * 0.283
                                Else
                                    If al = 1 And Val(TextBox39.Text) = 5 Then qaramur = hhc * 0.196
                                    If al = 1 And Val(TextBox39.Text) = 6 Then qaramur = hhc * 0.283
                                End If

                            Else
                                If al = 1 Then qaramur = hhc * 0.283
                            End If
                            If al = 2 Then qaramur = hhc * 0.503
                            If al = 3 Then qaramur = hhc * 0.785
                            If al = 4 Then qaramur = hhc * 1.131

                            ' The jump to label 92386 needs the dsys4/dsys7 test and the
                            ' kcom/Command() test to hold together. And binds tighter than Or, so
                            ' the minute comparison applies only to the dsys7 term. The Command()
                            ' part reads as (kcom > 6 with a non-empty command) or an empty
                            ' command.
                            If (dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2) And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 92386
                            If al = 1 Or al = 2 Then

                                Text3.Text = Text3.Text & Format$(hhc, "0") & vbCrLf & vbCrLf
                                Text4.Text = Text4.Text & Format$(AAn * 10, "0") & vbCrLf & vbCrLf
                                a6m = a6m + 1
                                ' Once an earlier diameter has been chosen, later diameters only
                                ' add their table row and move on to label 324. The trace, a1, a5
                                ' and the actual qsw come from the first fit alone.
                                If kchp <> -1 Then GoTo 324
                                If kchp = -1 Then
                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем шаг хомутов Sw = " & Format$(AAn * 10, "0") & "мм" & vbCrLf
                                    a1 = AAn
                                End If
                                If al = 1 Then
                                    If kot = 1 And Val(TextBox39.Text) = 6 Then Form3.R1.Text = Form3.R1.Text & "Стержни диаметром 6мм в количестве " & Format$(hhc, "0") & "шт." & vbCrLf
                                    If kot = 1 And Val(TextBox39.Text) = 5 Then Form3.R1.Text = Form3.R1.Text & "Стержни диаметром 5мм в количестве " & Format$(hhc, "0") & "шт." & vbCrLf
                                    a5 = hhc: qrkp = hhc
                                End If
                                If al = 2 Then
                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Стержни диаметром 8мм в количестве " & Format$(hhc, "0") & "шт." & vbCrLf
                                    a5 = hhc: qrkp = hhc
                                End If
                                If kchp = -1 Then
                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Фактическая площадь Asw = " & Format$(qaramur, "0.000") & "см2" & vbCrLf
                                    ' Actual intensity Rsw*Asw/s. For example, two 6 mm legs
                                    ' (0.566 cm2) at 18 cm with Rsw = 1750 give 55.0 kg/cm. This
                                    ' value, not the required one, is tested against the minimum
                                    ' below.
                                    qsw = qrsw * qaramur / AAn
                                    qsw1 = qsw
                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Фактическая интенсивность хомутов (формула 8.59) qsw = Rsw*Asw/Sw = " & Format$(qsw, "0.00") & "кг/см" & vbCrLf
                                    If b_otchet = True Then Text5.Text = Text5.Text & "Фактическая интенсивность хомутов qsw=Rsw*Asw/Sw=" & Format$(qsw, "0.00") & "кг/см" & vbCrLf

                                    If Strings.Left(Command(), 5) = "svaya" Then        'сваи
                                        ' For piles the actual qsw is stored separately for kcom 1
                                        ' and 2.
                                        If kcom = 1 Then qsfactqsw1 = qsw
                                        If kcom = 2 Then qsfactqsw2 = qsw
                                    End If

                                End If
                                kop3 = 1
                                ' kop3 is 1 while the option's Checked state is changed and is
                                ' reset to 0 right after.
                                If al = 1 Then kchp = 0: Option3(0).Checked = True
                                If al = 2 And kchp = -1 Then kchp = 2: Option3(2).Checked = True
                                kop3 = 0: GoTo 324
                            Else
                                ' Same kind of conditional jump as for 6 and 8 mm, but it leads to
                                ' label 3077 and skips the rest of the selection.
                                If (dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5) And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 3077
                                'Или же Минимальный диаметр стержн  больше 10

                                Text3.Text = Text3.Text & Format$(hhc, "0") & vbCrLf
                                Text4.Text = Text4.Text & Format$(AAn * 10, "0") & vbCrLf
                                a6m = a6m + 1
                                If kchp <> -1 Then GoTo 324
                                If kchp = -1 Then
                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем шаг хомутов Sw = " & Format$(AAn * 10, "0") & "мм" & vbCrLf
                                    a1 = AAn
                                End If
                                If al = 3 Then
                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Стержни диаметром 10мм в количестве " & Format$(hhc, "0") & "шт." & vbCrLf
                                    a5 = hhc: qrkp = hhc
                                End If
                                If al = 4 Then
                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Стержни диаметром 12мм в количестве " & Format$(hhc, "0") & "шт." & vbCrLf
                                    a5 = hhc: qrkp = hhc
                                End If
                                If kchp = -1 Then
                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Фактическая площадь Asw = " & Format$(qaramur, "0.000") & "см2" & vbCrLf
                                    qsw = qrsw * qaramur / AAn
                                    qsw1 = qsw

                                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Фактическая интенсивность хомутов (формула 8.59) qsw = Rsw*Asw/Sw = " & Format$(qsw, "0.00") & "кг/см" & vbCrLf

                                    If b_otchet = True Then Text5.Text = Text5.Text & "Фактическая интенсивность хомутов qsw=Rsw*Asw/Sw=" & Format$(qsw, "0.00") & "кг/см" & vbCrLf

                                    If Strings.Left(Command(), 5) = "svaya" Then        'сваи
                                        If kcom = 1 Then qsfactqsw1 = qsw
                                        If kcom = 2 Then qsfactqsw2 = qsw
                                    End If

                                End If
                                kop3 = 1
                                If al = 3 And kchp = -1 Then kchp = 4: Option3(4).Checked = True
                                If al = 4 And kchp = -1 Then kchp = 5: Option3(5).Checked = True
                                kop3 = 0: GoTo 324
                            End If
783:
                        Next AAn
                    Next hhc
324:
                    ' No fitting count and spacing for this diameter: a "0" row with the same
                    ' number of line breaks keeps the later rows on their option lines.
                    If a6m = al Then
                        If al = 1 Or al = 2 Then
                            Text3.Text = Text3.Text & "0" & vbCrLf & vbCrLf
                            Text4.Text = Text4.Text & vbCrLf & vbCrLf
                        Else
                            Text3.Text = Text3.Text & "0" & vbCrLf
                            Text4.Text = Text4.Text & vbCrLf
                        End If
                    End If
                Next al
                ' No diameter fitted, so the result is red and control goes to label 307 without
                ' writing the selection back into the inputs.
                If kchp = -1 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Не удалось подобрать поперечную арматуру" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Не удалось подобрать поперечную арматуру" & vbCrLf
                    Text5.BackColor = ColorTranslator.FromOle(vbRed): GoTo 307
                Else
                    '===================проверка хомута на qsw>=0.25*Rbt*b*fn1*fn2
                    If pov_y = 1 Then GoTo 3077
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие qsw >= 0.25*Rbt*b" & sfn1 & " = " & Format$(0.25 * qrbt * qb * qfn2 * qfn22, "0.0") & "кг/см" & vbCrLf
                    ' Minimum intensity check, qsw >= 0.25*Rbt*b*фn, on the selected stirrups.
                    ' With Rbt*b = 180 and фn = 1 the limit is 45, so the 55 kg/cm of the example
                    ' passes.
                    If qsw >= 0.25 * qrbt * qb * qfn2 * qfn22 Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется - пересчет значение qsw не производим" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Условие qsw>=0.25*Rbt*b" & sfn1 & " выполняется" & vbCrLf
                    Else
                        pov_y = 1

                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - пересчет значение qsw производим по формуле:" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Условие qsw>=0.25*Rbt*b" & sfn1 & " не выполняется" & vbCrLf
                        ' When the check fails, qsw is recomputed from Qmax, h0 and q. For
                        ' example, Qmax = 10000, h0 = 36 and q = 50 give
                        ' 451.9-sqrt(451.9^2-185.2^2) = 39.7 kg/cm. The floor (277.8-150)/3.5 =
                        ' 36.5 then leaves it unchanged.
                        qsw = ((((qmax / qh0) + 8 * q) / 1.5) - Math.Sqrt((((qmax / qh0) + 8 * q) / 1.5) ^ 2 - (qmax / 1.5 / qh0) ^ 2))
                        qsw1 = qsw
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qsw = (Qmax/qh0+8*q)/1.5-корень(((Qmax/h0+8*q)/1.5)^2-(Qmax/1.5/h0)^2)" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qsw = " & Format$(qsw, "0.0") & "кг/см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "qsw=(Qmax/qh0+8*q)/1.5-корень(((Qmax/h0+8*q)/1.5)^2-(Qmax/1.5/h0)^2)" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "qsw=" & Format$(qsw, "0.0") & "кг/см" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Выполняем проверку qsw >= (Qmax/qh0-3*q)/3.5 = " & _
                        Format$((qmax / qh0 - 3 * q) / 3.5, "0.0") & "кг/см" & vbCrLf
                        ' The recomputed value is never below (Qmax/h0-3*q)/3.5. Both branches
                        ' clear the tables and kchp and jump back to label 4566 for a second
                        ' selection, which adds the 10 percent margin again.
                        If qsw < (qmax / qh0 - 3 * q) / 3.5 Then
                            qsw = (qmax / qh0 - 3 * q) / 3.5
                            qsw1 = qsw
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как проверка не выполняется, " & vbCrLf
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем qsw = (Qmax/qh0-3*q)/3.5 = " & Format$((qmax / qh0 - 3 * q) / 3.5, "0.0") & "кг/см, то" & vbCrLf
                            If b_otchet = True Then Text5.Text = Text5.Text & "Так как qsw<(Qmax/qh0-3*q)/3.5=" & Format$((qmax / qh0 - 3 * q) / 3.5, "0.0") & "кг/см, то" & vbCrLf
                            If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем qsw=(Qmax/qh0-3*q)/3.5=" & Format$((qmax / qh0 - 3 * q) / 3.5, "0.0") & "кг/см, то" & vbCrLf
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Производим повторный пересчет хомутов" & vbCrLf
                            If b_otchet = True Then Text5.Text = Text5.Text & "Производим повторный пересчет хомутов" & vbCrLf
                            pov_y = 1
                            Text3.Text = ""
                            Text4.Text = ""
                            kchp = -1
                        Else
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется" & vbCrLf
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Производим повторный пересчет хомутов" & vbCrLf
                            If b_otchet = True Then Text5.Text = Text5.Text & "Производим повторный пересчет хомутов" & vbCrLf
                            pov_y = 1
                            Text3.Text = ""
                            Text4.Text = ""
                            kchp = -1
                        End If
                        GoTo 4566
                    End If

                End If
                '===================проверка хомута на qsw>=0.25*Rbt*b*fn1*fn2 end
3077:
                ' strr takes the report text. When it is non-empty, the block after label 307
                ' restores the user's inputs, and the padding at label 3088 is skipped.
                strr = Text5.Text
                '-----------------запоминаем параметры для опции
                strr7 = kst3.Text
                ' The user's count and spacing texts are saved in strr7 and strr7a so they can be
                ' put back after the check part below runs on the selected stirrups.
                strr7a = shh.Text
                Call efrf1_Click(efrf1, New System.EventArgs)
                ' The selected spacing (a1 in cm, shown in mm) and count (a5) are written into the
                ' input boxes, so the check from label 3088 on uses them.
                shh.Text = Format$(a1 * 10, "0") & " - Шаг хомутов, мм (0-произвольно)"
                Text1(12).Text = Format$(a1, "0")
                kst3.Text = Format$(a5, "0") & " - Количество стержней (0-произвольно)"

                Text1(21).Text = Format$(a5, "0")

                ' The chosen option's handler is run explicitly with index kchp. qs and qfs below
                ' are then read from Text1(12) and Text1(14), with qs as the spacing in cm and qfs
                ' as the area in cm2.
                Call Option3_CheckedChanged(Option3(kchp), New System.EventArgs)

                qs = Val(Text1(12).Text)
                qfs = Val(Text1(14).Text)
                ' For 5 mm pile stirrups the area is recomputed as 0.196 cm2 per leg instead of
                ' being read from Text1(14).
                If Strings.Left(Command(), 5) = "svaya" And Val(TextBox39.Text) = 5 Then
                    qfs = 0.196 * a5
                End If

            End If
3088:

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "[Проверка поперечного армирования согласно требований СП63.13330.2018 п.8.1.33]" & vbCrLf & vbCrLf
            ' Val reads the leading number of kst3 (e.g. "2 - ..." gives 2), and the count is
            ' capped by kst4.
            If efrf1.Checked = True Then qrkp = Val(kst3.Text): If qrkp > Val(kst4.Text) Then qrkp = Val(kst4.Text)
            ' With no selection report, the tables are cleared and padded with hQ blank lines. The
            ' count and spacing appended after label 306 then land on the row of the chosen
            ' option. hQ keeps its earlier value when kchp is none of 0, 2, 4 or 5.
            If strr = "" Then
                Text3.Text = "": Text4.Text = ""
                If kchp = 5 Then hQ = 5
                If kchp = 4 Then hQ = 4
                If kchp = 2 Then hQ = 2
                If kchp = 0 Then hQ = 0
                For av = 1 To hQ: Text3.Text = Text3.Text & vbCrLf: Text4.Text = Text4.Text & vbCrLf: Next


            End If

92386:

            ' When ssoob starts with "Плита" and qx = 1, every remaining check is skipped.
            If Strings.Left(ssoob, 5) = "Плита" And qx = 1 Then GoTo 306           '======плита опертая по четырем сторонам

            ' ============================вычисляем Qsw единичное вне зависимости от расчета qsw больше или меньше 0.25*Rbt*b*fn1*fn2

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем усилие в хомутах qsw на единицу длины по формуле 8.59" & vbCrLf
            ' qsw = Rsw*Asw/s from the final area and spacing. A zero spacing gives Infinity
            ' rather than an error.
            qsw = qrsw * qfs / qs
            qsw1 = qsw
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "qsw = Rsw*Asw/Sw = " & Format$(qsw, "0.0#####") & "кг/см" & vbCrLf
            If b_otchet = True Then Text5.Text = Text5.Text & "qsw=" & Format$(qsw, "0.0#####") & "кг/см" & vbCrLf


            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Выполняем проверку условия qsw >= 0.25*Rbt*b" & sfn1 & vbCrLf

            ' With qsw below 0.25*Rbt*b*фn, the stirrups count only partly and Mb becomes
            ' 6*h0^2*qsw. For example, qsw = 40 and h0 = 36 give 6*1296*40 = 311040 kg*cm.
            If qsw >= 0.25 * qrbt * qb * qfn2 * qfn22 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется qsw >= 0.25*Rbt*b" & sfn1 & " = " & Format$(0.25 * qrbt * qb * qfn2 * qfn22, "0.0#####") & "кг/см" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Хомуты в расчете учитываем полностью" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "qsw>=0.25*Rbt*b" & sfn1 & "=" & Format$(0.25 * qrbt * qb * qfn2 * qfn22, "0.0#####") & "кг/см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Хомуты в расчете учитываем полностью" & vbCrLf

                Mb = 1.5 * qrbt * qb * qh0 * qh0 * qfn2 * qfn22
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем Мb = 1.5*Rbt*b*h0*h0" & sfn1 & " = " & Format$(Mb, "0.0#####") & "кг*см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Мb=1.5*Rbt*b*h0*h0" & sfn1 & "=" & Format$(Mb, "0.0#####") & "кг*см" & vbCrLf
                Mb1 = Mb
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется qsw < 0.25*Rbt*b" & sfn1 & " = " & Format$(0.25 * qrbt * qb * qfn2 * qfn22, "0.0#####") & "кг/см" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Хомуты в расчете учитываем частично" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем значение Мb = 6*h0*h0*qsw = " & Format$(6 * qh0 * qh0 * qsw, "0.0#####") & "кг*см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "qsw<0.25*Rbt*b=" & Format$(0.25 * qrbt * qb, "0.0#####") & "кг/см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Хомуты в расчете учитываем частично" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Мb=6*h0*h0*qsw=" & Format$(6 * qh0 * qh0 * qsw, "0.0#####") & "кг*см" & vbCrLf
                Mb = 6 * qh0 * qh0 * qsw
                Mb1 = Mb
            End If

            ' Another conditional jump back to label 92386, depending on qh, qb, dsyss and sys99
            ' and on the kcom/Command() test.
            If (qh > 30 Or qb > 30) And dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99) And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 92386

            ' ktr = 1 means Q is taken from the inputs (a given C, or the value in Text1(16));
            ' otherwise Q is derived from the span load type krs.
            If ktr = 1 Then
                If Op6(0).Checked = True Then

                    qc = Val(Text1(27).Text)
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Задаем значение С = " & Format$(qc, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Заданное значение С=" & Format$(qc, "0.0") & "см" & vbCrLf
                    ' The 0.001 tolerance avoids capping a C that equals 3*h0 only up to rounding.
                    ' The message box is suppressed when kpod = 1 or kfw = 17925.
                    If qc > 3 * qh0 + 0.001 And eii.Checked = True Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С > 3*h0 принимаем С = 3*h0 = " & Format$(3 * qh0, "0.0") & "см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Так как С>3*h0 принимаем С=3*h0=" & Format$(3 * qh0, "0.0") & "см" & vbCrLf
                        qc = 3 * qh0
                        If kpod <> 1 And kfw <> 17925 Then MsgBox("Внимание значение С было уменьшено до 3*h0 - проверьте правильность заданного значения Q1", MsgBoxStyle.Information, "Расчет поперечного армирования")
                    End If

                    ' C1 = sqrt(Mb/0.75/qsw). For example, Mb = 349920 and qsw = 55 give 92.1 cm.
                    ' In this branch Ccc only ends up in qcmb1, and qc stays the given C.
                    Ccc = Math.Sqrt(Mb / 0.75 / qsw)

                    If qcmb1 = 0 And kfw = 17925 Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение С1 = корень(Мb/0.75/qsw) = " & Format$(Ccc, "0.0") & "см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Вычисляем значение С1=корень(Мb/0.75/qsw)=" & Format$(Ccc, "0.0") & "см" & vbCrLf
                    End If
                    If Ccc > (3 * qh0) And eii.Checked = True And kfw = 17925 Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С1 > 3*h0 принимаем С1 = 3*h0 = " & Format$(3 * qh0, "0.0") & "см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Так как С1>3*h0 принимаем С1=3*h0=" & Format$(3 * qh0, "0.0") & "см" & vbCrLf
                        Ccc = 3 * qh0
                    End If

                    ' Text1(2) is read in metres and multiplied by 100 for cm. A C1 at or beyond
                    ' the span is halved to L/2.
                    If Ccc >= Val(Text1(2).Text) * 100 And kfw = 17925 Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С1 >= L принимаем С1 = L/2 = " & Format$(Val(Text1(2).Text) * 100 / 2, "0.0") & "см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Так как С1 >= L принимаем С1 = L/2 = " & Format$(Val(Text1(2).Text) * 100 / 2, "0.0") & "см" & vbCrLf
                        Ccc = Val(Text1(2).Text) * 100 / 2
                    End If

                    ' When these conditions hold, qc is replaced by sqrt(Mb/(0.75*qsw+q)) at label
                    ' 384 instead of the given C.
                    If (qh > 30 Or qb > 30) And dsysss <> Val(sys999) And dsysss + 1 <> Val(sys999) And dsysss - 1 <> Val(sys999) And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 384
                    If (qh > 30 Or qb > 30) And dsyss <> Val(sys999) And dsysss + 1 <> Val(sys99) And dsysss - 1 <> Val(sys999) And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 384

                    ' C1 is raised to h0 only on the first pass (qcmb1 = 0), when it is both below
                    ' h0 and below qpri3, and the result is stored in qcmb1.
                    If Ccc < qh0 And kfw = 17925 And Ccc < qpri3 And qcmb1 = 0 Then

                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С1 < h0 и меньше прявязки до ближайшей силы, то принимаем С1 = h0 = " & Format$(qh0, "0.0") & "см" & vbCrLf
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчет на значение С1 смотрите ниже по тексту" & Format$(qh0, "0.0") & "см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Так как С1<h0 и меньше прявязки до ближайшей силы, принимаем С1=h0=" & Format$(qh0, "0.0") & "см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Расчет на значение С1 смотрите ниже по тексту" & Format$(qh0, "0.0") & "см" & vbCrLf

                        Ccc = qh0
                        qcmb1 = Ccc
                    End If

                    If qcmb1 = 0 Then qcmb1 = Ccc

                    ' Q is re-read from the part of Text1(27) after "/", the same way as at the
                    ' start of the method.
                    uu = Text1(27).Text
                    hQ = Len(uu)
                    For av = 1 To hQ
                        If Strings.Left(uu, 1) <> "/" Then
                            uu = Strings.Right(uu, Len(uu) - 1)
                        Else
                            uu = Strings.Right(uu, Len(uu) - 1)
                            av = hQ
                        End If
                    Next
                    qras = Val(uu)

                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в нормальном сечении, проходящем на расстоянии С от опоры Q = " & Format$(qras, "0.0") & "кг" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Q=" & Format$(qras, "0.0") & "кг" & vbCrLf
                Else

                    ' First estimate C = sqrt(Mb/q), compared with 2*h0/(1-0.5*qsw/(Rbt*b)). For
                    ' example, Mb = 349920 and q = 50 give C = 83.7. With qsw = 55 the threshold
                    ' is 72/0.847 = 85.0, so C becomes sqrt(349920/(41.25+50)) = 61.9 cm.
                    qc = Math.Sqrt(Mb / q)
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение С = корень(Мb/q) = " & Format$(qc, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Вычисляем значение С=корень(Мb/q)=" & Format$(qc, "0.0") & "см" & vbCrLf

                    Ccc = (2 * qh0) / (1 - 0.5 * qsw / qrbt / qb)
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие С < 2*h0/(1-0.5*qsw/Rbt/b) = " & Format$(Ccc, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Проверяем условие С<2*h0/(1-0.5*qsw/Rbt/b)" & vbCrLf

                    If qc < Ccc Then

                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется. Вычисляем С по формуле С = корень(Mb/(0.75*qsw+q))" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Условие выполняется" & vbCrLf
                    Else
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется." & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Условие не выполняется" & vbCrLf
                        ' When 0.5*qsw/(Rbt*b) exceeds 1, the threshold above is negative and the
                        ' first test fails. This test (qsw/(Rbt*b) > 2) then passes, so the same
                        ' reduced C is used.
                        Ccc = qsw / qrbt / qb
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие 2 < qsw/Rbt/b = " & Format$(Ccc, "0.0") & "см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Проверяем условие 2<qsw/Rbt/b" & vbCrLf

                        If 2 < Ccc Then

                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется. Вычисляем С по формуле С = корень(Mb/(0.75*qsw+q))" & vbCrLf
                            If b_otchet = True Then Text5.Text = Text5.Text & "Условие выполняется" & vbCrLf
                        Else
                            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется." & vbCrLf
                            If b_otchet = True Then Text5.Text = Text5.Text & "Условие не выполняется" & vbCrLf
                            GoTo 8431
                        End If
                    End If
384:
                    qc = Math.Sqrt(Mb / (0.75 * qsw + q))
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "С = " & Format$(qc, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "С=" & Format$(qc, "0.0") & "см" & vbCrLf
8431:
                    If qc > (3 * qh0) And eii.Checked = True Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С >3*h0, принимаем C = 3*h0 = " & Format$(3 * qh0, "0.0") & "см" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Так как С>3*h0, принимаем C=3*h0=" & Format$(3 * qh0, "0.0") & "см" & vbCrLf
                        qc = 3 * qh0
                    End If
                    ' irq = 0 subtracts q*C from the value in Text1(16). Otherwise risq is called
                    ' with the section position in metres, from the left end (irq = 1) or the
                    ' right end (irq = 2). The absolute qtrans1 times 1000 is taken as Q.
                    If irq = 0 Then
                        qras = Val(Text1(16).Text) - q * qc
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q = Qmax-q*C = " & Format$(qras, "0.0") & "кг" & vbCrLf
                    Else
                        If irq = 1 Then qtrans = qc / 100
                        If irq = 2 Then qtrans = Val(Text1(2).Text) - qc / 100
                        iqtrans = 1
                        Call risq()
                        ' The qtrans flags and qcmb1 are cleared right after risq, so the next
                        ' calculation starts its C1 search anew.
                        iqtrans = 0
                        qtrans = 0
                        qcmb1 = 0
                        qras = Math.Abs(qtrans1 * 1000)
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q = " & Format$(qras, "0.0") & "кг" & vbCrLf
                    End If

                    If b_otchet = True Then Text5.Text = Text5.Text & "Q=" & Format$(qras, "0.0") & "кг" & vbCrLf
                End If
            Else
                If b_otchet = False Then
                    MsgBox("Критическая ошибка", MsgBoxStyle.Critical, "Критическое сообщение")
                End If

                ' avg1 = 0 allows exactly one recalculation of C with the load averaged over C for
                ' krs = 4. The jump back to label 437 sets avg1 to 1 first.
                avg1 = 0
                ' For krs = 4 the load varies between q11 and q55. When q is below q55, it is
                ' first replaced by the mean of the two.
                If krs = 4 And q < q55 Then
                    q = (q + q55) / 2
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем среднее значение q" & vbCrLf
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "q = (q1+q2)/2 = " & Format$(q * 100, "0.0") & "кг/м" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Среднее значение q=(q1+q2)/2=" & Format$(q * 100, "0.0") & "кг/м" & vbCrLf

                End If

437:
                qc = Math.Sqrt(Mb / q)
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение С = корень(Мb/q) = " & Format$(qc, "0.0") & "см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Вычисляем значение С=корень(Мb/q)=" & Format$(qc, "0.0") & "см" & vbCrLf

                Ccc = (2 * qh0) / (1 - 0.5 * qsw / qrbt / qb)
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие С < 2*h0/(1-0.5*qsw/Rbt/b) = " & Format$(Ccc, "0.0") & "см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Проверяем условие С<2*h0/(1-0.5*qsw/Rbt/b)" & vbCrLf

                If qc < Ccc Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется. Вычисляем С по формуле С = корень(Mb/(0.75*qsw+q))" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Условие выполняется" & vbCrLf
                Else
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется." & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Условие не выполняется" & vbCrLf
                    Ccc = qsw / qrbt / qb
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие 2 < qsw/Rbt/b = " & Format$(Ccc, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Проверяем условие 2<qsw/Rbt/b" & vbCrLf
                    If 2 < Ccc Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется. Вычисляем С по формуле С = корень(Mb/(0.75*qsw+q))" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Условие выполняется" & vbCrLf
                    Else
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется." & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Условие не выполняется" & vbCrLf
                        GoTo 8345
                    End If
                End If
3844:
                qc = Math.Sqrt(Mb / (0.75 * qsw + q))
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "С=" & Format$(qc, "0.0") & "см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "С=" & Format$(qc, "0.0") & "см" & vbCrLf
8345:
                If qc > (3 * qh0) And eii.Checked = True Then                             '-------- ----при C >3*h0 принимаем C= 3*h0
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С > 3*h0, принимаем C = 3*h0 = " & Format$(3 * qh0, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Так как С>3*h0, принимаем C=3*h0=" & Format$(3 * qh0, "0.0") & "см" & vbCrLf
                    qc = 3 * qh0
                End If

                ' C is limited by the span according to krs: to L/2 for krs 0 and 2, and to
                ' 0.625*L for krs 1. For krs above 2 a C longer than the span falls back to h0.
                ' Text1(2).Text * 100 relies on implicit conversion of the text.
                If qc > Val(Text1(2).Text) * 100 / 2 And (krs = 2 Or krs = 0) Then                                     '---------------------С больше L/2

                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С > L/2, принимаем C = L/2 = " & Format$(Text1(2).Text * 100 / 2, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "принимаем C=L/2=" & Format$(Text1(2).Text * 100 / 2, "0.0") & "см" & vbCrLf
                    qc = Text1(2).Text * 100 / 2

                End If

                If qc > Val(Text1(2).Text) * 100 * 0.625 And krs = 1 Then                                     '---------------------С больше L*0.625

                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С > L*0.625, принимаем C = L*0.625 = " & Format$(Text1(2).Text * 100 * 0.625, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "принимаем C=L*0.625=" & Format$(Text1(2).Text * 100 * 0.625, "0.0") & "см" & vbCrLf
                    qc = Text1(2).Text * 100 * 0.625

                End If

                If qc > Val(Text1(2).Text) * 100 And krs > 2 Then          'парабола квадрат парабола+квадрат прямая подбор
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение С превысило длину балки ! Принимаем С = h0 = " & Format$(qh0, "0.0") & "см" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем С=h0=" & Format$(qh0, "0.0") & "см" & vbCrLf
                    qc = qh0
                End If

                If krs = 4 And avg1 = 0 Then

                    ' Load at distance C by linear interpolation, with ql still in metres here.
                    ' For example, q11 = 50, q55 = 30, ql = 6 and C = 60 cm give 50+0.6*(-20)/6 =
                    ' 48, so q becomes (50+48)/2 = 49.
                    qaver = (((qc / 100) * (q55 - q11)) / ql) + q11

                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение q2' c привязкой С от опоры" & vbCrLf
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "q2' = C*(q1-q2)/L+q = " & Format$(qaver * 100, "0.0") & "кг/м" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "q c привязкой С от опоры " & Format$(qaver * 100, "0.0") & "кг/м" & vbCrLf

                    q = (q11 + qaver) / 2
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем среднее значение q на участке С" & vbCrLf
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "q = (q1+q2')/2 = " & Format$(q * 100, "0.0") & "кг/м" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Среднее значение q=(q1+q2')/2=" & Format$(q * 100, "0.0") & "кг/м" & vbCrLf

                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Выполняем повторный пересчет значения С" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Выполняем повторный пересчет значения С" & vbCrLf


                    avg1 = 1
                    GoTo 437
                End If

                ' From here on, ql is in cm to match qc and q in kg/cm. The shared field itself is
                ' changed.
                ql = ql * 100

                ' qx is the support force for the load type and is reused below as Qmax for Swmax.
                ' For krs 0 or 2, q = 50 and ql = 600 give qx = 15000, and C = 62 then gives Q =
                ' 15000-3100 = 11900 kg.
                Select Case krs

                    Case 0
                        qx = q * ql / 2
                        qras = qx - qc * q
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q = Qmax-q*C = " & Format$(qras, "0.0") & "кг" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Q=" & Format$(qras, "0.0") & "кг" & vbCrLf

                    Case 1
                        qx = 5 * q * ql / 8
                        qras = qx - qc * q
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q = Qmax-q*C = " & Format$(qras, "0.0") & "кг" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Q=" & Format$(qras, "0.0") & "кг" & vbCrLf

                    Case 2
                        qx = q * ql / 2
                        qras = qx - qc * q
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q = Qmax-q*C = " & Format$(qras, "0.0") & "кг" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Q=" & Format$(qras, "0.0") & "кг" & vbCrLf

                    Case 3

                        qx = q * ql
                        qras = q * (ql - qc)
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q = q*(L-C) = " & Format$(qras, "0.0") & "кг" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Q=" & Format$(qras, "0.0") & "кг" & vbCrLf

                    Case 4
                        ' For krs = 4, q is set back to q11, discarding the averaged value used
                        ' for C.
                        q = q11
                        qx = (q + q55) * ql / 2
                        qras = ((ql - qc) * (q - q55)) * 0.5 + ql * q55 * 0.5
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q = (L-C)*(q1-q2)*0.5+L*q2*0.5 = " & Format$(qras, "0.0") & "кг" & vbCrLf
                        If b_otchet = True Then Text5.Text = Text5.Text & "Q=" & Format$(qras, "0.0") & "кг" & vbCrLf

                End Select

            End If

843:
            '--------------определяем Qb и Qsw по формуле 8.59
            Qbet = Mb / qc
            ' Qb = Mb/C. For example, 349920/61.9 gives 5653 kg. With bgh checked it is clamped
            ' between 0.5*Rbt*b*h0 and 2.5*Rbt*b*h0, which is 3240 to 16200 kg for Rbt*b*h0 =
            ' 6480.
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение поперечной силы Qb, воспринимаемой бетоном в наклонном сечении  по формуле:" & vbCrLf
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Qb = Mb/С = " & Format$(Qbet, "0.0####") & "кг" & vbCrLf
            If b_otchet = True Then Text5.Text = Text5.Text & "Qb=Mb/С=" & Format$(Qbet, "0.0####") & "кг" & vbCrLf

            If kot = 1 And bgh.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Выполняем проверку Qb <= 2.5*Rbt*b*h0 = " & Format$(2.5 * qrbt * qb * qh0, "0.0####") & "кг" & vbCrLf
            If Qbet > (2.5 * qrbt * qb * qh0) And bgh.Checked = True Then
                Qbet = 2.5 * qrbt * qb * qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем Qb = 2.5*Rbt*b*h0 = " & Format$(Qbet, "0.0####") & "кг" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем Qb=2.5*Rbt*b*h0=" & Format$(Qbet, "0.0####") & "кг" & vbCrLf
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется" & vbCrLf

                If kot = 1 And bgh.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Выполняем проверку Qb >= 0.5*Rbt*b*h0 = " & Format$(0.5 * qrbt * qb * qh0, "0.0####") & "кг" & vbCrLf
                If Qbet < 0.5 * qrbt * qb * qh0 And bgh.Checked = True Then
                    Qbet = 0.5 * qrbt * qb * qh0
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется" & vbCrLf
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем Qb = 0.5*Rbt*b*h0 = " & Format$(Qbet, "0.0####") & "кг" & vbCrLf
                    If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем Qb=0.5*Rbt*b*h0=" & Format$(Qbet, "0.0####") & "кг" & vbCrLf
                Else
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется" & vbCrLf
                End If

            End If
237:
            '-----------------------определяем С0 пункт 8.1.32
            C0 = qc
            ' C0 starts as C and is capped at 2*h0 below; it never exceeds the C used for Qb.
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем длину проекции наклонной трещины С0 = С = " & Format$(qc, "0.0####") & "см" & vbCrLf
            If b_otchet = True Then Text5.Text = Text5.Text & "С0=С=" & Format$(qc, "0.0####") & "см" & vbCrLf
            '--------------------------------------------------------
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Выполняем проверку С0 <= 2*h0" & vbCrLf
            If C0 > (2 * qh0) Then

                C0 = 2 * qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем C0 = 2*qh0 = " & Format$(C0, "0.0####") & "см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем C0 = 2*qh0 = " & Format$(C0, "0.0####") & "см" & vbCrLf
            Else

                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется" & vbCrLf
            End If

            '-----------------------------------------окончание определения С0 по п.8.1.32
            Kc = 1

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Выполняем проверку С0 > h0" & vbCrLf
            ' When C0 is below h0, Kc = C0/h0 and C0 = h0, so C0*Kc still equals the original C0.
            ' For example, C0 = 30 and h0 = 36 give Kc = 0.833, C0 = 36 and a product of 30.
            If C0 < qh0 Then
                Kc = C0 / qh0
                C0 = qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем корректирующий коэффициент Кс = С0/qh0 = " & Format$(Kc, "0.0####") & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем C0 = qh0 = " & Format$(C0, "0.0####") & "см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Принимаем C0 = qh0 = " & Format$(C0, "0.0####") & "см" & vbCrLf
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется" & vbCrLf
            End If

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение поперечной силы Qsw, воспринимаемой хомутами в наклонном сечении  по формуле 8.58" & vbCrLf
            ' Qsw = 0.75*qsw*C0*Kc. For example, qsw = 55 and C0 = 62 give 2557.5 kg.
            QswSum = (0.75 * qsw * C0 * Kc)
            If Kc = 1 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Qsw = 0.75*qsw*C0 = " & Format$(QswSum, "0.0####") & "кг" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Qsw = 0.75*qsw*C0 = " & Format$(QswSum, "0.0####") & "кг" & vbCrLf
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Qsw = 0.75*qsw*C0*Кс = " & Format$(QswSum, "0.0####") & "кг" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Qsw = 0.75*qsw*C*Кс 0 = " & Format$(QswSum, "0.0####") & "кг" & vbCrLf
            End If
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем прочность наклонного сечения по формуле 8.56" & vbCrLf
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Q <= Qb+Qsw = " & Format$(Qbet + QswSum, "0.0####") & "кг" & vbCrLf
            If b_otchet = True Then Text5.Text = Text5.Text & "Qb+Qsw = " & Format$(Qbet + QswSum, "0.0####") & "кг" & vbCrLf
            ' Strength check Q <= Qb+Qsw. On failure, both Text5 and Text8(2) turn red and the
            ' ratio Q/(Qb+Qsw) is shown.
            If qras > (Qbet + QswSum) Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется. Прочность сечения не обеспечена" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Прочность сечения не обеспечена" & vbCrLf
                Text5.BackColor = ColorTranslator.FromOle(vbRed)
                Text8(2).BackColor = ColorTranslator.FromOle(vbRed)
                Text8(2).Text = "Qа:" & Format$(qras / (Qbet + QswSum), "0.00")
            Else
                ' The displayed ratio is the larger of this ratio and the strip ratio AAq. It
                ' shows green up to 0.9 and yellow above. For example, a capacity of 8210 kg with
                ' Q = 7000 gives 0.85.
                GGpn = qras / (Qbet + QswSum)
                If GGpn > AAq Then AAq = GGpn
                If AAq <= 0.9 Then Text8(2).BackColor = ColorTranslator.FromOle(vbGreen)
                If AAq > 0.9 Then Text8(2).BackColor = ColorTranslator.FromOle(vbYellow)
                Text8(2).Text = "Qа:" & Format$(AAq, "0.00")
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется. Прочность сечения обеспечена" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Прочность сечения обеспечена" & vbCrLf
            End If
            '-------------------
            If ktr = 1 Then qx = Val(Text1(16).Text)
            Swmax = qrbt * qb * qh0 * qh0 / qx
            ' Two conditional jumps, to label 92386 and to label 307, depending on dsys6, dsys66,
            ' izaplent and the kcom/Command() test.
            If dsys6 <> 1 And izaplent = 0 And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 92386

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение максимально допустимого шага по формуле:" & vbCrLf
            If dsys66 <> 1 And izaplent = 0 And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 307
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Swmax = Rbt*b*h0*h0/Qmax = " & Format$(Swmax, "0.0") & "см" & vbCrLf
            If b_otchet = True Then Text5.Text = Text5.Text & "Swmax=Rbt*b*h0*h0/Qmax=" & Format$(Swmax, "0.0") & "см" & vbCrLf

            ' A spacing above Swmax marks the result red and replaces the Qa ratio in Text8(2)
            ' with "Sw>Swmax".
            If qs > Swmax Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Заданный шаг хомутов превышает максимально допустимый" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Заданный шаг хомутов > Swmax" & vbCrLf
                Text5.BackColor = ColorTranslator.FromOle(vbRed)                                           '------------------шаг хомутов больше максимального
                Text8(2).Text = "Sw>Swmax"
                Text8(2).BackColor = ColorTranslator.FromOle(vbRed)
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Заданный шаг хомутов не превышает максимально допустимый" & vbCrLf
            End If
            If dsys5 <> 5 And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 92386

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем конструктивные требования пункта 10.3.13 Sw <= 0.5*h0 и Sw <= 30см" & vbCrLf
            ' Exceeding 0.5*h0 marks only Text5 red and leaves Text8(2) as it is. The 30 cm check
            ' below marks both.
            If qs > (qh0 / 2) Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Заданный шаг хомутов превышает значение 0.5*h0 =" & Format$(qh0 / 2, "0.0") & "см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Sw>0.5*h0=" & Format$(qh0 / 2, "0.0") & "см" & vbCrLf
                Text5.BackColor = ColorTranslator.FromOle(vbRed)
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие Sw <= 0.5*h0 выполняется" & vbCrLf
            End If

            If qs > 30 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Заданный шаг хомутов превышает значение 30см" & vbCrLf
                If b_otchet = True Then Text5.Text = Text5.Text & "Sw>30см" & vbCrLf
                Text8(2).Text = "Sw>30см"
                Text8(2).BackColor = ColorTranslator.FromOle(vbRed)
                Text5.BackColor = ColorTranslator.FromOle(vbRed)
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие Sw <= 30см выполняется" & vbCrLf
            End If

        End If

306:
        ' A conditional jump into the error block at label 5673, depending on dsys55 and the
        ' kcom/Command() test.
        If dsys55 <> 5 And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 5673
        ' In check mode with a result that is not red and no selection report, the given count and
        ' spacing are appended to the tables. They land on the option row prepared by the padding
        ' at label 3088.
        If efrf1.Checked = True And ColorTranslator.ToOle(Text5.BackColor) <> vbRed And strr = "" Then Text3.Text = Text3.Text & Format$(Val(kst3.Text), "0"): Text4.Text = Text4.Text & Format$(Val(shh.Text), "0")

307:
        ' Another conditional jump back to label 92386 when all of sys1 to sys4 are empty and the
        ' kcom/Command() test holds.
        If sys1 = "" And sys2 = "" And sys3 = "" And sys4 = "" And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo 92386
        ' After a selection, the user's original count and spacing texts are put back. The spacing
        ' in cm is rebuilt as the truncated |shh|/10. The chosen option is reselected and the form
        ' returns to selection mode with its inputs enabled.
        If strr <> "" Then


            kst3.Text = strr7
            shh.Text = strr7a
            If skot = 1 Then kot = 1
            Text1(12).Text = Format$(Fix(Math.Abs(Val(strr7a)) / 10), "0")
            Text1(21).Text = Format$(Val(strr7), "0")

            kop3 = 1

            Option3(kchp).Checked = True
            kop3 = 0
            Call Option3_CheckedChanged(Option3(kchp), New System.EventArgs)

            efrf.Checked = True
            kst4.Enabled = True
            jhy.Enabled = True
            efrf1.Checked = False
            podh1.Enabled = True
            podh2.Enabled = True
        End If
        ' When sys11 to sys44 are all empty and the kcom/Command() test holds, execution falls
        ' through into the error block; otherwise the method ends here.
        If sys11 = "" And sys22 = "" And sys33 = "" And sys44 = "" And (kcom > 6 And Command() <> "" Or Command() = "") Then
        Else
            Exit Sub
        End If

5673:
        ' The message box title includes ssoob. kpod = 1 is turned into -1, and any other kpod
        ' value is left unchanged.
        MsgBox("При выполнени вычислений на поперечное армирование возникла ошибка. Проверьте правильность исходных данных.", MsgBoxStyle.Exclamation, "Ошибка " & ssoob)
        If kpod = 1 Then kpod = -1
    End Sub
End Class
End Namespace
