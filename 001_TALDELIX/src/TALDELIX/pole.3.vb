' Redraws the plan of slabs and loads in pic1 from the load grid dg1 and the slab grid dg2. First
' it validates both grids row by row, works out each load's pressure and the overall extent, and,
' when b_ris is set, refills List_x and List_y with footprint edges. Placement checks follow: slab
' overlaps, cutouts inside slabs, loads on slabs and clear of cutouts. Any failure shows a
' message, sets b_err and jumps to the common exit. After that, in this order, it paints the
' optional colour map from nmas with its legend and per-slab extremes, the slab outlines with
' shared edges erased, the cutouts, the loads and the dotted grid, so later layers cover earlier
' ones.
Imports Microsoft.VisualBasic
Imports System

Namespace TALDELIX
Partial Public Class pole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid coordinates and sizes are in millimetres and are divided by 1000 into metres before
    ''' scaling by ky, the pixels-per-metre factor. Pixel x is pic1.Width/2 plus the offset from the
    ''' extent centre x_min times ky. Pixel y is mirrored about pic1.Height/2, so larger plan y is
    ''' drawn higher.
    ''' </summary>
    Private Sub ris()
        ' Red, green and blue for the first and second result components. Each is clamped to
        ' 0..255 before Color.FromArgb, which throws outside that range.
        Dim r_cr, g_cr, b_cr As Short
        Dim r_cr2, g_cr2, b_cr2 As Short

        Dim xp, x As Short
        Dim yp As Single
        Dim y As Short

        Dim dx As Single
        Dim dy As Single
        Dim xmin As Single
        Dim xmax As Single
        Dim ymin As Single
        Dim ymax As Single
        Dim ky As Single
        Dim x_min As Single
        Dim y_min As Single
        Dim x_max As Single
        Dim y_max As Single

        Dim ris_x1 As Single
        Dim ris_x2 As Single
        Dim ris_y1 As Single
        Dim ris_y2 As Single

        Dim ra_x As Single
        Dim ra_y As Single

        Dim rx As Single
        Dim b_cir As Boolean
        Dim b_rem As Boolean

        Dim i, j As Short
        Dim k As Single

        ' Edge coordinates in millimetres. For horizontal edges v_xi1..v_xi2 is the span and v_yi2
        ' the level; for vertical edges v_yiz..v_yi2z is the span and v_yi the position. The
        ' j-variants hold the neighbouring slab's edge.
        Dim v_xi1, v_xi2, v_yi2, v_xj2, v_yi, v_yj As Single
        Dim v_yiz, v_yjz, v_yi2z, v_yj2z As Single
        Dim v_xip, v_xjp As Single
        ' Edge records. Column 0 is the orientation (1 horizontal, 2 vertical), columns 1 and 2
        ' the span, column 3 the fixed coordinate, and column 4 is 1 for a whole slab edge or 0
        ' for a shared stretch. k_v_sl is the next free row, and rows 0..1000 are available.
        Dim v_sl(1000, 4) As Single
        Dim k_v_sl As Short = 0

        Dim drawBrush As System.Drawing.SolidBrush

        ' sss and nspin keep the pixel y ends of the edge being processed; ss is the value step
        ' per pixel column of the legend bar.
        Dim nspin, ss, sss As Single

        Dim r_nag As Single
        Dim nag_max, nag_min As Single

        ' The bitmap matches the client area, and every layer below is drawn into it through
        ' graph.
        Dim bit As New Bitmap(pic1.ClientRectangle.Width, pic1.ClientRectangle.Height)
        Dim graph As Graphics = Graphics.FromImage(bit)

        ' Turns off any active error handler, so exceptions inside this method propagate to the
        ' caller.
        On Error GoTo 0

        graph.Clear(Color.White)
        ' The new blank bitmap goes into pic1 before anything is drawn, and the previous image is
        ' disposed so its GDI resources are freed on each redraw.
        Dim bitOld As System.Drawing.Image = pic1.Image
        pic1.Image = bit
        If bitOld IsNot Nothing Then bitOld.Dispose()

        ' b_err stays False only if the method reaches the drawing stages without any validation
        ' failure; every early exit sets it True.
        b_err = False

        ' A grid whose RowCount is 1 holds only its trailing empty row, so there are no loads. The
        ' same convention explains why the loops below stop at RowCount - 2.
        If dg1.RowCount = 1 Then
            MsgBox("Не заданы нагрузки.", MsgBoxStyle.Critical, "Нагрузки")
            b_err = True
            GoTo 5
        End If

        If dg2.RowCount = 1 Then
            MsgBox("Не заданы плиты.", MsgBoxStyle.Critical, "Плиты")
            b_err = True
            GoTo 5
        End If

        ' The extent starts at the first load's centre in metres and is widened below by every
        ' load and slab footprint.
        xmin = Val(dg1.Item(2, 0).Value) / 1000
        xmax = xmin
        ymin = Val(dg1.Item(3, 0).Value) / 1000
        ymax = ymin

        ' The boundary lists are cleared and rebuilt only when b_ris is set; otherwise the lists
        ' keep their contents, and later stages read them through nmas and the grid drawing.
        If b_ris Then List_x.Items.Clear()
        If b_ris Then List_y.Items.Clear()

        For i = 0 To dg1.RowCount - 2
            b_cir = False
            dx = 0
            dy = 0

            ' Checks run in a fixed order: number, shape, sizes, then coordinates. The first
            ' missing value stops the whole redraw at label 5.
            If (dg1.Item(0, i).Value = Nothing) Then
                MsgBox("Не задан номер нагрузки.", MsgBoxStyle.Critical, "Номер нагрузки")
                b_err = True
                GoTo 5
            End If

            If (dg1.Item(4, i).Value = Nothing) Then
                MsgBox("Не задана форма следа.", MsgBoxStyle.Critical, "Форма следа")
                b_err = True
                GoTo 5
            Else
                ' A rectangular footprint needs both sizes in columns 5 and 6. Any other shape
                ' needs only column 5.
                If dg1.Item(4, i).Value.ToString = "Прямоугольная" Then
                    If (dg1.Item(5, i).Value = Nothing) Or (dg1.Item(6, i).Value = Nothing) Then
                        MsgBox("Не заданы размеры.", MsgBoxStyle.Critical, "Размеры")
                        b_err = True
                        GoTo 5
                    End If
                Else
                    If (dg1.Item(5, i).Value = Nothing) Then
                        MsgBox("Не задан диаметр.", MsgBoxStyle.Critical, "Размеры")
                        b_err = True
                        GoTo 5
                    End If

                    ' A round footprint has its diameter copied into column 6. The later placement
                    ' checks read the y size from column 6, so a circle is tested as a square of
                    ' side equal to its diameter.
                    dg1.Item(6, i).Value = dg1.Item(5, i).Value
                End If
            End If

            If (dg1.Item(2, i).Value = Nothing) Or (dg1.Item(3, i).Value = Nothing) Then
                MsgBox("Не заданы координаты.", MsgBoxStyle.Critical, "Координаты")
                b_err = True
                GoTo 5
            End If

            ' dx and dy are half-sizes in metres. For example, 500 by 400 mm gives dx = 0.25 and
            ' dy = 0.2. b_cir records that the shape text matched one of the two known forms.
            If dg1.Item(4, i).Value.ToString = "Прямоугольная" Then
                b_cir = True
                dx = Val(dg1.Item(5, i).Value) / (2 * 1000)
                dy = Val(dg1.Item(6, i).Value) / (2 * 1000)
            End If

            If dg1.Item(4, i).Value.ToString = "Круглая" Then
                b_cir = True
                dx = Val(dg1.Item(5, i).Value) / (2 * 1000)
                dy = dx
                ' rx is 0.89 times the radius. It replaces dx and dy after the extent update, so a
                ' round load's entries in List_x and List_y use this reduced half-size rather than
                ' the full radius.
                rx = 0.89 * Val(dg1.Item(5, i).Value) / (2 * 1000)
            End If

            ' Shape text that is neither "Прямоугольная" nor "Круглая" leaves b_cir False and
            ' fails here, even though it passed the non-empty check above.
            If b_cir = False Then
                MsgBox("Не задана форма следа.", MsgBoxStyle.Critical, "Форма следа")
                b_err = True
                GoTo 5
            End If

            If dg1.Item(4, i).Value.ToString = "Прямоугольная" Then
                ' The load value has commas replaced before Val, because Val reads only a period
                ' as the decimal point. The value is divided by the footprint area in square
                ' metres. A load of 10 on 500 by 400 mm gives 10/0.25/2/0.2/2 = 50. On a 500 mm
                ' circle it gives 10/(π·0.25) ≈ 50.93.
                r_nag = Val(Replace(dg1.Item(1, i).Value.ToString, ",", ".")) / dx / 2 / dy / 2
            Else
                r_nag = Val(Replace(dg1.Item(1, i).Value.ToString, ",", ".")) / (((Math.PI * ((dx * 2) ^ 2)) / 4))
            End If

            ' Format follows the current culture and may write a decimal comma. The comma is
            ' swapped for a period so that later Val reads of column 7 (colouring of loads) get
            ' the whole number.
            dg1.Item(7, i).Value = Format(r_nag, "0.0###")
            dg1.Item(7, i).Value = Replace(dg1.Item(7, i).Value.ToString, ",", ".")

            ' The first row seeds the pressure range nag_min..nag_max, and later rows widen it.
            ' The load colours are scaled against this range.
            If i = 0 Then
                nag_min = r_nag
                nag_max = r_nag
            Else
                If r_nag < nag_min Then nag_min = r_nag
                If r_nag > nag_max Then nag_max = r_nag
            End If

            ' The extent grows by the footprint using the full half-size, before a round load's dx
            ' is reduced to rx below.
            If xmin > ((Val(dg1.Item(2, i).Value) / 1000) - dx) Then xmin = (Val(dg1.Item(2, i).Value) / 1000) - dx
            If xmax < ((Val(dg1.Item(2, i).Value) / 1000) + dx) Then xmax = (Val(dg1.Item(2, i).Value) / 1000) + dx
            If ymin > ((Val(dg1.Item(3, i).Value) / 1000) - dy) Then ymin = (Val(dg1.Item(3, i).Value) / 1000) - dy
            If ymax < ((Val(dg1.Item(3, i).Value) / 1000) + dy) Then ymax = (Val(dg1.Item(3, i).Value) / 1000) + dy

            If dg1.Item(4, i).Value.ToString = "Круглая" Then
                dx = rx
                dy = dx
            End If

            ' Each load adds its left and right edge to List_x and its lower and upper edge to
            ' List_y, in millimetres with one decimal.
            If b_ris Then
                List_x.Items.Add(Format(Val(dg1.Item(2, i).Value.ToString) - (dx * 1000), "0.0"))
                List_x.Items.Add(Format(Val(dg1.Item(2, i).Value.ToString) + (dx * 1000), "0.0"))
                List_y.Items.Add(Format(Val(dg1.Item(3, i).Value.ToString) - (dy * 1000), "0.0"))
                List_y.Items.Add(Format(Val(dg1.Item(3, i).Value.ToString) + (dy * 1000), "0.0"))

            End If

        Next

        ' Slab rows are validated the same way: number, fill type in column 3, sizes in columns 4
        ' and 5, centre in columns 1 and 2. Cutout rows are included, so cutouts also widen the
        ' extent.
        For i = 0 To dg2.RowCount - 2
            b_cir = False
            dx = 0
            dy = 0

            If (dg2.Item(0, i).Value = Nothing) Then
                MsgBox("Не задан номер плиты.", MsgBoxStyle.Critical, "Номер плиты")
                b_err = True
                GoTo 5
            End If

            If (dg2.Item(3, i).Value = Nothing) Then
                MsgBox("Не задано заполнение плиты.", MsgBoxStyle.Critical, "Заполнение")
                b_err = True
                GoTo 5
            End If

            If (dg2.Item(4, i).Value = Nothing) Or (dg2.Item(5, i).Value = Nothing) Then
                MsgBox("Не заданы размеры.", MsgBoxStyle.Critical, "Размеры")
                b_err = True
                GoTo 5
            End If

            If (dg2.Item(1, i).Value = Nothing) Or (dg2.Item(2, i).Value = Nothing) Then
                MsgBox("Не заданы координаты.", MsgBoxStyle.Critical, "Координаты")
                b_err = True
                GoTo 5
            End If

            ' Slab half-sizes in metres. For example, a 6000 by 3000 mm slab gives dx = 3 and dy =
            ' 1.5.
            dx = (Val(dg2.Item(4, i).Value)) / (2 * 1000)
            dy = (Val(dg2.Item(5, i).Value)) / (2 * 1000)

            If xmin > ((Val(dg2.Item(1, i).Value) / 1000) - dx) Then xmin = (Val(dg2.Item(1, i).Value) / 1000) - dx
            If xmax < ((Val(dg2.Item(1, i).Value) / 1000) + dx) Then xmax = (Val(dg2.Item(1, i).Value) / 1000) + dx
            If ymin > ((Val(dg2.Item(2, i).Value) / 1000) - dy) Then ymin = (Val(dg2.Item(2, i).Value) / 1000) - dy
            If ymax < ((Val(dg2.Item(2, i).Value) / 1000) + dy) Then ymax = (Val(dg2.Item(2, i).Value) / 1000) + dy


            ' Slab edges are added to the boundary lists here, and the loop at 256 adds each
            ' slab's edges again in the same units.
            If b_ris Then
                List_x.Items.Add(Format(Val(dg2.Item(1, i).Value.ToString) - (dx * 1000), "0.0"))
                List_x.Items.Add(Format(Val(dg2.Item(1, i).Value.ToString) + (dx * 1000), "0.0"))
                List_y.Items.Add(Format(Val(dg2.Item(2, i).Value.ToString) - (dy * 1000), "0.0"))
                List_y.Items.Add(Format(Val(dg2.Item(2, i).Value.ToString) + (dy * 1000), "0.0"))

            End If


        Next

        ' The scale is the smaller of the horizontal and vertical fit, leaving 25 px on each side.
        ' For example, a 650 by 450 area and a 6 m by 3 m extent give 600/6 = 100 and 400/3 ≈ 133,
        ' so ky = 100.
        ky = (pic1.ClientRectangle.Width - 25 * 2) / (xmax - xmin)
        If ky > (pic1.ClientRectangle.Height - 25 * 2) / (ymax - ymin) Then ky = (pic1.ClientRectangle.Height - 25 * 2) / (ymax - ymin)

        ' Despite the names, x_min and y_min are the centre of the extent in metres. The drawing
        ' maps this point to the middle of the picture.
        x_min = (xmax + xmin) / 2
        y_min = (ymax + ymin) / 2

        ' Two solid slabs overlap when their centre distance on both axes is strictly less than
        ' the sum of half-sizes. Slabs that only touch pass: centres 0 and 3000 with widths 3000
        ' give 3000 < 3000, which is false. Cutouts are left out of this pair check.
        For i = 0 To dg2.RowCount - 2
            For j = i + 1 To dg2.RowCount - 2
                If (dg2.Item(3, i).Value <> "Вырез в плите") And (dg2.Item(3, j).Value <> "Вырез в плите") Then
                    If (Math.Abs(Val(dg2.Item(1, i).Value) - Val(dg2.Item(1, j).Value)) < (Val(dg2.Item(4, i).Value) + Val(dg2.Item(4, j).Value)) / 2 And
                        Math.Abs(Val(dg2.Item(2, i).Value) - Val(dg2.Item(2, j).Value)) < (Val(dg2.Item(5, i).Value) + Val(dg2.Item(5, j).Value)) / 2) Then
                        MsgBox("Наложение плит. Номера " & dg2.Item(0, i).Value.ToString & " и " & dg2.Item(0, j).Value.ToString, MsgBoxStyle.Exclamation, "Ошибка")
                        graph.Clear(Color.White)
                        pic1.Image = bit
                        b_err = True
                        GoTo 5
                    End If

                End If

            Next
        Next

        ' The same strict overlap test runs between pairs of cutouts. Overlap between a cutout and
        ' a solid slab is not an error here; it is handled by the containment check below.
        For i = 0 To dg2.RowCount - 2
            For j = i + 1 To dg2.RowCount - 2
                If (dg2.Item(3, i).Value = "Вырез в плите") And (dg2.Item(3, j).Value = "Вырез в плите") Then
                    If (Math.Abs(Val(dg2.Item(1, i).Value) - Val(dg2.Item(1, j).Value)) < (Val(dg2.Item(4, i).Value) + Val(dg2.Item(4, j).Value)) / 2 And
                        Math.Abs(Val(dg2.Item(2, i).Value) - Val(dg2.Item(2, j).Value)) < (Val(dg2.Item(5, i).Value) + Val(dg2.Item(5, j).Value)) / 2) Then
                        MsgBox("Наложение вырезов в плите. Номера " & dg2.Item(0, i).Value.ToString & " и " & dg2.Item(0, j).Value.ToString, MsgBoxStyle.Exclamation, "Ошибка")
                        graph.Clear(Color.White)
                        pic1.Image = bit
                        b_err = True
                        GoTo 5
                    End If

                End If

            Next

            If b_ris Then
                List_x.Items.Add(Format(Val(dg2.Item(1, i).Value.ToString) - (Val(dg2.Item(4, i).Value.ToString) / 2), "0.0"))
                List_x.Items.Add(Format(Val(dg2.Item(1, i).Value.ToString) + (Val(dg2.Item(4, i).Value.ToString) / 2), "0.0"))
                List_y.Items.Add(Format(Val(dg2.Item(2, i).Value.ToString) - (Val(dg2.Item(5, i).Value.ToString) / 2), "0.0"))
                List_y.Items.Add(Format(Val(dg2.Item(2, i).Value.ToString) + (Val(dg2.Item(5, i).Value.ToString) / 2), "0.0"))

            End If

        Next

        ' A cutout must lie entirely within at least one solid slab. On both axes, the slab's
        ' half-size minus the centre offset must be at least the cutout's half-size. The first
        ' slab that contains it ends the search.
        For i = 0 To dg2.RowCount - 2
            b_rem = False
            If (dg2.Item(3, i).Value <> "Вырез в плите") Then
                Continue For
            End If

            For j = 0 To dg2.RowCount - 2
                If (dg2.Item(3, i).Value = "Вырез в плите") And (dg2.Item(3, j).Value <> "Вырез в плите") Then
                    If (Val(dg2.Item(4, j).Value) / 2 - Math.Abs(Val(dg2.Item(1, i).Value) - Val(dg2.Item(1, j).Value)) >= Val(dg2.Item(4, i).Value) / 2 And
                        Val(dg2.Item(5, j).Value) / 2 - Math.Abs(Val(dg2.Item(2, i).Value) - Val(dg2.Item(2, j).Value)) >= Val(dg2.Item(5, i).Value) / 2) Then
                        b_rem = True
                        Exit For
                    End If

                End If

            Next
