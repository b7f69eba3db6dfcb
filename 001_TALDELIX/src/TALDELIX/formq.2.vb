Option Explicit On

Namespace TALDELIX
Partial Class formq
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Checks the anchorage of the bottom bars at a support on an inclined section, using the
    ''' geometry, reinforcement and load inputs on this form and on balka. It shows the ratio of the
    ''' acting moment to the resisting moment in Text8(1), and when Check4 is ticked it also writes
    ''' a step-by-step report into Form3.R1.
    ''' </summary>
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        ' Turns off any active error handler, so a run-time error in the calculation goes up to
        ' the caller instead of being skipped.
        On Error GoTo 0
        Dim d As Single
        Dim x1, qbmax1, qbmax2 As Single
        Dim Msw, qsw, Asw As Single
        Dim Ms, Ns, Nsz, Us, Lan0, As_Renamed As Single
        Dim as1, rz1, as11, rz11 As Single
        ch3jk()
        Dim its, i111, kksum, kbsum As Single
        Dim kk As Short
        Dim nmi111, nmrms1 As String
        Dim iik, iik1, h As Short
        Dim qas, qastem, q, q2, q1, l1, l2, ls1, h0, davit, kur1, Rbond As Single
        ' When ikons is zero, the support reactions are not reloaded and qrmax1 and qrmax2 keep
        ' the values they had before.
        If ikons = 0 Then GoTo 34568
        ' Finds the checked option among Option7(7..11) and mirrors it on balka. If none is
        ' checked, the loop ends with iik at 12, and that index is then used for qrmaxi.
        For iik = 7 To 11
            If Option7(iik).Checked = True Then balka.Option7(iik).Checked = True : Exit For
        Next iik
        iik1 = iik
        qrmax1 = qrmaxi(iik1, 1)
        qrmax2 = qrmaxi(iik1, 2)
