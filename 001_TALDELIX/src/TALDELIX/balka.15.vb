' Builds the calculation report for a reinforced concrete section in Form3.R1 and inserts pictures
' into it through the clipboard. The mode comes from the command-line string returned by
' Command(): a value starting with "svaya" or "wall", or an empty string for an interactive run.
' kcom gives the current stage and ivn marks the wall case. The method appends headings, input
' forces, section geometry and material values as text, then runs the calculation through
' cmdrasch_Click. It passes bar counts and diameters to rastre in the shared fields qrkn, qrkv,
' qrdn and qrdv, and for piles it may call ndm_sv. kot is a shared mode flag (1 for normal report
' writing, 4 during the load lookups, 2 while ris draws in the second path, 0 when finished);
' pictures are pasted at a caret found by searching the text for a heading.
Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' There are two main paths. When errtg is checked and ivn = 0, report lines are appended
    ''' without a kot check. Otherwise most lines need kot = 1, and the pile, wall and plate stages
    ''' set up reinforcement for rastre and may go on to ndm_sv. Both paths meet in the shared tail
    ''' after End If, which shows Form3 for interactive runs and draws with ris.
    ''' </summary>
    Public Sub ere_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ere.Click
        ' ivn = 1 marks the wall case: Text1(8) must be visible and hold a non-zero number, and
        ' kfw must equal 9960; any other combination gives ivn = 0. The same test is repeated at
        ' aw12, and ivn is cleared before the normal exit.
        If Text1(8).Visible = True And Val(Text1(8).Text) <> 0 And kfw = 9960 Then 'Wall (стена)
            ivn = 1
        Else
            ivn = 0
        End If
        Dim oo As String
        Dim d As Integer
        Dim stroka As String
        Dim deltastr As Short
        Dim ik As Short
        Dim i As Short

        ' With no command-line arguments, Combo1(1) hidden and no wall case, ere1 produces the
        ' report instead. The Ch3 and Ch4 check states are saved as 0/1 before that call and put
        ' back afterwards, so anything ere1 does to those boxes is undone before leaving.
        If Combo1(1).Visible = False And Command() = "" And ivn = 0 Then
            Dim ch3x As Short, ch4x As Short

            If Ch3.Checked = False Then ch3x = 0 Else ch3x = 1
            If Ch4.Checked = False Then ch4x = 0 Else ch4x = 1
            ere1()
            If ch3x = 0 Then Ch3.Checked = False Else Ch3.Checked = True
            If ch4x = 0 Then Ch4.Checked = False Else Ch4.Checked = True

            Exit Sub

        End If
        ' Form3.R1 is emptied on every run, so each report starts from blank text. kot = 1 is set
        ' so that the kot-guarded lines in the second path get written.
        If b_otchet = True Then
            TALDELIX.Form3.R1.Text = ""     'Очистка текстового поля при каждом печати
            kot = 1
        Else
            TALDELIX.Form3.R1.Text = ""     'Очистка текстового поля при каждом печати
            kot = 1
        End If
        ' First path: errtg is checked and there is no wall case. In this path text is appended
        ' without looking at kot, and sys9 takes the value of sys8 here and again at several
        ' points below.
        If errtg.Checked And ivn = 0 Then
            sys9 = sys8
            If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then
                If iarm_sva = 0 Then
                    ' In VB And binds tighter than Or, so this reads (iarm_sva = 0 And izgib = 0
                    ' And kcom <= 2) Or iarm_sva <> 0. Inside this block iarm_sva is 0, so the
                    ' column headings are skipped only when izgib = 0, kcom <= 2 and qdsvn > 0 in
                    ' pile mode.
                    If (iarm_sva = 0 And izgib = 0 And kcom <= 2 Or iarm_sva <> 0) And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And qdsvn > 0 Then
                        GoTo rtgb
                    End If
                    ' kcom picks the direction (0 for Mx, 1 for My) and the sign of qdsvn picks
                    ' the heading kind: qdsvn >= 0 writes the bending heading and a negative value
                    ' the tension heading. For kcom = 0 and qdsvn = -500, only the third of these
                    ' lines matches.
                    If kcom = 0 And qdsvn >= 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет подколонника на Мх (как изгибаемого элемента) >>" & vbCrLf & vbCrLf
                    If kcom = 1 And qdsvn >= 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет подколонника на Мy (как изгибаемого элемента) >>" & vbCrLf & vbCrLf
                    If kcom = 0 And qdsvn < 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет подколонника на Мх (как растянутого элемента) >>" & vbCrLf & vbCrLf
                    If kcom = 1 And qdsvn < 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет подколонника на Мy (как растянутого элемента) >>" & vbCrLf & vbCrLf
                Else
                    ' With iarm_sva <> 0 the same kcom/sign split selects the pile headings, kcom
                    ' = 0 for Nmax and kcom = 1 for Nmin.
                    If kcom = 0 And qdsvn >= 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет сваи на Nmax (как изгибаемого элемента) >>" & vbCrLf & vbCrLf
                    If kcom = 1 And qdsvn >= 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет сваи на Nmin (как изгибаемого элемента) >>" & vbCrLf & vbCrLf
                    If kcom = 0 And qdsvn < 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет сваи на Nmax (как растянутого элемента) >>" & vbCrLf & vbCrLf
                    If kcom = 1 And qdsvn < 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет сваи на Nmin (как растянутого элемента) >>" & vbCrLf & vbCrLf

                End If
