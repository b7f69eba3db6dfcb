' Runs the beam bending design when a calculate button of the balka form is pressed. It validates
' the inputs and tests whether plain concrete carries the moment. It then derives the required
' tensile and compressed steel areas and walks the bar-diameter table to choose bar counts and
' spacings, then checks the section strength with the chosen bars. Nearly all data moves through
' form-level fields (qm, qb, qh0, qrb, qra, qar, qsr, kvz, kchr, kchs, asnn, qfaf, qfavf) that it
' shares with the helpers it calls. Control moves by labels and GoTo: retries jump back to MET666,
' and extra passes jump back to LOOP999, LOOP888 or LOOP777. Crack, shear and summary routines run
' after the strength part, and every exit path ends at METEXIT.
Namespace TALDELIX
Partial Class balka
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index 0 is the section-selection button: with kpod = 0 it only runs podbor, and only for a
    ''' rectangular, single-span section. Index 1 runs the full calculation below. Local variables
    ''' starting with t3, t5 and t6, plus the stsh3, qrdv3 and qrdn3 groups, hold the results of the
    ''' support-moment pass so that the span pass can compare against them later.
    ''' </summary>
    Private Sub cmdrasch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdrasch.Click
        ' The button belongs to a control array, so the pressed element's index is read from the
        ' sender instead of arriving as a parameter.
        Dim Index As Short = cmdrasch.GetIndex(eventSender)
        Dim c As Single
        Dim pr_arm1, tm_ As Single
        Dim ss7, ss77 As Double
        Dim tx55 As String
        Dim krtr As Short
        Dim t3t3, t3t4, t3t6 As String
        Dim t5t3, t5t4, t5t6 As String
        Dim t6t3, t6t4, t6t6 As String
        Dim dom99A555, r5a, p5a As Double
        Dim qrdv3, qrkv3, qrshv13, qrdn3, qrkn3, qrshn13 As Double
        Dim stshs3, stsh3 As Short
        Dim ss9, asz98, qfaf9, shv31 As Double
        Dim ar, aps, ksvo12, ss, k33 As Short
        Dim asn, asnn As Double
        Dim dssd, stsh, stshs, stsh0 As Short
        Dim xs_c, ttg1 As Double
        Dim shp99 As String
        Dim I_D_MIN As Short
        Dim memsnos As String
        Dim sas5, qkitr0, qkitr01, dom004550 As Double
        Dim j As Short
        Dim jccc1 As Short
        Dim sss As String
        Dim s88, ss88, sum11 As Double
        Dim k3 As Short
        Dim eo11, eo111, eo1111, am33 As Double
        Dim Mb As Double

        ' Every report line appended to Form3.R1 is gated on kot = 1. kot is therefore zeroed
        ' while ogne1 runs and restored from ktr1 afterwards, so the caller's report setting is
        ' unchanged.
        If iogne = -1 And mn_progib(1).Checked = True And Index = 1 And dfr.Checked = True Then
            Dim ktr1 As Short
            ktr1 = kot
            kot = 0
            Call ogne1()
            kot = ktr1
        End If

        ' s13 is the line separator used in every report string built by this method.
        s13 = vbCrLf & ""

        Call less_()
        qa0 = 0
        ' For ktra = 1 the tensile concrete strength qrbt is held at zero during the moment work,
        ' so the plain-concrete test can only pass for a non-positive moment. METEXIT and the code
        ' around pop put qrbt_kopmpozit back.
        If ktra = 1 Then qrbt = 0

        ' A visible, non-zero value in Text1(8) with kfw = 9960 switches on the axial-force mode
        ' (ivn = 1) and also sets kwall1. The Else branch of this single-line If clears only ivn
        ' and leaves kwall1 untouched.
        If Text1(8).Visible = True And Val(Text1(8).Text) <> 0 And kfw = 9960 Then ivn = 1 : kwall1 = 1 Else ivn = 0
        If kmlr = 1 And Combo1(1).Visible = False And Command() = "" And ivn = 0 Then pro() : GoTo METEXIT

        ' Leaves at once when both the moment switch (dfr) and the shear switch (efr) are off,
        ' because nothing would be calculated.
        If dfr.Checked = False And efr.Checked = False Then MsgBox("Расчет на поперечную силу и момент отключены пользователем !", MsgBoxStyle.Information, "Расчет") : GoTo METEXIT
        ' The long-term share of the axial force N must lie between 0 and 1 whenever N is
        ' non-zero.
        If Val(Text1(8).Text) <> 0 And (Val(Text1(10).Text) < 0 Or Val(Text1(10).Text) > 1) And kfw = 9960 Then MsgBox("Задайте корректное значение коэффициента длительной части для продольной силы (N)!", MsgBoxStyle.Information, "Расчет") : GoTo METEXIT

' LOOP888 restarts the whole calculation. korgras0 is the effective depth in cm, taken as the
' height in metres times 100 minus the cover. For example, 0.4 m with a 3 cm cover gives 37. It is
' copied back into qh0 before the shear routine, because the cover swaps in the final check change
' qh0.
LOOP888:
        Dim korgras0 As Double
        korgras0 = Val(Text1(0).Text) * 100 - Val(Text1(20).Text)


        ' Command() returns the program's command-line arguments. When the program was started
        ' with arguments, kcom counts the calculate clicks, and later branches test kcom (<= 2, <
        ' 3, = 4, = 6, > 6) to tell those runs apart.
        If Command() <> "" Then kcom = kcom + 1
        stsh0 = 0
        ' Section selection is refused for multi-span beams (ikons not zero) unless kfw is 9960,
        ' and it needs the rectangular-section toolbar button to be checked.
        If Index = 0 And kpod = 0 Then
            Call ch3jk()
            If ikons = 0 Or kfw = 9960 Then

                If _Toolbar4_Button1.Checked = False Then
                    MsgBox("Доступно только для прямоугольного сечения.", MsgBoxStyle.Information, "Подбор сечения")
                Else
                    podbor()
                End If
            Else
                MsgBox("Недоступно для многопролетной балки.", MsgBoxStyle.Information, "Подбор сечения")
            End If
            GoTo METEXIT
        End If

        ' ivnivn clears kwall1 after its calculation; a refused N input would otherwise leave it set.
        If ivn = 1 And ivn1 = 0 Then Call ivnivn() : kwall1 = 0 : GoTo METEXIT
        ' While kpod = 1, pending window messages are processed and button 0 is re-enabled. A
        ' press of button 0 during that run then reaches the next branch, sets kpod to -2 and
        ' leaves; kpod -2 also suppresses the input-error message box further on.
        If kpod = 1 Then
            Application.DoEvents()
            cmdrasch(0).Enabled = True
        End If
        If kfw = 9960 Then keeer = 0
        If Index = 0 And kpod <> 0 Then kpod = -2 : GoTo METEXIT
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        ' The graph and Text7(40) are reset only for an ordinary run (kpod = 0).
        If kpod = 0 Then Text7(40).Visible = False : Graf1.clear(Color.White)

        ' krss = 0 ends any support-then-span sequence left over from a previous click. Option6 is
        ' restored as the neutral state before the support pass may select Option4.
        krss = 0 : Option6.Checked = True : scaption = Me.Frame2.Text
        ' For beams with a support moment (krs > 0) and the moment check enabled, obmen runs
        ' before the first pass. The cleanup blocks call obmen again under matching krs/Option
        ' conditions on failure.
        If krs > 0 And ktr = 0 And kot <> 4 And dfr.Checked = True Then Call obmen()
        kkonzs = 0
        If kpaptr1 = 0 Then kpaptr = 0
        ksvpl1 = 0

' LOOP999 is re-entered for the span pass, for the final check pass and for crack-driven reruns.
' Each entry clears the per-pass results: kvz, the accepted tensile (qfaf) and compressed (qfavf)
' areas, and the chosen diameters and spacings.
LOOP999:
        sys9 = sys8
        Call dkd()
        If kpod <> 1 Then Text5.Visible = True
        Image3.Visible = False
        ' kvz encodes the reinforcement case. 0 means tension steel only. 1 means compressed steel
        ' is needed. 3 means the compressed face is being processed. 4 means the tension steel was
        ' enlarged after a failed check.
        kvz = 0 : qfaf = 0 : qfavf = 0 : qrkp = 0 : krzv = 0 : qrdv = 0 : qrshv1 = 0 : qrdn = 0 : qrshn1 = 0
        ' Bar counts from a previous click survive only when kazk is non-zero.
        If kazk = 0 Then qrkn = 0 : qrkv = 0
        Text5.Refresh() : Text3.Refresh() : Text4.Refresh() : Text6.Refresh()
        kta = 0
        ' kprov is cleared first so that the red-text exit at proverkan reacts only to a value set
        ' during this pass.
        kprov = 0 : Call proverka()
        If dsys6 <> 1 And izaplent = 0 Then Call xxx()
proverkan:
        If kprov = 1 Then : Text5.BackColor = System.Drawing.Color.Red : GoTo METEXIT : End If

        Call roror() : If dsys66 <> 1 And izaplent = 0 Then Call xxx()

        Dim snos As String

        snos = ""

        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        If syscheck = "" And Command() = "" Then GoTo LOOP888
        ' With ktr = 1, a non-positive moment (moment check on) or a non-positive shear qx (shear
        ' check on) counts as wrong input, unless the program runs with arguments or in
        ' axial-force mode.
        Call Check5()
        If ktr = 1 And qm <= 0 And Command() = "" And ivn = 0 And dfr.Checked = True Then snos = "Ошибка при вводе значений усилий"
        If ktr = 1 And qx <= 0 And Command() = "" And ivn = 0 And efr.Checked = True Then snos = "Ошибка при вводе значений усилий"
        If snos <> "" Then
            ' During automatic selection (kpod 2 or -2) no box is shown. kpod 1 becomes -1 and
            ' kpod 2 drops back to 1 with the text turned red, so the caller can see the failure.
            ' Label 997 undoes the obmen exchange before exiting.
            If kpod <> 2 And kpod <> -2 Then
                MsgBox(snos & " - " & ssoob, MsgBoxStyle.Critical, "Неправильный ввод данных")
                kta = 0
            End If
            If kpod = 1 Then kpod = -1
            If kpod = 2 Then kpod = 1 : Text5.BackColor = System.Drawing.Color.Red
            GoTo 997
        End If
        ' The report is kept when a support pass is running (krss = 1), when the final-check text
        ' is held in memsnos, or when krnss is set.
        If krss <> 1 And memsnos = "" And krnss = 0 Then Text5.Text = ""
        ' A beam with a support moment (krs 1 or 2) starts with the support-moment pass. krss = 1
        ' and Option4 mark that pass until the span pass switches to Option5.
        If (krs = 1 Or krs = 2) And Option6.Checked = True And dfr.Checked = True And ktr = 0 And memsnos = "" Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + s13 + "***Выполняем расчет на опорный момент***" + s13
            If b_otchet = True Then : Text5.Text = Text5.Text + s13 + "***Выполняем расчет на опорный момент***" + s13 : End If
            krss = 1 : Option4.Checked = True
        End If

        ' Text3, Text4 and Text6 are the result columns, with one line per bar diameter. They
        ' receive the bar count, the spacing or a failure flag, and the reinforcement percentage,
        ' in that order.
        Text3.Text = "" : Text4.Text = "" : Text6.Text = "" : ssj1 = "" : ssj2 = "" : ssj3 = "" : sra1 = "" : sra2 = "" : sra3 = ""
        Text5.Refresh() : Text3.Refresh() : Text4.Refresh() : Text6.Refresh()
        spo1 = "" : spo2 = "" : spo3 = ""

        If ktr = 1 Then GoTo LOOP1000
        ' With usv checked, q1 is added to both q and q55, which the summary reports as the two
        ' loads for krs = 4.
        If usv.Checked = True Then q = q + q1 : q55 = q55 + q1

        qrmmaxcrc3 = 0
        sys9 = sys8
        If kot = 4 Then GoTo METEXIT

