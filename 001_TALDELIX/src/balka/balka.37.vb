' Works out a beam's deflection from the curvature of its sections. Each step goes into the shared
' report string sprogib, with formula labels from SP 63.13330.2018 or SP 295.1325800.2017, and a
' shorter trace goes to Text5. Control runs in a fixed order. First comes the governing moment and
' a cracked or uncracked curvature 1/r at mid-span or at the support. Then come optional
' curvatures 1/rl and 1/rr at the left and right supports, then the coefficient S, and finally the
' deflection f, which Text25 shows coloured against the allowable value fult. It reads values kept
' elsewhere in balka (qfm1, qfm2, qfm3, qfm5, qfm22, qfm33, reinforcement areas, support moments)
' and controls on Fm4, Form4 and formq, so whatever fills them must run before this procedure.
Option Strict Off
Option Explicit On
Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
    Private Sub progib()

        ' pfb2 receives the position of the first comma found by InStr, so a decimal comma can be
        ' turned into a dot before Val reads the text; Val stops parsing at a comma, so "12,5"
        ' would give 12.
        Dim pfb2 As Short
        Dim hf, bf As Single
        Dim mfraskr As Double
        Dim nvf, xd As Double
        Dim svf1, vs1 As Double
        ' qmaksleft, qmaksright and their "all" partners carry the support moments, scaled so that
        ' multiplying by 100000 gives the kg*cm values printed in the support sections; qrtek is
        ' the main curvature that both deflection formulas use.
        Dim qmaksleft, qmaksright, mcrc, qrtek As Double
        Dim qmaksleftall, qmaksallright As Double
        Dim scrc As Double
        Dim i, i1, pr4, max1, pfb_crc As Short
        Dim kopa, iq, xnag As Double
        Dim hnt7, hnt9 As Double
        Dim zekv1, zekv2, js12, hnt8 As Double
        Dim qlkfm As Double
        Dim vfrt As Double
        Dim jk, psrjgj As Double
        Dim prgg, prled, qqlf As Double
        ' svперес is the compressed-bar ratio As1 and vs1 the tensioned-bar ratio As2; each keeps
        ' its earlier value when the matching area is zero, which does not matter because that
        ' area multiplies it.
        Dim svперес, qeb1, vrfy, qebred, qd, qzasnf As Double
        Dim qrled, qrprd, ugol, prolet As Double
        Dim shrtt As String
        Dim shrtt1 As String
        Dim sprtt As String

        ' When several limit cases are being run (imntop = 1) and Text25 already holds a result,
        ' the previous report is kept in sprtt, so that the closing check can put it back if the
        ' earlier deflection was larger.
        If imntop = 1 And Text25.Text <> "---" Then sprtt = sprogib

        ' The report is rebuilt from empty on every call; every later append is guarded by kot =
        ' 1, so with any other kot the numbers are still computed while sprogib stays empty.
        sprogib = ""

        ' For ktipras = 1 the procedure leaves before anything else is computed when Fm4.Text3(6)
        ' holds a larger number than Fm4.Text3(8); sprogib is then empty and Text25 keeps its
        ' earlier content.
        If ktipras = 1 And Val(Fm4.Text3(6).Text) > Val(Fm4.Text3(8).Text) Then
            Exit Sub
        End If

        If kot = 1 Then
            sprogib = sprogib & vbCrLf & "***Выполняем расчет по прогибу  ***" & vbCrLf & vbCrLf
        End If

        If kot = 1 Then
            sprogib = sprogib & vbCrLf & "[Расчет железобетонного элемента по прогибу согласно требований СП63.13330.2018 п.8.2.19...8.2.31]" & vbCrLf & vbCrLf
        End If

        ' With ktra = 1 the report states that compressed bars are ignored, and the formula labels
        ' below switch to SP 295.1325800.2017 numbers.
        If ktra = 1 And kot = 1 Then
            sprogib = sprogib & "Согласно требований СП 295.1325800.2017 расчет выполняем без учета сжатой арматуры" & vbCrLf
        End If

        ' ch3jk is called before any shared moment, area or modulus below is read, so keep it
        ' ahead of them.
        ch3jk()

        ' With erfref checked the check uses the moment from all standard loads; otherwise it uses
        ' only the long-term part, qfm1 minus qfm2. Both are divided by the factor typed in
        ' kprklkf1.
        If erfref.Checked = True Then
            If kot = 1 Then
                sprogib = sprogib & "Значение МАХ допустимого прогиба ограничено технологическими или конструктивными требованиями" & vbCrLf
            End If
            ' Example: qfm1 = 120000 and kprklkf1 = 1.2 give Mf = 100000 kg*cm.
            mfraskr = qfm1 / Val(kprklkf1.Text)
            If kot = 1 Then
                sprogib = sprogib & "Значение момента от всех нормативных нагрузок Мf = M = " & Format(mfraskr, "0.0##") & "кг*см" & vbCrLf
            End If
        End If

        If erfref.Checked = False Then
            If kot = 1 Then
                sprogib = sprogib & "Значение МАХ допустимого прогиба ограничено эстетико-психологическими требованиями" & vbCrLf
            End If
            ' Example: qfm1 = 120000, qfm2 = 20000 and kprklkf1 = 1.25 give Mf = 80000 kg*cm.
            mfraskr = (qfm1 - qfm2) / Val(kprklkf1.Text)
            If kot = 1 Then
                sprogib = sprogib & "Значение момента от нормативных нагрузок длительного действия Мf = Ml = " & Format(mfraskr, "0.0##") & "кг*см" & vbCrLf
            End If
        End If

        ' This same condition (ktipras 0, Combo1(1) hidden, and either both _Toolbar3 buttons 2
        ' and 6 or Option7(6)/Option7(12) checked) returns below to choose support labels and the
        ' b1/h1 geometry; it must stay identical everywhere so that labels and section agree.
        If ktipras = 0 And Combo1(1).Visible = False And ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True Or Option7(12).Checked = True)) Then
            If kot = 1 Then
                sprogib = sprogib & "Значение момента трещинообразования на опоре Мcrc = " & Format(qfm3, "0.0##") & "кг*см" & vbCrLf
            End If
            If kot = 1 Then
                sprogib = sprogib & "(смотри расчет на трещинообразование) " & vbCrLf
            End If
        Else
            If kot = 1 Then
                sprogib = sprogib & "Значение момента трещинообразования в середине пролета Мcrc = " & Format(qfm3, "0.0##") & "кг*см" & vbCrLf
            End If
            If kot = 1 Then
                sprogib = sprogib & "(смотри расчет на трещинообразование) " & vbCrLf
            End If
        End If

        ' Mf has already been divided by kprklkf1, so the cracked branch is taken once Mf/K
        ' reaches Mcrc, equality counting as cracked. Both branches end with qrtek set, which the
        ' deflection formulas need.
        If mfraskr >= qfm3 Then 'если трещины больше расчетных то прогиб расчитываем с учетом трещин 

            If kot = 1 Then
                sprogib = sprogib & "Кривизну определяем с учетом трещин (Mcrc < Мf)" & vbCrLf
            End If

            ' Example: Mcrc = 60000 and Mf = 100000 give Ws = 1 - 0.8*0.6 = 0.52; Mcrc equal to Mf
            ' gives exactly 0.2.
            scrc = 1 - 0.8 * qfm3 / mfraskr
            If kot = 1 Then
                sprogib = sprogib & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/Mf = " & Format(scrc, "0.0##") & vbCrLf
            End If

            ' Ws is floored at 0.2, so As2 = Es/(Eb,red*Ws) is never more than five times
            ' Es/Eb,red.
            If scrc < 0.2 Then
                If kot = 1 Then
                    sprogib = sprogib & "Так как значение Ws<0.2 принимаем Ws = 0.2" & vbCrLf
                End If
                scrc = 0.2
            End If

            ' The humidity options fot75, fot50 and fot40 are tested in that order, so the last
            ' checked one wins; this path is taken when qfm2 is not positive or fdwef is checked,
            ' and 0.0015 is used otherwise. With no humidity option checked vrfy keeps its earlier
            ' value.
            If qfm2 <= 0 Or fdwef.Checked = True Then  'коэффициент ползучести при влажности >75 %, 40%<=W<=75%, <40%        
                If fot75.Checked = True Then
                    vrfy = 0.0024
                End If
                If fot50.Checked = True Then
                    vrfy = 0.0028
                End If
                If fot40.Checked = True Then
                    vrfy = 0.0034
                End If
            Else
                vrfy = 0.0015
            End If

            If kot = 1 Then
                sprogib = sprogib & "Коэффициент Eb1,red = " & Format(vrfy, "0.0000") & " (п.6.1.21 СП63.13330.2018)" & vbCrLf
            End If

            If kot = 1 Then
                sprogib = sprogib & "Приведенный модуль деформации бетона Eb,red: " & vbCrLf
            End If
            ' Example: Rb,ser = 150 kg/cm2 in Text22 with Eb1,red = 0.0015 gives Eb,red = 100000
            ' kg/cm2; with 0.0024 it gives 62500.
            qebred = Val(Text22.Text) / vrfy
            If kot = 1 Then
                sprogib = sprogib & "Eb,red = Rb,ser/Eb1,red = " & Format(qebred, "0.0") & "кг/см2" & vbCrLf
            End If

            If kot = 1 Then
                sprogib = sprogib & "Площадь растянутой арматуры Аs = " & Format(qasprnf, "0.0##") & "см2" & vbCrLf
            End If


            If kot = 1 Then
                sprogib = sprogib & "Площадь сжатой арматуры Аs' = " & Format(qasprvf, "0.0##") & "см2" & vbCrLf
            End If

            ' As1 = Es/Eb,red is worked out only when there are compressed bars; les supplies Es.
            ' Example: Es = 2000000 and Eb,red = 100000 give As1 = 20.
            If qasprvf > 0 Then
                If kot = 1 Then
                    sprogib = sprogib & "Коэффициент приведения сжатой арматуры к бетону As1: " & vbCrLf
                End If

                svперес = les / qebred
                If kot = 1 Then
                    sprogib = sprogib & "As1 = Es/Eb,red = " & Format(svперес, "0.0##") & vbCrLf
                End If
            End If

            ' As2 also divides by Ws: with the numbers above and Ws = 0.5, As2 =
            ' 2000000/100000/0.5 = 40.
            If qasprnf > 0 Then 'проверяем наличие растянутой арматуры
                If kot = 1 Then
                    sprogib = sprogib & "Коэффициент приведения растянутой арматуры к бетону As2: " & vbCrLf
                End If
                vs1 = les / qebred / scrc
                If kot = 1 Then
                    sprogib = sprogib & "As2 = Es/(Eb,red*Ws) = " & Format(vs1, "0.0##") & vbCrLf
                End If
            End If

            ' h0 is Text1(0) times 100 less Text1(20), and b is Text1(1) times 100, matching the
            ' report's b*h0; each support section recomputes the same pair.
            psrjgj = Val(Text1(0).Text) * 100 - Val(Text1(20).Text)
            ' Dividing by h0, then by Text1(1), then by 100 equals dividing by b*h0. Example: As =
            ' 10 cm2, As2 = 40, h0 = 40 cm, b = 30 cm give 400/1200 = 0.3333.
            qzasnf = qasprnf * vs1 / psrjgj / Val(Text1(1).Text) / 100   'Ms * As2 очередновсть умножений изменена после исправления ошибки переполнения
            If kot = 1 Then
                sprogib = sprogib & "Значение Ms*As2 = As*As2/(b*h0) = " & Format(qzasnf, "0.0#######") & vbCrLf
            End If

            ' The same ratio for the compressed bars; it is zero whenever As' is zero, whatever
            ' svперес holds.
            svf1 = qasprvf * svперес / psrjgj / Val(Text1(1).Text) / 100    'Ms'*As1
            If kot = 1 Then
                sprogib = sprogib & "Значение Ms'*As1 = As'*As1/(b*h0) = " & Format(svf1, "0.0#######") & vbCrLf
            End If


            ' pr4 = 1 marks the support case, which uses b1 = jb_pr and h1 = jh1_pr; pr4 = 0 marks
            ' the span case, with jb_pr_ and jhf_pr. shrtt and shrtt1 are only the names printed
            ' in the formulas.
            If ktipras = 0 And Combo1(1).Visible = False And ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True Or Option7(12).Checked = True)) Then
                pr4 = 1
                shrtt = "b1"
                shrtt1 = "h1"
                bf = jb_pr
                hf = jh1_pr
            Else
                pr4 = 0
                shrtt = "bf"
                shrtt1 = "(h-hr)"
                bf = jb_pr_
                hf = jhf_pr
            End If

            ' When this mix of _Toolbar4 buttons, pr4 and b_obmendvut holds, no overhang enters
            ' the compressed zone and z is just the sum of the two bar ratios. The same test is
            ' repeated for the X label and for Ired, so all three copies must change together.
            If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button4.Checked = True And pr4 = 0 And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And pr4 = 1) Or (_Toolbar4_Button3.Checked = True And pr4 = 0 And b_obmendvut = True) Then
                nvf = svf1 + qzasnf
                If kot = 1 Then
                    sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2 = " & Format(nvf, "0.0######") & vbCrLf
                End If
            Else
                ' Otherwise the overhang (bf - b)*hf is added as a share of b*h0. Example: bf =
                ' 60, b = 30, hf = 10 and h0 = 40 add 300/1200 = 0.25 to z.
                nvf = svf1 + qzasnf + (bf - Val(Text1(1).Text) * 100) * hf / Val(Text1(1).Text) / 100 / psrjgj
                If kot = 1 Then
                    sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2+(" & shrtt & "-b)*" & shrtt1 & "/b/h0 = " & Format(nvf, "0.0######") & vbCrLf
                End If
            End If

            'вычисляем высоту сжатой зоны из выражения для статического момента
            If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button4.Checked = True And pr4 = 0 And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And pr4 = 1) Or (_Toolbar4_Button3.Checked = True And pr4 = 0 And b_obmendvut = True) Then
                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем по формуле (8.151) высоту сжатой зоны X: " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем по формуле (6.77) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                End If
            Else
                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем по формуле (8.152) высоту сжатой зоны X: " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем по формуле (6.78) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                End If
            End If

            ' X is the positive root of the static-moment equation, scaled by h0; Text1(25)
            ' supplies a'. Example: z = 0.3333, Ms*As2 = 0.3333, no compressed bars, h0 = 40:
            ' sqrt(0.1111 + 0.6667) = 0.8819, minus 0.3333 is 0.5486, so X = 21.94 cm.
            xd = psrjgj * (Math.Sqrt(nvf * nvf + 2 * (qzasnf + svf1 * Val(Text1(25).Text) / psrjgj)) - nvf)
            If kot = 1 Then
                sprogib = sprogib & "X = h0*(корень{z*z+2*(Ms*As2+Ms'*As1*a'/h0)}-z) = " & Format(xd, "0.0000") & "см" & vbCrLf
            End If

            If kot = 1 And ktra = 0 Then
                sprogib = sprogib & "Момент инерции приведенного сечения (формула 8.148): " & vbCrLf
            End If

            If kot = 1 And ktra = 1 Then
                sprogib = sprogib & "Момент инерции приведенного сечения (формула 6.75 СП 295.1325800.2017): " & vbCrLf
            End If
            If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button4.Checked = True And pr4 = 0 And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And pr4 = 1) Or (_Toolbar4_Button3.Checked = True And pr4 = 0 And b_obmendvut = True) Then
                ' Rectangular form: the concrete block b*X^3/3 plus each bar area times its ratio
                ' times its squared distance from the neutral axis (h0 - X below, X - a' above).
                qired = Val(Text1(1).Text) * 100 * (xd ^ 3) / 3 + vs1 * qasprnf * ((psrjgj - xd) ^ 2) + svперес * qasprvf * (xd - Val(Text1(25).Text)) ^ 2
                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                End If
            Else
                ' For a flanged section the neutral axis is compared with the flange depth; if X
                ' stays within hf, the whole compressed zone has width bf, so bf replaces b in the
                ' cubic term.
                If xd <= hf Then
                    qired = bf * (xd ^ 3) / 3 + vs1 * qasprnf * ((psrjgj - xd) ^ 2) + svперес * qasprvf * (xd - Val(Text1(25).Text)) ^ 2
                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Ired = " & shrtt & "*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Ired = " & shrtt & "*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                Else
                    ' If X goes below the flange, the web term b*X^3/3 is kept and the overhang
                    ' (bf - b)*hf is added with its centroid hf/2 from the compressed face.
                    ' Example: b = 30, X = 20 give a web term of 80000; bf = 60, hf = 10 add
                    ' 300*15^2 = 67500.
                    qired = Val(Text1(1).Text) * 100 * (xd ^ 3) / 3 + hf * (bf - Val(Text1(1).Text) * 100) * ((xd - hf / 2) ^ 2) + vs1 * qasprnf * ((psrjgj - xd) ^ 2) + svперес * qasprvf * (xd - Val(Text1(25).Text)) ^ 2
                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Ired = b*X*X*X/3+hf*(" & shrtt & "-b)*(X-" & shrtt1 & "/2)^2+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Ired = b*X*X*X/3+hf*(" & shrtt & "-b)*(X-" & shrtt1 & "/2)^2+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                End If
            End If

            If ktipras = 0 And Combo1(1).Visible = False And ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True Or Option7(12).Checked = True)) Then
                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре по формуле (8.142): " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
                End If
            Else
                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем кривизну в пролете по формуле (8.142): " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем кривизну в пролете по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
                End If
            End If

            ' 1/r = Mf/(Eb,red*Ired) in 1/cm. Example: Mf = 100000 kg*cm, Eb,red = 100000 kg/cm2
            ' and Ired = 100000 cm4 give 1e-5 1/cm.
            qrtek = mfraskr / qebred / qired
            If kot = 1 Then
                sprogib = sprogib & "1/r = Mf/Eb,red/Ired =" & Format(qrtek, "0.0###############") & " (1/см)" & vbCrLf
            End If

            ' Stiffness is only reported for the cantilever cases (ikons nonzero with iop9 6 or
            ' 12); qd feeds no later calculation in this procedure.
            If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then 'jesstkost pri dlytelmyh nagryzkah
                qd = qebred * qired
                If kot = 1 Then
                    sprogib = sprogib & "Жесткость сечения J = Eb,red*Ired =" & Format(qd, "0") & " (кг*см2)" & vbCrLf
                End If
            End If

        Else 'если трещин нет (ширина раскрытия равна нулю) то кривизну расчитываем без учета трещин
            If kot = 1 Then
                ' In the uncracked branch Ired is not derived here; qfm5 from the cracking-moment
                ' calculation is used as it stands.
                sprogib = sprogib & "Кривизну определяем без учета трещин (Mcrc >= Мf/К)" & vbCrLf
            End If

            If kot = 1 Then
                sprogib = sprogib & "Момент инерции приведенного сечения относительно его центра тяжести (смотри расчет Мcrc):" & vbCrLf
            End If

            If kot = 1 Then
                sprogib = sprogib & "Ired = " & Format(qfm5, "0.0##") & "см4" & vbCrLf
            End If

            ' With erfref checked the short-term modulus 0.85*Eb is used; otherwise Eb is reduced
            ' by the creep coefficient typed in hthy(0). m(17) changes only the printed label.
            If erfref.Checked = True Then

                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.146):" & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.72 СП 295.1325800.2017):" & vbCrLf
                End If

                ' Example: Eb = 300000 kg/cm2 in Text20 gives Eb1 = 255000.
                qeb1 = 0.85 * Val(Text20.Text)
                If kot = 1 Then
                    sprogib = sprogib & "Eb1 = 0.85*Eb = " & Format(qeb1, "0.0##") & "кг/см2" & vbCrLf
                End If
            Else
                If kot = 1 And m(17).Checked = False Then
                    sprogib = sprogib & "Коэффициент ползучести бетона (таблица 6.12):" & vbCrLf
                End If
                If kot = 1 And m(17).Checked = True Then
                    sprogib = sprogib & "Коэффициент ползучести бетона:" & vbCrLf
                End If
                If kot = 1 Then
                    sprogib = sprogib & "фb,cr = " & Format(Val(hthy(0).Text), "0.0#") & vbCrLf
                End If

                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.147):" & vbCrLf
                End If

                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.73 СП 295.1325800.2017):" & vbCrLf
                End If

                ' Example: Eb = 300000 and фb,cr = 2.0 give Eb1 = 100000 kg/cm2.
                qeb1 = Val(Text20.Text) / (1 + Val(hthy(0).Text))
                If kot = 1 Then
                    sprogib = sprogib & "Eb1 = Eb/(1+фb,cr) = " & Format(qeb1, "0.0##") & "кг/см2" & vbCrLf
                End If
            End If

            If ktipras = 0 And Combo1(1).Visible = False And ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True Or Option7(12).Checked = True)) Then
                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре по формуле (8.142): " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
                End If
            Else
                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем кривизну в пролете по формуле (8.142): " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем кривизну в пролете по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
                End If
            End If
            ' The same 1/r = Mf/(Eb1*Ired) with qfm5 as Ired; Mf = 100000, Eb1 = 100000 and Ired =
            ' 200000 give 5e-6 1/cm.
            qrtek = mfraskr / qeb1 / qfm5
            If kot = 1 Then
                sprogib = sprogib & "1/r = Mf/Eb1/Ired =" & Format(qrtek, "0.0###############") & " (1/см)" & vbCrLf
            End If

            If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then 'jesstkost pri dlytelmyh nagryzkah
                qd = qeb1 * qfm5
                If kot = 1 Then
                    sprogib = sprogib & "Жесткость сечения J = Eb1*Ired =" & Format(qd, "0") & " (кг*см2)" & vbCrLf
                End If
            End If
        End If

        'поворот опор консоли=========================================================
        qrled = 0
        ' Both support curvatures start at zero, so a support whose moment is zero adds nothing to
        ' the support deflection formula.
        qrprd = 0


        ' For ktipras = 0 the support moments come unscaled from qmaxleft, qmaxleftall, qmaxright
        ' and qmaxrightall; for 1 and 2 they are read from the Fm4 text fields.
        If ktipras = 0 Then
            qmaksleft = qmaxleft
            qmaksleftall = qmaxleftall
            qmaksright = qmaxright
            qmaksallright = qmaxrightall
        Else
            If ktipras = 1 Then
                qmaksleft = Val(Fm4.text3_15.Text)
                qmaksleftall = Val(Fm4.Text3(0).Text)
                qmaksright = Val(Fm4.text3_16.Text)
                qmaksallright = Val(Fm4.Text3(1).Text)
            End If

            If ktipras = 2 Then
                qmaksleft = Val(Fm4.text3_17.Text)
                qmaksleftall = Val(Fm4.Text3(2).Text)
                qmaksright = Val(Fm4.text3_18.Text)
                qmaksallright = Val(Fm4.Text3(3).Text)
            End If
            ' When Fm4.Op1 is not checked, the Fm4 moments are multiplied by a length from Fm4
            ' divided by 1000: Text3(6) for ktipras 2, Text3(8) for ktipras 1.
            If Fm4.Op1.Checked = False And ktipras = 2 Then
                qmaksleft = qmaksleft * Val(Fm4.Text3(6).Text) / 1000
                qmaksleftall = qmaksleftall * Val(Fm4.Text3(6).Text) / 1000
                qmaksright = qmaksright * Val(Fm4.Text3(6).Text) / 1000
                qmaksallright = qmaksallright * Val(Fm4.Text3(6).Text) / 1000
            End If
            If Fm4.Op1.Checked = False And ktipras = 1 Then
                qmaksleft = qmaksleft * Val(Fm4.Text3(8).Text) / 1000
                qmaksleftall = qmaksleftall * Val(Fm4.Text3(8).Text) / 1000
                qmaksright = qmaksright * Val(Fm4.Text3(8).Text) / 1000
                qmaksallright = qmaksallright * Val(Fm4.Text3(8).Text) / 1000
            End If

            ' Dividing by 100000 puts the Fm4 values on the same scale as the ktipras = 0 fields,
            ' since the support sections multiply by 100000 again.
            qmaksleft = qmaksleft / 100000
            qmaksleftall = qmaksleftall / 100000

            qmaksright = qmaksright / 100000
            qmaksallright = qmaksallright / 100000

            ' Each single value becomes all-loads minus the value read, so that the later |all| -
            ' |single| gives back the value read for same-sign inputs. Example: all = 2.0 and
            ' single = 1.5 give 0.5, and then Ml = 200000 - 50000 = 150000 kg*cm.
            qmaksleft = qmaksleftall - qmaksleft
            qmaksright = qmaksallright - qmaksright
        End If

        ' The left support is only analysed when its all-loads moment is nonzero; otherwise qrled
        ' stays 0.
        If qmaksleftall <> 0 Then 'расчет на опоре слева

            If kot = 1 Then
                sprogib = sprogib & vbCrLf & "<<<Расчет кривизны на опоре слева>>>" & vbCrLf
            End If

            If erfref.Checked = True Then
                If kot = 1 Then
                    sprogib = sprogib & "Значение расчетного момента от всех нагрузок Мf1 = M = " & Format(Math.Abs(qmaksleftall) * 100000, "0.0##") & "кг*см" & vbCrLf
                End If
                qlkfm = Math.Abs(qmaksleftall) * 100000
            End If

            If erfref.Checked = False Then
                ' The long-term part is |all| less |qmaksleft|, in kg*cm.
                qlkfm = Math.Abs(qmaksleftall) * 100000 - Math.Abs(qmaksleft) * 100000
                If kot = 1 Then
                    sprogib = sprogib & "Значение расчетного момента от нагрузок длительного действия Мf1 = Ml = " & Format(qlkfm, "0.0##") & "кг*см" & vbCrLf
                End If
            End If

            If kot = 1 Then
                ' Both supports are checked against the same qfm33; there is no separate value for
                ' the right support.
                sprogib = sprogib & "Значение момента трещинообразования на опоре слева Мcrc = " & Format(qfm33, "0.0##") & "кг*см" & vbCrLf
            End If
            If kot = 1 Then
                sprogib = sprogib & "(смотрите расчет на трещинообразование) " & vbCrLf
            End If

            ' Cracking is assumed when the moment divided by kprklkf1 reaches qfm33; a zero qfm33
            ' always leads to the uncracked branch. Example: 150000/1.5 = 100000, which is at
            ' least 90000, so the support counts as cracked.
            If qlkfm / Val(kprklkf1.Text) >= qfm33 And qfm33 <> 0 Then
                If kot = 1 Then
                    sprogib = sprogib & "По результатам расчета на трещинообразование в растянутой зоне имеются трещины." & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Кривизну на опоре слева определяем с учетом трещин (Mcrc < Мf1/К)" & vbCrLf
                End If

                ' Here Ws uses the support moment before division by kprklkf1. Example: qfm33 =
                ' 90000 and qlkfm = 150000 give 1 - 0.48 = 0.52.
                scrc = 1 - 0.8 * qfm33 / qlkfm
                If kot = 1 Then
                    sprogib = sprogib & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/Mf = " & Format(scrc, "0.0##") & vbCrLf
                End If

                If scrc < 0.2 Then
                    If kot = 1 Then
                        sprogib = sprogib & "Так как значение Ws<0.2 принимаем Ws = 0.2" & vbCrLf
                    End If
                    scrc = 0.2
                End If

                ' At the supports, 0.0015 is used when qfm22 is not positive or fdwef is checked;
                ' the humidity options decide otherwise, in the same order as before.
                If qfm22 <= 0 Or fdwef.Checked = True Then 'коэффициент ползучести при влажности >75 %, 40%<=W<=75%, <40%        
                    vrfy = 0.0015
                Else
                    If fot75.Checked = True Then
                        vrfy = 0.0024
                    End If
                    If fot50.Checked = True Then
                        vrfy = 0.0028
                    End If
                    If fot40.Checked = True Then
                        vrfy = 0.0034
                    End If
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Коэффициент Eb1,red = " & Format(vrfy, "0.0000") & " (п.6.1.21 СП63.13330.2018)" & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Приведенный модуль деформации бетона Eb,red: " & vbCrLf
                End If
                ' Text22 again supplies Rb,ser; Eb,red is recomputed for this support and
                ' overwrites the span value.
                qebred = Val(Text22.Text) / vrfy
                If kot = 1 Then
                    sprogib = sprogib & "Eb,red = Rb,ser/Eb1,red = " & Format(qebred, "0.0") & "кг/см2" & vbCrLf
                End If
                If kot = 1 Then
                    ' The support sections use qasprnff and qasprvff for As and As', while the
                    ' span used qasprnf and qasprvf.
                    sprogib = sprogib & "Площадь растянутой арматуры Аs = " & Format(qasprnff, "0.0##") & "см2" & vbCrLf
                End If
                If kot = 1 Then
                    sprogib = sprogib & "Площадь сжатой арматуры Аs' = " & Format(qasprvff, "0.0##") & "см2" & vbCrLf
                End If


                If qasprvff > 0 Then
                    If kot = 1 Then
                        sprogib = sprogib & "Коэффициент приведения сжатой арматуры к бетону As1: " & vbCrLf
                    End If
                    svперес = les / qebred
                    If kot = 1 Then
                        sprogib = sprogib & "As1 = Es/Eb,red = " & Format(svперес, "0.0##") & vbCrLf
                    End If
                End If
                If qasprnff > 0 Then 'проверяем наличие растянутой арматуры
                    If kot = 1 Then
                        sprogib = sprogib & "Коэффициент приведения растянутой арматуры к бетону As2: " & vbCrLf
                    End If
                    vs1 = les / qebred / scrc
                    If kot = 1 Then
                        sprogib = sprogib & "As2 = Es/(Eb,red*Ws) = " & Format(vs1, "0.0##") & vbCrLf
                    End If
                End If
                  
                    ' h0 and b come from the same Text1 fields as for the span, and the bar ratios
                    ' follow the same formulas with the support areas.
                    psrjgj = Val(Text1(0).Text) * 100 - Val(Text1(20).Text)
                    qzasnf = qasprnff * vs1 / psrjgj / Val(Text1(1).Text) / 100   'Ms * As2 очередновсть умножений изменена после исправления ошибки переполнения
                    If kot = 1 Then
                        sprogib = sprogib & "Значение Ms*As2 = As*As2/(b*h0) = " & Format(qzasnf, "0.0#######") & vbCrLf
                    End If

                    svf1 = qasprvff * svперес / psrjgj / Val(Text1(1).Text) / 100    'Ms'*As1
                    If kot = 1 Then
                        sprogib = sprogib & "Значение Ms'*As1 = As'*As1/(b*h0) = " & Format(svf1, "0.0#######") & vbCrLf
                    End If


                    ' At the supports there is no overhang when Button1 is checked, when Button3
                    ' is checked with b_obmendvut False, or when Button4 is checked with
                    ' b_obmendvut True; otherwise the overhang always uses b1 = jb_pr and h1 =
                    ' jh1_pr.
                    If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button3.Checked = True And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And b_obmendvut = True) Then
                        nvf = svf1 + qzasnf
                        If kot = 1 Then
                            sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2 = " & Format(nvf, "0.0######") & vbCrLf
                        End If
                    Else
                        nvf = svf1 + qzasnf + (jb_pr - Val(Text1(1).Text) * 100) * jh1_pr / Val(Text1(1).Text) / 100 / psrjgj
                        If kot = 1 Then
                            sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2+(b1-b)*h1/b/h0 = " & Format(nvf, "0.0######") & vbCrLf
                        End If
                    End If

                    'вычисляем высоту сжатой зоны из выражения для статического момента
                    If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button3.Checked = True And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And b_obmendvut = True) Then
                        If kot = 1 And ktra = 0 Then
                            sprogib = sprogib & "Вычисляем по формуле (8.151) высоту сжатой зоны X: " & vbCrLf
                        End If

                        If kot = 1 And ktra = 1 Then
                            sprogib = sprogib & "Вычисляем по формуле (6.77) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                        End If
                    Else
                        If kot = 1 And ktra = 0 Then
                            sprogib = sprogib & "Вычисляем по формуле (8.152) высоту сжатой зоны X: " & vbCrLf
                        End If
                        If kot = 1 And ktra = 1 Then
                            sprogib = sprogib & "Вычисляем по формуле (6.78) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                        End If
                    End If


                    ' The same root as for the span, fed with this support's z and ratios.
                    xd = psrjgj * (Math.Sqrt(nvf * nvf + 2 * (qzasnf + svf1 * Val(Text1(25).Text) / psrjgj)) - nvf)
                    If kot = 1 Then
                        sprogib = sprogib & "X = h0*(корень{z*z+2*(Ms*As2+Ms'*As1*a'/h0)}-z) = " & Format(xd, "0.0000") & "см" & vbCrLf
                    End If
                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Момент инерции приведенного сечения (формула 8.148): " & vbCrLf
                    End If

                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Момент инерции приведенного сечения (формула 6.75 СП 295.1325800.2017): " & vbCrLf
                    End If
                ' The button test is repeated so that Ired uses the same section form as z.
                If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button3.Checked = True And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And b_obmendvut = True) Then
                    qired = Val(Text1(1).Text) * 100 * (xd ^ 3) / 3 + vs1 * qasprnff * ((psrjgj - xd) ^ 2) + svперес * qasprvff * (xd - Val(Text1(25).Text)) ^ 2

                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If

                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                Else
                    ' The flange test is made against h1 = jh1_pr; the printed names reuse shrtt
                    ' and shrtt1 as last set during this call.
                    If xd <= jh1_pr Then
                        qired = jb_pr * (xd ^ 3) / 3 + vs1 * qasprnff * ((psrjgj - xd) ^ 2) + svперес * qasprvff * (xd - Val(Text1(25).Text)) ^ 2
                        If kot = 1 And ktra = 0 Then
                            sprogib = sprogib & "Ired = " & shrtt & "*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        End If
                        If kot = 1 And ktra = 1 Then
                            sprogib = sprogib & "Ired = " & shrtt & "*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        End If
                    Else
                        qired = Val(Text1(1).Text) * 100 * (xd ^ 3) / 3 + jh1_pr * (jb_pr - Val(Text1(1).Text) * 100) * ((xd - jh1_pr / 2) ^ 2) + vs1 * qasprnff * ((psrjgj - xd) ^ 2) + svперес * qasprvff * (xd - Val(Text1(25).Text)) ^ 2
                        If kot = 1 And ktra = 0 Then
                            sprogib = sprogib & "Ired = b*X*X*X/3+hf*(" & shrtt & "-b)*(X-" & shrtt1 & "/2)^2+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        End If
                        If kot = 1 And ktra = 1 Then
                            sprogib = sprogib & "Ired = b*X*X*X/3+hf*(" & shrtt & "-b)*(X-" & shrtt1 & "/2)^2+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        End If
                    End If
                End If


                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре слева по формуле (8.142): " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре слева по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
                End If

                ' 1/rl uses Mf1 before division by kprklkf1. Example: 150000/100000/150000 = 1e-5
                ' 1/cm.
                qrled = qlkfm / qebred / qired

                If kot = 1 Then
                    sprogib = sprogib & "1/rl = Mf1/Eb,red/Ired =" & Format(qrled, "0.0###############") & " (1/см)" & vbCrLf
                End If

                If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then 'jesstkost pri dlytelmyh nagryzkah
                    qd = qebred * qired
                    If kot = 1 Then
                        sprogib = sprogib & "Жесткость сечения J = Eb,red*Ired =" & Format(qd, "0") & " (кг*см2)" & vbCrLf
                    End If
                End If

            Else 'если трещин нет (ширина раскрытия равна нулю) то кривизну расчитываем без учета трещин
                ' For an uncracked support qfm5 again serves as Ired, and erfref picks Eb1 exactly
                ' as for the span.
                If kot = 1 Then
                    sprogib = sprogib & "Кривизну на опоре определяем без учета трещин (Mcrc >= Мf1/К)" & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Момент инерции приведенного сечения относительно его центра тяжести (смотри расчет Мcrc):" & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Ired = " & Format(qfm5, "0.0##") & "см4" & vbCrLf
                End If

                If erfref.Checked = True Then
                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.146):" & vbCrLf
                    End If
                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.72 СП 295.1325800.2017):" & vbCrLf
                    End If

                    qeb1 = 0.85 * Val(Text20.Text)
                    If kot = 1 Then
                        sprogib = sprogib & "Eb1 = 0.85*Eb = " & Format(qeb1, "0.0##") & "кг/см2" & vbCrLf
                    End If
                Else

                    If kot = 1 And m(17).Checked = False Then
                        sprogib = sprogib & "Коэффициент ползучести бетона (таблица 6.12):" & vbCrLf
                    End If

                    If kot = 1 And m(17).Checked = True Then
                        sprogib = sprogib & "Коэффициент ползучести бетона:" & vbCrLf
                    End If
                    If kot = 1 Then
                        sprogib = sprogib & "фb,cr = " & Format(Val(hthy(0).Text), "0.0#") & vbCrLf
                    End If

                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.147):" & vbCrLf
                    End If

                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.73 СП 295.1325800.2017):" & vbCrLf
                    End If

                    qeb1 = Val(Text20.Text) / (1 + Val(hthy(0).Text))
                    If kot = 1 Then
                        sprogib = sprogib & "Eb1 = Eb/(1+фb,cr) = " & Format(qeb1, "0.0##") & "кг/см2" & vbCrLf
                    End If
                End If

      
                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре слева по формуле (8.142): " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре слева по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
                End If
                ' Example: Mf1 = 50000, Eb1 = 100000 and Ired = 200000 give 2.5e-6 1/cm.
                qrled = qlkfm / qeb1 / qfm5
                If kot = 1 Then
                    sprogib = sprogib & "1/rl = Mf1/Eb1/Ired =" & Format(qrled, "0.0###############") & " (1/см)" & vbCrLf
                End If

                If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then 'jesstkost pri dlytelmyh nagryzkah
                    qd = qeb1 * qfm5
                    If kot = 1 Then
                        sprogib = sprogib & "Жесткость сечения J = Eb1*Ired =" & Format(qd, "0") & " (кг*см2)" & vbCrLf
                    End If
                End If
            End If
        End If

        ' The right support repeats the left support's steps with qmaksallright and qmaksright and
        ' stores its curvature in qrprd. It shares qfm33, qfm22, qasprnff and qasprvff with the
        ' left, so both supports get the same cracking moment and reinforcement.
        If qmaksallright <> 0 Then 'расчет на опоре справа

            If kot = 1 Then
                sprogib = sprogib & vbCrLf & "<<<Расчет кривизны на опоре справа>>>" & vbCrLf
            End If

            If erfref.Checked = True Then
                If kot = 1 Then
                    sprogib = sprogib & "Значение расчетного момента от всех нагрузок Мf2 = M = " & Format(Math.Abs(qmaksallright) * 100000, "0.0##") & "кг*см" & vbCrLf
                End If
                qlkfm = Math.Abs(qmaksallright) * 100000
            End If

            If erfref.Checked = False Then
                qlkfm = Math.Abs(qmaksallright) * 100000 - Math.Abs(qmaksright) * 100000
                If kot = 1 Then
                    sprogib = sprogib & "Значение расчетного момента от нагрузок длительного действия Мf2 = Ml = " & Format(qlkfm, "0.0##") & "кг*см" & vbCrLf
                End If
            End If

            If kot = 1 Then
                sprogib = sprogib & "Значение момента трещинообразования на опоре справа Мcrc = " & Format(qfm33, "0.0##") & "кг*см" & vbCrLf
            End If
            If kot = 1 Then
                sprogib = sprogib & "(смотри расчет на трещинообразование) " & vbCrLf
            End If

            ' The same cracking test as on the left, with the right support's moment.
            If qlkfm / Val(kprklkf1.Text) >= qfm33 And qfm33 <> 0 Then

                If kot = 1 Then
                    sprogib = sprogib & "По результатам расчета на трещинообразование в растянутой зоне имеются трещины." & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Кривизну на опоре слева определяем с учетом трещин (Mcrc < Мf2/К)" & vbCrLf
                End If
                ' Ws, Eb1,red and Eb,red are recomputed here, overwriting the left support's
                ' values.
                scrc = 1 - 0.8 * qfm33 / qlkfm
                If kot = 1 Then
                    sprogib = sprogib & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/Mf = " & Format(scrc, "0.0##") & vbCrLf
                End If

                If scrc < 0.2 Then
                    If kot = 1 Then
                        sprogib = sprogib & "Так как значение Ws<0.2 принимаем Ws = 0.2" & vbCrLf
                    End If
                    scrc = 0.2
                End If

                If qfm22 <= 0 Or fdwef.Checked = True Then 'коэффициент ползучести при влажности >75 %, 40%<=W<=75%, <40%        
                    vrfy = 0.0015
                Else
                    If fot75.Checked = True Then
                        vrfy = 0.0024
                    End If
                    If fot50.Checked = True Then
                        vrfy = 0.0028
                    End If
                    If fot40.Checked = True Then
                        vrfy = 0.0034
                    End If
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Коэффициент Eb1,red = " & Format(vrfy, "0.0000") & " (п.6.1.21 СП63.13330.2018)" & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Приведенный модуль деформации бетона Eb,red: " & vbCrLf
                End If
                qebred = Val(Text22.Text) / vrfy
                If kot = 1 Then
                    sprogib = sprogib & "Eb,red = Rb,ser/Eb1,red = " & Format(qebred, "0.0") & "кг/см2" & vbCrLf
                End If
                If kot = 1 Then
                    sprogib = sprogib & "Площадь растянутой арматуры Аs = " & Format(qasprnff, "0.0##") & "см2" & vbCrLf
                End If
                If kot = 1 Then
                    sprogib = sprogib & "Площадь сжатой арматуры Аs' = " & Format(qasprvff, "0.0##") & "см2" & vbCrLf
                End If
                If qasprvff > 0 Then
                    If kot = 1 Then
                        sprogib = sprogib & "Коэффициент приведения сжатой арматуры к бетону As1: " & vbCrLf
                    End If
                    svперес = les / qebred
                    If kot = 1 Then
                        sprogib = sprogib & "As1 = Es/Eb,red = " & Format(svперес, "0.0##") & vbCrLf
                    End If
                End If
                If qasprnff > 0 Then 'проверяем наличие растянутой арматуры
                    If kot = 1 Then
                        sprogib = sprogib & "Коэффициент приведения растянутой арматуры к бетону As2: " & vbCrLf
                    End If
                    vs1 = les / qebred / scrc
                    If kot = 1 Then
                        sprogib = sprogib & "As2 = Es/(Eb,red*Ws) = " & Format(vs1, "0.0##") & vbCrLf
                    End If
                End If

                ' h0 and the bar ratios are recomputed with the support areas; the formulas match
                ' the left support.
                psrjgj = Val(Text1(0).Text) * 100 - Val(Text1(20).Text)
                    qzasnf = qasprnff * vs1 / psrjgj / Val(Text1(1).Text) / 100   'Ms * As2 очередновсть умножений изменена после исправления ошибки переполнения
                    If kot = 1 Then
                        sprogib = sprogib & "Значение Ms*As2 = As*As2/(b*h0) = " & Format(qzasnf, "0.0#######") & vbCrLf
                    End If

                    svf1 = qasprvff * svперес / psrjgj / Val(Text1(1).Text) / 100    'Ms'*As1
                    If kot = 1 Then
                        sprogib = sprogib & "Значение Ms'*As1 = As'*As1/(b*h0) = " & Format(svf1, "0.0#######") & vbCrLf
                    End If


                    ' The same no-overhang test as the left support, so z, the X label and Ired
                    ' stay consistent.
                    If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button3.Checked = True And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And b_obmendvut = True) Then
                        nvf = svf1 + qzasnf
                        If kot = 1 Then
                            sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2 = " & Format(nvf, "0.0######") & vbCrLf
                        End If
                    Else
                        nvf = svf1 + qzasnf + (jb_pr - Val(Text1(1).Text) * 100) * jh1_pr / Val(Text1(1).Text) / 100 / psrjgj
                        If kot = 1 Then
                            sprogib = sprogib & "Значение z = Ms'*As1+Ms*As2+(b1-b)*h1/b/h0 = " & Format(nvf, "0.0######") & vbCrLf
                        End If
                    End If

                    'вычисляем высоту сжатой зоны из выражения для статического момента
                    If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button3.Checked = True And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And b_obmendvut = True) Then
                        If kot = 1 And ktra = 0 Then
                            sprogib = sprogib & "Вычисляем по формуле (8.151) высоту сжатой зоны X: " & vbCrLf
                        End If

                        If kot = 1 And ktra = 1 Then
                            sprogib = sprogib & "Вычисляем по формуле (6.77) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                        End If
                    Else
                        If kot = 1 And ktra = 0 Then
                            sprogib = sprogib & "Вычисляем по формуле (8.152) высоту сжатой зоны X: " & vbCrLf
                        End If
                        If kot = 1 And ktra = 1 Then
                            sprogib = sprogib & "Вычисляем по формуле (6.78) СП 295.1325800.2017 высоту сжатой зоны X: " & vbCrLf
                        End If
                    End If


                    ' The same root for the compressed-zone height.
                    xd = psrjgj * (Math.Sqrt(nvf * nvf + 2 * (qzasnf + svf1 * Val(Text1(25).Text) / psrjgj)) - nvf)
                    If kot = 1 Then
                        sprogib = sprogib & "X = h0*(корень{z*z+2*(Ms*As2+Ms'*As1*a'/h0)}-z) = " & Format(xd, "0.0000") & "см" & vbCrLf
                    End If
                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Момент инерции приведенного сечения (формула 8.148): " & vbCrLf

                    End If
                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Момент инерции приведенного сечения (формула 6.75 СП 295.1325800.2017): " & vbCrLf

                    End If
                ' This Ired block mirrors the left support, again using jb_pr and jh1_pr for the
                ' flange.
                If _Toolbar4_Button1.Checked = True Or (_Toolbar4_Button3.Checked = True And b_obmendvut = False) Or (_Toolbar4_Button4.Checked = True And b_obmendvut = True) Then
                    qired = Val(Text1(1).Text) * 100 * (xd ^ 3) / 3 + vs1 * qasprnff * ((psrjgj - xd) ^ 2) + svперес * qasprvff * (xd - Val(Text1(25).Text)) ^ 2
                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Ired = b*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                    End If
                Else
                    If xd <= jh1_pr Then
                        qired = jb_pr * (xd ^ 3) / 3 + vs1 * qasprnff * ((psrjgj - xd) ^ 2) + svперес * qasprvff * (xd - Val(Text1(25).Text)) ^ 2
                        If kot = 1 And ktra = 0 Then
                            sprogib = sprogib & "Ired = " & shrtt & "*X*X*X/3+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        End If
                        If kot = 1 And ktra = 1 Then
                            sprogib = sprogib & "Ired = " & shrtt & "*X*X*X/3+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        End If
                    Else
                        qired = Val(Text1(1).Text) * 100 * (xd ^ 3) / 3 + jh1_pr * (jb_pr - Val(Text1(1).Text) * 100) * ((xd - jh1_pr / 2) ^ 2) + vs1 * qasprnff * ((psrjgj - xd) ^ 2) + svперес * qasprvff * (xd - Val(Text1(25).Text)) ^ 2
                        If kot = 1 And ktra = 0 Then
                            sprogib = sprogib & "Ired = b*X*X*X/3+hf*(" & shrtt & "-b)*(X-" & shrtt1 & "/2)^2+As2*As*(h0-X)^2+As1*As'*(X-a')^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        End If
                        If kot = 1 And ktra = 1 Then
                            sprogib = sprogib & "Ired = b*X*X*X/3+hf*(" & shrtt & "-b)*(X-" & shrtt1 & "/2)^2+As2*As*(h0-X)^2 = " & Format(qired, "0.0##") & "см4" & vbCrLf
                        End If
                    End If
                End If

                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре справа по формуле (8.142): " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре справа по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
                End If
                ' 1/rr = Mf2/(Eb,red*Ired), with Mf2 before division by kprklkf1.
                qrprd = qlkfm / qebred / qired
                If kot = 1 Then
                    sprogib = sprogib & "1/rr = Mf2/Eb,red/Ired =" & Format(qrprd, "0.0###############") & " (1/см)" & vbCrLf
                End If

                If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then 'jesstkost pri dlytelmyh nagryzkah
                    qd = qebred * qired
                    If kot = 1 Then
                        sprogib = sprogib & "Жесткость сечения J = Eb,red*Ired =" & Format(qd, "0") & " (кг*см2)" & vbCrLf
                    End If
                End If

            Else 'если трещин нет (ширина раскрытия равна нулю) то кривизну расчитываем без учета трещин
                If kot = 1 Then
                    sprogib = sprogib & "Кривизну на опоре определяем без учета трещин (Mcrc >= Мf2/К)" & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Момент инерции приведенного сечения относительно его центра тяжести (смотри расчет Мcrc):" & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Ired = " & Format(qfm5, "0.0##") & "см4" & vbCrLf
                End If

                If erfref.Checked = True Then
                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.146):" & vbCrLf
                    End If
                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.72 СП 295.1325800.2017):" & vbCrLf
                    End If

                    qeb1 = 0.85 * Val(Text20.Text)
                    If kot = 1 Then
                        sprogib = sprogib & "Eb1 = 0.85*Eb = " & Format(qeb1, "0.0##") & "кг/см2" & vbCrLf
                    End If
                Else
                    If kot = 1 And m(17).Checked = False Then
                        sprogib = sprogib & "Коэффициент ползучести бетона (таблица 6.12):" & vbCrLf
                    End If

                    If kot = 1 And m(17).Checked = True Then
                        sprogib = sprogib & "Коэффициент ползучести бетона:" & vbCrLf
                    End If
                    If kot = 1 Then
                        sprogib = sprogib & "фb,cr = " & Format(Val(hthy(0).Text), "0.0#") & vbCrLf
                    End If

                    If kot = 1 And ktra = 0 Then
                        sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 8.147):" & vbCrLf
                    End If

                    If kot = 1 And ktra = 1 Then
                        sprogib = sprogib & "Модуль деформации сжатого бетона Eb1 (формула 6.73 СП 295.1325800.2017):" & vbCrLf
                    End If
                    qeb1 = Val(Text20.Text) / (1 + Val(hthy(0).Text))

                    If kot = 1 Then
                        sprogib = sprogib & "Eb1 = Eb/(1+фb,cr) = " & Format(qeb1, "0.0##") & "кг/см2" & vbCrLf
                    End If
                End If

                If kot = 1 And ktra = 0 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре справа по формуле (8.142): " & vbCrLf
                End If
                If kot = 1 And ktra = 1 Then
                    sprogib = sprogib & "Вычисляем кривизну на опоре справа по формуле (6.68) СП 295.1325800.2017: " & vbCrLf
                End If
                ' For an uncracked right support, 1/rr = Mf2/(Eb1*qfm5).
                qrprd = qlkfm / qeb1 / qfm5
                If kot = 1 Then
                    sprogib = sprogib & "1/rr = Mf2/Eb1/Ired =" & Format(qrprd, "0.0###############") & " (1/см)" & vbCrLf
                End If

                If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then 'jesstkost pri dlytelmyh nagryzkah
                    qd = qeb1 * qfm5
                    If kot = 1 Then
                        sprogib = sprogib & "Жесткость сечения J = Eb1*Ired =" & Format(qd, "0") & " (кг*см2)" & vbCrLf
                    End If
                End If
            End If
        End If

        ' Both deflection formulas need S. For ktipras = 0, S is a weighted mean over a load
        ' table, and hnt8 also keeps the signed sum of moments, which later sets the sign of f.
        If ktipras = 0 Then 'расчет коэффициента S
            If erfref.Checked = True Then
                If Combo1(1).Visible = False And ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True Or Option7(12).Checked = True)) Then
                    If kot = 1 Then
                        sprogib = sprogib & vbCrLf & "Таблица значений моментов на опоре" & vbCrLf
                    End If
                Else
                    If kot = 1 Then
                        sprogib = sprogib & vbCrLf & "Таблица значений моментов в середине пролета" & vbCrLf
                    End If
                End If

                If kot = 1 Then
                    sprogib = sprogib & "по каждой нагрузке и коэффициента S: " & vbCrLf & vbCrLf
                End If

                'определяем средневзвешенный коэффициент
                js12 = 0
                hnt7 = 0
                hnt8 = 0
                ' Each MS3 row from 1 onward gives a moment (column 1) and a coefficient (column
                ' 2), and S = Σ|M|*S_i / Σ|M|. Example: M = 100 with 0.1 and M = -300 with 0.125
                ' give (10 + 37.5)/400 = 0.11875, with hnt8 = -200.
                For i = 1 To MS3.Rows - 1
                    MS3.Row = i
                    MS3.Col = 1 'момент
                    zekv1 = Val(MS3.Text)
                    MS3.Col = 2 'коэффициент
                    zekv2 = Val(MS3.Text)
                    js12 = js12 + Math.Abs(zekv1)
                    hnt8 = hnt8 + zekv1
                    hnt7 = hnt7 + Math.Abs(zekv1) * zekv2
                Next i
                ' With an empty table or all moments zero, S is set to 0 instead of dividing by
                ' zero.
                If js12 <> 0 Then
                    hnt9 = hnt7 / js12
                Else
                    hnt9 = 0
                End If
                If kot = 1 Then
                    sprogib = sprogib & vbCrLf & vbCrLf & "Cредневзвешенное значение коэффициента S:" & vbCrLf
                End If
                If kot = 1 Then
                    sprogib = sprogib & "S = " & Format(hnt9, "0.0################") & vbCrLf
                End If
            Else
                If Combo1(1).Visible = False And ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True) Or (Option7(6).Checked = True Or Option7(12).Checked = True)) Then
                    If kot = 1 Then
                        sprogib = sprogib & vbCrLf & "Таблица значений моментов на опоре" & vbCrLf
                    End If
                Else
                    If kot = 1 Then
                        sprogib = sprogib & vbCrLf & "Таблица значений моментов в середине пролета" & vbCrLf
                    End If
                End If

                If kot = 1 Then
                    sprogib = sprogib & "по каждой длительной нагрузке и коэффициента S: " & vbCrLf & vbCrLf
                End If
                'определяем средневзвешенный коэффициент
                Form4.MS5.Rows = Form4.MS4.Rows
                ' Without erfref the table is rebuilt in Form4.MS5 with one row per Form4.MS4 row:
                ' columns 0 and 2 come from MS3, and the moment in column 1 comes from MS4. MS3 is
                ' read with the same row numbers, so it needs at least as many rows as MS4.
                For i = 1 To Form4.MS4.Rows - 1
                    Form4.MS4.Row = i
                    Form4.MS5.Row = i
                    MS3.Row = i
                    Form4.MS4.Col = 0
                    Form4.MS5.Col = 0
                    MS3.Col = 0
                    Form4.MS5.Text = MS3.Text
                    Form4.MS4.Col = 1
                    Form4.MS5.Col = 1
                    MS3.Col = 1
                    Form4.MS5.Text = Form4.MS4.Text
                    ' A decimal comma in the copied moment is turned into a dot so that Val reads
                    ' the fraction; only the first comma is replaced.
                    pfb2 = InStr(1, Form4.MS5.Text, ",", CompareMethod.Text)
                    If pfb2 > 0 Then Form4.MS5.Text = Strings.Left(Form4.MS5.Text, pfb2 - 1) & "." & Strings.Right(Form4.MS5.Text, Len(Form4.MS5.Text) - pfb2)
                    Form4.MS4.Col = 2
                    Form4.MS5.Col = 2
                    MS3.Col = 2
                    Form4.MS5.Text = MS3.Text
                Next i

                js12 = 0
                hnt7 = 0
                hnt8 = 0
                ' The same weighted mean, now over the moments in MS5.
                For i = 1 To Form4.MS5.Rows - 1
                    Form4.MS5.Row = i
                    Form4.MS5.Col = 1 'момент
                    zekv1 = Val(Form4.MS5.Text)
                    Form4.MS5.Col = 2 'коэффициент
                    zekv2 = Val(Form4.MS5.Text)
                    js12 = js12 + Math.Abs(zekv1)
                    hnt8 = hnt8 + zekv1
                    hnt7 = hnt7 + Math.Abs(zekv1) * zekv2
                Next i
                If js12 <> 0 Then
                    hnt9 = hnt7 / js12
                Else
                    hnt9 = 0
                End If
                If kot = 1 Then
                    sprogib = sprogib & vbCrLf & vbCrLf & "Cредневзвешенное значение коэффициента S:" & vbCrLf
                End If
                If kot = 1 Then
                    sprogib = sprogib & "S = " & Format(hnt9, "0.0################") & vbCrLf
                End If
            End If
        Else
            ' For ktipras other than 0 S is this fixed value and hnt8 stays 0, so the support
            ' formula below keeps a positive sign.
            hnt9 = 0.10416666666666667
            If kot = 1 Then
                sprogib = sprogib & vbCrLf & vbCrLf & "Значение коэффициента S:" & vbCrLf
            End If
            If kot = 1 Then
                sprogib = sprogib & "S = " & Format(hnt9, "0.0################") & vbCrLf
            End If
        End If

        ' prolet is the span used in both formulas and in fult. For ktipras 0 it is Text1(2) times
        ' 1000; otherwise it is Fm4.Text3(6) for ktipras 1 or Text3(8) for ktipras 2. The /10 and
        ' *10 in the formulas bring 1/r in 1/cm to f in prolet's unit, printed with the mm label.
        If ktipras = 0 Then
            prolet = Val(Text1(2).Text) * 1000
        Else
            If ktipras = 1 Then
                prolet = Val(Fm4.Text3(6).Text)
            End If
            If ktipras = 2 Then
                prolet = Val(Fm4.Text3(8).Text)
            End If
        End If

        ' pfb_crc is a sign multiplier; it stays +1 unless one of the rules below sets it to -1.
        pfb_crc = 1
        ' With no support moment the plain f = S*L^2*(1/r) is used. The sign flips for itrm = 2
        ' with _Toolbar3_Button6 checked, or for itrm = 1 with it unchecked.
        If qmaksallright = 0 And qmaksleftall = 0 Then 'не было зафиксированно перамещений на шарнирных опорах не не можем вычислить угол поворота, не можем вычислить прогиб
            If (itrm = 2 And _Toolbar3_Button6.Checked = True) Then pfb_crc = -1
            If (itrm = 1 And _Toolbar3_Button6.Checked = False) Then pfb_crc = -1
            If kot = 1 Then
                sprogib = sprogib & "Вычисляем прогиб:" & vbCrLf
            End If
            Text5.Text = Text5.Text & "Вычисляем прогиб:" & vbCrLf
            ' Example: S = 0.1, prolet = 6000 and 1/r = 1e-5 give 0.1*600^2*1e-5*10 = 3.6.
            prgg = hnt9 * (prolet / 10) ^ 2 * qrtek * 10 * pfb_crc
            If kot = 1 And pfb_crc = 1 Then
                sprogib = sprogib & "f = S*L*L*(1/r) = " & Format(prgg, "0.0#") & "мм" & vbCrLf
            End If
            If kot = 1 And pfb_crc = -1 Then
                sprogib = sprogib & "f = -S*L*L*(1/r) = " & Format(prgg, "0.0#") & "мм" & vbCrLf
            End If
            ' In this branch Text5 gets the result whatever kot is; in the support branch below it
            ' is only written when kot = 1.
            If pfb_crc = 1 Then Text5.Text = Text5.Text & "f = S*L*L*(1/r) = " & Format(prgg, "0.0#") & "мм" & vbCrLf
            If pfb_crc = -1 Then Text5.Text = Text5.Text & "f = -S*L*L*(1/r) = " & Format(prgg, "0.0#") & "мм" & vbCrLf

            ' For a cantilever (iop9 6 or 12), a support rotation is built from every load on the
            ' cantilever and turned into an extra deflection f', which is added to f.
            If ikons <> 0 And (iop9 = 6 Or iop9 = 12) Then 'определяем прогиб консоли в крайней правой точке

                ' iop9 = 6 uses row 7 of qrmax and st12; otherwise row 7 + Combo6.SelectedIndex is
                ' used, with the qrmax value negated. erfref picks column 1 rather than 3, or 2
                ' rather than 4, and max1 keeps the row for the st13 and formq tables.
                If iop9 = 6 Then 'конц сила
                    If erfref.Checked = True Then
                        mcrc = qrmax(7, 1)
                    Else
                        mcrc = qrmax(7, 3)
                    End If
                    ' vfrt, read from st12(2, row), is the length l that every term below is
                    ' raised to a power of; the end moment adds mcrc*l^3/6.
                    vfrt = Val(st12(2, 7))
                    max1 = 7
                Else
                    If erfref.Checked = True Then
                        mcrc = -qrmax(7 + Combo6.SelectedIndex, 2)
                    Else
                        mcrc = -qrmax(7 + Combo6.SelectedIndex, 4)
                    End If
                    vfrt = Val(st12(2, 7 + Combo6.SelectedIndex))
                    max1 = 7 + Combo6.SelectedIndex
                End If

                ugol = mcrc * (vfrt ^ 3) / 6  'от сосредоточенной на конце
                ' psv must run after ipsv is set to 7 and before npsv is read; npsv then counts as
                ' a uniform load over the whole length, adding l^4/24.
                If Check2(0).Checked = True Then
                    ipsv = 7
                    psv()
                    ugol = ugol - npsv * (vfrt ^ 4) / 24
                End If

                ' st13 column 0 always counts; column 1 counts only when erfref is checked.
                jk = Val(st13(0, max1)) 'от постоянной по всей длине
                ugol = ugol - jk * (vfrt ^ 4) / 24

                jk = Val(st13(1, max1)) 'учитывая собственный вес
                If erfref.Checked = True Then ugol = ugol - jk * (vfrt ^ 4) / 24


                ' Columns 6, 2 and 4 are summed and halved before the same l^4/24 term is applied;
                ' columns 7, 3 and 5 are treated the same way, but only with erfref.
                jk = Val(st13(6, max1)) + Val(st13(2, max1)) + Val(st13(4, max1)) 'от распределенной по длине консоли
                ugol = ugol - jk / 2 * (vfrt ^ 4) / 24

                jk = Val(st13(7, max1)) + Val(st13(3, max1)) + Val(st13(5, max1))
                If erfref.Checked = True Then ugol = ugol - jk / 2 * (vfrt ^ 4) / 24

                ' Each MS6 row is a uniform load jk that starts at xnag and runs for length iq;
                ' (l-x)^4/24 minus (l-x-iq)^4/24 counts only the loaded stretch. Example: l = 2, x
                ' = 0, iq = 1 and jk = 1 give (16 - 1)/24 = 0.625. The loop stops at Rows - 2, so
                ' the last grid row is not read.
                For i1 = 1 To formq.MS6(max1).Rows - 2 'от равномерно распределенной на части консоли
                    formq.MS6(max1).Row = i1
                    formq.MS6(max1).Col = 1
                    jk = Val(formq.MS6(max1).Text)
                    formq.MS6(max1).Col = 2
                    xnag = Val(formq.MS6(max1).Text)
                    formq.MS6(max1).Col = 3
                    iq = Val(formq.MS6(max1).Text)
                    formq.MS6(max1).Col = 4
                    kopa = Val(formq.MS6(max1).Text)
                    ' For iop9 = 12 positions are measured from the other end, so x is mirrored to
                    ' l - x.
                    If iop9 = 12 Then xnag = vfrt - xnag
                    ' Rows with kopa 0 always count, and rows with kopa 1 count only with erfref,
                    ' just as the odd st13 columns are handled.
                    If kopa = 0 Then
                        ugol = ugol - jk * (vfrt - xnag) ^ 4 / 24
                        ugol = ugol + jk * (vfrt - xnag - iq) ^ 4 / 24
                    End If
                    If kopa = 1 And erfref.Checked = True Then
                        ugol = ugol - jk * (vfrt - xnag) ^ 4 / 24
                        ugol = ugol + jk * (vfrt - xnag - iq) ^ 4 / 24
                    End If
                Next i1

                ' Each MS1 row is a point load jk at xnag that adds jk*(l-x)^3/6, with the same
                ' mirroring and kopa rules.
                For i1 = 1 To formq.MS1(max1).Rows - 2 'от равномерно сосредоточенных
                    formq.MS1(max1).Row = i1
                    formq.MS1(max1).Col = 1
                    jk = Val(formq.MS1(max1).Text)
                    formq.MS1(max1).Col = 2
                    xnag = Val(formq.MS1(max1).Text)
                    formq.MS1(max1).Col = 3
                    kopa = Val(formq.MS1(max1).Text)
                    If iop9 = 12 Then xnag = vfrt - xnag
                    If kopa = 0 Then
                        ugol = ugol - jk * (vfrt - xnag) ^ 3 / 6
                    End If
                    If kopa = 1 And erfref.Checked = True Then
                        ugol = ugol - jk * (vfrt - xnag) ^ 3 / 6
                    End If
                Next i1


                ' Each MS5 row is a moment jk at xnag that adds jk*(l-x)^2/2, with the opposite
                ' sign to the loads.
                For i1 = 1 To formq.MS5(max1).Rows - 2 'от моментов
                    formq.MS5(max1).Row = i1
                    formq.MS5(max1).Col = 1
                    jk = Val(formq.MS5(max1).Text)
                    formq.MS5(max1).Col = 2
                    xnag = Val(formq.MS5(max1).Text)
                    formq.MS5(max1).Col = 3
                    kopa = Val(formq.MS5(max1).Text)
                    ' When positions are mirrored, a moment also changes direction, so its sign
                    ' flips along with its position.
                    If iop9 = 12 Then
                        xnag = vfrt - xnag
                        jk = -jk
                    End If

                    If kopa = 0 Then
                        ugol = ugol + jk * (vfrt - xnag) ^ 2 / 2
                    End If
                    If kopa = 1 And erfref.Checked = True Then
                        ugol = ugol + jk * (vfrt - xnag) ^ 2 / 2
                    End If
                Next i1

                ' The sum is divided by Eb/10 (Text20), by b*h^3/12 built from st12(1, row) and
                ' st12(0, row), and by l, giving the angle used as radians by Math.Tan below.
                ugol = ugol / Val(Text20.Text) _
                        / 10 _
                        / (Val(st12(1, max1)) * (Val(st12(0, max1)) ^ 3) / 12) / vfrt
                If kot = 1 Then
                    sprogib = sprogib & "Угол поворота опоры консоли без учета нагрузки на консоли Ф = " & Format(ugol, "0.0000000000#") & "рад" & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Дополнительный прогиб консоли от поворота сечения на опоре:" & vbCrLf
                End If

                ' Example: ugol = 0.001 rad and prolet = 6000 give f' = -6.0, which is then added
                ' to f.
                prled = -prolet * Math.Tan(ugol)

                If kot = 1 Then
                    sprogib = sprogib & "f' = -L*tg(ф) = " & Format(prled, "0.0#") & "мм" & vbCrLf
                End If

                If kot = 1 Then
                    sprogib = sprogib & "Окончательный прогиб:" & vbCrLf
                End If

                prgg = prgg + prled
                If kot = 1 Then
                    sprogib = sprogib & "f = f+f' = " & Format(prgg, "0.0#") & "мм" & vbCrLf
                End If

            End If

        Else
            ' With support moments, f turns negative when the signed table sum hnt8 is negative;
            ' hnt8 can only be nonzero for ktipras = 0.
            If hnt8 < 0 Then pfb_crc = -1
            If kot = 1 Then
                sprogib = sprogib & "Вычисляем прогиб:" & vbCrLf
            End If
            Text5.Text = Text5.Text & "Вычисляем прогиб:" & vbCrLf
            ' Example: S = 0.1, 1/r = 1e-5, 1/rl = 1/rr = 2e-5 and prolet = 6000 give (1e-6 -
            ' 0.5*4e-5*0.025)*360000*10 = 1.8. A support with zero curvature adds nothing.
            prgg = (qrtek * hnt9 - 0.5 * (qrled + qrprd) * (0.125 - hnt9)) * (prolet / 10) ^ 2 * 10 * pfb_crc
            If kot = 1 And pfb_crc = 1 Then
                sprogib = sprogib & "f = ((1/r)*S-0.5*((1/rl)+(1/rr))*(1/8-S))*L*L = " & Format(prgg, "0.0#") & "мм" & vbCrLf
            End If
            If kot = 1 And pfb_crc = -1 Then
                sprogib = sprogib & "f = -((1/r)*S-0.5*((1/rl)+(1/rr))*(1/8-S))*L*L = " & Format(prgg, "0.0#") & "мм" & vbCrLf
            End If
            If kot = 1 And pfb_crc = 1 Then
                Text5.Text = Text5.Text & "f = ((1/r)*S-0.5*((1/rl)+(1/rr))*(1/8-S))*L*L = " & Format(prgg, "0.0#") & "мм" & vbCrLf
            End If
            If kot = 1 And pfb_crc = -1 Then
                Text5.Text = Text5.Text & "f = -((1/r)*S-0.5*((1/rl)+(1/rr))*(1/8-S))*L*L = " & Format(prgg, "0.0#") & "мм" & vbCrLf
            End If

        End If

        'проверка прогиба и прогиб MAX 
        If imntop = 1 And Text25.Text <> "---" Then 'если надо вывести несколько предельных моментов
            ' In the multi-limit mode Text25 holds the previous result text; its decimal comma is
            ' changed to a dot so that Val can read it.
            shrtt = Text25.Text
            pfb2 = InStr(1, shrtt, ",", CompareMethod.Text)
            If pfb2 > 0 Then shrtt = Strings.Left(shrtt, pfb2 - 1) & "." & Strings.Right(shrtt, Len(shrtt) - pfb2)

            ' If the earlier deflection is larger in size than this one, the saved report replaces
            ' the new one, so sprogib keeps the larger case; Text25 and the allowable check are
            ' left untouched in this mode.
            If Math.Abs(Val(shrtt)) > prgg Then sprogib = sprtt
        Else
            ' When pfb_crc is +1 but f still comes out negative, f is reported as 0, the report is
            ' cleared and Text25 gets a fixed highlight colour.
            If pfb_crc = 1 And prgg < 0 Then
                prgg = 0
                sprogib = ""
                Text25.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
            End If

            ' Text25 shows f rounded to one decimal; its background is set below.
            Text25.Text = Format(prgg, "0.0") & " мм"

            ' fult is the span divided by the ratio chosen with the f120 to f500 options, or the
            ' value in fzad1. The options are tested in order, so the last checked one wins, and
            ' with none checked fult stays 0. Example: prolet = 6000 with f200 gives 30.
            If f120.Checked = True Then
                qqlf = prolet / 120
            End If

            If f150.Checked = True Then
                qqlf = prolet / 150
            End If

            If f200.Checked = True Then
                qqlf = prolet / 200
            End If

            If f250.Checked = True Then
                qqlf = prolet / 250
            End If

            If f300.Checked = True Then
                qqlf = prolet / 300
            End If

            If f400.Checked = True Then
                qqlf = prolet / 400
            End If

            If f500.Checked = True Then
                qqlf = prolet / 500
            End If
            If fzad.Checked = True Then
                qqlf = Val(fzad1.Text)
            End If

            If kot = 1 Then
                sprogib = sprogib & "Максимально допустимый прогиб fult = " & Format(qqlf, "0.0#") & "мм" & vbCrLf
            End If
            Text5.Text = Text5.Text & "Максимально допустимый прогиб fult = " & Format(qqlf, "0.0#") & "мм" & vbCrLf

            ' The comparison uses |f|, so a negative deflection is judged by its size.
            If Math.Abs(prgg) > qqlf Then
                Text25.BackColor = Color.Red

                If kot = 1 Then
                    sprogib = sprogib & "Превышено значение допустимого прогиба !" & vbCrLf
                End If
                Text5.Text = Text5.Text & "Превышено значение допустимого прогиба !" & vbCrLf

                ' VB's And binds tighter than Or, so Text5 is highlighted when hrthdcd is checked
                ' together with either errtg checked and kerrtg at 3 or -1, or kpod equal to 1.
                If (errtg.Checked = True And kerrtg = 3 And hrthdcd.Checked = True) Or (errtg.Checked = True And kerrtg = -1 And hrthdcd.Checked = True) Or kpod = 1 And hrthdcd.Checked = True Then Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)

            Else
                ' Within the limit Text25 is shown in lime.
                Text25.BackColor = Color.Lime
            End If
        End If
    End Sub
End Class
End Namespace
