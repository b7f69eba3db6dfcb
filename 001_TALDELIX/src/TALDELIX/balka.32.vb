' Draws the beam's design scheme into an off-screen bitmap and hands it to the p2 picture box. The
' picture holds the beam axis, the end and intermediate supports, the dimension chains, and then
' point forces, moments, arc symbols, repeated arc symbols and distributed loads. Segment lengths
' come from row 2 of st12: column 6 is the left end segment, 7 to 11 are the spans and 12 is the
' right end segment. Load tables come from the MS1, MS5, MS4 and MS6 grid arrays on formq, and end
' load values come from st13. Each load pass walks the same segments and keeps a running offset in
' sotstl, so a position read from a grid is measured from the start of its own segment. The class
' fields qsc, q and jmaxn are overwritten here, and after the last pass qsc holds a load ratio
' instead of the pixel scale.
Namespace TALDELIX
    Partial Friend Class balka
        Inherits Form

        ''' <summary>
        ''' Builds the whole picture in one pass. Control flow uses GoTo labels to skip segments and
        ''' rows, and any runtime error after On Error is set jumps to the cleanup at label 456.
        ''' </summary>
        Private Sub ris1()
            ' ---------------------рисование расчетной схемы----------------------
            Dim fn1 As New Font("Times New Roman", 7)
            Dim bm As New Bitmap(p2.Width, p2.Height)
            Dim gr1 As Graphics = Graphics.FromImage(bm)
            ' Scratch table for one grid at a time; it is redimensioned for every segment. Column
            ' 1 is the value, column 2 the position, and the remaining columns are compared when
            ' equal loads are merged.
            Dim qssm(,) As Single
            Dim derr As Double
            ' i and j index grid rows, k indexes MS6 rows, t steps the repeated symbols, and ss
            ' steps the hatch lines. All of them are Short, so pixel positions must stay within
            ' the Short range.
            Dim i, j, k, t, ss As Short
            ' Each early exit disposes the graphics, bitmap and font it has already created,
            ' because nothing else owns them yet.
            If ist28 = 1 Then gr1.Dispose() : bm.Dispose() : fn1.Dispose() : Exit Sub
            ' qlobb is expected to refresh qlob, the overall length. A zero length would make the
            ' pixel scale below divide by zero, so drawing stops in that case.
            qlobb()
            If kzagru = 1 Or qlob = 0 Then gr1.Dispose() : bm.Dispose() : fn1.Dispose() : Exit Sub
            ' The handler is set only after the early exits, so an error raised inside the first
            ' qlobb call is not caught here.
            On Error GoTo 456
            gr1.Clear(Color.White)
            ' The old background image is removed and the box refreshed before the new image is
            ' assigned at the end.
            p2.BackgroundImageLayout = ImageLayout.None
            p2.BackgroundImage = Nothing
            p2.Refresh()

            ' Client width and height anchor every coordinate. The beam axis lies at hy - 30, and
            ' the usable length runs from x = 30 to hx - 30, leaving a 30-pixel margin on each
            ' side.
            Dim hy, hx As Short
            hy = p2.ClientRectangle.Height
            hx = p2.ClientRectangle.Width

            ' The 2-pixel black axis is drawn first; the supports drawn over it use a separate
            ' colour set on the next line.
            pen1.Width = 2 : pen1.DashStyle = Drawing2D.DashStyle.Solid
            pen1.Color = Color.Black
            gr1.DrawLine(pen1, 30, hy - 30, hx - 30, hy - 30)
            pen1.Color = ColorTranslator.FromOle(4329418)
            ' Right end pinned support, a triangle with its apex on the axis end. With Combo6 at 0
            ' it needs _Toolbar3_Button4 and a zero right end segment. With a higher index it
            ' needs Check2(3) cleared and a zero right end segment.
            If Combo6.SelectedIndex = 0 Or (Combo6.SelectedIndex > 0 And Not Check2(3).Checked And Val(st12(2, 12)) = 0) Then
                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button4.Checked And Val(st12(2, 12)) = 0) Or Combo6.SelectedIndex > 0 Then
                    gr1.DrawLine(pen1, hx - 30, hy - 30, hx - 40, hy - 20)
                    gr1.DrawLine(pen1, hx - 40, hy - 20, hx - 20, hy - 20)
                    gr1.DrawLine(pen1, hx - 20, hy - 20, hx - 30, hy - 30)
                End If
            End If
            ' Right end clamp: a short vertical bar with three slanted hatch strokes. It is drawn
            ' for Combo6 at 0 with _Toolbar3_Button5, or for a higher index with Check2(3)
            ' checked.
            If Combo6.SelectedIndex = 0 Or (Combo6.SelectedIndex > 0 And Check2(3).Checked) Then
                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked) Or Combo6.SelectedIndex > 0 Then
                    gr1.DrawLine(pen1, hx - 30, hy - 30, hx - 30, hy - 20)
                    gr1.DrawLine(pen1, hx - 30, hy - 30, hx - 30, hy - 40)

                    gr1.DrawLine(pen1, hx - 30, hy - 30, hx - 24, hy - 24)
                    gr1.DrawLine(pen1, hx - 30, hy - 21, hx - 24, hy - 15)
                    gr1.DrawLine(pen1, hx - 30, hy - 40, hx - 24, hy - 34)
                End If
            End If
            ' Left end pinned triangle; the rules mirror the right end, using column 6 and
            ' _Toolbar3_Button1 or Check2(2).
            If Combo6.SelectedIndex = 0 Or (Combo6.SelectedIndex > 0 And Not Check2(2).Checked And Val(st12(2, 6)) = 0) Then

                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button1.Checked And Val(st12(2, 6)) = 0) Or Combo6.SelectedIndex > 0 Then
                    gr1.DrawLine(pen1, 30, hy - 30, 20, hy - 20)
                    gr1.DrawLine(pen1, 20, hy - 20, 40, hy - 20)
                    gr1.DrawLine(pen1, 40, hy - 20, 30, hy - 30)
                End If
            End If
            ' Left end clamp, drawn for _Toolbar3_Button2 at index 0 or for Check2(2) at higher
            ' indexes.
            If Combo6.SelectedIndex = 0 Or (Combo6.SelectedIndex > 0 And Check2(2).Checked) Then

                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked) Or Combo6.SelectedIndex > 0 Then
                    gr1.DrawLine(pen1, 30, hy - 30, 30, hy - 20)
                    gr1.DrawLine(pen1, 30, hy - 30, 30, hy - 40)
                    gr1.DrawLine(pen1, 30, hy - 30, 24, hy - 24)
                    gr1.DrawLine(pen1, 30, hy - 21, 24, hy - 15)
                    gr1.DrawLine(pen1, 30, hy - 40, 24, hy - 34)
                End If
            End If
            ' qlob is recomputed before the scale is taken. The zero check above ran on the
            ' earlier call's result.
            qlobb()
            ' qsc is pixels per unit of length. For example, with hx = 660 and qlob = 12, qsc =
            ' 600 / 12 = 50, so a point at 3 units lands at x = 30 + 150 = 180.
            qsc = (hx - 60) / qlob
            ' In single-span layout (index 0), a nonzero end segment moves the support inward by
            ' that segment's length.
            If Combo6.SelectedIndex = 0 Then
                ' The left inner support sits at 30 + st12(2,6)*qsc and is skipped when the left
                ' end is clamped.
                If Val(st12(2, 6)) > 0 And Not _Toolbar3_Button2.Checked Then
                    gr1.DrawLine(pen1, CSng(30 + Val(st12(2, 6)) * qsc), hy - 30, CSng(20 + Val(st12(2, 6)) * qsc), hy - 20)
                    gr1.DrawLine(pen1, CSng(20 + Val(st12(2, 6)) * qsc), hy - 20, CSng(Val(st12(2, 6)) * qsc + 40), hy - 20)
                    gr1.DrawLine(pen1, CSng(Val(st12(2, 6)) * qsc + 40), hy - 20, CSng(10 + Val(st12(2, 6)) * qsc + 20), hy - 30)
                End If
                ' The right inner support is measured back from hx - 30. It is skipped when
                ' _Toolbar3_Button5 or _Toolbar3_Button6 is checked.
                If Val(st12(2, 12)) > 0 And Not _Toolbar3_Button5.Checked And Not _Toolbar3_Button6.Checked Then
                    gr1.DrawLine(pen1, CSng(hx - 30 - Val(st12(2, 12)) * qsc), hy - 30, CSng(hx - 40 - Val(st12(2, 12)) * qsc), hy - 20)
                    gr1.DrawLine(pen1, CSng(hx - 40 - Val(st12(2, 12)) * qsc), hy - 20, CSng(hx - 20 - Val(st12(2, 12)) * qsc), hy - 20)
                    gr1.DrawLine(pen1, CSng(hx - 20 - Val(st12(2, 12)) * qsc), hy - 20, CSng(hx - 30 - Val(st12(2, 12)) * qsc), hy - 30)
                End If
            End If


            ''---------------------------------------------------------
            If Combo6.SelectedIndex > 0 Then

                ' For multi-span layouts, ststl holds the left end segment text only when that
                ' segment exists and the left end is not clamped. Otherwise it stays empty, and
                ' Val of it gives a starting offset of 0.
                Dim ststl As String
                ststl = ""
                If Val(st12(2, 6)) > 0 And Not Check2(2).Checked Then ststl = st12(2, 6)
                If ststl <> "" Then

                    gr1.DrawLine(pen1, CSng(30 + Val(ststl) * qsc), hy - 30, CSng(20 + Val(ststl) * qsc), hy - 20)
                    gr1.DrawLine(pen1, CSng(20 + Val(ststl) * qsc), hy - 20, CSng(Val(ststl) * qsc + 40), hy - 20)

                    gr1.DrawLine(pen1, CSng(Val(ststl) * qsc + 40), hy - 20, CSng(Val(ststl) * qsc + 30), hy - 30)

                End If


                ' rangl accumulates lengths from the left edge, so each intermediate support is
                ' drawn at the running sum of the segments before it.
                Dim rangl As Single
                rangl = Val(ststl)
                Dim smmn As Short

                ' The loop covers span columns 7 to 10. The span whose column equals
                ' Combo6.SelectedIndex + 7 is added without drawing, and control leaves the loop.
                ' For example, index 1 adds span 7, drawing its end support if Option7(7) is
                ' enabled, then adds span 8 and jumps.
                For smmn = 7 To 10
                    If smmn = Combo6.SelectedIndex + 7 Then
                        rangl = rangl + Val(st12(2, smmn))
                        GoTo 234
                    End If


                    ' A span column whose option is disabled adds nothing to rangl, so later
                    ' supports shift left by its length.
                    If Option7(smmn).Enabled Then


                        rangl = rangl + Val(st12(2, smmn))

                        gr1.DrawLine(pen1, CSng(30 + rangl * qsc), hy - 30, CSng(20 + rangl * qsc), hy - 20)

                        gr1.DrawLine(pen1, CSng(20 + rangl * qsc), hy - 20, CSng(rangl * qsc + 40), hy - 20)

                        gr1.DrawLine(pen1, CSng(rangl * qsc + 40), hy - 20, CSng(10 + rangl * qsc + 20), hy - 30)

                    End If
                Next
                ' Reached only when the loop completes without the jump, which is when
                ' Combo6.SelectedIndex + 7 exceeds 10. The last span, column 11, is then added.
                rangl = rangl + Val(st12(2, 11))
