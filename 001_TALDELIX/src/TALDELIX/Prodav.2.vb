' Runs the punching-shear check of a slab under a concentrated load and writes a step-by-step
' calculation report into R1. Results also go into the ratio boxes Text2, Text3 and Text8. The
' single routine caluuu reads inputs from this form's controls and from the balka form into shared
' fields such as qun, qum, qum1, quh0 and qurbt. It then branches on Option1 into a closed
' four-sided contour, a three-sided open contour (distance A1 to the edge), or a two-sided open
' contour (distances A1 and B1). Load cases with no moments are handed off to slu1 or slu2. Every
' path that produces ratios ends by calling ris_s. Failures report back through kerri, b_ng,
' istop, qeex, qeey and spole.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Class prodav
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Builds the whole report in one pass, using numbered labels and GoTo for every branch. The
    ''' order matters: the shared q* fields are loaded first, then optionally reduced by the load G,
    ''' then the contour geometry, then the moment ratios, then the ultimate forces. Later blocks
    ''' read values such as ur, wa, wb, fswult and rabs that earlier blocks left in locals.
    ''' </summary>
    Private Sub caluuu() 'расчет на продавливание
        ' Any runtime error, such as an invalid conversion or overflow, jumps to label 3039. That
        ' handler shows a message, sets istop = 1 and leaves through 2345, so the report stays as
        ' far as it got.
        On Error GoTo 3039
2299:
        ' Eccentricities are reset on every run because only the open-contour branches assign
        ' them. Without the reset, the negative-eccentricity warning near the end could fire on
        ' values left over from a previous scheme.
        qeex = 0 : qeey = 0
        ' The report is rebuilt from empty each time; every later step only appends to R1.Text.
        R1.Text = ""
        Dim ia2, ya, ly, lx, rabs1, mbbultq, mbaultq, rabs, wb, wa, fswult, ur As Single
        Dim wb2, wa2, ib2, yb, lgb, lga As Single
        Dim sch As String
        Dim ris1, ib1, md, ymax, y2, y1, e0, ia1, ris, rabs2, rabs0, mswbultq, mswaultq, uvv As Single
        Dim ik As Integer
        ' ak is a CR+LF pair, used as the line break throughout the report text.
        Dim ak As String = Chr(13) + Chr(10)
        ' icalu_ = 2 marks the check of the contour outside the reinforcement zone. Only the
        ' heading differs here, but further down the same value sends the result into Text8
        ' instead of Text2 and adds the extra moments qmdopa/qmdopb.
        If icalu_ = 2 Then
            R1.Text = R1.Text & ak & "<<Расчет на продавливание за пределами контура армирования>>" & ak & ak
        Else
            R1.Text = R1.Text & "<<Расчет на продавливание согласно требований" & ak
            R1.Text = R1.Text & "СП63.13330.2018 пункты 8.1.46...8.1.52>>" & ak & ak
        End If
        sys9 = sys8
        ' With transverse reinforcement on (Check3), the bar diameter in mm from Combo1 selects
        ' the area of one bar in cm2. For example, 12 gives 1.131, which is π·1.2²/4. A diameter
        ' not in this list leaves qs_d at whatever value it already held.
        If Check3.CheckState = 1 Then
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
        End If
        R1.Text = R1.Text & "Исходные данные :" & ak & ak
        If Check2.CheckState = 1 Then
            R1.Text = R1.Text & ak & ak
            R1.Text = R1.Text & "Рисунок. Схема" & ak & ak
        End If
        ' Echoes into the report the caption of each checked item m(1)..m(16) on the balka form,
        ' so the report lists whatever options were ticked there.
        For ik = 1 To 16
            If balka.m(ik).Checked Then
                R1.Text = R1.Text & balka.m(ik).Text & ak
            End If
        Next ik
        ' Rbt is printed here as typed on the balka form, in kg/cm2. The conversion to t/m2
        ' happens later, when qurbt is loaded.
        R1.Text = R1.Text & "Rbt = " & balka.Text1(6).Text & "кг/см2" & ak
        ' When Check5 is hidden or unticked, the loaded area is a rectangle A×B. Otherwise
        ' Text1(23) holds the diameter of a round column and Text1(24) is not reported.
        If (Not Check5.Visible) Or Check5.CheckState = 0 Then
            R1.Text = R1.Text & "Размер площадки приложения нагрузки А = " & Text1(23).Text & "м" & ak
            R1.Text = R1.Text & "Размер площадки приложения нагрузки B = " & Text1(24).Text & "м" & ak
        Else
            R1.Text = R1.Text & "Диаметр колонны D = " & Text1(23).Text & "м" & ak
        End If
        ' The edge distances appear in the report only for the schemes that use them: A1 alone for
        ' one option, A1 and B1 for the other.
        If _Option1_1.Checked Then R1.Text = R1.Text & "Расстояние до края плиты А1 = " & VB6.Format(Val(Text1(0).Text), "0.0##") & "м" & ak
        If _Option1_2.Checked Then
            R1.Text = R1.Text & "Расстояние до края плиты А1 = " & VB6.Format(Val(Text1(0).Text), "0.0##") & "м" & ak
            R1.Text = R1.Text & "Расстояние до края плиты В1 = " & VB6.Format(Val(Text1(1).Text), "0.0##") & "м" & ak
        End If
        R1.Text = R1.Text & "Рабочая высота элемента h = " & Text1(22).Text & "м" & ak & ak
        If Check2.CheckState = 1 Then
            R1.Text = R1.Text & ak & ak
            R1.Text = R1.Text & "Рисунок. Сечение" & ak & ak
        End If
        R1.Text = R1.Text & "Вертикальная сила N = " & Text27.Text & "т" & ak
        R1.Text = R1.Text & "Момент Ма = " & VB6.Format(Val(Text28.Text), "0.0##") & "тм" & ak
        R1.Text = R1.Text & "Момент Мb = " & VB6.Format(Val(Text29.Text), "0.0##") & "тм" & ak
        R1.Text = R1.Text & "Нагрузка, приложенная к противоположной грани" & ak
        R1.Text = R1.Text & "плиты, G = " & VB6.Format(Val(Text1(2).Text), "0.0##") & "т/м2" & ak & ak
        If Check3.CheckState = 1 Then
            R1.Text = R1.Text & "Шаг поперечной арматуры, a = " & VB6.Format(Val(Text9.Text), "0") & "мм" & ak
            R1.Text = R1.Text & "Шаг поперечной арматуры, b = " & VB6.Format(Val(Text7.Text), "0") & "мм" & ak
            R1.Text = R1.Text & "Rsw = " & Combo4.Text & "кг/см2" & ak & ak
        End If
        R1.Text = R1.Text & "Расчет :" & ak & ak
        If Check2.CheckState = 1 Then
            R1.Text = R1.Text & ak & ak
            R1.Text = R1.Text & "Рисунок. Схема продавливания" & ak & ak
        End If
        ' Rbt is entered in kg/cm2 and multiplied by 10 to get t/m2, because 1 kg/cm2 = 10 000
        ' kg/m2 = 10 t/m2. For example, 10.5 kg/cm2 becomes qurbt = 105 t/m2. All later products
        ' of qurbt with h (m) and u (m) are then in t/m and t.
        qurbt = Val(balka.Text1(6).Text) * 10
        ' The remaining inputs are read with Val, so empty or non-numeric boxes become 0. These
        ' are the working height h, loaded-area sides A and B, edge distances A1 and B1, force N
        ' and moments Ma and Mb. The values are stored in shared fields used by the whole method.
        quh0 = Val(Text1(22).Text)
        qua = Val(Text1(23).Text)
        qub = Val(Text1(24).Text)
        qua1 = Val(Text1(0).Text)
        qub1 = Val(Text1(1).Text)
        qun = Val(Text27.Text)
        qum = Val(Text28.Text)
        qum1 = Val(Text29.Text)
        ' Dispatch on the scheme. A closed contour with both moments zero is handed entirely to
        ' slu1. The moment-free open-contour cases go to slu2. When an extra moment qmdopa is
        ' present for icalu_ = 2 (or icalu_ = 3 with iprodt set), control jumps straight to 3399
        ' so that the moment is added to Ma.
        If Option1(0).Checked And Val(Text28.Text) = 0 And Val(Text29.Text) = 0 Then
            slu1()
            Exit Sub
        ElseIf Option1(1).Checked And icalu_ = 2 And qmdopa <> 0 Then
            GoTo 3399
        ElseIf Option1(2).Checked And icalu_ = 3 And qmdopa <> 0 And iprodt <> 0 Then
            GoTo 3399
        ElseIf Option1(1).Checked And icalu_ = 2 And Val(Text28.Text) = 0 And Val(Text29.Text) = 0 Then
            slu2()
            Exit Sub
        ElseIf (Option1(1).Checked Or iprodt <> 0) And Val(Text28.Text) = 0 And Val(Text29.Text) = 0 Then
            slu2()
            Exit Sub
        End If
        ' Only the closed-contour scheme Option1(0) continues below. Every other choice continues
        ' at 3100.
        If Not Option1(0).Checked Then GoTo 3100
        If Check5.Checked Then
            ' A round column of diameter D is replaced by a square of side 0.89·D for the area and
            ' moment formulas. The perimeter still uses the circle π·(D+h) on the real D. For
            ' example, D = 0.4 and h = 0.2 give A = B = 0.356 m and u = 3.1415·0.6 ≈ 1.885 m.
            qua = qua * 0.89
            qub = qua
            R1.Text = R1.Text & "Размер круглой площадки приводим к эквалентной квадратной:" & ak
            R1.Text = R1.Text & "Размер площадки приложения нагрузки А = 0.89*D =" & Format(qua, "0.000") & "м" & ak
            R1.Text = R1.Text & "Размер площадки приложения нагрузки B = 0.89*D =" & Format(qub, "0.000") & "м" & ak
            R1.Text = R1.Text & "Периметр контура расчетного поперечного сечения:" & ak
            ur = 3.1415 * (Val(Text1(23).Text) + quh0)
            R1.Text = R1.Text & "u = pi*(D+h) = " & VB6.Format(ur, "0.0##") & "м" & ak
        Else
            ' Perimeter of the closed rectangular contour drawn h/2 outside each face. For
            ' example, A = 0.4, B = 0.6 and h = 0.2 give u = 2·(0.4+0.6+0.4) = 2.8 m.
            ur = 2 * (qua + qub + 2 * quh0)
            R1.Text = R1.Text & "u = 2*(A+B+2*h) = " & VB6.Format(ur, "0.0##") & "м" & ak
        End If
        sys9 = sys8
        uvv = 0
        ' A distributed load G on the opposite face, acting inside the contour (A+h)×(B+h),
        ' relieves the punching force. For example, G = 2 t/m2 with A = B = 0.4 and h = 0.2 gives
        ' Fg = 2·0.6·0.6 = 0.72 t, which is subtracted from N.
        If Val(Text1(2).Text) > 0 Then
            R1.Text = R1.Text & "Сила, приложенная к противоположной грани плиты:" & ak
            uvv = Val(Text1(2).Text) * (qua + quh0) * (qub + quh0)
            R1.Text = R1.Text & "Fg = G*(A+h)*(B+h) = " & VB6.Format(uvv, "0.0##") & "т/м2" & ak
            qun = qun - uvv
            R1.Text = R1.Text & "Корректируем значение N = N - Fg = " & VB6.Format(qun, "0.0##") & "т" & ak
            ' A negative net force stops the calculation with kerri = 1. When the running assembly
            ' is named ndm_sys, it does so silently and also sets b_ng. Otherwise it shows a
            ' message box first.
            If qun < 0 Then
                If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                    kerri = 1 : b_ng = True : Exit Sub
                Else
                    If LCase(My.Application.Info.AssemblyName) <> "ndm_sys" Then MsgBox("Значение N с учетом давления G меньше нуля.", _
                              vbExclamation, "Расчет") : kerri = 1 : Exit Sub
                End If
            End If
        End If
        ' Ultimate force of the transverse bars, Fsw,ult = 0.8·Rsw·Ks·Asw. Rsw (kg/cm2) times Asw
        ' (cm2) gives kg, and /1000 gives tonnes. For example, Rsw = 2550, Ks = 20 and Asw = 0.503
        ' give 0.8·2550·20·0.503/1000 ≈ 20.52 t. The rod counts il and il1 and the offsets lxx and
        ' lyy are shared fields set before this method runs.
        If Check3.CheckState = 1 Then
            R1.Text = R1.Text & "Общее количество стержней:" & ak
            R1.Text = R1.Text & "Kso = " & VB6.Format(il, "0") & "шт." & ak
            R1.Text = R1.Text & "Количество расчетных стержней по контуру:" & ak
            R1.Text = R1.Text & "Ks = " & VB6.Format(il1, "0") & "шт." & ak
            R1.Text = R1.Text & "Расстояние от грани опоры размером А до первого ряда стержней " & VB6.Format(lxx, "0") & "мм" & ak
            R1.Text = R1.Text & "Расстояние от грани опоры размером B до первого ряда стержней " & VB6.Format(lyy, "0") & "мм" & ak
            R1.Text = R1.Text & "Площадь сечения одного стержня:" & ak
            R1.Text = R1.Text & "Asw = " & VB6.Format(qs_d, "0.0##") & "см2" & ak
            fswult = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000
            R1.Text = R1.Text & "Предельное усилие в поперечной арматуре (формула 8.91):" & ak
            R1.Text = R1.Text & "Fsw,ult = 0.8*Rsw*(Ks)*Asw= " & VB6.Format(fswult, "0.0##") & "т" & ak
        End If
        ' When the program has no command-line arguments, icalu_ is not 2, a loaded side exceeds
        ' 0.3 m, and dsyss is more than 1 away from Val(sys99), control moves to 92386 and skips
        ' the section moduli below.
        If Command() = "" And icalu_ <> 2 And ((qua - 0.00001 > 0.3 Or qub - 0.00001 > 0.3) And dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) Then GoTo 92386

        R1.Text = R1.Text & "Момент сопротивления Wa контура расчетного " & ak
        R1.Text = R1.Text & "поперечного сечения вычисляем по формуле 8.98:" & ak
        ' Section moduli of the closed contour about each axis. For example, A = 0.4, B = 0.6 and
        ' h = 0.2 give Wa = 0.6·(0.6/3+0.8) = 0.6 m2 and Wb = 0.8·(0.8/3+0.6) ≈ 0.693 m2.
        wa = (qua + quh0) * ((qua + quh0) / 3 + qub + quh0)
        R1.Text = R1.Text & "Wa = (A+h)*((A+h)/3+B+h) = " & VB6.Format(wa, "0.0###########") & "м2" & ak
        R1.Text = R1.Text & "Момент сопротивления Wb контура расчетного " & ak
        R1.Text = R1.Text & "поперечного сечения вычисляем по формуле 8.98:" & ak
        wb = (qub + quh0) * ((qub + quh0) / 3 + qua + quh0)
        R1.Text = R1.Text & "Wb = (B+h)*((B+h)/3+A+h) = " & VB6.Format(wb, "0.0###########") & "м2" & ak
        If Command() = "" And icalu_ <> 2 And ((qua > 0.3 Or qub > 0.3) And dsysss <> Val(sys999) And dsysss + 1 <> Val(sys999) And dsysss - 1 <> Val(sys999)) Then GoTo 101

        ' rabs is the contour stress from the moments, in t/m, with the same units as N/u. It is
        ' later either capped or added directly to N/u.
        rabs = qum / wa + qum1 / wb
        ' The cap on the moment term applies only when Check1 is ticked and there is no transverse
        ' reinforcement. The reinforced path has its own cap at label 10.
        If Check1.CheckState = 0 Or Check3.CheckState = 1 Then GoTo 10
