' Reporting and table-filling helpers for the balka form, all working on form controls and on
' fields of the class or other forms rather than on parameters. One routine writes where the
' largest qsw came from, and another recolours two Ma/Mb boxes by their value. Others copy a set
' of grids from formq and formt, pick the governing reaction, and accumulate span moments from the
' point-load (MS1) and distributed-load (MS6) grids. The last swaps the two sides of the input.
' Most routines turn commas into dots before calling Val, because Val only reads a dot as the
' decimal mark.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Compatibility
Imports System
Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the largest qsw and its source to Text5, and also to Form3.R1 when kot = 1.
    ''' iqsw_trans codes the source: 1..999 is a force number, above 1000 is distributed load
    ''' q(iqsw_trans-1000), so 1003 prints "q 3". The values -1, -2, -3 and -33 are sections at h0,
    ''' 2*h0, 3*h0 and 2.4*h0, and -4 is the distributed-load section. For 0 or exactly 1000 only
    ''' the headline line is written.
    ''' </summary>
    Private Sub wuqoo()
        If kot = 1 Then
            Form3.R1.Text = Form3.R1.Text + vbCrLf + vbCrLf + "Наибольшее значение qsw = " + Format(qsw2_trans, "0.000") + " кг/см" + vbCrLf
        End If
        If kot = 1 And iqsw_trans > 0 And iqsw_trans < 1000 Then
            Form3.R1.Text = Form3.R1.Text + "получено при расчете силы №" + Str(iqsw_trans) + " опора " + sqsws_trans + vbCrLf
        End If
        If kot = 1 And iqsw_trans > 1000 Then
            Form3.R1.Text = Form3.R1.Text + "получено при расчете на распределенную нагрузку q" + Str(iqsw_trans - 1000) + " опора " + sqsws_trans + vbCrLf
        End If
        If kot = 1 And iqsw_trans = -1 Then
            Form3.R1.Text = Form3.R1.Text + "получено при расчете сечения с привязкой h0 - опора " + sqsws_trans + vbCrLf
        End If
        If kot = 1 And iqsw_trans = -2 Then
            Form3.R1.Text = Form3.R1.Text + "получено при расчете сечения с привязкой 2*h0 - опора " + sqsws_trans + vbCrLf
        End If
        If kot = 1 And iqsw_trans = -3 Then
            Form3.R1.Text = Form3.R1.Text + "получено при расчете сечения с привязкой 3*h0 - опора " + sqsws_trans + vbCrLf
        End If
        If kot = 1 And iqsw_trans = -33 Then
            Form3.R1.Text = Form3.R1.Text + "получено при расчете сечения с привязкой 2.4*h0 - опора " + sqsws_trans + vbCrLf
        End If
        If kot = 1 And iqsw_trans = -4 Then
            Form3.R1.Text = Form3.R1.Text + "получено при расчете сечения на распределенную нагрузку" + vbCrLf
        End If
        ' Text5 gets the same text as R1 but regardless of kot, so the two reports match whenever
        ' kot = 1.
        Text5.Text = Text5.Text + vbCrLf + vbCrLf + "Наибольшее значение qsw = " + Format(qsw2_trans, "0.000") + " кг/см" + vbCrLf
        If iqsw_trans > 0 And iqsw_trans < 1000 Then
            Text5.Text = Text5.Text + "получено при расчете силы №" + Str(iqsw_trans) + " опора " + sqsws_trans + vbCrLf
        End If
        If iqsw_trans > 1000 Then
            Text5.Text = Text5.Text + "получено при расчете на распределенную нагрузку q" + Str(iqsw_trans - 1000) + " опора " + sqsws_trans + vbCrLf
        End If
        If iqsw_trans = -1 Then
            Text5.Text = Text5.Text + "получено при расчете сечения с привязкой h0 - опора " + sqsws_trans + vbCrLf
        End If
        If iqsw_trans = -2 Then
            Text5.Text = Text5.Text + "получено при расчете сечения с привязкой 2*h0 - опора " + sqsws_trans + vbCrLf
        End If
        If iqsw_trans = -3 Then
            Text5.Text = Text5.Text + "получено при расчете сечения с привязкой 3*h0 - опора " + sqsws_trans + vbCrLf
        End If
        If iqsw_trans = -33 Then
            Text5.Text = Text5.Text + "получено при расчете сечения с привязкой 2.4*h0 - опора " + sqsws_trans + vbCrLf
        End If
        If iqsw_trans = -4 Then
            Text5.Text = Text5.Text + "получено при расчете сечения на распределенную нагрузку" + vbCrLf
        End If
        ' The -4 case also selects the first Op6 option, so the form reflects the distributed-load
        ' case.
        If iqsw_trans = -4 Then Op6(1).Checked = True
    End Sub

    ''' <summary>
    ''' Updates the Ma and Mb boxes to the larger of their current value and s80/s81, then colours
    ''' each by its ratio. Up to 0.9 is green, above 0.9 up to 1.0 is yellow, and above 1.0 is red
    ''' (OLE colours are BGR, so &amp;HFF is red).
    ''' </summary>
    Private Sub ss880()
        Option6.Checked = True
        Dim l, m, t As Short
        Dim s1, s2, s3 As String
        ' Only the first comma is replaced, which is enough for one decimal separator. Val would
        ' stop at a comma, so "0,95" would read as 0.
        l = InStr(1, s80, ",", CompareMethod.Text)
        If l > 0 Then
            s80 = VB.Left(s80, l - 1) + "." + VB.Right(s80, Len(s80) - l)
        End If
        s1 = Text8(0).Text
        l = InStr(1, s1, ",", CompareMethod.Text)
        If l > 0 Then
            s1 = VB.Left(s1, l - 1) + "." + VB.Right(s1, Len(s1) - l)
        End If
        ' The box text is expected to start with a three-character label such as "Ma:", which is
        ' stripped before Val. Example: "Ma:0,85" with s80 = "0,93" gives 0.93, which turns yellow
        ' and is written back as "Ma:0.93".
        s1 = VB.Right(s1, Len(s1) - 3)
        ' The comparison is numeric, so the stored value only ever grows across calls until the
        ' box is reset elsewhere.
        If Val(s80) > Val(s1) Then s1 = s80
        If Val(s1) <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
        If Val(s1) > 0.9 And Val(s1) <= 1.0# Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
        If Val(s1) > 1.0# Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        Text8(0).Text = "Ma:" + Format(Val(s1), "0.00")
        ' The same steps as for Ma, applied to s81 and Text8(1), which gives the "Mb:" label.
        l = InStr(1, s81, ",", CompareMethod.Text)
        If l > 0 Then
            s81 = VB.Left(s81, l - 1) + "." + VB.Right(s81, Len(s81) - l)
        End If
        s2 = Text8(1).Text
        l = InStr(1, s2, ",", CompareMethod.Text)
        If l > 0 Then
            s2 = VB.Left(s2, l - 1) + "." + VB.Right(s2, Len(s2) - l)
        End If
        s2 = VB.Right(s2, Len(s2) - 3)
        If Val(s81) > Val(s2) Then s2 = s81
        If Val(s2) <= 0.9 Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
        If Val(s2) > 0.9 And Val(s2) <= 1.0# Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
        If Val(s2) > 1.0# Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        Text8(1).Text = "Mb:" + Format(Val(s2), "0.00")

    End Sub

    ''' <summary>
    ''' Copies data rows (not row 0) of the grid set selected by itrans_ms into the local MS2/MS3
    ''' and into Form4's MS4/MS5. Setting Rows to 1 first drops old data rows, so no stale rows
    ''' survive when the source is shorter. The source grids' current Row/Col are left on their last
    ''' copied cell.
    ''' </summary>
    Private Sub ms_tr()
        Dim i As Short
        Dim ro As Short
        i = itrans_ms
        MS2.Rows = 1
        MS2.Rows = formq.MS2(i).Rows
        ' MS2 carries two columns; MS3, MS4 and MS5 carry three.
        For ro = 1 To formq.MS2(i).Rows - 1
            formq.MS2(i).Row = ro
            MS2.Row = ro
            formq.MS2(i).Col = 0
            MS2.Col = 0
            MS2.Text = formq.MS2(i).Text
            formq.MS2(i).Col = 1
            MS2.Col = 1
            MS2.Text = formq.MS2(i).Text
        Next ro
        MS3.Rows = 1
        MS3.Rows = formq.MS3(i).Rows
        For ro = 1 To formq.MS3(i).Rows - 1
            formq.MS3(i).Row = ro
            MS3.Row = ro
            formq.MS3(i).Col = 0
            MS3.Col = 0
            MS3.Text = formq.MS3(i).Text
            formq.MS3(i).Col = 1
            MS3.Col = 1
            MS3.Text = formq.MS3(i).Text
            formq.MS3(i).Col = 2
            MS3.Col = 2
            MS3.Text = formq.MS3(i).Text
        Next ro
        Form4.MS4.Rows = 1
        Form4.MS4.Rows = formt.MS4(i).Rows
        For ro = 1 To formt.MS4(i).Rows - 1
            formt.MS4(i).Row = ro
            Form4.MS4.Row = ro
            formt.MS4(i).Col = 0
            Form4.MS4.Col = 0
            Form4.MS4.Text = formt.MS4(i).Text
            formt.MS4(i).Col = 1
            Form4.MS4.Col = 1
            Form4.MS4.Text = formt.MS4(i).Text
            formt.MS4(i).Col = 2
            Form4.MS4.Col = 2
            Form4.MS4.Text = formt.MS4(i).Text
        Next ro
        Form4.MS5.Rows = 1
        Form4.MS5.Rows = formt.MS5(i).Rows
        For ro = 1 To formt.MS5(i).Rows - 1
            formt.MS5(i).Row = ro
            Form4.MS5.Row = ro
            formt.MS5(i).Col = 0
            Form4.MS5.Col = 0
            Form4.MS5.Text = formt.MS5(i).Text
            formt.MS5(i).Col = 1
            Form4.MS5.Col = 1
            Form4.MS5.Text = formt.MS5(i).Text
            formt.MS5(i).Col = 2
            Form4.MS5.Col = 2
            Form4.MS5.Text = formt.MS5(i).Text
        Next ro
    End Sub

    ''' <summary>
    ''' Writes the governing reaction magnitude, times 1000 and rounded, into Text1(26). It sets
    ''' qhh1 to Text1(0) less Text1(20)/100 or Text1(25)/100, depending on whether the winner
    ''' belongs to side 1 or side 2.
    ''' </summary>
    Private Sub m_clh0()
        ' qrmaxv1 wins over qrmaxv2 only if it is at least as large in magnitude and non-negative;
        ' otherwise qrmaxv2 is used.
        If Math.Abs(qrmaxv1) >= Math.Abs(qrmaxv2) And qrmaxv1 >= 0 Then
            Text1(26).Text = Format(Math.Abs(qrmaxv1) * 1000, "0")
            qhh1 = Val(Text1(0).Text) - Val(Text1(20).Text) / 100
        Else
            Text1(26).Text = Format(Math.Abs(qrmaxv2) * 1000, "0")
            qhh1 = Val(Text1(0).Text) - Val(Text1(25).Text) / 100
        End If
        ' Later candidates are compared with the rounded value already in the box, and ties go to
        ' the later one. Example: v1 = 0.0123 gives 12. Then n1 = -0.015 gives 15 >= 12, so the
        ' box shows 15 and qhh1 uses Text1(20).
        If Math.Abs(qrmaxn1) * 1000 >= Val(Text1(26).Text) And qrmaxn1 <= 0 Then
            Text1(26).Text = Format(Math.Abs(qrmaxn1) * 1000, "0")
            qhh1 = Val(Text1(0).Text) - Val(Text1(20).Text) / 100
        End If
        ' Unlike qrmaxn1, qrmaxn2 has no sign condition, so any qrmaxn2 large enough overrides.
        If Math.Abs(qrmaxn2) * 1000 >= Val(Text1(26).Text) Then
            Text1(26).Text = Format(Math.Abs(qrmaxn2) * 1000, "0")
            qhh1 = Val(Text1(0).Text) - Val(Text1(25).Text) / 100
        End If
    End Sub

    ''' <summary>
    ''' Adds to qrtq the simply supported beam moment, span qpril, at point qrtx for each load row.
    ''' It also fills the per-load table (MS3, or Form4.MS4) with the midspan moment and a
    ''' coefficient. This runs only when toolbar buttons 1 and 4 are both checked.
    ''' </summary>
    Private Sub rism2()
        Dim ro, kol, pp As Short
        Dim s, sp, spc, ploch, plochc, sm As Double
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked = True Then
            ' The last grid row is excluded from the loop. Column 3 flags the side; with irisq =
            ' 1, rows whose side checkbox (Ch3 for "0", Ch4 for "1") is cleared are skipped.
            For ro = 1 To MS1.Rows - 2
                MS1.Row = ro
                MS1.Col = 3
                If MS1.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo MS1m
                If MS1.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo MS1m
                MS1.Col = 2
                sp = Val(MS1.Text)
                MS1.Col = 1
                qprip = Val(MS1.Text)
                ' The moment point is (isq - 30)*qsc unless qrtx1 is non-zero, in which case qrtx1
                ' is used.
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                ' Point load P at a, span L: M(x) = P(L-a)x/L for x <= a, else Pa(L-x)/L. Example:
                ' P = 10, L = 6, a = 2, x = 3 gives 10*2/6*3 = 10.
                If qrtx <= sp Then
                    qrtq = (qprip * (qpril - sp) / qpril * qrtx) + qrtq
                Else
                    qrtq = (qprip * sp / qpril * (qpril - qrtx)) + qrtq
                End If
                kesza = 0
                ' Goes to MS3 when both sides are on or irisq = 2. The branch at 230 takes the
                ' Ch3-only case when irisq <> 2, so at most one table is written per row.
                If kraspr = 0 And qmtrans_tm = 0.0# And ((Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2) Then
                    sm = qpril / 2
                    MS3.Col = 0
                    MS3.Row = ro
                    MS3.Text = "P" + Str(ro)
                    MS3.Col = 1
                    If sm <= sp Then
                        plochc = (qprip * (qpril - sp) / qpril * sm)
                    Else
                        plochc = (qprip * sp / qpril * (qpril - sm))
                    End If
                    MS3.Text = Format(plochc + spc, "0.0#####")
                    ' Format follows the locale, so a comma in the stored text is turned into a
                    ' dot for later Val reads.
                    pp = InStr(1, MS3.Text, ",", CompareMethod.Text)
                    If pp > 0 Then
                        MS3.Text = VB.Left(MS3.Text, pp - 1) + "." + VB.Right(MS3.Text, Len(MS3.Text) - pp)
                    End If
                    MS3.Col = 2
                    If sp > sm Then
                        qpri1 = (qpril - sp)
                    Else
                        qpri1 = sp
                    End If
                    ' qpri1 is the distance from the load to the nearer support. Example: L = 6, a
                    ' = 2 gives 0.125 - 4/6/36 = 0.106481.
                    MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                    pp = InStr(1, MS3.Text, ",", CompareMethod.Text)
                    If pp > 0 Then
                        MS3.Text = VB.Left(MS3.Text, pp - 1) + "." + VB.Right(MS3.Text, Len(MS3.Text) - pp)
                    End If
                    qmaxleft = 0 : qmaxright = 0
                End If
                ' Mirror of the MS3 branch, writing into Form4.MS4 for the single-side case.
                If kol = 0 And qmtrans_tm = 0.0# And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sm = qpril / 2
                    Form4.MS4.Col = 0
                    Form4.MS4.Row = ro
                    Form4.MS4.Text = "P" + Str(ro)
                    Form4.MS4.Col = 1
                    If sm <= sp Then
                        plochc = (qprip * (qpril - sp) / qpril * sm)
                    Else
                        plochc = (qprip * sp / qpril * (qpril - sm))
                    End If
                    Form4.MS4.Text = Format(plochc + spc, "0.0#####")
                    pp = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                    If pp > 0 Then
                        Form4.MS4.Text = VB.Left(Form4.MS4.Text, pp - 1) + "." + VB.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - pp)
                    End If
                    Form4.MS4.Col = 2
                    If sp > sm Then
                        qpri1 = (qpril - sp)
                    Else
                        qpri1 = sp
                    End If
                    Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                    pp = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                    If pp > 0 Then
                        Form4.MS4.Text = VB.Left(Form4.MS4.Text, pp - 1) + "." + VB.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - pp)
                    End If
                    qmaxleft = 0 : qmaxright = 0
                End If
