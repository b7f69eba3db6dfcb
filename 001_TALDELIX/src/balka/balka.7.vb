' Reads a sequential input file from the temp folder field by field, loads each group of values
' into the form's controls, runs the ere_Click handler for each pass, and writes one record per
' pass to an output file in the same folder. The passes follow the input file's layout in a fixed
' order: the pile section about Mx, then about My, then, only when iarm_sva is 0, four slab passes
' (top and bottom about Mx, then top and bottom about My). Each pile pass can loop over several
' variant groups, counted by infa, and repeats itself when kpapvn and qrkn say so after the
' handler. The form controls, ksvpl, kcom, isv_d/isv_k and the Text3–Text5 boxes are shared
' between the reads, the handler and the writes. For that reason each group must be read before
' ere_Click runs, and its record must be written after it. File units 5 and 6 stay open through
' the whole routine and are closed only at label 3483.
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    '**************************************************************************************
    Private Sub svaya()

        ' Both strings go into every output record, so they start empty; ssvayaf is emptied again
        ' at the start of each pass.
        ssvaya = ""
        ssvayaf = ""

        ' The passes below raise this by one for each skipped placeholder pass and lower it by one
        ' before each loop back to another variant.
        kcom = 0 'Общее количество коммандных файлов
        b_rezult_ndm1 = False
        b_rezult_ndm2 = False
        ' Both start at -1 and are written into the summary lines at 393 and 641; nothing in this
        ' routine assigns them afterwards.
        qsfactqsw1 = -1
        qsfactqsw2 = -1
        isttt = 0
        mn_progib(0).Checked = False
        Dim i_pod As Integer, pTab As String, i As Integer, s As String
        Dim iizgib As Short, infa As Short, c As Short, ks As String, pl As String, qrn As String, pltr As String
        Dim tuzx As Double, kostu2 As Short, iotv As Short
        ' The number 1 is converted to the string "1" on assignment to Text.
        ktre.Text = 1
        kpapvn = 0
        hdurr.Checked = True
        Timer8.Enabled = False

        ' Both unit numbers are closed before reuse so a handle left from an earlier run does not
        ' block the open; from here on unit 5 is read strictly in sequence, so every Input below
        ' must match the file's field order exactly.
        FileClose(6)
        FileClose(5)
        FileOpen(5, stempdir_ & "1.rms", OpenMode.Input) 'Файл результатов
        izgib = 0

        i_ndm = 1

        ' Fourteen values fill sortd(0) to sortd(13) before any scalar field is read.
        For i = 0 To 13 'Считываем размерность ростверка в плане
            Input(5, sortd(i))
        Next i
        Input(5, s)
        i_bur_d_ndm = Val(s) * 1000

        Input(5, s)
        i_bur_kol_ndm = Val(s)
        Input(5, s)
        i_bur_diam_ndm = Val(s)
        Input(5, s)
        jugol = Val(s) / 1000
        Input(5, s)
        nsvmx = Val(s) / 100000
        Input(5, s)
        nsvmy = Val(s) / 100000

        Input(5, i)
        ib_otchet = i
        Input(5, i_kvbur)

        ' iizgib keeps the file value so that each later variant can reset izgib from it before
        ' applying the zero rule again.
        Input(5, iizgib)
        izgib = iizgib
        Input(5, iarm_sva)

        hkdj.Checked = False
        Input(5, i)
        If i = 1 And (Not iarm_sva = 0) Then hkdj.Checked = True
        Input(5, ssvaya15_s)

        Input(5, i)
        If i = 0 And (Not iarm_sva = 0) Then efr.Checked = False
        Input(5, sarmogolov)

        ' zz has no declared type, so it is an Object; Input stores the field as read, and the
        ' later assignments to Text, Checked and Val convert it by late binding.
        Dim zz
        Dim zzg As String

        Input(5, zz)
        Command8.Text = zz 'Тип армирования
        Input(5, zzg)

        Dim gdf As String
        Input(5, zz)
        qdsvn = Val(zz) 'Высита
        If (qdsvn = 0) And iizgib = 0 Then izgib = 1
        Input(5, zz)
        qkdsvn = Val(zz) ''Коэф длины сваи
        Dim izdsv As Double, izksv As Double
        If Not iarm_sva = 0 Then
            Input(5, zz)
            izdsv = Val(zz)
            Input(5, zz)
            izksv = Val(zz)
        End If
        'под сваей плюс
        Input(5, zz)
        mnvrprt.Checked = zz
        Input(5, zz)
        Text22.Text = zz
        Input(5, zz)
        Text21.Text = zz
        Input(5, zz)
        Text20.Text = zz

        Input(5, zz)
        Combo5.Text = zz

        Input(5, ksvplv)
        Input(5, ksvpln)
        Input(5, ksvog)
        Input(5, ks77)
        'Сопряжение у сваи с ростверком
        Dim kapr As String

        Input(5, kapr)
        mksewji1.Text = kapr


        Input(5, kapr)
        mksewji.Text = kapr
        Input(5, s)



        ' Commas become points because Val, used on this text later, accepts only a point as the
        ' decimal separator.
        s = Replace(s, ",", ".")
        kprklkf1.Text = s
        Input(5, zz)

        nysb_ = zz

        If Not iarm_sva = 0 And Strings.Left(Command(), 8) = "svaya_kr" Then
            Form1.Label2.Text = "Армирование сваи"
            Form1.Label2.Refresh()
            Form1.PB1.Visible = False
            Form1.Show()
            Form1.Refresh()
        End If

        Input(5, zz)
        TextBox39.Text = zz
        Input(5, zz)
        Combo4.Text = zz 'столбец - тип соединения сваи с ростверком
        krpvn = 0 'Номер расчетного комбинационного файла
        isv_d = 0
        isv_k = 0
        sys9 = sys8


        Input(5, infa)
        Input(5, pTab) 'Признак свайного поля
        'петля по количеству расчетных комбинационных файлов
        Input(5, zz)
        Text1(0).Text = zz 'b(0)=
        If i_kvbur = 2 And iarm_sva = 1 Then Text1(0).Text = Format(Val(Text1(0).Text) / 2 * 1.77, "0.0##") 'b(0)=
        Input(5, zz)
        Text1(1).Text = zz 'r(1)=
        If i_kvbur = 2 And iarm_sva = 1 Then Text1(1).Text = Format(Val(Text1(1).Text) / 2 * 1.77, "0.0##") 'r(1)=
        Input(5, gdf)
        s13 = gdf 'Проверка - если 0, в бланк расчета подставиться единица
        If Val(gdf) = 0 Then gdf = "1"
        qdsvl = Val(gdf) * 100 'Длина сваи
        Input(5, zz)
        Text1(20).Text = zz 'a
        Text1(25).Text = zz 'a1

        ' The two blocks are not exclusive: when infa is not 1 and the raw length is zero, both
        ' run, reading three fields and then six, so the file must hold both groups in that case.
        If infa = 1 Or Val(s13) = 0 Then
            Input(5, ks)
            If Val(ks) = 0 Then ks = "1"
            Text1(17).Text = ks 'k_n=

            Input(5, zz)

            If Val(zz) > 1 Then zz = "1"

            Text1(28).Text = zz 'k_nk

            Input(5, zz)

            If Val(zz) = 0 Then zz = "1"

        End If
        If Not infa = 1 Then
            Input(5, c)
            'файлы с результатами расчета серии свай - производим расчет 1-го варианта
            Input(5, zz)
            qdsvn = Val(zz)
            izgib = iizgib
            If (qdsvn = 0) And iizgib = 0 Then izgib = 1
            Input(5, zz)
            qkdsvn = Val(zz)
            Input(5, ks)
            If Val(ks) = 0 Then ks = "1"
            Text1(17).Text = ks 'k_n=

            Input(5, zz)

            If Val(zz) > 1 Then zz = "1"

            Text1(28).Text = zz 'k_nk

            Input(5, zz)

            If Val(zz) = 0 Then zz = "1"

        End If

        ' zz always holds the b_pl value from whichever block ran last, because one of the two
        ' blocks always runs.
        Text1(16).Text = zz 'b_pl=
        Text1(26).Text = zz 'r1_pl=


        Op6(0).Checked = True

        Dim kostt As Short
        ' p is built as "top/bottom" from two numbers. The top is the length in cm, capped at
        ' three times (b*100 - a). Example: b = 0.4 and a = 5 give a cap of 105. A length of 4
        ' (400 cm) exceeds it, so the top is 105 - 0.0006 formatted "0.0##", which is "104.999". A
        ' length of 0.3 gives "30.0".
        If Val(gdf) > 0 Then
            If Val(gdf) * 100 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                s = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) - 0.0006, "0.0##") & "/" & Format(Val(zz), "0.0") 'p=
                ' Either formatted number may use a comma as the decimal separator under the
                ' current culture; one InStr step replaces only the first comma, so the step is
                ' repeated to reach a comma in the second number.
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                Text1(27).Text = s
            Else
                s = Format(Val(gdf) * 100, "0.0") & "/" & Format(Val(zz), "0.0") 'p=
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                Text1(27).Text = s
            End If
        End If
        '
        Input(5, zz)
        Combo2.Text = zz

        Combo3.Text = zz 'Нормативный документ

        Input(5, i_pod)
        If i_pod <> -1 Then Combo2.SelectedIndex = i_pod
        Input(5, zz)
        Text1(5).Text = zz 'M_x=
        Input(5, zz)
        Text1(6).Text = zz 'Q_x=
        ' ssoob names the current pass and is reassigned before each of the following passes.
        ssoob = "Подколонник Мх"
        Input(5, zz)
        ' A value of -1 turns the percentage off by checking m_pr63 and disabling pra; any other
        ' value, including 0, is shown in pra.
        If Val(zz) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = zz & " Процент армирования (0-не учитывать)"
        End If

        ' One bar count is read, and it drives both the top settings (ksst, shp1) and the bottom
        ' settings (krst, shp); s1_1 is the field that follows it.
        Input(5, zz)
        Input(5, s1_1)
        ksst.Text = Format(Val(zz), "0") & " - Количество верхних стержней (0-произвольно)" 'Количество верхних стержней (0-произвольно)
        sys9 = sys8
        If Val(zz) = 0 Then
            shp1.Text = "0 - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
        Else
            If Val(zz) > 1 Then
                ' Step = (h*1000 - 20*cover) / (n - 1) + 0.01, then checked by rebuilding the
                ' count. Example: h = 0.6, a1 = 5 and n = 5 give 500 / 4 + 0.01 = 125.01, shown as
                ' "125.0". The check is Fix((60 - 10) / 125 * 10 + 1.01) = 5, which equals n, so
                ' the text stays. If the rebuilt count were lower, the step would drop by 1; if
                ' higher, it would rise by 1, shown as a whole number.
                tuzx = ((Val(Text1(1).Text) * 1000) - (20 * Val(Text1(25).Text))) / (Val(zz) - 1) + 0.01
                shp1.Text = Format(tuzx, "0.0") & " - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)


                kostt = InStr(1, shp1.Text, ",", 1)
                If kostt > 0 Then shp1.Text = Strings.Left(shp1.Text, kostt - 1) & "." & Strings.Right(shp1.Text, Len(shp1.Text) - kostt)
                kostt = Val(Format(Fix((((Val(Text1(1).Text) * 1000 / 10) - (2 * Val(Text1(25).Text))) / Val(Format(tuzx, "0"))) * 10 + 1.01), "0"))
                If kostt < Val(zz) Then shp1.Text = Format(tuzx - 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
                If kostt > Val(zz) Then shp1.Text = Format(tuzx + 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
            Else
                ' With a single bar, the step is the full height in mm, for example 0.6 gives 600;
                ' kostu2 is a Short, so this holds only for heights up to 32.767.
                kostu2 = Val(Text1(1).Text) * 1000
                shp1.Text = Format(kostu2, "0") & " - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
            End If
        End If

        '
        krst.Text = Format(Val(zz), "0") & " - Количество нижних стержней (0-произвольно)" 'Количество нижних стержней (0-произвольно)
        If Val(zz) = 0 Then
            shp.Text = "0 - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
        Else
            If Val(zz) > 1 Then

                tuzx = ((Val(Text1(1).Text) * 1000) - (20 * Val(Text1(20).Text))) / (Val(zz) - 1) + 0.01
                shp.Text = Format(tuzx, "0.0") & " - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
                kostt = InStr(1, shp.Text, ",", 1)
                If kostt > 0 Then shp.Text = Strings.Left(shp.Text, kostt - 1) & "." & Strings.Right(shp.Text, Len(shp.Text) - kostt)
                kostt = Val(Format(Fix((((Val(Text1(1).Text) * 1000 / 10) - (2 * Val(Text1(20).Text))) / Val(Format(tuzx, "0"))) * 10 + 1.01), "0"))
                If kostt < Val(zz) Then shp.Text = Format(tuzx - 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
                If kostt > Val(zz) Then shp.Text = Format(tuzx + 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
            Else
                kostu2 = Val(Text1(1).Text) * 1000
                shp.Text = Format(kostu2, "0") & " - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
            End If
        End If
        Input(5, zz)
        shh.Text = zz 'Высота шапки
        ' is2 is the number of the current variant and starts at 1.
        is2 = 1
607:
        ' Label 607 starts each Mx variant pass, and each repeat of one.
        ksvpl = ksvog
        ssvayaf = ""
        qsvon = 0
        ' With pTab = "1", variant passes 1 and 2 skip the handler and the record write; they only
        ' open file 6 when needed and raise kcom.
        If pTab = "1" And is2 <= 2 Then GoTo 4845
        kkolsva = 0
        ' The handler sees the values just loaded into the form; the record written after it takes
        ' its content from the Text3–Text5, Text8, Text23 and Text24 boxes and the shared fields.
        ere_Click(ere, New System.EventArgs())
        If c = 1 And (Not infa = 1) And ib_otchet = 1 Then
            FileCopy(stempdir_ & "sysmx.rrr", stempdir_ & "sysmx_copy.rrr")
        End If
        If kpapvn > 1 And qrkn > 0 Then
            kcom = kcom - 1
            GoTo 607
        End If

4845:
        If is2 = 1 Then
            ' File 6 is opened only on the first variant pass, so every later record, including
            ' the My and slab records, goes into the same stream.
            FileOpen(6, stempdir_ & "1.rmo", OpenMode.Output)
        End If
        If pTab = "1" And is2 <= 2 Then
            kcom = kcom + 1
            GoTo 48455
        End If

        ' Each pile record is thirteen WriteLine calls in a fixed order, ending with kkolsva; any
        ' reader of the output file depends on this layout.
        WriteLine(6, b_rezult_ndm, b_rezult_ndm1, b_rezult_ndm2) 'Запоминаю расчитан - нет ndm
        ' When iarm_sva is 1 and i_kvbur is 2, Text3 and Text4 move into spo1 and spo2 and are
        ' cleared, so the record gets empty strings and the values go to the summary line instead.
        If iarm_sva = 1 And i_kvbur = 2 Then
            spo1 = Text3.Text
            spo2 = Text4.Text
            Text3.Text = ""
            Text4.Text = ""
        End If

        ' "none" is written in place of Text3 when ks or gdf evaluates to zero.
        If (Not Val(ks) = 0) And (Not Val(gdf) = 0) Then
            WriteLine(6, Text3.Text) 'Текст для октрытия выходного файла
        Else
            WriteLine(6, "none") 'Текст для октрытия выходного файла
        End If

        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)
        WriteLine(6, isv_d, isv_k)
        WriteLine(6, Text8(3).Text)
        WriteLine(6, Text8(2).Text)
        WriteLine(6, Text23.Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, qsvon)
        WriteLine(6, kkolsva)

        ' The boxes are cleared so the next pass cannot write text left over from this one.
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
48455:
        ' Loops back while is2 has not reached infa: the next variant group is read, p is rebuilt
        ' with the unchanged length, b and a, kcom is lowered, and control returns to label 607.
        ' Example: infa = 2 runs passes with is2 = 1 and 2, then falls through.
        If Not infa = 1 Then
            If Not infa = is2 Then

                is2 = is2 + 1
                Input(5, c)
                'файлы с результатами расчета серии свай - производим расчет 1-го варианта
                Input(5, zz)
                qdsvn = Val(zz)
                izgib = iizgib
                If (qdsvn = 0) And iizgib = 0 Then izgib = 1
                Input(5, zz)
                qkdsvn = Val(zz)
                Input(5, ks)
                If Val(ks) = 0 Then ks = "1"
                Text1(17).Text = ks 'k_n=
                Input(5, zz)
                If Val(zz) > 1 Then zz = "1"
                Text1(28).Text = zz 'k_nk
                Input(5, zz)
                If Val(zz) = 0 Then zz = "1"

                Text1(16).Text = zz 'b_pl=
                Text1(26).Text = zz 'r1_pl=

                If Val(gdf) > 0 Then
                    If Val(gdf) * 100 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                        s = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) - 0.0006, "0.0##") & "/" & Format(Val(zz), "0.0") 'p=
                        kostt = InStr(1, s, ",", 1)
                        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                        kostt = InStr(1, s, ",", 1)
                        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                        Text1(27).Text = s
                    Else
                        s = Format(Val(gdf) * 100, "0.0") & "/" & Format(Val(zz), "0.0") 'p=
                        kostt = InStr(1, s, ",", 1)
                        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                        kostt = InStr(1, s, ",", 1)
                        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                        Text1(27).Text = s
                    End If
                End If

                kcom = kcom - 1

                GoTo 607
            End If
        End If
        If Not iarm_sva = 0 Then WriteLine(6, spo1, spo2, qsfactqsw1, kkolsva)

        'файлы с результатами расчета серии свай - производим расчет 1-го варианта
        If ib_otchet = 1 And (Not infa = 1) Then
            FileCopy(stempdir_ & "sysmx_copy.rrr", stempdir_ & "sysmx.rrr")
        End If
        If Not iarm_sva = 0 And Strings.Left(Command(), 8) = "svaya_kr" Then GoTo 3483
        ' The counters and the isv pair are reset so the My side starts from zero.
        isttt = 0
        isv_d = 0
        isv_k = 0
        qmvn = 0
        krpvn = 0 'Номер расчетного комбинационного файла
        kpapvn = 0
        If Not iarm_sva = 0 Then
            qdsvn = izdsv
            qkdsvn = izksv
        Else
            Input(5, zz)
            Text1(0).Text = zz 'b(0)=
            If i_kvbur = 2 And iarm_sva = 1 Then Text1(0).Text = Format(Val(Text1(0).Text) / 2 * 1.77, "0.0##") 'b(0)=
            Input(5, zz)
            Text1(1).Text = zz 'r(1)=
            If i_kvbur = 2 And iarm_sva = 1 Then Text1(1).Text = Format(Val(Text1(1).Text) / 2 * 1.77, "0.0##") 'r(1)=
            Input(5, gdf)
            s13 = gdf 'Проверка - если 0, в бланк расчета подставиться единица
            If Val(gdf) = 0 Then gdf = "1"

            Input(5, zz)
            Text1(20).Text = zz 'a
            Text1(25).Text = zz 'a1

            'петля по количеству расчетных комбинационных файлов

            i_ndm_otch = 0
            If infa = 1 Then
                Input(5, ks)
                If Val(ks) = 0 Then ks = "1"
                Text1(17).Text = ks 'k_n=
                Input(5, zz)
                If Val(zz) > 1 Then zz = "1"
                Text1(28).Text = zz 'k_nk
                Input(5, zz)
                If Val(zz) = 0 Then zz = "1"
            End If

            If Not infa = 1 Then
                Input(5, c)
                ' A variant whose c is not 1 sets i_ndm_otch to -1; otherwise it stays 0.
                If c = 1 Then

                Else
                    i_ndm_otch = -1

                End If
                'файлы с результатами расчета серии свай - производим расчет 1-го варианта
                Input(5, zz)
                qdsvn = Val(zz)
                izgib = iizgib
                If (qdsvn = 0) And iizgib = 0 Then izgib = 1
                Input(5, zz)
                qkdsvn = Val(zz)
                Input(5, ks)
                If Val(ks) = 0 Then ks = "1"
                Text1(17).Text = ks 'k_n=
                Input(5, zz)
                If Val(zz) > 1 Then zz = "1"
                Text1(28).Text = zz 'k_nk
                Input(5, zz)
                If Val(zz) = 0 Then zz = "1"
            End If

            Text1(16).Text = zz 'b_pl=
            Text1(26).Text = zz 'r1_pl=

            If Val(gdf) > 0 Then
                If Val(gdf) * 100 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                    s = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) - 0.0006, "0.0##") & "/" & Format(Val(zz), "0.0") 'p=
                    kostt = InStr(1, s, ",", 1)
                    If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                    kostt = InStr(1, s, ",", 1)
                    If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                    Text1(27).Text = s
                Else
                    s = Format(Val(gdf) * 100, "0.0") & "/" & Format(Val(zz), "0.0") 'p=
                    kostt = InStr(1, s, ",", 1)
                    If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                    kostt = InStr(1, s, ",", 1)
                    If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                    Text1(27).Text = s
                End If
            End If
            '
            Input(5, zz)
            Text1(5).Text = zz 'M_x=
            Input(5, zz)
            Text1(6).Text = zz 'Q_x=
            ssoob = "Подколонник Мy"
            Input(5, zz)
            If Val(zz) = -1 Then
                m_pr63.Checked = True
                pra.Enabled = False
            Else
                m_pr63.Checked = False
                pra.Enabled = True
                pra.Text = zz & " Процент армирования (0-не учитывать)"
            End If

            Input(5, zz)
            Input(5, s1_1)
            ksst.Text = Format(Val(zz), "0") & " - Количество верхних стержней (0-произвольно)" 'Количество верхних стержней (0-произвольно)
            sys9 = sys8
            If Val(zz) = 0 Then
                shp1.Text = "0 - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
            Else
                If Val(zz) > 1 Then
                    tuzx = ((Val(Text1(1).Text) * 1000) - (20 * Val(Text1(25).Text))) / (Val(zz) - 1) + 0.01
                    shp1.Text = Format(tuzx, "0.0") & " - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
                    kostt = InStr(1, shp1.Text, ",", 1)
                    If kostt > 0 Then shp1.Text = Strings.Left(shp1.Text, kostt - 1) & "." & Strings.Right(shp1.Text, Len(shp1.Text) - kostt)
                    kostt = Val(Format(Fix((((Val(Text1(1).Text) * 1000 / 10) - (2 * Val(Text1(25).Text))) / Val(Format(tuzx, "0"))) * 10 + 1.01), "0"))
                    If kostt < Val(zz) Then shp1.Text = Format(tuzx - 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
                    If kostt > Val(zz) Then shp1.Text = Format(tuzx + 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
                Else
                    kostu2 = Val(Text1(1).Text) * 1000
                    shp1.Text = Format(kostu2, "0") & " - Шаг верхней арматуры,мм (0-произвольно)" 'Шаг верхней арматуры,мм (0-произвольно)
                End If
            End If
            '
            krst.Text = Format(Val(zz), "0") & " - Количество нижних стержней (0-произвольно)" 'Количество нижних стержней (0-произвольно)
            If Val(zz) = 0 Then
                shp.Text = "0 - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
            Else
                If Val(zz) > 1 Then
                    tuzx = ((Val(Text1(1).Text) * 1000) - (20 * Val(Text1(20).Text))) / (Val(zz) - 1) + 0.01
                    shp.Text = Format(tuzx, "0.0") & " - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
                    kostt = InStr(1, shp.Text, ",", 1)
                    If kostt > 0 Then shp.Text = Strings.Left(shp.Text, kostt - 1) & "." & Strings.Right(shp.Text, Len(shp.Text) - kostt)
                    kostt = Val(Format(Fix((((Val(Text1(1).Text) * 1000 / 10) - (2 * Val(Text1(20).Text))) / Val(Format(tuzx, "0"))) * 10 + 1.01), "0"))
                    If kostt < Val(zz) Then shp.Text = Format(tuzx - 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
                    If kostt > Val(zz) Then shp.Text = Format(tuzx + 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
                Else
                    kostu2 = Val(Text1(1).Text) * 1000
                    shp.Text = Format(kostu2, "0") & " - Шаг нижней арматуры,мм (0-произвольно)" 'Шаг нижней арматуры,мм (0-произвольно)
                End If
            End If
        End If

3344:
        is2 = 1
6077:   ksvpl = ksvog
        ssvayaf = ""
        qsvon = 0
        If pTab = "1" And is2 <= 2 Then
            kcom = kcom + 1
            GoTo 48456
        End If
        kkolsva = 0
        ere_Click(ere, New System.EventArgs())
        If c = 1 And (Not infa = 1) And ib_otchet = 1 Then
            FileCopy(stempdir_ & "sysmy.rrr", stempdir_ & "sysmy_copy.rrr")
        End If
        If kpapvn > 1 And qrkn > 0 Then
            kcom = kcom - 1
            GoTo 6077
        End If

48451:
        WriteLine(6, b_rezult_ndm, b_rezult_ndm1, b_rezult_ndm2) 'Запоминаю расчитан - нет ndm
        If iarm_sva = 1 And i_kvbur = 2 Then
            spo1 = Text3.Text
            spo2 = Text4.Text
            Text3.Text = ""
            Text4.Text = ""
        End If

        If (Not Val(ks) = 0) And (Not Val(gdf) = 0) Then
            WriteLine(6, Text3.Text) 'Текст для октрытия выходного файла
        Else
            WriteLine(6, "none") 'Текст для октрытия выходного файла
        End If

        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)
        WriteLine(6, isv_d, isv_k)
        WriteLine(6, Text8(3).Text)
        WriteLine(6, Text8(2).Text)
        WriteLine(6, Text23.Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, qsvon)
        WriteLine(6, kkolsva)
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
48456:
        If Not infa = 1 Then
            If Not infa = is2 Then

                is2 = is2 + 1
                Input(5, c)
                ' i_ndm_otch is set again for each variant: -1 when c is not 1, 0 when it is.
                If Not c = 1 Then
                    i_ndm_otch = -1
                Else
                    i_ndm_otch = 0
                End If

                'файлы с результатами расчета серии свай - производим расчет 1-го варианта
                Input(5, zz)
                qdsvn = Val(zz)
                izgib = iizgib
                If (qdsvn = 0) And iizgib = 0 Then izgib = 1
                Input(5, zz)
                qkdsvn = Val(zz)
                Input(5, ks)
                If Val(ks) = 0 Then ks = "1"
                Text1(17).Text = ks 'k_n=
                Input(5, zz)
                If Val(zz) > 1 Then zz = "1"
                Text1(28).Text = zz 'k_nk
                Input(5, zz)
                If Val(zz) = 0 Then zz = "1"

                Text1(16).Text = zz 'b_pl=
                Text1(26).Text = zz 'r1_pl=

                If Val(gdf) > 0 Then
                    If Val(gdf) * 100 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                        s = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) - 0.0006, "0.0##") & "/" & Format(Val(zz), "0.0") 'p=
                        kostt = InStr(1, s, ",", 1)
                        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                        kostt = InStr(1, s, ",", 1)
                        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                        Text1(27).Text = s
                    Else
                        s = Format(Val(gdf) * 100, "0.0") & "/" & Format(Val(zz), "0.0") 'p=
                        kostt = InStr(1, s, ",", 1)
                        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                        kostt = InStr(1, s, ",", 1)
                        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                        Text1(27).Text = s
                    End If
                End If

                kcom = kcom - 1

                GoTo 6077
            End If
        End If
        ' With pile reinforcement on, the My summary line is written and the routine exits, so the
        ' slab passes run only when iarm_sva is 0.
        If Not iarm_sva = 0 Then WriteLine(6, spo1, spo2, qsfactqsw2, kkolsva)
        If Not iarm_sva = 0 Then GoTo 3483
        ' Op6(1) is selected only here, after both pile sides and before the slab passes.
        Op6(1).Checked = True 'Оy
        ' The comma is swapped for a point before Val so the decimal part is not lost.
        Input(5, s)
        kostt = InStr(1, s, ",", 1)
        If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
        qdsvzs = Val(s) 'Поправочный коэффициент
        If Not infa = 1 Then
            If ib_otchet = 1 Then
                FileCopy(stempdir_ & "sysmy_copy.rrr", stempdir_ & "sysmy.rrr")
            End If
        End If
        isttt = 0
        isv_d = 0
        isv_k = 0

        ' Runs once, before the four slab passes.
        ergr_Click(ergr, New System.EventArgs()) 'обратное Если d_sosv>1 тогда d_sosv=1/d_sosv

        Input(5, pltr)
        Text1(17).Text = pltr 'k_n=


        Input(5, zz)
        If Val(zz) > 1 Then zz = "1"
        Text1(28).Text = zz 'k_nk
        Input(5, zz)
        Text1(0).Text = zz 'b(0)=
        Input(5, zz)
        Text1(20).Text = zz 'a
        Text1(25).Text = zz 'a1
        ' In the top passes, pl comes before qrn in the file.
        Input(5, pl)

        Input(5, qrn)
        If Not Val(pl) = 0 Then
            Text1(16).Text = pl 'b_pl=
            s = Format(Val(pl) / Val(qrn) / 100 * (Val(qrn) - (Val(Text1(0).Text) - Val(Text1(20).Text))), "0.0") 'h_pl=
            kostt = InStr(1, s, ",", 1)
            If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
            Text1(26).Text = s
        Else
            Text1(16).Text = "1" 'b_pl=
            Text1(26).Text = "1" 'h_pl=
        End If
        ' b_pl gets a leading minus sign when b exceeds qrn and b_pl is positive.
        If Val(Text1(0).Text) > Val(qrn) And Val(Text1(16).Text) > 0 Then Text1(16).Text = "-" & Text1(16).Text
        If Val(qrn) > 0 Then
            s = Format(Val(pl) / Val(qrn), "0.0") 'p=
            kostt = InStr(1, s, ",", 1)
            If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
            Text1(27).Text = s
        Else
            Text1(27).Text = "1"
        End If



        Input(5, zz)
        Combo2.Text = zz

        Input(5, zz)
        Text1(5).Text = zz 'M_x=
        Input(5, zz)
        Text1(6).Text = zz 'Q_x=

        Input(5, zz)
        Text1(1).Text = zz 'h=

        ssoob = "Плита верх на Мх"
        Input(5, zz)
        If Val(zz) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = zz & " Процент армирования (0-не учитывать)"
        End If

        ' In slab passes both bar counts are forced to 0, shp1 is forced to 0, and only shp takes
        ' the step read here.
        Input(5, zz)
        krst.Text = "0 - Количество нижних стержней (0-произвольно)" 'Количество нижних стержней (0-произвольно)
        ksst.Text = "0 - Количество верхних стержней (0-произвольно)" 'Количество верхних стержней (0-произвольно)

        shp.Text = zz & " Шаг продольной арматуры,мм (0-произвольно)"
        shp1.Text = "0 Шаг продольной арматуры,мм (0-произвольно)"
        ' "plus" raises kcom, skips the handler and deletes any earlier sysmxvpl.rrr; On Error
        ' GoTo 66 makes a missing file harmless, and On Error GoTo 0 restores normal error
        ' handling. Otherwise ksvpl takes the top value ksvplv before the handler runs.
        If pltr = "plus" Then
            kcom = kcom + 1
            On Error GoTo 66
            Kill(stempdir_ & "sysmxvpl.rrr")
            On Error GoTo 0
        Else
            ksvpl = ksvplv
            ssvayaf = ""
            ere_Click(ere, New System.EventArgs())
        End If

8745:   If pltr = "plus" Then
            WriteLine(6, pltr) 'Текст для октрытия выходного файла
        Else
            WriteLine(6, Text3.Text) 'Текст для октрытия выходного файла
        End If

        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)
        WriteLine(6, isv_d, isv_k)
        WriteLine(6, Text8(3).Text)
        WriteLine(6, Text8(2).Text)
        WriteLine(6, Text23.Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, qsvon)
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""

        isttt = 0
        isv_d = 0
        isv_k = 0

        ' In the bottom passes the field order differs: qrn comes before b, and pl comes last.
        Input(5, pltr)
        Text1(17).Text = pltr 'k_n=
        Input(5, zz)
        If Val(zz) > 1 Then zz = "1"
        Text1(28).Text = zz 'k_nk

        Input(5, qrn)
        Input(5, zz)
        Text1(0).Text = zz 'b(0)=
        Input(5, zz)
        Text1(20).Text = zz 'a
        Text1(25).Text = zz 'a1
        Input(5, pl)
        ' zz holds the value just placed in Text1(20), so b_pl takes that value and h_pl takes pl
        ' unchanged.
        If Not Val(zz) = 0 Then
            Text1(16).Text = zz 'b_pl=
            Text1(26).Text = pl 'h_pl=
        Else
            Text1(16).Text = "1" 'b_pl=
            Text1(26).Text = "1" 'h_pl=
        End If
        ' If qrn exceeds 3*(b*100 - a), p = "cap/zz"; otherwise p = "qrn*100/pl". Example: b = 0.5
        ' and a = 5 give a cap of 135; qrn = 200 gives "135.0/5.0", and qrn = 1 gives "100.0/"
        ' followed by pl.
        If Val(qrn) > 0 Then
            If Val(qrn) > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                s = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)), "0.0") & "/" & Format(Val(zz), "0.0") 'p=
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                Text1(27).Text = s
            Else
                s = Format(Val(qrn) * 100, "0.0") & "/" & Format(Val(pl), "0.0") 'p=
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                Text1(27).Text = s
            End If
        End If

        Input(5, zz)
        Combo2.Text = zz


        Input(5, zz)
        Text1(5).Text = zz 'M_x=
        Input(5, zz)
        Text1(6).Text = zz 'Q_x=

        Input(5, zz)
        Text1(1).Text = zz 'h=
        ssoob = "Плита низ на Мх"
        Input(5, zz)
        If Val(zz) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = zz & " Процент армирования (0-не учитывать)"
        End If
        Input(5, zz)
        shp.Text = zz & " Шаг продольной арматуры,мм (0-произвольно)"


        ' "minus" raises kcom, skips the handler and deletes any earlier sysmxnpl.rrr; otherwise
        ' ksvpl takes the bottom value ksvpln.
        If pltr = "minus" Then
            kcom = kcom + 1

            On Error GoTo 66
            Kill(stempdir_ & "sysmxnpl.rrr")
            On Error GoTo 0
        Else
            ksvpl = ksvpln
            ssvayaf = ""
            ere_Click(ere, New System.EventArgs())
        End If