LOOP1000:


        ' The section sizes are scaled by 100 here. The input Text1(1) is read in metres and
        ' turned into qb the same way in the flanged branch, so qb and qh are in centimetres from
        ' this point on.
        qb = qb * 100
        qh = qh * 100

        ' For ktr = 1 with Op6(1) checked, the distributed load q comes straight from Text1(27). A
        ' zero load is an error only when the shear check is enabled.
        If ktr = 1 And Op6(1).Checked = True Then
            q = Val(Text1(27).Text)
            If q = 0 And efr.Checked = True Then
                MsgBox("Не задано значение q!", MsgBoxStyle.Critical, "Исходные данные")
                If kpod = 1 Then kpod = -1
                GoTo 997
            End If
        End If
        ' qa0 is the dimensionless moment M/(Rb·b·h0²). For example, qm = 500000 kg·cm, qrb = 115,
        ' qb = 20 and qh0 = 36 give 500000/2980800 ≈ 0.168.
        qa0 = qm / qrb / qb / qh0 ^ 2
        ' For a non-rectangular section, qma0_ is the moment the full flange width jb_ carries
        ' over its depth jhf. qma10_ is the web's dimensionless moment after the overhang share
        ' Rb·(bf−b)·hf·(h0−hf/2) is subtracted.
        If _Toolbar4_Button1.Checked = False Then qma0_ = qrb * jb_ * jhf * (qh0 - 0.5 * jhf) : qma10_ = (qm - qrb * (jb_ - qb) * jhf * (qh0 - 0.5 * jhf)) / qrb / qb / qh0 ^ 2

        If kazk = 0 Then qrkn = 0 : qrkv = 0
        If dfr.Checked = False Then GoTo MET1
        ' Pile runs (argument starting with "svaya", first two clicks) and wall mode skip the
        ' plain-concrete check when sarmogolov is "1" or izgib is 0.
        If (sarmogolov = "1" Or izgib = 0) And (Strings.Left(Command(), 5) = "svaya" And kcom < 3 Or kwall1 = 1) Then GoTo MET2
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + s13
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "[Расчет бетонного сечения согласно требований СП63.13330.2018 п.7.1.12]" + s13 + s13
LOOP777:
        ' Mb is the elastic section modulus b·h²/6 of the rectangle, ignoring flange overhangs.
        ' For example, b = 20 and h = 40 give 5333 cm³, and with qrbt = 9 the concrete alone
        ' carries 48000 kg·cm.
        Mb = qb * qh * qh / 6

        If kot = 1 And Combo1(1).Visible = False And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "MAX Момент, кг*см: " + Str(Int(qm * 1000) / 1000) + s13 + s13

        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка способности бетонного сечения воспринять момент без арматуры (формула 7.8)" + s13
        ' When concrete alone is enough, no steel is designed. Ordinary runs jump to MET1, which
        ' skips steel selection and the strength checks. Pile and wall runs still pick bars
        ' through ddkk and MET22.
        If qm <= qrbt * Mb Then
            Text5.Text = Text5.Text + "Для восприятия МАХ момента достаточно бетонного сечения : Mmax <= Rbt*W =" + Format((Int(qrbt * Mb * 1000) / 1000), "0.00###") + "кг*см" + s13
            If kot = 1 Then
                If _Toolbar4_Button1.Checked = False Then Form3.R1.Text = Form3.R1.Text + "Момент сопротивления вычисляем без учета свеса полок" + s13
                Form3.R1.Text = Form3.R1.Text + "Для восприятия МАХ момента достаточно бетонного сечения : Mmax <= Rbt*b*h*h/6 =" + Format((Int(qrbt * Mb * 1000) / 1000), "0.00###") + "кг*см " + s13
            End If
            If (kwall1 = 1 Or (Strings.Left(Command(), 5) = "svaya" And kcom < 3)) And qdsvn < 0 Then GoTo MET2
            ' Text8(1) shows the utilisation qm/(Rbt·W). OLE colours are BGR, so &HFF00 is green
            ' (ratio up to 0.9), &HFFFF is yellow (above 0.9) and &HFF is red (not enough). For
            ' example, 40000/48000 = 0.83 shows green.
            If (qm / (qrbt * Mb)) <= 0.9 Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
            If (qm / (qrbt * Mb)) > 0.9 Then Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
            Text8(1).Text = "Mb:" + Format(qm / (qrbt * Mb), "0.00")
            ssvaya = "+"
            If b_otchet = True Then Text5.Text = Text5.Text + "MAX Момент, кг*см: " + Str(Int(qm * 1000) / 1000) + s13
            If (Strings.Left(Command(), 5) = "svaya" And (kcom < 3 Or kcom = 4 Or kcom = 6) Or kwall1 = 1) Then Call ddkk() : I_D_MIN = 1 : shp99 = shp.Text : GoTo MET22
            ' ksvpl1 = -333 marks a pile or wall run whose concrete section sufficed. The later
            ' blocks that write the pile results and the "could not select reinforcement" messages
            ' treat that case specially.
            If Strings.Left(Command(), 5) = "svaya" Or kwall1 <> 0 Then ksvpl1 = -333
            GoTo MET1
        Else
            If b_otchet = True Then Text5.Text = Text5.Text + "Для восприятия МАХ момента недостаточно бетонного сечения : Mmax > Rbt*W =" + Format((Int(qrbt * Mb * 1000) / 1000), "0.00###") + "кг*см" + s13
            If kot = 1 And _Toolbar4_Button1.Checked = False Then Form3.R1.Text = Form3.R1.Text + "Момент сопротивления вычисляем без учета свеса полок" + s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Для восприятия МАХ момента недостаточно бетонного сечения : Mmax > Rbt*b*h*h/6 =" + Format((Int(qrbt * Mb * 1000) / 1000), "0.00###") + "кг*см " + s13
            Text8(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
            Text8(1).Text = "Mb:" + Format(qm / (qrbt * Mb), "0.00")
        End If
' MET2 chooses which design clauses the report cites. Tension-with-N in pile or wall mode (qdsvn <
' 0) cites the clauses for tensioned elements.
MET2:

        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + s13
        Dim stpnt As String
        stpnt = "п.8.1.4...8.1.9, 8.1.12, 8.1.13"
        If (Strings.Left(Command(), 5) = "svaya" And kcom <= 2 Or kwall1 = 1) And qdsvn < 0 Then stpnt = "п.8.1.18, 8.1.19"
        If kwall1 = 1 Or ((iarm_sva = 0 And izgib = 0 And kcom <= 2 Or iarm_sva <> 0) And Strings.Left(Command(), 5) = "svaya") Then GoTo MET3
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "[Расчет железобетонного сечения согласно требований СП63.13330.2018 " + stpnt + "] " & s13 & s13

MET3:
        ' errtg checked means checking the reinforcement the user entered. Unchecked means
        ' selecting it. ergr is the selection switch tested below.
        If errtg.Checked = True Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверка продольного армирования" + s13
        Else


            If (kwall1 = 1 Or (Strings.Left(Command(), 5) = "svaya" And kcom <= 2)) And ks77 = 1 Then GoTo MET77

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Подбор продольного армирования" + s13
        End If

' Pile or wall runs with tensile N skip ivvv. They go straight to gran and then to bar selection
' at MET444.
MET77:  If (kwall1 = 1 Or (Strings.Left(Command(), 5) = "svaya" And kcom <= 2)) And qdsvn < 0 Then GoTo MET111




        If kwall1 = 1 Or ((iarm_sva = 0 And izgib = 0 And kcom <= 2 Or iarm_sva <> 0) And Strings.Left(Command(), 5) = "svaya") And qdsvn > 0 Then GoTo MET444
        Call ivvv()
MET111:
        Call gran()

        If (kwall1 = 1 Or (Strings.Left(Command(), 5) = "svaya" And kcom <= 2)) And qdsvn < 0 Then GoTo MET444

        ' When the dimensionless moment reaches the limit qar, single reinforcement cannot work.
        ' In selection mode this path calls nemetal1, undoes the support or exchange state, marks
        ' the result red with ssvaya "!" and leaves.
        If qa0 >= qar And ergr.Checked = True And (hkdjs.Checked = True Or ktra = 1) Then
mettt:
            Call nemetal1()
MET667:
            ' This cleanup block is shared with the eccentric-tension failure, which jumps to
            ' MET667. obmen is called again only for the same krs/Option states that triggered the
            ' earlier exchange.
            If krss = 1 Then krss = 0 : sarz = "" : Option6.Checked = True
            If krs > 2 And ktr = 0 Then Call obmen()
            If (Option4.Checked Or Option6.Checked) And (krs = 2 Or krs = 1) And ktr = 0 Then Call obmen()
            Text5.BackColor = System.Drawing.Color.Red
            ssvaya = "!"
            GoTo METEXIT
        End If
MET88:
        ' kkvvz may set ikkv to 1, which sends the run straight to bar selection without the 1−2αm
        ' test.
        ikkv = 0 : Call kkvvz() : If ikkv = 1 Then GoTo MET444
        ' A negative 1−2·αm would make the square root in the area formula undefined, so the run
        ' stops here. The message is suppressed for pile runs, for kpod = 1 and for axial-force
        ' mode.
        If 1 - 2 * qa0 < 0 And kvz = 0 And ergr.Checked = True Then
MET555:
            If krss = 1 Then krss = 0 : Option6.Checked = True
            If krs > 2 And ktr = 0 Then Call obmen()
            If (Option4.Checked Or Option6.Checked) And (krs = 2 Or krs = 1) And ktr = 0 Then Call obmen()
            If Not (Strings.Left(Command(), 5) = "svaya" And kcom <= 2) Then
                If kpod <> 1 And ivn <> 1 Then
                    MsgBox("Значение 1-2*Аm < 0 !", 16, "Неудовлетворительный результат  " + ssoob) : kta = 0
                    Text5.BackColor = System.Drawing.Color.Red
                End If
            End If
            If kpod = 1 Then Text5.BackColor = System.Drawing.Color.Red
            GoTo METEXIT
        End If


' MET444 begins bar selection on the tension face (Command3_Click). I_D_MIN = 1 and zero values in
' stsh and stshs allow any diameter to be accepted on this first try.
MET444:
        xs_c = 1
        ttg1 = Val(Text1(19).Text) : Call Command3_Click(Command3, New System.EventArgs()) : I_D_MIN = 1 : stsh = 0 : stshs = 0

' MET666 is the retry point. Each time a check fails in selection mode, control returns here with
' stsh or stshs naming the only diameter index allowed next. dssd = -1 means no entered diameter
' is being checked.
MET666:
        dssd = -1

        ' shp99 is the entered bar spacing in mm: shp1 for the compressed face (kvz = 3), shp
        ' otherwise. With arz checked, selection of the compressed face reuses the spacing just
        ' chosen for the tension face.
        If kvz = 3 Then shp99 = shp1.Text Else shp99 = shp.Text
        If kvz = 3 And arz.Checked = True And ergr.Checked = True Then shp99 = Str(qrshn1)
        sys9 = sys8
        If kvz = 0 And ergr.Checked = True Then

            If (kwall1 = 1 Or (Strings.Left(Command(), 5) = "svaya" And kcom <= 2)) And qdsvn < 0 Then GoTo ETPRIM77
            ' Pile and wall runs with ks77 = 0 take the tension area from vnec through qasvn. The
            ' fallback 0.0001 is small but positive, so the bar-count formula still yields at
            ' least one bar (Fix(0.0001/qd)+1 = 1).
            If (kwall1 = 1 Or ((iarm_sva = 0 And izgib = 0 And kcom <= 2 Or iarm_sva <> 0) And Strings.Left(Command(), 5) = "svaya")) And ks77 = 0 Then
                ikonvnec = 1
                Call vnec()
                ikonvnec = 0
                If qasvn > 0 Then asnn = qasvn Else asnn = 0.0001
                If iarm_sva <> 0 And Val(ssvaya15_s) > asnn Then asnn = Val(ssvaya15_s)
            Else
                If kwall1 = 1 Or ((iarm_sva = 0 And izgib = 0 And kcom <= 2 Or iarm_sva <> 0) And Strings.Left(Command(), 5) = "svaya") Then GoTo marker123456
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Определяем As,треб:" + s13
                ' This is the rectangular-section area As = Rb·b·h0·(1−√(1−2αm))/Rs. Continuing
                ' the αm ≈ 0.168 example: √0.664 = 0.815, so 115·20·36·0.185 ≈ 15300, and with qra
                ' = 3550 As ≈ 4.31 cm².
                If ivzt <> 2 Then asnn = (qrb * qb * qh0 * (1 - Math.Sqrt(1 - 2 * qa0))) / qra
                ' Flanged sections (ivzt = 2) add the area needed to balance the flange overhang,
                ' Rb·(bf−b)·hf, before dividing by Rs.
                If ivzt = 2 Then asnn = (qrb * qb * qh0 * (1 - Math.Sqrt(1 - 2 * qa0)) + qrb * (jb_ - qb) * jhf) / qra
                ' This always rounds up to the next thousandth, even when the value is already
                ' exact. 4.3101 and 4.310 both become 4.311.
                asnn = Int(asnn * 1000 + 1) / 1000
                If kot = 1 And ivzt <> 2 Then Form3.R1.Text = Form3.R1.Text + "Аs,треб = Rb*b*h0*(1-корень(1-2*Aм))/Rs = " + Format(asnn, "0.0####") + "см2" + s13
                If kot = 1 And ivzt = 2 Then Form3.R1.Text = Form3.R1.Text + "Аs,треб = (Rb*b*h0*(1-корень(1-2*Aм))+Rb*(bf-b)*hf)/Rs = " + Format(asnn, "0.0####") + "см2" + s13
marker123456:
            End If

            If Not (kwall1 = 1 Or (Strings.Left(Command(), 5) = "svaya" And kcom <= 2)) Then GoTo marker1234567
ETPRIM77:
            If qdsvn < 0 Then

            ' A moment of 1 kg·cm or less counts as central tension. notn is the share of bars on
            ' one face: krst/(2·krst + 2·s1_1 − 4). For example, krst = 4 and s1_1 = 3 give 4/10 =
            ' 0.4.
            If qm <= 1 Then
                If ks77 = 1 Then notn = Val(krst.Text) / (Val(krst.Text) * 2 + Val(s1_1) * 2 - 4) Else notn = 1
                asnn = (Math.Abs(qdsvn) * notn) / Val(Combo2.Text)
                ' Without a bar-count split (notn = 1), half of N/Rs goes to each face. notn is
                ' then set to 0.5 so that it still describes one face's share.
                If notn = 1 Then asnn = asnn / 2
                If iarm_sva <> 0 And Val(ssvaya15_s) > asnn Then asnn = Val(ssvaya15_s)
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "Подбираем арматуру как для центрально растянутого элемента:" & vbCrLf
                If kot = 1 And notn <> 1 Then Form3.R1.Text = Form3.R1.Text + "Общее кол-во стержней в элементе Кст = " + Format(Val(krst.Text) * 2 + Val(s1_1) * 2 - 4, "0") + "шт." & vbCrLf
                If kot = 1 And notn <> 1 Then Form3.R1.Text = Form3.R1.Text + "Кол-во стержней по грани Кгр = " + Format(Val(krst.Text), "0.0") + "шт." & vbCrLf
                If kot = 1 And notn <> 1 Then Form3.R1.Text = Form3.R1.Text + "Ks = Кгр/Кст = " + Format(notn, "0.00####") + vbCrLf
                If kot = 1 And notn <> 1 Then Form3.R1.Text = Form3.R1.Text + "Для грани Аs,треб = N*Кs/Rs = " + Format(asnn, "0.0####") + "см2" + vbCrLf
                If kot = 1 And notn = 1 Then Form3.R1.Text = Form3.R1.Text + "Для грани Аs,треб = N/Rs/2 = " + Format(asnn, "0.0####") + "см2" + vbCrLf

                If notn = 1 Then notn = 0.5


            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + vbCrLf + "Подбираем арматуру как для внецентренно растянутого элемента:" & vbCrLf
                ' Eccentric tension uses e0 = M/|N| and e' = h/2 − a + e0. For example, h = 0.4 m
                ' (20 cm half-height), a = 3 and e0 = 10 give e' = 27 cm. The face area is then
                ' N·e'/Rs/(h0−a).
                eo11 = (qm) / Math.Abs(qdsvn)
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Экцентриситет e0 = M/N = " + Format(eo11, "0.00#") + "cм" & vbCrLf
                eo111 = Val(Text1(0).Text) * 100 / 2 - Val(Text1(20).Text) + eo11
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Значение e' = h/2-a1+e0 = " + Format(eo111, "0.00#") + "cм" & vbCrLf
                asnn = (Math.Abs(qdsvn) * eo111 / Val(Combo2.Text)) / (qh0 - Val(Text1(20).Text))
                If iarm_sva <> 0 And Val(ssvaya15_s) > asnn Then asnn = Val(ssvaya15_s)

                If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "При симметричном армировании вычисляем значение As,треб из формулы 8.23: " + vbCrLf
                If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "При симметричном армировании вычисляем значение As,треб из формулы 6.20 СП 295.1325800.2017: " + vbCrLf

                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "As,треб = N*e'/Rs/(h0-a) = " + Format(asnn, "0.00#") + "см2" & vbCrLf
                ' When e' exceeds h0−a, the compressed zone is checked: Am is computed with the
                ' opposite-face steel taken as equal, and exceeding qar ends the run through
                ' MET667 with qsvon set to the overrun ratio.
                If eo111 > (qh0 - Val(Text1(20).Text)) Then

                    eo1111 = -Val(Text1(0).Text) * 100 / 2 + Val(Text1(20).Text) + eo11
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Значение e = -h/2+a1+e0 = " + Format(eo1111, "0.00#") + "cм" & vbCrLf

                    am33 = (Math.Abs(qdsvn) * eo1111 - Val(Combo3.Text) * asnn * (qh0 - Val(Text1(20).Text))) / qrb / qb / qh0 / qh0
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Вычисляем значение Ам :" + vbCrLf
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Am = (N*e-Rsc*As,треб*(h0-a))/Rb/Bог/h0/h0 = " + Format(am33, "0.00#") & vbCrLf
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "При e'>h0-a выполняем проверку условия Am <= Ar:" + vbCrLf
                    If am33 > qar Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие не выполняется - требуется увеличение класса бетона или размеров сечения" + vbCrLf
                        qsvon = am33 / qar
                        GoTo MET667
                    Else
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется" + vbCrLf
                    End If
                End If
            End If
            End If
marker1234567:
            ' The required area is also published as text in ssvaya for the pile and wall callers.
            ssvaya = Str(asnn)
        End If

        sys9 = sys8
        ' kvz 1 or 4 means compressed steel is needed. As' = (M − Ar·Rb·b·h0²)/(Rsc·(h0−a')). For
        ' example, qm = 1300000, qar = 0.39, Rb·b·h0² = 2980800, Rsc = 3550 and h0−a' = 33 give
        ' about 1.17 cm².
        If (kvz = 1 Or kvz = 4) And ergr.Checked = True And ivzt <> 2 Then
MET777:
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Определяем As':" + s13


            asn = (qm - qar * qrb * qb * qh0 ^ 2) / (Val(Combo3.Text) * (qh0 - Val(Text1(25).Text)))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Аs',треб = (М-Ar*Rb*b*h0*h0)/(Rs*(h0-a'))=" + Format(asn, "0.0####") + "см2" + s13

            ' This line runs only when the flanged branch jumped to MET777 with qb widened to bf.
            ' qb is reset to the web width from Text1(1) before the flanged check at MET888
            ' continues.
            If ivzt = 2 Then qb = (Val(Text1(1).Text)) * 100 : GoTo MET888
MET999:
            ' The tension area is the limit-zone force ξR·Rb·b·h0/Rs plus the compressed area, so
            ' that the internal forces stay in balance.
            asnn = (qsr * qrb * qb * qh0) / qra + asn
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Определяем As,треб :" + s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Аs,треб = Er*Rb*b*h0/Rs+As',треб=" + Format(asnn, "0.0####") + "см2" + s13
            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Подбираем растянутую арматуру:" + s13
            GoTo metmet
        End If


        ' For flanged sections, the flange must lie within the limiting compressed depth (hf <=
        ' ξR·h0). If it does not, As' is recomputed as for a rectangle of width bf.
        If (kvz = 1 Or kvz = 4) And ergr.Checked = True And ivzt = 2 Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие hf <= Er*h0 = " + Format(qsr * qh0, "0.0####") + "см" + s13

            If jhf <= qsr * qh0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется" + s13
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие не выполняется, площадь сжатой арматуры вычисляем как для прямоугольного сечения шириной b=bf" + s13
                qb = jb_
                GoTo MET777
            End If
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Определяем As':" + s13
            asn = (qm - qar * qrb * qb * qh0 ^ 2 - qrb * (jb_ - qb) * jhf * (qh0 - 0.5 * jhf)) / (Val(Combo3.Text) * (qh0 - Val(Text1(25).Text)))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Аs',треб = (М-Ar*Rb*b*h0*h0-Rb*(bf-b)*hf*(h0-0.5*hf))/(Rs*(h0-a'))=" + Format(asn, "0.0####") + "см2" + s13
