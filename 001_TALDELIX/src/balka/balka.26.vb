' Draws the beam scheme into an off-screen bitmap the size of picture box p2, then makes that
' bitmap p2.Image. ris1 first checks the ist28, kzagru and qlob guards. It then draws the axis,
' end hinges or clamps, intermediate supports, dimension lines, point forces, two kinds of moment
' symbols and the st13(8, j) markers, and finally a load diagram for each segment. Segment lengths
' come from st12(2, 6) to st12(2, 12). Five loops walk these segments left to right under the same
' skip rules, with jn as the running left offset and qsc as the pixels-per-length scale until the
' diagram pass copies it to qscx and reuses qsc for ratios. Any runtime error goes to Metkaq,
' which frees the drawing objects and shows a message, so p2 keeps its old image.
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing; its only output is p2.Image. Beyond the form controls, it reads st12, st13,
    ''' the formq grids and the pen1 field, whose Width, DashStyle and Color it sets before each
    ''' group and leaves changed. It calls qlobb, maxn and psv and reads qlob, jmaxn and npsv right
    ''' after the matching call.
    ''' </summary>
    Private Sub ris1()
        Dim qxp, qyp As Integer
        Dim xpls, ypls As Short
        Dim qxk As Double
        Dim jn As Single
        Dim t1 As Single
        ' qn is re-dimensioned for each grid it is filled from. Rows start at index 1, and only
        ' columns 1 to 3 (or 1 to 4 for MS6) are used.
        Dim qn(,) As Single 'массив для подсчета нагрузок смежных участков
        Dim qp_, qp, qi As Double
        Dim qscx, syi1, qsy As Double
        Dim flflf As Boolean
        Dim sout1 As String
        Dim te1, te2, te3 As String
        Dim xplr As Short
        Dim font1 As New Font("Times New Roman", 7)
        Dim myGraphics As Graphics
        Dim i, j, k As Short
        Dim syi As Double
        ' The bitmap, font and Graphics exist before the guards, so every exit path disposes them.
        ' Only the success path keeps bit2 alive, handing it to p2.Image.
        Dim bit2 As New Bitmap(p2.Width, p2.Height)
        myGraphics = Graphics.FromImage(bit2)
        If ist28 = 1 Then 'ключ для устранения наезда на лоток tb5 при слишком больших размерах нагрузок
            myGraphics.Dispose()
            bit2.Dispose()
            font1.Dispose()
            Exit Sub
        End If
        ' qlob is refreshed here so the check uses current input. It later divides the pixel
        ' scale, so a zero total leaves before anything is drawn.
        qlobb()
        If kzagru = 1 Or qlob = 0 Then
            myGraphics.Dispose()
            bit2.Dispose()
            font1.Dispose()
            Exit Sub
        End If
        ' From here on, any runtime error skips the remaining drawing and goes to Metkaq, so a
        ' half-drawn bitmap is never shown.
        On Error GoTo Metkaq
        'очищаем форму для вывода схемы, нагрузок
        myGraphics.Clear(Color.White)
        ' The background image is removed and p2 repainted, so only the new Image shows once it is
        ' assigned at the end.
        p2.BackgroundImageLayout = ImageLayout.None
        p2.BackgroundImage = Nothing
        p2.Refresh()
        ' xpls takes the client height and ypls the width. The axis runs at y = xpls - 30 with a
        ' 30-pixel margin at both ends, and every symbol below is placed relative to that line.
        xpls = p2.ClientRectangle.Height
        ypls = p2.ClientRectangle.Width
        pen1.Width = 2
        pen1.DashStyle = Drawing2D.DashStyle.Solid
        pen1.Color = Color.Black
        myGraphics.DrawLine(pen1, 30, xpls - 30, ypls - 30, xpls - 30)
        pen1.Color = ColorTranslator.FromOle(4329418)
        ' Right hinge triangle at the axis end. With SelectedIndex 0 it needs toolbar button 4
        ' checked and no right end segment; with SelectedIndex above 0 it needs Check2(3) clear
        ' and st12(2, 12) zero. The apex sits on the axis and the base is 20 px wide, 10 px below
        ' it.
        If (Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex > 0 And Check2(3).Checked = False And Val(st12(2, 12)) = 0) AndAlso (Combo6.SelectedIndex = 0 And _Toolbar3_Button4.Checked = True And Val(st12(2, 12)) = 0 Or Combo6.SelectedIndex > 0) Then
            myGraphics.DrawLine(pen1, ypls - 30, xpls - 30, ypls - 40, xpls - 20) 'правая опора

            myGraphics.DrawLine(pen1, ypls - 40, xpls - 20, ypls - 20, xpls - 20)

            myGraphics.DrawLine(pen1, ypls - 20, xpls - 20, ypls - 30, xpls - 30)
        End If

        ' Right clamp, selected by button 5 when SelectedIndex is 0 or by Check2(3) otherwise. It
        ' is a 20 px vertical bar centred on the axis with three short slanted strokes on its
        ' outer side.
        If (Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex > 0 And Check2(3).Checked = True) AndAlso (Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked = True Or Combo6.SelectedIndex > 0) Then
            myGraphics.DrawLine(pen1, ypls - 30, xpls - 30, ypls - 30, xpls - 20) 'правая заделка

            myGraphics.DrawLine(pen1, ypls - 30, xpls - 30, ypls - 30, xpls - 40)

            myGraphics.DrawLine(pen1, ypls - 30, xpls - 30, ypls - 24, xpls - 24)

            myGraphics.DrawLine(pen1, ypls - 30, xpls - 21, ypls - 24, xpls - 15)

            myGraphics.DrawLine(pen1, ypls - 30, xpls - 40, ypls - 24, xpls - 34)
        End If

        ' Left hinge, mirroring the right one. With SelectedIndex 0 it needs button 1 and a zero
        ' st12(2, 6); otherwise it needs Check2(2) clear and a zero st12(2, 6).
        If (Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex > 0 And Check2(2).Checked = False And Val(st12(2, 6)) = 0) AndAlso (Combo6.SelectedIndex = 0 And _Toolbar3_Button1.Checked = True And Val(st12(2, 6)) = 0 Or Combo6.SelectedIndex > 0) Then

            myGraphics.DrawLine(pen1, 30, xpls - 30, 20, xpls - 20) 'левая опора

            myGraphics.DrawLine(pen1, 20, xpls - 20, 40, xpls - 20)

            myGraphics.DrawLine(pen1, 40, xpls - 20, 30, xpls - 30)
        End If

        ' Left clamp, selected by button 2 when SelectedIndex is 0 or by Check2(2) otherwise,
        ' drawn like the right clamp but mirrored.
        If (Combo6.SelectedIndex = 0 Or Combo6.SelectedIndex > 0 And Check2(2).Checked = True) AndAlso (Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked = True Or Combo6.SelectedIndex > 0) Then
            myGraphics.DrawLine(pen1, 30, xpls - 30, 30, xpls - 20) 'левая заделка

            myGraphics.DrawLine(pen1, 30, xpls - 30, 30, xpls - 40)

            myGraphics.DrawLine(pen1, 30, xpls - 30, 24, xpls - 24)

            myGraphics.DrawLine(pen1, 30, xpls - 21, 24, xpls - 15)

            myGraphics.DrawLine(pen1, 30, xpls - 40, 24, xpls - 34)
        End If
        qlobb()
        ' Pixels per length unit across the width minus both margins. Example: ypls = 660 and qlob
        ' = 12 give 50 px per unit, so a point 3.5 units from the left lands at x = 30 + 175 =
        ' 205.
        qsc = (ypls - 60) / qlob
        If Combo6.SelectedIndex = 0 Then
            ' With SelectedIndex 0, a positive end segment moves the hinge inward by its length:
            ' the left one unless button 2 is checked, the right one unless button 5 or 6 is
            ' checked.
            If Val(st12(2, 6)) > 0 And (_Toolbar3_Button2.Checked = False) Then
                myGraphics.DrawLine(pen1, 30 + Val(st12(2, 6)) * qsc, xpls - 30, 20 + Val(st12(2, 6)) * qsc, xpls - 20)
                myGraphics.DrawLine(pen1, 20 + Val(st12(2, 6)) * qsc, xpls - 20, Val(st12(2, 6)) * qsc + 40, xpls - 20)
                myGraphics.DrawLine(pen1, Val(st12(2, 6)) * qsc + 40, xpls - 20, 10 + Val(st12(2, 6)) * qsc + 20, xpls - 30)
            End If

            If Val(st12(2, 12)) > 0 And (_Toolbar3_Button5.Checked = False And (_Toolbar3_Button6.Checked = False)) Then
                myGraphics.DrawLine(pen1, ypls - 30 - Val(st12(2, 12)) * qsc, xpls - 30, ypls - 40 - Val(st12(2, 12)) * qsc, xpls - 20)
                myGraphics.DrawLine(pen1, ypls - 40 - Val(st12(2, 12)) * qsc, xpls - 20, ypls - 20 - Val(st12(2, 12)) * qsc, xpls - 20)
                myGraphics.DrawLine(pen1, ypls - 20 - Val(st12(2, 12)) * qsc, xpls - 20, ypls - 30 - Val(st12(2, 12)) * qsc, xpls - 30)
            End If
        End If

        ' With SelectedIndex above 0, the left hinge sits at the end of the left segment, but only
        ' when that segment is positive and Check2(2) is clear.
        If Combo6.SelectedIndex > 0 Then
            sout1 = ""
            If Val(st12(2, 6)) > 0 And Check2(2).Checked = False Then sout1 = st12(2, 6)
            If sout1 <> "" Then
                myGraphics.DrawLine(pen1, 30 + Val(sout1) * qsc, xpls - 30, 20 + Val(sout1) * qsc, xpls - 20)
                myGraphics.DrawLine(pen1, 20 + Val(sout1) * qsc, xpls - 20, Val(sout1) * qsc + 40, xpls - 20)
                myGraphics.DrawLine(pen1, Val(sout1) * qsc + 40, xpls - 20, Val(sout1) * qsc + 30, xpls - 30)
            End If
            jn = Val(sout1)

            ' A hinge is placed at the right end of each enabled span 7 to 10 until span
            ' SelectedIndex + 7, whose length is added without a hinge before jumping to Metka1.
            ' Example: SelectedIndex 2, left segment 1, spans 4, 5 and 3 with spans 7 and 8
            ' enabled. Hinges go at 5 and 10, and jn ends at 13.
            For i = 7 To 10
                If i = Combo6.SelectedIndex + 7 Then
                    jn = jn + Val(st12(2, i))
                    GoTo Metka1
                End If
                If Option7(i).Enabled = True Then
                    jn = jn + Val(st12(2, i))
                    myGraphics.DrawLine(pen1, 30 + jn * qsc, xpls - 30, 20 + jn * qsc, xpls - 20)
                    myGraphics.DrawLine(pen1, 20 + jn * qsc, xpls - 20, jn * qsc + 40, xpls - 20)
                    myGraphics.DrawLine(pen1, jn * qsc + 40, xpls - 20, 10 + jn * qsc + 20, xpls - 30)
                End If
            Next
            ' Reached only when the loop finds no matching span, which happens for SelectedIndex 4
            ' or more; only then is st12(2, 11) counted.
            jn = jn + Val(st12(2, 11))