92386:
        R1.Text = R1.Text & "Отношение 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
        R1.Text = R1.Text & "Значение Ma/Wa+Mb/Wb = " & VB6.Format(rabs, "0.0###########") & "т/м" & ak
        ' The moment contribution may not exceed half of N/u. For example, N = 50 t and u = 2.8 m
        ' give a limit of 8.93 t/m, so rabs = 10 is reduced to 8.93.
        If rabs <= 0.5 * qun / ur Then
            R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u выполняется" & ak
        Else
            R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u не выполняется" & ak
            R1.Text = R1.Text & "Принимаем Ma/Wa+Mb/Wb = 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
            rabs = 0.5 * qun / ur
        End If
10:
        ' Without transverse reinforcement the check is the concrete-only condition at 3111.
        ' Everything from here to 249 assumes Check3 is on.
        If Check3.CheckState <> 1 Then GoTo 3111
        R1.Text = R1.Text & "Fb,ult = Rbt*u*h = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
        ' Reinforcement may never be credited with more than the concrete's own resistance Fb,ult
        ' = Rbt·h·u. For example, 105·0.2·2.8 = 58.8 t, so a computed Fsw,ult of 70 t is reduced
        ' to 58.8 t.
        If fswult > qurbt * quh0 * ur Then
            fswult = qurbt * quh0 * ur
            R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
        End If
        ' Concrete moment capacities about each axis are Rbt·h·W, in t·m. These become the cap for
        ' the matching reinforcement moments below.
        mbaultq = qurbt * quh0 * wa
        mbbultq = qurbt * quh0 * wb
        R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Ма:" & ak
        R1.Text = R1.Text & "Mba,ult = Rbt*Wa*h = " & VB6.Format(mbaultq, "0.0##") & "тм" & ak
        R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Мb:" & ak
        R1.Text = R1.Text & "Mbb,ult = Rbt*Wb*h = " & VB6.Format(mbbultq, "0.0##") & "тм" & ak

        ' The reinforcement moment capacities are recomputed from Rsw, Ks and Asw and distributed
        ' by W/u. They are therefore not taken from the possibly capped fswult. Each is then
        ' limited to the concrete moment capacity in the same plane.
        mswaultq = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000 * wa / ur
        R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Ма:" & ak
        R1.Text = R1.Text & "Мswa,ult = 0.8*Rsw*(Ks)*Asw*Wa/u= " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
        mswbultq = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000 * wb / ur
        R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Мb:" & ak
        R1.Text = R1.Text & "Мswb,ult = 0.8*Rsw*(Ks)*Asw*Wb/u= " & VB6.Format(mswbultq, "0.0##") & "тм" & ak

        If mswaultq > mbaultq Then
            mswaultq = mbaultq
            R1.Text = R1.Text & "При Мswa,ult > Mba,ult принимаем Мswa,ult = Mba,ult = " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
        End If
        If mswbultq > mbbultq Then
            mswbultq = mbbultq
            R1.Text = R1.Text & "При Мswb,ult > Mbb,ult принимаем Мswb,ult = Mbb,ult = " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
        End If

        ' rabs1 is the moment utilization with reinforcement, Ma/(Mba+Mswa) + Mb/(Mbb+Mswb). Zero
        ' moments make it 0.
        rabs1 = qum / (mbaultq + mswaultq) + qum1 / (mbbultq + mswbultq)

        ' With Check1 ticked, rabs1 is capped at half of the force utilization N/(Fb,ult+Fsw,ult),
        ' mirroring the unreinforced cap on Ma/Wa+Mb/Wb.
        If Check1.CheckState = 0 Then GoTo 101
        R1.Text = R1.Text & "Отношение 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
        R1.Text = R1.Text & "Значение Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs1, "0.0###########") & ak
        If rabs1 <= 0.5 * qun / (qurbt * quh0 * ur + fswult) Then
            R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) выполняется" & ak
        Else
            R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) не выполняется" & ak
            R1.Text = R1.Text & "Принимаем Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
            rabs1 = 0.5 * qun / (qurbt * quh0 * ur + fswult)
        End If
101:
        ' Reinforcement weaker than a quarter of the concrete resistance is discarded. Fsw,ult is
        ' zeroed before the sum in 8.96, so that check then relies on concrete alone. The moment
        ' capacities are zeroed too, but rabs1 was already computed from them.
        If fswult < 0.25 * qurbt * quh0 * ur Then fswult = 0 : mswaultq = 0 : mswbultq = 0 : R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = Мswa,ult = Мswb,ult = 0" & ak

        R1.Text = R1.Text & "Выполняем проверку условия 8.96:" & ak
        ' Condition 8.96 is the force ratio plus the capped moment ratio, which must not exceed 1.
        ' This is the value later shown in Text3.
        rabs0 = qun / (qurbt * quh0 * ur + fswult) + rabs1
        R1.Text = R1.Text & "N/(Fb,ult+Fsw,ult)+Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs0, "0.0##") & " <= 1" & ak
        If 1.0 >= rabs0 Then
            R1.Text = R1.Text & "Условие выполняется." & ak
        Else
            R1.Text = R1.Text & "Условие не выполняется." & ak
        End If
        ' rabs2 is the concrete-only moment ratio, used for Text2 so the user sees how the slab
        ' would do without reinforcement. It is capped at half of N/Fb,ult when Check1 is ticked.
        rabs2 = qum / mbaultq + qum1 / mbbultq
        If Check1.CheckState = 0 Then GoTo 102
        If rabs2 <= 0.5 * qun / (qurbt * quh0 * ur) Then
        Else
            rabs2 = 0.5 * qun / (qurbt * quh0 * ur)
        End If
        ' Without command-line arguments and with dsys55 not 5, control jumps to 3399 before any
        ' result box is filled.
        If Command() = "" And dsys55 <> 5 Then GoTo 3399
