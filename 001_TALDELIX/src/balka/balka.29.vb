' Computes and plots on picture box p5 a piecewise-linear quantity along one span, built from a
' uniform term in Text1(11) and the point entries in grid MS4 (column 1 magnitude, column 2
' position), and records its end values and its values at several derived positions in shared
' fields. ristt sweeps the span pixel by pixel and snaps to just before and just after every entry
' position, so each jump is drawn as a vertical step. A first sweep with qyymax = -1 only measures
' the largest magnitude qyy, from which the vertical scale is derived before the drawing sweep is
' repeated through GoTo RecDyn. The whole process then runs again with irisq = 2, which collects
' values without drawing. When qmtrans_tt is nonzero the method instead evaluates the quantity at
' that one position and returns it in qmtrans_tt.
Option Strict Off
Option Explicit On
Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form
	
    '************************************************
    '************************************************
    Private Sub ristt()
        Dim i, j, t2, ic1, jc1, ic, jc As Short
        Dim jh, ja As Integer
        Dim s, xc, qxx, vv, znach, qvsp As Double
        Dim st As String
        Dim iwidth As Short
        Dim jst As Short
        Dim font1 As New System.Drawing.Font("Times New Roman", 7)
        Dim qyy, qyymax, ymm As Double
        Dim qqrty0 As Double
        Dim jyisp, jxisp As Short
        Dim kpp As Short
        Dim qqmave, qqmaxe, qqmavez0, qqmaxez0, qqmavez1, qqmaxez1, qqmavez2, qqmaxez2 As Double
        Dim qxxxx As Double
        Dim qqqxxx, qqqxxx0 As Double
        ' qlobb runs first and may change kzagru or qlob, which are checked next; font1 is
        ' disposed on this early exit and on the shared exit at the end.
        qlobb()
        If kzagru = 1 Or qlob = 0 Then font1.Dispose() : Exit Sub
        ' With kmlr = 1 nothing is computed or drawn; control goes straight to disposing the font.
        If kmlr = 1 Then GoTo metkam
        ' A sweep sets qtranst to 0 once its position has been handled (j = 3), so the value is
        ' kept here and restored at the start of each pass.
        qxxxx = qtranst
        If qmtrans_tt <> 0 Then
            iwidth = CShort(Me.p5.Width)
            qrtx1 = qmtrans_tt
            qpril = Val(Text1(2).Text)
            irisq = 2
            GoTo RecPro1
        End If
        ' Remembers which grid was visible so the same one can be shown again at the end when kpod
        ' = 0; if several were visible, the last test wins.
        If MS1.Visible Then jst = 1
        If MS4.Visible Then jst = 4
        If MS5.Visible Then jst = 5
        If MS6.Visible Then jst = 6

        MS1.Visible = False : MS4.Visible = False : MS5.Visible = False : MS6.Visible = False

        ' irisq = 1 is the drawing pass; afterwards the method switches to irisq = 2 and repeats
        ' from RecDyn1.
        irisq = 1
RecDyn1:
        qtranst = qxxxx
        ' qyymax = -1 means the vertical scale is not yet known, which turns off all curve drawing
        ' during the sweep; with itrpro nonzero the stored scale qsc1z is used from the start.
        qyymax = -1
        If itrpro <> 0 Then qyymax = qsc1z
        If irisq = 1 And itrpro = 0 And iop7 = 0 Then Graf5.Clear(System.Drawing.Color.White)
        qyy = 0
