Imports System.Linq
Imports System.Threading.Tasks

' Punching (prodav), torsion (formt), inclined sections for moment
' (formq), NDM (ndm) and anchorage length (bdan), each opened from the main form as a user does,
' with the main form's default concrete (Rb, Rbt in balka.Text1(5/6)) and rebar (Combo2/3/4).
Public Class FormJobTests
    Private ReadOnly b As TALDELIX.balka

    Public Sub New()
        Program.Start()
        WaitFor(Function() My.MyProject.Forms.balka.Frame5.Enabled, 90)
        b = Ui(Function() My.MyProject.Forms.balka)
    End Sub

    ' prodav opened by the "Расчет на продавливание" button with an interior 0.25 x 0.25 m column,
    ' h = 0.2 m, no moments, no G, no bars.
    Private Function Punching(n As String) As TALDELIX.prodav
        Dim p = Ui(Function() My.MyProject.Forms.prodav)
        Ui(Sub()
               My.MyProject.Forms.f_otv.Check1.Checked = False
               b._Command9_0.PerformClick()
               p._Option1_0.Checked = True : p.Check5.Checked = False : p.Check3.Checked = False : p.Option4.Checked = True
               p.Text1(23).Text = "0.25" : p.Text1(24).Text = "0.25" : p.Text1(22).Text = "0.2" : p.Text1(2).Text = "0"
               p.Text1(0).Text = "0" : p.Text1(1).Text = "0"
               p.Text27.Text = n : p.Text28.Text = "0" : p.Text29.Text = "0"
           End Sub)
        Return p
    End Function

    ' N <= Rbt*u*h with u = 2(A + B + 2h) = 1.8 m. An opening 200 x 200 mm whose centre is
    ' 400 mm off the column axis (f_otv, button Command7) takes from u the part of the contour
    ' side x = (A + h)/2 = 225 mm between the rays to its near corners (300, +-100): 150 mm.
    <Fact>
    Public Sub PunchingInteriorColumnWithAndWithoutSlabOpening()
        Dim rbt = Ui(Function() Val(b.Text1(6).Text)) * 10
        Dim p = Punching("20")
        Dim f = Ui(Function() My.MyProject.Forms.f_otv)
        Try
            Ui(Sub() p._cmdrasch_1.PerformClick())
            Assert.Equal(20 / (rbt * 0.2 * 1.8), Val(Ui(Function() p.Text2.Text)), 3)
            Ui(Sub()
                   p.Command7.PerformClick()
                   f.Check1.Checked = True : f.Text1.Text = "400" : f.Text2.Text = "0" : f.Text3.Text = "200" : f.Text4.Text = "200"
                   f.Command1.PerformClick()
                   p._cmdrasch_1.PerformClick()
               End Sub)
            Assert.Contains("u' = 150мм", Ui(Function() p.R1.Text))
            Assert.Equal(20 / (rbt * 0.2 * 1.65), Val(Ui(Function() p.Text2.Text)), 3)
        Finally
            Ui(Sub()
                   f.Check1.Checked = False
                   p.Close()
               End Sub)
        End Try
    End Sub

    ' The checks cmdrasch_Click makes before it calculates.
    <Fact>
    Public Sub PunchingRefusesWrongInput()
        Dim p = Punching("20")
        Dim f = Ui(Function() My.MyProject.Forms.f_otv)
        Dim click = Function() As String
                        Dim n = Said.Count
                        Ui(Sub() p._cmdrasch_1.PerformClick())
                        Return Said(n)
                    End Function
        Try
            Ui(Sub() p.Text1(23).Text = "0.4")
            Assert.Equal("В деморежиме размеры А и В не должны превышать 300мм.", click())
            Ui(Sub()
                   p.Text1(23).Text = "0.25"
                   p.Text27.Text = ""
               End Sub)
            Assert.Equal("Задайте все исходные данные.", click())
            Ui(Sub()
                   p.Text27.Text = "1"
                   p.Text1(2).Text = "50"
               End Sub)
            Assert.Equal("Значение N с учетом давления G меньше нуля.", click())
            Ui(Sub()
                   p.Text1(2).Text = "0"
                   p.Check5.Checked = True
                   p.Check3.Checked = True
               End Sub)
            Assert.Equal("Для круглой колонны используйте крестообразное армирование.", click())
            Ui(Sub()
                   p.Check5.Checked = False
                   p.Combo1.Text = "8"
                   p.Text9.Text = "100"
               End Sub)
            Assert.Equal("Внимание! Превышен МАХ допустимый шаг арматуры - более h/3.", click())
            ' An empty step (b) is refused too: the bar layout's loops never end on it.
            Ui(Sub()
                   p.Text9.Text = "50"
                   p.Text7.Text = ""
               End Sub)
            Assert.Equal("Задайте шаг поперечной арматуры.", click())
            Ui(Sub()
                   p.Text7.Text = "100"
                   p.Check3.Checked = False
                   f.Check1.Checked = True
                   f.Text1.Text = "200"
                   f.Text2.Text = "0"
                   f.Text3.Text = "100"
                   f.Text4.Text = "100"
               End Sub)
            Assert.Equal("Заданное отверстие совпадает или находится внутри контура продавливания.", click())
            ' A round column (D = 0.25, contour radius 225 mm) and an opening across its axis whose
            ' near edge lies 220 mm off.
            Ui(Sub()
                   p.Check5.Checked = True
                   f.Text1.Text = "0" : f.Text2.Text = "270" : f.Text3.Text = "200" : f.Text4.Text = "100"
               End Sub)
            Assert.Equal("Заданное отверстие совпадает или находится внутри контура продавливания.", click())
            Ui(Sub() p.Text28.Text = "1")
            Assert.Equal("Учет отверстия в плите при наличии моментов в программе не реализован.", click())
            ' Cross reinforcement is refused with a moment along B (Text29) alone.
            Ui(Sub()
                   p.Text28.Text = "0" : p.Text29.Text = "1"
               End Sub)
            Dim n6 = Said.Count
            Ui(Sub() p.Check6.CheckState = CheckState.Checked)
            Assert.Contains("Расчет при крестообразном армировании при наличии моментов не реализован.", Said.Skip(n6))
            Assert.Equal(CheckState.Unchecked, Ui(Function() p.Check6.CheckState))
        Finally
            Ui(Sub()
                   f.Check1.Checked = False
                   p.Check6.CheckState = CheckState.Unchecked
                   p.Text28.Text = "0"
                   p.Text29.Text = "0"
                   p.Close()
               End Sub)
        End Try
    End Sub

    ' Corner case, selection mode, A1 > B1: the program offers to turn the scheme by 90 degrees and
    ' swaps A/B, A1/B1, Ma/Mb and the bar steps along A and B (Text9/Text7).
    <Fact>
    Public Sub PunchingCornerSelectionTurnsSchemeWhenA1ExceedsB1()
        Dim p = Punching("20")
        Try
            Ui(Sub()
                   p._Option1_2.Checked = True : p.Check3.Checked = True : p.Option5.Checked = True
                   p.Text1(23).Text = "0.25" : p.Text1(24).Text = "0.2" : p.Text1(0).Text = "0.5" : p.Text1(1).Text = "0.1"
                   p.Text28.Text = "1" : p.Text29.Text = "2" : p.Text9.Text = "60" : p.Text7.Text = "50"
               End Sub)
            Reply(DialogResult.OK)
            Reply(DialogResult.Yes)
            Ui(Sub() p._cmdrasch_1.PerformClick())
            Assert.Equal("Разворот выполнен.", Said.Last())
            Assert.Equal("0.2|0.25|0.1|0.5|2|1|50|60", Ui(Function() String.Join("|", p.Text1(23).Text, p.Text1(24).Text, p.Text1(0).Text, p.Text1(1).Text, p.Text28.Text, p.Text29.Text, p.Text9.Text, p.Text7.Text)))
        Finally
            Ui(Sub()
                   p.Check3.Checked = False
                   p.Option4.Checked = True
                   p.Text28.Text = "0"
                   p.Text29.Text = "0"
                   p.Close()
               End Sub)
        End Try
    End Sub

    ' Automatic selection of the punching bars (Option5 "Подбор", pod333): the poppod dialog limits
    ' the search to d8/d10 with equal steps a = b; the chosen layout is applied and then passes.
    <Fact>
    Public Sub PunchingSelectsBarsThatPass()
        Dim p = Punching("35")
        Dim pp = Ui(Function() My.MyProject.Forms.poppod)
        Try
            Ui(Sub()
                   p.Check3.Checked = True
                   p.Option5.Checked = True
               End Sub)
            Dim n = Said.Count
            Reply(DialogResult.Yes)
            Dim run = Task.Run(Sub() Ui(Sub() p._cmdrasch_1.PerformClick()))
            WaitFor(Function() pp.Visible, 30)
            Ui(Sub()
                   For k As Short = 0 To 13
                       pp.Check3(k).Checked = (k = 1 Or k = 2)
                   Next
                   pp.Check1.Checked = False : pp.Check2.Checked = True
                   pp.Command1.PerformClick()
               End Sub)
            Assert.True(run.Wait(300000))
            Assert.Contains("подобрано успешно", Said(n))
            Assert.True(Val(Ui(Function() p.Text2.Text)) > 1)
            Assert.InRange(Val(Ui(Function() p.Text3.Text)), 0.01, 1)
            Assert.Contains("Шаг (а): " & Ui(Function() p.Text9.Text), Said(n))
        Finally
            Ui(Sub()
                   p.Check3.Checked = False
                   p.Option4.Checked = True
                   p.Close()
               End Sub)
        End Try
    End Sub

    ' formq opened by "Расчет по наклонным сечениям на момент" with the loads given in its own
    ' fields: 2 bars d16 with Ls = 200 mm, stirrups 2 d8 at 150 mm, h0 = 270 mm, L = 3000 mm.
    Private Function Inclined(q As String) As TALDELIX.formq
        Dim f = Ui(Function() My.MyProject.Forms.formq)
        Ui(Sub()
               b._Command9_9.PerformClick()
               f.Check1.Checked = False : f.Check2.Checked = False : f.Check3.Checked = True : f.Check5.Checked = True : f.Check4.Checked = False
               f.Text2.Text = q : f.Text10.Text = "1" : f.Text13.Text = "1" : f.Text12.Text = "0" : f.Text11.Text = "0"
               f.Text4.Text = "270" : f.Text9.Text = "3000" : f.Text7.Text = "200" : f.Text6.Text = "0"
               f.Combo1.SelectedIndex = 7 : f.Text1.Text = "2" : f.Combo3.SelectedIndex = 2 : f.Text5.Text = "2" : f.Text3.Text = "150"
           End Sub)
        Return f
    End Function

    ' Formulas 8.63/8.64 of СП 63: M = Q(L/3 + C) - qC^2/2 with C = 2h0 against Ms + Msw,
    ' Ms = 0.9 h0 Rs As Ls/L0,an = 0.9 h0 Rbond Us Ls (Rbond = 2.5 Rbt, Us = 2 pi d), and
    ' Msw = 0.5 qsw C^2 with qsw = Rsw Asw/s.
    <Fact>
    Public Sub InclinedSectionForMomentMatchesHandCheck()
        Dim rbt = Ui(Function() Val(b.Text1(6).Text)) * 10
        Dim rsw = Ui(Function() Val(b.Combo4.Text)) * 10
        Dim f = Inclined("3")
        Try
            Ui(Sub() f.Command5.PerformClick())
            Dim c = 0.54
            Dim ms = 0.9 * 0.27 * 2.5 * rbt * (2 * 3.1415 * 0.016) * 0.2
            Dim msw = 0.5 * rsw * 2 * 0.503 / 10000 / 0.15 * c * c
            Assert.Equal(Format((3 * (1 + c) - c * c / 2) / (ms + msw), "0.00"), Ui(Function() f.Text8(1).Text))
        Finally
            Ui(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub InclinedSectionRefusesWrongInput()
        Dim f = Inclined("-1")
        Dim click = Function() As String
                        Dim n = Said.Count
                        Ui(Sub() f.Command5.PerformClick())
                        Return Said(n)
                    End Function
        Try
            Assert.Equal("Опорная реакция имеет отрицательное значение.", click())
            Ui(Sub() f.Text7.Text = "3000")
            Assert.Equal("Не выполняется условие  L>Ls.", click())
            Ui(Sub() f.Combo1.SelectedIndex = -1)
            Assert.Equal("Для выполнения расчета выберите диаметр стержней продольной арматуры.", click())
        Finally
            Ui(Sub() f.Close())
        End Try
    End Sub

    ' ndm opened by "НДМ" with a rectangle t1 x t2 (mm) and the bars of the main form's rebar.
    Private Function Ndm(h As String, n As String) As TALDELIX.ndm
        Dim f = Ui(Function() My.MyProject.Forms.ndm)
        Ui(Sub()
               b._Command9_1.PerformClick()
               If Not f._Toolbar1_Button1.Checked Then f._Toolbar1_Button1.PerformClick()
               f.t1.Text = h : f.t2.Text = h : f.t3.Text = n : f.Text1.Text = "0" : f.Text2.Text = "0"
               f.Check1.Checked = False : f.Check2.Checked = False : f.Chk3.Checked = False
               f.MS1.Rows = 1 : f.MS1.Rows = 2
           End Sub)
        Return f
    End Function

    ' 300 x 300 mm, four bars d20 (two vertical rows at X = -+100 mm, 50 mm from the
    ' faces) under N = 100 t alone: Nult = Rb A + Rsc As (K = N/Nult, found by bisection and shown
    ' to 3 places, so within 0.002). An empty answer to the d, Rs, Rsc and Es,ult column labels
    ' keeps the columns. The same section handed in Text9 as Form5 does (flags, load-set count,
    ' h, b, N, Mx, My, Rb, Rbt, class, bar count, X Y d Rs Rsc a bar) after a "|!" string, with
    ' a count of 0, gives back "K|Km|!".
    <Fact>
    Public Sub NdmAxialCompressionMatchesRbARscAs()
        Dim rb = Ui(Function() Val(b.Text1(5).Text))
        Dim rsc = Ui(Function() Val(b.Combo3.Text))
        Dim f = Ndm("300", "100")
        Dim ndm0 = TALDELIX.Module1.i_ndm
        Try
            For Each x In {"-100", "100"}
                For Each a In {x, "2", "20", "50"}
                    Reply(a)
                Next
                Ui(Sub() f.Command2.PerformClick())
            Next
            Dim cells = Function() Ui(Function()
                                          Dim t As New List(Of String)
                                          For r = 1 To 4
                                              For Each c In {3, 5, 6, 7}
                                                  f.MS1.Row = r : f.MS1.Col = c : t.Add(f.MS1.Text)
                                              Next
                                          Next
                                          Return String.Join(";", t)
                                      End Function)
            Dim before = cells()
            Dim onClick = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            For Each l In {f.Label25, f.Label23, f.Label22, f.Label24}
                Reply("")
                Ui(Sub() onClick.Invoke(l, {EventArgs.Empty}))
            Next
            Assert.Equal(before, cells())
            Ui(Sub() f.Command1.PerformClick())
            Dim k = 100000 / (rb * 900 + rsc * 4 * Math.PI)
            Assert.InRange(Val(Ui(Function() f.Text6.Text)), k - 0.002, k + 0.002)

            Dim rs = Ui(Function() Val(b.Combo2.Text))
            Dim cls = Ui(Function() Enumerable.Range(1, 16).FirstOrDefault(Function(n) b.m(CShort(n)).Checked))
            Dim sec = Ui(Function() "-1|0|0|0|0|300|300|100|0|0|" & b.Text1(5).Text & "|" & b.Text1(6).Text & "|" & cls & "|4|")
            For Each xy In {"-100|-100", "-100|100", "100|-100", "100|100"}
                sec &= xy & "|20|" & rs & "|" & rsc & "|"
            Next
            Ui(Sub() f.Text9.Text = "0.5|0.5|!")
            Ui(Sub() f.Text9.Text = sec)
            Dim got = Ui(Function() f.Text9.Text)
            Assert.EndsWith("|!", got)
            Assert.InRange(Val(got), k - 0.002, k + 0.002)
        Finally
            TALDELIX.Module1.i_ndm = ndm0
            Ui(Sub() f.Close())
        End Try
    End Sub

    ' The demo cap on the section and a section that fails: plain concrete under N > Rb A.
    <Fact>
    Public Sub NdmDemoCapAndOverloadedSection()
        Dim rb = Ui(Function() Val(b.Text1(5).Text))
        Dim f = Ndm("300", "80")
        Try
            Dim n = Said.Count
            Ui(Sub() f.t1.Text = "400")
            Assert.Equal("В демо режиме размер сечения не более 300мм.", Said(n))
            Assert.Equal("300", Ui(Function() f.t1.Text))
            Ui(Sub() f.Command1.PerformClick())
            Dim k = 80000 / (rb * 900)
            Assert.InRange(Val(Ui(Function() f.Text6.Text)), k - 0.002, k + 0.002)
            Assert.Equal(&HFF, Ui(Function() System.Drawing.ColorTranslator.ToOle(f.Text6.BackColor)))
        Finally
            Ui(Sub() f.Close())
        End Try
    End Sub

    ' bdan opened by Расчет -> "Расчет базовой длины анкеровки", Auto N1; L0,an = Rs As/(N1 Rbt Us)
    ' = Rs d/(4 N1 Rbt), shown after each change.
    Private Function Anchorage(concrete As Short, grade As Short, d As Short) As String
        Dim f = Ui(Function() My.MyProject.Forms.bdan)
        Return Ui(Function()
                      b.bzda.PerformClick()
                      f.Check1.Checked = True
                      f.Combo1.SelectedIndex = concrete
                      f.Combo5.SelectedIndex = grade
                      f.Combo4.SelectedIndex = d
                      Return f.Label1.Text
                  End Function)
    End Function

    ' B25 (Rbt 10.7), A-III 3750, d25, N1 = 2.5: 3750 * 2.5 / (4 * 2.5 * 10.7) = 87.6 cm.
    <Fact>
    Public Sub AnchorageLengthMatchesHandCheck()
        Try
            Assert.Equal("L0,ан = 876 мм (35d)", Anchorage(8, 8, 9))
        Finally
            Ui(Sub() My.MyProject.Forms.bdan.Close())
        End Try
    End Sub

    ' d > 32 takes 0.9; Auto takes N1 = 1.5 for A240 and for composite bars; "Задать" lets Rbt be
    ' typed, with a comma; no Rbt gives 0.
    <Fact>
    Public Sub AnchorageLengthRules()
        Dim f = Ui(Function() My.MyProject.Forms.bdan)
        Try
            Assert.Equal("L0,ан = 1402 мм (38.9d)", Anchorage(8, 8, 12))
            Assert.Equal("L0,ан = 833 мм (33.3d)", Anchorage(8, 0, 9))
            Assert.Equal("L0,ан = 953 мм (38.1d)", Anchorage(8, 18, 9))
            Ui(Sub()
                   f.Combo1.SelectedIndex = 16
                   f.Text2(25).Text = "5,35"
               End Sub)
            Assert.Equal("5.35|L0,ан = 1906 мм (76.2d)", Ui(Function() f.Text2(25).Text & "|" & f.Label1.Text))
            Ui(Sub() f.Text2(25).Text = "")
            Assert.Equal("L0,ан = 0", Ui(Function() f.Label1.Text))
        Finally
            Ui(Sub() f.Close())
        End Try
    End Sub

    ' Two spans of 4 m (Form5_pr) with q = 1 t/m and a torque t = 1 tm/m on span 1 only. formt
    ' opens in place of the main form for span 1 alone, section 0.3 x 0.2 m, 2d16 top and bottom,
    ' stirrups d12 (2 legs) at 50 mm. Hand calculation in t and m: T <= 0.1*Rb*b*b*h; a side face
    ' (b and h swapped, 0.5 <= qsw1*h/Ns1 <= 1.5) governs T0 = 2*0.9*h0*Sqr(Ns1*qsw1*δ*h), δ =
    ' h/(2b + h), h0 = b - a; T/(0.1*Rb*b*b*h) + Q/(0.3*Rb*b*h0). Along the span the largest T is
    ' t*L/2 at the supports; after the scan Check6 ticked and unticked shows the diagrams again. The
    ' report only with "Отчет"; no stirrups is refused.
    <Fact>
    Public Sub TorsionChecksTheSpanWithTorqueAndReports()
        Dim t = Ui(Function() My.MyProject.Forms.formt)
        Dim r = Ui(Function() My.MyProject.Forms.Form3)
        Try
            Ui(Sub()
                   If Not b.rasch_prolet.Visible Then b.Command7.PerformClick()
                   b.Text1(2).Text = "4"
                   b.Combo6.SelectedIndex = 1
                   b.Text1(0).Text = "0.3"
                   b.Text1(1).Text = "0.2"
                   b.Command9(13).PerformClick()
                   My.MyProject.Forms.Form5_pr.Text1(7).Text = "4"
                   My.MyProject.Forms.Form5_pr.Text1(8).Text = "4"
                   My.MyProject.Forms.Form5_pr.Command1.PerformClick()
               End Sub)
            WaitFor(Function() b.Enabled AndAlso Not b.Timer12(2).Enabled, 10)
            Dim n = Said.Count
            Ui(Sub()
                   b.Option7(8).Checked = True
                   b.Text1(11).Text = "0"
                   b.Option7(7).Checked = True
                   b.Text10.Text = "1"
                   b.Text1(11).Text = "1"
                   b._Command9_4.PerformClick()
                   t.Text1.Text = "2" : t.Text2.Text = "2" : t.Combo1.SelectedIndex = 7 : t.Combo2.SelectedIndex = 7
                   t.Text5.Text = "2" : t.Combo3.SelectedIndex = 5 : t.Text3.Text = "50"
                   t.Check6.Checked = True
                   t.Text13.Text = "1" : t.Text12.Text = "1" : t.Text11.Text = "2"
               End Sub)
            Assert.Equal("True False True False True", Ui(Function() String.Join(" ", t.Visible, b.Visible, t.Option7(7).Enabled, t.Option7(8).Enabled, t.P1.Image IsNot Nothing)))
            Dim rb = Ui(Function() Val(b.Text1(5).Text)) * 10
            Dim ns1 = Ui(Function() Val(b.Combo2.Text)) * 10 * 4.02 / 10000
            Dim qsw1 = Ui(Function() Val(b.Combo4.Text)) * 10 * 1.131 / 10000 / 0.05
            Dim k = Function(i As Integer) Val(Ui(Function() t.Text8(i).Text))
            Ui(Sub() t.Command5.PerformClick())
            Assert.Equal(1 / (0.1 * rb * 0.2 * 0.2 * 0.3), k(1), 2)
            Assert.Equal(1 / (1.8 * 0.15 * Math.Sqrt(ns1 * qsw1 * 0.3 / 0.7 * 0.3)), k(0), 2)
            Assert.Equal(1 / (0.1 * rb * 0.2 * 0.2 * 0.3) + 2 / (0.3 * rb * 0.2 * 0.25), k(4), 2)
            Assert.Equal("Red Lime", Ui(Function() t.Text8(1).BackColor.Name & " " & t.Text8(0).BackColor.Name))
            Assert.False(Ui(Function() r.Visible))
            Ui(Sub()
                   t.Check6.Checked = False
                   t.Check4.Checked = True
                   t.Command5.PerformClick()
                   t.Check6.Checked = True
                   t.Check6.Checked = False
               End Sub)
            Assert.True(Ui(Function() t.p3.Image IsNot Nothing And t.p4.Image IsNot Nothing))
            Assert.Equal(2 / (0.1 * rb * 0.2 * 0.2 * 0.3), k(1), 2)
            Assert.True(Ui(Function() r.Visible))
            Assert.Contains("T <= 0.1*Rb*b*b*h = " & Format(0.1 * rb * 0.2 * 0.2 * 0.3, "0.0###") & "тм", Ui(Function() r.R1.Text))
            Assert.Equal(n, Said.Count)
            Ui(Sub()
                   t.Text5.Text = "0"
                   t.Command5.PerformClick()
               End Sub)
            Assert.Equal("Для выполнения расчета задайте количество и диаметр хомутов.", Said(n))
            Assert.Equal("--- --- --- --- ---", Ui(Function() String.Join(" ", Enumerable.Range(0, 5).Select(Function(i) t.Text8(i).Text))))
        Finally
            ' Closing formt starts balka's Timer14 (1 ms), which redraws the scheme: it runs before
            ' the way back to forces mode, as it does for a user.
            Ui(Sub()
                   r.Close()
                   t.Close()
               End Sub)
            WaitFor(Function() Not b.Timer14.Enabled, 10)
            Ui(Sub()
                   b.Text1(11).Text = "0"
                   b.Combo6.SelectedIndex = 0
                   If b.rasch_prolet.Visible Then b.Command7.PerformClick()
               End Sub)
        End Try
        Assert.True(Ui(Function() b.Visible))
    End Sub

    <Fact>
    Public Sub TorsionNeedsTorquesAndARectangle()
        Dim n = Said.Count
        Ui(Sub()
               b._Command9_4.PerformClick()
               b._Toolbar4_Button2.PerformClick()
               b._Command9_4.PerformClick()
               b._Toolbar4_Button1.PerformClick()
           End Sub)
        Assert.Equal("Не заданы крутящие моменты на схеме.", Said(n))
        Assert.Contains("Недоступно для непрямоугольных сечений.", Said.Skip(n + 1))
        Assert.True(Ui(Function() b._Toolbar4_Button1.Checked))
    End Sub
End Class
