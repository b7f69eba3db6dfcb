Namespace TALDELIX
Partial Class Fm4
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        IsInitializing = False
        ak = New Single(20) {}
        ad = New Single(20) {}
        bk = New Single(20) {}
        bkn = New Single(20) {}
        bkv = New Single(20) {}
        bd = New Single(20) {}
        bdn = New Single(20) {}
        bdv = New Single(20) {}
        pen1 = New System.Drawing.Pen(System.Drawing.Color.Black)
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If (Not (components Is Nothing)) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents _Text3_12 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_11 As System.Windows.Forms.TextBox
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents _Text3_10 As System.Windows.Forms.TextBox
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents Ch2 As System.Windows.Forms.CheckBox
    Public WithEvents _Text3_9 As System.Windows.Forms.TextBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents Ch3 As System.Windows.Forms.CheckBox
    Public WithEvents Op2 As System.Windows.Forms.RadioButton
    Public WithEvents Op1 As System.Windows.Forms.RadioButton
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Ch4 As System.Windows.Forms.CheckBox
    Public WithEvents _Text3_7 As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents _Text3_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_4 As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents _Text3_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_0 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Ch1 As System.Windows.Forms.CheckBox
    Public WithEvents _Tbr2_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tbr2_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents Tbr2 As System.Windows.Forms.ToolStrip
    Public WithEvents _Tbr1_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tbr1_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tbr1_Button3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _Tbr1_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tbr1_Button5 As System.Windows.Forms.ToolStripButton
    Public WithEvents Tbr1 As System.Windows.Forms.ToolStrip
    Public WithEvents _Text3_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text3_8 As System.Windows.Forms.TextBox
    Public WithEvents __Tb1_2_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents __Tb1_2_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents __Tb1_2_Button3 As System.Windows.Forms.ToolStripButton
    Public WithEvents _Tb1_2 As System.Windows.Forms.ToolStrip
    Public WithEvents __Tb1_1_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents __Tb1_1_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents __Tb1_1_Button3 As System.Windows.Forms.ToolStripButton
End Class
End Namespace