RecDyn:
        ' RecDyn is re-entered after the measuring sweep. MS4's current cell is saved because the
        ' sweep moves Row and Col, and it is restored after the loop.
        ic1 = CShort(MS4.Col) : jc1 = CShort(MS4.Row) : s = 0 : xc = 0
        t2 = CShort(Me.p5.Height)
        '«Íà÷àëî≤ øêàëû
        iwidth = CShort(Me.p5.Width)
        '«Ðàçìåð≤ ïîëÿ øêàëû
        pen1.Width = 2
        Me.p5.ForeColor = System.Drawing.Color.Black
        pen1.Color = System.Drawing.Color.Black
        ' Axis across the vertical middle of the picture, with a 30-pixel margin at each side.
        Graf5.DrawLine(pen1, 30, CInt(t2 / 2), iwidth - 30, CInt(t2 / 2))
        ' s sums the enabled segment lengths in st12 columns 6 to 12, and xc becomes the sum of
        ' those before segment itrpro, which is the offset of the current span from the left of
        ' the drawing. Example: enabled lengths 2, 3 and 4 in columns 6 to 8 with itrpro = 8 give
        ' xc = 5 and s = 9.
        For i = 6 To 12
            If itrpro = i Then xc = s
            If Me.Option7(i).Enabled = True Then s = s + Val(st12(2, i))
        Next i
        ' ïîâîðîò 29.08.2005ã
        If Me.Check2(2).Checked Then
            s = s - Val(st12(2, 6))
            If itrpro <> 0 Then xc = xc - Val(st12(2, 6))
        End If
        If Me.Check2(3).Checked Then
            s = s - Val(st12(2, 12))
        End If
        ' If no segment is enabled, the span length in Text1(2) becomes the total.
        If s = 0 Then s = Val(Text1(2).Text)
        ' Length per pixel over the drawing width minus both margins; a total of 12 on a 660-pixel
        ' box gives 12 / 600 = 0.02.
        qsc = s / (iwidth - 60)
        qxx = s : s = 0
        ' Tick marks at the cumulative boundaries. When Check2(2) is set at column 6, or the
        ' listed Combo6/Toolbar3 conditions hold at column 7, the running sum restarts at 0, so
        ' later ticks are measured from the left margin.
        For i = 6 To 11
            If Me.Option7(i).Enabled = True Then
                s = s + Val(st12(2, i))
                If Me.Check2(2).Checked And i = 6 Then s = 0
                If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And itrpro = 0 And ipodp = 0 And i = 7 Then s = 0

                jh = CInt(30 + s / qsc) : ja = CInt(t2 / 2 + 5)
                Graf5.DrawLine(pen1, CInt(30 + s / qsc), CInt(t2 / 2 - 5), jh, ja)
            End If
        Next i
        ' ymm keeps the whole-drawing scale, and qsc becomes the scale of the current span alone;
        ' curve x positions are mapped back with xc / ymm + (isq - 30) * qsc / ymm.
        ymm = qsc ' ìàñøòàáíûé êîýô.
        qsc = Val(Text1(2).Text) / (iwidth - 60)
        ' With itrpro = 0, qxx equals the span length, so the sweep step kmas * qxx / Text1(2) is
        ' just kmas pixels.
        If itrpro = 0 Then qxx = Val(Text1(2).Text)
        ' qrmaxtt1 and qrmaxtt2 collect the values at the left end (isq = 30) and right end (isq =
        ' iwidth - 30); after the sweeps they are copied into qrmaxt.
        qrmaxtt1 = 0
        qrmaxtt2 = 0
        qsc = Val(Text1(2).Text) / (iwidth - 60) 'ìàñøòàáíûé êîýô.
        qqmave = 0 : qqmaxe = 0 : qrtx1 = 0 : qqmavez0 = 0 : qqmaxez0 = 0 : qqmavez1 = 0 : qqmaxez1 = 0 : qqmavez2 = 0 : qqmaxez2 = 0
        kpp = 0
        pen1.Width = 1
        qpril = Val(Text1(2).Text)
        j = 0
        qpri1 = qpril
        qpri2 = 0
        qpri2 = qpril - vv
RecPro1:
        ' Pixel-column sweep. The body changes isq itself (snapping around entry positions, +1
        ' advances, forcing the right end), and the loop continues from the changed value. The
        ' step is evaluated only once, when the loop starts.
        For isq = 30 To iwidth - 30 Step CShort(kmas * qxx / Val(Text1(2).Text))