56:
            If b_rem = False Then
                MsgBox("Вырез в плите за пределами всех плит. Номер выреза " & dg2.Item(0, i).Value.ToString, MsgBoxStyle.Exclamation, "Ошибка")
                graph.Clear(Color.White)
                pic1.Image = bit
                b_err = True
                GoTo 5
            End If
67:
        Next

        ' A load passes as soon as one solid slab contains its footprint on both axes. That case
        ' reaches the GoTo 6799 below and skips the error. A failing slab sets b_rem, so a load
        ' that fits no solid slab is reported. When every slab row is a cutout, b_rem stays False.
        For i = 0 To dg1.RowCount - 2
            b_rem = False
            For j = 0 To dg2.RowCount - 2
                If (dg2.Item(3, j).Value <> "Вырез в плите") Then
                    If (Val(dg2.Item(4, j).Value) / 2 - Math.Abs(Val(dg1.Item(2, i).Value) - Val(dg2.Item(1, j).Value)) < Val(dg1.Item(5, i).Value) / 2 Or
                        Val(dg2.Item(5, j).Value) / 2 - Math.Abs(Val(dg1.Item(3, i).Value) - Val(dg2.Item(2, j).Value)) < Val(dg1.Item(6, i).Value) / 2) Then
                        b_rem = True
                        GoTo 5699
                    End If

                End If
                ' Reached only when slab j contains the load. The jump goes straight to the next
                ' load and bypasses the error report.
                If (dg2.Item(3, j).Value <> "Вырез в плите") Then GoTo 6799