8746:   If pltr = "minus" Then
            WriteLine(6, pltr) 'Текст для октрытия выходного файла
        Else
            WriteLine(6, Text3.Text) 'Текст для октрытия выходного файла
        End If

        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)
        WriteLine(6, isv_d, isv_k)
        WriteLine(6, Text8(3).Text)
        WriteLine(6, Text8(2).Text)
        WriteLine(6, Text23.Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, qsvon)
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        isttt = 0
        isv_d = 0
        isv_k = 0


        Input(5, pltr)
        Text1(17).Text = pltr 'k_n=
        Input(5, zz)
        If Val(zz) > 1 Then zz = "1"
        Text1(28).Text = zz 'k_nk

        Input(5, zz)
        Text1(0).Text = zz 'b(0)=
        Input(5, zz)
        Text1(20).Text = zz 'a
        Text1(25).Text = zz 'a1
        Input(5, pl)
        Input(5, qrn)
        If Not Val(pl) = 0 Then
            Text1(16).Text = pl 'b_pl=
            s = Format(Val(pl) / Val(qrn) / 100 * (Val(qrn) - (Val(Text1(0).Text) - Val(Text1(20).Text))), "0.0") 'h_pl
            kostt = InStr(1, s, ",", 1)
            If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
            Text1(26).Text = s
        Else
            Text1(16).Text = "1" 'b_pl=
            Text1(26).Text = "1" 'h_pl=
        End If
        If Val(Text1(0).Text) > Val(qrn) And Val(Text1(16).Text) > 0 Then Text1(16).Text = "-" & Text1(16).Text
        If Val(qrn) > 0 Then
            s = Format(Val(pl) / Val(qrn), "0.0") 'p=
            kostt = InStr(1, s, ",", 1)
            If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
            Text1(27).Text = s
        Else
            Text1(27).Text = "1"
        End If


        Input(5, zz)
        Combo2.Text = zz

        Input(5, zz)
        Text1(5).Text = zz 'M_x=
        Input(5, zz)
        Text1(6).Text = zz 'Q_x=
        Input(5, zz)
        Text1(1).Text = zz 'h=
        ssoob = "Плита верх на Мy"
        Input(5, zz)
        If Val(zz) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = zz & " Процент армирования (0-не учитывать)"
        End If
        Input(5, zz)
        shp.Text = zz & " Шаг продольной арматуры,мм (0-произвольно)"
        If pltr = "plus" Then
            kcom = kcom + 1

            On Error GoTo 66
            Kill(stempdir_ & "sysmyvpl.rrr")
            On Error GoTo 0
        Else
            ksvpl = ksvplv
            ssvayaf = ""
            ere_Click(ere, New System.EventArgs())
        End If