234:

                ststl = ""
                ' A support between the last span and the right end segment is drawn at rangl. The
                ' right end segment must be nonzero and the right end must not be clamped.
                If Val(st12(2, 12)) > 0 And Not Check2(3).Checked Then ststl = st12(2, 12)
                If ststl <> "" Then

                    gr1.DrawLine(pen1, CSng(30 + rangl * qsc), hy - 30, CSng(20 + rangl * qsc), hy - 20)
                    gr1.DrawLine(pen1, CSng(20 + rangl * qsc), hy - 20, CSng(rangl * qsc + 40), hy - 20)
                    gr1.DrawLine(pen1, CSng(rangl * qsc + 40), hy - 20, CSng(10 + rangl * qsc + 20), hy - 30)
                End If


            End If


            ' Dimension chains use a thin black pen below the axis. Each chain has ticks from hy -
            ' 15 to hy - 5, a line at hy - 10, slashes at both ends and a centred label at hy -
            ' 25.
            pen1.Width = 1
            pen1.Color = Color.Black
            ' When the single span equals the whole length, one dimension covers the full beam.
            ' Otherwise the separate chains below are drawn.
            If Combo6.SelectedIndex = 0 And qlob = Val(st12(2, 7)) Then

                gr1.DrawLine(pen1, 30, hy - 15, 30, hy - 5)
                gr1.DrawLine(pen1, hx - 30, hy - 15, hx - 30, hy - 5)
                gr1.DrawLine(pen1, 25, hy - 10, hx - 24, hy - 10)
                gr1.DrawLine(pen1, 35, hy - 15, 25, hy - 5)
                gr1.DrawLine(pen1, hx - 25, hy - 15, hx - 35, hy - 5)

                gr1.DrawString(Format(Val(st12(2, 7)), "0.0##"), fn1, System.Drawing.Brushes.Black, hx / 2 - 10, hy - 25)

            End If
            ' sotstl is the start and sotpr the end of the dimension currently drawn, both in
            ' length units from the left edge.
            Dim sotstl As Single = 0
            Dim sotpr As Single
            ' The left end segment dimension runs from the edge to its length, and sotstl is set
            ' to that length so the next span dimension starts there.
            If (Combo6.SelectedIndex = 0 And Val(st12(2, 6)) > 0 And Not _Toolbar3_Button2.Checked) Or (Combo6.SelectedIndex > 0 And Val(st12(2, 6)) > 0 And Not Check2(2).Checked) Then
                sotstl = Val(st12(2, 6))

                gr1.DrawLine(pen1, 30, hy - 15, 30, hy - 5)
                gr1.DrawLine(pen1, CSng(30 + sotstl * qsc), hy - 15, CSng(30 + sotstl * qsc), hy - 5)
                gr1.DrawLine(pen1, 25, hy - 10, CSng(36 + sotstl * qsc), hy - 10)
                gr1.DrawLine(pen1, 35, hy - 15, 25, hy - 5)
                gr1.DrawLine(pen1, CSng(35 + sotstl * qsc), hy - 15, CSng(25 + sotstl * qsc), hy - 5)

                gr1.DrawString(Format(Val(st12(2, 6)), "0.0##"), fn1, System.Drawing.Brushes.Black, (60 + sotstl * qsc) / 2 - 10, hy - 25)

            End If
            ' The first span dimension runs from sotstl to sotstl + st12(2,7). sotpr keeps that
            ' end for the chain of later spans.
            If (Combo6.SelectedIndex = 0 And Not qlob = Val(st12(2, 7))) Or Combo6.SelectedIndex > 0 Then
                sotpr = sotstl + Val(st12(2, 7))

                gr1.DrawLine(pen1, CSng(30 + sotstl * qsc), hy - 15, CSng(30 + sotstl * qsc), hy - 5)
                gr1.DrawLine(pen1, CSng(30 + sotpr * qsc), hy - 15, CSng(30 + sotpr * qsc), hy - 5)
                gr1.DrawLine(pen1, CSng(25 + sotstl * qsc), hy - 10, CSng(36 + sotpr * qsc), hy - 10)
                gr1.DrawLine(pen1, CSng(35 + sotstl * qsc), hy - 15, CSng(25 + sotstl * qsc), hy - 5)
                gr1.DrawLine(pen1, CSng(35 + sotpr * qsc), hy - 15, CSng(25 + sotpr * qsc), hy - 5)

                gr1.DrawString(Format(Val(st12(2, 7)), "0.0##"), fn1, System.Drawing.Brushes.Black, (30 + sotstl * qsc + 30 + sotpr * qsc) / 2 - 10, hy - 25)

            End If

            ' The right end segment dimension is measured back from hx - 30. It reuses sotstl only
            ' as a local length; the span chain continues from sotpr.
            If (Combo6.SelectedIndex = 0 And Val(st12(2, 12)) > 0 And Not _Toolbar3_Button5.Checked And Not _Toolbar3_Button6.Checked) Or (Combo6.SelectedIndex > 0 And Val(st12(2, 12)) > 0 And Not Check2(3).Checked) Then
                sotstl = Val(st12(2, 12))
                gr1.DrawLine(pen1, CSng(hx - 30 - sotstl * qsc), hy - 15, CSng(hx - 30 - sotstl * qsc), hy - 5)
                gr1.DrawLine(pen1, hx - 30, hy - 15, hx - 30, hy - 5)
                gr1.DrawLine(pen1, CSng(hx - 35 - sotstl * qsc), hy - 10, hx - 25, hy - 10)
                gr1.DrawLine(pen1, CSng(hx - 25 - sotstl * qsc), hy - 15, CSng(hx - 35 - sotstl * qsc), hy - 5)
                gr1.DrawLine(pen1, hx - 25, hy - 15, hx - 35, hy - 5)


                ' The label is centred between the two tick positions and moved 10 pixels left to
                ' roughly centre the text.
                gr1.DrawString(Format(Val(st12(2, 12)), "0.0##"), fn1, System.Drawing.Brushes.Black, ((hx - 30 - sotstl * qsc + hx - 30) / 2 - 10), hy - 25)

            End If

            ''---------------------------------------------------------

            If Combo6.SelectedIndex > 0 Then
                ' Continues the span chain for columns 8 to 11. sotstl is reset to the previous
                ' end on every pass, so a disabled span adds no length and draws no dimension.
                Dim smmn As Short
                For smmn = 8 To 11
                    sotstl = sotpr
                    If Option7(smmn).Enabled Then
                        sotpr = sotpr + Val(st12(2, smmn))
                        gr1.DrawLine(pen1, CSng(30 + sotstl * qsc), hy - 15, CSng(30 + sotstl * qsc), hy - 5)
                        gr1.DrawLine(pen1, CSng(30 + sotpr * qsc), hy - 15, CSng(30 + sotpr * qsc), hy - 5)
                        gr1.DrawLine(pen1, CSng(25 + sotstl * qsc), hy - 10, CSng(36 + sotpr * qsc), hy - 10)
                        gr1.DrawLine(pen1, CSng(35 + sotstl * qsc), hy - 15, CSng(25 + sotstl * qsc), hy - 5)
                        gr1.DrawLine(pen1, CSng(35 + sotpr * qsc), hy - 15, CSng(25 + sotpr * qsc), hy - 5)

                        gr1.DrawString(Format(Val(st12(2, smmn)), "0.0##"), fn1, System.Drawing.Brushes.Black, ((30 + sotstl * qsc + 30 + sotpr * qsc) / 2 - 10), hy - 25)


                    End If
                Next
            End If

            ' From here each load pass restarts the segment offset at 0. The same skip rules
            ' decide which segments are visited, so offsets agree across passes.
            pen1.Width = 2
            sotstl = 0

            Dim xt As Short
            ' xt walks the segment columns: 6 is the left end segment, 7 to 11 the spans and 12
            ' the right end segment.
            For xt = 6 To 12
                ' With Combo6 at 0 and _Toolbar3_Button6 checked, only segment 7 is drawn. xt
                ' jumps straight to 7 past the skip tests, and the test at the end of the body
                ' leaves the loop.
                If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 6 Then
                    xt = 7
                    GoTo 4534564
                End If
                ' Disabled spans jump to the end of the body, so their length is not added to
                ' sotstl.
                If Not Option7(xt).Enabled And xt > 7 And xt < 12 Then GoTo 46757541
                ' A left end segment that is clamped or has zero length is replaced by segment 7
                ' in the same iteration. The offset then stays 0 for the first span.
                If (xt = 6 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 6 And ((Combo6.SelectedIndex > 0 And Check2(2).Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                ' A clamped or zero-length right end segment ends the pass, because it is the last
                ' column.
                If (xt = 12 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked) Or Val(st12(2, xt)) = 0)) Then Exit For
                If (xt = 12 And ((Combo6.SelectedIndex > 0 And Check2(3).Checked) Or Val(st12(2, xt)) = 0)) Then Exit For
4534564:
                Dim sv4 As Boolean
                sv4 = False
                ' With more than one data row (the grid keeps a header row and a trailing row, so
                ' data rows are 1 to Rows - 2), the rows are copied into qssm so equal loads can
                ' be combined.
                If My.Forms.formq.MS1(xt).Rows > 3 Then
                    sv4 = True
                    ' The ReDim bounds allow 1-based indexing up to Rows - 2; row and column 0
                    ' stay unused.
                    ReDim qssm(My.Forms.formq.MS1(xt).Rows - 2, 3)
                    Dim maxg As Short = My.Forms.formq.MS1(xt).Rows - 2
                    For i = 1 To maxg
                        My.Forms.formq.MS1(xt).Row = i
                        My.Forms.formq.MS1(xt).Col = 1
                        qssm(i, 1) = Val(My.Forms.formq.MS1(xt).Text)
                        My.Forms.formq.MS1(xt).Col = 2
                        qssm(i, 2) = Val(My.Forms.formq.MS1(xt).Text)
                        My.Forms.formq.MS1(xt).Col = 3
                        qssm(i, 3) = Val(My.Forms.formq.MS1(xt).Text)
                    Next i
                    ' Every later row j at the same position as row i is merged into i. Its value
                    ' is added to i, and its position is negated to mark it as consumed. For
                    ' example, two 5-unit forces at position 2 become one 10-unit label, and the
                    ' second row is skipped when drawing.
                    Dim maxu As Short = My.Forms.formq.MS1(xt).Rows - 3
                    For i = 1 To maxu
                        Dim maxu2 As Short = My.Forms.formq.MS1(xt).Rows - 2
                        For j = i + 1 To maxu2
                            ' With both Ch3 and Ch4 checked, rows merge regardless of their
                            ' column-3 type.
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And Ch3.Checked = True And Ch4.Checked = True Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                            ' With only one of Ch3 or Ch4 checked, rows merge only when their
                            ' column-3 types also match.
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And Ch3.Checked = True And Ch4.Checked = False And qssm(i, 3) = qssm(j, 3) Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And Ch3.Checked = False And Ch4.Checked = True And qssm(i, 3) = qssm(j, 3) Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                        Next j
                    Next i

                End If
                ' With exactly one data row there is nothing to merge, so only its value is kept.
                ' sv4 stays False, so no row is treated as consumed.
                If My.Forms.formq.MS1(xt).Rows = 3 Then
                    ReDim qssm(1, 3)
                    My.Forms.formq.MS1(xt).Row = 1
                    My.Forms.formq.MS1(xt).Col = 1
                    qssm(1, 1) = Val(My.Forms.formq.MS1(xt).Text)
                End If

                ' Rows - 2 is 0 or less for an empty grid, so the loop body never runs.
                For i = 1 To My.Forms.formq.MS1(xt).Rows - 2
                    ' Rows marked as merged are skipped; their values are already included in an
                    ' earlier row's label.
                    If sv4 And qssm(i, 2) < 0 Then GoTo 87
                    pen1.Color = ColorTranslator.FromOle(16744576)
                    My.Forms.formq.MS1(xt).Row = i
                    My.Forms.formq.MS1(xt).Col = 3
                    ' Column 3 selects which checkbox shows a row: type 0 needs Ch3 and type 1
                    ' needs Ch4.
                    If Ch3.Checked = False And Val(My.Forms.formq.MS1(xt).Text) = 0 Then
                        GoTo 87
                    ElseIf Ch4.Checked = False And Val(My.Forms.formq.MS1(xt).Text) = 1 Then
                        GoTo 87
                    End If
                    My.Forms.formq.MS1(xt).Col = 2
                    ' A zero position is drawn only on the left end segment, where it is the left
                    ' edge of the beam. In other segments it is skipped.
                    If Val(My.Forms.formq.MS1(xt).Text) = 0 And Not xt = 6 Then
                        GoTo 87
                    End If
                    Dim rpx As Integer, rpy As Integer
                    ' Position is segment offset plus in-segment position, both scaled by qsc. For
                    ' example, sotstl = 4, position 1.5 and qsc = 50 give x = 30 + 275 = 305.
                    rpx = 30 + sotstl * qsc + Val(My.Forms.formq.MS1(xt).Text) * qsc
                    rpy = hy - 30

                    ' A downward arrow with its tip on the axis: two 7-pixel head strokes and a
                    ' 35-pixel shaft.
                    gr1.DrawLine(pen1, rpx, rpy, rpx - 7, rpy - 7)
                    gr1.DrawLine(pen1, rpx, rpy, rpx + 7, rpy - 7)
                    gr1.DrawLine(pen1, rpx, rpy, rpx, rpy - 35)
                    My.Forms.formq.MS1(xt).Col = 1
                    pen1.Color = Color.Black
                    ' The label shows the merged value from qssm, not the raw grid text.
                    gr1.DrawString(Format(qssm(i, 1), "0.0##"), fn1, System.Drawing.Brushes.Black, rpx + 2, rpy - 35)

87:
                Next i
                ' Moving to the next segment adds this segment's full length to the offset.
                sotstl = sotstl + Val(st12(2, xt))
46757541:
                ' Ends the pass after segment 7 in the single-segment case described above.
                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 7) Then Exit For
            Next