1:
            ' qrtqsv is set to 0 here, so qprip below always equals Text1(11).
            qrtq = 0 : qrtqsv = 0
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                qprip = Val(Text1(11).Text) + qrtqsv
                If isq = 30 And itrpro <> 6 Then qrmaxtt1 = qprip * qpril + qrmaxtt1
                If isq = 30 And itrpro = 6 Then qrmaxtt1 = 0
                If isq = iwidth - 30 And itrpro <> 6 Then qrmaxtt2 = 0
                If isq = iwidth - 30 And itrpro = 6 Then qrmaxtt2 = -qprip * qpril + qrmaxtt2
                ' The span position is the pixel offset times qsc, unless qrtx1 forces an exact
                ' position: just before or after an entry, or the single requested point.
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                If itrpro <> 6 Then qrtq = qprip * (qpril - qrtx) + qrtq
                If itrpro = 6 Then qrtq = -qprip * qrtx + qrtq
                ' qyy keeps the largest magnitude seen; it sets the vertical scale after the
                ' sweep.
                If Math.Abs(qrtq) > qyy Then qyy = Math.Abs(qrtq)
            Else
                qprip = Val(Text1(11).Text) + qrtqsv
                If isq = 30 Then qrmaxtt1 = (qprip * qpril / 2) + qrmaxtt1
                If isq = iwidth - 30 Then qrmaxtt2 = (qprip * qpril / 2) + qrmaxtt2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip * qpril / 2 * (1 - 2 * qrtx / qpril) + qrtq
                If Math.Abs(qrtq) > qyy Then qyy = Math.Abs(qrtq)
            End If

            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                ' Every MS4 row except the last two adds its full magnitude at positions up to its
                ' own, or from its own position onward when itrpro = 6.
                For i = 1 To MS4.Rows - 2
                    MS4.Row = i
                    MS4.Col = 2
                    qqrty0 = Val(MS4.Text)
                    MS4.Col = 1
                    qprip = Val(MS4.Text)
                    If isq = 30 And itrpro <> 6 Then qrmaxtt1 = qprip + qrmaxtt1
                    If isq = 30 And itrpro = 6 And qqrty0 = 0 Then qrmaxtt1 = qprip + qrmaxtt1
                    If isq = iwidth - 30 And qqrty0 = qpril And itrpro <> 6 Then qrmaxtt2 = qprip + qrmaxtt2
                    If isq = iwidth - 30 And itrpro = 6 Then qrmaxtt2 = qprip + qrmaxtt2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qqrty0 And itrpro <> 6 Then qrtq = qprip + qrtq
                    If qrtx >= qqrty0 And itrpro = 6 Then qrtq = qprip + qrtq
                    If Math.Abs(qrtq) > qyy Then qyy = Math.Abs(qrtq)
                Next i
            Else

                ' Otherwise an entry P at position a adds P*(qpril - a)/qpril to the left of a and
                ' -P*a/qpril to the right, so the value drops by P there. Example: P = 12, a = 2
                ' and qpril = 6 give 8 before and -4 after.
                For i = 1 To MS4.Rows - 2
                    MS4.Row = i
                    MS4.Col = 2
                    qqrty0 = Val(MS4.Text)
                    MS4.Col = 1
                    qprip = Val(MS4.Text)
                    If isq = 30 Then qrmaxtt1 = qprip * (qpril - qqrty0) / qpril + qrmaxtt1
                    If isq = iwidth - 30 Then qrmaxtt2 = qprip * qqrty0 / qpril + qrmaxtt2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qqrty0 Then qrtq = qprip * (qpril - qqrty0) / qpril + qrtq Else qrtq = -qprip * qqrty0 / qpril + qrtq
                    If Math.Abs(qrtq) > qyy Then qyy = Math.Abs(qrtq)
                Next i
            End If
            ' Single-point mode ends after the first evaluation and returns its value.
            If qmtrans_tt <> 0 Then qmtrans_t1 = 1 : qmtrans_tt = qrtq : GoTo metkatr
            ' After the just-after-entry evaluation the forced position is cleared, so the sweep
            ' returns to pixel positions.
            If j = 2 And qrtx1 <> 0 Then qrtx1 = 0
            Me.p5.ForeColor = System.Drawing.ColorTranslator.FromOle(&H8000)
            pen1.Color = System.Drawing.ColorTranslator.FromOle(&H8000)
            ' The curve is drawn only once the scale is known and iop7 = 0. Positive values are
            ' plotted below the axis at t2 / 2, because screen y grows downward.
            If qyymax <> -1 And iop7 = 0 Then
                ' ktip = 1: a filled dot of size ktid at each point, joined to the previous point
                ' (jyisp, jxisp), with lines from the axis at both ends.
                If ktip = 1 Then
                    If irisq = 1 Then

                        ' îïðåäåëåíèå ãðàôèêîâ ìîìåíòîâ ïîïåðå÷íûõ ñèë
                        q = 30 + xc / ymm + (isq - 30) * qsc / ymm 'Èç çà ìàñøòàáíîãî êîýô-òà
                        jh = CInt(q) : ja = CInt(t2 / 2 + qrtq * qyymax)
                        Graf5.DrawEllipse(pen1, CInt(q - ktid / 2), CInt(t2 / 2 + qrtq * qyymax - ktid / 2), CShort(ktid), CShort(ktid))
                        ' A new brush is made and disposed for every dot; its initial colour is
                        ' overwritten before use.
                        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0))
                        myBrush.Color = System.Drawing.ColorTranslator.FromOle(&H8000)
                        Graf5.FillEllipse(myBrush, CInt(q - ktid / 2), CInt(t2 / 2 + qrtq * qyymax - ktid / 2), CShort(ktid), CShort(ktid))
                        myBrush.Dispose()
                        If isq = 30 Then
                            jh = CInt(q) : ja = CInt(t2 / 2 + qrtq * qyymax)
                            Graf5.DrawLine(pen1, CInt(q), CInt(t2 / 2), jh, ja)
                        End If
                        If isq = iwidth - 30 Then
                            jh = CInt(q) : ja = CInt(t2 / 2 + qrtq * qyymax)
                            Graf5.DrawLine(pen1, CInt(q), CInt(t2 / 2), jh, ja)
                        End If
                        If isq <> 30 Then
                            jh = CInt(q)
                            ja = CInt(t2 / 2 + qrtq * qyymax)
                            Graf5.DrawLine(pen1, jyisp, jxisp, jh, ja)
                        End If

                    End If
                    ' The previous-point coordinates are updated in every pass, even when nothing
                    ' is drawn.
                    jyisp = CShort(q) : jxisp = CShort(t2 / 2 + qrtq * qyymax)
                End If
                ' ktip = 2: a line from the axis to every point, which gives a hatched area, plus
                ' the outline. At j = 2 the outline keeps the previous x, so the jump at an entry
                ' is drawn as a vertical step.
                If ktip = 2 Then
                    If irisq = 1 Then

                        ' îïðåäåëåíèå ãðàôèêîâ ìîìåíòîâ ïîïåðå÷íûõ ñèë
                        q = 30 + xc / ymm + (isq - 30) * qsc / ymm 'Èç çà ìàñøòàáíîãî êîýô-òà
                        jh = CInt(q) : ja = CInt(t2 / 2 + qrtq * qyymax)
                        Graf5.DrawLine(pen1, CInt(q), CInt(t2 / 2), jh, ja)

                        If isq = 30 Then
                            jh = CInt(q) : ja = CInt(t2 / 2 + qrtq * qyymax)
                            Graf5.DrawLine(pen1, CInt(q), CInt(t2 / 2), jh, ja)
                        End If
                        If isq = iwidth - 30 Then
                            jh = CInt(q) : ja = CInt(t2 / 2 + qrtq * qyymax)
                            Graf5.DrawLine(pen1, CInt(q), CInt(t2 / 2), jh, ja)
                        End If
                        If isq <> 30 Then
                            jh = CInt(q)
                            If j = 2 Then jh = jyisp
                            ja = CInt(t2 / 2 + qrtq * qyymax)
                            Graf5.DrawLine(pen1, jyisp, jxisp, jh, ja)
                        End If

                    End If
                    jyisp = CShort(jh) : jxisp = CShort(t2 / 2 + qrtq * qyymax)
                End If
            End If
            If qyymax <> -1 And iop7 = 0 Then
                '  ðèñîâàíèå çíà÷åíèé ìîìåíòà â òî÷êàõ çàìåíû ïîïåðå÷íîé ñèëû

                If irisq = 1 Then
                    Me.p5.ForeColor = System.Drawing.Color.Black
                    If (isq = 30 Or (j = 2 And qrtq > znach Or isq = iwidth - 30)) And qrtq > 0 Then ja = ja + 5 : Graf5.DrawString(Format(qrtq, stoze), font1, Brushes.Black, jh, ja)
                    If (((j = 2 And qrtq < znach) Or isq = iwidth - 30) Or isq = 30) And qrtq < 0 Then jh = jh - 3 : ja = ja - 15 : Graf5.DrawString(Format(qrtq, stoze), font1, Brushes.Black, jh, ja)
                End If
                ' áåðåì çíà÷åíèå ìîìåíòà ïîñëå ïðîõîæäåíèÿ ñèë
                If j = 1 And qrtq > 0 Then jc = CShort(ja + 50) : ic = CShort(jh) : qvsp = qrtq
                If j = 1 And qrtq < 0 Then jc = CShort(ja - 25) : ic = CShort(jh - 20) : qvsp = qrtq
                If j = 2 And Math.Abs(qvsp) > Math.Abs(qrtq) Then jh = ic : ja = jc : If irisq = 1 Then Graf5.DrawString(Format(qvsp, stoze), font1, Brushes.Black, jh, ja)
            End If


            ' Codes 3 to 19 mark evaluations at the extra positions from the search below. Code 3
            ' stores qtranst1 and the even codes 4 to 18 store locals; every code then moves isq
            ' one pixel on so the same position is not matched again.
            If j = 4 Then qqmave = qrtq : isq = isq + 1
            If j = 5 Then isq = isq + 1
            If j = 6 Then isq = isq + 1
            If j = 6 Then qqmaxe = qrtq
            If j = 7 Then isq = isq + 1
            If j = 3 Then
                qtranst1 = qrtq : isq = isq + 1
            End If
            If j = 8 Then qqmavez0 = qrtq : isq = isq + 1
            If j = 9 Then isq = isq + 1
            If j = 10 Then qqmaxez0 = qrtq : isq = isq + 1
            If j = 11 Then isq = isq + 1
            If j = 12 Then qqmavez1 = qrtq : isq = isq + 1
            If j = 13 Then isq = isq + 1
            If j = 14 Then qqmaxez1 = qrtq : isq = isq + 1
            If j = 15 Then isq = isq + 1
            If j = 16 Then qqmavez2 = qrtq : isq = isq + 1
            If j = 17 Then isq = isq + 1
            If j = 18 Then qqmaxez2 = qrtq : isq = isq + 1
            If j = 19 Then isq = isq + 1

            If kpp = 1 Then GoTo m
            j = 0
            ' Position search: rows up to MS4.Rows - 2 give entry positions from column 2, Rows -
            ' 1 gives qtranst (skipped when 0), and Rows to Rows + 15 give Text1(0) minus
            ' Text1(20) or Text1(25) / 100, times 1, 2, 2.4 or 3, plus mirrors qpril - … that are
            ' skipped when Toolbar3 Button6 is checked. Text1(0) = 1 and Text1(20) = 20 give 0.8,
            ' so i = Rows + 8 uses 1.6.
            For i = 1 To MS4.Rows + 15

                If i <= MS4.Rows - 2 Then
                    MS4.Row = i
                    MS4.Col = 2
                    st = MS4.Text
                Else
                    If i = MS4.Rows - 1 And qtranst <> 0 Then st = Str(qtranst)
                    If i = MS4.Rows - 1 And qtranst = 0 Then GoTo metka33
                    If i = MS4.Rows + 12 Then
                        st = Str(Val(Text1(0).Text) - Val(Text1(20).Text) / 100)
                    End If
                    If i = MS4.Rows + 13 Then
                        st = Str(Val(Text1(0).Text) - Val(Text1(25).Text) / 100)
                    End If
                    If _Toolbar3_Button6.Checked = True Then GoTo metkapp
                    If i = MS4.Rows + 14 Then
                        st = Str(qpril - Val(Text1(0).Text) + Val(Text1(20).Text) / 100)
                    End If
                    If i = MS4.Rows + 15 Then
                        st = Str(qpril - Val(Text1(0).Text) + Val(Text1(25).Text) / 100)
                    End If
