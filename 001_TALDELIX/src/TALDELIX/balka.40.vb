' Designs reinforcement for a beam section against both its support moment (qrmmax1) and its span
' moment (qrmmax3), then checks shear, using the form's own click handlers as the calculation
' engine. The moment with the larger absolute value is run first through cmdrasch_Click. Before
' the second run, obmen and the inline three-way swaps of qrdv/qrkv/qrshv1 with qrdn/qrkn/qrshn1
' exchange the two faces, and afterwards they exchange them back. Across runs, Text8(0) and
' Text8(1) keep the larger utilization, and each face keeps the set with the larger
' diameter-times-count product. Labels dr1 and dr2 repeat the runs when the tested readouts turn
' red, and most paths end at dr9, which restores the checkbox and text state saved on entry and
' redraws.
Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form
    Private Sub modras()
        Dim aa As Int16
        Dim cc As String, ddd As Int16, ee As String
        Dim oo, pp, zz As String
        Dim s4, s5, s7, s28 As String
        Dim qm1, qrtqsv1 As Double
        ' MsgBox only shows the message, so the calculation carries on whether or not b_otchet is
        ' set.
        If Not b_otchet Then MsgBox("Критическая ошибка", MsgBoxStyle.Critical, "Критическое сообщение")
        ' qr_div keeps the entry value of qrmmaxcrc3, and dr2 writes it back, so every repeated
        ' pass starts from the same value.
        Dim qr_div As Double = qrmmaxcrc3
        Dim as3 As String = shh.Text
        ' Converting the Boolean Checked value to Int16 gives -1 for True and 0 for False, which
        ' is why later tests compare i51 and i105 with -1; dr9 and dod convert them back to
        ' restore the checkboxes.
        Dim i51 As Int16 = mnvrprt.Checked
        i105 = mn_progib(0).Checked
        ' Any runtime error here or in a called handler jumps to dod, which writes back the
        ' settings saved above and the replaced field texts before showing the message.
        On Error GoTo dod
        ' kpaptr1 stays 1 for the whole routine and is cleared at dr9.
        kpaptr = 0
        kpaptr1 = 1
        ' Command1_Click runs only when Text1(26) is hidden, before any field text is read.
        If Text1(26).Visible = False Then Command1_Click(Command1, New System.EventArgs())
        oo = Text1(17).Text
        pp = Text1(16).Text
        zz = Text1(26).Text
        Dim as1 As String = Text1(27).Text
        Dim as2 As String = Text1(28).Text

' dr1 starts a full pass and is re-entered from the end of the moment section when the
' Text23–Text25 readouts fail under the same test used for the dr2 loop.
dr1:
        qmmx = 0 : qmmx1 = 0 : qmmx11 = 0
        ' The neutral background is OLE 14737632 (&HE0E0E0); throughout, an OLE value of 255 on
        ' Text5 (red) marks a failed calculation and sends control to dr9.
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        dfr.Checked = True

        efr.Checked = True
        Text5.Text = ""
        ' krnss is 1 only while this routine runs; dr9 sets it back to 0.
        krnss = 1
        efr.Checked = False
        ' Both options are cleared for the first run and, when set at entry, are switched on again
        ' only for particular runs below; dr9 restores the entry state.
        mnvrprt.Checked = False
        mn_progib(0).Checked = False

        Dim s051 As String
        Dim s052 As System.Drawing.Color
        Dim s053 As String
        Dim s054 As System.Drawing.Color