MET888: qma0_ = qrb * jb_ * jhf * (qh0 - 0.5 * jhf) + asn * Val(Combo3.Text) * (qh0 - Val(Text1(25).Text))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Rb*bf*hf*(h0-0.5*hf)+Аs',треб*Rsc*(h0-a') = " + Format(qma0_, "0.0####") + "кг*см" + s13
            ' When the flange plus As' already carry M, the neutral axis lies in the flange. qb
            ' becomes bf and the rectangular formula at MET999 gives As.
            If qma0_ >= qm Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Rb*bf*hf*(h0-0.5*hf)+Аs',треб*Rsc*(h0-a') >= M - выполняем расчет как для прямоугольного сечения шириной bf = " + Format(jb_, "0.0####") + "см" + s13
                qb = jb_
                GoTo MET999
            End If
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Определяем значение Ам:" + s13
            qma10_ = (qm - qrb * (jb_ - qb) * jhf * (qh0 - 0.5 * jhf) - asn * Val(Combo3.Text) * (qh0 - Val(Text1(25).Text))) / qrb / qb / qh0 ^ 2
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Ам = (М-Rb*(bf-b)*hf*(h0-0.5*hf)-Аs',треб*Rsc*(h0-a'))/Rb/b/h0/h0 = " + Format(qma10_, "0.0####") + vbCrLf
            ' Am is clamped at zero because the area formula below needs 1−2Am to be at most 1.
            ' Above qar the run fails through mettt. The following root-domain test uses qa0 from
            ' the start of the calculation.
            If qma10_ <= 0 Then qma10_ = 0 : If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "При Ам <= 0 принимаем Aм = 0" + vbCrLf
            If qma10_ > qar Then GoTo mettt
            If 1 - 2 * qa0 < 0 Then GoTo MET555

            asnn = (qrb * qb * qh0 * (1 - Math.Sqrt(1 - 2 * qma10_)) + qrb * (jb_ - qb) * jhf) / qra

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Определяем As,треб :" + s13

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Аs,треб = Er*Rb*b*h0/Rs+As',треб=" + Format(asnn, "0.0####") + "см2" + s13
            If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Подбираем растянутую арматуру:" + s13
        End If
metmet:
        ' With kvz = 3 in selection mode, the compressed-face area comes from the As' formula. In
        ' check mode it is the entered bar area qd(index+1) times the entered count, and dssd
        ' records that diameter index so that spacing warnings are reported only for it.
        If kvz = 3 And ergr.Checked = True Then
            asnn = (qm - qar * qrb * qb * qh0 ^ 2) / (Val(Combo3.Text) * (qh0 - Val(Text1(25).Text)))
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Подбираем сжатую арматуру:" + s13
        End If

        If kvz = 3 And ergr.Checked = False Then
            asnn = qd(kchs + 1) * Val(ksst.Text)
            dssd = kchs + 1
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь сечения Аs' = " + Format(asnn, "0.0####") + "см2" & s13
        End If


        If kvz <> 3 And ergr.Checked = False Then
            asnn = qd(kchr + 1) * Val(krst.Text)
            dssd = kchr + 1
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Площадь сечения Аs = " + Format(asnn, "0.0####") + "см2" & s13
        End If


MET22:
        ' In pile or wall runs with kpapvn > 0 or a plain-concrete result, the vnec area qasvn
        ' replaces the computed target before bars are chosen.
        If (kwall1 <> 0 Or Strings.Left(Command(), 5) = "svaya") And (kpapvn > 0 Or ksvpl1 = -333) Then asnn = qasvn


        Text3.Text = "" : Text4.Text = "" : Text6.Text = ""

        ' When Combo3's text contains that class label after its first character, the diameter
        ' search starts at index 5. Wall and first-pass pile runs start at index 6, or at ksvog+1
        ' when ksvog is set.
        If InStr(1, Combo3.Text, "A-III10-40)") > 1 Then I_D_MIN = 5
        If kwall1 = 1 Or (Strings.Left(Command(), 5) = "svaya" And kcom < 3 And iarm_sva = 0) Then I_D_MIN = 6
        If (kwall1 = 1 Or (Strings.Left(Command(), 5) = "svaya" And kcom < 3)) And ksvog <> -1 Then I_D_MIN = ksvog + 1
        ' ljk1 runs once for each index from 2 to I_D_MIN before the main search starts. With
        ' I_D_MIN = 1 it does not run at all.
        For k3 = 2 To I_D_MIN : Call ljk1() : Next k3
        ' sum11 = -1 means no diameter has been accepted yet. After the first acceptance in
        ' selection mode, sum11 holds that actual area, and later diameters (outside pile and wall
        ' runs) are sized to match it instead of asnn.
        sum11 = -1
        ' The loop walks the diameter table qd(1..16), which holds bar areas in cm². Each index
        ' writes one line into Text3, Text4 and Text6, and the first index that passes every check
        ' is taken as the choice.
        For k3 = I_D_MIN To 16

MET33:
            ' In selection mode indices 2 and 4 are never tried: ljk or vnvn runs and k3 moves
            ' past them. The sortd flags hide further indices. For indices 5 and up a hidden entry
            ' jumps straight to Next, so it writes no row.
            If ergr.Checked = True And k3 = 4 Then Call ljk() : k3 = 5
            If ergr.Checked = True And k3 = 2 Then Call vnvn() : k3 = 3
            If k3 = 1 And sortd(0) = False Then Call vnvn() : k3 = 2 : GoTo MET33
            If k3 = 3 And sortd(1) = False Then Call vnvn() : k3 = 4 : GoTo MET33
            If k3 >= 5 Then
                If sortd(k3 - 3) = False Then Call vnvn() : GoTo MET50 Else GoTo MET40
            Else
MET40:
            End If
            ' s88 is the width available to the tension bars and ss88 the width for the compressed
            ' bars. Both equal b for a rectangle. Otherwise dvut is called and they become jb and
            ' the flange width jb_.
            qe(k3) = 0
            s88 = qb : ss88 = qb 'предварительная арматура
            If _Toolbar4_Button1.Checked = False Then
                Call dvut()
                s88 = jb : ss88 = jb_
            End If
            If Val(shp99) = 0 And ar = 0 Then

                If ergr.Checked = True Then
                    ' The target area grows by a tenth of asnn for each unit in kpaptr+kpapvn, on
                    ' top of ktre times asnn. With ktre = 1 and kpapvn = 2 the target is 1.2·asnn,
                    ' so each crack-driven rerun asks for more steel. The count is
                    ' Fix(target/qd)+1: 4.311/1.131 = 3.8 gives 4 bars.
                    k33 = Fix(((asnn * (kpaptr + kpapvn)) / 10 + asnn * Val(ktre.Text)) / qd(k3)) + 1
                    If sum11 > 0 And Strings.Left(Command(), 5) <> "svaya" And kwall1 = 0 Or sum11 > 0 And (Strings.Left(Command(), 5) = "svaya" Or kwall1 <> 0) And isttt = 0 Then k33 = sum11 / qd(k3) + 1
                End If
                If ergr.Checked = False Then k33 = Fix(asnn / qd(k3)) + 1