34568:
        Dim dsum As Single
        Dim LL As Single
        Dim k99 As Short
        k99 = 0
        dsum = 0
        ' Resets the result box to grey with "---" before any checks, so a failed check or a
        ' negative moment leaves no stale ratio on screen.
        Me.Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        Me.Text8(1).Text = "---"
        Dim kax, c, bsd, ksz, bsh, mi(20) As Single, i, kars As Short, t As String, ksd As Single
        Dim kks As Single
        ' Text box lengths are in millimetres and are divided by 1000 to get metres. ksd is half
        ' the inclined-section length C, which is used everywhere as 2*ksd. It defaults to h0, so
        ' h0 = 500 mm gives C = 1.0 m.
        bsh = Val(Me.Text6.Text) / 1000 : h0 = Val(Me.Text4.Text) / 1000 : ksd = Val(Me.Text4.Text) / 1000
        ' With Check5 unchecked, C comes from Text16 instead: Text16/2000 is half of that length.
        ' For example, 800 mm gives ksd = 0.4 and C = 0.8 m.
        If Me.Check5.CheckState = System.Windows.Forms.CheckState.Unchecked Then ksd = Val(Me.Text16.Text) / 2000
        ' Multiplying by 10 converts kg/cm² to t/m², because 1 kg/cm² equals 10 t/m². This makes
        ' Rs match the tonne and metre units used in the rest of the calculation.
        kks = Val(balka.Combo2.Text) * 10 : LL = Val(Me.Text9.Text) / 1000 : kbsum = Val(Me.Text7.Text) / 1000
        sys9 = sys8
        ' The checks run in order and only the first failure is reported. The calculation runs
        ' only when every check passes.
        If Me.Combo1.SelectedIndex < 0 Then
            MsgBox("Для выполнения расчета выберите диаметр стержней продольной арматуры.", MsgBoxStyle.Exclamation, "Сообщение")
        ElseIf Val(Me.Text3.Text) = 0 And Val(Me.Text5.Text) >= 1 Then
            MsgBox("Для выполнения расчета задайте шаг хомутов.", MsgBoxStyle.Exclamation, "Сообщение")
        ElseIf Val(Me.Text1.Text) = 0 Then
            MsgBox("Для выполнения расчета задайте количество стержней продольной арматуры.", MsgBoxStyle.Exclamation, "Сообщение")
        ElseIf (Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked Or Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked) And (Val(balka.Text1(2).Text) / 2) < (2 * ksd) Then
            MsgBox("Длина элемента не превышает значения 4*C.", MsgBoxStyle.Exclamation, "Сообщение")
        ElseIf Val(Me.Text9.Text) = 0 Then
            MsgBox("Для выполнения расчета задайте значение L.", MsgBoxStyle.Exclamation, "Сообщение")
        ElseIf Val(Me.Text7.Text) = 0 Then
            MsgBox("Для выполнения расчета задайте значение Ls.", MsgBoxStyle.Exclamation, "Сообщение")
        ElseIf Val(Me.Text4.Text) = 0 Then
            MsgBox("Для выполнения расчета задайте значение h0.", MsgBoxStyle.Exclamation, "Сообщение")
        ElseIf Val(Me.Text7.Text) >= Val(Me.Text9.Text) Then
            MsgBox("Не выполняется условие  L>Ls.", MsgBoxStyle.Exclamation, "Сообщение")
        Else
            ' Check1 takes the loads and the reaction qrmax1 from balka for one end of the
            ' element. q2 is the full distributed load at that end. q1 is a length-weighted
            ' average: the Text16/Text160 loads get weight (L-2*ksd)/L and the Text14/Text140
            ' loads get weight 2*ksd/L. With L = 6 m and ksd = 0.5 the weights are 5/6 and 1/6.
            If Me.Check1.CheckState = 1 Then
                q1 = 0
                ' Adds an optional term built from balka.Text1(0) times balka.Text1(1), but only
                ' when balka.Check2(0) is ticked.
                If balka.Check2(0).CheckState = 1 Then q1 = 2.75 * Val(balka.Text1(0).Text) * Val(balka.Text1(1).Text)
                q2 = Val(balka.Text10.Text) + q1 + Val(balka.Text100.Text)
                q1 = Val(balka.Text10.Text) + q1 + Val(balka.Text100.Text)
                q1 = q1 + (Val(balka.Text1(3).Text) + Val(balka.Text1(7).Text)) * ksd * 2 / Val(balka.Text1(2).Text) * 2
                q2 = q2 + Val(balka.Text16.Text) + Val(balka.Text160.Text)
                q1 = q1 + (Val(balka.Text16.Text) + Val(balka.Text160.Text)) * (Val(balka.Text1(2).Text) - 2 * ksd) / Val(balka.Text1(2).Text)
                q1 = q1 + (Val(balka.Text14.Text) + Val(balka.Text140.Text)) * ksd * 2 / Val(balka.Text1(2).Text)

            End If
            ' Check2 is the mirror case for the other end: the Text14 and Text16 load groups swap
            ' roles. If both Check1 and Check2 are ticked, this block runs second and its q1 and
            ' q2 overwrite the ones above.
            If Me.Check2.CheckState = 1 Then
                q1 = 0
                If balka.Check2(0).CheckState = 1 Then q1 = 2.75 * Val(balka.Text1(0).Text) * Val(balka.Text1(1).Text)
                q2 = Val(balka.Text10.Text) + q1 + Val(balka.Text100.Text)
                q1 = Val(balka.Text10.Text) + q1 + Val(balka.Text100.Text)
                q1 = q1 + (Val(balka.Text1(3).Text) + Val(balka.Text1(7).Text)) * ksd * 2 / Val(balka.Text1(2).Text) * 2
                q2 = q2 + Val(balka.Text14.Text) + Val(balka.Text140.Text)
                q1 = q1 + (Val(balka.Text14.Text) + Val(balka.Text140.Text)) * (Val(balka.Text1(2).Text) - 2 * ksd) / Val(balka.Text1(2).Text)
                q1 = q1 + (Val(balka.Text16.Text) + Val(balka.Text160.Text)) * ksd * 2 / Val(balka.Text1(2).Text)
            End If
            ' In manual mode both distributed loads are typed directly on this form.
            If Me.Check1.CheckState = 0 And Me.Check2.CheckState = 0 Then
                q2 = Val(Me.Text10.Text)
                q1 = Val(Me.Text13.Text)
            End If
