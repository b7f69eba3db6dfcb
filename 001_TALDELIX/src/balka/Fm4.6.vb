' Computes a distributed-load contribution for one of five support schemes, chosen by which of the
' controls named _Tb1_0 to _Tb1_3 has Button1 or Button2 checked. Each scheme fills the shared
' arrays ak, ad, bk and bd with 21 coefficients tabulated over the side ratio qlx/qly from 1.00 to
' 2.00 in 0.05 steps. It then interpolates linearly at the actual ratio and multiplies by the
' total load qr*qlx*qly. The results are added onto the numbers already in the Text3 boxes, so the
' method is one term of a running sum, and krr counts each term added. A ratio above 2 shows a
' warning, sets ifix and leaves the method before any table is used.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Namespace balka
Partial Friend Class Fm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the scheme checks in a fixed order: tables A/B, then C/D, then E. The first one whose
    ''' ratio check fails returns from the whole Sub, so later conditions are not evaluated. It
    ''' reads qlx, qly, qly1 and qr and writes the ak/ad/bk/bd fields, the Text3 boxes, krr and the
    ''' warning controls.
    ''' </summary>
    Private Sub raspr1()
        ' i walks the bracket start in hundredths of the ratio (100 to 195), and j is the matching
        ' table index (0 to 19), so i = 100 + 5*j on every pass.
        Dim i As Short
        Dim j As Short
        Dim k1 As Double
        Dim m1 As Double
        Dim m2 As Double
        Dim k2 As Double
        ' Total load over the plan area, used as the common multiplier for every coefficient.
        Dim qr1 As Double
        ' Scheme A: Button1 is checked only in group 0 and Button2 in the other three groups.
        If _Tb1_0_Button1.Checked And _Tb1_1_Button2.Checked And _Tb1_2_Button2.Checked And _Tb1_3_Button2.Checked Then
            ' The tables stop at ratio 2.00, so a larger ratio has no bracket to interpolate in
            ' and is rejected up front.
            If qlx / qly > 2 Then
                ' The message tells the user that, for the chosen scheme under distributed load,
                ' Lx/Ly must be at most 2.0; FromOle(&HC0) gives it a red colour.
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = ColorTranslator.FromOle(&HC0)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ' ifix = 1 marks the failed input for the rest of the form. Return leaves raspr1
                ' entirely, so no Text3 box or krr is changed by this block.
                ifix = 1
                Return
            End If
            ' ak holds 21 values, entry n belonging to ratio 1.00 + 0.05*n. The loop below reads
            ' entries up to index 20 (j+1), so every array must have at least 21 elements.
            ak(0) = 0.0226
            ak(1) = 0.0231
            ak(2) = 0.0234
            ak(3) = 0.0236
            ak(4) = 0.0236
            ak(5) = 0.0236
            ak(6) = 0.0235
            ak(7) = 0.0233
            ak(8) = 0.023
            ak(9) = 0.0228
            ak(10) = 0.0225
            ak(11) = 0.0221
            ak(12) = 0.0218
            ak(13) = 0.0214
            ak(14) = 0.021
            ak(15) = 0.0206
            ak(16) = 0.0203
            ak(17) = 0.02
            ak(18) = 0.0196
            ak(19) = 0.0192
            ak(20) = 0.0189
            ' ad falls steadily with the ratio, while ak rises slightly and then falls; the
            ' interpolation treats all four arrays the same way.
            ad(0) = 0.0198
            ad(1) = 0.0184
            ad(2) = 0.0169
            ad(3) = 0.0154
            ad(4) = 0.0142
            ad(5) = 0.0132
            ad(6) = 0.012
            ad(7) = 0.011
            ad(8) = 0.0102
            ad(9) = 0.0094
            ad(10) = 0.0086
            ad(11) = 0.0079
            ad(12) = 0.0073
            ad(13) = 0.0067
            ad(14) = 0.0062
            ad(15) = 0.0058
            ad(16) = 0.0054
            ad(17) = 0.005
            ad(18) = 0.0046
            ad(19) = 0.0043
            ad(20) = 0.004
            ' bk and bd are interpolated into m2 and m1 respectively, not in alphabetical pairing
            ' with k1/k2.
            bk(0) = 0.0556
            bk(1) = 0.056
            bk(2) = 0.0565
            bk(3) = 0.0564
            bk(4) = 0.056
            bk(5) = 0.0552
            bk(6) = 0.0545
            bk(7) = 0.0536
            bk(8) = 0.0526
            bk(9) = 0.0516
            bk(10) = 0.0506
            bk(11) = 0.0495
            bk(12) = 0.0484
            bk(13) = 0.0473
            bk(14) = 0.0462
            bk(15) = 0.0452
            bk(16) = 0.0442
            bk(17) = 0.0432
            bk(18) = 0.0422
            bk(19) = 0.0413
            bk(20) = 0.0404
            bd(0) = 0.0417
            bd(1) = 0.0385
            bd(2) = 0.035
            bd(3) = 0.0319
            bd(4) = 0.0292
            bd(5) = 0.0267
            bd(6) = 0.0242
            bd(7) = 0.0222
            bd(8) = 0.0202
            bd(9) = 0.0185
            bd(10) = 0.0169
            bd(11) = 0.0155
            bd(12) = 0.0142
            bd(13) = 0.0131
            bd(14) = 0.012
            bd(15) = 0.0112
            bd(16) = 0.0102
            bd(17) = 0.0095
            bd(18) = 0.0088
            bd(19) = 0.0082
            bd(20) = 0.0076
            ' Starting at -1 lets the increment at the top of the loop give j = 0 on the first
            ' pass, in step with i = 100.
            j = -1
            ' At exactly 2.0 the half-open bracket test would match nothing, because the last
            ' bracket is [1.95, 2.00). Nudging qly1 up by 0.001 puts qlx/qly1 just under 2, so i =
            ' 195, j = 19 matches. Interpolation still uses qly, so t = (2.00 - 1.95)/0.05 = 1 and
            ' the result is exactly entry 20. Otherwise the bracket test reads qly1 with whatever
            ' value it already holds.
            If qlx / qly = 2 Then
                qly1 = qly + 0.001
            End If
            ' Integer hundredths make the 0.05 steps exact in the loop counter; only the
            ' comparisons below divide by 100.
            i = 100
            Do
                j = j + 1
                ' Brackets are half-open and do not overlap, so at most one pass matches. For qlx
                ' = 6 and qly = 4 the ratio is 1.5, which matches i = 150, j = 10. A ratio below
                ' 1.00 matches no pass and adds nothing.
                If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
                    ' Linear interpolation with t = (ratio - i/100)/0.05 in [0, 1). For example,
                    ' ratio 1.52 gives t = 0.4, and with ak(10) = 0.0225 and ak(11) = 0.0221, k1 =
                    ' 0.0225 + 0.4*(-0.0004) = 0.02234.
                    k1 = (((qlx / qly) - (i / 100)) / (0.05)) * (ak(j + 1) - ak(j)) + ak(j)
                    k2 = (((qlx / qly) - (i / 100)) / (0.05)) * (ad(j + 1) - ad(j)) + ad(j)
                    m2 = (((qlx / qly) - (i / 100)) / (0.05)) * (bk(j + 1) - bk(j)) + bk(j)
                    m1 = (((qlx / qly) - (i / 100)) / (0.05)) * (bd(j + 1) - bd(j)) + bd(j)
                    ' qr times the plan area; the same value scales all six coefficient results.
                    qr1 = (qr * qlx) * qly
                    ' Val reads the current box text as a number, the new term is added, and
                    ' Format "0" rounds the sum to a whole number. A second call therefore adds
                    ' again rather than replacing the value, and rounding happens once per added
                    ' term.
                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + k2 * qr1 * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + k1 * qr1 * 100000, "0")
                    Text3(2).Text = VB6.Format(Val(Text3(2).Text) + m2 * qr1 * 100000, "0")
                    ' Scheme A writes the same m2 term into both Text3(2) and Text3(3).
                    Text3(3).Text = VB6.Format(Val(Text3(3).Text) + m2 * qr1 * 100000, "0")
                    ' In scheme A, m1 goes only into Text3(1); Text3(0) is left unchanged.
                    Text3(1).Text = VB6.Format(Val(Text3(1).Text) + m1 * qr1 * 100000, "0")
                    ' Text3(7) gets the total load divided by 1.6*qly + 2*qlx, scaled by 1000. The
                    ' weights on the two sides differ between schemes. Example: qr1 = 24, qlx = 6,
                    ' qly = 4 gives 24/18.4*1000 ≈ 1304 added.
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ((qr1) / ((1.6 * qly + 2 * qlx)) * 1000), "0")
                    ' Counts one contribution per matching bracket; the callers of this method
                    ' read krr.
                    krr = krr + 1
                End If
                ' The last pass tests i = 195 (j = 19). After the increment to 200 the loop ends,
                ' so j + 1 never exceeds 20.
                i = i + 5
            Loop Until i > 195
        End If
        ' Scheme B: Button1 is checked only in group 2, with the same ratio limit and the same
        ' coefficient tables as scheme A.
        If _Tb1_0_Button2.Checked And _Tb1_1_Button2.Checked And _Tb1_2_Button1.Checked And _Tb1_3_Button2.Checked Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = ColorTranslator.FromOle(&HC0)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
                Return
            End If
            ' Identical values to scheme A; this scheme differs from A only in which Text3 box
            ' receives m1.
            ak(0) = 0.0226
            ak(1) = 0.0231
            ak(2) = 0.0234
            ak(3) = 0.0236
            ak(4) = 0.0236
            ak(5) = 0.0236
            ak(6) = 0.0235
            ak(7) = 0.0233
            ak(8) = 0.023
            ak(9) = 0.0228
            ak(10) = 0.0225
            ak(11) = 0.0221
            ak(12) = 0.0218
            ak(13) = 0.0214
            ak(14) = 0.021
            ak(15) = 0.0206
            ak(16) = 0.0203
            ak(17) = 0.02
            ak(18) = 0.0196
            ak(19) = 0.0192
            ak(20) = 0.0189
            ad(0) = 0.0198
            ad(1) = 0.0184
            ad(2) = 0.0169
            ad(3) = 0.0154
            ad(4) = 0.0142
            ad(5) = 0.0132
            ad(6) = 0.012
            ad(7) = 0.011
            ad(8) = 0.0102
            ad(9) = 0.0094
            ad(10) = 0.0086
            ad(11) = 0.0079
            ad(12) = 0.0073
            ad(13) = 0.0067
            ad(14) = 0.0062
            ad(15) = 0.0058
            ad(16) = 0.0054
            ad(17) = 0.005
            ad(18) = 0.0046
            ad(19) = 0.0043
            ad(20) = 0.004
            bk(0) = 0.0556
            bk(1) = 0.056
            bk(2) = 0.0565
            bk(3) = 0.0564
            bk(4) = 0.056
            bk(5) = 0.0552
            bk(6) = 0.0545
            bk(7) = 0.0536
            bk(8) = 0.0526
            bk(9) = 0.0516
            bk(10) = 0.0506
            bk(11) = 0.0495
            bk(12) = 0.0484
            bk(13) = 0.0473
            bk(14) = 0.0462
            bk(15) = 0.0452
            bk(16) = 0.0442
            bk(17) = 0.0432
            bk(18) = 0.0422
            bk(19) = 0.0413
            bk(20) = 0.0404
            bd(0) = 0.0417
            bd(1) = 0.0385
            bd(2) = 0.035
            bd(3) = 0.0319
            bd(4) = 0.0292
            bd(5) = 0.0267
            bd(6) = 0.0242
            bd(7) = 0.0222
            bd(8) = 0.0202
            bd(9) = 0.0185
            bd(10) = 0.0169
            bd(11) = 0.0155
            bd(12) = 0.0142
            bd(13) = 0.0131
            bd(14) = 0.012
            bd(15) = 0.0112
            bd(16) = 0.0102
            bd(17) = 0.0095
            bd(18) = 0.0088
            bd(19) = 0.0082
            bd(20) = 0.0076
            j = -1
            If qlx / qly = 2 Then
                qly1 = qly + 0.001
            End If
            i = 100
            Do
                j = j + 1
                If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
                    k1 = (((qlx / qly) - (i / 100)) / (0.05)) * (ak(j + 1) - ak(j)) + ak(j)
                    k2 = (((qlx / qly) - (i / 100)) / (0.05)) * (ad(j + 1) - ad(j)) + ad(j)
                    m2 = (((qlx / qly) - (i / 100)) / (0.05)) * (bk(j + 1) - bk(j)) + bk(j)
                    m1 = (((qlx / qly) - (i / 100)) / (0.05)) * (bd(j + 1) - bd(j)) + bd(j)
                    qr1 = (qr * qlx) * qly
                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + k2 * qr1 * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + k1 * qr1 * 100000, "0")
                    Text3(2).Text = VB6.Format(Val(Text3(2).Text) + m2 * qr1 * 100000, "0")
                    Text3(3).Text = VB6.Format(Val(Text3(3).Text) + m2 * qr1 * 100000, "0")
                    ' Here m1 goes into Text3(0) instead of Text3(1); the other boxes receive the
                    ' same terms as in scheme A.
                    Text3(0).Text = VB6.Format(Val(Text3(0).Text) + m1 * qr1 * 100000, "0")
                    ' Same divisor as scheme A, 1.6*qly + 2*qlx.
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ((qr1) / ((1.6 * qly + 2 * qlx)) * 1000), "0")
                    krr = krr + 1
                End If
                i = i + 5
            Loop Until i > 195
        End If
        ' Scheme C: Button1 is checked only in group 3. It uses a second set of tables shared with
        ' scheme D.
        If _Tb1_0_Button2.Checked And _Tb1_1_Button2.Checked And _Tb1_2_Button2.Checked And _Tb1_3_Button1.Checked Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = ColorTranslator.FromOle(&HC0)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
                Return
            End If
            ' At ratio 1.00 these start values equal scheme A's with ak/ad and bk/bd swapped
            ' (0.0198/0.0226 and 0.0417/0.0556), but the curves then diverge over the range.
            ak(0) = 0.0198
            ak(1) = 0.0213
            ak(2) = 0.0226
            ak(3) = 0.0238
            ak(4) = 0.0249
            ak(5) = 0.0258
            ak(6) = 0.0266
            ak(7) = 0.0272
            ak(8) = 0.0279
            ak(9) = 0.0282
            ak(10) = 0.0285
            ak(11) = 0.0289
            ak(12) = 0.0289
            ak(13) = 0.029
            ak(14) = 0.029
            ak(15) = 0.029
            ak(16) = 0.0288
            ak(17) = 0.0286
            ak(18) = 0.0284
            ak(19) = 0.0282
            ak(20) = 0.028
            ad(0) = 0.0226
            ad(1) = 0.0221
            ad(2) = 0.0212
            ad(3) = 0.0206
            ad(4) = 0.0198
            ad(5) = 0.0189
            ad(6) = 0.0181
            ad(7) = 0.0172
            ad(8) = 0.0162
            ad(9) = 0.0154
            ad(10) = 0.0146
            ad(11) = 0.0138
            ad(12) = 0.013
            ad(13) = 0.0123
            ad(14) = 0.0116
            ad(15) = 0.0109
            ad(16) = 0.0103
            ad(17) = 0.0097
            ad(18) = 0.0092
            ad(19) = 0.0086
            ad(20) = 0.0081
            bk(0) = 0.0417
            bk(1) = 0.045
            bk(2) = 0.0481
            bk(3) = 0.0507
            bk(4) = 0.053
            bk(5) = 0.0549
            bk(6) = 0.0565
            bk(7) = 0.0577
            bk(8) = 0.0588
            bk(9) = 0.0593
            bk(10) = 0.0597
            bk(11) = 0.0599
            bk(12) = 0.0599
            bk(13) = 0.0597
            bk(14) = 0.0594
            bk(15) = 0.0589
            bk(16) = 0.0583
            bk(17) = 0.0576
            bk(18) = 0.057
            bk(19) = 0.0562
            bk(20) = 0.0555
            bd(0) = 0.0556
            bd(1) = 0.0545
            bd(2) = 0.053
            bd(3) = 0.0511
            bd(4) = 0.0491
            bd(5) = 0.047
            bd(6) = 0.0447
            bd(7) = 0.0424
            bd(8) = 0.04
            bd(9) = 0.0377
            bd(10) = 0.0354
            bd(11) = 0.0332
            bd(12) = 0.0312
            bd(13) = 0.0293
            bd(14) = 0.0274
            bd(15) = 0.0258
            bd(16) = 0.024
            bd(17) = 0.0225
            bd(18) = 0.0212
            bd(19) = 0.0198
            bd(20) = 0.0187
            ' Same bracket search as in the first scheme. If qlx/qly is exactly 2, qly1 is set
            ' again here from the current qly.
            j = -1
            If qlx / qly = 2 Then
                qly1 = qly + 0.001
            End If
            i = 100
            Do
                j = j + 1
                If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
                    k1 = (((qlx / qly) - (i / 100)) / (0.05)) * (ak(j + 1) - ak(j)) + ak(j)
                    k2 = (((qlx / qly) - (i / 100)) / (0.05)) * (ad(j + 1) - ad(j)) + ad(j)
                    m2 = (((qlx / qly) - (i / 100)) / (0.05)) * (bk(j + 1) - bk(j)) + bk(j)
                    m1 = (((qlx / qly) - (i / 100)) / (0.05)) * (bd(j + 1) - bd(j)) + bd(j)
                    qr1 = (qr * qlx) * qly
                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + k2 * qr1 * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + k1 * qr1 * 100000, "0")
                    ' Scheme C adds m2 only to Text3(2), leaves Text3(3) unchanged and adds m1 to
                    ' both Text3(0) and Text3(1).
                    Text3(2).Text = VB6.Format(Val(Text3(2).Text) + m2 * qr1 * 100000, "0")
                    Text3(0).Text = VB6.Format(Val(Text3(0).Text) + m1 * qr1 * 100000, "0")
                    Text3(1).Text = VB6.Format(Val(Text3(1).Text) + m1 * qr1 * 100000, "0")
                    ' The divisor swaps the side weights relative to schemes A and B: 1.6*qlx +
                    ' 2*qly.
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ((qr1) / ((1.6 * qlx + 2 * qly)) * 1000), "0")
                    krr = krr + 1
                End If
                i = i + 5
            Loop Until i > 195
        End If
        ' Scheme D: Button1 is checked only in group 1, with the same tables as scheme C.
        If _Tb1_0_Button2.Checked And _Tb1_1_Button1.Checked And _Tb1_2_Button2.Checked And _Tb1_3_Button2.Checked Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = ColorTranslator.FromOle(&HC0)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
                Return
            End If
            ' Identical to scheme C's tables; schemes C and D differ only in which m2 box is
            ' written.
            ak(0) = 0.0198
            ak(1) = 0.0213
            ak(2) = 0.0226
            ak(3) = 0.0238
            ak(4) = 0.0249
            ak(5) = 0.0258
            ak(6) = 0.0266
            ak(7) = 0.0272
            ak(8) = 0.0279
            ak(9) = 0.0282
            ak(10) = 0.0285
            ak(11) = 0.0289
            ak(12) = 0.0289
            ak(13) = 0.029
            ak(14) = 0.029
            ak(15) = 0.029
            ak(16) = 0.0288
            ak(17) = 0.0286
            ak(18) = 0.0284
            ak(19) = 0.0282
            ak(20) = 0.028
            ad(0) = 0.0226
            ad(1) = 0.0221
            ad(2) = 0.0212
            ad(3) = 0.0206
            ad(4) = 0.0198
            ad(5) = 0.0189
            ad(6) = 0.0181
            ad(7) = 0.0172
            ad(8) = 0.0162
            ad(9) = 0.0154
            ad(10) = 0.0146
            ad(11) = 0.0138
            ad(12) = 0.013
            ad(13) = 0.0123
            ad(14) = 0.0116
            ad(15) = 0.0109
            ad(16) = 0.0103
            ad(17) = 0.0097
            ad(18) = 0.0092
            ad(19) = 0.0086
            ad(20) = 0.0081
            bk(0) = 0.0417
            bk(1) = 0.045
            bk(2) = 0.0481
            bk(3) = 0.0507
            bk(4) = 0.053
            bk(5) = 0.0549
            bk(6) = 0.0565
            bk(7) = 0.0577
            bk(8) = 0.0588
            bk(9) = 0.0593
            bk(10) = 0.0597
            bk(11) = 0.0599
            bk(12) = 0.0599
            bk(13) = 0.0597
            bk(14) = 0.0594
            bk(15) = 0.0589
            bk(16) = 0.0583
            bk(17) = 0.0576
            bk(18) = 0.057
            bk(19) = 0.0562
            bk(20) = 0.0555
            bd(0) = 0.0556
            bd(1) = 0.0545
            bd(2) = 0.053
            bd(3) = 0.0511
            bd(4) = 0.0491
            bd(5) = 0.047
            bd(6) = 0.0447
            bd(7) = 0.0424
            bd(8) = 0.04
            bd(9) = 0.0377
            bd(10) = 0.0354
            bd(11) = 0.0332
            bd(12) = 0.0312
            bd(13) = 0.0293
            bd(14) = 0.0274
            bd(15) = 0.0258
            bd(16) = 0.024
            bd(17) = 0.0225
            bd(18) = 0.0212
            bd(19) = 0.0198
            bd(20) = 0.0187
            j = -1
            If qlx / qly = 2 Then
                qly1 = qly + 0.001
            End If
            i = 100
            Do
                j = j + 1
                If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
                    k1 = (((qlx / qly) - (i / 100)) / (0.05)) * (ak(j + 1) - ak(j)) + ak(j)
                    k2 = (((qlx / qly) - (i / 100)) / (0.05)) * (ad(j + 1) - ad(j)) + ad(j)
                    m2 = (((qlx / qly) - (i / 100)) / (0.05)) * (bk(j + 1) - bk(j)) + bk(j)
                    m1 = (((qlx / qly) - (i / 100)) / (0.05)) * (bd(j + 1) - bd(j)) + bd(j)
                    qr1 = (qr * qlx) * qly
                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + k2 * qr1 * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + k1 * qr1 * 100000, "0")
                    ' Scheme D sends m2 to Text3(3) and never writes Text3(2), the opposite of
                    ' scheme C.
                    Text3(3).Text = VB6.Format(Val(Text3(3).Text) + m2 * qr1 * 100000, "0")
                    Text3(0).Text = VB6.Format(Val(Text3(0).Text) + m1 * qr1 * 100000, "0")
                    Text3(1).Text = VB6.Format(Val(Text3(1).Text) + m1 * qr1 * 100000, "0")
                    ' Same divisor as scheme C, 1.6*qlx + 2*qly.
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ((qr1) / ((1.6 * qlx + 2 * qly)) * 1000), "0")
                    krr = krr + 1
                End If
                i = i + 5
            Loop Until i > 195
        End If
        ' Scheme E: Button2 is checked in all four groups. It has its own tables and writes all
        ' six coefficient boxes.
        If _Tb1_0_Button2.Checked And _Tb1_1_Button2.Checked And _Tb1_2_Button2.Checked And _Tb1_3_Button2.Checked Then
            If qlx / qly > 2 Then
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = ColorTranslator.FromOle(&HC0)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1
                Return
            End If
            ' At ratio 1.00, ak(0) equals ad(0) (0.0179) and bk(0) equals bd(0) (0.0417), so both
            ' directions start equal; they separate as the ratio grows.
            ak(0) = 0.0179
            ak(1) = 0.0187
            ak(2) = 0.0194
            ak(3) = 0.02
            ak(4) = 0.0204
            ak(5) = 0.0207
            ak(6) = 0.0208
            ak(7) = 0.021
            ak(8) = 0.021
            ak(9) = 0.0209
            ak(10) = 0.0208
            ak(11) = 0.0206
            ak(12) = 0.0205
            ak(13) = 0.0202
            ak(14) = 0.02
            ak(15) = 0.0197
            ak(16) = 0.0195
            ak(17) = 0.0192
            ak(18) = 0.019
            ak(19) = 0.0186
            ak(20) = 0.0183
            ad(0) = 0.0179
            ad(1) = 0.0171
            ad(2) = 0.0161
            ad(3) = 0.015
            ad(4) = 0.0142
            ad(5) = 0.0133
            ad(6) = 0.0123
            ad(7) = 0.0115
            ad(8) = 0.0107
            ad(9) = 0.01
            ad(10) = 0.0093
            ad(11) = 0.0086
            ad(12) = 0.008
            ad(13) = 0.0074
            ad(14) = 0.0069
            ad(15) = 0.0064
            ad(16) = 0.006
            ad(17) = 0.0056
            ad(18) = 0.0052
            ad(19) = 0.0049
            ad(20) = 0.0046
            bk(0) = 0.0417
            bk(1) = 0.0437
            bk(2) = 0.045
            bk(3) = 0.0461
            bk(4) = 0.0468
            bk(5) = 0.0473
            bk(6) = 0.0475
            bk(7) = 0.0474
            bk(8) = 0.0473
            bk(9) = 0.0469
            bk(10) = 0.0464
            bk(11) = 0.0459
            bk(12) = 0.0452
            bk(13) = 0.0446
            bk(14) = 0.0438
            bk(15) = 0.0431
            bk(16) = 0.0423
            bk(17) = 0.0415
            bk(18) = 0.0408
            bk(19) = 0.04
            bk(20) = 0.0392
            bd(0) = 0.0417
            bd(1) = 0.0394
            bd(2) = 0.0372
            bd(3) = 0.0349
            bd(4) = 0.0325
            bd(5) = 0.0303
            bd(6) = 0.0281
            bd(7) = 0.0262
            bd(8) = 0.024
            bd(9) = 0.0223
            bd(10) = 0.0206
            bd(11) = 0.0191
            bd(12) = 0.0177
            bd(13) = 0.0164
            bd(14) = 0.0152
            bd(15) = 0.0141
            bd(16) = 0.0131
            bd(17) = 0.0122
            bd(18) = 0.0113
            bd(19) = 0.0107
            bd(20) = 0.0098
            j = -1
            If qlx / qly = 2 Then
                qly1 = qly + 0.001
            End If
            i = 100
            Do
                j = j + 1
                ' Same half-open bracket test; with the 0.001 nudge, a ratio of exactly 2 lands in
                ' the last bracket and interpolates to entry 20.
                If qlx / qly1 >= i / 100 And qlx / qly1 < (i + 5) / 100 Then
                    k1 = (((qlx / qly) - (i / 100)) / (0.05)) * (ak(j + 1) - ak(j)) + ak(j)
                    k2 = (((qlx / qly) - (i / 100)) / (0.05)) * (ad(j + 1) - ad(j)) + ad(j)
                    m2 = (((qlx / qly) - (i / 100)) / (0.05)) * (bk(j + 1) - bk(j)) + bk(j)
                    m1 = (((qlx / qly) - (i / 100)) / (0.05)) * (bd(j + 1) - bd(j)) + bd(j)
                    qr1 = (qr * qlx) * qly
                    ' Scheme E writes k2 to Text3(4), k1 to Text3(5), m2 to both Text3(2) and
                    ' Text3(3), and m1 to both Text3(0) and Text3(1).
                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + k2 * qr1 * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + k1 * qr1 * 100000, "0")
                    Text3(2).Text = VB6.Format(Val(Text3(2).Text) + m2 * qr1 * 100000, "0")
                    Text3(3).Text = VB6.Format(Val(Text3(3).Text) + m2 * qr1 * 100000, "0")
                    Text3(0).Text = VB6.Format(Val(Text3(0).Text) + m1 * qr1 * 100000, "0")
                    Text3(1).Text = VB6.Format(Val(Text3(1).Text) + m1 * qr1 * 100000, "0")
                    ' Equal weights on both sides, so the divisor is 2*(qlx + qly). With qr1 = 24,
                    ' qlx = 6 and qly = 4, the term is 24/20*1000 = 1200.
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + ((qr1) / ((2 * qlx + 2 * qly)) * 1000), "0")
                    ' Incremented only when the bracket matched, so a ratio below 1.00 leaves krr
                    ' and all boxes unchanged for this scheme.
                    krr = krr + 1
                End If
                ' The step and end value match the other schemes, so every table must keep 21
                ' entries in the same ratio order.
                i = i + 5
            Loop Until i > 195
        End If
    End Sub

End Class
End Namespace
