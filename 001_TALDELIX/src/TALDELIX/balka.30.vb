' Validates the input form before a calculation, one rule after another, covering element type,
' calculation modes, bar diameters, spacings and flange geometry. Most rules stop at the first
' failure: they show a message, change kpod if it was 1, and jump to the Zavershenie label. That
' label may call obmen and then sets kprov to 1, so kprov = 1 marks rejected input. A run that
' passes every check, or leaves early at the iogne or toolbar exits, returns without touching
' kprov. dvut is called midway, before the flange rules read jb, jh0, jh1, jhf and jb_.
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Checks run in a fixed order and the first failing one decides the message and the outcome.
	''' When kpod is 1 a failure changes it to -1 (or to -4 for the bar-count rule) and other kpod
	''' values are left alone. Some rules also hide their message while kpod is 1.
	''' </summary>
	Sub proverka()
		' Leaves before any check, so neither obmen nor kprov is touched.
		If iogne = 3 Then Exit Sub
		' Rejects the element "Плита" when krs is above 2 and ktr is 0, which the message calls a
		' cantilever scheme, as long as efr is checked.
		If krs > 2 And ktr = 0 And Command4.Text = "Плита" And efr.Checked = True Then
			MsgBox("При консольной схеме расчет элемента 'Плита' недопустим!", MsgBoxStyle.Critical, "Расчет")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		' Only a negative value fails here; zero is accepted.
		If Val(Text1(28).Text) < 0 Then
			MsgBox("Коэффициент длительной части должен быть больше либо равен нулю !", MsgBoxStyle.Exclamation, "Нагрузки")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		If Val(Text1(28).Text) < 0 Then Text1(28).Text = "0"
		' InStr(...) > 1 is true only when the label is found after the first character of
		' Combo4.Text. A kchp above 2 is rejected with the 6-8 label, and a kchp of 2 or less is
		' rejected with the 10-40 label on the next rule.
		If efr.Checked = True And efrf1.Checked = True And kchp > 2 And InStr(1, Combo4.Text, "(A-III6-8)") > 1 Then
			MsgBox("Для заданного диаметра некоректно задано выбрано значение Rsw!", MsgBoxStyle.Critical, "Расчет поперечки")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		If efr.Checked = True And efrf1.Checked = True And kchp <= 2 And InStr(1, Combo4.Text, "(A-III10-40)") > 1 Then
			MsgBox("Для заданного диаметра некоректно задано выбрано значение Rsw!", MsgBoxStyle.Critical, "Расчет поперечки")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		' At least one of the two modes, dfr or efr, must be on; otherwise nothing would be
		' calculated.
		If dfr.Checked = False And efr.Checked = False Then
			MsgBox("Пользователем все режима расчета отключены !", MsgBoxStyle.Critical, "Расчет")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		' With a width above 0.15, a count of 1 in either ksst or krst fails unless kdm is
		' checked. This rule sets kpod to -4 rather than -1 and stays silent while kpod is 1.
		If Val(Text1(1).Text) > 0.15 And (Val(ksst.Text) = 1 Or Val(krst.Text) = 1) And kdm.Checked = False And dfr.Checked = True Then
			If Not kpod = 1 Then MsgBox("Согласно требованию п.10.3.9 СП63.13330.2018 минимальное количество стержней продольной арматуры при заданной ширине сечения 2шт.!", MsgBoxStyle.Critical, "Исходные данные")
			If kpod = 1 Then kpod = -4
			GoTo Zavershenie
		End If
		If Val(Text1(26).Text) = 0 And efr.Checked = True And ktr = 1 And Command() = "" Then
		End If
		' With dfr off and efrf on, kst4 must be nonzero.
		If dfr.Checked = False And efrf.Checked = True And Val(kst4.Text) = 0 Then
			MsgBox("В режиме подбора поперечки и отключенном расчете продольного армирования необходимо задать МАХ количество поперечных стержней!", MsgBoxStyle.Critical, "Поперечка")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		' Applies only when arz, dfr, hkdj and ergr are all checked; the top and bottom counts
		' must then be equal.
		If arz.Checked = True And dfr.Checked = True And (Val(ksst.Text) <> Val(krst.Text)) And hkdj.Checked = True And ergr.Checked = True Then
			MsgBox("При заданном зеркальном армировании заданное количество верхних и нижних стержней должно совпадать!", MsgBoxStyle.Exclamation, "Зеркальное армирование")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		If efrf1.Checked = True And Val(shh.Text) = 0 And efr.Checked = True Then
			MsgBox("В режиме проверки поперечного армирования необходимо задать шаг хомутов!", MsgBoxStyle.Exclamation, "Поперечка")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		' These are warnings only and do not jump, so checking continues. Dividing by kst3 is safe
		' because the outer condition requires kst3 > 0. For example, ksst = 2 and kst3 = 5 give
		' 0.4 < 0.5, so the first warning appears.
		If dfr.Checked = True And efr.Checked = True And Val(kst3.Text) > 0 And errtg.Checked = True And Not kpod = 1 Then
			If Val(ksst.Text) / Val(kst3.Text) < 0.5 And ksst.Enabled = True Then MsgBox("Внимание! Заданное количество стержней поперечной арматуры более чем в два раза превысило заданное число верхних стержней !", MsgBoxStyle.Information, "Поперечка")
			If Val(krst.Text) / Val(kst3.Text) < 0.5 Then MsgBox("Внимание! Заданное количество стержней поперечной арматуры более чем в два раза превысило заданное число нижних стержней !", MsgBoxStyle.Information, "Поперечка")
		End If
		' Only the first matching branch of this chain runs. While kpod is 1 these spacing rules
		' paint Text5 red instead of changing kpod. For "Колонна" the limit is 400 mm whatever
		' ktra is.
		If ktra = 0 And (Val(shp1.Text) > 400 Or Val(shp.Text) > 400) And jdhue.Checked = False And dfr.Checked = True And Command4.Text = "Колонна" Then
			If Not kpod = 1 Then MsgBox("Согласно требованию п.10.3.8 СП63.13330.2018 максимально допустимый шаг продольной арматуры не должен превышать 400мм!", MsgBoxStyle.Critical, "Исходные данные - " & ssoob)
			If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
			GoTo Zavershenie
		ElseIf ktra = 1 And (Val(shp1.Text) > 400 Or Val(shp.Text) > 400) And jdhue.Checked = False And dfr.Checked = True And Command4.Text = "Колонна" Then
			If Not kpod = 1 Then MsgBox("Согласно требованию п.8.2.6 СП295.1325800.2017 максимально допустимый шаг продольной арматуры не должен превышать 400мм!", MsgBoxStyle.Critical, "Исходные данные - " & ssoob)
			If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
			GoTo Zavershenie
		ElseIf Val(Text1(0).Text) <= 0.15 And ktra = 0 And (Val(shp1.Text) > 200 Or Val(shp.Text) > 200) And jdhue.Checked = False And dfr.Checked = True And (Command4.Text = "Плита" Or Command4.Text = "Балка") Then
			If Not kpod = 1 Then MsgBox("Согласно требованию п.10.3.8 СП63.13330.2018 максимально допустимый шаг продольной арматуры при заданной высоте сечения не должен превышать 200мм!", MsgBoxStyle.Critical, "Исходные данные - " & ssoob)
			If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
			GoTo Zavershenie
		ElseIf Val(Text1(0).Text) <= 0.15 And ktra = 1 And (Val(shp1.Text) > 200 Or Val(shp.Text) > 200) And jdhue.Checked = False And dfr.Checked = True And (Command4.Text = "Плита" Or Command4.Text = "Балка") Then
			If Not kpod = 1 Then MsgBox("Согласно требованию п.8.2.6 СП295.1325800.2017 максимально допустимый шаг продольной арматуры при заданной высоте сечения не должен превышать 200мм!", MsgBoxStyle.Critical, "Исходные данные - " & ssoob)
			If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
			GoTo Zavershenie
		ElseIf Val(Text1(0).Text) > 0.15 And ktra = 0 And (Val(shp1.Text) > 400 Or Val(shp.Text) > 400 Or Val(shp.Text) > Val(Text1(0).Text) * 1000 * 1.5 Or Val(shp1.Text) > Val(Text1(0).Text) * 1000 * 1.5) And jdhue.Checked = False And dfr.Checked = True And (Command4.Text = "Плита" Or Command4.Text = "Балка") Then
			If Not kpod = 1 Then MsgBox("Согласно требованию п.10.3.8 СП63.13330.2018 максимально допустимый шаг продольной арматуры при заданной высоте сечения не должен превышать 400мм и 1.5*h!", MsgBoxStyle.Critical, "Исходные данные - " & ssoob)
			If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
			GoTo Zavershenie
		ElseIf Val(Text1(0).Text) > 0.15 And ktra = 1 And (Val(shp1.Text) > 300 Or Val(shp.Text) > 300 Or Val(shp.Text) > Val(Text1(0).Text) * 1000 * 1.5 Or Val(shp1.Text) > Val(Text1(0).Text) * 1000 * 1.5) And jdhue.Checked = False And dfr.Checked = True And (Command4.Text = "Плита" Or Command4.Text = "Балка") Then
			If Not kpod = 1 Then MsgBox("Согласно требованию п.8.2.6 СП295.1325800.2017 максимально допустимый шаг продольной арматуры при заданной высоте сечения не должен превышать 300мм и 1.5*h!", MsgBoxStyle.Critical, "Исходные данные - " & ssoob)
			If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
			GoTo Zavershenie
		End If
		' And binds tighter than Or, so this reads as (kchs < 4 And kchs <> -1) Or (kchr < 4 And
		' kchr <> -1). A value of -1 is excluded, and the messages below treat it as no diameter
		' set.
		If (kchs < 4 And kchs <> -1 Or kchr < 4 And kchr <> -1) And InStr(1, Combo3.Text, "(A-III10-40)") > 1 And errtg.Checked = True And dfr.Checked = True Then
			MsgBox("Заданное значение Rs и Rsc относится к арматуре диаметром, начиная с 10мм. Измените диаметр или значения Rs и Rsc !", MsgBoxStyle.Critical, "Исходные данные")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		' These check-mode rules are skipped when kot is 4. The (ktr = 1 Or krs = 0 Or krs > 2)
		' cases validate the tension bars and, if hkdj is checked, the compression bars. The ktr =
		' 0 with krs of 1 or 2 case needs both diameters and both spacings.
		If errtg.Checked = True And dfr.Checked = True Then
			If kot <> 4 Then
				If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = False And kchr = -1 Then
					MsgBox("В режиме проверки необходимо задать диаметр растянутой арматуры !", MsgBoxStyle.Critical, "Исходные данные")
					If kpod = 1 Then kpod = -1
					GoTo Zavershenie
				End If
				If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = True And kchs = -1 Then
					MsgBox("В режиме проверки необходимо задать диаметр сжатой арматуры или отменить ее установку!", MsgBoxStyle.Critical, "Исходные данные")
					If kpod = 1 Then kpod = -1
					GoTo Zavershenie
				End If
				' In these cases a compression diameter may be set only when hkdj is checked.
				If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = False And kchs <> -1 Then
					MsgBox("В режиме проверки необходимо при заданной верхней и нижней арматуре разрешить установку сжатой арматуры!", MsgBoxStyle.Critical, "Исходные данные")
					If kpod = 1 Then kpod = -1
					GoTo Zavershenie
				End If
				If ktr = 0 And (krs = 1 Or krs = 2) And (kchr = -1 Or kchs = -1) Then
					MsgBox("В режиме проверки необходимо задать диаметр продольной арматуры !", MsgBoxStyle.Critical, "Исходные данные")
					If kpod = 1 Then kpod = -1
					GoTo Zavershenie
				End If
				If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = False And Val(shp.Text) = 0 Then
					MsgBox("В режиме проверки необходимо задать шаг растянутой арматуры !", MsgBoxStyle.Critical, "Исходные данные")
					If kpod = 1 Then kpod = -1
					GoTo Zavershenie
				End If
				If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = True And Val(shp1.Text) = 0 Then
					MsgBox("В режиме проверки необходимо задать шаг сжатой арматуры !", MsgBoxStyle.Critical, "Исходные данные")
					If kpod = 1 Then kpod = -1
					GoTo Zavershenie
				End If
				If ktr = 0 And (krs = 1 Or krs = 2) And (Val(shp.Text) = 0 Or Val(shp1.Text) = 0) Then
					MsgBox("В режиме проверки необходимо задать шаг продольной арматуры !", MsgBoxStyle.Critical, "Исходные данные")
					If kpod = 1 Then kpod = -1
					GoTo Zavershenie
				End If
			End If
		End If
		' Transverse check mode (efrf1 with efr) needs a stirrup diameter, a spacing in shh and a
		' bar count in kst3.
		If efrf1.Checked = True And kchp = -1 And efr.Checked = True Then
			MsgBox("В режиме проверки необходимо задать диаметр хомутов!", MsgBoxStyle.Critical, "Исходные данные")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		If efrf1.Checked = True And efr.Checked = True And Val(shh.Text) = 0 Then
			MsgBox("В режиме проверки необходимо задать шаг хомутов!", MsgBoxStyle.Critical, "Исходные данные")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		If efrf1.Checked = True And efr.Checked = True And Val(kst3.Text) = 0 Then
			MsgBox("В режиме проверки необходимо задать количество поперечных стержней  в сечении!", MsgBoxStyle.Critical, "Исходные данные")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		' Leaves before dvut and the flange checks; as at the start, kprov is not set.
		If _Toolbar4_Button1.Checked = True Then Exit Sub
		Call dvut()
		' _Toolbar4_Button2 enables both the lower-flange rules here and the upper-flange rules
		' further down. _Toolbar4_Button4 enables only the lower ones, and _Toolbar4_Button3 only
		' the upper ones.
		If _Toolbar4_Button2.Checked = True Then
			' jb must exceed Text1(1) × 100; for example, Text1(1) = 0.2 requires jb above 20.
			If jb <= Val(Text1(1).Text) * 100 Then
				MsgBox("Неверная ширина нижней полки.", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			If jh1 = 0 Or jh0 = 0 Then
				MsgBox("Неверная высота нижней полки.", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
		End If
		If _Toolbar4_Button4.Checked = True Then
			If jb <= Val(Text1(1).Text) * 100 Then
				MsgBox("Неверная ширина нижней полки.", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			' jh0 must be nonzero and below Text1(0) × 100.
			If jh0 = 0 Or jh0 >= Val(Text1(0).Text) * 100 Then
				MsgBox("Неверная высота нижней полки.", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
		End If
		' The upper-flange height and width rules run for every toolbar state reaching here except
		' _Toolbar4_Button4.
		If _Toolbar4_Button4.Checked = False And (jhf <= 0 Or jhf >= Val(Text1(0).Text) * 100) Then
			MsgBox("Неверная высота верхней полки.", MsgBoxStyle.Critical, "Исходные данные")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		If jb_ <= Val(Text1(1).Text) * 100 And _Toolbar4_Button4.Checked = False Then
			MsgBox("Неверная ширина верхней полки.", MsgBoxStyle.Critical, "Исходные данные")
			If kpod = 1 Then kpod = -1
			GoTo Zavershenie
		End If
		' With hdurr1 unchecked, each side's overhang is (jb − Text1(1) × 100) / 2 and may not
		' exceed Text1(2) × 100 / 6. For example, jb = 60, Text1(1) = 0.2 and Text1(2) = 6 give an
		' overhang of 20 against a limit of 100, which passes.
		If hdurr1.Checked = False And (_Toolbar4_Button2.Checked = True Or _Toolbar4_Button4.Checked = True) Then
			If ((jb - Val(Text1(1).Text) * 100) / 2) > (Val(Text1(2).Text) * 100 / 6) Then
				MsgBox("Свес нижней полки не должен превышать 1/6 пролета балки, требование СП63 п.8.1.11", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			' The overhang limit depends on jh1 relative to h = Text1(0) × 100. At jh1 ≥ 0.1h the
			' limit is 6 × jh1. Between 0.05h and 0.1h it is 3 × jh1, and below 0.05h the flange
			' fails outright. For example, h = 60 and jh1 = 4 give a limit of 12.
			If (((jb - Val(Text1(1).Text) * 100) / 2) > (jh1 * 6)) And jh1 >= (0.1 * Val(Text1(0).Text) * 100) Then
				MsgBox("Свес нижней полки не должен превышать 6*h1, требование СП63 п.8.1.11в", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			If ((jb - Val(Text1(1).Text) * 100) / 2) > (jh1 * 3) And jh1 >= (0.05 * Val(Text1(0).Text) * 100) And jh1 < (0.1 * Val(Text1(0).Text) * 100) Then
				MsgBox("Свес нижней полки не должен превышать 3*h1, требование СП63 п.8.1.11в", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			If jh1 < (0.05 * Val(Text1(0).Text) * 100) Then
				MsgBox("Недостаточная высота нижней полки, требование СП63 п.8.1.11в", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			' jh1 must be at least twice Text1(20).
			If jh1 < (2 * Val(Text1(20).Text)) Then
				MsgBox("Расстояние до оси стержней нижней арматуры превышает значение 0.5*h1.", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
		End If
		' Same tiers as the lower flange, applied to jb_ and jhf, with Text1(25) as the distance
		' limited to half of jhf.
		If hdurr1.Checked = False And (_Toolbar4_Button2.Checked = True Or _Toolbar4_Button3.Checked = True) Then
			If ((jb_ - Val(Text1(1).Text) * 100) / 2) > (Val(Text1(2).Text) * 100 / 6) Then
				MsgBox("Свес верхней полки не должен превышать 1/6 пролета балки, требование СП63 п.8.1.11в", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			If (((jb_ - Val(Text1(1).Text) * 100) / 2) > (jhf * 6)) And jhf >= (0.1 * Val(Text1(0).Text) * 100) Then
				MsgBox("Свес верхней полки не должен превышать 6*hf, требование СП63 п.8.1.11в", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			If ((jb_ - Val(Text1(1).Text) * 100) / 2) > (jhf * 3) And jhf >= (0.05 * Val(Text1(0).Text) * 100) And jhf < (0.1 * Val(Text1(0).Text) * 100) Then
				MsgBox("Свес верхней полки не должен превышать 3*hf, требование СП63 п.8.1.11в", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			If jhf < (0.05 * Val(Text1(0).Text) * 100) Then
				MsgBox("Недостаточная высота верхней полки, требование СП63 п.8.1.11в", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
			If jhf < (2 * Val(Text1(25).Text)) Then
				MsgBox("Расстояние до оси стержней верхней арматуры (а') превышает значение 0.5*hf.", MsgBoxStyle.Critical, "Исходные данные")
				If kpod = 1 Then kpod = -1
				GoTo Zavershenie
			End If
		End If
		' Reached only when every rule passed, so kprov is left unchanged.
		Exit Sub
Zavershenie:
		' krs > 2 and krs of 1 or 2 cannot both hold, so obmen runs at most once per failure.
		If (krs > 2 And ktr = 0) Then Call obmen()
		If (Option4.Checked = True Or Option6.Checked = True) And (krs = 2 Or krs = 1) And ktr = 0 Then Call obmen()
		' This is set on every failure path, including the red-Text5 spacing branches; this method
		' never clears kprov.
		kprov = 1
	End Sub
End Class
End Namespace