5699:
            Next

            If b_rem Then
                MsgBox("Нагрузка за пределами всех плит. Номер нагрузки " & dg1.Item(0, i).Value.ToString, MsgBoxStyle.Exclamation, "Ошибка")
                graph.Clear(Color.White)
                pic1.Image = bit
                b_err = True
                GoTo 5
            End If
6799:
        Next

        ' Unlike the slab overlap test, this test uses <=, so a load that merely touches a
        ' cutout's edge is reported as overlapping it.
        For i = 0 To dg1.RowCount - 2
            b_rem = False
            For j = 0 To dg2.RowCount - 2
                If (dg2.Item(3, j).Value = "Вырез в плите") Then
                    If (Math.Abs(Val(dg1.Item(2, i).Value) - Val(dg2.Item(1, j).Value)) <= Val(dg1.Item(5, i).Value) / 2 + Val(dg2.Item(4, j).Value) / 2 And
                        Math.Abs(Val(dg1.Item(3, i).Value) - Val(dg2.Item(2, j).Value)) <= Val(dg1.Item(6, i).Value) / 2 + Val(dg2.Item(5, j).Value) / 2) Then
                        b_rem = True
                        Exit For
                    End If

                End If

            Next
56991:
            If b_rem Then
                MsgBox("Наложение нагрузки на вырез плиты. Номер нагрузки " & dg1.Item(0, i).Value.ToString, MsgBoxStyle.Exclamation, "Ошибка")
                graph.Clear(Color.White)
                pic1.Image = bit
                b_err = True
                GoTo 5
            End If
67991:
        Next

        ' The colour map is painted only when i_ris is positive, and it is painted first so that
        ' outlines, loads and grid lines drawn later lie on top.
        If i_ris > 0 Then

            ' When b_tab is set, result columns 6 to 9 of every slab row are blanked and given the
            ' row's normal colour, so the pass below can refill them from scratch.
            If b_tab Then
                For i = 0 To dg2.RowCount - 2
                    For j = 6 To 9
                        dg2.Item(j, i).Value = ""
                        dg2.Item(j, i).Style.BackColor = dg2.Item(0, i).Style.BackColor
                    Next
                Next
            End If

            Pen2.Width = 0
            For i = 0 To List_x.Items.Count - 2
                For j = 0 To List_y.Items.Count - 2
                    ' nmas(i, j, 0) holds the dg2 row index of the slab under grid cell (i, j); a
                    ' negative value marks a cell that is not drawn. Consecutive List_x and List_y
                    ' items bound the cell.
                    If nmas(i, j, 0) >= 0 Then

                        ' Positive values fade from yellow at 0 to red at nmax: green = 255·(nmax
                        ' − v)/nmax. With nmax = 10 and v = 5, green is 127.5 and becomes 128 as a
                        ' Short, giving (255, 128, 0). Negative values fade from yellow to green
                        ' against nmin, and zero is white.
                        If nmas(i, j, 1) > 0 Then
                            r_cr = 255
                            g_cr = 255 / nmax * (nmax - nmas(i, j, 1))
                            b_cr = 0

                        End If


                        If nmas(i, j, 1) < 0 Then
                            r_cr = 255 / nmin * (nmin - nmas(i, j, 1))
                            g_cr = 255
                            b_cr = 0

                        End If

                        If nmas(i, j, 1) = 0 Then
                            r_cr = 255
                            g_cr = 255
                            b_cr = 255

                        End If

                        ' The second component (nmas index 2) uses the same scale against nmax and
                        ' nmin. The result is kept separately, so the table can colour both
                        ' components while the map shows only one.
                        If nmas(i, j, 2) > 0 Then
                            r_cr2 = 255
                            g_cr2 = 255 / nmax * (nmax - nmas(i, j, 2))
                            b_cr2 = 0

                        End If

                        If nmas(i, j, 2) < 0 Then
                            r_cr2 = 255 / nmin * (nmin - nmas(i, j, 2))
                            g_cr2 = 255
                            b_cr2 = 0

                        End If

                        If nmas(i, j, 2) = 0 Then
                            r_cr2 = 255
                            g_cr2 = 255
                            b_cr2 = 255

                        End If

                        ' Values beyond nmax or nmin drive a channel below 0 or above 255, and
                        ' these lines pull it back into the range Color.FromArgb accepts.
                        If g_cr > 255 Then g_cr = 255
                        If g_cr < 0 Then g_cr = 0
                        If r_cr > 255 Then r_cr = 255
                        If r_cr < 0 Then r_cr = 0

                        If g_cr2 > 255 Then g_cr2 = 255
                        If g_cr2 < 0 Then g_cr2 = 0
                        If r_cr2 > 255 Then r_cr2 = 255
                        If r_cr2 < 0 Then r_cr2 = 0

                        ' i_ris = 1 paints the first component, and any other positive value
                        ' paints the second.
                        If i_ris = 1 Then
                            x = r_cr
                            y = g_cr
                            xp = b_cr
                        Else
                            x = r_cr2
                            y = g_cr2
                            xp = b_cr2
                        End If

                        drawBrush = New System.Drawing.SolidBrush(Color.FromArgb(x, y, xp))
                        If b_tab Then
                            ' An empty column 6 means this slab has had no cell yet. All four
                            ' columns are seeded with the cell's values: 6 and 7 from component 1
                            ' paired with nmas index 5, and 8 and 9 from component 2 paired with
                            ' index 6.
                            If dg2.Item(6, CShort(nmas(i, j, 0))).Value.ToString = "" Then
                                dg2.Item(6, CShort(nmas(i, j, 0))).Value = Format(nmas(i, j, 1), "0.00000") & " | " & Format(nmas(i, j, 5), "0.00000")
                                dg2.Item(6, CShort(nmas(i, j, 0))).Style.BackColor = Color.FromArgb(r_cr, g_cr, b_cr)

                                dg2.Item(7, CShort(nmas(i, j, 0))).Value = Format(nmas(i, j, 1), "0.00000") & " | " & Format(nmas(i, j, 5), "0.00000")
                                dg2.Item(7, CShort(nmas(i, j, 0))).Style.BackColor = Color.FromArgb(r_cr, g_cr, b_cr)


                                dg2.Item(8, CShort(nmas(i, j, 0))).Value = Format(nmas(i, j, 2), "0.00000") & " | " & Format(nmas(i, j, 6), "0.00000")
                                dg2.Item(8, CShort(nmas(i, j, 0))).Style.BackColor = Color.FromArgb(r_cr2, g_cr2, b_cr2)

                                dg2.Item(9, CShort(nmas(i, j, 0))).Value = Format(nmas(i, j, 2), "0.00000") & " | " & Format(nmas(i, j, 6), "0.00000")
                                dg2.Item(9, CShort(nmas(i, j, 0))).Style.BackColor = Color.FromArgb(r_cr2, g_cr2, b_cr2)


                                dg2.Item(6, CShort(nmas(i, j, 0))).Value = Replace(dg2.Item(6, CShort(nmas(i, j, 0))).Value.ToString, ",", ".")
                                dg2.Item(7, CShort(nmas(i, j, 0))).Value = Replace(dg2.Item(7, CShort(nmas(i, j, 0))).Value.ToString, ",", ".")

                                dg2.Item(8, CShort(nmas(i, j, 0))).Value = Replace(dg2.Item(8, CShort(nmas(i, j, 0))).Value.ToString, ",", ".")
                                dg2.Item(9, CShort(nmas(i, j, 0))).Value = Replace(dg2.Item(9, CShort(nmas(i, j, 0))).Value.ToString, ",", ".")

                            Else
                                ' Later cells update only the extremes: column 6 keeps the maximum
                                ' of component 1, 7 its minimum, 8 the maximum of component 2 and
                                ' 9 its minimum. Val reads the number before " | ", for example
                                ' 12.3456 from "12.34560 | 0.50000". The comma-to-period swaps
                                ' keep that read whole.
                                If nmas(i, j, 1) > Val(dg2.Item(6, CShort(nmas(i, j, 0))).Value.ToString) Then
                                    dg2.Item(6, CShort(nmas(i, j, 0))).Value = Format(nmas(i, j, 1), "0.00000") & " | " & Format(nmas(i, j, 5), "0.00000")
                                    dg2.Item(6, CShort(nmas(i, j, 0))).Style.BackColor = Color.FromArgb(r_cr, g_cr, b_cr)

                                    dg2.Item(6, CShort(nmas(i, j, 0))).Value = Replace(dg2.Item(6, CShort(nmas(i, j, 0))).Value.ToString, ",", ".")
                                End If

                                If nmas(i, j, 1) < Val(dg2.Item(7, CShort(nmas(i, j, 0))).Value.ToString) Then
                                    dg2.Item(7, CShort(nmas(i, j, 0))).Value = Format(nmas(i, j, 1), "0.00000") & " | " & Format(nmas(i, j, 5), "0.00000")
                                    dg2.Item(7, CShort(nmas(i, j, 0))).Style.BackColor = Color.FromArgb(r_cr, g_cr, b_cr)
                                    dg2.Item(7, CShort(nmas(i, j, 0))).Value = Replace(dg2.Item(7, CShort(nmas(i, j, 0))).Value.ToString, ",", ".")

                                End If

                                If nmas(i, j, 2) > Val(dg2.Item(8, CShort(nmas(i, j, 0))).Value.ToString) Then
                                    dg2.Item(8, CShort(nmas(i, j, 0))).Value = Format(nmas(i, j, 2), "0.00000") & " | " & Format(nmas(i, j, 6), "0.00000")
                                    dg2.Item(8, CShort(nmas(i, j, 0))).Style.BackColor = Color.FromArgb(r_cr2, g_cr2, b_cr2)

                                    dg2.Item(8, CShort(nmas(i, j, 0))).Value = Replace(dg2.Item(8, CShort(nmas(i, j, 0))).Value.ToString, ",", ".")
                                End If

                                If nmas(i, j, 2) < Val(dg2.Item(9, CShort(nmas(i, j, 0))).Value.ToString) Then
                                    dg2.Item(9, CShort(nmas(i, j, 0))).Value = Format(nmas(i, j, 2), "0.00000") & " | " & Format(nmas(i, j, 6), "0.00000")
                                    dg2.Item(9, CShort(nmas(i, j, 0))).Style.BackColor = Color.FromArgb(r_cr2, g_cr2, b_cr2)

                                    dg2.Item(9, CShort(nmas(i, j, 0))).Value = Replace(dg2.Item(9, CShort(nmas(i, j, 0))).Value.ToString, ",", ".")
                                End If

                            End If

                        End If

                        ' The cell's mm bounds are shifted by nx_delta and ny_delta before the
                        ' usual metre-to-pixel mapping.
                        xmin = Val(List_x.Items.Item(i).ToString) + nx_delta
                        xmax = Val(List_x.Items.Item(i + 1).ToString) + nx_delta
                        yp = Val(List_y.Items.Item(j + 1).ToString) + ny_delta
                        ris_x1 = (pic1.Width / 2) + ((xmin / 1000 - x_min) * ky)
                        ris_x2 = (pic1.Width / 2) + ((xmax / 1000 - x_min) * ky)

                        ymin = Val(List_y.Items.Item(j).ToString) + ny_delta
                        ymax = Val(List_y.Items.Item(j + 1).ToString) + ny_delta
                        ris_y1 = (pic1.Height / 2) + ((ymin / 1000 - y_min) * ky)
                        ' Mirrors the pixel y about the picture's middle, so larger plan y values
                        ' end up nearer the top of the image.
                        ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))
                        ris_y2 = (pic1.Height / 2) + ((ymax / 1000 - y_min) * ky)
                        ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))
                        ' After mirroring, ris_y2, from the larger plan y, is the upper pixel
                        ' edge, so the rectangle starts there and its height is ris_y1 − ris_y2.
                        graph.FillRectangle(drawBrush, ris_x1, ris_y2, ris_x2 - ris_x1, ris_y1 - ris_y2)
                        drawBrush.Dispose()
                    End If

                Next


            Next

            ' The table is filled during only one colour pass; b_tab must be set again elsewhere
            ' for columns 6 to 9 to be rebuilt.
            b_tab = False

            Pen2.Width = 1
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            ' The legend covers the range of the painted component: nmx_min..nmx_max for i_ris =
            ' 1, otherwise nmy_min..nmy_max.
            If i_ris = 1 Then
                ymin = nmx_min
            Else
                ymin = nmy_min
            End If

            If i_ris = 1 Then
                ymax = nmx_max
            Else
                ymax = nmy_max
            End If

            ' One legend value step per pixel column. For pic1.Width = 800 the bar runs from x =
            ' 50 to 200, and ss = (max − min)/151.
            ss = (ymax - ymin) / ((pic1.Width / 4) - (50) + 1) 'рабочий x region

            y_max = pic1.Width / 4

            ' Each 1 px vertical stroke between y = 5 and 15 takes the map colour of the current
            ' value, which then advances by ss. The bar runs from min on the left to max on the
            ' right, using the same colour formula as the cells.
            For x_max = 50 To y_max
                If ymin > 0 Then
                    r_cr = 255
                    g_cr = 255 / nmax * (nmax - ymin)
                    b_cr = 0

                End If

                If ymin < 0 Then
                    r_cr = 255 / nmin * (nmin - ymin)
                    g_cr = 255
                    b_cr = 0

                End If

                If ymin = 0 Then
                    r_cr = 255
                    g_cr = 255
                    b_cr = 255

                End If

                x = r_cr
                y = g_cr
                xp = b_cr

                If y > 255 Then y = 255
                If y < 0 Then y = 0
                If x > 255 Then x = 255
                If x < 0 Then x = 0

                Pen2.Color = Color.FromArgb(x, y, xp)
                graph.DrawLine(Pen2, x_max, 5, x_max, 15)

                ymin += ss

            Next

            ' A black frame is drawn around the bar from x = 49 to Width/4. Then the minimum is
            ' written at its left end and the maximum, with the "тм" unit, past its right end.
            Pen2.Color = Color.Black

            xmin = pic1.Width / 4

            graph.DrawLine(Pen2, 49, 5, xmin, 5)
            graph.DrawLine(Pen2, 49, 15, xmin, 15)
            graph.DrawLine(Pen2, 49, 5, 49, 15)
            graph.DrawLine(Pen2, xmin, 5, xmin, 15)

            If i_ris = 1 Then
                ymin = nmx_min
            Else
                ymin = nmy_min
            End If

            If i_ris = 1 Then
                ymax = nmx_max
            Else
                ymax = nmy_max
            End If

            graph.DrawString(Format(ymin, "0.0##"), drawFont1, System.Drawing.Brushes.Black, 5, 5)
            graph.DrawString(Format(ymax, "0.0##") & " тм", drawFont1, System.Drawing.Brushes.Black, pic1.Width / 4 + 5, 5)

        End If
