' Handles the beam form's toolbar and menu clicks. These cover moving the split between the two
' plot panels, changing kmas, switching display options that are mirrored into the Check2 boxes,
' and choosing a cross-section shape. Choosing a shape swaps the sketch and the dimension fields,
' then re-runs the reinforcement handlers and the recalculation. The handlers share form-level
' state (kmas, ikons, kkvv1, iredd, siredd). After a change they follow one order: ris1, risq and
' rist draw, ch3jk runs next, and rism draws only if ikons is then 0.
Option Strict Off
Option Explicit On
Imports System.math
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Namespace TALDELIX
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each button is told apart by its position in the owning toolbar, not by its name, so
    ''' reordering the toolbar items changes which action a button performs.
    ''' </summary>
    Private Sub Toolbar2_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar2_Button1.Click, _Toolbar2_Button2.Click, _Toolbar2_Button3.Click, _Toolbar2_Button4.Click
        Dim Button As ToolStripItem = CType(eventSender, ToolStripItem)
        ' Items 1 and 2 move the boundary between the upper panel (Frame11, p3) and the lower one
        ' (Frame12, p4, p5) by 100 twips. The side that shrinks must not already be under 1000
        ' twips high.
        If Button.Owner.Items.IndexOf(Button) = 1 Then
            ' The limit is checked in twips after each 100-twip step. For example, a panel 1100
            ' twips high may shrink to 1000, and then to 900 because 1000 is not under 1000, after
            ' which it is blocked. Leaving early here also skips the redraw at the end.
            If VB6.PixelsToTwipsY(Frame11.Height) < 1000 Then Exit Sub
            Frame11.Height = Frame11.Height - VB6.TwipsToPixelsY(100)
            p3.Height = p3.Height - VB6.TwipsToPixelsY(100)
            Frame12.Top = Frame12.Top - VB6.TwipsToPixelsY(100)
            Frame12.Height = Frame12.Height + VB6.TwipsToPixelsY(100)
            p4.Height = p4.Height + VB6.TwipsToPixelsY(100)
            p5.Height = p5.Height + VB6.TwipsToPixelsY(100)
        Else
            If Button.Owner.Items.IndexOf(Button) = 2 Then
                If VB6.PixelsToTwipsY(Frame12.Height) < 1000 Then Exit Sub
                Frame11.Height = Frame11.Height + VB6.TwipsToPixelsY(100)
                p3.Height = p3.Height + VB6.TwipsToPixelsY(100)
                Frame12.Top = Frame12.Top + VB6.TwipsToPixelsY(100)
                Frame12.Height = Frame12.Height - VB6.TwipsToPixelsY(100)
                p4.Height = p4.Height - VB6.TwipsToPixelsY(100)
                p5.Height = p5.Height - VB6.TwipsToPixelsY(100)
            End If
        End If

        ' Items at index 3 or above change the plot scale, and this is refused when ch3jk leaves
        ' ikons at 1. Items 1 and 2 skip this check and go straight to the redraw.
        If Not Button.Owner.Items.IndexOf(Button) < 3 Then
            ch3jk()
            If ikons = 1 Then
                MsgBox("Недоступно для многопролетной балки.", MsgBoxStyle.Exclamation, "Внешний вид эпюр")
                Exit Sub
            End If
        End If

        ' kmas never drops below 1 through this button. From 3 it goes to 2, but from 1 it stays 1
        ' because 1 - 1 is not above 0. Incrementing has no upper bound.
        If Button.Owner.Items.IndexOf(Button) = 3 And kmas - 1 > 0 Then kmas = kmas - 1
        If Button.Owner.Items.IndexOf(Button) = 4 Then kmas = kmas + 1
        ' ikons is read right after ch3jk, so ch3jk must stay ahead of the rism test.
        risq()
        rist()
        ch3jk()
        If ikons = 0 Then rism()
    End Sub

    ''' <summary>
    ''' Items 1 and 2 act as one exclusive pair, and items 4, 5 and 6 as an exclusive trio. Clicking
    ''' an item already checked, or any click while ijjdd is 1, changes nothing.
    ''' </summary>
    Private Sub Toolbar3_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar3_Button1.Click, _Toolbar3_Button2.Click, _Toolbar3_Button3.Click, _Toolbar3_Button4.Click, _Toolbar3_Button5.Click, _Toolbar3_Button6.Click
        Dim Button As ToolStripItem = CType(eventSender, ToolStripItem)

        If Button.Owner.Items.IndexOf(Button) = 1 And _Toolbar3_Button1.Checked = True Then Exit Sub
        If Button.Owner.Items.IndexOf(Button) = 2 And _Toolbar3_Button2.Checked = True Then Exit Sub

        If Button.Owner.Items.IndexOf(Button) = 4 And _Toolbar3_Button4.Checked = True Then Exit Sub
        If Button.Owner.Items.IndexOf(Button) = 5 And _Toolbar3_Button5.Checked = True Then Exit Sub
        If Button.Owner.Items.IndexOf(Button) = 6 And _Toolbar3_Button6.Checked = True Then Exit Sub
        If ijjdd = 1 Then Exit Sub
        If Button.Owner.Items.IndexOf(Button) = 1 Then
            ' Choosing item 1 forces item 4 on and disables items 5 and 6. Every other click
            ' re-enables them.
            _Toolbar3_Button1.Checked = True : _Toolbar3_Button2.Checked = False : _Toolbar3_Button4.Checked = True : _Toolbar3_Button5.Checked = False : _Toolbar3_Button6.Checked = False
            Toolbar3.Items(6).Enabled = False : CType(Toolbar3.Items(4), ToolStripButton).Checked = True : Toolbar3.Items(5).Enabled = False
        Else
            Toolbar3.Items(6).Enabled = True : Toolbar3.Items(5).Enabled = True
        End If

        If Button.Owner.Items.IndexOf(Button) = 2 Then _Toolbar3_Button2.Checked = True : _Toolbar3_Button1.Checked = False
        If Button.Owner.Items.IndexOf(Button) = 4 Then _Toolbar3_Button4.Checked = True : _Toolbar3_Button5.Checked = False : _Toolbar3_Button6.Checked = False
        If Button.Owner.Items.IndexOf(Button) = 5 Then _Toolbar3_Button4.Checked = False : _Toolbar3_Button5.Checked = True : _Toolbar3_Button6.Checked = False
        If Button.Owner.Items.IndexOf(Button) = 6 Then _Toolbar3_Button4.Checked = False : _Toolbar3_Button5.Checked = False : _Toolbar3_Button6.Checked = True

        If Button.Owner.Items.IndexOf(Button) = 6 Then Command4.Text = "Балка"

        ' kkvv1 is 1 only while Check2(2) and Check2(3) are being set, so any handler fired by
        ' those check-state changes sees 1. It is back to 0 before the recalculation starts.
        kkvv1 = 1
        ' Check2(2) ends up checked when item 2 or item 6 is on, and Check2(3) when item 5 or item
        ' 6 is on.
        If _Toolbar3_Button2.Checked = True Then Check2(2).CheckState = CheckState.Checked Else Check2(2).CheckState = CheckState.Unchecked
        If _Toolbar3_Button5.Checked = True Then Check2(3).CheckState = CheckState.Checked Else Check2(3).CheckState = CheckState.Unchecked
        If _Toolbar3_Button6.Checked = True Then Check2(2).CheckState = CheckState.Checked : Check2(3).CheckState = CheckState.Checked
        kkvv1 = 0
        pro()
        ris1()
        risq()
        rist()
        ch3jk()
        If ikons = 0 Then rism()

    End Sub

    ''' <summary>
    ''' Selects one of four section shapes. The rest of the handler runs only when the clicked
    ''' button already reads as checked here. Otherwise the button is re-checked and the handler
    ''' ends at metka.
    ''' </summary>
    Private Sub Toolbar4_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar4_Button1.Click, _Toolbar4_Button2.Click, _Toolbar4_Button3.Click, _Toolbar4_Button4.Click
        Dim c, b As Single
        Dim Button As ToolStripItem = CType(eventSender, ToolStripItem)

        If Button.Owner.Items.IndexOf(Button) = 1 And _Toolbar4_Button1.Checked = False Then _Toolbar4_Button1.Checked = True : GoTo metka
        If Button.Owner.Items.IndexOf(Button) = 2 And _Toolbar4_Button2.Checked = False Then _Toolbar4_Button2.Checked = True : GoTo metka
        If Button.Owner.Items.IndexOf(Button) = 3 And _Toolbar4_Button3.Checked = False Then _Toolbar4_Button3.Checked = True : GoTo metka
        If Button.Owner.Items.IndexOf(Button) = 4 And _Toolbar4_Button4.Checked = False Then _Toolbar4_Button4.Checked = True : GoTo metka
        CheckBox1.Visible = False
        Label1(1).Text = "b(м) :"
        ' Shape 1 hides all the extra dimension fields and shows CheckBox1. Shapes 2 to 4 show the
        ' fields they need and relabel Label1(1).
        If Button.Owner.Items.IndexOf(Button) = 1 Then
            SetImage6(sdir_ & "s1-1.gif")
            _Toolbar4_Button2.Checked = False : _Toolbar4_Button3.Checked = False : _Toolbar4_Button4.Checked = False
            Label1(1).Visible = False : Label1(2).Visible = False : Text1(22).Visible = False
            Label1(3).Visible = False : Text1(15).Visible = False : Text1(23).Visible = False
            CheckBox1.Visible = True
        Else
            ' Every non-first shape clears Check2(1) and reports why.
            If Check2(1).CheckState = CheckState.Checked Then
                Check2(1).CheckState = CheckState.Unchecked
                MsgBox("Для неквадратных сечений отключен параметр 'Размер сечения в пролетах различный'.", MsgBoxStyle.Information, "Параметры расчета")
            End If
            ' With a nonzero value in Text1(8) and kfw equal to 9960, a non-first shape is
            ' refused. The toolbar is put back to shape 1 and the handler leaves before any
            ' recalculation.
            If Val(Text1(8).Text) <> 0 And kfw = 9960 Then
                MsgBox("В программе реализован расчет методом предельных усилий внецентренно сжатых и внецентренно растянутых элементов только с прямоугольной формой сечения. Для проверки непрямоугольных сечений воспользуйтесь расчетом по НДМ.", MsgBoxStyle.Exclamation, "Исходные данные")
                CType(Toolbar4.Items(1), ToolStripButton).Checked = True
                CType(Toolbar4.Items(2), ToolStripButton).Checked = False
                CType(Toolbar4.Items(3), ToolStripButton).Checked = False
                CType(Toolbar4.Items(4), ToolStripButton).Checked = False
                Exit Sub
            End If

            If Button.Owner.Items.IndexOf(Button) = 2 Then
                SetImage6(sdir_ & "s3-1_1.gif")
                _Toolbar4_Button1.Checked = False : _Toolbar4_Button3.Checked = False : _Toolbar4_Button4.Checked = False
                Label1(1).Visible = True : Label1(2).Visible = True : Label1(3).Visible = True : Text1(15).Visible = True : Text1(22).Visible = True : Text1(23).Visible = True
                Label1(1).Text = "b'/b1(м) :"
            End If

            If Button.Owner.Items.IndexOf(Button) = 3 Then
                Label1(1).Text = "b'(м) :"
                SetImage6(sdir_ & "s4-1-1.gif")
                _Toolbar4_Button2.Checked = False : _Toolbar4_Button1.Checked = False : _Toolbar4_Button4.Checked = False
                Label1(1).Visible = True : Label1(3).Visible = True : Text1(15).Visible = True : Text1(23).Visible = True
                Label1(2).Visible = False : Text1(22).Visible = False
            End If

            If Button.Owner.Items.IndexOf(Button) = 4 Then
                SetImage6(sdir_ & "s5-1_1.gif") : _Toolbar4_Button2.Checked = False : _Toolbar4_Button3.Checked = False : _Toolbar4_Button1.Checked = False
                Label1(1).Text = "b1(м) :" : Label1(1).Visible = True : Label1(3).Visible = True : Text1(15).Visible = True : Text1(23).Visible = True
                Label1(2).Visible = False : Text1(22).Visible = False
            End If
        End If

        ' dvut() runs only when a shape other than 1 is selected.
        If _Toolbar4_Button1.Checked = False Then dvut() : c = jb : b = jb_ Else c = Val(Text1(1).Text) * 100 : b = Val(Text1(1).Text) * 100

        ' siredd carries the text to use and iredd the mode into the called click handlers, and
        ' both are cleared afterwards. When qqq is checked, both calls run with iredd 2 and take
        ' their text from shp and shp1. Otherwise krst runs with iredd 1 and ksst with iredd 2,
        ' each using its own text. A zero value in krst or ksst skips that call.
        If qqq.Checked Then
            iredd = 2 : siredd = shp.Text : If Val(krst.Text) <> 0 Then shp_Click(shp, New System.EventArgs)
            siredd = shp1.Text : If Val(ksst.Text) <> 0 Then shp1_Click(shp1, New System.EventArgs)
            iredd = 0
        Else
            If Val(krst.Text) = 0 Then
            Else
                iredd = 1
                siredd = krst.Text
                krst_Click(krst, New System.EventArgs)
                iredd = 0
            End If
            If Val(ksst.Text) = 0 Then
            Else
                iredd = 2
                siredd = ksst.Text
                ksst_Click(ksst, New System.EventArgs)
                iredd = 0
            End If
        End If

        ' Recalculation runs only after the section and reinforcement state above is settled.
        stat()
        m_obn()
        chist()


metka:
    End Sub
    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the picture box never shows a
    ''' disposed image. If Image.FromFile throws, for example on a missing file, the old image stays
    ''' in place. Image.FromFile keeps the file locked until its image is disposed.
    ''' </summary>
    Private Sub SetImage6(ByVal path As String)
        Dim old As Image = Image6.Image
        Image6.Image = Image.FromFile(path)
        If old IsNot Nothing Then old.Dispose()
    End Sub
    ''' <summary>
    ''' Toggles usv and keeps Check2(0) in step, writing it only when it differs.
    ''' </summary>
    Public Sub usv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles usv.Click
        If (usv.Checked) = False Then
            usv.Checked = True
            If Check2(0).CheckState = CheckState.Unchecked Then Check2(0).CheckState = CheckState.Checked
        Else
            usv.Checked = False
            If Check2(0).CheckState = CheckState.Checked Then Check2(0).CheckState = CheckState.Unchecked
        End If
        ' Being a single-line If, every statement after Then, including the nested ikons test,
        ' runs only when Combo1(1) is hidden and the program was started with no command-line
        ' arguments.
        If Combo1(1).Visible = False And Command() = "" Then ris1() : risq() : ch3jk() : If ikons = 0 Then rism()
    End Sub
    Public Sub vnecent_sluch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vnecent_sluch.Click
        If vnecent_sluch.Checked Then vnecent_sluch.Checked = False Else vnecent_sluch.Checked = True
    End Sub
    ''' <summary>
    ''' Selects www and clears qqq. This choice decides which branch of the reinforcement step in
    ''' the section handler is taken.
    ''' </summary>
    Public Sub www_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles www.Click
        www.Checked = True : qqq.Checked = False
    End Sub
    ''' <summary>
    ''' Plain check toggle with no recalculation, like the other one-line handlers here.
    ''' </summary>
    Public Sub xxx0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xxx0.Click
        If xxx0.Checked Then xxx0.Checked = False Else xxx0.Checked = True
    End Sub
    Public Sub xxx1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xxx1.Click
        If xxx1.Checked Then xxx1.Checked = False Else xxx1.Checked = True
    End Sub
    Public Sub xxx2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xxx2.Click
        If xxx2.Checked Then xxx2.Checked = False Else xxx2.Checked = True
    End Sub
    Public Sub yth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles yth.Click
        If yth.Checked Then yth.Checked = False Else yth.Checked = True
    End Sub
End Class
End Namespace
