' Builds a calculation report in Form3.R1 for one span of the beam. It first writes the input data
' as text, including caption lines that start with "Рисунок.", and then pastes pictures from
' picture boxes and grids into the text at positions found by searching for those captions. The
' span comes from the first checked and enabled Option7 selector in 6 to 12. Form fields such as
' kot, sfrm3, the qrmmaxcrc values, k_bufer and itrans_ms carry state in and out of the calls made
' along the way. The order is fixed: all text, then rasch_prolet_Click, then every paste.
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills R1 in two phases and shows Form3 only when the program has no command-line arguments.
    ''' Each picture is placed by searching R1 for its caption. Because of this, every caption
    ''' written in the text phase must match, character for character, the string searched for
    ''' later. rasch_prolet_Click is triggered between the two phases, so its output sits between
    ''' the input data and the pictures that follow it.
    ''' </summary>
    Private Sub ere1()
        ' Until the clipboard phase begins, any runtime error jumps to rr. That handler reports
        ' the error and leaves the method with the report only partly built.
        On Error GoTo rr
        ' R1 is emptied first because every later line appends to its Text. kot starts at 1 here.
        ' It is raised to 2 around one ris() call in the second branch and set to 0 at the end.
        Form3.R1.Text = ""
        kot = 1
        ch3jk()
        Dim sss3 As Short
        Dim sss, ss1, ak33 As Short
        Dim ipos, ilen As Integer
        Dim ssmet As String
        Dim imgWidth, imgHeight As Short
        Dim hwnd As IntPtr
        ' WM_PASTE is the Win32 message that makes a control paste the current clipboard content
        ' at its caret. It is used so that images, not only text, are inserted into R1.
        Const WM_PASTE As Integer = 770
        ssmet = ""
        ' With ikons equal to 0 there is no span search. Option7(7) is checked and ssmet stays
        ' empty, so no span heading is printed. qrmmaxcrc1 and qrmmaxcrc2 keep whatever values
        ' they already held.
        If ikons = 0 Then
            Option7(7).Checked = True
            GoTo ww

        End If

        ' Scans the span selectors 6 to 12 in order and stops at the first one that is enabled and
        ' checked. Indexes 6 and 12 are the two cantilevers named in the headings. Each is
        ' rejected when its st12(2, index) value is zero or when its Check2 box is ticked.
        For sss = 6 To 12

            If sss = 6 And (Val(st12(2, sss)) = 0# Or Check2(2).Checked = True) Then GoTo qqq
            ' Index 12 is reached only when 6 to 11 were all rejected, so a rejected 12 goes
            ' straight to the warning. If 12 passes this test but is disabled or unchecked, the
            ' loop ends and control falls into ec as well.
            If sss = 12 And (Val(st12(2, sss)) = 0# Or Check2(3).Checked = True) Then GoTo ec
            If Option7(sss).Enabled = False Then GoTo qqq
            If Option7(sss).Checked = False Then GoTo qqq


            ' Columns 5 and 6 of qrmmaxi for the chosen span become shared values. Together with
            ' qrmmaxcrc3, which this method never assigns, they decide whether the short-term load
            ' captions are written.
            qrmmaxcrc1 = qrmmaxi(sss, 5)
            qrmmaxcrc2 = qrmmaxi(sss, 6)

            If sss = 6 Then ssmet = "РАСЧЕТ КОНСОЛИ СЛЕВА"
            If sss = 12 Then ssmet = "РАСЧЕТ КОНСОЛИ СПРАВА"
            ' For inner spans the printed number is sss - 6, and Str$ adds a leading blank for the
            ' sign. For example, sss = 8 gives "РАСЧЕТ ПРОЛЕТА № 2" with a space before the 2.
            If sss <> 6 And sss <> 12 Then ssmet = "РАСЧЕТ ПРОЛЕТА №" & Str$(sss - 6)
            GoTo ww
qqq:
        Next
ec:
        ' Reached when no span qualifies. The user is asked to choose an active span, and R1 is
        ' left empty.
        MsgBox("Выберите активный пролет для формирования отчета по расчету", vbExclamation, "Отчет")
        Exit Sub
' Text phase. Each line beginning with "Рисунок." is an anchor that the picture phase searches for
' with InStr. If a caption's wording changes here, the matching search string below must change
' too.
ww:
        Form3.R1.Text = Form3.R1.Text & "Исходные данные:" & Chr(13) + Chr(10)
        Form3.R1.Text = Form3.R1.Text & "Конструктивный элемент - " & Command4.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10)
        Form3.R1.Text = Form3.R1.Text & "Рисунок. Схема (все нагрузки) " & Chr(13) + Chr(10)
        ' Short-term captions are written when any of the three qrmmaxcrc values is nonzero. Their
        ' pictures, however, are pasted only when qrmmaxcrc3 is nonzero. In every other case the
        ' Else branch further down deletes these captions again.
        If qrmmaxcrc2 <> 0 Or qrmmaxcrc1 <> 0 Or qrmmaxcrc3 <> 0 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10) & "Рисунок. Схема (кратковременные нагрузки)" & Chr(13) + Chr(10)
        ' Each grid section is written only when its grid has more than two rows. The later paste
        ' of that grid's picture uses the same Rows > 2 test, so the title and the table always
        ' appear together.
        If MS4.Rows > 2 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10) & "Сосредоточенные крутящие моменты" & Chr(13) + Chr(10) + Chr(13) + Chr(10)
        If MS5.Rows > 2 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10) & "Сосредоточенные изгибающие моменты" & Chr(13) + Chr(10) + Chr(13) + Chr(10)
        If MS6.Rows > 2 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10) & "Равномерно распределенные нагрузки на заданном участке" & Chr(13) + Chr(10) + Chr(13) + Chr(10)
        If MS1.Rows > 2 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10) & "Сосредоточенные силы" & Chr(13) + Chr(10) + Chr(13) + Chr(10)
        ' The legend for the load-type codes belongs to MS1. It is printed only together with the
        ' concentrated-force section.
        If MS1.Rows > 2 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10) & "0 - постоянная (длительная) " & Chr(13) + Chr(10)
        If MS1.Rows > 2 Then Form3.R1.Text = Form3.R1.Text & "1 - кратковременная " & Chr(13) + Chr(10) + Chr(13) + Chr(10)
        Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10) & "Рисунок. Эпюра Q(т) (все нагрузки)" & Chr(13) + Chr(10)
        Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & "Рисунок. Эпюра M(тм) (все нагрузки)" & Chr(13) + Chr(10)
        ' The torque diagram caption uses the same condition as the p5 paste further down:
        ' Text1(11) is nonzero, or MS4 has more than two rows.
        If Val(Text1(11).Text) <> 0 Or MS4.Rows > 2 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & "Рисунок. Эпюра T(тм)" & Chr(13) + Chr(10)
        If qrmmaxcrc2 <> 0 Or qrmmaxcrc1 <> 0 Or qrmmaxcrc3 <> 0 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) + Chr(13) + Chr(10) & "Рисунок. Эпюра Q(т) (кратковременные нагрузки)" & Chr(13) + Chr(10)
        If qrmmaxcrc2 <> 0 Or qrmmaxcrc1 <> 0 Or qrmmaxcrc3 <> 0 Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & "Рисунок. Эпюра M(тм) (кратковременные нагрузки)" & Chr(13) + Chr(10)

        ' Two branches follow with mostly the same content. This one runs when errtg is checked;
        ' it prints bar counts, requires valid steel selections and finishes with GoTo gep. The
        ' branch after End If runs otherwise and adds conditions based on the command line and on
        ' ivn.
        If errtg.Checked = True Then
            ' sys9 takes the value of sys8 here and again at several later points in both
            ' branches.
            sys9 = sys8
            sys9 = sys8
            Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & "Рисунок. Cечение" & Chr(13) + Chr(10) + Chr(13) + Chr(10)
            ' Section sizes are read from Text1 and printed with three decimals followed by "м".
            ' Val turns text that is not a number into 0.
            Form3.R1.Text = Form3.R1.Text & "Высота сечения h = " & Format(Val(Text1(0).Text), "0.000") & "м" & Chr(13) + Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Ширина сечения b = " & Format(Val(Text1(1).Text), "0.000") & "м" & Chr(13) + Chr(10)
            If _Toolbar4_Button2.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Высота нижней полки h1 = " & Format(Val(Text1(22).Text), "0.000") & "м" & Chr(13) + Chr(10)
            If _Toolbar4_Button2.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & Chr(13) + Chr(10)
            ' jb and jb_ are divided by 100 before printing, so jb = 120 prints as 1.200м.
            If _Toolbar4_Button2.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Ширина нижней полки b1 = " & Format(jb / 100, "0.000") & "м" & Chr(13) + Chr(10)
            If _Toolbar4_Button2.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Ширина верхней полки b'(bf) = " & Format(jb_ / 100, "0.000") & "м" & Chr(13) + Chr(10)

            If _Toolbar4_Button3.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & Chr(13) + Chr(10)
            If _Toolbar4_Button3.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Ширина верхней полки b'(bf) = " & Format(jb_ / 100, "0.000") & "м" & Chr(13) + Chr(10)

            If _Toolbar4_Button4.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & Chr(13) + Chr(10)
            If _Toolbar4_Button4.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Ширина нижней полки b1 = " & Format(jb / 100, "0.000") & "м" & Chr(13) + Chr(10)

            ' h0 is printed in centimetres: the height from Text1(0) times 100, minus the distance
            ' in Text1(20). For h = 0.5 and Text1(20) = 3.5 the line reads 46.500см. The upper-bar
            ' h0 uses Text1(25) in the same way.
            Form3.R1.Text = Form3.R1.Text & "Значение h0 до нижней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & Chr(13) + Chr(10)
            If dfr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Значение h0 до верхней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") & "см" & Chr(13) + Chr(10)
            If dfr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси нижних стержней а = " & Format(Val(Text1(20).Text), "0.0##") & "см" & Chr(13) + Chr(10)
            If dfr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси верхних стержней а' = " & Format(Val(Text1(25).Text), "0.0##") & "см" & Chr(13) + Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Материал: " & Chr(13) + Chr(10)

            ' kchr and kchs index kd with an offset of one, so each must be above -1 before a bar
            ' diameter is printed. For example, kchr = 0 reads kd(1).
            If dfr.Checked = True And kchr > -1 Then
                Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rs = " & Combo2.Text & "кг/см2" & Chr(13) + Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Нижние стержни - " & Format(Val(krst.Text), "0.0") & "шт. d" & Str$(kd(kchr + 1)) & Chr(13) + Chr(10)
                If hkdj.Checked = True And kchs > -1 Then
                    Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rsc = " & Combo3.Text & "кг/см2" & Chr(13) + Chr(10)
                    Form3.R1.Text = Form3.R1.Text & "Верхние стержни - " & Format(Val(ksst.Text), "0.0") & "шт. d" & Str$(kd(kchs + 1)) & Chr(13) + Chr(10)
                End If
            End If


            If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Модуль упругости арматуры Es = " & Format(les, "0") & "кг/см2" & Chr(13) + Chr(10)

            If efr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление арматуры Rsw = " & Combo4.Text & "кг/см2" & Chr(13) + Chr(10)
            ' The stirrup diameter line depends on which of a6, a8, a10 and a12 is checked. Each
            ' checked one adds its own line, and if none is checked no diameter line appears.
            If efr.Checked = True And a6.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=6мм" & Chr(13) + Chr(10)
            If efr.Checked = True And a8.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=8мм" & Chr(13) + Chr(10)
            If efr.Checked = True And a10.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=10мм" & Chr(13) + Chr(10)
            If efr.Checked = True And a12.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=12мм" & Chr(13) + Chr(10)
            If efr.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Шаг хомутов Sw = " & Text1(12).Text & "см" & Chr(13) + Chr(10)
            If efr.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения хомутов Аsw = " & Text1(14).Text & "см2" & Chr(13) + Chr(10)


            ' Appends the caption of every checked item among m(1) to m(16), one per line.
            For ss1 = 1 To 16
                If m(ss1).Checked = True Then Form3.R1.Text = Form3.R1.Text & m(ss1).Text & Chr(13) + Chr(10)
            Next

            Form3.R1.Text = Form3.R1.Text & "Rb = " & Text1(5).Text & "кг/см2" & Chr(13) + Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Rbt = " & Text1(6).Text & "кг/см2" & Chr(13) + Chr(10)
            ' ktra is read right after less_() runs. When it equals 1, the report adds the note
            ' that Rbt is taken as zero for the strength of normal sections.
            less_()
            If ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & Chr(13) + Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Коэффициент условий работы бетона yb = " & Format(Val(kur.Text), "0.0") & Chr(13) + Chr(10)
            sys9 = sys8
            If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Начальный модуль упругости бетона Eb = " & Text20.Text & "кг/см2" & Chr(13) + Chr(10)
            If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Rbt,ser = " & Text21.Text & "кг/см2" & Chr(13) + Chr(10)
            If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Rb,ser = " & Text22.Text & "кг/см2" & Chr(13) + Chr(10)
            ' The creep coefficient and the fot75, fot50 and fot40 texts are listed only when
            ' mn_progib(0) is checked. The same flag later decides whether sprogib is appended
            ' after the calculation.
            If mn_progib(0).Checked = True Then Form3.R1.Text = Form3.R1.Text & "Коэффициент ползучести бетона фb,cr = " & Format(Val(hthy(0).Text), "0.0##") & Chr(13) + Chr(10)
            If mn_progib(0).Checked = True Then If fot75.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot75.Text & Chr(13) + Chr(10)
            If mn_progib(0).Checked = True Then If fot50.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot50.Text & Chr(13) + Chr(10)
            If mn_progib(0).Checked = True Then If fot40.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot40.Text & Chr(13) + Chr(10)
            ' The span heading is the last line of the input data, directly before the calculation
            ' output.
            If ssmet <> "" Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & ssmet & Chr(13) + Chr(10)
            ' sfrm3 keeps a copy of the report as it stands before rasch_prolet_Click runs. It
            ' therefore holds the input data without anything that call appends.
            sfrm3 = Form3.R1.Text
            ' Runs the calculation through its click handler with an empty EventArgs. Every
            ' picture copied after this line is captured after that call has returned.
            rasch_prolet_Click(rasch_prolet, New System.EventArgs())
            ' Ch3 and Ch4 are checked before the all-loads pictures are captured. Ch3 is unchecked
            ' later, just before the same picture boxes are captured again for the short-term
            ' captions.
            Ch3.Checked = True
            Ch4.Checked = True
            If mn_progib(0).Checked = True Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & sprogib
            redss()
            ' From here on, errors go to ccd, which reports a clipboard error and resumes at the
            ' next statement. A failed copy or paste therefore skips that one step instead of
            ' ending the report.
            On Error GoTo ccd
            ' Every picture follows the same pattern. Clear the clipboard, put the image on it and
            ' retry if needed. Then find the anchor in R1, set a zero-length selection there and
            ' send WM_PASTE to R1's window handle.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(p2.Image)
            k_bufer = 0
            ' While the clipboard still reports no image, SetImage is called again, up to three
            ' more times. bufer() runs after the third retry, which is the fourth attempt in
            ' total. That happens only when the first three attempts all failed, and bufer() runs
            ' whether or not the fourth attempt succeeds.
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(p2.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ' InStr returns a 1-based position, while SelectionStart is 0-based. So ipos - 2 puts
            ' the caret one character before the caption, ahead of the line break in front of it.
            ' If the caption were missing, ipos would be 0, and the negative start would raise an
            ' error handled by ccd.
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Схема (все нагрузки)", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos - 2
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)

            My.Computer.Clipboard.Clear()
            ' The copy of p3 is cropped to at most 650 pixels wide, taken from the top-left corner
            ' at full height. A client area of 900 by 400 gives a 650 by 400 bitmap and drops the
            ' rightmost 250 columns. The size comes from the control's client area, not from the
            ' image.
            imgWidth = p3.ClientRectangle.Width
            imgHeight = p3.ClientRectangle.Height
            If imgWidth > 650 Then imgWidth = 650
            Dim bmp5 As Bitmap = New Bitmap(imgWidth, imgHeight)
            Dim gr5 As Graphics = Graphics.FromImage(bmp5)
            gr5.DrawImage(p3.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
            ' The Graphics object is released before the bitmap goes onto the clipboard. The
            ' bitmap itself is disposed only after the paste message has been sent.
            gr5.Dispose()
            My.Computer.Clipboard.SetImage(bmp5)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(bmp5)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра Q(т) (все нагрузки)", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos - 2
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            bmp5.Dispose()
            My.Computer.Clipboard.Clear()
            imgWidth = p4.ClientRectangle.Width
            imgHeight = p4.ClientRectangle.Height
            If imgWidth > 650 Then imgWidth = 650
            Dim bmp10 As Bitmap = New Bitmap(imgWidth, imgHeight)
            Dim gr10 As Graphics = Graphics.FromImage(bmp10)
            gr10.DrawImage(p4.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
            gr10.Dispose()
            My.Computer.Clipboard.SetImage(bmp10)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(bmp10)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра M(тм) (все нагрузки)", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos - 2
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            bmp10.Dispose()

            ' The torque diagram is pasted under the same condition that wrote its caption, so the
            ' search finds the anchor whenever this block runs.
            If Val(Text1(11).Text) <> 0 Or MS4.Rows > 2 Then


                My.Computer.Clipboard.Clear()
                imgWidth = p5.ClientRectangle.Width
                imgHeight = p5.ClientRectangle.Height
                If imgWidth > 650 Then imgWidth = 650
                Dim bmp11 As Bitmap = New Bitmap(imgWidth, imgHeight)
                Dim gr11 As Graphics = Graphics.FromImage(bmp11)
                gr11.DrawImage(p5.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
                gr11.Dispose()
                My.Computer.Clipboard.SetImage(bmp11)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(bmp11)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра T(тм)", vbBinaryCompare)
                Form3.R1.SelectionStart = ipos - 2
                Form3.R1.SelectionLength = 0
                hwnd = Form3.R1.Handle
                Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
                bmp11.Dispose()
            End If
            ' Short-term pictures are captured only when qrmmaxcrc3 is nonzero. Ch3 is unchecked
            ' first, so p2, p3 and p4 are copied in that state, with the same 650-pixel crop.
            If qrmmaxcrc3 <> 0 Then
                Ch3.Checked = False
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(p2.Image)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(p2.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ipos = InStr(1, Form3.R1.Text, "Рисунок. Схема (кратковременные нагрузки)", vbBinaryCompare)
                Form3.R1.SelectionStart = ipos - 2
                Form3.R1.SelectionLength = 0
                hwnd = Form3.R1.Handle
                Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)

                My.Computer.Clipboard.Clear()
                imgWidth = p3.ClientRectangle.Width
                imgHeight = p3.ClientRectangle.Height
                If imgWidth > 650 Then imgWidth = 650
                Dim bmp7 As Bitmap = New Bitmap(imgWidth, imgHeight)
                Dim gr7 As Graphics = Graphics.FromImage(bmp7)
                gr7.DrawImage(p3.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
                gr7.Dispose()
                My.Computer.Clipboard.SetImage(bmp7)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(bmp7)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра Q(т) (кратковременные нагрузки)", vbBinaryCompare)
                Form3.R1.SelectionStart = ipos - 2
                Form3.R1.SelectionLength = 0
                hwnd = Form3.R1.Handle
                Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
                bmp7.Dispose()
                My.Computer.Clipboard.Clear()
                imgWidth = p4.ClientRectangle.Width
                imgHeight = p4.ClientRectangle.Height
                If imgWidth > 650 Then imgWidth = 650
                Dim bmp8 As Bitmap = New Bitmap(imgWidth, imgHeight)
                Dim gr8 As Graphics = Graphics.FromImage(bmp8)
                gr8.DrawImage(p4.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
                gr8.Dispose()
                My.Computer.Clipboard.SetImage(bmp8)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(bmp8)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра M(тм) (кратковременные нагрузки)", vbBinaryCompare)
                Form3.R1.SelectionStart = ipos - 2
                Form3.R1.SelectionLength = 0
                hwnd = Form3.R1.Handle
                Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
                bmp8.Dispose()
            Else
                ipos = InStr(1, Form3.R1.Text, "Рисунок. Схема (кратковременные нагрузки)", vbBinaryCompare)
                If ipos > 0 Then
                    Form3.R1.SelectionStart = ipos - 1
                    Form3.R1.SelectionLength = Len("Рисунок. Схема (кратковременные нагрузки)")
                End If
                Form3.R1.SelectedText = ""

                ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра Q(т) (кратковременные нагрузки)", vbBinaryCompare)
                If ipos > 0 Then
                    Form3.R1.SelectionStart = ipos - 1
                    Form3.R1.SelectionLength = Len("Рисунок. Эпюра Q(т) (кратковременные нагрузки)")
                End If
                Form3.R1.SelectedText = ""
                ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра M(тм) (кратковременные нагрузки)", vbBinaryCompare)
                If ipos > 0 Then
                    Form3.R1.SelectionStart = ipos - 1
                    Form3.R1.SelectionLength = Len("Рисунок. Эпюра M(тм) (кратковременные нагрузки)")
                End If
                Form3.R1.SelectedText = ""
            End If
            If MS4.Rows > 2 Then
                ' The grid's current row is set to 1 before its Picture is placed on the
                ' clipboard.
                MS4.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS4.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(MS4.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ' The search uses the last 12 characters of the section title. ipos + 15 is the
                ' end of that fragment (ipos - 1 + 12) plus four characters for the two CR LF
                ' pairs written after the title. For example, a fragment found at 100 puts the
                ' caret at 115.
                ipos = InStr(1, Form3.R1.Text, "ящие моменты", vbBinaryCompare)
                Form3.R1.SelectionStart = ipos + 15
                Form3.R1.SelectionLength = 0
                hwnd = Form3.R1.Handle
                Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            End If
            If MS5.Rows > 2 Then
                MS5.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS5.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(MS5.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ipos = InStr(1, Form3.R1.Text, "ющие моменты", vbBinaryCompare)
                Form3.R1.SelectionStart = ipos + 15
                Form3.R1.SelectionLength = 0
                hwnd = Form3.R1.Handle
                Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            End If
            If MS6.Rows > 2 Then
                MS6.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS6.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(MS6.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ' "нном участке" is also 12 characters long and is followed by two CR LF pairs, so
                ' the same offset of 15 applies.
                ipos = InStr(1, Form3.R1.Text, "нном участке", vbBinaryCompare)
                Form3.R1.SelectionStart = ipos + 15
                Form3.R1.SelectionLength = 0
                hwnd = Form3.R1.Handle
                Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            End If
            If MS1.Rows > 2 Then
                MS1.Row = 1
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS1.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(MS1.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ' "ые силы" is 7 characters long, so ipos + 8 is its end plus two. That places the
                ' table after the first CR LF following the title and before the load-type legend.
                ipos = InStr(1, Form3.R1.Text, "ые силы", vbBinaryCompare)
                Form3.R1.SelectionStart = ipos + 8
                Form3.R1.SelectionLength = 0
                hwnd = Form3.R1.Handle
                Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            End If
            ' After the pictures, ch3jk runs again. The last checked selector among 6 to 12 is
            ' passed to ms_tr through itrans_ms. sss3 starts at 0 and stays 0 if none is checked.
            Call ch3jk()
            If ikons <> 0 Then
                For sss = 6 To 12
                    If Option7(sss).Checked = True Then sss3 = sss
                Next
                itrans_ms = sss3
                ms_tr()
            End If
            ' The text phase of this method never writes the fragment "нта S: ", so both blocks
            ' paste only when ipos is not 0. The caret goes two characters past the fragment's end
            ' (ipos - 1 + 7 + 2). MS3 is used when erfref is checked, and Form4.MS5 when fdwef is
            ' checked, in both cases only with mn_progib(0) on.
            If erfref.Checked = True And mn_progib(0).Checked = True Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(MS3.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(MS3.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop

                ipos = InStr(1, Form3.R1.Text, "нта S: ", vbBinaryCompare)
                If ipos <> 0 Then
                    Form3.R1.SelectionStart = ipos + 8
                    Form3.R1.SelectionLength = 0
                End If
                If ipos <> 0 Then hwnd = Form3.R1.Handle
                If ipos <> 0 Then Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            End If

            If fdwef.Checked = True And mn_progib(0).Checked = True Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Form4.MS5.Picture)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(Form4.MS5.Picture)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                ipos = InStr(1, Form3.R1.Text, "нта S: ", vbBinaryCompare)
                If ipos <> 0 Then
                    Form3.R1.SelectionStart = ipos + 8
                    Form3.R1.SelectionLength = 0
                End If
                If ipos <> 0 Then hwnd = Form3.R1.Handle
                If ipos <> 0 Then Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            End If

            ' Image6 is pasted before the section caption only when _Toolbar4_Button1 is
            ' unchecked. The P1 drawing below is pasted at the same anchor in every case.
            If _Toolbar4_Button1.Checked = False Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Image6.Image)
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(Image6.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop

                ipos = InStr(1, Form3.R1.Text, "Рисунок. Cечение", vbBinaryCompare)
                If ipos <> 0 Then
                    Form3.R1.SelectionStart = ipos - 2
                    Form3.R1.SelectionLength = 0
                End If
                If ipos <> 0 Then hwnd = Form3.R1.Handle
                If ipos <> 0 Then Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            End If
            ' P1 gets a white background for the ris() drawing that is copied into the report.
            ' Afterwards its background is set to a fixed OLE color value through FromOle.
            P1.BackColor = Color.White

            ' If Text5 currently has a red background, it is made white for the ris() call. ak33
            ' records this so that the red can be restored immediately afterwards.
            ak33 = 0
            If ColorTranslator.ToOle(Text5.BackColor) = ColorTranslator.ToOle(Color.Red) Then
                Text5.BackColor = Color.White
                ak33 = 1
            End If
            Call ris()
            If ak33 = 1 Then Text5.BackColor = Color.Red
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Cечение", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos - 2
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            My.Computer.Clipboard.Clear()
            P1.BackColor = ColorTranslator.FromOle(-2147483633)
            ' The first branch ends here. gep resets P1's background and performs the finishing
            ' steps both branches share.
            GoTo gep
        End If

        ' Second branch, used when errtg is unchecked. The handler is set to rr again for its text
        ' phase.
        On Error GoTo rr
        Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & "Рисунок. Cечение" & Chr(13) + Chr(10) + Chr(13) + Chr(10)
        Form3.R1.Text = Form3.R1.Text & "Высота сечения h = " & Format(Val(Text1(0).Text), "0.000") & "м" & Chr(13) + Chr(10)
        sys9 = sys8
        Form3.R1.Text = Form3.R1.Text & "Ширина сечения b = " & Format(Val(Text1(1).Text), "0.000") & "м" & Chr(13) + Chr(10)
        If _Toolbar4_Button2.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Высота нижней полки h1 = " & Format(Val(Text1(22).Text), "0.000") & "м" & Chr(13) + Chr(10)
        If _Toolbar4_Button2.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & Chr(13) + Chr(10)
        If _Toolbar4_Button2.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Ширина нижней полки b1 = " & Format(jb / 100, "0.000") & "м" & Chr(13) + Chr(10)
        If _Toolbar4_Button2.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Ширина верхней полки b'(bf) = " & Format(jb_ / 100, "0.000") & "м" & Chr(13) + Chr(10)

        If _Toolbar4_Button3.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & Chr(13) + Chr(10)
        If _Toolbar4_Button3.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Ширина верхней полки b'(bf) = " & Format(jb_ / 100, "0.000") & "м" & Chr(13) + Chr(10)

        If _Toolbar4_Button4.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Высота ребра h0 (hr) = " & Format(Val(Text1(23).Text), "0.000") & "м" & Chr(13) + Chr(10)
        If _Toolbar4_Button4.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Ширина нижней полки b1 = " & Format(jb / 100, "0.000") & "м" & Chr(13) + Chr(10)
        ' When the command line starts with "svaya" and kcom is above 1, a single h0 line is
        ' written. It replaces the lines about lower and upper bars and their distances from the
        ' face.
        If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Command(), 5) = "svaya" And kcom > 1 Then
            Form3.R1.Text = Form3.R1.Text & "Значение h0 до арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & Chr(13) + Chr(10)
        Else
            Form3.R1.Text = Form3.R1.Text & "Значение h0 до нижней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & Chr(13) + Chr(10)
            If dfr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Значение h0 до верхней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") & "см" & Chr(13) + Chr(10)
            If dfr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси нижних стержней а = " & Format(Val(Text1(20).Text), "0.0##") & "см" & Chr(13) + Chr(10)
            If dfr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси верхних стержней а' = " & Format(Val(Text1(25).Text), "0.0##") & "см" & Chr(13) + Chr(10)
        End If

        Form3.R1.Text = Form3.R1.Text & "Материал: " & Chr(13) + Chr(10)
        ' In this branch Rs and Rsc are printed whenever dfr is checked, without the kchr, kchs
        ' and hkdj tests of the first branch. No bar counts are printed.
        If dfr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rs = " & Combo2.Text & "кг/см2" & Chr(13) + Chr(10)
        If dfr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rsc = " & Combo3.Text & "кг/см2" & Chr(13) + Chr(10)
        If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Модуль упругости арматуры Es = " & Format(les, "0") & "кг/см2" & Chr(13) + Chr(10)
        If efr.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление арматуры Rsw = " & Combo4.Text & "кг/см2" & Chr(13) + Chr(10)
        If efr.Checked = True And a6.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=6мм" & Chr(13) + Chr(10)
        If efr.Checked = True And a8.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=8мм" & Chr(13) + Chr(10)
        If efr.Checked = True And a10.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=10мм" & Chr(13) + Chr(10)
        If efr.Checked = True And a12.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=12мм" & Chr(13) + Chr(10)
        If efr.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Шаг хомутов Sw = " & Text1(12).Text & "см" & Chr(13) + Chr(10)
        If efr.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения хомутов Аsw = " & Text1(14).Text & "см2" & Chr(13) + Chr(10)


        For ss1 = 1 To 16
            ' The m items are printed only when there are no command-line arguments and ivn is 0.
            ' The yb line below needs only the empty command line.
            If m(ss1).Checked = True And Microsoft.VisualBasic.Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text & m(ss1).Text & Chr(13) + Chr(10)
        Next
        Form3.R1.Text = Form3.R1.Text & "Rb = " & Text1(5).Text & "кг/см2" & Chr(13) + Chr(10)
        Form3.R1.Text = Form3.R1.Text & "Rbt = " & Text1(6).Text & "кг/см2" & Chr(13) + Chr(10)
        less_()
        If ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & Chr(13) + Chr(10)
        If Microsoft.VisualBasic.Command() = "" Then Form3.R1.Text = Form3.R1.Text & "Коэффициент условий работы бетона yb = " & Format(Val(kur.Text), "0.0") & Chr(13) + Chr(10)
        If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Начальный модуль упругости бетона Eb = " & Text20.Text & "кг/см2" & Chr(13) + Chr(10)
        If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Rbt,ser = " & Text21.Text & "кг/см2" & Chr(13) + Chr(10)
        If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Rb,ser = " & Text22.Text & "кг/см2" & Chr(13) + Chr(10)
        If mn_progib(0).Checked = True Then Form3.R1.Text = Form3.R1.Text & "Коэффициент ползучести бетона фb,cr = " & Format(Val(hthy(0).Text), "0.0##") & Chr(13) + Chr(10)
        If mn_progib(0).Checked = True Then If fot75.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot75.Text & Chr(13) + Chr(10)
        If mn_progib(0).Checked = True Then If fot50.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot50.Text & Chr(13) + Chr(10)
        If mn_progib(0).Checked = True Then If fot40.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot40.Text & Chr(13) + Chr(10)
        If ssmet <> "" Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & ssmet & Chr(13) + Chr(10)
        sfrm3 = Form3.R1.Text
        ' The same order as in the first branch: the input text is saved to sfrm3, then the
        ' calculation runs, then the pictures are pasted.
        rasch_prolet_Click(rasch_prolet, New System.EventArgs())
        Ch3.Checked = True
        Ch4.Checked = True
        If mn_progib(0).Checked = True Then Form3.R1.Text = Form3.R1.Text & Chr(13) + Chr(10) & sprogib
        redss()
        On Error GoTo ccd
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(p2.Image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(p2.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop
        ipos = InStr(1, Form3.R1.Text, "Рисунок. Схема (все нагрузки)", vbBinaryCompare)
        Form3.R1.SelectionStart = ipos - 2
        Form3.R1.SelectionLength = 0
        hwnd = Form3.R1.Handle
        Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)

        My.Computer.Clipboard.Clear()
        imgWidth = p3.ClientRectangle.Width
        imgHeight = p3.ClientRectangle.Height
        If imgWidth > 650 Then imgWidth = 650
        Dim bmp1 As Bitmap = New Bitmap(imgWidth, imgHeight)
        Dim gr1 As Graphics = Graphics.FromImage(bmp1)
        gr1.DrawImage(p3.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
        gr1.Dispose()
        My.Computer.Clipboard.SetImage(bmp1)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(bmp1)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop
        ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра Q(т) (все нагрузки)", vbBinaryCompare)
        Form3.R1.SelectionStart = ipos - 2
        Form3.R1.SelectionLength = 0
        hwnd = Form3.R1.Handle
        Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        bmp1.Dispose()
        My.Computer.Clipboard.Clear()
        imgWidth = p4.ClientRectangle.Width
        imgHeight = p4.ClientRectangle.Height
        If imgWidth > 650 Then imgWidth = 650
        Dim bmp2 As Bitmap = New Bitmap(imgWidth, imgHeight)
        Dim gr2 As Graphics = Graphics.FromImage(bmp2)
        gr2.DrawImage(p4.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
        gr2.Dispose()
        My.Computer.Clipboard.SetImage(bmp2)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(bmp2)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop
        ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра M(тм) (все нагрузки)", vbBinaryCompare)
        Form3.R1.SelectionStart = ipos - 2
        Form3.R1.SelectionLength = 0
        hwnd = Form3.R1.Handle
        Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        bmp2.Dispose()

        If Val(Text1(11).Text) <> 0 Or MS4.Rows > 2 Then
            My.Computer.Clipboard.Clear()
            imgWidth = p5.ClientRectangle.Width
            imgHeight = p5.ClientRectangle.Height
            If imgWidth > 650 Then imgWidth = 650
            Dim bmp3 As Bitmap = New Bitmap(imgWidth, imgHeight)
            Dim gr3 As Graphics = Graphics.FromImage(bmp3)
            gr3.DrawImage(p5.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
            gr3.Dispose()
            My.Computer.Clipboard.SetImage(bmp3)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(bmp3)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра T(тм)", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos - 2
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            bmp3.Dispose()
        End If
        ' The same short-term handling as in the first branch: pictures are pasted when qrmmaxcrc3
        ' is nonzero, and the captions are deleted otherwise.
        If qrmmaxcrc3 <> 0 Then
            Ch3.Checked = False
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(p2.Image)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(p2.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Схема (кратковременные нагрузки)", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos - 2
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)

            My.Computer.Clipboard.Clear()
            imgWidth = p3.ClientRectangle.Width
            imgHeight = p3.ClientRectangle.Height
            If imgWidth > 650 Then imgWidth = 650
            Dim bmp4 As Bitmap = New Bitmap(imgWidth, imgHeight)
            Dim gr4 As Graphics = Graphics.FromImage(bmp4)
            gr4.DrawImage(p3.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
            gr4.Dispose()
            My.Computer.Clipboard.SetImage(bmp4)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(bmp4)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра Q(т) (кратковременные нагрузки)", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos - 2
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            bmp4.Dispose()
            My.Computer.Clipboard.Clear()
            imgWidth = p4.ClientRectangle.Width
            imgHeight = p4.ClientRectangle.Height
            If imgWidth > 650 Then imgWidth = 650
            Dim bmp6 As Bitmap = New Bitmap(imgWidth, imgHeight)
            Dim gr6 As Graphics = Graphics.FromImage(bmp6)
            gr6.DrawImage(p4.Image, New Rectangle(0, 0, imgWidth, imgHeight), New Rectangle(0, 0, imgWidth, imgHeight), GraphicsUnit.Pixel)
            gr6.Dispose()
            My.Computer.Clipboard.SetImage(bmp6)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(bmp6)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра M(тм) (кратковременные нагрузки)", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos - 2
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
            bmp6.Dispose()
        Else
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Схема (кратковременные нагрузки)", vbBinaryCompare)
            If ipos > 0 Then
                Form3.R1.SelectionStart = ipos - 1
                Form3.R1.SelectionLength = Len("Рисунок. Схема (кратковременные нагрузки)")
            End If
            Form3.R1.SelectedText = ""

            ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра Q(т) (кратковременные нагрузки)", vbBinaryCompare)
            If ipos > 0 Then
                Form3.R1.SelectionStart = ipos - 1
                Form3.R1.SelectionLength = Len("Рисунок. Эпюра Q(т) (кратковременные нагрузки)")
            End If
            Form3.R1.SelectedText = ""
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Эпюра M(тм) (кратковременные нагрузки)", vbBinaryCompare)
            If ipos > 0 Then
                Form3.R1.SelectionStart = ipos - 1
                Form3.R1.SelectionLength = Len("Рисунок. Эпюра M(тм) (кратковременные нагрузки)")
            End If
            Form3.R1.SelectedText = ""
        End If
        If MS4.Rows > 2 Then
            MS4.Row = 1
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(MS4.Picture)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(MS4.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "ящие моменты", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos + 15
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        End If
        If MS5.Rows > 2 Then
            MS5.Row = 1
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(MS5.Picture)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(MS5.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "ющие моменты", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos + 15
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        End If
        If MS6.Rows > 2 Then
            MS6.Row = 1
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(MS6.Picture)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(MS6.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "нном участке", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos + 15
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        End If
        If MS1.Rows > 2 Then
            MS1.Row = 1
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(MS1.Picture)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(MS1.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "ые силы", vbBinaryCompare)
            Form3.R1.SelectionStart = ipos + 8
            Form3.R1.SelectionLength = 0
            hwnd = Form3.R1.Handle
            Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        End If
        ' As in the first branch, ms_tr receives the last checked selector through itrans_ms.
        Call ch3jk()
        If ikons <> 0 Then
            For sss = 6 To 12
                If Option7(sss).Checked = True Then sss3 = sss
            Next
            itrans_ms = sss3
            ms_tr()
        End If

        If erfref.Checked = True And mn_progib(0).Checked = True Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(MS3.Picture)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(MS3.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "нта S: ", vbBinaryCompare)
            If ipos <> 0 Then
                Form3.R1.SelectionStart = ipos + 8
                Form3.R1.SelectionLength = 0
            End If
            If ipos <> 0 Then hwnd = Form3.R1.Handle
            If ipos <> 0 Then Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        End If

        If fdwef.Checked = True And mn_progib(0).Checked = True Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(Form4.MS5.Picture)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(Form4.MS5.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "нта S: ", vbBinaryCompare)
            If ipos <> 0 Then
                Form3.R1.SelectionStart = ipos + 8
                Form3.R1.SelectionLength = 0
            End If
            If ipos <> 0 Then hwnd = Form3.R1.Handle
            If ipos <> 0 Then Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        End If

        If _Toolbar4_Button1.Checked = False Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(Image6.Image)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(Image6.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            ipos = InStr(1, Form3.R1.Text, "Рисунок. Cечение", vbBinaryCompare)
            If ipos <> 0 Then
                Form3.R1.SelectionStart = ipos - 2
                Form3.R1.SelectionLength = 0
            End If
            If ipos <> 0 Then hwnd = Form3.R1.Handle
            If ipos <> 0 Then Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        End If
        ' kot is 2 only for the ris() call that draws the section in this branch. It is set back
        ' to 1 right after.
        kot = 2


        ak33 = 0
        If ColorTranslator.ToOle(Text5.BackColor) = ColorTranslator.ToOle(Color.Red) Then
            Text5.BackColor = Color.White
            ak33 = 1
        End If
        P1.BackColor = Color.White
        Call ris()
        If ak33 = 1 Then Text5.BackColor = Color.Red
        kot = 1
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop
        ipos = InStr(1, Form3.R1.Text, "Рисунок. Cечение", vbBinaryCompare)
        Form3.R1.SelectionStart = ipos - 2
        Form3.R1.SelectionLength = 0
        hwnd = Form3.R1.Handle
        Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        My.Computer.Clipboard.Clear()
        sys9 = sys8
        ' A second P1 drawing is appended only when all of these hold: dfr is checked, Text5's OLE
        ' color is not 255, there are no command-line arguments, and ivn is not 1. Otherwise
        ' control skips to gop.
        If dfr.Checked = False Or ColorTranslator.ToOle(Text5.BackColor) = 255 Or Microsoft.VisualBasic.Command() <> "" Or ivn = 1 Then GoTo gop

        Call ris()

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(P1.Image)
        k_bufer = 0
        Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = k_bufer + 1
            If k_bufer = 3 Then Call bufer()
        Loop
        ' The caret goes after the last character, so this P1 picture follows all text, including
        ' the calculation output. P1 is still white here, because its background is reset only at
        ' gep.
        ilen = Len(Form3.R1.Text)
        Form3.R1.SelectionStart = ilen
        Form3.R1.SelectionLength = 0
        hwnd = Form3.R1.Handle
        Call SendMessage(hwnd.ToInt32, WM_PASTE, 0, 0)
        My.Computer.Clipboard.Clear()
gop:

gep:
        ' Shared ending: P1's background is reset and kot goes to 0. In interactive mode, Form3 is
        ' then shown and ris() redraws P1 with the restored background.
        P1.BackColor = ColorTranslator.FromOle(-2147483633)
dfg58:
        kot = 0
        ' When the program is started with command-line arguments, the report is still built in
        ' R1, but Form3 is not shown.
        If Microsoft.VisualBasic.Command() = "" Then
            Form3.Show()
            Form3.Activate()
        End If
        If Microsoft.VisualBasic.Command() = "" Then Call ris()

        On Error GoTo 0
        Exit Sub
' Clipboard-phase handler. Resume Next continues after the failed statement, so one failed copy or
' paste drops that picture and the rest of the report is still produced.
ccd:
        MsgBox("Ошибка при доступе к буферу обмена !", vbCritical, "Отчет ")
        Resume Next
' Text-phase handler. It shows the error with ssoob in the title and then ends the method without
' showing Form3, leaving R1 with whatever text was already built.
rr:
        MsgBox("Не могу сохранить расчет армирования ! " & Err.Description, vbCritical, "Расчет армирования " & ssoob)
        On Error GoTo 0

    End Sub

End Class
End Namespace