' dr2 re-runs the first moment calculation; the jump back clears Text5 and resets Form3.R1 to
' sfrm3 so the log is not duplicated.
dr2:
        qrmmaxcrc3 = qr_div
        ' Ties go to the support moment: for qrmmax1 = -5000 and qrmmax3 = 3000, 5000 >= 3000, so
        ' the support moment is designed first and the span moment second.
        If Math.Abs(qrmmax1) >= qrmmax3 Then
            Text1(17).Text = Format$(Math.Abs(qrmmax1), "0") 'момент на опоре
            cc = Val(Text1(17).Text)
            ' The ratio uses qrmmaxcrc3 for the support moment; for qrmmaxcrc3 = 2500 and a moment
            ' of 5000 it gives "0.5".
            Text1(28).Text = Format$(qrmmaxcrc3 / Val(Text1(17).Text), "0.0##")
            ' A ratio that formats to zero is replaced by a tiny positive value, so the field
            ' never holds zero.
            If Val(Text1(28).Text) = 0 Then Text1(28).Text = "0.00000001"
            ' When the checkbox was on at entry, the support moment and its ratio are kept in qm1
            ' and s28 for the rastre rerun near the end.
            If i51 = -1 Then
                qm1 = Format$(Math.Abs(qrmmax1), "0")
                s28 = Text1(28).Text
            End If

            ' kot = 1 mirrors the log into Form3.R1, while Text5 always receives it; the same
            ' pattern repeats for every log line below.
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "***Выполняем расчет на опорный момент" + smx1 + " ***" + vbNewLine
            Text5.Text = Text5.Text + vbNewLine + "***Выполняем расчет на опорный момент" + smx1 + " ***" + vbNewLine
            krpsh = 1
            ' obmen runs only before a support-moment run, not before a span-moment run.
            Call obmen()

        Else
            Text1(17).Text = Format$(qrmmax3, "0")
            ' The span moment uses qrmmaxcrc4 in place of qrmmaxcrc3.
            Text1(28).Text = Format$(qrmmaxcrc4 / Val(Text1(17).Text), "0.0##")
            If Val(Text1(28).Text) = 0 Then Text1(28).Text = "0.00000001"
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "***Выполняем расчет на пролетный момент" + smx2 + " ***" + vbNewLine
            Text5.Text = Text5.Text + vbNewLine + "***Выполняем расчет на пролетный момент" + smx2 + " ***" + vbNewLine

        End If
        ' kchzs stays 1 for the routine and is cleared at dr9; qrx10 receives qrx on the early
        ' exits and is written back to qrx at dr9 unless Text5 is red.
        kchzs = 1
        qrx10 = 0
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Расчетный момент М=" + Text1(17).Text + "кг*см" + vbNewLine
        ' In a one-line If, everything after Then, including the second If, runs only when the
        ' first condition holds, so mn_progib(0) is checked only when one moment is zero and both
        ' entry options were on.
        If (qrmmax1 = 0 Or qrmmax3 = 0) And i51 = -1 Then mnvrprt.Checked = True : If i105 = -1 Then mn_progib(0).Checked = True
        Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        ' The first run's readouts and colors are kept so the larger of the two runs can be chosen
        ' afterwards.
        s051 = Text8(1).Text
        s052 = Text8(1).BackColor
        s053 = Text8(0).Text
        s054 = Text8(0).BackColor
        If (TextBox38.Text = "4" Or TextBox38.Text = "5") And pole.Combo33.SelectedIndex = 0 Then
            If Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&) Then _
               MsgBox("Внимание! По расчету необходима установка нижней сетки!", MsgBoxStyle.Critical, "Верхняя сетка")
        End If
        ' Because And binds tighter than Or, hrthdcd qualifies only the Text25 test, not the
        ' Text23 or Text24 tests.
        If (qrmmax1 = 0 Or qrmmax3 = 0) And i51 = -1 And (System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text24.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text25.BackColor) = 255 And hrthdcd.Checked = True) And ((System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 And kpod = 0) Or (itext5 = 0 And kpod = 1)) And ergr.Checked = True Then
            Text5.Text = ""
            Form3.R1.Text = sfrm3
            GoTo dr2
        End If
        krpsh = 0
        ' With no support moment, the second run is skipped and control goes straight to the shear
        ' check.
        If qrmmax1 = 0 Then qrx10 = qrx : GoTo dr5
        ' On a red result, obmen is repeated only when the support-moment run came first, because
        ' only that run was preceded by obmen.
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then
            If Math.Abs(qrmmax1) >= qrmmax3 Then Call obmen()
            GoTo dr9
        End If

        If qrmmax3 = 0 Then
            ' A three-way swap through q exchanges each pair, for example qrdv = 1.6 and qrdn =
            ' 1.2 become 1.2 and 1.6; the trailing If sets qrx10 only when the bottom count is
            ' zero and otherwise zeroes qrx.
            Call obmen() : q = qrdv : qrdv = qrdn : qrdn = q : q = qrkv : qrkv = qrkn : qrkn = q : q = qrshv1 : qrshv1 = qrshn1 : qrshn1 = q : If qrkn = 0 Then qrx10 = qrx Else qrx = 0
            If qrkn = 0 Then ktipr = 2
            GoTo dr5

        End If
        mnvrprt.Checked = False
        ' The Text3/Text4/Text6 values read after Command3_Click and after Command5_Click form two
        ' groups; the same click is issued again before each group is written back, so the two
        ' must not be mixed.
        Command3_Click(Command3, New System.EventArgs())
        Dim s57 As String = Text3.Text
        Dim s6 As String = Text4.Text
        Dim s60 As String = Text6.Text
        Command5_Click(Command5, New System.EventArgs())
        Dim s1 As String = Text3.Text
        Dim s2 As String = Text4.Text
        Dim s3 As String = Text6.Text
        Dim ss15 As Int16 = kchs
        Dim sss15 As Int16 = kchr

        ' These are the first run's per-face results, used by dr3 to choose between the runs.
        Dim qrdv1 As Double = qrdv
        Dim qrkv1 As Double = qrkv
        Dim qrshv11 As Double = qrshv1

        Dim qrdn1 As Double = qrdn
        Dim qrkn1 As Double = qrkn
        Dim qrshn11 As Double = qrshn1

        ' The second run takes whichever moment the first run did not.
        If Math.Abs(qrmmax1) >= qrmmax3 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "***Выполняем расчет на пролетный момент" + smx2 + " ***" + vbNewLine
            Text5.Text = Text5.Text + vbNewLine + "***Выполняем расчет на пролетный момент" + smx2 + " ***" + vbNewLine

            Text1(17).Text = Format$(qrmmax3, "0")
            Text1(28).Text = Format$(qrmmaxcrc4 / Val(Text1(17).Text), "0.0##")
            If Val(Text1(28).Text) = 0 Then Text1(28).Text = "0.00000001"
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "***Выполняем расчет на опорный момент" + smx1 + " ***" + vbNewLine
            Text5.Text = Text5.Text + vbNewLine + "***Выполняем расчет на опорный момент" + smx1 + " ***" + vbNewLine

            Text1(17).Text = Format$(Math.Abs(qrmmax1), "0") 'момент на опоре
            Text1(28).Text = Format$(qrmmaxcrc3 / Val(Text1(17).Text), "0.0##")
            If Val(Text1(28).Text) = 0 Then Text1(28).Text = "0.00000001"

            krpsh = 1
        End If
        s80 = Text8(0).Text : s81 = Text8(1).Text
        ' This drops the three-character prefix, so "Ma:0.85" becomes "0.85", the form written at
        ' the end of the moment section.
        s80 = Microsoft.VisualBasic.Right(s80, Len(s80) - 3) : s81 = Microsoft.VisualBasic.Right(s81, Len(s81) - 3)
        sarz = ""
        ' sarz = "yes" marks that krst, ksst, shp1 and shp hold temporary first-run values; dr4 or
        ' dod put the saved texts back and clear the flag.
        If arz.Checked And Val(ksst.Text) = 0 And ergr.Checked = True Then
            sarz = "yes"
            sarz1 = krst.Text : sarz2 = ksst.Text : sarz3 = shp1.Text : sarz4 = shp.Text
            shp1.Text = Format$(qrshn1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
            shp.Text = Format$(qrshn1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
            ksst.Text = Format$(qrkn, "0") & " - Количество верхних стержней (0-произвольно)"
            krst.Text = Format$(qrkn, "0") & " - Количество нижних стержней (0-произвольно)"
        End If
        ' When ergr is checked, kchs and kchr are set to -1 before obmen runs; obmen runs in
        ' either case.
        If ergr.Checked Then kchs = -1 : kchr = -1 : Call obmen() Else Call obmen()
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Расчетный момент М = " + Text1(17).Text + "кг*см" + vbNewLine
        If TextBox38.Text = "4" Or TextBox38.Text = "5" Then If b_podst_bez_verhn_setki Then Call ergr_Click(ergr, New System.EventArgs())
        Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        ' The readout whose text8_read value is larger is kept along with its color, so a
        ' first-run "Mb:1.05" in red survives a second-run "Mb:0.80".
        If text8_read(s051) > text8_read(Text8(1).Text) Then Text8(1).Text = s051 : Text8(1).BackColor = s052 Else s051 = Text8(1).Text : s052 = Text8(1).BackColor

        If text8_read(s053) > text8_read(Text8(0).Text) Then Text8(0).Text = s053 : Text8(0).BackColor = s054 Else s053 = Text8(0).Text : s054 = Text8(0).BackColor

        If TextBox38.Text = "4" Or TextBox38.Text = "5" Then
            ' Every call after Then depends on b_podst_bez_verhn_setki; i_podst_bez_verhn_setki =
            ' 1 later makes the span branch clear qrdv and qrkv.
            If b_podst_bez_verhn_setki Then Call errtg_Click(errtg, New System.EventArgs()) : Call Command3_Click(Command3, New System.EventArgs()) : Call voss() : i_podst_bez_verhn_setki = 1
            If Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&) And pole.Combo22.SelectedIndex = 0 Then _
                MsgBox("Внимание! По расчету необходима установка верхней сетки!", MsgBoxStyle.Critical, "Верхняя сетка")
        End If
        krpsh = 0
        ' For types 4 and 5 with index 0 in both combos, the per-face comparison is skipped.
        If (TextBox38.Text = "4" Or TextBox38.Text = "5") And pole.Combo22.SelectedIndex = 0 And pole.Combo33.SelectedIndex = 0 Then GoTo dr4
dr3:
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo dr4
        ' If the second run's top product is smaller than the first run's bottom product, for
        ' example 1.2×2 = 2.4 < 1.4×3 = 4.2, the first-run set (1.4, 3) becomes the top, and its
        ' Text3/4/6 group is written back. kop3 is 1 only while Option3 is checked.
        If qrdv * qrkv < qrdn1 * qrkn1 Then sys9 = sys8 : Call Command5_Click(Command5, New System.EventArgs()) : Text3.Text = s57 : Text4.Text = s6 : Text6.Text = s60 : kchs = sss15 : qrdv = qrdn1 : qrkv = qrkn1 : qrshv1 = qrshn11 : Option6.Checked = True : kop3 = 1 : Option3(kchs).Checked = True : kop3 = 0
        ' This is the mirror of the previous step: a bottom set smaller than the first run's top
        ' set takes the first run's top set.
        If qrdn * qrkn < qrdv1 * qrkv1 Then Call Command3_Click(Command3, New System.EventArgs()) : Text3.Text = s1 : Text4.Text = s2 : Text6.Text = s3 : kchr = ss15 : qrdn = qrdv1 : qrkn = qrkv1 : qrshn1 = qrshv11 : Option6.Checked = True : kop3 = 1 : Option3(kchr).Checked = True : kop3 = 0
dr4:

        If Math.Abs(qrmmax1) >= qrmmax3 Then
            ' In this branch the saved texts go back crossed: krst from sarz2, ksst from sarz1,
            ' shp1 from sarz4 and shp from sarz3.
            If sarz <> "" Then krst.Text = sarz2 : ksst.Text = sarz1 : shp1.Text = sarz4 : shp.Text = sarz3 : sarz = ""
        Else

            ' When the span moment governed, obmen and the swaps return the faces to their
            ' orientation before the support run.
            Call obmen() : q = qrdv : qrdv = qrdn : qrdn = q : q = qrkv : qrkv = qrkn : qrkn = q : q = qrshv1 : qrshv1 = qrshn1 : qrshn1 = q
            If sarz <> "" Then krst.Text = sarz1 : ksst.Text = sarz2 : shp1.Text = sarz3 : shp.Text = sarz4 : sarz = ""
        End If

        If (TextBox38.Text = "4" Or TextBox38.Text = "5") And pole.Combo22.SelectedIndex = 0 And pole.Combo33.SelectedIndex = 0 Then GoTo dr9
        If i51 = -1 Then qmmx = qm : qmmx1 = qm : qmmx11 = Val(Text1(28).Text)
        If kot = 1 And qrkv <> 0 Then Form3.R1.Text = Form3.R1.Text + "Окончательно принимаем верхнюю арматуру диаметром: " + Format$(qrdv * 10, "0") + "мм - " + Format$(qrkv, "0") + "шт." + vbNewLine
        If kot = 1 And qrkn <> 0 Then Form3.R1.Text = Form3.R1.Text + "Окончательно принимаем нижнюю арматуру диаметром: " + Format$(qrdn * 10, "0") + "мм - " + Format$(qrkn, "0") + "шт." + vbNewLine
        ' Val reads only a dot as the decimal separator, so Val("0,85") is 0; the comma is
        ' replaced to give "0.85".
        aa = InStr(1, s80, ",", CompareMethod.Text) : If aa > 0 Then s80 = Microsoft.VisualBasic.Left(s80, aa - 1) & "." & Microsoft.VisualBasic.Right(s80, Len(s80) - aa)
        cc = Text8(0).Text
        aa = InStr(1, cc, ",", CompareMethod.Text) : If aa > 0 Then cc = Microsoft.VisualBasic.Left(cc, aa - 1) & "." & Microsoft.VisualBasic.Right(cc, Len(cc) - aa)
        cc = Microsoft.VisualBasic.Right(cc, Len(cc) - 3)
        ' The larger of the two runs' values is kept.
        If Val(s80) > Val(cc) Then cc = s80
        ' The color bands are: at most 0.9 green, above 0.9 up to 1 yellow, and above 1 red; for
        ' example, 0.95 shows yellow.
        If Val(cc) <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
        If Val(cc) > 0.9 And Val(cc) <= 1 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
        If Val(cc) > 1 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        Text8(0).Text = "Ma:" + Format$(Val(cc), "0.00")

        aa = InStr(1, s81, ",", CompareMethod.Text) : If aa > 0 Then s81 = Microsoft.VisualBasic.Left(s81, aa - 1) & "." & Microsoft.VisualBasic.Right(s81, Len(s81) - aa)
        cc = Text8(1).Text
        aa = InStr(1, cc, ",", CompareMethod.Text) : If aa > 0 Then cc = Microsoft.VisualBasic.Left(cc, aa - 1) & "." & Microsoft.VisualBasic.Right(cc, Len(cc) - aa)
        cc = Microsoft.VisualBasic.Right(cc, Len(cc) - 3)
        If Val(s81) > Val(cc) Then cc = s81
        If Val(cc) <= 0.9 Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
        If Val(cc) > 0.9 And Val(cc) <= 1 Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF&)
        If Val(cc) > 1 Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
        Text8(1).Text = "Mb:" + Format$(Val(cc), "0.00")

        ' The final strength check runs only when both faces have bars and no run has failed.
        If qrkn > 0 And qrkv > 0 And System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 Then