MS1m:       Next
        End If
        If _Toolbar3_Button1.Checked And _Toolbar3_Button4.Checked = True Then
            ' Second pass over distributed loads: column 1 is the intensity q, column 2 the start
            ' sp, column 3 the length s, and column 4 the side flag.
            For ro = 1 To MS6.Rows - 2
                MS6.Row = ro
                MS6.Col = 4
                If MS6.Text = "0" And irisq = 1 And Ch3.Checked = False Then GoTo MS6m
                If MS6.Text = "1" And irisq = 1 And Ch4.Checked = False Then GoTo MS6m
                MS6.Col = 2
                sp = Val(MS6.Text)
                MS6.Col = 3
                s = Val(MS6.Text)
                MS6.Col = 1
                qprip = Val(MS6.Text)
                qrtx = (isq - 30) * qsc
                If qrtx1 <> 0 Then qrtx = qrtx1
                ' The resultant q*s acts at c = sp + s/2, with left reaction R = q*s*(L - c)/L.
                ' Left of the load M = R*x. Inside it M = R*x - q/2*(x - sp)^2, since x - c + s/2
                ' equals x - sp. Right of the load M = (L - x)*q*s*c/L.
                If qrtx <= sp Then qrtq = qrtx * (qprip * s * (qpril - (sp + s / 2)) / qpril) + qrtq
                If qrtx > sp And qrtx < (sp + s) Then qrtq = qrtx * (qprip * s * (qpril - (sp + s / 2)) / qpril) - qprip / 2 * (qrtx - (sp + s / 2) + s / 2) ^ 2 + qrtq
                If qrtx >= (sp + s) Then qrtq = (qpril - qrtx) * (qprip * s * (sp + s / 2) / qpril) + qrtq
                kesza = 0
                If kraspr = 0 And qmtrans_tm = 0.0# And ((Ch3.Checked = True And Ch4.Checked = True) Or irisq = 2) Then
                    sm = qpril / 2
                    MS3.Col = 0
                    ' Distributed-load rows are placed after the point-load rows (MS1.Rows - 2)
                    ' and MS5's rows (MS5.Rows - 2), labelled "P[q]".
                    MS3.Row = ro + MS1.Rows - 2 + MS5.Rows - 2
                    MS3.Text = "P[q]" + Str(ro)
                    MS3.Col = 1
                    If sm <= sp Then plochc = (sm * (qprip * s * (qpril - (sp + s / 2)) / qpril))
                    If sm > sp And sm < (sp + s) Then plochc = (sm * (qprip * s * (qpril - (sp + s / 2)) / qpril)) - qprip / 2 * (sm - (sp + s / 2) + s / 2) ^ 2
                    If sm >= (sp + s) Then plochc = (qpril - sm) * (qprip * s * (sp + s / 2) / qpril)
                    MS3.Text = Format(plochc + spc, "0.0#####")
                    pp = InStr(1, MS3.Text, ",", CompareMethod.Text)
                    If pp > 0 Then
                        MS3.Text = VB.Left(MS3.Text, pp - 1) + "." + VB.Right(MS3.Text, Len(MS3.Text) - pp)
                    End If
                    MS3.Col = 2
                    ' The coefficient uses the load centroid's distance to the nearer support, as
                    ' the point-load case does.
                    If (sp + s / 2) > sm Then
                        qpri1 = (qpril - (sp + s / 2))
                    Else
                        qpri1 = (sp + s / 2)
                    End If
                    MS3.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                    pp = InStr(1, MS3.Text, ",", CompareMethod.Text)
                    If pp > 0 Then
                        MS3.Text = VB.Left(MS3.Text, pp - 1) + "." + VB.Right(MS3.Text, Len(MS3.Text) - pp)
                    End If
                    qmaxleft = 0 : qmaxright = 0
                End If
                If kol = 0 And qmtrans_tm = 0.0# And Ch3.Checked = True And Ch4.Checked = False And irisq <> 2 Then
                    sm = qpril / 2
                    Form4.MS4.Col = 0
                    Form4.MS4.Row = ro + MS1.Rows - 2 + MS5.Rows - 2
                    Form4.MS4.Text = "P[q]" + Str(ro)
                    Form4.MS4.Col = 1
                    If sm <= sp Then plochc = (sm * (qprip * s * (qpril - (sp + s / 2)) / qpril))
                    If sm > sp And sm < (sp + s) Then plochc = (sm * (qprip * s * (qpril - (sp + s / 2)) / qpril)) - qprip / 2 * (sm - (sp + s / 2) + s / 2) ^ 2
                    If sm >= (sp + s) Then plochc = (qpril - sm) * (qprip * s * (sp + s / 2) / qpril)
                    Form4.MS4.Text = Format(plochc + spc, "0.0#####")
                    pp = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                    If pp > 0 Then
                        Form4.MS4.Text = VB.Left(Form4.MS4.Text, pp - 1) + "." + VB.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - pp)
                    End If
                    Form4.MS4.Col = 2
                    If (sp + s / 2) > sm Then
                        qpri1 = (qpril - (sp + s / 2))
                    Else
                        qpri1 = (sp + s / 2)
                    End If
                    Form4.MS4.Text = Format(0.125 - qpri1 ^ 2 / 6 / qpril / qpril, "0.0################")
                    pp = InStr(1, Form4.MS4.Text, ",", CompareMethod.Text)
                    If pp > 0 Then
                        Form4.MS4.Text = VB.Left(Form4.MS4.Text, pp - 1) + "." + VB.Right(Form4.MS4.Text, Len(Form4.MS4.Text) - pp)
                    End If
                    qmaxleft = 0 : qmaxright = 0
                End If
