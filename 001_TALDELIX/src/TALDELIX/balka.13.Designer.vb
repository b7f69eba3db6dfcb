Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(balka))
        Me.dop.Size = New System.Drawing.Size(111, 24)
        Me.dop.Text = "Продольное"
        Me.gs.Name = "gs"
        Me.gs.Size = New System.Drawing.Size(657, 26)
        Me.gs.Text = "5000 кг/см2 (Gsc,u )"
        Me.gs.Visible = False
        Me.shp1.Name = "shp1"
        Me.shp1.Size = New System.Drawing.Size(657, 26)
        Me.shp1.Text = "0 -  Шаг верхней арматуры,мм (0-произвольно)"
        Me.shp.Name = "shp"
        Me.shp.Size = New System.Drawing.Size(657, 26)
        Me.shp.Text = "0 - Шаг нижней арматуры,мм (0-произвольно)"
        Me.fgdgr.Name = "fgdgr"
        Me.fgdgr.Size = New System.Drawing.Size(654, 6)
        Me.ksst.Name = "ksst"
        Me.ksst.Size = New System.Drawing.Size(657, 26)
        Me.ksst.Text = "0 - Количество верхних стержней (0-произвольно)"
        Me.krst.Name = "krst"
        Me.krst.Size = New System.Drawing.Size(657, 26)
        Me.krst.Text = "0 - Количество нижних стержней (0-произвольно)"
        Me.dgh.Name = "dgh"
        Me.dgh.Size = New System.Drawing.Size(654, 6)
        Me.hkdj.Name = "hkdj"
        Me.hkdj.Size = New System.Drawing.Size(657, 26)
        Me.hkdj.Text = "Разрешить сжатую (менее растянутую) арматуру"
        Me.t319.Checked = True
        Me.t319.CheckState = System.Windows.Forms.CheckState.Checked
        Me.t319.Name = "t319"
        Me.t319.Size = New System.Drawing.Size(657, 26)
        Me.t319.Text = "Всегда E<=Er (требование пункта 8.1.12 СП63.13330.2018)"
        Me.hkdjs.Checked = True
        Me.hkdjs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.hkdjs.Name = "hkdjs"
        Me.hkdjs.Size = New System.Drawing.Size(657, 26)
        Me.hkdjs.Text = "Сжатой арматуры нет"
        Me.hkdjs.Visible = False
        Me.fgrtt.Name = "fgrtt"
        Me.fgrtt.Size = New System.Drawing.Size(654, 6)
        Me.errtg.Name = "errtg"
        Me.errtg.Size = New System.Drawing.Size(657, 26)
        Me.errtg.Text = "Проверка продольного армирования"
        Me.ergr.Checked = True
        Me.ergr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ergr.Name = "ergr"
        Me.ergr.Size = New System.Drawing.Size(657, 26)
        Me.ergr.Text = "Подбор продольного армирования"
        Me.kjjhgb.Name = "kjjhgb"
        Me.kjjhgb.Size = New System.Drawing.Size(654, 6)
        Me.ktre.Name = "ktre"
        Me.ktre.Size = New System.Drawing.Size(657, 26)
        Me.ktre.Text = "1.0 - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        Me.jhggyugu.Name = "jhggyugu"
        Me.jhggyugu.Size = New System.Drawing.Size(654, 6)
        Me.arz.Checked = True
        Me.arz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.arz.Name = "arz"
        Me.arz.Size = New System.Drawing.Size(657, 26)
        Me.arz.Text = "Армировать зеркально  (количество верхних = количеству нижних)"
        Me.rfergtrg.Name = "rfergtrg"
        Me.rfergtrg.Size = New System.Drawing.Size(654, 6)
        Me.pra.Enabled = False
        Me.pra.Name = "pra"
        Me.pra.Size = New System.Drawing.Size(657, 26)
        Me.pra.Text = "0.1 - Процент армирования (0-не учитывать)"
        Me.m_pr63.Checked = True
        Me.m_pr63.CheckState = System.Windows.Forms.CheckState.Checked
        Me.m_pr63.Name = "m_pr63"
        Me.m_pr63.Size = New System.Drawing.Size(657, 26)
        Me.m_pr63.Text = "Принимать MIN % армирования по СП63.13330.2018"
        Me.rger.Name = "rger"
        Me.rger.Size = New System.Drawing.Size(654, 6)
        Me.qqq.Name = "qqq"
        Me.qqq.Size = New System.Drawing.Size(657, 26)
        Me.qqq.Text = "Шаг неизменен (при корректировке сечения и значений а и а')"
        Me.www.Checked = True
        Me.www.CheckState = System.Windows.Forms.CheckState.Checked
        Me.www.Name = "www"
        Me.www.Size = New System.Drawing.Size(657, 26)
        Me.www.Text = "Кол-во стержней неизменно (при корректировке сечения и значений а и а')"
        Me.gdfgh.Name = "gdfgh"
        Me.gdfgh.Size = New System.Drawing.Size(654, 6)
        Me.eee.Name = "eee"
        Me.eee.Size = New System.Drawing.Size(657, 26)
        Me.eee.Text = "Игнорировать правило MIN шага (п.10.3.5 СП63.13330.2018)"
        Me.jdhue.Name = "jdhue"
        Me.jdhue.Size = New System.Drawing.Size(657, 26)
        Me.jdhue.Text = "Игнорировать правило МАХ шага (п.10.3.8 и п.8.2.6 СП295.1325800.2017)"
        Me.kdm.Name = "kdm"
        Me.kdm.Size = New System.Drawing.Size(657, 26)
        Me.kdm.Text = "Игнорировать правило MIN кол-ва стержней (п.10.3.9 СП63.13330.2018)"
        Me.hdurr.Name = "hdurr"
        Me.hdurr.Size = New System.Drawing.Size(657, 26)
        Me.hdurr.Text = "Не контролировать защитный слой"
        Me.hdurr1.Name = "hdurr1"
        Me.hdurr1.Size = New System.Drawing.Size(657, 26)
        Me.hdurr1.Text = "Не контролировать геометрию тавровых и двутавровых сечений (СП63 п.8.1.11)"
        Me.Rtgw.Name = "Rtgw"
        Me.Rtgw.Size = New System.Drawing.Size(654, 6)
        Me.Rtgw.Visible = False
        Me.rszo.Name = "rszo"
        Me.rszo.Size = New System.Drawing.Size(657, 26)
        Me.rszo.Text = "Рисовать сжатую зону"
        Me.rszo.Visible = False
        Me.poper.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.shh, Me.jhy, Me.a6, Me.a8, Me.a10, Me.a12, Me.rhtit, Me.kst3, Me.kst4, Me.yhjg, Me.efrf1, Me.efrf, Me.fgrttr, Me.ktre1, Me.fdg, Me.podh1, Me.podh2, Me.dfg, Me.yth, Me.bgh, Me.eii, Me.Dhytj, Me.rgh, Me.rsh})
        Me.poper.Name = "poper"
        Me.poper.Size = New System.Drawing.Size(100, 24)
        Me.poper.Text = "Поперечка"
        Me.shh.Name = "shh"
        Me.shh.Size = New System.Drawing.Size(657, 26)
        Me.shh.Text = "0 -  Шаг хомутов Sw, мм (0-произвольно)"
        Me.jhy.Name = "jhy"
        Me.jhy.Size = New System.Drawing.Size(657, 26)
        Me.jhy.Text = "50 - Минимально допустимый шаг Sw, мм (при подборе)"
        Me.a6.Name = "a6"
        Me.a6.Size = New System.Drawing.Size(657, 26)
        Me.a6.Text = "0.283 -  Стержень диаметром 6мм"
        Me.a6.Visible = False
        Me.a8.Name = "a8"
        Me.a8.Size = New System.Drawing.Size(657, 26)
        Me.a8.Text = "0.503 -  Стержень диаметром 8мм"
        Me.a8.Visible = False
        Me.a10.Name = "a10"
        Me.a10.Size = New System.Drawing.Size(657, 26)
        Me.a10.Text = "0.785 - Стержень диаметром 10мм"
        Me.a10.Visible = False
        Me.a12.Name = "a12"
        Me.a12.Size = New System.Drawing.Size(657, 26)
        Me.a12.Text = "1.131 - Стержень диаметром 12мм"
        Me.a12.Visible = False
        Me.rhtit.Name = "rhtit"
        Me.rhtit.Size = New System.Drawing.Size(654, 6)
        Me.kst3.Name = "kst3"
        Me.kst3.Size = New System.Drawing.Size(657, 26)
        Me.kst3.Text = "0 - Количество стержней (0-произвольно)"
        Me.kst4.Name = "kst4"
        Me.kst4.Size = New System.Drawing.Size(657, 26)
        Me.kst4.Text = "12 - MAX допустимое количество стержней (не менее 2шт.)"
        Me.yhjg.Name = "yhjg"
        Me.yhjg.Size = New System.Drawing.Size(654, 6)
        Me.efrf1.Name = "efrf1"
        Me.efrf1.Size = New System.Drawing.Size(657, 26)
        Me.efrf1.Text = "Проверка поперечного армирования"
        Me.efrf.Checked = True
        Me.efrf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.efrf.Name = "efrf"
        Me.efrf.Size = New System.Drawing.Size(657, 26)
        Me.efrf.Text = "Подбор поперечного армирования"
        Me.fgrttr.Name = "fgrttr"
        Me.fgrttr.Size = New System.Drawing.Size(654, 6)
        Me.ktre1.Name = "ktre1"
        Me.ktre1.Size = New System.Drawing.Size(657, 26)
        Me.ktre1.Text = "1.3 - Коэффиицент запаса для требуемой площади арматуры при подборе (>=1)"
        Me.fdg.Name = "fdg"
        Me.fdg.Size = New System.Drawing.Size(654, 6)
        Me.fdg.Visible = False
        Me.podh1.Checked = True
        Me.podh1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.podh1.Name = "podh1"
        Me.podh1.Size = New System.Drawing.Size(657, 26)
        Me.podh1.Text = "При подборе хомуты ставить реже"
        Me.podh1.Visible = False
        Me.podh2.Name = "podh2"
        Me.podh2.Size = New System.Drawing.Size(657, 26)
        Me.podh2.Text = "При подборе хомуты ставить чаще"
        Me.podh2.Visible = False
        Me.dfg.Name = "dfg"
        Me.dfg.Size = New System.Drawing.Size(654, 6)
        Me.yth.Name = "yth"
        Me.yth.Size = New System.Drawing.Size(657, 26)
        Me.yth.Text = "Выполнять проверку С >= h0  - пока не используется"
        Me.yth.Visible = False
        Me.bgh.Checked = True
        Me.bgh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.bgh.Name = "bgh"
        Me.bgh.Size = New System.Drawing.Size(657, 26)
        Me.bgh.Text = "Выполнять проверку 0.5*Rbt*b*h0<=Qb<=2.5*Rbt*b*h0 (формула 3.45)"
        Me.bgh.Visible = False
        Me.eii.Checked = True
        Me.eii.CheckState = System.Windows.Forms.CheckState.Checked
        Me.eii.Name = "eii"
        Me.eii.Size = New System.Drawing.Size(657, 26)
        Me.eii.Text = "Выполнять проверку С<=3*h0 (п.3.32)"
        Me.eii.Visible = False
        Me.Dhytj.Name = "Dhytj"
        Me.Dhytj.Size = New System.Drawing.Size(654, 6)
        Me.Dhytj.Visible = False
        Me.rgh.Checked = True
        Me.rgh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.rgh.Name = "rgh"
        Me.rgh.Size = New System.Drawing.Size(657, 26)
        Me.rgh.Text = "Гнутые хомуты (прорисовка при зеркальном армировании и а=а')"
        Me.rsh.Name = "rsh"
        Me.rsh.Size = New System.Drawing.Size(657, 26)
        Me.rsh.Text = "Сварные хомуты  (прорисовка при зеркальном армировании и а=а')"
        Me.mntre.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mksewji1, Me.mksewji, Me.hfghfd, Me.kprklkf1, Me.kprklkf_, Me._kprklkf_2, Me._kprklkf_3, Me._kprklkf_4})
        Me.mntre.Name = "mntre"
        Me.mntre.Size = New System.Drawing.Size(89, 24)
        Me.mntre.Text = "Трещины"
        Me.mksewji1.Name = "mksewji1"
        Me.mksewji1.Size = New System.Drawing.Size(996, 26)
        Me.mksewji1.Text = "0.4 (мм) - Допустимая ширина непродолжительного раскрытия (метал. арматура)"
        Me.mksewji.Name = "mksewji"
        Me.mksewji.Size = New System.Drawing.Size(996, 26)
        Me.mksewji.Text = "0.3 (мм) - Допустимая ширина продолжительного раскрытия (метал. арматура)"
        Me.hfghfd.Name = "hfghfd"
        Me.hfghfd.Size = New System.Drawing.Size(993, 6)
        Me.kprklkf1.Name = "kprklkf1"
        Me.kprklkf1.Size = New System.Drawing.Size(996, 26)
        Me.kprklkf1.Text = "1.1 - Коэффициент приведения расчетных нагрузок к нормативным"
        Me.kprklkf_.Name = "kprklkf_"
        Me.kprklkf_.Size = New System.Drawing.Size(993, 6)
        Me.mn_progib1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.erfref, Me.fdwef, Me.edwed, Me.f120, Me.f150, Me.f200, Me.f250, Me.f300, Me.f400, Me.f500, Me.fzad, Me.jyjyt, Me.fzad1})
        Me.mn_progib1.Name = "mn_progib1"
        Me.mn_progib1.Size = New System.Drawing.Size(76, 24)
        Me.mn_progib1.Text = "Прогиб"
        Me.erfref.Checked = True
        Me.erfref.CheckState = System.Windows.Forms.CheckState.Checked
        Me.erfref.Name = "erfref"
        Me.erfref.Size = New System.Drawing.Size(623, 26)
        Me.erfref.Text = "Прогиб ограничен технологическими или конструктивными требованиями"
        Me.fdwef.Name = "fdwef"
        Me.fdwef.Size = New System.Drawing.Size(623, 26)
        Me.fdwef.Text = "Прогиб ограничен эстетико-психологическими требованиями"
        Me.edwed.Name = "edwed"
        Me.edwed.Size = New System.Drawing.Size(620, 6)
        Me.f120.Name = "f120"
        Me.f120.Size = New System.Drawing.Size(623, 26)
        Me.f120.Text = "МАХ прогиб L/120"
        Me.f150.Name = "f150"
        Me.f150.Size = New System.Drawing.Size(623, 26)
        Me.f150.Text = "МАХ прогиб L/150"
        Me.f200.Checked = True
        Me.f200.CheckState = System.Windows.Forms.CheckState.Checked
        Me.f200.Name = "f200"
        Me.f200.Size = New System.Drawing.Size(623, 26)
        Me.f200.Text = "МАХ прогиб L/200"
        Me.f250.Name = "f250"
        Me.f250.Size = New System.Drawing.Size(623, 26)
        Me.f250.Text = "МАХ прогиб L/250"
        Me.f300.Name = "f300"
        Me.f300.Size = New System.Drawing.Size(623, 26)
        Me.f300.Text = "МАХ прогиб L/300"
        Me.f400.Name = "f400"
        Me.f400.Size = New System.Drawing.Size(623, 26)
        Me.f400.Text = "МАХ прогиб L/400"
        Me.f500.Name = "f500"
        Me.f500.Size = New System.Drawing.Size(623, 26)
        Me.f500.Text = "МАХ прогиб L/500"
        Me.fzad.Name = "fzad"
        Me.fzad.Size = New System.Drawing.Size(623, 26)
        Me.fzad.Text = "МАХ прогиб по заданному в мм"
        Me.jyjyt.Name = "jyjyt"
        Me.jyjyt.Size = New System.Drawing.Size(620, 6)
        Me.fzad1.Name = "fzad1"
        Me.fzad1.Size = New System.Drawing.Size(623, 26)
        Me.fzad1.Text = "10 (мм) - Заданный прогиб"
        Me.dsf.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._rt1_0, Me._rt1_1, Me._rt1_2, Me._rt1_3, Me._rt1_4, Me.rtyjju, Me.fot75, Me.fot50, Me.fot40})
        Me.dsf.Name = "dsf"
        Me.dsf.Size = New System.Drawing.Size(118, 24)
        Me.dsf.Text = "Эксплуатация"
        Me.rtyjju.Name = "rtyjju"
        Me.rtyjju.Size = New System.Drawing.Size(500, 6)
        Me.fot75.Name = "fot75"
        Me.fot75.Size = New System.Drawing.Size(503, 26)
        Me.fot75.Text = "Относительная влажность воздуха ( w>75% )"
        Me.fot50.Checked = True
        Me.fot50.CheckState = System.Windows.Forms.CheckState.Checked
        Me.fot50.Name = "fot50"
        Me.fot50.Size = New System.Drawing.Size(503, 26)
        Me.fot50.Text = "Относительная влажность воздуха ( 75%>=w>=40% )"
        Me.fot40.Name = "fot40"
        Me.fot40.Size = New System.Drawing.Size(503, 26)
        Me.fot40.Text = "Относительная влажность воздуха ( w<40% )"
        Me.mnuplt.Name = "mnuplt"
        Me.mnuplt.Size = New System.Drawing.Size(65, 24)
        Me.mnuplt.Text = "Плита"
        Me.mnuspravka1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuspravka_1, Me._mnuspravka_2, Me.mnuspravka2, Me._mnuspravka3_4, Me._mnuspravka3_5, Me.mnuspravka4, Me.m_spravk15, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator7, Me.ToolStripMenuItem3, Me.m_info_lic, Me.ToolStripSeparator12, Me.m_astra_ros, Me.ToolStripSeparator13, Me.m_proxy})
        Me.mnuspravka1.Name = "mnuspravka1"
        Me.mnuspravka1.Size = New System.Drawing.Size(83, 24)
        Me.mnuspravka1.Text = "Помощь"
        Me.mnuspravka2.Name = "mnuspravka2"
        Me.mnuspravka2.Size = New System.Drawing.Size(453, 6)
        Me.mnuspravka4.Name = "mnuspravka4"
        Me.mnuspravka4.Size = New System.Drawing.Size(453, 6)
        Me.m_spravk15.Name = "m_spravk15"
        Me.m_spravk15.Size = New System.Drawing.Size(456, 26)
        Me.m_spravk15.Text = "Проверить наличие обновлений"
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(456, 26)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Visible = False
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(456, 26)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Visible = False
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(453, 6)
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(456, 26)
        Me.ToolStripMenuItem3.Text = "Лицензионное соглашение"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(453, 6)
        Me.m_astra_ros.Image = CType(resources.GetObject("m_astra_ros.Image"), System.Drawing.Image)
        Me.m_astra_ros.Name = "m_astra_ros"
        Me.m_astra_ros.Size = New System.Drawing.Size(456, 26)
        Me.m_astra_ros.Text = "ОС Astra Linus - Импорт расчета из GIPRO - Ростверк"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(453, 6)
        Me.m_proxy.Image = CType(resources.GetObject("m_proxy.Image"), System.Drawing.Image)
        Me.m_proxy.Name = "m_proxy"
        Me.m_proxy.Size = New System.Drawing.Size(456, 26)
        Me.m_proxy.Text = "Настройки прокси-сервера"
        Me.kl.BackColor = System.Drawing.Color.Red
        Me.kl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_kl_ish, Me.ToolStripSeparator8, Me.m_kl_loc, Me.ToolStripSeparator10, Me.m_kl_reg, Me.ToolStripSeparator9, Me.m_kl_dir})
        Me.kl.Name = "kl"
        Me.kl.Size = New System.Drawing.Size(60, 24)
        Me.kl.Text = "Ключ"
        Me.m_kl_ish.Image = My.Resources.Resources.file_new
        Me.m_kl_ish.Name = "m_kl_ish"
        Me.m_kl_ish.Size = New System.Drawing.Size(328, 26)
        Me.m_kl_ish.Text = "Исходящий ключ"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(325, 6)
        Me.m_kl_loc.Image = My.Resources.Resources.password_key_9431
        Me.m_kl_loc.Name = "m_kl_loc"
        Me.m_kl_loc.Size = New System.Drawing.Size(328, 26)
        Me.m_kl_loc.Text = "Регистрация локального ключа"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(325, 6)
        Me.m_kl_reg.Image = My.Resources.Resources.www_link
        Me.m_kl_reg.Name = "m_kl_reg"
        Me.m_kl_reg.Size = New System.Drawing.Size(328, 26)
        Me.m_kl_reg.Text = "Регистрация интернет-ключа"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(325, 6)
        Me.m_kl_dir.Image = My.Resources.Resources.folder
        Me.m_kl_dir.Name = "m_kl_dir"
        Me.m_kl_dir.Size = New System.Drawing.Size(328, 26)
        Me.m_kl_dir.Text = "Открыть папку с файлами ключей"
        Me.Splitter1.Location = New System.Drawing.Point(0, 28)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 618)
        Me.Splitter1.TabIndex = 259
        Me.Splitter1.TabStop = False
        Me.File1.BackColor = System.Drawing.SystemColors.Window
        Me.File1.Cursor = System.Windows.Forms.Cursors.Default
        Me.File1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.File1.FormattingEnabled = True
        Me.File1.Location = New System.Drawing.Point(572, 319)
        Me.File1.Name = "File1"
        Me.File1.Pattern = "*.*"
        Me.File1.Size = New System.Drawing.Size(43, 19)
        Me.File1.TabIndex = 261
        Me.File1.Visible = False
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtKey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKey.Location = New System.Drawing.Point(377, 324)
        Me.txtKey.MaxLength = 0
        Me.txtKey.Name = "txtKey"
        Me.txtKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKey.Size = New System.Drawing.Size(184, 22)
        Me.txtKey.TabIndex = 262
        Me.txtKey.Text = "SOFTWARE\Microsoft\Visual Basic\6.0\External Tools"
        Me.txtKey.Visible = False
        Me.Timer13.Interval = 1
        Me.Timer14.Interval = 1
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(197, 585)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(130, 59)
        Me.Button1.TabIndex = 263
        Me.Button1.Text = "Подстилающий"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        Me.Timer166.Interval = 5000
        Me.m_info_lic.Image = CType(resources.GetObject("m_info_lic.Image"), System.Drawing.Image)
        Me.m_info_lic.Name = "m_info_lic"
        Me.m_info_lic.Size = New System.Drawing.Size(456, 26)
        Me.m_info_lic.Text = "Информация о лицензии"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1187, 671)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.File1)
        Me.Controls.Add(Me.Command8)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me._Frame8_1)
        Me.Controls.Add(Me._Frame8_0)
        Me.Controls.Add(Me._Command9_0)
        Me.Controls.Add(Me._Command9_9)
        Me.Controls.Add(Me._Command9_4)
        Me.Controls.Add(Me._Combo1_1)
        Me.Controls.Add(Me._Command9_1)
        Me.Controls.Add(Me._Frame6_1)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.SB1)
        Me.Controls.Add(Me._Frame6_0)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me._Text7_32)
        Me.Controls.Add(Me._Text7_31)
        Me.Controls.Add(Me._Text7_30)
        Me.Controls.Add(Me._Text7_29)
        Me.Controls.Add(Me._Text7_28)
        Me.Controls.Add(Me._Text7_27)
        Me.Controls.Add(Me._Text7_26)
        Me.Controls.Add(Me._Text7_25)
        Me.Controls.Add(Me._Text7_24)
        Me.Controls.Add(Me._Text7_23)
        Me.Controls.Add(Me._Text7_22)
        Me.Controls.Add(Me._Text7_21)
        Me.Controls.Add(Me._Text7_20)
        Me.Controls.Add(Me._Text7_19)
        Me.Controls.Add(Me._Text7_18)
        Me.Controls.Add(Me._Text7_17)
        Me.Controls.Add(Me._Text7_16)
        Me.Controls.Add(Me._Text7_15)
        Me.Controls.Add(Me._Text7_14)
        Me.Controls.Add(Me._Text7_13)
        Me.Controls.Add(Me._Text7_12)
        Me.Controls.Add(Me._Text7_11)
        Me.Controls.Add(Me._Text7_10)
        Me.Controls.Add(Me._Text7_9)
        Me.Controls.Add(Me._Text7_8)
        Me.Controls.Add(Me._Text7_7)
        Me.Controls.Add(Me._Text7_6)
        Me.Controls.Add(Me._Text7_5)
        Me.Controls.Add(Me._Text7_4)
        Me.Controls.Add(Me._Text7_3)
        Me.Controls.Add(Me._Text7_2)
        Me.Controls.Add(Me._Text7_1)
        Me.Controls.Add(Me._Text7_0)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(15, 47)
        Me.MaximizeBox = False
        Me.Name = "balka"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GIPRO  ЖБК ( )"
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame8_1.ResumeLayout(False)
        Me._Frame8_1.PerformLayout()
        Me.Toolbar4.ResumeLayout(False)
        Me.Toolbar4.PerformLayout()
        Me._Frame8_0.ResumeLayout(False)
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame6_1.ResumeLayout(False)
        Me._Frame6_1.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame11.ResumeLayout(False)
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        CType(Me.MS6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Toolbar2.ResumeLayout(False)
        Me.Toolbar2.PerformLayout()
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.Toolbar3.ResumeLayout(False)
        Me.Toolbar3.PerformLayout()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tb4.ResumeLayout(False)
        Me.Tb4.PerformLayout()
        Me.SB1.ResumeLayout(False)
        Me.SB1.PerformLayout()
        Me._Frame6_0.ResumeLayout(False)
        Me._Frame6_0.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame15.ResumeLayout(False)
        Me.Frame15.PerformLayout()
        Me._Frame6_2.ResumeLayout(False)
        Me._Frame6_2.PerformLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Check2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Combo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Op6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdrasch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hthy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.kprklkf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mn_progib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuspravka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuspravka3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuspravka5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
End Namespace
