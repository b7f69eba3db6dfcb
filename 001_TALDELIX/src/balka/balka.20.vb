' Handles edits to the indexed Text1 input boxes on the element-design form and keeps per-slot
' copies of form state, where the slot is whichever Option7 button from 6 to 12 is checked.
' Text1_TextChanged rewrites a decimal comma as a point, checks several fields against limits with
' message boxes, stores fields 0 to 2 into st12, and reruns the drawing and calculation chain. The
' zapom routines copy text boxes into the st13 and st14 arrays, or copy grid cells into the
' per-slot grids on formq and formt. ivvv picks how qa0 is obtained for a flanged section and
' appends the working to Form3.R1 when kot = 1. Flags such as kkvv, iredd and izpq are shared
' state that gate or steer these routines when they run from code rather than from user input.
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form


    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        If Not IsInitializing Then Exit Sub
        ' Index is the position of the box that raised the event within the Text1 array, and every
        ' branch below is chosen by it.
        Dim Index As Short = Text1.GetIndex(eventSender)
        Dim j, jj, indexp As Short
        If kkvv = 2 Then Exit Sub
        ' Fields 3, 7 and 11 skip validation: their values are saved into st13 by zapomq and the
        ' views are redrawn, unless iris1uu = 1.
        If Index = 3 Or Index = 7 Or Index = 11 Then
            If iris1uu = 1 Then Exit Sub
            zapomq()
            ris1()
            risq()
            rist()
            ch3jk()
            If ikons = 0 Then rism()
        Else
            ' Per the message, fields 10, 28 and 29 are long-term load coefficients, so any value
            ' above 1 is reset to "1"; that assignment raises this event again for the same box.
            If (Index = 29 Or Index = 28 Or Index = 10) AndAlso Val(Text1(Index).Text) > 1 Then
                MsgBox("Коэффициент длительной части не должен быть больше 1.0 !", vbExclamation, "Нагрузки")
                Text1(Index).Text = "1"
            End If

            ss = Text1(Index).Text
            ' Comma to point, for example "2,5": jj = 2, Left gives "2", Right gives "5", and ss
            ' becomes "2.5". Format can put a comma back when the system decimal separator is a
            ' comma, so the replacement is repeated after formatting.
            jj = InStr(1, ss, ",", CompareMethod.Text)
            If jj > 0 Then
                ss = Microsoft.VisualBasic.Left(ss, jj - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - jj)
                ss = Format(Val(ss), "0.0##")
                jj = InStr(1, ss, ",", CompareMethod.Text)
                If jj > 0 Then
                    ss = Microsoft.VisualBasic.Left(ss, jj - 1) & "." & Microsoft.VisualBasic.Right(ss, Len(ss) - jj)
                End If
                ' kkvv only moves from 1 to 2. When it is 0, the write on the next line re-enters
                ' this handler, which then runs in full on the dotted text.
                If kkvv = 1 Then
                    kkvv = 2
                End If
                Text1(Index).Text = ss
                If kkvv = 2 Then Exit Sub
            End If

            ' A nonzero field 8 is accepted only while toolbar button 1 is checked. The message
            ' says the limit-force method supports only rectangular sections, so otherwise the
            ' field is cleared, and that raises the event again with Val = 0.
            If Index = 8 And Val(Text1(8).Text) <> 0 And _Toolbar4_Button1.Checked = False Then
                MsgBox("В программе реализован расчет методом предельных усилий внецентренно сжатых и внецентренно растянутых элементов только с прямоугольной формой сечения. Для проверки непрямоугольных сечений воспользуйтесь расчетом по НДМ.", vbExclamation, "Исходные данные")
                Text1(8).Text = ""
            Else

                ' Fields 0 to 2 are stored per slot only when Combo1(1) is hidden and Command() is
                ' empty. Field 2 goes to the checked slot only. Fields 0 and 1 go to the checked
                ' slot when Check2(1) is checked; when it is unchecked they are copied into every
                ' slot from 6 to 12.
                If Index < 3 And Combo1(1).Visible = False And Command() = "" Then
                    For j = 6 To 12
                        If Option7(j).Checked = True And Index = 2 Then
                            st12(Index, j) = Text1(Index).Text
                            Exit For
                        End If
                        If Option7(j).Checked = True And Index <> 2 And Check2(1).CheckState = 1 Then
                            st12(Index, j) = Text1(Index).Text
                            Exit For
                        End If
                        If Option7(j).Checked = True And Index <> 2 And Check2(1).CheckState = 0 Then
                            For jj = 6 To 12
                                st12(Index, jj) = Text1(Index).Text
                            Next
                        End If
                    Next
                    ' The redraw chain is skipped when iris1uu = 1, or when qlobb leaves qlob at
                    ' 0. pro runs before the drawing routines.
                    If iris1uu = 1 Then GoTo metka
                    qlobb()
                    If qlob = 0 Then GoTo metka
                    pro()
                    ris1()
                    risq()
                    rist()
                    ch3jk()
                    If ikons = 0 Then rism()