4675:
            pen1.Width = 2
            sotstl = 0

            ' Second pass: the same segment walk, with the MS5 grids drawn as arcs.
            For xt = 6 To 12
                If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 6 Then
                    xt = 7
                    GoTo 45345641
                End If
                If Not Option7(xt).Enabled And xt > 7 And xt < 12 Then GoTo 467575412
                If (xt = 6 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 6 And ((Combo6.SelectedIndex > 0 And Check2(2).Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 12 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked) Or Val(st12(2, xt)) = 0)) Then Exit For
                If (xt = 12 And ((Combo6.SelectedIndex > 0 And Check2(3).Checked) Or Val(st12(2, xt)) = 0)) Then Exit For
45345641:
                Dim sv5 As Boolean
                sv5 = False
                ' The merge and type rules match the MS1 pass, applied to the MS5 tables.
                If My.Forms.formq.MS5(xt).Rows > 3 Then
                    sv5 = True
                    ReDim qssm(My.Forms.formq.MS5(xt).Rows - 2, 3)
                    Dim maxw As Short = My.Forms.formq.MS5(xt).Rows - 2
                    For i = 1 To maxw
                        My.Forms.formq.MS5(xt).Row = i
                        My.Forms.formq.MS5(xt).Col = 1
                        qssm(i, 1) = Val(My.Forms.formq.MS5(xt).Text)
                        My.Forms.formq.MS5(xt).Col = 2
                        qssm(i, 2) = Val(My.Forms.formq.MS5(xt).Text)
                        My.Forms.formq.MS5(xt).Col = 3
                        qssm(i, 3) = Val(My.Forms.formq.MS5(xt).Text)
                    Next i
                    Dim maxp As Short = My.Forms.formq.MS5(xt).Rows - 3
                    For i = 1 To maxp
                        Dim maxp2 As Short = My.Forms.formq.MS5(xt).Rows - 2
                        For j = i + 1 To maxp2
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And Ch3.Checked = True And Ch4.Checked = True Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And Ch3.Checked = True And Ch4.Checked = False And qssm(i, 3) = qssm(j, 3) Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And Ch3.Checked = False And Ch4.Checked = True And qssm(i, 3) = qssm(j, 3) Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                        Next j
                    Next i

                End If
                If My.Forms.formq.MS5(xt).Rows = 3 Then
                    ReDim qssm(1, 3)
                    My.Forms.formq.MS5(xt).Row = 1
                    My.Forms.formq.MS5(xt).Col = 1
                    qssm(1, 1) = Val(My.Forms.formq.MS5(xt).Text)
                End If
                ' Row filtering and positioning match the MS1 pass, with a different colour.
                For i = 1 To My.Forms.formq.MS5(xt).Rows - 2
                    If sv5 And qssm(i, 2) < 0 Then GoTo 879
                    pen1.Color = ColorTranslator.FromOle(12632064)
                    My.Forms.formq.MS5(xt).Row = i
                    My.Forms.formq.MS5(xt).Col = 3
                    If Ch3.Checked = False And Val(My.Forms.formq.MS5(xt).Text) = 0 Then
                        GoTo 879
                    ElseIf Ch4.Checked = False And Val(My.Forms.formq.MS5(xt).Text) = 1 Then
                        GoTo 879
                    End If
                    My.Forms.formq.MS5(xt).Col = 2
                    If Val(My.Forms.formq.MS5(xt).Text) = 0 And Not xt = 6 Then
                        GoTo 879
                    End If
                    Dim mpx As Integer, mpy As Integer

                    ' The arc centre sits on the axis at the load's position.
                    mpx = 30 + sotstl * qsc + Val(My.Forms.formq.MS5(xt).Text) * qsc
                    mpy = hy - 30
                    ' The arc's bounding box is a 30-pixel square around the point. It starts at
                    ' 150 degrees and sweeps 210 degrees clockwise in GDI+ angles, ending at the
                    ' right side.
                    gr1.DrawArc(pen1, mpx - 15, mpy - 15, 30.0F, 30.0F, 150.0F, 210.0F)
                    ' Two short strokes at the arc's end at mpx + 15 form the arrowhead.
                    gr1.DrawLine(pen1, mpx + 15, mpy, mpx + 15 - 7, mpy - 6)
                    gr1.DrawLine(pen1, mpx + 15, mpy, mpx + 15 + 6, mpy - 7)
                    My.Forms.formq.MS5(xt).Col = 1
                    pen1.Color = Color.Black
                    gr1.DrawString(Format(qssm(i, 1), "0.0##"), fn1, System.Drawing.Brushes.Black, mpx - 15, mpy - 35)