' Reached both by the jump above and by falling through. kcom values 2 to 5 add the plate mesh
' heading (upper or lower mesh, Mx or My); kcom 0 and 1 add nothing here.
rtgb:           '30316
                If kcom = 2 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты верхняя сетка Мх >>" & vbCrLf & vbCrLf
                If kcom = 3 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты нижняя сетка Мх >>" & vbCrLf & vbCrLf
                If kcom = 4 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты верхняя сетка Мy >>" & vbCrLf & vbCrLf
                If kcom = 5 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты нижняя сетка Мy >>" & vbCrLf & vbCrLf
            End If
                ' The input block always opens with this line. The element name from Command4 is
                ' added only for interactive runs without arguments.
                TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Исходные данные:" & vbCrLf
                If Command() = "" Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Конструктивный элемент - " + Command4.Text & vbCrLf 'Конструктивный элемент подколонник,стена
                ' ktr = 1 writes force input taken straight from the text boxes (moment from
                ' Text1(17), shears from Text1(16) and Text1(26)). Any other value writes the span
                ' and the design load instead.
                If ktr = 1 Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетный момент М=" + Text1(17).Text + "кг*см" & vbCrLf

                    If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom <= 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная вертикальная сила N = " + Format(qdsvn, "0") + "кг" & vbCrLf
                    ' Plate meshes skip the shear lines: kcom 3 and 5 always, kcom 2 and 4 only
                    ' when Text1(16) holds a negative number. The jump goes straight to the
                    ' section description at rtr.
                    If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And (kcom = 3 Or kcom = 5 Or (kcom = 2 And Val(Text1(16).Text) < 0) Or (kcom = 4 And Val(Text1(16).Text) < 0)) Then
                        GoTo rtr
                    End If
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Поперечная сила на опоре Qмах=" + Text1(16).Text + "кг" & vbCrLf

                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "МАХ поперечная сила на расстоянии не менее h0 от опоры Q=" + Text1(26).Text + "кг" & vbCrLf
                    ' With Op6(0) checked, Text1(27) holds a distance C, optionally followed by a
                    ' slash and a force Q1. Otherwise Text1(27) is read as a distributed load q.
                    If Op6(0).Checked = True Then

                        ' Val stops at the first character that cannot belong to a number, so for
                        ' "45/1200" C prints as 45.0.
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Привязка до силы Q1 С=" + Format(Val(Text1(27).Text), "0.0") + "см" & vbCrLf
                        stroka = Text1(27).Text
                        ' Characters are stripped from the front one at a time, up to and
                        ' including the first slash, leaving the text after it. For example,
                        ' "45/1200" loses '4' and '5', then the slash, leaving "1200", which
                        ' prints as Q1 = 1200 кг. For "45/" nothing is left, Val gives 0 and the
                        ' "not set" line is written.
                        If InStr(stroka, "/") Then
                            deltastr = Len(stroka)
                            For ik = 1 To deltastr
                                If Microsoft.VisualBasic.Left(stroka, 1) = "/" Then
                                    stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1)
                                    Exit For
                                End If

                                stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1)

                            Next

                            If Val(stroka) = 0 Then GoTo aq56
                            GoTo aq57

                        End If
' Reached by falling through when Text1(27) has no slash, as well as when the value after the
' slash is 0. Either way the message is written and control jumps to fg, skipping the section,
' material, calculation and picture parts of the report.
aq56:                 '567
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная поперечная сила на расстоянии С от опоры Q1 не задана!" & vbCrLf
                        GoTo fg

aq57:
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная поперечная сила на расстоянии С от опоры Q1 = " + Format(Val(stroka), "0") + "кг" & vbCrLf
                    Else
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Распределенная нагрузка q = " + Format(Val(Text1(27).Text), "0.0") + "кг/м" & vbCrLf

                    End If
                Else

                    ' The span L is printed as typed in Text1(2). For the load, kot is set to 4
                    ' while cmdrasch_Click runs and back to 1 afterwards; q is printed right after
                    ' that call.
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная схема:" & vbCrLf & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетный пролет L = " + Text1(2).Text + "м" & vbCrLf & vbCrLf

                    ' krs = 4 prints two loads, q as q1 and q55 as q2. Every other krs value
                    ' prints q alone.
                    If krs <> 4 Then
                        kot = 4
                        cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
                        kot = 1

                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная нагрузка q = " + Format(q, "0.0####") + "кг/м" & vbCrLf & vbCrLf
                    Else
                        kot = 4
                        cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
                        kot = 1
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная нагрузка q1 = " + Format(q, "0.0####") + "кг/м" & vbCrLf & vbCrLf

                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная нагрузка q2 = " + Format(q55, "0.0####") + "кг/м" & vbCrLf & vbCrLf
                    End If

                    sys9 = sys8
                End If

' Section block. The heading written here is later located with InStr to place the pictures, so
' the search strings below must match it character for character.
rtr:             '1566
                TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Рисунок. Cечение" & vbCrLf & vbCrLf
                TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота сечения h = " + Format(Val(Text1(0).Text), "0.000") + "м" & vbCrLf
                TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина сечения b = " + Format(Val(Text1(1).Text), "0.000") + "м" & vbCrLf
                ' Toolbar4 buttons 2 to 4 add flange and rib sizes for the chosen section shape.
                ' jb and jb_ are divided by 100 before being printed in metres, so jb = 40 shows
                ' as 0.400.
                If _Toolbar4_Button2.Checked Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота нижней полки h1 = " + Format(Val(Text1(22).Text), "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина нижней полки b1 = " + Format(jb / 100, "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина верхней полки b'(bf) = " + Format(jb_ / 100, "0.000") + "м" & vbCrLf
                End If
                If _Toolbar4_Button3.Checked Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина верхней полки b'(bf) = " + Format(jb_ / 100, "0.000") + "м" & vbCrLf
                End If
                If _Toolbar4_Button4.Checked Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина нижней полки b1 = " + Format(jb / 100, "0.000") + "м" & vbCrLf
                End If
                ' qdsvl is printed as the column height when iarm_sva = 0 and kcom <= 1, and as
                ' the reduced pile length whenever iarm_sva <> 0.
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then
                    If iarm_sva = 0 And kcom <= 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота подколонника hог = " + Format(qdsvl, "0") + "cм" & vbCrLf
                    If iarm_sva <> 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Приведенная длина сваи hог = " + Format(qdsvl, "0") + "cм" & vbCrLf
                End If

                ' h0 in centimetres is the height in metres times 100, minus the cover from
                ' Text1(20). For example, h = 0.5 and a = 4 give 50 - 4 = 46.000. With dfr
                ' checked, the upper h0 uses Text1(25) the same way.
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom > 1 Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Значение h0 до арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") + "см" & vbCrLf
                Else
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Значение h0 до нижней арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") + "см" & vbCrLf
                    If dfr.Checked Then
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Значение h0 до верхней арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") + "см" & vbCrLf
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расстояние от грани сечения до оси нижних стержней а = " + Format(Val(Text1(20).Text), "0.0##") + "см" & vbCrLf
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расстояние от грани сечения до оси верхних стержней а' = " + Format(Val(Text1(25).Text), "0.0##") + "см" & vbCrLf
                    End If
                End If
