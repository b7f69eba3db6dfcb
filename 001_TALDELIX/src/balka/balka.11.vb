' Builds a text calculation report in Form3.R1 for a reinforced concrete section when ere is
' clicked, and runs the strength calculation and bar-arrangement routines between the report
' sections. In standalone mode with Combo1(1) hidden and ivn = 0, it only runs ere1. Otherwise it
' follows one of two report paths, chosen by errtg and ivn, and each writes headers, input data,
' section geometry and materials before calling cmdrasch_Click, then jnnj and rastre for "svaya"
' or "wall" runs. It then pastes images into the text through the clipboard and, for "svaya" runs,
' may finish with ndm_sv. Shared fields such as kot, kcom, ivn and the qr* counts and diameters
' carry state between these calls, so their order matters.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports AxWMPLib
Imports Microsoft.VisualBasic.Compatibility
Namespace balka
Partial Class balka
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Reads the command-line mode from Command(): an empty string means standalone, while the
	''' prefixes "svaya" and "wall" pick the pile and wall variants. The labels 656, 7776 and 234
	''' join the two report paths, and 3993 is the shared clipboard error handler.
	''' </summary>
	Public Sub ere_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ere.Click
		' ich3 and ich4 hold the checked state of Ch3 and Ch4 as 0 or 1 across the ere1 call.
		Dim ich3, ich4 As Short
		Dim i As Short
		Dim kyi As Integer
		Dim s_kat_e, vz As String

        ' ivn becomes 1 only when all three conditions hold at once; any other combination leaves
        ' it 0. It is recomputed at label 77717 and cleared to 0 before the method exits.
        If Text1(8).Visible = True And Val(Text1(8).Text) <> 0 And kfw = 9960 Then ivn = 1 Else ivn = 0
        ' Standalone runs with Combo1(1) hidden and ivn = 0 skip the report and only run ere1.
        If Not Combo1(1).Visible And Command() = "" And ivn = 0 Then
            If Ch3.Checked = False Then ich3 = 0 Else ich3 = 1
            If Ch4.Checked = False Then ich4 = 0 Else ich4 = 1
            ' Ch3 and Ch4 are restored from ich3 and ich4 after ere1, so any change ere1 makes to
            ' those two boxes does not last past this click.
            Call ere1()
            If ich3 = 0 Then Ch3.Checked = False Else Ch3.Checked = True
            If ich4 = 0 Then Ch4.Checked = False Else Ch4.Checked = True
            Exit Sub
        End If
        ' The report always starts from empty text. kot stays 1 while the report is built, except
        ' for brief switches to 4 around load calculations and to 2 around drawing.
        Form3.R1.Text = ""
        kot = 1
        ' With errtg checked and ivn = 0 the first report path runs and leaves through 656 to 234.
        ' Every other case jumps to 7776, the second path.
        If errtg.Checked = True And ivn = 0 Then
            sys9 = sys8
            If Strings.Left(Command(), 5) = "svaya" Then
                If iarm_sva = 0 Then
                    ' And binds tighter than Or, and iarm_sva is 0 inside this branch, so the jump
                    ' needs izgib = 0, kcom <= 2 and qdsvn > 0. For example, izgib = 0, kcom = 1
                    ' and qdsvn = 8000 jump past the four headers, and since kcom = 1 no plate
                    ' header follows either.
                    If (iarm_sva = 0 And izgib = 0 And kcom <= 2 Or iarm_sva <> 0) And Strings.Left(Command(), 5) = "svaya" And qdsvn > 0 Then GoTo 30316
                    If kcom = 0 And qdsvn >= 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет подколонника на Мх (как изгибаемого элемента) >>" + vbNewLine + vbNewLine
                    If kcom = 1 And qdsvn >= 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет подколонника на Мy (как изгибаемого элемента) >>" + vbNewLine + vbNewLine
                    If kcom = 0 And qdsvn < 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет подколонника на Мх (как растянутого элемента) >>" + vbNewLine + vbNewLine
                    If kcom = 1 And qdsvn < 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет подколонника на Мy (как растянутого элемента) >>" + vbNewLine + vbNewLine
                Else
                    If kcom = 0 And qdsvn >= 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет сваи на Nmax (как изгибаемого элемента) >>" + vbNewLine + vbNewLine
                    If kcom = 1 And qdsvn >= 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет сваи на Nmin (как изгибаемого элемента) >>" + vbNewLine + vbNewLine
                    If kcom = 0 And qdsvn < 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет сваи на Nmax (как растянутого элемента) >>" + vbNewLine + vbNewLine
                    If kcom = 1 And qdsvn < 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет сваи на Nmin (как растянутого элемента) >>" + vbNewLine + vbNewLine
                End If
30316:
                ' Reached both by falling through and by the jump to 30316. Only kcom values 2 to
                ' 5 add a header here.
                If kcom = 2 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты верхняя сетка Мх >>" + vbNewLine + vbNewLine
                If kcom = 3 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты нижняя сетка Мх >>" + vbNewLine + vbNewLine
                If kcom = 4 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты верхняя сетка Мy >>" + vbNewLine + vbNewLine
                If kcom = 5 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты нижняя сетка Мy >>" + vbNewLine + vbNewLine
            End If
            Form3.R1.Text = Form3.R1.Text & "Исходные данные:" & vbNewLine
            If Command() = "" Then Form3.R1.Text = Form3.R1.Text & "Конструктивный элемент - " & Command4.Text & vbNewLine
            ' ktr = 1 lists the design forces. Any other ktr prints the span and computed load
            ' instead, and later has content pasted after the "схема:" marker.
            If ktr = 1 Then
                Form3.R1.Text = Form3.R1.Text & "Расчетный момент М=" + Text1(17).Text + "кг*см" + vbNewLine
                If Strings.Left(Command(), 5) = "svaya" And kcom <= 1 Then Form3.R1.Text = Form3.R1.Text & "Расчетная вертикальная сила N = " + Format(qdsvn, "0") + "кг" + vbNewLine
                ' Precedence groups each "kcom = 2/4 And Val(...) < 0" pair. So kcom = 4 with
                ' Text1(16) = "-300" skips the shear-force lines and goes straight to the section
                ' at 1566, while "300" prints them.
                If Strings.Left(Command(), 5) = "svaya" And (kcom = 3 Or kcom = 5 Or kcom = 2 And Val(Text1(16).Text) < 0 Or kcom = 4 And Val(Text1(16).Text) < 0) Then GoTo 1566
                Form3.R1.Text = Form3.R1.Text & "Поперечная сила на опоре Qмах=" + Text1(16).Text + "кг" + vbNewLine
                Form3.R1.Text = Form3.R1.Text & "МАХ поперечная сила на расстоянии не менее h0 от опоры Q=" + Text1(26).Text + "кг" + vbNewLine
                If Op6(0).Checked = True Then
                    Form3.R1.Text = Form3.R1.Text & "Привязка до силы Q1 С=" + Format(Val(Text1(27).Text), "0.0") + "см" + vbNewLine
                    ' vz keeps the part of Text1(27) after the first "/". The loop drops one
                    ' character per pass until the leading character is "/", then drops that too,
                    ' so "150/4200" becomes "4200" and prints Q1 = 4200.
                    vz = Text1(27).Text
                    If InStr(1, vz, "/") <> 0 Then
                        For i = 1 To Len(vz)
                            If Strings.Left(vz, 1) = "/" Then vz = Strings.Right(vz, Len(vz) - 1) : Exit For
                            vz = Strings.Right(vz, Len(vz) - 1)
                        Next i
                        ' A trailing "/" such as "150/" gives Val(vz) = 0 and the "not given"
                        ' line. Text with no "/" at all falls through to the same line.
                        If Val(vz) = 0 Then GoTo 567
                        GoTo 568
                    End If
567:                Form3.R1.Text = Form3.R1.Text & "Расчетная поперечная сила на расстоянии С от опоры Q1 не задана!" + vbNewLine : GoTo 656
568:                Form3.R1.Text = Form3.R1.Text & "Расчетная поперечная сила на расстоянии С от опоры Q1 = " + Format(Val(vz), "0") + "кг" + vbNewLine
                Else
                    Form3.R1.Text = Form3.R1.Text & "Распределенная нагрузка q = " + Format(Val(Text1(27).Text), "0.0") + "кг/м" + vbNewLine
                End If
            Else
                Form3.R1.Text = Form3.R1.Text & "Расчетная схема:" & vbNewLine & vbNewLine
                Form3.R1.Text = Form3.R1.Text & "Расчетный пролет L = " + Text1(2).Text + "м" + vbNewLine & vbNewLine
                If krs <> 4 Then
                    ' kot is set to 4 only for this cmdrasch_Click call and reset to 1 at once. q
                    ' (and q55 when krs = 4) are printed right after, so they show what that call
                    ' leaves in them.
                    kot = 4 : Call cmdrasch_Click(cmdrasch(1), New System.EventArgs()) : kot = 1
                    Form3.R1.Text = Form3.R1.Text & "Расчетная нагрузка q = " + Format(q, "0.0####") + "кг/м" + vbNewLine + vbNewLine
                Else
                    kot = 4 : Call cmdrasch_Click(cmdrasch(1), New System.EventArgs()) : kot = 1
                    Form3.R1.Text = Form3.R1.Text & "Расчетная нагрузка q1 = " + Format(q, "0.0####") + "кг/м" + vbNewLine + vbNewLine
                    Form3.R1.Text = Form3.R1.Text & "Расчетная нагрузка q2 = " + Format(q55, "0.0####") + "кг/м" + vbNewLine + vbNewLine
                End If
                sys9 = sys8
            End If
        Else
            GoTo 7776
        End If
1566:   Form3.R1.Text = Form3.R1.Text & "Рисунок. Cечение" & vbNewLine & vbNewLine
        ' Reached by falling through and by the jump from the shear-force check. The section lines
        ' always come first after the "Рисунок. Cечение" marker, which the image pastes later
        ' search for.
        Form3.R1.Text = Form3.R1.Text & "Высота сечения h = " + Format(Val(Text1(0).Text), "0.000") + "м" + vbNewLine
        Form3.R1.Text = Form3.R1.Text & "Ширина сечения b = " + Format(Val(Text1(1).Text), "0.000") + "м" + vbNewLine
        ' jb and jb_ are divided by 100 to print metres with three decimals, so a value of 35
        ' prints as 0.350. Each checked toolbar button adds its own flange lines.
        If _Toolbar4_Button2.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Высота нижней полки h1 = " + Format(Val(Text1(22).Text), "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Ширина нижней полки b1 = " + Format(jb / 100, "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Ширина верхней полки b'(bf) = " + Format(jb_ / 100, "0.000") + "м" + vbNewLine
        End If
        If _Toolbar4_Button3.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Ширина верхней полки b'(bf) = " + Format(jb_ / 100, "0.000") + "м" + vbNewLine
        End If
        If _Toolbar4_Button4.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Ширина нижней полки b1 = " + Format(jb / 100, "0.000") + "м" + vbNewLine
        End If
        ' iarm_sva = 0 prints qdsvl under the pile-cap label, but only when kcom <= 1. Any nonzero
        ' iarm_sva prints the same qdsvl as a reduced pile length.
        If Strings.Left(Command(), 5) = "svaya" Then
            If iarm_sva = 0 And kcom <= 1 Then Form3.R1.Text = Form3.R1.Text & "Высота подколонника hог = " + Format(qdsvl, "0") + "cм" + vbNewLine
            If iarm_sva <> 0 Then Form3.R1.Text = Form3.R1.Text & "Приведенная длина сваи hог = " + Format(qdsvl, "0") + "cм" + vbNewLine
        End If
        If Strings.Left(Command(), 5) = "svaya" And kcom > 1 Then
            ' h0 is the height in metres times 100 minus Text1(20). Heights "0.6" and "4" print
            ' 56.000.
            Form3.R1.Text = Form3.R1.Text & "Значение h0 до арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") + "см" + vbNewLine
        Else
            Form3.R1.Text = Form3.R1.Text & "Значение h0 до нижней арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") + "см" + vbNewLine
            If dfr.Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Значение h0 до верхней арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") + "см" + vbNewLine
                Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси нижних стержней а = " + Format(Val(Text1(20).Text), "0.0##") + "см" + vbNewLine
                Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси верхних стержней а' = " + Format(Val(Text1(25).Text), "0.0##") + "см" + vbNewLine
            End If
        End If
1577:   Form3.R1.Text = Form3.R1.Text & "Материал: " & vbNewLine
        ' The kchr > -1 test keeps the kd index at 1 or above, so kchr = 0 prints the diameter
        ' kd(1). The same rule holds for kchs on the top-bar line.
        If dfr.Checked = True And kchr > -1 Then
            Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rs = " + Combo2.Text + "кг/см2" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Нижние стержни" + " - " + Format(Val(krst.Text), "0.0") + "шт. d" & Str(kd(kchr + 1)) & vbNewLine
        End If
        If hkdj.Checked = True And kchs > -1 Then
            Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rsc = " + Combo3.Text + "кг/см2" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Верхние стержни" + " - " + Format(Val(ksst.Text), "0.0") + "шт. d" & Str(kd(kchs + 1)) & vbNewLine
        End If
        If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Модуль упругости арматуры Es = " + Format(les, "0") + "кг/см2" + vbNewLine
        If efr.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление арматуры Rsw=" + Combo4.Text + "кг/см2" + vbNewLine
            If a6.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=6мм" + vbNewLine
            If a8.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=8мм" + vbNewLine
            If a10.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=10мм" + vbNewLine
            If a12.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=12мм" + vbNewLine
            If efrf1.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Шаг хомутов Sw=" + Text1(12).Text + "см" + vbNewLine
            If efrf1.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения хомутов Аsw=" + Text1(14).Text + "см2" + vbNewLine
        End If
        ' Appends the caption of each checked m(i) for i from 1 to 16, in index order.
        For i = 1 To 16
            If m(i).Checked = True Then Form3.R1.Text = Form3.R1.Text & m(i).Text & vbNewLine
        Next i
        Form3.R1.Text = Form3.R1.Text & "Rb = " + Text1(5).Text + "кг/см2" + vbNewLine
        Form3.R1.Text = Form3.R1.Text & "Rbt = " + Text1(6).Text + "кг/см2" + vbNewLine
        ' ktra is tested only after less_() has run.
        less_()   'Приведение к конечному параметру бетона
        If ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" + vbNewLine
        If Command() = "" Then Form3.R1.Text = Form3.R1.Text & "Коэффициент условий работы бетона yb=" + Format(Val(kur.Text), "0.0") + vbNewLine
        If mnvrprt.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Начальный модуль упругости бетона Eb=" & Text20.Text & "кг/см2" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Rbt,ser = " & Text21.Text & "кг/см2" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Rb,ser = " & Text22.Text & "кг/см2" + vbNewLine
        End If
        sys9 = sys8
        ' sfrm3 holds a copy of the report text as it stood before the calculation appends its own
        ' results.
        sfrm3 = Form3.R1.Text
        ' Main calculation run with kot = 1, after all input lines are written.
        Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        ' Bar arrangement is done only for "wall" or "svaya" runs with mnvrprt checked. Every
        ' branch reads ksvpl and ksvpl1 right after jnnj returns and divides ksvpl by 10, so ksvpl
        ' = 16 gives a diameter field of 1.6.
        If (Strings.Left(Command(), 4) = "wall" Or Strings.Left(Command(), 5) = "svaya") And mnvrprt.Checked = True Then
            If Strings.Left(Command(), 4) = "wall" Then
                ' For walls jnnj runs twice, first from ksvpl_ into qrdn and then from ksvpl1_
                ' into qrdv. qrkv copies qrkn, and rastre runs only for a nonzero count.
                ksvpl = ksvpl_
                Call jnnj()  'ндм-е
                qrdn = ksvpl / 10
                ksvpl = ksvpl1_
                Call jnnj()  'ндм-е
                qrdv = ksvpl / 10
                qrkv = qrkn
                If qrkn <> 0 Then Call rastre()  'аrм-е
            End If
            If kcom = 1 Then
                If ks77 = 1 Then
                    Call jnnj()  'ндм-е нижн.
                    qrdv = ksvpl / 10
                    qrdn = ksvpl / 10
                    qrkv = ksvpl1
                    qrkn = ksvpl1
                    kot = 1
                End If
                ' With ks77 = 0 the top count and diameter mirror the bottom ones instead of
                ' coming from jnnj.
                If ks77 = 0 Then qrkv = qrkn : qrdv = qrdn
                If qrkn <> 0 Then Call rastre()  'аrм-е
            End If
            If kcom = 2 Then
                If ks77 = 1 Then
                    Call jnnj()  'ндм-е нижн.
                    qrdv = ksvpl / 10
                    qrdn = ksvpl / 10
                    qrkv = ksvpl1
                    qrkn = ksvpl1
                    kot = 1
                End If
                If ks77 = 0 Then qrkv = qrkn : qrdv = qrdn
                If qrkn <> 0 Then Call rastre()  'аrм-е нижн.
            End If

            If kcom = 3 Then
                If ks77 = 1 Then
                    Call jnnj()  'ндм-е верх.
                    qrdn = ksvpl / 10
                    qrkn = ksvpl1
                End If
                ' The count is width in cm minus 2*qdsvzs, divided by shp, times 10, plus 1.01,
                ' truncated. With width "1.2", qdsvzs = 5 and shp = "200": 110/200*10 = 5.5, plus
                ' 1.01 gives 6.51, so 6. The extra 0.01 keeps a quotient just under a whole number
                ' from truncating one too low.
                qrkv = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                ksvpl = ksvpln
                Call jnnj()
                qrdv = ksvpl / 10
                kot = 1 : If qrkn <> 0 Then Call rastre()
                ' qrdn1 and qrkn1 are written by the kcom = 3 and 5 passes and read by kcom = 4
                ' and 6. A kcom = 4 or 6 run uses whatever they held from an earlier run.
                qrdn1 = qrdn
                qrkn1 = qrkn
            End If

            If kcom = 4 Then
                If ks77 = 1 Then
                    Call jnnj()  'ндм-е верх.
                    qrdn = ksvpl / 10
                    qrkn = ksvpl1
                End If
                qrkv = qrkn1
                qrdv = qrdn1
                kot = 1 : If qrkn <> 0 Then Call rastre()  ' аrм-е верх.
            End If
            If kcom = 5 Then
                If ks77 = 1 Then
                    Call jnnj()  'ндм-е верх.
                    qrdn = ksvpl / 10
                    qrkn = ksvpl1
                End If
                qrkv = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                ksvpl = ksvpln
                Call jnnj()
                qrdv = ksvpl / 10
                kot = 1 : If qrkn <> 0 Then Call rastre()
                qrdn1 = qrdn
                qrkn1 = qrkn
            End If
            If kcom = 6 Then
                If ks77 = 1 Then
                    Call jnnj()  'ндм-е верх.
                    qrdn = ksvpl / 10
                    qrkn = ksvpl1
                End If
                qrkv = qrkn1
                qrdv = qrdn1
                kot = 1 : If qrkn <> 0 Then Call rastre()  ' аrм-е верх.
            End If
            ' qm is reloaded from Text1(17) after arrangement, whatever the branches above did.
            qm = Val(Text1(17).Text)
        End If
        ' redss runs after the calculation and before any content is pasted into the report.
        Call redss()
        If ktr <> 1 Then
            ' The clipboard calls run under the 3993 handler, which shows a message and resumes at
            ' the next statement. On Error GoTo 0 turns it off again before the text is touched.
            On Error GoTo 3993
            My.Computer.Clipboard.Clear()
            On Error GoTo 0
            ' InStr is 1-based and SelectionStart is 0-based, so the caret lands at a fixed offset
            ' from the marker. A marker found at position 101 puts the caret at 109.
            i = InStr(1, Form3.R1.Text, "схема:")
            Form3.R1.SelectionStart = i + 8
            Form3.R1.SelectionLength = 0
            ' Message &H302 is sent to the R1 handle with an empty selection at the chosen caret,
            ' after the clipboard was cleared.
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
            On Error GoTo 3993
            My.Computer.Clipboard.Clear()
            On Error GoTo 0
        End If
        ' Unless _Toolbar4_Button1 is checked, Image6's image is placed near the section marker.
        If _Toolbar4_Button1.Checked = False Then
            On Error GoTo 3993
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(Image6.Image)
            k_bufer = 0
            ' Up to three more SetImage attempts follow while the clipboard reports no image. When
            ' the third attempt is reached, bufer() is called.
            While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(Image6.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            End While
            On Error GoTo 0
            ' kyi - 2 puts the caret one character before the marker: with kyi = 500 the marker
            ' starts at 0-based 499 and the caret sits at 498. A missing marker (kyi = 0) skips
            ' the paste.
            kyi = InStr(1, Form3.R1.Text, "Рисунок. Cечение")
            If kyi <> 0 Then Form3.R1.SelectionStart = kyi - 2 : Form3.R1.SelectionLength = 0
            If kyi <> 0 Then SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
        End If

        ' P1 is drawn on white and set back to the system colour after the paste.
        P1.BackColor = Color.White                          'устанавливает фон графического объекта белым
        i = 0
        ' i records whether Text5 was red so that colour can be put back after ris(). Here i
        ' serves as a flag before it is reused as a text position.
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = System.Drawing.ColorTranslator.ToOle(Color.Red) Then Text5.BackColor = Color.White : i = 1
        ' When ivn = 1, krzv is held at 0 for the ris() call and restored to 1 afterwards.
        If krzv = 1 And ivn = 1 Then krzv = 0 : Call ris() : krzv = 1 Else Call ris()
        If i = 1 Then Text5.BackColor = Color.Red
        On Error GoTo 3993
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
        k_bufer = 0
        While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        End While
        On Error GoTo 0
        i = InStr(1, Form3.R1.Text, "Рисунок. Cечение")
        ' Unlike the Image6 paste, this placement does not test whether the marker was found.
        Form3.R1.SelectionStart = i - 2
        Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
        My.Computer.Clipboard.Clear()
        P1.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)      'серым
656:    If Strings.Left(Command(), 5) = "svaya" Then Call rntt()
        ' The first path ends by skipping the whole second path and going straight to the final
        ' display at 234.
        GoTo 234
7776:   If Strings.Left(Command(), 5) = "svaya" Or ivn = 1 Then
            ' Second report path, used when errtg is unchecked or ivn = 1. ivn = 1 stands in for
            ' "svaya" in the header and force tests.
            If iarm_sva = 0 Then
                ' Same precedence as the first path, but ivn = 1 also satisfies the mode test.
                ' With iarm_sva = 0, izgib = 0, kcom = 0, ivn = 1 and qdsvn = 500, no header is
                ' written.
                If (iarm_sva = 0 And izgib = 0 And kcom <= 2 Or iarm_sva <> 0) And (Strings.Left(Command(), 5) = "svaya" Or ivn = 1) And qdsvn > 0 Then GoTo 30317
                If kcom = 0 And qdsvn >= 0 And ivn = 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет подколонника на Мх (как изгибаемого элемента) >>" + vbNewLine + vbNewLine
                If kcom = 1 And qdsvn >= 0 And ivn = 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет подколонника на Мy (как изгибаемого элемента) >>" + vbNewLine + vbNewLine
                If kcom = 0 And qdsvn < 0 And ivn = 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет подколонника на Мх (как растянутого элемента) >>" + vbNewLine + vbNewLine
                If kcom = 1 And qdsvn < 0 And ivn = 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет подколонника на Мy (как растянутого элемента) >>" + vbNewLine + vbNewLine
                ' A negative qdsvn with ivn = 1 gets the tension-element header. A positive one
                ' gets no header here.
                If qdsvn < 0 And ivn = 1 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет растянутого элемента >>" + vbNewLine + vbNewLine
            End If
30317:
            ' Only the i_kvbur = 2, iarm_sva = 1 pile case uses the eccentric compression and
            ' tension wording.
            If i_kvbur = 2 And iarm_sva = 1 And Strings.Left(Command(), 5) = "svaya" Then
                If kcom = 0 And qdsvn >= 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет сваи на Nmax (как внецентренно сжатого элемента) >>" + vbNewLine + vbNewLine
                If kcom = 1 And qdsvn >= 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет сваи на Nmin (как внецентренно сжатого элемента) >>" + vbNewLine + vbNewLine
                If kcom = 0 And qdsvn < 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет сваи на Nmax (как внецентренно растянутого элемента) >>" + vbNewLine + vbNewLine
                If kcom = 1 And qdsvn < 0 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет сваи на Nmin (как внецентренно растянутого элемента) >>" + vbNewLine + vbNewLine
            End If
            If kcom = 2 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты верхняя сетка Мх >>" + vbNewLine + vbNewLine
            If kcom = 3 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты нижняя сетка Мх >>" + vbNewLine + vbNewLine
            If kcom = 4 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты верхняя сетка Мy >>" + vbNewLine + vbNewLine
            If kcom = 5 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты нижняя сетка Мy >>" + vbNewLine + vbNewLine
        End If
        ' Walls take their header from kwall, 1 to 5. Any other kwall adds no header.
        If Strings.Left(Command(), 4) = "wall" Then
            If kwall = 1 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты сетка S1 >>" & vbNewLine & vbNewLine
            If kwall = 2 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты сетка S2 >>" & vbNewLine & vbNewLine
            If kwall = 3 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты сетка S3 >>" & vbNewLine & vbNewLine
            If kwall = 4 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты сетка S4 >>" & vbNewLine & vbNewLine
            If kwall = 5 Then Form3.R1.Text = Form3.R1.Text & "<< Расчет плиты сетка S5 >>" & vbNewLine & vbNewLine
        End If
        Form3.R1.Text = Form3.R1.Text & "Исходные данные:" & vbNewLine
        If Command() = "" Then Form3.R1.Text = Form3.R1.Text & "Конструктивный элемент - " & Command4.Text & vbNewLine
        If ktr = 1 Then
            Form3.R1.Text = Form3.R1.Text & "Расчетный момент М=" + Text1(17).Text + "кг*см" + vbNewLine
            If kwall1 = 1 Or Strings.Left(Command(), 5) = "svaya" And kcom <= 1 Or ivn = 1 Then
                ' In standalone runs qdsvn is taken from Text1(8) times 1000, so "12.5" prints N =
                ' 12500. For piles and walls the existing qdsvn is printed as is.
                If Command() = "" Then qdsvn = Val(Text1(8).Text) * 1000
                Form3.R1.Text = Form3.R1.Text & "Расчетная продольная сила N = " + Format(qdsvn, "0") + "кг" + vbNewLine
            End If
            ' Any nonzero kwall1, or the same pile-plate cases as the first path, skips the shear
            ' lines and jumps to the section at 156.
            If kwall1 <> 0 Or Strings.Left(Command(), 5) = "svaya" And (kcom = 3 Or kcom = 5 Or kcom = 2 And Val(Text1(16).Text) < 0 Or kcom = 4 And Val(Text1(16).Text) < 0) Then GoTo 156
            Form3.R1.Text = Form3.R1.Text & "Поперечная сила на опоре Qмах=" + Text1(16).Text + "кг" + vbNewLine
            sys9 = sys8
            Form3.R1.Text = Form3.R1.Text & "МАХ поперечная сила на расстоянии не менее h0 от опоры Q=" + Text1(26).Text + "кг" + vbNewLine
            If Op6(0).Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Привязка до силы Q1 С=" + Format(Val(Text1(27).Text), "0.0") + "см" + vbNewLine
                vz = Text1(27).Text
                ' Same "/" split as the first path. A missing or zero Q1 jumps to 656 and skips
                ' the section, materials, calculation and pictures.
                If InStr(1, vz, "/") <> 0 Then
                    For i = 1 To Len(vz)
                        If Strings.Left(vz, 1) = "/" Then vz = Strings.Right(vz, Len(vz) - 1) : Exit For
                        vz = Strings.Right(vz, Len(vz) - 1)
                    Next i
                    If Val(vz) = 0 Then GoTo 5677
                    GoTo 5678
                End If
5677:           Form3.R1.Text = Form3.R1.Text & "Расчетная поперечная сила на расстоянии С от опоры Q1 не задана!" + vbNewLine : GoTo 656
5678:           Form3.R1.Text = Form3.R1.Text & "Расчетная поперечная сила на расстоянии С от опоры Q1=" + Format(Val(vz), "0") + "кг" + vbNewLine
            Else
                Form3.R1.Text = Form3.R1.Text & "Распределенная нагрузка q=" + Format(Val(Text1(27).Text), "0.0") + "кг/м" + vbNewLine
            End If
        Else
            Form3.R1.Text = Form3.R1.Text & "Расчетная схема:" & vbNewLine & vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Расчетный пролет L=" + Text1(2).Text + "м" + vbNewLine & vbNewLine
            If krs <> 4 Then
                kot = 4 : Call cmdrasch_Click(cmdrasch(1), New System.EventArgs()) : kot = 1
                Form3.R1.Text = Form3.R1.Text & "Расчетная нагрузка q=" + Format(q, "0.0####") + "кг/м" + vbNewLine + vbNewLine
            Else
                kot = 4
                Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
                kot = 1
                Form3.R1.Text = Form3.R1.Text & "Расчетная нагрузка q1=" + Format(q, "0.0####") + "кг/м" + vbNewLine + vbNewLine
                Form3.R1.Text = Form3.R1.Text & "Расчетная нагрузка q2=" + Format(q55, "0.0####") + "кг/м" + vbNewLine + vbNewLine
            End If
        End If
156:    Form3.R1.Text = Form3.R1.Text & vbNewLine & "Рисунок. Cечение" & vbNewLine & vbNewLine
        Form3.R1.Text = Form3.R1.Text & "Высота сечения h=" + Format(Val(Text1(0).Text), "0.000") + "м" + vbNewLine
        sys9 = sys8
        Form3.R1.Text = Form3.R1.Text & "Ширина сечения b=" + Format(Val(Text1(1).Text), "0.000") + "м" + vbNewLine
        If _Toolbar4_Button2.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Высота нижней полки h1 = " + Format(Val(Text1(22).Text), "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Ширина нижней полки b1 = " + Format(jb / 100, "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Ширина верхней полки b'(bf) = " + Format(jb_ / 100, "0.000") + "м" + vbNewLine
        End If
        If _Toolbar4_Button3.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Ширина верхней полки b'(bf) = " + Format(jb_ / 100, "0.000") + "м" + vbNewLine
        End If
        If _Toolbar4_Button4.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Ширина нижней полки b1 = " + Format(jb / 100, "0.000") + "м" + vbNewLine
        End If
        ' For the i_kvbur = 2, iarm_sva = 1 pile case with kcom <= 2, the report notes that a
        ' square section of side 1.77*R is used.
        If Strings.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
            Form3.R1.Text = Form3.R1.Text & vbNewLine & "При расчете буронабивной сваи на трещинообразование и на действие поперечной силы" & vbNewLine
            Form3.R1.Text = Form3.R1.Text & "сечения принимаем квадратным с размерами h = b = 1.77*R, где R - радиус сечения сваи" & vbNewLine
        End If
        If Strings.Left(Command(), 5) = "svaya" Then
            If iarm_sva = 0 And kcom <= 1 Then Form3.R1.Text = Form3.R1.Text & "Высота подколонника hог = " + Format(qdsvl, "0") + "cм" + vbNewLine
            If iarm_sva <> 0 Then Form3.R1.Text = Form3.R1.Text & "Приведенная длина сваи hог = " + Format(qdsvl, "0") + "cм" + vbNewLine
        End If
        If Strings.Left(Command(), 4) = "wall" And kwall1 = 1 Then Form3.R1.Text = Form3.R1.Text & "Высота стены от плитной части hог = " + Format(qdsvl, "0") + "cм" + vbNewLine
        ' ivn = 1 prints the element length as Text1(2) times 100, so "3.5" prints 350.
        If ivn = 1 Then Form3.R1.Text = Form3.R1.Text & "Длина элемента hог = " + Format(Val(Text1(2).Text) * 100, "0") + "cм" + vbNewLine
        If Strings.Left(Command(), 5) = "svaya" And kcom > 1 Then
            Form3.R1.Text = Form3.R1.Text & "Значение h0 до арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") + "см" + vbNewLine
        Else
            Form3.R1.Text = Form3.R1.Text & "Значение h0 до нижней арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") + "см" + vbNewLine
            If dfr.Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Значение h0 до верхней арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") + "см" + vbNewLine
                Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси нижних стержней а=" + Format(Val(Text1(20).Text), "0.0##") + "см" + vbNewLine
                Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси верхних стержней а'=" + Format(Val(Text1(25).Text), "0.0##") + "см" + vbNewLine
            End If
        End If
157:    Form3.R1.Text = Form3.R1.Text & "Материал: " & vbNewLine
        ' Unlike the first path, this prints only the Rs and Rsc values and no bar counts.
        If dfr.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rs=" + Combo2.Text + "кг/см2" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rsc=" + Combo3.Text + "кг/см2" + vbNewLine
        End If
        If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Модуль упругости арматуры Es = " + Format(les, "0") + "кг/см2" + vbNewLine
        If efr.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление арматуры Rsw=" + Combo4.Text + "кг/см2" + vbNewLine
            If a6.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=6мм" + vbNewLine
            If a8.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=8мм" + vbNewLine
            If a10.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=10мм" + vbNewLine
            If a12.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=12мм" + vbNewLine
            If efrf1.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Шаг хомутов Sw=" + Text1(12).Text + "см" + vbNewLine
            If efrf1.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения хомутов Аsw=" + Text1(14).Text + "см2" + vbNewLine
        End If
        For i = 1 To 16
            ' The m(i) captions are listed only in standalone runs with ivn = 0.
            If m(i).Checked = True And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text & m(i).Text & vbNewLine
        Next i
        Form3.R1.Text = Form3.R1.Text & "Rb=" + Text1(5).Text + "кг/см2" + vbNewLine
        Form3.R1.Text = Form3.R1.Text & "Rbt=" + Text1(6).Text + "кг/см2" + vbNewLine
        less_()   'Приведение к конечному параметру бетона
        If ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" + vbNewLine
        If Command() = "" Then Form3.R1.Text = Form3.R1.Text & "Коэффициент условий работы бетона yb=" + Format(Val(kur.Text), "0.0") + vbNewLine
        ' Extra concrete factor lines for the same pile case. Y'cb is printed only when nysb_
        ' differs from 1.
        If Strings.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
            Form3.R1.Text = Form3.R1.Text & "Коэффициент условий работы бетона yb3 = 0,85" & vbNewLine
            If nysb_ <> 1 Then Form3.R1.Text = Form3.R1.Text & "Дополнительный коэффициент условий работы бетона Y'cb = " + Format(nysb_, "0.0") + vbNewLine
        End If
        If mnvrprt.Checked = True Then
            Form3.R1.Text = Form3.R1.Text & "Начальный модуль упругости бетона Eb=" & Text20.Text & "кг/см2" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Rbt,ser = " & Text21.Text & "кг/см2" + vbNewLine
            Form3.R1.Text = Form3.R1.Text & "Rb,ser = " & Text22.Text & "кг/см2" + vbNewLine
        End If
        ' sfrm3 holds the report text as it stood before the calculation or pop().
        sfrm3 = Form3.R1.Text
        ' For this pile case pop() is used instead of cmdrasch_Click, and the q* fields are first
        ' loaded straight from the form: qh = height*100, qh0 = qh - Text1(20), qb = width*100.
        If Strings.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
            i_ndmx = 1
            ' i_bur_diam_ndm is divided by 10, so 20 gives 2. Top and bottom get the same
            ' diameter.
            qrdv = i_bur_diam_ndm / 10
            qrdn = qrdv
            qh = Val(Text1(0).Text) * 100
            qh0 = qh - Val(Text1(20).Text)
            ' i_bur_kol_ndm is divided by 4, so 12 gives 3, and qrkv copies it.
            qrkn = i_bur_kol_ndm / 4
            qrkv = qrkn
            qb = Val(Text1(1).Text) * 100
            qrsw = Val(Text1(13).Text)
            qm = Val(Text1(17).Text)
            qra = Val(Combo2.Text)
            qrb = Val(Text1(5).Text)
            qrbt = Val(Text1(6).Text)
            ' qrbt_kopmpozit takes qrbt only when ktra = 1; otherwise it is 0.
            If ktra = 1 Then qrbt_kopmpozit = qrbt Else qrbt_kopmpozit = 0
            If qrbt < 0 Then s_kat_e = "Значение Rt отрицательное !"
            ' kcom is advanced before pop(): 0 becomes 1 and jumps to 3238, 1 becomes 2 and jumps
            ' to 3239. The new kcom steers the later block tests and the ndm_sv step. With kcom =
            ' 2 neither line jumps.
            If kcom = 0 Then kcom = 1 : Call pop() : GoTo 3238
            If kcom = 1 Then kcom = 2 : Call pop() : GoTo 3239
        Else
            ' Every other case uses the same cmdrasch_Click call as the first path.
            Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        End If
        ' ksvpl1 = -333 bypasses all arrangement and goes to the picture steps at 77717, as does
        ' an unchecked mnvrprt or a non-pile, non-wall run.
        If (kwall1 <> 0 Or Strings.Left(Command(), 5) = "svaya") And mnvrprt.Checked = True And ksvpl1 <> -333 Then
            ' Pile kcom = 1, wall kwall1 = 1 and ivn = 1 arrange bars in both directions from jnnj
            ' and set i_ndmx. Other cases move on to the kcom = 2 test at 7717.
            If kcom = 1 And Strings.Left(Command(), 5) = "svaya" Or kwall1 = 1 Or ivn = 1 Then
                i_ndmx = 1
                If ks77 = 1 Then
                    Call jnnj()
                    ' For walls jnnj runs a second time from ksvpl_, and that second result is the
                    ' one used.
                    If kwall1 = 1 Then ksvpl = ksvpl_ : Call jnnj()
                    qrdv = ksvpl / 10 : qrdn = ksvpl / 10 : qrkv = ksvpl1 : qrkn = ksvpl1
                Else
                    ' Without ks77 the jnnj step is skipped, and the counts and diameters already
                    ' set are used.
                    GoTo 32381
                End If
            Else
                GoTo 7717
            End If
        Else
            GoTo 77717
        End If
3238:   kot = 1
32381:  If ks77 = 0 Then qrkv = qrkn : qrdv = qrdn
        ' A positive count runs rastre and stores the force and moment for ndm_sv. Zero or
        ' negative clears i_ndmx and at most runs rastre once with the krst count.
        If qrkn > 0 Then
            Call rastre()
            jndm_p = qdsvn
            ' The moment is divided by 100000, so Text1(17) = "2500000" gives 25. is2 decides
            ' whether it goes to jndm_mx0 or jndm_mx1.
            If iarm_sva = 0 And is2 <= 2 Then jndm_mx0 = Val(Text1(17).Text) / 100000
            If iarm_sva = 0 And is2 > 2 Then jndm_mx1 = Val(Text1(17).Text) / 100000
            If iarm_sva = 1 Then jndm_mx = Val(Text1(17).Text) / 100000
            ' CShort turns the counts into whole numbers for the *_ndm fields.
            irkv_ndm = CShort(qrkv) : irkn_ndm = CShort(qrkn) : jrdv_ndm = qrdv : jrdn_ndm = qrdn
        Else
            i_ndmx = 0
            ' qrkn and qrkv are set to krst only for this rastre call and zeroed afterwards, so
            ' later blocks still see a zero count.
            If Val(krst.Text) <> 0 Then qrkn = Val(krst.Text) : qrkv = qrkn : Call rastre() : qrkn = 0 : qrkv = 0
        End If
7717:   If kcom = 2 And Strings.Left(Command(), 5) = "svaya" Then
            ' The kcom = 2 pile pass takes its counts and diameters from jnnj when ks77 = 1.
            ' Otherwise it keeps those already set, the same as 3239 reached from pop().
            If ks77 = 1 Then
                Call jnnj() : qrdv = ksvpl / 10 : qrdn = ksvpl / 10 : qrkv = ksvpl1 : qrkn = ksvpl1
            Else
                GoTo 32391
            End If
        Else
            GoTo 77622
        End If
3239:   kot = 1
32391:  If ks77 = 0 Then qrkv = qrkn : qrdv = qrdn
        ' Stores the moment in jndm_my with the same division by 100000. A zero or negative count
        ' clears i_ndmx.
        If qrkn > 0 Then
            Call rastre() : jndm_my = Val(Text1(17).Text) / 100000 : jndm_p = qdsvn
        Else
            i_ndmx = 0
            If Val(krst.Text) <> 0 Then qrkn = Val(krst.Text) : qrkv = qrkn : Call rastre() : qrkn = 0 : qrkv = 0
        End If
77622:  If kcom = 3 And Strings.Left(Command(), 5) = "svaya" Or kwall1 = 2 Then
            ' Reached by pile kcom = 3 or wall kwall1 = 2. i_ndmx is cleared, so this pass never
            ' leads to ndm_sv.
            kwall = kwall : i_ndmx = 0
            If ks77 = 1 Then Call jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1 'ндм-е верх.
            ' qrkv uses the same width, qdsvzs and shp formula as the first path, then jnnj runs
            ' from ksvpln. Walls run jnnj again from ksvpl1_.
            qrkv = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01) : ksvpl = ksvpln : Call jnnj()
            If kwall1 = 2 Then ksvpl = ksvpl1_ : Call jnnj() 'ндм-е низ
            qrdv = ksvpl / 10 : kot = 1
            If qrkn <> 0 Then
                ' A nonzero bottom count forces qrkv to the same value. Walls without ks77 then
                ' set qrkv to 0.
                If qrkn <> qrkv Then qrkv = qrkn
                If kwall1 = 2 And ks77 = 0 Then qrkv = 0
                Call rastre()
            Else
                ' With no bottom count, the width formula supplies one for rastre, unless ksvplv =
                ' -1. Both counts are then set back to 0.
                If qrkn = 0 Then qrkn = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                qrkv = qrkn
                If ksvplv <> -1 Then Call rastre()
                qrkn = 0 : qrkv = 0
            End If
            ' These saved values are what the kcom = 4 pass reads.
            qrdn1 = qrdn : qrkn1 = qrkn 'аrм-е верх.
        End If
        If kcom = 4 And Strings.Left(Command(), 5) = "svaya" Then
            If ks77 = 1 Then Call jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1  'ндм-е верх.
            ' kcom = 4 reuses the count and diameter saved by the kcom = 3 pass.
            qrkv = qrkn1 : qrdv = qrdn1
            kot = 1
            If qrkn <> 0 Then
                ' rastre is given the absolute count, and the sign is put back afterwards: qrkn =
                ' -4 runs rastre with 4 and leaves qrkn at -4.
                If qrkn < 0 Then qrkn = Math.Abs(qrkn) : Call rastre() : qrkn *= -1 Else Call rastre()
            Else
                qrkn = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01) : qrkv = qrkn : Call rastre() : qrkn = 0 : qrkv = 0 ' аrм-е верх.
            End If
5533:
        End If
        If kcom = 5 And Strings.Left(Command(), 5) = "svaya" Then
            If ks77 = 1 Then Call jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1 'ндм-е верх.
            ' Same as the kcom = 3 block, without the wall steps. Its saved values feed kcom = 6.
            qrkv = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01) : ksvpl = ksvpln : Call jnnj()
            qrdv = ksvpl / 10 : kot = 1
            If qrkn <> 0 Then
                If qrkn <> qrkv Then qrkv = qrkn
                Call rastre()
            Else
                If qrkn = 0 Then qrkn = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                qrkv = qrkn
                If ksvplv <> -1 Then Call rastre()
                qrkn = 0 : qrkv = 0
            End If
            qrdn1 = qrdn : qrkn1 = qrkn
        End If
        If kcom = 6 And Strings.Left(Command(), 5) = "svaya" Then
            If ks77 = 1 Then Call jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1  'ндм-е верх.
            ' kcom = 6 pairs with kcom = 5 the same way that 4 pairs with 3.
            qrkv = qrkn1 : qrdv = qrdn1 : kot = 1
            If qrkn <> 0 Then
                If qrkn < 0 Then qrkn = Math.Abs(qrkn) : Call rastre() : qrkn *= -1 Else Call rastre()
            Else
                qrkn = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01) : qrkv = qrkn : Call rastre() : qrkn = 0 : qrkv = 0 ' аrм-е верх.
            End If
5544:
        End If
        ' qm is reloaded from Text1(17) at the end of the arrangement blocks.
        qm = Val(Text1(17).Text)
        ' Рисунок
77717:  If Text1(8).Visible = True And Val(Text1(8).Text) <> 0 And kfw = 9960 Then ivn = 1 Else ivn = 0
        ' ivn has just been recomputed from the same controls as on entry. Pile runs with
        ' ib_otchet = 0 skip the pictures and go straight to the ndm_sv step at 436.
        If Strings.Left(Command(), 5) = "svaya" And ib_otchet = 0 Then GoTo 436
        ' From here on, the picture steps repeat those of the first path.
        Call redss()
        If ktr <> 1 Then
            On Error GoTo 3993
            My.Computer.Clipboard.Clear()
            On Error GoTo 0
            i = InStr(1, Form3.R1.Text, "схема:")
            Form3.R1.SelectionStart = i + 8 : Form3.R1.SelectionLength = 0
            SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
            On Error GoTo 3993
            My.Computer.Clipboard.Clear()
            On Error GoTo 0
        End If
        If _Toolbar4_Button1.Checked = False Then
            On Error GoTo 3993
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(Image6.Image)
            k_bufer = 0
            While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(Image6.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            End While
            On Error GoTo 0
            kyi = InStr(1, Form3.R1.Text, "Рисунок. Cечение")
            If kyi <> 0 Then Form3.R1.SelectionStart = kyi - 2 : Form3.R1.SelectionLength = 0
            If kyi <> 0 Then SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
        End If
        ' kot is 2 while ris() draws and goes back to 1 after it.
        kot = 2
        i = 0
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = System.Drawing.ColorTranslator.ToOle(Color.Red) Then Text5.BackColor = Color.White : i = 1
        P1.BackColor = Color.White
        ' With ivn = 1, qrshv1 is set equal to qrshn1 before every ris() call.
        If ivn = 1 Then qrshv1 = qrshn1
        If krzv = 1 And ivn = 1 Then krzv = 0 : Call ris() : krzv = 1 Else Call ris()
        If i = 1 Then Text5.BackColor = Color.Red
        kot = 1
        On Error GoTo 3993
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
        k_bufer = 0
        While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        End While
        On Error GoTo 0
        i = InStr(1, Form3.R1.Text, "Рисунок. Cечение")
        Form3.R1.SelectionStart = i - 2 : Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
        sys9 = sys8
        ' A second drawing is made only in standalone runs with dfr checked and Text5 not at OLE
        ' colour 255.
        If dfr.Checked = False Or System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Or Command() <> "" Then GoTo 345
        If ivn = 1 Then qrshv1 = qrshn1
        If krzv = 1 And ivn = 1 Then krzv = 0 : Call ris() : krzv = 1 Else Call ris()
        On Error GoTo 3993
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
        k_bufer = 0
        While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        End While
        On Error GoTo 0
        ' The second drawing goes at the very end of the report, not at a marker.
        i = Len(Form3.R1.Text)
        Form3.R1.SelectionStart = i : Form3.R1.SelectionLength = 0
        SendMessage(Form3.R1.Handle.ToInt32, &H302, 0, 0)
345:    P1.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)   'серым
        ' rntt runs for any nonzero kwall1 and for pile runs, after the pictures.
        If kwall1 <> 0 Or Strings.Left(Command(), 5) = "svaya" Then Call rntt()
436:    If i_ndmx = 1 And (kcom = 2 And iarm_sva = 0 Or kcom <= 2 And iarm_sva = 1) And Strings.Left(Command(), 5) = "svaya" Then
            ' ndm_sv is considered only when i_ndmx is 1 and, for iarm_sva = 0, kcom is 2, or for
            ' iarm_sva = 1, kcom <= 2. kcom here is the value after any advance made before pop().
            b_rezult_ndm = False
            ' Without a report (ib_otchet = 0), i_ndm_otch is set to -1. With iarm_sva = 1,
            ' b_ndm_por is False for kcom 1 and True for kcom 2.
            If ib_otchet = 0 Then i_ndm_otch = -1
            If iarm_sva = 1 And kcom = 1 Then b_ndm_por = False
            If iarm_sva = 1 And kcom = 2 Then b_ndm_por = True

            ' For iarm_sva = 0 both moments must be nonzero. A positive jndm_p also needs both
            ' qea0_cos values to exceed the matching qeax_cos; jndm_p <= 0 skips that test.
            If is2 <= 2 And jndm_mx0 <> 0 And jndm_my <> 0 And iarm_sva = 0 And qea0_cos1 > qeax_cos1 And qea0_cos2 > qeax_cos2 And jndm_p > 0 Then ndm_sv()
            If is2 <= 2 And jndm_mx0 <> 0 And jndm_my <> 0 And iarm_sva = 0 And jndm_p <= 0 Then ndm_sv()
            If is2 > 2 And jndm_mx1 <> 0 And jndm_my <> 0 And iarm_sva = 0 And qea0_cos1 > qeax_cos1 And qea0_cos2 > qeax_cos2 And jndm_p > 0 Then ndm_sv()
            If is2 > 2 And jndm_mx1 <> 0 And jndm_my <> 0 And iarm_sva = 0 And jndm_p <= 0 Then ndm_sv()
            ' For iarm_sva = 1, i_kvbur = 2 always calls ndm_sv, while i_kvbur = 1 needs nonzero
            ' nsvmx and nsvmy.
            If nsvmx <> 0 And nsvmy <> 0 And iarm_sva = 1 And i_kvbur = 1 Then ndm_sv()
            If iarm_sva = 1 And i_kvbur = 2 Then ndm_sv()
        End If
        ' Pile runs without a report end here, before Form3 is shown.
        If Strings.Left(Command(), 5) = "svaya" And ib_otchet = 0 Then Exit Sub
234:    kot = 0
        ' Both paths meet here. kot is reset to 0, and only standalone runs show Form3 and redraw
        ' with ris().
        If Command() = "" Then Form3.Show() : Form3.Activate()
        If Command() = "" And ivn = 0 Then Call ris()
        If Command() = "" And ivn = 1 Then
            If ivn = 1 Then qrshv1 = qrshn1
            If krzv = 1 Then krzv = 0 : Call ris() : krzv = 1 Else Call ris()
        End If
        ' ivn is cleared so that the next click recomputes it.
        ivn = 0
        Exit Sub
3993:
        ' Clipboard errors show this message and Resume Next continues with the statement after
        ' the one that failed, so the report goes on without that image.
        MsgBox("Ошибка доступа к буферу обмена.", 16, "Ошибка")
        Resume Next
    End Sub
End Class
End Namespace