879:
                Next i

                ' The offset advances exactly as in the other passes.
                sotstl = sotstl + Val(st12(2, xt))
467575412:
                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 7) Then Exit For
            Next
46758:
            ' The MS4 pass and the next pass run only when Ch3 is checked.
            If Not Ch3.Checked Then GoTo 46755
            pen1.Width = 2
            sotstl = 0

            For xt = 6 To 12
                If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 6 Then
                    xt = 7
                    GoTo 453456413
                End If
                If Not Option7(xt).Enabled And xt > 7 And xt < 12 Then GoTo 23235
                If (xt = 6 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 6 And ((Combo6.SelectedIndex > 0 And Check2(2).Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 12 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked) Or Val(st12(2, xt)) = 0)) Then Exit For
                If (xt = 12 And ((Combo6.SelectedIndex > 0 And Check2(3).Checked) Or Val(st12(2, xt)) = 0)) Then Exit For

453456413:
                ' MS4 rows are neither merged nor filtered by type; each row with a usable
                ' position is drawn.
                For i = 1 To My.Forms.formq.MS4(xt).Rows - 2
                    pen1.Color = ColorTranslator.FromOle(49152)
                    My.Forms.formq.MS4(xt).Row = i
                    My.Forms.formq.MS4(xt).Col = 2
                    If Val(My.Forms.formq.MS4(xt).Text) = 0 And Not xt = 6 Then
                        GoTo 877
                    End If
                    Dim rx As Integer, ry As Integer

                    ' These symbols sit 15 pixels above the axis, centred at hy - 45.
                    rx = 30 + sotstl * qsc + Val(My.Forms.formq.MS4(xt).Text) * qsc
                    ry = hy - 45
                    ' A tall elliptical arc, 20 by 40 pixels, sweeping 235 degrees from 80
                    ' degrees. The two lines after it form its arrowhead near the upper right.
                    gr1.DrawArc(pen1, rx - 10, ry - 20, 20.0F, 40.0F, 80.0F, 235.0F)
                    gr1.DrawLine(pen1, rx + 14 - 1, ry - 14, rx + 15 - 5 - 1, ry - 14 + 5)
                    gr1.DrawLine(pen1, rx + 15 - 5 - 1, ry - 14 + 5, rx + 15 - 5 - 7 - 1, ry - 12)
                    My.Forms.formq.MS4(xt).Col = 1
                    pen1.Color = Color.Black
                    ' The label is the raw column-1 text of the grid, not a parsed number.
                    gr1.DrawString(My.Forms.formq.MS4(xt).Text, fn1, System.Drawing.Brushes.Black, rx + 12, ry - 23)
