' Checks the beam form's input before a calculation by walking an ordered chain of tests over text
' boxes, menu and option checks, and form-level counters such as krs, ktr, ktra, kchr, kchs and
' kchp. The first test that fails shows a message box. When kpod is 1 on entry, a failure also
' rewrites kpod to a negative code. In that same mode the longitudinal-step tests stay silent and
' only paint Text5 red. Every failure and every step-limit hit flows to the Konec label, which may
' call obmen() and sets kprov to 1. Input that passes every test returns early from inside the
' chain and leaves kprov untouched.
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The text of this combo box is searched for a tag substring to reject Rsw choices that do not
    ''' fit the stirrup diameter class held in kchp.
    ''' </summary>
    Public WithEvents Combo4 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' When this menu item is checked, the flange overhang and flange-height rules in proverka are
    ''' skipped entirely.
    ''' </summary>
    Public WithEvents hdurr1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its Checked state turns on the stirrup check-mode tests: a given diameter, step and bar
    ''' count, plus the Rsw/diameter match.
    ''' </summary>
    Public WithEvents efrf1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Runs the tests as one If/ElseIf cascade, so only the first matching branch acts. Messages
    ''' are shown in most branches whatever kpod is. kpod = 1 is the only value these branches
    ''' rewrite: usually to -1, once to -4. Nothing here resets kpod or kprov beforehand.
    ''' </summary>
    Private Sub proverka()
        ' An iogne of 3 skips every test and also skips Konec, so neither obmen nor kprov is
        ' touched.
        If iogne = 3 Then Exit Sub
        If krs > 2 And ktr = 0 And Command4.Text = "Плита" And efr.Checked = True Then
            MsgBox("При консольной схеме расчет элемента 'Плита' недопустим!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Расчет")
            ' Only kpod = 1 is turned into the failure code. Any other kpod value passes through
            ' unchanged, and the message has already been shown either way.
            If kpod = 1 Then kpod = -1
        ElseIf Val(Text1.Item(28).Text) = 0 Then
            MsgBox("Коэффициент длительной части должен быть больше 0 !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Нагрузки")
            If kpod = 1 Then kpod = -1
        Else
            ' A negative coefficient is not rejected. It is replaced with "0.001", and the
            ' remaining tests run on that value.
            If Val(Text1.Item(28).Text) < 0 Then Text1.Item(28).Text = "0.001"
            ' InStr returning more than 1 means the tag was found after the first character. A
            ' combo text that begins with the tag would not match this test.
            If efr.Checked = True And efrf1.Checked = True And kchp > 2 And InStr(1, Combo4.Text, "(A-III6-8)") > 1 Then
                MsgBox("Для заданного диаметра некоректно задано выбрано значение Rsw!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Расчет поперечки")
                If kpod = 1 Then kpod = -1
            ElseIf efr.Checked = True And efrf1.Checked = True And kchp <= 2 And InStr(1, Combo4.Text, "(A-III10-40)") > 1 Then
                MsgBox("Для заданного диаметра некоректно задано выбрано значение Rsw!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Расчет поперечки")
                If kpod = 1 Then kpod = -1
            ElseIf dfr.Checked = False And efr.Checked = False Then
                MsgBox("Пользователем все режима расчета отключены !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Расчет")
                If kpod = 1 Then kpod = -1
            ElseIf Val(Text1.Item(1).Text) > 0.15 And (Val(ksst.Text) = 1 Or Val(krst.Text) = 1) And kdm.Checked = False And dfr.Checked = True Then
                If kpod <> 1 Then MsgBox("Согласно требованию п.10.3.9 СП63.13330.2018 минимальное количество стержней продольной арматуры при заданной ширине сечения 2шт.!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                If kpod = 1 Then kpod = -4
            ElseIf dfr.Checked = False And efrf.Checked = True And Val(kst4.Text) = 0 Then
                MsgBox("В режиме подбора поперечки и отключенном расчете продольного армирования необходимо задать МАХ количество поперечных стержней!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Поперечка")
                If kpod = 1 Then kpod = -1
            ElseIf arz.Checked = True And dfr.Checked = True And Val(ksst.Text) <> Val(krst.Text) And hkdj.Checked = True And ergr.Checked = True Then
                MsgBox("При заданном зеркальном армировании заданное количество верхних и нижних стержней должно совпадать!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Зеркальное армирование")
                If kpod = 1 Then kpod = -1
            ElseIf efrf1.Checked = True And Val(shh.Text) = 0 And efr.Checked = True Then
                MsgBox("В режиме проверки поперечного армирования необходимо задать шаг хомутов!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Поперечка")
                If kpod = 1 Then kpod = -1
            Else
                ' Requiring kst3 > 0 keeps the two ratios below from dividing by zero. These
                ' warnings are informational: they change no state, and the step tests that follow
                ' still run.
                If dfr.Checked = True And efr.Checked = True And Val(kst3.Text) > 0 And errtg.Checked = True And kpod <> 1 Then
                    ' Example: 3 top bars against 7 transverse bars gives 0.43, which is under
                    ' 0.5, so the warning appears. Unlike the bottom-bar test, this one also
                    ' requires ksst to be enabled.
                    If Val(ksst.Text) / Val(kst3.Text) < 0.5 And ksst.Enabled = True Then MsgBox("Внимание! Заданное количество стержней поперечной арматуры более чем в два раза превысило заданное число верхних стержней !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Поперечка")
                    If Val(krst.Text) / Val(kst3.Text) < 0.5 Then MsgBox("Внимание! Заданное количество стержней поперечной арматуры более чем в два раза превысило заданное число нижних стержней !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Поперечка")
                End If
                ' In the step-limit branches kpod = 1 suppresses the message and only marks Text5
                ' red, and kpod stays 1. Either way control leaves the cascade and reaches Konec.
                ' For a column the limit is 400 whatever ktra is; ktra only selects which code
                ' clause is quoted.
                If ktra = 0 And (Val(shp1.Text) > 400 Or Val(shp.Text) > 400) And jdhue.Checked = False And dfr.Checked = True And Command4.Text = "Колонна" Then
                    If kpod <> 1 Then MsgBox("Согласно требованию п.10.3.8 СП63.13330.2018 максимально допустимый шаг продольной арматуры не должен превышать 400мм!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные - " & ssoob)
                    If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
                ElseIf ktra = 1 And (Val(shp1.Text) > 400 Or Val(shp.Text) > 400) And jdhue.Checked = False And dfr.Checked = True And Command4.Text = "Колонна" Then
                    If kpod <> 1 Then MsgBox("Согласно требованию п.8.2.6 СП295.1325800.2017 максимально допустимый шаг продольной арматуры не должен превышать 400мм!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные - " & ssoob)
                    If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
                ElseIf Val(Text1.Item(0).Text) <= 0.15 And ktra = 0 And (Val(shp1.Text) > 200 Or Val(shp.Text) > 200) And jdhue.Checked = False And dfr.Checked = True And (Command4.Text = "Плита" Or Command4.Text = "Балка") Then
                    If kpod <> 1 Then MsgBox("Согласно требованию п.10.3.8 СП63.13330.2018 максимально допустимый шаг продольной арматуры при заданной высоте сечения не должен превышать 200мм!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные - " & ssoob)
                    If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
                ElseIf Val(Text1.Item(0).Text) <= 0.15 And ktra = 1 And (Val(shp1.Text) > 200 Or Val(shp.Text) > 200) And jdhue.Checked = False And dfr.Checked = True And (Command4.Text = "Плита" Or Command4.Text = "Балка") Then
                    If kpod <> 1 Then MsgBox("Согласно требованию п.8.2.6 СП295.1325800.2017 максимально допустимый шаг продольной арматуры при заданной высоте сечения не должен превышать 200мм!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные - " & ssoob)
                    If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
                ElseIf Val(Text1.Item(0).Text) > 0.15 And ktra = 0 And (Val(shp1.Text) > 400 Or Val(shp.Text) > 400 Or Val(shp.Text) > Val(Text1.Item(0).Text) * 1000 * 1.5 Or Val(shp1.Text) > Val(Text1.Item(0).Text) * 1000 * 1.5) And jdhue.Checked = False And dfr.Checked = True And (Command4.Text = "Плита" Or Command4.Text = "Балка") Then
                    If kpod <> 1 Then MsgBox("Согласно требованию п.10.3.8 СП63.13330.2018 максимально допустимый шаг продольной арматуры при заданной высоте сечения не должен превышать 400мм и 1.5*h!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные - " & ssoob)
                    If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
                ElseIf Val(Text1.Item(0).Text) > 0.15 And ktra = 1 And (Val(shp1.Text) > 300 Or Val(shp.Text) > 300 Or Val(shp.Text) > Val(Text1.Item(0).Text) * 1000 * 1.5 Or Val(shp1.Text) > Val(Text1.Item(0).Text) * 1000 * 1.5) And jdhue.Checked = False And dfr.Checked = True And (Command4.Text = "Плита" Or Command4.Text = "Балка") Then
                    If kpod <> 1 Then MsgBox("Согласно требованию п.8.2.6 СП295.1325800.2017 максимально допустимый шаг продольной арматуры при заданной высоте сечения не должен превышать 300мм и 1.5*h!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные - " & ssoob)
                    If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
                ElseIf ((kchs < 4 And kchs <> -1) Or (kchr < 4 And kchr <> -1)) And InStr(1, Combo3.Text, "(A-III10-40)") > 1 And errtg.Checked = True And dfr.Checked = True Then
                    MsgBox("Заданное значение Rs и Rsc относится к арматуре диаметром, начиная с 10мм. Измените диаметр или значения Rs и Rsc !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                    If kpod = 1 Then kpod = -1
                Else
                    ' The longitudinal check-mode tests are ordered, and each GoTo Konec stops at
                    ' the first failure. The stirrup and flange tests after them are then skipped
                    ' as well.
                    If errtg.Checked = True And dfr.Checked = True And kot <> 4 Then
                        ' This group applies when ktr is 1 or krs is 0 or above 2. Within it, hkdj
                        ' decides whether a compressed bar diameter and step are expected.
                        If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = False And kchr = -1 Then
                            MsgBox("В режиме проверки необходимо задать диаметр растянутой арматуры !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                            If kpod = 1 Then kpod = -1
                            GoTo Konec
                        End If
                        If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = True And kchs = -1 Then
                            MsgBox("В режиме проверки необходимо задать диаметр сжатой арматуры или отменить ее установку!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                            If kpod = 1 Then kpod = -1
                            GoTo Konec
                        End If
                        ' A top diameter given while hkdj is unchecked is rejected too, so kchs
                        ' and hkdj must agree in both directions.
                        If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = False And kchs <> -1 Then
                            MsgBox("В режиме проверки необходимо при заданной верхней и нижней арматуре разрешить установку сжатой арматуры!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                            If kpod = 1 Then kpod = -1
                            GoTo Konec
                        End If
                        ' When ktr is 0 and krs is 1 or 2, both diameters are required regardless
                        ' of hkdj. The step test at the end of this group follows the same rule.
                        If ktr = 0 And (krs = 1 Or krs = 2) And (kchr = -1 Or kchs = -1) Then
                            MsgBox("В режиме проверки необходимо задать диаметр продольной арматуры !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                            If kpod = 1 Then kpod = -1
                            GoTo Konec
                        End If
                        If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = False And Val(shp.Text) = 0 Then
                            MsgBox("В режиме проверки необходимо задать шаг растянутой арматуры !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                            If kpod = 1 Then kpod = -1
                            GoTo Konec
                        End If
                        If (ktr = 1 Or krs = 0 Or krs > 2) And hkdj.Checked = True And Val(shp1.Text) = 0 Then
                            MsgBox("В режиме проверки необходимо задать шаг сжатой арматуры !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                            If kpod = 1 Then kpod = -1
                            GoTo Konec
                        End If
                        If ktr = 0 And (krs = 1 Or krs = 2) And (Val(shp.Text) = 0 Or Val(shp1.Text) = 0) Then
                            MsgBox("В режиме проверки необходимо задать шаг продольной арматуры !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                            If kpod = 1 Then kpod = -1
                            GoTo Konec
                        End If
                    End If
                    ' The stirrup check-mode tests run in a fixed order: diameter, then step, then
                    ' bar count. A failure falls out of the chain to Konec.
                    If efrf1.Checked = True And kchp = -1 And efr.Checked = True Then
                        MsgBox("В режиме проверки необходимо задать диаметр хомутов!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                        If kpod = 1 Then kpod = -1
                    ElseIf efrf1.Checked = True And efr.Checked = True And Val(shh.Text) = 0 Then
                        MsgBox("В режиме проверки необходимо задать шаг хомутов!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                        If kpod = 1 Then kpod = -1
                    ElseIf efrf1.Checked = True And efr.Checked = True And Val(kst3.Text) = 0 Then
                        MsgBox("В режиме проверки необходимо задать количество поперечных стержней  в сечении!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                        If kpod = 1 Then kpod = -1
                    Else
                        ' With _Toolbar4_Button1 checked, every flange test is skipped and the
                        ' method returns straight from the Exit Sub below.
                        If _Toolbar4_Button1.Checked = False Then
                            ' Called before the flange tests, which read jb, jh0, jh1, jhf and
                            ' jb_.
                            dvut()
                            If _Toolbar4_Button2.Checked = True Then
                                ' Widths are compared after multiplying Text1(1) by 100. Example:
                                ' 0.3 gives 30, so jb must exceed 30.
                                If jb <= Val(Text1.Item(1).Text) * 100 Then
                                    MsgBox("Неверная ширина нижней полки.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                ' Under _Toolbar4_Button2 both jh1 and jh0 must be non-zero. Under
                                ' _Toolbar4_Button4 (below), jh0 must also stay under
                                ' Text1(0)*100.
                                If jh1 = 0 Or jh0 = 0 Then
                                    MsgBox("Неверная высота нижней полки.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                            End If
                            If _Toolbar4_Button4.Checked = True Then
                                If jb <= Val(Text1.Item(1).Text) * 100 Then
                                    MsgBox("Неверная ширина нижней полки.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                If jh0 = 0 Or jh0 >= Val(Text1.Item(0).Text) * 100 Then
                                    MsgBox("Неверная высота нижней полки.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                            End If
                            ' The top flange height must lie strictly between 0 and Text1(0)*100
                            ' whenever _Toolbar4_Button4 is unchecked. The top flange width test
                            ' below follows the same rule.
                            If _Toolbar4_Button4.Checked = False And (jhf <= 0 Or jhf >= Val(Text1.Item(0).Text) * 100) Then
                                MsgBox("Неверная высота верхней полки.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                If kpod = 1 Then kpod = -1
                                GoTo Konec
                            End If
                            If jb_ <= Val(Text1.Item(1).Text) * 100 And _Toolbar4_Button4.Checked = False Then
                                MsgBox("Неверная ширина верхней полки.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                If kpod = 1 Then kpod = -1
                                GoTo Konec
                            End If
                            ' Each overhang is half the flange width in excess of Text1(1)*100.
                            ' Checking hdurr1 turns off every overhang and flange-height rule for
                            ' both flanges.
                            If hdurr1.Checked = False And (_Toolbar4_Button2.Checked = True Or _Toolbar4_Button4.Checked = True) Then
                                ' Example: jb = 90 with Text1(1) = 0.3 gives an overhang of
                                ' (90-30)/2 = 30. With Text1(2) = 1.5 the limit is 150/6 = 25, so
                                ' the test fails.
                                If (jb - Val(Text1.Item(1).Text) * 100) / 2 > Val(Text1.Item(2).Text) * 100 / 6 Then
                                    MsgBox("Свес нижней полки не должен превышать 1/6 пролета балки, требование СП63 п.8.1.11", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                ' The overhang limit steps with jh1 relative to h = Text1(0)*100.
                                ' Example with h = 60: jh1 = 8 allows 48, jh1 = 4 allows 12, and
                                ' jh1 = 2 is rejected outright by the test after next.
                                If (jb - Val(Text1.Item(1).Text) * 100) / 2 > jh1 * 6 And jh1 >= 0.1 * Val(Text1.Item(0).Text) * 100 Then
                                    MsgBox("Свес нижней полки не должен превышать 6*h1, требование СП63 п.8.1.11в", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                If (jb - Val(Text1.Item(1).Text) * 100) / 2 > jh1 * 3 And jh1 >= 0.05 * Val(Text1.Item(0).Text) * 100 And jh1 < 0.1 * Val(Text1.Item(0).Text) * 100 Then
                                    MsgBox("Свес нижней полки не должен превышать 3*h1, требование СП63 п.8.1.11в", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                If jh1 < 0.05 * Val(Text1.Item(0).Text) * 100 Then
                                    MsgBox("Недостаточная высота нижней полки, требование СП63 п.8.1.11в", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                ' Text1(20) may be at most half of jh1. Example: jh1 = 8 allows up
                                ' to 4.
                                If jh1 < 2 * Val(Text1.Item(20).Text) Then
                                    MsgBox("Расстояние до оси стержней нижней арматуры превышает значение 0.5*h1.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                            End If
                            ' The top flange repeats the bottom flange rules using jb_, jhf and
                            ' Text1(25). It applies under _Toolbar4_Button2 or _Toolbar4_Button3.
                            If hdurr1.Checked = False And (_Toolbar4_Button2.Checked = True Or _Toolbar4_Button3.Checked = True) Then
                                If (jb_ - Val(Text1.Item(1).Text) * 100) / 2 > Val(Text1.Item(2).Text) * 100 / 6 Then
                                    MsgBox("Свес верхней полки не должен превышать 1/6 пролета балки, требование СП63 п.8.1.11в", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                If (jb_ - Val(Text1.Item(1).Text) * 100) / 2 > jhf * 6 And jhf >= 0.1 * Val(Text1.Item(0).Text) * 100 Then
                                    MsgBox("Свес верхней полки не должен превышать 6*hf, требование СП63 п.8.1.11в", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                If (jb_ - Val(Text1.Item(1).Text) * 100) / 2 > jhf * 3 And jhf >= 0.05 * Val(Text1.Item(0).Text) * 100 And jhf < 0.1 * Val(Text1.Item(0).Text) * 100 Then
                                    MsgBox("Свес верхней полки не должен превышать 3*hf, требование СП63 п.8.1.11в", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                If jhf < 0.05 * Val(Text1.Item(0).Text) * 100 Then
                                    MsgBox("Недостаточная высота верхней полки, требование СП63 п.8.1.11в", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                                If jhf < 2 * Val(Text1.Item(25).Text) Then
                                    MsgBox("Расстояние до оси стержней нижней арматуры превышает значение 0.5*hf.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Исходные данные")
                                    If kpod = 1 Then kpod = -1
                                    GoTo Konec
                                End If
                            End If
                        End If
                        ' This is the only exit after the tests are passed, and it bypasses Konec,
                        ' so obmen() is not called and kprov keeps its earlier value.
                        Exit Sub
                    End If
                End If
            End If
        End If
' Every failing branch, every GoTo and every step-limit branch lands here.
Konec:
        ' The krs conditions on these two lines exclude each other (above 2 versus 1 or 2), so
        ' obmen() runs at most once.
        If krs > 2 And ktr = 0 Then obmen()
        If (Option4.Checked = True Or Option6.Checked = True) And (krs = 2 Or krs = 1) And ktr = 0 Then obmen()
        ' kprov is set only on this path, never when every test passes.
        kprov = 1
    End Sub
End Class
End Namespace
