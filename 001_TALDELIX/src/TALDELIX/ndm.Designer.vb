Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ndm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        Dim i As Short
        InitializeComponent()
        ' Header row of the bar table (it lived in the grid's lost OcxState).
        For i = 0 To 7
            MS1.Row = 0 : MS1.Col = i
            MS1.Text = Choose(i + 1, "№", "X, мм", "Y, мм", "d, мм", "σ, кг/см2", "Rs, кг/см2", "Rsc, кг/см2", "Es,ult")
        Next i
        MS1.Row = 1 : MS1.Col = 1
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Toolbar1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._Toolbar1_Button1 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button2 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button3 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button4 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button5 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button6 = New System.Windows.Forms.ToolStripButton()
        Me._Toolbar1_Button7 = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.t1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.t2 = New System.Windows.Forms.TextBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.T6 = New System.Windows.Forms.TextBox()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Text5_0 = New System.Windows.Forms.TextBox()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Text5_1 = New System.Windows.Forms.TextBox()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Text5_2 = New System.Windows.Forms.TextBox()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Text5_3 = New System.Windows.Forms.TextBox()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Text5_4 = New System.Windows.Forms.TextBox()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me._Text5_5 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.t3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Chk3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.t4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Text5 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Toolbar1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Toolbar1
        '
        Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me._Toolbar1_Button1, Me._Toolbar1_Button2, Me._Toolbar1_Button3, Me._Toolbar1_Button4, Me._Toolbar1_Button5, Me._Toolbar1_Button6, Me._Toolbar1_Button7})
        Me.Toolbar1.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.Size = New System.Drawing.Size(708, 25)
        Me.Toolbar1.TabIndex = 0
        '
        '_Toolbar1_Button1
        '
        Me._Toolbar1_Button1.Checked = True
        Me._Toolbar1_Button1.CheckOnClick = True
        Me._Toolbar1_Button1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._Toolbar1_Button1.Name = "_Toolbar1_Button1"
        Me._Toolbar1_Button1.Text = "Прямоугольник"
        '
        '_Toolbar1_Button2
        '
        Me._Toolbar1_Button2.CheckOnClick = True
        Me._Toolbar1_Button2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._Toolbar1_Button2.Name = "_Toolbar1_Button2"
        Me._Toolbar1_Button2.Text = "Двутавр"
        '
        '_Toolbar1_Button3
        '
        Me._Toolbar1_Button3.CheckOnClick = True
        Me._Toolbar1_Button3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._Toolbar1_Button3.Name = "_Toolbar1_Button3"
        Me._Toolbar1_Button3.Text = "Двутавр 2"
        '
        '_Toolbar1_Button4
        '
        Me._Toolbar1_Button4.CheckOnClick = True
        Me._Toolbar1_Button4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._Toolbar1_Button4.Name = "_Toolbar1_Button4"
        Me._Toolbar1_Button4.Text = "Тавр"
        '
        '_Toolbar1_Button5
        '
        Me._Toolbar1_Button5.CheckOnClick = True
        Me._Toolbar1_Button5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._Toolbar1_Button5.Name = "_Toolbar1_Button5"
        Me._Toolbar1_Button5.Text = "Тавр 2"
        '
        '_Toolbar1_Button6
        '
        Me._Toolbar1_Button6.CheckOnClick = True
        Me._Toolbar1_Button6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._Toolbar1_Button6.Name = "_Toolbar1_Button6"
        Me._Toolbar1_Button6.Text = "Круг"
        '
        '_Toolbar1_Button7
        '
        Me._Toolbar1_Button7.CheckOnClick = True
        Me._Toolbar1_Button7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._Toolbar1_Button7.Name = "_Toolbar1_Button7"
        Me._Toolbar1_Button7.Text = "Кольцо"
        '
        'Image1
        '
        Me.Image1.BackColor = System.Drawing.Color.White
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image1.Location = New System.Drawing.Point(8, 32)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(204, 150)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Image1.TabStop = False
        '
        '_Label1_0
        '
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(8, 193)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.Size = New System.Drawing.Size(50, 16)
        Me._Label1_0.TabIndex = 1
        Me._Label1_0.Text = "h, мм"
        '
        't1
        '
        Me.t1.Location = New System.Drawing.Point(58, 190)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(48, 20)
        Me.t1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "b, мм"
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(58, 214)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(48, 20)
        Me.t2.TabIndex = 4
        '
        '_Label1_1
        '
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(8, 241)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.Size = New System.Drawing.Size(50, 16)
        Me._Label1_1.TabIndex = 5
        Me._Label1_1.Text = "h1, мм"
        Me._Label1_1.Enabled = False
        '
        'T6
        '
        Me.T6.Location = New System.Drawing.Point(58, 238)
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(48, 20)
        Me.T6.TabIndex = 6
        Me.T6.Enabled = False
        '
        '_Label1_2
        '
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(8, 265)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.Size = New System.Drawing.Size(50, 16)
        Me._Label1_2.TabIndex = 7
        Me._Label1_2.Text = "hf, мм"
        Me._Label1_2.Enabled = False
        '
        '_Text5_0
        '
        Me.Text5.SetIndex(Me._Text5_0, CType(0, Short))
        Me._Text5_0.Location = New System.Drawing.Point(58, 262)
        Me._Text5_0.Name = "_Text5_0"
        Me._Text5_0.Size = New System.Drawing.Size(48, 20)
        Me._Text5_0.TabIndex = 8
        Me._Text5_0.Enabled = False
        '
        '_Label1_3
        '
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(8, 289)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.Size = New System.Drawing.Size(50, 16)
        Me._Label1_3.TabIndex = 9
        Me._Label1_3.Text = "b1, мм"
        Me._Label1_3.Enabled = False
        '
        '_Text5_1
        '
        Me.Text5.SetIndex(Me._Text5_1, CType(1, Short))
        Me._Text5_1.Location = New System.Drawing.Point(58, 286)
        Me._Text5_1.Name = "_Text5_1"
        Me._Text5_1.Size = New System.Drawing.Size(48, 20)
        Me._Text5_1.TabIndex = 10
        Me._Text5_1.Enabled = False
        '
        '_Label1_4
        '
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Location = New System.Drawing.Point(112, 193)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.Size = New System.Drawing.Size(50, 16)
        Me._Label1_4.TabIndex = 11
        Me._Label1_4.Text = "bw, мм"
        Me._Label1_4.Enabled = False
        '
        '_Text5_2
        '
        Me.Text5.SetIndex(Me._Text5_2, CType(2, Short))
        Me._Text5_2.Location = New System.Drawing.Point(162, 190)
        Me._Text5_2.Name = "_Text5_2"
        Me._Text5_2.Size = New System.Drawing.Size(48, 20)
        Me._Text5_2.TabIndex = 12
        Me._Text5_2.Enabled = False
        '
        '_Label1_5
        '
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(112, 217)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.Size = New System.Drawing.Size(50, 16)
        Me._Label1_5.TabIndex = 13
        Me._Label1_5.Text = "b2, мм"
        Me._Label1_5.Enabled = False
        '
        '_Text5_3
        '
        Me.Text5.SetIndex(Me._Text5_3, CType(3, Short))
        Me._Text5_3.Location = New System.Drawing.Point(162, 214)
        Me._Text5_3.Name = "_Text5_3"
        Me._Text5_3.Size = New System.Drawing.Size(48, 20)
        Me._Text5_3.TabIndex = 14
        Me._Text5_3.Enabled = False
        '
        '_Label1_6
        '
        Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
        Me._Label1_6.Location = New System.Drawing.Point(112, 241)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.Size = New System.Drawing.Size(50, 16)
        Me._Label1_6.TabIndex = 15
        Me._Label1_6.Text = "D, мм"
        Me._Label1_6.Enabled = False
        '
        '_Text5_4
        '
        Me.Text5.SetIndex(Me._Text5_4, CType(4, Short))
        Me._Text5_4.Location = New System.Drawing.Point(162, 238)
        Me._Text5_4.Name = "_Text5_4"
        Me._Text5_4.Size = New System.Drawing.Size(48, 20)
        Me._Text5_4.TabIndex = 16
        Me._Text5_4.Enabled = False
        '
        '_Label1_7
        '
        Me.Label1.SetIndex(Me._Label1_7, CType(7, Short))
        Me._Label1_7.Location = New System.Drawing.Point(112, 265)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.Size = New System.Drawing.Size(50, 16)
        Me._Label1_7.TabIndex = 17
        Me._Label1_7.Text = "Dвн, мм"
        Me._Label1_7.Enabled = False
        '
        '_Text5_5
        '
        Me.Text5.SetIndex(Me._Text5_5, CType(5, Short))
        Me._Text5_5.Location = New System.Drawing.Point(162, 262)
        Me._Text5_5.Name = "_Text5_5"
        Me._Text5_5.Size = New System.Drawing.Size(48, 20)
        Me._Text5_5.TabIndex = 18
        Me._Text5_5.Enabled = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 323)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "N, т"
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(58, 320)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(72, 20)
        Me.t3.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 347)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Mx, тм"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(58, 344)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(72, 20)
        Me.Text1.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 371)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 16)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "My, тм"
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(58, 368)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(72, 20)
        Me.Text2.TabIndex = 24
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(136, 320)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 23)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "?"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MS1
        '
        Me.MS1.Location = New System.Drawing.Point(220, 32)
        Me.MS1.Name = "MS1"
        Me.MS1.Size = New System.Drawing.Size(480, 230)
        Me.MS1.TabIndex = 26
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(220, 268)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(150, 23)
        Me.Command2.TabIndex = 27
        Me.Command2.Text = "Вертикальный ряд"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(376, 268)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(150, 23)
        Me.Command3.TabIndex = 28
        Me.Command3.Text = "Горизонтальный ряд"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(532, 268)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(150, 23)
        Me.Command4.TabIndex = 29
        Me.Command4.Text = "По окружности"
        Me.Command4.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(220, 299)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 16)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Удалить строку"
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(326, 299)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 16)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "Очистить"
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(402, 299)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 16)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "d"
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(438, 299)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 16)
        Me.Label23.TabIndex = 33
        Me.Label23.Text = "Rs"
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(474, 299)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 16)
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "Rsc"
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(516, 299)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(50, 16)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "Es,ult"
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(220, 324)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(230, 20)
        Me.Check1.TabIndex = 36
        Me.Check1.Text = "Трехлинейная диаграмма бетона"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(220, 346)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(230, 20)
        Me.Check2.TabIndex = 37
        Me.Check2.Text = "Учет растянутого бетона"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Chk3
        '
        Me.Chk3.Location = New System.Drawing.Point(460, 324)
        Me.Chk3.Name = "Chk3"
        Me.Chk3.Size = New System.Drawing.Size(80, 20)
        Me.Chk3.TabIndex = 38
        Me.Chk3.Text = "Отчет"
        Me.Chk3.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(460, 346)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 20)
        Me.CheckBox1.TabIndex = 39
        Me.CheckBox1.Text = "с графикой"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(8, 400)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(100, 30)
        Me.Command1.TabIndex = 40
        Me.Command1.Text = "Расчет"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(112, 400)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 30)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Расчет на N"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(220, 383)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Kn:"
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(260, 380)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(70, 20)
        Me.Text4.TabIndex = 43
        Me.Text4.ReadOnly = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(340, 383)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Km:"
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(380, 380)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(70, 20)
        Me.t4.TabIndex = 45
        Me.t4.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(460, 383)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "K:"
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(500, 380)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(70, 20)
        Me.Text6.TabIndex = 47
        Me.Text6.ReadOnly = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(220, 409)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 16)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "eb / es:"
        Me.Label17.Visible = False
        '
        'Text8
        '
        Me.Text8.Location = New System.Drawing.Point(280, 406)
        Me.Text8.Name = "Text8"
        Me.Text8.Size = New System.Drawing.Size(150, 20)
        Me.Text8.TabIndex = 49
        Me.Text8.ReadOnly = True
        Me.Text8.Visible = False
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(600, 406)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(20, 20)
        Me.Text7.TabIndex = 50
        Me.Text7.Visible = False
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(600, 406)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(20, 20)
        Me.Text9.TabIndex = 51
        Me.Text9.Visible = False
        '
        'Text10
        '
        Me.Text10.Location = New System.Drawing.Point(600, 406)
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(20, 20)
        Me.Text10.TabIndex = 52
        Me.Text10.Visible = False
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(620, 406)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(20, 21)
        Me.Combo2.TabIndex = 53
        Me.Combo2.Visible = False
        '
        'ndm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(708, 440)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Text10)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.t4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Chk3)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.MS1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.t3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._Text5_5)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me._Text5_4)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Text5_3)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Text5_2)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Text5_1)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Text5_0)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me.T6)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.t2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.t1)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.Toolbar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ndm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "НДМ"
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Timer1 As Timer
    Public WithEvents Label25 As Label
    Public WithEvents Button1 As Button
    Public WithEvents CheckBox1 As CheckBox
    Public WithEvents Button2 As Button
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Text5_0 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Text5_1 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Text5_2 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Text5_3 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Text5_4 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_7 As System.Windows.Forms.Label
    Public WithEvents _Text5_5 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents t4 As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Text6 As System.Windows.Forms.TextBox
End Class
End Namespace