METYT:
                ' The spacing in mm is (width − 2·cover)·10/(count − 1). Bars are spread across
                ' the full width with CheckBox1 on a rectangle. For example, width 20, cover 3 and
                ' 4 bars give Int(140/3) = 46 mm.
                If k33 > 1 Then

                    If _Toolbar4_Button1.Checked = True And CheckBox1.Checked = True Then
                        If kvz <> 3 Then ss = Int(10 * s88 / k33)
                        If kvz = 3 Then ss = Int(10 * ss88 / k33)
                    Else
                        If kvz <> 3 Then ss = Int(10 * (s88 - 2 * Val(Text1(20).Text)) / (k33 - 1))
                        If kvz = 3 Then ss = Int(10 * (ss88 - 2 * Val(Text1(25).Text)) / (k33 - 1))
                    End If

                    ' Bars are added until the spacing is at most 200 mm for heights up to 0.15 m.
                    ' Above that height the limit is 400 mm (300 mm when ktra = 1) and also 1.5·h
                    ' in mm. For example, h = 0.4 m gives min(400, 600) = 400. jdhue turns these
                    ' limits off.
                    If Val(Text1(0).Text) <= 0.15 And ss > 200 And jdhue.Checked = False Then k33 = k33 + 1 : GoTo METYT
                    If Val(Text1(0).Text) > 0.15 And ktra = 0 And (ss > 400 Or ss > Val(Text1(0).Text) * 1000 * 1.5) And jdhue.Checked = False Then k33 = k33 + 1 : GoTo METYT
                    If Val(Text1(0).Text) > 0.15 And ktra = 1 And (ss > 300 Or ss > Val(Text1(0).Text) * 1000 * 1.5) And jdhue.Checked = False Then k33 = k33 + 1 : GoTo METYT

                Else
                    ' A single bar's spacing is taken as the whole width. Sections wider than 0.15
                    ' m also get a second bar unless kdm is checked.
                    If kvz <> 3 Then ss = s88 * 10
                    If kvz = 3 Then ss = ss88 * 10
                    If Val(Text1(0).Text) <= 0.15 And ss > 200 And jdhue.Checked = False Then k33 = k33 + 1 : GoTo METYT
                    If Val(Text1(0).Text) > 0.15 And ktra = 0 And (ss > 400 Or ss > Val(Text1(0).Text) * 1000 * 1.5) And jdhue.Checked = False Then k33 = k33 + 1 : GoTo METYT
                    If Val(Text1(0).Text) > 0.15 And ktra = 1 And (ss > 300 Or ss > Val(Text1(0).Text) * 1000 * 1.5) And jdhue.Checked = False Then k33 = k33 + 1 : GoTo METYT
                    If Val(Text1(1).Text) > 0.15 And kdm.Checked = False Then k33 = k33 + 1 : GoTo METYT


                End If
            Else
                If ar <> 0 Then
                Else

                    ' With an entered spacing, the count is Fix((width − 2·cover)/spacing + 1 +
                    ' 0.01), where 0.01 absorbs rounding in exact divisions. For example, width
                    ' 20, cover 3 and a 100 mm step give Fix(2.41) = 2 bars. A spacing equal to
                    ' the width within 0.1 mm means a single bar.
                    ss7 = Val(shp99) / 10
                    If _Toolbar4_Button1.Checked = True And CheckBox1.Checked = True Then
                        If kvz <> 3 Then k33 = Fix((s88 - ss7) / ss7 + 1 + 0.01) : If Math.Abs(ss7 - s88) * 10 < 0.1 Then k33 = 1
                        If kvz = 3 Then k33 = Fix((ss88 - ss7) / ss7 + 1 + 0.01) : If Math.Abs(ss7 - ss88) * 10 < 0.1 Then k33 = 1

                    Else
                        If kvz <> 3 Then k33 = Fix((s88 - 2 * Val(Text1(20).Text)) / ss7 + 1 + 0.01) : If Math.Abs(ss7 - s88) * 10 < 0.1 Then k33 = 1
                        If kvz = 3 Then k33 = Fix((ss88 - 2 * Val(Text1(25).Text)) / ss7 + 1 + 0.01) : If Math.Abs(ss7 - ss88) * 10 < 0.1 Then k33 = 1
                    End If

                    If Strings.Left(Command(), 5) = "svaya" Or kwall1 <> 0 Then ksvo12 = k33

                    ' A diameter that cannot reach the target area at the entered spacing gets a
                    ' count of 0, which marks it as failed in Text3. The target is the enlarged
                    ' one before any acceptance, sum11 after it, and plain asnn in check mode.
                    If k33 * qd(k3) < (asnn * Val(ktre.Text) + asnn * (kpaptr + kpapvn) / 10) And ergr.Checked = True And sum11 = -1 Then k33 = 0
                    If k33 * qd(k3) < sum11 And ergr.Checked = True And sum11 > 0 Then k33 = 0
                    If k33 * qd(k3) < asnn And ergr.Checked = False Then k33 = 0
                    ss = Fix(ss7 * 10)
                End If
                ' ar and aps are set when the run retries with more compressed steel, and they fix
                ' the count and spacing of this face. They are cleared before the next pass.
                If ar <> 0 Then k33 = ar : ss = aps
            End If
            sys9 = sys8
            sss = ""

            ' The empty branch skips every spacing check during a support pass with Option6 while
            ' Text1(17) is hidden.
            If (krs = 1 Or krs = 2) And Option6.Checked = True And Text1(17).Visible = False Then
            Else

                ' The proc routines exchange data only through the shared fields k1_1 (diameter
                ' index), ishag_1 (spacing), ikolst_1 (count) and s1_proc1 (flag). The fields are
                ' loaded before each call and copied back afterwards, so a routine's adjustment
                ' reaches ss, k33 and sss. proc2 flags "< d".
                k1_1 = k3
                ishag_1 = ss
                ikolst_1 = k33
                s1_proc1 = sss
                Call proc2()
                ss = ishag_1
                k33 = ikolst_1
                sss = s1_proc1

                If sss = "< d" And kot = 1 And errtg.Checked = True And dssd = k3 Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Шаг стержней меньше d" + s13

                sys9 = sys8
                ' eee checked skips all further clear-distance checks for this diameter.
                If eee.Checked = True Then GoTo pppr

                k1_1 = k3
                ishag_1 = ss
                ikolst_1 = k33
                s1_proc1 = sss
                ' proc1 uses the same shared-field hand-off and flags a spacing below 2d.
                Call proc1()
                ss = ishag_1
                k33 = ikolst_1
                sss = s1_proc1
                If sss = "< 2d" And kot = 1 And errtg.Checked = True And dssd = k3 Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Шаг стержней меньше 2d" + s13

                jccc1 = 0
                If eee.Checked = True Then GoTo pppr

                If (kvz <> 3 And krpsh = 0) Or (kvz = 3 And (krs = 4 Or krs = 3 Or ((krs = 2 Or krs = 1) And Option4.Checked = True)) And krpsh = 0) Or (krpsh = 1 And kvz = 3) Or (itrm = 2 And kvz <> 3) Then
                    ' For the tension face of a beam with a support moment (krs 3 or 4, or 1 or 2
                    ' with Option4), proc3 is skipped and control goes straight to the proc4 check
                    ' labelled MET29999.
                    If ktr = 0 And kvz <> 3 And (krs = 4 Or krs = 3 Or ((krs = 2 Or krs = 1) And Option4.Checked = True)) Then GoTo MET29999

                    ' imd is the minimum clear distance in mm used for the "< 25+d" check. It is
                    ' 50 for column work in axial-force mode and for the first two clicks of pile,
                    ' wall ("wall") and "ton" runs. The report prints imd when the check fails.
                    jccc1 = 1 : imd = 25
                    If (ivn = 1 And Command4.Text = "Колонна") Or (Strings.Left(Command(), 5) = "svaya" And kcom <= 2) Or (Strings.Left(Command(), 4) = "wall" And kwall <= 2) Or (Strings.Left(Command(), 3) = "ton" And kton <= 2) Then imd = 50

                    k1_1 = k3
                    ishag_1 = ss
                    ikolst_1 = k33
                    s1_proc1 = sss
                    Call proc3()
                    ss = ishag_1
                    k33 = ikolst_1
                    sss = s1_proc1

                End If


                If ((qh > 30 Or qb > 30) And ((dsyss <> Val(sys99) And dsyss + 1 <> Val(sys99) And dsyss - 1 <> Val(sys99)) And (kcom > 6 And Command() <> "" Or Command() = ""))) Then GoTo LOOP777
                If sss = "< 25+d" And kot = 1 And errtg.Checked = True And dssd = k3 Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Расстояние в свету между стержнями меньше " + Str(imd) + "мм" + s13

                If ((qh > 30 Or qb > 30) And ((dsysss <> Val((sys999)) And dsysss + 1 <> Val((sys999)) And dsysss - 1 <> Val((sys999))) And (kcom > 6 And Command() <> "" Or Command() = ""))) Then GoTo LOOP888

                If ((qh > 30 Or qb > 30) And ((dsyss <> Val((sys999)) And dsysss + 1 <> Val(sys99) And dsysss - 1 <> Val((sys999))) And (kcom > 6 And Command() <> "" Or Command() = ""))) Then GoTo LOOP888
                If eee.Checked = True Then GoTo pppr

                ' proc4 applies the 30 mm rule (or 50 mm in the same special runs) where proc3 did
                ' not run or where itrm = 2 on the compressed face, and flags "< 30+d".
                If ((kvz = 3 And krpsh = 0) Or (krpsh = 1 And kvz <> 3)) And jccc1 = 0 Or (itrm = 2 And kvz = 3) Then
MET29999:
                    imd = 30
                    If (ivn = 1 And Command4.Text = "Колонна") Or (Strings.Left(Command(), 5) = "svaya" And kcom <= 2) Or (Strings.Left(Command(), 4) = "wall" And kwall <= 2) Or (Strings.Left(Command(), 3) = "ton" And kton <= 2) Then imd = 50
                    k1_1 = k3
                    ishag_1 = ss
                    ikolst_1 = k33
                    s1_proc1 = sss
                    Call proc4()
                    ss = ishag_1
                    k33 = ikolst_1
                    sss = s1_proc1
                End If

metreshetka:
                If sss = "< 30+d" And kot = 1 And errtg.Checked = True And dssd = k3 Then If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Расстояние в свету между стержнями меньше " + Str(imd) + "мм" + s13

                If (dsys5 <> 5 And (kcom > 6 And Command() <> "" Or Command() = "")) Then GoTo LOOP777

            End If

