' Handles menu commands and the double-click editors of three load grids on the beam form. Save As
' empties the current file name around a call to the Save handler. One help menu opens a PDF
' through the shell or routes to other handlers, and another menu toggles which input boxes and
' label are shown. MS1, MS6 and MS4 collect point forces, distributed loads and torques through
' chains of InputBox prompts, using the form-level string ss as scratch, and keep one blank entry
' row at the bottom of each grid. Positions are checked against the span length in Text1(2), with
' limits that depend on Combo6, several Option7 buttons and _Toolbar3_Button6, and every accepted
' edit or deletion ends in a fixed sequence of storing, calculation and drawing calls.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Save As reuses the Save handler. The current name in sf is parked in sf_ and sf is emptied
    ''' before the call, so the save runs with no current name. sf_ is cleared afterwards, so it
    ''' holds the old name only while that call runs.
    ''' </summary>
    Public Sub mnuSAVEAS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSAVEAS.Click
        sf_ = sf
        sf = ""
        mnuSAVE_Click(mnuSAVE, New System.EventArgs())
        sf_ = ""
    End Sub
    Public Sub mnuspravka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuspravka.Click
        Dim Index As Short = mnuspravka.GetIndex(eventSender)

        If Index = 1 Then
            Dim s As String
            Dim f As String
            f = sdir_ & "sp63.pdf"
            ' start takes its first quoted argument as a window title, so the PDF path is passed
            ' twice: once as the title and once as the file to open. /d sets the working directory
            ' to sdir_, and /b starts it without a new window.
            s = "cmd /q /c start /b /d" & Chr(34) & sdir_ & Chr(34) & " " & Chr(34) & f & Chr(34) & " " & Chr(34) & f & Chr(34)
            VB.Shell(s, AppWinStyle.MinimizedFocus)
        End If
        ' Index 2 delegates to fdf_Click; any other index does nothing.
        If Index = 2 Then fdf_Click()
    End Sub
    Public Sub mnuspravka3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuspravka3.Click
        Dim Index As Short = mnuspravka3.GetIndex(eventSender)


        ' Only items 4 and 5 of this menu array act here; any other index has no effect.
        If Index = 4 Then drg_Click()
        If Index = 5 Then fdgdt_Click()
    End Sub
    Public Sub mnvrprt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnvrprt.Click
        ' Unchecking hides Text24 and Text23, shows Label17 in their place, clears mn_progib(0)
        ' and disables fot75, fot50 and fot40.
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
            ' Checking only restores the two text boxes and hides the label. mn_progib(0) and the
            ' fot items are left as they are.
            mnvrprt.Checked = True
            Text24.Visible = True
            Text23.Visible = True
            Label17.Visible = False

        End If
    End Sub
    Private Sub MS1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS1.DblClick

        Dim k1, k2, i1, k As Short
        ' Column 1 holds the force value, column 2 its position from the left support, column 3
        ' the duration flag and column 0 the row number. The grid ends in one empty row used to
        ' add a new force.
        MS1.Col = 1
        ss = InputBox("Задайте расчетное значение вертикальной сосредоточенной силы (0-убрать силу), т", "Сосредоточенная сила")
' And binds tighter than Or, so this exits when the prompt is cancelled on any row, or when zero
' is entered on the empty last row, where there is nothing to remove.
If ss = "" or val(ss) = 0 and MS1.Row = MS1.Rows-1 Then exit sub
		' Val reads only a dot as the decimal separator, so the first comma is turned into a dot
		' first; 2,5 becomes 2.5 instead of Val stopping at 2.
		k = InStr(1, ss, ",", 1)
		If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
        ' 0.0## rounds to at most three decimals and keeps at least one, so 1.23456 becomes 1.235
        ' and 3 becomes 3.0. Under a culture with a decimal comma, Format emits a comma again,
        ' which the next two lines undo.
        ss = Format(Val(ss), "0.0##")
		k = InStr(1, ss, ",", 1)
		If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
' Repeated after rounding because a tiny entry such as 0.0001 formats to 0.0, which now counts as
' zero.
If ss = "" or val(ss) = 0 and MS1.Row = MS1.Rows-1 Then exit sub
        If Val(ss) = 0 Then
            ' A zero on an existing row deletes that force. Columns 1 to 3 of every lower row are
            ' copied up one row, and column 0 is renumbered.
            k2 = MS1.Row + 1
            For i1 = k2 To MS1.Rows - 1
                For k1 = 0 To 3

                    MS1.Col = k1
                    MS1.Row = i1
                    ss = MS1.Text

                    MS1.Row = i1 - 1

                    ' Column 0 is never copied; it gets Str of the target row, so after deleting
                    ' row 2 the old row 3 is numbered 2. Str adds a leading space.
                    If k1 = 0 Then MS1.Text = Str(MS1.Row) : GoTo 1245

                    MS1.Text = ss
                    MS1.CellBackColor = System.Drawing.Color.White
1245:
                Next
            Next
            ' After the loop Row points at the second-to-last row, which now holds the copied
            ' empty row. Clearing its number and dropping one row keeps exactly one blank row at
            ' the bottom, and MS2 is resized to stay in step with MS1.
            MS1.Col = 0
            MS1.Text = ""
            MS1.CellBackColor = System.Drawing.Color.White
            MS1.Rows = MS1.Rows - 1
            MS2.Rows = MS1.Rows

        Else

            ' Column 1 is still selected, so the rounded force is stored before the position
            ' prompt.
            MS1.Text = ss
1280:
            MS1.Col = 2
            ss = InputBox("Задайте привязку от опоры (края консоли) слева , м", "Сосредоточенная сила")

            ' Cancelling the position on the new last row clears the force just entered and
            ' abandons the row. On an existing row cancel is not accepted and the prompt repeats.
            If ss = "" And MS1.Row = MS1.Rows - 1 Then
                MS1.Col = 1
                MS1.Text = ""
                Exit Sub
            End If
            If ss = "" And MS1.Row <> MS1.Rows - 1 Then GoTo 1280
2247:
            k = InStr(1, ss, ",", 1)
            If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
             ss = Format(Val(ss), "0.0##")
            k = InStr(1, ss, ",", 1)
            If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
            ' Without Option7(6) a force must sit more than 1 mm from the left support, so 0.001
            ' is refused and 0.002 accepted. With Option7(6) zero is allowed and only negatives
            ' are refused.
            If Val(ss) <= 0.001 And Option7(6).Checked = False Then MsgBox("Привязка должна иметь положительное значение, более 1мм!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 1280

            If Val(ss) < 0 And Option7(6).Checked = True Then MsgBox("Привязка должна иметь положительное или нулевое значение!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 1280

            If Combo6.SelectedIndex = 0 Then



                ' With Combo6 at index 0 and Option7(7), the right-end limit depends on
                ' _Toolbar3_Button6. Unchecked, positions within 1 mm of the span end are refused:
                ' for span 6, 5.999 is refused and 5.998 accepted. Checked, any position up to the
                ' span itself passes.
                If Val(ss) >= Val(Text1(2).Text) - 0.001 And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then MsgBox("Привязка должна быть меньше длины пролета на 2мм!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 1280
                If Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 1280
            End If
            If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 1280
if Val(ss) >= Val(Text1(2).Text) -0.001 And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше длины пролета на 2мм!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 1280
' With Option7(6), the 1 mm margin at the right end applies whatever the toolbar button state.
If Val(ss) >= Val(Text1(2).Text) -0.001 And Option7(6).Checked = True  Then MsgBox("Привязка должна быть меньше длины пролета на 2мм!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 1280

            If Combo6.SelectedIndex <> 0 Then
                ' For other Combo6 selections the 1 mm margin applies unless Option7(6) or
                ' Option7(12) is checked; those cases are handled by the checks above.
                If Val(ss) >= Val(Text1(2).Text) - 0.001 And Option7(6).Checked = False And Option7(12).Checked = False Then MsgBox("Привязка должна быть меньше длины пролета на 2мм!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 1280
            End If
1230:

            MS1.Text = ss
            MS1.CellBackColor = System.Drawing.Color.White
            MS1.Col = 3
            ' The duration flag is stored as text: Yes (permanent, long-term load) gives 0, No
            ' gives 1.
            i1 = MsgBox("Нагрузка постоянная (длительная) ?", vbQuestion + vbYesNo, "Сосредоточенная сила")
            If i1 = vbYes Then MS1.Text = "0" Else MS1.Text = "1"
1255:           MS1.Col = 0
            MS1.Text = Str(MS1.Row)
            ' Filling the last row turns it into a real entry, so a new blank row is appended to
            ' both MS1 and MS2.
            If MS1.Row = MS1.Rows - 1 Then MS1.Rows = MS1.Rows + 1 : MS2.Rows = MS1.Rows
        End If
        ' The deletion and entry paths both end here; the exits above return before this chain
        ' runs. zapoms1 and zapoms2 run before pro and the drawing calls, and rism runs only when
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

    Private Sub MS6_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS6.DblClick
        Dim k1, k2, i1, k As Short, ss1, ss2 As String
        ' Columns here are 1 load value, 2 start position, 3 loaded length, 4 duration flag and 0
        ' row number. Input cleanup and the exit rules match MS1.
        MS6.Col = 1
        ss = InputBox("Задайте расчетное значение равномерно распределенной нагрузки (0-убрать нагрузку), т", "Распределенная нагрузка")
        If ss = "" Or Val(ss) = 0 And MS6.Row = MS6.Rows - 1 Then Exit Sub
        k = InStr(1, ss, ",", 1)
        If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)

        ss = Format(Val(ss), "0.0##")
        k = InStr(1, ss, ",", 1)
        If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)

        If ss = "" Or Val(ss) = 0 And MS6.Row = MS6.Rows - 1 Then Exit Sub

        If Val(ss) = 0 Then
            ' Deletion shifts columns 1 to 4 up as in MS1, but MS2 is not resized for this grid.
            k2 = MS6.Row + 1
            For i1 = k2 To MS6.Rows - 1
                For k1 = 0 To 4

                    MS6.Col = k1
                    MS6.Row = i1
                    ss = MS6.Text

                    MS6.Row = i1 - 1

                    If k1 = 0 Then MS6.Text = Str(MS6.Row) : GoTo 245

                    MS6.Text = ss
                    MS6.CellBackColor = System.Drawing.Color.White
245:
                Next
            Next
            MS6.Col = 0
            MS6.Text = ""
            MS6.CellBackColor = System.Drawing.Color.White
            MS6.Rows = MS6.Rows - 1

        Else

            MS6.Text = ss
280:
            MS6.Col = 2
            ss = InputBox("Задайте привязку начала нагрузки от опоры (края консоли) слева , м", "Распределенная нагрузка")

            ' Cancelling the start on the new last row clears the value just entered; on an
            ' existing row the prompt repeats.
            If ss = "" And MS6.Row = MS6.Rows - 1 Then
                MS6.Col = 1
                MS6.Text = ""
                Exit Sub
            End If
            If ss = "" And MS6.Row <> MS6.Rows - 1 Then GoTo 280
247:
            k = InStr(1, ss, ",", 1)
            If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
            ss = Format(Val(ss), "0.0##")
            k = InStr(1, ss, ",", 1)
            If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)

            ' Start positions have no positive lower bound here; only negative values are
            ' refused.
            If Val(ss) < 0 Then MsgBox("Привязка должна иметь положительное или нулевое значение!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 280

            If Combo6.SelectedIndex = 0 Then


                ' Upper limits for the start have no 1 mm margin. With span 6, a start of 6.0 is
                ' refused in each listed case and 5.999 passes.
                If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 280
                If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 280
            End If
            If Val(ss) >= Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 280
            If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 280

            If Combo6.SelectedIndex <> 0 Then
                If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 280
            End If
            MS6.Text = ss
            MS6.CellBackColor = System.Drawing.Color.White
            ' The accepted start is kept in ss1 because ss is reused for the length prompt.
            ss1 = ss
248:
            MS6.Col = 3
            ss = InputBox("Задайте длину участка действия , м", "Распределенная нагрузка")
            If ss = "" And MS6.Row = MS6.Rows - 1 Then
                MS6.Col = 1
                MS6.Text = ""
                Exit Sub
            End If
            If ss = "" And MS6.Row <> MS6.Rows - 1 Then GoTo 248
249:
            k = InStr(1, ss, ",", 1)
            If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
            ss = Format(Val(ss), "0.0##")
            k = InStr(1, ss, ",", 1)
            If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
            ' A zero or negative length returns to the length prompt.
            If Val(ss) <= 0 Then MsgBox("Длина участка должна быть больше нуля.", MsgBoxStyle.Critical, "Неверное значение") : GoTo 248
            ' A section running more than 1 mm past the span end is clipped, not refused. With
            ' span 6, start 4 and length 3, 7 > 6.001, so the length becomes 2.0. Control then
            ' returns to the cleanup step to recheck it without prompting. A clipped length of
            ' zero fails the check above and goes back to the prompt.
            If Val(ss1) + Val(ss) > (Val(Text1(2).Text) + 0.001) Then

                ss = VB.Format(Val(Text1(2).Text) - Val(ss1), "0.0##")

                MsgBox("Участок вышел за границы пролета, длина участка уменьшена до края пролета.", MsgBoxStyle.Critical, "Неверное значение")
                GoTo 249
            End If
            ' A length exactly equal to the span is refused. Since longer sections were already
            ' clipped, this mainly rejects a load covering the whole span from start 0.
            If Val(ss) = Val(Text1(2).Text) Then MsgBox("Длина участка должна быть меньше длины пролета.", MsgBoxStyle.Critical, "Неверное значение") : GoTo 248
            MS6.Text = ss
            MS6.CellBackColor = System.Drawing.Color.White
            MS6.Col = 4
            i1 = MsgBox("Нагрузка постоянная (длительная) ?", vbYesNo, "Сосредоточенная сила")
            ' As in MS1, Yes stores 0 and No stores 1 in the duration column.
            If i1 = vbYes Then MS6.Text = "0" Else MS6.Text = "1"
            MS6.Col = 0
            MS6.Text = Str(MS6.Row)
            If MS6.Row = MS6.Rows - 1 Then MS6.Rows = MS6.Rows + 1

        End If

        ' Only zapoms6 stores this grid before the shared calculation and drawing calls; rism
        ' again runs only when ikons is 0.
        Call zapoms6()
        Call pro()
        Call m_obn()
        Call ris1()
        Call risq()
        Call ch3jk()


        If ikons = 0 Then Call rism()
    End Sub

    Private Sub MS4_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MS4.DblClick
        Dim k1, k2, i1, k As Short

        ' Torques use column 1 for the value, column 2 for the position and column 0 for the row
        ' number. There is no duration column, so deletion shifts only columns 1 and 2.
        MS4.Col = 1
        ss = InputBox("Задайте расчетное значение сосредоточенного крутящего момента (0-убрать момент), тм", "Крутящий момент")
    If ss = "" or val(ss) = 0 and MS4.Row = MS4.Rows-1 Then exit sub
		k = InStr(1, ss, ",", 1)
		If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
        ss = Format(Val(ss), "0.0##")
		k = InStr(1, ss, ",", 1)
		If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
		If ss = "" or val(ss) = 0 and MS4.Row = MS4.Rows-1 Then exit sub
        If Val(ss) = 0 Then
            k2 = MS4.Row + 1
            For i1 = k2 To MS4.Rows - 1
                For k1 = 0 To 2

                    MS4.Col = k1
                    MS4.Row = i1
                    ss = MS4.Text

                    MS4.Row = i1 - 1

                    If k1 = 0 Then MS4.Text = Str(MS4.Row) : GoTo 145

                    MS4.Text = ss
                    MS4.CellBackColor = System.Drawing.Color.White
145:
                Next
            Next
            MS4.Col = 0
            MS4.Text = ""
            MS4.CellBackColor = System.Drawing.Color.White
            MS4.Rows = MS4.Rows - 1

        Else

            MS4.Text = ss
180:
            MS4.Col = 2
            ss = InputBox("Задайте привязку от опоры (края консоли) слева, м", "Крутящий момент")
            ' On the new last row, cancel clears the entered torque and returns; elsewhere the
            ' prompt repeats.
            If ss = "" And MS4.Row = MS4.Rows - 1 Then MS4.Col = 1 : MS4.Text = "" : Exit Sub
            If ss = "" And MS4.Row <> MS4.Rows - 1 Then GoTo 180
147:
            k = InStr(1, ss, ",", 1)
            If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
            ss = Format(Val(ss), "0.0##")
            k = InStr(1, ss, ",", 1)
            If k > 0 Then ss = VB.Left(ss, k - 1) & "." & VB.Right(ss, Len(ss) - k)
            ' Unlike forces, there is no 1 mm margin at the left. Without Option7(6) any value
            ' above zero passes; with it zero is also allowed.
            If Val(ss) <= 0 And Option7(6).Checked = False Then MsgBox("Привязка должна иметь положительное значение!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 180

            If Val(ss) < 0 And Option7(6).Checked = True Then MsgBox("Привязка должна иметь положительное или нулевое значение!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 180
            If Combo6.SelectedIndex = 0 Then


                ' The upper limits follow the same option and toolbar cases as for forces but
                ' compare against the span directly. Where the strict limit applies, span 6
                ' refuses 6.0 but accepts 5.999, which the force grid refused.
                If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 180
                If Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 180
            End If
            If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше либо равна длине пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 180
            If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 180

            If Combo6.SelectedIndex <> 0 Then
                If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then MsgBox("Привязка должна быть меньше длины пролета!", MsgBoxStyle.Critical, "Неверное значение") : GoTo 180
            End If
148:
            MS4.Text = ss
            MS4.CellBackColor = System.Drawing.Color.White
            MS4.Col = 0
            MS4.Text = Str(MS4.Row)
            ' A completed last row gets a new blank row beneath it; MS2 is not resized here.
            If MS4.Row = MS4.Rows - 1 Then MS4.Rows = MS4.Rows + 1
        End If
        ' The torque chain stores with zapoms4 and ends with rist instead of risq, ch3jk and rism.
        Call zapoms4()
        Call pro()
        Call m_obn()
        Call ris1()

        Call rist()
    End Sub

End Class
End Namespace