8747:   If pltr = "plus" Then
            WriteLine(6, pltr) 'Текст для октрытия выходного файла
        Else
            WriteLine(6, Text3.Text) 'Текст для октрытия выходного файла
        End If

        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)
        WriteLine(6, isv_d, isv_k)
        WriteLine(6, Text8(3).Text)
        WriteLine(6, Text8(2).Text)
        WriteLine(6, Text23.Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, qsvon)
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        isttt = 0
        isv_d = 0
        isv_k = 0


        Input(5, pltr)
        Text1(17).Text = pltr 'k_n=
        Input(5, zz)
        If Val(zz) > 1 Then zz = "1"
        Text1(28).Text = zz 'k_nk

        Input(5, qrn)
        Input(5, zz)
        Text1(0).Text = zz 'b(0)=
        Input(5, zz)
        Text1(20).Text = zz 'a
        Text1(25).Text = zz 'a1
        Input(5, pl)
        If Not Val(zz) = 0 Then
            Text1(16).Text = zz 'b_pl=
            Text1(26).Text = pl 'h_pl=
        Else
            Text1(16).Text = "1" 'b_pl=

            Text1(26).Text = "1" 'h_pl=
        End If
        If Val(qrn) > 0 Then
            If Val(qrn) > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                s = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)), "0.0") & "/" & Format(Val(zz), "0.0") 'p=
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                Text1(27).Text = s
            Else
                s = Format(Val(qrn) * 100, "0.0") & "/" & Format(Val(pl), "0.0") 'p=
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                kostt = InStr(1, s, ",", 1)
                If kostt > 0 Then s = Strings.Left(s, kostt - 1) & "." & Strings.Right(s, Len(s) - kostt)
                Text1(27).Text = s
            End If
        End If

        Input(5, zz)
        Combo2.Text = zz


        Input(5, zz)
        Text1(5).Text = zz 'M_x=
        Input(5, zz)
        Text1(6).Text = zz 'Q_x=
        Input(5, zz)
        Text1(1).Text = zz 'h=

        ssoob = "Плита низ на Мy"
        Input(5, zz)
        If Val(zz) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = zz & " Процент армирования (0-не учитывать)"
        End If
        Input(5, zz)
        shp.Text = zz & " Шаг продольной арматуры,мм (0-произвольно)"
        If pltr = "minus" Then
            kcom = kcom + 1

            On Error GoTo 66
            Kill(stempdir_ & "sysmynpl.rrr")
            On Error GoTo 0
        Else
            ksvpl = ksvpln
            ssvayaf = ""
            ere_Click(ere, New System.EventArgs())
        End If
8748:   If pltr = "minus" Then
            WriteLine(6, pltr) 'Текст для октрытия выходного файла
        Else
            WriteLine(6, Text3.Text) 'Текст для октрытия выходного файла
        End If

        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)
        WriteLine(6, isv_d, isv_k)
        WriteLine(6, Text8(3).Text)
        WriteLine(6, Text8(2).Text)
        WriteLine(6, Text23.Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, qsvon)

        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
3483:
        FileClose(6)
        FileClose(5)
        Exit Sub
        Form4.Close()
5:
        End 'Отладка
6:
        iotv = MsgBox("Не могу удалить предыдущий отчет", MsgBoxStyle.Critical, "Расчет армирования ростверка")
66:
        ' Returns to the statement after the Kill that failed, so a missing earlier file does not
        ' stop the run.
        Resume Next
    End Sub
End Class
End Namespace