pppr:


            ' Only the four spacing flags survive here. Any other leftover value is cleared, so
            ' that "%" is decided afresh by the percentage check below.
            If sss <> "< 2d" And sss <> "< d" And sss <> "< 25+d" And sss <> "< 30+d" Then sss = ""

            ' A row with neither bars nor spacing skips the percentage column and the spacing
            ' flags.
            If ss = 0 And k33 = 0 Then GoTo uuu
            ss7 = 0

            If ktr = 0 And Label11.Text = " Fmax,мм" Then GoTo uuu
            Label11.Text = " % армир"

            ' The percentage uses the depth measured from the face's own cover (Text1(25) for the
            ' compressed face). For example, 4 bars of 1.131 cm² in a 20×40 section with a 3 cm
            ' cover give 4.524/740·100 ≈ 0.61 %.
            If kvz = 3 Then c = Val(_Text1_25.Text) Else c = Val(_Text1_20.Text)
            Text6.Text = Text6.Text + Format(k33 * qd(k3) / qb / (qh - c) * 100, " 0.000") + s13
            If m_pr63.Checked = True Then

                ' For columns with compressive N under the m_pr63 rule, the minimum percentage
                ' depends on tm_ = Text1(2)·Text1(9)·100/(h−c). It is 0.1 % up to tm_ = 5 and 0.25
                ' % from 25, linear between. For example, tm_ = 15 gives 0.175 %. Otherwise the
                ' minimum is 0.1 %, or the pra entry when m_pr63 is off.
                If Command4.Text = "Колонна" Then
                    If Val(_Text1_8.Text) <= 0 Then

                        pr_arm1 = 0.1
                    Else
                        tm_ = Val(_Text1_2.Text) * Val(_Text1_9.Text)
                        If qh - c = 0 Then
                            pr_arm1 = 0.1
                        Else
                            tm_ = tm_ * 100 / (qh - c)
                            If tm_ <= 5 Then pr_arm1 = 0.1 Else If tm_ >= 25 Then pr_arm1 = 0.25 Else pr_arm1 = 0.1 + 0.15 * (tm_ - 5) / 20
                        End If
                    End If
                Else

                    pr_arm1 = 0.1
                End If

            Else

                pr_arm1 = Val(pra.Text)

            End If

            ' A diameter below the minimum percentage is rejected by setting sss to "%". The
            ' report explains the rejection only in check mode.
            If pr_arm1 > 0.0000000001 And k33 <> 0 And ((k33 * qd(k3)) / qb / (qh - c)) * 100 < pr_arm1 Then
                sss = "%"
                If kot = 1 And errtg.Checked = True Then Form3.R1.Text = Form3.R1.Text + "Не проходит по проценту армирования - " + Format(((k33 * qd(k3)) / qb / (qh - c)) * 100, "0.0##") + "%" + s13
            Else
                sss = ""
            End If
uuu:
            If dsys55 <> 5 And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo LOOP888


            Text3.Text = Text3.Text + Str(k33) + s13
            ' Pile and wall runs record the count of the diameter at ksvpl in ksvpl1, negated when
            ' it failed the percentage. When the concrete section sufficed and no count was found,
            ' clicks 4 and 6 use the negated entered-spacing count ksvo12.
            If (kwall1 <> 0 Or Strings.Left(Command(), 5) = "svaya") And ksvpl = k3 - 1 Then
                If ksvpl1 = -333 And k33 = 0 Then
                    If kcom = 4 Or kcom = 6 Then ksvpl1 = -ksvo12
                Else
                    ksvpl1 = k33
                    If sss = "%" Then ksvpl1 = -1 * ksvpl1
                End If
            End If

            ' Text4 shows the spacing when the diameter passed, "%" for a percentage failure, or
            ' the specific spacing flag.
            If sss = "" Then Text4.Text = Text4.Text + Str(ss) + s13
            If sss <> "" And sss <> "< 2d" And sss <> "< d" And sss <> "< 25+d" And sss <> "< 30+d" Then Text4.Text = Text4.Text + "%" + s13
            If sss = "< 2d" Then Text4.Text = Text4.Text + "< 2d" + s13
            If sss = "< d" Then Text4.Text = Text4.Text + "< d" + s13
            If sss = "< 25+d" Then Text4.Text = Text4.Text + "< 25+d" + s13
            If sss = "< 30+d" Then Text4.Text = Text4.Text + "< 30+d" + s13
            If ss = 0 And k33 = 0 Then Text6.Text = Text6.Text + s13

XXX:
            sys9 = sys8
            ' A diameter is accepted only while nothing is chosen yet for that face (kchr or kchs
            ' is -1), and only when stsh or stshs is 0 or names this index. So after a failed
            ' strength check exactly one next diameter is tried.
            If (Frame2.Text = "Армирование (нижняя)" And kchr = -1 And ergr.Checked = True And (stsh = 0 Or stsh = k3)) Or (Frame2.Text = "Армирование (верхняя)" And kchs = -1 And ergr.Checked = True And (stshs = 0 Or stshs = k3)) Then
                If sss = "" And ss <> 0 And k33 <> 0 Then
                    qfaf = k33 * qd(k3)
                    If asnn <> 0 Then sum11 = qfaf
                    If kvz <> 3 Then
                        ' The bar diameter in cm is recovered from its area as √(4A/π). For
                        ' example, 1.131 cm² gives 1.2 cm, reported as 12 mm.
                        qrdn = Math.Sqrt(Math.Abs((qd(k3) * 4 / 3.1415)))
                        qrshn1 = ss
                        qrkn = k33
                        If kot = 1 And ks77 <> 1 And kcom <> 4 And kcom <> 6 Then Form3.R1.Text = Form3.R1.Text + "Принимаем арматуру d=" + Format(qrdn * 10, "0") + "мм" + s13
                        If kot = 1 And ks77 <> 1 And kcom <> 4 And kcom <> 6 Then Form3.R1.Text = Form3.R1.Text + "Количество стержней " + Format(k33, "0") + "шт." + s13
                        If kot = 1 And ks77 <> 1 And kcom <> 4 And kcom <> 6 Then Form3.R1.Text = Form3.R1.Text + "Фактическая площадь As=" + Format(qfaf, "0.00###") + "см2" + s13
                        ssvayaf = Str(qfaf)
                        isv_d = qrdn * 10
                        isv_k = k33
                    End If
                    If kvz = 3 Then
                        qrdv = Math.Sqrt(Math.Abs((qd(k3) * 4 / 3.1415)))
                        qrshv1 = ss
                        qrkv = k33
                        shv31 = ss
                        If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Принимаем арматуру d=" + Format(qrdv * 10, "0") + "мм" + s13
                        If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Количество стержней " + Format(k33, "0") + "шт." + s13
                        If kot = 1 And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text + "Фактическая площадь As'=" + Format(qfaf, "0.00###") + "см2" + s13
                    End If
                    ' kop3 is 1 only while the matching Option3 button is set here. Option3's
                    ' index is one below the qd index, which is why other code reads qd(kchr+1)
                    ' and qd(kchs+1).
                    kop3 = 1
                    If Frame2.Text = "Армирование (нижняя)" Then kchr = k3 - 1 : Option3(k3 - 1).Checked = True
                    If Frame2.Text = "Армирование (верхняя)" Then kchs = k3 - 1 : Option3(k3 - 1).Checked = True
                    kop3 = 0
                End If
                ' The "could not select reinforcement" message is written once, at the last index,
                ' for wall runs and certain pile clicks, and only for the tension face.
                If k33 = 0 And (kwall1 <> 0 Or Strings.Left(Command(), 5) = "svaya" And (kcom = 1 Or kcom = 2 Or kcom = 5 Or kcom = 3)) Then

                    If k3 = 16 Then

                        If kvz <> 3 Then
                            If kot = 1 And ks77 <> 1 And kpaptr = 0 Then Form3.R1.Text = Form3.R1.Text + "Не удалось подобрать арматуру !" + s13
                            If kot = 1 And ks77 <> 1 And kpaptr <> 0 Then Form3.R1.Text = Form3.R1.Text + "Не удалось подобрать арматуру ! (расчет на трещину)" + s13
                        End If

                    End If
                End If

                If k33 = 0 And (kwall1 <> 0 Or Strings.Left(Command(), 5) = "svaya") And ksvpl1 = -333 Then
                    If k3 = 16 Then

                        If kvz <> 3 Then
                            If kot = 1 And kpaptr = 0 Then Form3.R1.Text = Form3.R1.Text + "Не удалось подобрать арматуру !" + s13
                        End If

                    End If
                End If
            End If

            ' In check mode, the row whose index matches the entered diameter supplies the actual
            ' area, diameter, count and spacing. A percentage failure is stored as a negative
            ' area, which the summary later reports.
            If (Frame2.Text = "Армирование (нижняя)" And kchr = k3 - 1 And errtg.Checked = True) Or (Frame2.Text = "Армирование (верхняя)" And kchs = k3 - 1 And errtg.Checked = True) Then
                qfaf = k33 * qd(k3)
                If asnn <> 0 Then sum11 = qfaf
                If kvz <> 3 Then
                    qrdn = Math.Sqrt(Math.Abs((qd(k3) * 4 / 3.1415)))
                    qrshn1 = ss
                    qrkn = k33
                End If
                If kvz = 3 Then
                    qrdv = Math.Sqrt(Math.Abs((qd(k3) * 4 / 3.1415)))
                    qrshv1 = ss
                    qrkv = k33
                    shv31 = ss
                End If
                If sss = "%" Then qfaf = -qfaf
            End If
            xs_c = xs_c + 0.5

            If ((dsys4 <> 4 Or dsys7 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 2)) And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo LOOP777

MET50:
        Next k3
        ' Pile and wall runs in selection mode skip the strength verification and resume at
        ' MET95411A.
        If Strings.Left(Command(), 5) = "svaya" Or kwall1 <> 0 Then If errtg.Checked = False Then GoTo MET95411A
MET1655:
        ar = 0
        aps = 0
        If (dsys44 <> 4 Or dsys77 <> 4 And Math.Abs(Minute(ttime) - Minute(TimeOfDay)) > 5) And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo LOOP888
        ' After the tension face, the compressed face is processed when As' was needed (kvz = 1)
        ' or when checking with hkdj. The tension target and area are parked in asz98 and qfaf9,
        ' Command5_Click switches to the top face, and the search reruns from MET666 with kvz = 3.
        If kvz = 1 Or (hkdj.Checked = True And errtg.Checked = True And kvz = 0) Or (hkdj.Checked = False And errtg.Checked = True And kvz = 0 And memsnos <> "") Then

            asz98 = asnn : qfaf9 = qfaf : qfaf = 0
            Call Command5_Click(Command5, New System.EventArgs()) : kvz = 3
            Text5.Refresh()
            Text3.Refresh()
            Text4.Refresh()
            Text6.Refresh()
            GoTo MET666
        End If
        If kvz = 3 Then
            ' Back from the compressed face: its target moves to asn and its actual area to qfavf,
            ' the tension values are restored, and Command3_Click switches the display back.
            asn = asnn : asnn = asz98 : qfavf = qfaf : qfaf = qfaf9
            Call Command3_Click(Command3, New System.EventArgs())
            Text5.Refresh()
            Text3.Refresh()
            Text4.Refresh()
            Text6.Refresh()
        End If

        If kvz = 4 Then kvz = 3
        ' For T-sections (neither rectangular nor toolbar button 4), if Rs·As fits within the
        ' flange force Rb·bf·hf + Rsc·As', the section is checked as a rectangle of width bf by
        ' falling through with qb = bf. Otherwise the web formulas below run and control jumps to
        ' et1.
        If _Toolbar4_Button1.Checked = False And _Toolbar4_Button4.Checked = False Then
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Значение Rs*As = " + Format(qra * qfaf, "0.0####") + "кг" + s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Ширина верхней полки bf' = " + Format(jb_, "0.0####") + "см" + s13
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Высота верхней полки hf' = " + Format(jhf, "0.0####") + "см" + s13
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие (8.6): Rs*As <= Rb*bf'*hf' + Rsc*As' = " + Format(qrb * jb_ * jhf + qfavf * Val(Combo3.Text), "0.0####") + "кг" + s13
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Проверяем условие (6.5 СП 295.1325800.2017): Rs*As <= Rb*bf'*hf' = " + Format(qrb * jb_ * jhf + qfavf * Val(Combo3.Text), "0.0####") + "кг" + s13
            If qra * qfaf <= qrb * jb_ * jhf + qfavf * Val(Combo3.Text) Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие выполняется - расчет выполняем как прямоугольного сечения шириной bf'" + s13
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Принимаем b = bf'" + s13
                qb = jb_
            Else
                If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Условие (8.6) не выполняется" + s13
                If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие (6.5 СП 295.1325800.2017) не выполняется" + s13
                qrx = (qra * qfaf - Val(Combo3.Text) * qfavf - qrb * (jb_ - qb) * jhf) / qrb / qb
                If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны (формула 8.8) Х = (Rs*As-Rsc*As'-Rb*(bf-b)*hf)/Rb/b = " + Format(qrx, "0.0####") + "см" + s13
                If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны (формула 6.7 СП 295.1325800.2017) Х = (Rs*As-Rb*(bf-b)*hf)/Rb/b = " + Format(qrx, "0.0####") + "см" + s13

                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Er*h0 = " + Format(qsr * qh0, "0.0####") + "см" + s13
                ' A compressed depth beyond ξR·h0 is capped at ξR·h0. Under ktra = 1 this case is
                ' instead refused with a message, because that code requires a different method.
                If qrx > qsr * qh0 Then
                    If ktra = 1 Then MsgBox("Согласно требования СП 295.1325800.2017 п.6.1.10 при Х > Er*h0 расчет необходимо выполнять по НДМ.", MsgBoxStyle.Exclamation, "Сообщение") : GoTo MET6666
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "При Х > Er*h0 принимаем Х = Er*h0" + s13
                    qrx = qsr * qh0
                End If

                ss77 = qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)) + qrb * (jb_ - qb) * jhf * (qh0 - 0.5 * jhf)
                If qm <= ss77 Then
                    If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения обеспечена M <= Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a')+Rb*(bf-b)*hf*(h0-hf/2) = " + Format(ss77, "0.0###") + "кг*см " + s13
                    If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения обеспечена M <= Rb*b*X*(h0-0.5*X)+Rb*(bf-b)*hf*(h0-hf/2) = " + Format(ss77, "0.0###") + "кг*см " + s13
                    If ktra = 0 And b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения обеспечена M <= Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a')+Rb*(bf-b)*hf*(h0-hf/2)=" + Format(ss77, "0.0###") + "кг*см " + s13
                    If ktra = 1 And b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения обеспечена M <= Rb*b*X*(h0-0.5*X)+Rb*(bf-b)*hf*(h0-hf/2)=" + Format(ss77, "0.0###") + "кг*см " + s13
                    If qm / ss77 <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                    If qm / ss77 > 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                    Text8(0).Text = "Mа:" + Format(qm / ss77, "0.00")
                Else


                    ' In selection mode a failed check retries with the next diameter. For
                    ' example, a failure at kchr = 5 (qd index 6) sets stsh = 7, unticks the
                    ' option and clears kchr and qfaf before returning to MET666. At kchr = 15,
                    ' the last index, no retry is possible.
                    If kchr <> 15 And ergr.Checked = True Then
                        stsh = kchr + 2
                        Option3(kchr).Checked = False
                        kchr = -1
                        qfaf = 0
                        GoTo MET666
                    End If
                    If ktra = 0 And b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения не обеспечена M > Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a')+Rb*(bf-b)*hf*(h0-hf/2) = " + Format(ss77, "0.0###") + "кг*см " + s13
                    If ktra = 1 And b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения не обеспечена M > Rb*b*X*(h0-0.5*X)+Rb*(bf-b)*hf*(h0-hf/2) = " + Format(ss77, "0.0###") + "кг*см " + s13


                    If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M > Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a')+Rb*(bf-b)*hf*(h0-hf/2) = " + Format(ss77, "0.0###") + "кг*см " + s13
                    If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M > Rb*b*X*(h0-0.5*X)+Rb*(bf-b)*hf*(h0-hf/2) = " + Format(ss77, "0.0###") + "кг*см " + s13
                    Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)

                    Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    Text8(0).Text = "Mа:" + Format(qm / ss77, "0.00")
                End If
