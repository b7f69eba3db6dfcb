' Runs a batch calculation for five grids, S1 to S5, from a parameter file and writes their
' results to a report file, filling the form's own controls from the file. It first resets some
' options, then reads header values from 1.rms in stempdir_ (file 5). For each grid it reads a
' block of fields into text boxes and combos, runs ere_Click unless the grid is skipped, appends
' that grid's result fields to 1.rmo (file 6) and calls rntt1. Every value is read by position and
' the blocks differ slightly in field order, so the layout of 1.rms must match these reads
' exactly. The program terminates when wall finishes.
Namespace balka
Partial Class balka
    Inherits System.Windows.Forms.Form

    Private Sub wall()
        Dim smax1 As Object
        Dim smax, st11 As String
        ' The Integer 1 is converted implicitly to the text "1".
        ktre.Text = 1

        mn_progib(0).Checked = False
        hdurr.Checked = True

        Timer8.Enabled = False
        ' Command1_Click runs before any field is read, so anything it sets can still be
        ' overwritten by the values from the file below.
        Call Command1_Click(Command1, New System.EventArgs())
        Op6(0).Checked = True
        '********************************************************
        ToolTip1.SetToolTip(Text1(27), "Значение с/Q1 , например 40/5000 - сила 5000кг на расстоянии 40см (не дальше точки с МАХ моментом)")
        ' This field is cleared here and refilled for each grid in the same c/Q1 form that the
        ' tooltip describes.
        Text1(27).Text = ""
        If (efr.Checked) Then
            Call efr_Click(efr, New System.EventArgs())
        End If


        ' This open comes before any On Error statement, so a missing 1.rms raises an exception
        ' out of wall instead of reaching label 6.
        FileOpen(5, stempdir_ & "1.rms", OpenMode.Input)
        sys9 = sys8
        sarmogolov = "1"
        iarm_sva = 0
        izgib = 0
        Input(5, smax1)
        ' The first header value is scaled by 100 and the third by 1000. For example, "0.3" gives
        ' qdsvl = 30 and "5" gives qdsvn = 5000.
        qdsvl = Val(smax1) * 100
        Input(5, smax1)
        Command8.Text = smax1
        Input(5, smax1)

        qdsvn = Val(smax1) * 1000
        kwall1 = 1
        ' izgib was zeroed just above, so in practice this tests only whether qdsvn read as 0.
        If qdsvn = 0 And izgib = 0 Then
            izgib = 1
            kwall1 = 2
        End If
        Input(5, smax1)
        qkdsvn = Val(smax1)
        Input(5, smax1)
        mksewji1.Text = smax1
        Input(5, smax1) : mksewji.Text = smax1
        Input(5, smax1) : kprklkf1.Text = smax1
        ' smax1 is an Object, so the value read must convert to Boolean or this assignment throws.
        Input(5, smax1) : mnvrprt.Checked = smax1
        Input(5, smax1) : kprklkf(2).Checked = smax1
        Input(5, smax1) : Text20.Text = smax1
        Input(5, smax1) : Combo5.Text = smax1
        Input(5, smax1) : Text22.Text = smax1
        Input(5, smax1) : Text21.Text = smax1
        Input(5, ks77)

        Form1.Label2.Text = ""
        Form1.Label2.Refresh()
        Form1.Label1.Text = "ZENMETRO - Расчет"
        ' The maximum of 5 matches the five grid stages, and each stage sets the bar to its own
        ' number.
        Form1.PB1.Maximum = 5
        Form1.Show()
        Form1.Refresh()
        kwall = 1
        Form1.PB1.Value = 1
        Form1.Label2.Text = "Расчет сетки S1"
        Form1.Label2.Refresh()

        Input(5, smax1)
        ' Val reads only a dot as the decimal separator and stops at a comma. The first comma is
        ' therefore replaced, so "1,5" becomes "1.5" before later use. Only the first comma is
        ' changed.
        Dim l As Short : l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        kprklkf1.Text = smax1
        Input(5, smax1)
        Text1(28).Text = smax1
        Input(5, st11)
        ' Values below 0.1, including empty or non-numeric text, become "1". A value of 1 in st11
        ' skips ere_Click for this grid and writes "none" as the first report field.
        If Val(st11) < 0.1 Then st11 = "1"
        Text1(17).Text = st11
        Input(5, smax1)
        ' The grid's value gets the same below-0.1-to-"1" rule. It is kept in pas1$ as the
        ' denominator of the c/Q1 text.
        If Val(smax1) < 0.1 Then smax1 = "1"
        Text1(16).Text = smax1
        Text1(26).Text = smax1

        Dim pas1$ : pas1$ = smax1
        Input(5, smax1)

        ' Only S1 also fills Combo3, Text1(25) and Text1(26). The later grids fill just Combo2 and
        ' Text1(20), except that S5 also fills Text1(26).
        Combo2.Text = smax1
        Combo3.Text = smax1
        Input(5, smax1)

        Text1(20).Text = smax1
        Text1(25).Text = smax1
        qdsvzs = Val(smax1)
        ' sm1$ is set only here, so the S1 value is reused in the c/Q1 formula for all five grids.
        Dim sm1$ : sm1$ = smax1
        Input(5, smax1)

        Text1(5).Text = smax1
        Input(5, smax1)

        Text1(6).Text = smax1
        Input(5, smax1)

        Text1(0).Text = smax1
        ' The c part is (Text1(0)·100 − sm1)·3. For example, Text1(0)=0.5, sm1=20 and pas1=5 give
        ' (50−20)·3 = 90, which yields "90.0/5". Under a comma-decimal locale Format yields
        ' "90,0/5", which the next two lines turn back into "90.0/5".
        smax1 = Format(((Val(smax1) * 100 - Val(sm1$)) * 3), "0.0##") & "/" & pas1$
        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        Text1(27).Text = smax1
        Input(5, smax1)

        Text1(1).Text = smax1
        ssoob = "Сетка S1"
        Input(5, smax1)

        m_pr63.Checked = False
        pra.Enabled = True
        ' The value read is shown as a prefix to the label text, and each grid enables pra and
        ' unchecks m_pr63 again.
        pra.Text = smax1 & " Процент армирования (0-не учитывать)"
        Input(5, smax1)
        shp.Text = smax1 & " Шаг продольной арматуры,мм (0-произвольно)"
        shp1.Text = smax1 & " Шаг продольной арматуры,мм (0-произвольно)"

        Input(5, smax1)

        ksvpl_ = Val(smax1)
        Input(5, smax1)

        ksvpl1_ = Val(smax1)
        ' ksvog and ksvpl take the second value read, which is the one just stored in ksvpl1_. In
        ' the other blocks, ksvpl is set from ksvpl_, and the read order of the two fields changes
        ' from block to block.
        ksvog = Val(smax1) : ksvpl = ksvog
        If Val(st11) = 1 Then GoTo 4845 'Аj=Aj(1)
        ' qsvon is reset before ere_Click only when the grid is computed. When the grid is
        ' skipped, the previous qsvon is written unchanged.
        qsvon = 0
        Call ere_Click(ere, New System.EventArgs())

