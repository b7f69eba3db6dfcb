' Serves a form that previews a beam's reinforced cross-section and passes user choices on to the
' balka form. Edits to the bar counts (Text1, Text2, Text5, Text6) call ris, which redraws the
' section into a new bitmap. It uses those counts, the diameters in the Combo boxes and the
' dimensions held in balka.Text1. Activated keeps one Option7 button (7 to 11) selected and
' mirrors it onto balka through Option7_CheckedChanged. Text10 to Text13 turn commas into dots for
' Val, redss colours verdict phrases and marked spans in Form3.R1, and Option Compare Text makes
' InStr matching here ignore case.
Option Compare Text
Imports Microsoft.VisualBasic.Compatibility

Namespace TALDELIX
Partial Friend Class formt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the sign convention: a positive moment means the bottom face of the section is
    ''' stretched.
    ''' </summary>
    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        MsgBox("Положительное значение момента - растянута нижняя грань сечения.", MsgBoxStyle.Information, "Справка")
    End Sub

    Private Sub formt_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Dim i As Short
        ' Looks for an enabled, checked button among indices 7 to 11; when none matches, the loop
        ' leaves i at 12.
        For i = 7 To 11
            If Option7(i).Enabled And Option7(i).Checked = True Then
                Exit For
            End If
        Next i
        ' With nothing checked, the first enabled button is checked, so a selection exists before
        ' it is mirrored below.
        If i > 11 Then
            For i = 7 To 11
                If Option7(i).Enabled And Option7(i).Checked = False Then
                    Option7(i).Checked = True
                    Exit For
                End If
            Next i
        End If

        ' Mirrors the first enabled, checked button onto balka and returns at once, so the ris
        ' call below is reached only when no enabled button in 7 to 11 ends up checked, for
        ' example when all are disabled.
        For i = 7 To 11
            If Option7(i).Enabled And Option7(i).Checked Then
                Option7_CheckedChanged(Option7(i), New System.EventArgs())
                Exit Sub
            End If
        Next i

        ris() 'формируем рисунок сечения
    End Sub 'Способ Активизации

    Private Sub formt_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub 'уничтожение


    Private Sub formt_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub 'закрытие формы

    ''' <summary>
    ''' Rebuilds the section drawing off-screen and swaps it into P1. The steps are the section
    ''' outline, the first bar row with its interior transverse legs, the second row, the side bar
    ''' pairs, and finally the contour around all bars.
    ''' </summary>
    Private Sub ris()
        Dim pererob, A As Integer
        Dim p1, kon1, kon2, q, r, w, z As Integer
        Dim p As Short
        Dim ns1, ns2, p2 As Single
        Dim ns, nshom As Short
        Dim safsa As Brush
        Dim bmp As Bitmap
        bmp = New Bitmap(Me.P1.Width, Me.P1.Height)
        Dim gr As Graphics
        gr = Graphics.FromImage(bmp)
        ' FreeFile returns the lowest unused file number, so 2 means file number 1 is open;
        ' drawing is skipped in that case.
        If FreeFile() = 2 Then
            gr.Dispose()
            bmp.Dispose()
            Exit Sub
        End If
        gr.Clear(Color.White)
        nshom = Val(Text5.Text)
        ' The transverse count may not exceed twice either row's bar count; for example, 3 and 3
        ' bars allow at most 6.
        If nshom > (Val(Text1.Text) * 2) Or nshom > Val(Text2.Text) * 2 Then MsgBox("Превышено МАХ допустимое количество поперечных стержней при заданном количестве продольных стержней!", MsgBoxStyle.Critical, "Сообщение") : gr.Dispose() : bmp.Dispose() : Exit Sub
        ' Each row needs at least two bars, because the spacing below divides by (count - 1) and
        ' one bar would divide by zero.
        If Val(Text1.Text) <= 1 Or Val(Text2.Text) <= 1 Then gr.Dispose() : bmp.Dispose() : Exit Sub
        ' ns is the largest of the three diameters and sets how far transverse legs and the outer
        ' contour stand off from bar centres.
        ns = Val(Combo1.Text)
        If ns < Val(Combo2.Text) Then ns = Val(Combo2.Text)
        If ns < Val(Combo4.Text) Then ns = Val(Combo4.Text)
        ' Text30 shows when more than two transverse bars are asked for but the rows differ, since
        ' interior legs are drawn below only for equal rows.
        If nshom > 2 And Val(Text1.Text) <> Val(Text2.Text) Then
            Text30.Visible = True
        Else
            Text30.Visible = False
        End If 'надпись при неравенстве количества верхних и нижних стержней при нечётном числе поперечных

        ' Scale in pixels per millimetre, leaving 50 pixels of margin (25 per side, since the
        ' section is centred). balka.Text1(1) is the width and Text1(0) the height, each times
        ' 1000. Example: a 350-pixel-wide box and width 0.3 give (350-50)/300 = 1.
        ns1 = (Me.P1.ClientRectangle.Width - 50) / Val(balka.Text1(1).Text) / 1000 'масштаб рисунка в мм
        ns2 = (Me.P1.ClientRectangle.Height - 50) / Val(balka.Text1(0).Text) / 1000 'масштаб рисунка в мм
        p2 = ns1
        ' The smaller scale is kept so both sides fit; continuing the example, height 0.5 in a
        ' 450-pixel box gives 0.8, so p2 = 0.8.
        If ns2 < ns1 Then p2 = ns2 'выбор масштаба
        ' These Integer assignments round to whole pixels and millimetres.
        q = Me.P1.ClientRectangle.Height / 2 'перевод в пикселы
        r = Me.P1.ClientRectangle.Width / 2 'перевод в пикселы
        w = Val(balka.Text1(0).Text) * 1000 / 2 'перевод в мм
        z = Val(balka.Text1(1).Text) * 1000 / 2 'перевод в мм
        pen1.Width = 2
        safsa = Brushes.Black
        pen1.Color = Color.Black
        gr.DrawRectangle(pen1, r - z * p2, q - w * p2, z * p2 * 2, w * p2 * 2)
        pen1.Width = 1
        ' The first row starts at the left, inset by balka.Text1(20)*10. Its y lies below the
        ' centre by the half-height minus balka.Text1(25)*10. p1 is the y above the centre where
        ' its legs end, pushed out by ns/2.
        kon1 = r - (z - Val(balka.Text1(20).Text) * 10) * p2
        kon2 = q + (w - Val(balka.Text1(25).Text) * 10) * p2
        p1 = q - (w - Val(balka.Text1(25).Text) * 10 + ns / 2) * p2
        For p = 1 To Val(Text1.Text)
            gr.FillEllipse(safsa, CSng(kon1 - Val(Combo1.Text) * p2 / 2), CSng(kon2 - Val(Combo1.Text) * p2 / 2), CSng(Val(Combo1.Text) * p2), CSng(Val(Combo1.Text) * p2)) 'рисуем верхние стержни
            gr.DrawEllipse(pen1, CSng(kon1 - Val(Combo1.Text) * p2 / 2), CSng(kon2 - Val(Combo1.Text) * p2 / 2), CSng(Val(Combo1.Text) * p2), CSng(Val(Combo1.Text) * p2)) 'рисуем верхние стержни
            ' Interior legs are drawn only for bars other than the two ends, and only when the
            ' rows are equal. Each leg decrements nshom, so drawing stops once nshom reaches 2;
            ' those two outer legs are the contour's sides. Example: nshom 4 with 4 bars per row
            ' gives legs at bars 2 and 3.
            If nshom - 2 > 0 And p > 1 And p < Val(Text1.Text) And Val(Text1.Text) = Val(Text2.Text) Then
                ' Bars up to the middle get their leg on the left, later bars on the right; with
                ' an odd count the middle bar (p = n/2 + 0.5) takes the first branch. Example:
                ' with 5 bars, bars 2 and 3 go left and bar 4 goes right.
                If p <= Val(Text1.Text) / 2 + 0.5 Then
                    gr.DrawLine(pen1, kon1 - ns * p2 / 2, kon2 + ns * p2 / 2, kon1 - ns * p2 / 2, p1)
                    nshom = nshom - 1
                ElseIf p >= Val(Text1.Text) / 2 + 0.5 Then
                    gr.DrawLine(pen1, kon1 + ns * p2 / 2, kon2 + ns * p2 / 2, kon1 + ns * p2 / 2, p1)
                    nshom = nshom - 1
                End If 'закрытие иначе
            End If 'закрытие поперечных стержней при чётном количестве стержней
            ' Even spacing is (width mm - 2 × inset) / (count - 1), scaled. Example: width 0.3,
            ' Text1(20) = 4 and 4 bars give (300-80)/3 ≈ 73.3 mm.
            kon1 = kon1 + (Val(balka.Text1(1).Text) * 1000 - 2 * Val(balka.Text1(20).Text) * 10) / (Val(Text1.Text) - 1) * p2 'шаг верхних стержней одинаковое
        Next p 'вернулись на следующий верхний стержень
        ' The second row mirrors the first: its bars sit above the centre and its legs run down to
        ' p1 below.
        kon1 = r - (z - Val(balka.Text1(20).Text) * 10) * p2
        kon2 = q - (w - Val(balka.Text1(25).Text) * 10) * p2 'координа Y нижних стержней продольной арматуры
        p1 = q + (w - Val(balka.Text1(25).Text) * 10 + ns / 2) * p2 'координата y верха поперечного стержня
        For p = 1 To Val(Text2.Text)
            gr.FillEllipse(safsa, kon1 - CInt(Val(Combo2.Text) * p2 / 2), kon2 - CInt(Val(Combo2.Text) * p2 / 2), CSng(Val(Combo2.Text) * p2), CSng(Val(Combo2.Text) * p2)) 'рисуем нижние стержни
            gr.DrawEllipse(pen1, kon1 - CInt(Val(Combo2.Text) * p2 / 2), kon2 - CInt(Val(Combo2.Text) * p2 / 2), CSng(Val(Combo2.Text) * p2), CSng(Val(Combo2.Text) * p2)) 'рисуем нижние стержни
            ' Here the end bars count too: the first bar takes its leg on the right, the last on
            ' the left, and the middle rule is flipped relative to the first row. The nshom budget
            ' is whatever the first row left.
            If nshom - 2 > 0 And Val(Text1.Text) = Val(Text2.Text) Then
                If p = 1 Then
                    gr.DrawLine(pen1, kon1 + ns * p2 / 2, kon2 - ns * p2 / 2, kon1 + ns * p2 / 2, p1)
                    nshom = nshom - 1
                ElseIf p = Val(Text2.Text) Then
                    gr.DrawLine(pen1, kon1 - ns * p2 / 2, kon2 - ns * p2 / 2, kon1 - ns * p2 / 2, p1)
                    nshom = nshom - 1
                ElseIf p <= Val(Text2.Text) / 2 + 0.5 Then
                    gr.DrawLine(pen1, kon1 + ns * p2 / 2, kon2 - ns * p2 / 2, kon1 + ns * p2 / 2, p1)
                    nshom = nshom - 1
                ElseIf p >= Val(Text2.Text) / 2 + 0.5 Then
                    gr.DrawLine(pen1, kon1 - ns * p2 / 2, kon2 - ns * p2 / 2, kon1 - ns * p2 / 2, p1)
                    nshom = nshom - 1
                End If 'закрытие If
            End If 'закрытие поперечных стержней при чётном количестве стержней
            ' Same spacing formula with the Text2 count, still using the Text1(20) inset.
            kon1 = kon1 + (Val(balka.Text1(1).Text) * 1000 - 2 * Val(balka.Text1(20).Text) * 10) / (Val(Text2.Text) - 1) * p2 'шаг нижних стержней
        Next p
        kon2 = q + (w - Val(balka.Text1(25).Text) * 10) * p2 'координата нижних стержней
        ' Draws Text6 pairs of side bars at the left and right inset x. Each step moves up from
        ' the first row's y by (height mm - both insets)/(Text6+1); for example, Text6 = 1 puts
        ' one pair halfway along that span.
        For p = 1 To Val(Text6.Text)
            kon1 = r - (z - Val(balka.Text1(20).Text) * 10) * p2
            kon2 = kon2 - ((Val(balka.Text1(0).Text) * 1000 - Val(balka.Text1(20).Text) * 10 - Val(balka.Text1(25).Text) * 10) / (Val(Text6.Text) + 1) * p2)
            gr.FillEllipse(safsa, kon1 - CInt(Val(Combo4.Text) * p2 / 2), kon2 - CInt(Val(Combo4.Text) * p2 / 2), CSng(Val(Combo4.Text) * p2), CSng(Val(Combo4.Text) * p2)) 'рисуем конструктивные стержни
            gr.DrawEllipse(pen1, kon1 - CInt(Val(Combo4.Text) * p2 / 2), kon2 - CInt(Val(Combo4.Text) * p2 / 2), CSng(Val(Combo4.Text) * p2), CSng(Val(Combo4.Text) * p2)) 'рисуем конструктивные стержни
            kon1 = r + (z - Val(balka.Text1(20).Text) * 10) * p2 'перешли на другую сторону на ту же глубину
            gr.FillEllipse(safsa, kon1 - CInt(Val(Combo4.Text) * p2 / 2), kon2 - CInt(Val(Combo4.Text) * p2 / 2), CSng(Val(Combo4.Text) * p2), CSng(Val(Combo4.Text) * p2)) 'рисуем конструктивные стержни
            gr.DrawEllipse(pen1, kon1 - CInt(Val(Combo4.Text) * p2 / 2), kon2 - CInt(Val(Combo4.Text) * p2 / 2), CSng(Val(Combo4.Text) * p2), CSng(Val(Combo4.Text) * p2)) 'рисуем конструктивные стержни
        Next p
        ' The contour surrounds every bar centre by ns/2 on each side, with its size rounded to
        ' whole pixels through the Integer variables.
        kon1 = r - (z - Val(balka.Text1(20).Text) * 10 + ns / 2) * p2
        kon2 = q - (w - Val(balka.Text1(25).Text) * 10 + ns / 2) * p2
        pererob = 2 * (z - Val(balka.Text1(20).Text) * 10 + ns / 2) * p2
        A = 2 * (w - Val(balka.Text1(25).Text) * 10 + ns / 2) * p2
        gr.DrawRectangle(pen1, kon1, kon2, pererob, A)
        ' The Graphics object is released first, and the old image is disposed only after the new
        ' bitmap is assigned, so P1 never holds a disposed image.
        gr.Dispose()
        Dim oldImg As Image = Me.P1.Image
        Me.P1.Image = bmp
        If oldImg IsNot Nothing Then oldImg.Dispose()
    End Sub 'сформировали рисунок сечения

    ''' <summary>
    ''' Checked is read late-bound. Only a newly checked button is relayed, to the balka button with
    ''' the same control-array index, so unchecking events do nothing.
    ''' </summary>
    Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option7.CheckedChanged
        If eventSender.Checked Then 'назначение кнопок для изменения вкладок
            Dim Index As Short = Option7.GetIndex(eventSender)
            balka.Option7(Index).Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Changes to the row counts, the transverse count and the side bar count each trigger a full
    ''' redraw through ris.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ris()
    End Sub

    ''' <summary>
    ''' Swaps the first comma for a dot, since Val reads only a dot as the decimal separator.
    ''' Assigning Text raises this handler again, so each nested call replaces the next comma until
    ''' none remain.
    ''' </summary>
    Private Sub Text10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text10.TextChanged
        Dim i As Short
        ss = Text10.Text
        i = InStr(1, ss, ",")
        If i > 0 Then
            ss = Strings.Left(ss, i - 1) & "." & Strings.Right(ss, Len(ss) - i)
            Text10.Text = ss
            ' i is the comma's 1-based position; used as a 0-based index, it puts the caret just
            ' after the new dot.
            Text10.SelectionStart = i
        End If
    End Sub

    ''' <summary>
    ''' Same comma-to-dot rewrite as Text10.
    ''' </summary>
    Private Sub Text11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.TextChanged
        Dim i As Short
        ss = Text11.Text
        i = InStr(1, ss, ",")
        If i > 0 Then
            ss = Strings.Left(ss, i - 1) & "." & Strings.Right(ss, Len(ss) - i)
            Text11.Text = ss
            Text11.SelectionStart = i
        End If
    End Sub

    Private Sub Text12_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text12.TextChanged
        Dim i As Short
        ss = Text12.Text
        i = InStr(1, ss, ",")
        If i > 0 Then
            ss = Strings.Left(ss, i - 1) & "." & Strings.Right(ss, Len(ss) - i)
            Text12.Text = ss
            Text12.SelectionStart = i
        End If
    End Sub

    Private Sub Text13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.TextChanged
        Dim i As Short
        ss = Text13.Text
        i = InStr(1, ss, ",")
        If i > 0 Then
            ss = Strings.Left(ss, i - 1) & "." & Strings.Right(ss, Len(ss) - i)
            Text13.Text = ss
            Text13.SelectionStart = i
        End If
    End Sub

    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        ris()
    End Sub

    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        ris()
    End Sub

    Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.TextChanged
        ris()
    End Sub

    ''' <summary>
    ''' Formats the report in Form3.R1 in five passes: failure phrases in red, the success phrase in
    ''' black, [ ] spans in blue, *** pairs in lime and &lt;&lt; &gt;&gt; spans in an OLE colour.
    ''' Every pass also makes its text bold.
    ''' </summary>
    Private Sub redss()
        Dim st As String
        Dim k, max, j As Integer
        Dim i As Integer
        Dim n As Short
        ' Every occurrence of each of the 28 failure phrases is found in turn.
        For n = 1 To 28
            k = 1
            If n = 1 Then st = "Предельная работа сечения - Aм >= Ar"
            If n = 2 Then st = "Значение 1-2*Аm < 0"
            If n = 3 Then st = "Превышено предельно допустимое значение acrc,ult (прод)"
            If n = 4 Then st = "(не удалось подобрать арматуру)"
            If n = 5 Then st = "Не обеспечена прочность сечения M > M0 !"
            If n = 6 Then st = "Прочность сечения не обеспечена"
            If n = 7 Then st = "Прочность сечения при X<0 не обеспечена"
            If n = 8 Then st = "Прочность сечения при X1<2*a' не обеспечена"
            If n = 9 Then st = "Проверка не выполняется : Qh0>0.3*Rb*b*h0"
            If n = 10 Then st = "Значение шага хомутов меньше заданного минимально допустимого"
            If n = 11 Then st = "Заданное значение шага хомутов Sw > Swmax"
            If n = 12 Then st = "Не удалось подобрать поперечную арматуру"
            If n = 13 Then st = "Проверка не выполняется. Прочность сечения не обеспечена"
            If n = 14 Then st = "Заданный шаг хомутов превышает максимально допустимый"
            If n = 15 Then st = "Заданный шаг хомутов превышает значение 0.5*h0"
            If n = 16 Then st = "Заданный шаг хомутов превышает значение 30см"
            If n = 17 Then st = "Превышено предельно допустимое значение acrc,ult (непрод)"
            If n = 18 Then st = "Условие не выполняется !"
            If n = 19 Then st = "Заданный диаметр не проходит по расчету !"
            If n = 20 Then st = "Заданный диаметр не проходит по проценту армирования !"
            If n = 21 Then st = "N > Ncr - необходимо увеличить размеры сечения !"
            If n = 22 Then st = "Условие не выполняется - прочность нормального сечения не обеспечена!"
            If n = 23 Then st = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn1"
            If n = 24 Then st = "Заданный диаметр не проходит по расчету на трещинообразование !"
            If n = 25 Then st = "Не удалось подобрать арматуру !"
            If n = 26 Then st = "Превышено значение допустимого прогиба !"
            If n = 27 Then st = "Расстояние в свету между стержнями меньше 30мм"
            If n = 28 Then st = "Проверка не выполняется : Qh0>0.3*Rb*b*h0*фn"
            Do
                ' InStr is 1-based while SelectionStart is 0-based, hence i - 1; restarting at i +
                ' 1 finds later copies of the same phrase.
                i = InStr(k, Form3.R1.Text, st)
                If i > 0 Then
                    'сообщением сделаем красным
                    Form3.R1.SelectionStart = i - 1
                    Form3.R1.SelectionLength = Len(st)
                    Form3.R1.SelectionColor = Color.Red
                    ' SelectionFont can be Nothing when the selection spans mixed fonts, so the
                    ' control's own font is used instead.
                    Form3.R1.SelectionFont = VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
                    k = i + 1
                Else
                    Exit Do
                End If
            Loop
        Next n
        ' The success phrase does not occur inside failure phrase 6, because "не" sits between its
        ' words, so the two passes never overlap.
        For n = 1 To 1
            k = 1
            If n = 1 Then st = "Прочность сечения обеспечена"

            Do
                i = InStr(k, Form3.R1.Text, st)
                If i > 0 Then
                    Form3.R1.SelectionStart = i - 1
                    Form3.R1.SelectionLength = Len(st)
                    Form3.R1.SelectionColor = Color.Black
                    Form3.R1.SelectionFont = VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
                    k = i + 1
                Else
                    Exit Do
                End If
            Loop
        Next n

        ' Bracketed spans, brackets included, turn blue. The pass stops when either bracket is
        ' missing, and k = j makes Next resume after the closing bracket. Example: "[a]" at
        ' positions 5 to 7 selects from 4 with length 3.
        max = Len(Form3.R1.Text)
        For k = 1 To max
            i = InStr(k, Form3.R1.Text, "[")
            j = InStr(i + 1, Form3.R1.Text, "]")
            If i = 0 Or j = 0 Then Exit For
            Form3.R1.SelectionStart = i - 1
            Form3.R1.SelectionLength = j - i + 1
            Form3.R1.SelectionColor = Color.Blue
            Form3.R1.SelectionFont = VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
            k = j
        Next k
        max = Len(Form3.R1.Text)
        For k = 1 To max
            ' *** markers are taken in pairs, and the length j - i + 3 runs through the closing
            ' marker; for example, i = 10 and j = 20 select 13 characters.
            i = InStr(k, Form3.R1.Text, "***")
            j = InStr(i + 1, Form3.R1.Text, "***")
            If i = 0 Then Exit For
            Form3.R1.SelectionStart = i - 1
            Form3.R1.SelectionLength = j - i + 3
            Form3.R1.SelectionColor = Color.Lime
            Form3.R1.SelectionFont = VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
            k = j
        Next k
        max = Len(Form3.R1.Text)
        For k = 1 To max
            i = InStr(k, Form3.R1.Text, "<<")
            j = InStr(i + 1, Form3.R1.Text, ">>")
            ' This is the last pass, so leaving the Sub once no "<<" remains simply ends the
            ' formatting.
            If i = 0 Then Exit Sub
            Form3.R1.SelectionStart = i - 1
            Form3.R1.SelectionLength = j - i + 2
            Form3.R1.SelectionColor = System.Drawing.ColorTranslator.FromOle(&HC000C0)
            Form3.R1.SelectionFont = VB6.FontChangeBold(If(Form3.R1.SelectionFont, Form3.R1.Font), True)
            k = j
        Next k
    End Sub 'перекраска
End Class
End Namespace