4:
        ' One flag per slab row, set when the slab shares at least part of an edge with another
        ' solid slab. The connectivity check after the outline pass reads these flags.
        Dim b_plita_sv(dg2.RowCount - 2) As Boolean
        For i = 0 To dg2.RowCount - 2
            b_plita_sv(i) = False
        Next

        ' Outlines of solid slabs are drawn one edge at a time: top, bottom, left, right. Each
        ' edge is first drawn whole at 3 px in black and recorded in v_sl with flag 1. Then every
        ' other solid slab whose facing edge lies on the same line has the common stretch erased.
        For i = 0 To dg2.RowCount - 2
            If (dg2.Item(3, i).Value = "Вырез в плите") Then Continue For

            v_xi1 = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_xi2 = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)

            v_yi2 = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)

            ' Whole top edge: orientation 1, span v_xi1..v_xi2, level v_yi2 and flag 1. The cutout
            ' pass after the outlines looks these records up.
            v_sl(k_v_sl, 0) = 1
            v_sl(k_v_sl, 1) = v_xi1
            v_sl(k_v_sl, 2) = v_xi2
            v_sl(k_v_sl, 3) = v_yi2
            v_sl(k_v_sl, 4) = 1
            k_v_sl += 1

            ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
            ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
            ris_y1 = (pic1.Height / 2) + ((v_yi2 / 1000 - y_min) * ky)
            ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

            ris_y2 = ris_y1

            Pen2.Width = 3
            Pen2.Color = Color.Black
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

            ' When ToolStripButton7 is checked, the slab number is written just inside the
            ' upper-left corner of the drawn outline.
            If ToolStripButton7.Checked And dg2.Item(0, i).Value <> Nothing Then graph.DrawString("#" & dg2.Item(0, i).Value.ToString, drawFont1, System.Drawing.Brushes.Black, ris_x1 + 5, ris_y1 + 5)

            ' Pixel ends of the whole edge are saved here so every neighbour below starts from the
            ' full edge instead of one already trimmed.
            ra_x = ris_x1
            ra_y = ris_x2
            sss = ris_y1
            nspin = ris_y2

            For j = 0 To dg2.RowCount - 2
                If (j <> i) And (dg2.Item(3, j).Value <> "Вырез в плите") Then
                    v_xj2 = Val(dg2.Item(2, j).Value) - (Val(dg2.Item(5, j).Value) / 2)
                    ' The top edge of slab i matches a neighbour whose bottom edge is at the same
                    ' level. Levels are compared after Format rounds them to 0.1 mm, so 2999.96
                    ' and 3000.0 both read "3000.0" and count as the same line.
                    If Format(v_xj2, "0.0") = Format(v_yi2, "0.0") Then
                        v_xjp = Val(dg2.Item(1, j).Value) - (Val(dg2.Item(4, j).Value) / 2)
                        v_xip = Val(dg2.Item(1, j).Value) + (Val(dg2.Item(4, j).Value) / 2)
                        ' Each neighbour starts again from the pixel end points saved in ra_x,
                        ' ra_y, sss and nspin, from the slab's whole edge range and from the
                        ' solid pen.
                        v_xi1 = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
                        v_xi2 = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)
                        Pen2.Width = 3
                        Pen2.DashStyle = Drawing2D.DashStyle.Solid
                        ris_x1 = ra_x
                        ris_x2 = ra_y

                        ris_y1 = sss
                        ris_y2 = nspin

                        ' The neighbour covers the left part of the edge: it starts at or before
                        ' v_xi1 and ends inside the span. The end is trimmed to the neighbour's
                        ' end, that stretch is painted white, and it is redrawn dotted if
                        ' ToolStripButton11 is checked. Both slabs are marked as joined and the
                        ' stretch is recorded with flag 0.
                        If (v_xip > v_xi1) And (v_xip <= v_xi2) And (v_xjp <= v_xi1) Then
                            v_xi2 = v_xip
                            ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                            Pen2.Color = Color.White
                            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                            Pen2.Width = 1
                            Pen2.Color = Color.Black
                            Pen2.DashStyle = Drawing2D.DashStyle.Dot
                            If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                            b_plita_sv(i) = True
                            b_plita_sv(j) = True

                            v_sl(k_v_sl, 0) = 1
                            v_sl(k_v_sl, 1) = v_xi1
                            v_sl(k_v_sl, 2) = v_xi2
                            v_sl(k_v_sl, 3) = v_yi2
                            v_sl(k_v_sl, 4) = 0
                            k_v_sl += 1

                        Else
                            ' The neighbour covers the right part: it starts inside the span and
                            ' reaches at least v_xi2. For example, edge 0..6000 and neighbour
                            ' 4000..9000 erase 4000..6000.
                            If (v_xjp < v_xi2) And (v_xjp >= v_xi1) And (v_xip >= v_xi2) Then
                                v_xi1 = v_xjp
                                ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                                Pen2.Color = Color.White
                                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                Pen2.Width = 1
                                Pen2.Color = Color.Black
                                Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                b_plita_sv(i) = True
                                b_plita_sv(j) = True

                                v_sl(k_v_sl, 0) = 1
                                v_sl(k_v_sl, 1) = v_xi1
                                v_sl(k_v_sl, 2) = v_xi2
                                v_sl(k_v_sl, 3) = v_yi2
                                v_sl(k_v_sl, 4) = 0
                                k_v_sl += 1
                            Else
                                ' The neighbour lies wholly inside the edge, so exactly its own
                                ' span is erased. A neighbour that exactly matches the edge is
                                ' already taken by the first case.
                                If (v_xjp >= v_xi1) And (v_xip <= v_xi2) Then
                                    v_xi1 = v_xjp
                                    v_xi2 = v_xip
                                    ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                                    ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                                    Pen2.Color = Color.White
                                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                    Pen2.Width = 1
                                    Pen2.Color = Color.Black
                                    Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                    If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                    b_plita_sv(i) = True
                                    b_plita_sv(j) = True

                                    v_sl(k_v_sl, 0) = 1
                                    v_sl(k_v_sl, 1) = v_xi1
                                    v_sl(k_v_sl, 2) = v_xi2
                                    v_sl(k_v_sl, 3) = v_yi2
                                    v_sl(k_v_sl, 4) = 0
                                    k_v_sl += 1
                                Else
                                    ' The neighbour spans beyond both ends, so the whole edge is
                                    ' erased and recorded as shared. Neighbours that only touch
                                    ' the edge at an end point, or miss it entirely, fall through
                                    ' every case and leave the edge solid.
                                    If (v_xjp <= v_xi1) And (v_xip >= v_xi2) Then
                                        Pen2.Color = Color.White
                                        graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                        Pen2.Width = 1
                                        Pen2.Color = Color.Black
                                        Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                        If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                        b_plita_sv(i) = True
                                        b_plita_sv(j) = True

                                        v_sl(k_v_sl, 0) = 1
                                        v_sl(k_v_sl, 1) = v_xi1
                                        v_sl(k_v_sl, 2) = v_xi2
                                        v_sl(k_v_sl, 3) = v_yi2
                                        v_sl(k_v_sl, 4) = 0
                                        k_v_sl += 1
                                    End If

                                End If

                            End If

                        End If