877:
                Next i


                ' The offset advances by the segment length whether or not rows were drawn.
                sotstl = sotstl + Val(st12(2, xt))

23235:
                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 7) Then Exit For
            Next
46755:
            ' Fourth pass, again only with Ch3: repeated arc symbols along whole segments whose
            ' st13 row 8 value is nonzero.
            If Not Ch3.Checked Then GoTo 46756

            pen1.Width = 1
            sotstl = 0
            sotpr = 0

            For xt = 6 To 12
                If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 6 Then
                    xt = 7
                    GoTo 4534985
                End If
                If Not Option7(xt).Enabled And xt > 7 And xt < 12 Then GoTo 4675667
                If (xt = 6 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 6 And ((Combo6.SelectedIndex > 0 And Check2(2).Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 12 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked) Or Val(st12(2, xt)) = 0)) Then Exit For
                If (xt = 12 And ((Combo6.SelectedIndex > 0 And Check2(3).Checked) Or Val(st12(2, xt)) = 0)) Then Exit For

4534985:
                ' sotpr is the segment end, and sotstl the start set at the bottom of the previous
                ' iteration.
                sotpr = sotpr + Val(st12(2, xt))


                ' A zero value draws nothing, but control still reaches the offset update at 3456.
                If Val(st13(8, xt)) = 0 Then GoTo 3456
                Dim marf1 As Short
                Dim marf2 As Short
                ' marf1 and marf2 are the pixel bounds of the segment. For example, with start 4,
                ' end 10 and qsc 50, they are 230 and 530.
                marf1 = 30 + sotstl * qsc
                marf2 = 30 + sotstl * qsc + (sotpr - sotstl) * qsc


                ' One symbol every 25 pixels from the segment start up to the end, inclusive if it
                ' lands exactly.
                For t = marf1 To marf2 Step 25

                    Dim rtx As Integer, rty As Integer
                    rtx = t
                    rty = hy - 45
                    pen1.Color = ColorTranslator.FromOle(49152)
                    gr1.DrawArc(pen1, rtx - 10, rty - 20, 20.0F, 40.0F, 80.0F, 235.0F)
                    gr1.DrawLine(pen1, rtx + 14 - 1, rty - 14, rtx + 15 - 5 - 1, rty - 14 + 5)
                    gr1.DrawLine(pen1, rtx + 15 - 5 - 1, rty - 14 + 5, rtx + 15 - 5 - 7 - 1, rty - 12)
                    pen1.Color = Color.Black
                    pen1.Color = Color.Black
                    ' The value label is drawn once, on the first symbol, one third of the way
                    ' into the segment at hy - 77.
                    If t = marf1 Then gr1.DrawString("t = " + Format(Val(st13(8, xt)), "0.0#"), fn1, System.Drawing.Brushes.Black, ((30 + sotstl * qsc + (sotpr - sotstl) * qsc - (30 + sotstl * qsc)) / 3) + 30 + sotstl * qsc, hy - 77)

                Next

3456:
                ' The next segment starts where this one ended. Disabled spans bypass both
                ' updates, so they add nothing.
                sotstl = sotpr
4675667:
                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 7) Then Exit For
            Next
46756:
            ' jmaxn is reset here and used below as the divisor for load heights. maxn() is called
            ' in each segment before it is read.
            jmaxn = 0
            ' gmaxn keeps the pixel scale, because qsc is reused inside this loop as a ratio
            ' between the two end values.
            Dim gmaxn As Double = qsc
            Dim wxb As Double

            pen1.Width = 1
            sotstl = 0
            sotpr = 0


            For xt = 6 To 12
                If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 6 Then
                    xt = 7
                    GoTo 4534
                End If
                If Not Option7(xt).Enabled And xt > 7 And xt < 12 Then GoTo 4675754
                If (xt = 6 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 6 And ((Combo6.SelectedIndex > 0 And Check2(2).Checked) Or Val(st12(2, xt)) = 0)) Then xt = 7
                If (xt = 12 And ((Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked) Or Val(st12(2, xt)) = 0)) Then Exit For
                If (xt = 12 And ((Combo6.SelectedIndex > 0 And Check2(3).Checked) Or Val(st12(2, xt)) = 0)) Then Exit For

