' Part of a form class whose routines exchange data with other forms and grids through form-level
' fields such as qpril, qrtq, isq, qsc and the *_trans values. One routine adds a line on the
' largest qsw, and what it came from, to one or two text reports. Others show the larger of a new
' and a shown Ma/Mb value with a colour band, copy a numbered set of grids into local ones, and
' choose the governing value for Text1(26). Another sums simple-span bending moments from point
' and partial distributed loads at a station and fills moment tables. The last two mirror a paired
' section and append messages to a log file.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    Private Sub wuqoo()
        ' The Form3 report line is written only when Kot = 1; the Text5 block below repeats the
        ' same wording independently whenever b_otchet is set, so both reports can receive it.
        If Kot = 1 Then Form3.R1.Text = Form3.R1.Text & vbCrLf & vbCrLf & "Наибольшее значение qsw = " & Format(qsw2_trans, "0.000") & " кг/см" & vbCrLf
        ' iqsw_trans encodes the source: 1–999 is a point-load number, above 1000 is a distributed
        ' load numbered iqsw_trans − 1000 (1003 prints q 3), and negative codes mark sections.
        ' Exactly 0 or 1000 adds no source line.
        If Kot = 1 And iqsw_trans > 0 And iqsw_trans < 1000 Then Form3.R1.Text = Form3.R1.Text & "получено при расчете силы №" & Str(iqsw_trans) & " опора " & sqsws_trans & vbCrLf
        If Kot = 1 And iqsw_trans > 1000 Then Form3.R1.Text = Form3.R1.Text & "получено при расчете на распределенную нагрузку q" & Str(iqsw_trans - 1000) & " опора " & sqsws_trans & vbCrLf
        If Kot = 1 And iqsw_trans = -1 Then Form3.R1.Text = Form3.R1.Text & "получено при расчете сечения с привязкой h0 - опора " & sqsws_trans & vbCrLf
        If Kot = 1 And iqsw_trans = -2 Then Form3.R1.Text = Form3.R1.Text & "получено при расчете сечения с привязкой 2*h0 - опора " & sqsws_trans & vbCrLf
        If Kot = 1 And iqsw_trans = -3 Then Form3.R1.Text = Form3.R1.Text & "получено при расчете сечения с привязкой 3*h0 - опора " & sqsws_trans & vbCrLf
        If Kot = 1 And iqsw_trans = -33 Then Form3.R1.Text = Form3.R1.Text & "получено при расчете сечения с привязкой 2.4*h0 - опора " & sqsws_trans & vbCrLf
        If Kot = 1 And iqsw_trans = -4 Then Form3.R1.Text = Form3.R1.Text & "получено при расчете сечения на распределенную нагрузку" & vbCrLf
        If b_otchet Then
            Text5.Text = Text5.Text & vbCrLf & vbCrLf & "Наибольшее значение qsw = " & Format(qsw2_trans, "0.000") & " кг/см" & vbCrLf
            If iqsw_trans > 0 And iqsw_trans < 1000 Then Text5.Text = Text5.Text & "получено при расчете силы №" & Str(iqsw_trans) & " опора " & sqsws_trans & vbCrLf
            If iqsw_trans > 1000 Then Text5.Text = Text5.Text & "получено при расчете на распределенную нагрузку q" & Str(iqsw_trans - 1000) & " опора " & sqsws_trans & vbCrLf
            If iqsw_trans = -1 Then Text5.Text = Text5.Text & "получено при расчете сечения с привязкой h0 - опора " & sqsws_trans & vbCrLf
            If iqsw_trans = -2 Then Text5.Text = Text5.Text & "получено при расчете сечения с привязкой 2*h0 - опора " & sqsws_trans & vbCrLf
            If iqsw_trans = -3 Then Text5.Text = Text5.Text & "получено при расчете сечения с привязкой 3*h0 - опора " & sqsws_trans & vbCrLf
            If iqsw_trans = -33 Then Text5.Text = Text5.Text & "получено при расчете сечения с привязкой 2.4*h0 - опора " & sqsws_trans & vbCrLf
            If iqsw_trans = -4 Then Text5.Text = Text5.Text & "получено при расчете сечения на распределенную нагрузку" & vbCrLf
        End If
        ' Code −4 (section under distributed load) also selects the second Op6 option, whatever
        ' the report flags are.
        If iqsw_trans = -4 Then Op6(1).Checked = True
    End Sub

    Private Sub ss880()
        Dim stek As String
        Dim k As Short
        ' Ma
        Option6.Checked = True
        ' Val reads only '.' as a decimal point, so the first comma (for example one written by
        ' Format under a comma culture) is turned into a dot before parsing.
        k = InStr(1, s80, ",", CompareMethod.Text)
        If k > 0 Then s80 = VB.Left(s80, k - 1) & "." & VB.Right(s80, VB.Len(s80) - k)
        stek = Text8(0).Text
        k = InStr(1, stek, ",", CompareMethod.Text)
        If k > 0 Then stek = VB.Left(stek, k - 1) & "." & VB.Right(stek, VB.Len(stek) - k)
        ' Drops the three-character "Ma:" prefix that the last line of this block writes, leaving
        ' just the number shown last time.
        stek = VB.Right(stek, VB.Len(stek) - 3)
        ' Keeps a running maximum: the displayed value only rises. Example: shown "Ma:0,85" and
        ' s80 "0,93" give 0.93, which falls in the middle band (0.9 < v ≤ 1.0).
        If Val(s80) > Val(stek) Then stek = s80
        ' Three background colours mark v ≤ 0.9, 0.9 < v ≤ 1.0 and v > 1.0. Values exactly at 0.9
        ' or 1.0 fall into the lower band.
        If Val(stek) <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(65280)
        If Val(stek) > 0.9 And Val(stek) <= 1.0# Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(65535)
        If Val(stek) > 1.0# Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(255)
        ' The text is rewritten with its "Ma:" prefix so the next call can strip it again. Format
        ' may emit a comma, which is why the reading side normalises it.
        Text8(0).Text = "Ma:" & Format(Val(stek), "0.00")
        'Mb
        k = InStr(1, s81, ",", CompareMethod.Text)
        If k > 0 Then s81 = VB.Left(s81, k - 1) & "." & VB.Right(s81, VB.Len(s81) - k)
        stek = Text8(1).Text
        k = InStr(1, stek, ",", CompareMethod.Text)
        If k > 0 Then stek = VB.Left(stek, k - 1) & "." & VB.Right(stek, VB.Len(stek) - k)
        stek = VB.Right(stek, VB.Len(stek) - 3)
        ' Same running-maximum step for Mb, comparing s81 with the shown value. s81 itself keeps
        ' its comma-normalised form afterwards.
        If Val(s81) > Val(stek) Then stek = s81
        If Val(stek) <= 0.9 Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(65280)
        If Val(stek) > 0.9 And Val(stek) <= 1.0# Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(65535)
        If Val(stek) > 1.0# Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(255)
        Text8(1).Text = "Mb:" & Format(Val(stek), "0.00")
    End Sub
    Private Sub ms_tr()
        Dim i As Short
        Dim k As Short
        ' itrans_ms picks which indexed grid set on formq and formt is copied; all four copies
        ' below use the same index.
        k = itrans_ms
        ' Setting Rows to 1 first discards the old data rows and keeps only the header row. Row 0
        ' is never copied, so the headers stay as they are.
        MS2.Rows = 1
        MS2.Rows = formq.MS2(k).Rows
        For i = 1 To formq.MS2(k).Rows - 1
            ' The grids are cursor based: Row and Col must be set on both source and target before
            ' Text is read or written, so each cell takes this set-then-read order.
            formq.MS2(k).Row = i
            MS2.Row = i
            formq.MS2(k).Col = 0
            MS2.Col = 0
            MS2.Text = formq.MS2(k).Text
            formq.MS2(k).Col = 1
            MS2.Col = 1
            MS2.Text = formq.MS2(k).Text
        Next i

        'mvx
        MS3.Rows = 1
        MS3.Rows = formq.MS3(k).Rows
        For i = 1 To formq.MS3(k).Rows - 1
            formq.MS3(k).Row = i
            MS3.Row = i
            formq.MS3(k).Col = 0
            MS3.Col = 0
            MS3.Text = formq.MS3(k).Text
            formq.MS3(k).Col = 1
            MS3.Col = 1
            MS3.Text = formq.MS3(k).Text
            formq.MS3(k).Col = 2
            MS3.Col = 2
            MS3.Text = formq.MS3(k).Text
        Next i
        'q
        Form4.MS4.Rows = 1
        Form4.MS4.Rows = formt.MS4(k).Rows
        For i = 1 To formt.MS4(k).Rows - 1
            formt.MS4(k).Row = i
            Form4.MS4.Row = i
            formt.MS4(k).Col = 0
            Form4.MS4.Col = 0
            Form4.MS4.Text = formt.MS4(k).Text
            formt.MS4(k).Col = 1
            Form4.MS4.Col = 1
            Form4.MS4.Text = formt.MS4(k).Text
            formt.MS4(k).Col = 2
            Form4.MS4.Col = 2
            Form4.MS4.Text = formt.MS4(k).Text
        Next i
        'p
        Form4.MS5.Rows = 1
        Form4.MS5.Rows = formt.MS5(k).Rows
        For i = 1 To formt.MS5(k).Rows - 1
            formt.MS5(k).Row = i
            Form4.MS5.Row = i
            formt.MS5(k).Col = 0
            Form4.MS5.Col = 0
            Form4.MS5.Text = formt.MS5(k).Text
            formt.MS5(k).Col = 1
            Form4.MS5.Col = 1
            Form4.MS5.Text = formt.MS5(k).Text
            formt.MS5(k).Col = 2
            Form4.MS5.Col = 2
            Form4.MS5.Text = formt.MS5(k).Text
        Next i
    End Sub

    Private Sub m_clh0()
        ' Column v1 wins only if it is non-negative as well as not smaller in size. Otherwise v2
        ' is taken even when smaller. Example: v1 = 0.012, v2 = −0.02 gives "20" and uses
        ' Text1(25).
        If (Math.Abs(qrmaxv1) >= Math.Abs(qrmaxv2)) And qrmaxv1 >= 0.0# Then
            Text1(26).Text = Format(Math.Abs(qrmaxv1) * 1000, "0")
            ' The depth-like value qhh1 is Text1(0) less Text1(20)/100 or Text1(25)/100, matching
            ' which candidate won. Each later override resets it accordingly.
            qhh1 = Val(Text1(0).Text) - Val(Text1(20).Text) / 100.0#
        Else
            Text1(26).Text = Format(Math.Abs(qrmaxv2) * 1000, "0") ''''выбираем большее из иаименьших, т.к. Rs'<Rsw
            qhh1 = Val(Text1(0).Text) - Val(Text1(25).Text) / 100.0#
        End If
        ' Later candidates are compared against the rounded integer now in Text1(26), not the raw
        ' value. Continuing the example, n1 = −0.025 gives 25 ≥ 20, so "25" and Text1(20) win,
        ' while n2 = 0.01 gives 10 and changes nothing.
        If Math.Abs(qrmaxn1) * 1000 >= Val(Text1(26).Text) And qrmaxn1 <= 0.0# Then
            Text1(26).Text = Format(Math.Abs(qrmaxn1) * 1000, "0")  ''''выбираем большее из наибольших, т.к. Rs<Rs'
            qhh1 = Val(Text1(0).Text) - Val(Text1(20).Text) / 100.0#
        End If
        If Math.Abs(qrmaxn2) * 1000 >= Val(Text1(26).Text) Then
            Text1(26).Text = Format(Math.Abs(qrmaxn2) * 1000, "0") ''''выбираем большее из наибольших, т.к. Rs<Rs'
            qhh1 = Val(Text1(0).Text) - Val(Text1(25).Text) / 100.0#
        End If

    End Sub
    Private Sub rism2()
        Dim qpri2, a, qa As Double
        Dim k, kk As Short
        Dim qi As Double
        Dim ia As Short
        Dim dvzz As Double
        '------------------------------СОСРЕД-стержневая арматура
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked Then
            ' The last grid row is left out of the loop. Column 3 holds a "0"/"1" flag that, when
            ' irisq = 1, drops the load unless Ch3 or Ch4 is checked respectively. Skipped rows
            ' add nothing to qrtq.
            For ia = 1 To MS1.Rows - 2
                MS1.Row = ia
                MS1.Col = 3
                If MS1.Text = "0" And irisq = 1 Then
                    If Not Ch3.Checked Then GoTo brts
                End If
                If MS1.Text = "1" And irisq = 1 Then
                    If Not Ch4.Checked Then GoTo brts
                End If
                MS1.Col = 2
                qa = Val(MS1.Text)
                MS1.Col = 1
                qprip = Val(MS1.Text)
                ' The station x comes from isq and qsc unless qrtx1 is non-zero, which overrides
                ' it.
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0.0# Then qrtx = qrtx1
                ' Adds the simple-span moment of point load P at a: P(L−a)x/L left of the load,
                ' P·a(L−x)/L right of it. Example: L = 6, a = 2, P = 3, x = 4 gives 3·2/6·2 = 2.
                If qrtx <= qa Then qrtq = qprip * (qpril - qa) / qpril * qrtx + qrtq Else qrtq = qprip * qa / qpril * (qpril - qrtx) + qrtq
                kesza = 0
                If kraspr = 0 And qmtrans_tm = 0.0# Then
                    ' Without the extra parentheses And binds first, so the MS3 row is written
                    ' when Ch3 and Ch4 are both checked, or when irisq = 2, provided kraspr and
                    ' qmtrans_tm are zero.
                    If Ch3.Checked And Ch4.Checked Or irisq = 2 Then
                        ' Column 1 gets the same load's moment at midspan. For L = 6, a = 2, P = 3
                        ' it is 3·2/6·3 = 3.
                        dvzz = qpril / 2.0#
                        MS3.Col = 0
                        MS3.Row = ia
                        MS3.Text = "P" & Str(ia)
                        MS3.Col = 1
                        If dvzz <= qa Then
                            qpri2 = qprip * (qpril - qa) / qpril * dvzz
                        Else
                            qpri2 = qprip * qa / qpril * (qpril - dvzz)
                        End If
                        MS3.Text = Format(qpri2 + qi, "0.0#####")
                        k = InStr(1, MS3.Text, ",", CompareMethod.Text)
                        If k > 0 Then MS3.Text = VB.Left(MS3.Text, k - 1) & "." & VB.Right(MS3.Text, VB.Len(MS3.Text) - k)

                        MS3.Col = 2
                        ' qpri1 is the load's distance to the nearer support. Column 2 is 0.125 −
                        ' c²/(6L²), giving 0.125 − 4/216 ≈ 0.10648 for c = 2, L = 6.
                        If qa > dvzz Then qpri1 = qpril - qa Else qpri1 = qa
                        MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                        k = InStr(1, MS3.Text, ",", CompareMethod.Text)
                        If k > 0 Then MS3.Text = VB.Left(MS3.Text, k - 1) & "." & VB.Right(MS3.Text, VB.Len(MS3.Text) - k)
                        qmaxleft = 0.0# : qmaxright = 0.0#

                    End If
                End If
                If kk = 0 And qmtrans_tm = 0.0# Then ''''''''''''при нулевых весах ит.п
                    If kk = 0 And qmtrans_tm = 0.0# Then
                        ' The Form4.MS4 table takes the row instead when only Ch3 is checked and
                        ' irisq is not 2, so the two branches never both fire for one load.
                        If Ch3.Checked And Not Ch4.Checked And Not irisq = 2 Then
                            dvzz = qpril / 2.0#
                            Form4.MS4.Col = 0
                            Form4.MS4.Row = ia
                            Form4.MS4.Text = "P" & Str(ia)
                            Form4.MS4.Col = 1
                            If dvzz <= qa Then
                                qpri2 = qprip * (qpril - qa) / qpril * dvzz
                            Else
                                qpri2 = qprip * qa / qpril * (qpril - dvzz)
                            End If
                            Form4.MS4.Text = Format(qpri2 + qi, "0.0#####")
                            k = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If k > 0 Then Form4.MS4.Text = VB.Left(Form4.MS4.Text, k - 1) & "." & VB.Right(Form4.MS4.Text, VB.Len(Form4.MS4.Text) - k)

                            Form4.MS4.Col = 2
                            If qa > dvzz Then qpri1 = qpril - qa Else qpri1 = qa
                            Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            k = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If k > 0 Then Form4.MS4.Text = VB.Left(Form4.MS4.Text, k - 1) & "." & VB.Right(Form4.MS4.Text, VB.Len(Form4.MS4.Text) - k)

                            qmaxleft = 0.0# : qmaxright = 0.0#

                        End If
                    End If
                End If
brts:
            Next ia
        End If


        '------------------------------СОСРЕД-пролет среза
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked Then
            ' Second pass over partial distributed loads in MS6: column 1 is intensity, 2 is
            ' start, 3 is length, and 4 is the same Ch3/Ch4 filter flag.
            For ia = 1 To MS6.Rows - 2
                MS6.Row = ia
                MS6.Col = 4
                If MS6.Text = "0" And irisq = 1 Then
                    If Not Ch3.Checked Then GoTo drts
                End If
                If MS6.Text = "1" And irisq = 1 Then
                    If Not Ch4.Checked Then GoTo drts
                End If
                MS6.Col = 2
                qa = Val(MS6.Text)
                MS6.Col = 3
                a = Val(MS6.Text)
                MS6.Col = 1
                qprip = Val(MS6.Text)
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0.0# Then qrtx = qrtx1
                ' The load is treated as resultant W = q·a at centre qa + a/2, with left reaction
                ' R = W(L − centre)/L. Moment is R·x before the load, R·x − q(x − qa)²/2 inside
                ' it, and (L − x)·W·centre/L after it.
                If qrtx <= qa Then qrtq = qrtx * (qprip * a * (qpril - (qa + a / 2.0#)) / qpril) + qrtq
                If qrtx > qa And qrtx < qa + a Then qrtq = qrtx * (qprip * a * (qpril - (qa + a / 2.0#)) / qpril) - qprip / 2 * (qrtx - (qa + a / 2.0#) + a / 2.0#) ^ 2 + qrtq
                ' Example: L = 6, qa = 1, a = 2, q = 2, x = 3 lands on the end boundary, giving (6
                ' − 3)·4·2/6 = 4.
                If qrtx >= qa + a Then qrtq = (qpril - qrtx) * (qprip * a * (qa + a / 2.0#) / qpril) + qrtq
                kesza = 0

                If kraspr = 0 And qmtrans_tm = 0.0# Then
                    If Ch3.Checked And Ch4.Checked Or irisq = 2 Then
                        dvzz = qpril / 2.0#
                        MS3.Col = 0
                        ' These rows go after the point-load rows and the MS5 rows (each count
                        ' excludes its last row), so distributed entries follow both blocks,
                        ' labelled "P[q]".
                        MS3.Row = ia + MS1.Rows - 2 + MS5.Rows - 2
                        MS3.Text = "P[q]" & Str(ia)
                        MS3.Col = 1
                        If dvzz <= qa Then qpri2 = dvzz * (qprip * a * (qpril - (qa + a / 2.0#)) / qpril)
                        If dvzz > qa And dvzz < qa + a Then qpri2 = dvzz * (qprip * a * (qpril - (qa + a / 2.0#)) / qpril) - qprip / 2 * (dvzz - (qa + a / 2.0#) + a / 2.0#) ^ 2
                        If dvzz >= qa + a Then qpri2 = (qpril - dvzz) * (qprip * a * (qa + a / 2.0#) / qpril)
                        MS3.Text = Format(qpri2 + qi, "0.0#####")
                        k = InStr(1, MS3.Text, ",", CompareMethod.Text)
                        If k > 0 Then MS3.Text = VB.Left(MS3.Text, k - 1) & "." & VB.Right(MS3.Text, VB.Len(MS3.Text) - k)

                        MS3.Col = 2
                        ' For a distributed load the load centre qa + a/2 stands in for the point
                        ' position when finding the distance to the nearer support.
                        If qa + a / 2.0# > dvzz Then qpri1 = qpril - (qa + a / 2.0#) Else qpri1 = qa + a / 2.0#
                        MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                        k = InStr(1, MS3.Text, ",", CompareMethod.Text)
                        If k > 0 Then MS3.Text = VB.Left(MS3.Text, k - 1) & "." & VB.Right(MS3.Text, VB.Len(MS3.Text) - k)
                        qmaxleft = 0.0# : qmaxright = 0.0#

                    End If
                End If
                If kk = 0 And qmtrans_tm = 0.0# Then ''''''''''''при нулевых весах ит.п
                    If kk = 0 And qmtrans_tm = 0.0# Then
                        If Ch3.Checked And Not Ch4.Checked And Not irisq = 2 Then
                            dvzz = qpril / 2.0#
                            Form4.MS4.Col = 0
                            Form4.MS4.Row = ia + MS1.Rows - 2 + MS5.Rows - 2
                            Form4.MS4.Text = "P[q]" & Str(ia)
                            Form4.MS4.Col = 1
                            If dvzz <= qa Then qpri2 = dvzz * (qprip * a * (qpril - (qa + a / 2.0#)) / qpril)
                            If dvzz > qa And dvzz < qa + a Then qpri2 = dvzz * (qprip * a * (qpril - (qa + a / 2.0#)) / qpril) - qprip / 2 * (dvzz - (qa + a / 2.0#) + a / 2.0#) ^ 2
                            If dvzz >= qa + a Then qpri2 = (qpril - dvzz) * (qprip * a * (qa + a / 2.0#) / qpril)
                            Form4.MS4.Text = Format(qpri2 + qi, "0.0#####")
                            k = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If k > 0 Then Form4.MS4.Text = VB.Left(Form4.MS4.Text, k - 1) & "." & VB.Right(Form4.MS4.Text, VB.Len(Form4.MS4.Text) - k)

                            Form4.MS4.Col = 2
                            If qa + a / 2.0# > dvzz Then qpri1 = qpril - (qa + a / 2.0#) Else qpri1 = qa + a / 2.0#
                            Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                            k = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                            If k > 0 Then Form4.MS4.Text = VB.Left(Form4.MS4.Text, k - 1) & "." & VB.Right(Form4.MS4.Text, VB.Len(Form4.MS4.Text) - k)

                            qmaxleft = 0.0# : qmaxright = 0.0#

                        End If
                    End If
                End If
drts:
            Next ia


        End If

    End Sub

    ' обмен двутаврами
    Private Sub obmen_dvut()
        Dim i, k As Short
        Dim s1, S As String
        ' Flips b_obmendvut on every call, even when neither toolbar branch below acts.
        If Not b_obmendvut Then b_obmendvut = True Else b_obmendvut = False
        If _Toolbar4_Button2.Checked Then
            s1 = Text1(22).Text
            ' Mirrors the offset: the new Text1(22) is Text1(0) less the old Text1(22) less
            ' Text1(23), so repeating the call restores the original value.
            Text1(22).Text = Format(Val(Text1(0).Text) - Val(s1) - Val(Text1(23).Text), "0.0##")
            s1 = ""
            ' Splits Text1(15) at its first '/' and swaps the halves, so "20/30" becomes "30/20"
            ' and a second call turns it back.
            For i = 1 To Len(Text1(15).Text)
                If Mid(Text1(15).Text, i, 1) <> "/" Then s1 = s1 & Mid(Text1(15).Text, i, 1) Else Exit For
            Next i
            k = InStr(1, Text1(15).Text, "/", CompareMethod.Binary)
            If k >= 1 Then
                S = VB.Right(Text1(15).Text, Len(Text1(15).Text) - k)
            End If
            Text1(15).Text = S & "/" & s1
        End If
        ' Moves the check between Toolbar4 items 3 and 4, following the states of
        ' _Toolbar4_Button3 and _Toolbar4_Button4. If neither is checked, nothing changes.
        If _Toolbar4_Button3.Checked Then
            CType(Toolbar4.Items(3), System.Windows.Forms.ToolStripButton).Checked = False
            CType(Toolbar4.Items(4), System.Windows.Forms.ToolStripButton).Checked = True
        Else
            If _Toolbar4_Button4.Checked Then
                CType(Toolbar4.Items(3), System.Windows.Forms.ToolStripButton).Checked = True
                CType(Toolbar4.Items(4), System.Windows.Forms.ToolStripButton).Checked = False
            End If
        End If
    End Sub

    ' формирует отчет о сообщениях программы
    Private Sub protokol()
        ' An empty message deletes the log instead. Resume Next ignores a Kill error, such as a
        ' file that does not exist.
        If s_protokol = "" Then
            On Error GoTo 1
            Kill(stempdir_ & "protokol.txt")
            Exit Sub
        End If

        On Error GoTo 2
        ' Each non-empty message is appended with a timestamp line. s_protokol is not cleared
        ' here, so a repeat call writes it again.
        FileOpen(134, stempdir_ & "protokol.txt", OpenMode.Append)
        On Error GoTo 5
        Print(134, DateTime.Now.ToString & vbCrLf)
        Print(134, s_protokol & vbCrLf)
44:
        ' A Print failure jumps through label 5 back here, so the file is still closed. An open
        ' failure goes through label 2 straight to 3 and skips the close.
        FileClose(134)
3:
        ' Error handling is switched off before leaving so later errors in the caller are not
        ' routed to these labels.
        On Error GoTo 0
        Exit Sub
1:
        Resume Next
2:
        GoTo 3
5:
        GoTo 44
    End Sub

    Private Sub _Text26_0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Wired to _Option7_8.CheckedChanged through Handles, yet nothing runs when that option
    ''' changes.
    ''' </summary>
    Private Sub _Option7_8_CheckedChanged(sender As Object, e As EventArgs) Handles _Option7_8.CheckedChanged

    End Sub

End Class
End Namespace