1:
                    End If

                End If

            Next

            ' Bottom edge of slab i, at centre y minus half the height. It is paired with
            ' neighbours whose top edge lies on that level, using the same four overlap cases.
            v_xi1 = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_xi2 = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)

            v_yi2 = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)

            v_sl(k_v_sl, 0) = 1
            v_sl(k_v_sl, 1) = v_xi1
            v_sl(k_v_sl, 2) = v_xi2
            v_sl(k_v_sl, 3) = v_yi2
            v_sl(k_v_sl, 4) = 1
            k_v_sl += 1

            ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
            ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
            ris_y1 = (pic1.Height / 2) + ((v_yi2 / 1000 - y_min) * ky)
            ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

            ris_y2 = ris_y1

            Pen2.Width = 3
            Pen2.Color = Color.Black
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            ra_x = ris_x1
            ra_y = ris_x2
            sss = ris_y1
            nspin = ris_y2

            ' Mirror of the top-edge search. Here v_xj2 is the neighbour's top edge and is
            ' compared with this slab's bottom edge.
            For j = 0 To dg2.RowCount - 2
                If (j <> i) And (dg2.Item(3, j).Value <> "Вырез в плите") Then
                    v_xj2 = Val(dg2.Item(2, j).Value) + (Val(dg2.Item(5, j).Value) / 2)
                    If Format(v_xj2, "0.0") = Format(v_yi2, "0.0") Then
                        v_xjp = Val(dg2.Item(1, j).Value) - (Val(dg2.Item(4, j).Value) / 2)
                        v_xip = Val(dg2.Item(1, j).Value) + (Val(dg2.Item(4, j).Value) / 2)
                        v_xi1 = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
                        v_xi2 = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)
                        Pen2.Width = 3
                        Pen2.DashStyle = Drawing2D.DashStyle.Solid
                        ris_x1 = ra_x
                        ris_x2 = ra_y

                        ris_y1 = sss
                        ris_y2 = nspin

                        If (v_xip > v_xi1) And (v_xip <= v_xi2) And (v_xjp <= v_xi1) Then
                            v_xi2 = v_xip
                            ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                            Pen2.Color = Color.White
                            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                            Pen2.Width = 1
                            Pen2.Color = Color.Black
                            Pen2.DashStyle = Drawing2D.DashStyle.Dot
                            If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                            b_plita_sv(i) = True
                            b_plita_sv(j) = True

                            v_sl(k_v_sl, 0) = 1
                            v_sl(k_v_sl, 1) = v_xi1
                            v_sl(k_v_sl, 2) = v_xi2
                            v_sl(k_v_sl, 3) = v_yi2
                            v_sl(k_v_sl, 4) = 0
                            k_v_sl += 1

                        Else
                            If (v_xjp < v_xi2) And (v_xjp >= v_xi1) And (v_xip >= v_xi2) Then
                                v_xi1 = v_xjp
                                ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                                Pen2.Color = Color.White
                                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                Pen2.Width = 1
                                Pen2.Color = Color.Black
                                Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                b_plita_sv(i) = True
                                b_plita_sv(j) = True

                                v_sl(k_v_sl, 0) = 1
                                v_sl(k_v_sl, 1) = v_xi1
                                v_sl(k_v_sl, 2) = v_xi2
                                v_sl(k_v_sl, 3) = v_yi2
                                v_sl(k_v_sl, 4) = 0
                                k_v_sl += 1

                            Else
                                If (v_xjp >= v_xi1) And (v_xip <= v_xi2) Then
                                    v_xi1 = v_xjp
                                    v_xi2 = v_xip
                                    ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                                    ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                                    Pen2.Color = Color.White
                                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                    Pen2.Width = 1
                                    Pen2.Color = Color.Black
                                    Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                    If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                    b_plita_sv(i) = True
                                    b_plita_sv(j) = True

                                    v_sl(k_v_sl, 0) = 1
                                    v_sl(k_v_sl, 1) = v_xi1
                                    v_sl(k_v_sl, 2) = v_xi2
                                    v_sl(k_v_sl, 3) = v_yi2
                                    v_sl(k_v_sl, 4) = 0
                                    k_v_sl += 1
                                Else
                                    If (v_xjp <= v_xi1) And (v_xip >= v_xi2) Then
                                        Pen2.Color = Color.White
                                        graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                        Pen2.Width = 1
                                        Pen2.Color = Color.Black
                                        Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                        If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                        b_plita_sv(i) = True
                                        b_plita_sv(j) = True

                                        v_sl(k_v_sl, 0) = 1
                                        v_sl(k_v_sl, 1) = v_xi1
                                        v_sl(k_v_sl, 2) = v_xi2
                                        v_sl(k_v_sl, 3) = v_yi2
                                        v_sl(k_v_sl, 4) = 0
                                        k_v_sl += 1
                                    End If

                                End If

                            End If

                        End If
11:
                    End If

                End If

            Next

            ' Left edge, at centre x minus half the width. Vertical records keep the y span in
            ' columns 1 and 2 and the x position in column 3, with orientation 2.
            v_yi = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_yiz = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
            v_yi2z = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)

            v_sl(k_v_sl, 0) = 2
            v_sl(k_v_sl, 1) = v_yiz
            v_sl(k_v_sl, 2) = v_yi2z
            v_sl(k_v_sl, 3) = v_yi
            v_sl(k_v_sl, 4) = 1
            k_v_sl += 1

            ris_x1 = (pic1.Width / 2) + ((v_yi / 1000 - x_min) * ky)
            ris_x2 = ris_x1
            ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
            ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

            ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
            ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))


            Pen2.Width = 3
            Pen2.Color = Color.Black
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            ra_x = ris_x1
            ra_y = ris_x2
            sss = ris_y1
            nspin = ris_y2

            ' Neighbours whose right edge lies at this slab's left x are tested with the same four
            ' cases along y. Vertical spans map through the mirrored y formula.
            For j = 0 To dg2.RowCount - 2
                If (j <> i) And (dg2.Item(3, j).Value <> "Вырез в плите") Then
                    v_yj = Val(dg2.Item(1, j).Value) + (Val(dg2.Item(4, j).Value) / 2)
                    If Format(v_yj, "0.0") = Format(v_yi, "0.0") Then
                        v_yjz = Val(dg2.Item(2, j).Value) - (Val(dg2.Item(5, j).Value) / 2)
                        v_yj2z = Val(dg2.Item(2, j).Value) + (Val(dg2.Item(5, j).Value) / 2)
                        v_yiz = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
                        v_yi2z = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)
                        Pen2.Width = 3
                        Pen2.DashStyle = Drawing2D.DashStyle.Solid
                        ris_x1 = ra_x
                        ris_x2 = ra_y

                        ris_y1 = sss
                        ris_y2 = nspin

                        ' The neighbour covers the lower part of the edge, so the upper end v_yi2z
                        ' is trimmed down to the neighbour's top before the white erase.
                        If (v_yj2z > v_yiz) And (v_yj2z <= v_yi2z) And (v_yjz <= v_yiz) Then
                            v_yi2z = v_yj2z
                            ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                            ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                            Pen2.Color = Color.White
                            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                            Pen2.Width = 1
                            Pen2.Color = Color.Black
                            Pen2.DashStyle = Drawing2D.DashStyle.Dot
                            If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                            b_plita_sv(i) = True
                            b_plita_sv(j) = True

                            v_sl(k_v_sl, 0) = 2
                            v_sl(k_v_sl, 1) = v_yiz
                            v_sl(k_v_sl, 2) = v_yi2z
                            v_sl(k_v_sl, 3) = v_yi
                            v_sl(k_v_sl, 4) = 0
                            k_v_sl += 1

                        Else
                            If (v_yjz < v_yi2z) And (v_yjz >= v_yiz) And (v_yj2z >= v_yi2z) Then
                                v_yiz = v_yjz
                                ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                                ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                                Pen2.Color = Color.White
                                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                Pen2.Width = 1
                                Pen2.Color = Color.Black
                                Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                b_plita_sv(i) = True
                                b_plita_sv(j) = True

                                v_sl(k_v_sl, 0) = 2
                                v_sl(k_v_sl, 1) = v_yiz
                                v_sl(k_v_sl, 2) = v_yi2z
                                v_sl(k_v_sl, 3) = v_yi
                                v_sl(k_v_sl, 4) = 0
                                k_v_sl += 1
                            Else
                                If (v_yjz >= v_yiz) And (v_yj2z <= v_yi2z) Then
                                    v_yiz = v_yjz
                                    v_yi2z = v_yj2z
                                    ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                                    ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                                    ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                                    ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                                    Pen2.Color = Color.White
                                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                    Pen2.Width = 1
                                    Pen2.Color = Color.Black
                                    Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                    If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                    b_plita_sv(i) = True
                                    b_plita_sv(j) = True

                                    v_sl(k_v_sl, 0) = 2
                                    v_sl(k_v_sl, 1) = v_yiz
                                    v_sl(k_v_sl, 2) = v_yi2z
                                    v_sl(k_v_sl, 3) = v_yi
                                    v_sl(k_v_sl, 4) = 0
                                    k_v_sl += 1
                                Else
                                    If (v_yjz <= v_yiz) And (v_yj2z >= v_yi2z) Then
                                        Pen2.Color = Color.White
                                        graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                        Pen2.Width = 1
                                        Pen2.Color = Color.Black
                                        Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                        If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                        b_plita_sv(i) = True
                                        b_plita_sv(j) = True

                                        v_sl(k_v_sl, 0) = 2
                                        v_sl(k_v_sl, 1) = v_yiz
                                        v_sl(k_v_sl, 2) = v_yi2z
                                        v_sl(k_v_sl, 3) = v_yi
                                        v_sl(k_v_sl, 4) = 0
                                        k_v_sl += 1
                                    End If

                                End If

                            End If


                        End If