4845:
        ' The handler covers only this open, because On Error GoTo 0 follows at once. Opening for
        ' Output replaces any earlier report, and a failure jumps to label 6.
        On Error GoTo 6
        FileOpen(6, stempdir_ & "1.rmo", OpenMode.Output)
        On Error GoTo 0
        ' Each grid writes, in order: Text3 or "none", Text4, Text5, Text8(1), Text8(0), Text24,
        ' Text23, ssvaya and ssvayaf. Only S1 and S2 add qsvon after these fields, so anything
        ' reading 1.rmo must follow this layout.
        If Val(st11) <> 1 Then WriteLine(6, Text3.Text) Else WriteLine(6, "none")
        WriteLine(6, Text4.Text) : WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text) : WriteLine(6, Text8(0).Text)
        WriteLine(6, Text24.Text) : WriteLine(6, Text23.Text)
        ' These fields are emptied after being written, so a skipped grid does not inherit the
        ' previous grid's values in them.
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        WriteLine(6, ssvaya) : WriteLine(6, ssvayaf)
        WriteLine(6, qsvon)
        ' rntt1 runs once after each grid's results are written, and once more after both files
        ' are closed.
        Call rntt1()

        ' *******************************************************
        kwall = 2
        Form1.PB1.Value = 2
        Form1.Label2.Text = "Расчет сетки S2"
        Form1.Label2.Refresh()

        Input(5, smax1)

        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        kprklkf1.Text = smax1
        Input(5, smax1)
        Text1(28).Text = smax1
        Input(5, st11)
        If Val(st11) < 0.1 Then st11 = "1"
        Text1(17).Text = st11
        Input(5, smax1)
        If Val(smax1) < 0.1 Then smax1 = "1"
        Text1(16).Text = smax1
        pas1$ = smax1
        Input(5, smax1)

        Combo2.Text = smax1
        Input(5, smax1)

        Text1(20).Text = smax1
        Input(5, smax1)

        Text1(5).Text = smax1
        Input(5, smax1)

        Text1(6).Text = smax1
        Input(5, smax1)

        Text1(0).Text = smax1
        smax1 = Format(((Val(smax1) * 100 - Val(sm1$)) * 3), "0.0##") & "/" & pas1$
        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        Text1(27).Text = smax1
        Input(5, smax1)

        Text1(1).Text = smax1
        ssoob = "Сетка S2"
        Input(5, smax1)

        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = smax1 & " Процент армирования (0-не учитывать)"
        Input(5, smax1)
        shp.Text = smax1 & " Шаг продольной арматуры,мм (0-произвольно)"
        Input(5, smax1)
        ksvpl1_ = Val(smax1)
        Input(5, smax1) : ksvpl_ = Val(smax1)
        ksvog = Val(smax1) : ksvpl = ksvog
        ' The S2 block uses the same skip rule as S1, jumping over ere_Click when st11 is 1.
        If Val(st11) = 1 Then GoTo 4846 'Аj=Aj(1)
        qsvon = 0
        Call ere_Click(ere, New System.EventArgs())