rtg:            '1577
                TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Материал: " & vbCrLf
                ' Each single-line If carries two statements joined by a colon, so both the
                ' resistance line and the bar line depend on the condition. kchr (kchs) must be
                ' above -1. The diameter is read from kd at index kchr + 1 (kchs + 1), so a
                ' selection of 0 reads kd(1).
                If dfr.Checked And kchr > -1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетное сопротивление стали Rs = " + Combo2.Text + "кг/см2" & vbCrLf : TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Нижние стержни - " + Format(Val(krst.Text), "0.0") + "шт. d" + Str(kd(kchr + 1)) + vbCrLf
                If hkdj.Checked And kchs > -1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетное сопротивление стали Rsc = " + Combo3.Text + "кг/см2" & vbCrLf : TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Верхние стержни - " + Format(Val(ksst.Text), "0.0") + "шт. d" + Str(kd(kchs + 1)) + vbCrLf
                If mnvrprt.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Модуль упругости арматуры Es = " + Format(les, "0") + "кг/см2" & vbCrLf
                ' Stirrup data. A bar line is printed only for a diameter whose option (a6, a8,
                ' a10, a12) is checked, and every one of these lines also needs efrf1 checked.
                If efr.Checked Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетное сопротивление арматуры Rsw=" + Combo4.Text + "кг/см2" & vbCrLf
                    If a6.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=6мм" & vbCrLf
                    If a8.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=8мм" & vbCrLf
                    If a10.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=10мм" & vbCrLf
                    If a12.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=12мм" & vbCrLf
                    If efrf1.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Шаг хомутов Sw=" + Text1(12).Text + "см" & vbCrLf
                    If efrf1.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Площадь сечения хомутов Аsw=" + Text1(14).Text + "см2" & vbCrLf
                End If
                ' Items 1 to 16 of m are echoed by their text when checked; index 0 is never
                ' visited.
                For i = 1 To 16
                    If m(i).Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + m(i).Text & vbCrLf
                Next i
                TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Rb = " + Text1(5).Text + "кг/см2" & vbCrLf
                TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Rbt = " + Text1(6).Text + "кг/см2" & vbCrLf

                ' less_ runs before ktra is tested, so the Rbt = 0 note depends on the value ktra
                ' has after that call.
                less_()
                If ktra = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & vbCrLf

                If Command() = "" Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Коэффициент условий работы бетона yb=" + Format(Val(kur.Text), "0.0") + vbCrLf

                If mnvrprt.Checked Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Начальный модуль упругости бетона Eb=" + Text20.Text + "кг/см2" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Rbt,ser = " + Text21.Text + "кг/см2" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Rb,ser = " + Text22.Text + "кг/см2" & vbCrLf
                End If
                ' sfrm3 keeps a copy of the report text as it stands before the main calculation.
                ' cmdrasch_Click then runs with kot = 1, unlike the load lookups above, which run
                ' it with kot = 4.
                sys9 = sys8
                sfrm3 = TALDELIX.Form3.R1.Text
                cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs()) 'РАСЧЕТ ОСНОВНОЙ ЧАСТИ'

                ' For wall and pile modes with mnvrprt checked, rastre receives the bar counts
                ' (qrkn lower, qrkv upper) and diameters (qrdn, qrdv). Diameters come from ksvpl
                ' after jnnj, divided by 10, so ksvpl = 120 gives 12. rastre runs only when qrkn
                ' is not 0.
                If (Microsoft.VisualBasic.Left(Command(), 4) = "wall" Or Microsoft.VisualBasic.Left(Command(), 5) = "svaya") And mnvrprt.Checked Then

                    If Microsoft.VisualBasic.Left(Command(), 4) = "wall" Then
                        ' In wall mode jnnj runs twice: first with ksvpl_ for the lower diameter,
                        ' then with ksvpl1_ for the upper one. The upper count is copied from the
                        ' lower count.
                        ksvpl = ksvpl_ : jnnj() : qrdn = ksvpl / 10
                        ksvpl = ksvpl1_ : jnnj() : qrdv = ksvpl / 10
                        qrkv = qrkn
                        If qrkn <> 0 Then rastre()
                    End If

                    ' With ks77 = 1, jnnj supplies both diameter and count, applied alike to top
                    ' and bottom. With ks77 = 0, the lower values are copied to the upper ones.
                    If kcom = 1 Then
                        If ks77 = 1 Then : jnnj() : qrdv = ksvpl / 10 : qrdn = ksvpl / 10 : qrkv = ksvpl1 : qrkn = ksvpl1 : kot = 1 : End If
                        If ks77 = 0 Then qrkv = qrkn : qrdv = qrdn
                        If qrkn <> 0 Then rastre()
                    End If
                    If kcom = 2 Then
                        If ks77 = 1 Then : jnnj() : qrdv = ksvpl / 10 : qrdn = ksvpl / 10 : qrkv = ksvpl1 : qrkn = ksvpl1 : kot = 1 : End If
                        If ks77 = 0 Then qrkv = qrkn : qrdv = qrdn
                        If qrkn <> 0 Then rastre()
                    End If
                    If kcom = 3 Then
                        If ks77 = 1 Then jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1
                        ' Upper bar count across the width: the width in cm minus twice qdsvzs,
                        ' divided by shp, times 10, plus 1.01, truncated by Fix. For b = 1.0 m,
                        ' qdsvzs = 5 and shp = 200 this gives (100 - 10) / 200 * 10 = 4.5, plus
                        ' 1.01 = 5.51, so 5 bars. The extra 0.01 keeps a result lying a hair below
                        ' a whole number from losing a bar.
                        qrkv = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                        ksvpl = ksvpln : jnnj() : qrdv = ksvpl / 10
                        kot = 1
                        If qrkn <> 0 Then rastre()
                        ' The lower diameter and count are kept in qrdn1/qrkn1 so that the
                        ' following stage (kcom = 4 after 3, kcom = 6 after 5) can use them as its
                        ' upper values. That stage depends on this one having run first.
                        qrdn1 = qrdn : qrkn1 = qrkn
                    End If
                    If kcom = 4 Then
                        If ks77 = 1 Then jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1
                        qrkv = qrkn1
                        qrdv = qrdn1
                        kot = 1
                        If qrkn <> 0 Then rastre()
                    End If
                    If kcom = 5 Then
                        If ks77 = 1 Then jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1
                        qrkv = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                        ksvpl = ksvpln : jnnj() : qrdv = ksvpl / 10
                        kot = 1
                        If qrkn <> 0 Then rastre()
                        qrdn1 = qrdn : qrkn1 = qrkn
                    End If

                    If kcom = 6 Then
                        If ks77 = 1 Then jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1
                        qrkv = qrkn1 : qrdv = qrdn1
                        kot = 1
                        If qrkn <> 0 Then rastre()
                    End If

                    ' qm is refreshed from Text1(17) after the reinforcement steps.
                    qm = Val(Text1(17).Text)
                End If
                redss()

                ' When ktr = 1 no scheme heading was written, so the insertion at "схема:" is
                ' skipped. SendMessage with &H302 sends the Windows WM_PASTE message, which makes
                ' the control insert the clipboard content at its caret.
                If ktr = 1 Then GoTo rt
                ' On Error GoTo ii sends any clipboard exception to the handler at the end of the
                ' method. On Error GoTo 0 switches that off again right after each clipboard call.
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                On Error GoTo 0
                ' InStr returns a 1-based position, or 0 when the text is absent, while
                ' SelectionStart counts from 0. The caret is placed 8 characters past the match
                ' position.
                d = InStr(1, (TALDELIX.Form3.R1.Text), "схема:")
                TALDELIX.Form3.R1.SelectionStart = d + 8
                TALDELIX.Form3.R1.SelectionLength = 0
                Dim iR As Integer
                iR = TALDELIX.Form3.R1.Handle.ToInt32
                SendMessage(iR, &H302, 0, 0)
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                On Error GoTo 0
rt:
                ' Toolbar4 button 1 turns off only this first picture; the section drawing made by
                ' ris below is still inserted.
                If _Toolbar4_Button1.Checked = True Then GoTo sled 'не делать рисунки

                ' Image6.Image is put on the clipboard, and the loop retries while the clipboard
                ' reports no image. Each retry sets the image again, and on the third retry bufer
                ' is called, after which the loop ends because k_bufer is no longer below 3. At
                ' most four SetImage calls are made.
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image6.Image)
                k_bufer = 0
                While k_bufer < 3 And Not (My.Computer.Clipboard.ContainsImage)
                    My.Computer.Clipboard.SetImage(Image6.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While
                On Error GoTo 0
                ' d - 2 turns the 1-based match into a 0-based caret one character before the
                ' heading, so the picture goes in just above it. Nothing is pasted when the
                ' heading is not found.
                d = InStr(1, (TALDELIX.Form3.R1.Text), "Рисунок. Cечение")
                If d <> 0 Then TALDELIX.Form3.R1.SelectionStart = d - 2
                If d <> 0 Then TALDELIX.Form3.R1.SelectionLength = 0
                If d <> 0 Then
                    Dim iRr As Integer
                    iRr = TALDELIX.Form3.R1.Handle.ToInt32
                    SendMessage(iRr, &H302, 0, 0)
                End If

sled:
                ' Around ris, P1's background is set to white and a red Text5 background is
                ' switched to white; d is reused as a flag to restore the red afterwards. When
                ' krzv = 1 and ivn = 1, krzv is cleared for the duration of ris and then set back
                ' to 1.
                P1.BackColor = System.Drawing.Color.White
                d = 0
                If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) Then Text5.BackColor = System.Drawing.Color.White : d = 1
                If krzv = 1 And ivn = 1 Then
                    krzv = 0
                    ris()
                    krzv = 1
                Else
                    ris()
                End If
                If d = 1 Then Text5.BackColor = System.Drawing.Color.Red
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = 0  '22 08
                While k_bufer < 3 And Not (My.Computer.Clipboard.ContainsImage)
                    My.Computer.Clipboard.SetImage(P1.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While
                On Error GoTo 0

                ' The drawn image from P1 is pasted at the same place, above the section heading.
                ' The P1 background is then set back with the OLE color &H8000000F.
                d = InStr(1, (TALDELIX.Form3.R1.Text), "Рисунок. Cечение")
                TALDELIX.Form3.R1.SelectionStart = d - 2
                TALDELIX.Form3.R1.SelectionLength = 0
                Dim iRrr As Integer
                iRrr = TALDELIX.Form3.R1.Handle.ToInt32
                SendMessage(iRrr, &H302, 0, 0)
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                On Error GoTo 0
                P1.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
' fg is also the target when the force Q1 is missing, in either path. In pile mode rntt runs from
' here.
fg:

                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then rntt()
            Else


                ' Second path, taken when errtg is unchecked or the wall case holds; most lines
                ' here are written only while kot = 1. The headings use the same tests as the
                ' first path, with ivn = 1 treated like pile mode, plus a tension heading for the
                ' wall case with a negative qdsvn.
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Or ivn = 1 Then
                    If iarm_sva = 0 Then
                        ' Same precedence as in the first path: within iarm_sva = 0, this jumps to
                        ' rte when izgib = 0, kcom <= 2 and qdsvn > 0, in pile mode or the wall
                        ' case.
                        If (iarm_sva = 0 And izgib = 0 And kcom <= 2 Or iarm_sva <> 0) And (Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Or ivn = 1) And qdsvn > 0 Then
                            GoTo rte
                        End If

                        If kot = 1 Then
                            If kcom = 0 And qdsvn >= 0 And ivn = 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет подколонника на Мх (как изгибаемого элемента) >>" & vbCrLf & vbCrLf
                            If kcom = 1 And qdsvn >= 0 And ivn = 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет подколонника на Мy (как изгибаемого элемента) >>" & vbCrLf & vbCrLf
                            If kcom = 0 And qdsvn < 0 And ivn = 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет подколонника на Мх (как растянутого элемента) >>" & vbCrLf & vbCrLf
                            If kcom = 1 And qdsvn < 0 And ivn = 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет подколонника на Мy (как растянутого элемента) >>" & vbCrLf & vbCrLf
                            If qdsvn < 0 And ivn = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет растянутого элемента >>" & vbCrLf & vbCrLf
                        End If
                    Else
                        GoTo rte
                    End If
rte:                '30317
                    ' For a pile with i_kvbur = 2 and iarm_sva = 1, the headings describe an
                    ' eccentrically loaded element, chosen by kcom and the sign of qdsvn as
                    ' before.
                    If i_kvbur = 2 And iarm_sva = 1 And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then
                        If kot = 1 Then
                            If kcom = 0 And qdsvn >= 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет сваи на Nmax (как внецентренно сжатого элемента) >>" & vbCrLf & vbCrLf
                            If kcom = 1 And qdsvn >= 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет сваи на Nmin (как внецентренно сжатого элемента) >>" & vbCrLf & vbCrLf
                            If kcom = 0 And qdsvn < 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет сваи на Nmax (как внецентренно растянутого элемента) >>" & vbCrLf & vbCrLf
                            If kcom = 1 And qdsvn < 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет сваи на Nmin (как внецентренно растянутого элемента) >>" & vbCrLf & vbCrLf
                        End If
                    End If
                    If kot = 1 Then
                        If kcom = 2 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты верхняя сетка Мх >>" & vbCrLf & vbCrLf
                        If kcom = 3 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты нижняя сетка Мх >>" & vbCrLf & vbCrLf
                        If kcom = 4 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты верхняя сетка Мy >>" & vbCrLf & vbCrLf
                        If kcom = 5 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты нижняя сетка Мy >>" & vbCrLf & vbCrLf
                    End If
                End If
                ' In wall mode kwall values 1 to 5 name the mesh S1 to S5; other values add no
                ' heading.
                If Microsoft.VisualBasic.Left(Command(), 4) = "wall" Then
                    If kwall = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты сетка S1 >>" & vbCrLf & vbCrLf
                    If kwall = 2 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты сетка S2 >>" & vbCrLf & vbCrLf
                    If kwall = 3 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты сетка S3 >>" & vbCrLf & vbCrLf
                    If kwall = 4 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты сетка S4 >>" & vbCrLf & vbCrLf
                    If kwall = 5 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "<< Расчет плиты сетка S5 >>" & vbCrLf & vbCrLf
                End If
                If kot = 1 Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Исходные данные:" & vbCrLf

                End If

                If Command() = "" Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Конструктивный элемент - " + Command4.Text & vbCrLf 'Конструктивный элемент подколонник,стена
                If ktr = 1 Then
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетный момент М=" + Text1(17).Text + "кг*см" & vbCrLf
                    ' And binds before Or, so the force line is written for kwall1 = 1, for pile
                    ' mode with kcom <= 1, or for the wall case. Without arguments qdsvn is
                    ' Text1(8) times 1000, so 12.5 becomes 12500 and prints as 12500 кг.
                    If kwall1 = 1 Or Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom <= 1 Or ivn = 1 Then
                        If Command() = "" Then qdsvn = Val(Text1(8).Text) * 1000
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная продольная сила N = " + Format(qdsvn, "0") + "кг" & vbCrLf
                    End If
                    ' Any non-zero kwall1 skips the shear lines, as do the plate stages already
                    ' skipped in the first path.
                    If kwall1 <> 0 Or Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And (kcom = 3 Or kcom = 5 Or (kcom = 2 And Val(Text1(16).Text) < 0) Or (kcom = 4 And Val(Text1(16).Text) < 0)) Then
                        GoTo rtr3
                    End If
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Поперечная сила на опоре Qмах=" + Text1(16).Text + "кг" & vbCrLf
                    sys9 = sys8
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "МАХ поперечная сила на расстоянии не менее h0 от опоры Q=" + Text1(26).Text + "кг" & vbCrLf
                    If Op6(0).Checked = True Then
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Привязка до силы Q1 С=" + Format(Val(Text1(27).Text), "0.0") + "см" & vbCrLf
                        stroka = Text1(27).Text
                        If InStr(stroka, "/") Then
                            deltastr = Len(stroka)
                            For ik = 1 To deltastr
                                ' Same slash parsing as in the first path, written on one line.
                                ' The colon keeps Exit For inside the Then part, and the Else part
                                ' drops one character and continues the loop.
                                If Microsoft.VisualBasic.Left(stroka, 1) = "/" Then stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1) : Exit For Else stroka = Microsoft.VisualBasic.Right(stroka, Len(stroka) - 1)
                            Next
                            If Val(stroka) = 0 Then GoTo aq55 Else GoTo aq66
                        End If