20:
                    End If

                End If

            Next

            ' Right edge, at centre x plus half the width, matched against neighbours whose left
            ' edge is at the same x.
            v_yi = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)

            v_yiz = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
            v_yi2z = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)

            v_sl(k_v_sl, 0) = 2
            v_sl(k_v_sl, 1) = v_yiz
            v_sl(k_v_sl, 2) = v_yi2z
            v_sl(k_v_sl, 3) = v_yi
            v_sl(k_v_sl, 4) = 1
            k_v_sl += 1

            ris_x1 = (pic1.Width / 2) + ((v_yi / 1000 - x_min) * ky)

            ris_x2 = ris_x1
            ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
            ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

            ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
            ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))


            Pen2.Width = 3
            Pen2.Color = Color.Black
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            ra_x = ris_x1
            ra_y = ris_x2
            sss = ris_y1
            nspin = ris_y2

            For j = 0 To dg2.RowCount - 2
                If (j <> i) And (dg2.Item(3, j).Value <> "Вырез в плите") Then
                    v_yj = Val(dg2.Item(1, j).Value) - (Val(dg2.Item(4, j).Value) / 2)
                    If Format(v_yj, "0.0") = Format(v_yi, "0.0") Then
                        v_yjz = Val(dg2.Item(2, j).Value) - (Val(dg2.Item(5, j).Value) / 2)
                        v_yj2z = Val(dg2.Item(2, j).Value) + (Val(dg2.Item(5, j).Value) / 2)
                        v_yiz = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
                        v_yi2z = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)
                        Pen2.Width = 3
                        Pen2.DashStyle = Drawing2D.DashStyle.Solid
                        ris_x1 = ra_x
                        ris_x2 = ra_y

                        ris_y1 = sss
                        ris_y2 = nspin

                        If (v_yj2z > v_yiz) And (v_yj2z <= v_yi2z) And (v_yjz <= v_yiz) Then
                            v_yi2z = v_yj2z
                            ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                            ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                            Pen2.Color = Color.White
                            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                            Pen2.Width = 1
                            Pen2.Color = Color.Black
                            Pen2.DashStyle = Drawing2D.DashStyle.Dot
                            If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                            b_plita_sv(i) = True
                            b_plita_sv(j) = True

                            v_sl(k_v_sl, 0) = 2
                            v_sl(k_v_sl, 1) = v_yiz
                            v_sl(k_v_sl, 2) = v_yi2z
                            v_sl(k_v_sl, 3) = v_yi
                            v_sl(k_v_sl, 4) = 0
                            k_v_sl += 1

                        Else
                            If (v_yjz < v_yi2z) And (v_yjz >= v_yiz) And (v_yj2z >= v_yi2z) Then
                                v_yiz = v_yjz
                                ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                                ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                                Pen2.Color = Color.White
                                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                Pen2.Width = 1
                                Pen2.Color = Color.Black
                                Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                b_plita_sv(i) = True
                                b_plita_sv(j) = True

                                v_sl(k_v_sl, 0) = 2
                                v_sl(k_v_sl, 1) = v_yiz
                                v_sl(k_v_sl, 2) = v_yi2z
                                v_sl(k_v_sl, 3) = v_yi
                                v_sl(k_v_sl, 4) = 0
                                k_v_sl += 1
                            Else
                                If (v_yjz >= v_yiz) And (v_yj2z <= v_yi2z) Then
                                    v_yiz = v_yjz
                                    v_yi2z = v_yj2z
                                    ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                                    ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                                    ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                                    ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                                    Pen2.Color = Color.White
                                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                    Pen2.Width = 1
                                    Pen2.Color = Color.Black
                                    Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                    If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                    b_plita_sv(i) = True
                                    b_plita_sv(j) = True

                                    v_sl(k_v_sl, 0) = 2
                                    v_sl(k_v_sl, 1) = v_yiz
                                    v_sl(k_v_sl, 2) = v_yi2z
                                    v_sl(k_v_sl, 3) = v_yi
                                    v_sl(k_v_sl, 4) = 0
                                    k_v_sl += 1
                                Else
                                    If (v_yjz <= v_yiz) And (v_yj2z >= v_yi2z) Then
                                        Pen2.Color = Color.White
                                        graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                                        Pen2.Width = 1
                                        Pen2.Color = Color.Black
                                        Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                        If ToolStripButton11.Checked Then graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                        b_plita_sv(i) = True
                                        b_plita_sv(j) = True

                                        v_sl(k_v_sl, 0) = 2
                                        v_sl(k_v_sl, 1) = v_yiz
                                        v_sl(k_v_sl, 2) = v_yi2z
                                        v_sl(k_v_sl, 3) = v_yi
                                        v_sl(k_v_sl, 4) = 0
                                        k_v_sl += 1
                                    End If

                                End If

                            End If


                        End If
200:
                    End If

                End If

            Next
7:
        Next

        ' Counts solid slab rows. The contact check only runs when there are at least two data
        ' rows and more than one solid slab, so a single slab needs no neighbour.
        j = 0
        If dg2.RowCount - 2 > 0 Then
            For i = 0 To dg2.RowCount - 2
                If (dg2.Item(3, i).Value <> "Вырез в плите") Then j += 1
            Next
        End If

        ' Every solid slab must share some edge stretch with another solid slab. The first one
        ' whose flag is still False stops the redraw with an error. Cutouts are exempt.
        If dg2.RowCount - 2 > 0 And j > 1 Then
            For i = 0 To dg2.RowCount - 2
                If (Not b_plita_sv(i)) And (dg2.Item(3, i).Value <> "Вырез в плите") Then
                    MsgBox("У плиты номер " & dg2.Item(0, i).Value.ToString & " нет соприкосновения с другими плитами.", MsgBoxStyle.Exclamation, "Ошибка")
                    graph.Clear(Color.White)
                    pic1.Image = bit
                    b_err = True
                    GoTo 5
                End If
            Next
        End If

        ' Cutout outlines are drawn like slab outlines, in black at 3 px. Where two cutouts share
        ' an edge, the common stretch is only erased in white. No dotted line is drawn, no v_sl
        ' record is made and no flag is set.
        For i = 0 To dg2.RowCount - 2
            If (dg2.Item(3, i).Value <> "Вырез в плите") Then Continue For

            v_xi1 = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_xi2 = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)
            v_yi2 = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)

            ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
            ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
            ris_y1 = (pic1.Height / 2) + ((v_yi2 / 1000 - y_min) * ky)
            ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

            ris_y2 = ris_y1

            Pen2.Width = 3
            Pen2.Color = Color.Black
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

            If ToolStripButton7.Checked And dg2.Item(0, i).Value <> Nothing Then graph.DrawString("#" & dg2.Item(0, i).Value.ToString, drawFont1, System.Drawing.Brushes.Black, ris_x1 + 5, ris_y1 + 5)

            ra_x = ris_x1
            ra_y = ris_x2
            sss = ris_y1
            nspin = ris_y2

            ' Only other cutouts are candidates, and the same four overlap cases decide which
            ' stretch of the cutout's top edge is erased.
            For j = 0 To dg2.RowCount - 2
                If (j <> i) And (dg2.Item(3, j).Value = "Вырез в плите") Then
                    v_xj2 = Val(dg2.Item(2, j).Value) - (Val(dg2.Item(5, j).Value) / 2)
                    If Format(v_xj2, "0.0") = Format(v_yi2, "0.0") Then
                        v_xjp = Val(dg2.Item(1, j).Value) - (Val(dg2.Item(4, j).Value) / 2)
                        v_xip = Val(dg2.Item(1, j).Value) + (Val(dg2.Item(4, j).Value) / 2)
                        ris_x1 = ra_x
                        ris_x2 = ra_y

                        ris_y1 = sss
                        ris_y2 = nspin

                        If (v_xip > v_xi1) And (v_xip <= v_xi2) And (v_xjp <= v_xi1) Then
                            v_xi2 = v_xip
                            ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                            Pen2.Color = Color.White
                            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                        Else
                            If (v_xjp < v_xi2) And (v_xjp >= v_xi1) And (v_xip >= v_xi2) Then
                                v_xi1 = v_xjp
                                ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                                Pen2.Color = Color.White
                                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                            Else
                                If (v_xjp >= v_xi1) And (v_xip <= v_xi2) Then
                                    v_xi1 = v_xjp
                                    v_xi2 = v_xip
                                    ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                                    ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                                    Pen2.Color = Color.White
                                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                Else
                                    If (v_xjp <= v_xi1) And (v_xip >= v_xi2) Then
                                        Pen2.Color = Color.White
                                        graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                    End If

                                End If

                            End If

                        End If