dr45:
            If Math.Abs(qrmmax1) >= qrmmax3 Then
                Text1(17).Text = Format$(Math.Abs(qrmmax1), "0") 'момент на опоре
                Text1(28).Text = Format$(qrmmaxcrc3 / Val(Text1(17).Text), "0.0##")
                If Val(Text1(28).Text) = 0 Then Text1(28).Text = "0.00000001"
                Call Command5_Click(Command5, New System.EventArgs())
                s57 = Text3.Text
                s6 = Text4.Text
                s60 = Text6.Text

                Call Command3_Click(Command3, New System.EventArgs())
                s4 = Text3.Text
                s5 = Text4.Text
                s7 = Text6.Text

                ss15 = kchs
                sss15 = kchr

                sarz1 = krst.Text : sarz2 = ksst.Text : sarz3 = shp1.Text : sarz4 = shp.Text
                ' Counts and spacings are written crosswise and kchs and kchr are exchanged, so
                ' the combined check sees the faces in the support-run orientation.
                krst.Text = Str(qrkv) : ksst.Text = Str(qrkn) : shp1.Text = Str(qrshn1) : shp.Text = Str(qrshv1)
                kchs = sss15 : kchr = ss15
                ' TextBox39 serves as the temporary holder for swapping Text1(20) and Text1(25);
                ' the restoration block repeats the swap to undo it.
                TextBox39.Text = Text1(20).Text : Text1(20).Text = Text1(25).Text : Text1(25).Text = TextBox39.Text

            Else
                ss15 = kchs
                sss15 = kchr
                krst.Text = Str(qrkn) : ksst.Text = Str(qrkv) : shp1.Text = Str(qrshv1) : shp.Text = Str(qrshn1)
                Text1(17).Text = Format$(qrmmax3, "0")
                Text1(28).Text = Format$(qrmmaxcrc4 / Val(Text1(17).Text), "0.0##")
                If Val(Text1(28).Text) = 0 Then Text1(28).Text = "0.00000001"
                ' qmmx1 changes sign only when the span moment governs.
                qmmx1 = -qmmx1
                If i_podst_bez_verhn_setki = 1 Then Call Command5_Click(Command5, New System.EventArgs()) : Call voss1() : qrdv = 0 : qrkv = 0
            End If

            ee = ""
            kerrtg = errtg.Checked
            ' A non-empty ee marks that this block ran, and it gates the restoration that follows.
            ee = Text5.Text
            If Not b_otchet Then MsgBox("Критическая ошибка", MsgBoxStyle.Critical, "Критическое сообщение")

            ' ddd = 1 records that hkdj was unchecked, so the restoration can toggle it back.
            If hkdj.Checked = False Then ddd = 1 Else ddd = 0

            ' errtg is turned on for the combined check; kerrtg keeps its earlier state for the
            ' restoration.
            If errtg.Checked = False Then Call errtg_Click(errtg, New System.EventArgs())
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "***Выполняем окончательную проверку прочности на МАХ момент***" + vbNewLine
            Text5.Text = Text5.Text + vbNewLine + "***Итоговая проверку прочности на МАХ момент***" + vbNewLine
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Расчетный момент М = " + Text1(17).Text + "кг*см" + vbNewLine
            ' Unlike the first run, this run clears mn_progib(0), again only when both entry
            ' options were on.
            If i51 = -1 Then mnvrprt.Checked = True : If i105 = -1 Then mn_progib(0).Checked = False
            qmmx = 0
            ' krpsh is 1 only for the duration of this run.
            If Math.Abs(qrmmax1) >= qrmmax3 Then krpsh = 1
            Call cmdrasch_Click(cmdrasch(1), New System.EventArgs())
            krpsh = 0
            If text8_read(s051) > text8_read(Text8(1).Text) Then Text8(1).Text = s051 : Text8(1).BackColor = s052 Else s051 = Text8(1).Text : s052 = Text8(1).BackColor
            If text8_read(s053) > text8_read(Text8(0).Text) Then Text8(0).Text = s053 : Text8(0).BackColor = s054 Else s053 = Text8(0).Text : s054 = Text8(0).BackColor

        End If
        If ee <> "" Then
            ' ergr_Click and, when needed, hkdj_Click are replayed to undo the toggles made for
            ' the combined check.
            If kerrtg = 0 Then
                Call ergr_Click(ergr, New System.EventArgs()) : If ddd = 1 And hkdj.Checked = True Then ddd = 0 : Call hkdj_Click(hkdj, New System.EventArgs())
                kchs = ss15 : kchr = sss15
            End If
            If Math.Abs(qrmmax1) >= qrmmax3 Then
                kchs = ss15 : kchr = sss15
                ' The groups saved after Command5_Click and Command3_Click are written back after
                ' the same clicks, then Text1(20)/Text1(25) and the face pairs are swapped back.
                Call Command5_Click(Command5, New System.EventArgs()) : Text3.Text = s57 : Text4.Text = s6 : Text6.Text = s60
                Call Command3_Click(Command3, New System.EventArgs()) : Text3.Text = s4 : sys9 = sys8 : Text4.Text = s5 : Text6.Text = s7
                krst.Text = sarz1 : ksst.Text = sarz2 : shp1.Text = sarz3 : shp.Text = sarz4
                TextBox39.Text = Text1(20).Text : Text1(20).Text = Text1(25).Text : Text1(25).Text = TextBox39.Text
                q = qrdv : qrdv = qrdn : qrdn = q : q = qrkv : qrkv = qrkn : qrkn = q : q = qrshv1 : qrshv1 = qrshn1 : qrshn1 = q
            Else
                krst.Text = sarz1 : ksst.Text = sarz2 : shp1.Text = sarz3 : shp.Text = sarz4

            End If
            ee = ""
            ' qh0 is recomputed from the restored Text1(20).
            qh0 = qh - Val(Text1(20).Text)
        End If
        ' Text23 at 14737632 is the neutral color, not a red or tinted one; with no bottom bars,
        ' rastre is rerun on the saved support moment and ratio with the faces swapped, after
        ' which the swap and obmen are undone and qm1 is cleared.
        If qrkn = 0 And qrkv > 0 And i51 = -1 And System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = 14737632 And System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 And kpod = 0 Then
            Call obmen() : q = qrdv : qrdv = qrdn : qrdn = q : q = qrkv : qrkv = qrkn : qrkn = q : qm = qm1
            Text1(28).Text = s28
            If Val(Text1(28).Text) = 0 Then Text1(28).Text = "0.00000001"
            Call rastre()
            q = qrdv : qrdv = qrdn : qrdn = q : q = qrkv : qrkv = qrkn : qrkn = q : qm1 = 0
            Call obmen()
        End If

        ' Failure of the Text23–Text25 readouts under the dr2 test restarts the whole moment
        ' section at dr1, with the log reset to sfrm3.
        If (i51 = -1 And (System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text24.BackColor) = 255 Or System.Drawing.ColorTranslator.ToOle(Text25.BackColor) = 255 And hrthdcd.Checked = True) And ((System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 And kpod = 0) Or (itext5 = 0 And kpod = 1)) And ergr.Checked = True) Then Form3.R1.Text = sfrm3 : GoTo dr1
