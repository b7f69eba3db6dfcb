' Builds a plain-text report of a section calculation in the rich text box Form3.R1 and then
' pastes pictures into it through the clipboard. First it writes the input data, taking one of two
' layouts chosen by errtg. Next it runs the calculation routine picked by lrpodsdp and appends the
' sprogib text. The scheme picture from Fm4.P1 and the section drawing from P1 are then pasted at
' positions found by searching the text for headings written earlier, so the text must be complete
' before any paste. The shared fields kot, k_bufer, sfrm3 and the colours of P1 and Text5 are
' changed along the way and reset before the method ends.
Imports Microsoft.Win32
Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the report text, runs the chosen calculation, and pastes one to three pictures into
    ''' Form3.R1, depending on errtg, lrpodsdp, dfr and the command line.
    ''' </summary>
    Private Sub ere2()
        Dim i As Short
        Dim flag2 As Short
        ' Clearing the box first means the later InStr searches for the headings find only the
        ' copies written by this call.
        Form3.R1.Text = ""
        ' kot stays 1 while the text is built and the scheme is pasted; the second branch sets it
        ' to 2 only around its ris() call, and the method ends with kot at 0.
        kot = 1
        Form3.R1.Text = Form3.R1.Text & "Исходные данные:" & Chr(13) & Chr(10)
        Form3.R1.Text = Form3.R1.Text & "Схема" & Chr(13) & Chr(10)
        ' The errtg branch lists the bar counts and diameters; the other branch lists only the
        ' steel resistances, and its output also depends on the command line and ivn.
        If errtg.Checked = True Then
            sys9 = sys8
            sys9 = sys8
            Form3.R1.Text = Form3.R1.Text & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Рисунок. Cечение" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Высота сечения h = " & Format(Val(Text1(0).Text), "0.000") & "м" & Chr(13) & Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Ширина сечения b = " & Format(Val(Text1(1).Text), "0.000") & "м" & Chr(13) & Chr(10)
            ' Height is entered in metres and the cover in centimetres, so h0 = h·100 − a; for
            ' example h = 0.5 and a = 4 give 50 − 4 = 46.000 cm.
            Form3.R1.Text = Form3.R1.Text & "Значение h0 до нижней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & Chr(13) & Chr(10)
            If dfr.Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Значение h0 до верхней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") & "см" & Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси нижних стержней а = " & Format(Val(Text1(20).Text), "0.0##") & "см" & Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси верхних стержней а' = " & Format(Val(Text1(25).Text), "0.0##") & "см" & Chr(13) & Chr(10)
            End If
            Form3.R1.Text = Form3.R1.Text & "Материал: " & Chr(13) & Chr(10)
            ' kchr and kchs are checked against −1 before they are used to index kd(k + 1), so no
            ' diameter is read when no entry is selected.
            If dfr.Checked = True And kchr > -1 Then
                Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rs = " & Combo2.Text & "кг/см2" & Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Нижние стержни - " & Format(Val(krst.Text), "0.0") & "шт. d" & Str(kd(kchr + 1)) & Chr(13) & Chr(10)
                If hkdj.Checked = True And kchs > -1 Then
                    Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rsc = " & Combo3.Text & "кг/см2" & Chr(13) & Chr(10)
                    Form3.R1.Text = Form3.R1.Text & "Верхние стержни - " & Format(Val(ksst.Text), "0.0") & "шт. d" & Str(kd(kchs + 1)) & Chr(13) & Chr(10)
                End If
            End If
            If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Модуль упругости арматуры Es = " & Format(les, "0") & "кг/см2" & Chr(13) & Chr(10)
            If efr.Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление арматуры Rsw = " & Combo4.Text & "кг/см2" & Chr(13) & Chr(10)
                ' Each stirrup diameter line needs both its option and efrf1 to be checked; if
                ' several diameter options are checked, each one adds its own line.
                If a6.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=6мм" & Chr(13) & Chr(10)
                If a8.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=8мм" & Chr(13) & Chr(10)
                If a10.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=10мм" & Chr(13) & Chr(10)
                If a12.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=12мм" & Chr(13) & Chr(10)
                ' The stirrup spacing and area lines depend only on efrf1, and Text1(12) and
                ' Text1(14) are copied as typed, without Val or Format.
                If efrf1.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Шаг хомутов Sw = " & Text1(12).Text & "см" & Chr(13) & Chr(10)
                If efrf1.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения хомутов Аsw = " & Text1(14).Text & "см2" & Chr(13) & Chr(10)
            End If
            ' Only the checked items among m(1) to m(16) are listed, in index order, each by its
            ' own caption.
            For i = 1 To 16
                If m(i).Checked = True Then Form3.R1.Text = Form3.R1.Text & m(i).Text & Chr(13) & Chr(10)
            Next
            Form3.R1.Text = Form3.R1.Text & "Rb = " & Text1(5).Text & "кг/см2" & Chr(13) & Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Rbt = " & Text1(6).Text & "кг/см2" & Chr(13) & Chr(10)
            less_()
            ' The note that Rbt is taken as zero appears only when ktra is 1; ktra is read right
            ' after less_() runs.
            If ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & Chr(13) & Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Коэффициент условий работы бетона yb = " & Format(Val(kur.Text), "0.0") & Chr(13) & Chr(10)
            sys9 = sys8
            If mnvrprt.Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Начальный модуль упругости бетона Eb = " & Text20.Text & "кг/см2" & Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Rbt,ser = " & Text21.Text & "кг/см2" & Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Rb,ser = " & Text22.Text & "кг/см2" & Chr(13) & Chr(10)
            End If
            If mn_progib(0).Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Коэффициент ползучести бетона фb,cr = " & Format(Val(hthy(0).Text), "0.0##") & Chr(13) & Chr(10)
                If fot75.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot75.Text & Chr(13) & Chr(10)
                If fot50.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot50.Text & Chr(13) & Chr(10)
                If fot40.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot40.Text & Chr(13) & Chr(10)
            End If

            ' sfrm3 keeps a copy of the input-data text as it stands before the calculation
            ' routine adds its output.
            sfrm3 = Form3.R1.Text
            ' lrpodsdp selects mxras for 1, myras for 2 and mxras_pod for 3; any other value runs
            ' no calculation, and the scheme paste below is skipped only for values of 3 or more.
            If lrpodsdp = 1 Then mxras()
            If lrpodsdp = 2 Then myras()
            If lrpodsdp = 3 Then mxras_pod()
            ' The sprogib text is appended after the calculation has run, so it follows the
            ' calculation output.
            If mn_progib(0).Checked = True Then Form3.R1.Text = Form3.R1.Text & Chr(13) & Chr(10) & sprogib
            redss()


            ' This handler is armed in both branches. A clipboard failure shows a message, and
            ' Resume Next then carries on with the line after the one that failed.
            On Error GoTo L1
            If lrpodsdp < 3 Then
                ' The clipboard is cleared before SetImage, so ContainsImage in the loop below
                ' reflects only this image.
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Fm4.P1.Image)
                k_bufer = 0
                ' The loop retries SetImage at most three times while no image is on the
                ' clipboard; on the third retry k_bufer reaches 3, bufer() is called once and the
                ' loop ends. The paste below runs whether or not an image arrived.
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(Fm4.P1.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then
                        bufer()
                    End If
                Loop                                                                       ' Вставка в RichTextBox рисунка
                Dim largestring1 As Integer
                ' InStr counts from 1 while SelectionStart counts from 0, so the offset is taken
                ' from the marker's one-based position; this branch uses +7 and the other +5
                ' because the text after "Схема" differs.
                largestring1 = InStr(1, Form3.R1.Text, "Схема")
                Form3.R1.SelectionStart = largestring1 + 7                                         ' Выставление начала вставки рисунка
                Form3.R1.SelectionLength = 0                                              ' По умолчанию длинна выделения =0
                ' Message 770 is the Win32 WM_PASTE message, so the box pastes the clipboard image
                ' at the caret set just above.
                SendMessage(Form3.R1.Handle.ToInt32, 770, 0, 0)                        ' Вставка рисунка
            End If

            P1.BackColor = Color.White
            flag2 = 0
            ' A red Text5 is made white for the duration of ris() and made red again afterwards,
            ' so the report drawing is made without the red state while the form keeps it.
            If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = System.Drawing.ColorTranslator.ToOle(Color.Red) Then
                Text5.BackColor = Color.White
                flag2 = 1
            End If
            ris()                                                                      ' Вызов программы рисования сечения
            If flag2 = 1 Then
                Text5.BackColor = Color.Red
            End If
            My.Computer.Clipboard.Clear()
            ' The section drawing replaces the scheme image on the clipboard, using the same
            ' retry-and-bufer pattern.
            My.Computer.Clipboard.SetImage(P1.Image)
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then
                    bufer()
                End If
            Loop                                                                       ' Вставка в RichTextBox рисунка
            Dim largestring2 As Integer
            largestring2 = InStr(1, Form3.R1.Text, "Рисунок. Cечение")
            ' Subtracting 2 from the one-based position puts the caret one character before the
            ' heading's first letter, so the picture lands ahead of the line break in front of the
            ' heading.
            Form3.R1.SelectionStart = largestring2 - 2                                         ' Выставление начала вставки рисунка
            Form3.R1.SelectionLength = 0                                              ' По умолчанию длинна выделения =0
            SendMessage(Form3.R1.Handle.ToInt32, 770, 0, 0)                        ' Вставка рисунка
            My.Computer.Clipboard.Clear()
            ' The background is reset to this fixed OLE colour value once the drawing has been
            ' copied.
            P1.BackColor = System.Drawing.ColorTranslator.FromOle(-2147483633)
656:
        Else
            Form3.R1.Text = Form3.R1.Text & Chr(13) & Chr(10) & "Рисунок. Cечение" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Высота сечения h = " & Format(Val(Text1(0).Text), "0.000") & "м" & Chr(13) & Chr(10)
            sys9 = sys8
            Form3.R1.Text = Form3.R1.Text & "Ширина сечения b = " & Format(Val(Text1(1).Text), "0.000") & "м" & Chr(13) & Chr(10)
            ' When the command line begins with "svaya" and kcom is above 1, a single h0 line is
            ' written and the bar distances are left out.
            If (Strings.Left(Command(), 5) = "svaya" And kcom > 1) Then
                Form3.R1.Text = Form3.R1.Text & "Значение h0 до арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & Chr(13) & Chr(10)
            Else
                Form3.R1.Text = Form3.R1.Text & "Значение h0 до нижней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(20).Text), "0.000") & "см" & Chr(13) & Chr(10)
                If dfr.Checked = True Then
                    Form3.R1.Text = Form3.R1.Text & "Значение h0 до верхней арматуры h0 = " & Format(Val(Text1(0).Text) * 100 - Val(Text1(25).Text), "0.000") & "см" & Chr(13) & Chr(10)
                    Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси нижних стержней а = " & Format(Val(Text1(20).Text), "0.0##") & "см" & Chr(13) & Chr(10)
                    Form3.R1.Text = Form3.R1.Text & "Расстояние от грани сечения до оси верхних стержней а' = " & Format(Val(Text1(25).Text), "0.0##") & "см" & Chr(13) & Chr(10)
                End If
            End If
157:        Form3.R1.Text = Form3.R1.Text & "Материал: " & Chr(13) & Chr(10)
            ' In this branch Rs and Rsc are written whenever dfr is checked, with no check on kchr
            ' or kchs and no bar counts.
            If dfr.Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rs = " & Combo2.Text & "кг/см2" & Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление стали Rsc = " & Combo3.Text & "кг/см2" & Chr(13) & Chr(10)
            End If
            If mnvrprt.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Модуль упругости арматуры Es = " & Format(les, "0") & "кг/см2" & Chr(13) & Chr(10)
            If efr.Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Расчетное сопротивление арматуры Rsw = " & Combo4.Text & "кг/см2" & Chr(13) & Chr(10)
                If a6.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=6мм" & Chr(13) & Chr(10)
                If a8.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=8мм" & Chr(13) & Chr(10)
                If a10.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=10мм" & Chr(13) & Chr(10)
                If a12.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "В сечении стержней - " & Format(Val(Text1(21).Text), "0") & "шт. d=12мм" & Chr(13) & Chr(10)
                If efrf1.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Шаг хомутов Sw = " & Text1(12).Text & "см" & Chr(13) & Chr(10)
                If efrf1.Checked = True And efrf1.Checked = True Then Form3.R1.Text = Form3.R1.Text & "Площадь сечения хомутов Аsw = " & Text1(14).Text & "см2" & Chr(13) & Chr(10)
            End If
            For i = 1 To 16
                ' The checked m(i) items are listed only when the program was started without
                ' command-line arguments and ivn is 0.
                If m(i).Checked = True And Command() = "" And ivn = 0 Then Form3.R1.Text = Form3.R1.Text & m(i).Text & Chr(13) & Chr(10)
            Next
            Form3.R1.Text = Form3.R1.Text & "Rb = " & Text1(5).Text & "кг/см2" & Chr(13) & Chr(10)
            Form3.R1.Text = Form3.R1.Text & "Rbt = " & Text1(6).Text & "кг/см2" & Chr(13) & Chr(10)
            less_()
            If ktra = 1 Then Form3.R1.Text = Form3.R1.Text & "Соласно требований СП295.1325800.2017 п.6.1.4 при расчете прочности нормальных сечений по предельным усилиям принимаем Rbt = 0" & Chr(13) & Chr(10)
            ' The concrete work coefficient is reported only when there are no command-line
            ' arguments.
            If Command() = "" Then Form3.R1.Text = Form3.R1.Text & "Коэффициент условий работы бетона yb = " & Format(Val(kur.Text), "0.0") & Chr(13) & Chr(10)
            If mnvrprt.Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Начальный модуль упругости бетона Eb = " & Text20.Text & "кг/см2" & Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Rbt,ser = " & Text21.Text & "кг/см2" & Chr(13) & Chr(10)
                Form3.R1.Text = Form3.R1.Text & "Rb,ser = " & Text22.Text & "кг/см2" & Chr(13) & Chr(10)
            End If
            If mn_progib(0).Checked = True Then
                Form3.R1.Text = Form3.R1.Text & "Коэффициент ползучести бетона фb,cr = " & Format(Val(hthy(0).Text), "0.0##") & Chr(13) & Chr(10)
                If fot75.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot75.Text & Chr(13) & Chr(10)
                If fot50.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot50.Text & Chr(13) & Chr(10)
                If fot40.Checked = True Then Form3.R1.Text = Form3.R1.Text & fot40.Text & Chr(13) & Chr(10)
            End If

            sfrm3 = Form3.R1.Text
            If lrpodsdp = 1 Then mxras()
            If lrpodsdp = 2 Then myras()
            If lrpodsdp = 3 Then mxras_pod()
            If mn_progib(0).Checked = True Then Form3.R1.Text = Form3.R1.Text & Chr(13) & Chr(10) & sprogib
            redss()

            ' No handler is active before this line, so an error raised while the text is built
            ' goes back to the caller rather than to L1.
            On Error GoTo L1
            If lrpodsdp < 3 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Fm4.P1.Image)               ' Занесение в буфер формы с преобразованным рисунком
                k_bufer = 0
                Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                    My.Computer.Clipboard.SetImage(Fm4.P1.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then
                        bufer()
                    End If
                Loop                                                                       ' Вставка в RichTextBox рисунка
                Dim largestring1 As Integer
                largestring1 = InStr(1, Form3.R1.Text, "Схема")                      ' Определение позиции вставки рисунка в RTB
                ' Points the caret just after the "Схема" line, where the scheme picture from Fm4
                ' is pasted.
                Form3.R1.SelectionStart = largestring1 + 5                             ' Выставление начала вставки рисунка
                Form3.R1.SelectionLength = 0                                              ' По умолчанию длинна выделения =0
                SendMessage(Form3.R1.Handle.ToInt32, 770, 0, 0)                        ' Вставка рисунка
            End If

            ' kot is 2 only for this ris() call and goes back to 1 right after it.
            kot = 2
            flag2 = 0
            If System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = System.Drawing.ColorTranslator.ToOle(Color.Red) Then    ' В случае передачи напряжений
                Text5.BackColor = Color.White
                flag2 = 1
            End If
            P1.BackColor = System.Drawing.Color.White
            ris()
            If flag2 = 1 Then
                Text5.BackColor = Color.Red
            End If
            kot = 1
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(P1.Image)                                   ' Занесение в буфер формы с нарисованным сечением
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then
                    bufer()
                End If
            Loop                                                                       ' Вставка в RichTextBox рисунка сечения
            Dim largestring As Integer
            largestring = InStr(1, Form3.R1.Text, "Рисунок. Cечение")                              ' Определение позиции вставки рисунка в RTB
            Form3.R1.SelectionStart = largestring - 2                             ' Выставление начала вставки рисунка
            Form3.R1.SelectionLength = 0                                              ' По умолчанию длинна выделения =0
            SendMessage(Form3.R1.Handle.ToInt32, 770, 0, 0)                        ' Вставка рисунка
            My.Computer.Clipboard.Clear()

            sys9 = sys8
            ' 255 is the OLE value of Color.Red, the same test used above; the extra drawing is
            ' skipped when dfr is unchecked, Text5 is red, arguments were given, or ivn is 1.
            If dfr.Checked = False Or System.Drawing.ColorTranslator.ToOle(Text5.BackColor) = 255 Or Command() <> "" Or ivn = 1 Then GoTo 345

            ris()

            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(P1.Image)                                   ' Вставка сечения с подсчитанной арматурой
            k_bufer = 0
            Do While k_bufer < 3 And My.Computer.Clipboard.ContainsImage = False       ' в форму second
                My.Computer.Clipboard.SetImage(P1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then
                    bufer()
                End If
            Loop                                                                       ' Вставка в RichTextBox рисунка
            Dim largestring3 As Integer
            ' Setting the caret to the text length appends this drawing after everything else,
            ' including the calculation output and sprogib.
            largestring3 = Len(Form3.R1.Text)                            ' Определение позиции вставки рисунка в RTB
            Form3.R1.SelectionStart = largestring3                                   ' Выставление начала вставки рисунка
            Form3.R1.SelectionLength = 0                                                   ' По умолчанию длинна выделения =0
            SendMessage(Form3.R1.Handle.ToInt32, 770, 0, 0)                             ' Вставка рисунка
            My.Computer.Clipboard.Clear()
345:
            ' Both the skip path and the full path pass through here, so P1 always gets its normal
            ' background back in this branch.
            P1.BackColor = System.Drawing.ColorTranslator.FromOle(-2147483633)
        End If

        ' kot is left at 0 once the report is finished.
        kot = 0

        ' Without command-line arguments the report form is shown and brought to the front, and
        ' ris() then draws the section again on this form.
        If Command() = "" Then Form3.Show() : Form3.Activate()
        If Command() = "" Then ris()
        ' This exit keeps the normal path from falling into the clipboard error handler below.
        Exit Sub                                                                     ' Выход программы опущеной
23:     MsgBox("Не могу сохранить расчет армирования ! " & Err.Description, 16 + vbApplicationModal + vbDefaultButton1, "Расчет армирования " & ssoob) : Exit Sub
        Exit Sub
L1:
3993:   MsgBox(Err.Description & " Ошибка доступа к буферу обмена.", 16, "Ошибка")
        Resume Next
    End Sub
End Class
End Namespace
