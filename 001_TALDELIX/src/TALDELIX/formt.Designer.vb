Namespace TALDELIX
Partial Friend Class formt
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        pen1 = New System.Drawing.Pen(System.Drawing.Color.White)
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
            If pen1 IsNot Nothing Then
                pen1.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents Check6 As System.Windows.Forms.CheckBox
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Text14 As System.Windows.Forms.TextBox
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Frame14 As System.Windows.Forms.GroupBox
    Public WithEvents Check5 As System.Windows.Forms.CheckBox
    Public WithEvents p5 As System.Windows.Forms.PictureBox
    Public WithEvents MSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Frame13 As System.Windows.Forms.GroupBox
    Public WithEvents p4 As System.Windows.Forms.PictureBox
    Public WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Public WithEvents p3 As System.Windows.Forms.PictureBox
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents _Text8_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text8_1 As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents _Option7_12 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_11 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_10 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_9 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_8 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_7 As System.Windows.Forms.RadioButton
    Public WithEvents _Option7_6 As System.Windows.Forms.RadioButton
    Public WithEvents Frame15 As System.Windows.Forms.GroupBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents pb1 As System.Windows.Forms.ProgressBar
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Check3 As System.Windows.Forms.CheckBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents _Label3_29 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Combo4 As System.Windows.Forms.ComboBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
End Class
End Namespace
