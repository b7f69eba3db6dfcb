' Checks whether a concrete section carries shear without designed transverse reinforcement. It
' appends a short summary to Text5 and, when kot = 1, a step-by-step report to Form3.R1. The
' inputs are shared form state: loads, Rbt in qrbt, width qb, effective depth qh0 in cm, and
' factors qfn22 and qfn2. The section must first pass Qmax < 2.5*Rbt*b*h0. It then takes either a
' check with a user-given C and Q, or a slab or beam check in which C is chosen by the code. The
' utilisation ratio goes to Text8(3), coloured red, yellow or green, and konstr = 1 is set only on
' the passing paths that end at metka3.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Namespace balka
Partial Class balka
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Along the way q, q55 and q11 are changed in place from kg/m to kg/cm, and qxop is made
    ''' absolute, so later readers of these fields see the changed values. qbu carries the highest
    ''' ratio found; it is overwritten with the failing ratio when a check fails.
    ''' </summary>
    Private Sub qqqw()
        Dim j, e As Short
        Dim cmax As Double
        Dim c As Double
        Dim safw As Single
        Dim qbu, qbu1, q1s As Double
        Dim qrass As String
        ' And binds tighter than Or, so the headers are skipped only when ssoob starts with
        ' "Плита" and qx equals 1.
        If VB.Left(ssoob, 5) <> "Плита" Or qx <> 1 And VB.Left(ssoob, 5) = "Плита" Then
            Text5.Text = Text5.Text & "MAX поперечная сила на опоре Qmax, кг - " & Str(Int(qx * 1000) / 1000) & vbCrLf
            ' Form3.R1 receives these lines only in report mode (kot = 1), with Combo1(1) hidden
            ' and the program started without command-line arguments.
            If kot = 1 And Combo1(1).Visible = False And Command() = "" Then
                Form3.R1.Text = Form3.R1.Text & vbCrLf & "MAX поперечная сила на опоре Qmax, кг - " & Str(Int(qx * 1000) / 1000) & vbCrLf
            End If
            If VB.Left(Command(), 4) <> "wall" Then
                Text5.Text = Text5.Text & "МАХ поперечная сила на расстоянии" & vbCrLf & " не менее h0 от опоры, кг - " & Str(Int(qxop * 1000) / 1000) & vbCrLf
            End If
            If kot = 1 And Combo1(1).Visible = False And Command() = "" Then
                Form3.R1.Text = Form3.R1.Text & "МАХ поперечная сила на расстоянии не менее h0 от опоры, кг - " & Str(Int(qxop * 1000) / 1000) & vbCrLf
            End If
        End If
        qxop = Abs(qxop)
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf
        If (ktr = 0 And krs <> 4) Or (ktr = 1 And Op6(1).Checked = True) Then
            Text5.Text = Text5.Text & "Нагрузка, кг/м: " & Str(Int(q * 1000) / 1000) & vbCrLf
        End If
        ' krs = 4 with ktr = 0 means a load that varies from q (q1) at the support to q55 (q2). It
        ' is replaced by a mean intensity near the support.
        If ktr = 0 And krs = 4 Then
            Text5.Text = Text5.Text & "Нагрузка (q1/q2), кг/м: " & Str(Int(q * 1000) / 1000) & "/" & Str(Int(q55 * 1000) / 1000) & vbCrLf
            cmax = 3 * qh0
            ' cmax is in cm and qL in metres, so cmax/100 converts C to metres. When half the span
            ' fits inside 3*h0, q is averaged over L/2: with q1 = 1000, q2 = 2000, L = 2 m and h0
            ' = 50, 1 <= 1.5 gives q = (1500 + 1000)/2 = 1250 kg/m.
            If qL / 2 <= cmax / 100 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем среднюю интенсивность нагрузки на участке L/2 от опоры" & vbCrLf
                q11 = q
                q = ((q + q55) * 0.5 + q) * 0.5
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "q=((q1+q2)*0.5+q1)*0.5=" & Format(q, "0.0") & "кг/м" & vbCrLf
                Text5.Text = Text5.Text & "Пересчет средней q=" & Format(q, "0.0") & "кг/м" & vbCrLf
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Cmax=3*h0=" & Format(cmax, "0.0") & "см" & vbCrLf
                q11 = q
                ' This is linear interpolation of the load at distance Cmax from the support. With
                ' q1 = 1000, q2 = 2000, L = 6 m and h0 = 50, Cmax = 150 cm, so q2' = 1.5*1000/6 +
                ' 1000 = 1250, and the average used is q = 1125 kg/m.
                q1s = cmax / 100 * (q55 - q) / qL + q
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем значение q2' c привязкой Сmax от опоры" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "q2'=Cmax*(q1-q2)/L+q=" & Format(q1s, "0.0") & "кг/м" & vbCrLf
                Text5.Text = Text5.Text & "q c привязкой Сmax от опоры " & Format(q1s, "0.0") & "кг/м" & vbCrLf
                q = (q11 + q1s) / 2
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем среднее значение q на участке Сmax" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "q=(q1+q2')/2=" & Format(q, "0.0") & "кг/м" & vbCrLf
                Text5.Text = Text5.Text & "Среднее значение q=(q1+q2')/2=" & Format(q, "0.0") & "кг/м" & vbCrLf
            End If
        End If
        ' This converts to kg/cm so that q*C works with C and h0 in cm. All three fields are
        ' divided on every call.
        q = q / 100
        q55 = q55 / 100
        q11 = q11 / 100
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "[Расчет бетонного сечения согласно требований СП63.13330.2018 п.8.1.33]" & vbCrLf & vbCrLf
        ' In ktr = 1 mode Qmax is taken directly from the input box instead of the computed value.
        If ktr = 1 Then qmax = Val(Text1(16).Text)
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем по формуле 8.57 условие Qmax < 2.5*" & "Rbt*b*h0" & sfn1 & sfn2 & "=" & Format(2.5 * qrbt * qb * qh0 * qfn22 * qfn2, "0.0") & "кг" & vbCrLf
        ' This is the upper bound on shear for a concrete-only section. With Rbt = 10, b = 20, h0
        ' = 30 and factors of 1, the limit is 15000 kg, and Qmax = 12000 gives qbu = 0.8.
        If qmax < 2.5 * qrbt * qb * qh0 * qfn22 * qfn2 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbCrLf
            Text5.Text = Text5.Text & "Qmax < 2.5*" & "Rbt*b*h0" & sfn1 & sfn2 & "=" & Format(2.5 * qrbt * qb * qh0 * qfn22 * qfn2, "0.0") & "кг" & vbCrLf
            qbu = qmax / (2.5 * qrbt * qb * qh0 * qfn22 * qfn2)
            GoTo metka1
        End If
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется" & vbCrLf
        Text5.Text = Text5.Text & "Qmax >= 2.5*" & "Rbt*b*h0" & sfn1 & sfn2 & "=" & Format(2.5 * qrbt * qb * qh0 * qfn22 * qfn2, "0.0") & "кг" & vbCrLf
        Text5.Text = Text5.Text & "Поперечное армирование по расчету!" & vbCrLf
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Поперечное армирование по расчету!" & vbCrLf
        ' When the factor product is zero, it is replaced by a tiny value so that the ratio can
        ' still be computed without dividing by zero. The printed limit still uses the unguarded
        ' product.
        safw = qfn22 * qfn2
        If safw = 0 Then safw = 0.0000001
        qbu = qmax / (2.5 * qrbt * qb * qh0 * safw)
        ' OLE colours are BGR, so &HFF is red, &HFF00 green and &HFFFF yellow.
        Text8(3).BackColor = ColorTranslator.FromOle(&HFF)
        Text8(3).Text = "Qb:" & Format(qbu, "0.00")
        ' A section that fails the upper bound skips every C check and leaves konstr unchanged.
        GoTo metka2
metka1:
        ' Val stops at the first non-numeric character, so an entry such as "60/1500" yields C =
        ' 60 cm here, while the part after the slash is parsed below as Q.
        If ktr = 1 And Op6(0).Checked = True And (Command4.Text = "Балка" Or ivn = 1) Then
            qc = Val(Text1(27).Text)
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Задаем значение С = " & Format(qc, "0.0") & "см" & vbCrLf
            If VB.Left(Command(), 4) <> "wall" Then
                Text5.Text = Text5.Text & "Заданное значение С=" & Format(qc, "0.0") & "см" & vbCrLf
            End If
            ' For beams, C is capped at 3*h0, with a 0.001 cm tolerance that absorbs rounding when
            ' the user enters exactly 3*h0. The message box is suppressed when kpod = 1.
            If qc > 3 * qh0 + 0.001 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С>3*h0 принимаем С = 3*h0 = " & Format(3 * qh0, "0.0") & "см" & vbCrLf
                Text5.Text = Text5.Text & "Так как С>3*h0 принимаем С = 3*h0 = " & Format(3 * qh0, "0.0") & "см" & vbCrLf
                qc = 3 * qh0
                If kpod <> 1 Then MsgBox("Внимание значение С было уменьшено до 3*h0 - проверьте правильность заданного значения Q1", vbInformation, "Расчет бетонного сечения без поперечки")
            End If
        End If
        ' Slabs use the tighter cap of 2.4*h0, and only when irejrpl = 0.
        If ktr = 1 And Op6(0).Checked = True And Command4.Text = "Плита" And irejrpl = 0 Then
            qc = Val(Text1(27).Text)
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Задаем значение С = " & Format(qc, "0.0") & "см" & vbCrLf
            Text5.Text = Text5.Text & "Заданное значение С=" & Format(qc, "0.0") & "см" & vbCrLf
            If qc > 2.4 * qh0 + 0.001 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Так как С>2.4*h0 принимаем С = 2.4*h0 = " & Format(2.4 * qh0, "0.0") & "см" & vbCrLf
                Text5.Text = Text5.Text & "Так как С>2.4*h0 принимаем С = 2.4*h0 = " & Format(2.4 * qh0, "0.0") & "см" & vbCrLf
                qc = 2.4 * qh0
                If kpod <> 1 Then MsgBox("Внимание значение С было уменьшено до 2.4*h0 - проверьте правильность заданного значения Q", vbInformation, "Расчет бетонного сечения без поперечки")
            End If
        End If
        ' Only when Op6(0) is chosen does the user-given C/Q pair replace the code's own choice of
        ' C.
        If ktr = 1 And Op6(0).Checked = True Then
            qrass = Text1(27).Text
            e = Len(qrass)
            ' Each pass removes the first character until a slash has been removed. Setting j = e
            ' then ends the loop, so "60/1500" leaves "1500". With no slash, every character is
            ' stripped and qras comes out 0.
            For j = 1 To e
                If VB.Left(qrass, 1) <> "/" Then
                    qrass = VB.Right(qrass, Len(qrass) - 1)
                Else
                    qrass = VB.Right(qrass, Len(qrass) - 1)
                    j = e
                End If
            Next j
            qras = Val(qrass)
            ' A zero Q exits through metka2, so the ratio and colour from the first check remain
            ' on Text8(3).
            If qras = 0 Then
                MsgBox("Задано нулевое значение расчетной поперечной силы!", vbCritical, "Ошибка в исходных данных")
                GoTo metka2
            End If
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетное значение силы в наклонном сечении с длиной проекции С от опоры Q=" & Format(qras, "0.0") & "кг" & vbCrLf
            Text5.Text = Text5.Text & "Расчетное значение силы Q = " & Format(qras, "0.0") & "кг" & vbCrLf
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем по формуле 8.57 условие Q <= 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & sfn2 & "/C=" & Format(1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc, "0.0") & "кг" & vbCrLf
            ' This is the concrete resistance at projection C, 1.5*Rbt*b*h0²*factors/C. Example:
            ' Rbt = 10, b = 20, h0 = 30, C = 60 and factors of 1 give 4500 kg.
            If qras <= 1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется - поперечное армирование по расчету не требуется" & vbCrLf
                ' For "svaya" runs, kcom chooses which transverse-steel result is zeroed because
                ' none is required.
                If VB.Left(Command(), 5) = "svaya" Then
                    If Module1.kcom = 1 Then qsfactqsw1 = 0
                    If Module1.kcom = 2 Then qsfactqsw2 = 0
                End If
                If VB.Left(Command(), 4) <> "wall" Then
                    Text5.Text = Text5.Text & "Q <= 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & "/C = " & Format(1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc, "0.0") & "кг" & vbCrLf
                End If
                If VB.Left(Command(), 4) = "wall" Then
                    Text5.Text = Text5.Text & "Q <= 0.5*" & "Rbt*b*h0" & sfn1 & sfn2 & " = " & Format(1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc, "0.0") & "кг" & vbCrLf
                End If
                If VB.Left(Command(), 4) <> "wall" Then
                    Text5.Text = Text5.Text & "Поперечное армирование  по расчету не требуется" & vbCrLf
                End If
                ' The final ratio is the larger of this check's ratio and the one from the
                ' 2.5*Rbt*b*h0 bound. It shows green at or below 0.9 and yellow above it.
                qbu1 = qras / (1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc)
                If qbu1 > qbu Then qbu = qbu1
                If qbu <= 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFF00)
                If qbu > 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFFFF)
                Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                GoTo metka3
            Else
                safw = qfn22 * qfn2
                If safw = 0 Then safw = 0.0000001
                qbu = qras / (1.5 * qrbt * qb * qh0 * qh0 * safw / qc)
                Text8(3).BackColor = ColorTranslator.FromOle(&HFF)
                Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                Text5.Text = Text5.Text & "Q > 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & "/C = " & Format(1.5 * qrbt * qb * qh0 * qh0 * qfn22 * qfn2 / qc, "0.0") & "кг" & vbCrLf
                Text5.Text = Text5.Text & "Поперечное армирование по расчету!" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется - поперечное армирование по расчету!" & vbCrLf
            End If
        ElseIf Command4.Text = "Плита" Then
            ' The 0.64 is (2.4/3)^2. Minimising 1.5*Rbt*b*h0^2*фn/C + q*C (фn = qfn22*qfn2) gives
            ' C = sqrt(1.5*Rbt*b*h0^2*фn/q). This C reaches 2.4*h0 when q = 1.5*Rbt*b*фn/5.76 =
            ' Rbt*b*фn/3.84. At or below that load C is capped; above it the minimum
            ' sqrt(6*Rbt*b*h0^2*q*фn) is used. Multiplying by 100 prints the kg/cm limit in kg/m.
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие q <= Rbt*b" & sfn1 & sfn2 & "/6/0.64 = " & Format(qrbt * qb * qfn22 * qfn2 / 6 / 0.64 * 100, "0.0") & "кг/м" & vbCrLf
            ' At or below this load, the optimal C would exceed 2.4*h0, so C is fixed and the
            ' linear form with q*C is used. Example: Rbt = 10, b = 100 and factors of 1 give 260.4
            ' kg/cm, printed as 26041.7 kg/m.
            If q <= qrbt * qb * qfn22 * qfn2 / 6 / 0.64 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbCrLf
                ' kfw = 9960 or a visible Combo1(1) forces C = 2.4*h0 regardless of span. The span
                ' in Text1(2) is in metres; *100 gives cm.
                If Val(Text1(2).Text) * 100 >= 2.4 * qh0 Or Combo1(1).Visible = True Or kfw = 9960 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем С = 2.4*h0 = " & Format(2.4 * qh0 * 10, "0") & "мм" & vbCrLf
                    c = 2.4 * qh0
                End If
                ' Both Ifs can fire when kfw = 9960 with a span under 2.4*h0 and Combo1(1) hidden.
                ' In that case this later assignment wins and C = L/2 in cm. Example: a 1.0 m span
                ' gives C = 50 cm.
                If Val(Text1(2).Text) * 100 < 2.4 * qh0 And Combo1(1).Visible = False Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем С = L/2 = " & Format(Val(Text1(2).Text) * 1000, "0") & "мм" & vbCrLf
                    c = Val(Text1(2).Text) * 100 / 2
                End If
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Сумма сосредоточенных сил возле опоры на участке (С) Рс = " & Format(qsosr, "0") & "кг" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем по формуле 8.57 условие Qmax <= 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & "/C+C*q+Pc = " & Format((1.5 * qrbt * qb * qfn2 * qfn22 * qh0 ^ 2 / c) + c * q + qsosr, "0.0") & "кг" & vbCrLf
                ' The resistance adds the concrete term, the distributed load over C (q in kg/cm
                ' times C in cm) and qsosr, the point loads within C. Qmax must not exceed this
                ' sum.
                If qmax <= (1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется - поперечное армирование по расчету не требуется" & vbCrLf
                    Text5.Text = Text5.Text & "Qmax <= 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & "/C+C*q+Pc = " & Format((1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr, "0.0") & "кг" & vbCrLf
                    Text5.Text = Text5.Text & "Поперечное армирование по расчету не требуется" & vbCrLf
                    ' The passing ratio is merged into qbu as the maximum, so the stricter of the
                    ' two checks sets the colour.
                    qbu1 = qmax / ((1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr)
                    If qbu1 > qbu Then qbu = qbu1
                    If qbu <= 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFF00)
                    If qbu > 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFFFF)
                    Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                    GoTo metka3
                End If
                safw = qfn22 * qfn2
                If safw = 0 Then safw = 0.0000001
                ' On failure qbu is overwritten rather than merged, and the field is coloured red.
                qbu = qmax / ((1.5 * qrbt * qb * safw * qh0 ^ 2 / c) + c * q + qsosr)
                Text8(3).BackColor = ColorTranslator.FromOle(&HFF)
                Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                Text5.Text = Text5.Text & " Qmax > 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & "/C+C*q+Pc = " & Format((1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr, "0.0") & "кг" & vbCrLf
                Text5.Text = Text5.Text & "Поперечное армирование по расчету!" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется - поперечное армирование по расчету!" & vbCrLf
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется" & vbCrLf
                ' The minimum over C of 1.5*Rbt*b*h0^2*фn/C + q*C is 2*sqrt(1.5*Rbt*b*h0^2*фn*q),
                ' which equals sqrt(6*Rbt*b*h0^2*q*фn).
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Qmax " & "<= корень(6*" & "Rbt*b*h0*h0*q" & sfn1 & sfn2 & ") = " & Format(Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") & "кг" & vbCrLf
                ' Here the optimal C is below the cap, so the minimum of the resistance over C is
                ' used. qsosr is not included in this form.
                If qmax <= Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2) Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется - поперечное армирование по расчету не требуется" & vbCrLf
                    Text5.Text = Text5.Text & "Qmax " & "<= корень(6*" & "Rbt*b*h0*h0*q" & sfn1 & sfn2 & ") = " & Format(Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") & "кг" & vbCrLf
                    Text5.Text = Text5.Text & "Поперечное армирование по расчету не требуется" & vbCrLf
                    ' The ratio of Qmax to the minimised resistance is merged into qbu the same
                    ' way as in the capped-C branch.
                    qbu1 = qmax / Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2)
                    If qbu1 > qbu Then qbu = qbu1
                    If qbu <= 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFF00)
                    If qbu > 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFFFF)
                    Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                    GoTo metka3
                End If
                safw = qfn22 * qfn2
                If safw = 0 Then safw = 0.0000001
                qbu = qmax / Sqrt(6 * qrbt * qb * qh0 * qh0 * q * safw)
                Text8(3).BackColor = ColorTranslator.FromOle(&HFF)
                Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                Text5.Text = Text5.Text & "Qmax > корень(6*" & "Rbt*b*h0*h0*q" & sfn2 & ") = " & Format(Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") & "кг" & vbCrLf
                Text5.Text = Text5.Text & "Поперечное армирование по расчету!" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется - поперечное армирование по расчету!" & vbCrLf
            End If
        ElseIf Command4.Text = "Балка" Or ivn = 1 Then
            ' For beams the cap is 3*h0. Setting sqrt(1.5*Rbt*b*h0²*фn/q) = 3*h0 gives q =
            ' Rbt*b*фn/6, which is why there is no 0.64 factor here. Multiplying by 100 prints the
            ' limit in kg/m.
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие q <= Rbt*b" & sfn1 & sfn2 & "/6 = " & Format(qrbt * qb * qfn22 * qfn2 / 6 * 100, "0.0") & "кг/м" & vbCrLf
            If q <= qrbt * qb * qfn22 * qfn2 / 6 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbCrLf
                ' kfw = 9960 or a visible Combo1(1) forces C = 3*h0 regardless of span.
                If Val(Text1(2).Text) * 100 >= 3 * qh0 Or Combo1(1).Visible = True Or kfw = 9960 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем С = 3*h0 = " & Format(3 * qh0 * 10, "0") & "мм" & vbCrLf
                    c = 3 * qh0
                End If
                ' As with slabs, both Ifs can run when kfw = 9960 and the span is under 3*h0. The
                ' later assignment sets C = L/2. Example: span 1.2 m, h0 = 50 gives C = 60 cm,
                ' printed as 600 mm.
                If Val(Text1(2).Text) * 100 < 3 * qh0 And Combo1(1).Visible = False Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Принимаем С = L/2 = " & Format(Val(Text1(2).Text) / 2 * 1000, "0") & "мм" & vbCrLf
                    c = Val(Text1(2).Text) * 100 / 2
                End If
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Сумма сосредоточенных сил возле опоры на участке (С) Рс = " & Format(qsosr, "0") & "кг" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем по формуле 8.57 условие Qmax <= 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & "/C+C*q+Pc = " & Format((1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr, "0.0") & "кг" & vbCrLf
                ' This is the same summed resistance as for slabs, with C taken from the beam rule
                ' above.
                If qmax <= (1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется - поперечное армирование по расчету не требуется" & vbCrLf
                    Text5.Text = Text5.Text & "Qmax <= 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & "/C+C*q+Pc = " & Format((1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr, "0.0") & "кг" & vbCrLf
                    Text5.Text = Text5.Text & "Поперечное армирование по расчету не требуется" & vbCrLf
                    qbu1 = qmax / ((1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr)
                    If qbu1 > qbu Then qbu = qbu1
                    If qbu <= 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFF00)
                    If qbu > 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFFFF)
                    Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                    GoTo metka3
                End If
                safw = qfn22 * qfn2
                If safw = 0 Then safw = 0.0000001
                ' The factor guard applies only to the ratio. The printed limit and the comparison
                ' above still use qfn22*qfn2 unchanged.
                qbu = qmax / ((1.5 * qrbt * qb * safw * qh0 ^ 2 / c) + c * q + qsosr)
                Text8(3).BackColor = ColorTranslator.FromOle(&HFF)
                Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                Text5.Text = Text5.Text & "Qmax > 1.5*" & "Rbt*b*h0*h0" & sfn1 & sfn2 & "/C+C*q+Pc = " & Format((1.5 * qrbt * qb * qfn22 * qfn2 * qh0 ^ 2 / c) + c * q + qsosr, "0.0") & "кг" & vbCrLf
                Text5.Text = Text5.Text & "Поперечное армирование по расчету!" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется - поперечное армирование по расчету!" & vbCrLf
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Qmax " & "<= корень(6*" & "Rbt*b*h0*h0*q" & sfn1 & sfn2 & ") = " & Format(Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") & "кг" & vbCrLf
                ' This is the minimum over C of the concrete term plus q*C, used when q exceeds
                ' Rbt*b*фn/6.
                If qmax <= Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2) Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка выполняется - поперечное армирование по расчету не требуется" & vbCrLf
                    Text5.Text = Text5.Text & "Qmax " & "<= корень(6*" & "Rbt*b*h0*h0*q" & sfn1 & sfn2 & ") = " & Format(Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") & "кг" & vbCrLf
                    Text5.Text = Text5.Text & "Поперечное армирование по расчету не требуется" & vbCrLf
                    ' The ratio is merged into qbu as a maximum. Any value above 0.9 turns the
                    ' field yellow even though the check has passed.
                    qbu1 = qmax / Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2)
                    If qbu1 > qbu Then qbu = qbu1
                    If qbu <= 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFF00)
                    If qbu > 0.9 Then Text8(3).BackColor = ColorTranslator.FromOle(&HFFFF)
                    Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                    GoTo metka3
                End If
                safw = qfn22 * qfn2
                If safw = 0 Then safw = 0.0000001
                qbu = qmax / Sqrt(6 * qrbt * qb * qh0 * qh0 * q * safw)
                Text8(3).BackColor = ColorTranslator.FromOle(&HFF)
                Text8(3).Text = "Qb:" & Format(qbu, "0.00")
                Text5.Text = Text5.Text & "Qmax > корень(6*" & "Rbt*b*h0*h0*q" & sfn1 & sfn2 & ") = " & Format(Sqrt(6 * qrbt * qb * qh0 * qh0 * q * qfn22 * qfn2), "0.0") & "кг" & vbCrLf
                Text5.Text = Text5.Text & "Поперечное армирование по расчету!" & vbCrLf
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверка не выполняется - поперечное армирование по расчету!" & vbCrLf
            End If
        End If
' Failing paths, and cases where no branch applies (ktr = 1 without Op6(0) and neither a slab nor
' a beam with ivn = 1), exit here without touching konstr.
metka2:
        Exit Sub
' Only the passing branches jump here. konstr = 1 marks that no transverse reinforcement is
' required by calculation.
metka3:
        konstr = 1

    End Sub
End Class
End Namespace
