' Checks a reinforced-concrete section for crack formation and, when cracking is expected, for
' long-term and short-term crack width, writing each step of the arithmetic into a report. The
' single routine rastre on the balka form reads geometry, reinforcement and strengths from form
' controls. It passes intermediate values to helper routines through shared class fields such as
' qared1, qasprv1, qsred1, qired, qyt and qls, so the order of its calls matters. After the
' cracking moment Mcrc, it finds the steel stress, the tension-zone height, the crack spacing, the
' coefficient Ws and the crack width, then compares the width with an allowed limit. Results
' appear as coloured status boxes with ratios, and failures are counted in kpaptr.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' rastre takes no arguments and returns nothing. All input comes from the form's controls and
    ''' class-level fields. Results go back into shared fields (qmcrcf1, qmcrc1, qkitr, qkitr1,
    ''' qfm1…qfm5, kpaptr), the status boxes Text23 and Text24, the summary Text5 when b_otchet is
    ''' set, and the detailed report Form3.R1 when kot is 1. It returns at once for a zero qh, or in
    ''' axial-force mode when the moment is negligible and the axial force is not tensile, because
    ''' such a section has nothing to crack.
    ''' </summary>
    Private Sub rastre()
        Dim h As Single
        ' iprt guards the failure counter kpaptr. A failure branch bumps kpaptr only while iprt is
        ' 0, then sets iprt to 1, so several failures in one stage add a single count.
        Dim iprt As Short
        ' Определение трещинообразования и раскрытия трещин
        If (qh = 0 Or (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qm <= 1 And qdsvn >= 0) Then Exit Sub
        ' In the guard just above, And binds tighter than Or. That makes "kwall1 = 1 Or (command
        ' line starts with "svaya" And kcom < 3)" one group, called axial-force mode in these
        ' comments. For example, kwall1 = 1, qm = 0.5, qdsvn = 0 returns early, while qdsvn = −100
        ' goes on to the tension branch. From here on any runtime exception jumps to the message
        ' box. Dividing a Double by zero does not raise an exception; it yields Infinity or NaN,
        ' which flows into the printed values.
        On Error GoTo 5667
        Dim i_ As Short, j_ As Short
        ' Local Doubles start at 0 on every call. A quantity that the chosen branch never assigns
        ' enters later formulas as 0. Examples are mcrc in the pure-tension branch and Gcrc and
        ' Gsl in the bending branch.
        Dim salfa_ As Double, sgamma As Double, yd_ As Double, mu As Double, A1 As Double, k_l22 As Double
        Dim As_ As Double, iw As Double, Abt As Double, A_s As Double, yt As Double, zs As Double, R4 As Double, B_1 As Double, Y1_ As Double
        Dim ared As Double, sred As Double, asprn As Double, asprv As Double, wpl As Double, w_pl As Double, e_yadra As Double, mcrc As Double
        Dim h0 As Double, C1 As Double, alc As Double, Ml As Double, gs As Double, Gcrc As Double, Gsl As Double, a_crc As Double, alfar As Double
        Dim s As String, alfar1 As String, qe As String, qdsv As String

        ' This is the area of qrkn bars of diameter qrdn, n·π·d²/4, with π taken as 3.1415. With 4
        ' bars of 1.6 cm it gives 4·2.56/4·3.1415 ≈ 8.04 cm². qrdn is also the diameter in the ls
        ' bound 10·ds further down, so diameters are in centimetres.
        asprn = qrkn * qrdn ^ 2 / 4 * 3.1415 ' Площадь сечения продольной растянутой арматуры
        asprv = qrkv * qrdv ^ 2 / 4 * 3.1415 ' Площадь сечения продольной сжатой арматуры
        '------------------------------------------------------------
        qasprv1 = asprv
        ' asprv goes to kot_2 through qasprv1 and is read back afterwards. Whatever kot_2 leaves
        ' in qasprv1 therefore replaces the compressed-steel area for the rest of the routine.
        Call kot_2()
        asprv = qasprv1
        '------------------------------------------------------------
        ' Приведенная площадь сечения
        qb = Val(Text1(1).Text) * 100 ' ширина сечения, см
        ' Example: les = 2,000,000 and Text20 = 300,000 give qalf ≈ 6.67. The same les is the
        ' divisor Es in both crack-width formulas, so its units must match the stresses used
        ' there.
        qalf = les / Val(Text20.Text) 'коэф. приведения арм к бетону
        ' qared1 is cleared before dvut_a so it can act as a flag. If dvut_a leaves it at 0, the
        ' gross area stays the rectangle b·h in cm²; any nonzero value it writes replaces the
        ' rectangle. For example, 0.3 m by 0.5 m gives 30·50 = 1500 cm².
        qared1 = 0
        qared2 = (Val(Text1(0).Text) * 100 * Val(Text1(1).Text) * 100)
        Call dvut_a()
        If qared1 <> 0 Then qared2 = qared1
        ' The reduced area adds both reinforcement layers, scaled by the modular ratio. Example:
        ' 1500 + (8.04 + 4.02)·6.67 ≈ 1580.4 cm².
        ared = qared2 + asprn * qalf + asprv * qalf
        ' These assignments hand the modular ratio, both steel areas, the reduced area and the
        ' moment to kot_3 through shared fields. The first moment of the reduced section comes
        ' back in qsred1, which is read right after the call.
        qalf1 = qalf
        qasprn1 = asprn
        qasprv1 = asprv
        qared1 = ared
        qm_1 = qm
        Call kot_3()
        sred = qsred1
        ' Определение расстояния от наиболее растянутого волокна бетона до центра тяжести приведенного сечения:
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расстояние от наиболее растянутого волокна бетона до центра тяжести приведенного сечения:" & vbNewLine

        ' qyt is the centroid height above the most tensioned fibre, Sred/Ared. For a plain 30×50
        ' cm rectangle, Sred = 30·50²/2 = 37,500 cm³ and Ared = 1500 cm², so qyt = 25 cm. qyt is
        ' shared: kot_5 runs after it is set, and the axial-force branches below overwrite it
        ' later.
        qyt = sred / ared
        qasprn1 = asprn
        qasprv1 = asprv
        ' kot_5 runs after qyt and both steel areas are published. qired is printed right after it
        ' and qyt1 is used in the axial-force formulas, so both must be ready when it returns.
        Call kot_5()
        If b_otchet Then Text5.Text = Text5.Text & "Ired = " & Format(qired, "0.0##") & "см4" & vbNewLine
        ' Вычисляем значение Wpl
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 And qm > 1 Then ' изгибающий момент Mcrc при внецентренном сжатии
            ' The elastic modulus W and the core distance are needed only for compression with
            ' moment, where the axial force adds N/K·e to Mcrc. For a 30×50 rectangle, Ired =
            ' 30·50³/12 = 312,500 cm⁴ and yt1 = 25 cm give W = 12,500 cm³ and a core distance of
            ' 12,500/1500 ≈ 8.33 cm.
            w_pl = qired / qyt1 ' Формула 8.123
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Момент сопротивления (формула 8.123) W = Ired/Yt1 =" & Format(w_pl, "0.0##") & "см3" & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Момент сопротивления (формула 6.48 СП 295.1325800.2017) W = Ired/Yt1 =" & Format(w_pl, "0.0##") & "см3" & vbNewLine
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Расстояние от центра тяжести приведенного сечения элемента до ядровой точки (формула 8.124):" & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Расстояние от центра тяжести приведенного сечения элемента до ядровой точки (формула 6.49 СП 295.1325800.2017):" & vbNewLine
            e_yadra = w_pl / ared ' Формула 8.124
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "eя = W/Ared =" & Format(e_yadra, "0.0##") & "см" & vbNewLine
        End If

        ' kprklkf1 holds the averaged factor K. Design loads are divided by K to get normative
        ' loads, and each moment or force checked against a serviceability strength below is
        ' divided by it. Mcrc is already normative, so it is multiplied by K when set against the
        ' design moment qm.
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент (усредненный) приведения расчетных нагрузок к нормативным К = " & Format(Val(kprklkf1.Text), "0.0######") & vbNewLine
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 And qm > 1 Then
            ' Wpl is 1.3 times the elastic modulus, then Mcrc = Wpl·Rbt,ser + N/K·e, with Rbt,ser
            ' read from Text21. Example: W = 12,500 gives Wpl = 16,250 cm³. With Rbt,ser = 15.6
            ' kg/cm² the first term is 253,500 kg·cm. N = 20,000 kg with K = 1.15 adds 17,391·8.33
            ' ≈ 144,900, so Mcrc ≈ 398,400 kg·cm.
            wpl = 1.3 * qired / qyt1 ' Формула 8.122
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Момент сопротивления (формула 8.122) Wpl = 1.3*Ired/Yt1 =" & Format(wpl, "0.0##") & "см3" & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Момент сопротивления (формула 6.47 СП 295.1325800.2017) Wpl = 1.3*Ired/Yt1 =" & Format(wpl, "0.0##") & "см3" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Wpl = " & Format(wpl, "0.0##") & "см3" & vbNewLine
            mcrc = wpl * Val(Text21.Text) + qdsvn / Val(kprklkf1.Text) * e_yadra ' Формула 8.121
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Момент образования трещин с учетом неупругих деформаций растянутого бетона (формула 8.121):" & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Момент образования трещин с учетом неупругих деформаций растянутого бетона (формула 6.46 СП 295.1325800.2017):" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Mcrc = Wpl*Rbt,ser+N/K*eя = " & Format(mcrc, "0.0##") & "кг*см" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Mcrc = " & Format(mcrc, "0.0##") & "кг*см" & vbNewLine
        End If

        ' This branch handles axial tension without a meaningful moment (qdsvn < 0, qm <= 1).
        ' Instead of Mcrc it builds the cracking force qncrc = b·h·Rbt,ser + 2·100·As/notn, which
        ' kot_1 works with next. mcrc is never assigned on this path and stays 0 for the rest of
        ' the call.
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qm <= 1 And qdsvn < 0 Then
            wpl = 1.3 * qired / qyt ' Формула 8.122
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Момент сопротивления (формула 8.122) Wpl = 1.3*Ired/Yt =" & Format(wpl, "0.0##") & "см3" & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Момент сопротивления (формула 6.47 СП 295.1325800.2017) Wpl = 1.3*Ired/Yt =" & Format(wpl, "0.0##") & "см3" & vbNewLine
            qncrc = Val(Text1(0).Text) * 100 * Val(Text1(1).Text) * 100 * Val(Text21.Text) + 2 * 100 * asprn / notn
            ' Проверка на трещины, нормальные к продольной оси
            ' В случае действий внецентренно растягивающей силы
            Call kot_1()
        End If
        ' Three cases use the pure-bending Mcrc: ordinary members (not svaya and kwall1 = 0),
        ' axial-force mode with qdsvn = 0 and qm > 1, and kwall1 = 2 or svaya with kcom >= 3.
        ' kit_13 must run first because jkit, the factor on Ired/yt, is read on the next line.
        ' Mcrc has no axial term here; for example, Wpl 16,250 cm³ × 15.6 = 253,500 kg·cm.
        If ((Strings.Left(Command(), 5) <> "svaya" And kwall1 = 0) Or (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn = 0 And qm > 1 Or (kwall1 = 2 Or Strings.Left(Command(), 5) = "svaya" And kcom >= 3)) Then
            Call kit_13()
            wpl = jkit * qired / qyt ' Формула 8.122
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Момент сопротивления (формула 8.122) Wpl = Y*Ired/Yt =" & Format(wpl, "0.0##") & "см3" & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Момент сопротивления (формула 6.47 СП 295.1325800.2017) Wpl = Y*Ired/Yt =" & Format(wpl, "0.0##") & "см3" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Wpl = " & Format(wpl, "0.0##") & "см3" & vbNewLine
            mcrc = wpl * Val(Text21.Text) ' Формула 8.121
            If kot = 1 And kta = 0 Then Form3.R1.Text = Form3.R1.Text & "Момент образования трещин с учетом неупругих деформаций растянутого бетона (формула 8.121):" & vbNewLine
            If kot = 1 And kta = 1 Then Form3.R1.Text = Form3.R1.Text & "Момент образования трещин с учетом неупругих деформаций растянутого бетона (формула 6.46 СП 295.1325800.2017):" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Mcrc = Wpl*Rbt,ser = " & Format(mcrc, "0.0##") & "кг*см" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Mcrc = " & Format(mcrc, "0.0##") & "кг*см" & vbNewLine
        End If
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетный момент М = " & Format(qm, "0.0") & "кг*см" & vbNewLine
        ' qmcrcf1 keeps Mcrc for use outside this routine. In the pure-tension branch it receives
        ' 0.
        qmcrcf1 = mcrc
        qe = Text1(17).Text
        qdsv = Text1(28).Text
        ' qrmmaxcrc3 becomes the short-term share of qm, with Text1(28) holding the long-term
        ' fraction. For example, qm = 1,000,000 and 0.7 give 1,000,000 − 700,000 = 300,000,
        ' leaving 700,000 as the long-term moment used below. The same update repeats when the
        ' program was started with arguments or ivn = 1. Otherwise the field keeps the value it
        ' already had.
        If Text1(28).Visible = True Then qrmmaxcrc3 = qm - qm * Val(Text1(28).Text)
        '
        ' Для загрузки в процедуру формирования отчета
        If Command() <> "" Or ivn = 1 Then qrmmaxcrc3 = qm - qm * Val(Text1(28).Text)
        ' qfm1…qfm5 and qasprnf/qasprvf feed the report procedure. With ktra = 1 the
        ' compressed-steel area is reported as 0.
        qfm1 = qm
        qfm2 = qrmmaxcrc3
        qfm3 = mcrc
        qasprnf = asprn
        qasprvf = asprv
        If ktra = 1 Then qasprvf = 0
        qfm5 = qired
        qe = Combo1(1).Visible
        qdsv = Text1(17).Visible
        ' progib runs only when the menu item mn_progib(0) is checked and either Combo1(1) is
        ' hidden or ktipras is nonzero. Afterwards, if Text25 is painted red and hrthdcd is
        ' checked, one failure is counted and iprt is set. The colour is compared through ToOle,
        ' so only the RGB value matters.
        If mn_progib(0).Checked And (Combo1(1).Visible = False Or ktipras <> 0) Then Call progib()
        If mn_progib(0).Checked And (Combo1(1).Visible = False Or ktipras <> 0) And System.Drawing.ColorTranslator.ToOle(Text25.BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) And hrthdcd.Checked = True Then kpaptr = kpaptr + 1 : iprt = 1

        ' Расчет ширины продолжительного раскрытия трещин, нормальных к продольной оси элемента, согласно требований СП63.13330.2018 п.8.2.15...8.2.18
        qmcrc1 = mcrc

        ' qmcrc1 already holds Mcrc when kot_4 runs. ikot4 is cleared first, and unless kot_4 sets
        ' it to a nonzero value the routine ends here without computing any crack width.
        ikot4 = 0 : Call kot_4()
        If ikot4 = 0 Then Exit Sub
4056:
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbNewLine & "[Расчет ширины продолжительного раскрытия трещин, нормальных к продольной оси элемента, согласно требований СП63.13330.2018 п.8.2.15...8.2.18]" & vbNewLine & vbNewLine
        Call kot_6()
        ' When the long-term moment qm − qrmmaxcrc3 is zero or negative, no long-term width is
        ' computed. a_crc becomes 0 and control jumps to the ratio display, which then shows 0 in
        ' green. h0, C1 and alc stay unset on that path, which is why the short-term section
        ' computes them again.
        If qm - qrmmaxcrc3 <= 0 Then
            a_crc = 0
            GoTo 23743
        End If
        ' The second assignment runs after the first, so with kfw = 9960 and kkonzs = 1 the
        ' distance in Text1(25) wins; otherwise Text1(20) is used. Example: h = 0.5 m and a = 4 cm
        ' give h0 = 46 cm.
        If kfw = 9960 Or kkonzs = 0 Then h0 = Val(Text1(0).Text) * 100 - Val(Text1(20).Text) ' Для коробчатого сечения
        If kfw = 9960 And kkonzs = 1 Then h0 = Val(Text1(0).Text) * 100 - Val(Text1(25).Text) ' Для коробчатого сечения
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Рабочая высота сечения h0 = h-a =" & Format(h0, "0.0#") & "см" & vbNewLine
        ' Example: Rb,ser = 189 kg/cm² gives C1 = 3000/189 ≈ 15.87, and alc = As·C1/(b·h0) =
        ' 8.04·15.87/(30·46) ≈ 0.0925.
        C1 = 3000 / Val(Text22.Text) ' Коэффициент приведения арматуры к бетону
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент приведения арматуры к бетону As1 = 3000/Rb,ser = " & Format(C1, "0.0##") & vbNewLine
        alc = asprn * C1 / h0 / Val(Text1(1).Text) / 100
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Ms*As1 = As*As1/(b*h0) = " & Format(alc, "0.0##") & vbNewLine
        ' With a nonzero axial force, the steel stress is found three times with the same table
        ' lookup: for long-term loads (Gsl), for the cracking moment (Gcrc) and for all loads
        ' (gs). Each pass forms the eccentricity e = M/N + (h0 − a')/2 and divides it by qh0.
        ' Example: long-term moment 700,000, |N| = 20,000, qkdsvn = 0.8, qh0 = 46 and a' = 4 give
        ' e = 43.75 + 21 = 64.75 cm and e/h0 ≈ 1.41.
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            Ml = (qm - qrmmaxcrc3) / Math.Abs(qdsvn) / qkdsvn + (qh0 - Val(Text1(25).Text)) / 2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем напряжение в растянутой арматуре при действии продолжительных нагрузок" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Экцентриситет e = Ml/Nl+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbNewLine
            mu = Ml / qh0
            If kot = 1 And qdsvn > 0 Then Form3.R1.Text = Form3.R1.Text & "Значение e/h0 = " & Format(mu, "0.0#") & vbNewLine

            ' Clamping keeps the lookup inside the table: alc is held between 0.01 and 0.4, and
            ' e/h0 between 0.8 and 4. So 0.0925 passes unchanged and 5.2 becomes 4.
            salfa_ = alc
            If salfa_ < 0.01 Then salfa_ = 0.01
            If salfa_ > 0.4 Then salfa_ = 0.4
            sgamma = mu
            If sgamma < 0.8 Then sgamma = 0.8
            If sgamma > 4 Then sgamma = 4
            ' This is bilinear interpolation in qeh0. Column 1 of rows 1…7 holds e/h0 breakpoints
            ' and row 0 of columns 2…6 holds alc breakpoints. The loops take the first row
            ' interval whose upper bound reaches sgamma and the first column interval whose upper
            ' bound reaches salfa_. They interpolate along e/h0 in both bracketing columns, then
            ' between those columns along alc. Example: bounds 1.2 and 1.6 with sgamma = 1.41 give
            ' weight 0.21/0.4 = 0.525. If no cell matches, k_l22 keeps its previous value.
            For i_ = 1 To 6
                If sgamma <= qeh0(i_ + 1, 1) Then
                    For j_ = 2 To 5
                        If salfa_ <= qeh0(0, j_ + 1) Then
                            yd_ = (sgamma - qeh0(i_, 1)) / (qeh0(i_ + 1, 1) - qeh0(i_, 1))
                            A1 = (qeh0(i_ + 1, j_) - qeh0(i_, j_)) * yd_ + qeh0(i_, j_)
                            As_ = (qeh0(i_ + 1, j_ + 1) - qeh0(i_, j_ + 1)) * yd_ + qeh0(i_, j_ + 1)
                            yd_ = (salfa_ - qeh0(0, j_)) / (qeh0(0, j_ + 1) - qeh0(0, j_))
                            k_l22 = A1 + (As_ - A1) * yd_
                            GoTo 5467
                        End If
5423:
                    Next j_
                End If
544:
            Next i_
            ' Таблица функций
5467:
            ' Compression (qdsvn > 0) uses Фcrc: σ = N·e·Фcrc/(As·h0). N is taken as its long-term
            ' share qkdsvn and divided by K to make it normative.
            If qdsvn > 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Фcrc = " & Format(k_l22, "0.0###") & vbNewLine
                Gsl = Ml * Math.Abs(qdsvn) * qkdsvn / Val(kprklkf1.Text) * k_l22 / asprn / qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gsl = Nl*e*Фcrc/As/h0 = " & Format(Gsl, "0.0##") & "кг/см2" & vbNewLine
            End If
            ' Tension with a moment uses the lever h0 − a instead of Фcrc. Pure tension (qm <= 1)
            ' spreads the force over the steel with the factor notn; the report names it Ks or 0.5
            ' depending on ks77.
            If (qdsvn < 0 And qm > 1) Then
                Gsl = Math.Abs(qdsvn) / Val(kprklkf1.Text) * qkdsvn * Ml / asprn / (qh0 - Val(Text1(20).Text))
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gsl = |Nl|*e/As/(h0-a) = " & Format(Gsl, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm <= 1) Then
                Gsl = Math.Abs(qdsvn) / Val(kprklkf1.Text) * qkdsvn * notn / asprn
                If kot = 1 And ks77 = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gsl = |Nl|*Ks/As = " & Format(Gsl, "0.0##") & "кг/см2" & vbNewLine
                If kot = 1 And ks77 = 1 And iarm_sva = 0 Then Form3.R1.Text = Form3.R1.Text & "Значение Ks смотрите выше по тексту в расчете подколонника" & vbNewLine
                If kot = 1 And ks77 = 1 And iarm_sva <> 0 Then Form3.R1.Text = Form3.R1.Text & "Значение Ks смотрите выше по тексту в расчете сваи" & vbNewLine
                If kot = 1 And ks77 <> 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gsl = |Nl|*0.5/As = " & Format(Gsl, "0.0##") & "кг/см2" & vbNewLine
            End If
            ' Mcrc is normative, so it is multiplied by K before dividing by |N|, putting it on
            ' the same footing as the design moments. The resulting eccentricity drives Gs,crc,
            ' the steel stress at the moment cracks form.
            Ml = mcrc / Math.Abs(qdsvn) * Val(kprklkf1.Text) + (qh0 - Val(Text1(25).Text)) / 2
            If kot = 1 And qm > 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем напряжение в растянутой арматуре при действии Mcrc" & vbNewLine
            If kot = 1 And qdsvn < 0 And qm <= 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем напряжение в растянутой арматуре при действии Ncrc" & vbNewLine
            If kot = 1 And qm > 1 Then Form3.R1.Text = Form3.R1.Text & "Экцентриситет e = Mcrc/Nn+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbNewLine
            mu = Ml / qh0
            If kot = 1 And qdsvn > 0 Then Form3.R1.Text = Form3.R1.Text & "Значение e/h0 = " & Format(mu, "0.0#") & vbNewLine
            salfa_ = alc
            If salfa_ < 0.01 Then salfa_ = 0.01
            If salfa_ > 0.4 Then salfa_ = 0.4
            sgamma = mu
            If sgamma < 0.8 Then sgamma = 0.8
            If sgamma > 4 Then sgamma = 4
            For i_ = 1 To 6
                If sgamma <= qeh0(i_ + 1, 1) Then
                    For j_ = 2 To 5
                        If salfa_ <= qeh0(0, j_ + 1) Then
                            yd_ = (sgamma - qeh0(i_, 1)) / (qeh0(i_ + 1, 1) - qeh0(i_, 1))
                            A1 = (qeh0(i_ + 1, j_) - qeh0(i_, j_)) * yd_ + qeh0(i_, j_)
                            As_ = (qeh0(i_ + 1, j_ + 1) - qeh0(i_, j_ + 1)) * yd_ + qeh0(i_, j_ + 1)
                            yd_ = (salfa_ - qeh0(0, j_)) / (qeh0(0, j_ + 1) - qeh0(0, j_))
                            k_l22 = A1 + (As_ - A1) * yd_
                            GoTo 5466
                        End If
5422:
                    Next j_
                End If
543:
            Next i_
            ' Таблица функций
5466:

            If qdsvn > 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Фcrc = " & Format(k_l22, "0.0###") & vbNewLine
                Gcrc = Ml * Math.Abs(qdsvn) / Val(kprklkf1.Text) * k_l22 / asprn / qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs,crc = Nn*e*Фcrc/As/h0 = " & Format(Gcrc, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm > 1) Then
                Gcrc = Math.Abs(qdsvn) / Val(kprklkf1.Text) * Ml / asprn / (qh0 - Val(Text1(20).Text))
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs,crc = |Nn|*e/As/(h0-a) = " & Format(Gcrc, "0.0##") & "кг/см2" & vbNewLine
            End If
            ' In pure tension the cracking stress comes from qncrc, set in the tension branch
            ' above, not from Mcrc, which is 0 on that path.
            If (qdsvn < 0 And qm <= 1) Then
                Gcrc = qncrc * notn / asprn
                If kot = 1 And ks77 = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs,crc = Ncrc*Ks/As = " & Format(Gcrc, "0.0##") & "кг/см2" & vbNewLine
                If kot = 1 And ks77 <> 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs,crc = Ncrc*0.5/As = " & Format(Gcrc, "0.0##") & "кг/см2" & vbNewLine
            End If
            ' The third pass uses the full design moment qm over |N| for the eccentricity under
            ' all loads. The resulting gs is the stress compared with Rs,ser below.
            Ml = qm / Math.Abs(qdsvn) + (qh0 - Val(Text1(25).Text)) / 2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем напряжение в растянутой арматуре при действии всех нагрузок" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Экцентриситет e = M/K/Nn+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbNewLine
            mu = Ml / qh0
            If kot = 1 And qdsvn > 0 Then Form3.R1.Text = Form3.R1.Text & "Значение e/h0 = " & Format(mu, "0.0#") & vbNewLine
            salfa_ = alc
            If salfa_ < 0.01 Then salfa_ = 0.01
            If salfa_ > 0.4 Then salfa_ = 0.4
            sgamma = mu
            If sgamma < 0.8 Then sgamma = 0.8
            If sgamma > 4 Then sgamma = 4
            For i_ = 1 To 6
                If sgamma <= qeh0(i_ + 1, 1) Then
                    For j_ = 2 To 5
                        If salfa_ <= qeh0(0, j_ + 1) Then
                            yd_ = (sgamma - qeh0(i_, 1)) / (qeh0(i_ + 1, 1) - qeh0(i_, 1))
                            A1 = (qeh0(i_ + 1, j_) - qeh0(i_, j_)) * yd_ + qeh0(i_, j_)
                            As_ = (qeh0(i_ + 1, j_ + 1) - qeh0(i_, j_ + 1)) * yd_ + qeh0(i_, j_ + 1)
                            yd_ = (salfa_ - qeh0(0, j_)) / (qeh0(0, j_ + 1) - qeh0(0, j_))
                            k_l22 = A1 + (As_ - A1) * yd_
                            GoTo 5465
                        End If
5421:
                    Next j_
                End If
542:
            Next i_
            ' Таблица функций
5465:
            If qdsvn > 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Фcrc = " & Format(k_l22, "0.0###") & vbNewLine
                gs = Ml * Math.Abs(qdsvn) / Val(kprklkf1.Text) * k_l22 / asprn / qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = Nn*e*Фcrc/As/h0 = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm > 1) Then
                gs = Math.Abs(qdsvn) / Val(kprklkf1.Text) * Ml / asprn / (qh0 - Val(Text1(20).Text))
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = |Nn|*e/As/(h0-a) = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm <= 1) Then
                gs = Math.Abs(qdsvn) / Val(kprklkf1.Text) * notn / asprn
                If kot = 1 And ks77 = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = |Nn|*Ks/As = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
                If kot = 1 And ks77 <> 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = |Nn|*0.5/As = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
            End If
        Else
            ' Проверяем на трещины нормальные к продольной оси
            ' в случае действия изгибающего момента
            If (_Toolbar4_Button1.Checked = True Or _Toolbar4_Button4.Checked = True) Then ' Для двутаврового сечения
                ' Bending without axial force uses a lever-arm coefficient R4. Y1_ is the
                ' compressed-zone steel, plus any overhanging flange, relative to b·h0. B_1 is
                ' 2a'/h0, or hf/h0 for flanged shapes. With toolbar buttons 1 or 4 the overhang
                ' term (jb_ − qb)·jhf is left out.
                Y1_ = asprv * C1 / h0 / Val(Text1(1).Text) / 100
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Y = As'*As1/(b*h0) = " & Format(Y1_, "0.0##") & vbNewLine
            Else
                Y1_ = ((jb_ - qb) * jhf + asprv * C1) / h0 / Val(Text1(1).Text) / 100
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Y = ((bf-b)*hf+As'*As1)/(b*h0) = " & Format(Y1_, "0.0##") & vbNewLine
            End If
            If (_Toolbar4_Button1.Checked = True Or _Toolbar4_Button4.Checked = True) Then ' Для двутаврового сечения
                If kfw = 9960 Or kkonzs = 0 Then B_1 = 2 * Val(Text1(25).Text) / h0 Else B_1 = 2 * Val(Text1(20).Text) / h0 ' Для коробчатого сечения
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение б = 2*a'/h0 = " & Format(B_1, "0.0##") & vbNewLine
            Else
                B_1 = jhf / h0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение б = hf/h0 = " & Format(B_1, "0.0##") & vbNewLine
            End If
            ' The Y1_ bands <0.2, 0.2–0.4, 0.4–0.8 and ≥0.8 cover every value, so R4 is always
            ' assigned. Within a band, B_1 ≤ 0.2 versus above 0.2 picks the curve, and alc moves
            ' along it with breakpoints at 0.05, 0.1, 0.2 and 0.4. Example: Y1_ < 0.2 with alc =
            ' 0.0925 falls in the second piece, giving R4 = 0.905 − 0.03·0.0425/0.05 = 0.8795.
            If Y1_ < 0.2 Then
                If alc <= 0.05 Then R4 = 0.96 - 0.055 * (alc - 0) / 0.05
                If alc > 0.05 And alc <= 0.1 Then R4 = 0.905 - 0.03 * (alc - 0.05) / 0.05
                If alc > 0.1 And alc <= 0.2 Then R4 = 0.875 - 0.035 * (alc - 0.1) / 0.1
                If alc > 0.2 And alc <= 0.4 Then R4 = 0.84 - 0.035 * (alc - 0.2) / 0.2
                If alc > 0.4 Then R4 = 0.81 - 0.006 * (alc - 0.4) / 0.05
            End If
            If Y1_ < 0.4 And Y1_ >= 0.2 Then
                If B_1 <= 0.2 Then
                    If alc <= 0.05 Then R4 = 0.915
                    If alc > 0.05 And alc <= 0.4 Then R4 = 0.915 - 0.06 * (alc - 0.05) / 0.35
                    If alc > 0.4 Then R4 = 0.86 - 0.006 * (alc - 0.4) / 0.05
                Else
                    If alc <= 0.1 Then R4 = 0.88
                    If alc > 0.1 And alc <= 0.4 Then R4 = 0.88 - 0.0425 * (alc - 0.1) / 0.3
                    If alc > 0.4 Then R4 = 0.86 - 0.003 * (alc - 0.4) / 0.05
                End If
            End If
            If Y1_ < 0.8 And Y1_ >= 0.4 Then
                If B_1 <= 0.2 Then
                    If alc <= 0.05 Then R4 = 0.915
                    If alc > 0.05 And alc <= 0.4 Then R4 = 0.915 - 0.0275 * (alc - 0.05) / 0.35
                    If alc > 0.4 Then R4 = 0.8875 - 0.004 * (alc - 0.4) / 0.05
                Else
                    If alc <= 0.1 Then R4 = 0.88
                    If alc > 0.1 And alc <= 0.4 Then R4 = 0.88 - 0.03 * (alc - 0.1) / 0.3
                    If alc > 0.4 Then R4 = 0.85 - 0.002 * (alc - 0.4) / 0.05
                End If
            End If
            If Y1_ >= 0.8 Then
                If B_1 <= 0.2 Then
                    If alc <= 0.05 Then R4 = 0.915
                    If alc > 0.05 And alc <= 0.4 Then R4 = 0.915 - 0.015 * (alc - 0.05) / 0.35
                    If alc > 0.4 Then R4 = 0.9 - 0.001 * (alc - 0.4) / 0.05
                Else
                    If alc <= 0.1 Then R4 = 0.88
                    If alc > 0.1 And alc <= 0.4 Then R4 = 0.88 - 0.025 * (alc - 0.1) / 0.3
                    If alc > 0.4 Then R4 = 0.855 - 0.002 * (alc - 0.4) / 0.05
                End If
            End If
            ' Example: zs = 0.8795·46 ≈ 40.46 cm. A long-term moment of 700,000 kg·cm with K =
            ' 1.15 then gives gs = 608,696/40.46/8.04 ≈ 1871 kg/cm².
            zs = R4 * h0
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент S = " & Format(R4, "0.0##") & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Плечо внутренней пары сил Zs = S*h0 = " & Format(zs, "0.0##") & "см" & vbNewLine
            ' Определим напряжение в растянутой арматуре при действии
            ' продолжительного изгибающего момента
            gs = (qm - qrmmaxcrc3) / Val(kprklkf1.Text) / zs / asprn
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = Мl/Zs/As = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
        End If
        ' Clearing iprt here means a deflection failure already counted above does not stop one
        ' more count if this stress check or the width check fails.
        iprt = 0 ' "Классификационный" код ошибки
        ' Rs,ser is read from Combo5's text. A higher stress turns Text23 red, stores qkitr = −1
        ' and skips the rest of the long-term width, jumping to the short-term part. Text5 also
        ' turns red, but only when errtg is checked with kerrtg equal to 3 or −1, or when kpod is
        ' 1.
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Gs <= Rs,ser = " & Combo5.Text & "кг/см2" & vbNewLine
        If gs <= Val(Combo5.Text) Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Rs,ser >= Gs = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
        Else
            Text23.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            If errtg.Checked = True And kerrtg = 3 Or errtg.Checked = True And kerrtg = -1 Or kpod = 1 Then Text5.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется !" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Rs,ser < Gs = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
            Text23.Text = "Acrc: Rs,ser < Gs (продолж)"
            If iprt = 0 Then kpaptr = kpaptr + 1 : iprt = 1
            qkitr = -1
            GoTo 4933
        End If

        ' Высота растянутой зоны бетона
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            ' Next comes the height y of the tensioned concrete. In axial-force mode, qyt is
            ' recomputed with the axial force added to the area term, Sred/(Ared + N/Rbt,ser/K),
            ' and y is 0.9 of that. This overwrites the shared qyt.
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Высота растянутой зоны бетона:" & vbNewLine
            qyt = sred / (ared + qdsvn / Val(Text21.Text) / Val(kprklkf1.Text))
            yt = qyt * 0.9
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "y = 0.9*Sred/(Ared+Nn/Rbt,ser) = " & Format(yt, "0.0#") & "см" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Высота растянутой зоны бетона:" & vbNewLine
            If (_Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True) Then
                ' Without axial force, y is 0.9·qyt for buttons 1 or 3 and 0.95·qyt for other
                ' shapes. Example: qyt = 25 cm gives y = 22.5 cm.
                yt = qyt * 0.9
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "y = Yt*0.9 = " & Format(yt, "0.0#") & "см" & vbNewLine
            Else
                yt = qyt * 0.95
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "y = Yt*0.95 = " & Format(yt, "0.0#") & "см" & vbNewLine
            End If
        End If
        ' y is held between 2a and 0.5h, with a chosen by the same kfw/kkonzs rule as for h0. When
        ' y is below 2a it is set to 2a and the jump skips the upper check. With a = 4 cm and h =
        ' 50 cm, y = 22.5 passes both bounds (8 ≤ 22.5 ≤ 25).
        If kfw = 9960 Or kkonzs = 0 Then A_s = Val(Text1(20).Text)
        If kfw = 9960 And kkonzs = 1 Then A_s = Val(Text1(25).Text)
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие y >= 2*a = " & Format(2 * A_s, "0.0") & "см" & vbNewLine
        If yt >= 2 * A_s Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "y >= 2*a - выполняется" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем y = 2*a" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "y >= 2*a - не выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "принимаем y = 2*a" & vbNewLine
            yt = 2 * A_s
            GoTo 653
        End If
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие y <= 0.5*h = " & Format(0.5 * Val(Text1(0).Text) * 100, "0.0") & "см" & vbNewLine
        If yt <= 0.5 * Val(Text1(0).Text) * 100 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "y <= 0.5*h - выполняется" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем y = 0.5*h" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "y <= 0.5*h - не выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "принимаем y = 0.5*h" & vbNewLine
            yt = 0.5 * Val(Text1(0).Text) * 100
        End If
653:
        ' Abt is the tensioned concrete area. For buttons 1 or 3 it is b·y. For button 2 it is
        ' jb·y up to depth jh1, and jb·jh1 + qb·(y − jh1) beyond. For button 4 the split is at qh
        ' − jh0. Example: 30 cm × 22.5 cm = 675 cm².
        If (_Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True) Then
            Abt = Val(Text1(1).Text) * 100 * yt
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = y*b = " & Format(Abt, "0.0##") & "см2" & vbNewLine
        Else
            If _Toolbar4_Button2.Checked = True Then
                ' Площадь сечения растянутого бетона
                If yt <= jh1 Then
                    Abt = jb * yt
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = y*b1 = " & Format(Abt, "0.0##") & "см2" & vbNewLine
                Else
                    Abt = jb * jh1 + qb * (yt - jh1)
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = h1*b1+b*(y-h1) = " & Format(Abt, "0.0##") & "см2" & vbNewLine
                End If
            End If
            If _Toolbar4_Button4.Checked = True Then
                ' Площадь сечения растянутого бетона
                If yt <= qh - jh0 Then
                    Abt = jb * yt
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = y*b1 = " & Format(Abt, "0.0##") & "см2" & vbNewLine
                Else
                    Abt = jb * (qh - jh0) + qb * (yt - (qh - jh0))
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = (h-h0)*b1+b*(y-(h-h0)) = " & Format(Abt, "0.0##") & "см2" & vbNewLine
                End If
            End If
        End If

        ' The base crack spacing is ls = k·Abt·ds/As, with k = 0.5 for ktra = 0 and 0.25 for ktra
        ' = 1. Example: 0.5·675·1.6/8.04 ≈ 67.2 cm.
        If ktra = 0 Then
            qls = 0.5 * Abt * qrdn / asprn
        End If

        If ktra = 1 Then
            qls = 0.25 * Abt * qrdn / asprn

        End If

        If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Базовое расстояние между трещинами (формула 8.136) :" & vbNewLine
        If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Базовое расстояние между трещинами (формула 6.62 СП 295.1325800.2017) :" & vbNewLine
        If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "ls = 0.5*Abt*ds/As = " & Format(qls, "0.0#") & "см" & vbNewLine
        If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "ls = 0.25*Abt*ds/As = " & Format(qls, "0.0#") & "см" & vbNewLine
        If b_otchet Then Text5.Text = Text5.Text & "Расстояние между трещинами ls = " & Format(qls, "0.0#") & "см" & vbNewLine
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие ls >= 10*ds = " & Format(10 * qrdn, "0.0") & "см" & vbNewLine
        ' The two lower bounds run in order, so ls ends as the largest of itself, 10·ds and 10 cm.
        ' For example, ds = 0.8 cm and ls = 6 cm become 8 and then 10. This routine applies no
        ' upper bound.
        If qls >= 10 * qrdn Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "ls >= 10*ds - выполняется" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем ls = 10*ds" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "ls >= 10*ds - не выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "принимаем ls = 10*ds" & vbNewLine
            qls = 10 * qrdn
        End If
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие ls >= 10см " & vbNewLine
        If qls >= 10 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "ls >= 10см - выполняется" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем ls = 10см" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "ls >= 10см - не выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "принимаем ls = 10см" & vbNewLine
            qls = 10
        End If
        ' Определим ширину раскрытия трещины
        If ktra = 0 Then ls_ls()
        ' Exactly one of ls_ls and ls_ls1 runs, chosen by ktra, after qls is bounded and before
        ' the width formula reads it.
        If ktra = 1 Then ls_ls1()
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            ' Ws reduces the width for concrete still working between cracks. With axial force it
            ' is 1 − 0.8·Gs,crc/Gsl. In bending, the normative Mcrc is compared with the long-term
            ' design moment converted by K. Example: Mcrc = 253,500, K = 1.15 and a long-term
            ' moment of 700,000 give 1 − 0.8·291,525/700,000 ≈ 0.667.
            iw = 1 - 0.8 * Gcrc / Gsl
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "По формуле 8.137 коэффициент Ws = 1-0.8*Gs,crc/Gsl =" & Format(iw, "0.0##") & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "По формуле 6.63 СП 295.1325800.2017 коэффициент Ws = 1-0.8*Gs,crc/Gsl =" & Format(iw, "0.0##") & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Коэффициент Ws = " & Format(iw, "0.0##") & vbNewLine
        Else
            iw = 1 - 0.8 * mcrc / (qm - qrmmaxcrc3) * Val(kprklkf1.Text)
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/Ml =" & Format(iw, "0.0##") & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "По формуле 6.64 СП 295.1325800.2017 коэффициент Ws = 1-0.8*Mcrc/Ml =" & Format(iw, "0.0##") & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Коэффициент Ws = " & Format(iw, "0.0##") & vbNewLine
        End If
        ' The 0.2 floor works differently in the two cases. With axial force, Ws becomes 0.2 only
        ' when Gs,crc exceeds Gsl; a low Ws is otherwise kept. In bending, any Ws below 0.2 is
        ' raised to 0.2.
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            ' Формула 8.137
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Gs,crc <= Gsl " & vbNewLine
            If Gcrc <= Gsl Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "Gs,crc <= Gsl - выполняется" & vbNewLine
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем Ws = 0.2" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "Gs,crc <= Gsl - не выполняется" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "принимаем Ws = 0.2" & vbNewLine
                iw = 0.2
            End If
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Ws >= 0.2 " & vbNewLine
            If iw >= 0.2 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "Ws >= 0.2 - выполняется" & vbNewLine
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем Ws = 0.2" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "Ws >= 0.2 - не выполняется" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "принимаем Ws = 0.2" & vbNewLine
                iw = 0.2

            End If
        End If
        ' Вычисление ширины продолжительного раскрытия трещин
        ' Формула 8.128
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            ' alfar is 0.8 when Combo2 is on item 0 or 5, and 0.5 otherwise; ktra = 1 overrides it
            ' with 0.7. alfar1 holds the same figure as text for the report.
            If Combo2.SelectedIndex = 0 Or Combo2.SelectedIndex = 5 Then alfar = 0.8 : alfar1 = "0.8" Else alfar = 0.5 : alfar1 = "0.5"
            If ktra = 1 Then alfar = 0.7 : alfar1 = "0.7"

            ' The long-term width is 1.4·alfar·Ws·σ·ls/Es, times 10 to turn centimetres into
            ' millimetres. σ is Gsl with axial force and gs in bending. Example:
            ' 1.4·0.5·0.667·1871·67.2/2,000,000·10 ≈ 0.29 mm.
            a_crc = 1.4 * alfar * iw * Gsl * qls / les * 10
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Ширина продолжительного раскрытия трещины (формула 8.128) acrc = 1.4*" & alfar1 & "*Ws*Gsl*ls/Es = " & Format(a_crc, "0.0##") & "мм" & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Ширина продолжительного раскрытия трещины (формула 6.55 СП 295.1325800.2017) acrc = 1.4*" & alfar1 & "*Ws*Gsl*ls/Es = " & Format(a_crc, "0.0##") & "мм" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "acrc (прод) = " & Format(a_crc, "0.0#") & "мм" & vbNewLine
        Else
            If Combo2.SelectedIndex = 0 Or Combo2.SelectedIndex = 5 Then alfar = 0.8 : alfar1 = "0.8" Else alfar = 0.5 : alfar1 = "0.5"
            If ktra = 1 Then alfar = 0.7 : alfar1 = "0.7"
            a_crc = 1.4 * alfar * iw * gs * qls / les * 10
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Ширина продолжительного раскрытия трещины (формула 8.128) acrc = 1.4*" & alfar1 & "*Ws*Gs*ls/Es = " & Format(a_crc, "0.0##") & "мм" & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Ширина продолжительного раскрытия трещины (формула 6.55 СП 295.1325800.2017) acrc = 1.4*" & alfar1 & "*Ws*Gs*ls/Es = " & Format(a_crc, "0.0##") & "мм" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "acrc (прод) = " & Format(a_crc, "0.0#") & "мм" & vbNewLine
        End If

23743:  s = mksewji.Text
        ' The allowed width comes from mksewji, or from kprklkf(4) when ktra = 1. The ratio
        ' a_crc/limit goes into qkitr and Text23. A ratio up to 0.9 is green, between 0.9 and 1
        ' yellow, and 1 or more red with a failure count. Example: 0.29/0.3 ≈ 0.97 is yellow.
        If ktra = 1 Then s = kprklkf(4).Text
        Text23.Text = "Acrc:" & Format(a_crc / Val(s), "0.00") & " (продолж)"
        qkitr = a_crc / Val(s)
        If a_crc < Val(s) Then
            If a_crc / Val(s) <= 0.9 Then
                Text23.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0))
            End If
            If a_crc / Val(s) > 0.9 Then
                Text23.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 0))
            End If

        Else
            Text23.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            If errtg.Checked = True And kerrtg = 3 Or errtg.Checked = True And kerrtg = -1 Or kpod = 1 Then Text5.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Превышено предельно допустимое значение acrc,ult (прод) = " & Format(Val(s), "0.0#") & "мм" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Превышено предельно допустимое значение " & vbNewLine
            If iprt = 0 Then kpaptr = kpaptr + 1 : iprt = 1

        End If
