' Computes the deflection of a reinforced-concrete element in progib and, whenever kot is 1,
' writes each step into the sprogib report; Text5 always gets a short summary. The method first
' finds a governing curvature ae, using the cracked path (reduced modulus and transformed-section
' inertia) when the moment reaches qfm3, and the uncracked path with qfm5 otherwise. It repeats
' that choice for the left and right support moments to get mxl and mxr. A coefficient S is then
' weighted from the moment grids, and S, the curvatures and the squared span give the deflection;
' when there are no support moments, a cantilever rotation term can be added instead. The result
' goes to Text25 and is checked against the allowable value picked by the f-options; when imntop
' is 1, a larger earlier result keeps its earlier report.
Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing: every input comes from form controls and shared
    ''' fields, and the results are left in sprogib, Text5, Text25 and their background colors.
    ''' Several locals (mn_pod, mce1, ns4, ns5, ns6, i2, i4) are reused for different quantities at
    ''' different stages, so check which stage a value belongs to before changing a formula.
    ''' </summary>
    Private Sub progib()
        Dim cfu As Double
        Dim s1 As String
        Dim i3 As Short
        ' mn_pod first holds the governing moment Mf for ae. After ae is known it is overwritten
        ' with a support-side moment, together with mn_bet (left), mn_rob and mn_rfull (right).
        Dim mn_bet, mn_pod, mn_rob, mn_rfull As Double
        Dim mc_pod, mc_pl As Double
        ' mxl and mxr are the left and right support curvatures. They stay zero unless the
        ' matching support moment is nonzero, so the final formula then simply loses their term.
        Dim mxl, mxr As Double
        Dim i2 As Short
        Dim mce As Double
        Dim mce1 As Double
        Dim ah, ae As Double
        Dim et1 As Double
        Dim i4 As Short
        ' ns4 is first the sum of absolute moments used to weight S, and later the span length in
        ' millimetres. ns6 is the signed sum of moments, and it decides the sign of the final
        ' deflection.
        Dim ns4, ns5, ns6 As Double
        Dim s3, s4, s5 As Double
        Dim qws, qbetred, qebetred, qas1, qas2, qa21, qas21, qas11, qaabv, qax2, qeb1_ As Double
        ' ss2 keeps the report text as it was before this run, so the earlier report can be put
        ' back at the end when the earlier deflection turns out larger.
        Dim ss2 As String

        '=================
        If imntop = 1 And Text25.Text <> "---" Then ss2 = sprogib
        ' The report is cleared only after the old text has been copied into ss2. Any early exit
        ' below therefore leaves sprogib empty.
        sprogib = ""
        ' When ktipras is 1 and the Fm4 value in Text3(6) exceeds the one in Text3(8), the method
        ' stops here. Text25 and Text5 are left untouched and the report stays empty.
        If ktipras = 1 And Val(Fm4.Text3(6).Text) > Val(Fm4.Text3(8).Text) Then Exit Sub
        ' Every report line in this method is added only when kot is 1. The numeric results are
        ' computed the same way whatever kot holds.
        If kot = 1 Then sprogib = sprogib & vbCrLf & "***Выполняем расчет по прогибу  ***" & vbCrLf & vbCrLf

        If kot = 1 Then sprogib = sprogib & vbCrLf & "[Расчет железобетонного элемента по прогибу согласно требований СП63.13330.2018 п.8.2.19...8.2.31]" & vbCrLf & vbCrLf

        ' Only the wording of the report depends on ktra; the numeric formulas below are the same
        ' for ktra 0 and 1, even where the printed formula omits the As' term.
        If ktra = 1 And kot = 1 Then sprogib = sprogib & "Согласно требований СП 295.1325800.2017 расчет выполняем без учета сжатой арматуры" & vbCrLf

        ' ch3jk runs before any of the shared moment and area values are read below.
        ch3jk()

        ' When erfref is checked, the full moment qfm1 is used; otherwise the long-term part qfm1
        ' - qfm2 is used. Either is divided by the factor in kprklkf1. Example: qfm1 = 500000,
        ' qfm2 = 100000, factor 1.15 gives Mf = 400000 / 1.15 ≈ 347826 kg*cm.
        If erfref.Checked = True Then

            If kot = 1 Then sprogib = sprogib & "Значение МАХ допустимого прогиба ограничено технологическими или конструктивными требованиями" & vbCrLf
            mn_pod = qfm1 / Val(kprklkf1.Text)
            If kot = 1 Then sprogib = sprogib & "Значение момента от всех нормативных нагрузок Мf = M = " & Format(mn_pod, "0.0##") & "кг*см" & vbCrLf

        Else

            If kot = 1 Then sprogib = sprogib & "Значение МАХ допустимого прогиба ограничено эстетико-психологическими требованиями" & vbCrLf
            mn_pod = (qfm1 - qfm2) / Val(kprklkf1.Text)
            If kot = 1 Then sprogib = sprogib & "Значение момента от нормативных нагрузок длительного действия Мf = Ml = " & Format(mn_pod, "0.0##") & "кг*см" & vbCrLf
        End If

        ' VB gives And higher precedence than Or, so the inner test reads (_Toolbar3_Button2 And
        ' _Toolbar3_Button6) Or Option7(6) Or Option7(12). The same test appears several times
        ' below; here it changes only the printed label, and qfm3 is used in both cases.
        If ktipras = 0 And Combo1(1).Visible = False And (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Or Option7(6).Checked = True Or Option7(12).Checked = True) Then
            If kot = 1 Then sprogib = sprogib & "Значение момента трещинообразования на опоре Мcrc = " & Format(qfm3, "0.0##") & "кг*см" & vbCrLf
            If kot = 1 Then sprogib = sprogib & "(смотри расчет на трещинообразование) " & vbCrLf
        Else
            If kot = 1 Then sprogib = sprogib & "Значение момента трещинообразования в середине пролета Мcrc = " & Format(qfm3, "0.0##") & "кг*см" & vbCrLf
            If kot = 1 Then sprogib = sprogib & "(смотри расчет на трещинообразование) " & vbCrLf
        End If

        Dim tlcj, tlch As String
        ' qf_pr, qb_pr and qhf_pr select which flange width and thickness feed the cracked-section
        ' formulas. tlcj and tlch hold only the symbol names that are printed with them.
        Dim qf_pr As Short
        Dim qb_pr, qhf_pr As Single

        'определяем кривизну с учетом трещин в растянутом бетоне
        If mn_pod >= qfm3 Then

            ' Equality counts as cracked: Mf = Mcrc goes down this branch and gives Ws = 0.2.
            If kot = 1 Then sprogib = sprogib & "Кривизну определяем с учетом трещин (Mcrc < Мf)" & vbCrLf
            ' Example: Mcrc = 200000 and Mf = 500000 give Ws = 1 - 0.8 * 0.4 = 0.68. A larger Mf
            ' pushes Ws towards 1, and Mf = Mcrc gives 0.2.
            qws = 1 - 0.8 * qfm3 / mn_pod
            If kot = 1 Then sprogib = sprogib & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/Mf = " & Format(qws, "0.0##") & vbCrLf
            ' Ws is kept at 0.2 or more because qas2 divides by it; a smaller Ws would inflate the
            ' steel ratio without limit.
            If qws < 0.2 Then
                If kot = 1 Then sprogib = sprogib & "Так как значение Ws<0.2 принимаем Ws = 0.2" & vbCrLf
                qws = 0.2
            End If

            ' With qfm2 ≤ 0 or fdwef checked, Eb1,red comes from whichever of fot75, fot50 or
            ' fot40 is checked. Otherwise the fixed 0.0015 is used.
            If (qfm2 <= 0 Or fdwef.Checked = True) Then
                If fot75.Checked = True Then qbetred = 0.0024
                If fot50.Checked = True Then qbetred = 0.0028
                If fot40.Checked = True Then qbetred = 0.0034
            Else
                qbetred = 0.0015
            End If
            '
            If kot = 1 Then sprogib = sprogib & "Коэффициент Eb1,red = " & Format(qbetred, "0.0000") & " (п.6.1.21 СП63.13330.2018)" & vbCrLf
            If kot = 1 Then sprogib = sprogib & "Приведенный модуль деформации бетона Eb,red: " & vbCrLf
            ' Eb,red is the Text22 value divided by the strain Eb1,red. Example: 220 / 0.0015 ≈
            ' 146667 kg/cm2. A larger strain gives a softer concrete and so a larger curvature.
            qebetred = Val(Text22.Text) / qbetred
            If kot = 1 Then sprogib = sprogib & "Eb,red = Rb,ser/Eb1,red = " & Format(qebetred, "0.0") & "кг/см2" & vbCrLf

            If kot = 1 Then sprogib = sprogib & "Площадь растянутой арматуры Аs = " & Format(qasprnf, "0.0##") & "см2" & vbCrLf

            If kot = 1 Then sprogib = sprogib & "Площадь сжатой арматуры Аs' = " & Format(qasprvf, "0.0##") & "см2" & vbCrLf

            ' qas1 is computed only when compressed steel exists. With As' = 0, qas11 below is
            ' still zero because it multiplies by the area.
            If qasprvf > 0 Then
                If kot = 1 Then sprogib = sprogib & "Коэффициент приведения сжатой арматуры к бетону As1: " & vbCrLf
                qas1 = les / qebetred
                If kot = 1 Then sprogib = sprogib & "As1 = Es/Eb,red = " & Format(qas1, "0.0##") & vbCrLf
            End If

            If qasprnf > 0 Then
                If kot = 1 Then sprogib = sprogib & "Коэффициент приведения растянутой арматуры к бетону As2: " & vbCrLf
                ' Dividing by Ws makes the tension-steel ratio grow as cracking grows. Example: Es
                ' = 2000000, Eb,red = 146667 and Ws = 0.68 give As2 ≈ 13.64 / 0.68 ≈ 20.05.
                qas2 = les / qebetred / qws
                If kot = 1 Then sprogib = sprogib & "As2 = Es/(Eb,red*Ws) = " & Format(qas2, "0.0##") & vbCrLf
            End If

            ' qa21 acts as h0 in cm: the Text1(0) value times 100, minus the Text1(20) value.
            ' Example: 0.5 and 4 give 50 - 4 = 46 cm. The same expression is recomputed in each
            ' support block.
            qa21 = Val(Text1(0).Text) * 100 - Val(Text1(20).Text)

            ' qas21 is As·As2/(b·h0), where b is Text1(1) times 100. Example: As = 6 cm2, As2 =
            ' 20, b = 20 and h0 = 46 give 120 / 920 ≈ 0.1304. A zero b or h0 here divides by zero.
            qas21 = qasprnf * qas2 / qa21 / Val(Text1(1).Text) / 100
            If kot = 1 Then sprogib = sprogib & "Значение Ms*As2 = As*As2/(b*h0) = " & Format(qas21, "0.0#######") & vbCrLf

            qas11 = qasprvf * qas1 / qa21 / Val(Text1(1).Text) / 100
            If kot = 1 Then sprogib = sprogib & "Значение Ms'*As1 = As'*As1/(b*h0) = " & Format(qas11, "0.0#######") & vbCrLf

            '===============================тавры======если полка в сжатой зоне==============================

            If (ktipras = 0 And Combo1(1).Visible = False And (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Or Option7(6).Checked = True Or Option7(12).Checked = True)) Then
                ' The support-side flange values jb_pr and jh1_pr are used with the labels b1 and
                ' h1 under the same condition that chose the support label. Otherwise jb_pr_ and
                ' jhf_pr are used with bf and (h-hr).
                qf_pr = 1
                tlcj = "b1"
                tlch = "h1"
                qb_pr = jb_pr
                qhf_pr = jh1_pr
            Else
                qf_pr = 0
                tlcj = "bf"
                tlch = "(h-hr)"
                qb_pr = jb_pr_
                qhf_pr = jhf_pr
            End If

            ' With VB precedence this reads: _Toolbar4_Button1, or Button4 with qf_pr 0 and no
            ' b_obmendvut, or Button4 with qf_pr 1, or Button3 with qf_pr 0 and b_obmendvut. Those
            ' cases use the plain z, without the flange overhang; the same test is repeated for
            ' the X label and for Ired.
            If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button4.Checked = True And qf_pr = 0 And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And qf_pr = 1 Or _Toolbar4_Button3.Checked = True And qf_pr = 0 And b_obmendvut = True Then
                qaabv = qas11 + qas21

                If kot = 1 Then sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2 = " & Format(qaabv, "0.0######") & vbCrLf
            Else
                ' The overhang adds (qb_pr - b)·qhf_pr/(b·h0) to z. Example: qb_pr = 100, b = 20,
                ' qhf_pr = 10 and h0 = 46 add 800 / 920 ≈ 0.87 to z.
                qaabv = qas11 + qas21 + (qb_pr - Val(Text1(1).Text) * 100) * qhf_pr / Val(Text1(1).Text) / 100 / qa21
                If kot = 1 Then sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2+(" & tlcj & "-b)*" & tlch & "/b/h0 = " & Format(qaabv, "0.0######") & vbCrLf
            End If

            If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button4.Checked = True And qf_pr = 0 And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And qf_pr = 1 Or _Toolbar4_Button3.Checked = True And qf_pr = 0 And b_obmendvut = True Then
                '=====================================================================================================================
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем по формуле (8.151) высоту сжатой зоны X: " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем по формуле (6.77) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
            Else
                '=====================================================================================================================
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем по формуле (8.152) высоту сжатой зоны X: " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем по формуле (6.78) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
            End If
            ' The positive root of the compressed-zone quadratic, scaled by h0. Example: qas21 =
            ' 0.05, qas11 = 0, z = 0.05 and h0 = 46 give 46 × (√(0.0025 + 0.1) - 0.05) ≈ 46 ×
            ' 0.270 ≈ 12.43 cm.
            qax2 = qa21 * (Math.Sqrt(qaabv * qaabv + 2 * (qas21 + qas11 * Val(Text1(25).Text) / qa21)) - qaabv)
            If kot = 1 Then sprogib = sprogib & "X = h0*(корень{z*z+2*(Ms*As2+Ms'*As1*a'/h0)}-z) = " & Format(qax2, "0.0000") & "см" & vbCrLf

            ' момент инерции
            If kot = 1 And ktra = 0 Then sprogib = sprogib & "Момент инерции приведенного сечения (формула 8.148): " & vbCrLf

            If kot = 1 And ktra = 1 Then sprogib = sprogib & "Момент инерции приведенного сечения (формула 6.75 СП 295.1325800.2017): " & vbCrLf
            If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button4.Checked = True And qf_pr = 0 And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And qf_pr = 1 Or _Toolbar4_Button3.Checked = True And qf_pr = 0 And b_obmendvut = True Then
                ' Rectangular transformed inertia: the b·X³/3 of the compressed concrete, plus
                ' each steel area times its ratio times the square of its distance from X (h0 - X
                ' for As, X - a' for As').
                qired = Val(Text1(1).Text) * 100 * qax2 ^ 3 / 3 + qas2 * qasprnf * (qa21 - qax2) ^ 2 + qas1 * qasprvf * (qax2 - Val(Text1(25).Text)) ^ 2
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
            Else
                ' The choice rests on whether X stays within qhf_pr. If it does, the whole
                ' compressed zone is flange width, so qb_pr replaces b in the cubic term and no
                ' separate overhang term is needed.
                If qax2 <= qhf_pr Then   'верх не работает
                    qired = qb_pr * qax2 ^ 3 / 3 + qas2 * qasprnf * (qa21 - qax2) ^ 2 + qas1 * qasprvf * (qax2 - Val(Text1(25).Text)) ^ 2
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = " & tlcj & "*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = " & tlcj & "*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                Else
                    ' When X passes the flange, the web term b·X³/3 is kept, and the overhang area
                    ' qhf_pr·(qb_pr - b) is added with its lever arm X - qhf_pr/2 squared.
                    qired = Val(Text1(1).Text) * 100 * qax2 ^ 3 / 3 + qhf_pr * (qb_pr - Val(Text1(1).Text) * 100) * (qax2 - qhf_pr / 2) ^ 2 + qas2 * qasprnf * (qa21 - qax2) ^ 2 + qas1 * qasprvf * (qax2 - Val(Text1(25).Text)) ^ 2
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = b*X*X*X/3+" & "hf*(" & tlcj & "-b)*(X-" & tlch & "/2)^2+" & "As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = b*X*X*X/3+" & "hf*(" & tlcj & "-b)*(X-" & tlch & "/2)^2+" & "As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                End If
            End If

            '=====================================================================================================================
            'вычисляем кривизну от постоянных длительных нагрузок


            If ktipras = 0 And Combo1(1).Visible = False And (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Or Option7(6).Checked = True Or Option7(12).Checked = True) Then
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем кривизну на опоре по формуле (8.142): " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем кривизну на опоре по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
            Else
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем кривизну в пролете по формуле (8.142): " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем кривизну в пролете по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
            End If

            ' Curvature is Mf/(Eb,red·Ired) in 1/cm. Example: 347826 / (146667 × 20000) ≈ 1.19e-4
            ' 1/cm.
            ae = mn_pod / qebetred / qired
            If kot = 1 Then sprogib = sprogib & "1/r = Mf/Eb,red/Ired =" & Format(ae, "0.0###############") & " (1/см)" & vbCrLf

            '=====================================================================================================================
            'вычисляем жесткость сечения при постоянных длительных нагрузках
            If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then
                ' The stiffness ah is worked out only for ikons ≠ 0 with iop9 equal to 6 or 12,
                ' and it is only printed. The deflection uses ae, not ah.
                ah = qebetred * qired
                If kot = 1 Then sprogib = sprogib & "Жесткость сечения J = Eb,red*Ired =" & Format(ah, "0") & " (кг*см2)" & vbCrLf
            End If

        Else ' определяем кривизну без учета трещин в растянутом бетоне

            ' In the uncracked case, the section inertia qfm5 is reused as Ired instead of
            ' computing a transformed section.
            If kot = 1 Then sprogib = sprogib & "Кривизну определяем без учета трещин (Mcrc >= Мf/К)" & vbCrLf
            If kot = 1 Then sprogib = sprogib & "Момент инерции приведенного сечения относительно его центра тяжести (смотри расчет Мcrc):" & vbCrLf
            If kot = 1 Then sprogib = sprogib & "Ired = " & Format(qfm5, "0.0##") & "см4" & vbCrLf

            If erfref.Checked = True Then
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.146):" & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.72 СП 295.1325800.2017):" & vbCrLf
                ' With erfref checked, the short-term modulus is 0.85 times the Text20 value.
                ' Example: 300000 gives 255000 kg/cm2.
                qeb1_ = 0.85 * Val(Text20.Text)
                If kot = 1 Then sprogib = sprogib & "Eb1 = 0.85*Eb = " & Format(qeb1_, "0.0##") & "кг/см2" & vbCrLf
            Else
                If kot = 1 And m(17).Checked = False Then sprogib = sprogib & "Коэффициент ползучести бетона (таблица 6.12):" & vbCrLf
                If kot = 1 And m(17).Checked = True Then sprogib = sprogib & "Коэффициент ползучести бетона:" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "фb,cr = " & Format(Val(hthy(0).Text), "0.0#") & vbCrLf
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.147):" & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.73 СП 295.1325800.2017):" & vbCrLf
                ' Otherwise the creep coefficient from hthy(0) softens the modulus. Example: Eb =
                ' 300000 and φ = 2 give 300000 / 3 = 100000 kg/cm2, three times the curvature of
                ' the unreduced modulus.
                qeb1_ = Val(Text20.Text) / (1 + Val(hthy(0).Text))
                If kot = 1 Then sprogib = sprogib & "Eb1 = Eb/(1+фb,cr) = " & Format(qeb1_, "0.0##") & "кг/см2" & vbCrLf

            End If

            '=====================================================================================================================
            'вычисляем кривизну от постоянных длительных нагрузок
            If ktipras = 0 And Combo1(1).Visible = False And (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Or Option7(6).Checked = True Or Option7(12).Checked = True) Then
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем кривизну на опоре по формуле (8.142): " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем кривизну на опоре по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
            Else
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем кривизну в пролете по формуле (8.142): " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем кривизну в пролете по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
            End If

            ' Same formula as the cracked case but with Eb1 and qfm5. Example: 347826 / (255000 ×
            ' 25000) ≈ 5.46e-5 1/cm.
            ae = mn_pod / qeb1_ / qfm5
            If kot = 1 Then sprogib = sprogib & "1/r = Mf/Eb1/Ired =" & Format(ae, "0.0###############") & " (1/см)" & vbCrLf


            '=====================================================================================================================
            'вычисляем жесткость сечения при постоянных длительных нагрузках
            If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then
                ah = qeb1_ * qfm5
                If kot = 1 Then sprogib = sprogib & "Жесткость сечения J = Eb1*Ired =" & Format(ah, "0") & " (кг*см2)" & vbCrLf
            End If

        End If

        '==================================================================================================================
        '==================================================================================================================

        'Прогиб от поворота на опорах
        mxl = 0
        ' Both support curvatures start at zero so that a zero support moment adds nothing to the
        ' final formula.
        mxr = 0

        'подгоняем значения моментов

        If ktipras = 0 Then
            ' mn_pod can be overwritten here because ae already holds the curvature from the
            ' governing moment. For ktipras 0 the four support values come straight from the qmax
            ' fields.
            mn_pod = qmaxleft
            mn_bet = qmaxleftall
            mn_rob = qmaxright
            mn_rfull = qmaxrightall
        Else
            If ktipras = 1 Then
                ' For ktipras 1 and 2, the support values are read from pairs of Fm4 fields:
                ' Text3(0..3) give the totals and text3_15..text3_18 the values subtracted from
                ' them below.
                mn_pod = Val(Fm4.text3_15.Text)
                mn_bet = Val(Fm4.Text3(0).Text)
                mn_rob = Val(Fm4.text3_16.Text)
                mn_rfull = Val(Fm4.Text3(1).Text)
            End If
            If ktipras = 2 Then
                mn_pod = Val(Fm4.text3_17.Text)
                mn_bet = Val(Fm4.Text3(2).Text)
                mn_rob = Val(Fm4.text3_18.Text)
                mn_rfull = Val(Fm4.Text3(3).Text)
            End If

            ' When Fm4.Op1 is unchecked, the values are multiplied by a length field divided by
            ' 1000: Text3(6) for ktipras 2 and Text3(8) for ktipras 1.
            If Fm4.Op1.Checked = False And ktipras = 2 Then
                mn_pod = mn_pod * Val(Fm4.Text3(6).Text) / 1000
                mn_bet = mn_bet * Val(Fm4.Text3(6).Text) / 1000
                mn_rob = mn_rob * Val(Fm4.Text3(6).Text) / 1000
                mn_rfull = mn_rfull * Val(Fm4.Text3(6).Text) / 1000
            End If
            '
            If Fm4.Op1.Checked = False And ktipras = 1 Then
                mn_pod = mn_pod * Val(Fm4.Text3(8).Text) / 1000
                mn_bet = mn_bet * Val(Fm4.Text3(8).Text) / 1000
                mn_rob = mn_rob * Val(Fm4.Text3(8).Text) / 1000
                mn_rfull = mn_rfull * Val(Fm4.Text3(8).Text) / 1000
            End If

            ' Dividing by 100000 puts these values on the same scale as the qmax fields. The
            ' support blocks multiply by 100000 again to print and use them in kg*cm.
            mn_pod = mn_pod / 100000
            mn_bet = mn_bet / 100000
            mn_rob = mn_rob / 100000
            mn_rfull = mn_rfull / 100000

            ' After this, mn_pod and mn_rob are the total minus the field value. The long-term
            ' branches below subtract exactly these amounts from the totals.
            mn_pod = mn_bet - mn_pod
            mn_rob = mn_rfull - mn_rob


        End If

        '===========================================================
        'Прогиб под опорой слева
        '===========================================================

        If mn_bet <> 0 Then

            ' The left support block runs only when mn_bet is nonzero, so a span without a left
            ' moment keeps mxl = 0.
            If kot = 1 Then sprogib = sprogib & vbCrLf & "<<<Расчет кривизны на опоре слева>>>" & vbCrLf

            '=====================================================================================================================
            If erfref.Checked = True Then
                If kot = 1 Then sprogib = sprogib & "Значение расчетного момента от всех нагрузок Мf1 = M = " & Format(Math.Abs(mn_bet) * 100000, "0.0##") & "кг*см" & vbCrLf
                ' Absolute values are used, so a hogging moment entered as negative still gives a
                ' positive curvature. Example: mn_bet = -5 gives Mf1 = 500000 kg*cm.
                mce1 = Math.Abs(mn_bet) * 100000
            Else
                ' Long-term moment is |total| - |subtracted part|. Example: 5 and 1 give 500000 -
                ' 100000 = 400000 kg*cm.
                mce1 = Math.Abs(mn_bet) * 100000 - Math.Abs(mn_pod) * 100000
                If kot = 1 Then sprogib = sprogib & "Значение расчетного момента от нагрузок длительного действия Мf1 = Ml = " & Format(mce1, "0.0##") & "кг*см" & vbCrLf
            End If
            '=====================================================================================================================
            If kot = 1 Then sprogib = sprogib & "Значение момента трещинообразования на опоре слева Мcrc = " & Format(qfm33, "0.0##") & "кг*см" & vbCrLf
            If kot = 1 Then sprogib = sprogib & "(смотрите расчет на трещинообразование) " & vbCrLf
            '=====================================================================================================================

            If mce1 / Val(kprklkf1.Text) >= qfm33 And qfm33 <> 0 Then
                '=====================================================================================================================
                'определяем кривизну с учетом трещин в растянутом бетоне
                'коэффициент неравномерности
                If kot = 1 Then sprogib = sprogib & "По результатам расчета на трещинообразование в растянутой зоне имеются трещины." & vbCrLf
                ' At the supports the test is Mf1/K ≥ qfm33, not Mf ≥ Mcrc, and a zero qfm33
                ' always leads to the uncracked path. Both supports share the same qfm33, qasprnff
                ' and qasprvff.
                If kot = 1 Then sprogib = sprogib & "Кривизну на опоре слева определяем с учетом трещин (Mcrc < Мf1/К)" & vbCrLf
                ' Unlike the test above, Ws uses mce1 without dividing by K. Example: Mcrc =
                ' 150000 and Mf1 = 400000 give 1 - 0.3 = 0.7.
                qws = 1 - 0.8 * qfm33 / mce1
                If kot = 1 Then sprogib = sprogib & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/Mf = " & Format(qws, "0.0##") & vbCrLf
                If qws < 0.2 Then
                    If kot = 1 Then sprogib = sprogib & "Так как значение Ws<0.2 принимаем Ws = 0.2" & vbCrLf
                    qws = 0.2
                End If

                'коэффициент ползучего Eb
                If (qfm22 <= 0 Or fdwef.Checked = True) Then
                    ' Here 0.0015 is used when qfm22 ≤ 0 or fdwef is checked, and the fot options
                    ' decide otherwise.
                    qbetred = 0.0015
                Else
                    If fot75.Checked = True Then qbetred = 0.0024
                    If fot50.Checked = True Then qbetred = 0.0028
                    If fot40.Checked = True Then qbetred = 0.0034
                End If
                '
                If kot = 1 Then sprogib = sprogib & "Коэффициент Eb1,red = " & Format(qbetred, "0.0000") & " (п.6.1.21 СП63.13330.2018)" & vbCrLf

                '=====================================================================================================================
                If kot = 1 Then sprogib = sprogib & "Приведенный модуль деформации бетона Eb,red: " & vbCrLf
                qebetred = Val(Text22.Text) / qbetred
                If kot = 1 Then sprogib = sprogib & "Eb,red = Rb,ser/Eb1,red = " & Format(qebetred, "0.0") & "кг/см2" & vbCrLf
                '=====================================================================================================================


                'Если в сечении имеются сжатая и растянутая арматура, то коэффициенты приведения арматуры As1 и As2 определяются по формулам:

                If kot = 1 Then sprogib = sprogib & "Площадь растянутой арматуры Аs = " & Format(qasprnff, "0.0##") & "см2" & vbCrLf

                If kot = 1 Then sprogib = sprogib & "Площадь сжатой арматуры Аs' = " & Format(qasprvff, "0.0##") & "см2" & vbCrLf

                If qasprvff > 0 Then
                    If kot = 1 Then sprogib = sprogib & "Коэффициент приведения сжатой арматуры к бетону As1: " & vbCrLf
                    ' qas1 and qas2 are recomputed from this support's Eb,red and Ws. Both
                    ' overwrite the mid-span values, which are no longer needed.
                    qas1 = les / qebetred
                    If kot = 1 Then sprogib = sprogib & "As1 = Es/Eb,red = " & Format(qas1, "0.0##") & vbCrLf
                End If

                If qasprnff > 0 Then
                    If kot = 1 Then sprogib = sprogib & "Коэффициент приведения растянутой арматуры к бетону As2: " & vbCrLf
                    qas2 = les / qebetred / qws
                    If kot = 1 Then sprogib = sprogib & "As2 = Es/(Eb,red*Ws) = " & Format(qas2, "0.0##") & vbCrLf
                End If

                ' h0 is rebuilt from the same Text1 fields, so it matches the mid-span value.
                qa21 = Val(Text1(0).Text) * 100 - Val(Text1(20).Text)

                ' The support ratios use the support areas qasprnff and qasprvff, not the mid-span
                ' qasprnf and qasprvf.
                qas21 = qasprnff * qas2 / qa21 / Val(Text1(1).Text) / 100
                If kot = 1 Then sprogib = sprogib & "Значение Ms*As2 = As*As2/(b*h0) = " & Format(qas21, "0.0#######") & vbCrLf

                qas11 = qasprvff * qas1 / qa21 / Val(Text1(1).Text) / 100
                If kot = 1 Then sprogib = sprogib & "Значение Ms'*As1 = As'*As1/(b*h0) = " & Format(qas11, "0.0#######") & vbCrLf


                ' With precedence: _Toolbar4_Button1, or Button3 without b_obmendvut, or Button4
                ' with b_obmendvut. Unlike mid-span, qf_pr plays no part at the supports.
                If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And b_obmendvut = True Then
                    qaabv = qas11 + qas21
                    If kot = 1 Then sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2 = " & Format(qaabv, "0.0######") & vbCrLf
                Else
                    ' At the supports the overhang always uses jb_pr and jh1_pr, whatever branch
                    ' set qb_pr and qhf_pr.
                    qaabv = qas11 + qas21 + (jb_pr - Val(Text1(1).Text) * 100) * jh1_pr / Val(Text1(1).Text) / 100 / qa21
                    If kot = 1 Then sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2+(b1-b)*h1/b/h0 = " & Format(qaabv, "0.0######") & vbCrLf
                End If

                If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And b_obmendvut = True Then
                    '=====================================================================================================================
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем по формуле (8.151) высоту сжатой зоны X: " & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем по формуле (6.77) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                Else
                    '=====================================================================================================================
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем по формуле (8.152) высоту сжатой зоны X: " & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем по формуле (6.78) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                End If

                ' Same root as at mid-span, now with the support steel ratios and z.
                qax2 = qa21 * (Math.Sqrt(qaabv * qaabv + 2 * (qas21 + qas11 * Val(Text1(25).Text) / qa21)) - qaabv)
                If kot = 1 Then sprogib = sprogib & "X = h0*(корень{z*z+2*(Ms*As2+Ms'*As1*a'/h0)}-z) = " & Format(qax2, "0.0000") & "см" & vbCrLf

                ' момент инерции
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Момент инерции приведенного сечения (формула 8.148): " & vbCrLf

                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Момент инерции приведенного сечения (формула 6.75 СП 295.1325800.2017): " & vbCrLf

                If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And b_obmendvut = True Then
                    qired = Val(Text1(1).Text) * 100 * qax2 ^ 3 / 3 + qas2 * qasprnff * (qa21 - qax2) ^ 2 + qas1 * qasprvff * (qax2 - Val(Text1(25).Text)) ^ 2
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                Else
                    ' The flange test compares X with jh1_pr. If X stays inside it, jb_pr replaces
                    ' b in the cubic term.
                    If qax2 <= jh1_pr Then   'верх не работает
                        qired = jb_pr * qax2 ^ 3 / 3 + qas2 * qasprnff * (qa21 - qax2) ^ 2 + qas1 * qasprvff * (qax2 - Val(Text1(25).Text)) ^ 2
                        If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = " & tlcj & "*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = " & tlcj & "*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    Else
                        '=====================================================================================================================
                        qired = Val(Text1(1).Text) * 100 * qax2 ^ 3 / 3 + jh1_pr * (jb_pr - Val(Text1(1).Text) * 100) * (qax2 - jh1_pr / 2) ^ 2 + qas2 * qasprnff * (qa21 - qax2) ^ 2 + qas1 * qasprvff * (qax2 - Val(Text1(25).Text)) ^ 2
                        If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = b*X*X*X/3+" & "hf*(" & tlcj & "-b)*(X-" & tlch & "/2)^2+" & "As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = b*X*X*X/3+" & "hf*(" & tlcj & "-b)*(X-" & tlch & "/2)^2+" & "As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                End If

                '=====================================================================================================================
                'вычисляем кривизну от постоянных и длительных нагрузок
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем кривизну на опоре слева по формуле (8.142): " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем кривизну на опоре слева по формуле (6.68) СП 295.1325800.2017: " & vbCrLf

                ' mxl is the left support curvature used by the final formula. It is positive
                ' whenever mce1 is.
                mxl = mce1 / qebetred / qired
                If kot = 1 Then sprogib = sprogib & "1/rl = Mf1/Eb,red/Ired =" & Format(mxl, "0.0###############") & " (1/см)" & vbCrLf
                '=====================================================================================================================
                'вычисляем жесткость сечения при постоянных длительных нагрузках
                If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then
                    ah = qebetred * qired
                    If kot = 1 Then sprogib = sprogib & "Жесткость сечения J = Eb,red*Ired =" & Format(ah, "0") & " (кг*см2)" & vbCrLf
                End If

            Else

                '=====================================================================================================================
                'определяем кривизну
                '=====================================================================================================================
                If kot = 1 Then sprogib = sprogib & "Кривизну на опоре определяем без учета трещин (Mcrc >= Мf1/К)" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "Момент инерции приведенного сечения относительно его центра тяжести (смотри расчет Мcrc):" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "Ired = " & Format(qfm5, "0.0##") & "см4" & vbCrLf

                If erfref.Checked = True Then
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.146):" & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.72 СП 295.1325800.2017):" & vbCrLf
                    qeb1_ = 0.85 * Val(Text20.Text)
                    If kot = 1 Then sprogib = sprogib & "Eb1 = 0.85*Eb = " & Format(qeb1_, "0.0##") & "кг/см2" & vbCrLf
                Else
                    If kot = 1 And m(17).Checked = False Then sprogib = sprogib & "Коэффициент ползучести бетона (таблица 6.12):" & vbCrLf
                    If kot = 1 And m(17).Checked = True Then sprogib = sprogib & "Коэффициент ползучести бетона:" & vbCrLf
                    If kot = 1 Then sprogib = sprogib & "фb,cr = " & Format(Val(hthy(0).Text), "0.0#") & vbCrLf
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.147):" & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.73 СП 295.1325800.2017):" & vbCrLf
                    qeb1_ = Val(Text20.Text) / (1 + Val(hthy(0).Text))
                    If kot = 1 Then sprogib = sprogib & "Eb1 = Eb/(1+фb,cr) = " & Format(qeb1_, "0.0##") & "кг/см2" & vbCrLf
                End If

                '=====================================================================================================================
                'вычисляем кривизну от постоянных длительных нагрузок
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем кривизну на опоре слева по формуле (8.142): " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем кривизну на опоре слева по формуле (6.68) СП 295.1325800.2017: " & vbCrLf

                ' Uncracked support curvature uses the same Eb1 rule and qfm5 as at mid-span, with
                ' the support moment mce1.
                mxl = mce1 / qeb1_ / qfm5
                If kot = 1 Then sprogib = sprogib & "1/rl = Mf1/Eb1/Ired =" & Format(mxl, "0.0###############") & " (1/см)" & vbCrLf
                '=====================================================================================================================
                'вычисляем жесткость сечения при постоянных длительных нагрузках
                '=====================================================================================================================
                If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then
                    ah = qeb1_ * qfm5
                    If kot = 1 Then sprogib = sprogib & "Жесткость сечения J = Eb1*Ired =" & Format(ah, "0") & " (кг*см2)" & vbCrLf
                End If
            End If
        End If
        '=================================================================================================================
        'Прогиб под опорой справа


        If mn_rfull <> 0 Then
            ' The right support mirrors the left with mn_rfull and mn_rob. mce1 is reused, which
            ' overwrites the left value after mxl has already been stored.
            If kot = 1 Then sprogib = sprogib & vbCrLf & "<<<Расчет кривизны на опоре справа>>>" & vbCrLf

            If erfref.Checked = True Then
                If kot = 1 Then sprogib = sprogib & "Значение расчетного момента от всех нагрузок Мf2 = M = " & Format(Math.Abs(mn_rfull) * 100000, "0.0##") & "кг*см" & vbCrLf
                mce1 = Math.Abs(mn_rfull) * 100000
            Else
                ' Same subtraction as on the left. Example: |mn_rfull| = 4 and |mn_rob| = 0.5 give
                ' 400000 - 50000 = 350000 kg*cm.
                mce1 = Math.Abs(mn_rfull) * 100000 - Math.Abs(mn_rob) * 100000
                If kot = 1 Then sprogib = sprogib & "Значение расчетного момента от нагрузок длительного действия Мf2 = Ml = " & Format(mce1, "0.0##") & "кг*см" & vbCrLf
            End If
            '=====================================================================================================================
            If kot = 1 Then sprogib = sprogib & "Значение момента трещинообразования на опоре справа Мcrc = " & Format(qfm33, "0.0##") & "кг*см" & vbCrLf
            If kot = 1 Then sprogib = sprogib & "(смотри расчет на трещинообразование) " & vbCrLf
            '=====================================================================================================================
            If mce1 / Val(kprklkf1.Text) >= qfm33 And qfm33 <> 0 Then

                '=====================================================================================================================
                'определяем кривизну с учетом трещин в растянутом бетоне
                'коэффициент неравномерности
                '=====================================================================================================================

                If kot = 1 Then sprogib = sprogib & "По результатам расчета на трещинообразование в растянутой зоне имеются трещины." & vbCrLf
                If kot = 1 Then sprogib = sprogib & "Кривизну на опоре слева определяем с учетом трещин (Mcrc < Мf2/К)" & vbCrLf

                ' The right support uses the same qfm33 as the left, so only mce1 makes the two Ws
                ' values differ.
                qws = 1 - 0.8 * qfm33 / mce1
                If kot = 1 Then sprogib = sprogib & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/Mf = " & Format(qws, "0.0##") & vbCrLf
                If qws < 0.2 Then
                    If kot = 1 Then sprogib = sprogib & "Так как значение Ws<0.2 принимаем Ws = 0.2" & vbCrLf
                    qws = 0.2
                End If

                'коэффициент ползучего Eb
                If (qfm22 <= 0 Or fdwef.Checked = True) Then
                    qbetred = 0.0015
                Else
                    If fot75.Checked = True Then qbetred = 0.0024
                    If fot50.Checked = True Then qbetred = 0.0028
                    If fot40.Checked = True Then qbetred = 0.0034
                End If
                '
                If kot = 1 Then sprogib = sprogib & "Коэффициент Eb1,red = " & Format(qbetred, "0.0000") & " (п.6.1.21 СП63.13330.2018)" & vbCrLf

                '=====================================================================================================================
                If kot = 1 Then sprogib = sprogib & "Приведенный модуль деформации бетона Eb,red: " & vbCrLf
                qebetred = Val(Text22.Text) / qbetred
                If kot = 1 Then sprogib = sprogib & "Eb,red = Rb,ser/Eb1,red = " & Format(qebetred, "0.0") & "кг/см2" & vbCrLf
                '=====================================================================================================================

                'Если в сечении имеются сжатая и растянутая арматура, то коэффициенты приведения арматуры As1 и As2 определяются по формулам:

                If kot = 1 Then sprogib = sprogib & "Площадь растянутой арматуры Аs = " & Format(qasprnff, "0.0##") & "см2" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "Площадь сжатой арматуры Аs' = " & Format(qasprvff, "0.0##") & "см2" & vbCrLf

                If qasprvff > 0 Then
                    If kot = 1 Then sprogib = sprogib & "Коэффициент приведения сжатой арматуры к бетону As1: " & vbCrLf
                    qas1 = les / qebetred
                    If kot = 1 Then sprogib = sprogib & "As1 = Es/Eb,red = " & Format(qas1, "0.0##") & vbCrLf
                End If
                If qasprnff > 0 Then
                    If kot = 1 Then sprogib = sprogib & "Коэффициент приведения растянутой арматуры к бетону As2: " & vbCrLf
                    ' As on the left, a lower Ws raises As2. Ws = 0.2 gives five times Es/Eb,red.
                    qas2 = les / qebetred / qws
                    If kot = 1 Then sprogib = sprogib & "As2 = Es/(Eb,red*Ws) = " & Format(qas2, "0.0##") & vbCrLf
                End If

                ' h0 is recomputed again; all three blocks use identical geometry.
                qa21 = Val(Text1(0).Text) * 100 - Val(Text1(20).Text)

                qas21 = qasprnff * qas2 / qa21 / Val(Text1(1).Text) / 100
                If kot = 1 Then sprogib = sprogib & "Значение Ms*As2 = As*As2/(b*h0) = " & Format(qas21, "0.0#######") & vbCrLf

                qas11 = qasprvff * qas1 / qa21 / Val(Text1(1).Text) / 100
                If kot = 1 Then sprogib = sprogib & "Значение Ms'*As1 = As'*As1/(b*h0) = " & Format(qas11, "0.0#######") & vbCrLf


                If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And b_obmendvut = True Then
                    qaabv = qas11 + qas21
                    If kot = 1 Then sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2 = " & Format(qaabv, "0.0######") & vbCrLf
                Else
                    qaabv = qas11 + qas21 + (jb_pr - Val(Text1(1).Text) * 100) * jh1_pr / Val(Text1(1).Text) / 100 / qa21
                    If kot = 1 Then sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2+(b1-b)*h1/b/h0 = " & Format(qaabv, "0.0######") & vbCrLf
                End If

                If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And b_obmendvut = True Then
                    '=====================================================================================================================
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем по формуле (8.151) высоту сжатой зоны X: " & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем по формуле (6.77) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                Else
                    '=====================================================================================================================
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем по формуле (8.152) высоту сжатой зоны X: " & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем по формуле (6.78) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                End If

                qax2 = qa21 * (Math.Sqrt(qaabv * qaabv + 2 * (qas21 + qas11 * Val(Text1(25).Text) / qa21)) - qaabv)
                If kot = 1 Then sprogib = sprogib & "X = h0*(корень{z*z+2*(Ms*As2+Ms'*As1*a'/h0)}-z) = " & Format(qax2, "0.0000") & "см" & vbCrLf


                ' момент инерции
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Момент инерции приведенного сечения (формула 8.148): " & vbCrLf

                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Момент инерции приведенного сечения (формула 6.75 СП 295.1325800.2017): " & vbCrLf
                If _Toolbar4_Button1.Checked = True Or _Toolbar4_Button3.Checked = True And b_obmendvut = False Or _Toolbar4_Button4.Checked = True And b_obmendvut = True Then
                    qired = Val(Text1(1).Text) * 100 * qax2 ^ 3 / 3 + qas2 * qasprnff * (qa21 - qax2) ^ 2 + qas1 * qasprvff * (qax2 - Val(Text1(25).Text)) ^ 2
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                Else
                    If qax2 <= jh1_pr Then   'верх не работает
                        qired = jb_pr * qax2 ^ 3 / 3 + qas2 * qasprnff * (qa21 - qax2) ^ 2 + qas1 * qasprvff * (qax2 - Val(Text1(25).Text)) ^ 2
                        If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = " & tlcj & "*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = " & tlcj & "*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    Else
                        qired = Val(Text1(1).Text) * 100 * qax2 ^ 3 / 3 + jh1_pr * (jb_pr - Val(Text1(1).Text) * 100) * (qax2 - jh1_pr / 2) ^ 2 + qas2 * qasprnff * (qa21 - qax2) ^ 2 + qas1 * qasprvff * (qax2 - Val(Text1(25).Text)) ^ 2
                        If kot = 1 And ktra = 0 Then sprogib = sprogib & "Ired = b*X*X*X/3+" & "hf*(" & tlcj & "-b)*(X-" & tlch & "/2)^2+" & "As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        If kot = 1 And ktra = 1 Then sprogib = sprogib & "Ired = b*X*X*X/3+" & "hf*(" & tlcj & "-b)*(X-" & tlch & "/2)^2+" & "As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                End If


                '=====================================================================================================================
                'вычисляем кривизну от постоянных и длительных нагрузок
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем кривизну на опоре справа по формуле (8.142): " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем кривизну на опоре справа по формуле (6.68) СП 295.1325800.2017: " & vbCrLf

                ' mxr is the right support curvature. Together with mxl it reduces the span
                ' deflection in the final formula.
                mxr = mce1 / qebetred / qired
                If kot = 1 Then sprogib = sprogib & "1/rr = Mf2/Eb,red/Ired =" & Format(mxr, "0.0###############") & " (1/см)" & vbCrLf
                '=====================================================================================================================
                'вычисляем жесткость сечения при постоянных длительных нагрузках
                If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then
                    ah = qebetred * qired
                    If kot = 1 Then sprogib = sprogib & "Жесткость сечения J = Eb,red*Ired =" & Format(ah, "0") & " (кг*см2)" & vbCrLf
                End If

            Else

                If kot = 1 Then sprogib = sprogib & "Кривизну на опоре определяем без учета трещин (Mcrc >= Мf2/К)" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "Момент инерции приведенного сечения относительно его центра тяжести (смотри расчет Мcrc):" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "Ired = " & Format(qfm5, "0.0##") & "см4" & vbCrLf

                If erfref.Checked = True Then
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.146):" & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.72 СП 295.1325800.2017):" & vbCrLf
                    qeb1_ = 0.85 * Val(Text20.Text)
                    If kot = 1 Then sprogib = sprogib & "Eb1 = 0.85*Eb = " & Format(qeb1_, "0.0##") & "кг/см2" & vbCrLf
                Else
                    If kot = 1 And m(17).Checked = False Then sprogib = sprogib & "Коэффициент ползучести бетона (таблица 6.12):" & vbCrLf
                    If kot = 1 And m(17).Checked = True Then sprogib = sprogib & "Коэффициент ползучести бетона:" & vbCrLf
                    If kot = 1 Then sprogib = sprogib & "фb,cr = " & Format(Val(hthy(0).Text), "0.0#") & vbCrLf
                    If kot = 1 And ktra = 0 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.147):" & vbCrLf
                    If kot = 1 And ktra = 1 Then sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.73 СП 295.1325800.2017):" & vbCrLf
                    qeb1_ = Val(Text20.Text) / (1 + Val(hthy(0).Text))
                    If kot = 1 Then sprogib = sprogib & "Eb1 = Eb/(1+фb,cr) = " & Format(qeb1_, "0.0##") & "кг/см2" & vbCrLf
                End If

                '=====================================================================================================================
                'вычисляем кривизну от постоянных длительных нагрузок
                If kot = 1 And ktra = 0 Then sprogib = sprogib & "Вычисляем кривизну на опоре справа по формуле (8.142): " & vbCrLf
                If kot = 1 And ktra = 1 Then sprogib = sprogib & "Вычисляем кривизну на опоре справа по формуле (6.68) СП 295.1325800.2017: " & vbCrLf

                ' Uncracked right curvature: mce1 divided by Eb1 and qfm5.
                mxr = mce1 / qeb1_ / qfm5
                If kot = 1 Then sprogib = sprogib & "1/rr = Mf2/Eb1/Ired =" & Format(mxr, "0.0###############") & " (1/см)" & vbCrLf
                '=====================================================================================================================
                'вычисляем жесткость сечения при постоянных длительных нагрузках
                If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then
                    ah = qeb1_ * qfm5
                    If kot = 1 Then sprogib = sprogib & "Жесткость сечения J = Eb1*Ired =" & Format(ah, "0") & " (кг*см2)" & vbCrLf
                End If
            End If
            '========================
        End If
        '=================================================================================================================

        'вычисляем коэф. 'S'
        '===================================================================

        If ktipras = 0 Then

            ' Only ktipras 0 weights S from the moment grid. With erfref checked, every row of MS3
            ' is used; otherwise a long-term table is first assembled in Form4.MS5.
            If erfref.Checked = True Then

                If Combo1(1).Visible = False And (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Or Option7(6).Checked = True Or Option7(12).Checked = True) Then
                    If kot = 1 Then sprogib = sprogib & vbCrLf & "Таблица значений моментов на опоре" & vbCrLf
                Else
                    If kot = 1 Then sprogib = sprogib & vbCrLf & "Таблица значений моментов в середине пролета" & vbCrLf
                End If

                If kot = 1 Then sprogib = sprogib & "по каждой нагрузке и коэффициента S: " & vbCrLf & vbCrLf

                'цикл по всем нагрузкам


                ns4 = 0
                ns5 = 0
                ns6 = 0
                ' Row 0 is skipped as a header. Column 1 holds a moment and column 2 the S for
                ' that load; both are read with Val.
                For i3 = 1 To MS3.Rows - 1
                    MS3.Row = i3
                    MS3.Col = 1
                    s4 = Val(MS3.Text)
                    MS3.Col = 2
                    s5 = Val(MS3.Text)
                    '=================================

                    ns4 = ns4 + Math.Abs(s4)
                    ns6 = ns6 + s4

                    ' S is weighted by absolute moment. Example: rows (100, 0.104) and (-50,
                    ' 0.125) give ns4 = 150 and ns5 = 16.65, so S = 0.111; ns6 = 50 stays
                    ' positive.
                    ns5 = ns5 + Math.Abs(s4) * s5
                Next



                ' An empty grid or all-zero moments give S = 0, which would make the deflection
                ' term zero.
                If ns4 <> 0 Then
                    s3 = ns5 / ns4
                Else

                    s3 = 0
                End If
                If kot = 1 Then sprogib = sprogib & vbCrLf & vbCrLf & "Cредневзвешенное значение коэффициента S:" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "S = " & Format(s3, "0.0################") & vbCrLf
            Else
                'выполняем расчет по моментам длительного действия


                If Combo1(1).Visible = False And (_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Or Option7(6).Checked = True Or Option7(12).Checked = True) Then
                    If kot = 1 Then sprogib = sprogib & vbCrLf & "Таблица значений моментов на опоре" & vbCrLf
                Else
                    If kot = 1 Then sprogib = sprogib & vbCrLf & "Таблица значений моментов в середине пролета" & vbCrLf
                End If

                If kot = 1 Then sprogib = sprogib & "по каждой длительной нагрузке и коэффициента S: " & vbCrLf & vbCrLf

                'цикл по всем нагрузкам
                Form4.MS5.Rows = Form4.MS4.Rows
                ' Column 0 and 2 come from MS3 and column 1 from Form4.MS4, row by row. MS3 is
                ' indexed by the same i3, so it needs at least as many rows as Form4.MS4.
                For i3 = 1 To Form4.MS4.Rows - 1
                    Form4.MS4.Row = i3
                    Form4.MS5.Row = i3
                    MS3.Row = i3
                    Form4.MS4.Col = 0
                    Form4.MS5.Col = 0
                    MS3.Col = 0
                    Form4.MS5.Text = MS3.Text

                    Form4.MS4.Col = 1
                    Form4.MS5.Col = 1
                    MS3.Col = 1
                    Form4.MS5.Text = Form4.MS4.Text

                    ' Val only treats a dot as a decimal separator and stops at a comma, so "1,5"
                    ' would read as 1. The first comma is swapped for a dot before the value is
                    ' summed.
                    i4 = InStr(1, Form4.MS5.Text, ",", CompareMethod.Text)
                    If i4 > 0 Then Form4.MS5.Text = Strings.Left(Form4.MS5.Text, i4 - 1) & "." & Strings.Right(Form4.MS5.Text, Len(Form4.MS5.Text) - i4)

                    Form4.MS4.Col = 2
                    Form4.MS5.Col = 2
                    MS3.Col = 2
                    Form4.MS5.Text = MS3.Text
                Next

                '=========================================


                ns4 = 0
                ns5 = 0
                ns6 = 0

                'по всем нагрузкам

                For i3 = 1 To Form4.MS5.Rows - 1
                    Form4.MS5.Row = i3
                    Form4.MS5.Col = 1
                    s4 = Val(Form4.MS5.Text)
                    Form4.MS5.Col = 2
                    s5 = Val(Form4.MS5.Text)
                    '=================================

                    ns4 = ns4 + Math.Abs(s4)
                    ns6 = ns6 + s4

                    ns5 = ns5 + Math.Abs(s4) * s5
                Next
                If ns4 <> 0 Then
                    s3 = ns5 / ns4
                Else

                    s3 = 0
                End If

                If kot = 1 Then sprogib = sprogib & vbCrLf & vbCrLf & "Cредневзвешенное значение коэффициента S:" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "S = " & Format(s3, "0.0################") & vbCrLf
            End If
        Else
            ' For ktipras 1 and 2, S is fixed and ns6 stays 0, so the sign test later keeps a
            ' positive deflection. The support term then uses 0.125 - S ≈ 0.0208.
            s3 = 0.10416666666666667
            'кратковременная на балки

            If kot = 1 Then sprogib = sprogib & vbCrLf & vbCrLf & "Значение коэффициента S:" & vbCrLf
            If kot = 1 Then sprogib = sprogib & "S = " & Format(s3, "0.0################") & vbCrLf
        End If
        '===================================================================

        'max прогиб

        If ktipras = 0 Then
            ' ns4 now becomes the span in millimetres: the Text1(2) value times 1000, or a length
            ' field of Fm4 for ktipras 1 and 2.
            ns4 = Val(Text1(2).Text) * 1000

        Else
            If ktipras = 1 Then
                ns4 = Val(Fm4.Text3(6).Text)
            End If
            If ktipras = 2 Then
                ns4 = Val(Fm4.Text3(8).Text)
            End If
        End If
        ' i4 carries the sign of the deflection: 1 by default and -1 when one of the tests below
        ' flips it.
        i4 = 1
        ' With no support moments on either side, only the span curvature ae is used, and a
        ' cantilever rotation can be added.
        If mn_rfull = 0 And mn_bet = 0 Then
            ' The sign flips when itrm is 2 with _Toolbar3_Button6 checked, or when itrm is 1 with
            ' it unchecked.
            If itrm = 2 And _Toolbar3_Button6.Checked = True Then i4 = -1
            If itrm = 1 And _Toolbar3_Button6.Checked = False Then i4 = -1

            If kot = 1 Then sprogib = sprogib & "Вычисляем прогиб:" & vbCrLf
            Text5.Text = Text5.Text & "Вычисляем прогиб:" & vbCrLf



            ' Span and curvature units meet here: L/10 gives cm, and the final ×10 gives mm.
            ' Example: S = 0.1042, L = 6000 mm, 1/r = 1e-5 gives 0.1042 × 360000 × 1e-5 × 10 ≈
            ' 3.75 mm.
            mc_pod = s3 * (ns4 / 10) ^ 2 * ae * 10 * i4
            If kot = 1 And i4 = 1 Then sprogib = sprogib & "f = S*L*L*(1/r) = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf
            If kot = 1 And i4 = -1 Then sprogib = sprogib & "f = -S*L*L*(1/r) = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf
            If i4 = 1 Then Text5.Text = Text5.Text & "f = S*L*L*(1/r) = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf
            If i4 = -1 Then Text5.Text = Text5.Text & "f = -S*L*L*(1/r) = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf

            'консоль
            If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then
                ' The cantilever term applies only for ikons ≠ 0 and iop9 6 or 12. ta1 is the
                ' length read from st12(2, i2), and i2 selects the grid column used for every load
                ' table below.
                Dim ta1 As Double

                ' For iop9 6 the column is fixed at 7. For 12 it is 7 plus Combo6.SelectedIndex
                ' and the qrmax moment is negated; erfref picks which qrmax column is used.
                If iop9 = 6 Then
                    If erfref.Checked = True Then
                        mc_pl = qrmax(7, 1)
                    Else
                        mc_pl = qrmax(7, 3)
                    End If
                    ta1 = Val(st12(2, 7))
                    i2 = 7
                Else
                    If erfref.Checked = True Then
                        mc_pl = -qrmax(7 + Combo6.SelectedIndex, 2)
                    Else
                        mc_pl = -qrmax(7 + Combo6.SelectedIndex, 4)
                    End If
                    ta1 = Val(st12(2, 7 + Combo6.SelectedIndex))
                    i2 = 7 + Combo6.SelectedIndex
                End If


                'основная часть
                et1 = mc_pl * (ta1 ^ 3) / 6

                ' When Check2(0) is checked, ipsv is set to 7 before psv runs, and npsv is then
                ' taken as a uniform load over ta1.
                If Check2(0).Checked = True Then
                    ipsv = 7
                    psv()
                    et1 = et1 - npsv * ta1 ^ 4 / 24
                End If

                ' Row 0 of st13 is always taken as a uniform load, and row 1 only with erfref
                ' checked.
                ns5 = Val(st13(0, i2))

                et1 = et1 - ns5 * ta1 ^ 4 / 24
                ns5 = Val(st13(1, i2))

                If erfref.Checked = True Then et1 = et1 - ns5 * ta1 ^ 4 / 24

                ' Rows 6, 2 and 4 are summed and halved and always applied; rows 7, 3 and 5 are
                ' halved and applied only with erfref checked.
                ns5 = Val(st13(6, i2)) + Val(st13(2, i2)) + Val(st13(4, i2))
                et1 = et1 - (ns5 / 2) * ta1 ^ 4 / 24

                ns5 = Val(st13(7, i2)) + Val(st13(3, i2)) + Val(st13(5, i2))
                If erfref.Checked = True Then et1 = et1 - (ns5 / 2) * ta1 ^ 4 / 24

                '*************************************************
                'равномерно распределенная нагрузка
                For i3 = 1 To formq.MS6(i2).Rows - 2
                    ' Rows 1 to Rows-2 are read, so the header and the last row are skipped.
                    ' Columns 1..4 give load, start, length and a flag.
                    formq.MS6(i2).Row = i3
                    formq.MS6(i2).Col = 1
                    ns5 = Val(formq.MS6(i2).Text)
                    formq.MS6(i2).Col = 2
                    ns6 = Val(formq.MS6(i2).Text)

                    formq.MS6(i2).Col = 3
                    mce = Val(formq.MS6(i2).Text)

                    formq.MS6(i2).Col = 4
                    mce1 = Val(formq.MS6(i2).Text)
                    ' For iop9 12 the start position is measured from the other end, ta1 -
                    ' position.
                    If iop9 = 12 Then
                        ns6 = ta1 - ns6
                    End If
                    '=============================================

                    If mce1 = 0 Then
                        ' A load segment adds the difference of two fourth-power terms. Example: q
                        ' = 2, ta1 = 100, start 20, length 30 gives -2×80⁴/24 + 2×50⁴/24 ≈
                        ' -3413333 + 520833.
                        et1 = et1 - ns5 * (ta1 - ns6) ^ 4 / 24
                        et1 = et1 + ns5 * (ta1 - ns6 - mce) ^ 4 / 24
                    End If
                    ' Rows flagged 1 count only with erfref checked, and rows flagged 0 always
                    ' count. Any other flag value is ignored.
                    If mce1 = 1 And erfref.Checked = True Then
                        et1 = et1 - ns5 * (ta1 - ns6) ^ 4 / 24
                        et1 = et1 + ns5 * (ta1 - ns6 - mce) ^ 4 / 24
                    End If
                Next

                '*****************************************************
                'сосредоточенная сила
                For i3 = 1 To formq.MS1(i2).Rows - 2
                    ' Point loads use the same row range. Columns 1..3 give force, position and
                    ' flag, and each adds -P·(ta1 - a)³/6.
                    formq.MS1(i2).Row = i3
                    formq.MS1(i2).Col = 1
                    ns5 = Val(formq.MS1(i2).Text)
                    formq.MS1(i2).Col = 2
                    ns6 = Val(formq.MS1(i2).Text)
                    formq.MS1(i2).Col = 3
                    mce1 = Val(formq.MS1(i2).Text)
                    If iop9 = 12 Then
                        ns6 = ta1 - ns6
                    End If
                    '=============================================

                    'основная часть
                    If mce1 = 0 Then et1 = et1 - ns5 * (ta1 - ns6) ^ 3 / 6

                    ' As for uniform loads, flag 1 counts only with erfref checked.
                    If mce1 = 1 And erfref.Checked = True Then et1 = et1 - ns5 * (ta1 - ns6) ^ 3 / 6

                Next


                '****************************************************
                'внецентренное
                For i3 = 1 To formq.MS5(i2).Rows - 2
                    ' For applied moments (columns: value, position, flag), iop9 12 mirrors the
                    ' position and also reverses the sign, and each adds M·(ta1 - a)²/2.
                    formq.MS5(i2).Row = i3
                    formq.MS5(i2).Col = 1
                    ns5 = Val(formq.MS5(i2).Text)
                    formq.MS5(i2).Col = 2
                    ns6 = Val(formq.MS5(i2).Text)
                    formq.MS5(i2).Col = 3
                    mce1 = Val(formq.MS5(i2).Text)
                    If iop9 = 12 Then
                        ns6 = ta1 - ns6
                        ns5 = -ns5
                    End If
                    '=============================================


                    If mce1 = 0 Then et1 = et1 + ns5 * (ta1 - ns6) ^ 2 / 2

                    If mce1 = 1 And erfref.Checked = True Then et1 = et1 + ns5 * (ta1 - ns6) ^ 2 / 2

                Next


                ' et1 becomes an angle by dividing by the Text20 modulus ×10, by the
                ' st12(1)·st12(0)³/12 inertia and by ta1. A zero ta1 or zero st12 entry divides by
                ' zero.
                et1 = et1 / Val(Text20.Text) / 10 / (Val(st12(1, i2)) * Val(st12(0, i2)) ^ 3 / 12) / ta1
                If kot = 1 Then sprogib = sprogib & "Угол поворота опоры консоли без учета нагрузки на консоли Ф = " & Format(et1, "0.0000000000#") & "рад" & vbCrLf
                If kot = 1 Then sprogib = sprogib & "Дополнительный прогиб консоли от поворота сечения на опоре:" & vbCrLf
                ' The extra tip deflection is -L·tan(φ) with L in mm. Example: ns4 = 1500 and φ =
                ' 0.002 give about -3.0 mm.
                mn_bet = -ns4 * Math.Tan(et1)
                If kot = 1 Then sprogib = sprogib & "f' = -L*tg(ф) = " & Format(mn_bet, "0.0#") & "мм" & vbCrLf

                If kot = 1 Then sprogib = sprogib & "Окончательный прогиб:" & vbCrLf
                ' The rotation term is added to the span result, so its sign can reduce or reverse
                ' the deflection.
                mc_pod = mc_pod + mn_bet
                If kot = 1 Then sprogib = sprogib & "f = f+f' = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf

            End If

        Else

            ' Here the sign comes from the signed moment sum ns6, which stays 0 (positive) for
            ' ktipras 1 and 2.
            If ns6 < 0 Then i4 = -1
            If kot = 1 Then sprogib = sprogib & "Вычисляем прогиб:" & vbCrLf
            ' The next statement computes f = (ae·S - 0.5·(mxl+mxr)·(0.125 - S))·(L/10)²·10·i4.
            ' Example: ae = 1e-5, mxl = mxr = 5e-6, S = 0.104 and L = 6000 give (1.04e-6 -
            ' 1.05e-7) × 360000 × 10 ≈ 3.37 mm.
            Text5.Text = Text5.Text & "Вычисляем прогиб:" & vbCrLf
            'основная формула, п.1.349

            mc_pod = (ae * s3 - 0.5 * (mxl + mxr) * (0.125 - s3)) * (ns4 / 10) ^ 2 * 10 * i4
            If kot = 1 And i4 = 1 Then sprogib = sprogib & "f = ((1/r)*S-0.5*((1/rl)+(1/rr))*(1/8-S))*L*L = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf
            If kot = 1 And i4 = -1 Then sprogib = sprogib & "f = -((1/r)*S-0.5*((1/rl)+(1/rr))*(1/8-S))*L*L = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf
            If i4 = 1 Then Text5.Text = Text5.Text & "f = ((1/r)*S-0.5*((1/rl)+(1/rr))*(1/8-S))*L*L = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf
            If i4 = -1 Then Text5.Text = Text5.Text & "f = -((1/r)*S-0.5*((1/rl)+(1/rr))*(1/8-S))*L*L = " & Format(mc_pod, "0.0#") & "мм" & vbCrLf

        End If


        ' With imntop 1 and a value already in Text25, the new result is only compared with the
        ' shown one. Text25 is not rewritten, and neither the allowable check nor its coloring
        ' runs.
        If imntop = 1 And Text25.Text <> "---" Then
            s1 = Text25.Text
            ' The comma is swapped for a dot because Val stops at a comma. Val also stops at the
            ' unit text, so "12,3 мм" reads as 12.3.
            i2 = InStr(1, s1, ",", CompareMethod.Text)
            If i2 > 0 Then s1 = Strings.Left(s1, i2 - 1) & "." & Strings.Right(s1, Len(s1) - i2)
            ' If the earlier magnitude is larger, its report is restored from ss2, so the report
            ' always matches the larger of the two results.
            If Math.Abs(Val(s1)) > Math.Abs(mc_pod) Then
                sprogib = ss2
            End If
        Else
            ' A positive-sign case that comes out negative is shown as 0, its report is dropped,
            ' and Text25 is recolored.
            If i4 = 1 And mc_pod < 0 Then
                mc_pod = 0
                sprogib = ""

                Text25.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
            End If


            ' Text25 receives one decimal and the mm unit; the next run reads this text back when
            ' imntop is 1.
            Text25.Text = Format(mc_pod, "0.0") & " мм"

            ' The allowable deflection is span/n for the checked option, or the fzad1 value.
            ' Example: 6000 mm with f200 gives 30 mm. If no option is checked, cfu keeps its
            ' default 0.
            If f120.Checked = True Then cfu = ns4 / 120
            If f150.Checked = True Then cfu = ns4 / 150
            If f200.Checked = True Then cfu = ns4 / 200
            If f250.Checked = True Then cfu = ns4 / 250
            If f300.Checked = True Then cfu = ns4 / 300
            If f400.Checked = True Then cfu = ns4 / 400
            If f500.Checked = True Then cfu = ns4 / 500
            If fzad.Checked = True Then cfu = Val(fzad1.Text)

            If kot = 1 Then sprogib = sprogib & "Максимально допустимый прогиб fult = " & Format(cfu, "0.0#") & "мм" & vbCrLf

            Text5.Text = Text5.Text & "Максимально допустимый прогиб fult = " & Format(cfu, "0.0#") & "мм" & vbCrLf

            ' Only the magnitude is compared, so a negative deflection is checked as strictly as a
            ' positive one.
            If Math.Abs(mc_pod) > cfu Then
                Text25.BackColor = Color.Red
                If kot = 1 Then sprogib = sprogib & "Превышено значение допустимого прогиба !" & vbCrLf
                Text5.Text = Text5.Text & "Превышено значение допустимого прогиба !" & vbCrLf
                ' With precedence, Text5 is recolored when hrthdcd is checked together with either
                ' errtg checked and kerrtg equal to 3 or -1, or kpod equal to 1.
                If errtg.Checked = True And kerrtg = 3 And hrthdcd.Checked = True Or errtg.Checked = True And kerrtg = -1 And hrthdcd.Checked = True Or kpod = 1 And hrthdcd.Checked = True Then Text5.BackColor = System.Drawing.ColorTranslator.FromOle(255)
            Else
                ' A deflection within the limit only recolors Text25; Text5 keeps its color.
                Text25.BackColor = Color.Lime
            End If
        End If

    End Sub

End Class
End Namespace