metka:
                End If

                If (Index = 0 Or Index = 1) And FreeFile() <> 2 Then
                    ' Slab mode needs field 1 greater than 5 times field 0. For example, 0 = 0.2
                    ' and 1 = 0.8 gives 0.8 <= 1.0, so Command4 is switched to the beam caption.
                    ' The check is skipped when the command line starts with "ton" or irejrpl is
                    ' nonzero.
                    If Val(Text1(1).Text) <= 5 * Val(Text1(0).Text) And Command4.Text = "Плита" And Microsoft.VisualBasic.Left(Command(), 3) <> "ton" And irejrpl = 0 Then
                        MsgBox("Условие b>5*h не выполнятся. Режим расчета плиты отключен.", vbExclamation, "Расчет элементов без поперечной арматуры")
                        Command4.Text = "Балка"
                    End If
                    ' While kl is visible, fields 0 and 1 are capped at 0.3 and Timer3 is started.
                    ' The capping write raises this event again for the capped box.
                    If kcom >= 7 Or Command() = "" Then
                        If Val(Text1(0).Text) > 0.3 And kl.Visible = True Then Text1(0).Text = "0.3" : Timer3.Enabled = True
                        If Val(Text1(1).Text) > 0.3 And kl.Visible = True Then Text1(1).Text = "0.3" : Timer3.Enabled = True
                    End If
                End If

                ' A stirrup spacing above 30 only produces a notice and the value is kept. For
                ' field 12, sys9 is then reset from sys8.
                If Index = 12 Then
                    If Val(Text1(12).Text) > 30 Then
                        MsgBox("По конструктивным требованиям п.10.3.13 СП63.13330.2018 шаг хомутов не должен превышать 30см", vbInformation, "Шаг хомутов")
                    End If
                    sys9 = sys8
                End If

                If Index = 27 Then
                    If Op6(0).Checked = True Then
                        Text5.Visible = False
                        If kpod = 0 Then Image3.Visible = True
                    End If
                    ' The limit is 3 times (field 0 × 100 − field 20), with 0.1 of tolerance. For
                    ' example, field 0 = 0.5 and field 20 = 4 give a limit of 3 × 46 = 138, so
                    ' 138.05 passes and 140 warns. The warning is suppressed when b_cmd1 is True
                    ' or a command line is present.
                    If b_cmd1 = False And Val(Text1(27).Text) - 0.1 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) And Op6(0).Checked = True And Command() = "" Then
                        MsgBox("Расстояние С не должно превышать значение 3*h0 !", vbCritical, "Привязка силы Q1")
                    End If
                End If

                ' This is reached only when field 8 is zero or toolbar button 1 is checked. Field
                ' 8 sets ivn to 1 or 0 and then jumps past every later check.
                If Index = 8 And Val(Text1(8).Text) <> 0 Then ivn = 1 : GoTo metkavn
                If Index = 8 And Val(Text1(8).Text) = 0 Then ivn = 0 : GoTo metkavn
                If Index = 21 Then
                    ' Field 14 is recomputed as the checked option's caption value times field 21,
                    ' to three decimals. If none is checked the field is left alone; if several
                    ' are checked, the last match wins.
                    If a6.Checked = True Then Text1(14).Text = Format(Val(a6.Text) * Val(Text1(21).Text), "0.000")
                    If a8.Checked = True Then Text1(14).Text = Format(Val(a8.Text) * Val(Text1(21).Text), "0.000")
                    If a10.Checked = True Then Text1(14).Text = Format(Val(a10.Text) * Val(Text1(21).Text), "0.000")
                    If a12.Checked = True Then Text1(14).Text = Format(Val(a12.Text) * Val(Text1(21).Text), "0.000")
                End If
                If Index = 20 Or Index = 1 Or Index = 25 Then
                    Dim jbb, jb_1 As Single
                    ' dvut runs only when toolbar button 1 is unchecked. In the other case both
                    ' widths come from field 1 scaled by 100.
                    If _Toolbar4_Button1.Checked = False Then dvut() : jbb = jb : jb_1 = jb_ Else jbb = Val(Text1(1).Text) * 100 : jb_1 = Val(Text1(1).Text) * 100
                    ' The current bar settings are replayed by calling the click handlers with
                    ' iredd set to 1 or 2 and siredd holding the caption. iredd is set back to 0
                    ' after each call, so ordinary user clicks see 0. Handlers whose count box
                    ' reads zero are not called.
                    If qqq.Checked = True Then
                        iredd = 2
                        siredd = shp.Text
                        If Val(krst.Text) <> 0 Then shp_Click(shp, New System.EventArgs())
                        siredd = shp1.Text
                        If Val(ksst.Text) <> 0 Then shp1_Click(shp1, New System.EventArgs())
                        iredd = 0
                    Else
                        If Val(krst.Text) = 0 Then
                        Else
                            iredd = 1
                            siredd = krst.Text
                            krst_Click(krst, New System.EventArgs())
                            iredd = 0
                        End If

                        If Val(ksst.Text) = 0 Then GoTo mmm
                        iredd = 2
                        siredd = ksst.Text
                        ksst_Click(ksst, New System.EventArgs())
                        iredd = 0
                    End If