4933:
        ' Проверка трещиностойкости при непродолжительном эксплуатационном нагружении
        If qrmmaxcrc3 <= 0 And (Strings.Left(Command(), 5) <> "svaya" And kwall1 = 0) Then
            ' With no short-term moment, an ordinary member needs no short-term check, and the
            ' routine ends after closing the Text5 block with blank lines.
            If b_otchet Then Text5.Text = Text5.Text & vbNewLine & vbNewLine
            Exit Sub
        End If
        ' In axial-force mode the same early end happens only when qkdsvn is 1. With other qkdsvn
        ' values the check still runs, because the full axial force then differs from its
        ' long-term share.
        If qrmmaxcrc3 <= 0 And (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qkdsvn = 1 Then
            If b_otchet Then Text5.Text = Text5.Text & vbNewLine & vbNewLine
            Exit Sub
        End If
        If b_otchet Then Text5.Text = Text5.Text & vbNewLine & "Расчет на непродолжительное раскрытие " & vbNewLine
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbNewLine & "[Расчет ширины непродолжительного раскрытия трещин, нормальных к продольной оси элемента, согласно требований СП63.13330.2018 п.8.2.15...8.2.18]" & vbNewLine & vbNewLine

        ' Normative moments are the design values divided by K. With qm = 1,000,000, qrmmaxcrc3 =
        ' 300,000 and K = 1.15, that gives Ml ≈ 608,696, Msh ≈ 260,870 and M ≈ 869,565 kg·cm.
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение момента от действия нормативных продолжительных и постоянных нагрузок Ml = " & Format((qm - qrmmaxcrc3) / Val(kprklkf1.Text), "0.0##") & "кг*см" & vbNewLine
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение момента от действия нормативных кратковременных нагрузок Msh = " & Format(qrmmaxcrc3 / Val(kprklkf1.Text), "0.0##") & "кг*см" & vbNewLine
        If b_otchet Then Text5.Text = Text5.Text & "Ml = " & Format((qm - qrmmaxcrc3) / Val(kprklkf1.Text), "0.0##") & "кг*см" & vbNewLine
        If b_otchet Then Text5.Text = Text5.Text & "Msh = " & Format(qrmmaxcrc3 / Val(kprklkf1.Text), "0.0##") & "кг*см" & vbNewLine
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение момента от действия всех нормативных нагрузок M = " & Format(qm / Val(kprklkf1.Text), "0.0##") & "кг*см" & vbNewLine & vbNewLine
        If kot = 1 And (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) Then Form3.R1.Text = Form3.R1.Text & "Значение вертикальной силы от действия нормативных продолжительных и постоянных нагрузок Nl = " & Format(qdsvn * qkdsvn / Val(kprklkf1.Text), "0.0##") & "кг" & vbNewLine
        If kot = 1 And (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) Then Form3.R1.Text = Form3.R1.Text & "Значение вертикальной силы от действия всех нормативных нагрузок Nn = " & Format(qdsvn / Val(kprklkf1.Text), "0.0##") & "кг" & vbNewLine & vbNewLine
        ' h0, C1 and alc are computed again because the zero-long-term-moment path jumps past
        ' their first computation.
        If kfw = 9960 Or kkonzs = 0 Then h0 = Val(Text1(0).Text) * 100 - Val(Text1(20).Text) ' Для коробчатого сечения
        If kfw = 9960 And kkonzs = 1 Then h0 = Val(Text1(0).Text) * 100 - Val(Text1(25).Text) ' Для коробчатого сечения
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Рабочая высота сечения h0 = h-a =" & Format(h0, "0.0#") & "см" & vbNewLine
        C1 = 3000 / Val(Text22.Text) ' Коэффициент приведения арматуры к бетону
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент приведения арматуры к бетону As1 = 3000/Rb,ser = " & Format(C1, "0.0##") & vbNewLine
        alc = asprn * C1 / h0 / Val(Text1(1).Text) / 100
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Ms*As1 = As*As1/(b*h0) = " & Format(alc, "0.0##") & vbNewLine
        ' The three axial-force stress passes repeat the long-term section step for step. They
        ' overwrite Gsl, Gcrc and gs, so the short-term Ws and width use values from this pass.
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            Ml = (qm - qrmmaxcrc3) / Math.Abs(qdsvn) / qkdsvn + (qh0 - Val(Text1(25).Text)) / 2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем напряжение в растянутой арматуре при действии продолжительных нагрузок" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Экцентриситет e = Ml/Nl+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbNewLine

            mu = Ml / qh0
            If kot = 1 And qdsvn > 0 Then Form3.R1.Text = Form3.R1.Text & "Значение e/h0 = " & Format(mu, "0.0#") & vbNewLine
            salfa_ = alc
            If salfa_ < 0.01 Then salfa_ = 0.01
            If salfa_ > 0.4 Then salfa_ = 0.4
            sgamma = mu
            If sgamma < 0.8 Then sgamma = 0.8
            If sgamma > 4 Then sgamma = 4
            For i_ = 1 To 6
                If sgamma <= qeh0(i_ + 1, 1) Then
                    For j_ = 2 To 5
                        If salfa_ <= qeh0(0, j_ + 1) Then
                            yd_ = (sgamma - qeh0(i_, 1)) / (qeh0(i_ + 1, 1) - qeh0(i_, 1))
                            A1 = (qeh0(i_ + 1, j_) - qeh0(i_, j_)) * yd_ + qeh0(i_, j_)
                            As_ = (qeh0(i_ + 1, j_ + 1) - qeh0(i_, j_ + 1)) * yd_ + qeh0(i_, j_ + 1)
                            yd_ = (salfa_ - qeh0(0, j_)) / (qeh0(0, j_ + 1) - qeh0(0, j_))
                            k_l22 = A1 + (As_ - A1) * yd_
                            GoTo 6467
                        End If
6423:
                    Next j_
                End If
644:
            Next i_
            ' Таблица функций
6467:
            If qdsvn > 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Фcrc = " & Format(k_l22, "0.0###") & vbNewLine
                Gsl = Ml * Math.Abs(qdsvn) * qkdsvn / Val(kprklkf1.Text) * k_l22 / asprn / qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gsl = Nl*e*Фcrc/As/h0 = " & Format(Gsl, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm > 1) Then
                Gsl = Math.Abs(qdsvn) / Val(kprklkf1.Text) * qkdsvn * Ml / asprn / (qh0 - Val(Text1(20).Text))
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gsl = |Nl|*e/As/(h0-a) = " & Format(Gsl, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm <= 1) Then
                Gsl = Math.Abs(qdsvn) / Val(kprklkf1.Text) * qkdsvn * notn / asprn
                If kot = 1 And ks77 = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gsl = |Nl|*Ks/As = " & Format(Gsl, "0.0##") & "кг/см2" & vbNewLine
                If kot = 1 And ks77 = 1 And iarm_sva = 0 Then Form3.R1.Text = Form3.R1.Text & "Значение Ks смотрите выше по тексту в расчете подколонника" & vbNewLine
                If kot = 1 And ks77 = 1 And iarm_sva <> 0 Then Form3.R1.Text = Form3.R1.Text & "Значение Ks смотрите выше по тексту в расчете сваи" & vbNewLine
                If kot = 1 And ks77 <> 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gsl = |Nl|*0.5/As = " & Format(Gsl, "0.0##") & "кг/см2" & vbNewLine
            End If
            Ml = mcrc / Math.Abs(qdsvn) * Val(kprklkf1.Text) + (qh0 - Val(Text1(25).Text)) / 2
            If kot = 1 And qm > 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем напряжение в растянутой арматуре при действии Mcrc" & vbNewLine
            If kot = 1 And qdsvn < 0 And qm <= 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем напряжение в растянутой арматуре при действии Ncrc" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Экцентриситет e = Mcrc/Nn+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbNewLine
            mu = Ml / qh0
            If kot = 1 And qdsvn > 0 Then Form3.R1.Text = Form3.R1.Text & "Значение e/h0 = " & Format(mu, "0.0#") & vbNewLine

            salfa_ = alc
            If salfa_ < 0.01 Then salfa_ = 0.01
            If salfa_ > 0.4 Then salfa_ = 0.4
            sgamma = mu
            If sgamma < 0.8 Then sgamma = 0.8
            If sgamma > 4 Then sgamma = 4
            For i_ = 1 To 6
                If sgamma <= qeh0(i_ + 1, 1) Then
                    For j_ = 2 To 5
                        If salfa_ <= qeh0(0, j_ + 1) Then
                            yd_ = (sgamma - qeh0(i_, 1)) / (qeh0(i_ + 1, 1) - qeh0(i_, 1))
                            A1 = (qeh0(i_ + 1, j_) - qeh0(i_, j_)) * yd_ + qeh0(i_, j_)
                            As_ = (qeh0(i_ + 1, j_ + 1) - qeh0(i_, j_ + 1)) * yd_ + qeh0(i_, j_ + 1)
                            yd_ = (salfa_ - qeh0(0, j_)) / (qeh0(0, j_ + 1) - qeh0(0, j_))
                            k_l22 = A1 + (As_ - A1) * yd_
                            GoTo 6466
                        End If
6422:
                    Next j_
                End If
643:
            Next i_
            ' Таблица функций
6466:
            If qdsvn > 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Фcrc = " & Format(k_l22, "0.0###") & vbNewLine
                Gcrc = Ml * Math.Abs(qdsvn) / Val(kprklkf1.Text) * k_l22 / asprn / qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs,crc = Nn*e*Фcrc/As/h0 = " & Format(Gcrc, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm > 1) Then
                Gcrc = Math.Abs(qdsvn) / Val(kprklkf1.Text) * Ml / asprn / (qh0 - Val(Text1(20).Text))
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs,crc = |Nn|*e/As/(h0-a) = " & Format(Gcrc, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm <= 1) Then
                Gcrc = qncrc * notn / asprn
                If kot = 1 And ks77 = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs,crc = Ncrc*Ks/As = " & Format(Gcrc, "0.0##") & "кг/см2" & vbNewLine
                If kot = 1 And ks77 <> 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs,crc = Ncrc*0.5/As = " & Format(Gcrc, "0.0##") & "кг/см2" & vbNewLine
            End If
            Ml = qm / Math.Abs(qdsvn) + (qh0 - Val(Text1(25).Text)) / 2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем напряжение в растянутой арматуре при действии всех нагрузок" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Экцентриситет e = M/K/Nn+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbNewLine
            mu = Ml / qh0
            If kot = 1 And qdsvn > 0 Then Form3.R1.Text = Form3.R1.Text & "Значение e/h0 = " & Format(mu, "0.0#") & vbNewLine
            salfa_ = alc
            If salfa_ < 0.01 Then salfa_ = 0.01
            If salfa_ > 0.4 Then salfa_ = 0.4
            sgamma = mu
            If sgamma < 0.8 Then sgamma = 0.8
            If sgamma > 4 Then sgamma = 4
            For i_ = 1 To 6
                If sgamma <= qeh0(i_ + 1, 1) Then
                    For j_ = 2 To 5
                        If salfa_ <= qeh0(0, j_ + 1) Then
                            yd_ = (sgamma - qeh0(i_, 1)) / (qeh0(i_ + 1, 1) - qeh0(i_, 1))
                            A1 = (qeh0(i_ + 1, j_) - qeh0(i_, j_)) * yd_ + qeh0(i_, j_)
                            As_ = (qeh0(i_ + 1, j_ + 1) - qeh0(i_, j_ + 1)) * yd_ + qeh0(i_, j_ + 1)
                            yd_ = (salfa_ - qeh0(0, j_)) / (qeh0(0, j_ + 1) - qeh0(0, j_))
                            k_l22 = A1 + (As_ - A1) * yd_
                            GoTo 6465
                        End If
6421:
                    Next j_
                End If
642:
            Next i_
            ' Таблица функций
6465:
            If qdsvn > 0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Фcrc = " & Format(k_l22, "0.0###") & vbNewLine
                gs = Ml * Math.Abs(qdsvn) / Val(kprklkf1.Text) * k_l22 / asprn / qh0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = Nn*e*Фcrc/As/h0 = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm > 1) Then
                gs = Math.Abs(qdsvn) / Val(kprklkf1.Text) * Ml / asprn / (qh0 - Val(Text1(20).Text))
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = |Nn|*e/As/(h0-a) = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
            End If
            If (qdsvn < 0 And qm <= 1) Then
                gs = Math.Abs(qdsvn) / Val(kprklkf1.Text) * notn / asprn
                If kot = 1 And ks77 = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = |Nn|*Ks/As = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
                If kot = 1 And ks77 <> 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = |Nn|*0.5/As = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
            End If
        Else
            ' The bending case matches the long-term section, except that gs below uses the full
            ' moment qm rather than the long-term part.
            If (_Toolbar4_Button1.Checked = True Or _Toolbar4_Button4.Checked = True) Then ' Для двутаврового сечения
                Y1_ = asprv * C1 / h0 / Val(Text1(1).Text) / 100
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Y = As'*As1/(b*h0) = " & Format(Y1_, "0.0##") & vbNewLine
            Else
                Y1_ = ((jb_ - qb) * jhf + asprv * C1) / h0 / Val(Text1(1).Text) / 100
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение Y = ((bf-b)*hf+As'*As1)/(b*h0) = " & Format(Y1_, "0.0##") & vbNewLine
            End If
            If (_Toolbar4_Button1.Checked = True Or _Toolbar4_Button4.Checked = True) Then ' Для двутаврового сечения
                If kfw = 9960 Or kkonzs = 0 Then B_1 = 2 * Val(Text1(25).Text) / h0 Else B_1 = 2 * Val(Text1(20).Text) / h0 ' Для коробчатого сечения
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение б = 2*a'/h0 = " & Format(B_1, "0.0##") & vbNewLine
            Else
                B_1 = jhf / h0
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение б = hf/h0 = " & Format(B_1, "0.0##") & vbNewLine
            End If
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Значение б = 2*a'/h0 = " & Format(B_1, "0.0##") & vbNewLine
            If Y1_ < 0.2 Then
                If alc <= 0.05 Then R4 = 0.96 - 0.055 * (alc - 0) / 0.05
                If alc > 0.05 And alc <= 0.1 Then R4 = 0.905 - 0.03 * (alc - 0.05) / 0.05
                If alc > 0.1 And alc <= 0.2 Then R4 = 0.875 - 0.035 * (alc - 0.1) / 0.1
                If alc > 0.2 And alc <= 0.4 Then R4 = 0.84 - 0.035 * (alc - 0.2) / 0.2
                If alc > 0.4 Then R4 = 0.81 - 0.006 * (alc - 0.4) / 0.05
            End If
            If Y1_ < 0.4 And Y1_ >= 0.2 Then
                If B_1 <= 0.2 Then
                    If alc <= 0.05 Then R4 = 0.915
                    If alc > 0.05 And alc <= 0.4 Then R4 = 0.915 - 0.06 * (alc - 0.05) / 0.35
                    If alc > 0.4 Then R4 = 0.86 - 0.006 * (alc - 0.4) / 0.05
                Else
                    If alc <= 0.1 Then R4 = 0.88
                    If alc > 0.1 And alc <= 0.4 Then R4 = 0.88 - 0.0425 * (alc - 0.1) / 0.3
                    If alc > 0.4 Then R4 = 0.86 - 0.003 * (alc - 0.4) / 0.05
                End If
            End If
            If Y1_ < 0.8 And Y1_ >= 0.4 Then
                If B_1 <= 0.2 Then
                    If alc <= 0.05 Then R4 = 0.915
                    If alc > 0.05 And alc <= 0.4 Then R4 = 0.915 - 0.0275 * (alc - 0.05) / 0.35
                    If alc > 0.4 Then R4 = 0.8875 - 0.004 * (alc - 0.4) / 0.05
                Else
                    If alc <= 0.1 Then R4 = 0.88
                    If alc > 0.1 And alc <= 0.4 Then R4 = 0.88 - 0.03 * (alc - 0.1) / 0.3
                    If alc > 0.4 Then R4 = 0.85 - 0.002 * (alc - 0.4) / 0.05
                End If
            End If
            If Y1_ >= 0.8 Then
                If B_1 <= 0.2 Then
                    If alc <= 0.05 Then R4 = 0.915
                    If alc > 0.05 And alc <= 0.4 Then R4 = 0.915 - 0.015 * (alc - 0.05) / 0.35
                    If alc > 0.4 Then R4 = 0.9 - 0.001 * (alc - 0.4) / 0.05
                Else
                    If alc <= 0.1 Then R4 = 0.88
                    If alc > 0.1 And alc <= 0.4 Then R4 = 0.88 - 0.025 * (alc - 0.1) / 0.3
                    If alc > 0.4 Then R4 = 0.855 - 0.002 * (alc - 0.4) / 0.05
                End If
            End If
            ' Example: with zs = 40.46 cm and As = 8.04 cm², the full moment gives gs =
            ' 869,565/40.46/8.04 ≈ 2673 kg/cm². Whether that passes depends on the Rs,ser in
            ' Combo5.
            zs = R4 * h0
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент S = " & Format(R4, "0.0##") & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Плечо внутренней пары сил Zs = S*h0 = " & Format(zs, "0.0##") & "см" & vbNewLine
            ' Определим напряжение в растянутой арматуре при действии
            ' полного изгибающего момента
            gs = qm / Val(kprklkf1.Text) / zs / asprn
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Напряжение в растянутой арматуре Gs = М/Zs/As = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
        End If
        ' A failed stress check here turns Text24 red, sets qkitr1 = −1 and leaves the routine at
        ' once, without the closing blank lines in Text5.
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Gs <= Rs,ser = " & Combo5.Text & "кг/см2" & vbNewLine
        If gs <= Val(Combo5.Text) Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Rs,ser >= Gs = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
        Else
            Text24.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            If errtg.Checked = True And kerrtg = 3 Or errtg.Checked = True And kerrtg = -1 Or kpod = 1 Then Text5.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется !" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Rs,ser < Gs = " & Format(gs, "0.0##") & "кг/см2" & vbNewLine
            Text24.Text = "Acrc: Rs,ser < Gs (непродолж)"
            If iprt = 0 Then kpaptr = kpaptr + 1 : iprt = 1
            qkitr1 = -1
            Exit Sub
        End If

        ' Высота растянутой зоны бетона
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            ' The tension-zone height, its bounds, Abt and ls repeat the long-term steps. They are
            ' recomputed here because a failed long-term stress check jumps to the short-term part
            ' without them.
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Высота растянутой зоны бетона:" & vbNewLine
            qyt = sred / (ared + qdsvn / Val(Text21.Text) / Val(kprklkf1.Text))
            yt = qyt * 0.9
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "y = 0.9*Sred/(Ared+Nn/Rbt,ser) = " & Format(yt, "0.0#") & "см" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Высота растянутой зоны бетона:" & vbNewLine
            If (_Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True) Then
                yt = qyt * 0.9
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "y = Yt*0.9 = " & Format(yt, "0.0#") & "см" & vbNewLine
            Else
                yt = qyt * 0.95
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "y = Yt*0.95 = " & Format(yt, "0.0#") & "см" & vbNewLine
            End If
        End If
        If kfw = 9960 Or kkonzs = 0 Then A_s = Val(Text1(20).Text)
        If kfw = 9960 And kkonzs = 1 Then A_s = Val(Text1(25).Text)
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие y >= 2*a = " & Format(2 * A_s, "0.0") & "см" & vbNewLine
        If yt >= 2 * A_s Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "y >= 2*a - выполняется" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем y = 2*a" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "y >= 2*a - не выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "принимаем y = 2*a" & vbNewLine
            yt = 2 * A_s
            GoTo 6534
        End If
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие y <= 0.5*h = " & Format(0.5 * Val(Text1(0).Text) * 100, "0.0") & "см" & vbNewLine
        If yt <= 0.5 * Val(Text1(0).Text) * 100 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "y <= 0.5*h - выполняется" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем y = 0.5*h" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "y <= 0.5*h - не выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "принимаем y = 0.5*h" & vbNewLine
            yt = 0.5 * Val(Text1(0).Text) * 100
        End If
6534:
        If (_Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True) Then
            Abt = Val(Text1(1).Text) * 100 * yt
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = y*b = " & Format(Abt, "0.0##") & "см2" & vbNewLine
        Else
            If _Toolbar4_Button2.Checked = True Then
                ' Площадь сечения растянутого бетона
                If yt <= jh1 Then
                    Abt = jb * yt
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = y*b1 = " & Format(Abt, "0.0##") & "см2" & vbNewLine
                Else
                    Abt = jb * jh1 + qb * (yt - jh1)
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = h1*b1+b*(y-h1) = " & Format(Abt, "0.0##") & "см2" & vbNewLine
                End If
            End If
            If _Toolbar4_Button4.Checked = True Then
                ' Площадь сечения растянутого бетона
                If yt <= qh - jh0 Then
                    Abt = jb * yt
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = y*b1 = " & Format(Abt, "0.0##") & "см2" & vbNewLine
                Else
                    Abt = jb * (qh - jh0) + qb * (yt - (qh - jh0))
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения растянутого бетона Abt = (h-h0)*b1+b*(y-(h-h0)) = " & Format(Abt, "0.0##") & "см2" & vbNewLine
                End If
            End If
        End If

        If ktra = 0 Then
            qls = 0.5 * Abt * qrdn / asprn
        End If

        If ktra = 1 Then
            qls = 0.25 * Abt * qrdn / asprn

        End If

        If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Базовое расстояние между трещинами (формула 8.136) :" & vbNewLine
        If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Базовое расстояние между трещинами (формула 6.62 СП 295.1325800.2017) :" & vbNewLine
        If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "ls = 0.5*Abt*ds/As = " & Format(qls, "0.0#") & "см" & vbNewLine
        If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "ls = 0.25*Abt*ds/As = " & Format(qls, "0.0#") & "см" & vbNewLine
        If b_otchet Then Text5.Text = Text5.Text & "Расстояние между трещинами ls = " & Format(qls, "0.0#") & "см" & vbNewLine
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие ls >= 10*ds = " & Format(10 * qrdn, "0.0") & "см" & vbNewLine
        If qls >= 10 * qrdn Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "ls >= 10*ds - выполняется" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем ls = 10*ds" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "ls >= 10*ds - не выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "принимаем ls = 10*ds" & vbNewLine
            qls = 10 * qrdn
        End If
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие ls >= 10см " & vbNewLine
        If qls >= 10 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "ls >= 10см - выполняется" & vbNewLine
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем ls = 10см" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "ls >= 10см - не выполняется" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "принимаем ls = 10см" & vbNewLine
            qls = 10
        End If
        ' Определим ширину раскрытия трещины
        If ktra = 0 Then ls_ls()
        If ktra = 1 Then ls_ls1()
        ' The short-term Ws uses gs and the full moment. Example: Mcrc 253,500, K 1.15 and M
        ' 1,000,000 give Ws = 1 − 0.8·291,525/1,000,000 ≈ 0.767.
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            iw = 1 - 0.8 * Gcrc / gs
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "По формуле 8.137 коэффициент Ws = 1-0.8*Gs,crc/Gs =" & Format(iw, "0.0##") & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "По формуле 6.63 СП 295.1325800.2017 коэффициент Ws = 1-0.8*Gs,crc/Gs =" & Format(iw, "0.0##") & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Коэффициент Ws = " & Format(iw, "0.0##") & vbNewLine
        Else
            iw = 1 - 0.8 * mcrc / qm * Val(kprklkf1.Text)
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/M =" & Format(iw, "0.0##") & vbNewLine
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "По формуле 6.64 СП 295.1325800.2017 коэффициент Ws = 1-0.8*Mcrc/M =" & Format(iw, "0.0##") & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Коэффициент Ws = " & Format(iw, "0.0##") & vbNewLine
        End If
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Gs,crc <= Gs " & vbNewLine
            If Gcrc <= gs Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "Gs,crc <= Gs - выполняется" & vbNewLine
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем Ws = 0.2" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "Gs,crc <= Gs - не выполняется" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "принимаем Ws = 0.2" & vbNewLine
                iw = 0.2
            End If

        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Ws >= 0.2 " & vbNewLine
            If iw >= 0.2 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "Ws >= 0.2 - выполняется" & vbNewLine
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - принимаем Ws = 0.2" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "Ws >= 0.2 - не выполняется" & vbNewLine
                If b_otchet Then Text5.Text = Text5.Text & "принимаем Ws = 0.2" & vbNewLine
                iw = 0.2

            End If
        End If
        ' Вычисление ширины непродолжительного раскрытия трещин
        ' Формула 8.127
        If (kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom < 3) And qdsvn <> 0 Then
            If Combo2.SelectedIndex = 0 Or Combo2.SelectedIndex = 5 Then alfar = 0.8 : alfar1 = "0.8" Else alfar = 0.5 : alfar1 = "0.5"
            If ktra = 1 Then alfar = 0.7 : alfar1 = "0.7"

            ' The short-term width has no 1.4 factor. Instead it multiplies by 1 + 0.4·(Gsl −
            ' 0.8·Gs,crc)/(Gs − 0.8·Gs,crc), which weighs the long-term stress against the total.
            a_crc = alfar * iw * gs * qls / les * 10 * (1 + 0.4 * (Gsl - 0.8 * Gcrc) / (gs - 0.8 * Gcrc))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Ширина непродолжительного раскрытия трещины:" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "acrc = " & alfar1 & "*Ws*Gs*ls/Es*(1+0.4*(Gsl-0.8*Gs,crc)/(Gs-0.8*Gs,crc)) = " & Format(a_crc, "0.0##") & "мм" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "acrc (непрод) = " & Format(a_crc, "0.0#") & "мм" & vbNewLine
        Else

            If Combo2.SelectedIndex = 0 Or Combo2.SelectedIndex = 5 Then alfar = 0.8 : alfar1 = "0.8" Else alfar = 0.5 : alfar1 = "0.5"
            If ktra = 1 Then alfar = 0.7 : alfar1 = "0.7"

            ' In bending the same multiplier uses normative moments. Example: (608,696 −
            ' 202,800)/(869,565 − 202,800) ≈ 0.609, giving a multiplier of about 1.244.
            a_crc = alfar * iw * gs * qls / les * 10 * (1 + 0.4 * ((qm - qrmmaxcrc3) / Val(kprklkf1.Text) - 0.8 * mcrc) / (qm / Val(kprklkf1.Text) - 0.8 * mcrc))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Ширина непродолжительного раскрытия трещины:" & vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "acrc = " & alfar1 & "*Ws*Gs*ls/Es*(1+0.4*(Ml-0.8*Mcrc)/(M-0.8*Mcrc)) = " & Format(a_crc, "0.0##") & "мм" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "acrc (непрод) = " & Format(a_crc, "0.0#") & "мм" & vbNewLine
        End If
        ' The short-term limit comes from mksewji1, or from kprklkf(3) with ktra = 1. The ratio
        ' goes to qkitr1 and Text24 with the same colour bands. This final failure bumps kpaptr
        ' when iprt is still 0 but does not set iprt, since no later step reads it.
        s = mksewji1.Text
        If ktra = 1 Then s = kprklkf(3).Text
        Text24.Text = "Acrc:" & Format(a_crc / Val(s), "0.00") & " (непродолж)"
        qkitr1 = a_crc / Val(s)
        If a_crc < Val(s) Then
            If a_crc / Val(s) <= 0.9 Then
                Text24.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0))
            End If
            If a_crc / Val(s) > 0.9 Then
                Text24.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 0))
            End If
        Else
            Text24.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            If errtg.Checked = True And kerrtg = 3 Or errtg.Checked = True And kerrtg = -1 Or kpod = 1 Then Text5.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Превышено предельно допустимое значение acrc,ult (непрод)= " & Format(Val(s), "0.0#") & "мм" & vbNewLine
            If b_otchet Then Text5.Text = Text5.Text & "Превышено предельно допустимое значение " & vbNewLine
            If iprt = 0 Then kpaptr = kpaptr + 1
        End If
        If b_otchet Then Text5.Text = Text5.Text & vbNewLine & vbNewLine
        ' Exit Sub keeps the normal path from falling into the error handler below.
        Exit Sub
5667:
        ' This is reached only through On Error. Fields, colours and report text written before
        ' the exception keep their values.
        MsgBox("Ошибка при расчете на трещинообразование. Проверьте правильность исходных данных.", MsgBoxStyle.Critical, "Расчет")
    End Sub

End Class
End Namespace
