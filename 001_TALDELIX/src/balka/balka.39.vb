' Checks a rectangular reinforced concrete section (pedestal, pile or general compressed member)
' for eccentric compression in kg and cm, and either writes a step-by-step report or sizes the
' steel. The single routine vnec reads N, M and section data from form controls and shared fields,
' builds the design eccentricity and effective length, and amplifies the moment by slenderness
' through the critical force. It then derives the required tension steel and compares the
' section's moment capacity with the amplified moment. The ikonvnec field selects the mode: 0
' appends text to Form3.R1 and Text5 and checks the provided bars, while nonzero runs silently,
' takes the computed area as provided and grows it by 5% per pass until capacity suffices. Results
' are left in shared fields such as qasvn, qsvon, qmvn, kpapvn and krpvn.
Imports VB = Microsoft.VisualBasic
Imports Scripting
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form
#Region "Расчет на внецентренное сжатие"
    ''' <summary>
    ''' Works in place on shared fields: qm (moment, kg*cm) and qdsvn (axial force N, kg) are
    ''' inputs, qm may be raised to N*e while running, and qsvon receives a demand-over-capacity
    ''' ratio on most exits.
    ''' </summary>
    Private Sub vnec()
        Dim s, r_cr As Double
        Dim ea0_cos, eax_cos As Double
        ' In silent design mode the provided steel becomes one bar of diameter 0.01, so qlt below
        ' is about 0.0000785 cm2 and the stiffness hardly counts steel; the working area is found
        ' later from qasvn.
        If ikonvnec = 1 Then
            qrkn = 1
            qrdn = 0.01
        End If
        ' Cleared first so the early exit on qdsvn <= 0 leaves qmvn at zero.
        qmvn = 0
        Dim qlt, l0, fms, fny, eatm As Double
        Dim as_sv As Double
        Dim y As Double
        Dim Mom_stv As Double
        Dim D, fl, E1, Stm, Ntm, qsvnvnh As Double
        ' Entry moment, copied back into qm on success and before each silent retry pass.
        y = qm
        ' Provided steel area As = count * pi*d^2/4 with pi as 3.1415; e.g. 4 bars of 2 cm give
        ' 4*4/4*3.1415 = 12.566 cm2.
        qlt = qrkn * qrdn ^ 2 / 4 * 3.1415
        ' e0 = M/N needs a positive N, so for zero or negative force nothing is computed or
        ' reported.
        If qdsvn <= 0 Then Exit Sub
        ' Headings are written only in report mode; iarm_sva = 0 picks pedestal or general
        ' headings, otherwise pile headings, and kcom 1 or 2 picks the Mx/Nmax or My/Nmin wording.
        If ikonvnec = 0 Then
            If iarm_sva = 0 Then
                If ivn = 0 Then
                    If kcom = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "<< Расчет подколонника на Мх (как внецентренно сжатого элемента) >>" & vbCrLf & vbCrLf
                    If kcom = 2 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "<< Расчет подколонника на Мy (как внецентренно сжатого элемента) >>" & vbCrLf & vbCrLf
                    If kcom = 1 Then Text5.Text = Text5.Text & vbCrLf & "Расчет подколонника на Мх (как внецентренно сжатого элемента)"
                    If kcom = 2 Then Text5.Text = Text5.Text & vbCrLf & "Расчет подколонника на Мy (как внецентренно сжатого элемента)"
                Else
                    Form3.R1.Text = Form3.R1.Text & vbCrLf & "<< Расчет внецентренно сжатого элемента >>" & vbCrLf & vbCrLf
                End If
            Else
                If kcom = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "<< Расчет сваи на Nmax (как внецентренно сжатого элемента) >>" & vbCrLf & vbCrLf
                If kcom = 2 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & "<< Расчет сваи на Nmin (как внецентренно сжатого элемента) >>" & vbCrLf & vbCrLf
                If kcom = 1 Then Text5.Text = Text5.Text & vbCrLf & "Расчет сваи на Nmax (как внецентренно сжатого элемента)"
                If kcom = 2 Then Text5.Text = Text5.Text & vbCrLf & "Расчет сваи на Nmin (как внецентренно сжатого элемента)"
            End If
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text &
        "[Расчет внецентренно сжатого элемента согласно требованийСП63.13330.2018 п.8.1.14...8.1.16]" & vbCrLf & vbCrLf
        End If
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Заданный эксцентриситет e0 = M/N = " & Format(qm / qdsvn, "0.0##") & "см" & vbCrLf
        ' Given eccentricity e0 in cm, kept per kcom in qea0_cos1 or qea0_cos2.
        ea0_cos = qm / qdsvn
        eax_cos = 0
        If kcom = 1 Then qea0_cos1 = ea0_cos
        If kcom = 2 Then qea0_cos2 = ea0_cos
        ' Accidental eccentricity ea is the largest of L/600, h/30 and 1 cm; e.g. L = 300 and h =
        ' 40 give 0.5, 1.333 and 1, so ea = 1.333 cm.
        s = qdsvl / 600
        If s > eax_cos Then eax_cos = s
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Cлучайный эксцентриситет ea1 = hог/600 = " & Format(s, "0.0#") & "см" & vbCrLf
        s = qh / 30
        If s > eax_cos Then eax_cos = s
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Cлучайный эксцентриситет ea2 = h/30 = " & Format(s, "0.0#") & "см" & vbCrLf
        If 1 > eax_cos Then eax_cos = 1
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Cлучайный эксцентриситет ea3 = 1см" & vbCrLf
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Принимаем большее значение eа =" & Format(eax_cos, "0.0#") & "см" & vbCrLf
        If ikonvnec = 0 Then Text5.Text = Text5.Text & "Экцентриситет eа =" & Format(eax_cos, "0.0#") & "см" & vbCrLf
        If kcom = 1 Then qeax_cos1 = eax_cos
        If kcom = 2 Then qeax_cos2 = CType(eax_cos, Single)

        ' When vnecent_sluch is checked the design eccentricity is the larger of e0 and ea;
        ' otherwise the two are added.
        If vnecent_sluch.Checked Then
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Колонна является элементом статически неопределимой конструкции" & vbCrLf
            If ea0_cos > eax_cos Then
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Cлучайный эксцентриситет ea<e0" & vbCrLf
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Расчетный эксцентриситет (е) принимаем е=е0" & vbCrLf
                eax_cos = ea0_cos
            Else
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Cлучайный эксцентриситет ea>e0" & vbCrLf
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Расчетный эксцентриситет (е) принимаем е=еa" & vbCrLf
                eax_cos = eax_cos
            End If
        Else
            ' E.g. M = 100000, N = 10000: e0 = 10, so e = 1.333 + 10 = 11.333 cm.
            eax_cos = eax_cos + ea0_cos
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Суммарный эксцентриситет e = ea+e0 = " & Format(eax_cos, "0.0#") & "см" & vbCrLf
            If ikonvnec = 0 Then Text5.Text = Text5.Text & "Суммарный эксцентриситет e = ea+e0 = " & Format(eax_cos, "0.0#") & "см" & vbCrLf
        End If
        ' qmvn records the moment actually used; in the additive case with positive M the raise
        ' below always happens because ea >= 1 cm, e.g. qm becomes 10000*11.333 = 113333 kg*cm.
        qmvn = qm
        If qm < eax_cos * qdsvn Then
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Корректируем значение расчетного момента с учетом случайного экцентриситета" & vbCrLf
            qm = eax_cos * qdsvn : qmvn = qm
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "М = N*e =" & Format(qm, "0.0#") & "кг*см" & vbCrLf
        End If
        ' Effective length depends on the process command line: a "svaya" prefix uses pile rules
        ' (1.2*L when iarm_sva = 0, else L); otherwise 2*L for ivn = 0, or L times a factor.
        If VB.Left(Command(), 5) = "svaya" Then
            If iarm_sva = 0 Then
                l0 = qdsvl * 1.2
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Принимаем расчетную длину L0 = hог*1.2 = " & Format(l0, "0.0#") & "см" & vbCrLf
                If ikonvnec = 0 Then Text5.Text = Text5.Text & "Расчетная длина L0 = L*1.2 = " & Format(l0, "0.0#") & "см" & vbCrLf
            Else
                l0 = qdsvl
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Принимаем расчетную длину L0 = hог = " & Format(l0, "0.0#") & "см" & vbCrLf
            End If
        Else
            If ivn = 0 Then
                l0 = qdsvl * 2
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Принимаем расчетную длину L0 = hог*2 = " & Format(l0, "0.0#") & "см" & vbCrLf
            Else
                ' Val returns 0 for non-numeric text, which gives l0 = 0, slenderness 0 and no
                ' moment amplification.
                l0 = qdsvl * Val(Text1(9).Text) 'Крд
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Коэффициет расчетной длины Крд = " & Format(Val(Text1(9).Text), "0.0#") & vbCrLf
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Принимаем расчетную длину L0 = hог*Крд = " & Format(l0, "0.0#") & "см" & vbCrLf
            End If
        End If
        ' Slenderness below 4 leaves the moment unamplified (factor 1); from 4 upward the
        ' critical-force route is used.
        s = l0 / qh
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Гибкость элемента L0/h = " & Format(s, "0.0#") & vbCrLf
        Dim fm As Double
        If s < 4 Then
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Гибкость элемента L0/h<4, принимаем коэффициенты nv=1 и nh=1" & vbCrLf
            Dim ffm As Double
            ffm = 1
            fm = qm * ffm
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Значение расчетного момента с учетом коэффициентов nv и nh:" & vbCrLf
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Mr = M*nv = " & Format(fm, "0") & "кг*см" & vbCrLf
            If ikonvnec = 0 Then Text5.Text = Text5.Text & "Mr(расчетный) = " & Format(fm, "0") & "кг*см" & vbCrLf
        Else
            ' Modulus ratio Es/Eb; Text20 holds the concrete modulus also used in D.
            qalf = les / Val(Text20.Text) '(Es(min)/Eb)=(Rs/Rs1)
            Dim as1 As Double = 0
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Площадь растянутой арматуры Аs = " & Format(qlt, "0.0##") & "см2" & vbCrLf
            If ikonvnec = 0 And (hkdj.Checked = False Or ktra = 1) Then Form3.R1.Text = Form3.R1.Text & "Сжатую арматуру не учитываем" & vbCrLf
            If ikonvnec = 0 And hkdj.Checked = True And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Площадь сжатой арматуры Аs' = " & Format(qlt, "0.0##") & "см2" & vbCrLf
            ' Reinforcement ratio times modulus ratio; compressed steel equal to the tension area
            ' is added (doubling it) only when hkdj is checked and ktra = 0.
            If hkdj.Checked = False Or ktra = 1 Then fny = qlt / qb / qh * qalf
            If hkdj.Checked = True And ktra = 0 Then fny = qlt * 2 / qb / qh * qalf
            If ikonvnec = 0 And (hkdj.Checked = False Or ktra = 1) Then Form3.R1.Text = Form3.R1.Text & "Значение ma = As/b/h*Es/Eb = " & Format(fny, "0.0##") & vbCrLf
            If ikonvnec = 0 And hkdj.Checked = True And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Значение ma = (As+As')/b/h*Es/Eb = " & Format(fny, "0.0##") & vbCrLf
            ' Text1(28) acts as the long-term share of the moment: qrmmaxcrc3 = M*(1 - share) is
            ' the short-term part Msh and Ml = M*share; e.g. share 0.7 and M = 113333 give Ml =
            ' 79333.
            qrmmaxcrc3 = qm - qm * Val(Text1(28).Text)
            eatm = eax_cos

            Dim glog As Double
            ' Relative eccentricity e/h is clamped to 0.15...1.5; e.g. 11.333/40 = 0.283 stays
            ' unchanged.
            glog = eatm / qh
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент бе = e/h = " & Format(eax_cos / qh, "0.0##") & vbCrLf
            If glog < 0.15 Then
                glog = 0.15
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Полученное значение бе < 0.15, принимаем бе = 0.15" & vbCrLf
            End If
            If glog > 1.5 Then
                glog = 1.5
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Полученное значение бе > 1.5, принимаем бе = 1.5" & vbCrLf
            End If
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Расчетный момент от действия расчетных продолжительных и постоянных нагрузок Ml = " & Format(qm - qrmmaxcrc3, "0.0##") & "кг*см" & vbCrLf
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Расчетный момент от действия расчетных кратковременных нагрузок Msh = " & Format(qrmmaxcrc3, "0.0##") & "кг*см" & vbCrLf
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Расчетный момент от действия всех расчетных нагрузок M = " & Format(qm, "0.0##") & "кг*см" & vbCrLf
            ' fl = 1 + Ml/M = 1 + share, so the cap at 2 only acts for shares above 1; the example
            ' gives 1.7.
            fl = 1 + (qm - qrmmaxcrc3) / qm
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Коэффициент fl (учитывает влияние длительного действия нагрузки на прогиб элемента:" & vbCrLf
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "fl = 1+Ml/M = " & Format(fl, "0.0##") & vbCrLf
            If fl > 2 Then
                fl = 2
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Полученное значение fl>2, принимаем fl = 2" & vbCrLf
            End If

            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Жесткость железобетонного элемента в предельной стадии:" & vbCrLf
            ' Stiffness D (kg*cm2): concrete term 0.0125/(fl*(0.3+δe)) plus, when ktra = 0, steel
            ' term 0.175*ma*((h0-a')/h)^2 with a' from Text1(25); ktra = 1 drops the steel term.
            If ktra = 0 Then D = Val(Text20.Text) * qb * qh ^ 3 * (0.0125 / fl / (0.3 + glog) + 0.175 * fny * ((qh0 - Val(Text1(25).Text)) / qh) ^ 2)
            If ktra = 1 Then D = Val(Text20.Text) * qb * qh ^ 3 * 0.0125 / fl / (0.3 + glog)
            If ikonvnec = 0 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "D = Eb*b*h*h*h*(0.0125/fl/(0.3+бе)+0.175*ma*(h0-a')/h*(h0-a')/h) = " & Format(D, "0") & "кг*см2" & vbCrLf
            If ikonvnec = 0 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "D = Eb*b*h*h*h*0.0125/fl/(0.3+бе) = " & Format(D, "0") & "кг*см2" & vbCrLf
            ' Euler critical force with pi^2 written out; l0 in cm gives Ncr in kg.
            Ntm = 9.86960439738358 * D / l0 ^ 2
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Условная критическая сила (формула 8.15):" & vbCrLf
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Ncr = Pi*Pi*D/L0/L0 = " & Format(Ntm, "0") & "кг" & vbCrLf
            If ikonvnec = 0 Then Text5.Text = Text5.Text & "Ncr = " & Format(Ntm, "0") & "кг" & vbCrLf
            ' This stop applies in every mode when N >= Ncr, and qsvon = N/Ncr.
            If Ntm <= qdsvn Then
                If Ntm > 0 Then qsvon = qdsvn / Ntm
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "N > Ncr - необходимо увеличить размеры сечения !" & vbCrLf
                If ikonvnec = 0 Then Text5.Text = Text5.Text & "N > Ncr - необходимо увеличить размеры сечения !" & vbCrLf
                GoTo m111
            End If
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Коэффициенты nv и nh вычисляем по формуле 8.14" & vbCrLf
            ' Amplification eta = 1/(1 - N/Ncr), finite here because N < Ncr; e.g. N = 10000 and
            ' Ncr = 50000 give 1.25, so Mr = 1.25*M.
            qsvnvnh = 1 / (1 - qdsvn / Ntm)
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "nv = nh = 1/(1-N/Ncr) = " & Format(qsvnvnh, "0.0####") & vbCrLf
            If ikonvnec = 0 Then Text5.Text = Text5.Text & "nv = nh = " & Format(qsvnvnh, "0.0####") & vbCrLf
            fm = qm * qsvnvnh
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Значение расчетного момента с учетом коэффициентов nv и nh:" & vbCrLf
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Mr = M*nv = " & Format(fm, "0") & "кг*см" & vbCrLf
            If ikonvnec = 0 Then Text5.Text = Text5.Text & "Mr(расчетный) = " & Format(fm, "0") & "кг*см" & vbCrLf
        End If
        ' Am = Mr/(Rb*b*h0^2); every later step uses fm, the possibly amplified moment.
        qa0 = fm / qrb / qb / qh0 ^ 2
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Определяем значение Ам" & vbCrLf
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Ам = Мr/Rb/b/h0/h0 = " & Format(qa0, "0.0####") & vbCrLf
        ' Boundary relative height Er = hthy(4)/(1 + Rs/Es/hthy(2)) with Rs from Combo2 and Es =
        ' les; Command8 values 7, 8 or 9 then scale it by 0.85, 0.7 or 0.5 and set serr so the
        ' reduction is reported.
        qsr = Val(hthy(4).Text) / (1 + Val(Combo2.Text) / les / Val(hthy(2).Text))
        serr = ""
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Граничная относительная высота сжатой зоны (формула 8.1)" & vbCrLf
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Er = " & Format(Val(hthy(4).Text), "0.0000") & "/(1+Rs/Es/" & Format(Val(hthy(2).Text), "0.0000") & ") = " & Format(qsr, "0.0####") & vbCrLf
        If Val(Command8.Text) = 7 Then qsr *= 0.85 : serr = "0.85"
        If Val(Command8.Text) = 8 Then qsr *= 0.7 : serr = "0.7"
        If Val(Command8.Text) = 9 Then qsr *= 0.5 : serr = "0.5"
        If serr <> "" AndAlso ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Согласно требований СП 14.13330.2014 п.6.7.2 с учетом поправочного коэффициента " & serr & " Er=" & Format(qsr, "0.0####") & s13
        ' Ar = Er*(1 - Er/2); e.g. Er = 0.5 gives 0.375.
        qar = qsr * (1 - 0.5 * qsr)
        If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Значение Аr = Er*(1-0.5*Er) = " & Format(qar, "0.0####") & vbCrLf
        ' Only report mode stops on Am >= Ar, ending the routine after the messages since the rest
        ' lies in the Else; silent modes size steel regardless.
        If qa0 >= qar And ikonvnec = 0 Then
            If qar > 0 Then qsvon = qa0 / qar
            If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" & vbCrLf
            If ikonvnec = 0 Then Text5.Text = Text5.Text & "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" & vbCrLf
        Else 'Ам<Аr
            ' Same condition as the ma formula and the capacity branch, so sizing and checking use
            ' the same steel layout.
            If hkdj.Checked = False Or ktra = 1 Then 'только растянутая арматура
                ' The square root needs Am <= 0.5; otherwise qsvon gets 1 plus the excess, e.g. Am
                ' = 0.6 gives 1.2.
                If 1 - 2 * qa0 < 0 Then
                    qsvon = 1 + Math.Abs(1 - 2 * qa0)
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Предельная работа сечения - 1-2*Am < 0, необходимо увеличение размеров сечения или класса бетона !" & vbCrLf
                    If ikonvnec = 0 Then Text5.Text = Text5.Text & "Предельная работа сечения - 1-2*Am < 0, необходимо увеличение размеров сечения или класса бетона !" & vbCrLf
                    GoTo m111
                End If
                ' Skipped in mode 2; the result is negative when the concrete block force is below
                ' N, and the silent retry later lifts it to 0.001.
                If ikonvnec <> 2 Then qasvn = ((1 - Math.Sqrt(1 - 2 * qa0)) * qrb * qb * qh0 - qdsvn) / Val(Combo2.Text)
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Определяем требуемую площадь Аs1,треб:" & vbCrLf
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Аs1,треб = ((1-корень(1-2*Ам))*Rb*b*h0-N)/Rs = " & Format(qasvn, "0.0#") & "см2" & vbCrLf
            Else 'растянутая и сжатая арматура
                ' fny, fl and eatm are reused here with new meanings: An = N/(Rb*b*h0), v = a'/h0
                ' and Ass; the capacity branch below relies on fny holding An.
                fny = qdsvn / qrb / qb / qh0
                fms = (fm + qdsvn * (qh0 - Val(Text1(25).Text)) / 2) / qrb / qb / qh0 / qh0
                fl = Val(Text1(25).Text) / qh0
                ' E1 = (An + Er)/2 is capped at 1 only in r_cr, which feeds Ass; E1 itself stays
                ' uncapped and is only reported.
                E1 = (fny + qsr) / 2 : r_cr = E1 : If E1 > 1 Then r_cr = 1
                eatm = (fms - r_cr * (1 - r_cr / 2)) / (1 - fl)
                ' Relative height E for the An > Er case; e.g. An = 0.6, Er = 0.5, Ass = 0.1 give
                ' (0.3 + 0.1)/(0.5 + 0.2) = 0.571.
                Stm = (fny * (1 - qsr) + 2 * eatm * qsr) / (1 - qsr + 2 * eatm)
                If ikonvnec = 0 Then
                    Form3.R1.Text = Form3.R1.Text & "Относительная величина продольной силы:" & vbCrLf
                    Form3.R1.Text = Form3.R1.Text & "Значение Аn = N/Rb/b/h0 = " & Format(fny, "0.0###") & vbCrLf
                    Form3.R1.Text = Form3.R1.Text & "Коэффициент Аm1 = (Mr+N*(h0-a')/2)/Rb/b/h0/h0 = " & Format(fms, "0.0###") & vbCrLf
                    Form3.R1.Text = Form3.R1.Text & "Коэффициент v = a'/h0 = " & Format(fl, "0.0###") & vbCrLf
                    Form3.R1.Text = Form3.R1.Text & "Коэффициент E1 = (An+Er)/2 = " & Format(E1, "0.0###") & vbCrLf
                    If E1 > 1 Then Form3.R1.Text = Form3.R1.Text & "При E1 > 1 принимаем Е1 = 1" & vbCrLf
                    Form3.R1.Text = Form3.R1.Text & "Значение Аss = (Am1-E1*(1-E1/2))/(1-v) = " & Format(eatm, "0.0###") & vbCrLf
                    Form3.R1.Text = Form3.R1.Text & "Значение E = (An*(1-Er)+2*Ass*Er)/(1-Er+2*Ass) = " & Format(Stm, "0.0###") & vbCrLf
                End If
                ' The symmetric-steel area uses An itself while An <= Er and the blended E once An
                ' exceeds Er.
                If fny <= qsr Then
                    If ikonvnec <> 2 Then qasvn = qrb * qb * qh0 * (fms - fny * (1 - fny / 2)) / Val(Combo2.Text) / (1 - fl)
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "При An <= Er определяем требуемую площадь Аs1,треб:" & vbCrLf
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Аs1,треб = Rb*b*h0*(Am1-An*(1-An/2))/Rs/(1-v) = " & Format(qasvn, "0.0#") & "см2" & vbCrLf
                Else 'An>Eр
                    If ikonvnec <> 2 Then qasvn = qrb * qb * qh0 * (fms - Stm * (1 - Stm / 2)) / Val(Combo2.Text) / (1 - fl)
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "При An > Er определяем требуемую площадь Аs1,треб:" & vbCrLf
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Аs1,треб = Rb*b*h0*(Am1-E*(1-E/2))/Rs/(1-v) = " & Format(qasvn, "0.0#") & "см2" & vbCrLf
                End If
            End If
            ' Silent modes skip the comparison with provided steel and go straight to the capacity
            ' check with the computed area.
            If ikonvnec <> 0 Then GoTo m3333
            ' Report mode, required area above provided: with ks77 <> 1, or ks77 = 1 and ksvpl1 =
            ' -333, the miss is only counted in kpapvn and flagged in krpvn, and the routine exits
            ' without a capacity check.
            If qasvn > qlt And ks77 <> 1 Then
                kpapvn = kpapvn + 1
                krpvn = 1
                GoTo m111
            ElseIf qasvn > qlt And ks77 = 1 And ksvpl1 = -333 Then
                kpapvn = kpapvn + 1
                krpvn = 1
                GoTo m111
            ElseIf qasvn > qlt And ks77 = 1 Then
                If qlt > 0 Then qsvon = qasvn / qlt
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Заданный диаметр не проходит по расчету !" & vbCrLf
                If ikonvnec = 0 Then Text5.Text = Text5.Text & "Заданный диаметр не проходит по расчету !" & vbCrLf
                GoTo m111
            Else
                ' Enough steel; with izgib = 1 a note is printed, worded by ks77 as a comparison
                ' with the required or the actual flexural area.
                If izgib = 1 Then
                    If Not (ks77 = 1) And qlt > 0 Then Form3.R1.Text = Form3.R1.Text & "As1,треб не превышает As,треб" & vbCrLf
                    If ks77 = 1 And qlt > 0 Then Form3.R1.Text = Form3.R1.Text & "As1,треб не превышает As,фак" & vbCrLf
                End If
            End If
' Silent retries jump back here, past the sizing lines; in silent modes the current qasvn becomes
' the provided area qlt.
m3333:
            If ikonvnec <> 0 Then qlt = qasvn
            If hkdj.Checked = False Or ktra = 1 Then '3.Определяем высоту сжатой зоны бетона
                If ikonvnec = 0 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Высота сжатой зоны (формула 8.12):" & vbCrLf
                If ikonvnec = 0 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Высота сжатой зоны (формула 6.10 СП 295.1325800.2017):" & vbCrLf
                ' Compressed height without compressed steel; e.g. N = 10000, Rs = 3600, As = 5,
                ' Rb = 115, b = 40 give 28000/4600 = 6.09 cm.
                as_sv = (qdsvn + Val(Combo2.Text) * qlt) / qrb / qb
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "х = (N+Rs*As)/Rb/b = " & Format(as_sv, "0.0#") & "см" & vbCrLf
                If ikonvnec = 0 Then Text5.Text = Text5.Text & "Высота сжатой зоны х = " & Format(as_sv, "0.0#") & "см" & vbCrLf
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Проверяем условие Er < x/h0 = " & Format(as_sv / qh0, "0.0#") & vbCrLf
                ' Once x/h0 exceeds Er, x is recomputed by the corrected formula, in which the
                ' steel term depends on x through h0 and Er.
                If qsr < as_sv / qh0 Then
                    If ikonvnec = 0 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется - корректируем значение х (формула 8.13)" & vbCrLf
                    If ikonvnec = 0 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется - корректируем значение х (формула 6.11 СП 295.1325800.2017)" & vbCrLf
                    as_sv = (qdsvn + Val(Combo2.Text) * qlt * (1 + qsr) / (1 - qsr)) / (qrb * qb + 2 * Val(Combo2.Text) * qlt / qh0 / (1 - qsr))
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "х = (N+Rs*As*(1+Er)/(1-Er))/(Rb*b+2*Rs*As/h0/(1-Er)) = " & Format(as_sv, "0.0#") & "см" & vbCrLf
                    If ikonvnec = 0 Then Text5.Text = Text5.Text & "Скорректированное х = " & Format(as_sv, "0.0#") & "см" & vbCrLf
                Else
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - значение х не корректируем" & vbCrLf
                End If
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем проверку несущей способности сечения:" & vbCrLf
                ' Capacity moment; continuing the example with h0 = 36 and a' = 4: 4600*6.087*(36
                ' - 3.04) - 5000*32 = 922782 - 160000 = 762782 kg*cm.
                Mom_stv = qrb * qb * as_sv * (qh0 - 0.5 * as_sv) - qdsvn / 2 * (qh0 - Val(Text1(25).Text))
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Mr <= Rb*b*x*(h0-0.5*x)-N/2*(h0-a') = " & Format(Mom_stv, "0.0#") & "кг*см" & vbCrLf
                ' qsvon = Mr/Mu is set only for positive Mu; above 1 the check below fails.
                If Mom_stv > 0 Then qsvon = fm / Mom_stv
            Else 'у сжатой арматуры
                If fny <= qsr Then
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "При An <= Er определяем высоту сжатой зоны по формуле:" & vbCrLf
                    ' x comes from An or E, matching the formula used to size the steel.
                    as_sv = fny * qh0
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "х = Ann*h0 = " & Format(as_sv, "0.0#") & "см" & vbCrLf
                Else
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "При An > Er определяем высоту сжатой зоны по формуле:" & vbCrLf
                    as_sv = Stm * qh0
                    If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "х = E*h0 = " & Format(as_sv, "0.0#") & "см" & vbCrLf
                End If
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Вычисляем проверку несущей способности сечения:" & vbCrLf
                ' Adds (Rs*As - N/2)*(h0 - a'), with the Combo2 steel strength applied to the
                ' compressed steel as well.
                Mom_stv = qrb * qb * as_sv * (qh0 - 0.5 * as_sv) + (Val(Combo2.Text) * qlt - qdsvn / 2) * (qh0 - Val(Text1(25).Text))
                If ikonvnec = 0 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text & "Mr <= Rb*b*x*(h0-0.5*x)+Rsc*As-N/2*(h0-a') = " & Format(Mom_stv, "0.0#") & "кг*см" & vbCrLf
                If ikonvnec = 0 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Mr <= Rb*b*x*(h0-0.5*x)-N/2*(h0-a') = " & Format(Mom_stv, "0.0#") & "кг*см" & vbCrLf
                If Mom_stv > 0 Then qsvon = fm / Mom_stv
            End If
            ' Pass: the entry moment is restored and the miss counter kpapvn reset.
            If fm <= Mom_stv Then
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Условие выполняется - прочность сечения обеспечена" & vbCrLf
                qm = y : kpapvn = 0
                GoTo m111
            Else
                ' Silent modes grow the area by 5% per pass while 1.05*As <= 4*b and switch to
                ' mode 2; e.g. b = 40 caps the area at 160, which a start at 0.001 reaches after
                ' about 245 passes.
                If ikonvnec <> 0 Then
                    ' A negative sizing result is replaced by 0.001 so that multiplying by 1.05
                    ' increases it.
                    If qasvn < 0 Then qasvn = 0.001
                    If (qasvn * 1.05 <= qb * 4) Then
                        qasvn = qasvn * 1.05
                        ikonvnec = 2
                        qm = y
                        GoTo m3333
                    End If
                End If
                ' -1 marks a non-positive capacity, for which no ratio was set above.
                If Mom_stv <= 0 Then qsvon = -1
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Условие не выполняется - прочность нормального сечения не обеспечена!" & vbCrLf
                If ikonvnec = 0 Then Text5.Text = Text5.Text & "Прочность нормального сечения не обеспечена!" & vbCrLf
                If ikonvnec = 0 Then Form3.R1.Text = Form3.R1.Text & "Требуется увеличение класса бетона или размеров сечения" & vbCrLf
                ' When the process has command-line arguments, Text3 gets a failure label for a
                ' pedestal or a pile.
                If Command() <> "" Then
                    If ikonvnec = 0 And iarm_sva = 0 Then Text3.Text = "Разрушение подколонника"
                    If ikonvnec = 0 And Not iarm_sva = 0 Then Text3.Text = "Разрушение сваи"
                End If
            End If
        End If
' Common exit; only the success and retry paths restore qm from y, so other exits leave qm at the
' possibly raised value.
m111:
    End Sub
#End Region
End Class
End Namespace