4534:

                ' sotpr becomes this segment's end; sotstl still holds its start.
                sotpr = sotpr + Val(st12(2, xt))

                pen1.Color = ColorTranslator.FromOle(192)
                pen1.Width = 1

                ' qrtqsv collects the value at the segment's left end and qrA the value at its
                ' right end.
                qrtqsv = 0
                Dim qrA As Double = 0

                ' maxn is called before the jmaxn checks below on every segment.
                maxn()
                ' Ch3 adds st13 rows 0 (both ends), 4 (left) and 2 (right). Ch4 adds rows 1 (both
                ' ends), 5 (left) and 3 (right). With both unchecked, both ends stay 0.
                If Ch3.Checked = True And Ch4.Checked = True Then qrtqsv = Val(st13(0, xt)) + Val(st13(4, xt)) + Val(st13(1, xt)) + Val(st13(5, xt))
                If Ch3.Checked = True And Ch4.Checked = True Then qrA = Val(st13(0, xt)) + Val(st13(2, xt)) + Val(st13(1, xt)) + Val(st13(3, xt))
                If Ch3.Checked = True And Ch4.Checked = False Then qrtqsv = Val(st13(0, xt)) + Val(st13(4, xt))
                If Ch3.Checked = True And Ch4.Checked = False Then qrA = Val(st13(0, xt)) + Val(st13(2, xt))
                If Ch3.Checked = False And Ch4.Checked = True Then qrtqsv = Val(st13(1, xt)) + Val(st13(5, xt))
                If Ch3.Checked = False And Ch4.Checked = True Then qrA = Val(st13(1, xt)) + Val(st13(3, xt))
                ' With usv and Ch3 checked, psv() is called for this segment through ipsv, and
                ' npsv is added to both ends alike.
                If usv.Checked = True And Ch3.Checked = True Then
                    ipsv = xt
                    psv()
                    qrtqsv = qrtqsv + npsv
                End If

                If usv.Checked = True And Ch3.Checked = True Then
                    qrA = qrA + npsv
                End If
                ' wxb is the larger end value over jmaxn, and qsc is the smaller over the larger.
                ' For example, qrtqsv = 6, qrA = 3 and jmaxn = 6 give wxb = 1 and qsc = 0.5, so
                ' the left end is 20 pixels tall and the right end 10.
                If qrtqsv >= qrA Then
                    If Not qrtqsv = 0 Then
                        qsc = (qrA / qrtqsv)
                    Else
                        qsc = 0
                    End If

                    ' A zero jmaxn gives zero height instead of a division by zero.
                    If jmaxn > 0 Then
                        wxb = qrtqsv / jmaxn
                    Else
                        wxb = 0
                    End If
                Else
                    If Not qrA = 0 Then
                        qsc = (qrtqsv / qrA)
                    Else
                        qsc = 0
                    End If

                    If jmaxn > 0 Then
                        wxb = qrA / jmaxn
                    Else
                        wxb = 0
                    End If
                End If

                '---------------------------------------------------

                Dim sv6 As Boolean
                sv6 = False
                ' Partial loads in MS6 have value, start, length and type columns. They are merged
                ' only when both start and length match, plus type when just one checkbox is on.
                If My.Forms.formq.MS6(xt).Rows > 3 Then
                    sv6 = True
                    ' Four columns are kept here because the type sits in column 4.
                    ReDim qssm(My.Forms.formq.MS6(xt).Rows - 2, 4)
                    Dim maxl As Short = My.Forms.formq.MS6(xt).Rows - 2
                    For i = 1 To maxl
                        My.Forms.formq.MS6(xt).Row = i
                        My.Forms.formq.MS6(xt).Col = 1
                        qssm(i, 1) = Val(My.Forms.formq.MS6(xt).Text)
                        My.Forms.formq.MS6(xt).Col = 2
                        qssm(i, 2) = Val(My.Forms.formq.MS6(xt).Text)
                        My.Forms.formq.MS6(xt).Col = 3
                        qssm(i, 3) = Val(My.Forms.formq.MS6(xt).Text)
                        My.Forms.formq.MS6(xt).Col = 4
                        qssm(i, 4) = Val(My.Forms.formq.MS6(xt).Text)
                    Next i
                    Dim maxll As Short = My.Forms.formq.MS6(xt).Rows - 3
                    For i = 1 To maxll
                        Dim maxll2 As Short = My.Forms.formq.MS6(xt).Rows - 2
                        For j = i + 1 To maxll2
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And qssm(i, 3) = qssm(j, 3) And Ch3.Checked = True And Ch4.Checked = True Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And qssm(i, 3) = qssm(j, 3) And Ch3.Checked = True And Ch4.Checked = False And qssm(i, 4) = qssm(j, 4) Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                            If qssm(i, 2) >= 0 And qssm(i, 2) = qssm(j, 2) And qssm(i, 3) = qssm(j, 3) And Ch3.Checked = False And Ch4.Checked = True And qssm(i, 4) = qssm(j, 4) Then
                                qssm(j, 2) = -1 * qssm(j, 2)
                                qssm(i, 1) = qssm(i, 1) + qssm(j, 1)
                            End If
                        Next j
                    Next i

                End If

                ' A single MS6 row needs no merging, so only its value is stored.
                If My.Forms.formq.MS6(xt).Rows = 3 Then
                    ReDim qssm(1, 4)
                    My.Forms.formq.MS6(xt).Row = 1
                    My.Forms.formq.MS6(xt).Col = 1
                    qssm(1, 1) = Val(My.Forms.formq.MS6(xt).Text)
                End If
                Dim bx1 As Integer, by1 As Integer
                For k = 1 To My.Forms.formq.MS6(xt).Rows - 2
                    ' Merged rows are skipped, and the type filter on column 4 follows the same
                    ' Ch3/Ch4 rule as the other grids.
                    If sv6 And qssm(k, 2) < 0 Then GoTo 435234
                    My.Forms.formq.MS6(xt).Row = k
                    My.Forms.formq.MS6(xt).Col = 1
                    Dim WDT As String = My.Forms.formq.MS6(xt).Text
                    My.Forms.formq.MS6(xt).Col = 2
                    Dim TSTL As String = My.Forms.formq.MS6(xt).Text
                    My.Forms.formq.MS6(xt).Col = 3
                    Dim LPR As String = My.Forms.formq.MS6(xt).Text
                    My.Forms.formq.MS6(xt).Col = 4

                    If Val(My.Forms.formq.MS6(xt).Text) = 0 And Ch3.Checked = False Then
                        GoTo 435234
                    ElseIf Val(My.Forms.formq.MS6(xt).Text) = 1 And Ch4.Checked = False Then
                        GoTo 435234
                    End If

                    Dim k1 As Double
                    ' The height factor comes from the raw grid value of this row, while the label
                    ' below shows the merged total.
                    k1 = Val(WDT) / jmaxn

                    ' The rectangle starts at the segment offset plus the load's own start, scaled
                    ' by gmaxn, not by qsc.
                    bx1 = 30 + (sotstl + Val(TSTL)) * gmaxn
                    by1 = hy - 30
                    ' The outline of the rectangle: left edge, top at 20*k1 pixels and right edge
                    ' at start plus length.
                    gr1.DrawLine(pen1, bx1, by1, bx1, CSng(by1 - 20 * k1))
                    gr1.DrawLine(pen1, bx1, CSng(by1 - 20 * k1), CSng(bx1 + (Val(LPR)) * gmaxn), CSng(by1 - 20 * k1))
                    gr1.DrawLine(pen1, CSng(bx1 + (Val(LPR)) * gmaxn), CSng(by1 - 20 * k1), CSng(bx1 + (Val(LPR)) * gmaxn), CSng(by1 - 20 * k1 + 20 * k1))
                    Dim gs As Short
                    ' Vertical hatch lines every 8 pixels fill the rectangle.
                    For gs = 30 + (sotstl + Val(TSTL)) * gmaxn To 30 + (sotstl + Val(TSTL) + Val(LPR)) * gmaxn Step 8
                        gr1.DrawLine(pen1, gs, hy - 30, gs, CSng(hy - 30 - 20 * k1))
                    Next
                    pen1.Color = Color.Black
                    ' Labels read qN=value, with N the grid row, at hy - 75; the pen colour is
                    ' then restored for the next row.
                    gr1.DrawString("q" + Format(k, "0") + "=" + Format(qssm(k, 1), "0.0##"), fn1, System.Drawing.Brushes.Black, 30 + (sotstl + Val(TSTL)) * gmaxn, hy - 75)
                    pen1.Color = ColorTranslator.FromOle(192)

435234:
                Next k
                '------------------------------------------------------
                If (Val(st13(6, xt)) > 0 And Ch3.Checked) Or (Val(st13(7, xt)) > 0 And Ch4.Checked) Then GoTo 289
                ' Segments with an extra middle value, from st13 row 6 under Ch3 or row 7 under
                ' Ch4, take the peaked branch at label 289. Otherwise a straight trapezoid is
                ' drawn here when the left end is the larger.
                If qrtqsv > 0 And qrA >= 0 And qrtqsv >= qrA Then
                    gr1.DrawLine(pen1, CSng(30 + sotstl * gmaxn), hy - 30, CSng(30 + sotstl * gmaxn), hy - 30)
                    gr1.DrawLine(pen1, CSng(30 + sotstl * gmaxn), hy - 30, CSng(30 + sotstl * gmaxn), CSng(hy - 30 - 20 * wxb))
                    ' The top runs from 20*wxb at the left down to 20*qsc*wxb at the right end.
                    gr1.DrawLine(pen1, CSng(30 + sotstl * gmaxn), CSng(hy - 30 - 20 * wxb), CSng(30 + sotstl * gmaxn + (sotpr - sotstl) * gmaxn), CSng(hy - 30 - 20 * wxb + 20 * wxb - 20 * qsc * wxb))
                    gr1.DrawLine(pen1, CSng(30 + sotstl * gmaxn + (sotpr - sotstl) * gmaxn), CSng(hy - 30 - 20 * wxb + 20 * wxb - 20 * qsc * wxb), CSng(30 + sotstl * gmaxn + (sotpr - sotstl) * gmaxn), CSng(hy - 30 - 20 * wxb + 20 * wxb - 20 * qsc * wxb + 20 * qsc * wxb))

                    ' Each hatch line's height is interpolated linearly between the two end
                    ' heights by its pixel distance from the segment start.
                    For ss = 30 + sotstl * gmaxn To 30 + sotstl * gmaxn + (sotpr - sotstl) * gmaxn Step 8
                        gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * wxb - (ss - (30 + sotstl * gmaxn)) / (sotpr - sotstl) / gmaxn * (20 * wxb - 20 * qsc * wxb))))
                    Next ss
                    pen1.Color = Color.Black
                    gr1.DrawString("q=" + Format((qrtqsv), "0.0#"), fn1, System.Drawing.Brushes.Black, 30 + sotstl * gmaxn, hy - 85)


                    ' The right end value is labelled only when it is positive and smaller than
                    ' the left, placed 30 pixels before the segment end.
                    If qrA > 0 And qrtqsv > qrA Then
                        gr1.DrawString("q=" + Format(qrA, "0.0#"), fn1, System.Drawing.Brushes.Black, 30 + sotpr * gmaxn - 30, hy - 85)
                    End If

                End If
                ' Mirror case when the right end is larger: the tall edge is at sotpr and the
                ' slope falls to the left.
                If qrA > 0 And qrtqsv >= 0 And qrA > qrtqsv Then
                    bx1 = 30 + (sotpr) * gmaxn
                    by1 = hy - 30

                    gr1.DrawLine(pen1, bx1, by1, bx1, CSng(by1 - 20 * wxb))
                    gr1.DrawLine(pen1, bx1, CSng(by1 - 20 * wxb), CSng(bx1 - (sotpr - sotstl) * gmaxn), CSng(by1 - 20 * wxb + 20 * wxb - 20 * wxb * qsc))
                    gr1.DrawLine(pen1, CSng(bx1 - (sotpr - sotstl) * gmaxn), CSng(by1 - 20 * wxb + 20 * wxb - 20 * wxb * qsc), CSng(bx1 - (sotpr - sotstl) * gmaxn), CSng(by1 - 20 * wxb + 20 * wxb - 20 * wxb * qsc + 20 * wxb * qsc))

                    ' Hatching steps leftward from the right end, interpolating by distance from
                    ' that end.
                    For ss = 30 + (sotpr) * gmaxn To 30 + (sotstl) * gmaxn Step -8

                        gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * wxb - (30 + sotpr * gmaxn - ss) / (sotpr - sotstl) / gmaxn * (20 * wxb - 20 * wxb * qsc))))
                    Next ss
                    pen1.Color = Color.Black
                    If qrtqsv > 0 Then gr1.DrawString("q=" + Format((qrtqsv), "0.0#"), fn1, System.Drawing.Brushes.Black, 30 + (sotstl) * gmaxn, hy - 85)
                    If qrA > 0 And qrA > qrtqsv Then gr1.DrawString("q=" + Format(qrA, "0.0#"), fn1, System.Drawing.Brushes.Black, 30 + (sotpr) * gmaxn - 40, hy - 85)
                End If
                ' The peaked drawing is skipped for segments handled above.
                GoTo 43