4846:
        If Val(st11) <> 1 Then WriteLine(6, Text3.Text) Else WriteLine(6, "none")
        WriteLine(6, Text4.Text) : WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text) : WriteLine(6, Text8(0).Text)
        smax1 = Text8(0).Text
        WriteLine(6, Text24.Text) : WriteLine(6, Text23.Text)
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        WriteLine(6, ssvaya) : WriteLine(6, ssvayaf)
        WriteLine(6, qsvon)
        ' kcom, qdsvn and kwall1 are set here before rntt1, and the later grids do not change them
        ' again.
        kcom = 2
        qdsvn = 0
        kwall1 = 2
        Call rntt1()
        kwall = 3
        ' *******************************************************
        Form1.PB1.Value = 3
        Form1.Label2.Text = "Расчет сетки S3"
        Form1.Label2.Refresh()
        ' *********************************
        Input(5, smax1)

        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        kprklkf1.Text = smax1
        Input(5, smax1)

        Text1(28).Text = smax1
        Input(5, st11)
        If Val(st11) < 0.1 Then st11 = "1"
        Text1(17).Text = st11
        Input(5, smax1)

        If Val(smax1) < 0.1 Then smax1 = "1"
        Text1(16).Text = smax1
        pas1$ = smax1
        Input(5, smax1)

        Combo2.Text = smax1
        Input(5, smax1)

        Text1(20).Text = smax1
        Input(5, smax1)

        Text1(5).Text = smax1
        Input(5, smax1)

        Text1(6).Text = smax1
        Input(5, smax1)

        Text1(0).Text = smax1
        smax1 = Format(((Val(smax1) * 100 - Val(sm1$)) * 3), "0.0##") & "/" & pas1$
        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        Text1(27).Text = smax1
        Input(5, smax1)

        Text1(1).Text = smax1
        ssoob = "Сетка S3"
        Input(5, smax1)

        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = smax1 & " Процент армирования (0-не учитывать)"
        Input(5, smax1)
        shp.Text = smax1 & " Шаг продольной арматуры,мм (0-произвольно)"
        Input(5, smax1) : ksvpl_ = Val(smax1)
        ' In S3, ksvpl follows ksvpl_, the first of the two values read.
        Input(5, smax1) : ksvpl1_ = Val(smax1) : ksvpl = ksvpl_
        If Val(st11) = 1 Then GoTo 4847 'Аj=Aj(1)
        Call ere_Click(ere, New System.EventArgs())
4847:
        If Val(st11) <> 1 Then WriteLine(6, Text3.Text) Else WriteLine(6, "none")
        WriteLine(6, Text4.Text) : WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text) : WriteLine(6, Text8(0).Text)
        WriteLine(6, Text24.Text) : WriteLine(6, Text23.Text)
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        WriteLine(6, ssvaya) : WriteLine(6, ssvayaf)
        kcom = 2
        Call rntt1()
        kwall = 4
        ' *******************************************************
        Form1.PB1.Value = 4
        Form1.Label2.Text = "Расчет сетки S4"
        Form1.Label2.Refresh()
        ' *********************************
        Input(5, smax1)

        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        kprklkf1.Text = smax1
        Input(5, smax1)

        Text1(28).Text = smax1
        Input(5, st11)
        If Val(st11) < 0.1 Then st11 = "1"
        Text1(17).Text = st11
        Input(5, smax1)

        If Val(smax1) < 0.1 Then smax1 = "1"
        Text1(16).Text = smax1
        pas1$ = smax1
        Input(5, smax1)

        Combo2.Text = smax1
        Input(5, smax1)

        Text1(20).Text = smax1
        Input(5, smax1)

        Text1(5).Text = smax1
        Input(5, smax1)

        Text1(6).Text = smax1
        Input(5, smax1)

        Text1(0).Text = smax1
        smax1 = Format(((Val(smax1) * 100 - Val(sm1$)) * 3), "0.0##") & "/" & pas1$
        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        Text1(27).Text = smax1
        Input(5, smax1)

        Text1(1).Text = smax1
        ssoob = "Сетка S4"
        Input(5, smax1)

        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = smax1 & " Процент армирования (0-не учитывать)"
        Input(5, smax1)
        shp.Text = smax1 & " Шаг продольной арматуры,мм (0-произвольно)"
        ' In S4, the two fields are read in the opposite order, ksvpl1_ first, so 1.rms must hold
        ' them in that order for this block.
        Input(5, smax1) : ksvpl1_ = Val(smax1)
        Input(5, smax1) : ksvpl_ = Val(smax1)
        ksvpl = ksvpl_
        If Val(st11) = 1 Then GoTo 4848 'Аj=Aj(1)
        Call ere_Click(ere, New System.EventArgs())

