Namespace TALDELIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class kifa
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If (components IsNot Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _Text8_53 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_52 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_51 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_50 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_49 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_13 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_54 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_55 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_56 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_12 As System.Windows.Forms.GroupBox
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_48 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_47 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_46 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_11 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_41 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_42 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_43 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_44 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_45 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_10 As System.Windows.Forms.GroupBox
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_37 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_36 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_35 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_34 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_33 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_9 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_38 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_39 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_40 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_8 As System.Windows.Forms.GroupBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_32 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_31 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_30 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_7 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_25 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_26 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_27 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_28 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_29 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_6 As System.Windows.Forms.GroupBox
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_21 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_20 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_19 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_18 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_17 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_5 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_22 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_23 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_24 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_4 As System.Windows.Forms.GroupBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_16 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_15 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_14 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_3 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_9 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_10 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_11 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_12 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_13 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_2 As System.Windows.Forms.GroupBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_1 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Text8_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_8 As System.Windows.Forms.TextBox
    Public WithEvents _Frame6_1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame6 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Text8 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'ПРИМЕЧАНИЕ: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(kifa))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Text8_53 = New System.Windows.Forms.TextBox()
        Me._Text8_52 = New System.Windows.Forms.TextBox()
        Me._Text8_51 = New System.Windows.Forms.TextBox()
        Me._Text8_50 = New System.Windows.Forms.TextBox()
        Me._Text8_49 = New System.Windows.Forms.TextBox()
        Me._Text8_54 = New System.Windows.Forms.TextBox()
        Me._Text8_55 = New System.Windows.Forms.TextBox()
        Me._Text8_56 = New System.Windows.Forms.TextBox()
        Me._Text8_48 = New System.Windows.Forms.TextBox()
        Me._Text8_47 = New System.Windows.Forms.TextBox()
        Me._Text8_46 = New System.Windows.Forms.TextBox()
        Me._Text8_41 = New System.Windows.Forms.TextBox()
        Me._Text8_42 = New System.Windows.Forms.TextBox()
        Me._Text8_43 = New System.Windows.Forms.TextBox()
        Me._Text8_44 = New System.Windows.Forms.TextBox()
        Me._Text8_45 = New System.Windows.Forms.TextBox()
        Me._Text8_37 = New System.Windows.Forms.TextBox()
        Me._Text8_36 = New System.Windows.Forms.TextBox()
        Me._Text8_35 = New System.Windows.Forms.TextBox()
        Me._Text8_34 = New System.Windows.Forms.TextBox()
        Me._Text8_33 = New System.Windows.Forms.TextBox()
        Me._Text8_38 = New System.Windows.Forms.TextBox()
        Me._Text8_39 = New System.Windows.Forms.TextBox()
        Me._Text8_40 = New System.Windows.Forms.TextBox()
        Me._Text8_32 = New System.Windows.Forms.TextBox()
        Me._Text8_31 = New System.Windows.Forms.TextBox()
        Me._Text8_30 = New System.Windows.Forms.TextBox()
        Me._Text8_25 = New System.Windows.Forms.TextBox()
        Me._Text8_26 = New System.Windows.Forms.TextBox()
        Me._Text8_27 = New System.Windows.Forms.TextBox()
        Me._Text8_28 = New System.Windows.Forms.TextBox()
        Me._Text8_29 = New System.Windows.Forms.TextBox()
        Me._Text8_21 = New System.Windows.Forms.TextBox()
        Me._Text8_20 = New System.Windows.Forms.TextBox()
        Me._Text8_19 = New System.Windows.Forms.TextBox()
        Me._Text8_18 = New System.Windows.Forms.TextBox()
        Me._Text8_17 = New System.Windows.Forms.TextBox()
        Me._Text8_22 = New System.Windows.Forms.TextBox()
        Me._Text8_23 = New System.Windows.Forms.TextBox()
        Me._Text8_24 = New System.Windows.Forms.TextBox()
        Me._Text8_16 = New System.Windows.Forms.TextBox()
        Me._Text8_15 = New System.Windows.Forms.TextBox()
        Me._Text8_14 = New System.Windows.Forms.TextBox()
        Me._Text8_9 = New System.Windows.Forms.TextBox()
        Me._Text8_10 = New System.Windows.Forms.TextBox()
        Me._Text8_11 = New System.Windows.Forms.TextBox()
        Me._Text8_12 = New System.Windows.Forms.TextBox()
        Me._Text8_13 = New System.Windows.Forms.TextBox()
        Me._Text8_5 = New System.Windows.Forms.TextBox()
        Me._Text8_4 = New System.Windows.Forms.TextBox()
        Me._Text8_3 = New System.Windows.Forms.TextBox()
        Me._Text8_2 = New System.Windows.Forms.TextBox()
        Me._Text8_1 = New System.Windows.Forms.TextBox()
        Me._Text8_6 = New System.Windows.Forms.TextBox()
        Me._Text8_7 = New System.Windows.Forms.TextBox()
        Me._Text8_8 = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me._Frame6_13 = New System.Windows.Forms.GroupBox()
        Me._Frame6_12 = New System.Windows.Forms.GroupBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me._Frame6_10 = New System.Windows.Forms.GroupBox()
        Me._Frame6_11 = New System.Windows.Forms.GroupBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me._Frame6_9 = New System.Windows.Forms.GroupBox()
        Me._Frame6_8 = New System.Windows.Forms.GroupBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me._Frame6_6 = New System.Windows.Forms.GroupBox()
        Me._Frame6_7 = New System.Windows.Forms.GroupBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me._Frame6_5 = New System.Windows.Forms.GroupBox()
        Me._Frame6_4 = New System.Windows.Forms.GroupBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._Frame6_2 = New System.Windows.Forms.GroupBox()
        Me._Frame6_3 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Lbl6 = New System.Windows.Forms.Label()
        Me.p6 = New System.Windows.Forms.PictureBox()
        Me._Frame6_0 = New System.Windows.Forms.GroupBox()
        Me._Frame6_1 = New System.Windows.Forms.GroupBox()
        Me.Frame6 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.Text8 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.p7 = New System.Windows.Forms.PictureBox()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.p8 = New System.Windows.Forms.PictureBox()
        Me.p9 = New System.Windows.Forms.PictureBox()
        Me.p10 = New System.Windows.Forms.PictureBox()
        Me.p11 = New System.Windows.Forms.PictureBox()
        Me.p12 = New System.Windows.Forms.PictureBox()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me._Frame6_13.SuspendLayout()
        Me._Frame6_12.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me._Frame6_10.SuspendLayout()
        Me._Frame6_11.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me._Frame6_9.SuspendLayout()
        Me._Frame6_8.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._Frame6_6.SuspendLayout()
        Me._Frame6_7.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me._Frame6_5.SuspendLayout()
        Me._Frame6_4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._Frame6_2.SuspendLayout()
        Me._Frame6_3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.p6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Frame6_0.SuspendLayout()
        Me._Frame6_1.SuspendLayout()
        CType(Me.Frame6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '_Text8_53
        '
        Me._Text8_53.AcceptsReturn = True
        Me._Text8_53.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_53.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_53.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_53, CType(53, Short))
        Me._Text8_53.Location = New System.Drawing.Point(258, 12)
        Me._Text8_53.MaxLength = 0
        Me._Text8_53.Name = "_Text8_53"
        Me._Text8_53.ReadOnly = True
        Me._Text8_53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_53.Size = New System.Drawing.Size(53, 18)
        Me._Text8_53.TabIndex = 77
        Me._Text8_53.Text = "---"
        Me._Text8_53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_53, "Коэффициент использования ж/б сечения на внецентренное сжатие (растяжение)")
        '
        '_Text8_52
        '
        Me._Text8_52.AcceptsReturn = True
        Me._Text8_52.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_52.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_52.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_52, CType(52, Short))
        Me._Text8_52.Location = New System.Drawing.Point(195, 12)
        Me._Text8_52.MaxLength = 0
        Me._Text8_52.Name = "_Text8_52"
        Me._Text8_52.ReadOnly = True
        Me._Text8_52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_52.Size = New System.Drawing.Size(62, 18)
        Me._Text8_52.TabIndex = 76
        Me._Text8_52.Text = "---"
        Me._Text8_52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_52, "Коэффициент использования ж/б сечения по поперечному армированию на действие поп" & _
        "еречной силы")
        '
        '_Text8_51
        '
        Me._Text8_51.AcceptsReturn = True
        Me._Text8_51.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_51.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_51.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_51, CType(51, Short))
        Me._Text8_51.Location = New System.Drawing.Point(132, 12)
        Me._Text8_51.MaxLength = 0
        Me._Text8_51.Name = "_Text8_51"
        Me._Text8_51.ReadOnly = True
        Me._Text8_51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_51.Size = New System.Drawing.Size(62, 18)
        Me._Text8_51.TabIndex = 75
        Me._Text8_51.Text = "---"
        Me._Text8_51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_51, "Коэффициент использования бетонного сечения без поперечной арматуры на действие " & _
        "поперечной силы")
        '
        '_Text8_50
        '
        Me._Text8_50.AcceptsReturn = True
        Me._Text8_50.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_50.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_50.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_50, CType(50, Short))
        Me._Text8_50.Location = New System.Drawing.Point(69, 12)
        Me._Text8_50.MaxLength = 0
        Me._Text8_50.Name = "_Text8_50"
        Me._Text8_50.ReadOnly = True
        Me._Text8_50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_50.Size = New System.Drawing.Size(62, 18)
        Me._Text8_50.TabIndex = 74
        Me._Text8_50.Text = "---"
        Me._Text8_50.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_50, "Коэффициент использования ж/б сечения по продольному армированию на действие мом" & _
        "ента")
        '
        '_Text8_49
        '
        Me._Text8_49.AcceptsReturn = True
        Me._Text8_49.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_49.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_49.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_49, CType(49, Short))
        Me._Text8_49.Location = New System.Drawing.Point(6, 12)
        Me._Text8_49.MaxLength = 0
        Me._Text8_49.Name = "_Text8_49"
        Me._Text8_49.ReadOnly = True
        Me._Text8_49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_49.Size = New System.Drawing.Size(62, 18)
        Me._Text8_49.TabIndex = 73
        Me._Text8_49.Text = "---"
        Me._Text8_49.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_49, "Коэффициент использования бетонного сечения без продольного армирования на дейст" & _
        "вие момента")
        '
        '_Text8_54
        '
        Me._Text8_54.AcceptsReturn = True
        Me._Text8_54.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_54.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_54.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_54, CType(54, Short))
        Me._Text8_54.Location = New System.Drawing.Point(6, 12)
        Me._Text8_54.MaxLength = 0
        Me._Text8_54.Name = "_Text8_54"
        Me._Text8_54.ReadOnly = True
        Me._Text8_54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_54.Size = New System.Drawing.Size(50, 20)
        Me._Text8_54.TabIndex = 71
        Me._Text8_54.Text = "---"
        Me._Text8_54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_54, "Значение прогиба в мм")
        '
        '_Text8_55
        '
        Me._Text8_55.AcceptsReturn = True
        Me._Text8_55.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_55.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_55.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_55, CType(55, Short))
        Me._Text8_55.Location = New System.Drawing.Point(57, 12)
        Me._Text8_55.MaxLength = 0
        Me._Text8_55.Name = "_Text8_55"
        Me._Text8_55.ReadOnly = True
        Me._Text8_55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_55.Size = New System.Drawing.Size(125, 20)
        Me._Text8_55.TabIndex = 70
        Me._Text8_55.Text = "---"
        Me._Text8_55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_55, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_56
        '
        Me._Text8_56.AcceptsReturn = True
        Me._Text8_56.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_56.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_56.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_56, CType(56, Short))
        Me._Text8_56.Location = New System.Drawing.Point(183, 12)
        Me._Text8_56.MaxLength = 0
        Me._Text8_56.Name = "_Text8_56"
        Me._Text8_56.ReadOnly = True
        Me._Text8_56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_56.Size = New System.Drawing.Size(125, 20)
        Me._Text8_56.TabIndex = 69
        Me._Text8_56.Text = "---"
        Me._Text8_56.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_56, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_48
        '
        Me._Text8_48.AcceptsReturn = True
        Me._Text8_48.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_48.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_48.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_48, CType(48, Short))
        Me._Text8_48.Location = New System.Drawing.Point(183, 12)
        Me._Text8_48.MaxLength = 0
        Me._Text8_48.Name = "_Text8_48"
        Me._Text8_48.ReadOnly = True
        Me._Text8_48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_48.Size = New System.Drawing.Size(125, 20)
        Me._Text8_48.TabIndex = 66
        Me._Text8_48.Text = "---"
        Me._Text8_48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_48, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_47
        '
        Me._Text8_47.AcceptsReturn = True
        Me._Text8_47.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_47.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_47.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_47, CType(47, Short))
        Me._Text8_47.Location = New System.Drawing.Point(57, 12)
        Me._Text8_47.MaxLength = 0
        Me._Text8_47.Name = "_Text8_47"
        Me._Text8_47.ReadOnly = True
        Me._Text8_47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_47.Size = New System.Drawing.Size(125, 20)
        Me._Text8_47.TabIndex = 65
        Me._Text8_47.Text = "---"
        Me._Text8_47.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_47, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_46
        '
        Me._Text8_46.AcceptsReturn = True
        Me._Text8_46.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_46.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_46.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_46, CType(46, Short))
        Me._Text8_46.Location = New System.Drawing.Point(6, 12)
        Me._Text8_46.MaxLength = 0
        Me._Text8_46.Name = "_Text8_46"
        Me._Text8_46.ReadOnly = True
        Me._Text8_46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_46.Size = New System.Drawing.Size(50, 20)
        Me._Text8_46.TabIndex = 64
        Me._Text8_46.Text = "---"
        Me._Text8_46.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_46, "Значение прогиба в мм")
        '
        '_Text8_41
        '
        Me._Text8_41.AcceptsReturn = True
        Me._Text8_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_41.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_41.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_41, CType(41, Short))
        Me._Text8_41.Location = New System.Drawing.Point(6, 12)
        Me._Text8_41.MaxLength = 0
        Me._Text8_41.Name = "_Text8_41"
        Me._Text8_41.ReadOnly = True
        Me._Text8_41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_41.Size = New System.Drawing.Size(62, 18)
        Me._Text8_41.TabIndex = 62
        Me._Text8_41.Text = "---"
        Me._Text8_41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_41, "Коэффициент использования бетонного сечения без продольного армирования на дейст" & _
        "вие момента")
        '
        '_Text8_42
        '
        Me._Text8_42.AcceptsReturn = True
        Me._Text8_42.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_42.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_42.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_42, CType(42, Short))
        Me._Text8_42.Location = New System.Drawing.Point(69, 12)
        Me._Text8_42.MaxLength = 0
        Me._Text8_42.Name = "_Text8_42"
        Me._Text8_42.ReadOnly = True
        Me._Text8_42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_42.Size = New System.Drawing.Size(62, 18)
        Me._Text8_42.TabIndex = 61
        Me._Text8_42.Text = "---"
        Me._Text8_42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_42, "Коэффициент использования ж/б сечения по продольному армированию на действие мом" & _
        "ента")
        '
        '_Text8_43
        '
        Me._Text8_43.AcceptsReturn = True
        Me._Text8_43.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_43.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_43.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_43, CType(43, Short))
        Me._Text8_43.Location = New System.Drawing.Point(132, 12)
        Me._Text8_43.MaxLength = 0
        Me._Text8_43.Name = "_Text8_43"
        Me._Text8_43.ReadOnly = True
        Me._Text8_43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_43.Size = New System.Drawing.Size(62, 18)
        Me._Text8_43.TabIndex = 60
        Me._Text8_43.Text = "---"
        Me._Text8_43.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_43, "Коэффициент использования бетонного сечения без поперечной арматуры на действие " & _
        "поперечной силы")
        '
        '_Text8_44
        '
        Me._Text8_44.AcceptsReturn = True
        Me._Text8_44.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_44.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_44.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_44, CType(44, Short))
        Me._Text8_44.Location = New System.Drawing.Point(195, 12)
        Me._Text8_44.MaxLength = 0
        Me._Text8_44.Name = "_Text8_44"
        Me._Text8_44.ReadOnly = True
        Me._Text8_44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_44.Size = New System.Drawing.Size(62, 18)
        Me._Text8_44.TabIndex = 59
        Me._Text8_44.Text = "---"
        Me._Text8_44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_44, "Коэффициент использования ж/б сечения по поперечному армированию на действие по" & _
        "перечной силы")
        '
        '_Text8_45
        '
        Me._Text8_45.AcceptsReturn = True
        Me._Text8_45.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_45.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_45.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_45, CType(45, Short))
        Me._Text8_45.Location = New System.Drawing.Point(258, 12)
        Me._Text8_45.MaxLength = 0
        Me._Text8_45.Name = "_Text8_45"
        Me._Text8_45.ReadOnly = True
        Me._Text8_45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_45.Size = New System.Drawing.Size(53, 18)
        Me._Text8_45.TabIndex = 58
        Me._Text8_45.Text = "---"
        Me._Text8_45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_45, "Коэффициент использования ж/б сечения на внецентренное сжатие (растяжение)")
        '
        '_Text8_37
        '
        Me._Text8_37.AcceptsReturn = True
        Me._Text8_37.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_37.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_37.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_37, CType(37, Short))
        Me._Text8_37.Location = New System.Drawing.Point(258, 12)
        Me._Text8_37.MaxLength = 0
        Me._Text8_37.Name = "_Text8_37"
        Me._Text8_37.ReadOnly = True
        Me._Text8_37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_37.Size = New System.Drawing.Size(53, 18)
        Me._Text8_37.TabIndex = 55
        Me._Text8_37.Text = "---"
        Me._Text8_37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_37, "Коэффициент использования ж/б сечения на внецентренное сжатие (растяжение)")
        '
        '_Text8_36
        '
        Me._Text8_36.AcceptsReturn = True
        Me._Text8_36.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_36.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_36, CType(36, Short))
        Me._Text8_36.Location = New System.Drawing.Point(195, 12)
        Me._Text8_36.MaxLength = 0
        Me._Text8_36.Name = "_Text8_36"
        Me._Text8_36.ReadOnly = True
        Me._Text8_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_36.Size = New System.Drawing.Size(62, 18)
        Me._Text8_36.TabIndex = 54
        Me._Text8_36.Text = "---"
        Me._Text8_36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_36, "Коэффициент использования ж/б сечения по поперечному армированию на действие поп" & _
        "еречной силы")
        '
        '_Text8_35
        '
        Me._Text8_35.AcceptsReturn = True
        Me._Text8_35.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_35.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_35.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_35, CType(35, Short))
        Me._Text8_35.Location = New System.Drawing.Point(132, 12)
        Me._Text8_35.MaxLength = 0
        Me._Text8_35.Name = "_Text8_35"
        Me._Text8_35.ReadOnly = True
        Me._Text8_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_35.Size = New System.Drawing.Size(62, 18)
        Me._Text8_35.TabIndex = 53
        Me._Text8_35.Text = "---"
        Me._Text8_35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_35, "Коэффициент использования бетонного сечения без поперечной арматуры на действие " & _
        "поперечной силы")
        '
        '_Text8_34
        '
        Me._Text8_34.AcceptsReturn = True
        Me._Text8_34.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_34.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_34, CType(34, Short))
        Me._Text8_34.Location = New System.Drawing.Point(69, 12)
        Me._Text8_34.MaxLength = 0
        Me._Text8_34.Name = "_Text8_34"
        Me._Text8_34.ReadOnly = True
        Me._Text8_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_34.Size = New System.Drawing.Size(62, 18)
        Me._Text8_34.TabIndex = 52
        Me._Text8_34.Text = "---"
        Me._Text8_34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_34, "Коэффициент использования ж/б сечения по продольному армированию на действие мом" & _
        "ента")
        '
        '_Text8_33
        '
        Me._Text8_33.AcceptsReturn = True
        Me._Text8_33.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_33.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_33, CType(33, Short))
        Me._Text8_33.Location = New System.Drawing.Point(6, 12)
        Me._Text8_33.MaxLength = 0
        Me._Text8_33.Name = "_Text8_33"
        Me._Text8_33.ReadOnly = True
        Me._Text8_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_33.Size = New System.Drawing.Size(62, 18)
        Me._Text8_33.TabIndex = 51
        Me._Text8_33.Text = "---"
        Me._Text8_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_33, "Коэффициент использования бетонного сечения без продольного армирования на дейст" & _
        "вие момента")
        '
        '_Text8_38
        '
        Me._Text8_38.AcceptsReturn = True
        Me._Text8_38.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_38.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_38, CType(38, Short))
        Me._Text8_38.Location = New System.Drawing.Point(6, 12)
        Me._Text8_38.MaxLength = 0
        Me._Text8_38.Name = "_Text8_38"
        Me._Text8_38.ReadOnly = True
        Me._Text8_38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_38.Size = New System.Drawing.Size(50, 20)
        Me._Text8_38.TabIndex = 49
        Me._Text8_38.Text = "---"
        Me._Text8_38.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_38, "Значение прогиба в мм")
        '
        '_Text8_39
        '
        Me._Text8_39.AcceptsReturn = True
        Me._Text8_39.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_39.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_39, CType(39, Short))
        Me._Text8_39.Location = New System.Drawing.Point(57, 12)
        Me._Text8_39.MaxLength = 0
        Me._Text8_39.Name = "_Text8_39"
        Me._Text8_39.ReadOnly = True
        Me._Text8_39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_39.Size = New System.Drawing.Size(125, 20)
        Me._Text8_39.TabIndex = 48
        Me._Text8_39.Text = "---"
        Me._Text8_39.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_39, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_40
        '
        Me._Text8_40.AcceptsReturn = True
        Me._Text8_40.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_40.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_40, CType(40, Short))
        Me._Text8_40.Location = New System.Drawing.Point(183, 12)
        Me._Text8_40.MaxLength = 0
        Me._Text8_40.Name = "_Text8_40"
        Me._Text8_40.ReadOnly = True
        Me._Text8_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_40.Size = New System.Drawing.Size(125, 20)
        Me._Text8_40.TabIndex = 47
        Me._Text8_40.Text = "---"
        Me._Text8_40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_40, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_32
        '
        Me._Text8_32.AcceptsReturn = True
        Me._Text8_32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_32.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_32, CType(32, Short))
        Me._Text8_32.Location = New System.Drawing.Point(183, 12)
        Me._Text8_32.MaxLength = 0
        Me._Text8_32.Name = "_Text8_32"
        Me._Text8_32.ReadOnly = True
        Me._Text8_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_32.Size = New System.Drawing.Size(125, 20)
        Me._Text8_32.TabIndex = 44
        Me._Text8_32.Text = "---"
        Me._Text8_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_32, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_31
        '
        Me._Text8_31.AcceptsReturn = True
        Me._Text8_31.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_31.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_31, CType(31, Short))
        Me._Text8_31.Location = New System.Drawing.Point(57, 12)
        Me._Text8_31.MaxLength = 0
        Me._Text8_31.Name = "_Text8_31"
        Me._Text8_31.ReadOnly = True
        Me._Text8_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_31.Size = New System.Drawing.Size(125, 20)
        Me._Text8_31.TabIndex = 43
        Me._Text8_31.Text = "---"
        Me._Text8_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_31, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_30
        '
        Me._Text8_30.AcceptsReturn = True
        Me._Text8_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_30.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_30, CType(30, Short))
        Me._Text8_30.Location = New System.Drawing.Point(6, 12)
        Me._Text8_30.MaxLength = 0
        Me._Text8_30.Name = "_Text8_30"
        Me._Text8_30.ReadOnly = True
        Me._Text8_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_30.Size = New System.Drawing.Size(50, 20)
        Me._Text8_30.TabIndex = 42
        Me._Text8_30.Text = "---"
        Me._Text8_30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_30, "Значение прогиба в мм")
        '
        '_Text8_25
        '
        Me._Text8_25.AcceptsReturn = True
        Me._Text8_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_25.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_25, CType(25, Short))
        Me._Text8_25.Location = New System.Drawing.Point(6, 12)
        Me._Text8_25.MaxLength = 0
        Me._Text8_25.Name = "_Text8_25"
        Me._Text8_25.ReadOnly = True
        Me._Text8_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_25.Size = New System.Drawing.Size(62, 18)
        Me._Text8_25.TabIndex = 40
        Me._Text8_25.Text = "---"
        Me._Text8_25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_25, "Коэффициент использования бетонного сечения без продольного армирования на дейст" & _
        "вие момента")
        '
        '_Text8_26
        '
        Me._Text8_26.AcceptsReturn = True
        Me._Text8_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_26.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_26, CType(26, Short))
        Me._Text8_26.Location = New System.Drawing.Point(69, 12)
        Me._Text8_26.MaxLength = 0
        Me._Text8_26.Name = "_Text8_26"
        Me._Text8_26.ReadOnly = True
        Me._Text8_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_26.Size = New System.Drawing.Size(62, 18)
        Me._Text8_26.TabIndex = 39
        Me._Text8_26.Text = "---"
        Me._Text8_26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_26, "Коэффициент использования ж/б сечения по продольному армированию на действие мом" & _
        "ента")
        '
        '_Text8_27
        '
        Me._Text8_27.AcceptsReturn = True
        Me._Text8_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_27.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_27, CType(27, Short))
        Me._Text8_27.Location = New System.Drawing.Point(132, 12)
        Me._Text8_27.MaxLength = 0
        Me._Text8_27.Name = "_Text8_27"
        Me._Text8_27.ReadOnly = True
        Me._Text8_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_27.Size = New System.Drawing.Size(62, 18)
        Me._Text8_27.TabIndex = 38
        Me._Text8_27.Text = "---"
        Me._Text8_27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_27, "Коэффициент использования бетонного сечения без поперечной арматуры на действие " & _
        "поперечной силы")
        '
        '_Text8_28
        '
        Me._Text8_28.AcceptsReturn = True
        Me._Text8_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_28.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_28, CType(28, Short))
        Me._Text8_28.Location = New System.Drawing.Point(195, 12)
        Me._Text8_28.MaxLength = 0
        Me._Text8_28.Name = "_Text8_28"
        Me._Text8_28.ReadOnly = True
        Me._Text8_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_28.Size = New System.Drawing.Size(62, 18)
        Me._Text8_28.TabIndex = 37
        Me._Text8_28.Text = "---"
        Me._Text8_28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_28, "Коэффициент использования ж/б сечения по поперечному армированию на действие по" & _
        "перечной силы")
        '
        '_Text8_29
        '
        Me._Text8_29.AcceptsReturn = True
        Me._Text8_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_29.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_29, CType(29, Short))
        Me._Text8_29.Location = New System.Drawing.Point(258, 12)
        Me._Text8_29.MaxLength = 0
        Me._Text8_29.Name = "_Text8_29"
        Me._Text8_29.ReadOnly = True
        Me._Text8_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_29.Size = New System.Drawing.Size(53, 18)
        Me._Text8_29.TabIndex = 36
        Me._Text8_29.Text = "---"
        Me._Text8_29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_29, "Коэффициент использования ж/б сечения на внецентренное сжатие (растяжение)")
        '
        '_Text8_21
        '
        Me._Text8_21.AcceptsReturn = True
        Me._Text8_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_21.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_21, CType(21, Short))
        Me._Text8_21.Location = New System.Drawing.Point(258, 12)
        Me._Text8_21.MaxLength = 0
        Me._Text8_21.Name = "_Text8_21"
        Me._Text8_21.ReadOnly = True
        Me._Text8_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_21.Size = New System.Drawing.Size(53, 18)
        Me._Text8_21.TabIndex = 33
        Me._Text8_21.Text = "---"
        Me._Text8_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_21, "Коэффициент использования ж/б сечения на внецентренное сжатие (растяжение)")
        '
        '_Text8_20
        '
        Me._Text8_20.AcceptsReturn = True
        Me._Text8_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_20.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_20, CType(20, Short))
        Me._Text8_20.Location = New System.Drawing.Point(195, 12)
        Me._Text8_20.MaxLength = 0
        Me._Text8_20.Name = "_Text8_20"
        Me._Text8_20.ReadOnly = True
        Me._Text8_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_20.Size = New System.Drawing.Size(62, 18)
        Me._Text8_20.TabIndex = 32
        Me._Text8_20.Text = "---"
        Me._Text8_20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_20, "Коэффициент использования ж/б сечения по поперечному армированию на действие поп" & _
        "еречной силы")
        '
        '_Text8_19
        '
        Me._Text8_19.AcceptsReturn = True
        Me._Text8_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_19.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_19, CType(19, Short))
        Me._Text8_19.Location = New System.Drawing.Point(132, 12)
        Me._Text8_19.MaxLength = 0
        Me._Text8_19.Name = "_Text8_19"
        Me._Text8_19.ReadOnly = True
        Me._Text8_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_19.Size = New System.Drawing.Size(62, 18)
        Me._Text8_19.TabIndex = 31
        Me._Text8_19.Text = "---"
        Me._Text8_19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_19, "Коэффициент использования бетонного сечения без поперечной арматуры на действие " & _
        "поперечной силы")
        '
        '_Text8_18
        '
        Me._Text8_18.AcceptsReturn = True
        Me._Text8_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_18.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_18, CType(18, Short))
        Me._Text8_18.Location = New System.Drawing.Point(69, 12)
        Me._Text8_18.MaxLength = 0
        Me._Text8_18.Name = "_Text8_18"
        Me._Text8_18.ReadOnly = True
        Me._Text8_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_18.Size = New System.Drawing.Size(62, 18)
        Me._Text8_18.TabIndex = 30
        Me._Text8_18.Text = "---"
        Me._Text8_18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_18, "Коэффициент использования ж/б сечения по продольному армированию на действие мом" & _
        "ента")
        '
        '_Text8_17
        '
        Me._Text8_17.AcceptsReturn = True
        Me._Text8_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_17.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_17, CType(17, Short))
        Me._Text8_17.Location = New System.Drawing.Point(6, 12)
        Me._Text8_17.MaxLength = 0
        Me._Text8_17.Name = "_Text8_17"
        Me._Text8_17.ReadOnly = True
        Me._Text8_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_17.Size = New System.Drawing.Size(62, 18)
        Me._Text8_17.TabIndex = 29
        Me._Text8_17.Text = "---"
        Me._Text8_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_17, "Коэффициент использования бетонного сечения без продольного армирования на дейст" & _
        "вие момента")
        '
        '_Text8_22
        '
        Me._Text8_22.AcceptsReturn = True
        Me._Text8_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_22.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_22, CType(22, Short))
        Me._Text8_22.Location = New System.Drawing.Point(6, 12)
        Me._Text8_22.MaxLength = 0
        Me._Text8_22.Name = "_Text8_22"
        Me._Text8_22.ReadOnly = True
        Me._Text8_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_22.Size = New System.Drawing.Size(50, 20)
        Me._Text8_22.TabIndex = 27
        Me._Text8_22.Text = "---"
        Me._Text8_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_22, "Значение прогиба в мм")
        '
        '_Text8_23
        '
        Me._Text8_23.AcceptsReturn = True
        Me._Text8_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_23.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_23, CType(23, Short))
        Me._Text8_23.Location = New System.Drawing.Point(57, 12)
        Me._Text8_23.MaxLength = 0
        Me._Text8_23.Name = "_Text8_23"
        Me._Text8_23.ReadOnly = True
        Me._Text8_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_23.Size = New System.Drawing.Size(125, 20)
        Me._Text8_23.TabIndex = 26
        Me._Text8_23.Text = "---"
        Me._Text8_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_23, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_24
        '
        Me._Text8_24.AcceptsReturn = True
        Me._Text8_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_24.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_24, CType(24, Short))
        Me._Text8_24.Location = New System.Drawing.Point(183, 12)
        Me._Text8_24.MaxLength = 0
        Me._Text8_24.Name = "_Text8_24"
        Me._Text8_24.ReadOnly = True
        Me._Text8_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_24.Size = New System.Drawing.Size(125, 20)
        Me._Text8_24.TabIndex = 25
        Me._Text8_24.Text = "---"
        Me._Text8_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_24, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_16
        '
        Me._Text8_16.AcceptsReturn = True
        Me._Text8_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_16, CType(16, Short))
        Me._Text8_16.Location = New System.Drawing.Point(183, 12)
        Me._Text8_16.MaxLength = 0
        Me._Text8_16.Name = "_Text8_16"
        Me._Text8_16.ReadOnly = True
        Me._Text8_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_16.Size = New System.Drawing.Size(125, 20)
        Me._Text8_16.TabIndex = 22
        Me._Text8_16.Text = "---"
        Me._Text8_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_16, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_15
        '
        Me._Text8_15.AcceptsReturn = True
        Me._Text8_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_15, CType(15, Short))
        Me._Text8_15.Location = New System.Drawing.Point(57, 12)
        Me._Text8_15.MaxLength = 0
        Me._Text8_15.Name = "_Text8_15"
        Me._Text8_15.ReadOnly = True
        Me._Text8_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_15.Size = New System.Drawing.Size(125, 20)
        Me._Text8_15.TabIndex = 21
        Me._Text8_15.Text = "---"
        Me._Text8_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_15, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_14
        '
        Me._Text8_14.AcceptsReturn = True
        Me._Text8_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_14.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_14, CType(14, Short))
        Me._Text8_14.Location = New System.Drawing.Point(6, 12)
        Me._Text8_14.MaxLength = 0
        Me._Text8_14.Name = "_Text8_14"
        Me._Text8_14.ReadOnly = True
        Me._Text8_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_14.Size = New System.Drawing.Size(50, 20)
        Me._Text8_14.TabIndex = 20
        Me._Text8_14.Text = "---"
        Me._Text8_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_14, "Значение прогиба в мм")
        '
        '_Text8_9
        '
        Me._Text8_9.AcceptsReturn = True
        Me._Text8_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_9, CType(9, Short))
        Me._Text8_9.Location = New System.Drawing.Point(6, 12)
        Me._Text8_9.MaxLength = 0
        Me._Text8_9.Name = "_Text8_9"
        Me._Text8_9.ReadOnly = True
        Me._Text8_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_9.Size = New System.Drawing.Size(62, 18)
        Me._Text8_9.TabIndex = 18
        Me._Text8_9.Text = "---"
        Me._Text8_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_9, "Коэффициент использования бетонного сечения без продольного армирования на дейст" & _
        "вие момента")
        '
        '_Text8_10
        '
        Me._Text8_10.AcceptsReturn = True
        Me._Text8_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_10, CType(10, Short))
        Me._Text8_10.Location = New System.Drawing.Point(69, 12)
        Me._Text8_10.MaxLength = 0
        Me._Text8_10.Name = "_Text8_10"
        Me._Text8_10.ReadOnly = True
        Me._Text8_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_10.Size = New System.Drawing.Size(62, 18)
        Me._Text8_10.TabIndex = 17
        Me._Text8_10.Text = "---"
        Me._Text8_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_10, "Коэффициент использования ж/б сечения по продольному армированию на действие мом" & _
        "ента")
        '
        '_Text8_11
        '
        Me._Text8_11.AcceptsReturn = True
        Me._Text8_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_11, CType(11, Short))
        Me._Text8_11.Location = New System.Drawing.Point(132, 12)
        Me._Text8_11.MaxLength = 0
        Me._Text8_11.Name = "_Text8_11"
        Me._Text8_11.ReadOnly = True
        Me._Text8_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_11.Size = New System.Drawing.Size(62, 18)
        Me._Text8_11.TabIndex = 16
        Me._Text8_11.Text = "---"
        Me._Text8_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_11, "Коэффициент использования бетонного сечения без поперечной арматуры на действие " & _
        "поперечной силы")
        '
        '_Text8_12
        '
        Me._Text8_12.AcceptsReturn = True
        Me._Text8_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_12, CType(12, Short))
        Me._Text8_12.Location = New System.Drawing.Point(195, 12)
        Me._Text8_12.MaxLength = 0
        Me._Text8_12.Name = "_Text8_12"
        Me._Text8_12.ReadOnly = True
        Me._Text8_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_12.Size = New System.Drawing.Size(62, 18)
        Me._Text8_12.TabIndex = 15
        Me._Text8_12.Text = "---"
        Me._Text8_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_12, "Коэффициент использования ж/б сечения по поперечному армированию на действие поп" & _
        "еречной силы")
        '
        '_Text8_13
        '
        Me._Text8_13.AcceptsReturn = True
        Me._Text8_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_13, CType(13, Short))
        Me._Text8_13.Location = New System.Drawing.Point(258, 12)
        Me._Text8_13.MaxLength = 0
        Me._Text8_13.Name = "_Text8_13"
        Me._Text8_13.ReadOnly = True
        Me._Text8_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_13.Size = New System.Drawing.Size(53, 18)
        Me._Text8_13.TabIndex = 14
        Me._Text8_13.Text = "---"
        Me._Text8_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_13, "Коэффициент использования ж/б сечения на внецентренное сжатие (растяжение)")
        '
        '_Text8_5
        '
        Me._Text8_5.AcceptsReturn = True
        Me._Text8_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_5, CType(5, Short))
        Me._Text8_5.Location = New System.Drawing.Point(258, 12)
        Me._Text8_5.MaxLength = 0
        Me._Text8_5.Name = "_Text8_5"
        Me._Text8_5.ReadOnly = True
        Me._Text8_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_5.Size = New System.Drawing.Size(53, 18)
        Me._Text8_5.TabIndex = 11
        Me._Text8_5.Text = "---"
        Me._Text8_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_5, "Коэффициент использования ж/б сечения на внецентренное сжатие (растяжение)")
        '
        '_Text8_4
        '
        Me._Text8_4.AcceptsReturn = True
        Me._Text8_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_4, CType(4, Short))
        Me._Text8_4.Location = New System.Drawing.Point(195, 12)
        Me._Text8_4.MaxLength = 0
        Me._Text8_4.Name = "_Text8_4"
        Me._Text8_4.ReadOnly = True
        Me._Text8_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_4.Size = New System.Drawing.Size(62, 18)
        Me._Text8_4.TabIndex = 10
        Me._Text8_4.Text = "---"
        Me._Text8_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_4, "Коэффициент использования ж/б сечения по поперечному армированию на действие поп" & _
        "еречной силы")
        '
        '_Text8_3
        '
        Me._Text8_3.AcceptsReturn = True
        Me._Text8_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_3, CType(3, Short))
        Me._Text8_3.Location = New System.Drawing.Point(132, 12)
        Me._Text8_3.MaxLength = 0
        Me._Text8_3.Name = "_Text8_3"
        Me._Text8_3.ReadOnly = True
        Me._Text8_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_3.Size = New System.Drawing.Size(62, 18)
        Me._Text8_3.TabIndex = 9
        Me._Text8_3.Text = "---"
        Me._Text8_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_3, "Коэффициент использования бетонного сечения без поперечной арматуры на действие " & _
        "поперечной силы")
        '
        '_Text8_2
        '
        Me._Text8_2.AcceptsReturn = True
        Me._Text8_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_2, CType(2, Short))
        Me._Text8_2.Location = New System.Drawing.Point(69, 12)
        Me._Text8_2.MaxLength = 0
        Me._Text8_2.Name = "_Text8_2"
        Me._Text8_2.ReadOnly = True
        Me._Text8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_2.Size = New System.Drawing.Size(62, 18)
        Me._Text8_2.TabIndex = 8
        Me._Text8_2.Text = "---"
        Me._Text8_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_2, "Коэффициент использования ж/б сечения по продольному армированию на действие мом" & _
        "ента")
        '
        '_Text8_1
        '
        Me._Text8_1.AcceptsReturn = True
        Me._Text8_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_1, CType(1, Short))
        Me._Text8_1.Location = New System.Drawing.Point(6, 12)
        Me._Text8_1.MaxLength = 0
        Me._Text8_1.Name = "_Text8_1"
        Me._Text8_1.ReadOnly = True
        Me._Text8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_1.Size = New System.Drawing.Size(62, 18)
        Me._Text8_1.TabIndex = 7
        Me._Text8_1.Text = "---"
        Me._Text8_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_1, "Коэффициент использования бетонного сечения без продольного армирования на дейст" & _
        "вие момента")
        '
        '_Text8_6
        '
        Me._Text8_6.AcceptsReturn = True
        Me._Text8_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_6, CType(6, Short))
        Me._Text8_6.Location = New System.Drawing.Point(6, 12)
        Me._Text8_6.MaxLength = 0
        Me._Text8_6.Name = "_Text8_6"
        Me._Text8_6.ReadOnly = True
        Me._Text8_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_6.Size = New System.Drawing.Size(50, 20)
        Me._Text8_6.TabIndex = 5
        Me._Text8_6.Text = "---"
        Me._Text8_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_6, "Значение прогиба в мм")
        '
        '_Text8_7
        '
        Me._Text8_7.AcceptsReturn = True
        Me._Text8_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_7, CType(7, Short))
        Me._Text8_7.Location = New System.Drawing.Point(57, 12)
        Me._Text8_7.MaxLength = 0
        Me._Text8_7.Name = "_Text8_7"
        Me._Text8_7.ReadOnly = True
        Me._Text8_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_7.Size = New System.Drawing.Size(125, 20)
        Me._Text8_7.TabIndex = 4
        Me._Text8_7.Text = "---"
        Me._Text8_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_7, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        '_Text8_8
        '
        Me._Text8_8.AcceptsReturn = True
        Me._Text8_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._Text8_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text8_8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._Text8_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.SetIndex(Me._Text8_8, CType(8, Short))
        Me._Text8_8.Location = New System.Drawing.Point(183, 12)
        Me._Text8_8.MaxLength = 0
        Me._Text8_8.Name = "_Text8_8"
        Me._Text8_8.ReadOnly = True
        Me._Text8_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text8_8.Size = New System.Drawing.Size(125, 20)
        Me._Text8_8.TabIndex = 3
        Me._Text8_8.Text = "---"
        Me._Text8_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._Text8_8, "Коэффициент использования сечения по ширине раскрытия трещины")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Frame9)
        Me.Frame1.Controls.Add(Me.Frame8)
        Me.Frame1.Controls.Add(Me.Frame7)
        Me.Frame1.Controls.Add(Me.Frame5)
        Me.Frame1.Controls.Add(Me.Frame4)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(9, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(646, 688)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.lbl12)
        Me.Frame9.Controls.Add(Me.p12)
        Me.Frame9.Controls.Add(Me._Frame6_13)
        Me.Frame9.Controls.Add(Me._Frame6_12)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(9, 588)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(627, 94)
        Me.Frame9.TabIndex = 67
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Консоль справа"
        '
        '_Frame6_13
        '
        Me._Frame6_13.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_13.Controls.Add(Me._Text8_53)
        Me._Frame6_13.Controls.Add(Me._Text8_52)
        Me._Frame6_13.Controls.Add(Me._Text8_51)
        Me._Frame6_13.Controls.Add(Me._Text8_50)
        Me._Frame6_13.Controls.Add(Me._Text8_49)
        Me._Frame6_13.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame6_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_13, CType(13, Short))
        Me._Frame6_13.Location = New System.Drawing.Point(12, 15)
        Me._Frame6_13.Name = "_Frame6_13"
        Me._Frame6_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_13.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_13.TabIndex = 72
        Me._Frame6_13.TabStop = False
        '
        '_Frame6_12
        '
        Me._Frame6_12.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_12.Controls.Add(Me._Text8_54)
        Me._Frame6_12.Controls.Add(Me._Text8_55)
        Me._Frame6_12.Controls.Add(Me._Text8_56)
        Me._Frame6_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_12, CType(12, Short))
        Me._Frame6_12.Location = New System.Drawing.Point(12, 48)
        Me._Frame6_12.Name = "_Frame6_12"
        Me._Frame6_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_12.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_12.TabIndex = 68
        Me._Frame6_12.TabStop = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.lbl11)
        Me.Frame8.Controls.Add(Me.p11)
        Me.Frame8.Controls.Add(Me._Frame6_10)
        Me.Frame8.Controls.Add(Me._Frame6_11)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(9, 492)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(627, 94)
        Me.Frame8.TabIndex = 56
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Пролет 5"
        '
        '_Frame6_10
        '
        Me._Frame6_10.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_10.Controls.Add(Me._Text8_41)
        Me._Frame6_10.Controls.Add(Me._Text8_42)
        Me._Frame6_10.Controls.Add(Me._Text8_43)
        Me._Frame6_10.Controls.Add(Me._Text8_44)
        Me._Frame6_10.Controls.Add(Me._Text8_45)
        Me._Frame6_10.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame6_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_10, CType(10, Short))
        Me._Frame6_10.Location = New System.Drawing.Point(12, 13)
        Me._Frame6_10.Name = "_Frame6_10"
        Me._Frame6_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_10.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_10.TabIndex = 57
        Me._Frame6_10.TabStop = False
        '
        '_Frame6_11
        '
        Me._Frame6_11.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_11.Controls.Add(Me._Text8_48)
        Me._Frame6_11.Controls.Add(Me._Text8_47)
        Me._Frame6_11.Controls.Add(Me._Text8_46)
        Me._Frame6_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_11, CType(11, Short))
        Me._Frame6_11.Location = New System.Drawing.Point(12, 48)
        Me._Frame6_11.Name = "_Frame6_11"
        Me._Frame6_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_11.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_11.TabIndex = 63
        Me._Frame6_11.TabStop = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.lbl10)
        Me.Frame7.Controls.Add(Me.p10)
        Me.Frame7.Controls.Add(Me._Frame6_9)
        Me.Frame7.Controls.Add(Me._Frame6_8)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(9, 396)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(627, 94)
        Me.Frame7.TabIndex = 45
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Пролет 4"
        '
        '_Frame6_9
        '
        Me._Frame6_9.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_9.Controls.Add(Me._Text8_37)
        Me._Frame6_9.Controls.Add(Me._Text8_36)
        Me._Frame6_9.Controls.Add(Me._Text8_35)
        Me._Frame6_9.Controls.Add(Me._Text8_34)
        Me._Frame6_9.Controls.Add(Me._Text8_33)
        Me._Frame6_9.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame6_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_9, CType(9, Short))
        Me._Frame6_9.Location = New System.Drawing.Point(12, 15)
        Me._Frame6_9.Name = "_Frame6_9"
        Me._Frame6_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_9.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_9.TabIndex = 50
        Me._Frame6_9.TabStop = False
        '
        '_Frame6_8
        '
        Me._Frame6_8.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_8.Controls.Add(Me._Text8_38)
        Me._Frame6_8.Controls.Add(Me._Text8_39)
        Me._Frame6_8.Controls.Add(Me._Text8_40)
        Me._Frame6_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_8, CType(8, Short))
        Me._Frame6_8.Location = New System.Drawing.Point(12, 48)
        Me._Frame6_8.Name = "_Frame6_8"
        Me._Frame6_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_8.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_8.TabIndex = 46
        Me._Frame6_8.TabStop = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.lbl9)
        Me.Frame5.Controls.Add(Me.p9)
        Me.Frame5.Controls.Add(Me._Frame6_6)
        Me.Frame5.Controls.Add(Me._Frame6_7)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(9, 300)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(627, 94)
        Me.Frame5.TabIndex = 34
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Пролет 3"
        '
        '_Frame6_6
        '
        Me._Frame6_6.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_6.Controls.Add(Me._Text8_25)
        Me._Frame6_6.Controls.Add(Me._Text8_26)
        Me._Frame6_6.Controls.Add(Me._Text8_27)
        Me._Frame6_6.Controls.Add(Me._Text8_28)
        Me._Frame6_6.Controls.Add(Me._Text8_29)
        Me._Frame6_6.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame6_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_6, CType(6, Short))
        Me._Frame6_6.Location = New System.Drawing.Point(12, 13)
        Me._Frame6_6.Name = "_Frame6_6"
        Me._Frame6_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_6.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_6.TabIndex = 35
        Me._Frame6_6.TabStop = False
        '
        '_Frame6_7
        '
        Me._Frame6_7.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_7.Controls.Add(Me._Text8_32)
        Me._Frame6_7.Controls.Add(Me._Text8_31)
        Me._Frame6_7.Controls.Add(Me._Text8_30)
        Me._Frame6_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_7, CType(7, Short))
        Me._Frame6_7.Location = New System.Drawing.Point(12, 48)
        Me._Frame6_7.Name = "_Frame6_7"
        Me._Frame6_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_7.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_7.TabIndex = 41
        Me._Frame6_7.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.lbl8)
        Me.Frame4.Controls.Add(Me.p8)
        Me.Frame4.Controls.Add(Me._Frame6_5)
        Me.Frame4.Controls.Add(Me._Frame6_4)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(9, 204)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(627, 94)
        Me.Frame4.TabIndex = 23
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Пролет 2"
        '
        '_Frame6_5
        '
        Me._Frame6_5.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_5.Controls.Add(Me._Text8_21)
        Me._Frame6_5.Controls.Add(Me._Text8_20)
        Me._Frame6_5.Controls.Add(Me._Text8_19)
        Me._Frame6_5.Controls.Add(Me._Text8_18)
        Me._Frame6_5.Controls.Add(Me._Text8_17)
        Me._Frame6_5.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame6_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_5, CType(5, Short))
        Me._Frame6_5.Location = New System.Drawing.Point(12, 15)
        Me._Frame6_5.Name = "_Frame6_5"
        Me._Frame6_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_5.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_5.TabIndex = 28
        Me._Frame6_5.TabStop = False
        '
        '_Frame6_4
        '
        Me._Frame6_4.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_4.Controls.Add(Me._Text8_22)
        Me._Frame6_4.Controls.Add(Me._Text8_23)
        Me._Frame6_4.Controls.Add(Me._Text8_24)
        Me._Frame6_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_4, CType(4, Short))
        Me._Frame6_4.Location = New System.Drawing.Point(12, 48)
        Me._Frame6_4.Name = "_Frame6_4"
        Me._Frame6_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_4.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_4.TabIndex = 24
        Me._Frame6_4.TabStop = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.lbl7)
        Me.Frame3.Controls.Add(Me.p7)
        Me.Frame3.Controls.Add(Me._Frame6_2)
        Me.Frame3.Controls.Add(Me._Frame6_3)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(9, 108)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(627, 94)
        Me.Frame3.TabIndex = 12
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Пролет 1"
        '
        '_Frame6_2
        '
        Me._Frame6_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_2.Controls.Add(Me._Text8_9)
        Me._Frame6_2.Controls.Add(Me._Text8_10)
        Me._Frame6_2.Controls.Add(Me._Text8_11)
        Me._Frame6_2.Controls.Add(Me._Text8_12)
        Me._Frame6_2.Controls.Add(Me._Text8_13)
        Me._Frame6_2.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame6_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_2, CType(2, Short))
        Me._Frame6_2.Location = New System.Drawing.Point(12, 12)
        Me._Frame6_2.Name = "_Frame6_2"
        Me._Frame6_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_2.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_2.TabIndex = 13
        Me._Frame6_2.TabStop = False
        '
        '_Frame6_3
        '
        Me._Frame6_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_3.Controls.Add(Me._Text8_16)
        Me._Frame6_3.Controls.Add(Me._Text8_15)
        Me._Frame6_3.Controls.Add(Me._Text8_14)
        Me._Frame6_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_3, CType(3, Short))
        Me._Frame6_3.Location = New System.Drawing.Point(12, 48)
        Me._Frame6_3.Name = "_Frame6_3"
        Me._Frame6_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_3.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_3.TabIndex = 19
        Me._Frame6_3.TabStop = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Lbl6)
        Me.Frame2.Controls.Add(Me.p6)
        Me.Frame2.Controls.Add(Me._Frame6_0)
        Me.Frame2.Controls.Add(Me._Frame6_1)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(9, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(627, 94)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Консоль слева"
        '
        'Lbl6
        '
        Me.Lbl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Lbl6.Location = New System.Drawing.Point(473, 16)
        Me.Lbl6.Name = "Lbl6"
        Me.Lbl6.Size = New System.Drawing.Size(148, 68)
        Me.Lbl6.TabIndex = 8
        Me.Lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'p6
        '
        Me.p6.Location = New System.Drawing.Point(334, 11)
        Me.p6.Name = "p6"
        Me.p6.Size = New System.Drawing.Size(133, 79)
        Me.p6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.p6.TabIndex = 7
        Me.p6.TabStop = False
        '
        '_Frame6_0
        '
        Me._Frame6_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_0.Controls.Add(Me._Text8_5)
        Me._Frame6_0.Controls.Add(Me._Text8_4)
        Me._Frame6_0.Controls.Add(Me._Text8_3)
        Me._Frame6_0.Controls.Add(Me._Text8_2)
        Me._Frame6_0.Controls.Add(Me._Text8_1)
        Me._Frame6_0.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._Frame6_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_0, CType(0, Short))
        Me._Frame6_0.Location = New System.Drawing.Point(12, 15)
        Me._Frame6_0.Name = "_Frame6_0"
        Me._Frame6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_0.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_0.TabIndex = 6
        Me._Frame6_0.TabStop = False
        '
        '_Frame6_1
        '
        Me._Frame6_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame6_1.Controls.Add(Me._Text8_6)
        Me._Frame6_1.Controls.Add(Me._Text8_7)
        Me._Frame6_1.Controls.Add(Me._Text8_8)
        Me._Frame6_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.SetIndex(Me._Frame6_1, CType(1, Short))
        Me._Frame6_1.Location = New System.Drawing.Point(12, 48)
        Me._Frame6_1.Name = "_Frame6_1"
        Me._Frame6_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame6_1.Size = New System.Drawing.Size(316, 37)
        Me._Frame6_1.TabIndex = 2
        Me._Frame6_1.TabStop = False
        '
        'p7
        '
        Me.p7.Location = New System.Drawing.Point(334, 11)
        Me.p7.Name = "p7"
        Me.p7.Size = New System.Drawing.Size(133, 79)
        Me.p7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.p7.TabIndex = 20
        Me.p7.TabStop = False
        '
        'lbl7
        '
        Me.lbl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl7.Location = New System.Drawing.Point(473, 16)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(148, 68)
        Me.lbl7.TabIndex = 21
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'p8
        '
        Me.p8.Location = New System.Drawing.Point(334, 11)
        Me.p8.Name = "p8"
        Me.p8.Size = New System.Drawing.Size(133, 79)
        Me.p8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.p8.TabIndex = 29
        Me.p8.TabStop = False
        '
        'p9
        '
        Me.p9.Location = New System.Drawing.Point(334, 11)
        Me.p9.Name = "p9"
        Me.p9.Size = New System.Drawing.Size(133, 79)
        Me.p9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.p9.TabIndex = 42
        Me.p9.TabStop = False
        '
        'p10
        '
        Me.p10.Location = New System.Drawing.Point(334, 11)
        Me.p10.Name = "p10"
        Me.p10.Size = New System.Drawing.Size(133, 79)
        Me.p10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.p10.TabIndex = 51
        Me.p10.TabStop = False
        '
        'p11
        '
        Me.p11.Location = New System.Drawing.Point(334, 11)
        Me.p11.Name = "p11"
        Me.p11.Size = New System.Drawing.Size(133, 79)
        Me.p11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.p11.TabIndex = 64
        Me.p11.TabStop = False
        '
        'p12
        '
        Me.p12.Location = New System.Drawing.Point(334, 11)
        Me.p12.Name = "p12"
        Me.p12.Size = New System.Drawing.Size(133, 79)
        Me.p12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.p12.TabIndex = 73
        Me.p12.TabStop = False
        '
        'lbl8
        '
        Me.lbl8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl8.Location = New System.Drawing.Point(473, 16)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(148, 68)
        Me.lbl8.TabIndex = 30
        Me.lbl8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl9
        '
        Me.lbl9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl9.Location = New System.Drawing.Point(473, 16)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(148, 68)
        Me.lbl9.TabIndex = 43
        Me.lbl9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl10
        '
        Me.lbl10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl10.Location = New System.Drawing.Point(473, 16)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(148, 68)
        Me.lbl10.TabIndex = 52
        Me.lbl10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl11
        '
        Me.lbl11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl11.Location = New System.Drawing.Point(473, 16)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(148, 68)
        Me.lbl11.TabIndex = 65
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl12
        '
        Me.lbl12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl12.Location = New System.Drawing.Point(473, 16)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(148, 68)
        Me.lbl12.TabIndex = 74
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kifa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(667, 698)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "kifa"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Коэффициенты использования"
        Me.Frame1.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me._Frame6_13.ResumeLayout(False)
        Me._Frame6_13.PerformLayout()
        Me._Frame6_12.ResumeLayout(False)
        Me._Frame6_12.PerformLayout()
        Me.Frame8.ResumeLayout(False)
        Me._Frame6_10.ResumeLayout(False)
        Me._Frame6_10.PerformLayout()
        Me._Frame6_11.ResumeLayout(False)
        Me._Frame6_11.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me._Frame6_9.ResumeLayout(False)
        Me._Frame6_9.PerformLayout()
        Me._Frame6_8.ResumeLayout(False)
        Me._Frame6_8.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me._Frame6_6.ResumeLayout(False)
        Me._Frame6_6.PerformLayout()
        Me._Frame6_7.ResumeLayout(False)
        Me._Frame6_7.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me._Frame6_5.ResumeLayout(False)
        Me._Frame6_5.PerformLayout()
        Me._Frame6_4.ResumeLayout(False)
        Me._Frame6_4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me._Frame6_2.ResumeLayout(False)
        Me._Frame6_2.PerformLayout()
        Me._Frame6_3.ResumeLayout(False)
        Me._Frame6_3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.p6, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Frame6_0.ResumeLayout(False)
        Me._Frame6_0.PerformLayout()
        Me._Frame6_1.ResumeLayout(False)
        Me._Frame6_1.PerformLayout()
        CType(Me.Frame6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents p6 As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents p7 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents p12 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents p11 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents p10 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents p9 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents p8 As System.Windows.Forms.PictureBox
End Class
End Namespace
