' Runs a five-step batch calculation for meshes S1 to S5. It reads parameters from the
' temp-directory file 1.rms and writes each mesh's results to 1.rmo. One shared header is read
' first. Then, for each mesh, a fixed block of 14 values is read into the form's controls,
' ere_Click runs when the mesh is enabled, and the result controls are written out and cleared.
' rntt1 runs after each block with kwall holding the finished mesh number. Form1 acts as a
' progress window, and the routine ends the whole application with End, even after an open
' failure.
Imports VB = Microsoft.VisualBasic

Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reads every value in strict positional order from file #5, so the Input calls here must stay
    ''' in step with the layout of 1.rms. Adding, removing or reordering one read shifts every later
    ''' field into the wrong control.
    ''' </summary>
    Private Sub wall()
        Dim alfa, hs, km, wns As String
        Dim st As Object
        Dim kml, k As Short

        ' Resets the form's options and runs the Command1 and efr handlers so that each
        ' calculation starts from a known control state.
        ktre.Text = 1
        mn_progib(0).Checked = False
        hdurr.Checked = True
        Timer8.Enabled = False
        Command1_Click(Command1, New System.EventArgs())
        Op6(0).Checked = True

        ToolTip1.SetToolTip(Text1(27), "Значение с/Q1 , например 40/5000 - сила 5000кг на расстоянии 40см (не дальше точки с МАХ моментом)")
        Text1(27).Text = ""
        If efr.Checked = True Then
            efr_Click(efr, New System.EventArgs())
        End If


        ' File #5 stays open for the whole routine and is read sequentially. It is closed only
        ' after the S5 block.
        FileOpen(5, stempdir_ & "1.rms", OpenMode.Input)
        sys9 = sys8
        sarmogolov = "1"
        iarm_sva = 0
        izgib = 0
        Input(5, st) 'вертикальная или горизонтальная нагрузка
        ' Scales the first value by 100; for example "2.5" gives 250.
        qdsvl = (Val(st) * 100)
        Input(5, st)
        Command8.Text = st
        Input(5, st)
        ' Scales by 1000. A zero value here sets izgib to 1 and kwall1 to 2, since izgib was just
        ' reset to 0.
        qdsvn = Val(st) * 1000
        kwall1 = 1
        If qdsvn = 0 And izgib = 0 Then izgib = 1 : kwall1 = 2
        Input(5, st)
        qkdsvn = Val(st)
        Input(5, st)
        mksewji1.Text = st
        Input(5, st)
        mksewji.Text = st
        Input(5, st)
        kprklkf1.Text = st
        Input(5, st)
        ' Assigns the field text to a Boolean property, so it must be text that VB can convert,
        ' such as True/False or a number.
        mnvrprt.Checked = st
        Input(5, st)
        kprklkf(2).Checked = st
        Input(5, st)
        Text20.Text = st
        Input(5, st)
        Combo5.Text = st
        Input(5, st)
        Text22.Text = st
        Input(5, st)
        Text21.Text = st
        ' The last header field; after it, the per-mesh blocks begin.
        Input(5, ks77)

        Form1.Label2.Text = ""
        Form1.Label2.Refresh()
        Form1.Label1.Text = "ZENMETRO - Расчет"
        ' Maximum is 5 because exactly five mesh blocks follow, and each sets PB1.Value to its
        ' mesh number.
        Form1.PB1.Maximum = 5
        Form1.Show()
        Form1.Refresh()

        ' kwall holds the current mesh number (1-5) while that block is read and calculated, and
        ' while rntt1 runs after it.
        kwall = 1
        Form1.PB1.Value = 1
        Form1.Label2.Text = "Расчет сетки S1"
        Form1.Label2.Refresh()

        Input(5, st)
        ' Replaces the first comma with a period because Val only accepts a period as the decimal
        ' separator. For example, "0,85" becomes "0.85".
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        kprklkf1.Text = st

        Input(5, st) 'k-нагрузки.k
        Text1(28).Text = st

        Input(5, hs)
        ' Any value below 0.1, including empty or non-numeric text, becomes "1". A value of 1
        ' later marks the mesh as not calculated.
        If Val(hs) < 0.1 Then hs = "1"
        Text1(17).Text = hs
        Input(5, st)
        ' Applies the same below-0.1 default; the result is kept in km as the denominator of the
        ' derived Text1(27) value.
        If Val(st) < 0.1 Then st = "1"
        Text1(16).Text = st
        Text1(26).Text = st

        km = st
        Input(5, st) 'Nагр
        Combo2.Text = st
        Combo3.Text = st
        Input(5, st) 'alfa
        Text1(20).Text = st
        Text1(25).Text = st
        qdsvzs = Val(st)
        ' alfa is set only in the S1 block. Later blocks still show their own alfa in Text1(20),
        ' but their Text1(27) uses this first value.
        alfa = st
        Input(5, st) 'rn
        Text1(5).Text = st
        Input(5, st) 'rs
        Text1(6).Text = st
        Input(5, st) 'wn
        Text1(0).Text = st

        ' Builds the c/Q1 text from (wn*100 - alfa)*3 and km. For example, wn "0.5", alfa "5" and
        ' km "2" give "135.0/2". The comma replacement after it covers locales whose Format uses a
        ' decimal comma.
        st = Format(((Val(st) * 100) - Val(alfa)) * 3, "0.0##") & "/" & km
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        Text1(27).Text = st
        Input(5, st) 'S0
        Text1(1).Text = st

        ssoob = "Сетка S1"

        Input(5, st)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = st & " Процент армирования (0-не учитывать)"
        Input(5, st) 'Kshag
        shp.Text = st & " Шаг продольной арматуры,мм (0-произвольно)"
        shp1.Text = st & " Шаг продольной арматуры,мм (0-произвольно)"
        Input(5, st) 'Ksvpl
        ' In S1 the first Ksvpl field goes to ksvpl_, and the second goes to ksvpl1_ and ksvog.
        ' ksvpl takes the second.
        ksvpl_ = CShort(Val(st))
        Input(5, st) 'Ksvpl1
        ksvpl1_ = CShort(Val(st))
        ksvog = CShort(Val(st))
        ksvpl = ksvog

        ' hs = 1 skips the calculation for this mesh, so Text3 is not used and "none" is written
        ' in its place.
        If Val(hs) = 1 Then GoTo 4845
        qsvon = 0
        ere_Click(ere, New System.EventArgs())
4845:
        ' The error trap covers only the creation of 1.rmo. If it fails, a message box appears and
        ' the application ends. It is switched off right after, so later errors are not caught
        ' here.
        On Error GoTo 6
        FileOpen(6, stempdir_ & "1.rmo", OpenMode.Output)
        On Error GoTo 0

        ' Each mesh writes, in order: Text3 or "none", Text4, Text5, Text8(1), Text8(0), Text24,
        ' Text23, ssvaya and ssvayaf. The S1 and S2 blocks also write qsvon, so their records are
        ' one line longer than those of S3-S5.
        If Val(hs) <> 1 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text)
        WriteLine(6, Text8(0).Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, Text23.Text)
        ' Clears the result boxes so that a skipped next mesh does not write stale text.
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)
        WriteLine(6, qsvon)
        ' Runs after the mesh's results are written, while kwall still equals 1.
        rntt1()
        kwall = 2
        Form1.PB1.Value = 2
        Form1.Label2.Text = "Расчет сетки S2"
        Form1.Label2.Refresh()

        ' The S2 block reads the same 14-field layout as S1.
        Input(5, st)
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        kprklkf1.Text = st

        Input(5, st) 'k-нагрузки.k
        Text1(28).Text = st

        Input(5, hs)
        If Val(hs) < 0.1 Then hs = "1"
        Text1(17).Text = hs

        Input(5, st)
        If Val(st) < 0.1 Then st = "1"
        Text1(16).Text = st
        km = st
        Input(5, st) 'Nагр
        Combo2.Text = st

        Input(5, st) 'alfa
        Text1(20).Text = st
        Input(5, st) 'rn
        Text1(5).Text = st
        Input(5, st) 'rs
        Text1(6).Text = st
        Input(5, st) 'wn
        Text1(0).Text = st
        st = Format(((Val(st) * 100) - Val(alfa)) * 3, "0.0##") & "/" & km
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        Text1(27).Text = st
        Input(5, st) 'S0
        Text1(1).Text = st

        ssoob = "Сетка S2"

        Input(5, st)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = st & " Процент армирования (0-не учитывать)"
        Input(5, st) 'Kshag
        shp.Text = st & " Шаг продольной арматуры,мм (0-произвольно)"
        Input(5, st) 'Ksvpl
        ' In S2 the two Ksvpl fields are stored the other way round: the first goes to ksvpl1_,
        ' the second to ksvpl_ and ksvog. ksvpl takes the second.
        ksvpl1_ = CShort(Val(st))
        Input(5, st) 'Ksvpl1
        ksvpl_ = CShort(Val(st))
        ksvog = CShort(Val(st))
        ksvpl = ksvog

        If Val(hs) = 1 Then GoTo 4846
        qsvon = 0
        ere_Click(ere, New System.EventArgs())
4846:
        If Val(hs) <> 1 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text)
        WriteLine(6, Text8(0).Text)
        st = Text8(0).Text
        WriteLine(6, Text24.Text)
        WriteLine(6, Text23.Text)
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)
        WriteLine(6, qsvon)
        ' Before rntt1 runs for S2, kcom is set to 2, qdsvn to 0 and kwall1 to 2. These stay in
        ' effect for all later meshes.
        kcom = 2
        qdsvn = 0
        kwall1 = 2
        rntt1()
        kwall = 3
        Form1.PB1.Value = 3
        Form1.Label2.Text = "Расчет сетки S3"
        Form1.Label2.Refresh()
        Input(5, st)
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        kprklkf1.Text = st

        Input(5, st) 'k-нагрузки.k
        Text1(28).Text = st

        Input(5, hs)
        If Val(hs) < 0.1 Then hs = "1"
        Text1(17).Text = hs

        Input(5, st)
        If Val(st) < 0.1 Then st = "1"
        Text1(16).Text = st
        km = st
        Input(5, st) 'Nагр
        Combo2.Text = st
        Input(5, st) 'alfa
        Text1(20).Text = st
        Input(5, st) 'rn
        Text1(5).Text = st
        Input(5, st) 'rs
        Text1(6).Text = st
        Input(5, st) 'wn
        Text1(0).Text = st
        st = Format(((Val(st) * 100) - Val(alfa)) * 3, "0.0##") & "/" & km
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        Text1(27).Text = st
        Input(5, st) 'S0
        Text1(1).Text = st

        ssoob = "Сетка S3"

        Input(5, st)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = st & " Процент армирования (0-не учитывать)"
        Input(5, st) 'Kshag
        shp.Text = st & " Шаг продольной арматуры,мм (0-произвольно)"

        Input(5, st) 'Ksvpl
        ' From S3 on, ksvog is not updated, and ksvpl takes the first Ksvpl field rather than the
        ' second.
        ksvpl_ = CShort(Val(st))
        Input(5, st) 'Ksvpl1
        ksvpl1_ = CShort(Val(st))
        ksvpl = ksvpl_

        If Val(hs) = 1 Then GoTo 4847
        ' Unlike S1 and S2, qsvon is not reset before the calculation, and it is not written
        ' afterwards.
        ere_Click(ere, New System.EventArgs())
4847:
        If Val(hs) <> 1 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text)
        WriteLine(6, Text8(0).Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, Text23.Text)
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)

        kcom = 2
        rntt1()
        kwall = 4
        Form1.PB1.Value = 4
        Form1.Label2.Text = "Расчет сетки S4"
        Form1.Label2.Refresh()
        Input(5, st)
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        kprklkf1.Text = st

        Input(5, st) 'k-нагрузки.k
        Text1(28).Text = st

        Input(5, hs)
        If Val(hs) < 0.1 Then hs = "1"
        Text1(17).Text = hs

        Input(5, st)
        If Val(st) < 0.1 Then st = "1"
        Text1(16).Text = st
        km = st
        Input(5, st) 'Nагр
        Combo2.Text = st
        Input(5, st) 'alfa
        Text1(20).Text = st
        Input(5, st) 'rn
        Text1(5).Text = st
        Input(5, st) 'rs
        Text1(6).Text = st
        Input(5, st) 'wn
        Text1(0).Text = st

        st = Format(((Val(st) * 100) - Val(alfa)) * 3, "0.0##") & "/" & km
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        Text1(27).Text = st
        Input(5, st) 'S0
        Text1(1).Text = st

        ssoob = "Сетка S4"

        Input(5, st)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = st & " Процент армирования (0-не учитывать)"
        Input(5, st) 'Kshag
        shp.Text = st & " Шаг продольной арматуры,мм (0-произвольно)"
        Input(5, st) 'Ksvpl1
        ' In S4 the first field goes to ksvpl1_ and the second to ksvpl_, which ksvpl then takes.
        ksvpl1_ = CShort(Val(st))
        Input(5, st) 'Ksvpl
        ksvpl_ = CShort(Val(st))
        ksvpl = ksvpl_

        If Val(hs) = 1 Then GoTo 4848
        ere_Click(ere, New System.EventArgs())
4848:
        If Val(hs) <> 1 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text)
        WriteLine(6, Text8(0).Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, Text23.Text)
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)

        kcom = 2
        rntt1()
        kwall = 5
        Form1.PB1.Value = 5
        Form1.Label2.Text = "Расчет сетки S5"
        Form1.Label2.Refresh()
        Input(5, st)
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        kprklkf1.Text = st

        Input(5, st) 'k-нагрузки.k
        Text1(28).Text = st

        Input(5, hs)
        If Val(hs) < 0.1 Then hs = "1"
        Text1(17).Text = hs

        Input(5, st)
        If Val(st) < 0.1 Then st = "1"
        Text1(16).Text = st
        Text1(26).Text = st
        km = st
        Input(5, st) 'Nагр
        Combo2.Text = st
        Input(5, st) 'alfa
        Text1(20).Text = st
        Input(5, st) 'rn
        Text1(5).Text = st
        Input(5, st) 'rs
        Text1(6).Text = st
        ' wn is kept in wns because S5 also uses it as a skip flag, after st has been reused.
        Input(5, wns) 'wn
        Text1(0).Text = wns

        st = Format(((Val(wns) * 100) - Val(alfa)) * 3, "0.0##") & "/" & km
        kml = InStr(1, st, ",", 1)
        If kml > 0 Then st = VB.Left(st, kml - 1) & "." & VB.Right(st, Len(st) - kml)
        Text1(27).Text = st
        Input(5, st) 'S0
        Text1(1).Text = st

        ssoob = "Сетка S5"

        Input(5, st)
        m_pr63.Checked = False
        pra.Enabled = True
        pra.Text = st & " Процент армирования (0-не учитывать)"
        Input(5, st) 'Kshag
        shp.Text = st & " Шаг продольной арматуры,мм (0-произвольно)"

        Input(5, st) 'Ksvpl
        ksvpl_ = CShort(Val(st))
        Input(5, st) 'Ksvpl1
        ksvpl1_ = CShort(Val(st))
        ksvpl = ksvpl_

        If Val(hs) = 1 Then GoTo 4849
        ' A wn of 1 disables the S5 calculation as well, the same as hs = 1.
        If Val(wns) = 1 Then GoTo 4849 'если нет работы ростверка на кручение
        ere_Click(ere, New System.EventArgs())
4849:
        ' Writes "none" whenever either skip condition held, matching the jumps above.
        If Val(hs) <> 1 And Val(wns) <> 1 Then
            WriteLine(6, Text3.Text)
        Else
            WriteLine(6, "none")
        End If
        WriteLine(6, Text4.Text)
        WriteLine(6, Text5.Text)
        WriteLine(6, Text8(1).Text)
        WriteLine(6, Text8(0).Text)
        WriteLine(6, Text24.Text)
        WriteLine(6, Text23.Text)
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        WriteLine(6, ssvaya)
        WriteLine(6, ssvayaf)

        ' Both files are closed before the final rntt1 call, which runs with kwall = 5.
        FileClose(6)
        FileClose(5)
        rntt1()

        ' After the forms close, execution falls through to End and terminates the whole
        ' application.
        Form4.Close()
        Form1.Close()

5:
        End
6:
        ' Shown when 1.rmo cannot be created. Resume 5 then jumps to End, so no mesh is
        ' calculated.
        k = MsgBox("Не могу удалить предыдущий отчет", MsgBoxStyle.Critical, "Расчет армирования ростверка")
        Resume 5
    End Sub

End Class
End Namespace