MET6666:
                GoTo et1
            End If
        End If


        ' Singly reinforced check: X = Rs·As/(Rb·b). For example, 4.52 cm², Rs = 3550, Rb = 115
        ' and b = 20 give X ≈ 6.98 cm. With ξR·h0 = 18 the capacity is 16046·(36−3.49) ≈ 521600
        ' kg·cm, so 500000 gives a ratio of 0.96 (yellow).
        If qfaf > 0 And kvz = 0 Then
            qrx = qra * qfaf / qrb / qb

            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны (формула 8.5) Х=Rs*As/Rb/b=" + Format(qrx, "0.0####") + "см" + s13
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны (формула 6.4 СП 295.1325800.2017) Х=Rs*As/Rb/b=" + Format(qrx, "0.0####") + "см" + s13


            If qrx < qsr * qh0 Then
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие X<Er*h0 выполняется - проверяем прочность сечения :" + s13
                If qm <= qra * qfaf * (qh0 - 0.5 * qrx) Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения обеспечена M <= Rs*As*(h0-0.5*X)=" + Format(qra * qfaf * (qh0 - 0.5 * qrx), "0.0###") + "кг*см " + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения обеспечена M <= Rs*As*(h0-0.5*X)=" + Format(qra * qfaf * (qh0 - 0.5 * qrx), "0.0###") + "кг*см " + s13
                    If qm / (qra * qfaf * (qh0 - 0.5 * qrx)) <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                    If qm / (qra * qfaf * (qh0 - 0.5 * qrx)) > 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                    Text8(0).Text = "Mа:" + Format(qm / (qra * qfaf * (qh0 - 0.5 * qrx)), "0.00")
                Else
                    If kchr <> 15 And ergr.Checked = True Then
                        stsh = kchr + 2
                        Option3(kchr).Checked = False
                        kchr = -1
                        qfaf = 0
                        GoTo MET666
                    End If
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения не обеспечена M > Rs*As*(h0-0.5*X)=" + Format(qra * qfaf * (qh0 - 0.5 * qrx), "0.0###") + "кг*см " + s13
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M > Rs*As*(h0-0.5*X)=" + Format(qra * qfaf * (qh0 - 0.5 * qrx), "0.0###") + "кг*см " + s13
                    Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)

                    Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    Text8(0).Text = "Mа:" + Format(qm / (qra * qfaf * (qh0 - 0.5 * qrx)), "0.00")
                End If
            Else
                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие X<Er*h0 не выполняется - проверяем прочность сечения :" + s13
                If b_otchet = True Then Text5.Text = Text5.Text + "Условие X<Er*h0 не выполняется" + s13
                ' ktra = 1 sends the over-reinforced case to nemetal at qrt3 instead of the
                ' Ar·Rb·b·h0² limit.
                If ktra = 1 Then GoTo qrt3
                If qm <= qar * qb * qrb * qh0 ^ 2 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения обеспечена M <= Ar*Rb*h0*h0*b=" + Format(qar * qrb * qb * qh0 ^ 2, "0.0###") + "кг*см " + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения обеспечена M <= Ar*Rb*h0*h0*b=" + Format(qar * qrb * qb * qh0 ^ 2, "0.0###") + "кг*см " + s13
                    If qm / (qar * qrb * qb * qh0 ^ 2) <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                    If qm / (qar * qrb * qb * qh0 ^ 2) > 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                    Text8(0).Text = "Mа:" + Format(qm / (qar * qb * qrb * qh0 ^ 2), "0.00")
                Else
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M > Ar*Rb*h0*h0*b=" + Format(qar * qrb * qb * qh0 ^ 2, "0.0###") + "кг*см " + s13

                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения не обеспечена M > Ar*Rb*h0*h0*b=" + Format(qar * qb * qrb * qh0 ^ 2, "0.0###") + "кг*см " + s13
                    If kchr <> 15 And ergr.Checked = True Then
                        stsh = kchr + 2
                        Option3(kchr).Checked = False
                        kchr = -1
                        qfaf = 0
                        GoTo MET666
                    End If
                    If ergr.Checked = True And kchr <> -1 Then
                        Option3(kchr).Checked = False
                        kchr = -1
                    End If
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения не обеспечена M > Ar*Rb*h0*h0*b=" + Format(qar * qb * qrb * qh0 ^ 2, "0.0###") + "кг*см " + s13
                    Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)

                    Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    Text8(0).Text = "Mа:" + Format(qm / (qar * qb * qrb * qh0 ^ 2), "0.00")
                End If
            End If
        End If
qrt:

LKM:
        ' The doubly reinforced check runs only after both faces have positive actual areas (kvz =
        ' 3). Otherwise the summary at et1 follows.
        If kvz <> 3 Or qfaf <= 0 Or qfavf <= 0 Then GoTo et1
        ' qrx deducts the compressed steel's force and qrx1 does not. Both decide whether the
        ' compressed bars can be counted.
        qrx = (qra * qfaf - Val(Combo3.Text) * qfavf) / qrb / qb
        qrx1 = qra * qfaf / qrb / qb
        If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны (формула 8.5) Х = (Rs*As-Rsc*As')/Rb/b = " + Format(qrx, "0.0####") + "см" + s13
        If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны (формула 6.4 СП 295.1325800.2017) Х = Rs*As/Rb/b = " + Format(qrx, "0.0####") + "см" + s13
        If b_otchet = True Then Text5.Text = Text5.Text + "Высота сжатой зоны X = " + Format(qrx, "0.0####") + "см" + s13
        If t319.Checked = True And qrx / qh0 > qsr Then GoTo uo_777

        If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны без учета сжатой арматуры (формула 8.5) Х1 = (Rs*As)/Rb/b = " + Format(qrx1, "0.0####") + "см" + s13
        If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны без учета сжатой арматуры (формула 6.4 СП 295.1325800.2017) Х1 = (Rs*As)/Rb/b = " + Format(qrx1, "0.0####") + "см" + s13
        If b_otchet = True Then Text5.Text = Text5.Text + "Высота сжатой зоны без сжатой арматуры Х1 = " + Format(qrx1, "0.0####") + "см" + s13
        ' A non-positive X, or X1 below twice the compressed cover, leads to the check about the
        ' compressed steel's level in uo_77A instead of the usual formulas.
        If qrx <= 0 Or qrx1 < 2 * Val(Text1(25).Text) Or (qrx <= 0 And qrx1 < 2 * Val(Text1(25).Text)) Then
            If kot = 1 And (qrx <= 0 And qrx1 >= 2 * Val(Text1(25).Text)) Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны Х<=0 - выполняем проверку по формуле 8.9" + s13
            If kot = 1 And (qrx1 < 2 * Val(Text1(25).Text)) Then Form3.R1.Text = Form3.R1.Text + "Высота сжатой зоны Х1<2*a' - выполняем проверку по формуле 8.9, подставив вместо а' значение x/2" + s13

            GoTo uo_77A
        End If

qrt3:
        Call nemetal()
        ' Under ktra = 1, a depth above ξR·h0 is replaced by qrx3 and checked directly with the
        ' formula at NNNN3.
        If ktra = 1 And qrx / qh0 > qsr Then qrx = qrx3 : GoTo NNNN3

        GoTo qrt1
uo_777:
        ' An over-limit depth with t319 on increases the compressed steel in selection mode. ar
        ' and aps fix the current top bars for that retry. In check mode the run ends red after
        ' undoing the support or exchange state.
        ar = 0 : aps = 0

        If ergr.Checked = True Then

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие E=X/h0<=Er не выполняется" + s13
            If b_otchet = True Then Text5.Text = Text5.Text + "Условие E=X/h0<=Er не выполняется" + s13
            ar = qrkv : aps = shv31
            GoTo MET95411
        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие E=X/h0<=Er не выполняется" + s13
            If b_otchet = True Then Text5.Text = Text5.Text + "Условие E=X/h0<=Er не выполняется" + s13

            If krss = 1 Then krss = 0 : sarz = "" : Option6.Checked = True
            If krs > 2 And ktr = 0 Then Call obmen()
            If (Option4.Checked Or Option6.Checked) And (krs = 2 Or krs = 1) And ktr = 0 Then Call obmen()
            Text5.BackColor = System.Drawing.Color.Red
            GoTo METEXIT
        End If

qrt1:
        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Относительная высота сжатой зоны Е=X/h0=" + Format(qrx / qh0, "0.0####") + s13
        If qrx / qh0 <= qsr Then
            If kot = 1 And ktra = 0 Then Form3.R1.Text = Form3.R1.Text + "Условие E = X/h0 <= Er выполняется - прочность сечения проверяем по формулам 8.3 и 8.4:" + s13
            If kot = 1 And ktra = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие E = X/h0 <= Er выполняется - прочность сечения проверяем по формулам 6.2 и 6.3 СП 295.1325800.2017:" + s13
NNNN3:
            If qm <= qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)) Then
                If ktra = 0 Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения обеспечена M < Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a') = " + Format(qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения обеспечена M < Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a') = " + Format(qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                Else
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения обеспечена M < Rb*b*X*(h0-0.5*X) = " + Format(qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения обеспечена M < Rb*b*X*(h0-0.5*X) = " + Format(qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                End If
                If qm / (qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text))) <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                If qm / (qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text))) > 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                Text8(0).Text = "Mа:" + Format(qm / (qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text))), "0.00")
            Else
qrt2:
                If ktra = 0 And kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M > Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a') = " + Format(qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                If ktra = 1 And kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M > Rb*b*X*(h0-0.5*X) = " + Format(qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                ' On failure the tension steel grows first (kvz = 4). Only when the tension index
                ' is at its last value does control fall to MET95411, which grows the compressed
                ' steel.
                If kchr <> 15 Then
                    If kchr <> 15 And ergr.Checked = True Then

                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Увеличиваем растянутую арматуру" + s13
                        stsh = kchr + 2
                        Option3(kchr).Checked = False
                        kvz = 4
                        kchr = -1
                        qfaf = 0
                        GoTo MET666
                    End If
                    GoTo IEHXC1
                End If
MET95411:
                If kchs <> 15 And ergr.Checked = True Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Увеличиваем сжатую арматуру" + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Увеличиваем сжатую арматуру" + s13

                    ' The next compressed index skips the indices the selection loop never tries.
                    ' kchs 0 or 2 would lead to qd index 2 or 4, so stshs jumps one further.
                    If kchs <> 0 And kchs <> 2 Then stshs = kchs + 2
                    If kchs = 0 Or kchs = 2 Then stshs = kchs + 3

                    ' asnn is switched to the compressed target and the tension target is parked
                    ' in asz98, so the rerun sizes the top bars. qfavf is zeroed so that the
                    ' failed top area is not counted.
                    asz98 = asnn : qfaf9 = qfaf : asnn = asn : qfaf = 0
                    Call Command5_Click(Command5, New System.EventArgs())
                    kvz = 3
                    Option3(kchs).Checked = False
                    kchs = -1
                    qfavf = 0
                    sys9 = sys8
                    GoTo MET666
                End If
' IEHXC1 is reached when nothing more can be enlarged. In selection mode both face choices are
' cleared before the failure is reported in red.
IEHXC1:
                ar = 0
                aps = 0

                If ergr.Checked = True And kchr <> -1 Then
                    Call Command3_Click(Command3, New System.EventArgs())
                    Option3(kchr).Checked = False
                    kchr = -1
                End If
                If ergr.Checked = True And kchs <> -1 Then
                    Call Command5_Click(Command5, New System.EventArgs())
                    Option3(kchs).Checked = False
                    kchs = -1
                End If

                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M>=Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a')=" + Format(qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения не обеспечена M>=Rb*b*X*(h0-0.5*X)+Rsc*As'*(h0-a')=" + Format(qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)

                Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                Text8(0).Text = "Mа:" + Format(qm / (qrb * qb * qrx * (qh0 - 0.5 * qrx) + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text))), "0.00")
            End If


        Else
            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Условие E=X/h0<=Er не выполняется - прочность сечения проверяем по формуле :" + s13
            ' Above the limiting depth, the capacity is Ar·Rb·b·h0² + Rsc·As'·(h0−a'). The same
            ' grow-tension-then-compression retry applies on failure.
            If qm < qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)) Then

                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения обеспечена M<Ar*Rb*b*h0*h0+Rsc*As'*(h0-a')=" + Format(qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения обеспечена M<Ar*Rb*b*h0*h0+Rsc*As'*(h0-a')=" + Format(qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                If qm / (qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text))) <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                If qm / (qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text))) > 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)

                Text8(0).Text = "Mа:" + Format(qm / (qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text))), "0.00")
            Else


                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M >= Ar*Rb*b*h0*h0+Rsc*As'*(h0-a')=" + Format(qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13

                If kchr <> 15 Then
                    If kchr <> 15 And ergr.Checked = True Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Увеличиваем растянутую арматуру" + s13
                        stsh = kchr + 2
                        Option3(kchr).Checked = False
                        kvz = 4
                        kchr = -1
                        qfaf = 0
                        GoTo MET666
                    End If
                ElseIf kchs <> 15 Then
                    If kchs <> 15 And ergr.Checked = True Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Увеличиваем сжатую арматуру" + s13
                        If kchs <> 0 And kchs <> 2 Then stshs = kchs + 2
                        If kchs = 0 Or kchs = 2 Then stshs = kchs + 3
                        asz98 = asnn : qfaf9 = qfaf : asnn = asn : qfaf = 0
                        Call Command5_Click(Command5, New System.EventArgs())
                        kvz = 3
                        Option3(kchs).Checked = False
                        kchs = -1
                        qfavf = 0

                        GoTo MET666
                    End If
                End If
IEHXC:
                If ergr.Checked = True And kchr <> -1 Then

                    Call Command3_Click(Command3, New System.EventArgs())
                    Option3(kchr).Checked = False
                    kchr = -1
                End If
                If ergr.Checked = True And kchs <> -1 Then
                    Call Command5_Click(Command5, New System.EventArgs())
                    Option3(kchs).Checked = False

                    kchs = -1
                End If


                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения не обеспечена M >= Ar*Rb*b*h0*h0+Rsc*As'*(h0-a')=" + Format(qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения не обеспечена M >= Ar*Rb*b*h0*h0+Rsc*As'*(h0-a')=" + Format(qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)

                Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                Text8(0).Text = "Mа:" + Format(qm / (qar * qrb * qb * qh0 ^ 2 + Val(Combo3.Text) * qfavf * (qh0 - Val(Text1(25).Text))), "0.00")
            End If

qrt4:
        End If
        GoTo et1

