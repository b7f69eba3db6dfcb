' Drives a batch of reinforcement calculations on the balka form. svaya reads a fixed sequence of
' fields from file 5 (1.rms in stempdir_), loads each case's values into the form's text boxes,
' combos and menu checks, runs the form's ere_Click calculation and appends that case's result
' texts to file 6 (1.rmo). Cases run in a fixed order: an Mx pass and an My pass over up to ksk
' variants each, then, when iarm_sva is 0, four slab cases (top and bottom on Mx, then top and
' bottom on My). Input is read by position, so the order and the conditions of every Input call
' must match the layout of 1.rms. The WriteLine order sets the record layout of 1.rmo. The
' calculation handlers take no case data as arguments, so each case's values are placed in form
' fields and controls before the call.
Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing: all inputs come from file 5, and results go to file
    ''' 6 and to form fields. Labels 607 and 6077 form the variant and retry loops through GoTo.
    ''' Label 3483 is the single place where the files are closed, and label 66 is the Resume Next
    ''' target used only around the Kill calls.
    ''' </summary>
    Private Sub svaya()
        Dim spp_prm As String
        Dim spu As String
        Dim ksvtp As Short
        Dim izgib_ As Short
        Dim kcombo As Short
        Dim ksvrot As Short
        Dim b_mx_copy, b_my_copy As Boolean
        Dim bex, cpl, spd As Short
        Dim dih As Double
        Dim qsfy, qsfxf, qsfxr As String
        ' Resets per-call state so values left by an earlier batch do not carry into this one: the
        ' result strings, the counter kcom, both qsfactqsw markers at -1, and isttt.
        ssvaya = ""
        ssvayaf = ""
        kcom = 0
        b_rezult_ndm1 = False
        b_rezult_ndm2 = False
        qsfactqsw1 = -1
        qsfactqsw2 = -1
        isttt = 0
        mn_progib(0).Checked = False 'прямоуг. сечение
        ktre.Text = 1
        kpapvn = 0
        hdurr.Checked = True
        Timer8.Enabled = False
        ' Closes file numbers 5 and 6 first, because FileOpen on a number that is still open
        ' raises an error.
        FileClose(5, 6)
        ' Each Input(5, ...) below consumes the next field of this file in order. Adding, removing
        ' or reordering a read shifts every later value.
        FileOpen(5, stempdir_ & "1.rms", OpenMode.Input)
        izgib = 0
        i_ndm = 1
        ' The first 14 fields fill sortd(0) to sortd(13).
        For ij As Short = 0 To 13
            Input(5, sortd(ij))
        Next
        Dim sv As String
        Input(5, sv)
        ' Scaled on read: a field of 0.6 gives i_bur_d_ndm = 600.
        i_bur_d_ndm = Val(sv) * 1000
        Input(5, sv)
        i_bur_kol_ndm = Val(sv)
        Input(5, sv)
        i_bur_diam_ndm = Val(sv)
        Input(5, sv)
        ' Divided by 1000 on read, so a field of 1500 gives jugol = 1.5.
        jugol = Val(sv) / 1000
        Input(5, sv)
        ' nsvmx and nsvmy are the fields divided by 100000, so 250000 becomes 2.5.
        nsvmx = Val(sv) / 100000
        Input(5, sv)
        nsvmy = Val(sv) / 100000
        Input(5, ksvtp)
        ib_otchet = ksvtp
        ' Only the value 1 turns b_otchet on. ib_otchet keeps the raw number, which later also
        ' gates the saving and restoring of the sysmx and sysmy result files.
        If ib_otchet = 1 Then
            b_otchet = True
        Else
            b_otchet = False
        End If
        Input(5, i_kvbur)
        Input(5, izgib_)
        izgib = izgib_
        Input(5, iarm_sva)
        hkdj.Checked = False
        Input(5, ksvtp)
        ' hkdj is cleared just above and checked again only when this flag is 1 and iarm_sva is
        ' nonzero.
        If ksvtp = 1 And iarm_sva <> 0 Then hkdj.Checked = True
        Input(5, ssvaya15_s)
        Input(5, ksvtp)
        ' efr is only ever unchecked here, when the flag is 0 for a nonzero iarm_sva. Otherwise it
        ' keeps its current state.
        If ksvtp = 0 And iarm_sva <> 0 Then efr.Checked = False
        Input(5, sarmogolov)
        Dim ssvrot As String

        Dim kdsv_ As Object
        Input(5, kdsv_)
        Command8.Text = kdsv_
        Input(5, ssvrot)
        Input(5, kdsv_)
        qdsvn = Val(kdsv_)

        Dim konc_st, dlin_st As Double
        ' With no qdsvn value and izgib_ of 0, izgib is forced to 1. The same rule is applied
        ' again each time a variant reloads qdsvn.
        If qdsvn = 0 And izgib_ = 0 Then izgib = 1
        Input(5, kdsv_)
        qkdsvn = Val(kdsv_)
        ' These two fields exist in the file only when iarm_sva is nonzero. They are kept aside
        ' and later become qdsvn and qkdsvn for the My pass, in place of a second geometry block.
        If iarm_sva <> 0 Then
            Input(5, kdsv_)
            dlin_st = Val(kdsv_)
            Input(5, kdsv_)
            konc_st = Val(kdsv_)
        End If
        Input(5, kdsv_)
        mnvrprt.Checked = kdsv_
        Input(5, kdsv_)
        Text22.Text = kdsv_
        Input(5, kdsv_)
        Text21.Text = kdsv_
        Input(5, kdsv_)
        Text20.Text = kdsv_
        Input(5, kdsv_)
        Combo5.Text = kdsv_
        'кол-во стержней в слоях сверху,снизу
        Input(5, ksvplv)
        Input(5, ksvpln)
        'ksvpl=4 общий остальное по ГОСТ
        Input(5, ksvog)
        Input(5, ks77) 'старая классиф.=77, по СП=0, плита=0
        Input(5, sv)
        mksewji1.Text = sv
        Input(5, sv)
        mksewji.Text = sv
        Input(5, sv)
        ' Only this field has its commas turned into dots before it reaches kprklkf1.
        sv = Replace(sv, ",", ".")
        kprklkf1.Text = sv
        Input(5, kdsv_)
        nysb_ = kdsv_
        ' When pile reinforcement runs under a command line starting with svaya_kr, Form1 is shown
        ' with its caption set and its progress bar hidden. The same condition later ends the
        ' method right after the Mx pass.
        If iarm_sva <> 0 And Strings.Left(Command(), 8) = "svaya_kr" Then
            Form1.Label2.Text = "Армирование сваи"
            Form1.Label2.Refresh()
            Form1.PB1.Visible = False
            Form1.Show()
            Form1.Refresh()
        End If
        Input(5, kdsv_)
        TextBox39.Text = kdsv_
        Input(5, kdsv_)
        Combo4.Text = kdsv_ 'класс бетона

        krpvn = 0
        isv_d = 0
        isv_k = 0
        sys9 = sys8
        Dim ksk As Short
        Dim spl As String
        Dim spl_prm As String
        Input(5, ksk)
        Input(5, spl_prm)
        Input(5, kdsv_)
        Text1(0).Text = kdsv_
        ' For i_kvbur = 2 with iarm_sva = 1, both section sizes are rescaled as value / 2 * 1.77,
        ' kept to at most three decimals: 0.6 becomes 0.531.
        If i_kvbur = 2 And iarm_sva = 1 Then
            Text1(0).Text = Format(Val(Text1(0).Text) / 2 * 1.77, "0.0##")
        End If
        Input(5, kdsv_)
        Text1(1).Text = kdsv_
        If i_kvbur = 2 And iarm_sva = 1 Then
            Text1(1).Text = Format(Val(Text1(1).Text) / 2 * 1.77, "0.0##")
        End If
        'ДИАМЕТР ПРОДОЛЬНОЙ АРМАТУРЫ
        Input(5, spl)
        s13 = spl
        ' s13 keeps the raw diameter, while spl is replaced by 1 when it reads as zero. qdsvl
        ' therefore never becomes 0 (a zero gives 100), and s13 still shows whether the file held
        ' a real value.
        If Val(spl) = 0 Then spl = "1"
        qdsvl = Val(spl) * 100
        'OЩИНА ЗАЩИТНОГО СЛОЯ БЕТОНА - a0
        Input(5, kdsv_)
        Text1(20).Text = kdsv_
        Text1(25).Text = kdsv_
        ' Which transverse-bar fields are read depends on both ksk and s13. With ksk = 1 only this
        ' block reads them, and with ksk other than 1 the next block does. With ksk other than 1
        ' and s13 = 0, both blocks run and consume two sets of fields.
        If ksk = 1 Or Val(s13) = 0 Then
            Input(5, spu)
            If Val(spu) = 0 Then spu = "1"
            Text1(17).Text = spu
            Input(5, kdsv_)
            If Val(kdsv_) > 1 Then kdsv_ = "1"
            Text1(28).Text = kdsv_
            'диаметр поперечной арматуры
            Input(5, kdsv_)

            If Val(kdsv_) = 0 Then kdsv_ = "1"
        End If
        ' For multi-variant runs, the first variant's rotation flag, qdsvn, qkdsvn and transverse
        ' fields come from here. Later variants read theirs at the end of the loop.
        If ksk <> 1 Then
            Input(5, ksvrot)

            Input(5, kdsv_)
            qdsvn = Val(kdsv_)

            izgib = izgib_
            If qdsvn = 0 And izgib_ = 0 Then izgib = 1
            Input(5, kdsv_)
            qkdsvn = Val(kdsv_)
            Input(5, spu)
            If Val(spu) = 0 Then spu = "1"
            Text1(17).Text = spu
            Input(5, kdsv_)
            If Val(kdsv_) > 1 Then kdsv_ = "1"
            Text1(28).Text = kdsv_
            Input(5, kdsv_)
            If Val(kdsv_) = 0 Then kdsv_ = "1"

        End If
        ' kdsv_ now holds the transverse diameter, defaulted to 1 when zero, since one of the two
        ' blocks above always ran. Both Text1(16) and Text1(26) receive it.
        Text1(16).Text = kdsv_
        Text1(26).Text = kdsv_
        'процент армирования
        Op6(0).Checked = True
        If Val(spl) > 0 Then
            ' Text1(27) gets a longitudinal/transverse pair. The first number is spl*100, capped
            ' at 3*(Text1(0)*100 - Text1(20)). With Text1(0) = 0.3 and Text1(20) = 3 the cap is
            ' 81, so spl = 0.5 gives 50.0, while spl = 1 gives 81 - 0.0006 formatted as 80.999.
            If Val(spl) * 100 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                spp_prm = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) - 6 / 10000, "0.0##")
                spp_prm = spp_prm & "/" & Format(Val(kdsv_), "0.0")
                ' Format follows the current culture, so a decimal comma can appear in either
                ' number of the pair. Each pass swaps the first comma for a dot, and two passes
                ' cover both numbers.
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                Text1(27).Text = spp_prm
            Else
                spp_prm = Format(Val(spl) * 100, "0.0") & "/" & Format(Val(kdsv_), "0.0")
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                Text1(27).Text = spp_prm
            End If
        End If
        Input(5, kdsv_)
        Combo2.Text = kdsv_
        Combo3.Text = kdsv_
        Input(5, kcombo)
        ' A value of -1 in the file leaves Combo2's selection as its text set it.
        If kcombo <> -1 Then Combo2.SelectedIndex = kcombo

        'ширина подколонника
        Input(5, kdsv_)
        Text1(5).Text = kdsv_
        'длина подколонника
        Input(5, kdsv_)
        Text1(6).Text = kdsv_
        ' ssoob names the case currently being calculated.
        ssoob = "Подколонник Мх"
        Input(5, kdsv_)
        ' A value of -1 checks m_pr63 and disables pra. Any other value is shown at the start of
        ' pra's caption.
        If Val(kdsv_) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = kdsv_ & " Процент армирования (0-не учитывать)"
        End If
        Input(5, kdsv_)
        Input(5, s1_1)

        ' This single count sets both the top (ksst) and the bottom (krst) bar counts, with 0
        ' leaving the step free. s1_1 is read between the count and its use.
        ksst.Text = Format(Val(kdsv_), "0") & " - Количество верхних стержней (0-произвольно)"
        sys9 = sys8
        If Val(kdsv_) = 0 Then
            shp1.Text = "0 - Шаг верхней арматуры,мм (0-произвольно)"
        Else
            If Val(kdsv_) > 1 Then
                ' Bar step in mm: the span 1000*Text1(1) - 20*cover divided into count - 1 gaps,
                ' plus 0.01. With Text1(1) = 0.4, cover 3 and 4 bars: (400 - 60)/3 + 0.01 =
                ' 113.343, shown as 113.3.
                dih = ((1000 * Val(Text1(1).Text)) - (20 * Val(Text1(25).Text))) / (Val(kdsv_) - 1) + 0.01
                shp1.Text = Format(dih, "0.0") & " - Шаг верхней арматуры,мм (0-произвольно)"
                bex = InStr(1, shp1.Text, ",", CompareMethod.Text)
                If bex > 0 Then
                    shp1.Text = _
                    Strings.Left(shp1.Text, bex - 1) & "." & Strings.Right(shp1.Text, Len(shp1.Text) - bex)
                End If
                ' cpl recounts how many bars fit the same span at the step rounded to whole mm. In
                ' the example, (40 - 6)/113*10 + 1.01 = 4.02, truncated to 4. That matches the 4
                ' requested, so the caption stays 113.3.
                cpl = Val(Format(Fix(((1000 * Val(Text1(1).Text) / 10) - (2 * Val(Text1(25).Text))) / _
                        Val(Format(dih, "0")) * 10 + 1.01), "0"))
                ' If the rounded step fits fewer bars than asked, the caption shows dih - 1. If it
                ' fits more, it shows dih + 1. Both are written without decimals.
                If cpl < Val(kdsv_) Then shp1.Text = Format(dih - 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
                If cpl > Val(kdsv_) Then shp1.Text = Format(dih + 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
            Else
                ' A single bar has no gaps, so the step is just the full width in mm: 0.4 gives
                ' 400.
                spd = 1000 * Val(Text1(1).Text)
                shp1.Text = Format(spd, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
            End If
        End If
        krst.Text = Format(Val(kdsv_), "0") & " - Количество нижних стержней (0-произвольно)"
        If Val(kdsv_) = 0 Then
            shp.Text = "0 - Шаг нижней арматуры,мм (0-произвольно)"
        Else
            If Val(kdsv_) > 1 Then
                ' Same computation for the bottom bars, using cover Text1(20). Both covers were
                ' read from one field, so top and bottom steps agree in this pass.
                dih = ((1000 * Val(Text1(1).Text)) - (20 * Val(Text1(20).Text))) / (Val(kdsv_) - 1) + 0.01
                shp.Text = Format(dih, "0.0") & " - Шаг нижней арматуры,мм (0-произвольно)"
                bex = InStr(1, shp.Text, ",", CompareMethod.Text)
                If bex > 0 Then
                    shp.Text = Strings.Left(shp.Text, bex - 1) & "." & Strings.Right(shp.Text, Len(shp.Text) - bex)
                End If
                cpl = Val(Format(Fix(((1000 * Val(Text1(1).Text) / 10) - (2 * Val(Text1(20).Text))) / _
                        Val(Format(dih, "0")) * 10 + 1.01), "0"))
                If cpl < Val(kdsv_) Then shp.Text = Format(dih - 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
                If cpl > Val(kdsv_) Then shp.Text = Format(dih + 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
            Else
                spd = 1000 * Val(Text1(1).Text)
                shp.Text = Format(spd, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
            End If
        End If
        'шаг поперечной арматуры
        Input(5, kdsv_)
        shh.Text = kdsv_

        ' is2 numbers the current variant of the Mx pass, running from 1 up to ksk.
        is2 = 1
        'сваи и подколонники 1-й вариант введением qsw=qs/3
607:    ksvpl = ksvog 'учет вар.армир м-ду продольных стержней в меню
        ssvayaf = ""
        qsvon = 0
        ' When spl_prm is 1, the first two variants are skipped without calculating. Traced with
        ' ksk = 3: variants 1 and 2 each add 1 to kcom, and the loop end subtracts 1 each time.
        ' kcom is therefore back at 0 when variant 3 is calculated and written.
        If spl_prm = "1" And is2 <= 2 Then GoTo 4845
        kkolsva = 0
        ' Runs the calculation on the values now on the form, so every field and control above
        ' must be set before this call.
        ere_Click(ere, New System.EventArgs)
        ' After a run with ksvrot = 1 in a multi-variant report, sysmx.rrr is saved to
        ' sysmx_copy.rrr and b_mx_copy is set. The copy is put back after all variants, so
        ' sysmx.rrr ends up as it was after the last such run.
        If ksvrot = 1 And ksk <> 1 And ib_otchet = 1 Then FileCopy(stempdir_ & "sysmx.rrr", stempdir_ & "sysmx_copy.rrr") : b_mx_copy = True
        ' While kpapvn > 1 and qrkn > 0 after a run, the same variant is calculated again from
        ' label 607, with kcom lowered by one each time.
        If kpapvn > 1 And qrkn > 0 Then
            kcom = kcom - 1
            GoTo 607
        End If
4845:   If is2 = 1 Then
            ' File 6 is created, replacing any old 1.rmo, only when the first variant reaches this
            ' point. Later variants and passes append to the same open handle.
            FileOpen(6, stempdir_ & "1.rmo", OpenMode.Output)
        End If

        ' Skipped variants only count in kcom and write nothing, so 1.rmo holds one record per
        ' calculated variant.
        If spl_prm = "1" And is2 <= 2 Then
            kcom = kcom + 1
        Else
            ' Record layout: the three b_rezult_ndm flags, Text3 or none, Text4, Text5, ssvaya,
            ' ssvayaf, isv_d with isv_k, Text8(3), Text8(2), Text23, Text24, qsvon and kkolsva.
            ' Slab records further down leave out the flags line and kkolsva.
            WriteLine(6, b_rezult_ndm, b_rezult_ndm1, b_rezult_ndm2)
            ' For piles with i_kvbur = 2, the Text3 and Text4 results are moved into spo1 and spo2
            ' and then blanked. The record carries empty texts, and the values go out in the
            ' summary line after the loop. Each variant overwrites spo1 and spo2.
            If iarm_sva = 1 And i_kvbur = 2 Then
                spo1 = Text3.Text
                spo2 = Text4.Text
                Text3.Text = ""
                Text4.Text = ""
            End If
            If Val(spu) <> 0 And Val(spl) <> 0 Then
                WriteLine(6, Text3.Text)
            Else
                WriteLine(6, "none")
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
            ' Clearing the result boxes keeps one variant's text out of the next record.
            Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        End If
48455:  If ksk <> 1 And is2 <> ksk Then
            ' Loads the next variant's rotation flag, qdsvn, qkdsvn and transverse fields, then
            ' jumps back to 607. The loop ends when is2 reaches ksk, so a ksk of 1 gives a single
            ' pass.
            is2 = is2 + 1
            Input(5, ksvrot)
            Input(5, kdsv_)
            qdsvn = Val(kdsv_)
            izgib = izgib_
            If qdsvn = 0 And izgib_ = 0 Then izgib = 1
            Input(5, kdsv_)
            qkdsvn = Val(kdsv_)
            'число ветвей
            Input(5, spu)
            If Val(spu) = 0 Then spu = "1"
            Text1(17).Text = spu
            'в одном элементе
            Input(5, kdsv_)
            If Val(kdsv_) > 1 Then kdsv_ = "1"
            Text1(28).Text = kdsv_
            'диаметр поперечной арматуры
            Input(5, kdsv_)
            If Val(kdsv_) = 0 Then kdsv_ = "1"
            Text1(16).Text = kdsv_
            Text1(26).Text = kdsv_
            'процент армирования
            If Val(spl) > 0 Then
                If Val(spl) * 100 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                    spp_prm = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) - 6 / 10000, "0.0##")
                    spp_prm = spp_prm & "/" & Format(Val(kdsv_), "0.0")
                    bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                    If bex > 0 Then
                        spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                    End If
                    bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                    If bex > 0 Then
                        spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                    End If
                    Text1(27).Text = spp_prm
                Else
                    spp_prm = Format(Val(spl) * 100, "0.0") & "/" & Format(Val(kdsv_), "0.0")
                    bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                    If bex > 0 Then
                        spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                    End If
                    bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                    If bex > 0 Then
                        spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                    End If
                    Text1(27).Text = spp_prm
                End If
            End If
            ' kcom is lowered before the jump back. For a skipped variant this undoes the +1 it
            ' added, as traced at the skip test.
            kcom = kcom - 1
            GoTo 607
        End If
        If iarm_sva <> 0 Then
            ' Pile summary line of the Mx pass: the saved spo1 and spo2, qsfactqsw1 (which starts
            ' this call at -1) and kkolsva.
            WriteLine(6, spo1, spo2, qsfactqsw1, kkolsva)
        End If
        ' Restores sysmx.rrr from the copy only if a copy was taken in this call.
        If ksk <> 1 And ib_otchet = 1 And b_mx_copy Then FileCopy(stempdir_ & "sysmx_copy.rrr", stempdir_ & "sysmx.rrr")
        ' For pile reinforcement under svaya_kr, the method stops after the Mx pass and closes
        ' both files.
        If iarm_sva <> 0 And Strings.Left(Command(), 8) = "svaya_kr" Then GoTo 3483
        isttt = 0
        isv_d = 0 : isv_k = 0
        qmvn = 0
        krpvn = 0
        kpapvn = 0
        ' For piles, the My pass reuses the geometry already on the form and takes qdsvn and
        ' qkdsvn from the two fields saved earlier. No My input block is read.
        If iarm_sva <> 0 Then
            qdsvn = dlin_st
            qkdsvn = konc_st
            GoTo 3344
        End If
        ' The My block follows the Mx layout. The one difference is that the transverse fields in
        ' the ksk = 1 branch are read only for ksk = 1, without the s13 test used for Mx.
        Input(5, kdsv_)
        Text1(0).Text = kdsv_
        If i_kvbur = 2 And iarm_sva = 1 Then
            Text1(0).Text = Format(Val(Text1(0).Text) / 2 * 1.77, "0.0##")
        End If
        Input(5, kdsv_)
        Text1(1).Text = kdsv_
        If i_kvbur = 2 And iarm_sva = 1 Then
            Text1(1).Text = Format(Val(Text1(1).Text) / 2 * 1.77, "0.0##")
        End If
        'ДИАМЕТР ПРОДОЛЬНОЙ АРМАТУРЫ
        Input(5, spl)
        s13 = spl
        If Val(spl) = 0 Then spl = "1"
        'OЩИНА ЗАЩИТНОГО СЛОЯ БЕТОНА - a0
        Input(5, kdsv_)
        Text1(20).Text = kdsv_
        Text1(25).Text = kdsv_
        ' i_ndm_otch stays 0 unless a My variant has a rotation flag other than 1, which sets it
        ' to -1.
        i_ndm_otch = 0
        If ksk = 1 Then
            Input(5, spu)
            If Val(spu) = 0 Then spu = "1"
            Text1(17).Text = spu
            Input(5, kdsv_)
            If Val(kdsv_) > 1 Then kdsv_ = "1"
            Text1(28).Text = kdsv_
            'диаметр поперечной арматуры
            Input(5, kdsv_)
            If Val(kdsv_) = 0 Then kdsv_ = "1"
        End If
        If ksk <> 1 Then
            Input(5, ksvrot)
            If ksvrot <> 1 Then i_ndm_otch = -1
            Input(5, kdsv_)
            qdsvn = Val(kdsv_)
            izgib = izgib_
            If qdsvn = 0 And izgib_ = 0 Then izgib = 1
            Input(5, kdsv_)
            qkdsvn = Val(kdsv_)
            Input(5, spu)
            If Val(spu) = 0 Then spu = "1"
            Text1(17).Text = spu
            Input(5, kdsv_)
            If Val(kdsv_) > 1 Then kdsv_ = "1"
            Text1(28).Text = kdsv_
            'диаметр поперечной арматуры
            Input(5, kdsv_)
            If Val(kdsv_) = 0 Then kdsv_ = "1"
        End If
        Text1(16).Text = kdsv_
        Text1(26).Text = kdsv_
        'процент армирования
        If Val(spl) > 0 Then
            ' Same capped pair for Text1(27) as in the Mx pass.
            If Val(spl) * 100 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                spp_prm = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) - 6 / 10000, "0.0##")
                spp_prm = spp_prm & "/" & Format(Val(kdsv_), "0.0")
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                Text1(27).Text = spp_prm
            Else
                spp_prm = Format(Val(spl) * 100, "0.0") & "/" & Format(Val(kdsv_), "0.0")
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                Text1(27).Text = spp_prm
            End If
        End If
        'ширина подколонника
        Input(5, kdsv_)
        Text1(5).Text = kdsv_
        'длина подколонника
        Input(5, kdsv_)
        Text1(6).Text = kdsv_
        ssoob = "Подколонник Мy"
        Input(5, kdsv_)
        If Val(kdsv_) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = kdsv_ & " Процент армирования (0-не учитывать)"
        End If
        Input(5, kdsv_)
        Input(5, s1_1)

        ksst.Text = Format(Val(kdsv_), "0") & " - Количество верхних стержней (0-произвольно)"
        sys9 = sys8
        If Val(kdsv_) = 0 Then
            shp1.Text = "0 - Шаг верхней арматуры,мм (0-произвольно)"
        Else
            If Val(kdsv_) > 1 Then
                ' Top and bottom steps use the same formula and recount as in the Mx pass.
                dih = ((1000 * Val(Text1(1).Text)) - (20 * Val(Text1(25).Text))) / (Val(kdsv_) - 1) + 0.01
                shp1.Text = Format(dih, "0.0") & " - Шаг верхней арматуры,мм (0-произвольно)"
                bex = InStr(1, shp1.Text, ",", CompareMethod.Text)
                If bex > 0 Then
                    shp1.Text = _
                    Strings.Left(shp1.Text, bex - 1) & "." & Strings.Right(shp1.Text, Len(shp1.Text) - bex)
                End If
                cpl = Val(Format(Fix(((1000 * Val(Text1(1).Text) / 10) - (2 * Val(Text1(25).Text))) / _
                        Val(Format(dih, "0")) * 10 + 1.01), "0"))
                If cpl < Val(kdsv_) Then shp1.Text = Format(dih - 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
                If cpl > Val(kdsv_) Then shp1.Text = Format(dih + 1, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
            Else
                spd = 1000 * Val(Text1(1).Text)
                shp1.Text = Format(spd, "0") & " - Шаг верхней арматуры,мм (0-произвольно)"
            End If
        End If
        krst.Text = Format(Val(kdsv_), "0") & " - Количество нижних стержней (0-произвольно)"
        If Val(kdsv_) = 0 Then
            shp.Text = "0 - Шаг нижней арматуры,мм (0-произвольно)"
        Else
            If Val(kdsv_) > 1 Then
                dih = ((1000 * Val(Text1(1).Text)) - (20 * Val(Text1(20).Text))) / (Val(kdsv_) - 1) + 0.01
                shp.Text = Format(dih, "0.0") & " - Шаг нижней арматуры,мм (0-произвольно)"
                bex = InStr(1, shp.Text, ",", CompareMethod.Text)
                If bex > 0 Then
                    shp.Text = _
                    Strings.Left(shp.Text, bex - 1) & "." & Strings.Right(shp.Text, Len(shp.Text) - bex)
                End If
                cpl = Val(Format(Fix(((1000 * Val(Text1(1).Text) / 10) - (2 * Val(Text1(20).Text))) / _
                        Val(Format(dih, "0")) * 10 + 1.01), "0"))
                If cpl < Val(kdsv_) Then shp.Text = Format(dih - 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
                If cpl > Val(kdsv_) Then shp.Text = Format(dih + 1, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
            Else
                spd = 1000 * Val(Text1(1).Text)
                shp.Text = Format(spd, "0") & " - Шаг нижней арматуры,мм (0-произвольно)"
            End If
        End If

3344:   is2 = 1
        'плита 2-й вариант - без введения qsw=qs/3  если 3 для сваи или PLATA_1= для плиты
6077:   ksvpl = ksvog 'учет вар.армир м-ду продольных стержней в меню
        ' The My loop restarts here for each variant and each retry, clearing ssvayaf and qsvon
        ' before every run.
        ssvayaf = ""
        qsvon = 0
        ' Skipped variants go straight to the variant step and write nothing. File 6 is already
        ' open from the Mx pass.
        If spl_prm = "1" And is2 <= 2 Then
            kcom = kcom + 1
            GoTo 48456
        End If
        kkolsva = 0
        ere_Click(ere, New System.EventArgs)
        ' Same save of the result file for My, kept in sysmy_copy.rrr. It is put back only on the
        ' slab path below.
        If ksvrot = 1 And ksk <> 1 And ib_otchet = 1 Then FileCopy(stempdir_ & "sysmy.rrr", stempdir_ & "sysmy_copy.rrr") : b_my_copy = True
        ' Same retry rule as in the Mx pass.
        If kpapvn > 1 And qrkn > 0 Then
            kcom = kcom - 1

            GoTo 6077
        End If

48451:  WriteLine(6, b_rezult_ndm, b_rezult_ndm1, b_rezult_ndm2)
        ' Writes the My record with the same layout as the Mx one.
        If iarm_sva = 1 And i_kvbur = 2 Then
            spo1 = Text3.Text
            spo2 = Text4.Text
            Text3.Text = ""
            Text4.Text = ""
        End If
        If Val(spu) <> 0 And Val(spl) <> 0 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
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
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
48456:  If ksk <> 1 And is2 <> ksk Then
            is2 = is2 + 1
            Input(5, ksvrot)
            ' Unlike the first My variant, every later one sets i_ndm_otch explicitly to -1 or 0.
            If ksvrot <> 1 Then i_ndm_otch = -1 Else i_ndm_otch = 0
            Input(5, kdsv_)
            qdsvn = Val(kdsv_)
            izgib = izgib_
            If qdsvn = 0 And izgib_ = 0 Then izgib = 1
            Input(5, kdsv_)
            qkdsvn = Val(kdsv_)
            'число ветвей
            Input(5, spu)
            If Val(spu) = 0 Then spu = "1"
            Text1(17).Text = spu
            'в одном элементе
            Input(5, kdsv_)
            If Val(kdsv_) > 1 Then kdsv_ = "1"
            Text1(28).Text = kdsv_
            'диаметр поперечной арматуры
            Input(5, kdsv_)
            If Val(kdsv_) = 0 Then kdsv_ = "1"
            Text1(16).Text = kdsv_
            Text1(26).Text = kdsv_
            'процент армирования
            If Val(spl) > 0 Then
                If Val(spl) * 100 > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                    spp_prm = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) - 6 / 10000, "0.0##")
                    spp_prm = spp_prm & "/" & Format(Val(kdsv_), "0.0")
                    bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                    If bex > 0 Then
                        spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                    End If
                    bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                    If bex > 0 Then
                        spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                    End If
                    Text1(27).Text = spp_prm
                Else
                    spp_prm = Format(Val(spl) * 100, "0.0") & "/" & Format(Val(kdsv_), "0.0")
                    bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                    If bex > 0 Then
                        spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                    End If
                    bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                    If bex > 0 Then
                        spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                    End If
                    Text1(27).Text = spp_prm
                End If
            End If
            kcom = kcom - 1
            GoTo 6077
        End If

        ' The pile summary line for My carries qsfactqsw2.
        If iarm_sva <> 0 Then
            WriteLine(6, spo1, spo2, qsfactqsw2, kkolsva)
        End If
        'для плиты
        If iarm_sva <> 0 Then GoTo 3483
        Op6(1).Checked = True
        Input(5, sv)
        ' From here on only slab cases run. qdsvzs has any comma replaced by a dot first, because
        ' Val accepts only a dot as the decimal separator.
        bex = InStr(1, sv, ",", CompareMethod.Text)
        If bex > 0 Then
            sv = Strings.Left(sv, bex - 1) & "." & Strings.Right(sv, Len(sv) - bex)
        End If
        qdsvzs = Val(sv)
        ' Puts back sysmy.rrr as saved after the last My run with ksvrot = 1.
        If ksk <> 1 And ib_otchet = 1 And b_my_copy Then FileCopy(stempdir_ & "sysmy_copy.rrr", stempdir_ & "sysmy.rrr")
        'необхоимое кол-во продольных стержней в плите сверху и снизу (если 3 то рассчитывается колво в сваи /для плиты sn=S1)
        isttt = 0
        isv_d = 0 : isv_k = 0
        ' ergr_Click runs once, before the four slab cases.
        ergr_Click(ergr, New EventArgs)
        ' Each slab case starts with a word that also goes into Text1(17). In top cases the word
        ' plus skips the calculation; in bottom cases the word minus does.
        Input(5, qsfy)
        Text1(17).Text = qsfy

        Input(5, kdsv_)
        If Val(kdsv_) > 1 Then kdsv_ = "1"
        Text1(28).Text = kdsv_
        Input(5, kdsv_)
        Text1(0).Text = kdsv_
        Input(5, kdsv_)
        Text1(20).Text = kdsv_
        Text1(25).Text = kdsv_
        Input(5, qsfxf)
        Input(5, qsfxr)
        ' Top case: Text1(16) gets qsfxf, and Text1(26) gets qsfxf/qsfxr/100*(qsfxr - (Text1(0) -
        ' Text1(20))). With qsfxf = 8, qsfxr = 200, Text1(0) = 0.3 and Text1(20) = 0.03, that is
        ' 0.0004*199.73 = 0.08, shown as 0.1. A zero qsfxf sets both to 1.
        If Val(qsfxf) <> 0 Then
            Text1(16).Text = qsfxf
            spp_prm = Format(Val(qsfxf) / Val(qsfxr) / 100 * (Val(qsfxr) - (Val(Text1(0).Text) - Val(Text1(20).Text))), "0.0")
            bex = InStr(1, spp_prm, ",", CompareMethod.Text)
            If bex > 0 Then
                spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
            End If
            Text1(26).Text = spp_prm
        Else
            Text1(16).Text = "1"
            Text1(26).Text = "1"
        End If
        ' When Text1(0) exceeds qsfxr, a positive Text1(16) is given a leading minus sign.
        If Val(Text1(0).Text) > Val(qsfxr) And Val(Text1(16).Text) > 0 Then Text1(16).Text = "-" & Text1(16).Text
        ' Text1(27) is the plain ratio qsfxf/qsfxr to one decimal (8/200 gives 0.0), or 1 when
        ' qsfxr is not positive.
        If Val(qsfxr) > 0 Then
            spp_prm = Format(Val(qsfxf) / Val(qsfxr), "0.0")
            bex = InStr(1, spp_prm, ",", CompareMethod.Text)
            If bex > 0 Then
                spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
            End If
            Text1(27).Text = spp_prm
        Else
            Text1(27).Text = "1"
        End If

        Input(5, kdsv_)
        Combo2.Text = kdsv_
        'ширина подколонника
        Input(5, kdsv_)
        Text1(5).Text = kdsv_
        'длина подколонника
        Input(5, kdsv_)
        Text1(6).Text = kdsv_
        Input(5, kdsv_)
        Text1(1).Text = kdsv_
        ' The four slab cases run in the order top Mx, bottom Mx, top My, bottom My, each naming
        ' itself in ssoob.
        ssoob = "Плита верх на Мх"
        Input(5, kdsv_)
        If Val(kdsv_) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = kdsv_ & " Процент армирования (0-не учитывать)"
        End If
        Input(5, kdsv_)
        ' Slab cases fix both bar counts and the top step at 0 (free) and put the value read into
        ' the bottom step caption.
        krst.Text = "0 - Количество нижних стержней (0-произвольно)"
        ksst.Text = "0 - Количество верхних стержней (0-произвольно)"
        shp.Text = kdsv_ & " Шаг продольной арматуры,мм (0-произвольно)"
        shp1.Text = "0 Шаг продольной арматуры,мм (0-произвольно)"
        ' A skipped top case still counts in kcom and deletes sysmxvpl.rrr. Its record then
        ' carries plus in place of the Text3 result.
        If qsfy = "plus" Then
            kcom = kcom + 1
            ' With On Error GoTo 66, a failing Kill, such as for a missing file, jumps to Resume
            ' Next. Execution continues at On Error GoTo 0, which turns the handler off again.
            On Error GoTo 66
            Kill(stempdir_ & "sysmxvpl.rrr")
            On Error GoTo 0
        Else
            ' Top cases take the arrangement variant from ksvplv, bottom cases from ksvpln, and
            ' the pile and subcolumn passes from ksvog.
            ksvpl = ksvplv 'учет вар.армир м-ду продольных стержней в меню
            ssvayaf = ""
            ere_Click(ere, New System.EventArgs)
        End If
8745:   If qsfy = "plus" Then
            ' Slab records have no flags line and no kkolsva, unlike the Mx and My records.
            WriteLine(6, qsfy)
        Else
            WriteLine(6, Text3.Text)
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
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        ' Resets the counters so each slab case starts from zero.
        isttt = 0
        isv_d = 0 : isv_k = 0
        'для плиты
        Input(5, qsfy)
        ' The bottom case layout differs from the top one: qsfxr is read before Text1(0) and the
        ' cover, and qsfxf after them.
        Text1(17).Text = qsfy

        Input(5, kdsv_)
        If Val(kdsv_) > 1 Then kdsv_ = "1"
        Text1(28).Text = kdsv_
        Input(5, qsfxr)
        Input(5, kdsv_)
        Text1(0).Text = kdsv_
        Input(5, kdsv_)
        Text1(20).Text = kdsv_
        Text1(25).Text = kdsv_
        Input(5, qsfxf)
        ' Here kdsv_ holds the cover just read. A nonzero cover goes into Text1(16) and qsfxf into
        ' Text1(26); a zero cover sets both to 1.
        If Val(kdsv_) <> 0 Then
            Text1(16).Text = kdsv_
            Text1(26).Text = qsfxf
        Else
            Text1(16).Text = "1"
            Text1(26).Text = "1"
        End If
        ' Text1(27) is qsfxr*100 over qsfxf. When qsfxr exceeds 3*(Text1(0)*100 - Text1(20)), that
        ' bound over the cover is used instead. Nothing is set when qsfxr is not positive.
        If Val(qsfxr) > 0 Then
            If Val(qsfxr) > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                spp_prm = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)), "0.0")
                spp_prm = spp_prm & "/" & Format(Val(kdsv_), "0.0")
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                Text1(27).Text = spp_prm
            Else
                spp_prm = Format(Val(qsfxr) * 100, "0.0") & "/" & Format(Val(qsfxf), "0.0")
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                Text1(27).Text = spp_prm
            End If
        End If

        Input(5, kdsv_)
        Combo2.Text = kdsv_

        'ширина подколонника
        Input(5, kdsv_)
        Text1(5).Text = kdsv_
        'длина подколонника
        Input(5, kdsv_)
        Text1(6).Text = kdsv_
        Input(5, kdsv_)
        Text1(1).Text = kdsv_
        ssoob = "Плита низ на Мх"
        Input(5, kdsv_)
        If Val(kdsv_) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = kdsv_ & " Процент армирования (0-не учитывать)"
        End If
        Input(5, kdsv_)
        shp.Text = kdsv_ & " Шаг продольной арматуры,мм (0-произвольно)"
        ' A skipped bottom case deletes sysmxnpl.rrr and writes minus in place of the result.
        If qsfy = "minus" Then
            kcom = kcom + 1
            On Error GoTo 66
            Kill(stempdir_ & "sysmxnpl.rrr")
            On Error GoTo 0
        Else
            ksvpl = ksvpln 'учет вар.армир м-ду продольных стержней в меню
            ssvayaf = ""
            ere_Click(ere, New System.EventArgs)
        End If

8746:   If qsfy = "minus" Then
            WriteLine(6, qsfy)
        Else
            WriteLine(6, Text3.Text)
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
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        isttt = 0
        isv_d = 0 : isv_k = 0
        'для плиты
        Input(5, qsfy)
        Text1(17).Text = qsfy

        Input(5, kdsv_)
        If Val(kdsv_) > 1 Then kdsv_ = "1"
        Text1(28).Text = kdsv_
        Input(5, kdsv_)
        Text1(0).Text = kdsv_
        Input(5, kdsv_)
        Text1(20).Text = kdsv_
        Text1(25).Text = kdsv_
        ' The top My case repeats the top Mx reads and formulas.
        Input(5, qsfxf)
        Input(5, qsfxr)
        If Val(qsfxf) <> 0 Then
            Text1(16).Text = qsfxf
            spp_prm = Format(Val(qsfxf) / Val(qsfxr) / 100 * (Val(qsfxr) - (Val(Text1(0).Text) - Val(Text1(20).Text))), "0.0")
            bex = InStr(1, spp_prm, ",", CompareMethod.Text)
            If bex > 0 Then
                spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
            End If
            Text1(26).Text = spp_prm
        Else
            Text1(16).Text = "1"
            Text1(26).Text = "1"
        End If
        If Val(Text1(0).Text) > Val(qsfxr) And Val(Text1(16).Text) > 0 Then Text1(16).Text = "-" & Text1(16).Text
        If Val(qsfxr) > 0 Then
            spp_prm = Format(Val(qsfxf) / Val(qsfxr), "0.0")
            bex = InStr(1, spp_prm, ",", CompareMethod.Text)
            If bex > 0 Then
                spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
            End If
            Text1(27).Text = spp_prm
        Else
            Text1(27).Text = "1"
        End If
        Input(5, kdsv_)
        Combo2.Text = kdsv_
        'ширина подколонника
        Input(5, kdsv_)
        Text1(5).Text = kdsv_
        'длина подколонника
        Input(5, kdsv_)
        Text1(6).Text = kdsv_
        Input(5, kdsv_)
        Text1(1).Text = kdsv_
        ssoob = "Плита верх на Мy"
        Input(5, kdsv_)
        If Val(kdsv_) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = kdsv_ & " Процент армирования (0-не учитывать)"
        End If
        Input(5, kdsv_)
        shp.Text = kdsv_ & " Шаг продольной арматуры,мм (0-произвольно)"
        ' A skipped case here deletes sysmyvpl.rrr.
        If qsfy = "plus" Then
            kcom = kcom + 1
            On Error GoTo 66
            Kill(stempdir_ & "sysmyvpl.rrr")
            On Error GoTo 0
        Else
            ksvpl = ksvplv 'учет вар.армир м-ду продольных стержней в меню
            ssvayaf = ""
            ere_Click(ere, New System.EventArgs)
        End If

8747:   If qsfy = "plus" Then
            WriteLine(6, qsfy)
        Else
            WriteLine(6, Text3.Text)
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
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        isttt = 0
        isv_d = 0 : isv_k = 0
        'для плиты
        Input(5, qsfy)
        Text1(17).Text = qsfy

        Input(5, kdsv_)
        If Val(kdsv_) > 1 Then kdsv_ = "1"
        Text1(28).Text = kdsv_
        ' The bottom My case repeats the bottom Mx layout.
        Input(5, qsfxr)
        Input(5, kdsv_)
        Text1(0).Text = kdsv_
        Input(5, kdsv_)
        Text1(20).Text = kdsv_
        Text1(25).Text = kdsv_
        Input(5, qsfxf)
        If Val(kdsv_) <> 0 Then
            Text1(16).Text = kdsv_
            Text1(26).Text = qsfxf
        Else
            Text1(16).Text = "1"
            Text1(26).Text = "1"
        End If
        If Val(qsfxr) > 0 Then
            If Val(qsfxr) > 3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)) Then
                spp_prm = Format(3 * (Val(Text1(0).Text) * 100 - Val(Text1(20).Text)), "0.0")
                spp_prm = spp_prm & "/" & Format(Val(kdsv_), "0.0")
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                Text1(27).Text = spp_prm
            Else
                spp_prm = Format(Val(qsfxr) * 100, "0.0") & "/" & Format(Val(qsfxf), "0.0")
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                bex = InStr(1, spp_prm, ",", CompareMethod.Text)
                If bex > 0 Then
                    spp_prm = Strings.Left(spp_prm, bex - 1) & "." & Strings.Right(spp_prm, Len(spp_prm) - bex)
                End If
                Text1(27).Text = spp_prm
            End If
        End If
        Input(5, kdsv_)
        Combo2.Text = kdsv_
        'ширина подколонника
        Input(5, kdsv_)
        Text1(5).Text = kdsv_
        'длина подколонника
        Input(5, kdsv_)
        Text1(6).Text = kdsv_
        Input(5, kdsv_)
        Text1(1).Text = kdsv_
        ssoob = "Плита низ на Мy"
        Input(5, kdsv_)
        If Val(kdsv_) = -1 Then
            m_pr63.Checked = True
            pra.Enabled = False
        Else
            m_pr63.Checked = False
            pra.Enabled = True
            pra.Text = kdsv_ & " Процент армирования (0-не учитывать)"
        End If
        Input(5, kdsv_)
        shp.Text = kdsv_ & " Шаг продольной арматуры,мм (0-произвольно)"
        ' A skipped case here deletes sysmynpl.rrr.
        If qsfy = "minus" Then
            kcom = kcom + 1
            On Error GoTo 66
            Kill(stempdir_ & "sysmynpl.rrr")
            On Error GoTo 0
        Else
            ksvpl = ksvpln 'учет вар.армир м-ду продольных стержней в меню
            ssvayaf = ""
            ere_Click(ere, New System.EventArgs)
        End If

8748:   If qsfy = "minus" Then
            WriteLine(6, qsfy)
        Else
            WriteLine(6, Text3.Text)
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
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
3483:   FileClose(6)
        ' Reached either by falling through from the last slab case or by GoTo 3483 from the pile
        ' paths. File 6 is closed on the line before, file 5 here.
        FileClose(5)
        ' Exit Sub stops normal flow from running into the Resume Next at label 66, which is valid
        ' only while an error is being handled.
        Exit Sub
66:     Resume Next
    End Sub

End Class
End Namespace