111:
                    End If

                End If

            Next

            ' Cutout bottom edge, matched against other cutouts' top edges at the same rounded
            ' level.
            v_xi1 = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_xi2 = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)
            v_yi2 = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)

            ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
            ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
            ris_y1 = (pic1.Height / 2) + ((v_yi2 / 1000 - y_min) * ky)
            ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

            ris_y2 = ris_y1

            Pen2.Width = 3
            Pen2.Color = Color.Black
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            ra_x = ris_x1
            ra_y = ris_x2
            sss = ris_y1
            nspin = ris_y2

            For j = 0 To dg2.RowCount - 2
                If (j <> i) And (dg2.Item(3, j).Value = "Вырез в плите") Then
                    v_xj2 = Val(dg2.Item(2, j).Value) + (Val(dg2.Item(5, j).Value) / 2)
                    If Format(v_xj2, "0.0") = Format(v_yi2, "0.0") Then
                        v_xjp = Val(dg2.Item(1, j).Value) - (Val(dg2.Item(4, j).Value) / 2)
                        v_xip = Val(dg2.Item(1, j).Value) + (Val(dg2.Item(4, j).Value) / 2)
                        ris_x1 = ra_x
                        ris_x2 = ra_y

                        ris_y1 = sss
                        ris_y2 = nspin

                        If (v_xip > v_xi1) And (v_xip <= v_xi2) And (v_xjp <= v_xi1) Then
                            v_xi2 = v_xip
                            ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                            Pen2.Color = Color.White
                            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                        Else
                            If (v_xjp < v_xi2) And (v_xjp >= v_xi1) And (v_xip >= v_xi2) Then
                                v_xi1 = v_xjp
                                ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                                Pen2.Color = Color.White
                                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                            Else
                                If (v_xjp >= v_xi1) And (v_xip <= v_xi2) Then
                                    v_xi1 = v_xjp
                                    v_xi2 = v_xip
                                    ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                                    ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                                    Pen2.Color = Color.White
                                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                Else
                                    If (v_xjp <= v_xi1) And (v_xip >= v_xi2) Then
                                        Pen2.Color = Color.White
                                        graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                    End If

                                End If

                            End If

                        End If
110:
                    End If

                End If

            Next

            ' Cutout left edge, matched against other cutouts' right edges at the same x.
            v_yi = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_yiz = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
            v_yi2z = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)

            ris_x1 = (pic1.Width / 2) + ((v_yi / 1000 - x_min) * ky)
            ris_x2 = ris_x1
            ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
            ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

            ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
            ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

            Pen2.Width = 3
            Pen2.Color = Color.Black
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            ra_x = ris_x1
            ra_y = ris_x2
            sss = ris_y1
            nspin = ris_y2

            For j = 0 To dg2.RowCount - 2
                If (j <> i) And (dg2.Item(3, j).Value = "Вырез в плите") Then
                    v_yj = Val(dg2.Item(1, j).Value) + (Val(dg2.Item(4, j).Value) / 2)
                    If Format(v_yj, "0.0") = Format(v_yi, "0.0") Then
                        v_yjz = Val(dg2.Item(2, j).Value) - (Val(dg2.Item(5, j).Value) / 2)
                        v_yj2z = Val(dg2.Item(2, j).Value) + (Val(dg2.Item(5, j).Value) / 2)
                        ris_x1 = ra_x
                        ris_x2 = ra_y

                        ris_y1 = sss
                        ris_y2 = nspin

                        If (v_yj2z > v_yiz) And (v_yj2z <= v_yi2z) And (v_yjz <= v_yiz) Then
                            v_yi2z = v_yj2z
                            ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                            ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                            Pen2.Color = Color.White
                            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                        Else
                            If (v_yjz < v_yi2z) And (v_yjz >= v_yiz) And (v_yj2z >= v_yi2z) Then
                                v_yiz = v_yjz
                                ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                                ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                                Pen2.Color = Color.White
                                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                            Else
                                If (v_yjz >= v_yiz) And (v_yj2z <= v_yi2z) Then
                                    v_yiz = v_yjz
                                    v_yi2z = v_yj2z
                                    ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                                    ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                                    ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                                    ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                                    Pen2.Color = Color.White
                                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                Else
                                    If (v_yjz <= v_yiz) And (v_yj2z >= v_yi2z) Then
                                        Pen2.Color = Color.White
                                        graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                    End If

                                End If

                            End If

                        End If
208:
                    End If

                End If

            Next

            ' Cutout right edge, matched against other cutouts' left edges at the same x.
            v_yi = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)
            v_yiz = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
            v_yi2z = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)

            ris_x1 = (pic1.Width / 2) + ((v_yi / 1000 - x_min) * ky)
            ris_x2 = ris_x1
            ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
            ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

            ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
            ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

            Pen2.Width = 3
            Pen2.Color = Color.Black
            Pen2.DashStyle = Drawing2D.DashStyle.Solid

            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            ra_x = ris_x1
            ra_y = ris_x2
            sss = ris_y1
            nspin = ris_y2

            For j = 0 To dg2.RowCount - 2
                If (j <> i) And (dg2.Item(3, j).Value = "Вырез в плите") Then
                    v_yj = Val(dg2.Item(1, j).Value) - (Val(dg2.Item(4, j).Value) / 2)
                    If Format(v_yj, "0.0") = Format(v_yi, "0.0") Then
                        v_yjz = Val(dg2.Item(2, j).Value) - (Val(dg2.Item(5, j).Value) / 2)
                        v_yj2z = Val(dg2.Item(2, j).Value) + (Val(dg2.Item(5, j).Value) / 2)
                        ris_x1 = ra_x
                        ris_x2 = ra_y

                        ris_y1 = sss
                        ris_y2 = nspin

                        If (v_yj2z > v_yiz) And (v_yj2z <= v_yi2z) And (v_yjz <= v_yiz) Then
                            v_yi2z = v_yj2z
                            ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                            ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                            Pen2.Color = Color.White
                            graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                        Else
                            If (v_yjz < v_yi2z) And (v_yjz >= v_yiz) And (v_yj2z >= v_yi2z) Then
                                v_yiz = v_yjz
                                ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                                ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                                Pen2.Color = Color.White
                                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                            Else
                                If (v_yjz >= v_yiz) And (v_yj2z <= v_yi2z) Then
                                    v_yiz = v_yjz
                                    v_yi2z = v_yj2z
                                    ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                                    ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                                    ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                                    ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                                    Pen2.Color = Color.White
                                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                Else
                                    If (v_yjz <= v_yiz) And (v_yj2z >= v_yi2z) Then
                                        Pen2.Color = Color.White
                                        graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                                    End If

                                End If

                            End If

                        End If
2008:
                    End If

                End If

            Next
77:
        Next

        ' Each cutout edge that lies on a slab's outer edge is erased in white, which leaves that
        ' stretch of the plan open. Cutout edges inside a slab keep their black line.
        For i = 0 To dg2.RowCount - 2
            If (dg2.Item(3, i).Value <> "Вырез в плите") Then Continue For

            v_xi1 = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_xi2 = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)
            v_yi2 = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)
            b_rem = False

            ' Only records of the same orientation on the same rounded line are scanned. A
            ' whole-edge record (flag 1) containing the cutout edge sets b_rem. A shared-stretch
            ' record (flag 0) containing it clears b_rem and ends the scan, so a flag-0 match
            ' always wins.
            For j = 0 To k_v_sl - 1
                If (Format(v_sl(j, 0), "0")) = "1" And (Format(v_yi2, "0.0") = Format(v_sl(j, 3), "0.0")) Then
                    If (v_xi1 >= v_sl(j, 1)) And (v_xi2 <= v_sl(j, 2)) And (Format(v_sl(j, 4), "0") = "1") Then
                        b_rem = True
                    Else

                        If (v_xi1 >= v_sl(j, 1)) And (v_xi2 <= v_sl(j, 2)) And (Format(v_sl(j, 4), "0") = "0") Then
                            b_rem = False
                            Exit For
                        End If

                    End If

                End If
            Next
54:
            ' Erasing runs only when the cutout's top edge lies on a slab's outer top edge and not
            ' on a stretch shared between two slabs.
            If b_rem Then
                ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                ris_y1 = (pic1.Height / 2) + ((v_yi2 / 1000 - y_min) * ky)
                ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                ris_y2 = ris_y1

                Pen2.Width = 3
                Pen2.Color = Color.White
                Pen2.DashStyle = Drawing2D.DashStyle.Solid

                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            End If

            ' Bottom edge of the cutout, checked against horizontal records at its level with the
            ' same precedence of flag 0 over flag 1.
            v_xi1 = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_xi2 = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)
            v_yi2 = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
            b_rem = False

            For j = 0 To k_v_sl - 1
                If (Format(v_sl(j, 0), "0")) = "1" And (Format(v_yi2, "0.0") = Format(v_sl(j, 3), "0.0")) Then
                    If (v_xi1 >= v_sl(j, 1)) And (v_xi2 <= v_sl(j, 2)) And (Format(v_sl(j, 4), "0") = "1") Then
                        b_rem = True
                    Else

                        If (v_xi1 >= v_sl(j, 1)) And (v_xi2 <= v_sl(j, 2)) And (Format(v_sl(j, 4), "0") = "0") Then
                            b_rem = False
                            Exit For
                        End If

                    End If

                End If
            Next