102:
        ' Text2 receives the concrete-only utilization and Text3 the utilization with
        ' reinforcement. The OLE colours are BGR: &HFFFF& shows yellow for 0.9..1, &HFF00& green
        ' below 0.9, and &HFF& red above 1. For example, 0.95 stays yellow and 1.02 turns red.
        ris = qun / (qurbt * quh0 * ur) + rabs2
        Text2.Text = VB6.Format(ris, "0.0##")
        Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
        If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
        If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        ris = rabs0
        Text3.Text = VB6.Format(ris, "0.0##")
        Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
        If ris < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
        If ris > 1 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)

        ' ris_s runs only after the result boxes are filled. Every normal exit of this method goes
        ' through it, except the slu1/slu2 hand-offs and the negative-N exits.
        ris_s()
        Exit Sub

3111:
        ' Unreinforced closed contour. Without command-line arguments and with dsys5 not 5,
        ' control goes back to 92386 instead of checking 8.93.
        If Command() = "" And dsys5 <> 5 Then GoTo 92386

        ' Condition 8.93 is N/u + Ma/Wa + Mb/Wb ≤ Rbt·h. For example, N = 50 t, u = 2.8 m, rabs =
        ' 3 t/m, qurbt = 105 and h = 0.2 give 17.86+3 = 20.86 ≤ 21 t/m. The ratio is then 0.993,
        ' shown in yellow.
        R1.Text = R1.Text & "Выполняем проверку условия 8.93:" & ak
        R1.Text = R1.Text & "N/u+Ma/Wa+Mb/Wb = " & VB6.Format(qun / ur + rabs, "0.0######") & " <= Rbt*h = " & VB6.Format(qurbt * quh0, "0.0##") & "т/м" & ak
        If qun / ur + rabs <= qurbt * quh0 Then
            R1.Text = R1.Text & "Условие выполняется." & ak
        Else
            R1.Text = R1.Text & "Условие не выполняется." & ak
        End If
        If Command() = "" And (dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2) Then GoTo 92386

        ris = (qun / ur + rabs) / (qurbt * quh0)
        ' For the outside-contour run (icalu_ = 2), the ratio goes into Text8, leaving Text2 with
        ' the result of the inner check. Otherwise it goes into Text2.
        If icalu_ <> 2 Then
            Text2.Text = VB6.Format(ris, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        Else
            Text8.Text = VB6.Format(ris, "0.0##")
            Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        End If
        ' In a plain unreinforced run, the reinforcement box Text3 and the outside-contour box
        ' Text8 are blanked and greyed so that stale values from earlier runs are not shown.
        If icalu_ <> 2 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text3.Text = "" : Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text8.Text = ""

        ris_s()
        Exit Sub

3100:
        ' Open-contour schemes start here. Without command-line arguments, when dsys44 is not 4,
        ' or dsys77 is not 4 and the minute of ttime differs from the current minute by more than
        ' 5, control skips to label 11.
        If Command() = "" And (dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5) Then GoTo 11
        ' Iprodt nonzero forces this three-sided scheme even when Option1(1) is not selected.
        ' Otherwise only the two-sided scheme at 3005 remains.
        If Not (Option1(1).Checked Or iprodt <> 0) Then GoTo 3005
3399:
        sys9 = sys8
        ' For the outside-contour run, the extra moment from N's offset relative to the outer
        ' reinforcement contour is added to Ma before any ratio is formed.
        If icalu_ = 2 And qmdopa <> 0 Then
            If qmdopa <> 0 Then
                R1.Text = R1.Text & ak & "Дополнительный момента к Ма от смещения силы N" & ak
                R1.Text = R1.Text & "от оси симметрии внешнего контура армирования" & ak
                R1.Text = R1.Text & "Ma,d = " & VB6.Format(qmdopa, "0.0##") & "тм" & ak
                qum = qum + qmdopa
                R1.Text = R1.Text & "Пересчет значения Ма = Ma+Ma,d = " & VB6.Format(qum, "0.0##") & "тм" & ak
            End If
        End If
        ' ris holds the closed-contour result so that the open-contour result at 3003 can keep the
        ' larger of the two. It starts at 0 so a skipped closed check cannot dominate.
        ris = 0
        If Command() = "" And icalu_ <> 2 And ((qua - 0.00001 > 0.3 Or qub - 0.00001 > 0.3) And dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) Then GoTo 92386
        ' The closed contour is checked first only when the edge distance A1 exceeds h/2.
        ' Otherwise the four-sided contour would cross the slab edge, and only the open contour at
        ' 3003 is checked.
        If Not (qua1 > quh0 / 2) Then GoTo 3003
        If Val(Text1(2).Text) > 0 Then
            uvv = 0
            R1.Text = R1.Text & "Сила, приложенная к противоположной грани плиты:" & ak
            uvv = Val(Text1(2).Text) * (qua + quh0) * (qub + quh0)
            R1.Text = R1.Text & "Fg = G*(A+h)*(B+h) = " & VB6.Format(uvv, "0.0##") & "т/м2" & ak
            ' N is recomputed from the raw input rather than from qun. This keeps G from being
            ' subtracted twice when both the closed and the open checks run.
            qun = Val(Text27.Text) - uvv
            R1.Text = R1.Text & "Корректируем значение N = N - Fg = " & VB6.Format(qun, "0.0##") & "т" & ak
            If qun < 0 Then
                If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                    kerri = 1 : b_ng = True : Exit Sub
                Else
                    If LCase(My.Application.Info.AssemblyName) <> "ndm_sys" Then MsgBox("Значение N с учетом давления G меньше нуля.", _
                              vbExclamation, "Расчет") : kerri = 1 : Exit Sub
                End If
            End If
        End If
        If Command() = "" And icalu_ <> 2 And ((qua > 0.3 Or qub > 0.3) And dsysss <> Val(sys999) And dsysss + 1 <> Val(sys999) And dsysss - 1 <> Val(sys999)) Then GoTo 11
        ' The closed contour counts the reinforcement rods il1. The open contour later uses il2
        ' instead.
        If Check3.CheckState = 1 Then
            R1.Text = R1.Text & "Общее количество стержней:" & ak
            R1.Text = R1.Text & "Kso = " & VB6.Format(il, "0") & "шт." & ak
            R1.Text = R1.Text & "Количество расчетных стержней по замкнутому контуру:" & ak
            R1.Text = R1.Text & "Ks = " & VB6.Format(il1, "0") & "шт." & ak
            R1.Text = R1.Text & "Расстояние от грани опоры размером А до первого ряда стержней " & VB6.Format(lxx, "0") & "мм" & ak
            R1.Text = R1.Text & "Расстояние от грани опоры размером B до первого ряда стержней " & VB6.Format(lyy, "0") & "мм" & ak
            R1.Text = R1.Text & "Площадь сечения одного стержня:" & ak
            R1.Text = R1.Text & "Asw = " & VB6.Format(qs_d, "0.0##") & "см2" & ak
            fswult = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000
            R1.Text = R1.Text & "Предельное усилие в поперечной арматуре (формула 8.91):" & ak
            R1.Text = R1.Text & "Fsw,ult = 0.8*Rsw*(Ks)*Asw= " & VB6.Format(fswult, "0.0##") & "т" & ak
        End If
        ur = 2 * (qua + qub + 2 * quh0)
        R1.Text = R1.Text & "Периметр замкнутого контура расчетного поперечного сечения:" & ak
        R1.Text = R1.Text & "u = 2*(A+B+2*h) = " & VB6.Format(ur, "0.0##") & "м" & ak
        R1.Text = R1.Text & "Момент сопротивления Wa контура расчетного " & ak
        R1.Text = R1.Text & "поперечного сечения вычисляем по формуле 8.98:" & ak
        wa = (qua + quh0) * ((qua + quh0) / 3 + qub + quh0)
        R1.Text = R1.Text & "Wa = (A+h)*((A+h)/3+B+h) = " & VB6.Format(wa, "0.0###########") & "м2" & ak
        R1.Text = R1.Text & "Момент сопротивления Wb контура расчетного " & ak
        R1.Text = R1.Text & "поперечного сечения вычисляем по формуле 8.98:" & ak
        wb = (qub + quh0) * ((qub + quh0) / 3 + qua + quh0)
        R1.Text = R1.Text & "Wb = (B+h)*((B+h)/3+A+h) = " & VB6.Format(wb, "0.0###########") & "м2" & ak
        rabs = qum / wa + qum1 / wb
        ' Same cap of the moment term as in the closed scheme. It is skipped when Check1 is off or
        ' reinforcement is present.
        If Check1.CheckState = 0 Or Check3.CheckState = 1 Then GoTo 11
        R1.Text = R1.Text & "Отношение 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
        R1.Text = R1.Text & "Значение Ma/Wa+Mb/Wb = " & VB6.Format(rabs, "0.0###########") & "т/м" & ak
        If rabs <= 0.5 * qun / ur Then
            R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u выполняется" & ak
        Else
            R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u не выполняется" & ak
            R1.Text = R1.Text & "Принимаем Ma/Wa+Mb/Wb = 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
            rabs = 0.5 * qun / ur
        End If
11:
        ' With reinforcement, the same Fsw,ult cap, moment capacities and condition 8.96 as in the
        ' closed scheme are evaluated inline. The block then falls through to the open-contour
        ' check at 3003 instead of exiting.
        If Check3.CheckState = 1 Then
            R1.Text = R1.Text & "Fb,ult = Rbt*u*h = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
            If fswult > qurbt * quh0 * ur Then
                fswult = qurbt * quh0 * ur
                R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
            End If
            mbaultq = qurbt * quh0 * wa
            mbbultq = qurbt * quh0 * wb
            R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Ма:" & ak
            R1.Text = R1.Text & "Mba,ult = Rbt*Wa*h = " & VB6.Format(mbaultq, "0.0##") & "тм" & ak
            R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Мb:" & ak
            R1.Text = R1.Text & "Mbb,ult = Rbt*Wb*h = " & VB6.Format(mbbultq, "0.0##") & "тм" & ak
            mswaultq = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000 * wa / ur
            R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Ма:" & ak
            R1.Text = R1.Text & "Мswa,ult = 0.8*Rsw*(Ks)*Asw*Wa/u= " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
            mswbultq = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000 * wb / ur
            R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Мb:" & ak
            R1.Text = R1.Text & "Мswb,ult = 0.8*Rsw*(Ks)*Asw*Wb/u= " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
            If mswaultq > mbaultq Then
                mswaultq = mbaultq
                R1.Text = R1.Text & "При Мswa,ult > Mba,ult принимаем Мswa,ult = Mba,ult = " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
            End If
            If mswbultq > mbbultq Then
                mswbultq = mbbultq
                R1.Text = R1.Text & "При Мswb,ult > Mbb,ult принимаем Мswb,ult = Mbb,ult = " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
            End If
            rabs1 = qum / (mbaultq + mswaultq) + qum1 / (mbbultq + mswbultq)
            If Check1.CheckState = 0 Then GoTo 1011
            R1.Text = R1.Text & "Отношение 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
            R1.Text = R1.Text & "Значение Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs1, "0.0###########") & ak
            If rabs1 <= 0.5 * qun / (qurbt * quh0 * ur + fswult) Then
                R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) выполняется" & ak
            Else
                R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) не выполняется" & ak
                R1.Text = R1.Text & "Принимаем Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
                rabs1 = 0.5 * qun / (qurbt * quh0 * ur + fswult)
            End If