' dr5 begins the shear check, which types 4 and 5 and failed runs skip.
dr5:
        mnvrprt.Checked = False
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Or TextBox38.Text = "4" Or TextBox38.Text = "5" Then GoTo dr9

        ' The per-face results, the Text3/4/6 groups and the readouts are saved so the shear run
        ' leaves the moment results unchanged.
        Dim qrdv2 As Double = qrdv
        Dim qrdn2 As Double = qrdn
        Dim qrkv2 As Double = qrkv
        Dim qrkn2 As Double = qrkn
        Dim qrshv2 As Double = qrshv1
        Dim qrshn2 As Double = qrshn1
        Dim ss4 As Int16 = kchs
        Dim sss4 As Int16 = kchr
        Call Command5_Click(Command5, New System.EventArgs())
        Dim s31 As String = Text3.Text
        Dim s32 As String = Text4.Text
        Dim s33 As String = Text6.Text
        Call Command3_Click(Command3, New System.EventArgs())
        Dim s34 As String = Text3.Text
        Dim s35 As String = Text4.Text
        Dim s37 As String = Text6.Text
        Dim s8 As String = Text8(1).Text
        Dim s66 As String = Text8(0).Text
        Dim s9 As String = Text23.Text
        Dim s10 As String = Text24.Text
        Dim s11 As String = Text25.Text
        ' Text7(30)–Text7(34) hold only the colors to be restored after the shear run.
        Text7(30).BackColor = Text8(0).BackColor : Text7(31).BackColor = Text8(1).BackColor : Text7(32).BackColor = Text23.BackColor : Text7(33).BackColor = Text24.BackColor : _Text7_34.BackColor = Text25.BackColor
        spop = " "
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + vbNewLine + "***Расчет на поперечную силу***" + vbNewLine
        qpril = qpril1
        dfr.Checked = False
        efr.Checked = True