289:
                ''--------------------------------------------------------------------
                q = 0
                ' The extra value is the sum of the enabled rows, so q is positive on this branch
                ' whenever both ends are non-negative.
                If Val(st13(6, xt)) > 0 And Ch3.Checked = True Then q = Val(st13(6, xt))
                If Val(st13(7, xt)) > 0 And Ch4.Checked = True Then q = q + Val(st13(7, xt))
                ' The peak sits at mid-segment with the average of the ends plus the extra. For
                ' example, ends 4 and 2 with an extra of 3 give q = 6.
                q = (qrA + qrtqsv) / 2 + q
                ' Left end at least as large as the right. wxb scales whichever of q and the left
                ' value is larger to 20 pixels, and a3f is the smaller over the larger.
                If qrtqsv >= 0 And qrA >= 0 And qrtqsv >= qrA Then
                    Dim a3f As Double
                    If q >= qrtqsv Then
                        a3f = qrtqsv / q

                        If jmaxn > 0 Then
                            wxb = q / jmaxn
                        Else
                            wxb = 0
                        End If
                    Else
                        a3f = q / qrtqsv

                        If jmaxn > 0 Then
                            wxb = qrtqsv / jmaxn
                        Else
                            wxb = 0
                        End If
                    End If

                    ' a2f is the right end over the peak. Every height below is 20 pixels times
                    ' its value over jmaxn.
                    Dim a2f As Double
                    If Not qrA = 0 Then
                        a2f = qrA / q
                    Else
                        a2f = 0
                    End If


                    ' rabx and raby walk along the outline: the left edge first, then the
                    ' midpoint, then the right end.
                    Dim rabx As Integer, raby As Integer
                    rabx = 30 + sotstl * gmaxn
                    raby = hy - 30

                    ' With the values above (jmaxn 6), the left edge is 20*(4/6) ≈ 13 pixels, the
                    ' peak 20 pixels and the right end 20*(2/6) ≈ 7 pixels.
                    If qrtqsv >= q Then
                        gr1.DrawLine(pen1, rabx, raby, rabx, CSng(raby - 20 * wxb))
                    Else
                        gr1.DrawLine(pen1, rabx, raby, rabx, CSng(raby - 20 * a3f * wxb))
                    End If
                    If qrtqsv >= q Then
                        ' After each half, rabx and raby move to the end of the line just drawn,
                        ' so the next half starts there.
                        gr1.DrawLine(pen1, rabx, CSng(raby - 20 * wxb), CSng(rabx + (sotpr - sotstl) * gmaxn / 2), CSng(raby - 20 * wxb + 20 * wxb - 20 * a3f * wxb))
                        rabx = rabx + (sotpr - sotstl) * gmaxn / 2
                        raby = raby - 20 * wxb + 20 * wxb - 20 * a3f * wxb
                    Else
                        gr1.DrawLine(pen1, rabx, CSng(raby - 20 * a3f * wxb), CSng(rabx + (sotpr - sotstl) * gmaxn / 2), CSng(raby - 20 * a3f * wxb - (20 * wxb - 20 * a3f * wxb)))
                        rabx = rabx + (sotpr - sotstl) * gmaxn / 2
                        raby = raby - 20 * a3f * wxb - (20 * wxb - 20 * a3f * wxb)
                    End If

                    If qrtqsv >= q Then
                        ' The right end height works out to 20*qrA/jmaxn in both branches.
                        gr1.DrawLine(pen1, rabx, raby, CSng(rabx + (sotpr - sotstl) * gmaxn / 2), CSng(raby + 20 * wxb * a3f - 20 * wxb * a3f * a2f))
                    Else
                        gr1.DrawLine(pen1, rabx, raby, CSng(rabx + (sotpr - sotstl) * gmaxn / 2), CSng(raby + 20 * wxb - 20 * wxb * a2f))
                    End If

                    If qrtqsv >= q Then
                        ' The closing vertical adds back the right end height, bringing the line
                        ' to the axis.
                        gr1.DrawLine(pen1, CSng(rabx + (sotpr - sotstl) * gmaxn / 2), CSng(raby + 20 * wxb * a3f - 20 * wxb * a3f * a2f), CSng(rabx + (sotpr - sotstl) * gmaxn / 2), CSng(raby + 20 * wxb * a3f - 20 * wxb * a3f * a2f + 20 * qsc * wxb))
                    Else
                        gr1.DrawLine(pen1, CSng(rabx + (sotpr - sotstl) * gmaxn / 2), CSng(raby + 20 * wxb - 20 * wxb * a2f), CSng(rabx + (sotpr - sotstl) * gmaxn / 2), CSng(raby + 20 * wxb - 20 * wxb * a2f + 20 * a2f * wxb))
                    End If

                    ' First half of the hatching interpolates from the left edge height to the
                    ' peak over half the segment width.
                    For ss = 30 + sotstl * gmaxn To 30 + sotstl * gmaxn + (sotpr - sotstl) / 2 * gmaxn Step 8
                        If qrtqsv >= q Then
                            gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * wxb - (ss - 30 - sotstl * gmaxn) / (sotpr - sotstl) * 2 / gmaxn * (20 * wxb - 20 * a3f * wxb))))
                        End If
                        If qrtqsv < q Then
                            gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * a3f * wxb + (ss - 30 - sotstl * gmaxn) / (sotpr - sotstl) / gmaxn * 2 * (20 * wxb - 20 * a3f * wxb))))
                        End If
                    Next ss
                    ' Second half interpolates from the peak down to the right end height.
                    For ss = 30 + sotstl * gmaxn + (sotpr - sotstl) / 2 * gmaxn To 30 + sotstl * gmaxn + (sotpr - sotstl) * gmaxn Step 8
                        If qrtqsv >= q Then
                            gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * a3f * wxb - (ss - (30 + sotstl * gmaxn + (sotpr - sotstl) * gmaxn / 2)) / (sotpr - sotstl) / gmaxn * 2 * (20 * a3f * wxb - 20 * a3f * a2f * wxb))))
                        End If
                        If qrtqsv < q Then
                            gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * wxb - (ss - (30 + sotstl * gmaxn + (sotpr - sotstl) * gmaxn / 2)) / (sotpr - sotstl) / gmaxn * 2 * (20 * wxb - 20 * wxb * a2f))))
                        End If
                    Next ss
                    ' Labels: the left value at the segment start, q near the middle and the right
                    ' value near the end, all at hy - 85.
                    If qrtqsv > 0 Then
                        pen1.Color = Color.Black
                        gr1.DrawString("q=" + Format(qrtqsv, "0.0#"), fn1, System.Drawing.Brushes.Black, 30 + sotstl * gmaxn, hy - 85)
                    End If
                    If q > 0 Then
                        pen1.Color = Color.Black
                        gr1.DrawString("q=" + Format(q, "0.0#"), fn1, System.Drawing.Brushes.Black, (30 + (sotstl + (sotpr - sotstl) / 2) * gmaxn) - 30, hy - 85)
                    End If
                    If qrA > 0 And qrtqsv > qrA Then
                        gr1.DrawString("q=" + Format(qrA, "0.0#"), fn1, System.Drawing.Brushes.Black, 30 + sotpr * gmaxn - 60, hy - 85)
                    End If
                End If


                ' Mirror of the peaked case when the right end is larger, with a3f and wxb taken
                ' against the right end value.
                If qrtqsv >= 0 And qrA >= 0 And qrA > qrtqsv Then
                    Dim a3f As Double
                    ' The right end is the reference here, just as the left end was in the branch
                    ' above.
                    If q >= qrA Then
                        a3f = qrA / q

                        If jmaxn > 0 Then
                            wxb = q / jmaxn
                        Else
                            wxb = 0
                        End If
                    Else
                        a3f = q / qrA
                        If jmaxn > 0 Then
                            wxb = qrA / jmaxn
                        Else
                            wxb = 0
                        End If
                    End If
                    Dim a2f As Double
                    If Not qrtqsv = 0 Then
                        a2f = qrtqsv / q
                    Else
                        a2f = 0
                    End If
                    gr1.DrawLine(pen1, CSng(30 + sotpr * gmaxn), hy - 30, CSng(30 + sotpr * gmaxn), hy - 30)
                    ' The tall or short right edge is chosen by whether the right value or the
                    ' peak is larger.
                    If qrA >= q Then
                        gr1.DrawLine(pen1, CSng(30 + sotpr * gmaxn), hy - 30, CSng(30 + sotpr * gmaxn), CSng(hy - 30 - 20 * wxb))
                    Else
                        gr1.DrawLine(pen1, CSng(30 + sotpr * gmaxn), hy - 30, CSng(30 + sotpr * gmaxn), CSng(hy - 30 - 20 * a3f * wxb))
                    End If
                    ' bx1 and by1 hold the midpoint where the two halves meet.
                    If qrA >= q Then
                        bx1 = 30 + sotpr * gmaxn - (sotpr - sotstl) * gmaxn / 2
                        by1 = hy - 30 - 20 * derr * wxb - 20 * a3f * wxb
                        gr1.DrawLine(pen1, CSng(30 + sotpr * gmaxn), CSng(hy - 30 - 20 * wxb), bx1, by1)
                    Else
                        bx1 = 30 + sotpr * gmaxn - (sotpr - sotstl) * gmaxn / 2
                        by1 = hy - 30 - 20 * a3f * wxb - (20 * wxb - 20 * a3f * wxb)
                        gr1.DrawLine(pen1, CSng(30 + sotpr * gmaxn), CSng(hy - 30 - 20 * a3f * wxb), bx1, by1)

                    End If
                    If qrA >= q Then
                        gr1.DrawLine(pen1, bx1, by1, CSng(bx1 - (sotpr - sotstl) * gmaxn / 2), CSng(by1 + 20 * wxb * a3f - 20 * wxb * a3f * a2f))
                    Else
                        gr1.DrawLine(pen1, bx1, by1, CSng(bx1 - (sotpr - sotstl) * gmaxn / 2), CSng(by1 + 20 * wxb - 20 * wxb * a2f))
                    End If
                    If qrA >= q Then
                        gr1.DrawLine(pen1, CSng(bx1 - (sotpr - sotstl) * gmaxn / 2), CSng(by1 + 20 * wxb * a3f - 20 * wxb * a3f * a2f), CSng(bx1 - (sotpr - sotstl) * gmaxn / 2), CSng(by1 + 20 * wxb * a3f - 20 * wxb * a3f * a2f + 20 * qsc * wxb))
                    Else
                        gr1.DrawLine(pen1, CSng(bx1 - (sotpr - sotstl) * gmaxn / 2), CSng(by1 + 20 * wxb - 20 * wxb * a2f), CSng(bx1 - (sotpr - sotstl) * gmaxn / 2), CSng(by1 + 20 * wxb - 20 * wxb * a2f + 20 * wxb * a2f))
                    End If
                    ' Hatching runs leftward, first from the right end to the middle, then from
                    ' the middle to the left end.
                    For ss = 30 + sotpr * gmaxn To 30 + sotstl * gmaxn + (sotpr - sotstl) / 2 * gmaxn Step -8
                        If qrA >= q Then
                            gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * wxb - (30 + sotpr * gmaxn - ss) / (sotpr - sotstl) / gmaxn * 2 * (20 * wxb - 20 * a3f * wxb))))

                        End If

                        If qrA < q Then
                            gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * a3f * wxb + (30 + sotpr * gmaxn - ss) / (sotpr - sotstl) / gmaxn * 2 * (20 * wxb - 20 * wxb * a3f))))
                        End If

                    Next ss
                    For ss = 30 + sotstl * gmaxn + (sotpr - sotstl) / 2 * gmaxn To 30 + sotstl * gmaxn Step -8
                        If qrA >= q Then
                            gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * wxb * a3f - (30 + (sotstl + sotpr) * gmaxn / 2 - ss) / (sotpr - sotstl) / gmaxn * 2 * (20 * wxb * a3f - 20 * a3f * a2f * wxb))))
                        End If
                        If qrA < q Then
                            gr1.DrawLine(pen1, ss, hy - 30, ss, CSng(hy - (30 + 20 * wxb - (30 + (sotstl + sotpr) * gmaxn / 2 - ss) / (sotpr - sotstl) / gmaxn * 2 * (20 * wxb - 20 * wxb * a2f))))
                        End If
                    Next ss
                    ' The peak, left and right values are labelled as in the other branch.
                    If q > 0 Then
                        pen1.Color = Color.Black
                        gr1.DrawString("q=" + Format((q), "0.0#"), fn1, System.Drawing.Brushes.Black, CInt(30 + (sotstl + (sotpr - sotstl) / 2) * gmaxn - 30), hy - 85)
                    End If
                    pen1.Color = Color.Black
                    If qrtqsv > 0 Then gr1.DrawString("q=" + Format(qrtqsv, "0.0#"), fn1, System.Drawing.Brushes.Black, CInt(30 + sotstl * gmaxn), hy - 85)
                    If qrA > 0 And qrA > qrtqsv Then gr1.DrawString("q=" + Format(qrA, "0.0#"), fn1, System.Drawing.Brushes.Black, CInt(30 + sotpr * gmaxn - 60), hy - 85)


                End If


43:
                ' The next segment's load drawing starts where this segment ends.
                sotstl = sotpr
4675754:
                ' Ends the pass after segment 7 in the single-segment case.
                If (Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked And xt = 7) Then Exit For
            Next
46757:
            ' Clearing the handler before cleanup keeps an error during disposal from jumping back
            ' into label 456.
            On Error GoTo 0
            gr1.Dispose()
            fn1.Dispose()
            ' The new bitmap is assigned before the old image is disposed, so the box never shows
            ' a disposed image. The box owns bm from here on, which is why it is not disposed on
            ' this path.
            Dim oldImage As Image = p2.Image
            p2.Image = bm
            If oldImage IsNot Nothing Then oldImage.Dispose()
            Exit Sub
456:
            ' On the error path nothing has taken ownership of bm, so it is disposed along with
            ' the graphics and font.
            On Error GoTo 0
            gr1.Dispose()
            bm.Dispose()
            fn1.Dispose()
            ' A critical message box reports that the scheme and loads could not be drawn, and the
            ' picture box keeps its previous image.
            MsgBox("Ошибка отрисовки схемы, нагрузок.", MsgBoxStyle.Critical, "Сообщение")

        End Sub
    End Class
End Namespace