1011:
            If fswult < 0.25 * qurbt * quh0 * ur Then fswult = 0 : mswaultq = 0 : mswbultq = 0 : R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = Мswa,ult = Мswb,ult = 0" & ak
            R1.Text = R1.Text & "Выполняем проверку условия 8.96:" & ak
            rabs0 = qun / (qurbt * quh0 * ur + fswult) + rabs1
            R1.Text = R1.Text & "N/(Fb,ult+Fsw,ult)+Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs0, "0.0##") & " <= 1" & ak
            If 1.0 >= rabs0 Then
                R1.Text = R1.Text & "Условие выполняется." & ak & ak
            Else
                R1.Text = R1.Text & "Условие не выполняется." & ak & ak
            End If
            rabs2 = qum / mbaultq + qum1 / mbbultq
            If Check1.CheckState = 0 Then GoTo 1022
            If rabs2 <= 0.5 * qun / (qurbt * quh0 * ur) Then GoTo 1022
            rabs2 = 0.5 * qun / (qurbt * quh0 * ur)
1022:
            ' The closed-contour results fill Text2 and Text3 here. The open-contour check below
            ' may overwrite Text2 with a larger ratio.
            ris = qun / (qurbt * quh0 * ur) + rabs2
            Text2.Text = VB6.Format(ris, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            ris1 = rabs0
            Text3.Text = VB6.Format(ris1, "0.0##")
            Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris1 < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris1 > 1 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        Else
            ' Unreinforced closed check 8.93 for this scheme. Afterwards control continues to 3003
            ' so the open contour is also evaluated.
            R1.Text = R1.Text & "Выполняем проверку условия 8.93:" & ak
            R1.Text = R1.Text & "N/u+Ma/Wa+Mb/Wb = " & VB6.Format(qun / ur + rabs, "0.0######") & " <= Rbt*h = " & VB6.Format(qurbt * quh0, "0.0##") & "т/м" & ak
            If qun / ur + rabs <= qurbt * quh0 Then
                R1.Text = R1.Text & "Условие выполняется." & ak & ak
            Else
                R1.Text = R1.Text & "Условие не выполняется." & ak & ak
            End If
            ris = (qun / ur + rabs) / (qurbt * quh0)
            If icalu_ <> 2 Then
                Text2.Text = VB6.Format(ris, "0.0##")
                Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
                If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            Else
                Text8.Text = VB6.Format(ris, "0.0##")
                Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
                If ris < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                If ris > 1 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            End If
            If icalu_ <> 2 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text3.Text = "" : Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text8.Text = ""
        End If
3003:
        ' Without command-line arguments and with dsys5 not 5, control goes back to 92386 instead
        ' of building the open contour.
        If Command() = "" And dsys5 <> 5 Then GoTo 92386
        ' Three-sided open contour. Its two sides run from the free edge (A1+A+h/2 long) and its
        ' closed side is B+h. For example, A1 = 0.3, A = 0.4, B = 0.6 and h = 0.2 give Lx = 0.8,
        ' Ly = 0.8 and u = 2·0.8+0.8 = 2.4 m.
        lx = qua1 + qua + quh0 / 2
        R1.Text = R1.Text & "Значение Lx = A1+A+h/2 = " & VB6.Format(lx, "0.0##") & "м" & ak
        ly = qub + quh0
        R1.Text = R1.Text & "Значение Ly = B+h = " & VB6.Format(ly, "0.0##") & "м" & ak
        ur = 2 * lx + ly
        R1.Text = R1.Text & "Периметр незамкнутого контура расчетного поперечного сечения:" & ak
        R1.Text = R1.Text & "u = 2*Lx+Ly = " & VB6.Format(ur, "0.0##") & "м" & ak
        If Val(Text1(2).Text) > 0 Then
            uvv = 0
            R1.Text = R1.Text & "Сила, приложенная к противоположной грани плиты:" & ak
            ' The G area extends to the slab edge, so it is (A+h/2+A1)×(B+h). With the numbers
            ' above and G = 2, Fg = 2·0.8·0.8 = 1.28 t.
            uvv = Val(Text1(2).Text) * (qua + quh0 / 2 + qua1) * (qub + quh0)
            R1.Text = R1.Text & "Fg = G*(A+h/2+A1)*(B+h) = " & VB6.Format(uvv, "0.0##") & "т/м2" & ak
            qun = Val(Text27.Text) - uvv
            R1.Text = R1.Text & "Корректируем значение N = N - Fg = " & VB6.Format(qun, "0.0##") & "т" & ak
            If qun < 0 Then
                If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                    kerri = 1 : b_ng = True : Exit Sub
                Else
                    If LCase(My.Application.Info.AssemblyName) <> "ndm_sys" Then MsgBox("Значение N с учетом давления G меньше нуля.", _
                              vbExclamation, "Расчет") : kerri = 1 : Exit Sub
                End If
            End If
        End If
        ' Without command-line arguments and with dsys55 not 5, control jumps to 12. This skips
        ' the rod report and the geometry of Ia, e0 and Ib below.
        If Command() = "" And dsys55 <> 5 Then GoTo 12
        If Check3.CheckState = 1 Then
            R1.Text = R1.Text & "Общее количество стержней:" & ak
            R1.Text = R1.Text & "Kso = " & VB6.Format(il, "0") & "шт." & ak
            R1.Text = R1.Text & "Количество расчетных стержней по незамкнутому контуру:" & ak
            R1.Text = R1.Text & "Ks = " & VB6.Format(il2, "0") & "шт." & ak
            R1.Text = R1.Text & "Расстояние от грани опоры размером А до первого ряда стержней " & VB6.Format(lxx, "0") & "мм" & ak
            R1.Text = R1.Text & "Расстояние от грани опоры размером B до первого ряда стержней " & VB6.Format(lyy, "0") & "мм" & ak
            R1.Text = R1.Text & "Площадь сечения одного стержня:" & ak
            R1.Text = R1.Text & "Asw = " & VB6.Format(qs_d, "0.0##") & "см2" & ak
            fswult = 0.8 * Val(Combo4.Text) * il2 * qs_d / 1000
            R1.Text = R1.Text & "Предельное усилие в поперечной арматуре (формула 8.91):" & ak
            R1.Text = R1.Text & "Fsw,ult = 0.8*Rsw*(Ks)*Asw= " & VB6.Format(fswult, "0.0##") & "т" & ak
        End If
        ' Moment of inertia of the open contour about its centroid in the Ma plane. With Lx = Ly =
        ' 0.8 and u = 2.4: 0.512/3·(2·1.6²+0.64)/5.76 ≈ 0.1707 m3.
        ia1 = lx ^ 3 / 3 * (2 * (lx + ly) ^ 2 + lx * ly) / ur ^ 2
        R1.Text = R1.Text & "Момент инерции контура расчетного сечения в " & ak
        R1.Text = R1.Text & "плоскости Ма:" & ak
        R1.Text = R1.Text & "Ia = (Lx^3)*(2*(Lx+Ly)^2+Lx*Ly)/3/u/u = " & VB6.Format(ia1, "0.0###########") & "м3" & ak
        ' e0 is the distance from the contour centroid, measured from the free-edge fibre, to the
        ' load axis at A1+A/2. With Lx = Ly = 0.8 and u = 2.4: y1 = 0.8·1.6/2.4 ≈ 0.533. So e0 =
        ' 0.533−(0.3+0.2) ≈ 0.033 m, taken from the raw inputs Text1(0) and Text1(23).
        e0 = lx * (lx + ly) / ur - (Val(Text1(0).Text) + Val(Text1(23).Text) / 2)
        y1 = lx * (lx + ly) / ur
        R1.Text = R1.Text & "Расстояние от центра тяжести контура расчетного сечения" & ak
        R1.Text = R1.Text & "до волокна у свободного края плиты:" & ak
        R1.Text = R1.Text & "y = Lx*(Lx+Ly)/u = " & VB6.Format(y1, "0.0##") & "м" & ak
        y2 = lx * lx / ur
        R1.Text = R1.Text & "Расстояние от центра тяжести контура расчетного сечения" & ak
        R1.Text = R1.Text & "до волокна у противоположного края плиты:" & ak
        R1.Text = R1.Text & "y = Lx*Lx/u = " & VB6.Format(y2, "0.0##") & "м" & ak
        ' The larger centroid distance gives the smaller section modulus. In the example, y1 ≈
        ' 0.533 is chosen over y2 = 0.64/2.4 ≈ 0.267.
        ymax = y1
        If y2 > ymax Then ymax = y2
        R1.Text = R1.Text & "В расчет принимаем большее значение y = " & VB6.Format(ymax, "0.0##") & "м" & ak
        R1.Text = R1.Text & "Эксцентриситет сосредоточенной силы относительно центра" & ak
        R1.Text = R1.Text & "тяжести контура расчетного сечения:" & ak
        R1.Text = R1.Text & "e0 = Lx*(Lx+Ly)/u-(А/2+А1) = " & VB6.Format(e0, "0.0##") & "м" & ak
        ' qeex keeps the eccentricity in a shared field for use outside this method.
        qeex = e0
        ' The offset of N from the contour centroid adds Md = N·e0 to Ma. For example, N = 50 t
        ' and e0 = 0.033 m give Md ≈ 1.67 t·m.
        md = qun * e0
        R1.Text = R1.Text & "Дополнительный момент от внецентренного приложения N:" & ak
        R1.Text = R1.Text & "Md = N*e0 = " & VB6.Format(md, "0.0########") & "тм" & ak
        ' The Command1 caption encodes the direction of Ma. "< Направление Ma >" adds the absolute
        ' Md. "  Направление Ma >" adds the signed Md. Any other caption subtracts Md. The result
        ' is always taken as an absolute value.
        If Command1.Text = "< Направление Ma >" Then md = Math.Abs(md)
        If Command1.Text = "< Направление Ma >" Or Command1.Text = "  Направление Ma >" Then
            qum = Math.Abs(qum + md)
            R1.Text = R1.Text & "Корректируем значение Ma:" & ak
            R1.Text = R1.Text & "Ma = |Ma+Md| = " & VB6.Format(qum, "0.0########") & "тм" & ak
        Else
            qum = Math.Abs(qum - md)
            R1.Text = R1.Text & "Корректируем значение Ma:" & ak
            R1.Text = R1.Text & "Ma = |Ma-Md| = " & VB6.Format(qum, "0.0########") & "тм" & ak
        End If
        ' Moment of inertia in the Mb plane. With Lx = Ly = 0.8: 0.5·0.8·0.64+0.512/12 ≈ 0.2987
        ' m3, so Wb = 2·0.2987/0.8 ≈ 0.747 m2. Wa = Ia/y ≈ 0.1707/0.533 ≈ 0.32 m2.
        ib1 = 0.5 * lx * ly ^ 2 + ly ^ 3 / 12
        R1.Text = R1.Text & "Момент инерции контура расчетного сечения в плоскости Мb:" & ak
        R1.Text = R1.Text & "Ib = 0.5*Lx*Ly^2+(Ly^3)/12 = " & VB6.Format(ib1, "0.0###########") & "м3" & ak
        R1.Text = R1.Text & "Момент сопротивления Wa контура расчетного поперечного сечения:" & ak
        wa = ia1 / ymax
        R1.Text = R1.Text & "Wa = Ia/y = " & VB6.Format(wa, "0.0###########") & "м2" & ak
        R1.Text = R1.Text & "Момент сопротивления Wb контура расчетного " & ak
        R1.Text = R1.Text & "поперечного сечения вычисляем по формуле 8.98:" & ak
        wb = ib1 * 2 / ly
        R1.Text = R1.Text & "Wb = 2*Ib/Ly = " & VB6.Format(wb, "0.0###########") & "м2" & ak
        ' The moment term of the open contour uses the corrected Ma. It is capped at 0.5·N/u under
        ' the same conditions as the closed contour.
        rabs = qum / wa + qum1 / wb
        If Check1.CheckState = 0 Or Check3.CheckState = 1 Then GoTo 12
        R1.Text = R1.Text & "Отношение 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
        R1.Text = R1.Text & "Значение Ma/Wa+Mb/Wb = " & VB6.Format(rabs, "0.0###########") & "т/м" & ak
        If rabs <= 0.5 * qun / ur Then
            R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u выполняется" & ak
        Else
            R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u не выполняется" & ak
            R1.Text = R1.Text & "Принимаем Ma/Wa+Mb/Wb = 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
            rabs = 0.5 * qun / ur
        End If
12:
        ' Reinforced open contour, using the open-contour rod count il2. The steps match the
        ' closed scheme, but the final Text2 value is the larger of this result and the
        ' closed-contour ratio still held in ris.
        If Check3.CheckState = 1 Then
            R1.Text = R1.Text & "Fb,ult = Rbt*u*h = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
            If fswult > qurbt * quh0 * ur Then
                fswult = qurbt * quh0 * ur
                R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
            End If
            mbaultq = qurbt * quh0 * wa
            mbbultq = qurbt * quh0 * wb
            R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Ма:" & ak
            R1.Text = R1.Text & "Mba,ult = Rbt*Wa*h = " & VB6.Format(mbaultq, "0.0##") & "тм" & ak
            R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Мb:" & ak
            R1.Text = R1.Text & "Mbb,ult = Rbt*Wb*h = " & VB6.Format(mbbultq, "0.0##") & "тм" & ak
            mswaultq = 0.8 * Val(Combo4.Text) * il2 * qs_d / 1000 * wa / ur
            R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Ма:" & ak
            R1.Text = R1.Text & "Мswa,ult = 0.8*Rsw*(Ks)*Asw*Wa/u= " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
            mswbultq = 0.8 * Val(Combo4.Text) * il2 * qs_d / 1000 * wb / ur
            R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Мb:" & ak
            R1.Text = R1.Text & "Мswb,ult = 0.8*Rsw*(Ks)*Asw*Wb/u= " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
            If mswaultq > mbaultq Then
                mswaultq = mbaultq
                R1.Text = R1.Text & "При Мswa,ult > Mba,ult принимаем Мswa,ult = Mba,ult = " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
            End If
            If mswbultq > mbbultq Then
                mswbultq = mbbultq
                R1.Text = R1.Text & "При Мswb,ult > Mbb,ult принимаем Мswb,ult = Mbb,ult = " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
            End If
            rabs1 = qum / (mbaultq + mswaultq) + qum1 / (mbbultq + mswbultq)
            If Check1.CheckState = 0 Then GoTo 1012
            R1.Text = R1.Text & "Отношение 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
            R1.Text = R1.Text & "Значение Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs1, "0.0###########") & ak
            If rabs1 <= 0.5 * qun / (qurbt * quh0 * ur + fswult) Then
                R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) выполняется" & ak
            Else
                R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) не выполняется" & ak
                R1.Text = R1.Text & "Принимаем Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
                rabs1 = 0.5 * qun / (qurbt * quh0 * ur + fswult)
            End If
