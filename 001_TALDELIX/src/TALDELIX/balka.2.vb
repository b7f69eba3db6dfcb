' A partial Windows Forms form class. Its constructor first gives its scalar fields starting
' values and allocates its fixed-size arrays, then calls InitializeComponent to build the
' controls. Dispose releases the components container, then passes the call to the base form. The
' rest of the code declares WithEvents fields for the form's group boxes, buttons, text boxes,
' check boxes, radio buttons, picture boxes and one ActiveX flex grid.
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Namespace TALDELIX
Partial Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' These fields are set before InitializeComponent, so any event handler that runs while
        ' the controls are built sees these values rather than bare defaults.
        s_status = ""
        i_podst_bez_verhn_setki = 0
        b_rtr = False
        b_cmd1 = False
        b_admin = False
        ' Visual Basic array bounds are upper bounds, so this holds 10 × 7 × 12 = 840 Shorts, each
        ' indexed from 0 and starting at 0.
        inyst1 = New Short(9, 6, 11) {}
        ' One white Pen is created per form instance here, not on each use.
        pen1 = New System.Drawing.Pen(System.Drawing.Color.White)
        ipsv = 0
        npsv = 0.0F
        ' Upper bound 12 gives 13 Singles, indices 0 to 12.
        jqjx = New Single(12) {}
        ' 7 × 9 = 63 Singles, all zero until assigned.
        jm = New Single(6, 8) {}
        jmm = New Single(6) {}
        jmm_ = New Single(6) {}
        ' 10 × 13 = 130 string slots, each Nothing until assigned, so readers must allow for
        ' Nothing.
        st13 = New String(9, 12) {}
        b_obmendvut = False
        ' 4 × 12 = 48 Doubles, all starting at 0.
        qkpb = New Double(3, 11) {}
        qeh0 = New Double(7, 6) {}
        IsInitializing = False
        ' 21 rows of 3 strings, each Nothing until assigned.
        sreg = New String(20, 2) {}
        ssvaya = ""
        ssvayaf = ""
        ' A Scripting FileSystemObject is a COM object, so constructing the form fails if that COM
        ' class cannot be created on the machine.
        fso = New Scripting.FileSystemObject()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call; on the finalizer path the managed
        ' components are left alone.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form's Dispose runs in both cases, so it frees its own resources even when
        ' Disposing is False.
        MyBase.Dispose(Disposing)
    End Sub

#Region "_Toolbar4_Button1"
#End Region
#Region "_Toolbar4_Button2"
#End Region
#Region "_Toolbar4_Button3"
#End Region
#Region "_Toolbar4_Button4"
#End Region
#Region "Toolbar4"
#End Region
#Region "_Frame8_1"
    ''' <summary>
    ''' WithEvents means any Handles clause naming this field is attached to whatever control is
    ''' assigned to it, so putting a new control in the field moves those handlers to it.
    ''' </summary>
    Public WithEvents _Frame8_1 As System.Windows.Forms.GroupBox
#End Region
#Region "Image6"
    Public WithEvents Image6 As System.Windows.Forms.PictureBox
#End Region
#Region "_Frame8_0"
    Public WithEvents _Frame8_0 As System.Windows.Forms.GroupBox
#End Region
#Region "_Command9_0"
    Public WithEvents _Command9_0 As System.Windows.Forms.Button
#End Region
#Region "_Command9_9"
    Public WithEvents _Command9_9 As System.Windows.Forms.Button
#End Region
#Region "_Command9_4"
    Public WithEvents _Command9_4 As System.Windows.Forms.Button
#End Region
#Region "Command7"
#End Region
#Region "_Combo1_1"
    Public WithEvents _Combo1_1 As System.Windows.Forms.ComboBox
#End Region
#Region "_Command9_1"
    Public WithEvents _Command9_1 As System.Windows.Forms.Button
#End Region
#Region "Text29"
    Public WithEvents Text29 As System.Windows.Forms.TextBox
#End Region
#Region "Text25"
    Public WithEvents Text25 As System.Windows.Forms.TextBox
#End Region
#Region "Text24"
    Public WithEvents Text24 As System.Windows.Forms.TextBox
#End Region
#Region "Text23"
    Public WithEvents Text23 As System.Windows.Forms.TextBox
