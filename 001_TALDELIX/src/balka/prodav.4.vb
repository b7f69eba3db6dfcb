' Checks a plate under a concentrated force N against a closed contour and an unclosed contour of
' the design cross-section. It writes each formula, with its value, into the report box R1 and
' each load-to-capacity ratio into Text2, Text3 or Text8. slu2 reads geometry and strengths from
' shared fields (qua, qub, qua1, quh0, qurbt, qun) and from form controls, and can reduce N by the
' pressure G from Text1(2). It adds transverse-bar capacity when Check3 is ticked. When qua1
' exceeds quh0/2 the closed contour is checked first and control then falls through to the
' unclosed contour, whose ratio replaces the earlier one only when it is larger.
Imports Microsoft.VisualBasic.Compatibility

Namespace TALDELIX
Partial Class prodav
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Appends to R1 rather than clearing it, so it adds to whatever report text is already there;
	''' a negative corrected N ends it early with kerri = 1.
	''' </summary>
	Private Sub slu2()


        Dim quy As Single
        Dim quFg As Single
        Dim qumu As Single
        Dim quNik As Single
        Dim quey As Single
        Dim quw1 As Single
        Dim qumultiply As Single
        Dim quql As Single
        Dim qul As Single
        Dim quabw As String
        Dim quLx As Single
        Dim quLy As Single
        Dim quIner As Single
        Dim qui As Single
        Dim qui3 As Single
        ' CR+LF ends every report line appended to R1.
        Dim enter As String = Chr(13) & Chr(10)


        ' The ratio starts at 0, so when the closed contour is skipped, the later "qui3 > qui"
        ' comparison always takes the unclosed-contour ratio.
        qui = 0

        ' When the distance A1 is no more than h/2, the closed-contour check is skipped entirely
        ' and only the unclosed contour is evaluated.
        If qua1 <= quh0 / 2.0! Then GoTo pr_1121

        ' With no positive G, qun keeps the value it already holds in the shared field and is not
        ' recomputed from Text27.
        If Val(Text1(2).Text) > 0 Then

            quFg = 0

            R1.Text = R1.Text & "Сила, приложенная к противоположной грани плиты:" & enter
            ' The load area is the support enlarged by h on both sides; e.g. A = 0.4, B = 0.6, h =
            ' 0.2, G = 1 gives Fg = 0.6*0.8 = 0.48.
            quFg = Val(Text1(2).Text) * (qua + quh0) * (qub + quh0)
            R1.Text = R1.Text & "Fg = G*(A+h)*(B+h) = " & VB6.Format(quFg, "0.0##") & "т/м2" & enter
            ' N is always taken afresh from Text27 here, so repeated runs do not subtract Fg
            ' twice.
            qun = Val(Text27.Text) - quFg
            R1.Text = R1.Text & "Корректируем значение N = N - Fg = " & VB6.Format(qun, "0.0##") & "т" & enter

            ' A negative corrected N sets kerri = 1 and leaves the method before any further
            ' output, including the ratio boxes.
            If qun < 0 Then
                ' Under the ndm_sys assembly the failure is only flagged through b_ng, with no
                ' message box; any other assembly shows the warning instead.
                If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                    kerri = 1
                    b_ng = True
                    Exit Sub : End If
                If LCase(My.Application.Info.AssemblyName) <> "ndm_sys" Then
                    MsgBox("Значение N с учетом давления G меньше нуля.", MsgBoxStyle.Exclamation, "Расчет")
                    kerri = 1
                    Exit Sub : End If
            End If

        End If

            ' Closed-contour perimeter, e.g. A = 0.4, B = 0.6, h = 0.2 gives u = 2*(0.4+0.6+0.4) =
            ' 2.8.
            qul = 2 * (qua + qub + 2 * quh0)

            R1.Text = R1.Text & "Периметр замкнутого контура расчетного поперечного сечения:" & enter
            R1.Text = R1.Text & "u = 2*(A+B+2*h) = " & VB6.Format(qul, "0.0##") & "м" & enter

            ' Bar counts, spacings and bar area (il, il1, lxx, lyy, qs_d) come from shared fields
            ' filled before this method runs; il1 is the closed-contour bar count.
            If Check3.CheckState = 1 Then

                R1.Text = R1.Text & "Общее количество стержней:" & enter
                R1.Text = R1.Text & "Kso = " & VB6.Format(il, "0") & "шт." & enter
                R1.Text = R1.Text & "Количество расчетных стержней по замкнутому контуру:" & enter
                R1.Text = R1.Text & "Ks = " & VB6.Format(il1, "0") & "шт." & enter
                R1.Text = R1.Text & "Расстояние от грани опоры размером А до первого ряда стержней " & VB6.Format(lxx, "0") & "мм" & enter
                R1.Text = R1.Text & "Расстояние от грани опоры размером B до первого ряда стержней " & VB6.Format(lyy, "0") & "мм" & enter
                R1.Text = R1.Text & "Площадь сечения одного стержня:" & enter
                R1.Text = R1.Text & "Asw = " & VB6.Format(qs_d, "0.0##") & "см2" & enter

                ' Rsw comes from Combo4; e.g. Rsw = 1750, Ks = 20, Asw = 0.503 gives
                ' 0.8*1750*20*0.503/1000 ≈ 14.08.
                quql = 0.8 * Val(Combo4.Text) * il1 * qs_d / 1000

                R1.Text = R1.Text & "Предельное усилие в поперечной арматуре (формула 8.91):" & enter
                R1.Text = R1.Text & "Fsw,ult = 0.8*Rsw*(Ks)*Asw= " & VB6.Format(quql, "0.0##") & "т" & enter

            End If

            ' Without bars, control jumps to the plain concrete check at pr_1566 and then falls
            ' into the unclosed contour.
            If Check3.CheckState <> 1 Then GoTo pr_1566