dr6:
        qrtqsv = Val(Fm4.Text3(9).Text)
        qrtqsv1 = Val(Fm4.Text3(10).Text)
        ' Ch2 adds 2.75 × Text1(0); when Op1 is off, krplnam picks a scale factor, so qrtqsv = 2
        ' with Text3(8) = 1500 becomes 2 × 1500 / 1000 = 3.
        If Fm4.Ch2.Checked = True Then qrtqsv = qrtqsv + 2.75 * Val(Text1(0).Text)
        If Fm4.Op1.Checked = False Then
            If krplnam = 1 Then qrtqsv = qrtqsv * Val(Fm4.Text3(8).Text) / 1000#
            If krplnam = 2 Then qrtqsv = qrtqsv * Val(Fm4.Text3(6).Text) / 1000#
        End If
        Op6(1).Checked = True
        ' The value is stored multiplied by 1000 and rounded, so 3 becomes "3000".
        Text1(27).Text = Format$(qrtqsv * 1000, "0")
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + vbNewLine + "РАСЧЕТ СЕЧЕНИЯ НА РАСПРЕДЕЛЕННУЮ НАГРУЗКУ" & vbNewLine
        Text5.Text = Text5.Text + vbNewLine + vbNewLine + "Расчет сечения на распределенную нарузку" & vbNewLine
        If Fm4.Tbr1.Items(4).Pressed = True Or Fm4.Tbr1.Items(5).Pressed = True Then q1 = Val(Fm4.Text3(6).Text) / 10 Else q1 = Val(Fm4.Text3(8).Text) / 10
        ' For Text1(0) = 0.5 and Text1(20) = 4, q2 = 3 × (50 - 4) = 138.
        q2 = 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text))
        q = q1
        If qrtqsv1 > 0 Then
            ' For q1 = 600 and q2 = 138, 150 > 138 gives qrtqsv1 = ½ × (1 + 462/600) × qrtqsv1 =
            ' 0.885 × qrtqsv1.
            If q1 / 4 > q2 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbNewLine
                Text5.Text = Text5.Text + vbNewLine + "Вычисляем усредненную нагрузку на приопорном участке длиной 3*h0" & vbNewLine
                qrtqsv1 = 1 / 2 * (qrtqsv1 + (q1 - q2) / q1 * qrtqsv1)
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbNewLine + "Вычисляем усредненную нагрузку на приопорном участке длиной L/2" & vbNewLine
                Text5.Text = Text5.Text + vbNewLine + "Вычисляем усредненную нагрузку на приопорном участке длиной L/4" & vbNewLine
                ' For a nonzero q1, q1/q1 is 1, so this branch always gives 0.875 × qrtqsv1.
                qrtqsv1 = 1 / 2 * (qrtqsv1 + 3 / 4 * q1 / q1 * qrtqsv1)
            End If
        End If

        If Fm4.Op1.Checked = False Then
            q = qrtqsv + qrtqsv1
            If krplnam = 1 Then q = qrtqsv + (qrtqsv1) * Val(Fm4.Text3(8).Text) / 1000#
            If krplnam = 2 Then q = qrtqsv + (qrtqsv1) * Val(Fm4.Text3(6).Text) / 1000#
        Else
            q = qrtqsv + qrtqsv1
        End If
        ' A zero total leaves Text1(27) at its scaled qrtqsv value.
        If q <> 0 Then
            Text1(27).Text = Format$(q * 1000, "0")
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "qср = " + Format$(q, "0.0##") + " т/м" & vbNewLine
            Text5.Text = Text5.Text + "qср = " + Format$(q, "0.0##") + " т/м" & vbNewLine
        End If
        ' kazk is 1 only during the shear run, and the counts are reset first so the run uses the
        ' moment result.
        kazk = 1 : qrkv = qrkv2 : qrkn = qrkn2
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Поперечная сила на опоре Qмах = " + Text1(16).Text + "кг" + vbNewLine
        Call cmdrasch_Click(cmdrasch(1), New System.EventArgs()) : kazk = 0
        ' A failed shear run exits without restoring the saved state.
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo dr9
        qrdv = qrdv2 : qrdn = qrdn2 : qrkv = qrkv2 : qrkn = qrkn2 : qrshv1 = qrshv2 : qrshn1 = qrshn2
        kchs = ss4 : kchr = sss4

        Call Command5_Click(Command5, New System.EventArgs()) : Text3.Text = s31 : Text4.Text = s32 : Text6.Text = s33
        Call Command3_Click(Command3, New System.EventArgs()) : Text3.Text = s34 : Text4.Text = s35 : Text6.Text = s37
        Text8(1).Text = s8 : Text8(0).Text = s66 : Text23.Text = s9 : Text24.Text = s10 : Text25.Text = s11
        Text8(0).BackColor = Text7(30).BackColor : Text8(1).BackColor = Text7(31).BackColor : Text23.BackColor = Text7(32).BackColor : Text24.BackColor = Text7(33).BackColor : Text25.BackColor = _Text7_34.BackColor