' Without a slash, or with 0 after it, control lands here and jumps to fg in the first path's
' tail. The section, material, calculation and picture parts of this report are then not produced.
aq55:                 '5677
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная поперечная сила на расстоянии С от опоры Q1 не задана!" & vbCrLf
                        GoTo fg
aq66:
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная поперечная сила на расстоянии С от опоры Q1=" + Format(Val(stroka), "0") + "кг" & vbCrLf
                    Else
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Распределенная нагрузка q=" + Format(Val(Text1(27).Text), "0.0") + "кг/м" & vbCrLf

                    End If
                Else
                    ' The span and design load are written here without a kot check, using the
                    ' same kot = 4 call of cmdrasch_Click as the first path.
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная схема:" & vbCrLf & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетный пролет L=" + Text1(2).Text + "м" & vbCrLf & vbCrLf

                    If krs <> 4 Then
                        kot = 4
                        cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
                        kot = 1

                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная нагрузка q=" + Format(q, "0.0####") + "кг/м" & vbCrLf & vbCrLf
                    Else
                        kot = 4
                        cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
                        kot = 1
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная нагрузка q1=" + Format(q, "0.0####") + "кг/м" & vbCrLf & vbCrLf

                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетная нагрузка q2=" + Format(q55, "0.0####") + "кг/м" & vbCrLf & vbCrLf
                    End If
                End If