pr_1142:
            R1.Text = R1.Text & "Fb,ult = Rbt*u*h = " & VB6.Format(qurbt * quh0 * qul, "0.0##") & "т" & enter

            ' Bar capacity is capped at the concrete capacity; e.g. Fb,ult = 10 and Fsw,ult =
            ' 14.08 gives Fsw,ult = 10.
            If quql > qurbt * quh0 * qul Then
                quql = qurbt * quh0 * qul
                R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 * qul, "0.0##") & "т" & enter
            End If

            ' A bar capacity below a quarter of the concrete capacity is dropped; e.g. Fb,ult =
            ' 10, Fsw,ult = 2 gives 0.
            If quql < 0.25 * qurbt * quh0 * qul Then
                quql = 0
                R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = 0" & enter
            End If

            R1.Text = R1.Text & "Выполняем проверку условия 8.90:" & enter
            R1.Text = R1.Text & "N = " & VB6.Format(qun, "0.0##") & " <= Fb,ult+Fsw,ult = " & VB6.Format(qurbt * quh0 * qul + quql, "0.0##") & "т" & enter

            If Command() = "" And dsys5 <> 5 Then GoTo pr_1142

            ' The pass/fail text compares N with concrete plus bar capacity after both limits
            ' above have been applied.
            If qun <= qurbt * quh0 * qul + quql Then
                R1.Text = R1.Text & "Условие выполняется" & enter & enter
            Else
                R1.Text = R1.Text & "Условие не выполняется" & enter & enter
            End If

            If Command() = "" And (dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2) Then GoTo pr_1142

            ' Text2 gets the concrete-only ratio; below 0.9, between 0.9 and 1, and above 1 each
            ' select a different back colour.
            qui = qun / (qurbt * quh0 * qul)
            Text2.Text = VB6.Format(qui, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
            If qui < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
            If qui > 1.0! Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(255)
            ' Text3 gets the ratio including bars, coloured by the same three ranges.
            qui = qun / (qurbt * quh0 * qul + quql)
            Text3.Text = VB6.Format(qui, "0.0##")
            Text3.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
            If qui < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
            If qui > 1.0! Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(255)
            ' qui is reset to the concrete-only ratio so the unclosed-contour ratio is compared
            ' with it, not with the ratio that includes bars.
            qui = qun / (qurbt * quh0 * qul)
            GoTo pr_1121

pr_1566:
            If Command() = "" And dsys55 <> 5 Then GoTo pr_5551
            If Command() = "" And (dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5) Then GoTo pr_5551

            ' Condition 8.87 checks concrete alone: N <= Rbt*u*h.
            R1.Text = R1.Text & "Выполняем проверку условия 8.87:" & enter
            R1.Text = R1.Text & "N = " & VB6.Format(qun, "0.0##") & " <= Rbt*u*h = " & VB6.Format(qurbt * quh0 * qul, "0.0##") & "т" & enter
            If qun <= qurbt * quh0 * qul Then
                R1.Text = R1.Text & "Условие выполняется" & enter & enter
            Else
                R1.Text = R1.Text & "Условие не выполняется" & enter & enter
            End If

            qui = qun / (qurbt * quh0 * qul)

            ' When icalu_ is 2 the ratio goes to Text8 instead of Text2.
            If icalu_ <> 2 Then
                Text2.Text = VB6.Format(qui, "0.0##")
                Text2.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
                If qui < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
                If qui > 1.0! Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(255)
            Else
                Text8.Text = VB6.Format(qui, "0.0##")
                Text8.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
                If qui < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
                If qui > 1.0! Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(255)
            End If

            ' Outside mode 2, the boxes for bar-inclusive and mode-2 ratios are blanked with a
            ' neutral colour, since no bar check was made.
            If icalu_ <> 2 Then

                Text3.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
                Text3.Text = ""
                Text8.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
                Text8.Text = ""

            End If

pr_1121:
            sys9 = sys8

            If Command() = "" And dsys5 <> 5 Then GoTo pr_1142

            ' Unclosed-contour geometry; e.g. A1 = 0.3, A = 0.4, h = 0.2 gives Lx = 0.3+0.4+0.1 =
            ' 0.8.
            quLx = qua1 + qua + quh0 / 2.0!

            R1.Text = R1.Text & "Значение Lx = A1+A+h/2 = " & VB6.Format(quLx, "0.0##") & "м" & enter

            ' With B = 0.6 and h = 0.2, Ly = 0.8.
            quLy = qub + quh0

            R1.Text = R1.Text & "Значение Ly = B+h = " & VB6.Format(quLy, "0.0##") & "м" & enter

            ' The contour is open on the free-edge side, so only two Lx sides and one Ly side
            ' count: 2*0.8+0.8 = 2.4.
            qul = 2 * quLx + quLy

            R1.Text = R1.Text & "Периметр незамкнутого контура расчетного поперечного сечения:" & enter
            R1.Text = R1.Text & "u = 2*Lx+Ly = " & VB6.Format(qul, "0.0##") & "м" & enter


            ' When G is positive, qun is recomputed from Text27 over this contour's own load area,
            ' replacing any closed-contour correction.
            If Val(Text1(2).Text) > 0 Then

                quFg = 0

                R1.Text = R1.Text & "Сила, приложенная к противоположной грани плиты:" & enter
                ' The load area extends only h/2 past A plus A1 toward the edge; e.g.
                ' (0.4+0.1+0.3)*(0.6+0.2) = 0.64 times G.
                quFg = Val(Text1(2).Text) * (qua + quh0 / 2.0! + qua1) * (qub + quh0)
                R1.Text = R1.Text & "Fg = G*(A+h/2+A1)*(B+h) = " & VB6.Format(quFg, "0.0##") & "т/м2" & enter
                qun = Val(Text27.Text) - quFg
                R1.Text = R1.Text & "Корректируем значение N = N - Fg = " & VB6.Format(qun, "0.0##") & "т" & enter

                If qun < 0 Then
                    If LCase(My.Application.Info.AssemblyName) = "ndm_sys" Then
                        kerri = 1
                        b_ng = True
                        Exit Sub : End If
                    If LCase(My.Application.Info.AssemblyName) <> "ndm_sys" Then
                        MsgBox("Значение N с учетом давления G меньше нуля.", MsgBoxStyle.Exclamation, "Расчет")
                        kerri = 1
                        Exit Sub : End If
                End If

            End If

            If Command() = "" And dsys55 <> 5 Then GoTo pr_5551

            If Check3.CheckState = 1 Then
                R1.Text = R1.Text & "Общее количество стержней:" & enter
                R1.Text = R1.Text & "Kso = " & VB6.Format(il, "0") & "шт." & enter
                R1.Text = R1.Text & "Количество расчетных стержней по незамкнутому контуру:" & enter
                R1.Text = R1.Text & "Ks = " & VB6.Format(il2, "0") & "шт." & enter
                R1.Text = R1.Text & "Расстояние от грани опоры размером А до первого ряда стержней " & VB6.Format(lxx, "0") & "мм" & enter
                R1.Text = R1.Text & "Расстояние от грани опоры размером B до первого ряда стержней " & VB6.Format(lyy, "0") & "мм" & enter
                R1.Text = R1.Text & "Площадь сечения одного стержня:" & enter
                R1.Text = R1.Text & "Asw = " & VB6.Format(qs_d, "0.0##") & "см2" & enter
                ' Same formula as the closed contour but with il2, the bar count for the unclosed
                ' contour.
                quql = 0.8 * Val(Combo4.Text) * il2 * qs_d / 1000
                R1.Text = R1.Text & "Предельное усилие в поперечной арматуре (формула 8.91):" & enter
                R1.Text = R1.Text & "Fsw,ult = 0.8*Rsw*(Ks)*Asw= " & VB6.Format(quql, "0.0##") & "т" & enter
            End If

            ' Contour moment of inertia; with Lx = Ly = 0.8 and u = 2.4:
            ' 0.512/3*(2*2.56+0.64)/5.76 ≈ 0.1707.
            quIner = (quLx ^ 3) / 3 * (2 * (quLx + quLy) ^ 2 + quLx * quLy) / qul ^ 2

            R1.Text = R1.Text & "Момент инерции контура расчетного сечения:" & enter
            R1.Text = R1.Text & "I = (Lx^3)*(2*(Lx+Ly)^2+Lx*Ly)/3/u/u = " & VB6.Format(quIner, "0.0###########") & "м3" & enter

            ' Centroid distance to the free-edge fibre: 0.8*1.6/2.4 ≈ 0.533.
            quy = quLx * (quLx + quLy) / qul

            If Command() = "" And (dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2) Then GoTo pr_1142

            R1.Text = R1.Text & "Расстояние от центра тяжести контура расчетного сечения" & enter
            R1.Text = R1.Text & "до волокна у свободного края плиты:" & enter
            R1.Text = R1.Text & "y = Lx*(Lx+Ly)/u = " & VB6.Format(quy, "0.0##") & "м" & enter

            ' Eccentricity of N about the contour centroid: 0.533-(0.2+0.3) ≈ 0.033; it can be
            ' negative, which matters for the Check3 branch below.
            quey = quy - (qua / 2.0! + qua1)

            R1.Text = R1.Text & "Эксцентриситет сосредоточенной силы относительно центра" & enter
            R1.Text = R1.Text & "тяжести контура расчетного сечения:" & enter
            R1.Text = R1.Text & "e0 = y-(А/2+А1) = " & VB6.Format(quey, "0.0##") & "м" & enter

            ' e0 is also copied into the shared field qeex, which keeps it after the method
            ' returns.
            qeex = quey

            If Command() = "" And (dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5) Then GoTo pr_5551

            ' Distance to the opposite fibre: 0.64/2.4 ≈ 0.267.
            quNik = (quLx * quLx) / qul

            R1.Text = R1.Text & "Расстояние от центра тяжести контура расчетного сечения" & enter
            R1.Text = R1.Text & "до волокна у противоположного края плиты:" & enter
            R1.Text = R1.Text & "y = Lx*Lx/u = " & VB6.Format(quNik, "0.0##") & "м" & enter

            ' The larger of the two distances is kept for y, here 0.533, which gives the smaller
            ' section modulus.
            If quNik > quy Then quy = quNik
            R1.Text = R1.Text & "В расчет принимаем большее значение y = " & VB6.Format(quy, "0.0##") & "м" & enter

            ' Without bars, control goes to pr_7441, which uses |e0|; the bar branch below uses e0
            ' with its sign.
            If Check3.CheckState <> 1 Then GoTo pr_7441

pr_3221:
            quabw = ""
            ' Kk defaults to 1 and the formula suffix to empty, so the moment term is unscaled
            ' unless Check1 asks for the M/W test.
            qumultiply = 1

            If Check1.CheckState = 1 Then
                R1.Text = R1.Text & "Момент от N c экцентриситетом e0:" & enter
                ' With N = 50 and e0 ≈ 0.033, M ≈ 1.67.
                quw1 = Math.Abs(qun * quey)
                R1.Text = R1.Text & "M = |N*e0| = " & VB6.Format(quw1, "0.0##") & "тм" & enter
                ' W = I/y ≈ 0.1707/0.533 = 0.32, so M/W ≈ 5.2 against 0.5*N/u ≈ 10.4, and the
                ' condition holds with Kk = 1.
                qumu = quIner / quy
                R1.Text = R1.Text & "Момент сопротивления W контура расчетного " & enter
                R1.Text = R1.Text & "поперечного сечения вычисляем по формуле :" & enter
                R1.Text = R1.Text & "W = I/y = " & VB6.Format(qumu, "0.0###########") & "м2" & enter
                R1.Text = R1.Text & "Отношение 0.5*N/u = " & VB6.Format(0.5 * qun / qul, "0.0###########") & "т/м" & enter
                R1.Text = R1.Text & "Значение M/W = " & VB6.Format(quw1 / qumu, "0.0###########") & "т/м" & enter

                If quw1 / qumu <= 0.5 * qun / qul Then
                    R1.Text = R1.Text & "Условие M/W <= 0.5*N/u выполняется" & enter
                    qumultiply = 1
                Else
                    R1.Text = R1.Text & "Условие M/W <= 0.5*N/u не выполняется" & enter
                    R1.Text = R1.Text & "Принимаем корректирующий коэффициент Kk = " & _
                      "(0.5*N/u)/(M/W) = " & VB6.Format(0.5 * qun / qul / (quw1 / qumu), "0.0###########") & enter
                    ' Kk < 1 scales the moment term down so that M/W is brought to 0.5*N/u in the
                    ' capacity formula.
                    qumultiply = 0.5 * qun / qul / (quw1 / qumu)
                    quabw = "*Kk"
                End If
            End If

            ' Concrete capacity with moment: Rbt*h divided by (1/u + e0*y*Kk/I); a larger moment
            ' term lowers it.
            R1.Text = R1.Text & "Fb,ult = Rbt*h/(1/u+e0*y" & quabw & "/I) = " & VB6.Format(qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner), "0.0##") & "т" & enter

            ' The same cap and quarter-cut rules as for the closed contour are applied against
            ' this capacity.
            If quql > qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner) Then

                quql = qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner)
                R1.Text = R1.Text & "При Fsw,ult > Fb,ult принимаем Fsw,ult = Fb,ult = " & VB6.Format(qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner), "0.0##") & "т" & enter

            End If

            If quql < 0.25 * qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner) Then
                quql = 0
                R1.Text = R1.Text & "При Fsw,ult < 0.25*Fb,ult принимаем Fsw,ult = 0" & enter
            End If

            R1.Text = R1.Text & "Выполняем проверку условия 8.90:" & enter
            R1.Text = R1.Text & "N = " & VB6.Format(qun, "0.0##") & " <= Fb,ult+Fsw,ult = " & VB6.Format(qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner) + quql, "0.0##") & "т" & enter

            If Command() = "" And dsys5 <> 5 Then GoTo pr_1142

            ' Pass/fail text compares N with the moment-adjusted concrete capacity plus bar
            ' capacity.
            If qun <= qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner) + quql Then
                R1.Text = R1.Text & "Условие выполняется" & enter
            Else
                R1.Text = R1.Text & "Условие не выполняется" & enter
            End If

            If Command() = "" And (dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2) Then GoTo pr_1142

            ' Concrete-only ratio for the unclosed contour.
            qui3 = qun / (qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner))

            ' Text2 shows the worse of the two contours' concrete-only ratios; when the closed
            ' contour was skipped, qui is still 0, so this ratio is taken.
            If qui3 > qui Then qui = qui3

            Text2.Text = VB6.Format(qui, "0.0##")
            Text2.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
            If qui < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
            If qui > 1.0! Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(255)

            ' Text3 shows only the unclosed-contour ratio including bars, replacing any
            ' closed-contour value written earlier.
            qui = qun / (qurbt * quh0 / (1.0! / qul + quey * quy * qumultiply / quIner) + quql)
            Text3.Text = VB6.Format(qui, "0.0##")
            Text3.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
            If qui < 0.9 Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
            If qui > 1.0! Then Text3.BackColor = System.Drawing.ColorTranslator.FromOle(255)

            ' ris_s runs only after a completed unclosed-contour check; leaving through pr_5551
            ' skips it.
            ris_s()
            Exit Sub
