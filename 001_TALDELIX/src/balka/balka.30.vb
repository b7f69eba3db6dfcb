' Checks load-position entries in four grids against the value in Text1(2), and computes the pair
' qmsle/qmspr for the current itrpro. pro walks MS1, MS6, MS5 and MS4 in that order. In each grid
' it repaints the column 2 cells white, then red when a value reaches or passes the limit under
' the rule chosen by Combo6, Option7 and _Toolbar3_Button6. For MS6 it also checks column 3 and
' trims it so that columns 2 and 3 sum to no more than the limit. Errors pass through the shared
' field kmlr, which is reset before each grid, and the shared string ss carries cell text between
' steps.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math

Namespace balka
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Each grid check saves the current Row and Col, moves the cursor through rows 1 to Rows-2,
    ''' and restores the cursor before reporting, so row 0 and the last row are never examined. When
    ''' any cell is flagged, the grid's message is shown, its zapoms routine runs, and
    ''' Command9_Click is raised with that grid's button: 7 for MS1, 12 for MS6, 10 for MS5 and 8
    ''' for MS4.
    ''' </summary>
    Private Sub pro()
        Dim kk As Short
        Dim mmm As Single
        Dim pos, ll As Short
        Dim a, prt, a2 As String
        Dim kdr1, kdr2 As Short

        ' A kfw of 9960 skips every check and leaves all cell colours as they were.
        If kfw = 9960 Then Exit Sub

        kmlr = 0
        ' A grid of exactly two rows has no row the loop would visit, so it is skipped; with Rows
        ' = 5, rows 1 to 3 are checked.
        If MS1.Rows <> 2 Then
            kk = MS1.Row
            ll = MS1.Col
            MS1.Col = 2
            For pos = 1 To MS1.Rows - 2
                MS1.Row = pos
                MS1.CellBackColor = Color.White
                ' Val reads only a leading number, so empty or non-numeric text counts as 0 and is
                ' never above a positive limit.
                ss = MS1.Text
                ' With Combo6 at index 0 and Option7(7) checked, the toolbar button sets the
                ' comparison: off flags a value equal to the limit, on flags only values above it.
                ' With a limit of 6, a value of 6 turns red only when the button is off.
                If Combo6.SelectedIndex = 0 Then
                    If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then MS1.CellBackColor = Color.Red : kmlr = 1
                    If (Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True) Then MS1.CellBackColor = Color.Red : kmlr = 1
                End If

                ' These two rules apply whatever Combo6 shows, but only with the button on:
                ' Option7(12) flags values above the limit, and Option7(6) also flags the limit
                ' itself.
                If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then MS1.CellBackColor = Color.Red : kmlr = 1
                If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then MS1.CellBackColor = Color.Red : kmlr = 1

                ' Past index 0, a value equal to the limit is an error unless Option7(6) or
                ' Option7(12) is checked.
                If Combo6.SelectedIndex <> 0 Then
                    If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then MS1.CellBackColor = Color.Red : kmlr = 1
                End If

            Next
            ' The loop moved Row, so the saved cell is put back to keep the user's selection.
            MS1.Row = kk
            MS1.Col = ll

            If kmlr = 1 Then
                MsgBox("Ошибки в привязках сил !", MsgBoxStyle.Exclamation, "Нагрузки")
                zapoms1()
                Command9_Click(Command9.Item(7), New System.EventArgs())
            End If
        End If

        kmlr = 0
        If MS6.Rows <> 2 Then
            kk = MS6.Row
            ll = MS6.Col
            For pos = 1 To MS6.Rows - 2
                MS6.Row = pos
                MS6.Col = 3
                ' Column 3 is read first so that a row whose column 2 is 0 can be judged by column
                ' 3 instead.
                a = MS6.Text
                MS6.CellBackColor = Color.White
                MS6.Col = 2
                MS6.CellBackColor = Color.White
                ss = MS6.Text
                If Combo6.SelectedIndex = 0 Then
                    If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then MS6.CellBackColor = Color.Red : kmlr = 1
                    ' Unlike MS1, MS5 and MS4, this grid also flags a value equal to the limit
                    ' when the button is on, and it does the same for Option7(12) below.
                    If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then MS6.CellBackColor = Color.Red : kmlr = 1
                    ' When column 2 is 0, a column 3 value at or above the limit is an error, and
                    ' the red mark goes on column 3.
                    If Val(ss) = 0 And Val(a) >= Val(Text1(2).Text) And Option7(7).Checked = True Then MS6.Col = 3 : MS6.CellBackColor = Color.Red : kmlr = 1
                End If

                If Val(ss) >= Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then MS6.CellBackColor = Color.Red : kmlr = 1
                If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then MS6.CellBackColor = Color.Red : kmlr = 1

                If Val(ss) = 0 And Val(a) >= Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then MS6.Col = 3 : MS6.CellBackColor = Color.Red : kmlr = 1
                If Val(ss) = 0 And Val(a) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then MS6.Col = 3 : MS6.CellBackColor = Color.Red : kmlr = 1

                If Combo6.SelectedIndex <> 0 Then
                    If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then MS6.CellBackColor = Color.Red : kmlr = 1
                    If Val(ss) = 0 And Val(a) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then MS6.Col = 3 : MS6.CellBackColor = Color.Red : kmlr = 1
                End If

                ' a2 keeps column 2's value so that column 3 can be trimmed against it.
                a2 = ss
                MS6.Col = 3
                ss = MS6.Text
                ' If columns 2 and 3 together exceed the limit, column 3 is cut to the remainder:
                ' with a limit of 6, column 2 at 4.5 and column 3 at 2, the sum 6.5 is over 6, so
                ' column 3 becomes 1.5.
                If Val(a2) + Val(ss) > Val(Text1(2).Text) Then
                    ss = Format(Val(Text1(2).Text) - Val(a2), "0.0##")
                    ' Format follows the current culture and may produce a comma, which Val stops
                    ' at ("1,5" reads as 1), so the comma is swapped for a period; "0.0##" keeps
                    ' one to three decimals.
                    kdr1 = InStr(1, ss, ",", CompareMethod.Text)
                    If kdr1 > 0 Then ss = Strings.Left(ss, kdr1 - 1) + "." + Strings.Right(ss, Len(ss) - kdr1)
                    ss = Format(Val(ss), "0.0##")
                    kdr1 = InStr(1, ss, ",", CompareMethod.Text)
                    If kdr1 > 0 Then ss = Strings.Left(ss, kdr1 - 1) + "." + Strings.Right(ss, Len(ss) - kdr1)
                    ' A remainder of 0 or less, meaning column 2 is already at or above the limit,
                    ' leaves column 3 as it was.
                    If Val(ss) > 0 Then MS6.Text = ss
                End If

            Next
            MS6.Row = kk
            MS6.Col = ll

            If kmlr = 1 Then
                MsgBox("Ошибки в привязках участков с распределенной нагрузкой!", MsgBoxStyle.Exclamation, "Нагрузки")
                zapoms6()
                Command9_Click(Command9.Item(12), New System.EventArgs())
            End If
        End If

        kmlr = 0
        ' MS5 follows the same rules as MS1, with its own message and button 10.
        If MS5.Rows <> 2 Then
            kk = MS5.Row
            ll = MS5.Col
            MS5.Col = 2
            For pos = 1 To MS5.Rows - 2
                MS5.Row = pos
                MS5.CellBackColor = Color.White
                ss = MS5.Text
                If Combo6.SelectedIndex = 0 Then
                    If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then MS5.CellBackColor = Color.Red : kmlr = 1
                    If Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True Then MS5.CellBackColor = Color.Red : kmlr = 1
                End If

                If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then MS5.CellBackColor = Color.Red : kmlr = 1
                If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then MS5.CellBackColor = Color.Red : kmlr = 1

                If Combo6.SelectedIndex <> 0 Then
                    If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then MS5.CellBackColor = Color.Red : kmlr = 1
                End If

            Next
            MS5.Row = kk
            MS5.Col = ll

            If kmlr = 1 Then
                MsgBox("Ошибки в привязках сосредоточенного изгибающего момент !", MsgBoxStyle.Exclamation, "Нагрузки")
                zapoms5()
                Command9_Click(Command9.Item(10), New System.EventArgs())
            End If
        End If

        kmlr = 0
        ' MS4 is checked last, so an empty MS4 simply ends the routine; its rules match MS1 and
        ' MS5.
        If MS4.Rows = 2 Then Exit Sub
        kk = MS4.Row
        ll = MS4.Col
        MS4.Col = 2
        For pos = 1 To MS4.Rows - 2
            MS4.Row = pos
            MS4.CellBackColor = Color.White
            ss = MS4.Text
            If Combo6.SelectedIndex = 0 Then
                If Val(ss) >= Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = False Then MS4.CellBackColor = Color.Red : kmlr = 1
                If (Val(ss) > Val(Text1(2).Text) And Option7(7).Checked = True And _Toolbar3_Button6.Checked = True) Then MS4.CellBackColor = Color.Red : kmlr = 1
            End If

            If Val(ss) > Val(Text1(2).Text) And Option7(12).Checked = True And _Toolbar3_Button6.Checked = True Then MS4.CellBackColor = Color.Red : kmlr = 1
            If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = True And _Toolbar3_Button6.Checked = True Then MS4.CellBackColor = Color.Red : kmlr = 1

            If Combo6.SelectedIndex <> 0 Then
                If Val(ss) >= Val(Text1(2).Text) And Option7(6).Checked = False And Option7(12).Checked = False Then MS4.CellBackColor = Color.Red : kmlr = 1
            End If

        Next
        MS4.Row = kk
        MS4.Col = ll

        If kmlr = 1 Then
            MsgBox("Ошибки в привязках сосредоточенного крутящего момента !", MsgBoxStyle.Exclamation, "Нагрузки")
            zapoms4()
            Command9_Click(Command9.Item(8), New System.EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' Both values start at 0, so any case not matched below leaves them 0. The first test of each
    ''' pair parses as (Ch3 And Ch4 And irisq = 1) Or irisq = 2, because And binds tighter than Or.
    ''' When irisq is 1 the second line overwrites the first, so irisq 2 takes jmm and the _all
    ''' totals, irisq 1 takes jmm_ with qmz1/qmz2, and any other irisq leaves 0.
    ''' </summary>
    Private Sub rkorr()
        qmsle = 0
        qmspr = 0
        '1
        If itrpro = 7 And Val(st12(2, 6)) > 0 And Check2(2).Checked = False Then
            ' For itrpro 7 with Check2(2) off and a positive st12(2, 6), the left value is the
            ' negated qmz1 total and the right value is entry 1.
            If (Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2) Then qmsle = -qmz1_all : qmspr = jmm(1)
            If irisq = 1 Then qmsle = -qmz1 : qmspr = jmm_(1)
        End If
        '2
        If itrpro = 7 And Check2(2).Checked = True Then
            ' With Check2(2) on, the pair becomes entries 1 and 2 whatever st12(2, 6) holds.
            If (Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2) Then qmsle = jmm(1) : qmspr = jmm(2)
            If irisq = 1 Then qmsle = jmm_(1) : qmspr = jmm_(2)
        End If
        '3
        If itrpro = 7 And Val(st12(2, 6)) = 0 And Check2(2).Checked = False Then
            ' A zero st12(2, 6) gives a left value of 0; a negative one matches none of the three
            ' itrpro 7 cases and leaves both values at 0.
            If (Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2) Then qmsle = 0 : qmspr = jmm(1)
            If irisq = 1 Then qmsle = 0 : qmspr = jmm_(1)
        End If

        '4
        If itrpro > 7 And itrpro < 12 And Check2(2).Checked = True Then
            ' For itrpro 8 to 11 with Check2(2) on, the pair is entries itrpro-6 and itrpro-5, so
            ' itrpro 9 gives jmm(3) and jmm(4).
            If (Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2) Then qmsle = jmm(itrpro - 6) : qmspr = jmm(itrpro - 5)
            If irisq = 1 Then qmsle = jmm_(itrpro - 6) : qmspr = jmm_(itrpro - 5)
        End If

        '5
        If itrpro > 7 And itrpro < 12 And Check2(2).Checked = False Then
            ' With Check2(2) off the indices drop by one, so itrpro 9 gives jmm(2) and jmm(3).
            If (Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2) Then qmsle = jmm(itrpro - 7) : qmspr = jmm(itrpro - 6)
            If irisq = 1 Then qmsle = jmm_(itrpro - 7) : qmspr = jmm_(itrpro - 6)
        End If

        ' When Combo6's leading number equals itrpro-6 (for example itrpro 9 with Combo6 showing
        ' 3) and Check2(3) is off, the right value is replaced; this runs for any itrpro, after
        ' the blocks above.
        If Val(Combo6.Text) = itrpro - 6 Then
            '10
            If Val(st12(2, 12)) > 0 And Check2(3).Checked = False Then
                ' A positive st12(2, 12) sets the right value to the negated qmz2 total.
                If (Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2) Then qmspr = -qmz2_all
                If irisq = 1 Then qmspr = -qmz2
            End If

            '15
            If Val(st12(2, 12)) = 0 And Check2(3).Checked = False Then
                ' A zero st12(2, 12) clears the right value; a negative one keeps whatever the
                ' blocks above set.
                If (Ch3.Checked And Ch4.Checked And irisq = 1 Or irisq = 2) Then qmspr = 0
                If irisq = 1 Then qmspr = 0
            End If
        End If
    End Sub

End Class
End Namespace