rtr3:           '156
                ' Unlike the first path, this heading starts with a blank line. The picture
                ' searches further down rely on the heading text itself.
                If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + vbCrLf & "Рисунок. Cечение" & vbCrLf & vbCrLf
                If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота сечения h=" + Format(Val(Text1(0).Text), "0.000") + "м" & vbCrLf
                sys9 = sys8
                If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина сечения b=" + Format(Val(Text1(1).Text), "0.000") + "м" & vbCrLf
                If _Toolbar4_Button2.Checked Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота нижней полки h1 = " + Format(Val(Text1(22).Text), "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина нижней полки b1 = " + Format(jb / 100, "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина верхней полки b'(bf) = " + Format(jb_ / 100, "0.000") + "м" & vbCrLf
                End If
                If _Toolbar4_Button3.Checked Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина верхней полки b'(bf) = " + Format(jb_ / 100, "0.000") + "м" & vbCrLf
                End If
                If _Toolbar4_Button4.Checked Then
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота ребра h0 (hr) = " + Format(Val(Text1(23).Text), "0.000") + "м" & vbCrLf
                    TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Ширина нижней полки b1 = " + Format(jb / 100, "0.000") + "м" & vbCrLf
                End If
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
                    ' Note for bored piles: the round section is treated as a square of side 1.77
                    ' R, so R = 30 cm gives h = b = 53.1 cm.
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + vbCrLf + "При расчете буронабивной сваи на трещинообразование и на действие поперечной силы" & vbCrLf + "сечения принимаем квадратным с размерами h = b = 1.77*R, где R - радиус сечения сваи" + vbCrLf
                End If
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then
                    If kot = 1 Then
                        If iarm_sva = 0 And kcom <= 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота подколонника hог = " + Format(qdsvl, "0") + "cм" & vbCrLf
                        If iarm_sva <> 0 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Приведенная длина сваи hог = " + Format(qdsvl, "0") + "cм" & vbCrLf
                    End If
                End If
                ' For walls with kwall1 = 1, qdsvl is printed as the wall height above the slab
                ' part.
                If Microsoft.VisualBasic.Left(Command(), 4) = "wall" And kwall1 = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Высота стены от плитной части hог = " + Format(qdsvl, "0") + "cм" & vbCrLf
                If ivn = 1 Then
                    ' For the wall case the element length is the span from Text1(2) in
                    ' centimetres, so 3.2 becomes 320 cm.
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Длина элемента hог = " + Format(Val(Text1(2).Text) * 100, "0") + "cм" & vbCrLf
                End If
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom > 1 Then
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Значение h0 до арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") + "см" & vbCrLf
                Else
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Значение h0 до нижней арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") + "см" & vbCrLf
                    If dfr.Checked Then
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Значение h0 до верхней арматуры h0 = " + Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") + "см" & vbCrLf
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расстояние от грани сечения до оси нижних стержней а=" + Format(Val(Text1(20).Text), "0.0##") + "см" & vbCrLf
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расстояние от грани сечения до оси верхних стержней а'=" + Format(Val(Text1(25).Text), "0.0##") + "см" & vbCrLf
                    End If
                End If
