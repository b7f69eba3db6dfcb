Imports System.IO
Imports System.Linq
Imports TALDELIX

' Jobs of the main form's menus
' and the forms they open, in demo mode.
Public Class OtherJobTests
    Private ReadOnly b As balka

    Public Sub New()
        Program.Start()
        WaitFor(Function() My.MyProject.Forms.balka.Frame5.Enabled, 90)
        b = Ui(Function() My.MyProject.Forms.balka)
    End Sub

    ' The beam of the section jobs: h = 0.3 m, b = 0.2 m, B25, M = 300000 kg*cm, Q = 3, q = 2.
    Private Sub SetSection()
        ' Forces mode, with the M, Q, N inputs shown (Command7 toggles the scheme mode).
        If b.rasch_prolet.Visible Then b.Command7.PerformClick()
        If Not b.Text1(17).Visible Then b.Command7.PerformClick() : b.Command7.PerformClick()
        b.m(9).PerformClick()
        b.Text1(0).Text = "0.3" : b.Text1(1).Text = "0.2"
        b.Text1(17).Text = "300000" : b.Text1(16).Text = "3" : b.Text1(27).Text = "2"
    End Sub

    ' Menu Плита: a slab hinged on four sides, Lx = 3000, Ly = 2800 mm, q = 1 t/m2. At
    ' Lx/Ly = 1.0714 Ulitsky's table gives 0.03363 (MX) and 0.03904 (MY) of q*Lx*Ly = 8.4 t*m, so
    ' MX = 28248 and MY = 32796 kg*cm per metre; Qmax = q*Lx*Ly/(2*Lx + 2*Ly) = 724 kg. In demo
    ' the reinforcement is refused; closing the form hands its inputs to balka.Text7. Clamped on
    ' three sides, one long side free, Ly = 2850: at Ly/Lx = 0.95 the table gives 0.00855 for MY,
    ' of q*Lx^2 = 9 t*m, so MY = 7695 kg*cm per metre.
    <Fact>
    Public Sub SlabOnFourSidesGivesTheTableMoments()
        Said.Clear()
        Ui(Sub() b.mnuplt.PerformClick())
        WaitFor(Function() My.MyProject.Forms.Fm4.Visible, 10)
        Dim r = Ui(Function()
                       Dim f = My.MyProject.Forms.Fm4
                       f.Ch2.Checked = False
                       f.Text3(10).Text = "0" : f.Text3(6).Text = "3000" : f.Text3(8).Text = "2850" : f.Text3(9).Text = "1"
                       f.__Tb1_0_Button2.PerformClick() : f.__Tb1_1_Button3.PerformClick()
                       f.__Tb1_2_Button2.PerformClick() : f.__Tb1_3_Button2.PerformClick()
                       Dim my3 = f.Text3(5).Text
                       f.Text3(8).Text = "2800"
                       f.__Tb1_0_Button1.PerformClick() : f.__Tb1_1_Button1.PerformClick()
                       f.__Tb1_2_Button1.PerformClick() : f.__Tb1_3_Button1.PerformClick()
                       f.Text3(10).Text = "0" : f.Text3(6).Text = "3000" : f.Text3(8).Text = "2800" : f.Text3(9).Text = "1"
                       Dim m = {f.Text3(4).Text, f.Text3(5).Text, f.Text3(7).Text}
                       f.Command1.PerformClick()
                       Dim up = f.Visible
                       f.Close()
                       Return m.Concat({CStr(up), b.TextBox38.Text, b.Text7(6).Text, b.Text7(8).Text, CStr(b.Enabled), my3})
                   End Function)
        Assert.Equal({"28248", "32796", "724", "True", "", "3000", "2800", "True", "7695"}, r)
        Assert.Equal({"Расчет армирования плиты в деморежиме недоступен !"}, Said)
    End Sub

    ' Fm4's checks: a side over 3000 mm in demo, Ly > Lx, a slab resting on two sides, no load.
    ' Each leaves the moments at 0 and says why.
    <Fact>
    Public Sub SlabRefusesDemoSizesAndSchemesItDoesNotCover()
        Said.Clear()
        Ui(Sub() b.mnuplt.PerformClick())
        WaitFor(Function() My.MyProject.Forms.Fm4.Visible, 10)
        Dim r = Ui(Function()
                       Dim f = My.MyProject.Forms.Fm4
                       Dim s As New List(Of String)
                       f.Ch2.Checked = False : f.Text3(10).Text = "0" : f.Text3(9).Text = "1"
                       f.__Tb1_0_Button1.PerformClick() : f.__Tb1_1_Button1.PerformClick()
                       f.__Tb1_2_Button1.PerformClick() : f.__Tb1_3_Button1.PerformClick()
                       f.Text3(8).Text = "2000" : f.Text3(6).Text = "4000"
                       s.Add(f.Text3(6).Text)
                       f.Text3(6).Text = "1500"
                       s.Add(f.Label9.Text & f.Text3(4).Text)
                       f.Text3(6).Text = "3000" : f.__Tb1_0_Button3.PerformClick() : f.__Tb1_1_Button3.PerformClick()
                       s.Add(f.Label9.Text & f.Text3(4).Text)
                       f.__Tb1_0_Button1.PerformClick() : f.__Tb1_1_Button1.PerformClick() : f.Text3(9).Text = "0"
                       s.Add(f.Label9.Text & f.Text3(4).Text)
                       f.Close()
                       Return s
                   End Function)
        Assert.Equal({"3000", "Размер плиты Lx должен быть не меньше размера Ly !0",
                      "Плита должна опираться как минимум по трем сторонам !0", "Нагрузка не задана !0"}, r)
        Assert.Equal({"В демо-режиме размер плиты не более 3000мм."}, Said)
    End Sub

    ' "Подстилающий", "Расчет усилий": 5 t on 400 x 400 mm in the middle of a 6000 x 6000 mm
    ' slab, h = 100 mm, B25 (Eb = 305915 kg/cm2), Ks = 50 MN/m3. By hand, for a Winkler plate with
    ' l = (D/Ks)^(1/4) = 0.4587 m: Mx = (1 + 0.2)/(4*pi) * integral of p*ker(r/l) over the load
    ' = 0.639 t*m/m; the pressure is 5/0.16 = 31.25 t/m2.
    <Fact>
    Public Sub SlabOnGradeGivesTheMomentUnderTheLoadAndItsPunching()
        ' pole reads its tables when it is activated. Mono under Xvfb does not always raise its
        ' Activated (as balka's at the start), which a user's click on the window then raises.
        ' B25 first: the message its menu gives must not take the activation from pole.
        Dim activated = False
        Ui(Sub() b.m(9).PerformClick())
        Ui(Sub()
               AddHandler My.MyProject.Forms.pole.Activated, Sub() activated = True
               b.Button1.PerformClick()
               My.MyProject.Forms.pole.Activate()
           End Sub)
        WaitFor(Function() Form.ActiveForm Is My.MyProject.Forms.pole, 10)
        Ui(Sub()
               If Not activated Then GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(My.MyProject.Forms.pole, {EventArgs.Empty})
           End Sub)
        Dim r = Ui(Function()
                       Dim p = My.MyProject.Forms.pole
                       p.TextBox1.Text = "100" : p.TextBox4.Text = "50" : p.t4.Text = ""
                       p.RadioButton1.Checked = False : p.RadioButton2.Checked = False
                       p.ToolStripDropDownButton1.SelectedIndex = 0 : p.Combo22.SelectedIndex = 0 : p.Combo33.SelectedIndex = 0
                       p.dg1.Rows.Clear() : p.dg2.Rows.Clear()
                       p.dg1.Rows.Add("1", "5", "3000", "3000", "Прямоугольная", "400", "400")
                       p.dg2.Rows.Add("1", "3000", "3000", "Плита", "6000", "6000")
                       p.ToolStripButton4.PerformClick()
                       Return {CStr(p.dg1(7, 0).Value), CStr(p.dg2(6, 0).Value)}
                   End Function)
        Assert.Equal("31.25", r(0))
        Assert.InRange(Val(r(1)), 0.634, 0.644)
        ' A soil from each "Грунт основания" list puts its Ks in TextBox4, and the moment follows it
        ' as it follows a typed Ks: a stiffer base (gravel, 100) gives less, a softer (clay, 20) more.
        Dim g = Ui(Function()
                       Dim p = My.MyProject.Forms.pole
                       Dim s As New List(Of String)
                       p.RadioButton1.Checked = True : p.ComboBox1.SelectedIndex = 0
                       s.Add(p.TextBox4.Text) : p.ToolStripButton4.PerformClick() : s.Add(CStr(p.dg2(6, 0).Value))
                       p.RadioButton2.Checked = True : p.ComboBox2.SelectedIndex = 3
                       s.Add(p.TextBox4.Text) : p.ToolStripButton4.PerformClick() : s.Add(CStr(p.dg2(6, 0).Value))
                       p.TextBox4.Text = "100" : p.ToolStripButton4.PerformClick() : s.Add(CStr(p.dg2(6, 0).Value))
                       Return s
                   End Function)
        Assert.Equal({"100", "20"}, {g(0), g(2)})
        Assert.Equal(g(4), g(1))
        Assert.True(Val(g(1)) < Val(r(1)) And Val(r(1)) < Val(g(3)), String.Join(" ", g))
        ' "Продавливание" then takes a load number up to the count of loads (here one), and prodav's
        ' Timer1 checks every load and reports the largest K.
        Dim n = Said.Count
        Reply("2") : Reply(DialogResult.OK) : Reply("1")
        Ui(Sub()
               My.MyProject.Forms.pole.ToolStripButton23.PerformClick()
               My.MyProject.Forms.pole.ToolStripButton23.PerformClick()
           End Sub)
        WaitFor(Function() Said.Skip(n).Any(Function(x) x.StartsWith("Максимальный")), 20)
        Dim k = Ui(Function() My.MyProject.Forms.prodav.Text2.Text)
        Assert.Equal({"Продавливание", "Заданное число превышает количество заданных нагрузок!", "Продавливание",
                      "Максимальный коэффицент использования бетонного сечения при расчете на продавливание К = " & k &
                      ". Значение получено при расчете на нагрузку номер 1"}, Said.Skip(n))
        Assert.InRange(Val(k), 0.01, 1)
        Ui(Sub()
               My.MyProject.Forms.prodav.Close()
               My.MyProject.Forms.pole.Close()
           End Sub)
    End Sub

    ' The load table's checks, in the order "Расчет усилий" meets them: demo caps of two load rows
    ' and 100 mm, a soil picked from the checked list, a construction type, loads and slabs given,
    ' a load inside a slab (a cutout row listed first counts as none). "Удалить" leaves the entry row.
    <Fact>
    Public Sub SlabOnGradeRefusesDemoSizesAndMissingInput()
        Said.Clear()
        Ui(Sub()
               b.Button1.PerformClick()
               Dim p = My.MyProject.Forms.pole
               p.TextBox1.Text = "100" : p.TextBox4.Text = "50" : p.t4.Text = ""
               p.RadioButton1.Checked = False : p.RadioButton2.Checked = False
               p.Combo22.SelectedIndex = 0 : p.Combo33.SelectedIndex = 0
               p.dg1.Rows.Clear() : p.dg2.Rows.Clear()
               For i = 1 To 3 : p.dg1.Rows.Add(CStr(i), "1", CStr(1000 * i), "1000", "Прямоугольная", "200", "200") : Next
               p.ToolStripButton4.PerformClick()
               p.dg1.Rows.RemoveAt(2) : p.TextBox1.Text = "150"
               p.ToolStripButton4.PerformClick()
               p.TextBox1.Text = "100" : p.RadioButton1.Checked = True : p.ComboBox1.SelectedIndex = -1
               p.ToolStripButton4.PerformClick()
               p.RadioButton1.Checked = False : p.ToolStripDropDownButton1.SelectedIndex = -1
               p.ToolStripButton4.PerformClick()
               p.ToolStripDropDownButton1.SelectedIndex = 0
               p.ToolStripButton4.PerformClick()
               p.dg1.Rows.Clear()
               p.ToolStripButton4.PerformClick()
               p.dg1.Rows.Add("1", "1", "6000", "3000", "Прямоугольная", "200", "200")
               p.dg2.Rows.Add("2", "3000", "3000", "Вырез в плите", "1000", "1000")
               p.dg2.Rows.Add("1", "3000", "3000", "Плита", "6000", "6000")
               p.ToolStripButton4.PerformClick()
               p.ToolStripButton1.PerformClick() : p.dg1.Rows.Clear() : p.dg1.CurrentCell = p.dg1(0, 0)
               p.ToolStripButton19.PerformClick()
               p.Close()
           End Sub)
        Assert.Equal({"Количество строк в таблице с нагрузками в деморежиме ограничено - не более двух строк!",
                      "Толщина плиты в деморежиме ограничена - не более 100мм!", "Выберите грунт основания.", "Выберите тип конструкции.",
                      "Не заданы плиты.", "Не заданы нагрузки.", "Нагрузка за пределами всех плит. Номер нагрузки 1"}, Said)
    End Sub

    ' Расчет -> "Используемый сортамент арматуры по диаметрам": "ММК" unticks 14, 18 and
    ' 22 mm, and the selection then gives those diameters "-" where it gave a count before.
    <Fact>
    Public Sub SortamentKeepsUntickedDiametersOutOfTheSelection()
        Dim r = Ui(Function()
                       Dim t As New List(Of String())
                       Dim s As sort
                       SetSection()
                       b.ergr.PerformClick()
                       For Each k In {1, 2}
                           b.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.PerformClick()
                           s = My.MyProject.Forms.sort
                           If k = 1 Then s.Command2.PerformClick() Else s.Button1.PerformClick()
                           s.Close()
                           b.cmdrasch(1).PerformClick()
                           t.Add(b.Text3.Text.Split({vbCrLf}, StringSplitOptions.None))
                       Next
                       b.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.PerformClick()
                       My.MyProject.Forms.sort.Command2.PerformClick()
                       My.MyProject.Forms.sort.Close()
                       Return t
                   End Function)
        ' Lines follow the diameters 6, 7, 8, 9, 10, 12, 14, 16, 18, 20, 22, 25 ...
        Assert.NotEqual("-", r(0)(8))
        Assert.Equal({"-", "-", "-"}, {r(1)(6), r(1)(8), r(1)(10)})
        Assert.Equal(r(0)(7), r(1)(7))
    End Sub

    ' The sortament needs one diameter at least: with none ticked the form does not close.
    <Fact>
    Public Sub SortamentWithNoDiameterStaysOpen()
        Said.Clear()
        Dim r = Ui(Function()
                       b.ИспользуемыйСортаментАрматурыПоДиаметрамToolStripMenuItem.PerformClick()
                       Dim s = My.MyProject.Forms.sort
                       For Each c In s.Frame3.Controls.OfType(Of CheckBox)() : c.Checked = False : Next
                       s.Close()
                       Dim up = {s.Visible, b.Enabled}
                       s.Command2.PerformClick()
                       s.Close()
                       Return up
                   End Function)
        Assert.Equal({True, False}, r)
        Assert.Equal({"Поставьте флажок хотя бы на одном диаметре!"}, Said)
    End Sub

    ' "Сохранить файл как" writes the design under the name its dialog gives, and
    ' "Открыть файл" reads it back: the same inputs, the same result, the name in the caption.
    <Fact>
    Public Sub SavedDesignOpensWithTheSameInputsAndResult()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "OtherJobTests.b63")
        File.Delete(path)
        Dim first = Ui(Function()
                           SetSection()
                           b.cmdrasch(1).PerformClick()
                           b.getfileSave.FileName = path
                           Reply(DialogResult.OK)
                           b.mnuSAVEAS.PerformClick()
                           Return b.Text5.Text
                       End Function)
        Assert.True(File.Exists(path))
        Dim r = Ui(Function()
                       b.Text1(0).Text = "0.25" : b.Text1(17).Text = "100000"
                       b.getfileOpen.FileName = path
                       Reply(DialogResult.OK)
                       b.mnuOPEN.PerformClick()
                       Dim s = {b.Text1(0).Text, b.Text1(17).Text, b.Text.Contains(path).ToString()}
                       b.cmdrasch(1).PerformClick()
                       Return s.Concat({b.Text5.Text})
                   End Function)
        Assert.Equal({"0.3", "300000", "True", first}, r)
    End Sub

    ' A file whose records are not a design's (no "#" after Text1) is refused and changes nothing.
    <Fact>
    Public Sub OpenRefusesAFileThatIsNotADesign()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "OtherJobTests.txt")
        File.WriteAllLines(path, Enumerable.Repeat("1", 40))
        Said.Clear()
        Dim r = Ui(Function()
                       b.Text1(17).Text = "123456"
                       Dim caption = b.Text
                       b.getfileOpen.FileName = path
                       Reply(DialogResult.OK)
                       b.mnuOPEN.PerformClick()
                       Return {b.Text1(17).Text, CStr(b.Text = caption)}
                   End Function)
        Assert.Equal({"123456", "True"}, r)
        Assert.Equal("Ошибка открытия файла", Said.Last())
    End Sub

    ' Помощь -> "О программе": the version and the working folder.
    <Fact>
    Public Sub AboutShowsVersionAndWorkingFolder()
        Dim r = Ui(Function()
                       b.mnuspravka3(4).PerformClick()
                       Dim f = My.MyProject.Forms.Form2
                       Dim s = {f.Label1.Text, f.TextBox1.Text, Module1.stempdir_}
                       f.Command1.PerformClick()
                       Return s
                   End Function)
        Assert.Equal({"BL_4.4.10", r(2), r(2)}, r)
    End Sub

    ' Помощь -> "Настройки прокси-сервера": ticked, the settings go to
    ' stempdir_common\proxy.prx as keyhttp_Load reads them (Input of four fields, the password
    ' through proxy_out_code); unticked, the file is deleted.
    <Fact>
    Public Sub ProxySettingsAreWrittenForTheStartAndDeleted()
        Dim prx = Ui(Function() Module1.stempdir_common & "proxy.prx")
        Dim r = Ui(Function()
                       b.m_proxy.PerformClick()
                       Dim p = My.MyProject.Forms.proxy
                       p.TextBox1.Text = "192.0.2.7" : p.TextBox2.Text = "3128" : p.TextBox3.Text = "user" : p.TextBox4.Text = "pa55"
                       p.CheckBox1.Checked = True
                       p.Close()
                       Return {Module1.b_proxy, b.m_proxy.Checked, b.Enabled}
                   End Function)
        Dim l = File.ReadAllLines(prx)
        Assert.Equal({"""192.0.2.7""", """3128""", """user"""}, l.Take(3))
        Assert.Equal("pa55", Ui(Function() Module1.proxy_out_code(l(3).Trim(""""c))))
        Assert.Equal({True, True, True}, r)
        r = Ui(Function()
                   b.m_proxy.PerformClick()
                   Dim p = My.MyProject.Forms.proxy
                   Dim kept = p.CheckBox1.Checked And p.TextBox1.Text = "192.0.2.7"
                   p.CheckBox1.Checked = False
                   p.Close()
                   Return {kept, Module1.b_proxy, b.m_proxy.Checked}
               End Function)
        Assert.Equal({True, False, False}, r)
        Assert.False(File.Exists(prx))
    End Sub

    ' Ключ -> "Исходящий ключ": the request a user sends for a key. Off a drive-letter
    ' folder the board, drive serial and drive size fields stay "*". No ends there; Yes saves the
    ' request under the name typed into the dialog (the offered "*_BL_4.4.10" is a filter to it):
    ' the text with its "code:" field (each letter of BL_4.4.10 shifted by its position), the
    ' processor name, and one number per character. The Ключ menu is enabled again.
    <Fact>
    Public Sub KeyRequestShowsTheMachineAndSavesItOnYes()
        Dim d = Path.Combine(Path.GetTempPath(), "OtherJobTests_keyrequest")
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d)
        Said.Clear()
        Reply(DialogResult.OK) : Reply(DialogResult.No)
        Ui(Sub() b.m_kl_ish.PerformClick())
        Assert.Equal(2, Said.Count)
        Assert.Equal("Сохранить параметры ключа в файл на диск ?", Said(1))
        Dim l = Said(0).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Matches("^Key: BL_4\.4\.10\* .*\* *\d+\* *\d+$", l(0))
        Assert.Equal({"MB+P: *", "HD(#): *", "HD(s): *", "HP: " & Path.GetDirectoryName(GetType(balka).Assembly.Location)}, l.Skip(1).Take(4))
        Assert.Matches("^STATUS: [AUE]$", l(7))
        Assert.True(Ui(Function() b.kl.Enabled))
        Said.Clear()
        Reply(DialogResult.OK) : Reply(DialogResult.Yes) : Reply(DialogResult.OK)
        Try
            Ui(Sub() b.getfileSave.InitialDirectory = d)
            Dim run = Threading.Tasks.Task.Run(Sub() Ui(Sub() b.m_kl_ish.PerformClick()))
            Dim named = Function() Application.OpenForms.Cast(Of Form)().SelectMany(Function(x) x.Controls.OfType(Of ComboBox)()).FirstOrDefault(Function(c) c.Text.EndsWith("_BL_4.4.10"))
            WaitFor(Function() named() IsNot Nothing, 20)
            Assert.Equal("*_BL_4.4.10", Ui(Function() named().Text))
            Ui(Sub() named().Text = Path.Combine(d, "0_BL_4.4.10"))
            Assert.True(run.Wait(20000))
            Dim f = File.ReadAllLines(Path.Combine(d, "0_BL_4.4.10.pkl"))
            Dim s11 = String.Join(vbCrLf, f.Take(9)).Trim(""""c)
            Assert.Equal(Said(0).Replace(vbCrLf & "MB+P", "*code:CNb83:599" & vbCrLf & "MB+P"), s11)
            Assert.Equal(s11.Length, f.Length - 11)
            Assert.True(Ui(Function() b.kl.Enabled))
        Finally
            Ui(Sub() b.getfileSave.InitialDirectory = "")
            Directory.Delete(d, True)
        End Try
    End Sub

    ' Помощь: "Информация о лицензии" tells demo mode; accepting "Лицензионное
    ' соглашение" writes the record Timer33 checks, stempdir_ & <processor id>.txt: the date and
    ' the sum Timer33 forms (per character of the date, Asc of its first character plus one of
    ' id & "BL_4.4.10" & stempdir_).
    <Fact>
    Public Sub LicenceInfoAndAgreementRecord()
        Dim r = Ui(Function()
                       b.m_info_lic.PerformClick()
                       Dim info = My.MyProject.Forms.licenz.Text1.Text
                       My.MyProject.Forms.licenz.Command1.PerformClick()
                       b.ToolStripMenuItem3.PerformClick()
                       Dim off = Not b.Enabled
                       My.MyProject.Forms.sogl.Command1.PerformClick()
                       Return {info, b.GetProcessorID() & "BL_4.4.10" & Module1.stempdir_,
                               Module1.stempdir_ & b.GetProcessorID() & ".txt", CStr(off And b.Enabled)}
                   End Function)
        Assert.Contains("Программа работает в демонстрационном режиме !", r(0))
        Assert.Equal("True", r(3))
        Dim d = Now.ToString("dd.MM.yyyy")
        Assert.Equal({"""" & d & """", CStr(d.Length * AscW(d(0)) + r(1).Take(d.Length).Sum(Function(c) AscW(c)))},
                     File.ReadAllLines(r(2)))
    End Sub

    ' Closing the main window asks "Cохранить данные ?", and Cancel keeps the program up
    ' (Yes and No go on to End, which would stop the tests: the host's Cancel is tried first).
    <Fact>
    Public Sub ExitPromptCancelKeepsTheProgramUp()
        Reply(DialogResult.Cancel)
        Assert.Equal(MsgBoxResult.Cancel, Ui(Function() MsgBox("?", MsgBoxStyle.YesNoCancel)))
        Said.Clear()
        Reply(DialogResult.Cancel)
        Ui(Sub() b.Close())
        Assert.True(Ui(Function() b.Visible))
        Assert.Equal({"Cохранить данные ?"}, Said)
    End Sub
End Class