' stat runs on both branches, including when the ksst count is zero and the code jumps here.
mmm:                stat()
                End If
                If Index = 20 Or Index = 25 Then
                    ' The two cover fields 20 and 25 are compared when ergr, dfr and arz are all
                    ' checked, www is unchecked and kpod = 0. If they differ, the fixed-bar-count
                    ' setting www is forced on and qqq off.
                    If Val(Text1(20).Text) <> Val(Text1(25).Text) And www.Checked = False And ergr.Checked = True And dfr.Checked = True And arz.Checked = True And kpod = 0 Then
                        www.Checked = True
                        qqq.Checked = False
                        MsgBox("При зеркальном армировании и разных защитных слоях включена настройка 'Количество стержней неизменно при корректировке размеров сечения и значений защитных слоев'", vbInformation, "Зеркальное армирование")

                    End If
                End If

            End If
metkavn:
        End If

    End Sub


    ''' <summary>
    ''' Saves the ten st13 rows for the first checked slot only, because of the Exit For. Setting
    ''' izpq = 1 disables the save. Row 9 stores "3" or "4" depending on whether Tb4 item 3 is
    ''' visible.
    ''' </summary>
    Private Sub zapomq()
        If izpq = 1 Then Exit Sub
        Dim johj As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Then
                st13(0, johj) = Text10.Text
                st13(1, johj) = Text100.Text
                st13(2, johj) = Text14.Text
                st13(3, johj) = Text140.Text
                st13(4, johj) = Text16.Text
                st13(5, johj) = Text160.Text
                st13(6, johj) = Text1(3).Text
                st13(7, johj) = Text1(7).Text
                st13(8, johj) = Text1(11).Text
                If Tb4.Items(3).Visible = True Then st13(9, johj) = "3" Else st13(9, johj) = "4"
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Unlike zapomq, there is no Exit For. Every checked slot is written, or all slots 6 to 12
    ''' when Check2(4) is unchecked. Rows 8 to 10 are written only when their controlling box is
    ''' checked; otherwise the old values stay. Str puts a leading space before non-negative
    ''' numbers. iop7 = 1 disables the save.
    ''' </summary>
    Private Sub zapoma()
        If iop7 = 1 Then Exit Sub
        Dim johj As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Or Check2(4).CheckState = False Then
                st14(1, johj) = shp1.Text
                st14(2, johj) = shp.Text
                st14(3, johj) = ksst.Text
                st14(4, johj) = krst.Text
                st14(5, johj) = shh.Text
                st14(6, johj) = kst3.Text
                If errtg.Checked = True Then st14(7, johj) = "1" : st14(8, johj) = Str(kchs) : st14(9, johj) = Str(kchr) Else st14(7, johj) = "0"
                If efrf1.Checked = True Then st14(11, johj) = "1" : st14(10, johj) = Str(kchp) Else st14(11, johj) = "0"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same slot rule and iop7 gate as zapoma, but for st14 rows 36 to 39, taken from
    ''' fields 25, 20, 35 and 30.
    ''' </summary>
    Private Sub zapoma1()
        If iop7 = 1 Then Exit Sub
        Dim johj As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Or Check2(4).CheckState = False Then
                st14(36, johj) = Text1(25).Text
                st14(37, johj) = Text1(20).Text
                st14(38, johj) = Text1(35).Text
                st14(39, johj) = Text1(30).Text
            End If
        Next
    End Sub

    Private Sub zapoms1()
        Dim johj, i, j As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Then
                MS1.Visible = False
                i = MS1.Row
                j = MS1.Col
                ' Rows is cut to 1 and then set to the source count, so the target grid is rebuilt
                ' from its header row. Row 0 is never copied, so each grid keeps its own header.
                formq.MS1(johj).Rows = 1
                formq.MS1(johj).Rows = MS1.Rows
                Dim tk As Short
                For tk = 1 To MS1.Rows - 1
                    formq.MS1(johj).Row = tk
                    MS1.Row = tk
                    formq.MS1(johj).Col = 0
                    MS1.Col = 0
                    formq.MS1(johj).Text = MS1.Text
                    formq.MS1(johj).CellBackColor = MS1.CellBackColor

                    formq.MS1(johj).Col = 1
                    MS1.Col = 1
                    formq.MS1(johj).Text = MS1.Text
                    formq.MS1(johj).CellBackColor = MS1.CellBackColor

                    formq.MS1(johj).Col = 2
                    MS1.Col = 2
                    formq.MS1(johj).Text = MS1.Text
                    formq.MS1(johj).CellBackColor = MS1.CellBackColor

                    formq.MS1(johj).Col = 3
                    MS1.Col = 3
                    formq.MS1(johj).Text = MS1.Text
                    formq.MS1(johj).CellBackColor = MS1.CellBackColor
                Next tk
                MS1.Row = i
                MS1.Col = j
                MS1.Visible = True
                Exit For
            End If
        Next

    End Sub


    ''' <summary>
    ''' Works like zapoms1 for MS6, but copies five columns (0 to 4), each with its text and
    ''' background colour.
    ''' </summary>
    Private Sub zapoms6()
        Dim johj, i, j As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Then
                MS6.Visible = False
                i = MS6.Row
                j = MS6.Col
                formq.MS6(johj).Rows = 1
                formq.MS6(johj).Rows = MS6.Rows
                Dim tk As Short
                For tk = 1 To MS6.Rows - 1
                    formq.MS6(johj).Row = tk
                    MS6.Row = tk
                    formq.MS6(johj).Col = 0
                    MS6.Col = 0
                    formq.MS6(johj).Text = MS6.Text
                    formq.MS6(johj).CellBackColor = MS6.CellBackColor

                    formq.MS6(johj).Col = 1
                    MS6.Col = 1
                    formq.MS6(johj).Text = MS6.Text
                    formq.MS6(johj).CellBackColor = MS6.CellBackColor

                    formq.MS6(johj).Col = 2
                    MS6.Col = 2
                    formq.MS6(johj).Text = MS6.Text
                    formq.MS6(johj).CellBackColor = MS6.CellBackColor

                    formq.MS6(johj).Col = 3
                    MS6.Col = 3
                    formq.MS6(johj).Text = MS6.Text
                    formq.MS6(johj).CellBackColor = MS6.CellBackColor

                    formq.MS6(johj).Col = 4
                    MS6.Col = 4
                    formq.MS6(johj).Text = MS6.Text
                    formq.MS6(johj).CellBackColor = MS6.CellBackColor
                Next tk
                MS6.Row = i
                MS6.Col = j
                MS6.Visible = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' ivzt records the path taken: 0 means the flanged logic did not run, 1 means the section is
    ''' treated as a rectangle of width jb_, and 2 means the precomputed qma10_ is used. ivzt is set
    ''' to 0 first, so a stale value never carries over between runs.
    ''' </summary>
    Private Sub ivvv()
        ivzt = 0
        If ergr.Checked = True And _Toolbar4_Button1.Checked = False And ergr.Checked = True Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Rb*bf*hf*(h0-0.5*hf) = " & Format(qma0_, "0.0####") & "кг*см" & s13
            ' When qma0_ >= qm, qa0 = qm / qrb / qb / qh0². For example, qm = 1,000,000, qrb =
            ' 100, qb = 50 and qh0 = 40 give 1e6 / (100 × 50 × 1600) = 0.125.
            If qma0_ >= qm Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Rb*bf*hf*(h0-0.5*hf) >= M - выполняем расчет как для прямоугольного сечения шириной bf = " & Format(jb_, "0.0####") & "см" & s13
                qb = jb_
                ivzt = 1
                qa0 = qm / qrb / qb / qh0 ^ 2
            Else
                qa0 = qma10_
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Rb*bf*hf*(h0-0.5*hf) < M" & s13
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Определяем значение Ам:" & s13
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text & "Ам = (М-Rb*(bf-b)*hf*(h0-0.5*hf))/Rb/b/h0/h0 = " & Format(qa0, "0.0####") & s13
                ivzt = 2
            End If
        End If
        ' The plain-formula line is also printed when ivzt = 0. In that case qa0 comes in from
        ' outside this routine. s13 ends each report line.
        If ergr.Checked = True And kot = 1 And ivzt <> 2 Then
            Form3.R1.Text = Form3.R1.Text & "Определяем значение Ам:" & s13
            Form3.R1.Text = Form3.R1.Text & "Ам = М/Rb/b/h0/h0 = " & Format(qa0, "0.0####") & s13
        End If

    End Sub
    ''' <summary>
    ''' Works like zapoms1 for MS5, copying four columns with text and background colour.
    ''' </summary>
    Private Sub zapoms5()
        Dim johj, i, j As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Then
                MS5.Visible = False
                i = MS5.Row
                j = MS5.Col
                formq.MS5(johj).Rows = 1
                formq.MS5(johj).Rows = MS5.Rows
                Dim tk As Short
                For tk = 1 To MS5.Rows - 1
                    formq.MS5(johj).Row = tk
                    MS5.Row = tk
                    formq.MS5(johj).Col = 0
                    MS5.Col = 0
                    formq.MS5(johj).Text = MS5.Text
                    formq.MS5(johj).CellBackColor = MS5.CellBackColor

                    formq.MS5(johj).Col = 1
                    MS5.Col = 1
                    formq.MS5(johj).Text = MS5.Text
                    formq.MS5(johj).CellBackColor = MS5.CellBackColor

                    formq.MS5(johj).Col = 2
                    MS5.Col = 2
                    formq.MS5(johj).Text = MS5.Text
                    formq.MS5(johj).CellBackColor = MS5.CellBackColor

                    formq.MS5(johj).Col = 3
                    MS5.Col = 3
                    formq.MS5(johj).Text = MS5.Text
                    formq.MS5(johj).CellBackColor = MS5.CellBackColor
                Next tk
                MS5.Row = i
                MS5.Col = j
                MS5.Visible = True
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works like zapoms1 for MS4, copying three columns.
    ''' </summary>
    Private Sub zapoms4()
        Dim johj, i, j As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Then
                MS4.Visible = False
                i = MS4.Row
                j = MS4.Col
                formq.MS4(johj).Rows = 1
                formq.MS4(johj).Rows = MS4.Rows
                Dim tk As Short
                For tk = 1 To MS4.Rows - 1
                    formq.MS4(johj).Row = tk
                    MS4.Row = tk
                    formq.MS4(johj).Col = 0
                    MS4.Col = 0
                    formq.MS4(johj).Text = MS4.Text
                    formq.MS4(johj).CellBackColor = MS4.CellBackColor

                    formq.MS4(johj).Col = 1
                    MS4.Col = 1
                    formq.MS4(johj).Text = MS4.Text
                    formq.MS4(johj).CellBackColor = MS4.CellBackColor

                    formq.MS4(johj).Col = 2
                    MS4.Col = 2
                    formq.MS4(johj).Text = MS4.Text
                    formq.MS4(johj).CellBackColor = MS4.CellBackColor
                Next tk
                MS4.Row = i
                MS4.Col = j
                MS4.Visible = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies two columns of text only, with no colours. MS2 is not hidden and its Row and Col are
    ''' not restored, so its current cell is left at the last row, column 1.
    ''' </summary>
    Private Sub zapoms2()
        Dim johj As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Then
                formq.MS2(johj).Rows = 1
                formq.MS2(johj).Rows = MS2.Rows
                Dim tk As Short
                For tk = 1 To MS2.Rows - 1
                    formq.MS2(johj).Row = tk
                    MS2.Row = tk
                    formq.MS2(johj).Col = 0
                    MS2.Col = 0
                    formq.MS2(johj).Text = MS2.Text

                    formq.MS2(johj).Col = 1
                    MS2.Col = 1
                    formq.MS2(johj).Text = MS2.Text
                Next tk
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies three text columns of MS3 into the checked slot's grid on formq. As in zapoms2, MS3's
    ''' current cell is left on the last copied cell.
    ''' </summary>
    Private Sub zapoms3()
        Dim johj As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Then
                formq.MS3(johj).Rows = 1
                formq.MS3(johj).Rows = MS3.Rows
                Dim tk As Short
                For tk = 1 To MS3.Rows - 1
                    formq.MS3(johj).Row = tk
                    MS3.Row = tk
                    formq.MS3(johj).Col = 0
                    MS3.Col = 0
                    formq.MS3(johj).Text = MS3.Text

                    formq.MS3(johj).Col = 1
                    MS3.Col = 1
                    formq.MS3(johj).Text = MS3.Text

                    formq.MS3(johj).Col = 2
                    MS3.Col = 2
                    formq.MS3(johj).Text = MS3.Text
                Next tk
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies three text columns from Form4.MS4 into the checked slot's grid on formt, rebuilding
    ''' the target from its header row in the same way.
    ''' </summary>
    Private Sub zapoms4_()
        Dim johj As Short
        For johj = 6 To 12
            If Option7(johj).Checked = True Then
                formt.MS4(johj).Rows = 1
                formt.MS4(johj).Rows = Form4.MS4.Rows
                Dim tk As Short
                For tk = 1 To Form4.MS4.Rows - 1
                    formt.MS4(johj).Row = tk
                    Form4.MS4.Row = tk
                    formt.MS4(johj).Col = 0
                    Form4.MS4.Col = 0
                    formt.MS4(johj).Text = Form4.MS4.Text

                    formt.MS4(johj).Col = 1
                    Form4.MS4.Col = 1
                    formt.MS4(johj).Text = Form4.MS4.Text

                    formt.MS4(johj).Col = 2
                    Form4.MS4.Col = 2
                    formt.MS4(johj).Text = Form4.MS4.Text
                Next tk
                Exit For
            End If
        Next
    End Sub

End Class
End Namespace