pr_5551:
            Exit Sub

' Bar-free unclosed-contour check; Kk and its suffix are reset in the same way as in the bar
' branch.
pr_7441:
            quabw = ""
            qumultiply = 1
            If Command() = "" And dsys55 <> 5 Then GoTo pr_5551

            If Check1.CheckState = 1 Then
                R1.Text = R1.Text & "Момент от N c экцентриситетом e0:" & enter
                quw1 = Math.Abs(qun * quey)
                R1.Text = R1.Text & "M = |N*e0| = " & VB6.Format(quw1, "0.0##") & "тм" & enter
                qumu = quIner / quy
                R1.Text = R1.Text & "Момент сопротивления W контура расчетного " & enter
                R1.Text = R1.Text & "поперечного сечения вычисляем по формуле :" & enter
                R1.Text = R1.Text & "W = I/y = " & VB6.Format(qumu, "0.0###########") & "м2" & enter
                R1.Text = R1.Text & "Отношение 0.5*N/u = " & VB6.Format(0.5 * qun / qul, "0.0###########") & "т/м" & enter
                R1.Text = R1.Text & "Значение M/W = " & VB6.Format(quw1 / qumu, "0.0###########") & "т/м" & enter

                If quw1 / qumu <= 0.5 * qun / qul Then
                    R1.Text = R1.Text & "Условие M/W <= 0.5*N/u выполняется" & enter
                    qumultiply = 1
                Else
                    R1.Text = R1.Text & "Условие M/W <= 0.5*N/u не выполняется" & enter
                    R1.Text = R1.Text & "Принимаем корректирующий коэффициент Kk = " & _
                      "(0.5*N/u)/(M/W) = " & VB6.Format(0.5 * qun / qul / (quw1 / qumu), "0.0###########") & enter
                    qumultiply = 0.5 * qun / qul / (quw1 / qumu)
                    quabw = "*Kk"
                End If
            End If

            R1.Text = R1.Text & "Выполняем проверку условия :" & enter
            ' Without bars the eccentricity enters as |e0|, so its sign cannot raise the capacity.
            R1.Text = R1.Text & "N = " & VB6.Format(qun, "0.0##") & " <= Rbt*h/(1/u+|e0|*y" & quabw & "/I) = " & _
              VB6.Format(qurbt * quh0 / (1.0! / qul + Math.Abs(quey) * quy * qumultiply / quIner), "0.0##") & "т" & enter

            If qun <= qurbt * quh0 / (1.0! / qul + Math.Abs(quey) * quy * qumultiply / quIner) Then
                R1.Text = R1.Text & "Условие выполняется" & enter
            Else
                R1.Text = R1.Text & "Условие не выполняется" & enter
            End If

            ' As in the bar branch, the larger of the closed and unclosed concrete ratios is kept.
            qui3 = qun / (qurbt * quh0 / (1.0! / qul + Math.Abs(quey) * quy * qumultiply / quIner))
            If qui3 > qui Then qui = qui3
            ' The mode-2 switch between Text2 and Text8 matches the closed-contour concrete
            ' branch.
            If icalu_ <> 2 Then
                Text2.Text = VB6.Format(qui, "0.0##")
                Text2.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
                If qui < 0.9 Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
                If qui > 1.0! Then Text2.BackColor = System.Drawing.ColorTranslator.FromOle(255)
            Else
                Text8.Text = VB6.Format(qui, "0.0##")
                Text8.BackColor = System.Drawing.ColorTranslator.FromOle(65535)
                If qui < 0.9 Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(65280)
                If qui > 1.0! Then Text8.BackColor = System.Drawing.ColorTranslator.FromOle(255)
            End If

            ' Bar-inclusive and mode-2 boxes are blanked because no bar check applies here.
            If icalu_ <> 2 Then

                Text3.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
                Text3.Text = ""
                Text8.BackColor = System.Drawing.ColorTranslator.FromOle(14737632)
                Text8.Text = ""

            End If

            ' Called after the ratios are written, as at the end of the bar branch.
            ris_s()

	End Sub
#End Region
End Class
End Namespace