1012:
            If fswult < 0.25 * qurbt * quh0 * ur Then fswult = 0 : mswaultq = 0 : mswbultq = 0 : R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = Мswa,ult = Мswb,ult = 0" & ak
            R1.Text = R1.Text & "Выполняем проверку условия 8.96:" & ak
            rabs0 = qun / (qurbt * quh0 * ur + fswult) + rabs1
            R1.Text = R1.Text & "N/(Fb,ult+Fsw,ult)+Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs0, "0.0##") & " <= 1" & ak
            If 1.0 >= rabs0 Then
                R1.Text = R1.Text & "Условие выполняется." & ak
            Else
                R1.Text = R1.Text & "Условие не выполняется." & ak
            End If
            rabs2 = qum / mbaultq + qum1 / mbbultq
            If Check1.CheckState = 0 Then GoTo 1023
            If rabs2 <= 0.5 * qun / (qurbt * quh0 * ur) Then GoTo 1023
            rabs2 = 0.5 * qun / (qurbt * quh0 * ur)
1023:
            ' The governing concrete-only ratio is the maximum of the closed and open contour
            ' checks. Text3, however, shows only the open contour's 8.96 value.
            ris1 = qun / (qurbt * quh0 * ur) + rabs2
            If ris1 > ris Then ris = ris1
            Text2.Text = VB6.Format(ris, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            ris = rabs0
            Text3.Text = VB6.Format(ris, "0.0##")
            Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            ris_s()
            Exit Sub
        End If
        sys9 = sys8
        ' Without command-line arguments, when dsys4 is not 4, or dsys7 is not 4 and the minute of
        ' ttime differs from the current minute by more than 2, control jumps to 92386 before the
        ' open-contour 8.93 check.
        If Command() = "" And (dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2) Then GoTo 92386
        R1.Text = R1.Text & "Выполняем проверку условия 8.93:" & ak
        R1.Text = R1.Text & "N/u+Ma/Wa+Mb/Wb = " & VB6.Format(qun / ur + rabs, "0.0######") & " <= Rbt*h = " & VB6.Format(qurbt * quh0, "0.0##") & "т/м" & ak
        If qun / ur + rabs <= qurbt * quh0 Then
            R1.Text = R1.Text & "Условие выполняется." & ak & ak
        Else
            R1.Text = R1.Text & "Условие не выполняется." & ak & ak
        End If
        ' Under the command-line and dsys44/dsys77 conditions with the 5-minute margin, control
        ' jumps into the two-sided scheme at 6677 instead of filling the result boxes.
        If Command() = "" And (dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5) Then GoTo 6677
        ' The open-contour 8.93 ratio replaces ris only if it is larger than the closed-contour
        ' ratio from earlier. For example, 0.85 closed and 0.97 open show 0.97 in yellow.
        ris1 = (qun / ur + rabs) / (qurbt * quh0)
        If ris1 > ris Then ris = ris1
        If icalu_ <> 2 Then
            Text2.Text = VB6.Format(ris, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        Else
            Text8.Text = VB6.Format(ris, "0.0##")
            Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        End If
        If icalu_ <> 2 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text3.Text = "" : Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text8.Text = ""
        ris_s()
        Exit Sub

3005:
        ' Two-sided scheme. Any selection other than Option1(2) that reaches here has nothing left
        ' to compute and exits through 2345.
        If Not Option1(2).Checked Then GoTo 2345
6677:
        ' sch keeps a copy of the report text as it stood before the extra-moment lines are
        ' appended.
        sch = R1.Text
        sys9 = sys8
        ' For the outside-contour run, both extra moments from N's offset relative to the outer
        ' reinforcement contour are added to Ma and Mb.
        If icalu_ = 2 And (qmdopa <> 0 Or qmdopb <> 0) Then
            If qmdopa <> 0 Then
                R1.Text = R1.Text & ak & "Дополнительный момента к Ма от смещения силы N" & ak
                R1.Text = R1.Text & "от оси симметрии внешнего контура армирования" & ak
                R1.Text = R1.Text & "Ma,d = " & VB6.Format(qmdopa, "0.0##") & "тм" & ak
                qum = qum + qmdopa
                R1.Text = R1.Text & "Пересчет значения Ма = Ma+Ma,d = " & VB6.Format(qum, "0.0##") & "тм" & ak
            End If
            If qmdopb <> 0 Then
                R1.Text = R1.Text & ak & "Дополнительный момента к Мb от смещения силы N" & ak
                R1.Text = R1.Text & "от оси симметрии внешнего контура армирования" & ak
                R1.Text = R1.Text & "Mb,d = " & VB6.Format(qmdopb, "0.0##") & "тм" & ak
                qum1 = qum1 + qmdopb
                R1.Text = R1.Text & "Пересчет значения Мb = Mb+Mb,d = " & VB6.Format(qum1, "0.0##") & "тм" & ak
            End If
        End If
        ris = 0
        If Command() = "" And icalu_ <> 2 And ((qua - 0.00001 > 0.3 Or qub - 0.00001 > 0.3) And dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) Then GoTo 92386
        iuol = 0
        ' When both edge distances exceed h/2, a full closed contour fits inside the slab, so it
        ' is checked first and iuol records that it was. Otherwise only the two-sided open contour
        ' below is checked.
        If qua1 > quh0 / 2 And qub1 > quh0 / 2 Then
            iuol = 1
            If Val(Text1(2).Text) > 0 Then
                uvv = 0
                R1.Text = R1.Text & "Сила, приложенная к противоположной грани плиты:" & ak
                uvv = Val(Text1(2).Text) * (qua + quh0) * (qub + quh0)
                R1.Text = R1.Text & "Fg = G*(A+h)*(B+h) = " & VB6.Format(uvv, "0.0##") & "т/м2" & ak
                qun = Val(Text27.Text) - uvv
                R1.Text = R1.Text & "Корректируем значение N = N - Fg = " & VB6.Format(qun, "0.0##") & "т" & ak
                If qun < 0 Then
                    If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                        kerri = 1 : b_ng = True : Exit Sub
                    Else
                        If LCase(My.Application.Info.AssemblyName) <> "ndm_sys" Then MsgBox("Значение N с учетом давления G меньше нуля.", _
                                  vbExclamation, "Расчет") : kerri = 1 : Exit Sub
                    End If
                End If
            End If
            If Command() = "" And icalu_ <> 2 And ((qua > 0.3 Or qub > 0.3) And dsysss <> Val(sys999) And dsysss + 1 <> Val(sys999) And dsysss - 1 <> Val(sys999)) Then GoTo 10112
            If Check3.CheckState = 1 Then
                R1.Text = R1.Text & "Общее количество стержней:" & ak
                R1.Text = R1.Text & "Kso = " & VB6.Format(il, "0") & "шт." & ak
                R1.Text = R1.Text & "Количество расчетных стержней по замкнутому контуру:" & ak
                R1.Text = R1.Text & "Ks = " & VB6.Format(il1, "0") & "шт." & ak
                R1.Text = R1.Text & "Расстояние от грани опоры размером А до первого ряда стержней " & VB6.Format(lxx, "0") & "мм" & ak
                R1.Text = R1.Text & "Расстояние от грани опоры размером B до первого ряда стержней " & VB6.Format(lyy, "0") & "мм" & ak
                R1.Text = R1.Text & "Площадь сечения одного стержня:" & ak
                R1.Text = R1.Text & "Asw = " & VB6.Format(qs_d, "0.0##") & "см2" & ak
                fswult = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000
                R1.Text = R1.Text & "Предельное усилие в поперечной арматуре (формула 8.91):" & ak
                R1.Text = R1.Text & "Fsw,ult = 0.8*Rsw*(Ks)*Asw= " & VB6.Format(fswult, "0.0##") & "т" & ak
            End If
            ur = 2 * (qua + qub + 2 * quh0)
            R1.Text = R1.Text & "Периметр замкнутого контура расчетного поперечного сечения:" & ak
            R1.Text = R1.Text & "u = 2*(A+B+2*h) = " & VB6.Format(ur, "0.0##") & "м" & ak
            ' With no moments at all, the section moduli are not needed. The check reduces to N
            ' against the ultimate force at 3034.
            If qum = 0 And qum1 = 0 Then GoTo 3034
            R1.Text = R1.Text & "Момент сопротивления Wa контура расчетного " & ak
            R1.Text = R1.Text & "поперечного сечения вычисляем по формуле 8.98:" & ak
            wa = (qua + quh0) * ((qua + quh0) / 3 + qub + quh0)
            R1.Text = R1.Text & "Wa = (A+h)*((A+h)/3+B+h) = " & VB6.Format(wa, "0.0###########") & "м2" & ak
            R1.Text = R1.Text & "Момент сопротивления Wb контура расчетного " & ak
            R1.Text = R1.Text & "поперечного сечения вычисляем по формуле 8.98:" & ak
            wb = (qub + quh0) * ((qub + quh0) / 3 + qua + quh0)
            R1.Text = R1.Text & "Wb = (B+h)*((B+h)/3+A+h) = " & VB6.Format(wb, "0.0###########") & "м2" & ak
            rabs = qum / wa + qum1 / wb
            ' The moment cap applies only to the unreinforced case with Check1 ticked. The
            ' reinforced case continues at 13, and the unreinforced check follows at 3037.
            If Check1.CheckState = 0 Or Check3.CheckState = 1 Then GoTo 13
            R1.Text = R1.Text & "Отношение 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
            R1.Text = R1.Text & "Значение Ma/Wa+Mb/Wb = " & VB6.Format(rabs, "0.0###########") & "т/м" & ak
            If rabs <= 0.5 * qun / ur Then
                R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u выполняется" & ak
            Else
                R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u не выполняется" & ak
                R1.Text = R1.Text & "Принимаем Ma/Wa+Mb/Wb = 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
                rabs = 0.5 * qun / ur
            End If
13:
            ' Without reinforcement, the closed contour goes to condition 8.93 at 3037.
            If Check3.CheckState <> 1 Then GoTo 3037
            R1.Text = R1.Text & "Fb,ult = Rbt*u*h = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
            If fswult > qurbt * quh0 * ur Then
                fswult = qurbt * quh0 * ur
                R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
            End If
            mbaultq = qurbt * quh0 * wa
            mbbultq = qurbt * quh0 * wb
            R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Ма:" & ak
            R1.Text = R1.Text & "Mba,ult = Rbt*Wa*h = " & VB6.Format(mbaultq, "0.0##") & "тм" & ak
            R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Мb:" & ak
            R1.Text = R1.Text & "Mbb,ult = Rbt*Wb*h = " & VB6.Format(mbbultq, "0.0##") & "тм" & ak
            mswaultq = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000 * wa / ur
            R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Ма:" & ak
            R1.Text = R1.Text & "Мswa,ult = 0.8*Rsw*(Ks)*Asw*Wa/u= " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
            mswbultq = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000 * wb / ur
            R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Мb:" & ak
            R1.Text = R1.Text & "Мswb,ult = 0.8*Rsw*(Ks)*Asw*Wb/u= " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
            If mswaultq > mbaultq Then
                mswaultq = mbaultq
                R1.Text = R1.Text & "При Мswa,ult > Mba,ult принимаем Мswa,ult = Mba,ult = " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
            End If
            If mswbultq > mbbultq Then
                mswbultq = mbbultq
                R1.Text = R1.Text & "При Мswb,ult > Mbb,ult принимаем Мswb,ult = Mbb,ult = " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
            End If
            rabs1 = qum / (mbaultq + mswaultq) + qum1 / (mbbultq + mswbultq)
            If Check1.CheckState = 0 Then GoTo 10112
            R1.Text = R1.Text & "Отношение 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
            R1.Text = R1.Text & "Значение Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs1, "0.0###########") & ak
            If rabs1 <= 0.5 * qun / (qurbt * quh0 * ur + fswult) Then
                R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) выполняется" & ak
            Else
                R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) не выполняется" & ak
                R1.Text = R1.Text & "Принимаем Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
                rabs1 = 0.5 * qun / (qurbt * quh0 * ur + fswult)
            End If