metkapp:
                    If i = MS4.Rows + 0 Then
                        st = Str(3 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                    End If
                    If i = MS4.Rows + 1 Then
                        st = Str(3 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                    End If
                    If _Toolbar3_Button6.Checked = True Then GoTo metkapp1
                    If i = MS4.Rows + 2 Then
                        st = Str(qpril - 3 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                    End If
                    If i = MS4.Rows + 3 Then
                        st = Str(qpril - 3 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                    End If
metkapp1:
                    If i = MS4.Rows + 8 Then
                        st = Str(2 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                    End If
                    If i = MS4.Rows + 9 Then
                        st = Str(2 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                    End If
                    If _Toolbar3_Button6.Checked = True Then GoTo metkapp0
                    If i = MS4.Rows + 10 Then
                        st = Str(qpril - 2 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                    End If
                    If i = MS4.Rows + 11 Then
                        st = Str(qpril - 2 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                    End If
metkapp0:
                    If i = MS4.Rows + 4 Then
                        st = Str(2.4 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                    End If
                    If i = MS4.Rows + 5 Then
                        st = Str(2.4 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                    End If
                    If _Toolbar3_Button6.Checked = True Then GoTo metka555
                    If i = MS4.Rows + 6 Then
                        st = Str(qpril - 2.4 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                    End If
                    If i = MS4.Rows + 7 Then
                        st = Str(qpril - 2.4 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                    End If
                End If
metka555:
                qqqxxx = (isq + kmas * qxx / Val(Text1(2).Text) - 30) * qsc
                qqqxxx0 = (isq - 30) * qsc
                ' A position st matches when the next step would jump over it. For qtranst, the
                ' match happens once the sweep reaches or passes it, and only after the scale is
                ' known.
                If ((isq + kmas * qxx / Val(Text1(2).Text) - 30) * qsc > Val(st) And (isq - 30) * qsc < Val(st)) Or (qtranst <> 0 And i = MS4.Rows - 1 And (isq - 30) * qsc >= qtranst And qyymax <> -1) Then
                    ' Entries are snapped in two steps. First isq goes to the pixel just before
                    ' the entry, with qrtx1 = st - 0.001 and j = 1; when that pixel finds the
                    ' entry again, isq goes just after it, with qrtx1 = st + 0.001 and j = 2.
                    ' Example: qsc = 0.5 and st = 100 give pixel 100 / 0.5 + 30 - 1 = 229, then
                    ' 231.
                    If isq = Fix(Val(st) / qsc + 30 - 1) And i <= MS4.Rows - 2 Then
                        isq = Val(st) / qsc + 30 + 1
                        j = 2
                        qrtx1 = Val(st) + 0.001
                        GoTo 1
                    Else
                        If i <= MS4.Rows - 2 Then
                            isq = Fix(Val(st) / qsc + 30 - 1)
                            qrtx1 = Val(st) - 0.001
                        Else
                            ' Extra positions are evaluated at their own pixel with no forced
                            ' offset; one that falls on the left margin is skipped.
                            isq = Fix(Val(st) / qsc + 30) : If isq = 30 Then GoTo metka33
                        End If
                        ' znach keeps the previous value for the label tests.
                        znach = qrtq
                        j = 1
                        If i = MS4.Rows - 1 Then j = 3 : qtranst = 0
                        If i = MS4.Rows + 0 Then j = 8
                        If i = MS4.Rows + 1 Then j = 9
                        If i = MS4.Rows + 2 Then j = 10
                        If i = MS4.Rows + 3 Then j = 11
                        If i = MS4.Rows + 4 Then j = 16
                        If i = MS4.Rows + 5 Then j = 17
                        If i = MS4.Rows + 6 Then j = 18
                        If i = MS4.Rows + 7 Then j = 19
                        If i = MS4.Rows + 8 Then j = 12
                        If i = MS4.Rows + 9 Then j = 13
                        If i = MS4.Rows + 10 Then j = 14
                        If i = MS4.Rows + 11 Then j = 15
                        If i = MS4.Rows + 12 Then j = 4
                        If i = MS4.Rows + 13 Then j = 5
                        If i = MS4.Rows + 14 Then j = 6
                        If i = MS4.Rows + 15 Then j = 7
                        '
                        GoTo 1
                    End If
                End If

metka33:
            Next i
m:
            ' When the next step would overshoot the right margin, the last evaluation is forced
            ' exactly onto it. kpp then stops further searching, and Next isq moves past the end.
            If (isq + kmas * qxx / Val(Text1(2).Text)) > (iwidth - 30) And (isq <> iwidth - 30) Then isq = iwidth - 30 : kpp = kpp + 1 : GoTo 1
        Next isq
        MS4.Col = ic1 : MS4.Row = jc1
        If qyy <> 0 Then
            If qyymax = -1 Then
                ' Pixels per unit chosen so the largest magnitude stops 25 pixels short of the
                ' edge: t2 = 250 and qyy = 40 give 200 / 2 / 40 = 2.5, i.e. 100 pixels from the
                ' axis at 125. With ipodp = 0, the sweep is then repeated at this scale.
                qyymax = (t2 - 50) / 2 / qyy
                If ipodp = 0 Then GoTo RecDyn
            End If
            If ipodp <> 0 Then
                If qsc1z = 0 Then
                    qsc1z = qyymax
                ElseIf qyymax < qsc1z Then
                    qsc1z = qyymax
                End If
                qyymax = 0
            End If
        End If
        ' Second pass, without drawing, so the values at the extra positions are collected again.
        If irisq = 1 Then
            irisq = 2
            GoTo RecDyn1
        End If
        ' Shows the grid that was visible at the start, unless kpod is set.
        If kpod = 0 And jst = 1 Then MS1.Visible = True        ' ïðîñòàâëÿåì ìû øêàëû òàáëèö
        If kpod = 0 And jst = 4 Then MS4.Visible = True        ' ïðîñòàâëÿåì ìû øêàëû òàáëèö
        If kpod = 0 And jst = 5 Then MS5.Visible = True        ' ïðîñòàâëÿåì ìû øêàëû òàáëèö
        If kpod = 0 And jst = 6 Then MS6.Visible = True        ' ïðîñòàâëÿåì ìû øêàëû òàáëèö
        ' The end values go to row itrpro of qrmaxt, or to row 7 for the plain case below.
        If itrpro <> 0 Then qrmaxt(itrpro, 1) = qrmaxtt1 : qrmaxt(itrpro, 2) = qrmaxtt2

        If itrpro = 0 And ipodp = 0 Then
            qrmaxt(7, 1) = qrmaxtt1 : qrmaxt(7, 2) = qrmaxtt2
        End If

        Me.p5.Image = img5
metkam:
metkatr:
        font1.Dispose()
    End Sub
End Class
End Namespace
