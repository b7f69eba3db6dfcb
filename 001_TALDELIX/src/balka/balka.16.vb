' Handles the form's menu commands and the double-click editing of three load tables: point forces
' in MS1, distributed loads in MS6 and torques in MS4. Each table editor asks for values through
' input boxes, carrying every entry in the shared string ss. It turns decimal commas into dots and
' checks each left offset against the span length in Text1(2). Which checks apply depends on the
' Option7 buttons, Combo6 and toolbar button 6. A value of zero deletes a row by moving the rows
' below it up one place, and editing the blank last row appends a new blank row. After every
' change, the handler runs a fixed sequence of follow-up routines on the updated grids.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
    Sub mnuSAVEAS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSAVEAS.Click
        ' sf_ holds the current name and sf is emptied only while mnuSAVE_Click runs, so that
        ' handler sees no current file name. Afterwards sf_ is cleared again.
        sf_ = sf
        sf = ""
        mnuSAVE_Click(mnuSAVE, New System.EventArgs())
        sf_ = ""
    End Sub
    Sub mnuspravka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuspravka.Click
        ' mnuspravka is a menu control array, and GetIndex tells which item raised the click.
        Dim Index As Short = mnuspravka.GetIndex(eventSender)
        Dim rab, a As String
        If Index = 1 Then
            a = sdir_ & "sp63.pdf"
            ' /c runs the command and exits, start /b opens no new console, and /d sets the
            ' working folder to sdir_. The PDF path is quoted twice because start takes the first
            ' quoted argument as a window title and the second as the file to open.
            rab = "cmd /q /c start /b /d""" & sdir_ & """ """ & a & """ """ & a & """"
            ' Shell returns as soon as the process starts, without waiting for the viewer.
            Call Shell(rab, AppWinStyle.MinimizedFocus)
        End If
        If Index = 2 Then fdf_Click()
    End Sub
    Sub mnuspravka3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuspravka3.Click
        Dim Index As Short = mnuspravka3.GetIndex(eventSender)
        ' Only items 4 and 5 of this menu array are handled here; any other index does nothing.
        If Index = 4 Then drg_Click()
        If Index = 5 Then fdgdt_Click()
    End Sub
    Sub mnvrprt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnvrprt.Click
        ' Toggles between showing Text23/Text24 and showing Label17. Unchecking also clears
        ' mn_progib(0) and disables the three fot items, but checking does not re-enable them.
        If mnvrprt.Checked Then
            mnvrprt.Checked = False
            Text24.Visible = False
            Text23.Visible = False
            Label17.Visible = True
            mn_progib(0).Checked = False
            fot75.Enabled = False
            fot50.Enabled = False
            fot40.Enabled = False
        Else
            mnvrprt.Checked = True
            Text24.Visible = True
            Text23.Visible = True
            Label17.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' MS1 holds one point force per row: column 0 the row number, 1 the force, 2 the left offset
    ''' and 3 a flag (0 for long-term, 1 otherwise). The last row is always a blank entry row.
    ''' </summary>
    Private Sub MS1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS1.DblClick
        Dim si, j, a As Short
        Dim aa As Short
        ' Col is set before the prompt so the entered force lands in column 1 of the row that was
        ' double-clicked.
        MS1.Col = 1
        ss = InputBox("Задайте расчетное значение вертикальной сосредоточенной силы (0-убрать силу), т", "Сосредоточенная сила")
        ' Cancel returns "", which exits. Zero on the blank last row also exits, because there is
        ' nothing there to remove.
        If ss = "" Or (Val(ss) = 0 And MS1.Row = MS1.Rows - 1) Then Exit Sub
        ' Val reads only a dot as the decimal separator, so "2,5" is rewritten to "2.5" before
        ' parsing.
        aa = InStr(1, ss, ",", 1)
        If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
        ' "0.0##" rounds to at most three decimals and keeps at least one: 3 gives "3.0" and
        ' 1.23456 gives "1.235". Format follows the current culture and may bring back a comma, so
        ' the replacement is repeated.
        ss = Format(Val(ss), "0.0##")
        aa = InStr(1, ss, ",", 1)
        If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
        ' Checked again after rounding, because a tiny entry such as 0.0004 formats to "0.0" and
        ' becomes zero.
        If ss = "" Or (Val(ss) = 0 And MS1.Row = MS1.Rows - 1) Then Exit Sub
        ' Deletion example: forces in rows 1–3, blank row 4, Rows = 5, delete row 2. Row 3 is
        ' copied into 2 and blank row 4 into 3, both are renumbered, then the now-blank row's
        ' number is cleared and Rows drops to 4.
        If Val(ss) = 0 Then
            For a = MS1.Row + 1 To MS1.Rows - 1
                For j = 0 To 3
                    MS1.Col = j
                    MS1.Row = a
                    ss = MS1.Text
                    MS1.Row = a - 1
                    If j = 0 Then
                        ' Str adds a leading space to positive numbers, so column 0 holds " 2"
                        ' rather than "2".
                        MS1.Text = Str(MS1.Row)
                    Else
                        MS1.Text = ss
                        MS1.CellBackColor = System.Drawing.Color.White
                    End If
                Next j
            Next a
            MS1.Col = 0 : MS1.Text = "" : MS1.CellBackColor = System.Drawing.Color.White
            MS1.Rows = MS1.Rows - 1
            ' MS2 is kept at the same row count as MS1.
            MS2.Rows = MS1.Rows
        Else
            MS1.Text = ss
ReprivSILc:
            MS1.Col = 2
            ss = InputBox("Задайте привязку от опоры (края консоли) слева , м", "Сосредоточенная сила")
            ' Cancelling on the new row undoes the force just entered and abandons the row. On an
            ' existing row cancel is not allowed and the offset prompt repeats.
            If ss = "" And MS1.Row = MS1.Rows - 1 Then
                MS1.Col = 1 : MS1.Text = ""
                Exit Sub
            ElseIf ss = "" And Not MS1.Row = MS1.Rows - 1 Then
                GoTo ReprivSILc
            End If
            aa = InStr(1, ss, ",", 1)
            If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
            ss = Format(Val(ss), "0.0##")
            aa = InStr(1, ss, ",", 1)
            If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
            ' The offset must exceed 0.001 m, unless Option7(6) is checked, in which case zero is
            ' allowed. After either message, control falls through to the GoTo below and the
            ' prompt repeats.
            If Val(ss) <= 0.001 And Not Option7.Item(6).Checked Then
                MsgBox("Привязка должна иметь положительное значение, более 1мм!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
            ElseIf Val(ss) < 0 And Option7.Item(6).Checked Then
                MsgBox("Привязка должна иметь положительное или нулевое значение!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
            Else
                ' With Combo6 at index 0 and Option7(7) checked, the offset is compared with the
                ' span Text1(2). For a span of 6, 5.9995 is rejected while toolbar button 6 is
                ' unchecked, and 6.0 is accepted when it is checked.
                If Combo6.SelectedIndex = 0 Then
                    If Val(ss) >= Val(Text1(2).Text) - 0.001 And Option7.Item(7).Checked And Not _Toolbar3_Button6.Checked Then
                        MsgBox("Привязка должна быть меньше длины пролета на 2мм!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                        GoTo ReprivSILc
                    ElseIf Val(ss) > Val(Text1(2).Text) And Option7.Item(7).Checked And _Toolbar3_Button6.Checked Then
                        MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                        GoTo ReprivSILc
                    End If
                End If
                ' The first matching rule shows a message and falls through to the re-prompt at
                ' the end. Combo6 index 0 is accepted once the Option7(12) and Option7(6) rules
                ' pass; otherwise the general less-than-span-minus-1-mm rule applies when neither
                ' option is checked.
                If Val(ss) > Val(Text1(2).Text) And Option7.Item(12).Checked And _Toolbar3_Button6.Checked Then
                    MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                ElseIf Val(ss) >= Val(Text1(2).Text) - 0.001 And Option7.Item(6).Checked And _Toolbar3_Button6.Checked Then
                    MsgBox("Привязка должна быть меньше длины пролета на 2мм!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                ElseIf Val(ss) >= Val(Text1(2).Text) - 0.001 And Option7.Item(6).Checked Then
                    MsgBox("Привязка должна быть меньше длины пролета на 2мм!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                ElseIf Combo6.SelectedIndex = 0 Then
                    GoTo dalseSILc
                ElseIf Val(ss) >= Val(Text1(2).Text) - 0.001 And Option7.Item(6).Checked = False And Option7.Item(12).Checked = False Then
                    MsgBox("Привязка должна быть меньше длины пролета на 2мм!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                Else
                    GoTo dalseSILc
                End If
            End If
            GoTo ReprivSILc
dalseSILc:
            MS1.Text = ss
            MS1.CellBackColor = System.Drawing.Color.White
            MS1.Col = 3
            ' 36 is Yes/No plus the question icon, and MsgBox returns 6 for Yes. Yes stores "0"
            ' and No stores "1".
            si = MsgBox("Нагрузка постоянная (длительная) ?", 36, "Сосредоточенная сила")
            If si = 6 Then
                MS1.Text = "0"
            Else
                MS1.Text = "1"
            End If
            MS1.Col = 0 : MS1.Text = Str(MS1.Row)
            ' Filling the blank last row appends a fresh blank row, so an entry row always
            ' remains. MS2 grows with it.
            If MS1.Row = MS1.Rows - 1 Then MS1.Rows = MS1.Rows + 1 : MS2.Rows = MS1.Rows
        End If
        ' Runs after every accepted edit or deletion, in this order. rism is called only when
        ' ikons is 0.
        Call zapoms1()
        Call zapoms2()
        Call pro()
        Call m_obn()
        Call ris1()
        Call risq()
        Call ch3jk()
        If ikons = 0 Then Call rism()
    End Sub
    ''' <summary>
    ''' MS6 rows hold a distributed load: column 0 the number, 1 the value, 2 the start offset, 3
    ''' the length and 4 the long-term flag. Unlike MS1, the offset checks here use no 1 mm
    ''' tolerance, and zero is always allowed.
    ''' </summary>
    Private Sub MS6_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS6.DblClick
        Dim si, j, a As Short
        Dim aa As Short
        Dim polz As String
        MS6.Col = 1
        ss = InputBox("Задайте расчетное значение равномерно распределенной нагрузки (0-убрать нагрузку), т", "Распределенная нагрузка")
        If ss = "" Or (Val(ss) = 0 And MS6.Row = MS6.Rows - 1) Then Exit Sub
        aa = InStr(1, ss, ",", 1)
        If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
        ss = Format(Val(ss), "0.0##")
        aa = InStr(1, ss, ",", 1)
        If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
        If ss = "" Or (Val(ss) = 0 And MS6.Row = MS6.Rows - 1) Then Exit Sub
        If Val(ss) = 0 Then
            For a = MS6.Row + 1 To MS6.Rows - 1
                For j = 0 To 4
                    MS6.Col = j
                    MS6.Row = a
                    ss = MS6.Text
                    MS6.Row = a - 1
                    If j = 0 Then
                        MS6.Text = Str(MS6.Row)
                    Else
                        MS6.Text = ss
                        MS6.CellBackColor = System.Drawing.Color.White
                    End If
                Next j
            Next a
            MS6.Col = 0 : MS6.Text = "" : MS6.CellBackColor = System.Drawing.Color.White
            ' Unlike the MS1 editor, no other grid is resized here.
            MS6.Rows = MS6.Rows - 1
        Else
            MS6.Text = ss
Reprivq:
            MS6.Col = 2
            ss = InputBox("Задайте привязку начала нагрузки от опоры (края консоли) слева , м", "Распределенная нагрузка")
            If ss = "" And MS6.Row = MS6.Rows - 1 Then
                MS6.Col = 1 : MS6.Text = ""
                Exit Sub
            ElseIf ss = "" And Not MS6.Row = MS6.Rows - 1 Then
                GoTo Reprivq
            End If
            aa = InStr(1, ss, ",", 1)
            If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
            ss = Format(Val(ss), "0.0##")
            aa = InStr(1, ss, ",", 1)
            If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
            If Val(ss) < 0 Then
                MsgBox("Привязка должна иметь положительное или нулевое значение!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
            Else
                If Combo6.SelectedIndex = 0 Then
                    If Val(ss) >= Val(Text1(2).Text) And Option7.Item(7).Checked And Not _Toolbar3_Button6.Checked Then
                        MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                        GoTo Reprivq
                    ElseIf Val(ss) >= Val(Text1(2).Text) And Option7.Item(7).Checked And _Toolbar3_Button6.Checked Then
                        MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                        GoTo Reprivq
                    End If
                End If
                If Val(ss) >= Val(Text1(2).Text) And Option7.Item(12).Checked And _Toolbar3_Button6.Checked Then
                    MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                ElseIf Val(ss) >= Val(Text1(2).Text) And Option7.Item(6).Checked And _Toolbar3_Button6.Checked Then
                    MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                ElseIf Combo6.SelectedIndex = 0 Then
                    GoTo dalseq
                ElseIf Val(ss) >= Val(Text1(2).Text) And Option7.Item(6).Checked = False And Option7.Item(12).Checked = False Then
                    MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                Else
                    GoTo dalseq
                End If
            End If
            GoTo Reprivq
dalseq:
            MS6.Text = ss
            ' polz keeps the start offset so the length prompt can keep start + length within the
            ' span.
            polz = ss
            MS6.CellBackColor = System.Drawing.Color.White
Reprivq1:
            MS6.Col = 3
            ss = InputBox("Задайте длину участка действия , м", "Распределенная нагрузка")
            If ss = "" And MS6.Row = MS6.Rows - 1 Then
                MS6.Col = 1 : MS6.Text = ""
                Exit Sub
            ElseIf ss = "" And Not MS6.Row = MS6.Rows - 1 Then
                GoTo Reprivq1
            End If
            ' Clips the load to the span end. With span 6, start 4 and length 3, 7 > 6, so the
            ' length becomes "2.0" with a message. The loop re-normalizes that text and exits once
            ' start + length ≤ span.
            Do
                aa = InStr(1, ss, ",", 1)
                If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
                ss = Format(Val(ss), "0.0##")
                aa = InStr(1, ss, ",", 1)
                If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
                If Val(polz) + Val(ss) > Val(Text1(2).Text) Then
                    ss = Format(Val(Text1(2).Text) - Val(polz), "0.0##")
                    MsgBox("Участок вышел за границы пролета, длина участка уменьшена до края пролета.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                Else
                    Exit Do
                End If
            Loop
            ' A zero or negative length sends the user back to the length prompt.
            If Val(ss) <= 0 Then MsgBox("Длина участка должна быть больше нуля.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение") : GoTo Reprivq1
            ' A load covering the whole span is refused: for example, start 0 and length 6 on a
            ' span of 6.
            If Val(ss) = Val(Text1(2).Text) Then
                MsgBox("Длина участка должна быть меньше длины пролета.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                GoTo Reprivq1
            End If
            MS6.Text = ss
            MS6.CellBackColor = System.Drawing.Color.White
            MS6.Col = 4
            ' MsgBoxStyle.YesNo also returns 6 for Yes, so the flag coding matches the MS1 editor.
            si = MsgBox("Нагрузка постоянная (длительная) ?", MsgBoxStyle.YesNo, "Сосредоточенная сила")
            If si = 6 Then
                MS6.Text = "0"
            Else
                MS6.Text = "1"
            End If
            MS6.Col = 0 : MS6.Text = Str(MS6.Row)
            If MS6.Row = MS6.Rows - 1 Then MS6.Rows = MS6.Rows + 1
        End If
        ' Uses fewer follow-up routines than the MS1 editor, but in the same order.
        Call zapoms6()
        Call pro()
        Call m_obn()
        Call ris1()
        Call risq()
        Call ch3jk()
        If ikons = 0 Then Call rism()
    End Sub
    ''' <summary>
    ''' MS4 rows hold a torque: column 0 the number, 1 the moment and 2 the offset. No long-term
    ''' flag is asked for.
    ''' </summary>
    Private Sub MS4_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS4.DblClick
        Dim j, a As Short
        Dim aa As Short
        MS4.Col = 1
        ss = InputBox("Задайте расчетное значение сосредоточенного крутящего момента (0-убрать момент), тм", "Крутящий момент")
        If ss = "" Or (Val(ss) = 0 And MS4.Row = MS4.Rows - 1) Then Exit Sub
        aa = InStr(1, ss, ",", 1)
        If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
        ss = Format(Val(ss), "0.0##")
        aa = InStr(1, ss, ",", 1)
        If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
        If ss = "" Or (Val(ss) = 0 And MS4.Row = MS4.Rows - 1) Then Exit Sub
        If Val(ss) = 0 Then
            For a = MS4.Row + 1 To MS4.Rows - 1
                For j = 0 To 2
                    MS4.Col = j
                    MS4.Row = a
                    ss = MS4.Text
                    MS4.Row = a - 1
                    If j = 0 Then
                        MS4.Text = Str(MS4.Row)
                    Else
                        MS4.Text = ss
                        MS4.CellBackColor = System.Drawing.Color.White
                    End If
                Next j
            Next a
            MS4.Col = 0 : MS4.Text = "" : MS4.CellBackColor = System.Drawing.Color.White
            MS4.Rows = MS4.Rows - 1
        Else
            MS4.Text = ss
Reprivmm:
            MS4.Col = 2
            ss = InputBox("Задайте привязку от опоры (края консоли) слева, м", "Крутящий момент")
            If ss = "" And MS4.Row = MS4.Rows - 1 Then
                MS4.Col = 1 : MS4.Text = ""
                Exit Sub
            ElseIf ss = "" And Not MS4.Row = MS4.Rows - 1 Then
                GoTo Reprivmm
            End If
            aa = InStr(1, ss, ",", 1)
            If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
            ss = Format(Val(ss), "0.0##")
            aa = InStr(1, ss, ",", 1)
            If aa > 0 Then ss = Strings.Left(ss, aa - 1) & "." & Strings.Right(ss, Len(ss) - aa)
            ' The offset must be positive, or may be zero when Option7(6) is checked. Unlike MS1,
            ' there is no 1 mm minimum.
            If Val(ss) <= 0 And Not Option7.Item(6).Checked Then
                MsgBox("Привязка должна иметь положительное значение!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
            ElseIf Val(ss) < 0 And Option7.Item(6).Checked Then
                MsgBox("Привязка должна иметь положительное или нулевое значение!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
            Else
                ' These are the same Combo6/Option7(7) rules as for point forces, without the 1 mm
                ' tolerance. With button 6 checked, an offset equal to the span is allowed.
                If Combo6.SelectedIndex = 0 Then
                    If Val(ss) >= Val(Text1(2).Text) And Option7.Item(7).Checked And Not _Toolbar3_Button6.Checked Then
                        MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                        GoTo Reprivmm
                    ElseIf Val(ss) > Val(Text1(2).Text) And Option7.Item(7).Checked And _Toolbar3_Button6.Checked Then
                        MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                        GoTo Reprivmm
                    End If
                End If
                If Val(ss) > Val(Text1(2).Text) And Option7.Item(12).Checked And _Toolbar3_Button6.Checked Then
                    MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                ElseIf Val(ss) >= Val(Text1(2).Text) And Option7.Item(6).Checked And _Toolbar3_Button6.Checked Then
                    MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                ElseIf Combo6.SelectedIndex = 0 Then
                    GoTo dalsem
                ElseIf Val(ss) >= Val(Text1(2).Text) And Option7.Item(6).Checked = False And Option7.Item(12).Checked = False Then
                    MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Неверное значение")
                Else
                    GoTo dalsem
                End If
            End If
            GoTo Reprivmm
dalsem:
            MS4.Text = ss
            MS4.CellBackColor = System.Drawing.Color.White
            MS4.Col = 0 : MS4.Text = Str(MS4.Row)
            If MS4.Row = MS4.Rows - 1 Then MS4.Rows = MS4.Rows + 1
        End If
        ' This editor finishes with rist instead of risq, ch3jk and rism.
        Call zapoms4()
        Call pro()
        Call m_obn()
        Call ris1()
        Call rist()
    End Sub
End Class
End Namespace