' dr9 is the common exit: it restores the entry state, updates the controls and redraws unless
' Text5 is red.
dr9:
        Call zas()
        spop = ""
        qm1 = 0 : kpaptr1 = 0 : kchzs = 0
        ' ris runs only when Text5 is not red and either kpod = 0 or nnn is checked.
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> 255 Then qrx = qrx10 : If kpod = 0 Or nnn.Checked = True Then Call ris()
        krnss = 0 : shh.Text = as3

        mnvrprt.Checked = i51
        mn_progib(0).Checked = i105
        Image1.Visible = False

        rasch_prolet.Visible = False
        cmdrasch(1).Visible = False
        cmdrasch(0).Visible = False
        cmd2.Visible = True
        cmd2.Refresh()
        Command7.Enabled = False
        ere.Enabled = False

        dfr.Checked = True

        efr.Checked = True

        Call stat()
        ' A face without bars has its group displayed through the matching click.
        If qrkv = 0 Then Call Command3_Click(Command3, New System.EventArgs())
        If qrkn = 0 Then Call Command5_Click(Command5, New System.EventArgs())
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Then GoTo dr7
dr8:
        ' When exactly one face has bars, qrkp > 0, dfr is checked and Text1(20) equals Text1(25),
        ' the empty face gets nominal bars for the stirrups.
        If qrkp > 0 And ((qrkv <> 0 And qrkn = 0) Or (qrkv = 0 And qrkn <> 0)) And dfr.Checked = True And Val(Text1(20).Text) = Val(Text1(25).Text) Then
            ' Command() returns the program's command-line arguments, so this text is added only
            ' when none were given and ivn = 0.
            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Сжатую арматуру устанавливаем конструктивно - для поперечного армирования" & vbNewLine & vbNewLine
            If Command() = "" And ivn = 0 Then Text5.Text = Text5.Text + "Сжатую арматуру устанавливаем конструктивно - для поперечного армирования" & vbNewLine & vbNewLine
            If qrkv = 0 Then Call Command5_Click(Command5, New System.EventArgs()) : Text3.Text = "Конструктивно для крепления хомутов"
            If qrkn = 0 Then Call Command3_Click(Command3, New System.EventArgs()) : Text3.Text = "Конструктивно для крепления хомутов"
            ' The empty face copies the other face's count when qrkp covers it, and otherwise
            ' takes qrkp while setting krzv = 1; only one of each pair of lines fires because
            ' exactly one count is zero.
            If (qrkp >= qrkn And qrkn <> 0) Or (qrkp >= qrkv And qrkv <> 0) Then
                ' The diameter 1.2 (12 mm by the ×10 shown in the log) is capped at the other
                ' face's diameter: with qrdn = 1.0, qrdv becomes 1.0.
                If qrkv = 0 Then qrkv = qrkn : qrdv = 1.2 : qrshv1 = qrshn1 : If qrdv > qrdn Then qrdv = qrdn
                If qrkn = 0 Then qrkn = qrkv : qrdn = 1.2 : qrshn1 = qrshv1 : ktipr = 1 : If qrdn > qrdv Then qrdn = qrdv
                qrx = 0
            Else
                If qrkv = 0 Then qrkv = qrkp : qrdv = 1.2 : qrshv1 = qrshn1 : If qrdv > qrdn Then qrdv = qrdn
                If qrkn = 0 Then qrkn = qrkp : qrdn = 1.2 : qrshn1 = qrshv1 : ktipr = 1 : If qrdn > qrdv Then qrdn = qrdv
                krzv = 1
                qrx = 0
            End If
            If kpod = 0 Or nnn.Checked = True Then Call ris()
            ' ktipr is cleared only after ris has drawn with ktipr = 1.
            ktipr = 0
        End If
dr7:
        Exit Sub
' With no Resume, the routine ends after the message, and the sarz texts come back in the straight
' mapping.
dod:
        mnvrprt.Checked = i51
        mn_progib(0).Checked = i105
        dfr.Checked = True
        efr.Checked = True
        shh.Text = as3
        If sarz <> "" Then krst.Text = sarz1 : ksst.Text = sarz2 : shp1.Text = sarz3 : shp.Text = sarz4 : sarz = ""
        MsgBox("При выполнении вычислений возникла ошибка. Проверьте правильность исходных данных.", MsgBoxStyle.Exclamation, "Ошибка ")


    End Sub
End Class
End Namespace