10112:
            ' Weak reinforcement below 0.25·Fb,ult is dropped before 8.96, as in the other
            ' schemes.
            If fswult < 0.25 * qurbt * quh0 * ur Then fswult = 0 : mswaultq = 0 : mswbultq = 0 : R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = Мswa,ult = Мswb,ult = 0" & ak
            R1.Text = R1.Text & "Выполняем проверку условия 8.96:" & ak
            rabs0 = qun / (qurbt * quh0 * ur + fswult) + rabs1
            R1.Text = R1.Text & "N/(Fb,ult+Fsw,ult)+Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs0, "0.0##") & " <= 1" & ak
            If 1.0 >= rabs0 Then
                R1.Text = R1.Text & "Условие выполняется." & ak & ak
            Else
                R1.Text = R1.Text & "Условие не выполняется." & ak & ak
            End If
            rabs2 = qum / mbaultq + qum1 / mbbultq
            If Check1.CheckState = 0 Then GoTo 10220
            If rabs2 <= 0.5 * qun / (qurbt * quh0 * ur) Then GoTo 10220
            rabs2 = 0.5 * qun / (qurbt * quh0 * ur)
10220:
            ' These closed-contour ratios fill Text2 and Text3. Control then goes to 3033, where
            ' the two-sided open contour is also evaluated and may raise Text2.
            ris = qun / (qurbt * quh0 * ur) + rabs2
            Text2.Text = VB6.Format(ris, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            ris1 = rabs0
            Text3.Text = VB6.Format(ris1, "0.0##")
            Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris1 < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris1 > 1 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            GoTo 3033
3037:
            R1.Text = R1.Text & "Выполняем проверку условия 8.93:" & ak
            R1.Text = R1.Text & "N/u+Ma/Wa+Mb/Wb = " & VB6.Format(qun / ur + rabs, "0.0######") & " <= Rbt*h = " & VB6.Format(qurbt * quh0, "0.0##") & "т/м" & ak
            If qun / ur + rabs <= qurbt * quh0 Then
                R1.Text = R1.Text & "Условие выполняется." & ak & ak
            Else
                R1.Text = R1.Text & "Условие не выполняется." & ak & ak
            End If
            ' Unreinforced closed-contour ratio for the two-sided scheme. It is written to Text8
            ' instead of Text2 for the outside-contour run.
            ris = (qun / ur + rabs) / (qurbt * quh0)
            If icalu_ <> 2 Then
                Text2.Text = VB6.Format(ris, "0.0##")
                Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
                If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            Else
                Text8.Text = VB6.Format(ris, "0.0##")
                Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
                If ris < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                If ris > 1 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            End If
            If icalu_ <> 2 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text3.Text = "" : Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text8.Text = ""
            GoTo 3033
3034:
            ' Moment-free closed contour with reinforcement (condition 8.90). N is compared with
            ' Fb,ult + Fsw,ult, with Fsw,ult capped at Fb,ult and dropped when it is below a
            ' quarter of it. For example, Fb,ult = 58.8 t and Fsw,ult = 12 t: 12 < 14.7, so only
            ' 58.8 t counts.
            If Check3.CheckState = 1 Then
                R1.Text = R1.Text & "Fb,ult = Rbt*u*h = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
                If fswult > qurbt * quh0 * ur Then
                    fswult = qurbt * quh0 * ur
                    R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
                End If
                If fswult < 0.25 * qurbt * quh0 * ur Then
                    fswult = 0
                    If Command() = "" And dsys55 <> 5 Then GoTo 30221
                    R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = 0" & ak
                End If
                R1.Text = R1.Text & "Выполняем проверку условия 8.90:" & ak
                R1.Text = R1.Text & "N = " & VB6.Format(qun, "0.0##") & " <= Fb,ult+Fsw,ult = " & VB6.Format(qurbt * quh0 * ur + fswult, "0.0##") & "т" & ak
                If Command() = "" And dsys5 <> 5 Then GoTo 92386
                If qun <= qurbt * quh0 * ur + fswult Then
                    R1.Text = R1.Text & "Условие выполняется." & ak & ak
                Else
                    R1.Text = R1.Text & "Условие не выполняется." & ak & ak
                End If
                If Command() = "" And (dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2) Then GoTo 92386
                ' Text2 shows the concrete-only ratio N/Fb,ult, and Text3 the ratio against the
                ' combined resistance.
                ris = qun / (qurbt * quh0 * ur)
                Text2.Text = VB6.Format(ris, "0.0##")
                Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
                If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
                ris1 = qun / (qurbt * quh0 * ur + fswult)
                Text3.Text = VB6.Format(ris1, "0.0##")
                Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
                If ris1 < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                If ris1 > 1 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            Else
                ' Without command-line arguments, when dsys44 is not 4, or dsys77 is not 4 and the
                ' minute of ttime differs from the current minute by more than 5, control jumps to
                ' 30221 and skips condition 8.87.
                If Command() = "" And (dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5) Then GoTo 30221
                ' Moment-free unreinforced closed contour (condition 8.87), N ≤ Rbt·u·h. For
                ' example, 50 t against 105·2.8·0.2 = 58.8 t gives a ratio of 0.85, shown in
                ' green.
                R1.Text = R1.Text & "Выполняем проверку условия 8.87:" & ak
                R1.Text = R1.Text & "N = " & VB6.Format(qun, "0.0######") & " <= Rbt*u*h = " & VB6.Format(qurbt * ur * quh0, "0.0##") & "т/м" & ak
                If qun <= qurbt * ur * quh0 Then
                    R1.Text = R1.Text & "Условие выполняется." & ak & ak
                Else
                    R1.Text = R1.Text & "Условие не выполняется." & ak & ak
                End If
                ris = qun / (qurbt * ur * quh0)
                If icalu_ <> 2 Then
                    Text2.Text = VB6.Format(ris, "0.0##")
                    Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
                    If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                    If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
                Else
                    Text8.Text = VB6.Format(ris, "0.0##")
                    Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
                    If ris < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
                    If ris > 1 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
                End If
                If icalu_ <> 2 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text3.Text = "" : Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text8.Text = ""
            End If
3033:
        End If
        ' The two-sided open contour is always evaluated, whether or not the closed check above
        ' ran. ris still holds the closed-contour ratio, so the later maximum can compare the two.
        sys9 = sys8
        ' Without command-line arguments and with dsys5 not 5, control goes back to 92386 before
        ' the open contour is built.
        If Command() = "" And dsys5 <> 5 Then GoTo 92386
        ' The two-sided contour has one leg along each slab edge. For example, A1 = 0.3, A = 0.4,
        ' B1 = 0.3, B = 0.6 and h = 0.2 give Lx = 0.8, Ly = 1.0 and u = 1.8 m.
        lx = qua1 + qua + quh0 / 2
        R1.Text = R1.Text & "Значение Lx = A1+A+h/2 = " & VB6.Format(lx, "0.0##") & "м" & ak
        ly = qub1 + qub + quh0 / 2
        R1.Text = R1.Text & "Значение Ly = B1+B+h/2 = " & VB6.Format(ly, "0.0##") & "м" & ak
        ur = lx + ly
        R1.Text = R1.Text & "Периметр незамкнутого контура расчетного поперечного сечения:" & ak
        R1.Text = R1.Text & "u = Lx+Ly = " & VB6.Format(ur, "0.0##") & "м" & ak
        ' G acts on the rectangle from the slab corner to h/2 beyond the loaded area, so Lga·Lgb.
        ' With the numbers above and G = 2, Fg = 2·0.8·1.0 = 1.6 t.
        If Val(Text1(2).Text) > 0 Then
            uvv = 0
            R1.Text = R1.Text & "Вычисляем размер сторон площадки действия G:" & ak
            lga = qua + quh0 / 2 + qua1
            R1.Text = R1.Text & "Lga = A+h/2+A1 = " & VB6.Format(lga, "0.0##") & "м" & ak
            lgb = qub + quh0 / 2 + qub1
            R1.Text = R1.Text & "Lgb = B+h/2+B1 = " & VB6.Format(lgb, "0.0##") & "м" & ak
            R1.Text = R1.Text & "Сила, приложенная к противоположной грани плиты:" & ak
            R1.Text = R1.Text & "Fg = G*Lga*Lgb = " & VB6.Format(Val(Text1(2).Text) * lga * lgb, "0.0##") & "т/м2" & ak
            qun = Val(Text27.Text) - Val(Text1(2).Text) * lga * lgb
            R1.Text = R1.Text & "Корректируем значение N = N-Fg = " & VB6.Format(qun, "0.0##") & "т" & ak
            If qun < 0 Then
                If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                    kerri = 1 : b_ng = True : Exit Sub
                Else
                    If LCase(My.Application.Info.AssemblyName) <> "ndm_sys" Then MsgBox("Значение N с учетом давления G меньше нуля.", _
                              vbExclamation, "Расчет") : kerri = 1 : Exit Sub
                End If
            End If
        End If
        ' Without command-line arguments and with dsys55 not 5, control jumps to 30221. This skips
        ' the rod report, ya, Ia and the Ma correction.
        If Command() = "" And dsys55 <> 5 Then GoTo 30221
        If Check3.CheckState = 1 Then
            R1.Text = R1.Text & "Общее количество стержней:" & ak
            R1.Text = R1.Text & "Kso = " & VB6.Format(il, "0") & "шт." & ak
            R1.Text = R1.Text & "Количество расчетных стержней по незамкнутому контуру:" & ak
            R1.Text = R1.Text & "Ks = " & VB6.Format(il2, "0") & "шт." & ak
            R1.Text = R1.Text & "Расстояние от грани опоры размером А до первого ряда стержней " & VB6.Format(lxx, "0") & "мм" & ak
            R1.Text = R1.Text & "Расстояние от грани опоры размером B до первого ряда стержней " & VB6.Format(lyy, "0") & "мм" & ak
            R1.Text = R1.Text & "Площадь сечения одного стержня:" & ak
            R1.Text = R1.Text & "Asw = " & VB6.Format(qs_d, "0.0##") & "см2" & ak
            fswult = 0.8 * Val(Combo4.Text) * il2 * qs_d / 1000
            R1.Text = R1.Text & "Предельное усилие в поперечной арматуре (формула 8.91):" & ak
            R1.Text = R1.Text & "Fsw,ult = 0.8*Rsw*(Ks)*Asw= " & VB6.Format(fswult, "0.0##") & "т" & ak
        End If
        ' Centroid distance of the L-shaped contour from the free-edge fibre in the Ma plane. With
        ' the numbers above: ya = (0.32+0.8)/1.8 ≈ 0.622 m.
        ya = (lx * lx * 0.5 + lx * ly) / ur
        R1.Text = R1.Text & "Расстояние от центра тяжести контура расчетного" & ak
        R1.Text = R1.Text & "сечения в плоскости Ма до волокна у свободного" & ak
        R1.Text = R1.Text & "края плиты (формула 8.99):" & ak
        R1.Text = R1.Text & "ya = (Lx*Ly+0.5*Lx*Lx)/u = " & VB6.Format(ya, "0.0##") & "м" & ak
        ' Moment of inertia about that centroid, by the parallel-axis rule for the two legs. Here
        ' 0.512/12 + 0.8·0.222² + 1.0·0.178² ≈ 0.114 m3.
        ia2 = lx ^ 3 / 12 + lx * (ya - lx / 2) ^ 2 + ly * (lx - ya) ^ 2
        R1.Text = R1.Text & "Момент инерции контура расчетного сечения в плоскости Мa:" & ak
        R1.Text = R1.Text & "Ia = (Lx^3)/12+Lx*(ya-Lx/2)^2+Ly*(Lx-ya)^2 = " & VB6.Format(ia2, "0.0###########") & "м3" & ak
        ' The eccentricity of N in the Ma plane is the centroid distance minus the load axis
        ' position A1+A/2. In the example, 0.622−0.5 ≈ 0.122 m, stored in qeex.
        e0 = ya - (qua / 2 + qua1)
        qeex = e0
        R1.Text = R1.Text & "Эксцентриситет сосредоточенной силы относительно центра" & ak
        R1.Text = R1.Text & "тяжести контура расчетного сечения в плоскости Ма:" & ak
        R1.Text = R1.Text & "ea = ya-(А/2+А1) = " & VB6.Format(e0, "0.0##") & "м" & ak
        md = qun * e0
        ' Same Command1 caption rule as in the three-sided scheme. The sign of the added Mda
        ' follows the chosen Ma direction, and the corrected Ma is always non-negative.
        If Command1.Text = "< Направление Ma >" Then md = Math.Abs(md)
        R1.Text = R1.Text & "Дополнительный момент от внецентренного приложения N" & ak
        R1.Text = R1.Text & "в плоскости действия Ма:" & ak
        If Command1.Text = "< Направление Ma >" Or Command1.Text = "  Направление Ma >" Then
            R1.Text = R1.Text & "Mda = N*ea = " & VB6.Format(md, "0.0########") & "тм" & ak
            qum = Math.Abs(qum + md)
            R1.Text = R1.Text & "Корректируем значение Ma:" & ak
            R1.Text = R1.Text & "Ma = |Ma+Mda| = " & VB6.Format(qum, "0.0########") & "тм" & ak
        Else
            R1.Text = R1.Text & "Mda = N*ea = " & VB6.Format(md, "0.0########") & "тм" & ak
            qum = Math.Abs(qum - md)
            R1.Text = R1.Text & "Корректируем значение Ma:" & ak
            R1.Text = R1.Text & "Ma = |Ma-Mda| = " & VB6.Format(qum, "0.0########") & "тм" & ak
        End If
30221:
        ' Same construction in the Mb plane. With the numbers above: yb = (0.5+0.8)/1.8 ≈ 0.722 m
        ' and eb = 0.722−(0.3+0.3) ≈ 0.122 m, stored in qeey.
        yb = (ly * ly * 0.5 + lx * ly) / ur
        R1.Text = R1.Text & "Расстояние от центра тяжести контура расчетного" & ak
        R1.Text = R1.Text & "сечения в плоскости Мb до волокна у свободного" & ak
        R1.Text = R1.Text & "края плиты (формула 8.99):" & ak
        R1.Text = R1.Text & "yb = (Lx*Ly+0.5*Ly*Ly)/u = " & VB6.Format(yb, "0.0##") & "м" & ak
        ib2 = ly ^ 3 / 12 + ly * (yb - ly / 2) ^ 2 + lx * (ly - yb) ^ 2
        R1.Text = R1.Text & "Момент инерции контура расчетного сечения в плоскости Мb:" & ak
        R1.Text = R1.Text & "Ib = (Ly^3)/12+Ly*(yb-Ly/2)^2+Lx*(Ly-yb)^2 = " & VB6.Format(ib2, "0.0###########") & "м3" & ak
        e0 = yb - (qub / 2 + qub1)
        qeey = e0
        R1.Text = R1.Text & "Эксцентриситет сосредоточенной силы относительно центра" & ak
        R1.Text = R1.Text & "тяжести контура расчетного сечения в плоскости Мb:" & ak
        R1.Text = R1.Text & "eb = yb-(B/2+B1) = " & VB6.Format(e0, "0.0##") & "м" & ak
        ' A negative eccentricity in either plane triggers the edge-scheme reminder once per
        ' i_mdg. The box appears only when i_pole1 is not 3 or i_pole_n is nonzero. When spole is
        ' not empty and contains no "2", "2X" and/or "2Y" is appended.
        If (qeex < 0 Or qeey < 0) And i_mdg = 0 Then
            If i_pole1 <> 3 Or i_pole_n <> 0 Then MsgBox("При отрицательных значениях эксцентриситетов необходимо также выполнить проверку плиты по схеме 'край плиты'.", vbInformation, "Расчет")
            If spole <> "" And qeex < 0 And InStr(spole, "2") <= 0 And i_pole_n = 0 Then spole = spole & "2X"
            If spole <> "" And qeey < 0 And InStr(spole, "2") <= 0 And i_pole_n = 0 Then spole = spole & "2Y"
            i_mdg = 1
        End If
43461:
        ' Without command-line arguments, when dsys44 is not 4, or dsys77 is not 4 and the minute
        ' of ttime differs from the current minute by more than 5, control jumps to 14 and skips
        ' the Mb correction and the section moduli.
        If Command() = "" And (dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5) Then GoTo 14
        md = qun * e0
        R1.Text = R1.Text & "Дополнительный момент от внецентренного приложения N" & ak
        R1.Text = R1.Text & "в плоскости действия Мb:" & ak
        R1.Text = R1.Text & "Mdb = N*eb = " & VB6.Format(md, "0.0########") & "тм" & ak
        ' The Command2 caption sets the direction of Mb. "< Направление Мb >" adds the absolute
        ' Mdb. "< Направление Мb  " adds the signed Mdb. Any other caption subtracts it. The
        ' result is always non-negative.
        If Command2.Text = "< Направление Мb >" Then md = Math.Abs(md)
        If Command2.Text = "< Направление Мb >" Or Command2.Text = "< Направление Мb  " Then
            qum1 = Math.Abs(qum1 + md)
            R1.Text = R1.Text & "Корректируем значение Mb:" & ak
            R1.Text = R1.Text & "Mb = |Mb+Mdb| = " & VB6.Format(qum1, "0.0########") & "тм" & ak
        Else
            qum1 = Math.Abs(qum1 - md)
            R1.Text = R1.Text & "Корректируем значение Mb:" & ak
            R1.Text = R1.Text & "Mb = |Mb-Mdb| = " & VB6.Format(qum1, "0.0########") & "тм" & ak
        End If
30222:
        R1.Text = R1.Text & "Момент сопротивления Wa1 контура расчетного поперечного сечения:" & ak
        R1.Text = R1.Text & "(формула 8.98):" & ak
        ' The section modulus is taken at both extreme fibres and the smaller one is used. With Ia
        ' ≈ 0.114, ya ≈ 0.622 and Lx−ya ≈ 0.178, Wa1 ≈ 0.183 and Wa2 ≈ 0.640, so Wa ≈ 0.183 m2.
        wa = ia2 / ya
        R1.Text = R1.Text & "Wa1 = Ia/ya = " & VB6.Format(wa, "0.0###########") & "м2" & ak
        R1.Text = R1.Text & "Момент сопротивления Wa2 контура расчетного поперечного сечения:" & ak
        R1.Text = R1.Text & "(формула 8.98):" & ak
        wa2 = ia2 / (lx - ya)
        R1.Text = R1.Text & "Wa2 = Ia/(Lx-ya) = " & VB6.Format(wa2, "0.0###########") & "м2" & ak
        If wa2 < wa Then wa = wa2
        R1.Text = R1.Text & "Принимаем в расчет меньшее значение Wa = MIN(Wa1,Wa2) = " & VB6.Format(wa, "0.0###########") & "м2" & ak
        R1.Text = R1.Text & "Момент сопротивления Wb1 контура расчетного поперечного сечения:" & ak
        R1.Text = R1.Text & "(формула 8.98):" & ak
        ' Same minimum rule in the Mb plane, using yb and Ly−yb.
        wb = ib2 / yb
        R1.Text = R1.Text & "Wb1 = Ib/yb = " & VB6.Format(wb, "0.0###########") & "м2" & ak
        R1.Text = R1.Text & "Момент сопротивления Wb2 контура расчетного поперечного сечения:" & ak
        R1.Text = R1.Text & "(формула 8.98):" & ak
        wb2 = ib2 / (ly - yb)
        R1.Text = R1.Text & "Wb2 = Ib/(Ly-yb) = " & VB6.Format(wb2, "0.0###########") & "м2" & ak
        If wb2 < wb Then wb = wb2
        R1.Text = R1.Text & "Принимаем в расчет меньшее значение Wb = MIN(Wb1,Wb2) = " & VB6.Format(wb, "0.0###########") & "м2" & ak
        ' The moment term of the two-sided contour is capped at 0.5·N/u only for the unreinforced
        ' case with Check1 ticked.
        rabs = qum / wa + qum1 / wb
        If Check1.CheckState = 0 Or Check3.CheckState = 1 Then GoTo 14
        R1.Text = R1.Text & "Отношение 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
        R1.Text = R1.Text & "Значение Ma/Wa+Mb/Wb = " & VB6.Format(rabs, "0.0###########") & "т/м" & ak
        If rabs <= 0.5 * qun / ur Then
            R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u выполняется" & ak
        Else
            R1.Text = R1.Text & "Условие Ma/Wa+Mb/Wb <= 0.5*N/u не выполняется" & ak
            R1.Text = R1.Text & "Принимаем Ma/Wa+Mb/Wb = 0.5*N/u = " & VB6.Format(0.5 * qun / ur, "0.0###########") & "т/м" & ak
            rabs = 0.5 * qun / ur
        End If
        sys9 = sys8
14:
        ' Reinforced two-sided contour using rod count il2. The concrete-only ratio shown in Text2
        ' is the larger of this contour and the closed contour checked before. Text3 shows this
        ' contour's 8.96 value.
        If Check3.CheckState = 1 Then
            R1.Text = R1.Text & "Fb,ult = Rbt*u*h = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
            If fswult > qurbt * quh0 * ur Then
                fswult = qurbt * quh0 * ur
                R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 * ur, "0.0##") & "т" & ak
            End If
            mbaultq = qurbt * quh0 * wa
            mbbultq = qurbt * quh0 * wb
            R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Ма:" & ak
            R1.Text = R1.Text & "Mba,ult = Rbt*Wa*h = " & VB6.Format(mbaultq, "0.0##") & "тм" & ak
            R1.Text = R1.Text & "Предельный момент, воспринимаемый бетоном в плоскости Мb:" & ak
            R1.Text = R1.Text & "Mbb,ult = Rbt*Wb*h = " & VB6.Format(mbbultq, "0.0##") & "тм" & ak
            mswaultq = 0.8 * Val(Combo4.Text) * il2 * qs_d / 1000 * wa / ur
            R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Ма:" & ak
            R1.Text = R1.Text & "Мswa,ult = 0.8*Rsw*(Ks)*Asw*Wa/u= " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
            mswbultq = 0.8 * Val(Combo4.Text) * il2 * qs_d / 1000 * wb / ur
            R1.Text = R1.Text & "Предельный момент, воспринимаемый арматурой в плоскости Мb:" & ak
            R1.Text = R1.Text & "Мswb,ult = 0.8*Rsw*(Ks)*Asw*Wb/u= " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
            If mswaultq > mbaultq Then
                mswaultq = mbaultq
                R1.Text = R1.Text & "При Мswa,ult > Mba,ult принимаем Мswa,ult = Mba,ult = " & VB6.Format(mswaultq, "0.0##") & "тм" & ak
            End If
            If mswbultq > mbbultq Then
                mswbultq = mbbultq
                R1.Text = R1.Text & "При Мswb,ult > Mbb,ult принимаем Мswb,ult = Mbb,ult = " & VB6.Format(mswbultq, "0.0##") & "тм" & ak
            End If
            rabs1 = qum / (mbaultq + mswaultq) + qum1 / (mbbultq + mswbultq)
            If Check1.CheckState = 0 Then GoTo 10127
            R1.Text = R1.Text & "Отношение 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
            R1.Text = R1.Text & "Значение Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs1, "0.0###########") & ak
            If rabs1 <= 0.5 * qun / (qurbt * quh0 * ur + fswult) Then
                R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) выполняется" & ak
            Else
                R1.Text = R1.Text & "Условие Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) <= 0.5*N/(Fb,ult+Fsw,ult) не выполняется" & ak
                R1.Text = R1.Text & "Принимаем Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = 0.5*N/(Fb,ult+Fsw,ult) = " & VB6.Format(0.5 * qun / (qurbt * quh0 * ur + fswult), "0.0###########") & ak
                rabs1 = 0.5 * qun / (qurbt * quh0 * ur + fswult)
            End If
