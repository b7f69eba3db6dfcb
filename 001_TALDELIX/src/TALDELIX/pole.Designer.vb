Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class pole
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._Label3_22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo22 = New System.Windows.Forms.ComboBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me._Text1_2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo33 = New System.Windows.Forms.ComboBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me._Text1_3 = New System.Windows.Forms.TextBox()
        Me._Label3_15 = New System.Windows.Forms.Label()
        Me.t4 = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.List_x = New System.Windows.Forms.ListBox()
        Me.List_y = New System.Windows.Forms.ListBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Цвет = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.rtb1 = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton10, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton18, Me.ToolStripButton19, Me.ToolStripButton20, Me.ToolStripButton5, Me.ToolStripButton3, Me.ToolStripSeparator7, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton11})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripButton4, Me.ToolStripButton6, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripButton16, Me.ToolStripButton17, Me.ToolStripButton21, Me.ToolStripButton22, Me.ToolStripButton23, Me.ToolStripSeparator6, Me.ToolStripProgressBar1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip2.TabIndex = 0
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Нагрузки"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Плиты"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Схема"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Text = "Вставить строку"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Text = "Удалить строку"
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Text = "Очистить"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Копировать"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Вставить"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripDropDownButton1.Items.AddRange(New Object() {"Заданная плита", "Плита со швами"})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Расчет усилий"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Отчет"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Мх"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Text = "Му"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Visible = False
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Visible = False
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Visible = False
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Visible = False
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Checked = True
        Me.ToolStripButton7.CheckOnClick = True
        Me.ToolStripButton7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Номера"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Checked = True
        Me.ToolStripButton8.CheckOnClick = True
        Me.ToolStripButton8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Величины"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Checked = True
        Me.ToolStripButton9.CheckOnClick = True
        Me.ToolStripButton9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Следы"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Checked = True
        Me.ToolStripButton11.CheckOnClick = True
        Me.ToolStripButton11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "Швы"
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.Text = "Армирование по X"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Text = "Армирование по Y"
        '
        'ToolStripButton23
        '
        Me.ToolStripButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.Text = "Продавливание"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Visible = False
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripProgressBar1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Толщина плиты h, мм"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(242, 59)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Грунт основания:"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(8, 109)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(314, 17)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.Text = "Крупнообломочные и песчаные грунты"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ' Ks, MN/m3, of the base soils: SP 29.13330.2011 "Полы", appendix Ж, table of the coefficient of subgrade reaction.
        Me.ComboBox1.Items.AddRange(New Object() {"Крупнообломочный грунт, Ks = 100", "Песок гравелистый и крупный, Ks = 80", "Песок средней крупности, Ks = 60", "Песок мелкий, Ks = 50", "Песок пылеватый, Ks = 40"})
        Me.ComboBox1.Location = New System.Drawing.Point(28, 106)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(294, 21)
        Me.ComboBox1.TabIndex = 3
        Me.ComboBox1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(8, 136)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(314, 17)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.Text = "Глинистые грунты (супесь, суглинок, глина)"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ' The clay soils of the same table, by their liquidity index IL.
        Me.ComboBox2.Items.AddRange(New Object() {"Твердые, IL < 0, Ks = 80", "Полутвердые, 0 ≤ IL ≤ 0,25, Ks = 60", "Тугопластичные, 0,25 < IL ≤ 0,5, Ks = 40", "Мягкопластичные, 0,5 < IL ≤ 0,75, Ks = 20"})
        Me.ComboBox2.Location = New System.Drawing.Point(28, 133)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(294, 21)
        Me.ComboBox2.TabIndex = 5
        Me.ComboBox2.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 163)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Ks, МН/м3"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(242, 160)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(80, 20)
        Me.TextBox4.TabIndex = 6
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 185)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(314, 30)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "Под плитой бетонная подготовка толщиной не менее 100мм из бетона класса не ниже В15"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(8, 218)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(314, 17)
        Me.CheckBox2.TabIndex = 8
        Me.CheckBox2.Text = "Армирование соединений швов"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(8, 238)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(314, 17)
        Me.CheckBox4.TabIndex = 9
        Me.CheckBox4.Text = "Продолжительное действие нагрузок"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(8, 258)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(314, 17)
        Me.CheckBox5.TabIndex = 10
        Me.CheckBox5.Text = "Наличие трещин"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(62, 283)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "d, мм"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(114, 283)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Rs, кг/см2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(218, 283)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "шаг, мм"
        '
        '_Label3_22
        '
        Me._Label3_22.AutoSize = True
        Me._Label3_22.Location = New System.Drawing.Point(270, 283)
        Me._Label3_22.Name = "_Label3_22"
        Me._Label3_22.Text = "до оси, мм"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 302)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Верхняя"
        '
        'Combo22
        '
        Me.Combo22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo22.Items.AddRange(New Object() {"нет", "6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
        Me.Combo22.Location = New System.Drawing.Point(62, 299)
        Me.Combo22.Name = "Combo22"
        Me.Combo22.Size = New System.Drawing.Size(48, 21)
        Me.Combo22.TabIndex = 11
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Location = New System.Drawing.Point(114, 299)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(100, 21)
        Me.Combo2.TabIndex = 12
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(218, 299)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(48, 20)
        Me.TextBox2.TabIndex = 13
        '
        '_Text1_2
        '
        Me._Text1_2.Location = New System.Drawing.Point(270, 299)
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.Size = New System.Drawing.Size(52, 20)
        Me._Text1_2.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 329)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Нижняя"
        '
        'Combo33
        '
        Me.Combo33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo33.Items.AddRange(New Object() {"нет", "6", "7", "8", "9", "10", "12", "14", "16", "18", "20", "22", "25", "28", "32", "36", "40"})
        Me.Combo33.Location = New System.Drawing.Point(62, 326)
        Me.Combo33.Name = "Combo33"
        Me.Combo33.Size = New System.Drawing.Size(48, 21)
        Me.Combo33.TabIndex = 15
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Location = New System.Drawing.Point(114, 326)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(100, 21)
        Me.Combo3.TabIndex = 16
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(218, 326)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(48, 20)
        Me.TextBox3.TabIndex = 17
        '
        '_Text1_3
        '
        Me._Text1_3.Location = New System.Drawing.Point(270, 326)
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.Size = New System.Drawing.Size(52, 20)
        Me._Text1_3.TabIndex = 18
        '
        '_Label3_15
        '
        Me._Label3_15.AutoSize = True
        Me._Label3_15.Location = New System.Drawing.Point(8, 359)
        Me._Label3_15.Name = "_Label3_15"
        Me._Label3_15.Text = "Размер конечного элемента, мм"
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(242, 356)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(80, 20)
        Me.t4.TabIndex = 19
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(8, 382)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(314, 17)
        Me.CheckBox3.TabIndex = 20
        Me.CheckBox3.Text = "Расчет с отчетом"
        '
        'List_x
        '
        Me.List_x.Location = New System.Drawing.Point(8, 415)
        Me.List_x.Name = "List_x"
        Me.List_x.Size = New System.Drawing.Size(20, 17)
        Me.List_x.Sorted = True
        Me.List_x.Visible = False
        '
        'List_y
        '
        Me.List_y.Location = New System.Drawing.Point(8, 415)
        Me.List_y.Name = "List_y"
        Me.List_y.Size = New System.Drawing.Size(20, 17)
        Me.List_y.Sorted = True
        Me.List_y.Visible = False
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(8, 415)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(20, 17)
        Me.List1.Visible = False
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(8, 415)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(20, 20)
        Me.Text7.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(8, 415)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(20, 20)
        Me.TextBox5.Visible = False
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(8, 415)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(20, 17)
        Me.CheckBox6.Visible = False
        '
        'dg1
        '
        Me.dg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Цвет, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.dg1.Location = New System.Drawing.Point(330, 53)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(664, 566)
        Me.dg1.TabIndex = 21
        '
        'Column1
        '
        Me.Column1.HeaderText = "№"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.HeaderText = "Нагрузка, т"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 80
        '
        'Цвет
        '
        Me.Цвет.HeaderText = "X, мм"
        Me.Цвет.Name = "Цвет"
        Me.Цвет.Width = 70
        '
        'Column3
        '
        Me.Column3.HeaderText = "Y, мм"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 70
        '
        'Column4
        '
        Me.Column4.HeaderText = "Форма следа"
        Me.Column4.Items.AddRange(New Object() {"Прямоугольная", "Круглая"})
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 110
        '
        'Column5
        '
        Me.Column5.HeaderText = "Размер X (диаметр), мм"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 90
        '
        'Column6
        '
        Me.Column6.HeaderText = "Размер Y, мм"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 80
        '
        'Column7
        '
        Me.Column7.HeaderText = "Давление, т/м2"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 80
        '
        'dg2
        '
        Me.dg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18})
        Me.dg2.Location = New System.Drawing.Point(330, 53)
        Me.dg2.Name = "dg2"
        Me.dg2.Size = New System.Drawing.Size(664, 566)
        Me.dg2.TabIndex = 22
        Me.dg2.Visible = False
        '
        'Column9
        '
        Me.Column9.HeaderText = "№"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 40
        '
        'Column10
        '
        Me.Column10.HeaderText = "X, мм"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 60
        '
        'Column11
        '
        Me.Column11.HeaderText = "Y, мм"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 60
        '
        'Column12
        '
        Me.Column12.HeaderText = "Заполнение"
        Me.Column12.Items.AddRange(New Object() {"Плита", "Вырез в плите"})
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 100
        '
        'Column13
        '
        Me.Column13.HeaderText = "Размер X, мм"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 70
        '
        'Column14
        '
        Me.Column14.HeaderText = "Размер Y, мм"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 70
        '
        'Column15
        '
        Me.Column15.HeaderText = "Мх max, тм/м"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.HeaderText = "Мх min, тм/м"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'Column17
        '
        Me.Column17.HeaderText = "Му max, тм/м"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'Column18
        '
        Me.Column18.HeaderText = "Му min, тм/м"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        '
        'pic1
        '
        Me.pic1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic1.BackColor = System.Drawing.Color.White
        Me.pic1.Location = New System.Drawing.Point(330, 53)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(664, 566)
        Me.pic1.TabStop = False
        Me.pic1.Visible = False
        '
        'rtb1
        '
        Me.rtb1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtb1.Location = New System.Drawing.Point(330, 53)
        Me.rtb1.Name = "rtb1"
        Me.rtb1.Size = New System.Drawing.Size(664, 566)
        Me.rtb1.TabIndex = 23
        Me.rtb1.Text = ""
        Me.rtb1.Visible = False
        '
        'pole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 625)
        Me.Controls.Add(Me.rtb1)
        Me.Controls.Add(Me.pic1)
        Me.Controls.Add(Me.dg2)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.List_y)
        Me.Controls.Add(Me.List_x)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.t4)
        Me.Controls.Add(Me._Label3_15)
        Me.Controls.Add(Me._Text1_3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Combo33)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me._Text1_2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Combo22)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._Label3_22)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "pole"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Расчет плиты"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Public WithEvents t4 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Friend WithEvents List_x As System.Windows.Forms.ListBox
    Friend WithEvents List_y As System.Windows.Forms.ListBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