4848:
        If Val(st11) <> 1 Then WriteLine(6, Text3.Text) Else WriteLine(6, "none")
        WriteLine(6, Text4.Text) : WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text) : WriteLine(6, Text8(0).Text)
        WriteLine(6, Text24.Text) : WriteLine(6, Text23.Text)
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        WriteLine(6, ssvaya) : WriteLine(6, ssvayaf)
        kcom = 2
        Call rntt1()
        kwall = 5
        ' *******************************************************
        Form1.PB1.Value = 5
        Form1.Label2.Text = "Расчет сетки S5"
        Form1.Label2.Refresh()
        ' *********************************
        Input(5, smax1)

        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)
        kprklkf1.Text = smax1
        Input(5, smax1)

        Text1(28).Text = smax1
        Input(5, st11)
        If Val(st11) < 0.1 Then st11 = "1"
        Text1(17).Text = st11
        Input(5, smax1)

        If Val(smax1) < 0.1 Then smax1 = "1"
        Text1(16).Text = smax1
        Text1(26).Text = smax1
        pas1$ = smax1
        Input(5, smax1)

        Combo2.Text = smax1
        Input(5, smax1)

        Text1(20).Text = smax1
        Input(5, smax1)

        Text1(5).Text = smax1
        Input(5, smax1)

        Text1(6).Text = smax1
        ' S5 reads this field into smax rather than smax1 and keeps it for the tests below. A
        ' value of 1 here also skips ere_Click and writes "none".
        Input(5, smax) : Text1(0).Text = smax
        smax1 = Format(((Val(smax) * 100 - Val(sm1$)) * 3), "0.0##") & "/" & pas1$
        l = InStr(1, smax1, ",", CompareMethod.Text)
        If l > 0 Then smax1 = Strings.Left(smax1, l - 1) + "." + Strings.Right(smax1, Len(smax1) - l)

        Text1(27).Text = smax1
        Input(5, smax1)

        Text1(1).Text = smax1
        ssoob = "Сетка S5"
        Input(5, smax1)

        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = smax1 & " Процент армирования (0-не учитывать)"
        Input(5, smax1)
        shp.Text = smax1 & " Шаг продольной арматуры,мм (0-произвольно)"
        Input(5, smax1) : ksvpl_ = Val(smax1)
        Input(5, smax1) : ksvpl1_ = Val(smax1)
        ksvpl = ksvpl_
        If Val(st11) = 1 Or Val(smax) = 1 Then GoTo 4849 'Аj=Aj(1)
        Call ere_Click(ere, New System.EventArgs())

4849:
        If Val(st11) <> 1 And Val(smax) <> 1 Then WriteLine(6, Text3.Text) Else WriteLine(6, "none")
        WriteLine(6, Text4.Text) : WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text) : WriteLine(6, Text8(0).Text)
        WriteLine(6, Text24.Text) : WriteLine(6, Text23.Text)
        Text3.Text = "" : Text4.Text = "" : Text5.Text = ""
        WriteLine(6, ssvaya) : WriteLine(6, ssvayaf)

        ' Both files are closed before the final rntt1 call.
        FileClose(6)
        FileClose(5)
        Call rntt1()
        ' Form4 and Form1 are closed, and End at label 5 then terminates the whole application.
        ' The error path also reaches label 5.
        Form4.Close() : Form1.Close()
5:
        End

6:
        Dim ks1 As Short
        ' This runs when the earlier report cannot be replaced. Resume 5 then ends the program
        ' without calculating anything.
        ks1 = MsgBox("Не могу удалить предыдущий отчет", vbCritical, "Расчет армирования ростверка")
        Resume 5
        '-----------------------------------------------------

    End Sub
End Class
End Namespace