uo_77A:
        If kvz = 3 And qfaf > 0 And qfavf > 0 Then
            qrx = (qra * qfaf - Val(Combo3.Text) * qfavf) / qrb / qb
            qrx1 = qra * qfaf / qrb / qb
            ' The capacity about the compressed bars is Rs·As·(h0−a') when X <= 0, or
            ' Rs·As·(h0−X1/2) when X1 < 2a'. For example, As = 4.52, Rs = 3550, h0 = 36 and X1 = 5
            ' give 16046·33.5 ≈ 537500 kg·cm.
            If qrx <= 0 And qrx1 >= 2 * Val(Text1(25).Text) Then ss9 = qra * qfaf * (qh0 - Val(Text1(25).Text))
            If qrx1 < 2 * Val(Text1(25).Text) Then ss9 = qra * qfaf * (qh0 - qrx1 / 2)

            If qm <= ss9 Then
                If qrx <= 0 And qrx1 >= 2 * Val(Text1(25).Text) Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения при X<0 обеспечена M<=Rs*As*(h0-a')=" + Format(qra * qfaf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения при X<0 обеспечена M <= Rs*As*(h0-a')=" + Format(qra * qfaf * (qh0 - Val(Text1(25).Text)), "0.0###") + "кг*см " + s13
                Else
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения при X1<2*a' обеспечена M<=Rs*As*(h0-X1/2)=" + Format(ss9, "0.0###") + "кг*см " + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения при X<2*a' обеспечена M <= Rs*As*(h0-X1/2)=" + Format(ss9, "0.0###") + "кг*см " + s13
                End If
                If qm / (ss9) <= 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                If qm / (ss9) > 0.9 Then Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                Text8(0).Text = "Mа:" + Format(qm / (ss9), "0.00")
            Else
                If qrx <= 0 And qrx1 >= 2 * Val(Text1(25).Text) Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения при X<0 не обеспечена M > Rs*As*(h0-a')=" + Format(ss9, "0.0###") + "кг*см " + s13
                Else
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения при X1<2*a' не обеспечена M > Rs*As*(h0-X1/2)=" + Format(ss9, "0.0###") + "кг*см " + s13
                End If
                If kchr <> 15 Then
                    If kchr <> 15 And ergr.Checked = True Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Увеличиваем растянутую арматуру" + s13
                        stsh = kchr + 2
                        Option3(kchr).Checked = False
                        kvz = 4
                        kchr = -1
                        qfaf = 0
                        GoTo MET666
                    End If
                ElseIf kchs <> 15 Then
                    If kchs <> 15 And ergr.Checked = True Then
                        If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Увеличиваем сжатую арматуру" + s13
                        If kchs <> 0 And kchs <> 2 Then stshs = kchs + 2
                        If kchs = 0 Or kchs = 2 Then stshs = kchs + 3
                        asz98 = asnn : qfaf9 = qfaf : asnn = asn : qfaf = 0
                        Call Command5_Click(Command5, New System.EventArgs())
                        kvz = 3
                        Option3(kchs).Checked = False
                        kchs = -1
                        qfavf = 0
                        GoTo MET666
                    End If
                End If
                If qrx <= 0 And qrx1 >= 2 * Val(Text1(25).Text) Then
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения при X<0 не обеспечена M > Rs*As*(h0-a')=" + Format(ss9, "0.0###") + "кг*см " + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения при X<0 не обеспечена M > Rs*As*(h0-a')=" + Format(ss9, "0.0###") + "кг*см " + s13
                Else
                    If kot = 1 Then Form3.R1.Text = Form3.R1.Text + "Прочность сечения при X1<2*a' не обеспечена M > Rs*As*(h0-X1/2)=" + Format(ss9, "0.0###") + "кг*см " + s13
                    If b_otchet = True Then Text5.Text = Text5.Text + "Прочность сечения при X1<2*a' не обеспечена M > Rs*As*(h0-X1/2)=" + Format(ss9, "0.0###") + "кг*см " + s13
                End If
                If ergr.Checked = True And kchr <> -1 Then
                    Call Command3_Click(Command3, New System.EventArgs())
                    Option3(kchr).Checked = False
                    kchr = -1
                End If
                If ergr.Checked = True And kchs <> -1 Then
                    Call Command5_Click(Command5, New System.EventArgs())
                    Option3(kchs).Checked = False
                    kchs = -1
                End If

                Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                Text8(0).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                Text8(0).Text = "Mа:" + Format(qm / (ss9), "0.00")
            End If
        End If
uo_778:
        sys9 = sys8
qqq12:

' et1 writes the common summary. For krs = 4 both loads are printed.
et1:
        If b_otchet = True Then
            Text5.Text = Text5.Text + "Относительная высота сжатой зоны Е:" + Format(qrx / qh0, "0.0###") + s13
            Text5.Text = Text5.Text + "Граничная относительная" + s13 + "высота сжатой зоны Еr: " + Format(qsr, "0.0###") + s13
            Text5.Text = Text5.Text + "Высота сжатой зоны X, cм: " + Format(qrx, "0.0###") + s13
            Text5.Text = Text5.Text + "Значение Er*h0, cм: " + Format(qsr * qh0, "0.0###") + s13

            Text5.Text = Text5.Text + s13
            If ktr = 0 And krs <> 4 Then Text5.Text = Text5.Text + "Нагрузка, кг/м: " + Str(Int(q * 1000) / 1000) + s13
            If ktr = 0 And krs = 4 Then Text5.Text = Text5.Text + "Нагрузка (q1/q2), кг/м: " + Str(Int(q * 1000) / 1000) + "/" + Str(Int(q55 * 1000) / 1000) + s13

            Text5.Text = Text5.Text + "MAX Момент, кг*см: " + Str(Int(qm * 1000) / 1000) + s13
            Text5.Text = Text5.Text + s13

        End If

        If errtg.Checked = True Then
            If b_otchet = True Then Text5.Text = Text5.Text + "Проверка растянутой арматуры:" + s13
        Else
            If b_otchet = True Then Text5.Text = Text5.Text + "Подбор растянутой арматуры:" + s13
        End If


        ' The result turns red whenever no positive tension area was accepted, which includes the
        ' negative percentage-failure marker, and likewise for the compressed face when it was
        ' needed.
        If qfaf <= 0 Then Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        If qfavf <= 0 And kvz = 3 Then Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        If b_otchet = True Then
            If ergr.Checked = True Then Text5.Text = Text5.Text + "Требуемая площадь (растянутая), cм2: " + Format(asnn, "0.0###") + s13
            If Strings.Left(Command(), 3) <> "ton" Then Text5.Text = Text5.Text + "Фактическая площадь (растянутая), cм2: " + Format(Math.Abs(qfaf), "0.0###") + s13 + s13
            If errtg.Checked = True And qfaf = 0 Then Text5.Text = Text5.Text + "(заданный диаметр не проходит) " + s13 + s13
            If errtg.Checked = True And qfaf < 0 Then Text5.Text = Text5.Text + "(заданный диаметр не проходит по проценту армирования) " + s13 + s13

            If ergr.Checked = True And qfaf = 0 Then Text5.Text = Text5.Text + "(не удалось подобрать арматуру) " + s13 + s13
        End If
        If ergr.Checked = True And qfaf = 0 And kot = 1 Then Form3.R1.Text = Form3.R1.Text + "(не удалось подобрать арматуру) " + s13 + s13

        If kvz = 3 Then
            If b_otchet = True Then
                If errtg.Checked = True Then Text5.Text = Text5.Text + "Проверка сжатой арматуры:" + s13 Else Text5.Text = Text5.Text + "Подбор сжатой арматуры:" + s13
                If ergr.Checked = True Then Text5.Text = Text5.Text + "Требуемая площадь (сжатая), cм2: " + Format(asn, "0.0###") + s13
                Text5.Text = Text5.Text + "Фактическая площадь (сжатая), cм2: " + Format(Math.Abs(qfavf), "0.0###") + s13 + s13
                If errtg.Checked = True And qfavf = 0 Then Text5.Text = Text5.Text + "(заданный диаметр не проходит) " + s13 + s13
                If errtg.Checked = True And qfavf < 0 Then Text5.Text = Text5.Text + "(заданный диаметр не проходит по проценту армирования) " + s13 + s13

                If ergr.Checked = True And qfavf = 0 Then Text5.Text = Text5.Text + "(не удалось подобрать арматуру) " + s13 + s13
            End If
            If ergr.Checked = True And qfavf = 0 And kot = 1 Then Form3.R1.Text = Form3.R1.Text + "(не удалось подобрать арматуру) " + s13 + s13
        End If
MET1:
        If b_otchet = True Then Text5.Text = Text5.Text + s13

        ' After a successful support pass, both face columns and choices are saved. s80 and s81
        ' keep the ratios without their three-character prefixes. obmen switches to the span
        ' moment, and the span pass runs from LOOP999 with Option5.
        If krss = 1 And Option4.Checked = True And System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> &HFF Then

            Call Command3_Click(Command3, New System.EventArgs())
            t5t3 = Text3.Text : t5t4 = Text4.Text : t5t6 = Text6.Text
            Call Command5_Click(Command5, New System.EventArgs())
            t3t3 = Text3.Text : t3t4 = Text4.Text : t3t6 = Text6.Text
            stshs3 = kchs : stsh3 = kchr : qrdv3 = qrdv : qrkv3 = qrkv : qrshv13 = qrshv1
            qrdn3 = qrdn : qrkn3 = qrkn : qrshn13 = qrshn1

            If kot = 1 Then Form3.R1.Text = Form3.R1.Text + s13 + "***Выполняем расчет на пролетный момент***" + s13
            Text5.Text = Text5.Text + s13 + "***Выполняем расчет на пролетный момент***" + s13
            s80 = Text8(0).Text : s81 = Text8(1).Text : s80 = Strings.Right(s80, Len(s80) - 3) : s81 = Strings.Right(s81, Len(s81) - 3)
            sarz = ""
            ' With arz checked and no top count entered, the support pass's bottom spacing and
            ' count are written into both faces' inputs, so that the span pass uses matching bars.
            ' Each written text starts with the number, which Val reads back. The original inputs
            ' are kept in sarz1 to sarz4.
            If arz.Checked = True And Val(ksst.Text) = 0 And ergr.Checked = True Then sarz = "yes" : sarz1 = krst.Text : sarz2 = ksst.Text : sarz3 = shp1.Text : sarz4 = shp.Text
            If sarz = "yes" Then shp1.Text = Format(qrshn1, "0") + " - Шаг верхней арматуры,мм (0-произвольно)" : shp.Text = Format(qrshn1, "0") + " - Шаг нижней арматуры,мм (0-произвольно)" : ksst.Text = Format(qrkn, "0") + " - Количество верхних стержней (0-произвольно)" : krst.Text = Format(qrkn, "0") + " - Количество нижних стержней (0-произвольно)"
            If ergr.Checked = True Then kchs = -1 : kchr = -1 : Call obmen() Else Call obmen()
            If mnvrprt.Checked = True Then r5a = qm
            Option5.Checked = True
            GoTo LOOP999
        End If


        ' A failed support pass ends the sequence: the exchange is undone and the span pass is
        ' skipped.
        If krss = 1 And Option4.Checked = True And System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = &HFF Then Call obmen() : Option6.Checked = True : krss = 0
        If krss = 1 And Option5.Checked = True And System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> &HFF Then
            ' The span result is compared with the support result saved after the support pass
            ' using diameter × count products. Where the saved product is larger, the saved texts
            ' and choice are put back for that face. For example, a product of 3.6 against 4.0
            ' keeps the saved one.
            If qrdv * qrkv < qrdn3 * qrkn3 Then
                sys9 = sys8 : Call Command5_Click(Command5, New System.EventArgs())

                Text3.Text = t5t3
                Text4.Text = t5t4
                Text6.Text = t5t6
                kchs = stsh3 : qrdv = qrdn3 : qrkv = qrkn3 : qrshv1 = qrshn13 : Option6.Checked = True
                kop3 = 1 : Option3(kchs).Checked = True
                kop3 = 0
            End If

            If qrdn * qrkn < qrdv3 * qrkv3 Then
                Call Command3_Click(Command3, New System.EventArgs())
                Text3.Text = t3t3
                Text4.Text = t3t4
                Text6.Text = t3t6
                kchr = stshs3 : qrdn = qrdv3 : qrkn = qrkv3 : qrshn1 = qrshv13 : Option6.Checked = True
                kop3 = 1 : Option3(kchr).Checked = True
                kop3 = 0
            End If
            If mnvrprt.Checked = True Then dom99A555 = qm : p5a = qm
            If kot = 1 And qrkv <> 0 Then Form3.R1.Text = Form3.R1.Text + "Окончательно принимаем верхнюю арматуру диаметром: " + Format(qrdv * 10, "0") + "мм - " + Format(qrkv, "0") + "шт." + s13
            If kot = 1 And qrkn <> 0 Then Form3.R1.Text = Form3.R1.Text + "Окончательно принимаем нижнюю арматуру диаметром: " + Format(qrdn * 10, "0") + "мм - " + Format(qrkn, "0") + "шт." + s13


            Call ss880()
            krss = 0 : qrx = 0
            If sarz <> "" Then krst.Text = sarz2 : ksst.Text = sarz1 : shp1.Text = sarz4 : shp.Text = sarz3 : sarz = ""

            If dsys6 <> 1 And izaplent = 0 And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo LOOP777
            ' When both faces have bars, a final check pass follows. The columns and inputs are
            ' saved and check mode is forced. The chosen counts and spacings are written into the
            ' inputs, the two covers Text1(20) and Text1(25) are swapped through TextBox39, and
            ' the pass reruns from LOOP999 with kkonzs = 1.
            If qrkn > 0 And qrkv > 0 Then
                Call Command5_Click(Command5, New System.EventArgs())
                t5t3 = Text3.Text : t5t4 = Text4.Text : t5t6 = Text6.Text
                Call Command3_Click(Command3, New System.EventArgs())
                t6t3 = Text3.Text : t6t4 = Text4.Text : t6t6 = Text6.Text
                stshs3 = kchs : stsh3 = kchr
                sarz1 = krst.Text : sarz2 = ksst.Text : sarz3 = shp1.Text : sarz4 = shp.Text
                memsnos = ""

                ' CShort of a Boolean gives -1 for True and 0 for False. kerrtg = 0 therefore
                ' means the user was in selection mode, and the restore step uses it to switch
                ' back through ergr_Click.
                kerrtg = CShort(errtg.Checked)
                memsnos = Text5.Text
                If b_otchet = False Then MsgBox("Критическая ошибка", MsgBoxStyle.Critical, "Критическое сообщение")

                ' krtr remembers that hkdj was off, so that the restore step can toggle hkdj again
                ' after switching back to selection.
                If hkdj.Checked = False Then krtr = 1 Else krtr = 0
                If errtg.Checked = False Then Call errtg_Click(errtg, New System.EventArgs())
                krst.Text = Str(qrkv)
                ksst.Text = Str(qrkn)
                shp1.Text = Str(qrshn1)
                shp.Text = Str(qrshv1)
                kchs = stsh3 : kchr = stshs3


                If kot = 1 Then Form3.R1.Text = Form3.R1.Text + s13 + "***Выполняем окончательную проверку прочности на опорный момент***" + s13
                Text5.Text = Text5.Text + s13 + "***Итоговая проверку прочности на опорный момент***" + s13
                kkonzs = 1 : TextBox39.Text = Text1(20).Text : Text1(20).Text = Text1(25).Text : Text1(25).Text = TextBox39.Text

                dom99A555 = 0
                GoTo LOOP999

            End If
        End If

        If dsys66 <> 1 And izaplent = 0 And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo LOOP888
        ' After the final check, the user's mode, face choices, result columns and inputs are
        ' restored. The covers are swapped back and qh0 is recomputed from the restored bottom
        ' cover.
        If memsnos <> "" Then
            qrx = 0
            If kerrtg = 0 Then
                Call ergr_Click(ergr, New System.EventArgs())


                If krtr = 1 And hkdj.Checked = True Then
                    krtr = 0
                    Call hkdj_Click(hkdj, New System.EventArgs())
                End If

            End If
            kchs = stshs3 : kchr = stsh3
            Call Command5_Click(Command5, New System.EventArgs())
            Text3.Text = t5t3
            Text4.Text = t5t4
            Text6.Text = t5t6
            Call Command3_Click(Command3, New System.EventArgs())
            Text3.Text = t6t3
            sys9 = sys8
            Text4.Text = t6t4
            Text6.Text = t6t6
            krst.Text = sarz1
            ksst.Text = sarz2
            shp1.Text = sarz3
            shp.Text = sarz4

            memsnos = ""
            TextBox39.Text = Text1(20).Text
            Text1(20).Text = Text1(25).Text
            Text1(25).Text = TextBox39.Text
            qh0 = qh - Val(Text1(20).Text)
        End If

        If krss = 1 And Option5.Checked = True And System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = &HFF And sarz <> "" Then krst.Text = sarz2 : ksst.Text = sarz1 : shp1.Text = sarz4 : shp.Text = sarz3 : sarz = "" : Option6.Checked = True : krss = 0

        ' For krs 3 or 4 the exchange made before the calculation is undone, and h0 is recomputed
        ' from the restored cover.
        If (krs = 4 Or krs = 3) And ktr = 0 And dfr.Checked = True Then Call obmen() : qh0 = qh - Val(Text1(20).Text)
        If sys1 = "" And sys2 = "" And sys3 = "" And sys4 = "" And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo LOOP777
MET95411A:
        j = 0

        ' itext5 records whether the bending result ended red, for use by the later routines.
        If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) Then
            itext5 = 1
        Else
            itext5 = 0
        End If
        ' The crack check runs only when the bending result is not red and bars exist on some
        ' face. For command-line or axial-force runs the report is muted and Text5 is saved, then
        ' restored after rastre.
        If mnvrprt.Checked = True And System.Drawing.ColorTranslator.ToOle(Text8(1).BackColor) <> &HFF00 And System.Drawing.ColorTranslator.ToOle(Text5.BackColor) <> &HFF And (qrkn > 0 Or qrkv > 0) Then
            If Command() <> "" Or ivn = 1 Then kot = 0 : tx55 = Text5.Text
            ' When a span result is being evaluated (dom99A555 set), the faces are exchanged and
            ' top/bottom diameters and counts swapped before rastre runs with the support moment
            ' r5a. The same swap is reversed afterwards.
            If dom99A555 <> 0 Then
                Call obmen()
                dom004550 = qrdv
                qrdv = qrdn
                qrdn = dom004550

                dom004550 = qrkv
                qrkv = qrkn
                qrkn = dom004550
                qm = r5a
            End If
            ' sqmm labels the moment sign in the crack report. itrm = 1 selects the
            ' negative-moment set qrmmaxcrc1 and itrm = 2 the positive set qrmmaxcrc2.
            If dom99A555 = 0 And p5a <> 0 And kpaptr1 = 0 Then
                sqmm = "на положительное значение момента"
                qrmmaxcrc3 = qrmmaxcrc2
                itrm = 2
            End If
            If qmmx = 0 And qmmx1 < 0 And kpaptr1 = 1 Then
                sqmm = "на положительное значение момента"
                qrmmaxcrc3 = qrmmaxcrc2
                itrm = 2
            End If
            If qmmx = 0 And qmmx1 > 0 And kpaptr1 = 1 Then
                sqmm = "на отрицательное значение момента"
                qrmmaxcrc3 = qrmmaxcrc1
                itrm = 1
            End If
            kwall = kwall
            If itrm = 1 And (qmaxleftall <> 0 Or qmaxrightall <> 0) And qrmmax3 <> 0 Then mn_progib(0).Checked = False
            Call rastre()

            If Command() <> "" Or ivn = 1 Then kot = 1 : If Strings.Left(Command(), 3) <> "ton" Then Text5.Text = tx55

            If dom99A555 <> 0 Then Call obmen() : dom004550 = qrdv : qrdv = qrdn : qrdn = dom004550 : dom004550 = qrkv : qrkv = qrkn : qrkn = dom004550

            ' In selection mode, a red crack result raises kpapvn (when it is already at least 1),
            ' which enlarges the area target by a tenth of asnn. The report is reset to sfrm3 and
            ' the run repeats from LOOP999. kpaptr above 100, or ks77 in pile and wall runs, stops
            ' the repetition.
            If ergr.Checked = True And (System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = &HFF Or System.Drawing.ColorTranslator.ToOle(Text24.BackColor) = &HFF Or System.Drawing.ColorTranslator.ToOle(Text25.BackColor) = &HFF And hrthdcd.Checked) And kpaptr1 = 0 Then
                If Strings.Left(Command(), 5) = "svaya" Or kwall1 <> 0 Then If ks77 = 1 Then GoTo ksdkkd
                If kpaptr > 100 Then GoTo ksdkkd
                If kpapvn >= 1 Then
                    kpapvn = kpapvn + 1
                    j = 1
                End If
                If kot = 1 Then Form3.R1.Text = sfrm3
                GoTo LOOP999
            End If

