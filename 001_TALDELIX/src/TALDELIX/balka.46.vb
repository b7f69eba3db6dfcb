Namespace TALDELIX
Partial Friend Class balka
	Inherits Form

	''' <summary>
	''' Checks or sizes the reinforcement of an eccentrically compressed rectangular section. In
	''' order it finds e0 = M/N and the random eccentricity, raises M to N*e where needed, applies
	''' the buckling factor, tests Am against Ar, works out the required area qasvn and then
	''' compares Mr with the capacity Mu. Inputs and results are shared fields (qm, qdsvn, qh, qb,
	''' qh0, qrb, qas, qasvn, qsvon, kpapvn). ikonvnec = 0 checks the given bars and writes the
	''' report. Any other value skips the report and grows qasvn until the section holds.
	''' </summary>
	Private Sub vnec()
		' This overwrites the shared bar count and diameter, not locals. Afterwards qas =
		' 1*0.01^2/4*3.1415, about 0.0000785 cm2.
		If (ikonvnec = 1) Then
			qrkn = 1 : qrdn = 0.01
		End If

		' qmvn ends up holding the moment in use after the random-eccentricity correction. It
		' stays 0 only on the early exit for N <= 0.
		qmvn = 0
		' h keeps the incoming moment. qm is overwritten at the correction step, and h is put back
		' only on success or before a retry. Every other exit leaves qm at N*e.
		Dim h As Double = qm
		Dim qas As Double
		' Area of qrkn bars of diameter qrdn. Example: 4 bars of 1.6 cm give 4*2.56/4*3.1415,
		' about 8.04 cm2.
		qas = qrkn * qrdn ^ 2 / 4 * 3.1415 'площадь растянутой арматуры
		' Every later step divides by N. qmvn is already zeroed, so a zero or tension force leaves
		' it at 0.
		If qdsvn <= 0.0 Then Exit Sub

		' The heading lines appear only when checking. Text5 gets the short summary when b_otchet
		' is set, and Form3.R1 gets the full report when kot = 1. kcom 1 and 2 choose the Mx/My or
		' Nmax/Nmin wording.
		If (ikonvnec = 0) Then
			If (iarm_sva = 0) Then
				If (ivn = 0) Then
					If (b_otchet = True) Then
						If (kcom = 1) Then Text5.Text = Text5.Text + vbCrLf + "Расчет подколонника на Мх (как внецентренно сжатого элемента)"
						If (kcom = 2) Then Text5.Text = Text5.Text + vbCrLf + "Расчет подколонника на Мy (как внецентренно сжатого элемента)"
					End If
					If (kot = 1) Then
						If (kcom = 1) Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "<< Расчет подколонника на Мх (как внецентренно сжатого элемента) >>" + vbCrLf & vbCrLf
						If (kcom = 2) Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "<< Расчет подколонника на Мy (как внецентренно сжатого элемента) >>" + vbCrLf & vbCrLf
					End If
				Else
					If (kot = 1) Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "<< Расчет внецентренно сжатого элемента >>" + vbCrLf & vbCrLf
				End If
			Else
				If (b_otchet = True) Then
					If (kcom = 1) Then Text5.Text = Text5.Text + vbCrLf + "Расчет сваи на Nmax (как внецентренно сжатого элемента)"
					If (kcom = 2) Then Text5.Text = Text5.Text + vbCrLf + "Расчет сваи на Nmin (как внецентренно сжатого элемента)"
				End If
				If (kot = 1) Then
					If (kcom = 1) Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "<< Расчет сваи на Nmax (как внецентренно сжатого элемента) >>" + vbCrLf & vbCrLf
					If (kcom = 2) Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "<< Расчет сваи на Nmin (как внецентренно сжатого элемента) >>" + vbCrLf & vbCrLf
				End If
			End If

			' This code reference is written once, whatever branch produced the heading above.
			If (kot = 1) Then Form3.R1.Text = Form3.R1.Text + "[Расчет внецентренно сжатого элемента согласно требованийСП63.13330.2018 п.8.1.14...8.1.16]" + vbCrLf & vbCrLf
		End If

		If (ikonvnec = 0) Then
			If (kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Заданный эксцентриситет e0 = M/N = " + Format(qm / qdsvn, "0.0##") + "см" + vbCrLf
		End If

		' N > 0 is guaranteed by the earlier exit, so this division is safe from zero. Example: M
		' = 150000 kg*cm and N = 50000 kg give e0 = 3 cm.
		Dim eacr As Double = qm / qdsvn
		Dim ea As Double = 0
		Dim eax As Double
		Dim eaxc As Double
		' The unmodified e0 is kept per load combination (kcom 1 or 2) before ea is reused to hold
		' the design eccentricity.
		If (kcom = 1) Then qea0_cos1 = eacr
		If (kcom = 2) Then qea0_cos2 = eacr
		' Random eccentricity is the largest of L/600, h/30 and 1 cm. L = 300, h = 60 gives
		' max(0.5, 2, 1) = 2 cm.
		eax = qdsvl / 600.0
		If (eax > ea) Then ea = eax
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Cлучайный эксцентриситет ea1 = hог/600 = " + Format(eax, "0.0#") + "см" + vbCrLf
		eax = qh / 30.0
		If (eax > ea) Then ea = eax
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Cлучайный эксцентриситет ea2 = h/30 = " + Format(eax, "0.0#") + "см" + vbCrLf
		eax = 1.0
		If (eax > ea) Then ea = eax
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Cлучайный эксцентриситет ea3 = 1см" + vbCrLf
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Принимаем большее значение eа =" + Format(ea, "0.0#") + "см" + vbCrLf
		If (ikonvnec = 0) Then
			If (b_otchet = True) Then Text5.Text = Text5.Text + "Экцентриситет eа =" + Format(ea, "0.0#") + "см" + vbCrLf
		End If
		' The random eccentricity is saved per combination here, because ea is overwritten by the
		' design value in the branch below.
		eaxc = ea
		If (kcom = 1) Then qeax_cos1 = eaxc
		If (kcom = 2) Then qeax_cos2 = eaxc

		' Statically indeterminate: e = max(e0, ea). Otherwise the two are added, so e always
		' exceeds e0 there.
		If (vnecent_sluch.Checked = True) Then
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Колонна является элементом статически неопределимой конструкции" + vbCrLf
			If (eacr > ea) Then
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Cлучайный эксцентриситет ea<e0" + vbCrLf
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Расчетный эксцентриситет (е) принимаем е=е0" + vbCrLf
				' From here on ea holds the design eccentricity e, not the random one. Every later
				' use of ea (e/h, N*e) means e.
				ea = eacr
			Else
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Cлучайный эксцентриситет ea>e0" + vbCrLf
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Расчетный эксцентриситет (е) принимаем е=еa" + vbCrLf
				ea = ea
			End If
		Else
			' With e0 = 3 and ea = 2 this gives e = 5 cm.
			ea = ea + eacr
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Суммарный эксцентриситет e = ea+e0 = " + Format(ea, "0.0#") + "см" + vbCrLf
			If (ikonvnec = 0) Then
				If (b_otchet = True) Then Text5.Text = Text5.Text + "Суммарный эксцентриситет e = ea+e0 = " + Format(ea, "0.0#") + "см" + vbCrLf
			End If
		End If
		' With the max rule, e = e0 leaves M equal to N*e and no correction happens. With the
		' additive rule, N*e exceeds M by ea*N, so M is always raised.
		qmvn = qm
		If (qm < ea * qdsvn) Then
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Корректируем значение расчетного момента с учетом случайного экцентриситета" + vbCrLf
			' Example: N = 50000 kg and e = 5 cm give M = 250000 kg*cm, replacing 150000.
			qm = ea * qdsvn
			qmvn = qm
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "М = N*e =" + Format(qm, "0.0#") + "кг*см" + vbCrLf
		End If

		Dim l0 As Double
		' The command line decides the effective length: pile runs use 1.2*L or L, other runs use
		' 2*L or L times the factor in Text1(9).
		If (Strings.Left(Command(), 5) = "svaya") Then
			If (iarm_sva = 0) Then
				l0 = qdsvl * 1.2
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Принимаем расчетную длину L0 = hог*1.2 = " + Format(l0, "0.0#") + "см" + vbCrLf
				If (ikonvnec = 0) Then
					If (b_otchet = True) Then Text5.Text = Text5.Text + "Расчетная длина L0 = L*1.2 = " + Format(l0, "0.0#") + "см" + vbCrLf
				End If
			Else
				l0 = qdsvl
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Принимаем расчетную длину L0 = hог = " + Format(l0, "0.0#") + "см" + vbCrLf
			End If
		Else
			If (ivn = 0) Then
				l0 = qdsvl * 2
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Принимаем расчетную длину L0 = hог*2 = " + Format(l0, "0.0#") + "см" + vbCrLf
			Else
				' Val returns 0 for empty or non-numeric text. That makes l0 = 0 and the
				' slenderness 0, so the buckling branch below is skipped.
				l0 = qdsvl * Val(Text1(9).Text)
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Коэффициет расчетной длины Крд = " + Format(Val(Text1(9).Text), "0.0#") + vbCrLf
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Принимаем расчетную длину L0 = hог*Крд = " + Format(l0, "0.0#") + "см" + vbCrLf
			End If
		End If

		Dim gibkost As Double
		' Example: L0 = 600 cm and h = 60 cm give a slenderness of 10, which enters the buckling
		' branch.
		gibkost = l0 / qh
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Гибкость элемента L0/h = " + Format(gibkost, "0.0#") + vbCrLf
		' The slenderness limits only warn. The calculation goes on whatever the value.
		If (vnecent_sluch.Checked = True) Then
			If (gibkost > 120.0) Then MsgBox("Нарушено требование СП63.13330.2018 п.10.2.2. Гибкость элемента превышает значение 120.", vbExclamation, "Требование СП63.13330.2018")
		Else
			If (gibkost > 200.0) Then MsgBox("Нарушено требование СП63.13330.2018 п.10.2.2. Гибкость элемента превышает значение 200.", vbExclamation, "Требование СП63.13330.2018")
		End If

		Dim csi As Double
		Dim dolgs As Double
		Dim mrs As Double
		' Below L0/h = 4 buckling is ignored. The stiffness, Ncr and ma steps are skipped and Mr =
		' M.
		If (gibkost < 4.0) Then
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Гибкость элемента L0/h<4, принимаем коэффициенты nv=1 и nh=1" + vbCrLf
			' A factor of 1 makes Mr equal to the corrected M, so the capacity check uses N*e
			' directly.
			csi = 1
			mrs = qm * csi
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Значение расчетного момента с учетом коэффициентов nv и nh:" + vbCrLf
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Mr = M*nv = " + Format(mrs, "0") + "кг*см" + vbCrLf
			If (ikonvnec = 0) Then
				If (b_otchet = True) Then Text5.Text = Text5.Text + "Mr(расчетный) = " + Format(mrs, "0") + "кг*см" + vbCrLf
			End If
		Else
			' Ratio Es/Eb used as the modular multiplier in ma.
			qalf = les / Val(Text20.Text)
			Dim xzc As Double
			xzc = 0
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Площадь растянутой арматуры Аs = " + Format(qas, "0.0##") + "см2" + vbCrLf
			If (ikonvnec = 0) Then
				If (hkdj.Checked = False Or ktra = 1) Then Form3.R1.Text = Form3.R1.Text + "Сжатую арматуру не учитываем" + vbCrLf
				If (hkdj.Checked = True And ktra = 0) Then Form3.R1.Text = Form3.R1.Text + "Площадь сжатой арматуры Аs' = " + Format(qas, "0.0##") + "см2" + vbCrLf
			End If
			' With compressed bars counted, ma doubles, since As' is taken equal to As.
			If (hkdj.Checked = False Or ktra = 1) Then xzc = qas / qb / qh * qalf
			' Example: As = 8.04 cm2, b = 40, h = 60 and Es/Eb = 7 give 8.04/2400*7 = 0.0235, or
			' 0.047 when As' is counted.
			If (hkdj.Checked = True And ktra = 0) Then xzc = qas * 2 / qb / qh * qalf
			If (ikonvnec = 0) Then
				If (hkdj.Checked = False Or ktra = 1) Then Form3.R1.Text = Form3.R1.Text + "Значение ma = As/b/h*Es/Eb = " + Format(xzc, "0.0##") + vbCrLf
				If (hkdj.Checked = True And ktra = 0) Then Form3.R1.Text = Form3.R1.Text + "Значение ma = (As+As')/b/h*Es/Eb = " + Format(xzc, "0.0##") + vbCrLf
			End If

			' Text1(28) is the long-term share k of M. Ml = k*M and Msh = (1-k)*M, so fl = 1 + k.
			' k = 0.6 gives fl = 1.6. The cap at 2 acts only if k > 1.
			qrmmaxcrc3 = qm - qm * Val(Text1(28).Text)
			' This uses the design eccentricity e, not the random one. With e = 5 and h = 60 the
			' value is 0.083, which is raised to 0.15 below.
			dolgs = ea / qh
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Коэффициент бе = e/h = " + Format(ea / qh, "0.0##") + vbCrLf
			' e/h is clamped to the range 0.15 to 1.5 before it enters the stiffness formula.
			If (dolgs < 0.15) Then
				dolgs = 0.15
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Полученное значение бе < 0.15, принимаем бе = 0.15" + vbCrLf
			End If
			If (dolgs > 1.5) Then
				dolgs = 1.5
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Полученное значение бе > 1.5, принимаем бе = 1.5" + vbCrLf
			End If
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Расчетный момент от действия расчетных продолжительных и постоянных нагрузок Ml = " + Format(qm - qrmmaxcrc3, "0.0##") + "кг*см" + vbCrLf
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Расчетный момент от действия расчетных кратковременных нагрузок Msh = " + Format(qrmmaxcrc3, "0.0##") + "кг*см" + vbCrLf
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Расчетный момент от действия всех расчетных нагрузок M = " + Format(qm, "0.0##") + "кг*см" + vbCrLf

			Dim fl As Double
			' M is divided by here. The correction above keeps M at least N*e for the usual
			' non-negative e0.
			fl = 1.0 + (qm - qrmmaxcrc3) / qm
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Коэффициент fl (учитывает влияние длительного действия нагрузки на прогиб элемента:" + vbCrLf
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "fl = 1+Ml/M = " + Format(fl, "0.0##") + vbCrLf
			If (fl > 2.0) Then
				fl = 2.0
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Полученное значение fl>2, принимаем fl = 2" + vbCrLf
			End If
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Жесткость железобетонного элемента в предельной стадии:" + vbCrLf
			Dim bw As Double
			' Example of the first term: fl = 1.6 and e/h = 0.15 give 0.0125/1.6/0.45 = 0.0174.
			' The second term grows with ma and with the lever (h0 - a')/h, where a' is read from
			' Text1(25).
			If (ktra = 0) Then bw = Val(Text20.Text) * qb * qh ^ 3 * (0.0125 / fl / (0.3 + dolgs) + 0.175 * xzc * ((qh0 - Val(Text1(25).Text)) / qh) ^ 2)
			' With ktra = 1 the reinforcement term is dropped from D.
			If (ktra = 1) Then bw = Val(Text20.Text) * qb * qh ^ 3 * 0.0125 / fl / (0.3 + dolgs)
			If (ikonvnec = 0 And ktra = 0) Then Form3.R1.Text = Form3.R1.Text + "D = Eb*b*h*h*h*(0.0125/fl/(0.3+бе)+0.175*ma*(h0-a')/h*(h0-a')/h) = " + Format(bw, "0") + "кг*см2" + vbCrLf
			If (ikonvnec = 0 And ktra = 1) Then Form3.R1.Text = Form3.R1.Text + "D = Eb*b*h*h*h*0.0125/fl/(0.3+бе) = " + Format(bw, "0") + "кг*см2" + vbCrLf

			Dim bpr As Double
			' Example: D = 1e10 kg*cm2 and L0 = 600 cm give 9.87e10/360000, about 274000 kg.
			bpr = 3.141592653 ^ 2 * bw / l0 ^ 2
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Условная критическая сила (формула 8.15):" + vbCrLf
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Ncr = Pi*Pi*D/L0/L0 = " + Format(bpr, "0") + "кг" + vbCrLf
			If (ikonvnec = 0) Then
				If (b_otchet = True) Then Text5.Text = Text5.Text + "Ncr = " + Format(bpr, "0") + "кг" + vbCrLf
			End If
			' Stops before 1/(1-N/Ncr), which would be infinite or negative for N >= Ncr. qsvon =
			' N/Ncr is left above 1. The guard applies whatever ikonvnec is.
			If (bpr < qdsvn) Then
				' If Ncr is zero or negative, qsvon keeps whatever value it held before this call.
				If (bpr > 0.0) Then qsvon = qdsvn / bpr
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "N > Ncr - необходимо увеличить размеры сечения !" + vbCrLf
				If (ikonvnec = 0) Then Text5.Text = Text5.Text + "N > Ncr - необходимо увеличить размеры сечения !" + vbCrLf
				Exit Sub
			End If

			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Коэффициенты nv и nh вычисляем по формуле 8.14" + vbCrLf
			' Example: N = 50000, Ncr = 200000 gives 1/(1-0.25) = 1.333, so Mr = 1.333*M.
			csi = 1 / (1 - qdsvn / bpr)
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "nv = nh = 1/(1-N/Ncr) = " + Format(csi, "0.0####") + vbCrLf
			If (ikonvnec = 0) Then
				If (b_otchet = True) Then Text5.Text = Text5.Text + "nv = nh = " + Format(csi, "0.0####") + vbCrLf
			End If

			' The buckling branch and the short branch both leave mrs set, and every step below
			' reads it as Mr.
			mrs = qm * csi
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Значение расчетного момента с учетом коэффициентов nv и nh:" + vbCrLf
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Mr = M*nv = " + Format(mrs, "0") + "кг*см" + vbCrLf
			If (ikonvnec = 0) Then
				If (b_otchet = True) Then Text5.Text = Text5.Text + "Mr(расчетный) = " + Format(mrs, "0") + "кг*см" + vbCrLf
			End If
		End If

		' Example: Mr = 1000000, Rb = 115, b = 40 and h0 = 55 give 1000000/13915000, about 0.072.
		qa0 = mrs / qrb / qb / qh0 ^ 2
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Определяем значение Ам" + vbCrLf
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Ам = Мr/Rb/b/h0/h0 = " + Format(qa0, "0.0####") + vbCrLf
		' Example arithmetic: 0.8/(1 + 0.00175/0.0035) = 0.8/1.5 = 0.533.
		qsr = Val(hthy(4).Text) / (1 + Val(Combo2.Text) / les / Val(hthy(2).Text))
		' serr is cleared here so the note on the correction factor is written only when one of
		' the three factors was applied.
		serr = ""
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Граничная относительная высота сжатой зоны (формула 8.1)" + vbCrLf
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Er = " + Format(Val(hthy(4).Text), "0.0000") + "/(1+Rs/Es/" + Format(Val(hthy(2).Text), "0.0000") + ") = " + Format(qsr, "0.0####") + vbCrLf
		' Command8 values 7, 8 and 9 reduce the boundary height by 0.85, 0.7 and 0.5. Any other
		' value leaves it as is.
		If (Val(Command8.Text) = 7.0) Then qsr = qsr * 0.85 : serr = "0.85"
		If (Val(Command8.Text) = 8.0) Then qsr = qsr * 0.7 : serr = "0.7"
		If (Val(Command8.Text) = 9.0) Then qsr = qsr * 0.5 : serr = "0.5"
		If (serr <> "") Then If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Согласно требований СП 14.13330.2014 п.6.7.2 с учетом поправочного коэффициента " + serr + " Er=" + Format(qsr, "0.0####") + s13

		' Example: Er = 0.5 gives Ar = 0.5*0.75 = 0.375.
		qar = qsr * (1 - 0.5 * qsr)
		If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Значение Аr = Er*(1-0.5*Er) = " + Format(qar, "0.0####") + vbCrLf
		' Ratio am/ar above 1 is left in qsvon as the failure measure. Only ikonvnec = 0 exits
		' here.
		If (qa0 >= qar And ikonvnec = 0) Then
			' Example: Am = 0.45 and Ar = 0.375 give qsvon = 1.2.
			If (qar > 0.0) Then qsvon = qa0 / qar
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" + vbCrLf
			If (ikonvnec = 0) Then Text5.Text = Text5.Text + "Предельная работа сечения - Aм >= Ar, необходимо увеличение размеров сечения или класса бетона !" + vbCrLf
			Exit Sub
		End If

		Dim amd As Double, xsr As Double
		Dim as1 As Double, en As Double, pr1 As Double
		Dim ass As Double, e As Double, mu As Double
		If (hkdj.Checked = False Or ktra = 1) Then
			' This guards the square root below. Example: Am = 0.6 gives 1 - 1.2 = -0.2, so qsvon
			' = 1.2.
			If (1 - 2 * qa0 < 0.0) Then
				qsvon = 1.0 + Math.Abs(1 - 2 * qa0)
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Предельная работа сечения - 1-2*Am < 0, необходимо увеличение размеров сечения или класса бетона !" + vbCrLf
				If (ikonvnec = 0) Then
					If (b_otchet = True) Then Text5.Text = Text5.Text + "Предельная работа сечения - 1-2*Am < 0, необходимо увеличение размеров сечения или класса бетона !" + vbCrLf
				End If
				Exit Sub
			End If

			' When ikonvnec = 2, qasvn is kept from an earlier retry instead of being recomputed.
			' Example: Am = 0.072, Rb*b*h0 = 253000 and N = 10000 give (0.0747*253000 -
			' 10000)/3650, about 2.44 cm2 for Rs = 3650. A negative result means the concrete
			' alone carries N.
			If (ikonvnec <> 2) Then qasvn = ((1 - Math.Sqrt(1 - 2 * qa0)) * qrb * qb * qh0 - qdsvn) / Val(Combo2.Text)
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Определяем требуемую площадь Аs1,треб:" + vbCrLf
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Аs1,треб = ((1-корень(1-2*Ам))*Rb*b*h0-N)/Rs = " + Format(qasvn, "0.0#") + "см2" + vbCrLf
		Else
			' en, e and the related values are set only in this symmetric-reinforcement branch.
			' The capacity branch after statt runs under the same condition, so they are always
			' assigned before it reads them.
			en = qdsvn / qrb / qb / qh0
			amd = (mrs + qdsvn * (qh0 - Val(Text1(25).Text)) / 2.0) / qrb / qb / qh0 / qh0
			pr1 = Val(Text1(25).Text) / qh0
			' Example: An = 0.2 and Er = 0.533 give E1 = 0.367.
			xsr = (en + qsr) / 2.0
			as1 = xsr
			' Only the working value is clamped to 1. The report line still shows the unclamped
			' E1.
			If (xsr > 1.0) Then as1 = 1.0
			' Ass is the relative area of compressed bars, taking As' equal to As. It feeds the
			' estimate E of the compressed-zone height when An > Er.
			ass = (amd - as1 * (1 - as1 / 2)) / (1 - pr1)
			e = (en * (1 - qsr) + 2 * ass * qsr) / (1 - qsr + 2 * ass)
			If (ikonvnec = 0 And kot = 1) Then
				Form3.R1.Text = Form3.R1.Text + "Относительная величина продольной силы:" + vbCrLf
				Form3.R1.Text = Form3.R1.Text + "Значение Аn = N/Rb/b/h0 = " + Format(en, "0.0###") + vbCrLf

				Form3.R1.Text = Form3.R1.Text + "Коэффициент Аm1 = (Mr+N*(h0-a')/2)/Rb/b/h0/h0 = " + Format(amd, "0.0###") + vbCrLf
				Form3.R1.Text = Form3.R1.Text + "Коэффициент v = a'/h0 = " + Format(pr1, "0.0###") + vbCrLf
				Form3.R1.Text = Form3.R1.Text + "Коэффициент E1 = (An+Er)/2 = " + Format(xsr, "0.0###") + vbCrLf
				If (xsr > 1.0) Then Form3.R1.Text = Form3.R1.Text + "При E1 > 1 принимаем Е1 = 1" + vbCrLf
				Form3.R1.Text = Form3.R1.Text + "Значение Аss = (Am1-E1*(1-E1/2))/(1-v) = " + Format(ass, "0.0###") + vbCrLf
				Form3.R1.Text = Form3.R1.Text + "Значение E = (An*(1-Er)+2*Ass*Er)/(1-Er+2*Ass) = " + Format(e, "0.0###") + vbCrLf
			End If

			' The relative force en against the boundary height picks the formula. The same test
			' later picks the compressed-zone height.
			If (en <= qsr) Then
				If (ikonvnec <> 2) Then qasvn = qrb * qb * qh0 * (amd - en * (1 - en / 2)) / Val(Combo2.Text) / (1 - pr1)
				If (ikonvnec = 0) Then
					Form3.R1.Text = Form3.R1.Text + "При An <= Er определяем требуемую площадь Аs1,треб:" + vbCrLf
					Form3.R1.Text = Form3.R1.Text + "Аs1,треб = Rb*b*h0*(Am1-An*(1-An/2))/Rs/(1-v) = " + Format(qasvn, "0.0#") + "см2" + vbCrLf
				End If
			Else
				If (ikonvnec <> 2) Then qasvn = qrb * qb * qh0 * (amd - e * (1 - e / 2)) / Val(Combo2.Text) / (1 - pr1)
				If (ikonvnec = 0) Then
					Form3.R1.Text = Form3.R1.Text + "При An > Er определяем требуемую площадь Аs1,треб:" + vbCrLf
					Form3.R1.Text = Form3.R1.Text + "Аs1,треб = Rb*b*h0*(Am1-E*(1-E/2))/Rs/(1-v) = " + Format(qasvn, "0.0#") + "см2" + vbCrLf
				End If
			End If
		End If

		' In design mode the comparison with the given area is skipped. The capacity check below
		' then runs on qasvn.
		If (ikonvnec <> 0) Then GoTo statt

		' When ks77 is not 1, or when ksvpl1 = -333, an insufficient area only bumps kpapvn and
		' sets krpvn. It exits without adding report text.
		If (qasvn > qas And ks77 <> 1) Then kpapvn = kpapvn + 1 : krpvn = 1 : Exit Sub
		If (qasvn > qas And ks77 = 1 And ksvpl1 = -333) Then kpapvn = kpapvn + 1 : krpvn = 1 : Exit Sub

		' qsvon becomes required/given area. Example: 6/4 = 1.5.
		If (qasvn > qas And ks77 = 1) Then
			If (qas > 0.0) Then qsvon = qasvn / qas
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Заданный диаметр не проходит по расчету !" + vbCrLf
			If (ikonvnec = 0) Then Text5.Text = Text5.Text + "Заданный диаметр не проходит по расчету !" + vbCrLf
			Exit Sub
		Else
			' These notes depend only on izgib and ks77, not on kot. They are reached only when
			' ikonvnec = 0.
			If (izgib = 1) Then
				If (ks77 <> 1 And qas > 0.0) Then Form3.R1.Text = Form3.R1.Text + "As1,треб не превышает As,треб" + vbCrLf
				If (ks77 = 1 And qas > 0.0) Then Form3.R1.Text = Form3.R1.Text + "As1,треб не превышает As,фак" + vbCrLf
			End If
		End If

' The label is reached by normal flow, by the design-mode jump and by each 5% retry. Each pass
' reruns only the capacity check.
statt:

		' In design mode the capacity check below runs on the required area instead of on the bars
		' given.
		If (ikonvnec <> 0) Then qas = qasvn

		If (hkdj.Checked = False Or ktra = 1) Then
			If (ikonvnec = 0 And ktra = 0) Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны (формула 8.12):" + vbCrLf
			If (ikonvnec = 0 And ktra = 1) Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны (формула 6.10 СП 295.1325800.2017):" + vbCrLf
			Dim xn As Double
			' Example: N = 10000, Rs = 3650, As = 2.44 and Rb*b = 4600 give (10000 + 8906)/4600,
			' about 4.11 cm, so x/h0 = 0.075 for h0 = 55.
			xn = (qdsvn + Val(Combo2.Text) * qas) / qrb / qb
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "х = (N+Rs*As)/Rb/b = " + Format(xn, "0.0#") + "см" + vbCrLf
			If (ikonvnec = 0) Then
				If (b_otchet = True) Then Text5.Text = Text5.Text + "Высота сжатой зоны х = " + Format(xn, "0.0#") + "см" + vbCrLf
			End If
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие Er < x/h0 = " + Format(xn / qh0, "0.0#") + vbCrLf

			' When x/h0 exceeds Er, x is recomputed with the stress in the tension steel reduced.
			If (qsr < xn / qh0) Then
				If (ikonvnec = 0 And ktra = 0) Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется - корректируем значение х (формула 8.13)" + vbCrLf
				If (ikonvnec = 0 And ktra = 1) Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется - корректируем значение х (формула 6.11 СП 295.1325800.2017)" + vbCrLf
				' Compared with the first formula, the steel term is scaled by (1+Er)/(1-Er) and a
				' term in As is added to the denominator. This makes x smaller than when the steel
				' is taken at full Rs.
				xn = (qdsvn + Val(Combo2.Text) * qas * (1 + qsr) / (1 - qsr)) / (qrb * qb + 2 * Val(Combo2.Text) * qas / qh0 / (1 - qsr))
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "х = (N+Rs*As*(1+Er)/(1-Er))/(Rb*b+2*Rs*As/h0/(1-Er)) = " + Format(xn, "0.0#") + "см" + vbCrLf
				If (ikonvnec = 0) Then
					If (b_otchet = True) Then Text5.Text = Text5.Text + "Скорректированное х = " + Format(xn, "0.0#") + "см" + vbCrLf
				End If
			Else
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Условие не выполняется - значение х не корректируем" + vbCrLf
			End If

			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Вычисляем проверку несущей способности сечения:" + vbCrLf
			' This capacity has no term for compressed steel, which matches the branch that
			' ignores As'.
			mu = qrb * qb * xn * (qh0 - 0.5 * xn) - qdsvn / 2 * (qh0 - Val(Text1(25).Text))
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Mr <= Rb*b*x*(h0-0.5*x)-N/2*(h0-a') = " + Format(mu, "0.0#") + "кг*см" + vbCrLf
			' Mr/Mu is stored as utilisation, where 1 or less means the section holds.
			If (mu > 0.0) Then qsvon = mrs / mu
		Else
			Dim xx As Double
			If (en <= qsr) Then
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "При An <= Er определяем высоту сжатой зоны по формуле:" + vbCrLf
				' The same An <= Er test as the required-area step picks x, so both steps use the
				' same case.
				xx = en * qh0
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "х = Ann*h0 = " + Format(xx, "0.0#") + "см" + vbCrLf
			Else
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "При An > Er определяем высоту сжатой зоны по формуле:" + vbCrLf
				xx = e * qh0
				If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "х = E*h0 = " + Format(xx, "0.0#") + "см" + vbCrLf
			End If

			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Вычисляем проверку несущей способности сечения:" + vbCrLf
			' Unlike the other branch, this capacity adds a Rs*As term for the compressed steel.
			mu = qrb * qb * xx * (qh0 - 0.5 * xx) + (Val(Combo2.Text) * qas - qdsvn / 2) * (qh0 - Val(Text1(25).Text))
			If (ikonvnec = 0 And ktra = 0) Then Form3.R1.Text = Form3.R1.Text + "Mr <= Rb*b*x*(h0-0.5*x)+Rsc*As-N/2*(h0-a') = " + Format(mu, "0.0#") + "кг*см" + vbCrLf
			If (ikonvnec = 0 And ktra = 1) Then Form3.R1.Text = Form3.R1.Text + "Mr <= Rb*b*x*(h0-0.5*x)-N/2*(h0-a') = " + Format(mu, "0.0#") + "кг*см" + vbCrLf
			If (mu > 0.0) Then qsvon = mrs / mu
		End If

		' On success kpapvn is reset to 0 and qm is restored.
		If (mrs <= mu) Then
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется - прочность сечения обеспечена" + vbCrLf
			' qm is restored to the moment the caller passed in, so repeated calls do not keep
			' adding the random eccentricity.
			qm = h
			' kpapvn counts the insufficient-area exits above, and any passing check sets it back
			' to zero.
			kpapvn = 0
			Exit Sub
		Else
			If (ikonvnec <> 0) Then
				' A zero or negative required area is replaced by a small positive seed so the 5%
				' growth can work. Example: 0.001 becomes 0.00105 on the first retry.
				If (qasvn < 0.0) Then qasvn = 0.001
				' Growth stops once 1.05*qasvn would exceed 4*b cm2. Example: b = 40 allows up to
				' 160 cm2. After that the method falls through to the failure path with qasvn left
				' at the last area tried.
				If (qasvn * 1.05 <= qb * 4.0) Then
					qasvn = qasvn * 1.05
					' ikonvnec stays 2 after the method returns. A later call with that value
					' skips the bar reset and keeps qasvn instead of recomputing it at the
					' required-area steps.
					ikonvnec = 2
					' The jump repeats only the capacity check. mrs keeps the value already found,
					' so restoring qm does not change Mr for the retry.
					qm = h
					GoTo statt
				End If
			End If
			' Zero or negative capacity is marked by qsvon = -1 rather than a ratio.
			If (mu <= 0.0) Then qsvon = -1.0
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Условие не выполняется - прочность нормального сечения не обеспечена!" + vbCrLf
			If (ikonvnec = 0) Then Text5.Text = Text5.Text + "Прочность нормального сечения не обеспечена!" + vbCrLf
			If (ikonvnec = 0 And kot = 1) Then Form3.R1.Text = Form3.R1.Text + "Требуется увеличение класса бетона или размеров сечения" + vbCrLf
			' The failure verdict goes to Text3 only when the program was started with a command
			' line.
			If (Command() <> "") Then
				' This verdict is written only when checking (ikonvnec = 0). iarm_sva picks
				' between the column-stub and pile wording.
				If (ikonvnec = 0 And iarm_sva = 0) Then Text3.Text = "Разрушение подколонника"
				If (ikonvnec = 0 And iarm_sva <> 0) Then Text3.Text = "Разрушение сваи"
			End If
		End If
	End Sub

End Class
End Namespace