rtg1:           '157
                If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Материал: " & vbCrLf
                ' Unlike the first path, Rs and Rsc are written whenever dfr is checked, and no
                ' bar-count lines follow them.
                If dfr.Checked Then
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетное сопротивление стали Rs=" + Combo2.Text + "кг/см2" & vbCrLf
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетное сопротивление стали Rsc=" + Combo3.Text + "кг/см2" & vbCrLf
                End If
                If mnvrprt.Checked Then
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Модуль упругости арматуры Es = " + Format(les, "0") + "кг/см2" & vbCrLf
                End If
                If efr.Checked Then

                    If kot = 1 Then
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Расчетное сопротивление арматуры Rsw=" + Combo4.Text + "кг/см2" & vbCrLf
                        If a6.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=6мм" & vbCrLf
                        If a8.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=8мм" & vbCrLf
                        If a10.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=10мм" & vbCrLf
                        If a12.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "В сечении стержней - " + Format(Val(Text1(21).Text), "0") + "шт. d=12мм" & vbCrLf


                        If efrf1.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Шаг хомутов Sw=" + Text1(12).Text + "см" & vbCrLf
                        If efrf1.Checked And efrf1.Checked Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Площадь сечения хомутов Аsw=" + Text1(14).Text + "см2" & vbCrLf
                    End If
                End If
                ' The m items are echoed only for interactive runs outside the wall case.
                For i = 1 To 16
                    If m(i).Checked = True And Command() = "" And ivn = 0 Then
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + m(i).Text & vbCrLf
                    End If
                Next i
                If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Rb=" + Text1(5).Text + "кг/см2" & vbCrLf
                If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Rbt=" + Text1(6).Text + "кг/см2" & vbCrLf

                less_()
                ' Nested single-line Ifs: the Rbt = 0 note needs both ktra = 1 after less_ and kot
                ' = 1.
                If ktra = 1 Then If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & vbCrLf

                If Command() = "" Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Коэффициент условий работы бетона yb=" + Format(Val(kur.Text), "0.0") + vbCrLf
                ' Bored piles also print yb3 = 0,85. When nysb_ differs from 1, they also print
                ' the additional factor Y'cb taken from nysb_.
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Коэффициент условий работы бетона yb3 = 0,85" & vbCrLf
                    If nysb_ <> 1 Then
                        If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Дополнительный коэффициент условий работы бетона Y'cb = " + Format(nysb_, "0.0") & vbCrLf
                    End If

                End If
                If mnvrprt.Checked Then
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Начальный модуль упругости бетона Eb=" + Text20.Text + "кг/см2" & vbCrLf
                    If kot = 1 Then TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Rbt,ser = " + Text21.Text + "кг/см2" & vbCrLf
                    If kot = 1 Then
                        TALDELIX.Form3.R1.Text = TALDELIX.Form3.R1.Text + "Rb,ser = " + Text22.Text + "кг/см2" & vbCrLf
                    End If
                End If
                ' Snapshot of the report before the calculation, as in the first path.
                sfrm3 = TALDELIX.Form3.R1.Text
                ' For bored pile stages up to kcom = 2, the inputs for pop are loaded into shared
                ' fields in place of a cmdrasch_Click run. Both diameters come from i_bur_diam_ndm
                ' / 10, and both counts from i_bur_kol_ndm / 4 + 1, so 12 bars give 4. Height and
                ' width are converted from metres to centimetres.
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And kcom <= 2 And i_kvbur = 2 And iarm_sva = 1 Then
                    i_ndmx = 1
                    qrdv = i_bur_diam_ndm / 10
                    qrdn = qrdv
                    qh = Val(Text1(0).Text) * 100
                    qh0 = qh - Val(Text1(20).Text)
                    qrkn = i_bur_kol_ndm / 4 + 1
                    qrkv = qrkn
                    qb = Val(Text1(1).Text) * 100
                    qrsw = Val(Text1(13).Text)

                    qm = Val(Text1(17).Text)
                    qra = Val(Combo2.Text)
                    qrb = Val(Text1(5).Text)
                    qrbt = Val(Text1(6).Text)
                    ' qrbt_kopmpozit carries Rbt only when ktra = 1; otherwise it is 0.
                    If ktra = 1 Then qrbt_kopmpozit = qrbt Else qrbt_kopmpozit = 0
                    If qrbt < 0 Then oo = "Значение Rt отрицательное !"
                    ' kcom is advanced before pop runs: 0 becomes 1 and continues at aq10, and 1
                    ' becomes 2 and continues at aq14. With kcom = 2 on entry, neither jump is
                    ' taken and the code below runs.
                    If kcom = 0 Then
                        kcom = 1
                        pop()
                        GoTo aq10
                    End If
                    If kcom = 1 Then kcom = 2 : pop() : GoTo aq14
                Else
                    ' Every other case runs the main calculation.
                    cmdrasch_Click(cmdrasch.Item(1), New System.EventArgs())
                End If

                ' This sets up reinforcement for rastre in wall and pile modes with mnvrprt
                ' checked; ksvpl1 = -333 bypasses all of it and goes to aw12. The labelled blocks
                ' below are entered in order, each guarded by its own kcom or kwall1 test, so
                ' falling through from one to the next is expected.
                If (kwall1 <> 0 Or Microsoft.VisualBasic.Left(Command(), 5) = "svaya") And mnvrprt.Checked And Not ksvpl1 = -333 Then

                    ' And binds before Or, so this is (kcom = 1 in pile mode) or kwall1 = 1 or the
                    ' wall case. With ks77 = 1, jnnj gives diameter and count, and for walls it
                    ' runs a second time with ksvpl_. With ks77 = 0, the lower values already set
                    ' are used from aw3.
                    If kcom = 1 And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Or kwall1 = 1 Or ivn = 1 Then
                        i_ndmx = 1
                        If ks77 = 1 Then
                            jnnj()
                            If kwall1 = 1 Then
                                ksvpl = ksvpl_
                                jnnj()
                            End If
                            qrdv = ksvpl / 10 : qrdn = ksvpl / 10 : qrkv = ksvpl1 : qrkn = ksvpl1
                        Else
                            GoTo aw3
                        End If
                    Else
                        GoTo aw4
                    End If
                Else
                    GoTo aw12
                End If
aq10:           '3238
                kot = 1
aw3:
                ' Entered from aq10, from the ks77 = 0 jump, or by falling through. With ks77 = 0
                ' the upper count and diameter copy the lower ones.
                If ks77 = 0 Then qrkv = qrkn : qrdv = qrdn
                ' When rastre runs, the axial force and the moment are kept for ndm_sv. The moment
                ' in кг*см from Text1(17) is divided by 100000, so 250000 becomes 2.5. With
                ' iarm_sva = 0 it goes to jndm_mx0 for is2 <= 2 and to jndm_mx1 for is2 > 2; with
                ' iarm_sva = 1 it goes to jndm_mx. The counts and diameters used are copied to the
                ' *_ndm fields.
                If qrkn > 0 Then
                    rastre() : jndm_p = qdsvn
                    If iarm_sva = 0 And is2 <= 2 Then jndm_mx0 = (Val(Text1(17).Text) / 100000)
                    If iarm_sva = 0 And is2 > 2 Then jndm_mx1 = (Val(Text1(17).Text) / 100000)
                    If iarm_sva = 1 Then jndm_mx = (Val(Text1(17).Text) / 100000)
                    irkv_ndm = qrkv : irkn_ndm = qrkn : jrdv_ndm = qrdv : jrdn_ndm = qrdn
                Else
                    ' With no computed count, i_ndmx is cleared, which stops ndm_sv at aw9. If
                    ' krst holds a count, rastre runs once with it for top and bottom, and both
                    ' counts go back to 0 afterwards.
                    i_ndmx = 0
                    If Not Val(krst.Text) = 0 Then
                        qrkn = Val(krst.Text)
                        qrkv = qrkn
                        rastre()
                        qrkn = 0
                        qrkv = 0
                    End If
                End If