541:
            If b_rem Then
                ris_x1 = (pic1.Width / 2) + ((v_xi1 / 1000 - x_min) * ky)
                ris_x2 = (pic1.Width / 2) + ((v_xi2 / 1000 - x_min) * ky)
                ris_y1 = (pic1.Height / 2) + ((v_yi2 / 1000 - y_min) * ky)
                ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                ris_y2 = ris_y1

                Pen2.Width = 3
                Pen2.Color = Color.White
                Pen2.DashStyle = Drawing2D.DashStyle.Solid

                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            End If

            ' Left edge of the cutout, checked against vertical records (orientation 2) at its x
            ' position.
            v_yi = Val(dg2.Item(1, i).Value) - (Val(dg2.Item(4, i).Value) / 2)
            v_yiz = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
            v_yi2z = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)
            b_rem = False

            For j = 0 To k_v_sl - 1
                If (Format(v_sl(j, 0), "0")) = "2" And (Format(v_yi, "0.0") = Format(v_sl(j, 3), "0.0")) Then
                    If (v_yiz >= v_sl(j, 1)) And (v_yi2z <= v_sl(j, 2)) And (Format(v_sl(j, 4), "0") = "1") Then
                        b_rem = True
                    Else
                        If (v_yiz >= v_sl(j, 1)) And (v_yi2z <= v_sl(j, 2)) And (Format(v_sl(j, 4), "0") = "0") Then
                            b_rem = False
                            Exit For
                        End If

                    End If

                End If
            Next
542:
            If b_rem Then
                ris_x1 = (pic1.Width / 2) + ((v_yi / 1000 - x_min) * ky)
                ris_x2 = ris_x1
                ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                Pen2.Width = 3
                Pen2.Color = Color.White
                Pen2.DashStyle = Drawing2D.DashStyle.Solid

                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            End If

            ' Right edge of the cutout, checked the same way against vertical records at its x.
            v_yi = Val(dg2.Item(1, i).Value) + (Val(dg2.Item(4, i).Value) / 2)
            v_yiz = Val(dg2.Item(2, i).Value) - (Val(dg2.Item(5, i).Value) / 2)
            v_yi2z = Val(dg2.Item(2, i).Value) + (Val(dg2.Item(5, i).Value) / 2)
            b_rem = False

            For j = 0 To k_v_sl - 1
                If (Format(v_sl(j, 0), "0")) = "2" And (Format(v_yi, "0.0") = Format(v_sl(j, 3), "0.0")) Then
                    If (v_yiz >= v_sl(j, 1)) And (v_yi2z <= v_sl(j, 2)) And (Format(v_sl(j, 4), "0") = "1") Then
                        b_rem = True
                    Else
                        If (v_yiz >= v_sl(j, 1)) And (v_yi2z <= v_sl(j, 2)) And (Format(v_sl(j, 4), "0") = "0") Then
                            b_rem = False
                            Exit For
                        End If

                    End If

                End If
            Next
543:
            If b_rem Then
                ris_x1 = (pic1.Width / 2) + ((v_yi / 1000 - x_min) * ky)
                ris_x2 = ris_x1
                ris_y1 = (pic1.Height / 2) + ((v_yiz / 1000 - y_min) * ky)
                ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                ris_y2 = (pic1.Height / 2) + ((v_yi2z / 1000 - y_min) * ky)
                ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))

                Pen2.Width = 3
                Pen2.Color = Color.White
                Pen2.DashStyle = Drawing2D.DashStyle.Solid

                graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
            End If
66:
        Next

        ' Loads are outlined with a 2 px solid black pen over the slab drawing.
        Pen2.Width = 2
        Pen2.Color = Color.Black
        Pen2.DashStyle = Drawing2D.DashStyle.Solid

        k = (nag_max + nag_min) / 2
        For i = 0 To dg1.RowCount - 2
            ' Load colour follows the same yellow–red and yellow–green scheme, scaled by the
            ' pressure range nag_min..nag_max gathered during validation. Pressure is read back
            ' from column 7, which the earlier comma swap keeps readable by Val.
            If Val(dg1.Item(7, i).Value) >= 0 Then
                r_cr = 255
                g_cr = 255 / nag_max * (nag_max - Val(dg1.Item(7, i).Value))
                b_cr = 0
            End If

            If Val(dg1.Item(7, i).Value) < 0 Then
                r_cr = 255 / nag_min * (nag_min - Val(dg1.Item(7, i).Value))
                g_cr = 255
                b_cr = 0
            End If

            If g_cr > 255 Then g_cr = 255
            If g_cr < 0 Then g_cr = 0
            If r_cr > 255 Then r_cr = 255
            If r_cr < 0 Then r_cr = 0

            drawBrush = New System.Drawing.SolidBrush(Color.FromArgb(r_cr, g_cr, b_cr))

            ' Here dx and dy are full sizes in metres, not half-sizes. A round load uses its
            ' diameter on both axes, so the footprint is drawn at full size.
            If dg1.Item(4, i).Value.ToString = "Прямоугольная" Then
                b_cir = True
                dx = Val(dg1.Item(5, i).Value) / (1000)
                dy = Val(dg1.Item(6, i).Value) / (1000)
            End If

            If dg1.Item(4, i).Value.ToString = "Круглая" Then
                b_cir = True
                dx = Val(dg1.Item(5, i).Value) / (1000)
                dy = dx
            End If

            ' The sizes are converted to pixels, then the top-left corner is placed half a size
            ' before the mapped centre. For example, a 0.5 m footprint at ky = 100 is 50 px wide
            ' and starts 25 px left of the centre.
            dx *= ky
            dy *= ky

            ris_x1 = (pic1.Width / 2) + (((Val(dg1.Item(2, i).Value) / 1000) - x_min) * ky) - (dx / 2)
            ris_y1 = (pic1.Height / 2) - (((Val(dg1.Item(3, i).Value) / 1000) - y_min) * ky) - (dy / 2)

            ' ToolStripButton9 toggles drawing of loads. ToolStripButton7 adds the number 15 px
            ' above the footprint, and ToolStripButton8 adds the load value with "т" 25 px above
            ' it.
            If ToolStripButton9.Checked Then
                If dg1.Item(4, i).Value.ToString = "Прямоугольная" Then
                    graph.FillRectangle(drawBrush, ris_x1, ris_y1, dx, dy)
                    graph.DrawRectangle(Pen2, ris_x1, ris_y1, dx, dy)
                Else
                    graph.FillEllipse(drawBrush, ris_x1, ris_y1, dx, dy)
                    graph.DrawEllipse(Pen2, ris_x1, ris_y1, dx, dy)
                End If

                If ToolStripButton7.Checked And dg1.Item(0, i).Value <> Nothing Then graph.DrawString("#" & dg1.Item(0, i).Value.ToString, drawFont1, System.Drawing.Brushes.Black, ris_x1, ris_y1 - 15)
                If ToolStripButton8.Checked And dg1.Item(1, i).Value <> Nothing Then graph.DrawString(dg1.Item(1, i).Value.ToString & "т", drawFont1, System.Drawing.Brushes.Black, ris_x1, ris_y1 - 25)
            End If
            drawBrush.Dispose()

        Next

        ' With no colour map (i_ris = 0) the dotted grid is skipped, and the method goes straight
        ' to the common exit.
        If i_ris = 0 Then GoTo 5 'Цветная подложка

        Pen2.Width = 1
        Pen2.Color = Color.Black
        Pen2.DashStyle = Drawing2D.DashStyle.Dot

        ' For every cell with a slab, a 1 px dotted line is drawn along its upper boundary.
        ' Together the cells outline the calculation grid over the plan.
        For i = 0 To List_x.Items.Count - 2
            For j = 0 To List_y.Items.Count - 2
                If nmas(i, j, 0) >= 0 Then

                    xmin = Val(List_x.Items.Item(i).ToString) + nx_delta
                    xmax = Val(List_x.Items.Item(i + 1).ToString) + nx_delta
                    yp = Val(List_y.Items.Item(j + 1).ToString) + ny_delta
                    ris_x1 = (pic1.Width / 2) + ((xmin / 1000 - x_min) * ky)
                    ris_x2 = (pic1.Width / 2) + ((xmax / 1000 - x_min) * ky)
                    ris_y1 = (pic1.Height / 2) + ((yp / 1000 - y_min) * ky)
                    ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))
                    ris_y2 = ris_y1
                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)

                    ' The second line is the cell's right boundary, from its lower to its upper y.
                    v_yi = Val(List_x.Items.Item(i + 1).ToString) + nx_delta
                    ymin = Val(List_y.Items.Item(j).ToString) + ny_delta
                    ymax = Val(List_y.Items.Item(j + 1).ToString) + ny_delta
                    ris_x1 = (pic1.Width / 2) + ((v_yi / 1000 - x_min) * ky)
                    ris_x2 = ris_x1

                    ris_y1 = (pic1.Height / 2) + ((ymin / 1000 - y_min) * ky)
                    ris_y1 = (pic1.Height / 2) - (ris_y1 - (pic1.Height / 2))

                    ris_y2 = (pic1.Height / 2) + ((ymax / 1000 - y_min) * ky)
                    ris_y2 = (pic1.Height / 2) - (ris_y2 - (pic1.Height / 2))


                    graph.DrawLine(Pen2, ris_x1, ris_y1, ris_x2, ris_y2)
                End If
            Next
        Next

        ' The finished bitmap is assigned to pic1 again after all layers are drawn.
        pic1.Image = bit

5:
        ' Common exit for every validation failure and for normal completion. The Graphics object
        ' is always disposed here, while the bitmap stays in pic1.
        graph.Dispose()
        On Error GoTo 0

    End Sub

End Class
End Namespace
