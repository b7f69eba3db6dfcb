Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace TALDELIX
Partial Friend Class balka
	Inherits System.Windows.Forms.Form

    ' Empty fields still owed by the last field rd() read (see rd).
    Dim rdn As Short

    Private Sub balka_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i, j As Short
        Dim x0, x1, xi As Double

        ' The bar diameters in the order of Text2 and the area of one bar in cm2, as prodav
        ' lists them.
        Dim d() As Short = {0, 6, 7, 8, 9, 10, 12, 14, 16, 18, 20, 22, 25, 28, 32, 36, 40}
        Dim a() As Double = {0, 0.283, 0.385, 0.503, 0.636, 0.785, 1.131, 1.54, 2.01, 2.54, 3.14, 3.8, 4.91, 6.16, 8.04, 10.18, 12.57}
        For i = 1 To 16
            kd(i) = d(i)
            qd(i) = a(i)
        Next i

        ' The sortament starts with every diameter, as the boxes of the sort form do.
        For i = 0 To 13
            sortd(i) = True
        Next i

        ' Creep coefficient фb,cr, table 6.12 of SP 63.13330.2018. Rows 1 to 3: humidity above
        ' 75%, 75% to 40%, below 40% (fot75, fot50, fot40). Columns 1 to 11: B10, B15, B20 ...
        ' B55, B60; meny gives B12.5 the column of B10.
        Dim cr(,) As Double = {{2.8, 2.4, 2.0, 1.8, 1.6, 1.5, 1.4, 1.3, 1.2, 1.1, 1.0}, {3.9, 3.4, 2.8, 2.5, 2.3, 2.1, 1.9, 1.8, 1.6, 1.5, 1.4}, {5.6, 4.8, 4.0, 3.6, 3.2, 3.0, 2.8, 2.6, 2.4, 2.2, 2.0}}
        For i = 1 To 3
            For j = 1 To 11
                qkpb(i, j) = cr(i - 1, j - 1)
            Next j
        Next i

        ' Фcrc of the crack calculation, sigma_s = N*es*Фcrc/(As*h0) for eccentric compression:
        ' row 0 holds mu*alpha_s1 = As*alpha_s1/(b*h0) in columns 2 to 6, column 1 holds es/h0 in
        ' rows 1 to 7. Each value is that of the cracked elastic rectangular section with the
        ' tension bars: xi = x/h0 solves 2*mu*alpha_s1*(1 - xi)/xi^2 = 1 - (1 - xi/3)*h0/es, and
        ' with zs = h0*(1 - xi/3), Фcrc = h0/zs - h0/es, that is sigma_s = N*(es - zs)/(As*zs).
        Dim eh() As Double = {0, 0.8, 1.0, 1.2, 1.5, 2.0, 3.0, 4.0}
        Dim ma() As Double = {0, 0, 0.01, 0.05, 0.1, 0.2, 0.4}
        For j = 2 To 6
            qeh0(0, j) = ma(j)
        Next j
        For i = 1 To 7
            qeh0(i, 1) = eh(i)
            For j = 2 To 6
                x0 = 0 : x1 = 1
                Do
                    xi = (x0 + x1) / 2
                    If 2 * ma(j) * (1 - xi) / xi ^ 2 > 1 - (1 - xi / 3) / eh(i) Then x0 = xi Else x1 = xi
                Loop While x1 - x0 > 0.000001
                qeh0(i, j) = 1 / (1 - xi / 3) - 1 / eh(i)
            Next j
        Next i

        ' kbet is the concrete class whose menu item the designer checks.
        For i = 1 To 16
            If m(i).Checked = True Then Exit For
        Next i
        kbet = i

        ' Each span's stored section, reinforcement settings and covers start as the form shows
        ' them, as their edits store them while the spans share one value; the stored results
        ' start empty ("---"). Choosing a span reads them all back.
        For i = 6 To 12
            st12(0, i) = Text1(0).Text
            st12(1, i) = Text1(1).Text
        Next i
        Call zapoma()
        Call zapoma1()
        Call chist()
        ' The diagrams' scan step in pixels (Toolbar2 -/+), as a choice of spans sets it; the Q
        ' diagram loops with it as its Step. Their view (Toolbar1): ktip 1 joins dots of ktid
        ' pixels, 2 hatches; 0 draws no curve. Their labels' precision, as the checked Option7(1).
        kmas = 8 : ktip = 1 : ktid = 3 : stoze = "0.0"

        ' A start by the pile program (command line svaya) takes "start" and "end" from the marker
        ' files of Timer166, in the forces mode that Command1 sets (as wall and ton do).
        If VB.Left(Command(), 5) = "svaya" Then
            IsInitializing = True
            Command1_Click(Command1, New System.EventArgs())
            b_astra = True : t_astra = Now : Timer166.Enabled = True
        End If

        ' The start sequence: the licence checks of Timer2 and yyy, and Timer8, whose first pass
        ' starts Timer5 -> Timer6 -> Timer7 -> Timer8 (30 s in all). Timer10 counts dott down and
        ' then unlocks the input frames, as after "Ввести ответный ключ".
        Timer2.Enabled = True
        Call yyy()
        Timer8.Enabled = True
        dott = 30
        Timer10.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads back a design file written by mnuSAVE_Click: the same records in the same order,
    ''' through file number 1, so the handlers that test FreeFile() = 2 skip their redraws while
    ''' it is open. kop3 = 1 keeps Option3 from reacting to the restored diameters.
    ''' </summary>
    Public Sub mnuOPEN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOPEN.Click
        Dim i, k, pp1, r As Short
        Dim t(20), v(6) As String

        getfileOpen.Title = "Открытие файла"
        getfileOpen.Filter = "Фаилы (*.b63)|*.b63|Все файлы (*.*)|*.*"
        On Error GoTo 3
        If getfileOpen.ShowDialog <> System.Windows.Forms.DialogResult.OK Or getfileOpen.FileName = "" Then Exit Sub

        On Error GoTo 2
        rdn = 0
        FileOpen(1, getfileOpen.FileName, OpenMode.Input)

        ' Text1(0..20) and the next line are read first: without the "#" of that line the file is
        ' not a design and nothing has been changed yet.
        For i = 0 To 20
            t(i) = rd()
        Next i
        For i = 0 To 6
            v(i) = rd()
        Next i
        If v(5) <> "#" Then GoTo 2
        kop3 = 1
        On Error GoTo 5
        For i = 0 To 20
            Text1(i).Text = t(i)
        Next i
        On Error GoTo 2
        ktr = v(0) : krs = v(1) : Command4.Text = v(2) : kbet = v(3) : usv.Checked = v(4) : Check1.CheckState = v(6)
        a6.Checked = rd() : a8.Checked = rd() : a10.Checked = rd() : a12.Checked = rd()
        For i = 0 To 32
            Text7(i).Text = rd()
        Next i
        shp.Text = rd()
        Text1(21).Text = rd()
        kchs = rd() : kchr = rd() : hkdj.Checked = rd() : hkdjs.Checked = rd() : Command5.Enabled = rd() : errtg.Checked = rd() : ergr.Checked = rd() : Combo3.Text = rd() : Combo4.Text = rd()
        Frame2.Text = rd()
        For i = 0 To 15
            Option3(i).Checked = rd()
        Next i
        Combo2.Text = rd()
        Option4.Checked = rd()
        Option5.Checked = rd()
        Option4.Visible = rd()
        Option5.Visible = rd()
        shp1.Text = rd()
        krst.Text = rd()
        ksst.Text = rd()
        www.Checked = rd()
        qqq.Checked = rd()
        eee.Checked = rd()
        Text1(25).Text = rd()
        jdhue.Checked = rd()
        kdm.Checked = rd()
        For i = 0 To 4
            rt1(i).Checked = rd()
        Next i
        For i = 0 To 4
            rt1(i).Enabled = rd()
        Next i
        hdurr.Checked = rd()
        dfr.Checked = rd()
        efr.Checked = rd()
        efrf.Checked = rd()
        efrf1.Checked = rd()
        Op6(0).Checked = rd()
        Op6(1).Checked = rd()
        Text1(26).Text = rd()
        Text1(27).Text = rd()
        Text5.Height = rd()
        yth.Enabled = rd()
        bgh.Checked = rd()
        yth.Checked = rd()
        yth.Checked = rd()
        yth.Checked = rd()
        eii.Checked = rd()
        kchp = rd()
        Text2.BackColor = ColorTranslator.FromOle(rd())
        kst3.Text = rd()
        shh.Text = rd()
        ssj1 = rd() : ssj2 = rd() : ssj3 = rd() : sra3 = rd() : sra2 = rd() : sra1 = rd() : spo1 = rd() : spo2 = rd() : spo3 = rd()
        shp1.Enabled = rd()
        ksst.Enabled = rd()
        arz.Enabled = rd()
        arz.Checked = rd()
        rgh.Checked = rd()
        rsh.Checked = rd()
        Command3.Enabled = rd()
        Command5.Enabled = rd()
        Command6.Enabled = rd()
        kst4.Text = rd()
        kst4.Enabled = rd()
        jhy.Text = rd()
        jhy.Enabled = rd()
        podh1.Checked = rd()
        podh1.Enabled = rd()
        podh2.Checked = rd()
        podh2.Enabled = rd()
        Option6.Checked = rd()
        Option6.Visible = rd()
        shp.Enabled = rd()
        krst.Enabled = rd()
        hkdj.Enabled = rd()
        kur.Checked = rd()
        kur.Enabled = rd()
        ktre.Text = rd()
        ktre1.Text = rd()
        t319.Checked = rd()
        kfw = rd()
        Combo1(1).Visible = rd()
        Command1.Visible = rd()
        For i = 1 To 14
            Text7(28).Visible = rd()
        Next i
        rdg(MS1, 0, 2)
        _Toolbar3_Button1.Checked = rd()
        _Toolbar3_Button2.Checked = rd()
        _Toolbar3_Button4.Checked = rd()
        _Toolbar3_Button5.Checked = rd()
        _Toolbar3_Button6.Checked = rd()
        Toolbar3.Items.Item(6).Enabled = rd()
        kmas = rd() : ktip = rd() : ktid = rd()
        Image1.Visible = rd()
        Text10.Text = rd()
        rasch_prolet.Visible = rd()
        cmdrasch(1).Visible = rd()
        Check2(0).CheckState = rd()
        Text14.Text = rd()
        Text16.Text = rd()
        Text10.Visible = rd()
        Text14.Visible = rd()
        Text16.Visible = rd()
        Tb4.Items.Item(3).Visible = rd()
        Tb4.Items.Item(4).Visible = rd()
        stoze = rd()
        For i = 0 To 5
            Option7(i).Checked = rd()
        Next
        rd()
        Text7(33).Text = rd()
        Toolbar3.Items.Item(5).Enabled = rd()
        mnvrprt.Checked = rd()
        Text20.Text = rd() : Text21.Text = rd() : Text22.Text = rd()
        Combo5.Text = rd()
        mksewji.Text = rd()
        rdg(MS1, 3, 3)
        Text100.Text = rd()
        Text140.Text = rd()
        Text160.Text = rd()
        Text100.Visible = rd()
        Text140.Visible = rd()
        Text160.Visible = rd()
        Ch3.CheckState = rd() : Ch4.CheckState = rd()
        mksewji1.Text = rd()
        kprklkf1.Text = rd()
        Text1(28).Text = rd()
        _Text7_34.Text = rd()
        _Text7_35.Text = rd()
        rd()
        Text7(28).Visible = rd()
        cmd2.Visible = rd()
        cmdrasch(0).Visible = rd()
        Text24.Visible = rd()
        Text23.Visible = rd()
        Label17.Visible = rd()
        mn_progib(0).Checked = rd()
        erfref.Checked = rd()
        fdwef.Checked = rd()
        f120.Checked = rd()
        f150.Checked = rd()
        f200.Checked = rd()
        f250.Checked = rd()
        f300.Checked = rd()
        f400.Checked = rd()
        f500.Checked = rd()
        fzad.Checked = rd()
        fzad1.Text = rd()
        fot75.Checked = rd()
        fot50.Checked = rd()
        fot40.Checked = rd()
        fot75.Enabled = rd()
        fot50.Enabled = rd()
        fot40.Enabled = rd()
        hthy(0).Text = rd()
        hthy(0).Enabled = rd()
        hrthdcd.Checked = rd()
        _Text26_0.Visible = rd()
        For i = 1 To 6
            rd()
        Next i
        Command8.Text = rd()

        ' prodav's own Visible records are read past: prodav is hidden (and the main form
        ' disabled) whenever this menu can be used, so the save writes False for them; its
        ' Option1 and Check5 handlers set those controls.
        prodav.Text1(23).Text = rd()
        prodav.Text1(24).Text = rd()
        prodav.Text1(0).Text = rd()
        prodav.Text1(1).Text = rd()
        prodav.Text28.Text = rd()
        prodav.Text29.Text = rd()
        prodav.Text1(22).Text = rd()
        prodav.Option2.Checked = rd()
        prodav.Option3.Checked = rd()
        prodav.Command2.Text = rd()
        prodav.Command1.Text = rd()
        prodav.Option1(0).Checked = rd()
        prodav.Option1(1).Checked = rd()
        prodav.Option1(2).Checked = rd()
        prodav.Text27.Text = rd()
        prodav.Text1(2).Text = rd()
        prodav.Check1.CheckState = rd()
        prodav.Check2.CheckState = rd()
        prodav.Text2.Text = rd()
        prodav.Text3.Text = rd()
        prodav.Text2.BackColor = ColorTranslator.FromOle(rd())
        prodav.Text3.BackColor = ColorTranslator.FromOle(rd())
        rd() : rd()
        prodav.Text5.Text = rd()
        shf55 = rd()
        prodav.Check3.CheckState = rd()
        prodav.Frame12.Enabled = rd()
        prodav.Text9.Text = rd()
        prodav.Option4.Checked = rd()
        prodav.Option5.Checked = rd()
        prodav.Text7.Text = rd()
        prodav.Combo1.Text = rd()
        prodav.Combo4.Text = rd()
        prodav.Text8.Text = rd()
        prodav.Text8.BackColor = ColorTranslator.FromOle(rd())
        prodav.Check4.CheckState = rd()
        prodav.Text10.Text = rd()
        poppod.Text1.Text = rd()
        poppod.Text2.Text = rd()
        poppod.Text3.Text = rd()
        poppod.Text7.Text = rd()
        poppod.Text9.Text = rd()
        poppod.Text1.Enabled = rd()
        poppod.Text2.Enabled = rd()
        poppod.Text7.Enabled = rd()
        poppod.Text9.Enabled = rd()
        poppod.Check1.CheckState = rd()
        For i = 0 To 13
            poppod.Check3(i).CheckState = rd()
        Next
        poppod.Check2.CheckState = rd()
        poppod.Text4.Text = rd()
        pra.Text = rd()
        kur.Text = rd()
        ndm.t1.Text = rd()
        ndm.t2.Text = rd()
        ndm.T6.Text = rd()
        For i = 0 To 5
            ndm.Text5(i).Text = rd()
        Next
        ndm.Text4.Text = rd()
        ndm.t4.Text = rd()
        ndm.Text6.Text = rd() : ndm.Text6.BackColor = ColorTranslator.FromOle(rd())
        ndm.t3.Text = rd()
        ndm.Text1.Text = rd()
        ndm.Text2.Text = rd()
        ndm.Check1.CheckState = rd()
        ndm.Check2.CheckState = rd()
        ndm.MS1.Rows = rd()
        For i = 1 To ndm.MS1.Rows - 1
            ndm.MS1.Row = i
            For k = 0 To 6
                ndm.MS1.Col = k
                ndm.MS1.Text = rd() : ndm.MS1.BackColor = ColorTranslator.FromOle(rd())
            Next
        Next
        ndm._Toolbar1_Button1.Checked = rd()
        ndm._Toolbar1_Button2.Checked = rd()
        ndm._Toolbar1_Button3.Checked = rd()
        ndm._Toolbar1_Button4.Checked = rd()
        ndm._Toolbar1_Button5.Checked = rd()
        ndm._Toolbar1_Button6.Checked = rd()
        ndm._Toolbar1_Button7.Checked = rd()
        ndm.Label2.Enabled = rd()
        For i = 0 To 7
            ndm.Label1(i).Enabled = rd()
        Next
        ndm.t1.Enabled = rd()
        ndm.t2.Enabled = rd()
        ndm.T6.Enabled = rd()
        For i = 0 To 5
            ndm.Text5(i).Enabled = rd()
        Next
        Text1(3).Text = rd()
        Text1(7).Text = rd()
        Text1(3).Visible = rd()
        Text1(7).Visible = rd()
        Text1(8).Visible = rd()
        Text1(9).Visible = rd()
        Text1(10).Visible = rd()
        vnecent_sluch.Checked = rd()
        kprklkf(2).Checked = rd()
        Text1(11).Text = rd()
        rdg(MS4, 0, 2)

        formt.Check1.CheckState = rd()
        formt.Check2.CheckState = rd()
        formt.Check3.CheckState = rd()
        formt.Text1.Text = rd()
        formt.Text2.Text = rd()
        formt.Text3.Text = rd()
        formt.Combo1.SelectedIndex = rd()
        formt.Combo2.SelectedIndex = rd()
        formt.Combo3.SelectedIndex = rd()
        formt.Text6.Text = rd()
        formt.Combo4.SelectedIndex = rd()
        formt.Text5.Text = rd()
        formt.Text7.Text = rd()
        formt.Text9.Text = rd()
        formt.Text10.Text = rd()
        formt.Text11.Text = rd()
        formt.Text12.Text = rd()
        formt.Text13.Text = rd()
        formt.Check6.CheckState = rd()
        formt.Frame14.Enabled = rd()
        formt.Text14.Text = rd()
        formq.Text7.Text = rd()
        formq.Text9.Text = rd()
        formq.Text4.Text = rd()
        formq.Text6.Text = rd()
        formq.Text1.Text = rd()
        formq.Text3.Text = rd()
        formq.Text5.Text = rd()
        formq.Text12.Text = rd()
        formq.Text11.Text = rd()
        formq.Text10.Text = rd()
        formq.Text13.Text = rd()
        formq.Text2.Text = rd()
        formq.Combo1.SelectedIndex = rd()
        formq.Combo3.SelectedIndex = rd()
        formq.Check1.CheckState = rd()
        formq.Check2.CheckState = rd()
        For i = 6 To 12
            st12(0, i) = rd()
            st12(1, i) = rd()
            st12(2, i) = rd()
            Option7(i).Enabled = rd()
            Option7(i).Checked = rd()
        Next
        Toolbar3.Visible = rd()
        Check2(1).CheckState = rd()
        Check2(2).CheckState = rd()
        Check2(3).CheckState = rd()
        Check2(2).Visible = rd()
        Check2(3).Visible = rd()
        Combo6.SelectedIndex = rd()
        For i = 6 To 12
            For k = 0 To 9
                st13(k, i) = rd()
            Next
        Next
        For pp1 = 6 To 12
            rdg(formq.MS1(pp1), 0, 3)
        Next
        For pp1 = 6 To 12
            rdg(formq.MS4(pp1), 0, 2)
        Next
        rdg(MS5, 0, 3)
        MS1.Visible = rd()
        MS4.Visible = rd()
        MS5.Visible = rd()
        For pp1 = 6 To 12
            rdg(formq.MS5(pp1), 0, 3)
        Next
        Check2(4).Visible = rd()
        For i = 1 To 42
            For pp1 = 6 To 12
                st14(i, pp1) = rd()
            Next
        Next
        prodav.Check5.CheckState = rd()
        rd()
        prodav.Check6.CheckState = rd()
        prodav.Text11.Text = rd()
        rd() : rd()
        f_otv.Text1.Text = rd()
        f_otv.Text2.Text = rd()
        f_otv.Text3.Text = rd()
        f_otv.Text4.Text = rd()
        f_otv.Check1.CheckState = rd()
        rd() : rd()
        rdg(MS6, 0, 4)
        For pp1 = 6 To 12
            rdg(formq.MS6(pp1), 0, 4)
        Next
        _Toolbar4_Button1.Checked = rd()
        _Toolbar4_Button2.Checked = rd()
        _Toolbar4_Button3.Checked = rd()
        _Toolbar4_Button4.Checked = rd()
        Label1(1).Text = rd()
        Label1(1).Text = rd()
        Label1(1).Visible = rd()
        Label1(2).Visible = rd()
        Text1(22).Visible = rd()
        Label1(3).Visible = rd()
        Text1(15).Visible = rd()
        Text1(23).Visible = rd()
        Text1(15).Text = rd()
        Text1(23).Text = rd()
        Text1(22).Text = rd()
        hdurr1.Checked = rd()
        stxt_ = rd() : stxt1_ = rd()
        formq.Check3.CheckState = rd()
        formq.Check5.CheckState = rd()
        formq.Text15.Text = rd()
        formq.Text16.Text = rd()
        hthy(2).Text = rd()
        hthy(2).Enabled = rd()
        hthy(4).Text = rd()
        hthy(4).Enabled = rd()
        kprklkf(3).Text = rd()
        kprklkf(4).Text = rd()
        mn_progib(1).Checked = rd()
        ndm.MS1.Col = 7
        For i = 1 To ndm.MS1.Rows - 1
            ndm.MS1.Row = i
            ndm.MS1.Text = rd() : ndm.MS1.BackColor = ColorTranslator.FromOle(rd())
        Next i
        ' sortd and the diameter buttons it shows, as sort_FormClosing pairs them.
        For i = 0 To 13
            sortd(i) = rd()
            Option3(IIf(i < 2, 2 * i, i + 2)).Visible = sortd(i)
        Next i
        m_pr63.Checked = rd()
        pra.Enabled = rd()

        pole.ComboBox1.SelectedIndex = rd()
        pole.ComboBox2.SelectedIndex = rd()
        pole.RadioButton1.Checked = rd()
        pole.RadioButton2.Checked = rd()
        k = rd() : r = rd()
        pole.dg1.RowCount = r
        For i = 0 To k - 1
            For pp1 = 0 To r - 2
                pole.dg1.Item(i, pp1).Value = rd()
            Next
        Next
        k = rd() : r = rd()
        pole.dg2.RowCount = r
        For i = 0 To k - 1
            For pp1 = 0 To r - 2
                pole.dg2.Item(i, pp1).Value = rd()
                If i >= 6 Then pole.dg2.Item(i, pp1).Style.BackColor = ColorTranslator.FromOle(rd())
            Next
        Next
        pole.t4.Text = rd()
        pole.ToolStripDropDownButton1.SelectedIndex = rd()
        pole.CheckBox1.Checked = rd()
        pole.CheckBox2.Checked = rd()
        pole.TextBox1.Text = rd()
        i_pole_combo2_select = rd()
        i_pole_combo3_select = rd()
        i_pole_combo22_select = rd()
        i_pole_combo33_select = rd()
        pole._Text1_2.Text = rd()
        pole._Text1_3.Text = rd()
        pole.TextBox2.Text = rd()
        pole.TextBox3.Text = rd()
        n_podstil_G_srednee = Val(rd())
        pole.CheckBox4.Checked = rd()
        pole.CheckBox5.Checked = rd()
        pole.TextBox4.Text = rd()
        pole.TextBox5.Text = rd()
        CheckBox1.Checked = rd()
        CheckBox1.Visible = rd()
        pole.CheckBox6.Checked = rd()
        kop3 = 0
        FileClose(1)
        On Error GoTo 0

        ' The concrete menu follows kbet as meny checks it, and Command7 shows Command9(13) and
        ' sizes the window by kfw.
        For i = 1 To 17
            m(i).Checked = (i = kbet)
        Next i
        Command9(13).Visible = (kfw = 17925)
        balka_Resize(Me, New System.EventArgs())
        sf = getfileOpen.FileName
        Me.Text = "GIPRO  ЖБК ( " & sf & " )"
        ' The checks of h and b that Text1_TextChanged skips while file 1 is open.
        Text1_TextChanged(Text1(0), New System.EventArgs())
        Text1_TextChanged(Text1(1), New System.EventArgs())
1:
        Exit Sub

2:
        kop3 = 0
        FileClose(1)
        MsgBox("Ошибка открытия файла", MsgBoxStyle.Critical, "Ошибка")
        Exit Sub
3:
        Resume 1
5:
        ' As in the save, an element of Text1 that the form lacks (Text1(4)) is passed over.
        Resume Next
    End Sub

    ''' <summary>
    ''' The next field of file 1 as text; #TRUE#/#FALSE# come back as "True"/"False". Mono's
    ''' Write puts #ERROR 448# for Nothing with no comma before it, so one field can hold several:
    ''' each counts as one empty field.
    ''' </summary>
    Private Function rd() As String
        Dim s As String
        If rdn > 0 Then
            rdn = rdn - 1
            Return ""
        End If
        Input(1, s)
        If s = "#TRUE#" Then Return "True"
        If s = "#FALSE#" Then Return "False"
        If s <> "" And Replace(s, "#ERROR 448#", "") = "" Then
            rdn = Len(s) \ 11 - 1
            Return ""
        End If
        Return s
    End Function

    ''' <summary>
    ''' Reads a grid as mnuSAVE_Click writes it: from column c0 = 0 the row count first, then
    ''' columns c0 to c1 of rows 1 to Rows-1, row by row.
    ''' </summary>
    Private Sub rdg(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal c0 As Short, ByVal c1 As Short)
        Dim i, k As Short
        If c0 = 0 Then g.Rows = rd()
        For i = 1 To g.Rows - 1
            g.Row = i
            For k = c0 To c1
                g.Col = k
                g.Text = rd()
            Next k
        Next i
    End Sub

End Class
End Namespace
