' Computes a diagram of values along a length L from the load rows in the grids MS1, MS5 and MS6,
' plots it on the picture p4 through Graf4, and fills the result tables MS3 and Form4.MS4. The
' routine rism sweeps pixel columns across the drawing area and evaluates, at each column,
' closed-form formulas that are chosen by combinations of toolbar buttons. It also inserts extra
' samples just before and just after each load position and at fixed fractions of L. It runs two
' passes over the data: the first (irisq = 1) uses only the rows selected by Ch3 and Ch4 and does
' all point drawing, and the second (irisq = 2) uses every row. Results leave through form-level
' fields such as qrmmaxi, qmaxleft/qmaxright, qrmmaxcrc1/2 and the area sums. A caller can instead
' get one value at one position by putting the position in qmtrans_tm before the call.
Namespace balka
    Partial Friend Class balka
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Control flow uses labels rather than nested loops. Label 0 starts a pass, label 1 starts
        ''' a sweep, label 2 is the sweep loop, label 4 re-enters an iteration at a forced position,
        ''' and labels 8 to 110 form a chain of special-position checks. When visotaZ is -1 no
        ''' vertical scale is known yet, so the sweep only measures the largest magnitude, then
        ''' computes the scale and repeats from label 1 to draw. The helpers qlobb, rkorr, psv,
        ''' rism1, rism2 and the zapoms routines are called at fixed points and share state with
        ''' this routine through form fields.
        ''' </summary>
        Private Sub rism()
            ' Small font used for every numeric label drawn beside the diagram.
            Dim graph5 As Font
            graph5 = New Font("Times New Roman", 7)

            ' ist28 = 1 stops the routine before anything is reset, so tables, drawings and stored
            ' extremes keep their previous contents.
            If ist28 = 1 Then Exit Sub
            Dim ix As Short, knr As Short, ik As Short
            Dim im As Short, imi As Short, iy As Short, imz As Short
            Dim qrtx5z As Double, qsc51 As Double
            ' p3z and p3z1 hold the screen point of the current sample, and pred1 and pred2 hold
            ' the previous one, so each column can draw a segment from the last point to the new
            ' one.
            Dim p3z As Integer, p3z1 As Integer, qzzp As Short
            Dim pred1 As Short, pred2 As Short, ipoiskt As Short
            ' kolmom first accumulates segment lengths and is then reused for tick positions.
            ' qrtx5dsv is the summed length of the segments before the current one, and visotaZ is
            ' pixels per unit of value, where -1 means the scale is not yet known.
            Dim qrtx5dsv, kolmom As Double, visotaZ As Double
            Dim ii As Short, xnr As Short, ynr As Short
            ' qform12, qform13, qform14 and qform18 carry the largest positive first-pass value,
            ' its position and its screen point. qform15 and qform17 hold the position and width
            ' read from the current grid row.
            Dim qform12, qform13, qform14 As Double
            Dim qform15, qform16, qform17, qform18 As Double
            ' qrtq05 is the position at which table values and end values are evaluated (L/2, 0 or
            ' L), and qrtq5 is the value computed there.
            Dim qform3, qform6, qrtq05, qrtq5 As Double
            Dim qrtq2, qrtq402, qrtqex1, qrtqex2 As Double
            Dim qrtq319, qrtq320, qrtq500 As Double
            Dim qrtq520, qrtq521, qrtq522 As Double
            Dim qrtx5x, qrtxp, qplmp, qplmp_m As Double

            ' sqrtqf is cleared before qlobb, so a value left over from an earlier call cannot
            ' pick a fraction for column 2 of the distributed-load row unless something run during
            ' this call sets it again.
            sqrtqf = ""
            qlobb()

            ' qlobb runs first and its results decide whether anything is computed. kzagru = 1,
            ' qlob = 0 or kmlr = 1 end the routine before any grid is hidden and before anything
            ' is drawn.
            If kzagru = 1 Or qlob = 0 Then Exit Sub
            If kmlr = 1 Then Exit Sub

            Dim np As Short = 0

            ' A nonzero qmtrans_tm turns the routine into a point evaluator. The value is used as
            ' a position and copied into qrtx1, which makes every load formula evaluate there
            ' instead of at a pixel column. irisq = 2 lets every grid row count regardless of Ch3
            ' and Ch4. The loop body is then entered once through label 2 with np = 1, skipping
            ' the grid hiding and all resets.
            If qmtrans_tm <> 0 Then
                qrtx1 = qmtrans_tm
                qpril = Val(Text1(2).Text)
                irisq = 2
                ' rkorr is called only when itrpro is other than 0, 6 and 12. The same three-way
                ' test guards the end-moment line added later in each iteration.
                If itrpro <> 0 And itrpro <> 6 And itrpro <> 12 Then rkorr()
                np = 1
                ' ynr is set here because the sweep bounds are built from it, and the normal path
                ' that reads it from p4 is skipped.
                ynr = p4.Width
                GoTo 2
            End If

            ' kraspr and kraspr1 are one-shot flags. A value of 0 means the load rows and the
            ' distributed row of MS3 (kraspr) or of Form4.MS4 (kraspr1) are still to be written.
            ' Each flag is set to 1 at the end of the first iteration that writes its table and is
            ' not reset at label 0, so the second pass writes only a table the first pass left
            ' unfilled.
            kraspr = 0
            kraspr1 = 0

            ' Scaled extremes of the first pass (no suffix) and of the second pass (trailing
            ' underscore). At the end they are combined into an absolute difference.
            qrmmaxcrc1 = 0
            qrmmaxcrc1_ = 0
            qrmmaxcrc2 = 0
            qrmmaxcrc2_ = 0

            ' im records which of the four grids was visible; if several are, the later test wins,
            ' and if none is, im stays 0 and none is shown again. All four are hidden while their
            ' Row and Col are moved to read cells. The recorded grid is shown again at the end
            ' when kpod = 0.
            If MS1.Visible = True Then im = 1
            If MS4.Visible = True Then im = 4
            If MS5.Visible = True Then im = 5
            If MS6.Visible = True Then im = 6

            MS1.Visible = False
            MS4.Visible = False
            MS5.Visible = False
            MS6.Visible = False

            ' qrmmax1 tracks the most negative value, qrmmax3 the most positive, and qform12 the
            ' positive value chosen for the single maximum label. They are reset once per call,
            ' not per pass, so the second pass keeps comparing against the first pass's extremes.
            qrmmax1 = 0
            qrmmax2 = 0
            qrmmax3 = 0
            qform12 = 0
            ' irisq = 1 starts the first pass. Label 0, just below, is the re-entry point for the
            ' second pass with irisq = 2.
            irisq = 1
0:          If itrpro <> 0 And itrpro <> 6 And itrpro <> 12 Then rkorr()
            ' visotaZ = -1 marks the vertical scale as unknown, so the first sweep draws nothing
            ' and only finds the largest magnitude. For a nonzero itrpro the stored scale qsc1x is
            ' used at once, so the diagram is drawn in a single sweep at a scale shared with
            ' earlier calls.
            visotaZ = -1
            If itrpro <> 0 Then visotaZ = qsc1x

            ' The picture is wiped only at the start of the first pass with itrpro = 0 and iop7 =
            ' 0. Calls with a nonzero itrpro draw on top of what is already there.
            If irisq = 1 And itrpro = 0 And iop7 = 0 Then
                Graf4.Clear(System.Drawing.Color.White)
                p4.Image = Nothing
            End If
            ' Largest magnitude for this pass, used to compute visotaZ after the sweep.
            qrtmmax = 0
1:          ix = MS1.Col
            knr = MS1.Row

            ' xnr is the drawing height and ynr its width in pixels. The axis runs at half height
            ' from x = 30 to ynr - 30, and every conversion between column and position in this
            ' routine assumes those 30-pixel margins.
            xnr = p4.Height
            ynr = p4.Width
            kolmom = 0
            pen1.Width = 2
            qrtx5dsv = 0
            pen1.Color = System.Drawing.Color.Black
            Graf4.DrawLine(pen1, 30, CInt(xnr / 2), ynr - 30, CInt(xnr / 2))

            ' Sums the lengths st12(2, ii) of the enabled segments 6 to 12 into kolmom. When ii
            ' reaches itrpro, the sum so far is saved in qrtx5dsv as the offset where the current
            ' segment starts. Example: enabled lengths 3, 4 and 5 for segments 6, 7 and 8 with
            ' itrpro = 8 give qrtx5dsv = 7 and kolmom = 12.
            ii = 6
            Do
                If itrpro = ii Then qrtx5dsv = kolmom
                If Option7(ii).Enabled = True Then
                    kolmom = kolmom + Val(st12(2, ii))
                End If
                ii = ii + 1
            Loop While ii <= 12

            ' Check2(2) removes segment 6 from both the total and the offset. Check2(3) removes
            ' segment 12 from the total only; qrtx5dsv never includes segment 12, because it sums
            ' only the segments before itrpro.
            If Check2(2).Checked = True Then
                kolmom = kolmom - Val(st12(2, 6))
                If itrpro <> 0 Then qrtx5dsv = qrtx5dsv - Val(st12(2, 6))
            End If
            If Check2(3).Checked = True Then
                kolmom = kolmom - Val(st12(2, 12))
            End If

            ' With no enabled segment, the total falls back to the length typed in Text1(2).
            If kolmom = 0 Then kolmom = Val(Text1(2).Text)

            ' qsc is units of length per pixel over the full drawing width minus both margins.
            ' Example: a total of 10 on a width of 560 gives qsc = 10 / 500 = 0.02.
            qsc = kolmom / (ynr - 60)
            qrtx5z = kolmom
            kolmom = 0

            ii = 6
            ' Draws a 10-pixel tick across the axis at each cumulative segment end for segments 6
            ' to 11. With Check2(2), the running position restarts at 0 after segment 6, matching
            ' its removal from the total. Under Combo6 index 0 with toolbar button 6, and itrpro
            ' and ipodp both 0, it restarts after segment 7. Example with qsc = 0.02 and lengths 4
            ' and 6: ticks at x = 30 + 4 / 0.02 = 230 and x = 30 + 10 / 0.02 = 530.
            Do
                If Option7(ii).Enabled = True Then
                    kolmom = kolmom + Val(st12(2, ii))
                    If Check2(2).Checked = True And ii = 6 Then kolmom = 0
                    If (Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True) Then
                        If itrpro = 0 And ipodp = 0 And ii = 7 Then kolmom = 0
                    End If

                    Graf4.DrawLine(pen1, CInt(30 + kolmom / qsc), CInt(xnr / 2 - 5), CInt(30 + kolmom / qsc), CInt(xnr / 2 + 5))
                End If
                ii = ii + 1
            Loop While ii <= 11

            ' qsc51 keeps the whole-drawing scale for placing points on screen. qsc becomes the
            ' scale of the current length alone and turns a column isq into the position x = (isq
            ' - 30) * qsc.
            qsc51 = qsc
            qsc = Val(Text1(2).Text) / (ynr - 60)
            ' For itrpro = 0 the current length fills the whole drawing, so qrtx5z equals it and
            ' the loop step below reduces to kmas pixels.
            If itrpro = 0 Then qrtx5z = Val(Text1(2).Text)
            pen1.Width = 1

            ' qpril is the length L used by every formula below. qrtx1 = 0 means no forced
            ' position, ik counts end-of-sweep corrections, and qzzp names the check that forced
            ' the current iteration (0 for none).
            qpril = Val(Text1(2).Text)
            qrtx1 = 0
            ik = 0
            qzzp = 0

            ' In area mode (ipodp = 1), kraspr = 1 keeps MS3 from being written. The trapezoid
            ' trackers are set here to position 0 and value 0, once per call.
            If ipodp = 1 Then
                kraspr = 1
                qrtxp = 0
                qplmp = 0
                qplmp_m = 0
            End If

2:          For isq = 30 To ynr - 30 Step kmas * qrtx5z / Val(Text1(2).Text)
                ' In single-position mode the first iteration sets isq to 31 and jumps past the
                ' resets to l4. The forced position in qrtx1 makes the column itself irrelevant to
                ' the value.
                If np = 1 Then
                    isq = 31
                    GoTo l4
                End If

4:              If kraspr = 0 And qmtrans_tm = 0 Then
                    ' Label 4 is where every forced re-evaluation re-enters. VB evaluates And
                    ' before Or, so this test reads (Ch3 and Ch4 both checked) or irisq = 2. The
                    ' all-load end sums are zeroed only until the MS3 rows are written, because
                    ' kraspr becomes 1 at the end of that iteration.
                    If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                        qmaxleftall = 0
                        qmaxrightall = 0
                    End If
                End If

                If kraspr1 = 0 And qmtrans_tm = 0 Then
                    ' The Ch3-only end sums, qmaxleft and qmaxright, are reset under the same
                    ' condition that writes Form4.MS4: only Ch3 checked, in the first pass.
                    If Ch3.Checked = True And Ch4.Checked = False Then
                        If irisq <> 2 Then
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
                End If

                ' qrtqf collects the end-moment line evaluated at L/2 for the distributed-load
                ' row. It is zeroed before l4, so single-position mode does not touch it.
                qrtqf = 0

l4:
                ' qrtq accumulates the diagram value at the current position from every included
                ' row. It restarts at 0 for each column, so each point is a fresh sum of
                ' independent contributions.
                qrtq = 0
                qrtqsv = 0
                qprip = 0

                ' With usv checked, psv is called with ipsv = -1 and its result npsv is kept in
                ' qrtqsv. That value enters only the load total qprip, which later decides whether
                ' the mid-length sample is added. And again binds before Or in this test.
                If usv.Checked = True And Ch3.Checked = True And irisq = 1 Or usv.Checked = True And irisq = 2 Then
                    ipsv = -1
                    psv()
                    qrtqsv = npsv
                End If

                ' rism1 runs after the accumulators are cleared and before the tables are sized,
                ' so whatever it changes in shared fields is seen by the load blocks below.
                rism1()

                If kraspr = 0 And qmtrans_tm = 0 Then
                    If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                        ' Setting Rows to 1 first drops the old rows. The new count covers the
                        ' header, the MS1 point rows, the MS5 rows, the MS6 rows and a final
                        ' distributed-load row; each source grid keeps its data in rows 1 to Rows
                        ' - 2. Example: MS1.Rows = 4, MS5.Rows = 3 and MS6.Rows = 2 give 6 rows,
                        ' with P rows 1 and 2, the M row at 3 and the distributed row at 5.
                        MS3.Rows = 1
                        MS3.Rows = MS1.Rows + 1 + MS5.Rows - 2 + MS6.Rows - 2
                    End If
                End If

                If kraspr1 = 0 And qmtrans_tm = 0 Then
                    If Ch3.Checked = True And Ch4.Checked = False Then
                        If irisq <> 2 Then
                            Form4.MS4.Rows = 1
                            Form4.MS4.Rows = MS1.Rows + 1 + MS5.Rows - 2 + MS6.Rows - 2
                        End If
                    End If
                End If


                qform16 = 0

                ' rism2 runs once per column, after the tables are sized and before any load
                ' contribution is added.
                rism2()

                ' Button 1 with button 4: each MS5 row, with its value P in column 1 and its
                ' position a in column 2, adds -P·x/L up to a and P·(1 - x/L) after it. The
                ' diagram therefore jumps by P at a and is zero at both ends. Example: P = 10, L =
                ' 4 and a = 1 give -2.5 at x = 1 and 7.5 just past it.
                If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Then
                    For iy = 1 To MS5.Rows - 2
                        MS5.Row = iy
                        MS5.Col = 3
                        ' Column 3 tags each row 0 or 1. In the first pass, a row tagged 0 counts
                        ' only when Ch3 is checked and a row tagged 1 only when Ch4 is checked; in
                        ' the second pass every row counts. This is how the two passes yield the
                        ' selected result and the full result. A row with any other tag is never
                        ' skipped by these tests.
                        If MS5.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS5.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS5.Col = 2
                        qform15 = Val(MS5.Text)

                        MS5.Col = 1
                        qprip = Val(MS5.Text)

                        ' The position comes from the pixel column unless a forced position qrtx1
                        ' is set. That is how samples just before and after a load, and at special
                        ' fractions of L, are evaluated exactly.
                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1

                        If qrtx <= qform15 Then
                            qrtq = -qprip * qrtx / qpril + qrtq
                        Else
                            qrtq = qprip * (1 - qrtx / qpril) + qrtq
                        End If
                        kesza = 0

                        ' Runs only in the iteration that first writes MS3, and never in
                        ' single-position mode. The values written do not depend on the column:
                        ' column 1 gets the value at mid-length L/2, and column 2 gets a
                        ' coefficient built from the load's distance to the nearer end.
                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = qpril / 2
                                MS3.Col = 0
                                ' Moment rows are placed after the MS1 point rows, labelled M with
                                ' their row number.
                                MS3.Row = iy + MS1.Rows - 2
                                MS3.Text = "M" & Str(iy)
                                MS3.Col = 1

                                If qrtq05 <= qform15 Then
                                    qrtq5 = -qprip * qrtq05 / qpril + qrtq
                                Else
                                    qrtq5 = qprip * (1 - qrtq05 / qpril) + qrtq
                                End If

                                ' When the load sits exactly at mid-length, the value at the jump
                                ' is stored as its magnitude. Example: with a = L/2 and nothing
                                ' else summed, the left branch gives -P/2, which is shown as P/2.
                                If qrtq05 = qform15 Then qrtq5 = System.Math.Abs(qrtq5)
                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ' Format follows the current culture, so the decimal separator can
                                ' come out as a comma. The first comma is replaced by a period.
                                ' Example: 12,5 becomes 12.5.
                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                MS3.Col = 2
                                ' qpri1 is the distance from the load to the nearer end: L - a
                                ' when a lies past mid-length, otherwise a. Column 2 then holds
                                ' 1/8 - qpri1² / (6·L²). Example: L = 6 and a = 2 give 0.125 - 4 /
                                ' 216 ≈ 0.10648.
                                If qform15 > qrtq05 Then
                                    qpri1 = qpril - qform15
                                Else
                                    qpri1 = qform15
                                End If
                                MS3.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                ' Under button 1 with button 4, the end sums stay 0 for every MS5
                                ' row.
                                qmaxleft = 0
                                qmaxright = 0
                            End If
                        End If

                        ' Writes the same row into Form4.MS4 when only Ch3 is checked in the first
                        ' pass, guarded by kraspr1. Row positions match those used in MS3.
                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = qpril / 2
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy + MS1.Rows - 2
                                    Form4.MS4.Text = "M" & Str(iy)
                                    Form4.MS4.Col = 1

                                    If qrtq05 <= qform15 Then
                                        qrtq5 = -qprip * qrtq05 / qpril + qrtq
                                    Else
                                        qrtq5 = qprip * (1 - qrtq05 / qpril) + qrtq
                                    End If

                                    If qrtq05 = qform15 Then qrtq5 = System.Math.Abs(qrtq5)
                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    Form4.MS4.Col = 2
                                    If qform15 > qrtq05 Then
                                        qpri1 = qpril - qform15
                                    Else
                                        qpri1 = qform15
                                    End If
                                    Form4.MS4.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If
                                    qmaxleft = 0
                                    qmaxright = 0
                                End If
                            End If
                        End If

                    Next
                End If

                ' Button 2 with button 4: each MS1 row adds a straight line with value -P·a·b·(1 +
                ' b/L) / (2L) at x = 0 and slope P·b·(3 - b²/L²) / (2L), where b = L - a. Past the
                ' load, P·(x - a) is subtracted, which brings the value to exactly 0 at x = L.
                ' Example: P = 10, L = 4 and a = 2 give -7.5 at x = 0, 6.25 at x = 2, and -7.5 +
                ' 27.5 - 20 = 0 at x = 4.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then

                    For iy = 1 To MS1.Rows - 2
                        MS1.Row = iy
                        MS1.Col = 3

                        If MS1.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS1.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS1.Col = 2
                        qform15 = Val(MS1.Text)
                        MS1.Col = 1
                        qprip = Val(MS1.Text)
                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1
                        If qrtx <= qform15 Then
                            qrtq = -qprip * qform15 * (qpril - qform15) / 2 / qpril _
                                    * (1 + (qpril - qform15) / qpril) + qprip * (qpril - qform15) / 2 / qpril _
                                      * (3 - (qpril - qform15) ^ 2 / qpril ^ 2) * qrtx + qrtq
                        Else
                            qrtq = -qprip * qform15 * (qpril - qform15) / 2 / qpril _
                                   * (1 + (qpril - qform15) / qpril) + qprip * (qpril - qform15) / 2 / qpril _
                                    * (3 - (qpril - qform15) ^ 2 / qpril ^ 2) * qrtx - qprip * (qrtx - qform15) + qrtq
                        End If
                        kesza = 1

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = qpril / 2
                                MS3.Col = 0
                                ' Point rows fill MS3 from row 1, labelled P with the row number.
                                MS3.Row = iy
                                MS3.Text = "P" & Str(iy)
                                MS3.Col = 1

                                If qrtq05 <= qform15 Then
                                    qrtq5 = -qprip * qform15 * (qpril - qform15) / 2 / qpril _
                                            * (1 + (qpril - qform15) / qpril) + qprip * (qpril - qform15) / 2 / qpril _
                                              * (3 - (qpril - qform15) ^ 2 / qpril ^ 2) * qrtq05
                                Else
                                    qrtq5 = -qprip * qform15 * (qpril - qform15) / 2 / qpril _
                                            * (1 + (qpril - qform15) / qpril) + qprip * (qpril - qform15) / 2 / qpril _
                                            * (3 - (qpril - qform15) ^ 2 / qpril ^ 2) * qrtq05 - qprip * (qrtq05 - qform15)
                                End If
                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                MS3.Col = 2
                                If qform15 > qrtq05 Then
                                    qpri1 = qpril - qform15
                                Else
                                    qpri1 = qform15
                                End If

                                MS3.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                            End If
                        End If

                        ' Adds each row's value at x = 0 to qmaxleftall; with qrtq05 = 0 only the
                        ' constant term remains, so the example above adds -7.5. Nothing is added
                        ' to the right sum, because this law is zero at x = L.
                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0

                                qmaxleftall = -qprip * qform15 * (qpril - qform15) / 2 / qpril _
                                                  * (1 + (qpril - qform15) / qpril) + qprip * (qpril - qform15) / 2 / qpril _
                                                  * (3 - (qpril - qform15) ^ 2 / qpril ^ 2) * qrtq05 + qmaxleftall
                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = qpril / 2
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy
                                    Form4.MS4.Text = "P" & Str(iy)
                                    Form4.MS4.Col = 1

                                    If qrtq05 <= qform15 Then
                                        qrtq5 = -qprip * qform15 * (qpril - qform15) / 2 / qpril _
                                         * (1 + (qpril - qform15) / qpril) + qprip * (qpril - qform15) / 2 / qpril _
                                           * (3 - (qpril - qform15) ^ 2 / qpril ^ 2) * qrtq05
                                    Else
                                        qrtq5 = -qprip * qform15 * (qpril - qform15) / 2 / qpril _
                                           * (1 + (qpril - qform15) / qpril) + qprip * (qpril - qform15) / 2 / qpril _
                                           * (3 - (qpril - qform15) ^ 2 / qpril ^ 2) * qrtq05 - qprip * (qrtq05 - qform15)
                                    End If
                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    Form4.MS4.Col = 2
                                    If qform15 > qrtq05 Then
                                        qpri1 = qpril - qform15
                                    Else
                                        qpri1 = qform15
                                    End If

                                    Form4.MS4.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    qrtq05 = 0
                                    ' Same left-end contribution for the Ch3-only sum. qmaxright
                                    ' is zeroed for each row, so the right sum ends at 0 for this
                                    ' combination.
                                    qmaxleft = -qprip * qform15 * (qpril - qform15) / 2 / qpril _
                                            * (1 + (qpril - qform15) / qpril) + qprip * (qpril - qform15) / 2 / qpril _
                                              * (3 - (qpril - qform15) ^ 2 / qpril ^ 2) * qrtq05 + qmaxleft
                                    qmaxright = 0
                                End If
                            End If
                        End If

                    Next

                End If


                ' MS6 rows hold the intensity P in column 1, the start a in column 2, the width w
                ' in column 3 and the include tag in column 4. With c = a + w/2, qrtq500 is the
                ' value at x = 0 and qrtq320 the slope left of a. Example: P = 2, a = 0 and w = L
                ' = 4 give c = 2, qrtq500 = -4 and qrtq320 = 5.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                    For iy = 1 To MS6.Rows - 2
                        MS6.Row = iy
                        MS6.Col = 4

                        If MS6.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS6.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS6.Col = 2
                        qform15 = Val(MS6.Text)
                        MS6.Col = 3
                        qform17 = Val(MS6.Text)
                        MS6.Col = 1
                        qprip = Val(MS6.Text)
                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1

                        qrtq319 = qprip * qform17 * (qpril - (qform15 + qform17 / 2)) / qpril
                        qrtq520 = qprip * qform17 * (qform15 + qform17 / 2) / qpril
                        qrtq500 = -qprip * qform17 * (qpril - (qform15 + qform17 / 2)) * (qform15 + qform17 / 2) / qpril / qpril / 2 _
                                * (qpril + (qpril - (qform15 + qform17 / 2)) - qform17 ^ 2 / 4 / (qform15 + qform17 / 2))
                        qrtq320 = qrtq319 - qrtq500 / qpril
                        qrtq522 = qrtq520 + qrtq500 / qpril

                        ' Three regions. Left of a the value is linear. Inside the load, P·(x -
                        ' a)²/2 is subtracted, because the bracketed term reduces to x - a. Past a
                        ' + w the value falls linearly to 0 at x = L. Continuing the example (a =
                        ' 0 and w = L = 4), the middle region is 5x - 4 - x², which gives 2.25 at
                        ' x = 2.5 and 0 at x = 4.
                        If qrtx <= qform15 Then
                            qrtq = qrtq500 + qrtq320 * qrtx + qrtq
                        End If
                        If qrtx > qform15 And qrtx < qform15 + qform17 Then
                            qrtq = qrtq320 * qrtx + qrtq500 - qprip * (qrtx - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2 + qrtq
                        End If
                        If qrtx >= qform15 + qform17 Then
                            qrtq402 = qform15 + qform17
                            qrtq2 = qrtq320 * qrtq402 + qrtq500 - qprip * (qrtq402 - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2
                            ' The linear tail is computed only when a + w differs from L, since
                            ' its divisor L - (a + w) would otherwise be zero.
                            If qpril - qrtq402 <> 0 Then qrtq = qrtq2 * (qpril - qrtx) / (qpril - qrtq402) + qrtq
                        End If

                        kesza = 1

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = qpril / 2
                                MS3.Col = 0
                                ' Distributed rows follow the point and moment rows in the table,
                                ' labelled P[q].
                                MS3.Row = iy + MS1.Rows - 2 + MS5.Rows - 2
                                MS3.Text = "P[q]" & Str(iy)
                                MS3.Col = 1

                                If qrtq05 <= qform15 Then
                                    qrtq5 = qrtq500 + qrtq320 * qrtq05
                                End If
                                If qrtq05 > qform15 And qrtq05 < qform15 + qform17 Then
                                    qrtq5 = qrtq320 * qrtq05 + qrtq500 - qprip * (qrtq05 - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2
                                End If
                                If qrtq05 >= qform15 + qform17 Then
                                    qrtq402 = qform15 + qform17
                                    qrtq2 = qrtq320 * qrtq402 + qrtq500 - qprip * (qrtq402 - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2

                                    qrtq5 = qrtq2 * (qpril - qrtq05) / (qpril - qrtq402)
                                End If
                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                MS3.Col = 2
                                ' For a distributed row, the nearer-end distance in the
                                ' coefficient is measured from the middle c = a + w/2, not from
                                ' the start.
                                If (qform15 + qform17 / 2) > qrtq05 Then
                                    qpri1 = qpril - (qform15 + qform17 / 2)
                                Else
                                    qpri1 = qform15 + qform17 / 2
                                End If

                                MS3.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                            End If
                        End If

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0
                                ' The left-end sum gets qrtq500, the row's value at x = 0.
                                qmaxleftall = qrtq500 + qrtq320 * qrtq05 + qmaxleftall
                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = qpril / 2
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy + MS1.Rows - 2 + MS5.Rows - 2
                                    Form4.MS4.Text = "P[q]" & Str(iy)
                                    Form4.MS4.Col = 1
                                    If qrtq05 <= qform15 Then
                                        qrtq5 = qrtq500 + qrtq320 * qrtq05
                                    End If
                                    If qrtq05 > qform15 And qrtq05 < qform15 + qform17 Then
                                        qrtq5 = qrtq320 * qrtq05 + qrtq500 - qprip * (qrtq05 - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2
                                    End If
                                    If qrtq05 >= qform15 + qform17 Then
                                        qrtq402 = qform15 + qform17
                                        qrtq2 = qrtq320 * qrtq402 + qrtq500 - qprip * (qrtq402 - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2
                                        qrtq5 = qrtq2 * (qpril - qrtq05) / (qpril - qrtq402)
                                    End If

                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    Form4.MS4.Col = 2
                                    If (qform15 + qform17 / 2) > qrtq05 Then
                                        qpri1 = qpril - (qform15 + qform17 / 2)
                                    Else
                                        qpri1 = qform15 + qform17 / 2
                                    End If
                                    Form4.MS4.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    qrtq05 = 0
                                    qmaxleft = qrtq500 + qrtq320 * qrtq05 + qmaxleft
                                    qmaxright = 0
                                End If
                            End If
                        End If

                    Next
                End If

                ' Moment rows under button 2 with button 4, with b = L - a. The value is
                ' -P/2·(3b²/L² - 1) at x = 0 and falls with slope -3P/(2L)·(1 - b²/L²) up to a.
                ' Past a it follows -3P/2·(1 - b²/L²)·(x/L - 1), which is 0 at x = L. Example: P =
                ' 10, L = 4 and a = 2 give 1.25 at x = 0, -4.375 just before a and 5.625 just
                ' after, a jump of 10.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then

                    For iy = 1 To MS5.Rows - 2
                        MS5.Row = iy
                        MS5.Col = 3
                        If MS5.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS5.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS5.Col = 2
                        qform15 = Val(MS5.Text)
                        MS5.Col = 1
                        qprip = Val(MS5.Text)

                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1

                        If qrtx <= qform15 Then
                            qrtq = -qprip / 2 * (3 * (qpril - qform15) ^ 2 / qpril ^ 2 - 1) _
                                    + qrtx * (-3 * qprip / 2 / qpril * (1 - (qpril - qform15) ^ 2 / qpril ^ 2)) + qrtq
                        Else
                            qrtq = -3 * qprip / 2 * (1 - (qpril - qform15) ^ 2 / qpril ^ 2) * (qrtx / qpril - 1) + qrtq
                        End If

                        kesza = 1

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = qpril / 2
                                MS3.Col = 0
                                MS3.Row = iy + MS1.Rows - 2
                                MS3.Text = "M" & Str(iy)
                                MS3.Col = 1
                                If qrtq05 <= qform15 Then
                                    qrtq5 = -qprip / 2 * (3 * (qpril - qform15) ^ 2 / qpril ^ 2 - 1) _
                                            + qrtq05 * (-3 * qprip / 2 / qpril * (1 - (qpril - qform15) ^ 2 / qpril ^ 2))
                                Else
                                    qrtq5 = -3 * qprip / 2 * (1 - (qpril - qform15) ^ 2 / qpril ^ 2) * (qrtq05 / qpril - 1)
                                End If

                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)

                                MS3.Col = 2
                                If qform15 > qrtq05 Then
                                    qpri1 = qpril - qform15
                                Else
                                    qpri1 = qform15
                                End If

                                MS3.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)

                            End If
                        End If

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0

                                ' With qrtq05 = 0 only the constant term is added to the left sum,
                                ' 1.25 in the example above.
                                qmaxleftall = -qprip / 2 * (3 * (qpril - qform15) ^ 2 / qpril ^ 2 - 1) _
                                                + qrtq05 * (-3 * qprip / 2 / qpril * (1 - (qpril - qform15) ^ 2 / qpril ^ 2)) + qmaxleftall

                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = qpril / 2
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy + MS1.Rows - 2
                                    Form4.MS4.Text = "M" & Str(iy)
                                    Form4.MS4.Col = 1

                                    If qrtq05 <= qform15 Then
                                        qrtq5 = -qprip / 2 * (3 * (qpril - qform15) ^ 2 / qpril ^ 2 - 1) _
                                                + qrtq05 * (-3 * qprip / 2 / qpril * (1 - (qpril - qform15) ^ 2 / qpril ^ 2))
                                    Else
                                        qrtq5 = -3 * qprip / 2 * (1 - (qpril - qform15) ^ 2 / qpril ^ 2) * (qrtq05 / qpril - 1)
                                    End If

                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)

                                    Form4.MS4.Col = 2

                                    If qform15 > qrtq05 Then
                                        qpri1 = qpril - qform15
                                    Else
                                        qpri1 = qform15
                                    End If
                                    Form4.MS4.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)

                                    qrtq05 = 0
                                    qmaxleft = -qprip / 2 * (3 * (qpril - qform15) ^ 2 / qpril ^ 2 - 1) _
                                                + qrtq05 * (-3 * qprip / 2 / qpril * (1 - (qpril - qform15) ^ 2 / qpril ^ 2)) + qmaxleft
                                    qmaxright = 0
                                End If
                            End If
                        End If

                    Next

                End If

                ' Button 2 with button 5: each MS1 row gives P·b²/L·((3a + b)·x/L² - a/L), minus
                ' P·(x - a) past the load, and is nonzero at both ends. Example: P = 10, L = 4, a
                ' = 1 and b = 3 give -5.625 at x = 0 and 28.125 - 30 = -1.875 at x = 4.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then

                    For iy = 1 To MS1.Rows - 2
                        MS1.Row = iy
                        MS1.Col = 3
                        If MS1.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS1.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If
                        MS1.Col = 2
                        qform15 = Val(MS1.Text)
                        MS1.Col = 1
                        qprip = Val(MS1.Text)

                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1

                        If qrtx <= qform15 Then
                            qrtq = qprip * (qpril - qform15) ^ 2 / qpril * _
                                    ((3 * qform15 + (qpril - qform15)) * qrtx / qpril ^ 2 - qform15 / qpril) + qrtq
                        Else
                            qrtq = qprip * (qpril - qform15) ^ 2 / qpril _
                                    * ((3 * qform15 + (qpril - qform15)) * qrtx / qpril ^ 2 - qform15 / qpril) - qprip * (qrtx - qform15) _
                                    + qrtq
                        End If
                        kesza = 1

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = qpril / 2
                                MS3.Col = 0
                                MS3.Row = iy
                                MS3.Text = "P" & Str(iy)
                                MS3.Col = 1

                                If qrtq05 <= qform15 Then
                                    qrtq5 = qprip * (qpril - qform15) ^ 2 / qpril * _
                                    ((3 * qform15 + (qpril - qform15)) * qrtq05 / qpril ^ 2 - qform15 / qpril)
                                Else
                                    qrtq5 = qprip * (qpril - qform15) ^ 2 / qpril _
                                    * ((3 * qform15 + (qpril - qform15)) * qrtq05 / qpril ^ 2 - qform15 / qpril) - qprip * (qrtq05 - qform15)
                                End If
                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                MS3.Col = 2
                                If qform15 > qrtq05 Then
                                    qpri1 = qpril - qform15
                                Else
                                    qpri1 = qform15
                                End If

                                MS3.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                            End If
                        End If

                        ' Both end values of the row are summed: first with qrtq05 = 0 into the
                        ' left sum, then with qrtq05 = L into the right sum.
                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0

                                qmaxleftall = qprip * (qpril - qform15) ^ 2 / qpril _
                                                  * ((3 * qform15 + (qpril - qform15)) * qrtq05 / qpril ^ 2 - qform15 / qpril) _
                                              + qmaxleftall

                                qrtq05 = qpril

                                qmaxrightall = qprip * (qpril - qform15) ^ 2 / qpril _
                                               * ((3 * qform15 + (qpril - qform15)) * qrtq05 / qpril ^ 2 - qform15 / qpril) _
                                               - qprip * (qrtq05 - qform15) + qmaxrightall
                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = qpril / 2
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy
                                    Form4.MS4.Text = "P" & Str(iy)
                                    Form4.MS4.Col = 1

                                    If qrtq05 <= qform15 Then
                                        qrtq5 = qprip * (qpril - qform15) ^ 2 / qpril * _
                                              ((3 * qform15 + (qpril - qform15)) * qrtq05 / qpril ^ 2 - qform15 / qpril)
                                    Else
                                        qrtq5 = qprip * (qpril - qform15) ^ 2 / qpril _
                                              * ((3 * qform15 + (qpril - qform15)) * qrtq05 / qpril ^ 2 - qform15 / qpril) _
                                              - qprip * (qrtq05 - qform15)
                                    End If
                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    Form4.MS4.Col = 2

                                    If qform15 > qrtq05 Then
                                        qpri1 = qpril - qform15
                                    Else
                                        qpri1 = qform15
                                    End If

                                    Form4.MS4.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If
                                    qrtq05 = 0
                                    qmaxleft = qprip * (qpril - qform15) ^ 2 / qpril * _
                                            ((3 * qform15 + (qpril - qform15)) * qrtq05 / qpril ^ 2 - qform15 / qpril) _
                                              + qmaxleft
                                    qrtq05 = qpril
                                    qmaxright = qprip * (qpril - qform15) ^ 2 / qpril * _
                                            ((3 * qform15 + (qpril - qform15)) * qrtq05 / qpril ^ 2 - qform15 / qpril) _
                                              - qprip * (qrtq05 - qform15) + qmaxright
                                End If
                            End If
                        End If

                    Next


                End If

                ' Distributed rows under button 2 with button 5. qrtqex1 = c and qrtqex2 = L - c;
                ' qrtq500 and qrtq521 are the values at x = 0 and at x = L. qrtq320 and qrtq522
                ' are the slopes of the outer straight parts, after the difference of the two end
                ' values is spread over L. Example: P = 2, a = 0 and w = L = 4 give both end
                ' values ≈ -2.667 and a middle law 4x - 2.667 - x², which is 1.333 at x = 2.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                    For iy = 1 To MS6.Rows - 2
                        MS6.Row = iy
                        MS6.Col = 4
                        If MS6.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS6.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS6.Col = 2
                        qform15 = Val(MS6.Text)
                        MS6.Col = 3
                        qform17 = Val(MS6.Text)
                        MS6.Col = 1
                        qprip = Val(MS6.Text)
                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1

                        qrtqex1 = qform15 + qform17 / 2
                        qrtqex2 = qpril - (qform15 + qform17 / 2)

                        qrtq319 = qprip * qform17 * (qpril - (qform15 + qform17 / 2)) / qpril
                        qrtq520 = -qprip * qform17 * (qform15 + qform17 / 2) / qpril
                        qrtq500 = -qprip * qform17 / qpril ^ 2 _
                               * (qrtqex1 * qrtqex2 ^ 2 - qform17 ^ 2 / 12 * (2 * qrtqex2 - qrtqex1))

                        qrtq521 = -qprip * qform17 / qpril ^ 2 _
                                * (qrtqex1 ^ 2 * qrtqex2 - qform17 ^ 2 / 12 * (2 * qrtqex1 - qrtqex2))
                        qrtq320 = qrtq319 - (qrtq500 - qrtq521) / qpril
                        qrtq522 = qrtq520 - (qrtq500 - qrtq521) / qpril
                        If qrtx <= qform15 Then
                            qrtq = qrtq500 + qrtq320 * qrtx + qrtq
                        End If
                        If qrtx > qform15 And qrtx < qform15 + qform17 Then
                            qrtq = qrtq320 * qrtx + qrtq500 - qprip * (qrtx - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2 + qrtq
                        End If
                        If qrtx >= qform15 + qform17 Then
                            ' Past the load, the value is measured back from the right end, so it
                            ' equals qrtq521 at x = L.
                            qrtq = qrtq521 - qrtq522 * (qpril - qrtx) + qrtq
                        End If
                        kesza = 1
                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = qpril / 2
                                MS3.Col = 0
                                MS3.Row = iy + MS1.Rows - 2 + MS5.Rows - 2
                                MS3.Text = "P[q]" & Str(iy)
                                MS3.Col = 1

                                If qrtq05 <= qform15 Then
                                    qrtq5 = qrtq500 + qrtq320 * qrtq05
                                End If
                                If qrtq05 > qform15 And qrtq05 < qform15 + qform17 Then
                                    qrtq5 = qrtq320 * qrtq05 + qrtq500 - qprip * (qrtq05 - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2
                                End If
                                If qrtq05 >= qform15 + qform17 Then
                                    qrtq5 = qrtq521 - qrtq522 * (qpril - qrtq05)
                                End If
                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                MS3.Col = 2

                                If qform15 + qform17 / 2 > qrtq05 Then
                                    qpri1 = qpril - (qform15 + qform17 / 2)
                                Else
                                    qpri1 = qform15 + qform17 / 2
                                End If

                                MS3.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                            End If
                        End If

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0
                                qmaxleftall = qrtq500 + qrtq320 * qrtq05 + qmaxleftall
                                qrtq05 = qpril
                                ' Both end values go into the all-load sums, evaluated at x = 0
                                ' and x = L.
                                qmaxrightall = qrtq521 - qrtq522 * (qpril - qrtq05) + qmaxrightall
                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = qpril / 2
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy
                                    Form4.MS4.Text = "P[q]" & Str(iy)
                                    Form4.MS4.Col = 1
                                    If qrtq05 <= qform15 Then
                                        qrtq5 = qrtq500 + qrtq320 * qrtq05
                                    End If
                                    If qrtq05 > qform15 And qrtq05 < qform15 + qform17 Then
                                        qrtq5 = qrtq320 * qrtq05 + qrtq500 - qprip * (qrtq05 - (qform15 + qform17 / 2) + 0.5 * qform17) ^ 2 / 2
                                    End If
                                    If qrtq05 >= qform15 + qform17 Then
                                        qrtq5 = qrtq521 - qrtq522 * (qpril - qrtq05)
                                    End If
                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    Form4.MS4.Col = 2

                                    If qform15 + qform17 / 2 > qrtq05 Then
                                        qpri1 = qpril - (qform15 + qform17 / 2)
                                    Else
                                        qpri1 = qform15 + qform17 / 2
                                    End If
                                    Form4.MS4.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    qrtq05 = 0
                                    qmaxleft = qrtq500 + qrtq320 * qrtq05 + qmaxleft

                                    qrtq05 = qpril
                                    qmaxright = qrtq521 - qrtq522 * (qpril - qrtq05) + qmaxright

                                End If
                            End If
                        End If

                    Next

                End If


                ' Moment rows under button 2 with button 5. Up to a the value is -P·b/L²·(6a·x/L -
                ' (2a - b)); past a it is P·a/L²·(6b·(L - x)/L - (2b - a)). Example: P = 10, L = 4
                ' and a = 1 give -1.875 at x = 0, -4.6875 just before a, 5.3125 just after, and
                ' -3.125 at x = 4.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                    For iy = 1 To MS5.Rows - 2
                        MS5.Row = iy
                        MS5.Col = 3

                        If MS5.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If

                        If MS5.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS5.Col = 2
                        qform15 = Val(MS5.Text)
                        MS5.Col = 1
                        qprip = Val(MS5.Text)

                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1

                        If qrtx <= qform15 Then
                            qrtq = -qprip * (qpril - qform15) / qpril ^ 2 _
                                    * (6 * qform15 * qrtx / qpril - (2 * qform15 - (qpril - qform15))) + qrtq
                        Else
                            qrtq = qprip * qform15 / qpril ^ 2 _
                                  * (6 * (qpril - qform15) * (qpril - qrtx) / qpril - (2 * (qpril - qform15) - qform15)) _
                                  + qrtq
                        End If

                        kesza = 1

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = qpril / 2
                                MS3.Col = 0
                                MS3.Row = iy + MS1.Rows - 2
                                MS3.Text = "M" & Str(iy)
                                MS3.Col = 1

                                If qrtq05 <= qform15 Then
                                    qrtq5 = -qprip * (qpril - qform15) / qpril ^ 2 _
                                     * (6 * qform15 * qrtq05 / qpril - (2 * qform15 - (qpril - qform15)))
                                Else
                                    qrtq5 = qprip * qform15 / qpril ^ 2 _
                                        * (6 * (qpril - qform15) * (qpril - qrtq05) / qpril - (2 * (qpril - qform15) - qform15))
                                End If
                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                MS3.Col = 2
                                If qform15 > qrtq05 Then
                                    qpri1 = qpril - qform15
                                Else
                                    qpri1 = qform15
                                End If

                                MS3.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                            End If
                        End If

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0

                                ' The left value adds P·b·(2a - b)/L² and the right value adds
                                ' -P·a·(2b - a)/L², because the x terms vanish at the two ends.
                                qmaxleftall = -qprip * (qpril - qform15) / qpril ^ 2 _
                                                  * _
                                                  (6 * qform15 * qrtq05 / qpril - (2 * qform15 - (qpril - qform15))) + qmaxleftall
                                qrtq05 = qpril

                                qmaxrightall = qprip * qform15 / qpril ^ 2 _
                                    * (6 * (qpril - qform15) * (qpril - qrtq05) / qpril - (2 * (qpril - qform15) - qform15)) _
                                    + qmaxrightall
                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = qpril / 2
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy + MS1.Rows - 2
                                    Form4.MS4.Text = "M" & Str(iy)
                                    Form4.MS4.Col = 1

                                    If qrtq05 <= qform15 Then
                                        qrtq5 = -qprip * (qpril - qform15) / qpril ^ 2 _
                                             * (6 * qform15 * qrtq05 / qpril - (2 * qform15 - (qpril - qform15)))
                                    Else
                                        qrtq5 = qprip * qform15 / qpril ^ 2 _
                                            * (6 * (qpril - qform15) * (qpril - qrtq05) / qpril - (2 * (qpril - qform15) - qform15))
                                    End If
                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If
                                    Form4.MS4.Col = 2

                                    If qform15 > qrtq05 Then
                                        qpri1 = qpril - qform15
                                    Else
                                        qpri1 = qform15
                                    End If
                                    Form4.MS4.Text = Format(1.0# / 8 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    qrtq05 = 0
                                    qmaxleft = -qprip * (qpril - qform15) / qpril ^ 2 _
                                                 * (6 * qform15 * qrtq05 / qpril - (2 * qform15 - (qpril - qform15))) _
                                                 + qmaxleft
                                    qrtq05 = qpril
                                    qmaxright = qprip * qform15 / qpril ^ 2 _
                                    * (6 * (qpril - qform15) * (qpril - qrtq05) / qpril - (2 * (qpril - qform15) - qform15)) _
                                    + qmaxright


                                End If
                            End If
                        End If

                    Next
                End If


                ' Button 2 with button 6: each MS1 row adds -P·(a - x) up to a and nothing beyond.
                ' With itrpro = 6 the sense is mirrored, and -P·(x - a) is added from a to the far
                ' end.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then

                    For iy = 1 To MS1.Rows - 2
                        MS1.Row = iy
                        MS1.Col = 3
                        If MS1.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If

                        If MS1.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS1.Col = 2
                        qform15 = Val(MS1.Text)
                        MS1.Col = 1
                        qprip = Val(MS1.Text)
                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1

                        If itrpro <> 6 Then
                            If qrtx <= qform15 Then
                                qrtq = -qprip * (qform15 - qrtx) + qrtq
                            End If
                        Else
                            If qrtx >= qform15 Then
                                qrtq = -qprip * (qrtx - qform15) + qrtq
                            End If
                        End If

                        kesza = 0

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0
                                MS3.Col = 0
                                MS3.Row = iy
                                MS3.Text = "P" & Str(iy)
                                MS3.Col = 1

                                If itrpro <> 6 Then
                                    ' Column 1 holds the value at the loaded end, -P·a, or -P·(L -
                                    ' a) when itrpro = 6. Column 2 holds d/(6L)·(3 - d/L), where d
                                    ' is that same distance. Example: L = 4 and d = 2 give
                                    ' 2/24·2.5 ≈ 0.20833.
                                    qrtq5 = -qprip * qform15
                                End If
                                If itrpro = 6 Then
                                    qrtq5 = -qprip * (qpril - qform15)
                                End If
                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                MS3.Col = 2
                                If itrpro <> 6 Then
                                    MS3.Text = Format(qform15 / 6 / qpril * (3 - qform15 / qpril), "0.0################")
                                End If
                                If itrpro = 6 Then
                                    MS3.Text = Format((qpril - qform15) / 6 / qpril * (3 - (qpril - qform15) / qpril), "0.0################")
                                End If

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                ' This button combination leaves the end sums at 0 for every row.
                                qmaxleft = 0
                                qmaxright = 0
                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = 0
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy
                                    Form4.MS4.Text = "P" & Str(iy)
                                    Form4.MS4.Col = 1
                                    If itrpro <> 6 Then
                                        qrtq5 = -qprip * qform15
                                    End If
                                    If itrpro = 6 Then
                                        qrtq5 = -qprip * (qpril - qform15)
                                    End If
                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If
                                    Form4.MS4.Col = 2
                                    If itrpro <> 6 Then
                                        Form4.MS4.Text = Format(qform15 / 6 / qpril * (3 - qform15 / qpril), "0.0################")
                                    End If
                                    If itrpro = 6 Then
                                        Form4.MS4.Text = Format((qpril - qform15) / 6 / qpril * (3 - (qpril - qform15) / qpril), "0.0################")
                                    End If

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    qmaxleft = 0
                                    qmaxright = 0
                                End If
                            End If
                        End If

                    Next

                End If


                ' Distributed rows under button 2 with button 6, with c = a + w/2. For itrpro
                ' other than 6, x up to a gets -P·w·(c - x), and positions inside the load get
                ' -P·(a + w - x)²/2. With itrpro = 6 the mirrored forms apply from a onward.
                ' Example: P = 2, a = 1 and w = 2 give -2·2·2 = -8 at x = 0.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then

                    For iy = 1 To MS6.Rows - 2
                        MS6.Row = iy
                        MS6.Col = 4
                        If MS6.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS6.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS6.Col = 2
                        qform15 = Val(MS6.Text)
                        MS6.Col = 3
                        qform17 = Val(MS6.Text)
                        MS6.Col = 1
                        qprip = Val(MS6.Text)
                        qrtx = (isq - 30) * qsc

                        If qrtx1 <> 0 Then qrtx = qrtx1

                        If itrpro <> 6 Then
                            If qrtx <= qform15 Then
                                qrtq = -(qform15 + qform17 / 2 - qrtx) * qprip * qform17 + qrtq
                            End If
                            If qrtx > qform15 And qrtx < qform15 + qform17 Then
                                qrtq = -(qform15 + qform17 - qrtx) / 2 * qprip * (qform15 + qform17 - qrtx) + qrtq
                            End If
                        Else
                            If qrtx >= qform15 + qform17 Then
                                qrtq = (qform15 + qform17 / 2 - qrtx) * qprip * qform17 + qrtq
                            End If
                            If qrtx > qform15 And qrtx < qform15 + qform17 Then
                                qrtq = -(qrtx - qform15) / 2 * qprip * (qrtx - qform15) + qrtq
                            End If
                        End If

                        kesza = 0

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0
                                MS3.Col = 0
                                MS3.Row = iy + MS1.Rows - 2 + MS5.Rows - 2
                                MS3.Text = "P[q]" & Str(iy)
                                MS3.Col = 1

                                ' The table value is taken at x = 0, or at x = L when itrpro = 6,
                                ' matching the mirrored laws above.
                                If itrpro <> 6 Then qrtq5 = -(qform15 + qform17 / 2 - qrtq05) * qprip * qform17
                                If itrpro = 6 Then
                                    qrtq05 = qpril
                                    qrtq5 = (qform15 + qform17 / 2 - qrtq05) * qprip * qform17
                                End If
                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)

                                MS3.Col = 2

                                If itrpro <> 6 Then
                                    MS3.Text = Format((qform15 + qform17 / 2) / 6 / qpril * (3 - (qform15 + qform17 / 2) / qpril), "0.0################")
                                End If
                                If itrpro = 6 Then
                                    MS3.Text = Format((qpril - (qform15 + qform17 / 2)) / 6 / qpril * (3 - (qpril - (qform15 + qform17 / 2)) / qpril), "0.0################")
                                End If
                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then
                                    MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                                End If

                                qmaxleft = 0
                                qmaxright = 0
                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = 0
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy
                                    Form4.MS4.Text = "P[q]" & Str(iy)
                                    Form4.MS4.Col = 1
                                    If itrpro <> 6 Then qrtq5 = -(qform15 + qform17 / 2 - qrtq05) * qprip * qform17
                                    If itrpro = 6 Then
                                        qrtq05 = qpril
                                        qrtq5 = (qform15 + qform17 / 2 - qrtq05) * qprip * qform17
                                    End If
                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If
                                    Form4.MS4.Col = 2

                                    If itrpro <> 6 Then
                                        Form4.MS4.Text = Format((qform15 + qform17 / 2) / 6 / qpril * (3 - (qform15 + qform17 / 2) / qpril), "0.0################")
                                    End If
                                    If itrpro = 6 Then
                                        Form4.MS4.Text = Format((qpril - (qform15 + qform17 / 2)) / 6 / qpril * (3 - (qpril - (qform15 + qform17 / 2)) / qpril), "0.0################")
                                    End If
                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then
                                        Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                                    End If

                                    qmaxleft = 0
                                    qmaxright = 0

                                End If
                            End If
                        End If

                    Next

                End If

                ' Moment rows under button 2 with button 6 add a constant: -P left of a, or +P
                ' right of a when itrpro = 6.
                If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                    For iy = 1 To MS5.Rows - 2
                        MS5.Row = iy
                        MS5.Col = 3
                        If MS5.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS5.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS5.Col = 2
                        qform15 = Val(MS5.Text)
                        MS5.Col = 1
                        qprip = Val(MS5.Text)

                        qrtx = (isq - 30) * qsc
                        If qrtx1 <> 0 Then qrtx = qrtx1

                        If itrpro <> 6 Then
                            If qrtx <= qform15 Then qrtq = -qprip + qrtq
                        Else
                            If qrtx >= qform15 Then qrtq = qprip + qrtq
                        End If
                        kesza = 0

                        If kraspr = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                                qrtq05 = 0
                                MS3.Col = 0
                                MS3.Row = iy + MS1.Rows - 2
                                MS3.Text = "P" & Str(iy)
                                MS3.Col = 1
                                If itrpro <> 6 Then
                                    qrtq5 = -qprip
                                End If
                                If itrpro = 6 Then
                                    qrtq5 = qprip
                                End If

                                MS3.Text = Format(qrtq5 + qform16, "0.0#####")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)

                                MS3.Col = 2

                                MS3.Text = Format(qform15 / 6 / qpril * (3 - qform15 / qpril), "0.0################")

                                ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)
                                If ipoiskt > 0 Then MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)

                                qmaxleft = 0
                                qmaxright = 0

                            End If
                        End If

                        If kraspr1 = 0 And qmtrans_tm = 0 Then
                            If Ch3.Checked = True And Ch4.Checked = False Then
                                If irisq <> 2 Then
                                    qrtq05 = 0
                                    Form4.MS4.Col = 0
                                    Form4.MS4.Row = iy + MS1.Rows - 2
                                    Form4.MS4.Text = "P" & Str(iy)
                                    Form4.MS4.Col = 1
                                    If itrpro <> 6 Then
                                        qrtq5 = -qprip
                                    End If
                                    If itrpro = 6 Then
                                        qrtq5 = qprip
                                    End If

                                    Form4.MS4.Text = Format(qrtq5 + qform16, "0.0#####")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)

                                    Form4.MS4.Col = 2

                                    Form4.MS4.Text = Format(qform15 / 6 / qpril * (3 - qform15 / qpril), "0.0################")

                                    ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                                    If ipoiskt > 0 Then Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)

                                    qmaxleft = 0
                                    qmaxright = 0
                                End If
                            End If
                        End If

                    Next

                End If

                ' For itrpro other than 0, 6 and 12, a straight line from qmsle at x = 0 to qmspr
                ' at x = L is added to the point value, and the same line evaluated at L/2 is
                ' added to qrtqf. Single-position mode uses qrtx instead of the column. Example:
                ' qmsle = -2, qmspr = 4, L = 6 and x = 3 give -2 + 6·0.5 = 1.
                If itrpro <> 0 And itrpro <> 6 And itrpro <> 12 Then

                    If qmtrans_tm <> 0 Then
                        qrtx5x = qrtx
                    Else
                        qrtx5x = (isq - 30) * qsc
                    End If

                    If Combo6.SelectedIndex = 0 And qmspr <> 0 And Check2(3).Checked = False Then
                        ' For itrpro = 7 with button 2, Combo6 index 0, a nonzero qmspr and
                        ' Check2(3) unchecked, the left end is taken as -qmspr/2, so the line runs
                        ' from -qmspr/2 to qmspr; the double minus adds qmspr/2. Example: qmspr =
                        ' 4, L = 5 and x = 2 give -2 + 6·0.4 = 0.4.
                        If (itrpro = 7) And _Toolbar3_Button2.Checked = True Then

                            qrtq = qrtq - qmspr / 2 + (qmspr - -qmspr / 2) * qrtx5x / qpril
                            qrtqf = qrtqf - qmspr / 2 + (qmspr - -qmspr / 2) * (qpril / 2) / qpril
                        Else
                            qrtq = qrtq + qmsle + (qmspr - qmsle) * qrtx5x / qpril
                            qrtqf = qrtqf + qmsle + (qmspr - qmsle) * (qpril / 2) / qpril
                        End If
                    Else
                        qrtq = qrtq + qmsle + (qmspr - qmsle) * qrtx5x / qpril
                        qrtqf = qrtqf + qmsle + (qmspr - qmsle) * (qpril / 2) / qpril
                    End If

                End If

                ' qrtmmax keeps the largest magnitude of the pass, which later sets the vertical
                ' scale.
                If Math.Abs(qrtq) > qrtmmax Then qrtmmax = Math.Abs(qrtq)

                ' Single-position mode ends here: the value replaces qmtrans_tm unless ipodp = 1,
                ' and l18 skips the drawing, the tables and all end bookkeeping. A result of
                ' exactly 0 leaves qmtrans_tm at 0.
                If qmtrans_tm <> 0 Then
                    If ipodp <> 1 Then
                        qmtrans_tm = qrtq
                    End If
                    GoTo l18
                End If

                ' In area mode the diagram is integrated with the trapezoid rule, with positive
                ' and negative parts kept separate. qplm and qplm_m collect areas, and jpri and
                ' jpri_m collect first moments about x = 0, in the first pass; the *_all fields
                ' collect them in the second. Example: a previous point at x = 1 with value 2 and
                ' a current point at x = 2 with value 4 add 1·(2 + 4)/2 = 3 to the area and 1.5·3
                ' = 4.5 to the moment.
                If ipodp = 1 And irisq = 1 Then
                    If qrtq > 0 Or (qrtq = 0 And qplmp > 0) Then
                        qplm = qplm + (qrtx - qrtxp) * (qplmp + qrtq) / 2
                        jpri = jpri + (qrtx + qrtxp) / 2 * ((qrtx - qrtxp) * (qplmp + qrtq) / 2)
                        qrtxp = qrtx
                        qplmp = qrtq
                        ' Zeroing the other sign's previous value makes that part's next strip
                        ' start from the axis after a sign change.
                        qplmp_m = 0
                    End If

                    If qrtq < 0 Or (qrtq = 0 And qplmp_m < 0) Then
                        qplm_m = qplm_m + (qrtx - qrtxp) * (qplmp_m + qrtq) / 2
                        jpri_m = jpri_m + (qrtx + qrtxp) / 2 * ((qrtx - qrtxp) * (qplmp_m + qrtq) / 2)
                        qrtxp = qrtx
                        qplmp_m = qrtq
                        qplmp = 0
                    End If
                End If

                If ipodp = 1 And irisq = 2 Then
                    If qrtq > 0 Or (qrtq = 0 And qplmp > 0) Then
                        qplm_all = qplm_all + (qrtx - qrtxp) * (qplmp + qrtq) / 2
                        jpri_all = jpri_all + (qrtx + qrtxp) / 2 * ((qrtx - qrtxp) * (qplmp + qrtq) / 2)
                        qrtxp = qrtx
                        qplmp = qrtq
                        qplmp_m = 0
                    End If

                    If qrtq < 0 Or (qrtq = 0 And qplmp_m < 0) Then
                        qplm_all_m = qplm_all_m + (qrtx - qrtxp) * (qplmp_m + qrtq) / 2
                        jpri_all_m = jpri_all_m + (qrtx + qrtxp) / 2 * ((qrtx - qrtxp) * (qplmp_m + qrtq) / 2)
                        qrtxp = qrtx
                        qplmp_m = qrtq
                        qplmp = 0
                    End If
                End If


                ' The distributed-load row is filled once, at the end of the first iteration that
                ' meets the table condition. Column 1 gets qrtqf, and column 2 gets 5/48 or 1/4 as
                ' a decimal when sqrtqf holds that text; otherwise nothing is written there.
                ' kraspr = 1, set here, is what stops the load rows above from being rewritten in
                ' later iterations and in the second pass.
                If kraspr = 0 Then
                    If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                        MS3.Row = MS3.Rows - 1
                        MS3.Col = 0

                        MS3.Text = "q (распред.)"
                        MS3.Col = 1

                        MS3.Text = Format(qrtqf, "0.0000##")
                        kraspr = 1
                        ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)

                        If ipoiskt > 0 Then
                            MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                        End If

                        MS3.Col = 2

                        If sqrtqf = "5/48" Then
                            MS3.Text = Format(5.0# / 48, "0.0################")
                        End If

                        If sqrtqf = "1/4" Then
                            MS3.Text = Format(1.0# / 4, "0.0################")
                        End If

                        ipoiskt = InStr(1, MS3.Text, ",", CompareMethod.Text)

                        If ipoiskt > 0 Then
                            MS3.Text = Microsoft.VisualBasic.Left(MS3.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(MS3.Text, Len(MS3.Text) - ipoiskt)
                        End If

                        ' For a nonzero itrpro the all-load end sums are replaced by the negated
                        ' qmsle and qmspr, discarding the row contributions added in this
                        ' iteration.
                        If itrpro <> 0 Then
                            qmaxleftall = -qmsle
                            qmaxrightall = -qmspr
                        End If

                    End If
                End If

                ' Same distributed-load row for Form4.MS4, limited to the Ch3-only first pass and
                ' guarded by kraspr1.
                If kraspr1 = 0 Then
                    If Ch3.Checked = True And Ch4.Checked = False Then
                        If irisq <> 2 Then
                            Form4.MS4.Row = Form4.MS4.Rows - 1
                            Form4.MS4.Col = 0
                            Form4.MS4.Text = "q (распред.)"
                            Form4.MS4.Col = 1

                            Form4.MS4.Text = Format(qrtqf, "0.0000##")
                            kraspr1 = 1
                            ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)

                            If ipoiskt > 0 Then
                                Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                            End If

                            Form4.MS4.Col = 2

                            If sqrtqf = "5/48" Then
                                Form4.MS4.Text = Format(5.0# / 48, "0.0################")
                            End If

                            If sqrtqf = "1/4" Then
                                Form4.MS4.Text = Format(1.0# / 4, "0.0################")
                            End If

                            ipoiskt = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)

                            If ipoiskt > 0 Then
                                Form4.MS4.Text = Microsoft.VisualBasic.Left(Form4.MS4.Text, ipoiskt - 1) & "." & Microsoft.VisualBasic.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - ipoiskt)
                            End If

                            If itrpro <> 0 Then
                                qmaxleft = -qmsle
                                qmaxright = -qmspr
                            End If
                        End If
                    End If
                End If

                ' A forced position is cleared after use for special positions, qzzp 2 and above.
                ' For qzzp = 1 it is kept, and the crossing search that follows replaces it with
                ' the position just after the load.
                If qzzp >= 2 And qrtx1 <> 0 Then
                    qrtx1 = 0
                End If

                ' Points and connecting lines use the OLE colour &HC00000. Labels drawn later
                ' switch ForeColor back to black.
                p4.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC00000)
                pen1.Color = System.Drawing.ColorTranslator.FromOle(&HC00000)

                ' Points are drawn only once the scale is known, with iop7 = 0 and in the first
                ' pass. The screen x places the current segment after the earlier ones at the
                ' whole-drawing scale. The screen y is the axis plus qrtq·visotaZ, so positive
                ' values are drawn below the axis. Example: qrtx5dsv = 4, qsc51 = 0.02, qsc = 0.01
                ' and isq = 130 give x = 30 + 200 + 50 = 280.
                If visotaZ <> -1 And iop7 = 0 Then
                    ' ktip = 1 draws a filled circle of diameter ktid at every nonzero value and
                    ' joins it to the previous point. At the first and last columns a line from
                    ' the axis closes the outline.
                    If ktip = 1 Then
                        If irisq = 1 Then
                            q = 30 + qrtx5dsv / qsc51 + (isq - 30) * qsc / qsc51 ' центр кружочка
                            If qrtq <> 0 Then
                                p3z = CInt(q)
                                p3z1 = CInt(xnr / 2 + qrtq * visotaZ)

                                Graf4.DrawEllipse(pen1, CInt(p3z - ktid / 2), CInt(p3z1 - ktid / 2), ktid, ktid)

                                ' The brush is created with one colour, set to the diagram colour
                                ' before use, and disposed right after the fill.
                                Dim solidbrush4 As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0))
                                solidbrush4.Color = System.Drawing.ColorTranslator.FromOle(&HC00000)
                                Graf4.FillEllipse(solidbrush4, CInt(p3z - ktid / 2), CInt(p3z1 - ktid / 2), ktid, ktid)
                                solidbrush4.Dispose()

                            End If

                            If isq = 30 Then
                                p3z = CInt(q)
                                p3z1 = CInt(xnr / 2 + qrtq * visotaZ)
                                Graf4.DrawLine(pen1, CInt(q), CInt(xnr / 2), p3z, p3z1)
                            End If

                            If isq = ynr - 30 Then
                                p3z = CInt(q)
                                p3z1 = CInt(xnr / 2 + qrtq * visotaZ)
                                Graf4.DrawLine(pen1, CInt(q), CInt(xnr / 2), p3z, p3z1)
                            End If
                            If isq <> 30 Then
                                p3z = CInt(q)
                                p3z1 = CInt(xnr / 2 + qrtq * visotaZ)
                                Graf4.DrawLine(pen1, CInt(pred1), CInt(pred2), p3z, p3z1)
                            End If
                        End If
                        ' The previous point is updated for every column, so the next segment
                        ' starts here.
                        pred1 = CShort(q)
                        pred2 = CShort(xnr / 2 + qrtq * visotaZ)

                    End If

                    ' ktip = 2 draws a hatch line from the axis at every column and joins the
                    ' tips. When qzzp = 22, the moment-crossing case, the new tip reuses the
                    ' previous x, so the jump at a moment is drawn as a vertical line.
                    If ktip = 2 Then
                        If irisq = 1 Then
                            q = 30 + qrtx5dsv / qsc51 + (isq - 30) * qsc / qsc51 ' центр кружочка

                            p3z = CInt(q)
                            p3z1 = CInt(xnr / 2 + qrtq * visotaZ)
                            Graf4.DrawLine(pen1, CInt(q), CInt(xnr / 2), p3z, p3z1)

                            If isq = 30 Then
                                p3z = CInt(q)
                                p3z1 = CInt(xnr / 2 + qrtq * visotaZ)
                                Graf4.DrawLine(pen1, CInt(q), CInt(xnr / 2), p3z, p3z1)
                            End If
                            If isq = ynr - 30 Then

                                p3z = CInt(q)
                                p3z1 = CInt(xnr / 2 + qrtq * visotaZ)
                                Graf4.DrawLine(pen1, CInt(q), CInt(xnr / 2), p3z, p3z1)
                            End If
                            If isq <> 30 Then
                                p3z = CInt(q)
                                p3z1 = CInt(xnr / 2 + qrtq * visotaZ)
                                If qzzp = 22 Then p3z = pred1
                                Graf4.DrawLine(pen1, CInt(pred1), CInt(pred2), p3z, p3z1)
                            End If
                        End If
                        ' pred1 takes p3z after the possible reuse above, so a vertical jump
                        ' leaves the next segment starting at that same x.
                        pred1 = CShort(p3z)
                        pred2 = CShort(xnr / 2 + qrtq * visotaZ)

                    End If

                End If

                ' iop7 other than 0 skips every text label but still records the extremes at label
                ' 70.
                If iop7 <> 0 Then GoTo 70

                p4.ForeColor = System.Drawing.Color.Black

                ' A negative value at the first column is labelled 15 pixels above its point. For
                ' itrpro above 6 this label is skipped, except for itrpro = 7 with Check2(2),
                ' whose empty branch falls through to the label.
                If isq = 30 And visotaZ <> -1 And qrtq < 0 Then
                    If itrpro = 7 And Check2(2).Checked = True Then
                    ElseIf itrpro > 6 And isq = 30 Then
                        GoTo 971
                    End If
                    p3z1 = p3z1 - 15
                    If irisq = 1 Then Graf4.DrawString(Format(qrtq, stoze), graph5, Brushes.Black, p3z, p3z1)
                End If
971:            If isq = 30 And visotaZ <> -1 And qrtq > 0 Then
                    ' Positive values are not labelled at each point. The largest one seen in the
                    ' first pass is kept, with its position and screen point, in qform12, qform13,
                    ' qform14 and qform18, and is labelled once after both passes.
                    If itrpro = 7 And Check2(2).Checked = True Then
                    ElseIf itrpro > 6 And isq = 30 Then
                        GoTo 972
                    End If
                    p3z1 = p3z1 + 5
                    If irisq = 1 Then
                        If qform12 < qrtq Then
                            qform12 = qrtq
                            qform13 = qrtx
                            qform14 = p3z
                            qform18 = p3z1
                        End If
                    End If
                End If

972:            If (qzzp = 2 Or isq = ynr - 30 Or qzzp = 22) And visotaZ <> -1 And qrtq < 0 Then
                    ' At a load crossing (qzzp 2 or 22) and at the last column, a negative value
                    ' gets a label shifted 3 pixels left and 15 pixels up.
                    p3z = p3z - 3
                    p3z1 = p3z1 - 15
                    If irisq = 1 Then Graf4.DrawString(Format(qrtq, stoze), graph5, Brushes.Black, p3z, p3z1)
                End If

                If (qzzp = 2 Or isq = ynr - 30 Or qzzp = 22) And visotaZ <> -1 And qrtq > 0 Then
                    p3z1 = p3z1 + 5
                    If irisq = 1 Then
                        If qform12 < qrtq Then
                            qform12 = qrtq
                            qform13 = qrtx
                            qform14 = p3z
                            qform18 = p3z1
                        End If
                    End If
                End If

                ' At special positions (qzzp 3 to 10, 33 or 333), a positive value becomes a
                ' candidate for the maximum label, offset 4 pixels down.
                If ((qzzp >= 3 And qzzp <= 10) Or qzzp = 33 Or qzzp = 333) And visotaZ <> -1 And qrtq > 0 Then
                    p3z1 = p3z1 + 4
                    If irisq = 1 Then
                        If qform12 < qrtq Then
                            qform12 = qrtq
                            qform13 = qrtx
                            qform14 = p3z
                            qform18 = p3z1
                        End If
                    End If
                End If

                ' qzzp = 44 records a candidate whenever Text1(3) plus Text1(7) is positive,
                ' whatever the value's sign; the qform12 < qrtq test still lets only a larger
                ' value replace the candidate.
                If qzzp = 44 And visotaZ <> -1 And Val(Text1(3).Text) + Val(Text1(7).Text) > 0 Then
                    p3z1 = p3z1 + 2
                    If irisq = 1 Then
                        If qform12 < qrtq Then
                            qform12 = qrtq
                            qform13 = qrtx
                            qform14 = p3z
                            qform18 = p3z1
                        End If
                    End If
                End If


                ' A negative value at a special position is labelled 2 pixels left and 20 pixels
                ' up.
                If ((qzzp >= 3 And qzzp <= 10) Or qzzp = 33 Or qzzp = 333) And visotaZ <> -1 And qrtq < 0 Then
                    p3z = p3z - 2
                    p3z1 = p3z1 - 20
                    If irisq = 1 Then Graf4.DrawString(Format(qrtq, stoze), graph5, Brushes.Black, p3z, p3z1)
                End If

70:             If visotaZ <> -1 And qrtq < 0 Then
                    ' qrmmax1 and qrmmax2 hold the most negative value and its position, and
                    ' qrmmax3 and qrmmax4 the most positive. Copies per segment go to qrmmaxi(imi,
                    ' 1 to 4), where imi comes from itrpro1 in area mode and from itrpro
                    ' otherwise; an index of 0 stores nothing.
                    If qrmmax1 > qrtq Then
                        qrmmax1 = qrtq
                        qrmmax2 = qrtx
                        If irisq = 1 Then
                            qform3 = p3z
                            qform6 = p3z1
                        End If

                        If ipodp = 1 Then
                            imi = itrpro1
                        Else
                            imi = itrpro
                        End If
                        If imi <> 0 Then
                            qrmmaxi(imi, 1) = qrtq
                            qrmmaxi(imi, 2) = qrtx
                        End If
                    End If
                End If

                If visotaZ <> -1 And qrtq > 0 Then
                    If qrmmax3 < qrtq Then
                        qrmmax3 = qrtq
                        qrmmax4 = qrtx
                        If irisq = 1 Then
                            If qform12 < qrmmax3 Then
                                qform12 = qrmmax3 ' max положительной эпюры
                                qform13 = qrtx ' координата
                                qform14 = p3z ' эксрем
                                qform18 = p3z1 ' точек
                            End If
                        End If

                        If ipodp = 1 Then
                            imi = itrpro1
                        Else
                            imi = itrpro
                        End If
                        If imi <> 0 Then

                            qrmmaxi(imi, 3) = qrtq
                            qrmmaxi(imi, 4) = qrtx
                        End If
                    End If
                End If

                ' The extremes times 100000 are stored as qrmmaxcrc1 and qrmmaxcrc2 in the first
                ' pass, or qrmmaxcrc1_ and qrmmaxcrc2_ in the second, and copied to qrmmaxi
                ' columns 5 and 6 or 11 and 12. They are rewritten at every column, so each pass
                ' ends with its final extremes.
                If irisq = 1 Then
                    qrmmaxcrc1 = qrmmax1 * 100000
                    qrmmaxcrc2 = qrmmax3 * 100000

                    If itrpro > 0 Then
                        qrmmaxi(itrpro, 5) = qrmmaxcrc1
                        qrmmaxi(itrpro, 6) = qrmmaxcrc2
                    End If
                End If

                If irisq = 2 Then
                    qrmmaxcrc1_ = qrmmax1 * 100000
                    qrmmaxcrc2_ = qrmmax3 * 100000

                    If itrpro > 0 Then
                        qrmmaxi(itrpro, 11) = qrmmaxcrc1_
                        qrmmaxi(itrpro, 12) = qrmmaxcrc2_
                    End If
                End If


                ' After a forced special position, qzzp names the check that produced it. The jump
                ' resumes the chain at the check after that one, so the same position is not
                ' forced twice while the later checks still run for this column. Example: the
                ' mid-length sample sets qzzp = 3 and resumes at label 8. qzzp values 1, 2 and 22
                ' fall through to the crossing search.
                If qzzp = 3 Then qzzp = 0 : GoTo 8
                If qzzp = 33 Then qzzp = 0 : GoTo 9
                If qzzp = 333 Then qzzp = 0 : GoTo 10
                If qzzp = 4 Then qzzp = 0 : GoTo 44
                If qzzp = 44 Then qzzp = 0 : GoTo 40
                If qzzp = 5 Then qzzp = 0 : GoTo 5
                If qzzp = 6 Then qzzp = 0 : GoTo 6
                If qzzp = 7 Then qzzp = 0 : GoTo 7
                If qzzp = 8 Then qzzp = 0 : GoTo 88
                If qzzp = 9 Then qzzp = 0 : GoTo 99
                If qzzp = 10 Then qzzp = 0 : GoTo 110
                qzzp = 0

                ' Crossing search, skipped once the end column has been forced (ik = 1). For each
                ' included MS1 row, if the load position a lies strictly between this column and
                ' the next, or exactly at this column, the sweep moves to the column just before a
                ' and evaluates at a - 0.001 (qzzp = 1). On the next visit the same test finds isq
                ' at that column and moves on to a/qsc + 31, evaluating at a + 0.001 (qzzp = 2).
                If ik <> 1 Then

                    For iy = 1 To MS1.Rows - 2
                        MS1.Row = iy
                        MS1.Col = 3

                        If MS1.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If
                        If MS1.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If

                        MS1.Col = 2

                        If ((isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc > Val(MS1.Text) And ((isq - 30) * qsc) < Val(MS1.Text)) _
                            Or ((isq - 30) * qsc = Val(MS1.Text)) Then
                            ' Example: qsc = 0.01 and a = 2.005 give the before-column Fix(229.5)
                            ' = 229, evaluated at x = 2.004; the after-sample is then taken at x =
                            ' 2.006. If a + 0.001 exceeds L, the after-sample is dropped and the
                            ' search over MS1 stops.
                            If isq = Fix(Val(MS1.Text) / qsc + 30 - 1) Then
                                isq = Val(MS1.Text) / qsc + 30 + 1
                                qzzp = 2
                                qrtx1 = Val(MS1.Text) + 0.001
                                If qrtx1 > qpril Then
                                    qzzp = 0
                                    qrtx1 = 0
                                    Exit For
                                End If

                                GoTo 4
                            End If

                            isq = Fix(Val(MS1.Text) / qsc + 30 - 1)
                            qrtx1 = Val(MS1.Text) - 0.001

                            If qrtx1 + 0.002 > qpril Then
                                qrtx = qpril
                            End If
                            qzzp = 1
                            GoTo 4
                        End If
                    Next iy

                    ' Same search for moment rows, using qzzp = 22 for both samples. That value
                    ' also clears qrtx1 after each sample and makes the ktip = 2 drawing show the
                    ' jump as a vertical line.
                    For iy = 1 To MS5.Rows - 2
                        MS5.Row = iy
                        MS5.Col = 3

                        If MS5.Text = "0" And irisq = 1 Then
                            If Not Ch3.Checked Then Continue For
                        End If

                        If MS5.Text = "1" And irisq = 1 Then
                            If Not Ch4.Checked Then Continue For
                        End If
                        MS5.Col = 2

                        If ((isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc > Val(MS5.Text) And ((isq - 30) * qsc) < Val(MS5.Text)) _
                              Or ((isq - 30) * qsc = Val(MS5.Text)) Then
                            If isq = Fix(Val(MS5.Text) / qsc + 30 - 1) Then
                                isq = Val(MS5.Text) / qsc + 30 + 1
                                qzzp = 22
                                qrtx1 = Val(MS5.Text) + 0.001
                                If qrtx1 > qpril Then
                                    qzzp = 0
                                    qrtx1 = 0
                                    Exit For
                                End If

                                GoTo 4
                            End If

                            isq = Fix(Val(MS5.Text) / qsc + 30 - 1)
                            qrtx1 = Val(MS5.Text) - 0.001

                            If qrtx1 + 0.002 > qpril Then
                                qrtx = qpril
                            End If
                            qzzp = 22
                            GoTo 4
                        End If

                    Next iy
                End If

                ' qprip is reused as a total of the relevant load fields, to decide whether the
                ' mid-length sample is needed. Which fields count follows the same Ch3, Ch4 and
                ' pass selection as the rows, and the psv result qrtqsv is part of the total.
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                    qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text) + Val(Text1(3).Text) + Val(Text1(7).Text)
                End If

                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                    qprip = Val(Text10.Text) + qrtqsv + Val(Text1(3).Text)
                End If

                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                    qprip = Val(Text100.Text) + Val(Text1(7).Text)
                End If

                ' Under button 1 with button 4, or button 2 with button 5, and with a positive
                ' total, a sample is forced at exactly L/2 (qzzp = 3). This happens when the next
                ' step would cross L/2 or the column already sits on its rounded-down pixel.
                If (_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True _
                   Or _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True) _
                   And qprip > 0 Then

                    If ((isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc > qpril / 2 And ((isq - 30) * qsc < qpril / 2)) _
                       Or (isq = Fix(qpril / 2 / qsc + 30)) Then
                        isq = Fix(qpril / 2 / qsc + 30)
                        qrtx1 = qpril / 2
                        qzzp = 3
                        GoTo 4
                    End If
                End If
8:              If (_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Or _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True) _
                        And qprip > 0 And itrpro > 6 And itrpro < 12 Then

                    ' For itrpro 7 to 11, a further position q1 is computed: (qrmax(itrpro, 1) +
                    ' (qmspr - qmsle)/L) divided by |qrmax(itrpro, 1)| + |qrmax(itrpro, 2)|, then
                    ' multiplied by L. qrmax is not set in this routine. A position whose pixel
                    ' lies outside 30 to ynr - 30 skips ahead to label 9.
                    q1 = (qmspr - qmsle) / qpril

                    q1 = (qrmax(itrpro, 1) + q1) / (Math.Abs(qrmax(itrpro, 1)) + Math.Abs(qrmax(itrpro, 2))) * qpril

                    If ((isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc > q1 And ((isq - 30) * qsc < q1)) _
                        Or (isq = Fix(q1 / qsc + 30)) Then
                        imz = Fix(q1 / qsc + 30)
                        If imz > ynr - 30 Or imz < 30 Then
                            GoTo 9
                        End If
                        isq = Fix(q1 / qsc + 30)
                        qrtx1 = q1
                        qzzp = 33
                        GoTo 4
                    End If
                End If
9:              If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True And qprip > 0 Then
                    ' Button 2 with button 4 adds forced samples at 0.585·L (qzzp = 44) and, from
                    ' label 40, at 0.625·L (qzzp = 4). Each is taken when the next step would
                    ' cross the position or the column equals its rounded-down pixel.
                    q1 = (isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc
                    q11 = 0.585 * qpril
                    q2 = (isq - 30) * qsc
                    q3 = Fix(0.585 * qpril / qsc + 30)
                    If (q1 > q11 And q2 < q11) Or isq = q3 Then
                        isq = Fix(0.585 * qpril / qsc + 30)
                        qrtx1 = 0.585 * qpril
                        qzzp = 44
                        GoTo 4
                    End If
                End If

40:             If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True And qprip > 0 Then
                    q1 = (isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc
                    q11 = 0.625 * qpril
                    q2 = (isq - 30) * qsc
                    q3 = Fix(0.625 * qpril / qsc + 30)
                    If (q1 > q11 And q2 < q11) Or isq = q3 Then
                        isq = Fix(0.625 * qpril / qsc + 30)
                        qrtx1 = 0.625 * qpril
                        qzzp = 4
                        GoTo 4
                    End If
                End If

44:             If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True And qprip > 0 And qprip > 0 And _
                    itrpro = 7 Then

                    ' For itrpro = 7, under the same conditions as the modified end-moment line,
                    ' q1 is computed as at label 8 but with (qmspr + qmspr/2)/L, and is forced
                    ' with qzzp = 333 when it falls within the drawing.
                    If Combo6.SelectedIndex = 0 And qmspr <> 0 And Check2(3).Checked = False Then

                        If (itrpro = 7) Then

                            q1 = (qmspr - -qmspr / 2) / qpril
                            q1 = (qrmax(itrpro, 1) + q1) / (Math.Abs(qrmax(itrpro, 1)) + Math.Abs(qrmax(itrpro, 2))) * qpril
                            If ((isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc > q1 And ((isq - 30) * qsc < q1)) _
                               Or (isq = Fix(q1 / qsc + 30)) Then
                                imz = Fix(q1 / qsc + 30)
                                If imz > ynr - 30 Or imz < 30 Then
                                    GoTo 10
                                End If
                                isq = imz
                                qrtx1 = q1
                                qzzp = 333
                                GoTo 4
                            End If
                        End If
                    End If
                End If
10:             If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                    ' From label 10 the total is rebuilt, alternating between Text14/Text140 and
                    ' Text16/Text160, and each total gates one forced position. Button 1 with 4
                    ' uses 0.5774·L and L - 0.5774·L, button 2 with 5 uses 0.548·L and L -
                    ' 0.548·L, and button 2 with 4 uses 0.671·L and 0.553·L. The Text14 checks
                    ' also need Tb4 item 3 visible, and the Text16 checks item 4.
                    qprip = Val(Text14.Text) + Val(Text140.Text)
                End If

                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                    qprip = Val(Text14.Text)
                End If

                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                    qprip = Val(Text140.Text)
                End If

                If (_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True) _
                    And qprip > 0 And Tb4.Items(3).Visible = True Then
                    q1 = (isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc
                    q11 = 0.5774 * qpril
                    q2 = (isq - 30) * qsc
                    q3 = Fix(0.5774 * qpril / qsc + 30)

                    ' Example: L = 10, qsc = 0.02 and a step of 5 give q11 = 5.774 and q3 =
                    ' Fix(288.7 + 30) = 318. At isq = 315, q2 = 5.7 and q1 = 5.8 straddle q11, so
                    ' isq jumps to 318 and the value is taken at exactly 5.774.
                    If (q1 > q11 And q2 < q11) Or isq = q3 Then
                        isq = Fix(0.5774 * qpril / qsc + 30)
                        qrtx1 = 0.5774 * qpril
                        qzzp = 5
                        GoTo 4
                    End If
                End If

5:              If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                    qprip = Val(Text16.Text) + Val(Text160.Text)
                End If

                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                    qprip = Val(Text16.Text)
                End If

                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                    qprip = Val(Text160.Text)
                End If

                If (_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True) _
                   And qprip > 0 And Tb4.Items(4).Visible = True Then

                    q1 = (isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc
                    q11 = qpril - 0.5774 * qpril
                    q2 = (isq - 30) * qsc
                    q3 = Fix((qpril - 0.5774 * qpril) / qsc + 30)
                    If (q1 > q11 And q2 < q11) Or isq = q3 Then
                        isq = Fix((qpril - 0.5774 * qpril) / qsc + 30)
                        qrtx1 = qpril - 0.5774 * qpril
                        qzzp = 6
                        GoTo 4
                    End If
                End If
6:              If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                    qprip = Val(Text14.Text) + Val(Text140.Text)
                End If

                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                    qprip = Val(Text14.Text)
                End If

                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                    qprip = Val(Text140.Text)
                End If

                If (_Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True) _
                   And qprip > 0 And Tb4.Items(3).Visible = True Then
                    q1 = (isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc
                    q11 = 0.548 * qpril
                    q2 = (isq - 30) * qsc

                    q3 = Fix(0.548 * qpril / qsc + 30)
                    If (q1 > q11 And q2 < q11) Or isq = q3 Then
                        isq = Fix(0.548 * qpril / qsc + 30)
                        qrtx1 = 0.548 * qpril
                        qzzp = 7
                        GoTo 4
                    End If
                End If

7:              If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                    qprip = Val(Text16.Text) + Val(Text160.Text)
                End If
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                    qprip = Val(Text16.Text)
                End If

                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                    qprip = Val(Text160.Text)
                End If

                If (_Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True) _
                   And qprip > 0 And Tb4.Items(4).Visible = True Then

                    q1 = (isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc
                    q11 = qpril - 0.548 * qpril
                    q2 = (isq - 30) * qsc

                    q3 = Fix((qpril - 0.548 * qpril) / qsc + 30)
                    If (q1 > q11 And q2 < q11) Or isq = q3 Then
                        isq = Fix((qpril - 0.548 * qpril) / qsc + 30)
                        qrtx1 = qpril - 0.548 * qpril
                        qzzp = 8
                        GoTo 4
                    End If
                End If
88:             If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                    qprip = Val(Text14.Text) + Val(Text140.Text)
                End If

                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                    qprip = Val(Text14.Text)
                End If
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                    qprip = Val(Text140.Text)
                End If

                If (_Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True) _
                    And qprip > 0 And Tb4.Items(3).Visible = True Then

                    q1 = (isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc
                    q11 = 0.671 * qpril
                    q2 = (isq - 30) * qsc
                    q3 = Fix(0.671 * qpril / qsc + 30)
                    If (q1 > q11 And q2 < q11) Or isq = q3 Then
                        isq = Fix(0.671 * qpril / qsc + 30)
                        qrtx1 = 0.671 * qpril
                        qzzp = 9
                        GoTo 4
                    End If
                End If
99:             If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                    qprip = Val(Text16.Text) + Val(Text160.Text)
                End If
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                    qprip = Val(Text16.Text)
                End If
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                    qprip = Val(Text160.Text)
                End If

                If (_Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True) _
                    And qprip > 0 And Tb4.Items(4).Visible = True Then

                    q1 = (isq + kmas * qrtx5z / Val(Text1(2).Text) - 30) * qsc
                    q11 = 0.553 * qpril
                    q2 = (isq - 30) * qsc
                    q3 = Fix(0.553 * qpril / qsc + 30)
                    If (q1 > q11 And q2 < q11) Or isq = q3 Then
                        isq = Fix(0.553 * qpril / qsc + 30)
                        qrtx1 = 0.553 * qpril
                        qzzp = 10
                        GoTo 4
                    End If
                End If

110:            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Then
                    ' isharnir records, for each column, whether button 1 with button 4 is active.
                    isharnir = 1
                Else
                    isharnir = 0
                End If

                ' This second extreme check also accepts area mode (ipodp = 1) whatever visotaZ
                ' holds. It is reached by columns that passed every special-position check without
                ' a forced jump.
                If (ipodp = 1 Or visotaZ <> -1) And qrtq < 0 Then
                    If qrmmax1 > qrtq Then
                        qrmmax1 = qrtq
                        qrmmax2 = qrtx
                        If irisq = 1 Then
                            qform3 = p3z
                            qform6 = p3z1
                        End If

                        If ipodp = 1 Then
                            imi = itrpro1
                        Else
                            imi = itrpro
                        End If

                        If imi <> 0 Then
                            qrmmaxi(imi, 1) = qrtq
                            qrmmaxi(imi, 2) = qrtx
                        End If

                    End If
                End If

                If (ipodp = 1 Or visotaZ <> -1) And qrtq > 0 Then
                    If qrmmax3 < qrtq Then
                        qrmmax3 = qrtq
                        qrmmax4 = qrtx
                        If irisq = 1 Then
                            If qform12 < qrmmax3 Then
                                qform12 = qrmmax3 ' max положительной эпюры
                                qform13 = qrtx ' координата
                                qform14 = p3z ' эксрем
                                qform18 = p3z1 ' точек
                            End If
                        End If

                        If ipodp = 1 Then
                            imi = itrpro1
                        Else
                            imi = itrpro
                        End If

                        If imi <> 0 Then

                            qrmmaxi(imi, 3) = qrtq
                            qrmmaxi(imi, 4) = qrtx
                        End If
                    End If
                End If

                If irisq = 1 Then
                    qrmmaxcrc1 = qrmmax1 * 100000
                    qrmmaxcrc2 = qrmmax3 * 100000

                    If itrpro > 0 Then
                        qrmmaxi(itrpro, 5) = qrmmaxcrc1
                        qrmmaxi(itrpro, 6) = qrmmaxcrc2
                    End If
                End If

                If irisq = 2 Then
                    qrmmaxcrc1_ = qrmmax1 * 100000
                    qrmmaxcrc2_ = qrmmax3 * 100000

                    If itrpro > 0 Then
                        qrmmaxi(itrpro, 11) = qrmmaxcrc1_
                        qrmmaxi(itrpro, 12) = qrmmaxcrc2_
                    End If
                End If

                ' If the next step would overshoot the last column, the sweep jumps to exactly ynr
                ' - 30 and re-enters at label 4, so the right end is evaluated. ik = 1 then
                ' disables the crossing search for that final visit. Example: with the end column
                ' at 530 and a step of 7 from 30, the next column after 527 would be 534, so 530
                ' is evaluated instead and the loop ends after it.
                If (isq + kmas * qrtx5z / Val(Text1(2).Text) > ynr - 30) And (isq <> ynr - 30) Then
                    isq = ynr - 30
                    ik = ik + 1
                    GoTo 4
                End If

            Next isq

            ' qmz1_all and qmz2_all, which are set outside this routine, also count toward the
            ' largest magnitude.
            If Math.Abs(qmz1_all) > qrtmmax Then qrtmmax = Math.Abs(qmz1_all)
            If Math.Abs(qmz2_all) > qrtmmax Then qrtmmax = Math.Abs(qmz2_all)

            ' If every value is zero no scale can be computed, so scaling is skipped and visotaZ
            ' keeps its current value.
            If qrtmmax = 0 Then GoTo 565
            ' In a measuring sweep the scale is set so the largest magnitude spans half the height
            ' less 20 pixels. Outside area mode the sweep then restarts from label 1 to draw with
            ' it. Example: a height of 300 and a largest magnitude of 13 give (300 - 40) / 2 / 13
            ' = 10 pixels per unit.
            If visotaZ = -1 Then
                visotaZ = (xnr - 40) / 2 / qrtmmax
                If ipodp = 0 Then GoTo 1
            End If

            ' In area mode qsc1x keeps the smallest scale seen across calls, with 0 meaning none
            ' yet, and visotaZ becomes 0.
            If ipodp <> 0 Then
                If qsc1x = 0 Then
                    qsc1x = visotaZ
                Else
                    If visotaZ < qsc1x Then
                        qsc1x = visotaZ
                    End If
                End If
                visotaZ = 0
            End If
565:        If irisq = 1 Then
                ' After the first pass, the whole computation runs again from label 0 with irisq =
                ' 2 over every row. That pass draws no points or value labels, and it writes only
                ' tables that were not yet filled.
                irisq = 2
                GoTo 0
            End If

            ' After both passes, the largest positive first-pass value is labelled once at its
            ' stored screen point. It is skipped when it equals qmpre, the value labelled by an
            ' earlier call, or, for itrpro = 6, when its position equals the full length.
            If iop7 = 0 Then
                If visotaZ <> -1 Then
                    If qform12 > 0 Then
                        p3z = CInt(qform14)
                        p3z1 = CInt(qform18)
                        If qmpre = qform12 Then GoTo 566

                        If itrpro = 6 Then
                            If qform13 = Val(Text1(2).Text) Then GoTo 566
                        End If


                        p3z1 = p3z1 + 0
                        Graf4.DrawString(Format(qform12, stoze), graph5, Brushes.Black, p3z, p3z1)

                        qmpre = qform12

                    End If
                End If
            End If
566:
            ' The end sums are stored per segment in qrmmaxi columns 7 to 10. For itrpro 6 and 12
            ' they are forced to 0, both in the array and in the fields.
            If itrpro > 0 Then
                qrmmaxi(itrpro, 7) = qmaxleftall
                qrmmaxi(itrpro, 8) = qmaxrightall
                qrmmaxi(itrpro, 9) = qmaxleft
                qrmmaxi(itrpro, 10) = qmaxright
                If itrpro = 6 Or itrpro = 12 Then
                    qrmmaxi(itrpro, 7) = 0
                    qrmmaxi(itrpro, 9) = 0
                    qmaxleftall = 0
                    qmaxleft = 0

                    qrmmaxi(itrpro, 8) = 0
                    qrmmaxi(itrpro, 10) = 0
                    qmaxrightall = 0
                    qmaxright = 0

                    qrmmaxi(itrpro, 8) = 0
                    qrmmaxi(itrpro, 10) = 0
                    qmaxrightall = 0
                    qmaxright = 0

                    qrmmaxi(itrpro, 9) = 0
                    qmaxleftall = 0
                    qmaxleft = 0

                End If
            End If


            ' qmaxleft becomes the all-load end sum minus the Ch3-only sum. Example: -8 and -5
            ' give -3. A zero difference is stored as 0.
            If qmaxleftall - qmaxleft = 0 Then
                qmaxleft = 0
            Else
                qmaxleft = qmaxleftall - qmaxleft
            End If

            If qmaxrightall - qmaxright = 0 Then
                qmaxright = 0
            Else
                qmaxright = qmaxrightall - qmaxright
            End If

            ' qrmmaxcrc1 and qrmmaxcrc2 become the absolute difference between the second-pass and
            ' first-pass scaled extremes. Example: -500000 and -300000 give 200000.
            If qrmmaxcrc1_ - qrmmaxcrc1 = 0 Then
                qrmmaxcrc1 = 0
            Else
                qrmmaxcrc1 = Math.Abs(qrmmaxcrc1_ - qrmmaxcrc1)
            End If
            If qrmmaxcrc2_ - qrmmaxcrc2 = 0 Then
                qrmmaxcrc2 = 0
            Else
                qrmmaxcrc2 = Math.Abs(qrmmaxcrc2_ - qrmmaxcrc2)
            End If


            ' The zapoms routines run after all fields above hold their final values for this
            ' call, in this order.
            zapoms4_()
            zapoms5_()
            zapoms3()

            ' The grid that was visible before the computation is shown again, and only when kpod
            ' = 0.
            If kpod = 0 And im = 1 Then
                MS1.Visible = True
            End If
            If kpod = 0 And im = 4 Then
                MS4.Visible = True
            End If
            If kpod = 0 And im = 5 Then
                MS5.Visible = True
            End If
            If kpod = 0 And im = 6 Then
                MS6.Visible = True
            End If

            ' img4 is assigned to p4 only at the end of a full run; single-position mode leaves
            ' through l18 before this.
            p4.Image = img4

' Exit point used only by single-position mode.
l18:

        End Sub

    End Class
End Namespace