439:        If Me.Check4.CheckState = 1 Then
                ' k99 = 1 marks that a report is being built. Every later report line checks this
                ' flag instead of Check4.
                k99 = 1
                t = Chr(13) & Chr(10)
                ' Clears the report so each run starts from an empty text.
                Form3.R1.Text = ""
                Form3.R1.Text = Form3.R1.Text + "Исходные данные:" + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + Chr(13) & Chr(10) + "  Схема:" + Chr(13) & Chr(10) + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + Chr(13) & Chr(10) + "Значение h0 до нижней арматуры h0 = " + Format(Val(Me.Text4.Text), "0") + "мм" + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Значение L = " + Format(Val(Me.Text9.Text), "0") + "мм" + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Значение Ls = " + Format(Val(Me.Text7.Text), "0") + "мм" + Chr(13) & Chr(10)
                If Me.Check3.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    Form3.R1.Text = Form3.R1.Text + "Значение X1 = " + Format(Val(Me.Text15.Text), "0") + "мм" + Chr(13) & Chr(10)
                Else
                    Form3.R1.Text = Form3.R1.Text + "Значение X1 = L/3 = " + Format(Val(Me.Text9.Text) / 3, "0") + "мм" + Chr(13) & Chr(10)
                End If
                Form3.R1.Text = Form3.R1.Text + "Материал: " + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление стали Rs = " + balka.Combo2.Text + "кг/см2" + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Нижние стержни - " + Format(Val(Me.Text1.Text), "0") + "шт. d" + Me.Combo1.Text + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление арматуры Rsw = " + balka.Combo4.Text + "кг/см2" + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "В сечении поперечных стержней - " + Format(Val(Me.Text5.Text), "0") + "шт. d" + Me.Combo3.Text + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Шаг хомутов Sw = " + Me.Text3.Text + "мм" + Chr(13) & Chr(10)
                ' Copies the caption of each checked item among balka.m(1..16) into the report.
                For kars = 1 To 16
                    If balka.m(kars).Checked = True Then Form3.R1.Text = Form3.R1.Text + balka.m(kars).Text + Chr(13) & Chr(10)
                Next
                Form3.R1.Text = Form3.R1.Text + "Rb = " + balka.Text1(5).Text + "кг/см2" + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Rbt = " + balka.Text1(6).Text + "кг/см2" + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Коэффициент условий работы бетона yb = " + Format(Val(balka.kur.Text), "0.0") + Chr(13) & Chr(10)
                sys9 = sys8
                Form3.R1.Text = Form3.R1.Text + "Нагрузки: " + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Равномерная распределенная q1 = " + Format(q2, "0.0##") + "т/м" + Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text + "Равномерная распределенная q2 = " + Format(q1, "0.0##") + "т/м" + Chr(13) & Chr(10)
                If Me.Check1.CheckState = 0 And Me.Check2.CheckState = 0 Then
                    Form3.R1.Text = Form3.R1.Text + "Сосредоточенная сила P = " + Format(Val(Me.Text12.Text), "0") + "т" + Chr(13) & Chr(10)
                    If Val(Me.Text12.Text) > 0 Then Form3.R1.Text = Form3.R1.Text + "Привязка Х = " + Format(Val(Me.Text11.Text), "0") + "мм" + Chr(13) & Chr(10)
                Else
                    ' Rows 1 to Rows-2 of the MS1 grid hold point loads, so a grid with two rows
                    ' or fewer has none. Column 2 is read as the position and column 1 as the
                    ' force.
                    If balka.MS1.Rows <= 2 Then
                        Form3.R1.Text = Form3.R1.Text + "Сосредоточенная сила P = 0" + Chr(13) & Chr(10)
                    Else
                        kk = 0
                        For h = 1 To balka.MS1.Rows - 2
                            balka.MS1.Row = h : nmrms1 = "" : nmi111 = ""
                            balka.MS1.Col = 2
                            ' Lists only the forces that fall within C of the support. With Check1
                            ' the distance is the position itself. With Check2 it is the element
                            ' length minus the position.
                            If Me.Check1.CheckState = 1 And Val(balka.MS1.Text) < 2 * ksd Then
                                nmrms1 = balka.MS1.Text
                                balka.MS1.Col = 1
                                nmi111 = balka.MS1.Text
                            End If
                            If Me.Check2.CheckState = 1 And Val(balka.Text1(2).Text) - Val(balka.MS1.Text) < 2 * ksd Then
                                nmrms1 = Format(Val(balka.Text1(2).Text) - Val(balka.MS1.Text), "0.0##")
                                balka.MS1.Col = 1
                                nmi111 = balka.MS1.Text
                            End If
                            If nmrms1 <> "" Then
                                kk = 1
                                Form3.R1.Text = Form3.R1.Text + "Сосредоточенная сила P = " + nmi111 + "т" + Chr(13) & Chr(10)
                                Form3.R1.Text = Form3.R1.Text + "Привязка Х = " + nmrms1 + "м" + Chr(13) & Chr(10)
                            End If
                        Next
                        ' kk records whether any force was listed, so that "P = 0" is printed only
                        ' when none fell inside C.
                        If kk = 0 Then Form3.R1.Text = Form3.R1.Text + "Сосредоточенная сила P = 0" + Chr(13) & Chr(10)
                    End If
                End If
                If Me.Check1.CheckState = 0 And Me.Check2.CheckState = 0 Then
                    Form3.R1.Text = Form3.R1.Text + "Опорная реакция Q = " + Format(Val(Me.Text2.Text), "0.0##") + "т" + Chr(13) & Chr(10)
                End If
                If Me.Check1.CheckState = 1 Then
                    Form3.R1.Text = Form3.R1.Text + "Опорная реакция Q = " + Format(qrmax1, "0.0##") + "т" + Chr(13) & Chr(10)
                End If
                If Me.Check2.CheckState = 1 Then
                    ' The sign of qrmax2 is flipped so the reaction at this end is printed as a
                    ' positive value. The moment calculation below flips it the same way.
                    Form3.R1.Text = Form3.R1.Text + "Опорная реакция Q = " + Format(-qrmax2, "0.0##") + "т" + Chr(13) & Chr(10)
                End If
            End If
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + t + "[Расчет бетонного сечения согласно требований СП63.13330.2018 п.8.1.35]" + t + t
            ' The bond factor is reduced to 0.9 for bars thicker than 32, judged by the numeric
            ' text of Combo1.
            If Val(Me.Combo1.Text) <= 32 Then kur1 = 1 Else kur1 = 0.9
            ' The bond coefficient is 2.5, except for steel choices 0 and 5, which use 1.5.
            Rbond = 2.5 : If balka.Combo2.SelectedIndex = 0 Or balka.Combo2.SelectedIndex = 5 Then Rbond = 1.5
            If balka.Combo2.SelectedIndex = 4 Then Me.Combo3.SelectedIndex = 2
            ' Bond resistance in t/m² is Rbt × 10 × kur1 × Rbond. For example, Rbt = 10.5 with
            ' kur1 = 1 and Rbond = 2.5 gives 262.5.
            davit = Val(balka.Text1(6).Text) * 10 * kur1 * Rbond
            sys9 = sys8
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Расчетное сопротивление сцепления арматуры с бетоном по формуле 10.2: " + t
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Rbond = " + Format(Rbond, "0.0") + "*" + Format(kur1, "0.0") + "*Rbt = " + Format(davit, "0.0###") + "т/м2" + t
            ' Total bottom bar area in m². The report prints l1*10000 as the area in cm².
            l1 = Val(Me.Text1.Text) * qd(Me.Combo1.SelectedIndex + 1) / 10000
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь стержней нижнего ряда As = " + Format(l1 * 10000, "0.0###") + "см2" + t
            ' Total bar perimeter is n·d·π, with d converted from mm to m. For example, 4 bars of
            ' d16 give 4 × 0.016 × 3.1415 ≈ 0.201 m.
            l2 = Val(Me.Text1.Text) * Val(Me.Combo1.Text) / 1000 * 3.1415
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Периметр стержней нижнего ряда Us = " + Format(l2, "0.0###") + "м" + t
            ' Base anchorage length in metres is Rs·As/(Rbond·Us). For example, 36500 × 0.000804 /
            ' 262.5 / 0.201 ≈ 0.556 m.
            ls1 = kks * l1 / davit / l2
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Базовая длина анкеровки по формуле 10.1: " + t
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "L0,ан = Rs*As/Rbond/Us = " + Format(ls1 * 1000, "0.0###") + "мм" + t
            ' On a one-line If, the report text after the colon is also conditional, so it is
            ' written only when Ls is actually capped. The cap keeps Ns from going above Rs·As.
            If kbsum > ls1 Then kbsum = ls1 : If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "При Ls>L0,ан принимаем Ls=L0,ан " + t
            ' Bar force is scaled by the share of anchorage length that is available. For example,
            ' Ls = 0.3 m gives 29.35 × 0.3 / 0.556 ≈ 15.8 t.
            i111 = kks * l1 * kbsum / ls1
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Усилие Ns в нижней арматуре : " + t
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Ns = Rs*As*Ls/L0,ан = " + Format(i111, "0.0###") + "т" + t
            ' Uses 0.9·h0 as the lever arm. With h0 = 0.5 m and Ns = 15.8 t, this gives about 7.1
            ' tm.
            qastem = i111 * 0.9 * h0
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Момент Ms, воспринимаемый нижней арматурой по формуле 8.64: " + t
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Ms = 0.9*h0*Ns = " + Format(qastem, "0.0###") + "тм" + t
            ' Stirrup area is the area of one bar times the number of bars in the section (Text5).
            qas = qd(Me.Combo3.SelectedIndex + 1) / 10000 * Val(Me.Text5.Text)
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь поперечных стержней Asw = " + Format(qas * 10000, "0.0###") + "см2" + t
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Усилие в хомутах на единицу длины элемента по формуле 8.59 :" + t
            ' Sw is in mm, so dividing by it and multiplying by 1000 gives force per metre. When
            ' Text5 is 0, qas is 0 and Sw is never divided, which matters because the checks above
            ' allow an empty step in that case.
            If qas > 0 Then qsw = Val(balka.Combo4.Text) * 10 * qas / Val(Me.Text3.Text) * 1000
            If qas = 0 Then qsw = 0
            If bsh * 1000 > 301 And (dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) Then GoTo 439

            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "qsw = Rws*Asw/Sw = " + Format(qsw, "0.0###") + "т/м" + t

            ' Msw = qsw·C²/2 with C = 2*ksd. For example, qsw = 20 t/m and C = 1 m give 10 tm.
            Msw = qsw * 0.5 * (2 * ksd) ^ 2
            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Момент Msw, воспринимаемый поперечной арматурой : " + t

            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Msw = 0.5*qsw*C*C = " + Format(Msw, "0.0###") + "тм" + t

            If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Момент в наклонном сечении вычисляем при значении С = " + Format(2 * ksd, "0.0###") + "м" + t
            ' The acting moment starts as reaction × (X1 + C). X1 is L/3 or Text15 in manual mode,
            ' and always L/3 when loads come from balka.
            If Me.Check1.CheckState = 0 And Me.Check2.CheckState = 0 Then
                If Me.Check3.CheckState = System.Windows.Forms.CheckState.Checked Then x1 = Val(Me.Text2.Text) * (LL / 3 + 2 * ksd)
                If Me.Check3.CheckState = System.Windows.Forms.CheckState.Unchecked Then x1 = Val(Me.Text2.Text) * (Val(Me.Text15.Text) / 1000 + 2 * ksd)
            End If
            If Me.Check1.CheckState = 1 Then x1 = qrmax1 * (LL / 3 + 2 * ksd)
            If Me.Check2.CheckState = 1 Then x1 = -qrmax2 * (LL / 3 + 2 * ksd)
            ' A negative start value stops the calculation, and the result box keeps "---".
            If x1 < 0 Then
                MsgBox("Опорная реакция имеет отрицательное значение.", MsgBoxStyle.Exclamation, "Расчет")
            Else
                ' The smaller of q1 and q2 is treated as uniform over C and gives q·C²/2, which
                ' equals q·2·ksd².
                If q1 <= q2 Then q = q1 Else q = q2
                x1 = x1 - q * 2 * ksd * ksd
                ' The excess of q2 over q1 is treated as a triangular load with moment q·C²/3,
                ' written here as ksd²·4/3. The excess of q1 over q2 uses q·C²/6 instead. For
                ' example, an excess of 1.2 t/m with C = 1 m removes 0.4 or 0.2 tm.
                If q2 > q1 Then
                    q = q2 - q1
                    x1 = x1 - q * ksd * ksd * 2 * 2 / 3
                End If
                If q1 > q2 Then
                    q = q1 - q2
                    x1 = x1 - q * ksd * ksd * 2 / 3
                End If
                ' In manual mode, a point force lying within C of the support lowers the moment by
                ' P·(C − X).
                If Me.Check1.CheckState = 0 And Me.Check2.CheckState = 0 And Val(Me.Text11.Text) / 1000 < 2 * ksd Then x1 = x1 - Val(Me.Text12.Text) * (2 * ksd - Val(Me.Text11.Text) / 1000)
                If Me.Check1.CheckState = 1 Or Me.Check2.CheckState = 1 Then
                    If balka.MS1.Rows > 2 Then
                        kk = 0
                        ' Repeats the selection used in the report, subtracting force × (C −
                        ' distance) for each grid force that lies inside C.
                        For h = 1 To balka.MS1.Rows - 2
                            balka.MS1.Row = h : nmrms1 = "" : nmi111 = ""
                            balka.MS1.Col = 2
                            If Me.Check1.CheckState = 1 And Val(balka.MS1.Text) < 2 * ksd Then
                                nmrms1 = balka.MS1.Text
                                balka.MS1.Col = 1
                                nmi111 = balka.MS1.Text
                                x1 = x1 - Val(nmi111) * (2 * ksd - Val(nmrms1))
                            End If
                            If Me.Check2.CheckState = 1 And Val(balka.Text1(2).Text) - Val(balka.MS1.Text) < 2 * ksd Then
                                balka.MS1.Col = 1
                                nmi111 = balka.MS1.Text
                                balka.MS1.Col = 2
                                x1 = x1 - Val(nmi111) * (2 * ksd - (Val(balka.Text1(2).Text) - Val(balka.MS1.Text)))
                            End If
                        Next
                    End If
                End If
                If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "M = " + Format(x1, "0.0###") + "тм" + t
                If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем прочность по формуле 8.63 :" + t
                If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "M <= Ms+Msw = " + Format(qastem + Msw, "0.0###") + "тм" + t
                ' The utilisation ratio is the acting moment over Ms + Msw. For example, 12 / 17.1
                ' ≈ 0.70.
                dsum = x1 / (qastem + Msw)
                ' The QBColor palette gives light green up to 0.9, light yellow above 0.9 up to 1,
                ' and light red above 1.
                If dsum <= 0.9 Then Me.Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(10))
                If dsum > 0.9 And dsum <= 1 Then Me.Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
                If dsum > 1 Then Me.Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(12))
                Me.Text8(1).Text = Format(dsum, "0.00")
                If dsum <= 1 Then
                    If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения обеспечена" + t + t
                Else
                    If k99 = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена" + t + t
                End If

                ' ere1 is called only after the report has been built, and only when Check4 is
                ' ticked.
                If Me.Check4.CheckState = 1 Then Call ere1()
                On Error GoTo 0
            End If
        End If
    End Sub
End Class
End Namespace