10127:
            If fswult < 0.25 * qurbt * quh0 * ur Then fswult = 0 : mswaultq = 0 : mswbultq = 0 : R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = Мswa,ult = Мswb,ult = 0" & ak
            R1.Text = R1.Text & "Выполняем проверку условия 8.96:" & ak
            rabs0 = qun / (qurbt * quh0 * ur + fswult) + rabs1
            R1.Text = R1.Text & "N/(Fb,ult+Fsw,ult)+Ma/(Mba,ult+Мswa,ult)+Mb/(Mbb,ult+Мswb,ult) = " & VB6.Format(rabs0, "0.0##") & " <= 1" & ak
            If 1.0 >= rabs0 Then
                R1.Text = R1.Text & "Условие выполняется." & ak
            Else
                R1.Text = R1.Text & "Условие не выполняется." & ak
            End If
            rabs2 = qum / mbaultq + qum1 / mbbultq
            If Check1.CheckState = 0 Then GoTo 10237
            If rabs2 <= 0.5 * qun / (qurbt * quh0 * ur) Then GoTo 10237
            rabs2 = 0.5 * qun / (qurbt * quh0 * ur)
10237:
            ris1 = qun / (qurbt * quh0 * ur) + rabs2
            If ris1 > ris Then ris = ris1
            Text2.Text = VB6.Format(ris, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            ris = rabs0
            Text3.Text = VB6.Format(ris, "0.0##")
            Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
            ris_s()
            Exit Sub
        End If
        ' Unreinforced two-sided contour (condition 8.93). The displayed ratio is again the
        ' maximum of this and the closed-contour ratio held in ris.
        R1.Text = R1.Text & "Выполняем проверку условия 8.93:" & ak
        R1.Text = R1.Text & "N/u+Ma/Wa+Mb/Wb = " & VB6.Format(qun / ur + rabs, "0.0######") & " <= Rbt*h = " & VB6.Format(qurbt * quh0, "0.0##") & "т/м" & ak
        If qun / ur + rabs <= qurbt * quh0 Then
            R1.Text = R1.Text & "Условие выполняется." & ak & ak
        Else
            R1.Text = R1.Text & "Условие не выполняется." & ak & ak
        End If
        ris1 = (qun / ur + rabs) / (qurbt * quh0)
        If ris1 > ris Then ris = ris1
        If icalu_ <> 2 Then
            Text2.Text = VB6.Format(ris, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        Else
            Text8.Text = VB6.Format(ris, "0.0##")
            Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
            If ris < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
            If ris > 1 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        End If
        If icalu_ <> 2 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text3.Text = "" : Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0) : Text8.Text = ""
        ris_s()
        Exit Sub

2345:
        ' Common exit for the end of the schemes and for the error handler. On Error GoTo 0 clears
        ' the handler before leaving.
        On Error GoTo 0
        Exit Sub
3039:
        ' Any runtime error in the calculation lands here. It shows a generic input-error message
        ' and sets istop = 1 so callers can tell the run stopped.
        MsgBox("Ошибка вычислений. Проверьте исходные данные.", vbCritical, "Ошибка")
        istop = 1
        GoTo 2345
    End Sub

End Class
End Namespace
