' Menu and toolbar handlers for a section form. They compute equivalent bar layouts for other
' diameters, or layouts from a required reinforcement percentage, and take bar and stirrup spacing
' input. Both calculations read the bar area table qd and the section fields in Text1, blank rows
' that fall under a per-index spacing bound, and write counts to Text3, spacings to Text4 and a
' report to Text5. The spacing handlers can run unattended: when iredd is nonzero they take their
' value from siredd instead of prompting. The toolbar handlers switch which load input boxes and
' picture are shown; some also redraw.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.CompilerServices
Namespace balka
Partial Friend Class balka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' rszo toggles itself on click, while rsh and rgh act as a pair: clicking rsh checks it and
    ''' clears rgh.
    ''' </summary>
    Public WithEvents rszo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents shh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rgh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rsh As System.Windows.Forms.ToolStripMenuItem

    Sub rhyh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rhyh.Click
        Dim b, f As Short
        Dim h As Double
        ' When Text2's back color is &HC0C0C0, Command3's handler runs before any checks.
        If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HC0C0C0 Then Command3_Click(Command3, New System.EventArgs())
        If errtg.Checked = False Then MsgBox("Для расчета эквивалентного армирования необходимо выбрать режим проверки продольного армирования, указать диаметр арматуры (верхней или нижней) и задать для нее шаг. В результате расчета для других диаметров арматуры будет подобран требуемый шаг.", MsgBoxStyle.Exclamation, "Расчет эквивалентного армирования") : Exit Sub
        ' Text2's back color picks the reference layer: &HFFC0C0 takes the top bar index KCHS,
        ' spacing shp1 and count ksst; &HC0C0FF takes the bottom set KCHR, shp and krst. KCHS or
        ' KCHR of -1 means no diameter is chosen.
        If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HFFC0C0 Then
            If KCHS = -1 Or VB.Val(shp1.Text) = 0 Then MsgBox("Укажите диаметр арматуры и шаг !", MsgBoxStyle.Exclamation, "Расчет эквивалентного армирования") : Exit Sub
            f = KCHS : h = VB.Val(shp1.Text) : b = VB.Val(ksst.Text)
        End If
        If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HC0C0FF Then
            If KCHR = -1 Or VB.Val(shp.Text) = 0 Then MsgBox("Укажите диаметр арматуры и шаг !", MsgBoxStyle.Exclamation, "Расчет эквивалентного армирования") : Exit Sub
            h = VB.Val(shp.Text) : f = KCHR : b = VB.Val(krst.Text)
        End If

        Text3.Text = "" : Text4.Text = "" : Text6.Text = ""
        Dim a, c, d, e As Short
        Dim g, i As Double
        ' g is reinforcement per unit width and i is total area for the reference bar. For
        ' example, with qd(f+1) = 2 and h = 200, g = 0.01, which the report shows as 10.0.
        g = qd(f + 1) / h
        i = qd(f + 1) * b
        c = b

        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        Text5.Text = ""
        Text5.Text = "Расчет эквивалентного армирования :" & vbCrLf & vbCrLf
        sys9 = sys8
        Text5.Text = Text5.Text & "Интенсивность армирования, см2/м - " & Format(g * 1000, "0.0##") & vbCrLf
        ' OR-ing OkCancel (1) with AbortRetryIgnore (2) gives the Yes/No/Cancel buttons. The reply
        ' is 6 for Yes, 7 for No and 2 for Cancel. Yes fits a whole bar count into the section
        ' width. No keeps only the equal-intensity spacing qd(e)/g.
        a = MsgBox("Выполнить расчет для заданной ширины сечения ?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore, "Расчет эквивалентного армирования")
        If a = 2 Then Exit Sub
        For e = 1 To 16
            ' Spacing that gives the same intensity with bar e. In the example above, a bar with
            ' qd(e) = 4 gives d = 400.
            d = qd(e) / g
            If a = 7 Then GoTo rrr
            ' Adding 0.5 before rounding with the "0" format pushes counts upward: i/qd(e) = 3.2
            ' becomes 4. A zero result is raised to one bar.
            b = VB.Val(Format(i / qd(e) + 0.5, "0"))
            If b = 0 Then b = 1
            ' The reference diameter keeps the count the user entered, so its own row reproduces
            ' the input.
            If e = f + 1 Then b = c
            ' With more than one bar, spacing is the width term 1000*Text1(1), less 20 times the
            ' layer's cover field, split over b-1 gaps. For example, Text1(1) = 1, cover 3 and b =
            ' 6 give (1000-60)/5+0.01 = 188.01.
            If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HFFC0C0 And b > 1 Then d = (1000 * VB.Val(Text1.Item(1).Text) - 20 * VB.Val(Text1.Item(25).Text)) / (b - 1) + 0.01
            If System.Drawing.ColorTranslator.ToOle(Text2.BackColor) = &HC0C0FF And b > 1 Then d = (1000 * VB.Val(Text1.Item(1).Text) - 20 * VB.Val(Text1.Item(20).Text)) / (b - 1) + 0.01
            If b = 1 Then d = 1000 * VB.Val(Text1.Item(1).Text)
rrr:
            ' Each diameter index has its own lower bound on spacing. A row below it is blanked to
            ' d = 0 and b = 0. For index 1 the bound depends on whether Text2 starts with 5 or 6.
            If e = 1 And d < 10 And VB.Val(VB.Left(Text2.Text, 3)) = 5 Then d = 0 : b = 0
            If e = 1 And d < 12 And VB.Val(VB.Left(Text2.Text, 3)) = 6 Then d = 0 : b = 0
            If e = 2 And d < 14 Then d = 0 : b = 0
            If e = 3 And d < 16 Then d = 0 : b = 0
            If e = 4 And d < 18 Then d = 0 : b = 0
            If e = 5 And d < 20 Then d = 0 : b = 0
            If e = 6 And d < 24 Then d = 0 : b = 0
            If e = 7 And d < 28 Then d = 0 : b = 0
            If e = 8 And d < 32 Then d = 0 : b = 0
            If e = 9 And d < 36 Then d = 0 : b = 0
            If e = 10 And d < 40 Then d = 0 : b = 0
            If e = 11 And d < 44 Then d = 0 : b = 0
            If e = 12 And d < 50 Then d = 0 : b = 0
            If e = 13 And d < 56 Then d = 0 : b = 0
            If e = 14 And d < 64 Then d = 0 : b = 0
            If e = 15 And d < 72 Then d = 0 : b = 0
            If e = 16 And d < 80 Then d = 0 : b = 0
            Dim s As String
            s = ""
            ' In No mode a row that is kept writes only its spacing. A blanked row still writes
            ' its zero count to Text3.
            If d = 0 And b = 0 Then
            ElseIf a = 7 Then
                GoTo mmm
            End If
            sys9 = sys8
            Text3.Text = Text3.Text & Str(b) & vbCrLf
mmm:
            Text4.Text = Text4.Text & Str(d) & vbCrLf
        Next e
    End Sub

    Sub rsh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rsh.Click
        rsh.Checked = True : rgh.Checked = False
        sys9 = sys8
    End Sub

    Private Sub ScriptControl1_Error()

    End Sub

    Sub rszo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rszo.Click
        sys9 = sys8
        If rszo.Checked = True Then rszo.Checked = False : Exit Sub
        rszo.Checked = True
    End Sub

    Sub rt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rt1.Click
        ' rt1 works as a five-item radio group: every other item is unchecked and the clicked one
        ' is checked.
        Dim Index As Short = rt1.GetIndex(eventSender)
        Dim i As Short
        For i = 0 To 4
            If i <> Index Then rt1(i).Checked = False
        Next i
        sys9 = sys8
        rt1(Index).Checked = True
    End Sub

    Sub rtee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rtee.Click
        Dim bp As Single
        Dim bpp As Short
        Dim qbh, as9, mppp As Double
        Dim m, i As Short
        ' The percentage must be typed in pra, and pra is disabled while SP63 percentage handling
        ' is on.
        If pra.Enabled = False Then MsgBox("Отключите учет % армирования по СП63 и задайте процент армирования !", MsgBoxStyle.Exclamation, "Расчет по проценту армирования") : Exit Sub
        If VB.Val(pra.Text) = 0 Then MsgBox("Задайте процент армирования !", MsgBoxStyle.Exclamation, "Расчет по проценту армирования") : Exit Sub
        ' Clearing all sixteen diameter options and both chosen indices leaves the run bound to no
        ' single bar. The two command handlers then reset the related state.
        For i = 0 To 15
            Option3(i).Checked = False
        Next i
        KCHS = -1 : KCHR = -1
        Command3_Click(Command3, New System.EventArgs()) : Command5_Click(Command5, New System.EventArgs())
        Text3.Text = "" : Text4.Text = "" : Text6.Text = ""
        Label11.Text = " % армир"
        ToolTip1.SetToolTip(Label11, "Процент армирования не менее 0.1% !")
        ' qb and qh are width and height scaled by 100. qbh is the required steel area,
        ' qb*qh*percent/100.
        qb = VB.Val(Text1.Item(1).Text) * 100 : qh = VB.Val(Text1.Item(0).Text) * 100
        qbh = VB.Val(Text1.Item(0).Text) * 100 * VB.Val(Text1.Item(1).Text) * 100 * VB.Val(pra.Text) / 100
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
        Text5.Text = ""
        Text5.Text = "Расчет по проценту армирования :" & vbCrLf & vbCrLf
        sys9 = sys8
        Text5.Text = Text5.Text & "Площадь сечения, см2 - " & Format(VB.Val(Text1.Item(0).Text) * 100 * VB.Val(Text1.Item(1).Text) * 100, "0.00") & vbCrLf
        Text5.Text = Text5.Text & "Процент армирования  - " & Format(VB.Val(pra.Text), "0.000") & vbCrLf
        Text5.Text = Text5.Text & "Требуемая площадь армирования, см2 - " & Format(qbh, "0.00") & vbCrLf

        For bpp = 1 To 16
            ' With no bottom spacing set, the count is the whole number of bars fitting qbh, plus
            ' one. For example, qbh = 10 and qd = 3 give Fix(3.33) = 3, so bp = 4. Spacing then
            ' divides the clear width, less twice the Text1(20) cover, over those 3 gaps.
            If VB.Val(shp.Text) = 0 Then
                bp = CShort(Str(Fix(qbh / qd(bpp)) + 1))
                If bp > 1 Then m = Int(10 * (qb - 2 * VB.Val(Text1.Item(20).Text)) / Fix(qbh / qd(bpp))) Else m = qb * 10
            Else
                ' With a fixed spacing, the count is how many bars fit the clear width at that
                ' step. A layout whose total area stays under qbh gets bp = 0. m just echoes the
                ' spacing back.
                as9 = VB.Val(shp.Text) / 10 : bp = Fix((qb - 2 * VB.Val(Text1.Item(20).Text)) / as9 + 1)
                If bp * qd(bpp) < qbh Then bp = 0
                m = Fix(as9 * 10)
            End If

            ' These are the same per-index minimum spacing bounds as in the equivalent
            ' calculation.
            If bpp = 1 And m < 10 And VB.Val(VB.Left(Text2.Text, 3)) = 5 Then m = 0 : bp = 0
            If bpp = 1 And m < 12 And VB.Val(VB.Left(Text2.Text, 3)) = 6 Then m = 0 : bp = 0
            If bpp = 2 And m < 14 Then m = 0 : bp = 0
            If bpp = 3 And m < 16 Then m = 0 : bp = 0
            If bpp = 4 And m < 18 Then m = 0 : bp = 0
            If bpp = 5 And m < 20 Then m = 0 : bp = 0
            If bpp = 6 And m < 24 Then m = 0 : bp = 0
            If bpp = 7 And m < 28 Then m = 0 : bp = 0
            If bpp = 8 And m < 32 Then m = 0 : bp = 0
            If bpp = 9 And m < 36 Then m = 0 : bp = 0
            If bpp = 10 And m < 40 Then m = 0 : bp = 0
            If bpp = 11 And m < 44 Then m = 0 : bp = 0
            If bpp = 12 And m < 50 Then m = 0 : bp = 0
            If bpp = 13 And m < 56 Then m = 0 : bp = 0
            If bpp = 14 And m < 64 Then m = 0 : bp = 0
            If bpp = 15 And m < 72 Then m = 0 : bp = 0
            If bpp = 16 And m < 80 Then m = 0 : bp = 0
            Dim s As String
            s = ""
            If m = 0 And bp = 0 Then
            Else
                mppp = 0
                ' Achieved percentage for this layout. Blanked rows add nothing to Text6, while
                ' Text3 and Text4 still get one line each.
                Text6.Text = Text6.Text & Format(bp * qd(bpp) / qb / qh * 100, " 0.000") & vbCrLf
                Dim sta As String = pra.Text
                ' A layout below the requested percentage shows "%" in the spacing column instead
                ' of a number.
                If VB.Val(sta) <> 0 And bp <> 0 And bp * qd(bpp) / qb / qh * 100 < VB.Val(sta) Then s = "%" Else s = ""
            End If
            Text3.Text = Text3.Text & Str(bp) & vbCrLf
            sys9 = sys8
            If s = "" Then Text4.Text = Text4.Text & Str(m) & vbCrLf
            If s <> "" Then Text4.Text = Text4.Text & "%" & vbCrLf
        Next bpp
    End Sub

    Sub shh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shh.Click
        Dim ch As String
        Dim i_sle As Short
        sys9 = sys8
        ' When iredd is nonzero the value comes from siredd without a prompt.
        If iredd = 0 Then ch = InputBox("Введите значение шага в мм кратно 10мм:", "Шаг хомутов", "") Else ch = siredd
        If ch = "" Then Exit Sub
        i_sle = InStr(1, ch, ",", CompareMethod.Text)
        ' Only the first comma becomes a dot, because Val reads only a dot as the decimal
        ' separator.
        If i_sle > 0 Then ch = VB.Left(ch, i_sle - 1) & "." & VB.Right(ch, Len(ch) - i_sle)
        ' The absolute value is truncated to whole tens. For example, 257 shows as 250 in the
        ' menu, while Text1(12) stores 25, the count of tens.
        shh.Text = Format(Fix((System.Math.Abs(VB.Val(ch))) / 10) * 10, "0") & " - " & "Шаг хомутов, мм (0-произвольно)"
        Text1.Item(12).Text = Format(Fix((System.Math.Abs(VB.Val(ch))) / 10), "0")
        stat()
        ' zapoma is called only on the prompted path.
        If iredd = 0 Then zapoma()
    End Sub

    Sub shp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shp.Click
        Dim ch As String
        Dim i_sle As Short
        Dim qwb As Single
        If iredd = 0 Then ch = InputBox("Введите значение шага, мм", "Шаг продольной нижней") Else ch = siredd
        If ch = "" Then Exit Sub
        i_sle = InStr(1, ch, ",", CompareMethod.Text)
        If i_sle > 0 Then ch = VB.Left(ch, i_sle - 1) & "." & VB.Right(ch, Len(ch) - i_sle)
        sys9 = sys8

        shp.Text = Format(Val(ch), "0") & " - " & "Шаг нижней арматуры,мм (0-произвольно)"
        If Val(ch) = 0 Then krst.Text = "0" & " - " & "Количество нижних стержней (0-произвольно)"
        If Val(ch) <> 0 Then
            ' The width comes from Text1(1)*100 when the toolbar button is checked. Otherwise dvut
            ' must run first so that jb holds it.
            If _Toolbar4_Button1.Checked = True Then qwb = Val(Text1.Item(1).Text) * 100 Else dvut() : qwb = jb
            ' Count = Fix((width - 2*cover)/spacing*10 + 1.01). For example, width 100, cover 3
            ' and spacing 200 give 94/200*10 + 1.01 = 5.71, so 5 bars. When iredd is 1 the count
            ' is taken from siredd1 instead.
            If iredd <> 1 Then krst.Text = Format(Fix((qwb - 2 * Val(Text1(20).Text)) / Val(ch) * 10 + 1.01), "0") & " - " & "Количество нижних стержней (0-произвольно)"
            If iredd = 1 Then krst.Text = siredd1
        End If

        stat()
        If iredd <> 1 Then zapoma()
    End Sub

    Sub shp1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shp1.Click
        Dim ch As String
        Dim i_sle As Short
        Dim qwb As Single
        If iredd = 0 Then ch = InputBox("Введите значение шага, мм", "Шаг продольной верхней") Else ch = siredd
        If ch = "" Then Exit Sub
        i_sle = InStr(1, ch, ",", CompareMethod.Text)
        If i_sle > 0 Then ch = VB.Left(ch, i_sle - 1) & "." & VB.Right(ch, Len(ch) - i_sle)
        sys9 = sys8

        shp1.Text = Format(Val(ch), "0") & " - " & "Шаг верхней арматуры,мм (0-произвольно)"
        If Val(ch) = 0 Then ksst.Text = "0" & " - " & "Количество верхних стержней (0-произвольно)"
        If Val(ch) <> 0 Then
            ' Same as the bottom layer, but it uses jb_ and the Text1(25) cover.
            If _Toolbar4_Button1.Checked = True Then qwb = Val(Text1.Item(1).Text) * 100 Else dvut() : qwb = jb_
            If iredd <> 1 Then ksst.Text = Format(Fix((qwb - 2 * Val(Text1(25).Text)) / Val(ch) * 10 + 1.01), "0") & " - " & "Количество верхних стержней (0-произвольно)"
            If iredd = 1 Then ksst.Text = siredd1
        End If
        stat()
        If iredd <> 1 Then zapoma()
    End Sub

    Private Sub Slider1_Click()
    End Sub

    Sub t319_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles t319.Click
        If t319.Checked = True Then
            t319.Checked = False
        Else
            t319.Checked = True
        End If
    End Sub

    Private Sub Tb4_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _Tb4_Button1.Click, _Tb4_Button2.Click, _Tb4_Button3.Click, _Tb4_Button4.Click
        Dim Button As System.Windows.Forms.ToolStripItem = eventSender
        ' The button's position in its toolbar picks the load layout. Position 1 is ambiguous, so
        ' its ImageIndex decides between uniform (8) and triangular (11). The menu handler sets
        ' that index.
        If (Button.Owner.Items.IndexOf(Button) = 1) And Tb4.Items(Button.Owner.Items.IndexOf(Button)).ImageIndex = 8 Then
            Text10.Visible = True : Text100.Visible = True : Text14.Visible = False : Text16.Visible = False : Text140.Visible = False : Text160.Visible = False
            Text1.Item(3).Visible = False : Text1.Item(7).Visible = False
            Image4.Image = ImageList1.Images(8)
        End If
        If (Button.Owner.Items.IndexOf(Button) = 3) Then
            Text10.Visible = False : Text14.Visible = True : Text16.Visible = False : Text100.Visible = False : Text140.Visible = True : Text160.Visible = False
            Text1.Item(3).Visible = False : Text1.Item(7).Visible = False
            Image4.Image = ImageList1.Images(9)
        End If
        If (Button.Owner.Items.IndexOf(Button) = 4) Then
            Text10.Visible = False : Text14.Visible = False : Text16.Visible = True : Text100.Visible = False : Text140.Visible = False : Text160.Visible = True
            Text1.Item(3).Visible = False : Text1.Item(7).Visible = False
            Image4.Image = ImageList1.Images(10)
        End If
        If (Button.Owner.Items.IndexOf(Button) = 1) And Tb4.Items(Button.Owner.Items.IndexOf(Button)).ImageIndex = 11 Then
            Text1.Item(3).Visible = True : Text1.Item(7).Visible = True : Text10.Visible = False : Text14.Visible = False : Text16.Visible = False : Text100.Visible = False : Text140.Visible = False : Text160.Visible = False
            Image4.Image = ImageList1.Images(11)
        End If
    End Sub

    Private Sub tb4_mn3()
        ' iris1uu is 1 only while zapomq runs. Setting iris1uu1 to 1 stops the redraw calls that
        ' follow.
        iris1uu = 1
        Tb4.Items(3).Visible = False
        Tb4.Items(4).Visible = True
        Text10.Visible = False : Text14.Visible = False : Text16.Visible = True
        ' Button 3 is swapped for button 4, and the values move from the Text14/Text140 boxes to
        ' Text16/Text160, clearing the source boxes.
        Text16.Text = Text14.Text : Text14.Text = ""
        Text100.Visible = False : Text140.Visible = False : Text160.Visible = True
        Text160.Text = Text140.Text : Text140.Text = ""
        Image4.Image = ImageList1.Images(10)
        Text1(3).Visible = False : Text1(7).Visible = False
        zapomq()
        iris1uu = 0 : If iris1uu1 = 1 Then Exit Sub
        m_obn() : ris1() : risq() : ch3jk() : If ikons = 0 Then rism()
    End Sub

    Private Sub Tb4_ButtonMenuClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _Tb4_Button1_ButtonMenu1.Click, _Tb4_Button1_ButtonMenu2.Click, _Tb4_Button3_ButtonMenu1.Click, _Tb4_Button4_ButtonMenu1.Click
        Dim Button As System.Windows.Forms.ToolStripMenuItem = eventSender
        ' A tbmen of 3 forces the uniform layout. A tbmen of 1, or "изменить" while button 3
        ' shows, swaps to button 4 and stops there.
        If tbmen = 3 Then GoTo MN1
        If tbmen = 1 OrElse (Tb4.Items(3).Visible = True And Button.Text = "изменить") Then tb4_mn3() : GoTo MN1111
        ' After swapping back to button 3, "изменить" matches neither layout name and reaches the
        ' end without a further change.
        If Tb4.Items(4).Visible = True And Button.Text = "изменить" Then tb4_mn4()
        If Button.Text = "треугольная" Then
            Text1.Item(3).Visible = True : Text1.Item(7).Visible = True : Text10.Visible = False : Text14.Visible = False : Text16.Visible = False : Text100.Visible = False : Text140.Visible = False : Text160.Visible = False
            Image4.Image = ImageList1.Images(11)
            Tb4.Items(1).ImageIndex = 11
            GoTo MN1111
        End If
        ' Only "равномерная" falls through to the uniform layout. Any other text leaves the form
        ' as it is.
        If Button.Text <> "равномерная" Then GoTo MN1111
MN1:
        tb4_mn1()
MN1111:
    End Sub

    ''' <summary>
    ''' This is the reverse of tb4_mn3: button 4 is hidden and the Text16/Text160 values go back to
    ''' Text14/Text140.
    ''' </summary>
    Private Sub tb4_mn4()
        iris1uu = 1
        Tb4.Items(4).Visible = False
        Tb4.Items(3).Visible = True
        Text14.Text = Text16.Text : Text16.Text = ""
        Text10.Visible = False : Text14.Visible = True : Text16.Visible = False
        Text140.Text = Text160.Text : Text160.Text = ""
        Text100.Visible = False : Text140.Visible = True : Text160.Visible = False
        Image4.Image = ImageList1.Images(9)
        Text1(3).Visible = False : Text1(7).Visible = False
        zapomq()
        iris1uu = 0 : If iris1uu1 = 1 Then Exit Sub
        m_obn() : ris1() : risq() : ch3jk() : If ikons = 0 Then rism()
    End Sub

    Private Sub tb4_mn1()
        Text1.Item(3).Visible = False : Text1.Item(7).Visible = False
        Text10.Visible = True
        Text14.Visible = False : Text16.Visible = False
        Text100.Visible = True
        Text140.Visible = False : Text160.Visible = False
        Image4.Image = ImageList1.Images(8)
        ' The stored ImageIndex 8 tells Tb4_ButtonClick that button 1 now means the uniform
        ' layout.
        Tb4.Items(1).ImageIndex = 8
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = Text1.GetIndex(eventSender)
        ' A comma (code 44) only raises a warning; the character is still typed. Only a NUL
        ' character is suppressed.
        If KeyAscii = 44 Then MsgBox("Используйте в качестве разделителя точку !", MsgBoxStyle.Exclamation, "Ввод данных")
        sys9 = sys8
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
End Class
End Namespace