aw4:
                ' Stage kcom = 2 in pile mode follows the same pattern, with the moment stored in
                ' jndm_my.
                If kcom = 2 And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then
                    If ks77 = 1 Then
                        jnnj() : qrdv = ksvpl / 10 : qrdn = ksvpl / 10 : qrkv = ksvpl1 : qrkn = ksvpl1
                    Else
                        GoTo aw2
                    End If

                Else
                    GoTo aw1
                End If
aq14:           '3239
                kot = 1
aw2:
                If ks77 = 0 Then qrkv = qrkn : qrdv = qrdn
                If qrkn > 0 Then
                    rastre() : jndm_my = (Val(Text1(17).Text) / 100000) : jndm_p = qdsvn
                Else
                    i_ndmx = 0
                    If Not Val(krst.Text) = 0 Then
                        qrkn = Val(krst.Text)
                        qrkv = qrkn
                        rastre()
                        qrkn = 0
                        qrkv = 0
                    End If
                End If
aw1:
                ' Lower mesh stage: kcom = 3 in pile mode, or kwall1 = 2 (And binds before Or).
                ' The upper count comes from the width formula, and the upper diameter from
                ' ksvpln, or from ksvpl1_ for walls. When qrkn is 0, the width formula supplies
                ' both counts, rastre runs unless ksvplv = -1, and both counts are reset to 0.
                If kcom = 3 And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Or kwall1 = 2 Then
                    kwall = kwall : i_ndmx = 0
                    If ks77 = 1 Then jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1
                    qrkv = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                    ksvpl = ksvpln : jnnj()
                    If kwall1 = 2 Then
                        ksvpl = ksvpl1_
                        jnnj()
                    End If
                    qrdv = ksvpl / 10
                    kot = 1
                    If qrkn <> 0 Then
                        ' A non-zero lower count replaces the width-based upper count. For kwall1
                        ' = 2 with ks77 = 0, the upper count is set to 0 before rastre runs.
                        If qrkn <> qrkv Then qrkv = qrkn
                        If kwall1 = 2 And ks77 = 0 Then qrkv = 0
                        rastre()
                    Else
                        If qrkn = 0 Then qrkn = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                        qrkv = qrkn
                        If Not ksvplv = -1 Then rastre()

                        qrkn = 0 : qrkv = 0

                    End If
                    qrdn1 = qrdn : qrkn1 = qrkn
                End If
                ' Stage kcom = 4 takes its upper values from qrkn1/qrdn1, saved by kcom = 3. A
                ' negative lower count is passed to rastre as its absolute value and the sign is
                ' restored afterwards, so -6 is drawn as 6 and kept as -6.
                If kcom = 4 And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then
                    If ks77 = 1 Then jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1
                    qrkv = qrkn1
                    qrdv = qrdn1
                    kot = 1
                    If qrkn <> 0 Then
                        If qrkn < 0 Then
                            qrkn = Math.Abs(qrkn)
                            rastre()
                            qrkn = qrkn * (-1)
                        Else

                            rastre()
                        End If
                    Else
                        ' A zero count falls back to the width formula for this single rastre
                        ' call, then both counts return to 0.
                        qrkn = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                        qrkv = qrkn
                        rastre()
                        qrkn = 0
                        qrkv = 0
                    End If
aw6:

                End If
                ' kcom = 5 repeats the kcom = 3 steps for the other direction and saves
                ' qrdn1/qrkn1 for kcom = 6.
                If kcom = 5 And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then
                    If ks77 = 1 Then jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1
                    qrkv = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                    ksvpl = ksvpln : jnnj() : qrdv = ksvpl / 10
                    kot = 1
                    If qrkn <> 0 Then
                        If qrkn <> qrkv Then qrkv = qrkn
                        rastre()
                    Else
                        If qrkn = 0 Then qrkn = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)
                        qrkv = qrkn
                        If Not ksvplv = -1 Then rastre()
                        qrkn = 0 : qrkv = 0
                    End If
                    qrdn1 = qrdn : qrkn1 = qrkn
                End If

                ' kcom = 6 mirrors kcom = 4, using the values saved by kcom = 5.
                If kcom = 6 And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then
                    If ks77 = 1 Then jnnj() : qrdn = ksvpl / 10 : qrkn = ksvpl1
                    qrkv = qrkn1
                    qrdv = qrdn1
                    kot = 1
                    If qrkn <> 0 Then
                        If qrkn < 0 Then
                            qrkn = Math.Abs(qrkn)
                            rastre()
                            qrkn = qrkn * (-1)
                        Else

                            rastre()
                        End If
                    Else
                        qrkn = Fix((Val(Text1(1).Text) * 100 - 2 * qdsvzs) / Val(shp.Text) * 10 + 1.01)

                        qrkv = qrkn
                        rastre()
                        qrkn = 0
                        qrkv = 0
                    End If
aw8:

                End If
                qm = Val(Text1(17).Text)

