' Builds the shear-force (Q) diagram for one beam or one span, and records its end values and the
' values at chosen sections, in two passes over the same sampling loop. Pass one (irisq = 1)
' counts only the load groups switched on by Ch3 and Ch4. Pass two counts every load, and for most
' results keeps whichever pass gave the larger magnitude. Each pixel from 30 to width - 30 maps to
' an abscissa, and the shear there is summed from every load type the toolbar state selects, while
' a scan of point loads and fixed sections makes the loop evaluate exactly at them. A nonzero
' qmtrans_t instead makes the routine compute one value at that abscissa and return without
' drawing.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Takes the span, the loads and the toolbar state from form controls and shared fields, and
	''' writes its results to shared fields, grids and the drawing surface Graf3; any run-time error
	''' jumps to oshibka, which shows one error box and leaves.
	''' </summary>
	Private Sub risqq()
        Dim qrtxsv As Double
        Dim qtr As Double
        Dim tschk As Double
        Dim txt As String
        ' One small 7-point font serves all value and reaction labels.
        Dim shrf As New System.Drawing.Font("Times New Roman", 7, FontStyle.Regular)
        Dim qr1, qr2, qrb, qrc As Double
        Dim qrbb As Double
        Dim sqr1 As Double
        Dim qmtransv As Double
        Dim knt As Short
        Dim qrmm1 As Double
        Dim qrmm2 As Double
        Dim qrmvv1 As Double
        Dim qrmvv2 As Double
        Dim qrmnn1 As Double
        Dim qrmnn2 As Double
        Dim qrmvvh1 As Double
        Dim qrmvvh2 As Double
        Dim qrmnnh1 As Double
        Dim qrmnnh2 As Double
        Dim qrmvvhh1 As Double
        Dim qrmvvhh2 As Double
        Dim qrmnnhh1 As Double
        Dim qrmnnhh2 As Double
        Dim qrmvvhhh1 As Double
        Dim qrmvvhhh2 As Double
        Dim qrmnnhhh1 As Double
        Dim qrmnnhhh2 As Double
        Dim ismin, qsh1 As Short
        Dim qmax1, qmax2, qmaxr, qscsv As Double
        Dim qqmaxq, qsc1yh As Double
        Dim kcol, krow As Short
        Dim ixx, iyy As Integer
        Dim kx As Short
        Dim kzx, kzark, kzarkmax As Short
        Dim ktrv1 As Double
        Dim ktrvv1, ktr As Short
        Dim qtrxsv, qtrysv As Short
        Dim qotst As Double
        Dim qtrx, qtrxt, ftspr As Double
        On Error GoTo oshibka
        kzark = 0
        ' The checks below read kzagru and qlob right after qlobb returns; kzagru = 1, qlob = 0 or
        ' kmlr = 1 ends the routine before anything is hidden or drawn.
        Call qlobb()
        If kzagru = 1 Or qlob = 0 Then Exit Sub
        If kmlr = 1 Then Exit Sub

        ' qtrans is saved because the section scan zeroes it once its section is evaluated (kzx =
        ' 3); it is put back at the start of each pass so pass two finds that section again.
        qmtransv = qtrans
        ' tmrtmr picks the single abscissa: 1 turns single-point mode off, 0 uses qtrans, 2 reuses
        ' qmtrans_tq from an earlier call; any other value leaves qmtrans_t as it was.
        If tmrtmr = 1 Then qmtrans_t = 0
        If tmrtmr = 0 Then qmtrans_t = qtrans
        If tmrtmr = 2 Then qmtrans_t = qmtrans_tq
        ' Single-point mode: qrtx1 fixes the abscissa and irisq = 2 makes every load count
        ' whatever Ch3 and Ch4 say. The jump into the loop skips grid hiding, axis drawing and
        ' scale setup, and the loop then forces isq to 31, so no end-value branch (isq = 30 or isq
        ' = ismin - 30) fires for the usual width.
        If qmtrans_t <> 0 Then
            qrtx1 = qmtrans_t
            qpril = Val(Text1(2).Text)
            irisq = 2
            ' rkorr runs only for itrpro other than 0, 6 and 12; the same call is repeated at the
            ' start of each full pass.
            If itrpro <> 0 And itrpro <> 6 And itrpro <> 12 Then Call rkorr()
            ismin = p3.ClientRectangle.Width
            GoTo 11
        End If

        ' knt remembers which load grid was showing (the last visible of MS1, MS4, MS5, MS6 wins)
        ' so that it can be shown again at the end; all four stay hidden while the loop moves
        ' their Row and Col.
        knt = 0
        If MS1.Visible = True Then knt = 1
        If MS4.Visible = True Then knt = 4
        If MS5.Visible = True Then knt = 5
        If MS6.Visible = True Then knt = 6
        MS1.Visible = False
        MS4.Visible = False
        MS5.Visible = False
        MS6.Visible = False
        ' Local copies of the first-pass results; pass two compares its own values against them to
        ' keep the larger magnitude.
        qrmm1 = 0
        qrmm2 = 0
        qrmvv1 = 0
        qrmvv2 = 0
        qrmnn1 = 0
        qrmnn2 = 0
        qrmvvh1 = 0
        qrmvvh2 = 0
        qrmnnh1 = 0
        qrmnnh2 = 0
        qrmvvhh1 = 0
        qrmvvhh2 = 0
        qrmnnhh1 = 0
        qrmnnhh2 = 0
        qrmvvhhh1 = 0
        qrmvvhhh2 = 0
        qrmnnhhh1 = 0
        qrmnnhhh2 = 0
        ' Pass one. Pass two re-enters at label 8651 just below with irisq = 2, so rkorr, the
        ' restore of qtrans and all the setup that follows run once per pass.
        irisq = 1
8651:   If itrpro <> 0 And itrpro <> 6 And itrpro <> 12 Then Call rkorr()
        qtrans = qmtransv
        ' A value of -1 marks the vertical scale as unknown, and all drawing is skipped until the
        ' scale has been computed from the largest |Q| after the loop. For a span of a multi-span
        ' beam (itrpro nonzero) the shared qsc1y is used instead, so every span is drawn at one
        ' common scale.
        qsc1yh = -1
        If itrpro <> 0 Then qsc1yh = qsc1y

        ' The canvas is wiped only for a standalone beam (itrpro = 0) on pass one; spans of a
        ' larger beam draw on top of what earlier calls left.
        If irisq = 1 And itrpro = 0 And iop7 = 0 Then
            Graf3.Clear(Color.White)
            p3.BackgroundImageLayout = ImageLayout.None
            p3.BackgroundImage = Nothing
        End If

        ' qqmaxq collects the largest |Q| of the pass. Label 23 comes after this reset, so the
        ' redraw that follows a newly found scale keeps the maximum.
        qqmaxq = 0
23:     kcol = MS1.Col
        krow = MS1.Row
        qmax1 = 0
        qmax2 = 0
        ' Plot area: qsh1 is the panel height and ismin its width; the diagram runs in x from 30
        ' to ismin - 30 with its zero line at qsh1 / 2.
        qsh1 = p3.ClientRectangle.Height
        ismin = p3.ClientRectangle.Width

        pen1.Width = 2
        pen1.Color = Color.Black
        ixx = ismin - 30
        iyy = qsh1 / 2
        ' Thick black zero line across the whole plot at mid-height.
        Graf3.DrawLine(pen1, 30, CSng(qsh1 / 2), ixx, iyy)
        ' qmax2 sums the lengths st12(2, kx) of the enabled spans 6 to 12, and qmax1 takes the
        ' running sum as it stands when kx reaches itrpro, which is the length left of the current
        ' span. Example: spans 6, 7 and 8 of lengths 4, 5 and 6 with itrpro = 8 give qmax1 = 9 and
        ' qmax2 = 15.
        For kx = 6 To 12
            If itrpro = kx Then qmax1 = qmax2
            If Option7(kx).Enabled = True Then qmax2 = qmax2 + Val(st12(2, kx))
        Next kx
        ' Check2(2) leaves the piece stored under index 6 out of the total and out of the current
        ' span's offset; Check2(3) removes piece 12 from the total.
        If Check2(2).Checked = True Then
            qmax2 = qmax2 - Val(st12(2, 6))
            If itrpro <> 0 Then qmax1 = qmax1 - Val(st12(2, 6))
        End If
        If Check2(3).Checked = True Then qmax2 = qmax2 - Val(st12(2, 12))
        ' An empty total falls back to the single span length in Text1(2), which keeps the
        ' division below away from zero.
        If qmax2 = 0 Then qmax2 = Val(Text1(2).Text)
        ' qsc is length units per pixel over the usable width ismin - 60. Example: a total of 12
        ' on a 660-pixel panel gives qsc = 0.02.
        qsc = qmax2 / (ismin - 60)
        qmaxr = qmax2
        qmax2 = 0
        ' A short vertical tick is drawn at the right end of each enabled span, placed by the
        ' running length divided by qsc.
        For kx = 6 To 11
            If Option7(kx).Enabled = True Then
                qmax2 = qmax2 + Val(st12(2, kx))
                If Check2(2).Checked = True And kx = 6 Then qmax2 = 0
                ' Under this combo and toolbar combination, on a standalone beam with ipodp = 0,
                ' the running length is zeroed after span 7 is added, so that tick lands on the
                ' left edge and later ticks count from there.
                If Combo6.SelectedIndex = 0 And _Toolbar3_Button6.Checked = True And itrpro = 0 And ipodp = 0 And kx = 7 Then qmax2 = 0
                ixx = 30 + qmax2 / qsc
                iyy = qsh1 / 2 + 5
                Graf3.DrawLine(pen1, CSng(30 + qmax2 / qsc), CSng(qsh1 / 2 - 5), ixx, iyy)
            End If '  Option7(kx).Enabled = True Then
234902:
        Next kx
        ' qscsv keeps the whole-beam scale, which places this span on the drawing. qsc is then
        ' reset to the current span's length over the same width, because the loop walks the span
        ' pixel by pixel and turns each pixel into a local abscissa.
        qscsv = qsc
        qsc = Val(Text1(2).Text) / (ismin - 60)
        ' qmaxr sets the loop step, kmas * qmaxr / span length. For a standalone beam qmaxr equals
        ' the span, so the step is kmas. For one span of a longer beam the step grows with the
        ' total, so after the squeeze by qsc / qscsv the drawn spacing is again kmas pixels.
        If itrpro = 0 Then qmaxr = Val(Text1(2).Text)
        ' The end shears (qrmax1 left, qrmax2 right) and every section result are rebuilt from
        ' zero on each pass.
        qrmax1 = 0
        qrmax2 = 0
        qrmaxv1 = 0
        qrmaxv2 = 0
        qrmaxn1 = 0
        qrmaxn2 = 0
        qrtx1 = 0
        qrmaxvh1 = 0
        qrmaxvh2 = 0
        qrmaxnh1 = 0
        qrmaxnh2 = 0
        qrmaxvhh1 = 0
        qrmaxvhh2 = 0
        qrmaxnhh1 = 0
        qrmaxnhh2 = 0
        qrmaxvhhh1 = 0
        qrmaxvhhh2 = 0
        qrmaxnhhh1 = 0
        qrmaxnhhh2 = 0
        kzarkmax = 0
        pen1.Width = 1
        ' qpril is the span length used by every load formula in the loop.
        qpril = Val(Text1(2).Text)
        kzx = 0
        qpri1 = qpril
        qpri2 = 0
        MS1.Col = 2
        ' qpri1 ends as the smallest point-load position in MS1 column 2, or as the span length if
        ' no position is smaller.
        For kx = 1 To MS1.Rows - 2
            MS1.Row = kx
            If Val(MS1.Text) < qpri1 Then qpri1 = Val(MS1.Text)
            If Val(MS1.Text) > qpri2 Then qpri2 = Val(MS1.Text)
        Next kx
        qpri2 = qpril - qotst

11:     For isq = 30 To ismin - 30 Step kmas * qmaxr / Val(Text1(2).Text)
12:         If qmtrans_t <> 0 Then isq = 31
            ' Per-sample accumulators. Each load block below adds its shear at abscissa qrtx to
            ' qrtq, and on the first and last pixel also adds its end value to qrmax1 or qrmax2.
            qrtq = 0
            qrtqsv = 0
            qprip = 0

            'вычисление Qsv
            If usv.Checked = True And Ch3.Checked = True And irisq = 1 Or usv.Checked = True And irisq = 2 Then
                ipsv = -1
                Call psv()
                qrtqsv = npsv
            End If

            ' Uniform load Text10 (+ npsv) plus Text100, with shear qL/2 at x = 0 falling linearly
            ' to -qL/2 at x = L. The three qprip lines follow the rule used in every block: pass
            ' two, or pass one with both boxes, takes the sum; pass one with one box takes only
            ' that part. Example: q = 2 and L = 6 give 6, 0 at midspan, then -6.
            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text10.Text) + qrtqsv
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text100.Text)
                If isq = 30 Then qrmax1 = qprip * qpril / 2 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril / 2 + qrmax2
                ' qrtx is the local abscissa of this pixel; a nonzero qrtx1 replaces it with an
                ' exact position set by the section scan or by single-point mode, and every block
                ' below does the same.
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip * qpril / 2 * (1 - 2 * qrtx / qpril) + qrtq
            End If
            ' Runs for (Button1 and Button4) or (Button2 and Button5). Load Text1(3) + Text1(7)
            ' gives shear qL/4 (1 - 4x²/L²) up to midspan and the mirrored negative curve beyond,
            ' ±qL/4 at the ends and 0 at the middle. Example: q = 4 and L = 6 give 6 at x = 0 and
            ' 4.5 at x = 1.5.
            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Or _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text1(3).Text) + Val(Text1(7).Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text1(3).Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text1(7).Text)
                If isq = 30 Then qrmax1 = qprip * qpril / 4 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril / 4 + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1

                If qrtx <= qpril / 2 Then
                    qrtq = qprip * qpril / 4 * (1 - 4 * qrtx ^ 2 / qpril ^ 2) + qrtq
                End If 'If qrtx <= qpril / 2 Then
                If qrtx > qpril / 2 Then
                    qrtq = -qprip * qpril / 4 * (1 - 4 * (qpril - qrtx) ^ 2 / qpril ^ 2) + qrtq
                End If 'If qrtx > qpril / 2 Then
            End If

            ' Button2 with Button4: uniform load with shear qL(5/8 - x/L), which is 5qL/8 at the
            ' left end, zero at x = 5L/8 and -3qL/8 at the right. Example: q = 8 and L = 4 give 20
            ' and -12.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text10.Text) + qrtqsv
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text100.Text)
                If isq = 30 Then qrmax1 = qprip * qpril * 5 / 8 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril * 3 / 8 + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip * qpril * (5 / 8 - qrtx / qpril) + qrtq
            End If
            ' Same toolbar state with load Text1(3) + Text1(7): end values 21qL/64 and -11qL/64, a
            ' curved branch up to midspan and -qL(11/64 - (L - x)²/L²) beyond; both branches meet
            ' at 5qL/64 at midspan.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text1(3).Text) + Val(Text1(7).Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text1(3).Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text1(7).Text)
                If isq = 30 Then qrmax1 = qprip * qpril * 21 / 64 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril * 11 / 64 + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                If qrtx <= qpril / 2 Then
                    qrtq = -qprip * qpril * ((((qpril - qrtx) / qpril) - 1 / 2) ^ 2 - ((qpril - qrtx) / qpril - 1 / 2) - 5 / 64) + qrtq
                End If 'If qrtx <= qpril / 2 Then
                If qrtx > qpril / 2 Then
                    qrtq = -qprip * qpril * (11 / 64 - (qpril - qrtx) ^ 2 / qpril ^ 2) + qrtq
                End If 'If qrtx > qpril / 2 Then
            End If

            ' Button2 with Button5: the same linear shear as the first uniform-load block, ±qL/2
            ' at the ends.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text10.Text) + qrtqsv
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text100.Text)
                If isq = 30 Then qrmax1 = qprip * qpril / 2 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril / 2 + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip * qpril / 2 * (1 - 2 * qrtx / qpril) + qrtq
            End If

            ' Button2 with Button6: for itrpro other than 6 the shear is q(L - x), qL at the left
            ' end and 0 at the right, where qrmax2 is set to 0. For itrpro = 6 it is mirrored as
            ' -qx, with 0 at the left and -qL at the right.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text10.Text) + qrtqsv + Val(Text100.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text10.Text) + qrtqsv
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text100.Text)
                If isq = 30 Then
                    If itrpro <> 6 Then qrmax1 = qprip * qpril + qrmax1
                    If itrpro = 6 Then qrmax2 = -qprip * qpril + qrmax2
                End If 'If isq = 30 Then
                If isq = ismin - 30 Then
                    If Not (itrpro = 6) Then qrmax2 = 0
                    If itrpro = 6 Then qrmax1 = 0
                End If
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                If itrpro <> 6 Then qrtq = qprip * (qpril - qrtx) + qrtq
                If itrpro = 6 Then qrtq = -qprip * qrtx + qrtq
            End If
            ' Same state with load Text1(3) + Text1(7): for itrpro other than 6, qL/2 - qx²/L up
            ' to midspan, then a tapering term that reaches 0 at x = L; both branches give qL/4 at
            ' midspan. itrpro = 6 evaluates the same formula at sqr1 = L - x with the sign
            ' flipped.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text1(3).Text) + Val(Text1(7).Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text1(3).Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text1(7).Text)
                If isq = 30 Then
                    If itrpro <> 6 Then qrmax1 = qprip * qpril / 2 + qrmax1
                    If itrpro = 6 Then qrmax2 = -qprip * qpril / 2 + qrmax2
                End If ' If isq = 30 Then
                If isq = ismin - 30 Then
                    If Not (itrpro = 6) Then qrmax2 = 0
                    If itrpro = 6 Then qrmax1 = 0
                End If
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                If itrpro <> 6 Then
                    If qrtx <= qpril / 2 Then
                        qrtq = qprip * qpril / 2 - qrtx ^ 2 * qprip / qpril + qrtq
                    End If  'If qrtx <= qpril / 2 Then
                    If qrtx > qpril / 2 Then
                        qrtq = qprip * qpril / 4 - ((qrtx - qpril / 2) * ((qpril - qrtx) * qprip / qpril + qprip) / 2) + qrtq
                    End If 'If qrtx > qpril / 2 Then
                Else
                    sqr1 = qpril - qrtx
                    If sqr1 <= qpril / 2 Then
                        qrtq = -(qprip * qpril / 2 - sqr1 ^ 2 * qprip / qpril) + qrtq
                    End If
                    If sqr1 > qpril / 2 Then
                        qrtq = -(qprip * qpril / 4 - ((sqr1 - qpril / 2) * ((qpril - sqr1) * qprip / qpril + qprip) / 2)) + qrtq
                    End If
                End If
            End If

            ' Tb4 item 4 with Button2 and Button6: load Text16 + Text160 with shear q(L -
            ' x)²/(2L), qL/2 at the left end and 0 at the right. itrpro = 6 uses -q(x - x²/(2L)),
            ' 0 at the left and -qL/2 at the right.
            If Tb4.Items(4).Visible = True And _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text16.Text) + Val(Text160.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text16.Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text160.Text)
                If isq = 30 Then
                    If itrpro <> 6 Then qrmax1 = qprip * qpril / 2 + qrmax1
                    If itrpro = 6 Then qrmax2 = -qprip * qpril / 2 + qrmax2
                End If '  If isq = 30 Then
                If isq = ismin - 30 Then
                    If Not (itrpro = 6) Then qrmax2 = 0
                    If itrpro = 6 Then qrmax1 = 0
                End If
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                If itrpro <> 6 Then qrtq = qprip * (qpril - qrtx) / qpril * (qpril - qrtx) / 2 + qrtq
                If itrpro = 6 Then qrtq = -qprip * (qrtx - qrtx ^ 2 / 2 / qpril) + qrtq
            End If

            ' Tb4 item 3 in the same state: Text14 + Text140 with q((L - x) - (L - x)²/(2L)), qL/2
            ' at the left and 0 at the right; itrpro = 6 uses -qx²/(2L).
            If Tb4.Items(3).Visible = True And _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text14.Text) + Val(Text140.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text14.Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text140.Text)
                If isq = 30 Then
                    If itrpro <> 6 Then qrmax1 = qprip * qpril / 2 + qrmax1
                    If itrpro = 6 Then qrmax2 = -qprip * qpril / 2 + qrmax2

                End If '  If isq = 30 Then
                If isq = ismin - 30 Then
                    If Not (itrpro = 6) Then qrmax2 = 0
                    If itrpro = 6 Then qrmax1 = 0
                End If
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                If itrpro <> 6 Then
                    qrtq = qprip * (qpril - qrtx - (qpril - qrtx) ^ 2 / 2 / qpril) + qrtq
                End If 'If itrpro    <> 6 Then
                If itrpro = 6 Then qrtq = -qprip * qrtx / qpril * qrtx / 2 + qrtq
            End If

            ' Tb4 item 3 with Button2 and Button4: shear qL/40 (9 - 20x²/L²), which is 9qL/40 at
            ' the left end and -11qL/40 at the right.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True And Tb4.Items(3).Visible = True Then

                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text14.Text) + Val(Text140.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text14.Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text140.Text)
                If isq = 30 Then qrmax1 = qprip * qpril * 9 / 40 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril * 11 / 40 + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip * qpril / 40 * (9 - 20 * qrtx ^ 2 / qpril ^ 2) + qrtq
            End If

            ' Tb4 item 4 with Button2 and Button4: qL/10 (4 - 10x/L + 5x²/L²), 2qL/5 at the left
            ' end and -qL/10 at the right.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True And Tb4.Items(4).Visible = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text16.Text) + Val(Text160.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text16.Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text160.Text)
                If isq = 30 Then qrmax1 = qprip * qpril * 2 / 5 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril * 1 / 10 + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip * qpril / 10 * (4 - 10 * qrtx / qpril + 5 * qrtx ^ 2 / qpril ^ 2) + qrtq
            End If
            ' Tb4 item 3 with Button2 and Button5: qL/2 (3/10 - x²/L²), from 0.15qL at the left to
            ' -0.35qL at the right.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True And Tb4.Items(3).Visible = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text14.Text) + Val(Text140.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text14.Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text140.Text)
                If isq = 30 Then qrmax1 = 0.15 * qprip * qpril + qrmax1
                If isq = ismin - 30 Then qrmax2 = -0.35 * qprip * qpril + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip * qpril / 2 * (3 / 10 - qrtx ^ 2 / qpril ^ 2) + qrtq
            End If
            ' Tb4 item 4 with Button2 and Button5: qL/2 ((L - x)²/L² - 0.3), from 0.35qL to
            ' -0.15qL.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True And Tb4.Items(4).Visible = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text16.Text) + Val(Text160.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text16.Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text160.Text)
                If isq = 30 Then qrmax1 = 0.35 * qprip * qpril + qrmax1
                If isq = ismin - 30 Then qrmax2 = -0.15 * qprip * qpril + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip * qpril / 2 * (-0.3 + (qpril - qrtx) ^ 2 / qpril ^ 2) + qrtq
            End If

            ' Tb4 item 4 with Button1 and Button4: q/(2L) ((L - x)² - L²/3), qL/3 at the left end
            ' and -qL/6 at the right.
            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True And Tb4.Items(4).Visible = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text16.Text) + Val(Text160.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text16.Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text160.Text)
                If isq = 30 Then qrmax1 = qprip * qpril / 3 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril / 6 + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip / 2 / qpril * (-qpril ^ 2 / 3 + (qpril - qrtx) ^ 2) + qrtq
            End If
            ' Tb4 item 3 with Button1 and Button4: q/(2L) (L²/3 - x²), from qL/6 to -qL/3.
            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True And Tb4.Items(3).Visible = True Then
                If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = Val(Text14.Text) + Val(Text140.Text)
                If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = Val(Text14.Text)
                If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = Val(Text140.Text)
                If isq = 30 Then qrmax1 = qprip * qpril / 6 + qrmax1
                If isq = ismin - 30 Then qrmax2 = -qprip * qpril / 3 + qrmax2
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                qrtq = qprip / 2 / qpril * (qpril ^ 2 / 3 - qrtx ^ 2) + qrtq
            End If

            ' Point loads from MS1 rows 1 to Rows - 2: column 1 holds the force, column 2 its
            ' position a, column 3 the group flag checked against Ch3 ("0") and Ch4 ("1") on pass
            ' one. With Button1 and Button4 the shear is P(L - a)/L left of a and -Pa/L right of
            ' it. Example: P = 10, a = 2, L = 8 give 7.5 and -2.5.
            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Then
                For kx = 1 To MS1.Rows - 2
                    MS1.Row = kx
                    MS1.Col = 3
                    If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 7650
                    If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 7650
                    MS1.Col = 2
                    qtr = Val(MS1.Text)
                    MS1.Col = 1
                    qprip = Val(MS1.Text)
                    If isq = 30 Then qrmax1 = qprip * (qpril - qtr) / qpril + qrmax1
                    If isq = ismin - 30 Then qrmax2 = -qprip * qtr / qpril + qrmax2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qtr Then
                        qrtq = qprip * (qpril - qtr) / qpril + qrtq
                    Else
                        qrtq = -qprip * qtr / qpril + qrtq
                    End If
7650:
                Next kx
            End If
            ' Patch loads from MS6: column 1 intensity q, column 2 start a, column 3 length c,
            ' column 4 group flag. The resultant qc acts at a + c/2, giving qc(L - a - c/2)/L left
            ' of the patch, -qc(a + c/2)/L right of it, and a drop of q per unit length across it.
            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Then
                For kx = 1 To MS6.Rows - 2
                    MS6.Row = kx
                    MS6.Col = 4
                    If MS6.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 765054
                    If MS6.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 765054
                    MS6.Col = 2
                    qtr = Val(MS6.Text)
                    MS6.Col = 3
                    tschk = Val(MS6.Text)
                    MS6.Col = 1
                    qprip = Val(MS6.Text)
                    If isq = 30 Then qrmax1 = qprip * tschk * (qpril - (qtr + tschk / 2)) / qpril + qrmax1
                    If isq = ismin - 30 Then qrmax2 = -qprip * tschk * (qtr + tschk / 2) / qpril + qrmax2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1

                    If qrtx <= qtr Then
                        qrtq = qprip * tschk * (qpril - (qtr + tschk / 2)) / qpril + qrtq
                    End If 'If qrtx <= qtr     Then
                    If qrtx > qtr And qrtx < qtr + tschk Then
                        qrtq = qprip * tschk * (qpril - (qtr + tschk / 2)) / qpril - qprip * (qrtx - (qtr + tschk / 2) + tschk / 2) + qrtq
                    End If 'If qrtx > qtr      And qrtx < qtr + tschk Then
                    If qrtx >= qtr + tschk Then
                        qrtq = -qprip * tschk * (qtr + tschk / 2) / qpril + qrtq
                    End If 'If qrtx >= qtr     + tschk Then
765054:
                Next kx
            End If
            ' Moments from MS5: column 1 the moment M, column 2 its position. With Button1 and
            ' Button4 every sample gets the constant -M/L, since both sides of the position test
            ' add the same amount.
            If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True Then
                For kx = 1 To MS5.Rows - 2
                    MS5.Row = kx
                    MS5.Col = 3
                    If MS5.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 76501
                    If MS5.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 76501
                    MS5.Col = 2
                    qtr = Val(MS5.Text)
                    MS5.Col = 1
                    qprip = Val(MS5.Text)
                    If isq = 30 Then qrmax1 = -qprip / qpril + qrmax1
                    If isq = ismin - 30 Then qrmax2 = -qprip / qpril + qrmax2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qtr Then
                        qrtq = -qprip / qpril + qrtq
                    Else
                        qrtq = -qprip / qpril + qrtq
                    End If
76501:
                Next kx

            End If

            ' Point loads with Button2 and Button4, with b = L - a: Pb(3 - b²/L²)/(2L) left of the
            ' load and -Pa²(2 + b/L)/(2L²) right of it; the two differ by P. Example: P = 10, L =
            ' 8, a = 4 give 6.875 and -3.125.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                For kx = 1 To MS1.Rows - 2
                    MS1.Row = kx
                    MS1.Col = 3
                    If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 7651
                    If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 7651
                    MS1.Col = 2
                    qtr = Val(MS1.Text)
                    MS1.Col = 1
                    qprip = Val(MS1.Text)
                    If isq = 30 Then qrmax1 = qprip * (qpril - qtr) / 2 / qpril * (3 - (qpril - qtr) ^ 2 / qpril ^ 2) + qrmax1
                    If isq = ismin - 30 Then qrmax2 = -qprip * qtr ^ 2 / 2 / qpril ^ 2 * (2 + (qpril - qtr) / qpril) + qrmax2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1

                    If qrtx <= qtr Then
                        qrtq = qprip * (qpril - qtr) / 2 / qpril * (3 - (qpril - qtr) ^ 2 / qpril ^ 2) + qrtq
                    Else
                        qrtq = -qprip * qtr ^ 2 / 2 / qpril ^ 2 * (2 + (qpril - qtr) / qpril) + qrtq
                    End If
7651:
                Next kx
            End If
            ' Patch loads with Button2 and Button4: qr1 is the left value for the patch resultant
            ' on two supports, and qr2 / qpril is an end-term shift applied equally to all three
            ' zones. Because isq never drops below 30 both are computed for every sample; at the
            ' right end qr1 is replaced by the right-hand value for qrmax2.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                For kx = 1 To MS6.Rows - 2
                    MS6.Row = kx
                    MS6.Col = 4
                    If MS6.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 7650541
                    If MS6.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 7650541
                    MS6.Col = 2
                    qtr = Val(MS6.Text)
                    MS6.Col = 3
                    tschk = Val(MS6.Text)
                    MS6.Col = 1
                    qprip = Val(MS6.Text)

                    If isq >= 30 Then
                        qr1 = qprip * tschk * (qpril - (qtr + tschk / 2)) / qpril
                        qr2 = -qprip * tschk * (qpril - (qtr + tschk / 2)) * (qtr + tschk / 2) / qpril / qpril / 2 * (qpril + (qpril - (qtr + tschk / 2)) - tschk ^ 2 / 4 / (qtr + tschk / 2))
                        If isq = 30 Then
                            qrmax1 = qr1 - qr2 / qpril + qrmax1
                        End If 'If isq = 30 Then
                    End If 'If isq >= 30 Then

                    If isq = ismin - 30 Then
                        qr1 = -qprip * tschk * (qtr + tschk / 2) / qpril
                        qr2 = -qprip * tschk * (qpril - (qtr + tschk / 2)) * (qtr + tschk / 2) / qpril / qpril / 2 * (qpril + (qpril - (qtr + tschk / 2)) - tschk ^ 2 / 4 / (qtr + tschk / 2))
                        qrmax2 = qr1 - qr2 / qpril + qrmax2

                    End If
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qtr Then qrtq = qr1 - qr2 / qpril + qrtq
                    If qrtx > qtr And qrtx < qtr + tschk Then
                        qrtq = qr1 - qr2 / qpril - qprip * (qrtx - (qtr + tschk / 2) + tschk / 2) + qrtq
                    End If 'If qrtx > qtr      And qrtx < qtr + tschk Then
                    If qrtx >= qtr + tschk Then
                        qrtq = -qprip * tschk * (qtr + tschk / 2) / qpril - qr2 / qpril + qrtq

                    End If 'If qrtx >= qtr     + tschk Then

7650541:
                Next kx

            End If
            ' Moments with Button2 and Button4: the constant -3M(1 - (L - a)²/L²)/(2L) over the
            ' whole span, the same on both sides of a.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True Then
                For kx = 1 To MS5.Rows - 2
                    MS5.Row = kx
                    MS5.Col = 3
                    If MS5.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 76515
                    If MS5.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 76515
                    MS5.Col = 2
                    qtr = Val(MS5.Text)
                    MS5.Col = 1
                    qprip = Val(MS5.Text)
                    If isq = 30 Then qrmax1 = -3 * qprip / 2 / qpril * (1 - (qpril - qtr) ^ 2 / qpril ^ 2) + qrmax1
                    If isq = ismin - 30 Then qrmax2 = -3 * qprip / 2 / qpril * (1 - (qpril - qtr) ^ 2 / qpril ^ 2) + qrmax2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1

                    If qrtx <= qtr Then
                        qrtq = -3 * qprip / 2 / qpril * (1 - (qpril - qtr) ^ 2 / qpril ^ 2) + qrtq
                    Else
                        qrtq = -3 * qprip / 2 / qpril * (1 - (qpril - qtr) ^ 2 / qpril ^ 2) + qrtq
                    End If
76515:
                Next kx
            End If

            ' Patch loads with Button2 and Button5: qrb and qrc are the distances from the
            ' resultant to the left and right ends. qr2 and qrbb are end terms built from them
            ' with the patch-length term c²/12, and their difference over L shifts the two-support
            ' shear.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                For kx = 1 To MS6.Rows - 2
                    MS6.Row = kx
                    MS6.Col = 4
                    If MS6.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 7650542
                    If MS6.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 7650542
                    MS6.Col = 2
                    qtr = Val(MS6.Text)
                    MS6.Col = 3
                    tschk = Val(MS6.Text)
                    MS6.Col = 1
                    qprip = Val(MS6.Text)

                    If isq >= 30 Then
                        qrb = qtr + tschk / 2
                        qrc = qpril - (qtr + tschk / 2)
                        qr1 = qprip * tschk * (qpril - (qtr + tschk / 2)) / qpril
                        qr2 = -qprip * tschk / qpril ^ 2 * (qrb * qrc ^ 2 - tschk ^ 2 / 12 * (2 * qrc - qrb))
                        qrbb = -qprip * tschk / qpril ^ 2 * (qrb ^ 2 * qrc - tschk ^ 2 / 12 * (2 * qrb - qrc))
                        If isq = 30 Then
                            qrmax1 = qr1 - (qr2 - qrbb) / qpril + qrmax1
                        End If 'If isq = 30 Then
                    End If 'If isq >= 30 Then

                    If isq = ismin - 30 Then
                        qrb = qtr + tschk / 2
                        qrc = qpril - (qtr + tschk / 2)
                        qr1 = -qprip * tschk * (qtr + tschk / 2) / qpril
                        qr2 = -qprip * tschk / qpril ^ 2 * (qrb * qrc ^ 2 - tschk ^ 2 / 12 * (2 * qrc - qrb))
                        qrbb = -qprip * tschk / qpril ^ 2 * (qrb ^ 2 * qrc - tschk ^ 2 / 12 * (2 * qrb - qrc))
                        qrmax2 = qr1 - (qr2 - qrbb) / qpril + qrmax2
                    End If
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qtr Then qrtq = qr1 - (qr2 - qrbb) / qpril + qrtq
                    If qrtx > qtr And qrtx < qtr + tschk Then
                        qrtq = qr1 - (qr2 - qrbb) / qpril - qprip * (qrtx - (qtr + tschk / 2) + tschk / 2) + qrtq
                    End If
                    If qrtx >= qtr + tschk Then
                        qrtq = -qprip * tschk * (qtr + tschk / 2) / qpril - (qr2 - qrbb) / qpril + qrtq
                    End If
7650542:
                Next kx
            End If
            ' Point loads with Button2 and Button5, with b = L - a: Pb²(3a + b)/L³ left of the
            ' load and -Pa²(a + 3b)/L³ right of it. Example: P = 10, L = 8, a = 2 give 8.4375 and
            ' -1.5625, which sum to P.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                For kx = 1 To MS1.Rows - 2
                    MS1.Row = kx
                    MS1.Col = 3
                    If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 7652
                    If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 7652
                    MS1.Col = 2
                    qtr = Val(MS1.Text)
                    MS1.Col = 1
                    qprip = Val(MS1.Text)
                    If isq = 30 Then qrmax1 = qprip * (3 * qtr + (qpril - qtr)) * (qpril - qtr) ^ 2 / qpril ^ 3 + qrmax1
                    If isq = ismin - 30 Then qrmax2 = -qprip * (qtr + 3 * (qpril - qtr)) * qtr ^ 2 / qpril ^ 3 + qrmax2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qtr Then
                        qrtq = qprip * (3 * qtr + (qpril - qtr)) * (qpril - qtr) ^ 2 / qpril ^ 3 + qrtq
                    Else
                        qrtq = -qprip * (qtr + 3 * (qpril - qtr)) * qtr ^ 2 / qpril ^ 3 + qrtq
                    End If
7652:
                Next kx

            End If
            ' Moments with Button2 and Button5: the constant -6Ma(L - a)/L³ over the whole span,
            ' which is zero for a moment at either end.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True Then
                For kx = 1 To MS5.Rows - 2
                    MS5.Row = kx
                    MS5.Col = 3
                    If MS5.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 76523
                    If MS5.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 76523
                    MS5.Col = 2
                    qtr = Val(MS5.Text)
                    MS5.Col = 1
                    qprip = Val(MS5.Text)
                    If isq = 30 Then qrmax1 = -6 * qprip * qtr * (qpril - qtr) / qpril ^ 3 + qrmax1
                    If isq = ismin - 30 Then qrmax2 = -6 * qprip * qtr * (qpril - qtr) / qpril ^ 3 + qrmax2
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If qrtx <= qtr Then
                        qrtq = -6 * qprip * qtr * (qpril - qtr) / qpril ^ 3 + qrtq
                    Else
                        qrtq = -6 * qprip * qtr * (qpril - qtr) / qpril ^ 3 + qrtq
                    End If
76523:
                Next kx

            End If

            ' Point loads with Button2 and Button6: for itrpro other than 6 each load adds P at
            ' and left of its position and to qrmax1. For itrpro = 6 it adds -P at and right of it
            ' and to qrmax2. A load exactly at x = L also adds to the opposite end value.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then
                For kx = 1 To MS1.Rows - 2
                    MS1.Row = kx
                    MS1.Col = 3
                    If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 7653
                    If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 7653
                    MS1.Col = 2
                    qtr = Val(MS1.Text)
                    MS1.Col = 1
                    qprip = Val(MS1.Text)
                    If isq = 30 Then
                        If itrpro <> 6 Then qrmax1 = qprip + qrmax1
                        If itrpro = 6 Then qrmax2 = -qprip + qrmax2
                    End If 'If isq = 30 Then
                    If isq = ismin - 30 And qtr = qpril Then
                        If itrpro <> 6 Then qrmax2 = qprip + qrmax2
                        If itrpro = 6 Then qrmax1 = -qprip + qrmax1
                    End If
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If itrpro <> 6 Then
                        If qrtx <= qtr Then
                            qrtq = qprip + qrtq
                        End If 'If qrtx <= qtr     Then
                    Else
                        If qrtx >= qtr Then
                            qrtq = -qprip + qrtq
                        End If
                    End If
7653:
                Next kx
            End If

            ' Patch loads with Button2 and Button6: for itrpro other than 6, the full qc left of
            ' the patch, falling linearly to zero across it and nothing beyond. For itrpro = 6,
            ' nothing left of it, -q(x - a) across it and -qc beyond. The far-end value is set to
            ' 0.
            If _Toolbar3_Button2.Checked = True And _Toolbar3_Button6.Checked = True Then

                For kx = 1 To MS6.Rows - 2
                    MS6.Row = kx
                    MS6.Col = 4
                    If MS6.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 765055
                    If MS6.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 765055
                    MS6.Col = 2
                    qtr = Val(MS6.Text)
                    MS6.Col = 3
                    tschk = Val(MS6.Text)
                    MS6.Col = 1
                    qprip = Val(MS6.Text)

                    If isq = 30 Then
                        If itrpro <> 6 Then qrmax1 = qprip * tschk + qrmax1
                        If itrpro = 6 Then qrmax2 = -qprip * tschk + qrmax2
                    End If
                    If isq = ismin - 30 Then
                        If Not (itrpro = 6) Then qrmax2 = 0
                        If itrpro = 6 Then qrmax1 = 0
                    End If
                    qrtx = (isq - 30) * qsc
                    If qrtx1 <> 0 Then qrtx = qrtx1
                    If itrpro <> 6 Then

                        If qrtx <= qtr Then
                            qrtq = qprip * tschk + qrtq
                        End If 'If qrtx <= qtr     Then
                        If qrtx > qtr And qrtx < qtr + tschk Then
                            qrtq = qprip * tschk - qprip * (qrtx - (qtr + tschk / 2) + tschk / 2) + qrtq
                        End If 'If qrtx > qtr      And qrtx < qtr + tschk Then
                    Else
                        If qrtx >= qtr + tschk Then
                            qrtq = -qprip * tschk + qrtq
                        End If
                        If qrtx > qtr And qrtx < qtr + tschk Then
                            qrtq = -qprip * (qrtx - qtr) + qrtq
                        End If 'If qrtx > qtr      And qrtx < qtr + tschk Then
                    End If
765055:
                Next kx

            End If
            ' Spans 7 to 11 add the constant (qmspr - qmsle) / L to every section. In the special
            ' case below, -qmspr/2 stands in place of qmsle, making the shift 1.5·qmspr / L.
            ' Example: qmspr = 12 and L = 6 give 3.
            If itrpro > 6 And itrpro < 12 Then

                If Combo6.SelectedIndex = 0 And qmspr <> 0 And Check2(3).Checked = False And itrpro = 7 And _Toolbar3_Button2.Checked = True Then
                    qrtq = qrtq + (qmspr - -qmspr / 2) / qpril
                Else
                    qrtq = qrtq + (qmspr - qmsle) / qpril
                End If
            End If 'If itrpro > 6 And itrpro < 12 Then

            ' Largest |Q| of the pass, used after the loop to fit the diagram into the panel
            ' height.
            If Math.Abs(qrtq) > qqmaxq Then qqmaxq = Math.Abs(qrtq)

            ' Single-point mode ends here with the value at qrtx1; under ipodp = 1 nothing is
            ' stored.
            If qmtrans_t <> 0 Then
                If ipodp <> 1 Then
                    qtrans1 = qrtq
                    qmtrans_tq = qrtq
                End If
                Exit Sub
            End If


            ' An exact position lasts for one sample only: after the right side of a point load
            ' (kzx = 2) the loop returns to pixel-based abscissas.
            If kzx = 2 And qrtx1 <> 0 Then qrtx1 = 0
            p3.ForeColor = ColorTranslator.FromOle(&HC0)
            pen1.Color = ColorTranslator.FromOle(&HC0)
            ' Drawing needs a known scale and iop7 = 0. qtrx places the local pixel inside the
            ' whole beam as the span offset plus the local pixel scaled by qsc / qscsv. Example:
            ' qmax1 = 4, qscsv = 0.02, qsc = 0.01 and isq = 330 give 30 + 200 + 150 = 380.
            If qsc1yh <> -1 And iop7 = 0 Then
                ' ktip 1 draws a filled dot of diameter ktid at each sample, joined to the
                ' previous sample, with a vertical closing line to the zero line at both ends.
                If ktip = 1 Then
                    If irisq = 1 Then
                        qtrx = 30 + qmax1 / qscsv + (isq - 30) * qsc / qscsv
                        ixx = qtrx
                        iyy = qsh1 / 2 + qrtq * qsc1yh
                        Dim br As New System.Drawing.SolidBrush(Color.FromArgb(255, 0, 0))
                        br.Color = ColorTranslator.FromOle(&HC0)
                        Graf3.DrawEllipse(pen1, CSng(qtrx - ktid / 2), CSng(qsh1 / 2 + qrtq * qsc1yh - ktid / 2), ktid, ktid)
                        Graf3.FillEllipse(br, CSng(qtrx - ktid / 2), CSng(qsh1 / 2 + qrtq * qsc1yh - ktid / 2), ktid, ktid)
                        If isq = 30 Then
                            ixx = qtrx
                            iyy = qsh1 / 2 + qrtq * qsc1yh
                            Graf3.DrawLine(pen1, CSng(qtrx), CSng(qsh1 / 2), ixx, iyy)
                        End If
                        If isq = ismin - 30 Then
                            ixx = qtrx
                            iyy = qsh1 / 2 + qrtq * qsc1yh
                            Graf3.DrawLine(pen1, CSng(qtrx), CSng(qsh1 / 2), ixx, iyy)
                        End If
                        If Not (isq = 30) Then

                            ixx = qtrx
                            iyy = qsh1 / 2 + qrtq * qsc1yh
                            Graf3.DrawLine(pen1, qtrxsv, qtrysv, ixx, iyy)
                        End If
                    End If
                    ' The previous point is updated even on pass two, when nothing is drawn, and
                    ' the next segment starts from it.
                    qtrxsv = qtrx
                    qtrysv = qsh1 / 2 + qrtq * qsc1yh

                End If

                ' ktip 2 hatches the diagram with a vertical line from the zero line to the curve
                ' at every sample, plus an outline joining consecutive samples. On the right side
                ' of a point load (kzx = 2) the outline ends at the previous x, so the jump shows
                ' as a vertical step.
                If ktip = 2 Then
                    If irisq = 1 Then
                        qtrx = 30 + qmax1 / qscsv + (isq - 30) * qsc / qscsv
                        ixx = qtrx
                        iyy = qsh1 / 2 + qrtq * qsc1yh
                        Graf3.DrawLine(pen1, CSng(qtrx), CSng(qsh1 / 2), ixx, iyy)
                        If isq = 30 Then
                            ixx = qtrx
                            iyy = qsh1 / 2 + qrtq * qsc1yh
                            Graf3.DrawLine(pen1, CSng(qtrx), CSng(qsh1 / 2), ixx, iyy)
                        End If
                        If isq = ismin - 30 Then
                            ixx = qtrx
                            iyy = qsh1 / 2 + qrtq * qsc1yh
                            Graf3.DrawLine(pen1, CSng(qtrx), CSng(qsh1 / 2), ixx, iyy)
                        End If
                        If Not (isq = 30) Then
                            ixx = qtrx
                            iyy = qsh1 / 2 + qrtq * qsc1yh
                            If kzx = 2 Then ixx = qtrxsv
                            Graf3.DrawLine(pen1, qtrxsv, qtrysv, ixx, iyy)
                        End If
                    End If
                    qtrxsv = ixx
                    qtrysv = qsh1 / 2 + qrtq * qsc1yh

                End If
            End If 'If qsc1yh <> -1 then
            If qsc1yh <> -1 And iop7 = 0 Then

                ' Value labels are drawn on pass one only. Positive values sit 5 pixels below the
                ' point and negative ones 15 above, at both ends and right after a point load when
                ' the value moved that way from qrtxsv, the value held when the jump was taken.
                If irisq = 1 Then
                    pen1.Color = Color.Black
                    If (isq = 30 Or kzx = 2 And qrtq > qrtxsv Or isq = ismin - 30) And qrtq > 0 And Not (isq = ismin - 30 + 1) Then
                        ixx = ixx - 3
                        If kzx = 2 Then ixx = ixx + 3

                        If isq = 30 Then ixx = ixx + 3
                        iyy = iyy + 5
                        Graf3.DrawString(Format(qrtq, stoze), shrf, Brushes.Black, (ixx), (iyy))
                    End If

                    ' Negative labels also leave out isq = 31, the sample next to the left end, so
                    ' they do not overlap the end label.
                    If (kzx = 2 And qrtq < qrtxsv Or isq = ismin - 30 Or isq = 30) And qrtq < 0 And Not (isq = 31) And Not (isq = ismin - 30 + 1) Then
                        ixx = ixx - 3
                        iyy = iyy - 15
                        If isq = 30 Then ixx = ixx + 3
                        Graf3.DrawString(Format(qrtq, stoze), shrf, Brushes.Black, (ixx), (iyy))
                    End If

                End If 'If irisq = 1 Then

                ' kzx = 1 stores the value and label position just left of a point load. At kzx =
                ' 2 that stored value is printed too when its magnitude exceeds the value just
                ' right of the load.
                If kzx = 1 Then
                    If qrtq > 0 Then
                        ktr = iyy + 5
                        ktrvv1 = ixx
                        ktrv1 = qrtq
                    End If
                    If qrtq < 0 Then
                        ktr = iyy - 2
                        ktrvv1 = ixx - 2
                        ktrv1 = qrtq
                    End If
                End If 'If kzx = 1 Then
                If kzx = 2 Then
                    ixx = ktrvv1
                    iyy = ktr
                    If irisq = 1 And Not (isq = 31) And Not (isq = ismin - 30 + 1) And Math.Abs(ktrv1) > Math.Abs(qrtq) Then
                        Graf3.DrawString(Format(ktrv1, stoze), shrf, Brushes.Black, (ixx), (iyy))

                    End If 'If irisq = 1 Then
                End If 'If kzx = 2 Then
            End If 'If qsc1yh <> -1 then
            ' The kzx code set by the scan names the global that receives the value just computed.
            ' isq then moves one pixel on, so the scan's test that the section lies at or beyond
            ' the current pixel fails and the same section is not found again.
            If kzx = 4 Then
                qrmaxv1 = qrtq

                isq = isq + 1
            End If
            If kzx = 5 Then
                qrmaxn1 = qrtq

                isq = isq + 1
            End If
            If kzx = 6 Then
                qrmaxv2 = qrtq

                isq = isq + 1
            End If
            If kzx = 7 Then
                qrmaxn2 = qrtq

                isq = isq + 1
            End If
            ' kzx = 3 is the qtrans section; its value goes to qtrans1.
            If kzx = 3 Then
                qtrans1 = qrtq
                isq = isq + 1
            End If
            If kzx = 8 Then
                qrmaxvh1 = qrtq
                isq = isq + 1
            End If
            If kzx = 9 Then
                qrmaxnh1 = qrtq
                isq = isq + 1
            End If
            If kzx = 10 Then
                qrmaxvh2 = qrtq
                isq = isq + 1
            End If
            If kzx = 11 Then
                qrmaxnh2 = qrtq
                isq = isq + 1
            End If
            If kzx = 12 Then
                qrmaxvhh1 = qrtq
                isq = isq + 1
            End If
            If kzx = 13 Then
                qrmaxnhh1 = qrtq
                isq = isq + 1
            End If
            If kzx = 14 Then
                qrmaxvhh2 = qrtq
                isq = isq + 1
            End If
            If kzx = 15 Then
                qrmaxnhh2 = qrtq
                isq = isq + 1
            End If
            If kzx = 16 Then
                qrmaxvhhh1 = qrtq
                isq = isq + 1
            End If
            If kzx = 17 Then
                qrmaxnhhh1 = qrtq
                isq = isq + 1
            End If
            If kzx = 18 Then
                qrmaxvhhh2 = qrtq
                isq = isq + 1
            End If
            If kzx = 19 Then
                qrmaxnhhh2 = qrtq
                isq = isq + 1
            End If
            ' Both sides of a point load go into the MS2 row matching the MS1 row, scaled by 1000
            ' and rounded: the left side in column 0, the right in column 1. Pass two overwrites
            ' only with a larger magnitude, so 1200 from pass one gives way to -1500 but not to
            ' -800.
            If kzx = 1 Then
                MS2.Col = 0
                MS2.Row = MS2.Row
                If irisq = 1 Then MS2.Text = Format(qrtq * 1000, "0")
                If irisq = 2 And Math.Abs(Val(MS2.Text)) < Math.Abs(qrtq * 1000) Then MS2.Text = Format(qrtq * 1000, "0")
            End If
            If kzx = 2 Then
                MS2.Col = 1
                If irisq = 1 Then MS2.Text = Format(qrtq * 1000, "0")
                If irisq = 2 And Math.Abs(Val(MS2.Text)) < Math.Abs(qrtq * 1000) Then MS2.Text = Format(qrtq * 1000, "0")
            End If

            ' Once the loop has jumped to the right end (kzarkmax = 1) the section scan is skipped
            ' and the loop ends.
            If kzarkmax = 1 Then GoTo 677
            kzx = 0
            If MS1.Rows = 13 Then
                kx = kx
                MS2.Refresh()
            End If

            ' The section scan covers the MS1 point loads (kx 1 to Rows - 2), the qtrans section
            ' (Rows - 1) and sixteen derived sections (Rows to Rows + 15); the first one found in
            ' the current pixel step redirects the loop to it.
            For kx = 1 To MS1.Rows + 15
                txt = ""
                ' Point loads in a group switched off on pass one are skipped here as well, so no
                ' step is placed where no load acts.
                If kx <= MS1.Rows - 2 Then
                    MS1.Row = kx
                    MS1.Col = 3
                    If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo 44
                    If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo 44
                    MS1.Col = 2
                    txt = MS1.Text
                Else
                    ' The qtrans section is sought only while qtrans is nonzero; it is zeroed once
                    ' its section is evaluated.
                    If kx = MS1.Rows - 1 And Not (qtrans = 0) Then txt = Str(qtrans)
                    If kx = MS1.Rows - 1 And qtrans = 0 Then GoTo 44

                    ' With _Toolbar3_Button6 checked, itrpro = 6 keeps only the sections measured
                    ' from the right end, and every other span only those from the left end. With
                    ' it unchecked, left-measured sections past midspan and right-measured ones
                    ' before midspan are dropped.
                    If _Toolbar3_Button6.Checked = True And itrpro = 6 Then GoTo 29425
                    ' With d = Text1(0) - Text1(20)/100 (Text1(25)/100 for the second of each
                    ' pair), sections lie at d, 2d, 2.4d and 3d from the left end and at the same
                    ' distances from the right. Example: Text1(0) = 0.5 and Text1(20) = 10 give d
                    ' = 0.4, so kx = Rows asks for 1.2 and Rows + 2 for L - 1.2.
                    If kx = MS1.Rows + 12 Then
                        txt = Str(Val(Text1(0).Text) - Val(Text1(20).Text) / 100)
                        If _Toolbar3_Button6.Checked = False And Val(txt) > qpril / 2 Then txt = ""
                    End If
                    If kx = MS1.Rows + 13 Then
                        txt = Str(Val(Text1(0).Text) - Val(Text1(25).Text) / 100)
                        If _Toolbar3_Button6.Checked = False And Val(txt) > qpril / 2 Then txt = ""
                    End If
29425:
                    If _Toolbar3_Button6.Checked = True And Not (itrpro = 6) Then GoTo 2942

                    If kx = MS1.Rows + 14 Then
                        txt = Str(qpril - Val(Text1(0).Text) + Val(Text1(20).Text) / 100)
                        If _Toolbar3_Button6.Checked = False And Val(txt) < qpril / 2 Then txt = ""
                    End If
                    If kx = MS1.Rows + 15 Then
                        txt = Str(qpril - Val(Text1(0).Text) + Val(Text1(25).Text) / 100)
                        If _Toolbar3_Button6.Checked = False And Val(txt) < qpril / 2 Then txt = ""
                    End If
2942:
                    If _Toolbar3_Button6.Checked = True And itrpro = 6 Then GoTo 294255
                    If kx = MS1.Rows + 0 Then
                        txt = Str(3 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) > qpril / 2 Then txt = ""
                    End If
                    If kx = MS1.Rows + 1 Then
                        txt = Str(3 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) > qpril / 2 Then txt = ""
                    End If
294255:
                    If _Toolbar3_Button6.Checked = True And Not (itrpro = 6) Then GoTo 2943
                    If kx = MS1.Rows + 2 Then
                        txt = Str(qpril - 3 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) < qpril / 2 Then txt = ""
                    End If
                    If kx = MS1.Rows + 3 Then
                        txt = Str(qpril - 3 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) < qpril / 2 Then txt = ""
                    End If
2943:
                    If _Toolbar3_Button6.Checked = True And itrpro = 6 Then GoTo 76554
                    If kx = MS1.Rows + 8 Then
                        txt = Str(2 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) > qpril / 2 Then txt = ""
                    End If
                    If kx = MS1.Rows + 9 Then
                        txt = Str(2 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) > qpril / 2 Then txt = ""
                    End If
76554:
                    If _Toolbar3_Button6.Checked = True And Not (itrpro = 6) Then GoTo 2944
                    If kx = MS1.Rows + 10 Then
                        txt = Str(qpril - 2 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) < qpril / 2 Then txt = ""
                    End If
                    If kx = MS1.Rows + 11 Then
                        txt = Str(qpril - 2 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) < qpril / 2 Then txt = ""
                    End If
2944:
                    If _Toolbar3_Button6.Checked = True And itrpro = 6 Then GoTo 76558
                    If kx = MS1.Rows + 4 Then
                        txt = Str(2.4 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) > qpril / 2 Then txt = ""
                    End If
                    If kx = MS1.Rows + 5 Then
                        txt = Str(2.4 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) > qpril / 2 Then txt = ""
                    End If
76558:
                    If _Toolbar3_Button6.Checked = True And Not (itrpro = 6) Then GoTo 2945
                    If kx = MS1.Rows + 6 Then
                        txt = Str(qpril - 2.4 * (Val(Text1(0).Text) - Val(Text1(20).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) < qpril / 2 Then txt = ""
                    End If
                    If kx = MS1.Rows + 7 Then
                        txt = Str(qpril - 2.4 * (Val(Text1(0).Text) - Val(Text1(25).Text) / 100))
                        If _Toolbar3_Button6.Checked = False And Val(txt) < qpril / 2 Then txt = ""
                    End If
2945:
                End If
                ftspr = (isq + kmas * qmaxr / Val(Text1(2).Text) - 30) * qsc
                qtrxt = (isq - 30) * qsc
                If MS1.Rows = 13 And kx = 7 And qtrxt <= 0.7 And itrpro = 11 Then kx = kx
                ' A section counts when it lies between this sample and the next (or both are at
                ' 0) and below the span length. The qtrans section counts once the sample has
                ' reached it and the scale is known; And binds tighter than Or here.
                If txt <> "" And ((isq + kmas * qmaxr / Val(Text1(2).Text) - 30) * qsc > Val(txt) And ((isq - 30) * qsc < Val(txt) Or qtrxt = 0 And Val(txt) = 0) And Val(txt) < Val(Text1(2).Text)) Or Not (qtrans = 0) And kx = MS1.Rows - 1 And (isq - 30) * qsc >= qtrans And qsc1yh <> -1 Then
                    ' Second visit to the same point load: the first visit left isq one pixel
                    ' before it with kzark = 1, so the loop now evaluates just right of the load
                    ' (x + 0.001) as kzx = 2, with MS2.Row following the MS1 row.
                    If isq = Fix(Val(txt) / qsc + 30 - 1) And kx <= MS1.Rows - 2 And kzark = 1 Then
                        isq = Val(txt) / qsc + 30 + 1
                        kzx = 2
                        MS2.Row = MS1.Row
                        qrtx1 = Val(txt) + 0.001
                        GoTo 12
                    End If
                    ' First visit to a point load: the loop steps back to the pixel before it and
                    ' evaluates at x - 0.001 (kzx = 1). Other sections go to their own pixel; one
                    ' landing on pixel 30 is skipped, because rerunning that pixel would add the
                    ' left-end values into qrmax1 a second time.
                    If kx <= MS1.Rows - 2 Then
                        isq = Fix(Val(txt) / qsc + 30 - 1)
                        qrtx1 = Val(txt) - 0.001
                        MS2.Row = MS1.Row
                        kzark = 1
                    Else
                        isq = Fix(Val(txt) / qsc + 30)
                        If isq = 30 Then GoTo 44
                        kzark = 0
                    End If 'If kx <= Ms1.Rows - 2 Then

                    ' qrtxsv keeps the current value for the label tests after the jump; kzx then
                    ' names the section so its value lands in the right global.
                    qrtxsv = qrtq
                    kzx = 1
                    If kx = MS1.Rows - 1 Then
                        kzx = 3
                        qtrans = 0
                    End If 'If kx = Ms1.Rows - 1 Then
                    ' Mapping: Rows + 0..3 (3d) go to 8-11, Rows + 4..7 (2.4d) to 16-19, Rows +
                    ' 8..11 (2d) to 12-15 and Rows + 12..15 (d) to 4-7; each group runs left
                    ' Text1(20), left Text1(25), right Text1(20), right Text1(25).
                    If kx = MS1.Rows + 0 Then kzx = 8
                    If kx = MS1.Rows + 1 Then kzx = 9
                    If kx = MS1.Rows + 2 Then kzx = 10
                    If kx = MS1.Rows + 3 Then kzx = 11
                    If kx = MS1.Rows + 4 Then kzx = 16
                    If kx = MS1.Rows + 5 Then kzx = 17
                    If kx = MS1.Rows + 6 Then kzx = 18
                    If kx = MS1.Rows + 7 Then kzx = 19
                    If kx = MS1.Rows + 8 Then kzx = 12
                    If kx = MS1.Rows + 9 Then kzx = 13
                    If kx = MS1.Rows + 10 Then kzx = 14
                    If kx = MS1.Rows + 11 Then kzx = 15
                    If kx = MS1.Rows + 12 Then kzx = 4
                    If kx = MS1.Rows + 13 Then kzx = 5
                    If kx = MS1.Rows + 14 Then kzx = 6
                    If kx = MS1.Rows + 15 Then kzx = 7

                    ' GoTo 12 re-enters the loop body without Next, so the extra sample does not
                    ' advance the step.
                    GoTo 12

                End If
44:
            Next kx

677:        If isq + kmas * qmaxr / Val(Text1(2).Text) > ismin - 30 And Not (isq = ismin - 30) Then
                ' When the next step would overshoot the right end, the last sample is moved onto
                ' it, so the right-end branches run with x = L; kzarkmax lets this happen once.
                isq = ismin - 30
                kzarkmax = kzarkmax + 1
                GoTo 12
            End If
        Next isq
        ' A section whose Text1(25) variant was not reached takes the value of its Text1(20)
        ' variant.
        If qrmaxv1 <> 0 And qrmaxn1 = 0 Then qrmaxn1 = qrmaxv1
        If qrmaxv2 <> 0 And qrmaxn2 = 0 Then qrmaxn2 = qrmaxv2
        If qrmaxvh1 <> 0 And qrmaxnh1 = 0 Then qrmaxnh1 = qrmaxvh1
        If qrmaxvh2 <> 0 And qrmaxnh2 = 0 Then qrmaxnh2 = qrmaxvh2
        If qrmaxvhh1 <> 0 And qrmaxnhh1 = 0 Then qrmaxnhh1 = qrmaxvhh1
        If qrmaxvhh2 <> 0 And qrmaxnhh2 = 0 Then qrmaxnhh2 = qrmaxvhh2
        If qrmaxvhhh1 <> 0 And qrmaxnhhh1 = 0 Then qrmaxnhhh1 = qrmaxvhhh1
        If qrmaxvhhh2 <> 0 And qrmaxnhhh2 = 0 Then qrmaxnhhh2 = qrmaxvhhh2

        ' The end shears get the same constant end-moment shift as the sections, with the same
        ' special case.
        If itrpro > 6 And itrpro < 12 Then

            If Combo6.SelectedIndex = 0 And qmspr <> 0 And Check2(3).Checked = False And itrpro = 7 And _Toolbar3_Button2.Checked = True Then
                qrmax1 = qrmax1 + (qmspr - -qmspr / 2) / qpril
                qrmax2 = qrmax2 + (qmspr - -qmspr / 2) / qpril
            Else
                qrmax1 = qrmax1 + (qmspr - qmsle) / qpril
                qrmax2 = qrmax2 + (qmspr - qmsle) / qpril
            End If
        End If 'If itrpro > 6 And itrpro < 12 Then

        ' Pass one's results are set aside. Pass two then keeps, value by value, whichever pass
        ' has the larger magnitude. Example: 5 from pass one against -3 from pass two leaves 5.
        If irisq = 1 And ipodp = 0 Then
            qrmm1 = qrmax1
            qrmm2 = qrmax2
            qrmvv1 = qrmaxv1
            qrmvv2 = qrmaxv2
            qrmnn1 = qrmaxn1
            qrmnn2 = qrmaxn2
            qrmvvh1 = qrmaxvh1
            qrmvvh2 = qrmaxvh2
            qrmnnh1 = qrmaxnh1
            qrmnnh2 = qrmaxnh2
            qrmvvhh1 = qrmaxvhh1
            qrmvvhh2 = qrmaxvhh2
            qrmnnhh1 = qrmaxnhh1
            qrmnnhh2 = qrmaxnhh2
            qrmvvhhh1 = qrmaxvhhh1
            qrmvvhhh2 = qrmaxvhhh2
            qrmnnhhh1 = qrmaxnhhh1
            qrmnnhhh2 = qrmaxnhhh2
        End If 'If irisq = 1 Then
        If irisq = 2 And ipodp = 0 Then
            If Math.Abs(qrmm1) > Math.Abs(qrmax1) Then qrmax1 = qrmm1
            If Math.Abs(qrmm2) > Math.Abs(qrmax2) Then qrmax2 = qrmm2
            If Math.Abs(qrmvv1) > Math.Abs(qrmaxv1) Then qrmaxv1 = qrmvv1
            If Math.Abs(qrmvv2) > Math.Abs(qrmaxv2) Then qrmaxv2 = qrmvv2

            If Math.Abs(qrmnn1) > Math.Abs(qrmaxn1) Then qrmaxn1 = qrmnn1
            If Math.Abs(qrmnn2) > Math.Abs(qrmaxn2) Then qrmaxn2 = qrmnn2

            If Math.Abs(qrmvvh1) > Math.Abs(qrmaxvh1) Then qrmaxvh1 = qrmvvh1
            If Math.Abs(qrmvvh2) > Math.Abs(qrmaxvh2) Then qrmaxvh2 = qrmvvh2

            If Math.Abs(qrmnnh1) > Math.Abs(qrmaxnh1) Then qrmaxnh1 = qrmnnh1
            If Math.Abs(qrmnnh2) > Math.Abs(qrmaxnh2) Then qrmaxnh2 = qrmnnh2

            If Math.Abs(qrmvvhh1) > Math.Abs(qrmaxvhh1) Then qrmaxvhh1 = qrmvvhh1
            If Math.Abs(qrmvvhh2) > Math.Abs(qrmaxvhh2) Then qrmaxvhh2 = qrmvvhh2

            If Math.Abs(qrmnnhh1) > Math.Abs(qrmaxnhh1) Then qrmaxnhh1 = qrmnnhh1
            If Math.Abs(qrmnnhh2) > Math.Abs(qrmaxnhh2) Then qrmaxnhh2 = qrmnnhh2

            If Math.Abs(qrmvvhhh1) > Math.Abs(qrmaxvhhh1) Then qrmaxvhhh1 = qrmvvhhh1
            If Math.Abs(qrmvvhhh2) > Math.Abs(qrmaxvhhh2) Then qrmaxvhhh2 = qrmvvhhh2

            If Math.Abs(qrmnnhhh1) > Math.Abs(qrmaxnhhh1) Then qrmaxnhhh1 = qrmnnhhh1
            If Math.Abs(qrmnnhhh2) > Math.Abs(qrmaxnhhh2) Then qrmaxnhhh2 = qrmnnhhh2
        End If 'If irisq = 2 Then

        ' With ipodp = 1 the end shears are filed under span itrpro1: pass one in columns 3 and 4,
        ' pass two in columns 1 and 2.
        If ipodp = 1 Then
            If irisq = 1 Then
                qrmax(itrpro1, 3) = qrmax1
                qrmax(itrpro1, 4) = qrmax2
            End If 'If irisq = 1 Then
            If irisq = 2 Then
                qrmax(itrpro1, 1) = +qrmax1
                qrmax(itrpro1, 2) = +qrmax2
            End If 'If irisq = 2 Then

        End If 'ipodp = 1 Then
        ' Spans of a multi-span beam also go to qrmaxi under itrpro with the same column layout;
        ' after pass two, zapohh and zapoms2 are called with these values in place.
        If itrpro <> 0 Then
            If irisq = 1 Then
                qrmaxi(itrpro, 3) = qrmax1
                qrmaxi(itrpro, 4) = qrmax2
            End If 'If irisq = 1 Then
            If irisq = 2 Then
                qrmaxi(itrpro, 1) = +qrmax1
                qrmaxi(itrpro, 2) = +qrmax2
                Call zapohh()
                Call zapoms2()
            End If  'If irisq = 2 Then
        End If 'itrpro      <> 0 then

        ' A diagram of all zeros needs no scale, and the pass ends here.
        If qqmaxq = 0 Then GoTo 4
        ' The largest |Q| is made to fill the panel height less 50 pixels, split above and below
        ' the zero line. Example: a height of 450 and a maximum of 20 give 10 pixels per unit. On
        ' a standalone beam the pass restarts from label 23 to draw at this scale.
        If qsc1yh = -1 Then
            qsc1yh = (qsh1 - 50) / 2 / qqmaxq
            If ipodp = 0 Then GoTo 23
        End If
        ' In ipodp mode the smallest scale seen so far is kept in qsc1y, so the span with the
        ' largest shear sets the scale for all of them; qsc1yh is then 0 for the rest of this
        ' call.
        If ipodp <> 0 Then
            If qsc1y = 0 Then
                qsc1y = qsc1yh
            Else
                If qsc1yh < qsc1y Then qsc1y = qsc1yh
            End If
            qsc1yh = 0
        End If

        If qsc1yh <> -1 And irisq = 1 And itrpro <> 0 And iop7 = 0 Then
            ' Reactions are labelled only after the last span: the labels are skipped while itrpro
            ' is below the span count from Combo6 plus 6, or while piece 12 still has a length,
            ' Check2(3) is off and itrpro is not 12.
            If itrpro < Val(Combo6.Text) + 6 Or itrpro <> 12 And Val(st12(2, 12)) > 0 And Not (Check2(3).Checked = True) Then GoTo 4
            qmax2 = 0
            For kx = 6 To 11
                If Option7(kx).Enabled = True Then
                    qtrx = 0
                    If kx < 11 And Option7(kx + 1).Enabled = False Then qtrx = qrmaxi(12, 3)
                    qmax2 = qmax2 + Val(st12(2, kx))
                    If Check2(2).Checked = True And kx = 6 Then qmax2 = 0
                    ' Each reaction is minus the right-end shear of span kx plus the left-end
                    ' shear of span kx + 1, with qrmaxi(12, 3) added at the last enabled span
                    ' before 11; it is printed at that span's end along the bottom edge.
                    qtrx = -qrmaxi(kx, 4) + qrmaxi(kx + 1, 3) + qtrx
                    Graf3.DrawString("R= " & Format(qtrx, stoze), shrf, Brushes.Black, (30 + qmax2 / qscsv - 3), (qsh1 - 12))
                End If 'If Option7(kx).Enabled= True then
            Next kx
        End If 'If qsc1yh <> -1 And irisq = 1 Then

4:      If irisq = 1 Then irisq = 2 : GoTo 8651
        ' Label 4 sends pass one back to 8651 with irisq = 2, so these lines run after pass two.
        ' The hidden load grid is shown again unless imntop = 1 or kpod is nonzero.
        If imntop = 1 Then GoTo 32412
        If kpod = 0 And knt = 1 Then MS1.Visible = True
        If kpod = 0 And knt = 4 Then MS4.Visible = True
        If kpod = 0 And knt = 5 Then MS5.Visible = True
        If kpod = 0 And knt = 6 Then MS6.Visible = True
32412:
        On Error GoTo 0
        ' The finished picture img3 is shown in p3.
        p3.Image = img3
        Exit Sub
oshibka:
125:    MsgBox("Ошибка построения эпюры Q", MsgBoxStyle.Critical, "Ошибка")
    End Sub
End Class
End Namespace