Metka1:
            '+++ свободный конец
            sout1 = ""
            ' The hinge at jn, the right end of the last span, appears only when a positive right
            ' end segment exists and Check2(3) is clear.
            If Val(st12(2, 12)) > 0 And Check2(3).Checked = False Then sout1 = st12(2, 12)
            If sout1 <> "" Then
                myGraphics.DrawLine(pen1, 30 + jn * qsc, xpls - 30, 20 + jn * qsc, xpls - 20)
                myGraphics.DrawLine(pen1, 20 + jn * qsc, xpls - 20, jn * qsc + 40, xpls - 20)
                myGraphics.DrawLine(pen1, jn * qsc + 40, xpls - 20, 10 + jn * qsc + 20, xpls - 30)
            End If
        End If

        ' Dimension lines use a thin black pen. Each has two 10 px ticks, a line reaching about 5
        ' px past them, a slash at each tick and a "0.0##" label shifted 10 px left of the
        ' midpoint.
        pen1.Width = 1
        pen1.Color = Color.Black
        ' When SelectedIndex is 0 and the main span equals the whole length, there are no end
        ' segments, so one dimension covers the full axis.
        If Combo6.SelectedIndex = 0 And qlob = Val(st12(2, 7)) Then
            myGraphics.DrawLine(pen1, 30, xpls - 15, 30, xpls - 5)
            myGraphics.DrawLine(pen1, ypls - 30, xpls - 15, ypls - 30, xpls - 5)
            myGraphics.DrawLine(pen1, 25, xpls - 10, ypls - 24, xpls - 10)
            myGraphics.DrawLine(pen1, 35, xpls - 15, 25, xpls - 5)
            myGraphics.DrawLine(pen1, ypls - 25, xpls - 15, ypls - 35, xpls - 5)
            myGraphics.DrawString(Format(Val(st12(2, 7)), "0.0##"), font1, Brushes.Black, CSng(ypls / 2 - 10), CSng(xpls - 25))
        End If
        ' jn becomes the left segment length when that dimension is drawn, otherwise it stays 0.
        ' The main span dimension then starts there.
        jn = 0
        If Combo6.SelectedIndex = 0 And Val(st12(2, 6)) > 0 And (_Toolbar3_Button2.Checked = False) Or Combo6.SelectedIndex > 0 And Val(st12(2, 6)) > 0 And Check2(2).Checked = False Then
            jn = Val(st12(2, 6))
            myGraphics.DrawLine(pen1, 30, xpls - 15, 30, xpls - 5)
            myGraphics.DrawLine(pen1, 30 + jn * qsc, xpls - 15, 30 + jn * qsc, xpls - 5)
            myGraphics.DrawLine(pen1, 25, xpls - 10, 30 + 6 + jn * qsc, xpls - 10)
            myGraphics.DrawLine(pen1, 35, xpls - 15, 25, xpls - 5)
            myGraphics.DrawLine(pen1, 30 + 5 + jn * qsc, xpls - 15, 25 + jn * qsc, xpls - 5)
            myGraphics.DrawString(Format(Val(st12(2, 6)), "0.0##"), font1, Brushes.Black, CSng((60 + jn * qsc) / 2 - 10), CSng(xpls - 25))
        End If

        ' Main span dimension from jn to t1 = jn + st12(2, 7). It always appears when
        ' SelectedIndex is above 0, and t1 carries its right edge into the span chain below.
        If Combo6.SelectedIndex = 0 And qlob <> Val(st12(2, 7)) Or Combo6.SelectedIndex > 0 Then
            t1 = jn + Val(st12(2, 7))
            myGraphics.DrawLine(pen1, 30 + jn * qsc, xpls - 15, 30 + jn * qsc, xpls - 5)
            myGraphics.DrawLine(pen1, 30 + t1 * qsc, xpls - 15, 30 + t1 * qsc, xpls - 5)
            myGraphics.DrawLine(pen1, 25 + jn * qsc, xpls - 10, 30 + 6 + t1 * qsc, xpls - 10)
            myGraphics.DrawLine(pen1, 35 + jn * qsc, xpls - 15, 25 + jn * qsc, xpls - 5)
            myGraphics.DrawLine(pen1, 35 + t1 * qsc, xpls - 15, 25 + t1 * qsc, xpls - 5)
            myGraphics.DrawString(Format(Val(st12(2, 7)), "0.0##"), font1, Brushes.Black, CSng((30 + jn * qsc + 30 + t1 * qsc) / 2 - 10), CSng(xpls - 25))
        End If

        ' The right end segment is measured back from the right margin. jn is overwritten here,
        ' but t1 is untouched, so the span chain still continues from the main span.
        If Combo6.SelectedIndex = 0 And Val(st12(2, 12)) > 0 And (_Toolbar3_Button5.Checked = False And (_Toolbar3_Button6.Checked = False)) Or Combo6.SelectedIndex > 0 And Val(st12(2, 12)) > 0 And Check2(3).Checked = False Then
            jn = Val(st12(2, 12))
            myGraphics.DrawLine(pen1, ypls - 30 - jn * qsc, xpls - 15, ypls - 30 - jn * qsc, xpls - 5)
            myGraphics.DrawLine(pen1, ypls - 30, xpls - 15, ypls - 30, xpls - 5)
            myGraphics.DrawLine(pen1, ypls - 35 - jn * qsc, xpls - 10, ypls - 25, xpls - 10)
            myGraphics.DrawLine(pen1, ypls - 25 - jn * qsc, xpls - 15, ypls - 35 - jn * qsc, xpls - 5)
            myGraphics.DrawLine(pen1, ypls - 25, xpls - 15, ypls - 35, xpls - 5)
            myGraphics.DrawString(Format(Val(st12(2, 12)), "0.0##"), font1, Brushes.Black, CSng((ypls - 30 - jn * qsc + ypls - 30) / 2 - 10), CSng(xpls - 25))
        End If

        If Combo6.SelectedIndex > 0 Then

            ' Each enabled span 8 to 11 gets a dimension from the previous end t1 to t1 plus its
            ' length. Disabled spans add nothing. Example: t1 = 5, span 8 of length 5, span 9
            ' disabled, span 10 of length 2 gives dimensions 5–10 and 10–12.
            For i = 8 To 11
                jn = t1
                If Option7(i).Enabled = True Then
                    t1 = t1 + Val(st12(2, i))
                    myGraphics.DrawLine(pen1, 30 + jn * qsc, xpls - 15, 30 + jn * qsc, xpls - 5)
                    myGraphics.DrawLine(pen1, 30 + t1 * qsc, xpls - 15, 30 + t1 * qsc, xpls - 5)
                    myGraphics.DrawLine(pen1, 25 + jn * qsc, xpls - 10, 30 + 6 + t1 * qsc, xpls - 10)
                    myGraphics.DrawLine(pen1, 35 + jn * qsc, xpls - 15, 25 + jn * qsc, xpls - 5)
                    myGraphics.DrawLine(pen1, 35 + t1 * qsc, xpls - 15, 25 + t1 * qsc, xpls - 5)
                    myGraphics.DrawString(Format(Val(st12(2, i)), "0.0##"), font1, Brushes.Black, CSng((30 + jn * qsc + 30 + t1 * qsc) / 2 - 10), CSng(xpls - 25))
                End If
            Next
        End If
        ' Point-force pass over the grids formq.MS1(j), one per segment, starting at the left
        ' edge.
        pen1.Width = 2
        jn = 0
        For j = 6 To 12
            ' With SelectedIndex 0 and button 6 checked, j is moved to 7 inside the loop, and the
            ' Exit For at the bottom stops after 7. Only the main span is processed.
            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 6 Then
                j = j + 1
            End If

            ' Disabled intermediate spans are skipped without advancing jn, so the next included
            ' span starts where the last one ended.
            If Option7(j).Enabled = False And (j > 7 And j < 12) Then Continue For

            ' The left segment is skipped by bumping j to 7 when it is clamped or has zero length.
            ' After the first test moves j, the second can no longer match.
            If (j = 6) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1
            If (j = 6) And (Combo6.SelectedIndex > 0 And Check2(2).Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1

            ' The right segment ends the loop when it is clamped or has zero length.
            If (j = 12) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            If (j = 12) And (Combo6.SelectedIndex > 0 And Check2(3).Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            flflf = False

            'расчет нагрузок выполняется для случаев когда нагрузки направлены в одну сторону одна в другую и их сумма
            If formq.MS1(j).Rows > 3 Then

                ' Row 0 of a grid is its header and the last row is spare, so data rows are 1 to
                ' Rows - 2. More than one data row triggers merging, and flflf records that qn
                ' holds merged data.
                flflf = True
                ' qn columns: 1 is the value, 2 the position from the segment start, 3 the 0/1
                ' flag that the Ch3 and Ch4 filters test.
                ReDim qn(formq.MS1(j).Rows - 2, 3)

                ' Reading a cell means setting the grid's current Row and Col, so each pass leaves
                ' that grid's current cell moved.
                For i = 1 To formq.MS1(j).Rows - 2
                    formq.MS1(j).Row = i
                    formq.MS1(j).Col = 1
                    qn(i, 1) = Val(formq.MS1(j).Text)
                    formq.MS1(j).Col = 2
                    qn(i, 2) = Val(formq.MS1(j).Text)
                    formq.MS1(j).Col = 3
                    qn(i, 3) = Val(formq.MS1(j).Text)
                Next

                ' Entries at the same position are merged into the earlier row, and the later
                ' row's position is negated to mark it used. With both checkboxes on, flags are
                ' ignored; with one on, flags must match too. Example: (5 at 2, flag 0), (3 at 2,
                ' flag 0) and (4 at 1) give one 8 at 2 and one 4 at 1.
                For i = 1 To formq.MS1(j).Rows - 3
                    For k = i + 1 To formq.MS1(j).Rows - 2
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And Ch3.Checked = True And Ch4.Checked = True Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And Ch3.Checked = True And Ch4.Checked = False And qn(i, 3) = qn(k, 3) Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And Ch3.Checked = False And Ch4.Checked = True And qn(i, 3) = qn(k, 3) Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                    Next
                Next
            End If

            ' With one data row, only its value goes into qn. flflf stays False, so the drawing
            ' loop never tests qn's position column.
            If formq.MS1(j).Rows - 2 = 1 Then
                ReDim qn(2 - 1, 3)
                formq.MS1(j).Row = 1
                formq.MS1(j).Col = 1
                qn(1, 1) = Val(formq.MS1(j).Text)
            End If

            ' Forces flagged 0 are drawn only with Ch3 checked, and those flagged 1 only with Ch4
            ' checked. A position of 0 is skipped on every segment except the left end one.
            For i = 1 To formq.MS1(j).Rows - 2  'цикл прорисовки нагрузок
                If flflf = True And qn(i, 2) < 0 Then Continue For
                pen1.Color = ColorTranslator.FromOle(16744576)

                formq.MS1(j).Row = i
                formq.MS1(j).Col = 3
                If Ch3.Checked = False And Val(formq.MS1(j).Text) = 0 Then Continue For
                If Ch4.Checked = False And Val(formq.MS1(j).Text) = 1 Then Continue For
                formq.MS1(j).Col = 2
                If Val(formq.MS1(j).Text) = 0 And (j <> 6) Then
                    Continue For
                End If
                ' x = 30 + (segment start + position) × qsc. The arrow is a 35 px vertical line
                ' with its head on the axis.
                qxp = CInt(30 + jn * qsc + Val(formq.MS1(j).Text) * qsc)
                qyp = CInt(xpls - 30)
                myGraphics.DrawLine(pen1, qxp, qyp, qxp - 7, qyp - 7)
                myGraphics.DrawLine(pen1, qxp, qyp, qxp + 7, qyp - 7)
                myGraphics.DrawLine(pen1, qxp, qyp, qxp, qyp - 35)

                formq.MS1(j).Col = 1
                pen1.Color = Color.Black
                ' The label shows qn(i, 1), so a merged force displays the summed value.
                myGraphics.DrawString(Format(qn(i, 1), "0.0##"), font1, Brushes.Black, CSng(qxp + 2), CSng(qyp - 35))
            Next

            ' jn advances past each included segment, so positions in later grids are offset by
            ' all earlier lengths.
            jn = jn + Val(st12(2, j))

            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 7 Then Exit For
        Next
        ' Moment pass over formq.MS5(j), using the same segment filter, merge rule and row filters
        ' as the force pass.
        pen1.Width = 2
        '++++++ сосредоточенные моменты
        jn = 0
        For j = 6 To 12
            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 6 Then
                j = j + 1
            End If

            If Option7(j).Enabled = False And (j > 7 And j < 12) Then Continue For

            If (j = 6) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1
            If (j = 6) And (Combo6.SelectedIndex > 0 And Check2(2).Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1

            If (j = 12) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            If (j = 12) And (Combo6.SelectedIndex > 0 And Check2(3).Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            flflf = False
            If formq.MS5(j).Rows > 3 Then

                flflf = True
                ReDim qn(formq.MS5(j).Rows - 2, 3)

                For i = 1 To formq.MS5(j).Rows - 2
                    formq.MS5(j).Row = i
                    formq.MS5(j).Col = 1
                    qn(i, 1) = Val(formq.MS5(j).Text)
                    formq.MS5(j).Col = 2
                    qn(i, 2) = Val(formq.MS5(j).Text)
                    formq.MS5(j).Col = 3
                    qn(i, 3) = Val(formq.MS5(j).Text)
                Next

                For i = 1 To formq.MS5(j).Rows - 3
                    For k = i + 1 To formq.MS5(j).Rows - 2
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And Ch3.Checked = True And Ch4.Checked = True Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And Ch3.Checked = True And Ch4.Checked = False And qn(i, 3) = qn(k, 3) Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And Ch3.Checked = False And Ch4.Checked = True And qn(i, 3) = qn(k, 3) Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                    Next
                Next
            End If

            If formq.MS5(j).Rows - 2 = 1 Then
                ReDim qn(2 - 1, 3)
                formq.MS5(j).Row = 1
                formq.MS5(j).Col = 1
                qn(1, 1) = Val(formq.MS5(j).Text)
            End If

            For i = 1 To formq.MS5(j).Rows - 2
                If flflf = True And qn(i, 2) < 0 Then Continue For
                pen1.Color = ColorTranslator.FromOle(&HC0C000) '-синий
                formq.MS5(j).Row = i
                formq.MS5(j).Col = 3
                If Ch3.Checked = False And Val(formq.MS5(j).Text) = 0 Then Continue For
                If Ch4.Checked = False And Val(formq.MS5(j).Text) = 1 Then Continue For
                formq.MS5(j).Col = 2
                If Val(formq.MS5(j).Text) = 0 And (j <> 6) Then
                    Continue For
                End If
                qxp = CInt(30 + jn * qsc + Val(formq.MS5(j).Text) * qsc)
                qyp = CInt(xpls - 30)
                ' A 210° arc in a 30 px box centred on the point, starting at 150°, with the
                ' arrowhead at its right end level with the axis. The label sits 35 px above the
                ' axis at the arc's left edge.
                myGraphics.DrawArc(pen1, CSng(qxp - 15), CSng(qyp - 15), CSng(30), CSng(30), 150, 210)

                myGraphics.DrawLine(pen1, qxp + 15, qyp, qxp + 15 - 7, qyp - 6)
                myGraphics.DrawLine(pen1, qxp + 15, qyp, qxp + 15 + 6, qyp - 7)

                formq.MS5(j).Col = 1
                pen1.Color = Color.Black
                myGraphics.DrawString(Format(qn(i, 1), "0.0##"), font1, Brushes.Black, CSng(qxp - 15), CSng(qyp - 35))
            Next

            jn = jn + Val(st12(2, j))

            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 7 Then Exit For
        Next


        ' The MS4 pass and the st13(8, j) marker pass both need Ch3. When it is clear, this jump
        ' reaches i555, where the same test skips on to i556.
        If Ch3.Checked = False Then GoTo i555
        pen1.Width = 2
        jn = 0
        For j = 6 To 12
            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 6 Then
                j = j + 1
            End If

            If Option7(j).Enabled = False And (j > 7 And j < 12) Then Continue For

            If (j = 6) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1
            If (j = 6) And (Combo6.SelectedIndex > 0 And Check2(2).Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1

            If (j = 12) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            If (j = 12) And (Combo6.SelectedIndex > 0 And Check2(3).Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            ' MS4 entries are neither merged nor filtered by flag. They sit 15 px higher than the
            ' other symbols, and the label is column 1's text as typed, not reformatted.
            For i = 1 To formq.MS4(j).Rows - 2
                pen1.Color = ColorTranslator.FromOle(&HC000)

                formq.MS4(j).Row = i
                formq.MS4(j).Col = 2
                If Val(formq.MS4(j).Text) = 0 And (j <> 6) Then
                    Continue For
                End If
                qxp = CInt(30 + jn * qsc + Val(formq.MS4(j).Text) * qsc)
                qyp = CInt(xpls - 45)

                myGraphics.DrawArc(pen1, CSng(qxp - 10), CSng(qyp - 20), CSng(20), CSng(40), 80, 235)
                myGraphics.DrawLine(pen1, (qxp + 14) - 1, qyp - 14, ((qxp + 15) - 5) - 1, (qyp - 14) + 5)
                myGraphics.DrawLine(pen1, ((qxp + 15) - 5) - 1, (qyp - 14) + 5, (((qxp + 15) - 5) - 7) - 1, qyp - 12)

                formq.MS4(j).Col = 1
                pen1.Color = Color.Black
                myGraphics.DrawString(formq.MS4(j).Text, font1, Brushes.Black, CSng(qxp + 12), CSng(qyp - 23))
            Next

            jn = jn + Val(st12(2, j))

            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 7 Then Exit For
        Next
i555:
        If Ch3.Checked = False Then GoTo i556
        pen1.Width = 1
        jn = 0
        ' t1 is the running right edge and jn the left edge of the current segment.
        t1 = 0
        For j = 6 To 12
            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 6 Then
                j = j + 1
            End If

            If Option7(j).Enabled = False And (j > 7 And j < 12) Then Continue For

            If (j = 6) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1
            If (j = 6) And (Combo6.SelectedIndex > 0 And Check2(2).Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1

            If (j = 12) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            If (j = 12) And (Combo6.SelectedIndex > 0 And Check2(3).Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            t1 = t1 + Val(st12(2, j))
            ' Segments with a nonzero st13(8, j) get a symbol every 25 px from the left edge.
            ' Example: a segment from x = 80 to 180 gets symbols at 80, 105, 130, 155 and 180.
            If Val(st13(8, j)) <> 0 Then

                For xplr = 30 + jn * qsc To 30 + jn * qsc + (t1 - jn) * qsc Step 25
                    qxp = xplr
                    qyp = xpls - 45

                    pen1.Color = ColorTranslator.FromOle(&HC000)

                    myGraphics.DrawArc(pen1, CSng(qxp - 10), CSng(qyp - 20), CSng(20), CSng(40), 80, 235)
                    myGraphics.DrawLine(pen1, (qxp + 14) - 1, qyp - 14, ((qxp + 15) - 5) - 1, (qyp - 14) + 5)
                    myGraphics.DrawLine(pen1, ((qxp + 15) - 5) - 1, (qyp - 14) + 5, (((qxp + 15) - 5) - 7) - 1, qyp - 12)

                    pen1.Color = Color.Black
                    pen1.Color = Color.Black

                    ' The label appears only with the first symbol, a third of the segment width
                    ' in from its left edge. The loop starts from the same expression, so the
                    ' Short comparison matches there.
                    If xplr = CShort(30 + jn * qsc) Then myGraphics.DrawString("t = " & Format(Val(st13(8, j)), "0.0#"), font1, Brushes.Black, CSng((30 + jn * qsc + (t1 - jn) * qsc - (30 + jn * qsc)) / 3 + 30 + jn * qsc), CSng(xpls - 77))

                Next
            End If

            jn = t1

            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 7 Then Exit For
        Next
i556:
        '++++ Прорисовка эпюры прогонка
        jmaxn = 0
        ' qsc is overwritten below with a ratio, so qscx keeps the pixel scale for all x positions
        ' in this pass.
        qscx = qsc
        pen1.Width = 1
        jn = 0
        t1 = 0
        For j = 6 To 12
            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 6 Then
                j = j + 1
            End If

            If Option7(j).Enabled = False And (j > 7 And j < 12) Then Continue For

            If (j = 6) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button2.Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1
            If (j = 6) And (Combo6.SelectedIndex > 0 And Check2(2).Checked = True Or Val(st12(2, j)) = 0) Then j = j + 1

            If (j = 12) And (Combo6.SelectedIndex = 0 And _Toolbar3_Button5.Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            If (j = 12) And (Combo6.SelectedIndex > 0 And Check2(3).Checked = True Or Val(st12(2, j)) = 0) Then Exit For
            t1 = t1 + Val(st12(2, j))
            pen1.Color = ColorTranslator.FromOle(&HC0)
            pen1.Width = 1
            ' qrtqsv is the ordinate at the segment's left edge and qp_ the one at its right edge.
            ' Both restart at 0 for each segment.
            qrtqsv = 0
            qp_ = 0
            maxn()

            ' Ch3 contributes st13 rows 0, 4 and 2 and Ch4 rows 1, 5 and 3. Rows 4 and 5 go to the
            ' left end, rows 2 and 3 to the right end, and rows 0 and 1 to both.
            If Ch3.Checked = True And Ch4.Checked = True Then
                qrtqsv = Val(st13(0, j)) + Val(st13(4, j)) + Val(st13(1, j)) + Val(st13(5, j))
                qp_ = Val(st13(0, j)) + Val(st13(2, j)) + Val(st13(1, j)) + Val(st13(3, j))
            End If
            If Ch3.Checked = True And Ch4.Checked = False Then
                qrtqsv = Val(st13(0, j)) + Val(st13(4, j))
                qp_ = Val(st13(0, j)) + Val(st13(2, j))
            End If
            If Ch3.Checked = False And Ch4.Checked = True Then
                qrtqsv = Val(st13(1, j)) + Val(st13(5, j))
                qp_ = Val(st13(1, j)) + Val(st13(3, j))
            End If


            ' ipsv must be set before psv runs. npsv is then added to both ends, but only when usv
            ' and Ch3 are both checked.
            If usv.Checked = True And Ch3.Checked = True Then
                ipsv = j
                psv()
                qrtqsv = qrtqsv + npsv
            End If

            If usv.Checked = True And Ch3.Checked = True Then qp_ = qp_ + npsv
            ' qsc becomes the smaller end over the larger, and syi the larger over jmaxn. Example:
            ' qrtqsv = 6, qp_ = 3, jmaxn = 12 give qsc = 0.5 and syi = 0.5, so the left edge is 10
            ' px tall and the right 5 px. A non-positive jmaxn sets syi to 0 and flattens the
            ' outline.
            If qrtqsv >= qp_ Then
                If qrtqsv <> 0 Then qsc = qp_ / qrtqsv Else qsc = 0
                If jmaxn > 0 Then syi = qrtqsv / jmaxn Else syi = 0
                'qsc показывает во сколько раз наибольшая равна наименьшей
                'syi показывает во сколько раз наибольшей меньше наибольшей ординаты на эпюре
            Else
                If qp_ <> 0 Then qsc = qrtqsv / qp_ Else qsc = 0
                If jmaxn > 0 Then syi = qp_ / jmaxn Else syi = 0
            End If
            flflf = False
            ' MS6 rows hold value, start, length and flag. Two rows merge only when start and
            ' length both match, with the same flag rule as the force pass.
            If formq.MS6(j).Rows > 3 Then

                flflf = True
                ReDim qn(formq.MS6(j).Rows - 2, 4)

                For i = 1 To formq.MS6(j).Rows - 2
                    formq.MS6(j).Row = i
                    formq.MS6(j).Col = 1
                    qn(i, 1) = Val(formq.MS6(j).Text)
                    formq.MS6(j).Col = 2
                    qn(i, 2) = Val(formq.MS6(j).Text)
                    formq.MS6(j).Col = 3
                    qn(i, 3) = Val(formq.MS6(j).Text)
                    formq.MS6(j).Col = 4
                    qn(i, 4) = Val(formq.MS6(j).Text)
                Next

                For i = 1 To formq.MS6(j).Rows - 3
                    For k = i + 1 To formq.MS6(j).Rows - 2
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And qn(i, 3) = qn(k, 3) And Ch3.Checked = True And Ch4.Checked = True Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And qn(i, 3) = qn(k, 3) And Ch3.Checked = True And Ch4.Checked = False And qn(i, 4) = qn(k, 4) Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                        If qn(i, 2) >= 0 And qn(i, 2) = qn(k, 2) And qn(i, 3) = qn(k, 3) And Ch3.Checked = False And Ch4.Checked = True And qn(i, 4) = qn(k, 4) Then
                            qn(k, 2) = -1 * qn(k, 2)
                            qn(i, 1) = qn(i, 1) + qn(k, 1)
                        End If
                    Next
                Next
            End If

            ' Rows = 3 means exactly one data row, whose value alone is loaded.
            If formq.MS6(j).Rows = 3 Then
                ReDim qn(2 - 1, 4)
                formq.MS6(j).Row = 1 'Последняя строка с реальными значениями нагрузок +1 - это строка запаса
                formq.MS6(j).Col = 1
                qn(1, 1) = Val(formq.MS6(j).Text)
            End If
            For k = 1 To formq.MS6(j).Rows - 2
                If flflf = True And qn(k, 2) < 0 Then Continue For
                formq.MS6(j).Row = k
                formq.MS6(j).Col = 1
                te1 = formq.MS6(j).Text

                formq.MS6(j).Col = 2
                te2 = formq.MS6(j).Text

                formq.MS6(j).Col = 3
                te3 = formq.MS6(j).Text

                formq.MS6(j).Col = 4
                If Val(formq.MS6(j).Text) = 0 And Ch3.Checked = False Then Continue For
                If Val(formq.MS6(j).Text) = 1 And Ch4.Checked = False Then Continue For
                ' Each MS6 entry is a hatched rectangle from start to start plus length, its
                ' height scaled like the diagram. Example: value 4 with jmaxn 8 gives 0.5, so it
                ' is 10 px tall.
                syi1 = Val(te1) / jmaxn
                qxp = CInt(30 + (jn + Val(te2)) * qscx)
                qyp = CInt(xpls - 30)
                myGraphics.DrawLine(pen1, qxp, qyp, qxp, CInt(qyp - 20 * syi1))
                myGraphics.DrawLine(pen1, qxp, CInt(qyp - 20 * syi1), CInt(qxp + Val(te3) * qscx), CInt(qyp - 20 * syi1))
                myGraphics.DrawLine(pen1, CInt(qxp + Val(te3) * qscx), CInt(qyp - 20 * syi1), CInt(qxp + Val(te3) * qscx), CInt(qyp - 20 * syi1 + 20 * syi1))
                ' Vertical hatch lines every 8 px fill the rectangle up to its top edge.
                For xplr = CInt(30 + (jn + Val(te2)) * qscx) To CInt(30 + (jn + Val(te2) + Val(te3)) * qscx) Step 8
                    myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - 30 - 20 * syi1))
                Next
                pen1.Color = Color.Black
                myGraphics.DrawString("q" & Format(k, "0") & "=" & Format(qn(k, 1), "0.0##"), font1, Brushes.Black, CSng(30 + (jn + Val(te2)) * qscx), CSng(xpls - 75))
                pen1.Color = ColorTranslator.FromOle(&HC0)
            Next

            '++++ прорисовка параболического участка

            'Без учета криволинейной эпюры нагрузок от локальной разгрузки, а также от локального торможения
            If (Val(st13(6, j)) > 0 And Ch3.Checked = True) Or (Val(st13(7, j)) > 0 And Ch4.Checked = True) Then
                ' A positive st13(6, j) under Ch3, or st13(7, j) under Ch4, sends the segment to
                ' the three-point diagram at Metka11 instead of the straight one.
                GoTo Metka11
            End If


            ' The left end dominates, so the outline rises at the left edge, slopes to the right
            ' edge at qsc times the left height and drops back to the axis.
            If qrtqsv > 0 And qp_ >= 0 And qrtqsv >= qp_ Then
                '++++ прямоугольный участок
                myGraphics.DrawLine(pen1, CInt(30 + jn * qscx), xpls - 30, CInt(30 + jn * qscx), xpls - 30)
                myGraphics.DrawLine(pen1, CInt(30 + jn * qscx), xpls - 30, CInt(30 + jn * qscx), CInt(xpls - 30 - 20 * syi))
                myGraphics.DrawLine(pen1, CInt(30 + jn * qscx), CInt(xpls - 30 - 20 * syi), CInt(30 + jn * qscx + (t1 - jn) * qscx), CInt(xpls - 30 - 20 * syi + 20 * syi - 20 * qsc * syi))
                myGraphics.DrawLine(pen1, CInt(30 + jn * qscx + (t1 - jn) * qscx), CInt(xpls - 30 - 20 * syi + 20 * syi - 20 * qsc * syi), CInt(30 + jn * qscx + (t1 - jn) * qscx), CInt(xpls - 30 - 20 * syi + 20 * syi - 20 * qsc * syi + 20 * qsc * syi))

                ' Each hatch height is interpolated linearly along the segment. In the 6 and 3
                ' example with jmaxn 12, the hatch halfway across is 7.5 px tall.
                For xplr = 30 + jn * qscx To 30 + jn * qscx + (t1 - jn) * qscx Step 8
                    myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * syi - (xplr - (30 + jn * qscx)) / (t1 - jn) / qscx * (20 * syi - 20 * qsc * syi))))
                Next

                pen1.Color = Color.Black
                myGraphics.DrawString("q=" & Format(qrtqsv, "0.0#"), font1, Brushes.Black, CSng(30 + jn * qscx), CSng(xpls - 85))
                ' The right value is labelled only when it is positive and strictly smaller, so
                ' equal ends show one label.
                If qp_ > 0 And qrtqsv > qp_ Then myGraphics.DrawString("q=" & Format(qp_, "0.0#"), font1, Brushes.Black, CSng(30 + t1 * qscx - 30), CSng(xpls - 85))
            End If

            ' The right end dominates, so the same trapezoid is built from the right edge, with
            ' hatching stepping leftward by 8 px.
            If qp_ > 0 And qrtqsv >= 0 And qp_ > qrtqsv Then
                '++++ прямоугольный участок
                qxp = CInt(30 + t1 * qscx)
                qyp = CInt(xpls - 30)
                myGraphics.DrawLine(pen1, qxp, qyp, qxp, CInt(qyp - 20 * syi))
                myGraphics.DrawLine(pen1, qxp, CInt(qyp - 20 * syi), CInt(qxp - (t1 - jn) * qscx), CInt(qyp - 20 * syi + 20 * syi - 20 * syi * qsc))
                myGraphics.DrawLine(pen1, CInt(qxp - (t1 - jn) * qscx), CInt(qyp - 20 * syi + 20 * syi - 20 * syi * qsc), CInt(qxp - (t1 - jn) * qscx), CInt(qyp - 20 * syi + 20 * syi - 20 * syi * qsc + 20 * syi * qsc))
                For xplr = 30 + t1 * qscx To 30 + jn * qscx Step -8
                    myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * syi - (30 + t1 * qscx - xplr) / (t1 - jn) / qscx * (20 * syi - 20 * syi * qsc))))
                Next
                pen1.Color = Color.Black


                If qrtqsv > 0 Then
                    myGraphics.DrawString("q=" & Format(qrtqsv, "0.0#"), font1, Brushes.Black, CSng(30 + jn * qscx), CSng(xpls - 85))
                End If
                If qp_ > 0 And qp_ > qrtqsv Then
                    myGraphics.DrawString("q=" & Format(qp_, "0.0#"), font1, Brushes.Black, CSng(30 + t1 * qscx - 40), CSng(xpls - 85))
                End If
            End If
            ' The straight diagram is done, so the three-point code is skipped.
            GoTo Metka22
Metka11:
            'здесь прорисовка криволинейных участков эпюр
            qxk = 0
            If (Val(st13(6, j)) > 0 And Ch3.Checked = True) Then qxk = Val(st13(6, j))
            If (Val(st13(7, j)) > 0 And Ch4.Checked = True) Then qxk = qxk + Val(st13(7, j))
            qxk = (qp_ + qrtqsv) / 2 + qxk
            ' qi and syi are chosen so each edge and the midpoint is 20 × ordinate / jmaxn tall.
            ' Example: 6, 7 and 2 with jmaxn 14 give qi = 6/7, syi = 0.5 and qp = 2/7, so the
            ' heights are about 8.6, 10 and 2.9 px.
            If (qrtqsv >= 0 And qp_ >= 0 And qrtqsv >= qp_) Then 'главенствует qrtqsv
                If qxk >= qrtqsv Then
                    qi = qrtqsv / qxk
                    If jmaxn > 0 Then syi = qxk / jmaxn Else syi = 0
                Else
                    qi = qxk / qrtqsv
                    If jmaxn > 0 Then syi = qrtqsv / jmaxn Else syi = 0
                End If
                If qp_ <> 0 Then qp = qp_ / qxk Else qp = 0

                qxp = CInt(30 + jn * qscx)
                qyp = CInt(xpls - 30)

                If qrtqsv >= qxk Then
                    myGraphics.DrawLine(pen1, qxp, qyp, qxp, CInt(qyp - 20 * syi))
                Else
                    myGraphics.DrawLine(pen1, qxp, qyp, qxp, CInt(qyp - 20 * qi * syi))
                End If

                ' The first straight half runs from the left edge to the midpoint, and qxp, qyp
                ' move to that midpoint for the next half.
                If qrtqsv >= qxk Then
                    myGraphics.DrawLine(pen1, qxp, CInt(qyp - 20 * syi), CInt(qxp + (t1 - jn) * qscx / 2), CInt(qyp - 20 * syi + 20 * syi - 20 * qi * syi))
                    qxp = CInt(qxp + (t1 - jn) * qscx / 2)
                    qyp = CInt(qyp - 20 * syi + 20 * syi - 20 * qi * syi)
                Else
                    myGraphics.DrawLine(pen1, qxp, CInt(qyp - 20 * qi * syi), CInt(qxp + (t1 - jn) * qscx / 2), CInt(qyp - 20 * qi * syi - (20 * syi - 20 * qi * syi)))
                    qxp = CInt(qxp + (t1 - jn) * qscx / 2)
                    qyp = CInt(qyp - 20 * qi * syi - (20 * syi - 20 * qi * syi))
                End If

                ' The second half descends from the midpoint to the right edge at height 20 × syi
                ' × qp (or 20 × syi × qi × qp in the other branch).
                If qrtqsv >= qxk Then
                    myGraphics.DrawLine(pen1, qxp, qyp, CInt(qxp + (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi * qi - 20 * syi * qi * qp))
                Else
                    myGraphics.DrawLine(pen1, qxp, qyp, CInt(qxp + (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi - 20 * syi * qp))
                End If


                ' The closing drop at the right edge returns to the axis. In the first branch, qsc
                ' × syi equals qp_ / jmaxn, which matches the right height.
                If qrtqsv >= qxk Then
                    myGraphics.DrawLine(pen1, CInt(qxp + (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi * qi - 20 * syi * qi * qp), CInt(qxp + (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi * qi - 20 * syi * qi * qp + 20 * qsc * syi))
                Else
                    myGraphics.DrawLine(pen1, CInt(qxp + (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi - 20 * syi * qp), CInt(qxp + (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi - 20 * syi * qp + 20 * qp * syi))
                End If

                ' The hatching is split at the midpoint, with each half interpolated between its
                ' own two heights.
                For xplr = 30 + jn * qscx To 30 + jn * qscx + (t1 - jn) / 2 * qscx Step 8
                    If qrtqsv >= qxk Then
                        myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * syi - (xplr - 30 - jn * qscx) / (t1 - jn) * 2 / qscx * (20 * syi - 20 * qi * syi))))
                    End If
                    If qrtqsv < qxk Then
                        myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * qi * syi + (xplr - 30 - jn * qscx) / (t1 - jn) / qscx * 2 * (20 * syi - 20 * qi * syi))))
                    End If
                Next

                For xplr = 30 + jn * qscx + (t1 - jn) / 2 * qscx To 30 + jn * qscx + (t1 - jn) * qscx Step 8
                    If qrtqsv >= qxk Then
                        myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * qi * syi - (xplr - (30 + jn * qscx + (t1 - jn) * qscx / 2)) / (t1 - jn) / qscx * 2 * (20 * qi * syi - 20 * qi * qp * syi))))
                    End If
                    If qrtqsv < qxk Then
                        myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * syi - (xplr - (30 + jn * qscx + (t1 - jn) * qscx / 2)) / (t1 - jn) / qscx * 2 * (20 * syi - 20 * syi * qp))))
                    End If
                Next
                ' Labels show the left value, the middle value qxk and, when smaller and positive,
                ' the right value, all 85 px above the axis.
                If qrtqsv > 0 Then
                    pen1.Color = Color.Black
                    myGraphics.DrawString("q=" & Format(qrtqsv, "0.0#"), font1, Brushes.Black, CSng(30 + jn * qscx), CSng(xpls - 85))
                End If
                If qxk > 0 Then
                    pen1.Color = Color.Black
                    myGraphics.DrawString("q=" & Format(qxk, "0.0#"), font1, Brushes.Black, CSng(30 + (jn + (t1 - jn) / 2) * qscx - 30), CSng(xpls - 85))
                End If
                If qp_ > 0 And qrtqsv > qp_ Then myGraphics.DrawString("q=" & Format(qp_, "0.0#"), font1, Brushes.Black, CSng(30 + t1 * qscx - 60), CSng(xpls - 85))

            End If

            ' Mirror branch for a larger right end, built from the right edge toward the midpoint
            ' and then to the left edge.
            If qrtqsv >= 0 And qp_ >= 0 And qp_ > qrtqsv Then 'главенствует qp_
                If qxk >= qp_ Then
                    qi = qp_ / qxk
                    If jmaxn > 0 Then syi = qxk / jmaxn Else syi = 0
                Else
                    qi = qxk / qp_
                    If jmaxn > 0 Then syi = qp_ / jmaxn Else syi = 0
                End If
                If qrtqsv <> 0 Then
                    qp = qrtqsv / qxk
                Else
                    qp = 0
                End If

                myGraphics.DrawLine(pen1, CInt(30 + t1 * qscx), xpls - 30, CInt(30 + t1 * qscx), xpls - 30)

                If qp_ >= qxk Then
                    myGraphics.DrawLine(pen1, CInt(30 + t1 * qscx), xpls - 30, CInt(30 + t1 * qscx), CInt(xpls - 30 - 20 * syi))
                Else
                    myGraphics.DrawLine(pen1, CInt(30 + t1 * qscx), xpls - 30, CInt(30 + t1 * qscx), CInt(xpls - 30 - 20 * qi * syi))
                End If

                If qp_ >= qxk Then
                    qxp = CInt(30 + t1 * qscx - (t1 - jn) * qscx / 2)
                    qyp = CInt(xpls - 30 - 20 * qsy * syi - 20 * qi * syi)
                    myGraphics.DrawLine(pen1, CInt(30 + t1 * qscx), CInt(xpls - 30 - 20 * syi), qxp, qyp)
                Else
                    qxp = CInt(30 + t1 * qscx - (t1 - jn) * qscx / 2)
                    qyp = CInt(xpls - 30 - 20 * qi * syi - (20 * syi - 20 * qi * syi))
                    myGraphics.DrawLine(pen1, CInt(30 + t1 * qscx), CInt(xpls - 30 - 20 * qi * syi), qxp, qyp)
                End If

                If qp_ >= qxk Then
                    myGraphics.DrawLine(pen1, qxp, qyp, CInt(qxp - (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi * qi - 20 * syi * qi * qp))
                Else
                    myGraphics.DrawLine(pen1, qxp, qyp, CInt(qxp - (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi - 20 * syi * qp))
                End If

                If qp_ >= qxk Then
                    myGraphics.DrawLine(pen1, CInt(qxp - (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi * qi - 20 * syi * qi * qp), CInt(qxp - (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi * qi - 20 * syi * qi * qp + 20 * qsc * syi))
                Else
                    myGraphics.DrawLine(pen1, CInt(qxp - (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi - 20 * syi * qp), CInt(qxp - (t1 - jn) * qscx / 2), CInt(qyp + 20 * syi - 20 * syi * qp + 20 * syi * qp))
                End If

                ' Hatching runs leftward from the right edge to the midpoint, then from the
                ' midpoint to the left edge, each half interpolated linearly.
                For xplr = 30 + t1 * qscx To 30 + jn * qscx + (t1 - jn) / 2 * qscx Step -8
                    If qp_ >= qxk Then
                        myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * syi - (30 + t1 * qscx - xplr) / (t1 - jn) / qscx * 2 * (20 * syi - 20 * qi * syi))))
                    End If
                    If qp_ < qxk Then
                        myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * qi * syi + (30 + t1 * qscx - xplr) / (t1 - jn) / qscx * 2 * (20 * syi - 20 * syi * qi))))
                    End If
                Next

                For xplr = 30 + jn * qscx + (t1 - jn) / 2 * qscx To 30 + jn * qscx Step -8
                    If qp_ >= qxk Then
                        myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * syi * qi - (30 + (jn + t1) * qscx / 2 - xplr) / (t1 - jn) / qscx * 2 * (20 * syi * qi - 20 * qi * syi * qp))))
                    End If
                    If qp_ < qxk Then
                        myGraphics.DrawLine(pen1, xplr, xpls - 30, xplr, CInt(xpls - (30 + 20 * syi - (30 + (jn + t1) * qscx / 2 - xplr) / (t1 - jn) / qscx * 2 * (20 * syi - 20 * syi * qp))))
                    End If
                Next
                If qxk > 0 Then
                    pen1.Color = Color.Black
                    myGraphics.DrawString("q=" & Format(qxk, "0.0#"), font1, Brushes.Black, CInt(30 + (jn + (t1 - jn) / 2) * qscx - 30), CInt(xpls - 85))
                End If
                pen1.Color = Color.Black

                If qrtqsv > 0 Then
                    myGraphics.DrawString("q=" & Format(qrtqsv, "0.0#"), font1, Brushes.Black, CInt(30 + jn * qscx), CInt(xpls - 85))
                End If
                If qp_ > 0 And qp_ > qrtqsv Then myGraphics.DrawString("q=" & Format(qp_, "0.0#"), font1, Brushes.Black, CInt(30 + t1 * qscx - 60), CInt(xpls - 85))

            End If



' Both diagram branches rejoin here. jn moves to the segment's right edge for the next segment.
Metka22:

            jn = t1

            If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And j = 7 Then Exit For
        Next
        ' On success, the error trap is turned off, the Graphics and font are freed and the new
        ' bitmap is assigned. The old image is disposed only after p2 no longer refers to it.
        On Error GoTo 0
        myGraphics.Dispose()
        font1.Dispose()
        Dim oldImage As Image = p2.Image
        p2.Image = bit2
        If oldImage IsNot Nothing Then oldImage.Dispose()
        Exit Sub
' The error path frees the bitmap as well, because it was never handed to p2, then reports the
' failure.
Metkaq:
        On Error GoTo 0
        myGraphics.Dispose()
        bit2.Dispose()
        font1.Dispose()
        MsgBox("Ошибка отрисовки схемы, нагрузок.", MsgBoxStyle.Critical, "Сообщение")
    End Sub
End Class
End Namespace
