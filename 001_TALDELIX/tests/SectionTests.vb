Imports System.Drawing
Imports System.Linq
Imports System.Reflection
Imports TALDELIX

' Jobs of the main form in forces mode: one section for given M, Q, N (button "Расчет"), section
' selection, calculations by percentage and equivalent reinforcement, reinforcement options,
' cracks, fire resistance, materials. Hand checks use the program's units: kg/cm2, kg*cm, cm
' (h and b are typed in m), B15 with yb = 0.9: Rb = 8.5 MPa * 0.9 = 78.01 kg/cm2, Rs = 3750.
Public Class SectionTests
    Private ReadOnly f As balka

    Public Sub New()
        Program.Start()
        WaitFor(Function() My.MyProject.Forms.balka.Frame5.Enabled, 90)
        f = Ui(Function() My.MyProject.Forms.balka)
        ' As a user's first click on it: the main form's first Activated sets the forces mode and
        ' lets its input handlers run (IsInitializing). Mono under Xvfb does not always raise it.
        Dim init = GetType(balka).GetField("IsInitializing", BindingFlags.NonPublic Or BindingFlags.Instance)
        Ui(Sub()
               If Not CBool(init.GetValue(f)) Then GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
           End Sub)
    End Sub

    ' The inputs every test starts from: forces mode, design of the bottom bars, B15, beam,
    ' h = 0.3, b = 0.2 m, a = a' = 5 cm, M = 300000 kg*cm, Q = 3 kg, q = 2 kg/m, no N.
    Private Sub Base()
        If f.rasch_prolet.Visible Then f.Command7.PerformClick()
        ' The M, Q, N inputs come back with the forces mode (Command7 toggles them through ktr).
        If Not f.Text1(17).Visible Then f.Command7.PerformClick() : f.Command7.PerformClick()
        f.Text1(8).Text = "" : f.Text1(10).Text = "" : f.Text1(20).Text = "5" : f.Text1(25).Text = "5" : f.Text1(2).Text = "2"
        f.Text1(0).Text = "0.3" : f.Text1(1).Text = "0.2" : f.Text1(17).Text = "300000" : f.Text1(16).Text = "3"
        f.Text1(26).Text = "1000" : f.Text1(27).Text = "2" : f.Text1(28).Text = "1"
        If Not f.dfr.Checked Then f.dfr.PerformClick()
        If Not f.efr.Checked Then f.efr.PerformClick()
        If Not f.mnvrprt.Checked Then f.mnvrprt.PerformClick()
        If Not f.mn_progib(0).Checked Then f.mn_progib(0).PerformClick()
        If f.mn_progib(1).Checked Then f.mn_progib(1).PerformClick()
        f.Command3.PerformClick()
        f.ergr.PerformClick()
        If Not f.efrf.Checked Then f.efrf.PerformClick()
        If f.hkdj.Checked Then f.hkdj.PerformClick()
        If Val(f.krst.Text) <> 0 Then Reply("0") : f.krst.PerformClick()
        If Val(f.kur.Text) <> 0.9 Then Reply("0.9") : f.kur.PerformClick()
        f.m(7).PerformClick()
        Do While f.Command4.Text <> "Балка" : f.Command4.PerformClick() : Loop
        Do While Val(f.Command8.Text) <> 6 : f.Command8.PerformClick() : Loop
        f.Op6(1).Checked = True
        Said.Clear()
    End Sub

    ' A user's click on a calculation button: its MouseDown arms the fire check (iogne = -1).
    Private Sub Press(b As Button)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
        b.PerformClick()
    End Sub

    ' Line i of a result column (Text3 counts, Text4 spacings, Text6 %): i is the Option3 index
    ' of the diameter (7 = 16 mm, 9 = 20 mm).
    Private Shared Function Row(t As TextBox, i As Integer) As String
        Return t.Text.Split({vbCrLf}, StringSplitOptions.None)(i).Trim()
    End Function

    <Fact>
    Public Sub SectionForGivenForcesGivesBarsAndShearCheck()
        Dim r = Ui(Function()
                       Base()
                       Press(f.cmdrasch(1))
                       Dim t = {f.Text5.Text, f.Text8(0).Text, Row(f.Text3, 7), Row(f.Text4, 7), f.Text8(3).Text}
                       f.Text1(16).Text = "10000"
                       Press(f.cmdrasch(1))
                       t = t.Concat({f.Text5.Text, f.Text8(3).Text, f.Text8(3).BackColor.ToArgb().ToString()}).ToArray()
                       f.Text1(8).Text = "21" : f.Text1(17).Text = "100000" : f.Text1(16).Text = "3000" : f.Text1(27).Text = "3000"
                       Press(f.cmdrasch(1))
                       t = t.Concat({f.Text5.Text, f.Text8(3).Text}).ToArray()
                       f.Text1(27).Text = "2500"
                       Press(f.cmdrasch(1))
                       Return t.Concat({f.Text5.Text}).ToArray()
                   End Function)
        ' am = M/(Rb b h0^2) = 0.30765, As = Rb b h0 (1 - sqrt(1 - 2 am))/Rs = 3.9500, rounded up.
        Assert.Contains("Требуемая площадь (растянутая), cм2: 3.951", r(0))
        ' The 16 mm row: 3 bars at (200 - 2*50)/2 = 50 mm, 6.03 cm2; x = Rs As/(Rb b) = 14.49 cm, x/h0 = 0.5797.
        Assert.Equal({"3", "50"}, {r(2), r(3)})
        Assert.Contains("Фактическая площадь (растянутая), cм2: 6.03", r(0))
        Assert.Contains("Относительная высота сжатой зоны Е:0.5797", r(0))
        ' xiR = 0.8/(1 + (Rs/Es)/0.0035) = 0.5245, aR = 0.3869, Mu = aR Rb b h0^2 = 377309.
        Assert.Contains("высота сжатой зоны Еr: 0.5245", r(0))
        Assert.Contains("M <= Ar*Rb*h0*h0*b=377309.", r(0))
        Assert.Equal("Mа:0.80", r(1))
        ' Shear without stirrups, C = 3 h0 = 75 cm: 1.5 Rbt b h0^2/C + C q = 1720 + 1.5.
        Assert.Contains("Qmax <= 1.5*Rbt*b*h0*h0/C+C*q+Pc = 1721.5кг", r(0))
        Assert.Contains("Поперечное армирование по расчету не требуется", r(0))
        Assert.Equal("Qb:0.00", r(4))
        ' Q = 10000 kg is above 2.5 Rbt b h0 = 2.5 * 6.88 * 20 * 25 = 8600 kg: 10000/8600 = 1.16, red.
        Assert.Contains("Qmax >= 2.5*Rbt*b*h0=8600.0кг", r(5))
        Assert.Equal("Qb:1.16", r(6))
        Assert.Equal(Color.Red.ToArgb().ToString(), r(7))
        ' N = 21 t: Gср = N/(b h - As + As Es/Eb/Vb) = 29.33 kg/cm2 lies between 0.25 Rb and 0.5 Rb, so
        ' фn = 1.25. q = 30 kg/cm > Rbt b фn/6 = 28.67: the least of 1.5 Rbt b h0^2 фn/C + C q over C is
        ' sqrt(6 Rbt b h0^2 q фn) = sqrt(6 * 6.88 * 20 * 625 * 30 * 1.25) = 4398.9 kg, 3000/4398.9 = 0.68.
        Assert.Contains("Qmax <= корень(6*Rbt*b*h0*h0*q*фn) = 4398.9кг", r(8))
        Assert.Equal("Qb:0.68", r(9))
        ' q = 25 kg/cm <= Rbt b фn/6: that least C is beyond 3 h0 = 75 cm, so C = 75: 2150 + 1875 = 4025 kg.
        Assert.Contains("Qmax <= 1.5*Rbt*b*h0*h0*фn/C+C*q+Pc = 4025.0кг", r(10))
    End Sub

    <Fact>
    Public Sub EccentricCompressionAndItsRefusals()
        Dim r = Ui(Function()
                       Base()
                       f.Text1(8).Text = "10" : f.Text1(17).Text = "100000"
                       Press(f.cmdrasch(1))
                       Dim t = {f.Text5.Text, f.Text8(4).Text, f.Text8(4).BackColor.ToArgb().ToString()}
                       f.Text1(8).Text = "-5"
                       Press(f.cmdrasch(1))
                       ' Cleared N after a refused one: a plain bending run again.
                       f.Text1(8).Text = "" : f.Text1(17).Text = "300000"
                       Press(f.cmdrasch(1))
                       Return t.Concat({f.Text5.Text}).ToArray()
                   End Function)
        ' N = 10 t, e0 = M/N = 10 cm, ea = max(h/30, L/600, 1 cm) = 1 cm; l0/h = 200/30 > 4, so
        ' Mr = N e/(1 - N/Ncr) = 10000 * 11/(1 - 10000/385378) = 112930.
        Assert.Contains("Суммарный эксцентриситет e = ea+e0 = 11.0см", r(0))
        Assert.Contains("Ncr = 385378кг", r(0))
        Assert.Contains("Mr(расчетный) = 112930кг*см", r(0))
        Assert.StartsWith("N:0.", r(1))
        Assert.Equal(Color.Lime.ToArgb().ToString(), r(2))
        Assert.Contains("При N < 0 разрешите установку сжатой (менее растянутой) арматуры.", Said)
        Assert.Contains("Требуемая площадь (растянутая), cм2: 3.951", r(3))
    End Sub

    <Fact>
    Public Sub SectionSelectionFindsLeastHeight()
        Dim r = Ui(Function()
                       Base()
                       f.xxx1.PerformClick()
                       Try
                           f.cmdrasch(0).PerformClick()
                           Dim t = {f.Text1(0).Text, f.Text1(1).Text, f.Text5.Text}
                           f.xxx0.PerformClick()
                           f.cmdrasch(0).PerformClick()
                           f.xxx0.PerformClick()
                           Return t
                       Finally
                           f.xxx1.PerformClick()
                       End Try
                   End Function)
        ' b fixed at 20 cm: M <= aR Rb b h0^2 needs h0 >= 22.3 cm, so h = 28 cm (27 cm fails).
        Assert.Equal({"0.280", "0.200"}, {r(0), r(1)})
        Assert.Contains("Прочность сечения обеспечена", r(2))
        Assert.Contains("Высота сечения и ширина пользователем зафиксированы - подбор потерял свой смысл!", Said)
    End Sub

    <Fact>
    Public Sub CalculationByReinforcementPercentage()
        Dim r = Ui(Function()
                       Base()
                       f.rtee.PerformClick()
                       f.m_pr63.PerformClick()
                       Try
                           Reply("1") : f.pra.PerformClick()
                           f.rtee.PerformClick()
                           Return {f.Text5.Text, Row(f.Text3, 7), Row(f.Text4, 7), Row(f.Text6, 1), f.Label11.Text}
                       Finally
                           f.m_pr63.PerformClick()
                       End Try
                   End Function)
        Assert.Contains("Отключите учет % армирования по СП63 и задайте процент армирования !", Said)
        ' 1 % of 30 x 20 cm = 6 cm2; 16 mm: Fix(6/2.01) + 1 = 3 bars, (20 - 2*5) cm / 2 gaps = 50 mm,
        ' 3 * 2.01/(20 * 30) = 1.005 % (Text6 lists only the usable rows: 14 mm, then 16 mm).
        Assert.Contains("Требуемая площадь армирования, см2 - 6.00", r(0))
        Assert.Equal({"3", "50", "1.005", " % армир"}, r.Skip(1).ToArray())
    End Sub

    <Fact>
    Public Sub EquivalentReinforcementOfGivenBars()
        Dim r = Ui(Function()
                       Base()
                       f.rhyh.PerformClick()
                       f.errtg.PerformClick() : f.hkdj.PerformClick()
                       f.Option3(7).Checked = True
                       ' No bar count yet, so the step is 0: the intensity would be infinite.
                       f.rhyh.PerformClick()
                       Reply("3") : f.krst.PerformClick()
                       f.rhyh.PerformClick()
                       Return {f.Text5.Text, Row(f.Text3, 7), Row(f.Text4, 7), Row(f.Text3, 9), Row(f.Text4, 9)}
                   End Function)
        Assert.Contains("Для расчета эквивалентного армирования необходимо выбрать режим проверки продольного армирования, указать диаметр арматуры (верхней или нижней) и задать для нее шаг. В результате расчета для других диаметров арматуры будет подобран требуемый шаг.", Said)
        Assert.Contains("Укажите диаметр арматуры и шаг !", Said)
        ' 3 bars of 16 mm at 50 mm: 2.01/50 mm = 40.2 cm2/m; 20 mm: round(6.03/3.14 + 0.5) = 2 bars, 100 mm.
        Assert.Contains("Интенсивность армирования, см2/м - 40.2", r(0))
        Assert.Equal({"3", "50", "2", "100"}, r.Skip(1).ToArray())
    End Sub

    <Fact>
    Public Sub CheckOfGivenReinforcementAndItsOptions()
        Dim r = Ui(Function()
                       Base()
                       f.errtg.PerformClick() : f.hkdj.PerformClick()
                       Press(f.cmdrasch(1))
                       f.Option3(6).Checked = True
                       Reply("3") : f.krst.PerformClick()
                       Press(f.cmdrasch(1))
                       Dim t = {f.Text5.Text, f.Text8(0).Text, f.shp.Text, f.SB1.Items(1).Text, f.SB1.Items(3).Text, f.SB1.Items(5).Text}
                       f.Command6.PerformClick()
                       t = t.Concat({f.Frame2.Text, f.Option3(1).Enabled.ToString(), f.Option3(2).Enabled.ToString()}).ToArray()
                       f.Command3.PerformClick()
                       f.SB1.Items(1).PerformClick()
                       f.Option3(9).Checked = True
                       Return t.Concat({f.ergr.Checked.ToString(), f.Option3(9).Checked.ToString()}).ToArray()
                   End Function)
        Assert.Contains("В режиме проверки необходимо задать диаметр растянутой арматуры !", Said)
        ' 3 bars of 14 mm given: As = 4.62 cm2, x = Rs As/(Rb b) = 11.104 cm < xiR h0, so
        ' Mu = Rs As (h0 - x/2) = 17325 * 19.448 = 336934 kg*cm, M/Mu = 0.89.
        Assert.Contains("Проверка растянутой арматуры:", r(0))
        Assert.Contains("Фактическая площадь (растянутая), cм2: 4.62", r(0))
        Assert.Contains("Высота сжатой зоны X, cм: 11.104", r(0))
        Assert.Contains("M <= Rs*As*(h0-0.5*X)=33693", r(0))
        Assert.Equal("Mа:0.89", r(1))
        ' 3 bars across b = 200 mm with a = 50 mm: (200 - 100)/2 = 50 mm.
        Assert.StartsWith("50 - Шаг нижней арматуры", r(2))
        Assert.Equal({"Прод: проверка", "Шаг нижн: 50", "Кол-во нижн: 3"}, r.Skip(3).Take(3).ToArray())
        ' Stirrups take only 6, 8, 10 and 12 mm.
        Assert.Equal({"Армирование (поперечка)", "False", "True"}, r.Skip(6).Take(3).ToArray())
        ' The status bar's "Прод:" panel switches back to design, where the program picks the bars.
        Assert.Equal({"True", "False"}, r.Skip(9).ToArray())
        Assert.Contains("В режиме подбора продольной арматуры диаметр стержней расчетом выбирает программа ", Said)
    End Sub

    <Fact>
    Public Sub CrackOpeningAndItsSwitches()
        Dim r = Ui(Function()
                       Base()
                       Press(f.cmdrasch(1))
                       Dim t = {f.Text23.Text, f.Text5.Text}
                       f.mnvrprt.PerformClick()
                       Try
                           Press(f.cmdrasch(1))
                           f.mn_progib(0).PerformClick()
                           Return t.Concat({f.Text5.Text, f.Text23.Visible.ToString(), f.Label17.Visible.ToString(), f.mn_progib(0).Checked.ToString()}).ToArray()
                       Finally
                           f.mnvrprt.PerformClick()
                       End Try
                   End Function)
        ' acrc = 0.22 mm against the permitted 0.3 mm (long-term): 0.73.
        Assert.Contains("acrc (прод) = 0.22мм", r(1))
        Assert.Equal("Acrc:0.73 (продолж)", r(0))
        Assert.DoesNotContain("Расчет на трещинообразование", r(2))
        Assert.Equal({"False", "True", "False"}, r.Skip(3).ToArray())
        Assert.Contains("Расчет на прогиб выполняется при включенном расчете на трещинообразование", Said)
    End Sub

    <Fact>
    Public Sub FireResistanceOfSlab()
        Dim r = Ui(Function()
                       Base()
                       f.dfr.PerformClick()
                       f.mn_progib(1).PerformClick()
                       f.dfr.PerformClick()
                       Dim t = {f.mn_progib(1).Checked.ToString()}
                       ' A slab (b > 5h) 55 mm thick, thin covers.
                       f.Text1(0).Text = "0.055" : f.Text1(1).Text = "0.3" : f.Text1(20).Text = "2" : f.Text1(25).Text = "1.5" : f.Text1(17).Text = "3000"
                       f.Command4.PerformClick()
                       f.mn_progib(1).PerformClick()
                       Press(f.cmdrasch(1))
                       Return t.Concat({f.Command4.Text, f.Text29.Text, f.Text5.Text}).ToArray()
                   End Function)
        Assert.Contains("Расчет по огнестойкости выполняется при включенном расчете на продольное армирование", Said)
        Assert.Equal("False", r(0))
        Assert.Equal("Плита", r(1))
        Assert.Equal("R90/--", r(2))
    End Sub

    <Fact>
    Public Sub MaterialsAndElementOptions()
        Dim r = Ui(Function()
                       Base()
                       f.m(9).PerformClick()
                       Dim t = {f.Text1(5).Text, f.Text1(6).Text, f.hthy(0).Text, f.SB1.Items(9).Text}
                       Reply("1") : f.kur.PerformClick()
                       t = t.Concat({f.Text1(5).Text}).ToArray()
                       Reply("0.9") : f.kur.PerformClick()
                       f.m(17).PerformClick()
                       t = t.Concat({f.Text1(5).ReadOnly.ToString(), f.hthy(0).Enabled.ToString()}).ToArray()
                       Reply("0.0025") : f.hthy(2).PerformClick()
                       Dim eb2 = f.hthy(2).Text
                       ' B7.5 (m(4), hidden, as a saved design or ndm reaches it) takes the creep of B10.
                       f.m(5).PerformClick()
                       Dim cr = {f.hthy(0).Text}
                       f.m_Click(f.m(4), EventArgs.Empty)
                       cr = cr.Concat({f.hthy(0).Text}).ToArray()
                       f.m(7).PerformClick()
                       f.Command8.PerformClick()
                       Press(f.cmdrasch(1))
                       t = t.Concat({f.Command8.Text, f.Text5.Text}).ToArray()
                       f.Command4.PerformClick() : t = t.Concat({f.Command4.Text}).ToArray()
                       f.Command4.PerformClick() : t = t.Concat({f.Command4.Text}).ToArray()
                       f.Command4.PerformClick() : t = t.Concat({f.Command4.Text}).ToArray()
                       Return t.Concat({eb2}).Concat(cr).ToArray()
                   End Function)
        ' B25: Rb = 14.5 MPa * 0.9 * 10.197 = 133.07, Rbt = 1.05 * 0.9 * 10.197 = 9.64 kg/cm2;
        ' creep фb,cr of B25 at 40-75 % humidity (table 6.12) = 2.5.
        Assert.Equal({"133.07", "9.64"}, r.Take(2).ToArray())
        Assert.StartsWith("2.5 - Коэффициент ползучести", r(2))
        Assert.Equal("В25", r(3).Trim())
        ' yb = 1: 14.5 * 10.197 = 147.86.
        Assert.Equal("147.86", r(4))
        ' "Задать": strengths typed by the user, creep etc. editable.
        Assert.Contains("Не забудьте скорректировать коэффициент ползучести бетона (фb,cr) (используется только при расчете по прогибу), значение относительных деформаций сжатого бетона (eb2) и характеристику сжатой зоны бетона (w).", Said)
        Assert.Equal({"False", "True"}, r.Skip(5).Take(2).ToArray())
        ' A strain eb2 of a few thousandths is kept as typed.
        Assert.StartsWith("0.0025 - Относительные деформации", r(12))
        Assert.StartsWith("3.9 - Коэффициент ползучести", r(13))
        Assert.Equal(r(13), r(14))
        ' Seismicity 7: xiR * 0.85 = 0.4458.
        Assert.Equal("7 баллов - сейсмика", r(7))
        Assert.Contains("высота сжатой зоны Еr: 0.4458", r(8))
        ' b = 0.2 < 5h: the slab mode is set with its warning.
        Assert.Equal({"Плита", "Колонна", "Балка"}, r.Skip(9).Take(3).ToArray())
        Assert.Contains(Said, Function(s) s.StartsWith("Условие b>5*h должно выполняться"))
    End Sub

    <Fact>
    Public Sub InputErrorsAreRefused()
        Dim r = Ui(Function()
                       Base()
                       f.Text1(17).Text = "0" : Press(f.cmdrasch(1))
                       f.Text1(17).Text = "300000" : f.Text1(27).Text = "0" : Press(f.cmdrasch(1))
                       f.Text1(27).Text = "2" : f.Text1(8).Text = "10" : f.Text1(10).Text = "-1" : Press(f.cmdrasch(1))
                       f.Text1(8).Text = "" : f.Text1(10).Text = ""
                       f.dfr.PerformClick() : f.efr.PerformClick() : Press(f.cmdrasch(1))
                       f.dfr.PerformClick() : f.efr.PerformClick()
                       f.Text1(0).Text = "0.5"
                       Return f.Text1(0).Text
                   End Function)
        Assert.Contains("Ошибка при вводе значений усилий - ", Said)
        Assert.Contains("Не задано значение q!", Said)
        Assert.Contains("Задайте корректное значение коэффициента длительной части для продольной силы (N)!", Said)
        Assert.Contains("Расчет на поперечную силу и момент отключены пользователем !", Said)
        ' Demo mode: h is capped at 0.3 m, and the notice follows.
        Assert.Equal("0.3", r)
        WaitFor(Function() Said.Contains("Программа работает в демонстрационном режиме !"), 10)
    End Sub
End Class
