' Adds table-based results for a distributed load into the Text3 boxes of the Fm4 form. It handles
' five support schemes, chosen by which buttons are checked in the four toggle groups __Tb1_0 to
' __Tb1_3. The one method reads the class fields qlx, qly, qly1 and qr, and rejects a side ratio
' qlx/qly above 2.0 with a warning in Label9. Otherwise it fills the shared arrays ak, ad, bk and
' bd with 21 tabulated values covering ratios 1.00 to 2.00. It then interpolates four coefficients
' at the actual ratio, scales them by the total load and adds the rounded products to the text
' already in the boxes, so results from earlier calls or earlier blocks accumulate rather than
' being replaced; krr counts each contribution.
Imports Microsoft.VisualBasic.Compatibility

Namespace TALDELIX
Partial Friend Class Fm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs five independent If blocks, one per support scheme. Each block that matches repeats the
    ''' same steps with its own tables and its own set of target boxes: check the ratio, load the
    ''' tables, find the 0.05-wide ratio interval, interpolate, then accumulate. Nothing here clears
    ''' Text3 or krr, so a caller that wants fresh results must reset them first.
    ''' </summary>
    Private Sub raspr1()
        ' Loop counter holding the ratio in hundredths: 100 stands for 1.00 and 195 for 1.95, the
        ' lower edge of the last interval.
        Dim f5 As Short
        Dim f As Double, fk As Double,
            fdd As Double, fd As Double, P As Double
        ' Table index of the interval under test, always equal to (f5 - 100) / 5, so it runs from
        ' 0 to 19 and n + 1 reaches at most 20, the last array slot.
        Dim n As Short

        ' Scheme K3-1 is selected when group 0 has Button1 checked and groups 1 to 3 have Button2
        ' checked. It is the only block that puts the fd result into Text3(1) but not Text3(0).
        If __Tb1_0_Button1.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True Then
            ' The tables end at ratio 2.0, so a larger ratio is refused before anything is
            ' written. Because the exit leaves the whole method, no later block runs either.
            If qlx / qly > 2.0 Then
                ' The message tells the user that for this scheme under a distributed load Lx/Ly
                ' must be at most 2.0.
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ' Sets ifix to 1 and returns. In this case the tables are not reloaded and no
                ' Text3 box or krr is changed by this block.
                ifix = 1

                Exit Sub
            End If

            'ЗАДАЕМ МАССИВ ТАБЛИЧНЫХ ЗНАЧЕНИЙ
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

            ' Each of the four tables has 21 entries, and index i belongs to ratio 1.00 + 0.05 *
            ' i, so ad(20) is the value at ratio 2.00.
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

            ' Starts at -1 because the loop increments n before using it, so the first interval
            ' [1.00, 1.05) uses index 0.
            n = -1
            ' A ratio of exactly 2.0 would match no half-open interval, since the last one is
            ' [1.95, 2.00). Nudging qly1 up by 0.001 makes qlx/qly1 fall just below 2 and select n
            ' = 19. The interpolation below still uses qlx/qly, so t = (2.0 - 1.95) / 0.05 = 1 and
            ' the result is exactly the entry at index 20. qly1 is assigned only here; for other
            ' ratios the interval test uses whatever value it already holds.
            If qlx / qly = 2.0 Then qly1 = qly + 0.001
            For f5 = 100 To 195 Step 5
                n = n + 1
                ' The intervals do not overlap, so at most one iteration matches per block. If
                ' qlx/qly1 is below 1.00, or at 2.00 or above without the nudge, no interval
                ' matches and the block adds nothing and leaves krr unchanged.
                If qlx / qly1 >= f5 / 100 And qlx / qly1 < (f5 + 5) / 100 Then
                    ' Linear interpolation between neighbouring table entries. For example, with
                    ' qlx = 6.3 and qly = 5 the ratio is 1.26, which selects f5 = 125 and n = 5,
                    ' so t = (1.26 - 1.25) / 0.05 = 0.2. Then fk = 0.0236 + 0.2 * (0.0235 -
                    ' 0.0236) = 0.02358.
                    fk = (qlx / qly - f5 / 100) / 0.05 * (ak(n + 1) - ak(n)) + ak(n)
                    fdd = (qlx / qly - f5 / 100) / 0.05 * (ad(n + 1) - ad(n)) + ad(n)
                    f = (qlx / qly - f5 / 100) / 0.05 * (bk(n + 1) - bk(n)) + bk(n)
                    fd = (qlx / qly - f5 / 100) / 0.05 * (bd(n + 1) - bd(n)) + bd(n)
                    ' The load intensity times the area qlx * qly. With qr = 1 and the sides
                    ' above, P = 31.5.
                    P = qr * qlx * qly

                    ' Val reads the number already in the box (an empty box counts as 0), and the
                    ' "0" format rounds the new sum to a whole number. Continuing the example,
                    ' Text3(5) grows by 0.02358 * 31.5 * 100000 = 74277.
                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + fdd * P * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + fk * P * 100000, "0")
                    Text3(2).Text = VB6.Format(Val(Text3(2).Text) + f * P * 100000, "0")
                    ' The same bk-based value f is added to both Text3(2) and Text3(3).
                    Text3(3).Text = VB6.Format(Val(Text3(3).Text) + f * P * 100000, "0")
                    Text3(1).Text = VB6.Format(Val(Text3(1).Text) + fd * P * 100000, "0")
                    ' The denominator weights qly by 1.6 and qlx by 2. In the example, 31.5 / (1.6
                    ' * 5 + 2 * 6.3) * 1000 = 31.5 / 20.6 * 1000, which rounds to 1529.
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + P / (1.6 * qly + 2 * qlx) * 1000, "0")
                    ' Incremented once for each block that found a matching interval.
                    krr = krr + 1
                End If
            Next
        End If
        'end K3-1

        'xxxxxxxxxxxxxxxxxxxxxxxxxxx
        If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button1.Checked = True And __Tb1_3_Button2.Checked = True Then
            If qlx / qly > 2.0 Then
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1

                Exit Sub
            End If

            'ЗАДАЕМ МАССИВ ТАБЛИЧНЫХ ЗНАЧЕНИЙ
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

            n = -1
            If qlx / qly = 2.0 Then qly1 = qly + 0.001
            For f5 = 100 To 195 Step 5
                n = n + 1
                If qlx / qly1 >= f5 / 100 And qlx / qly1 < (f5 + 5) / 100 Then
                    fk = (qlx / qly - f5 / 100) / 0.05 * (ak(n + 1) - ak(n)) + ak(n)
                    fdd = (qlx / qly - f5 / 100) / 0.05 * (ad(n + 1) - ad(n)) + ad(n)
                    f = (qlx / qly - f5 / 100) / 0.05 * (bk(n + 1) - bk(n)) + bk(n)
                    fd = (qlx / qly - f5 / 100) / 0.05 * (bd(n + 1) - bd(n)) + bd(n)
                    P = qr * qlx * qly

                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + fdd * P * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + fk * P * 100000, "0")
                    Text3(2).Text = VB6.Format(Val(Text3(2).Text) + f * P * 100000, "0")
                    Text3(3).Text = VB6.Format(Val(Text3(3).Text) + f * P * 100000, "0")
                    ' This is the only difference from K3-1 in the output step: the fd result goes
                    ' to Text3(0) instead of Text3(1).
                    Text3(0).Text = VB6.Format(Val(Text3(0).Text) + fd * P * 100000, "0")
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + P / (1.6 * qly + 2 * qlx) * 1000, "0")
                    krr = krr + 1
                End If
            Next
        End If
        'end K3-2

        'xxxxxxxxxxxxxxxxxxxxxxxxxxx
        If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button1.Checked = True Then
            If qlx / qly > 2.0 Then
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1

                Exit Sub
            End If

            'ЗАДАЕМ МАССИВ ТАБЛИЧНЫХ ЗНАЧЕНИЙ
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

            ' At ratio 1.00 the values of this set mirror K3-1: ak(0) and ad(0) hold K3-1's ad(0)
            ' and ak(0), and bk(0) and bd(0) hold K3-1's bd(0) and bk(0).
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

            n = -1
            If qlx / qly = 2.0 Then qly1 = qly + 0.001
            For f5 = 100 To 195 Step 5
                n = n + 1
                ' The interval search and interpolation are the same as in K3-1; only the table
                ' contents differ.
                If qlx / qly1 >= f5 / 100 And qlx / qly1 < (f5 + 5) / 100 Then
                    fk = (qlx / qly - f5 / 100) / 0.05 * (ak(n + 1) - ak(n)) + ak(n)
                    fdd = (qlx / qly - f5 / 100) / 0.05 * (ad(n + 1) - ad(n)) + ad(n)
                    f = (qlx / qly - f5 / 100) / 0.05 * (bk(n + 1) - bk(n)) + bk(n)
                    fd = (qlx / qly - f5 / 100) / 0.05 * (bd(n + 1) - bd(n)) + bd(n)
                    P = qr * qlx * qly

                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + fdd * P * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + fk * P * 100000, "0")
                    ' Here f goes only to Text3(2), while fd is added to both Text3(0) and
                    ' Text3(1).
                    Text3(2).Text = VB6.Format(Val(Text3(2).Text) + f * P * 100000, "0")
                    Text3(0).Text = VB6.Format(Val(Text3(0).Text) + fd * P * 100000, "0")
                    Text3(1).Text = VB6.Format(Val(Text3(1).Text) + fd * P * 100000, "0")
                    ' Unlike K3-1 and K3-2, the 1.6 weight is on qlx and the 2 weight on qly. With
                    ' qlx = 6.3 and qly = 5 this gives 31.5 / (10.08 + 10) * 1000, which rounds to
                    ' 1569.
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + P / (1.6 * qlx + 2 * qly) * 1000, "0")
                    krr = krr + 1
                End If
            Next
        End If
        'end K3-3

        'xxxxxxxxxxxxxxxxxxxxxxxxxxx
        If __Tb1_0_Button2.Checked = True And __Tb1_1_Button1.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True Then
            If qlx / qly > 2.0 Then
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1

                Exit Sub
            End If

            'ЗАДАЕМ МАССИВ ТАБЛИЧНЫХ ЗНАЧЕНИЙ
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

            n = -1
            If qlx / qly = 2.0 Then qly1 = qly + 0.001
            For f5 = 100 To 195 Step 5
                n = n + 1
                If qlx / qly1 >= f5 / 100 And qlx / qly1 < (f5 + 5) / 100 Then
                    fk = (qlx / qly - f5 / 100) / 0.05 * (ak(n + 1) - ak(n)) + ak(n)
                    fdd = (qlx / qly - f5 / 100) / 0.05 * (ad(n + 1) - ad(n)) + ad(n)
                    f = (qlx / qly - f5 / 100) / 0.05 * (bk(n + 1) - bk(n)) + bk(n)
                    fd = (qlx / qly - f5 / 100) / 0.05 * (bd(n + 1) - bd(n)) + bd(n)
                    P = qr * qlx * qly

                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + fdd * P * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + fk * P * 100000, "0")
                    ' This is the only difference from K3-3 in the output step: f goes to Text3(3)
                    ' instead of Text3(2). The fd boxes and the Text3(7) denominator are the same
                    ' as in K3-3.
                    Text3(3).Text = VB6.Format(Val(Text3(3).Text) + f * P * 100000, "0")
                    Text3(0).Text = VB6.Format(Val(Text3(0).Text) + fd * P * 100000, "0")
                    Text3(1).Text = VB6.Format(Val(Text3(1).Text) + fd * P * 100000, "0")
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + P / (1.6 * qlx + 2 * qly) * 1000, "0")
                    krr = krr + 1
                End If
            Next
        End If
        'end K3-4

        'xxxxxxxxxxxxxxxxxxxxxxxxxxx
        If __Tb1_0_Button2.Checked = True And __Tb1_1_Button2.Checked = True And __Tb1_2_Button2.Checked = True And __Tb1_3_Button2.Checked = True Then
            If qlx / qly > 2.0 Then
                Label9.Text = "При заданной схеме при распределенной нагрузке должно быть Lx/Ly <= 2.0 !"
                Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
                Image2.Visible = True
                Image1.Visible = False
                Timer2.Enabled = True
                ifix = 1

                Exit Sub
            End If

            'ЗАДАЕМ МАССИВ ТАБЛИЧНЫХ ЗНАЧЕНИЙ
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

            ' In this set the two members of each pair start equal at ratio 1.00: ak(0) = ad(0)
            ' and bk(0) = bd(0).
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

            n = -1
            If qlx / qly = 2.0 Then qly1 = qly + 0.001
            For f5 = 100 To 195 Step 5
                n = n + 1
                If qlx / qly1 >= f5 / 100 And qlx / qly1 < (f5 + 5) / 100 Then
                    fk = (qlx / qly - f5 / 100) / 0.05 * (ak(n + 1) - ak(n)) + ak(n)
                    fdd = (qlx / qly - f5 / 100) / 0.05 * (ad(n + 1) - ad(n)) + ad(n)
                    f = (qlx / qly - f5 / 100) / 0.05 * (bk(n + 1) - bk(n)) + bk(n)
                    fd = (qlx / qly - f5 / 100) / 0.05 * (bd(n + 1) - bd(n)) + bd(n)
                    P = qr * qlx * qly

                    Text3(4).Text = VB6.Format(Val(Text3(4).Text) + fdd * P * 100000, "0")
                    Text3(5).Text = VB6.Format(Val(Text3(5).Text) + fk * P * 100000, "0")
                    ' This is the only block that updates all six boxes Text3(0) to Text3(5) as
                    ' well as Text3(7): f is added to both 2 and 3, and fd to both 0 and 1.
                    Text3(2).Text = VB6.Format(Val(Text3(2).Text) + f * P * 100000, "0")
                    Text3(3).Text = VB6.Format(Val(Text3(3).Text) + f * P * 100000, "0")
                    Text3(0).Text = VB6.Format(Val(Text3(0).Text) + fd * P * 100000, "0")
                    Text3(1).Text = VB6.Format(Val(Text3(1).Text) + fd * P * 100000, "0")
                    ' Both sides have weight 2 here. With qlx = 6.3, qly = 5 and qr = 1 this adds
                    ' 31.5 / 22.6 * 1000, which rounds to 1394.
                    Text3(7).Text = VB6.Format(Val(Text3(7).Text) + P / (2 * qlx + 2 * qly) * 1000, "0")

                    ' Counts this block's contribution in the same way as the other four blocks.
                    krr = krr + 1
                End If
            Next
        End If
        'end K4

    End Sub
End Class
End Namespace
