' Adds closed-form load expressions into shared form state. For each matching combination of
' toolbar buttons, Tb4 item visibility and the Ch3/Ch4 check boxes, rism1 reads an intensity qprip
' from text boxes, derives a position qrtx, and adds a polynomial in qprip, qpril and qrtx to
' qrtq. When qmtrans_tm is 0 and kraspr or kraspr1 is 0, it also evaluates the same expression at
' a fixed point into qrtqf, and at the ends x = 0 and x = qpril into the qmax fields. The blocks
' are independent Ifs tested in order, so several can fire in one call; later blocks overwrite
' qprip, kesza, sqrtqf and the zeroed qmax fields. Sums keep every contribution, and nothing here
' resets them, so their starting values must come from the caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' The method is a series of sixteen separate If blocks with no Else between them. Each block
    ''' repeats the same pattern: choose qprip, compute qrtx, add to qrtq, then take one of two
    ''' mutually exclusive branches for the fixed-point and end values. The local x holds the
    ''' evaluation point and is reassigned before every use, so its value never carries over between
    ''' blocks.
    ''' </summary>
    Private Sub rism1()
        'íàãðóçêè ÷èñëî1
        Dim x As Double
        Dim kflag As Short
        ' Button1 with Button4 gates this block and also the blocks at 41, 408 and 439, so up to
        ' four terms can be added to qrtq in one call.
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked Then
            'åñòü pr
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text10.Text) + qrtqsv + VB.Val(Text100.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text10.Text) + qrtqsv 'Ñëåâà pr
            ' If none of the three conditions match, for example both boxes unchecked or irisq
            ' neither 1 nor 2, qprip keeps whatever value it held before. That may be the value
            ' from an earlier block in this same call.
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text100.Text) 'Ñïðàâà pr
            ' Position: isq minus an offset of 30, scaled by qsc. For example, isq = 90 and qsc =
            ' 0.1 give qrtx = 6.
            qrtx = (isq - 30) * qsc
            ' A nonzero qrtx1 replaces the derived position. Because 0 means "not set", qrtx1
            ' cannot force a position of exactly 0.
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' The parabola q·x·(L−x)/2 is zero at both ends and largest at mid-span. For q = 10, L
            ' = 6 and x = 3 it adds 45.
            qrtq = qprip * qrtx / 2 * (qpril - qrtx) + qrtq
            ' kesza is 0 in every block that zeroes the end values and 1 in every block that
            ' accumulates them. The last matching block's setting wins.
            kesza = 0
            ' This branch runs when both boxes are checked or irisq = 2. It feeds qrtqf and, in
            ' the other blocks, the qmax…all totals.
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    ' sqrtqf is only a text label, overwritten by each matching block. Mid-span
                    ' blocks set "5/48" and the end-point blocks set "1/4".
                    sqrtqf = "5/48"
                    x = qpril / 2
                    ' At x = L/2 the parabola gives qL²/8, which is 45 for q = 10 and L = 6.
                    qrtqf = qprip * x / 2 * (qpril - x) + qrtqf
                    ' Zeroing here discards any end values added by earlier blocks in this call,
                    ' so block order affects the final qmaxleft and qmaxright.
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            ' This condition (Ch3 only, irisq not 2) cannot hold together with the previous one.
            ' At most one of the two branches runs per block.
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    x = qpril / 2
                    sqrtqf = "5/48"
                    qrtqf = qprip * x / 2 * (qpril - x) + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
        End If
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked Then
            'åñòü pr í¸
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text1(3).Text) + VB.Val(Text1(7).Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text1(3).Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text1(7).Text) 'Ñïðàâà pr
            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' The expression is mirrored about mid-span by using L−x when x > L/2. Both halves
            ' give the same value at x = L/2.
            If qrtx <= qpril / 2 Then
                ' q·L·x/4·(1 − 4x²/(3L²)): for q = 10, L = 6 and x = 3 this is 45·(2/3) = 30, i.e.
                ' qL²/12.
                qrtq = qprip * qpril * qrtx / 4 * (1 - 4 / 3 * (qrtx ^ 2) / (qpril ^ 2)) + qrtq
            End If
            If qrtx > qpril / 2 Then
                qrtq = qprip * qpril * (qpril - qrtx) / 4 * (1 - 4 / 3 * (qpril - qrtx) ^ 2 / (qpril ^ 2)) + qrtq
            End If
            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    ' The mid-span value here is qL²/12 (30 for q = 10, L = 6), even though the
                    ' label set just above reads "5/48".
                    qrtqf = qprip * qpril * x / 4 * (1 - 4 / 3 * (x ^ 2) / (qpril ^ 2)) + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    x = qpril / 2
                    sqrtqf = "5/48"
                    qrtqf = qprip * qpril * x / 4 * (1 - 4 / 3 * (x ^ 2) / (qpril ^ 2)) + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If

        End If
        ' Button2 with Button4 gates this block and the blocks at 109, 545 and 579.
        If _Toolbar3_Button2.Checked And _Toolbar3_Button4.Checked Then
            'åñòü m
            If irisq = 1 Then irisq = irisq _
                Else irisq = irisq

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text10.Text) + qrtqsv + VB.Val(Text100.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text10.Text) + qrtqsv 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text100.Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' −qL²/8·(1 − 5t + 4t²) with t = x/L has roots at t = 1/4 and t = 1. It is −qL²/8 at x
            ' = 0, zero at x = L and +qL²/16 at mid-span. For q = 10 and L = 6 that is −45, 0 and
            ' 22.5.
            qrtq = -qprip * (qpril ^ 2) / 8 * (1 - (5 * qrtx / qpril) + 4 * (qrtx ^ 2) / (qpril ^ 2)) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = -qprip * (qpril ^ 2) / 8 * (1 - (5 * x / qpril) + 4 * (x ^ 2) / (qpril ^ 2)) + qrtqf
                    x = 0
                    ' With x set to 0, this adds the left-end value −qL²/8 (−45 in the example) to
                    ' the running qmaxleftall.
                    qmaxleftall = -qprip * (qpril ^ 2) / 8 * (1 - (5 * x / qpril) + 4 * (x ^ 2) / (qpril ^ 2)) + qmaxleftall
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    x = qpril / 2
                    sqrtqf = "5/48"
                    qrtqf = -qprip * (qpril ^ 2) / 8 * (1 - (5 * x / qpril) + 4 * (x ^ 2) / (qpril ^ 2)) + qrtqf
                    x = 0
                    ' In the Ch3-only branch the left-end value goes to qmaxleft instead of
                    ' qmaxleftall.
                    qmaxleft = -qprip * (qpril ^ 2) / 8 * (1 - (5 * x / qpril) + 4 * (x ^ 2) / (qpril ^ 2)) + qmaxleft
                    ' The right end is zeroed rather than summed because this expression is 0 at x
                    ' = L.
                    qmaxright = 0
                End If
            End If
        End If
        If _Toolbar3_Button2.Checked And _Toolbar3_Button4.Checked Then
            'åñòü m è ðàñåòíî

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text1(3).Text) + VB.Val(Text1(7).Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text1(3).Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text1(7).Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            If qrtx <= qpril / 2 Then
                ' With u = (L−x)/L and 0.171875 = 11/64, the bracket equals −5/64 at u = 1 (x = 0)
                ' and 0.0442708 at u = 0.5. For q = 10 and L = 6 that gives −28.125 and 15.9375.
                qrtq = qprip * (qpril ^ 2) * (0.171875 * (qpril - qrtx) / qpril - 0.25 * ((qpril - qrtx) / qpril - 0.3333333333333333) - 0.5 * ((qpril - qrtx) / qpril - 0.5) ^ 2 + 0.3333333333333333 * ((qpril - qrtx) / qpril - 0.5) ^ 3) + qrtq
            End If
            If qrtx > qpril / 2 Then
                '    Åñëè x > l/2
                qrtq = qprip * qpril * (qpril - qrtx) * (0.171875 - 0.3333333333333333 * (qpril - qrtx) ^ 2 / (qpril ^ 2)) + qrtq
            End If
            kesza = 1

            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * (qpril ^ 2) * (0.171875 * (qpril - x) / qpril - 0.25 * ((qpril - x) / qpril - 0.3333333333333333) - 0.5 * ((qpril - x) / qpril - 0.5) ^ 2 + 0.3333333333333333 * ((qpril - x) / qpril - 0.5) ^ 3) + qrtqf
                    x = 0
                    ' Reusing the x ≤ L/2 expression at x = 0 gives −5qL²/64, which is −28.125 for
                    ' q = 10 and L = 6.
                    qmaxleftall = qprip * (qpril ^ 2) * (0.171875 * (qpril - x) / qpril - 0.25 * ((qpril - x) / qpril - 0.3333333333333333) - 0.5 * ((qpril - x) / qpril - 0.5) ^ 2 + 0.3333333333333333 * ((qpril - x) / qpril - 0.5) ^ 3) + qmaxleftall
                End If
            End If

            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    x = qpril / 2
                    sqrtqf = "5/48"
                    qrtqf = qprip * (qpril ^ 2) * (0.171875 * (qpril - x) / qpril - 0.25 * ((qpril - x) / qpril - 0.3333333333333333) - 0.5 * ((qpril - x) / qpril - 0.5) ^ 2 + 0.3333333333333333 * ((qpril - x) / qpril - 0.5) ^ 3) + qrtqf
                    x = 0
                    qmaxleft = qprip * (qpril ^ 2) * (0.171875 * (qpril - x) / qpril - 0.25 * ((qpril - x) / qpril - 0.3333333333333333) - 0.5 * ((qpril - x) / qpril - 0.5) ^ 2 + 0.3333333333333333 * ((qpril - x) / qpril - 0.5) ^ 3) + qmaxleft
                    qmaxright = 0
                End If
            End If
        End If
        ' Button2 with Button5 gates this block and the blocks at 185, 472 and 508. Each of these
        ' sums values at both ends.
        If _Toolbar3_Button2.Checked And _Toolbar3_Button5.Checked Then
            'åñòü m}

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text10.Text) + qrtqsv + VB.Val(Text100.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text10.Text) + qrtqsv 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text100.Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' −qL²/12·(1 − 6t + 6t²) is symmetric. It is −qL²/12 at both ends and +qL²/24 at
            ' mid-span: −30 and 15 for q = 10, L = 6.
            qrtq = -qprip * (qpril ^ 2) / 12 * (1 - (6 * qrtx / qpril) + 6 * (qrtx ^ 2) / (qpril ^ 2)) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = -qprip * (qpril ^ 2) / 12 * (1 - (6 * x / qpril) + 6 * (x ^ 2) / (qpril ^ 2)) + qrtqf
                    x = 0
                    qmaxleftall = -qprip * (qpril ^ 2) / 12 * (1 - (6 * x / qpril) + 6 * (x ^ 2) / (qpril ^ 2)) + qmaxleftall
                    x = qpril
                    ' Because the expression is symmetric, the right-end value at x = qpril equals
                    ' the left-end value added just above.
                    qmaxrightall = -qprip * (qpril ^ 2) / 12 * (1 - (6 * x / qpril) + 6 * (x ^ 2) / (qpril ^ 2)) + qmaxrightall
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    x = qpril / 2
                    sqrtqf = "5/48"
                    qrtqf = -qprip * (qpril ^ 2) / 12 * (1 - (6 * x / qpril) + 6 * (x ^ 2) / (qpril ^ 2)) + qrtqf

                    x = 0
                    qmaxleft = -qprip * (qpril ^ 2) / 12 * (1 - (6 * x / qpril) + 6 * (x ^ 2) / (qpril ^ 2)) + qmaxleft
                    x = qpril
                    qmaxright = -qprip * (qpril ^ 2) / 12 * (1 - (6 * x / qpril) + 6 * (x ^ 2) / (qpril ^ 2)) + qmaxright
                End If
            End If
        End If
        If _Toolbar3_Button2.Checked And _Toolbar3_Button5.Checked Then
            'åñòü m} è ðàñåòíîå

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text1(3).Text) + VB.Val(Text1(7).Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text1(3).Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text1(7).Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            If qrtx <= qpril / 2 Then
                ' 0.052083333333333336 is 5/96. This is the mid-span-mirrored expression from 48
                ' minus a constant 5qL²/96, which gives −18.75 at x = 0 and 30 − 18.75 = 11.25 at
                ' mid-span for q = 10, L = 6.
                qrtq = qprip * qpril * qrtx / 4 * (1 - (4 / 3 * (qrtx ^ 2) / qpril ^ 2)) - (0.052083333333333336 * qprip * qpril ^ 2) + qrtq
            End If
            If qrtx > qpril / 2 Then
                qrtq = qprip * qpril * (qpril - qrtx) / 4 * (1 - ((4 / 3) * ((qpril - qrtx) ^ 2) / qpril ^ 2)) - (0.052083333333333336 * qprip * qpril ^ 2) + qrtq
            End If
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * qpril * x / 4 * (1 - (4 / 3 * (x ^ 2) / qpril ^ 2)) - (0.052083333333333336 * qprip * qpril ^ 2) + qrtqf
                    x = 0
                    qmaxleftall = qprip * qpril * x / 4 * (1 - (4 / 3 * (x ^ 2) / qpril ^ 2)) - (0.052083333333333336 * qprip * qpril ^ 2) + qmaxleftall
                    x = qpril
                    ' The right end is evaluated with the x > L/2 form. At x = L its first term
                    ' vanishes, leaving −5qL²/96, the same as the left end.
                    qmaxrightall = qprip * qpril * (qpril - x) / 4 * (1 - ((4 / 3) * ((qpril - x) ^ 2) / qpril ^ 2)) - (0.052083333333333336 * qprip * qpril ^ 2) + qmaxrightall

                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    x = qpril / 2
                    sqrtqf = "5/48"
                    qrtqf = qprip * qpril * x / 4 * (1 - (4 / 3 * (x ^ 2) / qpril ^ 2)) - (0.052083333333333336 * qprip * qpril ^ 2) + qrtqf
                    x = 0
                    qmaxleft = qprip * qpril * x / 4 * (1 - (4 / 3 * (x ^ 2) / qpril ^ 2)) - (0.052083333333333336 * qprip * qpril ^ 2) + qmaxleft
                    x = qpril
                    qmaxright = qprip * qpril * (qpril - x) / 4 * (1 - ((4 / 3) * ((qpril - x) ^ 2) / qpril ^ 2)) - (0.052083333333333336 * qprip * qpril ^ 2) + qmaxright

                End If
            End If
        End If
        If _Toolbar3_Button2.Checked And _Toolbar3_Button6.Checked Then
            'åñòü m}

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text10.Text) + qrtqsv + VB.Val(Text100.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text10.Text) + qrtqsv 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text100.Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' itrpro = 6 switches which end the expression measures from: (L−x) for other values,
            ' x itself when itrpro is 6.
            If itrpro <> 6 Then
                ' −q(L−x)²/2 falls from −qL²/2 at x = 0 to 0 at x = L. That is −180 at x = 0 for q
                ' = 10 and L = 6.
                qrtq = -qprip * (qpril - qrtx) ^ 2 / 2 + qrtq
            End If
            If itrpro = 6 Then
                qrtq = -qprip * qrtx ^ 2 / 2 + qrtq
            End If
            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "1/4"
                    x = 0
                    ' At x = 0 this equals the itrpro = 6 form evaluated at x = L, so the single
                    ' expression serves both settings of itrpro.
                    qrtqf = -qprip * (qpril - x) ^ 2 / 2 + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "1/4"
                    x = 0
                    qrtqf = -qprip * (qpril - x) ^ 2 / 2 + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
        End If
        If _Toolbar3_Button2.Checked And _Toolbar3_Button6.Checked Then
            'åñòü m} è ðàñåòíîå

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text1(3).Text) + VB.Val(Text1(7).Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text1(3).Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text1(7).Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            If itrpro <> 6 Then
                If qrtx > qpril / 2 Then 'Åñëè x > l/2
                    ' This simplifies to −q(L−x)³/(3L). At x = L/2 it is −15 for q = 10 and L = 6.
                    qrtq = -qprip * (qpril - qrtx) / 0.5 / qpril * (qpril - qrtx) / 2 * (qpril - qrtx) / 3 + qrtq
                End If
                If qrtx <= qpril / 2 Then 'Åñëè x <l/2
                    ' At x = 0 the three terms give −60, 0 and −30, a total of −90 (−qL²/4) for q
                    ' = 10, L = 6. At x = L/2 the last two terms vanish and the first gives −15,
                    ' matching the other piece.
                    qrtq = -qprip * 0.5 * qpril / 2 * (0.5 * qpril - qrtx + 0.5 * qpril / 3) - qprip * qrtx / 0.5 / qpril * (0.5 * qpril - qrtx) * (0.5 * qpril - qrtx) / 2 - (qprip - qprip * qrtx / 0.5 / qpril) * (0.5 * qpril - qrtx) / 2 * (0.5 * qpril - qrtx) * 2 / 3 + qrtq
                End If
            Else
                ' For itrpro = 6 the position is mirrored as x = L − qrtx, and then the same two
                ' pieces are applied.
                x = qpril - qrtx
                If x > qpril / 2 Then
                    qrtq = -qprip * (qpril - x) / 0.5 / qpril * (qpril - x) / 2 * (qpril - x) / 3 + qrtq
                End If
                If x <= qpril / 2 Then 'Åñëè x ïî íîâîé
                    qrtq = -qprip * 0.5 * qpril / 2 * (0.5 * qpril - x + 0.5 * qpril / 3) - qprip * x / 0.5 / qpril * (0.5 * qpril - x) * (0.5 * qpril - x) / 2 - (qprip - qprip * x / 0.5 / qpril) * (0.5 * qpril - x) / 2 * (0.5 * qpril - x) * 2 / 3 + qrtq
                End If
            End If
            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "1/4"
                    x = 0
                    qrtqf = -qprip * 0.5 * qpril / 2 * (0.5 * qpril - x + 0.5 * qpril / 3) - qprip * x / 0.5 / qpril * (0.5 * qpril - x) * (0.5 * qpril - x) / 2 - (qprip - qprip * x / 0.5 / qpril) * (0.5 * qpril - x) / 2 * (0.5 * qpril - x) * 2 / 3 + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "1/4"
                    x = 0
                    qrtqf = -qprip * 0.5 * qpril / 2 * (0.5 * qpril - x + 0.5 * qpril / 3) - qprip * x / 0.5 / qpril * (0.5 * qpril - x) * (0.5 * qpril - x) / 2 - (qprip - qprip * x / 0.5 / qpril) * (0.5 * qpril - x) / 2 * (0.5 * qpril - x) * 2 / 3 + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
        End If
        ' Tb4 item 4 adds this block on top of the Button2 and Button6 blocks at 227 and 263.
        ' Their terms all sum into qrtq.
        If Tb4.Items(4).Visible = True And _Toolbar3_Button2.Checked And _Toolbar3_Button6.Checked Then
            'åñòü m} è ðàñåòíîå è ìîìåíòû

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text16.Text) + VB.Val(Text160.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text16.Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text160.Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            If itrpro <> 6 Then
                ' −q(L−x)³/(6L) is −qL²/6 at x = 0 (−60 for q = 10, L = 6) and 0 at x = L.
                qrtq = -qprip * (qpril - qrtx) ^ 3 / qpril / 6 + qrtq
            End If
            If itrpro = 6 Then
                ' −qx²/2·(1 − x/(3L)) is 0 at x = 0 and −qL²/3 at x = L.
                qrtq = -qprip * qrtx ^ 2 / 2 * (1 - qrtx / 3 / qpril) + qrtq
            End If

            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "1/4"
                    x = 0
                    If itrpro <> 6 Then
                        qrtqf = -qprip * (qpril - x) ^ 3 / qpril / 6 + qrtqf
                    End If
                    If itrpro = 6 Then
                        ' With itrpro = 6 the support is at x = L: −qL²/3, −120 for q = 10, L = 6.
                        qrtqf = -qprip * qpril ^ 2 / 2 * (1 - qpril / 3 / qpril) + qrtqf
                    End If
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "1/4"
                    x = 0
                    If itrpro <> 6 Then
                        qrtqf = -qprip * (qpril - x) ^ 3 / qpril / 6 + qrtqf
                    End If
                    If itrpro = 6 Then
                        qrtqf = -qprip * qpril ^ 2 / 2 * (1 - qpril / 3 / qpril) + qrtqf
                    End If
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If

        End If
        ' Tb4 item 3 selects the same pair of expressions as item 4 but swapped between the itrpro
        ' branches. Here itrpro ≠ 6 gets the −qL²/3 form.
        If Tb4.Items(3).Visible = True And _Toolbar3_Button2.Checked And _Toolbar3_Button6.Checked Then
            'åñòü m} è ðàñåòíîå è ìîìåíòû

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text14.Text) + VB.Val(Text140.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text14.Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text140.Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            If itrpro <> 6 Then
                ' At x = 0 this gives −qL²/2·(1 − 1/3) = −qL²/3, which is −120 for q = 10, L = 6.
                qrtq = -qprip * (qpril - qrtx) ^ 2 / 2 * (1 - (qpril - qrtx) / 3 / qpril) + qrtq
            End If
            If itrpro = 6 Then
                qrtq = -qprip * qrtx ^ 3 / qpril / 6 + qrtq
            End If

            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "1/4"

                    x = 0
                    If itrpro <> 6 Then
                        qrtqf = -qprip * (qpril - x) ^ 2 / 2 * (1 - (qpril - x) / 3 / qpril) + qrtqf
                    End If
                    If itrpro = 6 Then
                        ' With itrpro = 6 the support is at x = L: −qL²/6, −60 for q = 10, L = 6.
                        qrtqf = -qprip * qpril ^ 3 / qpril / 6 + qrtqf
                    End If
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "1/4"

                    x = 0
                    If itrpro <> 6 Then
                        qrtqf = -qprip * (qpril - x) ^ 2 / 2 * (1 - (qpril - x) / 3 / qpril) + qrtqf
                    End If
                    If itrpro = 6 Then
                        qrtqf = -qprip * qpril ^ 3 / qpril / 6 + qrtqf
                    End If
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
        End If
        ' With Tb4 item 3 visible, this adds a term on top of the Button1 and Button4 blocks at 13
        ' and 41.
        If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True And Tb4.Items(3).Visible = True Then
            'åñòü pr è ìîìåíòû

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text14.Text) + VB.Val(Text140.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text14.Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text140.Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' q·x·(L² − x²)/(6L) is 0 at both ends. At x = 3 with q = 10 and L = 6 it gives
            ' 10·3·27/36 = 22.5, i.e. qL²/16.
            qrtq = qprip * qrtx / 6 / qpril * (qpril ^ 2 - qrtx ^ 2) + qrtq
            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * x / 6 / qpril * ((qpril ^ 2) - (x ^ 2)) + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * x / 6 / qpril * ((qpril ^ 2) - (x ^ 2)) + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
        End If
        If _Toolbar3_Button1.Checked = True And _Toolbar3_Button4.Checked = True And Tb4.Items(4).Visible = True Then
            'åñòü pr è ìîìåíòû

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text16.Text) + VB.Val(Text160.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text16.Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text160.Text) 'Ñïðàâà pr

            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' This is the mirror of the item 3 expression using L−x, so the mid-span value is
            ' again 22.5 in the example.
            qrtq = qprip * (qpril - qrtx) / 6 / qpril * ((qpril ^ 2) - ((qpril - qrtx) ^ 2)) + qrtq
            kesza = 0
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * (qpril - x) / 6 / qpril * ((qpril ^ 2) - ((qpril - x) ^ 2)) + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * (qpril - x) / 6 / qpril * ((qpril ^ 2) - ((qpril - x) ^ 2)) + qrtqf
                    qmaxleft = 0
                    qmaxright = 0
                End If
            End If


        End If
        If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True And Tb4.Items(3).Visible = True Then
            'Åñòü ìîìåíò è ðàñåòíîå

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text14.Text) + VB.Val(Text140.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text14.Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text140.Text) 'Ñïðàâà pr


            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' qL²/60·(9t − 10t³ − 2) with t = x/L gives −qL²/30 at x = 0, −qL²/20 at x = L and
            ' +qL²/48 at mid-span. For q = 10 and L = 6 that is −12, −18 and 7.5.
            qrtq = qprip * (qpril ^ 2) / 60 * (9 * qrtx / qpril - 10 * (qrtx ^ 3) / (qpril ^ 3) - 2) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * (qpril ^ 2) / 60 * (9 * x / qpril - 10 * (x ^ 3) / (qpril ^ 3) - 2) + qrtqf
                    x = 0
                    qmaxleftall = qprip * (qpril ^ 2) / 60 * (9 * x / qpril - 10 * (x ^ 3) / (qpril ^ 3) - 2) + qmaxleftall
                    x = qpril
                    qmaxrightall = qprip * (qpril ^ 2) / 60 * (9 * x / qpril - 10 * (x ^ 3) / (qpril ^ 3) - 2) + qmaxrightall
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * (qpril ^ 2) / 60 * (9 * x / qpril - 10 * (x ^ 3) / (qpril ^ 3) - 2) + qrtqf
                    x = 0
                    qmaxleft = qprip * (qpril ^ 2) / 60 * (9 * x / qpril - 10 * (x ^ 3) / (qpril ^ 3) - 2) + qmaxleft
                    x = qpril
                    qmaxright = qprip * (qpril ^ 2) / 60 * (9 * x / qpril - 10 * (x ^ 3) / (qpril ^ 3) - 2) + qmaxright
                End If
            End If
        End If
        If _Toolbar3_Button2.Checked = True And _Toolbar3_Button5.Checked = True And Tb4.Items(4).Visible = True Then
            'Åñòü ìîìåíò è ðàñåòíîå

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text16.Text) + VB.Val(Text160.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text16.Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text160.Text) 'Ñïðàâà pr


            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' Substituting L−x for x swaps the two end values: −18 at x = 0 and −12 at x = L in
            ' the example.
            qrtq = qprip * (qpril ^ 2) / 60 * (9 * (qpril - qrtx) / qpril - 10 * (qpril - qrtx) ^ 3 / qpril ^ 3 - 2) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * (qpril ^ 2) / 60 * (9 * (qpril - x) / qpril - 10 * (qpril - x) ^ 3 / qpril ^ 3 - 2) + qrtqf
                    x = 0
                    qmaxleftall = qprip * (qpril ^ 2) / 60 * (9 * (qpril - x) / qpril - 10 * (qpril - x) ^ 3 / qpril ^ 3 - 2) + qmaxleftall
                    x = qpril
                    qmaxrightall = qprip * (qpril ^ 2) / 60 * (9 * (qpril - x) / qpril - 10 * (qpril - x) ^ 3 / qpril ^ 3 - 2) + qmaxrightall
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = qprip * (qpril ^ 2) / 60 * (9 * (qpril - x) / qpril - 10 * (qpril - x) ^ 3 / qpril ^ 3 - 2) + qrtqf
                    x = 0
                    qmaxleft = qprip * (qpril ^ 2) / 60 * (9 * (qpril - x) / qpril - 10 * (qpril - x) ^ 3 / qpril ^ 3 - 2) + qmaxleft
                    x = qpril
                    qmaxright = qprip * (qpril ^ 2) / 60 * (9 * (qpril - x) / qpril - 10 * (qpril - x) ^ 3 / qpril ^ 3 - 2) + qmaxright
                End If
            End If

        End If
        If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True And Tb4.Items(3).Visible = True Then
            'Åñòü ìîìåíò

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text14.Text) + VB.Val(Text140.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text14.Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text140.Text) 'Ñïðàâà pr


            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' −qL²/120·(7 − 27t + 20t³) is −7qL²/120 at x = 0 (−21), 0 at x = L and +12 at
            ' mid-span, for q = 10 and L = 6.
            qrtq = -qprip * (qpril ^ 2) / 120 * (7 - 27 * qrtx / qpril + 20 * (qrtx ^ 3) / (qpril ^ 3)) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = -qprip * (qpril ^ 2) / 120 * (7 - 27 * x / qpril + 20 * (x ^ 3) / (qpril ^ 3)) + qrtqf
                    x = 0
                    qmaxleftall = -qprip * (qpril ^ 2) / 120 * (7 - 27 * x / qpril + 20 * (x ^ 3) / (qpril ^ 3)) + qmaxleftall
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then

                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = -qprip * (qpril ^ 2) / 120 * (7 - 27 * x / qpril + 20 * (x ^ 3) / (qpril ^ 3)) + qrtqf
                    x = 0
                    qmaxleft = -qprip * (qpril ^ 2) / 120 * (7 - 27 * x / qpril + 20 * (x ^ 3) / (qpril ^ 3)) + qmaxleft
                    ' The right end is set to 0 because the expression vanishes at x = L.
                    qmaxright = 0
                End If
            End If
        End If
        If _Toolbar3_Button2.Checked = True And _Toolbar3_Button4.Checked = True And Tb4.Items(4).Visible = True Then
            'Åñòü ìîìåíò è ðàñåòíîå

            'åñòü pr;
            If Ch3.Checked = True And Ch4.Checked = True And irisq = 1 Or irisq = 2 Then qprip = VB.Val(Text16.Text) + VB.Val(Text160.Text) 'Âåñü pr
            If Ch3.Checked = True And Ch4.Checked = False And irisq = 1 Then qprip = VB.Val(Text16.Text) 'Ñëåâà pr
            If Ch3.Checked = False And Ch4.Checked = True And irisq = 1 Then qprip = VB.Val(Text160.Text) 'Ñïðàâà pr


            qrtx = (isq - 30) * qsc
            If qrtx1 <> 0 Then qrtx = qrtx1
            ' −qL²/30·(2 − 12t + 15t² − 5t³) is −qL²/15 at x = 0 (−24), 0 at x = L and +10.5 at
            ' mid-span, for q = 10 and L = 6.
            qrtq = -qprip * (qpril ^ 2) / 30 * (2 - 12 * qrtx / qpril + 15 * (qrtx ^ 2) / (qpril ^ 2) - 5 * (qrtx ^ 3) / (qpril ^ 3)) + qrtq
            kesza = 1
            If kraspr = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = True Or irisq = 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = -qprip * (qpril ^ 2) / 30 * (2 - 12 * x / qpril + 15 * (x ^ 2) / (qpril ^ 2) - 5 * (x ^ 3) / (qpril ^ 3)) + qrtqf
                    x = 0
                    qmaxleftall = -qprip * (qpril ^ 2) / 30 * (2 - 12 * x / qpril + 15 * (x ^ 2) / (qpril ^ 2) - 5 * (x ^ 3) / (qpril ^ 3)) + qmaxleftall
                End If
            End If
            If kraspr1 = 0 And qmtrans_tm = 0 Then
                If Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sqrtqf = "5/48"
                    x = qpril / 2
                    qrtqf = -qprip * (qpril ^ 2) / 30 * (2 - 12 * x / qpril + 15 * (x ^ 2) / (qpril ^ 2) - 5 * (x ^ 3) / (qpril ^ 3)) + qrtqf
                    x = 0
                    qmaxleft = -qprip * (qpril ^ 2) / 30 * (2 - 12 * x / qpril + 15 * (x ^ 2) / (qpril ^ 2) - 5 * (x ^ 3) / (qpril ^ 3)) + qmaxleft
                    ' As the last block, this zeroing decides the final qmaxright whenever this
                    ' branch runs.
                    qmaxright = 0
                End If
            End If
        End If
    End Sub
End Class
End Namespace
