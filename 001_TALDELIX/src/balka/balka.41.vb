' Builds parts of a calculation report for a section: its moment of inertia about the centroid,
' the long-term moment and vertical forces, and checks of ishag_1 against tabulated minimums. All
' methods work through shared class fields and text boxes rather than parameters or return values.
' kot = 1 gates the detailed lines appended to Form3.R1, and ktra picks between two wordings of
' those lines. Text5 receives short summary lines whatever kot holds. kot_5 reads qyt, qalf,
' qasprn1 and qasprv1 without setting them, so those must already be computed when it is called.
Imports VB = Microsoft.VisualBasic
Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves the inertia of the reduced section in qired. It takes one of two paths: a symmetric
    ''' case with the centroid at mid-height, or a general case using the precomputed centroid qyt
    ''' and a section shape chosen by the toolbar buttons.
    ''' </summary>
    Private Sub kot_5()
        Dim qtemp As Double
        Dim ss, ss1 As String

        ' The symmetric path runs when kwall1 = 1, or when the command line starts with "svaya"
        ' and kcom < 3. In both cases qdsvn must also be nonzero. Any other combination falls to
        ' the general path below.
        If (kwall1 = 1 Or (VB.Left(Command(), 5) = "svaya" And kcom < 3)) And Not (qdsvn = 0) Then
            ' qh is read here but is only assigned in the Else branch, so it must already hold the
            ' height in cm from an earlier step.
            qyt1 = qh / 2

            If kot = 1 Then
                Form3.R1.Text = Form3.R1.Text + "При симметричном армировании Yt1 = h/2 = " + VB.Format(qyt1, "0.0##") + "см" + vbCrLf
            End If

            Text5.Text = Text5.Text + "Yt1 = " + VB.Format(qyt1, "0.0##") + "см" + vbCrLf


            ' Height and width are multiplied by 100 to give cm, and h^3 * 10^6 equals (100h)^3.
            ' For example, Text1(1) = 0.3 and Text1(0) = 0.5 give 30 * 125000 / 12 = 312500 for
            ' the concrete term.
            If kfw = 9960 Or kkonzs = 0 Then
                qired = Val(Text1(1).Text) * 100 * Val(Text1(0).Text) ^ 3 * 10 ^ 6 / 12 + qalf * qasprn1 * (qyt1 - Val(Text1(20).Text)) ^ 2 + qalf * qasprv1 * (Val(Text1(0).Text) * 100 - qyt1 - Val(Text1(25).Text)) ^ 2

            End If

            ' When kfw = 9960 and kkonzs = 1, the block above has also run. This assignment
            ' overwrites its result, with the Text1(20) and Text1(25) offsets swapped between the
            ' lower and upper steel terms.
            If kfw = 9960 And kkonzs = 1 Then
                qired = Val(Text1(1).Text) * 100 * Val(Text1(0).Text) ^ 3 * 10 ^ 6 / 12 + qalf * qasprn1 * (qyt1 - Val(Text1(25).Text)) ^ 2 + qalf * qasprv1 * (Val(Text1(0).Text) * 100 - qyt1 - Val(Text1(20).Text)) ^ 2

            End If

            ' ktra = 0 and ktra = 1 only change the formula heading and whether the As' term
            ' appears in the printed text. The value of qired is the same for both.
            If kot = 1 And ktra = 0 Then
                Form3.R1.Text = Form3.R1.Text + "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" + vbCrLf

            End If

            If kot = 1 And ktra = 1 Then
                Form3.R1.Text = Form3.R1.Text + "Момент инерции приведенного сечения относительно его центра тяжести (формула 6.50 СП 295.1325800.2017):" + vbCrLf

            End If

            If kot = 1 And ktra = 0 Then
                Form3.R1.Text = Form3.R1.Text + "Ired = b*h*h*h/12+A*As*(Yt1-а)^2+A*As'*(h-Yt1-a')^2 =" + VB.Format(qired, "0.0##") + "см4" + vbCrLf
            End If

            If kot = 1 And ktra = 1 Then
                Form3.R1.Text = Form3.R1.Text + "Ired = b*h*h*h/12+A*As*(Yt1-а)^2 =" + VB.Format(qired, "0.0##") + "см4" + vbCrLf
            End If

        Else

            ' Converts the height to cm; the shape formulas below read qh.
            qh = Val(Text1(0).Text) * 100

            ' kkonzs = 0 uses Text1(20) as the lower steel offset and Text1(25) as the upper. kfw
            ' = 9960 with kkonzs = 1 swaps them, in the same way as the symmetric path does.
            If kkonzs = 0 Then ss = Text1(20).Text : ss1 = Text1(25).Text
            If kfw = 9960 And kkonzs = 1 Then ss = Text1(25).Text : ss1 = Text1(20).Text

            ' qyt is printed and used here but not computed in this method.
            If kot = 1 Then
                Form3.R1.Text = Form3.R1.Text + "Yt = Sred/Ared = " + VB.Format(qyt, "0.0##") + "см" + vbCrLf
            End If

            If kot = 1 And ktra = 0 Then
                Form3.R1.Text = Form3.R1.Text + "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" + vbCrLf

            End If

            If kot = 1 And ktra = 1 Then
                Form3.R1.Text = Form3.R1.Text + "Момент инерции приведенного сечения относительно его центра тяжести (формула 6.50 СП 295.1325800.2017):" + vbCrLf

            End If


            ' Holds the steel contribution, area times alpha times squared distance from qyt,
            ' once. Each of the shape options below adds it to its concrete terms.
            qtemp = qalf * qasprn1 * (qyt - Val(ss)) ^ 2 + qalf * qasprv1 * (Val(Text1(0).Text) * 100 - qyt - Val(ss1)) ^ 2

            ' Solid rectangle, using the same metre-to-cm conversion as the symmetric path. The
            ' buttons are tested independently, so if several are checked, the last matching block
            ' sets qired.
            If (_Toolbar4_Button1.Checked) Then
                qired = Val(Text1(1).Text) * 100 * Val(Text1(0).Text) ^ 3 * 10 ^ 6 / 12 + qtemp
                If kot = 1 And ktra = 0 Then
                    Form3.R1.Text = Form3.R1.Text + "Ired = b*h*h*h/12+A*As*(Yt-а)^2+A*As'*(h-Yt-a')^2 =" + VB.Format(qired, "0.0##") + "см4" + vbCrLf
                End If

                If kot = 1 And ktra = 1 Then
                    Form3.R1.Text = Form3.R1.Text + "Ired = b*h*h*h/12+A*As*(Yt-а)^2 =" + VB.Format(qired, "0.0##") + "см4" + vbCrLf
                End If

            End If

            If (_Toolbar4_Button2.Checked) Then
                ' Three stacked rectangles, each taken as its own inertia plus area times the
                ' squared distance from its centre to qyt. The jh1 block is centred at jh1/2, the
                ' jh0 block at jh1 + jh0/2, and the jhf block at qh - jhf/2. Math.Abs does not
                ' change the squared result.
                qired = jb * jh1 ^ 3 / 12 + qb * jh0 ^ 3 / 12 + jb_ * jhf ^ 3 / 12 + jb * jh1 * (qyt - jh1 / 2) ^ 2 + qb * jh0 * (Math.Abs(qyt - jh1 - jh0 / 2)) ^ 2 + jb_ * jhf * (qh - qyt - jhf / 2) ^ 2 + qtemp
                If kot = 1 And ktra = 0 Then
                    Form3.R1.Text = Form3.R1.Text + "Ired = b1*h1^3/12+b*h0^3/12+bf*hf^3/12+b1*h1*(Yt-h1/2)^2+b*h0*|Yt-h1-h0/2|^2+bf*hf*(h-Yt-hf/2)^2+A*As*(Yt-а)^2+A*As'*(h-Yt-a')^2 = " + VB.Format(qired, "0.0##") + "см4" + vbCrLf
                End If

                If kot = 1 And ktra = 1 Then
                    Form3.R1.Text = Form3.R1.Text + "Ired = b1*h1^3/12+b*h0^3/12+bf*hf^3/12+b1*h1*(Yt-h1/2)^2+b*h0*|Yt-h1-h0/2|^2+bf*hf*(h-Yt-hf/2)^2+A*As*(Yt-а)^2 = " + VB.Format(qired, "0.0##") + "см4" + vbCrLf
                End If

            End If

            If (_Toolbar4_Button3.Checked) Then

                ' Two rectangles: a jh0-high block from the same edge that qyt is measured from,
                ' and a jhf-high block ending at the far edge qh.
                qired = qb * jh0 ^ 3 / 12 + jb_ * jhf ^ 3 / 12 + qb * jh0 * (Math.Abs(qyt - jh0 / 2)) ^ 2 + jb_ * jhf * (qh - qyt - jhf / 2) ^ 2 + qtemp
                If kot = 1 And ktra = 0 Then
                    Form3.R1.Text = Form3.R1.Text + "Ired = b*h0^3/12+bf*hf^3/12+b*h0*|Yt-h0/2|^2+bf*hf*(h-Yt-hf/2)^2+A*As*(Yt-а)^2+A*As'*(h-Yt-a')^2 = " + VB.Format(qired, "0.0##") + "см4" + vbCrLf
                End If

                If kot = 1 And ktra = 1 Then
                    Form3.R1.Text = Form3.R1.Text + "Ired = b*h0^3/12+bf*hf^3/12+b*h0*|Yt-h0/2|^2+bf*hf*(h-Yt-hf/2)^2+A*As*(Yt-а)^2 = " + VB.Format(qired, "0.0##") + "см4" + vbCrLf
                End If

            End If

            If (_Toolbar4_Button4.Checked) Then
                ' The lower block is qh - jh0 high and the jh0 block sits above it up to qh. For
                ' example, qh = 60 and jh0 = 40 give a 20 cm block centred at 10 and a 40 cm block
                ' centred at 40.
                qired = jb * (qh - jh0) ^ 3 / 12 + qb * jh0 ^ 3 / 12 + jb * (qh - jh0) * (qyt - (qh - jh0) / 2) ^ 2 + qb * jh0 * (Math.Abs(qyt - (qh - jh0) - jh0 / 2)) ^ 2 + qtemp
                If kot = 1 And ktra = 0 Then
                    Form3.R1.Text = Form3.R1.Text + "Ired = b1*(h-h0)^3/12+b*h0^3/12+b1*(h-h0)*(Yt-(h-h0)/2)^2+b*h0*|Yt-(h-h0)-h0/2|^2+A*As*(Yt-а)^2+A*As'*(h-Yt-a')^2 = " + VB.Format(qired, "0.0##") + "см4" + vbCrLf
                End If

                If kot = 1 And ktra = 1 Then
                    Form3.R1.Text = Form3.R1.Text + "Ired = b1*(h-h0)^3/12+b*h0^3/12+b1*(h-h0)*(Yt-(h-h0)/2)^2+b*h0*|Yt-(h-h0)-h0/2|^2+A*As*(Yt-а)^2 = " + VB.Format(qired, "0.0##") + "см4" + vbCrLf
                End If

            End If


        End If

    End Sub

    ''' <summary>
    ''' Reports the long-term moment and, for the wall or "svaya" case, the vertical forces. Each
    ''' value is divided by the number in kprklkf1.
    ''' </summary>
    Private Sub kot_6()


        ' A negative qrmmaxcrc3 is clamped so it cannot increase the moment. For example, qm =
        ' 50000 and qrmmaxcrc3 = -100 give Ml = 50000 / kprklkf1, which is 43478.261 when kprklkf1
        ' is 1.15.
        If qrmmaxcrc3 < 0 Then qrmmaxcrc3 = 0
        If kot = 1 Then
            Form3.R1.Text = Form3.R1.Text + "Значение момента от действия нормативных продолжительных и постоянных нагрузок Ml = " + VB.Format((qm - qrmmaxcrc3) / Val(kprklkf1.Text), "0.0##") + "кг*см" + vbCrLf
        End If


        ' Tests the undivided difference. Appending the note is the only action taken; no field is
        ' changed and nothing is returned.
        If kot = 1 And qm - qrmmaxcrc3 <= 0 Then
            Form3.R1.Text = Form3.R1.Text + " Ml <= 0 - расчет не производим" + vbCrLf

        End If

        ' Written to Text5 even when kot is not 1, so the summary always carries Ml.
        Text5.Text = Text5.Text + "Ml = " + VB.Format((qm - qrmmaxcrc3) / Val(kprklkf1.Text), "0.0##") + "кг*см" + vbCrLf

        ' Same case test as the symmetric branch of kot_5, but without the qdsvn <> 0 condition.
        ' Nl scales the total qdsvn by qkdsvn, while Nn uses qdsvn alone.
        If kot = 1 And (kwall1 = 1 Or (VB.Left(Command(), 5) = "svaya" And kcom < 3)) Then

            Form3.R1.Text = Form3.R1.Text + "Значение вертикальной силы от действия нормативных продолжительных и постоянных нагрузок Nl = " + VB.Format(qdsvn * qkdsvn / Val(kprklkf1.Text), "0.0##") + "кг" + vbCrLf

            Form3.R1.Text = Form3.R1.Text + "Значение вертикальной силы от действия всех нормативных нагрузок Nn = " + VB.Format(qdsvn / Val(kprklkf1.Text), "0.0##") + "кг" + vbCrLf + vbCrLf

        End If

    End Sub
    ''' <summary>
    ''' When ishag_1 is below the minimum listed for the current k1_1 (1 to 16), resets ishag_1 and
    ''' ikolst_1 to 0 and records the label in s1_proc1. Any other k1_1 leaves everything unchanged.
    ''' </summary>
    Private Sub proc1()

        ' For k1_1 = 1 the minimum also depends on the number parsed from the first three
        ' characters of Text2. Val stops at the first non-numeric character, so "6x" gives 6, and
        ' a value other than 5 or 6 matches neither line.
        If k1_1 = 1 And ishag_1 < 10 And Val(VB.Left(Text2.Text, 3)) = 5 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 1 And ishag_1 < 12 And Val(VB.Left(Text2.Text, 3)) = 6 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        ' Each line tests a different k1_1, so at most one reset can happen per call, even though
        ' the reset leaves ishag_1 at 0.
        If k1_1 = 2 And ishag_1 < 14 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 3 And ishag_1 < 16 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 4 And ishag_1 < 18 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 5 And ishag_1 < 20 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 6 And ishag_1 < 24 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 7 And ishag_1 < 28 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 8 And ishag_1 < 32 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 9 And ishag_1 < 36 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 10 And ishag_1 < 40 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 11 And ishag_1 < 44 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 12 And ishag_1 < 50 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 13 And ishag_1 < 56 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 14 And ishag_1 < 64 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 15 And ishag_1 < 72 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"
        If k1_1 = 16 And ishag_1 < 80 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 2d"


    End Sub
    ''' <summary>
    ''' Same structure as proc1, but every minimum is exactly half of proc1's, for example 20
    ''' instead of 40 for k1_1 = 10.
    ''' </summary>
    Private Sub proc2()

        If k1_1 = 1 And ishag_1 < 5 And Val(VB.Left(Text2.Text, 3)) = 5 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 1 And ishag_1 < 6 And Val(VB.Left(Text2.Text, 3)) = 6 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 2 And ishag_1 < 7 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 3 And ishag_1 < 8 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 4 And ishag_1 < 9 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 5 And ishag_1 < 10 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 6 And ishag_1 < 12 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 7 And ishag_1 < 14 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 8 And ishag_1 < 16 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 9 And ishag_1 < 18 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 10 And ishag_1 < 20 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 11 And ishag_1 < 22 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 12 And ishag_1 < 25 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 13 And ishag_1 < 28 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 14 And ishag_1 < 32 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 15 And ishag_1 < 36 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"
        If k1_1 = 16 And ishag_1 < 40 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< d"

    End Sub

    ''' <summary>
    ''' Uses proc2's minimums shifted up by imd. For example, imd = 25 and k1_1 = 4 give a limit of
    ''' 34: ishag_1 = 30 is reset, while 34 is kept.
    ''' </summary>
    Private Sub proc3()

        If k1_1 = 1 And ishag_1 < imd + 5 And Val(VB.Left(Text2.Text, 3)) = 5 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 1 And ishag_1 < imd + 6 And Val(VB.Left(Text2.Text, 3)) = 6 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 2 And ishag_1 < imd + 7 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 3 And ishag_1 < imd + 8 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 4 And ishag_1 < imd + 9 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 5 And ishag_1 < imd + 10 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 6 And ishag_1 < imd + 12 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 7 And ishag_1 < imd + 14 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 8 And ishag_1 < imd + 16 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 9 And ishag_1 < imd + 18 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 10 And ishag_1 < imd + 20 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 11 And ishag_1 < imd + 22 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 12 And ishag_1 < imd + 25 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 13 And ishag_1 < imd + 28 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 14 And ishag_1 < imd + 32 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 15 And ishag_1 < imd + 36 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"
        If k1_1 = 16 And ishag_1 < imd + 40 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 25+d"

    End Sub

    ''' <summary>
    ''' The thresholds are identical to proc3's, including the imd shift. Only the label stored in
    ''' s1_proc1 differs.
    ''' </summary>
    Private Sub proc4()

        If k1_1 = 1 And ishag_1 < imd + 5 And Val(VB.Left(Text2.Text, 3)) = 5 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 1 And ishag_1 < imd + 6 And Val(VB.Left(Text2.Text, 3)) = 6 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 2 And ishag_1 < imd + 7 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 3 And ishag_1 < imd + 8 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 4 And ishag_1 < imd + 9 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 5 And ishag_1 < imd + 10 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 6 And ishag_1 < imd + 12 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 7 And ishag_1 < imd + 14 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 8 And ishag_1 < imd + 16 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 9 And ishag_1 < imd + 18 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 10 And ishag_1 < imd + 20 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 11 And ishag_1 < imd + 22 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 12 And ishag_1 < imd + 25 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 13 And ishag_1 < imd + 28 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 14 And ishag_1 < imd + 32 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 15 And ishag_1 < imd + 36 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"
        If k1_1 = 16 And ishag_1 < imd + 40 Then ishag_1 = 0 : ikolst_1 = 0 : s1_proc1 = "< 30+d"


    End Sub

End Class
End Namespace