ksdkkd:
            If sys11 = "" And sys22 = "" And sys33 = "" And sys44 = "" And (kcom > 6 And Command() <> "" Or Command() = "") Then GoTo LOOP888

            ' The first crack results are copied aside before rastre runs for the other moment
            ' sign. Text23 and Text24 then show whichever of the two ratios is larger.
            qmcrcf = qmcrcf1 ' сохраняем значение
            qfm11 = qfm1
            qfm22 = qfm2
            qfm33 = qfm3
            qfm44 = qfm4
            qfm55 = qfm5
            qasprnff = qasprnf ' сохраняем значение
            qasprvff = qasprvf ' сохраняем значение
            If ktra = 1 Then qasprvff = 0 ' сохраняем значение

            If i105 = -1 Then mn_progib(0).Checked = True
            If dom99A555 = 0 And p5a <> 0 And kpaptr1 = 0 Or qmmx = 0 And qmmx1 <> 0 And kpaptr1 = 1 And i_podst_bez_verhn_setki = 0 Then
                qkitr0 = qkitr
                qkitr01 = qkitr1
                Call obmen()
                dom004550 = qrdv : qrdv = qrdn : qrdn = dom004550
                dom004550 = qrkv : qrkv = qrkn : qrkn = dom004550
                sqmm = "на отрицательное значение момента"
                qrmmaxcrc3 = qrmmaxcrc2
                If qmmx = 0 And qmmx1 < 0 And kpaptr1 = 1 Then
                    sqmm = "на отрицательное значение момента"
                    qrmmaxcrc3 = qrmmaxcrc1
                    itrm = 1
                End If
                If qmmx = 0 And qmmx1 > 0 And kpaptr1 = 1 Then
                    sqmm = "на положительное значение момента"
                    qrmmaxcrc3 = qrmmaxcrc2
                    itrm = 2
                End If
                If dom99A555 = 0 And p5a <> 0 And kpaptr1 = 0 Then qm = p5a
                ' The second check uses |qmmx1| as the moment. Text1(28) must not be read as zero,
                ' so a zero is replaced with a tiny positive value.
                If qmmx = 0 And qmmx1 <> 0 And kpaptr1 = 1 Then qm = Math.Abs(qmmx1) : Text1(28).Text = Format((qmmx11), "0.0##############")
                If Val(Text1(28).Text) = 0 Then Text1(28).Text = "0.00000001"
                Call rastre()
                sqmm = ""
                Call obmen()
                dom004550 = qrdv : qrdv = qrdn : qrdn = dom004550
                dom004550 = qrkv : qrkv = qrkn : qrkn = dom004550
                p5a = 0 : qmmx1 = 0 : qmmx11 = 0 : dom99A555 = 0

                If ergr.Checked = True And (System.Drawing.ColorTranslator.ToOle(Text23.BackColor) = &HFF Or System.Drawing.ColorTranslator.ToOle(Text24.BackColor) = &HFF Or System.Drawing.ColorTranslator.ToOle(Text25.BackColor) = &HFF And hrthdcd.Checked) And kpaptr1 = 0 Then
                    If Command() <> "" Or ivn = 1 Then kot = 1 : Text5.Text = tx55
                    Form3.R1.Text = sfrm3
                    GoTo LOOP999
                End If
                ' A ratio of -1 marks the case where the steel stress exceeds Rs,ser, shown red.
                ' Otherwise green, yellow or red follow the same 0.9 and 1.0 thresholds as the
                ' strength ratios.
                If qkitr0 = -1 Then
                    Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    Text23.Text = "Acrc: Rs,ser < Gs (продолж)"
                Else
                    If qkitr0 > qkitr And qkitr >= 0 Then
                        Text23.Text = "Acrc:" + Format(qkitr0, "0.00") + " (продолж)"
                        If qkitr0 <= 1 Then
                            If qkitr0 <= 0.9 Then Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                            If qkitr0 > 0.9 Then Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                        Else
                            Text23.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        End If
                    End If
                End If
IN88:

                If qkitr01 = -1 Then
                    Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                    Text24.Text = "Acrc: Rs,ser < Gs (непродолж)"
                Else
                    If qkitr01 > qkitr1 And qkitr1 >= 0 Then
                        Text24.Text = "Acrc:" + Format(qkitr01, "0.00") + " (непродолж)"
                        If qkitr01 <= 1 Then
                            If qkitr01 <= 0.9 Then Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
                            If qkitr01 > 0.9 Then Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF)
                        Else
                            Text24.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                        End If
                    End If
                End If
            End If
            sqmm = ""
        End If

        ' Pile and wall runs post-process the selection. A first-click result with bars recomputes
        ' vnec, republishes ssvaya and resets qm from Text1(17). kpapvn >= 1 repeats bar selection
        ' at MET22.
        If kwall1 <> 0 Or Strings.Left(Command(), 5) = "svaya" Then
            If ksvpl1 <> -333 Then Call cmmm()

            If qrkn > 0 And kcom < 3 And kpapvn = 0 Then
                If izgib = 0 Then sas5 = 0
                Call vnec()
                If qasvn > 0 And Val(ssvaya15_s) < qasvn And iarm_sva <> 0 Then ssvaya = Str(qasvn)
                qm = Val(Text1(17).Text)

                If kpapvn >= 1 Then GoTo MET22
            End If
        End If
        If kwall1 <> 0 And ivn = 0 Or Strings.Left(Command(), 5) = "svaya" And (kcom = 4 Or kcom = 6 Or kcom = 3 And Val(Text1(16).Text) < 0 Or kcom = 5 And Val(Text1(16).Text) < 0) Then
        Else

            ' The shear routine pop needs the original effective depth, so qh0 is restored from
            ' korgras0. For ktra = 1 the composite tensile strength is active only during pop.
            qh0 = korgras0
            qx = qx
            If ktra = 1 Then qrbt = qrbt_kopmpozit
            Call pop()
            If ktra = 1 Then qrbt = 0

        End If
        Call enn()
        Call stat()

        ' The advice to turn off slab mode is shown once, when the shear result is red. keeer
        ' stays 1 until a kfw = 9960 run clears it.
        If System.Drawing.ColorTranslator.ToOle(Text8(3).BackColor) = &HFF And Command() = "" And ivn = 0 And kpod = 0 And Command4.Text = "Плита" And irejrpl = 0 And keeer = 0 Then MsgBox("Для конструкций с поперечным армированием по расчету рекомендуется отключить режим 'Плита' !", MsgBoxStyle.Exclamation, "Расчет на поперечку") : keeer = 1

        zas()

        If iogne = 1 Or iogne = 2 Then Call ogne()
        GoTo METEXIT

997:
        ' The input-error exits arrive here and undo any exchange made for a support moment before
        ' leaving.
        If krs > 2 And ktr = 0 Then Call obmen()
        If (Option4.Checked Or Option6.Checked) And (krs = 2 Or krs = 1) And ktr = 0 Then Call obmen()
METEXIT:
        ' Every exit passes here, which undoes the zeroing of qrbt for ktra = 1 at the start of
        ' the calculation.
        If ktra = 1 Then qrbt = qrbt_kopmpozit

    End Sub

End Class
End Namespace