#End Region
#Region "Label17"
    Public WithEvents Label17 As System.Windows.Forms.Label
#End Region
#Region "_Frame6_1"
    Public WithEvents _Frame6_1 As System.Windows.Forms.GroupBox
#End Region
#Region "_cmdrasch_0"
    Public WithEvents _cmdrasch_0 As System.Windows.Forms.Button
#End Region
#Region "_cmdrasch_1"
    Public WithEvents _cmdrasch_1 As System.Windows.Forms.Button
#End Region
#Region "MS2"
    ''' <summary>
    ''' MS2 is an ActiveX grid wrapper, so the form depends on that control being registered.
    ''' </summary>
    Public WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
#End Region
#Region "p5"
    Public WithEvents p5 As System.Windows.Forms.PictureBox
#End Region
#Region "_Command9_6"
    Public WithEvents _Command9_6 As System.Windows.Forms.Button
#End Region
#Region "_Command9_5"
    Public WithEvents _Command9_5 As System.Windows.Forms.Button
#End Region
#Region "Frame12"
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
#End Region
#Region "Frame11"
    Public WithEvents Frame11 As System.Windows.Forms.GroupBox
#End Region
#Region "MS6"
#End Region
#Region "_Command9_12"
    Public WithEvents _Command9_12 As System.Windows.Forms.Button
#End Region
#Region "_Command9_11"
    Public WithEvents _Command9_11 As System.Windows.Forms.Button
#End Region
#Region "_Check2_4"
    Public WithEvents _Check2_4 As System.Windows.Forms.CheckBox
#End Region
#Region "_Command9_10"
    Public WithEvents _Command9_10 As System.Windows.Forms.Button
#End Region
#Region "MS5"
#End Region
#Region "MS1"
#End Region
#Region "MS4"
#End Region
#Region "_Check2_1"
    Public WithEvents _Check2_1 As System.Windows.Forms.CheckBox
#End Region
#Region "_Frame14_3"
    Public WithEvents _Frame14_3 As System.Windows.Forms.GroupBox
#End Region
#Region "_Text1_11"
    Public WithEvents _Text1_11 As System.Windows.Forms.TextBox
#End Region
#Region "_Command9_8"
    Public WithEvents _Command9_8 As System.Windows.Forms.Button
#End Region
#Region "_Command9_7"
    Public WithEvents _Command9_7 As System.Windows.Forms.Button
#End Region
#Region "_Text1_7"
    Public WithEvents _Text1_7 As System.Windows.Forms.TextBox
#End Region
#Region "_Text1_3"
    Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
#End Region
#Region "Ch4"
    Public WithEvents Ch4 As System.Windows.Forms.CheckBox
#End Region
#Region "Ch3"
    Public WithEvents Ch3 As System.Windows.Forms.CheckBox
#End Region
#Region "_Option7_5"
    Public WithEvents _Option7_5 As System.Windows.Forms.RadioButton
#End Region
#Region "_Option7_4"
    Public WithEvents _Option7_4 As System.Windows.Forms.RadioButton
#End Region
#Region "_Option7_3"
    Public WithEvents _Option7_3 As System.Windows.Forms.RadioButton
#End Region
#Region "_Option7_2"
    Public WithEvents _Option7_2 As System.Windows.Forms.RadioButton
#End Region
#Region "_Option7_1"
    Public WithEvents _Option7_1 As System.Windows.Forms.RadioButton
#End Region
#Region "_Option7_0"
    Public WithEvents _Option7_0 As System.Windows.Forms.RadioButton
#End Region
#Region "Text16"
    Public WithEvents Text16 As System.Windows.Forms.TextBox
#End Region
#Region "Text14"
    Public WithEvents Text14 As System.Windows.Forms.TextBox
#End Region
#Region "_Frame14_0"
    Public WithEvents _Frame14_0 As System.Windows.Forms.GroupBox
#End Region
#Region "Text10"
#End Region
#Region "_Frame14_4"
    ''' <summary>
    ''' The last of the control fields; InitializeComponent creates and assigns them all.
    ''' </summary>
    Public WithEvents _Frame14_4 As System.Windows.Forms.GroupBox
#End Region

End Class
End Namespace
