Option Strict Off
Option Explicit On

Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form
#Region "Epura"
    ''' <summary>
    ''' Control moves by labels. 161 starts a pass, 321 starts a sampling run, 642 is the sampling
    ''' loop and 383 evaluates the current isq, which is where every forced extra sample jumps. 123
    ''' switches from pass 1 to pass 2. Preconditions: Text1(2) must hold a nonzero length and p4
    ''' must be wider than 60 pixels, otherwise the scale divisions below divide by zero. Row loops
    ''' run from 1 to Rows-2, so each grid's last row is never read as data.
    ''' </summary>
    Private Sub rism()
        ' qrtx_all holds the coordinate of the previous sample in the area sums. qrtq_all holds
        ' its value when that value was positive, and qrtqf_all holds it when it was negative; the
        ' other one is kept at 0.
        Dim qrtqf_all, qrtq_all, qrtx_all As Double
        ' Cr1 and Cr2 keep the previously plotted screen point, so each new sample can be joined
        ' to it with a line. asel remembers which of MS1, MS4, MS5 and MS6 was visible on entry so
        ' that grid can be shown again at the end.
        Dim i, n1, asel, iyes, iy1, ii111, ii222, Cr1, Cr2, le, image5_dx, j1, k1 As Short
        Dim CrX1, CrY1 As Integer
        ' qscz is the units-per-pixel scale of the whole multi-interval axis. qsc1 is pixels per
        ' unit of q on the vertical axis and is -1 while still unknown. qmpre1 is the largest
        ' positive value met in pass 1, with CrX4/CrY4 its screen point and Cr3 its coordinate.
        Dim qscz, qpril1, qrtx0, qsc1, qmpre1, CrX4, CrY4, Cr3, ww, tt As Double
        ' qrtx_ is the coordinate used for the support line. qrtp1 and qrtp2 are the end
        ' coordinate of a load segment and the value there. qrtmsv1, mxr1 and their partners are
        ' the end values and slopes of one segment row's term.
        Dim qrtx_, qrtmsv1_, qr1, ql1, qrtp1, qrtp2, mxl1, mxr1, qrtmsv1, qrtml1, qrtmr1, qi As Double
        Dim qpa, qpa1, qpri_v1, qtar, q31 As Double
        ' itm = 1 marks the single-point path. It enters the loop body once, skips the per-sample
        ' resets and leaves before any drawing.
        Dim itm As Short = 0
        ' Small font for the numeric labels written next to the curve.
        Dim ft4 As New Font("Times New Roman", 7) 'альбомный
        ' When ist28 = 1 nothing at all is changed. The exits that follow come after sqrtqf has
        ' been cleared and qlobb has run, but still before any grid, flag, extreme or drawing is
        ' touched.
        If ist28 = 1 Then Exit Sub
        ' sqrtqf is tested only when the distributed-total row of a summary grid is written. There
        ' the strings 5/48 and 1/4 select a constant for column 2, so that cell gets a constant
        ' only if sqrtqf is set during this call.
        sqrtqf = ""
        qlobb()
        If kzagru = 1 Or qlob = 0 Then Exit Sub
        If kmlr = 1 Then Exit Sub
        ' Single-point mode: a nonzero qmtrans_tm is the coordinate to evaluate. qrtx1 forces that
        ' coordinate in every row formula, and irisq = 2 makes every row group count. The jump to
        ' the loop header skips the resets and scale work below. Because the mode is chosen by a
        ' nonzero value, a coordinate of exactly 0 cannot be evaluated this way.
        If qmtrans_tm <> 0 Then
            qrtx1 = qmtrans_tm
            qpril = Val(Text1(2).Text)
            irisq = 2
            ' Same itrpro test that guards the support line added to each sample further down.
            If itrpro <> 0 And itrpro <> 6 And itrpro <> 12 Then rkorr()
            itm = 1
            ' The block that normally sets image5_dx is skipped on this path, yet the For header
            ' needs it as its upper bound.
            image5_dx = p4.Width
            GoTo 642
        End If
        ' kraspr gates writing of MS3 and kraspr1 gates writing of Form4.MS4. Each is set to 1
        ' once its grid has been filled at the end of an evaluated sample. Because the flags are
        ' not reset between passes, MS3 is filled in pass 1 when both Ch3 and Ch4 are set, and
        ' otherwise in pass 2, where irisq = 2 always qualifies.
        kraspr = 0
        kraspr1 = 0
        qrmmaxcrc1 = 0
        qrmmaxcrc1_ = 0
        qrmmaxcrc2 = 0
        qrmmaxcrc2_ = 0
        ' All four grids are hidden while the summary grids are rewritten. Only the grid that was
        ' visible on entry is shown again, and only when kpod = 0; if none was visible, asel stays
        ' 0 and none is re-shown.
        If MS1.Visible = True Then asel = 1
        If MS4.Visible = True Then asel = 4
        If MS5.Visible = True Then asel = 5
        If MS6.Visible = True Then asel = 6
        MS1.Visible = False
        MS4.Visible = False
        MS5.Visible = False
        MS6.Visible = False
        ' qrmmax1 holds the most negative q and qrmmax3 the most positive. They are reset only
        ' here and not at the start of pass 2, so the pass-2 values are extremes over both passes.
        qrmmax1 = 0
        qrmmax2 = 0
        qrmmax3 = 0
        qmpre1 = 0
        ' Pass 1 counts only the row groups enabled by Ch3/Ch4; label 123 later sets irisq = 2 and
        ' comes back to 161.
        irisq = 1
161:
        ' Label 161 starts each pass, so rkorr also runs again before pass 2.
        If itrpro <> 0 And itrpro <> 6 And itrpro <> 12 Then rkorr() 'редактирование условий задачи
        ' qsc1 = -1 means the vertical scale is unknown. The first sampling run then only measures
        ' qrtmmax and plots nothing; afterwards qsc1 is computed and the run is repeated from 321.
        ' With itrpro nonzero the shared qsc1x is used instead, so one run both measures and
        ' draws.
        qsc1 = -1
        If itrpro <> 0 Then qsc1 = qsc1x
        ' The picture is wiped only in pass 1 and only when itrpro = 0. With itrpro set, the
        ' diagrams of successive intervals accumulate on the same image.
        If irisq = 1 And itrpro = 0 And iop7 = 0 Then
            graf4.Clear(Color.White)
            p4.Image = Nothing
        End If
        ' qrtmmax is the largest |q| seen in this pass. The rerun from 321 keeps it, because it is
        ' reset only here.
        qrtmmax = 0
321:    j1 = MS1.Col
        k1 = MS1.Row
        le = p4.Height
        image5_dx = p4.Width
        q31 = 0
        pen1.Width = 2
        qrtx0 = 0
        pen1.Color = Color.Black
        ' Horizontal axis at mid-height, with a 30-pixel margin at each side. The same margin
        ' offsets isq throughout.
        graf4.DrawLine(pen1, 30, CSng(le / 2), image5_dx - 30, CSng(le / 2))
        ' Sums the lengths st12(2, i) of the enabled intervals 6..12 into q31. qrtx0 takes the
        ' running sum when i reaches itrpro, which is the total length of enabled intervals left
        ' of the current one. Example: intervals 6 and 7 enabled with lengths 4 and 6, and itrpro
        ' = 7, give qrtx0 = 4 and q31 = 10.
        For i = 6 To 12
            If itrpro = i Then qrtx0 = q31
            If Option7(i).Enabled = True Then
                q31 = q31 + Val(st12(2, i))
            End If
        Next i
        ' Check2(2) takes interval 6 off the axis, and with itrpro set also off the left offset.
        ' In the example above this gives qrtx0 = 0 and q31 = 6.
        If Check2(2).Checked = True Then
            q31 = q31 - Val(st12(2, 6))
            If itrpro <> 0 Then qrtx0 = qrtx0 - Val(st12(2, 6))
        End If
        If Check2(3).Checked = True Then q31 = q31 - Val(st12(2, 12))
        ' With no enabled intervals, the axis is just the current length from Text1(2).
        If q31 = 0 Then q31 = Val(Text1(2).Text)
        ' Units per pixel of the whole axis. Example: q31 = 10 on a 660-pixel picture gives
        ' 10/600.
        qsc = q31 / (image5_dx - 60)
        qpril1 = q31
        q31 = 0
        ' Ticks at the right end of each enabled interval 6..11, placed at the cumulative length.
        ' Example: lengths 4 and 6 with qsc = 10/600 put ticks at x = 270 and 630. Excluding
        ' interval 6 restarts the sum, and under the Combo6/Button6 condition the tick for
        ' interval 7 is drawn at the origin.
        For i = 6 To 11
            If Option7(i).Enabled = True Then
                q31 = q31 + Val(st12(2, i))
                If Check2(2).Checked = True And i = 6 Then q31 = 0
                If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And itrpro = 0 And ipodp = 0 And i = 7 Then q31 = 0
                graf4.DrawLine(pen1, CSng(30 + q31 / qsc), CSng(le / 2 - 5), CSng(30 + q31 / qsc), CSng(le / 2 + 5))
            End If
        Next i
        ' From here on, qsc is units per pixel of the current interval alone and qscz keeps the
        ' whole-axis scale. A drawn x is 30 + qrtx0/qscz + (isq-30)*qsc/qscz, which squeezes this
        ' interval into its share of the axis.
        qscz = qsc
        qsc = Val(Text1(2).Text) / (image5_dx - 60)
        ' With itrpro = 0 the axis is this interval alone, so qpril1 = qpril and the loop step
        ' below is just kmas.
        If itrpro = 0 Then qpril1 = Val(Text1(2).Text)
        pen1.Width = 1
        qpril = Val(Text1(2).Text)
        ' A nonzero qrtx1 overrides the pixel coordinate in every row formula. It starts each run
        ' at 0.
        qrtx1 = 0
        ' iyes records which forced sample was just evaluated: 1 and 2 are the left and right
        ' sides of an MS1 position, 22 an MS5 position, and 3..10, 33, 44 and 333 the
        ' fixed-position samples. After drawing, iyes selects where the chain of checks resumes,
        ' and then it is cleared.
        iyes = 0 'спец.программа если ограничили значение q в точке (при 1-м задании)
        iy1 = 0 'шоб убрать одинаковые загружения при просчетах переходов от -q до q и наоборот
        ' With ipodp = 1 the summary grids are never written (kraspr = 1). Instead, the areas
        ' under the positive and negative parts of the curve are integrated, starting from a
        ' previous point at coordinate 0 with value 0.
        If ipodp = 1 Then
            kraspr = 1
            qrtx_all = 0
            qrtq_all = 0
            qrtqf_all = 0
        End If
642:    For isq = 30 To image5_dx - 30 Step (kmas * qpril1 / Val(Text1(2).Text))
            ' In single-point mode the resets below are bypassed. isq = 31 only feeds qrtx before
            ' qrtx1 replaces it.
            If itm = 1 Then
                isq = 31
                GoTo 40
            End If
383:        If kraspr = 0 And qmtrans_tm = 0 Then
                If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                    qmaxleftall = 0
                    qmaxrightall = 0
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            ' Only the normal path clears qrtqf. In single-point mode it keeps its previous value,
            ' since the jump lands below.
            qrtqf = 0
40:         qrtq = 0
            qrtqsv = 0
            qprip = 0
            ' And binds tighter than Or, so this reads (usv and Ch3 and pass 1) or (usv and pass
            ' 2). npsv is kept in qrtqsv and is later added into qprip for the midpoint check.
            If usv.Checked = True And Ch3.Checked = True And irisq = 1 Or usv.Checked = True And irisq = 2 Then
                ipsv = -1 'для включения в конц.сечении момента(сил.) от соосных стержней
                psv()
                qrtqsv = npsv
            End If
            rism1()
            ' Setting Rows to 1 first discards the old rows. The grid is then sized for a header,
            ' the data rows of MS1, MS5 and MS6 in that order, and a last row for the distributed
            ' total. Example: MS1.Rows = 4, MS5.Rows = 3 and MS6.Rows = 2 give 6 rows, with MS1
            ' data in rows 1–2, MS5 in row 3 and the total in row 5.
            If kraspr = 0 And qmtrans_tm = 0 Then
                If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                    MS3.Rows = 1
                    MS3.Rows = MS1.Rows + 1 + MS5.Rows - 2 + MS6.Rows - 2
                End If
            End If
            ' Form4.MS4 gets the same layout, but only when Ch3 alone is checked in pass 1.
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    Form4.MS4.Rows = 1
                    Form4.MS4.Rows = MS1.Rows + 1 + MS5.Rows - 2 + MS6.Rows - 2
                End If
            End If
            ' qpri_v1 is added to every column-1 value written below and stays 0 in this method.
            qpri_v1 = 0
            rism2()
            'график м от вып.реакц. на сост.стержне и в точке
            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Then
                For i = 1 To MS5.Rows - 2
                    MS5.Row = i
                    MS5.Col = 3
                    ' The flag column puts a row in group 0 or 1. In pass 1 a row counts only if
                    ' its group's checkbox is set (Ch3 for 0, Ch4 for 1); in pass 2 every row
                    ' counts. A flag that is neither "0" nor "1" always counts.
                    If MS5.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 140
                    If MS5.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 140
                    MS5.Col = 2
                    qpa1 = Val(MS5.Text)
                    MS5.Col = 1
                    qprip = Val(MS5.Text)
                    ' qrtx is the coordinate of sample isq. A nonzero qrtx1 replaces it, so forced
                    ' samples and single-point mode use an exact coordinate rather than a
                    ' pixel-rounded one.
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qpa1 Then qrtq = -qprip * qrtx / qpril + qrtq Else qrtq = qprip * (1 - qrtx / qpril) + qrtq
                    kesza = 0
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            ' Column 1 holds this row's term at the midpoint qpril/2 plus the
                            ' current running total qrtq. A row placed exactly at the midpoint
                            ' gets the absolute value, since its two one-sided values there are
                            ' -qprip/2 and +qprip/2.
                            qpa = qpril / 2 'середина балки
                            MS3.Col = 0
                            MS3.Row = i + MS1.Rows - 2
                            MS3.Text = "M" + Str(i)
                            MS3.Col = 1 'момент от стержней в середин.
                            If qpa <= qpa1 Then
                                qtar = -qprip * qpa / qpril + qrtq
                            Else
                                qtar = qprip * (1 - qpa / qpril) + qrtq
                            End If
                            If qpa = qpa1 Then qtar = Math.Abs(qtar)
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            ' Format follows the current culture, so the first comma in the text
                            ' is swapped for a dot. For example, 0,106481 becomes 0.106481. Every
                            ' grid value below gets the same treatment.
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'момент от выпуклосьти  от стержня
                            ' qpri1 is the distance from qpa1 to the nearer end, and equals qpa1
                            ' itself at exactly the midpoint. Example: qpril = 6 and qpa1 = 2 give
                            ' 0.125 - 4/216 = 0.106481 in column 2.
                            If qpa1 > qpa Then qpri1 = qpril - qpa1 Else qpri1 = qpa1
                            MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            ' Rows of this kind contribute nothing to the end values, so both end
                            ' totals are zeroed.
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
                    ' The same row is written to Form4.MS4 when only Ch3 is active in pass 1.
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                            qpa = qpril / 2 'середина балки
                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i + MS1.Rows - 2
                            Form4.MS4.Text = "M" + Str(i)
                            Form4.MS4.Col = 1
                            If qpa <= qpa1 Then
                                qtar = -qprip * qpa / qpril + qrtq
                            Else
                                qtar = qprip * (1 - qpa / qpril) + qrtq
                            End If
                            If qpa = qpa1 Then qtar = Math.Abs(qtar)
                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'момент от выпуклосьти  от стержня
                            If qpa1 > qpa Then qpri1 = qpril - qpa1 Else qpri1 = qpa1
                            Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
140:            Next i
            End If
            'график p от вып.распред. на сост.стержне и в точке
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                ' Button2/Button4 rows of MS1, with a = qpa1, b = qpril - a and L = qpril. Each
                ' adds c0 + c1*x, where c0 = -qprip*a*b/(2L)*(1 + b/L) and c1 = qprip*b/(2L)*(3 -
                ' b²/L²). Right of a it also subtracts qprip*(x - a). Example: L = 6, a = 2 and
                ' qprip = 3 give c0 = -3.333 and c1 = 2.556, so x = 1 adds -0.778 and x = L adds
                ' 0.
                For i = 1 To MS1.Rows - 2
                    MS1.Row = i
                    MS1.Col = 3
                    If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 141
                    If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 141
                    MS1.Col = 2
                    qpa1 = Val(MS1.Text)
                    MS1.Col = 1
                    qprip = Val(MS1.Text)
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qpa1 Then
                        qrtq = -qprip * qpa1 * (qpril - qpa1) / 2 / qpril * (1 + (qpril - qpa1) _
                            / qpril) + qprip * (qpril - qpa1) / 2 / qpril * (3 - (qpril - qpa1) ^ 2 _
                            / qpril ^ 2) * qrtx + qrtq
                    Else
                        qrtq = -qprip * qpa1 * (qpril - qpa1) / 2 / qpril * (1 + (qpril - qpa1) _
                            / qpril) + qprip * (qpril - qpa1) / 2 / qpril * (3 - (qpril - qpa1) ^ 2 _
                            / qpril ^ 2) * qrtx - qprip * (qrtx - qpa1) + qrtq
                    End If
                    kesza = 1
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = qpril / 2 'середина балки
                            MS3.Col = 0
                            ' MS1 rows fill the first band of the summary grid, at the same row
                            ' index i.
                            MS3.Row = i
                            MS3.Text = "P" + Str(i)
                            MS3.Col = 1 'мом.от стержней от распределенной
                            If qpa <= qpa1 Then
                                qtar = -qprip * qpa1 * (qpril - qpa1) / 2 / qpril * (1 + (qpril - qpa1) _
                                    / qpril) + qprip * (qpril - qpa1) / 2 / qpril * (3 - (qpril - qpa1) ^ 2 _
                                    / qpril ^ 2) * qpa
                            Else
                                qtar = -qprip * qpa1 * (qpril - qpa1) / 2 / qpril * (1 + (qpril - qpa1) _
                                    / qpril) + qprip * (qpril - qpa1) / 2 / qpril * (3 - (qpril - qpa1) ^ 2 _
                                    / qpril ^ 2) * qpa - qprip * (qpa - qpa1)
                            End If
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'мом.от выпуклост. от стержн.от распред.
                            If qpa1 > qpa Then qpri1 = qpril - qpa1 Else qpri1 = qpa1
                            MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                        End If
                    End If
                    ' At x = 0 only c0 remains. It is summed into qmaxleftall and adds -3.333 in
                    ' the example above.
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = 0 'нач. балки
                            qmaxleftall = -qprip * qpa1 * (qpril - qpa1) / 2 / qpril * (1 + (qpril - _
                            qpa1) / qpril) + qprip * (qpril - qpa1) / 2 / qpril * (3 - (qpril - _
                            qpa1) ^ 2 / qpril ^ 2) * qpa + qmaxleftall
                        End If
                    End If
                    ' The Form4 copy also sums c0 into qmaxleft and zeroes qmaxright.
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                            qpa = qpril / 2 'середина балки
                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i
                            Form4.MS4.Text = "P" + Str(i)
                            Form4.MS4.Col = 1
                            If qpa <= qpa1 Then
                                qtar = -qprip * qpa1 * (qpril - qpa1) / 2 / qpril * (1 + (qpril - qpa1) _
                            / qpril) + qprip * (qpril - qpa1) / 2 / qpril * (3 - (qpril - qpa1) ^ 2 _
                            / qpril ^ 2) * qpa
                            Else
                                qtar = -qprip * qpa1 * (qpril - qpa1) / 2 / qpril * (1 + (qpril - qpa1) _
                            / qpril) + qprip * (qpril - qpa1) / 2 / qpril * (3 - (qpril - qpa1) ^ 2 _
                            / qpril ^ 2) * qpa - qprip * (qpa - qpa1)
                            End If
                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'мом.от выпуклост. от стержн.от распред.
                            If qpa1 > qpa Then qpri1 = qpril - qpa1 Else qpri1 = qpa1
                            Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            qpa = 0 'нач. балки
                            qmaxleft = -qprip * qpa1 * (qpril - qpa1) / 2 / qpril * (1 + (qpril - _
                            qpa1) / qpril) + qprip * (qpril - qpa1) / 2 / qpril * (3 - (qpril - _
                            qpa1) ^ 2 / qpril ^ 2) * qpa + qmaxleft
                            qmaxright = 0
                        End If
                    End If
141:            Next i
            End If

            'график p от вып.распред.момента
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                ' Each MS6 row is a segment starting at qpa1 with length qi and intensity qprip,
                ' centred at c = qpa1 + qi/2. qrtmsv1 is the term's value at x = 0 and mxr1 its
                ' slope there. Inside the segment the term loses qprip*(x - qpa1)²/2, and beyond
                ' it the term falls linearly to 0 at qpril. Example: qpril = 6, qpa1 = 2, qi = 2
                ' and qprip = 1 give qrtmsv1 = -2.1667 and mxr1 = 1.3611, so x = 1 adds -0.8056.
                For i = 1 To MS6.Rows - 2
                    MS6.Row = i
                    MS6.Col = 4
                    If MS6.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 1144
                    If MS6.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 1144
                    MS6.Col = 2
                    qpa1 = Val(MS6.Text)
                    MS6.Col = 3
                    qi = Val(MS6.Text)
                    MS6.Col = 1
                    qprip = Val(MS6.Text)
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    qrtmr1 = qprip * qi * (qpril - (qpa1 + qi / 2)) / qpril
                    qrtml1 = qprip * qi * (qpa1 + qi / 2) / qpril
                    qrtmsv1 = -qprip * qi * (qpril - (qpa1 + qi / 2)) _
                    * (qpa1 + qi / 2) / qpril / qpril / 2 * (qpril + _
                     (qpril - (qpa1 + qi / 2)) - qi ^ 2 / 4 / (qpa1 + qi / 2))
                    mxr1 = qrtmr1 - qrtmsv1 / qpril
                    mxl1 = qrtml1 + qrtmsv1 / qpril
                    If qrtx <= qpa1 Then qrtq = qrtmsv1 + mxr1 * qrtx + qrtq
                    If qrtx > qpa1 And qrtx < qpa1 + qi Then qrtq = mxr1 * qrtx + qrtmsv1 - qprip * (qrtx - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2 + qrtq
                    If qrtx >= qpa1 + qi Then
                        qrtp1 = qpa1 + qi
                        qrtp2 = mxr1 * qrtp1 + qrtmsv1 - qprip * (qrtp1 - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2
                        ' When the segment ends exactly at qpril, the after-segment branch adds
                        ' nothing instead of dividing by zero.
                        If qpril - qrtp1 <> 0 Then qrtq = qrtp2 * (qpril - qrtx) / (qpril - qrtp1) + qrtq
                    End If
                    kesza = 1
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = qpril / 2 'середина балки
                            MS3.Col = 0
                            ' MS6 rows fill the third band, after the MS1 and MS5 data rows.
                            MS3.Row = i + MS1.Rows - 2 + MS5.Rows - 2
                            MS3.Text = "P[q]" + Str(i)
                            'поиск максимального момента
                            MS3.Col = 1 'мом.от стержней от распределенной
                            If qpa <= qpa1 Then qtar = qrtmsv1 + mxr1 * qpa
                            If qpa > qpa1 And qpa < qpa1 + qi Then qtar = mxr1 * qpa + qrtmsv1 - qprip * (qpa - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2
                            If qpa >= qpa1 + qi Then
                                qrtp1 = qpa1 + qi
                                qrtp2 = mxr1 * qrtp1 + qrtmsv1 - qprip * (qrtp1 - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2
                                qtar = qrtp2 * (qpril - qpa) / (qpril - qrtp1)
                            End If
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'момент от выпуклости  от стержня
                            If qpa1 + qi / 2 > qpa Then qpri1 = qpril - (qpa1 + qi / 2) Else qpri1 = qpa1 + qi / 2
                            MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                        End If
                    End If
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            ' At x = 0 only qrtmsv1 remains, which is -2.1667 in the example
                            ' above.
                            qpa = 0 'нач. балки
                            'поиск максимального момента в нач.балки
                            qmaxleftall = qrtmsv1 + mxr1 * qpa + qmaxleftall
                        End If
                    End If
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then

                            qpa = qpril / 2 'середина балки

                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i + MS1.Rows - 2 + MS5.Rows - 2
                            Form4.MS4.Text = "P[q]" + Str(i)
                            'поиск максимального момента
                            Form4.MS4.Col = 1 'мом.от стержней от распределенной
                            If qpa <= qpa1 Then qtar = qrtmsv1 + mxr1 * qpa
                            If qpa > qpa1 And qpa < qpa1 + qi Then qtar = mxr1 * qpa + qrtmsv1 - qprip * (qpa - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2
                            If qpa >= qpa1 + qi Then
                                qrtp1 = qpa1 + qi
                                qrtp2 = mxr1 * qrtp1 + qrtmsv1 - qprip * (qrtp1 - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2
                                qtar = qrtp2 * (qpril - qpa) / (qpril - qrtp1)
                            End If

                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'момент от выпуклости  от стержня
                            If qpa1 + qi / 2 > qpa Then qpri1 = qpril - (qpa1 + qi / 2) Else qpri1 = qpa1 + qi / 2
                            Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)

                            qpa = 0 'нач. балки
                            'поиск максимального момента в нач.балки
                            qmaxleft = qrtmsv1 + mxr1 * qpa + qmaxleft
                            qmaxright = 0
                        End If
                    End If
1144:           Next i
            End If

            ' Button2/Button4 rows of MS5, with b = qpril - qpa1. Left of qpa1 the term is a line
            ' that starts at -qprip/2*(3b²/L² - 1) at x = 0. Right of qpa1 it is -1.5*qprip*(1 -
            ' b²/L²)*(x/L - 1), which is 0 at x = L. Example: L = 6, qpa1 = 2 and qprip = 3 give
            ' -0.5 at x = 0, -1.333 just left of qpa1 and 1.667 just right of it, a jump of qprip.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                For i = 1 To MS5.Rows - 2
                    MS5.Row = i
                    MS5.Col = 3
                    If MS5.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 155
                    If MS5.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 155
                    MS5.Col = 2
                    qpa1 = Val(MS5.Text)
                    MS5.Col = 1
                    qprip = Val(MS5.Text)
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qpa1 Then
                        qrtq = -qprip / 2 * (3 * (qpril - qpa1) ^ 2 / qpril ^ 2 - 1) + qrtx * (-3 _
                                * qprip / 2 / qpril * (1 - (qpril - qpa1) ^ 2 / qpril ^ 2)) + qrtq
                    Else
                        qrtq = -3 * qprip / 2 * (1 - (qpril - qpa1) ^ 2 / qpril ^ 2) * (qrtx / qpril - 1) + qrtq
                    End If
                    kesza = 1
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = qpril / 2 'середина балки
                            MS3.Col = 0
                            MS3.Row = i + MS1.Rows - 2
                            MS3.Text = "M" + Str(i)
                            'поиск максимального момента
                            MS3.Col = 1 'момент от стержней в середине
                            If qpa <= qpa1 Then
                                qtar = -qprip / 2 * (3 * (qpril - qpa1) ^ 2 / qpril ^ 2 - 1) + qpa _
                                * (-3 * qprip / 2 / qpril * (1 - (qpril - qpa1) ^ 2 / qpril ^ 2))
                            Else
                                qtar = -3 * qprip / 2 * (1 - (qpril - qpa1) ^ 2 / qpril ^ 2) _
                                * (qpa / qpril - 1)
                            End If
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'момент от выпуклости  от стержня
                            If qpa1 > qpa Then qpri1 = qpril - qpa1 Else qpri1 = qpa1
                            MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                        End If
                    End If
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            ' Only the x = 0 value of this row is summed, which is -0.5 in the
                            ' example above.
                            qpa = 0 'нач. балки
                            qmaxleftall = -qprip / 2 * (3 * (qpril - qpa1) ^ 2 / qpril ^ 2 - 1) + qpa _
                                * (-3 * qprip / 2 / qpril * (1 - (qpril - qpa1) ^ 2 / qpril ^ 2)) + qmaxleftall
                        End If
                    End If
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                            qpa = qpril / 2 'середина балки

                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i + MS1.Rows - 2
                            Form4.MS4.Text = "M" + Str(i)
                            'поиск максимального момента
                            Form4.MS4.Col = 1 'момент от стержней в середине
                            If qpa <= qpa1 Then
                                qtar = -qprip / 2 * (3 * (qpril - qpa1) ^ 2 / qpril ^ 2 - 1) + qpa _
                                * (-3 * qprip / 2 / qpril * (1 - (qpril - qpa1) ^ 2 / qpril ^ 2))
                            Else
                                qtar = -3 * qprip / 2 * (1 - (qpril - qpa1) ^ 2 / qpril ^ 2) _
                                * (qpa / qpril - 1)
                            End If
                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'момент от выпуклости  от стержня
                            If qpa1 > qpa Then qpri1 = qpril - qpa1 Else qpri1 = qpa1
                            Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)

                            qpa = 0 'нач. балки
                            qmaxleft = -qprip / 2 * (3 * (qpril - qpa1) ^ 2 / qpril ^ 2 - 1) + qpa _
                                * (-3 * qprip / 2 / qpril * (1 - (qpril - qpa1) ^ 2 / qpril ^ 2)) + qmaxleft
                            qmaxright = 0
                        End If
                    End If

155:            Next i
            End If
            ' Button2/Button5 rows of MS1, with a = qpa1 and b = qpril - a. Left of a the term is
            ' qprip*b²/L*((3a + b)*x/L² - a/L); right of a it also subtracts qprip*(x - a).
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                For i = 1 To MS1.Rows - 2
                    MS1.Row = i
                    MS1.Col = 3
                    If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 150
                    If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 150
                    MS1.Col = 2
                    qpa1 = Val(MS1.Text)
                    MS1.Col = 1
                    qprip = Val(MS1.Text)
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qpa1 Then
                        qrtq = qprip * (qpril - qpa1) ^ 2 / qpril * ((3 * (qpa1) + (qpril - qpa1)) _
                            * qrtx / qpril ^ 2 - qpa1 / qpril) + qrtq
                    Else
                        qrtq = qprip * (qpril - qpa1) ^ 2 / qpril * ((3 * (qpa1) + (qpril - qpa1)) _
                            * qrtx / qpril ^ 2 - qpa1 / qpril) - qprip * (qrtx - qpa1) + qrtq
                    End If
                    kesza = 1
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = qpril / 2 'середина балки
                            MS3.Col = 0
                            MS3.Row = i
                            MS3.Text = "P" + Str(i)
                            MS3.Col = 1 'мом.в середине от стержней от распределенной
                            If qpa <= qpa1 Then 'нах. lst от q от стержня
                                qtar = qprip * (qpril - qpa1) ^ 2 / qpril * ((3 * (qpa1) + (qpril _
                                - qpa1)) * qpa / qpril ^ 2 - qpa1 / qpril)
                            Else
                                qtar = qprip * (qpril - qpa1) ^ 2 / qpril * ((3 * (qpa1) + (qpril - _
                                 qpa1)) * qpa / qpril ^ 2 - qpa1 / qpril) - qprip * (qpa - qpa1)
                            End If
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'момент от выпуклости  от стержня
                            If qpa1 > qpa Then qpri1 = qpril - qpa1 Else qpri1 = qpa1
                            MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                        End If
                    End If
                    ' Both end values are summed here. Example: L = 6, a = 2 and qprip = 3 add
                    ' -2.667 to qmaxleftall at x = 0 and -1.333 to qmaxrightall at x = L.
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = 0 'нач. балки
                            qmaxleftall = qprip * (qpril - qpa1) ^ 2 / qpril * ((3 * (qpa1) + (qpril _
                                - qpa1)) * qpa / qpril ^ 2 - qpa1 / qpril) + qmaxleftall
                            qpa = qpril 'конец балки
                            qmaxrightall = qprip * (qpril - qpa1) ^ 2 _
                            / qpril * ((3 * (qpa1) + (qpril - qpa1)) * qpa / qpril ^ 2 - _
                            qpa1 / qpril) - qprip * (qpa - qpa1) + qmaxrightall
                        End If
                    End If
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                            qpa = qpril / 2 'середина балки

                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i
                            Form4.MS4.Text = "P" + Str(i)
                            Form4.MS4.Col = 1 'мом.в середине от стержней от распределенной
                            If qpa <= qpa1 Then 'нах. lst от q от стержня
                                qtar = qprip * (qpril - qpa1) ^ 2 / qpril * ((3 * (qpa1) + (qpril _
                                - qpa1)) * qpa / qpril ^ 2 - qpa1 / qpril)
                            Else
                                qtar = qprip * (qpril - qpa1) ^ 2 / qpril * ((3 * (qpa1) + (qpril - _
                                 qpa1)) * qpa / qpril ^ 2 - qpa1 / qpril) - qprip * (qpa - qpa1)
                            End If
                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'момент от выпуклости  от стержня
                            If qpa1 > qpa Then qpri1 = qpril - qpa1 Else qpri1 = qpa1
                            Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)

                            qpa = 0 'нач. балки
                            qmaxleft = qprip * (qpril - qpa1) ^ 2 / qpril * ((3 * (qpa1) + (qpril _
                                - qpa1)) * qpa / qpril ^ 2 - qpa1 / qpril) + qmaxleft
                            qpa = qpril 'конец балки
                            qmaxright = qprip * (qpril - qpa1) ^ 2 _
                            / qpril * ((3 * (qpa1) + (qpril - qpa1)) * qpa / qpril ^ 2 - _
                            qpa1 / qpril) - qprip * (qpa - qpa1) + qmaxright
                        End If
                    End If
150:            Next i
            End If

            'график q от вып. момент.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                ' Segment rows as above, but with separate end values: qrtmsv1 at x = 0 and
                ' qrtmsv1_ at x = qpril. mxr1 is the slope before the segment and mxl1 the slope
                ' after it. Beyond the segment the term is qrtmsv1_ - mxl1*(qpril - x). Example:
                ' qpril = 6, qpa1 = 2, qi = 2 and qprip = 1 give both end values -1.444 and mxr1 =
                ' 1, so x = 1 adds -0.444.
                For i = 1 To MS6.Rows - 2
                    MS6.Row = i
                    MS6.Col = 4
                    If MS6.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 1155
                    If MS6.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 1155
                    MS6.Col = 2
                    qpa1 = Val(MS6.Text)
                    MS6.Col = 3
                    qi = Val(MS6.Text)
                    MS6.Col = 1
                    qprip = Val(MS6.Text)
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    ql1 = qpa1 + qi / 2
                    qr1 = qpril - (qpa1 + qi / 2)
                    qrtmr1 = qprip * qi * (qpril - (qpa1 + qi / 2)) / qpril
                    qrtml1 = -qprip * qi * (qpa1 + qi / 2) / qpril
                    qrtmsv1 = -qprip * qi / qpril ^ 2 * (ql1 * qr1 ^ 2 - qi ^ 2 _
                     / 12 * (2 * qr1 - ql1))
                    qrtmsv1_ = -qprip * qi / qpril ^ 2 * (ql1 ^ 2 * qr1 - qi ^ 2 _
                     / 12 * (2 * ql1 - qr1))
                    mxr1 = qrtmr1 - (qrtmsv1 - qrtmsv1_) / qpril
                    mxl1 = qrtml1 - (qrtmsv1 - qrtmsv1_) / qpril
                    If qrtx <= qpa1 Then qrtq = qrtmsv1 + mxr1 * qrtx + qrtq
                    If qrtx > qpa1 And qrtx < qpa1 + qi Then qrtq = mxr1 * qrtx + qrtmsv1 - qprip * (qrtx - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2 + qrtq
                    If qrtx >= qpa1 + qi Then qrtq = qrtmsv1_ - mxl1 * (qpril - qrtx) + qrtq
                    kesza = 1
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = qpril / 2 'середина балки
                            MS3.Col = 0
                            MS3.Row = i + MS1.Rows - 2 + MS5.Rows - 2
                            MS3.Text = "P[q]" + Str(i)
                            'поиск максимального момента
                            MS3.Col = 1 'момент в середине от стержней от распределенной
                            If qpa <= qpa1 Then qtar = qrtmsv1 + mxr1 * qpa
                            If qpa > qpa1 And qpa < qpa1 + qi Then qtar = mxr1 * qpa + qrtmsv1 - qprip * (qpa - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2
                            If qpa >= qpa1 + qi Then qtar = qrtmsv1_ - mxl1 * (qpril - qpa)
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'момент от выпуклосьти  от стержня
                            If qpa1 + qi / 2 > qpa Then qpri1 = qpril - (qpa1 + qi / 2) Else qpri1 = qpa1 + qi / 2
                            MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                        End If
                    End If
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = 0 'нач. балки 'поиск максимал. момента в нач.балки
                            ' Each row adds its two end values, -1.444 and -1.444 in the example
                            ' above.
                            qmaxleftall = qrtmsv1 + mxr1 * qpa + qmaxleftall
                            qpa = qpril 'конец балки 'поиск максимал. момента в кон.балки
                            qmaxrightall = qrtmsv1_ - mxl1 * (qpril - qpa) + qmaxrightall
                        End If
                    End If
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                            qpa = qpril / 2 'середина балки

                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i
                            Form4.MS4.Text = "P[q]" + Str(i)
                            'поиск максимального момента
                            Form4.MS4.Col = 1 'момент в середине от стержней от распределенной
                            If qpa <= qpa1 Then qtar = qrtmsv1 + mxr1 * qpa
                            If qpa > qpa1 And qpa < qpa1 + qi Then qtar = mxr1 * qpa + qrtmsv1 - qprip * (qpa - (qpa1 + qi / 2) + 0.5 * qi) ^ 2 / 2
                            If qpa >= qpa1 + qi Then qtar = qrtmsv1_ - mxl1 * (qpril - qpa)
                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'момент от выпуклосьти  от стержня
                            If qpa1 + qi / 2 > qpa Then qpri1 = qpril - (qpa1 + qi / 2) Else qpri1 = qpa1 + qi / 2
                            Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)

                            qpa = 0 'нач. балки 'поиск максимал. момента в нач.балки
                            qmaxleft = qrtmsv1 + mxr1 * qpa + qmaxleft
                            qpa = qpril 'конец балки 'поиск максимал. момента в кон.балки
                            qmaxright = qrtmsv1_ - mxl1 * (qpril - qpa) + qmaxright
                        End If
                    End If
1155:           Next i
            End If

            'график q от силы на сост.стержне и в точке
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                ' Button2/Button6 rows of MS1: left of qpa1 the term is -qprip*(qpa1 - x), falling
                ' to 0 at qpa1 and staying 0 beyond. With itrpro = 6 the side is mirrored:
                ' -qprip*(x - qpa1) right of qpa1 and 0 before it. Example: qprip = 2 and qpa1 = 3
                ' add -4 at x = 1.
                For i = 1 To MS1.Rows - 2
                    MS1.Row = i
                    MS1.Col = 3
                    If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 156
                    If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 156
                    MS1.Col = 2
                    qpa1 = Val(MS1.Text)
                    MS1.Col = 1
                    qprip = Val(MS1.Text)
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If itrpro <> 6 Then
                        If qrtx <= qpa1 Then qrtq = -qprip * (qpa1 - qrtx) + qrtq
                    Else
                        If qrtx >= qpa1 Then qrtq = -qprip * (qrtx - qpa1) + qrtq
                    End If
                    kesza = 0
                    '-----------------------------------------------------------------
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = 0 'нач. балки
                            MS3.Col = 0
                            MS3.Row = i
                            MS3.Text = "P" + Str(i)
                            'поиск максимального момента
                            MS3.Col = 1 'момент в нач.балки от стержней от силы
                            ' Here the summary is taken at the beam start (or at the far end when
                            ' itrpro = 6) rather than at the midpoint. Column 2 is a/(6L)*(3 -
                            ' a/L), with a measured from the loaded end. Example: a = 3 and L = 6
                            ' give 0.2083.
                            If itrpro <> 6 Then qtar = -qprip * qpa1
                            If itrpro = 6 Then qtar = -qprip * (qpril - qpa1)
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'момент от выпуклост. от стержн.от силы в нач.балки
                            If itrpro <> 6 Then MS3.Text = Format(qpa1 / 6 / qpril * (3 - qpa1 / qpril), "0.0################")
                            If itrpro = 6 Then MS3.Text = Format((qpril - qpa1) / 6 / qpril * (3 - (qpril - qpa1) / qpril), "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                            qpa = 0 'нач. балки
                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i
                            Form4.MS4.Text = "P" + Str(i)
                            'поиск максимального момента
                            Form4.MS4.Col = 1 'момент в нач.балки от стержней от силы
                            If itrpro <> 6 Then qtar = -qprip * qpa1
                            If itrpro = 6 Then qtar = -qprip * (qpril - qpa1)
                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'момент от выпуклост. от стержн.от силы в нач.балки
                            If itrpro <> 6 Then Form4.MS4.Text = Format(qpa1 / 6 / qpril * (3 - qpa1 / qpril), "0.0################")
                            If itrpro = 6 Then Form4.MS4.Text = Format((qpril - qpa1) / 6 / qpril * (3 - (qpril - qpa1) / qpril), "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
156:            Next i
            End If

            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                ' Segment rows of MS6, with c = qpa1 + qi/2: the term is -qprip*qi*(c - x) before
                ' the segment, -qprip*(qpa1 + qi - x)²/2 inside it and 0 after it. itrpro = 6
                ' mirrors this. Example: qprip = 1, qpa1 = 2 and qi = 2 add -6 at x = 0, -2 at x =
                ' 2 from both sides, and -0.5 at x = 3.
                For i = 1 To MS6.Rows - 2
                    MS6.Row = i
                    MS6.Col = 4
                    If MS6.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 1656
                    If MS6.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 1656
                    MS6.Col = 2
                    qpa1 = Val(MS6.Text)
                    MS6.Col = 3
                    qi = Val(MS6.Text)
                    MS6.Col = 1
                    qprip = Val(MS6.Text)
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If itrpro <> 6 Then
                        If qrtx <= qpa1 Then qrtq = -(qpa1 + qi / 2 - qrtx) * qprip * qi + qrtq
                        If qrtx > qpa1 And qrtx < qpa1 + qi Then qrtq = -(qpa1 + qi - qrtx) / 2 * qprip * (qpa1 + qi - qrtx) + qrtq
                    Else
                        If qrtx >= qpa1 + qi Then qrtq = (qpa1 + qi / 2 - qrtx) * qprip * qi + qrtq
                        If qrtx > qpa1 And qrtx < qpa1 + qi Then qrtq = -(qrtx - qpa1) / 2 * qprip * (qrtx - qpa1) + qrtq
                    End If
                    kesza = 0
                    '-----------------------------------------------------------------
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = 0 'нач. балки
                            MS3.Col = 0
                            MS3.Row = i + MS1.Rows - 2 + MS5.Rows - 2
                            MS3.Text = "P[q]" + Str(i)
                            'поиск максимального момента
                            MS3.Col = 1 'момент в нач.балки от стержней от силы
                            If itrpro <> 6 Then qtar = -(qpa1 + qi / 2 - qpa) * qprip * qi
                            ' With itrpro = 6 the summary value is taken at x = qpril, the end
                            ' where this term is nonzero.
                            If itrpro = 6 Then
                                qpa = qpril
                                qtar = (qpa1 + qi / 2 - qpa) * qprip * qi
                            End If
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'момент от выпуклост. от стержн.от силы в нач.балки
                            If itrpro <> 6 Then MS3.Text = Format((qpa1 + qi / 2) / 6 / qpril * (3 - (qpa1 + qi / 2) / qpril), "0.0################")
                            If itrpro = 6 Then MS3.Text = Format((qpril - (qpa1 + qi / 2)) / 6 / qpril * (3 - (qpril - (qpa1 + qi / 2)) / qpril), "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                            qpa = 0 'нач. балки
                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i
                            Form4.MS4.Text = "P[q]" + Str(i)
                            'поиск максимального момента
                            Form4.MS4.Col = 1 'момент в нач.балки от стержней от силы
                            If itrpro <> 6 Then qtar = -(qpa1 + qi / 2 - qpa) * qprip * qi
                            If itrpro = 6 Then
                                qpa = qpril
                                qtar = (qpa1 + qi / 2 - qpa) * qprip * qi
                            End If
                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'момент от выпуклост. от стержн.от силы в нач.балки
                            If itrpro <> 6 Then Form4.MS4.Text = Format((qpa1 + qi / 2) / 6 / qpril * (3 - (qpa1 + qi / 2) / qpril), "0.0################")
                            If itrpro = 6 Then Form4.MS4.Text = Format((qpril - (qpa1 + qi / 2)) / 6 / qpril * (3 - (qpril - (qpa1 + qi / 2)) / qpril), "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
1656:           Next i
            End If

            'график q от силы 
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                ' MS5 rows here add a constant: -qprip on [0, qpa1], or +qprip on [qpa1, qpril]
                ' when itrpro = 6.
                For i = 1 To MS5.Rows - 2
                    MS5.Row = i
                    MS5.Col = 3
                    If MS5.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 1567
                    If MS5.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 1567
                    MS5.Col = 2
                    qpa1 = Val(MS5.Text)
                    MS5.Col = 1
                    qprip = Val(MS5.Text)
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If itrpro <> 6 Then
                        If qrtx <= qpa1 Then qrtq = -qprip + qrtq
                    Else
                        If qrtx >= qpa1 Then qrtq = qprip + qrtq
                    End If
                    kesza = 0
                    '-----------------------------------------------------------------
                    If kraspr = 0 And qmtrans_tm = 0 Then
                        If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                            qpa = 0 'нач. балки
                            MS3.Col = 0
                            MS3.Row = i + MS1.Rows - 2
                            MS3.Text = "P" + Str(i)
                            'поиск максимального момента
                            MS3.Col = 1 'момент в нач.балки от стержней от силы
                            If itrpro <> 6 Then qtar = -qprip
                            If itrpro = 6 Then qtar = qprip
                            MS3.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            MS3.Col = 2  'момент от выпуклост. от стержн.от силы в нач.балки
                            MS3.Text = Format(qpa1 / 6 / qpril * (3 - qpa1 / qpril), "0.0################")
                            n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
                    If kraspr1 = 0 And qmtrans_tm = 0 Then
                        If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                            qpa = 0 'нач. балки
                            Form4.MS4.Col = 0
                            Form4.MS4.Row = i + MS1.Rows - 2
                            Form4.MS4.Text = "P" + Str(i)
                            'поиск максимального момента
                            Form4.MS4.Col = 1 'момент в нач.балки от стержней от силы
                            If itrpro <> 6 Then qtar = -qprip
                            If itrpro = 6 Then qtar = qprip
                            Form4.MS4.Text = Format(qtar + qpri_v1, "0.0#####")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            Form4.MS4.Col = 2  'момент от выпуклост. от стержн.от силы в нач.балки
                            Form4.MS4.Text = Format(qpa1 / 6 / qpril * (3 - qpa1 / qpril), "0.0################")
                            n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                            qmaxleft = 0
                            qmaxright = 0
                        End If
                    End If
1567:           Next i
            End If

            ' Adds a straight line between the two end values qmsle and qmspr to the sample. The
            ' same line evaluated at qpril/2 goes into qrtqf, the value that the distributed-total
            ' row reports.
            If itrpro <> 0 And itrpro <> 6 And itrpro <> 12 Then 'насчет опорных моментов
                If qmtrans_tm <> 0 Then 'текущее значение координаты
                    qrtx_ = qrtx
                Else
                    qrtx_ = (isq - 30) * qsc
                End If
                ' Under this itrpro = 7 combination the line runs from -qmspr/2 at x = 0 to qmspr
                ' at x = qpril. Example: qmspr = 4 and x = qpril/2 add 1.
                If _
                    Combo6.SelectedIndex = 0 And qmspr <> 0 And Not Check2(3).Checked And
                    itrpro = 7 And _Toolbar3_Button2.Checked = True _
                    Then
                    qrtq = qrtq - qmspr / 2 + (qmspr - -qmspr / 2) * qrtx_ / qpril
                    qrtqf = qrtqf - qmspr / 2 + (qmspr - -qmspr / 2) * (qpril / 2) / qpril
                Else
                    ' Example: qmsle = -4 and qmspr = -2 add -3 at the midpoint.
                    qrtq = qrtq + qmsle + (qmspr - qmsle) * qrtx_ / qpril
                    'если посл.загр. -q в педпол.части, то сдвиг эп.влево
                    qrtqf = qrtqf + qmsle + (qmspr - qmsle) * (qpril / 2) / qpril
                End If
            End If
            ' The largest |q| of this run sets the vertical scale afterwards.
            If Math.Abs(qrtq) > qrtmmax Then qrtmmax = Math.Abs(qrtq)
            ' Single-point mode ends here after one evaluation. With ipodp = 1 qmtrans_tm is not
            ' overwritten, so it still holds the coordinate.
            If qmtrans_tm <> 0 Then
                If ipodp <> 1 Then qmtrans_tm = qrtq 'в этой строке сохраняется q(l/2) в перем.передачи
                Exit Sub
            End If
            ' Trapezoid sums over the positive part: the area grows by dx*(previous + current)/2,
            ' and jpri grows by that area times the strip's mean x. Example: previous x = 1, q = 2
            ' and current x = 1.5, q = 3 add 1.25 to qplm and 1.5625 to jpri. After a change of
            ' sign the previous value counts as 0.
            If ipodp = 1 And irisq = 1 Then
                If (qrtq > 0 Or qrtq = 0 And qrtq_all > 0) Then
                    qplm = qplm + (qrtx - qrtx_all) * (qrtq_all + qrtq) / 2
                    jpri = jpri + (qrtx + qrtx_all) / 2 * ((qrtx - qrtx_all) * (qrtq_all + qrtq) / 2)
                    qrtx_all = qrtx
                    qrtq_all = qrtq
                    qrtqf_all = 0
                End If
                ' The same sums for the negative part go into qplm_m and jpri_m. A zero value
                ' joins whichever part the previous sample belonged to.
                If (qrtq < 0 Or qrtq = 0 And qrtqf_all < 0) Then
                    qplm_m = qplm_m + (qrtx - qrtx_all) * (qrtqf_all + qrtq) / 2
                    jpri_m = jpri_m + (qrtx + qrtx_all) / 2 * ((qrtx - qrtx_all) * (qrtqf_all + qrtq) / 2)
                    qrtx_all = qrtx 'что самое главное координ.
                    qrtqf_all = qrtq 'q от расп.нагр
                    qrtq_all = 0
                End If
            End If
            ' Pass 2 feeds the separate _all totals, so the two passes can be compared.
            If ipodp = 1 And irisq = 2 Then
                If (qrtq > 0 Or qrtq = 0 And qrtq_all > 0) Then
                    qplm_all = qplm_all + (qrtx - qrtx_all) * (qrtq_all + qrtq) / 2
                    jpri_all = jpri_all + (qrtx + qrtx_all) / 2 * ((qrtx - qrtx_all) * (qrtq_all + qrtq) / 2)
                    qrtx_all = qrtx
                    qrtq_all = qrtq
                    qrtqf_all = 0
                End If
                If (qrtq < 0 Or qrtq = 0 And qrtqf_all < 0) Then
                    qplm_all_m = qplm_all_m + (qrtx - qrtx_all) * (qrtqf_all + qrtq) / 2
                    jpri_all_m = jpri_all_m + (qrtx + qrtx_all) / 2 * ((qrtx - qrtx_all) * (qrtqf_all + qrtq) / 2)
                    qrtx_all = qrtx 'что самое главное координ.
                    qrtqf_all = qrtq 'q от расп.нагр
                    qrtq_all = 0
                End If
            End If

            ' The distributed-total row is written once, from the first sample. Setting kraspr = 1
            ' stops both this row and every per-row summary above from being rewritten later in
            ' the call.
            If kraspr = 0 Then
                If (Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2 Then
                    MS3.Row = MS3.Rows - 1
                    MS3.Col = 0
                    MS3.Text = "q (распред.)"
                    MS3.Col = 1 'q от распред.нагрузки в сеч. прол
                    MS3.Text = Format(qrtqf, "0.0000##")
                    kraspr = 1
                    n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                    If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                    MS3.Col = 2
                    If sqrtqf = "5/48" Then MS3.Text = Format(5 / 48, "0.0################")
                    If sqrtqf = "1/4" Then MS3.Text = Format(1 / 4, "0.0################")
                    n1 = InStr(1, MS3.Text, ",", CompareMethod.Text)
                    If n1 > 0 Then MS3.Text = Strings.Left(MS3.Text, n1 - 1) & "." & Strings.Right(MS3.Text, Len(MS3.Text) - n1)
                    ' With itrpro set, the end totals are taken from the support line's end values
                    ' with sign reversed, replacing any sums built above.
                    If itrpro <> 0 Then
                        qmaxleftall = -qmsle
                        qmaxrightall = -qmspr
                    End If
                End If
            End If
            If kraspr1 = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    Form4.MS4.Row = Form4.MS4.Rows - 1
                    Form4.MS4.Col = 0
                    Form4.MS4.Text = "q (распред.)"
                    Form4.MS4.Col = 1 'q от распред.нагрузки в сеч. прол
                    Form4.MS4.Text = Format(qrtqf, "0.0000##")
                    kraspr1 = 1
                    n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                    If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                    Form4.MS4.Col = 2
                    If sqrtqf = "5/48" Then Form4.MS4.Text = Format(5 / 48, "0.0################")
                    If sqrtqf = "1/4" Then Form4.MS4.Text = Format(1 / 4, "0.0################")
                    n1 = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                    If n1 > 0 Then Form4.MS4.Text = Strings.Left(Form4.MS4.Text, n1 - 1) & "." & Strings.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - n1)
                    ' Both statements after Then belong to the single-line If.
                    If itrpro <> 0 Then qmaxleft = -qmsle : qmaxright = -qmspr
                End If
            End If
            ' A forced exact coordinate is dropped after use, except after the left-side MS1
            ' sample (iyes = 1), whose coordinate is still needed by the check that forces the
            ' right-side sample.
            If iyes >= 2 And qrtx1 <> 0 Then qrtx1 = 0
            p4.ForeColor = ColorTranslator.FromOle(&HC00000)
            pen1.Color = ColorTranslator.FromOle(&HC00000)
            ' Drawing happens only in a run whose scale is known and when iop7 = 0.
            If qsc1 <> -1 And iop7 = 0 Then
                If ktip = 1 Then
                    If irisq = 1 Then
                        ' Maps the sample into the interval's share of the axis. Example: qrtx0 =
                        ' 4, qscz = 10/600, qsc = 6/600 and isq = 130 give x = 30 + 240 + 60 =
                        ' 330.
                        q = 30 + qrtx0 / qscz + (isq - 30) * qsc / qscz
                        If qrtq <> 0 Then
                            CrX1 = q
                            ' Positive q is drawn below the axis, because screen y grows downward.
                            CrY1 = le / 2 + qrtq * qsc1
                            ' ktip = 1 marks each nonzero point with a filled dot of size ktid.
                            graf4.DrawEllipse(pen1, CSng(CrX1 - ktid / 2), CSng(CrY1 - ktid / 2), ktid, ktid)
                            Dim b As New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0))
                            b.Color = ColorTranslator.FromOle(&HC00000)
                            graf4.FillEllipse(b, CSng(CrX1 - ktid / 2), CSng(CrY1 - ktid / 2), ktid, ktid)
                            b.Dispose()
                        End If
                        ' At the first and last samples a line drops from the axis to the curve,
                        ' closing the diagram at both ends.
                        If isq = 30 Then
                            CrX1 = q
                            CrY1 = le / 2 + qrtq * qsc1
                            graf4.DrawLine(pen1, CSng(q), CSng(le / 2), CrX1, CrY1)
                        End If
                        If isq = image5_dx - 30 Then
                            CrX1 = q
                            CrY1 = le / 2 + qrtq * qsc1
                            graf4.DrawLine(pen1, CSng(q), CSng(le / 2), CrX1, CrY1)
                        End If
                        ' Joins to the previous point. It is skipped at the first sample, where
                        ' Cr1/Cr2 hold no point of this run yet.
                        If isq <> 30 Then
                            CrX1 = q
                            CrY1 = le / 2 + qrtq * qsc1
                            graf4.DrawLine(pen1, Cr1, Cr2, CrX1, CrY1)
                        End If
                    End If
                    ' The previous point is remembered even in pass 2, although nothing is drawn
                    ' there.
                    Cr1 = q
                    Cr2 = le / 2 + qrtq * qsc1
                End If
                ' ktip = 2 draws a hatch line from the axis to the curve at every sample, plus the
                ' connecting line.
                If ktip = 2 Then
                    If irisq = 1 Then
                        q = 30 + qrtx0 / qscz + (isq - 30) * qsc / qscz
                        CrX1 = q
                        CrY1 = le / 2 + qrtq * qsc1
                        graf4.DrawLine(pen1, CSng(q), CSng(le / 2), CrX1, CrY1)
                        If isq = 30 Then
                            CrX1 = q
                            CrY1 = le / 2 + qrtq * qsc1
                            graf4.DrawLine(pen1, CSng(q), CSng(le / 2), CrX1, CrY1)
                        End If
                        If isq = image5_dx - 30 Then
                            CrX1 = q
                            CrY1 = le / 2 + qrtq * qsc1
                            graf4.DrawLine(pen1, CSng(q), CSng(le / 2), CrX1, CrY1)
                        End If
                        If isq <> 30 Then
                            CrX1 = q
                            CrY1 = le / 2 + qrtq * qsc1
                            ' After an MS5 position sample the join is drawn vertically at the
                            ' previous x, so the jump shows as a step rather than a slope.
                            If iyes = 22 Then CrX1 = Cr1
                            graf4.DrawLine(pen1, Cr1, Cr2, CrX1, CrY1)
                        End If
                    End If
                    ' The stored x is CrX1, so after a vertical jump the next join starts from the
                    ' same x.
                    Cr1 = CrX1
                    Cr2 = le / 2 + qrtq * qsc1
                End If
            End If
            ' With iop7 set, all labelling is skipped and only the extremes are updated.
            If iop7 <> 0 Then GoTo 35
            p4.ForeColor = Color.Black
            ' At the first sample a negative value is labelled 15 pixels above its point. With
            ' itrpro above 6 this label is skipped, unless itrpro = 7 with Check2(2) set, which
            ' falls through the empty branch.
            If isq = 30 And qsc1 <> -1 And qrtq < 0 Then
                If itrpro = 7 And Check2(2).Checked = True Then
                ElseIf itrpro > 6 And isq = 30 Then
                    GoTo 36
                End If
                CrY1 = CrY1 - 15 'для отрицательной эпюры q (Ail)
                If irisq = 1 Then graf4.DrawString(Format(qrtq, stoze), ft4, Brushes.Black, CrX1, CrY1)
            End If
36:         If isq = 30 And qsc1 <> -1 And qrtq > 0 Then
                If itrpro = 7 And Check2(2).Checked = True Then
                ElseIf itrpro > 6 And isq = 30 Then
                    GoTo 37
                End If
                ' A positive first value is not labelled here. It only becomes a candidate for the
                ' single positive label drawn after both passes.
                CrY1 = CrY1 + 5 'для положительной эпюры q (Ail)
                If irisq = 1 Then If qmpre1 < qrtq Then qmpre1 = qrtq : Cr3 = qrtx : CrX4 = CrX1 : CrY4 = CrY1
            End If
37:         If ((iyes = 2 Or isq = image5_dx - 30 Or iyes = 22) And qsc1 <> -1 And qrtq < 0) Then
                CrX1 = CrX1 - 3
                CrY1 = CrY1 - 15 'для отрицательной эпюры q (Ail)
                If irisq = 1 Then graf4.DrawString(Format(qrtq, stoze), ft4, Brushes.Black, CrX1, CrY1)
            End If
            If ((iyes = 2 Or isq = image5_dx - 30 Or iyes = 22) And qsc1 <> -1 And qrtq > 0) Then
                CrY1 = CrY1 + 5 'для положительной эпюры q (Ail)
                If irisq = 1 Then If qmpre1 < qrtq Then qmpre1 = qrtq : Cr3 = qrtx : CrX4 = CrX1 : CrY4 = CrY1
            End If
            ' After the fixed-position samples, positive values become label candidates and
            ' negative ones are labelled 20 pixels above their point.
            If ((iyes >= 3 And iyes <= 10 Or iyes = 33 Or iyes = 333) And qsc1 <> -1 And qrtq > 0) Then
                CrY1 = CrY1 + 4 'для положительной эпюры q (Ail)
                If irisq = 1 Then If qmpre1 < qrtq Then qmpre1 = qrtq : Cr3 = qrtx : CrX4 = CrX1 : CrY4 = CrY1
            End If
            ' For the iyes = 44 sample the candidate also requires Text1(3) + Text1(7) to be
            ' positive.
            If iyes = 44 And qsc1 <> -1 And Val(Text1(3).Text) + Val(Text1(7).Text) > 0 Then
                CrY1 = CrY1 + 2 'для положительной эпюры q (Ail)
                If irisq = 1 Then If qmpre1 < qrtq Then qmpre1 = qrtq : Cr3 = qrtx : CrX4 = CrX1 : CrY4 = CrY1
            End If
            If ((iyes >= 3 And iyes <= 10 Or iyes = 33 Or iyes = 333) And qsc1 <> -1 And qrtq < 0) Then
                CrX1 = CrX1 - 2
                CrY1 = CrY1 - 20 'для отрицательной эпюры q (Ail)
                If irisq = 1 Then graf4.DrawString(Format(qrtq, stoze), ft4, Brushes.Black, CrX1, CrY1)
            End If
35:         If (qsc1 <> -1 And qrtq < 0 And qrmmax1 > qrtq) Then
                qrmmax1 = qrtq
                qrmmax2 = qrtx
                If irisq = 1 Then ww = CrX1 : tt = CrY1
                If ipodp = 1 Then ii222 = itrpro1 Else ii222 = itrpro
                If ii222 <> 0 Then qrmmaxi(ii222, 1) = qrtq : qrmmaxi(ii222, 2) = qrtx
            End If
            ' The most positive value and its coordinate go into columns 3–4 and also update the
            ' pass-1 label candidate.
            If (qsc1 <> -1 And qrtq > 0 And qrmmax3 < qrtq) Then
                qrmmax3 = qrtq
                qrmmax4 = qrtx
                If irisq = 1 Then If qmpre1 < qrmmax3 Then qmpre1 = qrmmax3 : Cr3 = qrtx : CrX4 = CrX1 : CrY4 = CrY1
                If ipodp = 1 Then ii222 = itrpro1 Else ii222 = itrpro
                If ii222 <> 0 Then qrmmaxi(ii222, 3) = qrtq : qrmmaxi(ii222, 4) = qrtx
            End If
            ' The extremes multiplied by 1e+5 are stored in columns 5–6 for pass 1 and 11–12 for
            ' pass 2.
            If irisq = 1 Then
                qrmmaxcrc1 = qrmmax1 * 1e+5
                qrmmaxcrc2 = qrmmax3 * 1e+5
                If itrpro > 0 Then
                    qrmmaxi(itrpro, 5) = qrmmaxcrc1
                    qrmmaxi(itrpro, 6) = qrmmaxcrc2
                End If
            End If
            If irisq = 2 Then
                qrmmaxcrc1_ = qrmmax1 * 1e+5
                qrmmaxcrc2_ = qrmmax3 * 1e+5
                If itrpro > 0 Then
                    qrmmaxi(itrpro, 11) = qrmmaxcrc1_
                    qrmmaxi(itrpro, 12) = qrmmaxcrc2_
                End If
            End If
            ' Resumes the chain of forced-sample checks just after the one that fired, so each
            ' fixed position is taken at most once per step. Resume order: 3→33, 33→3333, 44→133,
            ' 4→66, 333→3334, 5→1177, 6→1178, 7→1179, 8→1180, 9→1181, 10→1182.
            If iyes = 3 Then
                iyes = 0
                GoTo 33
            End If
            If iyes = 33 Then
                iyes = 0
                GoTo 3333
            End If
            If iyes = 333 Then
                iyes = 0
                GoTo 3334
            End If
            If iyes = 4 Then
                iyes = 0
                GoTo 66
            End If

            If iyes = 44 Then
                iyes = 0
                GoTo 133
            End If
            If iyes = 5 Then
                iyes = 0
                GoTo 1177
            End If
            If iyes = 6 Then
                iyes = 0
                GoTo 1178
            End If
            If iyes = 7 Then
                iyes = 0
                GoTo 1179
            End If
            If iyes = 8 Then
                iyes = 0
                GoTo 1180
            End If
            If iyes = 9 Then
                iyes = 0
                GoTo 1181
            End If
            If iyes = 10 Then
                iyes = 0
                GoTo 1182
            End If
            ' An ordinary sample, or one of the iyes values 1, 2 and 22, falls through here and
            ' runs the full chain from the start.
            iyes = 0
            ' After the final snap to the right end, the load-position checks are skipped.
            If iy1 = 1 Then GoTo 222 'пропустить опред.коорд., когда произошел переход от + q к -q (или наоборот)'
            ' A row's position a is forced as a sample when it lies strictly between this sample
            ' and the next, or sits exactly on this one. Example: step 5, qsc = 0.01 and a = 1.98.
            ' At isq = 225, isq is set to 227 with qrtx1 = 1.979 (iyes = 1). At isq = 227, isq is
            ' set to 229 with qrtx1 = 1.981 (iyes = 2). The loop then carries on with 234.
            For i = 1 To MS1.Rows - 2   'точки под силой P
                MS1.Row = i
                MS1.Col = 3
                If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 1245
                If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 1245
                MS1.Col = 2
                If (isq + kmas * qpril1 / Val(Text1(2).Text) - 30) * qsc > Val(MS1.Text) _
                    And (isq - 30) * qsc < Val(MS1.Text) _
                    Or (isq - 30) * qsc = Val(MS1.Text) Then
                    ' The pixel just left of a, Fix(a/qsc + 29), means the left side has already
                    ' been sampled, so the right side is taken next. Otherwise the left side is
                    ' taken first.
                    If isq = Fix(Val(MS1.Text) / qsc + 30 - 1) Then
                        isq = Val(MS1.Text) / qsc + 30 + 1
                        iyes = 2
                        qrtx1 = Val(MS1.Text) + 0.001
                        ' If the right-side coordinate would pass qpril, that sample is dropped
                        ' and the MS1 loop stops, continuing with the MS5 positions.
                        If qrtx1 > qpril Then iyes = 0 : qrtx1 = 0 : Exit For
                        GoTo 383
                    Else
                        isq = Fix(Val(MS1.Text) / qsc + 30 - 1)
                        qrtx1 = Val(MS1.Text) - 0.001
                        If qrtx1 + 0.002 > qpril Then qrtx = qpril
                        iyes = 1
                        GoTo 383
                    End If
                End If
1245:       Next i
            ' MS5 positions are forced the same way, but both sides use iyes = 22, so the jump is
            ' drawn as a vertical step.
            For i = 1 To MS5.Rows - 2   'точки под моментом M
                MS5.Row = i
                MS5.Col = 3
                If MS5.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 1246
                If MS5.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 1246
                MS5.Col = 2
                If (isq + kmas * qpril1 / Val(Text1(2).Text) - 30) * qsc > Val(MS5.Text) _
                    And (isq - 30) * qsc < Val(MS5.Text) _
                    Or (isq - 30) * qsc = Val(MS5.Text) Then
                    If isq = Fix(Val(MS5.Text) / qsc + 30 - 1) Then
                        isq = Val(MS5.Text) / qsc + 30 + 1
                        iyes = 22
                        qrtx1 = Val(MS5.Text) + 0.001
                        If qrtx1 > qpril Then iyes = 0 : qrtx1 = 0 : Exit For
                        GoTo 383
                    Else
                        isq = Fix(Val(MS5.Text) / qsc + 30 - 1)
                        qrtx1 = Val(MS5.Text) - 0.001
                        If qrtx1 + 0.002 > qpril Then qrtx = qpril
                        iyes = 22
                        GoTo 383
                    End If
                End If
1246:       Next i

222:        If (Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2) Then
                qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text) + Val(Text1(3).Text) + Val(Text1(7).Text)
            End If
            If (Ch3.Checked = True And Ch4.Checked = False And irisq = 1) Then
                qprip = Val(Text10.Text) + qrtqsv + Val(Text1(3).Text)
            End If
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text100.Text) + Val(Text1(7).Text)
            End If
            'точки под распределенной силой q на сост.стержне
            If ((_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Or _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True) And qprip > 0) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                If (isq + kmas * qpril1 / Val(Text1(2).Text) - 30) * qsc > qpril / 2 And (isq - 30) * qsc < qpril / 2 _
                    Or isq = Fix(qpril / 2 / qsc + 30) Then
                    ' The midpoint qpril/2 is forced when it lies strictly between this sample and
                    ' the next, or when isq already equals its pixel. isq is snapped to that pixel
                    ' and qrtx1 set to the exact midpoint.
                    isq = Fix(qpril / 2 / qsc + 30)
                    qrtx1 = qpril / 2
                    iyes = 3
                    GoTo 383
                End If
            End If
33:         If ((_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Or _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True) And qprip > 0) And itrpro > 6 And itrpro < 12 Then
                ' Forces a sample at a coordinate built from qrmax(itrpro, 1..2) and the slope of
                ' the support line. Example: qmsle = -4, qmspr = -2, qpril = 6, qrmax values 2 and
                ' -3 give 2.8.
                q1 = (qmspr - qmsle) / qpril
                q1 = (qrmax(itrpro, 1) + q1) / (Math.Abs(qrmax(itrpro, 1)) + Math.Abs(qrmax(itrpro, 2))) * qpril
                'точки под распределенной силой q на сост.стержне
                If (isq + kmas * qpril1 / Val(Text1(2).Text) - 30) * qsc > q1 And (isq - 30) * qsc < q1 _
                        Or isq = Fix(q1 / qsc + 30) Then
                    ii111 = Fix(q1 / qsc + 30)
                    ' A coordinate whose pixel falls outside the drawn range is skipped, and the
                    ' chain moves on.
                    If ii111 > image5_dx - 30 Or ii111 < 30 Then GoTo 3333 'если опорные моменты м.напросвет
                    isq = Fix(q1 / qsc + 30)
                    qrtx1 = q1
                    iyes = 33
                    GoTo 383
                End If
            End If
3333:       If ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True) And qprip > 0) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                q1 = (isq + kmas * qpril1 / Val(Text1(2).Text) - 30) * qsc
                ' Forces a sample at the fixed fraction 0.585 of qpril, using the same
                ' between-samples test.
                q11 = 0.585 * qpril
                q2 = (isq - 30) * qsc
                q3 = Fix(0.585 * qpril / qsc + 30)
                If q1 > q11 And q2 < q11 _
                    Or isq = q3 Then
                    isq = Fix(0.585 * qpril / qsc + 30)
                    qrtx1 = 0.585 * qpril
                    iyes = 44
                    GoTo 383
                End If
            End If
133:        If ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True) And qprip > 0) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                q1 = (isq + kmas * qpril1 / Val(Text1(2).Text) - 30) * qsc
                ' Forces a sample at the fixed fraction 0.625 of qpril.
                q11 = 0.625 * qpril
                q2 = (isq - 30) * qsc
                q3 = Fix(0.625 * qpril / qsc + 30)
                If q1 > q11 And q2 < q11 _
                        Or isq = q3 Then
                    isq = Fix(0.625 * qpril / qsc + 30)
                    qrtx1 = 0.625 * qpril
                    iyes = 4
                    GoTo 383
                End If
            End If
66:         If (((_Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True)) And qprip > 0 And qprip > 0 And itrpro = 7) Then
                ' The itrpro = 7 variant of the support-line coordinate uses the slope
                ' 1.5*qmspr/qpril, matching the special line added to each sample above.
                If (Combo6.SelectedIndex = 0 And qmspr <> 0 And Not Check2(3).Checked And
                    itrpro = 7) Then
                    'точки под распределенной силой q на сост.стержне
                    q1 = (qmspr - -qmspr / 2) / qpril
                    q1 = (qrmax(itrpro, 1) + q1) / (Math.Abs(qrmax(itrpro, 1)) + Math.Abs(qrmax(itrpro, 2))) * qpril
                    If (isq + kmas * qpril1 / Val(Text1(2).Text) - 30) * qsc > q1 And (isq - 30) * qsc < q1 _
                            Or isq = Fix(q1 / qsc + 30) Then
                        ii111 = Fix(q1 / qsc + 30)
                        ' Outside the drawn range the sample is skipped, and the chain resumes at
                        ' the next check.
                        If ii111 > image5_dx - 30 Or ii111 < 30 Then GoTo 3334 'если опорные моменты м.напросвет 
                        isq = ii111
                        qrtx1 = q1
                        iyes = 333
                        GoTo 383
                    End If
                End If
            End If
3334:       If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then
                ' qprip is rebuilt from a different pair of text boxes, again chosen by pass and
                ' checkboxes. Each following check is enabled only when its sum is positive and
                ' the matching Tb4 item is visible.
                qprip = Val(Text14.Text) + Val(Text140.Text)
            End If
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then
                qprip = Val(Text14.Text)
            End If
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text140.Text)
            End If

            ' Forces a sample at 0.5774 of qpril when Tb4 item 3 is visible.
            If ((_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True) And qprip > 0 And Tb4.Items(3).Visible = True) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                q1 = (isq + kmas * qpril1 / _
                    Val(Text1(2).Text) - 30) * qsc 'абс.коорд.т. под распред.
                q11 = 0.5774 * qpril 'абс.коорд.т. подвыпукл.
                q2 = (isq - 30) * qsc
                q3 = Fix(0.5774 * qpril / qsc + 30)
                If q1 > q11 And q2 < q11 Or isq = q3 Then
                    isq = Fix(0.5774 * qpril / qsc + 30)
                    qrtx1 = 0.5774 * qpril
                    iyes = 5
                    GoTo 383
                End If
            End If
1177:       If (Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2) Then
                ' Next comes the mirror position qpril - 0.5774*qpril, using the Text16/Text160
                ' sum and Tb4 item 4.
                qprip = Val(Text16.Text) + Val(Text160.Text)
            End If
            If (Ch3.Checked = True And Ch4.Checked = False And irisq = 1) Then
                qprip = Val(Text16.Text)
            End If
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text160.Text)
            End If
            If ((_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True) And qprip > 0 And Tb4.Items(4).Visible = True) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                q1 = (isq + kmas * qpril1 / _
                    Val(Text1(2).Text) - 30) * qsc
                q11 = qpril - 0.5774 * qpril
                q2 = (isq - 30) * qsc
                q3 = Fix((qpril - 0.5774 * qpril) / qsc + 30)
                If q1 > q11 And q2 < q11 _
                    Or isq = q3 Then
                    isq = Fix((qpril - 0.5774 * qpril) / qsc + 30)
                    qrtx1 = qpril - 0.5774 * qpril
                    iyes = 6
                    GoTo 383
                End If
            End If
1178:       If (Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2) Then
                ' The following fixed fractions, 0.548, 0.671 and 0.553 of qpril, and mirror
                ' positions alternate between the Text14/Text140 and Text16/Text160 sums in the
                ' same way.
                qprip = Val(Text14.Text) + Val(Text140.Text)
            End If
            If (Ch3.Checked = True And Ch4.Checked = False And irisq = 1) Then
                qprip = Val(Text14.Text)
            End If
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text140.Text)
            End If
            If ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True) And qprip > 0 And Tb4.Items(3).Visible = True) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                q1 = (isq + kmas * qpril1 / _
                    Val(Text1(2).Text) - 30) * qsc
                ' Forces a sample at 0.548 of qpril under Button2/Button5.
                q11 = 0.548 * qpril
                q2 = (isq - 30) * qsc
                q3 = Fix(0.548 * qpril / qsc + 30)
                If q1 > q11 And q2 < q11 _
                    Or isq = q3 Then
                    isq = Fix(0.548 * qpril / qsc + 30)
                    qrtx1 = 0.548 * qpril
                    iyes = 7
                    GoTo 383
                End If
            End If
1179:       If (Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2) Then
                qprip = Val(Text16.Text) + Val(Text160.Text)
            End If
            If (Ch3.Checked = True And Ch4.Checked = False And irisq = 1) Then
                qprip = Val(Text16.Text)
            End If
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text160.Text)
            End If
            If ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True) And qprip > 0 And Tb4.Items(4).Visible = True) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                q1 = (isq + kmas * qpril1 / _
                    Val(Text1(2).Text) - 30) * qsc
                ' Mirror position qpril - 0.548*qpril.
                q11 = qpril - 0.548 * qpril
                q2 = (isq - 30) * qsc
                q3 = Fix((qpril - 0.548 * qpril) / qsc + 30)
                If q1 > q11 And q2 < q11 _
                    Or isq = q3 Then
                    isq = Fix((qpril - 0.548 * qpril) / qsc + 30)
                    qrtx1 = qpril - 0.548 * qpril
                    iyes = 8
                    GoTo 383
                End If
            End If
1180:       If (Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2) Then
                qprip = Val(Text14.Text) + Val(Text140.Text)
            End If
            If (Ch3.Checked = True And Ch4.Checked = False And irisq = 1) Then
                qprip = Val(Text14.Text)
            End If
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text140.Text)
            End If
            If ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True) And qprip > 0 And Tb4.Items(3).Visible = True) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                q1 = (isq + kmas * qpril1 / _
                    Val(Text1(2).Text) - 30) * qsc
                ' Forces a sample at 0.671 of qpril under Button2/Button4.
                q11 = 0.671 * qpril
                q2 = (isq - 30) * qsc
                q3 = Fix(0.671 * qpril / qsc + 30)
                If q1 > q11 And q2 < q11 _
                    Or isq = q3 Then
                    isq = Fix(0.671 * qpril / qsc + 30)
                    qrtx1 = 0.671 * qpril
                    iyes = 9
                    GoTo 383
                End If
            End If
1181:       If (Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2) Then
                qprip = Val(Text16.Text) + Val(Text160.Text)
            End If
            If (Ch3.Checked = True And Ch4.Checked = False And irisq = 1) Then
                qprip = Val(Text16.Text)
            End If
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then
                qprip = Val(Text160.Text)
            End If
            If ((_Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True) And qprip > 0 And Tb4.Items(4).Visible = True) Then
                'точки под распределенной силой q на сост.стержне и от вып.мом.
                q1 = (isq + kmas * qpril1 / _
                    Val(Text1(2).Text) - 30) * qsc
                ' Forces a sample at 0.553 of qpril under Button2/Button4.
                q11 = 0.553 * qpril
                q2 = (isq - 30) * qsc
                q3 = Fix(0.553 * qpril / qsc + 30)
                If q1 > q11 And q2 < q11 _
                    Or isq = q3 Then
                    isq = Fix(0.553 * qpril / qsc + 30)
                    qrtx1 = 0.553 * qpril
                    iyes = 10
                    GoTo 383
                End If
            End If
1182:       If ((_Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True)) Then
                ' isharnir records whether the Button1/Button4 pair is active for use outside this
                ' method.
                isharnir = 1
            Else
                isharnir = 0
            End If
            ' The same extremes update as at label 35. Here ipodp = 1 also admits the measuring
            ' run with qsc1 = -1.
            If ((ipodp = 1 Or qsc1 <> -1) And qrtq < 0 And qrmmax1 > qrtq) Then
                qrmmax1 = qrtq
                qrmmax2 = qrtx
                If irisq = 1 Then ww = CrX1 : tt = CrY1
                If ipodp = 1 Then ii222 = itrpro1 Else ii222 = itrpro
                If ii222 <> 0 Then qrmmaxi(ii222, 1) = qrtq : qrmmaxi(ii222, 2) = qrtx
            End If
            If ((ipodp = 1 Or qsc1 <> -1) And qrtq > 0 And qrmmax3 < qrtq) Then
                qrmmax3 = qrtq
                qrmmax4 = qrtx
                If irisq = 1 Then If qmpre1 < qrmmax3 Then qmpre1 = qrmmax3 : Cr3 = qrtx : CrX4 = CrX1 : CrY4 = CrY1
                If ipodp = 1 Then ii222 = itrpro1 Else ii222 = itrpro
                If ii222 <> 0 Then qrmmaxi(ii222, 3) = qrtq : qrmmaxi(ii222, 4) = qrtx
            End If
            If irisq = 1 Then
                qrmmaxcrc1 = qrmmax1 * 1e+5
                qrmmaxcrc2 = qrmmax3 * 1e+5
                If itrpro > 0 Then
                    qrmmaxi(itrpro, 5) = qrmmaxcrc1
                    qrmmaxi(itrpro, 6) = qrmmaxcrc2
                End If
            End If
            If irisq = 2 Then
                qrmmaxcrc1_ = qrmmax1 * 1e+5
                qrmmaxcrc2_ = qrmmax3 * 1e+5
                If itrpro > 0 Then
                    qrmmaxi(itrpro, 11) = qrmmaxcrc1_
                    qrmmaxi(itrpro, 12) = qrmmaxcrc2_
                End If
            End If
            ' If the next step would pass the right end, the last sample is snapped to exactly
            ' width-30 so that x = qpril is always evaluated. Example: end 630 with step 7 samples
            ' 625 and then 630. iy1 then stops the load-position checks from firing again.
            If isq + kmas * qpril1 / Val(Text1(2).Text) > image5_dx - 30 And isq <> image5_dx - 30 Then
                isq = image5_dx - 30
                iy1 = iy1 + 1
                GoTo 383
            End If
        Next isq
        ' Values from qmz1_all and qmz2_all also bound the scale, so the curve and those values
        ' fit the same picture.
        If Math.Abs(qmz1_all) > qrtmmax Then qrtmmax = Math.Abs(qmz1_all)
        If Math.Abs(qmz2_all) > qrtmmax Then qrtmmax = Math.Abs(qmz2_all)
        ' With nothing to plot, the scale step is skipped, avoiding a division by zero.
        If qrtmmax = 0 Then GoTo 123
60:     If qsc1 = -1 Then
            ' The largest |q| is placed 20 pixels inside the picture edge. Example: le = 240 and
            ' qrtmmax = 5 give 20 pixels per unit. Then the run repeats from 321 to draw.
            qsc1 = (le - 40) / 2 / qrtmmax
            If ipodp = 0 Then GoTo 321
        End If
        If ipodp <> 0 Then
            ' With ipodp set, no redraw happens. The smallest scale seen across calls is kept in
            ' qsc1x, so later calls draw every interval to one common scale.
            If qsc1x = 0 Then qsc1x = qsc1 Else If qsc1 < qsc1x Then qsc1x = qsc1
            qsc1 = 0
            GoTo 123
        End If
123:    If irisq = 1 Then irisq = 2 : GoTo 161
        ' One label for the largest positive pass-1 value, drawn at its remembered point. It is
        ' skipped if it equals the value labelled by the previous call, or if with itrpro = 6 it
        ' lies at the interval's end.
        If iop7 = 0 And qsc1 <> -1 And qmpre1 > 0 Then
            CrX1 = CrX4
            CrY1 = CrY4
            If qmpre = qmpre1 Then GoTo 124
            If itrpro = 6 And Cr3 = Val(Text1(2).Text) Then GoTo 124
            CrY1 = CrY1 + 0
            graf4.DrawString(Format(qmpre1, stoze), ft4, Brushes.Black, CrX1, CrY1) 'для положительной эпюры q (Ail)
            qmpre = qmpre1
        End If
124:
        ' End totals go to qrmmaxi columns 7–10. For itrpro 6 and 12 they are zeroed both there
        ' and in the fields.
        If itrpro > 0 Then
            qrmmaxi(itrpro, 7) = qmaxleftall
            qrmmaxi(itrpro, 8) = qmaxrightall
            qrmmaxi(itrpro, 9) = qmaxleft
            qrmmaxi(itrpro, 10) = qmaxright
            If itrpro = 6 Or itrpro = 12 Then qrmmaxi(itrpro, 7) = 0 : qrmmaxi(itrpro, 9) = 0 : qmaxleftall = 0 : qmaxleft = 0 _
                : qrmmaxi(itrpro, 8) = 0 : qrmmaxi(itrpro, 10) = 0 : qmaxrightall = 0 : qmaxright = 0 _
                : qrmmaxi(itrpro, 8) = 0 : qrmmaxi(itrpro, 10) = 0 : qmaxrightall = 0 : qmaxright = 0 _
                : qrmmaxi(itrpro, 9) = 0 : qmaxleftall = 0 : qmaxleft = 0
        End If
        ' qmaxleft becomes the all-groups total minus the Ch3-only total. Example: qmaxleftall =
        ' -5 and qmaxleft = -3 leave -2. The same holds for the right end.
        If qmaxleftall - qmaxleft = 0 Then qmaxleft = 0 Else qmaxleft = qmaxleftall - qmaxleft
        If qmaxrightall - qmaxright = 0 Then qmaxright = 0 Else qmaxright = qmaxrightall - qmaxright
        ' The scaled extremes become the absolute difference between the passes. Example: -80000
        ' in pass 2 and -50000 in pass 1 give 30000.
        If qrmmaxcrc1_ - qrmmaxcrc1 = 0 Then qrmmaxcrc1 = 0 Else qrmmaxcrc1 = Math.Abs(qrmmaxcrc1_ - qrmmaxcrc1)
        If qrmmaxcrc2_ - qrmmaxcrc2 = 0 Then qrmmaxcrc2 = 0 Else qrmmaxcrc2 = Math.Abs(qrmmaxcrc2_ - qrmmaxcrc2)
        ' These routines run only after the fields above hold their final values for this call.
        zapoms4_() : zapoms5_() : zapoms3()
        ' Shows again the grid that was visible on entry, unless kpod is set.
        If kpod = 0 And asel = 1 Then MS1.Visible = True
        If kpod = 0 And asel = 4 Then MS4.Visible = True
        If kpod = 0 And asel = 5 Then MS5.Visible = True
        If kpod = 0 And asel = 6 Then MS6.Visible = True
        ' Assigns img4 to p4 so the picture shows the new drawing.
        p4.Image = img4
    End Sub
#End Region
End Class
End Namespace