MS6m:       Next
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the input to the other side. It flips b_obmendvut on every call, even when no button
    ''' is checked.
    ''' </summary>
    Private Sub obmen_dvut()
        Dim ro As Short
        Dim st, pti As String
        If b_obmendvut = False Then
            b_obmendvut = True
        Else
            b_obmendvut = False
        End If
        ' The offset is re-measured from the opposite face: with Text1(0) = 60, Text1(22) = 5 and
        ' Text1(23) = 10 the new value is 45.
        If _Toolbar4_Button2.Checked = True Then
            st = Text1(22).Text
            Text1(22).Text = Format(Val(Text1(0).Text) - Val(st) - Val(Text1(23).Text), "0.0##")
            st = ""
            ' Collects the text before the first "/".
            For ro = 1 To Len(Text1(15).Text)
                If Mid(Text1(15).Text, ro, 1) = "/" Then
                    Exit For
                Else
                    st = st + Mid(Text1(15).Text, ro, 1)
                End If
            Next ro
            ' Swaps the halves, so "a/b" becomes "b/a". With no "/", pti stays Nothing and the
            ' result is "/" followed by the whole original text.
            ro = InStr(1, Text1(15).Text, "/")
            If ro >= 1 Then pti = VB.Right(Text1(15).Text, Len(Text1(15).Text) - ro)
            Text1(15).Text = pti + "/" + st
        End If
        ' Exchanges the checked state of Toolbar4 items 3 and 4, following whichever of Button3 or
        ' Button4 is checked; if neither is checked, nothing changes.
        If _Toolbar4_Button3.Checked = True Then
            CType(Toolbar4.Items(3), System.Windows.Forms.ToolStripButton).Checked = False
            CType(Toolbar4.Items(4), System.Windows.Forms.ToolStripButton).Checked = True
        ElseIf _Toolbar4_Button4.Checked = True Then
            CType(Toolbar4.Items(3), System.Windows.Forms.ToolStripButton).Checked = True
            CType(Toolbar4.Items(4), System.Windows.Forms.ToolStripButton).Checked = False
        End If
    End Sub

End Class
End Namespace