aw12:

                ' ivn is recomputed with the same test as at the top of the method, after all the
                ' calls above.
                If Text1(8).Visible = True And Val(Text1(8).Text) <> 0 And kfw = 9960 Then 'Wall (стена)
                    ivn = 1
                Else
                    ivn = 0
                End If
                '02.12
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And ib_otchet = 0 Then GoTo aw9
                ' Reached except in pile mode with ib_otchet = 0, where the line above jumps
                ' straight to aw9 and no pictures are inserted.
                redss()
                If ktr = 1 Then GoTo rt1
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                On Error GoTo 0
                d = InStr(1, (TALDELIX.Form3.R1.Text), "схема:")
                TALDELIX.Form3.R1.SelectionStart = d + 8
                TALDELIX.Form3.R1.SelectionLength = 0
                Dim iR As Integer
                iR = TALDELIX.Form3.R1.Handle.ToInt32
                SendMessage(iR, &H302, 0, 0)
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                On Error GoTo 0
rt1:
                ' Inserts Image6.Image through the clipboard in the same way as the first path,
                ' skipped when Toolbar4 button 1 is checked.
                If _Toolbar4_Button1.Checked = True Then GoTo ww11 'не делать рисунки
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image6.Image)
                k_bufer = 0
                While k_bufer < 3 And Not (My.Computer.Clipboard.ContainsImage)
                    My.Computer.Clipboard.SetImage(Image6.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While
                On Error GoTo 0
                d = InStr(1, (TALDELIX.Form3.R1.Text), "Рисунок. Cечение")
                If d <> 0 Then TALDELIX.Form3.R1.SelectionStart = d - 2
                If d <> 0 Then TALDELIX.Form3.R1.SelectionLength = 0
                If d <> 0 Then
                    Dim iRr As Integer
                    iRr = TALDELIX.Form3.R1.Handle.ToInt32
                    SendMessage(iRr, &H302, 0, 0)
                End If
ww11:

                ' ris runs with kot = 2, and kot goes back to 1 afterwards. For the wall case,
                ' qrshv1 takes the value of qrshn1 before drawing.
                kot = 2
                d = 0
                If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) Then Text5.BackColor = System.Drawing.Color.White : d = 1
                P1.BackColor = System.Drawing.Color.White

                If ivn = 1 Then qrshv1 = qrshn1

                If krzv = 1 And ivn = 1 Then
                    krzv = 0
                    ris()
                    krzv = 1
                Else
                    ris()
                End If
                If d = 1 Then Text5.BackColor = System.Drawing.Color.Red
                kot = 1
                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = 0  '22 08
                While k_bufer < 3 And Not (My.Computer.Clipboard.ContainsImage)
                    My.Computer.Clipboard.SetImage(P1.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While
                On Error GoTo 0

                ' The drawing is pasted above the section heading, like the first picture.
                d = InStr(1, (TALDELIX.Form3.R1.Text), "Рисунок. Cечение")

                TALDELIX.Form3.R1.SelectionStart = d - 2
                TALDELIX.Form3.R1.SelectionLength = 0
                Dim iRrr As Integer
                iRrr = TALDELIX.Form3.R1.Handle.ToInt32
                SendMessage(iRrr, &H302, 0, 0)
                sys9 = sys8

                ' A second drawing is added only for interactive runs with dfr checked and Text5
                ' not red. ToOle of Color.Red is &HFF, so this is the same red test as above
                ' written as a number. The drawing is pasted at the end of the text, because
                ' SelectionStart is set to the full length.
                If Not dfr.Checked Or System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = &HFF Or Command() <> "" Then GoTo dg

                If ivn = 1 Then qrshv1 = qrshn1
                If krzv = 1 And ivn = 1 Then
                    krzv = 0
                    ris()
                    krzv = 1
                Else
                    ris()
                End If

                On Error GoTo ii
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = 0  '22 08
                While k_bufer < 3 And Not (My.Computer.Clipboard.ContainsImage)
                    My.Computer.Clipboard.SetImage(P1.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then bufer()
                End While
                On Error GoTo 0

                d = Len(TALDELIX.Form3.R1.Text)
                TALDELIX.Form3.R1.SelectionStart = d
                TALDELIX.Form3.R1.SelectionLength = 0
                Dim iRrrr As Integer
                iRrrr = TALDELIX.Form3.R1.Handle.ToInt32
                SendMessage(iRrrr, &H302, 0, 0)
dg:
                P1.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)

                ' rntt runs for walls with a non-zero kwall1 and for pile mode.
                If kwall1 <> 0 Or Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then rntt()

aw9:            '436
                ' aw9 decides whether ndm_sv runs. And binds before Or, so this needs i_ndmx = 1
                ' and pile mode, plus either kcom = 2 with iarm_sva = 0 or kcom <= 2 with iarm_sva
                ' = 1. With ib_otchet = 0, i_ndm_otch is set to -1.
                If i_ndmx = 1 And (kcom = 2 And iarm_sva = 0 Or kcom <= 2 And iarm_sva = 1) And Microsoft.VisualBasic.Left(Command(), 5) = "svaya" Then

                    b_rezult_ndm = False
                    If ib_otchet = 0 Then i_ndm_otch = -1

                    ' With iarm_sva = 1, b_ndm_por is false at the kcom = 1 stage and true at kcom
                    ' = 2.
                    If iarm_sva = 1 And kcom = 1 Then b_ndm_por = False
                    If iarm_sva = 1 And kcom = 2 Then b_ndm_por = True

                    ' For iarm_sva = 0, both moments must be non-zero (jndm_mx0 or jndm_mx1 by
                    ' is2, and jndm_my). With jndm_p > 0 both qea0_cos values must also exceed
                    ' their qeax_cos counterparts, while jndm_p <= 0 needs no such check. The four
                    ' conditions exclude each other, so these lines call ndm_sv at most once.
                    If is2 <= 2 And jndm_mx0 <> 0 And jndm_my <> 0 And iarm_sva = 0 And qea0_cos1 > qeax_cos1 And qea0_cos2 > qeax_cos2 And jndm_p > 0 Then ndm_sv()
                    If is2 <= 2 And jndm_mx0 <> 0 And jndm_my <> 0 And iarm_sva = 0 And jndm_p <= 0 Then ndm_sv()
                    If is2 > 2 And jndm_mx1 <> 0 And jndm_my <> 0 And iarm_sva = 0 And qea0_cos1 > qeax_cos1 And qea0_cos2 > qeax_cos2 And jndm_p > 0 Then ndm_sv()
                    If is2 > 2 And jndm_mx1 <> 0 And jndm_my <> 0 And iarm_sva = 0 And jndm_p <= 0 Then ndm_sv()

                    ' For iarm_sva = 1, i_kvbur = 1 needs non-zero nsvmx and nsvmy, while i_kvbur
                    ' = 2 calls ndm_sv with no further check.
                    If nsvmx <> 0 And nsvmy <> 0 And iarm_sva = 1 And i_kvbur = 1 Then ndm_sv()
                    If iarm_sva = 1 And i_kvbur = 2 Then ndm_sv()

                End If

                ' Pile mode without a report request leaves here, before Form3 is shown.
                If Microsoft.VisualBasic.Left(Command(), 5) = "svaya" And ib_otchet = 0 Then Exit Sub

            End If

            ' Shared end of both paths: kot goes to 0. For interactive runs Form3 is shown and
            ' activated and ris draws once more; the wall case uses the same krzv handling as
            ' above.
            kot = 0

            If Command() = "" Then
                TALDELIX.Form3.Show()
                TALDELIX.Form3.Activate()
            End If
            If Command() = "" And ivn = 0 Then
                ris()
            End If
            '231205
            If Command() = "" And ivn = 1 Then
                If ivn = 1 Then qrshv1 = qrshn1
                If krzv = 1 Then
                    krzv = 0
                    ris()
                    krzv = 1
                Else
                    ris()
                End If
            End If

            ' ivn is cleared so the next call starts again from the test at the top.
            ivn = 0


            Exit Sub
' Clipboard errors land here. A message is shown, and Resume Next continues with the statement
' after the one that failed, so a failed clipboard call is reported and skipped without ending the
' report.
ii:    '3993
            MsgBox("Ошибка доступа к буферу обмена.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Ошибка")
aq9989:
            Resume Next

        End Sub

    End Class
End Namespace
